' Partial Windows Forms class that holds the state and child-control fields of a form with
' auto-quiz, tree-view browsing and timed playback sections. Three collections track quiz
' questions, right answers and quiz members, and a fourth holds interpreters. All four are created
' by field initializers before the constructor body runs. The constructor builds the controls
' through InitializeComponent, and Dispose releases the designer's component container before the
' base form.
Imports Pridelio.Shared.WindowsManager
Imports Pridelio.Shared.VideoGlobals

Partial Friend Class frmTMethod
    Inherits System.Windows.Forms.Form

    ' AutoQuiz properties
    Private m_cAutoQuizQuestions As New Collection
    ''' <summary>
    ''' Microsoft.VisualBasic.Collection is indexed from 1, not 0, so loops over these collections
    ''' must start at 1.
    ''' </summary>
    Private m_cRightAnswers As New Collection
    Private m_cQuizMembers As New Collection

    ' Video playback window

    Private cInterpreters As New Collection

    ''' <summary>
    ''' Field initializers have already created the collections when this runs, so
    ''' InitializeComponent can use them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is False on the finalizer path, where managed components must not be touched,
        ' so only an explicit Dispose releases them.
        If disposing Then
            ' The components container stays Nothing when no designer component needed it, so this
            ' check prevents a NullReferenceException.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not disposing is set, so the base form always releases its window
        ' handle.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events, and reassigning
    ''' a field rewires those handlers to the new control.
    ''' </summary>
    Public WithEvents ucBtnOpenQA As Lab100PicButton
    Public WithEvents ucBtnSaveQA As Lab100PicButton
    Public WithEvents ucBtnStartAutoQA As Global.Lab100_GUI.Lab100PicButton
    Public WithEvents picQA As System.Windows.Forms.PictureBox
    Public WithEvents picSmall As System.Windows.Forms.PictureBox
    Public WithEvents ImageList2 As System.Windows.Forms.ImageList
    Public WithEvents trvMSUandProgramSources As System.Windows.Forms.TreeView
    Public WithEvents ucBtnOpenAODFile As Lab100PicButton
    Public WithEvents ucBtnSaveAODFile As Lab100PicButton
    Public WithEvents ucBtnReportAODFile As Lab100PicButton
    Public WithEvents ImageList3 As System.Windows.Forms.ImageList
    Public WithEvents lblSelectFoldersAndFiles As System.Windows.Forms.Label
    Public WithEvents picAudioOnDemand As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, and only while Enabled is True.
    ''' </summary>
    Public WithEvents timerTEM8 As System.Windows.Forms.Timer
    Public WithEvents timerTEM4 As System.Windows.Forms.Timer
    Public WithEvents timerGroupScrollAP As System.Windows.Forms.Timer
    Public WithEvents TimerAutoQA As System.Windows.Forms.Timer
    Public WithEvents TimerLoad As System.Windows.Forms.Timer
    Public WithEvents timerAQScroll As System.Windows.Forms.Timer
    Public WithEvents timerAutoQuiz As System.Windows.Forms.Timer
    Public WithEvents trvSTS As System.Windows.Forms.TreeView
    Public WithEvents ucBtnReportSTS As Lab100PicButton
    Public WithEvents ucBtnIntroductionSTS As Lab100PicButton
    Public WithEvents ImageList4 As System.Windows.Forms.ImageList
    Public WithEvents lblSelectInterpreter As System.Windows.Forms.Label
    Public WithEvents picSTS As System.Windows.Forms.PictureBox
    Public WithEvents ucBtnGrade As Lab100PicButton
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents pixSmall As System.Windows.Forms.PictureBox
    Public WithEvents trvMSU As System.Windows.Forms.TreeView
    Public WithEvents lblSelectMSUFile As System.Windows.Forms.Label
    Public WithEvents picLib As System.Windows.Forms.PictureBox
    Public WithEvents timerQuizScroll As System.Windows.Forms.Timer
    Public WithEvents timerGroupScroll As System.Windows.Forms.Timer
    Public WithEvents lblRRQuestion As System.Windows.Forms.Label
    Public WithEvents picRRQuestion As System.Windows.Forms.PictureBox
    Public WithEvents lblRRStop As System.Windows.Forms.Label
    Public WithEvents picRRStop As System.Windows.Forms.PictureBox
    Public WithEvents lblRRStart As System.Windows.Forms.Label
    Public WithEvents picRRStart As System.Windows.Forms.PictureBox
    Public WithEvents lblRREnd As System.Windows.Forms.Label
    Public WithEvents picRREnd As System.Windows.Forms.PictureBox
    Public WithEvents lblRRAnsweringTime As System.Windows.Forms.Label
    Public WithEvents picRR As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The up and down images and the text box belong to the AP group-scroll section, which
    ''' timerGroupScrollAP drives.
    ''' </summary>
    Public WithEvents imgGroupScrollUpAP As System.Windows.Forms.PictureBox
    Public WithEvents imgGroupScrollDownAP As System.Windows.Forms.PictureBox
    Public WithEvents picGroupScrollAP As System.Windows.Forms.PictureBox
    Public WithEvents txtGroupSizeAP As System.Windows.Forms.TextBox

End Class
