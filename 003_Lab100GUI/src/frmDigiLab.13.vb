' Routes this form's window messages to the lab program's handlers and lets the window be dragged
' by its border images. WndProc decodes WParam with WP_PANEL and WP_DEVICE into a panel and
' device. It turns these into a student with GetStudentByPortID, then passes LParam to a
' per-student, per-recorder, per-MSU or session handler. Device-change messages go to
' OnDeviceChange and then DriveMediaChanged, which tell the method forms about the audio CD.
' Mouse-down on a border sets m_bMovingWindows and the grab offset, mouse-move calls
' MoveAllWindows, and mouse-up clears the flag.
Imports System.Runtime.InteropServices

Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form

    'Variables for form-border moving


    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
    Protected Overrides Sub WndProc(ByRef eventArgs As Message)

        'ensure it runs on UI thread
        If Me.InvokeRequired Then
            ' BeginInvoke only queues the call, so this thread returns at once and the same
            ' message is handled later on the UI thread. The Exit Sub keeps the message from being
            ' processed twice and keeps MyBase.WndProc from running on the wrong thread.
            Dim args() As Object = {eventArgs}
            BeginInvoke(New WndProc_Delegate(AddressOf WndProc), args)
            Exit Sub
        End If

        ' Shared by the cases below, which all decode WParam into these two values before looking
        ' up a student.
        Dim lhMod As Integer, lDev As Integer

        ' A device-change message is not consumed here; it still reaches MyBase.WndProc at the
        ' end.
        If eventArgs.Msg = WM_DEVICECHANGE Then
            OnDeviceChange(eventArgs)
        End If

        ' Only messages numbered above 1025 reach the Select; every other message goes straight to
        ' the base handler.
        If eventArgs.Msg > 1025 Then
            Select Case eventArgs.Msg
                ' In this and the other per-student cases, an unknown port exits the whole Sub, so
                ' the message never reaches MyBase.WndProc.
                Case 32769
                    'system key on-off
                    lhMod = WP_PANEL(eventArgs.WParam)
                    lDev = WP_DEVICE(eventArgs.WParam)
                    Dim tStud As clsStudent = GetStudentByPortID(lhMod, lDev)
                    If tStud Is Nothing Then Exit Sub

                    ' While login mode is on, an absent student's key press only marks the student
                    ' present, neutral and not calling. It returns before the operational-mode
                    ' branch, so that press never sets a teacher call.
                    If UI.bStudentLogin And tStud.Absent Then
                        'Student login sets but does not change Operational mode
                        tStud.Absent = False
                        tStud.lStudentState = eStudState.ssNeutral
                        tStud.bTeacherCall = False
                        UpdateMainButtons()
                        RefreshStudentIcons(-1)
                        frmGrade.refreshStudents(frmGrade.Session, -1)
                        Exit Sub
                    Else
                        'Operational mode change
                        If eventArgs.LParam = 1 Then    'AKA S_OFF
                            ' Only an LParam of exactly 1 raises the teacher call; any other value
                            ' clears it.
                            tStud.bTeacherCall = True
                        Else
                            tStud.bTeacherCall = False
                        End If

                        ' The recorder control window is refreshed only when it is shown; the icon
                        ' refresh always runs.
                        If UI.bStudRecWindowVisible Then frmStudRecControls.UpdateTeacherCallControls()
                        RefreshStudentIcons(-1)
                    End If
                Case 32770, 32771
                    'model 100 UAP error
                    lhMod = WP_PANEL(eventArgs.WParam)
                    lDev = WP_DEVICE(eventArgs.WParam)
                    Dim tStud As clsStudent = GetStudentByPortID(lhMod, lDev)
                    If tStud Is Nothing Then Exit Sub

                    ' Both message numbers go to the same handler, keyed by student ID, with
                    ' LParam as the error value.
                    ehUAPEntry(tStud.lStudentID, eventArgs.LParam)
                    RefreshStudentIcons(-1)
                Case 32774
                    'master tape count
                    ehBMTapeCount(eventArgs.WParam, eventArgs.LParam)
                Case 32777
                    'Student desk tape count
                    lhMod = WP_PANEL(eventArgs.WParam)
                    lDev = WP_DEVICE(eventArgs.WParam)
                    Dim tStud As clsStudent = GetStudentByPortID(lhMod, lDev)
                    If tStud Is Nothing Then Exit Sub

                    ehStudentTapeCount(tStud.lStudentID, eventArgs.LParam)

                Case 32778
                    ehSessionTapeCount(eventArgs.WParam, eventArgs.LParam)
                Case 32779
                    ' WParam, as a decimal string, is the key of a source control window in
                    ' UI.cSourceControlWindows. KeyExistsInCollection guards the indexer so a
                    ' missing key does not throw, and it leaves an error code in m_lErrCode.
                    APPLOG.WriteLine("<- MessageHook event rised: MSU_STOP " & CInt(eventArgs.WParam))
                    'MSU found stop in front of an SS3 command
                    If KeyExistsInCollection(CStr(CInt(eventArgs.WParam)), UI.cSourceControlWindows, m_lErrCode) Then
                        'found source stop control window - raise a recorder stop press event
                        UI.cSourceControlWindows(CStr(CInt(eventArgs.WParam))).RecorderEventHandler(eventArgs.LParam) 'pass the source type argument
                    End If

                Case 32776
                    'student control keys pressed via student or teacher desk
                    If UI.lOperMode <> 0 Then
                        lhMod = WP_PANEL(eventArgs.WParam)
                        lDev = WP_DEVICE(eventArgs.WParam)
                        Dim tStud As clsStudent = GetStudentByPortID(lhMod, lDev)
                        If tStud Is Nothing Then Exit Sub

                        ehStudentRecorderPress(tStud.lStudentID, eventArgs.LParam)
                    End If

                Case 32775
                    'Student user pressed the Bookmark
                    lhMod = WP_PANEL(eventArgs.WParam)
                    lDev = WP_DEVICE(eventArgs.WParam)
                    Dim tStud As clsStudent = GetStudentByPortID(lhMod, lDev)
                    If tStud Is Nothing Then Exit Sub

                    With tStud
                        ' LParam carries an on/off flag above the bookmark number. Below 256 it is
                        ' set with True. From 256 up, 256 is taken off and False is passed, so 3
                        ' gives SetBookmark(3, True) and 259 gives SetBookmark(3, False).
                        If eventArgs.LParam.ToInt32() < 256 Then
                            .SetBookmark(eventArgs.LParam, True)
                        Else
                            .SetBookmark(eventArgs.LParam - 256, False)
                        End If
                    End With

                    If UI.bStudRecWindowVisible Then
                        ' The bookmark window gets the raw LParam, for example 259, not the
                        ' reduced bookmark number.
                        frmStudRecControls.UpdateBookMark(eventArgs.LParam)
                    End If
                Case 32780
                    m_lRetVal = smCallFront(eventArgs.WParam, eventArgs.LParam) 'perform play media if the message is for webcourse
                    ' A nonzero return opens the DLL error window, naming the call and both
                    ' message arguments.
                    If m_lRetVal <> 0 Then ShowDLLErrorWindow(ERR_FUNC & "smCallFront(" & _
                                                              CInt(eventArgs.WParam) & "," & CInt(eventArgs.LParam) & ")" & _
                                                              ERR_CANNOT_CONTINUE, False, "")
                Case 32781
                    ehSessionTapeCountMax(eventArgs.WParam, eventArgs.LParam)
                Case 32787
                    lhMod = WP_PANEL(eventArgs.WParam)
                    lDev = WP_DEVICE(eventArgs.WParam)
                    Dim tStud As clsStudent = GetStudentByPortID(lhMod, lDev)
                    If tStud Is Nothing Then Exit Sub

                    ehUAPTapeCountMax(tStud.lStudentID, eventArgs.LParam)
                Case 32773 'UAP entry report from the system
                    ' Reports with a smaller LParam are dropped. Note that smSTSNewUAP takes the
                    ' device before the panel, the reverse of GetStudentByPortID.
                    If eventArgs.LParam.ToInt32() >= 858796085 Then
                        'report from MST only
                        smSTSNewUAP(WP_DEVICE(eventArgs.WParam), WP_PANEL(eventArgs.WParam), 1)
                    End If
                Case 32814
                    ' The eight messages 32814 to 32821 pass Msg minus 32814 as the second
                    ' argument, 0 to 7.
                    ehMSUErrors(eventArgs.WParam, 0)
                Case 32815
                    ehMSUErrors(eventArgs.WParam, 1)
                Case 32816
                    ehMSUErrors(eventArgs.WParam, 2)
                Case 32817
                    ehMSUErrors(eventArgs.WParam, 3)
                Case 32818
                    ehMSUErrors(eventArgs.WParam, 4)
                Case 32819
                    ehMSUErrors(eventArgs.WParam, 5)
                Case 32820
                    ehMSUErrors(eventArgs.WParam, 6)
                Case 32821
                    ehMSUErrors(eventArgs.WParam, 7)
                ' Three blocks of eight messages share one index each: index = (Msg - 32822) Mod
                ' 8, so 32830 and 32838 also give 0 and 32845 gives 7. Msg itself is passed as
                ' well, so CheckPortsList can tell the blocks apart.
                Case 32822, 32830, 32838
                    'convert event from 1_on to 1_off format - preserves order
                    CheckPortsList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 0)
                    ' Each port-list update is followed by a full icon refresh.
                    RefreshStudentIcons(-1)
                Case 32823, 32831, 32839
                    CheckPortsList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 1)
                    RefreshStudentIcons(-1)
                Case 32824, 32832, 32840
                    CheckPortsList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 2)
                    RefreshStudentIcons(-1)
                Case 32825, 32833, 32841
                    CheckPortsList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 3)
                    RefreshStudentIcons(-1)
                Case 32826, 32834, 32842
                    CheckPortsList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 4)
                    RefreshStudentIcons(-1)
                Case 32827, 32835, 32843
                    CheckPortsList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 5)
                    RefreshStudentIcons(-1)
                Case 32828, 32836, 32844
                    CheckPortsList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 6)
                    RefreshStudentIcons(-1)
                Case 32829, 32837, 32845
                    CheckPortsList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 7)
                    RefreshStudentIcons(-1)
                ' Two blocks of eight use index = (Msg - 32798) Mod 8, for example 32807 gives 1.
                ' Unlike CheckPortsList above, no icon refresh follows.
                Case 32798, 32806
                    'convert event from 1_on to 1_off format - preserves order
                    CheckPortSAList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 0)
                Case 32799, 32807
                    CheckPortSAList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 1)
                Case 32800, 32808
                    CheckPortSAList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 2)
                Case 32801, 32809
                    CheckPortSAList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 3)
                Case 32802, 32810
                    CheckPortSAList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 4)
                Case 32803, 32811
                    CheckPortSAList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 5)
                Case 32804, 32812
                    CheckPortSAList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 6)
                Case 32805, 32813
                    CheckPortSAList(eventArgs.LParam, eventArgs.WParam, eventArgs.Msg, 7)
                Case 32790
                    'rised if Elice was not removed
                    If MSU.Exists Then
                        ' WParam is kept as the Elice connection time and LParam as the power-on
                        ' time, only if MSU exists.
                        MSU.lEliceConnectedTime = eventArgs.WParam
                        MSU.lPowerOnTime = eventArgs.LParam
                        ' With the usage window open the timers are shown there; otherwise both
                        ' values are logged with translated labels, power-on time first.
                        If UI.bSystemUsageWindowVisible Then
                            fSystemUsage.UpdateMSUTimers()
                        Else
                            APPLOG.WriteLine(TRANSLATION.text(10740, "") & Space(5) & MSU.lPowerOnTime & " " & TRANSLATION.text(10741, ""))
                            APPLOG.WriteLine(TRANSLATION.text(10742, "") & Space(5) & MSU.lEliceConnectedTime & " " & TRANSLATION.text(10741, ""))
                        End If
                    End If
                Case 32791
                    ' Same as the previous case for MSU2; the next two cases do the same for MSU3
                    ' and MSU4.
                    If MSU2.Exists Then
                        'rised if Elice was not removed
                        MSU2.lEliceConnectedTime = eventArgs.WParam
                        MSU2.lPowerOnTime = eventArgs.LParam

                        If UI.bSystemUsageWindowVisible Then
                            fSystemUsage.UpdateMSUTimers()
                        Else
                            APPLOG.WriteLine(TRANSLATION.text(10740, "") & Space(5) & MSU2.lPowerOnTime & " " & TRANSLATION.text(10741, ""))
                            APPLOG.WriteLine(TRANSLATION.text(10742, "") & Space(5) & MSU2.lEliceConnectedTime & " " & TRANSLATION.text(10741, ""))
                        End If
                    End If
                Case 32792
                    If MSU3.Exists Then
                        'rised if Elice was not removed
                        MSU3.lEliceConnectedTime = eventArgs.WParam
                        MSU3.lPowerOnTime = eventArgs.LParam

                        If UI.bSystemUsageWindowVisible Then
                            fSystemUsage.UpdateMSUTimers()
                        Else
                            APPLOG.WriteLine(TRANSLATION.text(10740, "") & Space(5) & MSU3.lPowerOnTime & " " & TRANSLATION.text(10741, ""))
                            APPLOG.WriteLine(TRANSLATION.text(10742, "") & Space(5) & MSU3.lEliceConnectedTime & " " & TRANSLATION.text(10741, ""))
                        End If
                    End If

                Case 32793
                    If MSU4.Exists Then
                        'rised if Elice was not removed
                        MSU4.lEliceConnectedTime = eventArgs.WParam
                        MSU4.lPowerOnTime = eventArgs.LParam

                        If UI.bSystemUsageWindowVisible Then
                            fSystemUsage.UpdateMSUTimers()
                        Else
                            APPLOG.WriteLine(TRANSLATION.text(10740, "") & Space(5) & MSU4.lPowerOnTime & " " & TRANSLATION.text(10741, ""))
                            APPLOG.WriteLine(TRANSLATION.text(10742, "") & Space(5) & MSU4.lEliceConnectedTime & " " & TRANSLATION.text(10741, ""))
                        End If
                    End If
                ' These four message numbers are accepted but do nothing beyond reaching
                ' MyBase.WndProc.
                Case 32794
                    Exit Select
                Case 32795
                    Exit Select
                Case 32796
                    Exit Select
                Case 32797
                    Exit Select
                Case 32846
                    'MSU syncing is done
                    l_msus_num -= 1
                    APPLOG.WriteLine("<- smSync back:" & CInt(eventArgs.WParam))

                    ' WParam 0 to 3 clears that unit's in-progress flag; any other value clears
                    ' none, but the count above has already been decremented.
                    Select Case eventArgs.WParam
                        Case 0
                            MSU_1_sync_progress = False
                        Case 1
                            MSU_2_sync_progress = False
                        Case 2
                            MSU_3_sync_progress = False
                        Case 3
                            MSU_4_sync_progress = False
                    End Select

                    ' The form stays disabled until all four flags are clear. For example, with
                    ' units 0 and 2 syncing, the reply for 0 leaves it disabled and the reply for
                    ' 2 re-enables it. The wait window is closed only if it was marked as open.
                    If Not (MSU_1_sync_progress Or MSU_2_sync_progress Or _
                            MSU_3_sync_progress Or MSU_4_sync_progress) Then
                        If l_msus_sync_window = True Then
                            fSyncWait.Close()
                            l_msus_sync_window = False
                        End If

                        Me.Enabled = True
                    End If
            End Select
        End If

        ' Every message ends here unless a per-student lookup failed or the login branch exited
        ' early.
        MyBase.WndProc(eventArgs)
    End Sub

    ''' <summary>
    ''' Turns an arrival or removal-complete notification into a drive name and passes it to
    ''' DriveMediaChanged. The device type field read at offset 4 of the header decides whether the
    ''' volume structure is read. Any exception is written to the log and the message is not passed
    ''' on.
    ''' </summary>
    Friend Sub OnDeviceChange(m As System.Windows.Forms.Message)

        Dim vol As DEV_BROADCAST_VOLUME

        Dim i As Integer, sDriveName As String

        Try
            If (m.WParam.ToInt32() = DBT_DEVICEARRIVAL Or m.WParam.ToInt32() = DBT_DEVICEREMOVECOMPLETE) Then
                ' Strike a match.  
                Dim dbv As Integer ' Convert to broadcast object ' This is where you need to put your code based  
                ' The Int32 at byte offset 4 of the broadcast header is read before the full
                ' structure, because only type 2 may be read as a volume.
                dbv = Marshal.ReadInt32(m.LParam, 4)
                ' on the struct's dbch_devicetype value  
                If (dbv = 2) Then
                    vol = New DEV_BROADCAST_VOLUME()
                    vol = CType(Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_VOLUME)), DEV_BROADCAST_VOLUME)
                    For i = 0 To 20
                        ' Only a mask with exactly one bit set, at bits 0 to 20, gives a name. A
                        ' mask of 8 gives i = 3 and "D:\". A mask of 12, with two drives, matches
                        ' no power of 2 and leaves sDriveName Nothing.
                        If (Math.Pow(2, i) = vol.dbcv_unitmask) Then
                            sDriveName = Chr(65 + i) & ":\"
                            Exit For
                        End If
                    Next
                End If
                ' Non-volume devices and unmatched masks still reach DriveMediaChanged with a
                ' Nothing name, where the name comparison fails and nothing happens.
                If m.WParam.ToInt32() = DBT_DEVICEARRIVAL Then
                    DriveMediaChanged(sDriveName, True)
                End If
                If m.WParam.ToInt32() = DBT_DEVICEREMOVECOMPLETE Then
                    DriveMediaChanged(sDriveName, False)
                End If
            End If

        Catch ex As Exception

            WriteExceptionToLog(ex)

        End Try

    End Sub
    Private Sub DriveMediaChanged(ByVal sDriveName As String, ByVal bInsert As Boolean)

        Dim tMethod As frmTMethod = Nothing

        'Handles audio CD insertion and ejection

        'We must handle only the CD drive as the CD-ROM drives 
        'do generate WM_DEVICECHANGE messages when the ejection/insertion occurs
        'to make sure that no problems arise with the hard-drive insertion/removal
        If UI.AudioCDDrive Is Nothing Then Exit Sub
        ' The name must match exactly in the "X:\" form built by OnDeviceChange; any other drive
        ' is ignored.
        If Not UI.AudioCDDrive.Name.Equals(sDriveName) Then Exit Sub

        ' Every open method form is told, not only the active one.
        For Each tMethod In UI.cMethodForms
            tMethod.AudioCDChanged(bInsert)
        Next

    End Sub

    ''' <summary>
    ''' Left, right, bottom-left and top-right border images share the same mouse-down and mouse-up
    ''' handlers for dragging. Only left, right and bottom-left also forward mouse-move to
    ''' MoveAllWindows.
    ''' </summary>
    Private Sub imgBorderLeft_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgBorderLeft.MouseDown
        windowMove_MouseDown(eventSender, eventArgs)
    End Sub

    Private Sub imgBorderLeft_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgBorderLeft.MouseMove
        MoveAllWindows(eventSender, eventArgs)
    End Sub

    Private Sub imgBorderLeft_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgBorderLeft.MouseUp
        windowMove_MouseUp(sender, e)
    End Sub

    Private Sub imgBorderRight_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgBorderRight.MouseUp
        windowMove_MouseUp(sender, e)
    End Sub

    Private Sub imgBorderRight_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgBorderRight.MouseDown
        windowMove_MouseDown(eventSender, eventArgs)
    End Sub

    Private Sub imgBorderRight_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgBorderRight.MouseMove
        MoveAllWindows(eventSender, eventArgs) 'move either grade or main window
        ' The right border also sets the main-button highlight while the pointer moves over it.
        SetMainButtonHilit(imgBorderRight)
    End Sub
    Private Sub imgCornerBtmLeft_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerBtmLeft.MouseDown
        windowMove_MouseDown(eventSender, eventArgs)
    End Sub

    Private Sub imgCornerBtmLeft_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerBtmLeft.MouseMove
        MoveAllWindows(eventSender, eventArgs) 'move either grade or main window
    End Sub

    Private Sub imgCornerBtmLeft_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgCornerBtmLeft.MouseUp
        windowMove_MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' The bottom-right corner takes no part in dragging. It only removes highlights from the
    ''' active method form, and only when at least one session exists.
    ''' </summary>
    Private Sub imgCornerBtmRight_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerBtmRight.MouseMove
        If UI.cSessions.Count > 0 Then
            UI.ActiveMethodForm.UnhilitControls()
        End If
    End Sub
    Private Sub imgCornerUpRight_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerUpRight.MouseDown
        windowMove_MouseDown(eventSender, eventArgs)
    End Sub

    Private Sub imgCornerUpRight_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgCornerUpRight.MouseUp
        windowMove_MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' Records where in the clicked control the grab began, so later moves can keep that offset,
    ''' and turns the moving flag on. Only the left button starts a drag.
    ''' </summary>
    Private Sub windowMove_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            MOVE_OFFSET_X = eventArgs.X
            MOVE_OFFSET_Y = eventArgs.Y
            m_bMovingWindows = True
        End If
    End Sub

    ''' <summary>
    ''' Releasing any other button leaves the drag active; only a left-button release ends it.
    ''' </summary>
    Private Sub windowMove_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            m_bMovingWindows = False
        End If
    End Sub

End Class
