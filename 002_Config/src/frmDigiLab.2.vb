' Declares the state and controls for the frmDigiLab form: a few private fields, a constructor,
' Dispose, and a long list of menu items, buttons, picture boxes, labels and text boxes. The
' constructor builds the base Form and then calls InitializeComponent. Dispose releases the
' components container before handing off to the base class. Option Strict Off allows late binding
' and implicit narrowing conversions anywhere in this file.
Option Explicit On
Option Strict Off

Imports System.Drawing.Drawing2D
Imports System.Threading
Imports Pridelio.Shared



Partial Friend Class frmDigiLab
    Inherits System.Windows.Forms.Form
    Implements IApplicationSharedAction

    ''' <summary>
    ''' Starts as a zero-length string rather than Nothing, so code that reads it before any
    ''' assignment still gets a String.
    ''' </summary>
    Private m_sLicInfo As String = ""

    ''' <summary>
    ''' Each form instance keeps its own copy of this colour, which stays DarkGray until something
    ''' reassigns it.
    ''' </summary>
    Private m_colorSizeChange As Color = Color.DarkGray

    ''' <summary>
    ''' Because it is built from GetType(frmDigiLab), resource lookups use this form's type name.
    ''' Field initializers run after MyBase.New and before the rest of the constructor, so this
    ''' manager already exists when InitializeComponent runs.
    ''' </summary>
    Private resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDigiLab))
    ''' <summary>
    ''' Flag starts False for every new form instance.
    ''' </summary>
    Private m_bAddingLicense As Boolean = False

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' MyBase.New must be the first statement, so the base Form is fully constructed before
        ' InitializeComponent touches it.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The argument is False when the call comes from the finalizer, and managed objects are
        ' then left alone.
        If disposing Then
            ' The components container can be Nothing, so it is checked before it is disposed.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This call runs whatever the value of disposing is, so the base Form always gets to
        ' release its own resources.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new object to one moves its Handles-clause
    ''' handlers to that object.
    ''' </summary>
    Public WithEvents _mnuAlign_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuAlign_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuAlign_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuAlign_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents dropDownAlignIcons As System.Windows.Forms.ToolStripDropDown
    Public WithEvents _mnuWS_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuWS_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuWS_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents dropDownWorkStation As System.Windows.Forms.ToolStripDropDown
    Public WithEvents dropDownClassroom As System.Windows.Forms.ToolStripDropDown
    Public WithEvents _mnuClass_0 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These buttons use the Config.Lab100PicButton control type rather than a standard WinForms
    ''' button.
    ''' </summary>
    Public WithEvents ucBtnClose As Config.Lab100PicButton
    Public WithEvents ucBtnSave As Config.Lab100PicButton
    Public WithEvents ucBtnSettings As Config.Lab100PicButton
    Public WithEvents ucBtnVideoConnections As Config.Lab100PicButton
    Public WithEvents ucBtnAudioSources As Config.Lab100PicButton
    Public WithEvents ucBtnVideoSources As Config.Lab100PicButton
    Public WithEvents ucBtnPorts As Config.Lab100PicButton
    Public WithEvents lstSort As System.Windows.Forms.ListBox
    ''' <summary>
    ''' A Windows.Forms.Timer raises Tick on the UI thread, so its handler can update these controls
    ''' directly.
    ''' </summary>
    Public WithEvents timerPortDelay As System.Windows.Forms.Timer
    Public WithEvents picMinimize As System.Windows.Forms.PictureBox
    Public WithEvents picClose As System.Windows.Forms.PictureBox
    Public WithEvents _txtStudentColor_big_0 As System.Windows.Forms.TextBox
    Public WithEvents txtStudInfo As System.Windows.Forms.TextBox
    Public WithEvents _txtStudentColor_0 As System.Windows.Forms.TextBox
    Public WithEvents txtEventViewer As System.Windows.Forms.TextBox
    Public WithEvents _picStudent_0 As System.Windows.Forms.PictureBox
    Public WithEvents _lblStudentName_0 As System.Windows.Forms.Label
    Public WithEvents _lblStudentPair_0 As System.Windows.Forms.Label
    Public WithEvents picClassroom As System.Windows.Forms.Panel
    Public WithEvents lblHelp As System.Windows.Forms.Label
    Public WithEvents picHelp As System.Windows.Forms.Panel
    Public WithEvents picRecStatuses As System.Windows.Forms.PictureBox
    Public WithEvents picAllCall As System.Windows.Forms.PictureBox
    Public WithEvents picNewSession As System.Windows.Forms.PictureBox
    Public WithEvents picAttendance As System.Windows.Forms.PictureBox
    Public WithEvents picTeacherClass As System.Windows.Forms.PictureBox
    Public WithEvents picOnTheAir As System.Windows.Forms.PictureBox
    Public WithEvents picTeacher As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Indexes 0 to 7 are declared together here, and index 8 is declared on its own further down.
    ''' </summary>
    Public WithEvents _imgStud_big_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStud_big_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStud_big_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStud_big_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStud_big_4 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStud_big_5 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStud_big_6 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStud_big_7 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These eight recording-image boxes use indexes 0 to 7, with no index 8.
    ''' </summary>
    Public WithEvents _imgStudRec_big_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStudRec_big_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStudRec_big_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStudRec_big_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStudRec_big_4 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStudRec_big_5 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStudRec_big_6 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStudRec_big_7 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStud_big_8 As System.Windows.Forms.PictureBox
    Public WithEvents lblAppName As System.Windows.Forms.Label

End Class
