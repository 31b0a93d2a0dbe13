' Drives the timer-based and tree-based parts of the form. A duration timer adds to the current
' session's running time. Three scroll timers each step a group or quiz count by one in the
' direction stored in their Tag. The TEM4 and TEM8 routines block their caller in a
' message-pumping loop until their timer's tick handler sets an expiry flag. The media-source tree
' keeps parent, folder and item check marks in step, using m_bRecursionDenied to swallow the
' AfterCheck events its own changes raise. The interpreter tree sets student roles and booth
' calls, and a mouse-down handler builds the activity dropdown from the cActivitySelected flags.
#Region "Imports"

Imports Scripting
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Sanako.ActivationTool
Imports Sanako.Languages
Imports Sanako.Licensing
Imports Sanako.Shared

#End Region

Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

    Private Sub timerDuration_Tick(eventSender As System.Object, _
                                   eventArgs As System.EventArgs) _
            Handles timerDuration.Tick

        ' No duration is added while the infinity progress bar is showing, so that time is not
        ' counted in the session.
        If UI.bInfinityProgressbarVisible Then Exit Sub

        'Update duration
        UI.cSessions(CStr(m_ID)).AddDuration()
        ' The session and its status bar are both looked up by CStr(m_ID). The bar shows the
        ' session's Duration as it stands after AddDuration, so the two keys must stay the same.
        UI.cStatusBars(CStr(m_ID)).DurationText = UI.cSessions(CStr(m_ID)).Duration
    End Sub
    
    ''' <summary>
    ''' Each tick applies one step while the timer runs. A Tag of 2 shrinks the group size by one.
    ''' Any other Tag grows it by one, including an empty Tag, because Val of an empty value gives
    ''' 0.
    ''' </summary>
    Private Sub timerGroupScroll_Tick(eventSender As System.Object, _
                                      eventArgs As System.EventArgs) _
            Handles timerGroupScroll.Tick

        'Put here the size of click
        Dim lSizeOfClicck As Integer

        'Check the side of change
        If Val(timerGroupScroll.Tag) = 2 Then
            lSizeOfClicck = -1

            ' Both branches make the same call and differ only in the sign of the step.
            UpdateGroupSize(lSizeOfClicck)
        Else
            lSizeOfClicck = 1

            UpdateGroupSize(lSizeOfClicck)
        End If

    End Sub

    ''' <summary>
    ''' Same step rule as timerGroupScroll, but the step goes to UpdateGroupSizeAP.
    ''' </summary>
    Private Sub timerGroupScrollAP_Tick(eventSender As System.Object, _
                                        eventArgs As System.EventArgs) _
            Handles timerGroupScrollAP.Tick

        'Put here the size of click
        Dim lSizeOfClicck As Integer

        'Check the side of change
        If Val(timerGroupScrollAP.Tag) = 2 Then
            lSizeOfClicck = -1

            UpdateGroupSizeAP(lSizeOfClicck)
        Else
            lSizeOfClicck = 1

            UpdateGroupSizeAP(lSizeOfClicck)
        End If

    End Sub

    ''' <summary>
    ''' Same step rule, applied to the quiz count: a Tag of 2 gives -1 per tick, and anything else
    ''' gives +1.
    ''' </summary>
    Private Sub timerQuizScroll_Tick(eventSender As System.Object, _
                                     eventArgs As System.EventArgs) _
            Handles timerQuizScroll.Tick

        'Put here the size of click
        Dim lSizeOfClicck As Integer

        'Check the side of change
        If Val(timerQuizScroll.Tag) = 2 Then
            lSizeOfClicck = -1

            UpdateQuizCount(lSizeOfClicck)
        Else
            lSizeOfClicck = 1

            UpdateQuizCount(lSizeOfClicck)
        End If

    End Sub

    ''' <summary>
    ''' Called on each timerTEM4 tick. It refreshes the section name, then marks the timer expired
    ''' once the elapsed tick count reaches the limit. Because the test is &gt;=, a limit of 0 or
    ''' less expires on the first tick. The flag is what ends the wait loop in
    ''' setStudentActionTimer.
    ''' </summary>
    Private Sub checkStudentRecAction()

        showTEM4SectionName(True)

        If m_lTEM4Duration >= m_lTEM4TimerSec Then
            m_bTEM4TimerExpired = True
        End If

    End Sub

    ''' <summary>
    ''' The TEM8 counterpart counts down instead of up. It expires when the remaining count reaches
    ''' 0 or below. With durationSec = 3 the ticks leave 2, 1 and 0, so the third tick sets the
    ''' flag.
    ''' </summary>
    Private Sub checkStudentRecAction_TEM8()

        showTEM8SectionName(True)

        If m_lTEM8Duration <= 0 Then
            m_bTEM8TimerExpired = True
        End If

    End Sub

    ''' <summary>
    ''' Blocks the caller until timerTEM4 has ticked durationSec times, with the activity buttons in
    ''' their running state. With durationSec = 5, ticks raise m_lTEM4Duration to 1 through 5, and
    ''' the fifth tick sets m_bTEM4TimerExpired. The parameter is ByRef but is only read.
    ''' </summary>
    Private Sub setStudentActionTimer(ByRef durationSec As Integer)

        ' The limit and the counter must be set before the timer is enabled, or the first tick
        ' would compare against stale values.
        m_lTEM4TimerSec = durationSec
        m_lTEM4Duration = 0

        frmDigiLab.EnableMainButtons(False, False, False, False, False)

        'Start action progress
        UpdateAPButtons(7)
        UpdateActivityButton(picAPStart, 3, False)

        ' The flag is cleared before the loop starts; a flag left True from an earlier run would
        ' skip the wait entirely.
        m_bTEM4TimerExpired = False
        timerTEM4.Enabled = True
        ' Tick events only run because Application.DoEvents pumps messages here; without it the
        ' flag would never change and the loop would never end. Other UI events can also run
        ' during the wait. Sleep(10) keeps the loop from spinning the processor between pumps.
        Do While m_bTEM4TimerExpired = False
            Application.DoEvents()
            Sleep(10)
        Loop

        ' The main buttons are disabled again on exit, so they stay off after the wait as well as
        ' during it.
        frmDigiLab.EnableMainButtons(False, False, False, False, False)

        'End action progress
        DisableAPButtons(True)
        UpdateActivityButton(Me.picAPStart, 0, False)

        ' The counter is reset to 0 before the timer is stopped, so a tick still queued at this
        ' point starts from zero instead of the old total.
        m_lTEM4Duration = 0
        timerTEM4.Enabled = False

    End Sub

    ''' <summary>
    ''' Same blocking pattern as setStudentActionTimer, except that m_lTEM8Duration starts at
    ''' durationSec and holds the ticks remaining. Both the limit and the remaining count are set
    ''' from the parameter.
    ''' </summary>
    Private Sub setStudentActionTimer_TEM8(ByRef durationSec As Integer)

        m_lTEM8TimerSec = durationSec
        m_lTEM8Duration = durationSec

        frmDigiLab.EnableMainButtons(False, False, False, False, False)

        'Start action progress
        UpdateAPButtons(7)
        UpdateActivityButton(Me.picAPStart, 3, False)

        m_bTEM8TimerExpired = False
        timerTEM8.Enabled = True
        ' Relies on DoEvents for timerTEM8 ticks, just as the TEM4 loop does.
        Do While m_bTEM8TimerExpired = False
            Application.DoEvents()
            Sleep(10)
        Loop

        frmDigiLab.EnableMainButtons(False, False, False, False, False)

        'End action progress
        DisableAPButtons(True)
        UpdateActivityButton(Me.picAPStart, 0, False)

        ' Clearing the remaining count leaves the next call free to set it again from its own
        ' durationSec.
        m_lTEM8Duration = 0

        timerTEM8.Enabled = False

    End Sub

    ''' <summary>
    ''' Each tick adds one elapsed tick before the check, so the count that is compared already
    ''' includes the current tick.
    ''' </summary>
    Private Sub timerTEM4_Tick(eventSender As System.Object, _
                               eventArgs As System.EventArgs) _
            Handles timerTEM4.Tick

        m_lTEM4Duration = m_lTEM4Duration + 1
        checkStudentRecAction()

    End Sub

    Private Sub timerTEM8_Tick(eventSender As System.Object, _
                               eventArgs As System.EventArgs) _
            Handles timerTEM8.Tick

        ' Each tick removes one remaining tick, and checkStudentRecAction_TEM8 then tests for
        ' zero.
        m_lTEM8Duration = m_lTEM8Duration - 1
        checkStudentRecAction_TEM8()

    End Sub

    Private Sub trvMSU_AfterCollapse(eventSender As System.Object, _
                                     eventArgs As System.Windows.Forms.TreeViewEventArgs) _
            Handles trvMSU.AfterCollapse

        Dim node As TreeNode = eventArgs.Node
        ' Collapsing and expanding trvMSU both go through dirMSU and differ only in the third
        ' argument, False here.
        dirMSU(trvMSU, node, False, True)

    End Sub

    Private Sub trvMSU_AfterExpand(eventSender As System.Object, _
                                   eventArgs As System.Windows.Forms.TreeViewEventArgs) _
            Handles trvMSU.AfterExpand

        Dim node As TreeNode = eventArgs.Node
        ' The wait cursor is set and DoEvents runs so the cursor is visible before dirMSU starts
        ' filling the node. BeginUpdate and EndUpdate hold back repainting until the node's
        ' children are in place.
        trvMSU.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        trvMSU.BeginUpdate()
        dirMSU(trvMSU, node, True, True)
        trvMSU.EndUpdate()
        trvMSU.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub trvMSU_NodeClick(eventSender As System.Object, _
                                 eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) _
            Handles trvMSU.NodeMouseClick

        ' A node with a numeric Tag is treated as a file: its text goes to the status bar and
        ' m_lMode becomes 5. Root and folder nodes, and a missing node, clear the label and set
        ' m_lMode to 0.
        Dim selectednode As TreeNode = eventArgs.Node

        If selectednode Is Nothing Then
            UI.ActiveStatusbar.lblFile.Text = ""
            m_lMode = 0
        Else
            If IsNumeric(selectednode.Tag) Then
                'File
                UI.ActiveStatusbar.lblFile.Text = selectednode.Text
                m_lMode = 5
            Else
                'Root or folder
                UI.ActiveStatusbar.lblFile.Text = ""
                m_lMode = 0
            End If
        End If

    End Sub

    Private Sub trvMSUandProgramSources_AfterCollapse(eventSender As System.Object, _
                                                      eventArgs As System.Windows.Forms.TreeViewEventArgs) _
            Handles trvMSUandProgramSources.AfterCollapse

        Dim node As TreeNode = eventArgs.Node

        ' Unlike the expand handler, collapse passes False as the last dirMSU argument. The AoD
        ' list is rebuilt afterwards because the tree contents may have changed.
        dirMSU(trvMSUandProgramSources, node, False, False)
        makeAoDList()

    End Sub

    Private Sub trvMSUandProgramSources_AfterExpand(eventSender As System.Object, _
                                                    eventArgs As System.Windows.Forms.TreeViewEventArgs) _
            Handles trvMSUandProgramSources.AfterExpand

        Dim node As TreeNode = eventArgs.Node
        trvMSUandProgramSources.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        trvMSUandProgramSources.BeginUpdate()
        dirMSU(trvMSUandProgramSources, node, True, True)
        trvMSUandProgramSources.EndUpdate()
        trvMSUandProgramSources.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub trvMSUandProgramSources_MouseMove(eventSender As System.Object, _
                                                  eventArgs As System.Windows.Forms.MouseEventArgs) _
            Handles trvMSUandProgramSources.MouseMove
        ' Refreshes the button highlighting while the pointer moves over the tree.
        SetButtonHilit(trvMSUandProgramSources)
    End Sub

    ''' <summary>
    ''' Handles check changes in the media-source tree. When the code itself changes a node's
    ''' Checked state, it first sets m_bRecursionDenied. The AfterCheck raised by that change then
    ''' only clears the flag and returns. Each flagged change therefore uses up exactly one flag.
    ''' </summary>
    Private Sub trvMSUandProgramSources_AfterCheck(eventSender As System.Object, _
                                                   eventArgs As System.Windows.Forms.TreeViewEventArgs) _
            Handles trvMSUandProgramSources.AfterCheck

        Dim node As TreeNode = eventArgs.Node
        Dim aNode As TreeNode
        Dim sMSfile As String

        If m_bRecursionDenied Then
            m_bRecursionDenied = False
            Exit Sub
        End If

        trvMSUandProgramSources.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        trvMSUandProgramSources.BeginUpdate()

        ' Item actions run only for a node that is not expanded. A checked node with a numeric Tag
        ' is an item, and its Tag picks the source type.
        If Not node.IsExpanded Then
            If node.Checked And IsNumeric(node.Tag) Then
                'An item (file/program/media source) was checked.

                Select Case node.Tag
                    Case 1
                        'file
                        sMSfile = frmDigiLab.GetMediaFileName(UI.sMediaFileOpenPath, False, False, False)
                        ' A Nothing result means no file was picked. The node is unchecked under
                        ' the recursion flag, so the nested AfterCheck is swallowed and
                        ' MediaSource stays unchanged.
                        If sMSfile Is Nothing Then
                            m_bRecursionDenied = True
                            node.Checked = False
                            Exit Select
                        End If

                        modMixer.MediaSource(m_ID) = True

                        ' Remembers the folder of the chosen file for the next open dialog: a file
                        ' at C:\media\a.wav leaves C:\media.
                        UI.sMediaFileOpenPath = Strings.Left(sMSfile, InStrRev(sMSfile, "\") - 1)

                    Case 2
                        'Audio CD
                        modMixer.MediaSource(m_ID) = True

                        ' ShellExecute returns 32 or less on failure. The second player is tried
                        ' only if the first fails, and the error window appears only when both
                        ' fail.
                        If ShellExecute(Me.Handle.ToInt32(), "open", "CDPlayer.exe", Nothing, Nothing, 1) <= 32 Then
                            If ShellExecute(Me.Handle.ToInt32(), "open", "wmPlayer.exe", Nothing, Nothing, 1) <= 32 Then
                                ShowMediaErrorWindow(TRANSLATION.text(10850, ""))
                            End If
                        End If
                End Select
            Else

                'The node has child nodes

                If node.Checked And (Not (node.FirstNode Is Nothing)) Then

                    'Expand the node to view all the items in the MS
                    node.Expand()

                End If

                ' Unchecking an item of type 1 or 2 turns the media source off for this session.
                ' This branch also runs for checked nodes with child nodes, which are expanded
                ' first.
                If Not node.Checked And IsNumeric(node.Tag) Then
                    Select Case node.Tag
                        Case 1, 2
                            modMixer.MediaSource(m_ID) = False
                    End Select
                End If
            End If

        End If

        'If the node represents a folder
        'then check or uncheck all of its items

        If TypeOf node.Tag Is String Then

            ' For a folder, every child follows the folder's state. Item children copy its Checked
            ' value. Subfolder children are always unchecked, and when the folder itself was
            ' unchecked the handler runs again on each subfolder so its own items are cleared too.
            ' The flag is set before each change so the event raised by it does nothing.
            aNode = node.FirstNode
            Do Until aNode Is Nothing
                m_bRecursionDenied = True
                If TypeOf aNode.Tag Is String Then
                    aNode.Checked = False
                    If Not node.Checked Then
                        trvMSUandProgramSources_AfterCheck(trvMSUandProgramSources, _
                                                           New TreeViewEventArgs(aNode))
                    End If
                Else
                    aNode.Checked = node.Checked
                End If
                aNode = aNode.NextNode
            Loop
        End If

        ' Checking any node shows the open-folder image if it is a folder. It then checks every
        ' ancestor up to the root, setting the flag before each one so the events raised by those
        ' changes are ignored.
        If node.Checked Then

            If TypeOf node.Tag Is String Then
                node.ImageKey = "folderOpened"
            End If

            aNode = node.Parent
            Do Until aNode Is Nothing
                m_bRecursionDenied = True
                aNode.Checked = True
                aNode = aNode.Parent
            Loop

        End If

        ' The AoD list is rebuilt after every handled check change. Flagged events exit before
        ' reaching this line.
        makeAoDList()

        trvMSUandProgramSources.EndUpdate()
        trvMSUandProgramSources.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Any click on the tree, not only on the first node, leaves Nodes(0) checked.
    ''' </summary>
    Private Sub trvSTS_Click(eventSender As System.Object, _
                             eventArgs As System.EventArgs) _
            Handles trvSTS.Click

        'Don't remove Remove
        'causes trvSTS_AfterCheck
        trvSTS.Nodes.Item(0).Checked = True

    End Sub

    Private Sub trvSTS_MouseMove(eventSender As System.Object, _
                                 eventArgs As System.Windows.Forms.MouseEventArgs) _
            Handles trvSTS.MouseMove

        ' Refreshes the button highlighting while the pointer moves over the interpreter tree.
        SetButtonHilit(trvSTS)

    End Sub

    ''' <summary>
    ''' The node's Tag is the key into cInterpreters, and a node whose key is missing is ignored.
    ''' Each of the interpreter's two students is handled only if it is in this session (lSessionID
    ''' = m_ID). Checking pairs that student with the interpreter as INTERPRETER and writes the
    ''' interpreter's name to the student's pair label. Unchecking sets lPairID to 99 and the role
    ''' to OBSERVER, writes "Observer", and in STS mode calls smSTSObserver. A nonzero return from
    ''' smSTSObserver shows the DLL error window.
    ''' </summary>
    Private Sub trvSTS_AfterCheck(eventSender As System.Object, _
                                  eventArgs As System.Windows.Forms.TreeViewEventArgs) _
            Handles trvSTS.AfterCheck

        'The interpreters form is being updated
        'Ignore AfterCheck events
        If m_bSTSListUpdating Then Exit Sub

        Dim node As TreeNode = eventArgs.Node

        trvSTS.Cursor = System.Windows.Forms.Cursors.WaitCursor

        If Not KeyExistsInCollection(CStr(node.Tag), cInterpreters, m_lErrCode) Then
            trvSTS.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        'Retrieve the interpreter object using the key
        Dim oInterp As clsProgramSource = cInterpreters.Item(CStr(node.Tag))
        Dim oStudent1 As clsStudent = oInterp.oInterpreterStudent1
        Dim oStudent2 As clsStudent = oInterp.oInterpreterStudent2

        Dim bStudent1 As Boolean = False
        Dim bStudent2 As Boolean = False

        ' 99 marks a student slot that is empty or outside this session. The booth call below
        ' tests for it.
        Dim lStudentID1 As Integer = 99
        Dim lStudentID2 As Integer = 99

        Dim sTempName As String
        Dim shortLabel As System.Windows.Forms.Label

        ' A student in another session is left untouched, and bStudent1 stays False.
        If Not oStudent1 Is Nothing Then
            If oStudent1.lSessionID = m_ID Then
                bStudent1 = True
                lStudentID1 = oStudent1.lStudentID
                If node.Checked Then

                    oStudent1.lPairID = oInterp.lInterpreterID
                    oStudent1.STS_Role = clsStudent.STS_TYPE.INTERPRETER

                    sTempName = oInterp.sName
                    shortLabel = frmDigiLab.lblStudentPair.Item(oStudent1.lStudentID)

                    WriteShortName(sTempName, shortLabel)
                Else
                    oStudent1.lPairID = 99
                    oStudent1.STS_Role = clsStudent.STS_TYPE.OBSERVER

                    sTempName = "Observer"
                    shortLabel = frmDigiLab.lblStudentPair.Item(oStudent1.lStudentID)
                    WriteShortName(sTempName, shortLabel)
                    If bSTSMode Then

                        APPLOG.WriteLine("-> smSTSObserver(" & lStudentID1 & ")")
                        m_lRetVal = smSTSObserver(lStudentID1)
                        If m_lRetVal <> 0 Then
                            frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSTSObserver(" & lStudentID1 & ")" & ERR_CANNOT_CONTINUE, False, "")
                        End If

                    End If
                End If
            End If
        End If

        ' Same handling as for the first student. The second student's ID stays 99 if that slot is
        ' empty or outside the session.
        If Not oStudent2 Is Nothing Then
            If oStudent2.lSessionID = m_ID Then

                bStudent2 = True
                lStudentID2 = oStudent2.lStudentID

                If node.Checked Then
                    oStudent2.lPairID = oInterp.lInterpreterID
                    oStudent2.STS_Role = clsStudent.STS_TYPE.INTERPRETER

                    sTempName = oInterp.sName
                    shortLabel = frmDigiLab.lblStudentPair.Item(oStudent2.lStudentID)
                    WriteShortName(sTempName, shortLabel)
                Else
                    oStudent2.lPairID = 99
                    oStudent2.STS_Role = clsStudent.STS_TYPE.OBSERVER

                    sTempName = "Observer"
                    shortLabel = frmDigiLab.lblStudentPair.Item(oStudent2.lStudentID)
                    WriteShortName(sTempName, shortLabel)
                    If bSTSMode Then

                        APPLOG.WriteLine("-> smSTSObserver(" & lStudentID2 & ")")
                        m_lRetVal = smSTSObserver(lStudentID2)
                        If m_lRetVal <> 0 Then
                            frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSTSObserver(" & lStudentID2 & ")" & ERR_CANNOT_CONTINUE, False, "")
                        End If

                    End If
                End If
            End If
        End If

        'Set the STSBooth status
        If bSTSMode Then
            ' The booth call is made only when the node is checked and at least one student is in
            ' this session. For example, student 1 with ID 4 in the session and no second student
            ' gives smSTSBooth(4, 4, interpreter ID).
            If node.Checked And (bStudent1 Or bStudent2) Then
                ' A single student is sent as both booth members, whichever of the two belongs
                ' to this session.
                If lStudentID2 = 99 Then
                    APPLOG.WriteLine("-> smSTSBooth(" & lStudentID1 & ", " & lStudentID1 & ", " & oInterp.lInterpreterID & ")")
                    m_lRetVal = smSTSBooth(lStudentID1, lStudentID1, oInterp.lInterpreterID)
                ElseIf lStudentID1 = 99 Then
                    APPLOG.WriteLine("-> smSTSBooth(" & lStudentID2 & ", " & lStudentID2 & ", " & oInterp.lInterpreterID & ")")
                    m_lRetVal = smSTSBooth(lStudentID2, lStudentID2, oInterp.lInterpreterID)
                Else
                    APPLOG.WriteLine("-> smSTSBooth(" & lStudentID1 & ", " & lStudentID2 & ", " & oInterp.lInterpreterID & ")")
                    m_lRetVal = smSTSBooth(lStudentID1, lStudentID2, oInterp.lInterpreterID)
                End If
                If m_lRetVal <> 0 Then
                    ' The error text lists both IDs as they stand, so a 99 can appear for the slot
                    ' that was not used.
                    frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSTSBooth(" & lStudentID1 & ", " & lStudentID2 & ", " & _
                                                  oInterp.lInterpreterID & ")" & ERR_CANNOT_CONTINUE, False, "")
                End If
            End If
        End If

        'Show selected interpreters in the groups list

        lNumInterpreters = 0

        ' lNumInterpreters is recounted from scratch over all group members in this session with
        ' the INTERPRETER role. It only increases in STS mode, so outside that mode it stays 0.
        ' The loop reuses oStudent1 as its variable.
        For Each oStudent1 In GROUP.cGroupMembers

            If oStudent1.lSessionID = m_ID And oStudent1.STS_Role = clsStudent.STS_TYPE.INTERPRETER Then
                If bSTSMode Then
                    lNumInterpreters = lNumInterpreters + 1
                End If
            End If

        Next

        ' The STS list is rebuilt after the roles and the count have been updated.
        makeSTSList()

        trvSTS.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds the activity dropdown only when it is not already showing. Each activity index n is
    ''' offered when cActivitySelected(n) is set. The label is sActivityNames(n), or the translated
    ''' text when the name is empty. The item key is the translation ID as a string: index 1 gives
    ''' 11000, index 8 gives 11007, index 9 gives 11009.
    ''' </summary>
    Private Sub txtActivityCombo_MouseDown(eventSender As System.Object, _
                                           eventArgs As System.Windows.Forms.MouseEventArgs) _
            Handles txtActivityCombo.MouseDown

        ' Clicking the combo resets the mode to 0 and releases the select-students button before
        ' the menu opens.
        m_lMode = 0
        Me.ucBtnSelectStudents.ButtonState = False

        If Not m_bActivityMenuVisible Then
            With fActivityMenu
                .CboBoxType = True
                .MenuItemFontSize = 10
                ' The menu is cleared and refilled on every open, so changes to the selection
                ' flags or names appear the next time it opens.
                .ClearMenu()

                ' The menu's direction and mirrored layout follow the UI's right-to-left setting.
                If UI.bRightToLeft Then
                    .RightToLeft = System.Windows.Forms.RightToLeft.Yes
                    .RightToLeftLayout = True
                Else
                    .RightToLeft = System.Windows.Forms.RightToLeft.No
                    .RightToLeftLayout = False
                End If

                If cActivitySelected(1) Then

                    If sActivityNames(1) = "" Then
                        .AddMenuItem(TRANSLATION.text(11000, ""), CStr(11000), False, False, False)
                    Else
                        .AddMenuItem(sActivityNames(1), CStr(11000), False, False, False)
                    End If

                End If

                ' Indexes 2 and 3 are left out in Lab90 mode.
                If Not UI.Lab90 Then
                    If cActivitySelected(2) Then

                        If sActivityNames(2) = "" Then
                            .AddMenuItem(TRANSLATION.text(11001, ""), CStr(11001), False, False, False)
                        Else
                            .AddMenuItem(sActivityNames(2), CStr(11001), False, False, False)
                        End If

                    End If

                    If cActivitySelected(3) Then

                        If sActivityNames(3) = "" Then
                            .AddMenuItem(TRANSLATION.text(11002, ""), CStr(11002), False, False, False)
                        Else
                            .AddMenuItem(sActivityNames(3), CStr(11002), False, False, False)
                        End If

                    End If
                End If

                ' Menu order differs from index order: index 8 is placed between indexes 4 and 5.
                If cActivitySelected(4) Then

                    If sActivityNames(4) = "" Then
                        .AddMenuItem(TRANSLATION.text(11003, ""), CStr(11003), False, False, False)
                    Else
                        .AddMenuItem(sActivityNames(4), CStr(11003), False, False, False)
                    End If
                End If

                If cActivitySelected(8) Then

                    If sActivityNames(8) = "" Then
                        .AddMenuItem(TRANSLATION.text(11007, ""), CStr(11007), False, False, False)
                    Else
                        .AddMenuItem(sActivityNames(8), CStr(11007), False, False, False)
                    End If
                End If

                If cActivitySelected(5) Then

                    If sActivityNames(5) = "" Then
                        .AddMenuItem(TRANSLATION.text(11004, ""), CStr(11004), False, False, False)
                    Else
                        .AddMenuItem(sActivityNames(5), CStr(11004), False, False, False)
                    End If
                End If

                If Not UI.Lab90 Then
                    ' Indexes 6, 7 and 9 need both a non-Lab90 UI and an operating mode other than
                    ' 1 or 5.
                    If Not UI.lOperMode = 1 And Not UI.lOperMode = 5 Then
                        If cActivitySelected(6) Then

                            If sActivityNames(6) = "" Then
                                .AddMenuItem(TRANSLATION.text(11005, ""), CStr(11005), False, False, False)
                            Else
                                .AddMenuItem(sActivityNames(6), CStr(11005), False, False, False)
                            End If

                        End If

                        If cActivitySelected(7) Then

                            If sActivityNames(7) = "" Then
                                .AddMenuItem(TRANSLATION.text(11006, ""), CStr(11006), False, False, False)
                            Else
                                .AddMenuItem(sActivityNames(7), CStr(11006), False, False, False)
                            End If

                        End If

                        If cActivitySelected(9) Then

                            If sActivityNames(9) = "" Then
                                .AddMenuItem(TRANSLATION.text(11009, ""), CStr(11009), False, False, False)
                            Else
                                .AddMenuItem(sActivityNames(9), CStr(11009), False, False, False)
                            End If
                        End If
                    End If
                End If

                If cActivitySelected(10) Then

                    If sActivityNames(10) = "" Then
                        .AddMenuItem(TRANSLATION.text(11010, ""), CStr(11010), False, False, False)
                    Else
                        .AddMenuItem(sActivityNames(10), CStr(11010), False, False, False)
                    End If
                End If

                If Not UI.Lab90 Then
                    If Not UI.lOperMode = 1 And Not UI.lOperMode = 5 Then
                        ' Index 0 uses METHOD_NAME_AP_EXAM as its key and its default label,
                        ' instead of a translation ID.
                        If cActivitySelected(0) Then
                            If sActivityNames(0) = "" Then
                                .AddMenuItem(METHOD_NAME_AP_EXAM, METHOD_NAME_AP_EXAM, False, False, False)
                            Else
                                .AddMenuItem(sActivityNames(0), METHOD_NAME_AP_EXAM, False, False, False)
                            End If
                        End If

                        ' Index 16 is offered only when the default language is Finnish, and it
                        ' always uses a fixed label.
                        If TRANSLATION.DefaultLanguage = Lab_Localization_Language.Finnish Then
                            If cActivitySelected(16) Then
                                .AddMenuItem("YKI Testi", "YKI Testi", False, False, False)
                            End If
                        End If

                        If cActivitySelected(17) Then
                            If sActivityNames(17) = "" Then
                                .AddMenuItem(TRANSLATION.text(11017, ""), CStr(11017), False, False, False)
                            Else
                                .AddMenuItem(sActivityNames(17), CStr(11017), False, False, False)
                            End If

                        End If

                        If cActivitySelected(18) Then
                            If sActivityNames(18) = "" Then
                                .AddMenuItem(TRANSLATION.text(11018, ""), CStr(11018), False, False, False)
                            Else
                                .AddMenuItem(sActivityNames(18), CStr(11018), False, False, False)
                            End If

                        End If

                    End If

                    ' Index 15 depends only on Lab90 being off, not on the operating mode.
                    If cActivitySelected(15) Then
                        If sActivityNames(15) = "" Then
                            .AddMenuItem(TRANSLATION.text(11015, ""), CStr(11015), False, False, False)
                        Else
                            .AddMenuItem(sActivityNames(15), CStr(11015), False, False, False)
                        End If

                    End If

                    ' Index 11 needs MSU to exist and either a license with an operating mode
                    ' other than 1 or 5, or operating mode 0. So mode 0 shows it even without a
                    ' license.
                    If (modLicense.hasLicense And Not UI.lOperMode = 1 And Not UI.lOperMode = 5) Or (UI.lOperMode = 0) Then

                        If MSU.Exists Then
                            If cActivitySelected(11) Then

                                If sActivityNames(11) = "" Then
                                    .AddMenuItem(TRANSLATION.text(11011, ""), CStr(11011), False, False, False)
                                Else
                                    .AddMenuItem(sActivityNames(11), CStr(11011), False, False, False)
                                End If

                            End If
                        End If

                    End If

                    If cActivitySelected(12) Then

                        If sActivityNames(12) = "" Then
                            .AddMenuItem(TRANSLATION.text(11012, ""), CStr(11012), False, False, False)
                        Else
                            .AddMenuItem(sActivityNames(12), CStr(11012), False, False, False)
                        End If

                    End If

                    ' Indexes 13 and 14 appear only in STS mode and only when exactly one session
                    ' exists.
                    If bSTSMode Then
                        If UI.cSessions.Count = 1 Then
                            If cActivitySelected(13) Then

                                If sActivityNames(13) = "" Then
                                    .AddMenuItem(TRANSLATION.text(11013, ""), CStr(11013), False, False, False)
                                Else
                                    .AddMenuItem(sActivityNames(13), CStr(11013), False, False, False)
                                End If
                            End If

                            If cActivitySelected(14) Then

                                If sActivityNames(14) = "" Then
                                    .AddMenuItem(TRANSLATION.text(11014, ""), CStr(11014), False, False, False)
                                Else
                                    .AddMenuItem(sActivityNames(14), CStr(11014), False, False, False)
                                End If
                            End If
                        End If
                    End If

                End If

            End With

            ' The menu opens below the combo. x is the sum of the Left values of the form, the
            ' combo's parent and the combo. y is the form's Top plus the parent's Top plus the
            ' combo's height plus 18: Top 100, parent Top 50 and height 20 give 188. The combo's
            ' own Top is not part of y.
            If fActivityMenu.MenuItems.Count > 0 Then

                fActivityMenu.DisplayMenuItems(txtActivityCombo, Me.Left + txtActivityCombo.Parent.Left + txtActivityCombo.Left, _
                                  Me.Top + txtActivityCombo.Parent.Top + txtActivityCombo.Height + 18, txtActivityCombo.Width, txtActivityCombo.Height)

                ' Marking the menu visible keeps the next mouse-down from rebuilding it while it
                ' is open. The dropdown arrow switches to the imgDD(2) image.
                m_bActivityMenuVisible = True

                picActivityDD.Image = frmDigiLab.imgDD.Item(2).Image
            Else
                ' With no activities offered, the combo and its arrow are disabled and show "No
                ' activities".
                txtActivityCombo.Text = "No activities"
                txtActivityCombo.Enabled = False
                picActivityDD.Enabled = False
            End If

        End If

    End Sub

End Class
