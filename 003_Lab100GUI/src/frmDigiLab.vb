' Declares the state of the main classroom form: designer controls and timers, session and mode
' flags, references to child dialogs, and the bookkeeping for screen transfer, autoscan,
' monitoring and model view. Child windows and timers are declared WithEvents so that handlers
' elsewhere in the partial class bind to them by name. Each collection shared with worker code has
' its own separate lock object beside it. Layout offsets are kept as constants, native callback
' delegates are held as fields, and Win32 device-change codes are declared here for handling
' device arrival and removal messages.
#Region "Imports"
Imports System.Threading
Imports System.Security
Imports Lab100_Library
Imports Microsoft.Win32
Imports CommunicationPlatform
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form
#Region "Statements"
    Implements IServerControl, LocalLogger

#Region "Windows Form Designer controls"
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public CommonDialog1Font As System.Windows.Forms.FontDialog
    Public CommonDialog1Color As System.Windows.Forms.ColorDialog
    Public CommonDialog1Print As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly, but a long handler blocks the whole form.
    ''' </summary>
    Friend WithEvents tmrStatus As System.Windows.Forms.Timer
    Friend WithEvents _imgStud_9 As System.Windows.Forms.PictureBox
    Friend WithEvents picScreenMenu As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' DoWork on a BackgroundWorker runs on a thread-pool thread, so controls must be reached
    ''' through ReportProgress, RunWorkerCompleted or Invoke rather than touched directly.
    ''' </summary>
    Friend WithEvents screenWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents msgbtn_0_0 As System.Windows.Forms.PictureBox
    Friend WithEvents msgbtn_0_1 As System.Windows.Forms.PictureBox
    Friend WithEvents msgbtn_1_0 As System.Windows.Forms.PictureBox
    Friend WithEvents msgbtn_1_1 As System.Windows.Forms.PictureBox
    Friend WithEvents msgbtn_2_0 As System.Windows.Forms.PictureBox
    Friend WithEvents msgbtn_2_1 As System.Windows.Forms.PictureBox
    Friend WithEvents msgbtn_3_1 As System.Windows.Forms.PictureBox
    Friend WithEvents ucbtnMessaging As Lab100PicButton
    Friend WithEvents ucbtnFileArea As Lab100PicButton
    Friend WithEvents bgwCommunicationWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblDemoInfo As System.Windows.Forms.Label
    Friend WithEvents timerThumbnails As System.Windows.Forms.Timer
    Friend WithEvents picPC_PC As System.Windows.Forms.PictureBox
    Friend WithEvents picPC_Locked As System.Windows.Forms.PictureBox
    Friend WithEvents picPC_ReceivingScreen As System.Windows.Forms.PictureBox
    Friend WithEvents picPC_SendingScreen As System.Windows.Forms.PictureBox
#End Region

#Region "Thread and workers"
    Dim RunCommWorker As Boolean
#End Region


    Public resources As System.ComponentModel.ComponentResourceManager
    Public m_bSessionCallConnected As Boolean 'True if there is a Call Connection
    Public m_lMode As Integer 'Teacher or student mode
    Public m_lSessionState As Integer 'Status of session
    Public m_lSessionType As Short 'Teacher or student
    Public m_bIsSelfAccess As Boolean
    Public m_bWasSAFilelist As Boolean
    Private m_bFormLoaded As Boolean
    Public m_PortCheckNumber As Integer
    Public m_PortCheckSet As Boolean
    Private m_ShowPanelX As Integer
    Private m_ShowPanelY As Integer
    Public m_bCDPlayerInUse As Boolean
    Private m_bCtrlKeyPressed As Boolean
    Private m_Unloaded As Boolean
    Private m_lStudentToMoveID As Integer
    Public m_bShutSplashWindow As Boolean
    Private m_bContinue As Boolean
    Private m_bDraggingStarted As Boolean
    Private m_bPortsFound As Boolean
    Private m_cLastHilit As Control
    'ThirtyDevices module
    Private m_lCurrentGroupID As Integer
    Private m_lLastPairedStudent As Integer
    Private m_lErrCode As Integer
    Private m_lRetVal As Integer
    ''' <summary>
    ''' Starts at Date.MinValue, so any elapsed-time check against Now reads as a very long interval
    ''' until the first assignment.
    ''' </summary>
    Private m_LastPortCheckTime As Date
    'end module
    Private m_sRetVal As String
    Public b_STSActivity As Boolean
    Private m_lStudentCallStudentID As Integer
    ''' <summary>
    ''' As a Byte this holds only 0 to 255; assigning a larger or negative value raises
    ''' OverflowException under the default checked conversions.
    ''' </summary>
    Public m_bMulticastLastDigit As Byte
    Public m_strMulticastFormat As String
    Private m_X1 As Short
    Private m_Y1 As Short
    ''' <summary>
    ''' Assigning a new instance to a WithEvents field moves its Handles bindings to that instance,
    ''' and setting it to Nothing detaches them.
    ''' </summary>
    Private WithEvents fAttendance As frmAttendance
    Friend WithEvents fMenu As frmMenu
    Friend WithEvents fHelpMenu As frmMenu
    Private m_bHelpMenuDown As Boolean 'checks whether the help-menu is down

    Friend WithEvents fSeatingPlanMenu As frmMenu
    Private m_bMenuDown As Boolean
    Private m_bSPDown As Boolean
    Private m_bSwitchUser As Boolean ' the shut-down dialog's Switch user was chosen
    ''' <summary>
    ''' Because the declared type is an interface, WithEvents handlers can bind only to events that
    ''' IMonitorPanel declares, whatever concrete panel is assigned.
    ''' </summary>
    Friend WithEvents fMonitorPanel As IMonitorPanel
    Private WithEvents fMessageDLLError As frmSimpleMessage 'DLL Error window
    Private WithEvents fMSUDoesntExist As frmSimpleMessage
    Private WithEvents fMSUError As frmSimpleMessage 'MSU Error window
    Private WithEvents fProperties As frmProperties 'Server System properties
    Private WithEvents fSettings As frmSettings
    Private WithEvents fResolutionErrorWindow As frmSimpleMessage
    Private WithEvents fShutDownMessage As frmShutDownMessage
    Private WithEvents fSystemUsage As frmSystemUsage
    Private WithEvents fSourceNotConnected As frmSimpleMessage
    Private WithEvents fSyncWait As frmSyncWait
    Private WithEvents fConvertBG As frmConvertBG 'Converting BG
    Private WithEvents fConvertBGFinished As frmSimpleMessage
    Private WithEvents frmClassroomMgmt As frmPcStudentControl
    Public convertInProgress As Boolean
    Private WithEvents fInfinityProgressbar As frmInfinityProgressbar
    Private WithEvents fRecoveryWindow As frmSimpleMessage
    Private WithEvents fStudentLoginMessage As frmSimpleMessage
    Private WithEvents fSelfAccessWindow As frmSelfAccess
    Private WithEvents fRSSFeedManagerWindow As frmRSSFeedManager
    Private WithEvents fCopyFiles As frmCopyFiles
    Private WithEvents fSysinfo As frmSystemInfo
    ''' <summary>
    ''' Replacing one of these lock objects while a thread holds the lock lets another thread enter
    ''' at the same time on the new object.
    ''' </summary>
    Private syncCUtimeout As New Object
    Private scrMenu As frmScreenMenu
    Public screenServer As ScreenTransfer.Server
    Public WithEvents frmScreenView As ScreenTransferWindow
    ''' <summary>
    ''' The New Object initializers create each lock object when the form is constructed, so
    ''' SyncLock on it never meets Nothing, which would throw ArgumentNullException.
    ''' </summary>
    Public syncScreenView As New Object
    Public WithEvents frmAutoscanView As ScreenTransferWindow
    Public syncAutoscan As New Object
    ''' <summary>
    ''' Keys are unique: Add with an existing key throws ArgumentException, while assigning through
    ''' the indexer overwrites the old value.
    ''' </summary>
    Private colScreenServer As New Dictionary(Of Integer, String)
    ''' <summary>
    ''' Dictionary is not safe for concurrent modification, so access from more than one thread has
    ''' to happen under a common lock.
    ''' </summary>
    Private colModelView As New Dictionary(Of Integer, ModelViewEntry)
    Public syncModelView As New Object
    Public syncScreenToStudents As New Object
    ''' <summary>
    ''' A List permits duplicates and Contains scans linearly, so adding the same session twice
    ''' leaves two entries, and one Remove call clears only the first.
    ''' </summary>
    Public listLockedSessions As New List(Of Integer)
    Public syncLockedSessions As New Object
    Public WithEvents tmrAutoscan As System.Windows.Forms.Timer
    'moved public variables from form1-separates
    Private iAutoscanStudent As Integer
    Private iAutoscanSession As Integer
    Private iScreenSession As Integer
    Private studAutoscan As clsStudent
    Private studMonitor As clsStudent
    Private strAutoscanIP As String
    Private strMonitorIP As String
    Private bAutoscanON As Boolean
    Private bMonitoringON As Boolean
    Private bModelViewON As Boolean
    Private fMessages As frmMessages
    ''' <summary>
    ''' In VB.NET a single declaration with one As clause gives both names the type Single.
    ''' </summary>
    Private MOVE_OFFSET_X, MOVE_OFFSET_Y As Single
    Private Const DEFAULT_CLASSROOM_WIDTH As Short = 10815
    Private m_bMovingWindows As Boolean
    Private Const DEFAULT_CLASSROOM_HEIGHT As Short = 7860
    Private Const DEFAULT_CLOSE_PIC_X_OFFSET As Short = 30
    Private Const DEFAULT_CLOSE_PIC_Y_OFFSET As Short = 90
    Private Const DEFAULT_MAINMENU_Y_OFFSET As Short = 165
    Private Const DEFAULT_MAINMENU_X_OFFSET As Short = 850
    Private Const DEFAULT_MINIMIZE_PIC_X_OFFSET As Short = 205
    Private Const DEFAULT_MINIMIZE_PIC_Y_OFFSET As Short = 375
    Private Const PIC_STUDENT_COLOR_OFFSET_X As Short = 187
    Private Const PIC_STUDENT_COLOR_OFFSET_Y As Short = 360
    Private Const STATUSBAR_OFFSET_TOP As Short = 220
    Private Const STATUSBAR_OFFSET_LEFT As Short = 250
    Private Const TXT_STUDENTNAME_WIDTH As Short = 1200
    Private Const TXT_STUDENTNAME_LEFT_OFFSET As Short = 60
    ''' <summary>
    ''' These offsets are Integer while the neighbouring constants are Short; arithmetic that mixes
    ''' the two widens to Integer.
    ''' </summary>
    Private Const STATUSBAR_HEIGHT As Integer = 40
    Private Const STATUSWINDOW_HEIGHT As Integer = 120
    Private Const FIXED_HEIGHT_OFFSET As Integer = 35
    Private Const BTN_WIDTH As Short = 1500
    Private Const LBL_TEACHER_LEFT As Short = 0
    Private Const LBL_TEACHERNAME_CAP As Short = 50
    Private threadSysman As Thread
    ''' <summary>
    ''' A non-generic SortedList keeps its keys in sorted order and boxes them; a duplicate key on
    ''' Add throws, and so does a Nothing key.
    ''' </summary>
    Public m_ilstCursors As SortedList
    Private cmenuStudent As ContextMenu
    Private mnuStudentCall As MenuItem
    Private mnuPrivateDiscussion As MenuItem
    Private mnuRemoveFromGroup As MenuItem
    Private activationToolForm As Pridelio.ActivationTool.ActivationToolForm
    Private licenseInfo As LicenseParser.LicenseInfo
    Private mThumbnailsOn As Boolean
    Public ThumbnailsOnSession As Integer
    Public ScreenJobSession As Integer
    Public StudentMediaPath As String
    Public ShowMenuHybridModeStart As Boolean
    Public APExamCode As String
    ''' <summary>
    ''' Created with the form, so it is empty rather than Nothing before the first client entry is
    ''' added.
    ''' </summary>
    Public UnassignedPCStudents As New List(Of ClientEntry)
    ''' <summary>
    ''' Point and Rectangle are structures, so before assignment they hold zero coordinates rather
    ''' than Nothing; _penNew starts as Nothing and, as a GDI+ Pen, holds an unmanaged resource
    ''' until it is disposed.
    ''' </summary>
    Dim _pClickStart As Point
    Dim _pNow As Point
    Dim _rRectangle As Rectangle
    Dim _penNew As Pen

    '28.11.2012
    Public oma_smGetUAP_7Segments_delegate As modSystemManager.oma_smGetUAP_7Segments_delegate
    ''' <summary>
    ''' Keeping these delegates in form fields keeps them reachable for as long as the form lives,
    ''' which matters whenever one is passed to unmanaged code as a callback, since an unreferenced
    ''' delegate can be garbage-collected while native code still calls it.
    ''' </summary>
    Public oma_smGetUAP_LCD_delegate As modSystemManager.oma_smGetUAP_LCD_delegate
    Public oma_smGetUAP_LED_delegate As modSystemManager.oma_smGetUAP_LED_delegate
    Public oma_telekaatti As modSystemManager.smGetVersionsCallBackDelegate '5006
    Public oma_smSaveWavCallback_delegate As modSystemManager.smSaveWavCallback_delegate 'smSaveWavCallback
    Public oma_smMoveWavCallback_delegate As modSystemManager.oma_smMoveWavCallback_delegate 'smMoveWavCallback

    ' Device mngt related constants, and field
    Public Const DBT_DEVICEARRIVAL                  As Integer = &H8000
    ''' <summary>
    ''' These DBT_ event codes arrive in wParam of WM_DEVICECHANGE; for arrival and remove-complete,
    ''' lParam points to a DEV_BROADCAST_HDR whose device type is compared with the DBT_DEVTYP_
    ''' values.
    ''' </summary>
    Public Const DBT_DEVICEREMOVECOMPLETE           As Integer = &H8004
    Public Const DBT_DEVTYP_DEVICEINTERFACE         As Integer = &H5
    Public Const DBT_DEVTYP_HANDLE                  As Integer = &H6
    ''' <summary>
    ''' These flags are for RegisterDeviceNotification: WINDOW_HANDLE and SERVICE_HANDLE say what
    ''' kind of recipient handle is given, and ALL_INTERFACE_CLASSES asks for notifications from
    ''' every device interface class.
    ''' </summary>
    Public Const DEVICE_NOTIFY_ALL_INTERFACE_CLASSES As Integer = 4
    Public Const DEVICE_NOTIFY_SERVICE_HANDLE       As Integer = 1
    Public Const DEVICE_NOTIFY_WINDOW_HANDLE        As Integer = 0
    Public Const WM_DEVICECHANGE                    As Integer = &H219

    ''' <summary>
    ''' For a volume broadcast, DBTF_MEDIA in the flags field means media changed in an existing
    ''' drive, such as a disc being inserted, rather than a new device arriving.
    ''' </summary>
    Private Const DBT_DEVTYP_VOLUME As Integer = 2
    Private Const DBTF_MEDIA As Integer = 1

    Private WithEvents fTeacherAudioSource As frmSimpleMessage
    Private m_bTeacherPcAsSource As Boolean

    Private firsthybridconnected As Boolean


    ''' <summary>
    ''' An Action takes no arguments; invoking it while it is still Nothing throws
    ''' NullReferenceException.
    ''' </summary>
    Private del_thumbnailInvoker As Action


#End Region

End Class
