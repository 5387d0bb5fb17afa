' Declares the designer half of a DevExpress XtraForm: a public Mode string, four private lists of
' JellyEntityClass, three Boolean flags, the constructor, the Dispose override and the WithEvents
' control fields. The constructor does nothing but call InitializeComponent. Every control field
' is a reference type, so it holds Nothing until something assigns it. The lists and flags are
' private, so only code inside this partial class can reach them.
Imports DevExpress
Imports System.Threading
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PatientHistory
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Public and preset to "History", so the form keeps that value unless a caller assigns a
    ''' different string.
    ''' </summary>
    Public Mode As String = "History"
    ''' <summary>
    ''' None of the four lists is created with New here, so each one is Nothing until code in the
    ''' class assigns it, and a read before that would throw a NullReferenceException.
    ''' </summary>
    Private EntityList_ObsUSG As List(Of JellyEntityClass)
    Private EntityList_GeneralUSG As List(Of JellyEntityClass)
    Private EntityList_Surgery As List(Of JellyEntityClass)
    Private EntityList_VisitInfo As List(Of JellyEntityClass)

    ''' <summary>
    ''' The three flags start False. Their names echo the Allergies, PrevMedicine and ConsentForm
    ''' names, and Timer1 is declared further down, but nothing shown here reads or sets them.
    ''' </summary>
    Private bTimerFlagAllergies As Boolean = False
    Private bTimerFlagPrevMedicine As Boolean = False
    Private bTimerFlagConsentForm As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so components.Dispose is reached only on an explicit dispose and
        ' only when the container exists. When called with disposing False, managed members are
        ' left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both the True and the False path, after the container is released,
        ' so the XtraForm always gets to free its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The control fields are Friend, so other code in the assembly can reach them. Being
    ''' WithEvents, they let methods attach handlers with Handles clauses, and those handlers follow
    ''' whatever instance is currently assigned to the field.
    ''' </summary>
    Friend WithEvents XtraTabPage23 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage24 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPageConsentForm As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage26 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtVisitNotes As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents PictureEditPatient As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents VGridSurgery As DevExpress.XtraVerticalGrid.VGridControl
    Friend WithEvents VGridObsUSG As DevExpress.XtraVerticalGrid.VGridControl
    Friend WithEvents txtNotesInv As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents GridControlInv As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewInv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnBrowsePicture As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSavePicture As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSavePatientHistory As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbTestName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnSaveLabReports As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents XtraTabPage27 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents VGridVisitDetails As DevExpress.XtraVerticalGrid.VGridControl
    Friend WithEvents btnSaveVitals As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnSaveInv As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbTestInv As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents XtraTabPage28 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnAddMedicines As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbUrduFrequency As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbMedicine As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents GridControlMediciens As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewMedicines As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtProvincialDiagnosis As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtFinalDiagnosis As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents btnAddDiagnosis As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddNotes As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents VGridGeneralUSG As DevExpress.XtraVerticalGrid.VGridControl
    Friend WithEvents btnSaveSurgery As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSaveRadiology As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSaveStatus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSaveConsentInfo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAttachConsent As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LinkLabelConsent As System.Windows.Forms.LinkLabel
    Friend WithEvents chkSigned As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmbRelationship As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtGuardianName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtConsentFilePath As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Timer1 is a Windows Forms timer, so its Tick event fires on the UI thread and its handlers
    ''' can touch these controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton

End Class
