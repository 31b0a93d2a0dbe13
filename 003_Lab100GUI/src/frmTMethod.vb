Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmTMethod
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Public so that other code can set tooltips on this form's controls.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog

    Private m_ilstAOD As System.Windows.Forms.ImageList

    ''' <summary>
    ''' Public, so code outside the form can change the mode at any time.
    ''' </summary>
    Public m_lMode As Short
    Public m_bSessionCallConnected As Boolean

    ''' <summary>
    ''' Dim at class level makes this field Private, the same as aodTypeList.
    ''' </summary>
    Dim aodList As String()
    Private aodTypeList As Integer()

    Private m_bCancelPressedInSaveGradingWarningDialog As Boolean

    Private m_bRecursionDenied As Boolean ' Qestion was selected not from RND
    Private m_lAQQuestionNumber As Integer ' Number of questions in the Quiz window
    ''' <summary>
    ''' Single holds about 7 significant digits, which is enough for second counts but coarse for
    ''' long totals.
    ''' </summary>
    Private m_sElapsedTime As Single ' Total time elapsed for all questions in response (in seconds)
    Private m_sElapsedTimeQuestion As Single ' Question time elapsed
    Private m_sElapsedTimeCorrect As Single ' Question correct answer time elapsed
    Private m_sStartTime As Single ' Total time after pressing START button
    Private m_bPlayAQ As Boolean ' playing back student response

    Private m_bActivityMenuVisible As Boolean
    Private m_bKeepExisting As Boolean
    Private m_bLoadSaveGroupingInfo As Boolean
    Private m_bNewSessionStarted As Boolean
    Private m_bPlayMediaPlayer As Boolean ' MediaPlayer Object play status
    Private m_bPlayStudentMedia As Boolean

    ' True-False answer type
    ' Numeric answer type
    Private m_bTrueFalseType As Boolean

    Private m_bSourceMenuVisible As Boolean ' Student/Groups selection menu visible

    ''' <summary>
    ''' This holds a reference to a control on the form, so it stays set until it is reassigned or
    ''' cleared.
    ''' </summary>
    Private m_cLastHilit As Control ' pointer to the last control highlighted in TMethod form

    ''' <summary>
    ''' An enum field starts at 0, so the cycle state begins as whichever QUIZ_STATE member has the
    ''' value 0.
    ''' </summary>
    Private m_lCycleState As QUIZ_STATE

    'TEM4 SECTION VARIABLES
    Private m_lTEM4Section As Short

    'TEM8 SECTION VARIABLES
    Private m_lTEM8Section As Short

    Private m_lTEM4PlayedNum As Short
    Private m_lTEM8PlayedNum As Short

    ''' <summary>
    ''' Like m_lTEM8Duration, this is an Integer, while the section number is a Short.
    ''' </summary>
    Private m_lTEM4Duration As Integer 'Timer section duration
    Private m_sTEM4DisplayString As String 'string displayed in the textbox

    Private m_lTEM8Duration As Integer 'Timer section duration
    Private m_sTEM8DisplayString As String 'string displayed in the textbox

    Private mySaveMasterTrack As Boolean
    Private mySaveMasterTrackTem8 As Boolean

    Private m_lTEM4TimerSec As Integer
    Private m_lTEM8TimerSec As Integer

    ''' <summary>
    ''' The TEM4 and TEM8 timer actions, expiry flags and second counters are parallel sets. Each
    ''' exam type uses only its own set.
    ''' </summary>
    Private m_lTEM4TimerAction As Short
    Private m_bTEM4TimerExpired As Boolean
    Private m_lTEM8TimerAction As Short
    Private m_bTEM8TimerExpired As Boolean

    Private m_bExitSession As Boolean
    Private m_bOKButtonPressed As Boolean

    Private m_lLastSourceMenu_lIndex As Integer
    Private m_lLastSourceMenu_sMenukey As String
    Private m_lLastSourceMenu_sMenuText As String
    Private m_lLastSourceMenu_sConfigName As String

    Private m_lErrCode As Integer
    Private m_lRetVal As Integer

    ' ---------------------------------------------------------
    ' -- Questions and Answers section
    Private m_PrevTime As Integer
    ''' <summary>
    ''' Times here are Integer milliseconds, so one value can hold at most about 24.8 days.
    ''' </summary>
    Private m_QTime As Integer
    Private m_QTimes() As Integer ' In milliseconds
    ''' <summary>
    ''' The counts are kept apart from the arrays and are Short, so no more than 32767 question or
    ''' answer times can be counted. Keep each count in step with its array.
    ''' </summary>
    Private m_QTimes_Num As Short
    Private m_ATime As Integer
    Private m_ATimes() As Integer ' In milliseconds
    ''' <summary>
    ''' Like m_QTimes_Num, this is a Short count kept apart from m_ATimes, so it must be updated
    ''' whenever that array changes.
    ''' </summary>
    Private m_ATimes_Num As Short
    Private m_QATimesLoaded As Boolean
    Private m_QAActButton As Boolean
    Private m_QATimeExpired As Boolean
    ' Q/A time set in seconds, stored in milliseconds (200 ms interval used)
    Private Const QATimeMulti As Short = 200
    ' ---------------------------------------------------------

    Private m_lPrevAODWidth As Short

    Private m_bCollectFakeClose As Boolean
    Private m_bCollectClose As Boolean

    ''' <summary>
    ''' This is a Short rather than a Boolean, so command IDs beyond the two listed can be stored.
    ''' </summary>
    Private m_lCollectFakeCommand As Short
    ' Command ID can be:
    ' 0 - save
    ' 1 - collect
    ' ---------------------------------------------------------
    Private m_bCollectFakeType As Boolean
    ' 0 - Is quiz answer type
    ' 1 - Is fixed time type
    ' ---------------------------------------------------------
    Private m_bCollectFreeMode As Boolean
    '-----------------------------------------

    ' ---------------------------------------------------------

    ''' <summary>
    ''' These are declared with Dim, not WithEvents, so Handles clauses cannot receive their events.
    ''' Dim at class level is Private.
    ''' </summary>
    Dim fGraph As frmGraph
    Dim fReport As frmReport

    ' CONSTANTS
    Private Const AOD_MAX As Short = 999

    ' MEDIA FILES MENU
    Private m_AOD_Loaded As Boolean

    ' Session state constants
    Private Const SES_WAIT As Short = 0
    ''' <summary>
    ''' Session states are compared as plain Short values, so each value must stay unique. SES_WAIT
    ''' is 0, the default of any Short field, so a state variable that was never set reads as
    ''' waiting.
    ''' </summary>
    Private Const SES_START As Short = 1
    Private Const SES_PAUSE As Short = 2
    Private Const SES_CONTINUE As Short = 3
    Private Const SES_END As Short = 4
    Private Const SES_SUSPEND As Short = 5
    Private Const SES_RESUME As Short = 6

    ''' <summary>
    ''' TEM4 sections are numbered 1 to 10 with no gap, and none uses 0. A Short section field that
    ''' was never assigned holds 0, which matches no section.
    ''' </summary>
    Private Const TEM4_SECTION_INTRO As Short = 1
    Private Const TEM4_SECTION_EXPL1 As Short = 2
    Private Const TEM4_SECTION_SECT11 As Short = 3
    Private Const TEM4_SECTION_SECT12 As Short = 4
    Private Const TEM4_SECTION_WAIT1 As Short = 5
    Private Const TEM4_SECTION_EXPL2 As Short = 6
    Private Const TEM4_SECTION_SECT2 As Short = 7
    Private Const TEM4_SECTION_WAIT2 As Short = 8
    Private Const TEM4_SECTION_EXPL3 As Short = 9
    Private Const TEM4_SECTION_WAIT3 As Short = 10
    Private Const TEM4_WAIT_TIME1 As Short = 180 '3 minutes
    Private Const TEM4_WAIT_TIME2 As Short = 240 '4 minutes

    ''' <summary>
    ''' TEM8 sections are numbered 1 to 8, and none uses 0, so a section field that was never
    ''' assigned matches no section.
    ''' </summary>
    Private Const TEM8_SECTION_ENTERID As Short = 1
    Private Const TEM8_SECTION_ENTERGENDERID As Short = 2
    Private Const TEM8_SECTION_ENTERSCHOOLDATA As Short = 3
    Private Const TEM8_SECTION_LIST1 As Short = 4
    Private Const TEM8_SECTION_REC1 As Short = 5
    Private Const TEM8_SECTION_LIST2 As Short = 6
    Private Const TEM8_SECTION_REC2 As Short = 7
    Private Const TEM8_SECTION_COMMENT As Short = 8
    Private Const TEM8_WAIT_TIME1 As Short = 180 '3 minutes
    Private Const TEM8_WAIT_TIME2 As Short = 240 '4 minutes

    ''' <summary>
    ''' Despite the constant-style names, these are mutable fields. They hold Nothing until code
    ''' assigns them.
    ''' </summary>
    Private TEM8_UNINAME As String
    Private TEM8_EXAMNUM As String

    ''' <summary>
    ''' DEFAULT_GROUP_SIZE (5) must not fall below MIN_GROUP_SIZE (2).
    ''' </summary>
    Private Const DEFAULT_GROUP_SIZE As Short = 5
    Private Const MIN_GROUP_SIZE As Short = 2

    Private Const HEIGHT_ACTIVITYWINDOW As Short = 2800 'to accomodate Pairing controls (Select students, etc)
    ''' <summary>
    ''' HEIGHT_ACTIVITYWINDOW, HEIGHT_PAIRING_CONTROLS and TOP_COMMONCTRLS_PIC describe one layout
    ''' in the same units, so changing one without the others misplaces the controls.
    ''' </summary>
    Private Const HEIGHT_PAIRING_CONTROLS As Short = 1740
    Private Const TOP_COMMONCTRLS_PIC As Short = 5445 'y coordinate to accomodate PairingControls pic
    Private Const TOP_SELECT_MEMBERS As Short = 420
    'y coordinate of select students button to accomodate PairingControls pic

    Private Const OFFSET_SESSIONCTRL_GROUP As Short = 790 'offset between two groups of controls, Activity/Session
    Private Const OFFSET_Y As Short = 100
    Private Const OFFSET_X As Short = 200

    ''' <summary>
    ''' The startup count of 3 must stay within MIN_ANSWERINGBUTTONS_COUNT (2) and
    ''' MAX_ANSWERINGBUTTONS_COUNT (8).
    ''' </summary>
    Private Const DEFAULT_ANSWERINGBUTTONS_COUNT As Short = 3 'loaded answering buttons count at startup
    Private Const MAX_ANSWERINGBUTTONS_COUNT As Short = 8
    Private Const MIN_ANSWERINGBUTTONS_COUNT As Short = 2

    ''' <summary>
    ''' ANSWER_NOT_SET equals the default of a Short, so an answer slot that was never assigned
    ''' counts as not set.
    ''' </summary>
    Private Const ANSWER_NOT_SET As Short = 0
    Private Const ANSWER_SET As Short = 1

    ''' <summary>
    ''' This cap is the largest value of an unsigned 16-bit count. Windows Forms Timer.Interval is
    ''' an Int32 and accepts larger values, so the cap belongs to this form, not to the framework.
    ''' </summary>
    Private Const MAX_TIMER_INTERVAL As Integer = 65535 '2^16 - 1
    Private m_lTime_Remains As Integer

    ' Answering pad constants
    Private Const AP_STATE_LOADED As Short = 0
    ''' <summary>
    ''' AP_STATE_STOP_NOT_COLLECT (8) is a separate value from AP_STATE_STOP (6). A test against one
    ''' does not catch the other.
    ''' </summary>
    Private Const AP_STATE_ONOFF As Short = 1
    Private Const AP_STATE_SAMPLE As Short = 2
    Private Const AP_STATE_RECORD As Short = 3
    Private Const AP_STATE_REPLAY As Short = 4
    Private Const AP_STATE_START As Short = 5
    Private Const AP_STATE_STOP As Short = 6
    Private Const AP_STATE_SUSPEND As Short = 7
    Private Const AP_STATE_STOP_NOT_COLLECT As Short = 8

    ' Grid constants
    Private Const COLOR_R_OPTION_BACK As Short = 140
    ''' <summary>
    ''' Each colour component must stay between 0 and 255. The option background is 140, 150, 148
    ''' and the answer background is 145, 150, 153.
    ''' </summary>
    Private Const COLOR_G_OPTION_BACK As Short = 150
    Private Const COLOR_B_OPTION_BACK As Short = 148
    Private Const COLOR_R_ANSWER_BACK As Short = 145
    Private Const COLOR_G_ANSWER_BACK As Short = 150
    Private Const COLOR_B_ANSWER_BACK As Short = 153

    ' Activity window
    ''' <summary>
    ''' There is no WithEvents here, so events from this window reach the form only through handlers
    ''' added with AddHandler.
    ''' </summary>
    Private fVideoPlaybacWindow As VideoPlaybackWindow

    Private m_bCopyBGFinished As Boolean

    Private m_bSTSListUpdating As Boolean

    Private m_ID As Integer

    Private m_oSes As clsSession

    ''' <summary>
    ''' Dim at class level makes this Private, and without WithEvents its events need AddHandler.
    ''' </summary>
    Dim scrMenuSession As frmScreenMenuSession

End Class
