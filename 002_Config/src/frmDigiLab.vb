' Holds the designer-generated part of a Windows Forms form that also implements
' Pridelio.Shared.IApplicationSharedAction. It declares only state fields and layout constants; no
' methods appear here. The fields shared across this partial class are flags, counters,
' last-clicked and highlighted references, cursors and a delegate.
Imports System.Threading
Imports System.Timers

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDigiLab
	Inherits System.Windows.Forms.Form
	Implements Pridelio.Shared.IApplicationSharedAction

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip

	Private m_bDraggingStarted As Boolean
	Private m_bPropWindowVisible As Boolean


	Private m_bWorkStationsSet As Boolean
	Private m_cLastHilit As System.Windows.Forms.Control
	Private m_lLastClickedStudent As Integer
	Private m_lDeletedCount As Integer
	Private m_lErrCode As Integer
	Private m_lRetVal As Integer
	Private m_sRetVal As String
	Private m_lStudentCount As Integer
	Private m_iLicCount As Integer

	Private m_bCtrlKeyPressed As Boolean

	''' <summary>
	''' These four Integer fields are named for consecutive blocks of sixteen.
	''' </summary>
	Private m_lUAPList0_15 As Integer
	Private m_lUAPList16_31 As Integer
	Private m_lUAPList32_47 As Integer
	Private m_lUAPList48_63 As Integer

	''' <summary>
	''' Short limits these stored coordinates to -32768 through 32767, narrower than the Integer
	''' size offsets below.
	''' </summary>
	Private m_X1 As Short
	Private m_Y1 As Short
	Private m_iSizeOffset_X As Integer
	Private m_iSizeOffset_Y As Integer
	Private m_bAppResizing As Boolean

	Private m_iStretchHeight As Integer
	''' <summary>
	''' Public, so code outside this class can read or change the mode.
	''' </summary>
	Public m_Mode As Short
	Private m_bHelpMenuDown As Boolean
	''' <summary>
	''' Holds a reference to a separate Config.frmSizing form instance.
	''' </summary>
	Private fSizing As Config.frmSizing

	Private Const OFFSET_X As Short = 4
	Private Const OFFSET_Y As Short = 10
	Private Const OFFSET_CAP As Short = 2
	''' <summary>
	''' These are variables, not Const, despite their upper-case names, so they can be assigned at
	''' run time.
	''' </summary>
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single
	Private Const DEFAULT_CLASSROOM_WIDTH As Short = 721
	Private Const DEFAULT_CLASSROOM_HEIGHT As Short = 531
	Private Const DEFAULT_CLOSE_PIC_X_OFFSET As Short = 2
	Private Const DEFAULT_CLOSE_PIC_Y_OFFSET As Short = 6
	Private Const DEFAULT_MAINMENU_Y_OFFSET As Short = 165
	Private Const DEFAULT_MAINMENU_X_OFFSET As Short = 850
	Private Const PIC_STUDENT_COLOR_OFFSET_X As Short = 180
	Private Const PIC_STUDENT_COLOR_OFFSET_Y As Short = 360
	Private Const STATUSBAR_OFFSET_TOP As Short = 220
	Private Const STATUSBAR_OFFSET_LEFT As Short = 250
	Private Const TXT_STUDENTNAME_WIDTH As Short = 1200
	Private Const TXT_STUDENTNAME_LEFT_OFFSET As Short = 60
	Private Const LBL_TEACHERNAME_OFFSET As Short = 150
	Private Const STATUSBAR_HEIGHT As Integer = 40
	Private Const STATUSWINDOW_HEIGHT As Integer = 120
	Private Const FIXED_HEIGHT_OFFSET As Integer = 35
	''' <summary>
	''' These flag values are Short; the true value is 9 rather than 1, so code comparing against
	''' these values must use these constants, not Boolean conversion.
	''' </summary>
	Private Const UAP_TRUE As Short = 9
	Private Const UAP_FALSE As Short = 0
	Private Const ALIGN_LEFT As Short = 0
	Private Const ALIGN_RIGHT As Short = 1
	Private Const ALIGN_TOP As Short = 2
	Private Const ALIGN_BOTTOM As Short = 3
	''' <summary>
	''' Holds an ActivationToolForm from the Pridelio.ActivationTool library.
	''' </summary>
	Private activationToolForm As Pridelio.ActivationTool.ActivationToolForm
	Private m_MoveCursor As System.Windows.Forms.Cursor
	Private m_LassoCursor As System.Windows.Forms.Cursor
	Private oma_telekaatti As modSystemManager.smGetVersionsCallBackDelegate
End Class
