' Stand-in for DevExpress.XtraSplashScreen (DevExpress splash/wait form manager): shows a wait form without blocking.
Imports System.ComponentModel

Namespace DevExpress.XtraSplashScreen

    ''' <summary>ShowWaitForm creates the wait form type and shows it over the parent form without blocking; CloseWaitForm closes it.</summary>
    Public Class SplashScreenManager
        Inherits Component
        Private ReadOnly _parent As Form, _formType As Type
        Private _form As Form

        ''' <summary>
        ''' This stub ignores useFadeIn and useFadeOut and shows the form on the calling thread,
        ''' while DevExpress fades the form in and out when asked and runs it on a separate thread.
        ''' </summary>
        Public Sub New(parentForm As Form, splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            _parent = parentForm : _formType = splashFormType
        End Sub

        Public Sub ShowWaitForm()
            If _form IsNot Nothing AndAlso Not _form.IsDisposed Then Return
            _form = CType(Activator.CreateInstance(_formType), Form)
            _form.StartPosition = FormStartPosition.Manual
            _form.TopMost = True
            _form.ShowInTaskbar = False
            Dim size = _form.Size
            If _parent IsNot Nothing AndAlso _parent.Visible Then
                Dim b = _parent.Bounds
                _form.Location = New Point(b.X + (b.Width - size.Width) \ 2, b.Y + (b.Height - size.Height) \ 2)
            Else
                Dim wa = Screen.PrimaryScreen.WorkingArea
                _form.Location = New Point(wa.X + (wa.Width - size.Width) \ 2, wa.Y + (wa.Height - size.Height) \ 2)
            End If
            _form.Show()
            _form.Refresh()
        End Sub

        Public Sub CloseWaitForm()
            If _form Is Nothing Then Return
            If Not _form.IsDisposed Then
                _form.Close()
                _form.Dispose()
            End If
            _form = Nothing
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then CloseWaitForm()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
