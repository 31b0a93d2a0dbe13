' Handles part of the teacher's session-method form: hover highlights, committing the quiz count,
' the program-source drop-down, the Edit and Mix toggles, pairing buttons and the file-options
' windows for the chosen source. fillSourceCombo builds the source menu by asking
' isAudioSourceUsed whether other sessions already hold a source, and SystemContainsCDDrive
' records the first CD drive in UI.AudioCDDrive for IsCDDriveReady to use later. The Edit and Mix
' handlers share one pattern: flip a session flag, lock or unlock the rest of the GUI, then tell
' the system manager through smSetSessionEdit. All handlers act on the active session m_oSes and
' report system-manager failures through the nonzero m_lRetVal.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form

    Private Sub txtActivityCombo_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtActivityCombo.MouseMove
        SetButtonHilit(txtActivityCombo)
    End Sub


    Private Sub txtCount_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtCount.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode

        ' Enter commits the typed count at once; leaving the box does the same, so the count is
        ' applied whichever way the user finishes.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            UpdateQuizCount(0)
        End If

    End Sub


    Private Sub txtCount_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCount.Leave
        UpdateQuizCount(0)
    End Sub

    ''' <summary>
    ''' Returns True when any session other than the one on the active tab already uses the named
    ''' source. Sessions are scanned by their 1-based position in UI.cSessions and compared with the
    ''' active tab index. With no other sessions, the result is False.
    ''' </summary>
    Private Function isAudioSourceUsed(ByRef sourcename As String) As Boolean
        Dim ses As clsSession
        Dim i As Short
        Dim bCheck As Boolean

        bCheck = False
        ' The active session is skipped so that its own current source is not counted as taken by
        ' someone else.
        For i = 1 To UI.cSessions.Count
            If i <> UI.sActiveTab Then
                ses = UI.cSessions(i)
                If ses.ProgSourceName = sourcename Then bCheck = True
            End If
        Next i
        isAudioSourceUsed = bCheck
        ses = Nothing
    End Function
    ''' <summary>
    ''' Rebuilds both the visual source menu and UI.cProgramSourceList, which runs in parallel with
    ''' it, from UI.cProgramSources. Each source ends up hidden (bCheck True) or listed. The tests
    ''' run in order and later ones overwrite bCheck, so the type 9 and type 10 rules at the end
    ''' override every name-based test. For example, a teacher source with lType 9 stays hidden even
    ''' when no other session uses it. showMenu False refreshes the lists without showing the menu.
    ''' </summary>
    Private Sub fillSourceCombo(ByRef showMenu As Boolean)
        Dim temp As New clsProgramSource

        Dim bCheck As Boolean

        With fSourceMenu
            .MenuItemFontSize = 10
            .CboBoxType = True
            .ClearMenu()

            ' The key list is cleared together with the menu so the two stay index-aligned for the
            ' items added below.
            UI.ClearCollection(UI.cProgramSourceList)
            For Each temp In UI.cProgramSources
                bCheck = False
                If temp.sConfigName = "ProgramSource_ELICE_MEDIA" Then
                    If Not MSU.Exists Then bCheck = True
                    If IsAllLinesUsed() Then bCheck = True
                End If
                If temp.sConfigName = "ProgramSource_STUDENT_MEDIA" Then
                    If Not bHybridMode Then bCheck = True
                End If

                If temp.sConfigName = "ProgramSource_STUDENT" Then
                    If UI.sActiveTab = CStr(3) Then bCheck = True
                End If
                If temp.sConfigName = "FORWARDED_" Then bCheck = True

                If temp.sConfigName = "ProgramSource_TEACHER_PC" Then
                    ' The teacher PC, teacher, media file and CD audio sources are treated as one
                    ' shared group, so any member in use by another session hides this one. The
                    ' teacher PC source is also always marked connected, so its menu item is added
                    ' as enabled.
                    bCheck = isAudioSourceUsed("ProgramSource_TEACHER_PC") Or isAudioSourceUsed("ProgramSource_TEACHER") Or isAudioSourceUsed("ProgramSource_MEDIA_FILE") Or isAudioSourceUsed("ProgramSource_CD_AUDIO")
                    temp.bConnected = True
                End If
                If temp.sConfigName = "ProgramSource_CD_AUDIO" Then
                    bCheck = isAudioSourceUsed("ProgramSource_TEACHER_PC") Or isAudioSourceUsed("ProgramSource_TEACHER") Or isAudioSourceUsed("ProgramSource_MEDIA_FILE") Or isAudioSourceUsed("ProgramSource_CD_AUDIO")
                    If frmDigiLab.m_bCDPlayerInUse Then bCheck = True
                    ' The drive scan runs only when the source is not already excluded, and it
                    ' also records the drive in UI.AudioCDDrive as a side effect.
                    If Not bCheck Then bCheck = Not SystemContainsCDDrive()
                End If
                If temp.sConfigName = "ProgramSource_MEDIA_FILE" Then
                    bCheck = isAudioSourceUsed("ProgramSource_TEACHER_PC") Or isAudioSourceUsed("ProgramSource_TEACHER") Or isAudioSourceUsed("ProgramSource_MEDIA_FILE") Or isAudioSourceUsed("ProgramSource_CD_AUDIO")
                End If

                If temp.sConfigName = "ProgramSource_TEACHER" Then
                    bCheck = isAudioSourceUsed("ProgramSource_TEACHER_PC") Or isAudioSourceUsed("ProgramSource_TEACHER") Or isAudioSourceUsed("ProgramSource_MEDIA_FILE") Or isAudioSourceUsed("ProgramSource_CD_AUDIO")
                End If
                ' Each external input is exclusive on its own full config name, not as part of a
                ' group. The EXTERNAL_ pattern does not match DUAL_EXTERNAL_ names, so each kind
                ' is checked only by its own test.
                If VB.InStr(temp.sConfigName, "ProgramSource_EXTERNAL_") > 0 Then
                    bCheck = isAudioSourceUsed(temp.sConfigName)
                End If
                If VB.InStr(temp.sConfigName, "ProgramSource_DUAL_EXTERNAL_") > 0 Then
                    bCheck = isAudioSourceUsed(temp.sConfigName)
                End If
                If temp.lType = 9 Then
                    bCheck = True
                End If
                ' Sources of type 10 are offered only for activity types 2016 and 2017. For any
                ' other activity they are hidden.
                If Not m_oSes.ActivityType = 2016 And Not m_oSes.ActivityType = 2017 Then
                    If temp.lType = 10 Then
                        bCheck = True
                    End If
                End If

                If Not bCheck Then
                    ' A source that is listed but not connected is added with the disabled flag,
                    ' so it appears but cannot be picked.
                    .AddMenuItem(temp.sName, temp.sName, Not temp.bConnected, False, False)
                    UI.cProgramSourceList.Add(temp.sConfigName, temp.sConfigName)
                End If
            Next temp
            If showMenu Then
                ' Places the menu under the combo box by adding the combo's parent and own offsets
                ' to the form origin. An extra 18 pixels past the combo height are added for the
                ' space below it.
                .DisplayMenuItems(txtSourceCombo, Me.Left + txtSourceCombo.Parent.Left + txtSourceCombo.Left, Me.Top + txtSourceCombo.Parent.Top + txtSourceCombo.Height + 18, txtSourceCombo.Width, txtSourceCombo.Height)

            End If
        End With
    End Sub
    ''' <summary>
    ''' Stops at the first CD-ROM drive found and stores it in UI.AudioCDDrive. When none exists,
    ''' the stored drive is left as it was and the function returns False.
    ''' </summary>
    Private Function SystemContainsCDDrive() As Boolean
        Dim DriveInfo As IO.DriveInfo() = IO.DriveInfo.GetDrives
        Dim Drive As IO.DriveInfo

        SystemContainsCDDrive = False
        For Each Drive In DriveInfo
            If Drive.DriveType = IO.DriveType.CDRom Then
                SystemContainsCDDrive = True
                UI.AudioCDDrive = Drive
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Depends on UI.AudioCDDrive having been set by SystemContainsCDDrive; without it the answer
    ''' is False. If the drive is not ready, the CD player is opened and the UI is pumped through
    ''' eleven short sleeps before readiness is checked once more.
    ''' </summary>
    Private Function IsCDDriveReady() As Boolean
        If UI.AudioCDDrive Is Nothing Then Return False

        If Not UI.AudioCDDrive.IsReady Then
            frmCDPlayer.open_cd_player()
            For i = 0 To 10
                Sleep(10)
                Application.DoEvents()
            Next
        End If

        Return UI.AudioCDDrive.IsReady
    End Function

    Private Sub txtSourceCombo_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSourceCombo.MouseDown
        ' The visible flag keeps a second click from rebuilding and reopening a menu that is
        ' already shown.
        If Not m_bSourceMenuVisible Then
            With fSourceMenu
                ' Text direction is applied before the menu is filled so that items and layout
                ' follow the right-to-left setting.
                If UI.bRightToLeft Then
                    .RightToLeft = System.Windows.Forms.RightToLeft.Yes
                    .RightToLeftLayout = True
                Else
                    .RightToLeft = System.Windows.Forms.RightToLeft.No
                    .RightToLeftLayout = False
                End If
            End With
            fillSourceCombo(True)
            m_bSourceMenuVisible = True
            picSourceDD.Image = frmDigiLab.imgDD(eDropDown.DD_dark_brown_down).Image
        End If
    End Sub

    Private Sub txtSourceCombo_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSourceCombo.MouseMove
        SetButtonHilit(txtSourceCombo)
    End Sub

    Private Sub ucBtnAdvanced_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnAdvanced.MouseMove
        SetButtonHilit(ucBtnAdvanced)
    End Sub

    ''' <summary>
    ''' When a new session has just started, the member selection is first run once through the
    ''' Select Students handler, and the flag is then cleared so it does not repeat. Afterwards,
    ''' every remaining free student is added, and the status, icons, main buttons and grade view
    ''' are refreshed. For activity type 2020, students are also named through nameStudentsForGEPT.
    ''' </summary>
    Private Sub ucBtnAllStudents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnAllStudents.Click
        'PURPOSE: Include any student in the current session system that is not registered to any session at this time.

        If m_bNewSessionStarted Then
            ucBtnSelectStudents_Click(ucBtnSelectStudents, Nothing)
            m_bNewSessionStarted = False
        End If

        SetAllRemainingStudentsToActiveSession()
        SetStatusTexts()
        HilightActiveSessionStudents()
        RefreshStudentIcons(-1)

        frmDigiLab.UpdateMainButtons()
        UpdateSessionControls()
        frmGrade.refreshStudents(-1, -1)
        If m_oSes.ActivityType = 2020 Then nameStudentsForGEPT()
    End Sub

    Private Sub ucBtnAllStudents_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnAllStudents.MouseMove
        SetButtonHilit(ucBtnAllStudents)
    End Sub

    Private Sub ucBtnEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnEdit.Click
        'PURPOSE: Toggle Edit Mode, On if currently off & vice versa

        ' First toggle state
        ' Call appropriate routines as appropriate
        ' Update GUI
        If m_oSes.bEditMode Then
            'global logging of activity
            APPLOG.WriteLine("Edit button clicked - Ending Edit")
            ' Ending edit: a paused CD player resumes, tabs and main buttons come back, and the
            ' system manager is told edit mode is off before audio monitoring is restarted for the
            ' session.
            m_oSes.bEditMode = False

            If Not fCDPlayer Is Nothing Then
                fCDPlayer.CDResume()
            End If

            frmTab.EnableTabs = True 'User can now select to enter another session

            frmDigiLab.UpdateMainButtons()

            UpdateSessionStateControls()

            ucBtnSessionCall.Enabled = True

            With m_oSes
                'global logging function
                APPLOG.WriteLine("-> smSetSessionEdit(" & .lSessionID & "," & smBoolean.smFALSE & ")")
                m_lRetVal = modSystemManager.smSetSessionEdit(.lSessionID, smBoolean.smFALSE)
                If m_lRetVal Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetSessionEdit(" & .lSessionID & "," & smBoolean.smFALSE & ")" & ERR_CANNOT_CONTINUE, False, "")

                'global logging function
                APPLOG.WriteLine("-> smStartMonitor(" & smModality.smMODALITY_AUDIO & "," & .lSessionID & ")")
                m_lRetVal = modSystemManager.smStartMonitor(smModality.smMODALITY_AUDIO, .lSessionID)
                If m_lRetVal Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & smModality.smMODALITY_AUDIO & "," & .lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")

                ' ELICE media sessions go back to play mode once editing ends.
                If .ProgSourceName = "ProgramSource_ELICE_MEDIA" Then .MasterRecState = smMasterRecState.MODE_PLAY
            End With

        Else
            'global logging of activity
            APPLOG.WriteLine("Edit button clicked - Starting Edit")
            m_oSes.bEditMode = True

            If Not fCDPlayer Is Nothing Then


                ' The CD pauses while editing so playback does not go on under the edit.
                fCDPlayer.CDPause()

            End If

            frmDigiLab.EnableMainButtons(False, False, False, False, False)

            DisableMethodControls(False, False)
            frmTab.EnableTabs = False

            ucBtnSessionCall.Enabled = False

            ' The Edit button is enabled again after the general lock-down so the user can still
            ' leave edit mode.
            ucBtnEdit.Enabled = True

            With m_oSes
                ' The ELICE media master state is switched to edit before the system manager is
                ' told edit mode is on.
                If .ProgSourceName = "ProgramSource_ELICE_MEDIA" Then .MasterRecState = smMasterRecState.MODE_EDIT

                'global logging function
                APPLOG.WriteLine("-> smSetSessionEdit(" & .lSessionID & "," & smBoolean.smTRUE & ")")
                m_lRetVal = modSystemManager.smSetSessionEdit(.lSessionID, smBoolean.smTRUE)
                If m_lRetVal Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetSessionEdit(" & .lSessionID & "," & smBoolean.smTRUE & ")" & ERR_CANNOT_CONTINUE, False, "")
            End With

        End If
    End Sub

    Private Sub ucBtnEdit_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnEdit.MouseMove
        SetButtonHilit(ucBtnEdit)
    End Sub


    Private Sub ucBtnFixedAP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnFixedAP.Click
        Dim iValue As Short

        ' Fixed pairing is method 1. Student names are hidden while members are rebuilt and shown
        ' again afterwards. A group size of 2 builds pairs; any other value, including 0 from
        ' empty or non-numeric text, builds groups.
        m_lPairingMethod = 1
        m_bShowStudentName = False

        iValue = Val(txtGroupSizeAP.Text)
        If iValue = 2 And iValue > 0 Then
            MakeMembers(True, -1)
        Else
            MakeMembers(False, -1)
        End If

        m_bShowStudentName = True
        UpdateActivityButton(picAPStart, 0, False)

    End Sub

    Private Sub ucBtnLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnLoad.Click
        LoadPairsGroupsFromFile()
    End Sub


    Private Sub ucBtnManualAP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnManualAP.Click
        Dim iValue As Short
        m_bShowStudentName = False
        iValue = Val(txtGroupSizeAP.Text)
        ' When the Manual button is down, the session is set to idle and the pairing method
        ' becomes 2. When it is released, the Fixed button and the start picture are restored.
        ' Either way, members are rebuilt as pairs when the group size is 2 and m_lTEM4MakePairs
        ' records that choice.
        If ucBtnManualAP.ButtonState Then
            m_oSes.SessionState = smTaskState.IDLE
            m_lPairingMethod = 2
        Else
            ucBtnFixedAP.Enabled = True
            UpdateActivityButton(picAPStart, 0, False)
        End If
        If iValue = 2 And iValue > 0 Then
            m_lTEM4MakePairs = True
            MakeMembers(True, -1)
        Else
            m_lTEM4MakePairs = False
            MakeMembers(False, -1)
        End If
        m_bShowStudentName = True
    End Sub

    ''' <summary>
    ''' Same toggle pattern as Edit, using the same smSetSessionEdit call, but with no CD player
    ''' handling and no master record state change.
    ''' </summary>
    Private Sub ucBtnMix_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnMix.Click
        'PURPOSE: Toggle Mix Mode, On if currently off & vice versa

        ' First toggle state
        ' Call appropriate routines as appropriate
        ' Update GUI
        If m_oSes.bMixMode Then
            'global logging of activity
            APPLOG.WriteLine("Mix button clicked - Ending")
            m_oSes.bMixMode = False

            frmTab.EnableTabs = True 'User can now select to enter another session

            frmDigiLab.UpdateMainButtons()

            UpdateSessionStateControls()

            ucBtnSessionCall.Enabled = True

            With m_oSes
                'global logging function
                APPLOG.WriteLine("-> smSetSessionEdit(" & .lSessionID & "," & smBoolean.smFALSE & ")")
                m_lRetVal = modSystemManager.smSetSessionEdit(.lSessionID, smBoolean.smFALSE)
                If m_lRetVal Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetSessionEdit(" & .lSessionID & "," & smBoolean.smFALSE & ")" & ERR_CANNOT_CONTINUE, False, "")

                'global logging function
                APPLOG.WriteLine("-> smStartMonitor(" & smModality.smMODALITY_AUDIO & "," & .lSessionID & ")")
                m_lRetVal = modSystemManager.smStartMonitor(smModality.smMODALITY_AUDIO, .lSessionID)
                If m_lRetVal Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smStartMonitor(" & smModality.smMODALITY_AUDIO & "," & .lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")
            End With

        Else
            'global logging of activity
            APPLOG.WriteLine("Mix button clicked - Starting")
            m_oSes.bMixMode = True

            frmDigiLab.EnableMainButtons(False, False, False, False, False)

            DisableMethodControls(False, False)
            frmTab.EnableTabs = False

            ucBtnSessionCall.Enabled = False

            ' The Mix button stays enabled after the lock-down so mix mode can be ended.
            ucBtnMix.Enabled = True

            With m_oSes
                'global logging function
                APPLOG.WriteLine("-> smSetSessionEdit(" & .lSessionID & "," & smBoolean.smTRUE & ")")
                m_lRetVal = modSystemManager.smSetSessionEdit(.lSessionID, smBoolean.smTRUE)
                If m_lRetVal Then frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smSetSessionEdit(" & .lSessionID & "," & smBoolean.smTRUE & ")" & ERR_CANNOT_CONTINUE, False, "")
            End With

        End If


    End Sub

    Private Sub ucBtnMix_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnMix.MouseMove
        SetButtonHilit(ucBtnMix)
    End Sub


    Private Sub ucBtnFileOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnFileOptions.Click
        ' Opens the option tool that matches the session's current program source. Other sources
        ' do nothing.
        Select Case m_oSes.ProgSourceName
            Case "ProgramSource_MEDIA_FILE"

                Dim sFilename As String = ""
                SetMediaFileName(sFilename)

            Case "ProgramSource_ELICE_MEDIA"
                Dim sKey As String
                sKey = CStr(m_ID)
                ' Source control windows are kept one per form, keyed by m_ID in
                ' UI.cSourceControlWindows, and the button is disabled while one is open.
                If Not Lab100_GUI.KeyExistsInCollection(sKey, UI.cSourceControlWindows, m_lErrCode) Then
                    fSourceControls = New frmSourceControls
                    With fSourceControls
                        .StartPosition = System.Windows.Forms.FormStartPosition.Manual
                        ' The form offsets are multiplied by 15 for lTop and lLeft. For example,
                        ' Me.Top 100 and picSelectMembers.Top 50 give lTop 2250, and the left
                        ' value is moved a further 100 units.
                        .lTop = (15 * Me.Top + 15 * picSelectMembers.Top)
                        .lLeft = (15 * Me.Left + 15 * picProgramSource.Left + 15 * ucBtnFileOptions.Left - 100)
                        .id = m_ID
                        .Show(Me)
                    End With
                    ucBtnFileOptions.Enabled = False

                    UI.cSourceControlWindows.Add(fSourceControls, CStr(m_ID))
                End If

            Case "ProgramSource_CD_AUDIO"
                Dim sKey As String
                ucBtnFileOptions.Enabled = False
                ' The CD player is moved on every click but shown only when it is not yet
                ' registered for this m_ID. It is then registered once under the same key, so a
                ' later click only moves it.
                With fCDPlayer
                    .StartPosition = System.Windows.Forms.FormStartPosition.Manual
                    .Location = New System.Drawing.Point((Me.Left + picProgramSource.Left + ucBtnFileOptions.Left - 8), (Me.Top + picSelectMembers.Top - 19))
                    sKey = CStr(m_ID)
                    If Not Lab100_GUI.KeyExistsInCollection(sKey, UI.cCDPlayerWindows, m_lErrCode) Then
                        .Show(Me)
                    End If
                End With

                sKey = CStr(m_ID)
                If Not Lab100_GUI.KeyExistsInCollection(sKey, UI.cCDPlayerWindows, m_lErrCode) Then
                    UI.cCDPlayerWindows.Add(fCDPlayer, CStr(m_ID))
                End If

        End Select
    End Sub

    ''' <summary>
    ''' The error window is hidden before it is closed once any of its buttons is pressed.
    ''' </summary>
    Private Sub fError_ButtonPressed(ByRef iButtonID As Short) Handles fError.ButtonPressed
        fError.Hide()
        fError.Close()
    End Sub

End Class
