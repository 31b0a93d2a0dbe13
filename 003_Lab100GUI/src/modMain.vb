' Holds the program-wide state and fixed vocabulary the rest of the application shares. This
' includes registry value names, file and folder names, numeric codes for operating modes, session
' types, student and recorder states and audio sources, and private window message ids. The public
' fields are single shared values, so any form or class that changes one changes it for all the
' others. Arrays declared without bounds stay Nothing until a caller sizes them with ReDim. The
' Win32 declarations at the end cover posting messages, placing windows, swapping window
' procedures, finding special folders and registering for device-change notices. The module has no
' methods, so it imposes no call order of its own.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

''' <summary>
''' Module members are shared and visible without qualification throughout the project. Each public
''' field below therefore exists once per process, and a value written by one form is what every
''' other form reads next.
''' </summary>
Module modMain

    ''' <summary>
    ''' LICENSE_VER and the FEAT_ switches are compile-time constants, and every feature switch is
    ''' 1. Tests against them are fixed when the program is built; they are not read from settings
    ''' at run time.
    ''' </summary>
    Public Const LICENSE_VER As Short = 9
    Public Const FEAT_PODCAST As Short = 1
    Public Const FEAT_MEDIA_SOURCE_TEACHER_PC As Short = 1
    Public Const FEAT_SELECTABLE_MEDIA_PLAYER_APP As Short = 1
    Public Const FEAT_SELECTABLE_DEFAULT_SEATING_PLAN As Short = 1

    ''' <summary>
    ''' Window handles here are 32-bit Integer values to match the Integer hWnd parameters of the
    ''' Declare statements below, so they can be passed straight to PostMessage, SetWindowPos or
    ''' SetWindowLong without conversion.
    ''' </summary>
    Public hWND_EVENT_RECEIVER As Integer
    Public ghCDPlayerWnd As Integer
    ''' <summary>
    ''' pOldProc is an Integer, the size of the address SetWindowLong returns when called with
    ''' GWL_WNDPROC (-4) to replace a window procedure. A replaced procedure's address has to be
    ''' kept both to forward unhandled messages to it and to put it back before the window goes
    ''' away.
    ''' </summary>
    Public pOldProc As Integer
    Private lCDPlayerMessagePrev As Integer

    ''' <summary>
    ''' The progress counters are Integer while the CDRip_Read values are String. Comparing or
    ''' combining the two groups needs an explicit conversion such as CInt, which throws on text
    ''' that is not a number.
    ''' </summary>
    Public CDRip_ProgressTrack As Integer
    Public CDRip_ProgressCount As Integer
    Public CDRip_ProgressSector As Integer
    Public CDRip_ReadBuffer As String
    Public CDRip_ReadCount As String
    Public CDRip_ReadTrack As String
    Public CDRip_ReadSector As String

    ''' <summary>
    ''' In VB.NET one As clause after a comma list types every name in that list. All four sync
    ''' flags are therefore Boolean and start as False.
    ''' </summary>
    Public MSU_1_sync_progress, MSU_2_sync_progress, MSU_3_sync_progress, MSU_4_sync_progress As Boolean

    Public lForwardedPort As Integer
    Public lRefreshStudentIcons_AttemptNum As Short
    Public lNumInterpreters As Integer

    Public m_bShowStudentName As Boolean
    Public m_lTEM4PairingPressedTimes As Short
    Public m_lTEM4MakePairs As Boolean

    Public m_sGEPTCode As String
    Public m_lGEPTSessionNum As String

    Public m_bGEPTActivity As Boolean

    ''' <summary>
    ''' These dynamic arrays start as Nothing. Indexing them or calling UBound before a ReDim
    ''' throws. A later ReDim without Preserve discards whatever they held.
    ''' </summary>
    Public SAList() As String
    Public SATypeList() As Integer
    Public SAStudIDList() As Short

    Public cActivitySelected() As Boolean
    Public sActivityNames() As String

    Public Teacher As TEACHER_TYPE

    Public sOriginalStudentNames() As STUDENT_ID_NAME

    ''' <summary>
    ''' MAX_MSU is 4, the same count as the MSU_n_sync_progress flags and the MSU_MAPPING_PATH
    ''' shares declared in this module.
    ''' </summary>
    Public Const MAX_MSU As Short = 4
    Public Const ACT_NUMBER As Short = 19
    Public bIsTeacherPair As Boolean
    Public lTeacherPairStudentID As Integer

    Public Const StartIntercomAut As Boolean = True

    ''' <summary>
    ''' The pairing codes 0, 1 and 2 are separate choices, not bit flags. m_lPairingMethod is
    ''' Integer while the codes are Short, so assigning one widens it without loss.
    ''' </summary>
    Public Const PAIRING_METHOD_RANDOM As Short = 0
    Public Const PAIRING_METHOD_FIXED As Short = 1
    Public Const PAIRING_METHOD_MANUAL As Short = 2

    Public m_lPairingMethod As Integer
    Public m_iGroupSize As Short
    Public m_CollectToUsb As Boolean

    Public l_msus_sync As Boolean
    Public l_msus_num As Short
    Public l_msus_sync_window As Boolean

    Public DEFAULT_STUDENTPIC_WIDTH As Short
    Public DEFAULT_STUDENTPIC_HEIGHT As Short
    Public DEFAULT_STUDENTNAME_LABEL_WIDTH As Short

    Public BIG_ICONS As Boolean

    Public APPLOG As clsDayLog

    Public Const APP_ISBN As String = "ISBN 952-5434-04-4"
    Public Const APP_NAME As String = "Lab 100"
    Public Const APP_TRADE_MARK0 As String = "PRIDELIO Lab 100 - Version "
    Public Const APP_TRADE_MARK1 As String = "Copyright © PRIDELIO Corporation 2001-xxxx. All rights reserved."
    Public Const APP_TRADE_MARK2 As String = "PRIDELIO is a registered trademark of PRIDELIO Corporation."

    'Blog URL
    Public Const URL_LANGUAGE_POINT As String = "http://learningblog.example"
    'Knowledge base URL
    Public Const URL_KNOWLEDGE_BASE As String = "http://download.company.example/online/kb/lab100"
    'Copyright info for MediaPlayer -object
    Public Const MS_COPYRIGHT1 As String = "Portions utilize  Microsoft Windows Media Technologies."
    Public Const MS_COPYRIGHT2 As String = "Copyright © 1999-2002 Microsoft Corporation. All Rights Reserved."

    ''' <summary>
    ''' Most extensions are upper case, but Windows file names compare without regard to case.
    ''' Matching them against names read from disk needs a case-insensitive comparison, for example
    ''' String.Equals with StringComparison.OrdinalIgnoreCase.
    ''' </summary>
    Public Const EXT_HELPFILE As String = ".pdf"
    Public Const EXT_MP3 As String = ".MP3"
    Public Const EXT_SEATINGPLAN As String = ".CLF"
    Public Const EXT_REPORT As String = ".TXT"
    Public Const EXT_WAV As String = ".WAV"
    Public Const EXT_WMA As String = ".WMA"
    Public Const EXT_MP4 As String = ".MP4"

    ''' <summary>
    ''' With no As clause these two constants take their type from the string literal, so they are
    ''' String like the extensions above.
    ''' </summary>
    Public Const EXT_PAIRING_INFORMATION = ".PTX"
    Public Const EXT_GROUPING_INFORMATION = ".GTX"

    Public Const CU_OLD_VERSION As String = "2.100"

    Public Const FILE_NAME_ABOUT As String = "About.BMP"
    Public Const FILE_NAME_NT_CDPLAYER As String = "CDPlayer.exe"
    Public Const FILE_NAME_XP_CDPLAYER As String = "wmPlayer.exe"
    Public Const FILE_NAME_CONVERT_DLL As String = "ConvertDLL.DLL"
    ''' <summary>
    ''' These three are run-time fields, not constants. The strings are Nothing and the flag is
    ''' False until some code assigns them.
    ''' </summary>
    Public FILE_ASSOCIATED_PLAYER As String
    Public CONFIG_FILE_FULL_PATHNAME As String
    Public use_associated_player As Boolean

    Public Const FILE_NAME_BOOKMARK_SAVE As String = "Lab100b.ini"
    Public Const EXT_BOOKMARK As String = ".BKM"
    ''' <summary>
    ''' 99999 is beyond the Short limit of 32767, so this sentinel is Integer. Any variable compared
    ''' with it must be Integer or wider, or the assignment overflows.
    ''' </summary>
    Public Const VALUE_BOOKMARK_UNDEFINED As Integer = 99999

    Public Const FOLDER_NAME_REPLICATION As String = "Lab100Replication"
    Public Const FILE_NAME_SETTINGS As String = "Settings.ecf"
    Public Const FILE_NAME_PROPERTIES As String = "Properties.ecf"
    Public Const FILE_NAME_CONFIGURATION As String = "Lab100.ECF"
    Public Const FILE_NAME_ERRORLOG As String = "Lab100.log"
    Public Const FILE_NAME_SEATINGPLAN_DEMO As String = "Seating Plan Example.CLF"
    Public Const FILE_NAME_SPLASH As String = "Splash.BMP"
    Public Const FILE_NAME_SYSTEM_MANAGER As String = "SYSMAN.DLL"

    Public Const PATH_SEATINGPLAN As String = "Seating Plans"
    Public Const PATH_TEACHERFILES As String = "Teacher Files"
    Public Const PATH_STUDENTTRACKS As String = "Student Tracks"
    Public Const PATH_ACTIVITYDATA As String = "Activity Data"

    Public Const MSU_FILE_PREFIX As String = "ch"
    ''' <summary>
    ''' Four UNC share paths, one for each MSU up to MAX_MSU. The leading double backslash makes
    ''' each one a network path rather than a drive-relative one.
    ''' </summary>
    Public Const MSU_MAPPING_PATH As String = "\\Msu\u02\audio"
    Public Const MSU_MAPPING_PATH2 As String = "\\Msu2\u02\audio"
    Public Const MSU_MAPPING_PATH3 As String = "\\Msu3\u02\audio"
    Public Const MSU_MAPPING_PATH4 As String = "\\Msu4\u02\audio"
    Public Const MSU_TEMP_PATH As String = "temp"

    Public Const PATH_QUIZ As String = "Quiz"

    Public Const CHAR_COUNTER_COLON As String = ":"
    Public Const CHAR_EXTENSIONSEPARATOR As String = "."
    ''' <summary>
    ''' VB string literals have no escape sequences, so "\" is a single backslash. Joining "Seating
    ''' Plans" and a file name with it gives "Seating Plans\name.CLF".
    ''' </summary>
    Public Const CHAR_PATHSEPARATOR As String = "\"
    Public Const CHAR_MULTIPLYSEPARATOR As String = "/"
    Public Const CHAR_SPACE As String = " "

    ''' <summary>
    ''' The default of 6000 lies between MIN_FIXED_FILE_LENGTH (600) and MAX_FIXED_FILE_LENGTH
    ''' (54000). The maximum is Integer because 54000 overflows Short, whose top is 32767, so a
    ''' length checked against this range has to be held in an Integer.
    ''' </summary>
    Public Const DEFAULT_FIXED_FILE_LENGTH As Short = 6000 '6000
    Public Const MIN_FIXED_FILE_LENGTH As Short = 600
    Public Const MAX_FIXED_FILE_LENGTH As Integer = 54000
    Public Const DEFAULT_TEM4_ID_COUNT As Short = 4
    Public Const DEFAULT_AP_EXAM_ID_COUNT As Short = 8
    Public Const DEFAULT_GENDER_ID_COUNT As Short = 1
    Public Const DEFAULT_GROUP_SIZE As Short = 99
    Public Const DEFAULT_PAIRPOSITION As Short = 61
    Public Const DEFAULT_HELPFILE As String = "Lab100Eng.pdf"
    Public Const DEFAULT_LANGUAGEID As Short = 1
    Public Const DEFAULT_MENUITEM_FONTSIZE As Short = 10
    Public Const MAX_SP_FILENAME_LENGTH As Short = 40
    Public Const MAX_SP_FOLDERNAME_LENGTH As Short = 255

    Public Const MAX_BM_COUNT As Short = 10
    Public Const MAX_SESSION_COUNT As Short = 3

    ''' <summary>
    ''' NOT_DEFINED and NOT_DEFINED_STR carry the same marker, 99, once as a number and once as
    ''' text. The text form is for values stored as strings, such as registry or file entries.
    ''' </summary>
    Public Const NOT_DEFINED As Short = 99
    Public Const NOT_DEFINED_STR As String = "99"
    ' PODCASTING
    Public Const SELF_ACCESS_STUDENT As Short = 100

    ''' <summary>
    ''' The error types are ordered 0, 1 and 2, so a test such as type &gt;=
    ''' ERROR_TYPE_SHOWING_ERROR matches both the showing and the fatal case.
    ''' </summary>
    Public Const ERROR_TYPE_NOERROR As Short = 0
    Public Const ERROR_TYPE_SHOWING_ERROR As Short = 1
    Public Const ERROR_TYPE_FATAL_ERROR As Short = 2

    Public Const ELICE_ERROR As Short = 8100
    Public Const ELICE_WARNING As Short = 7000

    ''' <summary>
    ''' Exit mode, grade order and student login settings are kept as fixed words. A stored value
    ''' must match these spellings exactly, including case, under VB's default binary string
    ''' comparison.
    ''' </summary>
    Public Const EXIT_MODE_UAPS_ON As String = "UAPsON"
    Public Const EXIT_MODE_UAPS_OFF As String = "UAPsOFF"

    Public Const VD1_MAX As Short = 4
    ''' <summary>
    ''' VD2_MAX is worked out at compile time as 3 * VD1_MAX = 3 * 4 = 12, so changing VD1_MAX
    ''' changes it too.
    ''' </summary>
    Public Const VD2_MAX As Short = 3 * VD1_MAX
    Public Const VD2_MAX_STUDENTS As Short = 4

    Public Const GRADE_ORDER_ALPHABETHIC As String = "Alphabetical"
    Public Const GRADE_ORDER_NUMERIC As String = "Numerical"

    Public Const STUDENT_LOGIN_ON As String = "On"
    Public Const STUDENT_LOGIN_OFF As String = "Off"
    Public Const TYPE_CREATE_FOLDER As Short = 0
    Public Const TYPE_RENAME_FOLDER As Short = 1
    Public Const TYPE_RENAME_FILE As Short = 2
    Public Const TYPE_FILE_LENGTH As Short = 10

    Public Const REGKEY_TORRIRIX_EDU_BRANCH As String = "Software\Pridelio"
    Public Const REGKEY_THISAPPLICATION As String = "Lab\Lab100"
    Public Const INIFILEKEY_THISCOMPANY As String = "Pridelio"
    Public Const INIFILEKEY_THISAPPLICATION As String = "Lab100"

    Public Const REGKEY_SETTINGS As String = "Settings"
    Public Const REGKEY_LANGUAGES As String = "Languages"

    ''' <summary>
    ''' These keys are joined at compile time: "Lab\Lab100" &amp; "\" &amp; "Settings" gives
    ''' "Lab\Lab100\Settings", and the languages key becomes "Lab\Lab100\Languages".
    ''' </summary>
    Public Const REGKEY_THISAPPLICATIONSETTINGS As String = REGKEY_THISAPPLICATION & "\" & REGKEY_SETTINGS
    Public Const REGKEY_THISAPPLICATIONLANGUAGES As String = REGKEY_THISAPPLICATION & "\" & REGKEY_LANGUAGES

    ''' <summary>
    ''' The REGVAL_ strings are the names under which settings are stored. Renaming one leaves any
    ''' value saved under the old name unread, so the program falls back to whatever it uses when a
    ''' value is missing.
    ''' </summary>
    Public Const REGVAL_DEFAULTLANGUAGE As String = "DefaultLanguage"
    Public Const REGVAL_FIXED_FILE_LENGTH As String = "FixedFileLength"
    Public Const REGVAL_MEDIA_PLAYER As String = "MediaPlayer"
    Public Const REGVAL_DEFAULT_SEATINGPLAN As String = "DefSeatPlan"
    Public Const REGVAL_INSTALL_VERSION As String = "InstallVersion"
    Public Const REGVAL_MSUFILE_OPEN_PATH As String = "MSUFileOpenPath"
    Public Const REGVAL_MSUFILE_SAVE_PATH As String = "MSUFileSavePath"
    Public Const REGVAL_MSUFILE_COLLECT_PATH As String = "MSUFileCollectPath"
    Public Const REGVAL_MEDIAFILE_OPEN_PATH As String = "MediaFileOpenPath"
    Public Const REGVAL_CHECK_MSUMAPPING As String = "MSUMapCheck"
    Public Const REGVAL_QUIZREPORT_PATH As String = "QUIZReportPath"
    Public Const REGVAL_STUDENT_TRACKS_FOLDER_PATH As String = "StudentTracksFolderPath"
    Public Const REGVAL_EXIT_MODE As String = "ExitMode"
    Public Const REGVAL_QUIZ_GRAPH_WINDOW_X As String = "QuizGraphWindowX"
    Public Const REGVAL_QUIZ_GRAPH_WINDOW_Y As String = "QuizGraphWindowY"
    Public Const REGVAL_SEATING_PLANS_FOLDER As String = "SeatingPlansFolder"
    Public Const REGVAL_REPLICATION_FOLDER As String = "ReplicationFolder"
    Public Const REGVAL_QUIZ_FOLDER As String = "QuizFolder"

    ''' <summary>
    ''' Window position value names come in X and Y pairs, one pair per window. Both members of a
    ''' pair have to be written and read together so a restored position is consistent.
    ''' </summary>
    Public Const REGVAL_MAIN_WINDOW_X As String = "MainWindowX"
    Public Const REGVAL_MAIN_WINDOW_Y As String = "MainWindowY"
    Public Const REGVAL_CU_TIMEOUT As String = "CUTimeout"
    Public Const REGVAL_CU_RETRY_COUNT As String = "CURetryCount"

    Public Const REGVAL_WEBSITE_URL As String = "WebSite"
    Public Const REGVAL_USER_COMMUNITY_URL As String = "UserCommunity"

    Public Const REGVAL_LICENSE As String = "License"
    Public Const REGVAL_LICENSED_USER As String = "LicensedUser"
    Public Const REGVAL_LICENSED_USER_ID As String = "LicensedUserId"
    Public Const REGVAL_GRADE_SCALE As String = "GradeScale"
    Public Const REGVAL_GRADE_ORDER As String = "GradeOrder"
    Public Const REGVAL_STUDENT_LOGIN As String = "StudentLogin"
    Public Const REGVAL_STUDENT_LOGIN_SHOW_ATT As String = "StudentLoginShowAtt"
    Public Const REGVAL_GRADING_WINDOW_X As String = "GradingWindowX"
    Public Const REGVAL_GRADING_WINDOW_Y As String = "GradingWindowY"
    Public Const REGVAL_MONITOR_WINDOW_X As String = "MonitorWindowX"
    Public Const REGVAL_MONITOR_WINDOW_Y As String = "MonitorWindowY"
    Public Const REGVAL_DEFAULT_SESSION As String = "DefaultSession"
    Public Const REGVAL_ENABLE_BC As String = "BackgroundCollection"
    Public Const REGVAL_ENABLE_DS As String = "DefaultSessionEnabled"
    Public Const REGVAL_ENABLE_CO As String = "TeacherCallOrderEnabled"
    Public Const REGVAL_MODEL_GROUP As String = "ModelGroupEnabled"
    Public Const REGVAL_MIXERCONTROL As String = "Mixercontrol"
    Public Const REGVAL_MP3QUALITY As String = "Mp3Quality"
    Public Const REGVAL_DEVMODE As String = "DevMode"
    Public Const REGVAL_FREE_TIME_ASK As String = "FreeTimeAskEnabled"
    Public Const REGVAL_DEFAULT_COLLECT_FILE_FORMAT As String = "DefaultCollectFileFormat"
    Public Const REGVAL_RESET_WINDOW_POS As String = "ResetWindowPositions"
    Public Const REGVAL_AUTOATTENDANCE As String = "AutoAttendance"
    Public Const REGVAL_SA_FILELIST As String = "SAFileList"
    Public Const REGVAL_ACTIVITY_CHECKED As String = "ActivityChecked"
    Public Const REGVAL_ACTIVITY_NAME As String = "ActivityName"
    Public Const REGVAL_ACTIVITY_OPT_FEEDBACKSOUND As String = "ActivityFeedbackSound"
    Public Const REGVAL_ACTIVITY_OPT_FREEMODEPOSSIBLE As String = "ActivityFreeModePossible"
    Public Const REGVAL_ACTIVITY_OPT_MIXSAVE As String = "ActivityFreeModeMixSave"
    Public Const REGVAL_ACTIVITY_OPT_RECORDMASTERTRACK As String = "ActivityRecordMasterTrack"
    Public Const REGVAL_ACTIVITY_OPT_RECORDSTUDENTTRACK As String = "ActivityRecordStudentTrack"
    Public Const REGVAL_SAVE_TO_ONE_FILE As String = "SaveOneFile"
    Public Const REGVAL_DELEGATES_TO_ONE_FILE As String = "DelegatesSaveOneFile"
    Public Const REGVAL_DETAILED_FILENAMES As String = "DetailedFilenames"
    Public Const REGVAL_GEPT_LAST_ID As String = "GeptLastID"
    Public Const REGVAL_GEPT_LAST_DATETIME As String = "GeptLastDateTime"
    Public Const REGVAL_GEPT_LAST_SESSION_ID As String = "GeptLastSessionID"

    'PODCAST
    Public Const REGVAL_PODCAST_FEATURE_ENABLED As String = "PodcastEnabled"
    ''' <summary>
    ''' PodcastDirs1 to PodcastDirs8 are eight separate value names, not an indexed list. Code that
    ''' loops over them has to map each index to its own constant, for example through an array of
    ''' the eight names.
    ''' </summary>
    Public Const REGVAL_PODCAST_PROTOCOL_SECTURE As String = "PodcastSecure"
    Public Const REGVAL_PODCAST_SERVER_PORT As String = "PodcastServerPort"
    Public Const REGVAL_PODCAST_SERVER_ADDRESS As String = "PodcastServerAddress"
    Public Const REGVAL_PODCAST_LOGIN_NAME As String = "PodcastLoginName"
    Public Const REGVAL_PODCAST_LOGIN_PWD As String = "PodcastLoginPwd"

    Public Const REGVAL_PODCAST_RSS_PATH As String = "PodcastRSSPath"
    Public Const REGVAL_PODCAST_DIRS1 As String = "PodcastDirs1"
    Public Const REGVAL_PODCAST_DIRS2 As String = "PodcastDirs2"
    Public Const REGVAL_PODCAST_DIRS3 As String = "PodcastDirs3"
    Public Const REGVAL_PODCAST_DIRS4 As String = "PodcastDirs4"
    Public Const REGVAL_PODCAST_DIRS5 As String = "PodcastDirs5"
    Public Const REGVAL_PODCAST_DIRS6 As String = "PodcastDirs6"
    Public Const REGVAL_PODCAST_DIRS7 As String = "PodcastDirs7"
    Public Const REGVAL_PODCAST_DIRS8 As String = "PodcastDirs8"

    Public Const REGVAL_LOGIN_ENABLED As String = "TeacherLoginEnabled"
    Public Const REGVAL_TEACHER_LIST As String = "Teachers"
    Public Const REGVAL_KNOWLEDGEBASE As String = "KnowledgeBase"
    Public Const REGVAL_HELP As String = "WebHelp"
    Public Const REGVAL_AUTOMATIC_FOLDER_CREATE As String = "AutoFolderCreate"
    Public Const REGVAL_DELETE_ORIG_WAVS As String = "DelOrigWav"

    Public Const END_TYPE_NORMAL As Short = 0
    Public Const END_TYPE_SM_ERROR As Short = 1

    ''' <summary>
    ''' The default auto-monitor interval of 5 lies inside the 1 to 60 range given by the minimum
    ''' and maximum.
    ''' </summary>
    Public Const INTERVAL_AUTOMONITOR_MAX As Short = 60
    Public Const INTERVAL_AUTOMONITOR_MIN As Short = 1
    Public Const INTERVAL_AUTOMONITOR_DEFAULT As Short = 5

    ''' <summary>
    ''' Used as a Windows Forms Timer Interval, which is in milliseconds, 250 gives four ticks a
    ''' second. 1000 gives one tick a second and 5000 one tick every five seconds.
    ''' </summary>
    Public Const INTERVAL_COUNTER As Short = 250
    Public Const INTERVAL_COUNTER_DEMO As Short = 1000
    Public Const INTERVAL_DURATION As Short = 1000
    Public Const INTERVAL_UAP_STATUS As Short = 5000

    Public Const CU_RETRY_COUNT_DEFAULT As Short = 10

    Public Const SCREEN_SIZE_1024_768 As Short = 0
    Public Const SCREEN_SIZE_1600_1200 As Short = 1
    Public Const SCREEN_SIZE_SIZABLE As Short = 2

    Public Const ICON_SIZE_AUTO As Short = 0
    Public Const ICON_SIZE_SMALL As Short = 1
    Public Const ICON_SIZE_LARGE As Short = 2

    ''' <summary>
    ''' The operating mode codes are not contiguous (0, 1, 2, 5, 8). They cannot index an array
    ''' directly or be range-checked with one comparison.
    ''' </summary>
    Public Const OPERMODE_DEMO As Short = 0
    Public Const OPERMODE_AALAB As Short = 1
    Public Const OPERMODE_MSU As Short = 2
    Public Const OPERMODE_AALAB_RS_TO_CU As Short = 5
    Public Const OPERMODE_MSU_MULTI As Short = 8

    Public Const MIN_RES_HEIGHT As Short = 768
    Public Const MIN_RES_WIDTH As Short = 1024

    ''' <summary>
    ''' 15360 and 11520 are 1024 and 768 multiplied by 15, the twips per pixel at 96 DPI. They
    ''' therefore describe a window the size of MIN_RES_WIDTH by MIN_RES_HEIGHT.
    ''' </summary>
    Public Const DEFAULT_WINDOW_HEIGHT As Short = 11520
    Public Const DEFAULT_WINDOW_WIDTH As Short = 15360

    Public Const DEFAULT_SESSION_PANEL_HEIGHT As Short = 518
    Public Const DEFAULT_SESSION_PANEL_WIDTH As Short = 293

    Public Const ADD_WINDOW_HEIGHT_1600_1200 As Short = 6490
    Public Const ADD_WINDOW_WIDTH_1600_1200 As Short = 8670
    Public Const ADD_CLASSROOM_HEIGHT_1600_1200 As Short = 6490
    Public Const ADD_CLASSROOM_WIDTH_1600_1200 As Short = 8430

    ''' <summary>
    ''' The MODE_, SES_STATE_ and STUD_STATE_ codes are consecutive plain values, not bit flags. A
    ''' field holding one of them holds exactly one state and is tested with =, not And.
    ''' </summary>
    Public Const MODE_NORMAL As Short = 0
    Public Const MODE_ATTENDANCE As Short = 1
    Public Const MODE_MANUAL_PAIRING As Short = 2
    Public Const MODE_SES_GROUPING As Short = 3
    Public Const MODE_SELECTING_AUDIO_STUDENT As Short = 4
    Public Const MODE_LIBRARY_GROUPING As Short = 5
    Public Const MODE_SCREEN_VIEW_SELECT As Short = 6
    Public Const MODE_SCREEN_MODEL_SELECT As Short = 7
    Public Const MODE_SCREEN_MODEL_SELECT_SESSION As Short = 8

    Public Const SCREEN_MODE_TUTOR As Integer = 0
    Public Const SCREEN_MODE_MODEL As Integer = 1

    Public Const SES_STATE_WAITING As Short = 0
    Public Const SES_STATE_STARTED As Short = 1
    Public Const SES_STATE_PAUSED As Short = 2
    Public Const SES_STATE_NAMING As Short = 3
    Public Const SES_STATE_PAIRING As Short = 4
    Public Const SES_STATE_MARKING_ABSENT As Short = 5

    Public Const STUD_STATE_NORMAL As Short = 0
    Public Const STUD_STATE_MONITORING As Short = 1
    Public Const STUD_STATE_SPEAKING As Short = 2
    Public Const STUD_STATE_LISTENING As Short = 3
    Public Const STUD_STATE_FAILURE As Short = 4
    Public Const STUD_STATE_ABSENT As Short = 5
    Public Const STUD_STATE_UNCHOOSABLE As Short = 6
    Public Const STUD_STATE_INTERCOM As Short = 7
    Public Const STUD_STATE_SELF_ACCESS As Short = 8

    ''' <summary>
    ''' The recorder lock states are Booleans, so a flag can be tested directly. Unlocked is True
    ''' and locked is False, which means a newly declared Boolean starts out as locked.
    ''' </summary>
    Public Const STUD_RECORDER_STATE_UNLOCKED As Boolean = True
    Public Const STUD_RECORDER_STATE_LOCKED As Boolean = False

    ''' <summary>
    ''' The recorder states are powers of two, so they can be combined with Or and tested with And.
    ''' For example, RECSTATE_PLAY Or RECSTATE_EOF = 8 + 64 = 72, and 72 And RECSTATE_PLAY is
    ''' nonzero while 72 And RECSTATE_STOP is 0.
    ''' </summary>
    Public Const RECSTATE_REW As Short = 1
    Public Const RECSTATE_RECORD As Short = 2
    Public Const RECSTATE_RECAP As Short = 4
    Public Const RECSTATE_PLAY As Short = 8
    Public Const RECSTATE_FF As Short = 16
    Public Const RECSTATE_STOP As Short = 32
    Public Const RECSTATE_EOF As Short = 64

    ''' <summary>
    ''' The session types run without gaps from 2000 to 2022, with 0 for not defined. A Short left
    ''' at its default of 0 therefore never matches a real session type.
    ''' </summary>
    Public Const SES_TYPE_NOT_DEFINED As Short = 0
    Public Const SES_TYPE_LISTENING_COMP As Short = 2000
    Public Const SES_TYPE_MODEL_IMITATION As Short = 2001
    Public Const SES_TYPE_READ_ALOUD As Short = 2002
    Public Const SES_TYPE_PHONE_CONVERSATION As Short = 2003
    Public Const SES_TYPE_GROUP_DISCUSSION As Short = 2004
    Public Const SES_TYPE_SIMULTANEOUS_INTERPRETING As Short = 2005 'SIMULTANEOUS_INTERPRETING as of Build: 2.0.0.141
    Public Const SES_TYPE_CONSECUTIVE_INTERPRETING As Short = 2006
    Public Const SES_TYPE_SELF_PACED_LISTENING As Short = 2007
    Public Const SES_TYPE_PRONOUNCIATION_DRILLS As Short = 2008
    Public Const SES_TYPE_PAIR_DISCUSSION As Short = 2009
    Public Const SES_TYPE_AP_EXAM As Short = 2010
    Public Const SES_TYPE_MULTIPLE_CHOICE_TEST As Short = 2011
    Public Const SES_TYPE_RECORDED_RESPONSE As Short = 2012
    Public Const SES_TYPE_QUIZ_TEST As Short = 2013
    Public Const SES_TYPE_LIBRARY_MODE As Short = 2014
    Public Const SES_TYPE_AUDIO_ON_DEMAND As Short = 2015
    Public Const SES_TYPE_STS As Short = 2016
    Public Const SES_TYPE_STS_EXAM As Short = 2017
    Public Const SES_TYPE_QANDA As Short = 2018
    Public Const SES_TYPE_YKI_TEST As Short = 2019
    Public Const SES_TYPE_GEPT As Short = 2020
    Public Const SES_TYPE_TEM4 As Short = 2021
    Public Const SES_TYPE_TEM8 As Short = 2022

    Public Const FIXED_AUDIO_SOURCES As Short = 7
    Public Const SOURCE_NAME_NONE As String = "ProgramSource_NONE"
    Public Const SOURCE_NAME_ELICE_MEDIA_FILE As String = "ProgramSource_ELICE_MEDIA"
    Public Const SOURCE_NAME_MEDIA_FILE As String = "ProgramSource_MEDIA_FILE"
    Public Const SOURCE_NAME_CD_AUDIO As String = "ProgramSource_CD_AUDIO"
    Public Const SOURCE_NAME_STUDENT As String = "ProgramSource_STUDENT"
    Public Const SOURCE_NAME_TEACHER As String = "ProgramSource_TEACHER"
    Public Const SOURCE_NAME_LINE_IN As String = "ProgramSource_LINE_IN"

    Public Const SOURCE_NAME_EXTERNAL As String = "ProgramSource_EXTERNAL_"
    Public Const SOURCE_NAME_FORWARDED_PORT As String = "FORWARDED_"

    Public Const SOURCE_NAME_TEACHER_PC As String = "ProgramSource_TEACHER_PC"
    Public Const SOURCE_NAME_STUDENT_MEDIA As String = "ProgramSource_STUDENT_MEDIA"

    Public Const SOURCE_NAME_DUAL_CHANNEL_PSI As String = "ProgramSource_DUAL_EXTERNAL_"
    Public Const SOURCE_NAME_STS_INTERPRETER As String = "ProgramSource_STS_INTERPRETER_"
    Public Const SOURCE_NAME_STS_DELEGATE As String = "ProgramSource_STS_DELEGATE_"

    ''' <summary>
    ''' The source types run from 0 to 13 without gaps, so they fit an array declared 0 To 13.
    ''' SOURCE_TYPE_NONE is 6, not 0, which means a Short left at its default of 0 reads as
    ''' SOURCE_TYPE_ELICE_MEDIA_FILE rather than as no source.
    ''' </summary>
    Public Const SOURCE_TYPE_ELICE_MEDIA_FILE As Short = 0
    Public Const SOURCE_TYPE_MEDIA_FILE As Short = 1
    Public Const SOURCE_TYPE_CD_AUDIO As Short = 2
    Public Const SOURCE_TYPE_LINE_IN As Short = 3
    Public Const SOURCE_TYPE_STUDENT As Short = 4
    Public Const SOURCE_TYPE_TEACHER As Short = 5
    Public Const SOURCE_TYPE_NONE As Short = 6
    Public Const SOURCE_TYPE_EXTERNAL As Short = 7
    Public Const SOURCE_TYPE_DUAL_CHANNEL_PSI As Short = 8 'PsiCore Dual
    Public Const SOURCE_TYPE_STS_INTERPRETER As Short = 9 'STS
    Public Const SOURCE_TYPE_STS_DELEGATES As Short = 10 'STS EXAM
    Public Const SOURCE_TYPE_FORWARDED_PORT As Short = 11
    Public Const SOURCE_TYPE_TEACHER_PC As Short = 12
    Public Const SOURCE_TYPE_STUDENT_MEDIA As Short = 13   'for Teacher Question


    Public Const FILE_TYPE_MSU As Short = 0
    Public Const FILE_TYPE_MEDIAFILE As Short = 1
    Public Const FILE_TYPE_STUDENT_MEDIA As Integer = 2


    ''' <summary>
    ''' A quiz answer of 9 means true and 0 means false. Any other number matches neither constant,
    ''' so it falls through a two-way test on these values.
    ''' </summary>
    Public Const QUIZ_ANSWER_TRUE As Short = 9
    Public Const QUIZ_ANSWER_FALSE As Short = 0

    ''' <summary>
    ''' Volumes span 0 to 10 inclusive, eleven steps. A slider or counter using them needs Minimum 0
    ''' and Maximum 10.
    ''' </summary>
    Public Const VOLUME_MIN As Short = 0
    Public Const VOLUME_MAX As Short = 10

    '************Declarations for forming on top*************/

    Public Const HWND_TOP As Short = 0
    ''' <summary>
    ''' These are the hWndInsertAfter values for SetWindowPos. HWND_TOPMOST (-1) keeps a window
    ''' above every window that is not topmost, and HWND_NOTOPMOST (-2) removes that. The Short
    ''' values keep their sign when widened to the Integer parameter.
    ''' </summary>
    Public Const HWND_BOTTOM As Short = 1
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2

    ''' <summary>
    ''' The SWP flags are bits combined with Or. SWP_NOMOVE Or SWP_NOSIZE = 2 + 1 = 3 makes
    ''' SetWindowPos ignore X, Y, cx and cy and change only the z-order. Adding SWP_NOACTIVATE
    ''' (&amp;H10) gives 19, which also leaves the focus where it was.
    ''' </summary>
    Public Const SWP_NOSIZE As Integer = &H1
    Public Const SWP_NOMOVE As Integer = &H2
    Public Const SWP_NOZORDER As Integer = &H4
    Public Const SWP_NOREDRAW As Integer = &H8
    Public Const SWP_NOACTIVATE As Integer = &H10
    Public Const SWP_FRAMECHANGED As Integer = &H20
    Public Const SWP_SHOWWINDOW As Integer = &H40
    Public Const SWP_HIDEWINDOW As Integer = &H80
    Public Const SWP_NOCOPYBITS As Integer = &H100
    Public Const SWP_NOOWNERZORDER As Integer = &H200
    ''' <summary>
    ''' SWP_DRAWFRAME and SWP_NOREPOSITION are aliases with the same bit values as SWP_FRAMECHANGED
    ''' and SWP_NOOWNERZORDER.
    ''' </summary>
    Public Const SWP_DRAWFRAME As Integer = SWP_FRAMECHANGED
    Public Const SWP_NOREPOSITION As Integer = SWP_NOOWNERZORDER

    ''' <summary>
    ''' SW_ values are show commands, such as the nShowCmd argument of ShellExecute. Several names
    ''' share a value: SW_NORMAL and SW_SHOWNORMAL are both 1, and SW_MAXIMIZE and SW_SHOWMAXIMIZED
    ''' are both 3.
    ''' </summary>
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

    ''' <summary>
    ''' These are standard window message ids. WM_COPYDATA carries a pointer to a COPYDATASTRUCT in
    ''' lParam, so it has to be sent and handled synchronously rather than posted with PostMessage.
    ''' </summary>
    Public Const WM_NULL As Integer = &H0
    Public Const WM_CREATE As Integer = &H1
    Public Const WM_DESTROY As Integer = &H2
    Public Const WM_MOVE As Integer = &H3
    Public Const WM_SIZE As Integer = &H5
    Public Const WM_COPYDATA As Integer = &H4A
    Public Const WM_CLOSE As Integer = &H10
    Public Const WM_COMMAND As Integer = &H111
    Public Const WM_SYSCOMMAND As Integer = &H112

    ''' <summary>
    ''' SIZE_ values are the wParam codes of WM_SIZE. For example, a window being minimised reports
    ''' SIZE_MINIMIZED (1).
    ''' </summary>
    Public Const SIZE_RESTORED As Short = 0
    Public Const SIZE_MINIMIZED As Short = 1
    Public Const SIZE_MAXIMIZED As Short = 2
    Public Const SIZE_MAXSHOW As Short = 3
    Public Const SIZE_MAXHIDE As Short = 4

    ''' <summary>
    ''' WM_APP (&amp;H8000) starts the range Windows leaves for application-private messages, so ids
    ''' from &amp;H8001 upward cannot clash with system messages. Each _INT name repeats the value
    ''' of its base name.
    ''' </summary>
    Public Const WM_APP As Integer = &H8000
    Public Const WM_APP_INT As Integer = WM_APP
    Public Const WM_SM_CALL_TEACHER As Integer = &H8001
    Public Const WM_SM_CALL_TEACHER_INT As Integer = WM_SM_CALL_TEACHER
    Public Const WM_SM_NUMERIC_ENTRY As Integer = &H8002
    Public Const WM_SM_NUMERIC_ENTRY_INT As Integer = WM_SM_NUMERIC_ENTRY
    Public Const WM_SM_QUIZ_ENTRY As Integer = &H8003
    Public Const WM_SM_QUIZ_ENTRY_INT As Integer = WM_SM_QUIZ_ENTRY
    Public Const WM_SM_BOOKMARK_TAPECOUNT As Integer = &H8006
    Public Const WM_SM_BOOKMARK_TAPECOUNT_INT As Integer = WM_SM_BOOKMARK_TAPECOUNT
    Public Const WM_SM_BOOKMARK_PRESS_INT As Integer = &H8007
    Public Const WM_SM_RECORDER_PRESS As Integer = &H8008
    Public Const WM_SM_RECORDER_PRESS_INT As Integer = WM_SM_RECORDER_PRESS
    Public Const WM_SM_TAPECOUNT As Integer = &H8009
    Public Const WM_SM_TAPECOUNT_INT As Integer = WM_SM_TAPECOUNT
    Public Const WM_SM_SESSION_TAPECOUNT As Integer = &H800A
    Public Const WM_SM_SESSION_TAPECOUNT_INT As Integer = WM_SM_SESSION_TAPECOUNT
    Public Const WM_SM_MSU_STOP As Integer = &H800B
    Public Const WM_SM_MSU_STOP_INT As Integer = WM_SM_MSU_STOP
    Public Const WM_SM_CALLBACK As Integer = &H800C
    Public Const WM_SM_CALLBACK_INT As Integer = WM_SM_CALLBACK
    Public Const WM_SM_SESSION_MAX As Integer = &H800D
    Public Const WM_SM_SESSION_MAX_INT As Integer = WM_SM_SESSION_MAX
    Public Const WM_SM_MSU_ERROR As Integer = &H800E
    Public Const WM_SM_MSU_ERROR_INT As Integer = WM_SM_MSU_ERROR
    ''' <summary>
    ''' The numbered ERROR, UAP_LIST, TIMER and MSU_LIST ids come in blocks of eight consecutive
    ''' values, so index n maps to base + n. For example, WM_SM_MSU_ERROR3 = &amp;H802E + 3 =
    ''' &amp;H8031.
    ''' </summary>
    Public Const WM_SM_MSU_ERROR0 As Integer = &H802E
    Public Const WM_SM_MSU_ERROR1 As Integer = &H802F
    Public Const WM_SM_MSU_ERROR2 As Integer = &H8030
    Public Const WM_SM_MSU_ERROR3 As Integer = &H8031
    Public Const WM_SM_MSU_ERROR4 As Integer = &H8032
    Public Const WM_SM_MSU_ERROR5 As Integer = &H8033
    Public Const WM_SM_MSU_ERROR6 As Integer = &H8034
    Public Const WM_SM_MSU_ERROR7 As Integer = &H8035
    Public Const WM_SM_MSU_ERROR_INT0 As Integer = WM_SM_MSU_ERROR0
    Public Const WM_SM_MSU_ERROR_INT1 As Integer = WM_SM_MSU_ERROR1
    Public Const WM_SM_MSU_ERROR_INT2 As Integer = WM_SM_MSU_ERROR2
    Public Const WM_SM_MSU_ERROR_INT3 As Integer = WM_SM_MSU_ERROR3
    Public Const WM_SM_MSU_ERROR_INT4 As Integer = WM_SM_MSU_ERROR4
    Public Const WM_SM_MSU_ERROR_INT5 As Integer = WM_SM_MSU_ERROR5
    Public Const WM_SM_MSU_ERROR_INT6 As Integer = WM_SM_MSU_ERROR6
    Public Const WM_SM_MSU_ERROR_INT7 As Integer = WM_SM_MSU_ERROR7
    Public Const WM_SM_UAP_LIST As Integer = &H800F
    Public Const WM_SM_UAP_LIST_INT As Integer = WM_SM_UAP_LIST
    Public Const WM_SM_UAP_LIST_LOW As Integer = &H8010
    Public Const WM_SM_UAP_LIST_LOW_INT As Integer = WM_SM_UAP_LIST_LOW
    Public Const WM_SM_UAP_LIST_HIGH As Integer = &H8011
    Public Const WM_SM_UAP_LIST_HIGH_INT As Integer = WM_SM_UAP_LIST_HIGH
    Public Const WM_SM_UAP_LIST0 As Integer = &H8036
    Public Const WM_SM_UAP_LIST1 As Integer = &H8037
    Public Const WM_SM_UAP_LIST2 As Integer = &H8038
    Public Const WM_SM_UAP_LIST3 As Integer = &H8039
    Public Const WM_SM_UAP_LIST4 As Integer = &H803A
    Public Const WM_SM_UAP_LIST5 As Integer = &H803B
    Public Const WM_SM_UAP_LIST6 As Integer = &H803C
    Public Const WM_SM_UAP_LIST7 As Integer = &H803D
    Public Const WM_SM_UAP_LIST_INT0 As Integer = WM_SM_UAP_LIST0
    Public Const WM_SM_UAP_LIST_INT1 As Integer = WM_SM_UAP_LIST1
    Public Const WM_SM_UAP_LIST_INT2 As Integer = WM_SM_UAP_LIST2
    Public Const WM_SM_UAP_LIST_INT3 As Integer = WM_SM_UAP_LIST3
    Public Const WM_SM_UAP_LIST_INT4 As Integer = WM_SM_UAP_LIST4
    Public Const WM_SM_UAP_LIST_INT5 As Integer = WM_SM_UAP_LIST5
    Public Const WM_SM_UAP_LIST_INT6 As Integer = WM_SM_UAP_LIST6
    Public Const WM_SM_UAP_LIST_INT7 As Integer = WM_SM_UAP_LIST7
    Public Const WM_SM_UAP_LIST_LOW0 As Integer = &H803E
    Public Const WM_SM_UAP_LIST_LOW1 As Integer = &H803F
    Public Const WM_SM_UAP_LIST_LOW2 As Integer = &H8040
    Public Const WM_SM_UAP_LIST_LOW3 As Integer = &H8041
    Public Const WM_SM_UAP_LIST_LOW4 As Integer = &H8042
    Public Const WM_SM_UAP_LIST_LOW5 As Integer = &H8043
    Public Const WM_SM_UAP_LIST_LOW6 As Integer = &H8044
    Public Const WM_SM_UAP_LIST_LOW7 As Integer = &H8045
    Public Const WM_SM_UAP_LIST_LOW_INT0 As Integer = WM_SM_UAP_LIST_LOW0
    Public Const WM_SM_UAP_LIST_LOW_INT1 As Integer = WM_SM_UAP_LIST_LOW1
    Public Const WM_SM_UAP_LIST_LOW_INT2 As Integer = WM_SM_UAP_LIST_LOW2
    Public Const WM_SM_UAP_LIST_LOW_INT3 As Integer = WM_SM_UAP_LIST_LOW3
    Public Const WM_SM_UAP_LIST_LOW_INT4 As Integer = WM_SM_UAP_LIST_LOW4
    Public Const WM_SM_UAP_LIST_LOW_INT5 As Integer = WM_SM_UAP_LIST_LOW5
    Public Const WM_SM_UAP_LIST_LOW_INT6 As Integer = WM_SM_UAP_LIST_LOW6
    Public Const WM_SM_UAP_LIST_LOW_INT7 As Integer = WM_SM_UAP_LIST_LOW7
    Public Const WM_SM_UAP_LIST_HIGH0 As Integer = &H8046
    Public Const WM_SM_UAP_LIST_HIGH1 As Integer = &H8047
    Public Const WM_SM_UAP_LIST_HIGH2 As Integer = &H8048
    Public Const WM_SM_UAP_LIST_HIGH3 As Integer = &H8049
    Public Const WM_SM_UAP_LIST_HIGH4 As Integer = &H804A
    Public Const WM_SM_UAP_LIST_HIGH5 As Integer = &H804B
    Public Const WM_SM_UAP_LIST_HIGH6 As Integer = &H804C
    Public Const WM_SM_UAP_LIST_HIGH7 As Integer = &H804D
    Public Const WM_SM_UAP_LIST_HIGH_INT0 As Integer = WM_SM_UAP_LIST_HIGH0
    Public Const WM_SM_UAP_LIST_HIGH_INT1 As Integer = WM_SM_UAP_LIST_HIGH1
    Public Const WM_SM_UAP_LIST_HIGH_INT2 As Integer = WM_SM_UAP_LIST_HIGH2
    Public Const WM_SM_UAP_LIST_HIGH_INT3 As Integer = WM_SM_UAP_LIST_HIGH3
    Public Const WM_SM_UAP_LIST_HIGH_INT4 As Integer = WM_SM_UAP_LIST_HIGH4
    Public Const WM_SM_UAP_LIST_HIGH_INT5 As Integer = WM_SM_UAP_LIST_HIGH5
    Public Const WM_SM_UAP_LIST_HIGH_INT6 As Integer = WM_SM_UAP_LIST_HIGH6
    Public Const WM_SM_UAP_LIST_HIGH_INT7 As Integer = WM_SM_UAP_LIST_HIGH7
    ''' <summary>
    ''' WM_SM_MSU_TIMER0 to 7 take &amp;H8016 to &amp;H801D, between the single ids ending at
    ''' &amp;H8015 and the MSU list block starting at &amp;H801E. A new id must avoid every block;
    ''' the highest used so far is &amp;H804E.
    ''' </summary>
    Public Const WM_SM_MSU_TIMER As Integer = &H8012
    Public Const WM_SM_MSU_TIMER_INT As Integer = WM_SM_MSU_TIMER
    Public Const WM_SM_MSU_TIMER0 As Integer = &H8016
    Public Const WM_SM_MSU_TIMER1 As Integer = &H8017
    Public Const WM_SM_MSU_TIMER2 As Integer = &H8018
    Public Const WM_SM_MSU_TIMER3 As Integer = &H8019
    Public Const WM_SM_MSU_TIMER4 As Integer = &H801A
    Public Const WM_SM_MSU_TIMER5 As Integer = &H801B
    Public Const WM_SM_MSU_TIMER6 As Integer = &H801C
    Public Const WM_SM_MSU_TIMER7 As Integer = &H801D
    Public Const WM_SM_MSU_TIMER_INT0 As Integer = WM_SM_MSU_TIMER0
    Public Const WM_SM_MSU_TIMER_INT1 As Integer = WM_SM_MSU_TIMER1
    Public Const WM_SM_MSU_TIMER_INT2 As Integer = WM_SM_MSU_TIMER2
    Public Const WM_SM_MSU_TIMER_INT3 As Integer = WM_SM_MSU_TIMER3
    Public Const WM_SM_MSU_TIMER_INT4 As Integer = WM_SM_MSU_TIMER4
    Public Const WM_SM_MSU_TIMER_INT5 As Integer = WM_SM_MSU_TIMER5
    Public Const WM_SM_MSU_TIMER_INT6 As Integer = WM_SM_MSU_TIMER6
    Public Const WM_SM_MSU_TIMER_INT7 As Integer = WM_SM_MSU_TIMER7
    Public Const WM_SM_MSU_RSYNC As Integer = &H804E
    Public Const WM_SM_MSU_RSYNC_INT As Integer = WM_SM_MSU_RSYNC
    Public Const WM_SM_UAP_MAX As Integer = &H8013
    Public Const WM_SM_UAP_MAX_INT As Integer = WM_SM_UAP_MAX
    Public Const WM_SM_PANEL_VERSION As Integer = &H8005
    Public Const WM_SM_PANEL_VERSION_INT As Integer = WM_SM_PANEL_VERSION
    ''' <summary>
    ''' The MSU list ids exist only under their _INT names. Their low block is &amp;H801E to
    ''' &amp;H8025 and the high block &amp;H8026 to &amp;H802D.
    ''' </summary>
    Public Const WM_SM_MSU_LIST_LO_INT As Integer = &H8014
    Public Const WM_SM_MSU_LIST_HI_INT As Integer = &H8015
    Public Const WM_SM_MSU_LIST_LO_INT0 As Integer = &H801E
    Public Const WM_SM_MSU_LIST_LO_INT1 As Integer = &H801F
    Public Const WM_SM_MSU_LIST_LO_INT2 As Integer = &H8020
    Public Const WM_SM_MSU_LIST_LO_INT3 As Integer = &H8021
    Public Const WM_SM_MSU_LIST_LO_INT4 As Integer = &H8022
    Public Const WM_SM_MSU_LIST_LO_INT5 As Integer = &H8023
    Public Const WM_SM_MSU_LIST_LO_INT6 As Integer = &H8024
    Public Const WM_SM_MSU_LIST_LO_INT7 As Integer = &H8025
    Public Const WM_SM_MSU_LIST_HI_INT0 As Integer = &H8026
    Public Const WM_SM_MSU_LIST_HI_INT1 As Integer = &H8027
    Public Const WM_SM_MSU_LIST_HI_INT2 As Integer = &H8028
    Public Const WM_SM_MSU_LIST_HI_INT3 As Integer = &H8029
    Public Const WM_SM_MSU_LIST_HI_INT4 As Integer = &H802A
    Public Const WM_SM_MSU_LIST_HI_INT5 As Integer = &H802B
    Public Const WM_SM_MSU_LIST_HI_INT6 As Integer = &H802C
    Public Const WM_SM_MSU_LIST_HI_INT7 As Integer = &H802D

    ''' <summary>
    ''' WM_USER is &amp;H400 (1024) and WM_CNV_ENTRY is 1025, both within Short range, so the Short
    ''' _INT copies hold the same values. Ids from WM_USER upward are private to a window class,
    ''' unlike the WM_APP ids above.
    ''' </summary>
    Public Const WM_USER As Integer = &H400
    Public Const WM_USER_INT As Short = WM_USER
    Public Const WM_CNV_ENTRY As Integer = &H401
    Public Const WM_CNV_ENTRY_INT As Short = WM_CNV_ENTRY

    ''' <summary>
    ''' These are nFolder values for SHGetFolderPath. &amp;H1C selects the per-user local
    ''' application data folder and &amp;H2E the documents folder shared by all users.
    ''' </summary>
    Public Const CSIDL_LOCAL_APPDATA As Integer = &H1C
    Public Const CSIDL_COMMON_DOCUMENTS As Integer = &H2E

    '******* Subclassing **************************************************************** v. 0.1.1


    'redefine clients window style or it's 32-bit procedure address
    Public Const GWL_WNDPROC As Short = -4

    'External Mixer
    Public Const MM_MCINOTIFY As Integer = &H3B9
    ''' <summary>
    ''' When an MCI command issued with the notify flag ends, MM_MCINOTIFY carries one of these
    ''' codes in wParam. The codes are distinct bits, but each notice reports a single outcome.
    ''' </summary>
    Public Const MCI_NOTIFY_ABORTED As Integer = &H4
    Public Const MCI_NOTIFY_FAILURE As Integer = &H8
    Public Const MCI_NOTIFY_SUCCESSFUL As Integer = &H1
    Public Const MCI_NOTIFY_SUPERSEDED As Integer = &H2

    ''' <summary>
    ''' In RegisterDeviceNotification flags, DEVICE_NOTIFY_WINDOW_HANDLE (0) says the recipient is a
    ''' window handle. DEVICE_NOTIFY_ALL_INTERFACE_CLASSES (4) asks for every device interface
    ''' class, whatever class GUID the filter names.
    ''' </summary>
    Public Const DEVICE_NOTIFY_ALL_INTERFACE_CLASSES As Integer = &H4
    Public Const DEVICE_NOTIFY_WINDOW_HANDLE As Short = &H0

    ''' <summary>
    ''' WM_POWERBROADCAST with wParam PBT_APMSUSPEND announces a coming suspend. WM_DEVICECHANGE
    ''' carries a DBT_ event in wParam; for arrival and removal, lParam points to a header whose
    ''' device type is a DBT_DEVTYP_ value, such as 2 for a volume. DBT_DEVICEARRIVAL shares
    ''' &amp;H8000 with WM_APP but is a wParam code, not a message id.
    ''' </summary>
    Private Const WM_POWERBROADCAST As Integer = &H218 '536 'Device state change
    Private Const PBT_APMSUSPEND As Integer = &H4
    Private Const WM_DEVICECHANGE As Integer = &H219 '537 = Device state change
    Private Const DBT_DEVICEARRIVAL As Integer = &H8000
    Private Const DBT_DEVICEREMOVECOMPLETE As Integer = &H8004
    Private Const DBT_DEVTYP_VOLUME As Integer = &H2
    Private Const DBT_DEVTYP_DEVICEINTERFACE As Integer = &H5
    Private Const DBT_DEVTYP_HANDLE As Integer = &H6
    Private Const DBT_DEVTYP_OEM As Integer = &H0
    Private Const DBT_DEVTYP_PORT As Integer = &H3

    '******* External Functions *************************************************************** v. 0.1.1

    Public Declare Sub Sleep Lib "Kernel32" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' The A aliases bind the ANSI entry points, so String arguments are converted to the system
    ''' code page, and characters outside that code page do not survive the call.
    ''' </summary>
    Public Declare Function SetWindowText Lib "user32" Alias "SetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As String) As Integer

    ''' <summary>
    ''' Windows may refuse to bring another window forward when the calling process is not in the
    ''' foreground. The function then returns zero and only flashes the taskbar button.
    ''' </summary>
    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As Integer) As Integer

    ''' <summary>
    ''' ShellExecute returns a value greater than 32 on success. Values of 32 or less are error
    ''' codes, for example when no program is associated with the file type.
    ''' </summary>
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, <MarshalAs(UnmanagedType.LPStr)> ByVal lpOperation As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpFile As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpParameters As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    ''' <summary>
    ''' A nonzero return means success. With SWP_NOMOVE and SWP_NOSIZE set, the position and size
    ''' arguments are ignored and may be passed as 0.
    ''' </summary>
    Public Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' PostMessage queues the message and returns at once without waiting for it to be handled,
    ''' giving nonzero on success. Any memory referred to by wParam or lParam must stay valid until
    ''' the receiving window processes the message.
    ''' </summary>
    Public Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' SetWindowLong returns the previous value at nIndex. For GWL_WNDPROC that is the old
    ''' procedure address; a return of 0 can mean failure and has to be checked with the last Win32
    ''' error.
    ''' </summary>
    Public Declare Function SetWindowLong Lib "user32.dll" Alias "SetWindowLongA" (ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer

    ''' <summary>
    ''' GetProp returns 0 when the window has no property of that name. RemoveProp detaches the
    ''' property and returns its data but does not free whatever that data refers to.
    ''' </summary>
    Private Declare Function GetProp Lib "user32" Alias "GetPropA" (ByVal hWnd As Integer, ByVal lpString As String) As Integer

    Private Declare Function RemoveProp Lib "user32" Alias "RemovePropA" (ByVal hWnd As Integer, ByVal lpString As String) As Integer

    ''' <summary>
    ''' GetTickCount counts milliseconds since Windows started. As a signed Integer it turns
    ''' negative after 2^31 ms, about 24.9 days, and wraps after about 49.7 days. VB.NET checks
    ''' Integer overflow by default, so subtracting two readings should be widened to Long.
    ''' </summary>
    Private Declare Function GetTickCount Lib "Kernel32" () As Integer

    ''' <summary>
    ''' SHGetFolderPath writes into the buffer passed as pszPath, so the string must be pre-sized to
    ''' at least 260 characters, for example Space(260). The result ends at the first Chr(0), which
    ''' must be cut off. A return of 0 (S_OK) means success.
    ''' </summary>
    Declare Function SHGetFolderPath Lib "shfolder" Alias "SHGetFolderPathA" (ByVal hWndOwner As Integer, ByVal nFolder As Integer, ByVal hToken As Integer, ByVal dwFlags As Integer, ByVal pszPath As String) As Integer

    ''' <summary>
    ''' With DEVICE_NOTIFY_WINDOW_HANDLE, the first argument is the window that will receive
    ''' WM_DEVICECHANGE, and the filter points to an unmanaged device broadcast structure.
    ''' IntPtr.Zero means failure; SetLastError lets Marshal.GetLastWin32Error report the reason.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)>
    Public Function RegisterDeviceNotification(ByVal IntPtr As IntPtr, ByVal NotificationFilter As IntPtr, ByVal Flags As Integer) As IntPtr
    End Function
    ''' <summary>
    ''' This takes the handle RegisterDeviceNotification returned and gives nonzero on success. Each
    ''' registration should be undone once, before its window is destroyed.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Public Function UnregisterDeviceNotification(ByVal hHandle As IntPtr) As UInteger
    End Function
    ''' <summary>
    ''' SHChangeNotify tells the shell that files or folders changed so open shell windows refresh.
    ''' How item1 and item2 are read depends on the flags passed with them.
    ''' </summary>
    Public Declare Sub SHChangeNotify Lib "shell32.dll" (ByVal wEventId As Integer, ByVal flags As Integer, ByVal item1 As IntPtr, ByVal item2 As IntPtr)

End Module
