' Drives the classroom window by calling its handlers by name through MethodTests.Run, then checks
' the window's state, the values stored in the settings file and the calls logged by
' MethodTests.Calls. Dialogs that open while a handler runs are answered from a 50 ms timer in
' Opening, so the handler can wait on its dialog while the timer presses that dialog's buttons.
' Many tests change shared state, such as settings, UI flags, error state or PATH. Most put it
' back in a Finally block or at their end, so later tests on the same window start from where they
' did.
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The main window's own jobs on the classroom window that MainWindowTests starts (behind the
''' licence): its menu's configuration items, moving and minimising it, the shut-down window up to
''' the program's end, the hardware's posted messages and the demo keys over the classroom.
''' </summary>
Public Class MainMenuTests
    ''' <summary>
    ''' The one window that MethodTests starts, shared by every test here, so anything a test leaves
    ''' on it carries into the tests after it.
    ''' </summary>
    Private Shared ReadOnly Main As frmDigiLab = MethodTests.Main

    ''' <summary>
    ''' Forwards args as the handler's own parameters and hands back whatever the invoked member
    ''' returns.
    ''' </summary>
    Private Shared Function Run(ByVal o As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return MethodTests.Run(o, name, args)
    End Function

    ' Runs the action while act answers the first window of type T that opens, once its Load is over.
    Private Shared Sub Opening(Of T As Form)(ByVal act As Action(Of T), ByVal action As Action)
        ' Set from the timer's Tick, which runs while the action's dialog pumps messages, and read
        ' once the action has returned.
        Dim done As Boolean
        Using tm As New Timer With {.Interval = 50}
            AddHandler tm.Tick, Sub()
                                    ' After the first answer, and during any Load in progress, a
                                    ' tick does nothing, so act runs at most once and only on a
                                    ' form whose Load is over.
                                    If done Or InALoad() Then Exit Sub
                                    Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                    If f Is Nothing Then Exit Sub
                                    done = True
                                    act(f)
                                End Sub
            tm.Start()
            action()
        End Using
        ' If no visible T opened while the action ran, the test fails here, naming the type.
        Assert.True(done, GetType(T).Name & " did not open")
    End Sub

    Private Shared Sub MenuItem(ByVal id As Integer)
        ' The menu handler gets the item's caption in the current language, as TRANSLATION gives
        ' it for id, the way a real click on that row would pass it.
        Run(Main, "fMenu_MenuClick", 1, TRANSLATION.text(id, ""), "")
    End Sub

    Private Shared Function Setting(ByVal key As String) As Integer
        Dim v As Integer = -1
        GetIntegerValueFromIniFile("Lab\Lab100\Settings", key, v, True)
        Return v
    End Function

    <Fact>
    Public Sub PropertiesFromTheMenuHandBackgroundCollectionToTheOpenSessions()
        MethodTests.Method("11001")
        Dim ses As clsSession = UI.ActiveSession
        ' Cleared first, so the assert below can pass only if OK copied the setting into the
        ' already open session.
        ses.bEnableBackgroundCollection = False
        ' turned on in My settings meanwhile; the Properties OK reads the settings again
        SetValueToIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_ENABLE_BC, 1, False)
        Try
            Opening(Of frmProperties)(Sub(p) Press(p.ucBtnOK), Sub() MenuItem(10502))
            Assert.True(ses.bEnableBackgroundCollection)
        Finally
            ' Restored even when the assert fails, so later tests see background collection off in
            ' the settings again.
            SetValueToIniFile(REGKEY_THISAPPLICATIONSETTINGS, REGVAL_ENABLE_BC, 0, False)
            GetRegistryEntries()
        End Try
    End Sub

    <Fact>
    Public Sub ResetWindowPositionsFromTheMenuZeroesTheStoredPlaces()
        ' Non-zero places stored first, so zeroes read after the menu item can only come from the
        ' reset.
        SetValueToIniFile("Lab\Lab100\Settings", "MonitorWindowX", 77, True)
        SetValueToIniFile("Lab\Lab100\Settings", "QuizGraphWindowY", 88, True)
        StudentFilesTests.MainMenu(11121)
        Assert.Equal({0, 0}, {Setting("MonitorWindowX"), Setting("QuizGraphWindowY")})
    End Sub

    <Fact>
    Public Sub SystemUsageFromTheMenuShowsTheUnitsHoursThenReadsTheTimers()
        ' Set directly on the media unit's state, so "12/3" in the dialog shows it displays these
        ' fields.
        MSU.lPowerOnTime = 12 : MSU.lEliceConnectedTime = 3
        Dim hours As String = Nothing, whileOpen As String = Nothing
        ' The call log so far is read and dropped, as before each checked part in these tests, so
        ' later reads hold only what follows.
        MethodTests.Calls()
        Opening(Of frmSystemUsage)(Sub(f)
                                       hours = f.lblMSUPowerOnValue.Text & "/" & f.lblEliceConnectedValue.Text
                                       whileOpen = MethodTests.Calls()
                                       Press(f.ucPicBtnOK)
                                   End Sub, Sub() StudentFilesTests.MainMenu(10739))
        Assert.Equal("12/3", hours)
        ' While the dialog shows the hours no timer request is sent; the request comes only after
        ' OK closes it.
        Assert.DoesNotContain("smMSUTimers", whileOpen)
        Assert.Contains("smMSUTimers()", MethodTests.Calls())
    End Sub

    <Fact>
    Public Sub PodcastAndClassroomManagementOpenOnceFromTheMenuAndCloseOnTheirButton()
        UI.sPodcastServerAddress = "127.0.0.1" : UI.sPodcastServerPort = "1"
        ' Each item is chosen twice; Single below then proves the second choice did not open a
        ' second window.
        MenuItem(11352) : MenuItem(11352)
        MenuItem(11212) : MenuItem(11212)
        Dim pc As frmPcStudentControl = Application.OpenForms.OfType(Of frmPcStudentControl)().Single()
        Dim rss As frmRSSFeedManager = Application.OpenForms.OfType(Of frmRSSFeedManager)().Single()
        Press(pc.ucPicBtnClose)
        Press(rss.ucPicBtnClose)
        Assert.False(Application.OpenForms.OfType(Of frmPcStudentControl)().Any() Or Application.OpenForms.OfType(Of frmRSSFeedManager)().Any())
        ' Closing on the button must also clear both visible flags, not only remove the forms.
        Assert.False(UI.bPCStudentControlWindowVisible Or UI.bRSSFeedManagerWindowVisible)
        UI.sPodcastServerAddress = "" : UI.sPodcastServerPort = ""
    End Sub

    <Fact>
    Public Sub MinimizeHidesTheSourceWindowAndRestoringShowsItAgain()
        Dim t As frmTMethod = MethodTests.Method("11001")
        ' the session's media player controls, as its file options button opens them
        Dim src As New frmSourceControls With {.id = t.SessionID}
        ' Added under the active tab's key, so minimising and restoring the main window reach this
        ' window.
        UI.cSourceControlWindows.Add(src, UI.sActiveTab)
        Try
            src.Show()
            Run(Main, "picMinimize_Click", Main.picMinimize, EventArgs.Empty)
            Assert.False(src.Visible)
            Assert.True(UI.bWindowMinimized)
            ' Xvfb has no window manager to minimise it: its two Resizes, going down and coming
            ' back from the task bar, as the window gets them
            Run(Main, "frmDigiLab_Resize", Main, EventArgs.Empty)
            Assert.False(src.Visible)
            ' The second Resize, coming back from the task bar, shows the window again.
            Run(Main, "frmDigiLab_Resize", Main, EventArgs.Empty)
            Assert.True(src.Visible)
        Finally
            ' Undoes the minimised state and the registration whether or not the asserts held, so
            ' the next test's window starts normal.
            Main.WindowState = FormWindowState.Normal
            UI.bWindowMinimized = False
            If UI.cSourceControlWindows.Contains(UI.sActiveTab) Then UI.cSourceControlWindows.Remove(UI.sActiveTab)
            src.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DraggingTheBorderMovesTheWindowAndItsSessionAndStoresThePlace()
        Dim t As frmTMethod = MethodTests.Method("11001")
        Dim start As Drawing.Point = Main.Location, tStart As Drawing.Point = t.Location
        ' Pressed at (2, 5) and moved to (12, 35): an offset of 10 across and 30 down, which is
        ' what the asserts below expect of both windows.
        Run(Main, "imgBorderLeft_MouseDown", Main.imgBorderLeft, New MouseEventArgs(MouseButtons.Left, 1, 2, 5, 0))
        Run(Main, "imgBorderLeft_MouseMove", Main.imgBorderLeft, New MouseEventArgs(MouseButtons.Left, 0, 12, 35, 0))
        Run(Main, "imgBorderLeft_MouseUp", Main.imgBorderLeft, New MouseEventArgs(MouseButtons.Left, 1, 12, 35, 0))
        ' once released, a move over the border moves nothing
        Run(Main, "imgBorderLeft_MouseMove", Main.imgBorderLeft, New MouseEventArgs(MouseButtons.Left, 0, 50, 50, 0))
        Assert.Equal(New Drawing.Point(start.X + 10, start.Y + 30), Main.Location)
        Assert.Equal(New Drawing.Point(tStart.X + 10, tStart.Y + 30), t.Location)
        ' The stored MainWindowX and MainWindowY must equal the window's new left and top.
        Assert.Equal({Main.Left, Main.Top}, {Setting("MainWindowX"), Setting("MainWindowY")})
        ' The main window and session window are moved back for the tests that follow.
        Main.Location = start : t.Location = tStart
    End Sub

    <Fact>
    Public Sub CloseAsksAndCancelKeepsTheClassroom()
        Dim seen As String = Nothing
        Opening(Of frmShutDownMessage)(Sub(d)
                                           seen = d.lblTitle.Text
                                           Run(d, "ucPicBtnCancel_Click", Nothing, EventArgs.Empty)
                                       End Sub,
                                       Sub() Run(Main, "picClose_Click", Main.picClose, EventArgs.Empty))
        ' The shut-down window's title, read before Cancel closes it.
        Assert.Equal("Lab 100", seen)
        Assert.False(Application.OpenForms.OfType(Of frmShutDownMessage)().Any())
        Assert.True(Main.Visible)
    End Sub

    <Fact>
    Public Sub TheWatchdogPingsTheUnitsAndLogsASecondMissedAnswer()
        ' Runs the port check timer's handler directly, one tick per call.
        Dim tick As Action = Sub() Run(Main, "timerPortCheck_Tick", Main.timerPortCheck, EventArgs.Empty)
        ' the units' answer to the last ping
        Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32822, IntPtr.Zero, IntPtr.Zero))
        MethodTests.Calls()
        tick()
        Assert.Contains("smGetUAPList()", MethodTests.Calls())
        Dim log As String = IO.Path.Combine(APPLOG.FilePath, clsDayLog.GenerateLogFileName(APPLOG.NameBody))
        Dim Misses = Function(f As String) Text.RegularExpressions.Regex.Matches(IO.File.ReadAllText(f), "CU response time >").Count
        ' Counted before, so earlier lines in the day's log do not matter: after the answer the
        ' first tick pings, the second finds no answer and logs nothing, the third logs one miss.
        Dim before As Integer = Misses(log)
        tick()
        Assert.Equal(before, Misses(log))
        tick()
        Assert.Equal(before + 1, Misses(log))
        ' and pings again
        tick()
        Assert.Contains("smGetUAPList()", MethodTests.Calls())
    End Sub

    <Fact>
    Public Sub ExitModeChosenOnOkDecidesWhetherTheUnitsArePoweredOff()
        Dim mode As Integer = UI.lOperMode
        UI.lOperMode = 2
        Try
            ' The window preselects what was chosen last time; OK stores the choice.
            SetValueToIniFile("Lab\Lab100\Settings", "ExitMode", "UAPsON", True)
            Using d As New frmShutDownMessage
                d.Show()
                Assert.True(d.optUAPPower(1).Checked)
                Run(d, "ucPicBtnOK_Click", Nothing, EventArgs.Empty)
                MethodTests.Calls()
                Assert.True(d.UAPsPowerOnOff())
                Assert.Contains("smSetAllStudentAudioSource(-1)", MethodTests.Calls())
                ' Off, with a self-access seat in the class: asked first, then stored.
                d.optUAPPower(0).Checked = True
                ' Answering gives back the text of the question the teacher was asked; it must
                ' contain translation 10865.
                Dim asked As String = MethodTests.Answering(Sub() Run(d, "ucPicBtnOK_Click", Nothing, EventArgs.Empty))
                Assert.Contains(TRANSLATION.text(10865, ""), asked)
                Assert.False(d.UAPsPowerOnOff())
                Assert.Contains("smPowerOff()", MethodTests.Calls())
            End Using
        Finally
            UI.lOperMode = mode
        End Try
    End Sub

    <Fact>
    Public Sub AMediaUnitErrorIsShownAndTheClassroomCarriesOn()
        ' Message 32815 carries the error code &H2001 in wParam; the shown text must contain its
        ' hex digits "2001" and the unit "msu:1", and afterwards lLastErrorType must be 0.
        Dim seen As String = MethodTests.Answering(Sub() Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32815, New IntPtr(&H2001), IntPtr.Zero)))
        Assert.Contains("2001", seen)
        Assert.Contains("msu:1", seen)
        Assert.Equal(0, UI.lLastErrorType)
    End Sub

    <Fact>
    Public Sub ShiftF5FakesTheClickedStudentsCallAndShiftF12ShowsTheEventViewer()
        Dim st As clsStudent = GROUP.cGroupMembers("0")
        Dim login As Boolean = UI.bStudentLogin
        UI.bStudentLogin = False
        st.bTeacherCall = False
        UI.lLastClickedStudent = 0
        ' the pointer over the classroom, where the window hands the keys on
        Cursor.Position = Main.PointToScreen(New Drawing.Point(Main.picClassroom.Left + 20, Main.picClassroom.Top + 20))
        Run(Main, "frmDigiLab_KeyDown", Main, New KeyEventArgs(Keys.F5 Or Keys.Shift))
        ' The faked call may reach the student only after the key handler returns, so messages are
        ' pumped for up to five seconds until it does.
        Dim until As Date = Now.AddSeconds(5)
        While Not st.bTeacherCall And Now < until
            Application.DoEvents()
        End While
        Assert.True(st.bTeacherCall)
        Run(Main, "frmDigiLab_KeyDown", Main, New KeyEventArgs(Keys.F12 Or Keys.Shift))
        Assert.True(Main.txtEventViewer.Visible)
        ' the units' answer to the watchdog's ping, and its next ping
        Run(Main, "WndProc", Message.Create(IntPtr.Zero, 32822, IntPtr.Zero, IntPtr.Zero))
        Run(Main, "timerPortCheck_Tick", Main.timerPortCheck, EventArgs.Empty)
        Assert.Contains("CU PING OK: ", Main.txtEventViewer.Text)
        Assert.Contains("CU PING STARTED: ", Main.txtEventViewer.Text)
        Run(Main, "frmDigiLab_KeyDown", Main, New KeyEventArgs(Keys.F12 Or Keys.Shift))
        Assert.False(Main.txtEventViewer.Visible)
        ' The student's call and the login flag are put back for later tests.
        st.bTeacherCall = False
        UI.bStudentLogin = login
    End Sub

    <Fact>
    Public Sub WebHelpFromTheHelpMenuGoesToTheDesktopsOpener()
        Dim dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "Opener_" & Guid.NewGuid().ToString("N"))).FullName
        ' an xdg-open that writes down what it is asked to open
        IO.File.WriteAllText(dir & "/xdg-open", "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > """ & dir & "/opened""" & vbLf)
        ' Made runnable, then PATH puts its folder first, so this script is found before any
        ' system xdg-open.
        Diagnostics.Process.Start("chmod", "+x " & dir & "/xdg-open").WaitForExit()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        UI.sHelpPath = "http://help.example/lab-100/"
        Try
            Environment.SetEnvironmentVariable("PATH", dir & ":" & path)
            ' An empty answer means no message box came up while the help item ran.
            Assert.Equal("", MethodTests.Answering(Sub() Run(Main, "fHelpMenu_MenuClick", 1, TRANSLATION.text(11245, ""), "")))
            ' The opener runs as a separate process, so the file it writes is polled for until it
            ' holds the help address.
            Assert.True(WaitFor(Function() IO.File.Exists(dir & "/opened") AndAlso IO.File.ReadAllText(dir & "/opened") = UI.sHelpPath))
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
            ' PATH and the script's folder are removed even if the asserts fail.
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub TheLowerHalfOfAMenuRowHighlightsThatRow()
        nMaxMSU = 1
        Run(Main, "imgMainMenuPic_MouseDown", Main.imgMainMenuPic, MethodTests.Down())
        Dim m As frmMenu = Main.fMenu
        Try
            ' the pointer 2 pixels above the first row's lower edge (the rows start 8 pixels down)
            Run(m, "frmMenu_MouseMove", m, New MouseEventArgs(MouseButtons.None, 0, 150, 8 + m.imgTxMenuHilit.Height - 2, 0))
            ' The highlight bar must sit at row 1's top, the row whose lower half holds the
            ' pointer.
            Assert.Equal(m.lblMenuItem(1).Top, m.imgMenuItemBack.Top)
        Finally
            ' Deactivate's handler is run directly, so the menu is dealt with whether or not the
            ' assert held.
            m.frmMenu_Deactivate(Nothing, EventArgs.Empty)
        End Try
    End Sub

    <Fact>
    Public Sub AMenuGivesTheKeyOfTheItemAtAPosition()
        Using m As New frmMenu
            m.AddMenuItem("Settings", "settingsKey")
            ' Items count from 1: the first added item is found at position 1.
            Assert.Equal("settingsKey", m.GetKey(1))
        End Using
    End Sub

End Class
