Imports System.Windows.Forms

Friend Module MonoDialogs

    ' Types a full path into the name box of Mono's file dialog and presses its Save/Open button.
    Friend Sub AnswerFileDialog(ByVal dlg As Form, ByVal path As String)
        dlg.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = path
        dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
    End Sub

End Module
