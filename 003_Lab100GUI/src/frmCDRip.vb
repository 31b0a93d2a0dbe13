' Rips selected audio CD tracks into WAV files, either one file per track or one joined file, and
' shows progress for the current track and for the whole job. startCDRip opens the drive through
' the RIP_ functions. For each entry in UI.cFiles it calls ExtractTrack to rip into a temporary
' file, then ConvertTrack to pass that file to AudioConvert.Converter. At the end it closes the
' drive and the form. Both helpers wait in DoEvents loops that poll TestFileSavingState, which is
' written by Convert_OnMessage (wired to the converter in the load handler) and by the Cancel
' button.
Option Strict Off
Option Explicit On
Imports System.IO

Friend Class frmCDRip
	Inherits System.Windows.Forms.Form

  Event WindowLoaded()
  Event FileSaved(ByRef sRefKey As String)

  ''' <summary>
  ''' Drive string whose first character is turned into a character code in the load handler, so it
  ''' must be set before the form loads.
  ''' </summary>
  Public CDDriveStr As String
  Public TrackPrefix As String
  Public AllInOnefile As Boolean

  Private CDDriveLong As Integer
  ''' <summary>
  ''' TrackNum is the denominator of the overall progress bar and TrackCounter the number of tracks
  ''' finished; the timer tick and both rip modes divide one by the other.
  ''' </summary>
  Private TrackNum As Short, TrackCounter As Short

  ''' <summary>
  ''' Shared wait state polled by ExtractTrack and ConvertTrack: 0 means keep waiting, 1 means
  ''' conversion complete, 2 means the user cancelled, and 3 means a converter error was reported.
  ''' </summary>
  Dim TestFileSavingState As Short
  Dim TestFileSavePos As Integer
  Dim TestFileSize As Integer

  Private Const OFFSET_X As Short = 120

  Dim m_cLastHilit As Control
  ''' <summary>
  ''' Set when a wait loop sees a cancel, when a conversion throws, or when a ripped file is
  ''' missing; it stops the remaining tracks from being processed.
  ''' </summary>
  Dim m_bInterrupted As Boolean

  Private m_bWindowLoaded As Boolean

  Public Sub startCDRip()
    Dim rtnvalue, bFirstAppend, track As Integer
    Dim nTrkNum As Integer
    Dim strVarName, Strtrack As String
    Dim outfile, tempfile As String
    Dim concatFiles As List(Of String)
    Dim concatFile As String
    Dim i, nCDPointPos As Integer
    Dim oFile As clsFile

    ' An empty file list exits before the drive is opened, so the later divisions by TrackNum
    ' never see zero.
    TrackNum = CShort(UI.cFiles.Count)
    If TrackNum = 0 Then
      Exit Sub
    End If
    APPLOG.WriteLine("Starting CDRipping - To one file:" & AllInOnefile & "  Tracks count: " & TrackNum)
    APPLOG.WriteLine("-> RIP_Open(" & CDDriveLong.ToString() & ")")
    'Open RIP_Open() also initializes the procedure variables in the DLL
    rtnvalue = RIP_Open(CDDriveLong)
    ' A zero result from RIP_Open aborts the whole rip and leaves the form open.
    If rtnvalue = 0 Then
      APPLOG.WriteLine("Return value FAILED = 0 -> Exiting sub")
      Exit Sub
    End If

    APPLOG.WriteLine("-> Set_RIPProgressCallbackProcedure")
    rtnvalue = Set_RIPProgressCallbackProcedure()
    APPLOG.WriteLine("   Return value: " & rtnvalue.ToString())

    m_bInterrupted = False

    If AllInOnefile = True Then
      ' Collect files to be concatened
      concatFiles = New List(Of String)
      Dim j As Integer = 0
      ' The extra unit keeps the overall bar below 100 until the joining step; for example, 3
      ' tracks give TrackNum 4, so after all three tracks the bar shows 3 / 4 * 100 = 75.
      TrackNum = TrackNum + 1
      For Each oFile In UI.cFiles
        ' The track number comes from the two characters before ".cda" when that extension is
        ' present, otherwise from the last two characters of the path. For example,
        ' "D:\Track07.cda" gives "07", which is 7, and zero-based track 6 is passed to the ripper.
        nCDPointPos = InStr(LCase(oFile.FilePathCopyFrom), ".cda")
        If nCDPointPos = 0 Then
          nTrkNum = CInt(Strings.Right(oFile.FilePathCopyFrom, 2))
        Else
          nTrkNum = CInt(Mid(oFile.FilePathCopyFrom, nCDPointPos - 2, 2))
        End If
        APPLOG.WriteLine("-> RIP_AddTracks(" & (nTrkNum - 1).ToString() & ")")
        APPLOG.WriteLine("   Return value: " & rtnvalue.ToString())
      Next
      For Each oFile In UI.cFiles
        j = j + 1
        If j = 1 Then
          APPLOG.WriteLine("-> RIP_Append(0)")
          APPLOG.WriteLine("   Return value: " & rtnvalue.ToString())
        Else
          APPLOG.WriteLine("-> RIP_Append(1)")
          APPLOG.WriteLine("   Return value: " & rtnvalue.ToString())
        End If

        If Not m_bInterrupted Then

          nCDPointPos = InStr(LCase(oFile.FilePathCopyFrom), ".cda")
          If nCDPointPos = 0 Then
            nTrkNum = CInt(Strings.Right(oFile.FilePathCopyFrom, 2))
          Else
            nTrkNum = CInt(Mid(oFile.FilePathCopyFrom, nCDPointPos - 2, 2))
          End If
          ' Output names are the prefix plus a two-digit track number, so with prefix "Song" track
          ' 7 becomes "Song07.wav".
          Strtrack = TrackPrefix & nTrkNum.ToString("00") & ".wav"
          outfile = oFile.FilePathCopyTo & "\" & Strtrack
          lblFile.Text = oFile.FilePathCopyFrom & " -> " & Strtrack
          tempfile = oFile.FilePathCopyTo & "\riptemp.wav"
          ' Each converted per-track file is collected here so it can be joined in track-list
          ' order and then deleted.
          concatFiles.Add(outfile)
          ' The temporary file name is reused for every track, so any leftover copy is removed
          ' first; a failed delete is ignored.
          Try
            File.Delete(tempfile)
          Catch ex As Exception
          End Try
          ExtractTrack(nTrkNum - 1, tempfile)

          ' A missing temporary file is the only sign that extraction failed, because ExtractTrack
          ' returns without a result even when RIP_ExtractTrackStr returns 0.
          If Not FileExists(tempfile) Then
            APPLOG.WriteLine("Ripping track from audio CD failed. Extracted file not found: " & tempfile)
            System.Windows.Forms.MessageBox.Show("Ripping track from audio CD failed." & ControlChars.CrLf &
              ControlChars.CrLf & oFile.FilePathCopyFrom & " -> " & Strtrack,
              "Lab 100  Exception",
              MessageBoxButtons.OK, MessageBoxIcon.Warning)
            m_bInterrupted = True
            Exit For
          End If

          TrackCounter = TrackCounter + 1

          If Not m_bInterrupted Then
            APPLOG.WriteLine("-> ConvertTrack(" & tempfile & ", " & outfile & ")")
            ConvertTrack(tempfile, outfile)
          End If
          If FileExists(tempfile) Then DeleteFile(tempfile)
        End If
        ' The overall bar is updated after every file, including skipped ones, using the inflated
        ' TrackNum from above.
        prbFileSavingTotal.Value = CShort(TrackCounter / TrackNum * 100)
      Next ' oFile

      ' Concatenate files
      If Not m_bInterrupted Then
        ' The joined file is named from FilePathCopyTo plus the prefix, and its parts are deleted
        ' only after Concatenate returns.
        AudioConvert.CodecConvert.Concatenate(oFile.FilePathCopyTo & TrackPrefix & ".wav", concatFiles)
        ' Delete files
        For Each concatFile In concatFiles
          File.Delete(concatFile)
        Next
      End If

    Else ' Each track in separate file
      APPLOG.WriteLine("-> RIP Append(0)")
      APPLOG.WriteLine("   Return value: " & rtnvalue.ToString())

      For Each oFile In UI.cFiles

        If m_bInterrupted = False Then

          APPLOG.WriteLine("RIP - oFile.FilePathCopyFrom: " & oFile.FilePathCopyFrom)

          nCDPointPos = InStr(LCase(oFile.FilePathCopyFrom), ".cda")
          If nCDPointPos = 0 Then
            nTrkNum = CInt(Strings.Right(oFile.FilePathCopyFrom, 2))
          Else
            nTrkNum = CInt(Mid(oFile.FilePathCopyFrom, nCDPointPos - 2, 2))
          End If
          Strtrack = TrackPrefix & nTrkNum.ToString("00") & ".wav"

          ' In this mode the file name is appended directly to FilePathCopyTo with no separator in
          ' between, unlike the "\" used in the all-in-one branch.
          outfile = oFile.FilePathCopyTo & Strtrack
          APPLOG.WriteLine("RIP - " & oFile.FilePathCopyFrom & " -> " & Strtrack)
          lblFile.Text = oFile.FilePathCopyFrom & " -> " & Strtrack
          tempfile = oFile.FilePathCopyTo & "riptemp.wav"
          APPLOG.WriteLine("RIP - tempfile: " & tempfile)

          APPLOG.WriteLine("-> RIP_AddTracks(" & (nTrkNum - 1).ToString() & ")")
          APPLOG.WriteLine("   Return value: " & rtnvalue.ToString())

          If FileExists(tempfile) Then DeleteFile(tempfile)
          ExtractTrack(nTrkNum - 1, tempfile)

          If Not FileExists(tempfile) Then
            APPLOG.WriteLine("Ripping track from audio CD failed. Extracted file not found: " & tempfile)
            System.Windows.Forms.MessageBox.Show("Ripping track from audio CD failed." & ControlChars.CrLf &
              ControlChars.CrLf & oFile.FilePathCopyFrom & " -> " & Strtrack,
              "Lab 100  Exception",
              MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Leaving the loop here skips the remaining tracks without setting m_bInterrupted; the
            ' drive is still closed below.
            Exit For
          End If

          If Not m_bInterrupted Then
            APPLOG.WriteLine("-> ConvertTrack(" & tempfile & ", " & outfile & ")")
            ConvertTrack(tempfile, outfile)
          End If
          ' The counter only advances for tracks whose conversion did not flag an interruption.
          If Not m_bInterrupted Then TrackCounter = TrackCounter + 1
        End If
        APPLOG.WriteLine("")
      Next ' oFile
      prbFileSavingTotal.Value = CShort(TrackCounter / TrackNum * 100)
      If FileExists(tempfile) Then DeleteFile(tempfile)
    End If 'AllInOnefile

    APPLOG.WriteLine("-> RIP_Close")
    'Close RIP_Close() also unloads the procedure variables in the DLL
    rtnvalue = RIP_Close()
    APPLOG.WriteLine("   Return value: " & rtnvalue.ToString())

    APPLOG.WriteLine("Closing CDRip window ... ")
    ' Closing the form ends the job in every path that reaches here, whether or not it succeeded.
    Close()

  End Sub

  Private Sub ConvertTrack(ByRef tempfile As String, ByRef outfile As String)
    Dim HyrCommandStr As String
    Dim bitrate As Integer

    HyrCommandStr = """" & tempfile _
    & """" & Space(1) & """" & outfile & """"

    TestFileSavingState = 0
    TestFileSavePos = 0

    Try
      ' Only quality codes 1, 6 and 2 map to a bitrate (64, 128 and 192); any other value leaves
      ' the bitrate at 0.
      If UI.lMP3EncodeQuality = 1 Then
        bitrate = 64
      End If
      If UI.lMP3EncodeQuality = 6 Then
        bitrate = 128
      End If
      If UI.lMP3EncodeQuality = 2 Then
        bitrate = 192
      End If
      APPLOG.WriteLine("-> AudioConvert.Converter.Convert(" & tempfile & ", " & outfile & ", True)")
      AudioConvert.Converter.Convert(tempfile, outfile, True, False, bitrate)
    Catch ex As System.Exception
      APPLOG.WriteLine("AudioConvert.Converter.Convert exception: " & ex.Message)
      APPLOG.WriteLine("Exiting sub")
      m_bInterrupted = True
      Exit Sub
    End Try

    'Wait until conversion is completed...
    While True
      Select Case TestFileSavingState
        Case 0
          System.Windows.Forms.Application.DoEvents()
        Case 1
          Exit While
        Case 2
          m_bInterrupted = True
          Exit While
        Case 3
          Exit While
      End Select
    End While

    'End of progress bar stuff
    TestFileSavingState = 0
    TestFileSavePos = 0

  End Sub

  ''' <summary>
  ''' Starts the progress timer and the ripper, then waits until CDRip_ProgressCount reaches 100 or
  ''' the user cancels. The timer is turned off on every exit path.
  ''' </summary>
  Private Sub ExtractTrack(ByRef trk As Integer, ByRef out As String)
    Dim rtnvalue, norepaints As Integer

    timerProgress.Enabled = True
    CDRip_ProgressCount = 0
    norepaints = 0
    TestFileSavingState = 0

    APPLOG.WriteLine("-> RIP_ExtractTrackStr" & trk.ToString() & ", " & out & ")")
    ' The call returns while ripping continues; completion is detected only through
    ' CDRip_ProgressCount below.
    rtnvalue = RIP_ExtractTrackStr(trk, out)
    If rtnvalue = 0 Then
      APPLOG.WriteLine("Return value FAILED = 0 -> Exiting sub")
      timerProgress.Enabled = False
      Exit Sub
    End If
    ' Wait until file saving completed...

    Do While True

      Select Case TestFileSavingState
        Case 0
          System.Windows.Forms.Application.DoEvents()
        Case 2
          m_bInterrupted = True
          Exit Do
      End Select
      Sleep(1) ' Screen refresh

      ' Jump from progress bar. Progress bar isn't updated via callback proc, eg. when the filesize is small
      If CDRip_ProgressCount >= 100 Then
        If Not AllInOnefile Then
          prbFileSaving.Value = CShort(CDRip_ProgressCount / 2)
        Else
          prbFileSaving.Value = CShort(CDRip_ProgressCount)
        End If
        Exit Do
      Else
        If Not norepaints = CDRip_ProgressCount Then
          norepaints = CDRip_ProgressCount
        End If
        System.Windows.Forms.Application.DoEvents()
      End If

    Loop

    'End of progress bar stuff
    timerProgress.Enabled = False

  End Sub

  ''' <summary>
  ''' The converter calls this through the delegate set in the load handler. It turns conversion
  ''' messages into wait states and progress-bar updates for ConvertTrack's loop.
  ''' </summary>
  Private Sub Convert_OnMessage(ByVal msg As Integer, ByVal param As Integer)

    Select Case msg
      Case eAudioConversionMessage.CNV_AUDIO_CONVERT_MSG_COMMAND_COMPLETE
        ' A completion message does not overwrite an error state that has already been recorded.
        If TestFileSavingState <> 3 Then
          APPLOG.WriteLine("doCommand finished")
          TestFileSavingState = 1
        End If
      Case eAudioConversionMessage.CNV_AUDIO_CONVERT_MSG_TOTALFILESIZE
        TestFileSize = param
      Case eAudioConversionMessage.CNV_AUDIO_CONVERT_MSG_FILEPOS
        Try
          TestFileSavePos = param
          If TestFileSize > 0 Then
            If Not AllInOnefile Then
              ' In separate-file mode conversion fills the second half of the bar; for example,
              ' position 500 of 1000 gives 50 + 25 = 75. In all-in-one mode the same values give
              ' 50.
              prbFileSaving.Value = 50 + CShort(TestFileSavePos / TestFileSize * 100 / 2)
            Else
              prbFileSaving.Value = CShort(TestFileSavePos / TestFileSize * 100)
            End If
          End If
        Catch ex As Exception
        End Try
      Case eAudioConversionMessage.CNV_AUDIO_CONVERT_MSG_ERROR
        APPLOG.WriteLine("doCommand error")
        APPLOG.WriteLine("CNV_ERROR " & param.ToString)
        TestFileSavingState = 3
    End Select

  End Sub

  Private Sub frmCDRip_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    BackColor = System.Drawing.ColorTranslator.FromOle(RGB(167, 174, 179))
    ' The window is centred horizontally over frmDigiLab's classroom picture plus its right
    ' border, and the code below centres it vertically over that picture.
    Me.Left = CInt(((15 * frmDigiLab.Left) + ((15 * frmDigiLab.picClassroom.Width + 15 * frmDigiLab.imgBorderRight.Width) \ 2) - (15 * Me.Width \ 2)) / 15)
    Me.Top = frmDigiLab.Top + frmDigiLab.picClassroom.Top + (frmDigiLab.picClassroom.Height \ 2) - (Me.Height \ 2)

    With lblTitle
      .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style, System.Drawing.GraphicsUnit.Point, LANGUAGE.CurrentCharSet)
      .Text = TRANSLATION.text(10553, "")
      .ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(237, 237, 237))
      .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(213, 43, 30))
      .Width = Me.Width
    End With

    With lblFile
      .Left = 8
      .Top = CInt(lblTitle.Height + 16.0)
      .Width = CInt(Me.Width - 16.0)
      .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, .Font.Size, .Font.Style, System.Drawing.GraphicsUnit.Point, LANGUAGE.CurrentCharSet)
      .BackColor = System.Drawing.ColorTranslator.FromOle(RGB(221, 231, 239))
      .Text = vbNullString
    End With

    With prbFileSaving
      .Left = 8
      .Top = CInt(lblFile.Top + lblFile.Height + 16.0)
      .Height = lblFile.Height
      .Width = lblFile.Width
    End With

    With prbFileSavingTotal
      .Left = 8
      .Top = CInt(prbFileSaving.Top + prbFileSaving.Height + 16.0)
      .Height = lblFile.Height
      .Width = lblFile.Width
    End With

    With ucBtnCancel
      .FontName = LANGUAGE.CurrentFont
      .Caption = TRANSLATION.text(10522, "") 'Cancel
      .CharSet = LANGUAGE.CurrentCharSet
      .Left = Me.Width \ 2 - .Width \ 2
    End With

    SetButtonProperties(ucBtnCancel, 1000)

    ' This must be set before any conversion starts, or ConvertTrack's wait loop would never see
    ' completion or error states.
    AudioConvert.Converter.m_audioconvertmessage = AddressOf Convert_OnMessage

    ' The drive is identified by the character code of its letter; for example, "E:" gives 69,
    ' which is what RIP_Open receives.
    CDDriveLong = Asc(Mid(CDDriveStr, 1, 1))

    Dim rtnvalue As Integer
    rtnvalue = Set_RIPProgressCallbackProcedure()

    timerProgress.Enabled = False
    timerProgress.Interval = 200

    ' The rip does not start in Load; timerStart raises WindowLoaded on its first tick, after the
    ' form is shown.
    timerStart.Enabled = True

    APPLOG.WriteLine("CDRip window opened")

  End Sub

  ''' <summary>
  ''' Runs every 200 ms, but only while ExtractTrack has the timer enabled, so the overall bar is
  ''' not refreshed by this handler during conversion.
  ''' </summary>
  Private Sub timerProgress_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerProgress.Tick
    If Not AllInOnefile Then
      prbFileSaving.Value = CShort(CDRip_ProgressCount / 2)
    Else
      prbFileSaving.Value = CShort(CDRip_ProgressCount)
    End If
    prbFileSavingTotal.Value = CShort(TrackCounter / TrackNum * 100)
  End Sub

  Private Sub timerStart_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerStart.Tick
    timerStart.Enabled = False
    ' The flag makes WindowLoaded fire at most once per form instance.
    If Not m_bWindowLoaded Then
      RaiseEvent WindowLoaded()
      m_bWindowLoaded = True
    End If
  End Sub

  ''' <summary>
  ''' Cancel does not stop work directly; it only sets state 2, which the active wait loop turns
  ''' into m_bInterrupted.
  ''' </summary>
  Private Sub ucBtnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.Click
    'User clicked on STOP_CALLBACK
    TestFileSavingState = 2
  End Sub

  Private Sub SetButtonHilit(ByRef cHilitControl As Control)

    If Not m_cLastHilit Is Nothing Then
      ' Moving the mouse over the control that is already highlighted does nothing, which avoids
      ' reloading the button image on every mouse move.
      If m_cLastHilit.Name = cHilitControl.Name Then Exit Sub
    End If

    UnhilitControls()

    Select Case cHilitControl.Name

      Case "ucBtnCancel"
        ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1000(1).Image
    End Select

    m_cLastHilit = cHilitControl

  End Sub

  Public Sub UnhilitControls()
    ' A disabled button keeps whatever image it currently has.
    If ucBtnCancel.Enabled Then ucBtnCancel.ButtonUpPicture = frmDigiLab.imgBtn1000(0).Image
  End Sub

  Private Sub ucBtnCancel_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnCancel.MouseMove
    SetButtonHilit(ucBtnCancel)
  End Sub

End Class
