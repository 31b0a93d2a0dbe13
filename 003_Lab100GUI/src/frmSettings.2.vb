' Sets up part of a settings form. The constructor builds the controls by calling
' InitializeComponent. Dispose releases the components container and then hands cleanup to the
' base form. The fields hold the form's radio buttons, labels, text boxes, panels and picture
' buttons, plus private state the rest of the class shares: two arrays of nine controls and three
' folder paths. The controls are declared WithEvents, so Handles clauses bind to whatever instance
' each field holds at the time.
Imports Winamp
Imports Microsoft.Win32
Imports Lab100Classes
Imports System.Security

Partial Friend Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run before any control field below is used, because until it does
    ''' every one of those fields is Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not during
        ' finalization, but the base call below runs in both cases.
        If Disposing Then
            ' The check skips the call when the components container was never created, so
            ' disposal can't throw a null reference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' Because this field is WithEvents, assigning it another RadioButton moves any Handles-bound
    ''' handlers to the new instance; the same holds for every control field here.
    ''' </summary>
    Public WithEvents optDelOrigWavsEnabled As System.Windows.Forms.RadioButton

    Public WithEvents optDelOrigWavsDisabled As System.Windows.Forms.RadioButton

    Public WithEvents lblDelOrigWavs As System.Windows.Forms.Label

    Public WithEvents picDelOrigWavs As System.Windows.Forms.Panel

    Public WithEvents optAutoFolderCreateEnabled As System.Windows.Forms.RadioButton

    Public WithEvents optAutoFolderCreateDisabled As System.Windows.Forms.RadioButton

    Public WithEvents lblAutoFolderCreate As System.Windows.Forms.Label

    Public WithEvents picAutoFolderCreate As System.Windows.Forms.Panel

    Public WithEvents picMP3Combo As System.Windows.Forms.PictureBox

    Public WithEvents txtMP3CollCombo As System.Windows.Forms.TextBox

    Public WithEvents lblMP3Coll As System.Windows.Forms.Label

    Public WithEvents picMP3Coll As System.Windows.Forms.Panel

    Public WithEvents txtDefaultSeatingPlan As System.Windows.Forms.TextBox

    Public WithEvents ucBtnDefaultSeatingPlanBrowse As Lab100PicButton

    Public WithEvents ucBtnDefaultSeatingPlanClear As Lab100PicButton

    Public WithEvents lblDefaultSeatingPlan As System.Windows.Forms.Label

    Public WithEvents picDefaultSeatingPlan As System.Windows.Forms.Panel

    Public WithEvents optSaveMP3 As System.Windows.Forms.RadioButton

    Public WithEvents optSaveWMA As System.Windows.Forms.RadioButton

    Public WithEvents optSaveWAV As System.Windows.Forms.RadioButton

    Public WithEvents lblDefaultCollectFileFormat As System.Windows.Forms.Label

    Public WithEvents picDefaultCollFormat As System.Windows.Forms.Panel

    Public WithEvents optCallOrderEnabled As System.Windows.Forms.RadioButton

    Public WithEvents optCallOrderDisabled As System.Windows.Forms.RadioButton

    Public WithEvents lblCallOrder As System.Windows.Forms.Label

    Public WithEvents picCallOrder As System.Windows.Forms.Panel

    Public WithEvents txtSetingPlanFolder As System.Windows.Forms.TextBox

    Public WithEvents ucBtnClearFolderSeatingPlan As Lab100PicButton

    Public WithEvents ucBtnSelectFolderSeatingPlan As Lab100PicButton

    Public WithEvents lblSelectSetingPlanFolder As System.Windows.Forms.Label

    Public WithEvents picSeatingPlan As System.Windows.Forms.Panel

    Public WithEvents picGrade As System.Windows.Forms.PictureBox

    Public WithEvents txtGradeCombo As System.Windows.Forms.TextBox

    Public WithEvents ucBtnModifyGrade As Lab100PicButton

    Public WithEvents ucBtnRemoveGrade As Lab100PicButton

    Public WithEvents ucBtnAddGrade As Lab100PicButton

    Public WithEvents lblSelectGradeScale As System.Windows.Forms.Label

    Public WithEvents picGradeScales As System.Windows.Forms.Panel

    Public WithEvents txtStudentTracksFolder As System.Windows.Forms.TextBox

    Public WithEvents ucBtnDefaultFolderStudentTrack As Lab100PicButton

    Public WithEvents ucBtnSelectFolderStudentTrack As Lab100PicButton

    Public WithEvents ucBtnClearFolderStudentTrack As Lab100PicButton

    Public WithEvents picStudentTracks As System.Windows.Forms.Panel

    Public WithEvents txtQuizFolder As System.Windows.Forms.TextBox

    Public WithEvents ucBtnClearFolderQuiz As Lab100PicButton

    ''' <summary>
    ''' An upper bound of 8 gives nine slots, indexed 0 to 8, and each slot is Nothing until it is
    ''' filled.
    ''' </summary>
    Private tabs(8) As Control 'store in array to save code

    ''' <summary>
    ''' This array has the same nine slots as tabs, so a single index from 0 to 8 reaches matching
    ''' entries in both arrays.
    ''' </summary>
    Private pics(8) As Control


    ''' <summary>
    ''' A class-level Dim is Private, like its neighbours. All three paths start as empty strings,
    ''' not Nothing, so string calls on them can't throw before a value is assigned.
    ''' </summary>
    Dim sStudentTracksFolder As String = ""
    Private sReplicationFolder As String = ""
    Private sQuizFolder As String = ""
End Class
