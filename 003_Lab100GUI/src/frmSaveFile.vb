' Shows a progress window that saves each tagged file in UI.cFiles to its destination, either by a
' chunked byte copy or by passing it to the AudioConvert converters. The parts coordinate through
' shared UI fields rather than return values. copyWav, Convert_OnMessage, timerDemo and the Cancel
' button write UI.TestFileSavingState, UI.TestFileSavePos and UI.TestFileSize, and StartSaving and
' UpdateSlider read them. Load registers Convert_OnMessage with both converters and starts
' timerStart, whose tick raises WindowLoaded so the caller can then call StartSaving. StartSaving
' pumps messages while it waits, closes the window itself, and FormClosing then removes the
' converter registrations.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Threading.Thread
Imports Lab100_GUI.modMain
Friend Class frmSaveFile
    inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Control highlighted last, so SetButtonHilit can return early when the mouse keeps moving
    ''' over the same control.
    ''' </summary>
    Private m_cLastHilit As System.Windows.Forms.Control
	Private m_bDemoMode As Boolean
	''' <summary>
	''' Set when the wait loop sees state 2 (cancel) or 3 (error); it stops the file loop and skips
	''' the final wait.
	''' </summary>
	Private m_bInterrupted As Boolean
    Dim m_sTitleCaption As String
	''' <summary>
	''' Read by Convert_OnMessage before it forwards progress markers; Load sets it to False.
	''' </summary>
	Private m_bDontUpdateSlider As Boolean
	''' <summary>
	''' Pointer position inside lblTitle at the left-button press, so a drag keeps the window at the
	''' same grab point.
	''' </summary>
	Private MOVE_OFFSET_X, MOVE_OFFSET_Y As Integer
    Public Event WindowLoaded()
	''' <summary>
	''' In demo mode, the progress units counted per file, on the total bar and as the per-file bar
	''' maximum.
	''' </summary>
	Private Const DEMO_FILE_SIZE As Short = 100
	Private Const OFFSET_X As Short = 120
    Public Event FileSaved(oFile As clsFile)
    Public CopyFromOutside As Boolean = False
    Public DestinationFileType As Integer
    ''' <summary>
    ''' Used only to read file sizes for the progress bar maximums.
    ''' </summary>
    Dim oFSO As Scripting.FileSystemObject = New Scripting.FileSystemObject
    ''' <summary>
    ''' Held in the same units as the total bar (size / BUFFER_SIZE, or DEMO_FILE_SIZE in demo).
    ''' UpdateSlider adds the current file's progress to it.
    ''' </summary>
    Dim savedFileSizes As Integer 'Sum of already saved file sizes for the total progress bar
    ''' <summary>
    ''' Serves as both the copy chunk size and the unit for the progress bars. For example, a
    ''' 2,048,000-byte file counts as 4 units.
    ''' </summary>
    Const BUFFER_SIZE As Integer = 512000
    Private Buffer() As Byte
    ''' <summary>
    ''' Keeps StartSaving's final wait loop running. copyWav, CNV_FINISH, Cancel and the demo timer
    ''' clear it.
    ''' </summary>
    Dim m_bContinueDummyLoop As Boolean = False
    ''' <summary>
    ''' In the MP3 branch, each untagged file adds one. CNV_FINISH then advances it to pick the next
    ''' file to report as saved.
    ''' </summary>
    Dim file_counter As Integer = 0
    ''' <summary>
    ''' Makes Convert_OnMessage handle converter messages one at a time.
    ''' </summary>
    Dim messagesLock As Object = New Object
    ''' <summary>
    ''' Once StartSaving sets it in the disk branch, CNV_FINISH only marks the current file done and
    ''' does not step through file_counter.
    ''' </summary>
    Dim dontcountfile As Boolean = False


    ''' <summary>
    ''' Copies in BUFFER_SIZE chunks and publishes the bytes written so far as UI.TestFileSavePos
    ''' after each chunk. UpdateSlider can then move the bars, and DoEvents keeps Cancel and
    ''' repainting alive. It finishes by reporting state 1 to StartSaving's wait loop and releasing
    ''' the final wait. It returns True whenever no exception escapes.
    ''' </summary>
    Private Function copyWav(ByRef fileFrom As String, ByRef fileTo As String) As Boolean

        ' FileShare.ReadWrite lets the source be read even while another handle holds it open for
        ' writing.
        Using org As New System.IO.FileStream(fileFrom, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            Dim length As Integer = org.Length


            ' FileMode.Create truncates an existing target, so a shorter source never leaves old
            ' bytes behind.
            Using dest As New IO.FileStream(fileTo, IO.FileMode.Create)
                Dim buffer As Byte() = New Byte(BUFFER_SIZE - 1) {}
                Dim bytesread As Integer = org.Read(buffer, 0, BUFFER_SIZE)
                Do While bytesread > 0
                    dest.Write(buffer, 0, bytesread)
                    bytesread = org.Read(buffer, 0, BUFFER_SIZE)
                    UI.TestFileSavePos = dest.Position

                    UpdateSlider()
                    System.Windows.Forms.Application.DoEvents()

                Loop
                dest.Close()
            End Using
            org.Close()

        End Using
        ' State 1 lets StartSaving's wait loop mark the file as saved and add its size to the
        ' total bar.
        UI.TestFileSavingState = 1
        m_bContinueDummyLoop = False

        Return True
    End Function
		''' <summary>
		''' Gives the total bar its maximum, in BUFFER_SIZE units for tagged files only. In demo
		''' mode it instead counts DEMO_FILE_SIZE for every file, tagged or not.
		''' </summary>
		Function getTotalFileSizes() As Integer
        If m_bDemoMode Then
            Return UI.cFiles.Count * DEMO_FILE_SIZE
        Else

            Dim cFile As clsFile
            Dim total As Integer
            For Each cFile In UI.cFiles
                If cFile.bSaveTag Then
                    ' The Double quotient is rounded back to Integer at each addition, so a file
                    ' of exactly 1,024,000 bytes adds 2.
                    total += oFSO.GetFile(cFile.FileCopyFrom).Size / BUFFER_SIZE
                End If
            Next
            Return total
        End If
    End Function
		Public WriteOnly Property TitleCaption() As String
			Set(ByVal Value As String)
                m_sTitleCaption = Value
            End Set
		End Property
    ''' <summary>
    ''' Setting True also fixes UI.TestFileSize, so timerDemo's 1% steps have a known total to
    ''' reach.
    ''' </summary>
    Public WriteOnly Property DemoMode() As Boolean
        Set(ByVal Value As Boolean)
            m_bDemoMode = Value
            If Value Then UI.TestFileSize = 51200000
        End Set
    End Property
    ''' <summary>
    ''' Saves each tagged file in UI.cFiles in turn, then closes the window. Results come back
    ''' through UI.TestFileSavingState.
    ''' </summary>
    Public Sub StartSaving()
        Dim iFilesSaved As Integer
        Dim sParams As String
        Dim oFile As New clsFile
        Dim RetVal As Integer
        Dim CNV_FileNameIn As String
        Dim CNV_FileNameOut As String
        Dim sFileName As String
        Dim iDeviceId As Integer
        Dim sMSUDrive As String
        Dim lLameVbrQuality As Integer
        Dim sStereoFileName As String
        Dim bFromStereo As Boolean
        Dim sStereoWavFile As String
        Dim cStereoWavFiles As New List(Of String)


        ' Raised before any copy starts so completion callbacks have a flag to clear. file_counter
        ' and m_bInterrupted start fresh for each run.
        m_bContinueDummyLoop = True
        file_counter = 0
        m_bInterrupted = False

        APPLOG.WriteLine("SaveFile window starts saving files - FileType: " & DestinationFileType & " - Files count: " & UI.cFiles.Count)
        ' Disk branch: a plain folder or disk target, or any copy from outside, goes through here
        ' with a per-file wait for the result state.
        If DestinationFileType = eDeviceType.DISK_DIR Or DestinationFileType = eDeviceType.DISK_PLAIN Or CopyFromOutside Then
            'SaveAS to DISK_DIR

            'sENCODE DATA
            'INIT VALUES
            UI.TestFileSavingState = 0
            UI.TestFileSavePos = 0

            'Calculate total file lenght
            Dim iTotal As Integer = getTotalFileSizes()
            ' Keeps the bar maximum at least 1 when no file is tagged or all tagged files round to
            ' zero units.
            If iTotal < 1 Then iTotal = 1
            prbFileSavingTotal.Maximum = iTotal
            savedFileSizes = 0
            For Each oFile In UI.cFiles
                If oFile.bSaveTag Then
                    ' Long target names are cut to 26 characters plus " ..." so they fit the
                    ' label.
                    If oFile.FileNameCopyTo.Length > 26 Then
                        lblFile.Text = VB.Space(1) & oFile.FileNameCopyTo.Substring(0, 26) & " ..."
                    Else
                        lblFile.Text = VB.Space(1) & oFile.FileNameCopyTo
                    End If

                    prbFileSaving.Value = 0
                    Refresh()
                    ' Demo mode does no file work. timerDemo advances the position and eventually
                    ' reports state 1.
                    If m_bDemoMode Then
                        prbFileSaving.Maximum = DEMO_FILE_SIZE
                        UI.TestFileSize = 51200000
                        timerDemo.Enabled = True
                    Else

                        RECOVERY_LOG.copyFileStart(oFile.FileCopyFrom, oFile.FileCopyTo)

                        ' Without a stored device id, the id comes from the fifth-last character
                        ' of the source name. "REC3.WAV" (length 8) gives Substring(3, 1) = "3",
                        ' so device 3. A non-digit gives 0.
                        If oFile.FileDeviceId = -1 Then
                            Dim FileLenght As Integer = oFile.FileNameCopyFrom.Length
                            Dim iFileNumber As String = oFile.FileNameCopyFrom.Substring(FileLenght - 5, 1)
                            If iFileNumber Like "#" Then
                                iDeviceId = iFileNumber
                            Else
                                iDeviceId = 0
                            End If
                        Else
                            iDeviceId = oFile.FileDeviceId
                        End If
                        ' Per-file maximum in BUFFER_SIZE units plus one. UpdateSlider maps
                        ' copyWav's byte positions onto this scale.
                        prbFileSaving.Maximum = (oFSO.GetFile(oFile.FileCopyFrom).Size / buffer_size) + 1

                        ' Device ids 0 to 3 pick MSU to MSU4. Any other id falls back to MSU.
                        Select Case iDeviceId
                            Case 0
                                sMSUDrive = MSU.Drive
                            Case 1
                                sMSUDrive = MSU2.Drive
                            Case 2
                                sMSUDrive = MSU3.Drive
                            Case 3
                                sMSUDrive = MSU4.Drive
                            Case Else
                                sMSUDrive = MSU.Drive
                        End Select

                        ' A plain copy happens only if all of these hold: the target name equals
                        ' the WAV name, the source path starts with that device's drive
                        ' (case-sensitive InStr = 1), the file is not stereo and no conversion was
                        ' requested. Every other file is converted.
                        If oFile.FileNameCopyTo = oFile.FileNameWAV And InStr(oFile.FilePathCopyFrom, sMSUDrive, CompareMethod.Binary) = 1 And Not oFile.bStereo And Not oFile.Convertfile Then
                            ' Any existing target is removed before copyWav recreates it.
                            If FileExists(oFile.FilePathCopyTo & oFile.FileNameCopyTo) Then DeleteFile(oFile.FilePathCopyTo & oFile.FileNameCopyTo)
                            APPLOG.WriteLine("Starting to copy a fíle: " & oFile.FileCopyFrom & " -> " & oFile.FileCopyTo)
                            If copyWav(oFile.FileCopyfrom, oFile.FileCopyto) Then
                                APPLOG.WriteLine("File copied: " & oFile.FileCopyFrom & " -> " & oFile.FileCopyTo)
                                frmDigiLab.SetStatusBarText(TRANSLATION.text(11339, "File saved"), True)
                            End If
                            ' copyWav has already set state 1 here, so the wait loop below finds
                            ' the file finished on its first pass.
                            If UI.TestFileSavingState = 1 Then
                                RECOVERY_LOG.copyFileEnd(oFile.FileCopyFrom, oFile.FileCopyTo)
                            End If
                        Else
                            Dim isStereo As Boolean = False
                            Dim wavefilename As String = Nothing
                            ' Stereo non-MP4 sources are merged with their partner mono file into
                            ' a temporary WAV before conversion.
                            If oFile.bStereo AndAlso Not oFile.FileCopyFrom.ToLower.EndsWith(".mp4") Then

                                ' Drops the last six characters, appends "M", then restores the
                                ' four-character extension. "TRACK_1R.wav" becomes "TRACK_M.wav".
                                sStereoFileName = oFile.FileCopyFrom.Substring(0, Len(oFile.FileCopyFrom) - 6) & "M" & oFile.FileCopyFrom.Substring(oFile.FileCopyFrom.Length - 4, 4)
                                isStereo = True

                                ' GetTempFileName creates an empty file. The merged audio goes to
                                ' that name plus ".wav", and DeleteStereoTempFiles removes both
                                ' after the wait.
                                sStereoWavFile = IO.Path.GetTempFileName
                                wavefilename = sStereoWavFile & ".wav"
                                AudioConvert.Converter.CombineMonosToStereo(sStereoFileName, oFile.FileCopyFrom, wavefilename)
                            Else
                            End If

                            sParams = "ConvertDLL executed with parameters: " & CNV_FileNameOut
                            RetVal = display_string(sParams)

                            APPLOG.WriteLine("Starting to convert file (ConvertDll.DoCommand): " & CNV_FileNameOut)
                            ' From here on, CNV_FINISH just sets state 1 for the current file
                            ' instead of walking file_counter.
                            dontcountfile = True 'PUT THIS HERE TO NOT COUNT CONVERTDLL ERROR AS REAL FILE

                            ' Non-stereo files are converted straight from their source path.
                            If Not isStereo Then wavefilename = oFile.FileCopyFrom
                            ' Maps the quality setting 1, 6 or 2 to 64, 128 or 192. Any other
                            ' setting leaves the value as it was, initially 0.
                            If UI.lMP3EncodeQuality = 1 Then lLameVbrQuality = 64
                            If UI.lMP3EncodeQuality = 6 Then lLameVbrQuality = 128
                            If UI.lMP3EncodeQuality = 2 Then lLameVbrQuality = 192

                            ' WAV to WAV (not from outside) uses Converter. An MP4 source or a
                            ' SUPERLAB target uses CodecConvert. Everything else falls back to
                            ' Converter.
                            If wavefilename.ToLower.EndsWith(".wav") And oFile.FileCopyTo.ToLower.EndsWith(".wav") And Not CopyFromOutside Then
                                AudioConvert.Converter.Convert(wavefilename, oFile.fileCopyTo, True, False, lLameVbrQuality)
                            ElseIf wavefilename.ToLower.EndsWith(".mp4") Or DestinationFileType = eDeviceType.SUPERLAB Then
                                AudioConvert.CodecConvert.Convert(wavefilename, oFile.FileCopyTo, False)
                            Else
                                AudioConvert.Converter.Convert(wavefilename, oFile.fileCopyTo, True, False, lLameVbrQuality)
                            End If


                        End If
                    End If

                    ' Polls the shared state every 100 ms and pumps messages, so the converter
                    ' callback, timerDemo and Cancel can change it while this waits.
                    Do
                        Select Case UI.TestFileSavingState
                            Case 0
                                Sleep(100)
                                Application.DoEvents()
                            Case 1
                                ' Success: the file's units are banked in savedFileSizes, so the
                                ' total bar continues from there on the next file.
                                RECOVERY_LOG.copyFileEnd(oFile.FileCopyFrom, oFile.FileCopyTo)
                                If m_bDemoMode Then
                                    savedFileSizes += DEMO_FILE_SIZE
                                Else
                                    If FileExists(oFile.FileCopyFrom) Then
                                        savedFileSizes += oFSO.GetFile(oFile.FileCopyFrom).Size / buffer_size
                                    End If
                                End If
                                oFile.bSaved = True
                                Exit Do
                            Case 2
                                ' Cancel: the recovery log records the copy as cancelled and the
                                ' outer loop stops after cleanup.
                                RECOVERY_LOG.copyFileCancel(oFile.FileCopyFrom, oFile.FileCopyTo)
                                m_bInterrupted = True
                                Exit Do
                            Case 3
                                ' Converter error: the demo timer stops and an error window shows
                                ' both the reported description and the error code.
                                RECOVERY_LOG.copyFileCancel(oFile.FileCopyFrom, oFile.FileCopyTo, UI.TestFileErrorDiscription)
                                timerDemo.Enabled = False
                                Dim err_discription As String
                                ' One particular translated error description is logged and shown
                                ' with a different translated explanation. Any other description
                                ' is shown as is.
                                If UI.TestFileErrorDiscription = TRANSLATION.text(10912) Then
                                    APPLOG.WriteLine("CNV_ERROR (mp 7.0 or later required)")
                                    err_discription = TRANSLATION.text(10838)
                                Else
                                    err_discription = UI.TestFileErrorDiscription
                                End If
                                frmDigiLab.ShowDLLErrorWindow(TRANSLATION.text(10819) & "__" & TRANSLATION.text(10571) & TRANSLATION.text(10506) & VB.Space(5) & UI.TestFileErrorDiscription & "__" & err_discription, True, TRANSLATION.text(10571) & VB.Space(1) & UI.TestFileError)
                                m_bInterrupted = True
                                Exit Do
                        End Select

                    Loop
                    ' The temporary stereo files are removed after each file, whether it succeeded
                    ' or not.
                    If sStereoWavFile IsNot Nothing Then
                        DeleteStereoTempFiles(sStereoWavFile)
                        sStereoWavFile = Nothing
                    End If
                    ' On cancel or error the remaining files are left untouched and the file is
                    ' marked unsaved.
                    If m_bInterrupted Then
                        APPLOG.WriteLine("File saving interrupted")
                        oFile.bSaved = False
                        timerDemo.Enabled = False
                        Exit For
                    End If
                    ' Resets the shared state so the next file's wait loop starts at 0 and the
                    ' slider restarts at zero.
                    UI.TestFileSavingState = 0
                    UI.TestFileSavePos = 0
                    RaiseEvent FileSaved(oFile)
                    iFilesSaved += 1
                End If
            Next oFile
        End If

        ' MP3 and SUPERLAB branch. Conversions are started without a per-file wait, and CNV_FINISH
        ' messages count them off.
        If (DestinationFileType = eDeviceType.DISK_MP3 Or DestinationFileType = eDeviceType.SUPERLAB) And Not CopyFromOutside Then


            Dim lLameFilesCount As Integer = UI.cFiles.Count
            Dim lLameFileCounter As Integer = 1

            For Each oFile In UI.cFiles '21.03.2014 - BUGFIX - FILE SAVING PROGRESS BAR AT 100% AFTER FILE SAVING...
                ' The total bar is set from the file counter before each file. With 4 files, a
                ' maximum of 10 and counter 1, it shows 1/4 * 10 = 2.5, which rounds to 2.
                prbFileSavingTotal.Value = lLameFileCounter / lLameFilesCount * prbFileSavingTotal.Maximum
                If oFile.bSaveTag Then


                    ' Names longer than 34 characters are cut to 30 plus " ..." for the label.
                    If Len(oFile.FileNameCopyTo) > 34 Then
                        lblFile.Text = VB.Space(1) & oFile.FileNameCopyTo.Substring(0, 30) & " ..."
                    Else
                        lblFile.Text = VB.Space(1) & oFile.FileNameCopyTo
                    End If

                    prbFileSaving.Value = 0
                    Refresh()

                    If m_bDemoMode Then

                        timerDemo.Enabled = True
                    Else

                        RECOVERY_LOG.copyFileStart(oFile.FileCopyFrom, oFile.FileCopyTo)

                        ' Same device-id derivation as the disk branch: the fifth-last character
                        ' of the source name when it is a digit, else 0.
                        If oFile.FileDeviceId = -1 Then
                            Dim FileLenght As Integer = oFile.FileNameCopyFrom.Length
                            Dim iFileNumber As String = oFile.FileNameCopyFrom.Substring(FileLenght - 5, 1)
                            If iFileNumber Like "#" Then
                                iDeviceId = iFileNumber
                            Else
                                iDeviceId = 0
                            End If
                        Else
                            iDeviceId = oFile.FileDeviceId
                        End If
                        ' A fixed scale of 100 for the per-file bar in this branch.
                        prbFileSaving.Maximum = 100

                        Select Case iDeviceId
                            Case 0
                                sMSUDrive = MSU.Drive
                            Case 1
                                sMSUDrive = MSU2.Drive
                            Case 2
                                sMSUDrive = MSU3.Drive
                            Case 3
                                sMSUDrive = MSU4.Drive
                            Case Else
                                sMSUDrive = MSU.Drive
                        End Select

                        ' Same plain-copy test as the disk branch. Matching files are copied byte
                        ' for byte instead of converted.
                        If oFile.FileNameCopyTo = oFile.FileNameWAV And InStr(oFile.FilePathCopyFrom, sMSUDrive, CompareMethod.Binary) = 1 And Not oFile.bStereo And Not oFile.Convertfile Then

                            copyWav(oFile.FileCopyFrom, oFile.FileCopyTo)
                            If UI.TestFileSavingState = 1 Then
                                RECOVERY_LOG.copyFileEnd(oFile.FileCopyFrom, oFile.FileCopyTo)
                            End If

                        Else
                            Dim FromStereo As Boolean = False
                            Dim WaveFileName As String = Nothing
                            If oFile.bStereo AndAlso Not oFile.FileCopyFrom.ToLower.EndsWith(".mp4") Then
                                Dim bytesize As Integer

                                sStereoFileName = oFile.FileCopyFrom.Substring(0, Len(oFile.FileCopyFrom) - 6) & "M" & oFile.FileCopyFrom.Substring(oFile.FileCopyFrom.Length - 4, 4)

                                FromStereo = True
                                sStereoWavFile = IO.Path.GetTempFileName
                                ' Unlike the disk branch, these temp files are only collected here
                                ' and are deleted after the final wait loop.
                                cStereoWavFiles.Add(sStereoWavFile)
                                WaveFileName = sStereoWavFile & ".wav"
                                AudioConvert.Converter.CombineMonosToStereo(sStereoFileName, oFile.FileCopyFrom, WaveFileName)

                                If UI.lMP3EncodeQuality = 1 Then bytesize = 64
                                If UI.lMP3EncodeQuality = 6 Then bytesize = 128
                                If UI.lMP3EncodeQuality = 2 Then bytesize = 192
                                ' An MP4 target or a SUPERLAB destination goes through
                                ' CodecConvert. Otherwise the merged WAV is encoded with the
                                ' chosen bitrate.
                                If oFile.FileCopyTo.ToLower.EndsWith(".mp4") OrElse DestinationFileType = eDeviceType.SUPERLAB Then
                                    AudioConvert.CodecConvert.Convert(WaveFileName, oFile.FileCopyTo, False)
                                Else
                                    AudioConvert.Converter.Convert(WaveFileName, oFile.FileCopyTo, False, False, bytesize)
                                End If
                                ' The stereo file is marked saved as soon as its conversion call
                                ' returns, without checking the saving state.
                                oFile.bSaved = True
                                lLameFileCounter += 1
                            Else
                                Dim bytesize As Integer
                                Dim tempmp3file As String = GetFolderNameFromPath(oFile.FileCopyTo) & "temp.mp3"
                                If UI.lMP3EncodeQuality = 1 Then bytesize = 64
                                If UI.lMP3EncodeQuality = 6 Then bytesize = 128
                                If UI.lMP3EncodeQuality = 2 Then bytesize = 192

                                ' An MP4 on either side routes the file to CodecConvert.
                                If oFile.FileCopyFrom.ToLower.EndsWith(".mp4") Or oFile.FileCopyTo.ToLower.EndsWith(".mp4") Then
                                    AudioConvert.CodecConvert.Convert(oFile.FilePathCopyFrom & oFile.FileNameCopyFrom, oFile.FileCopyTo, False)
                                Else
                                    ' A source path containing no "." is skipped outright. It is
                                    ' not logged as finished and not counted in iFilesSaved.
                                    If Not oFile.FileCopyFrom.ToLower.Contains(".") Then Continue For
                                    AudioConvert.Converter.Convert(oFile.FilePathCopyFrom & oFile.FileNameCopyFrom, oFile.FileCopyTo, False, False, bytesize)
                                End If
                                lLameFileCounter += 1
                            End If


                            ' The end of the copy is recorded for every converted file in this
                            ' branch.
                            RECOVERY_LOG.copyFileEnd(oFile.FileCopyFrom, oFile.FileCopyTo)

                            Dim SysRetVal As Integer
                            Dim LameSysParams As String
                            LameSysParams = "lame executed with parameters: " & CNV_FileNameOut
                            SysRetVal = display_string(LameSysParams)

                        End If
                    End If
                    If m_bInterrupted Then
                        oFile.bSaved = False
                        timerDemo.Enabled = False
                        Exit For
                    End If


                    iFilesSaved += 1
                Else
                    ' Untagged files move file_counter on, which shifts where CNV_FINISH starts
                    ' counting.
                    file_counter += 1
                End If


            Next
        End If

        ' After a cancel or error the final wait is skipped, so the window closes straight away.
        If m_bInterrupted Then m_bContinueDummyLoop = False
        ' Keeps the window up until the last copy or conversion reports back; copyWav, CNV_FINISH,
        ' Cancel and the demo timer clear the flag. After an interruption the loop is skipped and
        ' the window closes at once.
        Do While m_bContinueDummyLoop
            Application.DoEvents()
            Sleep(50)
        Loop
        ' The stereo temp files from the MP3 branch are removed only after every conversion has
        ' reported back.
        For Each sStereoWavFile In cStereoWavFiles
            DeleteStereoTempFiles(sStereoWavFile)
        Next
        timerDemo.Enabled = False
        ' Closing raises FormClosing, which unhooks Convert_OnMessage from both converters.
        Me.Close()
        oFile = Nothing
    End Sub
    ''' <summary>
    ''' Removes the merged ".wav" first, then the empty base file from GetTempFileName. An
    ''' IOException is swallowed, and if the first delete throws, the second is not attempted.
    ''' </summary>
    Private Sub DeleteStereoTempFiles(ByVal sTempFile As String)
        Try
            IO.File.Delete(sTempFile & ".wav")
            IO.File.Delete(sTempFile)
        Catch ex As IO.IOException
        End Try
    End Sub
    ''' <summary>
    ''' Receives converter messages and turns them into shared UI state. FINISH ends a file or the
    ''' whole run, FILE_SIZE and CURRENT_MARKER drive the slider, and ERROR sets state 3. It can run
    ''' off the UI thread, which is why the slider update goes through UpdateSlider's marshalling.
    ''' </summary>
    Private Sub Convert_OnMessage(msg As Integer, param As Integer)


        Dim file As New clsFile
        SyncLock messagesLock
            Select Case msg
                Case cnv_ret_codes.CNV_FINISH
                    ' With 3 files and file_counter starting at 0, the first FINISH moves it to 1
                    ' and reports cFiles(1), and the second moves it to 2. The third meets 2 >= 2,
                    ' sets state 1 and releases the wait. If the state is already 3, none of the
                    ' branches changes anything and only the wait flag is cleared.
                    If Not UI.TestFileSavingState = 3 And file_counter >= UI.cFiles.Count - 1 And Not dontcountfile Then
                        UI.TestFileSavingState = 1
                    ElseIf dontcountfile Then
                        UI.TestFileSavingState = 1
                    Else
                        If Not UI.TestFileSavingState = 3 Then
                            file_counter += 1

                            file = UI.cFiles(file_counter)
                            RaiseEvent FileSaved(file)
                            ' Returns early so the final wait keeps running until the last file
                            ' reports.
                            Return
                        End If
                    End If
                    m_bContinueDummyLoop = False
                Case cnv_ret_codes.CNV_FILE_SIZE
                    UI.TestFileSize = param
                Case cnv_ret_codes.CNV_CURRENT_MARKER
                    ' The raw position is stored, and the first registered save window (key "0")
                    ' is asked to redraw its bars.
                    UI.TestFileSavePos = param
                    If Not m_bDontUpdateSlider Then
                        If UI.cSaveFileForms.Count > 0 Then
                            Dim frm As frmSaveFile = UI.cSaveFileForms.Item("0")
                            frm.UpdateSlider()
                        End If
                    End If
                Case cnv_ret_codes.CNV_ERROR
                    APPLOG.WriteLine("Convert_OnMessage error  CNV_ERROR 1")
                    ' State 3 makes StartSaving's wait loop log the cancellation and show the
                    ' error window with this code.
                    UI.TestFileError = param
                    UI.TestFileSavingState = 3
            End Select
        End SyncLock
    End Sub
		Private Sub frmSaveFile_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
            ' Centres the window over frmDigiLab's classroom picture.
            Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
            Me.Left = frmDigiLab.Left + (frmDigiLab.picClassroom.Width + frmDigiLab.imgBorderRight.Width) \ 2 - Me.Width \ 2
            Me.Top = frmDigiLab.Top + frmDigiLab.picClassroom.Top + frmDigiLab.picClassroom.Height \ 2 - Me.Height \ 2

            With lblTitle
                .Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
                ' VB string comparison treats Nothing and "" alike, so an empty caption also gets
                ' the default translated title.
                If m_sTitleCaption = Nothing Then
                    .Text = TRANSLATION.text(10553)
                Else
                    .Text = m_sTitleCaption
                End If

                .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
                .Width = Me.Width
            End With

            With lblFile
                .Left = 8
                ' The label and both bars are stacked 16 pixels apart, each as wide as the window
                ' minus an 8-pixel margin on both sides.
                .Top = lblTitle.Height + 16
                .Width = Me.Width - 16
                .Font = New Font(LANGUAGE.CurrentFont, .Font.Size)
                .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
                .Text = Nothing

                .TextAlign = ContentAlignment.MiddleLeft
            End With

            With prbFileSaving
                .Left = 8
                .Top = lblFile.Top + lblFile.Height + 16
                .Height = lblFile.Height
                .Width = lblFile.Width

            End With

            With prbFileSavingTotal
                .Left = 8
                .Top = prbFileSaving.Top + prbFileSaving.Height + 16
                .Height = lblFile.Height
                .Width = lblFile.Width
            End With

            With ucBtnCancel
                .FontName = LANGUAGE.CurrentFont
                .Caption = TRANSLATION.text(10522)
                .CharSet = LANGUAGE.CurrentCharSet
                .Left = Me.Width \ 2 - .Width \ 2
            End With

            SetButtonProperties(ucBtnCancel, 1000)
            m_bDontUpdateSlider = False
            ' Both converters report through Convert_OnMessage from now on. FormClosing removes
            ' these hooks.
            AudioConvert.Converter.m_audioconvertmessage = AddressOf Me.Convert_OnMessage
            AudioConvert.CodecConvert.m_audioconvertmessage = AddressOf Me.Convert_OnMessage
            ' WindowLoaded is raised from the first timer tick, after Load has returned, so the
            ' caller's handler runs with the window already set up.
            timerStart.Enabled = True
        End Sub
        Private Sub frmSaveFile_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
            SetButtonHilit(lblTitle)
        End Sub
        Private Sub frmSaveFile_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
            Dim Cancel As Boolean = eventArgs.Cancel
            Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

            eventArgs.Cancel = Cancel
            ' A later background copy's messages must not reach this closed window.
            If AudioConvert.CodecConvert.m_audioconvertmessage IsNot Nothing AndAlso AudioConvert.CodecConvert.m_audioconvertmessage.Target Is Me Then AudioConvert.CodecConvert.m_audioconvertmessage = Nothing
            If AudioConvert.Converter.m_audioconvertmessage IsNot Nothing AndAlso AudioConvert.Converter.m_audioconvertmessage.Target Is Me Then AudioConvert.Converter.m_audioconvertmessage = Nothing
        End Sub


        ''' <summary>
        ''' Records the grab point so lblTitle_MouseMove can move the window by the pointer's offset
        ''' from it.
        ''' </summary>
        Private Sub lblTitle_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDown
            If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
                MOVE_OFFSET_X = eventArgs.X
                MOVE_OFFSET_Y = eventArgs.Y
            End If
        End Sub


        Private Sub lblTitle_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseMove
            If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
                If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
                    ' Pressing at (10, 5) and moving to (30, 5) inside the label shifts the window
                    ' 20 pixels right.
                    Me.Location = New Point(Me.Left + eventArgs.X - MOVE_OFFSET_X, Me.Top + eventArgs.Y - MOVE_OFFSET_Y)
                End If
            End If
        End Sub

        Private Sub m_cEncoder_Progress(ByVal samplesDone As Integer, ByVal totalSamples As Integer, ByRef Cancel As Boolean)
            If totalSamples > 0 Then
                ' Scales sample progress to the bar. 250 of 1000 samples with a maximum of 100
                ' gives 25.
                prbFileSaving.Value = samplesDone / totalSamples * prbFileSaving.Maximum
            End If
            Application.DoEvents()
        End Sub
        ''' <summary>
        ''' Simulates a copy for demo mode. The first tick switches to 10 ms steps, and each step
        ''' advances 1% of UI.TestFileSize in the disk types. A size of 51,200,000 gives 512,000 per
        ''' tick, and the position first exceeds the size on tick 101, which then reports state 1.
        ''' </summary>
        Private Sub timerDemo_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerDemo.Tick

            timerDemo.Interval = 10
            If DestinationFileType = eDeviceType.DISK_DIR Or DestinationFileType = eDeviceType.DISK_PLAIN Then
                UI.TestFileSavePos = UI.TestFileSavePos + (UI.TestFileSize / 100)
                If UI.TestFileSavePos > UI.TestFileSize Then
                    UI.TestFileSavingState = 1
                    m_bContinueDummyLoop = False
                End If
            End If
            UpdateSlider()
        End Sub
        Private Delegate Sub UpdateSlider_Delegate()
        ''' <summary>
        ''' Redraws both bars from the shared position and size. A call from another thread is
        ''' re-posted to the UI thread with BeginInvoke and returns at once.
        ''' </summary>
        Public Sub UpdateSlider()

            If Me.InvokeRequired Then
                Me.BeginInvoke(New UpdateSlider_Delegate(AddressOf UpdateSlider))
                Return

            End If
            If UI.TestFileSize <= 0 Then
                ' If no size is known, a byte scale matching the bar maximum in BUFFER_SIZE units
                ' is assumed, so copyWav's byte positions map onto the bar.
                UI.TestFileSize = prbFileSaving.Maximum * BUFFER_SIZE + 1
            End If

            ' With position 1,024,000, size 5,120,001 and maximum 11, the ratio times 11 is about
            ' 2.2, so CInt gives 2.
            Dim progbar_value As Integer = CInt(((UI.TestFileSavePos / UI.TestFileSize) * prbFileSaving.Maximum))
            ' A zero or negative result leaves both bars as they are.
            If progbar_value <= 0 Then
                Return
            End If


            If progbar_value < prbFileSaving.Maximum Then
                prbFileSaving.Value = progbar_value
            Else
                prbFileSaving.Value = prbFileSaving.Maximum
            End If

            ' The total bar shows the banked units plus the current file's progress, capped at its
            ' maximum.
            If savedFileSizes + progbar_value < prbFileSavingTotal.Maximum Then
                prbFileSavingTotal.Value = savedFileSizes + progbar_value
            Else
                prbFileSavingTotal.Value = prbFileSavingTotal.Maximum
            End If
        End Sub
		Private Sub timerStart_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerStart.Tick
            timerStart.Enabled = False
            RaiseEvent WindowLoaded()
        End Sub
        ''' <summary>
        ''' State 2 makes the wait loop record a cancellation and stop. Clearing the flag also ends
        ''' the final wait.
        ''' </summary>
        Private Sub ucBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.Click
            If Not m_bDemoMode Then
                If DestinationFileType = eDeviceType.DISK_MP3 Then
                Else
                End If
            End If
            UI.TestFileSavingState = 2
            m_bContinueDummyLoop = False
        End Sub

        ''' <summary>
        ''' Skips work when the same control is hovered again. Otherwise it resets highlights and
        ''' gives the Cancel button its red picture, while other controls such as lblTitle just
        ''' clear the highlight.
        ''' </summary>
        Private Sub SetButtonHilit(ByVal cHilitControl As System.Windows.Forms.Control)
            If Not m_cLastHilit Is Nothing Then
                If m_cLastHilit.Name = cHilitControl.Name Then Return
            End If

            UnhilitControls()
            Select Case cHilitControl.Name
                Case "ucBtnCancel"
                    ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1000(prefColor.RED).Image
            End Select

            m_cLastHilit = cHilitControl
        End Sub
        ''' <summary>
        ''' Restores the black button picture, but only while the Cancel button is enabled.
        ''' </summary>
        Public Sub UnhilitControls()
            If ucBtnCancel.Enabled Then ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1000(prefColor.BLACK).Image
        End Sub
        Private Sub ucBtnCancel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.MouseMove
            SetButtonHilit(ucBtnCancel)
        End Sub


End Class
