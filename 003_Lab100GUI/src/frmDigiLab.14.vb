' Handles the main console form's toolbar buttons, student tiles, inline name editor and the
' drag-selection box on the classroom area, as one partial of the form class. Label, tick and
' name-label handlers forward to the matching picture-box handler, so each visual button or tile
' runs a single code path whichever child control was hit. Most button presses switch the picture
' to image 2 of its image list and darken the label, and releasing or toggling off restores image
' 0 and a light label colour. State is shared through the UI and GROUP objects and form fields
' such as m_bMenuDown, m_lMode, m_bSPDown and UI.bAllCallConnected; these latch a button and stop
' the hover highlight from overwriting its pressed look. The All Call handler runs system-manager
' calls in a fixed order and reports any nonzero return through ShowDLLErrorWindow without
' stopping the sequence.
Imports CommunicationPlatform.Api
Imports CommunicationPlatform.Part2.Api.Common
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Lab100_GUI.modMain
Imports Lab100_GUI.modLocalDatabase
Imports Lab100_GUI.modGraphics
Imports Lab100_GUI.modHelp
Imports Lab100_GUI.modStatusBar
Imports Lab100_GUI.modInitialisation
Imports Lab100_GUI.modStrings
Imports Lab100_GUI.modSystemManager
Imports Lab100_GUI.modUserDatabase
Imports Lab100_GUI.modUserInterface
Imports Pridelio.Shared

Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form
    Implements CommunicationPlatform.IServerControl, CommunicationPlatform.LocalLogger


#Region "Events"

    ''' <summary>
    ''' Rebuilds and shows the main popup menu on every left press, so each item's flags reflect the
    ''' current role, windows and features at the moment of the click.
    ''' </summary>
    Private Sub imgMainMenuPic_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainMenuPic.MouseDown
        If eventArgs.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        imgMainMenuPic.Image = imgMainMenu.Item(2).Image
        lblMenu.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))

        ' A disposed form cannot be shown again, so a fresh frmMenu is created once the previous
        ' one has been closed.
        If fMenu.IsDisposed Then
            fMenu = New frmMenu
        End If

        With fMenu
            ' Items are cleared first because AddMenuItem appends, and without this the entries
            ' from earlier presses would pile up.
            .ClearMenu()
            .MenuItemFontSize = 10

            ' In Lab90 mode this item's third flag is fixed at True, otherwise it follows whether
            ' MSU exists; the next item always follows MSU.
            If UI.Lab90 Then
                .AddMenuItem(TRANSLATION.text(11364, ""), TRANSLATION.text(11364, ""), True, False, False)
            Else
                .AddMenuItem(TRANSLATION.text(11364, ""), TRANSLATION.text(11364, ""), Not MSU.Exists, False, False)
            End If
            .AddMenuItem(TRANSLATION.text(10739, ""), TRANSLATION.text(10739, ""), Not MSU.Exists, False, False)
            ' The Properties entry is added only for an admin teacher or when login is disabled,
            ' and its flag is True while a properties window already exists.
            If (Teacher.Role = TEACHER_ROLE.ADMIN) Or (Not UI.bLoginEnabled) Then
                If Not fProperties Is Nothing Then
                    .AddMenuItem(TRANSLATION.text(10502, ""), TRANSLATION.text(10502, ""), True, False, False)
                Else
                    .AddMenuItem(TRANSLATION.text(10502, ""), TRANSLATION.text(10502, ""), False, False, False)
                End If
            End If
            If UI.bSettingsWindowVisible Then
                .AddMenuItem(TRANSLATION.text(11279, ""), TRANSLATION.text(11279, ""), True, False, False)
            Else
                .AddMenuItem(TRANSLATION.text(11279, ""), TRANSLATION.text(11279, ""), False, False, False)
            End If
            ' The self-access entry is left out in Lab90 mode, and its flag is the inverse of
            ' m_bIsSelfAccess.
            If Not UI.Lab90 Then
                If m_bIsSelfAccess Then
                    .AddMenuItem(TRANSLATION.text(10599, ""), TRANSLATION.text(10599, ""), False, False, False)
                Else
                    .AddMenuItem(TRANSLATION.text(10599, ""), TRANSLATION.text(10599, ""), True, False, False)
                End If
            End If

            ' With the podcast feature off this entry is always added with its flag True; with it
            ' on, the flag tracks whether the feed manager window is visible.
            If (UI.bPodcastFeature) Then
                If UI.bRSSFeedManagerWindowVisible Then
                    .AddMenuItem(TRANSLATION.text(11212, ""), TRANSLATION.text(11212, ""), True, False, False)
                Else
                    .AddMenuItem(TRANSLATION.text(11212, ""), TRANSLATION.text(11212, ""), False, False, False)
                End If
            Else
                .AddMenuItem(TRANSLATION.text(11212, ""), TRANSLATION.text(11212, ""), True, False, False)
            End If


            ' These two entries are conditional; six entries are added on every press, so the menu
            ' never has fewer than six items.
            If picScreenMenu.Visible Then
                .AddMenuItem(TRANSLATION.text(11352, ""), TRANSLATION.text(11352, ""), False, False, False)
            End If

            If ShowMenuHybridModeStart Then
                .AddMenuItem(TRANSLATION.text(11356, ""), TRANSLATION.text(11356, ""), False, False, False)
            End If

            .AddMenuItem(TRANSLATION.text(11121, ""), TRANSLATION.text(11121, ""), False, False, False)
            .AddMenuItem(TRANSLATION.text(10503, ""), TRANSLATION.text(10503, ""), False, False, False)

            ' The menu is placed relative to imgMainMenuPic, and both flags are set so other code
            ' can tell the menu window is open.
            .DisplayMenuItems(imgMainMenuPic, 0, 0, 0, 0)
            UI.bMenuWindowVisible = True
            UI.bMenuWindowLoaded = True
        End With

    End Sub

    ''' <summary>
    ''' Hover highlighting is skipped while m_bMenuDown is set, leaving the pressed image in place.
    ''' </summary>
    Private Sub imgMainMenuPic_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainMenuPic.MouseMove
        If m_bMenuDown Then
            Exit Sub
        End If
        SetMainButtonHilit(imgMainMenuPic)
    End Sub

    ''' <summary>
    ''' The label forwards to the picture handler with the picture box as sender, so clicking the
    ''' caption behaves like clicking the button.
    ''' </summary>
    Private Sub lblMenu_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblMenu.MouseDown
        imgMainMenuPic_MouseDown(imgMainMenuPic, eventArgs)
    End Sub

    Private Sub lblMenu_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblMenu.MouseMove
        imgMainMenuPic_MouseMove(imgMainMenuPic, eventArgs)
    End Sub

    ''' <summary>
    ''' The label sits in a control array; GetIndex gives its position, and picStudent at the same
    ''' index is the tile it belongs to.
    ''' </summary>
    Private Sub lblStudentName_MouseDownEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStudentName.MouseDown
        Dim Index As Short = lblStudentName.GetIndex(eventSender)

        picStudent_MouseDown(picStudent(Index), eventArgs)
    End Sub
    Private Sub lblStudentName_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStudentName.MouseMove
        Dim Index As Short = lblStudentName.GetIndex(eventSender)

        picStudent_MouseMove(picStudent(Index), eventArgs)
    End Sub
    Private Sub lblStudentName_MouseUpEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStudentName.MouseUp
        Dim Index As Short = lblStudentName.GetIndex(eventSender)

        picStudent_MouseUp(picStudent(Index), eventArgs)
    End Sub

    ''' <summary>
    ''' An empty pair label counts as a press on the classroom background; otherwise the tile gets a
    ''' synthetic left press with zero coordinates, whichever button was actually used.
    ''' </summary>
    Private Sub lblStudentPair_MouseDownEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStudentPair.MouseDown

        Dim Index As Short = lblStudentPair.GetIndex(eventSender)

        If lblStudentPair(Index).Text = vbNullString Then
            picClassroom_MouseDown(eventSender, eventArgs)
        Else
            picStudent_MouseDown(picStudent(Index), New MouseEventArgs(Windows.Forms.MouseButtons.Left, 0, 0, 0, 0))
        End If

    End Sub

    ''' <summary>
    ''' An empty pair label passes the move to the classroom area so drag selection continues over
    ''' it; a filled one goes to StudentMouseMove for that index.
    ''' </summary>
    Private Sub lblStudentPair_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStudentPair.MouseMove

        Dim index As Short = lblStudentPair.GetIndex(eventSender)

        If lblStudentPair(index).Text = vbNullString Then
            picClassroom_MouseMove(picClassroom, eventArgs)
        Else
            StudentMouseMove(index)
        End If

    End Sub

    ''' <summary>
    ''' The release takes the same empty-or-filled route as the press, so a press and its release
    ''' reach matching handlers.
    ''' </summary>
    Private Sub lblStudentPair_MouseUpEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStudentPair.MouseUp

        Dim index As Short = lblStudentPair.GetIndex(eventSender)

        If lblStudentPair(index).Text = vbNullString Then
            picClassroom_MouseUp(picStudent(index), eventArgs)
        Else
            picStudent_MouseUp(picStudent(index), eventArgs)
        End If

    End Sub

    ''' <summary>
    ''' The close and minimize buttons only swap their pressed (2) and normal (0) images here.
    ''' </summary>
    Private Sub picClose_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
        picClose.Image = imgClose.Item(2).Image
    End Sub

    Private Sub picClose_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseUp
        picClose.Image = imgClose.Item(0).Image
    End Sub

    Private Sub picMinimize_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picMinimize.MouseDown
        picMinimize.Image = imgMin.Item(2).Image
    End Sub

    Private Sub picMinimize_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picMinimize.MouseUp
        picMinimize.Image = imgMin.Item(0).Image
    End Sub

    ''' <summary>
    ''' Tick marks forward to their tile by shared index, so clicking a tick acts on the student
    ''' under it.
    ''' </summary>
    Private Sub picTick_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picTick.MouseDown
        Dim Index As Short = picTick.GetIndex(eventSender)

        picStudent_MouseDown(picStudent(Index), eventArgs)
    End Sub

    Private Sub picTick_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picTick.MouseMove
        Dim Index As Short = picTick.GetIndex(eventSender)

        picStudent_MouseMove(picStudent(Index), eventArgs)
    End Sub

    Private Sub picTick_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picTick.MouseUp
        Dim Index As Short = picTick.GetIndex(eventSender)

        picStudent_MouseUp(picStudent(Index), eventArgs)

    End Sub

    ''' <summary>
    ''' Enter commits the typed name and hides the editor, Escape discards the edit by restoring the
    ''' stored name, and Tab commits and moves on to the next present student.
    ''' </summary>
    Private Sub txtStudentName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStudentName.KeyUp
        Dim intIndex As Integer

        Select Case e.KeyCode
            Case Keys.Enter
                txtStudentName.Visible = False
                UpdateStudentName(UI.LastClickedStudent, txtStudentName.Text)

            Case Keys.Escape
                txtStudentName.Text = UI.LastClickedStudent.sStudentName
                txtStudentName.Visible = False

            Case Keys.Tab
                UpdateStudentName(UI.LastClickedStudent, txtStudentName.Text)
                Dim iStudent As clsStudent

                ' Searches forward from the last clicked student and wraps at the end; for example
                ' with 5 members and last clicked 4, the index goes 5, wraps to 0, then checks 0
                ' to 3 and stops on reaching 4 again.
                intIndex = UI.lLastClickedStudent + 1

                If intIndex >= GROUP.cGroupMembers.Count Then
                    intIndex = 0
                End If

                While intIndex <> UI.lLastClickedStudent
                    ' Members are fetched by string key, so the collection must hold keys "0" up
                    ' to Count-1 for this lookup to succeed.
                    iStudent = GROUP.cGroupMembers.Item(CStr(intIndex))

                    If iStudent.Present Then
                        ' The first present student is opened for editing and the handler returns,
                        ' so the hide below runs only when no other student is present.
                        StudentClick(intIndex, False, False, 0)
                        Exit Sub
                    End If

                    intIndex = intIndex + 1
                    If intIndex >= GROUP.cGroupMembers.Count Then
                        intIndex = 0
                    End If
                End While

                txtStudentName.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Strips tab characters from the text; InStr returns a position, and any nonzero position
    ''' counts as True.
    ''' </summary>
    Private Sub txtStudentName_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStudentName.TextChanged
        If InStr(txtStudentName.Text, vbTab) Then txtStudentName.Text = Replace(txtStudentName.Text, vbTab, vbNullString)
    End Sub

    ''' <summary>
    ''' Losing focus also commits the name, but the editor stays visible while the attendance
    ''' window's name button is pressed.
    ''' </summary>
    Private Sub txtStudentName_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStudentName.Leave
        UpdateStudentName(UI.LastClickedStudent, txtStudentName.Text)

        If Not (fAttendance.ucPicBtnName.ButtonState) Then
            txtStudentName.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' eventArgs may be Nothing when this is called from code, and then the left-button check is
    ''' skipped so the toggle still runs.
    ''' </summary>
    Private Sub picAllCall_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAllCall.MouseDown
        If Not IsNothing(eventArgs) Then
            If eventArgs.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        End If

        picAllCall.Image = imgAllCall.Item(2).Image
        lblAllCall.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
        ' Any single-student call is cleared before All Call is switched either way.
        ResetStudentCall()

        ' Turning All Call off: the on-air light goes out, tabs and main buttons come back, the
        ' all-call is ended, and monitoring resumes for the active session if the active tab is a
        ' session.
        If UI.bAllCallConnected Then
            SetOnTheAirLight(False)
            frmTab.EnableTabs = True
            UpdateMainButtons()
            m_lRetVal = smSetAllCall(0)
            If m_lRetVal <> 0 Then
                ShowDLLErrorWindow(ERR_FUNC & "smSetAllCall(" & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
            End If

            If KeyExistsInCollection(UI.sActiveTab, UI.cSessions, m_lErrCode) Then
                m_lRetVal = smStartMonitor(1, UI.ActiveSession.lSessionID)
                If m_lRetVal <> 0 Then
                    ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 1 & "," & UI.ActiveSession.lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")
                End If
            End If

            picAllCall.Image = imgAllCall.Item(0).Image
            lblAllCall.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))

            ' With no sessions, students go back to normal state and monitoring restarts with
            ' session 0; otherwise the active session's students are highlighted again and its
            ' controls refreshed.
            If UI.cSessions.Count = 0 Then
                SetAllStudentsStateToNormal()
                m_lRetVal = smStartMonitor(1, 0)
                If m_lRetVal <> 0 Then
                    ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 1 & ", 0)" & ERR_CANNOT_CONTINUE, False, "")
                End If
            Else
                HilightActiveSessionStudents()
                UI.ActiveMethodForm.UpdateSessionControls()
                m_lRetVal = smStartMonitor(1, UI.ActiveSession.lSessionID)
                If m_lRetVal <> 0 Then
                    ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 1 & "," & UI.ActiveSession.lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")
                End If
            End If

            ' The flag is cleared only after the system-manager calls, and the student audio
            ' source is reset only when no session exists.
            UI.bAllCallConnected = False

            If UI.cSessions.Count = 0 Then
                smSetAllStudentAudioSource(-1)
            End If

        Else

            ' Turning All Call on: other teacher calls and session calls are dropped first and the
            ' main buttons are restricted, so nothing else can be connected during the all-call.
            ResetTeacherCalls(2, -1)
            SetOnTheAirLight(True)
            DisconnectAllSessionCalls()
            EnableMainButtons(False, False, False, True, False)

            picAllCall.Image = imgAllCall.Item(2).Image
            lblAllCall.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))

            APPLOG.WriteLine("-> smSetAnsweringStudent(" & UI.lModelStudent & "," & 0 & ") = SM_MODEL_STUDENT_DESELECT")

            ' Deselects the model student, as the log line just above records.
            m_lRetVal = smSetAnsweringStudent(UI.lModelStudent, 0)
            If m_lRetVal <> 0 Then
                ShowDLLErrorWindow(ERR_FUNC & "smSetAnsweringStudent(" & UI.lModelStudent & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
            End If

            ' While sessions exist, tab switching and the active method form's source, method and
            ' exit controls are disabled, so the session cannot change during the all-call.
            If UI.cSessions.Count > 0 Then
                frmTab.EnableTabs = False

                With UI.ActiveMethodForm
                    .DisableSourceControls()
                    .DisableAllMethodControls()
                    .ucBtnExitSession.Enabled = False
                End With

                With UI.ActiveSession
                    m_lRetVal = smStartMonitor(1, .lSessionID)
                    If m_lRetVal <> 0 Then
                        ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 1 & "," & .lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")
                    End If
                End With

            Else
                m_lRetVal = smStartMonitor(1, 0)
                If m_lRetVal <> 0 Then
                    ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 1 & ",0)" & ERR_CANNOT_CONTINUE, False, "")
                End If
            End If

            ' The all-call is enabled only after monitoring is set up, then every student is
            ' connected and the flag is set last.
            m_lRetVal = smSetAllCall(1)
            If m_lRetVal <> 0 Then
                ShowDLLErrorWindow(ERR_FUNC & "smSetAllCall(" & 1 & ")" & ERR_CANNOT_CONTINUE, False, "")
            End If

            ConnectAllStudents(True)

            UI.bAllCallConnected = True

        End If


        ' Runs after either branch so every tile shows the new call state.
        RefreshStudentIcons(-1)
    End Sub

    ''' <summary>
    ''' While All Call is connected, hover is ignored so the button keeps its pressed look.
    ''' </summary>
    Private Sub picAllCall_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAllCall.MouseMove
        If UI.bAllCallConnected Then
            Exit Sub
        End If
        SetMainButtonHilit(picAllCall)
    End Sub

    Private Sub lblAllCall_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAllCall.MouseDown
        picAllCall_MouseDown(picAllCall, eventArgs)
    End Sub

    Private Sub lblAllCall_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAllCall.MouseMove
        picAllCall_MouseMove(picAllCall, eventArgs)
    End Sub

    ''' <summary>
    ''' Opens or closes the attendance window like a toggle; the button does nothing in Lab90 mode.
    ''' </summary>
    Private Sub picAttendance_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAttendance.MouseDown

        If eventArgs.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        If UI.Lab90 Then Exit Sub

        picAttendance.Image = imgAttendance.Item(2).Image
        lblAttendance.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))

        If IsFormLoaded("frmAttendance") Then
            frmAttendance.CloseAttendance()
            ' Closing goes through CloseAttendance and then the form's own hide handler, which
            ' restores the button state.
            fAttendance_AttendanceWindowHide()
        Else
            fAttendance = New frmAttendance
            fAttendance.LoadWindow(picAttendance)
            fAttendance.StartPosition = FormStartPosition.Manual
            ' Positions the window in screen coordinates just under the button; for example form
            ' Top 100, button Top 20 and Height 30 give a window Top of 150.
            fAttendance.Top = Me.Top + picAttendance.Top + picAttendance.Height
            fAttendance.Left = Me.Left + picAttendance.Left
            ' m_lMode 1 stops the attendance button's hover highlight while its window is open.
            m_lMode = 1
            fAttendance.Show(Me)
        End If

    End Sub

    Private Sub picAttendance_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picAttendance.MouseMove
        If m_lMode = 1 Then
            Exit Sub
        End If
        SetMainButtonHilit(picAttendance)
    End Sub

    Private Sub lblAttendance_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAttendance.MouseDown
        picAttendance_MouseDown(picAttendance, eventArgs)
    End Sub

    Private Sub lblAttendance_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblAttendance.MouseMove
        picAttendance_MouseMove(picAttendance, eventArgs)
    End Sub

    ''' <summary>
    ''' The press only sets the pressed look; the session itself is created in the Click handler.
    ''' </summary>
    Private Sub picNewSession_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picNewSession.MouseDown

        If eventArgs.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
            picNewSession.Image = imgNewS.Item(2).Image
            lblNewSession.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
        End If

    End Sub

    ''' <summary>
    ''' Creates a new session: the tab strip is shown first if it is not loaded, placed against the
    ''' form's right border so it appears beside the main window.
    ''' </summary>
    Private Sub picNewSession_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles picNewSession.Click

        If Not IsFormLoaded("frmTab") Then
            With frmTab
                .StartPosition = System.Windows.Forms.FormStartPosition.Manual
                .Left = Me.Left + imgBorderRight.Left
                .Top = Me.Top + imgBorderRight.Top + 2
                .Show(Me)
                .BringToFront()
            End With
        End If

        ' The lines after CreateMethodForm read UI.ActiveMethodForm and UI.ActiveSession, so those
        ' must refer to the new session by the time it returns.
        CreateMethodForm(Me)
        UI.ActiveMethodForm.picActivity.Height = 0
        ShowMethodForm(UI.sActiveTab)

        ' A new session starts with the "no program" audio source, and with the matching video
        ' source when a video system is configured; the video call's return value is stored but
        ' not checked.
        sm_Set_SessionAudioSource(UI.ActiveSession.lSessionID, CInt(UI.cProgramSources.Item("ProgramSource_NONE").LineID))
        APPLOG.WriteLine("Session" & UI.ActiveSession.lSessionID & " created.")
        If UI.bIsVDSystemConfigured Then
            m_lRetVal = smSetVideoForTeacher1(CInt(UI.cProgramSources.Item("ProgramSource_NONE").lVideoSource))
        End If
        ' Refreshes session properties, highlights, icons, status texts, buttons and tabs in turn
        ' so the whole form reflects the new active tab.
        GetCurrentSessionProperties()
        HilightActiveSessionStudents()
        RefreshStudentIcons(-1)
        SetStatusTexts()
        UpdateMainButtons()
        UI.ActiveMethodForm.UpdateSessionControls()
        frmTab.UpdateTabs(UI.sActiveTab, False)
        UpdateStatusBar(UI.sActiveTab)
        imgCornerBtmRight.Image = imgBtmRightCorner.Item(1).Image

        ' The session opens in student-selection mode: the button is set pressed and its click
        ' handler is run directly, with Nothing as event args.
        With UI.ActiveMethodForm
            .NewSessionStarted = True
            .ucBtnSelectStudents.ButtonState = True
            .ucBtnSelectStudents_Click(Me, Nothing)
            .ucBtnExitSession.Enabled = True
        End With

        ' Floating windows are brought back in front of the newly shown method form and tabs.
        If frmGrade.Visible Then frmGrade.BringToFront()

        If Not fProperties Is Nothing Then fProperties.BringToFront()
        If Not fSettings Is Nothing Then fSettings.BringToFront()

    End Sub

    Private Sub picNewSession_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picNewSession.MouseMove
        SetMainButtonHilit(picNewSession)
    End Sub


    ''' <summary>
    ''' Shared by two labels and routed by caption: whichever label shows text 10618 acts as New
    ''' Session, and any other caption goes to the screen menu.
    ''' </summary>
    Private Sub lblNewSession_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblNewSession.Click, lblPCControl.Click

        If CType(eventSender, Label).Text = TRANSLATION.text(10618, "") Then

            picNewSession_Click(picNewSession, New EventArgs())

        Else

            picScreenMenu_Click(eventSender, eventArgs)

        End If

    End Sub

    Private Sub lblNewSession_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblNewSession.MouseDown, lblPCControl.MouseDown

        If eventArgs.Button = Windows.Forms.MouseButtons.Left Then

            ' Only left presses are forwarded, using the same caption test as the click handler.
            If CType(eventSender, Label).Text = TRANSLATION.text(10618, "") Then

                picNewSession_MouseDown(picNewSession, eventArgs)

            Else

                picScreenMenu_MouseDown(eventSender, eventArgs)

            End If

        End If

    End Sub

    Private Sub lblNewSession_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblNewSession.MouseMove, lblPCControl.MouseMove

        If CType(eventSender, Label).Text = TRANSLATION.text(10618, "") Then

            picNewSession_MouseMove(picNewSession, eventArgs)

        Else

            picScreenMenu_MouseMove(eventSender, eventArgs)

        End If

    End Sub

    ''' <summary>
    ''' On release, only the screen-menu route needs handling, because New Session does its work in
    ''' Click.
    ''' </summary>
    Private Sub lblNewSession_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblNewSession.MouseUp, lblPCControl.MouseUp

        If eventArgs.Button = Windows.Forms.MouseButtons.Left Then

            If CType(eventSender, Label).Text = TRANSLATION.text(10618, "") Then

                '----- not needed...

            Else

                picScreenMenu_MouseUp(eventSender, eventArgs)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Toggles the display of recording statuses on the student tiles; nothing happens in Lab90
    ''' mode or for buttons other than left.
    ''' </summary>
    Private Sub picRecStatuses_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picRecStatuses.MouseDown

        If UI.Lab90 Then Exit Sub

        If eventArgs.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        If UI.bShowRecStatuses Then
            UI.bShowRecStatuses = False
            picRecStatuses.Image = imgRecS.Item(0).Image
            lblRecStatuses.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
        Else
            UI.bShowRecStatuses = True
            picRecStatuses.Image = imgRecS.Item(2).Image
            lblRecStatuses.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
        End If

        ' The icons are redrawn so the tiles show or hide their recording status at once.
        RefreshStudentIcons(-1)
    End Sub

    Private Sub picRecStatuses_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picRecStatuses.MouseMove
        SetMainButtonHilit(picRecStatuses)
    End Sub

    Private Sub lblRecStatuses_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblRecStatuses.MouseDown
        picRecStatuses_MouseDown(picRecStatuses, eventArgs)
    End Sub

    Private Sub lblRecStatuses_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblRecStatuses.MouseMove
        picRecStatuses_MouseMove(picRecStatuses, eventArgs)
    End Sub

    ''' <summary>
    ''' Hovering the status bar shows the product name with the registered version.
    ''' </summary>
    Private Sub lblStatusbar_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStatusbar.MouseMove
        SetStatusBarText("Lab 100 " & UI.sAppRegVersion, False)
    End Sub

    ''' <summary>
    ''' Latches m_bSPDown so hover does not undo the pressed look, then sorts the seating plans;
    ''' nothing happens in Lab90 mode.
    ''' </summary>
    Private Sub picTeacherClass_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picTeacherClass.MouseDown

        If UI.Lab90 Then Exit Sub

        If eventArgs.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
            picTeacherClass.Image = imgTC.Item(2).Image
            lblTeacherClass.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
            m_bSPDown = True
            SortSeatingPlans()
        End If
    End Sub

    Private Sub picTeacherClass_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picTeacherClass.MouseMove
        If m_bSPDown Then Exit Sub
        SetMainButtonHilit(picTeacherClass)
    End Sub

    Private Sub lblTeacherClass_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTeacherClass.MouseDown
        picTeacherClass_MouseDown(picTeacherClass, eventArgs)
    End Sub

    Private Sub lblTeacherClass_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTeacherClass.MouseMove
        picTeacherClass_MouseMove(picTeacherClass, eventArgs)
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' The call mode is stored globally before StartStudentCall runs, since that routine is given
    ''' only the student.
    ''' </summary>
    Private Sub mnuStudentCall_Click()
        UI.eStudentCallMode = STUDENT_CALL_MODE.SM_CALL_MODE_STUDENT_CALL
        StartStudentCall(UI.LastClickedStudent)
    End Sub

    Private Sub mnuPrivateDiscussion_Click()
        UI.eStudentCallMode = STUDENT_CALL_MODE.SM_CALL_MODE_PRIVATE_DISCUSSION
        StartStudentCall(UI.LastClickedStudent)
    End Sub

    ''' <summary>
    ''' Removes the last clicked student, passing its student, pair and session IDs.
    ''' </summary>
    Public Sub mnuRemoveFromGroup_Click()
        UI.eStudentCallMode = STUDENT_CALL_MODE.SM_CALL_MODE_REMOVE_FROM_GROUP
        RemoveFromPairOrGroup(UI.LastClickedStudent.lStudentID, UI.LastClickedStudent.lPairID, UI.LastClickedStudent.Session.lSessionID)
    End Sub


    ''' <summary>
    ''' Draws the drag-selection rectangle only while a drag is in progress, rebuilding it from the
    ''' start and current points on every paint.
    ''' </summary>
    Private Sub picClassroom_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picClassroom.Paint

        If Not m_bDraggingStarted Then Exit Sub

        ' Keeps the width and height non-negative whatever the drag direction; for example a start
        ' of (50,80) and a current point of (20,100) give X 20, Width 30, Y 80, Height 20.
        If _pNow.X < _pClickStart.X Then
            _rRectangle.X = _pNow.X
            _rRectangle.Width = Math.Abs(_pNow.X - _pClickStart.X)
        Else
            _rRectangle.X = _pClickStart.X
            _rRectangle.Width = Math.Abs(_pNow.X - _pClickStart.X)
        End If

        If _pNow.Y < _pClickStart.Y Then
            _rRectangle.Y = _pNow.Y
            _rRectangle.Height = Math.Abs(_pNow.Y - _pClickStart.Y)
        Else
            _rRectangle.Y = _pClickStart.Y
            _rRectangle.Height = Math.Abs(_pNow.Y - _pClickStart.Y)
        End If

        ' A dashed outline marks the box as a selection, not a drawn shape.
        _penNew.DashStyle = Drawing2D.DashStyle.Dash
        e.Graphics.DrawRectangle(_penNew, _rRectangle)

    End Sub

#End Region


End Class
