' Collects where and how to publish the master track: a podcast directory, a title and a
' description. On load the eight settings strings are joined, split into "|"-separated records of
' ";"-separated fields, and each record with a non-blank name is kept in m_cRecords and listed by
' that name in cboPodcastDir in the same order, so the selected index picks its record. OK checks
' that a directory is chosen and a title given, copies the record's fields and the trimmed texts
' into the mt_ fields, and only then raises ButtonPressed(1), so a handler can read them there.
' Dragging lblTitle moves the window.
Option Strict Off
Option Explicit On

''' <summary>
''' Asks where and how to publish the master track as a podcast: one of the podcast directories
''' of the settings (each "internet address;FTP folder;name"), a title and a description. OK
''' raises ButtonPressed(1) with the mt_ fields filled, Cancel ButtonPressed(0); the handler
''' closes the window. UI.bRSSMasterTrackWindowVisible is True while it is open.
''' </summary>
Friend Class frmRSSMasterTrack
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Where the left button was pressed inside lblTitle, kept from MouseDown for MouseMove.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	Public Event ButtonPressed(ByRef iButton As Short)

	''' <summary>
	''' Set only by OK, just before ButtonPressed(1); before that they hold their last values or
	''' Nothing.
	''' </summary>
	Public mt_sPodcastComboText As String
	Public mt_sPodcastInetDir As String
	Public mt_sPodcastRemoteDir As String
	Public mt_sMasterTrackFileTitle As String
	Public mt_sMasterTrackFileDesc As String

	''' <summary>The directory records, in the order of cboPodcastDir.</summary>
	Private m_cRecords As New List(Of String())

	Private Sub frmRSSMasterTrack_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim sDirs As String
		Dim asFields() As String

		' Cleared again in FormClosed.
		UI.bRSSMasterTrackWindowVisible = True
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.Text = TRANSLATION.text(11239, "")
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With
		lblPodcastDir.Text = TRANSLATION.text(11198, "")
		lblFileTitle.Text = TRANSLATION.text(11216, "")
		lblFileDesc.Text = TRANSLATION.text(11210, "")
		For Each lbl As System.Windows.Forms.Label In New System.Windows.Forms.Label() {lblPodcastDir, lblFileTitle, lblFileDesc}
			lbl.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, lbl.Font.Size, lbl.Font.Style)
			lbl.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			If UI.bRightToLeft Then lbl.TextAlign = System.Drawing.ContentAlignment.TopRight
		Next

		' The directories are kept in eight settings strings, as the properties window saves them.
		sDirs = UI.sPodcastDirs1 & UI.sPodcastDirs2 & UI.sPodcastDirs3 & UI.sPodcastDirs4 & UI.sPodcastDirs5 & UI.sPodcastDirs6 & UI.sPodcastDirs7 & UI.sPodcastDirs8
		For Each sRecord As String In Split(sDirs, "|")
			' Appending ";;" gives at least three fields, so asFields(2) always exists: "i;f;Name"
			' becomes "i","f","Name","","" and is kept, while "i;f" becomes "i","f","","" and is
			' skipped. Empty settings give one empty record, which is skipped too.
			asFields = Split(sRecord & ";;", ";")
			If Trim(asFields(2)) <> "" Then
				' Added in step with the combo item, so combo index n is record n.
				m_cRecords.Add(asFields)
				cboPodcastDir.Items.Add(asFields(2))
			End If
		Next
		' With no records nothing is selected, and OK then stops at its first check.
		If cboPodcastDir.Items.Count > 0 Then cboPodcastDir.SelectedIndex = 0

		ucPicBtnOK.FontName = LANGUAGE.CurrentFont
		ucPicBtnOK.Caption = TRANSLATION.text(11240, "")
		SetButtonProperties(ucPicBtnOK, 1000)
		ucPicBtnCancel.FontName = LANGUAGE.CurrentFont
		ucPicBtnCancel.Caption = TRANSLATION.text(10522, "")
		SetButtonProperties(ucPicBtnCancel, 1000)
		' Lines Cancel's right edge up with the combo's right edge.
		ucPicBtnCancel.Left = cboPodcastDir.Left + cboPodcastDir.Width - ucPicBtnCancel.Width
	End Sub

	Private Sub frmRSSMasterTrack_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		UI.bRSSMasterTrackWindowVisible = False
		ucPicBtnOK.FreeMemory()
		ucPicBtnCancel.FreeMemory()
	End Sub

	Private Sub ucPicBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.Click
		' A directory and a title are needed; the missing one is named.
		If cboPodcastDir.SelectedIndex < 0 Then
			' No message here: a beep and focus on the combo.
			Beep()
			cboPodcastDir.Focus()
			Exit Sub
		End If
		If Trim(txtFileTitle.Text) = "" Then
			Beep()
			MsgBox(TRANSLATION.text(11220, ""), MsgBoxStyle.Exclamation, lblTitle.Text)
			txtFileTitle.Focus()
			Exit Sub
		End If
		' The selected index maps straight into m_cRecords because both lists were filled in the
		' same loop.
		mt_sPodcastInetDir = m_cRecords(cboPodcastDir.SelectedIndex)(0)
		mt_sPodcastRemoteDir = m_cRecords(cboPodcastDir.SelectedIndex)(1)
		mt_sPodcastComboText = m_cRecords(cboPodcastDir.SelectedIndex)(2)
		mt_sMasterTrackFileTitle = Trim(txtFileTitle.Text)
		mt_sMasterTrackFileDesc = Trim(txtFileDesc.Text)
		' The window stays open; the handler of this event closes it.
		RaiseEvent ButtonPressed(1)
	End Sub

	Private Sub ucPicBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.Click
		RaiseEvent ButtonPressed(0)
	End Sub

	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If
	End Sub

	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			' Moves the window by how far the mouse has gone from the press point, so the grabbed
			' point stays under the cursor: pressed at X 40, now at X 55, the window moves 15 to
			' the right. Width and height 0 are ignored because only Location is specified.
			Me.SetBounds(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y), 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
End Class
