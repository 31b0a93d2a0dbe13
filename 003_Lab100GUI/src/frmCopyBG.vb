' Copies a session's recorded channel files (.pcm on the MSU..MSU4 shares) into one output file
' per student or pair in a Student Tracks folder. StartSaving picks the destination through
' dialogs, builds the clsFile list in m_colSaveFiles, registers the form in UI.cFileCopyInProgress
' under m_UID and hands the file lists to CodecConvert. A second, polling path appends raw bytes
' to WAV files: createFiles must write the header first, then repeated UpdateProcedure calls run
' updateFiles, which copies at most one chunk per file per pass and patches the WAV size fields.
' The flags m_bUpdating, m_bFinishRequested, m_bAborted and m_bPaused are shared by both paths and
' stop their loops; finishSavingRequest and endwaittimer raise CopyFinished once every converter
' has ended.
Imports AudioConvert

Friend Class frmCopyBG
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised by UpdateProcedure(True) and by endwaittimer_Tick once every converter reports
    ''' HasEnded.
    ''' </summary>
    Public Event CopyFinished()
    ''' <summary>
    ''' Values are in BUFFER_SIZE units: pValue against the progress bar maximum.
    ''' </summary>
    Public Event ProgressChanged(ByVal value As Integer, ByVal Max As Integer)

    ''' <summary>
    ''' While True, UpdateProcedure skips updateFiles, and a running updateFiles pass leaves its
    ''' loop after the current file.
    ''' </summary>
    Public m_bPaused As Boolean
    ''' <summary>
    ''' Selects the folder naming in fFileSelection_FolderSelected: a code-session subfolder instead
    ''' of the chosen folder itself.
    ''' </summary>
    Private m_bGEPT As Boolean

    Private oFSO As Scripting.FileSystemObject = New Scripting.FileSystemObjectClass
    Private pcmFolder As Scripting.Folder

    ''' <summary>
    ''' Looked up in the application directory by getWavHeader.
    ''' </summary>
    Const WAV_HEADER As String = "Header.wav"
    ''' <summary>
    ''' Largest chunk copied per file per updateFiles pass, and the unit in which progress and the
    ''' progress maximum are counted.
    ''' </summary>
    Const BUFFER_SIZE As Integer = 512000
    ''' <summary>
    ''' Length of the header at the start of every output WAV; updateFiles uses it to map output
    ''' length to source offset.
    ''' </summary>
    Const WAV_HEADER_SIZE As Short = 48



    ''' <summary>
    ''' Progress in buffer units, possibly fractional; clamped to the progress bar maximum after
    ''' each file.
    ''' </summary>
    Private pValue As Single
    ''' <summary>
    ''' Set by StartSaving and blocks a second StartSaving; cleared when a finish is requested so
    ''' the next updateFiles pass is the last.
    ''' </summary>
    Private m_bUpdating As Boolean
    ''' <summary>
    ''' Set by finishSavingRequest; ends the StartSavingProcess loop.
    ''' </summary>
    Private m_bFinishRequested As Boolean
    ''' <summary>
    ''' Set on the first AbortSaving call; createFiles and updateFiles check it after an error and
    ''' stop.
    ''' </summary>
    Private m_bAborted As Boolean

    Private m_lSaveFilesCount As Integer
    ''' <summary>
    ''' clsFile entries, read 1-based by index in createFiles, updateFiles and setProgressMax.
    ''' </summary>
    Private m_colSaveFiles As New Collection
    ''' <summary>
    ''' CodecConvert instances started by StartSaving; finishing and the end-wait timer walk all of
    ''' them.
    ''' </summary>
    Private m_converters As New Collection
    ''' <summary>
    ''' Last known source size per file, 1-based; a change for file i makes setProgressMax recount
    ''' the totals.
    ''' </summary>
    Private fileSizes() As Integer

    Private threadBGCopy As Threading.Thread

    ''' <summary>
    ''' Has a trailing backslash once StartSaving has run, so file names can be appended directly.
    ''' </summary>
    Private m_sFolderCopyTo As String
    ''' <summary>
    ''' Replaced by the current tick count in StartSaving and used as this form's key in
    ''' UI.cFileCopyInProgress.
    ''' </summary>
    Private m_UID As String = "Not defined"

    ''' <summary>
    ''' Holds WAV_HEADER_SIZE + 1 zero bytes until getWavHeader resizes it to the length of the
    ''' header file.
    ''' </summary>
    Private wavheader(WAV_HEADER_SIZE) As Byte
    ''' <summary>
    ''' Sized for 512001 bytes, except during a short final copy in updateFiles, where it briefly
    ''' matches the remaining byte count.
    ''' </summary>
    Private m_byteBuffer() As Byte

    Private m_oSes As clsSession

    ''' <summary>
    ''' Written by fFileExistsMessage_ButtonPressed while the modal message is open and read by
    ''' StartSaving after ShowDialog returns.
    ''' </summary>
    Private m_bOKButtonPressed As Boolean

    Private m_sSessionText As String = ""
    Private m_sSavingText As String = ""
    Private m_sLastError As String = ""

    Public ReadOnly Property FolderCopyTo() As String
        Get
            FolderCopyTo = m_sFolderCopyTo
        End Get
    End Property
    Public ReadOnly Property UID() As String
        Get
            UID = m_UID
        End Get
    End Property
    Public Property bGEPT() As Boolean
        Get
            bGEPT = m_bGEPT
        End Get
        Set(ByVal value As Boolean)
            m_bGEPT = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the last message set through SetLastError; empty until an error occurs.
    ''' </summary>
    Public ReadOnly Property LastError() As String
        Get
            LastError = m_sLastError
        End Get
    End Property

#Region "Form Items"
    Private WithEvents fFileSelection As frmFileSelection
    Private WithEvents ftestFileFolder As frmTestFileFolder
    Private WithEvents fFileExistsMessage As frmSimpleMessage
#End Region

#Region "Form Methods"

    Private Sub frmCopyBG_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub
#End Region

#Region "Form Items Handlers"
    ''' <summary>
    ''' Only a non-empty folder changes the destination, so an empty selection leaves
    ''' m_sFolderCopyTo empty and StartSaving then closes the form.
    ''' </summary>
    Private Sub fFileSelection_FolderSelected(ByRef sFolder As String) Handles fFileSelection.FolderSelected
        If sFolder <> vbNullString Then
            If Not m_bGEPT Then
                m_sFolderCopyTo = sFolder
                ' Stores the folder on the active session only if it has none yet.
                If Trim(UI.ActiveSession.sStudentTrackFolder) = "" Then
                    UI.ActiveSession.sStudentTrackFolder = m_sFolderCopyTo
                End If
            Else 'GEPT save
                ' Example: folder D:\Tracks, code AB and session 3 give D:\Tracks\AB-3, created
                ' when missing.
                m_sGEPTSaveFolder = sFolder & "\" & m_sGEPTCode & "-" & m_lGEPTSessionNum
                If Not IO.Directory.Exists(m_sGEPTSaveFolder) Then IO.Directory.CreateDirectory(m_sGEPTSaveFolder)
                m_sFolderCopyTo = m_sGEPTSaveFolder
            End If
        End If
    End Sub
    ''' <summary>
    ''' Button 0 uses an existing folder under UI.sStudentTracksFolder, 1 closes this form, 2 takes
    ''' the given name as the full destination.
    ''' </summary>
    Private Sub ftestFileFolder_ButtonPressed(ByRef iButtonID As Short, ByRef sFolderName As String) Handles ftestFileFolder.ButtonPressed
        ' Closing here does not return; the dialog is still closed at the end of the handler.
        If iButtonID = 1 Then Me.Close()

        If iButtonID = 0 Then 'Use Existing folder
            If sFolderName <> vbNullString Then
                ' In both branches an empty name empties m_sFolderCopyTo, which makes StartSaving
                ' close the form and stop.
                m_sFolderCopyTo = UI.sStudentTracksFolder & "\" & sFolderName
            Else
                m_sFolderCopyTo = vbNullString
            End If
            UI.ActiveSession.sStudentTrackFolder = m_sFolderCopyTo
        End If

        If iButtonID = 2 Then
            'Select new folder name
            If sFolderName <> vbNullString Then
                m_sFolderCopyTo = sFolderName
            Else
                m_sFolderCopyTo = vbNullString
            End If
            UI.ActiveSession.sStudentTrackFolder = m_sFolderCopyTo
        End If
        ftestFileFolder.Close()
    End Sub

    ''' <summary>
    ''' Button 0 confirms saving into the existing folder and 1 cancels; any other ID leaves the
    ''' previous answer in place.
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

#End Region

#Region "Form Interface Methods for Session Start"
    ''' <summary>
    ''' The first call only hides the form and sets m_bAborted; the user-abort log line is written
    ''' only on a later call, when the flag is already set.
    ''' </summary>
    Public Sub AbortSaving(ByRef bUserAbort As Boolean)
        Try

            Me.Hide()
            If m_bAborted Then
                If bUserAbort Then
                    APPLOG.WriteLine("BG collect for ses: " & m_oSes.lSessionID & " Aborted by user -  Window-UID= " & m_UID)
                End If

                Exit Sub
            End If
            m_bAborted = True


        Catch ex As Exception
            WriteExceptionToLog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Makes sure every destination file exists and starts with the WAV header, so that updateFiles
    ''' finds outputs of at least WAV_HEADER_SIZE bytes; run getWavHeader before it, or the header
    ''' written is all zero bytes.
    ''' </summary>
    Public Sub createFiles()
        ' Errors do not throw here; each step is checked afterwards through Err.Number.
        On Error Resume Next
        Err.Clear()
        Dim i As Integer
        Dim tempFile As Scripting.File
        Dim outfile As Integer
        Dim fsoOut As System.IO.FileStream
        Dim oFile As clsFile


        ' Passing size 0 makes setProgressMax compare against fileSizes(1) and recount all totals
        ' unless that entry is already 0.
        setProgressMax(1, 0)
        pValue = 0


        For i = 1 To m_lSaveFilesCount
            oFile = m_colSaveFiles(i)
            ' An empty file is created first so FileSystemObject can return its short path and
            ' name.
            If Not IO.File.Exists(oFile.FileCopyTo) Then
                fsoOut = IO.File.Create(oFile.FileCopyTo)
                fsoOut.Close()
                fsoOut.Dispose()
            End If

            ' The clsFile is rewritten to the short 8.3 path and name of the destination.
            tempFile = oFSO.GetFile(oFile.FileCopyTo)
            oFile.FilePathCopyTo = tempFile.ParentFolder.ShortPath & "\"
            oFile.FileNameCopyTo = tempFile.ShortName

            outfile = FreeFile()
            ' Opened for writing from its start, so the header overwrites the first bytes of any
            ' existing content.
            FileOpen(outfile, oFile.FileCopyTo, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)

            'write header file
            FilePut(outfile, wavheader)

            FileClose(outfile)
            ' Picks one of two translated messages: the first when the destination drive has less
            ' than two buffers (1,024,000 bytes) free.
            If Err.Number <> 0 Then
                If CDbl(oFSO.GetFolder(m_sFolderCopyTo).Drive.FreeSpace) < BUFFER_SIZE * 2 Then
                    SetLastError(TRANSLATION.text(10862, "") & "__" & TRANSLATION.text(10576, "") & TRANSLATION.text(10506, "") & Space(5) & oFile.FileName, _
                                 "in 'createFiles' function! Error Number: " & Err.Number & " Description: " & Err.Description, 0, outfile, oFile)
                Else
                    SetLastError(TRANSLATION.text(10845, "") & "__" & TRANSLATION.text(10576, "") & TRANSLATION.text(10506, "") & Space(5) & oFile.FileName, _
                    "in 'createFiles' function! Error Number: " & Err.Number & " Description: " & Err.Description, 0, outfile, oFile)
                End If
                ' Without an abort, the counter is stepped back so the same file is tried again;
                ' this repeats until it succeeds or m_bAborted is set.
                If m_bAborted Then Exit Sub
                i -= 1
                Err.Clear()
            End If

            Application.DoEvents()
        Next i

        If Err.Number <> 0 Then
            APPLOG.WriteLine("Error in 'frmCopyBG.createFiles' Description: " & Err.Description)
            Err.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Prepares a save run: chooses and creates the destination folder, builds one clsFile per
    ''' output, asks before overwriting existing files and starts the CodecConvert batch;
    ''' dest_folder bypasses the folder dialog and fileend is appended to each base name.
    ''' </summary>
    Public Sub StartSaving(ByRef ses As clsSession, Optional ByRef fileend As String = "", Optional ByVal dest_folder As String = "")
        Dim oStudent As clsStudent
        Dim oFile As clsFile
        Dim fileCopyTo As String
        Dim file_exists As Boolean
        Err.Clear()
        ' A run already in progress is not restarted.
        If m_bUpdating Then Exit Sub


        Dim lcurPair As Integer
' Target of the retry after the user declines overwriting; the folder dialog is shown again.
RETRY:

        If FolderExists(UI.sStudentTracksFolder) Then

            ' Without dest_folder the user picks the folder in frmTestFileFolder; its
            ' ButtonPressed handler sets m_sFolderCopyTo before the modal dialog returns.
            If dest_folder = "" Then
                ftestFileFolder = New frmTestFileFolder
                With ftestFileFolder
                    .m_sDefaultFolder = UI.sStudentTracksFolder
                    ' Example: session 12 suggests folder names ending in "_12".
                    .m_sFolderNameExtension = "_" & ses.lSessionID
                    frmDigiLab.BringToFront()
                    .ShowDialog(frmDigiLab)
                    .Close()
                    .Dispose()
                    ftestFileFolder = Nothing
                    frmDigiLab.BringToFront()
                End With
            Else 'GEPT session, straight forward to Student Tracks folder
                ' Example: tracks folder C:\Tracks and dest_folder X give C:\Tracks\X; if creating
                ' it fails the method stops without closing the form.
                m_sFolderCopyTo = UI.sStudentTracksFolder & "\" & dest_folder
                UI.ActiveSession.sStudentTrackFolder = m_sFolderCopyTo
                If Not FolderExists(m_sFolderCopyTo) Then
                    If Not CreateFolder(m_sFolderCopyTo) Then
                        Exit Sub
                    End If
                End If

            End If

        Else
            'Show file selection window for 'Student Tracks' folder selection.
            fFileSelection = New frmFileSelection
            ' Used when the Student Tracks folder does not exist; fFileSelection_FolderSelected
            ' receives the choice.
            With fFileSelection
                .FolderSelectionWindow = True
                .FileType = 1
                .ShowDialog(Me)
            End With
            fFileSelection.Close()
            fFileSelection.Dispose()
            fFileSelection = Nothing
        End If
        ' No destination chosen in any branch closes the form.
        If m_sFolderCopyTo = vbNullString Then
            Me.Close()
            Exit Sub
        End If
        m_oSes = ses


        If Not m_sFolderCopyTo.EndsWith("\") Then
            m_sFolderCopyTo = m_sFolderCopyTo & "\"
        End If
        ' -1 stands for "no pair handled yet" in the save-to-one-file grouping.
        lcurPair = -1

        For Each oStudent In GROUP.cGroupMembers
            ' Only members of this session get an output file.
            If oStudent.lSessionID = m_oSes.lSessionID Then
                'set source file names
                'collect unique filenames according to pair
                If UI.ActiveSession.ActivityType = 2010 Or UI.ActiveSession.ActivityType = 2021 Then
                    ' Pair activities name the file after the pair label shown for this student on
                    ' the main form.
                    fileCopyTo = frmDigiLab.lblStudentPair(oStudent.lStudentID).Text
                ElseIf UI.ActiveSession.ActivityType = 2020 Then
                    fileCopyTo = m_sGEPTCode & "-" & m_lGEPTSessionNum & oStudent.sStudentName
                Else
                    fileCopyTo = oStudent.sStudentName
                End If

                'In Cases of ListenRecord2 sessions with save to one file parameter, then collect only unique file names by person

                If (UI.ActiveSession.ActivityType = 2009 Or UI.ActiveSession.ActivityType = 2004) And UI.bSaveToOneFile Then
                    ' A student is skipped only when the pair matches the one handled just before,
                    ' so this grouping gives one file per pair only when pair members are adjacent
                    ' in GROUP.cGroupMembers.
                    If lcurPair = oStudent.lPairID Then
                        GoTo NEXT_STUDENT
                    Else
                        lcurPair = oStudent.lPairID
                        fileCopyTo = ""
                        Dim ostud As clsStudent
                        For Each ostud In GROUP.cGroupMembers
                            If ostud.lPairID = oStudent.lPairID Then fileCopyTo = fileCopyTo & ostud.sStudentName & "-"
                        Next ostud
                        ' Example: pair 3 with Ann and Bob gives the translated text, "-3 ", then
                        ' "Ann-Bob" plus fileend; the Substring drops the trailing dash.
                        fileCopyTo = TRANSLATION.text(10581, "") & "-" & oStudent.lPairID.ToString & " " & fileCopyTo.Substring(0, fileCopyTo.Length - 1) & fileend
                    End If
                Else 'this is for sessions without SaveToOneFileParam: 
                    fileCopyTo = fileCopyTo & fileend
                End If

                'everything from here is repeated for each student
                oFile = New clsFile
                With oFile
                    ' The two-digit port forms the source name: port 7 gives ch07S.pcm.
                    .FileNameCopyFrom = "ch" & oStudent.PortID.ToString("00") & "S.pcm"
                    ' DeviceID 0 to 3 selects which MSU host share the source is read from; other
                    ' values leave the source path unset.
                    Select Case oStudent.DeviceID
                        Case 0
                            .FilePathCopyFrom = "\\" & MSU.IpAddress & "\u01\msu\"
                        Case 1
                            .FilePathCopyFrom = "\\" & MSU2.IpAddress & "\u01\msu\"
                        Case 2
                            .FilePathCopyFrom = "\\" & MSU3.IpAddress & "\u01\msu\"
                        Case 3
                            .FilePathCopyFrom = "\\" & MSU4.IpAddress & "\u01\msu\"
                    End Select
                    .FilePathCopyTo = m_sFolderCopyTo
                    .FileName = fileCopyTo & ".WAV"
                    .FileNameCopyTo = .FileNameWAV
                    .bSaved = False
                    ' Any existing output in any iteration sets file_exists, and the flag is not
                    ' reset between students.
                    If FileExists(.FileCopyTo) Then
                        file_exists = True
                    End If

                    ' With background collection the output is renamed to the configured format,
                    ' and the existence check also covers that format's file name.
                    If m_oSes.bEnableBackgroundCollection Then
                        Select Case UI.lBackgroundCollectionDestFileType
                            Case clsFile.FILE_TYPE.MP3
                                If FileExists(.FilePathCopyTo & .FileNameMP3) Then
                                    file_exists = True
                                End If
                                .FileName = fileCopyTo & ".MP3"
                                .FileNameCopyTo = .FileNameMP3
                            Case clsFile.FILE_TYPE.MP4
                                If FileExists(.FilePathCopyTo & .FileNameMP4) Then
                                    file_exists = True
                                End If
                                .FileName = fileCopyTo & ".MP4"
                                .FileNameCopyTo = .FileNameMP4
                            ' The WMV setting produces .WMA output names.
                            Case clsFile.FILE_TYPE.WMV
                                If FileExists(.FilePathCopyTo & .FileNameWMA) Then
                                    file_exists = True
                                End If
                                .FileName = fileCopyTo & ".WMA"
                                .FileNameCopyTo = .FileNameWMA
                        End Select
                    End If

                End With
                'special case for lesson play-back
                If (m_oSes.ActivityType <> 2016) And (m_oSes.ActivityType <> 2017) Or (oStudent.STS_Role <> 0) Then
                    ' In activity types 2016 and 2017 only students with a non-zero STS_Role get a
                    ' file; in other types every session member does.
                    m_colSaveFiles.Add(oFile)
                End If
            End If
NEXT_STUDENT:
        Next
        'files can be saved into existing folder
        If file_exists Then
            ' The message is modal, so m_bOKButtonPressed already holds the answer when this
            ' returns.
            ShowFileExistsMessage(m_sFolderCopyTo)
            ' Declining clears the collected files and the folder and starts again from the folder
            ' dialog.
            If Not m_bOKButtonPressed Then 'the command button "Cancel" was pressed
                m_sFolderCopyTo = vbNullString
                file_exists = False
                m_colSaveFiles.Clear()
                GoTo RETRY
            End If
        Else
            ' With no existing files the deletion loop is skipped.
            GoTo 1
        End If

        ' Reached only after the user agreed to overwrite; old outputs are removed so they are
        ' written from scratch.
        For Each oFile In m_colSaveFiles
            If FileExists(oFile.FileCopyTo) Then DeleteFile(oFile.FileCopyTo)
        Next
1:
        ' The count is fixed here; later loops use it instead of the collection size.
        m_lSaveFilesCount = m_colSaveFiles.Count

        ' Sized to the count so indexes 1 to count are valid.
        ReDim fileSizes(m_lSaveFilesCount)
        If m_bAborted Then Exit Sub
        ' Set before registration, so a second StartSaving call returns early from now on.
        m_bUpdating = True

        ReDim m_byteBuffer(512000)
        ' Tick count as a per-run key; StartSavingProcess keeps looping only while this registry
        ' is not empty.
        m_UID = Now.Ticks.ToString

        Dim sStatusBar As frmStatusBar
        ' UpdateProcedure removes this key again once updating has stopped or the run was aborted.
        UI.cFileCopyInProgress.Add(Me, m_UID)


        ' The status bar is looked up by session ID text and must exist for this session.
        sStatusBar = CType(UI.cStatusBars.Item(m_oSes.lSessionID.ToString), frmStatusBar)
        sStatusBar.BGCopyInProcess = True

        Dim inFiles() As String
        Dim outFiles() As String
        ' Filled from index 0 in collection order, so inFiles(k) and outFiles(k) describe the same
        ' clsFile.
        ReDim inFiles(m_colSaveFiles.Count)
        ReDim outFiles(m_colSaveFiles.Count)
        Dim i As Integer = 0
        For Each oFile In m_colSaveFiles
            inFiles(i) = oFile.FileCopyFrom
            outFiles(i) = oFile.FileCopyTo
            i += 1
        Next

        ' The converter is kept so finishSavingRequest can end it and endwaittimer can wait for
        ' it.
        m_converters.Add(CodecConvert.ConvertMultipleFile(inFiles, outFiles))

    End Sub
    ''' <summary>
    ''' Lets a finish request from another thread be re-posted to the form's thread.
    ''' </summary>
    Private Delegate Sub UpdateProcedure_Delegate(ByVal finish As Boolean)
    ''' <summary>
    ''' One polling step: with finish it raises CopyFinished on the UI thread, otherwise it runs one
    ''' updateFiles pass unless paused.
    ''' </summary>
    Public Sub UpdateProcedure(Optional ByVal finish As Boolean = False)
        Const nothis As String = "Window-UID="
        Dim lIndex As Integer

        ' Only the finish call is marshalled; the polling branch runs on the calling thread.
        If finish And Me.InvokeRequired Then
            Me.BeginInvoke(New UpdateProcedure_Delegate(AddressOf UpdateProcedure), New Object() {finish})
            Exit Sub
        End If


        If finish Then
            RaiseEvent CopyFinished()
        Else
            If Not m_bPaused Then
                updateFiles()
            End If
            ' Once updating has stopped or was aborted, the form leaves UI.cFileCopyInProgress,
            ' which also ends the StartSavingProcess loop.
            If Not m_bUpdating Or m_bAborted Then

                If KeyExistsInCollection(m_UID, UI.cFileCopyInProgress, lIndex) Then UI.cFileCopyInProgress.Remove(m_UID)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Requests the end of the run: ends every converter, then endwaittimer polls until all have
    ''' finished before CopyFinished is raised.
    ''' </summary>
    Public Sub finishSavingRequest()
        m_bFinishRequested = True
        Dim proc As CodecConvert
        For Each proc In m_converters
            proc.EndCopyProcess()
        Next
        ' The tick handler stops this timer itself.
        endwaittimer.Start()
    End Sub
    Public Sub SetCaptions()
        m_sSessionText = TRANSLATION.text(10667, "")
        lblTitle.Text = TRANSLATION.text(11120, "")
        Me.ucBtnAbort.Caption = TRANSLATION.text(11130, "")
        m_sSavingText = TRANSLATION.text(10651, "")
    End Sub
#End Region

    ''' <summary>
    ''' Loads the header template into wavheader, sized to the file's length; returns False when the
    ''' file is missing or reading throws.
    ''' </summary>
    Private Function getWavHeader() As Boolean
        Try

            getWavHeader = False

            Dim infile As Short
            Dim fileName As String

            ' The template is looked up in the application directory.
            fileName = My.Application.Info.DirectoryPath & "\" & WAV_HEADER
            If Not oFSO.FileExists(fileName) Then
                getWavHeader = False
                Exit Function
            Else
                infile = FreeFile()
                FileOpen(infile, fileName, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
                Dim size As Integer = LOF(infile)
                ReDim wavheader(size - 1)
                FileGet(infile, wavheader)
                FileClose(infile)
                getWavHeader = True
            End If
        Catch ex As Exception
            WriteExceptionToLog(ex)
        End Try
    End Function

    ''' <summary>
    ''' One polling pass: for each file, appends source bytes not yet copied to the output, at most
    ''' one buffer, then updates the WAV size fields and the progress bar.
    ''' </summary>
    Private Sub updateFiles()
        On Error Resume Next
        Err.Clear()
        Dim i, j As Integer
        Dim bytesToCopy As Integer
        Dim size As Integer
        Dim inFile, outfile As Short
        Dim eof_actual As Integer
        Dim no_error_in, no_error_out As Boolean
        Dim tempFile As clsFile

        ' Nothing happens before StartSaving has set the flag or after the last pass.
        If Not m_bUpdating Then Exit Sub
        ' Clearing here lets this pass run to the end and makes it the last one.
        If m_bFinishRequested Then m_bUpdating = False

        For i = 1 To m_lSaveFilesCount

            no_error_in = True
            no_error_out = True

            Err.Clear()

            tempFile = CType(m_colSaveFiles.Item(i), clsFile)

            ' Both files are reopened on every pass with shared access, so the source can keep
            ' growing between passes.
            inFile = FreeFile()
            FileOpen(inFile, tempFile.FileCopyFrom, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
            If Err.Number <> 0 Then
                APPLOG.WriteLine(Err.Description & "  'Open m_colSaveFiles(i).FileCopyFrom'  FileName: " & tempFile.FileCopyFrom)
                no_error_in = False
            End If

            outfile = FreeFile()
            FileOpen(outfile, tempFile.FileCopyTo, OpenMode.Binary, OpenAccess.Write, OpenShare.Shared)
            If Err.Number <> 0 Then
                APPLOG.WriteLine(Err.Description & "  'm_colSaveFiles(i).FileCopyTo'  FileName: " & tempFile.FileCopyTo)
                no_error_out = False
            End If

            ' The output length minus the header is the number of source bytes already copied.
            eof_actual = LOF(outfile) 'end of file mark

            ' Example: source 300,000 bytes, output 48 (header only) gives 300,000 to copy; after
            ' that pass the output is 300,048 and the result is 0.
            bytesToCopy = LOF(inFile) - eof_actual + WAV_HEADER_SIZE

            If no_error_in Then
                ' Seek is 1-based: an output of 48 bytes starts reading the source at position 1;
                ' an output shorter than the header makes this check fail.
                If LOF(outfile) - WAV_HEADER_SIZE + 1 > 0 Then
                    Seek(inFile, LOF(outfile) - WAV_HEADER_SIZE + 1)
                Else
                    APPLOG.WriteLine("InFile too short. InFile: " & tempFile.FileCopyFrom & "  Ses: " & m_oSes.lSessionID)
                    no_error_in = False
                End If
            End If

            If no_error_out Then
                If LOF(outfile) + 1 > 0 Then
                    ' Appending starts just past the current end of the output.
                    Seek(outfile, LOF(outfile) + 1)
                Else
                    APPLOG.WriteLine("OutFile too short.  OutFile: " & tempFile.FileCopyTo & "  Ses: " & m_oSes.lSessionID)
                    no_error_out = False
                End If
            End If

            If Err.Number = 0 And no_error_in And no_error_out Then
                ' Passing the current source length lets setProgressMax notice growth and recount
                ' the maximum.
                setProgressMax(i, CType(LOF(inFile), Integer))
                If m_bAborted Then
                    FileClose(inFile, outfile)
                    AbortSaving(False)
                    Exit Sub
                End If



                If bytesToCopy > 0 And no_error_in And no_error_out Then
                    m_bUpdating = True

                    ' At most one full buffer is copied per file per pass, so each file gets a
                    ' turn in every pass.
                    If bytesToCopy >= BUFFER_SIZE Then
                        'read file quant
                        FileGet(inFile, m_byteBuffer)
                        FilePut(outfile, m_byteBuffer)

                        If Err.Number = 0 Then
                            pValue = pValue + 1
                        Else
                            pValue = pValue + (LOF(outfile) - eof_actual) / BUFFER_SIZE
                        End If


                    Else

                        'read file quant
                        ReDim m_byteBuffer(bytesToCopy - 1)
                        ' For a remainder smaller than a buffer the buffer is resized to exactly
                        ' that count, so no extra bytes are written, and it is set back to full
                        ' size afterwards.
                        FileGet(inFile, m_byteBuffer)
                        FilePut(outfile, m_byteBuffer)
                        ReDim m_byteBuffer(512000)

                        'increment progress counter
                        If Err.Number = 0 Then
                            ' A partial chunk adds its fraction: 256,000 bytes add 0.5.
                            pValue = pValue + (bytesToCopy / BUFFER_SIZE)
                        Else
                            pValue = pValue + (LOF(outfile) - eof_actual) / BUFFER_SIZE
                        End If
                    End If
                    updateFileSize(i, outfile)
                End If

            End If

            If Err.Number <> 0 Then
                ' Picks one of two translated messages: the first when the destination drive has
                ' less than 1,024,000 bytes free.
                If oFSO.GetFolder(m_sFolderCopyTo).Drive.FreeSpace < 1024000 Then
                    SetLastError(TRANSLATION.text(10862, "") & "__" & TRANSLATION.text(10576, "") & TRANSLATION.text(10506, "") & Space(5) & tempFile.FileName, _
                                 "in 'updateFiles' function! Error Number: " & Err.Number & " Description: " & Err.Description, inFile, outfile, tempFile)
                Else
                    SetLastError(TRANSLATION.text(10845, "") & "__" & TRANSLATION.text(10576, "") & TRANSLATION.text(10506, "") & Space(5) & tempFile.FileName, _
                    "in 'updateFiles' function! Error Number: " & Err.Number & " Description: " & Err.Description, inFile, outfile, tempFile)
                End If


                If m_bAborted Then
                    FileClose(inFile, outfile)
                    AbortSaving(False)
                    Exit Sub
                End If
                Err.Clear()
            End If
            ' Progress is clamped, because pValue can run past the maximum when it was counted
            ' from older source sizes.
            If pValue <= prbFileSaving.Maximum Then
                prbFileSaving.Value = CInt(pValue)
                RaiseEvent ProgressChanged(CInt(pValue), prbFileSaving.Maximum)
            Else
                prbFileSaving.Value = prbFileSaving.Maximum
                RaiseEvent ProgressChanged(prbFileSaving.Value, prbFileSaving.Maximum)
                pValue = prbFileSaving.Maximum
            End If
            ' Checked again after copying, so source growth in this pass raises the maximum.
            If no_error_in Then setProgressMax(i, CType(LOF(inFile), Integer))
            FileClose(inFile, outfile)

            Application.DoEvents()
            If Err.Number <> 0 Then
                Err.Clear()
            End If
            ' A pause takes effect after the current file, so later files wait for the next pass.
            If m_bPaused Then Exit For
        Next

    End Sub


    ''' <summary>
    ''' Keeps the progress bar maximum equal to the total source size in buffer units; it recounts
    ''' only when file i's size differs from the last value stored in fileSizes.
    ''' </summary>
    Private Sub setProgressMax(Optional ByRef i As Integer = 1, Optional ByRef fileSize As Integer = -1)
        Dim inFilesSize As Integer
        Try
            If fileSize < 0 Then
                fileSize = CType(oFSO.GetFile(m_colSaveFiles(i).FileCopyFrom), Scripting.File).Size
            End If
            'start a new counter if the counted total is already increased
            If fileSizes(i) <> fileSize Then
                ' Every source file is measured again, not just file i.
                Dim j As Integer
                'get size of all files to copy
                For j = 1 To m_lSaveFilesCount
                    fileSizes(j) = CType(oFSO.GetFile(m_colSaveFiles(j).FileCopyFrom), Scripting.File).Size
                    ' Each size is divided by BUFFER_SIZE and rounded into the Integer total:
                    ' 1,024,000 bytes add 2.
                    inFilesSize += fileSizes(j) / BUFFER_SIZE
                    Sleep(10)
                    Err.Clear()
                Next
                ' A total of 0 keeps the previous maximum.
                If inFilesSize > 0 Then prbFileSaving.Maximum = inFilesSize
                RaiseEvent ProgressChanged(pValue, prbFileSaving.Maximum)
            Else
                inFilesSize = prbFileSaving.Maximum
            End If
            If inFilesSize = 0 Then inFilesSize = 0

        Catch ex As Exception
            SetLastError(TRANSLATION.text(10845, "") & "__" & TRANSLATION.text(10576, "") _
                         & TRANSLATION.text(10506, "") & Space(5) & m_colSaveFiles(i).FileName, _
                         "in 'setProgressMax' function! Error Number: " & Err.Number & " Description: " & Err.Description & vbCrLf & _
                         " prbFileSaving.Max: " & inFilesSize, 0, 0, m_colSaveFiles(i))
            WriteExceptionToLog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Patches the two 4-byte little-endian size fields of the 48-byte header after each append.
    ''' </summary>
    Private Sub updateFileSize(ByVal i As Integer, ByRef outfile As Short)
        'the RIFF and data size fields are 4 bytes each
        FilePut(outfile, CInt(LOF(outfile) - 8), 5)
        ' Position 5 (1-based) gets the file length minus 8 and position 45 gets the data length;
        ' example: a 1,048-byte file gets 1,040 and 1,000.
        FilePut(outfile, CInt(LOF(outfile) - 48), 45)
        'add go to mark
        Seek(outfile, LOF(outfile) + 1)
    End Sub

    ''' <summary>
    ''' Polling loop calling UpdateProcedure every 100 ms until updating stops, a finish is
    ''' requested or no copy remains registered, then raises CopyFinished through
    ''' UpdateProcedure(True).
    ''' </summary>
    Private Sub StartSavingProcess()
        ' UpdateProcedure removes this form from UI.cFileCopyInProgress once updating stops, which
        ' also ends the loop.
        While m_bUpdating And Not m_bFinishRequested And UI.cFileCopyInProgress.Count > 0
            UpdateProcedure()
            Sleep(100) 'do not consume the processor
        End While
        APPLOG.WriteLine("BG collect thread exited: " & threadBGCopy.Name)
        ' Routed through UpdateProcedure so the event is raised on the form's thread.
        UpdateProcedure(True)

    End Sub

    ''' <summary>
    ''' Asks whether to save into the existing folder; the answer reaches m_bOKButtonPressed through
    ''' the ButtonPressed handler before ShowDialog returns.
    ''' </summary>
    Private Sub ShowFileExistsMessage(ByRef sPath As String)
        fFileExistsMessage = New frmSimpleMessage
        With fFileExistsMessage
            .SetTitleCaption(TRANSLATION.text(10722, "") & " " & 7000)
            .SetMessage("_" & TRANSLATION.text(10824, "") & TRANSLATION.text(10506, "") & "__" & Space(5) & sPath & "__" & TRANSLATION.text(10626, "") & "_", "")
            'To ensure that the frame will be placed correctly
            .StartPosition = Windows.Forms.FormStartPosition.Manual
            ' Manual start position is required, or the assigned Location would be ignored.
            .Location = frmDigiLab.GetClassroomCenterLocationToForm(fFileExistsMessage)
            .ShowDialog(frmDigiLab)
        End With
        fFileExistsMessage.Dispose()
        fFileExistsMessage = Nothing
    End Sub

    ''' <summary>
    ''' Keeps the user-facing message for LastError and logs it with both paths and file numbers;
    ''' oFile must not be Nothing.
    ''' </summary>
    Private Sub SetLastError(ByVal sMessage As String, ByVal sLogextension As String, ByVal inFile As Integer, ByVal outfile As Integer, ByVal oFile As clsFile)
        m_sLastError = sMessage
        APPLOG.WriteLine("Exception in BG copying: " & sMessage & " " & sLogextension & "  From: " & oFile.FileCopyFrom & " As #" & inFile & "  To: " & oFile.FileCopyTo & " As #" & outfile)
    End Sub


    ''' <summary>
    ''' Polls until every converter reports HasEnded, then stops itself and raises CopyFinished
    ''' once.
    ''' </summary>
    Private Sub endwaittimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles endwaittimer.Tick
        Dim proc As CodecConvert
        For Each proc In m_converters
            ' One unfinished converter ends this tick; the timer keeps running and checks again on
            ' the next one.
            If Not proc.HasEnded Then Exit Sub
        Next
        endwaittimer.Stop()
        RaiseEvent CopyFinished()
    End Sub


End Class
