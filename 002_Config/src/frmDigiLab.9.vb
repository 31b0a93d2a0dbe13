' Validates and saves the configuration, handles license validation results from the shared
' license system, writes license and startup details to the day log, and sets the form's fixed
' captions. SaveConfigFileItems runs three checks in order (duplicate ports, no remaining UAPs,
' missing MSU drive). Only when all pass does it write layout, sources, preferences, MSU and COM
' settings, and the language registry value to the config file. LicenseValidationResult parses
' each returned license, accumulates a summary in m_sLicInfo and m_iLicCount, and shows that text
' in the tooltip, label and panel. InitializeApplog creates the APPLOG object that the other
' methods write through.
Option Strict Off
Option Explicit On

Imports LicenseParser

Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form
    Implements Pridelio.Shared.IApplicationSharedAction

    ''' <summary>
    ''' Delegate type for a handler that receives a window message by reference.
    ''' </summary>
    Private Delegate Sub WndProc_Delegate(ByRef eventArgs As Message)


    '--- Functions used in Animate Function (Mouse Tip Text help) -------
    '--------------------------------------------------------------------


    ' Screen dimensional coordinates


    Private Structure tXY
        ''' <summary>
        ''' Horizontal and vertical extent of a screen area, held as minimum and maximum pairs.
        ''' </summary>
        Dim lXmin As Integer
        Dim lXmax As Integer
        Dim lYmin As Integer
        Dim lYmax As Integer
    End Structure

    ''' <summary>
    ''' Returns True only when every check passes and the save sequence runs. The results of the
    ''' individual Save calls only clear change flags and never change the return value.
    ''' </summary>
    Private Function SaveConfigFileItems() As Boolean

        Dim bOK As Boolean = False
        Dim ps As New clsProgramSource

        ' Duplicate ports are checked first, so a group with duplicates and no UAPs reports only
        ' the duplicates.
        If IsDuplicatePortNumbers() = True Then

            ShowDuplicateWindow()

            bOK = False
        Else
            ' Counts the UAPs that are left. For example, 5 members with 5 marked deleted gives 0,
            ' so nothing is saved.
            If (GROUP.cGroupMembers.Count - m_lDeletedCount = 0) Then


                ShowNoStudsWindow()
                bOK = False
            Else

                If UI.lOperModeInConfigFile = OPERMODE_MSU Then 'MSU
                    ' With Option Strict Off, comparing a string to Nothing with = is also true
                    ' for an empty string, so a blank drive name is rejected too.
                    If MSUNew.Drive = Nothing Then
                        'No drive name - can't have MSU without drive name'
                        ShowNoMSUNameWindow()
                        Return False
                    End If
                End If

                ' Layout and application info are written before the sources and preferences.
                SetStatusBarText("Saving layout. Please wait...")
                SaveLayout(CONFIG_FILE_FULL_PATHNAME, False)
                SaveAppInfo(CONFIG_FILE_FULL_PATHNAME)

                SetStatusBarText("Saving program sources. Please wait...")

                'clear saved ps items'
                UI.ClearCollection(UI.cProgramSources)

                'copy ps items from temporary pscollection to Collection which is actually saved in config file'
                For Each ps In UI.cNewProgramSources
                    ' The saved collection is rebuilt from the working copy and keyed by
                    ' sConfigName. A duplicate config name makes Collection.Add raise an error,
                    ' which this method does not catch.
                    UI.cProgramSources.Add(ps, ps.sConfigName, Nothing, Nothing)
                Next ps

                ' The edited MSU settings become the active ones before the MSU path and COM port
                ' are written below.
                MSU = MSUNew
                MSU2 = MSUNew2
                MSU3 = MSUNew3
                MSU4 = MSUNew4

                'Note: FindWorstations saves current PortIDs to the config file'
                'Note2: these Program Sources & Video Sources calls are here for the cases when there is no mapping file & FindWorkstations is not used'
                If UI.cProgramSources.Count = 0 Then
                    ' When no program sources exist, the fixed set is added, so the config file
                    ' never receives an empty program source list from here.
                    AddFixedProgramSourcesToCollection(UI.cProgramSources)
                End If
                If SaveProgramSources(CONFIG_FILE_FULL_PATHNAME) Then 'the air sources are saved to Properties.AudioSources'
                    UI.bProgramSourcesChanged = False
                End If

                SetStatusBarText("Saving application preferencies. Please wait...")

                ' Each of these three saves clears the same flag, so bPropertiesChanged ends False
                ' if any one of them succeeds, even when the others fail.
                If SaveOperatingMode(CONFIG_FILE_FULL_PATHNAME) Then
                    UI.bPropertiesChanged = False
                End If
                If SaveScreenSize(CONFIG_FILE_FULL_PATHNAME) Then
                    UI.bPropertiesChanged = False
                End If
                If SaveIconSize(CONFIG_FILE_FULL_PATHNAME) Then
                    UI.bPropertiesChanged = False
                End If
                If SaveVideoSources(CONFIG_FILE_FULL_PATHNAME) Then
                    UI.bVideoSourcesChanged = False
                End If

                'Save MSUs'
                SaveMSUPath(CONFIG_FILE_FULL_PATHNAME, False)
                SaveCOMPort(CONFIG_FILE_FULL_PATHNAME)


                SetStatusBarText("Saving registry settings. Please wait...")

                'Note: if also ORIGINALLANGUAGE is written during UAP startup (after configuration) to demonstrate UAP startup works'
                If Val(TRANSLATION.OriginalLanguage) <> Val(TRANSLATION.DefaultLanguage) Then

                    'NOTE: during UAP startup (CUserSettings.vb) OriginalLanguage will be written with this value'
                    'NOTE 2: write DefaultLanguage equal to OriginalLanguage only at INIT at installation time not every time OriginaLanguage & DefaultLanguage different'
                    If clsRegistryHandler.WriteValueToSettingsBranch(clsRegistryHandler.RegistryBranch.LocalMachine, "DefaultLanguage", TRANSLATION.DefaultLanguage) Then
                        APPLOG.WriteLine("DefaultLanguage updated to registry: " & TRANSLATION.DefaultLanguage)
                        ' Syncs OriginalLanguage after a successful write, so later saves skip
                        ' this branch until DefaultLanguage changes again.
                        TRANSLATION.OriginalLanguage = Val(TRANSLATION.DefaultLanguage)
                    Else
                        APPLOG.WriteLine("Setting DefaultLanguage to registry failed")
                    End If

                End If
                bOK = True
                ps = Nothing
            End If
        End If


        Return bOK


    End Function

    ''' <summary>
    ''' The returned MsgBoxResult is not used; the box only informs.
    ''' </summary>
    Private Sub ShowNoStudsWindow()
        'can't save without studs in group'

        Dim answer As MsgBoxResult = MsgBox("Saving is impossible because" & Chr(13) & Chr(10) & _
                "no UAPs has been found!", MsgBoxStyle.Information, "Lab 100 Configuration")

    End Sub

    ''' <summary>
    ''' Student icons are redrawn before the modal message box appears.
    ''' </summary>
    Private Sub ShowDuplicateWindow()
        RefreshStudentIcons(False)

        Dim answer As MsgBoxResult = MsgBox("There are duplicate UAP Port numbers!" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                "Give individual port number for every UAP!", MsgBoxStyle.Information, "Lab 100 Configuration")
    End Sub

    Private Sub ShowNoMSUNameWindow()

        Dim answer As MsgBoxResult = MsgBox("MSU drive name is required if MSU is used!" & Chr(13) & Chr(10) & _
            "Define MSU drive from Audio Sources", MsgBoxStyle.Information, "Lab 100 Configuration")


    End Sub

    Private Sub ShowNoStudMediaPathWindow()

        Dim answer As MsgBoxResult = MsgBox("Student Media Path is required if MSU is used!" & Chr(13) & Chr(10) & _
            "Define Student Media Path from Audio Sources", MsgBoxStyle.Information, "Lab 100 Configuration")

    End Sub

    ''' <summary>
    ''' Every non-deleted student is passed to MarkDuplicatePositions. The loop does not stop at the
    ''' first duplicate, so all positions get checked, and True is returned if any call reported a
    ''' duplicate.
    ''' </summary>
    Private Function IsDuplicatePortNumbers() As Boolean
        Dim bDuplicates As Boolean = False 'marks if any of the port numbers (bases) are duplicate or not'

        Dim cStudent As New clsStudent
        For Each cStudent In GROUP.cGroupMembers
            If Not (cStudent.bDeleted) Then 'skip deleted studs'
                If MarkDuplicatePositions(cStudent.PortID, cStudent.DeviceID) Then bDuplicates = True
            End If

        Next cStudent
        cStudent = Nothing

        Return bDuplicates
    End Function

    ''' <summary>
    ''' Works in two modes chosen by m_bAddingLicense. In normal mode, a failed result or an empty
    ''' license list changes nothing and shows no message. In add mode, the combined licenses are
    ''' cleared first and the outcome is always shown to the user. In both modes, the label, tooltip
    ''' and settings button are updated afterwards, and any exception is logged and shown.
    ''' </summary>
    Public Sub LicenseValidationResult(ByVal result As Pridelio.Shared.ValidationResult) Implements Pridelio.Shared.IApplicationSharedAction.LicenseValidationResult

        Dim LicInfo As LicenseParser.LicenseInfo
        Dim sErr As String = ""


        Try

            APPLOG.WriteLine("<- LicenseValidationResult  result: " & result.Result.ToString())

            'not adding license'
            If m_bAddingLicense = False Then

                If result.Result = True Then

                    If result.Licenses.Count > 0 Then
                        APPLOG.WriteLine("   Licenses count: " & result.Licenses.Count)
                        ' The summary and count are reset only when licenses were returned.
                        ' Otherwise the previous text stays and is reapplied to the tooltip below.
                        m_sLicInfo = ""
                        m_iLicCount = 0

                        'Licenses parsing'
                        'NOTE: if a license info is shown, if displaying more than one license, separate license info!
                        For loopid As Integer = 0 To result.Licenses.Count - 1

                            LicInfo = LicenseParser.LicenseParser.ParseFile(result.Licenses(loopid))

                            ' Only licenses accepted by AddLicenseInfo are counted and summarised,
                            ' but every parsed license is logged. The BaseSystem value shown is
                            ' the combined flag at that moment, not the license's own field.
                            If AddLicenseInfo(LicInfo, sErr) Then 'Check - license object is added to FullLicense object'
                                m_sLicInfo = m_sLicInfo & "License: " & LicInfo.Name & Chr(13) & Chr(10) & _
                                "BaseSystem: " & BaseSystemExists.ToString & _
                                "  Hybrid: " & LicInfo.Hybrid.ToString & _
                                "  MaxClients:" & LicInfo.MaxClients.ToString & _
                                "  MSU: " & LicInfo.MSU.ToString & _
                                "  STS: " & LicInfo.STS.ToString & _
                                "  " & GetExpirationInfo(LicInfo) & _
                                Chr(13) & Chr(10)
                                m_iLicCount += 1
                            End If

                            WriteLicenseInfoToLog(LicInfo, sErr)

                        Next loopid

                        ' The missing-BaseSystem note is appended once, after all licenses have
                        ' been combined.
                        If BaseSystemExists = False Then
                            m_sLicInfo = m_sLicInfo & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "NOTE: BaseSystem license is missing! Configuration cannot be continued before appropiate license has been added."
                        End If

                    End If

                End If

            Else 'm_bAddingLicense = True'
                'add license'

                If result.Result = True Then

                    If result.Licenses.Count > 0 Then

                        ' Clearing first makes the combined totals reflect only the licenses in
                        ' this result, not those gathered earlier.
                        ClearLicenses() 'NOTE: must call this to clear lic collection - mod global var - which is used for gathering licenses'

                        APPLOG.WriteLine("   Licenses.Count: " & result.Licenses.Count)
                        m_sLicInfo = ""
                        m_iLicCount = 0

                        'Licenses parsing'
                        'NOTE: if a license info is shown, if displaying more than one license, separate license info!
                        For loopid As Integer = 0 To result.Licenses.Count - 1

                            LicInfo = LicenseParser.LicenseParser.ParseFile(result.Licenses(loopid))

                            If AddLicenseInfo(LicInfo, sErr) = True Then
                                m_iLicCount += 1
                                m_sLicInfo = m_sLicInfo & "License: " & LicInfo.Name & Chr(13) & Chr(10) & _
                                "BaseSystem: " & BaseSystemExists.ToString & _
                                "  Hybrid: " & LicInfo.Hybrid.ToString & _
                                "  MaxClients:" & LicInfo.MaxClients.ToString & _
                                "  MSU: " & LicInfo.MSU.ToString & _
                                "  STS: " & LicInfo.STS.ToString & _
                                "  " & GetExpirationInfo(LicInfo) & _
                                Chr(13) & Chr(10)
                            End If

                            WriteLicenseInfoToLog(LicInfo, sErr)
                        Next loopid

                        If BaseSystemExists = False Then
                            m_sLicInfo = m_sLicInfo & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "NOTE: BaseSystem license is missing! Configuration cannot be continued before appropiate license has been added."
                        End If


                        ' The accumulated summary is shown in a message box only in add mode.
                        MessageBox.Show("Active licenses:" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & m_sLicInfo, "Lab100 Configuration", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Else

                        ' A successful result with zero licenses is still reported as a failure,
                        ' using the result's error sub-code.
                        MessageBox.Show("Activating license failed!" & "   Error code " & result.ErrorSubCode & Chr(13) & Chr(10) & Chr(13) & Chr(10) & GetErrorText(result.ErrorSubCode), "Lab100 Configuration", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                        APPLOG.WriteLine("Activating license failed!  Error code " & result.ErrorSubCode & "  " & GetErrorText(result.ErrorSubCode))

                    End If

                Else

                    MessageBox.Show("Activating license failed!  Error code " & result.ErrorSubCode & Chr(13) & Chr(10) & Chr(13) & Chr(10) & GetErrorText(result.ErrorSubCode), "Lab100 Configuration", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    APPLOG.WriteLine("Activating license failed!  Error code " & result.ErrorSubCode & "  " & GetErrorText(result.ErrorSubCode))
                End If

            End If


            ' Runs after either mode, including failures, so the tooltip shows whatever m_sLicInfo
            ' currently holds.
            ToolTip1.SetToolTip(lblLic, m_sLicInfo)

            lblLic.Text = "Licence info"
            lblLicTitle.Text = "Licenses count: " & m_iLicCount

            ucBtnSettings.Enabled = True

            ' The license text box is refreshed only while its panel is visible.
            If pnlLic.Visible Then 'pnlLic'
                txtLic.Text = m_sLicInfo
            End If


            ' Logs the combined totals that AddLicenseInfo built up across all accepted licenses.
            WriteCombinedLicensesInfoToLog()

        Catch ex As Exception
            APPLOG.WriteLine("Exception: " & ex.Message)
            MessageBox.Show("License system exception." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                            "Exception: " & ex.Message, "Lab100 Configuration", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try


    End Sub

    ''' <summary>
    ''' Example: a license with Expires False gives "Expires: No". Otherwise the Expiration value
    ''' follows "Expires: ".
    ''' </summary>
    Private Function GetExpirationInfo(ByVal info As LicenseInfo) As String
        Dim result As String

        If info.Expires Then
            result = "Expires: " & info.Expiration
        Else
            result = "Expires: No"
        End If

        Return result
    End Function

    ''' <summary>
    ''' sErr is taken by value, so the closing separator line does not affect the caller. An sErr of
    ''' "X" ends the block with "--- X---", and an empty one ends it with a plain dash line.
    ''' </summary>
    Private Sub WriteLicenseInfoToLog(ByVal info As LicenseInfo, ByVal sErr As String)

        If sErr = "" Then
            sErr = "--------------------"
        Else
            sErr = "--- " & sErr & "---"
        End If

        APPLOG.WriteLine("")
        APPLOG.WriteLine("--- License info ---")
        APPLOG.WriteLine("Name: " & info.Name)
        APPLOG.WriteLine("BaseSystem: " & info.BaseSystem)
        APPLOG.WriteLine("Expires: " & info.Expires)
        APPLOG.WriteLine("Expiration: " & info.Expiration)
        APPLOG.WriteLine("Hybrid: " & info.Hybrid)
        APPLOG.WriteLine("InstallationID: " & info.InstallationID)
        APPLOG.WriteLine("MaxClients: " & info.MaxClients)
        APPLOG.WriteLine("MSU: " & info.MSU)
        APPLOG.WriteLine("STS: " & info.STS)
        APPLOG.WriteLine("SWID: " & info.SWID)
        APPLOG.WriteLine("User: " & info.User)
        APPLOG.WriteLine(sErr)

    End Sub

    ''' <summary>
    ''' Writes the totals held after all licenses were combined, not any single license's values.
    ''' </summary>
    Private Sub WriteCombinedLicensesInfoToLog()

        APPLOG.WriteLine("")
        APPLOG.WriteLine("--- Combined License info ---")
        APPLOG.WriteLine("Contains BaseSystem: " & BaseSystemExists.ToString())
        APPLOG.WriteLine("Max clients count: " & MaxClientsCount)
        APPLOG.WriteLine("Max Hybrid clients count: " & MaxHybridClientsCount)
        APPLOG.WriteLine("Max STS clients count: " & MaxSTSClientsCount)
        APPLOG.WriteLine("Max MSU count: " & MaxMSUCount)
        APPLOG.WriteLine("")

    End Sub

    Public Function GetSWIDs() As String() Implements Pridelio.Shared.IApplicationSharedAction.GetSWIDs


        ' The constant list is never empty, so the split branch is always taken and returns
        ' {"LB090", "LB100"}; empty entries between commas would be dropped.
        Dim SWIDs As String = "LB090,LB100"

        If Not String.IsNullOrEmpty(SWIDs) Then
            Dim swids_as() As String = SWIDs.Split(",".ToCharArray(), System.StringSplitOptions.RemoveEmptyEntries)
            Return swids_as
        Else
            'return nothing'
        End If


    End Function

    Private Sub InitializeApplog()

        Dim strResult As String = ""
        Dim fi As IO.FileInfo

        ' Sets the working directory to the executable's folder, so relative paths used afterwards
        ' resolve there.
        ChDir(My.Application.Info.DirectoryPath)

        APPLOG = New clsDayLog

        With APPLOG
            .FilePath = getCOMMON_DOC_DIR()
            ' The log goes to the common documents directory, and log files older than 7 days are
            ' kept only within that window.
            .DaysToKeepFiles = 7
            ' Spaces are removed from the first part only, so the name body becomes "Lab100
            ' Config".
            .NameBody = "Lab 100".Replace(" ", "") & " Config"

            .WriteLine("")
            .WriteLine("")
            .WriteLine("------ " & .NameBody & " started ---------")
            ' Debug lines are enabled only after the startup banner has been written.
            .DebugLines = True
        End With

        fi = New IO.FileInfo(Application.ExecutablePath)

        ' The executable file's last write time is logged as the build date.
        strResult = CStr(fi.LastWriteTime)

        APPLOG.WriteLine("")
        APPLOG.WriteLine("BUILD DATE:  " & strResult)
        APPLOG.WriteLine("UI version:  " & UI.AppVersion)

        APPLOG.WriteLine("")
        APPLOG.WriteLine("Environment")
        APPLOG.WriteLine(" CLRVersion         " & Environment.Version.ToString)
        APPLOG.WriteLine(" Platform           " & Environment.OSVersion.Platform.ToString)
        APPLOG.WriteLine(" OSVersion          " & Environment.OSVersion.Version.ToString)
        APPLOG.WriteLine(" MachineName        " & Environment.MachineName)
        APPLOG.WriteLine(" UserDomainName     " & Environment.UserDomainName)
        APPLOG.WriteLine(" UserName           " & Environment.UserName)
        APPLOG.WriteLine(" WorkingSet         " & Environment.WorkingSet.ToString)
        APPLOG.WriteLine("")

    End Sub


    ''' <summary>
    ''' Sets fixed English captions and tooltips for the window controls and the action buttons.
    ''' </summary>
    Public Sub SetCaptions()
        Me.lblHelp.Text = "Help"
        ToolTip1.SetToolTip(picMinimize, "Minimize")
        ToolTip1.SetToolTip(picClose, "Close")
        ToolTip1.SetToolTip(picMaximize, "Maximize")

        ucBtnPorts.Caption = "Find Workstations"
        ucBtnAudioSources.Caption = "Set Audio Sources"
        ucbtnAddLicense.Caption = "Add License ..."

        ucBtnVideoSources.Caption = "Set Video Sources"
        ucBtnVideoConnections.Caption = "Set Video Connections"

        ucBtnSave.Caption = "Save"
        ucBtnClose.Caption = "Exit"
        ucBtnSettings.Caption = "Set Default Settings"
    End Sub


End Class
