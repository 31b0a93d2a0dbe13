' Starts the system manager through a fixed sequence of modSystemManager calls, then handles
' classroom clicks, captions, the status bar, the answering student and the student monitor panel.
' StartSystemManager registers the event window and the version delegate, picks a com-port or
' TCP/IP transport by UI.lOperMode, then sets the record limit, powers on, starts up and creates
' students and stereos, optionally sets up video, and registers the UAP and WAV callbacks. Each
' call stores its code in the shared m_lRetVal, and a nonzero code is reported through
' ShowDLLErrorWindow with the ERR_FUNC and ERR_CANNOT_CONTINUE texts that SetCaptions builds. The
' click, answering-student and monitor-panel handlers share the UI flags, m_lMode and
' m_bSessionCallConnected, and each returns early while a model student, screen-to-students or
' all-call is active. ShowMonitorPanel owns fMonitorPanel: it creates the panel when showing it
' and sets it to Nothing when closing it.
Option Strict Off
Option Explicit On
Imports System.Net

Imports System.Text.RegularExpressions
Imports System.Math

Imports Microsoft.Win32

Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form

    'UPGRADE_NOTE: lRetVal was upgraded to m_lRetVal. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'

    Private Sub StartSystemManager()
        Dim sExitMode, oWinKey As String
        Dim bShowWindowsAfterExit As Boolean
        Dim lRetryCount, lNumberOfPorts As Integer
        Dim oStudent As clsStudent
        Dim oProgramSource As clsProgramSource
        Dim oMSU As clsMSU
        Dim sIPAddress As String
        Dim nProgramCommands As String

        'DI3-1: display latest version
        'smGetVersions(@piSMVersion, @piSMSource1Version, @piSMCUVersion, @piSMTCPMSUVersion, @pcMSUType, @piTempAudioMode)
        oma_telekaatti = AddressOf modSystemManager.smGetVersions
        'UPGRADE_WARNING: Couldn't resolve default property of object OMA_Telekaatti. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        m_lRetVal = modSystemManager.smPassWindowHandle(modMain.hWND_EVENT_RECEIVER, oma_telekaatti)

        ' A nonzero code from smPassWindowHandle only opens the error window. This method does not
        ' return here, so what ShowDLLErrorWindow does decides whether startup goes on.
        If m_lRetVal <> 0 Then
            ShowDLLErrorWindow(ERR_FUNC & "smPassWindowHandle()" & ERR_CANNOT_CONTINUE, False, "")
        End If

        ' The operating mode picks the transport. Modes 1 and 5 use the serial port through smSet,
        ' and modes 0, 2 and 8 set TCP/IP endpoints for the MSU devices. Any other mode skips both
        ' and goes straight to smSetComm.
        Select Case UI.lOperMode

            Case 1, 5
                m_lRetVal = modSystemManager.smSet(UI.lComPort)
                If m_lRetVal <> 0 Then
                    ShowDLLErrorWindow(ERR_FUNC & "smSet(" & CStr(UI.lComPort) & ")", False, "")
                End If

            Case 0, 2, 8             'do for all MSU modes
                ' The first device is set only when its address and port are both non-empty and
                ' nMaxMSU is at least 1. The port string goes through Val and then CInt, so "5000"
                ' gives 5000, "50x" gives 50 and a non-numeric port gives 0.
                If MSU.IpAddress <> vbNullString And MSU.IpPort <> vbNullString And nMaxMSU > 0 Then
                    APPLOG.WriteLine("-> Settcipip:  Deviceid: " & CStr(MSU.DeviceID) & " IP: " & MSU.IpAddress)
                    m_lRetVal = modSystemManager.smSetTcpip(MSU.DeviceID, MSU.IpAddress, CInt(Val(MSU.IpPort)))
                    If m_lRetVal <> 0 Then
                        ShowDLLErrorWindow(ERR_FUNC & "smSetTcpip(" & MSU.IpAddress & "," & MSU.IpPort & ")" & ERR_CANNOT_CONTINUE, False, "")
                    End If
                End If

                ' Mode 8 adds up to three more devices, each gated by nMaxMSU. For example, with
                ' nMaxMSU = 2 only MSU and MSU2 are configured, even when MSU3 and MSU4 have
                ' addresses.
                If UI.lOperMode = 8 Then        'multimsu
                    If MSU2.IpAddress <> vbNullString And MSU2.IpPort <> vbNullString And nMaxMSU > 1 Then
                        APPLOG.WriteLine("-> Settcipip:  Deviceid: " & CStr(MSU2.DeviceID) & " IP: " & MSU2.IpAddress)
                        m_lRetVal = modSystemManager.smSetTcpip(MSU2.DeviceID, MSU2.IpAddress, CInt(Val(MSU2.IpPort)))
                        If m_lRetVal <> 0 Then
                            ShowDLLErrorWindow(ERR_FUNC & "smSetTcpip(" & MSU2.IpAddress & "," & MSU2.IpPort & ")" & ERR_CANNOT_CONTINUE, False, "")
                        End If
                    End If

                    If MSU3.IpAddress <> vbNullString And MSU3.IpPort <> vbNullString And nMaxMSU > 2 Then
                        APPLOG.WriteLine("-> Settcipip:  Deviceid: " & CStr(MSU3.DeviceID) & " IP: " & MSU3.IpAddress)
                        m_lRetVal = modSystemManager.smSetTcpip(MSU3.DeviceID, MSU3.IpAddress, CInt(Val(MSU3.IpPort)))
                        If m_lRetVal <> 0 Then
                            ShowDLLErrorWindow(ERR_FUNC & "smSetTcpip(" & MSU3.IpAddress & "," & MSU3.IpPort & ")" & ERR_CANNOT_CONTINUE, False, "")
                        End If
                    End If

                    If MSU4.IpAddress <> vbNullString And MSU4.IpPort <> vbNullString And nMaxMSU > 3 Then
                        APPLOG.WriteLine("-> Settcipip:  Deviceid: " & CStr(MSU4.DeviceID) & " IP: " & MSU4.IpAddress)
                        m_lRetVal = modSystemManager.smSetTcpip(MSU4.DeviceID, MSU4.IpAddress, CInt(Val(MSU4.IpPort)))
                        If m_lRetVal <> 0 Then
                            ShowDLLErrorWindow(ERR_FUNC & "smSetTcpip(" & MSU4.IpAddress & "," & MSU4.IpPort & ")" & ERR_CANNOT_CONTINUE, False, "")
                        End If
                    End If
                End If
        End Select

        'UPGRADE_WARNING: Couldn't resolve default property of object UI.lOperMode. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        APPLOG.WriteLine("-> smSetComm(" & CStr(UI.lOperMode) & ")")
        'UPGRADE_WARNING: Couldn't resolve default property of object UI.lOperMode. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        m_lRetVal = modSystemManager.smSetComm(UI.lOperMode)
        ' smSetComm runs for every mode, and it always runs after the transport-specific setup
        ' above.
        If m_lRetVal <> 0 Then
            'UPGRADE_WARNING: Couldn't resolve default property of object UI.lOperMode. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ShowDLLErrorWindow(ERR_FUNC & "smSetComm(" & CStr(UI.lOperMode) & ")" & ERR_CANNOT_CONTINUE, False, "")
        End If

        'DI3-956: set max. record time for applicable MSU device
        'OK for MSU & TCPMSU
        APPLOG.WriteLine("-> smSetMax(" & MSU.MaxRecordTime & ")")
        ' The record time limit comes from the first MSU and is sent in every mode, including the
        ' serial-port modes. On failure this call and smSetModelGroup pass True as the second
        ' argument to ShowDLLErrorWindow, where most calls here pass False.
        m_lRetVal = modSystemManager.smSetMax(MSU.MaxRecordTime)
        If m_lRetVal <> 0 Then
            ShowDLLErrorWindow(ERR_FUNC & "smSetMax(" & MSU.MaxRecordTime & ")", True, "")
        End If

        'DI3-1253
        APPLOG.WriteLine("-> smSetModelGroup(" & UI.bModelGroup & ")")
        ' CInt on a Boolean gives -1 for True and 0 for False, so the system manager receives -1
        ' or 0, which is not 1 or 0.
        m_lRetVal = modSystemManager.smSetModelGroup(CInt(UI.bModelGroup))
        If m_lRetVal <> 0 Then
            ShowDLLErrorWindow(ERR_FUNC & "smSetModelGroup(" & UI.bModelGroup & ")", True, "")
        End If

        ' Only the exact text "UAPsON" sets bShowWindowsAfterExit. A missing key, a failed read or
        ' any other value leaves it False, and in that case smPowerOn is called.
        If (GetStringValueFromIniFile("Lab\Lab100\Settings", "ExitMode", sExitMode, True)) Then
            bShowWindowsAfterExit = (sExitMode = "UAPsON")
        Else
            bShowWindowsAfterExit = False
        End If
        If (Not bShowWindowsAfterExit) Then
            APPLOG.WriteLine("-> smPowerOn()")
            m_lRetVal = modSystemManager.smPowerOn()
            If m_lRetVal <> 0 Then
                ShowDLLErrorWindow(ERR_FUNC & "smPowerOn()" & ERR_CANNOT_CONTINUE, False, "")
            End If
        End If

        'DI3-646: smStartup(num cu's, number of retries)
        GetApplicationCommonSettingInteger("CURetryCount", m_lRetVal, 10)
        ' The setting reader writes into m_lRetVal, with 10 given as the default. The value must
        ' be copied to lRetryCount here because m_lRetVal is overwritten by smStartUp's result two
        ' lines later.
        lRetryCount = m_lRetVal
        lNumberOfPorts = getCUPortsCount()
        APPLOG.WriteLine("-> smStartUp(" & CStr(lNumberOfPorts) & ", " & CStr(lRetryCount) & ")")
        m_lRetVal = modSystemManager.smStartUp(lNumberOfPorts, lRetryCount)
        ' smStartUp returns 1 or -1 to open the generic error window. It returns 2 to set
        ' lLastErrorType, show the MSU error window and call EndProgram(1, True). A return of 0,
        ' or any other value, falls through to student creation.
        Select Case m_lRetVal
            Case 1, -1
                'pridelio proprietary error
                ShowDLLErrorWindow(ERR_FUNC & "smStartUp()" & ERR_CANNOT_CONTINUE, False, "")
            Case 2
                'DI3-1253
                UI.lLastErrorType = 2
                ' Both message strings are built from translation entries and the number 8100. The
                ' "__" and "_" separators are passed unchanged to ShowMSUErrorWindow.
                sIPAddress = TRANSLATION.text(10571, "") & " " & CStr(8100)
                nProgramCommands = TRANSLATION.text(10716, "") & "__" _
                        & TRANSLATION.text(10571, "") & TRANSLATION.text(10506, "") _
                        & Space(5) _
                        & TRANSLATION.text(10842, "") & "__" _
                        & TRANSLATION.text(10843, "") & "_" _
                        & TRANSLATION.text(10844, "")
                ShowMSUErrorWindow(sIPAddress, nProgramCommands)
                EndProgram(1, True)
        End Select

        ' Students are created first, then self-access students, then the model forwarding port,
        ' then stereos. Each failure is reported but does not skip the later steps.
        If Not smCreateStudents() Then
            ShowDLLErrorWindow(ERR_FUNC & "smCreateStudents()" & ERR_CANNOT_CONTINUE, False, "")
        End If
        If Not smCreateSelfAccessStudents() Then
            ShowDLLErrorWindow(ERR_FUNC & "smCreateSelfAccessStudents()" & ERR_CANNOT_CONTINUE, False, "")
        End If
        ' A value of -1 in lForwardedPort skips the forwarding call. This call's result is tested
        ' directly, so m_lRetVal keeps the smCreateStereos-era value from before.
        If lForwardedPort <> -1 Then
            APPLOG.WriteLine("-> smModelForwardingPort(" & CStr(lForwardedPort) & ")")
            If modSystemManager.smModelForwardingPort(lForwardedPort) <> 0 Then
                ShowDLLErrorWindow(ERR_FUNC & "smModelForwardingPort()" & ERR_CANNOT_CONTINUE, False, "")
            End If
        End If
        APPLOG.WriteLine("-> smCreateStereos()")
        If Not smCreateStereos() Then
            ShowDLLErrorWindow(ERR_FUNC & "smCreateStereos()" & ERR_CANNOT_CONTINUE, False, "")
        End If
        'set incoming video channel for teacher and students

        'DI3-139
        If UI.bIsVDSystemConfigured Then
            ' Video setup runs only when a video system is configured. Only a failure of
            ' smInitSystem on the video com port is reported; the teacher and every group member
            ' are then given channel 197.
            If smInitSystem(UI.lVideoComPortNr) <> 0 Then
                ShowDLLErrorWindow(ERR_FUNC & "smInitSystem(" & UI.lVideoComPortNr & ")" & ERR_CANNOT_CONTINUE, False, "")
            End If
            If (smGetVDVersion() <> 0) Then
            End If

            oProgramSource = UI.cProgramSources.Item("ProgramSource_TEACHER")
            If smSetVideoForTeacher1(197) <> 0 Then
            End If

            'set incoming video channels for students
            For Each oStudent In GROUP.cGroupMembers
                If smSetVideoForStudent(oStudent.lVideoConnectionID, 197) <> 0 Then

                End If
            Next
        End If

        APPLOG.WriteLine("-> smRemoveSession(0)")
        ' Session 0 is removed before the callbacks are registered, so the system manager starts
        ' with no session 0 left from an earlier run.
        m_lRetVal = modSystemManager.smRemoveSession(0)
        If m_lRetVal <> 0 Then
            ShowDLLErrorWindow(ERR_FUNC & "smRemoveSession(0)" & ERR_CANNOT_CONTINUE, False, "")
        End If
        ' The delegates are kept in form-level fields rather than locals, so they stay referenced
        ' after this method returns while the system manager holds them.
        oma_smGetUAP_7Segments_delegate = AddressOf modSystemManager.smGetUAP_7Segments
        oma_smGetUAP_LCD_delegate = AddressOf modSystemManager.smGetUAP_LCD
        oma_smGetUAP_LED_delegate = AddressOf modSystemManager.smGetUAP_LED
        APPLOG.WriteLine("-> smUAPCallback(...UAP delegate addresses ...)")
        m_lRetVal = modSystemManager.smUAPCallback(oma_smGetUAP_7Segments_delegate, oma_smGetUAP_LCD_delegate, oma_smGetUAP_LED_delegate)
        If m_lRetVal <> 0 Then
            ShowDLLErrorWindow(ERR_FUNC & "smUAPCallback()" & ERR_CANNOT_CONTINUE, False, "")
        End If

        oma_smSaveWavCallback_delegate = AddressOf modSystemManager.smSaveWavCallback
        APPLOG.WriteLine("-> smUAPCallback(...save wav delegate addresses ...)")
        m_lRetVal = modSystemManager.smSaveCallback(oma_smSaveWavCallback_delegate)
        If m_lRetVal <> 0 Then
            ShowDLLErrorWindow(ERR_FUNC & "smSaveCallback()" & ERR_CANNOT_CONTINUE, False, "")
        End If

        oma_smMoveWavCallback_delegate = AddressOf modSystemManager.smMoveWavCallback
        APPLOG.WriteLine("-> smUAPCallback(...move wav delegate addresses ...)")
        m_lRetVal = modSystemManager.smMoveCallback(oma_smMoveWavCallback_delegate)
        If m_lRetVal <> 0 Then
            ShowDLLErrorWindow(ERR_FUNC & "smMoveCallback()" & ERR_CANNOT_CONTINUE, False, "")
        End If
        ' MSU timers start only in modes 2 and 8. Mode 0 configures TCP/IP above but does not
        ' start them.
        If UI.lOperMode = 2 Or UI.lOperMode = 8 Then
            APPLOG.WriteLine("-> smMSUTimers()")
            m_lRetVal = modSystemManager.smMSUTimers()
            If m_lRetVal <> 0 Then
                ShowDLLErrorWindow(ERR_FUNC & "smMSUTimers()" & ERR_CANNOT_CONTINUE, False, "")
            End If
        End If
        APPLOG.WriteLine("-> smAODReport ")
        modSystemManager.smAODReport()

        ' The flag is set only after every startup step above has run, including the ones that
        ' reported errors.
        m_bShutSplashWindow = True
        'UPGRADE_NOTE: Object oStudent may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'

    End Sub

    ''' <summary>
    ''' Counts distinct CU port IDs in the range 0–63, taken from both program sources and group
    ''' members, which are read as 1-based collections. A port shared by several entries counts
    ''' once, and IDs outside the range are ignored. For example, sources on ports 0 and 1 and
    ''' students on ports 1, 2 and 70 give a count of 3.
    ''' </summary>
    Private Function getCUPortsCount() As Integer
        Dim i, lStudent As Integer
        Dim sPortsInUse(63) As Boolean
        Dim lPortsCount As Integer
        For lStudent = 1 To UI.cProgramSources.Count
            i = CInt(UI.cProgramSources.Item(lStudent).PortID)
            If i >= 0 And i < 64 Then sPortsInUse(i) = True
        Next lStudent
        For lStudent = 1 To GROUP.cGroupMembers.Count
            i = CInt(GROUP.cGroupMembers.Item(lStudent).PortID)
            If i >= 0 And i < 64 Then sPortsInUse(i) = True
        Next lStudent

        For i = 0 To 63
            If sPortsInUse(i) Then lPortsCount = lPortsCount + 1
        Next
        APPLOG.WriteLine("CUPortsCount: " & lPortsCount)
        getCUPortsCount = lPortsCount
    End Function

    'used in language change and initial configuration start
    Public Sub SetCaptions()
        ' All texts are read again from TRANSLATION, so this method can run again after a language
        ' change and replace every caption.
        lblMenu.Text = TRANSLATION.text(10608, "") 'Main Menu
        mnuPrivateDiscussion.Text = TRANSLATION.text(11133, "") ' Private dialogue
        mnuStudentCall.Text = TRANSLATION.text(11132, "") ' Individual Call
        mnuRemoveFromGroup.Text = TRANSLATION.text(11167, "") ' Remove from group
        lblClassCaption.Text = TRANSLATION.text(10653, "") & TRANSLATION.text(10506, "") & Space(5)
        lblTeacherClass.Text = TRANSLATION.text(10653, "") 'Class
        lblAttendance.Text = TRANSLATION.text(10520, "") 'Attendance
        lblNewSession.Text = TRANSLATION.text(10618, "") 'New session
        lblPCControl.Text = TRANSLATION.text(11316, "") 'PCControl
        lblAllCall.Text = TRANSLATION.text(10515, "")
        lblRecStatuses.Text = TRANSLATION.text(10640, "") ' Recording statuses
        lblHelp.Text = TRANSLATION.text(10584, "") 'Help
        ucbtnMessaging.Caption = TRANSLATION.text(TEXT_MESSAGING, "")
        ' SetButtonProperties is called after each caption is assigned, so it works on the new
        ' text.
        SetButtonProperties(ucbtnMessaging, 1250)
        ucbtnFileArea.Caption = TRANSLATION.text(TEXT_FILEAREA, "")
        SetButtonProperties(ucbtnFileArea, 1250)
        ToolTip1.SetToolTip(picMinimize, TRANSLATION.text(10610, "")) 'Minimize
        ToolTip1.SetToolTip(picClose, TRANSLATION.text(10542, "")) 'Close program
        ToolTip1.SetToolTip(imgMainMenuPic, TRANSLATION.text(10608, "")) 'main menu open
        ' lblClassName is placed after lblClassCaption's text is set, so it sits 5 pixels to the
        ' right of the caption's current width.
        With lblClassName
            .Top = lblClassCaption.Top
            .Left = lblClassCaption.Left + lblClassCaption.Width + 5
        End With

        ' Language numbers 16 and 18 get an 8-point status bar font, and every other language gets
        ' 7 points. Only the size changes; the font family is kept.
        If LANGUAGE.CurrentLangNumber = 16 Or LANGUAGE.CurrentLangNumber = 18 Then ' Japanese
            lblStatusbar.Font = New Font(lblStatusbar.Font.FontFamily, 8)
        Else
            lblStatusbar.Font = New Font(lblStatusbar.Font.FontFamily, 7)
        End If
        ' Every error message in this class is built from these two strings, so they follow the
        ' current language. The "__" markers are kept as part of the text.
        ERR_FUNC = TRANSLATION.text(10815, "") & "__" & TRANSLATION.text(10578, "") & ":    "
        ERR_CANNOT_CONTINUE = "__" & TRANSLATION.text(10846, "")
        ' The system usage window is refreshed only while it is visible. A hidden one is not
        ' updated here.
        If UI.bSystemUsageWindowVisible Then fSystemUsage.SetCaptions()
    End Sub

    'used in change:MonitorPanel language
    Public Sub SetMonitorPanelCaptions()
        ' fMonitorPanel is used without a Nothing check, and ShowMonitorPanel sets it to Nothing
        ' when the panel closes, so this is only valid while the panel exists.
        fMonitorPanel.SetCaptions()
    End Sub

    'MainWindow mouse down/click
    ' * trying to work with multiselect
    Public Sub ClassRoomMouseDown(ByVal Button As Short)

        ' A classroom click is ignored while a model student, screen-to-students or all-call is
        ' active. A right-button press (2) is also ignored.
        If UI.bIsModelStudentOn Then Exit Sub
        If UI.bScreenToStudentsActive Then Exit Sub
        If UI.bAllCallConnected Then Exit Sub

        If Button = 2 Then    '- Monitor panel key
            Exit Sub
        End If

        ' Before the mode-specific work, the intercom light goes off, the session properties are
        ' reloaded, the student recorder form is hidden and automonitoring is marked as stopped.
        If (UI.bIntercomConnected) Then SetIntercomLight(False)
        GetCurrentSessionProperties()
        ShowStudRecForm(False, 0)
        UI.bAutomonitorStarted = False

        ' With no sessions, local monitoring starts with ID 0, states 7, 3 and 1 are cleared, and
        ' every icon is refreshed (-1). With sessions, monitoring uses the active session's ID
        ' instead.
        If UI.cSessions.Count = 0 Then                          'If no session
            m_lRetVal = modSystemManager.smStartMonitor(1, 0) 'MONITOR_MODE_LOCAL
            If m_lRetVal <> 0 Then
                ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & CStr(1) & ",0)" & ERR_CANNOT_CONTINUE, False, "")
            End If
            RemoveState(7)
            RemoveState(3)
            RemoveState(1)
            RefreshStudentIcons(-1)
        Else
            If Not UI.bIsModelStudentOn Then
                m_lRetVal = modSystemManager.smStartMonitor(1, UI.ActiveSession.lSessionID) 'MONITOR_MODE_LOCAL
            End If
            ' Mode 4 forwards the click to the active method form's source-student button. Mode 0
            ' clears state 1, then either reconnects the session students after clearing state 2
            ' or highlights them after clearing state 3. Other modes change no state here.
            Select Case m_lMode
                Case 4
                    UI.ActiveMethodForm.ucBtnSelectSourceStudent_Click(Nothing, Nothing)
                Case 0
                    RemoveState(1)
                    If m_bSessionCallConnected Then
                        RemoveState(2)
                        ConnectSessionStudents(True, UI.ActiveSession.lSessionID)
                    Else
                        RemoveState(3)
                        HilightActiveSessionStudents()
                    End If
                    RefreshStudentIcons(-1)
            End Select

            'DI3-843, DI3-844 start
            If UI.ActiveSession.ActivityType = 2004 _
                    Or UI.ActiveSession.ActivityType = 2009 Then
                ' The intercom to the teacher's pair student restarts only for activity types 2004
                ' or 2009, in activity state 1 or 3, and only when a teacher pair exists.
                If UI.ActiveSession.ActivityState = 1 _
                        Or UI.ActiveSession.ActivityState = 3 Then
                    If bIsTeacherPair Then
                        UI.ActiveMethodForm.IntercomStart(lTeacherPairStudentID, 3)
                    End If
                End If
            End If 'DI3-843, DI3-844 end
        End If
    End Sub

    ''' <summary>
    ''' While tmrStatus runs, a normal call is dropped so that a highlighted message stays visible.
    ''' Only a call with bStayAwhile = True replaces it. The same text is never redrawn.
    ''' </summary>
    Public Sub SetStatusBarText(ByRef sText As String, Optional ByVal bStayAwhile As Boolean = False)

        If tmrStatus.Enabled And Not bStayAwhile Then
            ' It is stopped by the timer,
            ' and the text is set with setstatusbartext(text, false)
            Exit Sub
        End If
        If Me.lblStatusbar.Text = sText Then Exit Sub

        With lblStatusbar
            .Text = sText
            .Visible = True
            ' The label is right-aligned with a 26-pixel margin, using its width after the new
            ' text is set.
            .Left = .Parent.Width - .Width - 26 ' make space for scrollbar
            .ForeColor = SystemColors.ControlText
            .BringToFront()
            .Refresh()

        End With

        ' A highlighted message is shown in red, and tmrStatus is started. DoEvents lets the label
        ' paint at once, even when the caller keeps the UI thread busy.
        If bStayAwhile Then
            lblStatusbar.ForeColor = Color.Red
            tmrStatus.Enabled = True
            System.Windows.Forms.Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Makes the clicked student the answering student. The student is looked up by Index as a
    ''' string key. It needs at least one method form, a present student and m_lMode 0; otherwise
    ''' nothing changes except the session properties being reloaded.
    ''' </summary>
    Private Sub SetAnsweringStudent(ByRef Index As Integer)
        'DI3-1343
        If UI.bIsModelStudentOn Then Exit Sub
        If UI.bScreenToStudentsActive Then Exit Sub
        If UI.bAllCallConnected Then Exit Sub


        Dim oStudent As New clsStudent
        'Session in question starting and opening window
        GetCurrentSessionProperties()
        If UI.cMethodForms.Count = 0 Then Exit Sub
        oStudent = GROUP.cGroupMembers.Item(CStr(Index))

        If oStudent.Present = True Then    'DI3-100: start
            UI.lLastClickedStudent = Index   'DI3-100: end
            'UPGRADE_WARNING: Couldn't resolve default property of object m_lMode. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Select Case m_lMode
                Case 0
                    'UPGRADE_WARNING: Couldn't resolve default property of object m_lSessionType. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Select Case m_lSessionType
                        ' For session types 2003, 2004 and 2009, a student in the active session
                        ' with the session call connected gets a different action. Pair ID 99, or
                        ' a session state other than 1, sets the student to state 2 and saves the
                        ' old state; otherwise the student's pair is monitored and model students
                        ' are set with 1.
                        Case 2003, 2004, 2009

                            If IsStudentInActiveSession(Index) Then
                                If m_bSessionCallConnected Then
                                    RemoveState(1)
                                    If (oStudent.lPairID = 99 Or Not UI.cSessions.Item(CStr(oStudent.lSessionID)).SessionState = 1S) Then
                                        RemoveState(2)
                                        oStudent.lStudentStateOld = oStudent.lStudentState
                                        oStudent.lStudentState = 2
                                    Else
                                        MonitorPair(oStudent.lStudentID, True)
                                        SetModelStudents(1)
                                    End If
                                End If
                            End If
                        ' For all other session types, a student in the active session with the
                        ' call connected is always set to state 2, and the previous state is
                        ' saved.
                        Case Else
                            If IsStudentInActiveSession(Index) Then
                                If m_bSessionCallConnected Then
                                    RemoveState(1)
                                    RemoveState(2)
                                    oStudent.lStudentStateOld = oStudent.lStudentState
                                    oStudent.lStudentState = 2
                                End If
                            End If
                    End Select
                    ' These steps run in mode 0 even when the student is not in the active
                    ' session. The icons are refreshed, lModelStudent is updated and
                    ' smSetAnsweringStudent is called with 1.
                    RefreshStudentIcons(-1)
                    UI.lModelStudent = oStudent.lStudentID
                    APPLOG.WriteLine("-> smSetAnsweringStudent(" & CStr(oStudent.lStudentID) _
                                 & "," & CStr(1) & ") = SM_MODEL_STUDENT_SELECT")
                    m_lRetVal = modSystemManager.smSetAnsweringStudent(oStudent.lStudentID, 1)  'MSU_DEFAULT
                    If m_lRetVal <> 0 Then
                        ShowDLLErrorWindow(ERR_FUNC & "smSetAnsweringStudent(" & CStr(oStudent.lStudentID) _
                                 & "," & CStr(1) & ")" & ERR_CANNOT_CONTINUE, False, "")
                    End If
            End Select
        End If
        'UPGRADE_NOTE: Object oStudent may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        oStudent = Nothing
    End Sub


    ''' <summary>
    ''' Does nothing when the group is empty. When showing, the panel opens only while no session
    ''' call is connected and m_lMode is 0. When hiding, the panel closes only if it is marked
    ''' visible and exists.
    ''' </summary>
    Public Sub ShowMonitorPanel(ByVal bShow As Boolean, Optional ByVal lStudentIndex As Integer = 0)
        If GROUP.cGroupMembers.Count = 0 Then Exit Sub
        Dim oStudent As New clsStudent
        Dim lPositionLeft, lPositionTop As Integer

        oStudent = GROUP.cGroupMembers.Item(CStr(lStudentIndex))
        If bShow Then
            'DI3-100 start
            If m_bSessionCallConnected Then Exit Sub
        'UPGRADE_WARNING: Couldn't resolve default property of object m_lMode. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If m_lMode = 0 Then
                If Not UI.bMonitorWindowVisible Then
                    ' A new panel is created only when none is marked visible. The hybrid or
                    ' standard form is chosen by bHybridMode, and an already visible panel is
                    ' reused and retargeted.
                    If bHybridMode Then
                        fMonitorPanel = New frmMonitorPanelHybrid
                        fMonitorPanel = fMonitorPanel
                    Else
                        fMonitorPanel = New frmMonitorPanel
                        fMonitorPanel = fMonitorPanel
                    End If

                End If
                With fMonitorPanel
                    'Default values
                    GetIntegerValueFromIniFile("Lab\Lab100\Settings", "MonitorWindowX", lPositionLeft, True)
                    GetIntegerValueFromIniFile("Lab\Lab100\Settings", "MonitorWindowY", lPositionTop, True)
                    .SetTargetID = oStudent.lStudentID
                    .StartPosition = FormStartPosition.Manual

                    ' With ResetWindowPositions = 1 the panel goes to m_ShowPanelX and
                    ' m_ShowPanelY. Otherwise it goes to the MonitorWindowX and MonitorWindowY
                    ' values read from the ini file.
                    If UI.ResetWindowPositions = 1 Then
                        PlaceWindowByScreen(fMonitorPanel, m_ShowPanelX, m_ShowPanelY)
                    Else
                        PlaceWindowByScreen(fMonitorPanel, lPositionLeft, lPositionTop)
                    End If


                    If UI.bRightToLeft Then
                        .RightToLeft = RightToLeft.Yes
                        .RightToLeftLayout = True
                    Else
                        .RightToLeft = RightToLeft.No
                        .RightToLeftLayout = False
                    End If
                    ' The Created check keeps an existing panel from being shown a second time. It
                    ' then only gets the new target, position and layout direction.
                    If Not fMonitorPanel.Created Then fMonitorPanel.Show(Me)
                End With
                frmStudRecControls.m_oStud = oStudent

                UI.bMonitorWindowVisible = True
                If UI.bStudRecWindowVisible Then
                    lblStudRecName.Text = oStudent.sStudentName
                End If
                ' Monitoring switches to this student (mode 0) each time the panel is shown,
                ' including when an existing panel is retargeted.
                m_lRetVal = modSystemManager.smStartMonitor(0, oStudent.lStudentID)
                APPLOG.WriteLine("Student MonitorPanel opened  stud: " & CStr(oStudent.lStudentID) & "  Name: " & oStudent.sStudentName)
                If m_lRetVal <> 0 Then
                    ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & CStr(0) & "," & CStr(oStudent.lStudentID) & ")" & ERR_CANNOT_CONTINUE, False, "")
                End If
            End If  'DI3-100 end
        Else
            ' bMonitorWindowVisible is set back to False only here, together with releasing
            ' fMonitorPanel.
            If UI.bMonitorWindowVisible = True And Not fMonitorPanel Is Nothing Then

                fMonitorPanel.Close()
                fMonitorPanel = Nothing
                UI.bMonitorWindowVisible = False
                APPLOG.WriteLine("Student MonitorPanel closed ")
            End If
        End If
        ' On both paths, the intercom light goes off when the intercom is connected, all-call is
        ' not active and the student recorder window is hidden.
        If Not UI.bStudRecWindowVisible Then
            If UI.bIntercomConnected And Not UI.bAllCallConnected Then 'DI3-613 Student to ALL disconnected after successful connect see also frmsrcmss
                SetIntercomLight(False)
            End If
        End If
        'UPGRADE_NOTE: Object oStudent may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        oStudent = Nothing
    End Sub

End Class
