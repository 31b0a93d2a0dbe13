Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The classroom window's own buttons and seats, on the window that MainWindowTests starts:
''' switching between sessions (the tab strip, a status bar), a student call from a seat's right
''' button, All Call, and the student recorder statuses on the seats.
''' </summary>
Public Class ClassroomCallTests : Implements IDisposable
    Private Shared ReadOnly Main As frmDigiLab = MethodTests.Main

    Private Shared Function Run(ByVal o As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return MethodTests.Run(o, name, args)
    End Function

    Private Shared Function Calls() As String
        Return MethodTests.Calls()
    End Function

    Private Shared Function Button(ByVal b As MouseButtons) As MouseEventArgs
        Return New MouseEventArgs(b, 1, 2, 2, 0)
    End Function

    Private Shared Function Tab() As frmTab
        Return Global.Lab100_GUI.My.MyProject.Forms.frmTab
    End Function

    ' A free classroom on an LB100 licence with a media unit, every seat connected; the sysman log
    ' that MethodTests.Calls reads.
    Public Sub New()
        Environment.SetEnvironmentVariable("LAB100_SYSMAN_LOG", MethodTests.SysmanLog)
        nMaxMSU = 1 : UI.lOperMode = 0
        Dispose()
        Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32822, IntPtr.Zero, IntPtr.Zero))
        Calls()
    End Sub

    ' Every session ends as the teacher ends it: Exit Session.
    Public Sub Dispose() Implements IDisposable.Dispose
        UI.lOperMode = 0
        If UI.bShowRecStatuses Then Run(Main, "picRecStatuses_MouseDown", Main.picRecStatuses, MethodTests.Down())
        If UI.bAllCallConnected Then Run(Main, "picAllCall_MouseDown", Main.picAllCall, MethodTests.Down())
        For Each t As frmTMethod In UI.cMethodForms.Cast(Of frmTMethod)().ToArray()
            MethodTests.Answering(Sub() Run(t, "ucBtnExitSession_Click", t.ucBtnExitSession, EventArgs.Empty))
        Next
        MethodTests.Session = Nothing
    End Sub

    ' New Session, then the seat as the session's only student.
    Private Shared Function SessionOf(ByVal i As Integer) As frmTMethod
        Run(Main, "picNewSession_Click", Main.picNewSession, EventArgs.Empty)
        Dim t As frmTMethod = UI.ActiveMethodForm
        Run(Main, "picStudent_MouseDown", Main.picStudent(i), MethodTests.Down())
        Run(t, "ucBtnSelectStudents_Click", t.ucBtnSelectStudents, EventArgs.Empty)
        Return t
    End Function

    <Fact>
    Public Sub ATabOrAStatusBarMakesItsSessionTheActiveOne()
        Dim a As frmTMethod = SessionOf(0), b As frmTMethod = SessionOf(1)
        Assert.Equal(CStr(b.SessionID), UI.sActiveTab)
        Calls()
        ' The tab of the first session.
        Dim i As Integer = Enumerable.Range(0, 3).First(Function(n) CStr(Tab().lblSes(n).Tag) = CStr(a.SessionID))
        Run(Tab(), "lblSes_Click", Tab().lblSes(i), EventArgs.Empty)
        Assert.Equal(CStr(a.SessionID), UI.sActiveTab)
        Assert.True(a.Visible)
        Assert.False(b.Visible)
        Assert.Contains("smStartMonitor(1, " & a.SessionID & ")", Calls())
        ' Its seat is the active one, the other session's seat cannot be chosen.
        Assert.Equal({0, 6}, {GROUP.cGroupMembers("0").lStudentState, GROUP.cGroupMembers("1").lStudentState})
        ' The status bar of the second.
        Dim sb As frmStatusBar = UI.cStatusBars(CStr(b.SessionID))
        Run(sb, "picTop_Click", sb.picTop, EventArgs.Empty)
        Assert.Equal(CStr(b.SessionID), UI.sActiveTab)
        Assert.True(b.Visible)
        Assert.False(a.Visible)
        Assert.Contains("smStartMonitor(1, " & b.SessionID & ")", Calls())
    End Sub

    <Fact>
    Public Sub EachSessionsStatusBarStandsUnderTheSessionWindowClearOfTheToolbar()
        Dim a As frmTMethod = SessionOf(0), b As frmTMethod = SessionOf(1)
        Dim bars() As frmStatusBar = {UI.cStatusBars(CStr(a.SessionID)), UI.cStatusBars(CStr(b.SessionID))}
        For Each sb As frmStatusBar In bars
            Assert.True(sb.Visible)
            Assert.False(sb.Bounds.IntersectsWith(Main.RectangleToScreen(Main.picNewSession.Bounds)))
            Assert.False(sb.Bounds.IntersectsWith(b.Bounds))
        Next
        Assert.False(bars(0).Bounds.IntersectsWith(bars(1).Bounds))
    End Sub

    <Fact>
    Public Sub TheRightButtonOnAFreeSeatCallsTheStudentUntilItIsLetGo()
        Dim st As clsStudent = GROUP.cGroupMembers("1")
        Run(Main, "picStudent_MouseDown", Main.picStudent(1), Button(MouseButtons.Right))
        Dim c As String = Calls()
        Assert.Contains("smTeacherCall(1, 0)", c)
        Assert.Contains("smSetStudentCall(1, 1, 1, 1)", c)
        Assert.Equal(3, st.lStudentState)
        Assert.True(UI.OnTheAirLight)
        Assert.False(Main.picNewSession.Enabled)
        Run(Main, "picStudent_MouseUp", Main.picStudent(1), Button(MouseButtons.Right))
        Assert.Contains("smSetStudentCall(1, 0, 1, 1)", Calls())
        Assert.Equal(0, st.lStudentState)
        Assert.False(UI.OnTheAirLight)
        Assert.True(Main.picNewSession.Enabled)
    End Sub

    ' Runs the action while the seat's context menu that it shows is answered with its item i, as
    ' Mono's menu tracker does for a click: the menu closes, then the item's Click. The menu's
    ' own loop runs no timers of the window, so a thread of the runner closes it.
    Friend Shared Sub AnsweringMenu(ByVal i As Integer, ByVal action As Action)
        Dim menu As ContextMenu = GetType(frmDigiLab).GetField("cmenuStudent", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main)
        Dim shown As Boolean = False
        Dim th As New Threading.Thread(Sub()
                                           For n As Integer = 1 To 100
                                               Threading.Thread.Sleep(100)
                                               Dim tracker As Object = GetType(Menu).GetField("tracker", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(menu)
                                               If tracker Is Nothing OrElse Not CBool(tracker.GetType().GetField("active", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(tracker)) Then Continue For
                                               tracker.GetType().GetMethod("Deactivate", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, Type.EmptyTypes, Nothing).Invoke(tracker, Nothing)
                                               shown = True
                                               Exit For
                                           Next
                                       End Sub)
        th.Start()
        action()
        th.Join(15000)
        Assert.True(shown)
        menu.MenuItems(i).PerformClick()
    End Sub

    <Fact>
    Public Sub InAPairActivityTheSeatsMenuStartsAPrivateDiscussion()
        MethodTests.Method("11007")
        ' Private discussion, the menu's second item.
        AnsweringMenu(1, Sub() Run(Main, "picStudent_MouseDown", Main.picStudent(0), Button(MouseButtons.Right)))
        Assert.Contains("smSetStudentCall(0, 1, 2, 2)", Calls())
        Assert.Equal(3, GROUP.cGroupMembers("0").lStudentState)
        Run(Main, "picStudent_MouseUp", Main.picStudent(0), Button(MouseButtons.Right))
        Assert.Contains("smSetStudentCall(0, 0, 2, 2)", Calls())
    End Sub

    <Fact>
    Public Sub AllCallTalksToEveryoneAndEndsAsItBegan()
        Dim t As frmTMethod = SessionOf(0)
        Calls()
        Run(Main, "picAllCall_MouseDown", Main.picAllCall, MethodTests.Down())
        Dim c As String = Calls()
        Assert.True(UI.bAllCallConnected)
        Assert.Contains("smStartMonitor(1, " & t.SessionID & ")", c)
        Assert.True(c.IndexOf("smStartMonitor(1, " & t.SessionID & ")") < c.IndexOf("smSetAllCall(1)"))
        Assert.Equal({3, 3}, {GROUP.cGroupMembers("0").lStudentState, GROUP.cGroupMembers("1").lStudentState})
        Assert.False(Tab().lblSes(0).Enabled)
        Assert.False(t.ucBtnExitSession.Enabled)
        Assert.True(UI.OnTheAirLight)
        Run(Main, "picAllCall_MouseDown", Main.picAllCall, MethodTests.Down())
        c = Calls()
        Assert.False(UI.bAllCallConnected)
        Assert.Contains("smSetAllCall(0)", c)
        Assert.Contains("smStartMonitor(1, " & t.SessionID & ")", c)
        Assert.True(Tab().lblSes(0).Enabled)
        Assert.True(t.ucBtnExitSession.Enabled)
        Assert.False(UI.OnTheAirLight)
        Assert.Equal(0, GROUP.cGroupMembers("0").lStudentState)
    End Sub

    <Fact>
    Public Sub RecStatusesShowTheRecorderKeyOnTheSeatsAndHideIt()
        Dim t As frmTMethod = SessionOf(0)
        Dim st As clsStudent = GROUP.cGroupMembers("0")
        Run(Main, "picRecStatuses_MouseDown", Main.picRecStatuses, MethodTests.Down())
        Assert.True(UI.bShowRecStatuses)
        ' The media unit reports the student's recorder playing (P); demo mode has no units to report.
        UI.lOperMode = 2
        Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32776, New IntPtr(st.PortID + 256 * st.DeviceID), New IntPtr(Asc("P"))))
        UI.lOperMode = 0
        Assert.Same(Main.imgStudRec(modGraphics.STUD_PIC_REC_PLAY).Image, Main.picStudent(0).Image)
        Run(Main, "picRecStatuses_MouseDown", Main.picRecStatuses, MethodTests.Down())
        Assert.False(UI.bShowRecStatuses)
        Assert.Same(Main.imgStud(modGraphics.STUD_PIC_NORMAL).Image, Main.picStudent(0).Image)
    End Sub

End Class
