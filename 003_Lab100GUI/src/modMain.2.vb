' Holds the program-wide state: licence and mode flags, window-message constants, and one shared
' instance each of the user-interface, group, MSU, unit, translation, language, registry and
' recovery-log objects. Screen helpers find the monitor that holds a point, falling back to the
' primary screen, and then clamp to it, measure against it or store its bounds. Student helpers
' walk GROUP.cGroupMembers, most of them keeping only students that are both bConnected and
' Present, to count, look up or change their state, session and pair. Session ID 99 marks a
' student with no session: RemoveSessionMarksFromStudents writes it and GetFreeStudentsCount
' counts it. Most helpers read UI.ActiveSession or UI.cSessions, so those must be set up before
' they are called.
Option Strict Off
Option Explicit On
Partial Module modMain
	
	'. !!! File: modMain.BAS
	'.
	'. Purpose:  Provides general purpose functions
	
	Public PATH_APP As String = ""
	Public bPlannedShutdown As Boolean = False
	Public bBaseSystem As Boolean = False
	Public nMaxMSU As Integer = 0
	Public bSTSMode As Boolean = False
	Public bHybridMode As Boolean = False
	Public nMaxClients As Integer = 0
	Public nMaxClientsHybrid As Integer = 0
	Public nMaxClientsSTS As Integer = 0
	Public bExpires As Boolean = False
	''' <summary>
	''' Set to Now when the module is first loaded, so it holds the load time until other code
	''' assigns a real expiration date.
	''' </summary>
	Public dExpirationDate As Date = Now
	''' <summary>
	''' These message constants are Decimal; with Option Strict Off they convert implicitly wherever
	''' an integer message number is expected. LO0 to LO7 and HI0 to HI7 form one unbroken run from
	''' 32798 to 32813.
	''' </summary>
	Public Const WM_SM_BOOKMARK_PRESS As Decimal = 32775
	Public Const WM_SM_MSU_LIST_LO As Decimal = 32788
	Public Const WM_SM_MSU_LIST_HI As Decimal = 32789
	Public Const WM_SM_MSU_LIST_LO0 As Decimal = 32798
	Public Const WM_SM_MSU_LIST_LO1 As Decimal = 32799
	Public Const WM_SM_MSU_LIST_LO2 As Decimal = 32800
	Public Const WM_SM_MSU_LIST_LO3 As Decimal = 32801
	Public Const WM_SM_MSU_LIST_LO4 As Decimal = 32802
	Public Const WM_SM_MSU_LIST_LO5 As Decimal = 32803
	Public Const WM_SM_MSU_LIST_LO6 As Decimal = 32804
	Public Const WM_SM_MSU_LIST_LO7 As Decimal = 32805
	Public Const WM_SM_MSU_LIST_HI0 As Decimal = 32806
	Public Const WM_SM_MSU_LIST_HI1 As Decimal = 32807
	Public Const WM_SM_MSU_LIST_HI2 As Decimal = 32808
	Public Const WM_SM_MSU_LIST_HI3 As Decimal = 32809
	Public Const WM_SM_MSU_LIST_HI4 As Decimal = 32810
	Public Const WM_SM_MSU_LIST_HI5 As Decimal = 32811
	Public Const WM_SM_MSU_LIST_HI6 As Decimal = 32812
	Public Const WM_SM_MSU_LIST_HI7 As Decimal = 32813
	
	''' <summary>
	''' Each New here is created once, when the module is first used, and the instance is then
	''' shared by all code that refers to it.
	''' </summary>
	Public UI As New clsUserInterface
	Public GROUP As New clsGroup
	Public MSU As New clsMSU
	Public MSU2 As New clsMSU ' Support for second MSU
    Public MSU3 As New clsMSU ' Support for third MSU
    Public MSU4 As New clsMSU ' Support for fourth MSU

    Public CLASSROOMNAME As String = "Lab100"

    Public SYSMAN As New clsUnit 'only used for connection
    Public UAP As New clsUnit
    Public CU As New clsUnit
    Public CU2 As New clsUnit ' Support for second MSU
    Public CU3 As New clsUnit ' Support for third MSU
    Public CU4 As New clsUnit ' Support for fourth MSU
	Public TRANSLATION As New clsTranslation
	Public LANGUAGE As New clsLanguage
	Public REGISTRY_HANDLER As New clsRegistryHandler
	Public RECOVERY_LOG As New clsRecoveryLog
	''' <summary>
	''' Declared with upper bound 4, so the array has five elements, indices 0 to 4.
	''' </summary>
	Public DeviceMembers(4) As Short
    Public m_sGEPTSaveFolder As String = ""
    Public m_sGEPTSaveFolderRoot As String = ""

    ''' <summary>
    ''' Moves frm so that it sits fully on the screen that holds (x, y). The screen test uses Bounds
    ''' for the left and top limits but WorkingArea for the right and bottom, and the limits are
    ''' inclusive. If no screen matches, the primary screen is used.
    ''' </summary>
    Public Sub PlaceWindowByScreen(ByRef frm As Form, ByVal x As Integer, ByVal y As Integer)
        Dim ptTopLeft As Point
        Dim rect As Rectangle
        Dim i As Integer

        rect = Screen.PrimaryScreen.Bounds

        For i = 0 To Screen.AllScreens.Length - 1
            If (x >= Screen.AllScreens(i).Bounds.Left And x <= Screen.AllScreens(i).WorkingArea.Right And y >= Screen.AllScreens(i).Bounds.Top And y <= Screen.AllScreens(i).WorkingArea.Bottom) Then
                rect = Screen.AllScreens(i).Bounds
                Exit For
            End If
        Next

        ' The right edge is clamped before the left edge, so a form wider than the screen ends up
        ' with its left edge on the screen. Example: screen 0 to 1920 and a form 2000 wide at
        ' x=100 gives x=-80, which the next check raises to 0. With a form 800 wide at x=1500, x
        ' becomes 1120.
        If (x > rect.Right - frm.Width) Then
            x = rect.Right - frm.Width
        End If
        If (x < rect.Left) Then
            x = rect.Left
        End If

        ' Same order vertically: the bottom clamp runs first and the top clamp wins if the form is
        ' taller than the screen.
        If (y > rect.Bottom - frm.Height) Then
            y = rect.Bottom - frm.Height
        End If

        If (y < rect.Top) Then
            y = rect.Top
        End If

        ptTopLeft = New Point(x, y)

        frm.Location = ptTopLeft
    End Sub

    ''' <summary>
    ''' Despite its name, frm is only a Size. Unlike PlaceWindowByScreen, the right and bottom
    ''' limits here are exclusive and come from Bounds. On a 1366x768 screen, a size of 1280x800
    ''' fails on height: the function logs the warning and returns False.
    ''' </summary>
    Public Function IsScreenBigEnoughForForm(ByRef frm As Size, ByVal x As Integer, ByVal y As Integer) As Boolean
        Dim rect As Rectangle
        Dim i As Integer

        rect = Screen.PrimaryScreen.Bounds

        For i = 0 To Screen.AllScreens.Length - 1
            If (x >= Screen.AllScreens(i).Bounds.Left And x < Screen.AllScreens(i).Bounds.Right And y >= Screen.AllScreens(i).Bounds.Top And y < Screen.AllScreens(i).Bounds.Bottom) Then
                rect = Screen.AllScreens(i).Bounds
                Exit For
            End If
        Next

        If rect.Height < frm.Height Or rect.Width < frm.Width Then
            APPLOG.WriteLine("Screen resolution warning. Screen size: " & rect.Width & "x" & rect.Height & "   GUI size: " & frm.Width & "x" & frm.Height)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Both ends of the limits are inclusive, so a point on the edge shared by two monitors picks
    ''' whichever comes first in Screen.AllScreens. The result is stored in UI.CurrentScreenBounds
    ''' for other code to read.
    ''' </summary>
    Public Sub SetCurrentScreenBounds(ByVal x As Integer, ByVal y As Integer)
        Dim rect As Rectangle
        Dim i As Integer

        rect = Screen.PrimaryScreen.Bounds

        For i = 0 To Screen.AllScreens.Length - 1
            If (x >= Screen.AllScreens(i).Bounds.Left And x <= Screen.AllScreens(i).Bounds.Right And y >= Screen.AllScreens(i).Bounds.Top And y <= Screen.AllScreens(i).Bounds.Bottom) Then
                rect = Screen.AllScreens(i).Bounds
                Exit For
            End If
        Next

        UI.CurrentScreenBounds = rect
    End Sub

    ''' <summary>
    ''' Takes the DPI from the VerticalResolution of a newly created 100x100 bitmap. Returns True
    ''' only at 96 or below, so any larger text scaling gives False.
    ''' </summary>
    Public Function CheckDisplayTextSetting() As Boolean
        Dim bmp As New System.Drawing.Bitmap(100, 100)
        Dim nDPI As Integer
        nDPI = bmp.VerticalResolution
        bmp.Dispose()
        bmp = Nothing
        If nDPI > 96 Then
            Return False
        Else
            Return True
        End If
    End Function

    'intercomlists *****************************************************************************
    'extracted from sub StudentAct in modActivities
    '******************************************************************************************

    Public Function DeActivateConnectedStudents() As Short
        ' Moves connected, present students from eSTUDENT_BREAK back to eSTUDENT_AUTHORIZED, the
        ' reverse of the move in StartIntercomActiveStudents. Returns how many changed. The
        ' clsStudent created here is replaced by the loop variable.
        Dim nCount As Short
        Dim oStudent As New clsStudent
        For Each oStudent In GROUP.cGroupMembers
            If oStudent.bConnected And oStudent.Present Then
                If oStudent.lStudentState = eSTUDENT_BREAK Then
                    oStudent.lStudentState = eSTUDENT_AUTHORIZED
                    nCount = nCount + 1
                End If
            End If
        Next
        oStudent = Nothing
        DeActivateConnectedStudents = nCount
    End Function

    'intercomlists *****************************************************************************
    'extracted and modified function IsStudentInActiveSession(ByVal lStudentid as Integer) as Boolean    '
    'in modActivities. File: modActivities.BAS

    Public Function IsStudentInActiveSession(ByRef lStudentID As Integer) As Boolean
        ' Looks the student up in the collection by the string form of the ID, so the ID must be
        ' present as a key. The result stays at its default of False unless the student's session
        ' matches the active one.
        If GROUP.cGroupMembers.Item(CStr(lStudentID)).lSessionID = UI.ActiveSession.lSessionID Then IsStudentInActiveSession = True
    End Function

    '******************************************************************************************

    Public Function IsAllActivitiesDefined() As Boolean
        ' Returns False at the first session whose ActivityType is 0. With no sessions at all, the
        ' result is True.
        Dim oItem As clsSession
        For Each oItem In UI.cSessions
            If oItem.ActivityType = 0 Then
                IsAllActivitiesDefined = False
                Exit Function
            End If
        Next
        IsAllActivitiesDefined = True
        oItem = Nothing
    End Function

    ''' <summary>
    ''' Starts as True. Any session with activity type 2010 in state 1, 3, 25 or 26 turns it False.
    ''' The loop does not exit early, but the outcome is the same.
    ''' </summary>
    Public Function IsAllCallPossible() As Boolean
        Dim oItem As clsSession
        IsAllCallPossible = True
        For Each oItem In UI.cSessions
            If oItem.ActivityType = 2010 Then
                Select Case oItem.ActivityState
                    Case 1, 3
                        IsAllCallPossible = False
                    Case 25, 26
                        IsAllCallPossible = False
                    Case Else
                End Select
            End If
        Next
        oItem = Nothing
    End Function

    ''' <summary>
    ''' The branch depends on the active session's type, not on the type of lSessionID's session.
    ''' For types 2016 and 2017, only a student in the INTERPRETER role qualifies, and every
    ''' connected, present student's role is logged along the way. The first match in collection
    ''' order wins. With no match, the function returns Nothing.
    ''' </summary>
    Public Function GetMasterTrackName(ByVal lSessionID As Integer) As String
        Dim oStudent As New clsStudent
        If UI.ActiveSession.ActivityType = 2016 Or UI.ActiveSession.ActivityType = 2017 Then
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.bConnected And oStudent.Present Then
                    APPLOG.WriteLine(oStudent.lStudentID & " sts_role: " & oStudent.STS_Role)
                    If oStudent.lSessionID = lSessionID And oStudent.STS_Role = clsStudent.STS_TYPE.INTERPRETER Then
                        APPLOG.WriteLine("First interpreter found: " & oStudent.lStudentID)
                        GetMasterTrackName = oStudent.MasterTrackName
                        APPLOG.WriteLine("Master track name: " & oStudent.MasterTrackName)
                        Exit For

                    End If
                End If
            Next
        Else
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.bConnected And oStudent.Present Then
                    If oStudent.lSessionID = lSessionID Then
                        GetMasterTrackName = oStudent.MasterTrackName
                        APPLOG.WriteLine("Master track name: " & oStudent.MasterTrackName)
                        Exit For
                    End If
                End If
            Next
        End If
        oStudent = Nothing
    End Function

    ''' <summary>
    ''' Same search as GetMasterTrackName, but it returns the matching student's DeviceID, or 0 when
    ''' no student matches.
    ''' </summary>
    Public Function GetMasterTrackDeviceID(ByVal lSessionID As Integer) As Integer
        Dim oStudent As New clsStudent
        If UI.ActiveSession.ActivityType = 2016 Or UI.ActiveSession.ActivityType = 2017 Then
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.bConnected And oStudent.Present Then
                    APPLOG.WriteLine(oStudent.lStudentID & " sts_role: " & oStudent.STS_Role)
                    If oStudent.lSessionID = lSessionID And oStudent.STS_Role = clsStudent.STS_TYPE.INTERPRETER Then
                        GetMasterTrackDeviceID = oStudent.DeviceID
                        APPLOG.WriteLine("Master track divace ID: " & oStudent.DeviceID)
                        Exit For

                    End If
                End If
            Next
        Else
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.bConnected And oStudent.Present Then
                    If oStudent.lSessionID = lSessionID Then
                        GetMasterTrackDeviceID = oStudent.DeviceID
                        APPLOG.WriteLine("Master track divace ID: " & oStudent.DeviceID)
                        Exit For
                    End If
                End If
            Next
        End If
        oStudent = Nothing
    End Function

    ''' <summary>
    ''' Counts connected, present students whose session is 99, the value
    ''' RemoveSessionMarksFromStudents assigns when a session's students are released.
    ''' </summary>
    Public Function GetFreeStudentsCount() As Integer
        Dim oStudent As New clsStudent
        For Each oStudent In GROUP.cGroupMembers
            If oStudent.bConnected And oStudent.Present Then
                If oStudent.lSessionID = 99 Then GetFreeStudentsCount += 1
            End If
        Next
        oStudent = Nothing
    End Function

    ''' <summary>
    ''' Returns 0 whenever UI.cSessions is empty, even if students still carry lSessionID. Max plays
    ''' no part in the count.
    ''' </summary>
    Public Function GetSessionMembersCount(ByVal lSessionID As Integer, Optional ByRef Max As Boolean = False) As Integer
        Dim oStudent As New clsStudent
        If UI.cSessions.Count > 0 Then
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.bConnected And oStudent.Present Then
                    If oStudent.lSessionID = lSessionID Then GetSessionMembersCount += 1
                End If
            Next
        End If
        oStudent = Nothing
    End Function

    ''' <summary>
    ''' Same as GetSessionMembersCount, but it also requires the student's DeviceID to match, so it
    ''' counts one device's share of a session.
    ''' </summary>
    Public Function GetSessionMembersCountInDevice(ByVal lSessionID As Integer, ByVal DeviceID As Integer) As Integer
        Dim oStudent As New clsStudent
        If UI.cSessions.Count > 0 Then
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.bConnected And oStudent.Present Then
                    If oStudent.lSessionID = lSessionID Then
                        If oStudent.DeviceID = DeviceID Then GetSessionMembersCountInDevice += 1
                    End If
                End If
            Next
        End If
        oStudent = Nothing
    End Function

    'intercomlists *****************************************************************************
    'extracted and modified from sub StartIntercom() in frmIntercom. * Was sub SendExpToAllStudentsOn() in MonitoringTools.
    'File: frmIntercom.frm
    '******************************************************************************************

    ' Tune 2000 ->>
    ' Fill the intercom list up with all authorized students.
    ' The function returns the number of students in the list.
    Public Function StartIntercomActiveStudents() As Short
        ' Every authorized student is moved to eSTUDENT_BREAK and has lStudentStateOld cleared.
        ' Connection and presence are not checked. The return value counts all of them.
        Dim lRetValue As Integer
        Dim oStudent As New clsStudent
        Dim ShowWarningMsg As Boolean
        For Each oStudent In GROUP.cGroupMembers
            If oStudent.lStudentState = eSTUDENT_AUTHORIZED Then
                ' Student got authorization already. Put him in the Intercom list
                oStudent.lStudentStateOld = eSTUDENT_NOTHING
                oStudent.lStudentState = eSTUDENT_BREAK
                ' ShowWarningMsg works as an "already started" flag: smStartIntercom is called
                ' once, for the first authorized student only, and the flag is set whether or not
                ' that call succeeds. Example: three authorized students give one call and a
                ' return value of 3. A failed call shows the error window, but the loop still
                ' moves the remaining students.
                If Not ShowWarningMsg Then
                    lRetValue = smStartIntercom(oStudent.lStudentID)
                    If Not (lRetValue = eERR_NO_ERROR) Then
                        Call frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smStartIntercom(" & oStudent.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                    End If
                    ShowWarningMsg = True
                End If
                StartIntercomActiveStudents += 1
            End If
        Next
        oStudent = Nothing
    End Function

    ' Set all online students to the model state.
    ' Currently this is the same sa the idle state.
    Public Sub SetModelStudents(ByVal lStudState As Integer)
        ' Looks only at students in the active session, regardless of connection. Those in
        ' lStudState go to eSTUDENT_IDLE, with the old state cleared.
        Dim oStudent As New clsStudent
        For Each oStudent In GROUP.cGroupMembers
            If oStudent.lSessionID = UI.ActiveSession.lSessionID Then
                If oStudent.lStudentState = lStudState Then
                    oStudent.lStudentStateOld = eSTUDENT_NOTHING
                    oStudent.lStudentState = eSTUDENT_IDLE
                End If
            End If
        Next
        oStudent = Nothing
    End Sub
    ' << Tune 2000

    Public Sub ConnectSessionStudents(ByRef p_Connect As Boolean, ByVal lSessionID As Integer)
        ' A connect saves the current state into lStudentStateOld and then sets eSTUDENT_CONNECT.
        ' A disconnect restores the saved state. Calls must be paired: two connects in a row save
        ' eSTUDENT_CONNECT itself, so the later disconnect leaves the student in the connect
        ' state. A disconnect without a prior connect restores whatever is stored, for example the
        ' eSTUDENT_NOTHING written by StartIntercomActiveStudents.
        Dim oStudent As New clsStudent
        For Each oStudent In GROUP.cGroupMembers
            If oStudent.bConnected And oStudent.Present Then
                If oStudent.lSessionID = lSessionID Then
                    If p_Connect Then
                        oStudent.lStudentStateOld = oStudent.lStudentState
                        oStudent.lStudentState = eSTUDENT_CONNECT
                    Else
                        oStudent.lStudentState = oStudent.lStudentStateOld
                    End If
                End If
            End If
        Next
        oStudent = Nothing
    End Sub

    ''' <summary>
    ''' Releases every student in the session, connected or not. Each one goes to session 99 with
    ''' state 0.
    ''' </summary>
    Public Sub RemoveSessionMarksFromStudents(ByRef SessionID As Short)
        Dim oStudent As New clsStudent
        For Each oStudent In GROUP.cGroupMembers
            If oStudent.lSessionID = SessionID Then
                oStudent.lSessionID = 99
                oStudent.lStudentState = 0
            End If
        Next
        oStudent = Nothing
    End Sub

    'intercomlists *****************************************************************************
    'extracted function SeStatusTexts() in clsGroup
    'File: clsGroup.cls
    '******************************************************************************************
    Public Sub SetStatusTexts()
        ' Does nothing when there are no sessions. Otherwise the status bar keyed by UI.sActiveTab
        ' must exist. A session method of "0" clears both labels instead of showing method and
        ' state.
        Dim oActiveSession As New clsSession
        If UI.cSessions.Count > 0 Then
            oActiveSession = UI.ActiveSession
            With UI.cStatusBars.Item(UI.sActiveTab)
                .ActivityStatePicture = oActiveSession.SessionState
                .LockedPicture = IIf(oActiveSession.bStudRecorderLocked, 1, 0)
                If oActiveSession.sSessionMethod = CStr(0) Then
                    .lblSessionMethod.Text = Nothing
                    .lblSessionState.Text = Nothing
                Else
                    .lblSessionMethod.Text = oActiveSession.sSessionMethod
                    .lblSessionState.Text = oActiveSession.SessionStateText
                End If
            End With
            oActiveSession = Nothing
        End If
    End Sub
    'End extracted function SeStatusTexts() in clsGroup

    'intercomlists *****************************************************************************
    'extracted from frmDigiLab::InitSTS(ByVal lSessionID As Integer, ByRef DeviceID As Integer)
    'remaining sub in frmDigiLab
    'File: frmDigiLab.frm
    '******************************************************************************************
    Public Sub GroupSpecial(ByVal lSessionID As Integer, ByVal DeviceID As Integer)
        ' Assigns pair IDs to the student IDs that GetNextFreePairNrandStudentsCollection puts
        ' into oCollection. Pair ID 99 means "not paired" and is skipped when looking for the
        ' highest pair in use.
        Dim oStudent As New clsStudent
        Dim oCollection As New Collection
        Dim lStudentID As Integer
        'local variable(s) to hold property value(s)
        Dim mvarItemData As String
        Dim n As Short
        Dim GroupSize As Integer
        Dim LastPairFreeSlot As Integer
        Dim nPairNum As Integer
        ' Val gives 0 for empty or non-numeric text, and that group size is passed on unchecked.
        GroupSize = Val(UI.cMethodForms.Item(UI.sActiveTab).txtGroupSize.text)
        LastPairFreeSlot = GetNextFreePairNrandStudentsCollection(oCollection, lSessionID, GroupSize, DeviceID)

        ' -1 serves as the "no pair found yet" marker, so that adding 1 later gives 0 for the
        ' first pair.
        nPairNum = -1 'checks the number of existing pairs
        'find the max pair id for this group
        If oCollection.Count = 1 Then
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.lSessionID = lSessionID And oStudent.DeviceID = DeviceID Then
                    If GROUP.cGroupMembers.Item(CStr(oStudent.lStudentID)).lPairID <> 99 Then
                        If GROUP.cGroupMembers.Item(CStr(oStudent.lStudentID)).lPairID > nPairNum Then
                            nPairNum = GROUP.cGroupMembers.Item(CStr(oStudent.lStudentID)).lPairID
                        End If
                    End If
                End If
            Next
            'set the last group member to the maximum group id
            If Not nPairNum = -1 Then
                lStudentID = oCollection.Item(1)
                APPLOG.WriteLine("->pair num: " & nPairNum)
                GROUP.cGroupMembers.Item(CStr(lStudentID)).lPairID = nPairNum
                'display pair id
                mvarItemData = TRANSLATION.text(10581, "") & " " & nPairNum
                ' The label shows translated text 10581 followed by the pair number, in dark grey.
                Call WriteShortName(mvarItemData, frmDigiLab.lblStudentPair(lStudentID))
                frmDigiLab.lblStudentPair(lStudentID).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))
                frmDigiLab.lblStudentPair(lStudentID).Visible = True
            End If
        End If

        ' Here the highest pair is searched across the whole session, without the device filter
        ' used for a single student, and the next number is opened. Example: pairs 0, 1 and 2 in
        ' use gives new pair 3. With none in use, the result is -1 + 1 = 0.
        If oCollection.Count > 1 Then
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.lSessionID = lSessionID Then
                    If GROUP.cGroupMembers.Item(CStr(oStudent.lStudentID)).lPairID <> 99 Then
                        If GROUP.cGroupMembers.Item(CStr(oStudent.lStudentID)).lPairID > nPairNum Then
                            nPairNum = GROUP.cGroupMembers.Item(CStr(oStudent.lStudentID)).lPairID
                        End If
                    End If
                End If
            Next
            nPairNum = nPairNum + 1 'computes the next available value of the pair id
            'set the group member to the next pair id
            For n = 1 To oCollection.Count
                lStudentID = oCollection.Item(n)
                GROUP.cGroupMembers.Item(CStr(lStudentID)).lPairID = nPairNum
                'display pair id
                mvarItemData = TRANSLATION.text(10581, "") & " " & nPairNum
                Call WriteShortName(mvarItemData, frmDigiLab.lblStudentPair(lStudentID))
                frmDigiLab.lblStudentPair(lStudentID).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))
                frmDigiLab.lblStudentPair(lStudentID).Visible = True
            Next
        End If

    End Sub
    'End extracted from frmDigiLab::InitSTS(ByVal lSessionID As Integer, ByRef DeviceID As Integer)

End Module
