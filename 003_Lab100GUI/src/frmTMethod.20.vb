' Ends and exits a teacher-side lab session method, and toggles the session call and intercom,
' driving the sm* DLL calls and the main form. EndActivity clears per-student DLL state and
' decides whether recorded tracks need collecting; if so it hands off to ShowCollectForm. It then
' refreshes replay, icons and controls. The exit button runs through an optional grading-save
' prompt (SaveGradingWarning) into exitSession. exitSession waits until fCollect is Nothing before
' it removes the per-session windows and the session itself. Each DLL result goes into m_lRetVal,
' and a nonzero value opens the DLL error window without stopping the flow.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form

    'Lab100 DLL error


	Private Sub EndActivity()


		' Starts False. It becomes True when student tracks were recorded, or when only a master
		' track was recorded from a source that may have produced something to save.
		Dim bCollectSaved As Boolean
		Dim oStud As clsStudent

		' With no active tab there is nothing to end, and none of the session state below is
		' touched.
		If UI.sActiveTab = vbNullString Or UI.sActiveTab = "" Then Exit Sub

		'Do this when method is finished both STS and PEP
		If m_oSes.ActivityType = 2003 Then
            ' Only activity type 2003 gets these clears: the session's phone state first, then
            ' each member of this session who is present and connected.
            smPhoneClean(m_ID)
			For Each oStud In GROUP.cGroupMembers
				If oStud.lSessionID = m_ID And oStud.Present And oStud.bConnected Then

                    m_lRetVal = smUAPClear(oStud.lStudentID)
					' A failing call shows the error window with the cannot-continue text, but the
					' loop still goes on to the quiz call and the next student.
					If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smUAPClear(" & CStr(oStud.lStudentID) & ")" & ERR_CANNOT_CONTINUE, False, "")


                    m_lRetVal = smSetQUIZAnswer(oStud.lStudentID, 2)
					If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetQUIZAnswer(" & CStr(oStud.lStudentID) & "," & CStr(2) & ")" & ERR_CANNOT_CONTINUE, False, "")

				End If
			Next oStud

			'unpair all the students in this session
			MarkSessionMembersNotPaired(m_ID, True)
		End If

		'Enable the menu controls (white folder)
        smSendPairInfo(m_ID, True)

		'Set activity state to terminated
		m_oSes.ActivityState = 4
		' Clearing this flag means a later exitSession will not open the collect dialog just
		' because student tracks changed.
		m_oSes.bStudentTracksChanged = False

		'Ready for new method
		frmTab.EnableTabs = True

		'Clear session state
        m_oSes.SessionState = 0

		'Stop the timer
		timerDuration.Enabled = False

		' Recorded student tracks always ask for collection. A master-only recording depends on
		' its program source below.
		If m_oSes.bRecordStudentTrack = True Then bCollectSaved = True

		If Not bCollectSaved And m_oSes.bRecordMasterTrack Then
			' Example: a master track from ProgramSource_MEDIA_FILE with an empty file name gives
			' False, and with a file name gives True. LINE_IN or no source gives False, and any
			' other source name gives True.
			Select Case m_oSes.ProgSourceName
				Case "ProgramSource_NONE", "ProgramSource_LINE_IN", vbNullString
					bCollectSaved = False
				Case "ProgramSource_ELICE_MEDIA", "ProgramSource_MEDIA_FILE"
					If m_oSes.ProgSourceFileName = vbNullString Then bCollectSaved = False Else bCollectSaved = True
				Case Else
					bCollectSaved = True
			End Select

			' A master track already saved cancels collection, whatever the source.
			If m_oSes.bMasterTrackSaved = True Then bCollectSaved = False
		End If

		'If granted
		If bCollectSaved Then

			ShowCollectForm()

		End If

		' m_bCollectClose is read after ShowCollectForm returns. When it is set, the replay
		' button, student icons, status texts and session controls are left as they are.
		If Not m_bCollectClose Then

			'Enable replay if a collect track saved
			With m_oSes
                ' Replay is offered (button state 0) only when the student recorder is locked, MSU
                ' exists and at least one kind of track was recorded. Otherwise the button gets
                ' state 3 and bReplayPossible is cleared.
                If .bStudRecorderLocked And MSU.Exists And (.bRecordStudentTrack Or .bRecordMasterTrack) Then
                    UpdateActivityButton(picReplay, 0, False)
                    m_oSes.bReplayPossible = True
                Else
                    UpdateActivityButton(picReplay, 3, False)
                    m_oSes.bReplayPossible = False
                End If
			End With 'm_oSes


			HilightActiveSessionStudents()
			RefreshStudentIcons(-1)

			SetStatusTexts()

			SetOnTheAirLight(False)

			UpdateSessionControls()

        End If

    End Sub

    ''' <summary>
    ''' Opens the collect dialog as a modeless child of this form, centred over the classroom
    ''' picture. Free collect mode, or disabled background collection, takes the first branch; there
    ''' fake chooses between the real dialog and a placeholder that blocks until closed. Otherwise
    ''' the real dialog always opens.
    ''' </summary>
    Private Sub ShowCollectForm(Optional ByRef modal_Renamed As Boolean = False, Optional ByRef fake As Boolean = False)

        If m_bCollectFreeMode = True Or UI.bEnableBackgroundCollection = False Then

            If fake = False Then

                If Not m_bCollectClose Then
                    DisableAllMethodControls()
                    frmDigiLab.EnableMainButtons(False, False, False, False, False)
                    frmDigiLab.HideMenu()

                    ' Both the main form and this form stay disabled while the dialog is open.
                    ' exitSession is where they are enabled again.
                    fCollect = New frmCollect
                    frmDigiLab.Enabled = False
                    Me.Enabled = False

                    With fCollect
                        .lSessionID = m_oSes.lSessionID
                        .CopyBG = fCopyBG
                        .StartPosition = System.Windows.Forms.FormStartPosition.Manual
                        ' Integer division centres the dialog. Example: main Left 100,
                        ' picClassroom Left 20 and Width 600, dialog Width 300 gives 100 + 20 +
                        ' 300 - 150 = 270.
                        .Left = frmDigiLab.Left + frmDigiLab.picClassroom.Left + frmDigiLab.picClassroom.Width \ 2 - .Width \ 2
                        .Top = frmDigiLab.Top + frmDigiLab.picClassroom.Top + frmDigiLab.picClassroom.Height \ 2 - .Height \ 2
                        .lblTitle.Text = m_oSes.sSessionMethod
                        .lblTitle.Width = .Width
                        .ImJustAfake = False

                        ' If a fake dialog is still open, its recorded command is passed on to the
                        ' real one; otherwise the command is -1.
                        If Not (fCollectFake Is Nothing) Then
                            .FakeCommand = m_lCollectFakeCommand
                        Else
                            .FakeCommand = -1
                        End If

                        ' Show with an owner is modeless, so control returns here at once, before
                        ' the dialog closes.
                        fCollect.Show(Me)
                    End With
                End If

                If Not fCollectFake Is Nothing Then
                    fCollectFake.Close()
                    fCollectFake = Nothing

                    ' Command 3 from the closed fake dialog replays a press of the start or free
                    ' button, chosen by m_bCollectFakeType, with MouseButtons.None arguments.
                    Select Case m_lCollectFakeCommand
                        Case 3

                            If m_bCollectFakeType = True Then
                                picStart_MouseDown(picStart, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.None, 0, 0, 0, 0))
                            Else
                                picFree_MouseDown(picFree, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.None, 0, 0, 0, 0))
                            End If
                    End Select
                End If

            Else

                'Fake the start button is pressed and show this form, but the main up and down is already done
                'The fake PLAY click is just to show that something with the system is happening

                fCollectFake = New frmCollect
                frmDigiLab.Enabled = False
                Me.Enabled = False

                With fCollectFake
                    .StartPosition = System.Windows.Forms.FormStartPosition.Manual
                    .Left = frmDigiLab.Left + frmDigiLab.picClassroom.Left + frmDigiLab.picClassroom.Width \ 2 - .Width \ 2
                    .Top = frmDigiLab.Top + frmDigiLab.picClassroom.Top + frmDigiLab.picClassroom.Height \ 2 - .Height \ 2
                    .lblTitle.Text = m_oSes.sSessionMethod
                    .lblTitle.Width = .Width
                    ' The dialog is marked as the fake one. m_bCollectFakeClose is reset before
                    ' showing, so the wait loop below waits for this dialog and not an earlier
                    ' one.
                    .ImJustAfake = True
                    m_bCollectFakeClose = False
                    .FakeCommand = -1
                    .lSessionID = m_oSes.lSessionID
                    fCollectFake.Show(Me)
                End With

                picMethodArea.Refresh()

                'this autonomous modeless form will be closed by the fake stop button
                Do Until m_bCollectFakeClose
                    System.Windows.Forms.Application.DoEvents()
                    Sleep(10)
                Loop
            End If

            ' Both first-branch paths end by syncing MSU and refreshing the main buttons.
            frmDigiLab.MSU_Sync()
            picMethodArea.Refresh()
            frmDigiLab.UpdateMainButtons()

        Else

            ' The background collection path opens the real dialog with no m_bCollectClose check
            ' and no fake-dialog handling.
            DisableAllMethodControls()
            frmDigiLab.EnableMainButtons(False, False, False, False, False)
            frmDigiLab.HideMenu()

            fCollect = New frmCollect
            frmDigiLab.Enabled = False
            Me.Enabled = False
            With fCollect
                .lSessionID = m_oSes.lSessionID
                .CopyBG = fCopyBG
                .Left = frmDigiLab.Left + frmDigiLab.picClassroom.Left + frmDigiLab.picClassroom.Width \ 2 - .Width \ 2
                .Top = frmDigiLab.Top + frmDigiLab.picClassroom.Top + frmDigiLab.picClassroom.Height \ 2 - .Height \ 2
                .lblTitle.Text = m_oSes.sSessionMethod
                .lblTitle.Width = .Width
                .ImJustAfake = False
                If Not (fCollectFake Is Nothing) Then
                    .FakeCommand = m_lCollectFakeCommand
                Else
                    .FakeCommand = -1
                End If
                .Show(Me)
            End With

            frmDigiLab.MSU_Sync()
            picMethodArea.Refresh()
            frmDigiLab.UpdateMainButtons()

        End If

    End Sub

    ''' <summary>
    ''' Toggles between two states: 27 becomes 20, and any other state becomes 27. Example: 20 goes
    ''' to 27, then back to 20.
    ''' </summary>
    Private Sub ucBtnIntroductionSTS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnIntroductionSTS.Click


        If m_oSes.ActivityState <> 27 Then
            m_oSes.ActivityState = 27
        Else
            m_oSes.ActivityState = 20
        End If

    End Sub

    Private Sub ucBtnIntroductionSTS_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnIntroductionSTS.MouseMove
        SetButtonHilit(ucBtnIntroductionSTS)
    End Sub

    ''' <summary>
    ''' The click is ignored while model student, all call or screen-to-students is active, so those
    ''' modes and a session call never overlap.
    ''' </summary>
    Private Sub ucBtnSessionCall_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ucBtnSessionCall.Click

        If UI.bIsModelStudentOn Then Exit Sub
        If UI.bAllCallConnected Then Exit Sub
        If UI.bScreenToStudentsActive Then Exit Sub

        UpdateSessionControls()

        ' Ending runs in this order: answering student off, session call off, then monitor mode 1
        ' restarted for the session.
        If m_bSessionCallConnected Then

            APPLOG.WriteLine("Session call button clicked - Ending")
            'Stop session for students
            m_lRetVal = smSetAnsweringStudent(UI.lModelStudent, 0)
            If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetAnsweringStudent(" & CStr(UI.lModelStudent) & "," & CStr(0) & ")" & ERR_CANNOT_CONTINUE, False, "")


            APPLOG.WriteLine("-> smSetSessionCall(" & CStr(m_oSes.lSessionID) & "," & CStr(0) & ")")
            m_lRetVal = smSetSessionCall(m_oSes.lSessionID, 0)
            If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetSessionCall(" & CStr(m_oSes.lSessionID) & "," & CStr(0) & ")" & ERR_CANNOT_CONTINUE, False, "")

            APPLOG.WriteLine("-> smStartMonitor(" & CStr(1) & "," & CStr(m_oSes.lSessionID) & ")")
            m_lRetVal = smStartMonitor(1, m_oSes.lSessionID)
            If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & CStr(1) & "," & CStr(m_oSes.lSessionID) & ")" & ERR_CANNOT_CONTINUE, False, "")

            SessionCallLight(False)

            'Reset flag
            m_bSessionCallConnected = False
            frmTab.EnableTabs = True

            'Reenable Method controls
            frmDigiLab.UpdateMainButtons()

            'Enable file transfer menu and screen to student green folder
            UpdateSessionStateControls()

        Else

            'Start session call
            APPLOG.WriteLine("Session call button clicked - Starting")

            'Clear any previous call requests
            ResetTeacherCalls(1, m_ID)

            'Disable Source Controls
            DisableSourceControls()


            ' Starting uses the reverse order: monitor mode 1 for the session first, then session
            ' call on.
            APPLOG.WriteLine("-> smStartMonitor(" & CStr(1) & "," & CStr(m_oSes.lSessionID) & ")")
            m_lRetVal = smStartMonitor(1, m_oSes.lSessionID)
            If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & CStr(1) & "," & CStr(m_oSes.lSessionID) & ")" & ERR_CANNOT_CONTINUE, False, "")


            APPLOG.WriteLine("-> smSetSessionCall(" & CStr(m_oSes.lSessionID) & "," & CStr(1) & ")")
            m_lRetVal = smSetSessionCall(m_oSes.lSessionID, 1)
            If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetSessionCall(" & CStr(m_oSes.lSessionID) & "," & CStr(1) & ")" & ERR_CANNOT_CONTINUE, False, "")

            m_bSessionCallConnected = True

            SessionCallLight(True)

            frmTab.EnableTabs = False

            Dim iAllCall As Integer
            iAllCall = IsAllCallPossible()

            ' Every main button is disabled except the fourth, whose state comes from
            ' IsAllCallPossible.
            frmDigiLab.EnableMainButtons(False, False, False, iAllCall, False)
            ' The first argument is True only for activity type 2020. The session call button is
            ' then enabled again so the call can still be ended.
            DisableMethodControls((m_oSes.ActivityType = 2020), True)

            ucBtnSessionCall.Enabled = True

        End If

        Call RemoveState(1)


        ' After RemoveState(1), a connected call connects the session's students on the active
        ' tab; an ended call only re-highlights them.
        If m_bSessionCallConnected = True Then
            ConnectSessionStudents(True, UI.sActiveTab)

            RefreshStudentIcons(-1)
        Else

            HilightActiveSessionStudents()
            RefreshStudentIcons(-1)
        End If

    End Sub
    ''' <summary>
    ''' UI.bIntercomConnected is cleared in both cases, and the on-air light simply follows TurnOn.
    ''' </summary>
    Private Sub SessionCallLight(ByRef TurnOn As Boolean)

        UI.bIntercomConnected = False

        If TurnOn Then
            SetOnTheAirLight(True)
        Else
            SetOnTheAirLight(False)
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the warning dialog was shown and the flag was set while it was open,
    ''' because the flag is reset here and read after the modal dialog closes. SessionID 0 or the
    ''' default 99 matches every group member. Any other value matches only that session's students.
    ''' </summary>
    Public Function SaveGradingWarning(Optional ByRef SessionID As Integer = 99) As Boolean
        Dim bSomeoneHasGrading As Boolean = False
        m_bCancelPressedInSaveGradingWarningDialog = False

        Dim oStud As clsStudent
        For Each oStud In GROUP.cGroupMembers
            If oStud.lSessionID = SessionID Or SessionID = 0 Or SessionID = 99 Then
                ' A student counts as graded when it has a grade comment, or a value above 0 for
                ' the current frmGrade.GradeType. The first match stops the scan.
                If Not oStud.GradeComment = vbNullString Or oStud(frmGrade.GradeType) > 0 Then 'Some student has commented
                    bSomeoneHasGrading = True
                    Exit For
                End If
            End If
        Next

        If bSomeoneHasGrading = True Then

            fSaveGrading = New frmSimpleMessage
            With fSaveGrading
                .SetTitleCaption(TRANSLATION.text(10799, ""))
                .SetMessage("_" & TRANSLATION.text(10800, "") & "_", "")
                .SetButtonCaption(TRANSLATION.text(10702, ""), TRANSLATION.text(10619, ""), TRANSLATION.text(10522, ""))
                ' Unlike the Left and Top arithmetic elsewhere in this file, every term here is
                ' multiplied by 15 before centring over the classroom picture.
                .SetWinPosition(15 * frmDigiLab.Left + 15 * frmDigiLab.picClassroom.Left + 15 * frmDigiLab.picClassroom.Width \ 2 - 15 * .Width \ 2,
                                15 * frmDigiLab.Top + 15 * frmDigiLab.picClassroom.Top + 15 * frmDigiLab.picClassroom.Height \ 2 - 15 * .Height \ 2)
                .ShowDialog(Me)
            End With

            fSaveGrading = Nothing

        End If

        Return m_bCancelPressedInSaveGradingWarningDialog
    End Function

    ''' <summary>
    ''' The exit button is disabled at once to block repeated clicks. It is enabled again only on
    ''' the cancel path; otherwise exitSession runs with bEndSession False.
    ''' </summary>
    Private Sub exitSessionPressed()
        ucBtnExitSession.Enabled = False
        Dim session As Integer = m_ID
        If SaveGradingWarning(session) = True Then
            ucBtnExitSession.Enabled = True
            Exit Sub
        End If
        exitSession()
        If frmGrade.Visible Then
            frmGrade.refreshStudents(-1, -1)
            frmGrade.BringToFront()
        End If
        frmDigiLab.BringToFront()
    End Sub

    Private Sub ucBtnExitSession_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnExitSession.Click

        frmDigiLab.StopScreenActivities(UI.ActiveSession.lSessionID)
        For Each oStud As clsStudent In GROUP.cGroupMembers
            If oStud.lSessionID = SessionID Then
                If Not oStud.PCStudent Is Nothing Then
                    oStud.PCStudent.callback.ClearMedia()
                End If
            End If
        Next
        ' Media is cleared on the PC students first, so it is cleared even when no session remains
        ' and the method leaves here.
        If UI.cSessions.Count = 0 Then Exit Sub

        ' Example: picFree.Tag "2" starts the fake audio collect in free mode, "1" goes straight
        ' to exitSessionPressed, and a non-numeric Tag also goes to exitSessionPressed.
        If IsNumeric(picFree.Tag) Then
            If CDbl(picFree.Tag) = 2 Then
                'When free button locked then go into audio collect mode
                m_bCollectFakeType = False
                m_bCollectFreeMode = True
                LockStudRecorder()
                ' With fake True, ShowCollectForm does not return until the fake dialog has set
                ' m_bCollectFakeClose. This path does not call exitSessionPressed.
                ShowCollectForm(True, True)
            Else
                '"SmartBoard mode"
                m_bCollectFreeMode = False
                exitSessionPressed()
            End If
        Else
            exitSessionPressed()
        End If
    End Sub
    ''' <summary>
    ''' Has two main paths. With bEndSession True, activity type 2015 and a single method form, it
    ''' only associates and selects AOD entries. Otherwise it stops STS, remaps activity states and
    ''' ends the session state. Both paths then wait for any collect dialog, close the per-session
    ''' windows and remove the active session.
    ''' </summary>
    Public Sub exitSession(Optional ByRef bEndSession As Boolean = False)

        Dim bIsAllOver As Boolean

        bIsTeacherPair = False 'If currently pairing exit pairing.



        If bEndSession And m_oSes.ActivityType = 2015 And UI.cMethodForms.Count = 1 Then
            Dim oStud As clsStudent
            Dim i As Integer
            ' Entries start at index 1, and only those whose aodTypeList value is 0 are
            ' associated.
            For i = 1 To UBound(aodList)
                If aodTypeList(i) = 0 Then
                    Dim sPath As String = aodList(i)
                    ' Keeps the part after the first separator and adds a leading backslash and
                    ' .WAV. Example: "Folder\Sub\Name" with separator "\" gives iPos 7 and the 8
                    ' rightmost characters, so the result is "\Sub\Name.WAV".
                    Dim iPos As Integer = InStr(sPath, Me.trvMSUandProgramSources.PathSeparator)
                    sPath = "\" & VB.Right(sPath, (VB.Len(sPath) - iPos)) & ".WAV"
                    APPLOG.WriteLine("-> smAODAssociateC(" & i.ToString & sPath)
                    Dim utf As System.Text.UTF8Encoding = New System.Text.UTF8Encoding()
                    ' The path goes to the DLL as UTF-8 bytes.
                    Dim sPathByte() As Byte = utf.GetBytes(sPath)
                    m_lRetVal = smAODAssociateC(i, sPathByte)
                End If
            Next
            For Each oStud In GROUP.cGroupMembers
                If oStud.lSessionID = m_oSes.lSessionID And oStud.bConnected And oStud.Present Then
                    APPLOG.WriteLine("-> smAODSelect(" & oStud.lStudentID.ToString & ", 1)")
                    m_lRetVal = smAODSelect(oStud.lStudentID, 1)
                End If
            Next

        Else
            'Disable STS
            frmDigiLab.b_STSActivity = False
            modMixer.MediaSource(m_ID) = False

            ' The checks run in sequence, so 17 becomes 18 and 19 becomes 20. A value of 18
            ' produced here is not touched by the next line.
            If m_oSes.ActivityState = 17 Then m_oSes.ActivityState = 18
            If m_oSes.ActivityState = 19 Then m_oSes.ActivityState = 20

            If m_oSes.ActivityType = 2014 Or m_oSes.ActivityType = 2015 Then timerDuration.Enabled = False
            ' Val of a non-numeric Tag is 0, so only a Tag of 2 forces activity state 11.
            If Val(picReplay.Tag) = 2 Then m_oSes.ActivityState = 11
            If Val(picFree.Tag) = 2 Then SendFreeLockMode(True)

            Select Case bEndSession

                Case True

                    ' Only a session whose state is not 0 is ended. Type 2013 stops the auto-quiz
                    ' timer and ends the quiz; every other type goes to session state 4.
                    If Not m_oSes.SessionState = 0 Then

                        Select Case m_oSes.ActivityType
                            Case 2013
                                timerAutoQuiz.Enabled = False
                                QuizEnd(False)
                            Case Else
                                SetSessionState(4, False, False, "", "")
                        End Select

                    End If

                Case Else

                    'Default
                    If Not m_oSes.MasterRecState = 32 Then m_oSes.MasterRecState = 32


                    'Do until any track saving has finished before completely exiting method
                    m_oSes.ActivityState = 4

                    ' bIsAllOver opens the collect dialog before teardown in two cases. One is
                    ' changed student tracks that are not yet saved; the other is type 2012
                    ' without background collection.
                    If m_oSes.bStudentTracksChanged Then
                        If Not m_oSes.bStudentTracksSaved Then bIsAllOver = True
                    End If

                    If m_oSes.ActivityType = 2012 Then
                        If Not m_oSes.bEnableBackgroundCollection Then bIsAllOver = True
                    End If

            End Select

        End If

        If bIsAllOver Then ShowCollectForm()

        ' With no collect dialog this loop is skipped. With one, messages are pumped every 10 ms
        ' until fCollect becomes Nothing, so teardown never runs while the dialog is open.
        Do Until fCollect Is Nothing
            System.Windows.Forms.Application.DoEvents()
            Sleep(10)
        Loop

        'End any method specific allocations here
        If KeyExistsInCollection(CStr(m_ID), UI.cSourceControlWindows, m_lErrCode) Then UI.cSourceControlWindows.Remove(CStr(m_ID))

        If KeyExistsInCollection(CStr(m_ID), UI.cGraphWindows, m_lErrCode) Then
            UI.cGraphWindows.Remove(CStr(m_ID))
            fGraph.Close()
        End If

        fGraph = Nothing

        If KeyExistsInCollection(CStr(m_ID), UI.cReportWindows, m_lErrCode) Then
            UI.cReportWindows.Remove(CStr(m_ID))
            fReport.Close()
        End If

        fReport = Nothing

        'Close source dialog
        If Not fCDPlayer Is Nothing Then
            fCDPlayer.CloseCD()
            fCDPlayer.Close()
            fCDPlayer = Nothing

        End If

        'Remove the active session from collection
        RemoveActiveSession()

        ' m_oSes is still read after RemoveActiveSession, here and for the 2020 name restore.
        If m_oSes.ProgSourceName = "ProgramSource_CD_AUDIO" Then frmDigiLab.m_bCDPlayerInUse = False

        If m_oSes.ActivityType = 2020 Then nameOriginalStudentNames()

        ' Re-enables the two forms that ShowCollectForm disabled.
        Me.Enabled = True
        frmDigiLab.Enabled = True
        If Not fVideoPlaybacWindow Is Nothing Then
            fVideoPlaybacWindow.Hide()
        End If
        If frmDigiLab.listLockedSessions.Contains(99) Then frmDigiLab.LockStudentPCsToggle(True, 99)
        ' Sets every student's audio source to -1, then sleeps one second on the UI thread before
        ' returning.
        Call smSetAllStudentAudioSource(-1)
        Sleep(1000)

    End Sub

    Private Sub ucBtnExitSession_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnExitSession.MouseMove
        SetButtonHilit(ucBtnExitSession)
    End Sub

    ''' <summary>
    ''' Commands 2 and 4 deactivate connected students and start monitor mode 0 on the student.
    ''' Commands 1 and 3 also record the last clicked student and refresh grading, monitoring and
    ''' icons. Any other command is only logged.
    ''' </summary>
    Public Sub IntercomStart(ByVal lStudentID As Integer, ByVal lCommand As Integer)

        APPLOG.WriteLine("Changing intercom state. Command: " & lCommand)

        Dim iStart As Integer

        Select Case lCommand

            Case 2, 4

                DeActivateConnectedStudents()
                APPLOG.WriteLine("-> smStartMonitor(" & CStr(0) & "," & CStr(lStudentID) & ")")
                iStart = smStartMonitor(0, lStudentID)

            Case 1, 3

                UI.lLastClickedStudent = lStudentID

                APPLOG.WriteLine("-> smStartMonitor(" & CStr(0) & "," & CStr(lStudentID) & ")")
                m_lRetVal = smStartMonitor(0, lStudentID)

                frmGrade.refreshStudents(m_oSes.lSessionID, lStudentID)


                MonitorStudent(lStudentID)
                RefreshStudentIcons(-1)

                'Need this here such that the correct student has the intercom (correct intercom state is imposed)
                StartIntercomActiveStudents()

        End Select
    End Sub
End Class
