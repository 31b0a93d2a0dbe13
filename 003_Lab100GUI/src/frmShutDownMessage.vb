' Shows the lab exit dialog, where the user chooses whether the UAPs stay on or are powered off,
' or chooses to switch user, and reports the choice through the ButtonPressed event (0 for OK, 1
' for Cancel, 2 for switch user). Load reads the saved ExitMode from the ini settings, along with
' the application version and operating mode, to preselect or lock the radio buttons, then lays
' out the controls top to bottom in pixels and sizes the form from the last button. The OK handler
' writes the choice back to the ini file. When power off is chosen and any group member is in
' self-access, it first asks for confirmation through a nested modal message form. UAPsPowerOnOff
' re-reads that stored setting and sends the power and audio commands, so the choice must be saved
' before it is called.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmShutDownMessage
	Inherits System.Windows.Forms.Form
	
	'Position and dimension constants
	Dim MOVE_OFFSET_X As Single
	Dim MOVE_OFFSET_Y As Single
	Const CONTROL_OFFSET As Short = 150 'Distance in TWIPS between 2 controls
	Const LABEL_HEIGHT As Short = 400
	''' <summary>
	''' Return code of the last external call in UAPsPowerOnOff; a nonzero result from the sm calls
	''' opens the error window.
	''' </summary>
	Dim m_lRetVal As Integer
	
	Private WithEvents fSimpleMessage As frmSimpleMessage
	''' <summary>
	''' Set by fSimpleMessage_ButtonPressed while the nested dialog is modal, and read by askWhenSA
	''' after ShowDialog returns.
	''' </summary>
	Private m_bOKButtonPressed As Boolean
	
	Public Event ButtonPressed(ByRef iButtonID As Short)
	
	''' <summary>
	''' Receives 1 when the UAPs are kept on and 0 when they are powered off, and only when mixer
	''' control is enabled.
	''' </summary>
	Private Declare Function SetPlayLineInMute Lib "mixer.dll" (ByVal lPlayLineInMute As Integer) As Integer
	
	Private Sub frmShutDownMessage_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		' txtFocus takes the keyboard focus so that Return and Esc reach txtFocus_KeyPress and are
		' mapped to the buttons.
		If txtFocus.Enabled Then txtFocus.Focus()
	End Sub
	
	Private Sub frmShutDownMessage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim lUAPAction As Integer
		Dim sUAPPower As String
		Dim bRetVal As Boolean

		'check if the lab was set to exit with UAP ON or OFF
		If GetStringValueFromIniFile("Lab\Lab100\Settings", "ExitMode", sUAPPower, True) Then
			If sUAPPower = "UAPsON" Then
				bRetVal = True
			Else
				bRetVal = False
			End If
		Else
			bRetVal = False
		End If
		
		'Set form position
		With lblTitle
            Me.lblTitle.Text = "Lab 100"
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
            .ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = ColorTranslator.FromOle(RGB(213, 43, 30))
		End With
		
		'Set form position
		With lblMessageText
			.Top = lblTitle.Top + lblTitle.Height + 20
			.Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
            .ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
            .Text = TRANSLATION.text(10835, "")
		End With
		
		' Version 2.100 forces the ON option, locks both options and hides the frame; the OK
		' button is then placed under the message text instead.
		If CU.AppVersion = "2.100" Then
			optUAPPower(1).Checked = True
			optUAPPower(0).Enabled = False
			optUAPPower(1).Enabled = False
			lblWhenExiting.Enabled = False
			picUAPPower.Visible = False
		Else
			If bRetVal Then
				optUAPPower(1).Checked = True
			Else
				optUAPPower(0).Checked = True
			End If
		End If
		
		' The operating mode overrides the version branch: modes 1 and 5 force ON and lock the
		' choice, and mode 0 reapplies the saved choice and unlocks it. Any other mode keeps what
		' the version branch set.
		Select Case UI.lOperMode
			Case 1, 5
				optUAPPower(1).Checked = True
				optUAPPower(0).Enabled = False
				optUAPPower(1).Enabled = False
				lblWhenExiting.Enabled = False
			Case 0
				If bRetVal Then
					optUAPPower(1).Checked = True
				Else
					optUAPPower(0).Checked = True
				End If
				optUAPPower(0).Enabled = True
				optUAPPower(1).Enabled = True
				lblWhenExiting.Enabled = True
		End Select
		
		With picUAPPower
            .BackColor = ColorTranslator.FromOle(RGB(167, 174, 179))
            .BackColor = ColorTranslator.FromOle(RGB(160, 170, 185))
            .Left = lblMessageText.Left + 2
            .Top = lblMessageText.Top + lblMessageText.Height + 10
            .BorderStyle = BorderStyle.Fixed3D
		End With
		
		With lblWhenExiting
			.Top = 10
			.Left = 10
			.Height = 27
			.Width = picUAPPower.Width - 30
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
            .ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
            .Text = TRANSLATION.text(10743, "")
            .BackColor = Color.Transparent
        End With

		With optUAPPower(0)
			.Top = lblWhenExiting.Top + lblWhenExiting.Height + 10
			.Left = 10
			.BackColor = picUAPPower.BackColor
            .Text = TRANSLATION.text(10744, "")
			.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
			.Font = New Font(.Font.Name, .Font.Size, FontStyle.Bold)
			.Height = 27
		End With


		With optUAPPower(1)
			.Top = optUAPPower(0).Top + optUAPPower(0).Height + 10
			.Left = optUAPPower(0).Left
			.BackColor = picUAPPower.BackColor
            .Text = TRANSLATION.text(10745, "")
			.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
			.Font = New Font(.Font, FontStyle.Bold)
			.Height = 27
		End With
		
		'switch user radio button
		With optSwitchUser
			' Switch user is offered only when login is enabled; the OK handler acts on it only if
			' it is enabled and checked.
			.Visible = UI.bLoginEnabled
			.Top = optUAPPower(1).Top + optUAPPower(1).Height + 10
			.Left = optUAPPower(0).Left
			.BackColor = picUAPPower.BackColor
            .Text = TRANSLATION.text(11287, "")
			.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
			.Font = New Font(.Font.Name, optUAPPower(1).Font.Size, FontStyle.Bold)
			.Height = 27
		End With
		
		'Size the frame
		With picUAPPower
			' The height always reserves the switch-user row, even when it is hidden. For example,
			' opt(1) at top 84 with height 27, plus 27 for switch user and 20 of margin, gives
			' 158.
			.Height = optUAPPower(1).Top + optUAPPower(1).Height + optSwitchUser.Height + 20
		End With
		
		
		SetButtonProperties(ucPicBtnOK, 1500)
		With ucPicBtnOK
            If CU.AppVersion = "2.100" Then
                .Top = (lblMessageText.Top + lblMessageText.Height) + 20
            Else
                .Top = (picUAPPower.Top + picUAPPower.Height) + 20
            End If
            .Left = 10
            .Caption = TRANSLATION.text(10621, "") '"Ok"
            .FontName = LANGUAGE.CurrentFont
		End With
		
		
		
		SetButtonProperties(ucPicBtnCancel, 1500)
		With ucPicBtnCancel
            .Top = ucPicBtnOK.Top
            .Caption = TRANSLATION.text(10522, "") '"Cancel"
            .FontName = LANGUAGE.CurrentFont
            .Left = ucPicBtnOK.Left + ucPicBtnOK.Width + 10
		End With
		
		
		Me.BackColor = ColorTranslator.FromOle(RGB(167, 174, 179))
		
		
		'Set form dimensions
		Me.Width = ucPicBtnCancel.Left + ucPicBtnCancel.Width + 10
		' The form is sized so the Cancel button, the last laid-out control, ends 10 px from the
		' right edge and 20 px from the bottom.
		Me.Height = ucPicBtnCancel.Top + ucPicBtnCancel.Height + 20
		lblTitle.Width = Me.Width
		' The frame and the message label span from the OK button's left edge to 10 px short of
		' Cancel's right edge.
		picUAPPower.Width = ucPicBtnCancel.Left + ucPicBtnCancel.Width - ucPicBtnOK.Left - 10
		lblMessageText.Width = picUAPPower.Width
	End Sub
	
	''' <summary>
	''' Arguments are in twips and divided by 15 to get pixels, so 3000 becomes 200 px; askWhenSA
	''' computes its positions in twips for this reason.
	''' </summary>
	Public Sub SetWinPosition(ByRef lPosLeft As Integer, ByRef lPosTop As Integer)
		Me.Left = lPosLeft / 15
		Me.Top = lPosTop / 15
	End Sub
	
	Private Sub frmShutDownMessage_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
		
		SetButtonHilit(lblTitle)
	End Sub
	
	Private Sub frmShutDownMessage_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' Cancel is written back unchanged, so closing is never blocked; the buttons only release
		' their resources here.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		With Me
			ucPicBtnOK.FreeMemory()
			ucPicBtnCancel.FreeMemory()
		End With
		
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub fSimpleMessage_ButtonPressed(ByRef iButtonID As Short) Handles fSimpleMessage.ButtonPressed
		' Button 0 of the simple message counts as confirmation, and any other button counts as a
		' refusal.
		If iButtonID = 0 Then
			m_bOKButtonPressed = True
		Else
			m_bOKButtonPressed = False
		End If
		
		' Closing the nested form ends its ShowDialog call, so askWhenSA continues and reads
		' m_bOKButtonPressed.
		fSimpleMessage.Close()
	End Sub
	
	Private Sub txtFocus_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFocus.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' The Return character code equals Keys.Return. OK is triggered only if it is visible, and
		' the GoTo skips the Esc check.
		If KeyAscii = System.Windows.Forms.Keys.Return Then 'Return key
			If ucPicBtnOK.Visible Then
				ucPicBtnOK_Click(ucPicBtnOK, Nothing)
				GoTo EventExitSub
			End If
		End If
		
		' When Cancel is hidden, Esc falls back to OK.
		If KeyAscii = System.Windows.Forms.Keys.Escape Then 'Esc key
			If ucPicBtnCancel.Visible Then
				ucPicBtnCancel_Click(ucPicBtnCancel, Nothing)
			Else
				ucPicBtnOK_Click(ucPicBtnOK, Nothing)
			End If
		End If
		
		
EventExitSub: 
		' KeyAscii is not changed here, so the character is written back as received and the event
		' is not marked handled.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub ucPicBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.Click
		RaiseEvent ButtonPressed(1)
	End Sub
	
	Private Sub ucPicBtnCancel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.MouseMove
		SetButtonHilit(ucPicBtnCancel)
	End Sub
	
	Private Function askWhenSA() As Boolean
		Dim lPosLeft As Integer
		Dim lPosTop As Integer
		
		fSimpleMessage = New frmSimpleMessage
		
		' Centers the message over this form in twips. For example, Left 100, Width 300 and
		' message width 200 give 1500 + 2250 - 1500 = 2250 twips, which is 150 px.
		lPosLeft = (15 * Me.Left) + (15 * Me.Width / 2) - (15 * fSimpleMessage.Width / 2)
		lPosTop = (15 * Me.Top) + ((15 * Me.Height) / 2) - (15 * fSimpleMessage.Height / 2)
		With fSimpleMessage
            .SetMessage(TRANSLATION.text(10865, ""), "")
			
			.SetWinPosition(lPosLeft, lPosTop)
			
			If UI.bRightToLeft Then
				.RightToLeft = System.Windows.Forms.RightToLeft.Yes
				.RightToLeftLayout = True
			Else
				.RightToLeft = System.Windows.Forms.RightToLeft.No
				.RightToLeftLayout = False
			End If
			
			
			' Runs modally with frmDigiLab as owner, blocking until a button in the message closes
			' it.
			fSimpleMessage.ShowDialog(frmDigiLab)
		End With
		
		fSimpleMessage.Dispose()
		fSimpleMessage = Nothing
		askWhenSA = m_bOKButtonPressed
	End Function
	
	Private Sub ucPicBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.Click
		Dim bOKexit As Boolean
		Dim Student As clsStudent
		Dim bSAselected As Boolean
		Dim sUAPPower As String
		Dim UAPStatus As Integer
		
		bOKexit = True
		
		' Switch user skips both the power choice and the ini write.
		If optSwitchUser.Enabled And optSwitchUser.Checked Then
			RaiseEvent ButtonPressed(2)
			Exit Sub
		End If
		
		
		'store the status (ON or OFF) of the UAPs before leaving the lab
		If optUAPPower(0).Enabled And optUAPPower(1).Enabled Then
			If optUAPPower(0).Checked Then
				bSAselected = False
				' One group member in self-access mode is enough to trigger the confirmation.
				For	Each Student In GROUP.cGroupMembers
					If Student.bSelfAccess Then
						bSAselected = True
					End If
				Next 
				
				'any student in self-access mode?
				If bSAselected Then
					bOKexit = askWhenSA
				Else
					bOKexit = True
				End If
				
				sUAPPower = "UAPsOFF"
			Else
				sUAPPower = "UAPsON"
			End If
			
			'if the user did not click "NO", remember lab powering choice
			If bOKexit Then
				SetValueToIniFile("Lab\Lab100\Settings", "ExitMode", sUAPPower, True)
			End If
		End If
		
		If bOKexit Then
			RaiseEvent ButtonPressed(0)
		End If
	End Sub
	
	Public Function UAPsPowerOnOff() As Boolean
		Dim sUAPPower As String
		Dim bRetVal As Boolean
		
		' Acts only for an operating mode other than 0 and a version other than 2.100; otherwise
		' it logs and returns False without sending anything.
		If UI.lOperMode <> 0 And CU.AppVersion <> "2.100" Then
			ChDir(My.Application.Info.DirectoryPath)
			
			'check if the lab was set to exit with UAP ON or OFF
			If GetStringValueFromIniFile("Lab\Lab100\Settings", "ExitMode", sUAPPower, True) Then
				If sUAPPower = "UAPsON" Then
					bRetVal = True
				Else
					bRetVal = False
				End If
			Else
				bRetVal = False
			End If
			
			If bRetVal Then
				'----Keep UAPs ON
				APPLOG.WriteLine("UAP power - Leaving UAPS ON")
				' A nonzero result shows an error window, but execution continues and the function
				' still returns True.
				m_lRetVal = smSetAllStudentAudioSource(-1)
				If m_lRetVal <> 0 Then
					frmDigiLab.ShowDLLErrorWindow((ERR_FUNC & "smSetAllStudentAudioSource(-1)") & ERR_CANNOT_CONTINUE, False, "")
				End If
				If UI.bMixerControl Then
					APPLOG.WriteLine("-> SetPlayLineInMute(1)")
					m_lRetVal = SetPlayLineInMute(1)
				Else
					APPLOG.WriteLine("Mixer control is disabled -> No line(1) muting")
				End If
			Else
				APPLOG.WriteLine("UAP power - Leaving UAPS OFF")
				APPLOG.WriteLine("-> smPowerOff()")
				m_lRetVal = smPowerOff()
				' Waits two seconds after the power-off call before the result is checked and the
				' mixer is touched.
				Sleep(2000)
				If m_lRetVal <> 0 Then
					frmDigiLab.ShowDLLErrorWindow((ERR_FUNC & "smPowerOff()") & ERR_CANNOT_CONTINUE, False, "")
				End If
				'make sure that instructor is no longer muted
				If UI.bMixerControl Then
					APPLOG.WriteLine("-> SetPlayLineInMute(0)")
					m_lRetVal = SetPlayLineInMute(0)
				Else
					APPLOG.WriteLine("Mixer control is disabled -> No line(0) muting")
				End If
			End If
		Else
			APPLOG.WriteLine("UAP power (Not verified) - Leaving UAPS OFF")
			bRetVal = False
		End If
		
		UAPsPowerOnOff = bRetVal
	End Function
	
	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		Dim Button As Short = eventArgs.Button \ &H100000
		' Pixels are converted to twips so they can be compared with the stored offsets.
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = X
			MOVE_OFFSET_Y = Y
		End If
	End Sub
	
	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = 15 * eventArgs.X
		Dim Y As Single = 15 * eventArgs.Y
		
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
				' Moves the form by the drag distance converted back to pixels; the zero size is
				' ignored because only X and Y are specified. For example, an offset of 300 twips
				' and a current X of 450 moves the form 10 px right.
				Me.SetBounds((Me.Left + ((X - MOVE_OFFSET_X) / 15)), (Me.Top + ((Y - MOVE_OFFSET_Y) / 15)), 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
			End If
		End If
	End Sub
	
	Private Sub SetButtonHilit(ByRef cHilitControl As System.Windows.Forms.Control)
		' Every highlight is cleared first so that at most one button shows it. The title label
		' matches no case, so moving over the form clears all highlights.
		Call UnhilitControls()
		
		Select Case cHilitControl.Name
			Case "ucPicBtnOK"
				ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
			Case "ucPicBtnCancel"
				ucPicBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
		End Select
		
	End Sub
	
	Public Sub UnhilitControls()
		' Image 0 of imgBtn1500 is the normal face and image 1 is the highlighted face used by
		' SetButtonHilit.
		ucPicBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
		ucPicBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
	End Sub
	
	Private Sub ucPicBtnOK_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.MouseMove
		SetButtonHilit(ucPicBtnOK)
	End Sub
	
	''' <summary>
	''' This handler and the EventArgs one above are both attached to MouseMove; the highlighting
	''' comes from the other one.
	''' </summary>
	Private Sub ucPicBtnOK_MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucPicBtnOK.MouseMove
		
	End Sub
	
	Private Sub ucPicBtnCancel_MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucPicBtnCancel.MouseMove
		
	End Sub
End Class
