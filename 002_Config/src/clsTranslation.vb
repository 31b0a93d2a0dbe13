' Looks up localized strings in per-language resource DLLs whose file names are stored as registry
' values under HKEY_LOCAL_MACHINE. GetLanguageDllName turns a language number into a DLL name.
' Text loads that DLL with LoadLibrary on first use, caches the module handle under a "Lang<n>"
' key, and reads the string with LoadString. The DefaultLanguage setter switches language only
' after the DLL file is found, and DefaultHelpFile picks a PDF by the short language name.
' Failures are not raised but recorded in LAST_ERROR_MESSAGE, which LastErrorMsg hands out once.
Imports Microsoft.Win32
Friend Class clsTranslation
	'----------------------------------------------------------------------------------------------
	'------------------------------- DECLARATIONS SECTION -----------------------------------------
	'----------------------------------------------------------------------------------------------
	Private Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" ( ByVal lpLibFileName As String) As Integer
	Private Declare Function FreeLibrary Lib "kernel32" (  ByVal hLibModule As Integer) As Integer
	Private Declare Function LoadString Lib "user32" Alias "LoadStringA" ( ByVal hInstance As Integer,  ByVal wID As Integer,  ByVal lpBuffer As String,  ByVal nBufferMax As Integer) As Integer
	
	'----------------------------------------------------------------------------------------------
	'------------------------------------- CLASS VARIABLES ----------------------------------------
	'----------------------------------------------------------------------------------------------
	Private RESOURCE_HANDLES As New Collection
	''' <summary>
	''' Holds each key as its own item so KeyExists can enumerate the keys in use; it must stay in
	''' step with RESOURCE_HANDLES.
	''' </summary>
	Private cKeys_RESOURCE_HANDLES As New Collection
	
	Private m_lOriginalLanguage As Integer
	Private m_sHelpFile As String
	
	''' <summary>
	''' Declared without a type, so it holds whatever DefaultLanguage was given, and it is Nothing
	''' until a set succeeds.
	''' </summary>
	Private CURRENT_LANGUAGE
	''' <summary>
	''' Handle Text uses when no language number is passed; while it is zero or negative, that path
	''' returns an empty string.
	''' </summary>
	Private CURRENT_RESOURCE As Integer
	Private CURRENT_ENGLISH As Integer
	Private LAST_ERROR_MESSAGE As String
	''' <summary>
	''' An empty value means LangListBranch reports DEFAULT_LANGUAGESLISTBRANCH instead.
	''' </summary>
	Private REGKEY_LANGUAGESLIST As String
	
	'----------------------------------------------------------------------------------------------
	'------------------------------------- CLASS CONSTANTS ----------------------------------------
	'----------------------------------------------------------------------------------------------
	
	'Return Codes
	Private Const LANG_SUCCESS As Short = 0
	''' <summary>
	''' Codes written to lErrCode by GetLanguageDllName: LANG_SUCCESS (0) when a name is found,
	''' negative values on failure.
	''' </summary>
	Private Const ERRLANG_NOTINSTALLED As Short = - 10
	Private Const ERRLANG_DLLNAMENOTFOUND As Short = - 15
	Private Const ERRLANG_LOADLIBRARYFAILED As Short = - 20
	Private Const ERRLANG_DLLNAMENOTSPECIFIED As Short = - 25
	Private Const ERRLANG_LANGIDNOTSPECIFIED As Short = - 35
	
	'Corresponding Error Messages
	Private Const MSG_LANGRESOURCENOTLOADED As String = "Language resource could not be loaded."
	Private Const MSG_LANGIDNOTSPECIFIED As String = "Language identifier not specified."
	Private Const MSG_LANGDLLNOTSPECIFIED As String = "Language DLL name not specified."
	
	'Values used
	Private Const STRING_BUFFERSIZE As Short = 1024
	Private Const INIBUFFERSIZE As Short = 2048
	
	Private Const SPACECHAR_ASCII = &H20s
	Private Const CHAR_LISTSEPARATOR As String = ","
	
	''' <summary>
	''' Cache key prefix, so language 3 is stored under "Lang3".
	''' </summary>
	Private Const PREFIX_LANG As String = "Lang"
	
	'Language Numbers (ORIGINAL)
	Private Const LANG_UNDEFINED As Short = 0
	Private Const LANG_ENGLISH As Short = 1
	
	'Defaults
	Private Const DEFAULT_LANGUAGESLISTBRANCH As String = "Languages"
	Private Const DEFAULT_LANGUAGE As Short = 1
	Private Const DEFAULT_RESDLLNAME As String = "Lab100Eng.DLL"
	'----------------------------------------------------------------------------------------------
	'------------------------------------- PRIVATE METHODS ----------------------------------------
	'----------------------------------------------------------------------------------------------
	
	'--------------------------------------------------------------------------------------------
	' Function that checks whether key exists in Collection
	' ======================================
	Private Function KeyExists(ByRef sKey As String, ByRef cKeysCollection As Collection) As Boolean
		
		' Compares upper-cased text, so "lang3" matches "Lang3"; the scan is linear, and a Nothing
		' collection yields False without enumerating.
		Dim vKey As Object
		
		KeyExists = False
		
		If cKeysCollection Is Nothing Then
			KeyExists = False
		Else
			For Each vKey In cKeysCollection
				If UCase(vKey) = UCase(sKey) Then
					KeyExists = True
					Exit For
				End If
			Next vKey
		End If
		
	End Function
	'----------------------------------------------------------------------------------------------
	'------------------------------------- PUBLIC ITEMS  ------------------------------------------
	'----------------------------------------------------------------------------------------------
	
	Default Public ReadOnly Property DefaultHelpFile(ByVal sFileNameRoot As String) As String
		Get
	        ' As the Default property, obj("Manual") with language 2 gives <app
	        ' dir>\ManualGer.pdf; CInt of an unset CURRENT_LANGUAGE is 0, which GetShortLangName
	        ' maps to "Eng".
	        Dim fullPath As String
			fullPath = My.Application.Info.DirectoryPath & "\" & sFileNameRoot & GetShortLangName(CInt(CURRENT_LANGUAGE)) & ".pdf"
	        ' The "Eng" fallback path is returned whether or not that file exists.
	        If Not System.IO.File.Exists(fullPath) Then
	            fullPath = My.Application.Info.DirectoryPath & "\" & sFileNameRoot & GetShortLangName(1) & ".pdf"
	        End If
	        Return fullPath
		End Get
	End Property
	
	'--------------------------------------------------------------------------------------------
	' Set the current language to use within the program
	' ======================================
	Public Property DefaultLanguage() As Object
		Get
			
			' Returns the stored value unchanged, which is Nothing before the first successful
			' set.
			DefaultLanguage = CURRENT_LANGUAGE
			
		End Get
		Set(ByVal Value)
			
			Dim sDllName As String
			Dim lErrCode As Integer

			' The previous error is cleared, so after a successful set LastErrorMsg returns an
			' empty string.
			sDllName = ""
			LAST_ERROR_MESSAGE = ""

			' The file must exist under PATH_APP before the language switches. On either failure
			' CURRENT_LANGUAGE keeps its old value, and the message names the DLL, which is empty
			' when the registry had no name; this replaces any message GetLanguageDllName wrote.
			If GetLanguageDllName(Value, sDllName, lErrCode) Then
				If System.IO.File.Exists(PATH_APP & sDllName) = True Then
					CURRENT_LANGUAGE = Value
					' LANGUAGE.CurrentLangNumber receives the same number so the two stay in step.
					LANGUAGE.CurrentLangNumber = Value
				Else
					LAST_ERROR_MESSAGE = MSG_LANGRESOURCENOTLOADED & vbNewLine & sDllName
				End If
			Else
				LAST_ERROR_MESSAGE = MSG_LANGRESOURCENOTLOADED & vbNewLine & sDllName
			End If
			
		End Set
	End Property
	'--------------------------------------------------------------------------------------------
	' Set/Get the original language in which the software was shipped
	' (User could have upgrated)
	' ======================================
	Public Property OriginalLanguage() As Integer
		Get
			
			' Kept only as stored; setting it loads no resource and changes no other member.
			OriginalLanguage = m_lOriginalLanguage
			
		End Get
		Set(ByVal Value As Integer)
			
			m_lOriginalLanguage = Value
			
		End Set
	End Property
	'--------------------------------------------------------------------------------------------
	' Set/return the registry key branch where the installed languages
	' list can be found
	' ======================================
	Public Property LangListBranch() As String
		Get
			
			' With no branch set, GetLanguageDllName reads under "Languages\Languages", because it
			' appends "\Languages" to this value.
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
	'--------------------------------------------------------------------------------------------
	' Return the last error messages
	' ======================================
	Public ReadOnly Property LastErrorMsg() As String
		Get
			
			' Reading clears the message, so a second read without a new failure returns an empty
			' string.
			LastErrorMsg = LAST_ERROR_MESSAGE
			LAST_ERROR_MESSAGE = ""
			
		End Get
	End Property
	'--------------------------------------------------------------------------------------------
	' Returns the specified resource ID
	' ======================================
	Public ReadOnly Property Text(ByVal lResourceId As Integer, Optional ByVal lLanguage As Integer = LANG_UNDEFINED) As String
		Get
			
			' A nonzero lLanguage uses that language's DLL, loading and caching it on first use,
			' while 0 (LANG_UNDEFINED, the default) uses CURRENT_RESOURCE. The result is
			' LoadString's text, or an empty string when no handle is available or the ID is
			' absent.
			Dim lBytesWritten As Integer
			Dim lHandle As Integer
			Dim lErrCode As Integer
			' Space-filled buffer of STRING_BUFFERSIZE characters that LoadString writes into;
			' longer resource strings come back truncated.
			Dim sString As New String(" "c, STRING_BUFFERSIZE)
			Dim sDllName As String
			Dim sKey As String
			
			' Any nonzero value, negative included, counts as True here.
			If lLanguage Then
				sKey = PREFIX_LANG & lLanguage
				If KeyExists(sKey, cKeys_RESOURCE_HANDLES) Then
					lHandle = RESOURCE_HANDLES.Item(sKey)
				Else
					If GetLanguageDllName(lLanguage, sDllName, lErrCode) Then
						' The name from the registry is passed as read, so the Windows DLL search
						' order locates it, unlike the PATH_APP check in DefaultLanguage.
						lHandle = LoadLibrary(sDllName)
						If lHandle > 0 Then
							' Only successful loads are cached, so a language that failed is
							' retried on every call.
							RESOURCE_HANDLES.Add(lHandle, PREFIX_LANG & lLanguage)
							cKeys_RESOURCE_HANDLES.Add(PREFIX_LANG & lLanguage, PREFIX_LANG & lLanguage)
						Else
							LAST_ERROR_MESSAGE = MSG_LANGRESOURCENOTLOADED & vbNewLine & sDllName
						End If
					End If
				End If
			Else
				lHandle = CURRENT_RESOURCE
			End If
			
			If lHandle > 0 Then
				' LoadString returns the number of characters copied, or 0 for a missing ID, so
				' Left either trims the padding or yields an empty string.
				lBytesWritten = LoadString(lHandle, lResourceId, sString, STRING_BUFFERSIZE)
				Text = Left(sString, lBytesWritten)
			Else
				Text = ""
			End If
			
		End Get
	End Property
	'--------------------------------------------------------------------------------------------
	' Returns the specified language name
	' ======================================
	Public Function GetLanguageDllName(ByVal vLangId As Object, ByRef sDllName As String, ByRef lErrCode As Integer) As Boolean
		
		' Reads the registry value named by the language id under
		' HKEY_LOCAL_MACHINE\<LangListBranch>\Languages; for example, id 2 reads value "2". The
		' Boolean result comes from assigning 0 or 1: 1 (True) with lErrCode 0 when a name is
		' found, and 0 (False) otherwise.
		Dim sKeyValue As String
		
		GetLanguageDllName = 0
		' Only Nothing is rejected here; any other id, 0 included, goes on to the registry lookup.
		If IsNothing(vLangId) Then
			lErrCode = ERRLANG_LANGIDNOTSPECIFIED
			LAST_ERROR_MESSAGE = MSG_LANGIDNOTSPECIFIED
			Exit Function
		End If
		
		sKeyValue = clsRegistryHandler.ReadStringValueFromKey(clsRegistryHandler.RegistryBranch.LocalMachine, LangListBranch & "\" & "Languages", vLangId, "")
		' An empty result gives ERRLANG_DLLNAMENOTSPECIFIED and leaves sDllName empty.
		If Len(sKeyValue) = 0 Then
			sDllName = sKeyValue
			lErrCode = ERRLANG_DLLNAMENOTSPECIFIED
			LAST_ERROR_MESSAGE = MSG_LANGDLLNOTSPECIFIED
			GetLanguageDllName = 0
		Else
			sDllName = sKeyValue
			lErrCode = LANG_SUCCESS
			GetLanguageDllName = 1
		End If
		
	End Function
	''' <summary>
	''' Maps a language number to the short tag used in help file names; for example, 70 gives
	''' "EngUS", and numbers not listed, such as 8 or 35, fall to "Eng" just like 1. lLangNumber is
	''' ByRef but never changed.
	''' </summary>
	Public Function GetShortLangName(ByRef lLangNumber As Integer) As String
		
		Select Case lLangNumber
			Case 1
				GetShortLangName = "Eng"
			Case 2
				GetShortLangName = "Ger"
			Case 3
				GetShortLangName = "Fre"
			Case 4
				GetShortLangName = "Ita"
			Case 5
				GetShortLangName = "Spa"
			Case 6
				GetShortLangName = "Swe"
			Case 7
				GetShortLangName = "Fin"
				
			Case 11
				GetShortLangName = "Dutch"
			Case 12
				GetShortLangName = "Port"
			Case 13
				GetShortLangName = "Lat"
			Case 14
				GetShortLangName = "Rus"
			Case 15
				GetShortLangName = "ChinaSimp"
			Case 16
				GetShortLangName = "Kor"
			Case 17
				GetShortLangName = "Hindi"
			Case 18
				GetShortLangName = "Jap"
				
			Case 19
				GetShortLangName = "Arab"
			Case 20
				GetShortLangName = "Dan"
			Case 21
				GetShortLangName = "Bul"
			Case 22
				GetShortLangName = "Cat"
			Case 23
				GetShortLangName = "Czech"
			Case 24
				GetShortLangName = "Greek"
			Case 25
				GetShortLangName = "Heb"
			Case 26
				GetShortLangName = "Pol"
			Case 27
				GetShortLangName = "RhaeRom"
			Case 28
				GetShortLangName = "Rom"
			Case 29
				GetShortLangName = "Nor"
			Case 30
				GetShortLangName = "Ice"
				
			Case 40
				GetShortLangName = "Afr"
			Case 41
				GetShortLangName = "Alb"
			Case 42
				GetShortLangName = "Basque"
			Case 43
				GetShortLangName = "Belarus"
			Case 44
				GetShortLangName = "Brazil"
			Case 45
				GetShortLangName = "BrazPort"
			Case 46
				GetShortLangName = "ChinaTrad"
			Case 47
				GetShortLangName = "Cro"
			Case 48
				GetShortLangName = "Est"
			Case 49
				GetShortLangName = "Fae"
			Case 50
				GetShortLangName = "Farsi"
			Case 51
				GetShortLangName = "Hun"
			Case 52
				GetShortLangName = "Ind"
			Case 53
				GetShortLangName = "Latv"
			Case 54
				GetShortLangName = "Lit"
			Case 55
				GetShortLangName = "Serb"
			Case 56
				GetShortLangName = "Slo"
			Case 57
				GetShortLangName = "Sloven"
			Case 58
				GetShortLangName = "Thai"
			Case 59
				GetShortLangName = "Tur"
			Case 60
				GetShortLangName = "Ukr"
			Case 61
				GetShortLangName = "Viet"
				
			Case 70
				GetShortLangName = "EngUS"
			Case Else
				GetShortLangName = "Eng"
				
		End Select
		
	End Function
	'---------------------------------------------------------------------------------------------
	' Terminate class
	' ====================================
	Private Sub Class_Terminate_Renamed()
		
		' Frees every cached handle before clearing the collections, since the handles are only
		' reachable through RESOURCE_HANDLES.
		Dim lResource As Object
		
		For	Each lResource In RESOURCE_HANDLES
			FreeLibrary(lResource)
		Next lResource
		
		ClearCollection(RESOURCE_HANDLES)
		ClearCollection(cKeys_RESOURCE_HANDLES)
		cKeys_RESOURCE_HANDLES = Nothing
		RESOURCE_HANDLES = Nothing
		
	End Sub
	Private Sub ClearCollection(ByRef cColl As Collection)
		
		' Removes index 1 Count times: each removal shifts the rest down, and the For bound is
		' fixed when the loop starts.
		Dim i As Integer
		
		If Not cColl Is Nothing Then
			For i = 1 To cColl.Count
				cColl.Remove(1)
			Next i
		End If
		
	End Sub
End Class
