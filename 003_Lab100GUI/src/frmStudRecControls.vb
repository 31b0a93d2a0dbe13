Option Explicit On

Imports CMCDef
Imports USBInterface.CUSB
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmStudRecControls
	Inherits System.Windows.Forms.Form
	'=========================================================================================================
	'Module:													winStudRecControls.FRM
	'Purpose:													This form is containing all TDK like controls
	'																	It's used for playing/recording and modifying a file.
	'-----------------------------------------------------------------------------------------------------------

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' The Windows Forms designer maintains the control fields in this list, so edit them through
	''' the designer rather than by hand.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip

	Const VOL_Y_OFFSET As Short = 60
	Const VOL_X_OFFSET As Short = 3420
	'=========================================================================================================
	'Volumebar offsets - there are 11 bars, 1 for each width of 33px
	Const VOL_TOP As Short = 1590
	Const VOL_LEFT As Short = 2280

	'7-segment display position
	Const SEVSEG_TOP As Short = 1820
	Const SEVSEG_LEFT As Short = 2130

	'Time and BM button constants
	Const BTN_BOOKMARK_FALSE As Short = 0
	''' <summary>
	''' These two bookmark values belong to a different numbering from the recorder buttons below,
	''' so BTN_BOOKMARK_TRUE and BTN_VOLMINUS_STUD both being 9 is no clash.
	''' </summary>
	Const BTN_BOOKMARK_TRUE As Short = 9
	''' <summary>
	''' The values 0 to 11 cover the range of the twelve boxes _imgRecBtn_0 to _imgRecBtn_11. Keep
	''' each value unique and inside that range; a new button needs both a new constant and a new
	''' numbered box.
	''' </summary>
	Const BTN_MODE As Short = 0
	Const BTN_ERASE As Short = 1
	Const BTN_REW As Short = 2
	Const BTN_REC As Short = 3
	Const BTN_VOLPLUS As Short = 4
	Const BTN_VOLMINUS As Short = 5
	Const BTN_STOP As Short = 6
	Const BTN_RECAP As Short = 7
	Const BTN_VOLPLUS_STUD As Short = 8
	Const BTN_VOLMINUS_STUD As Short = 9
	Const BTN_FF As Short = 10
	Const BTN_PLAY As Short = 11

	'these constants refer to the first value of a button's picture collection
	Const BM_BTNPIC_NOTSET_UP As Short = 0
	Const BM_BTNPIC_NOTSET_DOWN As Short = 1
	Const BM_BTNPIC_SET_UP As Short = 2
	Const BM_BTNPIC_SET_DOWN As Short = 3
	Const UAP_BM_BTNSTATE_LOCKED As Short = 4

	''' <summary>
	''' These three states are separate from the bookmark picture values above, which use 4 for
	''' their locked state.
	''' </summary>
	Const UAP_BTNSTATE_UP As Short = 0
	Const UAP_BTNSTATE_DOWN As Short = 1
	Const UAP_BTNSTATE_LOCKED As Short = 2
	Const BTN_AUTOMON_TOP As Short = 5600

	Const OFFSET_LEFT As Short = 800
	Const OFFSET_TOP As Short = 150

	Private m_bErasePressed As Boolean
	Private m_bStudRecorderLocked As Boolean
	Private m_bBookMarksLocked As Boolean				'if any one student has bookmarks, then the whole BM set is locked and nobody can BM a recording

	Private m_bFormLoaded As Boolean 					'If the form is completely loaded

	Private m_bVolDirUp As Boolean 						'Volume increased or decreased - used when indicating change by blinker


	Private m_bStudVol As Boolean 						'If true, then student's volume has been changed

	Private m_cLastHilit As Control 					'Control focused previously - used when operating with buttons from keyboard
	Private m_lRetVal As Integer
	''' <summary>
	''' This is the one student whose recorder this form shows. It is Public so that code outside
	''' the form can reach it.
	''' </summary>
	Public m_oStud As clsStudent
End Class
