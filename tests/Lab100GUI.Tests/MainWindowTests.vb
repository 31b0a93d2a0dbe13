Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The start of the classroom window, as frmSplashScreen hands on to it once the licence request
''' is answered: Lab100.ECF (written as Config writes it, UTF-16) gives the seats and the system
''' manager (the sysman stand-in, which logs every call) gets the start-up calls.
''' </summary>
Public Class MainWindowTests

    Private Shared ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "Lab100GUITests_" & Guid.NewGuid().ToString("N"))
    Private Shared ReadOnly SysmanLog As String = IO.Path.Combine(Folder, "sysman.log")
    Private Shared Main As frmDigiLab

    ''' <summary>
    ''' Opens the main window once: what the splash does before frmDigiLab.Show (program folder,
    ''' day log), then the default instance that the modules use, until the sysman thread is done.
    ''' </summary>
    Private Shared Function Started() As frmDigiLab
        If Main IsNot Nothing Then Return Main
        Dim sDocs As String = IO.Path.Combine(Folder, "Pridelio", "Lab100")
        IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "msu"))
        IO.Directory.CreateDirectory(sDocs)
        Environment.SetEnvironmentVariable("LAB100_COMMON_DOCS", Folder)
        Environment.SetEnvironmentVariable("LAB100_SYSMAN_LOG", SysmanLog)
        ' Seat 3 is a self-access seat on line 5, where a line-in source is configured too.
        IO.File.WriteAllText(IO.Path.Combine(sDocs, "Lab100.ECF"), String.Join(vbCrLf,
            "[MODE]", "Mode=0", "[COM]", "Port=2",
            "[MSU]", "Tcpip=127.0.0.1", "Port=3333", "Path=" & IO.Path.Combine(Folder, "msu"),
            "[LAYOUT]", "Items=3", "Pos1=600,1500,1,0,0,0", "Pos2=1800,1500,3,0,0,0", "Pos3=3000,1500,5,0,1,0",
            "[PROGRAM_SOURCES]", "Items=2", "Pos1=5,1,Teacher,197", "Pos2=3,5,Tape,197", ""), Text.Encoding.Unicode)
        ' Behind the licence: an accepted LB100 licence with the MSU feature (modLicense.AddLicenseInfo);
        ' without one the console is a Lab90 and demo mode falls back to the student units' mode.
        nMaxMSU = 1
        PATH_APP = AppDomain.CurrentDomain.BaseDirectory
        InitializeApplog()
        Main = Global.Lab100_GUI.My.MyProject.Forms.frmDigiLab
        Main.Show()
        CType(GetType(frmDigiLab).GetField("threadSysman", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main), Threading.Thread).Join(20000)
        Application.DoEvents()
        nMaxMSU = 0
        Return Main
    End Function

    Private Shared Function SysmanCalls() As String
        Return IO.File.ReadAllText(SysmanLog)
    End Function

    <Fact>
    Public Sub StartShowsTheSeatsOfTheEcfAndStartsTheSystemManager()
        Dim f As frmDigiLab = Started()
        Assert.Equal(3, GROUP.cGroupMembers.Count)
        Assert.Equal(3, f.picStudent.Count)
        ' Positions are stored in twips: 1800 is 120 pixels.
        Assert.Equal(New Drawing.Point(120, 100), f.picStudent(1).Location)
        Assert.True(f.picStudent(2).Visible)
        Assert.Equal("2", f.lblStudentName(1).Text)
        Dim sCalls As String = SysmanCalls()
        Assert.Contains("smPassWindowHandle(" & f.Handle.ToInt32 & ", callback)", sCalls)
        Assert.Contains("smSetComm(0)", sCalls)
        Assert.Contains("smStartUp(3, 10)", sCalls)
        Assert.Contains("smCreateStudent(2, 0, 5, 1)", sCalls)
        Assert.True(sCalls.IndexOf("smPassWindowHandle") < sCalls.IndexOf("smStartUp"))
    End Sub

    <Fact>
    Public Sub SelfAccessSeatTakesItsLineFromTheProgramSources()
        Started()
        Assert.True(Global.Lab100_GUI.My.MyProject.Forms.frmDigiLab.m_bIsSelfAccess)
        Assert.Contains("smSelfSelect(2, 0, 5, 1, 0)", SysmanCalls())
        ' The line-in source shares line 5 with the self-access seat, so it becomes no source.
        Assert.False(UI.cProgramSources.Contains("ProgramSource_LINE_IN"))
        Assert.True(UI.cProgramSources.Contains("ProgramSource_NONE"))
    End Sub

End Class
