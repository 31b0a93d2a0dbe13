Partial Friend Class frmProperties
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents picPodcastLoginName As System.Windows.Forms.Panel
	Public WithEvents Option12 As System.Windows.Forms.RadioButton
	Public WithEvents Option11 As System.Windows.Forms.RadioButton
	Public WithEvents Picture8 As System.Windows.Forms.Panel
	Public WithEvents optFTPNotSecure As System.Windows.Forms.RadioButton
	Public WithEvents optFTPSecure As System.Windows.Forms.RadioButton
	Public WithEvents lblProtocol As System.Windows.Forms.Label
	Public WithEvents picPodcastProtocol As System.Windows.Forms.Panel
	Public WithEvents txtServerPort As System.Windows.Forms.TextBox
	Public WithEvents txtServerAddress As System.Windows.Forms.TextBox
	Public WithEvents lblServerAddress As System.Windows.Forms.Label
	Public WithEvents picPodcastServerAddress As System.Windows.Forms.Panel
	Public WithEvents optPodcastFeatureDisabled As System.Windows.Forms.RadioButton
	Public WithEvents optPodcastFeatureEnabled As System.Windows.Forms.RadioButton
	Public WithEvents lblPodcastFeature As System.Windows.Forms.Label
	Public WithEvents picPodcastFeature As System.Windows.Forms.Panel
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents _frmSheet_3 As System.Windows.Forms.GroupBox
	Public WithEvents ucBtnOK As Lab100PicButton
	Public WithEvents ucBtnCancel As Lab100PicButton
	Public WithEvents ucBtnSheet0 As Lab100PicButton
	Public WithEvents ucBtnSheet3 As Lab100PicButton
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents frmSheet As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
	Public WithEvents lblStudentLogin As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
#End Region
End Class
