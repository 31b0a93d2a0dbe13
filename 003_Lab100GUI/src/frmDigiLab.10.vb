' Lays out the per-student controls of the classroom picture and drives the hover feedback of the
' main window: cursors, tooltips, status-bar texts and highlighted button images. UpdateClassroom
' loads one element of each student control array per group member and positions them from the
' student's stored coordinates, using each student's sRefKey as the shared array index.
' StudentMouseMove walks a fixed order of checks (connection, all call, closed help session, then
' m_lMode and session state) and reports each outcome through ShowStudMouseIcon,
' ShowStudToolTipText and SetStatusBarText. SetMainButtonHilit and UnhilitMainButtons share
' m_cLastHilit, so repeated moves over one button do no work until the highlight is cleared.
Option Strict Off
Option Explicit On

Imports System.Environment
Imports TVTypeLib
Imports Pridelio.Definitions
Imports Pridelio.Abstractions
Imports System.Text.RegularExpressions
Imports Lab100_GUI.MenuItem
Imports CommunicationPlatform.TeachersMessaging
Imports Pridelio.Utilities.Collections
Imports System.Runtime.InteropServices
Imports System.Web
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Xml.Serialization
Imports Lab100_GUI.VirtualTutoring
Imports System.Drawing.Imaging

Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form

#Region "UpdateClassroom"

    ' (Re-)initializes classroom
    Private Sub UpdateClassroom()
        Dim i As Integer
        Dim cStudent As clsStudent

        cStudent = New clsStudent

        ' Element 0 of each control array already exists, so only indices 1 to Count-1 are loaded;
        ' with 4 members this loads 1, 2 and 3, giving four elements, 0 to 3. An empty group gives
        ' -1, and the loop does not run.
        Dim Num_Students As Integer = GROUP.cGroupMembers.Count - 1

        For i = 1 To Num_Students

            cStudent = GROUP.cGroupMembers.Item(i)

            ' Load creates element i in each of the five control arrays; all five must stay in
            ' step, because every later step addresses them with the same index.
            picStudent.Load(i)
            lblStudentName.Load(i)
            lblStudentPair.Load(i)
            txtStudentColor.Load(i)
            picTick.Load(i)

        Next

        ' Each student's sRefKey is the index into all the control arrays, so the keys must lie
        ' within the 0 to Count-1 range loaded above. Stored positions and the DEFAULT_ sizes are
        ' kept in twips and divided by 15 to get pixels.
        For Each student As clsStudent In GROUP.cGroupMembers

            With picStudent.Item(student.sRefKey)
                .Left = student.lPosLeft / 15
                .Top = student.lPosTop / 15
                .Height = DEFAULT_STUDENTPIC_HEIGHT / 15
                .Width = DEFAULT_STUDENTPIC_WIDTH / 15
                .BackColor = picClassroom.BackColor
                .Cursor = Cursors.Hand
                ' Tag carries the clsStudent, so code holding the picture can reach the student
                ' object directly.
                .Tag = student
                .Visible = True
                .BringToFront()
            End With

            ' studenttick position is depending on length of studentname
            With picTick.Item(student.sRefKey)
                ' Worked in twips, then converted: the tick's pixel width is multiplied back by
                ' 15, and the extra 105 twips (7 px) put the tick's right edge 7 px past the
                ' picture's right edge. Example: lPosLeft 1500, picture width 900 and a 16 px tick
                ' give (1500+900-240+105)/15 = 151, so the tick spans 151 to 167 while the picture
                ' spans 100 to 160. Only the picture and tick widths enter the calculation.
                .Left = (student.lPosLeft + DEFAULT_STUDENTPIC_WIDTH - .Width * 15 + 105) / 15  ' Check-Symbol should have the same distance to right edge as text to the left edge
                ' Bottom-aligns the tick with the picture. Element 0's height is used for every
                ' seat, which holds because every picture gets the same default height above. The
                ' tick starts hidden.
                .Top = (student.lPosTop / 15) + (picStudent.Item(0).Height - .Height)
                .Visible = False
                .BringToFront()
            End With

            With lblStudentName.Item(student.sRefKey)
                ' Cleared on each layout pass, so no earlier text remains.
                .Text = Nothing
                .Width = DEFAULT_STUDENTNAME_LABEL_WIDTH / 15
                ' Centres the wider name label under the picture, then shifts it 45 twips (3 px)
                ' to the right. Example: a 1500 twip label and a 900 twip picture give (300-45)/15
                ' = 17, so the label starts 17 px left of the picture instead of the 20 px that
                ' exact centring would need.
                .Left = (picStudent.Item(student.sRefKey).Left - ((DEFAULT_STUDENTNAME_LABEL_WIDTH - DEFAULT_STUDENTPIC_WIDTH) / 2 - 45) / 15)
                .Top = picStudent.Item(student.sRefKey).Top + picStudent.Item(student.sRefKey).Height
                .ForeColor = ColorTranslator.FromOle(RGB(0, 0, 0))
                .Cursor = Cursors.Hand
                .Visible = True
                .BringToFront()
                ' Font size and label height switch together; the pair label below is placed by
                ' this label's Height, so both rows follow the same BIG_ICONS setting.
                If BIG_ICONS Then
                    .Font = New Font(.Font.FontFamily, 11)
                    .Height = 17
                Else
                    .Font = New Font(.Font.FontFamily, 8)
                    .Height = 13
                End If
            End With

            With lblStudentPair.Item(student.sRefKey)
                .Width = DEFAULT_STUDENTNAME_LABEL_WIDTH / 15
                .Text = Nothing
                .Left = lblStudentName.Item(student.sRefKey).Left
                ' Sits directly under the name label, so its Top depends on the height the
                ' BIG_ICONS branch gave the name label.
                .Top = (picStudent.Item(student.sRefKey).Top + picStudent.Item(student.sRefKey).Height) + lblStudentName.Item(student.sRefKey).Height
                .ForeColor = ColorTranslator.FromOle(RGB(80, 80, 80))
                .Cursor = Cursors.Hand
                .Visible = True
                .BringToFront()

                If BIG_ICONS Then
                    .Font = New Font(.Font.FontFamily, 11)
                    .Height = 17
                Else
                    .Font = New Font(.Font.FontFamily, 8)
                    .Height = 13
                End If
            End With

            With txtStudentColor.Item(student.sRefKey)

                ' The default offsets put the colour box 12 px right and 24 px down inside the
                ' picture. With BIG_ICONS, both the offset (18, 34) and the size (18 wide, 38
                ' high) are overwritten; otherwise only the size changes, to 15 wide and 11 high.
                .Left = picStudent.Item(student.sRefKey).Left + 12
                .Top = picStudent.Item(student.sRefKey).Top + 24
                If BIG_ICONS Then
                    .Left = (picStudent.Item(student.sRefKey).Left) + 18
                    .Top = (picStudent.Item(student.sRefKey).Top) + 34
                    .Height = 38
                    .Width = 18
                Else
                    .Height = 11
                    .Width = 15
                End If
                ' Every colour box starts in the same neutral grey; this method does not reflect
                ' any student state in it.
                .BackColor = ColorTranslator.FromOle(RGB(177, 178, 176))
                .Cursor = Cursors.Hand
                .Visible = True
                .BringToFront()
            End With
        Next student

        cStudent = Nothing

    End Sub

#End Region

#Region "MouseEvents"
    ''' <summary>
    ''' Gives all controls of one seat the same cursor, so the pointer does not change while moving
    ''' across the picture, tick, colour box and name. The pair label keeps the default cursor while
    ''' its text is empty.
    ''' </summary>
    Private Sub ShowStudMouseIcon(ByVal lStudentIndex As Integer, ByVal cur As Cursor)
        With picStudent.Item(lStudentIndex)
            .Cursor = cur
            picTick.Item(lStudentIndex).Cursor = .Cursor
            txtStudentColor.Item(lStudentIndex).Cursor = .Cursor
            lblStudentName.Item(lStudentIndex).Cursor = .Cursor
            If lblStudentPair.Item(lStudentIndex).Text = Nothing Then
                lblStudentPair.Item(lStudentIndex).Cursor = Cursors.Default
            Else
                lblStudentPair.Item(lStudentIndex).Cursor = .Cursor
            End If
        End With
    End Sub

    Private Sub ShowStudToolTipText(ByVal lStudentIndex As Integer, ByVal sText As String)
        ' Compares only against the picture's current tooltip and exits if it is equal, so
        ' repeated MouseMove calls do not reassign tooltips on every move. This relies on the
        ' colour box and name label always being set together with the picture, as done below. The
        ' tick and pair label never get a tooltip here.
        If ToolTip1.GetToolTip(picStudent.Item(lStudentIndex)) = sText Then Exit Sub
        ToolTip1.SetToolTip(picStudent.Item(lStudentIndex), sText)
        ToolTip1.SetToolTip(txtStudentColor.Item(lStudentIndex), sText)
        ToolTip1.SetToolTip(lblStudentName.Item(lStudentIndex), sText)
    End Sub

    ' Stores and analyzes mouse events of interest
    ' Sent by: UserControl_MouseMove / picStudent_MouseMove / txtStudentColor_MouseMove / lblStudentName_MouseMove
    ' Input: lStudentIndex
    Private Sub StudentMouseMove(lStudentIndex As Integer)
        Dim cTempStudent As New clsStudent
        Dim bActivitySessionAllowed As Object
        Dim bPresentationSessionAllowed As Object
        Dim bNewSessionAllowed As Object

        ' The student is looked up by the index converted to text, that is, by key.
        cTempStudent = GROUP.cGroupMembers.Item(CStr(lStudentIndex))
        ' When they are visible, the monitor panel and the student-recording window are each given
        ' a hilit control (the title label or imgUAP). Both monitor branches make the same call
        ' and differ only in which form type lblTitle is read from.
        If UI.bMonitorWindowVisible Then
            If TypeOf fMonitorPanel Is frmMonitorPanel Then
                With CType(fMonitorPanel, frmMonitorPanel)
                    fMonitorPanel.SetMonitorButtonHilit(CType(.lblTitle, Control))
                End With
            Else
                With CType(fMonitorPanel, frmMonitorPanelHybrid)
                    fMonitorPanel.SetMonitorButtonHilit(CType(.lblTitle, Control))
                End With
            End If
        End If

        If UI.bStudRecWindowVisible Then
            frmStudRecControls.SetButtonHilit(CType(frmStudRecControls.imgUAP, Control))
        End If

        Dim sTemp As String

        'Display MSU ID in mouse hover text if connected
        If cTempStudent.bConnected Then
            ' The name and device tooltip is set only while m_lSessionState is 0. In other states,
            ' connected students keep whatever tooltip earlier branches or earlier moves left.
            If m_lSessionState = 0 Then
                ShowStudToolTipText(lStudentIndex, TRANSLATION.text(TransID:=10617) & ": " & cTempStudent.sStudentName & vbCrLf & "MSU: " & Trim(CStr(cTempStudent.DeviceID)))
            End If
        Else
            ' A disconnected student takes precedence over every other check: status text, tooltip
            ' and NoSelection cursor are set, and the method returns before any mode is
            ' considered.
            sTemp = TRANSLATION.text(TransID:=10712)
            SetStatusBarText(sText:=sTemp) 'Student Disconnected
            ShowStudToolTipText(lStudentIndex, TRANSLATION.text(TransID:=10712))
            ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))
            Exit Sub
        End If

        ' first: if allAccess command was given, method returns
        If UI.bAllCallConnected Then
            ' During an all call every connected student is blocked. Only the cursor and status
            ' text change; the tooltip stays as it was.
            ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))

            sTemp = TRANSLATION.text(TransID:=10515) & " " & TRANSLATION.text(TransID:=10589)
            SetStatusBarText(sText:=sTemp)    'Disabled cause All Call connected

            cTempStudent = Nothing

            Exit Sub
        End If

        ' SPECIAL CASE: self requested help session 
        If (cTempStudent.bConnected And Not (cTempStudent.lSessionID = 99)) Then
            If UI.cSessions.Count > 0 Then
                If UI.ActiveSession.ActivityType = 2010 Then          '  - SessionType
                    If UI.ActiveSession.SessionState = SessionCourseState.sCSClosed Then       ' - SessionState was closed all students are only option to answerCall
                        sTemp = cTempStudent.sStudentName   ' no pairing no relation - only the teacher must decide to stop or accept call request in advance
                        SetStatusBarText(sText:=sTemp)
                        ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' end special case
        Select Case m_lMode

            ' Mode 1 is handled completely here and always returns. In state 3 (attendance check),
            ' absent students are blocked. In state 5 (recording), every student gets the Hand
            ' cursor and only the text differs by Present. In any other state, cursor, tooltip and
            ' status bar are left unchanged.
            Case 1
                If m_lSessionState = 3 Then
                    If cTempStudent.Absent Then
                        ShowStudToolTipText(lStudentIndex, TRANSLATION.text(TransID:=10588))
                        sTemp = TRANSLATION.text(TransID:=10588)
                        SetStatusBarText(sText:=sTemp) 'Disabled cause absent
                        ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))
                    Else
                        ShowStudToolTipText(lStudentIndex, TRANSLATION.text(TransID:=10530))
                        sTemp = TRANSLATION.text(TransID:=10530)
                        SetStatusBarText(sText:=sTemp) 'Enables Attendance check
                        ShowStudMouseIcon(lStudentIndex, Cursors.Hand)
                    End If
                End If

                If m_lSessionState = 5 Then
                    If cTempStudent.Present Then
                        ShowStudToolTipText(lStudentIndex, TRANSLATION.text(TransID:=10535))
                        sTemp = TRANSLATION.text(TransID:=10535)
                        SetStatusBarText(sText:=sTemp) 'Student recording enabled
                        ShowStudMouseIcon(lStudentIndex, Cursors.Hand)
                    Else
                        ShowStudToolTipText(lStudentIndex, TRANSLATION.text(TransID:=10536))
                        sTemp = TRANSLATION.text(TransID:=10536)
                        SetStatusBarText(sText:=sTemp) 'Student recording disabled
                        ShowStudMouseIcon(lStudentIndex, Cursors.Hand)
                    End If
                End If

                cTempStudent = Nothing

                Exit Sub

            Case Else

                ' Runs before every check in this branch; those checks read m_lSessionType,
                ' m_bSessionCallConnected, m_lSessionState and UI.ActiveSession.
                GetCurrentSessionProperties()

                ' Absence and self access block a student in every mode except 1, and neither sets
                ' a tooltip.
                If cTempStudent.Absent Then
                    sTemp = TRANSLATION.text(TransID:=10588)
                    SetStatusBarText(sText:=sTemp) 'Disabled cause absent
                    ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))
                Else
                    ' If student is in self access mode, it is always disabled
                    If cTempStudent.bSelfAccess Then
                        sTemp = TRANSLATION.text(TransID:=11164)
                        SetStatusBarText(sText:=sTemp) 'Disabled as he accesses tutor
                        ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))
                    Else
                        ' The three flags build up by mode: 6 allows activity only, 7 adds
                        ' presentation, and 8 adds new session. Any other mode leaves all three
                        ' False and goes to the non-activity branch. They are declared As Object
                        ' and compared with = True, which works because Option Strict is off.
                        bActivitySessionAllowed = False : bPresentationSessionAllowed = False : bNewSessionAllowed = False

                        Select Case m_lMode
                            Case 6
                                bActivitySessionAllowed = True
                            Case 7
                                bActivitySessionAllowed = True
                                bPresentationSessionAllowed = True
                            Case 8
                                bActivitySessionAllowed = True
                                bPresentationSessionAllowed = True
                                bNewSessionAllowed = True
                        End Select

                        If bActivitySessionAllowed = True Then
                            ' In modes 6 to 8 only PC students can be selected; TV students get
                            ' NoSelection and text 11361. Example: mode 6 shows 11363 with Hand,
                            ' and mode 7 shows 11362 with Hand. Mode 8 also shows 11362, but gives
                            ' Hand only when the student's lSessionID equals the active session's;
                            ' otherwise NoSelection and text 10591 follow.
                            If cTempStudent.IsPCStudent Then
                                ' Cause teacher may control a PC student the same way like a TV student
                                If bPresentationSessionAllowed = True Then
                                    sTemp = TRANSLATION.text(TransID:=11362)
                                    SetStatusBarText(sText:=sTemp) 'This is a PC student...'
                                Else
                                    sTemp = TRANSLATION.text(TransID:=11363)
                                    SetStatusBarText(sText:=sTemp) 'This is a PC student...'
                                End If
                                If bNewSessionAllowed = True Then ' Student may be replaced in nonpresentation
                                    If cTempStudent.lSessionID = UI.ActiveSession.lSessionID Then
                                        ShowStudMouseIcon(lStudentIndex, Cursors.Hand)
                                    Else
                                        ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))
                                        sTemp = TRANSLATION.text(TransID:=10591) 'Disabled cause already in nonpresentation session
                                        SetStatusBarText(sText:=sTemp)
                                    End If
                                Else
                                    ShowStudMouseIcon(lStudentIndex, Cursors.Hand)
                                End If

                            Else
                                sTemp = TRANSLATION.text(TransID:=11361)
                                SetStatusBarText(sText:=sTemp) 'This is a TV student...'
                                ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))
                            End If
                        Else
                            '###### ACTIVITY SESSION NOT ALLOWED
                            If UI.cSessions.Count = 0 Then
                                ' In presentation mode with no actsession: - binary on/off for toggle 
                                If cTempStudent.Present Then
                                    ' With no session at all, only Present students react, getting
                                    ' Hand and text 10594. A student that is not Present keeps its
                                    ' previous cursor. Either way the method returns before
                                    ' UI.ActiveSession is read below.
                                    ShowStudMouseIcon(lStudentIndex, Cursors.Hand)
                                    sTemp = TRANSLATION.text(TransID:=10594) 'Student attendance enabled
                                    SetStatusBarText(sText:=sTemp)
                                End If
                                cTempStudent = Nothing
                                Exit Sub
                            End If
                            ' The pair is highlighted for every mode that reaches this point,
                            ' including those that change nothing below, except in self-assessment
                            ' sessions.
                            If Not (m_lSessionType = SessionType.stSelfAssessment) Then
                                HilightPair(True, cTempStudent) ' pair must become hilit so that changes are visible - not so for self assessment
                            End If

                            Select Case m_lMode
                                Case 0
                                    ' Mode 0: a student in another session is blocked only while a
                                    ' call is connected; without a call it falls through to the
                                    ' shared ending. In the active session, chat and
                                    ' remote-desktop sessions use their own texts and return, and
                                    ' other session types fall through.
                                    If cTempStudent.lSessionID <> UI.ActiveSession.lSessionID Then
                                        If m_bSessionCallConnected Then
                                            ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))
                                            sTemp = TRANSLATION.text(TransID:=10591) 'Disabled cause already in other session
                                            SetStatusBarText(sText:=sTemp)

                                            Exit Sub
                                        End If
                                    Else

                                        Select Case m_lSessionType
                                            Case SessionType.stChat
                                                If m_bSessionCallConnected Then
                                                    ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("Answer"), Cursor))
                                                    sTemp = TRANSLATION.text(TransID:=10595)
                                                    SetStatusBarText(sText:=sTemp) 'Student Call accepted
                                                Else
                                                    ShowStudMouseIcon(lStudentIndex, Cursors.Hand)
                                                    sTemp = TRANSLATION.text(TransID:=10597)
                                                    SetStatusBarText(sText:=sTemp) 'Student Answer enabled'
                                                End If

                                                Exit Sub

                                            Case SessionType.stRemoteDesktopControl
                                                If m_bSessionCallConnected Then
                                                    ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("Answer"), Cursor))
                                                    sTemp = TRANSLATION.text(TransID:=10595)
                                                    SetStatusBarText(sText:=sTemp) 'Student Call accepted
                                                Else
                                                    ShowStudMouseIcon(lStudentIndex, Cursors.Hand)
                                                    sTemp = TRANSLATION.text(TransID:=10596)
                                                    SetStatusBarText(sText:=sTemp) 'Request Student Screen enabled
                                                End If
                                                Exit Sub

                                        End Select
                                    End If

                                    ' Shared ending for mode 0. A connected call here means the
                                    ' student is in the active session with a type other than chat
                                    ' or remote desktop, giving the Answer cursor with 10595;
                                    ' otherwise the student gets Hand with 10594.
                                    If m_bSessionCallConnected Then
                                        ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("Answer"), Cursor))
                                        sTemp = TRANSLATION.text(TransID:=10595)
                                        SetStatusBarText(sText:=sTemp) 'Student Call accepted
                                    Else
                                        ShowStudMouseIcon(lStudentIndex, Cursors.Hand)
                                        sTemp = TRANSLATION.text(TransID:=10594)
                                        SetStatusBarText(sText:=sTemp) 'Student attendance enabled
                                    End If
                                Case 4
                                    ' Mode 4 ignores session membership and presence, so every
                                    ' student that gets this far shows the SelectSource cursor.
                                    ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("SelectSource"), Cursor))
                                    sTemp = TRANSLATION.text(TransID:=10671)
                                    SetStatusBarText(sText:=sTemp) 'Select Source
                                Case 2
                                    ' Mode 2 acts only in session state 4, allowing members of the
                                    ' active session and blocking the rest. In other states
                                    ' nothing is changed.
                                    If m_lSessionState = 4 Then
                                        If cTempStudent.lSessionID = UI.ActiveSession.lSessionID Then
                                            ShowStudMouseIcon(lStudentIndex, Cursors.Hand)
                                            sTemp = TRANSLATION.text(TransID:=10538)
                                            SetStatusBarText(sText:=sTemp) 'Student Screen request enabled
                                        Else
                                            ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))
                                            sTemp = TRANSLATION.text(TransID:=10591) 'Disabled cause already in other session
                                            SetStatusBarText(sText:=sTemp)
                                        End If
                                    End If

                                Case 3

                                    ' Mode 3 considers only Present students: lStudentState
                                    ' CREATINGUSER or SELFACCESS blocks the student, and any other
                                    ' state allows switching to the student's screen. Students who
                                    ' are not Present are left unchanged.
                                    If cTempStudent.Present Then
                                        Select Case cTempStudent.lStudentState
                                            Case clsStudent.STUDENTSTATE.CREATINGUSER
                                                ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))
                                                sTemp = TRANSLATION.text(TransID:=10590) 'Disabled cause busy or disconnected
                                                SetStatusBarText(sText:=sTemp)
                                            Case clsStudent.STUDENTSTATE.SELFACCESS
                                                ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))
                                                sTemp = TRANSLATION.text(TransID:=11164)
                                                SetStatusBarText(sText:=sTemp) 'Disabled as he accesses tutor
                                            Case Else
                                                ShowStudMouseIcon(lStudentIndex, Cursors.Hand)
                                                sTemp = TRANSLATION.text(TransID:=10539)
                                                SetStatusBarText(sText:=sTemp) 'Switch to student screen
                                        End Select
                                    End If

                                Case 5

                                    ' Mode 5 allows only members of the active session, like mode
                                    ' 2 but without any session-state condition.
                                    If cTempStudent.lSessionID = UI.ActiveSession.lSessionID Then
                                        ShowStudMouseIcon(lStudentIndex, Cursors.Hand)
                                        sTemp = TRANSLATION.text(TransID:=10539)
                                        SetStatusBarText(sText:=sTemp) 'Switch to student screen
                                    Else
                                        ShowStudMouseIcon(lStudentIndex, CType(m_ilstCursors.Item("NoSelection"), Cursor))
                                        sTemp = TRANSLATION.text(TransID:=10591) 'Disabled cause already in other session
                                        SetStatusBarText(sText:=sTemp)
                                    End If

                                ' Any other mode returns without changing the cursor or texts.
                                Case Else
                                    Exit Sub

                            End Select
                        End If

                        cTempStudent = Nothing
                    End If
                End If

        End Select

    End Sub

    Private Sub SortSeatingPlans()

        ' A closed form is disposed and cannot be shown again, so a fresh frmMenu replaces it
        ' before use.
        If fSeatingPlanMenu.IsDisposed Then
            fSeatingPlanMenu = New frmMenu
        End If

        Dim xInd As Short
        Dim xSelection As String
        With fSeatingPlanMenu
            ' The menu is rebuilt on every call: ClearMenu first, then the seating-plan entries
            ' from the empty root path, and finally it is shown at picTeacherClass.
            .ClearMenu()
            .MenuItemFontSize = 10

            ' This sorts all seating plans with subfolder
            .AddSeatingPlansMenu("")
            .DisplayMenuItems(picTeacherClass)

            ' While bSPMenuWindowVisible is True, SetMainButtonHilit leaves all main buttons
            ' unchanged.
            UI.bSPMenuWindowVisible = True
            UI.bSPMenuWindowLoaded = True
        End With

    End Sub

    ' Responsible for showing buttons in hilit state; called in the MouseMove event of the main window

    Public Function SetMainButtonHilit(ByRef cHilitControl As Control) As Boolean

        ' m_cLastHilit holds the control highlighted last. Moving again over a control with the
        ' same Name returns at once, so images, labels and the status bar are touched only when
        ' the pointer enters a different control. The comparison is by Name, not by reference.
        If Not m_cLastHilit Is Nothing Then  ' controlarray icon

            If m_cLastHilit.Name = cHilitControl.Name Then
                Exit Function
            End If
        End If
        ' Remove hilit from all controls onUI
        If UI.bMenuWindowVisible Then
        ElseIf UI.bSPMenuWindowVisible Then
        ElseIf UI.bAttendanceWindowVisible Then
        Else
            ' Reached only when the menu, seating-plan menu and attendance windows are all hidden.
            ' While one of them is visible, the empty branches above skip everything, including
            ' the update of m_cLastHilit. Otherwise all buttons are reset first, and then only the
            ' one under the pointer gets image index 1.
            UnhilitMainButtons()

            ' Then hilit only control of interest

            Select Case cHilitControl.Name
                ' The teacher's workstation, attendance and student-status buttons react only when
                ' UI.Lab90 is False, matching the Lab90 checks in UnhilitMainButtons. Every button
                ' except the main menu changes only while Enabled.
                Case "picTeacherClass"
                    If Not UI.Lab90 Then
                        If cHilitControl.Enabled Then
                            Dim sTemp As String = TRANSLATION.text(TransID:=10646) 'Teacher's workstation
                            SetStatusBarText(sText:=sTemp)
                            picTeacherClass.Image = imgTC(1).Image
                            lblTeacherClass.Refresh()
                        End If
                    End If
                Case "picAttendance"
                    If Not UI.Lab90 Then
                        If cHilitControl.Enabled Then
                            Dim sTemp As String = TRANSLATION.text(TransID:=10565) 'Attendance List'
                            SetStatusBarText(sText:=sTemp)
                            picAttendance.Image = imgAttendance(1).Image
                            lblAttendance.Refresh()
                        End If
                    End If
                Case "picNewSession"
                    If cHilitControl.Enabled Then
                        Dim sTemp As String = TRANSLATION.text(TransID:=10558) 'New session
                        SetStatusBarText(sText:=sTemp)
                        picNewSession.Image = imgNewS(1).Image
                        lblNewSession.Refresh()
                    End If
                ' The screen-menu button takes its images from resources and sets no status text.
                Case "picScreenMenu"
                    If cHilitControl.Enabled Then
                        picScreenMenu.Image = My.Resources.picScreen_1_Image
                        picScreenMenu.Refresh()
                    End If
                Case "picAllCall"
                    If cHilitControl.Enabled Then
                        Dim sTemp As String = TRANSLATION.text(TransID:=10686) 'All call'
                        SetStatusBarText(sText:=sTemp)
                        picAllCall.Image = imgAllCall(1).Image
                        lblAllCall.Refresh()
                    End If
                Case "picRecStatuses"
                    If Not UI.Lab90 Then
                        ' While bShowRecStatuses is True, the student-status button is left as it
                        ' is, both here and in UnhilitMainButtons.
                        If Not UI.bShowRecStatuses And cHilitControl.Enabled Then
                            Dim sTemp As String = TRANSLATION.text(TransID:=10698) 'Student Statuses
                            SetStatusBarText(sText:=sTemp)
                            picRecStatuses.Image = imgRecS(1).Image
                            lblRecStatuses.Refresh()
                        End If
                    End If
                Case "picHelp"
                    If cHilitControl.Enabled Then
                        Dim sTemp As String = TRANSLATION.text(TransID:=10509) 'Online Help
                        SetStatusBarText(sText:=sTemp)
                        picHelp.Image = imgHLP(1).Image
                        lblHelp.Refresh()
                    End If
                Case "picMinimize"
                    If cHilitControl.Enabled Then
                        Dim sTemp As String = TRANSLATION.text(TransID:=10610) 'Minimize
                        SetStatusBarText(sText:=sTemp)
                        picMinimize.Image = imgMin(1).Image
                    End If
                Case "picClose"
                    If cHilitControl.Enabled Then
                        Dim sTemp As String = TRANSLATION.text(TransID:=10542) 'Close
                        SetStatusBarText(sText:=sTemp)
                        picClose.Image = imgClose(1).Image
                    End If
                ' The main menu image is swapped without an Enabled check.
                Case "imgMainMenuPic"
                    Dim sTemp As String = TRANSLATION.text(TransID:=10537) 'Menu
                    SetStatusBarText(sText:=sTemp)
                    imgMainMenuPic.Image = imgMainMenu(1).Image
                    lblMenu.Refresh()
                Case Else
            End Select

            ' Also set for names no Case matches, so any other control counts as the last hilit
            ' until UnhilitMainButtons clears it.
            m_cLastHilit = cHilitControl
        End If
    End Function

    ''' <summary>
    ''' Resets every enabled main button to image index 0 and the light caption colour, except
    ''' buttons showing a held state: the main menu while m_bMenuDown, teacher's workstation while
    ''' m_bSPDown, attendance while m_lMode is 1, all call while an all call is connected, and
    ''' student statuses while bShowRecStatuses. Under UI.Lab90, the teacher's workstation,
    ''' attendance and student-status buttons are not touched.
    ''' </summary>
    Sub UnhilitMainButtons()
        If imgMainMenuPic.Enabled = True And m_bMenuDown = False Then
            imgMainMenuPic.Image = imgMainMenu(0).Image
            lblMenu.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
            lblMenu.Refresh()
        End If

        If Not UI.Lab90 Then
            If picTeacherClass.Enabled = True And m_bSPDown = False Then
                picTeacherClass.Image = imgTC(0).Image
                lblTeacherClass.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
                lblTeacherClass.Refresh()
            End If
            If m_lMode <> 1 And picAttendance.Enabled = True Then
                picAttendance.Image = imgAttendance(0).Image
                lblAttendance.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
                lblAttendance.Refresh()
            End If
        End If

        If picNewSession.Enabled = True Then
            picNewSession.Image = imgNewS(0).Image
            lblNewSession.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
            lblNewSession.Refresh()
        End If

        If picScreenMenu.Enabled = True Then
            picScreenMenu.Image = My.Resources.picScreen_0_Image
            picScreenMenu.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
            picScreenMenu.Refresh()
        End If
        If UI.bAllCallConnected = False And picAllCall.Enabled = True Then
            picAllCall.Image = imgAllCall(0).Image
            lblAllCall.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
            lblAllCall.Refresh()
        End If

        If Not UI.Lab90 Then
            If Not UI.bShowRecStatuses And picRecStatuses.Enabled = True Then
                picRecStatuses.Image = imgRecS(0).Image
                lblRecStatuses.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
                lblRecStatuses.Refresh()
            End If
        End If

        If picHelp.Enabled = True Then
            picHelp.Image = imgHLP(0).Image
            lblHelp.Refresh()
        End If
        If picMinimize.Enabled = True Then
            picMinimize.Image = imgMin(0).Image
        End If
        If picClose.Enabled = True Then
            picClose.Image = imgClose(0).Image
        End If


        ' Clearing here removes any hover text whenever the buttons are reset. SetMainButtonHilit
        ' calls this method first and then writes its own text, so its text survives.
        Dim sTemp As String
        sTemp = vbNullString
        SetStatusBarText(sText:=sTemp)


        ' Cleared so that the next SetMainButtonHilit call does not return early, even for the
        ' same control.
        m_cLastHilit = Nothing
    End Sub

    ''' <summary>
    ''' Repaints the caption label of the named main button. An empty name repaints all four labels,
    ''' and any other name does nothing.
    ''' </summary>
    Private Sub RefreshUniLabels(ControlName As String)


        Select Case ControlName

            Case "imgMainMenuPic"
                lblMenu.Refresh()
            Case "picTeacherClass"
                lblTeacherClass.Refresh()
            Case "picAttendance"
                lblAttendance.Refresh()
            Case "picNewSession"
                lblNewSession.Refresh()

            Case ""
                lblMenu.Refresh()
                lblTeacherClass.Refresh()
                lblAttendance.Refresh()
                lblNewSession.Refresh()
        End Select
    End Sub

#End Region


End Class
