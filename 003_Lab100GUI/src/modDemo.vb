' Simulates classroom activity for demonstrations: it fabricates student answers by posting window
' messages to the event receiver, reveals random eight-digit IDs on student labels one at a time,
' advances or counts down each student's recorder counter text, and builds an LCD segment bitmask
' from session state. Each routine finds students in GROUP.cGroupMembers and reads session
' settings from UI.cSessions. StopQuizDemo and AnsweringDemo share the bStop flag.
Option Strict Off
Option Explicit On
Module modDemo
	
	''' <summary>
	''' Set by StopQuizDemo and checked once per matching student in AnsweringDemo, which resets it
	''' at the end, so a stop request ends only one run.
	''' </summary>
	Private bStop As Boolean
	
	Public Sub StopQuizDemo()
		
		bStop = True
		
	End Sub
	
	Public Sub AnsweringDemo(ByRef bTrueFalseType As Boolean, ByRef lAnswerCount As Integer, ByRef lSessionID As Integer)
		
		Dim cStudent As New clsStudent
		Dim lAnswer As Short
		Dim cStudentCol As New Collection
		
		HidelblPair(lSessionID, True)
		
		Randomize()
		
		For Each cStudent In GROUP.cGroupMembers
			If (cStudent.bConnected And cStudent.Present) Then
				If cStudent.lSessionID = lSessionID Then
					If bStop = True Then
						Exit For
					End If
					
					If bTrueFalseType = True Then
						' Int(2 * Rnd() + 1) yields 1 or 2; outcome 1 posts the value 9 with the
						' student's port ID, outcome 2 posts 0.
						lAnswer = Int((2 * Rnd()) + 1)
						If lAnswer = 1 Then
							PostMessage(hWND_EVENT_RECEIVER, 32771, cStudent.PortID, 9)
						Else
							PostMessage(hWND_EVENT_RECEIVER, 32771, cStudent.PortID, 0)
						End If
					Else
						' Yields 1 to lAnswerCount; with 4 choices and Rnd 0.6, Int(2.4 + 1) gives
						' 3.
						PostMessage(hWND_EVENT_RECEIVER, 32771, cStudent.PortID, Int((lAnswerCount * Rnd()) + 1))
					End If
				End If
			End If
		Next cStudent
		bStop = False
		cStudent = Nothing
		
	End Sub
	
	Public Sub IDEnteringDemo()
		
		Dim cStudent As New clsStudent
		Dim lRandom As Integer
		Dim lValue As Integer
		Dim cStudentCol As New Collection
		Dim vStudents As Object
		
		HidelblPair(UI.cSessions.Item(UI.sActiveTab).lSessionID, True)
		Randomize()
		
		For Each cStudent In GROUP.cGroupMembers
			If (cStudent.bConnected And cStudent.Present) Then
				If cStudent.lSessionID = UI.cSessions.Item(UI.sActiveTab).lSessionID Then
					' The eight-zero format pads short values, so 42 is written as "00000042".
					lValue = Int((100000000 * Rnd()) + 1)
					WriteShortName(lValue.ToString(New String("0"c, 8)), frmDigiLab.lblStudentPair(CShort(cStudent.lStudentID)))
					' Labels stay hidden until the reveal loop below shows them.
					frmDigiLab.lblStudentPair(CShort(cStudent.lStudentID)).Visible = False
					lValue = 0
				End If
			End If
		Next cStudent
		
		vStudents = GetStudentsArray(True, UI.cSessions.Item(UI.sActiveTab).lSessionID, False, 0)
		' Copying into a Collection lets each pick be removed, so every label is shown exactly
		' once, in random order.
		For lValue = 0 To UBound(vStudents)
			cStudentCol.Add(vStudents(lValue))
		Next lValue
		
		For lValue = 0 To UBound(vStudents)
			lRandom = Int((cStudentCol.Count * Rnd()) + 1)
			frmDigiLab.lblStudentPair(CShort(cStudentCol.Item(lRandom))).Visible = True
			cStudentCol.Remove(lRandom)
			
			' The pause and DoEvents repaint the form and let UI.bDemoStop be set mid-reveal.
			Sleep(100)
			System.Windows.Forms.Application.DoEvents()
			If UI.bDemoStop = True Then Exit For
		Next lValue
		
		cStudent = Nothing
		
	End Sub
	
	Public Sub UpdateDemoCounter(ByVal lTargetID As Integer)
		
		Dim cStudent As clsStudent = GROUP.cGroupMembers.Item(CStr(lTargetID))
		Dim lCentiSeconds As Integer
		Dim lSeconds As Integer
		Dim lMinutes As Integer
		Dim lTempSeconds As Integer
		Dim sTemp As String
		
		' The counter text has the form "  m:sc   ": the minute digit is at position 3 and the two
		' lower digits are at positions 5 and 6. States not handled below keep this text
		' unchanged.
		lCentiSeconds = Val(Mid(cStudent.sRecCounter, 6, 1))
		lSeconds = Val(Mid(cStudent.sRecCounter, 5, 1))
		lMinutes = Val(Mid(cStudent.sRecCounter, 3, 1))
		sTemp = "  " & lMinutes & ":" & lSeconds & lCentiSeconds & "   "
		
		Select Case cStudent.StudRecState
			' Counting up: the last digit carries at 10, the middle digit carries at 6, and minute
			' 10 wraps to zero, so "  0:59   " becomes "  1:00   ".
			Case 2, 8, 16
				lCentiSeconds = Val(Mid(cStudent.sRecCounter, 6, 1)) + 1
				If lCentiSeconds = 10 Then
					lCentiSeconds = 0
					lSeconds = lSeconds + 1
				End If
				
				If lSeconds = 6 Then
					lCentiSeconds = 0
					lSeconds = 0
					lMinutes = lMinutes + 1
				End If
				
				If lMinutes = 10 Then
					lCentiSeconds = 0
					lSeconds = 0
					lMinutes = 0
				End If
				sTemp = "  " & lMinutes & ":" & lSeconds & lCentiSeconds & "   "
				
			Case 4
				
			' Counts down one second at a time, borrowing from the minute digit, stopping at 0:00.
			Case 1
				lTempSeconds = Val(Mid(cStudent.sRecCounter, 5, 2)) - 1
				lMinutes = Val(Mid(cStudent.sRecCounter, 3, 1))
				
				' Borrowing: "  2:00   " reads 0, drops to -1, and becomes "  1:59   ".
				If lTempSeconds = -1 Then
					lMinutes = lMinutes - 1
					lTempSeconds = 59
				End If
				
				If lMinutes = -1 Then
					lMinutes = 0
					lTempSeconds = 0
				End If
				
				sTemp = "  " & lMinutes & ":" & lTempSeconds.ToString("#00") & "   "
				
			Case 32
				
		End Select
		cStudent.sRecCounter = sTemp
		
		cStudent = Nothing
		
	End Sub
	
	Public Sub UpdateDemoLCDSymbols(ByVal lTargetID As Integer)
		
		Dim cStudent As Object
		Dim lSegments As Integer
		
		cStudent = GROUP.cGroupMembers.Item(CStr(lTargetID))
		
		' Session 99 gets no session bits; only the teacher-call bit can still be set.
		If Not cStudent.lSessionID = 99 Then
			
			If UI.cSessions.Item(CStr(cStudent.lSessionID)).bStudRecorderLocked Then
				' Bits add independently: a locked session of type 2004 with a teacher call gives
				' 2 + 32 + 64 + 1 = 99.
				lSegments = lSegments + 2
			End If
			
			If UI.cSessions.Item(CStr(cStudent.lSessionID)).ActivityType = 2009 Then lSegments = lSegments + 64
			
			If UI.cSessions.Item(CStr(cStudent.lSessionID)).ActivityType = 2004 Then lSegments = lSegments + 32 + 64
			
			If UI.cSessions.Item(CStr(cStudent.lSessionID)).ActivityType = 2003 Then lSegments = lSegments + 128
			
			If UI.cSessions.Item(CStr(cStudent.lSessionID)).ActivityType = 2013 Then lSegments = lSegments + 256
		Else
			lSegments = 0
		End If
		
		If GROUP.cGroupMembers.Item(CStr(lTargetID)).bTeacherCall Then
			lSegments = lSegments + 1
		End If
		
		' Late binding on the Object variable is what allows this property write under Option
		' Strict Off.
		cStudent.lLCDSegments = lSegments
		
		cStudent = Nothing
		
	End Sub
End Module
