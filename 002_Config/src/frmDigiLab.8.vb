' Starts the external system manager for the configured operating mode, finds workstations, and
' lays out each group member's icon controls on the classroom picture box. It also drives the main
' window's hover highlights, status bar and exit prompts. FindWorkStations either calls
' StartSystemManager or, if that has already run, unloads and reloads the student controls, then
' requests the UAP list, enables timerPortDelay and starts the port search. PopUpButton leaves
' search mode and stops the search. Student controls are four control arrays indexed by
' lStudentID: AddStudControls loads them and RemoveStudents unloads them. Shared state lives in
' UI, GROUP, m_Mode, m_lRetVal and m_cLastHilit.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Pridelio
Imports Pridelio.Shared
Imports System.Drawing
Imports System.Drawing.Drawing2D
Partial Friend Class frmDigiLab
	Inherits System.Windows.Forms.Form
	Implements IApplicationSharedAction

    ''' <summary>
    ''' Registers the transport for the current mode, then runs smSetComm, smPowerOn, smStartUp and
    ''' smRemoveSession(0) in that order, with smCreateStudents in between when the group has
    ''' members. Every call is logged first, and each non-zero return code goes to smErrorHandler
    ''' with a text naming the call. UI.bSystemManagerStarted is set at the end, so FindWorkStations
    ''' does not run this again.
    ''' </summary>
    Sub StartSystemManager()

        '--------
        ' Read in Operational Mode from Config file
        UI.lOperMode = UI.lOperModeInConfigFile

        '-----
        ' Operational mode specific setup
        Select Case UI.lOperMode
            ' In this mode the link is the serial port number held in UI.lComNumber.
            Case OPERMODE_AALAB
                APPLOG.WriteLine("-> smSet(" & UI.lComNumber.ToString() & ")")
                m_lRetVal = smSet(UI.lComNumber)
                If (m_lRetVal <> 0) Then smErrorHandler(m_lRetVal, "smSet(" & UI.lComNumber & ")")

            Case OPERMODE_MSU, OPERMODE_MULTI_MSU
                ' A unit is registered only when both address and port are set. Val converts the
                ' port text, so "5000" gives 5000 and non-numeric text gives 0.
                If MSUNew.IpAddress <> Nothing And MSUNew.IpPort <> Nothing Then
                    APPLOG.WriteLine("-> smSetTcpip(" & MSUNew.DeviceID.ToString() & ", " & MSUNew.IpAddress & ", " & Val(MSUNew.IpPort).ToString() & ")")
                    m_lRetVal = smSetTcpip(MSUNew.DeviceID, MSUNew.IpAddress, Val(MSUNew.IpPort))
                    If (m_lRetVal <> 0) Then smErrorHandler(m_lRetVal, "smSetTcpip(" & MSUNew.IpAddress & ", " & Val(MSUNew.IpPort) & ")")
                End If

                'If @Multicomm setup second port
                If UI.lOperMode = OPERMODE_MULTI_MSU Then
                    ' Multi-MSU mode adds up to three more units, MSUNew2 to MSUNew4, each with
                    ' the same check, so at most four endpoints are registered.
                    If MSUNew2.IpAddress <> Nothing And MSUNew2.IpPort <> Nothing Then
                        APPLOG.WriteLine("-> smSetTcpip(" & MSUNew2.DeviceID.ToString() & ", " & MSUNew2.IpAddress & ", " & Val(MSUNew2.IpPort).ToString() & ")")
                        m_lRetVal = smSetTcpip(MSUNew2.DeviceID, MSUNew2.IpAddress, Val(MSUNew2.IpPort))
                        If (m_lRetVal <> 0) Then smErrorHandler(m_lRetVal, "smSetTcpip(" & MSUNew2.IpAddress & ", " & Val(MSUNew2.IpPort) & ")")
                    End If

                    If MSUNew3.IpAddress <> Nothing And MSUNew3.IpPort <> Nothing Then
                        APPLOG.WriteLine("-> smSetTcpip(" & MSUNew3.DeviceID.ToString() & ", " & MSUNew3.IpAddress & ", " & Val(MSUNew3.IpPort).ToString() & ")")
                        m_lRetVal = smSetTcpip(MSUNew3.DeviceID, MSUNew3.IpAddress, Val(MSUNew3.IpPort))
                        If (m_lRetVal <> 0) Then smErrorHandler(m_lRetVal, "smSetTcpip(" & MSUNew3.IpAddress & ", " & Val(MSUNew3.IpPort) & ")")
                    End If

                    If MSUNew4.IpAddress <> Nothing And MSUNew4.IpPort <> Nothing Then
                        APPLOG.WriteLine("-> smSetTcpip(" & MSUNew4.DeviceID.ToString() & ", " & MSUNew4.IpAddress & ", " & Val(MSUNew4.IpPort).ToString() & ")")
                        m_lRetVal = smSetTcpip(MSUNew4.DeviceID, MSUNew4.IpAddress, Val(MSUNew4.IpPort))
                        If (m_lRetVal <> 0) Then smErrorHandler(m_lRetVal, "smSetTcpip(" & MSUNew4.IpAddress & ", " & Val(MSUNew4.IpPort) & ")")
                    End If

                End If

            ' Demo mode registers no transport, but it still reaches smSetComm and the rest of the
            ' startup sequence below.
            Case OPERMODE_DEMO
                Exit Select
        End Select


        '--------
        ' System Manager
        APPLOG.WriteLine("-> smSetComm(" & UI.lOperMode.ToString() & ")")
        m_lRetVal = smSetComm(UI.lOperMode)
        If (m_lRetVal <> 0) Then smErrorHandler(m_lRetVal, "smSetComm(" & UI.lOperMode & ")")

        APPLOG.WriteLine("-> smPowerOn()")
        m_lRetVal = smPowerOn()
        If (m_lRetVal <> 0) Then smErrorHandler(m_lRetVal, "smPowerOn()")

        Dim iCURetryCount As Integer
        ' The retry count comes from the LocalMachine registry value CURetryCount, with 10 as the
        ' fallback argument, and is passed to smStartUp as its second parameter.
        iCURetryCount = clsRegistryHandler.ReadDwordValueFromSettings(clsRegistryHandler.RegistryBranch.LocalMachine, "CURetryCount", 10)

        APPLOG.WriteLine("-> smStartUp(" & (256).ToString() & ", " & iCURetryCount.ToString() & ")")
        m_lRetVal = smStartUp(256, iCURetryCount)
        If (m_lRetVal <> 0) Then smErrorHandler(m_lRetVal, "smStartUp")

        ' Students are created in the system manager only when members were already loaded into
        ' GROUP before startup.
        If GROUP.cGroupMembers.Count > 0 Then
            smCreateStudents()
        End If

        APPLOG.WriteLine("-> smRemoveSession(0)")
        m_lRetVal = smRemoveSession(0)
        If (m_lRetVal <> 0) Then smErrorHandler(m_lRetVal, "smRemoveSession(0)")

        ' FindWorkStations checks this flag to choose between a fresh start and a reset of the
        ' existing controls.
        UI.bSystemManagerStarted = True

    End Sub

	''' <summary>
	''' Builds the bounding box of all students in state 6, with control coordinates scaled by 15,
	''' the same factor AddStudControls divides stored positions by. X comes from the pair label's
	''' left and right edges. Y comes from the icon top and the pair label's bottom. Example: with
	''' the classroom 600 wide, lXmin starts at 9000; a pair label at Left 100 and Width 80 lowers
	''' it to 1500 and raises lXmax to 2700. If no student is in state 6, the minimums stay at the
	''' classroom size.
	''' </summary>
	Private Function GetEdges() As tXY
		
		Dim cStudent As clsStudent
		
		cStudent = New clsStudent
		
		' define top,left coordinates of the square by the
		' the edges of Classroom's workspace
		GetEdges.lXmin = 15 * picClassroom.Width
		GetEdges.lYmin = 15 * picClassroom.Height
		For Each cStudent In GROUP.cGroupMembers
			' get grouped students
			If cStudent.lStudentState = 6 Then
				If GetEdges.lXmin > 15 * lblStudentPair(cStudent.lStudentID).Left Then
					GetEdges.lXmin = 15 * lblStudentPair(cStudent.lStudentID).Left
				End If
				If GetEdges.lYmin > 15 * picStudent(cStudent.lStudentID).Top Then
					GetEdges.lYmin = 15 * picStudent(cStudent.lStudentID).Top
				End If
				If GetEdges.lXmax < 15 * lblStudentPair(cStudent.lStudentID).Left + 15 * lblStudentPair(cStudent.lStudentID).Width Then
					GetEdges.lXmax = 15 * lblStudentPair(cStudent.lStudentID).Left + 15 * lblStudentPair(cStudent.lStudentID).Width
				End If
				If GetEdges.lYmax < 15 * lblStudentPair(cStudent.lStudentID).Top + 15 * lblStudentPair(cStudent.lStudentID).Height Then
					GetEdges.lYmax = 15 * lblStudentPair(cStudent.lStudentID).Top + 15 * lblStudentPair(cStudent.lStudentID).Height
				End If
			End If
		Next cStudent
		
		cStudent = Nothing
		
	End Function

	''' <summary>
	''' Returns True only when the box lies strictly inside the classroom on both axes. Example:
	''' with width 600 the limit is 9000, so a box from 1500 to 2700 passes, but one starting at 0
	''' fails because lXmin must be greater than 0. The ByRef arguments are only read.
	''' </summary>
	Private Function IsMovable(ByRef lXmin As Integer, ByRef lXmax As Integer, ByRef lYmin As Integer, ByRef lYmax As Integer) As Boolean
		
		
		IsMovable = False
		If lXmax < 15 * picClassroom.Width And lXmin > 0 Then
			IsMovable = True
		End If
		
		If IsMovable = True Then
			IsMovable = False
			If lYmax < 15 * picClassroom.Height And lYmin > 0 Then
				IsMovable = True
			End If
		End If
		
	End Function

	''' <summary>
	''' Gives every member back its original session colour and sets its state to 0, which takes it
	''' out of the state 6 that GetEdges collects. The icons are then redrawn once.
	''' </summary>
	Private Sub UngroupStudents()
		
		Dim cStudent As clsStudent
		
		cStudent = New clsStudent
        For Each cStudent In GROUP.cGroupMembers
            cStudent.lSessionColor = cStudent.lSessionColorOrg
            cStudent.lStudentState = 0
        Next cStudent
		RefreshStudentIcons((False))
		cStudent = Nothing
		
	End Sub

    ''' <summary>
    ''' A count of zero loads and redraws nothing.
    ''' </summary>
    Private Sub UpdateClassroom(ByRef lStudCount As Integer)

        If lStudCount > 0 Then
            AddStudControls()
            RefreshStudentIcons((False))
        End If

    End Sub

	''' <summary>
	''' Removes the on-screen controls of every member; the members themselves stay in GROUP. Index
	''' 0 is hidden rather than unloaded, so it stays within picStudent.UBound and AddStudControls
	''' reuses it instead of loading it again.
	''' </summary>
	Private Sub RemoveStudents()
		
		Dim cStudent As clsStudent

		' remove student control array
        For Each cStudent In GROUP.cGroupMembers
            With cStudent
                If .lStudentID = 0 Then
                    picStudent(0).Visible = False
                    lblStudentName(0).Visible = False
                    lblStudentPair(0).Visible = False
                    txtStudentColor(0).Visible = False
                Else
                    picStudent.Unload(CShort(.lStudentID))
                    lblStudentName.Unload(CShort(.lStudentID))
                    lblStudentPair.Unload(CShort(.lStudentID))
                    txtStudentColor.Unload(CShort(.lStudentID))
                End If
                APPLOG.WriteLine("Workstation removed. Port ID: " & cStudent.PortID.ToString())
            End With
        Next cStudent
		cStudent = Nothing

	End Sub

    ''' <summary>
    ''' Treats any index up to picStudent.UBound as loaded. Example: with UBound 3, index 5 returns
    ''' False and index 2 returns True. Only picStudent is checked, because the four arrays are
    ''' loaded together. A True result also clears that icon's Tag.
    ''' </summary>
    Private Function IsStudControlsLoaded(ByRef lIndex As Integer) As Boolean
        ' to avoid multiple error in debug mode,
        ' check to see if the icons has been
        ' loaded

        IsStudControlsLoaded = False

        If lIndex > picStudent.UBound() Then
            ' if not loaded do nothing
            Exit Function
        Else
            ' if already loaded,
            ' set .Tag = nothing
            picStudent(CShort(lIndex)).Tag = Nothing
            IsStudControlsLoaded = True
        End If


    End Function

    ''' <summary>
    ''' For each member, loads the four controls at index lStudentID if needed, then places them
    ''' from the stored position. An exception is logged with its message and stack, and it ends the
    ''' loop, so the members after the failing one are not laid out.
    ''' </summary>
    Private Sub AddStudControls()

        Dim cStudent As clsStudent

        cStudent = New clsStudent

        Try
            APPLOG.WriteLine("Adding student controls  Students count: " & GROUP.cGroupMembers.Count.ToString() & "  Student icons count: " & picStudent.Count().ToString())
            ' generate new student conrol array
            For Each cStudent In GROUP.cGroupMembers
                With cStudent

                    ' if student controls already loaded 
                    ' nothing is done
                    If Not IsStudControlsLoaded(.lStudentID) Then
                        ' load new student control index
                        picStudent.Load(CShort(.lStudentID))
                        lblStudentName.Load(CShort(.lStudentID))
                        lblStudentPair.Load(CShort(.lStudentID))
                        txtStudentColor.Load(CShort(.lStudentID))
                    End If

                End With

                ' student icons
                With picStudent.Item(cStudent.lStudentID)
                    ' get position from class
                    .Left = cStudent.lPosLeft / 15
                    ' Stored positions are divided by 15 to get control coordinates, the inverse
                    ' of the scaling used in GetEdges.
                    .Top = cStudent.lPosTop / 15
                    .Width = DEFAULT_STUDENTPIC_WIDTH / 15
                    .Height = DEFAULT_STUDENTPIC_HEIGHT / 15
                    .BackColor = picClassroom.BackColor
                    .Cursor = m_MoveCursor
                    .Visible = True
                    .BringToFront()
                End With

                ' student names
                With lblStudentName.Item(cStudent.lStudentID)
                    .Width = DEFAULT_STUDENTNAME_LABEL_WIDTH / 15
                    ' Centres the wider name label under the icon. Half the width difference is
                    ' (label width − icon width) \ 30, and the label moves 2 further left.
                    ' Example: widths of 1500 and 600 give 900 \ 30 = 30, so the label starts 32
                    ' left of the icon.
                    .Left = picStudent(cStudent.lStudentID).Left - (DEFAULT_STUDENTNAME_LABEL_WIDTH - DEFAULT_STUDENTPIC_WIDTH) \ 30 - 2
                    .Top = picStudent(cStudent.lStudentID).Top + picStudent(cStudent.lStudentID).Height
                    ' Names are drawn in black and pair names in grey RGB(80,80,80), which keeps
                    ' the two lines apart.
                    .ForeColor = ColorTranslator.FromOle(RGB(0, 0, 0))
                    .Cursor = m_MoveCursor
                    .Visible = True
                    .BringToFront()
                    ' smaller icons (lower resolution)
                    If BIG_ICONS Then
                        ' BIG_ICONS selects font size 11 and height 17; otherwise 8 and 13. The
                        ' pair label below repeats the same choice.
                        .Font = New Font(.Font.FontFamily, 11)
                        .Height = 17
                    Else
                        .Font = New Font(.Font.FontFamily, 8)
                        .Height = 13
                    End If
                End With

                ' student pair name
                With lblStudentPair.Item(cStudent.lStudentID)
                    .Width = DEFAULT_STUDENTNAME_LABEL_WIDTH / 15
                    .Left = lblStudentName.Item(cStudent.lStudentID).Left
                    ' The pair label sits under the name label, so its Top depends on the name
                    ' label height set just above. This is why the name label must be sized first.
                    .Top = picStudent(cStudent.lStudentID).Top + picStudent(cStudent.lStudentID).Height + lblStudentName.Item(cStudent.lStudentID).Height
                    .ForeColor = ColorTranslator.FromOle(RGB(80, 80, 80))
                    .Cursor = m_MoveCursor
                    .Visible = True
                    .BringToFront()
                    ' smaller icons (lower resolution)
                    If BIG_ICONS Then
                        .Font = New Font(.Font.FontFamily, 11)
                        .Height = 17
                    Else
                        .Font = New Font(.Font.FontFamily, 8)
                        .Height = 13
                    End If
                End With

                ' set color of the student's screen
                With txtStudentColor.Item(cStudent.lStudentID)
                    If BIG_ICONS Then
                        ' The colour box is placed inside the icon using the icon position already
                        ' set. Large icons get offsets 17.33 and 34 with a 19×19 box; small ones
                        ' get 12 and 24 with a 15×14 box.
                        .Left = picStudent.Item(cStudent.lStudentID).Left + 17.333333333333332
                        .Top = picStudent.Item(cStudent.lStudentID).Top + 34
                        .Height = 19
                        .Width = 19
                    Else
                        .Left = picStudent.Item(cStudent.lStudentID).Left + 12
                        .Top = picStudent.Item(cStudent.lStudentID).Top + 24
                        .Height = 15
                        .Width = 14
                    End If
                    .Cursor = m_MoveCursor
                    .Visible = True
                    .BringToFront()
                End With

            Next cStudent
            APPLOG.WriteLine("Adding student controls END  Students count: " & GROUP.cGroupMembers.Count.ToString() & "  Student icons count: " & picStudent.Count().ToString())
        Catch ex As Exception
            APPLOG.WriteLine("AddStudControls exception:  " & ex.Message)
            APPLOG.WriteLine("                stack:      " & ex.StackTrace)
        End Try

        cStudent = Nothing

    End Sub

	''' <summary>
	''' Shows the highlighted image (index 1) of the hovered title-bar button and its status text.
	''' The call is ignored when that same control is already highlighted, or when the menu window
	''' is open. The control is stored in m_cLastHilit, so repeated hover events for it do nothing
	''' until UnhilitMainButtons clears it.
	''' </summary>
	Function SetMainButtonHilit(ByRef cHilitControl As Control) As Boolean
		
		' do nothing if we just left a picturebox ...
		If Not m_cLastHilit Is Nothing AndAlso m_cLastHilit.Name = cHilitControl.Name Then
			
			' else if we just left a label ...
		ElseIf UI.bMenuWindowVisible Then 
			' don't react to anything while menu window is visible
			
		Else
			' restore normal state for previously hilited buttons
			UnhilitMainButtons
			
			' hilite actual button we just entered ...
			
			Select Case cHilitControl.Name
				
				
				Case "picHelp"
					If cHilitControl.Enabled Then
						SetStatusBarText("Access online help")
						' The help button shows its highlight through BackgroundImage; the other
						' buttons use Image.
						picHelp.BackgroundImage = imgHLP(CShort(1)).Image
					End If
					
				Case "picMinimize"
					If cHilitControl.Enabled Then
						SetStatusBarText("Minimize")
						picMinimize.Image = imgMin(CShort(1)).Image
					End If
					
				Case "picMaximize"
					If cHilitControl.Enabled Then
						' The image and tooltip depend on UI.bAppMaximized, so the same button
						' offers Restore or Maximize.
						If (UI.bAppMaximized) Then
							picMaximize.Image = CType(resources.GetObject("imgRestoreHilit"), Image)
							ToolTip1.SetToolTip(picMaximize, "Restore")
							SetStatusBarText("Restore to original size and location")
						Else 
							picMaximize.Image = CType(resources.GetObject("imgMaximizeHilit"), Image)
							ToolTip1.SetToolTip(picMaximize, "Maximize")
							SetStatusBarText("Maximize")
						End If
					End If
					
				Case "picClose"
					If cHilitControl.Enabled Then
						SetStatusBarText("Close")
						picClose.Image = imgClose(CShort(1)).Image
					End If

                Case "imgMainMenuPic"
                    If cHilitControl.Enabled Then
                        SetStatusBarText("Click here to open Menu")
                        imgMainMenuPic.Image = imgMainMenu(CShort(1)).Image
                    End If
			End Select
			
			' keep track which control
			' is hilited
			m_cLastHilit = cHilitControl
		End If

	End Function
	
	''' <summary>
	''' Puts every enabled button back to its normal image (index 0); disabled buttons are left as
	''' they are. It clears m_cLastHilit, so the next SetMainButtonHilit reacts even to the same
	''' control.
	''' </summary>
	Sub UnhilitMainButtons()
		' remove hilight from any hilited button
		
		
		If picHelp.Enabled Then
			picHelp.BackgroundImage = imgHLP(CShort(0)).Image
		End If
		
		If picMinimize.Enabled Then
			picMinimize.Image = imgMin(CShort(0)).Image
		End If
		
		If picMaximize.Enabled Then
            If (UI.bAppMaximized) Then
                picMaximize.Image = CType(resources.GetObject("imgRestore"), Image)
            ' This status text is replaced by the SetStatusBarText(Nothing) at the end of the
            ' method.
            SetStatusBarText("Restore")
        Else
            picMaximize.Image = CType(resources.GetObject("imgMaximize"), Image)
            SetStatusBarText("Maximize")
        End If
		End If
		
		If picClose.Enabled Then
			picClose.Image = imgClose(CShort(0)).Image
		End If

        If imgMainMenuPic.Enabled Then
            imgMainMenuPic.Image = imgMainMenu(CShort(0)).Image
        End If
        ' The status bar is emptied after all buttons are reset, overriding any text set above.
        SetStatusBarText(Nothing)
        m_cLastHilit = Nothing

    End Sub

    ''' <summary>
    ''' Runs three checks in order: an empty group, duplicate UAP port numbers, then unsaved
    ''' changes. The first two prompts end the program only on Yes and otherwise return.
    ''' </summary>
    Private Sub CloseProgram()

        Dim iReply As MsgBoxResult

        'If there are no students, just propose to close program
        If GROUP.cGroupMembers.Count = 0 Then
            iReply = MsgBox("No UAPs found !" & vbNewLine & "Exit without saving?", _
                            MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Information, _
                            "Lab 100 Configuration")
            If iReply = MsgBoxResult.Yes Then
                EndProgram()
            Else
                Exit Sub
            End If
        End If

        If IsDuplicatePortNumbers() Then
            iReply = MsgBox("There are duplicate UAP Port numbers!" & vbNewLine & vbNewLine & "Exit without saving?", _
                            MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Information, _
                            "Lab 100 Configuration")
            If iReply = MsgBoxResult.Yes Then
                EndProgram()
            Else
                Exit Sub
            End If
        End If

        ' Any one of these five flags counts as an unsaved change.
        If (Not UI.bUAPPortsSaved) Or (UI.bProgramSourcesChanged) Or (UI.bPropertiesChanged) Or (UI.bVideoSourcesChanged) Or (UI.bAppInfoChanged) Then

            ' remind the user if the ports were not been saved
            ' do not unload the app, go back to see what s/he
            ' would like to do with the changes
            iReply = MsgBox("Changes hasn't been saved!" & vbNewLine & vbNewLine & "Save before exiting?", _
                            MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Information, _
                            "Lab 100 Configuration")
            If iReply = MsgBoxResult.Yes Then
                ' A failed save keeps the program open so the user can deal with the changes.
                If Not SaveConfigFileItems() Then
                    Exit Sub
                End If
            End If

            If iReply = MsgBoxResult.No Then
                EndProgram()
            End If

            ' Cancel returns without closing; a Yes followed by a successful save falls through to
            ' EndProgram below.
            If iReply = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        ' Reached when no check above returned early.
        EndProgram()

    End Sub

	''' <summary>
	''' Copies each member's ID and video connection ID into cStudentVideoSources, growing the array
	''' by one per member. Example: three members fill indexes 0 to 2. An empty group still leaves
	''' the single element made by ReDim(0).
	''' </summary>
	Private Sub StoreStudentVideoSources()
		
		Dim cStudent As clsStudent
		Dim iIndex As Short = 0
		
        ReDim cStudentVideoSources(0)
        For Each cStudent In GROUP.cGroupMembers
            ReDim Preserve cStudentVideoSources(iIndex)
            With cStudentVideoSources(iIndex)
                .id = cStudent.lStudentID
                .vidconnid = cStudent.lVideoConnectionID
            End With
            iIndex += CShort(1)
        Next cStudent

		cStudent = Nothing
		
	End Sub
	
	''' <summary>
	''' Right-aligns the label 17 to the left of the right edge of the bottom-right corner image,
	''' based on the label's current width. Refresh repaints at once, so the text appears before
	''' long work such as FindWorkStations continues.
	''' </summary>
	Sub SetStatusBarText(ByRef sText As String)
		
		lblStatusbar.BringToFront()
		lblStatusbar.Text = sText
		lblStatusbar.Left = imgCornerBtmRight.Left + imgCornerBtmRight.Width - lblStatusbar.Width - 17
		lblStatusbar.Refresh()
		
	End Sub

    Private Sub FindWorkStations(ByRef bAddStuds As Boolean)

        ' entering FindWorkStations mode ...
        APPLOG.WriteLine("Find workstatíons started")

        ' set cursor to hourglass
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim cStudent As clsStudent

        ' tell user, what program is doing
        SetStatusBarText("Finding workstations. Please wait...")

        ' m_Mode 1 marks search mode; PopUpButton sets it back to 0.
        m_Mode = 1
        m_lDeletedCount = 0
        m_lStudentCount = GROUP.cGroupMembers.Count

        ' disable bottom buttons
        EnableConfigButtons((False))
        ' EnableConfigButtons always enables the settings button, so it is disabled again here for
        ' the search.
        ucBtnSettings.Enabled = False

        ' add one new student as last student
        If bAddStuds Then
            ucBtnPorts.Enabled = True
        End If

        ' allows user to move move windows
        System.Windows.Forms.Application.DoEvents()

        ' if there is no Operational Mode in Config file, exit
        If UI.lOperModeInConfigFile = OPERMODE_DEMO Then
            ' Demo mode posts fake workstations and still enables the port-delay timer, so the
            ' demo search ends the same way as a real one.
            If bAddStuds Then
                ' if no demo students yet in classroom, add them
                AddStudDemo()
            End If
            ' or remove them if the user was just trying it out
            ' The port-delay timer ends the demo search as it ends the real one (PopUpButton), also
            ' when no demo workstation was posted to start it.
            timerPortDelay.Enabled = True
        Else
            ' trying to find workstations ...

            ' startup system manager if it's not running yet
            If UI.bSystemManagerStarted Then
                ' When the manager is already running, the controls are unloaded, every member is
                ' marked disconnected, and the controls are loaded again.
                RemoveStudents()

                For Each cStudent In GROUP.cGroupMembers
                    cStudent.bConnected = False
                Next cStudent

                UpdateClassroom(GROUP.cGroupMembers.Count)
            Else
                StartSystemManager()
            End If

            ' start a timer and set PortsDisplay() as callback function to
            ' display port ID as soon step 7 of FindWorkstation is called
            APPLOG.WriteLine("-> smGetUAPList()")
            m_lRetVal = smGetUAPList()
            If (m_lRetVal <> 0) Then smErrorHandler(m_lRetVal, "smGetUAPList()")

            ' The timer is enabled before the search command, so it is already running when the
            ' port search starts.
            timerPortDelay.Enabled = True

            ' after sending step1 look for workstations
            APPLOG.WriteLine("-> smSearchCUPorts(1)")
            ' Argument 1 starts the port search; PopUpButton sends 0 to stop it.
            m_lRetVal = smSearchCUPorts(1)
            If (m_lRetVal <> 0) Then smErrorHandler(m_lRetVal, "smSearchCUPorts(" & 1 & ")")
            m_bWorkStationsSet = True
        End If

        APPLOG.WriteLine("Find workstatíons commands sent")

    End Sub

	''' <summary>
	''' Ends search mode: restores m_Mode and the cursor, releases the four toggle buttons and
	''' re-enables the config buttons, which also clears the status bar. It then sends
	''' smSearchCUPorts(0), in demo mode as well.
	''' </summary>
	Private Sub PopUpButton()
		
		m_Mode = 0
		System.Windows.Forms.Cursor.Current = Cursors.Default
		
		ucBtnPorts.ButtonState = False
		
		ucBtnAudioSources.ButtonState = False
		ucBtnVideoSources.ButtonState = False
		ucBtnVideoConnections.ButtonState = False
		
		EnableConfigButtons((True))
		
		' no more student will be added
		m_lRetVal = smSearchCUPorts(0)
		If (m_lRetVal <> 0) Then smErrorHandler(m_lRetVal, "smSearchCUPorts(" & 0 & ")")
		
	End Sub

    ''' <summary>
    ''' The Static counter keeps its value across calls, so each call posts at most six more
    ''' workstations, up to 63 in total. Example: starting at 60, the call posts 61, 62 and 63, then
    ''' on its fourth pass calls PopUpButton and stops.
    ''' </summary>
    Private Sub AddStudDemo()
        ' used for testing program only

        Static StudentCounter As Integer
        Dim lCounter As Integer

        For lCounter = 0 To 5

            If StudentCounter < 63 Then

                StudentCounter = StudentCounter + 1

                ' send the lParam to the main window procedure inside the DLL
                ' wParamHigh contains the Workstation ID
                ' realtive from 1
                m_lRetVal = PostMessage(hWND_EVENT_RECEIVER, WM_SM_PANEL_TYPE, StudentCounter, 0)
                ' send package about serial number Workstation ID
                ' realtive from 1
                m_lRetVal = PostMessage(hWND_EVENT_RECEIVER, WM_SM_PANEL_VERSION, StudentCounter, 825242466)

                ' finishing adding Workstation
                m_lRetVal = PostMessage(hWND_EVENT_RECEIVER, WM_SM_PANEL_TYPE, 0, 0)
                ' Each workstation's pair of messages is followed by a second pair with wParam 0.
                m_lRetVal = PostMessage(hWND_EVENT_RECEIVER, WM_SM_PANEL_VERSION, 0, 825242466)

                ' The pause and DoEvents let the posted messages be handled before the next
                ' workstation is posted.
                Sleep(300)
                System.Windows.Forms.Application.DoEvents()
            Else
                ' popup Config Button
                PopUpButton()
                Exit For
            End If

        Next

    End Sub

    ''' <summary>
    ''' Enables or disables the bottom buttons together, except the settings button, which is always
    ''' enabled. The status bar is cleared only when enabling.
    ''' </summary>
    Private Sub EnableConfigButtons(ByRef bEnable As Boolean)

        ucbtnAddLicense.Enabled = bEnable
        ucBtnPorts.Enabled = bEnable
        ucBtnAudioSources.Enabled = bEnable
        ucBtnVideoSources.Enabled = bEnable
        ucBtnVideoConnections.Enabled = bEnable
        ucBtnSettings.Enabled = True
        ucBtnSave.Enabled = bEnable
        ucBtnClose.Enabled = bEnable

        If bEnable Then
            SetStatusBarText("")
        End If

        ' Only imgBorderRight is repainted after the button states change.
        imgBorderRight.Refresh()

    End Sub

End Class
