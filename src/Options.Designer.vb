<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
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
        Me.txtExpiryDays = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.txtBusinessTitle = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAddressLine1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAddressLine2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDiscount = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTerms = New DevExpress.XtraEditors.MemoEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtLicenseNo = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.rdPharmacy = New System.Windows.Forms.RadioButton
        Me.rdGeneralStore = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkLoginScreen = New System.Windows.Forms.CheckBox
        Me.chkTutorialShow = New System.Windows.Forms.CheckBox
        Me.chkAlertsShow = New System.Windows.Forms.CheckBox
        CType(Me.txtTerms.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtExpiryDays
        '
        Me.txtExpiryDays.Location = New System.Drawing.Point(127, 94)
        Me.txtExpiryDays.Name = "txtExpiryDays"
        Me.txtExpiryDays.Size = New System.Drawing.Size(115, 21)
        Me.txtExpiryDays.TabIndex = 74
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 97)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(98, 13)
        Me.Label22.TabIndex = 73
        Me.Label22.Text = "Expiry Alert before"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(247, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 75
        Me.Label1.Text = "(days)"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(332, 326)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(62, 23)
        Me.Button4.TabIndex = 76
        Me.Button4.Text = "OK"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtBusinessTitle
        '
        Me.txtBusinessTitle.Location = New System.Drawing.Point(127, 15)
        Me.txtBusinessTitle.Name = "txtBusinessTitle"
        Me.txtBusinessTitle.Size = New System.Drawing.Size(267, 21)
        Me.txtBusinessTitle.TabIndex = 78
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "Business Title"
        '
        'txtAddressLine1
        '
        Me.txtAddressLine1.Location = New System.Drawing.Point(127, 41)
        Me.txtAddressLine1.Name = "txtAddressLine1"
        Me.txtAddressLine1.Size = New System.Drawing.Size(267, 21)
        Me.txtAddressLine1.TabIndex = 80
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "Address Line 1"
        '
        'txtAddressLine2
        '
        Me.txtAddressLine2.Location = New System.Drawing.Point(127, 67)
        Me.txtAddressLine2.Name = "txtAddressLine2"
        Me.txtAddressLine2.Size = New System.Drawing.Size(267, 21)
        Me.txtAddressLine2.TabIndex = 82
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 81
        Me.Label4.Text = "Address Line 2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 83
        Me.Label5.Text = "Discount on All Sales"
        '
        'txtDiscount
        '
        Me.txtDiscount.Location = New System.Drawing.Point(127, 121)
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.Size = New System.Drawing.Size(76, 21)
        Me.txtDiscount.TabIndex = 84
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(209, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 13)
        Me.Label6.TabIndex = 85
        Me.Label6.Text = "%"
        '
        'txtTerms
        '
        Me.txtTerms.Location = New System.Drawing.Point(127, 148)
        Me.txtTerms.Name = "txtTerms"
        Me.txtTerms.Size = New System.Drawing.Size(267, 112)
        Me.txtTerms.TabIndex = 86
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 87
        Me.Label7.Text = "Terms "
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 164)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(109, 82)
        Me.Label8.TabIndex = 88
        Me.Label8.Text = "(This text will be printed on the bottom of every sale invoice)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLicenseNo
        '
        Me.txtLicenseNo.Location = New System.Drawing.Point(302, 121)
        Me.txtLicenseNo.Name = "txtLicenseNo"
        Me.txtLicenseNo.Size = New System.Drawing.Size(92, 21)
        Me.txtLicenseNo.TabIndex = 90
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(234, 124)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 89
        Me.Label9.Text = "License No:"
        '
        'rdPharmacy
        '
        Me.rdPharmacy.AutoSize = True
        Me.rdPharmacy.Location = New System.Drawing.Point(237, 266)
        Me.rdPharmacy.Name = "rdPharmacy"
        Me.rdPharmacy.Size = New System.Drawing.Size(72, 17)
        Me.rdPharmacy.TabIndex = 91
        Me.rdPharmacy.Text = "Pharmacy"
        Me.rdPharmacy.UseVisualStyleBackColor = True
        '
        'rdGeneralStore
        '
        Me.rdGeneralStore.AutoSize = True
        Me.rdGeneralStore.Checked = True
        Me.rdGeneralStore.Location = New System.Drawing.Point(127, 266)
        Me.rdGeneralStore.Name = "rdGeneralStore"
        Me.rdGeneralStore.Size = New System.Drawing.Size(91, 17)
        Me.rdGeneralStore.TabIndex = 92
        Me.rdGeneralStore.TabStop = True
        Me.rdGeneralStore.Text = "General Store"
        Me.rdGeneralStore.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 268)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 13)
        Me.Label10.TabIndex = 93
        Me.Label10.Text = "Business Category"
        '
        'chkLoginScreen
        '
        Me.chkLoginScreen.AutoSize = True
        Me.chkLoginScreen.Location = New System.Drawing.Point(12, 292)
        Me.chkLoginScreen.Name = "chkLoginScreen"
        Me.chkLoginScreen.Size = New System.Drawing.Size(122, 17)
        Me.chkLoginScreen.TabIndex = 94
        Me.chkLoginScreen.Text = "Enable Login Screen"
        Me.chkLoginScreen.UseVisualStyleBackColor = True
        '
        'chkTutorialShow
        '
        Me.chkTutorialShow.AutoSize = True
        Me.chkTutorialShow.Checked = True
        Me.chkTutorialShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTutorialShow.Location = New System.Drawing.Point(12, 315)
        Me.chkTutorialShow.Name = "chkTutorialShow"
        Me.chkTutorialShow.Size = New System.Drawing.Size(144, 17)
        Me.chkTutorialShow.TabIndex = 95
        Me.chkTutorialShow.Text = "Show Tutorial on startup"
        Me.chkTutorialShow.UseVisualStyleBackColor = True
        '
        'chkAlertsShow
        '
        Me.chkAlertsShow.AutoSize = True
        Me.chkAlertsShow.Checked = True
        Me.chkAlertsShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAlertsShow.Location = New System.Drawing.Point(163, 317)
        Me.chkAlertsShow.Name = "chkAlertsShow"
        Me.chkAlertsShow.Size = New System.Drawing.Size(136, 17)
        Me.chkAlertsShow.TabIndex = 96
        Me.chkAlertsShow.Text = "Show Alerts on startup"
        Me.chkAlertsShow.UseVisualStyleBackColor = True
        '
        'Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(410, 361)
        Me.Controls.Add(Me.chkAlertsShow)
        Me.Controls.Add(Me.chkTutorialShow)
        Me.Controls.Add(Me.chkLoginScreen)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.rdGeneralStore)
        Me.Controls.Add(Me.rdPharmacy)
        Me.Controls.Add(Me.txtLicenseNo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDiscount)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtAddressLine2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtAddressLine1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtBusinessTitle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtExpiryDays)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtTerms)
        Me.Controls.Add(Me.Label9)
        Me.MaximizeBox = False
        Me.Name = "Options"
        Me.Text = "Options"
        CType(Me.txtTerms.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtExpiryDays As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtBusinessTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAddressLine1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAddressLine2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTerms As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rdPharmacy As System.Windows.Forms.RadioButton
    Friend WithEvents rdGeneralStore As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkLoginScreen As System.Windows.Forms.CheckBox
    Friend WithEvents chkTutorialShow As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlertsShow As System.Windows.Forms.CheckBox
End Class
