' Shows one session's status strip: captions, a duration label and small icons for lock, activity
' state, side tone, master track and student track. Callers push state through write-only
' properties, and each icon property picks from one of two image sets depending on whether this
' strip's m_ID matches the active tab. Load sizes and places the strip and then calls SetCaptions.
' A click anywhere on the strip goes to picTop_Click, which selects this strip's tab. A timer
' blinks a "BG" badge on the student icon while BGCopyInProcess is on.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmStatusBar

    ''' <summary>
    ''' Identifies the session or tab this strip belongs to. It is compared with Val(UI.sActiveTab)
    ''' to choose icon sets and with UI.ActiveSession.lSessionID to decide whether a click switches
    ''' tabs, so it must be set before any picture property is assigned.
    ''' </summary>
    Public m_ID As Short

	Const DEFAULT_DURATION_TEXT As String = "00:00"
	
	Const DEFAULT_STATUSWINDOW_HEIGHT As Short = 40
	Const DEFAULT_STATUSWINDOW_WIDTH As Short = 15345
	Const DEFAULT_STATUSWINDOW_WIDTH_1600_1200 As Short = 23976


	' Set captions using language IDs
	Public Sub SetCaptions()

		' The duration is reset to its default each time captions are applied, so calling this
		' mid-session also clears any elapsed time shown.
		lblDuration.Text = DEFAULT_DURATION_TEXT
		' Each caption comes from the translation table by numeric ID, with an empty second
		' argument.
		lblSessionNr.Text = TRANSLATION.text(10510, "")
		lblFileCaption.Text = TRANSLATION.text(10672, "")
		lblMasterCaption.Text = TRANSLATION.text(10708, "")
		lblStudentCaption.Text = TRANSLATION.text(10683, "")
		lblDurationCaption.Text = TRANSLATION.text(10563, "")
		lblLockCaption.Text = TRANSLATION.text(10709, "")
		lblSideTone.Text = TRANSLATION.text(10670, "")

	End Sub
	
    Private Sub frmStatusBar_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Both extension pictures start hidden, and only the screen-size case 2 shows them.
        picStretch.Visible = False
        picEnd.Visible = False

        Select Case UI.iScreenSize

            Case 2
                ' In case 2, picStretch sits 15 units inside picTop's right edge and picEnd is
                ' flush with the form's right edge. picStretch's width is then recomputed using
                ' its Left and its old width. For example, with picTop.Width 1000,
                ' picStretch.Width 100, Me.Width 1600 and picEnd.Width 50: Left becomes 885,
                ' picEnd.Left 1550, and the new width 1550-885+100+300 = 1065, so it runs 300 past
                ' picEnd.Left.
                picStretch.Left = picTop.Width - picStretch.Width - 15
                picEnd.Left = Me.Width - picEnd.Width
                picStretch.Width = picEnd.Left - picStretch.Left + picStretch.Width + 300
                picStretch.Visible = True
                picEnd.Visible = True
            Case Else
                ' In every other screen-size case, picTop alone spans the whole form width.
                picTop.Width = Me.Width

        End Select

        ' The form height must be set before picTop.Height copies it, or the top picture would
        ' keep the old height.
        Me.Height = DEFAULT_STATUSWINDOW_HEIGHT
        Me.Left = frmDigiLab.Left + 2
        picTop.Height = Me.Height

        ' Reparenting the icons onto picTop places them inside that picture, so they are drawn
        ' over it and positioned relative to it.
        imgMicOnOff.Parent = picTop
        imgMYesNo.Parent = picTop
        imgFreeLock.Parent = picTop
        imgState.Parent = picTop
        imgStudYesNo.Parent = picTop

        ' The file and session-method labels start blank until a caller fills them.
        lblFile.Text = vbNullString
        lblSessionMethod.Text = vbNullString

        Call SetCaptions()

    End Sub

    Public WriteOnly Property BGCopyInProcess() As Boolean
        Set(ByVal Value As Boolean)

            ' The timer ticks every 600 ms, and each tick toggles the badge, so one full blink
            ' cycle takes 1.2 s.
            tmrBGCopy.Interval = 600
            tmrBGCopy.Enabled = Value
            If Value = True Then
                ToolTip1.SetToolTip(imgStudYesNo, "Background collecting is on")
            Else
                ' Refreshing repaints the control, which wipes the badge drawn by the timer.
                ' Without it, the last badge frame would stay visible after the timer stops.
                ToolTip1.SetToolTip(imgStudYesNo, vbNullString)
                imgStudYesNo.Refresh()
            End If

        End Set
    End Property

    Public WriteOnly Property StayOnTop() As Boolean

        Set(ByVal Value As Boolean)
            If Value Then
                ' This uses the Win32 SetWindowPos call. An insert-after value of -1 makes the
                ' window topmost and -2 removes topmost. Flags 83 combine no-size, no-move,
                ' no-activate and show-window, so only the Z-order changes.
                SetWindowPos(Handle.ToInt32, -1, 0, 0, 0, 0, 83)
            Else
                SetWindowPos(Handle.ToInt32, -2, 0, 0, 0, 0, 83)
            End If
        End Set

    End Property

    Public WriteOnly Property LockedPicture() As Integer

        Set(ByVal Value As Integer)

            ' 1 shows the lock image and 0 the free image. Index 0 of each image array is used
            ' when this strip's tab is active and index 1 otherwise, and any other value clears
            ' the icon. Because the choice is made only when the property is set, a change of
            ' active tab needs the property to be set again.
            Select Case Value

                Case 1
                    If Val(UI.sActiveTab) = m_ID Then
                        imgFreeLock.Image = imgLock(0).Image
                    Else
                        imgFreeLock.Image = imgLock(1).Image
                    End If

                Case 0
                    If Val(UI.sActiveTab) = m_ID Then
                        imgFreeLock.Image = imgFree(0).Image
                    Else
                        imgFreeLock.Image = imgFree(1).Image
                    End If
                Case Else
                    imgFreeLock.Image = Nothing

            End Select
        End Set

    End Property

    Public WriteOnly Property ActivityStatePicture() As Integer

        Set(ByVal Value As Integer)

            ' 1 is started, 2 paused and 0 waiting, each with an active-tab and an inactive-tab
            ' variant. Any other number leaves no image.
            Select Case Value

                Case 1
                    If Val(UI.sActiveTab) = m_ID Then
                        imgState.Image = imgStarted(0).Image
                    Else
                        imgState.Image = imgStarted(1).Image
                    End If

                Case 2
                    If Val(UI.sActiveTab) = m_ID Then
                        imgState.Image = imgPaused(0).Image
                    Else
                        imgState.Image = imgPaused(1).Image
                    End If
                Case 0
                    If Val(UI.sActiveTab) = m_ID Then
                        imgState.Image = imgWaiting(0).Image
                    Else
                        imgState.Image = imgWaiting(1).Image
                    End If
                Case Else
                    imgState.Image = Nothing

            End Select
        End Set

    End Property

    Public WriteOnly Property StudTrackPicture() As Integer

        Set(ByVal Value As Integer)

            ' 1 shows the yes image and 0 the no image, and other values clear the icon. The
            ' blinking badge from tmrBGCopy is drawn on top of whichever image is shown here.
            Select Case Value

                Case 0
                    If Val(UI.sActiveTab) = m_ID Then
                        imgStudYesNo.Image = imgStudNo(0).Image
                    Else
                        imgStudYesNo.Image = imgStudNo(1).Image
                    End If

                Case 1
                    If Val(UI.sActiveTab) = m_ID Then
                        imgStudYesNo.Image = imgStudYes(0).Image
                    Else
                        imgStudYesNo.Image = imgStudYes(1).Image
                    End If

                Case Else
                    imgStudYesNo.Image = Nothing
            End Select

        End Set

    End Property

    ''' <summary>
    ''' The text is shown as given, with no formatting or check against the "00:00" default pattern.
    ''' </summary>
    Public WriteOnly Property DurationText() As String
        Set(ByVal Value As String)
            lblDuration.Text = Value
        End Set
    End Property

    Public WriteOnly Property SideTonePicture() As Integer

        Set(ByVal Value As Integer)

            ' 1 shows the microphone-on image and 0 the microphone-off image, chosen by active tab
            ' as elsewhere. Other values clear it.
            Select Case Value

                Case 0
                    If Val(UI.sActiveTab) = m_ID Then
                        imgMicOnOff.Image = imgMicOff(0).Image
                    Else
                        imgMicOnOff.Image = imgMicOff(1).Image
                    End If

                Case 1
                    If Val(UI.sActiveTab) = m_ID Then
                        imgMicOnOff.Image = imgMicOn(0).Image
                    Else
                        imgMicOnOff.Image = imgMicOn(1).Image
                    End If
                Case Else
                    imgMicOnOff.Image = Nothing
            End Select

        End Set

    End Property

    Public WriteOnly Property MasterTrackPicture() As Integer

        Set(ByVal Value As Integer)

            ' 1 shows the master yes image and 0 the no image, and other values clear it.
            Select Case Value

                Case 0
                    If Val(UI.sActiveTab) = m_ID Then
                        imgMYesNo.Image = imgMNo(0).Image
                    Else
                        imgMYesNo.Image = imgMNo(1).Image
                    End If

                Case 1
                    If Val(UI.sActiveTab) = m_ID Then
                        imgMYesNo.Image = imgMYes(0).Image
                    Else
                        imgMYesNo.Image = imgMYes(1).Image
                    End If
                Case Else
                    imgMYesNo.Image = Nothing
            End Select

        End Set

    End Property

    ''' <summary>
    ''' This handler and the ones below forward clicks on every child icon and label to
    ''' picTop_Click, so clicking anywhere on the strip behaves the same.
    ''' </summary>
    Private Sub imgFreeLock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgFreeLock.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub imgMicOnOff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgMicOnOff.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub imgMYesNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgMYesNo.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub imgState_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgState.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub imgStudYesNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles imgStudYesNo.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub lblDuration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDuration.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub lblDurationCaption_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDurationCaption.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub lblFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblFile.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub lblFileCaption_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblFileCaption.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub lblSideTone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblSideTone.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub lblMasterCaption_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblMasterCaption.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub lblSessionMethod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblSessionMethod.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub lblSessionNr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblSessionNr.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub lblSessionState_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblSessionState.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub lblLockCaption_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblLockCaption.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub lblStudentCaption_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblStudentCaption.Click
        picTop_Click(picTop, New System.EventArgs())
    End Sub

    Private Sub picTop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picTop.Click, picEnd.Click, picStretch.Click
        ' The tab is switched only when this strip's ID differs from the active session's ID, so
        ' clicking the strip that is already active does nothing.
        If UI.ActiveSession.lSessionID <> m_ID Then
            frmTab.SelectTab = m_ID
        End If
    End Sub

    Private Sub tmrBGCopy_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBGCopy.Tick

        ' A static variable keeps its value between ticks, so the badge alternates between a red
        ' phase and a pink phase.
        Static bClear As Boolean
        ' The badge is an 11-by-11 circle at (15, 6) in the student icon's own coordinates, and
        ' the "BG" text starts 2 units below its top.
        Dim r As New Rectangle(15, 6, 11, 11)
        Dim g As Graphics
        Dim Myfont As New Font(LANGUAGE.CurrentFont, 5, FontStyle.Bold)

        ' Drawing through CreateGraphics does not persist. Any repaint of the control erases it,
        ' which is why the pink phase refreshes first and turning the property off also refreshes.
        g = imgStudYesNo.CreateGraphics
        Dim p As Pen
        If bClear Then
            p = New Pen(Color.Red)
            g.DrawEllipse(p, r)
            g.FillEllipse(Brushes.Red, r)
            g.DrawString("BG", Myfont, Brushes.White, New Point(r.Left, r.Top + 2))
        Else
            ' Only the pink phase clears the control before drawing. The red phase paints straight
            ' over the existing pink badge.
            imgStudYesNo.Refresh()
            p = New Pen(Color.Pink)
            g.DrawEllipse(p, r)
            g.FillEllipse(Brushes.Pink, r)
            g.DrawString("BG", Myfont, Brushes.Black, New Point(r.Left, r.Top + 2))
        End If
        bClear = Not bClear
        ' The pen, graphics and font are created on every tick, so all three are disposed here to
        ' avoid leaking drawing handles at 600 ms intervals.
        p.Dispose()
        g.Dispose()
        Myfont.Dispose()
    End Sub
End Class
