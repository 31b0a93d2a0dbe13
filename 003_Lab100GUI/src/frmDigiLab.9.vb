' Handles the teacher's clicks on student seats, the dragging of the main window, the state of the
' toolbar buttons, student presence and the loading of seating-plan names. A right click on a
' student either shows a remove-from-group menu or starts a one-to-one student call.
' ResetStudentCall later undoes that call using m_lStudentCallStudentID and the state saved in
' lStudentStateOld. GetCurrentSessionProperties copies mode and session state from the active
' method form into m_lMode, m_lSessionState and m_bSessionCallConnected, and the call and button
' logic reads those fields. SetAbsentStudent moves a student into or out of the active session and
' regroups the remaining pairs or groups through the sm* calls.
Option Strict Off
Option Explicit On

Imports System.Linq
Imports VB = Microsoft.VisualBasic
Imports CommunicationPlatform.Telecommunication.CommunicationFactory
Imports Treeview
Partial Friend Class frmDigiLab
	Inherits System.Windows.Forms.Form
	Implements CommunicationPlatform.IServerControl
	Implements CommunicationPlatform.LocalLogger
	
	Private Sub StudentRightMouseBtnDown(ByVal Index As Integer)
		Dim oStud As clsStudent
		Dim oStud2 As clsStudent
		Dim disabled As Boolean
		Dim pic As System.Windows.Forms.PictureBox
		Dim oSession As clsSession
		
		' Index is turned into a string and used as a collection key, not as a position.
		oStud = GROUP.cGroupMembers.Item(CStr(Index))
		With oStud
			
			disabled = False
			oSession = oStud.Session
			
			' Any of these conditions means the click does nothing: an all-call is running, or the
			' student is disconnected, absent or in self access.
			If UI.bAllCallConnected Or (Not oStud.bConnected) Or oStud.Absent Or oStud.bSelfAccess Then disabled = True
			' m_lSessionState holds whatever the last GetCurrentSessionProperties call stored, so
			' it can lag behind the session until that method runs again.
			If m_lSessionState = 5 Or m_lSessionState = 3 Then disabled = True
			
			If Not oStud.Session Is Nothing Then
				' For activity type 2010, session state 1 blocks the click.
				If oSession.ActivityType = 2010 Then
					If oSession.SessionState = 1 Then disabled = True
				End If
			End If
			
			If disabled Then
				oStud = Nothing
				oStud2 = Nothing
				oSession = Nothing
				Exit Sub
			End If
			
			UI.eStudentCallMode = STUDENT_CALL_MODE.SM_CALL_MODE_NONE
			
			' A session ID of 99 means the student is in no session (SetUnSessionedStudent uses
			' the same value), so the call starts at once.
			If .lSessionID = 99 Then
				UI.eStudentCallMode = STUDENT_CALL_MODE.SM_CALL_MODE_STUDENT_CALL
			Else
				' For activity types 2009, 2004 and 2003 the right click shows the menu and starts
				' no call; every other activity type falls through to a student call.
				If (oSession.ActivityType = 2009) Or (oSession.ActivityType = 2004) Or oSession.ActivityType = 2003 Then
					'the right mouse button RMB pops up a small menu. the menu lets the student remove itself from the group
					'the student cannt be removed if it is the last one in the pair or group
					UI.lLastClickedStudent = .lStudentID
					
					' Example: the clicked student has pair ID 3 and their only partner is absent,
					' so only the clicked student is counted, lCount is 1 and the remove item
					' stays disabled.
					Dim lCount As Short
					lCount = 0
					For	Each oStud2 In GROUP.cGroupMembers
						If oStud2.bConnected And oStud2.Present Then
							If oStud2.lPairID = oStud.lPairID Then lCount = lCount + 1
						End If
					Next oStud2
					
					' The count includes the clicked student, so the menu item is enabled when
					' at least one other connected, present student shares this pair ID and the
					' session state is 0.
					If lCount > 1 And oSession.SessionState = 0 Then
						mnuRemoveFromGroup.Enabled = True
					Else
						mnuRemoveFromGroup.Enabled = False
					End If
					
					' The context menu is attached to the picture box only while Show runs and is
					' detached right after, so it stays bound to that student's seat only for this
					' click.
					pic = picStudent.Item(oStud.lStudentID.ToString)
					pic.ContextMenu = cmenuStudent
					cmenuStudent.Show(picStudent.Item(oStud.lStudentID.ToString), New System.Drawing.Point(20, 20))
					pic.ContextMenu = Nothing
					pic = Nothing
					' Setting disabled here stops the check below from also starting a call after
					' the menu has been shown.
					disabled = True
				Else
					UI.eStudentCallMode = STUDENT_CALL_MODE.SM_CALL_MODE_STUDENT_CALL
				End If
			End If
			
			If disabled = False Then
				StartStudentCall(oStud)
			End If
		End With
		
		oStud = Nothing
		oStud2 = Nothing
		oSession = Nothing
		
	End Sub
	
	Private Sub StartStudentCall(ByVal oStud As clsStudent)
		
		' Any pending teacher call from this student is cleared first; a nonzero return is treated
		' as a DLL failure and reported.
		If smTeacherCall(oStud.lStudentID, 0) Then ShowDLLErrorWindow(ERR_FUNC & "smTeacherCall(" & oStud.lStudentID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
		
		ResetTeacherCalls(0, oStud.lStudentID)
		' The session fields are refreshed before the check below, so the decision uses the
		' current method form and not stale values.
		Call GetCurrentSessionProperties()
		
		' A running session call or intercom cancels the student call; resetting the mode to NONE
		' also makes a later ResetStudentCall return at once.
		If m_bSessionCallConnected = True Or UI.bIntercomConnected Then
			UI.eStudentCallMode = STUDENT_CALL_MODE.SM_CALL_MODE_NONE
			Exit Sub
		End If
		
		'hide the monitor panel if visible
		ShowMonitorPanel(False, 0)
		'make sure you hide the other points
		ShowStudRecForm(False, 0)
		
		If UI.cSessions.Count > 0 Then
			HilightActiveSessionStudents()
		Else
			SetAllStudentsStateToNormal()
		End If
		
		' The previous state is kept so that ResetStudentCall can restore it when the call ends.
		oStud.lStudentStateOld = oStud.lStudentState
		oStud.lStudentState = 3
		
		Call SetOnTheAirLight(True)
		Call RefreshStudentIcons(-1)
		
		' All five main buttons stay disabled while the call is live; ResetStudentCall enables
		' them again through UpdateMainButtons.
		Call EnableMainButtons(False, False, False, False, False)
		
		APPLOG.WriteLine("-> smSetStudentCall(" & oStud.lStudentID & "," & 1 & "," & UI.eStudentCallMode & "," & UI.eStudentCallMode & ")")
		' The second argument 1 starts the call and 0 ends it (see ResetStudentCall); the call
		' mode is passed in both mode arguments.
		m_lRetVal = smSetStudentCall(oStud.lStudentID, 1, UI.eStudentCallMode, UI.eStudentCallMode)
		' The ID is stored because ResetStudentCall gets no student argument and finds the student
		' again through this field.
		m_lStudentCallStudentID = oStud.lStudentID
	End Sub
	
	Private Sub ResetStudentCall()
		Dim oStudent As clsStudent
		
		Err.Clear()
		
		' With no call active there is nothing to undo, so calling this method twice is harmless.
		If UI.eStudentCallMode = STUDENT_CALL_MODE.SM_CALL_MODE_NONE Then Exit Sub
		
		oStudent = GROUP.cGroupMembers.Item(CStr(m_lStudentCallStudentID))
		oStudent.lStudentState = oStudent.lStudentStateOld
		
		APPLOG.WriteLine("-> smSetStudentCall(" & oStudent.lStudentID & "," & 0 & "," & UI.eStudentCallMode & "," & UI.eStudentCallMode & ")")
		m_lRetVal = smSetStudentCall(oStudent.lStudentID, 0, UI.eStudentCallMode, UI.eStudentCallMode)
		
		' The mode is cleared only after the DLL call, because that call still needs the old mode
		' as its arguments.
		UI.eStudentCallMode = STUDENT_CALL_MODE.SM_CALL_MODE_NONE
		
		'turn off the on-the-air light
		Call SetOnTheAirLight(False)
		UpdateMainButtons()
		
		Call RefreshStudentIcons(-1)
		
		If Err.Number Then Err.Clear()
		
	End Sub
	Private Sub MoveAllWindows(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
		Dim frm As frmTMethod
		Dim frmSB As frmStatusBar
		Dim source As New frmSourceControls
		Dim cd As New frmCDPlayer
		
		' This runs on mouse move and does anything only while m_bMovingWindows is set.
		If Not m_bMovingWindows Then Exit Sub
		
		source = New frmSourceControls
		
		' Each window is shifted by the same delta, X - MOVE_OFFSET_X; for example, with Left 100,
		' X 30 and an offset of 10 the form moves to 120, and every companion window also moves 20
		' pixels right.
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			' A maximized or minimized main window is not moved.
			If WindowState = System.Windows.Forms.FormWindowState.Normal Then
				Me.Location = New Point(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y))
				If UI.bAttendanceWindowVisible Then fAttendance.Location = New Point(CInt(fAttendance.Left + eventArgs.X - MOVE_OFFSET_X), CInt(fAttendance.Top + eventArgs.Y - MOVE_OFFSET_Y))
				If UI.bStudRecWindowVisible Then frmStudRecControls.Location = New Point(CInt(frmStudRecControls.Left + eventArgs.X - MOVE_OFFSET_X), CInt(frmStudRecControls.Top + eventArgs.Y - MOVE_OFFSET_Y))
				If UI.bMonitorWindowVisible Then fMonitorPanel.Location = New Point(CInt(fMonitorPanel.Left + eventArgs.X - MOVE_OFFSET_X), CInt(fMonitorPanel.Top + eventArgs.Y - MOVE_OFFSET_Y))
				
				For	Each frm In UI.cMethodForms
					frm.Location = New Point(CInt(frm.Left + eventArgs.X - MOVE_OFFSET_X), CInt(frm.Top + eventArgs.Y - MOVE_OFFSET_Y))
				Next frm
				
				For	Each frmSB In UI.cStatusBars
					frmSB.Location = New Point(CInt(frmSB.Left + eventArgs.X - MOVE_OFFSET_X), CInt(frmSB.Top + eventArgs.Y - MOVE_OFFSET_Y))
				Next frmSB
				
				' frmTab is checked with IsFormLoaded first, so a move does not create a form that
				' is not open.
				If IsFormLoaded("frmTab") Then
					frmTab.Location = New Point(CInt(frmTab.Left + eventArgs.X - MOVE_OFFSET_X), CInt(frmTab.Top + eventArgs.Y - MOVE_OFFSET_Y))
				End If
				
				For	Each source In UI.cSourceControlWindows
					source.Location = New Point(CInt(source.Left + eventArgs.X - MOVE_OFFSET_X), CInt(source.Top + eventArgs.Y - MOVE_OFFSET_Y))
				Next source
				
				For	Each cd In UI.cCDPlayerWindows
					cd.Location = New Point(CInt(cd.Left + eventArgs.X - MOVE_OFFSET_X), CInt(cd.Top + eventArgs.Y - MOVE_OFFSET_Y))
				Next cd
				' The position is written to the settings file on every mouse-move event during
				' the drag, not once when it ends.
				SetValueToIniFile("Lab\Lab100\Settings", "MainWindowX", Me.Left, True)
				SetValueToIniFile("Lab\Lab100\Settings", "MainWindowY", Me.Top, True)
				
			End If
		End If
		
		frm = Nothing
		frmSB = Nothing
		source = Nothing
		cd = Nothing
		
	End Sub
	
	
	'Gets current mode and session type
	Public Sub GetCurrentSessionProperties()
		
		' In modes 1, 6, 7 and 8 the fields are left exactly as they are.
		If (m_lMode = 1) OrElse (m_lMode = 6) OrElse (m_lMode = 7) OrElse (m_lMode = 8) Then Exit Sub
		
		' With no method form open, mode, call flag and state go back to 0 or False;
		' m_lSessionType keeps its previous value.
		If UI.cMethodForms.Count = 0 Then
			m_lMode = 0
			m_bSessionCallConnected = False
			m_lSessionState = 0
		Else
			m_lMode = UI.ActiveMethodForm.m_lMode
			m_lSessionType = UI.ActiveSession.ActivityType
			m_lSessionState = UI.ActiveSession.SessionState
			m_bSessionCallConnected = UI.ActiveMethodForm.m_bSessionCallConnected
		End If
		
	End Sub
	
	'Enable/disable NewSession, AllCall, TeacherCall, Attendance
	Public Sub UpdateMainButtons()
		Dim bTMEnable As Boolean
		Dim bNSEnable As Boolean
		Dim bACEnable As Boolean
		Dim bRSEnable As Boolean
		Dim oSession As clsSession
		
		Call GetCurrentSessionProperties()
		
		'the enabling of the buttons should be the same as the enabling of the main menu items in frmTeacher.mnuFile_Clicked
		If GetFreeStudentsCount > 0 And UI.cSessions.Count < 3 And IsAllActivitiesDefined() And Not b_STSActivity Then bNSEnable = True
		' The teacher button is enabled only while no session exists.
		If UI.cSessions.Count = 0 Then bTMEnable = True
		bACEnable = True
		
		bRSEnable = True
		
		' This replaces the True set above, so the all-call button follows IsAllCallPossible
		' alone.
		bACEnable = IsAllCallPossible
		
		' The attendance and record-status flags are always True here; the other three come from
		' the checks above.
		Call EnableMainButtons(bTMEnable, bRSEnable, bNSEnable, bACEnable, True)
		
	End Sub
	
	''' <summary>
	''' In every image list, item 1 is never overwritten, item 3 is the disabled image, item 2 shows
	''' an active all-call or shown record statuses, and item 4 is the disabled image while record
	''' statuses are shown.
	''' </summary>
	Public Sub EnableMainButtons(ByRef bTeacherBtn As Boolean, ByRef bAttendanceBtn As Boolean, ByRef bNewSessionBtn As Boolean, ByRef bAllCallBtn As Boolean, ByRef bRecStutusesBtn As Boolean)
		' In Lab90 mode the teacher and attendance buttons are neither enabled nor restyled.
		If Not UI.Lab90 Then
			picTeacherClass.Enabled = bTeacherBtn
			If bTeacherBtn Then
				If Not m_bSPDown Then
					' This compares (Image Is item 1) with False, so the enabled image is set only
					' when the button does not already show item 1.
					If picTeacherClass.Image Is imgTC.Item(1).Image = False Then
						picTeacherClass.Image = imgTC.Item(0).Image
						lblTeacherClass.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					End If
				End If
			Else
				picTeacherClass.Image = imgTC.Item(3).Image
				lblTeacherClass.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
			End If
			picTeacherClass.Refresh()
			
			'Check that attendance button is not already active
			If picAttendance.Image Is imgAttendance.Item(1).Image = False Then
				picAttendance.Enabled = bAttendanceBtn
				If bAttendanceBtn Then
					If UI.bAttendanceWindowVisible = False Then
						picAttendance.Image = imgAttendance.Item(0).Image
						lblAttendance.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
					End If
				Else
					picAttendance.Image = imgAttendance.Item(3).Image
					lblAttendance.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
				End If
				picAttendance.Refresh()
			End If
		End If
		
		'new session
		picNewSession.Enabled = bNewSessionBtn
		If bNewSessionBtn Then
			If picNewSession.Image Is imgNewS.Item(1).Image = False Then
				picNewSession.Image = imgNewS.Item(0).Image
				lblNewSession.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			End If
		Else
			picNewSession.Image = imgNewS.Item(3).Image
			lblNewSession.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
		End If
		picNewSession.Refresh()
		
		picAllCall.Enabled = bAllCallBtn
		If bAllCallBtn Then
			If picAllCall.Image Is imgAllCall.Item(1).Image = False Then
				If UI.bAllCallConnected Then
					picAllCall.Image = imgAllCall.Item(2).Image
					lblAllCall.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
				Else
					picAllCall.Image = imgAllCall.Item(0).Image
					lblAllCall.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
				End If
			End If
		Else
			picAllCall.Image = imgAllCall.Item(3).Image
			lblAllCall.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
		End If
		picAllCall.Refresh()
		
		If UI.Lab90 = False Then
			' The record-status button is updated only when the operating mode is neither 1 nor 5.
			If UI.lOperMode <> 1 And UI.lOperMode <> 5 Then
				picRecStatuses.Enabled = bRecStutusesBtn
				If bRecStutusesBtn Then
					If picRecStatuses.Image Is imgRecS.Item(1).Image = False Then
						If UI.bShowRecStatuses Then
							lblRecStatuses.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
							picRecStatuses.Image = imgRecS.Item(2).Image
						Else
							lblRecStatuses.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
							picRecStatuses.Image = imgRecS.Item(0).Image
						End If
					End If
				Else
					If UI.bShowRecStatuses Then
						picRecStatuses.Image = imgRecS.Item(4).Image
					Else
						picRecStatuses.Image = imgRecS.Item(3).Image
					End If
					lblRecStatuses.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(133, 133, 133))
				End If
				picRecStatuses.Refresh()
			End If
		End If
	End Sub
	
	Public Sub EnableFormControls(ByRef FormName As String, ByRef cmdEnable As Boolean)
		Dim OldError As Integer
		Dim Fn As Form
		Dim ctl As Control
		
		' Only open forms whose Name matches exactly are changed, and only their direct child
		' controls; controls inside containers are not visited.
		For Each Fn In My.Application.OpenForms
			If Fn.Name = FormName Then
				For Each ctl In Fn.Controls
					' A control named Timer1 is never enabled or disabled.
					If ctl.Name = "Timer1" Then
						'do nothing
					Else
						ctl.Enabled = cmdEnable
					End If
				Next ctl
			End If
		Next Fn
		
	End Sub
	
	Public Sub SetAbsentStudent(ByVal lStudentIndex As Integer, Optional ByVal ForceValueTo As Integer = -1)
		Dim oSession As clsSession
		Dim oStudent As clsStudent
		Dim lGroupIndex As Integer
		Dim vGroupSize As Integer
		Dim strVal As String
		
		oStudent = New clsStudent
		
		' lStudentIndex is zero-based; the +1 looks the student up by 1-based position, unlike the
		' string keys used elsewhere in this form.
		oStudent = GROUP.cGroupMembers.Item(lStudentIndex + 1)
		
		' Disconnected students are left as they are, and no DLL calls are made for them.
		If oStudent.bConnected = True Then
			Call RemoveState(1)
			
			' if the value is forced from the grading window - not by a toggle - force only once
			If ForceValueTo = 1 Then
				oStudent.Absent = True
			End If
			If ForceValueTo = 2 Then
				oStudent.Absent = False
			End If
			
			If oStudent.Absent = True Then
				'The Present call is moved here in case the student would
				'raise it's hand in the next command
				m_lRetVal = smSetStudentPresence(oStudent.lStudentID, 0)
				If m_lRetVal Then ShowDLLErrorWindow(ERR_FUNC & "smSetStudentPresence(" & oStudent.lStudentID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
				
				'remove the student teacher call
				If oStudent.bTeacherCall Then
					m_lRetVal = smTeacherCall(oStudent.lStudentID, 0)
					If m_lRetVal Then ShowDLLErrorWindow(ERR_FUNC & "smTeacherCall(" & oStudent.lStudentID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
					oStudent.bTeacherCall = False
				End If
				
				' The student joins the active session; if the session lookup throws, the student
				' is still made present but left outside any session (99).
				If UI.cSessions.Count > 0 Then
					With oStudent
						Try
							.lStudentState = 0
							.Present = True
							.lSessionID = UI.ActiveSession.lSessionID
							oSession = UI.cSessions.Item(CStr(.lSessionID))
							' Pair (2009) and group (2004) activities take the returning student
							' into a pair or group, and the new grouping is sent with
							' smGroupSessionMembers.
							If oSession.ActivityType = 2009 Then
								PairUnpairedStudents(.lSessionID, .DeviceID)
								Call smGroupSessionMembers(.lSessionID)
							End If
							If oSession.ActivityType = 2004 Then
								GroupUngroupedStudents(.lSessionID, .DeviceID)
								Call smGroupSessionMembers(.lSessionID)
							End If
						Catch ex As Exception
							.lStudentState = 0
							.Present = True
							.lSessionID = 99
						End Try
						
					End With
				Else
					With oStudent
						.lStudentState = 0
						.Present = True
						.lSessionID = 99
					End With
				End If
				
			Else 'present
				'disallow changing to absent if only one student in session
				If oStudent.lSessionID <> 99 Then
					If GetSessionMembersCount(oStudent.lSessionID, False) = 1 Then
						Beep()
						strVal = TRANSLATION.text(10668, "")
						SetStatusBarText(strVal, False)
						Exit Sub
					End If
				End If
				
				If oStudent.bTeacherCall Then
					m_lRetVal = smTeacherCall(oStudent.lStudentID, 0)
					If m_lRetVal Then ShowDLLErrorWindow(ERR_FUNC & "smTeacherCall(" & oStudent.lStudentID & "," & 0 & ")" & ERR_CANNOT_CONTINUE, False, "")
					oStudent.bTeacherCall = False
				End If
				
				m_lRetVal = smSetStudentPresence(oStudent.lStudentID, 1)
				If m_lRetVal Then ShowDLLErrorWindow(ERR_FUNC & "smSetStudentPresence(" & oStudent.lStudentID & "," & 1 & ")" & ERR_CANNOT_CONTINUE, False, "")
				
				m_lRetVal = smUAPClear(oStudent.lStudentID)
				If m_lRetVal Then ShowDLLErrorWindow(ERR_FUNC & "smUAPClear(" & oStudent.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
				
				If UI.cSessions.Count > 0 Then
					With oStudent
						CheckAndRemoveSourceStudents(.lStudentID)
						' The old session ID is captured here because it is replaced by 99 further
						' down and is still needed to regroup that session.
						If .lSessionID = 99 Then
							lGroupIndex = 99
						Else
							lGroupIndex = UI.cSessions.Item(CStr(.lSessionID)).lSessionID
						End If
						
						' For activity types 2014 to 2017 the student's pair is not removed.
						If UI.ActiveSession.ActivityType <> 2015 And _
							UI.ActiveSession.ActivityType <> 2014 And _
							UI.ActiveSession.ActivityType <> 2016 And _
							UI.ActiveSession.ActivityType <> 2017 Then

							RemovePair(.lPairID, .lSessionID, False, -1)
						End If
						.lSessionID = 99
						.lStudentState = 5
						.Absent = True
						.bTeacherCall = False
					End With
					
					If lGroupIndex <> 99 Then
						oSession = UI.cSessions.Item(CStr(lGroupIndex))
						If oSession.ActivityType = 2009 Then
							PairUnpairedStudents(lGroupIndex, (oStudent.DeviceID))
							Call smGroupSessionMembers(lGroupIndex)
						End If
						If oSession.ActivityType = 2004 Then
							GroupUngroupedStudents(lGroupIndex, oStudent.DeviceID)
							Call smGroupSessionMembers(lGroupIndex)
							
							vGroupSize = GetSessionMembersCount(lGroupIndex, False)
							
							'the session size has changed, reset the control
							If vGroupSize < Val(UI.cMethodForms.Item(CStr(lGroupIndex)).txtGroupSize.text) Then
								With CType(UI.cMethodForms.Item(CStr(lGroupIndex)), frmTMethod)
									.txtGroupSize.Text = vGroupSize
								End With
							End If
						End If
					End If
				Else
					With oStudent
						.lSessionID = 99
						.lStudentState = 5
						.Absent = True
						.bTeacherCall = False
					End With
				End If
			End If
			
			' Both branches end by sending the student to smAddSessionMember with session 0.
			m_lRetVal = smAddSessionMember(0, oStudent.lStudentID)
			If m_lRetVal Then ShowDLLErrorWindow(ERR_FUNC & "smAddSessionMember(0," & oStudent.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
			
			Call RefreshStudentIcons(-1)
		End If
		
		oStudent = Nothing
		
	End Sub
	
	
	
	''' <summary>
	''' Puts a student outside any session: 99 marks no session and no pair, and 176 is used for all
	''' three session colour fields.
	''' </summary>
	Private Sub SetUnSessionedStudent(ByRef oStud As clsStudent)
		
		With oStud
			.lSessionID = 99
			.Present = True
			.lStudentState = 0
			.lSessionColor = 176
			.lSessionColorShade = 176
			.lSessionColorOrg = 176
			.lPairID = 99
		End With
	End Sub
	
	Public Sub UpdateStudentNames(ByRef sFileToken As String, Optional ByRef onlyfilename As Boolean = True)
		Dim oStudent As clsStudent
		Dim oGrade As frmTMethod
		Dim pos As Integer
		
		oStudent = New clsStudent
		oGrade = frmTMethod
		' When SaveGradingWarning(99) returns True, nothing is changed.
		If oGrade.SaveGradingWarning(99) Then
			Exit Sub
		End If
		
		Select Case sFileToken
			' Choosing the translated entry 10504 restores the default names and, without student
			' login, marks every student present in state 0.
			Case TRANSLATION.text(10504, "")
				For	Each oStudent In GROUP.cGroupMembers
					oStudent.sStudentName = oStudent.sDefaultStudentName
					UI.bNoNamesDefined = True
					
					If UI.bStudentLogin = False Then
						oStudent.Present = True
						oStudent.lStudentState = 0
					End If
				Next oStudent
				
			Case Else
				UI.bNoNamesDefined = False
				' With onlyfilename the token is a file name under the seating-plan root;
				' otherwise it is a full path, and a missing file exits without changes.
				If onlyfilename Then
					GetStudentNames(UI.sSeatingPlanFolderRoot + "\" + sFileToken)
				Else
					If Not System.IO.File.Exists(sFileToken) Then
						Exit Sub
					Else
						GetStudentNames(sFileToken)
					End If
				End If
				' The folder and a four-character extension are removed: for
				' "C:\Plans\ClassA.txt", pos is 8, the folder becomes "C:\Plans" and the token
				' becomes "ClassA". A bare file name has pos -1, so the folder is set to an empty
				' string.
				pos = sFileToken.LastIndexOf("\")
				If pos > 0 Then
					UI.sSeatingPlanFolder = sFileToken.Substring(0, pos)
					sFileToken = sFileToken.Substring(pos + 1, sFileToken.Length - pos - 5)
				Else
					UI.sSeatingPlanFolder = ""
					sFileToken = sFileToken.Substring(0, sFileToken.Length - 4)
				End If
		End Select
		
		UpdateMainButtons()
		frmGrade.refreshStudents(-1, -1)
		oStudent = Nothing
		
		' sFileToken is ByRef, so the stripped name given here to sTeacherName also replaces the
		' caller's variable.
		UI.sTeacherName = sFileToken
		
		RefreshStudentIcons(-1)
	End Sub
	
End Class
