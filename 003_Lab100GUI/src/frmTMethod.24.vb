' Keeps the method form's buttons, combo boxes and panels in step with the session object's
' activity type and session state. UpdateSessionStateControls first refreshes activity-specific
' buttons by activity type, or recomputes the file-options Tag through SetFileButtonState. It then
' enables or disables controls by session state, sets the file-options button from that Tag and
' the source-control window collection, and finishes with UpdateEditButton. UpdateOtherControls
' shows or hides the session call, mix and program source controls, depending on whether the
' active tab has session members, and resets the session when it has none.
Imports Lab100_GUI.clsUtility
Imports Lab100_GUI.modControlArrays
Imports System.Drawing
Imports Lab100_GUI.lpp
Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

	''' <summary>
	''' bSkipFileButtons becomes True only for activity 2013, after SetQUIZState(4); then the source
	''' combo is left untouched in every session state below.
	''' </summary>
	Private Sub UpdateSessionStateControls()
		Dim bSkipFileButtons As Boolean
		' Activities 2010, 2021 and 2022 redraw all seven picAP buttons using each button's own
		' Tag, and 2020 does so only when m_sGEPTCode is non-empty. Only Case Else calls
		' SetFileButtonState, so for these listed types the file-options Tag keeps its previous
		' value.
		Select Case m_oSes.ActivityType
			Case Is = 2013
				SetQUIZState(4)
				bSkipFileButtons = True
			Case Is = 2010
				UpdateActivityButton(picAPOnOff, picAPOnOff.Tag, False)
				UpdateActivityButton(picAPSample, picAPSample.Tag, False)
				UpdateActivityButton(picAPRecord, picAPRecord.Tag, False)
				UpdateActivityButton(picAPReplay, picAPReplay.Tag, False)
				UpdateActivityButton(picAPStart, picAPStart.Tag, False)
				UpdateActivityButton(picAPStop, picAPStop.Tag, False)
				UpdateActivityButton(picAPCollect, picAPCollect.Tag, False)
				bSkipFileButtons = False
			Case Is = 2020
				If Len(m_sGEPTCode) > 0 Then
					UpdateActivityButton(picAPOnOff, picAPOnOff.Tag, False)
					UpdateActivityButton(picAPSample, picAPSample.Tag, False)
					UpdateActivityButton(picAPRecord, picAPRecord.Tag, False)
					UpdateActivityButton(picAPReplay, picAPReplay.Tag, False)
					UpdateActivityButton(picAPStart, picAPStart.Tag, False)
					UpdateActivityButton(picAPStop, picAPStop.Tag, False)
					UpdateActivityButton(picAPCollect, picAPCollect.Tag, False)
				End If
				bSkipFileButtons = False

			Case Is = 2021
				UpdateActivityButton(picAPOnOff, picAPOnOff.Tag, False)
				UpdateActivityButton(picAPSample, picAPSample.Tag, False)
				UpdateActivityButton(picAPRecord, picAPRecord.Tag, False)
				UpdateActivityButton(picAPReplay, picAPReplay.Tag, False)
				UpdateActivityButton(picAPStart, picAPStart.Tag, False)
				UpdateActivityButton(picAPStop, picAPStop.Tag, False)
				UpdateActivityButton(picAPCollect, picAPCollect.Tag, False)

				bSkipFileButtons = False

			Case Is = 2022
				UpdateActivityButton(picAPOnOff, picAPOnOff.Tag, False)
				UpdateActivityButton(picAPSample, picAPSample.Tag, False)
				UpdateActivityButton(picAPRecord, picAPRecord.Tag, False)
				UpdateActivityButton(picAPReplay, picAPReplay.Tag, False)
				UpdateActivityButton(picAPStart, picAPStart.Tag, False)
				UpdateActivityButton(picAPStop, picAPStop.Tag, False)
				UpdateActivityButton(picAPCollect, picAPCollect.Tag, False)

				bSkipFileButtons = False

			Case Else
				bSkipFileButtons = False
				SetFileButtonState()
		End Select


		' Only states 0, 2 and 1 are handled; any other value leaves these controls as they were.
		' State 1 disables the most, including chkLongDistance and the source combo.
		Select Case m_oSes.SessionState
			Case Is = 0
				' Activity 2018 keeps its own lblStart caption in every state.
				If m_oSes.ActivityType <> 2018 Then
					lblStart.Text = TRANSLATION.text(10674, "")
				End If
				ucBtnExitSession.Enabled = True
				ucBtnSelectStudents.Enabled = True
				ucBtnAllStudents.Enabled = True
				chkLongDistance.Enabled = True
				' Advanced is enabled only when a session method is set and enableAdvancedButton
				' accepts the activity type; PC control is disabled in both branches.
				If (m_oSes.sSessionMethod = vbNullString) Or (Not enableAdvancedButton(m_oSes.ActivityType)) Then
					ucBtnAdvanced.Enabled = False
					ucBtnPCControl.Enabled = False
				Else
					ucBtnAdvanced.Enabled = True
					ucBtnPCControl.Enabled = False
				End If

				If picCommonControls.Visible Then
					UpdateActivityButton(picEnd, 3, False)
					UpdateActivityButton(picStart, 0, False)
					If (m_oSes.ActivityType = 2016) Or (m_oSes.ActivityType = 2017) Then
						UpdateActivityButton(picPause, 3, False)
						trvSTS.Enabled = True
					Else
						UpdateActivityButton(picPause, 3, False)
					End If
					' Replay takes its stored Tag as its state only when replay is possible,
					' otherwise state 3.
					If m_oSes.bReplayPossible Then
						UpdateActivityButton(picReplay, picReplay.Tag, False)
					Else
						UpdateActivityButton(picReplay, 3, False)
					End If
					UpdateFreeLockButtons(True)
				End If
				EnableComboControls(txtActivityCombo, True)

				If bSkipFileButtons Then
					Exit Select
				End If
				' For activity 2020 the source combo is not re-enabled in state 0, although states
				' 2 and 1 still set it.
				If m_oSes.ActivityType = 2020 Then
					Exit Select

				End If
				EnableComboControls(txtSourceCombo, True)

			' Unlike state 1, state 2 keeps chkLongDistance and the source combo enabled and gives
			' Pause state 2 for activities other than 2016 and 2017.
			Case Is = 2
				If m_oSes.ActivityType <> 2018 Then
					lblStart.Text = TRANSLATION.text(10545, "")
				End If
				ucBtnExitSession.Enabled = False
				ucBtnSelectStudents.Enabled = False
				ucBtnAllStudents.Enabled = False
				ucBtnAdvanced.Enabled = False
				chkLongDistance.Enabled = True

				If picCommonControls.Visible Then
					UpdateActivityButton(picEnd, 0, False)
					UpdateActivityButton(picStart, 0, False)
					If m_oSes.ActivityType = 2016 Or m_oSes.ActivityType = 2017 Then
						UpdateActivityButton(picPause, 3, False)
					Else
						UpdateActivityButton(picPause, 2, False)
					End If
					UpdateActivityButton(picReplay, 3, False)
					UpdateFreeLockButtons(False)
				End If
				EnableComboControls(txtActivityCombo, False)

				If bSkipFileButtons Then
					Exit Select
				End If

				EnableComboControls(txtSourceCombo, True)

			Case Is = 1
				If m_oSes.ActivityType <> 2018 Then
					lblStart.Text = TRANSLATION.text(10676, "")
				End If
				ucBtnExitSession.Enabled = False
				ucBtnSelectStudents.Enabled = False
				ucBtnAllStudents.Enabled = False
				ucBtnAdvanced.Enabled = False
				chkLongDistance.Enabled = False
				If picCommonControls.Visible Then
					UpdateActivityButton(picEnd, 0, False)
					UpdateActivityButton(picStart, 2, False)
					UpdateFreeLockButtons(False)
					If m_oSes.ActivityType = 2016 Or m_oSes.ActivityType = 2017 Then
						UpdateActivityButton(picPause, 3, False)
						trvSTS.Enabled = False
					Else
						UpdateActivityButton(picPause, 0, False)
					End If

					UpdateActivityButton(picReplay, 3, False)
				End If
				EnableComboControls(txtActivityCombo, False)
				If bSkipFileButtons Then
					Exit Select
				End If
				EnableComboControls(txtSourceCombo, False)
		End Select

		' Tag 3 is the value SetFileButtonState writes when file controls are not possible. If
		' this form's ID is in UI.cSourceControlWindows, the local button is disabled either way
		' and that window's EnableFileButton gets the opposite of "Tag is 3"; otherwise the local
		' button is enabled.
		If ucBtnFileOptions.Visible Then
			If Val(ucBtnFileOptions.Tag) = 3 Then
				If KeyExistsInCollection(m_ID, UI.cSourceControlWindows, m_lErrCode) Then
					ucBtnFileOptions.Enabled = False
					UI.cSourceControlWindows.Item(CStr(m_ID)).EnableFileButton = False
				Else
					ucBtnFileOptions.Enabled = True
				End If
			Else
				If KeyExistsInCollection(m_ID, UI.cSourceControlWindows, m_lErrCode) Then
					ucBtnFileOptions.Enabled = False
					UI.cSourceControlWindows.Item(CStr(m_ID)).EnableFileButton = True
				Else
					ucBtnFileOptions.Enabled = True
				End If
			End If
		End If
		'call enable/disable edit and mix button
		UpdateEditButton()


	End Sub

	''' <summary>
	''' Edit and Mix are enabled only in state 1 with master-track recording on, or with
	''' student-track recording on and lMixSave equal to 2. For example, state 1 with only student
	''' recording and lMixSave 1 disables both.
	''' </summary>
	Private Sub UpdateEditButton()
		If m_oSes.SessionState = 1 Then
			If m_oSes.bRecordMasterTrack Or (m_oSes.bRecordStudentTrack And m_oSes.lMixSave = 2) Then
				ucBtnEdit.Enabled = True
				ucBtnMix.Enabled = True
			Else
				ucBtnEdit.Enabled = False
				ucBtnMix.Enabled = False
			End If
		Else
			ucBtnEdit.Enabled = False
			ucBtnMix.Enabled = False
		End If
	End Sub

	''' <summary>
	''' The Tag becomes 0 only when the button is visible, the state is 0 or 2, and
	''' IsFileControlsPossible returns True; every other path writes 3, which
	''' UpdateSessionStateControls reads back with Val.
	''' </summary>
	Private Sub SetFileButtonState()

		If ucBtnFileOptions.Visible Then

			If m_oSes.SessionState = 0 Or m_oSes.SessionState = 2 Then
				If IsFileControlsPossible() Then
					ucBtnFileOptions.Tag = CShort(0)
				Else
					ucBtnFileOptions.Tag = CShort(3)
				End If

			Else
				ucBtnFileOptions.Tag = CShort(3)
			End If
		Else
			ucBtnFileOptions.Tag = CShort(3)
		End If
	End Sub

	''' <summary>
	''' The function returns its default False when there is no active tab or the source name is
	''' neither of the two listed names.
	''' </summary>
	Private Function IsFileControlsPossible() As Boolean
		If UI.sActiveTab = vbNullString Then
			Exit Function
		End If
		Select Case m_oSes.ProgSourceName
			Case Is = "ProgramSource_MEDIA_FILE"
				IsFileControlsPossible = True
			Case Is = "ProgramSource_ELICE_MEDIA"
				IsFileControlsPossible = True
		End Select

	End Function

	''' <summary>
	''' bShowMixButton is passed as Object and converted with CBool, so it must hold a value
	''' convertible to Boolean.
	''' </summary>
	Private Sub UpdateOtherControls(ByVal bShowMixButton As Object)
		Dim lCurrentTabID As Integer
		Dim bShowSessionCall As Boolean

		' The active tab string is converted implicitly to an Integer ID, so it is expected to
		' hold a number.
		lCurrentTabID = UI.sActiveTab
		If GetSessionMembersCount(lCurrentTabID, False) > 0 Then
			bShowSessionCall = True

			ucBtnSessionCall.Visible = True
			ucBtnMix.Visible = CBool(bShowMixButton)

			ucBtnMix.Enabled = True
			ucBtnSessionCall.Enabled = True
		Else
			ucBtnSessionCall.Visible = False
			ucBtnMix.Visible = False
			' With no members the session is reset, and clearing sSessionMethod makes the next
			' test hide the program source panel.
			m_oSes.ActivityType = 0
			SetAllStudentsStateToNormal()
			m_oSes.sSessionMethod = vbNullString
			txtActivityCombo.Text = vbNullString
		End If

		' The program source panel is shown only when there are members and a method is set.
		' Otherwise every activity panel is hidden, both buttons call FreeMemory, and the status
		' bar file label is cleared.
		If bShowSessionCall And m_oSes.sSessionMethod <> vbNullString Then
			picProgramSource.BackColor = System.Drawing.Color.Transparent
			SetButtonProperties(ucBtnFileOptions, 2000)
			SetButtonProperties(ucBtnSelectSourceStudent, 1500)
			picProgramSource.Visible = True
		Else
			picProgramSource.Visible = False
			ucBtnFileOptions.FreeMemory()
			ucBtnSelectSourceStudent.FreeMemory()
			picPairingControls.Visible = False
			picCommonControls.Visible = False
			picQuiz.Visible = False
			picQA.Visible = False
			picAP.Visible = False
			picLib.Visible = False
			picAudioOnDemand.Visible = False
			picSTS.Visible = False
			UI.ActiveStatusbar.lblFile.Text = ""
		End If

		' Activity panel visibility changes only in state 0; the height is set through
		' UI.ActiveMethodForm, while visibility is set on this form.
		If m_oSes.SessionState = 0 Then
			If bShowSessionCall Then
				UI.ActiveMethodForm.picActivity.Height = 76
				picActivity.Visible = True
			Else
				If picProgramSource.Visible = False Then
					picActivity.Visible = False
				End If
			End If
		End If

	End Sub
End Class
