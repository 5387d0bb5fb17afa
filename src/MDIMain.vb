Imports DevExpress.XtraBars.Docking2010.Base
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel
Imports DevExpress.XtraPrinting
Imports DevExpress.Tutorials
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.Utils.Frames
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars.Ribbon

Partial Public Class MDIMain

    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Dim WithEvents SplashScreenManager1 As SplashScreenManager
    Private WithEvents rgbiSkins As RibbonGalleryBarItem
    Private WithEvents siStatus As BarStaticItem
    ''' <summary>
    ''' Filled with five Person entries by InitGrid when the form is constructed; nothing else in
    ''' this class reads or changes the list.
    ''' </summary>
    Private gridDataList As New BindingList(Of Person)

    ''' <summary>
    ''' Images(0) becomes the icon of every tab that AddFormToTabbedView creates, so this collection
    ''' must hold at least one image by the time a tab is opened.
    ''' </summary>
    Dim WithEvents ribbonImageCollection As ImageCollection

    ''' <summary>
    ''' The call order matters: skins are registered and the default style is set before
    ''' InitializeComponent creates the controls, and the skin gallery is filled only after the
    ''' form's components have been set up.
    ''' </summary>
    Public Sub New()

        InitSkins()
        InitializeComponent()
        InitSkinGallery()
        InitGrid()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub InitSkins()
        SkinManager.EnableFormSkins()
        DevExpress.UserSkins.BonusSkins.Register()
        ' Bonus skins are registered on the line above, so the gallery filled later can list them
        ' alongside the standard skins.
        UserLookAndFeel.Default.SetSkinStyle("Office 2013")
    End Sub
    Private Sub InitSkinGallery()
        SkinHelper.InitSkinGallery(rgbiSkins, True)
    End Sub
    Private Sub InitGrid()
        gridDataList.Add(New Person("John", "Smith"))
        gridDataList.Add(New Person("Gabriel", "Smith"))
        gridDataList.Add(New Person("Ashley", "Smith", "some comment"))
        gridDataList.Add(New Person("Adrian", "Smith", "some comment"))
        gridDataList.Add(New Person("Gabriella", "Smith", "some comment"))
    End Sub
    Private Sub iNew_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

    End Sub

    ''' <summary>
    ''' The caption is the only key for finding a document. If a tab with the same caption is
    ''' already open, that tab is activated and its form is returned, and ObjForm is left untouched.
    ''' Otherwise ObjForm becomes a borderless MDI child inside a new tab. For example, clicking the
    ''' customers button twice opens one tab and then just re-activates it. Callers should use the
    ''' return value, because it may not be the form they passed in; ObjForm is ByRef but never
    ''' reassigned.
    ''' </summary>
    Public Function AddFormToTabbedView(ByRef ObjForm As Form, ByVal Caption As String) As Form

        'Check if this Form has not already been opened
        If FormAlreadyOpened(Caption) = True Then
            ' GetDocument runs the same caption search that FormAlreadyOpened just matched, so it
            ' returns the open document here.
            TabbedView1.Controller.Activate(GetDocument(Caption))
            'Return instance if already opened
            Return ReturnFormInstance(Caption)
        End If

        ' SplashScreenManager1 is created in MDIMain_Load, so this method depends on Load having
        ' run first.
        SplashScreenManager1.ShowWaitForm()

        'Set required properties for the form
        With ObjForm
            ' The form's text is set to Caption before the document is added, so the tab's caption
            ' matches the string that later lookups search for.
            .Text = Caption

            ' MdiParent is assigned before Show so the form opens as a child of this window; the
            ' border is removed because the tab supplies the frame.
            .MdiParent = Me
            .FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            .Show()
            .Activate()
        End With

        Dim doc As BaseDocument

        ' BeginUpdate and EndUpdate bracket the document addition and icon change so the view
        ' applies them together.
        TabbedView1.BeginUpdate()
        'Add document to tabbed view
        doc = TabbedView1.Controller.AddDocument(ObjForm)
        'Set document icon
        doc.Image = ribbonImageCollection.Images(0)
        TabbedView1.EndUpdate()

        SplashScreenManager1.CloseWaitForm()

        Return ObjForm
    End Function
    ''' <summary>
    ''' Scans the open documents in order and returns the control of the first one whose caption
    ''' equals Caption exactly, or Nothing if no document matches.
    ''' </summary>
    Public Function ReturnFormInstance(ByVal Caption As String) As Form
        For Each Doc As BaseDocument In TabbedView1.Documents
            If Doc.Caption = Caption Then
                Return Doc.Control
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Performs the same caption scan as ReturnFormInstance, but only reports whether a match
    ''' exists.
    ''' </summary>
    Public Function FormAlreadyOpened(ByVal Caption As String)
        For Each Doc As BaseDocument In TabbedView1.Documents
            If Doc.Caption = Caption Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns the first document with a matching caption, or Nothing when there is none.
    ''' </summary>
    Public Function GetDocument(ByVal Caption As String) As BaseDocument
        For Each Doc As BaseDocument In TabbedView1.Documents
            If Doc.Caption = Caption Then
                Return Doc
            End If
        Next
        Return Nothing
    End Function
    Private Sub iSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

    End Sub

    Private Sub MDIMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub MDIMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub MDIMain_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

    End Sub

    Private Sub MDIMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The wait-form manager is created first in Load, because the tutorial step further down
        ' already goes through AddFormToTabbedView, which shows and closes its wait form.
        SplashScreenManager1 = New SplashScreenManager(Me, GetType(WaitForm1), True, True)
        Try
            Dim txtApplicationName As String = ""
            Dim ExpiryDate As String = String.Empty
            Dim HastenID As String = String.Empty
            Try
                ' Starts as the licensed label and is switched to the trial label below; it ends
                ' up in the window title.
                txtApplicationName = "Final Version"

                ' The status item stays hidden unless the registry licence check fails.
                siStatus.Visibility = BarItemVisibility.Never
                If Not Licensing.Library.VerifyLicensingThruRegistery() Then

                    txtApplicationName = "Trial Version"

                    siStatus.Visibility = BarItemVisibility.Always

                    Dim tc As Integer = GetTransactionsCount()

                    ' Worked example: with a limit of 100 and tc of 40, the caption reads
                    ' "supports 100 transactions at max. Only 60 transaction remaining."
                    siStatus.Caption = "Trial version only supports " + TrialTransactionsCount.ToString + " transactions at max. Only " + (TrialTransactionsCount - tc).ToString + " transaction remaining. Please consider purchasing the software."

                    ' The comparison is greater-or-equal, so reaching the limit exactly also ends
                    ' the trial: a tc of 100 against a limit of 100 shows the message and quits.
                    If tc >= TrialTransactionsCount Then
                        ShowTrialMessageForm("Trial period is over!", "Melderex Licensing Error", Licensing.Library.GetFingerPrintForThisPC())
                        ' Environment.Exit ends the process at once without raising FormClosing or
                        ' FormClosed, unlike iExit, which calls Close.
                        Environment.Exit(0)
                    End If

                End If


            Catch ex As Exception
                ' Any error while checking the licence also terminates the application, so this
                ' outer Try is never reached for licence failures.
                MsgBox(ex.Message)
                Environment.Exit(0)
            End Try

            ' This call runs before BusinessType is read below and before any business-specific
            ' form can be opened.
            ApplyBusinessCategory()
            If BusinessType = BusinessTypes.Pharmacy Then
                RibbonPageGroupPrintLabels.Visible = False
            End If

            ' Login must come before ApplySecurityRights, because the rights depend on
            ' LoginedRole, which the login sets.
            If IsLoginScreenEnabled() Then
                If Login.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                    Environment.Exit(0)
                End If
            End If
            ApplySecurityRights()

            ' 60000 ms, so the licensing timer ticks once a minute.
            TimerLicensing.Interval = 60000
            TimerLicensing.Enabled = True

            ' The connection string is built only in SQL Server mode; every other mode leaves it
            ' as it is.
            If DatabaseMode = DatabaseModes.SQLServer Then
                BuildConnectionString()
            Else

            End If

            Me.Text = "Melderex - Retail Management System - Compact Edition (" + txtApplicationName + ")"

            Timer1.Interval = 86400000  ' 1 day

            Timer1.Enabled = True

            'Open Tutorial if required
            If IsTutorialShow() Then
                AddFormToTabbedView(My.Forms.HelpTutorial, My.Forms.HelpTutorial.Text)
            End If

            'open alert forms if required
            If IsAlertsShow() Then
                ' The alert reports are opened as plain MDI children, not as tabs, so
                ' FormAlreadyOpened and the other caption lookups never find them.
                If CheckForLowStock() > 0 Then
                    MsgBox("Low Stock Alert!!!", MsgBoxStyle.Information, "Low Stock Alert!!!")
                    ' The loading cursor is shown only while the report is shown and activated,
                    ' then reset to the default.
                    Me.Cursor = LoadingCursor
                    LowStockReport.MdiParent = Me
                    LowStockReport.TopMost = True
                    LowStockReport.Show()
                    LowStockReport.Activate()
                    Me.Cursor = Cursors.Default
                End If
                If CheckForExpiry() > 0 Then
                    MsgBox("Expiry Items Alert!!!", MsgBoxStyle.Information, "Expiry Items Alert!!!")
                    Me.Cursor = LoadingCursor
                    ExpiryReport.MdiParent = Me
                    ExpiryReport.TopMost = True
                    ExpiryReport.Show()
                    ExpiryReport.Activate()
                    Me.Cursor = Cursors.Default
                End If

            End If

        Catch ex As Exception
            ' Errors here are reported but do not stop loading, so the main window still opens.
            XtraMessageBox.Show(ex.Message)
        End Try

        ' This line sits outside the Try, so the welcome text is set even when an earlier step
        ' failed.
        LinkLabelWelcome.Text = "Welcome, " & LoginedName & "[" & LoginedRole & "]"
    End Sub


    ''' <summary>
    ''' Only the SalesMan role hides anything; other roles leave visibility as it is. That is why
    ''' btnLogout makes these items visible again before calling this method.
    ''' </summary>
    Public Sub ApplySecurityRights()
        Dim DBObject As New DBConn
        Dim sCommand As String = ""
        If LoginedRole = LoginRoles.SalesMan Then
            RibbonPageReports.Visible = False
            RibbonPageGroupBackupDatabase.Visible = False
            RibbonPageGroupSettings.Visible = False

        End If
    End Sub
    Private Sub iSaveAs_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

    End Sub

    ''' <summary>
    ''' GeneralRetail gets the plain purchase form; every other business type gets the pharmacy
    ''' variant.
    ''' </summary>
    Private Sub BarButtonItem8_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        If BusinessType = BusinessTypes.GeneralRetail Then
            AddFormToTabbedView(My.Forms.PurchaseBill, My.Forms.PurchaseBill.Text)
        Else
            AddFormToTabbedView(My.Forms.PurchaseBillPharma, My.Forms.PurchaseBillPharma.Text)
        End If
    End Sub

    Private Sub BarButtonItem10_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem10.ItemClick
        If BusinessType = BusinessTypes.GeneralRetail Then
            AddFormToTabbedView(My.Forms.ProductsManager, My.Forms.ProductsManager.Text)
        Else
            AddFormToTabbedView(My.Forms.ProductsManagerPharma, My.Forms.ProductsManagerPharma.Text)
        End If
    End Sub

    Private Sub BarButtonItem11_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem11.ItemClick
        AddFormToTabbedView(My.Forms.CustomersManager, My.Forms.CustomersManager.Text)
    End Sub

    Private Sub BarButtonItem23_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem23.ItemClick
        AddFormToTabbedView(My.Forms.SuppliersManager, My.Forms.SuppliersManager.Text)
    End Sub

    ''' <summary>
    ''' A fresh form instance is made on each click, but if a tab with that caption is already open,
    ''' AddFormToTabbedView activates it and the new instance is never shown.
    ''' </summary>
    Private Sub BarButtonItem13_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem13.ItemClick
        If BusinessType = BusinessTypes.GeneralRetail Then
            Dim objfrm As New NewSalePharma
            AddFormToTabbedView(objfrm, objfrm.Text)
        Else
            Dim objfrm As New NewSalePharma
            AddFormToTabbedView(objfrm, objfrm.Text)
        End If
    End Sub

    ''' <summary>
    ''' Builds a generic entity form for the Tokens table, keyed by VisitID, with deleting disabled,
    ''' and opens it under the caption "Issue Token". If that tab already exists, the existing form
    ''' is returned and the new configuration is discarded.
    ''' </summary>
    Public Function ShowTokensTab() As JellyEntityFormSimple
        Dim objfrm As New JellyEntityFormSimple
        Dim jecList As New List(Of JellyEntityClass)
        Dim combodbList As New List(Of ComboDBInfo)
        Dim lookupdbList As New List(Of LookupEditDBInfo)
        objfrm.Title = "Issue Token"
        objfrm.DBTableName = "Tokens"
        objfrm.DBKeyColumnName = "VisitID"
        objfrm.bDisableDeleteButton = True

        ' The seventh argument is each field's default value; here VisitID starts from "MaxID",
        ' TokenNumber from "0", and Status from "Arrived".
        jecList.Add(New JellyEntityClass("Default", "VisitID", "VisitID", JellyEntityClass.JellyValidationRules.IsNumeric, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, "MaxID", False))
        jecList.Add(New JellyEntityClass("Default", "MRN", "MRN", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBox, String.Empty, False))
        jecList.Add(New JellyEntityClass("Default", "DoctorID", "Doctor", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Hide, JellyEntityClass.JellyControlTypes.LookupEdit, String.Empty, False))

        jecList.Add(New JellyEntityClass("Default", "TokenNumber", "TokenNumber", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBoxReadOnly, "0", False))
        jecList.Add(New JellyEntityClass("Default", "DoctorFee", "Doctor Fees", JellyEntityClass.JellyValidationRules.IsNumericGreatherThanZero, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.Spin, 0, False))
        ' The default token time is captured with Now when the form is built, not when the record
        ' is saved.
        jecList.Add(New JellyEntityClass("Default", "TokenTimeStamp", "Token Time", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBoxReadOnly, CStandardDateTime(Now), False))
        jecList.Add(New JellyEntityClass("Default", "CheckupTimeStamp", "Checkup Time", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.TextBoxReadOnly, Nothing, False))


        jecList.Add(New JellyEntityClass("Default", "VisitType", "Visit Type", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.ComboBox, "OPD", False))
        jecList.Add(New JellyEntityClass("Default", "Status", "Status", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Show, JellyEntityClass.JellyControlTypes.ComboBox, "Arrived", False))

        ' The logged-in staff ID at build time is the default for UpdatedBy, which is hidden and
        ' resolved through the Staff lookup below.
        jecList.Add(New JellyEntityClass("Default", "UpdatedBy", "UpdatedBy", JellyEntityClass.JellyValidationRules.NotEmpty, JellyEntityClass.JellyFieldVisibility.Hide, JellyEntityClass.JellyControlTypes.LookupEdit, LoginedStaffID, False))
        jecList.Add(New JellyEntityClass("Default", "IsActive", "Active", JellyEntityClass.JellyValidationRules.OptionalValue, JellyEntityClass.JellyFieldVisibility.Hide, JellyEntityClass.JellyControlTypes.CheckBox, True, False))

        ' Each entry's first argument names a field from jecList; both lookup fields show a staff
        ' Name while storing its StaffID.
        lookupdbList.Add(New LookupEditDBInfo("DoctorID", "Staff", "StaffID", "Name"))
        lookupdbList.Add(New LookupEditDBInfo("UpdatedBy", "Staff", "StaffID", "Name"))
        combodbList.Add(New ComboDBInfo("VisitType", "VisitTypes", "VisitType"))
        combodbList.Add(New ComboDBInfo("Status", "VisitStatus", "Status"))

        ' The lists are assigned only after they are fully populated, before the form is shown by
        ' AddFormToTabbedView.
        objfrm.EntityList = jecList
        objfrm.LookupEditInfoList = lookupdbList
        objfrm.ComboInfoList = combodbList
        Return AddFormToTabbedView(objfrm, objfrm.Title)
    End Function


    Private Sub iHelp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

    End Sub

    Private Sub iAbout_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles iAbout.ItemClick


    End Sub


    ''' <summary>
    ''' Switches user without reloading the window; tabs that are already open stay open under the
    ''' new login.
    ''' </summary>
    Private Sub btnLogout_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnLogout.ItemClick
        If Login.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Environment.Exit(0)
        End If
        ' The previous user may have been a SalesMan, so the rights are applied from scratch.
        RibbonPageReports.Visible = True
        RibbonPageGroupBackupDatabase.Visible = True
        RibbonPageGroupSettings.Visible = True
        ApplySecurityRights()
        LinkLabelWelcome.Text = "Welcome, " & LoginedName & "[" & LoginedRole & "]"
    End Sub

    Private Sub iExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles iExit.ItemClick
        ' Close, unlike the Environment.Exit calls elsewhere, raises FormClosing and FormClosed.
        Me.Close()
    End Sub

    Private Sub BarButtonItem25_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem25.ItemClick

        Dim report = New DevexGridReport()

        ' Grouping by sale repeats the header columns on every detail row, so Max simply picks
        ' their single value. The discount is subtracted once per sale: two lines with profits 30
        ' and 20 and a discount of 5 give a profit of 45.
        Dim sCommand As String = "Select NS.SaleID, SaleDate, Max(NS.SubTotal) As SubTotal, Max(NS.Discount) As Discount, Max(NS.TotalAmount) As TotalAmount, SUM(NSD.Investment) AS Investment, SUM(NSD.Profit)-Max(NS.Discount) AS Profit "
        sCommand = sCommand & "From [Sales] NS Inner Join [SalesDetail] NSD ON NS.SaleID=NSD.SaleID "
        sCommand = sCommand & "Group By NS.SaleID, SaleDate "
        sCommand = sCommand & "Order By NS.SaleID, SaleDate "

        report.Query = sCommand
        report.Title = "Sale-wise Revenue Report"
        ' The report title doubles as the tab caption, so reopening the report activates the
        ' existing tab instead of running a second copy.
        AddFormToTabbedView(report, report.Title)
    End Sub

    Private Sub BarButtonItem12_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem12.ItemClick
        AddFormToTabbedView(SalesGraph, SalesGraph.Text)
    End Sub

    Private Sub BarButtonItem27_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem27.ItemClick
        AddFormToTabbedView(My.Forms.Options, My.Forms.Options.Text)
    End Sub

    Private Sub BarButtonItem28_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemBackupDatabase.ItemClick
        ' The backup routine follows DatabaseMode: SQLCompact uses the compact backup, and any
        ' other mode uses the SQL Server backup.
        If DatabaseMode = DatabaseModes.SQLCompact Then
            BackupCompactDB()
        Else
            BackupSQLServerDB()
        End If
    End Sub

End Class
