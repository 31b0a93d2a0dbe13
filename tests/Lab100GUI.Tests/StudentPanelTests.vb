Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The windows of one student, on the classroom window that MainWindowTests starts and the
''' session that MethodTests opens: the monitor panel that a seat click opens (listen, intercom,
''' grade), the student's recorder that the panel opens, and grading from the session window.
''' </summary>
Public Class StudentPanelTests
    Private Shared ReadOnly Main As frmDigiLab = MethodTests.Main

    ' The grading window that the program uses (its default instance).
    Private Shared Function Grade() As frmGrade
        Return Global.Lab100_GUI.My.MyProject.Forms.frmGrade
    End Function

    Private Shared Function Run(ByVal o As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return MethodTests.Run(o, name, args)
    End Function

    Private Shared Function Calls() As String
        Return MethodTests.Calls()
    End Function

    ' The teacher clicks seat i of the classroom.
    Private Shared Sub ClickSeat(ByVal i As Integer)
        Run(Main, "picStudent_MouseDown", Main.picStudent(i), MethodTests.Down())
    End Sub

    Private Shared Function Recorder() As frmStudRecControls
        Return Global.Lab100_GUI.My.MyProject.Forms.frmStudRecControls
    End Function

    ' Presses and releases recorder key i of the student's recorder window.
    Private Shared Sub Key(ByVal r As frmStudRecControls, ByVal i As Integer)
        Run(r, "imgRecBtn_MouseDown", r.imgRecBtn(i), MethodTests.Down())
        Run(r, "imgRecBtn_MouseUp", r.imgRecBtn(i), MethodTests.Down())
    End Sub

    ' A session whose student recorders are free or locked, seat 0 clicked, its recorder opened
    ' from the panel.
    Private Shared Function OpenRecorder(ByVal bFree As Boolean, Optional ByVal sActivity As String = "11000") As frmStudRecControls
        Dim t As frmTMethod = MethodTests.Method(sActivity)
        ' Free asks for the length of the students' recordings.
        If bFree Then MethodTests.Answering(Sub() Run(t, "picFree_MouseDown", t.picFree, MethodTests.Down()))
        If Not bFree Then Run(t, "picLock_MouseDown", t.picLock, MethodTests.Down())
        ClickSeat(0)
        Dim p As frmMonitorPanel = Main.fMonitorPanel
        Run(p, "ucBtnStudRec_Click", p.ucBtnStudRec, EventArgs.Empty)
        Return Recorder()
    End Function

    ' Seat 0 reports bookmark i set, as the unit does.
    Private Shared Sub UnitSetsBookmark(ByVal i As Integer)
        Dim st As clsStudent = GROUP.cGroupMembers("0")
        Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32775, New IntPtr(st.PortID + 256 * st.DeviceID), New IntPtr(i)))
    End Sub

    ' Runs the action while the grading question on exit is answered with button iButton (0 save,
    ' 1 discard, 2 cancel), the save dialog with sFile, and any other dialog closed.
    Private Shared Function AnsweringGrading(ByVal iButton As Integer, ByVal sFile As String, ByVal action As Action) As String
        Dim seen As New Text.StringBuilder
        Dim done As New List(Of Form)
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                If InALoad() Then Exit Sub
                                For Each f As Form In Application.OpenForms
                                    If Not f.Modal Or Not f.Visible Or done.Contains(f) Then Continue For
                                    done.Add(f)
                                    If TypeOf f Is frmSimpleMessage AndAlso CType(f, frmSimpleMessage).lblTitle.Text = TRANSLATION.text(10799, "") Then
                                        seen.Append("grading|")
                                        ' Posted, so that the timer ticks on while the save dialog is open.
                                        Dim m As Form = f
                                        f.BeginInvoke(New Action(Sub() Run(m, {"ucPicBtnOK_Click", "ucPicBtnCancel_Click", "ucPicBtn3rd_Click"}(iButton), Nothing, EventArgs.Empty)))
                                    ElseIf f.GetType().Name = "DialogForm" Then
                                        seen.Append("save as|")
                                        Dim d As FileDialog = f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                                        CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d), ComboBox).Text = sFile
                                        CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d), Button).PerformClick()
                                    Else
                                        seen.Append(f.Name & "|")
                                        f.Close()
                                    End If
                                    Exit For
                                Next
                            End Sub
        tm.Start()
        Try
            action()
        Finally
            tm.Dispose()
        End Try
        Return seen.ToString()
    End Function

    ' Seat 0 graded B with a comment in the grading window that the session window opens.
    Private Shared Function GradedSession() As frmTMethod
        Dim t As frmTMethod = MethodTests.Method("11001")
        ' Locked recorders: Exit Session asks nothing about tracks.
        Run(t, "picLock_MouseDown", t.picLock, MethodTests.Down())
        Run(t, "ucBtnGrade_Click", t.ucBtnGrade, EventArgs.Empty)
        Dim g As frmGrade = Grade()
        Assert.True(g.Visible)
        Assert.Equal(t.SessionID, g.Session)
        g.lvStudents.Items("0").Selected = True
        g.cboGrade.SelectedIndex = 2
        g.txtComment.Text = "fluent"
        Run(g, "txtComment_Leave", g.txtComment, EventArgs.Empty)
        Return t
    End Function

    ' Exit Session; the session window of the next test is a new one.
    Private Shared Function ExitSession(ByVal t As frmTMethod, ByVal iButton As Integer, ByVal sFile As String) As String
        Dim seen As String = AnsweringGrading(iButton, sFile, Sub() Run(t, "ucBtnExitSession_Click", t.ucBtnExitSession, EventArgs.Empty))
        If Not UI.cSessions.Contains(CStr(t.SessionID)) Then MethodTests.Session = Nothing
        Return seen
    End Function

    <Fact>
    Public Sub ASeatClickOpensTheMonitorPanelToListenIntercomAndGrade()
        Dim t As frmTMethod = MethodTests.Method("11001")
        ClickSeat(0)
        Dim p As frmMonitorPanel = Main.fMonitorPanel
        Dim c As String = Calls()
        Assert.True(p.Visible)
        Assert.Equal(0, p.TargetID)
        Assert.Contains("smStartMonitor(0, 0)", c)
        Assert.Contains("smGet7Segment(0)", c)
        Assert.Contains("smGetLCD(0)", c)
        ' Intercom on, then off: back to listening.
        Run(p, "ucBtnIntercom_Click", p.ucBtnIntercom, EventArgs.Empty)
        c = Calls()
        Assert.True(UI.bIntercomConnected)
        Assert.Contains("smStartIntercom(0)", c)
        Run(p, "ucBtnIntercom_Click", p.ucBtnIntercom, EventArgs.Empty)
        Assert.False(UI.bIntercomConnected)
        Assert.Contains("smStartMonitor(0, 0)", Calls())
        ' Grade B from the menu, and a comment.
        Run(p, "txtGrade_MouseDown", p.txtGrade, MethodTests.Down())
        MethodTests.PickMenu(p.fGrademenu, Grade().GradeLabel(2))
        Dim st As clsStudent = GROUP.cGroupMembers("0")
        Assert.Equal(2, st(UI.GradeType))
        p.txtGradeComment.Text = "clear voice"
        Assert.Equal("clear voice", st.GradeComment)
        Run(p, "txtGrade_MouseDown", p.txtGrade, MethodTests.Down())
        MethodTests.PickMenu(p.fGrademenu, "[" & TRANSLATION.text(10525) & "]")
        Assert.Equal(0, st(UI.GradeType))
        st.GradeComment = Nothing
        ' Close: the session is listened to again.
        Run(p, "ucBtnCloseMonPanel_Click", p.ucBtnCloseMonPanel, EventArgs.Empty)
        Assert.False(p.Visible)
        Assert.Null(Main.fMonitorPanel)
        Assert.Contains("smStartMonitor(1, " & t.SessionID & ")", Calls())
    End Sub

    <Fact>
    Public Sub TheTeacherWorksTheStudentsRecorderBookmarksAndCall()
        Dim r As frmStudRecControls = OpenRecorder(True)
        Dim st As clsStudent = GROUP.cGroupMembers("0")
        Assert.True(r.Visible)
        Assert.Equal(0, r.TargetID)
        Assert.Null(Main.fMonitorPanel)
        Dim c As String = Calls()
        Assert.Contains("smGetLED(0)", c)
        Assert.Contains("smGet7Segment(0)", c)
        ' Rewind, record, play, stop as the keys say.
        Dim states As New List(Of Integer)
        For Each i As Integer In {2, 3, 11, 6}
            Run(r, "imgRecBtn_MouseDown", r.imgRecBtn(i), MethodTests.Down())
            states.Add(st.StudRecState)
            Run(r, "imgRecBtn_MouseUp", r.imgRecBtn(i), MethodTests.Down())
        Next
        Assert.Equal({1, 2, 8, 32}, states.ToArray())
        ' Bookmark 3 set; the unit reports it, and Erase then clears it.
        Run(r, "imgBM_MouseUp", r.imgBM(3), MethodTests.Down())
        Assert.Contains("smSetBookmark(0, 0, 3, 0)", Calls())
        UnitSetsBookmark(3)
        Assert.True(st.m_cBookMarks(3).IsSet)
        Key(r, 1)
        Run(r, "imgBM_MouseUp", r.imgBM(3), MethodTests.Down())
        Assert.Contains("smSetBookmark(0, 0, 3, 1)", Calls())
        ' Lamp 10 calls the student, and again cancels the call.
        Run(r, "imgBM_MouseUp", r.imgBM(10), MethodTests.Down())
        Assert.True(st.bTeacherCall)
        Assert.Contains("smTeacherCall(0, 1)", Calls())
        Run(r, "imgBM_MouseUp", r.imgBM(10), MethodTests.Down())
        Assert.False(st.bTeacherCall)
        Assert.Contains("smTeacherCall(0, 0)", Calls())
        ' Close: the session is listened to again.
        Run(r, "ucBtnClose_Click", r.ucBtnClose, EventArgs.Empty)
        Assert.False(r.Visible)
        Assert.False(UI.bStudRecWindowVisible)
        Assert.Contains("smStartMonitor(1, ", Calls())
    End Sub

    <Fact>
    Public Sub ALockedRecorderTakesNoTransportKeysNorChangesASetBookmark()
        Dim r As frmStudRecControls = OpenRecorder(False)
        Dim st As clsStudent = GROUP.cGroupMembers("0")
        st.StudRecState = 32
        Dim vol As Integer = st.VolLeft
        Key(r, 2) : Key(r, 11)
        Assert.Equal(32, st.StudRecState)
        ' The volume keys stay free.
        Key(r, 4)
        Assert.Equal(Math.Min(vol + 1, 10), st.VolLeft)
        ' A bookmark may be set, but once set it stays.
        Calls()
        Run(r, "imgBM_MouseUp", r.imgBM(5), MethodTests.Down())
        Assert.Contains("smSetBookmark(0, 0, 5, 0)", Calls())
        UnitSetsBookmark(5)
        Run(r, "imgBM_MouseUp", r.imgBM(5), MethodTests.Down())
        Assert.DoesNotContain("smSetBookmark", Calls())
        Run(r, "ucBtnClose_Click", r.ucBtnClose, EventArgs.Empty)
        ' In a quiz the bookmarks are locked too.
        r = OpenRecorder(True, "11010")
        Run(r, "imgBM_MouseUp", r.imgBM(2), MethodTests.Down())
        Assert.DoesNotContain("smSetBookmark(0", Calls())
        Run(r, "ucBtnClose_Click", r.ucBtnClose, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub AutoMonitorStepsToTheNextConnectedStudentAndEndsTheIntercom()
        Dim r As frmStudRecControls = OpenRecorder(False)
        Calls()
        Run(r, "ucBtnIntercom_Click", r.ucBtnIntercom, EventArgs.Empty)
        Assert.True(UI.bIntercomConnected)
        Assert.Contains("smStartIntercom(0)", Calls())
        Run(r, "ucBtnStartAutomon_Click", r.ucBtnStartAutomon, EventArgs.Empty)
        Assert.True(UI.bAutomonitorStarted)
        Assert.False(UI.bIntercomConnected)
        Assert.Contains("smStartMonitor(0, 0)", Calls())
        Run(r, "timerAutoMonitor_Tick", Nothing, EventArgs.Empty)
        Assert.Equal(1, r.TargetID)
        Assert.Contains("smStartMonitor(0, 1)", Calls())
        ' Seats without a connection are passed over, round to the first seat again.
        Dim s2 As clsStudent = GROUP.cGroupMembers("2")
        Try
            s2.bConnected = False
            Run(r, "timerAutoMonitor_Tick", Nothing, EventArgs.Empty)
            Assert.Equal(0, r.TargetID)
        Finally
            s2.bConnected = True
        End Try
        Run(r, "ucBtnClose_Click", r.ucBtnClose, EventArgs.Empty)
        Assert.False(UI.bAutomonitorStarted)
    End Sub

    <Fact>
    Public Sub GradesAreSavedAsAReportWhenTheSessionEndsAndThenCleared()
        Dim t As frmTMethod = GradedSession()
        Dim st As clsStudent = GROUP.cGroupMembers("0")
        Assert.Equal(2, st(UI.GradeType))
        Assert.Equal("fluent", st.GradeComment)
        Dim sFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "h6grades_" & Guid.NewGuid().ToString("N") & ".txt")
        Assert.Contains("grading|save as|", ExitSession(t, 0, sFile))
        Dim sReport As String = IO.File.ReadAllText(sFile)
        Assert.Contains(st.sStudentName & vbTab & Grade().GradeLabel(2) & vbTab & "fluent", sReport)
        Assert.Equal(0, st(UI.GradeType))
        Assert.Null(st.GradeComment)
        Assert.False(UI.cSessions.Contains(CStr(t.SessionID)))
        IO.File.Delete(sFile)
    End Sub

    <Fact>
    Public Sub CancelKeepsTheSessionAndItsGradesDiscardClearsThemUnsaved()
        Dim t As frmTMethod = GradedSession()
        Dim st As clsStudent = GROUP.cGroupMembers("0")
        Assert.Equal("grading|", ExitSession(t, 2, ""))
        Assert.True(UI.cSessions.Contains(CStr(t.SessionID)))
        Assert.Equal(2, st(UI.GradeType))
        Assert.Equal("grading|", ExitSession(t, 1, ""))
        Assert.False(UI.cSessions.Contains(CStr(t.SessionID)))
        Assert.Equal(0, st(UI.GradeType))
        Assert.Null(st.GradeComment)
    End Sub

End Class
