' Lets a teacher session form pick a program source file and route the session's audio, video and
' mixer to it. A file can be played in three ways: by an external player, by the in-app wave
' loader with bookmarks read from a .BKM file beside it, or in a video window that PC students in
' the session also open. The form also picks the GEPT collection folder, runs an automatic
' question/answer playback driven by TimerAutoQA and DoEvents wait loops, switches suspend states,
' and steps the answering-time box. m_oSes carries the shared state: source file name, session ID
' and activity state. The start button needs m_QTimes and m_ATimes filled before it is clicked.
Option Strict Off
Option Explicit On

Imports Lab100_GUI.clsGuiTranslator
Imports Lab100_GUI.Lx_CommonTypes
Imports System.IO
Imports Lab100_GUI.g_Types

Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Picks the source file from the argument or a dialog, then sets up one of three playback
    ''' paths, or the NONE source if no file was chosen. FileName is ByRef but is only read.
    ''' </summary>
    Public Sub SetMediaFileName(Optional ByRef FileName As String = "")

        Dim lShell As Integer
        Dim lType As Integer
        Dim sTime As String
        Dim i As Short
        Dim lTmpField As Integer
        Dim sFileNameBKM As String
        Dim oINIhandler As New clsAudioInifileHandler
        Dim oFSO As New Scripting.FileSystemObject

        ' Maps the source name to the file type passed to the selection dialog. Any other name
        ' leaves lType at 0, the same value as ELICE_MEDIA.
        Select Case m_oSes.ProgSourceName

            Case "ProgramSource_MEDIA_FILE"
                lType = 1
            Case "ProgramSource_ELICE_MEDIA"
                lType = 0
            Case "ProgramSource_STUDENT_MEDIA"
                lType = 2
        End Select

        '  IF A FILE NAME WAS GIVEN AS PARAMETER TO THE PROCEDUE
        If FileName <> vbNullString And FileExists(FileName) Then
            ' Stores the argument only when it is non-empty and exists on disk. A name that does
            ' not exist falls through to the dialog.
            m_oSes.ProgSourceFileName = FileName   'do so
        Else
            ' NO FILE NAME GIVEN, USE DIALOG
            frmDigiLab.SetStatusBarText(TRANSLATION.text(11346, "Opening file selection dialog. Please wait..."), False)

            fFileSelection = New frmFileSelection

            With fFileSelection
                .FileType = lType
                .ShowDialog(frmDigiLab)
            End With
            ' The dialog is disposed and cleared as soon as it closes, so each call builds a new
            ' instance. The code below reads whatever m_oSes.ProgSourceFileName holds after the
            ' dialog.
            fFileSelection.Dispose()
            fFileSelection = Nothing
            frmDigiLab.TopMost = False
        End If


        UI.ActiveStatusbar.lblFile.Text = ParseFileName(m_oSes.ProgSourceFileName, "\")

        ' An empty name here means no file was given or chosen. All ten bookmark slots, 0 to 9,
        ' are cleared, and audio, video and mixer go to the NONE source.
        If m_oSes.ProgSourceFileName = vbNullString Then

            ' if no files is set, then empty the bookmarks...
            For i = 0 To 9
                ' update the audio files
                m_lRetVal = smSetBookmark(1, m_oSes.lSessionID, i, 1)
            Next i


            ' THE "UNDEFINED" CASE...
            ' SET AUDIO SOURCE
            sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources.Item("ProgramSource_NONE").LineID)

            ' SET VIDEO SOURCE
            If UI.bIsVDSystemConfigured Then
                m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources.Item("ProgramSource_NONE").lVideoSource)
            End If


            ' SET MIXER
            modMixer.MediaSource(m_ID) = False
        Else

            ' Three branches follow: the external media player, in-app playback when student media
            ' is off, and the shared student media window.
            If m_bPlayMediaPlayer Then
                '**OK
                ' SET AUDIO SOURCE
                sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources.Item("ProgramSource_MEDIA_FILE").LineID)

                ' SET VIDEO SOURCE
                If UI.bIsVDSystemConfigured Then
                    m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources.Item("ProgramSource_MEDIA_FILE").lVideoSource)
                End If

                ' SET MIXER
                modMixer.MediaSource(m_ID) = True


                ' 20050505
                ' OPEN FILE IN MEDIA PLAYER

                If (1 And (UI.sMediaPlayer <> "" And UI.sMediaPlayer <> vbNullString)) Then
                    ' The condition above is true only when UI.sMediaPlayer is non-empty. If no
                    ' player is configured, lShell stays 0 and the ShellExecute step below opens
                    ' the file.
                    If File.Exists(UI.sMediaPlayer) Then
                        ' The player path and the media path are each quoted, so paths with spaces
                        ' reach the player as two arguments.
                        lShell = Shell("""" & UI.sMediaPlayer & """" & " " & """" & m_oSes.ProgSourceFileName & """", AppWinStyle.NormalFocus)
                    Else
                        fError = New frmSimpleMessage
                        APPLOG.WriteLine(TRANSLATION.text(10571) & " Media player does not exist:" & UI.sMediaPlayer)
                        With fError
                            .SetTitleCaption(TRANSLATION.text(10571) & " " & 7000)
                            .SetMessage("Media player does not exist", "")

                            .SetButtonCaption(TRANSLATION.text(10621), 99, "99")
                            ' Multiplies pixel coordinates by 15 to centre the message over
                            ' picClassroom. Example: form Left 100, picClassroom Left 10, Width
                            ' 600, message Width 200 gives x = 1500 + 150 + (4500 - 1500) = 4650.
                            .SetWinPosition(((15 * frmDigiLab.Left) + (15 * frmDigiLab.picClassroom.Left)) + (((15 * frmDigiLab.picClassroom.Width) \ 2) - ((15 * .Width) \ 2)), 15 * frmDigiLab.Top + 15 * frmDigiLab.picClassroom.Top + ((15 * frmDigiLab.picClassroom.Height) \ 2 - (15 * .Height) \ 2))
                            .ShowDialog(frmDigiLab)
                        End With
                        fError.Dispose()
                        fError = Nothing

                        ' 33 is just above the 32 threshold used below, so both the ShellExecute
                        ' step and the failure reset are skipped once this error has been shown.
                        lShell = 33
                    End If
                End If

                If lShell <= 32 Then
                    ' Opens the file's short path with its associated application. ShellExecute
                    ' returns 32 or less on failure, which is why both checks compare against 32.
                    lShell = ShellExecute(Me.Handle.ToInt32, "open", oFSO.GetFile(m_oSes.ProgSourceFileName).ShortPath, vbNullString, vbNullString, 1)


                End If

                ' IF THE APPLICATION CANNOT BE LAUNCHED
                If lShell <= 32 Then
                    ' On launch failure the name is cleared and routing goes back to NONE, so the
                    ' rest of the session sees no source.
                    m_oSes.ProgSourceFileName = vbNullString
                    UI.ActiveStatusbar.lblFile.Text = m_oSes.ProgSourceFileName

                    ' SET AUDIO SOURCE
                    sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources.Item("ProgramSource_NONE").LineID)

                    ' SET VIDEO SOURCE
                    If UI.bIsVDSystemConfigured Then
                        m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources.Item("ProgramSource_NONE").lVideoSource)
                    End If

                    ShowMediaErrorWindow(TRANSLATION.text(10805))

                End If ' RETURN VALUE OF IF

            ElseIf m_bPlayStudentMedia = False Then
                ' MEDIA_TYPE <> MEDIA PLAYER AND TYPE <> STUDENT MEDIA --> playing in the application

                ' ELSE: NOT MEDIAPLAYER, NOT TEACHER RECORDER, STARDARD CASE, NO ADDITIONAL WINDOW USED
                '**OK
                ' SET AUDIO SOURCE
                sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources.Item("ProgramSource_ELICE_MEDIA").LineID)

                ' SET VIDEO SOURCE
                If UI.bIsVDSystemConfigured Then
                    m_lRetVal = smSetVideoForTeacher1(UI.cProgramSources.Item("ProgramSource_ELICE_MEDIA").lVideoSource)
                End If

                modMixer.MediaSource(m_ID) = False

                ' READ RANGE SETTINGS (Old version: reading ini file, new version reading bookmarks from a file)
                ' GET FILE NAME WITH EXTENSION CHANGED TO .BKM
                ' LOAD AND OPEN MEDIA FILE
                m_lRetVal = loadWav(m_oSes.ProgSourceFileName)
                ' A load failure is reported, but the code goes on to look for the bookmark file
                ' anyway.
                If m_lRetVal <> 0 Then ' open the given file and continue process 
                    frmDigiLab.ShowDLLErrorWindow(ERR_FUNC & "smLoadwav(" & m_oSes.ProgSourceFileName & "," & m_oSes.lSessionID & ")" & ERR_CANNOT_CONTINUE, False, "")
                End If

                sFileNameBKM = m_oSes.ProgSourceFileName

                ' Replaces the last four characters, taken as a dot and a three-letter extension.
                ' Example: "C:\a\talk.wav" becomes "C:\a\talk.BKM".
                sFileNameBKM = sFileNameBKM.Substring(0, sFileNameBKM.Length - 4)
                sFileNameBKM = sFileNameBKM & ".BKM"
                ' READ RANGE IN INI FILE
                If IO.File.Exists(sFileNameBKM) Then

                    APPLOG.WriteLine("Reading bookmarks from file: " & sFileNameBKM)
                    For i = 0 To 9
                        sTime = oINIhandler.getAudioBookmark(sFileNameBKM, i)
                        ' The text 99999 or an empty value marks an unused slot, and that slot is
                        ' skipped.
                        If sTime <> CStr(99999) And sTime <> vbNullString Then
                            ' The stored value is the file value times ten, so "250" is stored as
                            ' 2500. CInt throws on text that is not numeric.
                            APPLOG.WriteLine("  Bookmark " & i.ToString & " - " & sTime)
                            ' last value is off-set from file start
                            smStoreBookmark(m_oSes.lSessionID, i, CInt(sTime) * 10)
                            smGetBookmark(1, m_oSes.lSessionID, i) 'resets the include checkformakred flag
                        End If
                    Next i
                Else
                    APPLOG.WriteLine("No bookmarks saved to file: " & m_oSes.ProgSourceFileName)
                End If
            Else ' IF PLAY STUDENT MEDIA
                ' COLLECT FILE IF IT IS NOT A STUDENT MEDIA ALREADY
                If m_oSes.ProgSourceFileName.StartsWith(frmDigiLab.StudentMediaPath) Then
                Else
                    'if direct file open, collect the file

                    Dim fname As String

                    ' fname keeps the leading backslash, because Substring starts at the last
                    ' backslash. "D:\m\clip.mp4" gives "\clip.mp4".
                    fname = m_oSes.ProgSourceFileName.Substring(m_oSes.ProgSourceFileName.LastIndexOf("\"))
                    Try
                        ' The copy overwrites an existing file. If it throws and no copy exists,
                        ' the media error is shown and nothing is opened or sent to students.
                        System.IO.File.Copy(m_oSes.ProgSourceFileName, frmDigiLab.StudentMediaPath & "\" & fname, True)
                    Catch ex As Exception
                        ' If the copy fails but a file of that name already exists in the student
                        ' media folder, that existing copy is used.
                        APPLOG.WriteLine("File was already existing and it was in use: " & m_oSes.ProgSourceFileName)
                        If Not System.IO.File.Exists(frmDigiLab.StudentMediaPath & "\" & fname) Then
                            APPLOG.WriteLine("Copying to student media folder failed: " & ex.Message)
                            ShowMediaErrorWindow(TRANSLATION.text(10805))
                            Exit Sub
                        End If
                    End Try


                    ' A file already under StudentMediaPath skips the copy above. From here the
                    ' session points at the copy, so the local window and the students open the
                    ' same path.
                    m_oSes.ProgSourceFileName = frmDigiLab.StudentMediaPath & "\" & fname
                End If
                ' The file is opened locally first, then each PC student in this session is told
                ' to open the same path through its callback.
                fVideoPlaybacWindow.Show()
                fVideoPlaybacWindow.BringToFront()
                fVideoPlaybacWindow.OpenFile(m_oSes.ProgSourceFileName)

                For Each pstudent As clsStudent In GROUP.cGroupMembers
                    If pstudent.lSessionID = m_oSes.lSessionID And pstudent.IsPCStudent Then
                        pstudent.PCStudent.callback.OpenMediaFile(m_oSes.ProgSourceFileName)
                    End If
                Next

            End If ' IF NOT STUDENT MEDIA
        End If ' NO FILE SELECTED

    End Sub

    ''' <summary>
    ''' Each MouseMove handler of this kind only calls SetButtonHilit for its own button.
    ''' </summary>
    Private Sub ucBtnFileOptions_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnFileOptions.MouseMove
        SetButtonHilit(ucBtnFileOptions)

    End Sub

    ''' <summary>
    ''' Stores the lock flag and calls sm_SetUAPModeFunction with False. It then sets ActivityState
    ''' to 13 when locked or 12 when unlocked. SetStatusTexts runs last, so it sees the new state.
    ''' </summary>
    Public Sub SendFreeLockMode(ByRef bLock As Boolean)

        With m_oSes
            .bStudRecorderLocked = bLock
            sm_SetUAPModeFunction(m_oSes.lSessionID, False)

            If bLock Then
                .ActivityState = 13
            Else
                .ActivityState = 12
            End If
        End With

        SetStatusTexts()

    End Sub

    ''' <summary>
    ''' Pairing method 1 is stored before MakeMembers runs. Activity type 2009 is the only case that
    ''' passes True.
    ''' </summary>
    Private Sub ucBtnFixed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnFixed.Click
        m_lPairingMethod = 1

        If m_oSes.ActivityType = 2009 Then
            MakeMembers(True, 0)
        Else
            MakeMembers(False, 0)
        End If

    End Sub

    Private Sub ucBtnLoad_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnLoad.MouseMove
        SetButtonHilit(ucBtnLoad)

    End Sub

    Private Sub ucBtnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSave.Click

        SavePairsGroupsToFile()

    End Sub

    Private Sub ucBtnSave_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSave.MouseMove
        SetButtonHilit(ucBtnSave)

    End Sub

    Private Sub ucBtnFixed_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnFixed.MouseMove
        SetButtonHilit(ucBtnFixed)

    End Sub

    Private Sub ucBtnFixedAP_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnFixedAP.MouseMove
        SetButtonHilit(ucBtnFixedAP)

    End Sub

    ''' <summary>
    ''' Returns True once m_sGEPTSaveFolder is set, in the form root\code-session. Example: root
    ''' "D:\Tracks", code AB12 and session 3 give "D:\Tracks\AB12-3". A configured student tracks
    ''' folder is used without a dialog and without creating the folder. Every retry the user
    ''' accepts calls this function again, one level deeper.
    ''' </summary>
    Private Function folderSelectGEPT() As Boolean
        Dim sNewPath As String = ""

        If UI.sStudentTracksFolder <> vbNullString Then
            m_sGEPTSaveFolder = UI.sStudentTracksFolder & "\" & m_sGEPTCode & "-" & m_lGEPTSessionNum
            APPLOG.WriteLine("Selected GEPT path: " & m_sGEPTSaveFolder)
            Return True
        End If

        Dim bCancel As Boolean

        fFolderSelection = New frmFolderSelection
        With fFolderSelection

            .FolderName = m_sGEPTSaveFolderRoot
            .Title = TRANSLATION.text(10748)
            .LoadWindow()
            .ShowDialog(Me)
            ' The chosen path and the cancel flag are read before Close and Dispose.
            sNewPath = .FolderName

            bCancel = .CancelButtonPressed
            BringToFront()
            .Close()
            .Dispose()
        End With

        If bCancel = True Then
            Dim res As DialogResult
            res = MessageBox.Show("Without a collection folder, activity cannot be executed. Select folder now?", "Lab 100", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If res = DialogResult.OK Then
                Return folderSelectGEPT()
            Else
                Return False
            End If
        Else
            ' A blank or Nothing selection keeps the m_sGEPTSaveFolder already set, and that path
            ' is then created.
            If sNewPath IsNot Nothing Then
                If sNewPath.Trim() <> "" Then
                    m_sGEPTSaveFolderRoot = sNewPath
                    m_sGEPTSaveFolder = sNewPath & "\" & m_sGEPTCode & "-" & m_lGEPTSessionNum
                    APPLOG.WriteLine("Selected GEPT path: " & m_sGEPTSaveFolder)
                End If
            End If

            If Not CreateFolder(m_sGEPTSaveFolder) Then
                Dim res As DialogResult
                res = MessageBox.Show("Creating collection folder failed. Select another folder?" & vbNewLine & vbNewLine & m_sGEPTSaveFolder, "Lab 100", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

                If res = DialogResult.Yes Then
                    ' The path is cleared so that a blank choice on the retry does not bring back
                    ' the failing path.
                    m_sGEPTSaveFolder = ""
                    Return folderSelectGEPT()
                Else
                    Return False
                End If
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' The folder step is skipped only in operating mode 2 or 8 with both student track recording
    ''' and background collection on. Otherwise a False from folderSelectGEPT returns False before
    ''' any run-mode change is made.
    ''' </summary>
    Private Function afterUserEnteredTheGEPTCode() As Boolean
        'Session Recording and the function is enabled
        If (UI.lOperMode = 2 Or UI.lOperMode = 8) And _
           m_oSes.bRecordStudentTrack = True And m_oSes.bEnableBackgroundCollection = True Then

        Else
            If folderSelectGEPT() = False Then
                Return False
            End If
        End If

        ' OK, chosen something (or use the default). Go to the RUN mode.
        UI.bDemoStop = True
        UpdateSessionControls() 'start the activity
        UpdateAPButtons(1)

        ' UI ELEMENTS TO THE RUN MODE
        frmDigiLab.UpdateMainButtons()

        ' State 9 is set after the session, AP and main buttons are updated. The file label and
        ' audio source then switch to the teacher source, and the source combo is disabled.
        m_oSes.ActivityState = 9


        ' ** enable master control
        UI.ActiveStatusbar.lblFile.Text = UI.cProgramSources.Item("ProgramSource_TEACHER").sName

        ' **Set autdio source
        sm_Set_SessionAudioSource(m_oSes.lSessionID, UI.cProgramSources.Item("ProgramSource_TEACHER").LineID)

        EnableComboControls(txtSourceCombo, False)
        Return True
    End Function

    Private Sub ucBtnOpenSeatingPlan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOpenSeatingPlan.Click

        '20090602
        frmMenu.openSeatingPlan()
    End Sub


    Private Sub ucBtnOpenSeatingPlan_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOpenSeatingPlan.MouseMove
        SetButtonHilit(ucBtnOpenSeatingPlan)
    End Sub

    Private Sub ucBtnOpenQA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOpenQA.Click
        ' The result sets m_QATimesLoaded and enables the start button only when loading
        ' succeeded.
        If (openAutoQAFile()) Then
            m_QATimesLoaded = True
            ucBtnStartAutoQA.Enabled = True
        Else
            m_QATimesLoaded = False
            ucBtnStartAutoQA.Enabled = False

        End If
    End Sub

    Private Sub ucBtnSaveQA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSaveQA.Click
        saveAutoQAFile()

    End Sub

    Private Sub ucBtnSaveQA_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSaveQA.MouseMove
        SetButtonHilit(ucBtnSaveQA)
    End Sub
    Private Sub ucBtnOpenQA_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOpenQA.MouseMove
        SetButtonHilit(ucBtnOpenQA)
    End Sub
    ''' <summary>
    ''' Plays a fixed sequence: 500 ms, start, then for each i wait m_QTimes(i) ms, pause, wait
    ''' m_ATimes(i) ms, and restart, or end after the last entry. Example: QTimes {3000, 5000} and
    ''' ATimes {4000, 6000} give about 18.5 seconds. The static bRunning stops a second click,
    ''' delivered through DoEvents, from starting a nested run.
    ''' </summary>
    Private Sub ucBtnStartAutoQA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnStartAutoQA.Click
        Static bRunning As Boolean
        Dim i As Short
        If UBound(m_QTimes) < 0 Then
            ' UBound is -1 for an empty array. Returning here, before bRunning is set, leaves the
            ' guard clear.
            Return

        End If

        If bRunning Then Return
        bRunning = True

        m_QATimesLoaded = True

        APPLOG.WriteLine(" --- QA-File in use to perform the activity ")

        ' PLAY THE AUDIO CLIP FOR THE DURATION OF ANSWER TIME
        TimerAutoQA.Interval = 500
        m_QATimeExpired = False

        Me.TimerAutoQA.Enabled = True
        ' This busy wait keeps the form responsive through DoEvents, so other clicks and timer
        ' ticks run inside this loop. The TimerAutoQA tick or closing the form ends it.
        While m_QATimeExpired = False And Not Me.IsDisposed
            Application.DoEvents()
            Sleep(10)
        End While
        If Me.IsDisposed Then Return
        ' The playback handlers are called directly with an empty MouseEventArgs, as if the
        ' buttons had been pressed.
        picStart_MouseDown(picStart, New System.Windows.Forms.MouseEventArgs(0, 0, 0, 0, 0))

        ' m_ATimes needs at least as many entries as m_QTimes. Each interval is in milliseconds,
        ' and a Windows Forms timer rejects any value below 1.
        For i = 0 To UBound(m_QTimes)


            ' WAIT FOR THE TIME COUNT
            TimerAutoQA.Interval = m_QTimes(i)
            m_QATimeExpired = False

            Me.TimerAutoQA.Enabled = True
            While m_QATimeExpired = False And Not Me.IsDisposed
                Application.DoEvents()
                Sleep(10)
            End While
            If Me.IsDisposed Then Return


            ' PAUSE THE PLAYBACK
            picPause_MouseDown(picPause, New System.Windows.Forms.MouseEventArgs(0, 0, 0, 0, 0))


            ' WAIT FOR THE TIME COUNT
            TimerAutoQA.Interval = m_ATimes(i)
            m_QATimeExpired = False

            Me.TimerAutoQA.Enabled = True
            While m_QATimeExpired = False And Not Me.IsDisposed
                Application.DoEvents()
                Sleep(10)
            End While
            If Me.IsDisposed Then Return


            ' RESTART THE PLAYBACK
            If i <> UBound(m_QTimes) Then
                picStart_MouseDown(picStart, New System.Windows.Forms.MouseEventArgs(0, 0, 0, 0, 0))
            Else
                picEnd_MouseDown(picEnd, New System.Windows.Forms.MouseEventArgs(0, 0, 0, 0, 0))
            End If


        Next


        m_QATimesLoaded = False
        bRunning = False
        APPLOG.WriteLine(" --- QA-File performed activity ended ")

    End Sub
    ''' <summary>
    ''' The timer fires once per wait: it sets the flag the wait loops check and disables itself. It
    ''' also logs this message at the end of every step, not only at the end of the run.
    ''' </summary>
    Private Sub timerAutoQA_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerAutoQA.Tick
        m_QATimeExpired = True
        Me.TimerAutoQA.Enabled = False
        APPLOG.WriteLine(" --- QA-File performed activity ended by expiration")
    End Sub
    Private Sub ucBtnStartAutoQA_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnStartAutoQA.MouseMove
        SetButtonHilit(ucBtnStartAutoQA)
    End Sub
    Private Sub ucBtnGrade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnGrade.Click

        ' The grade form is shown only once, but its Session is updated to this form's ID on every
        ' click.
        If Not frmGrade.Visible Then
            frmGrade.Show(frmDigiLab)
        End If
        frmGrade.Session = Me.m_ID


    End Sub
    Private Sub ucBtnGrade_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnGrade.MouseMove
        SetButtonHilit(ucBtnGrade)
    End Sub
    ''' <summary>
    ''' States 1, 3 and 26 go to state 5. State 25, the paused state, goes to state 6, with a
    ''' different caption and the AP start and stop buttons reset. In every other state the click
    ''' does nothing.
    ''' </summary>
    Private Sub ucBtnSuspend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSuspend.Click

        Select Case m_oSes.ActivityState

            Case 1, 3, 26


                SetSessionState(5, False, False, "", "")
                ucBtnSuspend.Caption = TRANSLATION.text(11163)
                frmDigiLab.EnableMainButtons(False, False, False, False, False)
                UpdateAPButtons(7)

            Case 25
                ' ACTIVITY WAS IN PAUSE WHEN SUSPEND BUTTON IS KLICKED

                ' DEACTIVATE THE PAUSE AND STOP AP BUTTON
                SetSessionState(6, False, False, "", "")
                ucBtnSuspend.Caption = TRANSLATION.text(11162)

                frmDigiLab.EnableMainButtons(False, False, False, False, False)
                DisableAPButtons(True)

                UpdateActivityButton(picAPStart, 2, False)
                UpdateActivityButton(picAPStop, 0, False)


                ucBtnSuspend.Enabled = True
                ucBtnSessionCall.Enabled = False
                ucBtnExitSession.Enabled = False

        End Select

    End Sub

    Private Sub ucBtnSuspend_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSuspend.MouseMove
        SetButtonHilit(ucBtnSuspend)

    End Sub

    Private Sub ucBtnManual_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnManual.Click
        m_lPairingMethod = 2

        If m_oSes.ActivityType = 2009 Then
            MakeMembers(True, 0)
        Else
            MakeMembers(False, 0)
        End If

    End Sub

    Private Sub ucBtnManual_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnManual.MouseMove
        SetButtonHilit(ucBtnManual)

    End Sub

    Private Sub ucBtnManualAP_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnManualAP.MouseMove
        SetButtonHilit(ucBtnManualAP)

    End Sub

    ''' <summary>
    ''' A left press shows image 1, steps the value down once, then starts timerAQScroll to repeat
    ''' the step. Tag 2 marks the down direction.
    ''' </summary>
    Private Sub imgAQScrollDown_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgAQScrollDown.MouseDown

        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then

            ' GET CUSTOM GRAPHICS
            imgAQScrollDown.Image = frmDigiLab.imgScrollArrowDown.Item(1).Image

            ' SCROLL THE ACTIVITY SESSION NUMBER
            UpdateAQCount(-1)


            ' START A TIMER TO TICK EVERY n MILLISECOND
            Me.timerAQScroll.Enabled = True
            Me.timerAQScroll.Tag = CShort(2)

        End If
    End Sub

    ''' <summary>
    ''' Release restores image 0 and stops the repeat.
    ''' </summary>
    Private Sub imgAQScrollDown_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgAQScrollDown.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            ' GET CUSTOM GRAPHICS
            imgAQScrollDown.Image = frmDigiLab.imgScrollArrowDown.Item(0).Image

            Me.timerAQScroll.Enabled = False
        End If
    End Sub

    Private Sub imgAQScrollUp_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgAQScrollUp.MouseDown
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then

            ' GET CUSTOM GRAPHICS
            imgAQScrollUp.Image = frmDigiLab.imgScrollArrowUp.Item(1).Image

            ' SCROLL THE ACTIVITY SESSION NUMBER
            UpdateAQCount(1)


            Me.timerAQScroll.Enabled = True
            ' Tag 0 marks the up direction. timerAQScroll_Tick treats any Tag other than 2 as up.
            Me.timerAQScroll.Tag = CShort(0)

        End If
    End Sub
    Private Sub imgAQScrollUp_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgAQScrollUp.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            ' GET CUSTOM GRAPHICS
            imgAQScrollUp.Image = frmDigiLab.imgScrollArrowUp.Item(0).Image

            Me.timerAQScroll.Enabled = False
        End If
    End Sub
    Private Sub timerAQScroll_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerAQScroll.Tick
        If Val(Me.timerAQScroll.Tag) = 2 Then
            UpdateAQCount(-1)
        Else
            UpdateAQCount(1)
        End If
    End Sub


    ''' <summary>
    ''' Val reads the leading number of the box, so "12abc" gives 12 and blank gives 0. Any positive
    ''' inc adds one, and zero or a negative inc subtracts one. Example: "5" becomes "6" or "4".
    ''' </summary>
    Private Sub UpdateAQCount(ByRef inc As Short)

        ' UPDATE THE ACTIVITY SESSION NUMBER
        Dim sngSession As Short

        sngSession = Val(txtAnsweringTime.Text)

        ' THEN INCREMENT...
        If (inc > 0) Then
            txtAnsweringTime.Text = CStr(sngSession + 1)
        Else
            ' BUT DO NOT DECREMENT TO 0!
            If sngSession > 1 Then
                ' Decrementing stops at 1: "1" stays "1", and "0" or blank is left unchanged.
                txtAnsweringTime.Text = CStr(sngSession - 1)
            End If
        End If

    End Sub

End Class
