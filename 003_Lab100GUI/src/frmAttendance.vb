' Runs the attendance tool window beside the main lab window. LoadWindow lays out and translates
' the controls and must run before the form is shown. The Attendance and Name toggle buttons move
' the main window's session state into attendance or name mode and lock the other controls. Timer1
' and the Deactivate handler watch that shared session state and hide this window once neither
' mode is active, raising AttendanceWindowHide. Report, save-plan and message dialogs open modally
' from here, and their handlers reset the main window's mode and session state.
Option Strict Off
Option Explicit On

Friend Class frmAttendance
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Set by the simple-message handler: True after OK (button 0), False after Cancel (button 1).
	''' </summary>
	Private m_bOKButtonPressed As Boolean
	''' <summary>
	''' The button last given the highlight image, so repeated mouse-move events over the same
	''' button redraw nothing.
	''' </summary>
	Private m_cLastHilit As System.Windows.Forms.Control
	
	''' <summary>
	''' Pointer position in twips (pixels × 15) where the left button went down on the move image;
	''' the drag handler measures movement from this point.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single
	
	''' <summary>
	''' Vertical gap between stacked controls, in twips; LoadWindow divides it by 15 to get about
	''' 2.33 pixels.
	''' </summary>
	Private Const OFFSET_CONTROLS As Short = 35
	Private Const OFFSET_X As Short = 10
	Private Const BTN_WIDTH As Short = 2000
	Private Const BTN_WIDTH_CLOSE As Short = 1000

	Public Event AttendanceWindowHide()
	
	'Report Window
	Private fReport As frmReport
	
	'Simple Message
  Private WithEvents fSimpleMessage As frmSimpleMessage

  Private WithEvents fSaveSeatingPlan As frmSaveSeatingPlan

	Private WithEvents fMessage As frmSimpleMessage
	
	''' <summary>
	''' Closing the message form here ends the ShowDialog call in ShowMessage, which then disposes
	''' it.
	''' </summary>
	Private Sub fMessage_ButtonPressed(ByRef iButtonID As Short) Handles fMessage.ButtonPressed
		fMessage.Close()
	End Sub
	
	Private Sub frmAttendance_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		' The main window's student-name text box is hidden every time this window gets focus.
		frmDigiLab.txtStudentName.Visible = False
	End Sub

	Private Sub frmAttendance_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' The student-login label and both radio buttons are shown only when the UI flag allows
		' it.
		optLoginOff.Visible = UI.bStudentLoginShowInAttendance
		optLoginOn.Visible = UI.bStudentLoginShowInAttendance
		lblStudentLogin.Visible = UI.bStudentLoginShowInAttendance
		'enable the "sendtoback" timer
		Timer1.Enabled = True
	End Sub
	
	Private Sub frmAttendance_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' The original Cancel value is written back on exit, so closing always goes ahead.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		'disable the "sendtoback" timer
		Timer1.Enabled = False
		
		'free allocated memory
		ucPicBtnAttendance.FreeMemory()
		ucPicBtnCloseAttendance.FreeMemory()
		ucPicBtnName.FreeMemory()
		ucPicBtnReport.FreeMemory()
		
		' Clears the shared visibility flag and hands focus back to the main window.
		UI.bAttendanceWindowVisible = False
		frmDigiLab.BringToFront()
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Shows a modal message at the given position, which callers pass in twips (pixels × 15), and
	''' releases the form afterwards so the next call starts fresh.
	''' </summary>
	Private Sub ShowMessage(ByRef sTitle As String, ByRef sMessage As String, ByRef lLeft As Integer, ByRef lTop As Integer)
		fMessage = New frmSimpleMessage
		With fMessage
			.SetTitleCaption(sTitle)
			.SetMessage(sMessage, "")
			.SetWinPosition(lLeft, lTop)
			.ShowDialog(Me)
		End With
		fMessage.Dispose()
		fMessage = Nothing
	End Sub
	
	'Save New SeatingPlan
	Private Sub fSaveSeatingPlan_ButtonPressed(ByRef iButtonID As Short, ByRef sFileName As String) Handles fSaveSeatingPlan.ButtonPressed
		Dim sFullPath As String
		
		' Every plan is saved as "<name>.CLF" in the Seating Plans folder under PATH_APP.
		sFullPath = PATH_APP & "Seating Plans\" & sFileName & ".CLF"
		
		Select Case iButtonID
			Case 0
				' Button 0 saves the plan. On success the file name becomes the current teacher
				' name. On failure an error message opens at the save dialog's position, converted
				' to twips.
				If SaveNewSeatingPlanFile(sFullPath) Then
					UI.sTeacherName = sFileName
                Else
                    Dim sTitle As String = TRANSLATION.text(10571, "") & " " & CStr(7000)
                    Dim init As String = TRANSLATION.text(10845, "") & "__" & TRANSLATION.text(10576, "") & TRANSLATION.text(10506, "") & Space(5) & sFileName
                    ShowMessage(sTitle, init, fSaveSeatingPlan.Left * 15, fSaveSeatingPlan.Top * 15)
				End If
			Case 1
				'do nothing
		End Select
		
		'reset mode & session state
		frmDigiLab.m_lMode = Modes.MODE_NONE
		frmDigiLab.m_lSessionState = Session_States.SESSION_STATE_IDLE
		
		fSaveSeatingPlan.Close()

	End Sub
	
	Private Sub imgMoveWindow_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMoveWindow.MouseDown
		' MouseButtons.Left is &H100000, so integer division gives 1 for the left button and 2 for
		' the right.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X * 15
		Dim Y As Single = eventArgs.Y * 15
		
		'left mouse button
		If Button = 1 Then
			' The grab point is stored in twips, which matches the scale used by the move handler.
			MOVE_OFFSET_X = X
			MOVE_OFFSET_Y = Y
		End If
	End Sub
	
	Private Sub imgMoveWindow_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMoveWindow.MouseMove
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X * 15
		Dim Y As Single = eventArgs.Y * 15
		
		'left mouse button
		If Button = 1 Then
            With Me
                If (.WindowState = System.Windows.Forms.FormWindowState.Normal) Then
                    ' The form moves by the pointer's offset from the grab point, turned back into
                    ' pixels. Example: grab at x = 10 px (150 twips), move to x = 14 px (210
                    ' twips), so Left grows by (210 − 150) / 15 = 4. The image moves with the
                    ' form, so the grab point stays under the pointer.
                    .SetBounds(CInt(.Left + (X - MOVE_OFFSET_X) / 15), CInt(.Top + (Y - MOVE_OFFSET_Y) / 15), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
                End If
            End With
        End If
	End Sub
	
	''' <summary>
	''' Stacks the buttons, label and login picture from the top, each one gap below the previous.
	''' Example: with an attendance button 30 px high, the report button's Top is 2 + 30 + 2.33,
	''' which rounds to 34.
	''' </summary>
	Sub LoadWindow(ByRef ctlOwnerControl As System.Windows.Forms.Control)
		'init all controls on basic flag and next (botton/right)
		BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		
		
		'attendance button
		With ucPicBtnAttendance 
            .FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text(10508, "")
			.ToggleButton = True
			.Left = 1
			.Top = 2
            SetButtonProperties(ucPicBtnAttendance, BTN_WIDTH)
            .Enabled = True
        End With
		
		'report button
		With ucPicBtnReport 
            .FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text(10645, "")
			.ToggleButton = False
			.Left = 1
			.Top = ucPicBtnAttendance.Top + ucPicBtnAttendance.Height + (OFFSET_CONTROLS / 15)
            SetButtonProperties(ucPicBtnReport, BTN_WIDTH)
        End With
		
		'student name button
		With ucPicBtnName
            .FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text(10566, "")
			.ToggleButton = True
			.Left = 1
			.Top = ucPicBtnReport.Top + ucPicBtnReport.Height + (OFFSET_CONTROLS / 15)
            SetButtonProperties(ucPicBtnName, BTN_WIDTH)
        End With
		
		'desciption - student login
		With lblStudentLogin
			' The font is rebuilt in the current language's font while keeping the label's
			' designer size and style.
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            .Text = TRANSLATION.text(10796, "")
            .Left = 1
			.Top = ucPicBtnName.Top + ucPicBtnName.Height + (OFFSET_CONTROLS / 15)
		End With
		
		'student name on/off background picture
		With picStudentLogin
			.BackColor = BackColor
			.Left = 1
			.Top = lblStudentLogin.Top + lblStudentLogin.Height + (OFFSET_CONTROLS / 15)
		End With
		
		'student name on/off controls
		With optLoginOn
			.BackColor = BackColor
			.Text = TRANSLATION.text(10797, "")
			' The two radio buttons mirror the saved login flag. Setting them here fires
			' CheckedChanged, but those handlers exit while the form is not yet created.
			.Checked = UI.bStudentLogin
		End With
		
		With optLoginOff
			.BackColor = BackColor
			.Text = TRANSLATION.text(10798, "")
			.Checked = Not UI.bStudentLogin
		End With
		
		'close button
		With ucPicBtnCloseAttendance 
            .FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text(10542, "")
            SetButtonProperties(ucPicBtnCloseAttendance, BTN_WIDTH_CLOSE)
            .Top = picStudentLogin.Top + picStudentLogin.Height + (OFFSET_CONTROLS / 15)
            ' Right-aligns the close button with the name button's right edge, using the width
            ' that SetButtonProperties has just given it.
            .Left = ucPicBtnName.Left + ucPicBtnName.Width - ucPicBtnCloseAttendance.Width
            SetButtonProperties(ucPicBtnCloseAttendance, BTN_WIDTH_CLOSE)
        End With
		
		'resize the window
		Me.Height = ucPicBtnCloseAttendance.Top + ucPicBtnCloseAttendance.Height + ((2 * OFFSET_CONTROLS) / 15)
		
		'move image - move window
		With imgMoveWindow
			' The move image sits a double gap above the bottom of the login picture, overlapping
			' it at the lower left.
			.Top = picStudentLogin.Top + picStudentLogin.Height - ((2 * OFFSET_CONTROLS) / 15)
			.Left = 12
            .Cursor = frmDigiLab.m_ilstCursors.Item("MoveWindow")
		End With
		
		'set attendance on top
		UI.bAttendanceWindowVisible = True
		
	End Sub
	
	Private Sub optLoginOff_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optLoginOff.CheckedChanged
		If Not Me.Created Then Exit Sub
		' Only the button that became checked acts, and the On handler then decides by
		' optLoginOn.Checked. The unchecked partner's event is ignored, so one click saves once.
		If eventSender.Checked Then optLoginOn_CheckedChanged(eventSender, New System.EventArgs())
	End Sub
	
	Private Sub optLoginOn_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optLoginOn.CheckedChanged
		If Not Me.Created Then Exit Sub
		If eventSender.Checked Then
			' Nothing happens if the choice already matches the flag, so the INI file is not
			' rewritten.
			If optLoginOn.Checked = UI.bStudentLogin Then Exit Sub
			If optLoginOn.Checked Then
				'Set Flag
				UI.bStudentLogin = True
				'Save New State In Lab100.ini
				SetValueToIniFile("Lab\Lab100\Settings", "StudentLogin", "On", True)
				' Turning login on also starts the main window's blink timer. Turning it off does
				' not stop that timer here.
				frmDigiLab.timerStudentLoginBlink.Enabled = True
			Else
				'Set Flag
				UI.bStudentLogin = False
				'Save New State In Lab100.ini
				SetValueToIniFile("Lab\Lab100\Settings", "StudentLogin", "Off", True)
			End If
            'Update Controls in DigiLab Window
            frmDigiLab.UpdateStudentNames(UI.sSeatingPlanFolder & "\" & UI.sTeacherName & ".CLF", True)
		End If
	End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		' Acts only when the session is in neither attendance nor name mode.
		If frmDigiLab.m_lSessionState <> Session_States.SESSION_STATE_ATTENDANCE And frmDigiLab.m_lSessionState <> Session_States.SESSION_STATE_NAME Then
			'disable the timer
			Timer1.Enabled = False
			
			Dim hWndForeground As Integer = GetForegroundWindow()
			
			'in case dialog is already on screen
            If Me.IsDisposed = False Then
                ' If this window is still the foreground window, the timer restarts and the window
                ' stays visible.
                If Me.Handle.ToInt32() = hWndForeground Then
                    Timer1.Enabled = True
                    Exit Sub
                End If
			End If
			
			frmDigiLab.BringToFront()
			Me.Visible = False
			RaiseEvent AttendanceWindowHide()
		End If
		
	End Sub
	
  Private Sub frmAttendance_Deactivate(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
    ' Losing focus hides the window only when no attendance or name mode is active.
    If (Not (frmDigiLab.m_lSessionState = Session_States.SESSION_STATE_ATTENDANCE Or frmDigiLab.m_lSessionState = Session_States.SESSION_STATE_NAME)) Then
      'dont allow other forms (fSaveSeatingPlan, fMessage) close attendance win
      If (Not IsFormLoaded("frmSaveSeatingPlan") And Not IsFormLoaded("frmSimpleMessage")) Then
        Timer1.Enabled = False
        Me.SendToBack()
        UI.bAttendanceWindowVisible = False
        RaiseEvent AttendanceWindowHide()
      End If
    End If
  End Sub
	
	Sub ucPicBtnAttendance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnAttendance.Click
		'if the "name" was checked then uncheck it
		If ucPicBtnName.ButtonState Then ucPicBtnName.ButtonState = False
		
		If ucPicBtnAttendance.ButtonState = True Then
			frmDigiLab.m_lSessionState = Session_States.SESSION_STATE_ATTENDANCE
            ' All three buttons are disabled, then this one is enabled again so it can be toggled
            ' off. The main window keeps only its second button active.
            EnableControls(False)
			ucPicBtnAttendance.Enabled = True
			frmDigiLab.EnableMainButtons(False, True, False, False, False)
			' The active tab's method form is reached only when a session exists; otherwise no
			' method controls are touched.
			If UI.cSessions.Count > 0 Then UI.cMethodForms(UI.sActiveTab).DisableAllMethodControls()
		Else
            EnableControls(True)
			frmDigiLab.m_lSessionState = Session_States.SESSION_STATE_IDLE
    		frmDigiLab.UpdateMainButtons()
			If UI.cSessions.Count > 0 Then
				UI.cMethodForms(UI.sActiveTab).UpdateSessionControls()
			End If
		End If
		
	End Sub

    Private Sub EnableControls(ByRef bEnable As Boolean)
        ucPicBtnAttendance.Enabled = bEnable
        ucPicBtnName.Enabled = bEnable
        ucPicBtnReport.Enabled = bEnable
    End Sub
	
	Private Sub ucPicBtnAttendance_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnAttendance.MouseMove
		' The highlight is applied only while the toggle is up; a pressed button keeps its own
		' image.
		If ucPicBtnAttendance.ButtonState = 0 Then
			SetAttendanceButtonHilit(ucPicBtnAttendance)
		End If
	End Sub
	
	Private Sub ucPicBtnCloseAttendance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCloseAttendance.Click
        CloseAttendance()
	End Sub
	
	''' <summary>
	''' Restores the main window's buttons and the active method form, then raises
	''' AttendanceWindowHide. It neither hides this form nor resets the session state.
	''' </summary>
	Sub CloseAttendance()
		'Enable DigiLab Session Controls
		frmDigiLab.UpdateMainButtons()
		
		If UI.cSessions.Count > 0 Then
			UI.cMethodForms(UI.sActiveTab).UpdateSessionControls()
		End If
		
		RaiseEvent AttendanceWindowHide()
	End Sub
	
	Private Sub ucPicBtnCloseAttendance_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnCloseAttendance.MouseMove
		If ucPicBtnCloseAttendance.ButtonState = 0 Then
			SetAttendanceButtonHilit(ucPicBtnCloseAttendance)
		End If
	End Sub
	
	Private Sub ucPicBtnName_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnName.Click
		'if the "attendance" was checked then uncheck it
		If ucPicBtnAttendance.ButtonState Then ucPicBtnAttendance.ButtonState = False
		
		With frmDigiLab
			' Mirrors the attendance toggle logic but sets name mode.
			If ucPicBtnName.ButtonState = True Then
				.m_lSessionState = Session_States.SESSION_STATE_NAME
                'Disable Session Controls
                EnableControls(False)

                ucPicBtnName.Enabled = True
                .EnableMainButtons(False, True, False, False, False)
                If UI.cSessions.Count > 0 Then UI.cMethodForms(UI.sActiveTab).DisableAllMethodControls()

            Else
                .m_lSessionState = Session_States.SESSION_STATE_IDLE
                'Enable Session Controls
                EnableControls(True)
                frmDigiLab.UpdateMainButtons()
                If UI.cSessions.Count > 0 Then UI.cMethodForms(UI.sActiveTab).UpdateSessionControls()
            End If
		End With
	End Sub
	
	Private Sub ucPicBtnName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnName.MouseMove
		If ucPicBtnName.ButtonState = 0 Then
			SetAttendanceButtonHilit(ucPicBtnName)
		End If
	End Sub
	
	Private Sub ucPicBtnReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnReport.Click
		' The timer stops before the form hides so the tick handler cannot fire while the report
		' is open.
		Timer1.Enabled = False
		Me.Hide() 'close attendance
		frmDigiLab.Cursor = System.Windows.Forms.Cursors.WaitCursor
		fReport = New frmReport
		With fReport
			.ReportType = frmReport.REPORT_TYPE.ATTENDANCE
			.TitleCaption = TRANSLATION.text(10727, "")
			.TitleColor = RGB(213, 43, 30)
			.ID = 0
            ' The report is registered in the shared report-window collection under key "0",
            ' matching its ID.
            UI.cReportWindows.Add(fReport, CStr(0))
			
			If UI.bRightToLeft Then
				.RightToLeft = System.Windows.Forms.RightToLeft.Yes
				.RightToLeftLayout = True
                ' Right-to-left is applied to the form and its direct child controls only.
                For Each c As System.Windows.Forms.Control In .Controls
                    c.RightToLeft = Windows.Forms.RightToLeft.Yes
                Next
            Else
                .RightToLeft = System.Windows.Forms.RightToLeft.No
				.RightToLeftLayout = False
                For Each c As System.Windows.Forms.Control In .Controls
                    c.RightToLeft = Windows.Forms.RightToLeft.No
                Next
			End If
			
            ' Modal to the main window; the lines below run after the report closes, then the
            ' timer resumes watching the session state.
            .ShowDialog(frmDigiLab)
        End With
        fReport.Dispose()
		fReport = Nothing
		Timer1.Enabled = True
	End Sub
	
	Private Sub ucPicBtnReport_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucPicBtnReport.MouseMove
		' Report is not a toggle, so it is highlighted without checking a button state.
		SetAttendanceButtonHilit(ucPicBtnReport)
	End Sub
	
	
	'Simple Message
	Private Sub fSimpleMessage_ButtonPressed(ByRef iButtonID As Short) Handles fSimpleMessage.ButtonPressed
		
		Select Case iButtonID
			Case 0 'user clicked on OK
				m_bOKButtonPressed = True
			Case 1 'user clicked on Cancel
				m_bOKButtonPressed = False
		End Select
		'reset mode & session state
		frmDigiLab.m_lMode = Modes.MODE_NONE
		frmDigiLab.m_lSessionState = Session_States.SESSION_STATE_IDLE
		' Closing the form returns control to whoever showed it.
		fSimpleMessage.Close()
	End Sub
	
	Private Sub SetAttendanceButtonHilit(ByRef cHilitControl As System.Windows.Forms.Control)
		If Not m_cLastHilit Is Nothing Then
			' Buttons are compared by Name, so a repeat call for the same control returns early.
			If m_cLastHilit.Name = cHilitControl.Name Then Exit Sub
		End If
		
		' Each button gets image 0 (normal) back, except disabled buttons and toggles that are
		' pressed down.
		If ucPicBtnAttendance.Enabled = True And ucPicBtnAttendance.ButtonState = False Then ucPicBtnAttendance.ButtonUpPicture = frmDigiLab.imgBtn2000.Item(0).Image
		
		If ucPicBtnReport.Enabled = True Then ucPicBtnReport.ButtonUpPicture = frmDigiLab.imgBtn2000.Item(0).Image
		If ucPicBtnName.Enabled = True And ucPicBtnName.ButtonState = False Then ucPicBtnName.ButtonUpPicture = frmDigiLab.imgBtn2000.Item(0).Image
		
		' The close button uses the 1000-width image set; the others use the 2000-width set.
		ucPicBtnCloseAttendance.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(0).Image
		
		' Image index 1 is the highlight; disabled buttons are never highlighted.
		Select Case cHilitControl.Name
		
			Case "ucPicBtnAttendance"
				If ucPicBtnAttendance.Enabled = True Then ucPicBtnAttendance.ButtonUpPicture = frmDigiLab.imgBtn2000.Item(1).Image
				
			Case "ucPicBtnReport"
				If ucPicBtnReport.Enabled = True Then ucPicBtnReport.ButtonUpPicture = frmDigiLab.imgBtn2000.Item(1).Image
				
			Case "ucPicBtnName"
				If ucPicBtnName.Enabled = True Then ucPicBtnName.ButtonUpPicture = frmDigiLab.imgBtn2000.Item(1).Image
				
			Case "ucPicBtnCloseAttendance"
				ucPicBtnCloseAttendance.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(1).Image
				
		End Select
		
		' Stored even when the target was disabled, so later moves over it do nothing until
		' another button takes the highlight.
		m_cLastHilit = cHilitControl
		
	End Sub
	
End Class
