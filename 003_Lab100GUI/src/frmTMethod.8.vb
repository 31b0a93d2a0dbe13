' Switches a teaching session between program sources, assigns STS delegate and observer roles,
' toggles long-distance mode, and handles the activity menu and the CD player and collect dialogs.
' A pick from the activity menu sets the activity, refills the source combo and searches
' UI.cProgramSourceList for a matching source key, falling back to ProgramSource_NONE.
' SetAudioSource then branches on m_oSes.ProgSourceName. It routes the session audio line through
' sm_Set_SessionAudioSource and, on VD systems, the teacher video through smSetVideoForTeacher1,
' then finishes with SetDelegates. The handlers share m_oSes, fCDPlayer, m_lRetVal and the UI
' collections, and DLL results are checked against 0 for success.
Option Strict Off
Option Explicit On

Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form

	'MsgBox to confirm exit active session

	Private Sub SetAudioSource(ByRef lListIndex As Integer, Optional ByRef FileName As String = "")
		' Applies whatever source m_oSes.ProgSourceName already holds. The status bar label and
		' the buttons are updated to match, and SetDelegates always runs last unless the CD branch
		' finds no disc and leaves early.
		Dim bConnect As Boolean
		Dim sAudio As String
		Dim lIndex As Integer

		m_oSes.bFreeFilePossible = False

		' The unqualified .lblFile references below belong to the active status bar, not to this
		' form.
		With UI.ActiveStatusbar
			ucBtnFileOptions.Enabled = False
			' When the session leaves CD audio, the CD player form is closed, disposed and dropped
			' from the per-session registry keyed by session ID, so a later switch to CD builds a
			' fresh frmCDPlayer.
			If m_oSes.ProgSourceName <> "ProgramSource_CD_AUDIO" Then
				If fCDPlayer Is Nothing = False Then
					fCDPlayer.CloseCD()
					fCDPlayer.Close()
					fCDPlayer.Dispose()
					fCDPlayer = Nothing
				End If
				If KeyExistsInCollection(CStr(m_oSes.lSessionID), UI.cCDPlayerWindows, m_lErrCode) = True Then
					UI.cCDPlayerWindows.Remove(CStr(m_oSes.lSessionID))
				End If
			End If
			' Cleared on every call and set back to True only in the CD branch once the drive is
			' ready.
			frmDigiLab.m_bCDPlayerInUse = False
			' The media file source keeps its current mixer flag here, while the CD and teacher PC
			' branches switch the flag on again further down.
			If m_oSes.ProgSourceName <> "ProgramSource_CD_AUDIO" And m_oSes.ProgSourceName <> "ProgramSource_MEDIA_FILE" Then modMixer.MediaSource(m_ID) = False

			Select Case m_oSes.ProgSourceName
				Case "ProgramSource_NONE"
					.lblFile.Text = CStr(UI.cProgramSources("ProgramSource_NONE").sName)
					Call sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources("ProgramSource_NONE").LineID)
					If UI.bIsVDSystemConfigured = True Then
						m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources("ProgramSource_NONE").lVideoSource)
						If m_lRetVal <> 0 Then
							frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetVideoForTeacher1(" & UI.cProgramSources("ProgramSource_NONE").lVideoSource & ")" & ERR_CANNOT_CONTINUE, False, "")
						End If
					End If
				' The three media sources share this branch, and the two flags choose which player
				' handles playback: ELICE media clears both.
				Case "ProgramSource_MEDIA_FILE", "ProgramSource_STUDENT_MEDIA", "ProgramSource_ELICE_MEDIA"
					If m_oSes.ProgSourceName = "ProgramSource_MEDIA_FILE" Then
						m_bPlayMediaPlayer = True
						m_bPlayStudentMedia = False
					ElseIf m_oSes.ProgSourceName = "ProgramSource_STUDENT_MEDIA" Then
						m_bPlayStudentMedia = True
						m_bPlayMediaPlayer = False
					Else
						m_bPlayMediaPlayer = False
						m_bPlayStudentMedia = False
					End If

					SetMediaFileName(FileName)
					If m_oSes.ProgSourceName = "ProgramSource_STUDENT_MEDIA" Then
						ucBtnFileOptions.Visible = False
						' Student media carries no audio line of its own, so the session is routed
						' to the line-in source's line ID.
						Call sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources("ProgramSource_LINE_IN").LineID)
					Else
						' With no file chosen, the combo shows the NONE source name even though
						' ProgSourceName stays a media source, and the options button is hidden.
						If m_oSes.ProgSourceFileName = vbNullString Then
							txtSourceCombo.Text = Space(2) & UI.cProgramSources("ProgramSource_NONE").sName
							ucBtnFileOptions.Visible = False
						Else
							With ucBtnFileOptions
								If m_bPlayMediaPlayer = True Then
									.Caption = TRANSLATION.Text(10624, "")
									.Enabled = True
									.Visible = True
								Else
									.Enabled = True
									.Caption = TRANSLATION.Text(10548, "")
									.Visible = True
								End If
							End With
							' Padding by two characters gives the same indent as the Space(2)
							' prefix used elsewhere, for example "Clip" becomes "  Clip".
							txtSourceCombo.Text = m_oSes.ProgSourceAliasName.PadLeft(m_oSes.ProgSourceAliasName.Length + 2)
						End If
					End If
					UpdateSessionControls()
				Case "ProgramSource_CD_AUDIO"
					' With no disc, the source is reset to NONE and the sub returns at once,
					' before any routing and without calling SetDelegates.
					If IsCDDriveReady() = False Then
						Call ShowMessage("Lab 100", TRANSLATION.Text(11327, "There is no audio CD in the drive. Please insert an audio CD to continue."), True)
						Call SetAudioType(UI.cProgramSourceList.Count, "ProgramSource_NONE", "")
						txtSourceCombo.Text = Space(2) & UI.cProgramSources("ProgramSource_NONE").sName
						Exit Sub
					Else
						If fCDPlayer Is Nothing Then
							fCDPlayer = New frmCDPlayer
						End If
						bConnect = True
						frmDigiLab.m_bCDPlayerInUse = True
						With ucBtnFileOptions
							.Enabled = True
							.Visible = True
						End With
						' The CD is started before the options button's click handler is invoked
						' in code, and the mixer and the session line are switched only after
						' that.
						fCDPlayer.StartCD()
						Call ucBtnFileOptions_Click(ucBtnFileOptions, Nothing)
						modMixer.MediaSource(m_ID) = True
						If bConnect = True Then
							sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources("ProgramSource_CD_AUDIO").LineID)
							If UI.bIsVDSystemConfigured = True Then m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources("ProgramSource_CD_AUDIO").lVideoSource)
							.lblFile.Text = UI.cProgramSources("ProgramSource_CD_AUDIO").sName
						Else
							sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources("ProgramSource_NONE").LineID)
							If UI.bIsVDSystemConfigured = True Then m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources("ProgramSource_NONE").lVideoSource)
							.lblFile.Text = Nothing
							txtSourceCombo.Text = Space(2) & UI.cProgramSources("ProgramSource_NONE").sName
						End If
					End If
				Case "ProgramSource_TEACHER_PC"
					modMixer.MediaSource(m_ID) = True
					Call sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources("ProgramSource_TEACHER_PC").LineID)
					If UI.bIsVDSystemConfigured = True Then m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources("ProgramSource_TEACHER_PC").lVideoSource)
					modMixer.MediaSource(m_ID) = True
					.lblFile.Text = UI.cProgramSources("ProgramSource_TEACHER_PC").sName
				Case "ProgramSource_STUDENT"
					' Session audio goes to the NONE line, and the actual student choice is made
					' by pressing the student-source button in code.
					sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources("ProgramSource_NONE").LineID)
					If UI.bIsVDSystemConfigured = True Then m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources("ProgramSource_NONE").lVideoSource)
					.lblFile.Text = Nothing
					ucBtnSelectSourceStudent.ButtonState = True
					ucBtnSelectSourceStudent_Click(ucBtnSelectSourceStudent, Nothing)
				Case "ProgramSource_TEACHER"
					.lblFile.Text = UI.cProgramSources("ProgramSource_TEACHER").sName
					sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources("ProgramSource_TEACHER").LineID)
					If UI.bIsVDSystemConfigured = True Then m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources("ProgramSource_TEACHER").lVideoSource)
				Case "ProgramSource_LINE_IN"
					.lblFile.Text = UI.cProgramSources("ProgramSource_LINE_IN").sName
					sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources("ProgramSource_LINE_IN").LineID)
					If UI.bIsVDSystemConfigured = True Then m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources("ProgramSource_LINE_IN").lVideoSource)
				' Other sources are looked up directly by their key. Delegate sources, whose keys
				' begin with ProgramSource_STS_DELEGATE_, hide the file options button.
				Case Else
					sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources(m_oSes.ProgSourceName).LineID)
					If UI.bIsVDSystemConfigured = True Then m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources(m_oSes.ProgSourceName).lVideoSource)
					.lblFile.Text = UI.cProgramSources(m_oSes.ProgSourceName).sName
					If m_oSes.ProgSourceName.StartsWith("ProgramSource_STS_DELEGATE_") Then 'If teacher is in a Delegate
						ucBtnFileOptions.Visible = False
					End If
			End Select
		End With

		Call SetDelegates(m_oSes)
	End Sub

	''' <summary>
	''' Acts only for tele-broadcast or formal-debate activities whose source key exists. It stores
	''' the source line ID in the root tree node and in aodTypeList(0), then walks this session's
	''' group members and leaves interpreters untouched. A member listed in the source's cDelegates
	''' becomes a delegate with pair ID 100. Any other member becomes an observer with pair ID 99.
	''' In STS mode the DLL is told of each role, and the student's pair label on the main form gets
	''' the translated role text.
	''' </summary>
	Private Sub SetDelegates(ByRef oSes As clsSession)
		Dim sTmpText As String
		Dim oStudent As clsStudent
		Dim oSrc As clsProgramSource

		If oSes.ActivityType = eActivityType.ACT_STS_TELE_BROADCAST Or oSes.ActivityType = eActivityType.ACT_STS_FORMAL_DEBATE Then
			If KeyExistsInCollection(oSes.ProgSourceName, UI.cProgramSources, m_lErrCode) = True Then
				oSrc = UI.cProgramSources(oSes.ProgSourceName)
				trvSTS.Nodes(0).Tag = CStr(oSrc.LineID)

				aodTypeList(0) = oSrc.LineID
				For Each oStudent In GROUP.cGroupMembers
					If oStudent.lSessionID = m_ID Then
						If oStudent.STS_Role <> clsStudent.STS_TYPE.INTERPRETER Then
							oStudent.lPairID = 100
							If KeyExistsInCollection(oStudent.sRefKey, oSrc.cDelegates, m_lErrCode) = True Then
								oStudent.STS_Role = clsStudent.STS_TYPE.DELEGATE_Renamed
								If bSTSMode = True Then
									APPLOG.WriteLine("-> smSTSDelegate(" & CStr(oStudent.lStudentID) & ")")
									m_lRetVal = smSTSDelegate(oStudent.lStudentID)
									If m_lRetVal <> 0 Then
										frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSTSDelegate(" & CStr(oStudent.lStudentID) & ")" & ERR_CANNOT_CONTINUE, False, "")
									End If
								End If
								sTmpText = TRANSLATION.Text(11118, "")
								WriteShortName(sTmpText, frmDigiLab.lblStudentPair(oStudent.lStudentID))
							Else
								oStudent.lPairID = 99
								oStudent.STS_Role = clsStudent.STS_TYPE.OBSERVER
								If bSTSMode = True Then
									APPLOG.WriteLine("-> smSTSObserver(" & oStudent.lStudentID.ToString & ")")
									m_lRetVal = smSTSObserver(oStudent.lStudentID)
									If m_lRetVal <> 0 Then
										frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSTSObserver(" & CStr(oStudent.lStudentID) & ")" & ERR_CANNOT_CONTINUE, False, "")
									End If
								End If
								sTmpText = TRANSLATION.Text(11117, "")
								WriteShortName(sTmpText, frmDigiLab.lblStudentPair(oStudent.lStudentID))
							End If
						End If
					End If
				Next oStudent
			End If
		End If
	End Sub

	Private Sub chkLongDistance_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLongDistance.CheckStateChanged
		' Created is False until the form's handle exists, so state changes made while the form is
		' being built never reach the DLL.
		If Created = False Then
			Exit Sub
		End If

		' Checked passes mode 3 to the DLL and unchecked passes 0.
		If chkLongDistance.CheckState = System.Windows.Forms.CheckState.Checked Then
			m_lRetVal = smSetLongDistanceMode(m_ID, 3)
			If m_lRetVal <> 0 Then
				frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetLongDistanceMode(" & CStr(m_ID) & "," & CStr(3) & ")" & ERR_CANNOT_CONTINUE, False, "")
			End If
		Else
			m_lRetVal = smSetLongDistanceMode(m_ID, 0)
			If m_lRetVal <> 0 Then
				frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetLongDistanceMode(" & CStr(m_ID) & "," & CStr(0) & ")" & ERR_CANNOT_CONTINUE, False, "")
			End If
		End If
	End Sub

	Private Sub fActivityMenu_MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String) Handles fActivityMenu.MenuClick
		Dim sKey As String
		Dim lEnumIndex As Integer
		Dim lSourceIndex As Long
		Dim blnFound As Boolean
		Dim sTmpSource As String

		frmDigiLab.BringToFront()
		Me.BringToFront()

		' Choosing the method already in use does nothing.
		If m_oSes.sSessionMethod = Trim(sMenuText) Then Exit Sub
		' While an activity is running, a modal confirmation is shown, and the switch goes ahead
		' only if m_bExitSession is True after the dialog closes.
		If m_oSes.ActivityType <> eActivityType.NONE Then
			fExitSession = New frmSimpleMessage()
			With fExitSession
				.SetMessage(TRANSLATION.Text(11243, ""), "")
				.SetButtonCaption(TRANSLATION.Text(10621, ""), TRANSLATION.Text(10522, ""), "99")
				' Centres the dialog over frmDigiLab in units 15 times the pixel values. Example:
				' Left 100, Width 800 and dialog width 300 give 1500 + 6000 - 2250 = 5250.
				.SetWinPosition(CInt(15 * (frmDigiLab.Left) + 15 * (frmDigiLab.Width) / 2 - 15 * fExitSession.Width / 2), _
				CInt(15 * (frmDigiLab.Top) + 15 * (frmDigiLab.Height) / 2 - 15 * fExitSession.Height / 2))
				If UI.bRightToLeft Then
					.RightToLeft = System.Windows.Forms.RightToLeft.Yes
					.RightToLeftLayout = True
				Else
					.RightToLeft = System.Windows.Forms.RightToLeft.No
					.RightToLeftLayout = False
				End If
				.ShowDialog(Me)
				.Dispose()
			End With
			fExitSession = Nothing
			If m_bExitSession = False Then
				Exit Sub
			End If
		End If
		txtActivityCombo.Text = Space(2) & sMenuText
		Call SetActivityType(sMenuText, sMenukey)
		Call fillSourceCombo(False)

		' The source list is searched from index 1. The CD and long-distance searches share this
		' counter without a reset, but each depends on a different activity type, so at most one
		' of them runs.
		lEnumIndex = 1
		blnFound = False

		If m_oSes.ActivityType = eActivityType.ACT_CD_PLAY Then
			sKey = "ProgramSource_CD_AUDIO"
			While lEnumIndex <= UI.cProgramSourceList.Count And blnFound = False
				sTmpSource = UI.cProgramSourceList.Item(lEnumIndex)
				If sTmpSource = sKey Then
					blnFound = True
					lSourceIndex = lEnumIndex
				End If
				lEnumIndex = lEnumIndex + 1
			End While
			' A missing CD source triggers a warning, and the NONE fallback below then takes over.
			If blnFound = False Then
				frmDigiLab.ShowSourceNotConnectedWindow(TRANSLATION.Text(11282, ""))
			End If
		End If
		If m_oSes.ActivityType = eActivityType.ACT_STS_LONG_DISTANCE Then
			sKey = "ProgramSource_TEACHER"
			While lEnumIndex <= UI.cProgramSourceList.Count And blnFound = False
				sTmpSource = UI.cProgramSourceList.Item(lEnumIndex)
				If sTmpSource = sKey Then
					blnFound = True
					lSourceIndex = lEnumIndex
				End If
				lEnumIndex = lEnumIndex + 1
			End While
			If blnFound = False Then
				frmDigiLab.ShowSourceNotConnectedWindow(TRANSLATION.Text(11282, ""))
			End If
		End If

		' When the activity needs no special source, or that source is absent, the NONE entry is
		' searched from the start.
		If blnFound = False Then
			lEnumIndex = 1
			sKey = "ProgramSource_NONE"
			While lEnumIndex <= UI.cProgramSourceList.Count And blnFound = False
				sTmpSource = UI.cProgramSourceList.Item(lEnumIndex)
				If sTmpSource = sKey Then
					blnFound = True
					lSourceIndex = lEnumIndex
				End If
				lEnumIndex = lEnumIndex + 1
			End While
		End If
		' Each loop stops right after a match, so sTmpSource still holds the found key. Example:
		' with the list [NONE, CD_AUDIO] and a CD activity, index 2 matches, lSourceIndex becomes
		' 2 and sTmpSource is the CD key.
		If blnFound = True Then
			If UI.cProgramSources.Item(sTmpSource).bConnected Then
				' Passes the source's display name, not its key, together with its list position.
				Call SetAudioType(lSourceIndex, UI.cProgramSources.Item(sTmpSource).sName, "")
				txtSourceCombo.Text = Space(2) & UI.cProgramSources.Item(sTmpSource).sName
			Else
				' A source that exists but is not connected leaves the session's previous alias
				' showing in the combo.
				frmDigiLab.ShowSourceNotConnectedWindow(m_lLastSourceMenu_sMenuText)
				txtSourceCombo.Text = Space(2) & m_oSes.ProgSourceAliasName
			End If
		End If
		picActivity.Focus()
		frmDigiLab.BringToFront()
	End Sub

	Private Sub fActivityMenu_MenuHide() Handles fActivityMenu.MenuHide
		' Puts the dropdown arrow back to its first image once the menu closes.
		m_bActivityMenuVisible = False
		picActivityDD.Image = frmDigiLab.imgDD.Item(0).Image
		picMethodArea.Refresh()
	End Sub

	''' <summary>
	''' The player is hidden rather than disposed, so SetAudioSource can still close it later. Its
	''' registry entry is removed here by the active tab key, while SetAudioSource removes by
	''' session ID.
	''' </summary>
	Private Sub fCDPlayer_CloseCDPlayer() Handles fCDPlayer.CloseCDPlayer
		Me.BringToFront()
		ucBtnFileOptions.Visible = True
		ucBtnFileOptions.Enabled = True
		fCDPlayer.Visible = False
		If KeyExistsInCollection(UI.sActiveTab, UI.cCDPlayerWindows, m_lErrCode) = True Then
			UI.cCDPlayerWindows.Remove(UI.sActiveTab)
		End If
	End Sub

	Private Sub fCDPlayer_FormActivated() Handles fCDPlayer.FormActivated
		' The options button stays disabled while the player form is active, and the close handler
		' enables it again.
		ucBtnFileOptions.Enabled = False
	End Sub


	''' <summary>
	''' Cancel and finish both undo the same state: the main form and this form are enabled again
	''' and the collect dialog is closed and released.
	''' </summary>
	Private Sub fCollect_CancelPressed() Handles fCollect.CancelPressed
		frmDigiLab.Enabled = True
		frmDigiLab.BringToFront()
		fCollect.Close()
		fCollect = Nothing
		Me.Enabled = True
	End Sub

	Private Sub fCollect_CollectionFinished() Handles fCollect.CollectionFinished
		frmDigiLab.Enabled = True
		frmDigiLab.BringToFront()
		fCollect.Close()
		fCollect = Nothing
		Me.Enabled = True
	End Sub
End Class
