' Handles mouse and button events on the configuration form. In the classroom panel it draws
' rubber-band selections and drags student workstation icons, alone or as a group. It also drives
' the title-bar and help buttons, the toolbar buttons that open configuration dialogs or start a
' workstation search, the license panel, and drag-resizing of the window. Students are looked up
' in GROUP.cGroupMembers by control index as a string, so those keys must match the indices of
' picStudent, lblStudentName, lblStudentPair and txtStudentColor. Icon drags keep positions at 15
' times pixel values in MOVE_OFFSET_X/Y and lPosLeft/lPosTop. Resizing uses a preview form,
' fSizing, that is created on MouseDown, resized on MouseMove, and applied and closed on MouseUp.
Option Explicit On

Imports ar_eStudentStates = Pridelio.Shared.eStudentStates

Partial Friend Class frmDigiLab
  Inherits System.Windows.Forms.Form
  Implements Pridelio.Shared.IApplicationSharedAction

  ''' <summary>
  ''' Grows shpRubberBand from the anchor m_X1, m_Y1 to the pointer. The pointer is converted to
  ''' scrolled content coordinates by subtracting AutoScrollPosition, which is zero or negative.
  ''' Left and Top move to the pointer only when the pointer is left of or above the anchor. Width
  ''' and Height are always the absolute distance, so a drag in any direction gives a positive size.
  ''' Example: anchor 200 and pointer 150 with no scroll give Left 150 and Width 50.
  ''' </summary>
  Private Sub picClassroom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picClassroom.MouseMove
    Call SetMainButtonHilit(picClassroom)
    If m_Mode = 1 Then Exit Sub
    If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
      With shpRubberBand
        If Not (m_X1 < (eventArgs.X - picClassroom.AutoScrollPosition.X)) Then
          .Left = eventArgs.X - picClassroom.AutoScrollPosition.X
        End If
        .Width = Math.Abs(m_X1 - eventArgs.X + picClassroom.AutoScrollPosition.X)
        If Not (m_Y1 < (eventArgs.Y - picClassroom.AutoScrollPosition.Y)) Then
          .Top = eventArgs.Y - picClassroom.AutoScrollPosition.Y
        End If
        .Height = Math.Abs(m_Y1 - eventArgs.Y + picClassroom.AutoScrollPosition.Y)
      End With
      ' Only a left-button move sets this flag, so a plain click on the classroom makes MouseUp
      ' skip all of the selection logic.
      m_bDraggingStarted = True
    End If
  End Sub
  Private Sub picClassroom_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picClassroom.MouseUp
    ' Local state value given to students caught by the rubber band. An empty drag later turns it
    ' back into STATE_AWAILABLE.
    Const GROUPED_STUDENTS As Short = 6
    If m_Mode = 1 Then Exit Sub
    If m_bDraggingStarted Then
      ' The color-box array's upper bound limits which indices are tested. Indices missing from
      ' GROUP.cGroupMembers, or for which IsStudControlsLoaded returns False, are skipped.
      Dim iUBound As Integer = txtStudentColor.UBound()
      Dim i As Integer
      Dim aStudent As clsStudent
      Dim aStudIcon As System.Windows.Forms.PictureBox
      ' Used as a 1-based list: ReDim Preserve grows the array to iStudentCount before storing
      ' there, so element 0 is never filled. Example: three hits fill bSelected(1) to
      ' bSelected(3).
      Dim bSelected() As Integer
      Dim iStudentCount As Integer
      For i = 0 To iUBound
        If GROUP.cGroupMembers.Contains(i.ToString) Then
          aStudIcon = picStudent.Item(CShort(i))
          If IsStudControlsLoaded(i) Then
            ' An icon counts when its horizontal center is between the band's left and right
            ' edges, its vertical center is at or below the band's top, and its bottom edge is at
            ' or above the band's bottom. The band holds content coordinates, so
            ' AutoScrollPosition is added back to compare it with the icons' client positions.
            If aStudIcon.Left + CInt(aStudIcon.Width / 2) >= shpRubberBand.Left + picClassroom.AutoScrollPosition.X And aStudIcon.Left + CInt(aStudIcon.Width / 2) <= shpRubberBand.Left + picClassroom.AutoScrollPosition.X + shpRubberBand.Width And aStudIcon.Top + CInt(aStudIcon.Height / 2) >= shpRubberBand.Top + picClassroom.AutoScrollPosition.Y And aStudIcon.Top + aStudIcon.Height <= shpRubberBand.Top + picClassroom.AutoScrollPosition.Y + shpRubberBand.Height Then
              iStudentCount += 1
              ReDim Preserve bSelected(iStudentCount)
              bSelected(iStudentCount) = i
            End If
          End If
          aStudIcon = Nothing
        End If
      Next i
      If iStudentCount > 0 Then
        For i = 1 To iStudentCount
          aStudent = GROUP.cGroupMembers.Item(CStr(bSelected(i)))
          ' The current color is copied to lSessionColorOrg so the empty-drag branch below can
          ' restore it.
          aStudent.lSessionColorOrg = GROUP.cGroupMembers.Item(CStr(bSelected(i))).lSessionColor
          aStudent.lSessionColor = STUD_COLOR_MOVING
          aStudent.lStudentState = GROUPED_STUDENTS
        Next i
        ' Icons are redrawn with the moving color before the alignment menu opens at the pointer,
        ' so the enclosed students are visible while choosing.
        Call RefreshStudentIcons(False)
        dropDownAlignIcons.DefaultDropDownDirection = System.Windows.Forms.ToolStripDropDownDirection.BelowRight
        dropDownAlignIcons.Visible = True
        dropDownAlignIcons.Show(CType(eventSender, System.Windows.Forms.Control), eventArgs.X, eventArgs.Location.Y)
      Else
        ' A left drag that encloses no icons releases the earlier selection: each student still in
        ' the grouped state gets STATE_AWAILABLE and its saved color back.
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
          For Each aStudent In GROUP.cGroupMembers
            If aStudent.lStudentState = GROUPED_STUDENTS Then
              aStudent.lStudentState = ar_eStudentStates.STATE_AWAILABLE
              aStudent.lSessionColor = aStudent.lSessionColorOrg
            End If
          Next aStudent
          Call RefreshStudentIcons(False)
        End If
      End If
    End If
    ' Cleared on every release, with or without a drag, so the next press starts without an old
    ' rectangle.
    m_bDraggingStarted = False
    shpRubberBand.Visible = False
  End Sub
  Private Sub imgClassroomUp_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgClassroomUp.MouseMove
    Call SetMainButtonHilit(imgClassroomUp)
  End Sub
  Private Sub picClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picClose.Click
    Call CloseProgram()
  End Sub
  Private Sub picClose_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picClose.MouseMove
    Call SetMainButtonHilit(picClose)
  End Sub
  Private Sub imgCornerUpLeft_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerUpLeft.MouseDown
    ' The corner images act as handles for moving the window; press and move are passed on to the
    ' guiMoveControl routines.
    Call guiMoveControl_MouseDown(eventArgs)
  End Sub
  Private Sub imgCornerUpLeft_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerUpLeft.MouseMove
    Call SetMainButtonHilit(imgCornerUpLeft)
    Call guiMoveControl_MouseMove(eventArgs)
  End Sub
  Private Sub imgCornerUpRight_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCornerUpRight.MouseMove
    Call SetMainButtonHilit(imgCornerUpRight)
    Call guiMoveControl_MouseMove(eventArgs)
  End Sub
  Private Sub imgFillingBlock_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgFillingBlock.MouseMove
    Call SetMainButtonHilit(imgFillingBlock)
  End Sub
  Private Sub picHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picHelp.Click
    ' With Ctrl held, the button opens a single system-information window, or brings the open one
    ' forward. It then clears the Ctrl flag, so the next plain click shows the help menu.
    If m_bCtrlKeyPressed Then
      If fSysinfo Is Nothing Then
        fSysinfo = New frmSystemInfo
        fSysinfo.Show(Me)
      Else
        fSysinfo.BringToFront()
      End If
      m_bCtrlKeyPressed = False
    Else
      Dim sLabel100UGuide As String = TRANSLATION("Lab100")
      Dim sLabel90UGuide As String = TRANSLATION("Lab90")
      Dim sL100STSguide As String = TRANSLATION("Lab100STS")
      Dim sLab100MultiMSU As String = TRANSLATION("Lab100MultiMSU")
      Dim sWebHelp As String = "http://www.vendor.example/help/lab-100/"
      ' The menu is rebuilt on every click. Each key is a translated guide path or a web address,
      ' and fHelpMenu_MenuClick opens whichever key is clicked.
      With fHelpMenu
        .ClearMenu()
        .MenuItemFontSize = 10
        Call .AddMenuItem("User guide", sLabel100UGuide, False, False, False)
        Call .AddMenuItem("STS guide", sL100STSguide, False, False, False)
        Call .AddMenuItem("Multi MSU guide", sLab100MultiMSU, False, False, False)
        Call .AddMenuItem("Web Help", sWebHelp, False, False, False)
        ' Places the menu under the help button, 53 pixels left of its screen position, and
        ' records in the UI flags and m_bHelpMenuDown that a menu window is open.
        Call .DisplayMenuItems(picHelp, Me.Left + picHelp.Left - 53, 0, 0, 0)
        UI.bMenuWindowVisible = True
        UI.bMenuWindowLoaded = True
        m_bHelpMenuDown = True
      End With
    End If
  End Sub
  ''' <summary>
  ''' The clicked menu key is passed to URLLink.Open, so it must be a file path or URL the shell
  ''' can open. Only Win32Exception is caught, which URLLink.Open raises when the shell cannot open
  ''' the target; other exceptions pass on.
  ''' </summary>
  Private Sub fHelpMenu_MenuClick(ByRef lIndex As Integer, ByRef sMenukey As String, ByRef sMenuText As String) Handles fHelpMenu.MenuClick
    Try
      APPLOG.WriteLine("Opening file/item: " & sMenukey)
      URLLink.Open(sMenukey)
      APPLOG.WriteLine("File opened.  File: " & sMenukey)
    Catch ex As System.ComponentModel.Win32Exception
      Call WriteExceptionToLog(ex)
      System.Windows.Forms.MessageBox.Show("Opening " & sMenukey & " failed." & vbNewLine & vbNewLine & ex.Message, "Lab 100", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Sub
  Private Sub fHelpMenu_MenuHide() Handles fHelpMenu.MenuHide
    ' Returns the main form to the front once the menu window closes.
    Me.BringToFront()
  End Sub

  Private Sub picHelp_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picHelp.MouseDown
    ' Pressed look: the third help image and a dark label color. picHelp_MouseUp restores image 0
    ' and a light color.
    If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
      picHelp.BackgroundImage = imgHLP(2).Image
      lblHelp.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
    End If
  End Sub
  Private Sub picHelp_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picHelp.MouseMove
    Call SetMainButtonHilit(picHelp)
  End Sub
  Private Sub picHelp_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picHelp.MouseUp
    If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
      picHelp.BackgroundImage = imgHLP(0).Image
      lblHelp.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
    End If
  End Sub
  Private Sub picMinimize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picMinimize.Click
    ' Button highlights are cleared after the state change, as after maximizing.
    Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
    Call UnhilitMainButtons()
  End Sub
  Private Sub picMaximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMaximize.Click
    ' Toggles between the stored window geometry in UI.iAppLeft/Top/Width/Height and the bounds of
    ' the current screen. The maximized layout height leaves STATUSWINDOW_HEIGHT free below the
    ' form, and formObjects lays the controls out for the given size.
    If UI.bAppMaximized = True Then
      ' already maximized
      UI.bAppMaximized = False
      Me.Location = New System.Drawing.Point(UI.iAppLeft, UI.iAppTop)
      Call formObjects(UI.iAppWidth, UI.iAppHeight)
    Else
      ' not maximized
      UI.bAppMaximized = True
      ' The screen is chosen from the form's current top-left corner, so the form fills whichever
      ' monitor it is on.
      SetCurrentScreenBounds(Me.Left, Me.Top)
      Me.Location = New System.Drawing.Point(UI.CurrentScreenBounds.X, UI.CurrentScreenBounds.Y)
      Call formObjects(UI.CurrentScreenBounds.Width, UI.CurrentScreenBounds.Height - STATUSWINDOW_HEIGHT)
    End If
    Call UnhilitMainButtons()
  End Sub
  Private Sub picMinimize_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picMinimize.MouseMove, picMaximize.MouseMove
    Call SetMainButtonHilit(eventSender)
  End Sub
  ''' <summary>
  ''' Ctrl+left-click toggles one student between STATE_AWAILABLE and STATE_UNAVAILABLE, saving or
  ''' restoring its color. Students in STATE_UNAVAILABLE are the ones picStudent_MouseMove drags
  ''' together. A plain left click records the drag origin and refreshes the info box if it is
  ''' shown. A right click opens the workstation menu, but only for students not in
  ''' STATE_UNAVAILABLE.
  ''' </summary>
  Private Sub picStudent_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStudent.MouseDown
    ' The pointer is kept at 15 times its pixel offset inside the icon. MouseMove divides
    ' differences by 15 to get pixels.
    Dim X As Single = 15 * eventArgs.X
    Dim Y As Single = 15 * eventArgs.Y
    Dim Index As Short = picStudent.GetIndex(eventSender)
    Dim aStudent As New clsStudent
    If m_Mode = 1 Then Exit Sub
    If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
      If m_bCtrlKeyPressed Then
        aStudent = GROUP.cGroupMembers.Item(Index.ToString)
        If aStudent.lStudentState = ar_eStudentStates.STATE_UNAVAILABLE Then
          aStudent.lSessionColor = aStudent.lSessionColorOrg
          aStudent.lStudentState = ar_eStudentStates.STATE_AWAILABLE
        Else
          aStudent.lStudentState = ar_eStudentStates.STATE_UNAVAILABLE
          aStudent.lSessionColorOrg = aStudent.lSessionColor
          aStudent.lSessionColor = STUD_COLOR_MOVING
        End If
        Call RefreshStudentIcons(False)
      Else
        If txtStudInfo.Visible = True Then
          m_lLastClickedStudent = Index
          Call ShowStudInfo()
        End If
        MOVE_OFFSET_X = X
        MOVE_OFFSET_Y = Y
      End If
    ElseIf eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
      txtStudInfo.Visible = False
      aStudent = GROUP.cGroupMembers.Item(Index.ToString)
      If aStudent.lStudentState <> ar_eStudentStates.STATE_UNAVAILABLE Then
        ' Swaps the clicked icon to a resource image while the workstation menu is shown.
        picStudent.Item(Index).Image = CType(resources.GetObject("_imgStud_2.Image"), System.Drawing.Image)
        aStudent = GROUP.cGroupMembers.Item(Index.ToString)
        ' The menu item wording follows bSelfAccess, so one item adds or removes self access.
        If aStudent.bSelfAccess Then
          mnuWS(2).Text = "Remove from self access"
        Else
          mnuWS(2).Text = "Move to self access"
        End If
        ' The index is stored before the menu opens, so the menu handlers can find the student.
        m_lLastClickedStudent = Index
        dropDownWorkStation.DefaultDropDownDirection = System.Windows.Forms.ToolStripDropDownDirection.BelowRight
        dropDownWorkStation.Visible = True
        dropDownWorkStation.Show(CType(eventSender, System.Windows.Forms.Control), eventArgs.X, eventArgs.Y)
      End If
    End If
  End Sub
  ''' <summary>
  ''' With no button pressed, this only sets the cursor: a hand in Ctrl mode, m_MoveCursor
  ''' otherwise. With the left button and no Ctrl, it moves either the whole STATE_UNAVAILABLE group
  ''' or a single student. eventArgs.X is relative to the icon, which moves with the drag, so X
  ''' minus MOVE_OFFSET_X is the step since the last event, not the total. Example: pressed at pixel
  ''' 10 (150) and now at pixel 14 (210), the icon moves 60 / 15 = 4 pixels, and the pointer is then
  ''' back at pixel 10 within it.
  ''' </summary>
  Private Sub picStudent_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStudent.MouseMove
    Dim X As Single = 15 * eventArgs.X
    Dim Y As Single = 15 * eventArgs.Y
    Dim Index As Short = picStudent.GetIndex(eventSender)
    If m_Mode = 1 Then Exit Sub
    Dim aStudent As clsStudent
    Dim lLeft As Integer
    Dim lRight As Integer
    Dim lTop As Integer
    Dim lBottom As Integer
    If eventArgs.Button = System.Windows.Forms.MouseButtons.None Then
      If m_bCtrlKeyPressed Then
        picStudent.Item(Index).Cursor = System.Windows.Forms.Cursors.Hand
      Else
        picStudent.Item(Index).Cursor = m_MoveCursor
      End If
    ElseIf eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
      If m_bCtrlKeyPressed Then
        Exit Sub
      Else
        aStudent = GROUP.cGroupMembers.Item(CStr(Index))
        If aStudent.lStudentState = ar_eStudentStates.STATE_UNAVAILABLE Then
          ' GetEdges gives the group's outer extremes. These are shifted by the step and checked
          ' with IsMovable before anything moves, so the whole group stops at the limit together.
          Dim oEdge As tXY = GetEdges()
          lLeft = oEdge.lXmin + X - MOVE_OFFSET_X
          lRight = oEdge.lXmax + X - MOVE_OFFSET_X
          lTop = oEdge.lYmin + Y - MOVE_OFFSET_Y
          lBottom = oEdge.lYmax + Y - MOVE_OFFSET_Y
          If IsMovable(lLeft, lRight, lTop, lBottom) Then
            For Each aStudent In GROUP.cGroupMembers
              ' Index is reused for each member's lStudentID, which is taken as its control index.
              ' Every grouped student's four controls therefore move by the same step.
              Index = aStudent.lStudentID
              If aStudent.lStudentState = ar_eStudentStates.STATE_UNAVAILABLE Then
                picStudent.Item(Index).SetBounds(picStudent.Item(Index).Left + (X - MOVE_OFFSET_X) / 15, picStudent.Item(Index).Top + (Y - MOVE_OFFSET_Y) / 15, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
                lblStudentName.Item(Index).SetBounds(lblStudentName.Item(Index).Left + (X - MOVE_OFFSET_X) / 15, lblStudentName.Item(Index).Top + (Y - MOVE_OFFSET_Y) / 15, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
                lblStudentPair.Item(Index).SetBounds(lblStudentPair.Item(Index).Left + (X - MOVE_OFFSET_X) / 15, lblStudentPair.Item(Index).Top + (Y - MOVE_OFFSET_Y) / 15, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
                txtStudentColor.Item(Index).SetBounds(txtStudentColor.Item(Index).Left + (X - MOVE_OFFSET_X) / 15, txtStudentColor.Item(Index).Top + (Y - MOVE_OFFSET_Y) / 15, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
                ' Moving a student whose color shows a saved or self-access state sets both the
                ' current and the saved color to not-saved.
                If aStudent.lSessionColor = STUD_COLOR_SAVED Then
                  aStudent.lSessionColor = STUD_COLOR_NOT_SAVED
                  aStudent.lSessionColorOrg = STUD_COLOR_NOT_SAVED
                End If
                If aStudent.lSessionColor = STUD_COLOR_SELF_ACCESS Then
                  aStudent.lSessionColor = STUD_COLOR_NOT_SAVED
                  aStudent.lSessionColorOrg = STUD_COLOR_NOT_SAVED
                End If
              End If
              ' Positions are written back for every member, grouped or not, at 15 times the pixel
              ' values.
              aStudent.lPosLeft = 15 * picStudent.Item(Index).Left
              aStudent.lPosTop = 15 * picStudent.Item(Index).Top
            Next aStudent
          End If
        Else
          ' For one student, the box runs from the pair label's left to its right edge and from
          ' the icon's top to the pair label's bottom, all shifted by the step. lRight holds the
          ' left edge and lBottom the top, and they are passed in that order, so IsMovable
          ' receives left, right, top, bottom as in the group branch.
          lRight = 15 * lblStudentPair.Item(Index).Left + X - MOVE_OFFSET_X
          lLeft = 15 * lblStudentPair.Item(Index).Left + X - MOVE_OFFSET_X + 15 * lblStudentPair.Item(Index).Width
          lBottom = 15 * picStudent.Item(Index).Top + Y - MOVE_OFFSET_Y
          lTop = 15 * lblStudentPair.Item(Index).Top + Y - MOVE_OFFSET_Y + 15 * lblStudentPair.Item(Index).Height
          If IsMovable(lRight, lLeft, lBottom, lTop) Then
            picStudent.Item(Index).SetBounds(picStudent.Item(Index).Left + (X - MOVE_OFFSET_X) / 15, picStudent.Item(Index).Top + (Y - MOVE_OFFSET_Y) / 15, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
            lblStudentName.Item(Index).SetBounds(lblStudentName.Item(Index).Left + (X - MOVE_OFFSET_X) / 15, lblStudentName.Item(Index).Top + (Y - MOVE_OFFSET_Y) / 15, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
            lblStudentPair.Item(Index).SetBounds(lblStudentPair.Item(Index).Left + (X - MOVE_OFFSET_X) / 15, lblStudentPair.Item(Index).Top + (Y - MOVE_OFFSET_Y) / 15, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
            txtStudentColor.Item(Index).SetBounds(txtStudentColor.Item(Index).Left + (X - MOVE_OFFSET_X) / 15, txtStudentColor.Item(Index).Top + (Y - MOVE_OFFSET_Y) / 15, 0, 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y)
            If aStudent.lSessionColor = STUD_COLOR_SAVED Then
              aStudent.lSessionColor = STUD_COLOR_NOT_SAVED
              aStudent.lSessionColorOrg = STUD_COLOR_NOT_SAVED
            End If
            If aStudent.lSessionColor = STUD_COLOR_SELF_ACCESS Then
              aStudent.lSessionColor = STUD_COLOR_NOT_SAVED
              aStudent.lSessionColorOrg = STUD_COLOR_NOT_SAVED
            End If
          End If
          aStudent.lPosLeft = 15 * picStudent.Item(Index).Left
          aStudent.lPosTop = 15 * picStudent.Item(Index).Top
        End If
        If txtStudInfo.Visible = True Then
          Call ShowStudInfo()
        End If
        ' Any drag marks the layout as unsaved. ucBtnSave_ClickEvent sets the flag back only after
        ' a successful save.
        UI.bUAPPortsSaved = False
        SetStatusBarText(Nothing)
      End If
    End If
  End Sub
  Private Sub txtStudentColor_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtStudentColor.MouseDown
    ' Color-box events are forwarded to the icon handlers with the icon as sender, so GetIndex
    ' there resolves the same index.
    Dim Index As Short = txtStudentColor.GetIndex(eventSender)
    Call picStudent_MouseDown(picStudent.Item(Index), eventArgs)
  End Sub
  Private Sub txtStudentColor_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtStudentColor.MouseMove
    Dim Index As Short = txtStudentColor.GetIndex(eventSender)
    Call picStudent_MouseMove(picStudent.Item(Index), eventArgs)
  End Sub
  Private Sub txtStudentColor_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtStudentColor.MouseUp
    Dim Index As Short = txtStudentColor.GetIndex(eventSender)
    ' MouseUp passes the color box itself; picStudent_MouseUp does not use the sender.
    Call picStudent_MouseUp(txtStudentColor.Item(Index), eventArgs)
  End Sub
  Private Sub picStudent_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picStudent.MouseUp
    If m_Mode = 1 Then Exit Sub
    ' A plain left release calls UngroupStudents. With Ctrl held, nothing is ungrouped, so
    ' Ctrl+clicks can keep adding students.
    If eventArgs.Button = System.Windows.Forms.MouseButtons.Left And m_bCtrlKeyPressed = False Then
      Call UngroupStudents()
    End If
  End Sub
  Private Sub ucBtnAudioSources_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnAudioSources.Click
    Dim bHas500 As Boolean = False
    txtStudInfo.Visible = False
    ' When the toggle goes down, workstations have not been found, and the configured mode is not
    ' MODE_STS, a search starts first. DoEvents then pumps messages until m_Mode is MODE_NONE, so
    ' the modal dialog opens only after the search. Other events on this form can run during that
    ' wait.
    If ucBtnAudioSources.ButtonState Then
      If Not m_bWorkStationsSet And UI.lOperModeInConfigFile <> ar_eOperationModeOLD.MODE_STS Then
        Call FindWorkStations(bHas500)
        While m_Mode <> ar_eOperationModeOLD.MODE_NONE
          System.Windows.Forms.Application.DoEvents()
        End While
      End If
      fAudioSources = New frmAudioSources
      fAudioSources.ShowDialog(Me)
      fAudioSources.Dispose()
      fAudioSources = Nothing
      Call PopUpButton()
    Else
      timerPortDelay.Enabled = False
      Call PopUpButton()
    End If
  End Sub
  Private Sub ucBtnVideoConnections_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnVideoConnections.Click
    Dim bHas500 As Boolean = False
    txtStudInfo.Visible = False
    If ucBtnVideoConnections.ButtonState Then
      ' Same wait-for-search flow as the audio button, except StoreStudentVideoSources runs before
      ' the search starts.
      If Not m_bWorkStationsSet And UI.lOperModeInConfigFile <> ar_eOperationModeOLD.MODE_STS Then
        Call StoreStudentVideoSources()
        Call FindWorkStations(bHas500)
        While m_Mode <> ar_eOperationModeOLD.MODE_NONE
          System.Windows.Forms.Application.DoEvents()
        End While
      End If
      fVideoConnections = New frmVideoConnections
      fVideoConnections.ShowDialog(Me)
      fVideoConnections.Dispose()
    Else
      ' Releasing the toggle stops timerPortDelay before PopUpButton, as in the other toggle
      ' buttons.
      timerPortDelay.Enabled = False
      Call PopUpButton()
    End If
  End Sub
  Private Sub ucBtnVideoSources_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnVideoSources.Click
    txtStudInfo.Visible = False
    If ucBtnVideoSources.ButtonState Then
      fVideoSources = New frmVideoSources
      fVideoSources.ShowDialog(Me)
      fVideoSources.Dispose()
    Else
      timerPortDelay.Enabled = False
      Call PopUpButton()
    End If
  End Sub
  Private Sub ucBtnClose_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClose.Click
    Call CloseProgram()
  End Sub
  Private Sub ucBtnPorts_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnPorts.Click
    Dim bSilent As Boolean = True
    txtStudInfo.Visible = False
    ' Stores student video sources, resets m_tmpCounter and starts a silent workstation search.
    ' This handler does not wait for m_Mode. Releasing the toggle stops timerPortDelay and
    ' re-enables the Settings button.
    If ucBtnPorts.ButtonState Then
      Call StoreStudentVideoSources()
      m_tmpCounter = 0
      Call FindWorkStations(bSilent)
    Else
      timerPortDelay.Enabled = False
      Call PopUpButton()
      ucBtnSettings.Enabled = True
    End If
  End Sub
  Private Sub ucBtnSave_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSave.Click
    txtStudInfo.Visible = False
    ' Only a successful SaveConfigFileItems updates the status bar, redraws icons and sets
    ' bUAPPortsSaved. On failure, the unsaved state stays.
    If SaveConfigFileItems() = True Then
      Call SetStatusBarText("All configurations saved")
      Call RefreshStudentIcons(False)
      UI.bUAPPortsSaved = True
    End If
  End Sub
  Private Sub ucBtnSettings_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSettings.Click
    txtStudInfo.Visible = False
    ' While m_bPropWindowVisible is True, a click does not open another properties dialog.
    If m_bPropWindowVisible = False Then
      m_bPropWindowVisible = True
      fProp = New frmProperties
      With fProp
        ' Centers the dialog over picClassroom in screen coordinates using integer division.
        ' Example: panel at 20 with width 800 and a 300-wide dialog gives Left = Me.Left + 20 +
        ' 400 - 150.
        .Left = Me.Left + picClassroom.Left + (picClassroom.Width \ 2) - (.Width \ 2)
        .Top = Me.Top + picClassroom.Top + (picClassroom.Height \ 2) - (.Height \ 2)
        .ShowDialog(Me)
        .Dispose()
      End With
    End If
  End Sub
  Private Sub ucbtnAddLicense_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ucbtnAddLicense.Click
    Dim idList() As String = GetSWIDs()
    Dim sLangId As String = System.Configuration.ConfigurationManager.AppSettings("LanguageId")
    ' m_bAddingLicense is set before activation starts. The log line reports the ID count, and
    ' NULL when the LanguageId setting is missing.
    m_bAddingLicense = True
    APPLOG.WriteLine("")
    APPLOG.WriteLine("User is adding new license")
    APPLOG.WriteLine("-> StartActivationProcess " & "" & " sw-ID-count: " & idList.Length.ToString & "  lang-ID: " & IIf(sLangId = Nothing, "NULL", sLangId))
    activationToolForm.StartActivationProcess(idList, sLangId)
  End Sub
  Private Sub lblLic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLic.Click
    Dim sLicInfo As String = ""
    ' Shows the license panel above the label's parent: 130 pixels wider than the parent, 154
    ' high, 140 pixels left of it, and with its bottom 7 pixels above the label. Without a base
    ' system, every config button is disabled except Add license, so a license can still be
    ' entered. A second click, or a click on the text, hides the panel.
    If pnlLic.Visible = False Then
      pnlLic.Width = lblLic.Parent.Width + 130
      pnlLic.Height = 154
      pnlLic.Location = New System.Drawing.Point((lblLic.Parent.Left) - 140, lblLic.Parent.Top + lblLic.Top - pnlLic.Height - 7)
      pnlLic.BringToFront()
      txtLic.Text = ""
      sLicInfo = m_sLicInfo
      If BaseSystemExists = False Then
        Call EnableConfigButtons(False)
        ucbtnAddLicense.Enabled = True
      End If
      txtLic.Text = sLicInfo
      txtLic.ReadOnly = True
      pnlLic.Visible = True
    Else
      pnlLic.Visible = False
      txtLic.Text = ""
    End If
  End Sub
  Private Sub txtLic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLic.Click
    pnlLic.Visible = False
  End Sub
  Private Sub pnlSizeChange_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlSizeChange.MouseDown, pnlSizeChangeWidth.MouseDown, pnlSizeChangeHeight.MouseDown
    ' Resizing works only in the sizable screen mode. The press point becomes the origin for
    ' MouseMove, and m_iStretchHeight starts from imgStretchC's height to track the height change.
    If SCREEN_SIZE_SIZABLE <> UI.iScreenSize Then Exit Sub
    If e.Button = Windows.Forms.MouseButtons.Left Then
      m_iSizeOffset_X = e.X
      m_iSizeOffset_Y = e.Y
      m_iStretchHeight = imgStretchC.Height
      m_bAppResizing = True
      ' The grips stay shown: under Mono a hidden grip gets no MouseMove or MouseUp, and the
      ' drag would never end.
      ' A half-transparent frmSizing previews the new size; the form itself is resized only on
      ' release. The preview height includes STATUSWINDOW_HEIGHT, which is taken off again before
      ' formObjects.
      If fSizing Is Nothing Then
        fSizing = New frmSizing
        With fSizing
          .StartPosition = FormStartPosition.Manual
          .Location = Me.Location
          .Size = New System.Drawing.Size(Me.Size.Width, Me.Size.Height + STATUSWINDOW_HEIGHT)
          .Opacity = 0.5
          .Show()
        End With
      End If
    End If
  End Sub
  Private Sub pnlSizeChange_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlSizeChange.MouseMove, pnlSizeChangeWidth.MouseMove, pnlSizeChangeHeight.MouseMove
    ' e.X and e.Y are relative to the grip, and the grip moves by the same change, so each event
    ' applies the step since the last one. The corner grip changes both size dimensions; the
    ' others change one each.
    If e.Button = Windows.Forms.MouseButtons.Left And m_bAppResizing = True Then
      Dim aPanel As Panel = sender
      If aPanel Is pnlSizeChange Or aPanel Is pnlSizeChangeWidth Then
        Dim iWidthChange As Integer = e.X - m_iSizeOffset_X
        ' Width must stay between 1024 and the screen width. Example: a 1100-wide preview with a
        ' step of -100 would become 1000, so the step is refused and the grip stays.
        If iWidthChange <> 0 And fSizing.Width + iWidthChange >= 1024 Then
          If fSizing.Width + iWidthChange <= UI.CurrentScreenBounds.Width Then
            fSizing.Width = fSizing.Width + iWidthChange
            aPanel.Left = aPanel.Left + iWidthChange
          End If
        End If
      End If
      If aPanel Is pnlSizeChange Or aPanel Is pnlSizeChangeHeight Then
        Dim iHeightChange As Integer = e.Y - m_iSizeOffset_Y
        ' The height step is taken only if m_iStretchHeight stays at least 1 and the preview fits
        ' the screen height.
        If iHeightChange <> 0 And m_iStretchHeight + iHeightChange >= 1 Then
          If fSizing.Height + iHeightChange <= UI.CurrentScreenBounds.Height Then
            m_iStretchHeight = m_iStretchHeight + iHeightChange
            fSizing.Height = fSizing.Height + iHeightChange
            aPanel.Top = aPanel.Top + iHeightChange
          End If
        End If
      End If

    End If
  End Sub
  Private Sub pnlSizeChange_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlSizeChange.MouseUp, pnlSizeChangeWidth.MouseUp, pnlSizeChangeHeight.MouseUp
    If e.Button = Windows.Forms.MouseButtons.Left And m_bAppResizing = True Then
      ' formObjects lays the form out at the preview size minus STATUSWINDOW_HEIGHT, which
      ' MouseDown added to the preview. The preview is then closed and released, so the next drag
      ' creates a new one. UI.iAppHeight and iAppWidth are stored again after the layout to hold
      ' the new size, and bAppInfoChanged is set.
      UI.iAppHeight = Me.Height
      UI.iAppWidth = Me.Width
      Call formObjects(fSizing.Width, fSizing.Height - STATUSWINDOW_HEIGHT)
      fSizing.Close()
      fSizing.Dispose()
      fSizing = Nothing
      UI.iAppHeight = Me.Height
      UI.iAppWidth = Me.Width
      UI.bAppInfoChanged = True
      m_bAppResizing = False
    End If
  End Sub

End Class
