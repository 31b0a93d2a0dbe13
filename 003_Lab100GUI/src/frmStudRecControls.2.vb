Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmStudRecControls
    Inherits System.Windows.Forms.Form

    Public WriteOnly Property AutoMonitor() As Boolean
        Set(ByVal value As Boolean)
            If value Then
                '-Start automonitor
                StartAutomonitor()
                ucBtnStartAutomon.ButtonState = True
            Else
                '-Stop automonotor
                StopAutomonitor()
                ucBtnStartAutomon.ButtonState = False
            End If
        End Set
    End Property
    Public Property TargetID As Integer
        Get
            TargetID = m_oStud.lStudentID
        End Get
        Set(ByVal value As Integer)
            ' Members are keyed by the student ID as a string. m_oStud is replaced before any of
            ' the refreshes below, so all of them read the new student.
            m_oStud = GROUP.cGroupMembers(CStr(value))
            If UI.lOperMode = Modes.lmDEMO Then
                With m_oStud
                    ' In demo mode only a zero volume is replaced, with 6 on the left and 8 on the
                    ' right.
                    If .VolLeft = 0 Then .VolLeft = 6
                    If .VolRight = 0 Then .VolRight = 8
                End With
            End If
            m_oStud.PopulateBookmarks()
            LoadVolumeControls()
            UpdateUAPPictures()
            ' Session 99 uses the same header image as index 0.
            If m_oStud.lSessionID = 99 Then
                frmDigiLab.picStudRecTop.Image = frmDigiLab.imgStudRecTop(0).Image
            Else
                ' imgStudRecTop is indexed by the session ID itself, so every session other than
                ' 99 needs an image at that index.
                frmDigiLab.picStudRecTop.Image = frmDigiLab.imgStudRecTop(m_oStud.lSessionID).Image
            End If
            APPLOG.WriteLine("Student RecorderPanel stud changed " & " stud: " & m_oStud.lStudentID)
        End Set
    End Property

    Public ReadOnly Property CurrentStudent() As clsStudent
        Get
            CurrentStudent = m_oStud
        End Get
    End Property

    Private Sub frmStudRecControls_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i, l2Digit As Integer

        'Automonitor button
        Call SetButtonProperties(ucBtnStartAutomon, 3300)
        With ucBtnStartAutomon
            .Left = 53
            .Top = 373
            .ToggleButton = True
        End With

        'Automonitor label
        With lblStepPeriod
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .Left = 53
            ' Each control here is placed from the one above it (button, label, interval box,
            ' intercom button), so this order must be kept.
            .Top = ucBtnStartAutomon.Top + ucBtnStartAutomon.Height + 10
            .BackColor = System.Drawing.Color.Transparent 'make transparent
            ' With imgUAP as parent, the transparent background shows the picture rather than the
            ' form.
            .Parent = imgUAP
        End With

        'Interval separator label
        With txtInterval
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .Top = lblStepPeriod.Top - 3
        End With

        'Interval unit label
        With lblSec
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .Top = lblStepPeriod.Top
            .BackColor = System.Drawing.Color.Transparent 'make transparent
            .Parent = imgUAP
        End With

        'Intercom for replay
        Call SetButtonProperties(ucBtnIntercom, 3300)
        With ucBtnIntercom
            .Left = 53
            .Top = txtInterval.Top + txtInterval.Height + 10
            .ToggleButton = True
        End With

        'Grading button
        Call SetButtonProperties(ucBtnGrade, 1000)

        'Hide grading for Lab90
        If UI.Lab90 = True Then ucBtnGrade.Visible = False

        Call SetButtonProperties(ucBtnClose, 0)

        'Student name label
        frmDigiLab.lblStudRecName.Text = m_oStud.sStudentName

        'Set intercom button
        If UI.bIntercomConnected = True Then
            ucBtnIntercom.ButtonState = True
        Else
            ucBtnIntercom.ButtonState = False
        End If

        'Set automonitor loop time according to system loop
        If UI.lAutoMonitorInterval = 0 Then
            ' Zero means no interval is stored yet. 5 seconds is used and written back, so later
            ' panels open with it. The timer counts in milliseconds, so 5 gives 5000.
            txtInterval.Text = CStr(5)
            timerAutoMonitor.Interval = Val(txtInterval.Text) * 1000
            UI.lAutoMonitorInterval = Val(txtInterval.Text)
        Else
            txtInterval.Text = UI.lAutoMonitorInterval
            ' The stored interval is in seconds: 7 gives 7000 ms.
            timerAutoMonitor.Interval = UI.lAutoMonitorInterval * 1000
        End If

        'First load a 7-segment picclock object
        With imgSevenSegments.Item(0)
            .SizeMode = PictureBoxSizeMode.AutoSize
            .Top = 121
            .Left = 142
            .Image = imgNr.Item(11).Image
            .Visible = True
            .BringToFront()
        End With

        'After that load other 7-segment picclock objects by copying the first one
        For i = 1 To 8
            imgSevenSegments.Load(i)
            ' l2Digit stays 0 for cells 1 to 3. It keeps the value set here for cells 4 to 8.
            If i = 4 Then l2Digit = ((15 * imgNr.Item(0).Width - 15 * imgNr.Item(10).Width))
            With imgSevenSegments.Item(i)
                .SizeMode = PictureBoxSizeMode.AutoSize
                .Top = imgSevenSegments.Item(0).Top
                ' Cells step by the width of cell 0. From cell 4 on, l2Digit pulls them left by
                ' the width difference between a digit image and the colon image, because cell 3
                ' holds the colon. The factor 15 cancels out. Example: with a digit 20 wide, a
                ' colon 8 wide and cell 0 20 wide, l2Digit is 180 and cell 5 sits at 142 + (1500 -
                ' 180) / 15 = 230 instead of 242.
                .Left = imgSevenSegments.Item(0).Left + (i * 15 * imgSevenSegments.Item(0).Width - l2Digit) / 15
                .Visible = True
                .BringToFront()
            End With

        Next i


        With imgVolLeft.Item(0)
            .SizeMode = PictureBoxSizeMode.AutoSize
            .Image = imgVol.Item(0).Image
            .Top = 106
            .Left = 152
            .BringToFront()
        End With

        With imgVolRight.Item(0)
            .SizeMode = PictureBoxSizeMode.AutoSize
            .Image = imgVol.Item(0).Image
            .Top = imgVolLeft.Item(0).Top
            ' AutoSize sets the width from the image assigned just before. Subtracting it
            ' right-aligns the bar at x = 230, so Image must be set before Left.
            .Left = 230 - .Width
            .BringToFront()
        End With

        'Initialize volume control pictures from the uap picture clock
        LoadVolumeControls()

        ' This loop uses items 1 to imgVol.UBound of both bar arrays, so those items must exist by
        ' now; LoadVolumeControls runs just before it. Each bar sits 4 px above the previous one.
        For i = 1 To imgVol.UBound()
            imgVolLeft.Item(i).SizeMode = PictureBoxSizeMode.AutoSize
            imgVolRight.Item(i).SizeMode = PictureBoxSizeMode.AutoSize
            imgVolLeft.Item(i).Top = imgVolLeft.Item(i - 1).Top - 4
            imgVolLeft.Item(i).Left = imgVolLeft.Item(0).Left
            imgVolRight.Item(i).Top = imgVolLeft.Item(i).Top
            imgVolRight.Item(i).Left = 230 - imgVolRight.Item(i).Width
            imgVolLeft.Item(i).Visible = True
            imgVolRight.Item(i).Visible = True
            imgVolLeft.Item(i).BringToFront()
            imgVolRight.Item(i).BringToFront()
        Next i

        'Lock the stud recorder and bookmark buttons in trn and evl mode
        If m_oStud.lSessionID = 99 Then
            'Trn and evl session
            m_bStudRecorderLocked = True
            ' Session 99 locks both recorder and bookmarks without looking the session up in
            ' UI.cSessions.
            m_bBookMarksLocked = True
        Else
            'Edit or capt session
            If UI.cSessions.Item(CStr(m_oStud.lSessionID)).bStudRecorderLocked Then
                m_bStudRecorderLocked = True
            Else
                m_bStudRecorderLocked = False
            End If
            Select Case UI.cSessions.Item(CStr(m_oStud.lSessionID)).ActivityType
                'Lock bookmarks for these activity types
                Case 2003S, 2013S, 2010S, 2021S, 2022S
                    ' Only the listed activity types lock the bookmarks. Every other type leaves
                    ' them free.
                    m_bBookMarksLocked = True
                Case Else
                    m_bBookMarksLocked = False
            End Select
        End If
        '-Init screen status to false in recbutton.tag property
        For i = 0 To imgRecBtn.UBound()
            imgRecBtn.Item(i).Cursor = System.Windows.Forms.Cursors.Arrow
            If m_bStudRecorderLocked Then
                imgRecBtn.Item(i).Cursor = System.Windows.Forms.Cursors.No
                ' Tag holds the button state: 2 marks a locked recorder button and 0 an unpressed
                ' one.
                imgRecBtn.Item(i).Tag = CShort(2)
            Else
                imgRecBtn.Item(i).Cursor = Cursors.Hand
                imgRecBtn.Item(i).Tag = CShort(0) 'unpressed
            End If
        Next i

        '-Init screen status to false in recbutton.tag property
        For i = 0 To imgBM.UBound()
            imgBM.Item(i).Cursor = System.Windows.Forms.Cursors.Arrow
            If m_bBookMarksLocked Then
                imgBM.Item(i).Cursor = System.Windows.Forms.Cursors.No
                ' Bookmark buttons use 4 as the locked state.
                imgBM.Item(i).Tag = CShort(4)
            Else
                imgBM.Item(i).Cursor = Cursors.Hand
                imgBM.Item(i).Tag = CShort(0) 'unpressed
            End If
        Next i

        '-If OHL then bookmark is always accessible event if Recorder locked
        imgBM.Item(10).Cursor = System.Windows.Forms.Cursors.Hand

        'Place down recorder buttons
        'Mode button
        imgRecBtn.Item(0).Image = imgMode.Item(0).Image
        'Erase button
        With imgRecBtn.Item(1)
            ' Erase and both volume pairs stay usable even when the recorder is locked. These
            ' assignments overwrite the cursor and tag set by the lock loop, so they must stay
            ' after it.
            .Image = imgErase.Item(0).Image
            .Cursor = Cursors.Hand
            .Tag = CShort(0) 'unpressed
        End With
        'Rewind button
        imgRecBtn.Item(2).Image = imgRew.Item(0).Image
        'Record button
        imgRecBtn.Item(3).Image = imgRec.Item(0).Image
        'Volume up
        With imgRecBtn.Item(4)
            .Image = imgVolPlus.Item(0).Image
            .Cursor = Cursors.Hand
            .Tag = CShort(0) 'unpressed
        End With
        'Volume down
        With imgRecBtn.Item(5)
            .Image = imgVolMinus.Item(0).Image
            .Cursor = Cursors.Hand
            .Tag = CShort(0) 'unpressed
        End With
        'Stop button
        imgRecBtn.Item(6).Image = imgStop.Item(0).Image
        'REC+ button
        imgRecBtn.Item(7).Image = imgRecap.Item(0).Image
        'Student Volume up
        With imgRecBtn.Item(8)
            .Image = imgVolplusStud.Item(0).Image
            .Cursor = Cursors.Hand
            .Tag = CShort(0) 'unpressed
        End With
        'Student Volume down
        With imgRecBtn.Item(9)
            .Image = imgVolminusStud.Item(0).Image
            .Cursor = Cursors.Hand
            .Tag = CShort(0) 'unpressed
        End With
        'FF button
        imgRecBtn.Item(10).Image = imgFF.Item(0).Image
        'Play button
        imgRecBtn.Item(11).Image = imgPlay.Item(0).Image

        'Set 7 Segments
        ShowSymbolsInLCD()
        SetCaptions()
        ' m_bFormLoaded is set only after every control has been set up.
        m_bFormLoaded = True
        APPLOG.WriteLine("Student RecorderPanel opened  stud: " & m_oStud.lStudentID)
    End Sub

    Private Sub frmStudRecControls_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' From here on, CurrentStudent returns Nothing.
        m_oStud = Nothing

        ucBtnGrade.FreeMemory()
        ucBtnClose.FreeMemory()
        ucBtnIntercom.FreeMemory()
        ucBtnStartAutomon.FreeMemory()

        'Disable any timers
        timerAutoMonitor.Enabled = False
        timerScreenUpdate.Enabled = False

        APPLOG.WriteLine("Student RecorderPanel closed ")
        ' Cancel is written back unchanged, so this handler never cancels closing.
        eventArgs.Cancel = Cancel
    End Sub

    Public Sub UpdateRecData()
        '-Get all neccessary LCD, LED and 7 Seg info
        Call Show7SegmentsInLCD()
        Call ShowRecorderStateInLCD()
    End Sub

    Public Sub UpdateTeacherCallControls()
        'Update the teacher call controls
        APPLOG.WriteLine("-> smGetLED(" & m_oStud.lStudentID & ")")
        m_lRetVal = smGetLED(m_oStud.lStudentID)
        ' A nonzero return is treated as failure. The error window is shown and the next call
        ' still runs.
        If m_lRetVal Then
            frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smGetLED(" & m_oStud.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
        End If
        APPLOG.WriteLine("smGetLCD(" & m_oStud.lStudentID & ")")
        m_lRetVal = smGetLCD(m_oStud.lStudentID)
        If m_lRetVal Then
            frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smGetLCD(" & m_oStud.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
        End If

    End Sub

    Public Sub UpdateLCDData()
        'Update the lcd symbols
        Call ShowSymbolsInLCD()
        Call ShowBMLEDs()
    End Sub

    Public Sub SetCaptions()
        ucBtnGrade.Caption = TRANSLATION.text(10780, "")
        ucBtnClose.Caption = TRANSLATION.text(10542, "")
        ucBtnIntercom.Caption = TRANSLATION.text(10586, "")
        ucBtnStartAutomon.Caption = TRANSLATION.text(10675, "")
        lblStepPeriod.Text = TRANSLATION.text(10678, "")
        lblSec.Text = TRANSLATION.text(10654, "")
    End Sub

    Private Sub ChangeVolume()
        '-Store new volume setting.
        If m_bStudVol Then
            ' m_bStudVol selects the temporary right volume, otherwise the temporary left one.
            ' m_bVolDirUp gives the direction. SendVolume runs after either change.
            m_oStud.VolRightTemp = GetNewVol(m_oStud.VolRightTemp, m_bVolDirUp)
        Else
            m_oStud.VolLeftTemp = GetNewVol(m_oStud.VolLeftTemp, m_bVolDirUp)
        End If
        m_oStud.SendVolume()
    End Sub

    Private Sub UpdateUAPPictures()
        '-If there is a timer running then cancel it
        timerScreenUpdate.Enabled = False

        'Get the recorder LEDs
        APPLOG.WriteLine("-> smGetLED(" & m_oStud.lStudentID & ")")
        m_lRetVal = smGetLED(m_oStud.lStudentID)
        If m_lRetVal Then
            frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smGetLED(" & m_oStud.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
        End If

        '-Get all neccessary LCD, LED and 7 Seg info
        APPLOG.WriteLine("-> smGetLCD(" & m_oStud.lStudentID & ")")
        m_lRetVal = smGetLCD(m_oStud.lStudentID)
        If m_lRetVal Then
            frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smGetLCD(" & m_oStud.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
        End If
        APPLOG.WriteLine("-> smGet7Segment(" & m_oStud.lStudentID & ")")
        m_lRetVal = smGet7Segment(m_oStud.lStudentID)
        If m_lRetVal Then
            frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smGet7Segment(" & m_oStud.lStudentID & ")" & ERR_CANNOT_CONTINUE, False, "")
        End If

        'Display in the studrecorder panel
        Call Show7SegmentsInLCD()
        Call ShowSymbolsInLCD()
        Call ShowRecorderStateInLCD()
        Call ShowBMLEDs()

        With timerScreenUpdate
            'Only update the screen at this interval if the studentrecpanel is shown
            '(if it is not shown then there is a fast timer running
            If UI.lOperMode = Modes.lmDEMO Then
                ' In demo mode the timer runs every second, and only while StudRecState is 8;
                ' otherwise it stays off. Live mode polls every 250 ms.
                .Interval = 1000
                If m_oStud.StudRecState = 8 Then
                    .Enabled = True
                End If
            Else
                .Enabled = True
                .Interval = 250
            End If
        End With
    End Sub

    Private Sub StopAutomonitor()
        ucBtnStartAutomon.Caption = TRANSLATION.text(10675, "")

        'Set Automonitor object
        ucBtnStartAutomon.ButtonState = False
        UI.bAutomonitorStarted = False

        'Disable any timers
        timerAutoMonitor.Enabled = False
    End Sub

    Private Sub StartAutomonitor()
        ' 10680 is the running caption. 10675, set by StopAutomonitor and SetCaptions, is the idle
        ' one.
        ucBtnStartAutomon.Caption = TRANSLATION.text(10680, "")


        'Set Automonitor object
        UI.bAutomonitorStarted = True

        ' The timer is enabled and bAutomonitorStarted is set before smStartMonitor. A nonzero
        ' return shows the error window but leaves both as they are.
        timerAutoMonitor.Enabled = True
        APPLOG.WriteLine("-> smStartMonitor(" & 0 & "," & UI.lLastClickedStudent & ")")

        'Start automonitor by connecting to the last clicked student
        m_lRetVal = smStartMonitor(0, UI.lLastClickedStudent)
        If m_lRetVal Then
            frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & 0 & "," & UI.lLastClickedStudent & ")" & ERR_CANNOT_CONTINUE, False, "")
        End If
        ucBtnStartAutomon.ButtonState = True
        ' Automonitor and intercom do not run together. Starting automonitor drops an open
        ' intercom connection, its on-air light, the connected students and the intercom button
        ' state.
        If UI.bIntercomConnected Then
            UI.bIntercomConnected = False
            Call SetOnTheAirLight(False)
            Call DeActivateConnectedStudents()
            frmDigiLab.UpdateMainButtons()
            Call RefreshStudentIcons(-1)
            ucBtnIntercom.ButtonState = False
        End If
    End Sub

    Public Sub Show7SegmentsInLCD()
        Dim i As Short
        Dim l7seg As String
        Dim DisplayString As String
        'Display the digits in the 7-segment picture clock or screen scraper

        If UI.lOperMode = Modes.lmDEMO Then
            'Increment software image with one sec
            Call UpdateDemoCounter(m_oStud.lStudentID)
            'Change VU
            l7seg = m_oStud.sRecCounter
        Else
            '-Get the info from the DLL
            l7seg = m_oStud.s7Segment
        End If

        'Walk through the string containing info what to show in the
        '7 segments (except digits :  set and reset r + d but not any digit
        '(this will prevent useless hiding and showing of unchanged digits)
        For i = 0 To imgSevenSegments.UBound()
            'Isolate one char from the string
            DisplayString = Mid(l7seg, i + 1, 1)

            ' Cell 3 is the colon and follows bColon. The character at that position in the string
            ' is ignored.
            If i = 3 Then
                If m_oStud.bColon Then
                    imgSevenSegments.Item(i).Visible = True
                    imgSevenSegments.Item(i).Image = imgNr.Item(10).Image
                Else
                    imgSevenSegments.Item(i).Visible = False
                End If
            Else
                'Set the 7 Seg to the retrieved alphanumeric char
                Select Case DisplayString
                    Case "0"
                        imgSevenSegments.Item(i).Image = imgNr.Item(0).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "1"
                        imgSevenSegments.Item(i).Image = imgNr.Item(1).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "2"
                        imgSevenSegments.Item(i).Image = imgNr.Item(2).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "3"
                        imgSevenSegments.Item(i).Image = imgNr.Item(3).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "4"
                        imgSevenSegments.Item(i).Image = imgNr.Item(4).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "5"
                        imgSevenSegments.Item(i).Image = imgNr.Item(5).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "6"
                        imgSevenSegments.Item(i).Image = imgNr.Item(6).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "7"
                        imgSevenSegments.Item(i).Image = imgNr.Item(7).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "8"
                        imgSevenSegments.Item(i).Image = imgNr.Item(8).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "9"
                        imgSevenSegments.Item(i).Image = imgNr.Item(9).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case ":"
                        imgSevenSegments.Item(i).Image = imgNr.Item(10).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "-"
                        imgSevenSegments.Item(i).Image = imgNr.Item(12).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "A"
                        imgSevenSegments.Item(i).Image = imgNr.Item(13).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "b"
                        imgSevenSegments.Item(i).Image = imgNr.Item(14).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "C"
                        imgSevenSegments.Item(i).Image = imgNr.Item(15).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "d"
                        imgSevenSegments.Item(i).Image = imgNr.Item(16).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "E"
                        imgSevenSegments.Item(i).Image = imgNr.Item(17).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "F"
                        imgSevenSegments.Item(i).Image = imgNr.Item(18).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case "r"
                        imgSevenSegments.Item(i).Image = imgNr.Item(19).Image
                        imgSevenSegments.Item(i).Visible = True
                    Case " "
                        'This is done to reset (must be done)
                        imgSevenSegments.Item(i).Image = imgNr.Item(11).Image
                        imgSevenSegments.Item(i).Visible = True
                    ' Any unknown character shows image 11, like a blank. This includes the empty
                    ' result when the string is shorter than the cell count, so every cell is
                    ' overwritten on each call.
                    Case Else
                        'This is done to reset (must be done)
                        imgSevenSegments.Item(i).Image = imgNr.Item(11).Image
                        imgSevenSegments.Item(i).Visible = True
                End Select
                ' Refresh paints the cell at once instead of waiting for the next paint.
                imgSevenSegments.Item(i).Refresh()
            End If
        Next i
        'Initialize LED readout
        lStudentsLCD = l7seg
    End Sub

    Private Sub ShowRecorderStateInLCD()
        Dim lTempRecState As Integer
        Dim i As Integer

        'Code 0 bit before setting quality
        lTempRecState = m_oStud.StudRecState

        'And the status - show only one status at the time
        For i = 0 To imgRecStatus.UBound()
            imgRecStatus.Item(i).Visible = False
            ' Each set bit i of StudRecState shows imgRecStatus(i). When several bits are set,
            ' several symbols show. Example: state 8 sets only bit 3.
            If (lTempRecState And 2 ^ i) = 2 ^ i Then
                imgRecStatus.Item(i).Visible = True
                imgRecStatus.Item(i).BringToFront()
            End If
        Next i

    End Sub

    Private Sub ShowSymbolsInLCD()
        Dim i As Integer

        'Show or hide all LEDs according to studentrecstate from DLL
        '-Translate symbols from dll flags
        If UI.lOperMode = Modes.lmDEMO Then
            'Extract LEFT_VOLUME and RIGHT_VOLUME or FFSTATE from counter and update bit setting in studreclcd
            Call UpdateDemoLCDSymbols(m_oStud.lStudentID)
        End If

        'Show or hide LED's
        For i = 0 To imgLCD.UBound()
            'Hide all
            imgLCD.Item(i).Visible = False

            ' Bit i of lLCDSegments drives imgLCD(i). Every symbol is hidden first, so a cleared
            ' bit hides its symbol.
            If (m_oStud.lLCDSegments And 2 ^ i) = 2 ^ i Then
                'Show LED if a bit is set
                imgLCD.Item(i).Visible = True
                imgLCD.Item(i).BringToFront()
                imgLCD.Item(i).Refresh()
            End If
        Next i

        'Set volume according to dll volume
        LoadVolumeControls()

        'Hide all volume bars
        For i = 0 To imgVol.UBound()
            imgVolLeft.Item(i).Visible = False
            'Show bar if volleft>i
            If i <= m_oStud.VolLeft Then
                imgVolLeft.Item(i).Visible = True
                imgVolLeft.Item(i).BringToFront()
                imgVolLeft.Item(i).Refresh()
            End If

            'Hide all volume bars
            imgVolRight.Item(i).Visible = False
            'Show bar if volright>i
            If i <= m_oStud.VolRight Then
                imgVolRight.Item(i).Visible = True
                imgVolRight.Item(i).BringToFront()
                imgVolRight.Item(i).Refresh()
            End If
        Next i


    End Sub
End Class
