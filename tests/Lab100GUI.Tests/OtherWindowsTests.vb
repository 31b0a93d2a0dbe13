' Drives the program's secondary windows (collect, background copy and conversion, attendance,
' seating plans, chat, grade scales, about, usage, login) by reflection and by WinForms timers
' that answer the dialogs those windows open. The shared constructor points the common-documents,
' data-home and sysman-log environment variables at a fresh temporary folder and loads the
' settings. RecordSession swaps in a class of two students and a media unit rooted in that folder,
' and Dispose puts back the main window's class, unit fields and operating mode after each test.
' Tests that need the classroom window get it through MainWindowTests.Started, which opens it only
' on the first call. Each timer from OnOpen answers windows until it is disposed, so tests scope
' it with Using.
Imports System.Diagnostics
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The other windows' jobs, each opened as the program opens it, behind the licence check: the
''' media unit's drive is a folder of the test's own, holding the WAVs the unit would have
''' recorded, and the sysman stand-in logs what the program asks of the unit.
''' </summary>
Public Class OtherWindowsTests : Implements IDisposable

    ''' <summary>
    ''' A GUID in the name keeps each run's files apart; every path the tests create, apart from the
    ''' background-collection share, lies under this folder.
    ''' </summary>
    Private Shared ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "Lab100OtherTests_" & Guid.NewGuid().ToString("N"))
    ' the unit's folder as the ECF's Path gives it, with no separator at the end
    Private Shared ReadOnly MsuDrive As String = IO.Path.Combine(Folder, "msu")
    ''' <summary>
    ''' Tests that check sysman calls either accept everything logged since the folder was made, or
    ''' delete the log first, so that Contains sees only their own calls.
    ''' </summary>
    Private Shared ReadOnly SysmanLog As String = IO.Path.Combine(Folder, "sysman.log")

    ''' <summary>
    ''' The variables are set before GetRegistryEntries runs, so whatever it reads through them
    ''' resolves inside the test folder rather than the machine's own.
    ''' </summary>
    Shared Sub New()
        IO.Directory.CreateDirectory(MsuDrive)
        Environment.SetEnvironmentVariable("LAB100_COMMON_DOCS", Folder)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Folder)
        Environment.SetEnvironmentVariable("LAB100_SYSMAN_LOG", SysmanLog)
        ' A day log of this class's own, pointed at the test folder, so these tests do not rely on
        ' InitializeApplog having run in MainWindowTests.
        APPLOG = New clsDayLog
        APPLOG.FilePath = Folder
        GetRegistryEntries()
    End Sub

    ' A test's own session gets a class and media unit of its own; the main window's stay as they were.
    Private MainGroup As clsGroup
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this initializer captures the unit's fields
    ''' and mode just before each test and Dispose writes them back afterwards.
    ''' </summary>
    Private ReadOnly MainMsu() As Object = {MSU.Exists, MSU.Drive, MSU.IpAddress, UI.lOperMode}

    ''' <summary>
    ''' Runs after every test. MainGroup is still Nothing unless the test called RecordSession, so
    ''' GROUP is swapped back only when the test replaced it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If MainGroup IsNot Nothing Then GROUP = MainGroup
        MSU.Exists = MainMsu(0) : MSU.Drive = MainMsu(1) : MSU.IpAddress = MainMsu(2) : UI.lOperMode = MainMsu(3)
        ' Clearing the sessions and the active tab keeps this test's session 1 from being seen by
        ' the next test.
        UI.ClearCollection(UI.cSessions)
        UI.sActiveTab = Nothing
        ' The dialogs a test left hidden leave the main window (its finalizer at the end of the run
        ' would otherwise lay it out again with its images gone).
        For Each main As frmDigiLab In Application.OpenForms.OfType(Of frmDigiLab)().ToList()
            For Each f As Form In main.OwnedForms
                ' Only hidden owned forms are detached; visible ones keep the main window as their
                ' owner.
                If Not f.Visible Then f.Owner = Nothing
            Next f
        Next main
    End Sub

    ' The classroom window, started once as MainWindowTests starts it (Lab100.ECF, the system manager).
    ' Under the runner's -noappdomain the program folder is the test's, not the AppDomain's: there
    ' the Load's language (1, English) is found, whose texts the menus compare.
    Private Shared Function MainWindow() As frmDigiLab
        ' Started returns the window it already opened, so only the first call here, or in
        ' MainWindowTests, pays for the ECF, Show and the sysman thread.
        Dim main As frmDigiLab = CType(GetType(MainWindowTests).GetMethod("Started", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, Nothing), frmDigiLab)
        PATH_APP = IO.Path.GetDirectoryName(GetType(OtherWindowsTests).Assembly.Location) & "/"
        ' A language that an earlier test already set is kept; only an unset one (0) becomes
        ' English.
        If TRANSLATION.DefaultLanguage = 0 Then TRANSLATION.DefaultLanguage = 1
        Return main
    End Function

    ''' <summary>
    ''' GetMethod finds the member by name whether it is public or not. An overloaded name would
    ''' make it throw AmbiguousMatchException, and a wrong name makes Invoke fail on Nothing.
    ''' </summary>
    Private Shared Sub Run(ByVal o As Object, ByVal name As String, ParamArray args() As Object)
        o.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, args)
    End Sub

    ' Runs act on each modal window of type T that opens (until the returned timer is disposed),
    ' once its Load is over: a Load's DoEvents lets the timer in before the window is filled.
    Private Shared Function OnOpen(Of T As Form)(ByVal act As Action(Of T), Optional ByVal ms As Integer = 50) As Timer
        ' A WinForms timer ticks on the UI thread only while messages are pumped: by a modal
        ' window's own loop, by DoEvents in the program, or by WaitFor here.
        Dim tm As New Timer With {.Interval = ms}
        ' Each window is acted on at most once, even when act leaves it open. Unlike
        ' MonoDialogs.Answer, a window need not be modal, so windows shown modelessly are answered
        ' as well.
        Dim seen As New List(Of Form)
        AddHandler tm.Tick, Sub()
                                If InALoad() Then Exit Sub
                                For Each f As Form In Application.OpenForms
                                    If TypeOf f Is T AndAlso f.Visible AndAlso Not seen.Contains(f) Then
                                        seen.Add(f)
                                        act(CType(f, T))
                                        ' One window per tick keeps the loop from running on over
                                        ' OpenForms after act may have closed or opened a form.
                                        Exit For
                                    End If
                                Next f
                            End Sub
        tm.Start()
        Return tm
    End Function

    ' A 32 kHz 16-bit mono WAV of some seconds, as the media unit records.
    Private Shared Sub MakeWav(ByVal path As String, Optional ByVal seconds As Integer = 2)
        ' 32,000 samples a second at 2 bytes each gives 64,000 bytes a second; for the default 2
        ' seconds the array holds 128,000 bytes (indices 0 to 127,999).
        Dim data(64000 * seconds - 1) As Byte
        For i As Integer = 0 To 32000 * seconds - 1
            ' A sine stepping 0.1 radian per sample with amplitude 8000, well inside the Short
            ' range, so CShort never overflows.
            Dim v As Short = CShort(8000 * Math.Sin(i * 0.1))
            ' Little-endian, low byte first. The arithmetic shift keeps the sign, so v = -1 stores
            ' &HFF, &HFF.
            data(2 * i) = CByte(v And &HFF) : data(2 * i + 1) = CByte((v >> 8) And &HFF)
        Next i
        Using w As New IO.BinaryWriter(IO.File.Create(path))
            ' The RIFF size 36 + data length counts "WAVE" (4), the fmt header and body (8 + 16)
            ' and the data header (8). The whole file is therefore 44 + data length, which is
            ' 128,044 bytes for 2 seconds.
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + data.Length) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            ' The fmt body is chunk size 16, format 1 (PCM), 1 channel, 32,000 samples/s, 64,000
            ' bytes/s (32,000 × 1 × 2), block align 2 and 16 bits per sample.
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(32000) : w.Write(64000) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(data.Length) : w.Write(data)
        End Using
    End Sub

    ' A record session (id 1) of two present students on the master media unit, as the session
    ' window leaves it when it opens the collect window.
    Private Function RecordSession() As clsSession
        ' Dispose restores the main window's class from this field, so the tests' students 3 and 4
        ' never stay in the classroom.
        MainGroup = GROUP
        GROUP = New clsGroup
        ' Set again because MethodTests.Dispose puts back whatever sysman log was set before it,
        ' and these calls must log to this class's file.
        Environment.SetEnvironmentVariable("LAB100_COMMON_DOCS", Folder)
        Environment.SetEnvironmentVariable("LAB100_SYSMAN_LOG", SysmanLog)
        UI.ClearCollection(UI.cSessions)
        UI.lOperMode = 2
        MSU.Exists = True
        MSU.Drive = MsuDrive
        ' Unit 0 with the loopback address; the background-collection test builds its share path
        ' from this IP.
        MSU.DeviceID = 0
        MSU.IpAddress = "127.0.0.1"
        ' Session id 1 and key "1" match the collect windows' lSessionID, the status bar keyed "1"
        ' and the active tab.
        Dim ses As New clsSession With {.lSessionID = 1, .sRefKey = "1", .bRecordStudentTrack = True, .sSessionMethod = "Record"}
        UI.cSessions.Add(ses, "1")
        UI.sActiveTab = "1"
        ' Ids 3 and 4 match the unit's file names 03_ and 04_ that the tests write, the
        ' Student3/Student4 output names and the ids in the checked smSaveWavFile calls.
        For Each id As Integer In {3, 4}
            Dim s As New clsStudent With {.lStudentID = id, .sStudentName = "Student" & id, .lSessionID = 1, .bConnected = True, .sRefKey = CStr(id)}
            s.Present = True
            GROUP.cGroupMembers.Add(s, s.sRefKey)
        Next id
        Return ses
    End Function

    ' A recording session whose track folder, a new one, holds Student3.WAV and Student4.WAV.
    Private Function SessionWithTracks() As clsSession
        Dim ses As clsSession = RecordSession()
        ' A new GUID folder for each call, so a test's WMA or MP3 output never meets another
        ' test's files.
        ses.sStudentTrackFolder = IO.Path.Combine(Folder, "bg_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(ses.sStudentTrackFolder)
        MakeWav(IO.Path.Combine(ses.sStudentTrackFolder, "Student3.WAV"))
        MakeWav(IO.Path.Combine(ses.sStudentTrackFolder, "Student4.WAV"))
        Return ses
    End Function

    <Fact>
    Public Sub CollectIntoAFolderHoldingTheTracksAsksBeforeOverwritingThem()
        RecordSession()
        ' Student tracks on the unit are named by two-digit student id with _S; the master-track
        ' test writes 03_M instead.
        MakeWav(MsuDrive & "\03_S.WAV")
        MakeWav(MsuDrive & "\04_S.WAV")
        ' week1 already holds a Student3.WAV whose text must survive. With automatic folder
        ' creation off, the collect window asks for a folder name, which the first timer answers
        ' with week1.
        UI.sStudentTracksFolder = IO.Path.Combine(Folder, "weeks")
        Dim earlier As String = IO.Path.Combine(UI.sStudentTracksFolder, "week1", "Student3.WAV")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(earlier))
        IO.File.WriteAllText(earlier, "last week")
        UI.bEnableAutomaticFolderCreation = False
        UI.iDefaultSaveFormat = clsFile.FILE_TYPE.WAV

        Dim asked As Boolean = False
        Dim f As New frmCollect With {.lSessionID = 1, .FakeCommand = -1}
        f.Show()
        ' Three timers answer three kinds of window: the folder name (week1, Save), the overwrite
        ' question (Cancel, noting it was asked), and the file list (Save, then Close).
        Using d As Timer = OnOpen(Of frmTestFileFolder)(Sub(tff)
                                                            tff.txtFolderName.Text = "week1"
                                                            Press(tff.ucPicBtnSave)
                                                        End Sub),
              m As Timer = OnOpen(Of frmSimpleMessage)(Sub(sm)
                                                          asked = True
                                                          Press(sm.ucPicBtnCancel)
                                                      End Sub),
              t As Timer = OnOpen(Of frmTestFiles)(Sub(tf)
                                                      Press(tf.ucBtnSave)
                                                      Press(tf.ucBtnClose)
                                                  End Sub)
            ' Press returns once the collect job is over. The modal windows it opens pump the
            ' messages that let the timers answer them.
            Press(f.ucBtnCollect)
        End Using
        ' Closed after the Using has ended the timers, so nothing that closing opens is answered.
        f.Close()
        Assert.True(asked, "no overwrite question")
        Assert.Equal("last week", IO.File.ReadAllText(earlier))
    End Sub

    ' Delegate one-file mode on two media units: the master track once, then each unit's interpreter track.
    <Fact>
    Public Sub DelegateOneFileOnTwoUnitsListsTheMasterTrackOnceAndBothUnitsTracks()
        Dim ses As clsSession = RecordSession()
        ses.ActivityType = SPEECH_RECOGNITION_MODE
        ' Sets the field directly, bypassing the session's property, to put the session on a
        ' delegate program source.
        GetType(clsSession).GetField("m_sProgSourceName", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(ses, "ProgramSource_STS_DELEGATE_1")
        UI.bDelegateSaveOneFile = True
        UI.iDefaultSaveFormat = clsFile.FILE_TYPE.WAV
        For Each s As clsStudent In GROUP.cGroupMembers
            s.STS_Role = clsStudent.STS_TYPE.INTERPRETER
            ' DeviceID = id - 3 puts student 3 on unit 0, whose files are in MsuDrive, and student
            ' 4 on unit 1, whose files are in msu2Drive.
            s.DeviceID = s.lStudentID - 3
        Next s
        Dim msu2Drive As String = IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "msu2")).FullName
        MakeWav(MsuDrive & "\03_S.WAV")
        MakeWav(msu2Drive & "\04_S.WAV")
        ' Dispose puts back only MSU's fields, so MSU2's are kept here and restored in the
        ' Finally.
        Dim keep() As Object = {MSU2.Exists, MSU2.Drive}
        MSU2.Exists = True : MSU2.Drive = msu2Drive
        Dim rows() As String = Nothing
        Try
            Using t As Timer = OnOpen(Of frmTestFiles)(Sub(tf)
                                                           ' rows stays Nothing if the list window never
                                                           ' becomes visible, and rows.Length below then fails
                                                           ' the test.
                                                           rows = tf.lstFiles.Items.Cast(Of String)().ToArray()
                                                           Press(tf.ucBtnClose)
                                                       End Sub)
                Dim w As New frmTestFiles
                w.LoadWindow()
                w.Close()
            End Using
        Finally
            MSU2.Exists = CBool(keep(0)) : MSU2.Drive = CStr(keep(1))
        End Try
        ' Three rows: one delegates row for the master track, listed once for both units, then one
        ' per student; UI.cFiles holds the same three entries.
        Assert.Equal(3, rows.Length)
        Assert.StartsWith("delegates", rows(0))
        Assert.StartsWith("Student3", rows(1))
        Assert.StartsWith("Student4", rows(2))
        Assert.Equal(3, UI.cFiles.Count)
    End Sub

    <Fact>
    Public Sub CollectSavesEachStudentTrackToATimeStampedFolder()
        Dim ses As clsSession = RecordSession()
        MakeWav(MsuDrive & "\03_S.WAV")
        MakeWav(MsuDrive & "\04_S.WAV")
        UI.sStudentTracksFolder = IO.Path.Combine(Folder, "tracks")
        IO.Directory.CreateDirectory(UI.sStudentTracksFolder)
        ' With automatic folder creation on, no folder is asked for, so only the file list window
        ' needs answering (Save).
        UI.bEnableAutomaticFolderCreation = True
        UI.iDefaultSaveFormat = clsFile.FILE_TYPE.WAV

        Dim f As New frmCollect With {.lSessionID = 1, .FakeCommand = -1}
        f.Show()
        Using t As Timer = OnOpen(Of frmTestFiles)(Sub(tf) Press(tf.ucBtnSave))
            Press(f.ucBtnCollect)
        End Using
        f.Close()

        Dim log As String = IO.File.ReadAllText(SysmanLog)
        ' The doubled quotes are VB's escape for one quote, so the log line carries the
        ' unit-relative name "\03_S.WAV".
        Assert.Contains("smSaveWavFile(3, 1, ""\03_S.WAV"", 0, 0)", log)
        Assert.Contains("smSaveWavFile(4, 1, ""\04_S.WAV"", 0, 0)", log)
        Dim saved() As String = IO.Directory.GetDirectories(UI.sStudentTracksFolder)
        ' Exactly one new folder under tracks, holding both students' WAVs under their names.
        Assert.Single(saved)
        Assert.Equal({"Student3.WAV", "Student4.WAV"}, IO.Directory.GetFiles(saved(0)).Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(n) n).ToArray())
        Assert.True(ses.bStudentTracksSaved)
    End Sub

    <Fact>
    Public Sub BackgroundConversionTurnsTheCollectedWavsIntoWmaAndShowsTheFolder()
        Dim ses As clsSession = SessionWithTracks()
        ' Nobody.WAV belongs to no student and the WMA folder already exists. The check that
        ' follows expects only the two students' WMAs, in the existing folder.
        MakeWav(IO.Path.Combine(ses.sStudentTrackFolder, "Nobody.WAV"))
        ' the WMA folder of an earlier conversion into the same folder
        Dim wma As String = IO.Directory.CreateDirectory(IO.Path.Combine(ses.sStudentTrackFolder, "WMA")).FullName
        UI.iDefaultSaveFormat = clsFile.FILE_TYPE.WMV
        UI.lMP3EncodeQuality = 6

        Dim shown As String = Nothing
        Dim okShown As Boolean = False
        Using t As Timer = OnOpen(Of frmSimpleMessage)(Sub(m)
                                                          shown = m.URLLink.Text
                                                          ' Checks that the OK button's right edge lies within
                                                          ' the message's width.
                                                          okShown = m.ucPicBtnOK.Right <= m.Width
                                                          Press(m.ucPicBtnOK)
                                                      End Sub)
            Global.Lab100_GUI.My.MyProject.Forms.frmDigiLab.StartBackgroundConverting(1)
            ' WaitFor pumps messages so the timer can tick; if no message shows in 60 s, shown
            ' stays Nothing and the Equal below fails.
            WaitFor(Function() shown IsNot Nothing, 60000)
        End Using
        Assert.Equal(ses.sStudentTrackFolder & "\WMA\", shown)
        Assert.True(okShown, "the message's OK lies outside it")
        Assert.Equal({"Student3.WMA", "Student4.WMA"}, IO.Directory.GetFiles(wma).Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(n) n).ToArray())
        ' More than 1000 bytes, so the WMA holds more than a header.
        Assert.True(New IO.FileInfo(IO.Path.Combine(wma, "Student3.WMA")).Length > 1000)
    End Sub

    <Fact>
    Public Sub BackgroundCollectionFollowsTheRecordingsIntoWavsUntilTheCollectWindowEndsIt()
        Dim ses As clsSession = RecordSession()
        ses.bEnableBackgroundCollection = True
        UI.lBackgroundCollectionDestFileType = clsFile.FILE_TYPE.WAV
        UI.sStudentTracksFolder = IO.Path.Combine(Folder, "bgtracks")
        IO.Directory.CreateDirectory(UI.sStudentTracksFolder)
        UI.ClearCollection(UI.cStatusBars)
        UI.cStatusBars.Add(New frmStatusBar, "1")
        ' the unit's recording share \\<ip>\u01\msu: one growing raw track per student port
        Dim share As String = "/" & MSU.IpAddress & "/u01/msu/"
        IO.Directory.CreateDirectory(share)
        Dim pcm As New List(Of String)
        For Each s As clsStudent In GROUP.cGroupMembers
            s.PortID = s.lStudentID + 40
            pcm.Add(share & "ch" & s.PortID & "S.pcm")
            IO.File.WriteAllBytes(pcm.Last(), New Byte(31999) {})
        Next s
        Try
            ' recording starts: the session window starts the copier; its folder dialog is saved as offered
            Dim bg As New frmCopyBG
            ' The copier's folder dialog is answered with Save, keeping the folder it offers.
            Using t As Timer = OnOpen(Of frmTestFileFolder)(Sub(d) Press(d.ucPicBtnSave))
                bg.StartSaving(ses)
            End Using
            ' more is recorded, then the session ends and the collect window takes the copier over
            Threading.Thread.Sleep(500)
            For Each p As String In pcm
                Using w = IO.File.Open(p, IO.FileMode.Append) : w.Write(New Byte(31999) {}, 0, 32000) : End Using
            Next p
            Threading.Thread.Sleep(500)
            Dim f As New frmCollect With {.lSessionID = 1, .FakeCommand = -1}
            Dim finished As Boolean
            AddHandler f.SavingFinished, Sub(ByRef id As Integer) finished = True
            ' The running copier is handed to the collect window before Show, so the collect
            ' window ends it and raises SavingFinished.
            f.CopyBG = bg
            f.Show()
            WaitFor(Function() finished, 30000)
            f.Close()
            Assert.True(finished, "the copier did not finish")
            ' The copier's folder is the session's track folder with a trailing backslash.
            Assert.Equal(ses.sStudentTrackFolder & "\", bg.FolderCopyTo)
            For Each n As String In {"Student3.WAV", "Student4.WAV"}
                ' 64,000 bytes of 16-bit samples behind the 44-byte header
                Assert.Equal(64044L, New IO.FileInfo(IO.Path.Combine(ses.sStudentTrackFolder, n)).Length)
            Next n
            ' The collect button is usable again once the copier has finished.
            Assert.True(f.ucBtnCollect.Enabled)
        Finally
            ' The raw tracks lie outside Folder, so they are deleted here whatever the asserts
            ' did.
            pcm.ForEach(Sub(p) IO.File.Delete(p))
        End Try
    End Sub

    <Fact>
    Public Sub WithoutATracksFolderTheTeacherPicksTheCopiersFolder()
        Dim ses As clsSession = RecordSession()
        ses.bEnableBackgroundCollection = True
        ' A tracks folder that does not exist makes the copier ask through the folder selection
        ' window, which the timer answers with picked3.
        UI.sStudentTracksFolder = IO.Path.Combine(Folder, "no such folder")
        Dim picked As String = IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "picked3")).FullName
        UI.ClearCollection(UI.cStatusBars)
        UI.cStatusBars.Add(New frmStatusBar, "1")
        Dim bg As New frmCopyBG
        Using t As Timer = OnOpen(Of frmFileSelection)(Sub(d)
                                                           d.ExplorerTreeView1.SelectNodeByPath(picked)
                                                           Press(d.ucBtnOK)
                                                       End Sub, 500) ' as late as a teacher's click
            bg.StartSaving(ses)
        End Using
        Try
            ' The copier keeps its folder with a trailing backslash, and the session keeps the
            ' same folder without one.
            Assert.Equal(picked & "\", bg.FolderCopyTo)
            Assert.Equal(picked, ses.sStudentTrackFolder)
        Finally
            ' Stops the copier that StartSaving began, even when an assert has failed.
            bg.finishSavingRequest()
        End Try
    End Sub

    ' A copier of one track, from src to the 48-byte-headed WAV dst, as StartSaving and createFiles leave it.
    Private Shared Function Copier(ByVal ses As clsSession, ByVal dir As String, ByVal src As String, ByVal dst As String) As frmCopyBG
        Dim bg As New frmCopyBG
        ' Source and destination share dir plus a backslash, so the source name share\ch43S.pcm
        ' resolves to a subfolder of dir.
        Dim f As New clsFile With {.FilePathCopyFrom = dir & "\", .FileNameCopyFrom = src, .FilePathCopyTo = dir & "\", .FileNameCopyTo = dst}
        ' The private state after StartSaving and createFiles: one file, a count of 1, two size
        ' slots, updating on, the session, the destination folder and a buffer. New Byte(512000)
        ' holds 512,001 bytes. A misspelt field name makes GetField return Nothing and SetValue
        ' fail.
        Dim fields As New Dictionary(Of String, Object) From {{"m_colSaveFiles", New Collection From {f}}, {"m_lSaveFilesCount", 1}, {"fileSizes", New Integer(1) {}},
            {"m_bUpdating", True}, {"m_oSes", ses}, {"m_sFolderCopyTo", dir & "\"}, {"m_byteBuffer", New Byte(512000) {}}}
        For Each kv In fields
            GetType(frmCopyBG).GetField(kv.Key, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(bg, kv.Value)
        Next kv
        Return bg
    End Function

    <Fact>
    Public Sub ACopyPassOverAnUnreachableTrackGoesOnAndCopiesItOnceItIsBack()
        Dim ses As clsSession = RecordSession()
        Dim dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "bgu_" & Guid.NewGuid().ToString("N"))).FullName
        ' The destination starts as 48 zero bytes, the header that the Copier function's comment
        ' gives.
        IO.File.WriteAllBytes(IO.Path.Combine(dir, "Student3.WAV"), New Byte(47) {})
        Dim bg As frmCopyBG = Copier(ses, dir, "share\ch43S.pcm", "Student3.WAV")
        ' The first pass runs while share does not exist; the test expects it to return normally,
        ' without the track.
        Run(bg, "updateFiles") ' the unit's share is away
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "share"))
        IO.File.WriteAllBytes(IO.Path.Combine(dir, "share", "ch43S.pcm"), Enumerable.Repeat(CByte(7), 1000).ToArray())
        Run(bg, "updateFiles")
        ' After the second pass the 1000 source bytes follow the 48-byte header: 48 + 1000 = 1048.
        Assert.Equal(1048L, New IO.FileInfo(IO.Path.Combine(dir, "Student3.WAV")).Length)
    End Sub

    <Fact>
    Public Sub Mp3ConversionDeletesTheCollectedWavsOnlyOnceTheyAreConverted()
        Dim ses As clsSession = SessionWithTracks()
        UI.iDefaultSaveFormat = clsFile.FILE_TYPE.MP3
        UI.lMP3EncodeQuality = 6
        ' With deleting the originals on, each WAV is deleted only once its MP3 exists, so
        ' afterwards the folder holds just the two MP3s.
        UI.bEnableDeleteOriginalWavs = True ' as the settings give it by default
        Dim c As New frmConvertBG With {.CollectTheFilesFirst = True}
        Dim ended As Boolean
        AddHandler c.ConvertFinished, Sub() ended = True
        c.Show()
        WaitFor(Function() ended, 60000)
        ' Waits a second after ConvertFinished before the folder is listed.
        Threading.Thread.Sleep(1000) ' the converters' own threads, if any
        c.Close()
        Dim left() As String = IO.Directory.GetFiles(ses.sStudentTrackFolder)
        Assert.Equal({"Student3.MP3", "Student4.MP3"}, left.Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(n) n).ToArray())
        Assert.All(left, Sub(p) Assert.True(New IO.FileInfo(p).Length > 1000))
    End Sub

    <Fact>
    Public Sub CancelDuringAWmaConversionStopsAfterTheFileAtHandAndEndsOnce()
        Dim ses As clsSession = SessionWithTracks()
        UI.iDefaultSaveFormat = clsFile.FILE_TYPE.WMV
        Dim c As New frmConvertBG With {.CollectTheFilesFirst = True}
        Dim ends As Integer = 0
        AddHandler c.ConvertFinished, Sub() ends += 1
        ' the teacher cancels while the first file converts
        Dim pressed As Boolean
        Using t As New Timer With {.Interval = 50}
            ' The pressed flag limits this to one press, made as soon as lblFile shows a file
            ' being converted.
            AddHandler t.Tick, Sub() If Not pressed AndAlso c.lblFile.Text <> "" Then pressed = True : Press(c.ucBtnCancel)
            t.Start()
            c.Show()
            WaitFor(Function() ends > 0, 60000)
        End Using
        c.Close()
        ' ConvertFinished must be raised exactly once, and only Student3.WMA, the file converting
        ' when Cancel came, may exist.
        Assert.Equal(1, ends)
        Assert.Equal({"Student3.WMA"}, IO.Directory.GetFiles(IO.Path.Combine(ses.sStudentTrackFolder, "WMA")).Select(Function(p) IO.Path.GetFileName(p)).ToArray())
    End Sub

    <Fact>
    Public Sub SaveCopiesTheSessionsMasterTrackWhereTheTeacherSaysAndAddsWav()
        Dim ses As clsSession = RecordSession()
        ses.bRecordMasterTrack = True
        UI.iDefaultSaveFormat = clsFile.FILE_TYPE.WAV
        UI.iTempSaveFormat = UI.iDefaultSaveFormat
        MakeWav(MsuDrive & "\03_M.WAV", 3)
        ' Deleted so that the smSaveWavFiles check below sees only this test's calls.
        IO.File.Delete(SysmanLog)
        Dim target As String = IO.Path.Combine(Folder, "master_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(target)
        Dim f As New frmCollect With {.lSessionID = 1, .FakeCommand = -1}
        f.Show()
        ' OnOpen(Of Form) sees every window, but only Mono's file dialog, whose type is named
        ' DialogForm, is answered, with a path that has no extension.
        Using t As Timer = OnOpen(Of Form)(Sub(d) If d.GetType().Name = "DialogForm" Then AnswerFileDialog(d, IO.Path.Combine(target, "lesson")))
            Press(f.ucBtnSave)
        End Using
        f.Close()
        Assert.Contains("smSaveWavFiles(1, 0, 0)", IO.File.ReadAllText(SysmanLog))
        ' the dialog adds its filter's ".wav", so the track goes through the converter: same length
        Dim saved As String = IO.Directory.GetFiles(target).Single()
        Assert.Equal("lesson.wav", IO.Path.GetFileName(saved))
        ' The saved file's length must be within 0 to 100 bytes above the 3-second source's
        ' length.
        Assert.InRange(New IO.FileInfo(saved).Length - New IO.FileInfo(MsuDrive & "\03_M.WAV").Length, 0, 100)
        Assert.True(ses.bMasterTrackSaved)
    End Sub

    <Fact>
    Public Sub AttendanceButtonsSwitchTheClassroomsModeAndLoginIsStored()
        ' the classroom with its seats, before any session starts
        Dim main As frmDigiLab = MainWindow()
        Environment.SetEnvironmentVariable("LAB100_COMMON_DOCS", Folder)
        UI.bStudentLogin = False
        UI.bStudentLoginShowInAttendance = True
        nMaxMSU = 1 ' a Lab100 (a Lab90 has no attendance window)
        Run(main, "picAttendance_MouseDown", main.picAttendance, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        Dim att As frmAttendance = Application.OpenForms.OfType(Of frmAttendance)().Single()
        Press(att.ucPicBtnAttendance)
        ' The first press puts the classroom in attendance state and disables the name button; the
        ' second press goes back to idle. The name button toggles the same way.
        Assert.Equal(CInt(Session_States.SESSION_STATE_ATTENDANCE), main.m_lSessionState)
        Assert.False(att.ucPicBtnName.Enabled)
        Press(att.ucPicBtnAttendance)
        Assert.Equal(CInt(Session_States.SESSION_STATE_IDLE), main.m_lSessionState)
        Press(att.ucPicBtnName)
        Assert.Equal(CInt(Session_States.SESSION_STATE_NAME), main.m_lSessionState)
        Press(att.ucPicBtnName)
        Assert.Equal(CInt(Session_States.SESSION_STATE_IDLE), main.m_lSessionState)
        ' student login on: the seating plan's names come back, every student absent until logged in
        UI.sSeatingPlanFolderRoot = IO.Path.Combine(Folder, "plans")
        IO.Directory.CreateDirectory(UI.sSeatingPlanFolderRoot)
        ' Written as UTF-16, as the ECF is. The number after each comma is the presence flag: the
        ' save test below expects a present seat as 1 and an absent one as 0.
        IO.File.WriteAllText(IO.Path.Combine(UI.sSeatingPlanFolderRoot, "Class A.CLF"), "[SEATING_PLAN]" & vbCrLf & "Student1=Ann,1" & vbCrLf & "Student2=Ben,1" & vbCrLf, Text.Encoding.Unicode)
        UI.sSeatingPlanFolder = ""
        ' With no plan folder, the plan to load is the one named after the teacher name, Class
        ' A.CLF in the root.
        UI.sTeacherName = "Class A"
        ' Setting Checked runs the option's handler, which loads the plan's names and stores the
        ' setting.
        att.optLoginOn.Checked = True
        ' VB Collection indexes are 1-based, so index 1 is the first seat.
        Assert.Equal("Ann", CType(GROUP.cGroupMembers(1), clsStudent).sStudentName)
        Assert.True(CType(GROUP.cGroupMembers(1), clsStudent).Absent)
        Assert.True(UI.bStudentLogin)
        UI.bStudentLogin = False
        ' Clearing the flag and reading the settings again proves the handler stored login on.
        GetRegistryEntries()
        Assert.True(UI.bStudentLogin)
        ' the attendance button again closes the window
        Run(main, "picAttendance_MouseDown", main.picAttendance, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        nMaxMSU = 0
        Assert.Empty(Application.OpenForms.OfType(Of frmAttendance)())
        ' back to the default names (the seating plan menu's first item), login off
        SetValueToIniFile("Lab\Lab100\Settings", "StudentLogin", "Off", True)
        UI.bStudentLogin = False
        main.UpdateStudentNames(TRANSLATION.text(10504, ""), True)
    End Sub

    <Fact>
    Public Sub StudentLoginSwitchedOffInTheAttendanceWindowIsStored()
        ' student login on, with the class's seating plan, when the window opens
        Dim main As frmDigiLab = MainWindow()
        Environment.SetEnvironmentVariable("LAB100_COMMON_DOCS", Folder)
        UI.sSeatingPlanFolderRoot = IO.Path.Combine(Folder, "plans")
        IO.Directory.CreateDirectory(UI.sSeatingPlanFolderRoot)
        IO.File.WriteAllText(IO.Path.Combine(UI.sSeatingPlanFolderRoot, "Class A.CLF"), "[SEATING_PLAN]" & vbCrLf & "Student1=Ann,1" & vbCrLf, Text.Encoding.Unicode)
        UI.sSeatingPlanFolder = ""
        UI.sTeacherName = "Class A"
        UI.bStudentLogin = True
        UI.bStudentLoginShowInAttendance = True
        nMaxMSU = 1
        Run(main, "picAttendance_MouseDown", main.picAttendance, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        Try
            ' Unchecking through optLoginOff runs the handler, which must both clear the flag and
            ' store it, as the re-read below checks.
            Application.OpenForms.OfType(Of frmAttendance)().Single().optLoginOff.Checked = True
            Assert.False(UI.bStudentLogin)
            UI.bStudentLogin = True
            GetRegistryEntries()
            Assert.False(UI.bStudentLogin)
        Finally
            ' Closes the attendance window and restores names and login even when an assert
            ' failed.
            Run(main, "picAttendance_MouseDown", main.picAttendance, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
            nMaxMSU = 0
            UI.bStudentLogin = False
            main.UpdateStudentNames(TRANSLATION.text(10504, ""), True)
        End Try
    End Sub

    <Fact>
    Public Sub ANameEmptiedInTheNameBoxAndTypedAnewIsKept()
        Dim main As frmDigiLab = MainWindow()
        UI.lLastClickedStudent = 0 ' the seat clicked in name mode
        Dim st As clsStudent = UI.LastClickedStudent
        Dim name As String = st.sStudentName
        main.txtStudentName.Text = name
        ' The box passes through empty before the new name; Enter must then keep the typed name,
        ' not the emptied one.
        main.txtStudentName.Text = "" ' the teacher deletes the name
        main.txtStudentName.Text = "Ann"
        Run(main, "txtStudentName_KeyUp", main.txtStudentName, New KeyEventArgs(Keys.Enter))
        Assert.Equal("Ann", st.sStudentName)
        ' Puts the seat's name back for later tests.
        main.txtStudentName.Text = name
        Run(main, "txtStudentName_KeyUp", main.txtStudentName, New KeyEventArgs(Keys.Enter))
    End Sub

    <Fact>
    Public Sub SaveSeatingPlanWritesTheSeatsNamesAndPresence()
        Dim main As frmDigiLab = MainWindow()
        UI.sSeatingPlanFolderRoot = IO.Path.Combine(Folder, "plans9")
        IO.Directory.CreateDirectory(UI.sSeatingPlanFolderRoot)
        Dim plan As String = IO.Path.Combine(UI.sSeatingPlanFolderRoot, "Monday.CLF")
        ' The second seat absent: the plan must then hold Student2=2,0, beside Student1=1,1 for
        ' the present first seat, with the default names 1 and 2.
        CType(GROUP.cGroupMembers(2), clsStudent).Absent = True
        Try
            Using t As Timer = OnOpen(Of Form)(Sub(d) If d.GetType().Name = "DialogForm" Then AnswerFileDialog(d, plan))
                Run(main.fSeatingPlanMenu, "SeatingPlanMenuClick", "saveSP")
            End Using
        Finally
            CType(GROUP.cGroupMembers(2), clsStudent).Absent = False
        End Try
        ' After saving, the teacher name becomes the plan's file name without its extension.
        Assert.Equal("Monday", UI.sTeacherName)
        Dim text As String = IO.File.ReadAllText(plan)
        Assert.Contains("[SEATING_PLAN]", text)
        Assert.Contains("Student2=2,0", text)
        Assert.Contains("Student1=1,1", text)
    End Sub

    <Fact>
    Public Sub ASeatingPlanNameWithACommaComesBackWholeWithItsAbsence()
        Dim main As frmDigiLab = MainWindow()
        Dim plan As String = IO.Path.Combine(Folder, "Commas.CLF")
        Dim st As clsStudent = CType(GROUP.cGroupMembers(2), clsStudent)
        ' The plan line joins name and presence with a comma, so this name puts a second comma on
        ' its line.
        st.sStudentName = "Smith, Ann"
        st.Absent = True
        Try
            Assert.True(SaveNewSeatingPlanFile(plan))
            main.UpdateStudentNames(plan, False)
            Assert.Equal("Smith, Ann", st.sStudentName)
            Assert.True(st.Absent)
        Finally
            ' back to the default names (the seating plan menu's first item), everyone present
            main.UpdateStudentNames(TRANSLATION.text(10504, ""), True)
        End Try
    End Sub

    <Fact>
    Public Sub GradeScalesAddedAndRemovedInMySettingsAreKept()
        RecordSession()
        Dim f As New frmSettings
        f.Show()
        Dim grade As frmGrade = Global.Lab100_GUI.My.MyProject.Forms.frmGrade
        Dim before As Integer = grade.TypeCaptions.Count
        Using t As Timer = OnOpen(Of frmGradeScale)(Sub(d)
                                                        d.txtGradeMenuLabel.Text = "Stars"
                                                        ' Blank lines and bare LF line ends go in; the
                                                        ' stored labels come out as "*" CrLf "**", with the
                                                        ' blank lines dropped.
                                                        d.txtGradeLabels.Text = "*" & vbLf & vbLf & "**" & vbLf ' typed lines, as Mono's box gives them
                                                        Press(d.ucBtnOk)
                                                    End Sub)
            Press(f.ucBtnAddGrade)
        End Using
        Assert.Equal("Stars", f.txtGradeCombo.Text)
        Dim added As Integer = grade.TypeCaptions.IndexOf("Stars")
        Assert.Equal(before + 1, grade.TypeCaptions.Count)
        Assert.Equal("*" & vbCrLf & "**", grade.GradeLabels(added))
        ' Removing the grade asks through the same window, answered OK; the caption list must then
        ' be back to its old count.
        Using t As Timer = OnOpen(Of frmGradeScale)(Sub(d) Press(d.ucBtnOk))
            Press(f.ucBtnRemoveGrade)
        End Using
        f.Close()
        Assert.DoesNotContain("Stars", grade.TypeCaptions)
        Assert.Equal(before, grade.TypeCaptions.Count)
    End Sub

    <Fact>
    Public Sub ChatReachesThePcStudentAndItsMessageTheTeacher()
        Dim main As frmDigiLab = MainWindow()
        ' A port from 47,200 to 47,699, so runs side by side seldom take the same one.
        Dim port As String = CStr(47200 + New Random().Next(500))
        Environment.SetEnvironmentVariable("LAB100_PC_SERVER_PORT", port)
        CommunicationPlatform.Server.Start(main, "Lab")
        ' the stand-in PC student at seat 1 (the first seat of the classroom)
        Dim exe As String = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(OtherWindowsTests).Assembly.Location), "../../../../../stubs/PcStudent/bin/Release/net48/PcStudent.exe"))
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ 1 Pia") With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        psi.EnvironmentVariables("LAB100_PC_SERVER_PORT") = port
        Dim pc As Process = Process.Start(psi)
        Dim out As New Text.StringBuilder
        ' Output lines arrive on another thread, so the builder is appended to and read under the
        ' same lock.
        AddHandler pc.OutputDataReceived, Sub(o, e)
                                              SyncLock out
                                                  out.AppendLine(e.Data)
                                              End SyncLock
                                          End Sub
        pc.BeginOutputReadLine()
        ' Polls the output for up to 20 s, pumping messages meanwhile so the server and windows on
        ' the UI thread can answer.
        Dim seen = Function(t As String)
                       Dim until As Date = Now.AddSeconds(20)
                       Do Until Now > until
                           Application.DoEvents()
                           SyncLock out
                               If out.ToString().Contains(t) Then Return True
                           End SyncLock
                           Threading.Thread.Sleep(20)
                       Loop
                       Return False
                   End Function
        Dim chat As frmMessages = Nothing
        Try
            Assert.True(seen("Joined classroom Lab"))
            Dim seat As clsStudent = CType(GROUP.cGroupMembers(1), clsStudent)
            ' WaitFor's default 10 s for the first seat to be marked as a PC student.
            Assert.True(WaitFor(Function() seat.IsPCStudent))
            ' the student writes to the teacher; the chat window shows it and echoes it back
            pc.StandardInput.WriteLine("msg Teacher: hello")
            Assert.True(seen(" >> hello"))
            ' whom the student may write to: the teacher and the student's session
            pc.StandardInput.WriteLine("partners")
            Assert.True(seen("Default Session:"))
            ' the teacher answers all from the chat window
            Press(main.ucbtnMessaging)
            chat = Application.OpenForms.OfType(Of frmMessages)().Single()
            Assert.Contains(" >> hello", chat.txtMessages.Text)
            chat.txtMyMessage.Text = "welcome"
            ' Enter in the message box sends the text; the student must then see it.
            Run(chat, "txtMyMessage_KeyDown", chat.txtMyMessage, New KeyEventArgs(Keys.Enter))
            Assert.True(seen(">> welcome"))
        Finally
            If chat IsNot Nothing Then chat.Hide()
            ' Tells the child to quit, kills it if it has not exited within 5 s, and stops the
            ' server.
            pc.StandardInput.WriteLine("quit")
            If Not pc.WaitForExit(5000) Then pc.Kill()
            CommunicationPlatform.Server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ChatSessionBoxChecksAndUnchecksThePcStudentsOfThatSession()
        MainWindow()
        RecordSession()
        For Each s As clsStudent In GROUP.cGroupMembers
            s.IsPCStudent = True
        Next s
        Dim chat As New frmMessages
        Try
            ' the teacher opens the chat's "to" menu and unchecks session 1, then checks it again
            Run(chat, "picToCombo_Click", chat.picToCombo, EventArgs.Empty)
            chat.ToMenu.SetCheck(2, False)
            ' Each SetCheck is followed by the handler the menu would call, with index 2 and the
            ' caption Session 1.
            Run(chat, "ToMenu_CheckBocClick", 2, "Session 1", "")
            Assert.False(chat.checkList(4) Or chat.checkList(5))
            chat.ToMenu.SetCheck(2, True)
            Run(chat, "ToMenu_CheckBocClick", 2, "Session 1", "")
            Assert.True(chat.checkList(4) And chat.checkList(5))
        Finally
            ' The menu is hidden before the chat window is disposed.
            chat.ToMenu.Hide()
            chat.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub DemoModeCountsTheRecordersAndLightsTheLcdSymbols()
        Dim ses As clsSession = RecordSession()
        ses.ActivityType = 2004
        ses.bStudRecorderLocked = True
        Dim s As clsStudent = CType(GROUP.cGroupMembers("3"), clsStudent)
        ' each tick of the monitor panel in demo mode: a recording seat counts up with carries
        s.StudRecState = 2
        ' The counter keeps its padding as it counts: 0:59 becomes 1:00, the seconds carrying into
        ' the minutes.
        s.sRecCounter = "  0:59   "
        UpdateDemoCounter(3)
        Assert.Equal("  1:00   ", s.sRecCounter)
        s.bTeacherCall = True
        UpdateDemoLCDSymbols(3)
        ' locked 2, pairs (2004) 32 + 64, teacher call 1
        Assert.Equal(99, s.lLCDSegments)
    End Sub

    <Fact>
    Public Sub ReplicationAtTheEndCopiesTheMediaUnitsNewAndChangedFiles()
        RecordSession()
        Dim drive As String = IO.Path.Combine(Folder, "msu16")
        IO.Directory.CreateDirectory(IO.Path.Combine(drive, "Lessons"))
        ' The drive is given with a trailing backslash.
        MSU.Drive = drive & "\"
        IO.File.WriteAllText(IO.Path.Combine(drive, "a.txt"), "new")
        IO.File.WriteAllText(IO.Path.Combine(drive, "Lessons", "b.wav"), "lesson")
        UI.sReplicationFolder = IO.Path.Combine(Folder, "replica16")
        IO.Directory.CreateDirectory(UI.sReplicationFolder)
        ' a.txt differs from the unit's copy and kept.txt exists only in the replica: afterwards
        ' a.txt must carry the unit's text, b.wav must come in under Lessons, and kept.txt must
        ' stay.
        IO.File.WriteAllText(IO.Path.Combine(UI.sReplicationFolder, "a.txt"), "old!")
        IO.File.WriteAllText(IO.Path.Combine(UI.sReplicationFolder, "kept.txt"), "only here")
        ' as EndProgram runs it on a normal end
        Dim f As frmReplicate = Global.Lab100_GUI.My.MyProject.Forms.frmReplicate
        f.Show()
        f.replicateDotNet()
        f.Close()
        Assert.Equal("new", IO.File.ReadAllText(IO.Path.Combine(UI.sReplicationFolder, "a.txt")))
        Assert.Equal("lesson", IO.File.ReadAllText(IO.Path.Combine(UI.sReplicationFolder, "Lessons", "b.wav")))
        Assert.True(IO.File.Exists(IO.Path.Combine(UI.sReplicationFolder, "kept.txt")))
        ' Cleared so that later tests do not replicate.
        UI.sReplicationFolder = Nothing
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionsAndTheMediaUnitsCapacityInHours()
        Dim main As frmDigiLab = MainWindow()
        RecordSession()
        ' The unit's temp folder is made by joining Drive and TempPath directly.
        IO.Directory.CreateDirectory(MSU.Drive & MSU.TempPath)
        IO.File.Delete(SysmanLog)
        Dim text As String = Nothing
        Using t As Timer = OnOpen(Of frmAbout)(Sub(a)
                                                   text = a.txtVersions.Text
                                                   Press(a.ucPicBtnOK)
                                               End Sub)
            Run(main, "ShowAboutWindow")
        End Using
        ' The About window takes the classroom's clicks while it is open, and OK must give them
        ' back.
        Assert.True(main.Enabled) ' OK gives the classroom its clicks back
        Assert.Contains("smGetVDVersion()", IO.File.ReadAllText(SysmanLog))
        Assert.Contains("Media Storage Unit", text)
        ' the folder's disk in hours of 64,000-byte seconds
        Dim hours As Long = Math.Round((New IO.DriveInfo(Folder).TotalSize \ 64000) / 3600)
        Assert.Contains(vbTab & hours & " " & TRANSLATION.text(10741, ":Ore") & vbCrLf, text)
    End Sub

    <Fact>
    Public Sub UsageShowsTheMediaUnitsHoursAndThenAsksForNewOnes()
        Dim main As frmDigiLab = MainWindow()
        RecordSession()
        IO.File.Delete(SysmanLog)
        ' The times shown must be exactly these values; the log must show that the window then
        ' asked for new timers.
        MSU.lPowerOnTime = 1234
        MSU.lEliceConnectedTime = 56
        Dim shown As String = Nothing
        Using t As Timer = OnOpen(Of frmSystemUsage)(Sub(u)
                                                         shown = u.lblMSUPowerOnValue.Text & "/" & u.lblEliceConnectedValue.Text
                                                         Press(u.ucPicBtnOK)
                                                     End Sub)
            ' Chosen as the menu passes its choice: item 1 with the text of entry 10739.
            Run(main, "fMenu_MenuClick", 1, TRANSLATION.text(10739, ""), "")
        End Using
        Assert.Equal("1234/56", shown)
        Assert.Contains("smMSUTimers()", IO.File.ReadAllText(SysmanLog))
    End Sub

    <Fact>
    Public Sub Tem8ExamResultsGoIntoTheNewDatabaseAsTheSessionWritesThem()
        Dim folder8 As String = IO.Path.Combine(Folder, "Uni Exam 3")
        IO.Directory.CreateDirectory(folder8)
        Dim db As String = IO.Path.Combine(folder8, "Oraltest.mdb")
        ' what the session window does when a TEM8 exam ends
        CreateAccessDatabase(db)
        CreateTEM8Tables(db)
        WriteTEM8DatabaseRecord_Universityinfo(db, "Uni")
        ' A name with an apostrophe must survive the insert. Ids follow insert order: 1 and then
        ' 2.
        WriteTEM8DatabaseRecord_Score(db, "Uni", "2023001", "O'Brien", "female", "2023001", "yes", "")
        WriteTEM8DatabaseRecord_Score(db, "Uni", "2023002", "Li", "male", "2023002", "no", "")
        ' read back with the SQLite provider that holds the file here
        Dim sqlite As Reflection.Assembly = Reflection.Assembly.Load("Mono.Data.Sqlite, Version=4.0.0.0, Culture=neutral, PublicKeyToken=0738eb9f132ed756")
        Dim conn As Object = Activator.CreateInstance(sqlite.GetType("Mono.Data.Sqlite.SqliteConnection"), "Data Source=" & db)
        conn.Open()
        Try
            Dim cmd As Object = conn.CreateCommand()
            cmd.CommandText = "SELECT group_concat(ID || ':' || Score_name || ':' || Score_gender || ':' || Attendance, ',') FROM T_score"
            Assert.Equal("1:O'Brien:female:yes,2:Li:male:no", CStr(cmd.ExecuteScalar()))
            cmd.CommandText = "SELECT universityinfo FROM T_universityinfo"
            Assert.Equal("Uni", CStr(cmd.ExecuteScalar()))
        Finally
            conn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CtrlClickOnHelpOpensSystemInfoWithTheBuildDate()
        Dim main As frmDigiLab = MainWindow()
        ' Set as a held Ctrl key sets it, and set again before the second click below.
        GetType(frmDigiLab).GetField("m_bCtrlKeyPressed", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(main, True)
        Run(main, "picHelp_Click", main.picHelp, EventArgs.Empty)
        Dim info As frmSystemInfo = Application.OpenForms.OfType(Of frmSystemInfo)().Single()
        ' The build date shown is the executable's last write time, formatted by ToString in the
        ' current culture.
        Assert.Equal(New IO.FileInfo(Application.ExecutablePath).LastWriteTime.ToString(), info.lblBuildDate.Text)
        ' once closed, the next Ctrl+click opens it again
        info.Close()
        GetType(frmDigiLab).GetField("m_bCtrlKeyPressed", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(main, True)
        Run(main, "picHelp_Click", main.picHelp, EventArgs.Empty)
        Application.OpenForms.OfType(Of frmSystemInfo)().Single().Close()
    End Sub

    <Fact>
    Public Sub ALoginPasswordBoxClosedWithoutAButtonLetsNobodyIn()
        ' Ann's password is asked twice in one login window: typed right, then the box is closed.
        Dim f As New frmLogin
        Dim saved As TEACHER_TYPE = Teacher
        ' The login's teacher is replaced for the test and put back in the Finally.
        Teacher = New TEACHER_TYPE With {.name = "Ann", .pwd = "ann", .Role = TEACHER_ROLE.OTHER}
        Dim inputPwd As MethodInfo = GetType(frmLogin).GetMethod("inputPwd", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim ok As Boolean
        Try
            Answer(Of frmInputBox)(Sub(b)
                                       b.txtInput.Text = "ann"
                                       Press(b.ucPicBtnOK)
                                   End Sub, Sub() ok = CBool(inputPwd.Invoke(f, {False})))
            Assert.True(ok)
            ' The box is closed without OK or Cancel; inputPwd must then return False.
            Answer(Of frmInputBox)(Sub(b) b.Close(), Sub() ok = CBool(inputPwd.Invoke(f, {False})))
            Assert.False(ok)
        Finally
            Teacher = saved
            f.Dispose()
        End Try
    End Sub

End Class
