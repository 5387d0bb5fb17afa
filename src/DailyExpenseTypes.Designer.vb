<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DailyExpenseTypes
    Inherits CategoryListEditor

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'txtCategory
        '
        Me.txtCategory.Text = "<Type here new expense type>"
        '
        'DailyExpenseTypes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Name = "DailyExpenseTypes"
        Me.Text = "Daily Expense Types"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
