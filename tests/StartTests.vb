Imports System.Windows.Forms

Public Class StartTests
    ''' <summary>
    ''' One saved sale counts as one transaction, so the status should read 29 remaining once the
    ''' main window has loaded.
    ''' </summary>
    <Fact>
    Public Sub MainWindowLoadShowsTrialStatusAndOpensTutorial()
        Using db As New TestDb
            db.AddSale(1, Date.Now, 100, 100)
            Ui.Run(Sub()
                       Using New Dialogs
                           Dim main = OpenMain()
                           ' The status text is gathered from every item of every StatusStrip
                           ' placed directly on the main form.
                           Dim status = main.Controls.OfType(Of StatusStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).Select(Function(i) i.Text)
                           Assert.Contains(status, Function(t) t.Contains("Only 29 transaction remaining"))
                           Assert.Contains("Trial Version", main.Text)
                           ' The tutorial is expected to be the active MDI child right after the
                           ' main window opens.
                           Assert.IsType(Of HelpTutorial)(main.ActiveMdiChild)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub
End Class
