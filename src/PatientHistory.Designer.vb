Partial Class PatientHistory
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControlPatients = New DevExpress.XtraGrid.GridControl()
        Me.GridViewPatients = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabControlPatientHistory = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.btnSavePicture = New DevExpress.XtraEditors.SimpleButton()
        Me.btnBrowsePicture = New DevExpress.XtraEditors.SimpleButton()
        Me.VGridPatientDetails = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.PictureEditPatient = New DevExpress.XtraEditors.PictureEdit()
        Me.XtraTabPageHistory = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabControlHistory = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage15 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtMedicalHistory = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPage16 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtSurgicalHistory = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPage17 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtOGHistory = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPage18 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtOthersHistory = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPageAllergies = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabControlAllergies = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage19 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtGeneralAllergy = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPage20 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtDustAllergy = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPage21 = New DevExpress.XtraTab.XtraTabPage()
        Me.txtFoodAllergy = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPagePrevMedicine = New DevExpress.XtraTab.XtraTabPage()
        Me.txtPrevMedicineHistory = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPage8 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbTestName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LookUpEditDoctor = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtFilePath = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.dtpLabDate = New DevExpress.XtraEditors.DateEdit()
        Me.txtLabNotes = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnOpen = New DevExpress.XtraEditors.SimpleButton()
        Me.GridControlLabReports = New DevExpress.XtraGrid.GridControl()
        Me.GridViewLabReports = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnSaveLabReports = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.btnSavePatientHistory = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControlPatients = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControlVisitHistory = New DevExpress.XtraGrid.GridControl()
        Me.GridViewVisitHistory = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControlVisitDetails = New DevExpress.XtraEditors.GroupControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.XtraTabControlVisitDetails = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage27 = New DevExpress.XtraTab.XtraTabPage()
        Me.btnSaveStatus = New DevExpress.XtraEditors.SimpleButton()
        Me.VGridVisitDetails = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.XtraTabPageConsentForm = New DevExpress.XtraTab.XtraTabPage()
        Me.txtConsentFilePath = New DevExpress.XtraEditors.TextEdit()
        Me.btnSaveConsentInfo = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAttachConsent = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabelConsent = New System.Windows.Forms.LinkLabel()
        Me.chkSigned = New DevExpress.XtraEditors.CheckEdit()
        Me.cmbRelationship = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtGuardianName = New DevExpress.XtraEditors.TextEdit()
        Me.XtraTabPage9 = New DevExpress.XtraTab.XtraTabPage()
        Me.btnSaveVitals = New DevExpress.XtraEditors.SimpleButton()
        Me.VGridVitals = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.txtHeight = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBloodPressure = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtWeight = New DevExpress.XtraEditors.TextEdit()
        Me.txtTemperature = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRespiratoryRate = New DevExpress.XtraEditors.TextEdit()
        Me.txtPulseRate = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage10 = New DevExpress.XtraTab.XtraTabPage()
        Me.cmbTestInv = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.btnSaveInv = New DevExpress.XtraEditors.SimpleButton()
        Me.txtNotesInv = New DevExpress.XtraEditors.MemoEdit()
        Me.GridControlInv = New DevExpress.XtraGrid.GridControl()
        Me.GridViewInv = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage28 = New DevExpress.XtraTab.XtraTabPage()
        Me.btnAddMedicines = New DevExpress.XtraEditors.SimpleButton()
        Me.cmbUrduFrequency = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmbMedicine = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.GridControlMediciens = New DevExpress.XtraGrid.GridControl()
        Me.GridViewMedicines = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage11 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.txtFinalDiagnosis = New DevExpress.XtraEditors.MemoEdit()
        Me.btnAddDiagnosis = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.txtProvincialDiagnosis = New DevExpress.XtraEditors.MemoEdit()
        Me.XtraTabPage23 = New DevExpress.XtraTab.XtraTabPage()
        Me.btnSaveSurgery = New DevExpress.XtraEditors.SimpleButton()
        Me.VGridSurgery = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.XtraTabPage24 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.btnSaveRadiology = New DevExpress.XtraEditors.SimpleButton()
        Me.VGridGeneralUSG = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.VGridObsUSG = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.XtraTabPage26 = New DevExpress.XtraTab.XtraTabPage()
        Me.btnAddNotes = New DevExpress.XtraEditors.SimpleButton()
        Me.txtVisitNotes = New DevExpress.XtraEditors.MemoEdit()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.GridControlPatients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewPatients, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControlPatientHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControlPatientHistory.SuspendLayout()
        Me.XtraTabPage4.SuspendLayout()
        CType(Me.VGridPatientDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEditPatient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPageHistory.SuspendLayout()
        CType(Me.XtraTabControlHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControlHistory.SuspendLayout()
        Me.XtraTabPage15.SuspendLayout()
        CType(Me.txtMedicalHistory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage16.SuspendLayout()
        CType(Me.txtSurgicalHistory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage17.SuspendLayout()
        CType(Me.txtOGHistory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage18.SuspendLayout()
        CType(Me.txtOthersHistory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPageAllergies.SuspendLayout()
        CType(Me.XtraTabControlAllergies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControlAllergies.SuspendLayout()
        Me.XtraTabPage19.SuspendLayout()
        CType(Me.txtGeneralAllergy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage20.SuspendLayout()
        CType(Me.txtDustAllergy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage21.SuspendLayout()
        CType(Me.txtFoodAllergy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPagePrevMedicine.SuspendLayout()
        CType(Me.txtPrevMedicineHistory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage8.SuspendLayout()
        CType(Me.cmbTestName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookUpEditDoctor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFilePath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpLabDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpLabDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLabNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlLabReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewLabReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GroupControlPatients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlPatients.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.GridControlVisitHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewVisitHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControlVisitDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControlVisitDetails.SuspendLayout()
        CType(Me.XtraTabControlVisitDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControlVisitDetails.SuspendLayout()
        Me.XtraTabPage27.SuspendLayout()
        CType(Me.VGridVisitDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPageConsentForm.SuspendLayout()
        CType(Me.txtConsentFilePath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSigned.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbRelationship.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGuardianName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage9.SuspendLayout()
        CType(Me.VGridVitals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txtHeight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBloodPressure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWeight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTemperature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRespiratoryRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPulseRate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage10.SuspendLayout()
        CType(Me.cmbTestInv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNotesInv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewInv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage28.SuspendLayout()
        CType(Me.cmbUrduFrequency.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbMedicine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlMediciens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewMedicines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage11.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtFinalDiagnosis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.txtProvincialDiagnosis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage23.SuspendLayout()
        CType(Me.VGridSurgery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage24.SuspendLayout()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.VGridGeneralUSG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.VGridObsUSG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage26.SuspendLayout()
        CType(Me.txtVisitNotes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(294, 272)
        '
        'GridControlPatients
        '
        Me.GridControlPatients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlPatients.Location = New System.Drawing.Point(2, 21)
        Me.GridControlPatients.MainView = Me.GridViewPatients
        Me.GridControlPatients.Name = "GridControlPatients"
        Me.GridControlPatients.Size = New System.Drawing.Size(467, 205)
        Me.GridControlPatients.TabIndex = 1
        Me.GridControlPatients.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewPatients})
        '
        'GridViewPatients
        '
        Me.GridViewPatients.GridControl = Me.GridControlPatients
        Me.GridViewPatients.Name = "GridViewPatients"
        Me.GridViewPatients.OptionsBehavior.Editable = False
        Me.GridViewPatients.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'XtraTabControlPatientHistory
        '
        Me.XtraTabControlPatientHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControlPatientHistory.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.XtraTabControlPatientHistory.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.XtraTabControlPatientHistory.Location = New System.Drawing.Point(2, 21)
        Me.XtraTabControlPatientHistory.Name = "XtraTabControlPatientHistory"
        Me.XtraTabControlPatientHistory.SelectedTabPage = Me.XtraTabPage4
        Me.XtraTabControlPatientHistory.Size = New System.Drawing.Size(615, 205)
        Me.XtraTabControlPatientHistory.TabIndex = 2
        Me.XtraTabControlPatientHistory.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage4, Me.XtraTabPageHistory, Me.XtraTabPageAllergies, Me.XtraTabPagePrevMedicine, Me.XtraTabPage8})
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.btnSavePicture)
        Me.XtraTabPage4.Controls.Add(Me.btnBrowsePicture)
        Me.XtraTabPage4.Controls.Add(Me.VGridPatientDetails)
        Me.XtraTabPage4.Controls.Add(Me.PictureEditPatient)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Size = New System.Drawing.Size(525, 199)
        Me.XtraTabPage4.Text = "Patient Details"
        '
        'btnSavePicture
        '
        Me.btnSavePicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSavePicture.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btnSavePicture.ImageIndex = 1
        Me.btnSavePicture.Location = New System.Drawing.Point(468, 176)
        Me.btnSavePicture.Name = "btnSavePicture"
        Me.btnSavePicture.Size = New System.Drawing.Size(24, 20)
        Me.btnSavePicture.TabIndex = 18
        Me.btnSavePicture.Text = "Save"
        Me.btnSavePicture.ToolTip = "Save Picture"
        '
        'btnBrowsePicture
        '
        Me.btnBrowsePicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowsePicture.Image = My.Resources.Resources.Ribbon_Open_16x16
        Me.btnBrowsePicture.ImageIndex = 1
        Me.btnBrowsePicture.Location = New System.Drawing.Point(498, 176)
        Me.btnBrowsePicture.Name = "btnBrowsePicture"
        Me.btnBrowsePicture.Size = New System.Drawing.Size(24, 20)
        Me.btnBrowsePicture.TabIndex = 17
        Me.btnBrowsePicture.Text = "Attach Lab Report"
        Me.btnBrowsePicture.ToolTip = "Load"
        '
        'VGridPatientDetails
        '
        Me.VGridPatientDetails.Appearance.Category.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.VGridPatientDetails.Appearance.Category.Options.UseFont = True
        Me.VGridPatientDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VGridPatientDetails.Location = New System.Drawing.Point(0, 0)
        Me.VGridPatientDetails.Name = "VGridPatientDetails"
        Me.VGridPatientDetails.OptionsBehavior.UseEnterAsTab = True
        Me.VGridPatientDetails.OptionsMenu.EnableContextMenu = True
        Me.VGridPatientDetails.Size = New System.Drawing.Size(343, 199)
        Me.VGridPatientDetails.TabIndex = 15
        Me.VGridPatientDetails.TreeButtonStyle = DevExpress.XtraVerticalGrid.TreeButtonStyle.ExplorerBar
        '
        'PictureEditPatient
        '
        Me.PictureEditPatient.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureEditPatient.Location = New System.Drawing.Point(343, 0)
        Me.PictureEditPatient.Name = "PictureEditPatient"
        Me.PictureEditPatient.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.PictureEditPatient.Size = New System.Drawing.Size(182, 199)
        Me.PictureEditPatient.TabIndex = 16
        '
        'XtraTabPageHistory
        '
        Me.XtraTabPageHistory.Controls.Add(Me.XtraTabControlHistory)
        Me.XtraTabPageHistory.Name = "XtraTabPageHistory"
        Me.XtraTabPageHistory.Size = New System.Drawing.Size(525, 199)
        Me.XtraTabPageHistory.Text = "History"
        '
        'XtraTabControlHistory
        '
        Me.XtraTabControlHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControlHistory.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControlHistory.Name = "XtraTabControlHistory"
        Me.XtraTabControlHistory.SelectedTabPage = Me.XtraTabPage15
        Me.XtraTabControlHistory.Size = New System.Drawing.Size(525, 199)
        Me.XtraTabControlHistory.TabIndex = 0
        Me.XtraTabControlHistory.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage15, Me.XtraTabPage16, Me.XtraTabPage17, Me.XtraTabPage18})
        '
        'XtraTabPage15
        '
        Me.XtraTabPage15.Controls.Add(Me.txtMedicalHistory)
        Me.XtraTabPage15.Name = "XtraTabPage15"
        Me.XtraTabPage15.Size = New System.Drawing.Size(519, 171)
        Me.XtraTabPage15.Text = "Medical"
        '
        'txtMedicalHistory
        '
        Me.txtMedicalHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMedicalHistory.Location = New System.Drawing.Point(0, 0)
        Me.txtMedicalHistory.Name = "txtMedicalHistory"
        Me.txtMedicalHistory.Size = New System.Drawing.Size(519, 171)
        Me.txtMedicalHistory.TabIndex = 0
        '
        'XtraTabPage16
        '
        Me.XtraTabPage16.Controls.Add(Me.txtSurgicalHistory)
        Me.XtraTabPage16.Name = "XtraTabPage16"
        Me.XtraTabPage16.Size = New System.Drawing.Size(519, 171)
        Me.XtraTabPage16.Text = "Surgical"
        '
        'txtSurgicalHistory
        '
        Me.txtSurgicalHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSurgicalHistory.Location = New System.Drawing.Point(0, 0)
        Me.txtSurgicalHistory.Name = "txtSurgicalHistory"
        Me.txtSurgicalHistory.Size = New System.Drawing.Size(519, 171)
        Me.txtSurgicalHistory.TabIndex = 1
        '
        'XtraTabPage17
        '
        Me.XtraTabPage17.Controls.Add(Me.txtOGHistory)
        Me.XtraTabPage17.Name = "XtraTabPage17"
        Me.XtraTabPage17.Size = New System.Drawing.Size(519, 171)
        Me.XtraTabPage17.Text = "O && G"
        '
        'txtOGHistory
        '
        Me.txtOGHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOGHistory.Location = New System.Drawing.Point(0, 0)
        Me.txtOGHistory.Name = "txtOGHistory"
        Me.txtOGHistory.Size = New System.Drawing.Size(519, 171)
        Me.txtOGHistory.TabIndex = 1
        '
        'XtraTabPage18
        '
        Me.XtraTabPage18.Controls.Add(Me.txtOthersHistory)
        Me.XtraTabPage18.Name = "XtraTabPage18"
        Me.XtraTabPage18.Size = New System.Drawing.Size(519, 171)
        Me.XtraTabPage18.Text = "Others"
        '
        'txtOthersHistory
        '
        Me.txtOthersHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOthersHistory.Location = New System.Drawing.Point(0, 0)
        Me.txtOthersHistory.Name = "txtOthersHistory"
        Me.txtOthersHistory.Size = New System.Drawing.Size(519, 171)
        Me.txtOthersHistory.TabIndex = 1
        '
        'XtraTabPageAllergies
        '
        Me.XtraTabPageAllergies.Controls.Add(Me.XtraTabControlAllergies)
        Me.XtraTabPageAllergies.Name = "XtraTabPageAllergies"
        Me.XtraTabPageAllergies.Size = New System.Drawing.Size(525, 199)
        Me.XtraTabPageAllergies.Text = "Allergies"
        '
        'XtraTabControlAllergies
        '
        Me.XtraTabControlAllergies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControlAllergies.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControlAllergies.Name = "XtraTabControlAllergies"
        Me.XtraTabControlAllergies.SelectedTabPage = Me.XtraTabPage19
        Me.XtraTabControlAllergies.Size = New System.Drawing.Size(525, 199)
        Me.XtraTabControlAllergies.TabIndex = 1
        Me.XtraTabControlAllergies.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage19, Me.XtraTabPage20, Me.XtraTabPage21})
        '
        'XtraTabPage19
        '
        Me.XtraTabPage19.Controls.Add(Me.txtGeneralAllergy)
        Me.XtraTabPage19.Name = "XtraTabPage19"
        Me.XtraTabPage19.Size = New System.Drawing.Size(519, 171)
        Me.XtraTabPage19.Text = "General"
        '
        'txtGeneralAllergy
        '
        Me.txtGeneralAllergy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGeneralAllergy.Location = New System.Drawing.Point(0, 0)
        Me.txtGeneralAllergy.Name = "txtGeneralAllergy"
        Me.txtGeneralAllergy.Size = New System.Drawing.Size(519, 171)
        Me.txtGeneralAllergy.TabIndex = 0
        '
        'XtraTabPage20
        '
        Me.XtraTabPage20.Controls.Add(Me.txtDustAllergy)
        Me.XtraTabPage20.Name = "XtraTabPage20"
        Me.XtraTabPage20.Size = New System.Drawing.Size(519, 171)
        Me.XtraTabPage20.Text = "Dust"
        '
        'txtDustAllergy
        '
        Me.txtDustAllergy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDustAllergy.Location = New System.Drawing.Point(0, 0)
        Me.txtDustAllergy.Name = "txtDustAllergy"
        Me.txtDustAllergy.Size = New System.Drawing.Size(519, 171)
        Me.txtDustAllergy.TabIndex = 1
        '
        'XtraTabPage21
        '
        Me.XtraTabPage21.Controls.Add(Me.txtFoodAllergy)
        Me.XtraTabPage21.Name = "XtraTabPage21"
        Me.XtraTabPage21.Size = New System.Drawing.Size(519, 171)
        Me.XtraTabPage21.Text = "Food"
        '
        'txtFoodAllergy
        '
        Me.txtFoodAllergy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFoodAllergy.Location = New System.Drawing.Point(0, 0)
        Me.txtFoodAllergy.Name = "txtFoodAllergy"
        Me.txtFoodAllergy.Size = New System.Drawing.Size(519, 171)
        Me.txtFoodAllergy.TabIndex = 1
        '
        'XtraTabPagePrevMedicine
        '
        Me.XtraTabPagePrevMedicine.Controls.Add(Me.txtPrevMedicineHistory)
        Me.XtraTabPagePrevMedicine.Name = "XtraTabPagePrevMedicine"
        Me.XtraTabPagePrevMedicine.Size = New System.Drawing.Size(525, 199)
        Me.XtraTabPagePrevMedicine.Text = "Prev. Medicine"
        '
        'txtPrevMedicineHistory
        '
        Me.txtPrevMedicineHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrevMedicineHistory.Location = New System.Drawing.Point(0, 0)
        Me.txtPrevMedicineHistory.Name = "txtPrevMedicineHistory"
        Me.txtPrevMedicineHistory.Size = New System.Drawing.Size(525, 199)
        Me.txtPrevMedicineHistory.TabIndex = 2
        '
        'XtraTabPage8
        '
        Me.XtraTabPage8.Controls.Add(Me.LabelControl13)
        Me.XtraTabPage8.Controls.Add(Me.cmbTestName)
        Me.XtraTabPage8.Controls.Add(Me.LabelControl4)
        Me.XtraTabPage8.Controls.Add(Me.LookUpEditDoctor)
        Me.XtraTabPage8.Controls.Add(Me.txtFilePath)
        Me.XtraTabPage8.Controls.Add(Me.LabelControl2)
        Me.XtraTabPage8.Controls.Add(Me.dtpLabDate)
        Me.XtraTabPage8.Controls.Add(Me.txtLabNotes)
        Me.XtraTabPage8.Controls.Add(Me.LabelControl1)
        Me.XtraTabPage8.Controls.Add(Me.btnOpen)
        Me.XtraTabPage8.Controls.Add(Me.GridControlLabReports)
        Me.XtraTabPage8.Controls.Add(Me.btnSaveLabReports)
        Me.XtraTabPage8.Name = "XtraTabPage8"
        Me.XtraTabPage8.Size = New System.Drawing.Size(525, 199)
        Me.XtraTabPage8.Text = "Lab Reports"
        '
        'LabelControl13
        '
        Me.LabelControl13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelControl13.Location = New System.Drawing.Point(6, 47)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(32, 13)
        Me.LabelControl13.TabIndex = 17
        Me.LabelControl13.Text = "Notes:"
        '
        'cmbTestName
        '
        Me.cmbTestName.Location = New System.Drawing.Point(82, 3)
        Me.cmbTestName.Name = "cmbTestName"
        Me.cmbTestName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTestName.Size = New System.Drawing.Size(148, 20)
        Me.cmbTestName.TabIndex = 16
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(237, 6)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl4.TabIndex = 15
        Me.LabelControl4.Text = "Recommended By:"
        '
        'LookUpEditDoctor
        '
        Me.LookUpEditDoctor.Location = New System.Drawing.Point(332, 3)
        Me.LookUpEditDoctor.Name = "LookUpEditDoctor"
        Me.LookUpEditDoctor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LookUpEditDoctor.Properties.NullText = "Select Doctor"
        Me.LookUpEditDoctor.Size = New System.Drawing.Size(163, 20)
        Me.LookUpEditDoctor.TabIndex = 14
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(236, 29)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Properties.ReadOnly = True
        Me.txtFilePath.Size = New System.Drawing.Size(135, 20)
        Me.txtFilePath.TabIndex = 12
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(6, 28)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(47, 13)
        Me.LabelControl2.TabIndex = 11
        Me.LabelControl2.Text = "Lab Date:"
        '
        'dtpLabDate
        '
        Me.dtpLabDate.EditValue = Nothing
        Me.dtpLabDate.Location = New System.Drawing.Point(82, 29)
        Me.dtpLabDate.Name = "dtpLabDate"
        Me.dtpLabDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpLabDate.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.dtpLabDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtpLabDate.Size = New System.Drawing.Size(148, 20)
        Me.dtpLabDate.TabIndex = 10
        '
        'txtLabNotes
        '
        Me.txtLabNotes.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtLabNotes.EditValue = ""
        Me.txtLabNotes.Location = New System.Drawing.Point(0, 69)
        Me.txtLabNotes.Name = "txtLabNotes"
        Me.txtLabNotes.Size = New System.Drawing.Size(525, 44)
        Me.txtLabNotes.TabIndex = 9
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(6, 6)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "Lab Test:"
        '
        'btnOpen
        '
        Me.btnOpen.Image = My.Resources.Resources.Ribbon_Open_16x16
        Me.btnOpen.ImageIndex = 1
        Me.btnOpen.Location = New System.Drawing.Point(377, 28)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(118, 20)
        Me.btnOpen.TabIndex = 6
        Me.btnOpen.Text = "Attach Lab Report"
        '
        'GridControlLabReports
        '
        Me.GridControlLabReports.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GridControlLabReports.Location = New System.Drawing.Point(0, 113)
        Me.GridControlLabReports.MainView = Me.GridViewLabReports
        Me.GridControlLabReports.Name = "GridControlLabReports"
        Me.GridControlLabReports.Size = New System.Drawing.Size(525, 86)
        Me.GridControlLabReports.TabIndex = 5
        Me.GridControlLabReports.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewLabReports})
        '
        'GridViewLabReports
        '
        Me.GridViewLabReports.GridControl = Me.GridControlLabReports
        Me.GridViewLabReports.Name = "GridViewLabReports"
        Me.GridViewLabReports.OptionsBehavior.Editable = False
        Me.GridViewLabReports.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridViewLabReports.OptionsView.ShowGroupPanel = False
        '
        'btnSaveLabReports
        '
        Me.btnSaveLabReports.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveLabReports.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btnSaveLabReports.ImageIndex = 1
        Me.btnSaveLabReports.Location = New System.Drawing.Point(498, 3)
        Me.btnSaveLabReports.Name = "btnSaveLabReports"
        Me.btnSaveLabReports.Size = New System.Drawing.Size(24, 20)
        Me.btnSaveLabReports.TabIndex = 19
        Me.btnSaveLabReports.ToolTip = "Save Lab Reports"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 56.66667!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupControl2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupControlPatients, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupControl3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupControlVisitDetails, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 49.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1102, 459)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.btnSavePatientHistory)
        Me.GroupControl2.Controls.Add(Me.XtraTabControlPatientHistory)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(480, 3)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(619, 228)
        Me.GroupControl2.TabIndex = 4
        Me.GroupControl2.Text = "Patient History"
        '
        'btnSavePatientHistory
        '
        Me.btnSavePatientHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSavePatientHistory.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btnSavePatientHistory.ImageIndex = 1
        Me.btnSavePatientHistory.Location = New System.Drawing.Point(443, 0)
        Me.btnSavePatientHistory.Name = "btnSavePatientHistory"
        Me.btnSavePatientHistory.Size = New System.Drawing.Size(176, 20)
        Me.btnSavePatientHistory.TabIndex = 19
        Me.btnSavePatientHistory.Text = "Save Patient History"
        Me.btnSavePatientHistory.ToolTip = "Save Patient History"
        '
        'GroupControlPatients
        '
        Me.GroupControlPatients.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControlPatients.AppearanceCaption.Options.UseFont = True
        Me.GroupControlPatients.Controls.Add(Me.GridControlPatients)
        Me.GroupControlPatients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControlPatients.Location = New System.Drawing.Point(3, 3)
        Me.GroupControlPatients.Name = "GroupControlPatients"
        Me.GroupControlPatients.Size = New System.Drawing.Size(471, 228)
        Me.GroupControlPatients.TabIndex = 5
        Me.GroupControlPatients.Text = "Patients"
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.GridControlVisitHistory)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(3, 237)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(471, 219)
        Me.GroupControl3.TabIndex = 6
        Me.GroupControl3.Text = "Patient Visit History"
        '
        'GridControlVisitHistory
        '
        Me.GridControlVisitHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControlVisitHistory.Location = New System.Drawing.Point(2, 21)
        Me.GridControlVisitHistory.MainView = Me.GridViewVisitHistory
        Me.GridControlVisitHistory.Name = "GridControlVisitHistory"
        Me.GridControlVisitHistory.Size = New System.Drawing.Size(467, 196)
        Me.GridControlVisitHistory.TabIndex = 4
        Me.GridControlVisitHistory.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewVisitHistory})
        '
        'GridViewVisitHistory
        '
        Me.GridViewVisitHistory.GridControl = Me.GridControlVisitHistory
        Me.GridViewVisitHistory.Name = "GridViewVisitHistory"
        Me.GridViewVisitHistory.OptionsBehavior.Editable = False
        Me.GridViewVisitHistory.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'GroupControlVisitDetails
        '
        Me.GroupControlVisitDetails.AppearanceCaption.BackColor = System.Drawing.Color.DodgerBlue
        Me.GroupControlVisitDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupControlVisitDetails.AppearanceCaption.Options.UseBackColor = True
        Me.GroupControlVisitDetails.AppearanceCaption.Options.UseFont = True
        Me.GroupControlVisitDetails.Controls.Add(Me.SimpleButton1)
        Me.GroupControlVisitDetails.Controls.Add(Me.XtraTabControlVisitDetails)
        Me.GroupControlVisitDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControlVisitDetails.Location = New System.Drawing.Point(480, 237)
        Me.GroupControlVisitDetails.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.GroupControlVisitDetails.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControlVisitDetails.Name = "GroupControlVisitDetails"
        Me.GroupControlVisitDetails.Size = New System.Drawing.Size(619, 219)
        Me.GroupControlVisitDetails.TabIndex = 7
        Me.GroupControlVisitDetails.Text = "Visit Details"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.Image = My.Resources.Resources.print_icon_16
        Me.SimpleButton1.ImageIndex = 1
        Me.SimpleButton1.Location = New System.Drawing.Point(507, -2)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(111, 20)
        Me.SimpleButton1.TabIndex = 20
        Me.SimpleButton1.Text = "Print OPD Form"
        Me.SimpleButton1.ToolTip = "Print OPD Form"
        '
        'XtraTabControlVisitDetails
        '
        Me.XtraTabControlVisitDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControlVisitDetails.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.XtraTabControlVisitDetails.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.XtraTabControlVisitDetails.Location = New System.Drawing.Point(3, 18)
        Me.XtraTabControlVisitDetails.Name = "XtraTabControlVisitDetails"
        Me.XtraTabControlVisitDetails.SelectedTabPage = Me.XtraTabPage27
        Me.XtraTabControlVisitDetails.Size = New System.Drawing.Size(613, 198)
        Me.XtraTabControlVisitDetails.TabIndex = 3
        Me.XtraTabControlVisitDetails.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage27, Me.XtraTabPageConsentForm, Me.XtraTabPage9, Me.XtraTabPage10, Me.XtraTabPage28, Me.XtraTabPage11, Me.XtraTabPage23, Me.XtraTabPage24, Me.XtraTabPage26})
        '
        'XtraTabPage27
        '
        Me.XtraTabPage27.Appearance.PageClient.BackColor = System.Drawing.Color.Maroon
        Me.XtraTabPage27.Appearance.PageClient.Options.UseBackColor = True
        Me.XtraTabPage27.Controls.Add(Me.btnSaveStatus)
        Me.XtraTabPage27.Controls.Add(Me.VGridVisitDetails)
        Me.XtraTabPage27.Name = "XtraTabPage27"
        Me.XtraTabPage27.Size = New System.Drawing.Size(526, 192)
        Me.XtraTabPage27.Text = "Visit Info"
        '
        'btnSaveStatus
        '
        Me.btnSaveStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveStatus.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btnSaveStatus.ImageIndex = 1
        Me.btnSaveStatus.Location = New System.Drawing.Point(499, 2)
        Me.btnSaveStatus.Name = "btnSaveStatus"
        Me.btnSaveStatus.Size = New System.Drawing.Size(24, 20)
        Me.btnSaveStatus.TabIndex = 28
        Me.btnSaveStatus.ToolTip = "Update Visit Status"
        '
        'VGridVisitDetails
        '
        Me.VGridVisitDetails.Appearance.Category.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.VGridVisitDetails.Appearance.Category.Options.UseFont = True
        Me.VGridVisitDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VGridVisitDetails.Location = New System.Drawing.Point(0, 0)
        Me.VGridVisitDetails.Name = "VGridVisitDetails"
        Me.VGridVisitDetails.OptionsBehavior.UseEnterAsTab = True
        Me.VGridVisitDetails.OptionsMenu.EnableContextMenu = True
        Me.VGridVisitDetails.Size = New System.Drawing.Size(526, 192)
        Me.VGridVisitDetails.TabIndex = 16
        Me.VGridVisitDetails.TreeButtonStyle = DevExpress.XtraVerticalGrid.TreeButtonStyle.ExplorerBar
        '
        'XtraTabPageConsentForm
        '
        Me.XtraTabPageConsentForm.Controls.Add(Me.txtConsentFilePath)
        Me.XtraTabPageConsentForm.Controls.Add(Me.btnSaveConsentInfo)
        Me.XtraTabPageConsentForm.Controls.Add(Me.btnAttachConsent)
        Me.XtraTabPageConsentForm.Controls.Add(Me.LinkLabelConsent)
        Me.XtraTabPageConsentForm.Controls.Add(Me.chkSigned)
        Me.XtraTabPageConsentForm.Controls.Add(Me.cmbRelationship)
        Me.XtraTabPageConsentForm.Controls.Add(Me.LabelControl16)
        Me.XtraTabPageConsentForm.Controls.Add(Me.LabelControl15)
        Me.XtraTabPageConsentForm.Controls.Add(Me.txtGuardianName)
        Me.XtraTabPageConsentForm.Name = "XtraTabPageConsentForm"
        Me.XtraTabPageConsentForm.Size = New System.Drawing.Size(526, 192)
        Me.XtraTabPageConsentForm.Text = "Consent Form"
        '
        'txtConsentFilePath
        '
        Me.txtConsentFilePath.Location = New System.Drawing.Point(212, 54)
        Me.txtConsentFilePath.Name = "txtConsentFilePath"
        Me.txtConsentFilePath.Properties.ReadOnly = True
        Me.txtConsentFilePath.Size = New System.Drawing.Size(161, 20)
        Me.txtConsentFilePath.TabIndex = 30
        '
        'btnSaveConsentInfo
        '
        Me.btnSaveConsentInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveConsentInfo.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btnSaveConsentInfo.ImageIndex = 1
        Me.btnSaveConsentInfo.Location = New System.Drawing.Point(500, 2)
        Me.btnSaveConsentInfo.Name = "btnSaveConsentInfo"
        Me.btnSaveConsentInfo.Size = New System.Drawing.Size(24, 20)
        Me.btnSaveConsentInfo.TabIndex = 29
        Me.btnSaveConsentInfo.ToolTip = "Update Visit Status"
        '
        'btnAttachConsent
        '
        Me.btnAttachConsent.Image = My.Resources.Resources.Ribbon_Open_16x16
        Me.btnAttachConsent.ImageIndex = 1
        Me.btnAttachConsent.Location = New System.Drawing.Point(385, 54)
        Me.btnAttachConsent.Name = "btnAttachConsent"
        Me.btnAttachConsent.Size = New System.Drawing.Size(138, 20)
        Me.btnAttachConsent.TabIndex = 23
        Me.btnAttachConsent.Text = "Attach Consent Form"
        '
        'LinkLabelConsent
        '
        Me.LinkLabelConsent.AutoSize = True
        Me.LinkLabelConsent.Location = New System.Drawing.Point(394, 35)
        Me.LinkLabelConsent.Name = "LinkLabelConsent"
        Me.LinkLabelConsent.Size = New System.Drawing.Size(90, 13)
        Me.LinkLabelConsent.TabIndex = 22
        Me.LinkLabelConsent.TabStop = True
        Me.LinkLabelConsent.Text = "No Consent Form"
        '
        'chkSigned
        '
        Me.chkSigned.Location = New System.Drawing.Point(8, 54)
        Me.chkSigned.Name = "chkSigned"
        Me.chkSigned.Properties.Caption = "Consent form signed by Guardian"
        Me.chkSigned.Size = New System.Drawing.Size(193, 19)
        Me.chkSigned.TabIndex = 21
        '
        'cmbRelationship
        '
        Me.cmbRelationship.Location = New System.Drawing.Point(138, 28)
        Me.cmbRelationship.Name = "cmbRelationship"
        Me.cmbRelationship.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbRelationship.Size = New System.Drawing.Size(235, 20)
        Me.cmbRelationship.TabIndex = 20
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(10, 31)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(122, 13)
        Me.LabelControl16.TabIndex = 19
        Me.LabelControl16.Text = "Relationship with Patient:"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(10, 6)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(77, 13)
        Me.LabelControl15.TabIndex = 18
        Me.LabelControl15.Text = "Guardian Name:"
        '
        'txtGuardianName
        '
        Me.txtGuardianName.Location = New System.Drawing.Point(138, 3)
        Me.txtGuardianName.Name = "txtGuardianName"
        Me.txtGuardianName.Size = New System.Drawing.Size(235, 20)
        Me.txtGuardianName.TabIndex = 17
        '
        'XtraTabPage9
        '
        Me.XtraTabPage9.Controls.Add(Me.btnSaveVitals)
        Me.XtraTabPage9.Controls.Add(Me.VGridVitals)
        Me.XtraTabPage9.Controls.Add(Me.PanelControl1)
        Me.XtraTabPage9.Name = "XtraTabPage9"
        Me.XtraTabPage9.Size = New System.Drawing.Size(526, 192)
        Me.XtraTabPage9.Text = "Examination"
        '
        'btnSaveVitals
        '
        Me.btnSaveVitals.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveVitals.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btnSaveVitals.ImageIndex = 1
        Me.btnSaveVitals.Location = New System.Drawing.Point(500, 2)
        Me.btnSaveVitals.Name = "btnSaveVitals"
        Me.btnSaveVitals.Size = New System.Drawing.Size(24, 20)
        Me.btnSaveVitals.TabIndex = 29
        Me.btnSaveVitals.ToolTip = "Save Vitals"
        '
        'VGridVitals
        '
        Me.VGridVitals.Appearance.Category.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.VGridVitals.Appearance.Category.Options.UseFont = True
        Me.VGridVitals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VGridVitals.Location = New System.Drawing.Point(0, 53)
        Me.VGridVitals.Name = "VGridVitals"
        Me.VGridVitals.OptionsBehavior.UseEnterAsTab = True
        Me.VGridVitals.OptionsMenu.EnableContextMenu = True
        Me.VGridVitals.Size = New System.Drawing.Size(526, 139)
        Me.VGridVitals.TabIndex = 27
        Me.VGridVitals.TreeButtonStyle = DevExpress.XtraVerticalGrid.TreeButtonStyle.ExplorerBar
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.txtHeight)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.txtBloodPressure)
        Me.PanelControl1.Controls.Add(Me.LabelControl9)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.txtWeight)
        Me.PanelControl1.Controls.Add(Me.txtTemperature)
        Me.PanelControl1.Controls.Add(Me.LabelControl8)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.txtRespiratoryRate)
        Me.PanelControl1.Controls.Add(Me.txtPulseRate)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(526, 53)
        Me.PanelControl1.TabIndex = 30
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(408, 26)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(64, 20)
        Me.txtHeight.TabIndex = 26
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(7, 4)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(75, 13)
        Me.LabelControl3.TabIndex = 11
        Me.LabelControl3.Text = "Blood Pressure:"
        '
        'txtBloodPressure
        '
        Me.txtBloodPressure.Location = New System.Drawing.Point(88, 2)
        Me.txtBloodPressure.Name = "txtBloodPressure"
        Me.txtBloodPressure.Size = New System.Drawing.Size(64, 20)
        Me.txtBloodPressure.TabIndex = 16
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(344, 29)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(35, 13)
        Me.LabelControl9.TabIndex = 25
        Me.LabelControl9.Text = "Height:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(7, 28)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl5.TabIndex = 17
        Me.LabelControl5.Text = "Temperature:"
        '
        'txtWeight
        '
        Me.txtWeight.Location = New System.Drawing.Point(408, 3)
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Size = New System.Drawing.Size(64, 20)
        Me.txtWeight.TabIndex = 24
        '
        'txtTemperature
        '
        Me.txtTemperature.Location = New System.Drawing.Point(88, 26)
        Me.txtTemperature.Name = "txtTemperature"
        Me.txtTemperature.Size = New System.Drawing.Size(64, 20)
        Me.txtTemperature.TabIndex = 18
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(344, 6)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(38, 13)
        Me.LabelControl8.TabIndex = 23
        Me.LabelControl8.Text = "Weight:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(172, 5)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl7.TabIndex = 19
        Me.LabelControl7.Text = "Pulse Rate:"
        '
        'txtRespiratoryRate
        '
        Me.txtRespiratoryRate.Location = New System.Drawing.Point(267, 26)
        Me.txtRespiratoryRate.Name = "txtRespiratoryRate"
        Me.txtRespiratoryRate.Size = New System.Drawing.Size(64, 20)
        Me.txtRespiratoryRate.TabIndex = 22
        '
        'txtPulseRate
        '
        Me.txtPulseRate.Location = New System.Drawing.Point(267, 2)
        Me.txtPulseRate.Name = "txtPulseRate"
        Me.txtPulseRate.Size = New System.Drawing.Size(64, 20)
        Me.txtPulseRate.TabIndex = 20
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(172, 29)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(86, 13)
        Me.LabelControl6.TabIndex = 21
        Me.LabelControl6.Text = "Respiratory Rate:"
        '
        'XtraTabPage10
        '
        Me.XtraTabPage10.Controls.Add(Me.cmbTestInv)
        Me.XtraTabPage10.Controls.Add(Me.LabelControl14)
        Me.XtraTabPage10.Controls.Add(Me.btnSaveInv)
        Me.XtraTabPage10.Controls.Add(Me.txtNotesInv)
        Me.XtraTabPage10.Controls.Add(Me.GridControlInv)
        Me.XtraTabPage10.Controls.Add(Me.LabelControl10)
        Me.XtraTabPage10.Name = "XtraTabPage10"
        Me.XtraTabPage10.Size = New System.Drawing.Size(526, 192)
        Me.XtraTabPage10.Text = "Investigation"
        '
        'cmbTestInv
        '
        Me.cmbTestInv.Location = New System.Drawing.Point(88, 3)
        Me.cmbTestInv.Name = "cmbTestInv"
        Me.cmbTestInv.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbTestInv.Size = New System.Drawing.Size(148, 20)
        Me.cmbTestInv.TabIndex = 22
        '
        'LabelControl14
        '
        Me.LabelControl14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelControl14.Location = New System.Drawing.Point(10, 25)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(32, 13)
        Me.LabelControl14.TabIndex = 21
        Me.LabelControl14.Text = "Notes:"
        '
        'btnSaveInv
        '
        Me.btnSaveInv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveInv.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btnSaveInv.ImageIndex = 1
        Me.btnSaveInv.Location = New System.Drawing.Point(501, 2)
        Me.btnSaveInv.Name = "btnSaveInv"
        Me.btnSaveInv.Size = New System.Drawing.Size(24, 20)
        Me.btnSaveInv.TabIndex = 20
        Me.btnSaveInv.ToolTip = "Save Test Recommendations"
        '
        'txtNotesInv
        '
        Me.txtNotesInv.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtNotesInv.EditValue = ""
        Me.txtNotesInv.Location = New System.Drawing.Point(0, 44)
        Me.txtNotesInv.Name = "txtNotesInv"
        Me.txtNotesInv.Size = New System.Drawing.Size(526, 33)
        Me.txtNotesInv.TabIndex = 12
        '
        'GridControlInv
        '
        Me.GridControlInv.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GridControlInv.Location = New System.Drawing.Point(0, 77)
        Me.GridControlInv.MainView = Me.GridViewInv
        Me.GridControlInv.Name = "GridControlInv"
        Me.GridControlInv.Size = New System.Drawing.Size(526, 115)
        Me.GridControlInv.TabIndex = 11
        Me.GridControlInv.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewInv})
        '
        'GridViewInv
        '
        Me.GridViewInv.GridControl = Me.GridControlInv
        Me.GridViewInv.Name = "GridViewInv"
        Me.GridViewInv.OptionsBehavior.Editable = False
        Me.GridViewInv.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridViewInv.OptionsView.ShowGroupPanel = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(10, 6)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl10.TabIndex = 10
        Me.LabelControl10.Text = "Lab Test:"
        '
        'XtraTabPage28
        '
        Me.XtraTabPage28.Controls.Add(Me.btnAddMedicines)
        Me.XtraTabPage28.Controls.Add(Me.cmbUrduFrequency)
        Me.XtraTabPage28.Controls.Add(Me.cmbMedicine)
        Me.XtraTabPage28.Controls.Add(Me.GridControlMediciens)
        Me.XtraTabPage28.Controls.Add(Me.LabelControl12)
        Me.XtraTabPage28.Controls.Add(Me.LabelControl11)
        Me.XtraTabPage28.Name = "XtraTabPage28"
        Me.XtraTabPage28.Size = New System.Drawing.Size(526, 192)
        Me.XtraTabPage28.Text = "Treatment"
        '
        'btnAddMedicines
        '
        Me.btnAddMedicines.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddMedicines.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btnAddMedicines.ImageIndex = 1
        Me.btnAddMedicines.Location = New System.Drawing.Point(501, 1)
        Me.btnAddMedicines.Name = "btnAddMedicines"
        Me.btnAddMedicines.Size = New System.Drawing.Size(24, 20)
        Me.btnAddMedicines.TabIndex = 31
        Me.btnAddMedicines.ToolTip = "Save Medicines"
        '
        'cmbUrduFrequency
        '
        Me.cmbUrduFrequency.Location = New System.Drawing.Point(321, 2)
        Me.cmbUrduFrequency.Name = "cmbUrduFrequency"
        Me.cmbUrduFrequency.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbUrduFrequency.Size = New System.Drawing.Size(176, 20)
        Me.cmbUrduFrequency.TabIndex = 30
        '
        'cmbMedicine
        '
        Me.cmbMedicine.Location = New System.Drawing.Point(61, 2)
        Me.cmbMedicine.Name = "cmbMedicine"
        Me.cmbMedicine.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbMedicine.Size = New System.Drawing.Size(148, 20)
        Me.cmbMedicine.TabIndex = 29
        '
        'GridControlMediciens
        '
        Me.GridControlMediciens.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GridControlMediciens.Location = New System.Drawing.Point(0, 29)
        Me.GridControlMediciens.MainView = Me.GridViewMedicines
        Me.GridControlMediciens.Name = "GridControlMediciens"
        Me.GridControlMediciens.Size = New System.Drawing.Size(526, 163)
        Me.GridControlMediciens.TabIndex = 28
        Me.GridControlMediciens.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewMedicines})
        '
        'GridViewMedicines
        '
        Me.GridViewMedicines.GridControl = Me.GridControlMediciens
        Me.GridViewMedicines.Name = "GridViewMedicines"
        Me.GridViewMedicines.OptionsBehavior.Editable = False
        Me.GridViewMedicines.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridViewMedicines.OptionsView.ShowGroupPanel = False
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(226, 5)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl12.TabIndex = 27
        Me.LabelControl12.Text = "Frequency (Urdu):"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(10, 5)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(45, 13)
        Me.LabelControl11.TabIndex = 26
        Me.LabelControl11.Text = "Medicine:"
        '
        'XtraTabPage11
        '
        Me.XtraTabPage11.Controls.Add(Me.GroupControl1)
        Me.XtraTabPage11.Controls.Add(Me.btnAddDiagnosis)
        Me.XtraTabPage11.Controls.Add(Me.GroupControl4)
        Me.XtraTabPage11.Name = "XtraTabPage11"
        Me.XtraTabPage11.Size = New System.Drawing.Size(526, 192)
        Me.XtraTabPage11.Text = "Diagnosis"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.txtFinalDiagnosis)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl1.Location = New System.Drawing.Point(0, 94)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(526, 98)
        Me.GroupControl1.TabIndex = 28
        Me.GroupControl1.Text = "Final Diagnosis"
        '
        'txtFinalDiagnosis
        '
        Me.txtFinalDiagnosis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFinalDiagnosis.EditValue = ""
        Me.txtFinalDiagnosis.Location = New System.Drawing.Point(2, 21)
        Me.txtFinalDiagnosis.Name = "txtFinalDiagnosis"
        Me.txtFinalDiagnosis.Size = New System.Drawing.Size(522, 75)
        Me.txtFinalDiagnosis.TabIndex = 22
        '
        'btnAddDiagnosis
        '
        Me.btnAddDiagnosis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddDiagnosis.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btnAddDiagnosis.ImageIndex = 1
        Me.btnAddDiagnosis.Location = New System.Drawing.Point(499, 1)
        Me.btnAddDiagnosis.Name = "btnAddDiagnosis"
        Me.btnAddDiagnosis.Size = New System.Drawing.Size(24, 20)
        Me.btnAddDiagnosis.TabIndex = 26
        Me.btnAddDiagnosis.ToolTip = "Save Diagnosis"
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.txtProvincialDiagnosis)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl4.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(526, 192)
        Me.GroupControl4.TabIndex = 29
        Me.GroupControl4.Text = "Provisional Diagnosis"
        '
        'txtProvincialDiagnosis
        '
        Me.txtProvincialDiagnosis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProvincialDiagnosis.EditValue = ""
        Me.txtProvincialDiagnosis.Location = New System.Drawing.Point(2, 21)
        Me.txtProvincialDiagnosis.Name = "txtProvincialDiagnosis"
        Me.txtProvincialDiagnosis.Size = New System.Drawing.Size(522, 169)
        Me.txtProvincialDiagnosis.TabIndex = 24
        '
        'XtraTabPage23
        '
        Me.XtraTabPage23.Controls.Add(Me.btnSaveSurgery)
        Me.XtraTabPage23.Controls.Add(Me.VGridSurgery)
        Me.XtraTabPage23.Name = "XtraTabPage23"
        Me.XtraTabPage23.Size = New System.Drawing.Size(526, 192)
        Me.XtraTabPage23.Text = "Surgical"
        '
        'btnSaveSurgery
        '
        Me.btnSaveSurgery.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveSurgery.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btnSaveSurgery.ImageIndex = 1
        Me.btnSaveSurgery.Location = New System.Drawing.Point(493, 3)
        Me.btnSaveSurgery.Name = "btnSaveSurgery"
        Me.btnSaveSurgery.Size = New System.Drawing.Size(24, 20)
        Me.btnSaveSurgery.TabIndex = 27
        Me.btnSaveSurgery.ToolTip = "Save Surgery Information"
        '
        'VGridSurgery
        '
        Me.VGridSurgery.Appearance.Category.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.VGridSurgery.Appearance.Category.Options.UseFont = True
        Me.VGridSurgery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VGridSurgery.Location = New System.Drawing.Point(0, 0)
        Me.VGridSurgery.Name = "VGridSurgery"
        Me.VGridSurgery.OptionsBehavior.UseEnterAsTab = True
        Me.VGridSurgery.OptionsMenu.EnableContextMenu = True
        Me.VGridSurgery.Size = New System.Drawing.Size(526, 192)
        Me.VGridSurgery.TabIndex = 16
        Me.VGridSurgery.TreeButtonStyle = DevExpress.XtraVerticalGrid.TreeButtonStyle.ExplorerBar
        '
        'XtraTabPage24
        '
        Me.XtraTabPage24.Controls.Add(Me.GroupControl6)
        Me.XtraTabPage24.Controls.Add(Me.GroupControl5)
        Me.XtraTabPage24.Name = "XtraTabPage24"
        Me.XtraTabPage24.Size = New System.Drawing.Size(526, 192)
        Me.XtraTabPage24.Text = "Radiology"
        '
        'GroupControl6
        '
        Me.GroupControl6.Controls.Add(Me.btnSaveRadiology)
        Me.GroupControl6.Controls.Add(Me.VGridGeneralUSG)
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl6.Location = New System.Drawing.Point(304, 0)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(222, 192)
        Me.GroupControl6.TabIndex = 18
        Me.GroupControl6.Text = "General Ultrasound"
        '
        'btnSaveRadiology
        '
        Me.btnSaveRadiology.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveRadiology.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btnSaveRadiology.ImageIndex = 1
        Me.btnSaveRadiology.Location = New System.Drawing.Point(196, 1)
        Me.btnSaveRadiology.Name = "btnSaveRadiology"
        Me.btnSaveRadiology.Size = New System.Drawing.Size(24, 20)
        Me.btnSaveRadiology.TabIndex = 27
        Me.btnSaveRadiology.ToolTip = "Save Radiology Information"
        '
        'VGridGeneralUSG
        '
        Me.VGridGeneralUSG.Appearance.Category.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.VGridGeneralUSG.Appearance.Category.Options.UseFont = True
        Me.VGridGeneralUSG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VGridGeneralUSG.Location = New System.Drawing.Point(2, 21)
        Me.VGridGeneralUSG.Name = "VGridGeneralUSG"
        Me.VGridGeneralUSG.OptionsBehavior.UseEnterAsTab = True
        Me.VGridGeneralUSG.OptionsMenu.EnableContextMenu = True
        Me.VGridGeneralUSG.Size = New System.Drawing.Size(218, 169)
        Me.VGridGeneralUSG.TabIndex = 16
        Me.VGridGeneralUSG.TreeButtonStyle = DevExpress.XtraVerticalGrid.TreeButtonStyle.ExplorerBar
        '
        'GroupControl5
        '
        Me.GroupControl5.Controls.Add(Me.VGridObsUSG)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupControl5.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(304, 192)
        Me.GroupControl5.TabIndex = 17
        Me.GroupControl5.Text = "Obstetric Ultrasound"
        '
        'VGridObsUSG
        '
        Me.VGridObsUSG.Appearance.Category.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.VGridObsUSG.Appearance.Category.Options.UseFont = True
        Me.VGridObsUSG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VGridObsUSG.Location = New System.Drawing.Point(2, 21)
        Me.VGridObsUSG.Name = "VGridObsUSG"
        Me.VGridObsUSG.OptionsBehavior.UseEnterAsTab = True
        Me.VGridObsUSG.OptionsMenu.EnableContextMenu = True
        Me.VGridObsUSG.Size = New System.Drawing.Size(300, 169)
        Me.VGridObsUSG.TabIndex = 16
        Me.VGridObsUSG.TreeButtonStyle = DevExpress.XtraVerticalGrid.TreeButtonStyle.ExplorerBar
        '
        'XtraTabPage26
        '
        Me.XtraTabPage26.Controls.Add(Me.btnAddNotes)
        Me.XtraTabPage26.Controls.Add(Me.txtVisitNotes)
        Me.XtraTabPage26.Name = "XtraTabPage26"
        Me.XtraTabPage26.Size = New System.Drawing.Size(526, 192)
        Me.XtraTabPage26.Text = "Notes"
        '
        'btnAddNotes
        '
        Me.btnAddNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddNotes.Image = My.Resources.Resources.Ribbon_Save_16x16
        Me.btnAddNotes.ImageIndex = 1
        Me.btnAddNotes.Location = New System.Drawing.Point(482, 3)
        Me.btnAddNotes.Name = "btnAddNotes"
        Me.btnAddNotes.Size = New System.Drawing.Size(24, 20)
        Me.btnAddNotes.TabIndex = 27
        Me.btnAddNotes.ToolTip = "Save Notes"
        '
        'txtVisitNotes
        '
        Me.txtVisitNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVisitNotes.Location = New System.Drawing.Point(0, 0)
        Me.txtVisitNotes.Name = "txtVisitNotes"
        Me.txtVisitNotes.Size = New System.Drawing.Size(526, 192)
        Me.txtVisitNotes.TabIndex = 3
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'PatientHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1102, 459)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "PatientHistory"
        Me.Text = "Patient History"
        CType(Me.GridControlPatients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewPatients, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControlPatientHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControlPatientHistory.ResumeLayout(False)
        Me.XtraTabPage4.ResumeLayout(False)
        CType(Me.VGridPatientDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEditPatient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPageHistory.ResumeLayout(False)
        CType(Me.XtraTabControlHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControlHistory.ResumeLayout(False)
        Me.XtraTabPage15.ResumeLayout(False)
        CType(Me.txtMedicalHistory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage16.ResumeLayout(False)
        CType(Me.txtSurgicalHistory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage17.ResumeLayout(False)
        CType(Me.txtOGHistory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage18.ResumeLayout(False)
        CType(Me.txtOthersHistory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPageAllergies.ResumeLayout(False)
        CType(Me.XtraTabControlAllergies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControlAllergies.ResumeLayout(False)
        Me.XtraTabPage19.ResumeLayout(False)
        CType(Me.txtGeneralAllergy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage20.ResumeLayout(False)
        CType(Me.txtDustAllergy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage21.ResumeLayout(False)
        CType(Me.txtFoodAllergy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPagePrevMedicine.ResumeLayout(False)
        CType(Me.txtPrevMedicineHistory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage8.ResumeLayout(False)
        Me.XtraTabPage8.PerformLayout()
        CType(Me.cmbTestName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookUpEditDoctor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFilePath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpLabDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpLabDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLabNotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlLabReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewLabReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.GroupControlPatients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlPatients.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.GridControlVisitHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewVisitHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControlVisitDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControlVisitDetails.ResumeLayout(False)
        CType(Me.XtraTabControlVisitDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControlVisitDetails.ResumeLayout(False)
        Me.XtraTabPage27.ResumeLayout(False)
        CType(Me.VGridVisitDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPageConsentForm.ResumeLayout(False)
        Me.XtraTabPageConsentForm.PerformLayout()
        CType(Me.txtConsentFilePath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSigned.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbRelationship.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGuardianName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage9.ResumeLayout(False)
        CType(Me.VGridVitals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.txtHeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBloodPressure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTemperature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRespiratoryRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPulseRate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage10.ResumeLayout(False)
        Me.XtraTabPage10.PerformLayout()
        CType(Me.cmbTestInv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNotesInv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlInv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewInv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage28.ResumeLayout(False)
        Me.XtraTabPage28.PerformLayout()
        CType(Me.cmbUrduFrequency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMedicine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlMediciens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewMedicines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage11.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.txtFinalDiagnosis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.txtProvincialDiagnosis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage23.ResumeLayout(False)
        CType(Me.VGridSurgery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage24.ResumeLayout(False)
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        CType(Me.VGridGeneralUSG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        CType(Me.VGridObsUSG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage26.ResumeLayout(False)
        CType(Me.txtVisitNotes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
