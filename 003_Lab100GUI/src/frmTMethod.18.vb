' Lets the teacher split the students of the active session into numbered groups or pairs, and
' saves or reloads those assignments as a text file. Automatic grouping works in chunks of the
' size typed in txtGroupSize, picking students either at random or in list order. It does this
' separately for four student lists. Every path writes the result to the lPairID of members in
' GROUP.cGroupMembers. It shows the result on frmDigiLab.lblStudentPair, whose index is the
' student ID. Saving and loading share one "studentID-pairID;" text format, and both choose a GTX
' or PTX extension from the session's ActivityType.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Builds groups for the current session from four student lists. It gives each full chunk of
	''' txtGroupSize students a new group number and labels each member, then runs the follow-up
	''' grouping and display calls for every list.
	''' </summary>
	Private Sub MakeGroups()
        Dim AvailableStudents As New Collection
        Dim AvailableStudentsConnected As New Collection
        Dim AvailableStudentsGroup1 As New Collection
        Dim AvailableStudentsGroup2 As New Collection
        ' Seeds Rnd from the system timer, so random groupings differ from run to run.
        Randomize()
        Dim lStudentID As Short, l As Integer
        Dim lIndex As Short, i As Integer
        Dim lGroupID As Short

		Dim students As Object
		Dim studentsGroup1 As Object
		Dim studentsGroup2 As Object
        Dim studentsGroup3 As Object


        'Remove student states for this session
        RemoveState(1)

        'Build list of active students for this session
        students = GetStudentsArray(True, m_oSes.lSessionID, False, 0)
        ' The last argument selects one of four lists (0 to 3). Each list is grouped on its own
        ' below, so no group mixes students from two lists.
        studentsGroup1 = GetStudentsArray(True, m_oSes.lSessionID, False, 1)
        studentsGroup2 = GetStudentsArray(True, m_oSes.lSessionID, False, 2)
        studentsGroup3 = GetStudentsArray(True, m_oSes.lSessionID, False, 3)


        ' A DBNull result is treated as no students. Its collection then stays empty and its
        ' grouping block is skipped. Collections are 1-based, unlike the 0-based arrays.
        If Not IsDbnull(students) Then
            For l = 0 To UBound(students)
                AvailableStudents.Add(students(l))
            Next l
        End If

        If Not IsDbnull(studentsGroup1) Then
            For l = 0 To UBound(studentsGroup1)
                AvailableStudentsGroup1.Add(studentsGroup1(l))
            Next l
        End If

        If Not IsDbnull(studentsGroup2) Then
            For l = 0 To UBound(studentsGroup2)
                AvailableStudentsGroup2.Add(studentsGroup2(l))
            Next l
        End If


        If Not IsDbnull(studentsGroup3) Then
            For l = 0 To UBound(studentsGroup3)
                AvailableStudentsConnected.Add(studentsGroup3(l))
            Next l
        End If


        'Make pairs
        Select Case m_lPairingMethod
            Case 0, 1
                ' A size below 1 skips automatic grouping, including text that Val reads as 0.
                ' Control then goes straight to the calls after End Select.
                If CInt(Val(txtGroupSize.Text)) < 1 Then Exit Select
                With frmDigiLab


                    If Not IsDbnull(students) Then

                        ' Each outer pass opens a new group number. lGroupID is never reset, so
                        ' numbering runs on across all four lists. Example: 5 students with size 2
                        ' give groups 1 and 2, and the fifth student is left over. The list 1
                        ' students then start at group 3.
                        For l = 0 To UBound(students) Step Val(txtGroupSize.Text)

                            lGroupID = lGroupID + 1

                            For i = 1 To Val(txtGroupSize.Text)

                                ' Stops filling a group once the collection is empty.
                                If AvailableStudents.Count <= 0 Then Exit For

                                ' For method 0, Int(Count * Rnd() + 1) gives an index from 1 to
                                ' Count because Rnd is in [0, 1). For example, Count 3 and Rnd 0.7
                                ' give Int(3.1) = 3. Removing the chosen item keeps a student from
                                ' being picked twice. Method 1 always takes item 1, so groups
                                ' follow the array's order.
                                If m_lPairingMethod = 0 Then
                                    'Random
                                    lIndex = Int(AvailableStudents.Count * Rnd() + 1)
                                    lStudentID = AvailableStudents.Item(lIndex)
                                    AvailableStudents.Remove(lIndex)
                                Else
                                    'Order of connection
                                    lIndex = l + 1
                                    lStudentID = AvailableStudents.Item(1)
                                    AvailableStudents.Remove(1)
                                End If

                                ' The member is looked up by the string form of its ID, so every
                                ' listed student must exist in GROUP.cGroupMembers under that key.
                                GROUP.cGroupMembers.Item(CStr(lStudentID)).lPairID = lGroupID

                                ' The label reads translated text 10581, a space and the group
                                ' number, drawn in gray RGB(80, 80, 80).
                                WriteShortName(TRANSLATION.text(10581, "") & " " & CStr(lGroupID), .lblStudentPair(lStudentID))
                                .lblStudentPair(lStudentID).ForeColor = ColorTranslator.FromOle(RGB(80, 80, 80))
                                .lblStudentPair(lStudentID).Visible = True
                            Next i

                            'We came to the end of available students
                            If AvailableStudents.Count < Val(txtGroupSize.Text) Then Exit For

                        Next l


                    End If

                    ' The outer loop stops once fewer than a full group remain, so those leftover
                    ' students get no pair ID here. The For bound is fixed when the loop starts,
                    ' so calling Remove(1) Count times empties the collection.
                    For l = 1 To AvailableStudents.Count
                        AvailableStudents.Remove(1)
                    Next l

                    ' Same chunking for list 1, continuing the group numbers from list 0.
                    If Not IsDbnull(studentsGroup1) Then

                        For l = 0 To UBound(studentsGroup1) Step Val(txtGroupSize.Text)

                            lGroupID = lGroupID + 1

                            For i = 1 To Val(txtGroupSize.Text)

                                If AvailableStudentsGroup1.Count <= 0 Then Exit For

                                If m_lPairingMethod = 0 Then
                                    'Random
                                    lIndex = Int(AvailableStudentsGroup1.Count * Rnd() + 1)
                                    lStudentID = AvailableStudentsGroup1.Item(lIndex)
                                    AvailableStudentsGroup1.Remove(lIndex)
                                Else
                                    'Order of connection
                                    lIndex = l + 1
                                    lStudentID = AvailableStudentsGroup1.Item(1)
                                    AvailableStudentsGroup1.Remove(1)
                                End If

                                GROUP.cGroupMembers.Item(CStr(lStudentID)).lPairID = lGroupID

                                WriteShortName(TRANSLATION.text(10581, "") & " " & CStr(lGroupID), .lblStudentPair(lStudentID))
                                .lblStudentPair(lStudentID).ForeColor = ColorTranslator.FromOle(RGB(80, 80, 80))
                                .lblStudentPair(lStudentID).Visible = True
                            Next i

                            'We came to the end of available students
                            If AvailableStudentsGroup1.Count < Val(txtGroupSize.Text) Then Exit For

                        Next l


                    End If

                    ' Drops the list 1 students left over from an incomplete group.
                    For l = 1 To AvailableStudentsGroup1.Count
                        AvailableStudentsGroup1.Remove(1)
                    Next l

                    ' Same chunking for list 2.
                    If Not IsDbnull(studentsGroup2) Then

                        For l = 0 To UBound(studentsGroup2) Step Val(txtGroupSize.Text)
                            lGroupID = lGroupID + 1

                            For i = 1 To Val(txtGroupSize.Text)

                                If AvailableStudentsGroup2.Count <= 0 Then Exit For

                                If m_lPairingMethod = 0 Then
                                    'Random
                                    lIndex = Int(AvailableStudentsGroup2.Count * Rnd() + 1)
                                    lStudentID = AvailableStudentsGroup2.Item(lIndex)
                                    AvailableStudentsGroup2.Remove(lIndex)
                                Else
                                    'Order of connection
                                    lIndex = l + 1
                                    lStudentID = AvailableStudentsGroup2.Item(1)
                                    AvailableStudentsGroup2.Remove(1)
                                End If

                                GROUP.cGroupMembers.Item(CStr(lStudentID)).lPairID = lGroupID

                                WriteShortName(TRANSLATION.text(10581, "") & " " & CStr(lGroupID), .lblStudentPair(lStudentID))
                                .lblStudentPair(lStudentID).ForeColor = ColorTranslator.FromOle(RGB(80, 80, 80))
                                .lblStudentPair(lStudentID).Visible = True
                            Next i

                            'We came to the end of available students
                            If AvailableStudentsGroup2.Count < Val(txtGroupSize.Text) Then Exit For

                        Next l


                    End If

                    For l = 1 To AvailableStudentsGroup2.Count
                        AvailableStudentsGroup2.Remove(1)
                    Next l

                    ' Same chunking for list 3, held in AvailableStudentsConnected.
                    If Not IsDbnull(studentsGroup3) Then

                        For l = 0 To UBound(studentsGroup3) Step Val(txtGroupSize.Text)
                            lGroupID = lGroupID + 1

                            For i = 1 To Val(txtGroupSize.Text)

                                If AvailableStudentsConnected.Count <= 0 Then Exit For

                                If m_lPairingMethod = 0 Then
                                    'Random
                                    lIndex = Int(AvailableStudentsConnected.Count * Rnd() + 1)
                                    lStudentID = AvailableStudentsConnected.Item(lIndex)
                                    AvailableStudentsConnected.Remove(lIndex)
                                Else
                                    'Order of connection
                                    lIndex = l + 1
                                    lStudentID = AvailableStudentsConnected.Item(1)
                                    AvailableStudentsConnected.Remove(1)
                                End If

                                GROUP.cGroupMembers.Item(CStr(lStudentID)).lPairID = lGroupID

                                WriteShortName(TRANSLATION.text(10581, "") & " " & CStr(lGroupID), .lblStudentPair(lStudentID))
                                .lblStudentPair(lStudentID).ForeColor = ColorTranslator.FromOle(RGB(80, 80, 80))
                                .lblStudentPair(lStudentID).Visible = True
                            Next i

                            'We came to the end of available students
                            If AvailableStudentsConnected.Count < Val(txtGroupSize.Text) Then Exit For

                        Next l


                    End If

                    For l = 1 To AvailableStudentsConnected.Count
                        AvailableStudentsConnected.Remove(1)
                    Next l


                End With

            ' With method 2 no pair IDs are assigned here; only m_lMode is set to 0.
            Case 2 'Teacher decides

                m_lMode = 0
        End Select

		' Whatever the method, the calls run for lists 0 to 3 in turn, first
		' GroupUngroupedStudents and then GroupSpecial for each. After that the active students
		' are highlighted and the icons refreshed with -1.
		GroupUngroupedStudents(m_oSes.lSessionID, 0)
		GroupSpecial(m_oSes.lSessionID, 0)
		GroupUngroupedStudents(m_oSes.lSessionID, 1)
		GroupSpecial(m_oSes.lSessionID, 1)
		GroupUngroupedStudents(m_oSes.lSessionID, 2)
		GroupSpecial(m_oSes.lSessionID, 2)
		GroupUngroupedStudents(m_oSes.lSessionID, 3)
		GroupSpecial(m_oSes.lSessionID, 3)
		HilightActiveSessionStudents()
		RefreshStudentIcons(-1)

	End Sub
	''' <summary>
	''' Lets the teacher pick a GTX or PTX file and parses its "studentID-pairID;" entries. It
	''' applies them to present, connected members of session m_ID and then rewrites their pair
	''' labels.
	''' </summary>
	Private Sub LoadPairsGroupsFromFile()
		Dim sContent As String
		Dim sTempArray() As String
        Dim sTempArray2() As String
		Dim lJ() As Integer
		Dim lG() As Integer
		Dim i As Object
		Dim s As Short
		Dim student As clsStudent
		Dim student2 As clsStudent
		Dim dlgOpen As New System.Windows.Forms.OpenFileDialog
		Dim dlgResult As System.Windows.Forms.DialogResult
		Try

            Dim sDir As String
            ' In VB a String compared with = Nothing is also true when the string is empty, so an
            ' empty report path falls back to the teacher's Activity Data folder.
            If UI.sQUIZReportPath = Nothing Then
                sDir = getCOMMON_DOC_DIR() & "\Teacher Files\" & Teacher.name & "\Activity Data"
            Else
                sDir = UI.sQUIZReportPath
            End If

            With dlgOpen
                ' ActivityType 2004 uses GTX and every other type uses PTX. The save dialog makes
                ' the same choice, so a file reopens under the type it was saved from.
                If m_oSes.ActivityType = 2004 Then
                    .Filter = TRANSLATION.text(11288, "") & "|*.GTX"
                    .DefaultExt = "GTX"
                Else
                    .Filter = TRANSLATION.text(11289, "") & "|*.PTX"
                    .DefaultExt = "PTX"
                End If

                .Title = TRANSLATION.text(10624, "")

                .FileName = Nothing
                .ShowReadOnly = False
                .CheckFileExists = True
                .CheckPathExists = True
                .RestoreDirectory = True

                .InitialDirectory = sDir
                ' The dialog is owned by frmDigiLab. CheckFileExists means a returned name points
                ' to an existing file.
                dlgResult = .ShowDialog(frmDigiLab)
            End With
            ' Exit Sub inside Try still runs Finally, so the dialog is disposed on cancel too.
            If dlgResult = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

            sContent = ReadStringFromFile(dlgOpen.FileName)
            ' For "5-1;7-1;" the split gives "5-1", "7-1" and a final empty string, so UBound is
            ' 2. The loops run to s - 1 and never parse the part after the last ';'.
            sTempArray = sContent.Split(";"c)
            s = UBound(sTempArray)

            ReDim lJ(s)
            ReDim lG(s)

            ' Every entry is parsed before any member changes. A malformed entry makes CShort
            ' throw, the Catch below handles it, and no pair IDs are applied.
            For i = 0 To s - 1
                sTempArray2 = Split(sTempArray(i), "-")
                lJ(i) = CShort(sTempArray2(0))
                lG(i) = CShort(sTempArray2(1))
            Next i

            ' Only members of session m_ID that are present and connected are updated. If an ID
            ' appears twice, the later entry wins. Students missing from the file keep their
            ' current pair ID.
            For Each student In GROUP.cGroupMembers
                If student.lSessionID = m_ID And student.Present And student.bConnected Then
                    For i = 0 To s - 1
                        If student.lStudentID = lJ(i) Then
                            student.lPairID = lG(i)
                        End If
                    Next
                End If
            Next student


            For Each student In GROUP.cGroupMembers
                If student.lSessionID = m_ID And student.Present And student.bConnected Then
                    For i = 0 To s - 1
                        ' For 2004 each student's own label shows the group number. The i loop
                        ' repeats the same writes once per file entry.
                        If m_oSes.ActivityType = 2004 Then
                            WriteShortName(TRANSLATION.text(10581, "") & " " & CStr(student.lPairID), frmDigiLab.lblStudentPair(student.lStudentID))
                            frmDigiLab.lblStudentPair(student.lStudentID).ForeColor = ColorTranslator.FromOle(RGB(80, 80, 80))
                            frmDigiLab.lblStudentPair(student.lStudentID).Visible = True
                        End If
                        ' For 2009 every other member sharing this pair ID gets this student's
                        ' name, so each label names the partner. student2 is taken from all
                        ' members, without the session or presence filter.
                        If m_oSes.ActivityType = 2009 Then
                            For Each student2 In GROUP.cGroupMembers
                                If student2.lPairID = student.lPairID And student.lStudentID <> student2.lStudentID Then
                                    WriteShortName(student.sStudentName, frmDigiLab.lblStudentPair(student2.lStudentID))
                                    frmDigiLab.lblStudentPair(student2.lStudentID).ForeColor = ColorTranslator.FromOle(RGB(80, 80, 80))
                                    frmDigiLab.lblStudentPair(student2.lStudentID).Visible = True
                                End If
                            Next
                        End If

                    Next i
                End If
            Next student

            ' Called with the session ID once the new pair IDs and labels are in place.
            smGroupSessionMembers(m_oSes.lSessionID)

            APPLOG.WriteLine("PairGroup-File opened: " & dlgOpen.FileName)
        Catch ex As Exception
            ' Any failure in reading, parsing or labeling is logged and shown to the user.
            WriteExceptionToLog(ex)
            MessageBox.Show(ex.Message)
        Finally
            dlgOpen.Dispose()
            dlgOpen = Nothing
            student = Nothing
            student2 = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Asks for a target file and writes one "studentID-pairID;" entry for each present, connected
    ''' member of session m_ID. It reports success on the status bar or failure in a message box.
    ''' </summary>
    Private Sub SavePairsGroupsToFile()
        Dim sContent As String
        Dim sTempArray() As String
        Dim student As clsStudent
        Dim dlgSave As New System.Windows.Forms.SaveFileDialog
        Dim dlgResult As System.Windows.Forms.DialogResult

        Try

            Dim sDir As String
            If UI.sQUIZReportPath = Nothing Then
                sDir = getCOMMON_DOC_DIR() & "\Teacher Files\" & Teacher.name & "\Activity Data"
            Else
                sDir = UI.sQUIZReportPath
            End If

            With dlgSave
                If m_oSes.ActivityType = 2004 Then
                    .Filter = TRANSLATION.text(11288, "") & "|*.GTX"
                    .DefaultExt = "GTX"

                Else
                    .Filter = TRANSLATION.text(11289, "") & "|*.PTX"
                    .DefaultExt = "PTX"
                End If
                .Title = TRANSLATION.text(10649, "")
                .FileName = Nothing
                .ValidateNames = True
                .CheckPathExists = True
                .RestoreDirectory = True

                .InitialDirectory = sDir
                dlgResult = .ShowDialog(frmDigiLab)
            End With
            ' Cancel or an empty file name ends the save without writing; Finally still disposes
            ' the dialog.
            If dlgResult = System.Windows.Forms.DialogResult.Cancel Or dlgSave.FileName = Nothing Then Exit Sub

            sContent = ""
            ReDim sTempArray(GROUP.cGroupMembers.Count)
            For Each student In GROUP.cGroupMembers
                If student.lSessionID = m_ID And student.Present And student.bConnected Then
                    ' Members 5 and 7 in pair 1 give "5-1;7-1;". The trailing ';' is the one the
                    ' loader leaves unparsed.
                    sContent = sContent & student.lStudentID & "-" & student.lPairID & ";"
                End If
            Next student

            ' WriteLineToFile returns whether the write succeeded. The status text uses
            ' translation 11339, with "File saved" as its default.
            If WriteLineToFile(sContent, dlgSave.FileName, True) Then
                APPLOG.WriteLine("PairGroup info-File saved: " & dlgSave.FileName)
                frmDigiLab.SetStatusBarText(TRANSLATION.text(11339, "File saved"), True)
            Else
                APPLOG.WriteLine("PairGroup info-File saving failed: " & dlgSave.FileName)
                MessageBox.Show("File: " & dlgSave.FileName, "PairGroup info saving failed")
            End If
        Catch ex As Exception
            WriteExceptionToLog(ex)
            MessageBox.Show(ex.Message)
        Finally
            ' Runs on every exit path, including cancel and exceptions.
            dlgSave.Dispose()
            dlgSave = Nothing
            student = Nothing
        End Try

    End Sub
End Class
