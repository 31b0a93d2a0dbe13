Option Strict Off
Option Explicit On

''' <summary>
''' The console's settings in two INI files: bCommon True is the settings file shared by every
''' user of the classroom PC (Properties.ecf in the common documents folder, the file that Watch2
''' also reads), False the file of the Windows user (Settings.ecf in the local application data).
''' Sections are the old registry branches, e.g. "Lab\Lab100\Settings".
''' </summary>
Module modApplicationSettings

    Private Function SettingsFileName(ByVal bCommon As Boolean) As String
        Dim sFolder As String
        If bCommon Then
            Return getCOMMON_DOC_DIR() & "\" & FILE_NAME_PROPERTIES
        End If
        sFolder = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Pridelio", "Lab100")
        If Not System.IO.Directory.Exists(sFolder) Then System.IO.Directory.CreateDirectory(sFolder)
        Return System.IO.Path.Combine(sFolder, FILE_NAME_SETTINGS)
    End Function

    ''' <summary>
    ''' Returns False, and leaves sValue as it was, when the key is missing or empty.
    ''' </summary>
    Public Function GetStringValueFromIniFile(ByVal sSection As String, ByVal sKey As String, ByRef sValue As String, ByVal bCommon As Boolean) As Boolean
        Dim sRead As String
        Using oIni As New clsIniFileHandler(SettingsFileName(bCommon))
            sRead = oIni.GetValue(sSection, sKey)
        End Using
        If sRead = "" Then Return False
        sValue = sRead
        Return True
    End Function

    ''' <summary>
    ''' Returns False, and leaves lValue as it was, when the key is missing or not a number.
    ''' </summary>
    Public Function GetIntegerValueFromIniFile(ByVal sSection As String, ByVal sKey As String, ByRef lValue As Integer, ByVal bCommon As Boolean) As Boolean
        Dim sRead As String = ""
        Dim lRead As Integer
        If Not GetStringValueFromIniFile(sSection, sKey, sRead, bCommon) Then Return False
        If Not Integer.TryParse(sRead.Trim(), lRead) Then Return False
        lValue = lRead
        Return True
    End Function

    Public Function SetValueToIniFile(ByVal sSection As String, ByVal sKey As String, ByVal vValue As Object, ByVal bCommon As Boolean) As Boolean
        Using oIni As New clsIniFileHandler(SettingsFileName(bCommon))
            Return oIni.SetValue(sSection, sKey, CStr(vValue), True)
        End Using
    End Function

    ''' <summary>
    ''' A setting of the console in the shared file's application section.
    ''' </summary>
    Public Function GetApplicationCommonSettingString(ByVal sKey As String, ByRef sValue As String) As Boolean
        Return GetStringValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, sKey, sValue, True)
    End Function

    ''' <summary>
    ''' lValue gets lDefault when the setting is missing.
    ''' </summary>
    Public Function GetApplicationCommonSettingInteger(ByVal sKey As String, ByRef lValue As Integer, ByVal lDefault As Integer) As Boolean
        If GetIntegerValueFromIniFile(REGKEY_THISAPPLICATIONSETTINGS, sKey, lValue, True) Then Return True
        lValue = lDefault
        Return False
    End Function

End Module
