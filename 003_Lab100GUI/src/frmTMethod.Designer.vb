Partial Class frmTMethod
    Inherits System.Windows.Forms.Form

    Public WithEvents lblAPOnOff As System.Windows.Forms.Label
    Public WithEvents picAPOnOff As System.Windows.Forms.PictureBox
    Public WithEvents lblAPRecord As System.Windows.Forms.Label
    Public WithEvents picAPRecord As System.Windows.Forms.PictureBox
    Public WithEvents lblAPReplay As System.Windows.Forms.Label
    Public WithEvents picAPReplay As System.Windows.Forms.PictureBox
    Public WithEvents lblAPSample As System.Windows.Forms.Label
    Public WithEvents picAPSample As System.Windows.Forms.PictureBox
    Public WithEvents lblAPStart As System.Windows.Forms.Label
    Public WithEvents picAPStart As System.Windows.Forms.PictureBox
    Public WithEvents lblAPStop As System.Windows.Forms.Label
    Public WithEvents picAPStop As System.Windows.Forms.PictureBox
    Public WithEvents lblAPCollect As System.Windows.Forms.Label
    Public WithEvents picAPCollect As System.Windows.Forms.PictureBox
    Public WithEvents ucBtnSuspend As Lab100_GUI.Lab100PicButton
    Public WithEvents ucBtnManualAP As Lab100_GUI.Lab100PicButton
    Public WithEvents ucBtnFixedAP As Lab100_GUI.Lab100PicButton
    Public WithEvents ucBtnOpenSeatingPlan As Lab100_GUI.Lab100PicButton
    Public WithEvents lblGEPTBatchCode As System.Windows.Forms.Label
    Public WithEvents lblGroupSizeAP As System.Windows.Forms.Label
    Public WithEvents lblIDEnter As System.Windows.Forms.Label
    Public WithEvents lblTestingAudio As System.Windows.Forms.Label
    Public WithEvents lblExam As System.Windows.Forms.Label
    Public WithEvents picAP As System.Windows.Forms.PictureBox
    Public WithEvents imgAQScrollUp As System.Windows.Forms.PictureBox
    Public WithEvents imgAQScrollDown As System.Windows.Forms.PictureBox
    Public WithEvents picAQScroll As System.Windows.Forms.PictureBox
    Public WithEvents txtAnsweringTime As System.Windows.Forms.TextBox
    Public WithEvents chbAnsweringTime As System.Windows.Forms.CheckBox
    Public WithEvents txtCount As System.Windows.Forms.TextBox
    Public WithEvents imgQuizScrollDown As System.Windows.Forms.PictureBox
    Public WithEvents imgQuizScrollUp As System.Windows.Forms.PictureBox
    Public WithEvents picQuizScroll As System.Windows.Forms.PictureBox
    Public WithEvents lblQUIZEnd As System.Windows.Forms.Label
    Public WithEvents picQUIZEnd As System.Windows.Forms.PictureBox
    Public WithEvents lblQUIZStart As System.Windows.Forms.Label
    Public WithEvents picQUIZStart As System.Windows.Forms.PictureBox
End Class
