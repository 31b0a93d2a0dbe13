Option Strict Off
Option Explicit On

''' <summary>
''' The advanced options of an activity: free mode, feedback sound, master track, student
''' tracks and how student tracks are mixed. From the settings window (bCalledFromMySetting) the
''' caller fills the my_ fields and copies them back in its ButtonPressed handler; from a method
''' window the options are those of the active session, and OK writes them to the session and
''' the system manager. lLeft, lTop and lWidth place the window (a width of 0 keeps its own).
''' OK raises ButtonPressed(0) and Cancel ButtonPressed(1), after the window has closed itself;
''' Cancel leaves the my_ fields as they were.
''' </summary>
Friend Class frmMethodControls
	Inherits System.Windows.Forms.Form

	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	Public Event ButtonPressed(ByRef buttonID As Short)

	Public bCalledFromMySetting As Boolean
	Public sActivityName As String
	Public lActivityType As Integer
	Public lLeft As Integer
	Public lTop As Integer
	Public lWidth As Integer

	Public my_bFreeModePossible As Boolean
	Public my_bFeedbackSound As Boolean
	Public my_bRecordMasterTrack As Boolean
	Public my_bRecordStudentTrack As Boolean
	Public my_lMixSave As Short

	Private m_bFeedbackSoundAllowed As Boolean = True

	''' <summary>False greys out the feedback sound option and switches it off.</summary>
	Public Sub SetFeedbackSoundOnOff(ByVal bOn As Boolean)
		m_bFeedbackSoundAllowed = bOn
	End Sub

	Public Sub LoadWindow()
		Dim oSes As clsSession

		If Not bCalledFromMySetting Then
			oSes = UI.ActiveSession
			If Not oSes Is Nothing Then
				my_bFreeModePossible = oSes.bFreeModePossible
				my_bFeedbackSound = oSes.bFeedbackSound
				my_bRecordMasterTrack = oSes.bRecordMasterTrack
				my_bRecordStudentTrack = oSes.bRecordStudentTrack
				my_lMixSave = oSes.lMixSave
				If sActivityName = "" Then sActivityName = oSes.sSessionMethod
			End If
		ElseIf lActivityType = 2009 Or lActivityType = 2004 Then
			' The same two activities that the method window runs without feedback sound.
			m_bFeedbackSoundAllowed = False
		End If

		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		If lWidth > 0 Then Me.Width = lWidth
		With lblTitle
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style)
			If Trim(sActivityName) = "" Then
				.Text = TRANSLATION.text(10714, "")
			Else
				.Text = sActivityName
			End If
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.ClientSize.Width
		End With

		chkFreeModePossible.Text = TRANSLATION.text(10573, "")
		chkFeedbackSound.Text = TRANSLATION.text(10670, "")
		chkRecordMasterTrack.Text = TRANSLATION.text(10641, "")
		chkRecordStudentTrack.Text = TRANSLATION.text(10642, "")
		lblMixSave.Text = TRANSLATION.text(11181, "")
		optMixSave0.Text = TRANSLATION.text(10681, "")
		optMixSave1.Text = TRANSLATION.text(11182, "")
		optMixSave2.Text = TRANSLATION.text(10604, "") & " / " & TRANSLATION.text(10681, "")
		For Each c As System.Windows.Forms.Control In New System.Windows.Forms.Control() {chkFreeModePossible, chkFeedbackSound, chkRecordMasterTrack, chkRecordStudentTrack, lblMixSave, optMixSave0, optMixSave1, optMixSave2}
			c.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, c.Font.Size, c.Font.Style)
			c.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			c.Width = Me.ClientSize.Width - c.Left - 4
		Next

		chkFreeModePossible.Checked = my_bFreeModePossible
		chkFeedbackSound.Checked = my_bFeedbackSound And m_bFeedbackSoundAllowed
		chkFeedbackSound.Enabled = m_bFeedbackSoundAllowed
		chkRecordMasterTrack.Checked = my_bRecordMasterTrack
		chkRecordStudentTrack.Checked = my_bRecordStudentTrack
		Select Case my_lMixSave
			Case 0 : optMixSave0.Checked = True
			Case 2 : optMixSave2.Checked = True
			Case Else : optMixSave1.Checked = True
		End Select

		ucPicBtnOK.FontName = LANGUAGE.CurrentFont
		ucPicBtnOK.Caption = TRANSLATION.text(10621, "")
		SetButtonProperties(ucPicBtnOK, 1000)
		ucPicBtnCancel.FontName = LANGUAGE.CurrentFont
		ucPicBtnCancel.Caption = TRANSLATION.text(10522, "")
		SetButtonProperties(ucPicBtnCancel, 1000)
		ucPicBtnCancel.Left = Me.ClientSize.Width - ucPicBtnCancel.Width - 8

		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Location = New System.Drawing.Point(lLeft, lTop)
	End Sub

	Private Sub frmMethodControls_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		ucPicBtnOK.FreeMemory()
		ucPicBtnCancel.FreeMemory()
	End Sub

	Private Sub ucPicBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnOK.Click
		Dim oSes As clsSession
		Dim lRetVal As Integer

		my_bFreeModePossible = chkFreeModePossible.Checked
		my_bFeedbackSound = chkFeedbackSound.Checked
		my_bRecordMasterTrack = chkRecordMasterTrack.Checked
		my_bRecordStudentTrack = chkRecordStudentTrack.Checked
		If optMixSave0.Checked Then
			my_lMixSave = 0
		ElseIf optMixSave2.Checked Then
			my_lMixSave = 2
		Else
			my_lMixSave = 1
		End If

		If Not bCalledFromMySetting Then
			oSes = UI.ActiveSession
			If Not oSes Is Nothing Then
				With oSes
					.bFreeModePossible = my_bFreeModePossible
					.bFeedbackSound = my_bFeedbackSound
					.bRecordMasterTrack = my_bRecordMasterTrack
					.bRecordStudentTrack = my_bRecordStudentTrack
					.lMixSave = my_lMixSave
					' Sent as the session's options are sent when it is created.
					lRetVal = modSystemManager.sm_Set_Record_Options(.lSessionID, IIf(.bRecordMasterTrack, 1, 0), IIf(.bRecordStudentTrack, 1, 0), .lMixSave)
					If lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "sm_Set_Record_Options(" & .lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")
					lRetVal = modSystemManager.smSetSideTone(.lSessionID, .bFeedbackSound)
					If lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetSideTone(" & .lSessionID & "," & CInt(.bFeedbackSound) & ")" & ERR_CANNOT_CONTINUE, False, "")
				End With
			End If
		End If

		Me.Close()
		RaiseEvent ButtonPressed(0)
	End Sub

	Private Sub ucPicBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCancel.Click
		Me.Close()
		RaiseEvent ButtonPressed(1)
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
