' A dialog form that works in one of two modes, chosen by FolderSelectionWindow before it is
' shown: picking a folder in ExplorerTreeView1, or picking a media or program source file and,
' when needed, copying it into a folder chosen in FolderTreeView1. The caller sets the write-only
' properties, then Load lays out every control, and timerStart raises WindowLoaded once layout is
' done. In file mode SelectFile asks the main window for a file and either accepts it at once or
' shows this form so the user can pick a copy destination, after which OK runs CopyFile. The flags
' m_bProgramSourceOK, m_bFileSelectionCanceled and m_sFileName are written along that path and
' read in FormClosing, which writes the outcome to the active session.
Option Strict Off
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.IO
Imports Treeview
Imports Scripting

''' <summary>
''' Uses frmDigiLab, UI, TRANSLATION and MSU directly for position, remembered folders, texts and
''' session state, so it depends on those being set up first.
''' </summary>
Friend Class frmFileSelection
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised once, from the timer tick after Load has finished the layout.
    ''' </summary>
    Public Event WindowLoaded()
    ''' <summary>
    ''' Carries the tree path on OK, or a null string on Cancel.
    ''' </summary>
    Public Event FolderSelected(ByRef sFolder As String)
    ''' <summary>
    ''' Raised from SelectFile with an accepted name, from Cancel with a null string, and from
    ''' FormClosing when JustSelect is set.
    ''' </summary>
    Public Event FileSelected(ByRef sFileName As String)

	''' <summary>
	''' Message forms are created just before each modal show and disposed right after, and they are
	''' declared WithEvents so their ButtonPressed handlers run while ShowDialog is open.
	''' </summary>
	Private WithEvents fCopyToMSUMessage As frmSimpleMessage
	WithEvents fFileExistsMessage As frmSimpleMessage
	WithEvents fFolderErrorMessage As frmSimpleMessage
	''' <summary>
	''' Must be WithEvents: its WindowLoaded handler is what calls StartSaving, so without it the
	''' save dialog would open and never copy.
	''' </summary>
	WithEvents fSaveFile As frmSaveFile
	
	''' <summary>
	''' Set by the copy prompt, or set directly when no MEDIA_FILE program source key exists, and
	''' decides whether SelectFile shows this form for a destination.
	''' </summary>
	Private m_bCopyToMSU As Boolean
	Private m_bExecuteMediaPlayer As Boolean
	Private m_bFolderSelectionWindow As Boolean
	''' <summary>
	''' Gates the copy in CopyFile; set by demo mode, by a target that does not exist yet, or by
	''' button 0 of the file-exists message.
	''' </summary>
	Private m_bOKButtonPressed As Boolean
	''' <summary>
	''' Read on closing: False makes FormClosing clear the session's program source file name.
	''' </summary>
	Private m_bProgramSourceOK As Boolean
	''' <summary>
	''' Selects the branch in SelectFile: 0 uses the MSU open folder, 2 the student media path, and
	''' any other value the media open folder.
	''' </summary>
	Private m_lFileType As Integer
	Private m_sFileName As String
	Private m_bJustSelect As Boolean
	Private m_sFolderName As String
	''' <summary>
	''' NodeSelected enables OK only while this is a null string.
	''' </summary>
	Private m_newPath As String
	''' <summary>
	''' When True, SelectFile falls back to the remembered folder and leaves remembered folders
	''' unchanged, and FormClosing does not store the name.
	''' </summary>
	Private m_bFileSelectionCanceled As Boolean = False


    'MOVING POSITION PROPERTIES
    Private MOVE_OFFSET_X As Integer
    ''' <summary>
    ''' Mouse position inside the title label at left-button press, used to drag the form by its
    ''' title.
    ''' </summary>
    Private MOVE_OFFSET_Y As Integer
    Const OFFSET_X As Short = 150
    Const OFFSET_Y As Short = 50

	''' <summary>
	''' When True, closing only raises FileSelected with the current name and leaves the session
	''' untouched.
	''' </summary>
	Public WriteOnly Property JustSelect() As Boolean
		Set(ByVal Value As Boolean)
			m_bJustSelect = Value
		End Set
	End Property
	Public WriteOnly Property FileType() As Integer
		Set(ByVal Value As Integer)
			m_lFileType = Value
		End Set
	End Property
	Public WriteOnly Property FileName() As String
		Set(ByVal Value As String)
			m_sFileName = Value
		End Set
	End Property
	Public WriteOnly Property FolderSelectionWindow() As Boolean
		Set(ByVal Value As Boolean)
			m_bFolderSelectionWindow = Value
		End Set
	End Property
	Public WriteOnly Property FolderName() As String
		Set(ByVal Value As String)
			m_sFolderName = Value
		End Set
	End Property
	
	''' <summary>
	''' Shows the message modally; the answer comes back through fFileExistsMessage_ButtonPressed,
	''' which sets m_bOKButtonPressed before ShowDialog returns.
	''' </summary>
	Private Sub ShowFileExistsMessage(ByRef sFileName As String)
		fFileExistsMessage = New frmSimpleMessage
		With fFileExistsMessage
			.SetTitleCaption(TRANSLATION.text(10722) & " " & 7000)
			.SetMessage("_" & TRANSLATION.text(10576) & TRANSLATION.text(10506) & Space(5) & sFileName & "__" & TRANSLATION.text(10801) & "_")
			.StartPosition = FormStartPosition.CenterScreen
			.ShowDialog(Me)
		End With
		fFileExistsMessage.Dispose()
		fFileExistsMessage = Nothing
	End Sub
	
	''' <summary>
	''' A single-button message whose handler only closes it, so the caller just stops after it
	''' returns.
	''' </summary>
	Private Sub ShowFolderErrorMessage(ByRef sMessage As String)
        fFolderErrorMessage = New frmSimpleMessage
        With fFolderErrorMessage
            .SetTitleCaption(TRANSLATION.text(10722) & " " & 7000)
            .SetMessage("_" & sMessage & "_")
            .SetButtonCaption(TRANSLATION.text(10621), 99, "99")
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog(Me)
        End With
        fFolderErrorMessage.Dispose()
		fFolderErrorMessage = Nothing
	End Sub
	
	''' <summary>
	''' Button 0 allows the copy, button 1 blocks it, and any other id leaves the previous value.
	''' </summary>
	Private Sub fFileExistsMessage_ButtonPressed(ByRef iButtonID As Short) Handles fFileExistsMessage.ButtonPressed
		fFileExistsMessage.Close()
        Select Case iButtonID
            Case 0
                m_bOKButtonPressed = True
            Case 1
                m_bOKButtonPressed = False
        End Select
	End Sub
	
	Private Sub fFolderErrorMessage_ButtonPressed(ByRef iButtonID As Short) Handles fFolderErrorMessage.ButtonPressed
        fFolderErrorMessage.Close()
	End Sub
	
	Private Sub frmFileSelection_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
	End Sub
	
	''' <summary>
	''' Each control is placed relative to the one laid out before it, so the order of these blocks
	''' matters.
	''' </summary>
	Private Sub frmFileSelection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If Not m_bFolderSelectionWindow Then
            frmDigiLab.BringToFront()
            ' In file mode the form is parked off-screen so it can be laid out without being seen
            ' until SelectFile decides whether a destination is needed.
            Me.Location = New Drawing.Point(-2000, -2000)
        End If

        With lblCopyFile
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .Top = lblTitle.Top + lblTitle.Height + 10
            .Left = 10
            .Text = TRANSLATION.text(10726) & TRANSLATION.text(10506)
        End With

        With txtFile
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(36, 26, 23))
            .Top = lblCopyFile.Top
            .Left = lblCopyFile.Left + lblCopyFile.Width
            .Height = lblCopyFile.Height - 5
            ' Only the file name part is shown; the full path stays in m_sFileName.
            .Text = " " & ParseFileName(m_sFileName, "\")
        End With

        With lblCopyPath
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .Top = lblCopyFile.Top + lblCopyFile.Height + 3
            .Left = 10
            .Text = TRANSLATION.text(10725) & TRANSLATION.text(10506)
        End With

        With txtPath
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
            .BackColor = txtFile.BackColor
            .ForeColor = txtFile.ForeColor
            .Width = txtFile.Width
            .Top = lblCopyPath.Top
            .Left = lblCopyPath.Left + lblCopyPath.Width
            .Height = lblCopyPath.Height - 5
            .Text = " " & m_sFolderName
        End With

        With imgDirUp
            .Top = lblCopyPath.Top + lblCopyPath.Height + 10
            .Cursor = System.Windows.Forms.Cursors.Hand
            ToolTip1.SetToolTip(imgDirUp, TRANSLATION.text(10723))
        End With

        With imgCreateDir
            .Top = imgDirUp.Top
            .Cursor = System.Windows.Forms.Cursors.Hand
            ToolTip1.SetToolTip(imgCreateDir, TRANSLATION.text(10703))
        End With

        With ExplorerTreeView1
            .TextNewFolder = TRANSLATION.text(11347, "New Folder")
            ' Every node selection in the explorer tree goes through NodeSelected, which keeps
            ' txtPath, the file list and the OK button in step.
            .SelectedNodeEvent = New SelectedEvent(AddressOf NodeSelected)

            If m_bFolderSelectionWindow Then
                If m_sFolderName = vbNullString Then
                    ' With no folder given, folder mode starts at My Documents.
                    m_sFolderName = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                End If
                .SelectNodeByPath(m_sFolderName)
                lblTitle.Text = TRANSLATION.text(10724)
            Else
                lblTitle.Text = TRANSLATION.text(10551)
                FolderTreeView1.Visible = False
                ' In file mode FolderTreeView1 is rooted at the remembered MSU folder and supplies
                ' CopyFile's destination.
                FolderTreeView1.RootPath = UI.sMSUFileOpenPath
                FolderTreeView1.RootHeader = TRANSLATION.text(10614)
            End If

            .Top = imgDirUp.Top + imgDirUp.Height + 3
            .Left = 10
            .Height = 270
        End With

        With FolderTreeView1
            If Not m_bFolderSelectionWindow Then
                .RootPath = UI.sMSUFileOpenPath
                .RootHeader = TRANSLATION.text(10614)
                lblTitle.Text = TRANSLATION.text(10551)
                .Visible = True
            End If
            .Top = imgDirUp.Top + imgDirUp.Height + 3
            .Left = 10
            .Height = 270
        End With

        ' The file list is display only (disabled), filtered to WAV, MP3 and WMA, and follows the
        ' tree's path.
        With flMSU
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
            .Top = ExplorerTreeView1.Top
            .Left = ExplorerTreeView1.Left + ExplorerTreeView1.Width
            .Enabled = False
            If Not ExplorerTreeView1.Path Is Nothing Then .Path = ExplorerTreeView1.Path
            .Pattern = ("*.WAV;*.MP3;*.WMA")
            .Height = ExplorerTreeView1.Height
        End With

        With ucBtnOK
            .FontName = LANGUAGE.CurrentFont
            .Left = ExplorerTreeView1.Left + 10
            .Top = ExplorerTreeView1.Top + ExplorerTreeView1.Height + 10
            .Caption = TRANSLATION.text(10621)
            SetButtonProperties(ucBtnOK, 1500)
        End With

        With ucBtnCancel
            .FontName = LANGUAGE.CurrentFont
            .Left = ExplorerTreeView1.Left + ExplorerTreeView1.Width - 10
            .Top = ucBtnOK.Top
            .Caption = TRANSLATION.text(10522)
            SetButtonProperties(ucBtnCancel, 1500)
        End With

        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
        ' Size comes from the tree and list widths plus a 20 margin, with the height ending 10
        ' below the OK button.
        Me.Width = ExplorerTreeView1.Width + flMSU.Width + 20
        Me.Height = ucBtnOK.Top + ucBtnOK.Height + 10

        If m_bFolderSelectionWindow Then 'if folder selection then position in center
            ' Centers on the classroom picture using integer division: Left 0, picture Left 100,
            ' Width 900 and form width 400 give 1000 \ 2 - 200 = 300.
            Me.Left = ((frmDigiLab.Left + frmDigiLab.picClassroom.Left + frmDigiLab.picClassroom.Width) \ 2 - (Me.Width \ 2))
            Me.Top = ((frmDigiLab.Top + frmDigiLab.picClassroom.Top + frmDigiLab.picClassroom.Height) \ 2 - (Me.Height \ 2))
        End If

        With lblTitle
            .Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
            .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
            .Width = Me.Width
        End With

        ' Text box widths are set only now because they depend on the final form width; 25 keeps a
        ' right margin.
        txtFile.Width = Me.Width - lblCopyFile.Width - 25
        txtPath.Width = txtFile.Width

        ' The tick runs after Load returns, so visibility and WindowLoaded come after the layout
        ' is complete.
        timerStart.Enabled = True

        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' lblTitle matches no case in SetButtonHilit, so moving over the form resets both buttons to
    ''' their normal picture.
    ''' </summary>
    Private Sub frmFileSelection_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        SetButtonHilit(Me.lblTitle)
    End Sub

    ''' <summary>
    ''' Folder mode writes nothing here; in file mode an accepted, not canceled name is stored, and
    ''' a not accepted one clears the session's program source.
    ''' </summary>
    Private Sub frmFileSelection_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ucBtnCancel.FreeMemory()
        ucBtnOK.FreeMemory()

        If m_bJustSelect Then
            RaiseEvent FileSelected(m_sFileName)
        Else
            If Not m_bFolderSelectionWindow Then
                If m_bProgramSourceOK Then

                    If m_bFileSelectionCanceled = False Then
                        UI.ActiveSession.ProgSourceFileName = m_sFileName
                    End If
                Else
                    UI.ActiveSession.ProgSourceFileName = vbNullString
                End If
            End If
        End If
    End Sub

    Private Sub fSaveFile_FileSaved1(ByVal oFile As clsFile) Handles fSaveFile.FileSaved
        APPLOG.WriteLine("File saved: " & oFile.FileCopyTo)
    End Sub

    Private Sub fSaveFile_WindowLoaded() Handles fSaveFile.WindowLoaded
        fSaveFile.StartSaving()
    End Sub

    ''' <summary>
    ''' If setting the file list path raises an error, the path is retried as the FileSystemObject
    ''' short path; a folder that does not exist clears txtPath and disables OK.
    ''' </summary>
    Private Sub NodeSelected(ByVal path As String)

        Dim myfso As New FileSystemObject
        Err.Clear()
        If FolderExists(path) Then
            txtPath.Text = path
            On Error Resume Next
            flMSU.Path = path
            If Err.Number <> 0 Then
                Err.Clear()
                flMSU.Path = myfso.GetFolder(path).ShortPath
            End If
            On Error GoTo 0
            myfso = Nothing

            If m_newPath = vbNullString Then
                ucBtnOK.Enabled = True
            End If
        Else
            txtPath.Text = vbNullString
            ucBtnOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' One-shot: the timer disables itself, shows the form only in folder mode, and leaves file
    ''' mode hidden and off-screen.
    ''' </summary>
    Private Sub timerStart_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerStart.Tick
        timerStart.Enabled = False
        Me.Visible = m_bFolderSelectionWindow
        RaiseEvent WindowLoaded()
    End Sub

    ''' <summary>
    ''' Gets a name from the main window's chooser, then either accepts it, shows this form for a
    ''' copy destination, or closes when the name is empty.
    ''' </summary>
    Public Sub SelectFile()

        Dim sTempFileName As String
        ' On cancel this remembered folder, not a file, replaces the chosen name.
        sTempFileName = UI.sMediaFileOpenPath

        ' Places the form near the classroom's left side: picture width 1000 and form width 300
        ' give Left = main Left + 200 - 100.
        Me.Left = frmDigiLab.Left + (frmDigiLab.picClassroom.Width \ 5 - (Me.Width \ 3))
        Me.Top = (frmDigiLab.Top + frmDigiLab.picClassroom.Height) \ 5

        If m_lFileType = 0 Then		'media files

            m_sFileName = frmDigiLab.GetMediaFileName(UI.sMSUFileOpenPath, True, False, False)

        ElseIf m_lFileType = 2 Then

            m_sFileName = frmDigiLab.GetMediaFileName(frmDigiLab.StudentMediaPath, False, False, False)
            If m_bFileSelectionCanceled Then
                m_sFileName = sTempFileName
            End If
        Else
            m_sFileName = frmDigiLab.GetMediaFileName(UI.sMediaFileOpenPath, False, False, m_bFileSelectionCanceled)

            If m_bFileSelectionCanceled Then
                m_sFileName = sTempFileName
            End If
        End If

        frmDigiLab.TopMost = False
        txtFile.Text = " " & ParseFileName(m_sFileName, "\")

        Dim Index As Integer

        ' An empty name marks the source as not OK, so FormClosing clears the session's program
        ' source.
        If m_sFileName = vbNullString Then
            m_bProgramSourceOK = False
            Me.Close()
            Exit Sub
        End If

        If m_lFileType = 0 Then
            m_bExecuteMediaPlayer = False
            m_bCopyToMSU = False

            ' InStr returns 1 only when the lower-cased name starts with the MSU drive, for
            ' example a drive "D:" and "d:\music\a.wav".
            If InStr(LCase(m_sFileName), LCase(MSU.Drive)) <> 1 Then
                If KeyExistsInCollection("ProgramSource_MEDIA_FILE", UI.cProgramSources, Index) Then
                    ' The prompt's answer arrives in fCopyToMSUMessage_ButtonPressed while
                    ' ShowDialog is open, so m_bCopyToMSU is already set when it returns.
                    fCopyToMSUMessage = New frmSimpleMessage
                    With fCopyToMSUMessage
                        .SetMessage("_" & TRANSLATION.text(10803) & vbNewLine & vbNewLine & TRANSLATION.text(10804) & "_")
                        .SetButtonCaption(TRANSLATION.text(10702), TRANSLATION.text(10619), "99")
                        .StartPosition = FormStartPosition.CenterScreen
                        .ShowDialog(Me)
                    End With
                    fCopyToMSUMessage.Dispose()
                    fCopyToMSUMessage = Nothing
                Else
                    m_bCopyToMSU = True
                End If

                If m_bCopyToMSU Then
                    Dim sTempFileDirectory As String
                    sTempFileDirectory = m_sFileName.Substring(0, m_sFileName.LastIndexOf("\"))

                    Me.Left = ((frmDigiLab.Left + frmDigiLab.picClassroom.Left + frmDigiLab.picClassroom.Width) \ 2 - (Me.Width \ 2))
                    Me.Top = ((frmDigiLab.Top + frmDigiLab.picClassroom.Top + frmDigiLab.picClassroom.Height) \ 2 - (Me.Height \ 2))
                    ' The form becomes visible only here, centered, and stays open until OK copies
                    ' the file or Cancel closes it.
                    Me.Visible = True
                    Exit Sub
                End If

            Else
                If m_bFileSelectionCanceled = False Then
                    ' Keeps everything before the last backslash: "D:\music\a.wav" remembers
                    ' "D:\music".
                    UI.sMSUFileOpenPath = m_sFileName.Substring(0, m_sFileName.LastIndexOf("\"))
                End If
                m_bProgramSourceOK = True
                RaiseEvent FileSelected(m_sFileName)
            End If
        Else
            If m_bFileSelectionCanceled = False Then
                UI.sMediaFileOpenPath = m_sFileName.Substring(0, m_sFileName.LastIndexOf("\"))
            End If
            m_bProgramSourceOK = True
            RaiseEvent FileSelected(m_sFileName)
        End If
    End Sub

    ''' <summary>
    ''' Button 0 chooses copying without the media player; button 1 plays the file in place, accepts
    ''' it and closes.
    ''' </summary>
    Private Sub fCopyToMSUMessage_ButtonPressed(ByRef iButtonID As Short) Handles fCopyToMSUMessage.ButtonPressed
        fCopyToMSUMessage.Close()
        Select Case iButtonID
            Case 0
                m_bCopyToMSU = True
                UI.ActiveMethodForm.PlayMediaPlayer = False

            Case 1
                m_bCopyToMSU = False
                UI.ActiveMethodForm.PlayMediaPlayer = True
                m_bProgramSourceOK = True
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Builds one clsFile in the cleared UI.cFiles, runs the modal save dialog, and on success
    ''' replaces m_sFileName with the copy target and closes.
    ''' </summary>
    Private Sub CopyFile(Optional ByRef outsidecopy As Boolean = False)

        Dim oFile As New clsFile
        UI.TestFileSavingState = SavingStates.FILESAVING_NOT_INITIALIZED
        UI.TestFileSavePos = 0

        Dim sFolderPath As String 'this is the destination folder
        ' The destination is always FolderTreeView1's path, with a trailing backslash added if
        ' missing.
        sFolderPath = FolderTreeView1.Path
        If Not sFolderPath.EndsWith("\") Then
            sFolderPath = sFolderPath & "\"
        End If

        UI.ClearCollection(UI.cFiles)
        oFile = New clsFile
        With oFile
            If outsidecopy Then
                ' Device id 0 marks a copy from outside and -1 any other copy.
                .FileDeviceId = 0
            Else
                .FileDeviceId = -1
            End If
            .FileName = ParseFileName(m_sFileName, "\")                                          'set the file name same as voice file name which is copied from outside
            .FileNameCopyFrom = .FileName
            ' Full name minus the file name part, keeping the backslash: "C:\m\a.mp3" gives
            ' "C:\m\".
            .FilePathCopyFrom = m_sFileName.Substring(0, m_sFileName.Length - Len(ParseFileName(m_sFileName, "\")))

            .FileNameCopyTo = .FileNameWAV
            .FilePathCopyTo = sFolderPath
            ' The collection was just cleared, so both this key and the Add key are "0".
            .sRefKey = CStr(UI.cFiles.Count)
            .bSaved = False
            .bSaveTag = True
        End With

        UI.cFiles.Add(oFile, CStr(UI.cFiles.Count))

        ' Demo mode skips the existence check and always copies.
        If UI.lOperMode = 0 Then
            m_bOKButtonPressed = True
        Else
            If FileExists(oFile.FileCopyTo) Then
                ShowFileExistsMessage((oFile.FileCopyTo))
            Else
                m_bOKButtonPressed = True
            End If
        End If

        'Start copying the file - "frmSaveFile"
        If m_bOKButtonPressed Then
            UI.ClearCollection(UI.cSaveFileForms)
            fSaveFile = New frmSaveFile ' only raises and handles events if declared WithEvents

            UI.cSaveFileForms.Add(fSaveFile, "0")
            With fSaveFile
                .TitleCaption = TRANSLATION.text(10553)
                If UI.lOperMode = 0 Then
                    .DemoMode = True
                End If
                .CopyFromOutside = outsidecopy
                .DestinationFileType = (UI.lBackgroundCollectionDestFileType)
                ' Saving starts when the dialog raises WindowLoaded and each saved file is logged
                ' by FileSaved; bSaved is read after the dialog closes.
                .ShowDialog(Me)
            End With
            fSaveFile.Close()
            fSaveFile.Dispose()
            fSaveFile = Nothing
        End If

        If oFile.bSaved Then
            m_sFileName = oFile.FileCopyTo
            m_bProgramSourceOK = True
            Me.Close()
        Else
            ' On failure the form stays open so another destination can be chosen.
            m_bProgramSourceOK = False
        End If

        oFile = Nothing

    End Sub

    Private Sub imgCreateDir_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCreateDir.MouseDown
        ' A 3D border on press and none on release makes the image act like a button.
        Me.imgCreateDir.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub imgCreateDir_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgCreateDir.MouseUp
        Try
            Me.imgCreateDir.BorderStyle = System.Windows.Forms.BorderStyle.None
            ' Folder creation errors are logged rather than shown.
            Me.ExplorerTreeView1.CreateNewSubFolder()
        Catch ex As Exception
            WriteExceptionToLog(ex)
        End Try
    End Sub

    Private Sub imgDirUp_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgDirUp.MouseDown
        Me.imgDirUp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub imgDirUp_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgDirUp.MouseUp
        Me.imgDirUp.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' Moves the explorer tree selection to the parent folder.
        Me.ExplorerTreeView1.SelectParent()
    End Sub

    Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            MOVE_OFFSET_X = eventArgs.X
            MOVE_OFFSET_Y = eventArgs.Y
        End If
    End Sub

    Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            If Me.WindowState <> System.Windows.Forms.FormWindowState.Normal Then Exit Sub

            ' Moves by the mouse's travel from the press point: offset 20,5 and mouse at 30,8 move
            ' the form 10 right and 3 down.
            Me.Location = New System.Drawing.Point(Me.Left + eventArgs.X - MOVE_OFFSET_X, Me.Top + eventArgs.Y - MOVE_OFFSET_Y)
        End If

    End Sub

    Private Sub txtPath_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPath.TextChanged
        ' Puts the caret at the end so the tail of a long path stays visible, once the window
        ' handle exists.
        If Not Me.Created Then Exit Sub
        txtPath.SelectionStart = Len(txtPath.Text)
    End Sub
    Private Sub ucBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.Click
        If m_bFolderSelectionWindow Then
            RaiseEvent FolderSelected(vbNullString)
        Else
            ' Clearing the name means file mode stores an empty program source on closing,
            ' whichever way m_bProgramSourceOK is set.
            m_sFileName = vbNullString
            RaiseEvent FileSelected(vbNullString)
        End If
        Me.Close()
    End Sub

    Private Sub ucBtnCancel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.MouseMove
        SetButtonHilit(ucBtnCancel)
    End Sub

    Private Sub ucBtnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOK.Click
        'If frmFileSelection must return only the selected folder then
        'this event raise by FolderSelected Event. Return selected Folder
        'The selected Folder can be obtained from
        'ExplorerTreeView1.Path property
        If m_bFolderSelectionWindow Then

            'Check that the user has not chosen one of MSU drives, like D (media)
            If MSU.Drive = GetStringToken(1, ExplorerTreeView1.Path, "\") Then
                ' Folder mode rejects a path whose token from GetStringToken at index 1 equals
                ' MSU.Drive, and stays open.
                ShowFolderErrorMessage(TRANSLATION.text(10810))
                Exit Sub
            End If

            RaiseEvent FolderSelected(ExplorerTreeView1.Path)
            Me.Close()
        Else 'If frmFileSelection must copy file then file will be copied
            CopyFile(True)  ' copy from outside the MSU
            ' The sync runs after CopyFile whether or not the copy succeeded.
            frmDigiLab.MSU_Sync_modal()
        End If
    End Sub

    ''' <summary>
    ''' Resets both buttons to picture 0, then gives the named one picture 1; a disabled OK button
    ''' is never changed.
    ''' </summary>
    Private Sub SetButtonHilit(ByVal cHilitControl As System.Windows.Forms.Control)

        'sets the UpPicture to the highlighted picture for the selected
        'button control

        If Me.ucBtnOK.Enabled = True Then
            Me.ucBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image
        End If
        Me.ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image

        Select Case cHilitControl.Name
            Case "ucBtnOK"
                If Me.ucBtnOK.Enabled = True Then
                    Me.ucBtnOK.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
                End If
            Case "ucBtnCancel"
                Me.ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
        End Select

    End Sub

    Private Sub ucBtnOK_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnOK.MouseMove
        SetButtonHilit(ucBtnOK)
    End Sub

    Private Sub ucBtnOK_MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucBtnOK.MouseMove

    End Sub

    Private Sub ucBtnCancel_MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ucBtnCancel.MouseMove

    End Sub
End Class
