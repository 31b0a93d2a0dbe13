Imports System.Diagnostics
Imports LicenseParser

' The tests share the program's globals (licence totals, UI, the default forms): one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The start (splash, licence request) and the licence rules it rests on.</summary>
Public Class StartTests : Implements IDisposable

    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "Lab100GUITests_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        NoLicence()
    End Sub

    ' The licence totals as the refused start leaves them, for the tests after these too.
    Private Shared Sub NoLicence()
        nMaxClients = 0 : nMaxMSU = 0 : bSTSMode = False : nMaxClientsSTS = 0 : bHybridMode = False : nMaxClientsHybrid = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(Folder, True)
        NoLicence()
    End Sub

    <Fact>
    Public Sub StartShowsTheRefusedLicenceAndEnds()
        ' The real program (its End stops the process), with its own common documents folder.
        Dim psi As New ProcessStartInfo("mono", "Lab100GUI.exe") With {.UseShellExecute = False, .RedirectStandardError = True,
            .WorkingDirectory = IO.Path.GetDirectoryName(GetType(StartTests).Assembly.Location)}
        psi.EnvironmentVariables("LAB100_COMMON_DOCS") = Folder
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim p As Process = Process.Start(psi), err = p.StandardError.ReadToEndAsync()
        ' The message box (caption "Lab100") waits for OK; the splash's caption is another. Return
        ' goes to it until the program ends: a key sent before the box takes input is lost.
        Dim until As Date = Now.AddSeconds(90)
        Try
            Do Until p.WaitForExit(1000) Or Now > until
                Process.Start("xdotool", "search --name ^Lab100$ key --window %1 Return").WaitForExit(5000)
            Loop
            Assert.True(p.HasExited, "the program did not end")
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
        Assert.Contains("validate LB090,LB100; refused with error 500", err.Result)
        Dim log As String = IO.Directory.GetFiles(IO.Path.Combine(Folder, "Pridelio", "Lab100"), "Lab100_*")(0)
        Assert.Contains("License exception  Error code 500  Could not connect to the service.", IO.File.ReadAllText(log, Text.Encoding.Unicode))
    End Sub

    Private Function Parse(ByVal swid As String, ByVal name As String, ByVal clients As Integer, ByVal feature As Integer, Optional ByVal expires As String = Nothing) As LicenseInfo
        Dim file As String = IO.Path.Combine(Folder, Guid.NewGuid().ToString("N") & ".xml")
        IO.File.WriteAllText(file, "<license><installationid>1</installationid><swid>" & swid & "</swid><name>" & name &
            "</name><numberofclients>" & clients & "</numberofclients><timelimited>" & (expires IsNot Nothing).ToString() &
            "</timelimited><expires>" & expires & "</expires><user>u</user><attributes><feature>" & feature & "</feature></attributes></license>")
        Return LicenseParser.LicenseParser.ParseFile(file)
    End Function

    <Fact>
    Public Sub OnlyUnexpiredLab100LicencesAddTheirLimits()
        Dim sInfo As String = ""
        ' Features: 1 base system, 2 MSU, 4 STS, 8 hybrid.
        Assert.True(modLicense.AddLicenseInfo(Parse("LB100", "School A", 10, 1 Or 2, "2999-12-31"), sInfo))
        Assert.True(modLicense.AddLicenseInfo(Parse("LB100", "School B", 4, 15), sInfo))
        Assert.False(modLicense.AddLicenseInfo(Parse("LB100", "Old", 50, 15, "2001-01-01"), sInfo))
        Assert.Equal("License expired", sInfo)
        Assert.False(modLicense.AddLicenseInfo(Parse("LB090", "Lab90", 50, 15), sInfo))
        Assert.Equal("License is NOT a Lab100 license: LB090", sInfo)
        ' Clients add up per feature, MSU counts licences, the name is the last base licence's.
        Assert.Equal({14, 2, 4, 4}, {nMaxClients, nMaxMSU, nMaxClientsSTS, nMaxClientsHybrid})
        Assert.True(bSTSMode And bHybridMode)
        Assert.Equal("School B", modLicense.UserName)
    End Sub

End Class
