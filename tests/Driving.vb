Imports System.Reflection
Imports System.Windows.Forms

''' <summary>Steps the tests take on the program's forms as a user would, and how they read back what came of them.</summary>
Public Module Driving
    ''' <summary>Everything inside the control, depth first.</summary>
    Public Function AllControls(root As Control) As IEnumerable(Of Control)
        Return root.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Raises a control's event the way the user's input does, through its On method (OnKeyUp, OnDoubleClick, OnClick ...).</summary>
    Public Sub Raise(c As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>Types into a box and releases a key (A unless given): the forms search or look the text up on KeyUp.</summary>
    Public Sub TypeInto(box As Control, text As String, Optional key As Keys = Keys.A)
        box.Text = text
        Raise(box, "OnKeyUp", New KeyEventArgs(key))
    End Sub

    ''' <summary>Types into a box and leaves it for the next one, as the user does (the box's LostFocus looks the text up).</summary>
    Public Sub TypeAndLeave(box As Control, text As String, nextBox As Control)
        box.Focus()
        box.Text = text
        nextBox.Focus()
        Pump()
    End Sub

    ''' <summary>Runs the steps on a modal form once Dialogs has returned, so boxes they open get answered too.</summary>
    Public Function Later(f As Form, steps As Action) As Boolean
        f.BeginInvoke(steps)
        Return True
    End Function

    ''' <summary>Answers Mono's Save or Open file dialog with a path (typed into its file name box, then Save or Open
    ''' pressed); False for any other form.</summary>
    Public Function FillFileDialog(f As Form, path As String) As Boolean
        Dim fileName = AllControls(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
        Dim accept = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Save" OrElse b.Text = "Open")
        If fileName Is Nothing OrElse accept Is Nothing Then Return False
        Return Later(f, Sub()
                            fileName.Text = path
                            accept.PerformClick()
                        End Sub)
    End Function

    ''' <summary>Answers the Find Item dialog: searches by name, selects the first row and presses Select.</summary>
    Public Function PickInFindItem(name As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim find = TryCast(f, FindItem)
                   If find Is Nothing Then Return False
                   TypeInto(find.txtSearch, name, Keys.N)
                   find.lvRecords.Items(0).Selected = True
                   find.btnSelect.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>How many message boxes (any caption) said exactly this text.</summary>
    Public Function Saw(d As Dialogs, text As String) As Integer
        Return d.Seen.Where(Function(s) s.EndsWith(": " & text)).Count()
    End Function

    ''' <summary>The texts of the message boxes shown, in order, without their captions (windows without text left out).</summary>
    Public Function Said(d As Dialogs) As String()
        Return d.Seen.Select(Function(s) s.Substring(s.IndexOf(": ") + 2)).Where(Function(t) t <> "").ToArray()
    End Function

    ''' <summary>The rows of a query, each as its values joined by sep (dates as the program writes them).</summary>
    Public Function Lines(db As TestDb, sql As String, Optional sep As String = "|") As String()
        Return db.Fill(sql).Rows.Cast(Of DataRow)().Select(Function(r) String.Join(sep, r.ItemArray.Select(Function(v) If(TypeOf v Is Date, TestDb.Stamp(CDate(v)), Convert.ToString(v))))).ToArray()
    End Function

    ''' <summary>The rows of a query in one string: values joined by spaces, rows by "|".</summary>
    Public Function Rows(db As TestDb, sql As String) As String
        Return String.Join("|", Lines(db, sql, " "))
    End Function

    ''' <summary>The second column (the number) of each item of a list view, joined by spaces.</summary>
    Public Function Ids(lv As ListView) As String
        Return String.Join(" ", lv.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
    End Function

    ''' <summary>The report shown in the newest open print preview.</summary>
    Public Function PreviewReport() As DevExpress.XtraReports.UI.XtraReport
        Dim f = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.Text = "Print Preview")
        Return CType(f.GetType().GetField("_report", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DevExpress.XtraReports.UI.XtraReport)
    End Function
End Module
