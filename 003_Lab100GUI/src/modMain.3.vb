Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.Win32

Partial Module modMain
    '===== FILE DECLARATIONS ==========================================================
    '=================================================================================

    '=================================================================================
    ' *****************************************************************************************************************
    ' NAME                  : GroupUngroupedStudents
    ' FUNCTION              : This sub finds 2 free spots in the selected monitor tile
    '                         From all ungrouped students, 2 get selected.
    '                         The first one is copied to the first free tile.
    '                         The second one is copied to the second free tile
    ' INPUT VARIABLES       : lSessionID -  monitor tile ID
    '                         DeviceID - ID of the selected monitor
    ' OUTPUT VARIABLES      : None
    ' *****************************************************************************************************************
    Public Sub GroupUngroupedStudents(ByVal lSessionID As Integer, DeviceID As Integer)
        Dim delTokenList As New Collection
        Dim i, j, lPairID As Integer
        Dim pcStudent As Integer
        Dim lPairDeviceID As Integer
        Dim udtStudent As New clsStudent
        Dim udtCurStudent As New clsStudent


        '   **************************************************************************************
        '   Unset all students of the current device in the selected tile as being 'grouped'
        '   Search all students, connected to the currently selected monitor tile from the
        '   currently selected device to be reset and to be ungrouped

        With frmDigiLab
            For Each udtStudent In GROUP.cGroupMembers
                If udtStudent.bConnected And udtStudent.Present And udtStudent.DeviceID = DeviceID Then
                    If udtStudent.lSessionID = lSessionID Then
                        ' Only stations whose label still shows the not-yet-paired text are reset
                        ' here. Students already showing a pair number keep their lPairID.
                        If .lblStudentPair(udtStudent.lStudentID).Text = TRANSLATION.text(10582, "") Then 'Student is not paired yet
                            ' A pair ID of 99 means not paired. GetNextFreePairNr ignores it when
                            ' picking the next number.
                            udtStudent.lPairID = 99
                            .lblStudentPair(udtStudent.lStudentID).Text = vbNullString
                            .lblStudentPair(udtStudent.lStudentID).Tag = Nothing
                        End If
                    End If
                End If
            Next udtStudent
        End With

        ' Val returns 0 for an empty or non-numeric box. The loop below only removes entries from
        ' delTokenList when i is at least 1, so it does not run for a smaller group size.
        i = CInt(Val(UI.cMethodForms(UI.sActiveTab).txtGroupSize.text)) 'How many students are to be paired

        pcStudent = GetNextFreePairNrandStudentsCollection(delTokenList, lSessionID, i, DeviceID)

        With frmDigiLab
            ' Each pass takes one group from the front of delTokenList and then advances pcStudent
            ' by one. Entries are used as keys into GROUP.cGroupMembers and lblStudentPair. A
            ' student whose DeviceID differs from lPairDeviceID is still removed from the list but
            ' keeps lPairID 99, so it stays unpaired.
            Do While delTokenList.Count > 0 AndAlso i > 0
                j = delTokenList.Item(1)
                lPairDeviceID = DeviceID
                If delTokenList.Count >= i Then
                    For lPairID = 1 To i
                        j = delTokenList.Item(1)
                        'Assign the paired device number
                        For Each udtCurStudent In GROUP.cGroupMembers
                            ' The device of a group is taken from any member already carrying
                            ' pcStudent, and the last one found wins. If none carries it yet,
                            ' lPairDeviceID stays at DeviceID, set at the start of each pass.
                            If udtCurStudent.lPairID = pcStudent Then lPairDeviceID = udtCurStudent.DeviceID
                        Next udtCurStudent

                        If GROUP.cGroupMembers.Item(CStr(j)).DeviceID = lPairDeviceID Then
                            GROUP.cGroupMembers.Item(CStr(j)).lPairID = pcStudent
                            'UPGRADE_WARNING: Form event frmDigiLab.lblStudentPair.Click has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                            Call WriteShortName(TRANSLATION.text(10581, "") + " " + CStr(pcStudent), .lblStudentPair(j))
                            .lblStudentPair(j).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))
                            .lblStudentPair(j).Visible = True
                        End If
                        Call delTokenList.Remove(1)
                    Next lPairID
                Else
                    ' A single leftover student joins the previous group (pcStudent - 1) instead
                    ' of standing alone. Example: group size 2, five students and a first pair
                    ' number of 1 give pairs 1 and 2, and the fifth student is labelled pair 2,
                    ' making a group of three.
                    If delTokenList.Count = 1 Then
                        For Each udtCurStudent In GROUP.cGroupMembers
                            If udtCurStudent.lPairID = pcStudent Then lPairDeviceID = udtCurStudent.DeviceID
                        Next udtCurStudent

                        If GROUP.cGroupMembers.Item(CStr(j)).DeviceID = lPairDeviceID Then
                            GROUP.cGroupMembers.Item(CStr(j)).lPairID = pcStudent - 1
                            'UPGRADE_WARNING: Form event frmDigiLab.lblStudentPair.Click has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                            Call WriteShortName(TRANSLATION.text(10581, "") + " " + CStr(pcStudent - 1), .lblStudentPair(j))
                            .lblStudentPair(j).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))
                            .lblStudentPair(j).Visible = True
                        End If
                        Call delTokenList.Remove(1)
                    End If

                    ' The loop bounds are read once, after the single-student case has removed its
                    ' entry, so in that case this loop runs zero times. Two or more leftovers,
                    ' fewer than the group size, form a smaller group under pcStudent. Example:
                    ' group size 3 with two leftovers gives a group of two.
                    For lPairID = 1 To delTokenList.Count
                        j = delTokenList.Item(1)
                        'Assign the paired device number
                        For Each udtCurStudent In GROUP.cGroupMembers
                            If udtCurStudent.lPairID = pcStudent Then lPairDeviceID = udtCurStudent.DeviceID
                        Next udtCurStudent
                        If GROUP.cGroupMembers.Item(CStr(j)).DeviceID = lPairDeviceID Then
                            GROUP.cGroupMembers.Item(CStr(j)).lPairID = pcStudent
                            'UPGRADE_WARNING: Form event frmDigiLab.lblStudentPair.Click has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
                            Call WriteShortName(TRANSLATION.text(10581, "") + " " + CStr(pcStudent), .lblStudentPair(j))
                            .lblStudentPair(j).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))
                            .lblStudentPair(j).Visible = True
                        End If
                        Call delTokenList.Remove(1)
                    Next lPairID
                End If
                pcStudent = pcStudent + 1
            Loop
        End With

        udtStudent = Nothing
        delTokenList = Nothing
    End Sub

    ' *****************************************************************************************************************
    ' NAME                  : SetStudentToActivesession
    ' FUNCTION              : Alter or Reset the session of the selected student
    ' INPUT VARIABLES       : lStudentIndex -> The index of the selected student
    ' OUTPUT VARIABLES      : None
    ' *****************************************************************************************************************
    Public Sub SetStudentToActiveSession(lStudentIndex As Integer)
        Dim delStudSessionID As Integer
        Dim retCode As Integer
        Dim lGroupCount As Integer
        Dim udtStudent As New clsStudent
        Dim udtSession As New clsSession
        udtStudent = GROUP.cGroupMembers.Item(CStr(lStudentIndex))
        udtSession = UI.ActiveSession


        If udtStudent.IsPCStudent Then
            ' This runs before the self-access and connection checks below. A PC student is
            ' therefore sent the active session ID even when it is then skipped or taken out of
            ' that session.
            udtStudent.PCStudent.callback.SetSession(udtSession.lSessionID)
        End If

        With udtStudent
            If Not .bSelfAccess Then

                '   **************************************************************************************
                '   Student changes to the current selected session,
                '   is not is self access mode and is connected and present
                '
                If .bConnected And .Present And (.lSessionID = udtSession.lSessionID Or .lSessionID = 99) Then
                    If .lSessionID = udtSession.lSessionID Then 'Remove student from session 
                        delStudSessionID = .lSessionID
                        ' The pair is released before the session is cleared. lPairID itself is
                        ' not reset in this branch.
                        Call RemovePair(.lPairID, udtSession.lSessionID, False, -1)
                        ' 99 marks a student outside every session and is shown in the neutral
                        ' grey below. The DLL call that follows uses session 0 for the same state.
                        .lSessionID = 99
                        .lStudentState = 0
                        .lSessionColor = RGB(177, 178, 176)
                        .lSessionColorShade = RGB(177, 178, 176)
                        .lSessionColorOrg = RGB(177, 178, 176)

                        frmDigiLab.lblStudentPair(.lStudentID).Text = vbNullString
                        retCode = smAddSessionMember(0, .lStudentID)
                        If retCode <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smAddSessionMember(0," & .lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                        retCode = smUAPClear(.lStudentID)
                        If retCode <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smUAPClear(" & .lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                        APPLOG.WriteLine("Student" & .lStudentID & " '" & .sStudentName & "' removed from Session" & udtSession.lSessionID)
                    Else 'Add student to session
                        .lSessionID = udtSession.lSessionID
                        .lStudentState = 0
                        .lSessionColor = udtSession.lSessionColor
                        .lSessionColorShade = udtSession.lSessionColorShade
                        .lSessionColorOrg = udtSession.lSessionColor
                        .lPairID = 99 'Means this student isn't paired yet
                        ' In both branches delStudSessionID ends up equal to the active session
                        ' ID. The regrouping below therefore always works on the active session,
                        ' whether a student just left it or joined it.
                        delStudSessionID = .lSessionID
                        retCode = smAddSessionMember(.lSessionID, .lStudentID)
                        If retCode <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smAddSessionMember(" & .lSessionID & "," & .lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                        APPLOG.WriteLine("Student" & .lStudentID & " '" & .sStudentName & "' added to Session" & udtSession.lSessionID)
                    End If

                    '   **************************************************************************************
                    '   Pair all ungrouped students 
                    If UI.ActiveSession.ActivityType = 2009 Then 'Whole class
                        retCode = smUAPClear(.lStudentID)
                        If retCode <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smUAPClear(" & .lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                        ' Pairing is redone only for the device of the toggled student. The DLL
                        ' grouping call runs after the local pair IDs are set.
                        Call PairUnpairedStudents(delStudSessionID, .DeviceID)
                        Call smGroupSessionMembers(delStudSessionID)
                    End If

                    '   **************************************************************************************
                    '   Group all ungrouped students 
                    If UI.ActiveSession.ActivityType = 2004 Then 'Pair session
                        Call GroupUngroupedStudents(delStudSessionID, .DeviceID)
                        Call smGroupSessionMembers(delStudSessionID)
                        lGroupCount = GetSessionMembersCount(delStudSessionID, False)
                        ' Val again treats a non-numeric box as 0. Lowering the box keeps the
                        ' group size no larger than the member count GetSessionMembersCount
                        ' reports. For example, a size of 4 with 3 members becomes 3.
                        If lGroupCount < Val(UI.cMethodForms(UI.sActiveTab).txtGroupSize.text) Then 'Group size decrease
                            UI.cMethodForms(UI.sActiveTab).txtGroupSize.text = lGroupCount
                        End If
                    End If
                End If
            End If
        End With
        udtStudent = Nothing
        udtSession = Nothing
    End Sub


    ' *****************************************************************************************************************
    ' NAME                  : SetAllRemainingStudentsToActiveSession
    ' FUNCTION              : Alter the session of all students
    '                         of all monitor tiles (session=99) to the selected monitor tile
    ' INPUT VARIABLES       : None
    ' OUTPUT VARIABLES      : None
    ' *****************************************************************************************************************
    Public Sub SetAllRemainingStudentsToActiveSession()
        Dim udtStudent As New clsStudent
        Dim udtSession As New clsSession
        udtSession = UI.ActiveSession
        Dim retCode, i As Integer

        For Each udtStudent In GROUP.cGroupMembers
            With udtStudent
                If .bConnected And .Present And Not .bSelfAccess Then
                    If .lSessionID = 99 Then
                        ' Unlike SetStudentToActiveSession, this does not set lPairID to 99. The
                        ' student keeps whatever pair ID it had.
                        .lSessionID = udtSession.lSessionID
                        .lStudentState = 0
                        .lSessionColor = udtSession.lSessionColor
                        .lSessionColorShade = udtSession.lSessionColorShade
                        .lSessionColorOrg = udtSession.lSessionColor
                        retCode = smAddSessionMember(.lSessionID, .lStudentID)
                        If retCode <> 0 Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smAddSessionMember(" & .lSessionID & "," & .lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                        APPLOG.WriteLine("Student" & .lStudentID & " '" & .sStudentName & "' added to Session" & udtSession.lSessionID)
                    End If
                End If
            End With
        Next udtStudent

        '   **************************************************************************************
        '   Pair all ungrouped students when session is a whole class
        '
        If UI.ActiveSession.ActivityType = 2009 Then
            ' Device IDs outside 0 to 3 are never paired or grouped by these loops.
            For i = 0 To 3
                Call PairUnpairedStudents(UI.ActiveSession.lSessionID, i)
            Next i
            Call smGroupSessionMembers(UI.ActiveSession.lSessionID)
        End If
        '   **************************************************************************************
        '   Group all ungrouped students when session is an 1-to-1 eClass
        '
        If UI.ActiveSession.ActivityType = 2004 Then
            For i = 0 To 3 'Assuming no more than 4 pcs are connected
                Call GroupUngroupedStudents(UI.ActiveSession.lSessionID, i)
            Next i
            Call smGroupSessionMembers(UI.ActiveSession.lSessionID)
        End If
        udtStudent = Nothing
        udtSession = Nothing

    End Sub
    ' *****************************************************************************************************************
    ' NAME                  : CreateMethodForm
    ' FUNCTION              : Create a new MethodForm
    ' INPUT VARIABLES       : None
    ' OUTPUT VARIABLES      : None
    ' *****************************************************************************************************************
    Public Sub CreateMethodForm(frmOwnerForm As System.Windows.Forms.Form)
        Dim frmMethodForm As frmTMethod
        Dim frmStatusForm As frmStatusBar
        Dim nlastFormID As Integer
        Dim usrSession As New clsSession
        Dim nNewFormID As Short
        Dim tmpForm As String
        If UI.cMethodForms.Count > 0 Then
            'Find the first possible free session ID
            frmMethodForm = New frmTMethod
            For Each frmMethodForm In UI.cMethodForms
                tmpForm = tmpForm & "|" & frmMethodForm.SessionID
            Next frmMethodForm
            For nlastFormID = 1 To UI.cMethodForms.Count
                ' This finds the lowest ID from 1 upward that is not already in use. Example: IDs
                ' 1 and 3 give "|1|3", so 2 is chosen. IDs 1 and 2 leave the loop at 3, that is
                ' Count + 1.
                If InStr(tmpForm, "|" & nlastFormID) = 0 Then
                    Exit For
                End If
            Next nlastFormID
            nNewFormID = nlastFormID
        Else
            nNewFormID = 1
        End If
        frmMethodForm = New frmTMethod
        With frmMethodForm
            'Set Method-form initial properties
            .StartPosition = Windows.Forms.FormStartPosition.Manual
            .m_lMode = 0
            ' The panel is placed at imgBorderRight inside frmDigiLab, just below frmTab.
            ' Subtracting the tab height keeps the combined height at 518 whatever the tab height
            ' is.
            .Left = frmDigiLab.Left + frmDigiLab.imgBorderRight.Left
            .Top = frmDigiLab.Top + frmDigiLab.imgBorderRight.Top + frmTab.Height
            .Width = 293
            .Height = 518 - frmTab.Height
            ' Showing with frmDigiLab as owner keeps the panel above the main window and minimizes
            ' it along with it. The panel is hidden at once and made visible later by
            ' ShowMethodForm.
            .Show(frmDigiLab)
            .Visible = False
        End With
        With usrSession
            .lSessionID = nNewFormID
            .lSessionColor = GetSessionColor(nNewFormID)
            .lSessionColorOrg = .lSessionColor
            .lSessionColorShade = GetSessionColorShade(nNewFormID)
            .sRefKey = nNewFormID
            .SessionState = 0
            .ProgSourceAliasName = UI.cProgramSources(SOURCE_NAME_NONE).sName
        End With
        ' Add Session, MethodForm and Status Bar to respective collection
        UI.cSessions.Add(usrSession, CStr(nNewFormID))
        UI.cMethodForms.Add(frmMethodForm, CStr(nNewFormID))
        'Set Active Session property to last added monitor tile
        UI.sActiveTab = nNewFormID

        frmMethodForm.SessionID = nNewFormID
        frmMethodForm = Nothing

        frmStatusForm = New frmStatusBar
        With frmStatusForm
            .StartPosition = Windows.Forms.FormStartPosition.Manual
            .m_ID = nNewFormID
            ' The status bar is made 3 pixels narrower than its owner form.
            .Width = frmOwnerForm.Width - 3
            .Show(frmOwnerForm)
            .Visible = False
        End With
        UI.cStatusBars.Add(frmStatusForm, CStr(nNewFormID))
        frmStatusForm = Nothing
        If UI.cSessions.Count > 0 Then
            frmDigiLab.imgStretch_session.Visible = True
        Else
            frmDigiLab.imgStretch_session.Visible = False
        End If
    End Sub


    ' *****************************************************************************************************************
    ' NAME                  : ShowStudRecForm
    ' FUNCTION              : Show the studRecForm at the right position and
    '                         ask for attention of the recording device
    ' INPUT VARIABLES       : bShow (Hide/show) and Target Device (kiosk id (or 0))
    ' OUTPUT VARIABLES      : None
    ' *****************************************************************************************************************
    Public Sub ShowStudRecForm(ByVal bShow As Boolean, Optional ByVal lTargetID As Integer = 0)
        If bShow Then
            With frmStudRecControls
                .StartPosition = Windows.Forms.FormStartPosition.Manual
                .TargetID = lTargetID
                .Left = frmDigiLab.Left + frmDigiLab.imgBorderRight.Left
                ' The recording panel sits 10 pixels below the tab strip's picSes height, inside
                ' the right border.
                .Top = frmDigiLab.Top + frmDigiLab.imgBorderRight.Top + frmTab.picSes.Height + 10
                .Width = 292
                .Height = 483
                .Show(frmDigiLab)
            End With
            UI.bStudRecWindowVisible = True
            frmDigiLab.imgCornerBtmRight.Image = frmDigiLab.imgBtmRightCorner(1).Image
            If UI.iScreenSize = 0 Then
                frmDigiLab.imgStretch_session.Visible = False
            Else
                frmDigiLab.imgStretch_session.Visible = True
            End If
            ' With sessions open, the tab strip is hidden while the recording panel takes its
            ' place. The hide branch below shows it again.
            If UI.cSessions.Count > 0 Then
                frmTab.Visible = False
            End If
            With frmDigiLab
                .ShowMonitorPanel(False, 0)
                'showing the area (red line) on the right
                .picStudRecTop.SetBounds(.imgBorderRight.Left, .imgBorderRight.Top + 2, 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
                .picStudRecTop.Visible = True
            End With
        Else
            ' This flag stops a second hide from touching frmStudRecControls after it has been
            ' closed and released.
            If UI.bStudRecWindowVisible = True Then
                frmStudRecControls.AutoMonitor = False
                With frmDigiLab
                    If UI.cSessions.Count > 0 Then
                        .imgCornerBtmRight.Image = .imgBtmRightCorner(1).Image
                        If UI.iScreenSize = 0 Then
                            frmDigiLab.imgStretch_session.Visible = False
                        Else
                            frmDigiLab.imgStretch_session.Visible = True
                        End If
                        frmTab.Visible = True
                        UI.ActiveMethodForm.Visible = True
                    Else
                        .imgCornerBtmRight.Image = .imgBtmRightCorner(0).Image
                        frmDigiLab.imgStretch_session.Visible = False
                    End If

                    .picStudRecTop.Visible = False
                    frmStudRecControls.Close()
                    frmStudRecControls = Nothing
                    If UI.cSessions.Count > 0 Then
                        ' The active panel's method area is redrawn once the recording panel is
                        ' gone. This runs only with sessions open, matching the branch above that
                        ' uses ActiveMethodForm.
                        UI.ActiveMethodForm.picMethodArea.Refresh()
                    End If
                End With
                UI.bStudRecWindowVisible = False
            End If
        End If

    End Sub


    ' *****************************************************************************************************************
    ' NAME          : GetSessionColor
    ' FUNCTION      : Get session color RGB, taking the ID of a window
    ' INPUT VARIABLES       : Session ID
    ' OUTPUT VARIABLES      : None
    ' *****************************************************************************************************************
    Private Function GetSessionColor(ByVal lSessionID As Integer) As Integer
        ' Only IDs 1 to 3 have a colour. Any other ID falls through and returns 0.
        Select Case lSessionID
            Case 1 : GetSessionColor = RGB(167, 59, 55)
            Case 2 : GetSessionColor = RGB(198, 176, 42)
            Case 3 : GetSessionColor = RGB(26, 147, 182)
        End Select
    End Function

    ' *****************************************************************************************************************
    ' NAME          : GetSessionColorShade
    ' FUNCTION      : Get session color RGB, taking the ID of a window
    ' INPUT VARIABLES       : Session ID
    ' OUTPUT VARIABLES      : None
    ' *****************************************************************************************************************
    Private Function GetSessionColorShade(ByVal lSessionID As Integer) As Integer
        ' Same ID range as GetSessionColor. Any other ID returns 0.
        Select Case lSessionID
            Case 1 : GetSessionColorShade = RGB(221, 156, 152)
            Case 2 : GetSessionColorShade = RGB(237, 230, 155)
            Case 3 : GetSessionColorShade = RGB(163, 229, 238)
        End Select
    End Function


    ' *****************************************************************************************************************
    ' NAME                  : IsFormLoaded
    ' FUNCTION              : TRUE: return the form state
    ' INPUT VARIABLES       : Form name
    ' OUTPUT VARIABLES      : True/ False
    ' *****************************************************************************************************************
    Public Function IsFormLoaded(ByVal sFormName As String) As Boolean
        Dim udtForm As System.Windows.Forms.Form
        ' The name comparison is case-sensitive, and the loop does not stop at the first match.
        ' The result is False when no open form has that name.
        For Each udtForm In My.Application.OpenForms
            If udtForm.Name = sFormName Then IsFormLoaded = True
        Next udtForm
        udtForm = Nothing
    End Function


    ' *****************************************************************************************************************
    ' NAME                  : ShowMethodForm
    ' FUNCTION              : Show method form
    ' INPUT VARIABLES       : sRefKey -> Session key value
    ' OUTPUT VARIABLES      : None
    ' *****************************************************************************************************************
    Public Sub ShowMethodForm(ByRef sRefKey As String)
        Dim udtSession As New clsSession
        Dim retCode As Integer
        ' Every session's panel is hidden through its sRefKey before the chosen one is shown, so
        ' only one panel is visible at a time.
        For Each udtSession In UI.cSessions
            'Hide all monitor panels
            UI.cMethodForms.Item(udtSession.sRefKey).Visible = False
        Next udtSession

        'Show the selected monitor panels
        UI.cMethodForms.Item(sRefKey).Visible = True

        retCode = smStartMonitor(1, UI.cSessions.Item(sRefKey).lSessionID)

        If retCode <> 0 Then
            frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 1 & "," & UI.cSessions.Item(sRefKey).lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")
        End If
        udtSession = Nothing
    End Sub

    ' *****************************************************************************************************************
    ' NAME                  : GetStudentsCount
    ' FUNCTION              : Returns the number of present students
    ' INPUT VARIABLES       : 
    ' OUTPUT VARIABLES      : the number of present students
    ' *****************************************************************************************************************
    Public Function GetStudentsCount() As Short
        Dim udtStudent As New clsStudent
        For Each udtStudent In GROUP.cGroupMembers
            ' Only students that are both connected and present are counted. The result is a
            ' Short.
            If udtStudent.bConnected And udtStudent.Present Then
                GetStudentsCount = GetStudentsCount + 1
            End If
        Next
        udtStudent = Nothing
    End Function

    ' *****************************************************************************************************************
    ' NAME                  : GetNextFreePairNr
    ' FUNCTION              : Returns the next free pairnumber of all paired students
    ' INPUT VARIABLES       : None
    ' OUTPUT VARIABLES      : Next freepairnumber
    ' *****************************************************************************************************************
    Public Function GetNextFreePairNr(ByVal lSessionID As Integer) As Short
        Dim udtStudent As New clsStudent
        Dim i As Short
        For Each udtStudent In GROUP.cGroupMembers
            If udtStudent.lSessionID = lSessionID Then  '  student is in the giving session
                ' Pair IDs of 99 mean not paired and are skipped. Gaps are not reused: pairs 1 and
                ' 3 give 4, and a session with no pairs gives 1. Students are counted here whether
                ' connected or not.
                If udtStudent.lPairID > i And udtStudent.lPairID < 99 Then
                    'get the current highest used pairnumber of the session students
                    i = udtStudent.lPairID
                End If
            End If
        Next
        'use the next one as unused
        GetNextFreePairNr = i + 1
        udtStudent = Nothing
    End Function

    '   ******************************************************************************************
    '    NAME:            GetGroupMemberNames
    '
    '    FUNCTION:        Get the names of all paired students
    '                     Show maximum of eight entries, after that add ' ... '
    '
    '    OUTPUT VARIABLE  Names of all paired students
    '
    '    *******************************************************************************************
    Public Function GetGroupMemberNames(ByVal oStud As clsStudent) As String

        Dim udtStudent As clsStudent
        Dim tooManyNames As Boolean

        ' GROUP is a clsGroup object, containing all connected/present students
        ' cGroupMembers contains a Collection of students.
        For Each udtStudent In GROUP.cGroupMembers
            With udtStudent
                ' is the student currently connected and Present?
                If .bConnected And .Present And .DeviceID = oStud.DeviceID And .lSessionID = oStud.lSessionID Then
                    ' oStud itself is included when it is connected and present, since it shares
                    ' its own pair ID.
                    If .lPairID = oStud.lPairID Then
                        GetGroupMemberNames = GetGroupMemberNames & .sStudentName & ", "
                    End If
                    'Do not add too many names
                    If Len(GetGroupMemberNames) > 200 Then
                        tooManyNames = True
                        Exit For
                    End If
                End If
            End With
        Next udtStudent
        udtStudent = Nothing

        ' When cut off, " ... " is appended after the trailing ", ". Otherwise that last ", " is
        ' stripped. With no match the result stays empty.
        If tooManyNames Then
            GetGroupMemberNames = GetGroupMemberNames & " ... "
        Else
            If Len(GetGroupMemberNames) > 2 Then
                GetGroupMemberNames = Left(GetGroupMemberNames, Len(GetGroupMemberNames) - 2)
            End If
        End If

    End Function

    '   ******************************************************************************************
    '    NAME:            IsAllLinesUsed
    '
    '    FUNCTION:        Check if all the 2 lines are being used
    '                     if yes, returns true
    '
    '    OUTPUT VARIABLE  True or False
    '
    '    *******************************************************************************************
    Public Function IsAllLinesUsed() As Boolean
        Dim udtSession As clsSession
        Dim userLine As Integer

        For Each udtSession In UI.cSessions
            Select Case udtSession.ProgSourceName
                Case SOURCE_NAME_ELICE_MEDIA_FILE
                    userLine = userLine + 1
            End Select
        Next
        ' Two or more sessions playing a media file count as all lines in use.
        If userLine < 2 Then
            IsAllLinesUsed = False
        Else
            IsAllLinesUsed = True
        End If
        udtSession = Nothing
    End Function


    ' *****************************************************************************************************************
    ' NAME                  : IsAllStudentsAnswered
    ' FUNCTION              : Check whether all connected students of the session have answered
    ' INPUT VARIABLES       : Session ID, remote
    ' OUTPUT VARIABLES      : True if all students answered
    ' *****************************************************************************************************************
    Public Function IsAllStudentsAnswered(ByVal lSessionID As Integer, Optional ByRef remote As Boolean = False) As Boolean
        Dim udtStudent As New clsStudent
        Dim sAnswer As String
        IsAllStudentsAnswered = True
        For Each udtStudent In GROUP.cGroupMembers
            With udtStudent
                ' Only connection is checked here, not presence, unlike GetStudentsCount.
                If .bConnected And .lSessionID = lSessionID Then
                    If UI.lOperMode = 0 Then
                        ' In operation mode 0 a visible pair label counts as an answer. In other
                        ' modes the trimmed label text must be non-empty.
                        If Not frmDigiLab.lblStudentPair(.lStudentID).Visible Then
                            IsAllStudentsAnswered = False
                            Exit Function
                        End If
                    Else
                        If remote Then
                            'debug - send random answers
                            frmDigiLab.lblStudentPair(.lStudentID).Text = "123456" & Int(Rnd(99) * 100)
                            sAnswer = Trim(frmDigiLab.lblStudentPair(.lStudentID).Text)
                        Else
                            sAnswer = Trim(frmDigiLab.lblStudentPair(.lStudentID).Text)
                            ' A long entry shows cut to the seat's width (WriteShortName), which
                            ' keeps it whole in Tag.
                            If sAnswer <> "" AndAlso CStr(frmDigiLab.lblStudentPair(.lStudentID).Tag).StartsWith(sAnswer) Then sAnswer = Trim(frmDigiLab.lblStudentPair(.lStudentID).Tag)
                        End If
                        If Len(sAnswer) = 0 Then
                            IsAllStudentsAnswered = False
                            Exit Function
                        Else
                            ' Answers are stored as the loop goes. Students checked before the
                            ' first missing answer get sEnteredID updated even when False is
                            ' returned.
                            .sEnteredID = sAnswer
                        End If
                    End If
                End If
            End With
        Next udtStudent
        udtStudent = Nothing
    End Function


End Module
