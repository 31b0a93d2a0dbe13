Imports System.Runtime.InteropServices
''' <summary>
''' Wraps the ANSI kernel32 INI-file functions for the file set through FileName. Section names and
''' section lines are cached in collections that GetSectionNames and GetSectionContents refill.
''' </summary>
Class clsPrivateProfile
    '-----------------------------------------------------------------------------
    'list Private profile's declare function
    '-----------------------------------------------------------------------------

    Private Declare Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileIntA" _
    (ByVal lpSectionName As String, _
     ByVal lpKeyName As String, ByVal nDefault As Integer, _
     ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' The "A" aliases take ANSI strings. The API writes into the string passed as
    ''' lpReturnedString, so callers must preallocate it (Space$) with at least nSize characters.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias _
    "GetPrivateProfileStringA" (ByVal lpSectionName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, ByVal lpReturnedString As String, _
    ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    Private Declare Function GetPrivateProfileSection Lib "kernel32" Alias _
    "GetPrivateProfileSectionA" (ByVal lpSectionName As String, _
     ByVal lpReturnedString As String, ByVal nSize As Integer, _
     ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Fills the buffer with section names separated by null characters and closed by a second
    ''' null.
    ''' </summary>
    Private Declare Function GetPrivateProfileSectionNames Lib "kernel32" Alias _
    "GetPrivateProfileSectionNamesA" (ByVal lpszReturnBuffer As String, _
    ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ' Plain LPStr: Mono cannot pass Nothing (delete a key or section) as a Declare's default
    ' by-reference string.
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias _
    "WritePrivateProfileStringA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpSectionName As String, _
    <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpString As String, _
    ByVal lpFileName As String) As Integer

    Private Declare Function WritePrivateProfileSection Lib "kernel32" Alias _
    "WritePrivateProfileSectionA" (ByVal lpSectionName As String, _
    ByVal lpString As String, ByVal lpFileName As String) As Integer

    Private Declare Function FormatMessage Lib "kernel32" Alias "FormatMessageA" _
    (ByVal dwFlags As Integer, ByRef lpSource As Integer, _
     ByVal dwMessageId As Integer, ByVal dwLanguageId As Integer, _
     ByVal lpBuffer As String, ByVal nSize As Integer, ByRef Arguments As Object) As Integer

    Private Declare Function GetLastError Lib "kernel32" Alias "GetLastError" () As Integer

    '-----------------------------------------------------------------------------
    'list private profile's constants
    '-----------------------------------------------------------------------------
    Private Const DEFAULT_BUFFERSIZE As Short = 2048
    ''' <summary>
    ''' -1 means no write has failed yet. After a failed write, LastError holds the Win32 code
    ''' instead.
    ''' </summary>
    Private Const ERRCODE_NOERROR As Short = -1&
    Const MESSAGE_BUFFER_SIZE As Short = 256
    Const FORMAT_MESSAGE_FROM_SYSTEM As Integer = &H1000
    Private m_sFileName As String

    '-----------------------------------------------------------------------------
    'list private profile's local variables
    '-----------------------------------------------------------------------------
    Private m_lBufferSize As Integer
    Private m_lLastError As Integer
    Private m_sLastErrorMessage As String
    Private m_colSectionNames As New Collection
    Private m_colSectionContents As New Collection

    'A known problem with the original get/set private in c++ was that the changes were cached by the kernel
    'and were not necessarily written to the file system.
    'To force a flush of the cache, call the following subroutine.
    Public Sub FlushCachedStrings()
        ' Passing Nothing for section, key and value makes WritePrivateProfileString flush its
        ' cached copy of the file to disk. The return value is not checked.
        WritePrivateProfileString(Nothing, Nothing, Nothing, m_sFileName)
        Application.DoEvents()
    End Sub

    Private Function GetFormattedSystemMessage(ByVal lSystemErrorCode As Integer) As String
        Dim lLength As Integer
        Dim sBuffer As String
        sBuffer = Space$(MESSAGE_BUFFER_SIZE)

        ' FORMAT_MESSAGE_FROM_SYSTEM looks the code up in the system message table. The returned
        ' count excludes the terminating null, so Left$ drops the unused padding. An unknown code
        ' returns 0 and gives an empty string.
        lLength = FormatMessage(FORMAT_MESSAGE_FROM_SYSTEM, 0, lSystemErrorCode, 0, sBuffer, MESSAGE_BUFFER_SIZE, 0)
        If lLength > 0 Then
            GetFormattedSystemMessage = Left$(sBuffer, lLength)
        Else
            GetFormattedSystemMessage = ""
        End If

    End Function

    ''' <summary>
    ''' Loads every "key=value" line of the section into m_colSectionContents, using each line's
    ''' text as both item and key.
    ''' </summary>
    Public Function GetSectionContents(ByRef sSectionName As String) As Boolean
        Dim lReturnedBufferLength, lReturnedBufferSize, lReturnedBytesToEndOfBuffer As Integer
        Dim sTempBuffer As String
        Dim vRegistrySections() As String
        Dim lRegistrySectionLowerBound As Integer
        Dim lRegistrySectionUpperBound As Integer
        Dim lCounter As Integer
        Dim lCollectionCount As Integer
        Dim lLoopCounterCurrentSection As Integer

        'returns the number of bytes buffered back to the string type variable
        'registrySectionNames.
        'NB: if this function returns a value = m_lBufferSize-2, then the buffer
        'is too small to contain the complete list of section names and you
        'should increase the buffersize and run the function again.
        lReturnedBufferSize = m_lBufferSize
        ' nSize is a character count and equals the buffer length, so the API never writes past
        ' the string.
        sTempBuffer = Space$(m_lBufferSize)
        lReturnedBufferLength = GetPrivateProfileSection(sSectionName, sTempBuffer, lReturnedBufferSize, m_sFileName)

        If lReturnedBufferLength = (m_lBufferSize - 2) Then
        End If

        vRegistrySections = Split(Left$(sTempBuffer, lReturnedBufferLength), vbNullChar)   'convert entire string to array
        lRegistrySectionLowerBound = LBound(vRegistrySections)
        lRegistrySectionUpperBound = UBound(vRegistrySections)

        'empty the collection class before loading it
        lCollectionCount = m_colSectionContents.Count
        ' Count is taken before the loop, and removing item 1 each time shifts the rest down. This
        ' empties the 1-based collection without skipping items.
        For lLoopCounterCurrentSection = 1 To lCollectionCount
            m_colSectionContents.Remove(1)
        Next lLoopCounterCurrentSection

        'populate a collection class with the contents of the integer file
        For lCounter = lRegistrySectionLowerBound To lRegistrySectionUpperBound
            ' Collection keys are unique and compared without case. Two entries with the same text
            ' make Add throw ArgumentException.
            If vRegistrySections(lCounter) <> "" Then
                m_colSectionContents.Add(vRegistrySections(lCounter), vRegistrySections(lCounter), , )
            End If
        Next lCounter

        GetSectionContents = True

    End Function

    Public Function SectionNameCount() As Integer
        SectionNameCount = m_colSectionNames.Count
    End Function

    ''' <summary>
    ''' The index is 1-based, from 1 to SectionNameCount. It only reflects the file as of the last
    ''' GetSectionNames call.
    ''' </summary>
    Public Function GetSectionName(ByRef lIndex As Integer) As String
        GetSectionName = m_colSectionNames(lIndex)
    End Function

    ''' <summary>
    ''' Refreshes m_colSectionNames from FileName. Call it before SectionNameCount, GetSectionName
    ''' or SectionName.
    ''' </summary>
    Public Function GetSectionNames() As Boolean

        Dim lReturnedBufferLength As Integer, lReturnedBufferSize As Integer
        Dim sTempBuffer As String
        Dim vRegistrySections() As String
        Dim lRegistrySectionLowerBound As Integer
        Dim lRegistrySectionUpperBound As Integer
        Dim lCounter As Integer
        Dim lCollectionCount As Integer
        Dim lLoopCounterCurrentSection As Integer

        'returns the number of bytes buffered back to the string type variable
        'registrySectionNames.
        'NB: if this function returns a value = m_lBufferSize-2, then the buffer
        'is too small to contain the complete list of section names and you
        'should increase the buffersize and run the function again.
        lReturnedBufferSize = m_lBufferSize
        sTempBuffer = Space$(m_lBufferSize)
        lReturnedBufferLength = GetPrivateProfileSectionNames(sTempBuffer, lReturnedBufferSize, m_sFileName)

        If lReturnedBufferLength = (m_lBufferSize - 2) Then
        End If

        ' Trim the data string & decrement returned length by 1
        If lReturnedBufferLength > 0 Then
            ' A length of 0 clears the buffer, so Left$ never receives a negative length.
            sTempBuffer = Left$(sTempBuffer, lReturnedBufferLength - 1)
        Else
            sTempBuffer = ""
        End If

        vRegistrySections = Split(sTempBuffer, vbNullChar)    'convert entire string to array
        lRegistrySectionLowerBound = LBound(vRegistrySections)
        lRegistrySectionUpperBound = UBound(vRegistrySections)

        'empty the collection class before loading it
        lCollectionCount = m_colSectionNames.Count
        For lLoopCounterCurrentSection = 1 To lCollectionCount
            m_colSectionNames.Remove(1)
        Next lLoopCounterCurrentSection

        'populate a collection class with the contents of the integer file
        For lCounter = lRegistrySectionLowerBound To lRegistrySectionUpperBound
            ' A section name that repeats, ignoring case, makes Add throw ArgumentException.
            If vRegistrySections(lCounter) <> "" Then
                m_colSectionNames.Add(vRegistrySections(lCounter), vRegistrySections(lCounter), , )
            End If
        Next lCounter

        GetSectionNames = True

    End Function

    ''' <summary>
    ''' Reads from sFileName, not FileName. A missing file returns "0" without calling the API, so
    ''' callers cannot tell it apart from a stored "0".
    ''' </summary>
    Public Function GetStringValueFromFile(ByRef sSection As String, ByRef sKey As String, ByRef sFileName As String) As String

        Dim lReturnedBufferLength As Integer
        Dim lReturnedBufferSize As Integer
        Dim sTempBuffer As String

        If System.IO.File.Exists(sFileName) = False Then
            Return "0"
        End If

        'returns the number of bytes buffered back to the string type variable
        'sStringValue.
        'NB: if this function returns a value = m_lBufferSize-2, then the buffer
        'is too small to contain the complete list of section names and you
        'should increase the buffersize and run the function again.
        lReturnedBufferSize = m_lBufferSize
        sTempBuffer = Space$(m_lBufferSize)
        ' An absent section or key makes the API copy the default text, so callers get "#VALUE NOT
        ' FOUND#" rather than an empty string.
        lReturnedBufferLength = GetPrivateProfileString(sSection, sKey, "#VALUE NOT FOUND#", sTempBuffer, lReturnedBufferSize, sFileName)

        If lReturnedBufferLength = Me.m_lBufferSize - 2 Then
        End If

        GetStringValueFromFile = Left$(sTempBuffer, lReturnedBufferLength)

    End Function

    Public Function GetStringValue(ByRef sSection As String, ByRef sKey As String) As String

        Dim lReturnedBufferLength As Integer
        Dim lReturnedBufferSize As Integer
        Dim sTempBuffer As String

        'returns the number of bytes buffered back to the string type variable
        'sStringValue.
        'NB: if this function returns a value = m_lBufferSize-2, then the buffer
        'is too small to contain the complete list of section names and you
        'should increase the buffersize and run the function again.
        lReturnedBufferSize = m_lBufferSize
        sTempBuffer = Space$(m_lBufferSize)
        ' Same result as GetStringValueFromFile, but reads the file named by FileName and returns
        ' no "0" for a missing file.
        lReturnedBufferLength = GetPrivateProfileString(sSection, sKey, "#VALUE NOT FOUND#", sTempBuffer, lReturnedBufferSize, m_sFileName)

        If lReturnedBufferLength = Me.m_lBufferSize - 2 Then
        End If

        GetStringValue = Left$(sTempBuffer, lReturnedBufferLength)

    End Function

    Public Function GetIntegerValue(ByRef sSection As String, ByRef sKey As String) As Integer

        Dim lReturnedBufferLength As Integer
        Dim lReturnedBufferSize As Integer
        Dim sTempBuffer As String

        lReturnedBufferSize = m_lBufferSize
        sTempBuffer = Space$(m_lBufferSize)
        ' A missing key and a value that is not an integer both give the default 0, the same as a
        ' stored 0.
        lReturnedBufferLength = GetPrivateProfileInt(sSection, sKey, 0, m_sFileName)

        Return lReturnedBufferLength

    End Function

    Public ReadOnly Property LastError() As Integer
        Get
            LastError = m_lLastError
        End Get
    End Property

    Public ReadOnly Property LastErrorMessage() As String
        Get
            LastErrorMessage = m_sLastErrorMessage
        End Get
    End Property

    Public Property FileName() As String
        Get
            FileName = m_sFileName
        End Get
        Set(ByVal sFileName As String)
            m_sFileName = sFileName
        End Set
    End Property

    Public Property BufferSize() As Integer
        Get
            BufferSize = m_lBufferSize
        End Get
        Set(ByVal lBufferSize As Integer)
            ' The buffer never drops below 2048 characters. Setting 100 stores 2048, and setting
            ' 4096 stores 4096.
            If lBufferSize < DEFAULT_BUFFERSIZE Then
                m_lBufferSize = DEFAULT_BUFFERSIZE
            Else
                m_lBufferSize = lBufferSize
            End If
        End Set
    End Property

    Public Function SectionName(ByRef lIndex As Integer) As String
        SectionName = m_colSectionNames(lIndex)
    End Function

    ''' <summary>
    ''' Passing Nothing as sValue removes the key, and Nothing as sKey removes the whole section.
    ''' Returns True on success. On failure, the error is recorded in LastError and
    ''' LastErrorMessage, shown and logged.
    ''' </summary>
    Public Function WriteStringValue(ByRef sSection As String, ByRef sKey As String, ByRef sValue As String) As Boolean

        Dim lReturn As Integer
        Dim lLen As Integer
        Dim sTextToWrite As String

        'The contents of the ini file are cached - to force a flush (and write immediately to the filesystem) call
        'FlushCachedStrings.
        'If the write is unsuccessful, show and log the errorcode and its message text.

        lReturn = WritePrivateProfileString(sSection, sKey, sValue, m_sFileName)
        If lReturn Then
            WriteStringValue = True
        Else
            ' Declare functions capture the Win32 error, so read it here before another API call
            ' can replace it.
            m_lLastError = Err.LastDllError
            m_sLastErrorMessage = GetFormattedSystemMessage(m_lLastError)
            MessageBox.Show(m_sLastErrorMessage.ToString & " " & m_lLastError)
            WriteStringValue = False
            APPLOG.WriteLine("WritePrivateProfileString failed with error code: " & m_lLastError)
            APPLOG.WriteLine("System error message: " & m_sLastErrorMessage)
        End If

    End Function

    ''' <summary>
    ''' Replaces all lines of the section with sSectionContents, given as null-separated "key=value"
    ''' lines. A failure is recorded and shown but not logged.
    ''' </summary>
    Public Function WriteSection(ByRef sSection As String, ByRef sSectionContents As String) As Boolean

        Dim lReturn As Integer
        Dim lLen As Integer
        Dim sTextToWrite As String

        lReturn = WritePrivateProfileSection(sSection, sSectionContents, m_sFileName)

        If lReturn Then
            WriteSection = True
        Else
            m_lLastError = Err.LastDllError
            m_sLastErrorMessage = GetFormattedSystemMessage(m_lLastError)
            MessageBox.Show(m_sLastErrorMessage.ToString)
            WriteSection = False

        End If

    End Function

    Private Sub Class_Initialize_Renamed()
        ' The buffer starts at 2048 characters and LastError starts at -1.
        m_lBufferSize = DEFAULT_BUFFERSIZE

        m_sLastErrorMessage = ""
        m_lLastError = ERRCODE_NOERROR

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()

    End Sub
End Class
