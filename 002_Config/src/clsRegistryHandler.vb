' Reads and writes values in the Windows registry for a fixed settings key, and lists the names
' under a fixed languages key. Each shared method maps a RegistryBranch value to a root hive,
' opens (or, for writes, creates) the subkey, does one operation, and closes the key in a Finally
' block. The listed exception types are caught and logged through WriteExceptionToLog or APPLOG.
' The caller then gets a fallback instead: Nothing, the supplied default, or False. No state is
' kept between calls, so the methods can be called in any order.
Imports Microsoft.Win32

Public Class clsRegistryHandler

    ''' <summary>
    ''' Path below the hive that every *Settings* helper uses; it is public so callers can pass it
    ''' to the *FromKey and *ToBranch methods themselves.
    ''' </summary>
    Public Const settingsBranch As String = "Software\Pridelio\Lab\Lab100\Settings"
    Private Const languagesBranch As String = "Software\Pridelio\Lab\Lab100\Languages"
    'this class can read/write settings from locations:
    'Microsoft.Win32.Registry.Localmachine: current local machine, registry is same for all users
    'Microsoft.Win32.Registry.CurrentUser: registry of current user, this means the user who logs in. to Windows. We might have a situation when Config.exe is run by administrator
    'even though students work on this machine  -> HK_CURRENT_USER contains only AdminYrityksenNimi. We should always save settings under HK_Localmachine

    Public Enum RegistryBranch
        ''' <summary>
        ''' Each member selects one root hive. Any other integer matches none of the If tests in the
        ''' methods, so regKey stays Nothing and the method takes its not-found path.
        ''' </summary>
        LocalMachine = 1
        CurrentUser = 2
        ClassesRoot = 3
    End Enum

    ''' <summary>
    ''' Chooses whether GetBranchContents returns the key's value names or its subkey names.
    ''' </summary>
    Public Enum RegistryItem
        Value = 0
        Key = 1
    End Enum

    ''' <summary>
    ''' Always reads from LocalMachine and returns value names only, not their data; the result is
    ''' Nothing when the key is missing or cannot be read.
    ''' </summary>
    Public Shared Function GetLanguageIDs() As String()

        Return GetBranchContents(RegistryBranch.LocalMachine, RegistryItem.Value, languagesBranch)

    End Function

    ' Reads an array of values (or names) stored in a registry branch
    Public Shared Function GetBranchContents(ByVal reg As RegistryBranch, ByVal item As RegistryItem, ByVal sKey As String) As String()

        Dim regKey As RegistryKey = Nothing
        Dim sNames() As String = Nothing
        Try
            If reg = RegistryBranch.CurrentUser Then _
            regKey = Registry.CurrentUser.OpenSubKey(sKey)

            If reg = RegistryBranch.LocalMachine Then _
            regKey = Registry.LocalMachine.OpenSubKey(sKey)

            If reg = RegistryBranch.ClassesRoot Then
                regKey = Registry.ClassesRoot.OpenSubKey(sKey)

            End If

            ' Returning inside Try still runs Finally, which skips Close because regKey is
            ' Nothing.
            If regKey Is Nothing Then Return Nothing  'if key could not be found, exit Function

            ' If item matches neither member, sNames stays Nothing and that is what is returned.
            If item = RegistryItem.Value Then sNames = regKey.GetValueNames()
            If item = RegistryItem.Key Then sNames = regKey.GetSubKeyNames()

        Catch ex As ArgumentNullException
            ' Unlike the other methods, these handlers log nothing; every caught failure just
            ' yields Nothing.
            sNames = Nothing
        Catch ex As ArgumentException
            sNames = Nothing
        Catch ex As ObjectDisposedException
            sNames = Nothing
        Catch ex As System.IO.IOException
            sNames = Nothing
        Catch ex As UnauthorizedAccessException
            sNames = Nothing
        Catch ex As Security.SecurityException
            sNames = Nothing
        Finally
            If regKey IsNot Nothing Then regKey.Close()

        End Try
        Return sNames

    End Function

    ''' <summary>
    ''' Passes False for bVerifyValue, so the 0,0 bounds are ignored and any stored value is
    ''' returned, e.g. 500 stays 500.
    ''' </summary>
    Public Shared Function ReadDwordValueFromSettings(ByVal reg As RegistryBranch, ByVal sValueName As String, ByVal iDefaultValue As Integer) As Integer

        Return ReadDwordValueFromKey(reg, settingsBranch, sValueName, iDefaultValue, 0, 0, False)


    End Function
    ''' <summary>
    ''' Leaves bVerifyValue at its default of True, so the read value must lie between iMinValue and
    ''' iMaxValue.
    ''' </summary>
    Public Shared Function ReadDwordValueFromSettings(ByVal reg As RegistryBranch, ByVal sValueName As String, ByVal iDefaultValue As Integer, ByVal iMinValue As Integer, ByVal iMaxValue As Integer) As Integer

        Return ReadDwordValueFromKey(reg, settingsBranch, sValueName, iDefaultValue, iMinValue, iMaxValue)

    End Function

    Public Shared Function ReadDwordValueFromKey(ByVal reg As RegistryBranch, ByVal sKey As String, ByVal sValueName As String, ByVal iDefaultValue As Integer, ByVal iMinValue As Integer, ByVal iMaxValue As Integer, Optional ByVal bVerifyValue As Boolean = True) As Integer
        Dim regKey As RegistryKey = Nothing
        ' Starting from the default means a missing key or a caught exception still leaves a
        ' usable result, which then goes through the range check below.
        Dim iReadValue As Integer = iDefaultValue
        Try
            If reg = RegistryBranch.CurrentUser Then _
            regKey = Registry.CurrentUser.OpenSubKey(sKey)

            If reg = RegistryBranch.LocalMachine Then _
            regKey = Registry.LocalMachine.OpenSubKey(sKey)

            If reg = RegistryBranch.ClassesRoot Then _
            regKey = Registry.ClassesRoot.OpenSubKey(sKey)

            If regKey Is Nothing Then
                APPLOG.WriteLine("Reading " & sValueName & " from registry failed. Registry branch " & sKey & " cannot be found -> Default value used: " & iDefaultValue.ToString)

            Else
                ' A missing value name returns iDefaultValue; the Object result is converted to
                ' Integer on assignment.
                iReadValue = regKey.GetValue(sValueName, iDefaultValue)
            End If

        Catch ex As ArgumentNullException
            WriteExceptionToLog(ex)
        Catch ex As ArgumentException
            WriteExceptionToLog(ex)
        Catch ex As ObjectDisposedException
            WriteExceptionToLog(ex)

        Catch ex As System.IO.IOException
            WriteExceptionToLog(ex)

        Catch ex As UnauthorizedAccessException
            WriteExceptionToLog(ex)

        Catch ex As Security.SecurityException
            WriteExceptionToLog(ex)

        Finally
            If regKey IsNot Nothing Then regKey.Close()

        End Try

        If bVerifyValue Then
            ' Both bounds are inclusive. With min 1 and max 10, a stored 0 or 11 is logged and
            ' replaced by the default, while 1 and 10 are kept. The default itself is not checked
            ' against the range.
            If iReadValue < iMinValue Or iReadValue > iMaxValue Then
                APPLOG.WriteLine(sValueName & " in registry was out of range: " & iReadValue.ToString & " -> Default value used: " & iDefaultValue.ToString)
                iReadValue = iDefaultValue
            End If
        End If

        Return iReadValue

    End Function

    Public Shared Function ReadStringValueFromSettings(ByVal reg As RegistryBranch, ByVal sValueName As String, ByVal sDefaultValue As String) As String
        Return ReadStringValueFromKey(reg, settingsBranch, sValueName, sDefaultValue)
    End Function

    Public Shared Function ReadStringValueFromKey(ByVal reg As RegistryBranch, ByVal sKey As String, ByVal sValueName As String, ByVal sDefaultValue As String) As String

        Dim regKey As RegistryKey = Nothing
        ' Every failure path below sets sDefaultValue explicitly, so this empty start value only
        ' matters if GetValue itself returns Nothing.
        Dim sReadValue As String = ""
        Try
            If reg = RegistryBranch.CurrentUser Then _
            regKey = Registry.CurrentUser.OpenSubKey(sKey)

            If reg = RegistryBranch.LocalMachine Then _
            regKey = Registry.LocalMachine.OpenSubKey(sKey)

            If reg = RegistryBranch.ClassesRoot Then _
            regKey = Registry.ClassesRoot.OpenSubKey(sKey)

            ' Returning here still closes nothing in Finally, since no key was opened.
            If regKey Is Nothing Then
                APPLOG.WriteLine("Reading " & sValueName & " from registry failed. Registry branch " & sKey & " cannot be found -> Default value used: " & sDefaultValue)
                Return sDefaultValue
            Else
                ' A missing value name yields sDefaultValue; the Object result is converted to
                ' String on assignment.
                sReadValue = regKey.GetValue(sValueName, sDefaultValue)
            End If

        Catch ex As ArgumentNullException
            WriteExceptionToLog(ex)
            sReadValue = sDefaultValue
        Catch ex As ArgumentException
            WriteExceptionToLog(ex)
            sReadValue = sDefaultValue
        Catch ex As ObjectDisposedException
            WriteExceptionToLog(ex)
            sReadValue = sDefaultValue
        Catch ex As System.IO.IOException
            WriteExceptionToLog(ex)
            sReadValue = sDefaultValue

        Catch ex As UnauthorizedAccessException
            WriteExceptionToLog(ex)
            sReadValue = sDefaultValue

        Catch ex As Security.SecurityException
            WriteExceptionToLog(ex)
            sReadValue = sDefaultValue

        Finally
            If regKey IsNot Nothing Then regKey.Close()

        End Try

        Return sReadValue

    End Function

    Public Shared Function WriteValueToSettingsBranch(ByVal reg As RegistryBranch, ByVal sValueName As String, ByVal oValue As Object) As Boolean

        ' Same as WriteValueToBranch, with the fixed settings path.
        Return WriteValueToBranch(reg, Config.clsRegistryHandler.settingsBranch, sValueName, oValue)
    End Function
    Public Shared Function WriteValueToBranch(ByVal reg As RegistryBranch, ByVal sKey As String, ByVal sValueName As String, ByVal oValue As Object) As Boolean

        'if issues with writing to HK local machine, open registry editor by starting regedit from command line and grant necessary permissions on Pridelio\lab registry key
        Dim regKey As RegistryKey = Nothing
        Dim jobOK As Boolean = False
        Try
            ' CreateSubKey opens the key for writing and creates any missing part of the path. A
            ' write can therefore succeed where the matching read would have found no key.
            If reg = RegistryBranch.CurrentUser Then _
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(sKey)

            If reg = RegistryBranch.LocalMachine Then _
            regKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(sKey)

            If reg = RegistryBranch.ClassesRoot Then _
            regKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(sKey)

            If regKey Is Nothing Then
                APPLOG.WriteLine("Writing " & sValueName & " to registry failed. Registry branch " & sKey & " cannot be opened for writing")

            Else
                ' The .NET SetValue picks the registry type from the runtime type of oValue: an
                ' Integer is stored as a DWORD and a String as a string value, which match
                ' ReadDwordValueFromKey and ReadStringValueFromKey.
                regKey.SetValue(sValueName, oValue)
                ' Set only after SetValue returns, so any caught exception leaves the result
                ' False.
                jobOK = True
            End If
        Catch ex As ArgumentNullException
            WriteExceptionToLog(ex)
        Catch ex As ArgumentException
            WriteExceptionToLog(ex)
        Catch ex As ObjectDisposedException
            WriteExceptionToLog(ex)
        Catch ex As System.IO.IOException
            WriteExceptionToLog(ex)
        Catch ex As UnauthorizedAccessException
            WriteExceptionToLog(ex)
        Catch ex As Security.SecurityException
            WriteExceptionToLog(ex)
        Finally
            If regKey IsNot Nothing Then regKey.Close()

        End Try

        Return jobOK

    End Function

    Public Shared Function DeleteValueFromBranch(ByVal reg As RegistryBranch, ByVal sKey As String, ByVal sValueName As String) As Boolean

        Dim regKey As RegistryKey = Nothing
        Dim bOK As Boolean = False
        Try
            ' The True argument opens the key writable, which DeleteValue requires.
            If reg = RegistryBranch.CurrentUser Then _
            regKey = Registry.CurrentUser.OpenSubKey(sKey, True)

            If reg = RegistryBranch.LocalMachine Then _
            regKey = Registry.LocalMachine.OpenSubKey(sKey, True)

            If reg = RegistryBranch.ClassesRoot Then _
            regKey = Registry.ClassesRoot.OpenSubKey(sKey, True)

            If regKey Is Nothing Then
                APPLOG.WriteLine("Deleting " & sValueName & " from registry failed. Registry branch " & sKey & " cannot be found ")
                bOK = False
            Else
                ' The .NET DeleteValue throws ArgumentException when the name does not exist. That
                ' is caught below, logged, and reported as False, so deleting an absent value
                ' counts as a failure.
                regKey.DeleteValue(sValueName)
                bOK = True
            End If
        Catch ex As ArgumentNullException
            WriteExceptionToLog(ex)
        Catch ex As ArgumentException
            WriteExceptionToLog(ex)
        Catch ex As ObjectDisposedException
            WriteExceptionToLog(ex)
        Catch ex As System.IO.IOException
            WriteExceptionToLog(ex)
        Catch ex As UnauthorizedAccessException
            WriteExceptionToLog(ex)
        Catch ex As Security.SecurityException
            WriteExceptionToLog(ex)
        Finally
            ' Closing in Finally releases the handle on success, on a logged exception and on the
            ' not-found path alike.
            If regKey IsNot Nothing Then regKey.Close()

        End Try

        Return bOK

    End Function

End Class
