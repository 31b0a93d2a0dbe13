' Prompts for values with InputBox and passes them on for the last clicked student, either as
' custom window messages posted to hWND_EVENT_RECEIVER or through the smGetUAP display helpers.
' Clicking a cmbBookmark element passes that element's array index to Demo, and the index selects
' one of eleven cases, 0 to 10. When UI.lLastClickedStudent is 99, every case is skipped with a
' beep.
Option Strict Off
Option Explicit On
Friend Class frmDemo
	Inherits System.Windows.Forms.Form
	
	
	Private Sub Demo(ByRef lDemoNr As Short)
		
		Dim nIndex As Object
		Dim sSourceData As String
		Dim dAPIReturn As Integer
		Dim dPortId As Integer
		Dim lTapecount As Integer
		Dim lSessionID As Object
		
		' Cases 1 to 8 use this number, as a string key, to look up the group member.
		If UI.lLastClickedStudent = 99 Then
			Call Beep()
			Exit Sub
		End If
		
		dPortId = 0
		
		If lDemoNr = 0 Then
			
			sSourceData = Val(InputBox("Give bookmark Nr:", "Bookmark DEMO", ""))
			
			lTapecount = Val(InputBox("Give bookmark tapecount", "Bookmark DEMO", ""))
			
            ' The bookmark number is multiplied by 256 and added to the session id, and the
            ' tapecount goes in lParam. For example, session 5 with bookmark 3 gives 5 + 768 =
            ' 773, and blank input counts as 0.
            dAPIReturn = PostMessage(hWND_EVENT_RECEIVER, 32774, UI.cSessions(UI.sActiveTab).lSessionID + (sSourceData * 256), lTapecount)
            
			
		End If
		
		If lDemoNr = 1 Then
			
			nIndex = GROUP.cGroupMembers(CStr(UI.lLastClickedStudent)).PortID
            
			sSourceData = InputBox("Give UAP recorder command", "UAP command  DEMO", "")
			If Len(sSourceData) > 0 Then
				' Only the code of the first typed character is sent, and empty input posts
				' nothing.
				dAPIReturn = PostMessage(hWND_EVENT_RECEIVER, 32776, nIndex, Asc(sSourceData))
			End If
			
		End If
		
		If lDemoNr = 2 Then
			
			nIndex = GROUP.cGroupMembers(CStr(UI.lLastClickedStudent)).PortID
            
			sSourceData = InputBox("Give UAP bookmark Nr", "UAP command  DEMO", "")
			
			' A negative number is sent as that number plus 256, so -1 goes as 255. Non-numeric
			' input becomes 0.
			If Val(sSourceData) < 0 Then
                dAPIReturn = PostMessage(hWND_EVENT_RECEIVER, 32775, nIndex, CInt(Val(sSourceData)) + 256)
            Else
                dAPIReturn = PostMessage(hWND_EVENT_RECEIVER, 32775, nIndex, CInt(Val(sSourceData)))
            End If
			
			
		End If
		
		If lDemoNr = 3 Then
			
			nIndex = GROUP.cGroupMembers(CStr(UI.lLastClickedStudent)).PortID
			
			sSourceData = InputBox("Give 4 char string", "DEMO", "")
			
			' dPortId stays 0 in cases 3, 4 and 8, and the member's port is passed as nIndex.
			smGetUAP_LED(dPortId, nIndex, sSourceData)
			
		End If
		
		If lDemoNr = 4 Then
			
			nIndex = GROUP.cGroupMembers(CStr(UI.lLastClickedStudent)).PortID
			
            sSourceData = InputBox("Give 8 char string", "DEMO", "")
            
			smGetUAP_7Segments(dPortId, nIndex, sSourceData)
			
		End If
		
		If lDemoNr = 5 Then
			
			lSessionID = GROUP.cGroupMembers(CStr(UI.lLastClickedStudent)).lSessionID
			
			lTapecount = Val(InputBox("Give new MSU file tapecount", "DEMO", ""))
			
            dAPIReturn = PostMessage(hWND_EVENT_RECEIVER, 32778, lSessionID, Val(CStr(lTapecount)))
            
			
		End If
		
		If lDemoNr = 6 Then
			
			nIndex = GROUP.cGroupMembers(CStr(UI.lLastClickedStudent)).PortID
			
			lTapecount = Val(InputBox("Give new Student file tapecount", "DEMO", ""))
			
            dAPIReturn = PostMessage(hWND_EVENT_RECEIVER, 32777, nIndex, Val(CStr(lTapecount)))
            
			
		End If
		
		If lDemoNr = 7 Then
			
			lSessionID = GROUP.cGroupMembers(CStr(UI.lLastClickedStudent)).lSessionID
			
            dAPIReturn = PostMessage(hWND_EVENT_RECEIVER, 32779, lSessionID, 0)
            
			
		End If
		
		If lDemoNr = 8 Then
			
			nIndex = GROUP.cGroupMembers(CStr(UI.lLastClickedStudent)).PortID
			
			sSourceData = InputBox("Give 10 char string", "DEMO", "")
			
			smGetUAP_LCD(dPortId, nIndex, sSourceData)
			
		End If
		
		If lDemoNr = 9 Then
			
            ' Cases 9 and 10 post fixed parameters without any prompt.
            dAPIReturn = PostMessage(hWND_EVENT_RECEIVER, 32782, CInt(&H2004), 0)
            
			
		End If
		
		If lDemoNr = 10 Then
			
            dAPIReturn = PostMessage(hWND_EVENT_RECEIVER, 32785, 3, 0)
            
		End If
		
	End Sub
	
	Private Sub cmbBookmark_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbBookmark.Click
        ' The clicked element's position in the cmbBookmark array picks the Demo case. An index
        ' above 10 runs nothing apart from the 99 check.
        Dim Index As Short = cmbBookmark.GetIndex(eventSender)
		Call Demo(Index)
	End Sub
End Class
