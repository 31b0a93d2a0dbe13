Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The settings windows (Properties, My settings), opened as the main window's menu opens
''' them, behind the licence check: what their OK buttons store, the program's own reader
''' (GetRegistryEntries) reads back. Both settings files go to a folder of the test's own.
''' </summary>
Public Class SettingsTests

    Private Shared ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "Lab100SettingsTests_" & Guid.NewGuid().ToString("N"))

    Shared Sub New()
        IO.Directory.CreateDirectory(Folder)
        ' the common documents folder (native SHGetFolderPath stand-in) and the user's data folder
        Environment.SetEnvironmentVariable("LAB100_COMMON_DOCS", Folder)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Folder)
        APPLOG = New clsDayLog
        APPLOG.FilePath = Folder
        ' what the program has done when its main menu opens these windows: the settings read,
        ' the main window up with its menus
        GetRegistryEntries()
        With Global.Lab100_GUI.My.MyProject.Forms.frmDigiLab
            If .fMenu Is Nothing Then .fMenu = New frmMenu
            If .fHelpMenu Is Nothing Then .fHelpMenu = New frmMenu
            If .fSeatingPlanMenu Is Nothing Then .fSeatingPlanMenu = New frmMenu
        End With
    End Sub

    Private Shared Sub Run(ByVal o As Object, ByVal name As String, ParamArray args() As Object)
        o.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, args)
    End Sub

    <Fact>
    Public Sub MySettingsOkStoresWhatTheProgramReadsBack()
        Dim f As New frmSettings
        f.Show()
        f.optBCEnabled.Checked = True
        f.chkAutoAttendance.Checked = True
        f.txtActivity(1).Text = "Pairs"
        Run(f, "fGrademenu_MenuClick", 2, "", "") ' the second grade scale
        Press(f.ucBtnOK)
        f.Close()

        UI.bEnableBackgroundCollection = False
        UI.AutoAttendance = 0
        UI.GradeType = 0
        GetRegistryEntries()
        Assert.True(UI.bEnableBackgroundCollection)
        Assert.Equal(1, UI.AutoAttendance)
        Assert.Equal("Pairs", sActivityNames(1))
        Assert.Equal(1, UI.GradeType)
    End Sub

    <Fact>
    Public Sub PropertiesSetAndClearTheAdminPasswordAndOkStoresThePodcastServer()
        Dim users As New clsUserFilesDirs
        SetValueToIniFile("Teacher", "Name", "Administrator;Ann", True)
        SetValueToIniFile("Teacher", "Pwd", "old;ann", True)
        ' a Lab100 with one media unit (nMaxMSU 0 is a Lab90, where these buttons are off)
        nMaxMSU = 1
        Dim f As New frmProperties
        f.Show()
        nMaxMSU = 0

        ' Set opens the password box; its OK stores the typed password.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each box As Form In Application.OpenForms
                                   If TypeOf box Is frmInputBox Then
                                       t.Stop()
                                       CType(box, frmInputBox).txtInput.Text = "secret"
                                       Press(CType(box, frmInputBox).ucPicBtnOK)
                                       Exit For
                                   End If
                               Next box
                           End Sub
        t.Start()
        Press(f.ucBtnAdminPwdSet)
        t.Dispose()
        Assert.Equal("secret", users.getPasswordbyUserName("Administrator"))
        Press(f.ucBtnAdminPwdClear)
        Assert.Equal("", users.getPasswordbyUserName("Administrator"))
        Assert.Equal("ann", users.getPasswordbyUserName("Ann"))

        f.optPodcastFeatureEnabled.Checked = True
        Assert.True(f.txtServerAddress.Enabled)
        f.txtServerAddress.Text = "127.0.0.1"
        Press(f.ucBtnOK)
        f.Close()

        UI.bPodcastFeature = False
        UI.sPodcastServerAddress = ""
        GetRegistryEntries()
        Assert.True(UI.bPodcastFeature)
        Assert.Equal("127.0.0.1", UI.sPodcastServerAddress)
    End Sub

    <Fact>
    Public Sub PropertiesPodcastFolderAddedAndDeletedAgainIsNotStored()
        ' no podcast folders stored yet
        UI.sPodcastDirs1 = "" : UI.sPodcastDirs2 = "" : UI.sPodcastDirs3 = "" : UI.sPodcastDirs4 = ""
        UI.sPodcastDirs5 = "" : UI.sPodcastDirs6 = "" : UI.sPodcastDirs7 = "" : UI.sPodcastDirs8 = ""
        Dim f As New frmProperties
        f.Show()
        f.optPodcastFeatureEnabled.Checked = True
        Answer(Of frmInputBoxMultiline)(Sub(box)
                                            box.StrValue = "Ann" : box.StrValue2 = "Lee" : box.StrValue3 = "lessons"
                                            Press(box.ucPicBtnOK)
                                        End Sub, Sub() Press(f.ucBtnPodcastRDAdd))
        Assert.Equal(1, f.lstRD.Items.Count)
        f.lstRD.SelectedIndex = 0
        Press(f.ucBtnPodcastRDDelete)
        Press(f.ucBtnOK)
        f.Close()

        UI.sPodcastDirs1 = Nothing
        GetRegistryEntries()
        Assert.Equal("", UI.sPodcastDirs1)
    End Sub

End Class
