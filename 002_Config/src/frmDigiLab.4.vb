' Sets up and tears down the Lab 100 configuration main window. The Load handler runs a fixed
' sequence: single-instance and administrator checks, locating and converting the config file,
' loading the System Manager DLL, reading screen, icon and app settings, sizing the window, and
' loading students and sources. Many later steps depend on shared UI and GROUP state filled in by
' earlier ones. The remaining handlers track the Ctrl key and wheel scrolling and react when child
' windows hide or close. When the properties window hides after a restart request, settings are
' saved and the application restarts.
Imports System.Configuration
Imports Pridelio.ActivationTool
Imports System.Security.Principal
Imports Pridelio.Shared
Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form
    Implements IApplicationSharedAction

    Private Sub frmDigiLab_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Another running process with the same name means another copy is open; the window of the
        ' second process in the list is restored and brought forward, and this copy ends before
        ' any state is set up.
        Dim processes As Process() = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
        If processes.Length > 1 Then
            m_lRetVal = ShowWindow(processes(1).MainWindowHandle, SW_SHOWNORMAL)
            m_lRetVal = SetForegroundWindow(processes(1).MainWindowHandle)
            End
        End If

        ' The principal built here is checked further down. That check is skipped under a debugger
        ' so development sessions can run without elevation.
        Dim CurrentUser As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim WindowsPrinciple As WindowsPrincipal = New WindowsPrincipal(CurrentUser)
        UI.AppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision
        InitializeApplog()
        Me.KeyPreview = True

        ' The form stays hidden through the whole setup and is shown only at the very end, so its
        ' controls are never seen half placed.
        Me.Visible = False

        If WindowsPrinciple.IsInRole(WindowsBuiltInRole.Administrator) = False And Not Debugger.IsAttached Then
            MessageBox.Show("Administrator privileges are needed to run this application!", "Lab100.ECF", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            APPLOG.WriteLine("No administrator rights -> Ending execution")
            End
        End If

        m_MoveCursor = GetCursorFromImage(Me.imgICOMoveWindow.Image)
        m_LassoCursor = GetCursorFromImage(Me.imgICOGroupSelect.Image)

        ' Every later Get/Set/Save call reads this path, so it has to be set before them; the file
        ' is converted to Unicode first so those reads see one encoding.
        CONFIG_FILE_FULL_PATHNAME = getCOMMON_DOC_DIR() & "\Lab100.ECF"
        TestAndConvertAsciitoUnicode(CONFIG_FILE_FULL_PATHNAME)
        If CheckDisplayTextSetting() = False Then
            End
        End If
        activationToolForm = ActivationToolForm.CreateActivationToolInstance(Me, ConfigurationManager.AppSettings)
        activationToolForm.Show()

        fHelpMenu = New frmMenu

        '***********************************************************************************************
        '                            SET STUDENT VIDEO SOURCES
        '***********************************************************************************************
        ReDim cStudentVideoSources(0)
        ' The four MSU controls are given device indexes 0 to 3. The MSUNew controls all start at
        ' 0.
        MSU.DeviceID = 0
        MSU2.DeviceID = 1
        MSU3.DeviceID = 2
        MSU4.DeviceID = 3
        MSUNew.DeviceID = 0
        MSUNew2.DeviceID = 0
        MSUNew3.DeviceID = 0
        MSUNew4.DeviceID = 0
        '********************************************************************************

        STUD_COLOR_CANNOT_SAVE = RGB(255, 0, 0)
        STUD_COLOR_NOT_SAVED = RGB(220, 220, 0)
        STUD_COLOR_SAVED = RGB(0, 244, 0)
        STUD_COLOR_MOVING = RGB(245, 222, 179)
        STUD_COLOR_SELF_ACCESS = RGB(255, 255, 255)

        ChDir(My.Application.Info.DirectoryPath)
        ' Calls from here on depend on the System Manager DLL, so a failed load shows an error and
        ' ends the program.
        If smLoadModule() = False Then
            ShowDLLErrorWindow("System Manager DLL is missing !__Cannot continue")
            End
        End If

        Me.Text = "Lab 100 Configuration"
        PATH_APP = My.Application.Info.DirectoryPath & "\"
        TRANSLATION.LangListBranch = "Software\Pridelio\Lab\Lab100"
        ' The registry value falls back to "1" when it is absent. OriginalLanguage keeps the
        ' starting value so later language changes can be compared against it.
        TRANSLATION.DefaultLanguage = Val(clsRegistryHandler.ReadStringValueFromSettings(clsRegistryHandler.RegistryBranch.LocalMachine, "DefaultLanguage", CShort(1).ToString))
        TRANSLATION.OriginalLanguage = TRANSLATION.DefaultLanguage


        '**************************************************************************

        '     CREATE DOUBLE CLICK SIZE_CHANGE PANEL FOR RIGHT SIDE OF CLASSROOM PICTURE
        '****************************************************************************

        pnlSizeChange = New System.Windows.Forms.Panel()
        ' This 10 by 10 transparent panel sits in the bottom-right corner of imgCornerBtmRight. It
        ' starts hidden.
        With pnlSizeChange
            .Height = 10
            .Width = 10
            .Parent = imgCornerBtmRight
            .Left = imgCornerBtmRight.Width - .Width
            .Top = imgCornerBtmRight.Height - .Height
            .BackColor = Color.Transparent
            .Cursor = Cursors.SizeAll
            .Visible = False
        End With
        '*************************************************************************

        '**************************************************************************

        '     CREATE DOUBLE CLICK SIZE_CHANGE PANEL FOR RIGHT SIDE OF CLASSROOM PICTURE
        '****************************************************************************
        pnlSizeChangeWidth = New System.Windows.Forms.Panel()
        ' This thin strip is inset 3 pixels from the right edge of imgBorderRight and starts 50
        ' pixels down. Its WE cursor marks it as the width handle.
        With pnlSizeChangeWidth
            .Parent = imgBorderRight
            .Height = imgBorderRight.Height - 50
            .Width = 4
            .Left = imgBorderRight.Width - .Width - 3
            .Top = 50
            .BackColor = m_colorSizeChange
            .Cursor = Cursors.SizeWE
            .Visible = False
        End With
        '*************************************************************************
        pnlSizeChangeHeight = New System.Windows.Forms.Panel()
        ' This horizontal strip spans all but the leftmost 200 pixels of imgClassroomBottom and is
        ' raised 6 pixels from its bottom. It is the height handle.
        With pnlSizeChangeHeight
            .Parent = imgClassroomBottom
            .Height = 6
            .Width = imgClassroomBottom.Width - 200
            .Left = imgClassroomBottom.Width - .Width
            .Top = imgClassroomBottom.Height - .Height - 6
            .BackColor = m_colorSizeChange
            .Cursor = Cursors.SizeNS
            .BorderStyle = BorderStyle.FixedSingle
            .Visible = False
        End With
        '*************************************************************************
        picMaximize = New System.Windows.Forms.PictureBox()
        ' The maximize button sits just right of the minimize button, overlapping it by 3 pixels.
        ' It is shown only in sizable screen mode.
        With picMaximize
            .Parent = Me
            .SizeMode = PictureBoxSizeMode.AutoSize
            .Image = CType(resources.GetObject("imgMaximize"), System.Drawing.Image)
            .Top = Me.picMinimize.Top
            .Left = Me.picMinimize.Left + .Width - 3
            .BringToFront()
            .Name = "picMaximize"
            .Visible = UI.iScreenSize = SCREEN_SIZE_SIZABLE
        End With

        ' These calls fill UI.iScreenSize, UI.iIconSize and the stored size and position. The
        ' Select below depends on them, so they must come first.
        Call GetScreenSize(CONFIG_FILE_FULL_PATHNAME)
        Call GetIconSize(CONFIG_FILE_FULL_PATHNAME)
        Call GetAppInfo(CONFIG_FILE_FULL_PATHNAME)

        DEFAULT_STUDENTPIC_WIDTH = 690
        DEFAULT_STUDENTPIC_HEIGHT = 585
        DEFAULT_STUDENTNAME_LABEL_WIDTH = 800
        BIG_ICONS = False

        ' -10000 means no size or position was stored. In sizable mode a missing size falls back
        ' to 1024x768. In 1024x768 mode a missing position centres the window on screen; on a
        ' 1920x1080 screen Left = 960 - 512 = 448 and Top = 540 - 384 = 156, and these values are
        ' written back into UI.
        Select Case UI.iScreenSize
            Case SCREEN_SIZE_SIZABLE
                If UI.iAppHeight = -10000 Or UI.iAppWidth = -10000 Then
                    UI.iAppHeight = 768
                    UI.iAppWidth = 1024
                End If
            Case SCREEN_SIZE_1024_768
                UI.iAppHeight = 768
                UI.iAppWidth = 1024
                If UI.iAppLeft = -10000 Or UI.iAppTop = -10000 Then
                    SetCurrentScreenBounds(0, 0)
                    Me.Left = UI.CurrentScreenBounds.Width / 2 - (UI.iAppWidth / 2)
                    Me.Top = UI.CurrentScreenBounds.Height / 2 - (UI.iAppHeight / 2)
                    UI.iAppLeft = Me.Left
                    UI.iAppTop = Me.Top
                End If
            Case SCREEN_SIZE_1600_1200
                UI.iAppHeight = 1200
                UI.iAppWidth = 1600
                ' Only in 1600x1200 mode can large icons be used. In auto mode, 112 or fewer group
                ' members gives large icons and 113 or more gives small ones. The 960x840 and
                ' 690x585 sizes become the default student picture size.
                Select Case UI.iIconSize
                    Case ICON_SIZE_LARGE
                        BIG_ICONS = True
                    Case ICON_SIZE_AUTO
                        If GROUP.cGroupMembers.Count > 112 Then
                            BIG_ICONS = False
                        Else
                            BIG_ICONS = True
                        End If
                    Case ICON_SIZE_SMALL
                        BIG_ICONS = False
                End Select
                If BIG_ICONS = True Then
                    DEFAULT_STUDENTPIC_WIDTH = 960
                    DEFAULT_STUDENTPIC_HEIGHT = 840
                    DEFAULT_STUDENTNAME_LABEL_WIDTH = 1200
                Else
                    DEFAULT_STUDENTPIC_WIDTH = 690
                    DEFAULT_STUDENTPIC_HEIGHT = 585
                    DEFAULT_STUDENTNAME_LABEL_WIDTH = 800
                End If
        End Select

        ' Screen bounds must match the stored position before formObjects lays out the controls.
        ' The maximized branch below reads them as well.
        Call SetCurrentScreenBounds(UI.iAppLeft, UI.iAppTop)
        Call formObjects()

        If UI.bAppMaximized = True Then
            Me.Top = UI.CurrentScreenBounds.Y
            Me.Left = UI.CurrentScreenBounds.X
        Else
            Me.Top = UI.iAppTop
            Me.Left = UI.iAppLeft
            PlaceWindowByScreen(Me, Me.Left, Me.Top)
        End If

        fMenu = New frmMenu
        ' The window handle is kept as an Int32 for the DLL calls. It is passed to
        ' smPassWindowHandle further down.
        hWND_EVENT_RECEIVER = Me.Handle.ToInt32

        Call SetOperatingMode(CONFIG_FILE_FULL_PATHNAME)
        ' Until an operating mode is set, the source, connection, port and save buttons stay
        ' disabled. The properties window turns them back on when it sets a mode.
        If UI.bOperModeSet = False Then
            ucBtnAudioSources.Enabled = False
            ucBtnVideoSources.Enabled = False
            ucBtnVideoConnections.Enabled = False
            ucBtnSave.Enabled = False
            ucBtnPorts.Enabled = False
        End If

        ' A successful student load counts as already-saved port data.
        If PopulateStudents(CONFIG_FILE_FULL_PATHNAME) = True Then
            UI.bUAPPortsSaved = True
        End If

        Call SetProgramSources(CONFIG_FILE_FULL_PATHNAME, True)
        Call SetVideoSources(CONFIG_FILE_FULL_PATHNAME)

        Call SetCaptions()

        Call SetStatusBarText("Version  " & My.Application.Info.Version.Major & "." & _
        My.Application.Info.Version.Minor & "." & _
        My.Application.Info.Version.Revision)

        UpdateClassroom(GROUP.cGroupMembers.Count)
        SetWindowText(Me.Handle.ToInt32, "Lab 100 Configuration")

        Call SetMSUPath(CONFIG_FILE_FULL_PATHNAME)
        Call SetCOMPort(CONFIG_FILE_FULL_PATHNAME)

        Call CreateRoundedUIForm(Me, 49, 49)
        Me.Refresh()
        ' The callback delegate is held in a field rather than a local. This keeps it referenced
        ' for as long as the form lives, while the native side may still call it.
        oma_telekaatti = New smGetVersionsCallBackDelegate(AddressOf smGetVersions)
        m_lRetVal = smPassWindowHandle(hWND_EVENT_RECEIVER, oma_telekaatti)
        If Not m_lRetVal = 0 Then Call smErrorHandler(m_lRetVal, "smPassWindowHandle()")

        imgStretchA.SizeMode = PictureBoxSizeMode.StretchImage
        imgStretchB.SizeMode = PictureBoxSizeMode.StretchImage
        imgStretchC.SizeMode = PictureBoxSizeMode.StretchImage
        imgStretchD.SizeMode = PictureBoxSizeMode.StretchImage

        ' The version labels form two columns under the "Program versions" heading. Each row sits
        ' 2 pixels below the one before it, and every value aligns with the left edge of
        ' lblEliceVer.
        With Me.lblVersions
            .Parent = imgBorderRight
            .Text = "Program versions"
            .Top = 350
            .Left = 120
            .BringToFront()
        End With

        With Me.lblElice
            .Parent = imgBorderRight
            .Text = "Lab 100 Configuration:"
            .Top = Me.lblVersions.Top + Me.lblVersions.Height + 2
            .Left = Me.lblVersions.Left
        End With

        With Me.lblEliceVer
            .Parent = imgBorderRight
            .Text = UI.AppVersion
            .Top = Me.lblElice.Top
            .Left = Me.lblElice.Left + Me.lblElice.Width + 10
        End With

        With Me.lblSM
            .Parent = imgBorderRight
            .Text = "System Manager:"
            .Top = Me.lblElice.Top + Me.lblElice.Height + 2
            .Left = Me.lblElice.Left
        End With

        With Me.lblSMVer
            .Parent = imgBorderRight
            .Text = SYSMAN.AppVersion
            .Top = Me.lblSM.Top
            .Left = Me.lblEliceVer.Left
        End With

        With Me.lblCU
            .Parent = imgBorderRight
            .Text = "Connection Unit:"
            .Top = Me.lblSM.Top + Me.lblSM.Height + 2
            .Left = Me.lblElice.Left
        End With

        With Me.lblCUVer
            .Parent = imgBorderRight
            .Text = CU.AppVersion
            .Top = Me.lblCU.Top
            .Left = Me.lblEliceVer.Left
        End With

        With Me.lblMSU
            .Parent = imgBorderRight
            .Text = "Media Storage Unit:"
            .Top = Me.lblCU.Top + Me.lblCU.Height + 2
            .Left = Me.lblElice.Left
        End With

        With Me.lblMSUVer
            .Parent = imgBorderRight
            .Text = MSU.AppVersion
            .Top = Me.lblMSU.Top
            .Left = Me.lblEliceVer.Left
        End With

        ' The licence text sits 80 pixels above the Close button, and its value is placed 10
        ' pixels right of the title. Since AutoSize is on, the value's width follows its text.
        With Me.lblLicTitle
            .Parent = imgBorderRight
            .BackColor = System.Drawing.Color.Transparent
            .ForeColor = Me.lblMSU.ForeColor
            .Top = Me.ucBtnClose.Top - 80
            .Left = 50
        End With
        With Me.lblLic
            .Parent = imgBorderRight
            .BackColor = System.Drawing.Color.Transparent
            .ForeColor = System.Drawing.Color.Red
            .Top = Me.lblLicTitle.Top
            .Left = Me.lblLicTitle.Left + Me.lblLicTitle.Width + 10
            .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            .AutoSize = True
        End With

        lblMenu.Visible = False
        With Me.lblAppName
            .Parent = imgBorderRight
            .Top = 100
            .Left = 55
            .BackColor = System.Drawing.Color.Transparent
        End With

        Call LocateButtons()

        dropDownAlignIcons.ShowItemToolTips = False
        ' Items are addressed by position, so these indexes must follow the dropdown's item order
        ' in the designer.
        dropDownAlignIcons.Items.Item(7).Text = ("Remove from self access")
        dropDownAlignIcons.Items.Item(6).Text = ("Move to self access")
        dropDownAlignIcons.Items.Item(4).Enabled = False

        ' Without a base system only licence entry stays usable. Every other config button is
        ' turned off.
        If Not BaseSystemExists Then
            EnableConfigButtons(False)
            ucbtnAddLicense.Enabled = True
        End If
        Me.Visible = True
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Cancel is read and written back unchanged, so closing is never blocked. Closing the form
    ''' also closes the shared menu form.
    ''' </summary>
    Private Sub frmDigiLab_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        fMenu.Close()
        eventArgs.Cancel = Cancel
    End Sub
#Region "Handles BtnPropertyChanges event."
    ''' <summary>
    ''' KeyPreview, set during Load, lets the form see key events before its child controls. Any key
    ''' release clears the flag, so the flag is true only while a key is held with Ctrl.
    ''' </summary>
    Private Sub frmDigiLab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        m_bCtrlKeyPressed = e.Control
    End Sub

    Private Sub frmDigiLab_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        m_bCtrlKeyPressed = False
    End Sub

    ''' <summary>
    ''' The offset is Static, so it persists across wheel events. Each notch moves it by 9 pixels:
    ''' scrolling down only while the bar is short of its last page, and scrolling up only while the
    ''' result stays above Minimum. For example, three notches down from 0 give 27, then one up
    ''' gives 18.
    ''' </summary>
    Private Sub frmDigiLab_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        Static iNewTopValue As Integer
        If e.Delta < 0 Then
            If picClassroom.VerticalScroll.Value < (picClassroom.VerticalScroll.Maximum - picClassroom.VerticalScroll.LargeChange) Then
                iNewTopValue = iNewTopValue + 9
            End If
        ElseIf e.Delta > 0 Then
            If iNewTopValue - 9 > picClassroom.VerticalScroll.Minimum Then
                iNewTopValue = iNewTopValue - 9
            End If
        End If
        picClassroom.VerticalScroll.Value = iNewTopValue
    End Sub
    ''' <summary>
    ''' The sysinfo window is disposed and its reference cleared, so a new one is created the next
    ''' time it is opened.
    ''' </summary>
    Private Sub fSysinfo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles fSysinfo.FormClosed
        fSysinfo.Dispose()
        fSysinfo = Nothing
    End Sub


    ''' <summary>
    ''' Hiding any of the three source or connection windows leads to the same PopUpButton call.
    ''' </summary>
    Private Sub fAudioSources_WindowHide() Handles fAudioSources.WindowHide
        PopUpButton()
    End Sub

    Private Sub fVideoSources_WindowHide() Handles fVideoSources.WindowHide
        PopUpButton()
    End Sub

    Private Sub fVideoConnections_WindowHide() Handles fVideoConnections.WindowHide
        PopUpButton()
    End Sub


    ''' <summary>
    ''' The DLL error window closes on any button. The button ID is not used.
    ''' </summary>
    Private Sub fMessageDLLError_ButtonPressed(ByRef iButtonID As Short) Handles fMessageDLLError.ButtonPressed
        fMessageDLLError.Close()
    End Sub

    Private Sub fProp_PropertiesHide(ByVal bCanceled As Boolean, ByVal bRestart As Boolean) Handles fProp.PropertiesHide
        ' The properties window is dropped on every hide, cancelled or not; ucBtnSettings disposes
        ' it once its ShowDialog has returned. Under Mono a modal loop whose form is disposed runs
        ' on until a quit, so the restart below would end only that loop, not this instance.
        fProp.Close()
        fProp = Nothing
        ' On a cancel, the properties-changed flag is cleared. On OK, it is set along with the
        ' operating mode, and the layout is rebuilt. The window is moved and the buttons relocated
        ' only when the screen size really changed.
        m_bPropWindowVisible = False
        If bCanceled = True Then
            UI.bPropertiesChanged = False
        Else
            UI.bPropertiesChanged = True
            UI.bOperModeSet = True
            formObjects()

            If Not UI.iPrevScreenSize = UI.iScreenSize Then
                PlaceWindowByScreen(Me, Me.Left, Me.Top)
                LocateButtons()
            End If
        End If

        ' bOperModeSet is never cleared here. So once a mode has been set, even a later cancel
        ' turns the config buttons back on.
        If UI.bPropertiesChanged = True Or UI.bOperModeSet = True Then
            ucBtnAudioSources.Enabled = True
            ucBtnVideoSources.Enabled = True
            ucBtnVideoConnections.Enabled = True
            ucBtnSave.Enabled = True
            ucBtnPorts.Enabled = True
        End If
        ucBtnSettings.Enabled = True
        ucBtnClose.Enabled = True
        Me.TopMost = False
        ' Before restarting, the student icons and group are dropped and the status text is
        ' flushed to the screen. The mode, layout, MSU path and COM port are saved to the config
        ' file, and the System Manager module is shut down and freed. Only then does the new
        ' instance start.
        If bRestart Then
            EnableConfigButtons(False)
            RemoveStudents()
            GROUP.cGroupMembers.Clear()
            SetStatusBarText("Restarting Lab100 Config. Please wait...")
            Application.DoEvents()
            Me.SuspendLayout()
            SaveOperatingMode(CONFIG_FILE_FULL_PATHNAME)
            SaveLayout(CONFIG_FILE_FULL_PATHNAME, True)
            SaveMSUPath(CONFIG_FILE_FULL_PATHNAME, True)
            SaveCOMPort(CONFIG_FILE_FULL_PATHNAME)
            smShutDown()
            smFreeModule()
            Me.Visible = False
            Application.Restart()
        End If
    End Sub

#End Region

End Class
