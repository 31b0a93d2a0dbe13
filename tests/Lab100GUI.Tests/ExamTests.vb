Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The exams with the AP panel (AP exam, GEPT, TEM4, TEM8) and the Q&amp;A timing record and
''' replay, on the session window that MethodTests opens: the teacher's clicks and the panels' key
''' entries as the program joins them.
''' </summary>
Public Class ExamTests : Implements IDisposable

    ' Each exam ends as the teacher ends it, with Exit Session: the next test opens a new session.
    ' Unsaved tracks open the collect window, which the teacher cancels.
    Public Sub Dispose() Implements IDisposable.Dispose
        Using tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub() CancelCollect()
            tm.Start()
            Call New MethodTests().Dispose()
        End Using
        UI.sStudentTracksFolder = ""
    End Sub

    Private Shared Sub CancelCollect()
        For Each c As frmCollect In Application.OpenForms.OfType(Of frmCollect)().Where(Function(f) f.Visible).ToList()
            If Not CBool(Field(c, "m_bImJustAFake")) Then Run(c, "ucBtnCancel_Click", Nothing, EventArgs.Empty)
        Next
    End Sub

    Private Shared ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "Lab100ExamTests_" & Guid.NewGuid().ToString("N"))

    Private Shared Function NewFolder(ByVal name As String) As String
        Return IO.Directory.CreateDirectory(IO.Path.Combine(Folder, name & Guid.NewGuid().ToString("N"))).FullName
    End Function

    Private Shared Function Run(ByVal o As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return MethodTests.Run(o, name, args)
    End Function

    Private Shared Function Field(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o)
    End Function

    ' A click on an AP button; a dimmed one takes no clicks.
    Private Shared Sub Click(ByVal t As frmTMethod, ByVal pic As String)
        Dim c As Control = t.GetType().GetProperty(pic).GetValue(t)
        Assert.True(Val(c.Tag) <> 3, pic & " is dimmed")
        Run(t, pic & "_MouseDown", c, MethodTests.Down())
    End Sub

    ' Runs the action while each input box that it opens gets the next of the lines (two to a box
    ' with two lines) and OK, each folder selection the next line; the other modal messages are
    ' answered as MethodTests.Answering does. The session window's TEM4/TEM8 waits are run to their
    ' last second. Returns the messages' texts (unwrapped, as Answering gives them) and the waits'
    ' lengths.
    Private Shared Function Typing(ByVal lines() As String, ByVal action As Action) As String
        Dim seen As New Text.StringBuilder, n As Integer
        Dim t As New Timer With {.Interval = 30}
        AddHandler t.Tick, Sub()
                               If InALoad() Then Exit Sub
                               Dim w As frmTMethod = UI.ActiveMethodForm
                               If w IsNot Nothing AndAlso w.timerTEM4.Enabled AndAlso Field(w, "m_lTEM4Duration") < Field(w, "m_lTEM4TimerSec") - 1 Then
                                   seen.Append("wait" & Field(w, "m_lTEM4TimerSec") & "|")
                                   w.GetType().GetField("m_lTEM4Duration", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(w, Field(w, "m_lTEM4TimerSec") - 1)
                               End If
                               If w IsNot Nothing AndAlso w.timerTEM8.Enabled AndAlso Field(w, "m_lTEM8Duration") > 1 Then
                                   seen.Append("wait" & Field(w, "m_lTEM8TimerSec") & "|")
                                   w.GetType().GetField("m_lTEM8Duration", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(w, 1)
                               End If
                               For Each f As Form In Application.OpenForms
                                   If Not f.Modal OrElse Not f.Visible Then Continue For
                                   If TypeOf f Is frmInputBox Then
                                       Dim b As frmInputBox = f
                                       b.txtInput.Text = lines(n) : n += 1
                                       If b.lNumberOfInputLines = 2 Then b.txtInput2.Text = lines(n) : n += 1
                                       seen.Append("input|")
                                   ElseIf TypeOf f Is frmFolderSelection Then
                                       CType(f, frmFolderSelection).trvFolders.SelectNodeByPath(lines(n)) : n += 1
                                       seen.Append("folder|")
                                   ElseIf TypeOf f Is frmSimpleMessage Then
                                       Dim m As frmSimpleMessage = f
                                       seen.Append(m.lblMessageText.Text.Replace(vbCrLf, "") & "|")
                                   Else
                                       seen.Append(f.Name & "|")
                                   End If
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

    ' The first argument of each call of the name in the sysman calls.
    Private Shared Function Args(ByVal calls As String, ByVal name As String) As String
        Return String.Join(",", Text.RegularExpressions.Regex.Matches(calls, name & "\(\d+, (\d+)").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value))
    End Function

    <Fact>
    Public Sub ApExamTakesItsCodeAndTheStudentsIdsAndRunsTheExam()
        Dim t As frmTMethod = MethodTests.Method("11000")
        Dim a As clsStudent = GROUP.cGroupMembers("0"), b As clsStudent = GROUP.cGroupMembers("1")
        Assert.EndsWith("input|", Typing({"o"}, Sub() MethodTests.ChooseActivity(t, METHOD_NAME_AP_EXAM)))
        Assert.Equal(2010, UI.ActiveSession.ActivityType)
        Assert.True(t.picAP.Visible)
        ' On: the panels take 8-digit IDs.
        UI.lOperMode = 2
        Click(t, "picAPOnOff")
        Assert.Contains("smSetUAPEntryCount(" & t.SessionID & ", 8)", MethodTests.Calls())
        Assert.Equal(8, UI.ActiveSession.ActivityState)
        ' Off needs an ID from every student, and no two alike.
        MethodTests.KeyEntry(a, 20231234)
        Assert.Contains(TRANSLATION.text(10812, ""), Typing({}, Sub() Click(t, "picAPOnOff")))
        MethodTests.KeyEntry(b, 20231234)
        ' The list's row of each: the ID as the seat shows it (cut to its label's width), the name.
        Assert.Contains(Main.lblStudentPair(b.lStudentID).Text & Space(10) & b.sStudentName, Typing({}, Sub() Click(t, "picAPOnOff")))
        Assert.Equal(8, UI.ActiveSession.ActivityState)
        MethodTests.KeyEntry(b, 20235678)
        Assert.Equal("", Typing({}, Sub() Click(t, "picAPOnOff")))
        Assert.Equal(9, UI.ActiveSession.ActivityState)
        ' The exam code's letter follows each ID.
        Assert.Equal({"20231234_O", "20235678_O"}, {a.sEnteredID, b.sEnteredID})
        ' Sample records the master track alone; record, replay, then start and stop.
        Click(t, "picAPSample")
        Assert.Contains("sm_Set_Record_Options(" & t.SessionID & ", 1, 0, 0)", MethodTests.Calls())
        Dim states As New List(Of Integer) From {UI.ActiveSession.ActivityState}
        Click(t, "picAPSample")
        For Each pic As String In {"picAPRecord", "picAPRecord", "picAPReplay", "picAPReplay", "picAPStart", "picAPStop"}
            Click(t, pic)
            states.Add(UI.ActiveSession.ActivityState)
        Next
        Assert.Equal({1, 1, 2, 10, 11, 3, 2}, states)
    End Sub

    <Fact>
    Public Sub GeptTakesTheBatchCodeAndCollectsIntoAFolderOfCodeAndSession()
        Dim t As frmTMethod = MethodTests.Method("11000")
        Dim root As String = NewFolder("gept")
        SetValueToIniFile("Lab\Lab100\Settings", "GeptLastID", "", True)
        Assert.EndsWith("input|folder|", Typing({"GP202301", root}, Sub() MethodTests.ChooseActivity(t, "11017")))
        Assert.Equal(2020, UI.ActiveSession.ActivityType)
        Assert.Equal("GP202301-01", t.lblGEPTBatchCode.Text)
        Assert.True(IO.Directory.Exists(IO.Path.Combine(root, "GP202301-01")))
        Assert.Equal({"001", "002"}, {Main.lblStudentName(0).Text, Main.lblStudentName(1).Text})
        Assert.Equal(9, UI.ActiveSession.ActivityState)
        ' Sample talks to the students through the session call.
        Click(t, "picAPSample")
        Assert.Contains("smSetSessionCall(" & t.SessionID & ", 1)", MethodTests.Calls())
        Click(t, "picAPSample")
        Assert.Contains("smSetSessionCall(" & t.SessionID & ", 0)", MethodTests.Calls())
    End Sub

    <Fact>
    Public Sub GeptNumbersTheSessionsOfACodeFor48HoursAndWrapsAfter99()
        Dim t As frmTMethod = MethodTests.Method("11000")
        UI.sStudentTracksFolder = NewFolder("gepttracks")
        Dim numbered = Function(code As String, lastId As String, lastNum As Integer, hoursAgo As Integer) As String
                           SetValueToIniFile("Lab\Lab100\Settings", "GeptLastID", lastId, True)
                           SetValueToIniFile("Lab\Lab100\Settings", "GeptLastSessionID", lastNum, True)
                           SetValueToIniFile("Lab\Lab100\Settings", "GeptLastDateTime", DateTime_Convert_Date_To_String(Now.AddHours(-hoursAgo)), True)
                           MethodTests.Answering(Sub() MethodTests.ChooseActivity(t, "11000"))
                           Typing({code}, Sub() MethodTests.ChooseActivity(t, "11017"))
                           Return t.lblGEPTBatchCode.Text
                       End Function
        Assert.Equal("GP202301-08", numbered("GP202301", "GP202301", 7, 47))
        Assert.Equal("GP202301-01", numbered("GP202301", "GP202301", 99, 1))
        Assert.Equal("GP202301-01", numbered("GP202301", "GP202301", 7, 48))
        Assert.Equal("GP202302-01", numbered("GP202302", "GP202301", 7, 1))
        ' A run continued: the next number, in the tracks folder without a dialog.
        Assert.Equal("GP202302-02", numbered("GP202302", "GP202302", 1, 0))
        Assert.Equal(UI.sStudentTracksFolder & "\GP202302-02", m_sGEPTSaveFolder)
    End Sub

    <Fact>
    Public Sub Tem4RunsItsSectionsOnTheirLinesAndStudentTimersToTheCollection()
        Dim t As frmTMethod = MethodTests.Method("11018")
        Dim a As clsStudent = GROUP.cGroupMembers("0"), b As clsStudent = GROUP.cGroupMembers("1")
        Assert.Equal(2021, UI.ActiveSession.ActivityType)
        UI.lOperMode = 2
        Click(t, "picAPOnOff")
        MethodTests.KeyEntry(a, 20231234)
        MethodTests.KeyEntry(b, 20235678)
        Click(t, "picAPOnOff")
        Assert.Equal(9, UI.ActiveSession.ActivityState)
        For Each pic As String In {"picAPSample", "picAPSample", "picAPRecord", "picAPRecord", "picAPReplay", "picAPReplay"}
            Click(t, pic)
        Next
        MethodTests.Calls()
        ' Sections 1 to 10: the teacher's line (1) or the program's (5); the students' sections
        ' and the preparations after 4, 7 and 9 wait 180 s, the last one 240 s; before section 10
        ' the students are grouped again.
        Dim lines As New List(Of String), waits As String = ""
        For section As Integer = 1 To 10
            Assert.Equal(section, Field(t, "m_lTEM4Section"))
            If section = 10 Then Run(t, "ucBtnFixedAP_Click", t.ucBtnFixedAP, EventArgs.Empty)
            waits &= Typing({}, Sub() Click(t, "picAPStart"))
            lines.Add(Args(MethodTests.Calls(), "sm_Set_SessionAudioSource").Split(","c)(0))
            If Val(t.picAPStop.Tag) <> 3 AndAlso section < 10 Then waits &= Typing({}, Sub() Click(t, "picAPStop"))
        Next
        Assert.Equal({"1", "1", "5", "5", "5", "1", "5", "5", "1", "5"}, lines)
        Assert.Equal("wait180|wait180|wait180|wait180|wait180|wait240|", waits)
        Assert.Equal(11, Field(t, "m_lTEM4Section"))
        Assert.Equal(4, UI.ActiveSession.ActivityState)
        Assert.Equal(0, Val(t.picAPCollect.Tag))
        Assert.Contains("smGroupSessionMembers(" & t.SessionID & ")", Sysman())
    End Sub

    <Fact>
    Public Sub Tem8TakesIdsGendersAndSchoolThenRecordsItsSectionsIntoTheExamsDatabase()
        Dim t As frmTMethod = MethodTests.Method("11000")
        Dim a As clsStudent = GROUP.cGroupMembers("0"), b As clsStudent = GROUP.cGroupMembers("1")
        UI.sStudentTracksFolder = NewFolder("tem8")
        ' The classroom has a students' source; TEM8 comes from the default session's load.
        If Not UI.cProgramSources.Contains("ProgramSource_STUDENT") Then UI.cProgramSources.Add(New clsProgramSource With {.sName = "Students", .sConfigName = "ProgramSource_STUDENT", .lType = ProgramSourceTypeConstants.QUAD_STUDENT, .LineID = -1}, "ProgramSource_STUDENT")
        MethodTests.Answering(Sub() t.SetActivityType(TRANSLATION.text(11019, ""), "11019"))
        Assert.Equal(2022, UI.ActiveSession.ActivityType)
        UI.lOperMode = 2
        a.sEnteredGenderID = "" : b.sEnteredGenderID = ""
        ' Section 1: IDs; section 2: genders (a key below 10), until every student has one.
        Click(t, "picAPOnOff")
        MethodTests.KeyEntry(a, 20231234)
        MethodTests.KeyEntry(b, 20235678)
        Click(t, "picAPOnOff")
        Click(t, "picAPOnOff")
        Assert.Contains("smSetUAPEntryCount(" & t.SessionID & ", 1)", MethodTests.Calls())
        MethodTests.KeyEntry(a, 1)
        Assert.Contains(TRANSLATION.text(11313, ""), Typing({}, Sub() Click(t, "picAPOnOff")))
        Click(t, "picAPOnOff")
        MethodTests.KeyEntry(b, 2)
        ' Then the school's name and the exam's number.
        Assert.Equal("input|", Typing({"Uni", "3"}, Sub() Click(t, "picAPOnOff")))
        Assert.Equal({"20231234", "1", "20235678", "2"}, {a.sEnteredID, a.sEnteredGenderID, b.sEnteredID, b.sEnteredGenderID})
        Assert.Equal({"Uni", "3"}, {Field(t, "TEM8_UNINAME"), Field(t, "TEM8_EXAMNUM")})
        For Each pic As String In {"picAPSample", "picAPSample", "picAPRecord", "picAPRecord", "picAPReplay", "picAPReplay"}
            Click(t, pic)
        Next
        MethodTests.Calls()
        ' Sections 4 and 6 listen; 5, 7 and 8 record the students, 8 with its 180 s and 240 s.
        Dim options As New List(Of String), waits As String = ""
        For section As Integer = 4 To 8
            Assert.Equal(section, Field(t, "m_lTEM8Section"))
            waits &= Typing({}, Sub() Click(t, "picAPStart"))
            options.Add(Text.RegularExpressions.Regex.Match(MethodTests.Calls(), "sm_Set_Record_Options\(\d+, (\d+, \d+)").Groups(1).Value)
            If section < 8 Then Click(t, "picAPStop")
        Next
        Assert.Equal({"0, 0", "0, 1", "", "0, 1", "0, 1"}, options)
        Assert.Equal("wait180|wait240|", waits)
        ' Collect ends the exam: its database in the tracks folder under the school and number.
        MethodTests.Answering(Sub() Click(t, "picAPCollect"))
        Assert.True(IO.File.Exists(IO.Path.Combine(UI.sStudentTracksFolder, "Uni Exam 3", "Oraltest.mdb")))
        CancelCollect()
    End Sub

    ' Runs the action while Mono's file dialog gets the path.
    Private Shared Sub WithFile(ByVal path As String, ByVal action As Action)
        Using tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    For Each f As Form In Application.OpenForms
                                        If f.GetType().Name = "DialogForm" AndAlso f.Visible Then AnswerFileDialog(f, path) : Exit For
                                    Next
                                End Sub
            tm.Start()
            action()
        End Using
    End Sub

    <Fact>
    Public Sub QandARecordsQuestionAndAnswerTimesAndReplaysAFileOfThem()
        Dim t As frmTMethod = MethodTests.Method("11015")
        Assert.Equal(2018, UI.ActiveSession.ActivityType)
        ' Start: the question runs; Pause: the students answer; Start: the next question.
        Dim press = Sub(pic As String) MethodTests.Answering(Sub() Run(t, pic & "_MouseDown", CallByName(t, pic, CallType.Get), MethodTests.Down()))
        press("picStart") : Threading.Thread.Sleep(300)
        press("picPause") : Threading.Thread.Sleep(200)
        press("picStart") : Threading.Thread.Sleep(300)
        press("picPause")
        press("picEnd")
        CancelCollect()
        Dim file As String = IO.Path.Combine(NewFolder("qa"), "lesson.qaa")
        WithFile(file, Sub() Run(t, "ucBtnSaveQA_Click", t.ucBtnSaveQA, EventArgs.Empty))
        Dim saved() As String = ReadStringFromFile(file).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, saved.Length)
        Assert.InRange(CInt(saved(0).Split(","c)(0)), 300, 1000)
        Assert.InRange(CInt(saved(0).Split(","c)(1)), 200, 1000)
        ' Replay: a file of two short pairs steps Start, Pause, Start, Pause, End by itself.
        WriteStringToFile(file, "100,150" & vbCrLf & "200,50" & vbCrLf)
        WithFile(file, Sub() Run(t, "ucBtnOpenQA_Click", t.ucBtnOpenQA, EventArgs.Empty))
        Assert.True(t.ucBtnStartAutoQA.Enabled)
        MethodTests.Calls()
        Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        MethodTests.Answering(Sub() Run(t, "ucBtnStartAutoQA_Click", t.ucBtnStartAutoQA, EventArgs.Empty))
        Assert.InRange(sw.ElapsedMilliseconds, 500 + 100 + 150 + 200 + 50, 20000)
        Assert.Equal("1,26,6,3,26,6,4", Args(MethodTests.Calls(), "smSetSessionState"))
        CancelCollect()
    End Sub

    <Fact>
    Public Sub QandAAsTheDefaultSessionComesBackAsQandA()
        ' The default session is kept in the teacher's own settings, here in a folder of this test.
        Dim home As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", NewFolder("home"))
        Try
            Dim t As frmTMethod = MethodTests.Method("11015")
            Dim members = Function() String.Join(",", GROUP.cGroupMembers.Cast(Of clsStudent)().Where(Function(s) s.lSessionID = UI.ActiveSession.lSessionID).Select(Function(s) s.lStudentID))
            Dim saved As String = members()
            Main.SaveDefaultSession()
            MethodTests.Answering(Sub() Run(t, "ucBtnExitSession_Click", t.ucBtnExitSession, EventArgs.Empty))
            ' Once the units have answered, the program opens it again with its students.
            MethodTests.Session = Nothing
            MethodTests.Answering(Sub() Run(Main, "timerCUAnswerDelay_Tick", Main, EventArgs.Empty))
            MethodTests.Session = UI.ActiveMethodForm
            Assert.Equal(2018, UI.ActiveSession.ActivityType)
            Assert.Equal(saved, members())
        Finally
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", home)
        End Try
    End Sub

    <Fact>
    Public Sub ADefaultSessionSavedWithoutStudentsOpensAndLeavesTheClassroomUsable()
        ' What is stored when the program ends with no session open: the lone delimiter.
        Dim home As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", NewFolder("home"))
        Try
            Dim t As frmTMethod = MethodTests.Method("11015")
            MethodTests.Answering(Sub() Run(t, "ucBtnExitSession_Click", t.ucBtnExitSession, EventArgs.Empty))
            MethodTests.Session = Nothing
            Main.SaveDefaultSession()
            MethodTests.Answering(Sub() Run(Main, "timerCUAnswerDelay_Tick", Main, EventArgs.Empty))
            MethodTests.Session = UI.ActiveMethodForm
            Assert.True(Main.Enabled)
        Finally
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", home)
        End Try
    End Sub

    Private Shared ReadOnly Property Main As frmDigiLab
        Get
            Return MethodTests.Main
        End Get
    End Property

    Private Shared Function Sysman() As String
        Return MethodTests.Sysman()
    End Function

End Class
