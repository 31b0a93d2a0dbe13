' Runs the main classroom window's lifetime and answers the dialogs and menus it opens. Load
' builds the Lab100.ECF path, settings, menus and seats before the first paint. Shown then reads
' that path and, in hybrid mode, starts the connectivity server with this form as its logger and
' controller. FormClosing and FormClosed tear down the child windows in turn. Most other handlers
' react to a child window's button, hide or close event. They release that window's form field,
' restore the matching toolbar button, or pass its result back through shared fields such as
' m_bContinue, m_bSwitchUser and m_lRetVal.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports CommunicationPlatform
Imports ScreenTransfer
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.IO
Imports Lab100_GUI.modStrings

Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form
    Implements IServerControl
    Implements LocalLogger

    ''' <summary>
    ''' The start of the classroom window, which frmSplashScreen shows once the licence request is
    ''' answered: language and settings, the windows and objects that the jobs use, Lab100.ECF
    ''' (operating mode, units, seats, sources), the seats, and the system manager on its own
    ''' thread.
    ''' </summary>
    Private Sub frmDigiLab_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' lValue receives the stored default language; lPosX and lPosY receive the window position
        ' that MoveAllWindows saved.
        Dim lValue, lPosX, lPosY As Integer
        ' With key preview on, the form's KeyDown and KeyUp see keys before the focused child
        ' control does, which the Ctrl tracking and the forwarding to picClassroom depend on.
        Me.KeyPreview = True
        CONFIG_FILE_FULL_PATHNAME = getCOMMON_DOC_DIR() & "\Lab100.ECF"
        TRANSLATION.LangListBranch = "Software\Pridelio\Lab\Lab100"
        ' The last argument is the fallback, so language 1 is used when no default language is
        ' stored.
        GetApplicationCommonSettingInteger(REGVAL_DEFAULTLANGUAGE, lValue, 1)
        TRANSLATION.DefaultLanguage = lValue

        ' Because the handlers below are bound with Handles, assigning these fields attaches their
        ' MenuClick, MenuHide and VisibleChanged events to this form.
        fMenu = New frmMenu
        fHelpMenu = New frmMenu
        fSeatingPlanMenu = New frmMenu
        fMessages = New frmMessages
        ' The context menu items start with empty captions.
        mnuStudentCall = New MenuItem("", AddressOf mnuStudentCall_Click)
        mnuPrivateDiscussion = New MenuItem("", AddressOf mnuPrivateDiscussion_Click)
        mnuRemoveFromGroup = New MenuItem("", AddressOf mnuRemoveFromGroup_Click)
        cmenuStudent = New ContextMenu(New MenuItem() {mnuStudentCall, mnuPrivateDiscussion, mnuRemoveFromGroup})
        ' Cursors are looked up by these names; SortedList.Add throws on a duplicate key, so each
        ' name may be added only once.
        m_ilstCursors = New SortedList
        m_ilstCursors.Add("Answer", GetCursorFromImage(imgICOAnswer.Image))
        m_ilstCursors.Add("GroupSelect", GetCursorFromImage(imgICOGroupSelect.Image))
        m_ilstCursors.Add("MoveWindow", GetCursorFromImage(imgICOMoveWindow.Image))
        m_ilstCursors.Add("NoSelection", GetCursorFromImage(imgICONoSelection.Image))
        m_ilstCursors.Add("SelectSource", GetCursorFromImage(imgICOSource.Image))
        _penNew = New Pen(Color.Black)
        del_thumbnailInvoker = AddressOf RefreshThumbnails
        ' An organisation-local multicast group; GetNextMulticastAddress fills in the last digit.
        m_strMulticastFormat = "239.255.100.{0}"

        ' The settings; with teacher login on they are read again for the teacher who logs in.
        GetRegistryEntries()
        If UI.bLoginEnabled Then ShowLoginWindow() : GetRegistryEntries()
        ' Where MoveAllWindows last left the window.
        If GetIntegerValueFromIniFile("Lab\Lab100\Settings", "MainWindowX", lPosX, True) And GetIntegerValueFromIniFile("Lab\Lab100\Settings", "MainWindowY", lPosY, True) Then PlaceWindowByScreen(Me, lPosX, lPosY)

        ' The window that smPassWindowHandle gives the system manager for its messages.
        hWND_EVENT_RECEIVER = Me.Handle.ToInt32
        ' Each of these calls reads its own part of the same Lab100.ECF file. They run before
        ' SetCaptions and UpdateClassroom, which come after them.
        GetScreenSize(CONFIG_FILE_FULL_PATHNAME)
        GetIconSize(CONFIG_FILE_FULL_PATHNAME)
        GetAppInfo(CONFIG_FILE_FULL_PATHNAME)
        SetOperatingMode(CONFIG_FILE_FULL_PATHNAME)
        SetCOMPort(CONFIG_FILE_FULL_PATHNAME)
        SetMSUParameters(CONFIG_FILE_FULL_PATHNAME)
        PopulateStudents(CONFIG_FILE_FULL_PATHNAME)
        SetProgramSources(CONFIG_FILE_FULL_PATHNAME)
        SetVideoSources(CONFIG_FILE_FULL_PATHNAME)
        GetSeatingPlans()

        ' Seat sizes in twips (a 46 x 39 pixel seat).
        DEFAULT_STUDENTPIC_WIDTH = 690
        DEFAULT_STUDENTPIC_HEIGHT = 585
        ' 800 twips is about 53 pixels at 15 twips per pixel, so a name label is wider than its
        ' 46-pixel seat.
        DEFAULT_STUDENTNAME_LABEL_WIDTH = 800
        SetCaptions()
        UpdateClassroom()
        RefreshStudentIcons(-1)
        ' No PC student has connected yet.
        SetPCOperationsGUIEnabled(False)
        ' Registers this form's window handle for the CD events.
        RegisterCDEvents(Me.Handle)

        StartSysmanStartingThread()
        ' The CU watchdog, and the default session's third condition (CheckPortsList sets the others).
        timerPortCheck.Enabled = True
        ' Loading the default session comes last, after the seats, sources and port-check timer
        ' are in place.
        LoadDefaultSessionForAnUser()
    End Sub

    ''' <summary>
    ''' Runs after Load has finished and the form is on screen. It uses CONFIG_FILE_FULL_PATHNAME,
    ''' which Load set. Outside hybrid mode it only logs.
    ''' </summary>
    Public Sub frmDigiLab_Shown(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Shown

        APPLOG.WriteLine("Main form shown")

        If bHybridMode Then

            APPLOG.WriteLine("Get student media path")
            StudentMediaPath = GetStudentPath(CONFIG_FILE_FULL_PATHNAME)

            APPLOG.WriteLine("Set logger to connectivity server")
            ' The form can be the server's logger because it implements LocalLogger.
            Server.Logger = Me

            APPLOG.WriteLine("Start connectivity server")
            ' Passes this form as the IServerControl, so the server can call members such as
            ' HideMenu below.
            Server.Start(Me, CLASSROOMNAME)

        Else

            APPLOG.WriteLine("Hybrid server not started, not in hybrid mode")

        End If

    End Sub

    Private Sub frmDigiLab_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is copied from the event and written back unchanged at the end, so this handler
        ' never stops the close.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As CloseReason = eventArgs.CloseReason

        If bHybridMode Then
            ' Clears the communication worker's run flag and pauses 50 ms before the windows are
            ' torn down.
            RunCommWorker = False
            Sleep(50)
        End If

        ' The properties window is released whenever its field is set. Settings, RSS feed manager
        ' and system usage are closed only when their UI visibility flag is on.
        If Not (fProperties Is Nothing) Then
            fProperties.Close()
            fProperties.Dispose()

            fProperties = Nothing
        End If
        If UI.bSettingsWindowVisible Then
            fSettings.Close()
            fSettings = Nothing
        End If
        If UI.bRSSFeedManagerWindowVisible Then
            fRSSFeedManagerWindow.Close()
            fRSSFeedManagerWindow = Nothing
        End If
        'close system info window, if visible
        If UI.bSystemUsageWindowVisible Then
            fSystemUsage.Close()
            fSystemUsage = Nothing
        End If

        'close menus
        HideMenu()

        screenWorker = Nothing


        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmDigiLab_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' A close that is not a planned shutdown records ExitMode as UAPsOFF and ends the program
        ' with False. A planned shutdown skips both steps.
        If Not bPlannedShutdown Then
            Call SetValueToIniFile("Lab\Lab100\Settings", "ExitMode", "UAPsOFF", True)
            EndProgram(0, False)
        End If

        ' Set on both paths, once the form has closed.
        m_Unloaded = True
    End Sub

    Private Sub frmDigiLab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' e.Control is True while Ctrl is held with any key, and KeyUp clears it again.
        m_bCtrlKeyPressed = e.Control
        ' picClassroom.Bounds is in the coordinates of its parent, so the screen cursor is
        ' converted to this form's client coordinates before the test. Keys are forwarded only
        ' while the pointer is over the classroom.
        If picClassroom.Bounds.Contains(Me.PointToClient(Cursor.Position)) Then
            Call picClassroom_KeyDown(sender, e)
        End If
    End Sub

    Private Sub frmDigiLab_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Cleared on the release of any key, not only Ctrl.
        m_bCtrlKeyPressed = False

    End Sub
    Private Sub frmDigiLab_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        ' Static, so the flag keeps its value between Resize events. While UI.bWindowMinimized is
        ' set, the first resize only arms it, and the second restores the active tab's windows and
        ' clears both flags.
        Static bWindowReAppear As Boolean
        Try
            Dim oTempSourceControlWindow As frmSourceControls
            oTempSourceControlWindow = New frmSourceControls
            If UI.bWindowMinimized Then 'window opens from taskbar
                If bWindowReAppear Then
                    oTempSourceControlWindow = Nothing
                    bWindowReAppear = False
                    UI.bWindowMinimized = False
                    ' The key is checked before Item is read, so a tab with no source control
                    ' window raises no error. m_lErrCode receives the check's error code.
                    If KeyExistsInCollection(UI.sActiveTab, UI.cSourceControlWindows, m_lErrCode) Then
                        'restore source control windows
                        UI.cSourceControlWindows.Item(UI.sActiveTab).Visible = True
                        SetForegroundWindow(UI.cSourceControlWindows.Item(UI.sActiveTab).hWnd)
                    End If
                    If KeyExistsInCollection(UI.sActiveTab, UI.cCDPlayerWindows, m_lErrCode) Then
                        'restore CD player windows
                        UI.cCDPlayerWindows.Item(UI.sActiveTab).Visible = True
                        SetForegroundWindow(UI.cCDPlayerWindows.Item(UI.sActiveTab).hWnd)
                    End If
                Else
                    bWindowReAppear = True
                End If
            End If
        Catch ex As Exception
            ' Errors during the restore are only written to the debug output; the resize
            ' continues.
            Debug.Print(ex.Message)
        End Try
    End Sub

    Private Sub fConvertBG_ConvertCancelled() Handles fConvertBG.ConvertCancelled
        ' The converter window is released and convertInProgress cleared before the modal notice
        ' is shown.
        fConvertBG.Close()
        fConvertBG = Nothing
        convertInProgress = False
        'show window
        fConvertBGFinished = New frmSimpleMessage
        With fConvertBGFinished
            .SetMessage(TRANSLATION.text(11277, ""), "")
            .SetButtonCaption(TRANSLATION.text(10621, ""), 99, "99")
            ' SetWinPosition takes twips, so each pixel value is multiplied by 15 to centre the
            ' dialog over picClassroom. In VB, * binds before \ and \ before +. With Me.Left 100,
            ' picClassroom.Left 10, picClassroom.Width 600 and dialog width 200, this gives 1500 +
            ' 150 + 4500 - 1500 = 4650 twips, which is 310 pixels.
            .SetWinPosition(15 * Me.Left + 15 * picClassroom.Left + 15 * picClassroom.Width \ 2 - 15 * .Width \ 2, 15 * Me.Top + 15 * picClassroom.Top + 15 * picClassroom.Height \ 2 - 15 * .Height \ 2)
            .ShowDialog(Me)
        End With
        fConvertBGFinished = Nothing
    End Sub

    Private Sub fConvertBG_ConvertFinished() Handles fConvertBG.ConvertFinished
        Dim sFolderName As String
        ' The folder name must be read before fConvertBG is closed and set to Nothing.
        sFolderName = fConvertBG.CollectedFilesFolder
        fConvertBG.Close()
        fConvertBG = Nothing
        convertInProgress = False
        'show window
        If Trim(sFolderName) <> "" Then
            fConvertBGFinished = New frmSimpleMessage
            With fConvertBGFinished
                .SetMessage(TRANSLATION.text(11278, ""), sFolderName & "\")
                .SetButtonCaption(TRANSLATION.text(10621, ""), 99, "99")
                .SetWinPosition(15 * Me.Left + 15 * picClassroom.Left + 15 * picClassroom.Width \ 2 - 15 * .Width \ 2, 15 * Me.Top + 15 * picClassroom.Top + 15 * picClassroom.Height \ 2 - 15 * .Height \ 2)
                .ShowDialog(Me)
            End With
            fConvertBGFinished = Nothing
        End If
    End Sub

    Private Sub fConvertBGFinished_ButtonPressed(ByRef iButtonID As Short) Handles fConvertBGFinished.ButtonPressed
        Me.BringToFront()
        ' Closing here lets ShowDialog return in the convert handlers, which then clear
        ' fConvertBGFinished.
        fConvertBGFinished.Close()
    End Sub

    Private Sub fHelpMenu_MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String) Handles fHelpMenu.MenuClick
        ' Menu keys are matched against the translated captions, so they must come from the same
        ' TRANSLATION.text calls. A key that matches no case does nothing.
        Select Case sMenukey
            Case TRANSLATION.text(11349, "User guide") 'User guide
                Call StartNewProcess(ProcessItem.Manual)
            Case TRANSLATION.text(11351, "STS guide") 'STS guide
                Call StartNewProcess(ProcessItem.ManualSTS)
            Case TRANSLATION.text(11350, "Multi MSU guide") 'Multi MSU guide
                Call StartNewProcess(ProcessItem.ManualMultiMSU)
            Case TRANSLATION.text(11245, "") 'Web help
                Call StartNewProcess(ProcessItem.WebHelp)
            Case TRANSLATION.text(11246, "") 'Knowledge base
                Call StartNewProcess(ProcessItem.KnowledgeBase)
            Case TRANSLATION.text(11338, "The LanguagePoint") 'The LanguagePoint
                Call StartNewProcess(ProcessItem.LanguagePoint)
            Case TRANSLATION.text(10719, "") 'About
                Call ShowAboutWindow()
        End Select
    End Sub

    Private Sub fHelpMenu_MenuHide() Handles fHelpMenu.MenuHide
        Me.BringToFront()
    End Sub

    Private Sub fHelpMenu_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fHelpMenu.VisibleChanged
        ' sender is read late-bound, which Option Strict Off allows. Image 2 with dark text marks
        ' the open menu, and image 0 with light text marks it closed.
        If sender.visible Then
            picHelp.Image = imgHLP.Item(2).Image
            lblHelp.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
        Else
            picHelp.Image = imgHLP.Item(0).Image
            lblHelp.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            Me.BringToFront()
        End If
        picHelp.Refresh()
    End Sub

    Private Sub fInfinityProgressbar_UnloadWindow() Handles fInfinityProgressbar.UnloadWindow
        ' The visibility flag guards against a repeated UnloadWindow event, which then finds
        ' nothing to close.
        If UI.bInfinityProgressbarVisible Then
            fInfinityProgressbar.Close()
            fInfinityProgressbar = Nothing
            UI.bInfinityProgressbarVisible = False
            APPLOG.WriteLine("Waiting window closed")
        End If
    End Sub

    Private Sub fRecoveryWindow_ButtonPressed(ByRef iButtonID As Short) Handles fRecoveryWindow.ButtonPressed
        Me.BringToFront()
        ' Button 0 stops the recovery (m_bContinue False), and any other button continues. This is
        ' the reverse of the resolution error window, where button 0 continues.
        If iButtonID = 0 Then
            m_bContinue = False
        Else
            m_bContinue = True
        End If
        fRecoveryWindow.Close()
        fRecoveryWindow = Nothing
    End Sub

    Private Sub fRSSFeedManagerWindow_ButtonPressed(ByRef iButtonID As Short)
        ' Only button 0 closes the RSS feed manager; other buttons leave it open.
        If iButtonID = 0 Then
            fRSSFeedManagerWindow.Close()
            fRSSFeedManagerWindow = Nothing
            SetForegroundWindow(Me.Handle.ToInt32())
        End If
    End Sub

    Private Sub fRSSFeedManagerWindow_CloseWindow() Handles fRSSFeedManagerWindow.CloseWindow
        fRSSFeedManagerWindow.Close()
        fRSSFeedManagerWindow = Nothing
        SetForegroundWindow(Me.Handle.ToInt32())
    End Sub

    Private Sub fSeatingPlanMenu_MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String) Handles fSeatingPlanMenu.MenuClick
        ' Seating-plan menu clicks go through the main menu's Select Case, so an unmatched key
        ' reaches its student-name branch.
        fMenu_MenuClick(lIndex, sMenukey, sMenuText)
    End Sub

    Private Sub fSeatingPlanMenu_MenuHide() Handles fSeatingPlanMenu.MenuHide
        ' Restores the teacher-class button: image 0 with light text when enabled, image 3 with
        ' grey text when disabled.
        SetMainButtonHilit(picTeacherClass)
        If picTeacherClass.Enabled Then
            picTeacherClass.Image = imgTC.Item(0).Image
            lblTeacherClass.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
        Else
            picTeacherClass.Image = imgTC.Item(3).Image
            lblTeacherClass.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
        End If
        m_bSPDown = False
    End Sub

    Private Sub fSett_SettingsHide() Handles fSettings.SettingsHide
        Me.BringToFront()
        ' The settings window is closed, disposed and released here. fMenu_MenuClick clears
        ' fSettings again once ShowDialog returns.
        fSettings.Close()
        fSettings.Dispose()
        fSettings = Nothing
        APPLOG.WriteLine("My Settings window closed")
        SetForegroundWindow(Me.Handle.ToInt32())
    End Sub

    Private Sub fShutDownMessage_ButtonPressed(ByRef iButtonID As Short) Handles fShutDownMessage.ButtonPressed
        Me.BringToFront()
        fShutDownMessage.Close()
        fShutDownMessage.Dispose()
        fShutDownMessage = Nothing
        ' The dialog is released before its choice is acted on. Button 0 ends the program with
        ' True. Button 2 logs in again once the dialog's ShowDialog has returned
        ' (ShowShutDownMessage). Any other button only closes.
        If iButtonID = 0 Then
            EndProgram(0, True)
        End If
        ' Assigned on every press, so any button other than 2 resets the switch-user request.
        m_bSwitchUser = (iButtonID = 2)
    End Sub

    Private Sub fMSUDoesntExist_ButtonPressed(ByRef iButtonID As Short) Handles fMSUDoesntExist.ButtonPressed
        Me.BringToFront()
        fMSUDoesntExist.Close()
    End Sub

    Private Sub fMSUError_ButtonPressed(ByRef iButtonID As Short) Handles fMSUError.ButtonPressed
        Me.BringToFront()
        fMSUError.Close()
    End Sub

    Private Sub fProp_PropertiesHide() Handles fProperties.PropertiesWindowHide
        fProperties.Close()
        fProperties.Dispose()
        fProperties = Nothing
        ' Property changes are applied only after the properties window has been released.
        applyPropertyChanges()
        Me.BringToFront()
        APPLOG.WriteLine("Properties window closed")
    End Sub

    Private Sub fResolutionErrorWindow_ButtonPressed(ByRef iButtonID As Short) Handles fResolutionErrorWindow.ButtonPressed
        Me.BringToFront()
        ' Button 0 lets the operation continue; any other button stops it.
        If iButtonID = 0 Then m_bContinue = True Else m_bContinue = False
        fResolutionErrorWindow.Close()
    End Sub

    Private Sub fSourceNotConnected_ButtonPressed(ByRef iButtonID As Short) Handles fSourceNotConnected.ButtonPressed
        fSourceNotConnected.Close()
    End Sub

    Private Sub fStudentLoginMessage_ButtonPressed(ByRef iButtonID As Short) Handles fStudentLoginMessage.ButtonPressed
        fStudentLoginMessage.Close()
        fStudentLoginMessage.Dispose()
        fStudentLoginMessage = Nothing
    End Sub

    Private Sub fSystemUsage_ButtonPressed(ByRef iButtonID As Short) Handles fSystemUsage.ButtonPressed
        fSystemUsage.Close()
    End Sub

    Private Sub fAttendance_AttendanceWindowHide() Handles fAttendance.AttendanceWindowHide
        fAttendance.Close()
        ' m_lMode is reset to 0 when attendance is left.
        m_lMode = 0
        'call getCurrentSessionProperties with .ReadOnly to hide administrator button
        Call GetCurrentSessionProperties()
        picAttendance.Image = imgAttendance.Item(0).Image
        lblAttendance.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
        txtStudentName.Visible = False
        'refresh students which are not logged out
        If UI.cSessions.Count > 0 Then
            UI.ActiveMethodForm.UpdateSessionControls()
            UI.ActiveMethodForm.picMethodArea.Refresh()
        End If
        RefreshStudentIcons(-1)
    End Sub

    Private Sub fMenu_MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String) Handles fMenu.MenuClick
        APPLOG.WriteLine("Menu item selected: " & sMenukey)
        Select Case sMenukey
            ' Keys matching these first two captions end here without action and never reach the
            ' student-name branch.
            Case TRANSLATION.text(10500, "")
            Case TRANSLATION.text(10501, "")
            Case TRANSLATION.text(10502, "")
                'call properties window
                fProperties = New frmProperties
                fProperties.ShowDialog(Me)
                fProperties = Nothing
            Case TRANSLATION.text(11279, "")
                fSettings = New frmSettings
                fSettings.ShowDialog(Me)
                fSettings = Nothing
            Case TRANSLATION.text(10503, "")
                ShowShutDownMessage()
            Case TRANSLATION.text(11364, "")
                'open MSU window
                If Not MSU.Exists Then
                    ShowMSUNotExistsWindow()
                    Exit Sub
                Else
                    SetStatusBarText(TRANSLATION.text(11348, "Opening MSU window. Please wait..."), False)
                    ' The copy window is placed 6 pixels up and left of the classroom's corner. If
                    ' it is already open, it is only moved and brought forward.
                    Dim iTop As Integer = Me.Top + picClassroom.Top - 6
                    Dim iLeft As Integer = Me.Left + picClassroom.Left - 6
                    If Not fCopyFiles Is Nothing Then
                        fCopyFiles.Location = New System.Drawing.Point(iLeft, iTop)
                        fCopyFiles.BringToFront()
                    Else
                        'show the actual MSU define window
                        fCopyFiles = New frmCopyFiles
                        With fCopyFiles
                            .StartPosition = FormStartPosition.CenterScreen
                            ' SetWindowPos takes the top before the left.
                            .SetWindowPos(iTop, iLeft)
                            ' In right-to-left mode the MSU label is right-aligned but keeps
                            ' left-to-right reading. Only radio buttons directly on the form are
                            ' mirrored, because Controls does not include nested controls.
                            If UI.bRightToLeft Then
                                .lblMSU.RightToLeft = System.Windows.Forms.RightToLeft.No
                                .lblMSU.TextAlign = System.Drawing.ContentAlignment.TopRight
                                'set RTL for radio buttons
                                Dim controlCurrent As System.Windows.Forms.Control
                                For Each controlCurrent In .Controls
                                    If TypeOf controlCurrent Is System.Windows.Forms.RadioButton Then
                                        CType(controlCurrent, System.Windows.Forms.RadioButton).RightToLeft = System.Windows.Forms.RightToLeft.Yes
                                    End If
                                Next controlCurrent
                            Else
                                .lblMSU.TextAlign = System.Drawing.ContentAlignment.TopLeft
                                'set LTR for radio buttons
                                Dim controlCurrent As System.Windows.Forms.Control
                                For Each controlCurrent In .Controls
                                    If TypeOf controlCurrent Is System.Windows.Forms.RadioButton Then
                                        CType(controlCurrent, System.Windows.Forms.RadioButton).RightToLeft = System.Windows.Forms.RightToLeft.No
                                    End If
                                Next controlCurrent
                            End If
                            .LoadWindow()
                            .ShowDialog(Me)
                        End With
                        ' MSU_Sync runs once the modal copy window has closed.
                        MSU_Sync()
                    End If
                End If
            Case TRANSLATION.text(10739, "")
                If Not UI.bSystemUsageWindowVisible Then
                    'show system info window
                    fSystemUsage = New frmSystemUsage
                    With fSystemUsage
                        .SetWinPosition(15 * Me.Left + 15 * picClassroom.Left + 15 * picClassroom.Width \ 2 - 15 * .Width \ 2, 15 * Me.Top + 15 * picClassroom.Top + 15 * picClassroom.Height \ 2 - 15 * .Height \ 2)
                        .ShowDialog(Me)
                    End With
                    ' After the system usage window closes, the MSU timers are set again. A
                    ' non-zero return shows an error window.
                    m_lRetVal = smMSUTimers()
                    If m_lRetVal <> 0 Then ShowDLLErrorWindow(ERR_FUNC & "smMSUTimers()" & ERR_CANNOT_CONTINUE, False, "")
                End If
            Case TRANSLATION.text(11121, "")
                ResetWindowPositions()
            Case TRANSLATION.text(10599, "")
                ' The self-access list is sent from fSelfAccessWindow_ButtonPressed while this
                ' dialog is still showing modally.
                fSelfAccessWindow = New frmSelfAccess
                With fSelfAccessWindow
                    .SetTitleCaption(TRANSLATION.text(11164, ""))
                    .ShowInTaskbar = False
                    .StartPosition = FormStartPosition.CenterScreen
                    If UI.bRightToLeft Then
                        .RightToLeft = System.Windows.Forms.RightToLeft.Yes
                        .RightToLeftLayout = True
                        .trvMSUandProgramSources.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                        .trvMSUandProgramSources.RightToLeftLayout = True
                        .lblSelectFoldersAndFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
                        .lblSelectFoldersAndFiles.TextAlign = System.Drawing.ContentAlignment.TopRight
                    Else
                        .RightToLeft = System.Windows.Forms.RightToLeft.No
                        .RightToLeftLayout = False
                        .trvMSUandProgramSources.RightToLeft = System.Windows.Forms.RightToLeft.No
                        .trvMSUandProgramSources.RightToLeftLayout = False
                        .lblSelectFoldersAndFiles.TextAlign = System.Drawing.ContentAlignment.TopLeft
                    End If
                    .ShowDialog(Me)
                End With
                fSelfAccessWindow = Nothing
            Case TRANSLATION.text(11212, "")
                ' Modeless. The visibility flag stops a second manager window from opening.
                If Not UI.bRSSFeedManagerWindowVisible Then
                    'show RSS Feed Manager window
                    fRSSFeedManagerWindow = New frmRSSFeedManager
                    fRSSFeedManagerWindow.StartPosition = FormStartPosition.CenterScreen
                    fRSSFeedManagerWindow.Show(Me)
                End If
            Case TRANSLATION.text(11352, "")
                ' Modeless, and guarded by its visibility flag in the same way.
                If Not UI.bPCStudentControlWindowVisible Then
                    'show PC Student Control window
                    frmClassroomMgmt = New frmPcStudentControl
                    frmClassroomMgmt.StartPosition = FormStartPosition.CenterScreen
                    frmClassroomMgmt.Show(Me)
                End If
            Case TRANSLATION.text(11356, "") 'Start hybrid server
                ' Starts the hybrid server from the menu and clears ShowMenuHybridModeStart.
                Server.Start(Me, CLASSROOMNAME)
                ShowMenuHybridModeStart = False
            ' Any key not matched above is treated as a student name.
            Case Else 'student name clicked
                UpdateStudentNames(sMenukey, True)
        End Select
    End Sub

    Private Sub fMenu_MenuHide() Handles fMenu.MenuHide
        SetMainButtonHilit(imgMainMenuPic)
        ' Both branches show image 0; only the enabled state changes the text colour.
        If imgMainMenuPic.Enabled Then
            imgMainMenuPic.Image = imgMainMenu.Item(0).Image
            imgMainMenuPic.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            lblMenu.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
        Else
            imgMainMenuPic.Image = imgMainMenu.Item(0).Image
            imgMainMenuPic.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
        End If
        m_bMenuDown = False
    End Sub

    Private Sub fMenu_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fMenu.VisibleChanged
        ' Keeps m_bMenuDown in step with whether the main menu is showing.
        m_bMenuDown = fMenu.Visible
    End Sub

    Private Sub fMessageDLLError_ButtonPressed(ByRef iButtonID As Short) Handles fMessageDLLError.ButtonPressed
        Me.BringToFront()
        fMessageDLLError.Close()
    End Sub

    Private Sub fMonitorPanel_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles fMonitorPanel.Activated
        fMonitorPanel.Refresh()
    End Sub

    Public Sub fMonitorPanel_UnloadWindow() Handles fMonitorPanel.UnloadWindow
        'show monitor command on a current method with monitor-allowed session
        'if not such a session exists then MSU/project monitor is shown
        If UI.cSessions.Count > 0 Then
            HilightActiveSessionStudents()
            m_lRetVal = smStartMonitor(1, UI.ActiveSession.lSessionID)
            UI.ActiveMethodForm.picMethodArea.Refresh()
        Else
            'show monitor for the MSU only if there is no session with Monitor/AutoMonitor allowed
            SetAllStudentsStateToNormal()
            m_lRetVal = smStartMonitor(1, 0)
            If m_lRetVal <> 0 Then ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 1 & ",0)" & ERR_CANNOT_CONTINUE, False, "")
        End If
        RefreshStudentIcons(-1)
        ' The panel is hidden once the monitor has been restarted.
        ShowMonitorPanel(False, 0)
    End Sub

    Private Sub fSyncWait_ButtonPressed(ByRef iButtonID As Short) Handles fSyncWait.ButtonPressed
        ' Only a modal wait window is closed here. The main form is re-enabled in every case.
        If fSyncWait.m_modal Then
            fSyncWait.Close()
        End If
        Me.Enabled = True
    End Sub

    Private Sub fSelfAccessWindow_ButtonPressed(ByRef iButtonID As Short) Handles fSelfAccessWindow.ButtonPressed
        'OK clicked then send files to students
        If iButtonID = 0 Then
            ' SAList is read from index 1 (the loop runs 1 To UBound), so a length of 1 or less
            ' means no files are selected. Cancelling the confirmation returns with the window
            ' still open.
            If Not (SAList.Length > 1) Then
                Dim result As DialogResult = MessageBox.Show((TRANSLATION.text(11341, "There is not any files selected. Current file list will be cleared from students.") & Chr(13) & Chr(10) & Chr(13) & Chr(10) & TRANSLATION.text(11342, "Continue anyway?")), Me.Text, MessageBoxButtons.OKCancel)
                If result = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
            Dim x As Short, Item As String
            Dim Index As Integer
            APPLOG.WriteLine("-> smSelfAssociateReset()")
            ' The student-side list is reset first, so an empty selection clears it.
            m_lRetVal = smSelfAssociateReset()
            For x = 1 To UBound(SAList)
                ' Entries whose SATypeList value is not 0 are skipped, but they keep their number
                ' x, so the numbers sent can have gaps.
                If SATypeList(x) = 0 Then
                    Item = SAList(x)
                    ' Everything up to and including the first backslash is dropped, and a leading
                    ' backslash is added. For example, "C:\Media\a.mp3" gives IndexOf 2 and Index
                    ' 3, so Item becomes "\Media\a.mp3". With no backslash, IndexOf returns -1,
                    ' Index becomes 0, and the whole string gets the prefix.
                    Index = Item.IndexOf("\") + 1
                    Item = "\" & Item.Substring(Index)
                    APPLOG.WriteLine("-> smSelfAssociateC(" & x & ", " & Item & ")")
                    Dim oUTF8 As New System.Text.UTF8Encoding()
                    Dim abItem() As Byte
                    abItem = oUTF8.GetBytes(Item)
                    ' The path is sent as UTF-8 bytes.
                    m_lRetVal = smSelfAssociateC(x, abItem)
                    If m_lRetVal <> 0 Then ShowDLLErrorWindow(ERR_FUNC & "smSelfAssociateC(" & x & "," & Item & ")" & ERR_CANNOT_CONTINUE, False, "")
                End If
            Next
            sendSAStudentsToMSU()
            SetStatusBarText(TRANSLATION.text(11343, "Self access file list sent"), True)
        End If

        'Cancel clicked then close the window
        If iButtonID = 1 Then fSelfAccessWindow.Close()
    End Sub

    Private Sub fCopyFiles_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles fCopyFiles.FormClosed
        Me.BringToFront()
        ' The copy window is disposed and released once it closes. fMenu_MenuClick tests this
        ' field to decide whether to reopen or just move the window.
        fCopyFiles.Dispose()
        fCopyFiles = Nothing
    End Sub

    Private Sub fSysinfo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles fSysinfo.FormClosed
        Me.BringToFront()
        fSysinfo.Dispose()
        fSysinfo = Nothing
    End Sub

    Public Sub Student_GradingChanged(ByVal oStud As clsStudent)

        Dim oPicTickControl As PictureBox
        ' The tick picture for the student is found by its reference key.
        oPicTickControl = picTick(oStud.sRefKey)

        ' The tooltip is refreshed in either case, showing the current grade label and comment.
        ToolTip1.SetToolTip(oPicTickControl, TRANSLATION.text(10780) + TRANSLATION.text(10506) + " " + frmGrade.GradeLabel(oStud((UI.GradeType))) + vbCrLf & TRANSLATION.text(11114) + TRANSLATION.text(10506) + " " + oStud.GradeComment)

        ' A grade above 0 shows the tick. A grade of 0 or less hides it, and this is logged as
        ' cleared.
        If oStud((UI.GradeType)) > 0 Then
            oPicTickControl.Visible = True
            APPLOG.WriteLine("Student grading set ID: " + oStud.lStudentID.ToString + "  Grade: " + frmGrade.GradeLabel(oStud((UI.GradeType))) + "  Grade comment: " + oStud.GradeComment)
        Else
            oPicTickControl.Visible = False
            APPLOG.WriteLine("Student grading cleared ID: " + oStud.lStudentID.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Returns, in pixels, the location that centres frm over picClassroom. StartPosition is set to
    ''' Manual so a Location the caller assigns is honoured. Nothing gives (0, 0). With Me.Left 100,
    ''' picClassroom.Left 10, width 600 and frm width 200, x = 110 + CInt(300 - 100) = 310. With
    ''' width 601, the 200.5 rounds to even and gives 200.
    ''' </summary>
    Public Function GetClassroomCenterLocationToForm(ByVal frm As System.Windows.Forms.Form) As System.Drawing.Point

        If frm Is Nothing Then
            Return New System.Drawing.Point(0, 0)
        End If
        frm.StartPosition = FormStartPosition.Manual
        Dim xpos As Integer = Me.Left + picClassroom.Left + CInt(picClassroom.Width / 2 - frm.Width / 2)
        Dim ypos As Integer = Me.Top + picClassroom.Top + CInt(picClassroom.Height / 2 - frm.Height / 2)
        Return New System.Drawing.Point(xpos, ypos)

    End Function

    ''' <summary>
    ''' Called by the form itself and by the connectivity server through IServerControl. The menus
    ''' close according to their loaded flags, and the properties window is disposed and released.
    ''' </summary>
    Public Sub HideMenu() Implements IServerControl.HideMenu
        If UI.bMenuWindowLoaded Then
            fMenu.Close()
        End If
        'close Seating Plan menu
        If UI.bSPMenuWindowLoaded Then
            fSeatingPlanMenu.Close()
        End If

        If Not fProperties Is Nothing Then
            fProperties.Close()
            fProperties.Dispose()
            fProperties = Nothing
        End If

        ' The settings and RSS windows are only closed here; their fields keep their references.
        If UI.bSettingsWindowVisible Then
            fSettings.Close()
        End If
        If UI.bRSSFeedManagerWindowVisible Then
            fRSSFeedManagerWindow.Close()
        End If
    End Sub
End Class
