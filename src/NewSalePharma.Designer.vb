<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewSalePharma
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdFemale = New System.Windows.Forms.RadioButton()
        Me.rdMale = New System.Windows.Forms.RadioButton()
        Me.cmbAge = New System.Windows.Forms.ComboBox()
        Me.txtAge = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbAccounts = New System.Windows.Forms.ComboBox()
        Me.txtCustomerCode = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbCustomers = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dtpSaleDateTime = New System.Windows.Forms.DateTimePicker()
        Me.txtSaleID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPrintnSave = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnSaleReturn = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.lblBarcode = New System.Windows.Forms.Label()
        Me.cmbProducts = New System.Windows.Forms.ComboBox()
        Me.cmbBatchNo = New System.Windows.Forms.ComboBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtPackQuantity = New System.Windows.Forms.TextBox()
        Me.lblPackQuantity = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtRetailPrice = New System.Windows.Forms.TextBox()
        Me.lblSalePrice = New System.Windows.Forms.Label()
        Me.txtQuantity = New System.Windows.Forms.TextBox()
        Me.txtProductCode = New System.Windows.Forms.TextBox()
        Me.lblProductName = New System.Windows.Forms.Label()
        Me.txtDiscount = New System.Windows.Forms.TextBox()
        Me.lblProductCode = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dgvNewSale = New System.Windows.Forms.DataGridView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDiscountPercentage = New System.Windows.Forms.TextBox()
        Me.txtPaidAmount = New System.Windows.Forms.TextBox()
        Me.lblCashReceived = New System.Windows.Forms.Label()
        Me.txtTotalAmount = New System.Windows.Forms.TextBox()
        Me.lblTotalAmount = New System.Windows.Forms.Label()
        Me.txtDiscountRs = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSubTotal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rdUpdateBalance = New System.Windows.Forms.RadioButton()
        Me.rdRefundCash = New System.Windows.Forms.RadioButton()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.lblCustomerBalance = New System.Windows.Forms.Label()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvNewSale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 109
        Me.Label1.Text = "Sale Date"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rdFemale)
        Me.Panel1.Controls.Add(Me.rdMale)
        Me.Panel1.Controls.Add(Me.cmbAge)
        Me.Panel1.Controls.Add(Me.txtAge)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.cmbAccounts)
        Me.Panel1.Controls.Add(Me.txtCustomerCode)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cmbCustomers)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.dtpSaleDateTime)
        Me.Panel1.Controls.Add(Me.txtSaleID)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(731, 71)
        Me.Panel1.TabIndex = 6
        '
        'rdFemale
        '
        Me.rdFemale.AutoSize = True
        Me.rdFemale.Location = New System.Drawing.Point(354, 38)
        Me.rdFemale.Name = "rdFemale"
        Me.rdFemale.Size = New System.Drawing.Size(59, 17)
        Me.rdFemale.TabIndex = 127
        Me.rdFemale.TabStop = True
        Me.rdFemale.Text = "Female"
        Me.rdFemale.UseVisualStyleBackColor = True
        Me.rdFemale.Visible = False
        '
        'rdMale
        '
        Me.rdMale.AutoSize = True
        Me.rdMale.Location = New System.Drawing.Point(354, 38)
        Me.rdMale.Name = "rdMale"
        Me.rdMale.Size = New System.Drawing.Size(47, 17)
        Me.rdMale.TabIndex = 126
        Me.rdMale.TabStop = True
        Me.rdMale.Text = "Male"
        Me.rdMale.UseVisualStyleBackColor = True
        Me.rdMale.Visible = False
        '
        'cmbAge
        '
        Me.cmbAge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAge.FormattingEnabled = True
        Me.cmbAge.Items.AddRange(New Object() {"Years", "Months"})
        Me.cmbAge.Location = New System.Drawing.Point(338, 36)
        Me.cmbAge.Name = "cmbAge"
        Me.cmbAge.Size = New System.Drawing.Size(51, 21)
        Me.cmbAge.TabIndex = 125
        Me.cmbAge.Visible = False
        '
        'txtAge
        '
        Me.txtAge.Enabled = False
        Me.txtAge.Location = New System.Drawing.Point(367, 35)
        Me.txtAge.Name = "txtAge"
        Me.txtAge.Size = New System.Drawing.Size(34, 21)
        Me.txtAge.TabIndex = 123
        Me.txtAge.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(335, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 13)
        Me.Label11.TabIndex = 122
        Me.Label11.Text = "Age"
        Me.Label11.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(414, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 120
        Me.Label7.Text = "Credit Account"
        '
        'cmbAccounts
        '
        Me.cmbAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAccounts.FormattingEnabled = True
        Me.cmbAccounts.Items.AddRange(New Object() {"PettyCash", "BankCash"})
        Me.cmbAccounts.Location = New System.Drawing.Point(498, 39)
        Me.cmbAccounts.Name = "cmbAccounts"
        Me.cmbAccounts.Size = New System.Drawing.Size(217, 21)
        Me.cmbAccounts.TabIndex = 0
        '
        'txtCustomerCode
        '
        Me.txtCustomerCode.Location = New System.Drawing.Point(365, 14)
        Me.txtCustomerCode.Name = "txtCustomerCode"
        Me.txtCustomerCode.ReadOnly = True
        Me.txtCustomerCode.Size = New System.Drawing.Size(36, 21)
        Me.txtCustomerCode.TabIndex = 116
        Me.txtCustomerCode.Visible = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(324, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 18)
        Me.Label9.TabIndex = 117
        Me.Label9.Text = "Customer Code"
        Me.Label9.Visible = False
        '
        'cmbCustomers
        '
        Me.cmbCustomers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomers.FormattingEnabled = True
        Me.cmbCustomers.Location = New System.Drawing.Point(498, 11)
        Me.cmbCustomers.Name = "cmbCustomers"
        Me.cmbCustomers.Size = New System.Drawing.Size(217, 21)
        Me.cmbCustomers.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(414, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 18)
        Me.Label10.TabIndex = 114
        Me.Label10.Text = "Customer"
        '
        'dtpSaleDateTime
        '
        Me.dtpSaleDateTime.CustomFormat = "dddd dd-MMM-yyyy    HH:mm:ss"
        Me.dtpSaleDateTime.Enabled = False
        Me.dtpSaleDateTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSaleDateTime.Location = New System.Drawing.Point(92, 35)
        Me.dtpSaleDateTime.Name = "dtpSaleDateTime"
        Me.dtpSaleDateTime.Size = New System.Drawing.Size(226, 21)
        Me.dtpSaleDateTime.TabIndex = 113
        '
        'txtSaleID
        '
        Me.txtSaleID.Enabled = False
        Me.txtSaleID.Location = New System.Drawing.Point(92, 9)
        Me.txtSaleID.Name = "txtSaleID"
        Me.txtSaleID.Size = New System.Drawing.Size(226, 21)
        Me.txtSaleID.TabIndex = 112
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 111
        Me.Label2.Text = "Sale ID"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(611, 494)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(64, 23)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(681, 494)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(62, 23)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Close"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(531, 494)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(74, 23)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnPrintnSave
        '
        Me.btnPrintnSave.Location = New System.Drawing.Point(440, 494)
        Me.btnPrintnSave.Name = "btnPrintnSave"
        Me.btnPrintnSave.Size = New System.Drawing.Size(85, 23)
        Me.btnPrintnSave.TabIndex = 3
        Me.btnPrintnSave.Text = "Save && Print"
        Me.btnPrintnSave.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'btnSaleReturn
        '
        Me.btnSaleReturn.Location = New System.Drawing.Point(230, 494)
        Me.btnSaleReturn.Name = "btnSaleReturn"
        Me.btnSaleReturn.Size = New System.Drawing.Size(101, 23)
        Me.btnSaleReturn.TabIndex = 128
        Me.btnSaleReturn.Text = "Sale Return"
        Me.btnSaleReturn.UseVisualStyleBackColor = True
        Me.btnSaleReturn.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtBarcode)
        Me.GroupBox1.Controls.Add(Me.lblBarcode)
        Me.GroupBox1.Controls.Add(Me.cmbProducts)
        Me.GroupBox1.Controls.Add(Me.cmbBatchNo)
        Me.GroupBox1.Controls.Add(Me.btnAdd)
        Me.GroupBox1.Controls.Add(Me.lblType)
        Me.GroupBox1.Controls.Add(Me.cmbType)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtPackQuantity)
        Me.GroupBox1.Controls.Add(Me.lblPackQuantity)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtRetailPrice)
        Me.GroupBox1.Controls.Add(Me.lblSalePrice)
        Me.GroupBox1.Controls.Add(Me.txtQuantity)
        Me.GroupBox1.Controls.Add(Me.txtProductCode)
        Me.GroupBox1.Controls.Add(Me.lblProductName)
        Me.GroupBox1.Controls.Add(Me.txtDiscount)
        Me.GroupBox1.Controls.Add(Me.lblProductCode)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 89)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(731, 152)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txtBarcode
        '
        Me.txtBarcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Location = New System.Drawing.Point(107, 125)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(184, 20)
        Me.txtBarcode.TabIndex = 0
        '
        'lblBarcode
        '
        Me.lblBarcode.Location = New System.Drawing.Point(10, 125)
        Me.lblBarcode.Name = "lblBarcode"
        Me.lblBarcode.Size = New System.Drawing.Size(77, 17)
        Me.lblBarcode.TabIndex = 157
        Me.lblBarcode.Text = "Barcode"
        '
        'cmbProducts
        '
        Me.cmbProducts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbProducts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbProducts.FormattingEnabled = True
        Me.cmbProducts.Items.AddRange(New Object() {"Pack", "Loose"})
        Me.cmbProducts.Location = New System.Drawing.Point(107, 42)
        Me.cmbProducts.Name = "cmbProducts"
        Me.cmbProducts.Size = New System.Drawing.Size(184, 21)
        Me.cmbProducts.TabIndex = 2
        '
        'cmbBatchNo
        '
        Me.cmbBatchNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBatchNo.FormattingEnabled = True
        Me.cmbBatchNo.Location = New System.Drawing.Point(537, 100)
        Me.cmbBatchNo.Name = "cmbBatchNo"
        Me.cmbBatchNo.Size = New System.Drawing.Size(159, 21)
        Me.cmbBatchNo.TabIndex = 7
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(297, 122)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(159, 23)
        Me.btnAdd.TabIndex = 8
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(9, 101)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(75, 17)
        Me.lblType.TabIndex = 151
        Me.lblType.Text = "Type"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {"Pack", "Loose"})
        Me.cmbType.Location = New System.Drawing.Point(107, 98)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(184, 21)
        Me.cmbType.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(298, 15)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 74)
        Me.Button1.TabIndex = 146
        Me.Button1.TabStop = False
        Me.Button1.Text = "Search Product"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(701, 47)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(18, 13)
        Me.Label23.TabIndex = 148
        Me.Label23.Text = "%"
        '
        'txtPackQuantity
        '
        Me.txtPackQuantity.Location = New System.Drawing.Point(107, 69)
        Me.txtPackQuantity.Name = "txtPackQuantity"
        Me.txtPackQuantity.ReadOnly = True
        Me.txtPackQuantity.Size = New System.Drawing.Size(184, 21)
        Me.txtPackQuantity.TabIndex = 133
        Me.txtPackQuantity.TabStop = False
        '
        'lblPackQuantity
        '
        Me.lblPackQuantity.Location = New System.Drawing.Point(9, 72)
        Me.lblPackQuantity.Name = "lblPackQuantity"
        Me.lblPackQuantity.Size = New System.Drawing.Size(95, 17)
        Me.lblPackQuantity.TabIndex = 132
        Me.lblPackQuantity.Text = "Pack Quantity"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(443, 102)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 17)
        Me.Label21.TabIndex = 130
        Me.Label21.Text = "Batch No."
        '
        'txtRetailPrice
        '
        Me.txtRetailPrice.Location = New System.Drawing.Point(537, 15)
        Me.txtRetailPrice.Name = "txtRetailPrice"
        Me.txtRetailPrice.Size = New System.Drawing.Size(159, 21)
        Me.txtRetailPrice.TabIndex = 4
        '
        'lblSalePrice
        '
        Me.lblSalePrice.AutoSize = True
        Me.lblSalePrice.Location = New System.Drawing.Point(443, 18)
        Me.lblSalePrice.Name = "lblSalePrice"
        Me.lblSalePrice.Size = New System.Drawing.Size(60, 13)
        Me.lblSalePrice.TabIndex = 122
        Me.lblSalePrice.Text = "Retail Price"
        '
        'txtQuantity
        '
        Me.txtQuantity.Location = New System.Drawing.Point(537, 72)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(159, 21)
        Me.txtQuantity.TabIndex = 6
        '
        'txtProductCode
        '
        Me.txtProductCode.Location = New System.Drawing.Point(107, 15)
        Me.txtProductCode.Name = "txtProductCode"
        Me.txtProductCode.Size = New System.Drawing.Size(184, 21)
        Me.txtProductCode.TabIndex = 1
        '
        'lblProductName
        '
        Me.lblProductName.Location = New System.Drawing.Point(8, 43)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(96, 23)
        Me.lblProductName.TabIndex = 77
        Me.lblProductName.Text = "Product Name"
        '
        'txtDiscount
        '
        Me.txtDiscount.Location = New System.Drawing.Point(537, 43)
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.Size = New System.Drawing.Size(159, 21)
        Me.txtDiscount.TabIndex = 5
        '
        'lblProductCode
        '
        Me.lblProductCode.Location = New System.Drawing.Point(8, 16)
        Me.lblProductCode.Name = "lblProductCode"
        Me.lblProductCode.Size = New System.Drawing.Size(95, 17)
        Me.lblProductCode.TabIndex = 68
        Me.lblProductCode.Text = "Product Code"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(443, 74)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 15)
        Me.Label18.TabIndex = 66
        Me.Label18.Text = "Quantity"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(443, 45)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(91, 18)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Discount"
        '
        'dgvNewSale
        '
        Me.dgvNewSale.AllowUserToAddRows = False
        Me.dgvNewSale.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNewSale.Location = New System.Drawing.Point(12, 247)
        Me.dgvNewSale.Name = "dgvNewSale"
        Me.dgvNewSale.Size = New System.Drawing.Size(731, 241)
        Me.dgvNewSale.TabIndex = 130
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(759, 280)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 140
        Me.Label8.Text = "Discount(%)"
        '
        'txtDiscountPercentage
        '
        Me.txtDiscountPercentage.Location = New System.Drawing.Point(840, 277)
        Me.txtDiscountPercentage.Name = "txtDiscountPercentage"
        Me.txtDiscountPercentage.Size = New System.Drawing.Size(100, 21)
        Me.txtDiscountPercentage.TabIndex = 139
        Me.txtDiscountPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPaidAmount
        '
        Me.txtPaidAmount.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaidAmount.Location = New System.Drawing.Point(764, 426)
        Me.txtPaidAmount.Name = "txtPaidAmount"
        Me.txtPaidAmount.Size = New System.Drawing.Size(178, 33)
        Me.txtPaidAmount.TabIndex = 138
        Me.txtPaidAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCashReceived
        '
        Me.lblCashReceived.AutoSize = True
        Me.lblCashReceived.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCashReceived.Location = New System.Drawing.Point(760, 404)
        Me.lblCashReceived.Name = "lblCashReceived"
        Me.lblCashReceived.Size = New System.Drawing.Size(110, 19)
        Me.lblCashReceived.TabIndex = 137
        Me.lblCashReceived.Text = "Cash Received"
        '
        'txtTotalAmount
        '
        Me.txtTotalAmount.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.txtTotalAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAmount.Location = New System.Drawing.Point(764, 357)
        Me.txtTotalAmount.Name = "txtTotalAmount"
        Me.txtTotalAmount.ReadOnly = True
        Me.txtTotalAmount.Size = New System.Drawing.Size(178, 44)
        Me.txtTotalAmount.TabIndex = 136
        Me.txtTotalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalAmount
        '
        Me.lblTotalAmount.AutoSize = True
        Me.lblTotalAmount.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalAmount.Location = New System.Drawing.Point(759, 329)
        Me.lblTotalAmount.Name = "lblTotalAmount"
        Me.lblTotalAmount.Size = New System.Drawing.Size(138, 25)
        Me.lblTotalAmount.TabIndex = 135
        Me.lblTotalAmount.Text = "Total Amount"
        '
        'txtDiscountRs
        '
        Me.txtDiscountRs.Location = New System.Drawing.Point(840, 302)
        Me.txtDiscountRs.Name = "txtDiscountRs"
        Me.txtDiscountRs.Size = New System.Drawing.Size(100, 21)
        Me.txtDiscountRs.TabIndex = 134
        Me.txtDiscountRs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(759, 305)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 133
        Me.Label4.Text = "Discount(Rs)"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Location = New System.Drawing.Point(840, 251)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.ReadOnly = True
        Me.txtSubTotal.Size = New System.Drawing.Size(100, 21)
        Me.txtSubTotal.TabIndex = 132
        Me.txtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(759, 253)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 131
        Me.Label3.Text = "Sub Total"
        '
        'rdUpdateBalance
        '
        Me.rdUpdateBalance.AutoSize = True
        Me.rdUpdateBalance.Location = New System.Drawing.Point(13, 497)
        Me.rdUpdateBalance.Name = "rdUpdateBalance"
        Me.rdUpdateBalance.Size = New System.Drawing.Size(100, 17)
        Me.rdUpdateBalance.TabIndex = 141
        Me.rdUpdateBalance.TabStop = True
        Me.rdUpdateBalance.Text = "Update Balance"
        Me.rdUpdateBalance.UseVisualStyleBackColor = True
        Me.rdUpdateBalance.Visible = False
        '
        'rdRefundCash
        '
        Me.rdRefundCash.AutoSize = True
        Me.rdRefundCash.Location = New System.Drawing.Point(119, 497)
        Me.rdRefundCash.Name = "rdRefundCash"
        Me.rdRefundCash.Size = New System.Drawing.Size(87, 17)
        Me.rdRefundCash.TabIndex = 142
        Me.rdRefundCash.TabStop = True
        Me.rdRefundCash.Text = "Refund Cash"
        Me.rdRefundCash.UseVisualStyleBackColor = True
        Me.rdRefundCash.Visible = False
        '
        'txtBalance
        '
        Me.txtBalance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBalance.Location = New System.Drawing.Point(764, 484)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        Me.txtBalance.Size = New System.Drawing.Size(175, 33)
        Me.txtBalance.TabIndex = 155
        Me.txtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCustomerBalance
        '
        Me.lblCustomerBalance.AutoSize = True
        Me.lblCustomerBalance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerBalance.Location = New System.Drawing.Point(760, 462)
        Me.lblCustomerBalance.Name = "lblCustomerBalance"
        Me.lblCustomerBalance.Size = New System.Drawing.Size(135, 19)
        Me.lblCustomerBalance.TabIndex = 154
        Me.lblCustomerBalance.Text = "Customer Balance"
        '
        'btnPreview
        '
        Me.btnPreview.Location = New System.Drawing.Point(344, 494)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(90, 23)
        Me.btnPreview.TabIndex = 156
        Me.btnPreview.Text = "Print Preview"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(749, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(199, 519)
        Me.Panel2.TabIndex = 157
        '
        'NewSalePharma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(957, 543)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.txtBalance)
        Me.Controls.Add(Me.lblCustomerBalance)
        Me.Controls.Add(Me.rdRefundCash)
        Me.Controls.Add(Me.rdUpdateBalance)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtDiscountPercentage)
        Me.Controls.Add(Me.txtPaidAmount)
        Me.Controls.Add(Me.lblCashReceived)
        Me.Controls.Add(Me.txtTotalAmount)
        Me.Controls.Add(Me.lblTotalAmount)
        Me.Controls.Add(Me.txtDiscountRs)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSubTotal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgvNewSale)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSaleReturn)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnPrintnSave)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "NewSalePharma"
        Me.Text = "New Sale"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvNewSale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtSaleID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPrintnSave As System.Windows.Forms.Button
    Friend WithEvents dtpSaleDateTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtCustomerCode As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbCustomers As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents btnSaleReturn As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtPackQuantity As System.Windows.Forms.TextBox
    Friend WithEvents lblPackQuantity As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtRetailPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents txtProductCode As System.Windows.Forms.TextBox
    Friend WithEvents lblSalePrice As System.Windows.Forms.Label
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents lblProductCode As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dgvNewSale As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDiscountPercentage As System.Windows.Forms.TextBox
    Friend WithEvents txtPaidAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblCashReceived As System.Windows.Forms.Label
    Friend WithEvents txtTotalAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalAmount As System.Windows.Forms.Label
    Friend WithEvents txtDiscountRs As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbBatchNo As System.Windows.Forms.ComboBox
    Friend WithEvents rdUpdateBalance As System.Windows.Forms.RadioButton
    Friend WithEvents rdRefundCash As System.Windows.Forms.RadioButton
    Friend WithEvents cmbAge As System.Windows.Forms.ComboBox
    Friend WithEvents txtAge As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents rdFemale As System.Windows.Forms.RadioButton
    Friend WithEvents rdMale As System.Windows.Forms.RadioButton
    Friend WithEvents cmbProducts As System.Windows.Forms.ComboBox
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerBalance As System.Windows.Forms.Label
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents lblBarcode As System.Windows.Forms.Label
End Class
