Imports System.Reflection
Imports System.Windows.Forms

' What the tests do as a teacher does on the program's windows under Mono.
Friend Module MonoDialogs

    ' True inside a window's Load: a Load's DoEvents lets a test's timer in before the window is
    ' filled, so the timers that answer windows wait until it is over. A modal window that a Load
    ' opens runs its own message loop (RunLoop), and its answer does not wait for that Load.
    Friend Function InALoad() As Boolean
        Dim names As List(Of String) = New Diagnostics.StackTrace().GetFrames().Select(Function(fr) fr.GetMethod().Name).ToList()
        Return names.Take(If(names.Contains("RunLoop"), names.IndexOf("RunLoop"), names.Count)).Contains("OnLoad")
    End Function

    ' Lets the program's windows and timers run until done holds or ms have passed; whether it holds.
    Friend Function WaitFor(ByVal done As Func(Of Boolean), Optional ByVal ms As Integer = 10000) As Boolean
        Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Do Until done() OrElse sw.ElapsedMilliseconds > ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return done()
    End Function

    ' Types a full path into the name box of Mono's file dialog and presses its Save/Open button.
    Friend Sub AnswerFileDialog(ByVal dlg As Form, ByVal path As String)
        dlg.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = path
        dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
    End Sub

    ' A left click released on a picture button, as Lab100PicButton takes it.
    Friend Sub Press(ByVal btn As Lab100PicButton)
        GetType(Lab100PicButton).GetMethod("imgButton_MouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(btn, {btn.imgButton, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)})
    End Sub

    ' Runs the action while act answers each modal window of type T that it opens, once its Load is over.
    Friend Sub Answer(Of T As Form)(ByVal act As Action(Of T), ByVal action As Action)
        Dim seen As New List(Of Form)
        Using tm As New Timer With {.Interval = 50}
            AddHandler tm.Tick, Sub()
                                    If InALoad() Then Exit Sub
                                    For Each f As Form In Application.OpenForms
                                        If TypeOf f Is T AndAlso f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f) Then seen.Add(f) : act(CType(f, T)) : Exit For
                                    Next f
                                End Sub
            tm.Start()
            action()
        End Using
    End Sub

End Module
