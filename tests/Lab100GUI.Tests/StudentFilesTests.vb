Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' The main window's student jobs on the classroom window behind the licence (MethodTests.Main):
''' the students' keypad login and call keys as sysman posts them, the self-access file list and
''' the MSU window from the main menu, and the students' file area.
''' </summary>
Public Class StudentFilesTests

    Private Shared ReadOnly Main As frmDigiLab = MethodTests.Main

    Private Shared Function Run(ByVal o As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return MethodTests.Run(o, name, args)
    End Function

    ' The teacher opens the main menu and picks the item of the text key.
    Friend Shared Sub MainMenu(ByVal key As Integer)
        nMaxMSU = 1
        Run(Main, "imgMainMenuPic_MouseDown", Main.imgMainMenuPic, MethodTests.Down())
        MethodTests.PickMenu(Main.fMenu, TRANSLATION.text(key, ""))
    End Sub

    ' The system key of a student's unit, as sysman posts it: 1 is S_OFF (the call), 0 S_ON.
    Private Shared Sub SystemKey(ByVal stud As clsStudent, ByVal state As Integer)
        Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32769, New IntPtr(stud.PortID + 256 * stud.DeviceID), New IntPtr(state)))
    End Sub

    <Fact>
    Public Sub KeypadLogsAbsentStudentsInAndOtherwiseCallsTheTeacher()
        MethodTests.Method("11001")
        Dim a As clsStudent = GROUP.cGroupMembers("0"), b As clsStudent = GROUP.cGroupMembers("1"), sa As clsStudent = GROUP.cGroupMembers("2")
        Try
            UI.bStudentLogin = True
            a.Absent = True : b.Absent = True : sa.Absent = True
            ' Login on: the key marks the absent student present, and calls no one.
            SystemKey(a, 1)
            Assert.False(a.Absent)
            Assert.False(a.bTeacherCall)
            ' The blink timer: absent students blink with their call lamp, self-access seats log in.
            Main.timerStudentLoginBlink.Tag = CShort(0)
            Run(Main, "timerStudentLoginBlink_Tick", Main.timerStudentLoginBlink, EventArgs.Empty)
            Run(Main, "timerStudentLoginBlink_Tick", Main.timerStudentLoginBlink, EventArgs.Empty)
            Dim c As String = MethodTests.Calls()
            Assert.Contains("smTeacherCall(1, 1)", c)
            Assert.Contains("smTeacherCall(2, 0)", c)
            Assert.Contains("smTeacherCall(1, 0)", c)
            Assert.DoesNotContain("smTeacherCall(0,", c)
            Assert.False(sa.Absent)
            Assert.True(b.Absent)
            ' Login off: the key on a present student raises and lowers the hand.
            UI.bStudentLogin = False
            SystemKey(a, 1)
            Assert.True(a.bTeacherCall)
            SystemKey(a, 0)
            Assert.False(a.bTeacherCall)
        Finally
            UI.bStudentLogin = False
            a.Absent = False : b.Absent = False : sa.Absent = False : a.bTeacherCall = False
        End Try
    End Sub

    <Fact>
    Public Sub SelfAccessListSendsTheCheckedMsuFilesAndTheSeats()
        MethodTests.Method("11001")
        Dim dir As String = IO.Path.Combine(MSU.Drive, "SA_" & Guid.NewGuid().ToString("N").Substring(0, 6))
        IO.Directory.CreateDirectory(dir)
        IO.File.WriteAllText(IO.Path.Combine(dir, "a.wav"), "")
        IO.File.WriteAllText(IO.Path.Combine(dir, "b.txt"), "")
        Dim sa As frmSelfAccess = Nothing
        Try
            Answer(Of frmSelfAccess)(Sub(f)
                                         sa = f
                                         Dim folder As TreeNode = f.trvMSUandProgramSources.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = IO.Path.GetFileName(dir))
                                         folder.Checked = True
                                         Press(f.ucPicBtnSend)
                                         Press(f.ucPicBtnClose)
                                     End Sub, Sub() MainMenu(10599))
            Dim c As String = MethodTests.Calls()
            Assert.False(sa.Visible)
            Assert.Equal({"MSU\" & IO.Path.GetFileName(dir) & "\a.wav"}, SAList.Skip(1).ToArray())
            Assert.Contains("smSelfAssociateReset()", c)
            Assert.Contains("smSelfAssociateC(1, ""\" & IO.Path.GetFileName(dir) & "\a.wav", c)
            Assert.Contains("smSelfSelect(2, 0, 5, 1, 1)", c)
            Assert.Contains("smAODRun()", c)
            Assert.True(c.IndexOf("smSelfAssociateReset") < c.IndexOf("smSelfAssociateC"))
        Finally
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptyListIsSentOnlyOnceTheTeacherConfirms()
        MethodTests.Method("11001")
        SAList = Nothing
        Dim answers As New Queue(Of String)({"Cancel", "OK"})
        Dim asked As Integer, afterCancel As String = Nothing
        Answer(Of Form)(Sub(f)
                            If TypeOf f Is frmSelfAccess Then
                                Dim sa As frmSelfAccess = f
                                ' Send twice with nothing checked, from the window's own loop, where the questions are answered.
                                f.BeginInvoke(Sub()
                                                  Press(sa.ucPicBtnSend)
                                                  afterCancel = MethodTests.Calls()
                                                  Press(sa.ucPicBtnSend)
                                                  Press(sa.ucPicBtnClose)
                                              End Sub)
                            ElseIf f.GetType().Name = "MessageBoxForm" Then
                                asked += 1
                                Dim answer As String = answers.Dequeue()
                                f.Controls.OfType(Of Button)().First(Function(b) b.Text = answer).PerformClick()
                            End If
                        End Sub, Sub() MainMenu(10599))
        Dim c As String = MethodTests.Calls()
        Assert.Equal(2, asked)
        Assert.DoesNotContain("smSelfAssociateReset", afterCancel)
        Assert.Contains("smSelfAssociateReset()", c)
        Assert.DoesNotContain("smSelfAssociateC", c)
        Assert.Contains("smAODRun()", c)
    End Sub

    <Fact>
    Public Sub MsuWindowCopiesFilesThenSynchronisesTheOtherUnits()
        MethodTests.Method("11001")
        Dim src As String = IO.Path.Combine(IO.Path.GetTempPath(), "StudentFiles_" & Guid.NewGuid().ToString("N") & ".wav")
        IO.File.WriteAllText(src, "RIFF")
        UI.lOperMode = 8 : MSU2.Exists = True
        Try
            Answer(Of Form)(Sub(f)
                                ' The copy window's buttons are pressed from its own message loop, where
                                ' the dialogs that they open are answered in turn.
                                If TypeOf f Is frmCopyFiles Then
                                    f.BeginInvoke(Sub()
                                                      Press(CType(f, frmCopyFiles).ucPicBtnCopy)
                                                      Press(CType(f, frmCopyFiles).ucPicBtnClose)
                                                  End Sub)
                                ElseIf f.GetType().Name = "DialogForm" Then
                                    AnswerFileDialog(f, src)
                                ElseIf TypeOf f Is frmFolderSelection Then
                                    Press(CType(f, frmFolderSelection).ucPicBtnOK) : f.Close()
                                End If
                            End Sub, Sub() MainMenu(11364))
            ' The file is in the MSU's folder; then the second unit is synchronised, behind a wait window.
            Assert.True(IO.File.Exists(IO.Path.Combine(MSU.Drive, IO.Path.GetFileName(src))))
            Assert.Contains("smSync(1)", MethodTests.Calls())
            Assert.False(Main.Enabled)
            Dim wait As frmSyncWait = Application.OpenForms.OfType(Of frmSyncWait)().Single(Function(f) f.Visible)
            ' The unit reports that it is done: the wait window closes, the classroom is back.
            Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32846, New IntPtr(1), IntPtr.Zero))
            Assert.False(wait.Visible)
            Assert.True(Main.Enabled)
        Finally
            UI.lOperMode = 0 : MSU2.Exists = False : Main.Enabled = True
            IO.File.Delete(src)
            IO.File.Delete(IO.Path.Combine(MSU.Drive, IO.Path.GetFileName(src)))
        End Try
    End Sub

    <Fact>
    Public Sub TheSyncWaitStaysUntilEveryUnitHasReportedAndTheMasterAloneHasNone()
        UI.lOperMode = 8 : MSU2.Exists = True : MSU3.Exists = True
        Try
            Main.MSU_Sync()
            Dim wait As frmSyncWait = Application.OpenForms.OfType(Of frmSyncWait)().Single(Function(f) f.Visible)
            Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32846, New IntPtr(1), IntPtr.Zero))
            Assert.True(wait.Visible)
            Assert.False(Main.Enabled)
            Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32846, New IntPtr(2), IntPtr.Zero))
            Assert.False(wait.Visible)
            Assert.True(Main.Enabled)
            ' With the master unit alone there is no unit to wait for.
            MSU2.Exists = False : MSU3.Exists = False
            Main.MSU_Sync()
            Assert.True(Main.Enabled)
            Assert.DoesNotContain(Application.OpenForms.OfType(Of frmSyncWait)(), Function(f) f.Visible)
        Finally
            UI.lOperMode = 0 : MSU2.Exists = False : MSU3.Exists = False : Main.Enabled = True
        End Try
    End Sub

    <Fact>
    Public Sub FileAreaButtonOpensTheStudentsMediaFolderOfTheEcf()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "StudentFiles_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        ' A browser on the PATH that writes down what it is asked to open.
        IO.File.WriteAllText(IO.Path.Combine(dir, "iexplore.exe"), "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > """ & dir & "/opened""" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & dir & "/iexplore.exe").WaitForExit()
        IO.File.WriteAllText(IO.Path.Combine(dir, "Lab100.ECF"), "[MSU]" & vbCrLf & "SPath=" & dir & "/media" & vbCrLf, Text.Encoding.Unicode)
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Try
            Environment.SetEnvironmentVariable("PATH", dir & ":" & path)
            ' As the window's Shown reads it in hybrid mode.
            Main.StudentMediaPath = GetStudentPath(IO.Path.Combine(dir, "Lab100.ECF"))
            Press(Main.ucbtnFileArea)
            Dim opened As String = IO.Path.Combine(dir, "opened")
            Dim until As Date = Now.AddSeconds(10)
            While Not IO.File.Exists(opened) AndAlso Now < until
                Threading.Thread.Sleep(50)
            End While
            Assert.Equal(dir & "/media", IO.File.ReadAllText(opened).Trim())
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
            Main.StudentMediaPath = Nothing
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

End Class
