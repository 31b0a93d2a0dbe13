''' <summary>
''' Loads the conversion library ConvertDll.Dll from the application folder, tells it which window
''' and message number to notify, and exposes its commands and status queries. It also defines the
''' numeric codes for test-file save states, conversion notifications and conversion errors.
''' StartConvertDLL runs first: it keeps the module handle that cnvFreeModule later releases and
''' records in UI.bConvertDllLoaded whether loading worked. SetConvertErrorDescription turns a
''' conversion error code into the translated text stored in UI.TestFileErrorDiscription.
''' </summary>
Module modConvert

    'constants declaration
    Public Const TEST_FILE_SAVESTATE_NOTSAVED As Short = 0
    Public Const TEST_FILE_SAVESTATE_SAVED As Short = 1
    Public Const TEST_FILE_SAVESTATE_INTERRUPTED As Short = 2
    Public Const TEST_FILE_SAVESTATE_ERROR As Short = 3
    'Convert messages
    Public Const CNV_DONE As Short = 1
    ''' <summary>
    ''' The notification numbers 1 to 4 coincide with the first four error codes, so the two sets
    ''' cannot be told apart by value alone.
    ''' </summary>
    Public Const CNV_MAXPOS As Short = 2
    Public Const CNV_POSITION As Short = 3
    Public Const CNV_ERROR As Short = 4
    'Convert general errors
    Public Const ERROR_FILENOTFOUND As Short = 1
    Public Const CNV_ERROR_ACCESSDENIED As Short = 2
    Public Const CNV_ERROR_INVALIDFILE As Short = 3
    Public Const CNV_ERROR_NETWORKERROR As Short = 4
    Public Const CNV_ERROR_PATHNOTFOUND As Short = 5
    Public Const CNV_ERROR_SHARINGVIOLATION As Short = 6
    Public Const CNV_ERROR_TOOMANYOPENFILES As Short = 7
    Public Const CNV_ERROR_NOTRIFF As Short = 8
    'Convert special errors
    Public Const CNV_ERROR_FROMFILE As Short = 9
    Public Const CNV_ERROR_TOFILE As Short = 10
    Public Const CNV_ERROR_MP3 As Short = 11
    Public Const CNV_ERROR_MP3FORMAT As Short = 12
    Public Const CNV_ERROR_VAWFORMAT As Short = 13
    Public Const CNV_ERROR_ACMSAMPLE As Short = 14
    Public Const CNV_ERROR_CANTCONVERT As Short = 15

    Public Const CNV_ERROR_FILEWRITER As Short = 16
    Public Const CNV_ERROR_CONNECTFILEWRITER As Short = 17
    Public Const CNV_ERROR_MP3CREATEFILE As Short = 18
    Public Const CNV_ERROR_WAVCREATEFILE As Short = 19

    'declare for dynamic library load
    Private Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As Integer
    Private Declare Function FreeLibrary Lib "kernel32" (ByVal hLibModule As Integer) As Integer

    ''' <summary>
    ''' Declare statements without Ansi or Unicode marshal String arguments as null-terminated ANSI
    ''' copies, so sTempPath and sCmdLine reach the library in the system code page.
    ''' </summary>
    Public Declare Function SetMessageWindow Lib "ConvertDll.Dll" (ByVal lHWnd As Integer, ByVal lMessage As Integer) As Integer

    Public Declare Function SetTempPath Lib "ConvertDll.Dll" (ByVal sTempPath As String) As Integer

    Public Declare Function StopConvert Lib "ConvertDll.Dll" () As Integer

    Public Declare Function DoCommand Lib "ConvertDll.Dll" (ByVal sCmdLine As String) As Integer

    Public Declare Function GetPosition Lib "ConvertDll.Dll" () As Integer

    Public Declare Function GetMaxPosition Lib "ConvertDll.Dll" () As Integer

    Public Declare Function IsDone Lib "ConvertDll.Dll" () As Integer

    Public Declare Function GetErrorCode Lib "ConvertDll.Dll" () As Integer

    ''' <summary>
    ''' Handle returned by LoadLibrary in StartConvertDLL; zero means the load failed, and
    ''' cnvFreeModule passes it to FreeLibrary.
    ''' </summary>
    Dim m_cnvModuleHandle As Integer

    ''' <summary>
    ''' Each known code from 1 to 19 maps to translation text 10900 plus the code. For example,
    ''' CNV_ERROR_PATHNOTFOUND (5) gives TRANSLATION.text(10905, ""), while any other code, such as
    ''' 42, is shown as its number "42".
    ''' </summary>
    Public Sub SetConvertErrorDescription(ByVal lErrorNr As Integer)
        Select Case lErrorNr
            Case ERROR_FILENOTFOUND
                UI.TestFileErrorDiscription = TRANSLATION.text(10901, "")
            Case CNV_ERROR_ACCESSDENIED
                UI.TestFileErrorDiscription = TRANSLATION.text(10902, "")
            Case CNV_ERROR_INVALIDFILE
                UI.TestFileErrorDiscription = TRANSLATION.text(10903, "")
            Case CNV_ERROR_NETWORKERROR
                UI.TestFileErrorDiscription = TRANSLATION.text(10904, "")
            Case CNV_ERROR_PATHNOTFOUND
                UI.TestFileErrorDiscription = TRANSLATION.text(10905, "")
            Case CNV_ERROR_SHARINGVIOLATION
                UI.TestFileErrorDiscription = TRANSLATION.text(10906, "")
            Case CNV_ERROR_TOOMANYOPENFILES
                UI.TestFileErrorDiscription = TRANSLATION.text(10907, "")
            Case CNV_ERROR_NOTRIFF
                UI.TestFileErrorDiscription = TRANSLATION.text(10908, "")
            Case CNV_ERROR_FROMFILE
                UI.TestFileErrorDiscription = TRANSLATION.text(10909, "")
            Case CNV_ERROR_TOFILE
                UI.TestFileErrorDiscription = TRANSLATION.text(10910, "")
            Case CNV_ERROR_MP3
                UI.TestFileErrorDiscription = TRANSLATION.text(10911, "")
            Case CNV_ERROR_MP3FORMAT
                UI.TestFileErrorDiscription = TRANSLATION.text(10912, "")
            Case CNV_ERROR_VAWFORMAT
                UI.TestFileErrorDiscription = TRANSLATION.text(10913, "")
            Case CNV_ERROR_ACMSAMPLE
                UI.TestFileErrorDiscription = TRANSLATION.text(10914, "")
            Case CNV_ERROR_CANTCONVERT
                UI.TestFileErrorDiscription = TRANSLATION.text(10915, "")
            Case CNV_ERROR_FILEWRITER
                UI.TestFileErrorDiscription = TRANSLATION.text(10916, "")
            Case CNV_ERROR_CONNECTFILEWRITER
                UI.TestFileErrorDiscription = TRANSLATION.text(10917, "")
            Case CNV_ERROR_MP3CREATEFILE
                UI.TestFileErrorDiscription = TRANSLATION.text(10918, "")
            Case CNV_ERROR_WAVCREATEFILE
                UI.TestFileErrorDiscription = TRANSLATION.text(10919, "")
            Case Else
                UI.TestFileErrorDiscription = CStr(lErrorNr)
        End Select
    End Sub

    Public Function StartConvertDLL() As Boolean
        StartConvertDLL = False
        ' Loading by full path from PATH_APP puts that copy of the library in the process. The
        ' Declare functions above name only ConvertDll.Dll, so they bind to the already loaded
        ' module.
        m_cnvModuleHandle = LoadLibrary(PATH_APP & "ConvertDLL.DLL")
        ' A zero handle or a pending Err.Number both count as failure. Under VB's Or, a True
        ' comparison gives -1, and any nonzero error number keeps the condition nonzero.
        If m_cnvModuleHandle = 0 Or Err.Number Then
            UI.bConvertDllLoaded = False
            StartConvertDLL = False
        Else
            SetMessageWindow(hWND_EVENT_RECEIVER, 1025)
            UI.bConvertDllLoaded = True
            StartConvertDLL = True
        End If
    End Function

    ''' <summary>
    ''' Releases the library loaded by StartConvertDLL and returns True whatever FreeLibrary
    ''' reports; m_cnvModuleHandle keeps its old value afterwards.
    ''' </summary>
    Public Function cnvFreeModule() As Boolean
        Dim lRet As Integer
        lRet = FreeLibrary(m_cnvModuleHandle)
        cnvFreeModule = True
    End Function

End Module
