Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' The program source's own windows, on the session window of MethodTests: the media unit's tape
''' recorder with its bookmarks (frmSourceControls), and the CD player (frmCDPlayer) on the winmm
''' MCI stand-in.
''' </summary>
Public Class SourceRecorderTests

    Private Shared ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "Lab100SourceTests_" & Guid.NewGuid().ToString("N"))
    Private Shared ReadOnly Main As frmDigiLab = MethodTests.Main

    Shared Sub New()
        ' The classroom's configuration with a media unit, a media file and a CD source besides the
        ' teacher, read as the program reads it at its start; the port report connects them.
        IO.Directory.CreateDirectory(Folder)
        Dim ecf As String = IO.File.ReadAllText(CONFIG_FILE_FULL_PATHNAME).Replace("[PROGRAM_SOURCES]" & vbCrLf & "Items=2",
            String.Join(vbCrLf, "[PROGRAM_SOURCES]", "Items=5", "Pos3=0,2,Media unit,197", "Pos4=1,4,Media file,197", "Pos5=2,6,CD,197"))
        IO.File.WriteAllText(IO.Path.Combine(Folder, "Lab100.ECF"), ecf, Text.Encoding.Unicode)
        SetProgramSources(IO.Path.Combine(Folder, "Lab100.ECF"))
        MethodTests.Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32822, IntPtr.Zero, IntPtr.Zero))
    End Sub

    ' Runs the action while Mono's file dialog is answered with the path and every modal message
    ' with its first button, each once its Load is over.
    Private Shared Sub Answering(ByVal path As String, ByVal action As Action)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               If InALoad() Then Exit Sub
                               For Each f As Form In Application.OpenForms
                                   If f.GetType().Name = "DialogForm" AndAlso f.Visible Then
                                       f.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = path
                                       f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                                       Exit For
                                   ElseIf TypeOf f Is frmSimpleMessage AndAlso f.Visible AndAlso f.Modal Then
                                       MethodTests.Run(f, "ucPicBtnOK_Click", Nothing, EventArgs.Empty)
                                       Exit For
                                   End If
                               Next f
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
    End Sub

    ' The teacher picks a source from the session window's source menu.
    Private Shared Sub ChooseSource(ByVal t As frmTMethod, ByVal name As String, Optional ByVal file As String = Nothing)
        Answering(file, Sub()
                            MethodTests.Run(t, "txtSourceCombo_MouseDown", t.txtSourceCombo, MethodTests.Down())
                            MethodTests.PickMenu(t.fSourceMenu, name)
                        End Sub)
    End Sub

    ' A media unit file of the lesson (a Windows path, as the unit's own), with its bookmark file as
    ' the recorder saves it: ten entries, 99999 where none is set.
    Private Shared Function Lesson(ByVal ParamArray counts() As Integer) As String
        Dim wav As String = MSU.Drive & "\lesson_" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".wav"
        IO.File.WriteAllBytes(wav, New Byte(43) {})
        IO.File.WriteAllLines(wav.Substring(0, wav.Length - 4) & ".BKM", {"[bookmarks]"}.Concat(Enumerable.Range(0, 10).Select(Function(i) "BID" & i & "=" & If(i < counts.Length, counts(i), 99999))))
        Return wav
    End Function

    Private Shared Function Recorder(ByVal t As frmTMethod) As frmSourceControls
        MethodTests.Run(t, "ucBtnFileOptions_Click", t.ucBtnFileOptions, EventArgs.Empty)
        Return CType(UI.cSourceControlWindows(CStr(t.SessionID)), frmSourceControls)
    End Function

    Private Shared Sub Click(ByVal f As frmSourceControls, ByVal name As String, ByVal sender As Object)
        MethodTests.Run(f, name, sender, MethodTests.Down())
    End Sub

    <Fact>
    Public Sub TheMediaUnitsRecorderPlaysSetsBookmarksAndSavesThemBesideTheFile()
        Dim t As frmTMethod = MethodTests.Method("11000")
        Dim s As Integer = t.SessionID
        Dim wav As String = Lesson(5, 99999, 99999, 99999, 12)
        ' picked in Mono's dialog, which gives the file with "/"
        ChooseSource(t, "Media unit", wav.Replace("\", "/"))
        Assert.Equal(wav, UI.ActiveSession.ProgSourceFileName)
        Dim c As String = MethodTests.Calls()
        Assert.Contains("sm_Set_SessionAudioSource(" & s & ", 2)", c)
        Assert.Contains("smStoreBookmark(" & s & ", 0, 50)", c)
        Assert.Contains("smStoreBookmark(" & s & ", 4, 120)", c)
        Assert.DoesNotContain("smStoreBookmark(" & s & ", 1,", c)

        ' The file options open the recorder; play runs the count (demo mode: one step a second).
        Dim f As frmSourceControls = Recorder(t)
        Assert.True(f.Visible)
        Click(f, "imgRecPlay_MouseDown", f.imgRecPlay)
        Assert.Contains("smSetMasterRecState(" & s & ", 80)", MethodTests.Calls())
        Assert.True(WaitFor(Function() MethodTests.Sysman().Contains("smSetTapecount(" & s & ", 10)"), 3000))
        Click(f, "imgRecStop_MouseDown", f.imgRecStop)
        Assert.Contains("smSetMasterRecState(" & s & ", 83)", MethodTests.Calls())

        ' Bookmark 3 is set; the system manager reports its count back, and Save writes it.
        Click(f, "lblBookmarks_MouseUp", f.lblBookmarks(3))
        Assert.Contains("smSetBookmark(1, " & s & ", 3, 0)", MethodTests.Calls())
        MethodTests.Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32774, New IntPtr(3 * 256 + s), New IntPtr(420)))
        Answering(Nothing, Sub() MethodTests.Run(f, "ucPicBtnSave_Click", f.ucPicBtnSave, EventArgs.Empty))
        Dim bkm() As String = IO.File.ReadAllLines(wav.Substring(0, wav.Length - 4) & ".BKM")
        Assert.Equal("[bookmarks]", bkm(0))
        Assert.Contains("BID3=42", bkm)
        Assert.Contains("BID9=99999", bkm)

        ' The clear label arms a clear; the next bookmark clicked is cleared.
        Click(f, "lblBookmarks_MouseUp", f.lblBookmarks(10))
        Click(f, "lblBookmarks_MouseUp", f.lblBookmarks(3))
        Assert.Contains("smSetBookmark(1, " & s & ", 3, 1)", MethodTests.Calls())
        MethodTests.Run(f, "ucPicBtnOK_Click", f.ucPicBtnOK, EventArgs.Empty)
        Assert.False(UI.cSourceControlWindows.Contains(CStr(s)))
    End Sub

    <Fact>
    Public Sub RewindFromPlayPlaysOnAtZeroAndASecondFastForwardJumpsToTheEnd()
        Dim t As frmTMethod = MethodTests.Method("11000")
        Dim s As Integer = t.SessionID
        ChooseSource(t, "Media unit", Lesson())
        Dim f As frmSourceControls = Recorder(t)
        Try
            Click(f, "imgRecPlay_MouseDown", f.imgRecPlay)
            ' The system manager reports the session's count: 3 s.
            MethodTests.Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32778, New IntPtr(s), New IntPtr(30)))
            Assert.Equal("00:03", f.lblCounter.Text)
            ' Rewind held: at zero the recorder plays on.
            MethodTests.Calls()
            Dim mark As Integer = MethodTests.Sysman().Length
            Click(f, "imgRecRew_MouseDown", f.imgRecRew)
            Assert.True(WaitFor(Function() MethodTests.Sysman().Substring(mark).Contains("smSetTapecount(" & s & ", 0)"), 3000))
            Click(f, "imgRecRew_MouseUp", f.imgRecRew)
            Dim c As String = MethodTests.Calls()
            Assert.True(c.IndexOf("smSetMasterRecState(" & s & ", 83)") < c.IndexOf("smSetMasterRecState(" & s & ", 80)"))
            Assert.Equal("00:00", f.lblCounter.Text)
            ' In demo mode the tape is 768 long: 01:16.
            Click(f, "imgRecFF_MouseDown", f.imgRecFF)
            Click(f, "imgRecFF_MouseDown", f.imgRecFF)
            Assert.Equal("01:16", f.lblCounter.Text)
            Assert.False(f.timerRecorder.Enabled)
            Assert.Contains("smSetMasterRecState(" & s & ", 83)", MethodTests.Calls())
        Finally
            MethodTests.Run(f, "ucPicBtnOK_Click", f.ucPicBtnOK, EventArgs.Empty)
        End Try
    End Sub

    <Fact>
    Public Sub OpenFileInTheRecorderLoadsTheNewFileWithItsBookmarks()
        Dim t As frmTMethod = MethodTests.Method("11000")
        Dim s As Integer = t.SessionID
        ChooseSource(t, "Media unit", Lesson())
        Dim f As frmSourceControls = Recorder(t)
        Dim other As String = Lesson(99999, 7)
        MethodTests.Calls()
        Answering(other, Sub() MethodTests.Run(f, "ucPicBtnOpenFile_Click", f.ucPicBtnOpenFile, EventArgs.Empty))
        Assert.Equal(other, UI.ActiveSession.ProgSourceFileName)
        Dim c As String = MethodTests.Calls()
        Assert.Contains("smSetMasterRecState(" & s & ", 83)", c)
        Assert.Contains("smSetMasterRecState(" & s & ", 82)", c)
        Assert.Contains("loadWav(""" & other & """)", c)
        Assert.Contains("smStoreBookmark(" & s & ", 1, 70)", c)
        MethodTests.Run(f, "ucPicBtnOK_Click", f.ucPicBtnOK, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub OpenFileInTheRecorderSavesNoBookmarkOfTheFileBefore()
        Dim t As frmTMethod = MethodTests.Method("11000")
        Dim s As Integer = t.SessionID
        ChooseSource(t, "Media unit", Lesson())
        Dim f As frmSourceControls = Recorder(t)
        Try
            ' bookmark 3 is set on the first file, then the second file is opened and saved
            MethodTests.Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32774, New IntPtr(3 * 256 + s), New IntPtr(420)))
            Dim other As String = Lesson()
            Answering(other, Sub() MethodTests.Run(f, "ucPicBtnOpenFile_Click", f.ucPicBtnOpenFile, EventArgs.Empty))
            Answering(Nothing, Sub() MethodTests.Run(f, "ucPicBtnSave_Click", f.ucPicBtnSave, EventArgs.Empty))
            Assert.Contains("BID3=99999", IO.File.ReadAllLines(other.Substring(0, other.Length - 4) & ".BKM"))
        Finally
            MethodTests.Run(f, "ucPicBtnOK_Click", f.ucPicBtnOK, EventArgs.Empty)
        End Try
    End Sub

    <Fact>
    Public Sub ABookmarkFileShorterThanTenEntriesGivesTheBookmarksItHolds()
        Dim t As frmTMethod = MethodTests.Method("11000")
        Dim s As Integer = t.SessionID
        Dim wav As String = Lesson()
        IO.File.WriteAllLines(wav.Substring(0, wav.Length - 4) & ".BKM", {"[bookmarks]", "BID0=5", "BID1=12"})
        ChooseSource(t, "Media unit", wav)
        Dim c As String = MethodTests.Calls()
        Assert.Contains("smStoreBookmark(" & s & ", 0, 50)", c)
        Assert.Contains("smStoreBookmark(" & s & ", 1, 120)", c)
    End Sub

    ' The CD source is offered only where IO.DriveInfo finds a CD-ROM drive, which this machine has
    ' not: the player is made as SetAudioSource's CD branch makes it and shows it, on a disc of the
    ' winmm MCI stand-in, two tracks of 2:05 and 1:01 (100 bytes a second).
    Private Shared Function Player(Optional ByVal cd As frmCDPlayer = Nothing) As frmCDPlayer
        Dim disc As String = IO.Path.Combine(Folder, "disc")
        IO.Directory.CreateDirectory(disc)
        For Each track In {New With {.Name = "01.wav", .Seconds = 125}, New With {.Name = "02.wav", .Seconds = 61}}
            Dim wav(43 + 100 * track.Seconds) As Byte
            wav(28) = 100
            IO.File.WriteAllBytes(IO.Path.Combine(disc, track.Name), wav)
        Next
        Environment.SetEnvironmentVariable("LAB100_CD_DISC", disc)
        If cd Is Nothing Then cd = New frmCDPlayer
        cd.StartCD()
        cd.Show()
        Return cd
    End Function

    Private Shared Sub Eject(ByVal cd As frmCDPlayer)
        cd.CloseCD()
        cd.Close()
        Environment.SetEnvironmentVariable("LAB100_CD_DISC", Nothing)
    End Sub

    <Fact>
    Public Sub TheCdPlayerShowsTheDiscAndFollowsTheButtonsAndTheSession()
        Dim cd As frmCDPlayer = Player()
        Try
            Assert.Equal({"1/2", "02:05"}, {cd.Text1.Text, cd.Text2.Text})
            ' The session's start plays the disc; the position is polled from the drive.
            cd.StartCDIfStopped()
            Assert.Equal(frmCDPlayer.CD_STATUS.PLAYING, cd.CDplayerState)
            Assert.True(WaitFor(Function() cd.lblPositionText.Text = "00:01", 3000))
            ' Next track, while playing.
            MethodTests.Run(cd, "imgMainEnd_MouseUp", cd.imgMainEnd, MethodTests.Down())
            Assert.True(WaitFor(Function() cd.lblPositionText.Text = "00:00", 1000))
            Assert.Equal({"2/2", "01:01"}, {cd.Text1.Text, cd.Text2.Text})
            ' The session's pause and record-on pause and resume; its end stops at the track's start.
            cd.CDPause()
            Assert.Equal(frmCDPlayer.CD_STATUS.PAUSED, cd.CDplayerState)
            cd.CDResume()
            Assert.Equal(frmCDPlayer.CD_STATUS.PLAYING, cd.CDplayerState)
            cd.CDStop()
            Assert.Equal({"STOPPED", "2/2", ""}, {cd.CDplayerState.ToString(), cd.Text1.Text, cd.lblPositionText.Text})
        Finally
            Eject(cd)
        End Try
    End Sub

    <Fact>
    Public Sub ADiscPutInAfterThePlayerStartedOnAnEmptyDriveIsRead()
        Environment.SetEnvironmentVariable("LAB100_CD_DISC", Nothing)
        Dim cd As New frmCDPlayer
        cd.StartCD()
        ' the disc goes in; the player tries again, as its timer does
        Player(cd)
        Try
            Assert.Equal({"1/2", "02:05"}, {cd.Text1.Text, cd.Text2.Text})
        Finally
            Eject(cd)
        End Try
    End Sub

    <Fact>
    Public Sub FastForwardHeldRunsTheShownTimeAndTheDrivePlaysOnFromThere()
        Dim cd As frmCDPlayer = Player()
        Try
            cd.StartCDIfStopped()
            Assert.True(WaitFor(Function() cd.lblPositionText.Text = "00:01", 3000))
            ' Held, the shown time runs a second each 100 ms; released, the drive jumps there.
            MethodTests.Run(cd, "imgMainFF_MouseDown", cd.imgMainFF, MethodTests.Down())
            Assert.True(WaitFor(Function() cd.lblPositionText.Text >= "00:08", 3000))
            MethodTests.Run(cd, "imgMainFF_MouseUp", cd.imgMainFF, MethodTests.Down())
            WaitFor(Function() False, 600)
            Assert.InRange(cd.lblPositionText.Text, "00:08", "00:30")
            Assert.Equal(frmCDPlayer.CD_STATUS.PLAYING, cd.CDplayerState)
        Finally
            Eject(cd)
        End Try
    End Sub

End Class
