' Reads and writes Windows registry values under a chosen root: local machine, current user or
' classes root. Each method maps RegistryBranch to a root key, opens the subkey, does one read or
' write and closes the key in Finally. A missing key or an exception yields the caller's default,
' Nothing or False. Exceptions are shown in a message box, and readers note missing keys in
' APPLOG. The Settings and language helpers only fix the subkey path and forward to the general
' Key and Branch methods.
Imports Microsoft.Win32

Public Class clsRegistryHandler

    Public Const settingsBranch As String = "Software\Pridelio\Lab\Lab100\Settings"
    Const languagesBranch As String = "Software\Pridelio\Lab\Lab100\Languages"

    ''' <summary>
    ''' Any value outside these three opens no key, and each method then treats it as a missing key.
    ''' </summary>
    Public Enum RegistryBranch

        LocalMachine = 1
        CurrentUser = 2
        ClassesRoot = 3
    End Enum
    Public Enum RegistryItem

        Value = 0
        Key = 1
    End Enum
    ''' <summary>
    ''' Returns the value names under the languages key of the local machine, or Nothing when that
    ''' key is absent.
    ''' </summary>
    Public Shared Function GetLanguageIDs() As String()
        'Returning installed languages. No error handling done

        Return GetBranchContents(RegistryBranch.LocalMachine, RegistryItem.Value, languagesBranch)
    End Function

    Public Shared Function GetBranchContents(reg As RegistryBranch, item As RegistryItem, sKey As String) As String()
        'Returning all Subkeys or values of given key
        Dim asReturn As String() = Nothing

        ' This stays Nothing unless reg matches a branch and the subkey exists.
        Dim regkey As RegistryKey = Nothing
        Try

            If reg = RegistryBranch.CurrentUser Then _
 regkey = Registry.CurrentUser.OpenSubKey(sKey)
            If reg = RegistryBranch.LocalMachine Then _
 regkey = Registry.LocalMachine.OpenSubKey(sKey)
            If reg = RegistryBranch.ClassesRoot Then _
 regkey = Registry.ClassesRoot.OpenSubKey(sKey)

            If regkey Is Nothing Then
                asReturn = Nothing
                Exit Try
            End If

            ' RegistryItem picks value names or subkey names. The array is empty, not Nothing,
            ' when the key exists but holds no items.
            If item = RegistryItem.Value Then asReturn = regkey.GetValueNames
            If item = RegistryItem.Key Then asReturn = regkey.GetSubKeyNames


        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            If Not regkey Is Nothing Then regkey.Close()
        End Try
        Return asReturn

    End Function

    ''' <summary>
    ''' Passes False for verification, so this overload never applies a range check and the two
    ''' zeros are unused.
    ''' </summary>
    Public Shared Function ReadDwordValueFromSettings(reg As RegistryBranch, sValueName As String, iDefaultValue As Integer) As Integer

        Return clsRegistryHandler.ReadDwordValueFromKey(reg, clsRegistryHandler.settingsBranch, sValueName, iDefaultValue, 0, 0, False)

    End Function

    Public Shared Function ReadDwordValueFromSettings(reg As RegistryBranch, sValueName As String, iDefaultValue As Integer, iMinValue As Integer, iMaxValue As Integer) As Integer

        Return clsRegistryHandler.ReadDwordValueFromKey(reg, clsRegistryHandler.settingsBranch, sValueName, iDefaultValue, iMinValue, iMaxValue, True)

    End Function
    Public Shared Function ReadDwordValueFromKey(reg As RegistryBranch, sKey As String, sValueName As String, iDefaultValue As Integer, iMinValue As Integer, iMaxValue As Integer, Optional bVerifyValue As Boolean = True) As Integer
        'Reading given Valuename from given key in registry  returning default if not successful

        Dim iReturnValue As Integer
        iReturnValue = iDefaultValue

        Dim regkey As RegistryKey = Nothing
        Try

            If reg = RegistryBranch.CurrentUser Then _
                regkey = Registry.CurrentUser.OpenSubKey(sKey)
            If reg = RegistryBranch.LocalMachine Then _
                regkey = Registry.LocalMachine.OpenSubKey(sKey)
            If reg = RegistryBranch.ClassesRoot Then _
                regkey = Registry.ClassesRoot.OpenSubKey(sKey)

            If regkey Is Nothing Then
                APPLOG.WriteLine("Reading " & sValueName & " from registry failed. Registry branch " & _
                                sKey & " cannot be found -> Default value used: " & iDefaultValue.ToString)
                Exit Try
            End If
            ' GetValue returns Object, which is narrowed to Integer here. If the stored data
            ' cannot convert, the exception is caught and the default stays. The default also
            ' comes back when the value name is absent.
            iReturnValue = regkey.GetValue(sValueName, iDefaultValue)
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            If Not regkey Is Nothing Then regkey.Close()
        End Try

        ' The inclusive range check also runs when the default was used. With min 1 and max 10, a
        ' stored 0 or 11 becomes the default, while 1 and 10 pass. A default outside the range is
        ' logged and still returned.
        If bVerifyValue Then
            If iReturnValue < iMinValue Or iReturnValue > iMaxValue Then
                APPLOG.WriteLine(sValueName & " in registry was out of range: " & iReturnValue.ToString & " -> Default value used: " & iDefaultValue.ToString)
                iReturnValue = iDefaultValue
            End If
        End If

        Return iReturnValue

    End Function

    Public Shared Function ReadStringValueFromSettings(reg As RegistryBranch, sValueName As String, sDefaultValue As String) As String
        'Reading given Valuename in settings from registry  returning default if not successful

        Return ReadStringValueFromKey(reg, clsRegistryHandler.settingsBranch, sValueName, sDefaultValue)

    End Function

    Public Shared Function ReadStringValueFromKey(reg As RegistryBranch, sKey As String, sValueName As String, sDefaultValue As String) As String
        'Reading given Valuename In given key from registry  returning default if not successful
        Dim sReturnValue As String = sDefaultValue
        Dim regkey As RegistryKey = Nothing
        Try

            If reg = RegistryBranch.CurrentUser Then _
            regkey = Registry.CurrentUser.OpenSubKey(sKey)
            If reg = RegistryBranch.LocalMachine Then _
 regkey = Registry.LocalMachine.OpenSubKey(sKey)
            If reg = RegistryBranch.ClassesRoot Then _
 regkey = Registry.ClassesRoot.OpenSubKey(sKey)

            If regkey Is Nothing Then
                APPLOG.WriteLine("Reading " & sValueName & " from registry failed. Registry branch " & _
                                sKey & " cannot be found -> Default value used: " & sDefaultValue)
                ' A Return inside Try still runs Finally, which skips Close because the key is
                ' Nothing.
                Return sDefaultValue
            End If

            ' If an exception is thrown here, the result stays sDefaultValue.
            sReturnValue = regkey.GetValue(sValueName, sDefaultValue)

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            If Not regkey Is Nothing Then regkey.Close()
        End Try


        Return sReturnValue


    End Function

    Public Shared Function WriteValueToSettingsBranch(reg As RegistryBranch, sValueName As String, oValue As Object) As Boolean

        Return WriteValueToBranch(reg, clsRegistryHandler.settingsBranch, sValueName, oValue)

    End Function

    Public Shared Function WriteValueToBranch(reg As RegistryBranch, sKey As String, sValueName As String, oValue As Object) As Boolean
        'Writing given value to given valuename In given branch.
        'Return value tells success status
        Dim regkey As RegistryKey = Nothing
        Dim bReturnValue As Boolean = False
        Try

            ' CreateSubKey opens the key for writing and creates any missing part of the path,
            ' unlike OpenSubKey in the readers.
            If reg = RegistryBranch.CurrentUser Then _
            regkey = Registry.CurrentUser.CreateSubKey(sKey)
            If reg = RegistryBranch.LocalMachine Then _
 regkey = Registry.LocalMachine.CreateSubKey(sKey)
            If reg = RegistryBranch.ClassesRoot Then _
 regkey = Registry.ClassesRoot.CreateSubKey(sKey)

            If regkey Is Nothing Then
                APPLOG.WriteLine("Writing " & sValueName & " to registry failed. Registry branch " & _
                                sKey & " cannot be opened for writing")
            Else
                ' The registry type follows the object's type, so an Integer is stored as a DWORD
                ' and a String as a string value.
                regkey.SetValue(sValueName, oValue)
                bReturnValue = True
            End If

            ' An exception or a Nothing key gives False.

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            If Not regkey Is Nothing Then regkey.Close()
        End Try

        Return bReturnValue


    End Function

End Class
