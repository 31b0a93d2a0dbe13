' Configures a classroom layout of workstations by reacting to custom window messages and to user
' input on the form. WndProc marshals each message onto the UI thread and updates the shared
' UI.cPortNumbers and GROUP.cGroupMembers collections, then redraws through RefreshStudentIcons. A
' changed panel version starts timerPortDelay, and its Tick sorts the group, registers each member
' through smCreateStudent and copies video connection ids. Menu handlers align, remove or toggle
' self access for members, mostly those whose lStudentState is 6, and end with UngroupStudents or
' RefreshStudentIcons. Mouse handlers drag the borderless form, start a rubber band selection or
' open the classroom context menu.
#Region "Imports"

Imports System.Security.Permissions
Imports System.Threading
Imports Microsoft.VisualBasic.PowerPacks
Imports Pridelio.ActivationTool
Imports Pridelio.Shared
Imports IO = System.IO

#End Region

Partial Friend Class frmDigiLab
	Inherits System.Windows.Forms.Form
	Implements IApplicationSharedAction

#Region "Window Messages"

	<System.Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.LinkDemand, Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
	Protected Overrides Sub WndProc(ByRef eventArgs As System.Windows.Forms.Message)
		' Messages can arrive on another thread. BeginInvoke posts a copy of the message to this
		' same method on the UI thread and returns at once, so nothing below runs off the UI
		' thread.
		If InvokeRequired Then
			BeginInvoke(New WndProc_Delegate(AddressOf WndProc),
					   eventArgs)
		Else
			Dim port As Integer
			' A fresh clsPortNumber is created for every message but is only kept when
			' WM_SM_PANEL_TYPE adds a new key. In all other cases it is dropped.
			Dim objPortNumber As New clsPortNumber
			Dim lStudIndex As Integer
			Dim lDeviceID As Integer
			Dim lPanelID As Integer

			' Device and panel ids are both taken from WParam before the Select. Every case then
			' uses the same pair, and the WParam string itself serves as the collection key.
			lDeviceID = WP_DEVICE(eventArgs.WParam.ToInt32)
			lPanelID = WP_PANEL(eventArgs.WParam.ToInt32)


			Select Case eventArgs.Msg
				Case WM_SM_NUMERIC_ENTRY
					APPLOG.WriteLine("<- WM_SM_NUMERIC_ENTRY   eventArgs.WParam: " & eventArgs.WParam.ToString & "  eventArgs.LParam: " & eventArgs.LParam.ToString)

					' Only a positive LParam triggers the line change, the duplicate check and the
					' redraw. Zero or negative values are ignored.
					If eventArgs.LParam.ToInt32 > 0 Then
						If ChangePanelLineID(eventArgs.WParam.ToInt32, eventArgs.LParam.ToInt32) Then

						End If
						If IsDuplicatePortNumbers() Then
						End If
						If txtStudInfo.Visible = True Then
							ShowStudInfo()
						End If

						RefreshStudentIcons()
					End If

				Case WM_SM_PANEL_TYPE
					' A WParam of -1 carries no port, and the only action taken is
					' EnableConfigButtons(True).
					If eventArgs.WParam = -1 Then
						EnableConfigButtons(True)
					Else
						' Adds the entry under the WParam string if it is missing, so the Item
						' lookups that follow cannot miss. An existing entry is overwritten field
						' by field instead.
						If UI.KeyExistsInCollection(eventArgs.WParam.ToString, UI.cPortNumbers, port) = False Then
							UI.cPortNumbers.Add(objPortNumber,
												eventArgs.WParam.ToString)
						Else
						End If
						UI.cPortNumbers.Item(eventArgs.WParam.ToString).lPortID = lPanelID
						UI.cPortNumbers.Item(eventArgs.WParam.ToString).lDeviceID = lDeviceID
						UI.cPortNumbers.Item(eventArgs.WParam.ToString).sRefKey = eventArgs.WParam.ToString
						If eventArgs.LParam = 0 Then

							UI.cPortNumbers.Item(eventArgs.WParam.ToString).lPortType = 0
							' Panel 0 updates only the teacher picture. Other panels are redrawn
							' when PortExists already knows them, and otherwise a new member is
							' populated.
							If lPanelID = 0 Then
								picTeacher.Image = imgStud(STUD_PIC_NORMAL).Image
							Else
								If PortExists(lPanelID, lDeviceID) Then

									RefreshStudentIcons()

								Else
									' A new panel equal to m_lForwardedPort is only logged, not
									' populated. UpdateClassroom(1) and clearing bUAPPortsSaved
									' still run in both branches.
									If lPanelID <> m_lForwardedPort Then
										PopulateStudent(lPanelID, m_lStudentCount, lDeviceID)
									Else
										APPLOG.WriteLine("Port equals to a ForwardedPort -> WS NOT populated   wp_to_panel: " & lPanelID & "  m_lForwardedPort: " & m_lForwardedPort.ToString)
									End If

									UpdateClassroom(1)
									UI.bUAPPortsSaved = False


								End If
							End If
						End If

						' Type 1 ports store their ids and type only. No classroom member is
						' created or redrawn for them.
						If eventArgs.LParam = 1 Then
							APPLOG.WriteLine("Port type is Program source    wp_to_panel: " & lPanelID & "  wp_to_device: " & lDeviceID.ToString)
							UI.cPortNumbers.Item(eventArgs.WParam.ToString).lPortType = 1
							UI.cPortNumbers.Item(eventArgs.WParam.ToString).lDeviceID = lDeviceID
							UI.cPortNumbers.Item(eventArgs.WParam.ToString).lPortID = lPanelID

						End If
					End If

				Case WM_SM_PANEL_VERSION
					If eventArgs.WParam = -1 Then
						EnableConfigButtons(True)
					Else
						' Versions are handled only for ports already registered by
						' WM_SM_PANEL_TYPE. Within those, only a version that differs from the
						' stored one, compared as strings, gets past the next check.
						If UI.KeyExistsInCollection(eventArgs.WParam.ToString, UI.cPortNumbers, port) Then
							If UI.cPortNumbers.Item(eventArgs.WParam.ToString).lVersion.ToString.Equals(eventArgs.LParam.ToString) = False Then
								UI.cPortNumbers.Item(eventArgs.WParam.ToString).lVersion = eventArgs.LParam
								If UI.cPortNumbers.Item(eventArgs.WParam.ToString).lPortType = 0 Then
									' WParam 0 is handled as the teacher entry: its converted
									' version number is written into lblTeacherPair instead of
									' going through UpdatePanelVersion.
									If eventArgs.WParam = 0 Then

										WriteShortName(ConvertVersionNr(eventArgs.LParam.ToInt32), lblTeacherPair)
									Else
										APPLOG.WriteLine("<- Student ws info:  port: " & lPanelID & "  deviceid: " & lDeviceID & "  version:  " & eventArgs.LParam.ToInt32.ToString)
										' When UpdatePanelVersion reports True, the port delay
										' timer is started. Its Tick then sorts the group and
										' registers every member, so a burst of version messages
										' leads to one registration pass per tick.
										If UpdatePanelVersion(lPanelID, eventArgs.LParam, lDeviceID) Then
											timerPortDelay.Enabled = True
											RefreshStudentIcons()
										End If
									End If
								End If

								If UI.cPortNumbers.Item(eventArgs.WParam.ToString).lPortType = 1 Then
									UI.cPortNumbers.Item(eventArgs.WParam.ToString).lVersion = eventArgs.LParam
									UI.cPortNumbers.Item(eventArgs.WParam.ToString).lDeviceID = lDeviceID
									UI.cPortNumbers.Item(eventArgs.WParam.ToString).lPortID = lPanelID
								End If

							End If
						End If
					End If

				Case WM_SM_CALL_TEACHER
					APPLOG.WriteLine("<- WM_SM_CALL_TEACHER   eventArgs.WParam: " & eventArgs.WParam.ToString & "  eventArgs.LParam: " & eventArgs.LParam.ToString)


					lStudIndex = GetStudentIDByPortID(lPanelID, lDeviceID)
					' A lookup result of 99 leaves the method straight away. This path is the only
					' one that skips MyBase.WndProc.
					If lStudIndex = 99 Then
						Exit Sub
					End If

					If eventArgs.LParam = 1 Then
						GROUP.cGroupMembers.Item(CStr(lStudIndex)).bTeacherCall = True
					Else
						GROUP.cGroupMembers.Item(CStr(lStudIndex)).bTeacherCall = False
					End If

					RefreshStudentIcons()

				Case WM_SM_CALLBACK
					' The callback values are passed on unchanged. Any non-zero return code goes
					' to smErrorHandler together with the name of the failing call.
					m_lRetVal = smCallFront(eventArgs.WParam.ToInt32, eventArgs.LParam.ToInt32)
					If m_lRetVal <> 0 Then
						smErrorHandler(m_lRetVal, "smCallFront()")
					End If

				' Each message in the range names a list index, which is the message minus the
				' first list message. The words carry port bitmasks with offsets 0 and 16. Only
				' newly set bits reach enablePorts, because of new And Not old. For example, old
				' 0101 and new 0111 passes 0010.
				Case WM_SM_UAP_LIST0 To WM_SM_UAP_LIST7
					enablePorts(eventArgs.WParam.ToInt32 And Not (m_lUAPList0_15), 0, eventArgs.Msg - WM_SM_UAP_LIST0)
					m_lUAPList0_15 = eventArgs.WParam.ToInt32
					enablePorts(eventArgs.LParam.ToInt32 And Not m_lUAPList16_31, 16, eventArgs.Msg - WM_SM_UAP_LIST0)
					m_lUAPList16_31 = eventArgs.LParam.ToInt32

				' The LOW range shares the same stored masks as the plain list range. A LOW
				' message therefore compares against whatever either range stored last.
				Case WM_SM_UAP_LIST_LOW0 To WM_SM_UAP_LIST_LOW7
					enablePorts(eventArgs.WParam.ToInt32 And Not (m_lUAPList0_15), 0, eventArgs.Msg - WM_SM_UAP_LIST_LOW0)
					m_lUAPList0_15 = eventArgs.WParam.ToInt32
					enablePorts(eventArgs.LParam.ToInt32 And Not m_lUAPList16_31, 16, eventArgs.Msg - WM_SM_UAP_LIST_LOW0)
					m_lUAPList16_31 = eventArgs.LParam.ToInt32

				' Same scheme as above for ports 32 to 63, using the masks with offsets 32 and 48.
				Case WM_SM_UAP_LIST_HIGH0 To WM_SM_UAP_LIST_HIGH7
					enablePorts(eventArgs.WParam.ToInt32 And Not (m_lUAPList32_47), 32, eventArgs.Msg - WM_SM_UAP_LIST_HIGH0)
					m_lUAPList32_47 = eventArgs.WParam.ToInt32
					enablePorts(eventArgs.LParam.ToInt32 And Not m_lUAPList48_63, 48, eventArgs.Msg - WM_SM_UAP_LIST_HIGH0)
					m_lUAPList48_63 = eventArgs.LParam.ToInt32

			End Select
			objPortNumber = Nothing
			' The message is passed on to the base form after custom handling, so standard
			' messages keep their normal behaviour.
			MyBase.WndProc(eventArgs)
		End If
	End Sub

#End Region

#Region "Control Events"

	'UPGRADE_WARNING: Event mnuRemoveWorkstationsGroup.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub mnuRemoveWorkstationsGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveWorkstationsGroup.Click

		Dim oClsStud As clsStudent

		' Clears the student controls first. Members whose lStudentState is 6 are then dropped
		' from GROUP, and the classroom is rebuilt for the remaining count.
		RemoveStudents()
		For Each oClsStud In GROUP.cGroupMembers
			If oClsStud.lStudentState = 6 Then
				GROUP.cGroupMembers.Remove(CStr(oClsStud.lStudentID))
			End If
		Next oClsStud
		UpdateClassroom(GROUP.cGroupMembers.Count)
		UngroupStudents()
		RefreshStudentIcons()
	End Sub
	'UPGRADE_WARNING: Event mnuSelfAccessUAPGroup.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub mnuSelfAccessUAPGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelfAccessUAPGroup.Click
		SetSelfAccessGroup(True)
	End Sub
	'UPGRADE_WARNING: Event mnuRemoveSelfAccessGroup.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub mnuRemoveSelfAccessGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRemoveSelfAccessGroup.Click

		SetSelfAccessGroup(False)

	End Sub
	'UPGRADE_WARNING: Event mnuAlign.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Public Sub mnuAlign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAlign.Click
		' The menu index selects the edge: 0 is left, 1 right, 2 top and 3 bottom. Only members
		' whose lStudentState is 6 take part.
		Dim Index As Short = mnuAlign.GetIndex(eventSender)
		Dim oClsStud As New clsStudent
		Dim ltoAlign As Integer
		Dim ltoMove As Integer
		Dim bFirst As Boolean = True
		' The first pass only finds the target edge; nothing moves until the second pass, so every
		' member is compared against the original positions. The first member seen seeds the value.
		For Each oClsStud In GROUP.cGroupMembers
			If oClsStud.lStudentState = 6 Then
				Select Case Index

					'Align left
					Case 0
						If bFirst Then
							ltoAlign = 15 * picStudent(oClsStud.lStudentID).Left
						End If
						If 15 * picStudent(oClsStud.lStudentID).Left < ltoAlign Then
							ltoAlign = 15 * picStudent(oClsStud.lStudentID).Left
						End If

						'Align right
					Case 1
						' Right and bottom keep the largest scaled value instead of the smallest.
						If ltoAlign = 0 Then
							ltoAlign = 15 * picStudent(oClsStud.lStudentID).Left
						End If
						If 15 * picStudent(oClsStud.lStudentID).Left > ltoAlign Then
							ltoAlign = 15 * picStudent(oClsStud.lStudentID).Left
						End If

						'Align Top
					Case 2
						If bFirst Then
							ltoAlign = 15 * picStudent(oClsStud.lStudentID).Top
						End If
						If (15 * picStudent(oClsStud.lStudentID).Top) < ltoAlign Then
							ltoAlign = 15 * (picStudent(oClsStud.lStudentID).Top)
						End If

						'Align Bottom
					Case 3
						If ltoAlign = 0 Then
							ltoAlign = 15 * picStudent(oClsStud.lStudentID).Top
						End If
						If (15 * picStudent(oClsStud.lStudentID).Top) > ltoAlign Then
							ltoAlign = 15 * (picStudent(oClsStud.lStudentID).Top)
						End If
				End Select
				bFirst = False
			End If
		Next oClsStud

		For Each oClsStud In GROUP.cGroupMembers
			If oClsStud.lStudentState = 6 Then
				Select Case Index
					'Align left, right
					Case 0, 1
						' The scaled positions are converted back by dividing by 15. For lefts of
						' 40, 25 and 60, left align gives 375, which is 25. The icon at 40 gets
						' ltoMove 600 - 375 = 225, so its name, pair and colour controls shift
						' left by 15, keeping their offsets from the icon.
						ltoMove = (15 * (picStudent(oClsStud.lStudentID).Left) - ltoAlign)
						picStudent(oClsStud.lStudentID).Left = (ltoAlign / 15)
						lblStudentName(oClsStud.lStudentID).Left = (lblStudentName(oClsStud.lStudentID).Left - (ltoMove / 15))
						lblStudentPair(oClsStud.lStudentID).Left = (lblStudentPair(oClsStud.lStudentID).Left - (ltoMove / 15))
						txtStudentColor(oClsStud.lStudentID).Left = (txtStudentColor(oClsStud.lStudentID).Left - (ltoMove / 15))

						'Align top, bottom
					Case 2, 3
						ltoMove = (15 * (picStudent(oClsStud.lStudentID).Top) - ltoAlign)
						picStudent(oClsStud.lStudentID).Top = (ltoAlign / 15)
						lblStudentName(oClsStud.lStudentID).Top = (lblStudentName(oClsStud.lStudentID).Top - (ltoMove / 15))
						lblStudentPair(oClsStud.lStudentID).Top = (lblStudentPair(oClsStud.lStudentID).Top - (ltoMove / 15))
						txtStudentColor(oClsStud.lStudentID).Top = (txtStudentColor(oClsStud.lStudentID).Top - (ltoMove / 15))

				End Select
			End If
		Next oClsStud
		oClsStud = Nothing
		UngroupStudents()


	End Sub
	'UPGRADE_WARNING: Event mnuWS.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Public Sub mnuWS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWS.Click
		Dim IsSelfAccess As Boolean
		Dim bAction As Boolean = True
		Dim Index As Short = mnuWS.GetIndex(eventSender)

		If Index = 0 Then
			ShowStudInfo()
		End If

		If Index = 1 Then
			RemoveStudents()
			' Removes the member under the key m_lLastClickedStudent, which is set elsewhere.
			' RemoveStudents runs first and UpdateClassroom afterwards, so the controls are
			' rebuilt from the reduced group.
			GROUP.cGroupMembers.Remove(CStr(m_lLastClickedStudent))
			UpdateClassroom(GROUP.cGroupMembers.Count)
			If IsDuplicatePortNumbers() Then
			Else

			End If
			RefreshStudentIcons()
		End If

		If Index = 2 Then

			With CType(GROUP.cGroupMembers(m_lLastClickedStudent.ToString), clsStudent)
				IsSelfAccess = .bSelfAccess
				' Any toggle resets both session colours to STUD_COLOR_NOT_SAVED. The menu text
				' then names the opposite action for the next click, and the cursor and tooltip
				' show the new state.
				.lSessionColor = STUD_COLOR_NOT_SAVED
				.lSessionColorOrg = STUD_COLOR_NOT_SAVED

				If IsSelfAccess = False Then
					.bSelfAccess = True
					mnuWS(2).Text = "Remove from self access"
					lblStudentName(.lStudentID.ToString).Cursor = Cursors.Default
					ToolTip1.SetToolTip(lblStudentName(.lStudentID.ToString), "Self Access workstation")
				Else
					If IsSelfAccess = bAction Then

						.bSelfAccess = False
						mnuWS(2).Text = "Move to self access"
						lblStudentName(.lStudentID.ToString).Cursor = m_MoveCursor

						ToolTip1.SetToolTip(lblStudentName(.lStudentID.ToString), "")
					End If
				End If

				APPLOG.WriteLine("Workstation Self Access changed.  WS: " & .lStudentID & "  State: " & .bSelfAccess.ToString)
			End With
			UngroupStudents()
		End If


	End Sub
	'UPGRADE_WARNING: Event mnuClass.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub mnuClass_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClass.Click
		Dim oStud As clsStudent
		Dim Index As Short = mnuClass.GetIndex(eventSender)
		If Index = 0 Then
			Dim Msg As MsgBoxResult
			' An empty group returns without asking. Removal only goes ahead when the dialog
			' result is Yes.
			If GROUP.cGroupMembers.Count = 0 Then
				Exit Sub
			End If
			Msg = MsgBox("Are you sure you want to remove all workstations?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Information, "Lab 100 Configuration")
			If Msg = MsgBoxResult.Yes Then
			Else
				Exit Sub
			End If
			RemoveStudents()
			For Each oStud In GROUP.cGroupMembers
				GROUP.cGroupMembers.Remove(CStr(oStud.lStudentID))
			Next
			RefreshStudentIcons()
		End If

	End Sub
#Region "MoveCode"
	Private Sub guiMoveControl_MouseDown(ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			' Records where inside the control the left button went down. MouseMove uses this
			' offset so the form follows the pointer without jumping.
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If

	End Sub
	Private Sub guiMoveControl_MouseMove(ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
				' Moves the form by the pointer's distance from the recorded offset. For example,
				' with X 10 at press and 14 now, the form moves 4 pixels right. The new position
				' is stored in UI and flagged as changed.
				Me.Location = New System.Drawing.Point(Me.Left + eventArgs.X - MOVE_OFFSET_X, Me.Top + eventArgs.Y - MOVE_OFFSET_Y)
				UI.iAppLeft = Me.Left
				UI.iAppTop = Me.Top
				UI.bAppInfoChanged = True
			End If
		End If

	End Sub

	Private Sub imgBorderLeft_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgBorderLeft.MouseDown
		guiMoveControl_MouseDown(eventArgs)
	End Sub
	Private Sub imgBorderLeft_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgBorderLeft.MouseMove
		guiMoveControl_MouseMove(eventArgs)
	End Sub

	Private Sub imgCornerBtmLeft_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerBtmLeft.MouseDown
		guiMoveControl_MouseDown(eventArgs)
	End Sub
	Private Sub imgCornerBtmLeft_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerBtmLeft.MouseMove
		guiMoveControl_MouseMove(eventArgs)
	End Sub


	Private Sub imgCornerUpRight_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerUpRight.MouseDown
		guiMoveControl_MouseDown(eventArgs)
	End Sub

	Private Sub lblHelp_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblHelp.MouseDown
		picHelp_MouseDown(picHelp, eventArgs)
	End Sub
	Private Sub lblHelp_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblHelp.MouseMove
		SetMainButtonHilit(picHelp)
	End Sub
	Private Sub lblHelp_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblHelp.MouseUp
		picHelp_MouseUp(picHelp, eventArgs)
	End Sub
	Private Sub lblStudentName_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStudentName.MouseDown
		Dim Index As Short = lblStudentName.GetIndex(eventSender)
		' Name labels share their index with picStudent, so pressing, dragging and releasing a
		' name acts exactly as it would on the workstation icon.
		picStudent_MouseDown(picStudent(Index), eventArgs)
	End Sub
	Private Sub lblStudentName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStudentName.MouseMove
		Dim Index As Short = lblStudentName.GetIndex(eventSender)
		picStudent_MouseMove(picStudent(Index), eventArgs)
	End Sub
	Private Sub lblStudentName_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStudentName.MouseUp
		Dim Index As Short = lblStudentName.GetIndex(eventSender)
		picStudent_MouseUp(picStudent(Index), eventArgs)
	End Sub
	Private Sub picClose_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseDown
		'UPGRADE_WARNING: Image has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFC7AC-76E4-4F5B-B0D7-3269BC1F4EE5"'
		picClose.Image = imgClose(2).Image
	End Sub
	Private Sub picClose_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseUp
		'UPGRADE_WARNING: Image has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFC7AC-76E4-4F5B-B0D7-3269BC1F4EE5"'
		picClose.Image = imgClose(0).Image
	End Sub
	Private Sub picMinimize_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picMinimize.MouseDown
		'UPGRADE_WARNING: Image has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFC7AC-76E4-4F5B-B0D7-3269BC1F4EE5"'
		picMinimize.Image = imgMin(2).Image
	End Sub
	Private Sub picMinimize_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picMinimize.MouseUp
		'UPGRADE_WARNING: Image has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFC7AC-76E4-4F5B-B0D7-3269BC1F4EE5"'
		picMinimize.Image = imgMin(0).Image
	End Sub
	Private Sub picRecStatuses_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picRecStatuses.MouseMove
		SetMainButtonHilit(picRecStatuses)
	End Sub

	Private Sub picTeacherClass_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picTeacherClass.MouseMove
		SetMainButtonHilit(picTeacherClass)
	End Sub
#End Region
	Private Sub timerPortDelay_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerPortDelay.Tick
		'UPGRADE_WARNING: Timer property timerPortDelay.Enabled has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		timerPortDelay.Enabled = False
		PopUpButton()
		Dim i As Short
		Dim oClsStud As New clsStudent

		sortStudents()

		Dim lRetVal As Integer
		Dim oStud As New clsStudent

		If Not (UI.lOperMode = OPERMODE_AALAB) Then

			' Registers each member by its 1-based collection position, in the order sortStudents
			' left. This is skipped in OPERMODE_AALAB. m_tmpCounter counts one per call, and
			' lRetVal is not checked.
			For i = 1 To GROUP.cGroupMembers.Count


				oStud = CType(GROUP.cGroupMembers.Item(i), clsStudent)


				m_tmpCounter = m_tmpCounter + 1

				lRetVal = smCreateStudent(oStud.lStudentID, oStud.DeviceID, oStud.LineID, 1)

			Next i
		End If
		oStud = Nothing
		' Copies vidconnid from every video source whose id matches the member. When several match
		' the last one wins, and members with no match keep their earlier value.
		For Each oClsStud In GROUP.cGroupMembers
			For i = 0 To UBound(cStudentVideoSources)
				If cStudentVideoSources(i).id = oClsStud.lStudentID Then
					oClsStud.lVideoConnectionID = cStudentVideoSources(i).vidconnid
				End If
			Next
		Next oClsStud
	End Sub
	Private Sub lblHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblHelp.Click
		picHelp_Click(picHelp, New System.EventArgs())
	End Sub
	Private Sub lblStatusbar_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblStatusbar.MouseMove
		' The status bar shows Major.Minor.Revision. The Build part is left out.
		SetStatusBarText("Version  " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision)


	End Sub
	Private Sub imgBorderRight_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgBorderRight.MouseMove
		SetMainButtonHilit(imgBorderRight)
	End Sub
	Private Sub picClassroom_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picClassroom.MouseDown
		txtStudInfo.Visible = False
		' The info box is hidden on any press. Mode 1 then stops both the rubber band and the
		' context menu.
		If m_Mode = 1 Then
			Exit Sub
		End If
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then

			With shpRubberBand
				'UPGRADE_WARNING: Form property shpRubberBand.FillStyle has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
				.FillStyle = CType(-2, Microsoft.VisualBasic.PowerPacks.FillStyle)


				' AutoScrollPosition is zero or negative once scrolled. Subtracting it turns the
				' click into content coordinates, so with a scroll of 100 down, a click at Y 20
				' puts the band at 120.
				.Left = eventArgs.X - picClassroom.AutoScrollPosition.X
				.Top = eventArgs.Y - picClassroom.AutoScrollPosition.Y
				.Width = 0
				.Height = 0
				' Must make it visible!
				.Visible = True

				.BringToFront()


			End With
			' m_X1 and m_Y1 hold the fixed corner of the band, starting from zero size. Later
			' mouse events can size the band from this anchor.
			m_X1 = shpRubberBand.Left
			m_Y1 = shpRubberBand.Top
		End If

		If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
			' The right button opens the classroom drop-down at the click point, to the lower
			' right of the pointer.
			dropDownClassroom.DefaultDropDownDirection = ToolStripDropDownDirection.BelowRight
			dropDownClassroom.Visible = True
			dropDownClassroom.Show(eventSender, eventArgs.X, eventArgs.Y)
		End If

	End Sub

#End Region

End Class
