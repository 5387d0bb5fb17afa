Imports System.Drawing
Imports System.Drawing.Imaging

''' <summary>DBConn's own behaviour that the callers rely on (survey sql.md §4.1).</summary>
Public Class DBConnTests

    <Fact>
    Public Sub CommittedTransactionKeepsItsWrites()
        Using t As New TestDb
            ' The amount is a Double joined into the SQL text. The check below expects the column
            ' to come back as a Decimal equal to 250.5D, so the seeded PettyCash balance has to
            ' start at zero for the sum to match.
            Dim PaidForThisTransaction As Double = 250.5
            Dim dbCon = t.Open()
            ' The update runs inside the transaction. The value is read only after
            ' CommitTransaction and Close, through the test database's own Scalar call, so the
            ' check sees what was committed.
            dbCon.BeginTransaction()
            dbCon.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue+" & PaidForThisTransaction & " Where AccountName='" & "PettyCash" & "'")
            dbCon.CommitTransaction()
            dbCon.Close()

            Dim value = t.Scalar("Select AccountValue From Accounts Where AccountName='PettyCash'")
            Assert.IsType(Of Decimal)(value)
            Assert.Equal(250.5D, CDec(value))
        End Using
    End Sub

    <Fact>
    Public Sub RolledBackTransactionLeavesNothing()
        Using t As New TestDb
            Dim dbCon = t.Open()
            dbCon.BeginTransaction()
            ' ExecuteNonQuery returns the number of rows affected. Getting 1 proves the update did
            ' reach the BankCash row, so the zero balance checked after the rollback comes from
            ' undoing it, not from a missing row.
            Assert.Equal(1, dbCon.ExecuteNonQuery("Update Accounts Set AccountValue=AccountValue-" & 40 & " Where AccountName='BankCash'"))
            dbCon.ExecuteNonQuery("Insert Into MonthlyExpenses Values(3,2024,'2024-03-05','Electricity',40)")
            ' Rolling back has to undo both commands: BankCash stays at 0 rather than -40, and
            ' MonthlyExpenses stays empty.
            dbCon.RollbackTransaction()
            dbCon.Close()

            Assert.Equal(0D, CDec(t.Scalar("Select AccountValue From Accounts Where AccountName='BankCash'")))
            Assert.Equal(0, CInt(t.Scalar("Select Count(*) From MonthlyExpenses")))
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteScalarGivesNothingForNoRowAndDBNullForNull()
        Using t As New TestDb
            ' mdlGeneral.GetUserNameForStaffID: the seeded staff member 1 has no user name.
            Assert.Null(t.Scalar("Select UserName From Staff Where IsActive=1 And StaffID= " & 99))
            ' With no matching row (StaffID 99) ExecuteScalar gives Nothing. With a row whose
            ' column is NULL it gives DBNull.Value, so a caller has to test for both.
            Assert.Same(DBNull.Value, t.Scalar("Select UserName From Staff Where IsActive=1 And StaffID= " & 1))
        End Using
    End Sub

    <Fact>
    Public Sub FillDataSetGivesDateTimeAndDecimalColumns()
        Using t As New TestDb
            ' The values bind to @p0..@p7 in order. The date goes in as text and the credit as a
            ' Double, and the checks below expect them back typed as DateTime and Decimal.
            t.Exec("Insert Into Transactions (TransID, TransDate, Account, Source, SourceNo, Memo, DebitAmount, CreditAmount) Values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
                   1, "2024-03-05 14:03:07", "PettyCash", "Invoice", 7, "Invoice", 0, 120.75)
            ' MDIMain.BackupReportsAndTimers.vb, View Transactions.
            Dim strQuery = ""
            strQuery &= "Select * From Transactions Where Account in ('PettyCash', 'BankCash') and (debitamount > 0 or creditamount > 0) Order By TransDate"
            Dim table = t.Fill(strQuery)

            Assert.Equal(1, table.Rows.Count)
            ' The column types are checked on the table's schema, not only the values, since
            ' callers cast the cells with CDate and CDec.
            Assert.Equal(GetType(DateTime), table.Columns("TransDate").DataType)
            Assert.Equal(GetType(Decimal), table.Columns("CreditAmount").DataType)
            Assert.Equal(New DateTime(2024, 3, 5, 14, 3, 7), CDate(table.Rows(0)("TransDate")))
            Assert.Equal(120.75D, CDec(table.Rows(0)("CreditAmount")))
        End Using
    End Sub

    <Fact>
    Public Sub PictureParameterIsStoredAndReadBack()
        Using t As New TestDb
            t.Exec("Insert Into Patients (MRN, Name, CNIC, Phone, Age, AgeUnit, Sex, IsActive) Values (@p0, @p1, '', '', '30', 'Years', 'Male', 1)", 5, "Ahmed")
            Dim imgByteArr As Byte()
            ' A 3x2 PNG with one red pixel gives a small, real image whose bytes can be compared
            ' exactly and decoded again.
            Using bmp As New Bitmap(3, 2), ms As New MemoryStream
                bmp.SetPixel(1, 1, Color.Red)
                bmp.Save(ms, ImageFormat.Png)
                imgByteArr = ms.ToArray()
            End Using
            Dim MRN = 5

            ' PatientHistory.GridsAndDocuments.vb, saving and loading the patient's picture.
            Dim DBCon = t.Open()
            ' ClearParameters runs before @Snap is added and again before the select, as the
            ' program's picture code does, so the select runs with no parameters.
            DBCon.ClearParameters()
            DBCon.AddParameter("@Snap", imgByteArr)
            DBCon.ExecuteNonQuery("Update Patients Set Snap=@Snap Where MRN=" & MRN)
            DBCon.ClearParameters()
            Dim pictureSource As Object = DBCon.ExecuteScalar("Select Snap From Patients Where MRN=" & MRN)
            DBCon.Close()

            ' The bytes must come back unchanged and must still decode to an image of the same 3x2
            ' size.
            Assert.Equal(imgByteArr, CType(pictureSource, Byte()))
            Using ms As New MemoryStream(CType(pictureSource, Byte())), img = Image.FromStream(ms)
                Assert.Equal(New Size(3, 2), img.Size)
            End Using
        End Using
    End Sub
End Class

''' <summary>The key violations the callers recognise by the start of the message (survey sql.md §1.1).</summary>
Public Class KeyViolationTests

    <Fact>
    Public Sub DuplicateSaleIDIsAPrimaryKeyViolation()
        Using t As New TestDb
            t.AddSale(1, #3/5/2024 2:03:07 PM#, 500, 500)
            ' The same SaleID 1 with another date and totals has to fail. Only the start of the
            ' message is checked, and the count below shows that the first row is the only one
            ' left.
            Dim ex = Assert.ThrowsAny(Of Exception)(Sub() t.AddSale(1, #3/6/2024#, 300, 300))
            Assert.StartsWith("Violation of PRIMARY KEY", ex.Message)
            Assert.Equal(1, CInt(t.Scalar("Select Count(*) From Sales")))
        End Using
    End Sub

    <Fact>
    Public Sub DuplicateCustomerCodeOrNameIsRefused()
        Using t As New TestDb
            t.AddCustomer(1, "Ali")
            ' Code 1 repeats the primary key. The repeated name under the new code 2 hits a unique
            ' key instead, so each kind of duplicate gives its own message start.
            Dim sameCode = Assert.ThrowsAny(Of Exception)(Sub() t.AddCustomer(1, "Bilal"))
            Dim sameName = Assert.ThrowsAny(Of Exception)(Sub() t.AddCustomer(2, "Ali"))
            ' CustomersManager.vb accepts either message for "Either code or name already exists".
            Assert.StartsWith("Violation of PRIMARY KEY", sameCode.Message)
            Assert.StartsWith("Violation of UNIQUE KEY", sameName.Message)
        End Using
    End Sub
End Class
