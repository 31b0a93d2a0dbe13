Option Strict Off
Option Explicit On

''' <summary>
''' The sheet buttons and the podcast remote-directory buttons of the Properties window. The
''' active sheet's button is disabled (frmProperties_Activated gives it a white caption).
''' </summary>
Partial Friend Class frmProperties

    Private Sub ShowSheet(ByVal iSheet As Short)
        ActiveSheet = iSheet
        frmSheet(0).Visible = (iSheet = 0)
        frmSheet(3).Visible = (iSheet = 3)
        frmSheet(iSheet).BringToFront()
        ucBtnSheet0.Enabled = (iSheet <> 0)
        ucBtnSheet3.Enabled = (iSheet <> 3)
    End Sub

    Private Sub ucBtnSheet0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSheet0.Click
        ShowSheet(0)
    End Sub

    Private Sub ucBtnSheet3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSheet3.Click
        ShowSheet(3)
    End Sub

    ''' <summary>
    ''' Asks for a new podcast record (name, surname, remote directory); fInputBox_ButtonPressed
    ''' adds it.
    ''' </summary>
    Private Sub ucBtnPodcastRDAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnPodcastRDAdd.Click
        fInputbox = New frmInputBoxMultiline
        fInputbox.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Opens the selected record for editing; fInputBoxMod_ButtonPressed writes it back.
    ''' </summary>
    Private Sub ucBtnPodcastRDEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnPodcastRDEdit.Click
        Dim asFields() As String
        If lstRD.SelectedIndex < 0 Then Exit Sub
        asFields = Split(aPodcastRD(lstRD.SelectedIndex) & ";;", ";")
        fInputBoxMod = New frmInputBoxMultiline
        fInputBoxMod.StrValue = asFields(0)
        fInputBoxMod.StrValue2 = asFields(1)
        fInputBoxMod.StrValue3 = asFields(2)
        fInputBoxMod.ShowDialog(Me)
    End Sub

    Private Sub ucBtnPodcastRDDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnPodcastRDDelete.Click
        Dim i As Integer = lstRD.SelectedIndex
        Dim j As Integer
        If i < 0 Then Exit Sub
        lstRD.Items.RemoveAt(i)
        For j = i To aPodcastRD_count - 1
            aPodcastRD(j) = aPodcastRD(j + 1)
        Next j
        aPodcastRD_count -= 1
        If aPodcastRD_count >= 0 Then ReDim Preserve aPodcastRD(aPodcastRD_count)
    End Sub

End Class
