' A floating monitor panel for one group member. Assigning SetTargetID binds the panel to a
' student from GROUP.cGroupMembers, colours the title and fills in the recording picture, counter
' and grade. Load also reads m_oStud, so the target has to be set before the form is first shown.
' Three timers drive it: timerUpdateRequest polls segment and LCD data and takes screen thumbnails
' from a shared queue that BackgroundWorker1 fills; timerCounter refreshes demo counters;
' timerShowWindow hides the panel when it loses the foreground. Grade edits go through an frmMenu
' dropdown back into the student object, and closing stops the worker loop and keeps the window
' position in shared fields.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Threading
Imports System.Windows.Forms
Partial Friend Class frmMonitorPanelHybrid
    Inherits IMonitorPanel
    ''' <summary>
    ''' Index into imgRS picked by GetRecStatusPictureIndex; the value 99 means no known state, and
    ''' ShowRecPicture then leaves the current image in place.
    ''' </summary>
    Private m_lRecPicIndex As Integer
    ''' <summary>
    ''' Last control given to SetMonitorButtonHilit, compared by Name so repeated mouse-move events
    ''' over the same control do no redraw work.
    ''' </summary>
    Private m_cLastHilit As System.Windows.Forms.Control
    ''' <summary>
    ''' Student shown by the panel; set in SetTargetID and cleared in FormClosing, and most handlers
    ''' use it without a Nothing check.
    ''' </summary>
    Private m_oStud As clsStudent

    ''' <summary>
    ''' Shared by every instance and starting at -1, so the position saved by whichever panel closed
    ''' last is the one kept.
    ''' </summary>
    Private Shared xpos As Integer = -1
    Private Shared ypos As Integer = -1
    ''' <summary>
    ''' Same counter and recording-picture refresh that timerCounter and SetTargetID perform,
    ''' callable from outside the form.
    ''' </summary>
    Public Overrides Sub UpdateRecData()
        ShowCounterValue() 'shows demo counters if in demo mode
        m_lRecPicIndex = GetRecStatusPictureIndex(m_oStud.lStudentID)
        ShowRecPicture()
    End Sub

    ''' <summary>
    ''' Notifications for other students are ignored; the student's value for the current grade type
    ''' is turned into its label text.
    ''' </summary>
    Public Overrides Sub GradeChanged(ByRef lStudentID As Integer)
        If lStudentID = m_oStud.lStudentID Then
            txtGrade.Text = frmGrade.GradeLabel(m_oStud(frmGrade.GradeType))
            txtGradeComment.Text = m_oStud.GradeComment
        End If
    End Sub
    '-------------------------------------------------------------------------------
    'PURPOSE:   Set all texts to desired language
    'PARAMETERS:    NONE
    'RETURNS:   NONE
    '-------------------------------------------------------------------------------
    Public Overrides Sub SetCaptions()

        ucBtnStudRec.Caption = TRANSLATION.text(10669) '"Record"
        ucBtnIntercom.Caption = TRANSLATION.text(10586) '"Intercom"
        ucBtnStartAutomonitor.Caption = TRANSLATION.text(10675) '"Start auto monitor"

        ' Both grading captions take the same translated suffix (10506); the tooltip adds the
        ' caption of the grade type currently in use.
        lblGrading.Text = TRANSLATION.text(10780) & TRANSLATION.text(10506) '"Grading :"
        ToolTip1.SetToolTip(lblGrading, TRANSLATION.text(11101) & " " & frmGrade.TypeCaptions.Item(frmGrade.GradeType))
        txtGrade.Text = frmGrade.GradeLabel(m_oStud(frmGrade.GradeType))

        txtGradeComment.Text = m_oStud.GradeComment
        lblGradingComment.Text = TRANSLATION.text(11114) & TRANSLATION.text(10506) '"Grading comment:"
        ucBtnCloseMonPanel.Caption = TRANSLATION.text(10542) '"Close"

        lblRecStatus.Text = TRANSLATION.text(10640) '"Recording"
        ' fGrademenu_MenuClick recognises the clear item by comparing its text with this string,
        ' so it has to be set before the dropdown is built; Load does this through SetCaptions.
        m_sClearText = "[" & TRANSLATION.text(10525) & "]" '"Clear"
    End Sub

    Private Sub fMessage_ButtonPressed(ByRef iButtonID As Short) Handles fMessage.ButtonPressed
        fMessage.Close()
    End Sub

    Private Sub frmMonitorPanel_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Under Lab90 the grading controls are hidden in Load, so focus goes to the grade box only
        ' in the other case.
        If UI.Lab90 Then
        Else
            If txtGrade.Enabled Then txtGrade.Focus()
        End If
    End Sub

    Private Sub frmMonitorPanel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        SetMonitorButtonHilit(lblTitle)
    End Sub

    Private Sub frmMonitorPanel_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The cancel flag is read and written back unchanged, so closing is never vetoed here.
        Dim cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Clearing the flag ends the While loop in BackgroundWorker1_DoWork after its current
        ' sleep, and turning off timerUpdateRequest stops a new run from being started.
        ContinueLoop = False
        timerUpdateRequest.Enabled = False
        ucBtnIntercom.FreeMemory()
        ucBtnStudRec.FreeMemory()
        ucBtnStartAutomonitor.FreeMemory()
        ucBtnCloseMonPanel.FreeMemory()
        If Not fGrademenu Is Nothing Then
            fGrademenu.Close()
            fGrademenu.Dispose()
            fGrademenu = Nothing
        End If
        ' After this TargetID reports -1.
        m_oStud = Nothing
        eventArgs.Cancel = cancel
        ' The position is remembered only when UI.ResetWindowPositions is 0.
        If UI.ResetWindowPositions = 0 Then
            xpos = Me.Location.X
            ypos = Me.Location.Y
        End If
    End Sub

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
            ' Members are keyed by the ID written as a string.
            m_oStud = GROUP.cGroupMembers.Item(CStr(Value))
            ' Session 99 gets a fixed grey title; any other session uses its colour from
            ' UI.cSessions, looked up by the session ID as a string.
            If m_oStud.lSessionID = 99 Then
                lblTitle.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(177, 178, 176))
            Else
                lblTitle.BackColor = System.Drawing.ColorTranslator.FromOle(UI.cSessions.Item(CStr(m_oStud.lSessionID)).lSessionColor)
            End If
            ' The intercom toggle is put back to state 0 each time the panel is pointed at a
            ' student.
            ucBtnIntercom.ButtonState = 0
            lblTitle.Text = m_oStud.sStudentName 'the student title to the form
            timerShowWindow.Enabled = True
            ' Calling the tick handler directly sends the first data requests and starts the
            ' thumbnail worker at once instead of after the first timer interval.
            Call timerUpdateRequest_Tick(timerUpdateRequest, New System.EventArgs())
            ShowCounterValue() 'shows demo counters if in demo mode
            m_lRecPicIndex = GetRecStatusPictureIndex(m_oStud.lStudentID)
            ShowRecPicture()
            txtGrade.Text = frmGrade.GradeLabel(m_oStud(frmGrade.GradeType))
            ' Selecting all of the grade text lets a new value replace it straight away.
            txtGrade.SelectionStart = 0
            txtGrade.SelectionLength = Len(txtGrade.Text)
            txtGradeComment.Text = m_oStud.GradeComment
        End Set
    End Property

    '-------------------------------------------------------------------------------
    'PURPOSE: shows value in LCD label
    'PARAMETERS: NONE
    'RETURNS: NONE
    '-------------------------------------------------------------------------------
    Private Sub ShowCounterValue()

        ' In operating mode 0 the demo counters are advanced first, so the counter read below
        ' already holds the new value.
        If UI.lOperMode = 0 Then
            'simulate bouncing counters
            UpdateDemoCounter(m_oStud.lStudentID)
            UpdateDemoLCDSymbols(m_oStud.lStudentID)
        End If
        If m_oStud Is Nothing Then
            lblCounter.Text = ""
        Else
            ' The counter string is read with a volatile read so that a value stored by another
            ' thread is seen.
            lblCounter.Text = Trim(Thread.VolatileRead(m_oStud.sRecCounter))
        End If
    End Sub
    '-------------------------------------------------------------------------------
    'PURPOSE:   Displays recording status with picture
    'PARAMETERS:    NONE
    'RETURNS:    NONE
    '-------------------------------------------------------------------------------
    Private Sub ShowRecPicture()
        ' 99 is the "no picture" result of GetRecStatusPictureIndex.
        If m_lRecPicIndex <> 99 Then
            imgRecStatus.Image = imgRS(m_lRecPicIndex).Image
        End If
    End Sub

    Private Const lWidth As Short = 2970
    Private Const lHeight As Short = 2260
    ''' <summary>
    ''' Load divides this by 15, so it adds about 9.3 to the form's width and height.
    ''' </summary>
    Private Const BORDER_WIDTH As Short = 140

    ''' <summary>
    ''' Remembers where inside the title label the left button went down, so dragging keeps that
    ''' point under the cursor.
    ''' </summary>
    Private Sub lblTitle_MouseDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            MOVE_OFFSET_X = eventArgs.X
            MOVE_OFFSET_Y = eventArgs.Y
        End If
    End Sub
    Private MOVE_OFFSET_X As Single
    Private MOVE_OFFSET_Y As Single

    Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
        Dim nX As Integer
        Dim nY As Integer

        SetMonitorButtonHilit(lblTitle)

        nX = 0
        nY = 0

        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then

            ' Allow move
            If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
                ' The form shifts by the cursor's distance from the grab point; grabbed at X 40
                ' and now at X 55, the form moves 15 to the right. This is done only in the Normal
                ' window state.
                Me.Location = New System.Drawing.Point(Me.Left + eventArgs.X - MOVE_OFFSET_X, Me.Top + eventArgs.Y - MOVE_OFFSET_Y)

            End If

        End If
    End Sub

    Private Sub lblTitle_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseUp
        ' The final position after a title drag is stored in the ini settings under MonitorWindowX
        ' and MonitorWindowY.
        SetValueToIniFile("Lab\Lab100\Settings", "MonitorWindowX", Me.Left, True)
        SetValueToIniFile("Lab\Lab100\Settings", "MonitorWindowY", Me.Top, True)

    End Sub

    Private Sub timerShowWindow_Tick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles timerShowWindow.Tick
        Dim l As Integer
        'See if we still have focus
        If frmDigiLab.m_lMode <> 0 Then
            l = GetForegroundWindow()
            If Me.Handle.ToInt32 <> l Then
                timerUpdateRequest.Enabled = False
                timerShowWindow.Enabled = False
                Me.Hide()
                Me.RaiseUnloadWindow()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only in demo mode, because Load enables it with a one-second interval only when
    ''' lOperMode is 0.
    ''' </summary>
    Private Sub timerCounter_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerCounter.Tick
        ShowCounterValue()
        ShowRecPicture()
    End Sub
    Private Sub timerUpdateRequest_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerUpdateRequest.Tick
        ' The segment and LCD requests for this student are sent on every tick.
        smGet7Segment(m_oStud.lStudentID)
        smGetLCD(m_oStud.lStudentID)

        ' A new list is made and the flag set before RunWorkerAsync, because DoWork loops only
        ' while ContinueLoop is True; the IsBusy check stops a second run from starting.
        If ContinueLoop = False AndAlso Not BackgroundWorker1.IsBusy Then
            kuvalista = New List(Of Image)
            ContinueLoop = True
            BackgroundWorker1.RunWorkerAsync()
        End If

        ' Takes the oldest thumbnail (index 0) while the worker appends at the end, so pictures
        ' are shown in capture order, one per tick. Any exception clears IsPCStudent, so no image
        ' is assigned on later ticks and a new worker run does nothing.
        Try
            SyncLock kuvalistaLock
                If m_oStud.IsPCStudent And kuvalista.Count > 0 Then
                    PictureBox1.Image = kuvalista(0)
                    kuvalista.RemoveAt(0)
                End If
            End SyncLock
        Catch ex As Exception
            m_oStud.IsPCStudent = False
        End Try
    End Sub

    ''' <summary>
    ''' The dropdown is rebuilt each time it opens: one item per grade label from 1 to GradeCount,
    ''' keyed by its own text, and a clear item only when the student already has a nonzero grade.
    ''' Adding the form's Left and Top places the menu in screen coordinates just below the grade
    ''' box.
    ''' </summary>
    Private Sub txtGrade_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtGrade.MouseDown
        Dim X As Int32

        If bgradeMenuVisible = False Then
            With fGrademenu
                .MenuItemFontSize = 8
                .CboBoxType = True
                .ClearMenu()
                X = 0
                For X = 1 To frmGrade.GradeCount
                    .AddMenuItem(frmGrade.GradeLabel(X), frmGrade.GradeLabel(X), False, False, False)
                Next
                If m_oStud(UI.GradeType) Then
                    .AddMenuItem(m_sClearText, m_sClearText, False, False, False)
                End If
                .DisplayMenuItems(txtGrade, Me.Left + txtGrade.Left + 2, Me.Top + txtGrade.Top + txtGrade.Height, txtGrade.Width, txtGrade.Height)
            End With
            ' The dropdown arrow shows image 2 while the menu is open; fGrademenu_MenuHide puts
            ' back image 0.
            picMenu.Image = frmDigiLab.imgDD.Item(2).Image
            bgradeMenuVisible = True
        End If
    End Sub

    Private Sub txtGradeComment_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtGradeComment.TextChanged
        ' Text set during setup, before the form is created, is not written back; after that every
        ' change saves the comment and refreshes that student in frmGrade.
        If Not Me.Created Then Exit Sub
        m_oStud.GradeComment = txtGradeComment.Text
        frmGrade.refreshStudents(m_oStud.lSessionID, m_oStud.lStudentID)
    End Sub
    Private Sub ucBtnCloseMonPanel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCloseMonPanel.Click
        ' The classroom mouse-down call is made before the panel itself is hidden through
        ' frmDigiLab.
        frmDigiLab.ClassRoomMouseDown(1)
        frmDigiLab.ShowMonitorPanel(False)
    End Sub

    Private Sub ucBtnCloseMonPanel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCloseMonPanel.MouseMove
        SetMonitorButtonHilit(ucBtnCloseMonPanel)
    End Sub
    Private Sub ucBtnIntercom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnIntercom.Click
        IntercomClick()
        RefreshStudentIcons()
    End Sub

    ''' <summary>
    ''' Toggles on UI.bIntercomConnected. When connected, the light goes off, connected students are
    ''' deactivated and monitoring of this student starts again, and a nonzero return from
    ''' smStartMonitor opens the DLL error window. Otherwise the light goes on and intercom starts
    ''' for the active students.
    ''' </summary>
    Public Overrides Sub IntercomClick()

        If UI.bIntercomConnected Then
            SetIntercomLight(False)
            DeActivateConnectedStudents()
            If 0 <> smStartMonitor(0, m_oStud.lStudentID) Then
                frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 0 & "," & m_oStud.lStudentID & ")" & ERR_CANNOT_CONTINUE)
            End If
        Else
            SetIntercomLight(True)
            StartIntercomActiveStudents()
        End If
    End Sub


    Private Sub ucBtnIntercom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnIntercom.MouseMove
        ' A pressed intercom toggle keeps its pressed look and is not highlighted.
        If ucBtnIntercom.ButtonState = 0 Then
            SetMonitorButtonHilit(ucBtnIntercom)
        End If
    End Sub

    Private Sub ucBtnStartAutomonitor_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ucBtnStartAutomonitor.Click
        ShowStudRecForm(True, m_oStud.lStudentID)
        ' The recorder form is shown for this student first and then switched to auto monitor.
        frmStudRecControls.AutoMonitor = True
    End Sub

    Private Sub ucBtnStartAutomonitor_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ucBtnStartAutomonitor.MouseMove
        SetMonitorButtonHilit(ucBtnStartAutomonitor)
    End Sub

    Private Sub ucBtnStudRec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnStudRec.Click
        ShowStudRecForm(True, m_oStud.lStudentID)
    End Sub

    Private Sub frmMonitorPanel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        SetCaptions()
        With ucBtnIntercom
            SetButtonProperties(ucBtnIntercom, 2700) ' Intercom
            ucBtnIntercom.ToggleButton = True
        End With
        SetButtonProperties(ucBtnStartAutomonitor, 2700)
        SetButtonProperties(ucBtnCloseMonPanel, 1000)
        SetButtonProperties(ucBtnStudRec, 2700)

        BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        ' The form grows to the intercom button's right edge plus a margin of 140 / 15, about 9.
        Me.Width = ucBtnIntercom.Left + ucBtnIntercom.Width + BORDER_WIDTH / 15
        Me.Height = ucBtnCloseMonPanel.Top + ucBtnCloseMonPanel.Height + BORDER_WIDTH / 15
        With lblTitle
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .Width = Me.Width - 2
            .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End With

        ShowCounterValue() 'show demo counters if in demo mode

        With lblCounter
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
        End With

        With picRecBackGround
            .BackColor = lblCounter.BackColor
            .Height = ucBtnIntercom.Height
        End With

        timerShowWindow.Enabled = True

        m_lRecPicIndex = GetRecStatusPictureIndex(m_oStud.lStudentID)
        ShowRecPicture()

        With imgRecStatus
            ' Since \ binds tighter than -, Top is the background height minus a third of the
            ' image height, for example 40 - 30 \ 3 = 30. The image is centred at a quarter of the
            ' background width and the counter at three quarters; with width 180, an image 32 wide
            ' and a counter 60 wide, their Left values are 45 - 16 = 29 and 135 - 30 = 105.
            .Top = picRecBackGround.Height - .Height \ 3
            .Left = picRecBackGround.Width \ 4 - .Width \ 2
            lblCounter.Top = .Top - 1.0
            lblCounter.Left = (picRecBackGround.Width \ 4) * 3 - lblCounter.Width \ 2
        End With

        lblGrading.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
        lblGradingComment.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
        With lblRecStatus
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .Left = ucBtnIntercom.Left
            .Width = picRecBackGround.Width
        End With

        With txtGrade
            .Height = 17
            ' The grade box spans from the grading label to 25 short of the form's right side, and
            ' its right edge lines up with the auto-monitor button.
            .Width = Me.Width - lblGrading.Left - lblGrading.Width - 25
            .Left = ucBtnStartAutomonitor.Left + ucBtnStartAutomonitor.Width - .Width
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
            .Cursor = System.Windows.Forms.Cursors.Hand
            .Font = New System.Drawing.Font(.Font.FontFamily, 8, System.Drawing.FontStyle.Bold)
            .TextAlign = System.Windows.Forms.HorizontalAlignment.Left
            .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        End With

        With picMenu
            .BorderStyle = System.Windows.Forms.BorderStyle.None
            .SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
            .BackColor = txtGrade.BackColor
            .Cursor = Cursors.Hand
            .Image = frmDigiLab.imgDD(0).Image
            ' The arrow image sits inside the right end of the grade box, 2 in from the edge and 3
            ' down, so the box looks like a combo box.
            .Left = txtGrade.Left + txtGrade.Width - .Width - 2
            .Top = txtGrade.Top + 3
        End With

        With txtGradeComment
            .Height = txtGrade.Height
            .Left = txtGrade.Left
            .Width = txtGrade.Width
        End With

        ' The menu form lives as long as the panel: the MouseDown handlers use it and FormClosing
        ' disposes it.
        fGrademenu = New frmMenu

        If UI.bRightToLeft Then
            fGrademenu.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            fGrademenu.RightToLeftLayout = True
        Else
            fGrademenu.RightToLeft = System.Windows.Forms.RightToLeft.No
            fGrademenu.RightToLeftLayout = False
        End If

        If UI.lOperMode = 0 Then
            timerCounter.Interval = 1000
            timerCounter.Enabled = True
        End If

        If UI.Lab90 Then
            lblGrading.Visible = False
            txtGrade.Visible = False
            lblGradingComment.Visible = False
            txtGradeComment.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the shown student's StudRecState. The values 1, 2, 16, 8 and 32 map to rewind, record,
    ''' fast forward, play and stop, and 10 also maps to record; any other value gives 99. For
    ''' example, state 16 gives PIC_FF = 3, so imgRS(3) is shown.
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
    ''' Returns at once if the same control is still highlighted. Otherwise every button is reset to
    ''' image 0 of its strip and the hovered one gets image 1. Controls with no case here, such as
    ''' the title label, only clear the highlight.
    ''' </summary>
    Public Overrides Sub SetMonitorButtonHilit(ByRef cHilitControl As System.Windows.Forms.Control)

        If Not m_cLastHilit Is Nothing Then
            If m_cLastHilit.Name = cHilitControl.Name Then
                Exit Sub
            End If
        End If
        UnhilitControls()

        Select Case cHilitControl.Name
            Case "ucBtnIntercom"
                If ucBtnIntercom.ButtonState = 0 Then
                    ucBtnIntercom.ButtonUpPicture = frmDigiLab.imgBtn2700(1).Image
                End If
            Case "ucBtnStudRec"
                ucBtnStudRec.ButtonUpPicture = frmDigiLab.imgBtn2700(1).Image
            Case "ucBtnStartAutomonitor"
                ucBtnStartAutomonitor.ButtonUpPicture = frmDigiLab.imgBtn2700(1).Image
            Case "ucBtnCloseMonPanel"
                ucBtnCloseMonPanel.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
            Case Else
        End Select
        m_cLastHilit = cHilitControl
    End Sub
    Private Sub ucBtnStudRec_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnStudRec.MouseMove
        SetMonitorButtonHilit(ucBtnStudRec)
    End Sub

    ''' <summary>
    ''' Indexes into imgRS.
    ''' </summary>
    Private Const PIC_REW As Short = 0
    Private Const PIC_REC As Short = 1
    Private Const PIC_PLAY As Short = 2
    Private Const PIC_FF As Short = 3
    Private Const PIC_STOP As Short = 4

    Private m_sClearText As String = ""

    Private Sub UnhilitControls()
        If ucBtnIntercom.ButtonState = 0 Then
            ucBtnIntercom.ButtonUpPicture = frmDigiLab.imgBtn2700(0).Image
        End If
        ucBtnStudRec.ButtonUpPicture = frmDigiLab.imgBtn2700(0).Image
        ucBtnStartAutomonitor.ButtonUpPicture = frmDigiLab.imgBtn2700(0).Image
        ucBtnCloseMonPanel.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
    End Sub

    ''' <summary>
    ''' Set while the grade dropdown is open, so further clicks on the grade box or arrow do not
    ''' build it again.
    ''' </summary>
    Private bgradeMenuVisible As Boolean
    Private WithEvents fMessage As frmSimpleMessage
    Private iKeyAscii As Short
    Private sGradeText As String
    ''' <summary>
    ''' Shared by all panels: one thumbnail queue, one run flag and one lock. The lock guards the
    ''' queue between the worker thread and the UI timer.
    ''' </summary>
    Private Shared kuvalista As List(Of Image)
    Private Shared ContinueLoop As Boolean = False
    Private Shared ReadOnly kuvalistaLock As New Object
    ''' <summary>
    ''' Frees the GDI bitmap handle that GetHbitmap creates in DoWork.
    ''' </summary>
    Private Declare Function DeleteObject Lib "gdi32" (ByVal hObject As IntPtr) As Boolean
    Private Sub fGrademenu_MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String) Handles fGrademenu.MenuClick
        ' Choosing the clear item stores grade 0; any other item stores the menu index as the
        ' grade. In both cases frmGrade is refreshed for this student.
        If sMenuText.Equals(m_sClearText) Then
            txtGrade.Text = ""
            m_oStud(UI.GradeType) = 0
        Else
            txtGrade.Text = sMenuText
            m_oStud(UI.GradeType) = lIndex
        End If
        frmGrade.refreshStudents(m_oStud.lSessionID, m_oStud.lStudentID)
    End Sub

    Private Sub fGrademenu_MenuHide() Handles fGrademenu.MenuHide
        ' Resets the open flag and the arrow image, then brings the main window to the front.
        bgradeMenuVisible = False
        picMenu.Image = frmDigiLab.imgDD.Item(0).Image
        frmDigiLab.BringToFront()
    End Sub

    Private Sub picMenu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMenu.MouseDown
        ' Clicking the arrow image acts as a click on the grade box.
        txtGrade_MouseDown(txtGrade, e)
    End Sub
    ''' <summary>
    ''' Runs on the worker thread, and only for PC students. Once a second it fetches a thumbnail
    ''' sized to PictureBox1 and appends it to the shared queue under the lock. Any exception ends
    ''' the loop and clears ContinueLoop, so the next timerUpdateRequest tick can start a fresh run.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If m_oStud.IsPCStudent Then
            Try
                Dim thumb As Image
                While ContinueLoop
                    Dim src As System.Drawing.Bitmap = m_oStud.PCStudent.callback.GetThumbnail(PictureBox1.Width, PictureBox1.Height)
                    ' FromHbitmap makes a new bitmap from the GDI handle, so the handle can be
                    ' deleted and the source disposed once the copy exists.
                    Dim hBmp As IntPtr = src.GetHbitmap()
                    thumb = System.Drawing.Bitmap.FromHbitmap(hBmp)
                    DeleteObject(hBmp)
                    src.Dispose()
                    SyncLock kuvalistaLock
                        kuvalista.Insert(kuvalista.Count, thumb)
                    End SyncLock
                    Sleep(1000)
                End While
            Catch ex As Exception
                ContinueLoop = False
            End Try
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If m_oStud.IsPCStudent Then
            ' Clicking the thumbnail opens the full monitor view, but only for PC students.
            Call frmDigiLab.StartMonitorView(m_oStud)
        End If
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Cursor = Cursors.Default
    End Sub
End Class
