''' <summary>
''' Moves or adds cash between the PettyCash and BankCash rows of Accounts, using the amount typed
''' in txtAmount. Every button handler follows the same steps: validate the amount, open a DBConn,
''' begin a transaction, take a new transaction ID, update the balances, and insert one Transactions
''' row for each account it touched, all under that ID. It then commits. Any exception rolls the
''' work back and shows the exception's message, and the connection is closed either way. Button1
''' moves cash from PettyCash to BankCash, Button2 moves it the other way, and Button4 and Button3
''' add cash to PettyCash or BankCash alone.
''' </summary>
Public Class TransferCash

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' OrElse short-circuits, so CDbl runs only after the text is known to be non-empty and
        ' numeric. Blank, non-numeric and zero amounts all stop here, before any connection is
        ' opened.
        If txtAmount.Text = "" OrElse Not IsNumeric(txtAmount.Text) OrElse CDbl(txtAmount.Text) = 0 Then
            MsgBox("Please enter amount")
            Exit Sub
        End If
        Dim _amount As Double = CDbl(txtAmount.Text)

        Dim db As New DBConn
        Try
            db.Open()
            db.BeginTransaction()
            ' The ID is fetched after BeginTransaction on the same connection. Both ledger rows
            ' below reuse it, so the two halves of the transfer can be matched.
            Dim _TransID As Long = GetNewTransactionID(db)
            ' If 200 is entered, PettyCash drops by 200 and BankCash rises by 200, so the combined
            ' total of the two accounts stays the same.
            db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" & _amount & " Where AccountName='PettyCash'")
            db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & _amount & " Where AccountName='BankCash'")
            ' In every handler, a decrease goes in the first of the last two amount arguments and
            ' an increase goes in the second. Here PettyCash gets (200, 0) and BankCash gets (0,
            ' 200).
            db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(_TransID, Now, "PettyCash", mdlGeneral.GetSourceName(mdlGeneral.Sources.Cash_Transfer), -1, mdlGeneral.GetSourceName(mdlGeneral.Sources.Cash_Transfer), _amount, 0), True)
            db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(_TransID, Now, "BankCash", mdlGeneral.GetSourceName(mdlGeneral.Sources.Cash_Transfer), -1, mdlGeneral.GetSourceName(mdlGeneral.Sources.Cash_Transfer), 0, _amount), True)
            db.CommitTransaction()
            MsgBox("Cash Transfered.")
        Catch ex As Exception
            ' The rollback undoes any update or insert that has already run, so a failure partway
            ' through never leaves just one balance changed.
            db.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If txtAmount.Text = "" OrElse Not IsNumeric(txtAmount.Text) OrElse CDbl(txtAmount.Text) = 0 Then
            MsgBox("Please enter amount")
            Exit Sub
        End If
        Dim _amount As Double = CDbl(txtAmount.Text)

        Dim db As New DBConn
        Try
            db.Open()
            db.BeginTransaction()
            Dim _TransID As Long = GetNewTransactionID(db)
            ' This mirrors Button1: PettyCash goes up and BankCash goes down, and the amount
            ' arguments in the inserts below are swapped to match.
            db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & _amount & " Where AccountName='PettyCash'")
            db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" & _amount & " Where AccountName='BankCash'")
            db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(_TransID, Now, "PettyCash", mdlGeneral.GetSourceName(mdlGeneral.Sources.Cash_Transfer), -1, mdlGeneral.GetSourceName(mdlGeneral.Sources.Cash_Transfer), 0, _amount), True)
            db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(_TransID, Now, "BankCash", mdlGeneral.GetSourceName(mdlGeneral.Sources.Cash_Transfer), -1, mdlGeneral.GetSourceName(mdlGeneral.Sources.Cash_Transfer), _amount, 0), True)
            db.CommitTransaction()
            MsgBox("Cash Transfered.")
        Catch ex As Exception
            db.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If txtAmount.Text = "" OrElse Not IsNumeric(txtAmount.Text) OrElse CDbl(txtAmount.Text) = 0 Then
            MsgBox("Please enter amount")
            Exit Sub
        End If
        Dim _amount As Double = CDbl(txtAmount.Text)

        Dim db As New DBConn
        Try
            db.Open()
            db.BeginTransaction()
            ' The update and the insert run in one transaction, so a failure rolls both back.
            Dim _TransID As Long = GetNewTransactionID(db)
            ' Only one account changes here, so a single ledger row records the addition, with the
            ' amount in the increase position.
            db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & _amount & " Where AccountName='PettyCash'")
            db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(_TransID, Now, "PettyCash", mdlGeneral.GetSourceName(mdlGeneral.Sources.Add_Cash_To_Petty), -1, mdlGeneral.GetSourceName(mdlGeneral.Sources.Add_Cash_To_Petty), 0, _amount), True)
            db.CommitTransaction()
            MsgBox("Cash Added.")
        Catch ex As Exception
            db.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If txtAmount.Text = "" OrElse Not IsNumeric(txtAmount.Text) OrElse CDbl(txtAmount.Text) = 0 Then
            MsgBox("Please enter amount")
            Exit Sub
        End If
        Dim _amount As Double = CDbl(txtAmount.Text)

        Dim db As New DBConn
        Try
            db.Open()
            db.BeginTransaction()
            Dim _TransID As Long = GetNewTransactionID(db)
            ' Same steps as Button4, but for BankCash, and tagged with the Add_Cash_To_Bank source
            ' name.
            db.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & _amount & " Where AccountName='BankCash'")
            db.ExecuteNonQuery(cmd.GetCommand_Transactions_Insert(_TransID, Now, "BankCash", mdlGeneral.GetSourceName(mdlGeneral.Sources.Add_Cash_To_Bank), -1, mdlGeneral.GetSourceName(mdlGeneral.Sources.Add_Cash_To_Bank), 0, _amount), True)
            db.CommitTransaction()
            MsgBox("Cash Added.")
        Catch ex As Exception
            db.RollbackTransaction()
            MsgBox(ex.Message)
        Finally
            db.Close()
        End Try
    End Sub
End Class
