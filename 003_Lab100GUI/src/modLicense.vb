' Validates the application's licenses through the activation tool and adds up the limits of those
' it accepts. RequestLicense creates a LicenseHolder, then pumps Windows messages until
' UI.AppLicenseHolder is set. LicenseHolder.LicenseValidationResult sets it on success, after
' parsing each returned license and passing it to AddLicenseInfo, which adds to the shared client
' counters. A failed validation shows the error code and ends the process, so the wait finishes
' only on success.
Imports System.Configuration

Imports LicenseParser
Imports Pridelio.ActivationTool
Imports Pridelio.Shared

Friend Class modLicense

    Private Shared m_bHasLicense As Boolean
    Private Shared m_sUserName As String = "Requesting..."
    Private Shared m_licenseHolder As LicenseHolder

    ''' <summary>
    ''' Accepts only unexpired licenses whose SWID is "LB100"; otherwise it returns False with the
    ''' reason in sInfo. Flags add up separately: a license with both BaseSystem and STS adds
    ''' MaxClients to two counters, and MSU adds one per license whatever MaxClients is. Nothing
    ''' here resets the counters, so repeated calls keep adding.
    ''' </summary>
    Public Shared Function AddLicenseInfo(ByVal info As LicenseInfo, ByRef sInfo As String) As Boolean
        Dim dtNow As Date = Date.Now
        If info.SWID = "LB100" Then
            If info.Expires Then
                'Check if license not expired
                If info.Expiration.CompareTo(dtNow) < 0 Then
                    dtNow = info.Expiration

                    sInfo = "License expired"
                    Return False
                End If
            End If

            If info.BaseSystem Then
                nMaxClients += info.MaxClients
                ' With several base-system licenses, the name from the last one wins.
                m_sUserName = info.Name
            End If
            If info.MSU Then
                nMaxMSU += 1
            End If
            If info.STS Then
                bSTSMode = True
                nMaxClientsSTS += info.MaxClients
            End If
            If info.Hybrid Then
                bHybridMode = True
                nMaxClientsHybrid += info.MaxClients
            End If
            Return True
        Else
            sInfo = "License is NOT a Lab100 license: " + info.SWID
            Return False
        End If
    End Function
    Public Shared Sub RequestLicense()
        APPLOG.WriteLine("Requesting license ...")

        m_sUserName = TRANSLATION.text(11334, "Requesting...") 'Requesting...

        m_licenseHolder = New LicenseHolder()
        m_licenseHolder.Initialize()

        'wait for license holder object being assigned or user cancel
        While UI.AppLicenseHolder Is Nothing
            Application.DoEvents()
        End While
    End Sub

    Public Shared Property hasLicense() As Boolean
        Get
            Return m_bHasLicense
        End Get
        Set(ByVal Value As Boolean)
            m_bHasLicense = Value
        End Set
    End Property

    Public Shared ReadOnly Property UserName() As String
        Get
            Return m_sUserName
        End Get
    End Property

    Public Shared Sub WriteLicenseInfoToLog(ByVal info As LicenseInfo, ByVal sErr As String)

        ' An empty sErr means the license was accepted and gets a plain separator. Otherwise the
        ' rejection reason closes the block.
        If sErr = "" Then
            sErr = "--------------------"
        Else
            sErr = "--- " + sErr + "---"
        End If

        APPLOG.WriteLine("")
        APPLOG.WriteLine("--- License info ---")
        APPLOG.WriteLine("Name: " + info.Name)
        APPLOG.WriteLine("BaseSystem: " & info.BaseSystem)
        APPLOG.WriteLine("Expires: " & info.Expires)
        APPLOG.WriteLine("Expiration: " & info.Expiration)
        APPLOG.WriteLine("Hybrid: " & info.Hybrid)
        APPLOG.WriteLine("InstallationID: " + info.InstallationID)
        APPLOG.WriteLine("MaxClients: " & info.MaxClients)
        APPLOG.WriteLine("MSU: " & info.MSU)
        APPLOG.WriteLine("STS: " & info.STS)
        APPLOG.WriteLine("SWID: " + info.SWID)
        APPLOG.WriteLine("User: " + info.User)
        APPLOG.WriteLine(sErr)

    End Sub
    Public Shared Sub WriteCombinedLicensesInfoToLog()

        APPLOG.WriteLine("")
        APPLOG.WriteLine("--- Combined License info ---")
        APPLOG.WriteLine("Max Base system clients count: " & nMaxClients)
        APPLOG.WriteLine("Max Hybrid clients count: " & nMaxClientsHybrid)
        APPLOG.WriteLine("Max STS clients count: " & nMaxClientsSTS)
        APPLOG.WriteLine("Max MSU count: " & nMaxMSU)
        APPLOG.WriteLine("")

    End Sub
End Class

Friend Class LicenseHolder : Implements IApplicationSharedAction

    Private activationToolForm As ActivationToolForm

    Public m_licenseInfo As List(Of LicenseInfo)


    Public Sub Initialize()
        activationToolForm = ActivationToolForm.CreateActivationToolInstance(Me, System.Configuration.ConfigurationManager.AppSettings)
        activationToolForm.PerformGenericValidation()

    End Sub


    ''' <summary>
    ''' hasLicense is True when at least one parsed license passed AddLicenseInfo.
    ''' UI.AppLicenseHolder is set even when none did, and that is what ends the wait loop in
    ''' RequestLicense.
    ''' </summary>
    Public Sub LicenseValidationResult(ByVal result As Pridelio.Shared.ValidationResult) Implements Pridelio.Shared.IApplicationSharedAction.LicenseValidationResult

        APPLOG.WriteLine("<- LicenseValidationResult  result: " + result.Result.ToString())

        Dim bHasLic As Boolean = False
        Dim sErr As String = ""

        If (result.Result) Then
            'License validated sucessfully, use the license

            If result.Licenses.Count > 0 Then

                m_licenseInfo = New List(Of LicenseInfo)

                For Each sLicense As String In result.Licenses
                    Dim info As LicenseInfo = LicenseParser.LicenseParser.ParseFile(sLicense)

                    sErr = ""
                    If (modLicense.AddLicenseInfo(info, sErr)) Then
                        'add license
                        m_licenseInfo.Add(info)
                        bHasLic = True
                    End If

                    'Write parsed license info to log
                    modLicense.WriteLicenseInfoToLog(info, sErr)

                Next

            End If

            modLicense.hasLicense = bHasLic
            UI.AppLicenseHolder = Me

            modLicense.WriteCombinedLicensesInfoToLog()
            frmSplashScreen.LicenseHolderName = modLicense.UserName

        Else
            'Validation exception encountered. Display generic error code and ending application. Please consult documentation for details.
            MessageBox.Show("License exception!   Error code: " + result.ErrorSubCode.ToString() + vbCrLf + vbCrLf + GetErrorText(result.ErrorSubCode), "Lab100", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            APPLOG.WriteLine("License exception  Error code " & result.ErrorSubCode & "  " + GetErrorText(result.ErrorSubCode))
            End
        End If

        ' Reached only on success, since End stops the process on failure.
        DirectCast(activationToolForm, System.ComponentModel.Component).Dispose()
        activationToolForm = Nothing

    End Sub

    ''' <summary>
    ''' Both IDs are offered to the activation tool, but AddLicenseInfo accepts only LB100. LB090
    ''' licenses are logged with a rejection reason and are not counted.
    ''' </summary>
    Public Function GetSWIDs() As String() Implements Pridelio.Shared.IApplicationSharedAction.GetSWIDs
        'LB090, LB100
        Dim setting As String = "LB090,LB100"

        If Not String.IsNullOrEmpty(setting) Then
            Return setting.Split(",".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
        Else
            Return Nothing
        End If

    End Function




End Class
