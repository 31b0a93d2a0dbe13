Option Strict Off
Option Explicit On
Imports CommunicationPlatform

''' <summary>
''' The PC-student screen jobs of the classroom window that the screen menus (frmScreenMenu for
''' the classroom, frmScreenMenuSession for one session) and the seat clicks call: viewing one
''' student's screen (monitor view, mode 6), stepping through a session's screens (autoscan),
''' showing a model student's screen to the others (model view, modes 7/8), the teacher's screen
''' to the students (StartScreenToStudents) and locking the student PCs. Session 99 stands for the
''' whole classroom, as in the collections these jobs share.
''' </summary>
Partial Friend Class frmDigiLab

    ''' <summary>
    ''' Seconds that autoscan shows each student's screen.
    ''' </summary>
    Private Const AUTOSCAN_STEP_SECONDS As Integer = 10

    Public ReadOnly Property AutoScanON() As Boolean
        Get
            Return tmrAutoscan IsNot Nothing AndAlso tmrAutoscan.Enabled
        End Get
    End Property

    Public ReadOnly Property MonitorViewON() As Boolean
        Get
            Return studMonitor IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property ModelViewON() As Boolean
        Get
            SyncLock syncModelView
                Return colModelView.Count > 0
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property ClassroomModelViewON() As Boolean
        Get
            SyncLock syncModelView
                Return colModelView.ContainsKey(99)
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property SessionPCsLocked(ByVal iSession As Integer) As Boolean
        Get
            SyncLock syncLockedSessions
                Return listLockedSessions.Contains(99) OrElse listLockedSessions.Contains(iSession)
            End SyncLock
        End Get
    End Property

    Private Shared Function InScreenSession(ByVal student As clsStudent, ByVal iSession As Integer) As Boolean
        Return iSession = 99 OrElse student.lSessionID = iSession
    End Function

#Region "Monitor view"

    Public Sub StartMonitorView(ByVal student As clsStudent)
        StopMonitorView()
        SyncLock syncScreenView
            studMonitor = student
            frmScreenView = New ScreenTransferWindow
            frmScreenView.Text = student.sStudentName
        End SyncLock
        Log("Monitor view of " & student.sStudentName)
        frmScreenView.Show(Me)
        UpdateScreenMenuButtonStates()
        RefreshStudentIcons(-1)
    End Sub

    Public Sub StopMonitorView()
        EndMonitorView(False)
    End Sub

    Private Sub EndMonitorView(ByVal bWindowClosed As Boolean)
        Dim wnd As ScreenTransferWindow
        SyncLock syncScreenView
            wnd = frmScreenView
            frmScreenView = Nothing
            studMonitor = Nothing
        End SyncLock
        If Not bWindowClosed AndAlso wnd IsNot Nothing AndAlso Not wnd.IsDisposed Then wnd.Close()
        UpdateScreenMenuButtonStates()
        RefreshStudentIcons(-1)
    End Sub

    Private Sub frmScreenView_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles frmScreenView.FormClosed
        EndMonitorView(True)
    End Sub

#End Region

#Region "Autoscan"

    Public Sub StartAutoscan(ByVal iSession As Integer)
        StopAutoscan(False)
        iAutoscanSession = iSession
        iAutoscanStudent = -1
        frmAutoscanView = New ScreenTransferWindow
        tmrAutoscan = New System.Windows.Forms.Timer
        tmrAutoscan.Interval = AUTOSCAN_STEP_SECONDS * 1000
        NextAutoscanStudent()
        frmAutoscanView.Show(Me)
        tmrAutoscan.Enabled = True
        UpdateScreenMenuButtonStates()
    End Sub

    ''' <summary>
    ''' bWindowClosed: the view window is already closing, so it is not closed again.
    ''' </summary>
    Public Sub StopAutoscan(ByVal bWindowClosed As Boolean)
        Dim wnd As ScreenTransferWindow
        If tmrAutoscan IsNot Nothing Then tmrAutoscan.Enabled = False
        SyncLock syncAutoscan
            studAutoscan = Nothing
            wnd = frmAutoscanView
            frmAutoscanView = Nothing
        End SyncLock
        If Not bWindowClosed AndAlso wnd IsNot Nothing AndAlso Not wnd.IsDisposed Then wnd.Close()
        UpdateScreenMenuButtonStates()
        RefreshStudentIcons(-1)
    End Sub

    ''' <summary>
    ''' Moves the autoscan view to the next PC student of the scanned session, in seat order.
    ''' </summary>
    Private Sub NextAutoscanStudent()
        Dim i As Integer
        Dim n As Integer = GROUP.cGroupMembers.Count
        Dim student As clsStudent
        For i = 1 To n
            student = GROUP.cGroupMembers.Item(CStr((iAutoscanStudent + i + n) Mod n))
            If student.IsPCStudent AndAlso InScreenSession(student, iAutoscanSession) Then
                iAutoscanStudent = student.lStudentID
                SyncLock syncAutoscan
                    studAutoscan = student
                End SyncLock
                If frmAutoscanView IsNot Nothing Then frmAutoscanView.Text = student.sStudentName
                RefreshStudentIcons(-1)
                Exit Sub
            End If
        Next i
    End Sub

    Private Sub tmrAutoscan_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAutoscan.Tick
        NextAutoscanStudent()
    End Sub

    Private Sub frmAutoscanView_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles frmAutoscanView.FormClosed
        StopAutoscan(True)
    End Sub

#End Region

#Region "Model view and screen to students"

    ''' <summary>
    ''' Shows the model student's screen to the PC students of iSession (99: the classroom).
    ''' </summary>
    Public Sub StartModelView(ByVal student As clsStudent, ByVal iSession As Integer)
        Dim entry As New ModelViewEntry
        StopModelView(iSession)
        entry.Student = student
        entry.MulticastAddr = GetNextMulticastAddress()
        entry.Wnd = New ScreenTransferWindow
        entry.Wnd.Text = student.sStudentName
        SyncLock syncModelView
            colModelView(iSession) = entry
        End SyncLock
        entry.Wnd.Show(Me)
        For Each item As clsStudent In GROUP.cGroupMembers
            If item.lStudentID <> student.lStudentID AndAlso InScreenSession(item, iSession) Then
                ContinueModelView(item)
            End If
        Next item
        m_lMode = 0
        UpdateScreenMenuButtonStates()
        RefreshStudentIcons(-1)
    End Sub

    Public Sub StopModelView(ByVal iSession As Integer)
        Dim entry As ModelViewEntry = Nothing
        SyncLock syncModelView
            If colModelView.TryGetValue(iSession, entry) Then colModelView.Remove(iSession)
        End SyncLock
        If entry IsNot Nothing AndAlso entry.Wnd IsNot Nothing AndAlso Not entry.Wnd.IsDisposed Then entry.Wnd.Close()
        UpdateScreenMenuButtonStates()
        RefreshStudentIcons(-1)
    End Sub

    Private Sub ReceiveScreen(ByVal student As clsStudent, ByVal sMulticastAddr As String)
        Try
            student.PCStudent.callback.StartScreenReceiving(sMulticastAddr, student.PCStudent.my_ip, 0, UI.ScreenProperties)
        Catch ex As System.Exception
            Log("StartScreenReceiving failed for: " & student.sStudentName)
        End Try
    End Sub

    ''' <summary>
    ''' A PC student that (re)connects joins the model view running for its session.
    ''' </summary>
    Public Sub ContinueModelView(ByVal student As clsStudent)
        Dim entry As ModelViewEntry = Nothing
        If Not student.IsPCStudent OrElse student.PCStudent Is Nothing Then Exit Sub
        SyncLock syncModelView
            If Not colModelView.TryGetValue(student.lSessionID, entry) Then colModelView.TryGetValue(99, entry)
        End SyncLock
        If entry IsNot Nothing AndAlso entry.Student.lStudentID <> student.lStudentID Then ReceiveScreen(student, entry.MulticastAddr)
    End Sub

    Public Sub ContinueScreenToStudents(ByVal student As clsStudent)
        Dim sAddr As String = Nothing
        If Not student.IsPCStudent OrElse student.PCStudent Is Nothing Then Exit Sub
        SyncLock syncScreenToStudents
            If Not colScreenServer.TryGetValue(student.lSessionID, sAddr) Then colScreenServer.TryGetValue(99, sAddr)
        End SyncLock
        If sAddr IsNot Nothing Then ReceiveScreen(student, sAddr)
    End Sub

    Public Sub StopScreenToStudents(ByVal iSession As Integer)
        SyncLock syncScreenToStudents
            colScreenServer.Remove(iSession)
            If colScreenServer.Count = 0 Then screenServer = Nothing
            UI.bScreenToStudentsActive = colScreenServer.Count > 0
        End SyncLock
        UpdateScreenMenuButtonStates()
        RefreshStudentIcons(-1)
    End Sub

#End Region

#Region "Lock student PCs"

    Public Sub LockStudentPCsToggle(ByVal bLock As Boolean, ByVal iSession As Integer)
        SyncLock syncLockedSessions
            If bLock Then
                If Not listLockedSessions.Contains(iSession) Then listLockedSessions.Add(iSession)
            Else
                listLockedSessions.Remove(iSession)
            End If
        End SyncLock
        For Each item As clsStudent In GROUP.cGroupMembers
            If item.IsPCStudent AndAlso InScreenSession(item, iSession) Then ContinueLockStudentPC(item)
        Next item
        UpdateScreenMenuButtonStates()
        RefreshStudentIcons(-1)
    End Sub

    ''' <summary>
    ''' Tells a PC student whether its session is locked (also after it reconnects).
    ''' </summary>
    Public Sub ContinueLockStudentPC(ByVal student As clsStudent)
        If Not student.IsPCStudent OrElse student.PCStudent Is Nothing Then Exit Sub
        Log("PC of " & student.sStudentName & IIf(SessionPCsLocked(student.lSessionID), " locked", " unlocked"))
    End Sub

#End Region

    ''' <summary>
    ''' Ends every screen job of iSession (99: all of them).
    ''' </summary>
    Public Sub StopScreenActivities(ByVal iSession As Integer)
        Dim keys As List(Of Integer)
        SyncLock syncScreenToStudents
            keys = New List(Of Integer)(colScreenServer.Keys)
        End SyncLock
        For Each k As Integer In keys
            If iSession = 99 OrElse k = iSession Then StopScreenToStudents(k)
        Next k
        SyncLock syncModelView
            keys = New List(Of Integer)(colModelView.Keys)
        End SyncLock
        For Each k As Integer In keys
            If iSession = 99 OrElse k = iSession Then StopModelView(k)
        Next k
        If AutoScanON AndAlso (iSession = 99 OrElse iAutoscanSession = iSession) Then StopAutoscan(False)
        If MonitorViewON AndAlso InScreenSession(studMonitor, iSession) Then StopMonitorView()
        SyncLock syncLockedSessions
            If iSession = 99 Then listLockedSessions.Clear() Else listLockedSessions.Remove(iSession)
        End SyncLock
        UpdateScreenMenuButtonStates()
    End Sub

    ''' <summary>
    ''' Ends the screen jobs that show this student's screen (it left or disconnected).
    ''' </summary>
    Public Sub StopScreenActivities(ByVal student As clsStudent)
        Dim keys As New List(Of Integer)
        If student Is Nothing Then Exit Sub
        If studMonitor IsNot Nothing AndAlso studMonitor.lStudentID = student.lStudentID Then StopMonitorView()
        If studAutoscan IsNot Nothing AndAlso studAutoscan.lStudentID = student.lStudentID Then NextAutoscanStudent()
        SyncLock syncModelView
            For Each entry As KeyValuePair(Of Integer, ModelViewEntry) In colModelView
                If entry.Value.Student.lStudentID = student.lStudentID Then keys.Add(entry.Key)
            Next
        End SyncLock
        For Each k As Integer In keys
            StopModelView(k)
        Next k
    End Sub

#Region "Screen menu buttons"

    Public Sub UpdateScreenMenuButtonStates()
        UpdateClassroomScreenMenuButtonStates()
        UpdateSessionScreenMenuButtonStates()
    End Sub

    ''' <summary>
    ''' Sets a toggle button of a screen menu, found by name so that the classroom menu and the
    ''' session menu, which share the button names, are served alike.
    ''' </summary>
    Private Shared Sub SetScreenMenuButton(ByVal menu As Form, ByVal sName As String, ByVal bDown As Boolean, ByVal bEnabled As Boolean)
        For Each c As Control In menu.Controls.Find(sName, True)
            If TypeOf c Is Lab100PicButton Then
                CType(c, Lab100PicButton).ButtonState = bDown
                c.Enabled = bEnabled
            End If
        Next c
    End Sub

    Private Sub SetScreenMenuButtons(ByVal menu As Form, ByVal iSession As Integer)
        Dim bModel As Boolean
        Dim bScreen As Boolean
        If menu Is Nothing OrElse menu.IsDisposed Then Exit Sub
        SyncLock syncModelView
            bModel = colModelView.ContainsKey(iSession)
        End SyncLock
        SyncLock syncScreenToStudents
            bScreen = colScreenServer.ContainsKey(iSession)
        End SyncLock
        SetScreenMenuButton(menu, "picbtnScreenToStudents", bScreen, Not bModel And Not ThumbnailsOn)
        SetScreenMenuButton(menu, "picbtnModelStudent", bModel Or m_lMode = 7 Or m_lMode = 8, Not bScreen And Not ThumbnailsOn)
        SetScreenMenuButton(menu, "picbtnThumbnails", ThumbnailsOn, Not bScreen And Not bModel)
        SetScreenMenuButton(menu, "picbtnAutoscan", AutoScanON, True)
        SetScreenMenuButton(menu, "picbtnViewStudent", MonitorViewON Or m_lMode = 6, True)
        SetScreenMenuButton(menu, "picbtnLockStudents", SessionPCsLocked(iSession), True)
    End Sub

    Public Sub UpdateClassroomScreenMenuButtonStates()
        SetScreenMenuButtons(scrMenu, 99)
    End Sub

    Public Sub UpdateSessionScreenMenuButtonStates()
        For Each f As Form In My.Application.OpenForms
            If TypeOf f Is frmScreenMenuSession Then SetScreenMenuButtons(f, frmScreenMenuSession.Session)
        Next f
    End Sub

#End Region

#Region "Naming and grouping of seats"

    ''' <summary>
    ''' Opens the name box over the seat's name label; KeyUp and Leave of txtStudentName store the
    ''' name (UpdateStudentName).
    ''' </summary>
    Private Sub StartStudentNaming(ByVal lStudentIndex As Integer, ByVal student As clsStudent)
        Dim lbl As Label = lblStudentName.Item(CShort(lStudentIndex))
        With txtStudentName
            .Parent = lbl.Parent
            .Bounds = lbl.Bounds
            .Text = student.sStudentName
            .Visible = True
            .BringToFront()
            .Focus()
            .SelectAll()
        End With
    End Sub

    ''' <summary>
    ''' A group holds the seats of one MSU only: True when no seat of the active session in group
    ''' lGroupID sits on another device than lDeviceID.
    ''' </summary>
    Private Function IsTheSameMSU(ByVal lGroupID As Integer, ByVal lDeviceID As Integer) As Boolean
        For Each oStud As clsStudent In GROUP.cGroupMembers
            If oStud.lSessionID = UI.ActiveSession.lSessionID AndAlso oStud.lPairID = lGroupID AndAlso oStud.DeviceID <> lDeviceID Then
                Return False
            End If
        Next oStud
        Return True
    End Function

    ''' <summary>
    ''' Marks the seat with its group number; True when the group has reached the group size set
    ''' in the active method window, so the next seat starts a new group.
    ''' </summary>
    Private Function ShowGroupedStudents(ByVal lStudentID As Integer) As Boolean
        Dim student As clsStudent = GROUP.cGroupMembers.Item(CStr(lStudentID))
        Dim lCount As Integer
        For Each oStud As clsStudent In GROUP.cGroupMembers
            If oStud.lSessionID = student.lSessionID AndAlso oStud.lPairID = student.lPairID Then lCount += 1
        Next oStud
        With lblStudentPair.Item(CShort(lStudentID))
            .ForeColor = ColorTranslator.FromOle(RGB(255, 0, 128))
            .Visible = True
        End With
        WriteShortName(CStr(student.lPairID), lblStudentPair.Item(CShort(lStudentID)))
        Me.picClassroom.Refresh()
        Return lCount >= Val(UI.ActiveMethodForm.txtGroupSize.Text)
    End Function

#End Region

    ''' <summary>
    ''' Called by modSystemManager.smGetVersions as each unit reports its version.
    ''' </summary>
    Public Sub UpdateVersionTexts()
        SetStatusBarText("SM " & SYSMAN.AppVersion & "  CU " & CU.AppVersion & "  MSU " & MSU.AppVersion)
    End Sub

End Class
