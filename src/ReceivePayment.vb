''' <summary>
''' Handles its base Load event with a method that does nothing.
''' </summary>
Public Class ReceivePayment

    ''' <summary>
    ''' Because of the Handles clause, code added here runs on each Load.
    ''' </summary>
    Private Sub ReceivePayment_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
