' Builds a read-only text block from modLicense and the licence counts and shows it under a
' coloured, draggable title bar. Load assembles the text once, and OK closes the form. No value is
' written back.
Option Strict Off
Option Explicit On

''' <summary>
''' Shows the licence that the program holds (opened from the About window): the licence user
''' and the number of clients, MSUs, STS and hybrid clients the accepted licences allow. It only
''' reads what modLicense has taken in; nothing here changes a licence.
''' </summary>
Friend Class frmLicense
	Inherits System.Windows.Forms.Form

	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	''' <summary>
	''' The text is built in a StringBuilder as labelled lines joined by CRLF, and is then given to
	''' lblLicense in one assignment.
	''' </summary>
	Private Sub frmLicense_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' The separator falls back to ":" when the translation has no text, and it is followed by
		' one space, as in "Clients: 25".
		Dim sColon As String = TRANSLATION.text(10506, ":") & " "
		Dim sb As New System.Text.StringBuilder

		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.Text = TRANSLATION.text(10764, "")
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With

		' The product line is fixed as "Lab 100"; the user line is followed by a blank line that
		' sets it apart from the counts.
		sb.Append(TRANSLATION.text(10765, "") & sColon & "Lab 100" & vbCrLf)
		sb.Append(TRANSLATION.text(10766, "") & sColon & modLicense.UserName & vbCrLf & vbCrLf)
		' Without a licence, the counts are replaced by the single line from text 11332. The STS
		' and hybrid lines appear only when their mode flag is set.
		If modLicense.hasLicense Then
			sb.Append(TRANSLATION.text(10681, "") & sColon & nMaxClients & vbCrLf)
			sb.Append(TRANSLATION.text(10614, "") & sColon & nMaxMSU & vbCrLf)
			If bSTSMode Then sb.Append("STS" & sColon & nMaxClientsSTS & vbCrLf)
			If bHybridMode Then sb.Append("Hybrid" & sColon & nMaxClientsHybrid & vbCrLf)
		Else
			sb.Append(TRANSLATION.text(11332, "") & vbCrLf)
		End If
		With lblLicense
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.Text = sb.ToString()
			If UI.bRightToLeft Then .TextAlign = System.Drawing.ContentAlignment.TopRight
		End With

		ucPicBtnOK.FontName = LANGUAGE.CurrentFont
		ucPicBtnOK.Caption = TRANSLATION.text(10621, "")
		SetButtonProperties(ucPicBtnOK, 1000)
		' OK is centred in the client area by integer division, so an odd leftover pixel goes to
		' the right side.
		ucPicBtnOK.Left = (Me.ClientSize.Width - ucPicBtnOK.Width) \ 2
	End Sub

	Private Sub frmLicense_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		ucPicBtnOK.FreeMemory()
	End Sub

	''' <summary>
	''' Unlike the input boxes, this form closes itself when OK is clicked.
	''' </summary>
	Private Sub ucPicBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.Click
		Me.Close()
	End Sub

	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If
	End Sub

	''' <summary>
	''' Moves the form by the cursor's distance from the point grabbed in MouseDown, and only while
	''' the window is in the normal state.
	''' </summary>
	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left And Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			Me.SetBounds(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y), 0, 0, System.Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
End Class
