' Assigns partners to the current session's students on frmDigiLab. Students are fetched as four
' separate groups, and pairing happens only within a group. MakePairs clears state, copies each
' group's student IDs into a Collection, then pairs them at random, pairs neighbours in fetch
' order, or, in manual mode, only resets m_lMode. Each pair gets a shared, increasing lPairID and
' mutual lPairPosition values in GROUP.cGroupMembers, and each partner's name is written to the
' other's pair label. Afterwards every group goes through UnpairInterruptedStudents and
' PairUnpairedStudents before the display is redrawn.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

#Region "Pairing Methods"
    ''' <summary>
    ''' Builds pairs according to m_lPairingMethod: 0 is random, 1 is sequential and 2 is manual.
    ''' Any other value skips pairing but still runs the follow-up passes and the refresh.
    ''' </summary>
    Private Sub MakePairs()
        ' The Collections are used by the random method. Drawing from them and removing each drawn
        ' ID guarantees that no student is picked twice within a group.
        Dim oColA As New Collection
        Dim oColR As New Collection
        Dim oColP As New Collection
        Dim oCol5 As New Collection
        ' Holds a 1-based Collection index, so Short is enough while a group has fewer than 32768
        ' students.
        Dim lRand As Short
        Dim i As Integer
        ' Never reset between groups, so pair numbers keep counting up across all four groups and
        ' stay unique for the whole session.
        Dim lPairID As Short
        Dim vStudentA As Object
        Dim vStudentR As Object
        Dim vStudentP As Object
        Dim v5 As Object
        Dim lNewID As Short
        Dim lOldID As Short
        Dim lRowCounter As Integer

        '   SEED RANDOMIZER
        Randomize()

        '   CREATE COLLECTION OF ENLARGED STUDENT ARRAY

        'REMOVE ALL STUDENTS
        RemoveState(1)

        'GET ALL ACTIVE STUDENTS WHO DIDN'T INTERRUPT - THIS SUB TESTS THE STATE, IF THE ARRAY IS EMPTY
        vStudentA = GetStudentsArray(True, m_oSes.lSessionID, False, 0)
        ' The last argument selects the group (0 to 3). The same values are later passed as
        ' lRowCounter to the two follow-up routines.
        vStudentR = GetStudentsArray(True, m_oSes.lSessionID, False, 1)
        vStudentP = GetStudentsArray(True, m_oSes.lSessionID, False, 2)
        v5 = GetStudentsArray(True, m_oSes.lSessionID, False, 3)

        ' A group whose result is DBNull is skipped here and again in the pairing step, leaving
        ' its Collection empty.
        If Not IsDBNull(vStudentA) Then
            For i = 0 To UBound(vStudentA)
                oColA.Add(vStudentA(i))
            Next i
        End If

        If Not IsDBNull(vStudentR) Then
            For i = 0 To UBound(vStudentR)
                oColR.Add(vStudentR(i))
            Next i
        End If

        If Not IsDBNull(vStudentP) Then
            For i = 0 To UBound(vStudentP)
                oColP.Add(vStudentP(i))
            Next
        End If

        If Not IsDBNull(v5) Then
            For i = 0 To UBound(v5)
                oCol5.Add(v5(i))
            Next
        End If

        'BEGIN PAIRS

        Select Case m_lPairingMethod

            ' For each group, each loop step takes one random student, plus a second one when any
            ' remain. The loop runs ceiling(n/2) times. For example, 5 students gives i = 0, 2, 4,
            ' which makes two pairs and one single.
            Case Is = 0 'Random
                With frmDigiLab

                    If Not IsDBNull(vStudentA) Then
                        For i = 0 To UBound(vStudentA) Step 2

                            ' Rnd returns a value in [0,1), so the result runs from 1 to Count,
                            ' which matches Collection's 1-based indexing. With Count = 3 and Rnd
                            ' = 0.9, Int(3.7) = 3 selects the last item.
                            lRand = CShort(Int(oColA.Count * Rnd() + 1))
                            lNewID = CShort(oColA(lRand))

                            ' Removing the drawn item shrinks Count. Because the loop bound and
                            ' the number of draws both come from the same array, the Collection
                            ' never runs out mid-loop.
                            oColA.Remove(lRand)

                            ' The counter is raised even when this student ends up alone. For
                            ' example, a group of 3 uses pair numbers 1 and 2, the single student
                            ' then gets 99, and the next group starts at 3.
                            lPairID = lPairID + 1

                            GROUP.cGroupMembers.Item(CStr(lNewID)).lPairID = lPairID

                            ' This is true only while at least one more student remains after the
                            ' one just drawn. With UBound = 4, i = 4 fails the test and falls
                            ' through to the single-student branch.
                            If i < UBound(vStudentA) Then

                                lRand = CShort(Int(oColA.Count * Rnd() + 1))
                                lOldID = CShort(oColA(lRand))
                                oColA.Remove(lRand)

                                ' lblStudentName and lblStudentPair are indexed by student ID, so
                                ' each student's pair label receives the other student's name.
                                WriteShortName(.lblStudentName(lOldID).Text, .lblStudentPair(lNewID))
                                WriteShortName(.lblStudentName(lNewID).Text, .lblStudentPair(lOldID))

                                ' Each partner stores the other partner's lStudentID plus one.
                                ' Both sides are written so that the link reads the same from
                                ' either student.
                                GROUP.cGroupMembers.Item(CStr(lNewID)).lPairPosition = GROUP.cGroupMembers.Item(CStr(lOldID)).lStudentID + 1
                                GROUP.cGroupMembers.Item(CStr(lOldID)).lPairPosition = GROUP.cGroupMembers.Item(CStr(lNewID)).lStudentID + 1

                                GROUP.cGroupMembers.Item(CStr(lOldID)).lPairID = lPairID
                            Else
                                ' Overwrites the pair number just assigned. It marks the odd
                                ' student left over in an odd-sized group.
                                GROUP.cGroupMembers.Item(CStr(lNewID)).lPairID = 99
                            End If
                        Next
                    End If

                    ' Same random draw as the first group, applied to the second group's
                    ' Collection. Pair numbers continue from where the first group stopped.
                    If Not IsDBNull(vStudentR) Then
                        For i = 0 To UBound(vStudentR) Step 2
                            lRand = CShort(Int(oColR.Count * Rnd() + 1))
                            lNewID = CShort(oColR(lRand))

                            oColR.Remove(lRand)

                            lPairID = lPairID + 1

                            GROUP.cGroupMembers.Item(CStr(lNewID)).lPairID = lPairID

                            If i < UBound(vStudentR) Then

                                lRand = CShort(Int(oColR.Count * Rnd() + 1))
                                lOldID = CShort(oColR(lRand))
                                oColR.Remove(lRand)

                                WriteShortName(.lblStudentName(lOldID).Text, .lblStudentPair(lNewID))
                                WriteShortName(.lblStudentName(lNewID).Text, .lblStudentPair(lOldID))

                                GROUP.cGroupMembers.Item(CStr(lNewID)).lPairPosition = GROUP.cGroupMembers.Item(CStr(lOldID)).lStudentID + 1
                                GROUP.cGroupMembers.Item(CStr(lOldID)).lPairPosition = GROUP.cGroupMembers.Item(CStr(lNewID)).lStudentID + 1

                                GROUP.cGroupMembers.Item(CStr(lOldID)).lPairID = lPairID
                            Else
                                GROUP.cGroupMembers.Item(CStr(lNewID)).lPairID = 99
                            End If
                        Next
                    End If


                    ' Third group, same random procedure and the same continuing pair counter.
                    If Not IsDBNull(vStudentP) Then
                        For i = 0 To UBound(vStudentP) Step 2
                            lRand = CShort(Int(oColP.Count * Rnd() + 1))
                            lNewID = CShort(oColP(lRand))

                            oColP.Remove(lRand)

                            lPairID = lPairID + 1

                            GROUP.cGroupMembers.Item(CStr(lNewID)).lPairID = lPairID

                            If i < UBound(vStudentP) Then

                                lRand = CShort(Int(oColP.Count * Rnd() + 1))
                                lOldID = CShort(oColP(lRand))
                                oColP.Remove(lRand)

                                WriteShortName(.lblStudentName(lOldID).Text, .lblStudentPair(lNewID))
                                WriteShortName(.lblStudentName(lNewID).Text, .lblStudentPair(lOldID))

                                GROUP.cGroupMembers.Item(CStr(lNewID)).lPairPosition = GROUP.cGroupMembers.Item(CStr(lOldID)).lStudentID + 1
                                GROUP.cGroupMembers.Item(CStr(lOldID)).lPairPosition = GROUP.cGroupMembers.Item(CStr(lNewID)).lStudentID + 1

                                GROUP.cGroupMembers.Item(CStr(lOldID)).lPairID = lPairID
                            Else
                                GROUP.cGroupMembers.Item(CStr(lNewID)).lPairID = 99
                            End If
                        Next
                    End If

                    ' Fourth group, same random procedure. Only students within this group are
                    ' paired with each other.
                    If Not IsDBNull(v5) Then
                        For i = 0 To UBound(v5) Step 2
                            lRand = CShort(Int(oCol5.Count * Rnd() + 1))
                            lNewID = CShort(oCol5(lRand))

                            oCol5.Remove(lRand)

                            lPairID = lPairID + 1

                            GROUP.cGroupMembers.Item(CStr(lNewID)).lPairID = lPairID

                            If i < UBound(v5) Then

                                lRand = CShort(Int(oCol5.Count * Rnd() + 1))
                                lOldID = CShort(oCol5(lRand))
                                oCol5.Remove(lRand)

                                WriteShortName(.lblStudentName(lOldID).Text, .lblStudentPair(lNewID))
                                WriteShortName(.lblStudentName(lNewID).Text, .lblStudentPair(lOldID))

                                GROUP.cGroupMembers.Item(CStr(lNewID)).lPairPosition = GROUP.cGroupMembers.Item(CStr(lOldID)).lStudentID + 1
                                GROUP.cGroupMembers.Item(CStr(lOldID)).lPairPosition = GROUP.cGroupMembers.Item(CStr(lNewID)).lStudentID + 1

                                GROUP.cGroupMembers.Item(CStr(lOldID)).lPairID = lPairID
                            Else
                                GROUP.cGroupMembers.Item(CStr(lNewID)).lPairID = 99
                            End If
                        Next
                    End If
                End With

            ' Pairs adjacent entries in the order the array was returned: elements 0 and 1, then 2
            ' and 3, and so on. The Collections are not used in this branch.
            Case Is = 1 'Sequential
                With frmDigiLab

                    If Not IsDBNull(vStudentA) Then
                        For i = 0 To UBound(vStudentA) Step 2
                            lPairID = lPairID + 1
                            ' Array elements are converted with CStr because GROUP.cGroupMembers
                            ' is keyed by the student ID as a string.
                            GROUP.cGroupMembers.Item(CStr(vStudentA(i))).lPairID = lPairID
                            If i < UBound(vStudentA) Then
                                ' The array element itself is used directly as the label index, so
                                ' every returned ID must match an existing label on frmDigiLab.
                                WriteShortName(.lblStudentName(vStudentA(i + 1)).Text, .lblStudentPair(vStudentA(i)))
                                WriteShortName(.lblStudentName(vStudentA(i)).Text, .lblStudentPair(vStudentA(i + 1)))
                                GROUP.cGroupMembers.Item(CStr(vStudentA(i + 1))).lPairID = lPairID
                                GROUP.cGroupMembers.Item(CStr(vStudentA(i))).lPairPosition = GROUP.cGroupMembers.Item(CStr(vStudentA(i + 1))).lStudentID + 1
                                GROUP.cGroupMembers.Item(CStr(vStudentA(i + 1))).lPairPosition = GROUP.cGroupMembers.Item(CStr(vStudentA(i))).lStudentID + 1
                            Else
                                ' The last element of an odd-length array has no neighbour and is
                                ' marked 99. For example, with 3 students, element 2 gets 99.
                                GROUP.cGroupMembers.Item(CStr(vStudentA(i))).lPairID = 99
                            End If
                        Next
                    End If

                    ' Same neighbour pairing for the second group, continuing the pair counter.
                    If Not IsDBNull(vStudentR) Then
                        For i = 0 To UBound(vStudentR) Step 2
                            lPairID = lPairID + 1
                            GROUP.cGroupMembers.Item(CStr(vStudentR(i))).lPairID = lPairID
                            If i < UBound(vStudentR) Then
                                WriteShortName(.lblStudentName(vStudentR(i + 1)).Text, .lblStudentPair(vStudentR(i)))
                                WriteShortName(.lblStudentName(vStudentR(i)).Text, .lblStudentPair(vStudentR(i + 1)))
                                GROUP.cGroupMembers.Item(CStr(vStudentR(i + 1))).lPairID = lPairID
                                GROUP.cGroupMembers.Item(CStr(vStudentR(i))).lPairPosition = GROUP.cGroupMembers.Item(CStr(vStudentR(i + 1))).lStudentID + 1
                                GROUP.cGroupMembers.Item(CStr(vStudentR(i + 1))).lPairPosition = GROUP.cGroupMembers.Item(CStr(vStudentR(i))).lStudentID + 1
                            Else
                                GROUP.cGroupMembers.Item(CStr(vStudentR(i))).lPairID = 99
                            End If
                        Next
                    End If

                    ' Same neighbour pairing for the third group.
                    If Not IsDBNull(vStudentP) Then
                        For i = 0 To UBound(vStudentP) Step 2
                            lPairID = lPairID + 1
                            GROUP.cGroupMembers.Item(CStr(vStudentP(i))).lPairID = lPairID
                            If i < UBound(vStudentP) Then
                                WriteShortName(.lblStudentName(vStudentP(i + 1)).Text, .lblStudentPair(vStudentP(i)))
                                WriteShortName(.lblStudentName(vStudentP(i)).Text, .lblStudentPair(vStudentP(i + 1)))
                                GROUP.cGroupMembers.Item(CStr(vStudentP(i + 1))).lPairID = lPairID
                                GROUP.cGroupMembers.Item(CStr(vStudentP(i))).lPairPosition = GROUP.cGroupMembers.Item(CStr(vStudentP(i + 1))).lStudentID + 1
                                GROUP.cGroupMembers.Item(CStr(vStudentP(i + 1))).lPairPosition = GROUP.cGroupMembers.Item(CStr(vStudentP(i))).lStudentID + 1
                            Else
                                GROUP.cGroupMembers.Item(CStr(vStudentP(i))).lPairID = 99
                            End If
                        Next
                    End If

                    ' Same neighbour pairing for the fourth group. The last odd element is marked
                    ' 99 as in the other groups.
                    If Not IsDBNull(v5) Then
                        For i = 0 To UBound(v5) Step 2
                            lPairID = lPairID + 1
                            GROUP.cGroupMembers.Item(CStr(v5(i))).lPairID = lPairID
                            If i < UBound(v5) Then
                                WriteShortName(.lblStudentName(v5(i + 1)).Text, .lblStudentPair(v5(i)))
                                WriteShortName(.lblStudentName(v5(i)).Text, .lblStudentPair(v5(i + 1)))
                                GROUP.cGroupMembers.Item(CStr(v5(i + 1))).lPairID = lPairID
                                GROUP.cGroupMembers.Item(CStr(v5(i))).lPairPosition = GROUP.cGroupMembers.Item(CStr(v5(i + 1))).lStudentID + 1
                                GROUP.cGroupMembers.Item(CStr(v5(i + 1))).lPairPosition = GROUP.cGroupMembers.Item(CStr(v5(i))).lStudentID + 1
                            Else
                                GROUP.cGroupMembers.Item(CStr(v5(i))).lPairID = 99
                            End If
                        Next
                    End If
                End With

            ' No pairs are built in this branch. Only m_lMode is reset, and the follow-up passes
            ' below still run.
            Case Is = 2 'Manual Mode
                m_lMode = 0

        End Select


        'LOOP THROUGH ALL # OF PAIR METHODS -> 4
        For lRowCounter = 0 To 3
            ' Runs for every group after the pairing step, whichever method was chosen, so it also
            ' acts on pairs just created above.
            UnpairInterruptedStudents(m_oSes.lSessionID, lRowCounter)
        Next

        'PAIR UNPAIRED, NON-INTERRUPTED STUDENTS
        For lRowCounter = 0 To 3
            ' Runs only after all four groups have been through the unpair pass, so students freed
            ' by that pass can be paired again here.
            PairUnpairedStudents(m_oSes.lSessionID, lRowCounter)
        Next

        'REFRESH GRAPHICS
        HilightActiveSessionStudents()
        ' Redrawing comes last, so the icons reflect the final lPairID and lPairPosition values
        ' set by all the preceding steps.
        RefreshStudentIcons(-1)
    End Sub
#End Region
End Class
