' Declares the tooltip, labels, state fields, layout constants and hide event of the
' designer-generated form frmProperties.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmProperties
    Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' WithEvents on the three labels lets Handles clauses attach handlers to them, which ToolTip1
	''' does not allow.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents lblKBTry As System.Windows.Forms.Label
	Friend WithEvents lblWebHelpTry As System.Windows.Forms.Label
	Friend WithEvents lblMPOpen As System.Windows.Forms.Label

#Region "Properties/Privates"

    Private lLeft As Integer
    Private lTop As Integer

    Private m_bMenuVisible As Boolean
    Private m_bMessageWindowVisible As Boolean
    ''' <summary>
    ''' SortedList keeps entries ordered by key, and adding a duplicate key with Add throws.
    ''' </summary>
    Private m_LanguageNumbers As System.Collections.SortedList
    Private MOVE_OFFSET_X As Single
    Private MOVE_OFFSET_Y As Single
    Private m_cLastHilit As Control

    Private bgradeMenuVisible As Boolean
    Dim lGradetype As Integer
    Dim iOriginalLanguage As Integer

    Private Const tabHeight As Short = 360
    ''' <summary>
    ''' picHeight is three times tabHeight: 1080 = 3 × 360.
    ''' </summary>
    Private Const picHeight As Short = 1080
    Private Const tabNum As Short = 8

    Private sMediaPlayer As String

    'Sheet handling
	Private ActiveSheet As Short
    Private aPodcastRD() As String
    Private aPodcastRD_count As Short

    ''' <summary>
    ''' Listeners attach through AddHandler or WithEvents and run when RaiseEvent is called.
    ''' </summary>
    Public Event PropertiesWindowHide As PropertiesWindowHideEventHandler
#End Region

End Class
