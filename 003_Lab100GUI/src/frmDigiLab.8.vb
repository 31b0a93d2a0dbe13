' Handles a click on a student in the teacher's classroom view and provides the screen-sharing
' status checks and the start of a screen broadcast. StudentClick first filters out clicks that
' global UI state blocks. It then branches on the student's flags and on the form mode m_lMode to
' name, monitor, answer a teacher call, set a source student, pair or group, move a student into a
' session, or send a library item. The status properties read colModelView, colScreenServer,
' studAutoscan, studMonitor and listLockedSessions, each under its own lock object.
' StartScreenToStudents can show a modal audio-source dialog whose ButtonPressed handler sets
' m_bTeacherPcAsSource before the broadcast reads it, then stores the multicast address in
' colScreenServer under the session key.
Imports System.Threading
Imports Lab100_GUI.modLanguageTools
Imports Lab100_GUI.modGeneralTools
Imports CommunicationPlatform.Api
Imports CommunicationPlatform.Telecom.Shared

Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form
    Implements CommunicationPlatform.IServerControl
    Implements CommunicationPlatform.LocalLogger

    ''' <summary>
    ''' Guards run first and exit without changing anything; only after them does the mode dispatch
    ''' run. bAutoStep is True when the click comes from autoscan: autoscan is then not switched off
    ''' and the record-window path does not restart monitoring. A non-zero Shift stops modes 3 and 5
    ''' from sending to the student. bContrBtnDown is not read here.
    ''' </summary>
    Public Sub StudentClick(ByVal lStudentIndex As Integer, Optional ByVal bAutoStep As Boolean = False, Optional ByRef bContrBtnDown As Boolean = False, Optional ByRef Shift As Short = 0) Implements CommunicationPlatform.IServerControl.StudentClick
        Dim bFound As Boolean
        Dim student, studentTemp As clsStudent
        Dim bConnectToTeacher, bLocalRedir, bTSAudio As Boolean
        Dim clickedSession As clsSession

        ' Every click is ignored while a model student is on, an all-call is connected or the
        ' screen is being sent to students, so a broadcast started by StartScreenToStudents locks
        ' this handler until that flag is cleared.
        If UI.bIsModelStudentOn Then Exit Sub

        If UI.bAllCallConnected Then

            Exit Sub

        End If

        If UI.bScreenToStudentsActive Then
            Exit Sub
        End If

        GetCurrentSessionProperties()

        ' The member is looked up by the click index converted to a string key, the same key form
        ' used for the later pairing and session lookups.
        student = GROUP.cGroupMembers.Item(CStr(lStudentIndex))

        ' The last clicked index is stored only for present students; the automonitor branch below
        ' monitors this stored value rather than the local index, so both refer to the same
        ' student on this path.
        If student.Present Then
            UI.lLastClickedStudent = lStudentIndex
        End If

        'LBW 12273 - Only connected students can be manipulated. Doesn't work for
        'direct student connection (where a student is clicked to connect loginname
        'and password) but that doesn't need to take place in the teacher dimming screen mode.
        If Not student.bConnected Then Exit Sub

        'Customer PCs will be stuck in 'setup mode', therefore block any clicks on them..
        If student.Absent Then
            ' An absent student is accepted only while the session state is 5, the same state that
            ' mode 1 tests below to set students absent or unsessioned.
            If m_lSessionState <> 5 Then Exit Sub
        End If

        '--- establish connection to targeted student and start naming this student


        If student.bSelfAccess Then
            ' Self-access students go straight to naming and skip every mode-specific branch
            ' below.
            StartStudentNaming(lStudentIndex, student)

            '--- redirect local if student is PC
        ElseIf m_lMode = 6 Then
            ' Mode 6 lasts one click: the monitor view opens only for a PC student, but the form
            ' returns to mode 0 for any student.
            If student.IsPCStudent Then StartMonitorView(student)
            m_lMode = 0

        Else
            '--- you cannot participate in an activity if you haven't logged in yet?
            If student.Present And Not student.lSessionID = 99 Then
                ' A present student with a session ID other than 99 is not handled further while
                ' the active session has activity type 2010 and state 1.
                If UI.cSessions.Count > 0 Then
                    If UI.ActiveSession.ActivityType = 2010 Then
                        If UI.ActiveSession.SessionState = 1 Then Exit Sub
                    End If
                End If
            End If

            ' Modes 7 and 8 start a model view from a PC student. Mode 8 also requires the student
            ' to be in ScreenJobSession, so clicks on students of other sessions do nothing.
            If m_lMode = 7 OrElse _
             m_lMode = 8 Then
                If m_lMode = 8 Then
                    If student.lSessionID <> ScreenJobSession Then Exit Sub
                End If
                If student.IsPCStudent Then StartModelView(student, ScreenJobSession)
            Else
                ' A present student with a pending teacher call, clicked in mode 0, is answered.
                ' With no sessions the teacher connects at once. With a session call connected, a
                ' student of the active session only has the call reset, and a student of another
                ' session is ignored so that the running session call is kept. Without a session
                ' call the teacher connects.
                If student.Present And student.bTeacherCall And m_lMode = 0 Then
                    If UI.cSessions.Count = 0 Then
                        bConnectToTeacher = True
                    Else
                        If UI.ActiveMethodForm.m_bSessionCallConnected Then
                            If UI.ActiveSession.lSessionID = student.lSessionID Then
                                'Turn off teacher call and listen to self-access
                                ResetTeacherCalls(0, student.lStudentID)
                                bConnectToTeacher = False
                            Else
                                'DO NOT disconnect from current session
                                Exit Sub
                            End If
                        Else
                            bConnectToTeacher = True
                        End If
                    End If
                    ' The connect sequence resets calls, starts monitoring, hides the record form,
                    ' clears states 1 and 7, and opens the monitor panel with the intercom
                    ' pressed. It then exits, so the automonitor and mode handling below do not
                    ' run.
                    If bConnectToTeacher Then
                        '--- unmon student
                        For Each studentTemp In GROUP.cGroupMembers
                            ' Calls are reset for every member sharing the clicked student's pair
                            ' ID. When that ID is 99, only the clicked student's own call is
                            ' reset, so other students holding 99 keep their calls.
                            If student.lPairID = studentTemp.lPairID Then
                                If Not studentTemp.lPairID = 99 Then
                                    ResetTeacherCalls(0, studentTemp.lStudentID)
                                Else
                                    If student.lStudentID = studentTemp.lStudentID Then ResetTeacherCalls(0, studentTemp.lStudentID)
                                End If
                            End If
                        Next studentTemp

                        ' A non-zero return is reported through ShowDLLErrorWindow, and the
                        ' sequence then continues with the following steps.
                        m_lRetVal = smStartMonitor(0, student.lStudentID)
                        If m_lRetVal Then ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 0 & "," & student.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")

                        ShowStudRecForm(False, 0)

                        RemoveState(1)
                        RemoveState(7)
                        MonitorStudent(student.lStudentID)
                        ShowMonitorPanel(True, student.lStudentID)
                        fMonitorPanel.IntercomClick()
                        ' The monitor panel can be either of two form types; the cast is chosen by
                        ' type so that the intercom button shows pressed on whichever panel is
                        ' open.
                        If TypeOf fMonitorPanel Is frmMonitorPanel Then
                            CType(fMonitorPanel, frmMonitorPanel).ucBtnIntercom.ButtonState = True
                        Else
                            CType(fMonitorPanel, frmMonitorPanelHybrid).ucBtnIntercom.ButtonState = True
                        End If

                        RefreshStudentIcons(-1)

                        Exit Sub
                    End If
                End If

                '--- autoMonitor ON? - always move monitor to clicked student LBW 8715
                If UI.bAutomonitorStarted And student.Present Then
                    ' Monitoring moves to UI.lLastClickedStudent, which was set above because this
                    ' student is present.
                    m_lRetVal = smStartMonitor(0, UI.lLastClickedStudent)
                    If m_lRetVal Then ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 0 & "," & UI.lLastClickedStudent & ")" & ERR_CANNOT_CONTINUE, False, "")
                    'LBW 13698 - If StudentClick is called from inside autoscan, then don't
                    'reset autoscan!
                    If Not bAutoStep Then frmStudRecControls.AutoMonitor = False
                End If

                ' Mode 1 names the student. Every other mode first does monitoring and then the
                ' session-specific handling below.
                Select Case m_lMode
                    Case 1
                        StartStudentNaming(lStudentIndex, student)
                        ' In session state 5, naming also takes the student out of sessions. If
                        ' sessions exist, a present student is set absent and an absent one is
                        ' made unsessioned. With no sessions the student is set absent. The grade
                        ' view and status texts are then refreshed for that student.
                        If m_lSessionState = 5 Then
                            If UI.cSessions.Count > 0 Then
                                If student.Present Then
                                    SetAbsentStudent(student.lStudentID, -1)
                                Else
                                    SetUnSessionedStudent(student)
                                End If
                            Else
                                SetAbsentStudent(student.lStudentID, -1)
                            End If
                            frmGrade.refreshStudents(frmGrade.Session, student.lStudentID)
                            SetStatusTexts()
                        End If
                        RefreshStudentIcons(-1)

                        student = Nothing

                    Case Else

                        If student.Present And student.bConnected Then
                            ' When the record window is visible, its controls are retargeted to
                            ' this student instead of opening the monitor panel. Monitoring is
                            ' restarted only for manual clicks, and the intercom click handler is
                            ' called again while the intercom is connected.
                            If UI.bStudRecWindowVisible Then
                                With frmStudRecControls
                                    lblStudRecName.Text = student.sStudentName
                                    .TargetID = student.lStudentID
                                    If Not bAutoStep Then
                                        m_lRetVal = smStartMonitor(0, student.lStudentID)
                                        If m_lRetVal Then ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 0 & "," & student.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                                    End If

                                    If UI.bIntercomConnected Then .ucBtnIntercom_Click(.ucBtnIntercom, Nothing)
                                End With
                            Else
                                ShowMonitorPanel(True, lStudentIndex)
                                ShowStudRecForm(False, 0)
                            End If

                            ' A grade view on session 0 is refreshed with 0; otherwise it is
                            ' refreshed with the clicked student's session ID.
                            If frmGrade.Session = 0 Then
                                frmGrade.refreshStudents(0, lStudentIndex)
                            Else
                                frmGrade.refreshStudents(student.lSessionID, lStudentIndex)
                            End If

                        End If

                        '--- don't do anything if noone logs on ---
                        If UI.cSessions.Count = 0 And student.Present Then
                            '--- do not light session button if student is not in any session ---
                            RemoveState(7)
                            RemoveState(1)
                            RemoveState(3)
                            ' With no sessions, a present student is only monitored, and the
                            ' method ends here, so neither the session-call logic nor the mode
                            ' logic runs.
                            MonitorStudent(lStudentIndex)
                            RefreshStudentIcons(-1)
                            student = Nothing
                            Exit Sub
                        End If

                        '--- teacher starts listening to one's view ----
                        If m_bSessionCallConnected Then
                            ' During a session call, clicking a student of the active session
                            ' reconnects the session's students and makes this one the answering
                            ' student. When the session's source is "ProgramSource_LINE_IN",
                            ' nothing changes.
                            If student.lSessionID = UI.ActiveSession.lSessionID Then
                                If UI.ActiveSession.ProgSourceName = "ProgramSource_LINE_IN" Then
                                    Exit Sub
                                End If
                                RemoveState(2)
                                ConnectSessionStudents(True, UI.ActiveSession.lSessionID)
                                SetAnsweringStudent(lStudentIndex)
                            End If
                        Else
                            If student.Present Then

                                Select Case m_lMode
                                    ' Mode 4 toggles the source student. Clicking the current
                                    ' source restores the "ProgramSource_NONE" line and video and
                                    ' clears the status file text. Clicking any other student
                                    ' routes that student's line and video to the active session,
                                    ' makes it the session model student and shows its name.
                                    Case 4
                                        '--- set source student ---
                                        If isSourceStudent(student) Then
                                            SetSourceStudentID(False, student.lStudentID)
                                            sm_Set_SessionAudioSource(UI.ActiveSession.lSessionID, UI.cProgramSources.Item("ProgramSource_NONE").LineID)
                                            If UI.bIsVDSystemConfigured Then
                                                m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources.Item("ProgramSource_NONE").lVideoSource)
                                            End If
                                            UI.ActiveStatusbar.lblFile.Text = vbNullString
                                        Else
                                            SetSourceStudentID(True, student.lStudentID)
                                            sm_Set_SessionAudioSource(UI.ActiveSession.lSessionID, student.LineID)
                                            If UI.bIsVDSystemConfigured Then
                                                m_lRetVal = smSetVideoForTeacher1(student.lVideoConnectionID)
                                                '--- student view
                                                For Each studentTemp In GROUP.cGroupMembers
                                                    If studentTemp.lSessionID = student.lSessionID Then
                                                        ' Each student in the source student's session is
                                                        ' given the fixed value 196 through
                                                        ' smSetVideoForStudent.
                                                        m_lRetVal = smSetVideoForStudent(studentTemp.lVideoConnectionID, 196)
                                                    End If
                                                Next studentTemp
                                            End If
                                            APPLOG.WriteLine("-> smSetSessionModelStudent(" & student.lStudentID & "," & UI.ActiveSession.lSessionID & ")")
                                            m_lRetVal = smSetSessionModelStudent(student.lStudentID, UI.ActiveSession.lSessionID)
                                            UI.ActiveStatusbar.lblFile.Text = student.sStudentName
                                        End If
                                        RefreshStudentIcons(-1)

                                        ' The method form's select-source button handler runs
                                        ' after each toggle in either direction, with both
                                        ' arguments Nothing.
                                        UI.ActiveMethodForm.ucBtnSelectSourceStudent_Click(Nothing, Nothing)

                                    ' Mode 0 monitors the student. A student with session ID 99 is
                                    ' handled before the session lookup below, which uses the
                                    ' student's session ID as the key.
                                    Case 0
                                        If student.lSessionID = 99 Then
                                            RemoveState(3)
                                            RemoveState(1)
                                            HilightActiveSessionStudents()
                                            MonitorStudent(lStudentIndex)
                                            RefreshStudentIcons(-1)
                                            Exit Sub
                                        End If
                                        clickedSession = UI.cSessions.Item(CStr(student.lSessionID))
                                        Select Case clickedSession.ActivityType
                                            ' For activity types 2003, 2004 and 2009, states 1 and
                                            ' 3 are kept. A student with pair ID 99, or in a
                                            ' session whose state is not 1, is monitored alone;
                                            ' otherwise the whole pair is monitored.
                                            Case 2003, 2004, 2009
                                                'provisional implementation
                                                HilightActiveSessionStudents()
                                                '--- do not monitor pairs in the model view if partly logged in ----
                                                If student.lPairID = 99 Or clickedSession.SessionState <> 1 Then
                                                    MonitorStudent(lStudentIndex)
                                                Else
                                                    MonitorPair(student.lStudentID, False)
                                                End If
                                                RefreshStudentIcons(-1)
                                            Case Else
                                                RemoveState(3)
                                                RemoveState(1)
                                                HilightActiveSessionStudents()
                                                MonitorStudent(lStudentIndex)
                                                RefreshStudentIcons(-1)
                                        End Select

                                    Case 2
                                        ' Mode 2 builds pairs or groups. For session type 2021,
                                        ' m_lTEM4MakePairs chooses the flow: set gives pairing,
                                        ' clear gives grouping. Any other type gives pairing only
                                        ' for 2009 and grouping only for 2004. Example: type 2021
                                        ' with m_lTEM4MakePairs False sets bTSAudio, so only the
                                        ' grouping block below runs.
                                        If m_lSessionType = 2021 Then
                                            If m_lTEM4MakePairs Then
                                                bLocalRedir = True
                                                bTSAudio = False
                                            Else
                                                bTSAudio = True
                                                bLocalRedir = False
                                            End If
                                        Else
                                            bTSAudio = False
                                            bLocalRedir = False
                                        End If

                                        ' Pairing takes two clicks. m_lLastPairedStudent holds the
                                        ' pending first student, or 99 when none is pending, and
                                        ' m_lCurrentGroupID supplies the pair ID. Only students of
                                        ' the active session take part.
                                        If m_lSessionType = 2009 Or bLocalRedir Then
                                            If student.lSessionID = UI.ActiveSession.lSessionID Then
                                                ' A student whose pair label already shows the
                                                ' translated marker text but who is not the pending
                                                ' student is ignored.
                                                If lblStudentPair.Item(lStudentIndex).Text = TRANSLATION.text(10628, "") AndAlso lStudentIndex <> m_lLastPairedStudent Then
                                                    '--- cannot pair more than 2
                                                    Exit Sub
                                                End If
                                                If Not m_lLastPairedStudent = 99 Then
                                                    ' While a first student is pending, the second is
                                                    ' accepted only if its DeviceID equals the pending
                                                    ' student's.
                                                    If student.DeviceID <> GROUP.cGroupMembers(m_lLastPairedStudent + 1).DeviceID Then Exit Sub
                                                End If
                                                ' On the first click, any existing pair of this
                                                ' student is dissolved and the student takes the
                                                ' current group ID. Its label is shown in the pair
                                                ' colour with the marker text, and the method
                                                ' returns to wait for the partner.
                                                If m_lLastPairedStudent = 99 Then
                                                    '--- first pair button is pressed down, remove previous if any ---------
                                                    If student.lPairID <> 99 Then RemovePair(student.lPairID, UI.ActiveSession.lSessionID, False, -1)
                                                    m_lLastPairedStudent = lStudentIndex
                                                    student.lPairID = m_lCurrentGroupID
                                                    lblStudentPair.Item(lStudentIndex).ForeColor = ColorTranslator.FromOle(RGB(255, 0, 128))
                                                    lblStudentPair.Item(lStudentIndex).Visible = True
                                                    WriteShortName(TRANSLATION.text(10628, ""), lblStudentPair.Item(lStudentIndex))
                                                    Exit Sub
                                                Else
                                                    ' Clicking the student whose label shows the marker
                                                    ' cancels the pending pair and sets the pending
                                                    ' index back to 99.
                                                    If lblStudentPair.Item(student.lStudentID).Text = TRANSLATION.text(10628, "") Then
                                                        '--- just remove the button
                                                        RemovePair(student.lPairID, UI.ActiveSession.lSessionID, False, -1)
                                                        m_lLastPairedStudent = 99
                                                        Exit Sub
                                                    Else
                                                        ' Completing a pair dissolves the second student's
                                                        ' old pair and gives it the first student's pair ID.
                                                        ' Each member stores the other's student ID plus one
                                                        ' as lPairPosition. Example: for first ID 3 and
                                                        ' second ID 7, the first stores 8 and the second
                                                        ' stores 4.
                                                        RemovePair(student.lPairID, UI.ActiveSession.lSessionID, False, -1)
                                                        student.lPairID = GROUP.cGroupMembers(CStr(m_lLastPairedStudent)).lPairID
                                                        GROUP.cGroupMembers.Item(CStr(m_lLastPairedStudent)).lPairPosition = GROUP.cGroupMembers.Item(CStr(lStudentIndex)).lStudentID + 1
                                                        GROUP.cGroupMembers.Item(CStr(lStudentIndex)).lPairPosition = GROUP.cGroupMembers.Item(CStr(m_lLastPairedStudent)).lStudentID + 1
                                                        lblStudentPair.Item(m_lLastPairedStudent).ForeColor = ColorTranslator.FromOle(RGB(255, 0, 128))
                                                        lblStudentPair.Item(m_lLastPairedStudent).Visible = True
                                                        lblStudentPair.Item(lStudentIndex).ForeColor = ColorTranslator.FromOle(RGB(255, 0, 128))
                                                        lblStudentPair.Item(lStudentIndex).Visible = True
                                                        ' Each label shows the partner's name, not its own.
                                                        WriteShortName(lblStudentName.Item(m_lLastPairedStudent).Text, lblStudentPair.Item(lStudentIndex))
                                                        WriteShortName(lblStudentName.Item(lStudentIndex).Text, lblStudentPair.Item(m_lLastPairedStudent))

                                                        ' After a pair is completed, no click is pending and
                                                        ' the next pair gets a fresh group ID.
                                                        m_lLastPairedStudent = 99
                                                        m_lCurrentGroupID = m_lCurrentGroupID + 1

                                                        Me.picClassroom.Refresh()
                                                    End If
                                                End If
                                            End If
                                        End If

                                        ' Grouping has no pending state: each click tries to add
                                        ' the student to the group numbered m_lCurrentGroupID.
                                        If m_lSessionType = 2004 Or bTSAudio Then
                                            'SESSION_FORMAT_CONVERSATION  uses tab "Gruppsamtal" from the radio
                                            If student.lSessionID = UI.ActiveSession.lSessionID Then

                                                ' LBW 12422 TD 1078 MSUer i samma grupp/par måste ha samma Group ID
                                                ' Changed in the generated msu file and in the graphic (colored "groups");
                                                ' Same group id and same colour for students in the same group 
                                                '-> will not work for SESSION_FORMAT_RADIO_SELECT_CALL_PARTNER
                                                ' TD 1554 Skriv ut enhets namn

                                                Select Case student.lPairID
                                                    ' A student already in the current group is accepted
                                                    ' as is. One with pair ID 99, or in another group,
                                                    ' joins only if IsTheSameMSU accepts its DeviceID
                                                    ' for the current group. A student leaving another
                                                    ' group has that group removed first.
                                                    Case m_lCurrentGroupID
                                                        bFound = True
                                                    Case 99
                                                        bFound = IsTheSameMSU(m_lCurrentGroupID, student.DeviceID)
                                                        If bFound Then student.lPairID = m_lCurrentGroupID
                                                    Case Else
                                                        bFound = IsTheSameMSU(m_lCurrentGroupID, student.DeviceID)
                                                        If bFound Then
                                                            RemovePair(student.lPairID, UI.ActiveSession.lSessionID, False, -1)
                                                            student.lPairID = m_lCurrentGroupID
                                                        End If
                                                End Select

                                                '--- a group is found
                                                If bFound Then

                                                    'LBW-12422
                                                    If ShowGroupedStudents(student.lStudentID) Then
                                                        ' The group ID moves on only when
                                                        ' ShowGroupedStudents returns True, so later clicks
                                                        ' keep filling the same group until then.
                                                        m_lCurrentGroupID = m_lCurrentGroupID + 1

                                                    End If
                                                End If
                                            End If
                                        End If

                                    Case 3
                                        If (student.lSessionID = UI.ActiveSession.lSessionID) Or (student.lSessionID = 99) Then

                                            ' Mode 3 moves a student of the active session, or one
                                            ' with session ID 99, into the active session. Grading
                                            ' is refreshed with -1 as the session argument.
                                            SetStudentToActiveSession(lStudentIndex)
                                            frmGrade.refreshStudents(-1, student.lStudentID)

                                            'LBW 12322 Bug fix - if shift, then don't
                                            'send method to the student
                                            If Shift = 0 Then

                                                ' Without Shift, the select-students handler runs
                                                ' and the status texts are updated. A student who
                                                ' was the source student also stops being one, and
                                                ' the session audio goes back to
                                                ' "ProgramSource_NONE". With Shift, only the icons
                                                ' are redrawn.
                                                UI.ActiveMethodForm.ucBtnSelectStudents_Click(Nothing, Nothing)

                                                'LBW 12321 fix ----------
                                                SetStatusTexts()

                                                If isSourceStudent(student) Then
                                                    SetSourceStudentID(False, student.lStudentID)
                                                    sm_Set_SessionAudioSource(UI.ActiveSession.lSessionID, UI.cProgramSources.Item("ProgramSource_NONE").LineID)

                                                End If
                                            Else
                                                RefreshStudentIcons(-1)
                                            End If
                                        End If

                                    Case 5
                                        Dim lvi As TreeNode
                                        Dim treeviewPath As String

                                        ' A selected node is required: both this method and the
                                        ' path helper read its members.
                                        lvi = UI.ActiveMethodForm.trvMSU.SelectedNode
                                        treeviewPath = getSelectedLibraryNodePath(lvi)

                                        If student.lSessionID = UI.ActiveSession.lSessionID Then
                                            WriteShortName((lvi.Text), lblStudentPair.Item(student.lStudentID))
                                            APPLOG.WriteLine("-> smCreateLibrary(" & treeviewPath & "," & student.lStudentID & ")")
                                            ' The item name is written to the pair label, and
                                            ' smCreateLibrary is called only for students of the
                                            ' active session. The Shift handling below runs for
                                            ' any clicked student.
                                            m_lRetVal = smCreateLibrary(treeviewPath, student.lStudentID)
                                        End If

                                        'LBW 12322 Bug fix - if shift, then don't
                                        'send method to the student
                                        If Shift = 0 Then
                                            'Reset tree view selection
                                            UI.ActiveMethodForm.trvMSU.SelectedNode = Nothing

                                            'Kill local state
                                            UI.ActiveMethodForm.m_lMode = 0
                                            ' This finishes clearing the method form state. When
                                            ' Shift is held, the tree selection is kept, so the
                                            ' next click computes the same path.
                                            UI.ActiveStatusbar.lblFile.Text = ""


                                        End If


                                End Select
                            End If
                            student = Nothing

                        End If

                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the library path from the method tree's selected node: it walks up Parent to the top
    ''' node, removes that node's text from the start of FullPath and appends ".WAV". Example: with
    ''' the default separator, "Root\Lessons\Track1" minus "Root" gives "\Lessons\Track1.WAV", and a
    ''' selected top node alone gives ".WAV".
    ''' </summary>
    Private Function getSelectedLibraryNodePath(ByVal selectedNode As TreeNode) As String

        selectedNode = UI.ActiveMethodForm.trvMSU.SelectedNode
        Dim rootnode As TreeNode = selectedNode
        While Not IsNothing(rootnode.Parent)
            rootnode = rootnode.Parent
        End While

        Return selectedNode.FullPath.Remove(0, rootnode.Text.Length) + ".WAV"

    End Function

    ''' <summary>
    ''' True when a model view or a screen broadcast covers the student. Key 99 in either dictionary
    ''' matches every student; any other key matches only students of that session. The two locks
    ''' are taken one after the other and are never held together.
    ''' </summary>
    Default Public ReadOnly Property IsStudentReceivingScreen(ByVal stud As clsStudent) As Boolean
        Get
            Dim bRet As Boolean = False
            Threading.Monitor.Enter(syncModelView)
            For Each entry As KeyValuePair(Of Integer, ModelViewEntry) In colModelView
                If entry.Key = 99 OrElse entry.Key = stud.lSessionID Then
                    bRet = True
                    Exit For
                End If
            Next
            Threading.Monitor.Exit(syncModelView)
            If Not bRet Then
                Threading.Monitor.Enter(syncScreenToStudents)
                For Each entry As KeyValuePair(Of Integer, String) In colScreenServer
                    If entry.Key = 99 OrElse entry.Key = stud.lSessionID Then
                        bRet = True
                        Exit For
                    End If
                Next
                Threading.Monitor.Exit(syncScreenToStudents)
            End If

            Return bRet
        End Get
    End Property

    ''' <summary>
    ''' True when the student is the source of any model view entry, the current autoscan student or
    ''' the monitored student. Each later check runs only if the earlier ones were False, and each
    ''' takes only its own lock.
    ''' </summary>
    Public ReadOnly Property IsStudentSendingScreen(ByVal stud As clsStudent) As Boolean
        Get
            Dim bRet As Boolean = False
            Threading.Monitor.Enter(syncModelView)
            For Each entry As KeyValuePair(Of Integer, frmDigiLab.ModelViewEntry) In colModelView
                If entry.Value.Student.lStudentID = stud.lStudentID Then
                    bRet = True
                    Exit For
                End If
            Next
            Threading.Monitor.Exit(syncModelView)
            If Not bRet Then
                Threading.Monitor.Enter(syncAutoscan)
                bRet = bRet OrElse studAutoscan IsNot Nothing AndAlso studAutoscan.lStudentID = stud.lStudentID
                Threading.Monitor.Exit(syncAutoscan)
            End If
            If Not bRet Then
                Threading.Monitor.Enter(syncScreenView)
                bRet = bRet OrElse studMonitor IsNot Nothing AndAlso studMonitor.lStudentID = stud.lStudentID
                Threading.Monitor.Exit(syncScreenView)
            End If
            Return bRet
        End Get
    End Property

    ''' <summary>
    ''' A student counts as locked when 99 or the student's own session ID is in listLockedSessions.
    ''' </summary>
    Public ReadOnly Property IsStudentLocked(ByVal stud As clsStudent) As Boolean
        Get
            Dim bRet As Boolean = False
            Threading.Monitor.Enter(syncLockedSessions)
            bRet = listLockedSessions.Contains(99) OrElse listLockedSessions.Contains(stud.lSessionID)
            Threading.Monitor.Exit(syncLockedSessions)
            Return bRet
        End Get
    End Property

    ''' <summary>
    ''' Key 99 is the key StartScreenToStudents stores for a broadcast to the whole classroom, which
    ''' is its default iSession.
    ''' </summary>
    Public ReadOnly Property ClassroomScreenToStudentsON As Boolean
        Get
            Return colScreenServer.ContainsKey(99)
        End Get
    End Property
    ''' <summary>
    ''' A broadcast counts as session-level only while one exists and no classroom model view is on.
    ''' </summary>
    Public ReadOnly Property SessionScreenToStudentsON As Boolean
        Get
            Return ScreenToStudentsON AndAlso Not ClassroomModelViewON
        End Get
    End Property
    ''' <summary>
    ''' True for any broadcast, whether classroom or session.
    ''' </summary>
    Public ReadOnly Property ScreenToStudentsON As Boolean
        Get
            Return colScreenServer.Count > 0
        End Get
    End Property

    ''' <summary>
    ''' Handler for the audio-source dialog shown by StartScreenToStudents. Button ID 0 clears
    ''' m_bTeacherPcAsSource and any other ID sets it. Closing the dialog here lets ShowDialog
    ''' return, and only then is the flag read.
    ''' </summary>
    Private Sub fTeacherAudioSource_ButtonPressed(ByRef iButtonID As Short) Handles fTeacherAudioSource.ButtonPressed
        If iButtonID = 0 Then
            m_bTeacherPcAsSource = False
        Else
            m_bTeacherPcAsSource = True
        End If
        fTeacherAudioSource.Close()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Starts a screen broadcast for one session, or for the whole classroom with the default 99.
    ''' It optionally asks for the audio source first, then registers a multicast address, tells PC
    ''' students to receive, starts the server and sets the session audio source.
    ''' </summary>
    Public Sub StartScreenToStudents(Optional ByVal iSession As Integer = 99, Optional ByVal bPromptSource As Boolean = False, Optional ByVal bIsAllCall As Boolean = False)

        Dim sMulticastIP As String
        ' The prompt is modal. Without it, whatever value m_bTeacherPcAsSource already holds is
        ' used below.
        If bPromptSource Then
            fTeacherAudioSource = New frmSimpleMessage
            With fTeacherAudioSource
                .SetMessage(TRANSLATION.text(10658, ""), "")
                .SetButtonCaption("Teacher headset", "Teacher PC", "99")
                ' Centres the dialog over the form, with every coordinate multiplied by 15.
                ' Example: Left 100, Width 800 and dialog Width 200 give 1500 + 6000 - 1500 = 6000
                ' for x.
                .SetWinPosition(CInt(15 * Me.Left + 15 * Me.Width / 2 - 15 * fTeacherAudioSource.Width / 2), CInt(15 * Me.Top + 15 * Me.Height / 2 - 15 * fTeacherAudioSource.Height / 2))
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
            fTeacherAudioSource = Nothing
        End If
        SyncLock syncScreenToStudents
            ' A new broadcast is refused while a model view or a session broadcast is running, and
            ' only the menu button states are refreshed.
            If Me.ModelViewON OrElse Me.SessionScreenToStudentsON Then
                UpdateScreenMenuButtonStates()
            Else
                sMulticastIP = GetNextMulticastAddress()
                ' Storing the address under the session key is what ScreenToStudentsON,
                ' ClassroomScreenToStudentsON and IsStudentReceivingScreen read.
                colScreenServer.Add(iSession, sMulticastIP)
                For Each item As clsStudent In GROUP.cGroupMembers
                    '--- classroom access student windows XP vista
                    If item.IsPCStudent AndAlso (item.lSessionID = iSession OrElse iSession = 99) Then
                        Try
                            item.PCStudent.callback.StartScreenReceiving(sMulticastIP, item.PCStudent.my_ip, 0, UI.ScreenProperties)
                        Catch ex As System.Exception
                            Log("StartScreenToStudents failed for: " & item.PCStudent.my_ip)
                        End Try
                    End If
                Next item

                ' A new server is created for each broadcast and streams to the same multicast
                ' address given to the students.
                Me.screenServer = New ScreenTransfer.Server
                Me.screenServer.Start(sMulticastIP, True, UI.ScreenProperties)
                ' The session audio source is set without starting it. The media file source is
                ' used, with MediaSource flagged, when the teacher PC was chosen; otherwise the
                ' teacher line is used.
                If m_bTeacherPcAsSource Then
                    ' make teacher as audio source as well.
                    modMixer.MediaSource(iSession) = True
                    smSetSessionAudioSourceWithoutStarting(iSession, UI.cProgramSources.Item("ProgramSource_MEDIA_FILE").LineID)
                Else
                    ' should always be part of the session.
                    smSetSessionAudioSourceWithoutStarting(iSession, UI.cProgramSources.Item("ProgramSource_TEACHER").LineID)
                End If

                UpdateScreenMenuButtonStates()
                RefreshStudentIcons(-1)
            End If
        End SyncLock
        ' This is set outside the lock, including when the broadcast was refused; StudentClick
        ' ignores every click while it is True.
        UI.bScreenToStudentsActive = True

    End Sub


End Class
