' Turns port lists reported by the DLL into connection state for group members and program
' sources, and provides the form's modal message windows. CheckPortsList and CheckPortSAList read
' each port as one bit of two 16-bit masks, lPortsLow and lPortsHigh; the event number decides
' whether ports 0-31 or 32-63 are being reported. CheckPortsList also advances the UI.bDefSesCond
' flags and, once all three are set, starts timerCUAnswerDelay to load the default session. Most
' message windows follow one pattern: a frmSimpleMessage is created in a form field, shown
' modally, disposed, and the field is then set back to Nothing. ShowDLLErrorWindow passes itself
' to the UI thread when needed and ends the program unless told to continue. GetMediaFileName
' shows its file dialog again until the chosen file has an accepted extension or the user cancels.
#Region "Directives"
Option Explicit On
Option Strict On
#End Region

Imports Pridelio.Shared.Methods
Imports CommunicationPlatform.Telegrams

Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

    ''' <summary>
    ''' For each group member on lDeviceID (an exact match, with no -1 wildcard), reads the member's
    ''' port bit and compares it with its bSelfAccess flag. When the two disagree, all self-access
    ''' students are sent to the MSU again. That can happen once for each mismatching member. The
    ''' ByRef arguments are only read.
    ''' </summary>
    Private Sub CheckPortSAList(ByRef lPortsHigh As Integer, ByRef lPortsLow As Integer, ByRef lEvent As Integer, ByRef lDeviceID As Integer)

        'CHECKS LIST OF PORTS RECEIVED FROM THE DLL
        Dim lLowerPort As Integer
        Dim lUpperPort As Integer
        Dim lItem As Integer
        Dim lPort As Integer

        Dim cStudent As New clsStudent
        Dim bIsSelfAccessStudent As Boolean

        'MONITOR WORKSTATIONS
        '--------------------

        For Each cStudent In GROUP.cGroupMembers

            With cStudent

                If .DeviceID = lDeviceID Then

                    ' In DEMO mode no port is tested: the member is marked connected and the
                    ' port-check timer is stopped.
                    If UI.lOperMode = Modes.DEMO Then
                        .bConnected = True
                        timerPortCheck.Enabled = False
                        Continue For
                    End If

                    'Define lower and upper port to be checked
                    If lEvent >= 32806 And lEvent <= 32813 Then 'événement sur les stations élèves
                        ' Event numbers in this range report ports 32-63. Members whose PortID
                        ' lies outside the reported half are skipped by the range test below.
                        lLowerPort = 32 'ports des élèves
                        lUpperPort = 63 'ports des élèves
                    Else
                        lLowerPort = 0
                        lUpperPort = 31
                    End If

                    'Define port
                    If .PortID < 16 Then
                        ' Each 16-port block maps to one bit of one mask. Blocks 0-15 and 32-47
                        ' use lPortsLow; blocks 16-31 and 48-63 use lPortsHigh. For example,
                        ' PortID 37 gives lItem = 2^5 = 32, and lPortsLow And 32 is then tested.
                        ' For a PortID of 64 or more, the range becomes 0..0, so the member fails
                        ' the range test and the stale lItem and lPort values are never used.
                        lItem = CInt(2 ^ .PortID)
                        lPort = lPortsLow

                    ElseIf .PortID >= 16 And .PortID <= 31 Then
                        lItem = CInt(2 ^ (.PortID - 16))
                        lPort = lPortsHigh

                    ElseIf .PortID >= 32 And .PortID <= 47 Then
                        lItem = CInt(2 ^ (.PortID - 32))
                        lPort = lPortsLow

                    ElseIf .PortID >= 48 And .PortID <= 63 Then
                        lItem = CInt(2 ^ (.PortID - 48))
                        lPort = lPortsHigh

                    Else
                        lLowerPort = 0
                        lUpperPort = 0
                    End If

                    'Check event type and port
                    If .PortID >= lLowerPort And .PortID <= lUpperPort Then

                        ' bIsSelfAccessStudent ends up True exactly when the presence of the port
                        ' bit differs from .bSelfAccess. A set bit on a non-self-access member
                        ' gives True, and so does a clear bit on a self-access member.
                        If (lPort And lItem) <> 0 Then
                            If .bSelfAccess Then
                                bIsSelfAccessStudent = False
                            Else
                                bIsSelfAccessStudent = True
                            End If
                        Else
                            If Not .bSelfAccess Then
                                bIsSelfAccessStudent = False
                            Else
                                bIsSelfAccessStudent = True
                            End If
                        End If

                        If bIsSelfAccessStudent Then
                            sendSAStudentsToMSU()
                        End If

                    End If

                End If

            End With
        Next cStudent

        cStudent = Nothing

    End Sub


    'CHECKS LIST OF PORTS RECEIVED FROM THE DLL
    Private Sub CheckPortsList(ByRef lPortsHigh As Integer, ByRef lPortsLow As Integer, ByRef lEvent As Integer, ByRef lDevice As Integer)

        ' Updates bConnected and bPortMissing, first for group members and then for program
        ' sources, on device lDevice, or on every device when lDevice is -1. It then logs the
        ' response time, advances the default-session conditions and refreshes the main buttons.
        Dim lLowerPort As Integer
        Dim lUpperPort As Integer
        Dim lItem As Integer
        Dim lPort As Integer

        'VERIFY WORKSTATIONS
        '-------------------
        Dim cStudent As New clsStudent

        For Each cStudent In GROUP.cGroupMembers

            With cStudent

                ' The event range test and the PortID-to-bit mapping below work the same way as in
                ' CheckPortSAList, but with their own event range of 32838-32845 for the upper
                ' half.
                If .DeviceID = lDevice Or lDevice = -1 Then
                    ' Only check the ports with matching DeviceID or all ports if lDevice=-1

                    If UI.lOperMode = Modes.DEMO Then
                        .bConnected = True
                        timerPortCheck.Enabled = False
                        Continue For
                    End If

                    'Define lower and upper port to be checked
                    If lEvent >= 32838 And lEvent <= 32845 Then
                        lLowerPort = 32
                        lUpperPort = 63
                    Else
                        lLowerPort = 0
                        lUpperPort = 31
                    End If

                    'Define port
                    Select Case .PortID

                        Case Is < 16
                            lItem = CInt(2 ^ .PortID)
                            lPort = lPortsLow

                        Case 16 To 31
                            lItem = CInt(2 ^ (.PortID - 16))
                            lPort = lPortsHigh

                        Case 32 To 47
                            lItem = CInt(2 ^ (.PortID - 32))
                            lPort = lPortsLow

                        Case 48 To 63
                            lItem = CInt(2 ^ (.PortID - 48))
                            lPort = lPortsHigh

                        ' When PortID is 64 or more, the range collapses to 0..0, so the member is
                        ' left untouched.
                        Case Else
                            lLowerPort = 0
                            lUpperPort = 0

                    End Select

                    'Check port
                    If .PortID >= lLowerPort And .PortID <= lUpperPort Then

                        ' bPortMissing makes reconnection a one-time transition. smEnableStudent
                        ' is called only on the first report after a missing port, not on every
                        ' report where the port is present.
                        If (lPort And lItem) <> 0 Then

                            'Port found
                            If .bPortMissing = True Then

                                'Workstation reconnected
                                .bConnected = True
                                .bPortMissing = False
                                ' A failure here is shown with bContinueProgram False, so
                                ' ShowDLLErrorWindow ends the program.
                                m_lRetVal = smEnableStudent(.lStudentID)
                                If m_lRetVal <> ERR_SUCCESS Then
                                    ShowDLLErrorWindow(ERR_FUNC & "smEnableStudent(" & .lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                                End If
                            Else
                                .bConnected = True
                            End If
                        Else
                            'Port not found
                            .bConnected = False
                            ' These flags are what make the next present-port report take the
                            ' re-enable branch above.
                            .bPortMissing = True

                        End If

                    End If

                End If

            End With

        Next cStudent


        'VERIFY SOURCES
        '--------------
        Dim cProgramSource As clsProgramSource

        ' Sources of the types listed below are not tied to a port, so they are always marked
        ' connected. All other sources go through the same port-bit test as the students.
        For Each cProgramSource In UI.cProgramSources

            With cProgramSource

                If .DeviceID = lDevice Or lDevice = -1 Then
                    ' Only check the ports with matching DeviceID or all ports if lDevice=-1

                    If UI.lOperMode = Modes.DEMO Then
                        .bConnected = True
                    Else

                        'Check if source can be monitored
                        Select Case .lType

                            Case SourceType.FILE_SOURCE, SourceType.MP3_SOURCE, SourceType.EXTERNAL_SOURCE, SourceType.TEXT_SOURCE, SourceType.VIDEO_SOURCE, SourceType.VOICE_INPUT_SOURCE, SourceType.HTML_SOURCE
                                .bConnected = True
                            Case Else

                                'Define lower and upper port to be checked
                                If lEvent >= 32838 And lEvent <= 32845 Then
                                    lLowerPort = 32
                                    lUpperPort = 63
                                Else
                                    lLowerPort = 0
                                    lUpperPort = 31
                                End If

                                With cProgramSource
                                    'Define port
                                    Select Case .PortID

                                        Case Is < 16
                                            lItem = CInt(2 ^ .PortID)
                                            lPort = lPortsLow

                                        Case 16 To 31
                                            lItem = CInt(2 ^ (.PortID - 16))
                                            lPort = lPortsHigh

                                        Case 32 To 47
                                            lItem = CInt(2 ^ (.PortID - 32))
                                            lPort = lPortsLow

                                        Case 48 To 63
                                            lItem = CInt(2 ^ (.PortID - 48))
                                            lPort = lPortsHigh

                                        Case Else
                                            lLowerPort = 0
                                            lUpperPort = 0

                                    End Select
                                End With

                                'Check port
                                If cProgramSource.PortID >= lLowerPort And cProgramSource.PortID <= lUpperPort Then

                                    ' Clearing bUserInformed here allows the not-connected message
                                    ' to appear again if this source's port disappears later.
                                    If (lPort And lItem) <> 0 Then

                                        'Port found
                                        cProgramSource.bUserInformed = False ' Reset user informed status if port reconnects
                                        cProgramSource.bPortMissing = False
                                        ' A source is set connected only while bPortMissing is
                                        ' clear, which is the case once its port is present again.
                                        If Not cProgramSource.bPortMissing Then
                                            cProgramSource.bConnected = True
                                        End If
                                    Else

                                        'Port not found
                                        With cProgramSource
                                            If Not .bUserInformed Then
                                                ' Only the first report of a missing port shows the
                                                ' message. bUserInformed suppresses repeats until
                                                ' the port comes back. The port-check timer is
                                                ' stopped around the modal window so that port
                                                ' checks do not pile up behind it.
                                                timerPortCheck.Enabled = False
                                                .bConnected = False
                                                .bPortMissing = True
                                                .bUserInformed = True
                                                ShowSourceNotConnectedWindow(cProgramSource.sAliasName)
                                                timerPortCheck.Enabled = True
                                            End If
                                        End With

                                    End If

                                End If

                        End Select

                    End If
                End If

            End With

        Next cProgramSource

        cProgramSource = Nothing
        cStudent = Nothing

        ' The second term is the configured timeout: timerPortCheck.Interval is in milliseconds,
        ' and integer division by 1000 gives whole seconds.
        m_bPortsFound = True

        display_string("CU PING OK: CU response time: " & DateDiff(DateInterval.Second, m_LastPortCheckTime, Now) & " sec, Timeout interval: " & timerPortCheck.Interval \ 1000 & " sec.")

        ' bDefSesCond3 is never set here. These flags are only ever set True in this method, so
        ' once all three are set, every later call reaches the block below again.
        Select Case lEvent
            Case 32822 To 32829
                'First condition for the default session
                UI.bDefSesCond1 = True
                UI.bDefSesCond2 = True
            Case 32830 To 32837
                'First condition for the default session
                UI.bDefSesCond1 = True
            Case 32838 To 32845
                'Second condition for the default session
                UI.bDefSesCond2 = True
        End Select

        ' When all conditions hold and the default session is neither loaded nor disabled, a 2000
        ' ms timerCUAnswerDelay is started with a wait cursor shown. Otherwise the timer is
        ' switched off, so a load that is already pending is cancelled.
        If UI.bDefSesCond1 And UI.bDefSesCond2 And UI.bDefSesCond3 Then
            If Not UI.bDefaultSessionLoaded And UI.bEnableDefaultSession Then
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                timerCUAnswerDelay.Interval = 2000
                timerCUAnswerDelay.Enabled = True 'all conditions are met, time to load the default session
            Else
                timerCUAnswerDelay.Enabled = False
            End If
        End If

        ' The main buttons are refreshed only while UI.OnTheAirLight is off.
        If Not UI.OnTheAirLight Then
            UpdateMainButtons()
        End If

    End Sub

#Region "Windows"
    Private Sub ShowAboutWindow()

        ' Uses the default form instance: ShowDialog blocks until it closes, then Close is called
        ' and the main form is brought back to the front.
        frmAbout.ShowDialog(Me)
        frmAbout.Close()
        Me.BringToFront()

    End Sub

    Private Sub ShowLoginWindow()

        ' Login fields are reset before every showing, so a previous attempt leaves nothing
        ' behind.
        frmLogin.initVariables()

        'Windows position
        With frmLogin
            .StartPosition = System.Windows.Forms.FormStartPosition.Manual
            .Location = GetClassroomCenterLocationToForm(frmLogin)
        End With

        ' Mirroring reaches the form, its direct controls and the controls inside Panels, one
        ' level deep only. Labels inside panels keep left-to-right reading order but are aligned
        ' TopRight; in left-to-right mode they go back to TopLeft.
        If UI.bRightToLeft Then
            frmLogin.RightToLeft = RightToLeft.Yes
            frmLogin.RightToLeftLayout = True

            For Each ctl As Control In frmLogin.Controls
                ctl.RightToLeft = RightToLeft.Yes
                If TypeOf (ctl) Is Panel Then
                    For Each ctl_lbl As Control In ctl.Controls
                        ctl_lbl.RightToLeft = RightToLeft.Yes
                        If TypeOf (ctl_lbl) Is Label Then
                            ctl_lbl.RightToLeft = RightToLeft.No
                            CType(ctl_lbl, Label).TextAlign = ContentAlignment.TopRight
                        End If
                    Next
                End If
            Next
        Else
            frmLogin.RightToLeft = RightToLeft.No
            frmLogin.RightToLeftLayout = False

            For Each ctl As Control In frmLogin.Controls
                ctl.RightToLeft = RightToLeft.No
                If TypeOf (ctl) Is Panel Then
                    For Each ctl_lbl As Control In ctl.Controls
                        ctl_lbl.RightToLeft = RightToLeft.No
                        If TypeOf (ctl_lbl) Is Label Then
                            CType(ctl_lbl, Label).TextAlign = ContentAlignment.TopLeft
                        End If
                    Next
                End If
            Next
        End If

        ' Shown modally over this form and kept out of the taskbar. Close runs after ShowDialog
        ' returns.
        frmLogin.ShowInTaskbar = False
        frmLogin.ShowDialog(Me)
        frmLogin.Close()

    End Sub

    ''' <summary>
    ''' Registers every self-access group member with smSelfSelect, using its student, device and
    ''' line IDs, and then starts playback with one smAODRun. The call and its arguments are logged
    ''' before each DLL call.
    ''' </summary>
    Private Sub sendSAStudentsToMSU()

        ' Go through the self access students, assigning a line and sending them to the MSU
        Dim cWork As New clsStudent

        For Each cWork In GROUP.cGroupMembers

            ' Because a failed registration exits early, smAODRun runs only when every self-access
            ' member registered successfully.
            If cWork.bSelfAccess Then
                APPLOG.WriteLine("-> smSelfSelect(" & cWork.lStudentID & ", " & cWork.DeviceID & ", " & cWork.LineID & ", 1, 1)")
                m_lRetVal = smSelfSelect(cWork.lStudentID, cWork.DeviceID, cWork.LineID, 1, 1)
                ' The first failure stops the registration and is reported, and smAODRun is
                ' not called.
                If m_lRetVal <> One100.ERR_SUCCESS Then
                    ShowDLLErrorWindow(ERR_FUNC & "smSelfSelect(" & cWork.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                    Exit Sub
                End If
            End If

        Next cWork

        APPLOG.WriteLine("-> smAODRun()")
        If smAODRun() <> ERR_SUCCESS Then
            ShowDLLErrorWindow(ERR_FUNC & "smAODRun()" & ERR_CANNOT_CONTINUE, False, "")
        End If

    End Sub
#End Region

#Region "Message Boxes"
    ''' <summary>
    ''' Logs the message, shows it modally and then either continues or ends the program.
    ''' UI.lLastErrorType is 1 (will continue) or 2 (fatal) while the window is open, and is set
    ''' back to 0 afterwards only when continuing.
    ''' </summary>
    Public Sub ShowDLLErrorWindow(ByVal sMessage As String, Optional ByVal bContinueProgram As Boolean = False, Optional ByVal sTitleText As String = "")

        ' From a worker thread the call is queued on the UI thread with BeginInvoke and returns at
        ' once. The caller therefore continues before the message is shown and before any
        ' EndProgram.
        If Me.InvokeRequired Then
            Dim d As New ShowDLLErrorWindow_Delegate(AddressOf ShowDLLErrorWindow)
            Me.BeginInvoke(d, sMessage, bContinueProgram, sTitleText)
        Else

            APPLOG.WriteLine("---")
            APPLOG.WriteLine(TRANSLATION.text(10571, "") & ": " & sMessage)
            APPLOG.WriteLine("---")

            Dim lWindowHeight As Integer
            Dim lWindowWidth As Integer

            HideMenu()

            If bContinueProgram Then
                UI.lLastErrorType = 1
            Else
                UI.lLastErrorType = 2
            End If

            ' If the window cannot be built or shown, the exception text is shown in a plain
            ' MessageBox, and the continue-or-end step below still runs.
            Try
                Me.fMessageDLLError = New frmSimpleMessage

                With Me.fMessageDLLError
                    ' VB compares a string with Nothing as if Nothing were an empty string, so
                    ' both an empty title and a Nothing title keep the default caption.
                    If sTitleText <> Nothing Then .SetTitleCaption(sTitleText)
                    .SetMessage(sMessage, "")
                    .SetButtonCaption(TRANSLATION.text(10621, "OK"), CStr(99), "99")

                    .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen

                    .ShowDialog(Me)
                    .BringToFront()

                    .Dispose()
                End With
                Me.fMessageDLLError = Nothing
            Catch ex As System.Exception
                MessageBox.Show(ex.ToString)
            End Try

            ' Every call with bContinueProgram False ends the program through EndProgram(1, True),
            ' even after the user only pressed OK.
            If bContinueProgram Then
                UI.lLastErrorType = 0
            Else
                EndProgram(1, True)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Menus, including the active method form's menus when any method form exists, are closed
    ''' before the modal window so none stay open over it.
    ''' </summary>
    Public Sub ShowSourceNotConnectedWindow(ByRef sSource As String)

        HideMenu()

        If UI.cMethodForms.Count > 0 Then UI.ActiveMethodForm.UnloadMenus()

        fSourceNotConnected = New frmSimpleMessage

        With fSourceNotConnected
            .SetTitleCaption(sSource)
            .SetMessage("_" & TRANSLATION.text(10713, "") & "_", "") ' Source is not active.
            .SetButtonCaption(TRANSLATION.text(10621, ""), CStr(99), "99")

            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .BringToFront()
            .ShowDialog(Me)
            .Dispose()
        End With
        fSourceNotConnected = Nothing

    End Sub

    Public Sub ShowMSUErrorWindow(ByRef sTitleText As String, ByRef sErrorText As String)

        HideMenu()

        fMSUError = New frmSimpleMessage

        With fMSUError
            .SetTitleCaption(sTitleText)
            .SetMessage("_" & sErrorText & "_", "")
            .SetButtonCaption(TRANSLATION.text(10621, ""), CStr(99), "99")

            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .ShowDialog(Me)
            .BringToFront()
        End With

        ' Any exception from Dispose is ignored, so the field is always set back to Nothing.
        Try
            fMSUError.Dispose()
        Catch ex As Exception
            ' on something happen, don't mind
        End Try

        fMSUError = Nothing

    End Sub

    ''' <summary>
    ''' Unlike the other message windows, this one does not hide the menu first.
    ''' </summary>
    Private Sub ShowMSUNotExistsWindow()

        fMSUDoesntExist = New frmSimpleMessage
        With fMSUDoesntExist
            .SetMessage(TRANSLATION.text(10822, ""), "") 'Master Station application does not seem to be running.
            .SetButtonCaption(TRANSLATION.text(10621, ""), CStr(99), "99")

            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .ShowDialog(Me)
            .Dispose()
        End With

        fMSUDoesntExist = Nothing

    End Sub



#Region "Windows handling"

    ''' <summary>
    ''' Nothing is shown when SaveGradingWarning(99) returns True. A shutdown window that is still
    ''' open is closed and disposed before a new one is created.
    ''' </summary>
    Private Sub ShowShutDownMessage()

        If frmTMethod.SaveGradingWarning(99) Then Exit Sub

        'Set fShutDownMessage to Nothing in case it was left opened
        If Not IsNothing(fShutDownMessage) Then
            fShutDownMessage.Close()
            fShutDownMessage.Dispose()
            fShutDownMessage = Nothing
        End If

        'now fShutDownMessage should ALWAYS be nothing
        fShutDownMessage = New frmShutDownMessage

        ' RTL support
        With fShutDownMessage
            ' Centered on the classroom area through GetClassroomCenterLocationToForm, the same
            ' helper the login window uses.
            .Location = GetClassroomCenterLocationToForm(fShutDownMessage)
        End With

        If UI.bRightToLeft Then
            fShutDownMessage.RightToLeft = RightToLeft.Yes
            fShutDownMessage.RightToLeftLayout = True
            For Each ctl As Control In fShutDownMessage.Controls
                ctl.RightToLeft = RightToLeft.Yes
                If TypeOf (ctl) Is Panel Then
                    ' In right-to-left mode, controls inside Panels, such as the radio buttons,
                    ' are mirrored too. In left-to-right mode only the direct controls are reset.
                    For Each rb_ctl As Control In ctl.Controls
                        rb_ctl.RightToLeft = RightToLeft.Yes
                        If TypeOf (rb_ctl) Is RadioButton Then
                            CType(rb_ctl, RadioButton).RightToLeft = RightToLeft.Yes
                        End If
                    Next
                End If
            Next
        Else
            fShutDownMessage.RightToLeft = RightToLeft.No
            fShutDownMessage.RightToLeftLayout = False
            For Each ctl As Control In fShutDownMessage.Controls
                ctl.RightToLeft = RightToLeft.No
            Next
        End If

        With fShutDownMessage
            .ShowDialog(Me)
            .Dispose()
        End With
        fShutDownMessage = Nothing
        ' Switch user: log in again, then reload registry entries and the default session, in that order.
        If m_bSwitchUser Then
            ' m_bSwitchUser is cleared before the login window opens, so the user switch runs only
            ' once for each time the flag is set.
            m_bSwitchUser = False
            ShowLoginWindow()
            GetRegistryEntries()
            LoadDefaultSessionForAnUser()
        End If

    End Sub

#End Region

#Region "WARNINGS"

    Private Sub ShowResolutionErrorWindow(sTitle As String, sMessage As String)

        fResolutionErrorWindow = New frmSimpleMessage

        With fResolutionErrorWindow
            .SetTitleCaption(sTitle)
            .SetMessage(sMessage, "")
            ' Unlike the other simple messages, this one gets two translated button captions and
            ' is made TopMost so it stays above other windows.
            .SetButtonCaption(TRANSLATION.text(10702, ""), TRANSLATION.text(10619, ""), "99")

            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .TopMost = True

            .ShowDialog(Me)
            .Dispose()
        End With
        fResolutionErrorWindow = Nothing
    End Sub

#End Region

    Private Sub ShowRecoveryWindow()

        fRecoveryWindow = New frmSimpleMessage
        Dim lWinTop As Integer
        Dim lWinLeft As Integer

        With fRecoveryWindow
            .StartPosition = System.Windows.Forms.FormStartPosition.Manual
            .SetTitleCaption(TRANSLATION.text(10857, "") & " " & 7000)
            .SetMessage("_" & TRANSLATION.text(10858, "") & "_", "") 'en irecuperation
            .SetButtonCaption(TRANSLATION.text(10621, ""), TRANSLATION.text(10545, ""), "99")

            ' Each term is scaled by 15 before it is passed to SetWinPosition, and the window is
            ' centered over picClassroom. With Me.Top=100, picClassroom.Top=50,
            ' picClassroom.Height=400 and a window Height of 200, the value is 1500+750+3000-1500
            ' = 3750, which is 15 × 250.
            lWinTop = 15 * Me.Top + 15 * picClassroom.Top + 15 * picClassroom.Height \ 2 - 15 * .Height \ 2
            lWinLeft = 15 * Me.Left + 15 * picClassroom.Left + 15 * picClassroom.Width \ 2 - 15 * .Width \ 2
            .SetWinPosition(lWinLeft, lWinTop)

            .ShowInTaskbar = True
            .FormBorderStyle = Windows.Forms.FormBorderStyle.None
            .ShowDialog(Me)
            .Dispose()
        End With
        fRecoveryWindow = Nothing
    End Sub

#End Region

#Region "Common Windows"
    'Displays a commondialogbox to open or save a file
    Function GetMediaFileName(ByVal sDefFileName As String, ByVal bMSUFiles As Boolean, Optional ByVal bSaveFile As Boolean = False, Optional ByRef bCanceled As Boolean = False) As String

        ' Returns the chosen path with "/" replaced by "\", or Nothing when the user cancels; in
        ' that case bCanceled is set True. bCanceled is never set back to False, so callers must
        ' pass False. sDirectory keeps the incoming sDefFileName for InitialDirectory, because the
        ' later changes to sDefFileName are not used again.
        Dim sFilter As String = ""
        Dim sResult As String = ""
        Dim bFirst As Boolean

        Dim sDirectory As String = sDefFileName

        Dim sMSUFilter As String
        Dim sWavefiles As String
        Dim sModelfiles As String
        Dim sMidiFiles As String
        Dim sMp3Files As String
        Dim sAudioFiles As String
        Dim sVideoFiles As String
        Dim sWmaFiles As String = Nothing
        Dim sAllFiles As String
        Dim sSendFiles As String
        Dim sRecodeFiles As String

        'Define filters
        sWavefiles = "*.wav;*.snd;*.au;*.aif;*.aifc;*.aiff;"
        sModelfiles = "*.dim;*.dis"
        sMidiFiles = "*.mid;*.rmi;*.midi"
        sMp3Files = "*.mpeg;*.mpg;*.m1v;*.mp2;*.mp3;*.mp4"
        sVideoFiles = "*.avi;*.wmv"
        sWmaFiles = "*.asf;*.wm;*.wma;*.wmv"
        sAllFiles = "*.*"

        sMSUFilter = "*.wav;*.mp3;*.wma;*.mp4" 'formats supportés par la version de base du MSU

        'Format supportés par le MSU pour la diffusions sur les élèves
        sSendFiles = "*.wav"

        ' sResult holds the accepted extension list that the open dialog's selection is checked
        ' against. In MSU mode only one filter group is offered. Otherwise a combined "all media"
        ' group comes first, followed by one group per media type and an all-files group.
        If bMSUFiles Then 'get only media supported by the original MSU for audio distribution
            sFilter = TRANSLATION.text(10521, "") & "(" & sMSUFilter & ")|" & sMSUFilter
            sDefFileName = sDefFileName & sMSUFilter
            sResult = sMSUFilter
        Else
            sAudioFiles = sWavefiles & ";" & sModelfiles & ";" & sMidiFiles & ";" & sMp3Files & ";" & sVideoFiles & ";" & sWmaFiles
            sFilter = _
             TRANSLATION.text(10607, "") & "|" & sAudioFiles & "|" & _
             TRANSLATION.text(10521, "") & " (" & sWavefiles & ")|" & sWavefiles & "|" & _
             TRANSLATION.text(10562, "") & " (" & sModelfiles & ")|" & sModelfiles & "|" & _
             TRANSLATION.text(10609, "") & " (" & sMidiFiles & ")|" & sMidiFiles & "|" & _
             TRANSLATION.text(10613, "") & " (" & sMp3Files & ")|" & sMp3Files & "|" & _
             TRANSLATION.text(10697, "") & " (" & sVideoFiles & ")|" & sVideoFiles & "|" & _
             TRANSLATION.text(10700, "") & " (" & sWmaFiles & ")|" & sWmaFiles & "|" & _
             TRANSLATION.text(10516, "") & " (" & sAllFiles & ")|" & sAllFiles
            sResult = sAudioFiles
            If bSaveFile = False Then sDefFileName = sDefFileName & sAudioFiles
        End If

        Dim bIsOk As Boolean
        Dim sFileName As String
        Dim ofd As System.Windows.Forms.OpenFileDialog
        Dim sfd As System.Windows.Forms.SaveFileDialog

        SetStatusBarText("", False)
        Dim eFilebrowserresults As System.Windows.Forms.DialogResult = System.Windows.Forms.DialogResult.None

        ' The loop repeats while an opened file has an unaccepted extension. Save mode never fails
        ' this check, and neither does a cancel.
        Do Until bIsOk = True
            bIsOk = True

            'Provides dialog box to retrieve filename

            If bSaveFile Then
                'Save dialog
                sfd = New System.Windows.Forms.SaveFileDialog
                With sfd
                    ' Save mode offers only .wav files and needs no existing file, just an
                    ' existing path.
                    .FileName = Nothing
                    .Title = TRANSLATION.text(10649, "")
                    .Filter = sSendFiles & "|" & sSendFiles
                    .InitialDirectory = sDirectory
                    .CheckPathExists = True
                    .ValidateNames = True
                    eFilebrowserresults = .ShowDialog(Me)   ' display window and get results 

                    sFileName = .FileName
                End With
            Else
                'Open dialog
                ofd = New System.Windows.Forms.OpenFileDialog
                With ofd
                    .FileName = Nothing
                    .Title = TRANSLATION.text(10664, "")
                    .Filter = sFilter
                    .InitialDirectory = sDirectory
                    .CheckPathExists = True
                    .CheckFileExists = True
                    .ValidateNames = True
                    eFilebrowserresults = .ShowDialog(Me)  'display window and get results 
                    sFileName = .FileName

                    'If File Selection is cancelled, or garbage is selected cancel out. (VBNet borks on a .dim file for some reason.
                    If eFilebrowserresults = System.Windows.Forms.DialogResult.Cancel Then
                        sFileName = Nothing
                    Else
                        'Check to make sure we only have a valid media files selected.
                        If InStr(UCase(sResult), UCase(sFileName.Substring(sFileName.Length - 3, 3))) = 0 Then
                            ' The check is a case-insensitive search for the file's last three
                            ' characters anywhere in sResult. "song.mp3" passes because "MP3"
                            ' appears there, and "x.aiff" passes because "IFF" is found inside
                            ' "*.AIFF". A ".txt" file chosen through the all-files filter fails,
                            ' and the dialog opens again.
                            bIsOk = False
                        End If
                    End If
                End With ' ofd
            End If

            'Cancel button was pressed ...terminate loop
            If eFilebrowserresults = System.Windows.Forms.DialogResult.Cancel Then
                ' Setting the function's return value here, and not with Return, lets the loop and
                ' the logging after it still run. A rejected name set on an earlier pass is
                ' overwritten by the next pass.
                GetMediaFileName = Nothing
                bCanceled = True
            Else
                'OK button was pressed (Mono's dialogs give "/": the callers take the name apart at "\")
                GetMediaFileName = Replace(sFileName, "/", "\")
            End If


        Loop

        ofd = Nothing
        sfd = Nothing

        ' The outcome is logged either way: a cancel, or the final path.
        If bCanceled Then
            APPLOG.WriteLine("User canceled file selection")
        Else
            APPLOG.WriteLine("User selected file: " & GetMediaFileName)
        End If

    End Function

    ''' <summary>
    ''' save the pair name in label that is used to repopulate the pair name when user classroom layout is viewed in live lab mode.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub savePairNameToTheTag()
        ' Takes a snapshot of each pair label's current Text in its Tag, from index 0 to Count-1.
        ' When the label collection is empty, the loop does not run.
        Dim i As Short
        For i = 0 To CShort(lblStudentPair.Count - 1)
            lblStudentPair(i).Tag = lblStudentPair(i).Text
        Next i
    End Sub

#End Region


#Region "picClassroom"

#End Region
End Class
