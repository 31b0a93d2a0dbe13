' Drives the teacher's session through its states and refreshes the controls that depend on them.
' SetSessionState is the hub. Each state branch sets the duration timer, starts, pauses or stops
' media playback, stores recording and activity states on m_oSes, and updates the Q&A timing
' arrays. Shared code at the end then forwards the state to a paired teacher and toggles the
' introduction button. Every branch finishes with UpdateSessionControls, which routes to
' UpdatePairingControls and the other control updaters, and then with SetStatusTexts.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Threading
Imports System

Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Applies lNewSessionState to m_oSes. The state If blocks are separate, but only the one
    ''' matching the given value runs, followed by the shared tail. bEnableSessionCall keeps an
    ''' active session call alive. bEndQandA is read only when pausing. fn and dest_folder_BG are
    ''' passed to a new background copier only on the armed path.
    ''' </summary>
    Private Sub SetSessionState(lNewSessionState As Integer, Optional ByVal bEnableSessionCall As Boolean = False, _
                               Optional ByVal bEndQandA As Boolean = False, Optional ByVal fn As String = "", Optional ByVal dest_folder_BG As String = "")
        Dim lRetVal As Integer
        Dim s As String
        Dim bVal As Boolean
        Dim tmpStudent As clsStudent
        Dim lLeft As Integer
        Dim cSession As clsSession
        Dim sFileName As String
        Dim files() As String


        ' While every call is connected, nothing changes: not even the flashing and session-call
        ' icon states are cleared.
        If UI.bAllCallConnected = True Then Exit Sub

        m_oSes.bFreeFilePossible = False

        RemoveState(DigiLab.ImageState.STATE_FLASHING) ' Remove Flashing

        If bEnableSessionCall = False Then
            RemoveState(DigiLab.ImageState.STATE_SESSION_CALL)
        End If

        ' Student icons are redrawn right after the flashing state, and possibly the session-call
        ' state, are removed, so the old markers vanish before the new state is applied.
        RefreshStudentIcons(-1)

        If lNewSessionState = clsSession.SessionStates.SESSION_ARMED Then 'session start

            If bEnableSessionCall = False Then
                If m_bSessionCallConnected = True Then
                    ' Invoking the click handler toggles an active session call off. The button
                    ' state is then forced to False so the button and the call agree.
                    ucBtnSessionCall_Click(ucBtnSessionCall, Nothing)
                    ucBtnSessionCall.ButtonState = False
                End If
            End If

            timerDuration.Enabled = True

            If Not fCDPlayer Is Nothing Then
                fCDPlayer.StartCDIfStopped()
            End If

            ''''''' XX '' \_ MEDIA player State MMMMM
            If m_oSes.ProgSourceName = "ProgramSource_STUDENT_MEDIA" Then
                fVideoPlaybacWindow.Play()

                For Each tmpStudent In GROUP.cGroupMembers
                    If tmpStudent.lSessionID = m_oSes.lSessionID _
                    And tmpStudent.IsPCStudent Then
                        tmpStudent.PCStudent.callback.Play()
                    End If

                Next tmpStudent

            End If

            ' cSession is just another reference to m_oSes, so every property set inside the With
            ' block changes the live session.
            cSession = m_oSes

            With cSession

                Select Case .ActivityType
                    Case modSessionConstants.SES_CATCH
                        ' Catch and debate sessions always start with the master track paused and
                        ' the student track on, whatever the session's own track flags say. Every
                        ' other type uses those flags and the mix setting.
                        lRetVal = sm_Set_Record_Options(.lSessionID, RecState.PAUSED, RecState.ON, 0)
                    Case modSessionConstants.SES_DEBATE
                        lRetVal = sm_Set_Record_Options(.lSessionID, RecState.PAUSED, RecState.ON, 0)
                    Case modSessionConstants.SES_QANDA
                        lRetVal = sm_Set_Record_Options(.lSessionID, IIf(.bRecordMasterTrack, RecState.ON, RecState.OFF), IIf(.bRecordStudentTrack, RecState.ON, RecState.OFF), .lMixSave)

                    Case 2016, 2017
                        ' For activity types 2016 and 2017, delegates are wired to the session
                        ' before the recorder options are sent.
                        SetDelegates(m_oSes)
                        lRetVal = sm_Set_Record_Options(.lSessionID, IIf(.bRecordMasterTrack, RecState.ON, RecState.OFF), IIf(.bRecordStudentTrack, RecState.ON, RecState.OFF), .lMixSave)
                    Case Else
                        lRetVal = sm_Set_Record_Options(.lSessionID, IIf(.bRecordMasterTrack, RecState.ON, RecState.OFF), IIf(.bRecordStudentTrack, RecState.ON, RecState.OFF), .lMixSave)
                End Select

                ' DoEvents processes queued window messages, so other handlers may run between
                ' these steps and see ActivityState before or after it becomes ON.
                Application.DoEvents()
                .ActivityState = RecState.ON
                Application.DoEvents()

                If .ActivityType = modSessionConstants.SES_QANDA Then
                    For Each tmpStudent In GROUP.cGroupMembers
                        If tmpStudent.lSessionID = m_oSes.lSessionID And tmpStudent.bConnected = True And tmpStudent.Present = True Then
                            tmpStudent.UpdateStudRecState("S", True)
                        End If
                    Next tmpStudent


                    ' Q&A overrides the ON state just set, so a Q&A session arms in a paused state
                    ' and waits for the first record command.
                    .ActivityState = RecState.ON_PAUSED

                    ucBtnSaveQA.Enabled = False
                    ucBtnOpenQA.Enabled = False

                    ' Timing is reset only when no times were loaded. Both arrays are rebuilt with
                    ' a single zero slot, index 0, and m_PrevTime becomes the reference point for
                    ' the first interval. timeGetTime returns milliseconds.
                    If m_QATimesLoaded = False Then

                        m_PrevTime = timeGetTime()
                        m_QTime = 0
                        m_ATime = 0
                        m_ATimes_Num = 0
                        m_QTimes_Num = 0
                        ReDim m_QTimes(0 To m_QTimes_Num)
                        ReDim m_ATimes(0 To m_QTimes_Num)
                        m_QTimes(m_QTimes_Num) = 0
                        m_ATimes(m_QTimes_Num) = 0
                    End If
                End If

                .SessionState = clsSession.SessionStates.SESSION_ARMED
                .MasterRecState = modSessionConstants.MasterRecState.SESSION_ON

                Application.DoEvents()

            End With

            cSession = Nothing

            If picCommonControls.Visible = True Then
                ' Tag 0 marks the replay button as not pressed. It is set before the button is
                ' disabled.
                picReplay.Tag = CShort(0)
                UpdateActivityButton(picReplay, DigiScanClasses.ButtonState.STATE_DISABLED, False)
            End If

            UpdateSessionControls()
            SetStatusTexts()


            ' Background collection runs only in the review modes with student recording on. Any
            ' earlier copier is finished, closed and disposed first, so only one frmCopyBG is
            ' alive for the session.
            If (UI.lOperMode = OperationMode.REVIEW Or UI.lOperMode = OperationMode.TutorReview) And m_oSes.bRecordStudentTrack = True And m_oSes.bEnableBackgroundCollection = True Then

                If fCopyBG IsNot Nothing Then
                    fCopyBG.finishSavingRequest()
                    fCopyBG.Close()
                    fCopyBG.Dispose()
                    fCopyBG = Nothing
                End If


                fCopyBG = New frmCopyBG
                fCopyBG.StartSaving(m_oSes, fn, dest_folder_BG)


            End If

        End If 'Start 


        If lNewSessionState = clsSession.SessionStates.SESSION_ON Then 'Record On

            timerDuration.Enabled = True


            m_oSes.ActivityState = RecState.RECORDING

            ' Activity types 2020 and 2021 always record the student track when recording starts,
            ' whatever was chosen before.
            If m_oSes.ActivityType = 2021 Or m_oSes.ActivityType = 2020 Then
                m_oSes.bRecordStudentTrack = True ' test for both student and master
            End If
            UpdateTrackOptions()

            ' A stopped CD is started from the beginning, while a paused CD resumes where it left
            ' off.
            If Not fCDPlayer Is Nothing Then
                If fCDPlayer.CDplayerState = frmCDPlayer.CD_STATUS.STOPPED Then
                    fCDPlayer.StartCDIfStopped()
                Else
                    fCDPlayer.CDResume()
                End If
            End If

            ''''''' XX '' \_ MEDIA player State MMMMM
            If m_oSes.ProgSourceName = "ProgramSource_STUDENT_MEDIA" Then
                fVideoPlaybacWindow.Play()

                For Each tmpStudent In GROUP.cGroupMembers
                    If tmpStudent.lSessionID = m_oSes.lSessionID And tmpStudent.IsPCStudent Then

                        tmpStudent.PCStudent.callback.Play()

                    End If
                Next tmpStudent

            End If

            cSession = m_oSes

            With cSession

                If .ActivityType = modSessionConstants.SES_QANDA Then
                    For Each tmpStudent In GROUP.cGroupMembers
                        If tmpStudent.lSessionID = m_oSes.lSessionID And tmpStudent.bConnected = True And tmpStudent.Present = True Then
                            tmpStudent.UpdateStudRecState("S", True)
                        End If
                    Next tmpStudent


                    .ActivityState = RecState.ON_PAUSED

                    ucBtnSaveQA.Enabled = False
                    ucBtnOpenQA.Enabled = False

                    'no changes before loading from tracks folder!!!
                    If m_QATimesLoaded = False Then

                        ' Stores the time since the last mark as an answer time, then advances the
                        ' index and grows both arrays. Example: armed at 1000 ms and on at 3000 ms
                        ' gives m_ATimes(0)=2000. m_QTimes_Num then becomes 1, and both arrays
                        ' span 0 to 1.
                        m_ATime = timeGetTime() - m_PrevTime
                        m_PrevTime = timeGetTime()


                        m_ATimes(m_QTimes_Num) = m_ATime


                        m_QTime = 0

                        m_QTimes_Num = m_QTimes_Num + 1

                        ReDim Preserve m_QTimes(0 To m_QTimes_Num)
                        ReDim Preserve m_ATimes(0 To m_QTimes_Num)

                    End If

                End If

            End With

            cSession = Nothing

            ' Recording on still reports SESSION_ARMED as the session state. Only ActivityState
            ' (RECORDING) tells this apart from the armed state.
            m_oSes.SessionState = clsSession.SessionStates.SESSION_ARMED
            m_oSes.MasterRecState = modSessionConstants.MasterRecState.SESSION_ON

            UpdateSessionControls()
            SetStatusTexts()


            ' If no copier exists yet, one is created with an empty file name and folder. If one
            ' already runs, only its status bar flag is raised again. The status bar is found by
            ' the session ID as a string key.
            If fCopyBG Is Nothing Then
                If (UI.lOperMode = OperationMode.REVIEW Or UI.lOperMode = OperationMode.TutorReview) And m_oSes.bRecordStudentTrack = True And m_oSes.bEnableBackgroundCollection = True Then
                    fCopyBG = New frmCopyBG
                    fCopyBG.StartSaving(m_oSes, String.Empty, "")
                End If
            Else
                Dim FSB As frmStatusBar
                FSB = UI.cStatusBars.Item(m_oSes.lSessionID.ToString)
                FSB.BGCopyInProcess = True
            End If
        End If 'Resume recording


        If lNewSessionState = clsSession.SessionStates.SESSION_RESUME Then 'Resume for reanimation from Stopped part

            timerDuration.Enabled = True

            ' Resuming after a stop records the master only: the student track flag is cleared
            ' before the track options are refreshed.
            m_oSes.ActivityState = RecState.ON_MASTER_ONLY

            m_oSes.bRecordStudentTrack = False ' test for ON_UNREC


            UpdateTrackOptions()

            m_oSes.SessionState = clsSession.SessionStates.SESSION_ARMED
            m_oSes.MasterRecState = modSessionConstants.MasterRecState.SESSION_ON

            UpdateSessionControls()
            SetStatusTexts()

        End If 'resume from reanimation stopped part


        If lNewSessionState = clsSession.SessionStates.SESSION_RESUME_BLOCK_REC Then 'Resume from session end pause

            timerDuration.Enabled = True

            m_oSes.ActivityState = RecState.RECORDING

            ' Resuming from an end-pause turns student recording back on and goes straight to
            ' RECORDING.
            m_oSes.bRecordStudentTrack = True ' test for ON_UNREC

            UpdateTrackOptions()

            m_oSes.SessionState = clsSession.SessionStates.SESSION_ARMED
            m_oSes.MasterRecState = modSessionConstants.MasterRecState.SESSION_ON

            UpdateSessionControls()
            SetStatusTexts()

        End If 'resume from session end pause

        If lNewSessionState = clsSession.SessionStates.SESSION_PAUSE_BLOCK_REC Then 'Pause mode


            ' The duration timer stops only here. Every other branch that runs the timer turns it
            ' on.
            timerDuration.Enabled = False

            ''''''' XX '' \_ MEDIA player State MMMMM
            If m_oSes.ProgSourceName = "ProgramSource_STUDENT_MEDIA" Then
                fVideoPlaybacWindow.Pause()

                For Each tmpStudent In GROUP.cGroupMembers
                    If tmpStudent.lSessionID = m_oSes.lSessionID And tmpStudent.IsPCStudent Then

                        tmpStudent.PCStudent.callback.Pause()

                    End If
                Next tmpStudent

            End If

            cSession = m_oSes

            With cSession

                If .ActivityType = modSessionConstants.SES_QANDA Then
                    ' bEndQandA chooses between ending the Q&A for good (ENDED) and a resumable
                    ' QA_PAUSED.
                    If bEndQandA Then
                        .ActivityState = modSessionConstants.RecState.ENDED
                    Else
                        .ActivityState = RecState.QA_PAUSED
                    End If
                    ucBtnSaveQA.Enabled = False
                    ucBtnOpenQA.Enabled = False

                    'no changes before loading from tracks folder!!!
                    If m_QATimesLoaded = False Then

                        ' Checking for Nothing guards against a pause before the arrays were ever
                        ' built. Example: on at 3000 and pause at 8000 stores m_QTimes(1)=5000 and
                        ' moves m_PrevTime to 8000.
                        If Not m_QTimes Is Nothing Then
                            m_QTime = timeGetTime() - m_PrevTime
                            m_PrevTime = timeGetTime()
                            m_QTimes(m_QTimes_Num) = m_QTime
                            m_QTime = 0
                            m_ATime = 0
                        End If

                    End If
                Else
                    .ActivityState = modSessionConstants.RecState.PAUSED
                End If
            End With

            cSession = Nothing
            ''''''' XX '' \_ CD/ LINE IN State MMMMM

            If Not fCDPlayer Is Nothing Then
                fCDPlayer.CDPause()
            End If

            m_oSes.SessionState = clsSession.SessionStates.SESSION_PAUSE_BLOCK_REC
            m_oSes.MasterRecState = modSessionConstants.MasterRecState.SESSION_PAUSED

            UpdateSessionControls()

            SetStatusTexts()

            Dim FSB As frmStatusBar
            FSB = UI.cStatusBars.Item(m_oSes.lSessionID.ToString)
            ' Clears the background-copy flag on this session's status bar. The record-on branch
            ' raises it again.
            FSB.BGCopyInProcess = False

        End If 'end pause, but not disconnect


        If lNewSessionState = clsSession.SessionStates.SESSION_BLOCK_REC Then 'end

            ' Ending the session marks the master as paused rather than stopped. SessionState
            ' itself is left as it was.
            m_oSes.MasterRecState = modSessionConstants.MasterRecState.SESSION_PAUSED

            If m_oSes.ProgSourceName = "ProgramSource_STUDENT_MEDIA" Then
                fVideoPlaybacWindow.Stopp()

                For Each tmpStudent In GROUP.cGroupMembers
                    If tmpStudent.lSessionID = m_oSes.lSessionID And tmpStudent.IsPCStudent Then

                        tmpStudent.PCStudent.callback.Stop()

                    End If
                Next tmpStudent
            End If


            cSession = m_oSes

            With cSession

                If .ActivityType = modSessionConstants.SES_QANDA Then
                    ' Saving and opening Q&A times is allowed only once the session ends. All
                    ' other branches disable both buttons.
                    ucBtnSaveQA.Enabled = True
                    ucBtnOpenQA.Enabled = True

                    If m_QATimesLoaded = False Then

                        ' The last answer interval is written into the current slot. m_PrevTime is
                        ' not moved, because no further interval follows.
                        m_ATime = timeGetTime() - m_PrevTime

                        m_ATimes(m_QTimes_Num) = m_ATime
                    End If


                    For Each tmpStudent In GROUP.cGroupMembers
                        If tmpStudent.lSessionID = m_oSes.lSessionID And tmpStudent.bConnected = True And tmpStudent.Present = True Then
                            tmpStudent.UpdateStudRecState("S", True)
                        End If
                    Next tmpStudent
                End If

            End With

            cSession = Nothing

            If Not fCDPlayer Is Nothing Then
                fCDPlayer.CDStop()
            End If

            ' After ending, types 2016 and 2017 keep Pause disabled, while every other type
            ' enables it. Start is reset to state 0.
            If m_oSes.ActivityType = 2016 Or m_oSes.ActivityType = 2017 Then
                UpdateActivityButton(picPause, DigiScanClasses.ButtonState.STATE_DISABLED, False)
            Else
                UpdateActivityButton(picPause, DigiScanClasses.ButtonState.STATE_ENABLED, False)
            End If
            UpdateActivityButton(picStart, 0, False)

            If m_oSes.ActivityType = SES_DVA Then

                ' The database path is the tracks folder, then "<TEM8_UNINAME> Exam
                ' <TEM8_EXAMNUM>", then Oraltest.mdb. For example, with folder T, name U and
                ' number 3, the path is T\U Exam 3\Oraltest.mdb.
                s = UI.sStudentTracksFolder & "\" & TEM8_UNINAME & " Exam " & TEM8_EXAMNUM & "\" & "Oraltest.mdb"

                bVal = True
                ' bVal stays False only when the exam folder is missing and cannot be created. In
                ' that case the database is neither created nor written.
                If Not FolderExists(UI.sStudentTracksFolder & "\" & TEM8_UNINAME & " Exam " & TEM8_EXAMNUM) Then

                    bVal = False
                    If CreateFolder(UI.sStudentTracksFolder & "\" & TEM8_UNINAME & " Exam " & TEM8_EXAMNUM) Then
                        bVal = True
                    End If
                End If

                If bVal = True Then

                    ' The database and its tables are created first, then the university record,
                    ' then one score row per student.
                    CreateAccessDatabase(s)
                    CreateTEM8Tables(s)

                    WriteTEM8DatabaseRecord_Universityinfo(s, TEM8_UNINAME)


                    For Each tmpStudent In GROUP.cGroupMembers
                        If tmpStudent.lSessionID = m_oSes.lSessionID And tmpStudent.bConnected = True And tmpStudent.Present = True Then
                            Dim ispresent As String = "yes"
                            ' Connected students who are marked present are written as "yes"
                            ' unless their Absent flag is set. A gender ID of "1" maps to male,
                            ' and any other value, including empty, maps to female.
                            If tmpStudent.Absent = True Then ispresent = "no"

                            Dim gender As String
                            If tmpStudent.sEnteredGenderID = "1" Then gender = "male" Else gender = "female"

                            WriteTEM8DatabaseRecord_Score(s, TEM8_UNINAME, tmpStudent.sEnteredID, tmpStudent.sStudentName, gender, tmpStudent.sEnteredID, ispresent, "")

                        End If
                    Next


                End If

            End If


            EndActivity()

            If fCopyBG IsNot Nothing Then ' This is the code to deal if you discontinue the session caorrectly
                ' Only the reference is dropped here, so the next armed or record-on call creates
                ' a fresh copier.
                fCopyBG = Nothing
            End If
        End If 'end of end activity

        'Pair sessions
        If m_oSes.ActivityType = SES_BROADCAST Or m_oSes.ActivityType = SES_MONITOR Then
            If bIsTeacherPair = True Then
                IntercomStart(lTeacherPairStudentID, lNewSessionState)
            End If
        End If


        If m_oSes.ActivityType = 2016 Or m_oSes.ActivityType = 2017 Then
            ' For types 2016 and 2017, the introduction button is always released. It is enabled
            ' after the end state and disabled in the armed, on and paused states. Other states
            ' leave its Enabled value as it was.
            ucBtnIntroductionSTS.ButtonState = False
            If lNewSessionState = clsSession.SessionStates.SESSION_BLOCK_REC Then
                ucBtnIntroductionSTS.Enabled = True
            End If
            If lNewSessionState = clsSession.SessionStates.SESSION_ARMED Or lNewSessionState = clsSession.SessionStates.SESSION_ON Or lNewSessionState = clsSession.SessionStates.SESSION_PAUSE_BLOCK_REC Then
                ucBtnIntroductionSTS.Enabled = False
            End If
        End If


    End Sub
    ''' <summary>
    ''' Only types 2014 and 2015 pass False to UpdateOtherControls. Broadcast and monitor also
    ''' update the pairing controls first. The session-state controls are refreshed last in every
    ''' case.
    ''' </summary>
    Public Sub UpdateSessionControls()
        Dim otherControl As Boolean = True
        Select Case m_oSes.ActivityType
            Case SES_BROADCAST, SES_MONITOR
                UpdatePairingControls()

            Case 2014, 2015
                otherControl = False
        End Select
        UpdateOtherControls(otherControl)


        UpdateSessionStateControls()

    End Sub
    ''' <summary>
    ''' Arming locks the method controls, while stopping or pausing unlocks the group-size and
    ''' pairing controls. Any other state leaves them unchanged.
    ''' </summary>
    Private Sub UpdatePairingControls()

        Select Case m_oSes.SessionState
            Case clsSession.SessionStates.SESSION_ARMED
                DisableMethodControls(True, False)

            Case clsSession.SessionStates.SESSION_STOPPED, clsSession.SessionStates.SESSION_PAUSE_BLOCK_REC
                txtGroupSize.Enabled = True
                imgGroupScrollDown.Enabled = True
                imgGroupScrollUp.Enabled = True
                ucBtnFixed.Enabled = True
                ucBtnRandom.Enabled = True
                ucBtnManual.Enabled = True
                ucBtnSave.Enabled = True
                ucBtnLoad.Enabled = True
        End Select

    End Sub
    ''' <summary>
    ''' Sets the free and lock images, enabled states and label colours. bEnable is only read, never
    ''' assigned.
    ''' </summary>
    Private Sub UpdateFreeLockButtons(ByRef bEnable As Boolean)


        ' Nothing is touched while the common control panel is hidden.
        If picCommonControls.Visible = False Then Exit Sub


        ' Free and lock can be offered only when free mode is possible and either replay or direct
        ' free mode is too. Otherwise both are greyed and disabled.
        If m_oSes.bFreeModePossible = True And (m_oSes.bReplayPossible Or m_oSes.bDirectFreeModePossible) Then
            If bEnable = True Then
                ' Val turns an empty or non-numeric Tag into 0, which counts as not pressed. In
                ' that case Free is offered and Lock disabled; a pressed Free offers Lock instead,
                ' so exactly one of the two is clickable.
                If VB.Val(picFree.Tag) = 0 Then
                    picFree.Image = frmDigiLab.imgFree(0).Image
                    picFree.Enabled = True
                    lblFree.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                    picLock.Image = frmDigiLab.imgLock(FORMLOCKDISABLED).Image
                    picLock.Enabled = False
                    lblLock.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                Else
                    picFree.Image = frmDigiLab.imgFree(FORMLOCKDISABLED).Image
                    picFree.Enabled = False
                    lblFree.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                    picLock.Image = frmDigiLab.imgLock(0).Image
                    picLock.Enabled = True
                    lblLock.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                End If
            Else
                If VB.Val(picFree.Tag) = 0 Then
                    ' When disabled, each button shows its grey image with a grey label. If its
                    ' Tag is non-zero it shows the grey "down" image with a light label, so a
                    ' pressed state stays visible.
                    picFree.Image = frmDigiLab.imgFree(FORMFREEGREY).Image
                    lblFree.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
                Else
                    picFree.Image = frmDigiLab.imgFree(FORMFREEGREYDOWN).Image
                    lblFree.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                End If
                picFree.Enabled = False
                If VB.Val(picLock.Tag) = 0 Then
                    picLock.Image = frmDigiLab.imgLock(FORMLOCKGREY).Image
                    lblLock.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
                Else
                    picLock.Image = frmDigiLab.imgLock(FORMLOCKGREYDOWN).Image
                    lblLock.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                End If
                picLock.Enabled = False
            End If
        Else
            picFree.Image = frmDigiLab.imgFree(FORMFREEGREY).Image
            picFree.Enabled = False
            lblFree.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
            picLock.Image = frmDigiLab.imgLock(FORMLOCKDISABLED).Image
            picLock.Enabled = False
            lblLock.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
        End If


    End Sub
    ''' <summary>
    ''' Disables the seven AP buttons and every method control. The session-call button ends up
    ''' enabled exactly when bDisableSessionCall is False, and the parameter itself is never
    ''' assigned.
    ''' </summary>
    Private Sub DisableAPButtons(ByRef bDisableSessionCall As Boolean)

        UpdateActivityButton(picAPOnOff, DigiScanClasses.ButtonState.STATE_DISABLED, False)
        UpdateActivityButton(picAPSample, DigiScanClasses.ButtonState.STATE_DISABLED, False)
        UpdateActivityButton(picAPRecord, DigiScanClasses.ButtonState.STATE_DISABLED, False)
        UpdateActivityButton(picAPReplay, DigiScanClasses.ButtonState.STATE_DISABLED, False)
        UpdateActivityButton(picAPStart, DigiScanClasses.ButtonState.STATE_DISABLED, False)
        UpdateActivityButton(picAPStop, DigiScanClasses.ButtonState.STATE_DISABLED, False)
        UpdateActivityButton(picAPCollect, DigiScanClasses.ButtonState.STATE_DISABLED, False)


        DisableAllMethodControls()


        If bDisableSessionCall Then
            ucBtnSessionCall.Enabled = False
        Else
            ucBtnSessionCall.Enabled = True
        End If
    End Sub
End Class
