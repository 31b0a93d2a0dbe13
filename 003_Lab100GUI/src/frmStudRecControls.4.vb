' Starts or stops automonitoring from a single button, with the shared UI.bAutomonitorStarted flag
' choosing the action; hovering highlights the button.
Option Strict Off
Option Explicit On

Partial Friend Class frmStudRecControls
    Inherits System.Windows.Forms.Form

    Private Sub ucBtnStartAutomon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnStartAutomon.Click
        ' The flag alone decides direction, so a second click reverses the first.
        If UI.bAutomonitorStarted = True Then
            StopAutomonitor()
        Else
            StartAutomonitor()
        End If
    End Sub
    Private Sub ucBtnStartAutomon_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnStartAutomon.MouseMove
        SetButtonHilit(ucBtnStartAutomon)
    End Sub
End Class
