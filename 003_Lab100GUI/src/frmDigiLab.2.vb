' Declares the designer-managed half of the main form: the constructor builds the controls,
' Dispose releases them, and the fields hold every control the form shows. The class inherits Form
' and declares the CommunicationPlatform IServerControl and LocalLogger interfaces.
' InitializeComponent must run before any field below is used, since it creates and assigns them.
' WithEvents on each field lets event handlers bind to these controls through Handles clauses.
Option Explicit On

Imports System.Runtime
Imports System.IO
Imports System.Threading
Imports WMPLib
Imports CommunicationPlatform.Telegrams
Imports Pridelio.Common
Imports Lab100_GUI.modSystemManager
Imports CommunicationPlatform.Telegrams.TTS_Text
Imports Treeview
Imports System.Collections.Concurrent


Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form
    Implements CommunicationPlatform.IServerControl, CommunicationPlatform.LocalLogger

    '###############################################################################################################
    '######    ATTENTION, ATTENTION, ATTENTION, ATTENTION, ATTENTION, ATTENTION, ATTENTION,  ATTENTION!   ###########
    '######         LOOKING FOR SPECIFIC FUNCTIONALITY? SEARCH WITHIN frmDigiLab_PartN.vb FILES...        ##########
    '#                                                                                                             #
    '######    IN ORDER TO GET MORE SPACE TO DEVELOP AND THEN SELECT CORRECT FILE TO DEVELOP,          ############
    '######    WE DECIDED TO DIVIDE THIS FILE UP.                                                                   ##########
    '###############################################################################################################

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base Form is constructed first so that InitializeComponent can add child controls to
        ' a fully built form.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, not on finalization, so the managed
        ' component container is released only in that case.
        If Disposing Then
            ' The container can be Nothing when no designer component needed one, so it is checked
            ' before use.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs whatever the flag is, so the form's window handle and child controls
        ' are always released.
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' Every control field is Nothing until InitializeComponent assigns it, and reassigning a
    ''' WithEvents field moves its Handles bindings to the new object.
    ''' </summary>
    Public WithEvents lblTest As System.Windows.Forms.Label
    ''' <summary>
    ''' These are Windows Forms timers, so their Tick events run on the UI thread and can touch the
    ''' controls directly.
    ''' </summary>
    Public WithEvents timerStart As System.Windows.Forms.Timer
    Public WithEvents lblNewSession As System.Windows.Forms.Label
    Public WithEvents picNewSession As System.Windows.Forms.PictureBox
    Public WithEvents timerStudentLoginBlink As System.Windows.Forms.Timer
    Public WithEvents lblMenu As System.Windows.Forms.Label
    Public WithEvents imgMainMenuPic As System.Windows.Forms.PictureBox
    Public WithEvents timerCUAnswerDelay As System.Windows.Forms.Timer                   'NOTE: The Answer Delay TIMER
    Public WithEvents timerPortCheck As System.Windows.Forms.Timer
    Public WithEvents timerSplash As System.Windows.Forms.Timer
    Public WithEvents lblStudRecName As System.Windows.Forms.Label
    Public WithEvents picStudRecTop As System.Windows.Forms.PictureBox
    Public WithEvents lstSort As System.Windows.Forms.ListBox
    Public WithEvents picMinimize As System.Windows.Forms.PictureBox
    Public WithEvents picClose As System.Windows.Forms.PictureBox
    Public WithEvents _lblStudentPair_0 As System.Windows.Forms.Label
    Public WithEvents _lblTeacherCallOrder_0 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared as a Panel rather than a PictureBox, so it can contain child controls.
    ''' </summary>
    Public WithEvents _picTeacherCallOrder_0 As System.Windows.Forms.Panel
    Public WithEvents _picTick_0 As System.Windows.Forms.PictureBox
    Public WithEvents _txtStudentColor_0 As System.Windows.Forms.TextBox
    Public WithEvents txtEventViewer As System.Windows.Forms.TextBox
    Public WithEvents _picStudent_0 As System.Windows.Forms.PictureBox
    Public WithEvents _lblStudentName_0 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared as a Panel despite its prefix, so it can contain other controls.
    ''' </summary>
    Public WithEvents picClassroom As System.Windows.Forms.Panel
    Public WithEvents lblHelp As System.Windows.Forms.Label
    Public WithEvents picHelp As System.Windows.Forms.PictureBox
    Public WithEvents lblRecStatuses As System.Windows.Forms.Label
    Public WithEvents picRecStatuses As System.Windows.Forms.PictureBox
    Public WithEvents lblAllCall As System.Windows.Forms.Label
    Public WithEvents picAllCall As System.Windows.Forms.PictureBox
    Public WithEvents lblAttendance As System.Windows.Forms.Label
    Public WithEvents picAttendance As System.Windows.Forms.PictureBox
    Public WithEvents lblTeacherClass As System.Windows.Forms.Label
    Public WithEvents picTeacherClass As System.Windows.Forms.PictureBox
    Public WithEvents picOnTheAir As System.Windows.Forms.PictureBox
    Public WithEvents txtStudentName As System.Windows.Forms.TextBox
    Public WithEvents _imgBtn500_3 As System.Windows.Forms.PictureBox
End Class
