' Tests that drive the Config program's own handlers and modules the way its windows would,
' through reflection into private members. Each test runs on a fresh instance of the class, whose
' constructor resets the shared globals and points the log and configuration file at a temporary
' folder. Run invokes a named method and Post feeds a window message straight into the main
' window's WndProc. FindWorkstations uses Post to make panels appear. AnswerMessageBox runs an
' action while a timer closes any message box it opens and captures the box's text. Tests that
' save then read the file back through the program's own loaders, so writing and reading are
' checked together.
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Config's jobs through its own code, as its buttons and windows call it (private handlers
''' included). They share the program's globals, so they run one after another in one class.
''' </summary>
Public Class ConfigJobsTests

    ''' <summary>
    ''' One folder per test run, named with a fresh GUID; every test instance writes under it.
    ''' </summary>
    Private Shared ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "ConfigTests_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The default form instance, not a new frmDigiLab, because the modules reach the main window
    ''' through that default instance.
    ''' </summary>
    Private ReadOnly Main As frmDigiLab

    ''' <summary>
    ''' The constructor runs once for each test, so every test starts with a new log, a new user
    ''' interface state, an empty group and new media units.
    ''' </summary>
    Public Sub New()
        ' CreateDirectory does nothing if the folder already exists, so repeating it for every
        ' test is harmless.
        IO.Directory.CreateDirectory(Folder)
        APPLOG = New clsDayLog
        APPLOG.FilePath = Folder
        ' A new file name per test keeps one test's saved configuration out of the next test's
        ' reads.
        CONFIG_FILE_FULL_PATHNAME = IO.Path.Combine(Folder, Guid.NewGuid().ToString("N") & ".ECF")
        UI = New clsUserInterface
        ' One video source under key "197", the number that the audio-source test gives its
        ' program source.
        UI.cVideoSources.Add(New clsVideoSource, "197")
        GROUP.ClearGroupMembers()
        MSU = New clsMSU : MSUNew = New clsMSU
        ' The default instance, which the modules use; xunit runs a test on one thread.
        Main = Global.Config.My.MyProject.Forms.frmDigiLab
    End Sub

    ''' <summary>
    ''' Finds an instance method by name whether it is public or private, and invokes it with args;
    ''' subs return Nothing, and a method with overloads or a wrong name fails here rather than in
    ''' the program.
    ''' </summary>
    Private Shared Function Run(ByVal o As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(o, args)
    End Function

    ' A message from the System Manager (or the demo mode's own) to the main window.
    Private Sub Post(ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
        ' The message goes straight into the window procedure and is handled before Post returns,
        ' unlike a posted message that would wait for the message loop.
        Run(Main, "WndProc", Message.Create(IntPtr.Zero, msg, New IntPtr(wParam), New IntPtr(lParam)))
    End Sub

    ' Answers the message box that the action (or a later callback on this thread) shows, and
    ' returns its text.
    Private Shared Function AnswerMessageBox(ByVal reply As DialogResult, ByVal action As Action) As String
        ' Stays Nothing until a tick finds a message box, which is how the wait below knows a box
        ' was answered.
        Dim sText As String = Nothing
        ' A Windows Forms timer ticks only while messages are pumped, either by the modal loop of
        ' the message box during action or by DoEvents afterwards.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToArray()
                                   ' The text is every string field of the box joined with spaces,
                                   ' so assertions use Contains rather than equality.
                                   sText = String.Join(" ", f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) fi.GetValue(f)))
                                   ' Setting DialogResult on a modal form closes it, which returns
                                   ' control to the code that showed the box.
                                   f.DialogResult = reply
                               Next f
                           End Sub
        t.Start()
        action()
        ' The wait stops after five seconds; if no box appears, the function returns Nothing and
        ' the caller's assertion fails.
        Dim until As Date = Date.Now.AddSeconds(5)
        While sText Is Nothing AndAlso Date.Now < until
            Application.DoEvents()
        End While
        ' Disposing the timer stops its ticks, so a later test's message box is not answered by
        ' this one.
        t.Dispose()
        Return sText
    End Function

    ''' <summary>
    ''' One panel-type message per port, with the port in wParam and 0 in lParam.
    ''' </summary>
    Private Sub FindWorkstations(ByVal ParamArray ports() As Integer)
        For Each p As Integer In ports
            Post(WM_SM_PANEL_TYPE, p, 0)
        Next p
    End Sub

    <Fact>
    Public Sub StartShowsTheRefusedLicenceCheck()
        ' A new form rather than Main, so the licence state of this test does not reach the
        ' default instance.
        Dim f As New frmDigiLab
        Pridelio.ActivationTool.ActivationToolForm.CreateActivationToolInstance(f, Nothing).Show()
        Application.DoEvents()
        ' With no activation data, the tool reports zero licences, and the base system is taken to
        ' be absent.
        Assert.Equal("Licenses count: 0", f.lblLicTitle.Text)
        Assert.False(BaseSystemExists)
    End Sub

    <Fact>
    Public Sub AddLicenseShowsTheRefusalWithItsErrorText()
        Dim f As New frmDigiLab
        ' The add-licence handler uses the private activationToolForm field, so the test sets that
        ' field before the click.
        f.GetType().GetField("activationToolForm", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, Pridelio.ActivationTool.ActivationToolForm.CreateActivationToolInstance(f, Nothing))
        Dim sText As String = AnswerMessageBox(DialogResult.OK, Sub() Run(f, "ucbtnAddLicense_Click", f.ucbtnAddLicense, EventArgs.Empty))
        Assert.Contains("Activating license failed!  Error code 500", sText)
        ' The box shows both the fixed message with the code and the program's text for error 500.
        Assert.Contains(GetErrorText(500), sText)
    End Sub

    <Fact>
    Public Sub FindWorkstationsInDemoModeAddsSixWorkstations()
        ' Demo mode posts the panels' messages to the main window itself (user32 stand-in).
        hWND_EVENT_RECEIVER = Main.Handle.ToInt32
        Run(Main, "FindWorkStations", True)
        ' DoEvents delivers the messages that demo mode posted, which add the six workstations.
        Application.DoEvents()
        Assert.Equal(6, GROUP.cGroupMembers.Count)
        Assert.Equal(0, UI.cPortNumbers("6").lPortType)
        Assert.Equal(6, Main.picStudent.Count)
    End Sub

    <Fact>
    Public Sub AlignLeftMovesTheSelectedIcons()
        FindWorkstations(1, 2)
        For Each s As clsStudent In GROUP.cGroupMembers
            ' State 6 marks the seats as selected, since the align menu moves only the selected
            ' icons.
            s.lStudentState = 6
        Next s
        ' The second icon is moved 40 pixels right, so equality afterwards shows that the align
        ' moved it back.
        Main.picStudent(1).Left = Main.picStudent(0).Left + 40
        Main.mnuAlign_Click(Main.mnuAlign(0), EventArgs.Empty)
        Assert.Equal(Main.picStudent(0).Left, Main.picStudent(1).Left)
    End Sub

    <Fact>
    Public Sub LineIdTypedOnAPanelMovesTheWorkstationAndDuplicatesAreFound()
        FindWorkstations(1, 2)
        ' Ports 1 and 2 are distinct, so the check starts False.
        Assert.False(Run(Main, "IsDuplicatePortNumbers"))
        ' Panel 1 asks to become the second position (lParam = student ID + 1).
        Post(WM_SM_NUMERIC_ENTRY, 1, 2)
        Assert.Equal(1, GROUP.cGroupMembers("1").PortID)
        Assert.True(Run(Main, "IsDuplicatePortNumbers"))
    End Sub

    <Fact>
    Public Sub AudioSourcesDialogShowsAndKeepsTheSources()
        ' An external source on port 3, with video source 197, the one the constructor added.
        Dim ps As New clsProgramSource With {.sConfigName = "EXTERNAL_1", .sAliasName = "Tape", .lType = ProgramSourceType.EXTERNAL_SOURCE, .PortID = 3, .lVideoSource = 197}
        UI.cNewProgramSources.Add(ps, ps.sConfigName)
        Dim f As New frmAudioSources
        Run(f, "frmAudioSources_Load", f, EventArgs.Empty)
        Assert.Equal("External Source", f.cboSourceType(0).Text)
        Assert.Equal("3", f.txtCurrentPort(0).Text)
        ' Only the alias is edited; the port must come back unchanged after OK.
        f.txtSourceNames(0).Text = "Radio"
        Run(f, "cmbOK_Click", f, EventArgs.Empty)
        Assert.Equal("Radio", UI.cNewProgramSources("EXTERNAL_1").sAliasName)
        Assert.Equal(3, UI.cNewProgramSources("EXTERNAL_1").PortID)
        Assert.True(UI.bProgramSourcesChanged)
    End Sub

    <Fact>
    Public Sub VideoSourcesDialogNamesTheSources()
        Dim f As New frmVideoSources
        Run(f, "frmVideoSources_Load", f, EventArgs.Empty)
        f.txtSourceNames(1).Text = "Camera"
        Run(f, "cmbOK_Click", f, EventArgs.Empty)
        ' Index 1 of the name boxes is expected to name the source numbered 193.
        Assert.Contains(UI.cVideoSources.Cast(Of clsVideoSource)(), Function(v) v.No = 193 AndAlso v.Name = "Camera")
    End Sub

    <Fact>
    Public Sub VideoConnectionsGiveEachWorkstationItsUnitAndSlot()
        FindWorkstations(1, 2)
        Dim f As New frmVideoConnections
        Run(f, "frmVideoConnections_Load", f, EventArgs.Empty)
        f.ChVD(1).CheckState = CheckState.Checked
        ' Text box 14 gets "2", the port of member "1", under the unit whose box 1 is checked.
        f.txtStudentId(12 + 2).Text = "2"
        Run(f, "cmbOK_Click", f, EventArgs.Empty)
        ' The expected connection ID is 4 * 1 + 2 + 1 = 7.
        Assert.Equal(4 * 1 + 2 + 1, GROUP.cGroupMembers("1").lVideoConnectionID)
    End Sub

    <Fact>
    Public Sub DefaultSettingsDialogSetsTheValuesAndRestartsTheRunningSystemOnANewMode()
        Dim hidden As Boolean(), f As New frmProperties
        ' The event's two flags are captured; the assertion expects the first False and the second
        ' True, meaning a restart.
        AddHandler f.PropertiesHide, Sub(c As Boolean, r As Boolean) hidden = {c, r}
        ' The restart branch is taken only while the system manager runs, so the test marks it
        ' started.
        UI.bSystemManagerStarted = True
        MSUNew.IpAddress = "127.0.0.1"
        Run(f, "frmProperties_Load", f, EventArgs.Empty)
        ' Index 1 of the mode list is the AALAB mode, as the assertion on the mode read back
        ' shows.
        f.cboMode.SelectedIndex = 1
        f.txtCom.Text = "3"
        f.txtClassroomName.Text = "Room 7"
        Run(f, "cmbOK_Click", f, EventArgs.Empty)
        Assert.Equal({False, True}, hidden)
        Assert.Equal(OPERMODE_AALAB, UI.lOperModeInConfigFile)
        Assert.Equal(3, UI.lComNumber)
        Assert.Equal("Room 7", CLASSROOMNAME)
    End Sub

    <Fact>
    Public Sub DefaultSettingsPutTheMediaUnitsPortRecordTimeAndClassroomWhereTheRestartSavesThem()
        Dim f As New frmProperties
        Run(f, "frmProperties_Load", f, EventArgs.Empty)
        f.txtCom.Text = "5"
        f.txtClassroomName.Text = "Room R"
        f.txtMsuIp(0).Text = "127.0.0.1"
        f.txtMsuPort(0).Text = "3334"
        f.txtMaxRecordTime.Text = "45"
        Run(f, "cmbOK_Click", f, EventArgs.Empty)
        ' The restart's save of the media units (fProp_PropertiesHide).
        SaveMSUPath(CONFIG_FILE_FULL_PATHNAME, True)
        Dim sEcf As String = IO.File.ReadAllText(CONFIG_FILE_FULL_PATHNAME)
        ' The port, record time and classroom name typed into the dialog all reach the file.
        Assert.Contains("Port=3334", sEcf)
        Assert.Contains("MaximumRecordTime=45", sEcf)
        Assert.Contains("ClassroomName=Room R", sEcf)
    End Sub

    <Fact>
    Public Sub SaveWritesTheConfigurationThatTheNextStartReads()
        FindWorkstations(1, 2)
        GROUP.cGroupMembers("1").bSelfAccess = True
        UI.lOperModeInConfigFile = OPERMODE_AALAB
        UI.lComNumber = 4
        ' The media unit's share: its temp files go; the absent units 2 to 4 have none.
        Dim sTemp As String = IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "share", "temp")).FullName
        ' An empty file in the unit's temp folder, which the save must delete.
        IO.File.WriteAllText(IO.Path.Combine(sTemp, "rec.tmp"), "")
        MSUNew.Exists = True : MSUNew.Drive = IO.Path.Combine(Folder, "share")
        ' The save removes the unit's temp files, so the temp folder is empty afterwards.
        Assert.True(Run(Main, "SaveConfigFileItems"))
        Assert.Empty(IO.Directory.GetFiles(sTemp))
        ' Both values are cleared before reading, so the assertions below prove the file supplied
        ' them.
        UI.lOperModeInConfigFile = 0 : UI.lComNumber = 0
        Assert.True(PopulateStudents(CONFIG_FILE_FULL_PATHNAME))
        SetOperatingMode(CONFIG_FILE_FULL_PATHNAME)
        SetCOMPort(CONFIG_FILE_FULL_PATHNAME)
        Assert.Equal(2, GROUP.cGroupMembers.Count)
        Assert.Equal(2, GROUP.cGroupMembers("1").PortID)
        Assert.True(GROUP.cGroupMembers("1").bSelfAccess)
        Assert.False(GROUP.cGroupMembers("0").bSelfAccess)
        ' Positions are stored in twips, 15 to a pixel, so an icon at 100 pixels is saved as 1500.
        Assert.Equal(15 * Main.picStudent(1).Left, GROUP.cGroupMembers("1").lPosLeft)
        Assert.Equal(OPERMODE_AALAB, UI.lOperModeInConfigFile)
        Assert.Equal(4, UI.lComNumber)
    End Sub

    <Fact>
    Public Sub SaveWithTheFirstUnitsAddressButNoPathWritesTheFile()
        FindWorkstations(1, 2)
        ' Only the address is set and the drive is left empty; the save must still succeed and
        ' write the address.
        MSUNew.IpAddress = "127.0.0.1"
        Assert.True(Run(Main, "SaveConfigFileItems"))
        Assert.Contains("Tcpip=127.0.0.1", IO.File.ReadAllText(CONFIG_FILE_FULL_PATHNAME))
    End Sub

    <Fact>
    Public Sub ExitWithUnsavedChangesAsksAndCancelKeepsTheProgramOpen()
        FindWorkstations(1, 2)
        ' Moving the window by its frame is an unsaved change.
        Run(Main, "imgBorderLeft_MouseDown", Main.imgBorderLeft, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Run(Main, "imgBorderLeft_MouseMove", Main.imgBorderLeft, New MouseEventArgs(MouseButtons.Left, 1, 45, 35, 0))
        Assert.True(UI.bAppInfoChanged)
        ' Yes (after a save) and No end the process (End); Cancel keeps it open.
        Dim sText As String = AnswerMessageBox(DialogResult.Cancel, Sub() Run(Main, "CloseProgram"))
        Assert.Contains("Save before exiting?", sText)
        Assert.False(Main.IsDisposed)
        ' Cancel returns before any save, so no configuration file exists.
        Assert.False(IO.File.Exists(CONFIG_FILE_FULL_PATHNAME))
    End Sub

    <Fact>
    Public Sub CtrlClickOnHelpOpensSystemInfo()
        ' The Control key held in the key-down event makes the help click open the system
        ' information window instead of help.
        Run(Main, "frmDigiLab_KeyDown", Main, New KeyEventArgs(Keys.Control Or Keys.ControlKey))
        Run(Main, "picHelp_Click", Main.picHelp, EventArgs.Empty)
        Dim info As frmSystemInfo = Application.OpenForms.OfType(Of frmSystemInfo)().Single()
        ' The build date shown is the executable's last write time, formatted with CStr.
        Assert.Equal(CStr(New IO.FileInfo(Application.ExecutablePath).LastWriteTime), info.lblBuildDate.Text)
        ' Closed so that Single in a later test does not find two windows.
        info.Close()
    End Sub

    <Fact>
    Public Sub HelpMenuItemClickRaisesMenuClickWithItsKey()
        Dim sKey As String = Nothing
        Dim m As New frmMenu
        ' The event's parameters are ByRef, so the handler must declare them ByRef to match.
        AddHandler m.MenuClick, Sub(ByRef i As Integer, ByRef k As String, ByRef t As String) sKey = k
        m.AddMenuItem("User guide", "UserGuide")
        m.DisplayMenuItems(Main.picClassroom, 10, 10)
        ' Label index 1 shows the one item added, so clicking it must raise its key "UserGuide".
        Run(m, "lblMenuItem_Click", m.lblMenuItem(1), EventArgs.Empty)
        Assert.Equal("UserGuide", sKey)
    End Sub

    <Fact>
    Public Sub ConfigFileWithoutScreenKeysLoadsWithSmallIcons()
        ' A UTF-16 file holding only the MODE section, with no screen or icon keys.
        IO.File.WriteAllText(CONFIG_FILE_FULL_PATHNAME, "[MODE]" & vbCrLf & "Mode=0" & vbCrLf, Text.Encoding.Unicode)
        ' Values other than the defaults are set first, so the assertions show that the reads
        ' reset them.
        UI.iScreenSize = 2 : UI.iIconSize = 1
        GetScreenSize(CONFIG_FILE_FULL_PATHNAME)
        GetIconSize(CONFIG_FILE_FULL_PATHNAME)
        Assert.Equal(SCREEN_SIZE_1024_768, UI.iScreenSize)
        Assert.Equal(0S, UI.iIconSize)
    End Sub

    <Fact>
    Public Sub LegacyConfigFileKeepsItsAccentedClassroomName()
        ' Written without a byte order mark in the system code page, as the ANSI profile calls did.
        IO.File.WriteAllBytes(CONFIG_FILE_FULL_PATHNAME, Text.Encoding.Default.GetBytes("[Application]" & vbCrLf & "ClassroomName=Salle " & ChrW(233) & vbCrLf))
        TestAndConvertAsciitoUnicode(CONFIG_FILE_FULL_PATHNAME)
        ' Cleared first so the assertion proves GetAppInfo read the name.
        CLASSROOMNAME = ""
        GetAppInfo(CONFIG_FILE_FULL_PATHNAME)
        Assert.Equal("Salle " & ChrW(233), CLASSROOMNAME)
    End Sub

    <Fact>
    Public Sub SaveWithAnUnreachableUnitWritesTheOtherUnits()
        ' The unit at 127.0.0.9 has no share here, as a unit that is switched off.
        MSUNew.IpAddress = "127.0.0.9"
        SaveMSUPath(CONFIG_FILE_FULL_PATHNAME, True)
        Assert.Contains("[MSU4]", IO.File.ReadAllText(CONFIG_FILE_FULL_PATHNAME))
    End Sub
End Class
