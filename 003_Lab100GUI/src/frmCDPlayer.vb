''' <summary>
''' Drives an audio-CD player window through the Windows MCI string interface, with the device
''' opened under the alias "cd" and its time format normally kept at track:minutes:seconds:frames.
''' StartCD and open_cd_player find the first CD-ROM drive, open it, read the track count and fill
''' the track and length boxes. While no disc is found, Timer2 retries this every second. The
''' transport buttons move CDplayerState between STOPPED, PLAYING and PAUSED and send matching MCI
''' commands, while Timer1 polls the position to refresh the display. Fast-forward and rewind work
''' as press-and-hold: timer_forward steps the shown time one second per tick, and release seeks by
''' the counted seconds. Any query in milliseconds switches the format temporarily and must switch
''' it back, because the other status readers split their replies on colons.
''' </summary>
Friend Class frmCDPlayer

#Region "Form vars"
    ''' <summary>
    ''' Every MCI command in this form goes through this ANSI entry point; a nonzero return is an
    ''' MCI error code.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer

    ''' <summary>
    ''' GetDriveType result that marks a CD-ROM drive; GetFirstCdRomDriveLetter compares each drive
    ''' root against it.
    ''' </summary>
    Private Const DRIVE_CDROM As Integer = 5
    Private Declare Function GetDriveType Lib "Kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
    Private Declare Function GetLogicalDriveStrings Lib "Kernel32" Alias "GetLogicalDriveStringsA" (ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer
    Private Const SPEED_UP As Integer = 10000
#End Region

#Region "Form vars"
    '  local variable(s) to hold property value(s)
    Private m_iTracksCount As Integer 'local copy
    ''' <summary>
    ''' Reply buffer for the track-count query. It is refilled with 30 spaces before each query,
    ''' because MCI writes into the existing string and the string's length is passed as its
    ''' capacity.
    ''' </summary>
    Private m_sTracksCount As String = Space(30)
    ''' <summary>
    ''' Play state read by every button handler to pick its MCI command and image. Within this form
    ''' only StartCD, StartPlaying, CDStop, CDPause and CDResume change it.
    ''' </summary>
    Public CDplayerState As CD_STATUS
    Private m_iCurrTrack As Integer
    ''' <summary>
    ''' Position in milliseconds, saved on pause and used by StartPlaying to resume near the same
    ''' spot.
    ''' </summary>
    Private m_iCurrPos As Integer
    ''' <summary>
    ''' True when the last open found zero tracks; StartPlaying then reopens instead of playing, and
    ''' CDStop does nothing.
    ''' </summary>
    Private m_bNoDisc As Boolean

    '  local variable(s) to hold property value(s)
    Public m_bViewable As Boolean  'local copy
    ''' <summary>
    ''' Limits the colour and width setup in the Activated handler to the first activation.
    ''' </summary>
    Private m_bFirstTime As Boolean
    ''' <summary>
    ''' Interval in milliseconds of timer_forward, so a held button moves the shown time by one
    ''' second every 100 ms.
    ''' </summary>
    Const FF_SPEED As Integer = 100
    ''' <summary>
    ''' Number of one-second steps counted while fast-forward or rewind is held; ff_rew turns it
    ''' into a millisecond offset.
    ''' </summary>
    Dim m_iFFREWCount As Integer
    ''' <summary>
    ''' True while fast-forwarding and False while rewinding; read by timer_forward_Tick.
    ''' </summary>
    Dim m_bFF_Direction As Boolean
    ''' <summary>
    ''' Set by CDRemoved so that the next CDInserted reopens the device and rereads the tracks.
    ''' </summary>
    Private m_bReadTracks As Boolean
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised after the close button has hidden the form.
    ''' </summary>
    Public Event CloseCDPlayer()
    ''' <summary>
    ''' Raised on every activation, after the layout and m_bViewable are updated.
    ''' </summary>
    Public Event FormActivated()

#End Region

#Region "CD player functions"

    ''' <summary>
    ''' StartPlaying cycles these states: STOPPED goes to PLAYING, PLAYING to PAUSED and PAUSED back
    ''' to PLAYING; only CDStop and StartCD return to STOPPED.
    ''' </summary>
    Public Enum CD_STATUS
        STOPPED = 0
        PLAYING = 1
        PAUSED = 2
    End Enum


    ''' <summary>
    ''' Wraps mciSendString and writes any nonzero error code to the application log together with
    ''' the command, so a failure does not interrupt the caller. Callers that need the code itself
    ''' call mciSendString directly.
    ''' </summary>
    Private Sub my_mciSendString(ByRef Cmd As String, ByRef retStr As String, ByRef retStrLen As Integer, ByRef callback As Integer)
        Dim ret As Integer

        ret = mciSendString(Cmd, retStr, retStrLen, callback)
        If ret Then
            APPLOG.WriteLine("CD  " & Cmd & ": " & ret)
        End If
    End Sub

    ''' <summary>
    ''' Asks MCI for the length of one track; under the tmsf format the reply is
    ''' minutes:seconds:frames. Returns Nothing when track_num is zero or less, and write_track_data
    ''' then leaves the length box untouched.
    ''' </summary>
    Private Function get_track_length(ByRef track_num As Integer) As String
        Dim sreturn_str As String
        Dim new_str As String

        new_str = Space(30)

        Try

            If track_num > 0 Then
                sreturn_str = "status cd length track " & track_num & " wait"
                my_mciSendString(sreturn_str, new_str, new_str.Length, 0)
                get_track_length = new_str.Trim(" ")
                Exit Function
            End If
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Returns the disc position as track:minutes:seconds:frames. track_num is only checked to be
    ''' positive, because the query itself is not per track. For track 0 it returns Nothing, so
    ''' Timer1_Tick skips its update.
    ''' </summary>
    Private Function get_track_current_position(ByRef track_num As Integer) As String
        Dim sreturn_str As String
        Dim new_str As String

        new_str = Space(30)

        Try

            If track_num > 0 Then
                sreturn_str = "status cd position wait"
                my_mciSendString(sreturn_str, new_str, new_str.Length, 0)
                get_track_current_position = new_str.Trim(" ")
                Exit Function
            End If
        Catch ex As Exception
            WriteExceptionToLog(ex)
        End Try

    End Function

    ''' <summary>
    ''' Reads the track MCI is currently on; an empty or non-numeric reply yields 0, which the
    ''' previous-track handler clamps to 1.
    ''' </summary>
    Private Function get_current_track() As Integer
        Dim new_str As String
        Dim stringMsg As String

        new_str = Space(30)

        Try
            stringMsg = "status cd current track wait"
            ' The return code is not checked here; a failed query leaves the buffer as spaces, and
            ' the numeric test below turns that into 0.
            Dim Res As Integer = mciSendString(stringMsg, new_str, new_str.Length, 0)
            new_str = new_str.Trim(" ")

            If IsNumeric(new_str) Then
                Return Val(new_str)
            Else
                get_current_track = 0
            End If
        Catch ex As Exception
            WriteExceptionToLog(ex)
        End Try

    End Function

    ''' <summary>
    ''' Opens the first CD-ROM drive as the shared alias "cd" and reads its track count. It returns
    ''' the MCI error code if the open fails, -1 when the disc reports no tracks, and 0 on success,
    ''' which StartCD compares against CInt(False).
    ''' </summary>
    Public Function open_cd_player() As Integer
        Dim sopen As String
        Dim sreturn_str As String
        Dim szDrive As String
        Dim retVal As Integer

        Try
            m_iCurrTrack = 0
            szDrive = GetFirstCdRomDriveLetter()
            ' Wraps the root in quotes, e.g. D:\ becomes "D:\", so MCI takes it as one device
            ' name.
            szDrive = Chr(34) & szDrive & Chr(34)

            'first close the CD if it is open and the
            'free the program resource alotted to it
            my_mciSendString("close all", CStr(0), 0, 0)

            'just try to open the CD to see if there is and CD in the drive
            sopen = "open " & szDrive & " type cdaudio alias cd wait shareable"
            sreturn_str = CType(0, String)

            ' Called directly rather than through my_mciSendString so the error code can be
            ' returned to the caller.
            retVal = mciSendString(sopen, sreturn_str, 0, 0)
            If retVal <> 0 Then
                open_cd_player = retVal 'the CD could not be opened
                APPLOG.WriteLine("CD open: " & retVal)
                Exit Function
            End If

            ' All later status and play commands assume tmsf, so this must follow the open and
            ' come before the track count and lengths are read.
            my_mciSendString("set cd time format tmsf wait", CStr(0), 0, 0)
            'get the number of the CD tracks 
            m_sTracksCount = Space(30)
            my_mciSendString("status cd number of tracks wait", m_sTracksCount, m_sTracksCount.Length, 0)
            m_sTracksCount = m_sTracksCount.Trim(" ")


            'if there are no tracks to play there is no disc
            If Val(m_sTracksCount) = 0 Then
                ' Marks no disc and returns without touching the track display.
                open_cd_player = -1
                m_bNoDisc = True
                Exit Function
            Else
                m_bNoDisc = False
                ' Starts at track 1 so write_track_data can show "1/N" and the first track's
                ' length.
                m_iCurrTrack = 1 'give a track value
                'all is set so just convert the tracks info in integers
                m_iTracksCount = Val(m_sTracksCount)
                write_track_data()

                open_cd_player = 0
                Exit Function
            End If
        Catch ex As Exception
            WriteExceptionToLog(ex)
        End Try

    End Function

    ''' <summary>
    ''' Shows "current/total" in Text1, e.g. track 3 of 12 gives "3/12", or clears it when no track
    ''' is set. It then shows the current track's length in Text2 cut to minutes:seconds, e.g.
    ''' "04:12:37" becomes "04:12".
    ''' </summary>
    Private Sub write_track_data()

        If m_iCurrTrack Then
            Text1.Text = CStr(m_iCurrTrack) & "/" & CStr(m_iTracksCount)
        Else
            Text1.Text = ""
        End If


        Dim sstr As String
        Dim temp_arr() As String

        sstr = get_track_length(m_iCurrTrack)
        ' With no current track, the length query returns Nothing and Text2 keeps its previous
        ' text.
        If sstr IsNot Nothing Then
            temp_arr = sstr.Split(":")
            If temp_arr.Length > 1 Then
                If temp_arr.Length > 0 Then
                    sstr = temp_arr(0) & ":" & temp_arr(1)
                End If
            End If
            Text2.Text = sstr
        End If

    End Sub

    ''' <summary>
    ''' Stores the current position in milliseconds in m_iCurrPos for the resume path of
    ''' StartPlaying.
    ''' </summary>
    Private Sub GetCurrentPosInMs()
        Dim sNewPos As String
        Try
            sNewPos = Space(40)

            If m_iCurrTrack > 0 Then
                'save the current pos in MS so we can restart from
                'that position when pause is relesed

                my_mciSendString("set cd time format milliseconds wait", CStr(0), 0, 0)
                my_mciSendString("status cd position wait", sNewPos, sNewPos.Length, 0)
                ' Restores tmsf straight away, since Timer1_Tick and the length query parse
                ' colon-separated replies.
                my_mciSendString("set cd time format  tmsf wait", CStr(0), 0, 0)
                sNewPos = sNewPos.Trim(" ")

                ' Val turns an empty or non-numeric reply into 0.
                m_iCurrPos = Val(sNewPos)
            End If
        Catch ex As Exception
            WriteExceptionToLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Finishes a held fast-forward or rewind. It reads the position in milliseconds and, only
    ''' while PLAYING, restarts play shifted by m_iFFREWCount seconds in the chosen direction. For
    ''' example, 61000 ms with 5 counted steps plays from 66000 forward or from 56000 on rewind. In
    ''' every state it then stops the stepping and restarts polling.
    ''' </summary>
    Private Sub ff_rew(ByRef rewind As Boolean)
        Dim sTime As String
        Dim sNewPos As String

        Dim iFactor As Integer

        Try
            iFactor = 1
            If rewind Then iFactor = -1

            sTime = Space(40)

            If m_iCurrTrack > 0 Then
                'save the current pos in MS so we can restart from
                'that position when pause is relesed

                my_mciSendString("set cd time format milliseconds wait", CStr(0), 0, 0)
                my_mciSendString("status cd position wait", sTime, sTime.Length, 0)

                ' In STOPPED or PAUSED no play command is sent, so the stepping has only changed
                ' the displayed time.
                If CDplayerState = CD_STATUS.PLAYING Then
                    ' The offset is count × 1000 × iFactor, e.g. 5 × 1000 × -1 = -5000 ms for
                    ' rewind.
                    sNewPos = "play cd from " & Val(sTime) + (m_iFFREWCount * 1000 * iFactor)
                    my_mciSendString(sNewPos, CStr(0), 0, 0)
                End If

                my_mciSendString("set cd time format  tmsf wait", CStr(0), 0, 0)
            End If

            ' Stops the one-second stepping and turns back on the position polling that the
            ' button-down handler switched off.
            timer_forward.Enabled = False
            Timer1.Enabled = True

        Catch ex As Exception
            WriteExceptionToLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Advances the play state by one step. STOPPED starts play with notify, PLAYING saves the
    ''' millisecond position and pauses, and PAUSED resumes from the saved position. Afterwards the
    ''' play button shows pause while playing and play otherwise. With no disc it closes and reopens
    ''' the device instead, so a newly inserted disc can be picked up.
    ''' </summary>
    Private Sub StartPlaying()
        Dim sstr As String
        Dim iret As Integer

        Try

            If m_bNoDisc = False Then

                Select Case CDplayerState
                    Case CD_STATUS.STOPPED
                        sstr = "play cd notify"
                        ' The notify flag with this window's handle makes MCI post a completion
                        ' message to the form when play ends.
                        my_mciSendString(sstr, CStr(0), 0, Me.Handle.ToInt32)

                        If m_iCurrTrack = 0 Then
                            m_iCurrTrack = 1 'give a track value
                        End If

                        CDplayerState = CD_STATUS.PLAYING
                        imgRecStatus.Image = imgRS(2).Image
                        Timer1.Enabled = True
                    Case CD_STATUS.PLAYING
                        ' Must run before the pause so that resume has a position to start from.
                        GetCurrentPosInMs()
                        sstr = "pause cd "
                        my_mciSendString(sstr, CStr(0), 0, 0)
                        CDplayerState = CD_STATUS.PAUSED
                        imgRecStatus.Image = imgRS(4).Image
                        Timer1.Enabled = False
                        ' Lets the new images paint before returning.
                        System.Windows.Forms.Application.DoEvents()
                    Case CD_STATUS.PAUSED
                        'restart the paused CD
                        my_mciSendString("set cd time format milliseconds wait", CStr(0), 0, 0)
                        ' Resumes half a second before the saved point, clamped at 0. For example,
                        ' a saved 12340 ms resumes at 11840, and a saved 300 ms resumes at 0.
                        m_iCurrPos = m_iCurrPos - 500
                        If m_iCurrPos < 0 Then m_iCurrPos = 0



                        ' Sent while the format is milliseconds, so the number means ms; tmsf is
                        ' restored right after.
                        my_mciSendString("play cd from " & CStr(m_iCurrPos), CStr(0), 0, 0)
                        my_mciSendString("set cd time format tmsf wait", CStr(0), 0, 0)
                        imgRecStatus.Image = imgRS(2).Image
                        CDplayerState = CD_STATUS.PLAYING
                        Timer1.Enabled = True
                        System.Windows.Forms.Application.DoEvents()
                End Select


                ' Sets the resting play-button image for the new state: pause while playing, play
                ' when stopped or paused.
                Select Case CDplayerState
                    Case CD_STATUS.STOPPED
                        imgMainPlay.Image = imgPlay(0).Image
                    Case CD_STATUS.PLAYING
                        imgMainPlay.Image = imgPause(0).Image
                    Case CD_STATUS.PAUSED 'last state as it is now paused
                        imgMainPlay.Image = imgPlay(0).Image
                End Select


            Else    'no disc
                ' The reopen does not start play; pressing play again is needed once a disc is
                ' found.
                CloseCD()
                open_cd_player()
            End If
        Catch ex As Exception
            WriteExceptionToLog(ex)
        End Try
    End Sub
#End Region

    Public Sub SetCaptions()

    End Sub

    ''' <summary>
    ''' Resets to STOPPED and opens the disc. On success every transport button is enabled and the
    ''' retry timer is turned off. When the disc reports no tracks, the buttons are disabled and
    ''' Timer2 calls this again every second. After an MCI open error, the outcome depends on
    ''' m_bNoDisc from the previous attempt.
    ''' </summary>
    Public Sub StartCD()
        CDplayerState = CD_STATUS.STOPPED
        Timer1.Enabled = False
        'In 98 the first minute something goes wrong
        'so increase this number
        Timer1.Interval = 200

        'open the CD
        If open_cd_player() = CInt(False) Then
            imgMainEnd.Enabled = True
            imgMainFF.Enabled = True
            imgMainStart.Enabled = True
            imgMainStop.Enabled = True
            imgMainRew.Enabled = True
            imgMainPlay.Enabled = True
            Timer2.Enabled = False
        Else
            If m_bNoDisc Then
                imgMainEnd.Enabled = False
                imgMainFF.Enabled = False
                imgMainStart.Enabled = False
                imgMainStop.Enabled = False
                imgMainRew.Enabled = False
                imgMainPlay.Enabled = False
                Timer2.Interval = 1000
                Timer2.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Starts or resumes play from outside the form, but only with a disc present and not already
    ''' playing. A PLAYING state is left alone, so repeated calls never pause.
    ''' </summary>
    Public Sub StartCDIfStopped()
        If (CDplayerState = CD_STATUS.STOPPED Or CDplayerState = CD_STATUS.PAUSED) And m_bNoDisc = False Then
            StartPlaying()
            Select Case CDplayerState
                Case CD_STATUS.STOPPED
                    imgMainPlay.Image = imgPause(0).Image
                Case CD_STATUS.PLAYING
                    imgMainPlay.Image = imgPause(0).Image
                Case CD_STATUS.PAUSED 'last state as it is now paused
                    imgMainPlay.Image = imgPlay(0).Image
            End Select
            ' Lets the play-button image paint before returning.
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Stops play and releases the "cd" alias; the next open_cd_player opens it again.
    ''' </summary>
    Public Sub CloseCD()
        Dim sstr As String
        Try
            sstr = "stop cd wait"
            my_mciSendString(sstr, CStr(0), 0, 0)

            sstr = "close cd"
            my_mciSendString(sstr, CStr(0), 0, 0)
        Catch ex As Exception
            WriteExceptionToLog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' On first activation this sets the background colour and fits the width to the close button.
    ''' On every activation it refits the title and height, stops any stepping still running, marks
    ''' the form viewable and raises FormActivated.
    ''' </summary>
    Private Sub frmCDPlayer_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If m_bFirstTime Then
            Me.BackColor = ColorTranslator.FromOle(RGB(167, 174, 179))
            ' Width is the close button's right edge plus a 10-pixel margin.
            Me.Width = CInt(ucBtnClose.Left + ucBtnClose.Width + 10)
            m_bFirstTime = False
        End If
        With lblTitle
            .ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
            .BackColor = ColorTranslator.FromOle(RGB(213, 43, 30))
            .Width = Me.Width
            .Left = 0
            .Text = TRANSLATION.text(11282, "")
        End With
        Me.Height = CInt(ucBtnClose.Top + ucBtnClose.Height + 10)
        ' Ends any fast-forward or rewind stepping still running, without applying a seek.
        timer_forward.Enabled = False
        m_bViewable = True
        RaiseEvent FormActivated()
    End Sub


    ''' <summary>
    ''' Records the window handle in ghCDPlayerWnd, which the transport commands pass as the
    ''' callback window and FormClosed passes to RemoveOldProc. It then styles the text boxes and
    ''' labels, loads the translated captions and sets each button to its normal image.
    ''' </summary>
    Private Sub frmCDPlayer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        m_bFirstTime = True
        ghCDPlayerWnd = Me.Handle.ToInt32
        SetButtonProperties(ucBtnClose, 1500)
        Timer2.Enabled = False

        With ucBtnClose
            .FontName = LANGUAGE.CurrentFont
            .Caption = TRANSLATION.text(10542, "")
        End With

        With Text1
            .BackColor = ColorTranslator.FromOle(RGB(221, 231, 239))
            .Font = New System.Drawing.Font(LANGUAGE.CurrentFont, 10, FontStyle.Bold)
            .TextAlign = HorizontalAlignment.Right
        End With
        With Text2
            .BackColor = ColorTranslator.FromOle(RGB(221, 231, 239))
            .Font = Text1.Font
            .TextAlign = HorizontalAlignment.Right
        End With
        With Text3
            .Visible = False
        End With

        With lblPositionText
            .Text = Nothing
            .BackColor = ColorTranslator.FromOle(RGB(221, 231, 239))
            .Font = Text1.Font
            .TextAlign = ContentAlignment.TopRight
        End With

        With imgRecStatus
            ' Centres the status image vertically on the position label, e.g. a 20-pixel label and
            ' a 12-pixel image give a 4-pixel offset; BringToFront keeps the image above the
            ' label.
            .Top = lblPositionText.Top + (lblPositionText.Height - .Height) \ 2
            .Left = lblPositionText.Left + 7
            .BringToFront()
        End With
        lblTrack.Text = TRANSLATION.text(11267, "") '"Track"
        lblTrackLength.Text = TRANSLATION.text(11268, "")
        lblPosition.Text = TRANSLATION.text(11269, "")

        lblTrack.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
        lblTrack.AutoSize = True
        lblTrack.Font = New Font(lblTrack.Font, FontStyle.Bold)

        lblTrackLength.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
        lblTrackLength.AutoSize = True
        lblTrackLength.Font = New Font(lblTrackLength.Font, FontStyle.Bold)

        lblPosition.ForeColor = ColorTranslator.FromOle(RGB(237, 237, 237))
        lblPosition.AutoSize = True
        lblPosition.Font = New Font(lblPosition.Font, FontStyle.Bold)


        ' Across the handlers, index 0 of each image array is the normal look, 1 the hover look
        ' and 2 the pressed look.
        imgMainStart.Image = imgStart(0).Image
        imgMainRew.Image = imgRew(0).Image
        imgMainStop.Image = imgStop(0).Image

        Select Case CDplayerState
            Case CD_STATUS.STOPPED
                imgMainPlay.Image = imgPlay(0).Image
            Case CD_STATUS.PLAYING
                imgMainPlay.Image = imgPause(0).Image
            Case CD_STATUS.PAUSED 'last state as it is now paused
                imgMainPlay.Image = imgPlay(0).Image
        End Select

        imgMainFF.Image = imgFF(0).Image
        imgMainEnd.Image = imgEnd(0).Image
    End Sub

    ''' <summary>
    ''' lblTitle matches no case in SetButtonHilit, so moving over the form only resets every button
    ''' to its normal image.
    ''' </summary>
    Private Sub frmCDPlayer_MouseMove(ByVal Sender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        SetButtonHilit(lblTitle)
    End Sub

    Private Sub frmCDPlayer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RemoveOldProc(ghCDPlayerWnd)
    End Sub

    Private Sub imgMainEnd_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainEnd.MouseDown
        imgMainEnd.Image = imgEnd(2).Image
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub imgMainEnd_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainEnd.MouseMove
        imgMainEnd.Image = imgEnd(1).Image
    End Sub

    ''' <summary>
    ''' Next-track button: reads the actual current track and, unless it is the last, moves one
    ''' forward. PLAYING jumps and keeps playing, STOPPED seeks there, and PAUSED stops first and
    ''' then seeks, so a paused disc ends up STOPPED on the new track. For example, track 4 of 12
    ''' goes to 5, while on track 12 nothing happens.
    ''' </summary>
    Private Sub imgMainEnd_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainEnd.MouseUp
        imgMainEnd.Image = imgEnd(1).Image
        System.Windows.Forms.Application.DoEvents()
        m_iCurrTrack = get_current_track()
        If m_iCurrTrack < m_iTracksCount Then
            m_iCurrTrack = m_iCurrTrack + 1

            Select Case CDplayerState
                Case CD_STATUS.PLAYING
                    ' Under tmsf a bare number means the start of that track.
                    my_mciSendString("play cd from " & CStr(m_iCurrTrack), CStr(0), 0, ghCDPlayerWnd)
                Case CD_STATUS.STOPPED
                    my_mciSendString("seek cd to " & m_iCurrTrack & " wait", CStr(0), 0, ghCDPlayerWnd)
                Case CD_STATUS.PAUSED
                    CDStop()
                    my_mciSendString("seek cd to " & m_iCurrTrack & " wait", CStr(0), 0, ghCDPlayerWnd)
            End Select
            write_track_data()
        End If
    End Sub

    ''' <summary>
    ''' Starts fast-forward: stops position polling, pauses the device and starts timer_forward,
    ''' which counts one step per tick until release. CDplayerState is not changed, so ff_rew still
    ''' sees PLAYING if play was on.
    ''' </summary>
    Private Sub imgMainFF_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainFF.MouseDown
        imgMainFF.Image = imgFF(2).Image
        imgRecStatus.Image = imgRS(3).Image
        System.Windows.Forms.Application.DoEvents()
        Timer1.Enabled = False
        my_mciSendString("pause cd ", CStr(0), 0, ghCDPlayerWnd)

        m_iFFREWCount = 0
        m_bFF_Direction = True
        timer_forward.Interval = FF_SPEED
        timer_forward.Enabled = True

    End Sub

    Private Sub imgMainFF_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainFF.MouseMove
        imgMainFF.Image = imgFF(1).Image
    End Sub

    ''' <summary>
    ''' On release this applies the counted steps through ff_rew and restores the status image for
    ''' the unchanged play state.
    ''' </summary>
    Private Sub imgMainFF_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainFF.MouseUp
        imgMainFF.Image = imgFF(1).Image
        ff_rew(False)
        Select Case CDplayerState
            Case CD_STATUS.STOPPED
                imgRecStatus.Image = imgRS(1).Image
            Case CD_STATUS.PLAYING
                imgRecStatus.Image = imgRS(2).Image
            Case CD_STATUS.PAUSED
                imgRecStatus.Image = imgRS(4).Image
        End Select

    End Sub

    ''' <summary>
    ''' The pressed image shows pause when stopped or playing, and play when paused.
    ''' </summary>
    Private Sub imgMainPlay_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainPlay.MouseDown
        Select Case CDplayerState
            Case CD_STATUS.STOPPED
                imgMainPlay.Image = imgPause(2).Image
            Case CD_STATUS.PLAYING
                imgMainPlay.Image = imgPause(2).Image
            Case CD_STATUS.PAUSED
                imgMainPlay.Image = imgPlay(2).Image '  last state as it is now paused
        End Select
    End Sub

    Private Sub imgMainPlay_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainPlay.MouseMove
        Select Case CDplayerState
            Case CD_STATUS.STOPPED
                imgMainPlay.Image = imgPlay(1).Image
            Case CD_STATUS.PLAYING
                imgMainPlay.Image = imgPause(1).Image
            Case CD_STATUS.PAUSED 'last state as it is now paused
                imgMainPlay.Image = imgPlay(1).Image
        End Select
    End Sub

    ''' <summary>
    ''' Shows the hover image for the current state, then toggles through StartPlaying, which sets
    ''' the resting image.
    ''' </summary>
    Private Sub imgMainPlay_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainPlay.MouseUp
        Select Case CDplayerState
            Case CD_STATUS.STOPPED
                imgMainPlay.Image = imgPause(1).Image
            Case CD_STATUS.PLAYING
                imgMainPlay.Image = imgPause(1).Image
            Case CD_STATUS.PAUSED 'last state as it is now paused
                imgMainPlay.Image = imgPlay(1).Image
        End Select
        System.Windows.Forms.Application.DoEvents()
        StartPlaying()

    End Sub

    ''' <summary>
    ''' Rewind counterpart of the fast-forward press; the direction flag is False, so timer_forward
    ''' counts down towards 0.
    ''' </summary>
    Private Sub imgMainRew_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainRew.MouseDown
        imgMainRew.Image = imgRew(2).Image
        imgRecStatus.Image = imgRS(0).Image
        System.Windows.Forms.Application.DoEvents()
        Timer1.Enabled = False
        my_mciSendString("pause cd ", CStr(0), 0, ghCDPlayerWnd)

        m_iFFREWCount = 0
        m_bFF_Direction = False
        timer_forward.Interval = FF_SPEED
        timer_forward.Enabled = True
    End Sub

    Private Sub imgMainRew_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainRew.MouseMove
        imgMainRew.Image = imgRew(1).Image
    End Sub

    Private Sub imgMainRew_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainRew.MouseUp
        imgMainRew.Image = imgRew(1).Image
        ff_rew(True)
        Select Case CDplayerState
            Case CD_STATUS.STOPPED
                imgRecStatus.Image = imgRS(1).Image
            Case CD_STATUS.PLAYING
                imgRecStatus.Image = imgRS(2).Image
            Case CD_STATUS.PAUSED
                imgRecStatus.Image = imgRS(4).Image
        End Select


    End Sub

    Private Sub imgMainStart_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainStart.MouseDown
        imgMainStart.Image = imgStart(2).Image
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub imgMainStart_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainStart.MouseMove
        imgMainStart.Image = imgStart(1).Image
    End Sub

    ''' <summary>
    ''' Previous-track button: reads the current track and moves back one, never below 1, so on
    ''' track 1 (or a failed read of 0) it goes to the start of track 1. State handling matches the
    ''' next-track button, but the display is refreshed in every case.
    ''' </summary>
    Private Sub imgMainStart_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainStart.MouseUp
        imgMainStart.Image = imgStart(1).Image
        System.Windows.Forms.Application.DoEvents()
        m_iCurrTrack = get_current_track()
        If m_iCurrTrack > 1 Then
            m_iCurrTrack = m_iCurrTrack - 1
        Else
            m_iCurrTrack = 1
        End If

        Select Case CDplayerState
            Case CD_STATUS.PLAYING
                my_mciSendString("play cd from " & CStr(m_iCurrTrack), CStr(0), 0, ghCDPlayerWnd)
            Case CD_STATUS.STOPPED
                my_mciSendString("seek cd to " & m_iCurrTrack & " wait", CStr(0), 0, ghCDPlayerWnd)
            Case CD_STATUS.PAUSED
                CDStop()
                my_mciSendString("seek cd to " & m_iCurrTrack & " wait", CStr(0), 0, ghCDPlayerWnd)
        End Select

        write_track_data()
    End Sub

    ''' <summary>
    ''' Forces a pause from outside by setting the state to PLAYING, so StartPlaying takes its pause
    ''' branch and saves the position even if play was stopped. With no disc, StartPlaying reopens
    ''' instead and the state stays PLAYING.
    ''' </summary>
    Public Sub CDPause()

        CDplayerState = CD_STATUS.PLAYING
        StartPlaying()
        Select Case CDplayerState
            Case CD_STATUS.STOPPED
                imgMainPlay.Image = imgPause(0).Image
            Case CD_STATUS.PLAYING
                imgMainPlay.Image = imgPause(0).Image
            Case CD_STATUS.PAUSED 'last state as it is now paused
                imgMainPlay.Image = imgPlay(0).Image
        End Select
    End Sub

    ''' <summary>
    ''' Forces a resume by setting the state to PAUSED, so StartPlaying plays from m_iCurrPos less
    ''' half a second, whatever the previous state was.
    ''' </summary>
    Public Sub CDResume()
        CDplayerState = CD_STATUS.PAUSED
        StartPlaying()
        Select Case CDplayerState
            Case CD_STATUS.STOPPED
                imgMainPlay.Image = imgPause(0).Image
            Case CD_STATUS.PLAYING
                imgMainPlay.Image = imgPause(0).Image
            Case CD_STATUS.PAUSED 'last state as it is now paused
                imgMainPlay.Image = imgPlay(0).Image
        End Select
    End Sub

    ''' <summary>
    ''' Stops play, returns to the start of m_iCurrTrack, refreshes the track display, stops polling
    ''' and clears the position text, which also makes timer_forward_Tick skip. Does nothing when no
    ''' disc was found.
    ''' </summary>
    Public Sub CDStop()

        Try

            If m_bNoDisc = False Then
                my_mciSendString("stop cd wait", CStr(0), 0, ghCDPlayerWnd)
                CDplayerState = CD_STATUS.STOPPED
                imgMainPlay.Image = imgPlay(0).Image
                imgRecStatus.Image = imgRS(1).Image
                ' Seeking by track number places the device at the start of the current track
                ' rather than where play stopped.
                my_mciSendString("seek cd to " & m_iCurrTrack & " wait", CStr(0), 0, ghCDPlayerWnd)
                write_track_data()
                Timer1.Enabled = False
                lblPositionText.Text = ""
                imgMainStop.Image = imgStop(2).Image
                System.Windows.Forms.Application.DoEvents()
            End If
        Catch ex As Exception
            WriteExceptionToLog(ex)

        End Try
    End Sub

    Private Sub imgMainStop_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainStop.MouseDown
        imgMainStop.Image = imgStop(2).Image
    End Sub

    Private Sub imgMainStop_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainStop.MouseMove
        imgMainStop.Image = imgStop(1).Image

    End Sub

    Private Sub imgMainStop_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMainStop.MouseUp
        imgMainStop.Image = imgStop(1).Image
        System.Windows.Forms.Application.DoEvents()
        CDStop()
    End Sub

    ''' <summary>
    ''' Runs every FF_SPEED ms while fast-forward or rewind is held. It parses the shown position
    ''' and the track length as mm:ss into seconds, then moves the shown time one second in the held
    ''' direction without passing the length or 0. Each step is counted for ff_rew. For example,
    ''' "01:30" and "03:45" give 90 and 225, and a forward tick shows "01:31".
    ''' </summary>
    Private Sub timer_forward_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timer_forward.Tick
        Dim tmp As Integer
        Dim tmp1 As Integer
        Dim tmp_arr() As String
        Dim new_minutes As String
        Dim new_time As String


        ' CDStop clears the position text, so nothing steps until Timer1 has shown a position.
        If lblPositionText.Text = Nothing Then Exit Sub

        tmp_arr = Split(lblPositionText.Text, ":")
        If tmp_arr.Length > 1 Then
            ' The string parts convert to numbers implicitly, e.g. "01" and "30" give 90 seconds.
            tmp = tmp_arr(0) * 60 + tmp_arr(1)
        End If

        tmp_arr = Split(Text2.Text, ":")
        If tmp_arr.Length > 1 Then
            tmp1 = tmp_arr(0) * 60 + tmp_arr(1)
        End If

        If m_bFF_Direction Then
            ' Steps count only when the time actually moves, so holding at the track end adds no
            ' further offset.
            If tmp1 > tmp Then
                m_iFFREWCount = m_iFFREWCount + 1
                tmp = tmp + 1
            End If
        Else
            If 0 < tmp Then
                m_iFFREWCount = m_iFFREWCount + 1

                tmp = tmp - 1
            End If

        End If

        ' Zero-pads by prefixing "00" and keeping the last two characters, e.g. 125 seconds gives
        ' "002" then "02" minutes and "005" then "05" seconds, shown as "02:05".
        new_minutes = "00" & Int((tmp) / 60)
        new_minutes = new_minutes.Substring(new_minutes.Length - 2, 2)
        new_time = "00" & (tmp - Int((tmp) / 60) * 60)
        new_time = new_time.Substring(new_time.Length - 2, 2)
        lblPositionText.Text = new_minutes & ":" & new_time
    End Sub

    ''' <summary>
    ''' Polls at the Timer1 interval (200 ms from StartCD) and reads the tmsf position. The first
    ''' field becomes the track and the next two are shown as minutes:seconds, e.g. "03:01:27:40"
    ''' gives track 3 and "01:27". A reply with fewer than four fields is ignored.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Dim current_t As String
        Dim current_pos As String
        Dim temp_arr() As String = Nothing
        current_t = get_track_current_position(m_iCurrTrack)
        If current_t IsNot Nothing Then
            temp_arr = current_t.Split(CChar(":"))
            If temp_arr.Length > 2 Then
                current_pos = temp_arr(1) & ":" & temp_arr(2)
                ' Keeps m_iCurrTrack in step with the disc as play moves into later tracks, so the
                ' track and length boxes follow.
                m_iCurrTrack = temp_arr(0)
                write_track_data()
                lblPositionText.Text = current_pos
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lists the drive roots and returns the first one that GetDriveType reports as CD-ROM, e.g.
    ''' "D:\". Each entry such as "C:\" is followed by a null, so roots start 4 characters apart,
    ''' and the loop ends at the extra null that closes the list. Returns vbNullString if the list
    ''' call fails and Nothing if no CD-ROM is found.
    ''' </summary>
    Public Function GetFirstCdRomDriveLetter() As String
        Dim n As Integer
        Dim nBuffer As String
        Dim nDrive As String

        Dim ret As Integer
        n = 1
        nBuffer = Space(150)
        ret = GetLogicalDriveStrings(150, nBuffer)
        If ret = 0 Then
            GetFirstCdRomDriveLetter = vbNullString
        Else
            nDrive = Mid(nBuffer, n, 3)
            Do
                ret = GetDriveType(nDrive)
                If ret = DRIVE_CDROM Then
                    GetFirstCdRomDriveLetter = nDrive
                    Exit Function
                End If

                n = n + 4
                nDrive = Mid(nBuffer, n, 3)
            Loop Until (Mid(nBuffer, n, 1) = vbNullChar)
        End If
    End Function

    ''' <summary>
    ''' Resets every button, then gives the close button its highlighted picture when it is the
    ''' control passed in; any other control just clears the highlights.
    ''' </summary>
    Private Sub SetButtonHilit(ByVal cHilitControl As System.Windows.Forms.Control)

        UnhilitControls()

        Select Case cHilitControl.Name
            Case "ucBtnClose"
                ucBtnClose.ButtonUpPicture = frmDigiLab.imgBtn1500(1).Image
        End Select
    End Sub

    ''' <summary>
    ''' Puts each button back to its normal image, with the play button showing pause only while
    ''' PLAYING.
    ''' </summary>
    Public Sub UnhilitControls()

        ucBtnClose.ButtonUpPicture = frmDigiLab.imgBtn1500(0).Image

        imgMainStart.Image = imgStart(0).Image
        imgMainRew.Image = imgRew(0).Image
        imgMainStop.Image = imgStop(0).Image

        Select Case CDplayerState
            Case CD_STATUS.STOPPED
                imgMainPlay.Image = imgPlay(0).Image
            Case CD_STATUS.PLAYING
                imgMainPlay.Image = imgPause(0).Image
            Case CD_STATUS.PAUSED 'last state as it is now paused
                imgMainPlay.Image = imgPlay(0).Image
        End Select

        imgMainFF.Image = imgFF(0).Image
        imgMainEnd.Image = imgEnd(0).Image
    End Sub

    ''' <summary>
    ''' Retry timer started by StartCD when no disc is found. Each tick tries the open again, until
    ''' StartCD succeeds and turns the timer off.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        StartCD()
    End Sub

    ''' <summary>
    ''' Hides rather than closes the form, so the device and play state stay as they are;
    ''' m_bViewable is cleared first.
    ''' </summary>
    Private Sub ucBtnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClose.Click
        m_bViewable = False
        Me.Hide()

        RaiseEvent CloseCDPlayer()
    End Sub

    Private Sub ucBtnClose_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ucBtnClose.MouseMove
        SetButtonHilit(ucBtnClose)
    End Sub

    ''' <summary>
    ''' Enables or disables the transport buttons, labels and text boxes together.
    ''' </summary>
    Private Sub EnablePlayerButtons(ByVal bEnable As Boolean)
        imgMainEnd.Enabled = bEnable
        imgMainFF.Enabled = bEnable
        imgMainPlay.Enabled = bEnable
        imgMainRew.Enabled = bEnable
        imgMainStart.Enabled = bEnable
        imgMainStop.Enabled = bEnable
        lblPosition.Enabled = bEnable
        lblTrack.Enabled = bEnable
        lblTrackLength.Enabled = bEnable
        lblPositionText.Enabled = bEnable
        Text1.Enabled = bEnable
        Text2.Enabled = bEnable
    End Sub


    ''' <summary>
    ''' Called when a disc arrives. After a removal flagged by CDRemoved, it clears the track, shows
    ''' "Reading..." and reopens the device; a successful open overwrites that text with the track
    ''' count. The buttons are enabled either way.
    ''' </summary>
    Public Sub CDInserted()
        If m_bReadTracks Then
            m_sTracksCount = Space(30)
            m_iCurrTrack = 0
            Text1.Text = "Reading..."

            open_cd_player()
            m_bReadTracks = False
        End If
        EnablePlayerButtons(True)
    End Sub

    ''' <summary>
    ''' Called when a disc leaves. With bStopCD set, it clears the display and current track, flags
    ''' CDInserted to reread, and stops play if it was on. The buttons are disabled in every case.
    ''' </summary>
    Public Sub CDRemoved(ByVal bStopCD As Boolean)
        If bStopCD Then
            m_bReadTracks = True

            Text1.Text = ""
            Text2.Text = ""
            m_iCurrTrack = 0
            If CDplayerState = CD_STATUS.PLAYING Then
                CDStop()
            End If
        End If
        EnablePlayerButtons(False)
    End Sub


End Class
