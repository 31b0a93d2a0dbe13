Partial Class frmStudRecControls
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents ucBtnClose As Lab100PicButton
    Public WithEvents ucBtnIntercom As Lab100PicButton
    Public WithEvents ucBtnStartAutomon As Lab100PicButton
    Public WithEvents timerVolSet As System.Windows.Forms.Timer
    Public WithEvents timerScreenUpdate As System.Windows.Forms.Timer
    Public WithEvents timerAutoMonitor As System.Windows.Forms.Timer
    Public WithEvents txtInterval As System.Windows.Forms.TextBox
    Public WithEvents ucBtnGrade As Lab100PicButton
    Public WithEvents _imgNr_19 As System.Windows.Forms.PictureBox
    Public WithEvents _imgNr_18 As System.Windows.Forms.PictureBox
    Public WithEvents _imgNr_17 As System.Windows.Forms.PictureBox
    Public WithEvents _imgNr_16 As System.Windows.Forms.PictureBox
    Public WithEvents _imgNr_15 As System.Windows.Forms.PictureBox
    Public WithEvents _imgNr_14 As System.Windows.Forms.PictureBox
    Public WithEvents _imgNr_13 As System.Windows.Forms.PictureBox
    Public WithEvents _imgNr_12 As System.Windows.Forms.PictureBox
    Public WithEvents lblSec As System.Windows.Forms.Label
    Public WithEvents lblStepPeriod As System.Windows.Forms.Label
    Public WithEvents _imgPlay_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPlay_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFF_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFF_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgVolminusStud_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgVolminusStud_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgVolplusStud_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgVolplusStud_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecap_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecap_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRec_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRec_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgVolMinus_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgVolMinus_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgVolPlus_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgVolPlus_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStop_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStop_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRew_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRew_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgErase_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgErase_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMode_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMode_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFalse_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFalse_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFalse_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFalse_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgTrue_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgTrue_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgTrue_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgTrue_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecBtn_11 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecBtn_10 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecBtn_9 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecBtn_8 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecBtn_7 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecBtn_6 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecBtn_5 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecBtn_4 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecBtn_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecBtn_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecBtn_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRecBtn_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBM_10 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBMPict_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBMPict_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBMPict_1 As System.Windows.Forms.PictureBox
End Class
