Imports System.Runtime.InteropServices
Imports System.Windows.Forms

''' <summary>The trial: every saved sale and purchase bill is a transaction; at the limit the program ends.</summary>
Public Class TrialTests

    ''' <summary>
    ''' Item texts are joined with spaces, so Assert.Contains can find a phrase that sits inside any
    ''' single item.
    ''' </summary>
    Private Shared Function Status(main As MDIMain) As String
        Return String.Join(" ", main.Controls.OfType(Of StatusStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).Select(Function(i) i.Text))
    End Function

    ''' <summary>
    ''' One purchase bill dated now is one transaction, which is why the window starts at 29
    ''' remaining before any sale is saved.
    ''' </summary>
    Private Shared Sub AddPurchaseBill(db As TestDb)
        db.Exec("Insert Into PurchaseBill (POID, PurchaseDate, SupplierCode, TotalAmount) Values (1, @p0, 1, 100)", TestDb.Stamp(Date.Now))
    End Sub

    <Fact>
    Public Sub ASavedSaleAndAPurchaseBillLowerTheRemainingCountOnTheStatus()
        Using db As New TestDb
            db.AddProduct(102, "Bandage", "1x1", 50)
            ' A loose sale price of 20 makes the one-item bill total 20, which the paid amount of
            ' 20 below covers.
            db.Exec("Update ProductsManager Set LastSalePriceLoose=20, Expires=0, Barcode='' Where Code=102")
            AddPurchaseBill(db)
            Ui.Run(Sub()
                       Using d As New Dialogs
                           Dim main = OpenMain()
                           Assert.Contains("Only 29 transaction remaining", Status(main))
                           ' The menu item opens the sale window, and Child then takes it from
                           ' among main's children.
                           main.BarButtonItem13.PerformClick()
                           Dim f = Child(Of NewSalePharma)(main)
                           f.cmbProducts.SelectedItem = "Bandage"
                           f.btnAdd.PerformClick()
                           ' Paying exactly the total of 20 lets the save go through.
                           f.txtPaidAmount.Text = "20"
                           f.btnSave.PerformClick()
                           ' The licensing timer re-counts every minute; here it ticks at once.
                           main.TimerLicensing.Interval = 1
                           ' The 300 given to Pump leaves time for the shortened timer to fire
                           ' before the status is read.
                           Pump(300)
                           ' The purchase bill plus the saved sale make two transactions, so 30 -
                           ' 2 = 28 remain.
                           Assert.Contains("Only 28 transaction remaining", Status(main))
                           Assert.Empty(d.Seen)
                           CloseForms()
                       End Using
                   End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' Melderex.exe runs as a child process on a database holding 29 sales and a purchase bill. Its trial message is
    ''' closed the way the window manager's close button does it; the program then ends by itself with code 0.
    ''' </summary>
    <Fact>
    Public Sub AtTheLimitTheProgramShowsTheTrialMessageAndEnds()
        ' A private config home; with XDG_CONFIG_HOME pointing at it, the child is meant to find
        ' its database under home/Melderex.
        Dim home = Path.Combine(Path.GetTempPath(), "melderex-trial-" & Guid.NewGuid().ToString("N"))
        Using db As New TestDb
            AddPurchaseBill(db)
            ' Twenty-nine sales plus the purchase bill make 30 transactions, the count at which
            ' the trial message appears.
            For i = 1 To 29
                db.AddSale(i, Date.Now, 10, 10)
            Next
            Directory.CreateDirectory(Path.Combine(home, "Melderex"))
            ' The copy is made inside the Using block so that the file still exists before
            ' TestDb.Dispose deletes its folder.
            File.Copy(Path.Combine(db.Folder, "Melderex.sdf"), Path.Combine(home, "Melderex", "Melderex.sdf"))
        End Using
        ' The exe path is quoted so spaces survive, and UseShellExecute must be False for
        ' EnvironmentVariables to apply.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Melderex.exe") & """") With {.UseShellExecute = False}
        start.EnvironmentVariables("XDG_CONFIG_HOME") = home
        ' This makes Mono tolerate differences in path case and separators.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        ' IntPtr.Zero opens the display named by the DISPLAY environment variable.
        Dim display = XOpenDisplay(IntPtr.Zero)
        Using child = Process.Start(start)
            Try
                Dim until = Date.Now.AddSeconds(90)
                ' The loop polls every 250 ms for a window named with the message text, and stops
                ' early if the child exits or 90 seconds pass.
                While Windows(display, "Trial period is over!").Count = 0 AndAlso Not child.HasExited AndAlso Date.Now < until
                    Threading.Thread.Sleep(250)
                End While
                Dim dialogs = Windows(display, "Melderex Licensing Error")
                Assert.NotEmpty(dialogs)
                ' The child must still be running here, so its exit can only come from closing the
                ' dialog.
                Assert.False(child.HasExited)
                For Each w In dialogs
                    Close(display, w)
                Next
                Assert.True(child.WaitForExit(30000))
                Assert.Equal(0, child.ExitCode)
            Finally
                ' On any failure the child is killed, the display closed and the temporary home
                ' removed, so nothing is left behind.
                If Not child.HasExited Then child.Kill()
                XCloseDisplay(display)
                Directory.Delete(home, True)
            End Try
        End Using
    End Sub

    ' Xlib, to find the child's windows by name (Mono names each control's window by its text) and to ask one to close.
    <DllImport("libX11")> Private Shared Function XOpenDisplay(name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11")> Private Shared Function XCloseDisplay(display As IntPtr) As Integer
    End Function
    <DllImport("libX11")> Private Shared Function XDefaultRootWindow(display As IntPtr) As IntPtr
    End Function
    <DllImport("libX11")> Private Shared Function XQueryTree(display As IntPtr, w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    End Function
    <DllImport("libX11")> Private Shared Function XFetchName(display As IntPtr, w As IntPtr, ByRef name As IntPtr) As Integer
    End Function
    <DllImport("libX11")> Private Shared Function XFree(data As IntPtr) As Integer
    End Function
    <DllImport("libX11")> Private Shared Function XInternAtom(display As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    End Function
    <DllImport("libX11")> Private Shared Function XSendEvent(display As IntPtr, w As IntPtr, propagate As Boolean, mask As IntPtr, ByRef e As ClientMessage) As Integer
    End Function
    <DllImport("libX11")> Private Shared Function XFlush(display As IntPtr) As Integer
    End Function

    ' An XClientMessageEvent inside the 192-byte XEvent.
    <StructLayout(LayoutKind.Sequential, Size:=192)>
    Private Structure ClientMessage
        ''' <summary>
        ''' Sequential fields follow Xlib's layout, with IntPtr standing in for its long and pointer
        ''' members, and Size 192 pads the structure to a full XEvent for XSendEvent to read.
        ''' </summary>
        Public Type As Integer
        Public Serial As IntPtr
        Public SendEvent As Integer
        Public Display As IntPtr
        Public Window As IntPtr
        Public MessageType As IntPtr
        Public Format As Integer
        Public Data0 As IntPtr
        Public Data1 As IntPtr
    End Structure

    ''' <summary>The windows on the display (depth first from the root) whose name is the given text.</summary>
    Private Shared Function Windows(display As IntPtr, name As String, Optional w As IntPtr = Nothing) As List(Of IntPtr)
        ' An omitted w defaults to IntPtr.Zero, so the outermost call starts the walk at the root
        ' window.
        If w = IntPtr.Zero Then w = XDefaultRootWindow(display)
        Dim found As New List(Of IntPtr)
        Dim text As IntPtr
        ' Unnamed windows return zero or a null name, and any name that is returned must be
        ' released with XFree.
        If XFetchName(display, w, text) <> 0 AndAlso text <> IntPtr.Zero Then
            If Marshal.PtrToStringAnsi(text) = name Then found.Add(w)
            XFree(text)
        End If
        Dim root, parent, children As IntPtr, count As Integer
        ' The children are an array of count window ids read at i * IntPtr.Size; each subtree is
        ' searched before the next sibling, and the array is freed afterwards.
        If XQueryTree(display, w, root, parent, children, count) <> 0 AndAlso children <> IntPtr.Zero Then
            For i = 0 To count - 1
                found.AddRange(Windows(display, name, Marshal.ReadIntPtr(children, i * IntPtr.Size)))
            Next
            XFree(children)
        End If
        Return found
    End Function

    ''' <summary>Sends WM_DELETE_WINDOW, as a window manager does when its close button is pressed.</summary>
    Private Shared Sub Close(display As IntPtr, w As IntPtr)
        ' With format 32, a message type of WM_PROTOCOLS and WM_DELETE_WINDOW in the first data
        ' word, the event is the standard close request; XInternAtom with False creates an atom
        ' that does not exist yet.
        Dim e As New ClientMessage With {.Type = 33, .Window = w, .Format = 32,
                                         .MessageType = XInternAtom(display, "WM_PROTOCOLS", False),
                                         .Data0 = XInternAtom(display, "WM_DELETE_WINDOW", False)}
        ' An empty event mask delivers the event to the client that created the window, which here
        ' is the child.
        XSendEvent(display, w, False, IntPtr.Zero, e)
        ' Xlib buffers requests, so flushing sends the event at once.
        XFlush(display)
    End Sub
End Class
