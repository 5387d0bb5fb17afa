<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindItem
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvRecords = New System.Windows.Forms.ListView()
        Me.chCode = New System.Windows.Forms.ColumnHeader()
        Me.chName = New System.Windows.Forms.ColumnHeader()
        Me.chFormulation = New System.Windows.Forms.ColumnHeader()
        Me.chShelf = New System.Windows.Forms.ColumnHeader()
        Me.chCompany = New System.Windows.Forms.ColumnHeader()
        Me.chStock = New System.Windows.Forms.ColumnHeader()
        Me.chBatchNo = New System.Windows.Forms.ColumnHeader()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.rbName = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdBarcode = New System.Windows.Forms.RadioButton()
        Me.rdFormulation = New System.Windows.Forms.RadioButton()
        Me.chkBatchNo = New System.Windows.Forms.CheckBox()
        Me.rbCode = New System.Windows.Forms.RadioButton()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.cmbRecords = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvRecords
        '
        Me.lvRecords.BackColor = System.Drawing.Color.White
        Me.lvRecords.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chCode, Me.chName, Me.chFormulation, Me.chShelf, Me.chCompany, Me.chStock, Me.chBatchNo})
        Me.lvRecords.FullRowSelect = True
        Me.lvRecords.GridLines = True
        Me.lvRecords.HideSelection = False
        Me.lvRecords.Location = New System.Drawing.Point(8, 40)
        Me.lvRecords.MultiSelect = False
        Me.lvRecords.Name = "lvRecords"
        Me.lvRecords.Size = New System.Drawing.Size(827, 344)
        Me.lvRecords.TabIndex = 3
        Me.lvRecords.UseCompatibleStateImageBehavior = False
        Me.lvRecords.View = System.Windows.Forms.View.Details
        '
        'chCode
        '
        Me.chCode.Tag = "Code"
        Me.chCode.Text = "Code"
        Me.chCode.Width = 81
        '
        'chName
        '
        Me.chName.Tag = "Name"
        Me.chName.Text = "Name"
        Me.chName.Width = 201
        '
        'chFormulation
        '
        Me.chFormulation.Text = "Formulation"
        Me.chFormulation.Width = 211
        '
        'chShelf
        '
        Me.chShelf.Text = "Shelf"
        '
        'chCompany
        '
        Me.chCompany.Text = "Company"
        Me.chCompany.Width = 114
        '
        'chStock
        '
        Me.chStock.Text = "Stock (Packs)"
        Me.chStock.Width = 81
        '
        'chBatchNo
        '
        Me.chBatchNo.Text = "Batch No."
        Me.chBatchNo.Width = 74
        '
        'btnSelect
        '
        Me.btnSelect.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSelect.Location = New System.Drawing.Point(431, 408)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(75, 23)
        Me.btnSelect.TabIndex = 0
        Me.btnSelect.Text = "&Select"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(507, 408)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        '
        'rbName
        '
        Me.rbName.Checked = True
        Me.rbName.Location = New System.Drawing.Point(309, 12)
        Me.rbName.Name = "rbName"
        Me.rbName.Size = New System.Drawing.Size(56, 24)
        Me.rbName.TabIndex = 0
        Me.rbName.TabStop = True
        Me.rbName.Text = "Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdBarcode)
        Me.GroupBox1.Controls.Add(Me.rdFormulation)
        Me.GroupBox1.Controls.Add(Me.chkBatchNo)
        Me.GroupBox1.Controls.Add(Me.rbName)
        Me.GroupBox1.Controls.Add(Me.rbCode)
        Me.GroupBox1.Controls.Add(Me.txtSearch)
        Me.GroupBox1.Controls.Add(Me.lblSearch)
        Me.GroupBox1.Controls.Add(Me.lvRecords)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(841, 392)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'rdBarcode
        '
        Me.rdBarcode.Location = New System.Drawing.Point(433, 12)
        Me.rdBarcode.Name = "rdBarcode"
        Me.rdBarcode.Size = New System.Drawing.Size(76, 24)
        Me.rdBarcode.TabIndex = 6
        Me.rdBarcode.Text = "Barcode"
        '
        'rdFormulation
        '
        Me.rdFormulation.Location = New System.Drawing.Point(515, 12)
        Me.rdFormulation.Name = "rdFormulation"
        Me.rdFormulation.Size = New System.Drawing.Size(103, 24)
        Me.rdFormulation.TabIndex = 5
        Me.rdFormulation.Text = "Formulation"
        '
        'chkBatchNo
        '
        Me.chkBatchNo.AutoSize = True
        Me.chkBatchNo.Location = New System.Drawing.Point(624, 15)
        Me.chkBatchNo.Name = "chkBatchNo"
        Me.chkBatchNo.Size = New System.Drawing.Size(69, 17)
        Me.chkBatchNo.TabIndex = 4
        Me.chkBatchNo.Text = "Batch No"
        Me.chkBatchNo.UseVisualStyleBackColor = True
        '
        'rbCode
        '
        Me.rbCode.Location = New System.Drawing.Point(371, 12)
        Me.rbCode.Name = "rbCode"
        Me.rbCode.Size = New System.Drawing.Size(56, 24)
        Me.rbCode.TabIndex = 1
        Me.rbCode.Text = "Code"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(64, 12)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(228, 21)
        Me.txtSearch.TabIndex = 2
        '
        'lblSearch
        '
        Me.lblSearch.Location = New System.Drawing.Point(8, 16)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(92, 23)
        Me.lblSearch.TabIndex = 3
        Me.lblSearch.Text = "Search"
        '
        'cmbRecords
        '
        Me.cmbRecords.Location = New System.Drawing.Point(12, 408)
        Me.cmbRecords.Name = "cmbRecords"
        Me.cmbRecords.Size = New System.Drawing.Size(121, 21)
        Me.cmbRecords.TabIndex = 9
        Me.cmbRecords.Visible = False
        '
        'FindItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 437)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmbRecords)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FindItem"
        Me.ShowIcon = False
        Me.Text = "Find Item"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvRecords As System.Windows.Forms.ListView
    Friend WithEvents chCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chStock As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents rbName As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCode As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents cmbRecords As System.Windows.Forms.ComboBox
    Friend WithEvents chCompany As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkBatchNo As System.Windows.Forms.CheckBox
    Friend WithEvents chBatchNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents chFormulation As System.Windows.Forms.ColumnHeader
    Friend WithEvents rdFormulation As System.Windows.Forms.RadioButton
    Friend WithEvents chShelf As System.Windows.Forms.ColumnHeader
    Friend WithEvents rdBarcode As System.Windows.Forms.RadioButton
End Class
