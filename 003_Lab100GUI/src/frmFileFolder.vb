Option Strict Off
Option Explicit On

''' <summary>
''' Asks for one value (the fixed file length in minutes). LoadWindow(title, prompt, default,
''' type, top, left) fills it and, when a top or left is given, centres it on that screen point;
''' OK closes it and raises ButtonPressed with the typed text and the type it was opened with.
''' </summary>
Friend Class frmFileFolder
	Inherits System.Windows.Forms.Form

	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single
	Private m_lTargetType As Integer

	Public Event ButtonPressed(ByRef sTargetName As String, ByRef lTargetType As Integer)

	Public Sub LoadWindow(ByVal sTitle As String, ByVal sMessage As String, ByVal sTargetName As String, ByVal lTargetType As Integer, ByVal lTop As Integer, ByVal lLeft As Integer)
		m_lTargetType = lTargetType
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.Text = sTitle
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With
		With lblMessage
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.Text = sMessage
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			If UI.bRightToLeft Then .TextAlign = System.Drawing.ContentAlignment.TopRight
		End With
		txtTargetName.Text = sTargetName
		txtTargetName.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
		ucPicBtnOK.FontName = LANGUAGE.CurrentFont
		ucPicBtnOK.Caption = TRANSLATION.text(10621, "")
		SetButtonProperties(ucPicBtnOK, 1000)
		ucPicBtnOK.Left = (Me.ClientSize.Width - ucPicBtnOK.Width) \ 2
		' The point is the centre the window is wanted at; 0, 0 leaves the placing to the caller.
		If lTop <> 0 Or lLeft <> 0 Then
			Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
			Me.Location = New System.Drawing.Point(lLeft - Me.Width \ 2, lTop - Me.Height \ 2)
		End If
	End Sub

	Private Sub frmFileFolder_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		txtTargetName.Focus()
		txtTargetName.SelectAll()
	End Sub

	Private Sub frmFileFolder_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		ucPicBtnOK.FreeMemory()
	End Sub

	Private Sub txtTargetName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTargetName.KeyPress
		If Asc(eventArgs.KeyChar) = 13 Then
			eventArgs.Handled = True
			ucPicBtnOK_Click(ucPicBtnOK, Nothing)
		End If
	End Sub

	Private Sub ucPicBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.Click
		Dim sTargetName As String = Trim(txtTargetName.Text)
		' An empty value is not taken.
		If sTargetName = "" Then
			Beep()
			Exit Sub
		End If
		Me.Close()
		RaiseEvent ButtonPressed(sTargetName, m_lTargetType)
	End Sub

	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If
	End Sub

	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			Me.SetBounds(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y), 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
End Class
