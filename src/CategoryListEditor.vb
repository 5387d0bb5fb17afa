''' <summary>
''' The list editor behind Categories, DailyExpenseTypes and MonthlyExpenseTypes: lists the Category
''' values of table TableName; Add and Delete run the table's cmd builders, InsertCommand and
''' DeleteCommand, which the derived form sets with TableName in its constructor.
''' </summary>
Public Class CategoryListEditor
    Protected TableName As String
    Protected InsertCommand As Func(Of String, SqlClient.SqlCommand)
    Protected DeleteCommand As Func(Of String, SqlClient.SqlCommand)
    ' The hint the derived form's designer puts in the text box, taken on Load.
    Private Placeholder As String

    Private Sub txtCategory_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCategory.GotFocus
        If txtCategory.Text = Placeholder Then
            txtCategory.Text = ""
        End If
    End Sub

    Private Sub ProductCategories_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Placeholder = txtCategory.Text
        lstCategories.Items.Clear()
        lstCategories.Sorted = True
        Dim DBConn As New DBConn

        Try
            DBConn.Open()
            Dim dtr As SqlCeDataReader = DBConn.ExecuteReader("Select Category From " & TableName & " Order By Category")
            While dtr.Read
                lstCategories.Items.Add(dtr("Category"))
            End While
            dtr.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim DBConn As New DBConn
        Try
            If txtCategory.Text <> String.Empty And txtCategory.Text <> Placeholder Then
                DBConn.Open()
                DBConn.ExecuteNonQuery(InsertCommand(txtCategory.Text), True)
                lstCategories.Items.Add(txtCategory.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DBConn.Close()
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If lstCategories.SelectedIndex > -1 Then
            Dim DBConn As New DBConn
            Try
                DBConn.Open()
                DBConn.ExecuteNonQuery(DeleteCommand(CStr(lstCategories.SelectedItem)), True)
                lstCategories.Items.Remove(lstCategories.SelectedItem)
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                DBConn.Close()
            End Try
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
