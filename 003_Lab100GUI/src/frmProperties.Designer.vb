Partial Friend Class frmProperties
    Inherits System.Windows.Forms.Form

    Private tabs(8) As Control
    Private pics(8) As Control
    Private sReplicationFolder As String = ""
    Private sQuizFolder As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents ucButtonViewLog As Lab100PicButton
    Public WithEvents chkShowInAtt As CheckBox
    Public WithEvents optStudentLoginOff As RadioButton
    Public WithEvents optStudentLoginOn As RadioButton
    Public WithEvents lblStudLogin As Label
    Public WithEvents picStudLogin As Panel
    Public WithEvents txtKB As TextBox
    Public WithEvents lblKB As Label
    Public WithEvents picKB As Panel
    Public WithEvents txtWebHelp As TextBox
    Public WithEvents lblWebhelp As Label
    Public WithEvents picWebHelp As Panel
    Public WithEvents txtMP As TextBox
    Public WithEvents ucBtnMP As Lab100PicButton
    Public WithEvents ucBtnMPClear As Lab100PicButton
    Public WithEvents lblMP As Label
    Public WithEvents picMP As Panel
    Public WithEvents ucBtnAdminPwdClear As Lab100PicButton
    Public WithEvents ucBtnAdminPwdSet As Lab100PicButton
    Public WithEvents lblAdminPwd As Label
    Public WithEvents picAdminPwd As Panel
    Public WithEvents optMixerControlEnabled As RadioButton
    Public WithEvents optMixerControlDisabled As RadioButton
    Public WithEvents picMixerControl As Panel
    Public WithEvents txtReplicationFolder As TextBox
    Public WithEvents ucBtnClearFolderReplication As Lab100PicButton
    Public WithEvents ucBtnSelectFolderReplication As Lab100PicButton
    Public WithEvents picReplication As Panel
    Public WithEvents picDD As PictureBox
    Public WithEvents txtComboBox As TextBox
    Public WithEvents picLanguage As Panel
    Public WithEvents optLoginOff As RadioButton
    Public WithEvents optLoginOn As RadioButton
    Public WithEvents picStudentLogin As Panel
    Public WithEvents List1 As ListBox
    Public WithEvents optTeacherLoignEnabled As RadioButton
    Public WithEvents optTeacherLoignDisabled As RadioButton
    Public WithEvents lblTeacherLogin As Label
    Public WithEvents picTeacherLogin As Panel
    Public WithEvents lblMixerControl As Label
    Public WithEvents lblSelectReplicationFolder As Label
    Public WithEvents lblSelectLanguage As Label
    Public WithEvents _lblStudentLogin_0 As Label
    Public WithEvents _frmSheet_0 As GroupBox
    Public WithEvents lstRD As ListBox
    Public WithEvents ucBtnPodcastRDAdd As Lab100PicButton
    Public WithEvents ucBtnPodcastRDDelete As Lab100PicButton
    Public WithEvents ucBtnPodcastRDEdit As Lab100PicButton
    Public WithEvents frmRemoteDirectory As GroupBox
    Public WithEvents txtRSSPath As TextBox
    Public WithEvents lblRSSPath As Label
    Public WithEvents picPodcastRSSPath As Panel
    Public WithEvents txtLoginPassword As TextBox
    Public WithEvents lblLoginPassword As Label
    Public WithEvents picPodcastLoginPwd As Panel
    Public WithEvents txtLoginName As TextBox
    Public WithEvents lblLoginName As Label
End Class
