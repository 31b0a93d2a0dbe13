' Shows a floating monitor panel for one student: their recorder counter and status picture,
' intercom, recorder and auto-monitor buttons, and a grade plus comment that are written straight
' back to the student object. SetTargetID binds the panel to a student and must run before the
' timers, the grade menu or the handlers touch m_oStud, because they all read it without checks.
' Three timers drive the panel: one requests fresh counter and LCD data, one repaints the counter
' in operating mode 0, and one hides and unloads the panel once the main form leaves mode 0 and
' another window takes the foreground. The grade drop-down is a separate menu form that is rebuilt
' on every open and reports picks back through its events.
Option Strict Off
Option Explicit On

Friend Class frmMonitorPanel
	Inherits Lab100_GUI.IMonitorPanel
	
	''' <summary>
	''' Index into imgRS for the recorder status picture; 99 means "no matching picture" and leaves
	''' the current image in place.
	''' </summary>
	Private m_lRecPicIndex As Integer
	''' <summary>
	''' Control whose highlighted button image is showing, so repeated mouse-move events over it do
	''' nothing.
	''' </summary>
	Private m_cLastHilit As System.Windows.Forms.Control
	
	Private m_oStud As clsStudent
	
	''' <summary>
	''' Pointer position inside lblTitle captured at mouse-down, used to drag the borderless panel.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single
	
	Private Const lWidth As Short = 2970
	Private Const lHeight As Short = 2260
	Private Const BORDER_WIDTH As Short = 140
	
	Private Const PIC_REW As Short = 0
	Private Const PIC_REC As Short = 1
	Private Const PIC_PLAY As Short = 2
	Private Const PIC_FF As Short = 3
	Private Const PIC_STOP As Short = 4
	
	''' <summary>
	''' Text of the "clear grade" menu entry, built in SetCaptions; fGrademenu_MenuClick recognizes
	''' that entry by comparing against this exact string.
	''' </summary>
	Private m_sClearText As String = ""
	
	''' <summary>
	''' True while the grade menu is open, so a second click does not rebuild it.
	''' </summary>
	Dim bgradeMenuVisible As Boolean
	
	Private WithEvents fMessage As frmSimpleMessage
	Dim iKeyAscii As Short
	Dim sGradeText As String

	''' <summary>
	''' Shared, so the last position outlives this panel instance and is available to the next one
	''' opened in the same process; -1 marks "no saved position yet".
	''' </summary>
	Private Shared xpos As Integer = -1
	Private Shared ypos As Integer = -1


    ''' <summary>
    ''' Called from outside when recorder data changes; repeats the counter and picture refresh that
    ''' the timers and SetTargetID do.
    ''' </summary>
    Public Overrides Sub UpdateRecData()
        Call ShowCounterValue()
        m_lRecPicIndex = GetRecStatusPictureIndex(m_oStud.lStudentID)
        Call ShowRecPicture()
    End Sub

    ''' <summary>
    ''' Every open panel gets this call, so it only updates the text boxes when the changed student
    ''' is the one shown here.
    ''' </summary>
    Public Overrides Sub GradeChanged(ByRef lStudentID As Integer)
        If lStudentID = m_oStud.lStudentID Then
            txtGrade.Text = frmGrade.GradeLabel(m_oStud.GradeValue(frmGrade.GradeType))
            txtGradeComment.Text = m_oStud.GradeComment
        End If
    End Sub

    ''' <summary>
    ''' Also fills m_sClearText, which must be set before the grade menu is first built; Load calls
    ''' this first for that reason.
    ''' </summary>
    Public Overrides Sub SetCaptions()

        'Lab Captions
        ucBtnStudRec.Caption = TRANSLATION.text(10669)
        ucBtnIntercom.Caption = TRANSLATION.text(10586)
        ucBtnStartAutomonitor.Caption = TRANSLATION.text(10675)
        lblGrading.Text = TRANSLATION.text(10780) & TRANSLATION.text(10506)
        ToolTip1.SetToolTip(lblGrading, TRANSLATION.text(11101) & " " & frmGrade.GradeType(frmGrade.GradeType))

        'New Captions
        txtGrade.Text = frmGrade.GradeLabel(m_oStud.GradeValue(frmGrade.GradeType))
        txtGradeComment.Text = m_oStud.GradeComment
        lblGradingComment.Text = TRANSLATION.text(11114) & TRANSLATION.text(10506)
        ucBtnCloseMonPanel.Caption = TRANSLATION.text(10542)
        lblRecStatus.Text = TRANSLATION.text(10640)
        m_sClearText = "[" & TRANSLATION.text(10525) & "]"

    End Sub

    Private Sub fMessage_ButtonPressed(ByRef iButtonID As Short) Handles fMessage.ButtonPressed
        fMessage.Close()
    End Sub

    Private Sub frmMonitorPanel_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        If Not UI.Lab90 Then
            If txtGrade.Enabled Then txtGrade.Focus()
        End If
    End Sub

    Private Sub frmMonitorPanel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Call SetMonitorButtonHilit(lblTitle)
    End Sub
	
	''' <summary>
	''' Releases button images, the grade menu and the student reference; after this TargetID
	''' reports -1.
	''' </summary>
	Private Sub frmMonitorPanel_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As CloseReason = eventArgs.CloseReason

        ' Stops update requests first, since its tick handler dereferences m_oStud, which is
        ' cleared below.
        timerUpdateRequest.Enabled = False

        ucBtnIntercom.FreeMemory()
        ucBtnStudRec.FreeMemory()
        ucBtnStartAutomonitor.FreeMemory()
        ucBtnCloseMonPanel.FreeMemory()

        'unload the grade menu
        If Not fGrademenu Is Nothing Then
            fGrademenu.Close()
            fGrademenu.Dispose()
            fGrademenu = Nothing
        End If

        m_oStud = Nothing


        eventArgs.Cancel = Cancel

        ' Save window position
        If UI.ResetWindowPositions = 0 Then
            xpos = Me.Location.X
            ypos = Me.Location.Y
        End If

    End Sub

    ''' <summary>
    ''' -1 when no student is bound, otherwise the bound student's ID.
    ''' </summary>
    Public Overrides ReadOnly Property TargetID() As Integer
        Get
            If m_oStud Is Nothing Then
                TargetID = -1
            Else
                TargetID = m_oStud.lStudentID

            End If
        End Get
    End Property

    Public Overrides WriteOnly Property SetTargetID() As Integer
        Set(ByVal Value As Integer)
            ' Students are keyed by the ID as a string; the lines below assume the lookup found
            ' one.
            m_oStud = GROUP.cGroupMembers.Item(CStr(Value))

            ' A session ID of 99 gets a fixed title color instead of the color of the student's
            ' session.
            If m_oStud.lSessionID = 99 Then
                lblTitle.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(177, 178, 176))
            Else
                lblTitle.BackColor = System.Drawing.ColorTranslator.FromOle(UI.cSessions.Item(CStr(m_oStud.lSessionID)).lSessionColor)
            End If

            ucBtnIntercom.ButtonState = False

            lblTitle.Text = m_oStud.sStudentName

            ' Starts the watchdog that hides this panel when the main form is in a different mode
            ' and another window is in front.
            timerShowWindow.Enabled = True

            ' Fires one update request immediately instead of waiting for the first timer
            ' interval.
            timerUpdateRequest_Tick(timerUpdateRequest, New System.EventArgs())

            Call ShowCounterValue()
            m_lRecPicIndex = GetRecStatusPictureIndex(m_oStud.lStudentID)
            Call ShowRecPicture()

            txtGrade.Text = frmGrade.GradeLabel(m_oStud.GradeValue(frmGrade.GradeType))
            ' Selecting the whole grade text means a typed grade replaces it rather than
            ' appending.
            txtGrade.SelectionStart = 0
            txtGrade.SelectionLength = Len(txtGrade.Text)
            txtGradeComment.Text = m_oStud.GradeComment

        End Set
    End Property
	
	''' <summary>
	''' In operating mode 0 the demo counter and LCD symbols are updated first, so the label below
	''' shows the fresh value; Refresh paints it at once instead of waiting for the message loop.
	''' </summary>
	Private Sub ShowCounterValue()
        If UI.lOperMode = 0 Then
            Call UpdateDemoCounter(m_oStud.lStudentID)
            Call UpdateDemoLCDSymbols(m_oStud.lStudentID)
        End If
		
		If m_oStud Is Nothing Then
			lblCounter.Text = ""
		Else
			lblCounter.Text = Trim(m_oStud.sRecCounter)
		End If
		lblCounter.Refresh()
		
	End Sub

	''' <summary>
	''' Index 99 (an unmapped recorder state) keeps whatever picture was shown last.
	''' </summary>
	Private Sub ShowRecPicture()
		
		If Not m_lRecPicIndex = 99 Then imgRecStatus.Image = imgRS(m_lRecPicIndex).Image
		
	End Sub

    Private Sub lblTitle_MouseDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            MOVE_OFFSET_X = eventArgs.X
            MOVE_OFFSET_Y = eventArgs.Y
        End If

    End Sub

    ''' <summary>
    ''' Dragging: the form moves by how far the pointer has drifted from its mouse-down spot.
    ''' Example: Left 100, pressed at X 20, pointer now at X 35 gives Left 115; the label moves with
    ''' the form, so the pointer is back at X 20 for the next event.
    ''' </summary>
    Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
        Dim lNewLeft, lNewTop As Integer

        Call SetMonitorButtonHilit(lblTitle)

        lNewLeft = 0
        lNewTop = 0

        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
                Me.Location = New System.Drawing.Point(CInt(Me.Left + eventArgs.X - MOVE_OFFSET_X), CInt(Me.Top + eventArgs.Y - MOVE_OFFSET_Y))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves the drop position to the ini file each time a drag ends.
    ''' </summary>
    Private Sub lblTitle_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseUp
        SetValueToIniFile("Lab\Lab100\Settings", "MonitorWindowX", Me.Left, True)
        SetValueToIniFile("Lab\Lab100\Settings", "MonitorWindowY", Me.Top, True)
    End Sub
	
	''' <summary>
	''' While the main form's mode is nonzero, the panel stays only as long as it is itself the
	''' foreground window; otherwise both timers stop, it hides, and it asks to be unloaded.
	''' </summary>
	Private Sub timerShowWindow_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerShowWindow.Tick
		Dim lForegroundWindow As Integer

        If frmDigiLab.m_lMode <> 0 Then 'only the main form should have control over monitor panels
            lForegroundWindow = GetForegroundWindow()

            ' GetForegroundWindow returns a raw window handle, so the form handle is compared as a
            ' 32-bit integer.
            If Me.Handle.ToInt32 = lForegroundWindow Then
                Exit Sub
            End If
            timerUpdateRequest.Enabled = False 'Deactivate the timer
            timerShowWindow.Enabled = False
            Me.Hide() 'temporarily hide it from the screen
            RaiseUnloadWindow()
        End If

    End Sub

    ''' <summary>
    ''' Runs every second only in operating mode 0, as set up in Load.
    ''' </summary>
    Private Sub timerCounter_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerCounter.Tick

        Call ShowCounterValue()
        Call ShowRecPicture()

    End Sub

    ''' <summary>
    ''' Asks for the student's 7-segment and LCD data; the results come back through UpdateRecData
    ''' and the counter timer, not here.
    ''' </summary>
    Private Sub timerUpdateRequest_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerUpdateRequest.Tick
        'Monitor student Status, 7-Segment and LCD
        smGet7Segment(m_oStud.lStudentID)
        smGetLCD(m_oStud.lStudentID)

    End Sub

    ''' <summary>
    ''' Rebuilds the grade list on each open: one entry per grade label 1..GradeCount, plus the
    ''' clear entry only when the student already has a nonzero grade.
    ''' </summary>
    Private Sub txtGrade_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtGrade.MouseDown

        If Not bgradeMenuVisible Then
            Dim i As Integer
            With fGrademenu
                .MenuItemFontSize = 8
                .CboBoxType = True
                .ClearMenu()

                i = 0

                For i = 1 To frmGrade.GradeCount
                    .AddMenuItem(frmGrade.GradeLabel(i), frmGrade.GradeLabel(i))
                Next i

                If m_oStud.GradeValue(UI.GradeType) <> 0 Then
                    .AddMenuItem(m_sClearText, m_sClearText)
                End If
                ' The menu is placed just below txtGrade in screen terms (form position plus
                ' control offset); the x origin differs between right-to-left and left-to-right
                ' layouts.
                If UI.bRightToLeft Then
                    'under RTL langauge the display start from right side, the zero point is on the top right.
                    .DisplayMenuItems(txtGrade, Me.Left + 8, Me.Top + txtGrade.Top + txtGrade.Height, txtGrade.Width, txtGrade.Height)
                Else
                    'under LTR languages the zero point is on the top left
                    .DisplayMenuItems(txtGrade, Me.Left + txtGrade.Left + 2, Me.Top + txtGrade.Top + txtGrade.Height, txtGrade.Width, txtGrade.Height)
                End If
            End With

            ' Image 2 shows the open drop-down arrow; fGrademenu_MenuHide puts image 0 back.
            picMenu.Image = frmDigiLab.imgDD.Item(2).Image
            bgradeMenuVisible = True
        End If
    End Sub

    ''' <summary>
    ''' The Created check skips writes while the form is still being set up; after that, every edit,
    ''' including text set by GradeChanged or SetCaptions, is stored on the student and the grade
    ''' form is refreshed.
    ''' </summary>
    Private Sub txtGradeComment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGradeComment.TextChanged
        If Not Me.Created Then Exit Sub
        m_oStud.GradeComment = txtGradeComment.Text
        frmGrade.refreshStudents(m_oStud.lSessionID, m_oStud.lStudentID)
    End Sub

    ''' <summary>
    ''' Closing is routed through the main form's classroom mouse-down handler rather than closing
    ''' this form directly.
    ''' </summary>
    Private Sub ucBtnCloseMonPanel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCloseMonPanel.Click
        Call frmDigiLab.ClassRoomMouseDown(1)
    End Sub

    Private Sub ucBtnCloseMonPanel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCloseMonPanel.MouseMove
        Call SetMonitorButtonHilit(ucBtnCloseMonPanel)
    End Sub
	
	''' <summary>
	''' Toggles the intercom and then refreshes every student icon (-1) because the connection state
	''' of several students may have changed.
	''' </summary>
	Private Sub ucBtnIntercom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnIntercom.Click
		
		Call IntercomClick()
		Call RefreshStudentIcons(-1)  'All icons should be refreshed now
		
	End Sub
	
    ''' <summary>
    ''' When the intercom is connected it is closed and only this student is put back under
    ''' monitoring; a nonzero return from smStartMonitor is reported through the main form's DLL
    ''' error window. Otherwise the intercom is started for active students.
    ''' </summary>
    Public Overrides Sub IntercomClick()
        Dim lRet As Integer

        If UI.bIntercomConnected Then
            'Close Intercom
            Call SetIntercomLight(False)
            Call DeActivateConnectedStudents()

            'Re activate only monitor students
            lRet = smStartMonitor(0, m_oStud.lStudentID)
            If lRet Then
                frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 0 & "," & m_oStud.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
            End If
        Else
            'Start Intercom
            Call SetIntercomLight(True)
            Call StartIntercomActiveStudents()
        End If
    End Sub
	
	Private Sub ucBtnIntercom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnIntercom.MouseMove
		If Not ucBtnIntercom.ButtonState Then
			Call SetMonitorButtonHilit(ucBtnIntercom)
		End If
	End Sub
	
    ''' <summary>
    ''' Opens the student recorder form first and only then switches it into auto-monitor mode.
    ''' </summary>
    Private Sub ucBtnStartAutomonitor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnStartAutomonitor.Click
        Call ShowStudRecForm(True, m_oStud.lStudentID)
        frmStudRecControls.AutoMonitor = True
    End Sub

    Private Sub ucBtnStartAutomonitor_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnStartAutomonitor.MouseMove
        Call SetMonitorButtonHilit(ucBtnStartAutomonitor)
    End Sub
	
	Private Sub ucBtnStudRec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnStudRec.Click
        Call ShowStudRecForm(True, m_oStud.lStudentID)
    End Sub
	
    ''' <summary>
    ''' Lays out the panel from its buttons: the form's width and height are taken from the right
    ''' and bottom edges of the intercom and close buttons plus a small margin, and the grade
    ''' controls are sized from that width.
    ''' </summary>
    Private Sub frmMonitorPanel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim N As Integer
        SetCaptions()

        'INTERCOM BUTTON
        Call SetButtonProperties(ucBtnIntercom, 2700)
        ucBtnIntercom.ToggleButton = True
        Call SetButtonProperties(ucBtnStartAutomonitor, 2700)
        Call SetButtonProperties(ucBtnCloseMonPanel, 1000)
        Call SetButtonProperties(ucBtnStudRec, 2700)

        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))

        'Caclulate form size based on size and location of buttons
        Me.Width = ucBtnIntercom.Left + ucBtnIntercom.Width + 9.333333333333334
        Me.Height = ucBtnCloseMonPanel.Top + ucBtnCloseMonPanel.Height + 9.333333333333334

        With lblTitle
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .Width = Me.Width - (2) 'To scale of form
            .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End With

        Call ShowCounterValue()

        With lblCounter
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
        End With


        With picRecBackGround
            .BackColor = lblCounter.BackColor
            .Height = ucBtnIntercom.Height
        End With


        timerShowWindow.Enabled = True

        m_lRecPicIndex = GetRecStatusPictureIndex(m_oStud.lStudentID)
        Call ShowRecPicture()

        With imgRecStatus
            .Top = 2
            .Left = 16
            lblCounter.Top = 1
            lblCounter.Left = 63
        End With


        'grading
        lblGrading.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
        lblGradingComment.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))

        With lblRecStatus
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .Left = ucBtnIntercom.Left
            .Width = picRecBackGround.Width
        End With

        With txtGrade
            .Height = 17
            ' Grade box fills the space right of its label minus 25. Example: form width 200,
            ' label Left 10 and Width 60 gives width 105; its right edge is then aligned with the
            ' auto-monitor button.
            .Width = Me.Width - lblGrading.Left - lblGrading.Width - 25
            .Left = ucBtnStartAutomonitor.Left + ucBtnStartAutomonitor.Width - .Width 'Total with - form edge distance
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
            .Cursor = System.Windows.Forms.Cursors.Hand
            .Font = New System.Drawing.Font(.Font.FontFamily, 8, System.Drawing.FontStyle.Bold)
            .TextAlign = System.Windows.Forms.HorizontalAlignment.Left
            .BorderStyle = Windows.Forms.BorderStyle.Fixed3D
        End With

        With picMenu
            .BorderStyle = System.Windows.Forms.BorderStyle.None
            .SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
            .BackColor = txtGrade.BackColor
            .Cursor = System.Windows.Forms.Cursors.Hand
            .Image = frmDigiLab.imgDD.Item(0).Image
            ' Places the drop-down arrow inside the right end of the grade box, 2 pixels from its
            ' edge.
            .Left = txtGrade.Left + txtGrade.Width - .Width - 2
            .Top = txtGrade.Top + 3
        End With

        With txtGradeComment
            .Height = txtGrade.Height
            .Left = txtGrade.Left
            .Width = txtGrade.Width
        End With

        ' A new menu form is created per panel and disposed in FormClosing.
        fGrademenu = New frmMenu()

        'FIX, For Right to left
        With fGrademenu
            If UI.bRightToLeft Then
                .RightToLeft = System.Windows.Forms.RightToLeft.Yes
                .RightToLeftLayout = True
            Else
                .RightToLeft = System.Windows.Forms.RightToLeft.No
                .RightToLeftLayout = False
            End If
        End With

        'The following is a kind of intercom light, will show changes in counter
        If UI.lOperMode = 0 Then
            timerCounter.Interval = 1000
            timerCounter.Enabled = True
        End If

        ' Lab90 hides all grading controls; Activated likewise skips focusing the grade box in
        ' that case.
        If UI.Lab90 Then
            lblGrading.Visible = False
            txtGrade.Visible = False
            lblGradingComment.Visible = False
            txtGradeComment.Visible = False
        End If

    End Sub

	''' <summary>
	''' Maps the bound student's recorder state to a picture index: 1 rewind, 2 and 10 record, 8
	''' play, 16 fast forward, 32 stop, anything else 99. Example: state 16 gives PIC_FF, so
	''' imgRS(3) is shown.
	''' </summary>
	Private Function GetRecStatusPictureIndex(ByVal lStudentID As Integer) As Integer
		
		Select Case m_oStud.StudRecState
			
			Case 1
				GetRecStatusPictureIndex = PIC_REW
				
			Case 2
				GetRecStatusPictureIndex = PIC_REC
				
			Case 16
				GetRecStatusPictureIndex = PIC_FF
				
			Case 8
				GetRecStatusPictureIndex = PIC_PLAY
				
			Case 32
				GetRecStatusPictureIndex = PIC_STOP
				
			Case 10
				GetRecStatusPictureIndex = PIC_REC

			Case Else
				GetRecStatusPictureIndex = 99
		End Select
		
	End Function
	
	''' <summary>
	''' Matching is by control name. A different control first resets every button to its normal
	''' image (intercom only when not pressed in), then the named button gets image 1. Names with no
	''' case here, such as lblTitle, just clear the highlight.
	''' </summary>
	Public Overrides Sub SetMonitorButtonHilit(ByRef cHilitControl As System.Windows.Forms.Control)

        If Not m_cLastHilit Is Nothing Then
            If m_cLastHilit.Name = cHilitControl.Name Then
                Exit Sub
            End If
        End If

        'Unhilit any previous control
        Call UnhilitControls()

        With cHilitControl
            Select Case .Name
                Case "ucBtnIntercom"
                    If Not ucBtnIntercom.ButtonState Then ucBtnIntercom.ButtonUpPicture = frmDigiLab.imgBtn2700.Item(1).Image
                Case "ucBtnStudRec"
                    ucBtnStudRec.ButtonUpPicture = frmDigiLab.imgBtn2700.Item(1).Image
                Case "ucBtnStartAutomonitor"
                    ucBtnStartAutomonitor.ButtonUpPicture = frmDigiLab.imgBtn2700.Item(1).Image
                Case "ucBtnCloseMonPanel"
                    ucBtnCloseMonPanel.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(1).Image
            End Select
        End With
        m_cLastHilit = cHilitControl

    End Sub
	
	Private Sub ucBtnStudRec_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnStudRec.MouseMove
		Call SetMonitorButtonHilit(ucBtnStudRec)
	End Sub

	''' <summary>
	''' Image 0 is the normal button look; a pressed intercom toggle keeps its own image.
	''' </summary>
	Private Sub UnhilitControls()
		If Not ucBtnIntercom.ButtonState Then ucBtnIntercom.ButtonUpPicture = frmDigiLab.imgBtn2700.Item(0).Image
		ucBtnStudRec.ButtonUpPicture = frmDigiLab.imgBtn2700.Item(0).Image
		ucBtnStartAutomonitor.ButtonUpPicture = frmDigiLab.imgBtn2700.Item(0).Image
		ucBtnCloseMonPanel.ButtonUpPicture = frmDigiLab.imgBtn1000.Item(0).Image
		
	End Sub	
	
	''' <summary>
	''' The clear entry is detected by its text and stored as grade 0 with an empty box; any other
	''' pick stores the menu index as the grade value. The grade form is refreshed in both cases.
	''' </summary>
	Private Sub fGrademenu_MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String) Handles fGrademenu.MenuClick
		
        If sMenuText.Equals(m_sClearText) Then
            txtGrade.Text = ""
            m_oStud.GradeValue(UI.GradeType) = 0 'empty grade
        Else
            txtGrade.Text = sMenuText
            m_oStud.GradeValue(UI.GradeType) = lIndex
        End If

        frmGrade.refreshStudents(m_oStud.lSessionID, m_oStud.lStudentID)

    End Sub

    ''' <summary>
    ''' Resets the open flag and arrow image so the next click rebuilds the menu, then brings the
    ''' main form to the front.
    ''' </summary>
    Private Sub fGrademenu_MenuHide() Handles fGrademenu.MenuHide
        bgradeMenuVisible = False
        picMenu.Image = frmDigiLab.imgDD.Item(0).Image
        frmDigiLab.BringToFront()
    End Sub
	
    ''' <summary>
    ''' Clicking the arrow image behaves the same as clicking the grade box.
    ''' </summary>
    Private Sub picMenu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMenu.MouseDown
        txtGrade_MouseDown(txtGrade, e)
    End Sub

End Class
