Imports System.Windows.Forms

Friend Module MonoDialogs

    ' True inside a window's Load: a Load's DoEvents lets a test's timer in before the window is
    ' filled, so the timers that answer windows wait until it is over.
    Friend Function InALoad() As Boolean
        Return New Diagnostics.StackTrace().GetFrames().Any(Function(fr) fr.GetMethod().Name = "OnLoad")
    End Function

    ' Types a full path into the name box of Mono's file dialog and presses its Save/Open button.
    Friend Sub AnswerFileDialog(ByVal dlg As Form, ByVal path As String)
        dlg.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = path
        dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
    End Sub

End Module
