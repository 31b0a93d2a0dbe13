Partial Class frmTMethod
    Inherits System.Windows.Forms.Form

    Public WithEvents ucBtnFileOptions As Lab100_GUI.Lab100PicButton
    Public WithEvents ucBtnEdit As Lab100_GUI.Lab100PicButton
    Public WithEvents txtSourceCombo As System.Windows.Forms.TextBox
    Public WithEvents lblSelectProgramSource As System.Windows.Forms.Label
    Public WithEvents picProgramSource As System.Windows.Forms.PictureBox
    Public WithEvents picActivityDD As System.Windows.Forms.PictureBox
    Public WithEvents txtActivityCombo As System.Windows.Forms.TextBox
    Public WithEvents ucBtnAdvanced As Lab100_GUI.Lab100PicButton
    Public WithEvents chkLongDistance As System.Windows.Forms.CheckBox
    Public WithEvents lblLongDist As System.Windows.Forms.Label
    Public WithEvents lblSelectActivity As System.Windows.Forms.Label
    Public WithEvents picActivity As System.Windows.Forms.PictureBox
    Public WithEvents ucBtnAllStudents As Lab100_GUI.Lab100PicButton
    Public WithEvents ucBtnSelectStudents As Lab100_GUI.Lab100PicButton
    Public WithEvents lblSelMembers As System.Windows.Forms.Label
    Public WithEvents picSelectMembers As System.Windows.Forms.PictureBox
    Public WithEvents lblReplay As System.Windows.Forms.Label
    Public WithEvents picReplay As System.Windows.Forms.PictureBox
    Public WithEvents lblLock As System.Windows.Forms.Label
    Public WithEvents picLock As System.Windows.Forms.PictureBox
    Public WithEvents lblFree As System.Windows.Forms.Label
    Public WithEvents picFree As System.Windows.Forms.PictureBox
    Public WithEvents lblStart As System.Windows.Forms.Label
    Public WithEvents picStart As System.Windows.Forms.PictureBox
    Public WithEvents lblEnd As System.Windows.Forms.Label
    Public WithEvents picEnd As System.Windows.Forms.PictureBox
    Public WithEvents lblPause As System.Windows.Forms.Label
    Public WithEvents picPause As System.Windows.Forms.PictureBox
    Public WithEvents lblSession As System.Windows.Forms.Label
    Public WithEvents lblActivity As System.Windows.Forms.Label
    Public WithEvents picCommonControls As System.Windows.Forms.PictureBox
    Public WithEvents ucBtnSessionCall As Lab100_GUI.Lab100PicButton
    Public WithEvents ucBtnMix As Lab100_GUI.Lab100PicButton
    Public WithEvents picMethodArea As System.Windows.Forms.PictureBox
    Public WithEvents lblAnswer As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents optAnswerMode As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
End Class
