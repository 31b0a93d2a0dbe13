' Supplies translated UI text by loading one resource DLL per language and reading string
' resources from it. Setting DefaultLanguage gets the DLL file name from the registry through
' GetLanguageDllName and loads the DLL with LoadLibrary. It caches the handle under the key "Lang"
' plus the language number. text then reads strings with LoadString from the current handle and
' retries with language 1 when an entry is missing. Until a language has loaded, the current
' handle is 0 and text yields only the caller's default. Failures leave a message that
' LastErrorMsg returns once, and Class_Terminate_Renamed frees every cached handle.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Runtime.InteropServices

Friend Class clsTranslation

    Private Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As Integer
    Private Declare Function FreeLibrary Lib "kernel32" (ByVal hLibModule As Integer) As Integer
    Private Declare Function LoadString Lib "user32" Alias "LoadStringA" (ByVal hInstance As Integer, ByVal wID As Integer, ByVal lpBuffer As String, ByVal nBufferMax As Integer) As Integer

    ''' <summary>
    ''' Module handles keyed by "Lang" plus the language number. cKeys_RESOURCE_HANDLES stores the
    ''' same keys as items, because a Collection cannot list its keys, so both are always added to
    ''' together.
    ''' </summary>
    Private RESOURCE_HANDLES As New Collection
    Private cKeys_RESOURCE_HANDLES As New Collection

    Private CURRENT_LANGUAGE As Integer

    ''' <summary>
    ''' Handle that text reads from; it stays 0 until DefaultLanguage loads a DLL.
    ''' </summary>
    Private CURRENT_RESOURCE As Integer

    Private CURRENT_ENGLISH As Integer

    'Debug friendly error handling
    Private LAST_ERROR_MESSAGE As String

    Private REGKEY_LANGUAGESLIST As String

    Private Const LANG_SUCCESS As Short = 0
    Private Const ERRLANG_NOTINSTALLED As Short = -10
    Private Const ERRLANG_DLLNAMENOTFOUND As Short = -15
    Private Const ERRLANG_LOADLIBRARYFAILED As Short = -20
    Private Const ERRLANG_DLLNAMENOTSPECIFIED As Short = -25
    Private Const ERRLANG_LANGIDNOTSPECIFIED As Short = -35

    Private Const MSG_LANGRESOURCENOTLOADED As String = "Language resource could not be loaded."
    Private Const MSG_LANGIDNOTSPECIFIED As String = "Language identifier not specified."
    Private Const MSG_LANGDLLNOTSPECIFIED As String = "Language DLL name not specified."

    Private Const STRING_BUFFERSIZE As Short = 1024
    Private Const INIBUFFERSIZE As Short = 2048
    Private Const SPACECHAR_ASCII As Short = 32
    Private Const CHAR_LISTSEPARATOR As String = ","

    Private Const PREFIX_LANG As String = "Lang"

    Private Const LANG_UNDEFINED As Short = 0
    Private Const LANG_ENGLISH As Short = 1

    Private Const DEFAULT_LANGUAGESLISTBRANCH As String = "Languages"

    Private Const DEFAULT_LANGUAGE As Short = 1
    Private Const DEFAULT_RESDLLNAME As String = "Lab100Eng.DLL"

    ''' <summary>
    ''' Case-insensitive linear scan of the key list; a Nothing list gives False.
    ''' </summary>
    Private Function KeyExists(ByRef sKey As String, ByRef cKeysCollection As Collection) As Boolean
        KeyExists = False

        Dim ua As Integer
        Dim vItem As Object

        If cKeysCollection Is Nothing Then
            KeyExists = False
            Exit Function
        End If

        For Each vItem In cKeysCollection
            If UCase(vItem) = UCase(sKey) Then
                KeyExists = True
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Default property: builds app folder plus root plus the current language's short name plus
    ''' ".pdf". When that file is missing it uses language 1's short name instead, and it returns
    ''' that path without checking whether it exists.
    ''' </summary>
    Default Public ReadOnly Property DefaultHelpFile(ByVal sFileNameRoot As String) As String
        Get
            Dim sDefaultHelpFile As String

            sDefaultHelpFile = My.Application.Info.DirectoryPath & "\" & sFileNameRoot & LANGUAGE.GetShortLangName(CURRENT_LANGUAGE) & ".pdf"
            If Not FileExists(sDefaultHelpFile) Then
                sDefaultHelpFile = My.Application.Info.DirectoryPath & "\" & sFileNameRoot & LANGUAGE.GetShortLangName(1) & ".pdf"
            End If

            Return sDefaultHelpFile
        End Get
    End Property

    ''' <summary>
    ''' The setter reuses a cached handle when one exists; otherwise it loads the DLL from PATH_APP
    ''' and caches it. On any failure the current language and handle stay as they were and the
    ''' reason is left in LAST_ERROR_MESSAGE.
    ''' </summary>
    Public Property DefaultLanguage() As Integer
        Get
            DefaultLanguage = CURRENT_LANGUAGE
        End Get
        Set(ByVal Value As Integer)
            Dim sKey As String
            Dim bRetval As Boolean
            Dim nLanguageResourceID As Integer
            Dim sLanguageDllName As String
            Dim lErrCode As Integer

            sKey = PREFIX_LANG & CStr(Value)
            If KeyExists(sKey, cKeys_RESOURCE_HANDLES) Then

                nLanguageResourceID = RESOURCE_HANDLES.Item(sKey)
                CURRENT_LANGUAGE = Value
                CURRENT_RESOURCE = nLanguageResourceID
                LANGUAGE.CurrentLangNumber = Value

            Else

                bRetval = GetLanguageDllName(Value, sLanguageDllName, lErrCode)
                If bRetval Then
                    nLanguageResourceID = LoadLibrary(PATH_APP & sLanguageDllName)
                    ' LoadLibrary returns 0 on failure, so only a positive handle is cached and
                    ' made current.
                    If nLanguageResourceID > 0 Then
                        RESOURCE_HANDLES.Add(nLanguageResourceID, sKey)
                        cKeys_RESOURCE_HANDLES.Add(sKey, sKey)
                        CURRENT_LANGUAGE = Value
                        CURRENT_RESOURCE = nLanguageResourceID
                        LANGUAGE.CurrentLangNumber = Value
                    Else
                        LAST_ERROR_MESSAGE = MSG_LANGRESOURCENOTLOADED & vbCrLf & sLanguageDllName
                    End If
                End If

            End If
        End Set
    End Property

    Public Property LangListBranch() As String
        Get
            If Len(REGKEY_LANGUAGESLIST) > 0 Then
                LangListBranch = REGKEY_LANGUAGESLIST
            Else
                LangListBranch = DEFAULT_LANGUAGESLISTBRANCH
            End If
        End Get

        Set(ByVal Value As String)
            REGKEY_LANGUAGESLIST = Value
        End Set
    End Property

    ''' <summary>
    ''' Reading clears the message, so a second read returns an empty string.
    ''' </summary>
    Public ReadOnly Property LastErrorMsg() As String
        Get
            LastErrorMsg = LAST_ERROR_MESSAGE
            LAST_ERROR_MESSAGE = ""
        End Get
    End Property

    ''' <summary>
    ''' Returns the string for TransID from the current language, then from language 1, then
    ''' sDefaultText.
    ''' </summary>
    Public Function text(ByVal TransID As Integer, Optional ByVal sDefaultText As String = "") As String

        Dim strBuffer As String
        Dim hLibModule As Integer
        Dim sKey As String
        Dim sRetval1 As Integer
        Dim lErrCode As Integer
        Dim sLanguageDllName As String
        Dim sText As String
        Dim i As Integer
        Dim sChar As String

        strBuffer = New String(" "c, STRING_BUFFERSIZE)
        hLibModule = CURRENT_RESOURCE

        If hLibModule > 0 Then
            'UCS - Ansi/Unicode chars?
            sRetval1 = LoadString(hLibModule, TransID, strBuffer,
                                  STRING_BUFFERSIZE)
            'If language resource file didn't have the entry, try fall-back language
            If sRetval1 = 0 Then
                sKey = PREFIX_LANG & 1
                If KeyExists(sKey, cKeys_RESOURCE_HANDLES) Then
                    hLibModule = RESOURCE_HANDLES.Item(sKey)
                Else
                    If GetLanguageDllName(1, sLanguageDllName, lErrCode) Then
                        ' This fallback loads the DLL by its bare registry name, without PATH_APP,
                        ' so the Windows DLL search order decides which file is opened.
                        hLibModule = LoadLibrary(sLanguageDllName)
                        If hLibModule > 0 Then
                            RESOURCE_HANDLES.Add(hLibModule, PREFIX_LANG & 1)
                            cKeys_RESOURCE_HANDLES.Add(PREFIX_LANG & 1, PREFIX_LANG & 1)
                        Else
                            ' FAIL - DLL not loaded
                            LAST_ERROR_MESSAGE = MSG_LANGRESOURCENOTLOADED & vbCrLf & sLanguageDllName
                        End If
                    End If
                End If
                'UCS - Ansi/Unicode chars?
                sRetval1 = LoadString(hLibModule, TransID, strBuffer,
                                      STRING_BUFFERSIZE)
                ' LoadString returns the number of characters copied, so Left cuts the
                ' space-filled buffer down to the string; a result of 0 gives empty text.
                sText = Left(strBuffer, sRetval1)
            Else
                'UCS - Ansi/Unicode chars?
                sText = Left(strBuffer, sRetval1)
            End If
        Else
            sText = ""
        End If

        'remove nullchars from text (including those from 16-bit unicode)
        For i = 1 To Len(sText)
            ' Null characters are dropped one at a time, so "A" followed by a null becomes "A".
            sChar = Mid(sText, i, 1)
            If sChar <> vbNullChar Then
                text = text & Mid(sText, i, 1)
            End If
        Next

        ' An empty or missing translation is replaced by sDefaultText only when the caller gave
        ' one.
        If text = "" And sDefaultText.Length > 0 Then
            text = sDefaultText
        End If

    End Function

    ''' <summary>
    ''' Reads the DLL name from a string value, named by the language number, under
    ''' HKEY_LOCAL_MACHINE. An id of 0 or less returns False at once without touching sDllName.
    ''' </summary>
    Public Function GetLanguageDllName(ByVal vLangId As Integer, ByRef sDllName As String, ByRef lErrCode As Integer) As Boolean

        'Purpose    :   Returns dll name, given a language ID
        'Inputs     :   vLangID (language ID)
        'Outputs    :   sDllName (language dll name)
        '               lErrCode (error code, if applicable)
        'Returns    :   True = success, False = Failure
        If vLangId <= 0 Then
            lErrCode = ERRLANG_LANGIDNOTSPECIFIED
            LAST_ERROR_MESSAGE = MSG_LANGIDNOTSPECIFIED
            Exit Function
        End If

        Dim sResult As String
        Dim lValueDataType As Integer
        Dim sIniLanguageId As String

        sResult = ""
        lValueDataType = 0
        sIniLanguageId = CStr(vLangId)
        ' The key path is REGKEY_LANGUAGESLIST taken directly, not through LangListBranch,
        ' followed by \Languages.
        sResult = clsRegistryHandler.ReadStringValueFromKey(clsRegistryHandler.RegistryBranch.LocalMachine, REGKEY_LANGUAGESLIST & "\" & "Languages", sIniLanguageId, Nothing)

        If Len(sResult) = 0 Then
            sDllName = sResult
            lErrCode = ERRLANG_DLLNAMENOTSPECIFIED
            LAST_ERROR_MESSAGE = MSG_LANGDLLNOTSPECIFIED
            GetLanguageDllName = False
        Else
            sDllName = sResult
            lErrCode = LANG_SUCCESS
            GetLanguageDllName = True
        End If

    End Function

    ''' <summary>
    ''' Frees each loaded language DLL, then empties both collections and releases them.
    ''' </summary>
    Private Sub Class_Terminate_Renamed()

        Dim vItem As Object

        For Each vItem In RESOURCE_HANDLES
            FreeLibrary(vItem)
        Next vItem

        ClearCollection(RESOURCE_HANDLES)
        ClearCollection(cKeys_RESOURCE_HANDLES)

        cKeys_RESOURCE_HANDLES = Nothing
        RESOURCE_HANDLES = Nothing

    End Sub


    ''' <summary>
    ''' Removes the first item Count times, which empties the collection; Nothing is ignored.
    ''' </summary>
    Private Sub ClearCollection(ByRef cColl As Collection)
        Dim lItemCount As Integer
        Dim lItem As Integer

        If cColl Is Nothing Then Exit Sub

        lItemCount = cColl.Count
        For lItem = 1 To lItemCount
            cColl.Remove(1)
        Next
    End Sub
End Class
