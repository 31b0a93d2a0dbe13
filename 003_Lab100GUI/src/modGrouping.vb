''' <summary>
''' Assigns the connected students of the active session to numbered groups of m_iGroupSize, working
''' through devices 0 to 4 in turn. A student is free while lPairID is 99. MakeGroups2 asks small
''' query functions for free students on the current device, writes the group number into lPairID
''' and shows it on the student's label. The counter g carries over between devices, so numbering
''' continues from one device to the next. Each loop check first frees students whose label still
''' shows the paired text.
''' </summary>
Module modGrouping


    ''' <summary>
    ''' Returns the lStudentID of a free student on device did in the active session, or -1 if there
    ''' is none. Methods 1 and 2 take the first match in collection order, method 0 picks at random,
    ''' and any other method returns -1.
    ''' </summary>
    Private Function getFreeStudent(ByVal did As Integer) As Short
        Dim s As clsStudent = New clsStudent
        getFreeStudent = -1
        If m_lPairingMethod = 1 Or m_lPairingMethod = 2 Then
            For Each s In GROUP.cGroupMembers
                If s.bConnected Then

                    If (s.DeviceID = did) And s.lSessionID = UI.cSessions(UI.sActiveTab).lSessionID And s.lPairID = 99 Then
                        getFreeStudent = s.lStudentID
                        Exit For
                    End If
                End If
            Next
        End If

        If m_lPairingMethod = 0 Then
            Dim aList() As Integer
            Dim m As Short
            m = 0
            For Each s In GROUP.cGroupMembers
                If s.bConnected Then
                    If (s.DeviceID = did) And s.lSessionID = UI.cSessions(UI.sActiveTab).lSessionID And s.lPairID = 99 Then
                        ReDim Preserve aList(m)
                        aList(m) = s.lStudentID
                        m += 1
                    End If
                End If
            Next
            If m > 0 Then
                ' Rnd is in [0,1), so with three candidates Int(3 * Rnd()) gives 0, 1 or 2, always
                ' a valid index.
                getFreeStudent = aList(Int((UBound(aList) + 1) * Rnd()))
            End If
        End If
        s = Nothing
    End Function

    Private Function remainingFreeStudentInDevice(ByVal did As Integer) As Short
        Dim s As clsStudent = New clsStudent
        remainingFreeStudentInDevice = 0
        For Each s In GROUP.cGroupMembers
            If s.bConnected Then
                If (s.DeviceID = did) And s.lSessionID = UI.cSessions(UI.sActiveTab).lSessionID And s.lPairID = 99 Then
                    remainingFreeStudentInDevice = remainingFreeStudentInDevice + 1
                End If
            End If
        Next
        s = Nothing
    End Function
    ''' <summary>
    ''' Each connected active-session student is passed to removeGroupingInfoFromStudent before the
    ''' check, and this happens again on every loop test in MakeGroups2.
    ''' </summary>
    Private Function isThereUngroupedStudent() As Boolean
        Dim s As clsStudent = New clsStudent
        isThereUngroupedStudent = False
        For Each s In GROUP.cGroupMembers
            If s.bConnected Then
                If s.lSessionID = UI.cSessions(UI.sActiveTab).lSessionID Then
                    removeGroupingInfoFromStudent(s)
                    If s.lPairID = 99 Then
                        isThereUngroupedStudent = True
                    End If
                End If
            End If
        Next
        s = Nothing
    End Function
    ''' <summary>
    ''' Only the first 9 characters are compared, so any label starting with text 10582 matches,
    ''' whatever follows. A match blanks the label and makes the student free again. Group labels
    ''' written with text 10581 are left alone.
    ''' </summary>
    Private Sub removeGroupingInfoFromStudent(ByRef oStud As clsStudent)
        Dim oldText As String = Left(frmDigiLab.lblStudentPair(oStud.lStudentID).Text, 9)
        Dim pairedText As String = Left(TRANSLATION.text(10582, ""), 9)
        If oldText = pairedText Then
            frmDigiLab.lblStudentPair(oStud.lStudentID).Text = Nothing
            frmDigiLab.lblStudentPair(oStud.lStudentID).Tag = Nothing
            oStud.lPairID = 99
        End If


    End Sub
    ''' <summary>
    ''' Gives the highest group number on device did, or across all devices when did is -1, and 0
    ''' when no one is grouped.
    ''' </summary>
    Private Function getMaxGroupNum(ByVal did As Integer) As Short
        Dim s As clsStudent = New clsStudent
        getMaxGroupNum = 0
        For Each s In GROUP.cGroupMembers
            If s.bConnected And (s.DeviceID = did Or did = -1) Then
                If (s.lSessionID = UI.cSessions(UI.sActiveTab).lSessionID) And s.lPairID <> 99 Then
                    If getMaxGroupNum < s.lPairID Then getMaxGroupNum = s.lPairID
                End If
            End If
        Next
        s = Nothing
    End Function
    ''' <summary>
    ''' Counts over every device and session, not just the active one.
    ''' </summary>
    Private Function getGroupSize(ByVal gnum As Short) As Short
        Dim s As clsStudent = New clsStudent
        getGroupSize = 0
        For Each s In GROUP.cGroupMembers
            If s.bConnected And s.lPairID = gnum Then
                getGroupSize = getGroupSize + 1
            End If
        Next
        s = Nothing
    End Function

    ''' <summary>
    ''' Example with m_iGroupSize 3, seven free students on device 0 and g = 1: groups 1 and 2 fill,
    ''' the one left over joins group 2, which ends with four, and device 1 starts at group 3.
    ''' </summary>
    Public Sub MakeGroups2()
        Dim s As clsStudent = New clsStudent
        Dim d As Integer
        Dim g As Integer = 1
        Dim gs As Short = 0
        Dim sn As Short
        Dim i As Short
        Dim z As Boolean
        Dim ng As Integer
        With frmDigiLab
            d = 0 'device Dd
            g = 1
            While (isThereUngroupedStudent() And d < 5)
                ' With at most one free student left on the device, method 2 reopens that device's
                ' last group. It starts a new number above all groups only when that group is
                ' already larger than m_iGroupSize.
                If m_lPairingMethod = 2 Then
                    If remainingFreeStudentInDevice(d) > 1 Then
                        g = getMaxGroupNum(-1) + 1
                        gs = 0
                    Else
                        g = getMaxGroupNum(d)
                        gs = getGroupSize(g)
                        If m_iGroupSize - gs < 0 Then
                            g = getMaxGroupNum(-1) + 1
                            gs = 0
                        End If
                    End If
                Else
                    gs = 0
                End If
                z = False
                ' Keeps filling while enough free students remain to complete the current group. A
                ' full group closes, g moves on, and z records that a group was closed.
                Do While remainingFreeStudentInDevice(d) >= (m_iGroupSize - gs)
                    sn = getFreeStudent(d)
                    If sn >= 0 Then
                        gs += 1
                        ' The member collection is indexed at lStudentID + 1, while the label
                        ' array is indexed by lStudentID.
                        GROUP.cGroupMembers(sn + 1).lPairID = g
                        WriteShortName(TRANSLATION.text(10581, "") + " " & g, .lblStudentPair(sn))
                        .lblStudentPair(sn).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))
                        .lblStudentPair(sn).Visible = True


                        If gs >= m_iGroupSize Then
                            gs = 0
                            g = g + 1
                            z = True
                        End If
                    Else
                        Exit Do
                    End If
                Loop

                ' A single leftover joins the group just closed (g - 1) so it is not left alone.
                If remainingFreeStudentInDevice(d) = 1 Then
                    If gs = 0 And z Then g -= 1
                    If g = 0 Then g = getMaxGroupNum(-1) + 1
                    sn = getFreeStudent(d)
                    If sn >= 0 Then
                        gs += 1
                        GROUP.cGroupMembers(sn + 1).lPairID = g
                        WriteShortName(TRANSLATION.text(10581, "") + " " & g, .lblStudentPair(sn))
                        .lblStudentPair(sn).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))
                        .lblStudentPair(sn).Visible = True
                    End If
                Else
                    ' Two or more leftovers too few for a full group form one smaller group,
                    ' started fresh if the current group already has members.
                    If remainingFreeStudentInDevice(d) > 0 And gs <> 0 Then
                        gs = 0
                        g = g + 1
                    End If
                    While remainingFreeStudentInDevice(d) > 0
                        sn = getFreeStudent(d)
                        If sn >= 0 Then
                            gs += 1
                            GROUP.cGroupMembers(sn + 1).lPairID = g
                            WriteShortName(TRANSLATION.text(10581, "") + " " & g, .lblStudentPair(sn))
                            .lblStudentPair(sn).ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(80, 80, 80))
                            .lblStudentPair(sn).Visible = True
                        End If
                    End While
                End If
                ' Moves past a partly filled group so that, where g is kept, the next device
                ' starts a new group.
                If gs <> 0 Then
                    g = g + 1
                End If

                d = d + 1
            End While
        End With
        s = Nothing
        HilightActiveSessionStudents()
        RefreshStudentIcons(-1)

    End Sub
End Module
