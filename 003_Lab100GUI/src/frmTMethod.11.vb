' Drives the activity-panel buttons of frmTMethod (sample, start and stop) and steps through the
' numbered sections of activity types 2021 and 2022. Mouse-down on start or sample first checks
' the button's Tag. It then changes record options, the audio source and the session state through
' SetSessionState and the sm_ calls, and marks connected group members. Mouse-down on stop pauses
' any CD player and, for 2021 and 2022, moves m_lTEM4Section or m_lTEM8Section forward by one.
' Those counters and m_oSes decide which branch later clicks take, so sections must be started and
' stopped in order. msuStop adds work for certain 2021 sections, and the show helpers rebuild
' lblExam from the counters, formatting times with strDuration.
#Region "Imports"

Option Explicit On

Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Security.Permissions
Imports clsGroupP
Imports Pridelio.ScreenTransfer
Imports System.IO
Imports Shell32
Imports Pridelio.AudioConvert


Imports System

#End Region

Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts as a toggle keyed on the button's Tag: a Tag that Val reads as 0 starts sampling, and
    ''' any other value ends it and restores the normal record settings.
    ''' </summary>
    Private Sub picAPSample_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPSample.MouseDown
        ' Start branch: disables the other activity buttons and shows this one in state 2 before
        ' touching the session.
        If Val(picAPSample.Tag) = 0 Then
            DisableAPButtons(False)
            UpdateActivityButton(picAPSample, 2, False)
            ' For type 2010 the record options are set from m_ID with the first flag on and the
            ' others off, and the session is marked as ActivityState 1 with MasterRecState 8.
            If m_oSes.ActivityType = 2010 Then
                Call sm_Set_Record_Options((m_ID), 1, 0, 0)
                m_oSes.ActivityState = 1
                m_oSes.MasterRecState = 8
            End If
            ' For type 2020 the session call is switched on through smSetSessionCall with 1, and
            ' its button is disabled so it cannot be toggled while sampling; the release branch
            ' turns it back on.
            If (m_oSes.ActivityType = 2020) Then
                ucBtnSessionCall.Enabled = False
                APPLOG.WriteLine("-> smSetSessionCall(" & CStr(m_oSes.lSessionID) & "," & CStr(1) & ")")
                m_lRetVal = smSetSessionCall(m_oSes.lSessionID, 1)
                Call SessionCallLight(True)
            End If
        Else
            ' Release branch: refreshes the session controls and the activity buttons before the
            ' record options are restored.
            UpdateSessionControls()
            UpdateAPButtons(2)
            If (m_oSes.ActivityType = 2020) Then
                Call sm_Set_Record_Options((m_oSes.lSessionID), 2, 1, 0)
                If (m_oSes.ActivityType = 2020) Then
                    APPLOG.WriteLine("-> smSetSessionCall(" & CStr(m_oSes.lSessionID) & "," & CStr(0) & ")")
                    m_lRetVal = smSetSessionCall(m_oSes.lSessionID, 0)
                    Call SessionCallLight(False)
                    ucBtnSessionCall.Enabled = True
                End If
            Else
                ' Other types restore the record options from the session's own track flags, each
                ' mapped to 1 or 0 by IIf; for example, master on and student off gives options
                ' (id, 1, 0, 0).
                Call sm_Set_Record_Options((m_oSes.lSessionID), IIf(m_oSes.bRecordMasterTrack, 1, 0), IIf(m_oSes.bRecordStudentTrack, 1, 0), 0)
            End If
            ' Both release paths leave the session in ActivityState 4 with MasterRecState 32,
            ' whatever the activity type.
            m_oSes.ActivityState = 4
            m_oSes.MasterRecState = 32
        End If
    End Sub

    ''' <summary>
    ''' Hover highlight only; the same pattern is used for every panel picture below.
    ''' </summary>
    Private Sub picAPSample_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPSample.MouseMove
        SetButtonHilit(picAPSample)
    End Sub

    ''' <summary>
    ''' Starts the current activity or exam section. Each case acts only while the start button's
    ''' Tag reads as 0 under Val, and the branch taken depends on ActivityType and, for 2021 and
    ''' 2022, on the current section counter.
    ''' </summary>
    Private Sub picAPStart_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPStart.MouseDown

        Dim m As clsStudent
        Dim lTEM4Section As Short
        Dim strMsg As String
        Dim sSourceName As String
        Dim iSource As Integer

        ' Types 2010 and 2020 share one path; 2022 and 2021 each have their own path keyed on the
        ' section counter.
        Select Case m_oSes.ActivityType
            Case 2010, 2020
                If Val(picAPStart.Tag) = 0 Then
                    Call frmDigiLab.EnableMainButtons(False, False, False, False, False)
                    DisableAPButtons(True)
                    UpdateActivityButton(picAPStart, 2, False)
                    UpdateActivityButton(picAPStop, 0, False)
                    ucBtnSuspend.Enabled = True
                    ' When SessionState is 1, a connected session call is first ended by invoking
                    ' its click handler and resetting the button state, and only then is the
                    ' session moved to state 3.
                    If m_oSes.SessionState = 1 Then
                        If m_bSessionCallConnected Then
                            ucBtnSessionCall_Click(ucBtnSessionCall, Nothing)
                            ucBtnSessionCall.ButtonState = False
                        End If
                        SetSessionState(3, False, False, "", "")
                    Else
                        ' Otherwise each member who is in this session, present and connected gets
                        ' rec state "D" before the session goes to state 3.
                        For Each m In GROUP.cGroupMembers
                            If m.lSessionID = m_ID And m.Present And m.bConnected Then
                                Select Case m_oSes.ActivityType
                                    Case 2010 : m.UpdateStudRecState("D", True)
                                    Case 2020 : m.UpdateStudRecState("D", True)
                                End Select
                            End If
                        Next m
                        If m_oSes.ActivityType = 2020 Then
                            m_oSes.ActivityState = 4
                            m_oSes.ActivityState = 1
                            ' Background copying is started only in operating modes 2 or 8, and
                            ' only when both student-track recording and background collection are
                            ' on; fCopyBG keeps the new form in a field.
                            If (UI.lOperMode = 2 Or UI.lOperMode = 8) And _
                                m_oSes.bRecordStudentTrack And m_oSes.bEnableBackgroundCollection _
                                Then
                                fCopyBG = New frmCopyBG()
                                fCopyBG.bGEPT = True

                                Call fCopyBG.StartSaving(m_oSes, "", "")
                            End If
                        End If
                        SetSessionState(3, False, False, "", "")
                    End If
                    ucBtnSessionCall.Enabled = False
                    ucBtnExitSession.Enabled = False
                End If
            ' Type 2022 branches on m_lTEM8Section: listening sections play a program source with
            ' no recording, while the recording and comment sections record the student track
            ' only.
            Case 2022
                If Val(picAPStart.Tag) = 0 Then
                    Call frmDigiLab.EnableMainButtons(False, False, False, False, False)
                    DisableAPButtons(True)
                    UpdateActivityButton(picAPStart, 2, False)
                    UpdateActivityButton(picAPStop, 0, False)
                    showTEM8SectionName() 'just in case, normally - repeat of sample of a section name
                    ' Both track flags are cleared both before and after SetSessionState in the
                    ' listening sections.
                    Select Case m_lTEM8Section
                        Case TEM8_SECTION_LIST1, TEM8_SECTION_LIST2
                            m_oSes.bRecordStudentTrack = False
                            m_oSes.bRecordMasterTrack = False
                            ' A session already in state 1 moves to state 3; any other state is
                            ' set to 1.
                            If m_oSes.SessionState = 1 Then
                                Call SetSessionState(3, False, False, "", "")
                            Else
                                Call SetSessionState(1, False, False, "", "")
                            End If
                            m_oSes.bRecordStudentTrack = False
                            m_oSes.bRecordMasterTrack = False
                            ' An empty ProgSourceName falls back to ProgramSource_NONE. The
                            ' ELICE_MEDIA source leaves the status label and audio line unchanged,
                            ' and any other name is looked up in cProgramSources for both.
                            sSourceName = m_oSes.ProgSourceName
                            If sSourceName = "" Then sSourceName = "ProgramSource_NONE"
                            If sSourceName <> "ProgramSource_ELICE_MEDIA" Then
                                UI.ActiveStatusbar.lblFile.Text = UI.cProgramSources.Item(sSourceName).sName
                                iSource = m_oSes.lSessionID
                                Call sm_Set_SessionAudioSource(iSource, UI.cProgramSources.Item(sSourceName).LineID)
                            End If
                            UpdateTrackOptions()
                        ' Recording sections route the NONE line to the session, and
                        ' SetSessionState gets the suffix "_1", "_2" or "_3" with a message built
                        ' from TEM8_UNINAME and TEM8_EXAMNUM.
                        Case TEM8_SECTION_REC1, TEM8_SECTION_REC2, TEM8_SECTION_COMMENT
                            If m_lTEM8Section = TEM8_SECTION_COMMENT Then Call setStudentActionTimer_TEM8(TEM8_WAIT_TIME1)
                            m_oSes.bRecordStudentTrack = True
                            m_oSes.bRecordMasterTrack = False
                            UI.ActiveStatusbar.lblFile.Text = UI.cProgramSources.Item("ProgramSource_STUDENT").sName
                            sm_Set_SessionAudioSource(CInt(m_oSes.lSessionID), CInt((UI.cProgramSources.Item("ProgramSource_NONE").LineID)))
                            strMsg = TEM8_UNINAME & " Exam " & TEM8_EXAMNUM
                            If m_lTEM8Section = TEM8_SECTION_REC1 Then Call SetSessionState(1, False, False, "_1", strMsg)
                            If m_lTEM8Section = TEM8_SECTION_REC2 Then Call SetSessionState(1, False, False, "_2", strMsg)
                            If m_lTEM8Section = TEM8_SECTION_COMMENT Then Call SetSessionState(1, False, False, "_3", strMsg)
                            UpdateTrackOptions()
                            ' The comment section needs no stop click: after the second timer it
                            ' greys start, enables collect and advances the section counter
                            ' itself.
                            If m_lTEM8Section = TEM8_SECTION_COMMENT Then
                                Call setStudentActionTimer_TEM8(TEM8_WAIT_TIME2)
                                UpdateActivityButton(picAPStart, 3, False)
                                UpdateActivityButton(picAPCollect, 0, False)
                                m_lTEM8Section = m_lTEM8Section + 1
                                showTEM8SectionName()
                            End If
                    End Select
                End If
            ' Type 2021 branches on m_lTEM4Section: 5, 8 and 10 are student recording sections, 1,
            ' 2, 6 and 9 use the teacher source, and 3, 4 and 7 use the session's program source.
            Case 2021
                If Val(picAPStart.Tag) = 0 Then
                    Call frmDigiLab.EnableMainButtons(False, False, False, False, False)
                    DisableAPButtons(True)
                    UpdateActivityButton(picAPStart, 2, False)
                    UpdateActivityButton(picAPStop, 0, False)
                    ucBtnSuspend.Enabled = True
                    m_lTEM4PlayedNum = 1
                    ' The section is copied before the switch because the recording branches
                    ' increment m_lTEM4Section. The Exit Sub test and the later Select must still
                    ' see the section that was started, not the next one.
                    lTEM4Section = m_lTEM4Section
                    Call sm_Set_Record_Options((m_oSes.lSessionID), 2, 1, 0)
                    ' Record options are set to (session, 2, 1, 0) for every section before the
                    ' source is chosen.
                    Select Case lTEM4Section
                        Case 5, 8, 10 'Students record
                            m_sTEM4DisplayString = "(students recording)"
                            ' Section 10 is the last recording section: it uses a 240 second
                            ' timer, moves the counter to 11, passes the session through states 3
                            ' and 4, and enables only collect.
                            If lTEM4Section = 10 Then
                                sSourceName = "ProgramSource_NONE"
                                UI.ActiveStatusbar.lblFile.Text = UI.cProgramSources.Item(sSourceName).sName
                                iSource = m_oSes.lSessionID
                                Call sm_Set_SessionAudioSource(iSource, UI.cProgramSources.Item(sSourceName).LineID)
                                Call SetSessionState(3, False, False, "", "")
                                Call setStudentActionTimer(240)
                                m_lTEM4Section = m_lTEM4Section + 1
                                showTEM4SectionName()
                                lblExam.Text = TRANSLATION.text(10569, "")
                                UpdateActivityButton(picAPStart, 3, False)
                                UpdateActivityButton(picAPCollect, 0, False)
                                Call SetSessionState(4, False, False, "", "")
                                ' hide all pairs
                                UI.bShowRecStatuses = False
                                frmDigiLab.picRecStatuses.Image = frmDigiLab.imgRecS(2).Image
                                frmDigiLab.lblRecStatuses.ForeColor = ColorTranslator.FromOle(RGB(36, 26, 23))
                                Call RefreshStudentIcons(-1)
                            Else
                                ' Sections 5 and 8 silence the source, suspend the session through
                                ' its suspend handler, start a 180 second timer and advance to the
                                ' next section.
                                UI.ActiveStatusbar.lblFile.Text = UI.cProgramSources.Item("ProgramSource_NONE").sName
                                Call sm_Set_SessionAudioSource((m_oSes.lSessionID), (UI.cProgramSources.Item("ProgramSource_NONE").LineID))
                                ucBtnSuspend_Click(ucBtnSuspend, Nothing)
                                Call setStudentActionTimer(180)
                                m_lTEM4Section = m_lTEM4Section + 1
                                showTEM4SectionName()
                            End If
                        ' These sections play the teacher line and then continue below to set the
                        ' session state.
                        Case 1, 2, 6, 9 'Teacher Message or Demo
                            UI.ActiveStatusbar.lblFile.Text = UI.cProgramSources.Item("ProgramSource_TEACHER").sName
                            Call sm_Set_SessionAudioSource((m_oSes.lSessionID), (UI.cProgramSources.Item("ProgramSource_TEACHER").LineID))
                        ' Uses the same source lookup as the 2022 listening sections, with the
                        ' same NONE default and the same ELICE_MEDIA exception.
                        Case 3, 4, 7 'Demo (MP3 file)
                            sSourceName = m_oSes.ProgSourceName
                            If sSourceName = "" Then sSourceName = "ProgramSource_NONE"
                            If sSourceName <> "ProgramSource_ELICE_MEDIA" Then
                                UI.ActiveStatusbar.lblFile.Text = UI.cProgramSources.Item(sSourceName).sName
                                Call sm_Set_SessionAudioSource((m_oSes.lSessionID), (UI.cProgramSources.Item(sSourceName).LineID))
                            End If
                    End Select

                    ' Recording sections have finished their setup above, so they skip the
                    ' session-state handling below.
                    If lTEM4Section = 5 Or lTEM4Section = 8 Or lTEM4Section = 10 Then Exit Sub '-- students recording

                    ' From SessionState 1, any session call is ended and the session goes to state
                    ' 3; sections 2, 4, 6 and 9 then go on to state 5, while 1, 3 and 7 stay at 3.
                    If m_oSes.SessionState = 1 Then
                        If m_bSessionCallConnected Then
                            ucBtnSessionCall_Click(ucBtnSessionCall, Nothing)
                            ucBtnSessionCall.ButtonState = False
                        End If
                        SetSessionState(3, False, False, "", "")
                        Select Case lTEM4Section
                            Case 1
                            Case 2, 6, 9 : SetSessionState(5, False, False, "", "")
                            Case 3, 7
                            Case 4 : SetSessionState(5, False, False, "", "")
                        End Select
                    Else
                        ' Otherwise the pair names are saved to the tags, the recording statuses
                        ' are shown, m_lTEM4Duration is reset to 0, and connected session members
                        ' are marked "D" before state 3.
                        frmDigiLab.savePairNameToTheTag()
                        UI.bShowRecStatuses = True
                        frmDigiLab.picRecStatuses.Image = frmDigiLab.imgRecS(2).Image
                        frmDigiLab.lblRecStatuses.ForeColor = ColorTranslator.FromOle(RGB(36, 26, 23))
                        Call RefreshStudentIcons(-1)
                        m_lTEM4Duration = 0

                        For Each m In GROUP.cGroupMembers
                            If m.lSessionID = m_ID And m.Present And m.bConnected Then
                                m.UpdateStudRecState("D", True)
                            End If
                        Next m

                        SetSessionState(3, False, False, "", "")
                        ucBtnSessionCall.Enabled = False
                        ucBtnExitSession.Enabled = True
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Does extra per-section work for 2021 when a section stops; the 2022 comment case does
    ''' nothing here.
    ''' </summary>
    Public Sub msuStop()
        Select Case m_oSes.ActivityType
            Case 2021
                Select Case m_lTEM4Section
                    Case 3
                        ' Section 3 resets the tape count for m_ID; a nonzero return is reported
                        ' through ShowDLLErrorWindow, and the method continues afterward.
                        m_lRetVal = smSetTapecount(m_ID, 0)
                        If m_lRetVal <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC + "smSetTapecount(" + ERR_CANNOT_CONTINUE, False, "")
                        ' Saves the master-track flag and turns master recording off for section
                        ' 3. Section 4 restores it from mySaveMasterTrack, so section 3 must have
                        ' run first for the restored value to mean anything.
                        mySaveMasterTrack = m_oSes.bRecordMasterTrack
                        m_oSes.bRecordMasterTrack = False
                        UpdateTrackOptions()
                    Case 4
                        m_oSes.bRecordMasterTrack = mySaveMasterTrack
                        UpdateTrackOptions()
                        ' Sections 4 and 7 run the sequence state 5, 180 second timer, state 6,
                        ' 180 second timer, state 5, and then switch student recording on.
                        Call SetSessionState(5, False, False, "", "")
                        Call setStudentActionTimer(180)
                        Call SetSessionState(6, False, False, "", "")
                        Call setStudentActionTimer(180)
                        Call SetSessionState(5, False, False, "", "")
                        m_oSes.bRecordStudentTrack = True
                    Case 7
                        Call SetSessionState(5, False, False, "", "")
                        Call setStudentActionTimer(180)
                        Call SetSessionState(6, False, False, "", "")
                        Call setStudentActionTimer(180)
                        Call SetSessionState(5, False, False, "", "")
                        m_oSes.bRecordStudentTrack = True
                End Select
            Case 2022
                Select Case m_lTEM8Section
                    Case TEM8_SECTION_COMMENT
                End Select
        End Select
    End Sub

    Private Sub picAPStart_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPStart.MouseMove
        SetButtonHilit(picAPStart)
    End Sub
    ''' <summary>
    ''' Writes the member count of the active tab's group into txtGroupSizeAP and enables or
    ''' disables the grouping controls by the flag. The scroll box is moved to the text box's right
    ''' edge and made visible whatever the flag. The ByRef argument is only read.
    ''' </summary>
    Private Sub ShowTEM4GroupingControls(ByRef show_Renamed As Boolean)
        Dim iGroup As Integer = UI.sActiveTab
        Dim ovrl As Boolean = False, studentnum As Integer = 0
        studentnum = GetSessionMembersCount(iGroup, ovrl)
        Me.txtGroupSizeAP.Text = studentnum
        Me.picGroupScrollAP.Enabled = show_Renamed
        Me.txtGroupSizeAP.Enabled = show_Renamed
        Me.imgGroupScrollDownAP.Enabled = show_Renamed
        Me.imgGroupScrollUpAP.Enabled = show_Renamed
        Me.ucBtnFixedAP.Enabled = show_Renamed
        Me.ucBtnManualAP.Enabled = show_Renamed
        With picGroupScrollAP
            .Left = Me.txtGroupSizeAP.Left + Me.txtGroupSizeAP.Width
            .Top = Me.txtGroupSizeAP.Top
            .Visible = True
        End With
        With imgGroupScrollUpAP
            .Cursor = Cursors.Arrow
        End With
        With Me.imgGroupScrollDownAP
            .Cursor = Cursors.Arrow
        End With
    End Sub

    ''' <summary>
    ''' Formats a count of seconds as mm:ss, or hh:mm:ss once it reaches an hour.
    ''' </summary>
    Function strDuration(ByRef dur As Integer) As String
        Dim s As String
        Dim hh, mm, ss As Integer
        ' Integer division splits the value: 3725 gives hh 1, mm (3725 - 3600) \ 60 = 2 and ss 5,
        ' so the result is "01:02:05"; 125 gives hh 0 and the result "02:05".
        hh = dur \ 3600
        mm = (dur - hh * 60 * 60) \ 60
        ss = (dur - hh * 60 * 60 - mm * 60)
        If hh = 0 Then
            s = mm.ToString("#00") & ":" & ss.ToString("#00")
        Else
            s = hh.ToString("#00") & ":" & mm.ToString("#00") & ":" & ss.ToString("#00")
        End If
        strDuration = s
    End Function
    ''' <summary>
    ''' Rebuilds lblExam for the current 2021 section. The label is always the prefix text 10569
    ''' plus either the section's name or, when displayTimer is set, the running status and
    ''' duration.
    ''' </summary>
    Private Sub showTEM4SectionName(Optional ByVal displayTimer As Boolean = False)
        lblExam.Text = ""
        ' Sections 5, 8 and 10 share text 10639, matching the three student recording sections;
        ' counters outside 1 to 10 blank the label.
        If Not displayTimer Then
            Select Case m_lTEM4Section
                Case 1
                    lblExam.Text = TRANSLATION.text(10569, "") & " " & TRANSLATION.text(11187, "")
                Case 2
                    lblExam.Text = TRANSLATION.text(10569, "") & " " & TRANSLATION.text(11188, "")
                Case 3
                    lblExam.Text = TRANSLATION.text(10569, "") & " " & TRANSLATION.text(11189, "")
                Case 4
                    lblExam.Text = TRANSLATION.text(10569, "") & " " & TRANSLATION.text(11190, "")
                Case 5
                    lblExam.Text = TRANSLATION.text(10569, "") & " " & TRANSLATION.text(10639, "")
                Case 6
                    lblExam.Text = TRANSLATION.text(10569, "") & " " & TRANSLATION.text(11191, "")
                Case 7
                    lblExam.Text = TRANSLATION.text(10569, "") & " " & TRANSLATION.text(11192, "")
                Case 8
                    lblExam.Text = TRANSLATION.text(10569, "") & " " & TRANSLATION.text(10639, "")
                Case 9
                    lblExam.Text = TRANSLATION.text(10569, "") & " " & TRANSLATION.text(11193, "")
                Case 10
                    lblExam.Text = TRANSLATION.text(10569, "") & " " & TRANSLATION.text(10639, "")
                Case Else
                    lblExam.Text = ""
            End Select
        Else
            ' Timer mode ignores the section and shows m_sTEM4DisplayString, for example
            ' "(students preparing)", followed by m_lTEM4Duration through strDuration.
            lblExam.Text = TRANSLATION.text(10569, "") & " " & m_sTEM4DisplayString & "  " & strDuration(m_lTEM4Duration)
        End If
    End Sub
    ''' <summary>
    ''' Sections 4 to 8 each have a name. Any other section leaves sSectionName unset, so the label shows no
    ''' section name, plus the timer when displayTimer is set.
    ''' </summary>
    Private Sub showTEM8SectionName(Optional ByVal displayTimer As Boolean = False)
        lblExam.Text = ""
        Dim sSectionName As String
        Select Case m_lTEM8Section
            Case TEM8_SECTION_LIST1
                sSectionName = TRANSLATION.text(4, "")
            Case TEM8_SECTION_REC1
                sSectionName = TRANSLATION.text(5, "")
            Case TEM8_SECTION_LIST2
                sSectionName = TRANSLATION.text(6, "")
            Case TEM8_SECTION_REC2
                sSectionName = TRANSLATION.text(7, "")
            Case TEM8_SECTION_COMMENT
                sSectionName = TRANSLATION.text(8, "")
        End Select
        lblExam.Text = sSectionName
        ' The timer text is taken from m_lTEM8Duration and appended after a single space.
        If displayTimer Then
            lblExam.Text = lblExam.Text & " " & strDuration(m_lTEM8Duration)
        End If
    End Sub
    ''' <summary>
    ''' Ends the current activity step. Every type goes to ActivityState 2 with MasterRecState 32,
    ''' refreshes the main buttons and pauses a CD player if one exists; 2021 and 2022 also move
    ''' their section counter forward.
    ''' </summary>
    Private Sub picAPStop_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPStop.MouseDown

        Select Case m_oSes.ActivityType
            ' Types 2010 and 2020 run the same steps and leave exit-session disabled, unlike 2021
            ' and 2022.
            Case 2010
                UpdateAPButtons(6)
                m_oSes.ActivityState = 2
                m_oSes.MasterRecState = 32
                Call frmDigiLab.UpdateMainButtons()
                ucBtnSessionCall.Enabled = True
                ucBtnExitSession.Enabled = False
                UpdateAPButtons(6)
                If Not fCDPlayer Is Nothing Then fCDPlayer.CDPause()
            Case 2020
                UpdateAPButtons(6)
                m_oSes.ActivityState = 2
                m_oSes.MasterRecState = 32
                Call frmDigiLab.UpdateMainButtons()
                ucBtnSessionCall.Enabled = True
                ucBtnExitSession.Enabled = False
                UpdateAPButtons(6)
                If Not fCDPlayer Is Nothing Then fCDPlayer.CDPause()
            ' For 2021, exit-session stays enabled and the activity buttons are set to 8 after 6.
            Case 2021
                UpdateAPButtons(6)
                m_oSes.ActivityState = 2
                m_oSes.MasterRecState = 32
                Call frmDigiLab.UpdateMainButtons()
                ucBtnSessionCall.Enabled = True
                ucBtnExitSession.Enabled = True
                UpdateAPButtons(8)
                If Not fCDPlayer Is Nothing Then fCDPlayer.CDPause()
                Call EnableComboControls(txtSourceCombo, True)
                ' Stopping sections 4, 7 or 9 begins a 180 second preparation period in session
                ' state 5, with "(students preparing)" as the status for the timer label.
                Select Case m_lTEM4Section
                    Case 4
                        m_sTEM4DisplayString = "(students preparing)"
                        Call SetSessionState(5, False, False, "", "")
                        Call setStudentActionTimer(180)
                    Case 7
                        m_sTEM4DisplayString = "(students preparing)"
                        Call SetSessionState(5, False, False, "", "")
                        Call setStudentActionTimer(180)
                    Case 9
                        m_sTEM4DisplayString = "(students preparing)"
                        Call SetSessionState(5, False, False, "", "")
                        Call setStudentActionTimer(180)
                        Call EnableComboControls(txtSourceCombo, True)
                End Select
                ' Every stop advances the section and resets m_lTEM4PlayedNum, so the next start
                ' click opens the following section; for example, a stop in section 9 moves the
                ' counter to 10, the pairing step.
                m_lTEM4Section = m_lTEM4Section + 1
                showTEM4SectionName()
                m_lTEM4PlayedNum = 0
                ' At section 10 the grouping controls are enabled and the pairing press count is
                ' cleared; beyond 10 they are disabled and only the prefix is shown.
                If m_lTEM4Section = 10 Then
                    ShowTEM4GroupingControls(True)
                    m_lTEM4PairingPressedTimes = 0
                    UpdateActivityButton(picAPStart, 3, False)

                ElseIf m_lTEM4Section > 10 Then
                    lblExam.Text = TRANSLATION.text(10569, "")
                    UpdateActivityButton(picAPStart, 3, False)
                    ' Collect is enabled only on reaching exactly 11.
                    If m_lTEM4Section = 11 Then UpdateActivityButton(picAPCollect, 0, False)
                    ShowTEM4GroupingControls(False)
                Else
                    ShowTEM4GroupingControls(False)
                End If

            ' For 2022, stopping a listening section enables collect, stopping a recording section
            ' moves the session to state 5, and stopping the comment section greys start and
            ' enables collect.
            Case 2022
                UpdateAPButtons(6)
                m_oSes.ActivityState = 2
                m_oSes.MasterRecState = 32
                Call frmDigiLab.UpdateMainButtons()
                ucBtnSessionCall.Enabled = True
                ucBtnExitSession.Enabled = True
                UpdateAPButtons(8)

                If Not fCDPlayer Is Nothing Then fCDPlayer.CDPause()
                Call EnableComboControls(txtSourceCombo, True)
                'go to next step when stopped
                Select Case m_lTEM8Section
                    Case TEM8_SECTION_LIST1
                        Call EnableComboControls(txtSourceCombo, False)
                        UpdateActivityButton(picAPCollect, 3, False)
                    Case TEM8_SECTION_LIST2
                        UpdateActivityButton(picAPCollect, 3, False)
                    Case TEM8_SECTION_REC1
                        Call SetSessionState(5, False, False, "", "")
                        Call EnableComboControls(txtSourceCombo, True)
                    Case TEM8_SECTION_REC2
                        Call SetSessionState(5, False, False, "", "")
                    Case TEM8_SECTION_COMMENT
                        UpdateActivityButton(picAPStart, 3, False)
                        UpdateActivityButton(picAPCollect, 0, False)
                End Select
                ' The counter advances after every 2022 stop, and the label is rebuilt for the new
                ' section.
                m_lTEM8Section = m_lTEM8Section + 1
                showTEM8SectionName()
        End Select
    End Sub

    Private Sub picAPStop_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAPStop.MouseMove
        SetButtonHilit(picAPStop)
    End Sub

    Private Sub picAudioOnDemand_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAudioOnDemand.MouseMove
        SetButtonHilit(picAudioOnDemand)
    End Sub

    Private Sub picCommonControls_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picCommonControls.MouseMove
        SetButtonHilit(picCommonControls)
    End Sub
End Class
