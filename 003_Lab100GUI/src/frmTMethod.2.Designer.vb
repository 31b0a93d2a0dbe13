Partial Class frmTMethod
    Inherits System.Windows.Forms.Form

    Public WithEvents lblQUIZStop As System.Windows.Forms.Label
    Public WithEvents picQUIZStop As System.Windows.Forms.PictureBox
    Public WithEvents lblQUIZQuestion As System.Windows.Forms.Label
    Public WithEvents picQUIZQuestion As System.Windows.Forms.PictureBox
    Public WithEvents lblTrue As System.Windows.Forms.Label
    Public WithEvents lblFalse As System.Windows.Forms.Label
    Public WithEvents frBoolean As System.Windows.Forms.Panel
    Public WithEvents _lblAnswer_0 As System.Windows.Forms.Label
    Public WithEvents frNumeric As System.Windows.Forms.Panel
    Public WithEvents _optAnswerMode_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optAnswerMode_0 As System.Windows.Forms.RadioButton
    Public WithEvents ucBtnSaveAutoQuiz As Lab100PicButton
    Public WithEvents ucBtnOpenAutoQuiz As Lab100PicButton
    Public WithEvents lblFixedAnsweringTime As System.Windows.Forms.Label
    Public WithEvents lblSec As System.Windows.Forms.Label
    Public WithEvents lblAnsweringTime As System.Windows.Forms.Label
    Public WithEvents lblCorrectAnswer As System.Windows.Forms.Label
    Public WithEvents lblTrueFalse As System.Windows.Forms.Label
    Public WithEvents lblNumericAnswers As System.Windows.Forms.Label
    Public WithEvents picQuiz As System.Windows.Forms.PictureBox
    Public WithEvents timerDuration As System.Windows.Forms.Timer
    Public WithEvents ucBtnExitSession As Lab100PicButton
    Public WithEvents txtGroupSize As System.Windows.Forms.TextBox
    Public WithEvents imgGroupScrollUp As System.Windows.Forms.PictureBox
    Public WithEvents imgGroupScrollDown As System.Windows.Forms.PictureBox
    Public WithEvents picGroupScroll As System.Windows.Forms.PictureBox
    Public WithEvents ucBtnFixed As Lab100PicButton
    Public WithEvents ucBtnRandom As Lab100PicButton
    Public WithEvents ucBtnManual As Lab100PicButton
    Public WithEvents ucBtnSave As Lab100PicButton
    Public WithEvents ucBtnLoad As Lab100PicButton
    Public WithEvents lblInfo As System.Windows.Forms.Label
    Public WithEvents lblManual As System.Windows.Forms.Label
    Public WithEvents lblRandom As System.Windows.Forms.Label
    Public WithEvents lblFixed As System.Windows.Forms.Label
    Public WithEvents lblGroupSize As System.Windows.Forms.Label
    Public WithEvents lblPairingCaption As System.Windows.Forms.Label
    Public WithEvents picPairingControls As System.Windows.Forms.PictureBox
    Public WithEvents picSourceDD As System.Windows.Forms.PictureBox
    Public WithEvents ucBtnSelectSourceStudent As Lab100PicButton
End Class
