' Holds the shared Win32 declarations, constants and global objects for the configuration program,
' plus helpers that tie hardware panel positions to the students in GROUP.cGroupMembers. A panel
' port and its device are packed into one integer by WP_ADD and split again by WP_PANEL and
' WP_DEVICE; that packed key is how UI.cPortNumbers is looked up. Port helpers check a student's
' PortID and DeviceID, flag clashes through session colours, and, outside demo mode, register
' students through smCreateStudent. APPLOG is declared without New, so it must be assigned before
' any helper that logs is called.
Option Strict Off
Option Explicit On
Module modMain

    ''' <summary>
    ''' ANSI form of the shell folder call: pszPath must already hold a buffer of at least MAX_PATH
    ''' characters, which getCOMMON_DOC_DIR fills with nulls before the call.
    ''' </summary>
    Declare Function SHGetFolderPath Lib "shfolder" Alias "SHGetFolderPathA" (ByVal hwndOwner As Integer, ByVal nFolder As Integer, ByVal hToken As Integer, ByVal dwFlags As Integer, ByVal pszPath As String) As Integer

    ' API USED TO SET TEXT ON THE STATUS BAR
    Declare Function SetWindowText Lib "user32" Alias "SetWindowTextA" (ByVal hwnd As Integer, ByVal lpString As String) As Integer
    Public Declare Function WinHelp Lib "user32" Alias "WinHelpA" (ByVal hwnd As Integer, ByVal lpHelpFile As String, ByVal wCommand As Integer, ByVal dwData As Integer) As Integer
    Declare Function ShowWindow Lib "user32" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer
    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Integer) As Integer
    Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (ByVal hwnd As Integer, ByVal lpClassName As String, ByVal nMaxCount As Integer) As Integer
    Declare Sub Sleep Lib "Kernel32" (ByVal dwMilliseconds As Integer)
    Declare Function GetActiveWindow Lib "user32" () As Integer
    Declare Function MoveWindow Lib "user32" (ByVal hwnd As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Integer
    Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Declare Function GetLastError Lib "Kernel32" () As Integer
    ''' <summary>
    ''' License format number, kept beside the registry value names and license file name further
    ''' down.
    ''' </summary>
    Public Const LICENSE_VER As Short = 9
    '********** Positive Features list   ************
    ' Features bit number
    Public Const FEAT_PODCAST As Short = 1                         ' Podcast
    Public Const FEAT_MEDIA_SOURCE_TEACHER_PC As Short = 1 ' feature to play media file from teacher PC
    Public Const FEAT_SELECTABLE_MEDIA_PLAYER_APP As Short = 1  'Allows user to select which application is used as key media player
    Public Const FEAT_SELECTABLE_DEFAULT_SEATING_PLAN As Short = 1

    Public Const CSIDL_LOCAL_APPDATA As Integer = &H1C
    ''' <summary>
    ''' Folder ID that getCOMMON_DOC_DIR passes to SHGetFolderPath to find the shared documents
    ''' folder for all users.
    ''' </summary>
    Public Const CSIDL_COMMON_DOCUMENTS As Integer = &H2E

    ''' <summary>
    ''' Field order and Integer widths match the Win32 RECT layout, so the structure can be passed
    ''' to window rectangle calls.
    ''' </summary>
    Public Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure

    Public Const INIFILEKEY_THISCOMPANY As String = "Pridelio"
    Public Const INIFILEKEY_THISAPPLICATION As String = "Lab100"
    ''' <summary>
    ''' Shared day log that most helpers here write to; it is not created in this module.
    ''' </summary>
    Public APPLOG As clsDayLog
    Public Const MSU_MaxNum As Short = 4 'changes here need changes in msuname.h

    Public Const APP_CLASSNAME As String = "ThunderRT6Form"
    Public Const APP_CONF_FILENAME As String = "Lab100.ECF"
    Public Const APP_HOSTAPP_NAME As String = "Lab100"
    Public Const APP_NAME As String = "Lab 100"

    Public Const DEFAULT_HELPFILE As String = "Lab100Eng.pdf"
    Public Const THISAPPLICATION_NAME As String = "Lab 100 Configuration"
    Public Const EXT_HELPFILE As String = ".pdf"
    Public Const MSU_MAPPING_PATH As String = "\\Msu\u02\audio"

    Public Const SM_DLL_FILE_NAME As String = "SYSMAN.DLL"
    ' Indicates appl. path
    Public PATH_APP As String
    Public m_lForwardedPort As Integer
    ''' <summary>
    ''' Counts the smCreateStudent calls made by UpdatePanelVersion; nothing in this module reads it
    ''' back.
    ''' </summary>
    Public m_tmpCounter As Integer
    Public CONFIG_FILE_FULL_PATHNAME As String
    Public Const CHAR_PATHSEPARATOR As String = "\"
    Public Const DEFAULT_LANGUAGEID As Short = 1      ' ENGLISH

    ''' <summary>
    ''' Has the same value, 99, that GetStudentIDByPortID returns when no student matches.
    ''' </summary>
    Public Const NOT_DEFINED As Short = 99

    Public Const HIDE_BUTTON As String = "Hide"

    Public Const PATH_SEATINGPLAN As String = "Seating Plans"

    Public Const VD1_MAX As Short = 4
    Public Const VD2_MAX As Short = 12
    Public Const VD2_MAX_STUDENTS As Short = 4
    'registry root folder
    Public Const REGKEY_DEFAULTLANGUAGE As String = "DefaultLanguage"
    Public Const REGKEY_LANGUAGES As String = "Languages"
    Public Const REGKEY_SETTINGS As String = "Settings"

    Public Const REGKEY_TORRIRIX_EDU_BRANCH As String = "Software\Pridelio"

    Public Const REGKEY_THISAPPLICATION As String = "Lab\Lab100"
    ''' <summary>
    ''' Built from REGKEY_THISAPPLICATION, so the settings key resolves to "Lab\Lab100\Settings" and
    ''' the languages key below to "Lab\Lab100\Languages"; changing the base key moves both.
    ''' </summary>
    Public Const REGKEY_THISAPPLICATIONSETTINGS As String = REGKEY_THISAPPLICATION & "\Settings"
    Public Const REGKEY_THISAPPLICATIONLANGUAGES As String = REGKEY_THISAPPLICATION & "\Languages"

    'registry value used by config
    Public Const REGVAL_SEATING_PLANS_FOLDER As String = "SeatingPlansFolder"

    'license registry key
    Public Const REGVAL_LICENSE As String = "License"
    Public Const REGVAL_LICENSED_USER As String = "LicensedUser"
    Public Const REGVAL_LICENSED_USER_ID As String = "LicensedUserId"
    Public Const LICENSE_FILE_NAME As String = "Lab100.lic"

    Public Const REGVAL_INSTALL_VERSION As String = "InstallVersion"
    Public Const REGVAL_CU_RETRY_COUNT As String = "CURetryCount"
    Public Const CU_RETRY_COUNT_DEFAULT As Short = 10


    ''' <summary>
    ''' In OPERMODE_DEMO, ChangePanelLineID and UpdatePanelVersion still update the student objects
    ''' but skip the smCreateStudent call.
    ''' </summary>
    Public Const OPERMODE_DEMO As Short = 0
    Public Const OPERMODE_AALAB As Short = 1
    Public Const OPERMODE_MSU As Short = 2
    Public Const OPERMODE_AALAB_RS_TO_CU As Short = 5
    Public Const OPERMODE_MULTI_MSU As Short = 8


    Public Const MIN_RES_HEIGHT As Short = 768
    Public Const MIN_RES_WIDTH As Short = 1026

    Public Const DEFAULT_WINDOW_HEIGHT As Short = 11100
    Public Const DEFAULT_WINDOW_WIDTH As Short = 15360
    Public Const DEFAULT_SESSION_PANEL_HEIGHT As Short = 518
    Public Const DEFAULT_SESSION_PANEL_WIDTH As Short = 4400
    Public DEFAULT_STUDENTPIC_WIDTH As Short
    Public DEFAULT_STUDENTPIC_HEIGHT As Short
    Public DEFAULT_STUDENTNAME_LABEL_WIDTH As Short
    Public BIG_ICONS As Boolean

    Public Const ADD_WINDOW_HEIGHT_1600_1200 As Short = 433
    Public Const ADD_WINDOW_WIDTH_1600_1200 As Short = 578
    Public Const ADD_CLASSROOM_HEIGHT_1600_1200 As Short = 433
    Public Const ADD_CLASSROOM_WIDTH_1600_1200 As Short = 562

    Public Const MODE_NORMAL As Short = 0
    Public Const MODE_WAITING As Short = 1
    ' m_Mode of the workstation search, and the STS operating mode in which frmDigiLab skips the
    ' search; SetOperatingMode accepts no [MODE] value equal to MODE_STS.
    Public Enum ar_eOperationModeOLD
        MODE_NONE = MODE_NORMAL
        MODE_STS = 3
    End Enum

    Public Const SCREEN_SIZE_1024_768 As Short = 0
    Public Const SCREEN_SIZE_1600_1200 As Short = 1
    Public Const SCREEN_SIZE_SIZABLE As Short = 2
    ''' <summary>
    ''' Members are set from the SCREEN_SIZE_ constants so a stored Short and the enum stay the same
    ''' number.
    ''' </summary>
    Public Enum ScreenResolution
        Size_1024x768 = SCREEN_SIZE_1024_768
        Size_1600x1200 = SCREEN_SIZE_1600_1200
        Free = SCREEN_SIZE_SIZABLE
    End Enum

    Public Const ICON_SIZE_AUTO As Short = 0
    Public Const ICON_SIZE_SMALL As Short = 1
    Public Const ICON_SIZE_LARGE As Short = 2
    ''' <summary>
    ''' Members take their values from the ICON_SIZE_ constants, so both forms can be compared
    ''' directly.
    ''' </summary>
    Public Enum IconSize
        Auto = ICON_SIZE_AUTO
        Small = ICON_SIZE_SMALL
        Big = ICON_SIZE_LARGE
    End Enum

    Public Const STUD_STATE_NORMAL As Short = 0
    Public Const STUD_STATE_MONITORING As Short = 1
    Public Const STUD_STATE_SPEAKING As Short = 2
    Public Const STUD_STATE_LISTENING As Short = 3
    Public Const STUD_STATE_FAILURE As Short = 4
    Public Const STUD_STATE_ABSENT As Short = 5
    Public Const STUD_STATE_CHOSEN As Short = 6
    Public Const STUD_STATE_INTERCOM As Short = 7

    Public Const STUD_RECORDER_STATE_UNLOCKED As Boolean = True
    Public Const STUD_RECORDER_STATE_LOCKED As Boolean = False

    ''' <summary>
    ''' Each recorder state is a separate bit (1, 2, 4 up to 32), so no two states share a bit.
    ''' </summary>
    Public Const RECSTATE_REW As Short = 1
    Public Const RECSTATE_REC As Short = 2
    Public Const RECSTATE_RECAP As Short = 4
    Public Const RECSTATE_PLAY As Short = 8
    Public Const RECSTATE_FF As Short = 16
    Public Const RECSTATE_STOP As Short = 32

    ' Trainer mode
    Public Const SES_TYPE_NOT_DEFINED As Short = 1000
    Public Const SES_TYPE_LISTENING_COMP As Short = 2000
    Public Const SES_TYPE_MODEL_IMITATION As Short = 2001
    Public Const SES_TYPE_READ_ALOUD As Short = 2002
    Public Const SES_TYPE_PHONE_CONVERSATION As Short = 2003
    Public Const SES_TYPE_GROUP_DISCUSSION As Short = 2004
    Public Const SES_TYPE_SIMULTANEOUS_INTERPRETING As Short = 2005
    Public Const SES_TYPE_CONSECUTIVE_INTERPRETING As Short = 2006
    Public Const SES_TYPE_SELF_PACED_LISTENING As Short = 2007
    Public Const SES_TYPE_PRONOUNCIATION_DRILLS As Short = 2008
    Public Const SES_TYPE_PAIR_DISCUSSION As Short = 2009
    Public Const SES_TYPE_AP_EXAM As Short = 2010
    Public Const SES_TYPE_MULTIPLE_CHOICE_TEST As Short = 2011
    Public Const SES_TYPE_RECORDED_RESPONSE As Short = 2012
    Public Const SES_TYPE_QUIZ_TEST As Short = 2013

    Public Const SOURCE_NAME_NONE As String = "NONE"
    Public Const SOURCE_NAME_ELICE_MEDIA_FILE As String = "ELICE_MEDIA"
    Public Const SOURCE_NAME_MEDIA_FILE As String = "MEDIA_FILE"
    Public Const SOURCE_NAME_STUDENT_MEDIA_FILE As String = "STUDENT_MEDIA_FILE"
    Public Const SOURCE_NAME_CD_AUDIO As String = "CD_AUDIO"
    Public Const SOURCE_NAME_TEACHER_PC As String = "TEACHER PC"
    Public Const SOURCE_NAME_STUDENT As String = "STUDENT"
    Public Const SOURCE_NAME_TEACHER As String = "TEACHER"
    Public Const SOURCE_NAME_MP3_PLAYER As String = "MP3_PLAYER"
    Public Const SOURCE_NAME_LINE_IN As String = "LINE_IN"
    Public Const SOURCE_NAME_EXTERNAL As String = "EXTERNAL_"
    Public Const SOURCE_NAME_FORWARDED_PORT As String = "FORWARDED_"
    Public Const SOURCE_NAME_DUAL_CHANNEL_PSI As String = "DUAL_EXTERNAL_"
    Public Const SOURCE_NAME_STS_INTERPRETER As String = "ProgramSource_STS_INTERPRETER_" 'Starts with this, ends in 1,2,3 and 4...
    Public Const SOURCE_NAME_STS_DELEGATE As String = "ProgramSource_STS_DELEGATE_"       'Starts with this

    Public Const SOURCE_TYPE_ELICE_MEDIA_FILE As Short = 0
    Public Const SOURCE_TYPE_MEDIA_FILE As Short = 1
    Public Const SOURCE_TYPE_CD_AUDIO As Short = 2
    Public Const SOURCE_TYPE_LINE_IN As Short = 3
    Public Const SOURCE_TYPE_STUDENT As Short = 4
    Public Const SOURCE_TYPE_TEACHER As Short = 5
    Public Const SOURCE_TYPE_NONE As Short = 6
    Public Const SOURCE_TYPE_EXTERNAL As Short = 7
    Public Const SOURCE_TYPE_DUAL_CHANNEL_PSI As Short = 8
    Public Const SOURCE_TYPE_STS_INTERPRETER As Short = 9
    Public Const SOURCE_TYPE_STS_DELEGATES As Short = 10
    Public Const SOURCE_TYPE_FORWARDED_PORT As Short = 11
    Public Const SOURCE_TYPE_TEACHER_PC As Short = 12
    Public Const SOURCE_TYPE_STUDENT_MEDIA_FILE As Short = 13
    ' The lType of a program source, as frmAudioSources names the SOURCE_TYPE_ values.
    Public Enum ProgramSourceType
        ''' <summary>
        ''' SOURCE_TYPE_STUDENT, SOURCE_TYPE_TEACHER and SOURCE_TYPE_NONE have no member here;
        ''' AddFixedProgramSourcesToCollection assigns those raw constants to lType.
        ''' </summary>
        MSU_SOURCE = SOURCE_TYPE_ELICE_MEDIA_FILE
        MEDIA_FILE = SOURCE_TYPE_MEDIA_FILE
        CD_AUDIO = SOURCE_TYPE_CD_AUDIO
        LINE_IN_SOURCE = SOURCE_TYPE_LINE_IN
        EXTERNAL_SOURCE = SOURCE_TYPE_EXTERNAL
        DUAL_CHANNEL_PSI = SOURCE_TYPE_DUAL_CHANNEL_PSI
        STS_Interpreter = SOURCE_TYPE_STS_INTERPRETER
        STS_Delegates = SOURCE_TYPE_STS_DELEGATES
        FORWARDED_PORT = SOURCE_TYPE_FORWARDED_PORT
        TEACHER_PC = SOURCE_TYPE_TEACHER_PC
        STUDENT_MEDIA_FILE = SOURCE_TYPE_STUDENT_MEDIA_FILE
    End Enum

    ' SetPosition Flags
    Public Const HWND_TOP As Short = 0
    Public Const HWND_BOTTOM As Short = 1
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2

    Public Const SWP_NOSIZE As Integer = &H1
    Public Const SWP_NOMOVE As Integer = &H2
    Public Const SWP_NOZORDER As Integer = &H4
    Public Const SWP_NOREDRAW As Integer = &H8
    Public Const SWP_NOACTIVATE As Integer = &H10
    Public Const SWP_FRAMECHANGED As Integer = &H20    ' The frame changed: send WM_NCCALCSIZE
    Public Const SWP_SHOWWINDOW As Integer = &H40
    Public Const SWP_HIDEWINDOW As Integer = &H80
    Public Const SWP_NOCOPYBITS As Integer = &H100
    Public Const SWP_NOOWNERZORDER As Integer = &H200  ' Don't do owner Z ordering
    ''' <summary>
    ''' Equals SWP_FRAMECHANGED, and SWP_NOREPOSITION below equals SWP_NOOWNERZORDER; these are the
    ''' standard Win32 alias pairs.
    ''' </summary>
    Public Const SWP_DRAWFRAME As Integer = &H20
    Public Const SWP_NOREPOSITION As Integer = &H200
    Public Const SW_HIDE As Short = 0
    Public Const SW_SHOWNORMAL As Short = 1
    Public Const SW_NORMAL As Short = 1
    Public Const SW_SHOWMINIMIZED As Short = 2
    Public Const SW_SHOWMAXIMIZED As Short = 3
    Public Const SW_MAXIMIZE As Short = 3
    Public Const SW_SHOWNOACTIVATE As Short = 4
    Public Const SW_SHOW As Short = 5
    Public Const SW_MINIMIZE As Short = 6
    Public Const SW_SHOWMINNOACTIVE As Short = 7
    Public Const SW_SHOWNA As Short = 8
    Public Const SW_RESTORE As Short = 9
    Public Const SW_SHOWDEFAULT As Short = 10
    Public Const SW_MAX As Short = 10

    Public Const WM_NULL As Integer = &H0
    Public Const WM_CREATE As Integer = &H1
    Public Const WM_DESTROY As Integer = &H2
    Public Const WM_MOVE As Integer = &H3
    Public Const WM_SIZE As Integer = &H5
    Public Const WM_COPYDATA As Integer = &H4A
    Public Const WM_CLOSE As Integer = &H10
    Public Const WM_COMMAND As Integer = &H111
    Public Const WM_SYSCOMMAND As Integer = &H112


    ' WM_SIZE message wParam values
    Public Const SIZE_RESTORED As Short = 0
    Public Const SIZE_MINIMIZED As Short = 1
    Public Const SIZE_MAXIMIZED As Short = 2
    Public Const SIZE_MAXSHOW As Short = 3
    Public Const SIZE_MAXHIDE As Short = 4

    ''' <summary>
    ''' Each message value has a twin with an _INT suffix carrying the same number, so either name
    ''' can be used where the message is matched.
    ''' </summary>
    Public Const WM_APP As Integer = &H8000   'Application Defined Messages
    Public Const WM_APP_INT As Integer = &H8000
    Public Const WM_SM_CALL_TEACHER As Integer = &H8001
    Public Const WM_SM_CALL_TEACHER_INT As Integer = &H8001
    Public Const WM_SM_NUMERIC_ENTRY As Integer = &H8002
    Public Const WM_SM_NUMERIC_ENTRY_INT As Integer = &H8002
    Public Const WM_SM_QUIZ_ENTRY As Integer = &H8003
    Public Const WM_SM_QUIZ_ENTRY_INT As Integer = &H8003
    Public Const WM_SM_PANEL_TYPE As Integer = &H8004
    Public Const WM_SM_PANEL_TYPE_INT As Integer = &H8004
    Public Const WM_SM_PANEL_VERSION As Integer = &H8005
    Public Const WM_SM_PANEL_VERSION_INT As Integer = &H8005
    Public Const WM_SM_CALLBACK As Integer = &H800C
    Public Const WM_SM_CALLBACK_INT As Integer = &H800C
    Public Const WM_SM_UAP_LIST As Integer = &H800F
    Public Const WM_SM_UAP_LIST_INT As Integer = &H800F
    Public Const WM_SM_UAP_LIST_LOW As Integer = &H8010
    Public Const WM_SM_UAP_LIST_LOW_INT As Integer = &H8010
    Public Const WM_SM_UAP_LIST_HIGH As Integer = &H8011
    Public Const WM_SM_UAP_LIST_HIGH_INT As Integer = &H8011
    ''' <summary>
    ''' Three blocks of eight message values sit back to back: plain UAP lists start at &amp;H8036,
    ''' the LOW block at &amp;H803E (&amp;H8036 + 8) and the HIGH block at &amp;H8046 (&amp;H803E +
    ''' 8), so an index of 0 to 7 is added to a block base.
    ''' </summary>
    Public Const WM_SM_UAP_LIST0 As Integer = &H8036 + 0
    Public Const WM_SM_UAP_LIST1 As Integer = &H8036 + 1
    Public Const WM_SM_UAP_LIST2 As Integer = &H8036 + 2
    Public Const WM_SM_UAP_LIST3 As Integer = &H8036 + 3
    Public Const WM_SM_UAP_LIST4 As Integer = &H8036 + 4
    Public Const WM_SM_UAP_LIST5 As Integer = &H8036 + 5
    Public Const WM_SM_UAP_LIST6 As Integer = &H8036 + 6
    Public Const WM_SM_UAP_LIST7 As Integer = &H8036 + 7
    Public Const WM_SM_UAP_LIST_INT0 As Integer = &H8036 + 0
    Public Const WM_SM_UAP_LIST_INT1 As Integer = &H8036 + 1
    Public Const WM_SM_UAP_LIST_INT2 As Integer = &H8036 + 2
    Public Const WM_SM_UAP_LIST_INT3 As Integer = &H8036 + 3
    Public Const WM_SM_UAP_LIST_INT4 As Integer = &H8036 + 4
    Public Const WM_SM_UAP_LIST_INT5 As Integer = &H8036 + 5
    Public Const WM_SM_UAP_LIST_INT6 As Integer = &H8036 + 6
    Public Const WM_SM_UAP_LIST_INT7 As Integer = &H8036 + 7
    Public Const WM_SM_UAP_LIST_LOW0 As Integer = &H803E + 0
    Public Const WM_SM_UAP_LIST_LOW1 As Integer = &H803E + 1
    Public Const WM_SM_UAP_LIST_LOW2 As Integer = &H803E + 2
    Public Const WM_SM_UAP_LIST_LOW3 As Integer = &H803E + 3
    Public Const WM_SM_UAP_LIST_LOW4 As Integer = &H803E + 4
    Public Const WM_SM_UAP_LIST_LOW5 As Integer = &H803E + 5
    Public Const WM_SM_UAP_LIST_LOW6 As Integer = &H803E + 6
    Public Const WM_SM_UAP_LIST_LOW7 As Integer = &H803E + 7
    Public Const WM_SM_UAP_LIST_LOW_INT0 As Integer = &H803E + 0
    Public Const WM_SM_UAP_LIST_LOW_INT1 As Integer = &H803E + 1
    Public Const WM_SM_UAP_LIST_LOW_INT2 As Integer = &H803E + 2
    Public Const WM_SM_UAP_LIST_LOW_INT3 As Integer = &H803E + 3
    Public Const WM_SM_UAP_LIST_LOW_INT4 As Integer = &H803E + 4
    Public Const WM_SM_UAP_LIST_LOW_INT5 As Integer = &H803E + 5
    Public Const WM_SM_UAP_LIST_LOW_INT6 As Integer = &H803E + 6
    Public Const WM_SM_UAP_LIST_LOW_INT7 As Integer = &H803E + 7
    Public Const WM_SM_UAP_LIST_HIGH0 As Integer = &H8046 + 0
    Public Const WM_SM_UAP_LIST_HIGH1 As Integer = &H8046 + 1
    Public Const WM_SM_UAP_LIST_HIGH2 As Integer = &H8046 + 2
    Public Const WM_SM_UAP_LIST_HIGH3 As Integer = &H8046 + 3
    Public Const WM_SM_UAP_LIST_HIGH4 As Integer = &H8046 + 4
    Public Const WM_SM_UAP_LIST_HIGH5 As Integer = &H8046 + 5
    Public Const WM_SM_UAP_LIST_HIGH6 As Integer = &H8046 + 6
    Public Const WM_SM_UAP_LIST_HIGH7 As Integer = &H8046 + 7
    Public Const WM_SM_UAP_LIST_HIGH_INT0 As Integer = &H8046 + 0
    Public Const WM_SM_UAP_LIST_HIGH_INT1 As Integer = &H8046 + 1
    Public Const WM_SM_UAP_LIST_HIGH_INT2 As Integer = &H8046 + 2
    Public Const WM_SM_UAP_LIST_HIGH_INT3 As Integer = &H8046 + 3
    Public Const WM_SM_UAP_LIST_HIGH_INT4 As Integer = &H8046 + 4
    Public Const WM_SM_UAP_LIST_HIGH_INT5 As Integer = &H8046 + 5
    Public Const WM_SM_UAP_LIST_HIGH_INT6 As Integer = &H8046 + 6
    Public Const WM_SM_UAP_LIST_HIGH_INT7 As Integer = &H8046 + 7


    ''' <summary>
    ''' Declared As New, so each global object is created on first use and is shared by every module
    ''' that reads it; GROUP.cGroupMembers and UI.cPortNumbers are the collections the helpers below
    ''' scan.
    ''' </summary>
    Public UI As New clsUserInterface
    Public GROUP As New clsGroup
    Public TRANSLATION As New clsTranslation
    Public LANGUAGE As New clsLanguage
    Public MSU As New clsMSU
    ''' <summary>
    ''' Eight separate clsMSU instances, the four MSU names plus four MSUNew names; none of the
    ''' helpers in this module touch them.
    ''' </summary>
    Public MSUNew As New clsMSU
    Public MSU2 As New clsMSU
    Public MSU3 As New clsMSU
    Public MSU4 As New clsMSU
    Public MSUNew2 As New clsMSU
    Public MSUNew3 As New clsMSU
    Public MSUNew4 As New clsMSU

    Public cStudentVideoSources() As t_student_video

    Public hSMC As Integer
    Public hWND_EVENT_RECEIVER As Integer

    Public Structure t_student_video
        Dim id As Integer
        Dim vidconnid As Integer
    End Structure
    ''' <summary>
    ''' Each t_student entry keeps a screen position together with a port and device ID.
    ''' </summary>
    Public cPreviousClassroom() As t_student
    Public Structure t_student
        Dim pos_left As Integer
        Dim pos_top As Integer
        Dim pos_portid As Integer
        Dim pos_deviceid As Integer
    End Structure
    ' Classroom names
    Public CLASSROOMNAME As String = "Lab100"

    Public SYSMAN As New clsUnit
    Public UAP As New clsUnit
    Public CU As New clsUnit

    ''' <summary>
    ''' Command value for WinHelp that opens the help finder view.
    ''' </summary>
    Public Const HELP_FINDER As Integer = 11


    ''' <summary>
    ''' Turns a packed version number into text by reading its hexadecimal form as four two-digit
    ''' pairs, making each pair a character code and putting a dot after the first. Example:
    ''' &amp;H31303234 gives "31303234", the pairs 49, 48, 50 and 52 become "1", "0", "2" and "4",
    ''' and the result is "1.024".
    ''' </summary>
    Public Function ConvertVersionNr(ByVal lVersion As Integer) As String

        Dim LowByte, MiddleByte, UpperByte As Object
        Dim sTemp As String
        Dim lFirst As Integer

        sTemp = Hex(lVersion)

        ' Each pair is rebuilt as first digit times 16 plus second digit, and Mid returns an empty
        ' string for positions past the end of the hex text, which Val turns into 0.
        LowByte = (Val(Mid(sTemp, 1, 1)) * 16 + Val(Mid(sTemp, 2, 1)))
        MiddleByte = (Val(Mid(sTemp, 3, 1)) * 16 + Val(Mid(sTemp, 4, 1)))
        UpperByte = (Val(Mid(sTemp, 5, 1)) * 16 + Val(Mid(sTemp, 6, 1)))
        lFirst = (Val(Mid(sTemp, 7, 1)) * 16 + Val(Mid(sTemp, 8, 1)))

        ConvertVersionNr = Chr(CInt(LowByte)) & "." & Chr(CInt(MiddleByte)) & Chr(CInt(UpperByte)) & Chr(lFirst)

    End Function
    ''' <summary>
    ''' Moves the student stored under key lToPos - 1 onto the panel number held in the low byte of
    ''' lFromPos. It returns True only when that key exists and the student is not deleted. Outside
    ''' demo mode the student is then registered again with smCreateStudent, using lToPos - 1 as the
    ''' student number, and a non-zero result goes to smErrorHandler.
    ''' </summary>
    Public Function ChangePanelLineID(ByVal lFromPos As Integer, ByVal lToPos As Integer) As Boolean

        Dim i As Integer
        Dim lRes As Integer
        Dim cStud As clsStudent
        Dim lOldDevice As Integer 'Local variables
        ChangePanelLineID = False
        ' The group collection is keyed by a zero-based position string, hence the minus one on
        ' the one-based target position.
        If UI.KeyExistsInCollection(CStr(lToPos - 1), GROUP.cGroupMembers, Nothing) = True Then
            APPLOG.WriteLine("UAP request to change panel lineID   lFromPos: " & CStr(lFromPos) & "  lToPos: " & CStr(lToPos))

            cStud = GROUP.cGroupMembers.Item(CStr(lToPos - 1))
            With cStud
                If .bDeleted = False Then
                    lOldDevice = .PortID
                    ' Only the panel part is kept; any device bits in lFromPos are dropped by
                    ' WP_PANEL, and the student's DeviceID stays as it was.
                    .PortID = WP_PANEL(lFromPos)
                    ChangePanelLineID = True
                    If UI.lOperMode <> OPERMODE_DEMO Then
                        APPLOG.WriteLine("-> smCreateStudent(" & CStr(lToPos - 1) & "," & .DeviceID & "," & CStr(.LineID) & ",1)")
                        lRes = smCreateStudent(lToPos - 1, .DeviceID, .LineID, 1)
                        If lRes <> 0 Then smErrorHandler(lRes, "smCreateStudent(" & CStr(lToPos - 1) & "," & CStr(.LineID) & ",1)")
                    End If
                End If
            End With
        ' The blank separator line is written only when the target key was found.
        APPLOG.WriteLine("")
        End If

    End Function
    ''' <summary>
    ''' Records that the panel at lPortID on lDeviceID has reported lVersion. The port entry is
    ''' found by the packed key WP_ADD(lPortID, lDeviceID), and only a port of type 0 is matched
    ''' against the group. The first student with the same PortID and DeviceID is marked connected,
    ''' gets the version, and, outside demo mode, is registered with smCreateStudent. It returns
    ''' True only when a student matched.
    ''' </summary>
    Public Function UpdatePanelVersion(ByVal lPortID As Integer, ByVal lVersion As Integer, ByVal lDeviceID As Integer) As Boolean


        Dim lRes As Integer
        Dim cStud As New clsStudent
        Dim cProgSou As New clsProgramSource

        UpdatePanelVersion = False
        Try
            ' Any exception here or in the loop, such as from the port lookup, is caught below,
            ' logged, and leaves the result False.
            If UI.cPortNumbers.Item(CStr(WP_ADD(lPortID, lDeviceID))).lPortType = 0 Then

                For Each cStud In GROUP.cGroupMembers
                    With cStud
                        'Update that we need to update this panel
                        If .PortID = lPortID And .DeviceID = lDeviceID Then
                            .bConnected = True
                            .lVersion = lVersion
                            UpdatePanelVersion = True
                            If UI.lOperMode <> OPERMODE_DEMO Then
                                m_tmpCounter = m_tmpCounter + 1
                                APPLOG.WriteLine("UpdatePanelVersion : -> smCreateStudent(" & CStr(.lStudentID) & "," & .DeviceID & "," & CStr(.LineID) & ",1)")
                                lRes = smCreateStudent(.lStudentID, .DeviceID, .LineID, 1)
                                If lRes <> 0 Then smErrorHandler(lRes, "smCreateStudent(" & CStr(.lStudentID) & "," & .DeviceID & "," & CStr(.LineID) & ",1)")
                            End If
                            ' Stops at the first match, so when two students share a port and
                            ' device only the first one in collection order is updated.
                            Exit For
                        End If
                    End With
                Next cStud
            End If

        Catch ex As Exception
            APPLOG.WriteLine("Exception in UpdatePanelVersion: " & ex.Message)
        End Try
        cStud = Nothing
        cProgSou = Nothing

    End Function
    ''' <summary>
    ''' Same lookup and port type test as UpdatePanelVersion, but it only marks the matching student
    ''' connected and does no registration. There is no Try block here, so an exception from the
    ''' port lookup reaches the caller.
    ''' </summary>
    Public Function PortExists(ByVal lPortID As Integer, ByVal lDeviceID As Integer) As Boolean


        Dim cStud As New clsStudent
        Dim cProgSou As New clsProgramSource

        PortExists = False
        If UI.cPortNumbers.Item(CStr(WP_ADD(lPortID, lDeviceID))).lPortType = 0 Then

            For Each cStud In GROUP.cGroupMembers
                With cStud
                    If .PortID = lPortID And .DeviceID = lDeviceID Then
                        .bConnected = True
                        PortExists = True
                        Exit For
                    End If
                End With
            Next cStud
        End If
        cStud = Nothing
        cProgSou = Nothing

    End Function
    ''' <summary>
    ''' Returns True for port 0 straight away; for any other number it returns True only if
    ''' UI.cPortNumbers holds an entry of type 1 with that lPortID. Entries of other types are
    ''' ignored, so a port known only as type 0 gives False.
    ''' </summary>
    Public Function IsPortInCollection(ByRef lPortNr As Integer) As Boolean


        Dim Cycle As New clsPortNumber

        IsPortInCollection = False
        If lPortNr = 0 Then
            IsPortInCollection = True
            Exit Function
        End If

        For Each Cycle In UI.cPortNumbers
            With Cycle
                If .lPortType = 1 Then
                    If .lPortID = lPortNr Then
                        IsPortInCollection = True
                        Exit For
                    ElseIf lPortNr = 0 Then
                        IsPortInCollection = True
                        Exit For
                    End If
                End If
            End With
        Next Cycle
        Cycle = Nothing

    End Function
    ''' <summary>
    ''' Counts every student on lPortID, whatever its device or deleted flag, and sets each of them
    ''' to STUD_COLOR_NOT_SAVED while counting. With two or more matches a second pass sets
    ''' lSessionColorOrg to NOT_SAVED and lSessionColor to STUD_COLOR_CANNOT_SAVE and the result is
    ''' True. Example: three students on port 5 give j = 3, so all three become CANNOT_SAVE; a
    ''' single student ends as NOT_SAVED and the result is False.
    ''' </summary>
    Public Function MarkDuplicatePorts(ByRef lPortID As Integer) As Boolean
        'Make sure all other students with the same port are moved to new ports
        'Goes thru the group and sets all positions with the same id to duplicate

        Dim cPerson As New clsStudent
        Dim j As Integer

        j = 0
        For Each cPerson In GROUP.cGroupMembers
            With cPerson
                If .PortID = lPortID Then
                    j = j + 1
                    .lSessionColor = STUD_COLOR_NOT_SAVED
                End If
            End With
        Next cPerson
        If j > 1 Then
            MarkDuplicatePorts = True
            For Each cPerson In GROUP.cGroupMembers
                With cPerson
                    If .PortID = lPortID Then
                        .lSessionColorOrg = STUD_COLOR_NOT_SAVED
                        .lSessionColor = STUD_COLOR_CANNOT_SAVE
                    End If
                End With
            Next cPerson
        Else
            MarkDuplicatePorts = False 'lPortID is the only port
        End If
        cPerson = Nothing

    End Function
    ''' <summary>
    ''' Works like MarkDuplicatePorts, but a student counts only when both PortID and DeviceID match
    ''' and it is not deleted, so the same port on another device is not a clash. A lone match is
    ''' still left marked STUD_COLOR_NOT_SAVED.
    ''' </summary>
    Public Function MarkDuplicatePositions(ByRef lPosition As Integer, ByRef lDeviceID As Integer) As Boolean

        Dim cPerson As New clsStudent
        Dim j As Integer

        j = 0
        'Find all students with same position
        For Each cPerson In GROUP.cGroupMembers
            With cPerson
                If .PortID = lPosition And .DeviceID = lDeviceID And .bDeleted = False Then
                    j = j + 1
                    .lSessionColor = STUD_COLOR_NOT_SAVED
                End If
            End With
        Next cPerson
        'Mark students as duplicated
        If j > 1 Then
            MarkDuplicatePositions = True
            For Each cPerson In GROUP.cGroupMembers
                With cPerson
                    If .PortID = lPosition And .DeviceID = lDeviceID And .bDeleted = False Then
                        .lSessionColorOrg = STUD_COLOR_NOT_SAVED
                        .lSessionColor = STUD_COLOR_CANNOT_SAVE
                    End If
                End With
            Next cPerson
        Else
            MarkDuplicatePositions = False 'lPortID is the only port
        End If
        cPerson = Nothing


    End Function
    ''' <summary>
    ''' Makes sure the collection holds the STUDENT, TEACHER and NONE sources, each keyed by its own
    ''' name. An entry that is missing is created; one that exists is reused, and its fields are
    ''' overwritten in both cases. Calling it again therefore adds no duplicate keys and resets
    ''' those fields to the fixed values.
    ''' </summary>
    Public Sub AddFixedProgramSourcesToCollection(ByRef cCollection As Collection)

        Dim cProgSou As clsProgramSource
        Dim lClassIndex As Integer

        ' STUDENT
        If UI.KeyExistsInCollection(modMain.SOURCE_NAME_STUDENT, cCollection, lClassIndex) = False Then
            cProgSou = New clsProgramSource
            cProgSou.sName = modMain.SOURCE_NAME_STUDENT
            cCollection.Add(cProgSou, modMain.SOURCE_NAME_STUDENT)
        Else
            cProgSou = cCollection.Item(modMain.SOURCE_NAME_STUDENT)
        End If
        ' STUDENT and NONE get PortID -1, while TEACHER instead gets LineID 1 and keeps whatever
        ' PortID it already had.
        With cProgSou
            .sConfigName = modMain.SOURCE_NAME_STUDENT
            .lType = modMain.SOURCE_TYPE_STUDENT
            .sAliasName = "Student"
            .PortID = -1
            .bAddToConfigFile = True
        End With
        ' TEACHER
        If UI.KeyExistsInCollection(modMain.SOURCE_NAME_TEACHER, cCollection, lClassIndex) = False Then
            cProgSou = New clsProgramSource
            cProgSou.sName = modMain.SOURCE_NAME_TEACHER
            cCollection.Add(cProgSou, modMain.SOURCE_NAME_TEACHER)
        Else
            cProgSou = cCollection.Item(modMain.SOURCE_NAME_TEACHER)
        End If
        With cProgSou
            .sConfigName = modMain.SOURCE_NAME_TEACHER
            .lType = SOURCE_TYPE_TEACHER
            .sAliasName = "Teacher"
            .LineID = 1
            .bAddToConfigFile = True
        End With
        ' NONE
        If UI.KeyExistsInCollection(SOURCE_NAME_NONE, cCollection, lClassIndex) = False Then
            cProgSou = New clsProgramSource
            cProgSou.sName = SOURCE_NAME_NONE
            cCollection.Add(cProgSou, SOURCE_NAME_NONE)
        Else
            cProgSou = cCollection.Item(SOURCE_NAME_NONE)
        End If
        With cProgSou
            .PortID = -1
            .sConfigName = SOURCE_NAME_NONE
            .lType = modMain.SOURCE_TYPE_NONE
            .sAliasName = "None"
            .bAddToConfigFile = True
        End With
        cProgSou = Nothing

    End Sub
    ''' <summary>
    ''' Returns token number lTokenNumber, counted from 1, by cutting one token off the front of the
    ''' list per loop pass. Example with "a,b,c" and ",": token 2 returns "b", token 3 returns "c",
    ''' and token 4 returns an empty string because the list is used up on the third pass. An empty
    ''' list or a token number below 1 skips the loop, so nothing is assigned and the function
    ''' returns Nothing.
    ''' </summary>
    Public Function GetStringToken(ByVal lTokenNumber As Integer, ByVal sTokenList As String, ByVal sSeparator As String) As String


        Dim lLoop As Integer
        Dim lSpace As Integer
        Dim sTemp As String

        lLoop = 0
        sTemp = sTokenList
        If Len(sTemp) = 0 Then Exit Function

        Do While lLoop < lTokenNumber
            lSpace = InStr(sTemp, sSeparator)
            lLoop = lLoop + 1
            If lSpace <> 0 Then
                GetStringToken = Left(sTemp, lSpace - 1)
                ' Skips exactly one character past the match, so the separator is expected to be a
                ' single character.
                sTemp = Mid(sTemp, lSpace + 1)
            Else
                GetStringToken = sTemp
                sTemp = ""
            End If
        Loop 'While

        Exit Function

    End Function
    ''' <summary>
    ''' Returns the text after the last separator. The first loop counts separators; the second
    ''' takes token count + 1 in the same way GetStringToken does. Example: "C:\x\file.wav" with "\"
    ''' has two separators, so token 3, "file.wav", is returned. A trailing separator returns an
    ''' empty string, and an empty path returns Nothing. There is no declared return type, so the
    ''' result is an Object.
    ''' </summary>
    Public Function ParseFileName(ByRef sPathAndFile As String, ByRef sSeparator As String)

        Dim lSpace As Integer
        Dim lLoop As Integer
        Dim lTemp As Integer
        Dim sTemp As String

        lLoop = 0
        sTemp = sPathAndFile

        'count number of file name parts
        Do While InStr(sTemp, sSeparator) > 0
            ' Drops everything up to and including the first separator, so each pass removes one
            ' separator until none is left.
            sTemp = Right(sTemp, Len(sTemp) - InStr(sTemp, sSeparator))
            lLoop = lLoop + 1
        Loop
        'Get last part of pathandfile
        lLoop = lLoop + 1
        lTemp = 0
        sTemp = sPathAndFile

        If Len(sTemp) = 0 Then Exit Function

        Do While lTemp < lLoop
            lSpace = InStr(sTemp, sSeparator)
            lTemp = lTemp + 1
            If lSpace <> 0 Then
                ParseFileName = Left(sTemp, lSpace - 1)
                sTemp = Mid(sTemp, lSpace + 1)
            Else
                ParseFileName = sTemp
                sTemp = ""
            End If
        Loop

    End Function
    ''' <summary>
    ''' Finds the student on the given port and device and returns its lStudentID. The first match
    ''' in collection order wins, and 99 is returned when none matches.
    ''' </summary>
    Public Function GetStudentIDByPortID(ByRef lPortID As Integer, ByRef lDeviceID As Integer) As Integer

        ' 09/01/2007  Now uses the cGroup collection to relate the panel to the student.
        Dim cPerson As New clsStudent

        GetStudentIDByPortID = 99
        For Each cPerson In GROUP.cGroupMembers
            With cPerson
                If .PortID = lPortID And .DeviceID = lDeviceID Then
                    GetStudentIDByPortID = .lStudentID
                    Exit For
                End If
            End With
        Next cPerson
        cPerson = Nothing

    End Function
    ''' <summary>
    ''' Writes the full text to the label unchanged and makes it visible; a Nothing label is
    ''' ignored.
    ''' </summary>
    Public Sub WriteShortName(ByVal sWholeName As String, ByVal oControl As System.Windows.Forms.Label)

        If oControl Is Nothing Then Exit Sub

        oControl.Text = sWholeName

        oControl.Visible = True

    End Sub
    ''' <summary>
    ''' Writes the exception message and then its stack trace as two log lines, each prefixed with
    ''' "---- ".
    ''' </summary>
    Public Sub WriteExceptionToLog(ByVal ex As System.Exception)

        APPLOG.WriteLine("---- " & ex.Message)
        APPLOG.WriteLine("---- " & ex.StackTrace)

    End Sub
    ''' <summary>
    ''' Packs a panel number into the low byte and the device number above it. Example: panel 5 on
    ''' device 2 gives 5 + 2 * 256 = 517. The panel is expected to be 0 to 255, or it spills into
    ''' the device part.
    ''' </summary>
    Public Function WP_ADD(ByVal panel As Integer, ByVal device As Integer) As Integer

        WP_ADD = panel + (device * 256)
    End Function
    Public Function WP_PANEL(ByVal wp As Integer) As Integer

        ' Keeps only the low 8 bits; for 517 this gives 5.
        WP_PANEL = wp And &HFF
    End Function
    Public Function WP_DEVICE(ByVal wp As Integer) As Integer

        ' Removes the panel byte, then divides by 256 to get the device: (517 - 5) \ 256 = 2.
        WP_DEVICE = (wp - CShort((wp And &HFF))) \ &H100
    End Function
    ''' <summary>
    ''' Bubble sorts the group by DeviceID * 100 + PortID, repeating passes until one makes no swap.
    ''' The student objects stay at their collection indexes; only their port, device and version
    ''' values are moved between neighbours. Example: a student on device 1, port 3 (key 103)
    ''' followed by one on device 0, port 7 (key 7) ends with the first on device 0, port 7 and the
    ''' second on device 1, port 3. The weight of 100 assumes ports stay below 100.
    ''' </summary>
    Public Sub sortStudents()

        Dim stud1 As New clsStudent
        Dim stud2 As New clsStudent
        Dim value1 As Short
        Dim value2 As Short
        Dim i As Short
        Dim iSwapCount As Short
        Dim Done As Boolean
        Dim lTmp As Integer

        Done = False
        iSwapCount = 0
        'Loop until no more directions
        While Not Done
            iSwapCount = 0
            ' The group collection is indexed from 1, so comparing item i with i + 1 runs from 1
            ' to Count - 1.
            For i = 1 To GROUP.cGroupMembers.Count - 1
                stud1 = CType(GROUP.cGroupMembers.Item(i), clsStudent)
                stud2 = CType(GROUP.cGroupMembers.Item(i + 1), clsStudent)

                value1 = CShort((stud1.DeviceID * 100) + stud1.PortID)
                value2 = CShort((stud2.DeviceID * 100) + stud2.PortID)

                If value1 > value2 Then
                    stud2.PortID = stud1.PortID
                    ' stud1 reads stud2's old port from PortIDToSave because stud2.PortID was just
                    ' overwritten; this needs each ...ToSave field to equal the current value on
                    ' entry, and the next two lines restore that for both students. DeviceID is
                    ' handled the same way below.
                    stud1.PortID = stud2.PortIDToSave
                    stud1.PortIDToSave = stud1.PortID
                    stud2.PortIDToSave = stud2.PortID
                    stud2.DeviceID = stud1.DeviceID
                    stud1.DeviceID = stud2.DeviceIDToSave
                    stud1.DeviceIDToSave = stud1.DeviceID
                    stud2.DeviceIDToSave = stud2.DeviceID
                    ' Versions are swapped outright so each reported panel version stays with the
                    ' position it was moved to.
                    lTmp = stud1.lVersion
                    stud1.lVersion = stud2.lVersion
                    stud2.lVersion = lTmp
                    iSwapCount += 1
                End If
            Next
            ' A pass with no swaps means every neighbouring pair is in order, which ends the outer
            ' loop.
            If iSwapCount = 0 Then Done = True
        End While
    End Sub
    ''' <summary>
    ''' Returns the shared documents folder with "\Pridelio\Lab100" added, creating both subfolders
    ''' first if needed.
    ''' </summary>
    Public Function getCOMMON_DOC_DIR() As String


        Const MAX_PATH As Integer = 260

        Dim CurrentUser As String
        Dim RETVAL As Integer
        Dim FSO As New Scripting.FileSystemObject
        CurrentUser = New String(Chr(0), MAX_PATH)
        'get the application data path
        RETVAL = SHGetFolderPath(0, CSIDL_COMMON_DOCUMENTS, 0, 0, CurrentUser)
        ' The API writes a null-terminated string into the buffer, so the text is cut at the first
        ' null character.
        CurrentUser = Left(CurrentUser, InStr(1, CurrentUser, vbNullChar) - 1)
        ' The parent folder is created before the child because FileSystemObject.CreateFolder does
        ' not create intermediate folders.
        If Not FSO.FolderExists(CurrentUser & "\Pridelio") Then
            FSO.CreateFolder(CurrentUser & "\Pridelio")
        End If
        If Not FSO.FolderExists(CurrentUser & "\Pridelio\Lab100") Then
            FSO.CreateFolder(CurrentUser & "\Pridelio\Lab100")
        End If
        CurrentUser = CurrentUser & "\Pridelio\Lab100"

        getCOMMON_DOC_DIR = CurrentUser

    End Function
    ''' <summary>
    ''' Shuts the program down in a fixed order: the main form is closed first, then smShutDown and
    ''' smFreeModule are called, and End stops the process at once without any further cleanup.
    ''' </summary>
    Public Sub EndProgram()

        Dim nLoop As Short

        frmDigiLab.Close()
        smShutDown()
        smFreeModule()
        End

    End Sub
    ''' <summary>
    ''' Fills ComNames with the serial ports listed under the serial port map in HKEY_LOCAL_MACHINE
    ''' and returns True only when at least one value was found. Each value name is read back as its
    ''' string data, such as "COM3".
    ''' </summary>
    Public Function GetComPortNames(ByRef ComNames As SortedList) As Boolean


        Dim sComBranch As String
        Dim sComNames As String() = Nothing
        Dim i As Short
        Dim sTmp As String

        sComBranch = "HARDWARE\\DEVICEMAP\\SERIALCOMM"

        GetComPortNames = False
        sComNames = clsRegistryHandler.GetBranchContents(clsRegistryHandler.RegistryBranch.LocalMachine, clsRegistryHandler.RegistryItem.Value, sComBranch)

        If Not sComNames Is Nothing Then
            If sComNames.Length > 0 Then
                For i = 0 To sComNames.Length - 1
                    sTmp = clsRegistryHandler.ReadStringValueFromKey(clsRegistryHandler.RegistryBranch.LocalMachine, sComBranch, sComNames(i), "")
                    ' SortedList.Add takes the key first, so the full port name is the key and its
                    ' last character is the stored value; "COM3" is stored with "3". A port name
                    ' already in the list makes Add throw.
                    ComNames.Add(sTmp, sTmp.Substring(sTmp.Length - 1, 1))
                Next i
                GetComPortNames = True
            End If
        End If

    End Function

End Module
