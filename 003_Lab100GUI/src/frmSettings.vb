' Declares a Windows Forms form with a designer-managed container, a tooltip and an array of
' picture buttons, plus private state fields and three constants; Option Strict Off allows
' implicit narrowing and late binding.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmSettings
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Declared without bounds, so it is Nothing until an array is assigned.
	''' </summary>
	Public ucBtnAdv As Lab100PicButton()
#End Region

	'----------------------------------------------------------------------------------
	'                       Form Settings
	'----------------------------------------------------------------------------------

	Private lLeft As Integer ' frmSettings.Left
	Private lTop As Integer

	Private m_bMenuVisible As Boolean
	''' <summary>
	''' Object elements accept values of any type.
	''' </summary>
	Private LanguageNumbers() As Object
	Private AdvancedButtons() As Lab100PicButton
	Private MOVE_OFFSET_X As Single
	Private MOVE_OFFSET_Y As Single

	Private m_cLastHilit As System.Windows.Forms.Control
	Private bgradeMenuVisible As Boolean
	Private bMP3MenuVisible As Boolean
	Private lGradetype As Integer
	Private iOriginalLanguage As Integer
	''' <summary>
	''' These Short values are fixed at compile time.
	''' </summary>
	Private Const tabHeight As Short = 360
	Private Const picHeight As Short = 1080
	Private Const tabNum As Short = 8

	Private iActiveSheet As Integer
	Private aPodcastRD() As String
	Private iPodcastRD_count As Integer
	''' <summary>
	''' Elements are structures of a type defined in modMain.
	''' </summary>
	Private advancedSettings() As modMain.ADVANCED_ACTIVITY_SETTING_TYPE
	Private advancedSettings_actindex As Short
	Private foldType As FOLDERTYPE

End Class
