' Loads, saves and reports a .aod file whose lines are paths into the trvMSUandProgramSources
' tree, and handles the form's mode buttons and pairing. Opening a file fills aodList with the
' file's lines and aodTypeList with one type per line. Each line is matched against the tree, and
' the matching node is checked and given a numbered image. Saving and both reports read aodList
' back: index 0 is an empty entry, and the real lines start at 1. The selection buttons switch
' m_lMode between 0, 3 and 4, lock the rest of the UI and unlock it again. MakeMembers runs manual
' pairing over two calls, with a Static variable carrying the saved session state between them.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the chosen file into aodList, resets the root nodes, then walks each line's path to
    ''' check and number its tree node; aodTypeList takes the node's numeric Tag, or 6 if there is
    ''' none.
    ''' </summary>
    Private Sub ucBtnOpenAODFile_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnOpenAODFile.Click
        Dim i As Integer, n As Integer
        Dim node As TreeNode
        Dim arr() As String
        Dim s As String
        Dim ofd As New OpenFileDialog
        Dim bLoaded As Boolean
        Try
            Dim ofdResult As DialogResult
            Dim s_InitialDirectory As String

            If UI.sQuizFolder = Nothing Then
                s_InitialDirectory = getCOMMON_DOC_DIR() & "\Teacher Files\" & Lab100_GUI.Teacher.name & "\Activity Data"
            Else
                s_InitialDirectory = UI.sQuizFolder
            End If

            With ofd
                .Title = TRANSLATION.text(10774, "")
                .FileName = Nothing
                .Filter = TRANSLATION.text(10770, "") & "|*.aod|" & TRANSLATION.text(10516, "") & "|*.*"
                .DefaultExt = "*.aod"
                .ShowReadOnly = False
                .CheckFileExists = True
                .CheckPathExists = True
                .RestoreDirectory = True
                .InitialDirectory = s_InitialDirectory
                ofdResult = .ShowDialog(Me)
            End With

            ' On Cancel the tree is never touched and bLoaded stays False, so the Finally block
            ' keeps both lists as they were.
            If ofdResult = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                trvMSUandProgramSources.Cursor = Cursors.WaitCursor
                trvMSUandProgramSources.BeginUpdate()
                Application.DoEvents()

                'clear selection
                For n = 0 To trvMSUandProgramSources.Nodes.Count - 1
                    ' Only root-level nodes are reset here: collapsed, unchecked, and given the
                    ' "Empty" image when their Tag is numeric.
                    node = trvMSUandProgramSources.Nodes.Item(n)
                    node.Collapse()
                    node.Checked = False
                    If IsNumeric(node.Tag) Then node.ImageKey = "Empty"
                Next n

                ' aodList is replaced by the Split result on the next step, while aodTypeList
                ' keeps its 1000 slots until the Finally block trims it to the number of lines
                ' handled.
                ReDim aodList(999)
                ReDim aodTypeList(999)
                n = 0
                bLoaded = True

                ' The leading CrLf makes element 0 empty, so file lines start at index 1. A limit
                ' of 1000 caps the array at indices 0 to 999. For example, "A" CrLf "B" CrLf
                ' splits to {"", "A", "B", ""}, with UBound 3.
                aodList = Split(vbCrLf & ReadStringFromFile(ofd.FileName), vbCrLf, 1000) 'split contents of file

                APPLOG.WriteLine("-> smAODMaxId(" & UBound(aodList).ToString & ")")
                ' Passes the untrimmed UBound, which includes the trailing empty entry. In the
                ' example above that is 3, which is at most 99, so the width branch below picks 2.
                m_lRetVal = smAODMaxId(UBound(aodList))
                'set max aod id to avoid time consuming search in classes/student/session.cls
                If UBound(aodList) > 99 Then
                    'the first time the width is set no cAOD.collection must be available, otherwise list will be cleared -> gmAODInfo = new array
                    'to save time, the width is set only once
                    If m_lPrevAODWidth <> 3 Then
                        APPLOG.WriteLine("-> smAODWidth(" & m_oSes.lSessionID.ToString & ", 3)")
                        m_lRetVal = smAODWidth(UI.cSessions.Item(CStr(m_ID)).lSessionID, 3) 'set aod id width to 3 (for up to 999 activities per session)
                        m_lPrevAODWidth = 3
                    End If
                Else
                    If m_lPrevAODWidth <> 2 Then
                        APPLOG.WriteLine("-> smAODWidth(" & m_oSes.lSessionID.ToString & ", 2)")
                        m_lRetVal = smAODWidth(UI.cSessions.Item(CStr(m_ID)).lSessionID, 2) 'set aod id width to 2 (for up to 99 activities per session)
                        m_lPrevAODWidth = 2
                    End If
                End If

                ' Stops before the last element, the empty entry after the final CrLf. When the
                ' loop ends, n is the count that the Finally block keeps (3 in the example, giving
                ' indices 0 to 2).
                While n < UBound(aodList)
                    If n > 999 Then
                        Exit While
                    Else
                        ' Type 6 stays in place whenever the path is not fully matched or the
                        ' node's Tag is not numeric; the AOD report leaves such entries out.
                        aodTypeList(n) = 6
                        ' A line such as Root, Sub, Item joined by PathSeparator is looked up as
                        ' "Root" among the root nodes, then "Root\Sub", then "Root\Sub\Item", each
                        ' among the previous node's children.
                        arr = Split(aodList(n), trvMSUandProgramSources.PathSeparator)
                        If UBound(arr) < 0 Then Exit While
                        s = arr(0)
                        node = getNodeByKey(trvMSUandProgramSources.Nodes, s) 'node is root level node
                        ' An unmatched root still uses up its index, so aodList and aodTypeList
                        ' stay aligned with the file's lines.
                        If node Is Nothing Then
                            n = n + 1
                        Else
                            node.Expand()
                            For i = 1 To arr.Length - 1
                                s = s & trvMSUandProgramSources.PathSeparator & arr(i)
                                node = getNodeByFullPath(node.Nodes, s)
                                If node Is Nothing Then Exit For
                                ' A collapsed node is expanded only if it has children; if any
                                ' segment fails, node becomes Nothing and the walk stops.
                                If Not node.IsExpanded And Not node.FirstNode Is Nothing Then
                                    ' m_bRecursionDenied is raised right before each expand or
                                    ' check that this method applies to the tree.
                                    m_bRecursionDenied = True
                                    node.Expand()
                                    trvMSUandProgramSources.Cursor = Cursors.WaitCursor
                                End If
                            Next
                            ' Reached with a node only when every segment matched. The image key
                            ' is offset by 3 from the index, so the line at index 1 gets "k4".
                            If Not node Is Nothing Then
                                m_bRecursionDenied = True
                                node.Checked = True
                                node.ImageKey = "k" & (n + 3).ToString
                                If VB.IsNumeric(node.Tag) Then
                                    aodTypeList(n) = CInt(node.Tag)
                                End If
                            End If
                            n = n + 1
                        End If
                    End If
                End While

                frmDigiLab.SetStatusBarText(TRANSLATION.text(11339, "File saved"), True)
                trvMSUandProgramSources.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' The error is logged and shown, but the Finally block still trims the lists and ends
            ' the tree update.
            WriteExceptionToLog(ex)
            MessageBox.Show(ex.Message)
        Finally
            ofd.Dispose()
            ofd = Nothing
            ' This trims both lists to the n entries the loop handled. The last split element is
            ' dropped, which is the empty entry after the file's final CrLf. When no file was
            ' loaded, both lists stay as they were.
            If bLoaded Then
                ' With n = 0 this gives an upper bound of -1, which is an empty array.
                ReDim Preserve aodList(n - 1)
                ReDim Preserve aodTypeList(n - 1)
            End If
            ' EndUpdate sits in Finally, so the tree resumes drawing after a normal load or a
            ' failed one.
            trvMSUandProgramSources.Cursor = Cursors.Default
            trvMSUandProgramSources.EndUpdate()
        End Try
    End Sub

    Private Sub ucBtnOpenAODFile_MouseMove(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnOpenAODFile.MouseMove
        ' SetButtonHilit is given the hovered button; each MouseMove handler below does the same
        ' for its own button.
        SetButtonHilit(ucBtnOpenAODFile)
    End Sub

    ''' <summary>
    ''' Lists only entries whose type is not 6, numbered by their index in aodList, in a report
    ''' window for this session.
    ''' </summary>
    Private Sub ucBtnReportAODFile_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnReportAODFile.Click
        Dim i As Integer
        Dim n As Integer
        Dim s As String
        ' Starts at 1 because element 0 is the empty entry created when the file was split.
        For n = 1 To UBound(aodList)
            If aodTypeList(n) <> 6 Then 'do not display section
                ' Pads indices 1 to 9 to two digits; for example, 3 becomes "03" and 12 stays
                ' "12".
                If n < 10 Then s = s & "0"
                ' Drops the root segment: with "Root\Sub\Item", InStr finds the separator at 5, so
                ' Mid from 6 gives "Sub\Item".
                i = InStr(aodList(n), trvMSUandProgramSources.PathSeparator) + 1
                s = s & CStr(n) & vbTab & Mid(aodList(n), i) & vbCrLf
            End If
        Next
        ' Only one report window is kept per session key. If one is already open, the text built
        ' above is discarded and nothing new appears.
        If Not KeyExistsInCollection(CStr(m_ID), UI.cReportWindows, m_lErrCode) Then
            fReport = New frmReport
            With fReport
                .MaxNameLength = GetLongestName()
                .TitleCaption = TRANSLATION.text(10772, "")
                .TitleColor = UI.cSessions.Item(CStr(m_ID)).lSessionColor
                .ID = m_ID
                .ReportType = frmReport.REPORT_TYPE.AOD
                ' Underscores in the translated header become line breaks, and a blank line
                ' separates the header from the list.
                .sAODText = Replace(Lab100_GUI.TRANSLATION.text(10775, ""), "_", vbCrLf) & vbCrLf & vbCrLf & s
                .Show(Me)
            End With
            UI.cReportWindows.Add(fReport, CStr(m_ID))
        End If
    End Sub

    Private Sub ucBtnReportAODFile_MouseMove(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnReportAODFile.MouseMove
        SetButtonHilit(ucBtnReportAODFile)
    End Sub

    ''' <summary>
    ''' Lists every entry, including index 0 and type-6 entries, in the same numbered form as the
    ''' AOD report.
    ''' </summary>
    Private Sub ucBtnReportSTS_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnReportSTS.Click
        Dim i As Integer
        Dim n As Integer
        Dim s As String
        For n = 0 To UBound(aodList)
            If n < 10 Then s = s & "0"
            ' For the empty entry at index 0, InStr returns 0, so i is 1 and the line is just "00"
            ' and a tab.
            i = InStr(aodList(n), trvMSUandProgramSources.PathSeparator) + 1
            s = s & CStr(n) & vbTab & Mid(aodList(n), i) & vbCrLf
        Next
        If Not KeyExistsInCollection(CStr(m_ID), UI.cReportWindows, m_lErrCode) Then
            fReport = New frmReport
            With fReport
                .MaxNameLength = GetLongestName()
                .TitleCaption = TRANSLATION.text(11119, "")
                .TitleColor = UI.cSessions.Item(CStr(m_ID)).lSessionColor
                .ID = m_ID
                .ReportType = frmReport.REPORT_TYPE.STS
                .sSTSText = s
                .Show(Me)
            End With
            UI.cReportWindows.Add(fReport, CStr(m_ID))
        End If
    End Sub

    Private Sub ucBtnReportSTS_MouseMove(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnReportSTS.MouseMove
        SetButtonHilit(ucBtnReportSTS)
    End Sub

    ''' <summary>
    ''' Writes aodList back to a chosen .aod file, one line per entry, starting at index 1.
    ''' </summary>
    Private Sub ucBtnSaveAODFile_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnSaveAODFile.Click
        Dim n As Integer
        Dim s As String
        Dim sfd As New SaveFileDialog
        Try
            Dim sfdResult As DialogResult
            Dim s_InitialDirectory As String

            If UI.sQuizFolder = Nothing Then
                s_InitialDirectory = getCOMMON_DOC_DIR() & "\Teacher Files\" & Lab100_GUI.Teacher.name & "\Activity Data"
            Else
                s_InitialDirectory = UI.sQuizFolder
            End If
            With sfd
                .Title = TRANSLATION.text(10773, "")
                .Filter = TRANSLATION.text(10770, "") & "|*.aod|" & TRANSLATION.text(10516, "") & "|*.*"
                .DefaultExt = "*.aod"
                .FileName = Nothing
                .DefaultExt = "*.aod"
                .ValidateNames = True
                .CheckPathExists = True

                .RestoreDirectory = True
                .InitialDirectory = s_InitialDirectory
                sfdResult = .ShowDialog(Me)
            End With

            ' A cancelled dialog or an empty name ends the handler; the dialog is still disposed
            ' in Finally.
            If sfdResult = Windows.Forms.DialogResult.Cancel Or sfd.FileName = Nothing Then
                Exit Sub
            End If

            ' Each entry is followed by CrLf, so the file written has a trailing CrLf. Loading "A"
            ' CrLf "B" CrLf keeps {"", "A", "B"}, and saving that list writes the same text back.
            For n = 1 To UBound(aodList) 'write file
                s = s & aodList(n) & vbCrLf
            Next n
            ' The Boolean result of WriteStringToFile decides between the status-bar message and
            ' the failure box.
            If WriteStringToFile(sfd.FileName, s) Then
                APPLOG.WriteLine("AOD-File saved: " & sfd.FileName)
                frmDigiLab.SetStatusBarText(TRANSLATION.text(11339, "File saved"), True)
            Else
                APPLOG.WriteLine("AOD-File saving failed: " & sfd.FileName)
                MessageBox.Show("File: " & sfd.FileName, "File saving failed")
            End If
        Catch ex As Exception
            WriteExceptionToLog(ex)
            MessageBox.Show(ex.Message)
        Finally
            sfd.Dispose()
            sfd = Nothing
        End Try
    End Sub

    Private Sub ucBtnSaveAODFile_MouseMove(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnSaveAODFile.MouseMove
        SetButtonHilit(ucBtnSaveAODFile)
    End Sub

    Private Sub ucBtnSelectSourceStudent_MouseMove(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnSelectSourceStudent.MouseMove
        SetButtonHilit(ucBtnSelectSourceStudent)
    End Sub

    ''' <summary>
    ''' Toggles student selection mode 3. When on, the main buttons, the tabs and the method
    ''' controls are locked until it is turned off.
    ''' </summary>
    Public Sub ucBtnSelectStudents_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnSelectStudents.Click
        If m_lMode = 3 Then 'turn button off
            ' A call with a Nothing sender refreshes the controls but leaves m_lMode at 3 and the
            ' button pressed.
            If Not eventSender Is Nothing Then
                m_lMode = 0
                ucBtnSelectStudents.ButtonState = False
            End If
            frmDigiLab.UpdateMainButtons()
            frmTab.EnableTabs = True
            UpdateSessionControls()

            If m_bNewSessionStarted Then m_bNewSessionStarted = False
        Else 'turn button on
            m_lMode = 3
            HilightActiveSessionStudents()
            frmDigiLab.EnableMainButtons(False, False, False, False, False)
            frmTab.EnableTabs = False
            DisableMethodControls(True, False)
            ucBtnSessionCall.Enabled = False
            ' DisableMethodControls has just disabled this button too, so it is enabled again to
            ' let the user leave the mode.
            ucBtnSelectStudents.Enabled = True
            If m_bNewSessionStarted Then ucBtnAllStudents.Enabled = True
        End If


        ' Runs in both branches, so the icons are refreshed whether the mode starts or ends.
        RemoveState(1)
        RefreshStudentIcons(-1)
    End Sub

    Private Sub ucBtnSelectStudents_MouseMove(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnSelectStudents.MouseMove
        SetButtonHilit(ucBtnSelectStudents)
    End Sub

    Private Sub ucBtnSessionCall_MouseMove(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnSessionCall.MouseMove
        SetButtonHilit(ucBtnSessionCall)
    End Sub

    ''' <summary>
    ''' Serves two buttons. The caption decides the branch: a match opens the modal method-controls
    ''' dialog, and any other caption opens the session screen menu.
    ''' </summary>
    Private Sub ucBtnAdvanced_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnAdvanced.Click, ucBtnPCControl.Click
        Dim L As Lab100PicButton = CType(eventSender, Lab100PicButton)
        With L
            If .Caption = TRANSLATION.text(10714, "") Then
                fMethodControls = New frmMethodControls
                With fMethodControls
                    .bCalledFromMySetting = False
                    ' The position always uses ucBtnAdvanced's offsets, whichever button raised
                    ' the event.
                    .lLeft = Me.Left + Me.picActivity.Left + Me.ucBtnAdvanced.Left
                    .lTop = Me.Top + Me.picActivity.Top + Me.ucBtnAdvanced.Top
                    .lWidth = txtActivityCombo.Width
                    If UI.bRightToLeft = True Then
                        .RightToLeft = Windows.Forms.RightToLeft.Yes
                        .RightToLeftLayout = True
                        ' Sets the right-to-left direction only on the dialog's direct child
                        ' controls.
                        For Each cntrl As Control In .Controls
                            cntrl.RightToLeft = Windows.Forms.RightToLeft.Yes
                        Next
                    Else
                        .RightToLeft = Windows.Forms.RightToLeft.No
                        .RightToLeftLayout = False
                        For Each cntrl As Control In .Controls
                            cntrl.RightToLeft = Windows.Forms.RightToLeft.No
                        Next
                    End If

                    ' Feedback sound is turned off for activity types 2009 and 2004 and on for all
                    ' others.
                    If m_oSes.ActivityType = 2009 Or m_oSes.ActivityType = 2004 Then
                        .SetFeedbackSoundOnOff(False)
                    Else
                        .SetFeedbackSoundOnOff(True)
                    End If

                    .LoadWindow()
                    ' ShowDialog blocks until the dialog closes, so the dispose and
                    ' UpdateTrackOptions run only after that.
                    .ShowDialog(frmDigiLab)

                End With
                fMethodControls.Dispose()
                fMethodControls = Nothing
                UpdateTrackOptions()
            Else
                ' Closes any open session menu first, so only one is shown at a time.
                If Not IsNothing(scrMenuSession) Then
                    scrMenuSession.Close()
                End If

                scrMenuSession = New frmScreenMenuSession
                frmScreenMenuSession.Session = Me.SessionID
                scrMenuSession.StartPosition = FormStartPosition.Manual
                scrMenuSession.Top = Me.Top + Me.picActivity.Top + Me.ucBtnAdvanced.Top
                scrMenuSession.Left = Me.Left + Me.picActivity.Left + Me.ucBtnAdvanced.Left
                scrMenuSession.Show(Me)

            End If
        End With
    End Sub

    ''' <summary>
    ''' Toggles source-student selection mode 4. It locks the same controls as mode 3 but leaves
    ''' this button enabled so the user can turn the mode off.
    ''' </summary>
    Public Sub ucBtnSelectSourceStudent_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles ucBtnSelectSourceStudent.Click
        If m_lMode = 4 Then
            m_lMode = 0
            ucBtnSelectSourceStudent.ButtonState = False
            frmDigiLab.UpdateMainButtons()
            frmTab.EnableTabs = True
            UpdateSessionControls()
        Else
            m_lMode = 4
            frmDigiLab.EnableMainButtons(False, False, False, False, False)
            frmTab.EnableTabs = False
            DisableMethodControls(True, False)
            ucBtnSelectSourceStudent.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds pairs or groups for the session. With pairing method 2, the grouping runs only on the
    ''' second call, and only if it finds members.
    ''' </summary>
    Private Sub MakeMembers(bMakePairs As Boolean, Optional tem4 As Short = 0)
        ' Static, so the state saved on the first manual-pairing call is still there on the
        ' second.
        Static lSaveSessionState As Integer
        Dim lRet As Integer
        Dim lGroupCnt As Integer
        Dim bHasMembers As Boolean

        bIsTeacherPair = False

        If m_lPairingMethod = 2 Then
            Select Case m_oSes.SessionState
                ' First call: the current state is saved and the session moves to state 4 and mode
                ' 2. The UI is then locked except for the manual pairing buttons.
                Case 0, 2
                    lSaveSessionState = m_oSes.SessionState
                    m_oSes.SessionState = 4
                    RemoveState(1)
                    RefreshStudentIcons(-1)
                    frmDigiLab.currentgroupID = GetNextFreePairNr(CInt(UI.sActiveTab))
                    frmDigiLab.LastPairedStudent = 99
                    m_lMode = 2
                    ShowKeepExistingWindow(bMakePairs)
                    If Not m_bKeepExisting Then
                        MarkSessionMembersNotPaired(m_ID, False)
                        ' Unmarking the members frees their pair numbers, so the next free number
                        ' is looked up again.
                        frmDigiLab.currentgroupID = GetNextFreePairNr(CInt(UI.sActiveTab))
                    End If
                    frmDigiLab.EnableMainButtons(False, False, False, False, False)
                    DisableMethodControls(True, False)
                    frmTab.EnableTabs = True
                    If m_oSes.ActivityType = 2021 Then
                        ucBtnManualAP.Enabled = True
                        ucBtnFixedAP.Enabled = False
                    Else
                        ucBtnFixed.Enabled = False
                        ucBtnRandom.Enabled = False
                        ucBtnManual.Enabled = True
                    End If

                ' Second call: the saved state is restored and the UI unlocked. bHasMembers
                ' becomes True only if the member count is above zero.
                Case 4
                    lGroupCnt = GetSessionMembersCount(CInt(UI.sActiveTab), False)
                    If lGroupCnt > 0 Then bHasMembers = True
                    m_oSes.SessionState = lSaveSessionState
                    frmDigiLab.UpdateMainButtons()
                    frmTab.EnableTabs = True
                    UpdateSessionControls()
            End Select

            ' Reached after the first call, after a second call with no members, and for any other
            ' session state; all of these skip the grouping.
            If Not bHasMembers Then Exit Sub
        Else
            ' Other pairing methods unmark all members and go straight to grouping in a single
            ' call.
            MarkSessionMembersNotPaired(m_ID, False)
            RemoveState(1)
            RefreshStudentIcons(-1)
            frmDigiLab.UpdateMainButtons()
        End If

        SetStatusTexts()

        ' A nonzero tem4 takes the group size from txtGroupSizeAP. Val turns non-numeric text into
        ' 0, so "abc" gives a group size of 0.
        If Not tem4 Then
            m_iGroupSize = CShort(Val(txtGroupSize.Text))
        Else
            m_iGroupSize = CShort(Val(txtGroupSizeAP.Text))
        End If


        If bMakePairs Then
            MakePairs()
        Else
            MakeGroups2()
            ' For manual pairing, the mode returns to 0 once groups are made.
            If m_lPairingMethod = 2 Then m_lMode = 0
        End If

        HilightPair(False, Nothing)
        ' Runs after the pair highlight is cleared, passing smGroupSessionMembers the session's
        ' ID.
        lRet = smGroupSessionMembers(m_oSes.lSessionID)
    End Sub

End Class
