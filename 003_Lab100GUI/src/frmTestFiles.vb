' Lists the session's recorded tracks, lets the user pick an output audio format, and passes the
' selected files to a modal save dialog. LoadWindow is the entry point. It takes UI.ActiveSession,
' lays out the controls, fills UI.cFiles and lstFiles together through SetFilesToCopy (once per
' device) or SetFilesToCopyBackground, and then shows the form modally. List row i always matches
' the i-th clsFile in UI.cFiles and that file's sRefKey, and Save, SaveFiles and GetFileNames read
' the selection back by position. SaveFiles gets a destination folder from the USB mount path, a
' fixed folder or folder dialogs whose event handlers write m_sFolder, then confirms overwrites
' and runs frmSaveFile.
Imports VB = Microsoft.VisualBasic
Friend Class frmTestFiles
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set by the overwrite message handler while ShowFileExistsMessage is blocked in ShowDialog,
	''' and read by SaveFiles right after it returns. SaveFiles also sets it to True itself when no
	''' target file exists.
	''' </summary>
	Private m_bOKButtonPressed As Boolean
	''' <summary>
	''' Last control passed to SetButtonHilit. Its Name is compared so that repeated MouseMove
	''' events over the same control do not swap button images again.
	''' </summary>
	Private m_cLastHilit As System.Windows.Forms.Control
	''' <summary>
	''' Centre point from SetWindowPos. LoadWindow centres the form on it, so it must be set before
	''' LoadWindow runs: with m_lLeft 500 and a width of 233, Left becomes 500 - 116 = 384.
	''' </summary>
	Private m_lLeft As Integer
	Private m_lTop As Integer
	''' <summary>
	''' Destination folder written by the folder dialog event handlers and by
	''' ShowFolderToCopyWindow. Nothing after a CANCEL makes SaveFiles treat the save as cancelled.
	''' </summary>
	Private m_sFolder As String
	Private m_sFileNameGroup As String
	Private m_sFileNamePair As String
	''' <summary>
	''' Holds the index of the checked optFileType button, which is used directly as a
	''' clsFile.FILE_TYPE. LoadWindow relies on button index equalling the enum value when it calls
	''' optFileType.Item(defaultsave).
	''' </summary>
	Public m_FileType As clsFile.FILE_TYPE
	''' <summary>
	''' Mouse position inside lblTitle when the left button went down, used as the grab point while
	''' dragging the form.
	''' </summary>
	Private MOVE_OFFSET_X As Integer
	Private MOVE_OFFSET_Y As Integer
	
	Const OFFSET_X As Short = 120
	''' <summary>
	''' Written to UI.TestFileSize before frmSaveFile is shown in demonstration mode.
	''' </summary>
	Const DEMO_FILE_SIZE As Short = 100
    ''' <summary>
    ''' Child dialogs are held WithEvents so their events reach the handlers below. Each one is
    ''' created just before it is shown and released after ShowDialog returns.
    ''' </summary>
    Private WithEvents fFileExistsMessage As frmSimpleMessage
    Private WithEvents fFileSelection As frmFileSelection
    Private WithEvents fSaveFile As frmSaveFile
    Private WithEvents ftestFileFolder As frmTestFileFolder
    ''' <summary>
    ''' Refers to UI.ActiveSession from LoadWindow until FormClosed sets it to Nothing. Code that
    ''' reads session flags after the form has closed would find no session.
    ''' </summary>
    Private m_oCurrentSession As clsSession
    ''' <summary>
    ''' Keeps the value UI.lBackgroundCollectionDestFileType had before ucBtnSave_Click replaced it
    ''' with the chosen format.
    ''' </summary>
    Private m_idefSaveType As Integer
	
	Public ReadOnly Property FileType() As Integer
		Get
			' Returns the enum field widened to Integer.
			FileType = m_FileType
		End Get
	End Property
	
	''' <summary>
	''' Only top and left are kept. Height and width are accepted but have no effect, because
	''' LoadWindow sizes the form from its controls.
	''' </summary>
	Public Sub SetWindowPos(ByVal lWinTop As Integer, ByVal lWinLeft As Integer, Optional ByVal lWinHeight As Integer = 0, Optional ByVal lWinWidth As Integer = 0)
		m_lLeft = lWinLeft
		m_lTop = lWinTop
	End Sub
	''' <summary>
	''' Runs while ShowFileExistsMessage's ShowDialog is on the stack, so Close ends that dialog.
	''' YES or NO is recorded, and any other button ID leaves m_bOKButtonPressed as it was.
	''' </summary>
	Private Sub fFileExistsMessage_ButtonPressed(ByRef iButtonID As Short) Handles fFileExistsMessage.ButtonPressed
		frmDigiLab.BringToFront()
		fFileExistsMessage.Close()
		Select Case iButtonID
			Case MESSAGE_IDENTIFIERS.MSG_ID_YES
				m_bOKButtonPressed = True
			Case MESSAGE_IDENTIFIERS.MSG_ID_NO
				m_bOKButtonPressed = False
		End Select
	End Sub

	''' <summary>
	''' ShowFolderToCopyWindow reads m_sFolder after the picker returns. If this event never fires,
	''' m_sFolder keeps its earlier value.
	''' </summary>
	Private Sub fFileSelection_FolderSelected(ByRef sFolder As String) Handles fFileSelection.FolderSelected
		m_sFolder = sFolder
	End Sub
	
	''' <summary>
	''' Blocks in ShowDialog until a button handler closes the message. The form is then disposed
	''' and the field cleared, so the next call builds a fresh one.
	''' </summary>
	Private Sub ShowFileExistsMessage(ByRef sPath As String)
		fFileExistsMessage = New frmSimpleMessage
		With fFileExistsMessage
			' The caption joins a translated string with the numeric system message code.
			.SetTitleCaption(TRANSLATION.text(10722) & " " & CStr(MSG_IDS.SYSTEM_MESSAGE_ERROR))
			.SetMessage("_" & TRANSLATION.text(10824) & TRANSLATION.text(10506) & "__" & Space(5) & sPath & "__" & TRANSLATION.text(10626) & "_", "")
			.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
			.ShowDialog(Me)
		End With
		fFileExistsMessage.Dispose()
		fFileExistsMessage = Nothing
	End Sub
	
	Private Sub frmTestFiles_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		m_oCurrentSession = Nothing
	End Sub
	
	''' <summary>
	''' Prefixes used for grouped file names in SetFilesToCopyBackground, with English fallbacks
	''' when a translation comes back empty.
	''' </summary>
	Private Sub frmTestFiles_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		m_sFileNameGroup = TRANSLATION.text(10581)
		If m_sFileNameGroup = vbNullString Then
			m_sFileNameGroup = "Group"
		End If
		
		m_sFileNamePair = TRANSLATION.text(11316)
		If m_sFileNamePair = vbNullString Then
			m_sFileNamePair = "Pair"
		End If
	End Sub
	
	''' <summary>
	''' Passing the title label clears any button highlight, because SetButtonHilit only lights the
	''' two buttons by name.
	''' </summary>
	Private Sub frmTestFiles_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
		SetButtonHilit(Me.lblTitle)
	End Sub
	
	''' <summary>
	''' Cancel is read and written back unchanged, so every close request goes ahead.
	''' </summary>
	Private Sub frmTestFiles_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		eventArgs.Cancel = Cancel
	End Sub

    ''' <summary>
    ''' frmSaveFile may raise FileSaved off the UI thread. In that case the handler re-invokes
    ''' itself on the list's thread with the same file and returns. sRefKey holds the file's
    ''' position, so Val gives its list row. For example, key "3" scrolls row 3 to the top and then
    ''' leaves it unselected.
    ''' </summary>
    Private Sub fSaveFile_FileSaved1(ByVal oFile As clsFile) Handles fSaveFile.FileSaved
        'show a file which has been saved as in the list
        If lstFiles.InvokeRequired Then
            lstFiles.Invoke(New Action(Of clsFile)(AddressOf fSaveFile_FileSaved1), New Object() {oFile})
            Exit Sub
        End If
        With lstFiles
            .SelectedIndex = Val(oFile.sRefKey)
            .SetSelected(Val(oFile.sRefKey), False)
            .TopIndex = Val(oFile.sRefKey)
        End With
    End Sub

    ''' <summary>
    ''' Saving starts only once frmSaveFile reports that its window has loaded, so its progress
    ''' display exists before StartSaving runs.
    ''' </summary>
    Private Sub fSaveFile_WindowLoaded() Handles fSaveFile.WindowLoaded
        fSaveFile.StartSaving()
    End Sub

    ''' <summary>
    ''' YES takes the name as is when collecting to USB, or under the student tracks folder
    ''' otherwise. CANCEL sets Nothing, which SaveFiles treats as cancelled. Close ends ShowDialog,
    ''' and the caller then closes and disposes the form.
    ''' </summary>
    Private Sub ftestFileFolder_ButtonPressed(ByRef iButtonID As Short, ByRef sFolderName As String) Handles ftestFileFolder.ButtonPressed
        frmDigiLab.BringToFront()
        Select Case iButtonID
            Case MESSAGE_IDENTIFIERS.MSG_ID_YES
                If m_CollectToUsb = True Then
                    m_sFolder = sFolderName
                Else
                    m_sFolder = UI.sStudentTracksFolder & "\" & sFolderName
                End If
            Case MESSAGE_IDENTIFIERS.MSG_ID_CANCEL
                m_sFolder = Nothing
            ' NEW takes the folder name exactly as returned, without adding the student tracks
            ' folder in front.
            Case MESSAGE_IDENTIFIERS.MSG_ID_NEW
                m_sFolder = sFolderName
        End Select
        ftestFileFolder.Close()
    End Sub
	
	''' <summary>
	''' Stores the grab point used by lblTitle_MouseMove to drag the borderless form.
	''' </summary>
	Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			MOVE_OFFSET_X = eventArgs.X
			MOVE_OFFSET_Y = eventArgs.Y
		End If
	End Sub
	
	''' <summary>
	''' Moves the form by how far the cursor has moved from the grab point. Grabbed at X=40 and now
	''' at X=55, the form shifts 15 pixels right. Dragging is ignored when the form is maximised or
	''' minimised.
	''' </summary>
	Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
				Me.Location = New System.Drawing.Point(Me.Left + eventArgs.X - MOVE_OFFSET_X, Me.Top + eventArgs.Y - MOVE_OFFSET_Y)
			End If
		End If
	End Sub
	
	''' <summary>
	''' Rebuilds the list with each file's name for the newly chosen format and keeps the selection
	''' by position. Radio buttons also raise CheckedChanged when unchecked, so only the button that
	''' becomes checked does any work. LoadWindow also calls this directly to apply the default
	''' format.
	''' </summary>
	Private Sub optFileType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFileType.CheckedChanged
        Dim Index As Integer
		
		Dim tmpListSelection() As Boolean
		Dim i As Integer
		Dim clfile As clsFile
		Dim sCurrent As String

        With CType(eventSender, System.Windows.Forms.RadioButton)
            If .Checked Then
                Index = optFileType.GetIndex(eventSender)
                clfile = New clsFile
                m_FileType = Index
                If UI.cFiles.Count > 0 Then
                    ' ReDim takes an upper bound, so the array has Count + 1 slots and every row
                    ' of the old list fits as long as the list is no longer than UI.cFiles.
                    ReDim tmpListSelection(UI.cFiles.Count)
                    With lstFiles
                        For i = 0 To lstFiles.Items.Count - 1
                            ' The old selection is saved before Clear, because clearing drops it.
                            tmpListSelection(i) = .GetSelected(i)
                        Next
                    End With
                    ' Names are re-added in UI.cFiles order, so row i still matches the i-th file.
                    lstFiles.Items.Clear()
                    For Each clfile In UI.cFiles
                        With clfile
                            Select Case m_FileType
                                Case clsFile.FILE_TYPE.MP3
                                    lstFiles.Items.Add(.FileNameMP3)
                                Case clsFile.FILE_TYPE.MP4
                                    lstFiles.Items.Add(.FileNameMP4)
                                Case clsFile.FILE_TYPE.WAV
                                    lstFiles.Items.Add(.FileNameWAV)
                                Case clsFile.FILE_TYPE.WMV
                                    ' The WMV type is shown with the file's WMA name, as in
                                    ' SaveFiles and GetFileNames.
                                    lstFiles.Items.Add(.FileNameWMA)
                            End Select
                        End With
                    Next

                    With lstFiles
                        ' Each row's selection is restored by index. This is correct only because
                        ' the rebuilt list has the same order and length as before.
                        For i = 0 To lstFiles.Items.Count - 1
                            .SetSelected(i, tmpListSelection(i))
                        Next
                    End With
                End If
                clfile = Nothing
            End If
        End With
	End Sub
	Private Sub ucBtnClose_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClose.MouseMove
		SetButtonHilit(Me.ucBtnClose)
	End Sub
	
	''' <summary>
	''' Setting DialogResult on a modal form ends its ShowDialog. Hiding returns control to
	''' LoadWindow without disposing the form.
	''' </summary>
	Private Sub ucBtnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClose.Click
        Me.DialogResult = Global.System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub
	
    ''' <summary>
    ''' Writes the chosen format to the UI-wide background destination type before deciding how to
    ''' save.
    ''' </summary>
    Private Sub ucBtnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSave.Click
        Dim clfile As clsFile = New clsFile

        m_idefSaveType = UI.lBackgroundCollectionDestFileType
        UI.lBackgroundCollectionDestFileType = m_FileType
        ' With background collection on, no copying happens here. Each file's bSaveTag is set from
        ' the list row at the same position, and the form is hidden.
        If m_oCurrentSession.bEnableBackgroundCollection Then
            Dim i As Integer = 0
            For Each clfile In UI.cFiles
                clfile.bSaveTag = Me.lstFiles.GetSelected(i)
                i = i + 1
            Next
            Me.Hide()
        Else
            SaveFiles()
        End If
        ' Set last: Mono closes a modal form (FormClosed clears the session) as soon as it is set.
        Me.DialogResult = Global.System.Windows.Forms.DialogResult.OK
    End Sub

	''' <summary>
	''' Chooses a destination folder, gives every file its target path and name for the chosen
	''' format, and tags the selected ones. It asks before overwriting, runs frmSaveFile modally,
	''' and then hides the form only if every file in UI.cFiles is marked saved. An empty
	''' destination counts as cancelled.
	''' </summary>
	Private Sub SaveFiles()
		Dim bFileExists As Boolean
		Dim bCancelled As Boolean
		Dim bCollectFilesToFolder As Boolean
		Dim clfile As clsFile = New clsFile
		Dim sFilePath As String
        Dim i As Integer
        Dim sDeviceFolder, ipAddress As String
		Dim bGotDeviceFolder As Boolean
		bGotDeviceFolder = False
		
		' Resets the shared progress state and position before a new run, so frmSaveFile starts
		' from the first file.
		UI.TestFileSavingState = eFILE_SAVE_STATES.TEST_FILES_IDLE
		UI.TestFileSavePos = 0
		
		' A USB collection goes straight to the device's network mount path. GEPT sessions use a
		' fixed folder, and everything else asks the user through ShowFolderToCopyWindow.
		If m_CollectToUsb = True Then
			sFilePath = "\\" & MSU.IpAddress & MSU.UsbMountFolder
		Else
			If m_oCurrentSession.ActivityType = GEPT Then
				sFilePath = m_sGEPTSaveFolder
			Else
				sFilePath = ShowFolderToCopyWindow()
			End If
		End If
		
		If sFilePath <> vbNullString Then
			' Ensures a trailing backslash so that later path-and-name concatenation works:
			' "D:\Tracks" becomes "D:\Tracks\".
			If VB.Right(sFilePath, 1) <> "\" Then
				sFilePath = sFilePath & "\"
			End If
			UI.sMSUFileCollectPath = sFilePath
			' Every file gets the destination path, tagged or not. Only the copy name depends on
			' the format.
			For Each clfile In UI.cFiles
				clfile.FilePathCopyTo = sFilePath
                Select Case m_FileType
                    Case clsFile.FILE_TYPE.MP3
                        clfile.FileNameCopyTo = clfile.FileNameMP3
                    Case clsFile.FILE_TYPE.MP4
                        clfile.FileNameCopyTo = clfile.FileNameMP4
                    Case clsFile.FILE_TYPE.WAV
                        clfile.FileNameCopyTo = clfile.FileNameWAV
                    Case clsFile.FILE_TYPE.WMV
                        clfile.FileNameCopyTo = clfile.FileNameWMA
                End Select

                ' i starts at 0, so each file takes the selection state of the list row with the
                ' same index.
                clfile.bSaveTag = lstFiles.GetSelected(i)
                i = i + 1

                ' Only tagged files are checked for an existing target, and demonstration mode
                ' skips the check. A single existing file is enough to trigger the confirmation.
                If UI.lOperMode <> modMain.MODE_DEMONSTRATION Then
                    If clfile.bSaveTag = True Then
                        If System.IO.File.Exists(clfile.FileCopyTo) Then
                            bFileExists = True
                        End If
                    End If
                End If

                If m_CollectToUsb = True And bGotDeviceFolder = True Then
                    Dim stSourceFile As String
                    Dim stDestFile As String
                    stSourceFile = Mid(clfile.FileNameCopyFrom, 7, Len(clfile.FileNameCopyFrom))
                    stDestFile = Replace(sDeviceFolder & "\" & stSourceFile, "\", "/")
                    ipAddress = Replace(sFilePath & clfile.FileNameWAV, "\", "/")
                    smMoveWavFile(MSU.DeviceID, stDestFile, ipAddress)
                    stDestFile = ""
                End If
            Next

            ' In USB mode the form is hidden before any confirmation or save dialog appears.
            If m_CollectToUsb = True Then
                Me.Hide()
            End If
            If bFileExists Then
                ShowFileExistsMessage(sFilePath)
                ' A NO answer, or closing the message without YES or NO, leaves the OK flag false.
                ' The save is skipped and counted as cancelled.
                bCancelled = Not m_bOKButtonPressed
            Else
                m_bOKButtonPressed = True
            End If

            ' UI.cSaveFileForms is emptied and then holds only this dialog under key "0". Any
            ' exception while setting up or running it is shown in a message box instead of being
            ' passed to the caller.
            Try
                If m_bOKButtonPressed = True Then
                    UI.ClearCollection(UI.cSaveFileForms)
                    fSaveFile = New frmSaveFile
                    UI.cSaveFileForms.Add(fSaveFile, "0")
                    With fSaveFile
                        .TitleCaption = TRANSLATION.text(10651)
                        .DestinationFileType = m_FileType
                        If UI.lOperMode = MODE_DEMONSTRATION Then
                            .DemoMode = True
                            UI.TestFileSize = DEMO_FILE_SIZE
                        End If
                        .ShowDialog(Me)
                    End With
                    fSaveFile.Close()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.ToString())
            End Try

            ' IsAllTestFilesSaved looks at every file in UI.cFiles, including ones left
            ' unselected. Saving only part of the list therefore keeps the form open for another
            ' save.
            m_oCurrentSession.bStudentTracksSaved = IsAllTestFilesSaved()
            If m_oCurrentSession.bStudentTracksSaved Then
                Me.Hide()
            Else
                SetButtonHilit(lblTitle)
            End If
        Else
            ' Reached when no folder was chosen. The save is marked cancelled so the folder is not
            ' opened afterwards.
            SetButtonHilit(lblTitle)
            bCancelled = True
        End If

        ' Opens the destination folder in the shell only when not saving to USB, the user did not
        ' cancel, the student tracks folder exists and detailed file names are on. The last
        ' ShellExecute argument, 1, is the normal show-window command.
        If Not m_CollectToUsb Then
            If Not bCancelled Then
                If FolderExists(UI.sStudentTracksFolder) And UI.sStudentTracksFolder <> "" And UI.bDetailedFileNames Then
                    ShellExecute(Me.Handle.ToInt32(), "Open", sFilePath, Nothing, Nothing, 1)
                End If
            End If
        End If
        clfile = Nothing
	End Sub
	
	''' <summary>
	''' Returns False as soon as one file has bSaved False. An empty UI.cFiles returns True.
	''' </summary>
	Private Function IsAllTestFilesSaved() As Boolean
		Dim clClassFile As clsFile
		Dim bAllSaved As Boolean

		clClassFile = New clsFile

		bAllSaved = True

		For Each clClassFile In UI.cFiles
			If clClassFile.bSaved = False Then
				bAllSaved = False
				Exit For
			End If
		Next 
		clClassFile = Nothing

		IsAllTestFilesSaved = bAllSaved
	End Function
	
	''' <summary>
	''' Joins the selected files' names for the current format with "; " and trims the trailing
	''' separator. With A.MP3 and B.MP3 selected the result is "A.MP3; B.MP3", and with nothing
	''' selected it is empty. The result is shown in the folder picker.
	''' </summary>
	Private Function GetFileNames() As String
		Dim sString As String
		Dim clClassFile As New clsFile
        Dim i As Integer

		For Each clClassFile In UI.cFiles
            ' The empty-list check avoids GetSelected on a row that does not exist, which throws.
            If lstFiles.Items.Count > 0 Then
                If lstFiles.GetSelected(i) Then
                    With clClassFile
                        Select Case m_FileType
                            Case clsFile.FILE_TYPE.MP3
                                sString = sString & .FileNameMP3 & "; "
                            Case clsFile.FILE_TYPE.MP4
                                sString = sString & .FileNameMP4 & "; "
                            Case clsFile.FILE_TYPE.WAV
                                sString = sString & .FileNameWAV & "; "
                            Case clsFile.FILE_TYPE.WMV
                                sString = sString & .FileNameWMA & "; "
                        End Select
                    End With
                End If
            End If
			i = i + 1
		Next
		
		If Len(sString) >= 2 Then
			sString = VB.Left(sString, Len(sString) - 2)
		End If
		GetFileNames = sString
		clClassFile = Nothing
	End Function
	
	''' <summary>
	''' Gets the destination folder in one of three ways. If the student tracks folder is missing
	''' outside USB mode, a folder picker seeded with the last folder is shown. Otherwise the code
	''' either creates a dated subfolder automatically or shows frmTestFileFolder. The result comes
	''' back through m_sFolder, which the dialogs' event handlers set.
	''' </summary>
	Private Function ShowFolderToCopyWindow() As String
        If Not FolderExists(UI.sStudentTracksFolder) And m_CollectToUsb = False Then
            fFileSelection = New frmFileSelection
            With fFileSelection
                .FolderSelectionWindow = True
                .FileType = USER_INTERFACE.FILE_FOLDER_SELECTION_DEST_ALLROOMS
                .FileName = GetFileNames()
                .FolderName = UI.sSelectedFolder
                .ShowDialog(Me)
                .Close()
                .Dispose()
            End With
            fFileSelection = Nothing
            ' A non-empty choice is remembered as the starting folder for the next time the picker
            ' opens.
            If m_sFolder <> vbNullString Then
                UI.sSelectedFolder = m_sFolder
            End If
        Else
            If UI.bEnableAutomaticFolderCreation Then
                ' The subfolder name comes from the current date, so every save on the same day
                ' returns the same folder.
                m_sFolder = UI.sStudentTracksFolder & "\" & DateTime_Convert_Date_To_String(Now(), True)
                If Not CreateFolder(m_sFolder) Then
                Else
                End If
            Else
                ftestFileFolder = New frmTestFileFolder
                ' The dialog needs its default folder before ShowDialog. Its ButtonPressed handler
                ' then sets m_sFolder before closing it.
                ftestFileFolder.m_sDefaultFolder = UI.sStudentTracksFolder
                ftestFileFolder.ShowDialog(Me)
                ftestFileFolder.Close()
                ftestFileFolder.Dispose()
                ftestFileFolder = Nothing
            End If
        End If
        ShowFolderToCopyWindow = m_sFolder
	End Function
	
	''' <summary>
	''' Builds the form and fills the file list, then blocks in ShowDialog. Call SetWindowPos first
	''' so the centring has a position to use. If no device or folder yields a file, an error window
	''' is shown and the form is never displayed.
	''' </summary>
	Public Sub LoadWindow()
		
		Dim lIndex As Integer
		Dim defaultsave As Short
		Dim bClassMemberPresent As Boolean

        m_oCurrentSession = New clsSession
        ' m_oCurrentSession refers to the shared active session object itself, so flags set on it,
        ' such as bStudentTracksSaved, are visible through UI.ActiveSession.
        m_oCurrentSession = UI.ActiveSession

        With lstFiles
            .Left = 8
            .Top = lblTitle.Height + 8
            .Width = 213
            .Height = 213
        End With

			
		With lblSelectFormat
			.Left = 24
			.Top = lstFiles.Top + lstFiles.Height + 8
			.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 9, System.Drawing.FontStyle.Bold)
			.Text = TRANSLATION.text(10729)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		End With
			
		' The four format buttons are stacked under the label. Whichever one matches
		' UI.iDefaultSaveFormat is checked, and its enum value is kept in defaultsave.
		With optFileType.Item(0)
			.Left = lblSelectFormat.Left
			.Top = lblSelectFormat.Top + lblSelectFormat.Height + 4
			.Font = lblSelectFormat.Font
			.Text = ".MP3"
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
			.Cursor = System.Windows.Forms.Cursors.Hand
			If UI.iDefaultSaveFormat = clsFile.FILE_TYPE.MP3 Then
				.Checked = True
				defaultsave = clsFile.FILE_TYPE.MP3
			End If
			.Width = 100
		End With
			
		With optFileType.Item(1)
			.Left = optFileType.Item(0).Left
			.Top = optFileType.Item(0).Top + optFileType.Item(0).Height
			.Font = optFileType.Item(0).Font
			.Text = ".WAV"
			.ForeColor = optFileType.Item(0).ForeColor
			.BackColor = optFileType.Item(0).BackColor
			.Cursor = System.Windows.Forms.Cursors.Hand
			.Width = 100
			' Background collection disables WAV and forces MP3 as the default, whatever the saved
			' preference is.
			If Not m_oCurrentSession.bEnableBackgroundCollection Then
				If UI.iDefaultSaveFormat = clsFile.FILE_TYPE.WAV Then
					.Checked = True
					defaultsave = clsFile.FILE_TYPE.WAV
				End If
			Else
				.Enabled = False
				.Checked = False
				optFileType.Item(0).Checked = True
				defaultsave = clsFile.FILE_TYPE.MP3
			End If
		End With
			
		With optFileType.Item(2)
			.Left = optFileType.Item(0).Left
			.Top = optFileType.Item(1).Top + optFileType.Item(1).Height
			.Font = optFileType.Item(0).Font
			.Text = ".WMA"
			.ForeColor = optFileType.Item(0).ForeColor
			.BackColor = optFileType.Item(0).BackColor
			.Cursor = System.Windows.Forms.Cursors.Hand
			.Width = 100
			If UI.iDefaultSaveFormat = clsFile.FILE_TYPE.WMV Then
				.Checked = True
				defaultsave = clsFile.FILE_TYPE.WMV
			End If
			' USB collection fixes the format to WAV and disables every option.
			If m_CollectToUsb = True Then
				optFileType.Item(0).Enabled = False
				optFileType.Item(1).Enabled = False
				optFileType.Item(1).Checked = True
				optFileType.Item(2).Enabled = False
				optFileType.Item(3).Enabled = False
				defaultsave = clsFile.FILE_TYPE.WAV
			End If
		End With
			
		With optFileType.Item(3)
			.Left = optFileType.Item(0).Left
			.Top = optFileType.Item(2).Top + optFileType.Item(1).Height
			.Font = optFileType.Item(0).Font
			.Text = ".MP4"
			.ForeColor = optFileType.Item(0).ForeColor
			.BackColor = optFileType.Item(0).BackColor
			.Cursor = System.Windows.Forms.Cursors.Hand
			.Width = 100
			If UI.iDefaultSaveFormat = clsFile.FILE_TYPE.MP4 Then
				.Checked = True
				defaultsave = clsFile.FILE_TYPE.MP4
			End If
			' The USB override runs again after this button's own default check, so a stored MP4
			' default cannot replace WAV when collecting to USB.
			If m_CollectToUsb = True Then
				optFileType.Item(0).Enabled = False
				optFileType.Item(1).Enabled = False
				optFileType.Item(1).Checked = True
				optFileType.Item(2).Enabled = False
				optFileType.Item(3).Enabled = False
				defaultsave = clsFile.FILE_TYPE.WAV
			End If
			' MP4 stays hidden but keeps its position, because the Save button is placed below it.
			.Visible = False
		End With

		SetButtonProperties(ucBtnSave, 1500)
		SetButtonProperties(ucBtnClose, 1500)

		With ucBtnSave
			.Left = 8
			.Top = optFileType.Item(3).Top + optFileType.Item(3).Height + 8
			.FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text(10543)
		End With
			
		With ucBtnClose
			' Close is aligned to the list's right edge, opposite Save.
			.Left = lstFiles.Left + lstFiles.Width - .Width
			.Top = ucBtnSave.Top
			.FontName = LANGUAGE.CurrentFont
			.Caption = TRANSLATION.text(10542)
		End With

		
		'set form properties
		Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
		
		' The form is sized to wrap the list and buttons, then centred on the point given to
		' SetWindowPos.
		Me.Width = lstFiles.Left + lstFiles.Width + 12
		Me.Height = ucBtnSave.Top + ucBtnSave.Height + 16
		Me.Location = New System.Drawing.Point(m_lLeft - Me.Width \ 2, m_lTop - Me.Height \ 2)
		
		With lblTitle
			.Font = lblSelectFormat.Font
			.Text = TRANSLATION.text(10683)
			.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
			.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
			.Width = Me.Width
		End With

		' The list and UI.cFiles are emptied together before refilling so their rows stay aligned.
		' Checking the radio buttons above may already have run the CheckedChanged handler against
		' earlier contents.
		lstFiles.Items.Clear()
		UI.ClearCollection(UI.cFiles)
		bClassMemberPresent = True
			
		If m_oCurrentSession.bEnableBackgroundCollection Then
			bClassMemberPresent = SetFilesToCopyBackground()
			If Not bClassMemberPresent Then
				Call frmDigiLab.ShowDLLErrorWindow("_" & TRANSLATION.text(10821) & "_", True, TRANSLATION.text(10722) & " " & CStr(MSG_IDS.SYSTEM_MESSAGE_ERROR))
			End If
		Else
			
			' Plain Or evaluates every call, so all four devices are scanned even after one
			' returns True. Each call adds its own entries to the list and UI.cFiles.
			bClassMemberPresent = SetFilesToCopy(MSU_DEVICE_MASTER) Or SetFilesToCopy(MSU_DEVICE_SLAVE_1) Or SetFilesToCopy(MSU_DEVICE_SLAVE_2) Or SetFilesToCopy(MSU_DEVICE_SLAVE_3)

			If Not (bClassMemberPresent) Then
				Call frmDigiLab.ShowDLLErrorWindow("_" & TRANSLATION.text(10821) & "_", True, TRANSLATION.text(10722) & " " & CStr(MSG_IDS.SYSTEM_MESSAGE_ERROR))
                bClassMemberPresent = False
            End If
		End If
			
		If bClassMemberPresent Then
			With lstFiles
				.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
				' Every file starts selected, which also enables Save through
				' SelectedIndexChanged.
				For lIndex = 0 To lstFiles.Items.Count - 1
					.SetSelected(lIndex, True)
				Next 
				.Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size)
				.SelectedIndex = 0
				.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
			End With
			' The direct call renames the freshly filled list for the default format. The Checked
			' changes made earlier ran before any files were loaded.
			optFileType_CheckedChanged(optFileType.Item(defaultsave), New System.EventArgs())
			' Modal: this call returns only after Save or Close hides or closes the form.
			Me.ShowDialog()
			Me.BringToFront()
		End If
	End Sub
	
    ''' <summary>
    ''' Replaces UI.cFiles with a single "delegates" WAV entry taken from the session's master
    ''' track. First it makes sure each existing device has its temp folder, and it stops with an
    ''' error window and a recovery-log entry if one cannot be created. In record or
    ''' broadcast-with-play mode it has smSaveWavFiles write the session's WAV files first, with a
    ''' wait cursor shown.
    ''' </summary>
    Private Sub saveMasterTrack()
        Dim i As Integer
        Dim clClassFile As clsFile
        Dim sWavFile As String
        Dim sShortWavFile As String
        Dim sFilePath As String
        Dim sSourceFileName As String
        Dim iMSU As Integer
        Dim sDateString As String
        Dim localDateTime As DateTime

        RECOVERY_LOG.writeCommentStart(Me.Name, ucBtnSave.Name, Nothing)
        If UI.bDetailedFileNames Then
            localDateTime = Now()
            ' Adds "_" + year + two-digit month + two-digit day. Right("0" & month, 2) pads small
            ' values: 3 gives "03", while 11 gives "011" and then "11".
            sDateString = "_" & Year(localDateTime) & VB.Right("0" & Month(localDateTime), 2) & VB.Right("0" & Microsoft.VisualBasic.DateAndTime.Day(localDateTime), 2)
        Else
            sDateString = ""
        End If

        sWavFile = "delegates" & sDateString & ".wav"

        If sWavFile <> vbNullString Then
            If Not FolderExists(MSU.Drive & MSU.TempPath) Then
                If Not CreateFolder(MSU.Drive & MSU.TempPath) Then
                    frmDigiLab.ShowDLLErrorWindow("_" & TRANSLATION.text(10827) & "_", True, TRANSLATION.text(10722) & " " & CStr(MSG_IDS.SYSTEM_MESSAGE_ERROR))
                    RECOVERY_LOG.writeCommentCancel(Me.Name, ucBtnSave.Name, TRANSLATION.text(10827))
                    Exit Sub
                End If
            End If
            If MSU2.Exists Then
                If Not FolderExists(MSU2.Drive & MSU2.TempPath) Then
                    If Not CreateFolder(MSU2.Drive & MSU2.TempPath) Then
                        frmDigiLab.ShowDLLErrorWindow("_" & TRANSLATION.text(10827) & "_", True, TRANSLATION.text(10722) & " " & CStr(MSG_IDS.SYSTEM_MESSAGE_ERROR))
                        RECOVERY_LOG.writeCommentCancel(Me.Name, ucBtnSave.Name, TRANSLATION.text(10827))
                        Exit Sub
                    End If
                End If
            End If
            If MSU3.Exists Then
                If Not FolderExists(MSU3.Drive & MSU3.TempPath) Then
                    If Not CreateFolder(MSU3.Drive & MSU3.TempPath) Then
                        frmDigiLab.ShowDLLErrorWindow("_" & TRANSLATION.text(10827) & "_", True, TRANSLATION.text(10722) & " " & CStr(MSG_IDS.SYSTEM_MESSAGE_ERROR))
                        RECOVERY_LOG.writeCommentCancel(Me.Name, ucBtnSave.Name, TRANSLATION.text(10827))
                        Exit Sub
                    End If
                End If
            End If
            If MSU4.Exists Then
                If Not FolderExists(MSU4.Drive & MSU4.TempPath) Then
                    If Not CreateFolder(MSU4.Drive & MSU4.TempPath) Then
                        frmDigiLab.ShowDLLErrorWindow("_" & TRANSLATION.text(10827) & "_", True, TRANSLATION.text(10722) & " " & CStr(MSG_IDS.SYSTEM_MESSAGE_ERROR))
                        RECOVERY_LOG.writeCommentCancel(Me.Name, ucBtnSave.Name, TRANSLATION.text(10827))
                        Exit Sub
                    End If
                End If
            End If

            ' Name of the master track and the index of the device holding it for this session.
            sSourceFileName = GetMasterTrackName(m_oCurrentSession.lSessionID)
            iMSU = GetMasterTrackDeviceID(m_oCurrentSession.lSessionID)

            If UI.lOperMode = MODE_RECORD Or UI.lOperMode = MODE_BROADCAST_WITH_PLAY Then
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Call smSaveWavFiles(m_oCurrentSession.lSessionID, 0, False)
                Cursor.Current = System.Windows.Forms.Cursors.Default
            End If
            sShortWavFile = ParseFileName(sWavFile, "\")
            sFilePath = VB.Left(sWavFile, Len(sWavFile) - Len(sShortWavFile))
            UI.sMSUFileSavePath = sFilePath
            ' Ensures a .WAV extension. A name without a dot gets ".WAV", and one ending in
            ' another extension also gets it appended, so "x.mp3" becomes "x.mp3.WAV". The check
            ' ignores case.
            i = InStrRev(sShortWavFile, ".")
            If i = 0 Then
                sShortWavFile = sShortWavFile & ".WAV"
                sWavFile = sFilePath & sShortWavFile
            Else
                If UCase(VB.Right(sShortWavFile, 4)) <> ".WAV" Then
                    sShortWavFile = sShortWavFile & ".WAV"
                    sWavFile = sFilePath & sShortWavFile
                End If
            End If

            UI.ClearCollection(UI.cFiles)

            clClassFile = New clsFile
            With clClassFile
                .FileName = sShortWavFile
                .FileNameCopyFrom = sSourceFileName
                ' Device index 0 to 3 chooses the drive of MSU to MSU4. Any other value leaves the
                ' source path unset.
                Select Case iMSU
                    Case 0
                        .FilePathCopyFrom = MSU.Drive
                    Case 1
                        .FilePathCopyFrom = MSU2.Drive
                    Case 2
                        .FilePathCopyFrom = MSU3.Drive
                    Case 3
                        .FilePathCopyFrom = MSU4.Drive
                End Select
                .FileNameCopyTo = .FileName
                .FilePathCopyTo = sFilePath
                ' sRefKey is the count before Add, which makes it the entry's own index and
                ' matches its list row.
                .sRefKey = CStr(UI.cFiles.Count())
                .bSaved = False
                .bSaveTag = True
            End With
            Me.lstFiles.Items.Add(clClassFile.FileName)
            UI.cFiles.Add(clClassFile, CStr(UI.cFiles.Count()))
        End If
        clClassFile = Nothing
    End Sub

    ''' <summary>
    ''' Builds the file list for background collection from WAV files already in the session's
    ''' student track folder. Each present, connected member of the session is matched to a file by
    ''' base name, and an MP3 name is planned for each match. In FREE and LAB supervision modes with
    ''' bSaveToOneFile, members are merged into one file per pair or group. Returns True when at
    ''' least one file was added, and the Function's default of False otherwise.
    ''' </summary>
    Private Function SetFilesToCopyBackground() As Boolean
        Dim clClassFile As clsFile
        Dim sFileName As String
        Dim iAudioFileExtension As String
        Dim iFileCount As Integer
		Dim sFilePath As String
		Dim sTempName As String
		Dim clClassMember As clsStudent = New clsStudent
		Dim clStudentPair As clsStudent = New clsStudent
		Dim clGroupMember As clsStudent = New clsStudent
        Dim iStudentID As String
		Dim IstudentCounter As Integer
        Dim sTextMessage As String
		Dim iPairID As Integer
		Dim iCount As Integer
		Dim iName As Integer
		Dim BNewptr As Boolean
		Dim BfGroupMemberNotFound As Boolean = False
		Dim sTextMsg As String
		Dim sTextStudentName1 As String
		Dim sTextStudentName2 As String
        Dim sStudentRole As String
        Dim datetimenow As Date
		Dim i As Integer
		Dim j As Integer
		Dim k As Integer
		Dim iTempPairs(0) As Integer
		Dim iTempStudents(0) As Integer
		Dim bFileCopied As Boolean
		Dim bfileFound As Boolean
	
		Dim pIndex As Integer = 0
			
		Dim lListSize As Integer

		Dim asFiles() As String
		Dim iFileDim As Integer
		
		GetFileNames()
		
		sFilePath = m_oCurrentSession.sStudentTrackFolder
		
		iFileCount = 0
		' Dir collects every file name in the folder. When the folder is empty asFiles stays
		' Nothing and the function returns False.
		sFileName = Dir(sFilePath & "\")
		Do Until sFileName = ""
			ReDim Preserve asFiles(iFileDim)
			asFiles(iFileDim) = sFileName
			iFileDim = iFileDim + 1
			sFileName = Dir
		Loop
		
		If asFiles Is Nothing Then
			SetFilesToCopyBackground = False
		Else
			For Each clClassMember In GROUP.cGroupMembers 'loop through all group members of class
				If clClassMember.bConnected And clClassMember.Present Then 'only group members that are present in class will have their names listed
					If clClassMember.lSessionID = m_oCurrentSession.lSessionID Then
						bfileFound = False
						'search for current student's file
						i = LBound(asFiles)
						Do While i <= UBound(asFiles) And bfileFound = False 'loop through all data files in class
							' Drops the last four characters, the dot and extension, before
							' comparing: "Anna.wav" matches the member named "Anna". The first
							' match stops the search.
							If Mid(asFiles(i), 1, Len(asFiles(i)) - 4) = clClassMember.sStudentName Then 'compare current data file with current group member name
								bfileFound = True 'current data file matches current group member
								sFileName = asFiles(i)
							End If
							i = i + 1
						Loop
						'file is found, now we can process it
						If bfileFound Then
							' The last three characters must be exactly "wav" or "WAV". A file
							' named "Anna.Wav" is therefore skipped.
							iStudentID = Mid(sFileName, Len(sFileName) - 2, 3)
                            'look for WAV files only
							If iStudentID = "wav" Or iStudentID = "WAV" Then
								sTextStudentName1 = Mid(sFileName, 1, Len(sFileName) - 4)
								bfileFound = False
                                'now look for current student name in class data
								For Each clStudentPair In GROUP.cGroupMembers
									If clStudentPair.lSessionID = m_oCurrentSession.lSessionID Then
										If clStudentPair.sStudentName = sTextStudentName1 Then
											clClassMember = clStudentPair
											bfileFound = True
                                        End If
									End If
								Next 
								If bfileFound Then
									clClassFile = New clsFile
                                    With clClassFile
                                        .FileName = sTextStudentName1 & ".MP3"
                                        .FileNameCopyFrom = sFileName
                                        .FilePathCopyFrom = sFilePath & "\"
                                        .sRefKey = CStr(UI.cFiles.Count())
                                        .bSaved = False
                                        .bStereo = False
                                        .bSaveTag = True
                                    End With
                                    sTempName = ""

                                    If (m_oCurrentSession.ActivityType = FREE_MODE Or m_oCurrentSession.ActivityType = LAB_SUPERVISION_MODE) And UI.bSaveToOneFile Then
                                        If m_oCurrentSession.ActivityType = FREE_MODE Then 'one file for one pair
                                            BNewptr = False
                                            ' iTempPairs records pair IDs already given a file.
                                            ' The slot at k is always a spare one after ReDim, so
                                            ' scanning 0 to UBound - 1 covers just the filled
                                            ' entries: after two pairs k is 2 and slots 0 and 1
                                            ' are checked.
                                            For j = 0 To UBound(iTempPairs) - 1
                                                If iTempPairs(j) = clClassMember.lPairID Then
                                                    BNewptr = True
                                                End If
                                            Next
                                            If BNewptr = False Then
                                                If UI.bDetailedFileNames Then
                                                    sTempName = " (" & GetGroupMemberNames(clClassMember) & ")"
                                                Else
                                                    sTempName = " " & clClassMember.lPairID
                                                End If
                                                ' In plain naming with pair ID 3 and the default
                                                ' prefix, the result is "Group 3 3.MP3". The first
                                                ' member of each pair supplies the source WAV.
                                                sTextMsg = m_sFileNameGroup & " " & clClassMember.lPairID & sTempName & ".MP3"
                                                lstFiles.Items.Add(sTextMsg)
                                                clClassFile.FileName = sTextMsg
                                                UI.cFiles.Add(clClassFile, CStr(UI.cFiles.Count()))
                                                iFileCount = iFileCount + 1
                                                iTempPairs(k) = clClassMember.lPairID
                                                k = k + 1
                                                ReDim Preserve iTempPairs(k)
                                            End If
                                        Else
                                            ' LAB supervision counts members sharing this pair ID
                                            ' across all of GROUP.cGroupMembers, not only this
                                            ' session.
                                            iCount = 0
                                            For Each clGroupMember In GROUP.cGroupMembers
                                                If clGroupMember.lPairID = clClassMember.lPairID Then
                                                    iCount = iCount + 1
                                                End If
                                            Next
                                            ' For a two-member pair the first member seen only
                                            ' records the pair. The "Pair" file is added when the
                                            ' second member is reached, so that member's WAV is
                                            ' the source.
                                            If iCount = 2 Then
                                                BNewptr = False
                                                For i = 0 To UBound(iTempPairs) - 1
                                                    If iTempPairs(i) = clClassMember.lPairID Then
                                                        BNewptr = True
                                                        pIndex = i
                                                    End If
                                                Next
                                                If BNewptr = True Then
                                                    If UI.bDetailedFileNames Then
                                                        sTempName = " (" & GetGroupMemberNames(clClassMember) & ")"
                                                    Else
                                                        sTempName = " " & clClassMember.lPairID
                                                    End If
                                                    sTextMsg = m_sFileNamePair & sTempName & ".MP3"
                                                    lstFiles.Items.Add(sTextMsg)
                                                    clClassFile.FileName = sTextMsg
                                                    UI.cFiles.Add(clClassFile, CStr(UI.cFiles.Count))
                                                    iFileCount = iFileCount + 1
                                                Else
                                                    iTempStudents(k) = clClassMember.lStudentID
                                                    iTempPairs(k) = clClassMember.lPairID
                                                    k = k + 1
                                                    ReDim Preserve iTempPairs(k)
                                                    ReDim Preserve iTempStudents(k)
                                                End If
                                            Else
                                                ' Pairs of other sizes are handled when their first
                                                ' member is reached. All members sharing the pair
                                                ' are recorded, and one "Group" file is added. Later
                                                ' members find the pair already recorded and add
                                                ' nothing.
                                                BNewptr = False
                                                For i = 0 To UBound(iTempPairs) - 1
                                                    If iTempPairs(i) = clClassMember.lPairID Then
                                                        BNewptr = True
                                                    End If
                                                Next
                                                If BNewptr = False Then
                                                    sTempName = ""
                                                    For Each clGroupMember In GROUP.cGroupMembers
                                                        If clGroupMember.lPairID = clClassMember.lPairID Then
                                                            sTempName = sTempName & "-" & clGroupMember.lStudentID + 1
                                                            iTempStudents(k) = clGroupMember.lStudentID
                                                            iTempPairs(k) = clGroupMember.lPairID
                                                            k = k + 1
                                                            ReDim Preserve iTempPairs(k)
                                                            ReDim Preserve iTempStudents(k)
                                                        End If
                                                    Next
                                                    If UI.bDetailedFileNames Then
                                                        sTempName = " (" & GetGroupMemberNames(clClassMember) & ")"
                                                    Else
                                                        sTempName = " " & clClassMember.lPairID
                                                    End If
                                                    sTextMsg = m_sFileNameGroup & sTempName & ".MP3"
                                                    lstFiles.Items.Add(sTextMsg)
                                                    clClassFile.FileName = sTextMsg
                                                    UI.cFiles.Add(clClassFile, CStr(UI.cFiles.Count))
                                                    iFileCount = iFileCount + 1
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' Per-student files: speech recognition and six hats add
                                        ' the role and the date, interpretation uses the entered
                                        ' ID as the name, and other modes add "__" and the date
                                        ' unless detailed names are off or the activity is GEPT.
                                        If m_oCurrentSession.ActivityType = SPEECH_RECOGNITION_MODE Or m_oCurrentSession.ActivityType = SIX_HATS_MODE Then
                                            If UI.bDetailedFileNames Then
                                                datetimenow = Now
                                                Select Case clClassMember.STS_Role
                                                    Case clsStudent.STS_TYPE.INTERPRETER
                                                        sStudentRole = "Interpreter"
                                                    Case clsStudent.STS_TYPE.DELEGATE_Renamed
                                                        sStudentRole = TRANSLATION.text(11118)
                                                    Case clsStudent.STS_TYPE.OBSERVER
                                                        sStudentRole = TRANSLATION.text(11117)
                                                End Select
                                                sTempName = "_" & sStudentRole & "_" & Year(datetimenow) & Microsoft.VisualBasic.Right("0" & Month(datetimenow), 2) & Microsoft.VisualBasic.Right("0" & Microsoft.VisualBasic.DateAndTime.Day(datetimenow), 2)
                                            Else
                                                sTempName = ""
                                            End If
                                        Else
                                            If m_oCurrentSession.ActivityType = INTERPRETATION_MODE Then
                                                sTextStudentName1 = clClassMember.sEnteredID
                                                sTempName = ""
                                            Else
                                                If UI.bDetailedFileNames And m_oCurrentSession.ActivityType <> GEPT Then
                                                    datetimenow = Now
                                                    sTempName = "__" & Year(datetimenow) & Microsoft.VisualBasic.Right("0" & Month(datetimenow), 2) & Microsoft.VisualBasic.Right("0" & Microsoft.VisualBasic.DateAndTime.Day(datetimenow), 2)
                                                Else
                                                    sTempName = ""
                                                End If
                                            End If
                                        End If
                                        ' The file is added to the list and to UI.cFiles in the
                                        ' same step, keeping row and index in line.
                                        clClassFile.FileName = sTextStudentName1 & sTempName & ".MP3"
                                        lstFiles.Items.Add(sTextStudentName1 & sTempName & ".MP3")
                                        UI.cFiles.Add(clClassFile, CStr(UI.cFiles.Count))
                                        iFileCount = iFileCount + 1
                                    End If
								End If
							End If
						End If
					End If
				End If
			Next 
			If iFileCount > 0 Then
				SetFilesToCopyBackground = True
			End If
		End If
	End Function
	''' <summary>
	''' Adds the tracks held on one device to the list and UI.cFiles, and returns True if it added
	''' any. Nothing happens for a device that does not exist. For the master device in delegate
	''' sessions it may add a single master track through saveMasterTrack. Each present, connected
	''' member of the session is given a name, checked for a track on the device, and filtered by
	''' role. A name already in the list is skipped, so a file found on a second device is not
	''' listed twice.
	''' </summary>
	Private Function SetFilesToCopy(ByRef DeviceID As Short) As Boolean
        Dim clGroupMember As clsStudent = New clsStudent
        Dim sFileName As String
        Dim clClassMember As clsStudent = New clsStudent
        Dim clClassFile As clsFile
        Dim m_bFileCopied As Boolean
        Dim iFileCount As Integer
        Dim iStudentID As String
        Dim sTextMessage As String
        Dim sTextStudentName As String
        Dim sStudentRole As String
        Dim datetimenow As Date
        Dim bFileExists As Boolean
        Dim bAudioFileExists As Boolean
        Dim iAudioFileExtension As String
        Dim pIndex As Integer
        Dim clstudent As clsStudent
		' The following need to be defined based on operating mode RECORD/PLAYBACK
		
        Dim source1 As String
        Dim source2 As String
        Dim source3 As String
		Dim source4 As String
		
        Dim fGroupMembers() As Integer
        Dim fOrder() As Integer
		
        Dim iCount As Integer
		
		' The function name doubles as a result variable and starts False.
		SetFilesToCopy = False
		
		iFileCount = 0
		
        Dim bMsuNotPresent As Boolean = True
		
		
		Select Case DeviceID
			Case MSU_DEVICE_MASTER
				If MSU.Exists Then
					bMsuNotPresent = False
				End If
				
			Case MSU_DEVICE_SLAVE_1
				If MSU2.Exists Then
					bMsuNotPresent = False
				End If
				
			Case MSU_DEVICE_SLAVE_2
				If MSU3.Exists Then
					bMsuNotPresent = False
				End If
				
			Case MSU_DEVICE_SLAVE_3
				If MSU4.Exists Then
					bMsuNotPresent = False
				End If
				
		End Select
		
		If Not bMsuNotPresent Then
			
			
			If m_CollectToUsb = True And True = SetFilesToCopy Then
				source1 = "\\" & MSU.IpAddress & MSU.UsbMountFolder
				source2 = "\\" & MSU2.IpAddress & MSU2.UsbMountFolder
				source3 = "\\" & MSU3.IpAddress & MSU3.UsbMountFolder
                source4 = "\\" & MSU4.IpAddress & MSU4.UsbMountFolder
            Else
                source1 = MSU.Drive
                source2 = MSU2.Drive
                source3 = MSU3.Drive
                source4 = MSU4.Drive
			End If
			
			With frmDigiLab
				ReDim fGroupMembers(0)
                ReDim fOrder(0)
                iCount = 0
				
				' Only delegate program sources with unchanged tracks and bDelegateSaveOneFile, on
				' the master device, produce the single master-track file. The delegates' own
				' tracks are dropped further down in that case.
				If m_oCurrentSession.ActivityType = SPEECH_RECOGNITION_MODE Or m_oCurrentSession.ActivityType = SIX_HATS_MODE Then
					If VB.Left(m_oCurrentSession.ProgSourceName, Len("ProgramSource_STS_DELEGATE_")) = "ProgramSource_STS_DELEGATE_" Then
						If m_oCurrentSession.bStudentTracksChanged Then
						Else
							If UI.bDelegateSaveOneFile And DeviceID = MSU_DEVICE_MASTER Then
                                saveMasterTrack()
								iFileCount = iFileCount + 1
							End If
						End If
					End If
				End If
				' pIndex holds the last pair ID written in one-file mode. Its start value of -1
				' lets the first pair through, and consecutive members of the same pair are then
				' skipped.
				pIndex = -1
				For Each clClassMember In GROUP.cGroupMembers 'loop through all group members of class
					If clClassMember.bConnected And clClassMember.Present Then 'only group members that are present in class will have their names listed
						If clClassMember.lSessionID = m_oCurrentSession.lSessionID Then
							'now we are sure that member belongs to current class
							If m_oCurrentSession.ActivityType = INTERPRETATION_MODE Or m_oCurrentSession.ActivityType = 2021 Then
                                If m_oCurrentSession.ActivityType = INTERPRETATION_MODE Then
                                    sTextStudentName = .lblStudentPair(clClassMember.lStudentID).Text
                                End If
                                If m_oCurrentSession.ActivityType = 2021 Then
                                    sTextStudentName = CStr(.lblStudentPair(clClassMember.lStudentID).Tag)
                                End If
                            Else
                                If m_oCurrentSession.ActivityType = GEPT Then
                                    sTextStudentName = m_sGEPTCode & "-" & m_lGEPTSessionNum & clClassMember.sStudentName
                                Else
                                    'let's take the student's full name
                                    sTextStudentName = clClassMember.sStudentName
                                End If
                            End If
                            ' Falls back to the student's name when the chosen source gives an
                            ' empty name.
                            If sTextStudentName = vbNullString Then
                                sTextStudentName = clClassMember.sStudentName
                            End If
                            ' Outside demonstration mode a file is listed only if the member's
                            ' track exists on this device. Demonstration mode assumes every track
                            ' exists.
                            If UI.lOperMode <> MODE_DEMONSTRATION Then
                                Select Case DeviceID
                                    Case MSU_DEVICE_MASTER
                                        If FileExists(source1 & clClassMember.StudentTrackName) Then
                                            bFileExists = True
                                        Else
                                            bFileExists = False
                                        End If
                                    Case MSU_DEVICE_SLAVE_1
                                        If FileExists(source2 & clClassMember.StudentTrackName) Then
                                            bFileExists = True
                                        Else
                                            bFileExists = False
                                        End If
                                    Case MSU_DEVICE_SLAVE_2
                                        If FileExists(source3 & clClassMember.StudentTrackName) Then
                                            bFileExists = True
                                        Else
                                            bFileExists = False
                                        End If
                                    Case MSU_DEVICE_SLAVE_3
                                        If FileExists(source4 & clClassMember.StudentTrackName) Then
                                            bFileExists = True
                                        Else
                                            bFileExists = False
                                        End If
                                End Select
                            Else
                                bFileExists = True
                            End If

                            ' Observers never get a file. Delegates get one when tracks changed,
                            ' or when the single-file option is off, since otherwise the master
                            ' track stands in for them.
                            If m_oCurrentSession.ActivityType = SPEECH_RECOGNITION_MODE Or m_oCurrentSession.ActivityType = SIX_HATS_MODE Then
                                If clClassMember.STS_Role = clsStudent.STS_TYPE.OBSERVER Then
                                    bFileExists = False
                                End If
                            End If
                            If m_oCurrentSession.ActivityType = SPEECH_RECOGNITION_MODE Or m_oCurrentSession.ActivityType = SIX_HATS_MODE Then
                                If clClassMember.STS_Role = clsStudent.STS_TYPE.DELEGATE_Renamed Then
                                    If m_oCurrentSession.bStudentTracksChanged Then
                                        bFileExists = True
                                    Else
                                        If UI.bDelegateSaveOneFile Then
                                            bFileExists = False
                                        Else
                                            bFileExists = True
                                        End If
                                    End If
                                End If
                            End If

                            If bFileExists Then
                                clClassFile = New clsFile
                                With clClassFile
                                    ' This name is provisional and is replaced below once the
                                    ' suffix and grouping are known.
                                    .FileName = sTextStudentName & ".MP3"
                                    If UI.lOperMode = MODE_DEMONSTRATION Then
                                        .FileNameCopyFrom = .FileNameMP3
                                    Else
                                        .FileNameCopyFrom = clClassMember.StudentTrackName
                                    End If
                                    Select Case DeviceID
                                        Case MSU_DEVICE_MASTER
                                            .FilePathCopyFrom = source1 & "\"
                                        Case MSU_DEVICE_SLAVE_1
                                            .FilePathCopyFrom = source2 & "\"
                                        Case MSU_DEVICE_SLAVE_2
                                            .FilePathCopyFrom = source3 & "\"
                                        Case MSU_DEVICE_SLAVE_3
                                            .FilePathCopyFrom = source4 & "\"
                                    End Select
                                    .sRefKey = CStr(UI.cFiles.Count())
                                    .bSaved = False
                                    .bStereo = False
                                End With
                                ' Interpreter tracks in speech recognition and six hats are marked
                                ' stereo. All other tracks stay mono.
                                If (m_oCurrentSession.ActivityType = SPEECH_RECOGNITION_MODE OrElse m_oCurrentSession.ActivityType = SIX_HATS_MODE) AndAlso clClassMember.STS_Role = clsStudent.STS_TYPE.INTERPRETER Then
                                    clClassFile.bStereo = True
                                End If
                                sTextMessage = ""
                                If m_oCurrentSession.ActivityType = SPEECH_RECOGNITION_MODE Or m_oCurrentSession.ActivityType = SIX_HATS_MODE Then
                                    If UI.bDetailedFileNames Then
                                        datetimenow = Now
                                        Select Case clClassMember.STS_Role
                                            Case clsStudent.STS_TYPE.INTERPRETER
                                                sStudentRole = "Interpreter"
                                            Case clsStudent.STS_TYPE.DELEGATE_Renamed
                                                sStudentRole = TRANSLATION.text(11118) 'delegate
                                            Case clsStudent.STS_TYPE.OBSERVER
                                                sStudentRole = TRANSLATION.text(11117) 'observer
                                        End Select
                                        sTextMessage = "_" & sStudentRole & "_" & Year(datetimenow) & Microsoft.VisualBasic.Right("0" & Month(datetimenow), 2) & Microsoft.VisualBasic.Right("0" & Microsoft.VisualBasic.DateAndTime.Day(datetimenow), 2)
                                    Else
                                        sTextMessage = ""
                                    End If
                                Else
                                    If m_oCurrentSession.ActivityType = INTERPRETATION_MODE Then
                                        sTextStudentName = clClassMember.sEnteredID
                                        sTextMessage = ""
                                    Else
                                        If UI.bDetailedFileNames And m_oCurrentSession.ActivityType <> GEPT Then
                                            datetimenow = Now
                                            sTextMessage = "__" & Year(datetimenow) & Microsoft.VisualBasic.Right("0" & Month(datetimenow), 2) & Microsoft.VisualBasic.Right("0" & Microsoft.VisualBasic.DateAndTime.Day(datetimenow), 2)
                                        Else
                                            sTextMessage = ""
                                        End If
                                    End If
                                End If
                                m_bFileCopied = False
                                ' One-file mode names the file after the pair: translated prefix,
                                ' "-", pair ID, a space, the members' names joined by "-", then
                                ' the suffix. For pair 2 with Ann and Ben this gives "<prefix>-2
                                ' Ann-Ben.MP3". str is never empty because the current member is
                                ' itself in GROUP.cGroupMembers, so the last character removed is
                                ' always a dash.
                                If (UI.ActiveSession.ActivityType = FREE_MODE Or UI.ActiveSession.ActivityType = LAB_SUPERVISION_MODE) And UI.bSaveToOneFile = True Then
                                    If pIndex = clClassMember.lPairID Then
                                        Continue For
                                    End If
                                    pIndex = clClassMember.lPairID
                                    Dim str As String = ""
                                    For Each clstudent In GROUP.cGroupMembers
                                        If clstudent.lPairID = clClassMember.lPairID Then str &= clstudent.sStudentName & "-"
                                    Next
                                    clClassFile.FileName = TRANSLATION.text(10581) & "-" & clClassMember.lPairID.ToString() & " " & str.Substring(0, str.Length() - 1) + (sTextMessage) & ".MP3"
                                Else
                                    clClassFile.FileName = sTextStudentName & (sTextMessage) & ".MP3"
                                End If

                                ' A name already in the list, from an earlier member or an earlier
                                ' device's call, is not added again. The file is added to
                                ' UI.cFiles only when it enters the list, which keeps the two
                                ' aligned.
                                If (lstFiles.Items.Contains(clClassFile.FileName) = False) Then
                                    m_bFileCopied = True
                                    lstFiles.Items.Add(clClassFile.FileName)
                                End If
                                If m_bFileCopied Then
                                    UI.cFiles.Add(clClassFile, CStr(UI.cFiles.Count))
                                    iFileCount = iFileCount + 1
                                    m_bFileCopied = False
								End If
							End If
						End If
					End If
				Next 
			End With
		End If
		If iFileCount > 0 Then
			SetFilesToCopy = True
		End If
		
		clClassMember = Nothing
        clGroupMember = Nothing
        clClassFile = Nothing
    End Function
	
	''' <summary>
	''' Lights the hovered button with image 1 and restores image 0 on the others. Repeated calls
	''' for the same control return early. Any other control, such as lblTitle, simply clears both
	''' buttons.
	''' </summary>
	Private Sub SetButtonHilit(ByVal cHilitControl As System.Windows.Forms.Control)
        If m_cLastHilit IsNot Nothing Then
            If m_cLastHilit.Name = cHilitControl.Name Then
                Exit Sub
            End If
        End If

		UnhilitControls()
		
        Select Case cHilitControl.Name
            Case "ucBtnSave"
			If ucBtnSave.Enabled Then
				ucBtnSave.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image
			End If
            Case "ucBtnClose"
			If ucBtnClose.Enabled Then
				ucBtnClose.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(1).Image
			End If
		End Select
		m_cLastHilit = cHilitControl
	End Sub
	
	''' <summary>
	''' Disabled buttons keep whatever picture they already show.
	''' </summary>
	Public Sub UnhilitControls()
		If ucBtnSave.Enabled Then
			ucBtnSave.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(0).Image
		End If
		If ucBtnClose.Enabled Then
			ucBtnClose.ButtonUpPicture = frmDigiLab.imgBtn1500.Item(0).Image
		End If
	End Sub
	
	Private Sub ucBtnSave_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnSave.MouseMove
		SetButtonHilit(Me.ucBtnSave)
	End Sub
	
	''' <summary>
	''' Save is enabled only while at least one file is selected.
	''' </summary>
	Private Sub lstFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFiles.SelectedIndexChanged
		ucBtnSave.Enabled = (lstFiles.SelectedItems.Count > 0)
	End Sub
	
	''' <summary>
	''' A second handler for the same MouseMove event with an empty body. Highlighting is done by
	''' the EventArgs handler above.
	''' </summary>
	Private Sub ucBtnSave_MouseMove(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucBtnSave.MouseMove
	End Sub
	
	Private Sub ucBtnClose_MouseMove(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucBtnClose.MouseMove
	End Sub
End Class
