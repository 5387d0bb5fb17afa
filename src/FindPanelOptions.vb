''' <summary>
''' Edits the find panel options of a grid view. OK applies them to the view; Cancel leaves the
''' view as it was.
''' </summary>
Public Class FindPanelOptions
    Private View As GridView

    Public Sub New(ByVal View As GridView)
        InitializeComponent()
        Me.View = View
    End Sub

    Private Sub FindPanelOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkAllowFindPanel.Checked = View.OptionsFind.AllowFindPanel
        chkShowFindPanel.Checked = View.OptionsFind.AllowFindPanel
        chkShowFindPanel.Enabled = chkAllowFindPanel.Checked
    End Sub

    Private Sub chkAllowFindPanel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowFindPanel.CheckedChanged
        ' The panel can only be shown while it is allowed.
        chkShowFindPanel.Enabled = chkAllowFindPanel.Checked
        If Not chkAllowFindPanel.Checked Then chkShowFindPanel.Checked = False
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        View.OptionsFind.AllowFindPanel = chkAllowFindPanel.Checked
        If chkShowFindPanel.Checked Then
            View.ShowFindPanel()
        Else
            View.HideFindPanel()
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
