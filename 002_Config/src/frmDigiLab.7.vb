' Lays out the main form's frame images, button rack and teacher station, and provides helpers for
' monitor-aware placement, workstation self access, a student info box, a display-scaling warning
' and a check for a second running instance. The parameterless formObjects picks a target size
' from UI.iScreenSize and passes it to the sized overload. That overload sets the icon-size
' globals, places the frame pieces edge to edge, stretches filler images over the leftover space,
' and then calls LocateButtons, which re-places buttons it has just positioned.
' UI.CurrentScreenBounds is written by SetCurrentScreenBounds and PlaceWindowByScreen and read by
' formObjects for the maximized free-size layout, so it has to be set before that layout runs.
' Student records are taken from GROUP.cGroupMembers, keyed by the student ID as a string.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.Diagnostics
Imports System.Net.Sockets

Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form
    Implements Pridelio.Shared.IApplicationSharedAction

    'last clicked student (point when button "down")

    'main form size

    'Cursor shapes

    Private Sub pnlSizeChange_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSizeChange.Paint
        ' Only the free-size mode shows the resize grip, so in every other mode nothing is drawn.
        If UI.iScreenSize <> ScreenResolution.Free Then Exit Sub

        Dim offRec As New Rectangle(0, 0, 11, 11)

        Dim g As Graphics
        Dim whitePen As Pen

        ' The Graphics comes from CreateGraphics, so this method owns it and disposes it with the
        ' pen at the end. It draws an 11-pixel circle in the top-left corner, a 3-pixel line two
        ' pixels above the bottom edge, and a 2-pixel line two pixels inside the right edge.
        g = pnlSizeChange.CreateGraphics()
        whitePen = New Pen(Color.Black, 2)
        g.DrawEllipse(whitePen, offRec)
        g.FillEllipse(Brushes.DarkGray, offRec)
        Using linePen As New Pen(Brushes.Black, 3)
            g.DrawLine(linePen, 0, pnlSizeChange.Height - 2, pnlSizeChange.Width, pnlSizeChange.Height - 2)
        End Using
        Using linePen As New Pen(Brushes.Black, 2)
            g.DrawLine(linePen, pnlSizeChange.Width - 2, 0, pnlSizeChange.Width - 2, pnlSizeChange.Height)
        End Using
        whitePen.Dispose()
        g.Dispose()
    End Sub

    'set screen bounderies
    Private Sub SetCurrentScreenBounds(ByVal x As Integer, ByVal y As Integer)
        Dim rcNewBounds As Rectangle
        Dim i As Integer

        'default
        rcNewBounds = Screen.PrimaryScreen.Bounds

        ' Picks the first monitor whose bounds contain the point, edges included. Rectangle.Right
        ' and Bottom lie one past the last pixel, so a point on the border between two
        ' side-by-side monitors matches whichever comes first in AllScreens. A point on no monitor
        ' keeps the primary screen's bounds.
        For i = 0 To Screen.AllScreens.Length - 1 'first we should detect monitor

            If x >= Screen.AllScreens(i).Bounds.Left And _
               x <= Screen.AllScreens(i).Bounds.Right And _
               y >= Screen.AllScreens(i).Bounds.Top And _
               y <= Screen.AllScreens(i).Bounds.Bottom Then

                rcNewBounds = Screen.AllScreens(i).Bounds
                Exit For

            End If
        Next i

        ' formObjects reads this value when it computes the maximized free-size layout.
        UI.CurrentScreenBounds = rcNewBounds
    End Sub

    ' set / unset self acces for all students
    Private Sub SetSelfAccessGroup(ByVal bSet As Boolean)
        ' Applies bSet only to members whose lStudentState is 6. It marks both session colours as
        ' not saved, sets or clears the tooltip on the name label keyed by the student ID string,
        ' and logs each change.
        Dim oStudent As clsStudent

        For Each oStudent In GROUP.cGroupMembers

            If oStudent.lStudentState = 6 Then
                oStudent.lSessionColor = STUD_COLOR_NOT_SAVED
                oStudent.lSessionColorOrg = STUD_COLOR_NOT_SAVED

                Select Case bSet
                    Case False
                        oStudent.bSelfAccess = False
                        ToolTip1.SetToolTip(lblStudentName(oStudent.lStudentID.ToString), "")
                    Case True
                        oStudent.bSelfAccess = True
                        ToolTip1.SetToolTip(lblStudentName(oStudent.lStudentID.ToString), "Self Access workstation")
                End Select

                APPLOG.WriteLine("Workstation Self Access changed.  WS: " & oStudent.lStudentID & "  State: " & oStudent.bSelfAccess.ToString)
            End If
        Next

        ' Ungrouping and the icon refresh run once after the loop, even when no member was in
        ' state 6.
        UngroupStudents()
        RefreshStudentIcons(False)

    End Sub

    'check appearance setting
    ' function succeeds if appearance setting is OK
    Private Function CheckDisplayTextSetting() As Boolean
        ' Returns True when the display is at 96 dpi or less, or when the user answers Yes to the
        ' warning; No and Cancel both return False.
        Dim sngPixelY As Integer
        Dim result As DialogResult

        'create bitmap to get screen res by X
        Dim bm As New Bitmap(100, 100)
        ' A new Bitmap takes the screen's resolution, so VerticalResolution reports the display
        ' scaling. Option Strict Off lets the Single go into an Integer with rounding. At 125%
        ' scaling it reads 120, which is above 96, so the prompt appears.
        sngPixelY = bm.VerticalResolution
        bm.Dispose()
        bm = Nothing

        If sngPixelY > 96 Then
            result = MessageBox.Show("Display text size is set bigger than 100%. Part of the application may be outside of the screen and may be viewed incorrectly!  " & vbCrLf & vbCrLf & "Continue anyway?", "Display text size warning", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

            If result = DialogResult.Yes Then
                Return True
            End If
        Else
            Return True
        End If

        Return False
    End Function

    'place window on current screen
    Public Sub PlaceWindowByScreen(ByVal frm As Form, ByVal x As Integer, ByVal y As Integer)
        ' Finds the monitor that contains x,y with the same edge-inclusive test as
        ' SetCurrentScreenBounds and stores its bounds. It then clamps the point so the whole form
        ' fits on that monitor and moves the form there.
        Dim rcNewBounds As New Rectangle
        Dim newPos As Point
        Dim i As Integer

        'default
        rcNewBounds = Screen.PrimaryScreen.Bounds

        For i = 0 To Screen.AllScreens.Length - 1 'first we should detect monitor

            If x >= Screen.AllScreens(i).Bounds.Left And _
               x <= Screen.AllScreens(i).Bounds.Right And _
               y >= Screen.AllScreens(i).Bounds.Top And _
               y <= Screen.AllScreens(i).Bounds.Bottom Then

                rcNewBounds = Screen.AllScreens(i).Bounds
                Exit For

            End If
        Next i

        UI.CurrentScreenBounds = rcNewBounds 'always set current screen

        'check can we set upper left corner?
        If x > rcNewBounds.Right - frm.Width Then 'no upper left corner
            x = rcNewBounds.Right - frm.Width
        End If

        If x < rcNewBounds.Left Then
            x = rcNewBounds.Left
        End If

        If y > rcNewBounds.Bottom - frm.Height Then
            y = rcNewBounds.Bottom - frm.Height
        End If

        If y < rcNewBounds.Top Then
            y = rcNewBounds.Top
        End If

        newPos = New Point(x, y)

        frm.Location = newPos
    End Sub

    'locate all buttons on the main form
    Private Sub LocateButtons()
        ' Stacks the rack buttons 28 pixels apart starting at top 190, with 8 extra pixels before
        ' Save and Close fixed at 555, all 50 pixels right of imgBorderRight.Left. formObjects
        ' calls this after positioning the same buttons itself, so these values replace its Left
        ' and Top.
        Dim iLeft As Integer
        Dim iDistance As Integer

        iDistance = 28

        'set button rack
        iLeft = imgBorderRight.Left + 50
        ucbtnAddLicense.Left = iLeft
        ucbtnAddLicense.Top = 190

        ucBtnSettings.Left = iLeft
        ucBtnSettings.Top = ucbtnAddLicense.Top + iDistance

        ucBtnPorts.Left = iLeft
        ucBtnPorts.Top = ucBtnSettings.Top + iDistance

        ucBtnAudioSources.Left = iLeft
        ucBtnAudioSources.Top = ucBtnPorts.Top + iDistance

        ucBtnVideoSources.Left = iLeft
        ucBtnVideoSources.Top = ucBtnAudioSources.Top + iDistance

        ucBtnVideoConnections.Left = iLeft
        ucBtnVideoConnections.Top = ucBtnVideoSources.Top + iDistance

        ucBtnSave.Left = iLeft
        ucBtnSave.Top = ucBtnVideoConnections.Top + iDistance + 8

        ucBtnClose.Left = iLeft
        ucBtnClose.Top = 555

        'set teacher station
        picTeacher.Left = imgBorderRight.Left + STATUSBAR_HEIGHT
        lblTeacherName.Left = picTeacher.Left
    End Sub

    Public Sub ShowDLLErrorWindow(ByRef sMessage As String)
        Dim frmMessage As frmSimpleMessage

        ' fMessageDLLError refers to the dialog only while ShowDialog blocks; it is set back to
        ' Nothing after the dialog is disposed.
        fMessageDLLError = New frmSimpleMessage
        frmMessage = fMessageDLLError

        frmMessage.SetMessage(sMessage)
        frmMessage.SetButtonCaption("OK", "Hide")
        ' Each coordinate is the screen centre minus half the form size, each scaled by 15, with
        ' the integer division applied after the multiply. Example: a 1920-wide screen and a
        ' 400-wide form give 14400 - 3000 = 11400.
        frmMessage.SetWinPosition(15 * Screen.PrimaryScreen.Bounds.Width \ 2 - 15 * frmMessage.Width \ 2, 15 * Screen.PrimaryScreen.Bounds.Height \ 2 - 15 * frmMessage.Height \ 2)
        frmMessage.ShowDialog(Me)

        frmMessage.Dispose()
        frmMessage = Nothing
        fMessageDLLError = Nothing
    End Sub

    'show student info 
    Private Sub ShowStudInfo()
        Dim stud As clsStudent
        Dim lWSCallBack As Integer

        ' The clicked student's port and device are resolved to a workstation ID. A result of 99
        ' ends the method without showing anything; otherwise that workstation's record supplies
        ' the text.
        stud = GROUP.cGroupMembers.Item(m_lLastClickedStudent.ToString)
        lWSCallBack = GetStudentIDByPortID(stud.PortIDToSave, stud.DeviceID)

        If lWSCallBack = 99 Then
            Exit Sub
        End If

        stud = GROUP.cGroupMembers.Item(lWSCallBack.ToString)
        With txtStudInfo
            .Text = "Port nr:" & vbTab & stud.PortIDToSave & vbCrLf & "Device:" & vbTab & stud.DeviceID & vbCrLf & "Self Access:  " & stud.bSelfAccess.ToString
            .Width = 110
            .Height = 45
            ' The box sits to the right of the clicked student's picture and is top-aligned with
            ' it, even when the text describes the workstation found by the port lookup.
            .Left = picStudent(m_lLastClickedStudent).Left + picStudent(m_lLastClickedStudent).Width
            .Top = picStudent(m_lLastClickedStudent).Top
            .ForeColor = ColorTranslator.FromOle(RGB(36, 26, 23))
            .BringToFront()
            .Visible = True
        End With

        stud = Nothing
    End Sub

    'new object positions (at start & resizing)
    Private Sub formObjects()
        ' In free mode the layout size is the current screen's width, and its height minus
        ' STATUSWINDOW_HEIGHT and FIXED_HEIGHT_OFFSET, when maximized; otherwise it is the stored
        ' application size. The two fixed modes use set sizes, and any other mode leaves both
        ' Short values at zero.
        Dim newWidth As Short
        Dim newHeight As Short

        'set width / height
        Select Case UI.iScreenSize
            Case ScreenResolution.Free
                If UI.bAppMaximized = True Then
                    newWidth = CShort(UI.CurrentScreenBounds.Width)
                    newHeight = CShort(UI.CurrentScreenBounds.Height - STATUSWINDOW_HEIGHT - FIXED_HEIGHT_OFFSET)
                Else
                    newWidth = CShort(UI.iAppWidth)
                    newHeight = CShort(UI.iAppHeight)
                End If
            Case ScreenResolution.Size_1024x768
                newWidth = 1024
                newHeight = 613
            Case ScreenResolution.Size_1600x1200
                newWidth = 1600
                newHeight = 1045
        End Select

        formObjects(CInt(newWidth), CInt(newHeight))
    End Sub
    ''' <summary>
    ''' Builds the whole frame from the given size in this order: top bar, side borders, bottom bar,
    ''' then the stretched fillers, the form size, the buttons and the teacher station, and finally
    ''' the rounded corners.
    ''' </summary>
    Private Sub formObjects(ByVal newWidth As Integer, ByVal newHeight As Integer)
        Dim altWidth As Integer
        Dim altHeight As Integer

        ' The resize panels and the maximize button start hidden. They are shown again only in
        ' free mode, and the panels only when the window is not maximized.
        pnlSizeChange.Visible = False
        pnlSizeChangeWidth.Visible = False
        pnlSizeChangeHeight.Visible = False
        picMaximize.Visible = False

        'get current student number
        Select Case UI.iScreenSize
            Case ScreenResolution.Free

                'Check icon size first
                Select Case UI.iIconSize
                    Case IconSize.Big
                        BIG_ICONS = True

                    Case IconSize.Auto
                        ' Auto chooses big icons for up to 112 members and small ones above that,
                        ' so 113 members get small icons.
                        If GROUP.cGroupMembers.Count > 112 Then
                            BIG_ICONS = False
                        Else
                            BIG_ICONS = True
                        End If

                    Case IconSize.Small
                        BIG_ICONS = False
                End Select

                ' The DEFAULT_* sizes are 15 times the pixel sizes used later, as the divisions by
                ' 15 and 30 below show; big icons give a name label 1200 / 15 = 80 pixels wide.
                If BIG_ICONS = True Then
                    DEFAULT_STUDENTPIC_WIDTH = 960
                    DEFAULT_STUDENTPIC_HEIGHT = 840
                    DEFAULT_STUDENTNAME_LABEL_WIDTH = 1200

                Else
                    DEFAULT_STUDENTPIC_WIDTH = 690
                    DEFAULT_STUDENTPIC_HEIGHT = 585
                    DEFAULT_STUDENTNAME_LABEL_WIDTH = 900

                End If

                pnlSizeChange.Visible = Not (UI.bAppMaximized)
                pnlSizeChangeWidth.Visible = Not (UI.bAppMaximized)
                pnlSizeChangeHeight.Visible = Not (UI.bAppMaximized)
                picMaximize.Visible = True

            Case ScreenResolution.Size_1024x768
                DEFAULT_STUDENTPIC_WIDTH = 690
                DEFAULT_STUDENTPIC_HEIGHT = 585
                DEFAULT_STUDENTNAME_LABEL_WIDTH = 900


                BIG_ICONS = False

            Case ScreenResolution.Size_1600x1200

                Select Case UI.iIconSize
                    Case IconSize.Big
                        BIG_ICONS = True

                    Case IconSize.Auto
                        If GROUP.cGroupMembers.Count > 112 Then
                            BIG_ICONS = False
                        Else
                            BIG_ICONS = True
                        End If

                    Case IconSize.Small
                        BIG_ICONS = False
                End Select


                If BIG_ICONS = True Then
                    DEFAULT_STUDENTPIC_WIDTH = 960
                    DEFAULT_STUDENTPIC_HEIGHT = 840
                    DEFAULT_STUDENTNAME_LABEL_WIDTH = 1200

                Else
                    DEFAULT_STUDENTPIC_WIDTH = 690
                    DEFAULT_STUDENTPIC_HEIGHT = 585

                    DEFAULT_STUDENTNAME_LABEL_WIDTH = 900
                End If

        End Select

        ' set modules
        altWidth = newWidth - imgCornerUpLeft.Width - imgMainMenuPic.Width - picTeacherClass.Width - picAttendance.Width - picNewSession.Width - picOnTheAir.Width - picAllCall.Width - picRecStatuses.Width - picHelp.Width - imgCornerUpRight.Width + 1
        altHeight = newHeight - imgCornerUpLeft.Height - imgBorderLeft.Height - imgCornerBtmLeft.Height - imgClassroomBottom.Height + FIXED_HEIGHT_OFFSET

        'upper bar left side
        With imgCornerUpLeft
            .Left = 0
            .Top = 0
            .Cursor = m_MoveCursor
        End With

        'upper bar left side
        With imgMainMenuPic
            .Top = 0
            .Left = imgCornerUpLeft.Left + imgCornerUpLeft.Width
        End With
        With picTeacherClass
            .Top = 0
            .Left = imgMainMenuPic.Left + imgMainMenuPic.Width
        End With
        With picAttendance
            .Top = 0
            .Left = picTeacherClass.Left + picTeacherClass.Width
        End With
        With picNewSession
            .Top = 0
            .Left = picAttendance.Left + picAttendance.Width
        End With
        With picOnTheAir
            .Top = 0
            .Left = picNewSession.Left + picNewSession.Width
        End With
        With imgStretchA
            .Top = 0
            .Width = altWidth
            .Left = picOnTheAir.Left + picOnTheAir.Width
            .Image = resources.GetObject("imgFillingBlock2")
            ' The filler goes to the back so that the pieces placed after it draw over it.
            .SendToBack()
        End With
        With imgFillingBlock
            .Visible = False
        End With
        With picAllCall
            .Top = 0
            .Left = imgStretchA.Left + imgStretchA.Width
            .Cursor = Cursors.Hand
        End With

        ' The strip is widened only after picAllCall has been placed from its original width, so
        ' the extra 50 pixels lie under picAllCall instead of moving it.
        imgStretchA.Width = imgStretchA.Width + 50

        With picRecStatuses
            .Top = 0
            .Left = picAllCall.Left + picAllCall.Width
        End With

        With picHelp
            .Top = 0
            .Left = picRecStatuses.Left + picRecStatuses.Width
            .Cursor = Cursors.Hand
        End With

        With imgCornerUpRight
            .Top = 0
            .Left = picHelp.Left + picHelp.Width
        End With

        'close and max/min application buttons
        With picClose
            .Top = imgCornerUpRight.Top + 6
            .Left = imgCornerUpRight.Left + 5
            .Cursor = Cursors.Hand
        End With

        'size change panels
        With picMaximize
            .Top = imgCornerUpRight.Top + 26
            .Left = imgCornerUpRight.Left - 3
            .BringToFront()
        End With

        With picMinimize
            .Top = picMaximize.Top
            .Left = picMaximize.Left + .Width
            .Cursor = Cursors.Hand
        End With

        'left side
        With imgBorderLeft
            .Left = 0
            .Top = imgCornerUpLeft.Top + imgCornerUpLeft.Height
            .Cursor = m_MoveCursor
        End With

        'classroom - up
        With imgClassroomUp
            'leftMargin
            .Left = imgBorderLeft.Left + imgBorderLeft.Width
            .Top = imgCornerUpLeft.Top + imgCornerUpLeft.Height
        End With

        'classroom - upp
        With picClassroom
            .AutoScroll = True
            .Left = imgBorderLeft.Left + imgBorderLeft.Width
            .Top = imgClassroomUp.Top + imgClassroomUp.Height
            .Cursor = m_LassoCursor
        End With

        'classroom - left side
        With imgStretchC
            .Height = altHeight
            .Left = 0
            .Top = imgBorderLeft.Top + imgBorderLeft.Height
            .Image = resources.GetObject("imgBorderLeftStretch")
            .SendToBack()
        End With
        With imgCornerBtmLeft
            .Left = 0
            .Top = imgStretchC.Top + imgStretchC.Height
            .Cursor = m_MoveCursor
            .BringToFront()
        End With

        'stretch the left side due to imgcornerBtmRight bug
        imgStretchC.Height = imgStretchC.Height + 5

        'classroom - bottom
        With imgClassroomBottom
            .Left = imgCornerBtmLeft.Left + imgCornerBtmLeft.Width
            .Top = imgCornerBtmLeft.Top + (imgCornerBtmLeft.Height - imgClassroomBottom.Height)
        End With
        With imgStretchB
            .Width = altWidth
            .Left = imgClassroomBottom.Left + imgClassroomBottom.Width
            .Top = imgClassroomBottom.Top
            .Image = resources.GetObject("imgClassroomBottomStretch")
            .SendToBack()
        End With

        'border right side
        With imgBorderRight
            .Height = 518
            .Left = imgCornerUpRight.Left + imgCornerUpRight.Width - .Width
            .Top = picAllCall.Top + picAllCall.Height
        End With
        With imgStretchD
            .Width = imgBorderRight.Width
            .Height = altHeight
            .Left = imgBorderRight.Left
            .Top = imgBorderRight.Top + imgBorderRight.Height
            .Image = resources.GetObject("imgBorderRightStretch")
            .SendToBack()
        End With
        With imgCornerBtmRight
            .Left = imgStretchB.Left + imgStretchB.Width
            .Top = imgStretchD.Top + imgStretchD.Height
            .BringToFront()
        End With

        ' As with imgStretchA, both strips grow only after imgCornerBtmRight has been placed from
        ' their original sizes. The extra length therefore runs under neighbouring pieces while
        ' the corner stays put.
        imgStretchB.Width = imgStretchB.Width + STATUSWINDOW_HEIGHT
        imgStretchD.Height = imgStretchD.Height + 15

        ' These positions use only the image sizes, not their Left and Top, so they put each panel
        ' at the bottom or right edge of an area that starts at 0,0 and has that image's size.
        pnlSizeChange.Left = imgCornerBtmRight.Width - pnlSizeChange.Width
        pnlSizeChange.Top = imgCornerBtmRight.Height - pnlSizeChange.Height

        pnlSizeChangeWidth.Left = imgBorderRight.Width - pnlSizeChangeWidth.Width - 3

        pnlSizeChangeHeight.Top = imgClassroomBottom.Height - pnlSizeChangeHeight.Height - 6

        'status bar
        With lblStatusbar
            .Top = imgClassroomBottom.Top + 15
            .Left = imgCornerBtmRight.Left + imgCornerBtmRight.Width - lblStatusbar.Width - 17
            .AutoSize = True
            .BackColor = Color.White
        End With

        'classroom  (blank change direction for bottoms mouse)
        With picClassroom
            ' The classroom area reaches 19 pixels below the top of the bottom-left corner and 16
            ' pixels past the right border's left edge.
            .Height = imgCornerBtmLeft.Top - .Top + 19
            .Width = imgBorderRight.Left - imgBorderLeft.Width + 16
        End With

        'set form size
        Me.Height = imgClassroomBottom.Top + imgClassroomBottom.Height
        ' The form size comes from the bottom bar and the top-right corner, so it has to follow
        ' their placement. CreateRoundedUIForm runs after this, on the finished size.
        Me.Width = imgCornerUpRight.Left + imgCornerUpRight.Width

        'set button
        With ucBtnPorts
            ' These Left and Top values last only until LocateButtons below, which repositions
            ' every one of these buttons. What remains from this block is ToggleButton on four of
            ' them and the SetButtonProperties calls.
            .Left = 778
            .Top = 200
            .ToggleButton = True
            SetButtonProperties(ucBtnPorts, 3300)
        End With

        With ucBtnVideoSources
            .Left = ucBtnPorts.Left
            .Top = ucBtnPorts.Top + ucBtnPorts.Height + 10
            .ToggleButton = True
            SetButtonProperties(ucBtnVideoSources, 3300)
        End With

        With ucBtnAudioSources
            .Left = ucBtnPorts.Left
            .Top = ucBtnVideoSources.Top + ucBtnVideoSources.Height + 10
            .ToggleButton = True
            SetButtonProperties(ucBtnAudioSources, 3300)
        End With

        With ucBtnVideoConnections
            .Left = ucBtnPorts.Left
            .Top = ucBtnAudioSources.Top + ucBtnAudioSources.Height + 10
            .ToggleButton = True
            SetButtonProperties(ucBtnVideoConnections, 3300)
        End With

        With ucBtnSettings
            .Left = ucBtnPorts.Left
            .Top = ucBtnVideoConnections.Top + ucBtnVideoConnections.Height + 10
            SetButtonProperties(ucBtnSettings, 3300)
        End With

        With ucbtnAddLicense
            .Left = ucBtnPorts.Left
            .Top = ucBtnSettings.Top + ucBtnSettings.Height + 10
            SetButtonProperties(ucbtnAddLicense, 3300)
        End With

        With ucBtnSave
            .Left = ucBtnPorts.Left
            .Top = ucbtnAddLicense.Top + ucbtnAddLicense.Height + 10
            SetButtonProperties(ucBtnSave, 3300)
        End With

        'set teacher station
        With picTeacher
            .Image = imgStud(STUD_PIC_FAILURE).Image
            .Left = ucBtnPorts.Left - 4
            .Top = 431
            .Visible = True
        End With

        With lblTeacherName
            WriteShortName("Teacher", lblTeacherName)
            .Width = DEFAULT_STUDENTNAME_LABEL_WIDTH / 15

            ' Shifts the label left by half the difference between the label width and
            ' DEFAULT_STUDENTPIC_WIDTH, converted from the 15 scale, plus 2 pixels. Big icons give
            ' (1200 - 960) / 30 = 8, so the label starts 10 pixels left of the picture.
            .Left = picTeacher.Left - CShort(DEFAULT_STUDENTNAME_LABEL_WIDTH - DEFAULT_STUDENTPIC_WIDTH) / 30 - 2

            .Top = picTeacher.Top + picTeacher.Height
            .Visible = True
            .BringToFront()
        End With

        With lblTeacherPair
            .Width = DEFAULT_STUDENTNAME_LABEL_WIDTH / 15
            .Left = lblTeacherName.Left
            .Top = picTeacher.Top + picTeacher.Height + lblTeacherName.Height
            .Text = vbNullString
            .Visible = True
            .BringToFront()
        End With

        ' LocateButtons replaces the Left of the buttons, picTeacher and lblTeacherName that were
        ' set above.
        LocateButtons()

        With ucBtnClose
            ' Close is placed last, against the bottom of the right border, overriding the fixed
            ' 555 top from LocateButtons. Its Left follows ucBtnPorts, which LocateButtons has
            ' just moved.
            .Top = imgBorderRight.Top + imgBorderRight.Height - .Height + 6
            .Left = ucBtnPorts.Left

            .BringToFront()
            SetButtonProperties(ucBtnClose, 3300)
        End With

        'end of sub formObjects
        Me.BackColor = ColorTranslator.FromOle(15655895)
        ' The rounding is applied last, once Width and Height are final.
        CreateRoundedUIForm(Me, 49, 49)
    End Sub

    ''' <summary>
    ''' Recomputes each member's stored position from its student ID via GetXYPos, then rebuilds the
    ''' classroom for the current member count.
    ''' </summary>
    Private Sub redrawSudents()
        Dim stud As New clsStudent
        Dim pos As XYPos

        For Each stud In GROUP.cGroupMembers
            With stud
                pos = GetXYPos(CShort(stud.lStudentID))
                .lPosLeft = pos.lLeft
                .lPosTop = pos.lTop
            End With
        Next

        UpdateClassroom(GROUP.cGroupMembers.Count)
    End Sub

    Public Function PrevInstance() As Boolean

        Dim oProcess() As Process

        ' The search counts running processes with this process's name, itself included. UBound
        ' above 0 means at least two matches, so another instance is running; a single match gives
        ' UBound 0 and returns False.
        oProcess = System.Diagnostics.Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName())
        If UBound(oProcess) > 0 Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Copies the AppVersion of SYSMAN, CU and MSU into their labels.
    ''' </summary>
    Public Sub UpdateVersionTexts()
        With lblSMVer
            .Text = SYSMAN.AppVersion
        End With

        With lblCUVer
            .Text = CU.AppVersion
        End With

        With lblMSUVer
            .Text = MSU.AppVersion
        End With
    End Sub

End Class
