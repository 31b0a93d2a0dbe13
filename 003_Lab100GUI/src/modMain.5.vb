' Handles the classroom side of lab sessions: it pairs and unpairs students, marks a session's
' source student, switches student states, shortens names for the classroom labels, and tears down
' the active session. Students live in GROUP.cGroupMembers. A string key there is a student ID, an
' integer index is a 1-based position, and the frmDigiLab label arrays are indexed by student ID.
' A pair or source ID of 99 is the value written whenever a pair or mark is cleared. Calls to the
' sm* routines return nonzero on failure, which is shown through ShowDLLErrorWindow and does not
' stop the caller.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Resources
Partial Module modMain
#Region "Variables"


#Region "Logs and Error Checking"
#End Region

#Region "Admin"

#End Region

#Region "Commands"


#End Region

#End Region

#Region "Sessions"

#Region "Functions"

    ''' <summary>
    ''' Pairs the student IDs returned for a session two at a time, in collection order, and numbers
    ''' each pair upward from the first free pair number. If an odd student is left over, it joins
    ''' the pair made just before it. For example, IDs 4, 6, 8 starting at pair 5 give 4 and 6 pair
    ''' 5, and 8 also pair 5.
    ''' </summary>
    Public Sub PairUnpairedStudents(lSessionID As Int32, ByRef DeviceID As Int32)

        Dim oStudent As New clsStudent
        Dim cPairedStudentIDs As Collection
        Dim lPairNumber As Int32
        cPairedStudentIDs = New Collection   ' collection of studentids overwritten every lPairNumber loop, and then added to the Grouping collection
        Dim lNewSessionID As Int32
        lNewSessionID = 2

        ' The loop below reads only this collection and this returned number. If the collection
        ' comes back empty, nothing is paired.
        lPairNumber = GetNextFreePairNrandStudentsCollection(cPairedStudentIDs, lSessionID, lNewSessionID, DeviceID)

        With frmDigiLab
            ' pair students
            Do Until cPairedStudentIDs.Count = 0
                ' check for odd result of one (first)
                If cPairedStudentIDs.Count = 1 Then
                    ' A single remaining student gets the previous pair number. If it is the only
                    ' student in the collection, that is one below the first free number.
                    GROUP.cGroupMembers(CStr(cPairedStudentIDs(1))).lPairID = lPairNumber - 1
                    WriteGroupName(lPairNumber - 1, GROUP.cGroupMembers(CStr(cPairedStudentIDs(1))).lSessionID)
                    oStudent = Nothing
                    Exit Sub   ' we're done
                End If

                ' Both members take the same pair number; the Remove calls below then advance to
                ' the next two IDs.
                GROUP.cGroupMembers(CStr(cPairedStudentIDs(1))).lPairID = lPairNumber
                GROUP.cGroupMembers(CStr(cPairedStudentIDs(2))).lPairID = lPairNumber

                ' Each member stores its partner's ID plus one. Students 3 and 7 get positions 8
                ' and 4. A partner with ID 0 stores 1, so it cannot be confused with the 0 written
                ' when a student leaves a pair.
                GROUP.cGroupMembers(CStr(cPairedStudentIDs(1))).lPairPosition = GROUP.cGroupMembers(CStr(cPairedStudentIDs(2))).lStudentID + 1
                GROUP.cGroupMembers(CStr(cPairedStudentIDs(2))).lPairPosition = GROUP.cGroupMembers(CStr(cPairedStudentIDs(1))).lStudentID + 1

                ' The names are crossed: each student's pair label shows the other student's
                ' (shortened) name.
                WriteShortName(.lblStudentName.Item(cPairedStudentIDs(2)).Text, .lblStudentPair.Item(cPairedStudentIDs(1)))
                WriteShortName(.lblStudentName.Item(cPairedStudentIDs(1)).Text, .lblStudentPair.Item(cPairedStudentIDs(2)))

                ' Removing index 1 twice drops both paired IDs, because the second shifts into
                ' position 1 after the first removal.
                cPairedStudentIDs.Remove(1)
                cPairedStudentIDs.Remove(1)

                lPairNumber = lPairNumber + 1
            Loop

        End With

        oStudent = Nothing

    End Sub

    ''' <summary>
    ''' Works only when the active method form is in mode 0. It greys every pair label, then shows
    ''' and recolours the labels of all members sharing oStudToHilit's session and pair. Passing
    ''' bHilit False, or no student, just greys every label.
    ''' </summary>
    Public Sub HilightPair(bHilit As Boolean, Optional ByVal oStudToHilit As clsStudent = Nothing)

        Dim oStud As clsStudent

        With frmDigiLab
            For Each oStud In GROUP.cGroupMembers
                ' In any other mode no label changes, but the classroom picture is still refreshed
                ' below.
                If UI.ActiveMethodForm.m_lMode = 0 Then

                    .lblStudentPair.Item(oStud.lStudentID).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))

                    ' Both the session and the pair number must match, because pair numbers on
                    ' their own can repeat across sessions.
                    If bHilit And oStudToHilit IsNot Nothing Then
                        If oStud.lSessionID = oStudToHilit.lSessionID Then
                            If oStud.lPairID = oStudToHilit.lPairID Then

                                .lblStudentPair.Item(oStud.lStudentID).Visible = True
                                .lblStudentPair.Item(oStud.lStudentID).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, SWP_HIDEWINDOW))

                            End If
                        End If
                    End If
                End If
            Next oStud
        End With
        frmDigiLab.picClassroom.Refresh()

        oStud = Nothing

    End Sub

    ''' <summary>
    ''' Takes one student out of a pair or larger group. If the group has exactly two connected,
    ''' present members, the whole pair is dissolved. Otherwise only this student leaves, and the
    ''' members who remain are re-linked.
    ''' </summary>
    Public Sub RemoveFromPairOrGroup(lStudentID As Int32, lPairID As Int32, lSessionID As Int32)

        Dim oStudent As New clsStudent
        Dim nCount As Int16
        nCount = 0
        ' Counts connected, present members with this pair ID across all sessions; lSessionID is
        ' only passed on to RemovePair.
        For Each oStudent In GROUP.cGroupMembers
            If oStudent.bConnected And oStudent.Present Then
                If oStudent.lPairID = lPairID Then nCount = nCount + 1
            End If
        Next oStudent

        ' Passing lStudentID to RemovePair makes that student's label show the prompt text, while
        ' the partner's label is cleared.
        If nCount = 2 Then RemovePair(lPairID, lSessionID, False, lStudentID) : oStudent = Nothing : Exit Sub

        ' else re-order pair group...

        Dim nNewCount As Int16
        Dim nNewGroupMemberList() As Int32
        Dim lResult As Int32

        nNewCount = 0

        ' A second pass detaches the leaving student and gathers the remaining members' IDs in
        ' collection order.
        For Each oStudent In GROUP.cGroupMembers
            If oStudent.bConnected And oStudent.Present Then
                If oStudent.lPairID = lPairID Then
                    If lStudentID = oStudent.lStudentID Then
                        ' Pair ID 99 and position 0 mark the student as unpaired; the teacher-pair
                        ' flag and ID record which student was detached.
                        oStudent.lPairID = 99
                        GROUP.cGroupMembers(CStr(lStudentID)).lPairPosition = 0
                        ' remove group name and set paired student label to flash "click to pair"
                        With frmDigiLab
                            .lblStudentPair.Item(oStudent.lStudentID).Text = TRANSLATION.text(11170, "")
                            .lblStudentPair.Item(oStudent.lStudentID).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))
                        End With
                        bIsTeacherPair = True
                        lTeacherPairStudentID = oStudent.lStudentID
                        ' The library is told the student left the group; a nonzero result is
                        ' reported.
                        lResult = smRemoveFromGroup(oStudent.lStudentID)
                        If lResult Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smRemoveFromGroup(" & oStudent.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
                    Else
                        ' The array grows by one slot per kept member, so after the loop it holds
                        ' exactly nNewCount IDs.
                        ReDim Preserve nNewGroupMemberList(nNewCount)
                        nNewGroupMemberList(nNewCount) = oStudent.lStudentID
                        nNewCount = nNewCount + 1
                    End If
                End If
            End If
        Next oStudent

        ' Only a group reduced to two members gets partner positions and crossed names again. For
        ' a trio 2, 5, 9 losing 5, student 2 gets position 10 and student 9 gets position 3.
        ' Larger remaining groups keep their old positions.
        If nNewCount = 2 Then
            GROUP.cGroupMembers(CStr(nNewGroupMemberList(0))).lPairPosition = (nNewGroupMemberList(1) + 1)
            GROUP.cGroupMembers(CStr(nNewGroupMemberList(1))).lPairPosition = (nNewGroupMemberList(0) + 1)

            WriteShortName(frmDigiLab.lblStudentName.Item(nNewGroupMemberList(0)).Text, frmDigiLab.lblStudentPair.Item(nNewGroupMemberList(1)))
            WriteShortName(frmDigiLab.lblStudentName.Item(nNewGroupMemberList(1)).Text, frmDigiLab.lblStudentPair.Item(nNewGroupMemberList(0)))
        End If

        oStudent = Nothing

    End Sub

    ''' <summary>
    ''' Clears pair lPairID for the connected, present members of one session. It can also send
    ''' per-student video and phone-ungroup calls, and it resets their pair labels.
    ''' </summary>
    Public Sub RemovePair(lPairID As Int32, lSessionID As Int32, Optional ByVal bSendUngroupFunctions As Boolean = False, Optional ByVal lSelectedStudentID As Int32 = -1)
        Dim lResult As Int32
        Dim oStudent As clsStudent

        For Each oStudent In GROUP.cGroupMembers
            If oStudent.bConnected And oStudent.Present Then
                If oStudent.lSessionID = lSessionID Then
                    If oStudent.lPairID = lPairID Then
                        If bSendUngroupFunctions Then
                            ' These calls run before lPairID is overwritten with 99, so
                            ' smPhoneUngroup still receives the real pair number.
                            lResult = smSetVideoForStudent(oStudent.lVideoConnectionID, 197)

                            lResult = smPhoneUngroup(oStudent.lPairID)
                            If lResult Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smPhoneUngroup(" & oStudent.lPairID & ")" & ERR_CANNOT_CONTINUE, False, "")
                        End If
                        oStudent.lPairID = 99

                        ' remove group name and set paired student label to flash "click to pair"
                        With frmDigiLab
                            ' With the default -1 no student matches, so every member's label text
                            ' and Tag (the full name set by WriteShortName) are cleared. Otherwise
                            ' the chosen student gets the prompt text instead.
                            If Not lSelectedStudentID = -1 And lSelectedStudentID = oStudent.lStudentID Then
                                .lblStudentPair.Item(oStudent.lStudentID).Text = TRANSLATION.text(11170, "")
                            Else
                                .lblStudentPair.Item(oStudent.lStudentID).Text = Nothing
                                .lblStudentPair.Item(oStudent.lStudentID).Tag = Nothing
                            End If
                        End With

                    End If
                End If
            End If
        Next oStudent
        oStudent = Nothing

    End Sub

    ''' <summary>
    ''' Sets to 99 the source-student mark of every session whose source is this student, which is
    ''' looked up by string key.
    ''' </summary>
    Public Sub CheckAndRemoveSourceStudents(lStudID As Int32)
        Dim oTestSession As New clsSession
        For Each oTestSession In UI.cSessions
            If oTestSession.lSourceStudentID = GROUP.cGroupMembers(CStr(lStudID)).lStudentID Then
                oTestSession.lSourceStudentID = 99
            End If
        Next oTestSession
        oTestSession = Nothing
    End Sub

    ''' <summary>
    ''' Returns False unless the active tab is a known session and the student is its source. The
    ''' one exception is model-group mode with activity type 2004 or 2009, where a student in the
    ''' same session and the same real pair as the source also counts.
    ''' </summary>
    Public Function isSourceStudent(ByRef oStud As clsStudent) As Boolean
        Dim oSession As clsSession, oSourceStud As clsStudent, lSession As Int32

        ' Returning early leaves the function's default value, False.
        If UI.cSessions.Count = 0 Then Exit Function
        If Not KeyExistsInCollection(UI.sActiveTab, UI.cSessions, lSession) Then Exit Function

        oSession = UI.ActiveSession

        With oSession
            ' A direct match needs no group or activity checks.
            If .lSourceStudentID = oStud.lStudentID Then
                isSourceStudent = True
                oSession = Nothing
                Exit Function
            End If
            If UI.bModelGroup Then
                If .ActivityType = 2004 Or .ActivityType = 2009 Then
                    ' The source ID is used as a 1-based position, ID + 1. The check keeps that
                    ' position within 1..Count; with 10 members, source 9 reads position 10, and
                    ' source 10 is skipped.
                    If GROUP.cGroupMembers.Count > .lSourceStudentID And .lSourceStudentID >= 0 Then
                        oSourceStud = GROUP.cGroupMembers(.lSourceStudentID + 1)

                        If oStud.lSessionID = .lSessionID And oStud.lSessionID = oSourceStud.lSessionID Then
                            ' A source student with pair 99 has no pair, so no partner can inherit
                            ' source status.
                            If Not oSourceStud.lPairID = 99 Then
                                If oSourceStud.lPairID = oStud.lPairID Then isSourceStudent = True
                            End If
                        End If

                        oSourceStud = Nothing
                    End If
                End If
            End If
            oSession = Nothing
        End With
    End Function

    ''' <summary>
    ''' With bSet True, it stores lStudID as the active session's source; Option Strict Off lets the
    ''' Object be converted implicitly. With bSet False and no ID, every session's mark is cleared
    ''' if it names a student of the active session or of session 99. With bSet False and an ID, the
    ''' passed value is not compared; the active session's mark is simply set to 99.
    ''' </summary>
    Public Sub SetSourceStudentID(bSet As Boolean, Optional lStudID As Object = Nothing)

        Dim oStud As New clsStudent, oSession As New clsSession

        If bSet Then
            If Not IsNothing(UI.ActiveSession) Then UI.ActiveSession.lSourceStudentID = lStudID
        Else
            If IsNothing(lStudID) Then
                ' remove all marks

                For Each oSession In UI.cSessions
                    ' The nested loops compare each session's source with every qualifying
                    ' student, so the cost is sessions times members.
                    For Each oStud In GROUP.cGroupMembers
                        If oStud.lSessionID = UI.ActiveSession.lSessionID Or oStud.lSessionID = 99 Then
                            If oSession.lSourceStudentID = oStud.lStudentID Then
                                oSession.lSourceStudentID = 99
                            End If
                        End If
                    Next oStud
                Next oSession
            Else
                ' remove mark from specific student
                UI.ActiveSession.lSourceStudentID = 99
            End If
        End If
        oSession = Nothing
        oStud = Nothing

    End Sub
#End Region

#End Region

#Region "Students"

#Region "Functions"

    ''' <summary>
    ''' Puts the matching connected, present student into state 1.
    ''' </summary>
    Public Sub MonitorStudent(ByRef StudentID As Int32)

        Dim oStudent As New clsStudent

        For Each oStudent In GROUP.cGroupMembers
            If oStudent.bConnected And oStudent.Present Then
                If oStudent.lStudentID = StudentID Then
                    ' The previous state is saved first, so that RemoveState can restore it later.
                    oStudent.lStudentStateOld = oStudent.lStudentState
                    oStudent.lStudentState = 1
                End If
            End If
        Next oStudent
        oStudent = Nothing

    End Sub

    ''' <summary>
    ''' Returns every connected, present student in the given state to its saved lStudentStateOld.
    ''' </summary>
    Public Sub RemoveState(ByRef lStudentState As Int32)

        Dim oStudent As New clsStudent
        Dim bAnsweringStudentRemoved As Boolean
        Dim lResult As Int32

        bAnsweringStudentRemoved = False
        For Each oStudent In GROUP.cGroupMembers
            If oStudent.bConnected And oStudent.Present Then
                If oStudent.lStudentState = lStudentState Then
                    '''' unallow students
                    If oStudent.lStudentState = 2 Then   ' ANSWERING
                        ' For state 2, only the first matching student triggers the
                        ' smSetAnsweringStudent(ID, 0) call. The flag stops repeat calls, while
                        ' every later match is still restored.
                        If Not bAnsweringStudentRemoved Then
                            lResult = smSetAnsweringStudent(oStudent.lStudentID, 0)
                            If lResult Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetAnsweringStudent(" & oStudent.lStudentID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
                            bAnsweringStudentRemoved = True
                        End If
                    End If
                    ' The restore depends on lStudentStateOld having been saved by an earlier call
                    ' such as MonitorStudent.
                    oStudent.lStudentState = oStudent.lStudentStateOld
                End If
            End If
        Next oStudent
        oStudent = Nothing
    End Sub

    ''' <summary>
    ''' Moves connected, present students without self-access into state 3, or back to their saved
    ''' state.
    ''' </summary>
    Public Sub ConnectAllStudents(ByRef p_Connect As Boolean)
        Dim oStudent As New clsStudent
        With frmDigiLab
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.bConnected And oStudent.Present And Not oStudent.bSelfAccess Then
                    If p_Connect Then
                        ' lStudentStateOld is not updated here, so switching back restores
                        ' whatever state was saved last.
                        oStudent.lStudentState = 3
                    Else
                        oStudent.lStudentState = oStudent.lStudentStateOld
                    End If
                End If
            Next oStudent
        End With
        oStudent = Nothing
    End Sub

    ''' <summary>
    ''' Sets state 0 for the same students ConnectAllStudents touches, without saving the old state.
    ''' </summary>
    Public Sub SetAllStudentsStateToNormal()
        Dim oStudent As New clsStudent
        For Each oStudent In GROUP.cGroupMembers
            If oStudent.bConnected And oStudent.Present And Not oStudent.bSelfAccess Then
                oStudent.lStudentState = 0
            End If
        Next oStudent
        oStudent = Nothing
    End Sub

    ''' <summary>
    ''' Unpairs every connected, present member of a session regardless of which pair it was in,
    ''' optionally sending the same video and ungroup calls as RemovePair.
    ''' </summary>
    Public Sub MarkSessionMembersNotPaired(lSessionID As Int32, Optional ByVal bSendUngroupFunctions As Boolean = False)

        Dim oStudent As New clsStudent, lResult As Int32
        With frmDigiLab
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.bConnected And oStudent.Present Then
                    If oStudent.lSessionID = lSessionID Then
                        If bSendUngroupFunctions Then
                            lResult = smSetVideoForStudent(oStudent.lVideoConnectionID, 197)

                            lResult = smPhoneUngroup(oStudent.lPairID)
                            If lResult Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smPhoneUngroup(" & oStudent.lPairID & ")" & ERR_CANNOT_CONTINUE, False, "")
                        End If
                        ' The ungroup call above runs first because it needs the real pair ID
                        ' before it becomes 99.
                        oStudent.lPairID = 99
                        ' Label text and Tag are cleared only when student names are shown; the
                        ' colour is reset either way.
                        If m_bShowStudentName Then
                            .lblStudentPair.Item(oStudent.lStudentID).Text = Nothing
                            .lblStudentPair.Item(oStudent.lStudentID).Tag = Nothing
                        End If
                        .lblStudentPair.Item(oStudent.lStudentID).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))
                    End If
                End If
            Next oStudent
            ' Resets the form's record of the last paired student to the cleared value.
            .LastPairedStudent = 99
        End With
        oStudent = Nothing

    End Sub

    ''' <summary>
    ''' Does nothing when no sessions exist. Otherwise it hides the pair labels of the session's
    ''' connected, present members, optionally blanks and greys them, and repaints.
    ''' </summary>
    Public Sub HidelblPair(lSessionID As Int32, Optional ByVal bClearContentsAlso As Boolean = False)
        Dim oStudent As New clsStudent
        If UI.cSessions.Count > 0 Then
            For Each oStudent In GROUP.cGroupMembers
                If oStudent.bConnected And oStudent.Present Then
                    If oStudent.lSessionID = lSessionID Then
                        frmDigiLab.lblStudentPair.Item(oStudent.lStudentID).Visible = False
                        If bClearContentsAlso Then
                            frmDigiLab.lblStudentPair.Item(oStudent.lStudentID).Text = Nothing
                            frmDigiLab.lblStudentPair.Item(oStudent.lStudentID).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))
                        End If
                    End If
                End If
            Next oStudent

            frmDigiLab.picClassroom.Refresh()

        End If
        oStudent = Nothing

    End Sub

    ' for strings of the form "blah;blah;blah;" it searches for the nth (lTokenNumber) entree and returns the string
    ' sSeparator is the separator between the entrees ("blah;blah;blah;") = ";" in this case...
    ' sTokenList is the full str which is being searched
    Public Function GetStringToken(ByRef lTokenNumber As Int32, ByRef sTokenList As String, ByRef sSeparator As String) As String
        Dim lSepPosition As Int32, lCurrentToken As Int32
        Dim sTemp As String

        lCurrentToken = 0

        sTemp = sTokenList
        If Len(sTemp) Then

            ' Token numbers start at 1. For ("a;b;c;", 2, ";") the first pass yields "a", leaving
            ' "b;c;", and the second pass yields "b". Asking past the last token yields "". A
            ' token number of 0 or less, or an empty list, leaves the default Nothing.
            Do Until lCurrentToken >= lTokenNumber
                lSepPosition = InStr(sTemp, sSeparator)
                lCurrentToken = lCurrentToken + 1

                If lSepPosition Then
                    GetStringToken = Left(sTemp, lSepPosition - 1)
                    ' The remainder starts one character after the separator, so sSeparator must
                    ' be a single character.
                    sTemp = Mid(sTemp, lSepPosition + 1)
                Else
                    GetStringToken = sTemp
                    sTemp = ""
                End If

            Loop

        End If

    End Function

    Function ParseFileName(sPathAndFile As String, sSeparator As String) As String
        Dim lSepPosition As Int32, lMax As Int32, lCurrentToken As Int32
        Dim sTemp As String

        ' this function removes the OLD TS3 path from the file name so that Lab100 Tutor will look for the file in the correct location
        ' who knew that pathnames didn't forever remain with us in their ORIGINAL STATE as file names are not hard-wired into an EXE!
        ' the Old TS3 path was under "c:\Program Files", and the new path is "c:\Sessions"
        ' e.g. ParseFileName("c:\Program Files\Teacher\Sessions\blah.ts3","\") = "blah.ts3"

        sTemp = sPathAndFile
        ' how many separators are there?
        Do While InStr(sTemp, sSeparator)
            ' Counting uses the same single-character step as the extraction loop below.
            sTemp = Right(sTemp, Len(sTemp) - InStr(sTemp, sSeparator))
            lMax = lMax + 1
        Loop

        lMax = lMax + 1  ' coz last one not counted in while loop above...
        lCurrentToken = 0
        sTemp = sPathAndFile
        If Len(sTemp) Then

            ' The last token is taken, so "a\b\c.ts3" counts 2 separators, lMax 3, and returns
            ' "c.ts3". A path ending in the separator returns "".
            Do Until lCurrentToken >= lMax
                lSepPosition = InStr(sTemp, sSeparator)
                lCurrentToken = lCurrentToken + 1

                If lSepPosition Then
                    ParseFileName = Left(sTemp, lSepPosition - 1)
                    sTemp = Mid(sTemp, lSepPosition + 1)
                Else
                    ParseFileName = sTemp
                    sTemp = ""
                End If

            Loop

        End If

    End Function

    ''' <summary>
    ''' Fits a full name into a pair label by measuring it in the auto-sized lblTest and trimming
    ''' characters from the end. It also puts the full name in the tooltip and in the label's Tag.
    ''' </summary>
    Public Sub WriteShortName(ByRef sWholeName As String, ByRef lblControl As Label)
        ' Only an untrimmed name can match here, so a name that was cut is measured again on every
        ' call.
        If lblControl.Text = sWholeName Then Exit Sub
        With frmDigiLab
            .lblTest.AutoSize = True
            .lblTest.Text = sWholeName
            ' Removes one character per pass until 15 times the measured width fits the default
            ' label width. With a constant of 1500, the text stops shrinking once lblTest is 100
            ' pixels wide or less.
            Do While 15 * .lblTest.Width > DEFAULT_STUDENTNAME_LABEL_WIDTH
                .lblTest.Text = Left(.lblTest.Text, Len(.lblTest.Text) - 1)
            Loop
            lblControl.Text = .lblTest.Text
            lblControl.Visible = True

            ' A cut name is left-aligned so its start stays readable; a name that fits is centred.
            If Len(.lblTest.Text) < Len(sWholeName) Then
                lblControl.TextAlign = ContentAlignment.MiddleLeft
            Else
                lblControl.TextAlign = ContentAlignment.MiddleCenter
            End If

            .ToolTip1.SetToolTip(lblControl, sWholeName)
            ' The Tag keeps the full name, which RemovePair and MarkSessionMembersNotPaired clear
            ' along with the text.
            lblControl.Tag = sWholeName
            .picClassroom.Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Ends the active tab's session. The order is: library grouping and session removal, then a
    ''' log entry, then clearing the members' pairs and marks, then unloading the tab's forms, then
    ''' choosing what to show next.
    ''' </summary>
    Public Sub RemoveActiveSession()
        Dim lResult As Int32, lSelectedSession As Int32
        Dim oSession As clsSession

        If Not KeyExistsInCollection(UI.sActiveTab, UI.cSessions, lSelectedSession) Then Exit Sub

        oSession = UI.ActiveSession

        ' Grouping is removed before the session itself; both failures are reported, and the
        ' teardown continues.
        lResult = smRemoveGrouping(oSession.lSessionID)
        If lResult Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smRemoveGrouping(" & oSession.lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")

        If UI.ActiveSession.ActivityType = 2010 Then
            ' hide APExamViewer
            frmDigiLab.APExamCode = ""
        End If

        lResult = smRemoveSession(oSession.lSessionID)
        If lResult Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smRemoveSession(" & oSession.lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")

        APPLOG.WriteLine(("Session" & oSession.lSessionID & " ended."))
        ' Called without the ungroup flag, so no per-student video or phone calls are sent here.
        MarkSessionMembersNotPaired(oSession.lSessionID)
        Call RemoveSessionMarksFromStudents(oSession.lSessionID)
        oSession = Nothing

        ' This also removes the session from UI.cSessions, so the Count check below sees the
        ' session already gone.
        UnloadTMethodForm(UI.sActiveTab)
        UnloadStatusBarForm(UI.sActiveTab)

        ' If sessions remain, the first existing tab becomes active and the tab bar, status bar,
        ' method form and student icons are redrawn for it.
        If UI.cSessions.Count > 0 Then    ' tab
            UI.sActiveTab = frmTab.GetFirstExistingTab()
            Call frmTab.UpdateTabs(UI.sActiveTab, False)
            Call UpdateStatusBar(UI.sActiveTab)
            Call ShowMethodForm(UI.sActiveTab)


            HilightActiveSessionStudents()
            RefreshStudentIcons(-1)
            SetStatusTexts()
        Else   ' end of last tab
            ' After the last session ends, monitoring is restarted, the active tab is cleared,
            ' student states go back to 0, and the tab form is closed.
            lResult = smStartMonitor(1, 0)
            If lResult Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 1 & ",0" & ")" & ERR_CANNOT_CONTINUE, False, "")
            UI.sActiveTab = Nothing
            SetAllStudentsStateToNormal()
            RefreshStudentIcons(-1)
            frmTab.Close()
            frmTab = Nothing
            frmDigiLab.imgCornerBtmRight.Image = frmDigiLab.imgBtmRightCorner.Item(0).Image
        End If
        SetOnTheAirLight(False)
        frmDigiLab.UpdateMainButtons()
        SetForegroundWindow(frmDigiLab.Handle.ToInt32)
    End Sub

    ''' <summary>
    ''' Clears teacher-call flags. Target 0 is one student, found at position lTargetID + 1; target
    ''' 1 is one session's members; target 2 is everyone; other targets change nothing. The return
    ''' value is never assigned, so it is 0.
    ''' </summary>
    Public Function ResetTeacherCalls(lTarget As Int32, lTargetID As Int32) As Int32
        Dim oStudent As clsStudent
        Dim lResult As Int32

        Select Case lTarget
            Case 0
                ' Only the flag is cleared for a single student; no smTeacherCall is sent.
                GROUP.cGroupMembers(lTargetID + 1).bTeacherCall = False
            Case 1
                For Each oStudent In GROUP.cGroupMembers
                    If oStudent.lSessionID = lTargetID Then
                        If oStudent.bTeacherCall Then
                            ' Only students whose flag is set are sent the reset call, and the
                            ' flag is cleared afterwards even if the call fails.
                            lResult = smTeacherCall(oStudent.lStudentID, 0)
                            If lResult Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smTeacherCall(" & oStudent.lStudentID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
                            oStudent.bTeacherCall = False
                        End If

                    End If
                Next oStudent
            Case 2
                For Each oStudent In GROUP.cGroupMembers
                    If oStudent.bTeacherCall Then
                        lResult = smTeacherCall(oStudent.lStudentID, 0)
                        If lResult Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smTeacherCall(" & oStudent.lStudentID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
                        oStudent.bTeacherCall = False
                    End If
                Next oStudent
        End Select
        oStudent = Nothing

    End Function

    ' Used for closing and disposing  
    Public Sub UnloadTMethodForm(ByRef sRefKey As String)
        ' Closes the method form whose session ID string equals the tab key. The same key is then
        ' removed from both UI.cMethodForms and UI.cSessions, because forms and sessions share the
        ' tab key.
        Dim oThisMethod As frmTMethod
        For Each oThisMethod In UI.cMethodForms
            If oThisMethod.SessionID.ToString = sRefKey Then
                oThisMethod.Close()
                Exit For
            End If
        Next oThisMethod

        ' Both removals use sRefKey directly, so the key must exist in both collections.
        UI.cMethodForms.Remove(sRefKey)
        UI.cSessions.Remove(sRefKey)
        oThisMethod.Dispose()
        oThisMethod = Nothing
    End Sub

#End Region

#End Region

End Module
