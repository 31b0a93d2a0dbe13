Option Strict Off
Option Explicit On

' Enumerations of the teacher console. Values follow what the code stores, compares and sends:
' activity types 2000-2022 of the method menu (captions 11000-11019), operating modes and program
' source types as 002_Config writes them into Lab100.ECF (OPERMODE_*, SOURCE_TYPE_*), the button
' IDs that the message windows raise, and the message codes of AudioConvert.

''' <summary>
''' Activity types as captioned in frmTMethod.TranslateActivityText (caption 11000 is 2000, 11007
''' is 2009, 11009 is 2012 and so on; 2010 is the AP exam, 2019 the YKI test, 2020 the GEPT exam).
''' </summary>
Public Enum ACTIVITY_TYPE As Integer
    WEB_TOUR = 2000
    SIMULATED_CHAT = 2001
    VIDEO_CHAT = 2002
    TEXT_CHAT = 2003
    AUDIO_SCRIPTING_LANGUAGE = 2004
    SPLIT_SCREEN = 2005
    MICROSOFT = 2006
    EXPLORER = 2009
    AP_EXAM = 2010
    QUIZ_GENERATOR = 2012
    TIME_MANAGEMENT = 2013
    RECORD_AND_COMPARE = 2014
    AUTO_QUIZ = 2015
    LIVE_QUIZ = 2016
    TEM_VIDEO = 2017
    TEM_STS_VIDEO = 2018
    YAIS = 2019
    EXAM = 2020
End Enum

''' <summary>
''' Activity types of modMain.getDefaultOptionsByActivityID, in the order of their option index
''' (getIndexByActivityType): 2000-2006 and 2009.
''' </summary>
Public Enum SESSION_TYPE As Integer
    STEREO_SESSION = 2000
    STUDENT_ACTIVE_BROADCAST_SESSION = 2001
    SLIDE_PRESENTATION_SESSION = 2002
    PLAYBACK_SESSION = 2003
    ENGLISH_THROUGH_TV_SESSION = 2004
    MATCHING_SESSION = 2005
    MONOLOGUE_SESSION = 2006
    LISTEN_MODE = 2009
End Enum

''' <summary>
''' The activity numbers given beside each member in modMain.getIndexByActivityType.
''' </summary>
Public Enum NEW_SESSION_TYPES As Integer
    LECTURE_POOLING_OLD = 2010
    LECTURE_POOLING = 2012
    LECTURE_POOLING_OPEN_ANSWER = 2013
    PRONUNCIATION_ASSESSMENT = 2014
    DUAL_ROLE_PLAY = 2015
    PHRASE_MATCHING = 2016
    EVA_FILE_BUILDER = 2017
    REPORT_WRITING_SHARED = 2018
    NEW_CHAOD_LAB_ACTIVITY_REVERSED = 2019
    REPORT_WRITIG_FROM_FREE_FILES = 2020
    LECTURE_POOLING_WITH_PRESENTER = 2021
    READING_DISCUSSION = 2022
End Enum

''' <summary>
''' Activity types that pick their program source or STS roles automatically (frmTMethod.8).
''' </summary>
Public Enum eActivityType As Integer
    NONE = 0
    ACT_CD_PLAY = 2000
    ACT_STS_LONG_DISTANCE = 2003
    TUTOR_QUIZ = 2013
    ACT_STS_TELE_BROADCAST = 2016
    ACT_STS_FORMAL_DEBATE = 2017
End Enum

Public Enum eExerciseType As Integer
    Language_Lab = 2000
    SpeechMaker = 2001
    Monologue = 2002
    Record = 2012
    TrueFalse = 2013
    Test_GEPT = 2020
End Enum

Public Enum LAB_TYPE As Integer
    LANGUAGE_LAB = 2000
    LANGUAGE_LAB_PRO = 2001
End Enum

''' <summary>
''' UI.lOperMode as read from [MODE] Mode of Lab100.ECF (002_Config: OPERMODE_DEMO 0,
''' OPERMODE_AALAB 1, OPERMODE_MSU 2, STS 3, OPERMODE_AALAB_RS_TO_CU 5, OPERMODE_MULTI_MSU 8).
''' </summary>
Public Enum Modes As Integer
    MODE_NONE = 0
    DEMO = 0
    lmDEMO = 0
End Enum

Public Enum OperationModeConstants As Integer
    DEMO_MODE = 0
    DEMO_STUDENT = 1
    HYBRID = 8
End Enum

''' <summary>
''' The operating modes with a media storage unit, where tracks can be copied in the background.
''' </summary>
Public Enum OperationMode As Integer
    REVIEW = 2
    TutorReview = 8
End Enum

''' <summary>
''' Operating modes in which the teacher does not record.
''' </summary>
Public Enum OPER_MODE As Integer
    Teep_mode = 3
    Dttp_mode = 4
End Enum

''' <summary>
''' Program source types of [PROGRAM_SOURCES] PosN in Lab100.ECF (002_Config SOURCE_TYPE_*).
''' </summary>
Public Enum ProgramSourceTypeConstants As Integer
    ELICE_MEDIA = 0
    MEDIA_FILE = 1
    MEDIA_CD_AUDIO = 2
    LINE_IN = 3
    QUAD_STUDENT = 4
    QUAD_TEACHER = 5
    NONE = 6
    EXTERNAL_SOURCE = 7
    DUAL_EXTERNAL_SOURCE = 8
    STS_TEACHER = 9
    STS_DELEGATE = 10
    FORWARDED_SOURCE = 11
    MEDIA_TEACHER_PC = 12
    MEDIA_STUDENT = 13
End Enum

''' <summary>
''' A program source type that no configuration writes, so no source is excluded as one.
''' </summary>
Public Enum ProgramSourceType As Integer
    Whiteboard = 14
End Enum

''' <summary>
''' Kinds of program source of the PC-student sessions (frmDigiLab.11).
''' </summary>
Public Enum SourceType As Integer
    FILE_SOURCE = 0
    MP3_SOURCE = 1
    EXTERNAL_SOURCE = 2
    TEXT_SOURCE = 3
    VIDEO_SOURCE = 4
    VOICE_INPUT_SOURCE = 5
    HTML_SOURCE = 6
End Enum

''' <summary>
''' Seat states written by the ECF and seating-plan readers; SA_LOGIN is a flag added to them.
''' NOT_LOGGED_IN is drawn as absent (STUD_PIC_ABSENT).
''' </summary>
Public Enum StudentStateConstants As Integer
    DEMO_STUDENT_DESELECTED = 0
    NOT_LOGGED_IN = 5
    SA_LOGIN = 16
End Enum

Public Enum eStudState As Integer
    ssNeutral = 0
End Enum

''' <summary>
''' Messages of AudioConvert's AudioConverterMessage(msg, param): 1 done, 2 total size, 3
''' position, 4 error.
''' </summary>
Public Enum cnv_ret_codes As Integer
    CNV_FINISH = 1
    CNV_FILE_SIZE = 2
    CNV_CURRENT_MARKER = 3
    CNV_ERROR = 4
End Enum

Public Enum eAudioConversionMessage As Integer
    CNV_AUDIO_CONVERT_MSG_COMMAND_COMPLETE = 1
    CNV_AUDIO_CONVERT_MSG_TOTALFILESIZE = 2
    CNV_AUDIO_CONVERT_MSG_FILEPOS = 3
    CNV_AUDIO_CONVERT_MSG_ERROR = 4
End Enum

''' <summary>
''' Where frmSaveFile writes the collected tracks.
''' </summary>
Public Enum eDeviceType As Integer
    DISK_PLAIN = 0
    DISK_DIR = 1
    DISK_MP3 = 2
    SUPERLAB = 3
End Enum

''' <summary>
''' End types of modMain.EndProgram (callers pass 0 and 1).
''' </summary>
Public Enum eAppEnd As Integer
    NORMAL_APP_END = 0
    SYSMAN_ERROR_APP_END = 1
End Enum

''' <summary>
''' UI.lLastErrorType: 1 a message that lets the program go on, 2 one that ends it.
''' </summary>
Public Enum eErrorType As Integer
    ERR_UAP_DROPPED = 2
End Enum

''' <summary>
''' Click modes of the classroom (frmDigiLab.m_lMode, modMain.MODE_*).
''' </summary>
Public Enum eSessionLevel As Integer
    StudentSelectionLevel = 1
    SessionLevel = 2
    ActiveSession = 3
    SourceSelection = 4
    LibraryLevel = 5
End Enum

''' <summary>
''' frmDigiLab.m_lSessionState (modMain.SES_STATE_*).
''' </summary>
Public Enum eSessionState As Integer
    ACTIVITY_STOPPED = 0
    ACTIVITY_RUNNING = 1
End Enum

Public Enum Session_States As Integer
    SESSION_STATE_IDLE = 0
    SESSION_STATE_NAME = 3
    SESSION_STATE_ATTENDANCE = 5
End Enum

Public Enum SessionType As Integer
    stChat = 1
    stRemoteDesktopControl = 2
    stSelfAssessment = 3
End Enum

''' <summary>
''' Values of clsSession.SessionState seen from other windows (0 is stopped, clsSession.SessionStates).
''' </summary>
Public Enum SessionCourseState As Integer
    sCSClosed = 0
End Enum

Public Enum smTaskState As Integer
    IDLE = 0
End Enum

Public Enum eActState As Integer
    COLLECTING_RESULTS = 3
End Enum

Public Enum SES_STAT As Integer
    SES_CANCELLED = 4
End Enum

''' <summary>
''' ActivityState of a session while its recording is replayed.
''' </summary>
Public Enum enumActivityState As Integer
    ACT_RECREPLAY = 11
End Enum

''' <summary>
''' frmTMethod.QUIZType: 0 one answer key per student, 1 several students answer one question.
''' </summary>
Public Enum enumQUIZType As Integer
    QUIZ_TRUEFALSE = 0
    QUIXED_ANSWERS = 1
End Enum

Public Enum QUIZ_TYPE As Integer
    TF = 0
    MC = 1
End Enum

''' <summary>
''' StudRecState bit a unit shows once it has confirmed the teacher's action (above the
''' transport bits 1-32).
''' </summary>
Public Enum enumStudentRecState As Integer
    STUD_REC_CONFIRMACTION = 64
End Enum

''' <summary>
''' clsSession.MasterRecState codes: 8 "P" play, 64 "D" edit.
''' </summary>
Public Enum smMasterRecState As Integer
    MODE_PLAY = 8
    MODE_EDIT = 64
End Enum

Public Enum smModality As Integer
    smMODALITY_AUDIO = 1
End Enum

Public Enum smBoolean As Integer
    smFALSE = 0
    smTRUE = 1
End Enum

''' <summary>
''' Button IDs of the message and folder windows: the first button (OK/Yes/Save) 0, the second
''' (Cancel/No) 1, the third (a chosen folder) 2.
''' </summary>
Public Enum MESSAGE_IDENTIFIERS As Integer
    MSG_ID_YES = 0
    MSG_ID_NO = 1
    MSG_ID_CANCEL = 1
    MSG_ID_NEW = 2
End Enum

Public Enum MSG_IDS As Integer
    SYSTEM_MESSAGE_ERROR = 1
End Enum

Public Enum eFILE_SAVE_STATES As Integer
    TEST_FILES_IDLE = 0
End Enum

Public Enum SavingStates As Integer
    FILESAVING_NOT_INITIALIZED = 0
End Enum

Public Enum USER_INTERFACE As Integer
    FILE_FOLDER_SELECTION_DEST_ALLROOMS = 1
End Enum

Public Enum FILEACCESS_TYPE As Integer
    READ_FILE = 2
End Enum

''' <summary>
''' Indices into frmDigiLab.imgBtn1000 and imgDD.
''' </summary>
Public Enum prefColor As Integer
    BLACK = 0
    RED = 1
End Enum

Public Enum eDropDown As Integer
    DD_dark_brown_down = 1
End Enum

''' <summary>
''' Language ids of clsLanguage (LANG_FINNISH is 7).
''' </summary>
Public Enum Lab_Localization_Language As Integer
    Finnish = 7
End Enum

''' <summary>
''' Translation ids of the help menu, the ones that frmDigiLab.fHelpMenu_MenuClick matches, and of
''' the quiz answer "yes" (modStrings.TEXT_YES).
''' </summary>
Public Enum eLanguageID As Integer
    YES_ANSWER = 10702
    USER_GUIDE = 11349
    MULTI_MSU_GUIDE = 11350
    STS_GUIDE = 11351
    LINE = 11245
    PRIDELIO_LINK = 11338
    HELP_CSV = 10719
End Enum

Public Enum LESSON_MODE As Integer
    OBSERVE = 1
End Enum

Public Enum DigiSessionState As Integer
    NONE = 0
End Enum

Public Enum BUTTONTYPE As Integer
    NOTIFICATION = 1
End Enum

''' <summary>
''' Nested enumerations of the classroom and method windows.
''' </summary>
Public Class DigiLab
    ''' <summary>
    ''' Seat drawing states that frmTMethod clears with RemoveState (2 session call, 4 flashing).
    ''' </summary>
    Public Enum ImageState As Integer
        STATE_SESSION_CALL = 2
        STATE_FLASHING = 4
    End Enum
End Class

Public Class DigiScanClasses
    ''' <summary>
    ''' States of frmTMethod.UpdateActivityButton: 0 enabled, 3 dimmed.
    ''' </summary>
    Public Enum ButtonState As Integer
        STATE_ENABLED = 0
        STATE_DISABLED = 3
    End Enum
End Class
