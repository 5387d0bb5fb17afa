''' <summary>
''' Shows petty cash, bank cash, payables and receivables, filling them when the form loads and
''' again on Button1's click. Both paths use one routine that reads each figure through a single
''' connection.
''' </summary>
Public Class ViewAccounts

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        PopulateValues()
    End Sub

    Sub PopulateValues()
        Dim q As New DBConn
        Try
            q.Open()
            txtPettyCash.Text = q.ExecuteScalar("Select AccountValue From Accounts Where AccountName='PettyCash'")
            txtBankCash.Text = q.ExecuteScalar("Select AccountValue From Accounts Where AccountName='BankCash'")
            ' Negative balances are negated and summed, so -50 and -20 give 70; with no such rows
            ' the CASE yields 0 instead of null.
            txtPayables.Text = q.ExecuteScalar("Select case when ISNULL(SUM(-1*Balance))=1 then 0 else SUM(-1*Balance) end AS Payables From (Select Balance From Suppliers Union All Select Balance From Customers) T Where Balance < 0")
            txtReceivables.Text = q.ExecuteScalar("Select case when ISNULL(SUM(Balance))=1 then 0 else SUM(Balance) end AS Receivables From (Select Balance From Suppliers Union All Select Balance From Customers) T Where Balance > 0")

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs even after a failed query, so the connection is not left open.
            q.Close()
        End Try
    End Sub

    Private Sub ViewAccounts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PopulateValues()
    End Sub
End Class
