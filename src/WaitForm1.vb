' Wait dialog on the DevExpress WaitForm base that copies caption and description updates onto its
' progress panel.
Imports DevExpress.XtraWaitForm

Public Partial Class WaitForm1
    Inherits WaitForm

#Region "Enum"

    Public Enum WaitFormCommand
        SomeCommandId

    End Enum

#End Region


    Public Sub New()
        InitializeComponent()
        ' Lets the panel's height follow its text.
        progressPanel1.AutoHeight = True
    End Sub

    Public Overrides Sub SetCaption(ByVal caption As String)
        ' The base runs first, then the panel shows the same text.
        MyBase.SetCaption(caption)
        progressPanel1.Caption = caption
    End Sub


    Public Overrides Sub SetDescription(ByVal description As String)
        MyBase.SetDescription(description)
        progressPanel1.Description = description
    End Sub

    Public Overrides Sub ProcessCommand(ByVal cmd As [Enum], ByVal arg As Object)
        MyBase.ProcessCommand(cmd, arg)

    End Sub


End Class
