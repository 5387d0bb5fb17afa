Imports System.Data.SqlClient

''' <summary>
''' Static factory methods, each returning a new text SqlCommand whose CommandText already holds one
''' INSERT, UPDATE or DELETE statement built by concatenating the arguments into SQL. No method sets
''' a Connection, Transaction or timeout, so the caller must attach an open SqlConnection, and any
''' transaction, before calling ExecuteNonQuery. Text arguments pass through ReplaceQuotes and are
''' wrapped in single quotes, and numbers are appended bare. A DateTime left at its default value
''' becomes Null; any other date goes through CStandardDateTime and is quoted. Only
''' GetCommand_PatientHistory_Update adds a parameter; every other command has an empty Parameters
''' collection.
''' </summary>
Public Class cmd

    ''' <summary>
    ''' Builds an insert of one HospitalInfo row from three text values. The statement is returned
    ''' without being run, so calling this method alone changes nothing in the database.
    ''' </summary>
    Public Shared Function GetCommand_HospitalInfo_Insert(ByVal Name As String, ByVal Address As String, ByVal Phone As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' The column list and VALUES are joined with no space, giving ")VALUES(". SQL Server
        ' accepts this because the closing parenthesis already ends the token, and every other
        ' insert in this class is joined the same way.
        cmd.CommandText = "INSERT INTO [HospitalInfo]([Name], [Address], [Phone])" & _
                          "VALUES('" & ReplaceQuotes(Name) & "', '" & ReplaceQuotes(Address) & "', '" & ReplaceQuotes(Phone) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Rewrites Name, Address and Phone in HospitalInfo.
    ''' </summary>
    Public Shared Function GetCommand_HospitalInfo_Update(ByVal Name As String, ByVal Address As String, ByVal Phone As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' There is no WHERE clause, so when run the statement sets these three columns on every
        ' row in HospitalInfo. On an empty table it affects zero rows rather than inserting one,
        ' so a first row has to come from GetCommand_HospitalInfo_Insert.
        cmd.CommandText = "UPDATE [HospitalInfo] SET [Name] = '" & ReplaceQuotes(Name) & "', [Address] = '" & ReplaceQuotes(Address) & "', [Phone] = '" & ReplaceQuotes(Phone) & "' "

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a Diagnosis row keyed by VisitID and MRN. Both are Long and appended without quotes,
    ''' so for VisitID 42 and MRN 1001 the VALUES list begins "VALUES(42, 1001, '".
    ''' </summary>
    Public Shared Function GetCommand_Diagnosis_Insert(ByVal VisitID As Long, ByVal MRN As Long, ByVal ProvincialDiagnosis As String, ByVal FinalDiagnosis As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' Both diagnosis texts go through ReplaceQuotes before being placed in single quotes,
        ' while the two Long keys stay unquoted as numeric literals.
        cmd.CommandText = "INSERT INTO [Diagnosis]([VisitID], [MRN], [ProvincialDiagnosis], [FinalDiagnosis])" & _
                          "VALUES(" & VisitID & ", " & MRN & ", '" & ReplaceQuotes(ProvincialDiagnosis) & "', '" & ReplaceQuotes(FinalDiagnosis) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Changes the two diagnosis texts of the row that matches both VisitID and MRN; the keys
    ''' themselves are not altered. If no row has that pair, the UPDATE affects zero rows, which
    ''' ExecuteNonQuery reports as 0 rather than raising an error.
    ''' </summary>
    Public Shared Function GetCommand_Diagnosis_Update(ByVal VisitID As Long, ByVal MRN As Long, ByVal ProvincialDiagnosis As String, ByVal FinalDiagnosis As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' The two conditions are joined with And, so a row with the right VisitID but a different
        ' MRN is left untouched.
        cmd.CommandText = "UPDATE [Diagnosis] SET [ProvincialDiagnosis] = '" & ReplaceQuotes(ProvincialDiagnosis) & "', [FinalDiagnosis] = '" & ReplaceQuotes(FinalDiagnosis) & "' WHERE [VisitID] = " & VisitID & " And [MRN] = " & MRN

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts one PatientNotes row holding free text for the given VisitID and MRN.
    ''' </summary>
    Public Shared Function GetCommand_PatientNotes_Insert(ByVal VisitID As Long, ByVal MRN As Long, ByVal Notes As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [PatientNotes]([VisitID], [MRN], [Notes])" & _
                          "VALUES(" & VisitID & ", " & MRN & ", '" & ReplaceQuotes(Notes) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Updates Notes for the row that matches both VisitID and MRN.
    ''' </summary>
    Public Shared Function GetCommand_PatientNotes_Update(ByVal VisitID As Long, ByVal MRN As Long, ByVal Notes As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' VisitID and MRN also appear in the SET list, but with the same values used in the WHERE
        ' clause, so on a matched row they stay the same and only Notes really changes. For
        ' example, called with 42 it sets VisitID = 42 on a row that already has VisitID 42.
        cmd.CommandText = "UPDATE [PatientNotes] SET [VisitID] = " & VisitID & ", [MRN] = " & MRN & ", [Notes] = '" & ReplaceQuotes(Notes) & "' WHERE [VisitID] = " & VisitID & " And [MRN] = " & MRN

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a Treatment row with a Medicine name and a text in UrduText.
    ''' </summary>
    Public Shared Function GetCommand_Treatment_Insert(ByVal VisitID As Long, ByVal MRN As Long, ByVal Medicine As String, ByVal UrduText As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' UrduText is written as N'...', a Unicode literal, so characters outside the database's
        ' single-byte code page are kept when the column is nvarchar. Every other text literal
        ' built in this class, Medicine included, is a plain '...' literal without that prefix.
        cmd.CommandText = "INSERT INTO [Treatment]([VisitID], [MRN], [Medicine], [UrduText])" & _
                          "VALUES(" & VisitID & ", " & MRN & ", '" & ReplaceQuotes(Medicine) & "', N'" & ReplaceQuotes(UrduText) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a Medicines row. The Integer Code appears as its decimal digits, so 12 is written as
    ''' 12. IsActive is converted by Bool2Bit and placed unquoted, so its result must be text the
    ''' column accepts as a literal.
    ''' </summary>
    Public Shared Function GetCommand_Medicines_Insert(ByVal Code As Integer, ByVal Name As String, ByVal IsActive As Boolean) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [Medicines]([Code], [Name], [IsActive])" & _
                          "VALUES(" & Code & ", '" & ReplaceQuotes(Name) & "', " & Bool2Bit(IsActive) & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts an Investigation row for a visit, recording UpdatedBy as a bare Integer together
    ''' with DateModified.
    ''' </summary>
    Public Shared Function GetCommand_Investigation_Insert(ByVal VisitID As Long, ByVal MRN As Long, ByVal TestName As String, ByVal TestNotes As String, ByVal DateModified As DateTime, ByVal UpdatedBy As Integer) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' A DateTime equal to #12:00:00 AM#, which in VB is the default DateTime value, is written
        ' as the bare keyword Null; any other value is written as CStandardDateTime's text in
        ' single quotes. IIf evaluates both branches, so CStandardDateTime is called even for the
        ' default value and its result is then dropped.
        cmd.CommandText = "INSERT INTO [Investigation]([VisitID], [MRN], [TestName], [TestNotes], [DateModified], [UpdatedBy])" & _
                          "VALUES(" & VisitID & ", " & MRN & ", '" & ReplaceQuotes(TestName) & "', '" & ReplaceQuotes(TestNotes) & "', " & IIf(DateModified = #12:00:00 AM#, "Null", "'" & CStandardDateTime(DateModified) & "'") & ", " & UpdatedBy & ")"


        Return cmd
    End Function

    ''' <summary>
    ''' Inserts one PatientVitals row. All six measurements are Strings, so they are stored as
    ''' quoted text exactly as ReplaceQuotes returns them, and nothing here checks that they are
    ''' numeric. DateModified follows the same default-to-Null rule as the other inserts.
    ''' </summary>
    Public Shared Function GetCommand_PatientVitals_Insert(ByVal VisitID As Long, ByVal MRN As Long, ByVal BloodPressure As String, ByVal Temperature As String, ByVal PulseRate As String, ByVal RespiratoryRate As String, ByVal Weight As String, ByVal Height As String, ByVal DateModified As DateTime, ByVal UpdatedBy As Integer) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [PatientVitals]([VisitID], [MRN], [BloodPressure], [Temperature], [PulseRate], [RespiratoryRate], [Weight], [Height], [DateModified], [UpdatedBy])" & _
                          "VALUES(" & VisitID & ", " & MRN & ", '" & ReplaceQuotes(BloodPressure) & "', '" & ReplaceQuotes(Temperature) & "', '" & ReplaceQuotes(PulseRate) & "', '" & ReplaceQuotes(RespiratoryRate) & "', '" & ReplaceQuotes(Weight) & "', '" & ReplaceQuotes(Height) & "', " & IIf(DateModified = #12:00:00 AM#, "Null", "'" & CStandardDateTime(DateModified) & "'") & ", " & UpdatedBy & ")"


        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a PatientHistory row for an MRN alone, with no VisitID, holding one HistoryDetail
    ''' under the given HistoryType.
    ''' </summary>
    Public Shared Function GetCommand_PatientHistory_Insert(ByVal MRN As Long, ByVal HistoryType As String, ByVal HistoryDetail As String, ByVal DateModified As DateTime, ByVal UpdatedBy As Integer) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [PatientHistory]([MRN], [HistoryType], [HistoryDetail], [DateModified], [UpdatedBy])" & _
                          "VALUES(" & MRN & ", '" & ReplaceQuotes(HistoryType) & "', '" & ReplaceQuotes(HistoryDetail) & "', " & IIf(DateModified = #12:00:00 AM#, "Null", "'" & CStandardDateTime(DateModified) & "'") & ", " & UpdatedBy & ")"


        Return cmd
    End Function

    ''' <summary>
    ''' Updates the history entry found by MRN and HistoryType, replacing HistoryDetail,
    ''' DateModified and UpdatedBy. HistoryType is only used to find the row and is never changed.
    ''' Unlike the insert, this method takes MRN as a String.
    ''' </summary>
    Public Shared Function GetCommand_PatientHistory_Update(ByVal MRN As String, ByVal HistoryType As String, ByVal HistoryDetail As String, ByVal DateModified As DateTime, ByVal UpdatedBy As Integer) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' MRN is the only value in this class sent as a SqlParameter, @MRN, while HistoryType and
        ' the other values are concatenated. The parameter must therefore be added to this same
        ' command before it runs, which the following line does.
        cmd.CommandText = "UPDATE [PatientHistory] SET [HistoryDetail] = '" & ReplaceQuotes(HistoryDetail) & "', " & "[DateModified] = " & IIf(DateModified = #12:00:00 AM#, "Null", "'" & CStandardDateTime(DateModified) & "'") & ", " & "[UpdatedBy] = " & UpdatedBy & " " & "Where MRN = @MRN And HistoryType='" & ReplaceQuotes(HistoryType) & "'"
        ' If(MRN, ...) yields DBNull.Value when MRN is Nothing, so the parameter always carries a
        ' value. AddWithValue infers the SQL type from that value, a string type when MRN is set.
        ' With DBNull the test MRN = @MRN is never true under default ANSI null handling, so no
        ' row is updated.
        cmd.Parameters.AddWithValue("@MRN", If(MRN, CObj(DBNull.Value)))


        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a LabTests row. TestDate and DateModified are each checked on their own, so one can
    ''' become Null while the other is stored. UpdatedBy and RecommendedBy are Integers appended
    ''' bare.
    ''' </summary>
    Public Shared Function GetCommand_LabTests_Insert(ByVal MRN As Long, ByVal TestName As String, ByVal TestNotes As String, ByVal TestDate As DateTime, ByVal DateModified As DateTime, ByVal UpdatedBy As Integer, ByVal RecommendedBy As Integer, ByVal DocumentName As String, ByVal Document As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' Document is concatenated as it is, without quotes and without ReplaceQuotes, so its text
        ' becomes part of the SQL and must already be a complete SQL expression for that column.
        ' Null is written instead only when Document is Nothing. DocumentName, by contrast, is
        ' quoted like other text.
        cmd.CommandText = "INSERT INTO [LabTests]([MRN], [TestName], [TestNotes], [TestDate], [DateModified], [UpdatedBy], [RecommendedBy], [DocumentName], [Document])" & _
                          "VALUES(" & MRN & ", '" & ReplaceQuotes(TestName) & "', '" & ReplaceQuotes(TestNotes) & "', " & IIf(TestDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(TestDate) & "'") & ", " & IIf(DateModified = #12:00:00 AM#, "Null", "'" & CStandardDateTime(DateModified) & "'") & ", " & UpdatedBy & ", " & RecommendedBy & ", '" & ReplaceQuotes(DocumentName) & "', " & IIf(Document Is Nothing, "Null", Document) & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a ConsentForm row. Signed goes through Bool2Bit like the other Boolean flags, and
    ''' Document gets the same raw, unquoted handling as in GetCommand_LabTests_Insert, with Nothing
    ''' becoming Null.
    ''' </summary>
    Public Shared Function GetCommand_ConsentForm_Insert(ByVal VisitID As Long, ByVal MRN As Long, ByVal GuardianName As String, ByVal Relationship As String, ByVal Signed As Boolean, ByVal FileName As String, ByVal Document As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [ConsentForm]([VisitID], [MRN], [GuardianName], [Relationship], [Signed], [FileName], [Document])" & _
                          "VALUES(" & VisitID & ", " & MRN & ", '" & ReplaceQuotes(GuardianName) & "', '" & ReplaceQuotes(Relationship) & "', " & Bool2Bit(Signed) & ", '" & ReplaceQuotes(FileName) & "', " & IIf(Document Is Nothing, "Null", Document) & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Updates GuardianName, Relationship and Signed on the row that matches VisitID and MRN.
    ''' FileName and Document are not part of this statement, so a stored document stays as it is.
    ''' </summary>
    Public Shared Function GetCommand_ConsentForm_Update(ByVal VisitID As Long, ByVal MRN As Long, ByVal GuardianName As String, ByVal Relationship As String, ByVal Signed As Boolean) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "UPDATE [ConsentForm] SET [GuardianName] = '" & ReplaceQuotes(GuardianName) & "', [Relationship] = '" & ReplaceQuotes(Relationship) & "', [Signed] = " & Bool2Bit(Signed) & " WHERE [VisitID] = " & VisitID & " And [MRN] = " & MRN

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts an Employee row with an explicit Employee_ID supplied by the caller, and
    ''' Date_of_Birth left at the default DateTime is stored as Null. Age is a separate Int32
    ''' argument; nothing here works it out from Date_of_Birth.
    ''' </summary>
    Public Shared Function GetCommand_Employee_Insert(ByVal Employee_ID As Long, ByVal First_Name As String, ByVal Last_Name As String, ByVal Date_of_Birth As DateTime, ByVal Country As String, ByVal Email_Address As String, ByVal Age As Int32, ByVal IsActive As Boolean) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [Employee]([Employee_ID], [First_Name], [Last_Name], [Date_of_Birth], [Country], [Email_Address], [Age], [IsActive])" & _
                          "VALUES(" & Employee_ID & ", '" & ReplaceQuotes(First_Name) & "', '" & ReplaceQuotes(Last_Name) & "', " & IIf(Date_of_Birth = #12:00:00 AM#, "Null", "'" & CStandardDateTime(Date_of_Birth) & "'") & ", " & "'" & ReplaceQuotes(Country) & "', " & "'" & ReplaceQuotes(Email_Address) & "', " & Age & ", " & Bool2Bit(IsActive) & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Overwrites every column the insert writes except Employee_ID, on the Employee row whose
    ''' Employee_ID equals Condition_Employee_ID. Employee_ID is not in the SET list, so this method
    ''' cannot change a key.
    ''' </summary>
    Public Shared Function GetCommand_Employee_Update(ByVal Condition_Employee_ID As Long, ByVal First_Name As String, ByVal Last_Name As String, ByVal Date_of_Birth As DateTime, ByVal Country As String, ByVal Email_Address As String, ByVal Age As Int32, ByVal IsActive As Boolean) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' The statement is built over several continued lines. Each fragment ends with ", " except
        ' the IsActive one, which ends with a space before WHERE, so a column added between them
        ' needs its own trailing comma.
        cmd.CommandText = "UPDATE [Employee] SET " & "[First_Name] = '" & ReplaceQuotes(First_Name) & "', " & _
                          "[Last_Name] = '" & ReplaceQuotes(Last_Name) & "', " & _
                          "[Date_of_Birth] = " & IIf(Date_of_Birth = #12:00:00 AM#, "Null", "'" & CStandardDateTime(Date_of_Birth) & "'") & ", " & _
                          "[Country] = '" & ReplaceQuotes(Country) & "', " & _
                          "[Email_Address] = '" & ReplaceQuotes(Email_Address) & "', " & _
                          "[Age] = " & Age & ", " & _
                          "[IsActive] = " & Bool2Bit(IsActive) & " " & _
                          "WHERE [Employee_ID] = " & Condition_Employee_ID

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a MonthlyExpenses row with each expense head in its own Double column. Month and
    ''' Year are plain Int32 values, and nothing here checks that Month lies between 1 and 12 or
    ''' that a row for that Month and Year is not already there.
    ''' </summary>
    Public Shared Function GetCommand_MonthlyExpenses_Insert(Month As Int32, Year As Int32, Telphone As Double, Mobile As Double, Electricity As Double, SuiGas As Double, Miscellaneous As Double, Salaries As Double, Allowances As Double, LastModified As DateTime) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' VB's & operator turns each Double into text using the current culture's number format.
        ' With a period as decimal separator, 1250.5 is written as 1250.5, and a whole value such
        ' as 3000.0 appears as 3000.
        cmd.CommandText = "INSERT INTO [MonthlyExpenses]([Month], [Year], [Telphone], [Mobile], [Electricity], [SuiGas], [Miscellaneous], [Salaries], [Allowances], [LastModified])" & _
                          "VALUES(" & Month & ", " & Year & ", " & Telphone & ", " & Mobile & ", " & Electricity & ", " & SuiGas & ", " & Miscellaneous & ", " & Salaries & ", " & Allowances & ", " & IIf(LastModified = #12:00:00 AM#, "Null", "'" & CStandardDateTime(LastModified) & "'") & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts one DailyExpenses row. ExpenseDate and LastModified each become Null on their own
    ''' when left at the default DateTime, so a row can be stored with no ExpenseDate at all.
    ''' </summary>
    Public Shared Function GetCommand_DailyExpenses_Insert(ExpenseDate As DateTime, TransportCharges As Double, Miscellaneous As Double, LastModified As DateTime) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [DailyExpenses]([ExpenseDate], [TransportCharges], [Miscellaneous], [LastModified])" & _
                          "VALUES(" & IIf(ExpenseDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(ExpenseDate) & "'") & ", " & TransportCharges & ", " & Miscellaneous & ", " & IIf(LastModified = #12:00:00 AM#, "Null", "'" & CStandardDateTime(LastModified) & "'") & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Adds one Category name to DailyExpenseTypes. Nothing here checks for an existing row with
    ''' the same Category, so any uniqueness rests on the table itself.
    ''' </summary>
    Public Shared Function GetCommand_DailyExpenseTypes_Insert(Category As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [DailyExpenseTypes]([Category])" & _
                          "VALUES('" & ReplaceQuotes(Category) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Same shape as the daily version but for MonthlyExpenseTypes;
    ''' GetCommand_MonthlyExpenseTypes_Delete removes a row again by the same Category text.
    ''' </summary>
    Public Shared Function GetCommand_MonthlyExpenseTypes_Insert(Category As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [MonthlyExpenseTypes]([Category])" & _
                          "VALUES('" & ReplaceQuotes(Category) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a Transactions row with separate DebitAmount and CreditAmount columns. TransID and
    ''' SourceNo are Int64 values chosen by the caller and written bare.
    ''' </summary>
    Public Shared Function GetCommand_Transactions_Insert(TransID As Int64, TransDate As DateTime, Account As String, Source As String, SourceNo As Int64, Memo As String, DebitAmount As Double, CreditAmount As Double) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' DebitAmount and CreditAmount are stored as given. Nothing here requires either one to be
        ' zero or checks them against other rows.
        cmd.CommandText = "INSERT INTO [Transactions]([TransID], [TransDate], [Account], [Source], [SourceNo], [Memo], [DebitAmount], [CreditAmount])" & _
                          "VALUES(" & TransID & ", " & IIf(TransDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(TransDate) & "'") & ", '" & ReplaceQuotes(Account) & "', '" & ReplaceQuotes(Source) & "', " & SourceNo & ", '" & ReplaceQuotes(Memo) & "', " & DebitAmount & ", " & CreditAmount & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a ProductsManager row without Barcode and Unit; the overload further down, with two
    ''' extra String parameters, writes those columns too. IsActive here is a Short written as a
    ''' number rather than a Boolean passed through Bool2Bit, so callers pass the numeric value
    ''' directly.
    ''' </summary>
    Public Shared Function GetCommand_ProductsManager_Insert(ByVal Code As String, ByVal Name As String, ByVal Company As String, ByVal Category As String, ByVal PackQuantity As String, ByVal CurrentStockLoose As Double, ByVal CurrentValue As Double, ByVal LastPurchasePriceLoose As Double, ByVal LastPurchasePricePack As Double, ByVal LastSalePriceLoose As Double, ByVal LastSalePricePack As Double, ByVal Description As String, ByVal Specification As String, ByVal IsActive As Short, ByVal LastModifiedDate As DateTime, ByVal MinimumStockLevelPack As Int32, ByVal Expires As Int32) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text

        ' Code is a String here and therefore quoted, unlike the Integer Code in
        ' GetCommand_Medicines_Insert. The stock, value and price Doubles are separated by ","
        ' with no space, which SQL does not require.
        cmd.CommandText = "INSERT INTO [ProductsManager]([Code], [Name], [Company], [Category], [PackQuantity], [CurrentStockLoose], [CurrentValue], [LastPurchasePriceLoose], [LastPurchasePricePack], [LastSalePriceLoose], [LastSalePricePack], [Description], [Specification], [IsActive], [LastModifiedDate], [MinimumStockLevelPack], [Expires])" & _
                          "VALUES('" & ReplaceQuotes(Code) & "', '" & ReplaceQuotes(Name) & "', '" & ReplaceQuotes(Company) & "', '" & ReplaceQuotes(Category) & "', '" & ReplaceQuotes(PackQuantity) & "', " & CurrentStockLoose & "," & CurrentValue & "," & LastPurchasePriceLoose & "," & LastPurchasePricePack & "," & LastSalePriceLoose & "," & LastSalePricePack & ", '" & ReplaceQuotes(Description) & "', '" & ReplaceQuotes(Specification) & "', " & IsActive & ", " & IIf(LastModifiedDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(LastModifiedDate) & "'") & "," & MinimumStockLevelPack & "," & Expires & ")"


        Return cmd
    End Function

    ''' <summary>
    ''' Updates the descriptive fields and sale prices of a product, leaving stock, purchase prices,
    ''' Code, IsActive and Expires alone. The row is found by its Name column equal to
    ''' Condition_Code, and Name is also in the SET list, so passing the old name as Condition_Code
    ''' and a new one as Name renames the product.
    ''' </summary>
    Public Shared Function GetCommand_ProductsManager_Update(ByVal Condition_Code As String, ByVal Name As String, ByVal Company As String, ByVal Category As String, ByVal PackQuantity As String, ByVal LastSalePriceLoose As Double, ByVal LastSalePricePack As Double, ByVal Description As String, ByVal Specification As String, ByVal LastModifiedDate As DateTime, ByVal MinimumStockLevelPack As Int32) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text

        ' MinimumStockLevelPack and the two sale prices are written bare. A LastModifiedDate left
        ' at the default DateTime writes Null over any date already stored.
        cmd.CommandText = "UPDATE [ProductsManager] SET " & "[Company] = '" & ReplaceQuotes(Company) & "', " & "[Name] = '" & ReplaceQuotes(Name) & "', " & "[Category] = '" & ReplaceQuotes(Category) & "', " & "[PackQuantity] = '" & ReplaceQuotes(PackQuantity) & "', " & "[MinimumStockLevelPack] = " & MinimumStockLevelPack & ", " & "[LastSalePriceLoose] = " & LastSalePriceLoose & ", " & "[LastSalePricePack] = " & LastSalePricePack & ", " & "[Description] = '" & ReplaceQuotes(Description) & "', " & "[Specification] = '" & ReplaceQuotes(Specification) & "', " & "[LastModifiedDate] = " & IIf(LastModifiedDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(LastModifiedDate) & "'") & " " & "WHERE [Name] = '" & ReplaceQuotes(Condition_Code) & "'"


        Return cmd
    End Function

    ''' <summary>
    ''' Overload of the insert above that also writes Barcode and Unit as quoted text. VB picks
    ''' between the two by argument count, 17 against 19.
    ''' </summary>
    Public Shared Function GetCommand_ProductsManager_Insert(ByVal Code As String, ByVal Name As String, ByVal Company As String, ByVal Category As String, ByVal PackQuantity As String, ByVal CurrentStockLoose As Double, ByVal CurrentValue As Double, ByVal LastPurchasePriceLoose As Double, ByVal LastPurchasePricePack As Double, ByVal LastSalePriceLoose As Double, ByVal LastSalePricePack As Double, ByVal Description As String, ByVal Specification As String, ByVal IsActive As Short, ByVal LastModifiedDate As DateTime, ByVal MinimumStockLevelPack As Int32, ByVal Expires As Int32, ByVal Barcode As String, ByVal Unit As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text

        cmd.CommandText = "INSERT INTO [ProductsManager]([Code], [Name], [Company], [Category], [PackQuantity], [CurrentStockLoose], [CurrentValue], [LastPurchasePriceLoose], [LastPurchasePricePack], [LastSalePriceLoose], [LastSalePricePack], [Description], [Specification], [IsActive], [LastModifiedDate], [MinimumStockLevelPack], [Expires], [Barcode], [Unit])" & _
                          "VALUES('" & ReplaceQuotes(Code) & "', '" & ReplaceQuotes(Name) & "', '" & ReplaceQuotes(Company) & "', '" & ReplaceQuotes(Category) & "', '" & ReplaceQuotes(PackQuantity) & "', " & CurrentStockLoose & "," & CurrentValue & "," & LastPurchasePriceLoose & "," & LastPurchasePricePack & "," & LastSalePriceLoose & "," & LastSalePricePack & ", '" & ReplaceQuotes(Description) & "', '" & ReplaceQuotes(Specification) & "', " & IsActive & ", " & IIf(LastModifiedDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(LastModifiedDate) & "'") & "," & MinimumStockLevelPack & "," & Expires & ",'" & ReplaceQuotes(Barcode) & "','" & ReplaceQuotes(Unit) & "')"


        Return cmd
    End Function

    ''' <summary>
    ''' Overload of the update above that adds Barcode and Unit to the SET list, selected by 13
    ''' arguments against 11. Like the shorter one, it matches rows on [Name] = Condition_Code.
    ''' </summary>
    Public Shared Function GetCommand_ProductsManager_Update(ByVal Condition_Code As String, ByVal Name As String, ByVal Company As String, ByVal Category As String, ByVal PackQuantity As String, ByVal LastSalePriceLoose As Double, ByVal LastSalePricePack As Double, ByVal Description As String, ByVal Specification As String, ByVal LastModifiedDate As DateTime, ByVal MinimumStockLevelPack As Int32, ByVal Barcode As String, ByVal Unit As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text

        ' LastModifiedDate stays last in the SET list and ends with a space before WHERE, so new
        ' columns go in front of it, each with its own ", ".
        cmd.CommandText = "UPDATE [ProductsManager] SET " & "[Company] = '" & ReplaceQuotes(Company) & "', " & "[Name] = '" & ReplaceQuotes(Name) & "', " & "[Category] = '" & ReplaceQuotes(Category) & "', " & "[PackQuantity] = '" & ReplaceQuotes(PackQuantity) & "', " & "[MinimumStockLevelPack] = " & MinimumStockLevelPack & ", " & "[LastSalePriceLoose] = " & LastSalePriceLoose & ", " & "[LastSalePricePack] = " & LastSalePricePack & ", " & "[Description] = '" & ReplaceQuotes(Description) & "', " & "[Specification] = '" & ReplaceQuotes(Specification) & "', " & "[Barcode] = '" & ReplaceQuotes(Barcode) & "', " & "[Unit] = '" & ReplaceQuotes(Unit) & "', " & "[LastModifiedDate] = " & IIf(LastModifiedDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(LastModifiedDate) & "'") & " " & "WHERE [Name] = '" & ReplaceQuotes(Condition_Code) & "'"


        Return cmd
    End Function

    ''' <summary>
    ''' Deletes every ProductsManager row whose Name equals Condition_Code. If several rows share
    ''' that name, all are removed; if none does, the command affects zero rows. This statement
    ''' changes no other table.
    ''' </summary>
    Public Shared Function GetCommand_ProductsManager_Delete(ByVal Condition_Code As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "Delete From [ProductsManager] WHERE [Name] = '" & ReplaceQuotes(Condition_Code) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a Recovery row tying a received amount to a CustomerCode and SaleID, both Int64 and
    ''' written bare. CustomerBalance is stored exactly as passed, and this method neither works it
    ''' out nor changes the Customers table, so keeping the two in step is left to the caller.
    ''' </summary>
    Public Shared Function GetCommand_Recovery_Insert(ByVal CustomerCode As Int64, ByVal SaleID As Int64, ByVal RecoveryDate As DateTime, ByVal RecoveryAmount As Double, ByVal CustomerBalance As Double, ByVal Remarks As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [Recovery]([CustomerCode], [SaleID], [RecoveryDate], [RecoveryAmount], [CustomerBalance], [Remarks])" & _
                          "VALUES(" & CustomerCode & ", " & SaleID & ", " & IIf(RecoveryDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(RecoveryDate) & "'") & ", " & RecoveryAmount & ", " & CustomerBalance & ", '" & ReplaceQuotes(Remarks) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Supplier-side counterpart of GetCommand_Recovery_Insert: one Payments row per amount paid
    ''' against a POID. SupplierBalance is stored as passed, and this statement makes no change to
    ''' Suppliers.
    ''' </summary>
    Public Shared Function GetCommand_Payments_Insert(ByVal SupplierCode As Int64, ByVal POID As Int64, ByVal PaymentDate As DateTime, ByVal PaymentAmount As Double, ByVal SupplierBalance As Double, ByVal Remarks As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [Payments]([SupplierCode], [POID], [PaymentDate], [PaymentAmount], [SupplierBalance], [Remarks])" & _
                          "VALUES(" & SupplierCode & ", " & POID & ", " & IIf(PaymentDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(PaymentDate) & "'") & ", " & PaymentAmount & ", " & SupplierBalance & ", '" & ReplaceQuotes(Remarks) & "')"

        Return cmd
    End Function


    ''' <summary>
    ''' Inserts a PurchaseQuotation header. SubTotal, Discount, Freight and TotalAmount are stored
    ''' as given; nothing here works out TotalAmount from the others, so the caller's figures are
    ''' kept even if they do not add up.
    ''' </summary>
    Public Shared Function GetCommand_PurchaseQuotation_Insert(ByVal PQID As Int64, ByVal QuoteDate As DateTime, ByVal SupplierCode As String, ByVal SubTotal As Double, ByVal Discount As Double, ByVal Freight As Double, ByVal TotalAmount As Double) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [PurchaseQuotation]([PQID], [QuoteDate], [SupplierCode], [SubTotal], [Discount], [Freight], [TotalAmount])" & _
                          "VALUES(" & PQID & ", " & IIf(QuoteDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(QuoteDate) & "'") & ", '" & ReplaceQuotes(SupplierCode) & "', " & SubTotal & ", " & Discount & ", " & Freight & ", " & TotalAmount & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts one line of a purchase quotation. PQID and RowID are written as given, with no check
    ''' here that a PurchaseQuotation row with that PQID exists. Quantity is an Integer and
    ''' QuantityType a quoted String.
    ''' </summary>
    Public Shared Function GetCommand_PurchaseQuotationDetail_Insert(ByVal PQID As Int64, ByVal RowID As Integer, ByVal ProductCode As String, ByVal Quantity As Integer, ByVal QuantityType As String, ByVal PurchasePrice As Double, ByVal Discount As Double, ByVal Amount As Double) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [PurchaseQuotationDetail]([PQID], [RowID], [ProductCode], [Quantity], [QuantityType], [PurchasePrice], [Discount], [Amount])" & _
                          "VALUES(" & PQID & ", " & RowID & ", '" & ReplaceQuotes(ProductCode) & "', " & Quantity & ", '" & ReplaceQuotes(QuantityType) & "', " & PurchasePrice & ", " & Discount & ", " & Amount & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a PurchaseBill header with an explicit Int64 POID. TotalAmount and AppliedAmount are
    ''' separate columns, both written bare, and nothing here relates one to the other.
    ''' </summary>
    Public Shared Function GetCommand_PurchaseBill_Insert(ByVal POID As Int64, ByVal PurchaseDate As DateTime, ByVal SupplierCode As String, ByVal SupplierInvoiceNo As String, ByVal SubTotal As Double, ByVal Freight As Double, ByVal Discount As Double, ByVal TotalAmount As Double, ByVal AppliedAmount As Double) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [PurchaseBill]([POID], [PurchaseDate], [SupplierCode], [SupplierInvoiceNo], [SubTotal], [Freight], [Discount], [TotalAmount], [AppliedAmount])" & _
                          "VALUES(" & POID & ", " & IIf(PurchaseDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(PurchaseDate) & "'") & ", '" & ReplaceQuotes(SupplierCode) & "', '" & ReplaceQuotes(SupplierInvoiceNo) & "', " & SubTotal & ", " & Freight & ", " & Discount & ", " & TotalAmount & ", " & AppliedAmount & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts one purchased line with its batch and expiry. Quantity and the four price and
    ''' discount Doubles are stored as given, and an ExpiryDate left at the default DateTime becomes
    ''' Null.
    ''' </summary>
    Public Shared Function GetCommand_PurchaseBillDetail_Insert(ByVal POID As Int64, ByVal RowID As Integer, ByVal ProductCode As String, ByVal Quantity As Integer, ByVal RetailPrice As Double, ByVal TradePrice As Double, ByVal FixedDiscount As Double, ByVal ExtraDiscount As Double, ByVal Amount As Double, ByVal Type As String, ByVal BatchNo As String, ByVal ExpiryDate As DateTime) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' BatchNo is quoted text. The ExpiryManager update methods match BatchNo by string
        ' equality under the column's collation, so a batch recorded here and adjusted there must
        ' be spelled the same way.
        cmd.CommandText = "INSERT INTO [PurchaseBillDetail]([POID], [RowID], [ProductCode], [Quantity], [RetailPrice], [TradePrice], [FixedDiscount], [ExtraDiscount], [Amount], [Type], [BatchNo], [ExpiryDate])" & _
                          "VALUES(" & POID & ", " & RowID & ", '" & ReplaceQuotes(ProductCode) & "', " & Quantity & ", " & RetailPrice & ", " & TradePrice & ", " & FixedDiscount & ", " & ExtraDiscount & ", " & Amount & ", '" & ReplaceQuotes(Type) & "','" & ReplaceQuotes(BatchNo) & "'," & IIf(ExpiryDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(ExpiryDate) & "'") & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Creates the stock record for one ProductCode and BatchNo pair, starting at Stock. Nothing
    ''' here checks whether that pair already exists; adding to an existing pair goes through the
    ''' increment method instead.
    ''' </summary>
    Public Shared Function GetCommand_ExpiryManager_Insert(ByVal ProductCode As String, ByVal BatchNo As String, ByVal Stock As Int64, ByVal ExpiryDate As DateTime) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [ExpiryManager]([ProductCode], [BatchNo], [Stock], [ExpiryDate])" & _
                          "VALUES('" & ReplaceQuotes(ProductCode) & "', '" & ReplaceQuotes(BatchNo) & "', " & Stock & ", " & IIf(ExpiryDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(ExpiryDate) & "'") & ")"


        Return cmd
    End Function

    ''' <summary>
    ''' Adds Stock to the stored value inside SQL instead of writing a total worked out in the
    ''' program, so the result depends on what is stored when the statement runs: a row holding 10
    ''' becomes 15 for Stock 5.
    ''' </summary>
    Public Shared Function GetCommand_ExpiryManager_Update_IncrementStock(ByVal Condition_ProductCode As String, ByVal Condition_BatchNo As String, ByVal Stock As Int64) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' Both ProductCode and BatchNo must match. If no such row exists, the update changes zero
        ' rows and creates nothing, so the first receipt of a batch needs
        ' GetCommand_ExpiryManager_Insert.
        cmd.CommandText = "UPDATE [ExpiryManager] SET " & "[Stock] = [Stock] + " & Stock & " WHERE [ProductCode] = '" & ReplaceQuotes(Condition_ProductCode) & "' AND [BatchNo] = '" & ReplaceQuotes(Condition_BatchNo) & "'"


        Return cmd
    End Function

    ''' <summary>
    ''' Mirror of the increment that subtracts inside SQL: a row holding 15 becomes 12 for Stock 3.
    ''' Nothing in this statement keeps the result from going below zero; whether that is allowed
    ''' depends on the column.
    ''' </summary>
    Public Shared Function GetCommand_ExpiryManager_Update_DecrementStock(ByVal Condition_ProductCode As String, ByVal Condition_BatchNo As String, ByVal Stock As Int64) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "UPDATE [ExpiryManager] SET " & "[Stock] = [Stock] - " & Stock & " WHERE [ProductCode] = '" & ReplaceQuotes(Condition_ProductCode) & "' AND [BatchNo] = '" & ReplaceQuotes(Condition_BatchNo) & "'"


        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a Customers row with an opening Balance and a Short IsActive. Code and Name are
    ''' separate columns, but the Customers update and activation methods find rows by Name, so the
    ''' Name given here is what those later calls must match.
    ''' </summary>
    Public Shared Function GetCommand_Customers_Insert(ByVal Code As String, ByVal Name As String, ByVal VehicleNo As String, ByVal ContactPerson As String, ByVal Telephone As String, ByVal Fax As String, ByVal Mobile As String, ByVal Address As String, ByVal City As String, ByVal Country As String, ByVal Website As String, ByVal Email As String, ByVal Remarks As String, ByVal Balance As Double, ByVal IsActive As Short, ByVal LastModifiedDate As DateTime) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [Customers]([Code], [Name], [VehicleNo], [ContactPerson], [Telephone], [Fax], [Mobile], [Address], [City], [Country], [Website], [Email], [Remarks], [Balance], [IsActive], [LastModifiedDate])" & _
                          "VALUES('" & ReplaceQuotes(Code) & "', '" & ReplaceQuotes(Name) & "', '" & ReplaceQuotes(VehicleNo) & "', '" & ReplaceQuotes(ContactPerson) & "', '" & ReplaceQuotes(Telephone) & "', '" & ReplaceQuotes(Fax) & "', '" & ReplaceQuotes(Mobile) & "', '" & ReplaceQuotes(Address) & "', '" & ReplaceQuotes(City) & "', '" & ReplaceQuotes(Country) & "', '" & ReplaceQuotes(Website) & "', '" & ReplaceQuotes(Email) & "', '" & ReplaceQuotes(Remarks) & "', " & Balance & ", " & IsActive & ", " & IIf(LastModifiedDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(LastModifiedDate) & "'") & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Updates the contact fields, Name and LastModifiedDate of the customer whose Name equals
    ''' Condition_Code. Balance and IsActive are not in this statement; IsActive is changed through
    ''' GetCommand_Customers_SetActivation.
    ''' </summary>
    Public Shared Function GetCommand_Customers_Update(ByVal Condition_Code As String, ByVal Code As String, ByVal Name As String, ByVal VehicleNo As String, ByVal ContactPerson As String, ByVal Telephone As String, ByVal Fax As String, ByVal Mobile As String, ByVal Address As String, ByVal City As String, ByVal Country As String, ByVal Website As String, ByVal Email As String, ByVal Remarks As String, ByVal LastModifiedDate As DateTime) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' Condition_Code is compared with the Name column while Name is also assigned, so a rename
        ' works by passing the current name as Condition_Code. Two customers with the same Name
        ' would both be overwritten.
        cmd.CommandText = "UPDATE [Customers] SET " & "[Name] = '" & ReplaceQuotes(Name) & "', " & "[ContactPerson] = '" & ReplaceQuotes(ContactPerson) & "', " & "[Telephone] = '" & ReplaceQuotes(Telephone) & "', " & "[Fax] = '" & ReplaceQuotes(Fax) & "', " & "[Mobile] = '" & ReplaceQuotes(Mobile) & "', " & "[Address] = '" & ReplaceQuotes(Address) & "', " & "[City] = '" & ReplaceQuotes(City) & "', " & "[Country] = '" & ReplaceQuotes(Country) & "', " & "[Website] = '" & ReplaceQuotes(Website) & "', " & "[Email] = '" & ReplaceQuotes(Email) & "', " & "[VehicleNo] = '" & ReplaceQuotes(VehicleNo) & "', " & "[Remarks] = '" & ReplaceQuotes(Remarks) & "', " & "[LastModifiedDate] = " & IIf(LastModifiedDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(LastModifiedDate) & "'") & " " & "WHERE [Name] = '" & ReplaceQuotes(Condition_Code) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Sets only IsActive, finding rows by Name. The Short is written bare, so any number the
    ''' column accepts, such as 0 or 1, is stored as given.
    ''' </summary>
    Public Shared Function GetCommand_Customers_SetActivation(ByVal Condition_Code As String, ByVal IsActive As Short) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "UPDATE [Customers] SET [IsActive] = " & IsActive & " WHERE [Name] = '" & ReplaceQuotes(Condition_Code) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a Suppliers row. Compared with customers it adds PaymentTerms and DeliveryTerms and
    ''' has no VehicleNo; otherwise it follows the same rules: quoted text, bare Balance and
    ''' IsActive, and a default date written as Null.
    ''' </summary>
    Public Shared Function GetCommand_Suppliers_Insert(ByVal Code As String, ByVal Name As String, ByVal ContactPerson As String, ByVal Telephone As String, ByVal Fax As String, ByVal Mobile As String, ByVal Address As String, ByVal City As String, ByVal Country As String, ByVal Website As String, ByVal Email As String, ByVal PaymentTerms As String, ByVal DeliveryTerms As String, ByVal Remarks As String, ByVal Balance As Double, ByVal IsActive As Short, ByVal LastModifiedDate As DateTime) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [Suppliers]([Code], [Name], [ContactPerson], [Telephone], [Fax], [Mobile], [Address], [City], [Country], [Website], [Email], [PaymentTerms], [DeliveryTerms], [Remarks], [Balance], [IsActive], [LastModifiedDate])" & _
                          "VALUES('" & ReplaceQuotes(Code) & "', '" & ReplaceQuotes(Name) & "', '" & ReplaceQuotes(ContactPerson) & "', '" & ReplaceQuotes(Telephone) & "', '" & ReplaceQuotes(Fax) & "', '" & ReplaceQuotes(Mobile) & "', '" & ReplaceQuotes(Address) & "', '" & ReplaceQuotes(City) & "', '" & ReplaceQuotes(Country) & "', '" & ReplaceQuotes(Website) & "', '" & ReplaceQuotes(Email) & "', '" & ReplaceQuotes(PaymentTerms) & "', '" & ReplaceQuotes(DeliveryTerms) & "', '" & ReplaceQuotes(Remarks) & "', " & Balance & ", " & IsActive & ", " & IIf(LastModifiedDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(LastModifiedDate) & "'") & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Updates a supplier's contact fields, terms, Name and LastModifiedDate, finding the row by
    ''' Name = Condition_Code. Balance and IsActive stay as stored.
    ''' </summary>
    Public Shared Function GetCommand_Suppliers_Update(ByVal Condition_Code As String, ByVal Code As String, ByVal Name As String, ByVal ContactPerson As String, ByVal Telephone As String, ByVal Fax As String, ByVal Mobile As String, ByVal Address As String, ByVal City As String, ByVal Country As String, ByVal Website As String, ByVal Email As String, ByVal PaymentTerms As String, ByVal DeliveryTerms As String, ByVal Remarks As String, ByVal LastModifiedDate As DateTime) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "UPDATE [Suppliers] SET " & "[Name] = '" & ReplaceQuotes(Name) & "', " & "[ContactPerson] = '" & ReplaceQuotes(ContactPerson) & "', " & "[Telephone] = '" & ReplaceQuotes(Telephone) & "', " & "[Fax] = '" & ReplaceQuotes(Fax) & "', " & "[Mobile] = '" & ReplaceQuotes(Mobile) & "', " & "[Address] = '" & ReplaceQuotes(Address) & "', " & "[City] = '" & ReplaceQuotes(City) & "', " & "[Country] = '" & ReplaceQuotes(Country) & "', " & "[Website] = '" & ReplaceQuotes(Website) & "', " & "[Email] = '" & ReplaceQuotes(Email) & "', " & "[PaymentTerms] = '" & ReplaceQuotes(PaymentTerms) & "', " & "[DeliveryTerms] = '" & ReplaceQuotes(DeliveryTerms) & "', " & "[Remarks] = '" & ReplaceQuotes(Remarks) & "', " & "[LastModifiedDate] = " & IIf(LastModifiedDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(LastModifiedDate) & "'") & " " & "WHERE [Name] = '" & ReplaceQuotes(Condition_Code) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Sets IsActive on the supplier rows whose Name equals Condition_Code. Like the customer
    ''' version, it only returns the command; the row count is known only once the caller runs it.
    ''' </summary>
    Public Shared Function GetCommand_Suppliers_SetActivation(ByVal Condition_Code As String, ByVal IsActive As Short) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "UPDATE [Suppliers] SET [IsActive] = " & IsActive & " WHERE [Name] = '" & ReplaceQuotes(Condition_Code) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Product activation works like the customer and supplier versions, matching ProductsManager
    ''' rows on the Name column rather than on Code.
    ''' </summary>
    Public Shared Function GetCommand_ProductsManager_SetActivation(ByVal Condition_Code As String, ByVal IsActive As Short) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "UPDATE [ProductsManager] SET [IsActive] = " & IsActive & " WHERE [Name] = '" & ReplaceQuotes(Condition_Code) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Adds one country name to the Countries table.
    ''' </summary>
    Public Shared Function GetCommand_Country_Insert(ByVal Country As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [Countries]([Country])" & _
                          "VALUES('" & ReplaceQuotes(Country) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Removes every Countries row equal to Condition_Country. Nothing here checks whether
    ''' customers, suppliers or employees still hold that name.
    ''' </summary>
    Public Shared Function GetCommand_Country_Delete(ByVal Condition_Country As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM [Countries]  WHERE [Country] = '" & ReplaceQuotes(Condition_Country) & "'"

        Return cmd
    End Function


    ''' <summary>
    ''' Adds one Category value; GetCommand_Categories_Delete removes it again by the same text.
    ''' </summary>
    Public Shared Function GetCommand_Categories_Insert(ByVal Category As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [Categories]([Category])" & _
                          "VALUES('" & ReplaceQuotes(Category) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts into Units. ProductUnits is a separate table with its own insert and delete methods
    ''' of the same shape further down.
    ''' </summary>
    Public Shared Function GetCommand_Units_Insert(ByVal Unit As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [Units]([Unit])" & _
                          "VALUES('" & ReplaceQuotes(Unit) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Deletes all Units rows whose Unit equals Condition_Unit; zero matches is not an error.
    ''' </summary>
    Public Shared Function GetCommand_Units_Delete(ByVal Condition_Unit As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM [Units]  WHERE [Unit] = '" & ReplaceQuotes(Condition_Unit) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Deletes all Categories rows whose Category equals Condition_Category. Products that still
    ''' hold that category text keep it, since this statement changes no other table.
    ''' </summary>
    Public Shared Function GetCommand_Categories_Delete(ByVal Condition_Category As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM [Categories]  WHERE [Category] = '" & ReplaceQuotes(Condition_Category) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Removes a category from DailyExpenseTypes only; the same name in MonthlyExpenseTypes is left
    ''' alone.
    ''' </summary>
    Public Shared Function GetCommand_DailyExpenseTypes_Delete(ByVal Condition_Category As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM [DailyExpenseTypes]  WHERE [Category] = '" & ReplaceQuotes(Condition_Category) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Removes a category from MonthlyExpenseTypes only; DailyExpenseTypes is left alone.
    ''' </summary>
    Public Shared Function GetCommand_MonthlyExpenseTypes_Delete(ByVal Condition_Category As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM [MonthlyExpenseTypes]  WHERE [Category] = '" & ReplaceQuotes(Condition_Category) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Adds one row to Companies.
    ''' </summary>
    Public Shared Function GetCommand_Companies_Insert(ByVal Company As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [Companies]([Company])" & _
                          "VALUES('" & ReplaceQuotes(Company) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Deletes every Companies row whose Company equals Condition_Company after it passes through
    ''' ReplaceQuotes.
    ''' </summary>
    Public Shared Function GetCommand_Companies_Delete(ByVal Condition_Company As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM [Companies]  WHERE [Company] = '" & ReplaceQuotes(Condition_Company) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Adds one Unit value to ProductUnits, kept apart from the Units table.
    ''' </summary>
    Public Shared Function GetCommand_ProductUnits_Insert(ByVal Unit As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [ProductUnits]([Unit])" & _
                          "VALUES('" & ReplaceQuotes(Unit) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Deletes every ProductUnits row whose Unit equals Condition_Unit.
    ''' </summary>
    Public Shared Function GetCommand_ProductUnits_Delete(ByVal Condition_Unit As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM [ProductUnits] WHERE [Unit] = '" & ReplaceQuotes(Condition_Unit) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Records one stock purchase for a product Code together with its new prices. It only inserts
    ''' into NewStock; CurrentStockLoose and the price columns in ProductsManager are not changed by
    ''' this command.
    ''' </summary>
    Public Shared Function GetCommand_NewStock_Insert(ByVal Code As String, ByVal PurchaseDate As DateTime, ByVal NewStock As Int64, ByVal NewPurchasePrice As Double, ByVal NewSalePrice As Double) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [NewStock]([Code], [PurchaseDate], [NewStock], [NewPurchasePrice], [NewSalePrice])" & _
                          "VALUES('" & ReplaceQuotes(Code) & "', " & IIf(PurchaseDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(PurchaseDate) & "'") & ", " & NewStock & ", " & NewPurchasePrice & ", " & NewSalePrice & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts an EmployeeManager row with login details, role and pay. Every text value goes
    ''' through ReplaceQuotes and is quoted; Salary, Allowances and Balance are bare Doubles, and
    ''' IsActive is a bare Short.
    ''' </summary>
    Public Shared Function GetCommand_EmployeeManager_Insert(ByVal EmployeeCode As String, ByVal Name As String, ByVal Login As String, ByVal Password As String, ByVal Role As String, ByVal Telephone As String, ByVal Mobile As String, ByVal Email As String, ByVal Address As String, ByVal City As String, ByVal Country As String, ByVal Salary As Double, ByVal Allowances As Double, ByVal Balance As Double, ByVal IsActive As Short, ByVal LastModifiedDate As DateTime) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [EmployeeManager]([EmployeeCode], [Name], [Login], [Password], [Role], [Telephone], [Mobile], [Email], [Address], [City], [Country], [Salary], [Allowances], [Balance], [IsActive], [LastModifiedDate])" & _
                          "VALUES('" & ReplaceQuotes(EmployeeCode) & "', '" & ReplaceQuotes(Name) & "', '" & ReplaceQuotes(Login) & "', '" & ReplaceQuotes(Password) & "', '" & ReplaceQuotes(Role) & "', '" & ReplaceQuotes(Telephone) & "', '" & ReplaceQuotes(Mobile) & "', '" & ReplaceQuotes(Email) & "', '" & ReplaceQuotes(Address) & "', '" & ReplaceQuotes(City) & "', '" & ReplaceQuotes(Country) & "', " & Salary & ", " & Allowances & ", " & Balance & ", " & IsActive & ", " & IIf(LastModifiedDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(LastModifiedDate) & "'") & ")"


        Return cmd
    End Function

    ''' <summary>
    ''' Updates the EmployeeManager row whose Name equals Condition_EmployeeCode, rewriting Name and
    ''' the login, role, contact and pay fields. EmployeeCode, Balance and IsActive stay as stored.
    ''' </summary>
    Public Shared Function GetCommand_EmployeeManager_Update(ByVal Condition_EmployeeCode As String, ByVal Name As String, ByVal Login As String, ByVal Password As String, ByVal Role As String, ByVal Telephone As String, ByVal Mobile As String, ByVal Email As String, ByVal Address As String, ByVal City As String, ByVal Country As String, ByVal Salary As Double, ByVal Allowances As Double, ByVal LastModifiedDate As DateTime) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        ' Login and Password are in the SET list, so every call rewrites them. A caller changing
        ' only contact details must pass the current values, or those columns are replaced.
        cmd.CommandText = "UPDATE [EmployeeManager] SET " & "[Name] = '" & ReplaceQuotes(Name) & "', " & "[Login] = '" & ReplaceQuotes(Login) & "', " & "[Password] = '" & ReplaceQuotes(Password) & "', " & "[Role] = '" & ReplaceQuotes(Role) & "', " & "[Telephone] = '" & ReplaceQuotes(Telephone) & "', " & "[Mobile] = '" & ReplaceQuotes(Mobile) & "', " & "[Email] = '" & ReplaceQuotes(Email) & "', " & "[Address] = '" & ReplaceQuotes(Address) & "', " & "[City] = '" & ReplaceQuotes(City) & "', " & "[Country] = '" & ReplaceQuotes(Country) & "', " & "[Salary] = " & Salary & ", " & "[Allowances] = " & Allowances & ", " & "[LastModifiedDate] = " & IIf(LastModifiedDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(LastModifiedDate) & "'") & " " & "WHERE [Name] = '" & ReplaceQuotes(Condition_EmployeeCode) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Deletes EmployeeManager rows whose Name equals Condition_Code; as with products, several
    ''' employees sharing a name would all be removed.
    ''' </summary>
    Public Shared Function GetCommand_EmployeeManager_Delete(ByVal Condition_Code As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "Delete From [EmployeeManager] WHERE [Name] = '" & ReplaceQuotes(Condition_Code) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Sets IsActive for employees matched by Name, which keeps the row, whereas
    ''' GetCommand_EmployeeManager_Delete removes it.
    ''' </summary>
    Public Shared Function GetCommand_EmployeeManager_SetActivation(ByVal Condition_Code As String, ByVal IsActive As Short) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "UPDATE [EmployeeManager] SET [IsActive] = " & IsActive & " WHERE [Name] = '" & ReplaceQuotes(Condition_Code) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Adds one Designation value.
    ''' </summary>
    Public Shared Function GetCommand_Designations_Insert(ByVal Designation As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [Designations]([Designation])" & _
                          "VALUES('" & ReplaceQuotes(Designation) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Deletes every Designations row whose Designation equals Condition_Designation.
    ''' </summary>
    Public Shared Function GetCommand_Designations_Delete(ByVal Condition_Designation As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "DELETE FROM [Designations]  WHERE [Designation] = '" & ReplaceQuotes(Condition_Designation) & "'"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a SaleReturn header. It writes the same columns, in the same order, as
    ''' GetCommand_NewSale_Insert, but into SaleReturn, and SaleID is a quoted String here, unlike
    ''' the Int64 IDs of the purchase records.
    ''' </summary>
    Public Shared Function GetCommand_SaleReturn_Insert(ByVal SaleID As String, ByVal SubTotal As Double, ByVal Discount As Double, ByVal TotalAmount As Double, ByVal PaidAmount As Double, ByVal SaleDate As DateTime, ByVal CustomerCode As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [SaleReturn]([SaleID], [SubTotal], [Discount], [TotalAmount], [PaidAmount], [SaleDate], [CustomerCode])" & _
                          "VALUES('" & ReplaceQuotes(SaleID) & "', " & SubTotal & ", " & Discount & ", " & TotalAmount & ", " & PaidAmount & ", " & IIf(SaleDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(SaleDate) & "'") & ",'" & ReplaceQuotes(CustomerCode) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts one returned sale line. Investment and Profit are stored as passed, so their sign
    ''' for a return is the caller's choice; nothing here negates them.
    ''' </summary>
    Public Shared Function GetCommand_SaleReturnDetail_Insert(ByVal SaleID As String, ByVal RowID As Integer, ByVal ProductCode As String, ByVal Type As String, ByVal RetailPrice As Double, ByVal Quantity As Int32, ByVal Discount As Double, ByVal Amount As Double, ByVal Investment As Double, ByVal Profit As Double, ByVal BatchNo As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [SaleReturnDetail]([SaleID], [RowID], [ProductCode], [Type], [RetailPrice], [Quantity], [Discount], [Amount], [Investment], [Profit], [BatchNo])" & _
                          "VALUES('" & ReplaceQuotes(SaleID) & "', " & RowID & ", '" & ReplaceQuotes(ProductCode) & "', '" & ReplaceQuotes(Type) & "', " & RetailPrice & ", " & Quantity & ", " & Discount & ", " & Amount & ", " & Investment & ", " & Profit & ", '" & ReplaceQuotes(BatchNo) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a Sales header for a String SaleID. PaidAmount and TotalAmount are separate bare
    ''' Doubles; nothing here compares them or changes the customer's Balance.
    ''' </summary>
    Public Shared Function GetCommand_NewSale_Insert(ByVal SaleID As String, ByVal SubTotal As Double, ByVal Discount As Double, ByVal TotalAmount As Double, ByVal PaidAmount As Double, ByVal SaleDate As DateTime, ByVal CustomerCode As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [Sales]([SaleID], [SubTotal], [Discount], [TotalAmount], [PaidAmount], [SaleDate], [CustomerCode])" & _
                          "VALUES('" & ReplaceQuotes(SaleID) & "', " & SubTotal & ", " & Discount & ", " & TotalAmount & ", " & PaidAmount & ", " & IIf(SaleDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(SaleDate) & "'") & ",'" & ReplaceQuotes(CustomerCode) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts a PurchaseReturn header with an Int64 PRID, keeping TotalAmount and AppliedAmount
    ''' apart as PurchaseBill does.
    ''' </summary>
    Public Shared Function GetCommand_PurchaseReturn_Insert(ByVal PRID As Int64, ByVal ReturnDate As DateTime, ByVal SupplierCode As String, ByVal SupplierInvoiceNo As String, ByVal TotalAmount As Double, ByVal AppliedAmount As Double) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [PurchaseReturn]([PRID], [ReturnDate], [SupplierCode], [SupplierInvoiceNo], [TotalAmount], [AppliedAmount])" & _
                          "VALUES(" & PRID & ", " & IIf(ReturnDate = #12:00:00 AM#, "Null", "'" & CStandardDateTime(ReturnDate) & "'") & ", '" & ReplaceQuotes(SupplierCode) & "', '" & ReplaceQuotes(SupplierInvoiceNo) & "', " & TotalAmount & ", " & AppliedAmount & ")"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts one returned purchase line under a PRID. BatchNo is recorded, but ExpiryManager
    ''' stock changes only if the caller also runs GetCommand_ExpiryManager_Update_DecrementStock.
    ''' </summary>
    Public Shared Function GetCommand_PurchaseReturnDetail_Insert(ByVal PRID As Int64, ByVal RowID As Integer, ByVal ProductCode As String, ByVal Quantity As Integer, ByVal ReturnPrice As Double, ByVal Amount As Double, ByVal Type As String, ByVal Investment As Double, ByVal Profit As Double, ByVal BatchNo As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [PurchaseReturnDetail]([PRID], [RowID], [ProductCode], [Quantity], [ReturnPrice], [Amount], [Type], [Investment], [Profit], [BatchNo])" & _
                          "VALUES(" & PRID & ", " & RowID & ", '" & ReplaceQuotes(ProductCode) & "', " & Quantity & ", " & ReturnPrice & ", " & Amount & ", '" & ReplaceQuotes(Type) & "', " & Investment & ", " & Profit & ", '" & ReplaceQuotes(BatchNo) & "')"

        Return cmd
    End Function

    ''' <summary>
    ''' Inserts one sale line into SalesDetail. Its column list is the same as
    ''' GetCommand_SaleReturnDetail_Insert's, but the two methods build their statements separately,
    ''' so a column change in one is not carried over to the other.
    ''' </summary>
    Public Shared Function GetCommand_NewSaleDetail_Insert(ByVal SaleID As String, ByVal RowID As Integer, ByVal ProductCode As String, ByVal Type As String, ByVal RetailPrice As Double, ByVal Quantity As Int32, ByVal Discount As Double, ByVal Amount As Double, ByVal Investment As Double, ByVal Profit As Double, ByVal BatchNo As String) As SqlCommand

        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "INSERT INTO [SalesDetail]([SaleID], [RowID], [ProductCode], [Type], [RetailPrice], [Quantity], [Discount], [Amount], [Investment], [Profit], [BatchNo])" & _
                          "VALUES('" & ReplaceQuotes(SaleID) & "', " & RowID & ", '" & ReplaceQuotes(ProductCode) & "', '" & ReplaceQuotes(Type) & "', " & RetailPrice & ", " & Quantity & ", " & Discount & ", " & Amount & ", " & Investment & ", " & Profit & ", '" & ReplaceQuotes(BatchNo) & "')"

        Return cmd
    End Function
End Class
