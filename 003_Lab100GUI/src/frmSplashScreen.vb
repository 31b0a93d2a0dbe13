' Splash form that serves as the program's entry point. On load it first checks for another
' running process with the same name, brings that one's window forward and ends this process.
' Otherwise it centres itself on the monitor holding the main window position saved in the ini
' file, sets the application path, starts the application log and records the version string. It
' also requests the license. A one-shot timer then opens frmDigiLab, which can later close the
' splash through UnloadWindow and fill in the license holder label.
Option Strict Off
Option Explicit On
Friend Class frmSplashScreen
	
	Private Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As Integer) As Integer
	Private Declare Function ShowWindow Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    <STAThread()> _
    Public Shared Sub Main()
        ' Runs the default instance as the message loop's main form, so closing it through
        ' UnloadWindow ends that loop.
        Application.Run(frmSplashScreen)
    End Sub

	Private Sub StartingMethod()
		Dim oRegHandler As clsRegistryHandler
        Dim sTemp As String
		
		oRegHandler = New clsRegistryHandler
		Me.Height = picSplash.Height
		Me.Width = picSplash.Width
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		' An empty registry value falls back to the built-in version string.
		sTemp = Lab100_GUI.clsRegistryHandler.ReadStringValueFromSettings(clsRegistryHandler.RegistryBranch.LocalMachine, "InstallVersion", vbNullString)
		If sTemp = vbNullString Then
			UI.sAppRegVersion = UI.sAppVersion
		Else
			UI.sAppRegVersion = sTemp
		End If
        'It is important that license is requested before the possible "STS" change is done to the version string - as the required indata of licence request is the regular application version
        modLicense.RequestLicense()

		' For example, "5.2" becomes "5.2 STS" only after the license request has used the plain
		' value.
		If bSTSMode = True Then UI.sAppRegVersion = UI.sAppRegVersion & " STS"
		
		lblVersion.Text = "PRIDELIO Lab 100 - Version " & CStr(My.Application.Info.Version.Major) & "." & CStr(My.Application.Info.Version.Minor)
		lblTradeMark1.Text = "Copyright © PRIDELIO Corporation 2001-xxxx. All rights reserved.".Replace("xxxx", Now.Year.ToString)
		lblTradeMark2.Text = "PRIDELIO is a registered trademark of PRIDELIO Corporation."
		oRegHandler = Nothing
	End Sub
	
	Private Sub frmSplashScreen_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim iValue As Integer
        Dim procArray() As Process

        ' Both the current process and any other instance match by name; the other one is the
        ' first entry whose Id differs.
        procArray = System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)
        If procArray.Length > 1 Then
            Dim oOther As Process = procArray(0)
            If oOther.Id = System.Diagnostics.Process.GetCurrentProcess.Id Then oOther = procArray(1)
            ' ShowWindow with 1 restores the other window normally, then End stops this process
            ' before any form is shown.
            iValue = ShowWindow(CInt(oOther.MainWindowHandle), 1)
            iValue = SetForegroundWindow(CInt(oOther.MainWindowHandle))
            End
        End If

        Dim iPosX, iPosY As Integer

        Dim rect As Rectangle = Screen.PrimaryScreen.WorkingArea

        ' And evaluates both reads, and the form is placed manually only if both succeed. A saved
        ' point outside every monitor keeps the primary working area.
        If GetIntegerValueFromIniFile("Lab\Lab100\Settings", "MainWindowX", iPosX, True) And _
           GetIntegerValueFromIniFile("Lab\Lab100\Settings", "MainWindowY", iPosY, True) Then

            For i As Integer = 0 To Screen.AllScreens.Length - 1
                If iPosX >= Screen.AllScreens(i).WorkingArea.Left And iPosX <= Screen.AllScreens(i).WorkingArea.Right And _
                   iPosY >= Screen.AllScreens(i).WorkingArea.Top And iPosY <= Screen.AllScreens(i).WorkingArea.Bottom Then
                    rect = Screen.AllScreens(i).WorkingArea
                    Exit For
                End If
            Next

            Me.StartPosition = FormStartPosition.Manual
            ' For example, area left 0 and width 1920 with form width 400 gives x = 0 + 960 - 200
            ' = 760.
            Me.Location = New System.Drawing.Point(rect.Left + (rect.Size.Width \ 2) - (Me.Width \ 2), rect.Top + (rect.Size.Height \ 2) - (Me.Height \ 2))
        Else
            Me.StartPosition = FormStartPosition.CenterScreen
        End If

        ' Set before InitializeApplog and StartingMethod run.
        PATH_APP = My.Application.Info.DirectoryPath & "\"
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'We must be able to set the cursor
        picSplash.Cursor = System.Windows.Forms.Cursors.WaitCursor
        lblLicenseHolder.Cursor = System.Windows.Forms.Cursors.WaitCursor

        InitializeApplog()
        StartingMethod()

        TimerSplash.Interval = 200
        TimerSplash.Enabled = True

        Me.Refresh()
    End Sub

	Public Sub UnloadWindow()
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Close()
	End Sub
	
	Private Sub timerSplash_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerSplash.Tick
		' Disabled first so the main form is shown only once.
		TimerSplash.Enabled = False

        frmDigiLab.Show()
    End Sub

    Public WriteOnly Property LicenseHolderName() As String
        Set(ByVal value As String)
            lblLicenseHolder.Text = value
            ' Repaints at once, since the UI thread may be busy while the main form loads.
            lblLicenseHolder.Refresh()
        End Set
    End Property
End Class
