Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

''' <summary>
''' Owns one OS local memory block and one file handle. Set BufferSize before FileName if a size
''' other than the 8 KB default is wanted, since FileName allocates only when no block is held
''' yet.
''' </summary>
Friend Class clsMP3Writer

    Private Declare Function LocalAlloc Lib "Kernel32" (ByVal wFlags As Integer, ByVal wBytes As Integer) As Integer
    Private Declare Function LocalLock Lib "Kernel32" (ByVal hMem As Integer) As Integer
    Private Declare Function LocalFree Lib "Kernel32" (ByVal hMem As Integer) As Integer
    Private Declare Function LocalUnlock Lib "Kernel32" (ByVal hMem As Integer) As Integer

    Private Const GMEM_FIXED As Integer = &H0
    Private Const GMEM_ZEROINIT As Integer = &H40
    Private Const GPTR As Boolean = True

    Private m_hMem As Integer                ' private memory handle
    Private m_ptrMem As Integer              ' memory pointer
    Private m_sFile As String                ' file name on disk
    Private m_lBufferSize As Integer         ' buffer size

    Private m_hFile As Integer               ' private file handle
    Private Const INVALID_HANDLE_VALUE As Short = -1  ' file handle invalid
    Private Const CREATE_ALWAYS As Short = 2
    Private Const GENERIC_READ As Integer = &H80000000
    Private Const GENERIC_WRITE As Integer = &H40000000
    Private Const FILE_READ_DATA As Integer = (&H1)
    Private Const FILE_WRITE_DATA As Integer = (&H2)
    Private Const FILE_ATTRIBUTE_ARCHIVE As Integer = &H20
    Private Const FILE_ATTRIBUTE_COMPRESSED As Integer = &H800
    Private Const FILE_ATTRIBUTE_DIRECTORY As Integer = &H10
    Private Const FILE_ATTRIBUTE_HIDDEN As Integer = &H2
    Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    Private Const FILE_ATTRIBUTE_READONLY As Integer = &H1
    Private Const FILE_ATTRIBUTE_SYSTEM As Integer = &H4
    Private Const FILE_ATTRIBUTE_TEMPORARY As Integer = &H100

    Private Declare Function CreateFile Lib "Kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByRef lpSecurityAttributes As Object, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
    Private Declare Function ReadFile Lib "Kernel32" (ByVal hFile As Integer, ByRef lpBuffer As Object, ByVal nNumberOfBytesToRead As Integer, ByRef lpNumberOfBytesRead As Integer, ByRef lpOverlapped As Object) As Integer
    Private Declare Function WriteFile Lib "Kernel32" (ByVal hFile As Integer, ByRef lpBuffer As Object, ByVal nNumberOfBytesToWrite As Integer, ByRef lpNumberOfBytesWritten As Integer, ByRef lpOverlapped As Object) As Integer
    Private Declare Function WriteFileFromPtr Lib "Kernel32" Alias "WriteFile" (ByVal hFile As Integer, ByVal lpBuffer As IntPtr, ByVal nNumberOfBytesToWrite As Integer, ByRef lpNumberOfBytesWritten As Integer, ByVal lpOverlapped As IntPtr) As Integer
    Private Declare Function SetFilePointer Lib "Kernel32" (ByVal hFile As Integer, ByVal lDistanceToMove As Integer, ByRef lpDistanceToMoveHigh As Integer, ByVal dwMoveMethod As Integer) As Integer
    Private Declare Function CloseHandle Lib "Kernel32" (ByVal hObject As Integer) As Integer

    Private Const FILE_BEGIN As Short = 0

    Private Const cErrBase As Short = 29870

    '------------------------------------------------------------
    ' CloseFile function
    ' 
    ' Purpose : Close an open file - if there is one
    '------------------------------------------------------------
    Public Sub CloseFile()
        ' Zero means no file is held, so repeated calls do nothing.
        If m_hFile <> 0 Then
            CloseHandle(m_hFile)
            m_hFile = 0
        End If
    End Sub

    '------------------------------------------------------------
    ' OpenFile function
    ' 
    ' Purpose : Opens a file for writing and returns its handle,
    '           or zero if failure
    '------------------------------------------------------------
    Private Function OpenFile(ByVal sFile As String) As Integer
        Dim hFileOpen As Integer
        Dim lFlags As Integer
        Dim lShareFlag As Integer
        Dim lReturn As Integer
        Dim lLastError As Integer
        Dim aSecurity As Object = 0

        lFlags = FILE_READ_DATA Or FILE_WRITE_DATA
        lShareFlag = 0
        ' CREATE_ALWAYS truncates an existing file. Share mode 0 keeps other processes from
        ' opening it until CloseFile runs.
        lReturn = CreateFile(sFile, lFlags, lShareFlag, aSecurity, CREATE_ALWAYS, FILE_ATTRIBUTE_NORMAL, 0)
        ' Read straight after the call, since any later API call replaces it.
        lLastError = Err.LastDllError
        ' On failure hFileOpen stays 0, which the rest of the class treats as no open file.
        If lReturn = INVALID_HANDLE_VALUE Then
            errHandler("OpenFile", 2)
        Else
            hFileOpen = lReturn
        End If

        Return hFileOpen

    End Function

    '------------------------------------------------------------
    ' FileName property
    ' 
    ' Purpose : Sets the class instance's FileName property,
    '           closing any existing file if appropriate
    '------------------------------------------------------------
    ' 
    Public Property FileName() As String
        Get
            FileName = m_sFile
        End Get
        Set(ByVal value As String)
            'if there already is a file open, close it
            CloseFile()

            m_sFile = value

            ' Set the memory buffer if required
            If m_hMem = 0 Then
                ' If allocation fails, the file is not opened, so m_hFile stays 0 and
                ' WriteBufferToFile logs an error and returns 0.
                If AllocateBuffer(m_lBufferSize) = 0 Then
                    Exit Property
                End If
            End If

            'Open this file for writing
            m_hFile = OpenFile(value)

        End Set
    End Property

    '------------------------------------------------------------
    ' BufferSize property
    ' 
    ' Purpose : Set the buffer size
    '------------------------------------------------------------
    ' 
    Public Property BufferSize() As Integer
        Get
            BufferSize = m_lBufferSize
        End Get

        Set(ByVal value As Integer)
            'free any previously allocated resource first
            freeBuffer()

            'Allocate the memory
            If AllocateBuffer(value) Then
                m_lBufferSize = value
            Else
                ' With a size of 0, every positive write request fails the size check in
                ' WriteBufferToFile.
                m_lBufferSize = 0
            End If
        End Set
    End Property

    '------------------------------------------------------------
    ' BufferPointer property
    ' 
    ' Purpose : Get the buffer pointer
    '------------------------------------------------------------
    Public ReadOnly Property BufferPointer() As Integer
        Get
            ' Callers fill the buffer through this address before calling WriteBufferToFile.
            ' It is 0 when no block is locked.
            BufferPointer = m_ptrMem

        End Get

    End Property

    '------------------------------------------------------------
    ' WriteBufferToFile function
    ' 
    ' Purpose : Writes the required amount of data from the buffer
    '           to the file
    ' Returns : The number of bytes written, or zero if failure
    '------------------------------------------------------------

    Public Function WriteBufferToFile(ByVal lSize As Integer) As Integer
        Dim lRtn As Integer
        Dim lBytesWritten As Integer
        Dim lLastError As Integer


        If lSize > m_lBufferSize Then
            errHandler("WriteBufferToFile", 3)
            Exit Function
        End If

        ' If the file has not been opened for writing
        ' or was not able to be opened then exit
        If m_hFile = 0 Or m_ptrMem = 0 Then
            errHandler("WriteBufferToFile", 4)
            Exit Function
        End If

        ' Write the contents of the buffer to the file
        lRtn = WriteFileFromPtr(m_hFile, New IntPtr(m_ptrMem), lSize, lBytesWritten, IntPtr.Zero)
        lLastError = Err.LastDllError

        ' If failed then exit
        If lRtn = 0 Or lSize <> lBytesWritten Then
            errHandler("WriteBufferToFile", 5)
            Exit Function
        End If

        ' Return the number of bytes written
        WriteBufferToFile = lBytesWritten

    End Function

    '------------------------------------------------------------
    ' AllocateBuffer function
    ' 
    ' Purpose : Allocate the output buffer
    ' Returns : True/False to indicate success/failure
    '------------------------------------------------------------

    Private Function AllocateBuffer(ByVal lSize As Integer) As Integer
        '---------------------------------------------------------------
        'Set aside the required amount of memory
        m_hMem = LocalAlloc(INVALID_HANDLE_VALUE, lSize)
        If m_hMem = 0 Then
            errHandler("AllocateBuffer", 1)
            Exit Function
        End If

        '---------------------------------------------------------------
        'Lock the memory and get a pointer to it
        m_ptrMem = LocalLock(m_hMem)
        ' If locking fails, the block is freed so no unusable allocation is kept.
        If m_ptrMem = 0 Then
            freeBuffer()
            errHandler("AllocateBuffer", 1)
            Exit Function
        End If

        ' True stored in an Integer is -1, so callers must test for non-zero rather than for
        ' 1.
        AllocateBuffer = True
    End Function

    '------------------------------------------------------------
    ' freeBuffer procedure
    ' 
    ' Purpose : free any previously allocated buffer
    '------------------------------------------------------------

    Private Sub freeBuffer()
        ' Unlock before free, since the pointer is only valid while the block is locked.
        If m_ptrMem <> 0 Then
            LocalUnlock(m_hMem)
            m_ptrMem = 0
        End If

        If m_hMem <> 0 Then
            LocalFree(m_hMem)
        End If
    End Sub

    '------------------------------------------------------------
    ' errHandler procedure
    ' 
    ' Purpose : handle this class' errors
    '------------------------------------------------------------

    Private Sub errHandler(ByVal sProc As String, ByVal lErr As Integer)
        Dim sText As String
        Select Case lErr
            Case 1
                sText = "Unable to allocate output buffer for writing"
            Case 2
                sText = "Unable to open file for writing"
            Case 3
                sText = "Cannot write more data than is available in the buffer"
            Case 4
                sText = "File not open for writing"
            Case 5
                sText = "Failed to write buffer to file"
        End Select
        APPLOG.WriteLine("Error in clsMP3Writer: " & sText)
    End Sub

    '------------------------------------------------------------
    ' Class_Initialize procedure
    '------------------------------------------------------------
    Private Sub Class_Initialize_Renamed()

        ' initialise the buffer size to 8k
        m_lBufferSize = 2 ^ 13
    End Sub
    ''' <summary>
    ''' No memory is allocated here. The 8192-byte default (2 ^ 13) is allocated on the first
    ''' FileName set if BufferSize has not been set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    '------------------------------------------------------------
    ' Class_Terminate procedure
    '------------------------------------------------------------
    Private Sub Class_Terminate_Renamed()
        freeBuffer()
        CloseFile()
    End Sub
    ''' <summary>
    ''' This runs on the finalizer thread at an unpredictable time. Call CloseFile when writing
    ''' is done so the file's share lock is released promptly.
    ''' </summary>
    Protected Overloads Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
