Imports System.Diagnostics
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The PC ("hybrid") students of the classroom window behind the licence: a licence with the hybrid
''' feature makes the window's Shown start the PC student server (the stand-in, on 127.0.0.1), the
''' stand-in PC student (stubs/PcStudent) connects to it and prints every call that the teacher
''' program makes on it, and the screen menu's buttons drive the screen jobs as the teacher presses them.
''' </summary>
Public Class PcStudentTests : Implements IDisposable

    Private Shared ReadOnly Main As frmDigiLab = MethodTests.Main
    Private Shared ReadOnly Port As String = CStr(47700 + New Random().Next(500))
    Private Shared ReadOnly Media As String = IO.Path.Combine(IO.Path.GetTempPath(), "Lab100PcTests_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Licence() As Object = {bHybridMode, nMaxClientsHybrid}
    Private ReadOnly Students As New List(Of PcStudent)

    Shared Sub New()
        ' My.Application.Info is the program's (Lab100GUI.exe, beside which cane.gif ships for the
        ' progress window), not the runner's.
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Global.Lab100_GUI.My.MyProject.Application, New ApplicationServices.AssemblyInfo(GetType(frmDigiLab).Assembly))
        ' The student file area of the classroom's media unit: [MSU] SPath of Lab100.ECF.
        IO.Directory.CreateDirectory(IO.Path.Combine(Media, "temp"))
        Dim sEcf As String = IO.File.ReadAllText(CONFIG_FILE_FULL_PATHNAME, Text.Encoding.Unicode)
        If Not sEcf.Contains("SPath=") Then IO.File.WriteAllText(CONFIG_FILE_FULL_PATHNAME, sEcf.Replace("[MSU]" & vbCrLf, "[MSU]" & vbCrLf & "SPath=" & Media & vbCrLf), Text.Encoding.Unicode)
    End Sub

    ''' <summary>
    ''' Behind a licence with the hybrid feature for 3 PC students (modLicense.AddLicenseInfo), the
    ''' window's Shown starts the server.
    ''' </summary>
    Public Sub New()
        bHybridMode = True : nMaxClientsHybrid = 3
        Environment.SetEnvironmentVariable("LAB100_PC_SERVER_PORT", Port)
        MethodTests.Run(Main, "frmDigiLab_Shown", Main, EventArgs.Empty)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each pc As PcStudent In Students
            pc.Quit()
        Next
        WaitFor(Function() Not Main.IsTherePCStudents() And Main.UnassignedPCStudents.Count = 0, 20000)
        CommunicationPlatform.Server.Stop()
        ' a session ends as the teacher ends it
        If MethodTests.Session IsNot Nothing Then MethodTests.Answering(Sub() MethodTests.Run(MethodTests.Session, "ucBtnExitSession_Click", MethodTests.Session.ucBtnExitSession, EventArgs.Empty))
        MethodTests.Session = Nothing
        nMaxMSU = 0
        bHybridMode = Licence(0) : nMaxClientsHybrid = Licence(1)
    End Sub

    ''' <summary>The stand-in PC student: its printout and its input.</summary>
    Private Class PcStudent
        Private ReadOnly Proc As Process
        Private ReadOnly Out As New Text.StringBuilder

        Sub New(ByVal args As String)
            Dim exe As String = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(PcStudentTests).Assembly.Location), "../../../../../stubs/PcStudent/bin/Release/net48/PcStudent.exe"))
            Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & args) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
            psi.EnvironmentVariables("LAB100_PC_SERVER_PORT") = Port
            Proc = Process.Start(psi)
            AddHandler Proc.OutputDataReceived, Sub(o, e)
                                                    SyncLock Out
                                                        Out.AppendLine(e.Data)
                                                    End SyncLock
                                                End Sub
            Proc.BeginOutputReadLine()
        End Sub

        Function Seen(ByVal s As String) As Boolean
            Return WaitFor(Function()
                               SyncLock Out
                                   Return Out.ToString().Contains(s)
                               End SyncLock
                           End Function, 20000)
        End Function

        Overrides Function ToString() As String
            SyncLock Out
                Return Out.ToString()
            End SyncLock
        End Function

        Sub Send(ByVal line As String)
            Proc.StandardInput.WriteLine(line)
        End Sub

        Sub Quit()
            If Proc.HasExited Then Exit Sub
            Send("quit")
            If Not Proc.WaitForExit(5000) Then Proc.Kill()
        End Sub
    End Class

    ' A PC student at the seat numbered id (the first seat is 1), once the window has seated it.
    Private Function Seated(ByVal id As Integer, ByVal name As String) As PcStudent
        Dim pc As New PcStudent(id & " " & name)
        Students.Add(pc)
        Dim seat As clsStudent = GROUP.cGroupMembers(CStr(id - 1))
        Assert.True(WaitFor(Function() seat.IsPCStudent AndAlso seat.sStudentName = name, 20000), name & " not seated")
        Return pc
    End Function

    <Fact>
    Public Sub APcStudentTakesItsSeatMovesAndLeaves()
        Dim pc As PcStudent = Seated(2, "Pia")
        ' Lab100.ECF names no classroom: the server serves the default one
        Assert.True(pc.Seen("Joined classroom Lab100"), pc.ToString())
        ' the seat's student, the student file area, and the PC toolbar
        Assert.True(pc.Seen("<- SetMediaLibrary(" & Media & ")"))
        Assert.True(Main.picScreenMenu.Visible And Main.ucbtnMessaging.Visible)
        ' the student moves to seat 3; seat 2 gets its number back
        pc.Send("id 3")
        Dim two As clsStudent = GROUP.cGroupMembers("1"), three As clsStudent = GROUP.cGroupMembers("2")
        Assert.True(WaitFor(Function() three.IsPCStudent And Not two.IsPCStudent, 20000))
        Assert.Equal({"2", "Pia"}, {two.sStudentName, three.sStudentName})
        ' it leaves: the seat and the toolbar are as before
        pc.Quit()
        Assert.True(WaitFor(Function() Not three.IsPCStudent, 20000))
        Assert.Equal("3", three.sStudentName)
        Assert.False(Main.picScreenMenu.Visible Or Main.ucbtnMessaging.Visible)
    End Sub

    ' The classroom's screen menu (picScreenMenu, shown while PC students are connected).
    Private Shared Function ScreenMenu() As frmScreenMenu
        MethodTests.Run(Main, "picScreenMenu_Click", Main.picScreenMenu, EventArgs.Empty)
        Return Application.OpenForms.OfType(Of frmScreenMenu)().Last()
    End Function

    Private Shared Sub ClickSeat(ByVal index As Short)
        MethodTests.Run(Main, "picStudent_MouseDown", Main.picStudent(index), MethodTests.Down())
    End Sub

    <Fact>
    Public Sub TheTeachersScreenReachesThePcStudentsOfTheClassroom()
        Dim pc As PcStudent = Seated(1, "Ola")
        Dim seat As clsStudent = GROUP.cGroupMembers("0")
        Dim menu As frmScreenMenu = ScreenMenu()
        ' asked for the sound, the teacher answers with the first button, the headset
        Assert.Contains(TRANSLATION.text(10658, ""), MethodTests.Answering(Sub() Press(menu.picbtnScreenToStudents)))
        Assert.True(pc.Seen("<- StartScreenReceiving(239.255.100."))
        Assert.True(Main.IsStudentReceivingScreen(seat))
        Assert.Contains("smSetSessionAudioSourceWithoutStarting(99, " & UI.cProgramSources("ProgramSource_TEACHER").LineID & ")", MethodTests.Sysman())
        Press(menu.picbtnScreenToStudents)
        Assert.False(Main.ScreenToStudentsON Or UI.bScreenToStudentsActive)
        Assert.False(Main.IsStudentReceivingScreen(seat))
    End Sub

    <Fact>
    Public Sub ViewModelAndAutoscanShowTheStudentsScreens()
        Seated(1, "Ola")
        Dim pia As PcStudent = Seated(2, "Pia")
        Dim ola As clsStudent = GROUP.cGroupMembers("0"), piaSeat As clsStudent = GROUP.cGroupMembers("1")
        Dim menu As frmScreenMenu = ScreenMenu()
        ' view one student: the button, then the seat
        Press(menu.picbtnViewStudent)
        ClickSeat(1)
        Assert.Equal("Pia", Main.frmScreenView.Text)
        Assert.True(Main.IsStudentSendingScreen(piaSeat))
        Press(menu.picbtnViewStudent)
        Assert.False(Main.MonitorViewON)
        ' Ola's screen to the others of the classroom
        Press(menu.picbtnModelStudent)
        ClickSeat(0)
        Assert.True(Main.ClassroomModelViewON)
        Assert.True(pia.Seen("<- StartScreenReceiving(239.255.100."))
        Assert.True(Main.IsStudentSendingScreen(ola) And Main.IsStudentReceivingScreen(piaSeat))
        Press(menu.picbtnModelStudent)
        Assert.False(Main.ModelViewON)
        ' autoscan steps from one PC student's screen to the next
        Press(menu.picbtnAutoscan)
        Assert.Equal("Ola", Main.frmAutoscanView.Text)
        MethodTests.Run(Main, "tmrAutoscan_Tick", Nothing, EventArgs.Empty)
        Assert.Equal("Pia", Main.frmAutoscanView.Text)
        Press(menu.picbtnAutoscan)
        Assert.False(Main.AutoScanON)
    End Sub

    <Fact>
    Public Sub LockAndThumbnailsMarkThePcStudentsSeats()
        Dim pc As PcStudent = Seated(1, "Ola")
        Dim seat As clsStudent = GROUP.cGroupMembers("0")
        Dim menu As frmScreenMenu = ScreenMenu()
        Press(menu.picbtnLockStudents)
        Assert.True(Main.IsStudentLocked(seat))
        Press(menu.picbtnLockStudents)
        Assert.False(Main.IsStudentLocked(seat))
        ' thumbnails: each tick asks each PC student for a picture of its screen
        seat.bmpThumbnail = Nothing
        Press(menu.picbtnThumbnails)
        Assert.True(Main.ThumbnailsOn)
        MethodTests.Run(Main, "timerThumbnails_Tick", Nothing, EventArgs.Empty)
        Assert.NotNull(seat.bmpThumbnail)
        Assert.True(pc.Seen("<- GetThumbnail(" & seat.bmpThumbnail.Width & ", " & seat.bmpThumbnail.Height & ")"), pc.ToString())
        Press(menu.picbtnThumbnails)
        Assert.False(Main.ThumbnailsOn)
    End Sub

    ' Send File: Mono's file dialog gets the file.
    Private Shared Sub SendFile(ByVal menu As frmScreenMenuSession, ByVal file As String)
        Using tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    If InALoad() Then Exit Sub
                                    For Each f As Form In Application.OpenForms
                                        If f.GetType().Name = "DialogForm" AndAlso f.Visible Then AnswerFileDialog(f, file) : Exit For
                                    Next f
                                End Sub
            tm.Start()
            Press(menu.picBtnSendFile)
        End Using
    End Sub

    <Fact>
    Public Sub SendFileLaunchesTheFileOnThePcStudentsOfTheMenusSession()
        Dim pc As PcStudent = Seated(1, "Ola")
        Dim file As String = Media & "_clip.wav"
        IO.File.WriteAllText(file, "RIFF")
        ' the PC student's seat is in a session, whose window opens its screen menu
        Dim t As frmTMethod = MethodTests.Method("11001")
        Assert.Equal(t.SessionID, CType(GROUP.cGroupMembers("0"), clsStudent).lSessionID)
        MethodTests.Run(t, "ucBtnAdvanced_Click", t.ucBtnPCControl, EventArgs.Empty)
        SendFile(Application.OpenForms.OfType(Of frmScreenMenuSession)().Last(Function(f) Not TypeOf f Is frmScreenMenu), file)
        Assert.True(pc.Seen("<- LaunchFile(" & IO.Path.GetFileName(file) & ", " & Media & "\\temp\\."), pc.ToString())
        ' the copy in the student file area is gone once the students have it
        Assert.Empty(IO.Directory.GetFiles(IO.Path.Combine(Media, "temp")))
    End Sub

    <Fact>
    Public Sub TheClassroomMenuReachesThePcStudentsOfTheSessionsToo()
        Dim ola As PcStudent = Seated(1, "Ola"), pia As PcStudent = Seated(2, "Pia")
        Dim file As String = Media & "_notes.txt"
        IO.File.WriteAllText(file, "notes")
        MethodTests.Method("11001")
        Dim menu As frmScreenMenu = ScreenMenu()
        ' Ola's screen to the classroom
        Press(menu.picbtnModelStudent)
        ClickSeat(0)
        Assert.True(Main.ClassroomModelViewON)
        Assert.True(pia.Seen("<- StartScreenReceiving(239.255.100."), pia.ToString())
        Press(menu.picbtnModelStudent)
        ' a file to the classroom
        SendFile(menu, file)
        Dim launch As String = "<- LaunchFile(" & IO.Path.GetFileName(file) & ", "
        Assert.True(ola.Seen(launch) And pia.Seen(launch), ola.ToString() & pia.ToString())
    End Sub

End Class
