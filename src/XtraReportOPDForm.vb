Public Class XtraReportOPDForm

    Private Sub XtraReportOPDForm_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        ' The Detail band repeats over Treatment, so the tests advised are listed one per line in a
        ' single label. The table is missing when FillOPDDataset failed before reaching it.
        Dim Tests As String = ""
        Dim DS As DataSet = TryCast(Me.DataSource, DataSet)
        If DS IsNot Nothing AndAlso DS.Tables.Contains("Investigation") Then
            For Each rw As DataRow In DS.Tables("Investigation").Rows
                Tests &= rw("TestName").ToString
                If rw("TestNotes").ToString <> "" Then Tests &= " (" & rw("TestNotes").ToString & ")"
                Tests &= vbCrLf
            Next
        End If
        Me.lblInvestigations.Text = Tests.TrimEnd()
    End Sub

End Class
