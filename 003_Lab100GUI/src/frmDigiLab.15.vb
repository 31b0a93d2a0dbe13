' Handles mouse, keyboard and timer events on the main classroom form: clicks and drags over the
' classroom picture and the student icons, the top-bar buttons, and the background timers. A
' left-button drag is shared state across three handlers. MouseDown records the start point and
' sets m_bDraggingStarted, MouseMove updates the current point and repaints, and MouseUp selects
' the connected students whose icon centres fall inside _rRectangle, then acts on them according
' to m_lMode. Shift+function keys post messages to hWND_EVENT_RECEIVER for the last clicked
' student. timerPortCheck runs a repeating ping cycle that logs every session's state when two
' ticks in a row pass without a response.
Option Strict Off
Option Explicit On

Imports Lab100_GUI.modStrings
Imports Lab100_GUI.modMethodHandler
Imports Lab100_GUI.modMain
Imports Lab100_GUI.modNewLab
Partial Friend Class frmDigiLab
	Inherits System.Windows.Forms.Form
	Implements CommunicationPlatform.IServerControl
	Implements CommunicationPlatform.LocalLogger

    ''' <summary>
    ''' Finishes a rectangle drag begun in picClassroom_MouseDown, and does nothing unless that
    ''' handler set m_bDraggingStarted. It first collects the qualifying student indexes, then
    ''' applies them by mode: it toggles attendance, moves students into the active session, or
    ''' assigns the selected library node. It then clears the drag points and flag.
    ''' </summary>
    Private Sub picClassroom_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picClassroom.MouseUp
        Dim lButtonIndex, intCounter As Integer
        Dim arrStudentIndex() As Integer
        Dim lArraySize As Integer
        Dim intMouseKey As Short

        ' Reduces the modifier keys to a small code; Shift is &H10000, Control &H20000 and Alt
        ' &H40000. Ctrl+Shift gives &H30000 \ &H10000 = 3, and no modifier gives 0, which is the
        ' value tested further down.
        intMouseKey = System.Windows.Forms.Control.ModifierKeys \ &H10000

        ' This is a student link or unlink
        If m_bDraggingStarted Then

            ' Loop thru students if they are in the rectangle
            Dim lUpperBound As Integer = txtStudentColor.UBound()

            ' txtStudentColor's upper index bounds the scan, so picStudent and GROUP.cGroupMembers
            ' are read with the same indexes, the latter keyed by the index as a string.
            lButtonIndex = 0
            For lButtonIndex = 0 To lUpperBound
                ' Uses the icon's centre, with inclusive edges. For example, Left 100 and Width 40
                ' give a centre x of 120, which lies inside a rectangle with Left 110 and Width
                ' 50, because 110 <= 120 <= 160.
                With picStudent(CShort(lButtonIndex))

                    ' Calculate studen image center
                    If .Left + (.Width / 2) >= _rRectangle.Left And .Left + (.Width / 2) <= _rRectangle.Left + _rRectangle.Width And .Top + .Height / 2 >= _rRectangle.Top And .Top + .Height / 2 <= _rRectangle.Top + _rRectangle.Height Then

                        ' Student image is in the rectangle!
                        If GROUP.cGroupMembers(CStr(lButtonIndex)).bConnected = True Then

                            ' Student can be selected
                            lArraySize = lArraySize + 1
                            ' The array is 1-based, and slot 0 is never filled. When no connected
                            ' student is inside, lArraySize stays 0 and the array is never
                            ' allocated, so every For 1 To lArraySize loop below runs zero times.
                            ReDim Preserve arrStudentIndex(lArraySize)
                            arrStudentIndex(lArraySize) = lButtonIndex

                        End If

                    End If

                End With
            Next

            ' Check our current mouse mode

            Select Case m_lMode

                ' With sessions present, each selected student flips between present and absent.
                ' With no sessions, selected students can only be made absent. The grade screen is
                ' refreshed in both cases.
                Case eSessionLevel.StudentSelectionLevel

                    ' Session level student selection
                    If UI.cSessions.Count > 0 Then

                        ' Presence is read per student at the moment of the loop, so one drag can
                        ' mark some students absent and return others to the session at the same
                        ' time.
                        If lArraySize > 0 Then

                            ' Loop thru selected students
                            For intCounter = 1 To lArraySize

                                ' New selection functionality
                                ' - if student is present - set student absent 
                                ' - otherwise set student back to the current session
                                If GROUP.cGroupMembers(CStr(arrStudentIndex(intCounter))).Present Then

                                    ' Student attend in current session -> absent
                                    SetAbsentStudent(arrStudentIndex(intCounter), -1)

                                Else

                                    ' Student absent -> attend in current session
                                    SetUnSessionedStudent((GROUP.cGroupMembers(CStr(arrStudentIndex(intCounter)))))

                                End If

                            Next

                        End If

                        ' Set status texts
                        SetStatusTexts()

                        ' Update student icons
                        RefreshStudentIcons(-1)

                    Else

                        ' With no sessions, SetUnSessionedStudent has nothing to return a student
                        ' to, so this path only marks students absent.
                        If lArraySize > 0 Then

                            ' Loop thru selected students
                            For intCounter = 1 To lArraySize

                                ' Student attend in current session -> absent
                                SetAbsentStudent(arrStudentIndex(intCounter), -1)

                            Next

                        End If

                    End If

                    ' Update grade screen
                    frmGrade.refreshStudents(-1, -1)

                ' Moves every selected student into the active session. If a moved student was the
                ' session's audio source, the session is switched to the no-source line so it does
                ' not keep listening to that student.
                Case eSessionLevel.ActiveSession

                    ' Active session student selection
                    If lArraySize > 0 Then

                        ' Loop thru selected students
                        For intCounter = 1 To lArraySize

                            ' Set student to active session
                            SetStudentToActiveSession(arrStudentIndex(intCounter))

                            ' Check if the student is last source

                            Dim oStudent As clsStudent = (GROUP.cGroupMembers(CStr(arrStudentIndex(intCounter))))

                            ' The source ID is cleared before the audio call, so the program stops
                            ' treating the student as the source even if the audio switch fails.
                            If (isSourceStudent(oStudent)) Then

                                ' Source student is dragged out of the session
                                SetSourceStudentID(False, oStudent.lStudentID)

                                ' The "ProgramSource_NONE" entry of UI.cProgramSources supplies
                                ' the line ID that stands for no program source.
                                sm_Set_SessionAudioSource(UI.ActiveSession.lSessionID, CInt(UI.cProgramSources("ProgramSource_NONE").LineID))

                            End If

                        Next

                        ' Update grade screen
                        frmGrade.refreshStudents(-1, -1)

                    End If

                    If (UI.cSessions.Count > 0) Then

                        ' A drag with no modifier key goes on to the active method form's
                        ' select-students button handler. With any modifier held, that handler is
                        ' skipped and only the icons are redrawn.
                        If intMouseKey = 0 Then

                            UI.ActiveMethodForm.ucBtnSelectStudents_Click(Me, eventArgs)

                            ' Set status texts
                            SetStatusTexts()

                        Else

                            ' Update student icons
                            RefreshStudentIcons(-1)

                        End If

                    End If

                ' Gives the library node selected in the active method form's tree to each dragged
                ' student, but only to those whose lSessionID matches the active session. Students
                ' from other sessions are skipped without notice.
                Case eSessionLevel.LibraryLevel

                    ' Browsing MSU
                    ' Assign library!!!

                    Dim thisNode As System.Windows.Forms.TreeNode = UI.ActiveMethodForm.trvMSU.SelectedNode
                    ' Resolves the node path once before the loop, and every student receives this
                    ' same path.
                    Dim sNodePath As String = getSelectedLibraryNodePath(thisNode)


                    ' Assign only to those students in active session
                    For intCounter = 1 To lArraySize

                        Dim student_ As clsStudent = (GROUP.cGroupMembers(CStr(arrStudentIndex(intCounter))))

                        ' This check is what limits the assignment to the active session, even
                        ' though the rectangle may cover students from several sessions.
                        If student_.lSessionID = UI.ActiveSession.lSessionID Then
                            WriteShortName(CStr(thisNode.Text), lblStudentPair(CShort(student_.lStudentID)))

                            APPLOG.WriteLine("-> smCreateLibrary(" & sNodePath & "," & student_.lStudentID & ")")
                            ' The result goes into m_lRetVal and is overwritten on each pass, so
                            ' only the last student's return code remains afterwards.
                            m_lRetVal = smCreateLibrary(sNodePath, CInt(student_.lStudentID))

                        End If


                    Next

                    ' Clear library mode states
                    If intMouseKey = 0 Then

                        ' Without a modifier, library mode ends: the tree selection is cleared and
                        ' the method form returns to SessionLevel. With a modifier held, the node
                        ' and the mode stay in place, so another drag can assign the same library.
                        UI.ActiveMethodForm.trvMSU.SelectedNode = Nothing
                        UI.ActiveMethodForm.m_lMode = eSessionLevel.SessionLevel

                        UI.ActiveStatusbar.lblFile.Text = ""

                    End If

            End Select

            ' Update selection rectangle
            _pClickStart.X = Nothing
            _pClickStart.Y = Nothing

            _pNow.X = Nothing
            _pNow.Y = Nothing

            ' Both drag points were set to zero just above, and this repaint shows the classroom
            ' with those zeroed points instead of the last drag.
            picClassroom.Invalidate()

            ' Clearing the flag makes a later MouseUp with no new MouseDown skip all of the
            ' selection work.
            m_bDraggingStarted = False

            ' Update actibity 
            If UI.cSessions.Count > 0 Then

                ' Test_GEPT sessions rename their students after every membership change made by
                ' the drag. This is checked only when at least one session exists, because
                ' UI.ActiveSession is read here.
                If (UI.ActiveSession.ActivityType = eExerciseType.Test_GEPT) Then

                    nameStudentsForGEPT()

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Begins a possible rectangle drag. Only the left button starts one, and only in the selection
    ''' and library modes. Any other mode is handed to ClassRoomMouseDown.
    ''' </summary>
    Private Sub picClassroom_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picClassroom.MouseDown
        Dim intButtonIndex As Short
        Dim bStartDrag As Boolean
        ' Is screen to students on?
        If (UI.bAllCallConnected) Then
            ' Each of these three states stops the handler before any call reset or drag setup, so
            ' no selection can begin while one of them is on.
            Exit Sub
        End If

        ' Is screen to students on?
        If (UI.bScreenToStudentsActive) Then
            Exit Sub
        End If

        ' Is teacher running student screen?
        If (UI.bIsModelStudentOn) Then
            Exit Sub
        End If

        ' Left is &H100000, Right &H200000 and Middle &H400000, so the codes are 1, 2 and 4. A
        ' left press gives 1, which the checks below require.
        intButtonIndex = eventArgs.Button \ &H100000


        ' Reset call connection variables, if any are left over
        ResetStudentCall()

        ' Create rectangle to decide is dragging started?
        GetCurrentSessionProperties()

        ' Check our current mouse mode

        Select Case m_lMode

            ' In session-level selection, a drag starts only with the left button while the
            ' activity is stopped. A running activity instead hides the student name box, for any
            ' button.
            Case eSessionLevel.StudentSelectionLevel

                ' Session level student selection (left button)
                If intButtonIndex = 1 And m_lSessionState = eSessionState.ACTIVITY_STOPPED Then

                    bStartDrag = True

                End If

                If m_lSessionState = eSessionState.ACTIVITY_RUNNING Then

                    txtStudentName.Visible = False

                End If

            ' Both modes start a drag on the left button alone. The mode and the drag are then
            ' finished together in picClassroom_MouseUp.
            Case eSessionLevel.ActiveSession, eSessionLevel.LibraryLevel

                ' Active session student selection
                ' Library level student selection (left button)
                If intButtonIndex = 1 Then

                    bStartDrag = True

                End If

            ' Every other mode passes the decoded button code on and never starts a drag.
            Case Else

                ClassRoomMouseDown(intButtonIndex)

        End Select

        ' The start point and m_bDraggingStarted are set together. MouseMove supplies the opposite
        ' corner, and MouseUp acts only if the flag is set.
        If bStartDrag Then

            m_bDraggingStarted = True
            _pClickStart.X = eventArgs.X
            _pClickStart.Y = eventArgs.Y

        End If

    End Sub

    ''' <summary>
    ''' Runs on every move over the classroom. It clears hover highlights on the main buttons, the
    ''' student pairs, the monitor panel and the student recorder window. It then sets the cursor
    ''' for the current mode and, while the left button is held in a drag mode, moves the
    ''' rectangle's far corner.
    ''' </summary>
    Private Sub picClassroom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picClassroom.MouseMove

        Dim bActivateDrawRectangle As Boolean

        ' Set status bar text to empty
        SetStatusBarText(vbNullString, False)

        ' Unhilit all buttons
        SetMainButtonHilit(picClassroom)


        ' Unhilit all students
        If UI.cSessions.Count > 0 Then

            HilightPair(False, Nothing)

        End If

        If (UI.bMonitorWindowVisible) Then
            ' fMonitorPanel may hold either of two panel types, so it is cast to whichever one it
            ' is to reach that type's lblTitle.
            If TypeOf fMonitorPanel Is frmMonitorPanel Then
                fMonitorPanel.SetMonitorButtonHilit(CType(fMonitorPanel, frmMonitorPanel).lblTitle)
            Else
                fMonitorPanel.SetMonitorButtonHilit(CType(fMonitorPanel, frmMonitorPanelHybrid).lblTitle)
            End If
        End If

        If (UI.bStudRecWindowVisible) Then
            frmStudRecControls.SetButtonHilit(frmStudRecControls.imgUAP)
        End If

        GetCurrentSessionProperties()


        ' Check our current mouse mode
        Select Case m_lMode

            ' Matches the rule in MouseDown: the rectangle is drawn only while the left button is
            ' held and the activity is stopped.
            Case eSessionLevel.StudentSelectionLevel

                ' Session level student selection
                If eventArgs.Button = System.Windows.Forms.MouseButtons.Left And m_lSessionState = eSessionState.ACTIVITY_STOPPED Then

                    bActivateDrawRectangle = True

                End If

            ' The group-select cursor is set on every move in these modes, whether or not a button
            ' is held.
            Case eSessionLevel.ActiveSession, eSessionLevel.LibraryLevel

                ' Active session student selection
                picClassroom.Cursor = m_ilstCursors.Item("GroupSelect")
                ' Library level student selection

                If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then

                    bActivateDrawRectangle = True

                End If

            Case eSessionLevel.SourceSelection

                picClassroom.Cursor = m_ilstCursors.Item("SelectSource")

            ' The answer cursor stays up while a session call is connected. Otherwise the cursor
            ' goes back to the default.
            Case Else

                If m_bSessionCallConnected Then

                    picClassroom.Cursor = m_ilstCursors.Item("Answer")

                Else

                    picClassroom.Cursor = System.Windows.Forms.Cursors.Default

                End If

        End Select

        ' Storing the current point and invalidating makes the paint draw the rectangle from
        ' _pClickStart to here on each move.
        If bActivateDrawRectangle Then

            _pNow.X = eventArgs.X
            _pNow.Y = eventArgs.Y
            picClassroom.Invalidate()

        End If

    End Sub

    ''' <summary>
    ''' Shift+F5, Shift+F6 and Shift+F12 act on UI.LastClickedStudent or on the event viewer. F5 and
    ''' F6 post messages to hWND_EVENT_RECEIVER with the student's PortID, and F12 toggles the event
    ''' viewer. Each key is tested on its own, so the blocks do not depend on each other.
    ''' </summary>
    Private Sub picClassroom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Randomize()

        ' SESSION CALL:
        If e.KeyCode = System.Windows.Forms.Keys.F5 And e.Shift Then

            ' Check if last student exists
            ' Check if last student is in session

            If Not UI.LastClickedStudent Is Nothing Then

                With UI.LastClickedStudent

                    ' The last argument is 0 when the student's bTeacherCall is set and 1
                    ' otherwise, with the same message code and PortID in both cases.
                    If (.bTeacherCall = True) Then

                        m_lRetVal = PostMessage(hWND_EVENT_RECEIVER, &H8001, .PortID, 0)

                    Else

                        m_lRetVal = PostMessage(hWND_EVENT_RECEIVER, &H8001, .PortID, 1)

                    End If

                End With

            End If

        End If

        ' ANSWER:
        If e.KeyCode = System.Windows.Forms.Keys.F6 And e.Shift And UI.cSessions.Count > 0 Then

            If UI.LastClickedStudent Is Nothing Then

            Else

                If Not UI.LastClickedStudent.Session Is Nothing Then

                    ' The TrueFalse answer depends on the QUIZType of the session's method form.
                    ' Type 1 sends a number taken from the student's pair label, and type 0 sends
                    ' one of two fixed codes based on that label's text.
                    If UI.LastClickedStudent.Session.ActivityType = eExerciseType.TrueFalse Then ' GRAMMAR_QUIZ

                        With UI.LastClickedStudent
                            ' DEMO KEY SIMULATION CODE HERE

                            If UI.cMethodForms(CStr(UI.LastClickedStudent.Session.lSessionID)).QUIZType = 1 Then ' If any activity with multiple student control in grammar quiz in which only one student can actually answer

                                ' Val reads the leading number of the label, so "2" sends 3, and a
                                ' label with no number sends 1.
                                m_lRetVal = PostMessage(hWND_EVENT_RECEIVER, &H8003, .PortID, CInt(Val(lblStudentPair.Item(CShort(UI.lLastClickedStudent)).Text) + 1))

                            End If

                            If UI.cMethodForms(CStr(UI.LastClickedStudent.Session.lSessionID)).QUIZType = 0 Then ' if any activity with simple student control in grammar quiz

                                ' The comparison ignores case against the translated yes text. A
                                ' match sends 0, and any other label text sends 9.
                                If UCase(lblStudentPair.Item(CShort(UI.lLastClickedStudent)).Text) = UCase(TRANSLATION.text(eLanguageID.YES_ANSWER, "")) Then

                                    m_lRetVal = PostMessage(hWND_EVENT_RECEIVER, &H8003, .PortID, 0)

                                Else

                                    m_lRetVal = PostMessage(hWND_EVENT_RECEIVER, &H8003, .PortID, 9)

                                End If

                            End If
                        End With

                    End If


                    ' Student identification from a TRAINING SCREEN (PRONUN / FLUENCY)

                    ' ACTIVITY RECORD
                    ' LANGUAGE LAB
                    ' MONOLOGUE
                    If UI.LastClickedStudent.Session.ActivityType = eExerciseType.Record Or UI.LastClickedStudent.Session.ActivityType = eExerciseType.Language_Lab Or UI.LastClickedStudent.Session.ActivityType = eExerciseType.Monologue Then


                        ' DEMO KEY SIMULATION CODE HERE

                        Dim sText As String = CStr(Val(InputBox("Give student's ID number", "Student: " & UI.LastClickedStudent.sStudentName)))

                        ' Any reply is first turned into a number with Val, so "12abc" gives 12,
                        ' while a cancelled or non-numeric reply gives 0.
                        m_lRetVal = PostMessage(hWND_EVENT_RECEIVER, &H8002, UI.LastClickedStudent.PortID, CInt(sText))

                    End If

                    ' SPEECHMAKER
                    If UI.LastClickedStudent.Session.ActivityType = eExerciseType.SpeechMaker Then


                        ' DEMO KEY SIMULATION CODE HERE

                        Dim sText As String = CStr(Val(InputBox("Give callers PortID", "Phone conversation DEMO")))
                        ' SpeechMaker asks for two numbers. The caller's PortID becomes the
                        ' message's third argument and the receiver number the fourth, both passed
                        ' through Val so blanks give 0.
                        Dim lReceiverTelExt As Integer = CInt(Val(InputBox("Give receivers phone number", "Phone conversation DEMO")))

                        m_lRetVal = PostMessage(hWND_EVENT_RECEIVER, &H8002, CInt(sText), lReceiverTelExt)

                    End If


                End If

            End If

        End If

        ' SHOW EVENTVIEWER
        If e.KeyCode = System.Windows.Forms.Keys.F12 And e.Shift Then

            ' Shift+F12 toggles the viewer. Each time it is shown, it is moved to the top with a
            ' height of 200 and its text is cleared, so earlier events are not kept.
            If txtEventViewer.Visible Then

                txtEventViewer.Visible = False

            Else

                txtEventViewer.Top = 1
                txtEventViewer.Height = 200
                txtEventViewer.BringToFront()
                txtEventViewer.Visible = True
                txtEventViewer.Text = vbNullString

            End If

        End If


    End Sub

    Private Sub imgClassroomUp_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgClassroomUp.MouseMove

        ' Unhilit all buttons
        SetMainButtonHilit(imgClassroomUp)

    End Sub

    ''' <summary>
    ''' Routes the close button through ShowShutDownMessage rather than closing the form here.
    ''' </summary>
    Private Sub picClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picClose.Click

        ShowShutDownMessage()

    End Sub

    Private Sub picClose_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseMove

        ' Unhilit all buttons
        SetMainButtonHilit(picClose)

    End Sub

    ''' <summary>
    ''' The upper-left corner acts as a drag handle. Down, move and up go to windowMove_MouseDown,
    ''' MoveAllWindows and windowMove_MouseUp in that order.
    ''' </summary>
    Private Sub imgCornerUpLeft_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerUpLeft.MouseDown
        windowMove_MouseDown(eventSender, eventArgs)

    End Sub

    Private Sub imgCornerUpLeft_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerUpLeft.MouseMove

        ' Unhilit all buttons
        SetMainButtonHilit(imgCornerUpLeft)

        ' Called on every move; MoveAllWindows receives the same mouse arguments each time.
        MoveAllWindows(eventSender, eventArgs)

    End Sub

    Private Sub imgCornerUpLeft_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgCornerUpLeft.MouseUp

        windowMove_MouseUp(sender, e)

    End Sub


    Private Sub imgCornerUpRight_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerUpRight.MouseMove

        ' Unhilit all buttons
        SetMainButtonHilit(imgCornerUpRight)

        MoveAllWindows(eventSender, eventArgs)

    End Sub

    Private Sub imgFillingBlock_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgFillingBlock.MouseMove

        SetMainButtonHilit(imgFillingBlock)

    End Sub

    Private Sub picOnTheAir_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picOnTheAir.MouseMove

        SetMainButtonHilit(picOnTheAir)

    End Sub

    ' Help button
    Private Sub picHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picHelp.Click

        ' With the Ctrl flag set, a click opens the system information form once and only brings
        ' it forward afterwards. The flag is then cleared, so the next plain click shows the help
        ' menu.
        If m_bCtrlKeyPressed Then
            If fSysinfo Is Nothing Then

                fSysinfo = New frmSystemInfo
                fSysinfo.Show(Me)
            Else

                fSysinfo.BringToFront()

            End If

            m_bCtrlKeyPressed = False
        Else
            ' The menu is rebuilt from scratch on each click, so entries that depend on
            ' nMaxClientsSTS and nMaxMSU follow the current limits.
            With fHelpMenu

                .ClearMenu()

                .MenuItemFontSize = 10

                ' Existing help links

                .AddMenuItem(TRANSLATION.text(eLanguageID.USER_GUIDE, "User guide"), TRANSLATION.text(eLanguageID.USER_GUIDE, "User guide"), False, False, False)


                ' Dynamic and/or static links

                If nMaxClientsSTS > 0 Then

                    .AddMenuItem(TRANSLATION.text(eLanguageID.STS_GUIDE, "STS guide"), TRANSLATION.text(eLanguageID.STS_GUIDE, "STS guide"), False, False, False)

                End If

                ' The multi-MSU guide appears only when nMaxMSU is above 1. The STS guide appears
                ' whenever nMaxClientsSTS is above 0.
                If nMaxMSU > 1 Then

                    .AddMenuItem(TRANSLATION.text(eLanguageID.MULTI_MSU_GUIDE, "Multi MSU guide"), TRANSLATION.text(eLanguageID.MULTI_MSU_GUIDE, "Multi MSU guide"), False, False, False)

                End If

                .AddMenuItem(TRANSLATION.text(eLanguageID.LINE, ""), TRANSLATION.text(eLanguageID.LINE, ""), False, False, False)

                .AddMenuItem(TRANSLATION.text(eLanguageID.PRIDELIO_LINK, "The LanguagePoint"), TRANSLATION.text(eLanguageID.PRIDELIO_LINK, "The LanguagePoint"), False, False, False)

                .AddMenuItem(TRANSLATION.text(eLanguageID.HELP_CSV, ""), TRANSLATION.text(eLanguageID.HELP_CSV, ""), False, False, False)

                ' The menu is placed relative to the form's left edge plus the help button's
                ' offset.
                .DisplayMenuItems(picHelp, Me.Left + picHelp.Left - 53, 0, 0, 0)

            End With

            UI.bMenuWindowVisible = True

            UI.bMenuWindowLoaded = True

            ' Override of condition in sub logMenuItemUsage()
            m_bHelpMenuDown = True

        End If

    End Sub


    ' TO HANDLE DOWN UP CLICK

    Private Sub picHelp_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picHelp.MouseDown

        Select Case eventArgs.Button

            Case System.Windows.Forms.MouseButtons.Left

                ' Only a left press swaps in the pressed image from imgHLP and darkens the label.
                ' Other buttons leave the look unchanged.
                picHelp.Image = imgHLP.Item(2).Image
                lblHelp.ForeColor = ColorTranslator.FromOle(RGB(36, 26, 23))
        End Select

    End Sub

    Private Sub picHelp_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picHelp.MouseMove

        ' Unhilit all buttons
        SetMainButtonHilit(picHelp)

    End Sub


    ''' <summary>
    ''' The label forwards its events to the picture button's handlers, so pressing or clicking the
    ''' text behaves like pressing or clicking the icon.
    ''' </summary>
    Private Sub lblHelp_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblHelp.MouseDown

        ' Simulate Button Click

        picHelp_MouseDown(picHelp, eventArgs)

    End Sub

    Private Sub lblHelp_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblHelp.MouseMove

        ' Unhilit all buttons
        SetMainButtonHilit(picHelp)

    End Sub


    Private Sub lblHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblHelp.Click

        ' Simulate Button Click

        picHelp_Click(picHelp, New System.EventArgs())

    End Sub


    Private Sub picMinimize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMinimize.Click
        Dim frmSourceControlsC As New frmSourceControls
        Dim frmCDPlayerC As New frmCDPlayer

        ' The source-control and CD player windows in UI collections are hidden before the form
        ' minimizes. The hidden state is recorded in UI.bWindowMinimized.
        For Each frmSourceControlsC In UI.cSourceControlWindows

            frmSourceControlsC.Visible = False
        Next

        For Each frmCDPlayerC In UI.cCDPlayerWindows

            frmCDPlayerC.Visible = False
        Next

        UI.bWindowMinimized = True

        WindowState = System.Windows.Forms.FormWindowState.Minimized

        UnhilitMainButtons()

        frmSourceControlsC = Nothing

    End Sub

    Private Sub picMinimize_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picMinimize.MouseMove

        ' Unhilit all buttons

        SetMainButtonHilit(picMinimize)

    End Sub

    ''' <summary>
    ''' Handles a press on a student icon. The icon's index comes from the control array, and a
    ''' panel position is stored from the icon's bounds. A right press goes to
    ''' StudentRightMouseBtnDown, and a left press goes to StudentClick along with the modifier
    ''' code.
    ''' </summary>
    Private Sub picStudent_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStudent.MouseDown
        Dim intMouseKey As Short

        Dim intButtonIndex As Short ' picStudent
        intButtonIndex = picStudent.GetIndex(eventSender)
        intMouseKey = System.Windows.Forms.Control.ModifierKeys \ &H10000

        Dim lLeft, lTop, lHeight, lWidth As Integer
        lLeft = CType(eventSender, System.Windows.Forms.PictureBox).Left
        lTop = CType(eventSender, System.Windows.Forms.PictureBox).Top
        lHeight = CType(eventSender, System.Windows.Forms.PictureBox).Height
        lWidth = CType(eventSender, System.Windows.Forms.PictureBox).Width
        ' Our x and y info
        m_ShowPanelX = Me.Left + lLeft - lWidth - 100
        m_ShowPanelY = Me.Top + lTop - lHeight - 100


        ' Reset call connection variables, if any are left over
        ResetStudentCall()

        ' Right mouse button down
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then

            StudentRightMouseBtnDown(intButtonIndex)

        End If

        ' Left mouse button down
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then

            ' intMouseKey uses the same coding as in picClassroom_MouseUp, so 0 means no modifier,
            ' 1 Shift and 2 Ctrl.
            StudentClick(intButtonIndex, False, False, intMouseKey)

        End If

    End Sub

    Private Sub picStudent_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStudent.MouseMove
        Dim intButtonIndex As Short ' picStudent

        intButtonIndex = picStudent.GetIndex(eventSender)

        StudentMouseMove(intButtonIndex)

    End Sub

    ''' <summary>
    ''' Only a right release does anything here, and it clears the call state that a right press may
    ''' have started.
    ''' </summary>
    Private Sub picStudent_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStudent.MouseUp
        Dim intButtonIndex As Short 'picStudent
        intButtonIndex = picStudent.GetIndex(eventSender)
        ' Right mouse button up
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then

            ResetStudentCall()

        End If
    End Sub

    ''' <summary>
    ''' The colour boxes forward down, move and up to the student icon with the same index, so they
    ''' act as part of that icon.
    ''' </summary>
    Private Sub txtStudentColor_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtStudentColor.MouseDown
        Dim intButtonIndex As Short 'txtStudentColor
        intButtonIndex = txtStudentColor.GetIndex(eventSender)
        picStudent_MouseDown(picStudent.Item(intButtonIndex), eventArgs)
    End Sub


    Private Sub txtStudentColor_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtStudentColor.MouseMove

        Dim intButtonIndex As Short 'txtStudentColor
        intButtonIndex = txtStudentColor.GetIndex(eventSender)

        picStudent_MouseMove(picStudent.Item(intButtonIndex), eventArgs)


    End Sub

    Private Sub txtStudentColor_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtStudentColor.MouseUp

        Dim intButtonIndex As Short 'txtStudentColor
        intButtonIndex = txtStudentColor.GetIndex(eventSender)

        picStudent_MouseUp(picStudent.Item(intButtonIndex), eventArgs)

    End Sub


    Private Sub picScreenMenu_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picScreenMenu.MouseMove

        ' Unhilit all buttons

        SetMainButtonHilit(picScreenMenu)

    End Sub

    ''' <summary>
    ''' Each click creates a new frmScreenMenu. Its button states are updated before it is shown,
    ''' and it is positioned manually just below the screen button.
    ''' </summary>
    Private Sub picScreenMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picScreenMenu.Click
        UI.bMenuWindowVisible = True
        scrMenu = New frmScreenMenu
        ' updates button states first, then shows
        UpdateClassroomScreenMenuButtonStates()
        scrMenu.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        scrMenu.Top = Me.Top + picScreenMenu.Top + picScreenMenu.Height
        scrMenu.Left = Me.Left + picScreenMenu.Left
        scrMenu.Show()
    End Sub

    ''' <summary>
    ''' Swaps between the pressed and normal images. Refresh repaints at once instead of waiting for
    ''' the next paint cycle.
    ''' </summary>
    Private Sub picScreenMenu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picScreenMenu.MouseDown
        picScreenMenu.Image = My.Resources.picScreen_2_Image
        picScreenMenu.Refresh()
    End Sub

    Private Sub picScreenMenu_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picScreenMenu.MouseUp
        picScreenMenu.Image = My.Resources.picScreen_1_Image
        picScreenMenu.Refresh()
    End Sub


    ''' <summary>
    ''' Works as a one-shot timer: it stops itself and then clears the status bar text.
    ''' </summary>
    Private Sub tmrStatus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStatus.Tick

        tmrStatus.Enabled = False

        lblStatusbar.Text = ""

    End Sub


    ''' <summary>
    ''' Works as a one-shot timer. UI.bDefaultSessionLoaded is set before LoadDefaultSession runs,
    ''' and the form is disabled for the load so it takes no input until the cursor is reset.
    ''' </summary>
    Private Sub timerCUAnswerDelay_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerCUAnswerDelay.Tick

        timerCUAnswerDelay.Enabled = False

        UI.bDefaultSessionLoaded = True

        Enabled = False

        LoadDefaultSession()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Enabled = True

    End Sub

    ''' <summary>
    ''' Checks the link to the student units in a repeating cycle. A tick that finds m_bPortsFound
    ''' set clears it and sends a new smGetUAPList request. The first tick without it only flips r,
    ''' and the second one in a row logs the timeout along with every session's state.
    ''' </summary>
    Private Sub timerPortCheck_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerPortCheck.Tick
        Dim sMessage As String
        Dim oSession As clsSession ' Iterator for sessions
        ' This event handles loss of communication to student units

        ' Check if this is the second PortCheck,
        ' if so set CU timeout time

        If (m_PortCheckNumber < 2) Then
            ' The counter stops at 2, so it cannot overflow however long the timer runs.
            m_PortCheckNumber = m_PortCheckNumber + 1
        End If

        ' On the second tick only, the interval is replaced by the CUTimeout setting. A value of
        ' zero or less is replaced by 5000, which is also written back to the ini file.
        If (m_PortCheckNumber >= 2 And m_PortCheckSet = False) Then
            m_PortCheckSet = True
            modApplicationSettings.GetApplicationCommonSettingInteger("CUTimeout", t, 5000)
            ' Default timeout
            If t <= 0 Then
                t = 5000
                modApplicationSettings.SetValueToIniFile("Lab\Lab100\Settings", "CUTimeout", t, True)
            End If
            ' With CUTimeout at 8000, ticks come every 8 seconds, and the error text reports the
            ' interval as 8000 \ 1000 = 8 sec.
            timerPortCheck.Interval = t
        End If

        ' First try of two
        If (m_bPortsFound = True) Then
            ' Reset ping state variables (timer loop might occur)
            m_bPortsFound = False
            ' Both flags are cleared before the new request, so the next tick can tell whether a
            ' response arrived in between.
            r = False

            ' Check if error back-error has been triggered
            ' Disable CU timer loop
            If (UI.lLastErrorType = eErrorType.ERR_UAP_DROPPED) Then
                ' Once the error type is ERR_UAP_DROPPED, the timer stops and no more requests are
                ' sent until something enables it again.
                timerPortCheck.Enabled = False
                Exit Sub
            End If

            m_LastPortCheckTime = Now()

            ' Send message
            sMessage = "CU PING STARTED: " & Now()
            display_string(sMessage)

            ' Start again
            m_lRetVal = smGetUAPList()
            ' A nonzero return from smGetUAPList opens the DLL error window, but the timer keeps
            ' running.
            If m_lRetVal <> 0 Then
                ShowDLLErrorWindow(ERR_FUNC & "smGetUAPList()" & ERR_CANNOT_CONTINUE, False, "")
            End If

            ' Second try, something is wrong most probably!
        Else
            ' This gives one interval of grace. With a 5 s interval, a request at 0 s followed by
            ' silence flips r at 5 s and logs at 10 s.
            If (r = False) Then
                r = True
            Else

                ' The elapsed time is measured from m_LastPortCheckTime, set when the request was
                ' sent, so it can be longer than the interval itself.
                sMessage = "CU PING ERROR: CU response time > " & DateDiff(DateInterval.Second, m_LastPortCheckTime, Now) & " sec, Timeout interval: " & timerPortCheck.Interval \ 1000 & " sec."
                display_string(sMessage)
                APPLOG.WriteLine("CU response time > " & DateDiff(DateInterval.Second, m_LastPortCheckTime, Now) & " sec, Timeout interval: " & timerPortCheck.Interval \ 1000 & " sec.")

                ' LOG all sessions their State variables for debugging
                For Each oSession In UI.cSessions
                    With oSession
                        APPLOG.WriteLine("--------------------")
                        APPLOG.WriteLine("lSessionID: " & .lSessionID)
                        APPLOG.WriteLine("SessionState: " & .SessionState)
                        APPLOG.WriteLine("SessionStateText: " & .SessionStateText)
                        APPLOG.WriteLine("sSessionMethod: " & .sSessionMethod)
                        APPLOG.WriteLine("ActivityState: " & .ActivityState)
                        APPLOG.WriteLine("ActivityType: " & .ActivityType)
                        APPLOG.WriteLine("Duration: " & .Duration)
                        APPLOG.WriteLine("ProgSourceName: " & .ProgSourceName)
                        APPLOG.WriteLine("ProgSourceAliasName: " & .ProgSourceAliasName)
                        APPLOG.WriteLine("ProgSourceFileName: " & .ProgSourceFileName)
                        APPLOG.WriteLine("MasterRecState: " & .MasterRecState)
                    End With
                Next oSession
                If UI.cSessions.Count > 0 Then
                    APPLOG.WriteLine("--------------------")
                End If


                ' The lock is taken only if it is free and is released at once, so this tick holds
                ' nothing afterwards.
                If System.Threading.Monitor.TryEnter(syncCUtimeout) Then
                    System.Threading.Monitor.Exit(syncCUtimeout)
                End If

                ' Update CU response so that it checks it in next layer
                m_bPortsFound = True
                ' Setting m_bPortsFound makes the next tick send a fresh request, so after an
                ' error the cycle starts over rather than logging on every tick.
                r = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' Works as a one-shot timer: it sets m_bShutSplashWindow and then stops itself.
    ''' </summary>
    Private Sub timerSplash_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerSplash.Tick

        m_bShutSplashWindow = True

        timerSplash.Enabled = False

    End Sub

End Class
