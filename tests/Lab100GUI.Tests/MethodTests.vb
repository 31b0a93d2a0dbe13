Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The teaching-session window's jobs behind the licence check, on the classroom window that
''' MainWindowTests starts (Lab100.ECF in demo mode, the sysman stand-in): New Session, All
''' Students, then the activity, source, transport and quiz buttons as the teacher presses them.
''' </summary>
Public Class MethodTests : Implements IDisposable

    Friend Shared ReadOnly SysmanLog As String = CStr(GetType(MainWindowTests).GetField("SysmanLog", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing))
    Friend Shared ReadOnly Main As frmDigiLab = CType(GetType(MainWindowTests).GetMethod("Started", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, Nothing), frmDigiLab)

    Shared Sub New()
        ' The window's Load loads the language table from PATH_APP, which Started sets to the
        ' runner's folder: load it again from the program's folder, as the program does.
        PATH_APP = IO.Path.GetDirectoryName(GetType(MethodTests).Assembly.Location) & "\"
        TRANSLATION.DefaultLanguage = 1
        ' The system manager's port report: in demo mode every seat is connected.
        Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32822, IntPtr.Zero, IntPtr.Zero))
    End Sub

    Friend Shared Function Run(ByVal o As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, args)
    End Function

    Friend Shared Function Down() As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)
    End Function

    Friend Shared Function Sysman() As String
        Return If(IO.File.Exists(SysmanLog), IO.File.ReadAllText(SysmanLog), "")
    End Function

    Friend Shared Sub PickMenu(ByVal menu As frmMenu, ByVal key As String)
        For i As Short = menu.lblMenuItem.LBound() To menu.lblMenuItem.UBound()
            If CStr(menu.lblMenuItem(i).Tag) = key Then Run(menu, "lblMenuItem_Click", menu.lblMenuItem(i), EventArgs.Empty) : Exit Sub
        Next
        Throw New Exception("no menu item " & key)
    End Sub

    ' Runs the action while every modal message that it opens is answered with its first button;
    ' returns the messages' texts without the line breaks that their word wrap adds (it measures
    ' with whatever font serves Arial here).
    Friend Shared Function Answering(ByVal action As Action) As String
        Dim seen As New Text.StringBuilder
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               If InALoad() Then Exit Sub
                               For Each f As Form In Application.OpenForms
                                   If TypeOf f Is frmCollect AndAlso f.Visible AndAlso CBool(f.GetType().GetField("m_bImJustAFake", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)) Then
                                       seen.Append("fake collect|")
                                       Run(f, "ucBtnClose_Click", Nothing, EventArgs.Empty)
                                       Exit For
                                   End If
                                   If Not f.Modal Then Continue For
                                   If TypeOf f Is frmSimpleMessage Then
                                       Dim m As frmSimpleMessage = f
                                       seen.Append(m.lblTitle.Text & ":" & m.lblMessageText.Text.Replace(vbCrLf, "") & "|")
                                   Else
                                       seen.Append(f.Name & "|")
                                   End If
                                   If TypeOf f Is frmInputBox Then CType(f, frmInputBox).txtInput.Text = "12345678"
                                   Dim okm = f.GetType().GetMethod("ucPicBtnOK_Click", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                                   If okm IsNot Nothing Then okm.Invoke(f, {Nothing, EventArgs.Empty})
                                   If f.Visible Then f.Close()
                                   Exit For
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
        Return seen.ToString()
    End Function

    ' New Session (the main window's button), then All Students: the session window of the new session.
    Friend Shared Function NewSession() As frmTMethod
        Run(Main, "picNewSession_Click", Main.picNewSession, EventArgs.Empty)
        Dim t As frmTMethod = UI.ActiveMethodForm
        Run(t, "ucBtnAllStudents_Click", t.ucBtnAllStudents, EventArgs.Empty)
        Return t
    End Function

    Friend Shared Sub ChooseActivity(ByVal t As frmTMethod, ByVal key As String)
        Run(t, "txtActivityCombo_MouseDown", t.txtActivityCombo, Down())
        PickMenu(t.fActivityMenu, key)
    End Sub

    ' A key entry from a student's panel, as sysman.dll posts it to the main window.
    Friend Shared Sub KeyEntry(ByVal stud As clsStudent, ByVal entry As Integer)
        Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32770, New IntPtr(stud.PortID + 256 * stud.DeviceID), New IntPtr(entry)))
    End Sub

    ' The sysman calls since the last look (the log stays whole for the other tests).
    Private Shared Seen As Integer

    Friend Shared Function Calls() As String
        Dim s As String = Sysman()
        Dim news As String = s.Substring(Math.Min(Seen, s.Length))
        Seen = s.Length
        Return news
    End Function

    ' One session window for the tests: its students are all the main window's free seats.
    Friend Shared Session As frmTMethod

    ' Behind the licence: an LB100 licence with the media unit feature (Lab90 offers fewer activities).
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The session ends as the teacher ends it: Exit Session.
        If Session IsNot Nothing Then Answering(Sub() Run(Session, "ucBtnExitSession_Click", Session.ucBtnExitSession, EventArgs.Empty))
        Session = Nothing
        Environment.SetEnvironmentVariable("LAB100_SYSMAN_LOG", OtherLog)
        nMaxMSU = 0
    End Sub

    ' The sysman log of whatever test ran before, restored afterwards.
    Private OtherLog As String = Environment.GetEnvironmentVariable("LAB100_SYSMAN_LOG")

    Friend Shared Function Method(ByVal key As String) As frmTMethod
        Environment.SetEnvironmentVariable("LAB100_SYSMAN_LOG", SysmanLog)
        nMaxMSU = 1 : UI.lOperMode = 0
        If Session Is Nothing Then
            ' Other tests drop their sessions but may leave their windows and seats: a free classroom.
            If UI.cSessions.Count = 0 Then UI.ClearCollection(UI.cMethodForms) : UI.ClearCollection(UI.cStatusBars)
            For Each st As clsStudent In GROUP.cGroupMembers
                If Not UI.cSessions.Contains(CStr(st.lSessionID)) Then st.lSessionID = 99
            Next
            Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32822, IntPtr.Zero, IntPtr.Zero))
            Session = NewSession()
        End If
        Answering(Sub() ChooseActivity(Session, key))
        Calls()
        Return Session
    End Function

    <Fact>
    Public Sub ChoosingAnActivitySetsItsTypeAndShowsItsControls()
        Dim t As frmTMethod = Method("11001")
        Assert.Equal(2001, UI.ActiveSession.ActivityType)
        Assert.True(t.picCommonControls.Visible)
        Assert.Contains(TRANSLATION.text(11001), t.txtActivityCombo.Text)
        ' The quiz shows its own panel; the hardware hears of each change.
        Answering(Sub() ChooseActivity(t, "11010"))
        Assert.Equal(2013, UI.ActiveSession.ActivityType)
        Assert.True(t.picQuiz.Visible)
        Assert.Contains("smSetActivityType(" & t.SessionID & ", 2013)", Calls())
    End Sub

    <Fact>
    Public Sub TheChosenSourceIsRoutedAndStartPauseEndReachTheSystemManager()
        Dim t As frmTMethod = Method("11001")
        Answering(Sub()
                      Run(t, "txtSourceCombo_MouseDown", t.txtSourceCombo, Down())
                      PickMenu(t.fSourceMenu, "Teacher")
                  End Sub)
        Assert.Equal("ProgramSource_TEACHER", UI.ActiveSession.ProgSourceName)
        Assert.Contains("sm_Set_SessionAudioSource(" & t.SessionID & ", 1)", Calls())

        Run(t, "picStart_MouseDown", t.picStart, Down())
        Assert.Contains("smSetSessionState(" & t.SessionID & ", 1)", Calls())
        Run(t, "picPause_MouseDown", t.picPause, Down())
        Assert.Contains("smSetSessionState(" & t.SessionID & ", 2)", Calls())
        Run(t, "picStart_MouseDown", t.picStart, Down())
        Assert.Contains("smSetSessionState(" & t.SessionID & ", 3)", Calls())
        ' End with student tracks: the fake collect form asks, its Close ends the activity, and
        ' the collect form opens for the tracks.
        Assert.Contains("fake collect", Answering(Sub() Run(t, "picEnd_MouseDown", t.picEnd, Down())))
        Assert.Contains("smSetSessionState(" & t.SessionID & ", 4)", Calls())
        Assert.Equal(4, UI.ActiveSession.ActivityState)
        Dim collect As frmCollect = Application.OpenForms.OfType(Of frmCollect)().Single(Function(f) f.Visible)
        Run(collect, "ucBtnCancel_Click", Nothing, EventArgs.Empty)
        Assert.True(t.Enabled)
    End Sub

    <Fact>
    Public Sub QuizCycleMarksAndScoresTheStudentsAnswers()
        Dim t As frmTMethod = Method("11010")
        Run(t, "picQUIZQuestion_MouseDown", t.picQUIZQuestion, Down())
        Run(t, "picQUIZStart_MouseDown", t.picQUIZStart, Down())
        Assert.Contains("smSetQUIZEntryType(" & t.SessionID & ", 0)", Calls())
        ' Seat 1 answers true (9), seat 2 false (0); the seats show it.
        KeyEntry(GROUP.cGroupMembers("0"), 9)
        KeyEntry(GROUP.cGroupMembers("1"), 0)
        Assert.Equal({"True", "False"}, {Main.lblStudentPair(0).Text, Main.lblStudentPair(1).Text})
        Run(t, "picQUIZStop_MouseDown", t.picQUIZStop, Down())
        Run(t, "lblTrue_MouseDown", t.lblTrue, Down())
        Dim c As String = Calls()
        Assert.Contains("smSetQUIZAnswer(0, 1)", c)
        Assert.Contains("smSetQUIZAnswer(1, 0)", c)
        Dim members As Collection = t.GetType().GetField("m_cQuizMembers", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(t)
        Assert.Equal({100, 0}, {members("0").CorrectAnswersPercent, members("1").CorrectAnswersPercent})
        Run(t, "picQUIZEnd_MouseDown", t.picQUIZEnd, Down())
        Assert.Equal(4, UI.ActiveSession.ActivityState)
        Assert.Contains(Application.OpenForms.OfType(Of frmReport)(), Function(f) f.Visible)
    End Sub

    <Fact>
    Public Sub PairDiscussionPairsTheStudentsAtRandomAndFixedPairsNeighbours()
        Dim t As frmTMethod = Method("11007")
        Dim a As clsStudent = GROUP.cGroupMembers("0"), b As clsStudent = GROUP.cGroupMembers("1")
        Assert.Equal(2009, UI.ActiveSession.ActivityType)
        ' Choosing the activity pairs at random: two students, one pair, each label the other's name.
        Assert.NotEqual(99, a.lPairID)
        Assert.Equal(a.lPairID, b.lPairID)
        Assert.Equal({Main.lblStudentName(1).Text, Main.lblStudentName(0).Text}, {Main.lblStudentPair(0).Text, Main.lblStudentPair(1).Text})
        ' Fixed pairs neighbours in seat order; the system manager groups the session again.
        Run(t, "ucBtnFixed_Click", t.ucBtnFixed, EventArgs.Empty)
        Assert.Equal(a.lPairID, b.lPairID)
        Assert.Equal({b.lStudentID + 1, a.lStudentID + 1}, {a.lPairPosition, b.lPairPosition})
        Assert.Contains("smGroupSessionMembers(" & t.SessionID & ")", Calls())
    End Sub

    ' Runs the job on this thread; one that has not ended after 20 s is cut off and fails the test.
    Private Shared Sub Ends(ByVal job As Action)
        Dim runner As Threading.Thread = Threading.Thread.CurrentThread
        Dim hung As Boolean
        Using watch As New Threading.Timer(Sub()
                                                hung = True
                                                runner.Abort()
                                            End Sub, Nothing, 20000, Threading.Timeout.Infinite)
            Try
                job()
            Catch ex As Exception When hung
                Threading.Thread.ResetAbort()
            End Try
        End Using
        Assert.False(hung, "the job did not end")
    End Sub

    <Fact>
    Public Sub GroupingEndsWhenTheGroupSizeBoxReadsZero()
        Dim t As frmTMethod = Method("11004")
        Assert.Equal(2004, UI.ActiveSession.ActivityType)
        ' The box reads 0 once the session's last member has left it.
        Dim size As String = t.txtGroupSize.Text
        t.txtGroupSize.Text = "0"
        Try
            Ends(Sub() Run(t, "ucBtnRandom_Click", t.ucBtnRandom, EventArgs.Empty))
            Assert.Contains("smGroupSessionMembers(" & t.SessionID & ")", Calls())
            ' A seat taken out of the session and back: the others are grouped again each time.
            Run(t, "ucBtnSelectStudents_Click", t.ucBtnSelectStudents, EventArgs.Empty)
            Ends(Sub() Run(Main, "picStudent_MouseDown", Main.picStudent(1), Down()))
            Ends(Sub() Run(Main, "picStudent_MouseDown", Main.picStudent(1), Down()))
            Run(t, "ucBtnSelectStudents_Click", t.ucBtnSelectStudents, EventArgs.Empty)
            Assert.Equal(t.SessionID, GROUP.cGroupMembers("1").lSessionID)
        Finally
            t.txtGroupSize.Text = size
        End Try
    End Sub

    <Fact>
    Public Sub RemoveFromGroupTakesAStudentOutOfAPairWhosePartnerIsAbsent()
        Method("11007")
        Dim a As clsStudent = GROUP.cGroupMembers("0"), b As clsStudent = GROUP.cGroupMembers("1")
        Assert.Equal(a.lPairID, b.lPairID)
        b.Present = False
        Try
            UI.lLastClickedStudent = 0
            Main.mnuRemoveFromGroup_Click()
            Assert.Equal(99, a.lPairID)
            Assert.Contains("smRemoveFromGroup(0)", Calls())
        Finally
            b.Present = True
        End Try
    End Sub

    <Fact>
    Public Sub TheSeatsMenuTakesAStudentOutOfAPair()
        Method("11007")
        Dim a As clsStudent = GROUP.cGroupMembers("0"), b As clsStudent = GROUP.cGroupMembers("1")
        Assert.Equal(a.lPairID, b.lPairID)
        Dim menu As ContextMenu = GetType(frmDigiLab).GetField("cmenuStudent", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main)
        ' the seat's right button, then the menu's third item: Remove from group
        Dim rightClick As Action = Sub() Run(Main, "picStudent_MouseDown", Main.picStudent(0), New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0))
        ClassroomCallTests.AnsweringMenu(2, rightClick)
        Assert.True(menu.MenuItems(2).Enabled)
        Assert.Equal({99, 99}, {a.lPairID, b.lPairID})
    End Sub

End Class
