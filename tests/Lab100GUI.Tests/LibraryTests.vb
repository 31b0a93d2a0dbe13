Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The session window's students, library mode, audio on demand and interpreting booths, on the
''' classroom window that MainWindowTests starts, through MethodTests' helpers: the teacher's
''' clicks on the window, its tree and the seats, and what the system manager is told.
''' </summary>
Public Class LibraryTests : Implements IDisposable

    Private Shared ReadOnly Main As frmDigiLab = MethodTests.Main

    Shared Sub New()
        ' The program sources of MainWindowTests' configuration and three more, read as the
        ' window's Load reads them: the media unit, a radio, an interpreter booth on the line of
        ' seat 0 whose partner is seat 1 (port 3 \ 2), the students' media and a line in. The port
        ' report connects them (demo mode).
        Dim ecf As String = IO.Path.Combine(IO.Path.GetTempPath(), "LibraryTests_" & Guid.NewGuid().ToString("N") & ".ECF")
        IO.File.WriteAllText(ecf, String.Join(vbCrLf, "[PROGRAM_SOURCES]", "Items=7", "Pos1=5,1,Teacher,197", "Pos2=3,5,Tape,197",
            "Pos3=0,7,MSU,197", "Pos4=7,9,Radio,197", "Pos5=9,1,Booth,197,3", "Pos6=13,11,Video,197", "Pos7=3,13,Line,197", ""), Text.Encoding.Unicode)
        SetProgramSources(ecf)
        MethodTests.Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32822, IntPtr.Zero, IntPtr.Zero))
        ' The media unit's folders and files.
        Dim root As String = MSU.Drive
        IO.Directory.CreateDirectory(IO.Path.Combine(root, "Unit1"))
        IO.Directory.CreateDirectory(IO.Path.Combine(root, "temp"))
        IO.File.WriteAllText(IO.Path.Combine(root, "Unit1", "Lesson.WAV"), "")
        IO.File.WriteAllText(IO.Path.Combine(root, "Unit1", "notes.txt"), "")
        IO.File.WriteAllText(IO.Path.Combine(root, "temp", "scratch.wav"), "")
        IO.File.WriteAllText(IO.Path.Combine(root, "Intro.wav"), "")
    End Sub

    ' Each test's session ends as MethodTests ends its own: Exit Session (no window is left to
    ' the runner's end, where the finalizers of open windows fail). Tracks that a failed test left
    ' uncollected open the collect form, which the teacher cancels.
    Public Sub Dispose() Implements IDisposable.Dispose
        Using tm As New Timer With {.Interval = 50}
            AddHandler tm.Tick, Sub()
                                    Dim c As frmCollect = Application.OpenForms.OfType(Of frmCollect)().FirstOrDefault(Function(f) f.Visible AndAlso Not CBool(GetType(frmCollect).GetField("m_bImJustAFake", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                                    If c IsNot Nothing Then MethodTests.Run(c, "ucBtnCancel_Click", Nothing, EventArgs.Empty)
                                End Sub
            tm.Start()
            CType(New MethodTests(), IDisposable).Dispose()
        End Using
    End Sub

    Private Shared Sub Seat(ByVal i As Integer)
        MethodTests.Run(Main, "picStudent_MouseDown", Main.picStudent(i), MethodTests.Down())
    End Sub

    <Fact>
    Public Sub SelectStudentsTakesAndGivesBackSeatsAndAllStudentsAddsTheRest()
        Dim t As frmTMethod = MethodTests.Method("11000")
        Dim a As clsStudent = GROUP.cGroupMembers("0"), b As clsStudent = GROUP.cGroupMembers("1")
        MethodTests.Run(t, "ucBtnSelectStudents_Click", t.ucBtnSelectStudents, EventArgs.Empty)
        Assert.Equal(3, t.m_lMode)
        ' A seat of the session leaves it; clicked again, it comes back; the mode stays on.
        Seat(0)
        Assert.Equal(99, a.lSessionID)
        Assert.Contains("smAddSessionMember(0, 0)", MethodTests.Calls())
        Seat(0)
        Assert.Equal(t.SessionID, a.lSessionID)
        Assert.Contains("smAddSessionMember(" & t.SessionID & ", 0)", MethodTests.Calls())
        Seat(1)
        MethodTests.Run(t, "ucBtnSelectStudents_Click", t.ucBtnSelectStudents, EventArgs.Empty)
        Assert.Equal(0, t.m_lMode)
        Assert.Equal(99, b.lSessionID)
        MethodTests.Calls()
        ' All Students takes every free seat.
        MethodTests.Run(t, "ucBtnAllStudents_Click", t.ucBtnAllStudents, EventArgs.Empty)
        Assert.Equal(t.SessionID, b.lSessionID)
        Assert.Contains("smAddSessionMember(" & t.SessionID & ", 1)", MethodTests.Calls())
    End Sub

    <Fact>
    Public Sub LibraryModeListsTheMediaUnitsWavFilesAndGivesTheClickedOneToTheNextSeat()
        Dim t As frmTMethod = MethodTests.Method("11011")
        Assert.Equal(2014, UI.ActiveSession.ActivityType)
        Assert.True(t.picLib.Visible)
        Dim top As TreeNode = t.trvMSU.Nodes(0)
        ' Its folders and .wav files, sorted; other files and the media unit's temp folder left out.
        Assert.Equal({"Intro", "Unit1"}, top.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        top.Nodes(1).Expand()
        Dim lesson As TreeNode = top.Nodes(1).Nodes.Cast(Of TreeNode).Single()
        Assert.Equal("Lesson", lesson.Text)
        MethodTests.Run(t, "trvMSU_NodeClick", t.trvMSU, New TreeNodeMouseClickEventArgs(lesson, MouseButtons.Left, 1, 0, 0))
        Assert.Equal(5, t.m_lMode)
        t.trvMSU.SelectedNode = lesson
        Seat(1)
        Assert.Contains("smCreateLibrary(""\Unit1\Lesson.WAV"", 1)", MethodTests.Calls())
        Assert.Equal(0, t.m_lMode)
        ' Leaving library mode collects the students' tracks; the teacher cancels.
        MethodTests.Answering(Sub() MethodTests.ChooseActivity(t, "11000"))
        MethodTests.Run(Application.OpenForms.OfType(Of frmCollect)().Single(Function(f) f.Visible), "ucBtnCancel_Click", Nothing, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub AudioOnDemandNumbersTheCheckedItemsSavesThemAndAssociatesTheFilesAtTheEnd()
        ' Leaving the activity is confirmed; the length dialog takes minutes, and so does the media unit.
        Dim t As frmTMethod = MethodTests.Method("11000")
        Answer(Of Form)(Sub(f)
                            If TypeOf f Is frmFileFolder Then CType(f, frmFileFolder).txtTargetName.Text = "3"
                            MethodTests.Run(f, "ucPicBtnOK_Click", Nothing, EventArgs.Empty)
                        End Sub, Sub() MethodTests.ChooseActivity(t, "11012"))
        Dim c As String = MethodTests.Calls()
        Assert.Contains("smSetAOD(3)", c)
        Assert.Contains("smCreateFixed(0, " & t.SessionID & ")", c)
        Assert.Equal(2015, UI.ActiveSession.ActivityType)
        ' The sources of the tree: the media unit's folder and the radio. Checking a folder checks
        ' its files; the checked items are numbered in the tree's order.
        Dim tree = t.trvMSUandProgramSources, msu As TreeNode = tree.Nodes(0), radio As TreeNode = tree.Nodes(1)
        Assert.Equal({"MSU", "Radio"}, {msu.Text, radio.Text})
        msu.Expand()
        Dim unit1 As TreeNode = msu.Nodes(0), intro As TreeNode = msu.Nodes(1)
        radio.Checked = True
        unit1.Checked = True
        intro.Checked = True
        Dim lesson As TreeNode = unit1.Nodes.Cast(Of TreeNode).Single()
        Assert.True(lesson.Checked)
        Assert.Equal({"k4", "k5", "k6"}, {lesson.ImageKey, intro.ImageKey, radio.ImageKey})
        c = MethodTests.Calls()
        Assert.Contains("smAODMaxId(3)", c)
        Assert.Contains("smAODWidth(" & t.SessionID & ", 2)", c)
        ' Saved and opened again: one tree path a line, the same numbers.
        Dim aod As String = IO.Path.Combine(IO.Path.GetTempPath(), "LibraryTests_" & Guid.NewGuid().ToString("N") & ".aod")
        Answer(Of Form)(Sub(d) If d.GetType().Name = "DialogForm" Then AnswerFileDialog(d, aod), Sub() MethodTests.Run(t, "ucBtnSaveAODFile_Click", t.ucBtnSaveAODFile, EventArgs.Empty))
        Assert.Equal("MSU\Unit1\Lesson" & vbCrLf & "MSU\Intro" & vbCrLf & "Radio" & vbCrLf, IO.File.ReadAllText(aod))
        radio.Checked = False
        Answer(Of Form)(Sub(d) If d.GetType().Name = "DialogForm" Then AnswerFileDialog(d, aod), Sub() MethodTests.Run(t, "ucBtnOpenAODFile_Click", t.ucBtnOpenAODFile, EventArgs.Empty))
        Assert.True(radio.Checked)
        Assert.Equal({"k4", "k5", "k6"}, {lesson.ImageKey, intro.ImageKey, radio.ImageKey})
        ' A student's keypad picks an item by its number: a file of the media unit, or a source.
        MethodTests.Calls()
        MethodTests.KeyEntry(GROUP.cGroupMembers("0"), 1)
        MethodTests.KeyEntry(GROUP.cGroupMembers("1"), 3)
        c = MethodTests.Calls()
        Assert.Contains("smCreateLibrary(""\Unit1\Lesson.WAV"", 0)", c)
        Assert.Contains("smCreateDemand(9, 1, 1800)", c)
        Assert.Equal({"Lesson", "Radio"}, {Main.lblStudentPair(0).Text, Main.lblStudentPair(1).Text})
        ' The program's end (EndProgram) sets the seats present, then leaves the media unit's files
        ' to the students' keypads.
        Main.SetAllAttendanceForHybrid(True)
        t.exitSession(True)
        c = MethodTests.Calls()
        Assert.Contains("smAODAssociateC(1, ""\Unit1\Lesson.WAV"")", c)
        Assert.Contains("smAODAssociateC(2, ""\Intro.WAV"")", c)
        Assert.DoesNotContain("smAODAssociateC(3", c)
        Assert.Contains("smAODSelect(0, 1)", c)
        Assert.Contains("smAODSelect(1, 1)", c)
        ' The session is gone: the next test opens another.
        MethodTests.Session = Nothing
    End Sub

    <Fact>
    Public Sub AnAnsiListFromAnotherEditorIsReadAsItsText()
        ' The program writes its lists in Unicode with a byte order mark; an editor may write ANSI.
        Dim aod As String = IO.Path.Combine(IO.Path.GetTempPath(), "LibraryTests_" & Guid.NewGuid().ToString("N") & ".aod")
        IO.File.WriteAllText(aod, "MSU\Intro" & vbCrLf & "Radio" & vbCrLf, Text.Encoding.ASCII)
        Assert.Equal("MSU\Intro" & vbCrLf & "Radio" & vbCrLf, ReadStringFromFile(aod))
    End Sub

    <Fact>
    Public Sub InterpretingMakesTheBoothsSeatsInterpretersAndUncheckedObservers()
        ' Behind an STS licence, as modLicense.AddLicenseInfo counts it.
        bSTSMode = True : nMaxClientsSTS = 3
        Try
            Dim t As frmTMethod = MethodTests.Method("11013")
            Dim a As clsStudent = GROUP.cGroupMembers("0"), b As clsStudent = GROUP.cGroupMembers("1")
            Assert.Equal(2016, UI.ActiveSession.ActivityType)
            Assert.True(t.picSTS.Visible)
            Dim booth As TreeNode = t.trvSTS.Nodes(1)
            Assert.Equal("Booth", booth.Text)
            Assert.Equal({clsStudent.STS_TYPE.INTERPRETER, clsStudent.STS_TYPE.INTERPRETER}, {a.STS_Role, b.STS_Role})
            booth.Checked = False
            Dim c As String = MethodTests.Calls()
            Assert.Contains("smSTSObserver(0)", c)
            Assert.Contains("smSTSObserver(1)", c)
            Assert.Equal({clsStudent.STS_TYPE.OBSERVER, clsStudent.STS_TYPE.OBSERVER}, {a.STS_Role, b.STS_Role})
            booth.Checked = True
            Assert.Contains("smSTSBooth(0, 1, 1)", MethodTests.Calls())
            Assert.Equal("Booth", Main.lblStudentPair(0).Text)
            MethodTests.Run(t, "ucBtnReportSTS_Click", t.ucBtnReportSTS, EventArgs.Empty)
            Assert.Contains("01" & vbTab & "Booth", Application.OpenForms.OfType(Of frmReport)().Last().sSTSText)
            ' A keypad takes the booth of that number.
            MethodTests.KeyEntry(GROUP.cGroupMembers("0"), 1)
            Assert.Contains("smSTS(1, 0)", MethodTests.Calls())
        Finally
            bSTSMode = False : nMaxClientsSTS = 0
        End Try
    End Sub

    <Fact>
    Public Sub StudentMediaIsCopiedToTheStudentsFolderAndPlayedWithTheActivity()
        ' Behind a hybrid licence, as modLicense.AddLicenseInfo counts it.
        bHybridMode = True : nMaxClientsHybrid = 3
        Main.StudentMediaPath = IO.Path.Combine(IO.Path.GetTempPath(), "LibraryTests_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Main.StudentMediaPath)
        Dim clip As String = MSU.Drive & "\clip.mp4"
        IO.File.WriteAllText(clip, "")
        Try
            ' The teacher picks the students' media source and a file; the file goes to the students' folder.
            Dim t As frmTMethod = MethodTests.Method("11001")
            Answer(Of Form)(Sub(d) If d.GetType().Name = "DialogForm" Then AnswerFileDialog(d, clip), Sub()
                                                                                                   MethodTests.Run(t, "txtSourceCombo_MouseDown", t.txtSourceCombo, MethodTests.Down())
                                                                                                   MethodTests.PickMenu(t.fSourceMenu, "Video")
                                                                                               End Sub)
            Assert.Equal("ProgramSource_STUDENT_MEDIA", UI.ActiveSession.ProgSourceName)
            Assert.True(IO.File.Exists(IO.Path.Combine(Main.StudentMediaPath, "clip.mp4")))
            Assert.StartsWith(Main.StudentMediaPath, UI.ActiveSession.ProgSourceFileName)
            Assert.Contains("sm_Set_SessionAudioSource(" & t.SessionID & ", 13)", MethodTests.Calls())
            ' The video window shows the file and plays, pauses and stops with the activity.
            Dim video As VideoPlaybackWindow = Application.OpenForms.OfType(Of VideoPlaybackWindow)().Single(Function(f) f.Visible)
            Assert.Equal("clip", video.lblTitle.Text)
            Dim state = Function() GetType(AxWMPLib.AxWindowsMediaPlayer).GetField("state", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(video.AxWindowsMediaPlayer1)
            Assert.Equal("Stopped", state())
            MethodTests.Run(t, "picStart_MouseDown", t.picStart, MethodTests.Down())
            Assert.Equal("Playing", state())
            MethodTests.Run(t, "picPause_MouseDown", t.picPause, MethodTests.Down())
            Assert.Equal("Paused", state())
            MethodTests.Answering(Sub() MethodTests.Run(t, "picEnd_MouseDown", t.picEnd, MethodTests.Down()))
            Assert.Equal("Stopped", state())
            MethodTests.Run(Application.OpenForms.OfType(Of frmCollect)().Single(Function(f) f.Visible), "ucBtnCancel_Click", Nothing, EventArgs.Empty)
        Finally
            bHybridMode = False : nMaxClientsHybrid = 0
        End Try
    End Sub

End Class
