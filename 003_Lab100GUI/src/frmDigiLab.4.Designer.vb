Partial Class frmDigiLab
    Inherits System.Windows.Forms.Form

    Public WithEvents imgBtn2000 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgBtn2700 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgBtn3300 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgBtn500 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgBtn500_old As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgBtnCloseSes As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgBtnGreen3300 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgBtnSesCall As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgBtnSesCall_Small As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgClose As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgControl As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgDD As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgEndSes As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgFree As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgHLP As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgLock As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgMBClose As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgMBClose1 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgMBClose2 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgMBClose3 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgMainMenu As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgMin As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgNewS As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgOTA As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgPauseSes As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgRec As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgRecS As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgScrollArrowDown As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgScrollArrowUp As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgStartSes As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgStud As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgStudRec As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgStudRecTop As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgStudRec_big As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgStud_big As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgTC As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents lblStudentName As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblStudentPair As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents lblTeacherCallOrder As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents picStudent As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents picTeacherCallOrder As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
    Public WithEvents picTick As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents txtStudentColor As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
