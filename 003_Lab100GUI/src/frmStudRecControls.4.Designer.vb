Partial Class frmStudRecControls
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStudRecControls))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ucBtnClose = New Lab100PicButton()
        Me.ucBtnIntercom = New Lab100PicButton()
        Me.ucBtnStartAutomon = New Lab100PicButton()
        Me.timerVolSet = New System.Windows.Forms.Timer(Me.components)
        Me.timerScreenUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.timerAutoMonitor = New System.Windows.Forms.Timer(Me.components)
        Me.txtInterval = New System.Windows.Forms.TextBox()
        Me.ucBtnGrade = New Lab100PicButton()
        Me._imgNr_19 = New System.Windows.Forms.PictureBox()
        Me._imgNr_18 = New System.Windows.Forms.PictureBox()
        Me._imgNr_17 = New System.Windows.Forms.PictureBox()
        Me._imgNr_16 = New System.Windows.Forms.PictureBox()
        Me._imgNr_15 = New System.Windows.Forms.PictureBox()
        Me._imgNr_14 = New System.Windows.Forms.PictureBox()
        Me._imgNr_13 = New System.Windows.Forms.PictureBox()
        Me._imgNr_12 = New System.Windows.Forms.PictureBox()
        Me.lblSec = New System.Windows.Forms.Label()
        Me.lblStepPeriod = New System.Windows.Forms.Label()
        Me._imgPlay_1 = New System.Windows.Forms.PictureBox()
        Me._imgPlay_0 = New System.Windows.Forms.PictureBox()
        Me._imgFF_1 = New System.Windows.Forms.PictureBox()
        Me._imgFF_0 = New System.Windows.Forms.PictureBox()
        Me._imgVolminusStud_1 = New System.Windows.Forms.PictureBox()
        Me._imgVolminusStud_0 = New System.Windows.Forms.PictureBox()
        Me._imgVolplusStud_1 = New System.Windows.Forms.PictureBox()
        Me._imgVolplusStud_0 = New System.Windows.Forms.PictureBox()
        Me._imgRecap_1 = New System.Windows.Forms.PictureBox()
        Me._imgRecap_0 = New System.Windows.Forms.PictureBox()
        Me._imgRec_1 = New System.Windows.Forms.PictureBox()
        Me._imgRec_0 = New System.Windows.Forms.PictureBox()
        Me._imgVolMinus_1 = New System.Windows.Forms.PictureBox()
        Me._imgVolMinus_0 = New System.Windows.Forms.PictureBox()
        Me._imgVolPlus_1 = New System.Windows.Forms.PictureBox()
        Me._imgVolPlus_0 = New System.Windows.Forms.PictureBox()
        Me._imgStop_1 = New System.Windows.Forms.PictureBox()
        Me._imgStop_0 = New System.Windows.Forms.PictureBox()
        Me._imgRew_1 = New System.Windows.Forms.PictureBox()
        Me._imgRew_0 = New System.Windows.Forms.PictureBox()
        Me._imgErase_1 = New System.Windows.Forms.PictureBox()
        Me._imgErase_0 = New System.Windows.Forms.PictureBox()
        Me._imgMode_1 = New System.Windows.Forms.PictureBox()
        Me._imgMode_0 = New System.Windows.Forms.PictureBox()
        Me._imgFalse_1 = New System.Windows.Forms.PictureBox()
        Me._imgFalse_2 = New System.Windows.Forms.PictureBox()
        Me._imgFalse_3 = New System.Windows.Forms.PictureBox()
        Me._imgFalse_0 = New System.Windows.Forms.PictureBox()
        Me._imgTrue_1 = New System.Windows.Forms.PictureBox()
        Me._imgTrue_3 = New System.Windows.Forms.PictureBox()
        Me._imgTrue_2 = New System.Windows.Forms.PictureBox()
        Me._imgTrue_0 = New System.Windows.Forms.PictureBox()
        Me._imgRecBtn_11 = New System.Windows.Forms.PictureBox()
        Me._imgRecBtn_10 = New System.Windows.Forms.PictureBox()
        Me._imgRecBtn_9 = New System.Windows.Forms.PictureBox()
        Me._imgRecBtn_8 = New System.Windows.Forms.PictureBox()
        Me._imgRecBtn_7 = New System.Windows.Forms.PictureBox()
        Me._imgRecBtn_6 = New System.Windows.Forms.PictureBox()
        Me._imgRecBtn_5 = New System.Windows.Forms.PictureBox()
        Me._imgRecBtn_4 = New System.Windows.Forms.PictureBox()
        Me._imgRecBtn_3 = New System.Windows.Forms.PictureBox()
        Me._imgRecBtn_2 = New System.Windows.Forms.PictureBox()
        Me._imgRecBtn_1 = New System.Windows.Forms.PictureBox()
        Me._imgRecBtn_0 = New System.Windows.Forms.PictureBox()
        Me._imgBM_10 = New System.Windows.Forms.PictureBox()
        Me._imgBMPict_2 = New System.Windows.Forms.PictureBox()
        Me._imgBMPict_3 = New System.Windows.Forms.PictureBox()
        Me._imgBMPict_1 = New System.Windows.Forms.PictureBox()
        Me._imgBMPict_0 = New System.Windows.Forms.PictureBox()
        Me._imgBM_9 = New System.Windows.Forms.PictureBox()
        Me._imgBM_8 = New System.Windows.Forms.PictureBox()
        Me._imgBM_7 = New System.Windows.Forms.PictureBox()
        Me._imgBM_6 = New System.Windows.Forms.PictureBox()
        Me._imgBM_5 = New System.Windows.Forms.PictureBox()
        Me._imgBM_4 = New System.Windows.Forms.PictureBox()
        Me._imgBM_3 = New System.Windows.Forms.PictureBox()
        Me._imgBM_2 = New System.Windows.Forms.PictureBox()
        Me._imgBM_1 = New System.Windows.Forms.PictureBox()
        Me._imgBM_0 = New System.Windows.Forms.PictureBox()
        Me.imgUAP = New System.Windows.Forms.PictureBox()
        Me._imgNr_11 = New System.Windows.Forms.PictureBox()
        Me._imgRecStatus_5 = New System.Windows.Forms.PictureBox()
        Me._imgRecStatus_3 = New System.Windows.Forms.PictureBox()
        Me._imgRecStatus_2 = New System.Windows.Forms.PictureBox()
        Me._imgRecStatus_1 = New System.Windows.Forms.PictureBox()
        Me._imgRecStatus_4 = New System.Windows.Forms.PictureBox()
        Me._imgRecStatus_0 = New System.Windows.Forms.PictureBox()
        Me._imgVolRight_0 = New System.Windows.Forms.PictureBox()
        Me._imgVolLeft_0 = New System.Windows.Forms.PictureBox()
        Me._imgVol_10 = New System.Windows.Forms.PictureBox()
        Me._imgVol_9 = New System.Windows.Forms.PictureBox()
        Me._imgVol_8 = New System.Windows.Forms.PictureBox()
        Me._imgVol_7 = New System.Windows.Forms.PictureBox()
        Me._imgVol_6 = New System.Windows.Forms.PictureBox()
        Me._imgVol_5 = New System.Windows.Forms.PictureBox()
        Me._imgVol_4 = New System.Windows.Forms.PictureBox()
        Me._imgVol_3 = New System.Windows.Forms.PictureBox()
        Me._imgVol_2 = New System.Windows.Forms.PictureBox()
        Me._imgVol_1 = New System.Windows.Forms.PictureBox()
        Me._imgVol_0 = New System.Windows.Forms.PictureBox()
        Me._imgLCD_8 = New System.Windows.Forms.PictureBox()
        Me._imgLCD_7 = New System.Windows.Forms.PictureBox()
        Me._imgLCD_6 = New System.Windows.Forms.PictureBox()
        Me._imgLCD_5 = New System.Windows.Forms.PictureBox()
        Me._imgLCD_4 = New System.Windows.Forms.PictureBox()
        Me._imgLCD_3 = New System.Windows.Forms.PictureBox()
        Me._imgLCD_2 = New System.Windows.Forms.PictureBox()
        Me._imgLCD_1 = New System.Windows.Forms.PictureBox()
        Me._imgLCD_0 = New System.Windows.Forms.PictureBox()
        Me._imgSevenSegments_0 = New System.Windows.Forms.PictureBox()
        Me._imgNr_10 = New System.Windows.Forms.PictureBox()
        Me._imgNr_9 = New System.Windows.Forms.PictureBox()
        Me._imgNr_8 = New System.Windows.Forms.PictureBox()
        Me._imgNr_7 = New System.Windows.Forms.PictureBox()
        Me._imgNr_6 = New System.Windows.Forms.PictureBox()
        Me._imgNr_5 = New System.Windows.Forms.PictureBox()
        Me._imgNr_4 = New System.Windows.Forms.PictureBox()
        Me._imgNr_3 = New System.Windows.Forms.PictureBox()
        Me._imgNr_2 = New System.Windows.Forms.PictureBox()
        Me._imgNr_1 = New System.Windows.Forms.PictureBox()
        Me._imgNr_0 = New System.Windows.Forms.PictureBox()
        Me.imgBM = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBMPict = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgErase = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgFF = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgFalse = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgLCD = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMode = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgNr = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgPlay = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgRec = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgRecBtn = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgRecStatus = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgRecap = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgRew = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgSevenSegments = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStop = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgTrue = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgVol = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgVolLeft = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgVolMinus = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgVolPlus = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgVolRight = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgVolminusStud = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgVolplusStud = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        CType(Me.ucBtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnIntercom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnStartAutomon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnGrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPlay_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPlay_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFF_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVolminusStud_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVolminusStud_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVolplusStud_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVolplusStud_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecap_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecap_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRec_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRec_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVolMinus_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVolMinus_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVolPlus_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVolPlus_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStop_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStop_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRew_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRew_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgErase_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgErase_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMode_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMode_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFalse_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFalse_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFalse_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFalse_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgTrue_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgTrue_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgTrue_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgTrue_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecBtn_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecBtn_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecBtn_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecBtn_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecBtn_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecBtn_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecBtn_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecBtn_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecBtn_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecBtn_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecBtn_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecBtn_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBM_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBMPict_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBMPict_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBMPict_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBMPict_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBM_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBM_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBM_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBM_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBM_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBM_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBM_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBM_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBM_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBM_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUAP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecStatus_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecStatus_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecStatus_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecStatus_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecStatus_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecStatus_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVolRight_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVolLeft_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVol_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVol_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVol_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVol_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVol_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVol_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVol_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVol_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVol_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVol_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgVol_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLCD_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLCD_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLCD_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLCD_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLCD_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLCD_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLCD_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLCD_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLCD_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSevenSegments_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNr_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBMPict, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgErase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFalse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLCD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRecBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRecStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRecap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSevenSegments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTrue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgVolLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgVolMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgVolPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgVolRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgVolminusStud, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgVolplusStud, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ucBtnClose
        '
        Me.ucBtnClose.ButtonDisabledPicture = Nothing
        Me.ucBtnClose.ButtonDownPicture = Nothing
        Me.ucBtnClose.ButtonState = False
        Me.ucBtnClose.ButtonUpPicture = Nothing
        Me.ucBtnClose.ButtonUpStatus = 0
        Me.ucBtnClose.CharSet = CType(0, Byte)
        Me.ucBtnClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnClose.Location = New System.Drawing.Point(129, 465)
        Me.ucBtnClose.MouseIconPicture = Nothing
        Me.ucBtnClose.Name = "ucBtnClose"
        Me.ucBtnClose.Size = New System.Drawing.Size(142, 17)
        Me.ucBtnClose.TabIndex = 5
        '
        'ucBtnIntercom
        '
        Me.ucBtnIntercom.ButtonDisabledPicture = Nothing
        Me.ucBtnIntercom.ButtonDownPicture = Nothing
        Me.ucBtnIntercom.ButtonState = False
        Me.ucBtnIntercom.ButtonUpPicture = Nothing
        Me.ucBtnIntercom.ButtonUpStatus = 0
        Me.ucBtnIntercom.CharSet = CType(0, Byte)
        Me.ucBtnIntercom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnIntercom.Location = New System.Drawing.Point(54, 427)
        Me.ucBtnIntercom.MouseIconPicture = Nothing
        Me.ucBtnIntercom.Name = "ucBtnIntercom"
        Me.ucBtnIntercom.Size = New System.Drawing.Size(220, 17)
        Me.ucBtnIntercom.TabIndex = 4
        '
        'ucBtnStartAutomon
        '
        Me.ucBtnStartAutomon.ButtonDisabledPicture = Nothing
        Me.ucBtnStartAutomon.ButtonDownPicture = Nothing
        Me.ucBtnStartAutomon.ButtonState = False
        Me.ucBtnStartAutomon.ButtonUpPicture = Nothing
        Me.ucBtnStartAutomon.ButtonUpStatus = 0
        Me.ucBtnStartAutomon.CharSet = CType(0, Byte)
        Me.ucBtnStartAutomon.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnStartAutomon.Location = New System.Drawing.Point(54, 374)
        Me.ucBtnStartAutomon.MouseIconPicture = Nothing
        Me.ucBtnStartAutomon.Name = "ucBtnStartAutomon"
        Me.ucBtnStartAutomon.Size = New System.Drawing.Size(220, 17)
        Me.ucBtnStartAutomon.TabIndex = 3
        '
        'timerVolSet
        '
        Me.timerVolSet.Interval = 200
        '
        'timerScreenUpdate
        '
        Me.timerScreenUpdate.Interval = 200
        '
        'timerAutoMonitor
        '
        Me.timerAutoMonitor.Interval = 500
        '
        'txtInterval
        '
        Me.txtInterval.AcceptsReturn = True
        Me.txtInterval.BackColor = System.Drawing.SystemColors.Window
        Me.txtInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInterval.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInterval.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInterval.Location = New System.Drawing.Point(200, 397)
        Me.txtInterval.MaxLength = 0
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInterval.Size = New System.Drawing.Size(25, 19)
        Me.txtInterval.TabIndex = 0
        Me.txtInterval.TabStop = False
        Me.txtInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ucBtnGrade
        '
        Me.ucBtnGrade.ButtonDisabledPicture = Nothing
        Me.ucBtnGrade.ButtonDownPicture = Nothing
        Me.ucBtnGrade.ButtonState = False
        Me.ucBtnGrade.ButtonUpPicture = Nothing
        Me.ucBtnGrade.ButtonUpStatus = 0
        Me.ucBtnGrade.CharSet = CType(0, Byte)
        Me.ucBtnGrade.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnGrade.Location = New System.Drawing.Point(54, 465)
        Me.ucBtnGrade.MouseIconPicture = Nothing
        Me.ucBtnGrade.Name = "ucBtnGrade"
        Me.ucBtnGrade.Size = New System.Drawing.Size(73, 17)
        Me.ucBtnGrade.TabIndex = 6
        '
        '_imgNr_19
        '
        Me._imgNr_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_19.Image = CType(resources.GetObject("_imgNr_19.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_19, CType(19, Short))
        Me._imgNr_19.Location = New System.Drawing.Point(304, 512)
        Me._imgNr_19.Name = "_imgNr_19"
        Me._imgNr_19.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_19.TabIndex = 7
        Me._imgNr_19.TabStop = False
        Me._imgNr_19.Visible = False
        '
        '_imgNr_18
        '
        Me._imgNr_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_18.Image = CType(resources.GetObject("_imgNr_18.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_18, CType(18, Short))
        Me._imgNr_18.Location = New System.Drawing.Point(288, 512)
        Me._imgNr_18.Name = "_imgNr_18"
        Me._imgNr_18.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_18.TabIndex = 8
        Me._imgNr_18.TabStop = False
        Me._imgNr_18.Visible = False
        '
        '_imgNr_17
        '
        Me._imgNr_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_17.Image = CType(resources.GetObject("_imgNr_17.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_17, CType(17, Short))
        Me._imgNr_17.Location = New System.Drawing.Point(272, 512)
        Me._imgNr_17.Name = "_imgNr_17"
        Me._imgNr_17.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_17.TabIndex = 9
        Me._imgNr_17.TabStop = False
        Me._imgNr_17.Visible = False
        '
        '_imgNr_16
        '
        Me._imgNr_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_16.Image = CType(resources.GetObject("_imgNr_16.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_16, CType(16, Short))
        Me._imgNr_16.Location = New System.Drawing.Point(256, 512)
        Me._imgNr_16.Name = "_imgNr_16"
        Me._imgNr_16.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_16.TabIndex = 10
        Me._imgNr_16.TabStop = False
        Me._imgNr_16.Visible = False
        '
        '_imgNr_15
        '
        Me._imgNr_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_15.Image = CType(resources.GetObject("_imgNr_15.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_15, CType(15, Short))
        Me._imgNr_15.Location = New System.Drawing.Point(240, 512)
        Me._imgNr_15.Name = "_imgNr_15"
        Me._imgNr_15.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_15.TabIndex = 11
        Me._imgNr_15.TabStop = False
        Me._imgNr_15.Visible = False
        '
        '_imgNr_14
        '
        Me._imgNr_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_14.Image = CType(resources.GetObject("_imgNr_14.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_14, CType(14, Short))
        Me._imgNr_14.Location = New System.Drawing.Point(224, 512)
        Me._imgNr_14.Name = "_imgNr_14"
        Me._imgNr_14.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_14.TabIndex = 12
        Me._imgNr_14.TabStop = False
        Me._imgNr_14.Visible = False
        '
        '_imgNr_13
        '
        Me._imgNr_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_13.Image = CType(resources.GetObject("_imgNr_13.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_13, CType(13, Short))
        Me._imgNr_13.Location = New System.Drawing.Point(208, 512)
        Me._imgNr_13.Name = "_imgNr_13"
        Me._imgNr_13.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_13.TabIndex = 13
        Me._imgNr_13.TabStop = False
        Me._imgNr_13.Visible = False
        '
        '_imgNr_12
        '
        Me._imgNr_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_12.Image = CType(resources.GetObject("_imgNr_12.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_12, CType(12, Short))
        Me._imgNr_12.Location = New System.Drawing.Point(192, 512)
        Me._imgNr_12.Name = "_imgNr_12"
        Me._imgNr_12.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_12.TabIndex = 14
        Me._imgNr_12.TabStop = False
        Me._imgNr_12.Visible = False
        '
        'lblSec
        '
        Me.lblSec.AutoSize = True
        Me.lblSec.BackColor = System.Drawing.Color.Transparent
        Me.lblSec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSec.ForeColor = System.Drawing.Color.White
        Me.lblSec.Location = New System.Drawing.Point(231, 399)
        Me.lblSec.Name = "lblSec"
        Me.lblSec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSec.Size = New System.Drawing.Size(40, 14)
        Me.lblSec.TabIndex = 2
        Me.lblSec.Text = "lblSec"
        '
        'lblStepPeriod
        '
        Me.lblStepPeriod.BackColor = System.Drawing.Color.Transparent
        Me.lblStepPeriod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStepPeriod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStepPeriod.ForeColor = System.Drawing.Color.White
        Me.lblStepPeriod.Location = New System.Drawing.Point(54, 400)
        Me.lblStepPeriod.Name = "lblStepPeriod"
        Me.lblStepPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStepPeriod.Size = New System.Drawing.Size(140, 14)
        Me.lblStepPeriod.TabIndex = 1
        Me.lblStepPeriod.Text = "lblStepPeriod"
        Me.lblStepPeriod.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_imgPlay_1
        '
        Me._imgPlay_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPlay_1.Image = CType(resources.GetObject("_imgPlay_1.Image"), System.Drawing.Image)
        Me.imgPlay.SetIndex(Me._imgPlay_1, CType(1, Short))
        Me._imgPlay_1.Location = New System.Drawing.Point(576, 264)
        Me._imgPlay_1.Name = "_imgPlay_1"
        Me._imgPlay_1.Size = New System.Drawing.Size(19, 19)
        Me._imgPlay_1.TabIndex = 15
        Me._imgPlay_1.TabStop = False
        '
        '_imgPlay_0
        '
        Me._imgPlay_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPlay_0.Image = CType(resources.GetObject("_imgPlay_0.Image"), System.Drawing.Image)
        Me.imgPlay.SetIndex(Me._imgPlay_0, CType(0, Short))
        Me._imgPlay_0.Location = New System.Drawing.Point(576, 240)
        Me._imgPlay_0.Name = "_imgPlay_0"
        Me._imgPlay_0.Size = New System.Drawing.Size(19, 19)
        Me._imgPlay_0.TabIndex = 16
        Me._imgPlay_0.TabStop = False
        '
        '_imgFF_1
        '
        Me._imgFF_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFF_1.Image = CType(resources.GetObject("_imgFF_1.Image"), System.Drawing.Image)
        Me.imgFF.SetIndex(Me._imgFF_1, CType(1, Short))
        Me._imgFF_1.Location = New System.Drawing.Point(552, 264)
        Me._imgFF_1.Name = "_imgFF_1"
        Me._imgFF_1.Size = New System.Drawing.Size(19, 19)
        Me._imgFF_1.TabIndex = 17
        Me._imgFF_1.TabStop = False
        '
        '_imgFF_0
        '
        Me._imgFF_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFF_0.Image = CType(resources.GetObject("_imgFF_0.Image"), System.Drawing.Image)
        Me.imgFF.SetIndex(Me._imgFF_0, CType(0, Short))
        Me._imgFF_0.Location = New System.Drawing.Point(552, 240)
        Me._imgFF_0.Name = "_imgFF_0"
        Me._imgFF_0.Size = New System.Drawing.Size(19, 19)
        Me._imgFF_0.TabIndex = 18
        Me._imgFF_0.TabStop = False
        '
        '_imgVolminusStud_1
        '
        Me._imgVolminusStud_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVolminusStud_1.Image = CType(resources.GetObject("_imgVolminusStud_1.Image"), System.Drawing.Image)
        Me.imgVolminusStud.SetIndex(Me._imgVolminusStud_1, CType(1, Short))
        Me._imgVolminusStud_1.Location = New System.Drawing.Point(528, 264)
        Me._imgVolminusStud_1.Name = "_imgVolminusStud_1"
        Me._imgVolminusStud_1.Size = New System.Drawing.Size(19, 19)
        Me._imgVolminusStud_1.TabIndex = 19
        Me._imgVolminusStud_1.TabStop = False
        '
        '_imgVolminusStud_0
        '
        Me._imgVolminusStud_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVolminusStud_0.Image = CType(resources.GetObject("_imgVolminusStud_0.Image"), System.Drawing.Image)
        Me.imgVolminusStud.SetIndex(Me._imgVolminusStud_0, CType(0, Short))
        Me._imgVolminusStud_0.Location = New System.Drawing.Point(528, 240)
        Me._imgVolminusStud_0.Name = "_imgVolminusStud_0"
        Me._imgVolminusStud_0.Size = New System.Drawing.Size(19, 19)
        Me._imgVolminusStud_0.TabIndex = 20
        Me._imgVolminusStud_0.TabStop = False
        '
        '_imgVolplusStud_1
        '
        Me._imgVolplusStud_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVolplusStud_1.Image = CType(resources.GetObject("_imgVolplusStud_1.Image"), System.Drawing.Image)
        Me.imgVolplusStud.SetIndex(Me._imgVolplusStud_1, CType(1, Short))
        Me._imgVolplusStud_1.Location = New System.Drawing.Point(504, 264)
        Me._imgVolplusStud_1.Name = "_imgVolplusStud_1"
        Me._imgVolplusStud_1.Size = New System.Drawing.Size(19, 19)
        Me._imgVolplusStud_1.TabIndex = 21
        Me._imgVolplusStud_1.TabStop = False
        '
        '_imgVolplusStud_0
        '
        Me._imgVolplusStud_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVolplusStud_0.Image = CType(resources.GetObject("_imgVolplusStud_0.Image"), System.Drawing.Image)
        Me.imgVolplusStud.SetIndex(Me._imgVolplusStud_0, CType(0, Short))
        Me._imgVolplusStud_0.Location = New System.Drawing.Point(504, 240)
        Me._imgVolplusStud_0.Name = "_imgVolplusStud_0"
        Me._imgVolplusStud_0.Size = New System.Drawing.Size(19, 19)
        Me._imgVolplusStud_0.TabIndex = 22
        Me._imgVolplusStud_0.TabStop = False
        '
        '_imgRecap_1
        '
        Me._imgRecap_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecap_1.Image = CType(resources.GetObject("_imgRecap_1.Image"), System.Drawing.Image)
        Me.imgRecap.SetIndex(Me._imgRecap_1, CType(1, Short))
        Me._imgRecap_1.Location = New System.Drawing.Point(480, 264)
        Me._imgRecap_1.Name = "_imgRecap_1"
        Me._imgRecap_1.Size = New System.Drawing.Size(19, 19)
        Me._imgRecap_1.TabIndex = 23
        Me._imgRecap_1.TabStop = False
        '
        '_imgRecap_0
        '
        Me._imgRecap_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecap_0.Image = CType(resources.GetObject("_imgRecap_0.Image"), System.Drawing.Image)
        Me.imgRecap.SetIndex(Me._imgRecap_0, CType(0, Short))
        Me._imgRecap_0.Location = New System.Drawing.Point(480, 240)
        Me._imgRecap_0.Name = "_imgRecap_0"
        Me._imgRecap_0.Size = New System.Drawing.Size(19, 19)
        Me._imgRecap_0.TabIndex = 24
        Me._imgRecap_0.TabStop = False
        '
        '_imgRec_1
        '
        Me._imgRec_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRec_1.Image = CType(resources.GetObject("_imgRec_1.Image"), System.Drawing.Image)
        Me.imgRec.SetIndex(Me._imgRec_1, CType(1, Short))
        Me._imgRec_1.Location = New System.Drawing.Point(384, 264)
        Me._imgRec_1.Name = "_imgRec_1"
        Me._imgRec_1.Size = New System.Drawing.Size(19, 19)
        Me._imgRec_1.TabIndex = 25
        Me._imgRec_1.TabStop = False
        '
        '_imgRec_0
        '
        Me._imgRec_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRec_0.Image = CType(resources.GetObject("_imgRec_0.Image"), System.Drawing.Image)
        Me.imgRec.SetIndex(Me._imgRec_0, CType(0, Short))
        Me._imgRec_0.Location = New System.Drawing.Point(384, 240)
        Me._imgRec_0.Name = "_imgRec_0"
        Me._imgRec_0.Size = New System.Drawing.Size(19, 19)
        Me._imgRec_0.TabIndex = 26
        Me._imgRec_0.TabStop = False
        '
        '_imgVolMinus_1
        '
        Me._imgVolMinus_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVolMinus_1.Image = CType(resources.GetObject("_imgVolMinus_1.Image"), System.Drawing.Image)
        Me.imgVolMinus.SetIndex(Me._imgVolMinus_1, CType(1, Short))
        Me._imgVolMinus_1.Location = New System.Drawing.Point(432, 264)
        Me._imgVolMinus_1.Name = "_imgVolMinus_1"
        Me._imgVolMinus_1.Size = New System.Drawing.Size(19, 19)
        Me._imgVolMinus_1.TabIndex = 27
        Me._imgVolMinus_1.TabStop = False
        '
        '_imgVolMinus_0
        '
        Me._imgVolMinus_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVolMinus_0.Image = CType(resources.GetObject("_imgVolMinus_0.Image"), System.Drawing.Image)
        Me.imgVolMinus.SetIndex(Me._imgVolMinus_0, CType(0, Short))
        Me._imgVolMinus_0.Location = New System.Drawing.Point(432, 240)
        Me._imgVolMinus_0.Name = "_imgVolMinus_0"
        Me._imgVolMinus_0.Size = New System.Drawing.Size(19, 19)
        Me._imgVolMinus_0.TabIndex = 28
        Me._imgVolMinus_0.TabStop = False
        '
        '_imgVolPlus_1
        '
        Me._imgVolPlus_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVolPlus_1.Image = CType(resources.GetObject("_imgVolPlus_1.Image"), System.Drawing.Image)
        Me.imgVolPlus.SetIndex(Me._imgVolPlus_1, CType(1, Short))
        Me._imgVolPlus_1.Location = New System.Drawing.Point(408, 264)
        Me._imgVolPlus_1.Name = "_imgVolPlus_1"
        Me._imgVolPlus_1.Size = New System.Drawing.Size(19, 19)
        Me._imgVolPlus_1.TabIndex = 29
        Me._imgVolPlus_1.TabStop = False
        '
        '_imgVolPlus_0
        '
        Me._imgVolPlus_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVolPlus_0.Image = CType(resources.GetObject("_imgVolPlus_0.Image"), System.Drawing.Image)
        Me.imgVolPlus.SetIndex(Me._imgVolPlus_0, CType(0, Short))
        Me._imgVolPlus_0.Location = New System.Drawing.Point(408, 240)
        Me._imgVolPlus_0.Name = "_imgVolPlus_0"
        Me._imgVolPlus_0.Size = New System.Drawing.Size(19, 19)
        Me._imgVolPlus_0.TabIndex = 30
        Me._imgVolPlus_0.TabStop = False
        '
        '_imgStop_1
        '
        Me._imgStop_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStop_1.Image = CType(resources.GetObject("_imgStop_1.Image"), System.Drawing.Image)
        Me.imgStop.SetIndex(Me._imgStop_1, CType(1, Short))
        Me._imgStop_1.Location = New System.Drawing.Point(456, 264)
        Me._imgStop_1.Name = "_imgStop_1"
        Me._imgStop_1.Size = New System.Drawing.Size(19, 19)
        Me._imgStop_1.TabIndex = 31
        Me._imgStop_1.TabStop = False
        '
        '_imgStop_0
        '
        Me._imgStop_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStop_0.Image = CType(resources.GetObject("_imgStop_0.Image"), System.Drawing.Image)
        Me.imgStop.SetIndex(Me._imgStop_0, CType(0, Short))
        Me._imgStop_0.Location = New System.Drawing.Point(456, 240)
        Me._imgStop_0.Name = "_imgStop_0"
        Me._imgStop_0.Size = New System.Drawing.Size(19, 19)
        Me._imgStop_0.TabIndex = 32
        Me._imgStop_0.TabStop = False
        '
        '_imgRew_1
        '
        Me._imgRew_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRew_1.Image = CType(resources.GetObject("_imgRew_1.Image"), System.Drawing.Image)
        Me.imgRew.SetIndex(Me._imgRew_1, CType(1, Short))
        Me._imgRew_1.Location = New System.Drawing.Point(360, 263)
        Me._imgRew_1.Name = "_imgRew_1"
        Me._imgRew_1.Size = New System.Drawing.Size(19, 19)
        Me._imgRew_1.TabIndex = 33
        Me._imgRew_1.TabStop = False
        '
        '_imgRew_0
        '
        Me._imgRew_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRew_0.Image = CType(resources.GetObject("_imgRew_0.Image"), System.Drawing.Image)
        Me.imgRew.SetIndex(Me._imgRew_0, CType(0, Short))
        Me._imgRew_0.Location = New System.Drawing.Point(360, 240)
        Me._imgRew_0.Name = "_imgRew_0"
        Me._imgRew_0.Size = New System.Drawing.Size(19, 19)
        Me._imgRew_0.TabIndex = 34
        Me._imgRew_0.TabStop = False
        '
        '_imgErase_1
        '
        Me._imgErase_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgErase_1.Image = CType(resources.GetObject("_imgErase_1.Image"), System.Drawing.Image)
        Me.imgErase.SetIndex(Me._imgErase_1, CType(1, Short))
        Me._imgErase_1.Location = New System.Drawing.Point(336, 264)
        Me._imgErase_1.Name = "_imgErase_1"
        Me._imgErase_1.Size = New System.Drawing.Size(19, 19)
        Me._imgErase_1.TabIndex = 35
        Me._imgErase_1.TabStop = False
        '
        '_imgErase_0
        '
        Me._imgErase_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgErase_0.Image = CType(resources.GetObject("_imgErase_0.Image"), System.Drawing.Image)
        Me.imgErase.SetIndex(Me._imgErase_0, CType(0, Short))
        Me._imgErase_0.Location = New System.Drawing.Point(336, 241)
        Me._imgErase_0.Name = "_imgErase_0"
        Me._imgErase_0.Size = New System.Drawing.Size(19, 19)
        Me._imgErase_0.TabIndex = 36
        Me._imgErase_0.TabStop = False
        '
        '_imgMode_1
        '
        Me._imgMode_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMode_1.Image = CType(resources.GetObject("_imgMode_1.Image"), System.Drawing.Image)
        Me.imgMode.SetIndex(Me._imgMode_1, CType(1, Short))
        Me._imgMode_1.Location = New System.Drawing.Point(312, 264)
        Me._imgMode_1.Name = "_imgMode_1"
        Me._imgMode_1.Size = New System.Drawing.Size(19, 19)
        Me._imgMode_1.TabIndex = 37
        Me._imgMode_1.TabStop = False
        '
        '_imgMode_0
        '
        Me._imgMode_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMode_0.Image = CType(resources.GetObject("_imgMode_0.Image"), System.Drawing.Image)
        Me.imgMode.SetIndex(Me._imgMode_0, CType(0, Short))
        Me._imgMode_0.Location = New System.Drawing.Point(312, 240)
        Me._imgMode_0.Name = "_imgMode_0"
        Me._imgMode_0.Size = New System.Drawing.Size(19, 19)
        Me._imgMode_0.TabIndex = 38
        Me._imgMode_0.TabStop = False
        '
        '_imgFalse_1
        '
        Me._imgFalse_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFalse_1.Image = CType(resources.GetObject("_imgFalse_1.Image"), System.Drawing.Image)
        Me.imgFalse.SetIndex(Me._imgFalse_1, CType(1, Short))
        Me._imgFalse_1.Location = New System.Drawing.Point(408, 336)
        Me._imgFalse_1.Name = "_imgFalse_1"
        Me._imgFalse_1.Size = New System.Drawing.Size(32, 9)
        Me._imgFalse_1.TabIndex = 39
        Me._imgFalse_1.TabStop = False
        '
        '_imgFalse_2
        '
        Me._imgFalse_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFalse_2.Image = CType(resources.GetObject("_imgFalse_2.Image"), System.Drawing.Image)
        Me.imgFalse.SetIndex(Me._imgFalse_2, CType(2, Short))
        Me._imgFalse_2.Location = New System.Drawing.Point(408, 352)
        Me._imgFalse_2.Name = "_imgFalse_2"
        Me._imgFalse_2.Size = New System.Drawing.Size(32, 9)
        Me._imgFalse_2.TabIndex = 40
        Me._imgFalse_2.TabStop = False
        '
        '_imgFalse_3
        '
        Me._imgFalse_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFalse_3.Image = CType(resources.GetObject("_imgFalse_3.Image"), System.Drawing.Image)
        Me.imgFalse.SetIndex(Me._imgFalse_3, CType(3, Short))
        Me._imgFalse_3.Location = New System.Drawing.Point(408, 368)
        Me._imgFalse_3.Name = "_imgFalse_3"
        Me._imgFalse_3.Size = New System.Drawing.Size(32, 9)
        Me._imgFalse_3.TabIndex = 41
        Me._imgFalse_3.TabStop = False
        '
        '_imgFalse_0
        '
        Me._imgFalse_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFalse_0.Image = CType(resources.GetObject("_imgFalse_0.Image"), System.Drawing.Image)
        Me.imgFalse.SetIndex(Me._imgFalse_0, CType(0, Short))
        Me._imgFalse_0.Location = New System.Drawing.Point(408, 320)
        Me._imgFalse_0.Name = "_imgFalse_0"
        Me._imgFalse_0.Size = New System.Drawing.Size(32, 9)
        Me._imgFalse_0.TabIndex = 42
        Me._imgFalse_0.TabStop = False
        '
        '_imgTrue_1
        '
        Me._imgTrue_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgTrue_1.Image = CType(resources.GetObject("_imgTrue_1.Image"), System.Drawing.Image)
        Me.imgTrue.SetIndex(Me._imgTrue_1, CType(1, Short))
        Me._imgTrue_1.Location = New System.Drawing.Point(360, 336)
        Me._imgTrue_1.Name = "_imgTrue_1"
        Me._imgTrue_1.Size = New System.Drawing.Size(32, 9)
        Me._imgTrue_1.TabIndex = 43
        Me._imgTrue_1.TabStop = False
        '
        '_imgTrue_3
        '
        Me._imgTrue_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgTrue_3.Image = CType(resources.GetObject("_imgTrue_3.Image"), System.Drawing.Image)
        Me.imgTrue.SetIndex(Me._imgTrue_3, CType(3, Short))
        Me._imgTrue_3.Location = New System.Drawing.Point(360, 368)
        Me._imgTrue_3.Name = "_imgTrue_3"
        Me._imgTrue_3.Size = New System.Drawing.Size(32, 9)
        Me._imgTrue_3.TabIndex = 44
        Me._imgTrue_3.TabStop = False
        '
        '_imgTrue_2
        '
        Me._imgTrue_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgTrue_2.Image = CType(resources.GetObject("_imgTrue_2.Image"), System.Drawing.Image)
        Me.imgTrue.SetIndex(Me._imgTrue_2, CType(2, Short))
        Me._imgTrue_2.Location = New System.Drawing.Point(360, 352)
        Me._imgTrue_2.Name = "_imgTrue_2"
        Me._imgTrue_2.Size = New System.Drawing.Size(32, 9)
        Me._imgTrue_2.TabIndex = 45
        Me._imgTrue_2.TabStop = False
        '
        '_imgTrue_0
        '
        Me._imgTrue_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgTrue_0.Image = CType(resources.GetObject("_imgTrue_0.Image"), System.Drawing.Image)
        Me.imgTrue.SetIndex(Me._imgTrue_0, CType(0, Short))
        Me._imgTrue_0.Location = New System.Drawing.Point(360, 320)
        Me._imgTrue_0.Name = "_imgTrue_0"
        Me._imgTrue_0.Size = New System.Drawing.Size(32, 9)
        Me._imgTrue_0.TabIndex = 46
        Me._imgTrue_0.TabStop = False
        '
        '_imgRecBtn_11
        '
        Me._imgRecBtn_11.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecBtn.SetIndex(Me._imgRecBtn_11, CType(11, Short))
        Me._imgRecBtn_11.Location = New System.Drawing.Point(218, 283)
        Me._imgRecBtn_11.Name = "_imgRecBtn_11"
        Me._imgRecBtn_11.Size = New System.Drawing.Size(19, 19)
        Me._imgRecBtn_11.TabIndex = 47
        Me._imgRecBtn_11.TabStop = False
        '
        '_imgRecBtn_10
        '
        Me._imgRecBtn_10.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecBtn.SetIndex(Me._imgRecBtn_10, CType(10, Short))
        Me._imgRecBtn_10.Location = New System.Drawing.Point(209, 246)
        Me._imgRecBtn_10.Name = "_imgRecBtn_10"
        Me._imgRecBtn_10.Size = New System.Drawing.Size(19, 19)
        Me._imgRecBtn_10.TabIndex = 48
        Me._imgRecBtn_10.TabStop = False
        '
        '_imgRecBtn_9
        '
        Me._imgRecBtn_9.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecBtn.SetIndex(Me._imgRecBtn_9, CType(9, Short))
        Me._imgRecBtn_9.Location = New System.Drawing.Point(223, 206)
        Me._imgRecBtn_9.Name = "_imgRecBtn_9"
        Me._imgRecBtn_9.Size = New System.Drawing.Size(19, 19)
        Me._imgRecBtn_9.TabIndex = 49
        Me._imgRecBtn_9.TabStop = False
        '
        '_imgRecBtn_8
        '
        Me._imgRecBtn_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecBtn.SetIndex(Me._imgRecBtn_8, CType(8, Short))
        Me._imgRecBtn_8.Location = New System.Drawing.Point(219, 176)
        Me._imgRecBtn_8.Name = "_imgRecBtn_8"
        Me._imgRecBtn_8.Size = New System.Drawing.Size(19, 19)
        Me._imgRecBtn_8.TabIndex = 50
        Me._imgRecBtn_8.TabStop = False
        '
        '_imgRecBtn_7
        '
        Me._imgRecBtn_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecBtn.SetIndex(Me._imgRecBtn_7, CType(7, Short))
        Me._imgRecBtn_7.Location = New System.Drawing.Point(185, 301)
        Me._imgRecBtn_7.Name = "_imgRecBtn_7"
        Me._imgRecBtn_7.Size = New System.Drawing.Size(19, 19)
        Me._imgRecBtn_7.TabIndex = 51
        Me._imgRecBtn_7.TabStop = False
        '
        '_imgRecBtn_6
        '
        Me._imgRecBtn_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecBtn.SetIndex(Me._imgRecBtn_6, CType(6, Short))
        Me._imgRecBtn_6.Location = New System.Drawing.Point(185, 269)
        Me._imgRecBtn_6.Name = "_imgRecBtn_6"
        Me._imgRecBtn_6.Size = New System.Drawing.Size(19, 19)
        Me._imgRecBtn_6.TabIndex = 52
        Me._imgRecBtn_6.TabStop = False
        '
        '_imgRecBtn_5
        '
        Me._imgRecBtn_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecBtn.SetIndex(Me._imgRecBtn_5, CType(5, Short))
        Me._imgRecBtn_5.Location = New System.Drawing.Point(185, 218)
        Me._imgRecBtn_5.Name = "_imgRecBtn_5"
        Me._imgRecBtn_5.Size = New System.Drawing.Size(19, 19)
        Me._imgRecBtn_5.TabIndex = 53
        Me._imgRecBtn_5.TabStop = False
        '
        '_imgRecBtn_4
        '
        Me._imgRecBtn_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecBtn.SetIndex(Me._imgRecBtn_4, CType(4, Short))
        Me._imgRecBtn_4.Location = New System.Drawing.Point(181, 188)
        Me._imgRecBtn_4.Name = "_imgRecBtn_4"
        Me._imgRecBtn_4.Size = New System.Drawing.Size(19, 19)
        Me._imgRecBtn_4.TabIndex = 54
        Me._imgRecBtn_4.TabStop = False
        '
        '_imgRecBtn_3
        '
        Me._imgRecBtn_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecBtn.SetIndex(Me._imgRecBtn_3, CType(3, Short))
        Me._imgRecBtn_3.Location = New System.Drawing.Point(152, 283)
        Me._imgRecBtn_3.Name = "_imgRecBtn_3"
        Me._imgRecBtn_3.Size = New System.Drawing.Size(19, 19)
        Me._imgRecBtn_3.TabIndex = 55
        Me._imgRecBtn_3.TabStop = False
        '
        '_imgRecBtn_2
        '
        Me._imgRecBtn_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecBtn.SetIndex(Me._imgRecBtn_2, CType(2, Short))
        Me._imgRecBtn_2.Location = New System.Drawing.Point(161, 245)
        Me._imgRecBtn_2.Name = "_imgRecBtn_2"
        Me._imgRecBtn_2.Size = New System.Drawing.Size(19, 19)
        Me._imgRecBtn_2.TabIndex = 56
        Me._imgRecBtn_2.TabStop = False
        '
        '_imgRecBtn_1
        '
        Me._imgRecBtn_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecBtn.SetIndex(Me._imgRecBtn_1, CType(1, Short))
        Me._imgRecBtn_1.Location = New System.Drawing.Point(148, 206)
        Me._imgRecBtn_1.Name = "_imgRecBtn_1"
        Me._imgRecBtn_1.Size = New System.Drawing.Size(19, 19)
        Me._imgRecBtn_1.TabIndex = 57
        Me._imgRecBtn_1.TabStop = False
        '
        '_imgRecBtn_0
        '
        Me._imgRecBtn_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecBtn.SetIndex(Me._imgRecBtn_0, CType(0, Short))
        Me._imgRecBtn_0.Location = New System.Drawing.Point(144, 176)
        Me._imgRecBtn_0.Name = "_imgRecBtn_0"
        Me._imgRecBtn_0.Size = New System.Drawing.Size(19, 19)
        Me._imgRecBtn_0.TabIndex = 58
        Me._imgRecBtn_0.TabStop = False
        '
        '_imgBM_10
        '
        Me._imgBM_10.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBM.SetIndex(Me._imgBM_10, CType(10, Short))
        Me._imgBM_10.Location = New System.Drawing.Point(86, 58)
        Me._imgBM_10.Name = "_imgBM_10"
        Me._imgBM_10.Size = New System.Drawing.Size(33, 9)
        Me._imgBM_10.TabIndex = 59
        Me._imgBM_10.TabStop = False
        '
        '_imgBMPict_2
        '
        Me._imgBMPict_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBMPict_2.Image = CType(resources.GetObject("_imgBMPict_2.Image"), System.Drawing.Image)
        Me.imgBMPict.SetIndex(Me._imgBMPict_2, CType(2, Short))
        Me._imgBMPict_2.Location = New System.Drawing.Point(312, 352)
        Me._imgBMPict_2.Name = "_imgBMPict_2"
        Me._imgBMPict_2.Size = New System.Drawing.Size(32, 9)
        Me._imgBMPict_2.TabIndex = 60
        Me._imgBMPict_2.TabStop = False
        '
        '_imgBMPict_3
        '
        Me._imgBMPict_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBMPict_3.Image = CType(resources.GetObject("_imgBMPict_3.Image"), System.Drawing.Image)
        Me.imgBMPict.SetIndex(Me._imgBMPict_3, CType(3, Short))
        Me._imgBMPict_3.Location = New System.Drawing.Point(312, 368)
        Me._imgBMPict_3.Name = "_imgBMPict_3"
        Me._imgBMPict_3.Size = New System.Drawing.Size(32, 9)
        Me._imgBMPict_3.TabIndex = 61
        Me._imgBMPict_3.TabStop = False
        '
        '_imgBMPict_1
        '
        Me._imgBMPict_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBMPict_1.Image = CType(resources.GetObject("_imgBMPict_1.Image"), System.Drawing.Image)
        Me.imgBMPict.SetIndex(Me._imgBMPict_1, CType(1, Short))
        Me._imgBMPict_1.Location = New System.Drawing.Point(312, 336)
        Me._imgBMPict_1.Name = "_imgBMPict_1"
        Me._imgBMPict_1.Size = New System.Drawing.Size(32, 9)
        Me._imgBMPict_1.TabIndex = 62
        Me._imgBMPict_1.TabStop = False
        '
        '_imgBMPict_0
        '
        Me._imgBMPict_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBMPict_0.Image = CType(resources.GetObject("_imgBMPict_0.Image"), System.Drawing.Image)
        Me.imgBMPict.SetIndex(Me._imgBMPict_0, CType(0, Short))
        Me._imgBMPict_0.Location = New System.Drawing.Point(312, 320)
        Me._imgBMPict_0.Name = "_imgBMPict_0"
        Me._imgBMPict_0.Size = New System.Drawing.Size(32, 9)
        Me._imgBMPict_0.TabIndex = 63
        Me._imgBMPict_0.TabStop = False
        '
        '_imgBM_9
        '
        Me._imgBM_9.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBM.SetIndex(Me._imgBM_9, CType(9, Short))
        Me._imgBM_9.Location = New System.Drawing.Point(75, 309)
        Me._imgBM_9.Name = "_imgBM_9"
        Me._imgBM_9.Size = New System.Drawing.Size(33, 9)
        Me._imgBM_9.TabIndex = 64
        Me._imgBM_9.TabStop = False
        '
        '_imgBM_8
        '
        Me._imgBM_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBM.SetIndex(Me._imgBM_8, CType(8, Short))
        Me._imgBM_8.Location = New System.Drawing.Point(86, 281)
        Me._imgBM_8.Name = "_imgBM_8"
        Me._imgBM_8.Size = New System.Drawing.Size(33, 9)
        Me._imgBM_8.TabIndex = 65
        Me._imgBM_8.TabStop = False
        '
        '_imgBM_7
        '
        Me._imgBM_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBM.SetIndex(Me._imgBM_7, CType(7, Short))
        Me._imgBM_7.Location = New System.Drawing.Point(74, 254)
        Me._imgBM_7.Name = "_imgBM_7"
        Me._imgBM_7.Size = New System.Drawing.Size(33, 9)
        Me._imgBM_7.TabIndex = 66
        Me._imgBM_7.TabStop = False
        '
        '_imgBM_6
        '
        Me._imgBM_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBM.SetIndex(Me._imgBM_6, CType(6, Short))
        Me._imgBM_6.Location = New System.Drawing.Point(86, 226)
        Me._imgBM_6.Name = "_imgBM_6"
        Me._imgBM_6.Size = New System.Drawing.Size(33, 9)
        Me._imgBM_6.TabIndex = 67
        Me._imgBM_6.TabStop = False
        '
        '_imgBM_5
        '
        Me._imgBM_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBM.SetIndex(Me._imgBM_5, CType(5, Short))
        Me._imgBM_5.Location = New System.Drawing.Point(74, 198)
        Me._imgBM_5.Name = "_imgBM_5"
        Me._imgBM_5.Size = New System.Drawing.Size(33, 9)
        Me._imgBM_5.TabIndex = 68
        Me._imgBM_5.TabStop = False
        '
        '_imgBM_4
        '
        Me._imgBM_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBM.SetIndex(Me._imgBM_4, CType(4, Short))
        Me._imgBM_4.Location = New System.Drawing.Point(86, 170)
        Me._imgBM_4.Name = "_imgBM_4"
        Me._imgBM_4.Size = New System.Drawing.Size(33, 9)
        Me._imgBM_4.TabIndex = 69
        Me._imgBM_4.TabStop = False
        '
        '_imgBM_3
        '
        Me._imgBM_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBM.SetIndex(Me._imgBM_3, CType(3, Short))
        Me._imgBM_3.Location = New System.Drawing.Point(74, 142)
        Me._imgBM_3.Name = "_imgBM_3"
        Me._imgBM_3.Size = New System.Drawing.Size(33, 9)
        Me._imgBM_3.TabIndex = 70
        Me._imgBM_3.TabStop = False
        '
        '_imgBM_2
        '
        Me._imgBM_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBM.SetIndex(Me._imgBM_2, CType(2, Short))
        Me._imgBM_2.Location = New System.Drawing.Point(86, 114)
        Me._imgBM_2.Name = "_imgBM_2"
        Me._imgBM_2.Size = New System.Drawing.Size(33, 9)
        Me._imgBM_2.TabIndex = 71
        Me._imgBM_2.TabStop = False
        '
        '_imgBM_1
        '
        Me._imgBM_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBM.SetIndex(Me._imgBM_1, CType(1, Short))
        Me._imgBM_1.Location = New System.Drawing.Point(74, 86)
        Me._imgBM_1.Name = "_imgBM_1"
        Me._imgBM_1.Size = New System.Drawing.Size(33, 9)
        Me._imgBM_1.TabIndex = 72
        Me._imgBM_1.TabStop = False
        '
        '_imgBM_0
        '
        Me._imgBM_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBM.SetIndex(Me._imgBM_0, CType(0, Short))
        Me._imgBM_0.Location = New System.Drawing.Point(114, 309)
        Me._imgBM_0.Name = "_imgBM_0"
        Me._imgBM_0.Size = New System.Drawing.Size(33, 9)
        Me._imgBM_0.TabIndex = 73
        Me._imgBM_0.TabStop = False
        '
        'imgUAP
        '
        Me.imgUAP.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgUAP.Image = CType(resources.GetObject("imgUAP.Image"), System.Drawing.Image)
        Me.imgUAP.Location = New System.Drawing.Point(0, 0)
        Me.imgUAP.Name = "imgUAP"
        Me.imgUAP.Size = New System.Drawing.Size(300, 490)
        Me.imgUAP.TabIndex = 74
        Me.imgUAP.TabStop = False
        '
        '_imgNr_11
        '
        Me._imgNr_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_11.Image = CType(resources.GetObject("_imgNr_11.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_11, CType(11, Short))
        Me._imgNr_11.Location = New System.Drawing.Point(176, 512)
        Me._imgNr_11.Name = "_imgNr_11"
        Me._imgNr_11.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_11.TabIndex = 75
        Me._imgNr_11.TabStop = False
        Me._imgNr_11.Visible = False
        '
        '_imgRecStatus_5
        '
        Me._imgRecStatus_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecStatus_5.Image = CType(resources.GetObject("_imgRecStatus_5.Image"), System.Drawing.Image)
        Me.imgRecStatus.SetIndex(Me._imgRecStatus_5, CType(5, Short))
        Me._imgRecStatus_5.Location = New System.Drawing.Point(184, 80)
        Me._imgRecStatus_5.Name = "_imgRecStatus_5"
        Me._imgRecStatus_5.Size = New System.Drawing.Size(14, 13)
        Me._imgRecStatus_5.TabIndex = 76
        Me._imgRecStatus_5.TabStop = False
        Me._imgRecStatus_5.Visible = False
        '
        '_imgRecStatus_3
        '
        Me._imgRecStatus_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecStatus_3.Image = CType(resources.GetObject("_imgRecStatus_3.Image"), System.Drawing.Image)
        Me.imgRecStatus.SetIndex(Me._imgRecStatus_3, CType(3, Short))
        Me._imgRecStatus_3.Location = New System.Drawing.Point(203, 84)
        Me._imgRecStatus_3.Name = "_imgRecStatus_3"
        Me._imgRecStatus_3.Size = New System.Drawing.Size(14, 14)
        Me._imgRecStatus_3.TabIndex = 77
        Me._imgRecStatus_3.TabStop = False
        Me._imgRecStatus_3.Visible = False
        '
        '_imgRecStatus_2
        '
        Me._imgRecStatus_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecStatus_2.Image = CType(resources.GetObject("_imgRecStatus_2.Image"), System.Drawing.Image)
        Me.imgRecStatus.SetIndex(Me._imgRecStatus_2, CType(2, Short))
        Me._imgRecStatus_2.Location = New System.Drawing.Point(184, 94)
        Me._imgRecStatus_2.Name = "_imgRecStatus_2"
        Me._imgRecStatus_2.Size = New System.Drawing.Size(14, 14)
        Me._imgRecStatus_2.TabIndex = 78
        Me._imgRecStatus_2.TabStop = False
        Me._imgRecStatus_2.Visible = False
        '
        '_imgRecStatus_1
        '
        Me._imgRecStatus_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecStatus_1.Image = CType(resources.GetObject("_imgRecStatus_1.Image"), System.Drawing.Image)
        Me.imgRecStatus.SetIndex(Me._imgRecStatus_1, CType(1, Short))
        Me._imgRecStatus_1.Location = New System.Drawing.Point(166, 84)
        Me._imgRecStatus_1.Name = "_imgRecStatus_1"
        Me._imgRecStatus_1.Size = New System.Drawing.Size(14, 14)
        Me._imgRecStatus_1.TabIndex = 79
        Me._imgRecStatus_1.TabStop = False
        Me._imgRecStatus_1.Visible = False
        '
        '_imgRecStatus_4
        '
        Me._imgRecStatus_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecStatus_4.Image = CType(resources.GetObject("_imgRecStatus_4.Image"), System.Drawing.Image)
        Me.imgRecStatus.SetIndex(Me._imgRecStatus_4, CType(4, Short))
        Me._imgRecStatus_4.Location = New System.Drawing.Point(196, 70)
        Me._imgRecStatus_4.Name = "_imgRecStatus_4"
        Me._imgRecStatus_4.Size = New System.Drawing.Size(13, 8)
        Me._imgRecStatus_4.TabIndex = 80
        Me._imgRecStatus_4.TabStop = False
        Me._imgRecStatus_4.Visible = False
        '
        '_imgRecStatus_0
        '
        Me._imgRecStatus_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecStatus_0.Image = CType(resources.GetObject("_imgRecStatus_0.Image"), System.Drawing.Image)
        Me.imgRecStatus.SetIndex(Me._imgRecStatus_0, CType(0, Short))
        Me._imgRecStatus_0.Location = New System.Drawing.Point(172, 70)
        Me._imgRecStatus_0.Name = "_imgRecStatus_0"
        Me._imgRecStatus_0.Size = New System.Drawing.Size(13, 8)
        Me._imgRecStatus_0.TabIndex = 81
        Me._imgRecStatus_0.TabStop = False
        Me._imgRecStatus_0.Visible = False
        '
        '_imgVolRight_0
        '
        Me._imgVolRight_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgVolRight.SetIndex(Me._imgVolRight_0, CType(0, Short))
        Me._imgVolRight_0.Location = New System.Drawing.Point(424, 168)
        Me._imgVolRight_0.Name = "_imgVolRight_0"
        Me._imgVolRight_0.Size = New System.Drawing.Size(38, 14)
        Me._imgVolRight_0.TabIndex = 82
        Me._imgVolRight_0.TabStop = False
        '
        '_imgVolLeft_0
        '
        Me._imgVolLeft_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgVolLeft.SetIndex(Me._imgVolLeft_0, CType(0, Short))
        Me._imgVolLeft_0.Location = New System.Drawing.Point(376, 168)
        Me._imgVolLeft_0.Name = "_imgVolLeft_0"
        Me._imgVolLeft_0.Size = New System.Drawing.Size(41, 13)
        Me._imgVolLeft_0.TabIndex = 83
        Me._imgVolLeft_0.TabStop = False
        '
        '_imgVol_10
        '
        Me._imgVol_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVol_10.Image = CType(resources.GetObject("_imgVol_10.Image"), System.Drawing.Image)
        Me.imgVol.SetIndex(Me._imgVol_10, CType(10, Short))
        Me._imgVol_10.Location = New System.Drawing.Point(333, 96)
        Me._imgVol_10.Name = "_imgVol_10"
        Me._imgVol_10.Size = New System.Drawing.Size(19, 2)
        Me._imgVol_10.TabIndex = 84
        Me._imgVol_10.TabStop = False
        '
        '_imgVol_9
        '
        Me._imgVol_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVol_9.Image = CType(resources.GetObject("_imgVol_9.Image"), System.Drawing.Image)
        Me.imgVol.SetIndex(Me._imgVol_9, CType(9, Short))
        Me._imgVol_9.Location = New System.Drawing.Point(333, 104)
        Me._imgVol_9.Name = "_imgVol_9"
        Me._imgVol_9.Size = New System.Drawing.Size(15, 2)
        Me._imgVol_9.TabIndex = 85
        Me._imgVol_9.TabStop = False
        '
        '_imgVol_8
        '
        Me._imgVol_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVol_8.Image = CType(resources.GetObject("_imgVol_8.Image"), System.Drawing.Image)
        Me.imgVol.SetIndex(Me._imgVol_8, CType(8, Short))
        Me._imgVol_8.Location = New System.Drawing.Point(333, 112)
        Me._imgVol_8.Name = "_imgVol_8"
        Me._imgVol_8.Size = New System.Drawing.Size(13, 2)
        Me._imgVol_8.TabIndex = 86
        Me._imgVol_8.TabStop = False
        '
        '_imgVol_7
        '
        Me._imgVol_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVol_7.Image = CType(resources.GetObject("_imgVol_7.Image"), System.Drawing.Image)
        Me.imgVol.SetIndex(Me._imgVol_7, CType(7, Short))
        Me._imgVol_7.Location = New System.Drawing.Point(334, 120)
        Me._imgVol_7.Name = "_imgVol_7"
        Me._imgVol_7.Size = New System.Drawing.Size(11, 2)
        Me._imgVol_7.TabIndex = 87
        Me._imgVol_7.TabStop = False
        '
        '_imgVol_6
        '
        Me._imgVol_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVol_6.Image = CType(resources.GetObject("_imgVol_6.Image"), System.Drawing.Image)
        Me.imgVol.SetIndex(Me._imgVol_6, CType(6, Short))
        Me._imgVol_6.Location = New System.Drawing.Point(334, 128)
        Me._imgVol_6.Name = "_imgVol_6"
        Me._imgVol_6.Size = New System.Drawing.Size(9, 2)
        Me._imgVol_6.TabIndex = 88
        Me._imgVol_6.TabStop = False
        '
        '_imgVol_5
        '
        Me._imgVol_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVol_5.Image = CType(resources.GetObject("_imgVol_5.Image"), System.Drawing.Image)
        Me.imgVol.SetIndex(Me._imgVol_5, CType(5, Short))
        Me._imgVol_5.Location = New System.Drawing.Point(334, 136)
        Me._imgVol_5.Name = "_imgVol_5"
        Me._imgVol_5.Size = New System.Drawing.Size(8, 2)
        Me._imgVol_5.TabIndex = 89
        Me._imgVol_5.TabStop = False
        '
        '_imgVol_4
        '
        Me._imgVol_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVol_4.Image = CType(resources.GetObject("_imgVol_4.Image"), System.Drawing.Image)
        Me.imgVol.SetIndex(Me._imgVol_4, CType(4, Short))
        Me._imgVol_4.Location = New System.Drawing.Point(334, 144)
        Me._imgVol_4.Name = "_imgVol_4"
        Me._imgVol_4.Size = New System.Drawing.Size(7, 2)
        Me._imgVol_4.TabIndex = 90
        Me._imgVol_4.TabStop = False
        '
        '_imgVol_3
        '
        Me._imgVol_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVol_3.Image = CType(resources.GetObject("_imgVol_3.Image"), System.Drawing.Image)
        Me.imgVol.SetIndex(Me._imgVol_3, CType(3, Short))
        Me._imgVol_3.Location = New System.Drawing.Point(334, 152)
        Me._imgVol_3.Name = "_imgVol_3"
        Me._imgVol_3.Size = New System.Drawing.Size(6, 2)
        Me._imgVol_3.TabIndex = 91
        Me._imgVol_3.TabStop = False
        '
        '_imgVol_2
        '
        Me._imgVol_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVol_2.Image = CType(resources.GetObject("_imgVol_2.Image"), System.Drawing.Image)
        Me.imgVol.SetIndex(Me._imgVol_2, CType(2, Short))
        Me._imgVol_2.Location = New System.Drawing.Point(334, 160)
        Me._imgVol_2.Name = "_imgVol_2"
        Me._imgVol_2.Size = New System.Drawing.Size(5, 2)
        Me._imgVol_2.TabIndex = 92
        Me._imgVol_2.TabStop = False
        '
        '_imgVol_1
        '
        Me._imgVol_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVol_1.Image = CType(resources.GetObject("_imgVol_1.Image"), System.Drawing.Image)
        Me.imgVol.SetIndex(Me._imgVol_1, CType(1, Short))
        Me._imgVol_1.Location = New System.Drawing.Point(334, 168)
        Me._imgVol_1.Name = "_imgVol_1"
        Me._imgVol_1.Size = New System.Drawing.Size(4, 2)
        Me._imgVol_1.TabIndex = 93
        Me._imgVol_1.TabStop = False
        '
        '_imgVol_0
        '
        Me._imgVol_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgVol_0.Image = CType(resources.GetObject("_imgVol_0.Image"), System.Drawing.Image)
        Me.imgVol.SetIndex(Me._imgVol_0, CType(0, Short))
        Me._imgVol_0.Location = New System.Drawing.Point(334, 176)
        Me._imgVol_0.Name = "_imgVol_0"
        Me._imgVol_0.Size = New System.Drawing.Size(3, 2)
        Me._imgVol_0.TabIndex = 94
        Me._imgVol_0.TabStop = False
        '
        '_imgLCD_8
        '
        Me._imgLCD_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLCD_8.Image = CType(resources.GetObject("_imgLCD_8.Image"), System.Drawing.Image)
        Me.imgLCD.SetIndex(Me._imgLCD_8, CType(8, Short))
        Me._imgLCD_8.Location = New System.Drawing.Point(232, 65)
        Me._imgLCD_8.Name = "_imgLCD_8"
        Me._imgLCD_8.Size = New System.Drawing.Size(10, 13)
        Me._imgLCD_8.TabIndex = 95
        Me._imgLCD_8.TabStop = False
        Me._imgLCD_8.Visible = False
        '
        '_imgLCD_7
        '
        Me._imgLCD_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLCD_7.Image = CType(resources.GetObject("_imgLCD_7.Image"), System.Drawing.Image)
        Me.imgLCD.SetIndex(Me._imgLCD_7, CType(7, Short))
        Me._imgLCD_7.Location = New System.Drawing.Point(233, 79)
        Me._imgLCD_7.Name = "_imgLCD_7"
        Me._imgLCD_7.Size = New System.Drawing.Size(8, 13)
        Me._imgLCD_7.TabIndex = 96
        Me._imgLCD_7.TabStop = False
        Me._imgLCD_7.Visible = False
        '
        '_imgLCD_6
        '
        Me._imgLCD_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLCD_6.Image = CType(resources.GetObject("_imgLCD_6.Image"), System.Drawing.Image)
        Me.imgLCD.SetIndex(Me._imgLCD_6, CType(6, Short))
        Me._imgLCD_6.Location = New System.Drawing.Point(231, 93)
        Me._imgLCD_6.Name = "_imgLCD_6"
        Me._imgLCD_6.Size = New System.Drawing.Size(11, 13)
        Me._imgLCD_6.TabIndex = 97
        Me._imgLCD_6.TabStop = False
        Me._imgLCD_6.Visible = False
        '
        '_imgLCD_5
        '
        Me._imgLCD_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLCD_5.Image = CType(resources.GetObject("_imgLCD_5.Image"), System.Drawing.Image)
        Me.imgLCD.SetIndex(Me._imgLCD_5, CType(5, Short))
        Me._imgLCD_5.Location = New System.Drawing.Point(237, 106)
        Me._imgLCD_5.Name = "_imgLCD_5"
        Me._imgLCD_5.Size = New System.Drawing.Size(6, 10)
        Me._imgLCD_5.TabIndex = 98
        Me._imgLCD_5.TabStop = False
        Me._imgLCD_5.Visible = False
        '
        '_imgLCD_4
        '
        Me._imgLCD_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLCD_4.Image = CType(resources.GetObject("_imgLCD_4.Image"), System.Drawing.Image)
        Me.imgLCD.SetIndex(Me._imgLCD_4, CType(4, Short))
        Me._imgLCD_4.Location = New System.Drawing.Point(192, 137)
        Me._imgLCD_4.Name = "_imgLCD_4"
        Me._imgLCD_4.Size = New System.Drawing.Size(51, 8)
        Me._imgLCD_4.TabIndex = 99
        Me._imgLCD_4.TabStop = False
        Me._imgLCD_4.Visible = False
        '
        '_imgLCD_3
        '
        Me._imgLCD_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLCD_3.Image = CType(resources.GetObject("_imgLCD_3.Image"), System.Drawing.Image)
        Me.imgLCD.SetIndex(Me._imgLCD_3, CType(3, Short))
        Me._imgLCD_3.Location = New System.Drawing.Point(139, 137)
        Me._imgLCD_3.Name = "_imgLCD_3"
        Me._imgLCD_3.Size = New System.Drawing.Size(51, 8)
        Me._imgLCD_3.TabIndex = 100
        Me._imgLCD_3.TabStop = False
        Me._imgLCD_3.Visible = False
        '
        '_imgLCD_2
        '
        Me._imgLCD_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLCD_2.Image = CType(resources.GetObject("_imgLCD_2.Image"), System.Drawing.Image)
        Me.imgLCD.SetIndex(Me._imgLCD_2, CType(2, Short))
        Me._imgLCD_2.Location = New System.Drawing.Point(141, 100)
        Me._imgLCD_2.Name = "_imgLCD_2"
        Me._imgLCD_2.Size = New System.Drawing.Size(8, 14)
        Me._imgLCD_2.TabIndex = 101
        Me._imgLCD_2.TabStop = False
        Me._imgLCD_2.Visible = False
        '
        '_imgLCD_1
        '
        Me._imgLCD_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLCD_1.Image = CType(resources.GetObject("_imgLCD_1.Image"), System.Drawing.Image)
        Me.imgLCD.SetIndex(Me._imgLCD_1, CType(1, Short))
        Me._imgLCD_1.Location = New System.Drawing.Point(139, 81)
        Me._imgLCD_1.Name = "_imgLCD_1"
        Me._imgLCD_1.Size = New System.Drawing.Size(11, 17)
        Me._imgLCD_1.TabIndex = 102
        Me._imgLCD_1.TabStop = False
        Me._imgLCD_1.Visible = False
        '
        '_imgLCD_0
        '
        Me._imgLCD_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLCD_0.Image = CType(resources.GetObject("_imgLCD_0.Image"), System.Drawing.Image)
        Me.imgLCD.SetIndex(Me._imgLCD_0, CType(0, Short))
        Me._imgLCD_0.Location = New System.Drawing.Point(140, 66)
        Me._imgLCD_0.Name = "_imgLCD_0"
        Me._imgLCD_0.Size = New System.Drawing.Size(10, 12)
        Me._imgLCD_0.TabIndex = 103
        Me._imgLCD_0.TabStop = False
        Me._imgLCD_0.Visible = False
        '
        '_imgSevenSegments_0
        '
        Me._imgSevenSegments_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgSevenSegments.SetIndex(Me._imgSevenSegments_0, CType(0, Short))
        Me._imgSevenSegments_0.Location = New System.Drawing.Point(360, 512)
        Me._imgSevenSegments_0.Name = "_imgSevenSegments_0"
        Me._imgSevenSegments_0.Size = New System.Drawing.Size(17, 17)
        Me._imgSevenSegments_0.TabIndex = 104
        Me._imgSevenSegments_0.TabStop = False
        '
        '_imgNr_10
        '
        Me._imgNr_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_10.Image = CType(resources.GetObject("_imgNr_10.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_10, CType(10, Short))
        Me._imgNr_10.Location = New System.Drawing.Point(168, 512)
        Me._imgNr_10.Name = "_imgNr_10"
        Me._imgNr_10.Size = New System.Drawing.Size(6, 16)
        Me._imgNr_10.TabIndex = 105
        Me._imgNr_10.TabStop = False
        Me._imgNr_10.Visible = False
        '
        '_imgNr_9
        '
        Me._imgNr_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_9.Image = CType(resources.GetObject("_imgNr_9.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_9, CType(9, Short))
        Me._imgNr_9.Location = New System.Drawing.Point(152, 512)
        Me._imgNr_9.Name = "_imgNr_9"
        Me._imgNr_9.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_9.TabIndex = 106
        Me._imgNr_9.TabStop = False
        Me._imgNr_9.Visible = False
        '
        '_imgNr_8
        '
        Me._imgNr_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_8.Image = CType(resources.GetObject("_imgNr_8.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_8, CType(8, Short))
        Me._imgNr_8.Location = New System.Drawing.Point(136, 512)
        Me._imgNr_8.Name = "_imgNr_8"
        Me._imgNr_8.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_8.TabIndex = 107
        Me._imgNr_8.TabStop = False
        Me._imgNr_8.Visible = False
        '
        '_imgNr_7
        '
        Me._imgNr_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_7.Image = CType(resources.GetObject("_imgNr_7.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_7, CType(7, Short))
        Me._imgNr_7.Location = New System.Drawing.Point(120, 512)
        Me._imgNr_7.Name = "_imgNr_7"
        Me._imgNr_7.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_7.TabIndex = 108
        Me._imgNr_7.TabStop = False
        Me._imgNr_7.Visible = False
        '
        '_imgNr_6
        '
        Me._imgNr_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_6.Image = CType(resources.GetObject("_imgNr_6.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_6, CType(6, Short))
        Me._imgNr_6.Location = New System.Drawing.Point(104, 512)
        Me._imgNr_6.Name = "_imgNr_6"
        Me._imgNr_6.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_6.TabIndex = 109
        Me._imgNr_6.TabStop = False
        Me._imgNr_6.Visible = False
        '
        '_imgNr_5
        '
        Me._imgNr_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_5.Image = CType(resources.GetObject("_imgNr_5.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_5, CType(5, Short))
        Me._imgNr_5.Location = New System.Drawing.Point(88, 512)
        Me._imgNr_5.Name = "_imgNr_5"
        Me._imgNr_5.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_5.TabIndex = 110
        Me._imgNr_5.TabStop = False
        Me._imgNr_5.Visible = False
        '
        '_imgNr_4
        '
        Me._imgNr_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_4.Image = CType(resources.GetObject("_imgNr_4.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_4, CType(4, Short))
        Me._imgNr_4.Location = New System.Drawing.Point(72, 512)
        Me._imgNr_4.Name = "_imgNr_4"
        Me._imgNr_4.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_4.TabIndex = 111
        Me._imgNr_4.TabStop = False
        Me._imgNr_4.Visible = False
        '
        '_imgNr_3
        '
        Me._imgNr_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_3.Image = CType(resources.GetObject("_imgNr_3.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_3, CType(3, Short))
        Me._imgNr_3.Location = New System.Drawing.Point(56, 512)
        Me._imgNr_3.Name = "_imgNr_3"
        Me._imgNr_3.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_3.TabIndex = 112
        Me._imgNr_3.TabStop = False
        Me._imgNr_3.Visible = False
        '
        '_imgNr_2
        '
        Me._imgNr_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_2.Image = CType(resources.GetObject("_imgNr_2.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_2, CType(2, Short))
        Me._imgNr_2.Location = New System.Drawing.Point(40, 512)
        Me._imgNr_2.Name = "_imgNr_2"
        Me._imgNr_2.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_2.TabIndex = 113
        Me._imgNr_2.TabStop = False
        Me._imgNr_2.Visible = False
        '
        '_imgNr_1
        '
        Me._imgNr_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_1.Image = CType(resources.GetObject("_imgNr_1.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_1, CType(1, Short))
        Me._imgNr_1.Location = New System.Drawing.Point(24, 512)
        Me._imgNr_1.Name = "_imgNr_1"
        Me._imgNr_1.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_1.TabIndex = 114
        Me._imgNr_1.TabStop = False
        Me._imgNr_1.Visible = False
        '
        '_imgNr_0
        '
        Me._imgNr_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNr_0.Image = CType(resources.GetObject("_imgNr_0.Image"), System.Drawing.Image)
        Me.imgNr.SetIndex(Me._imgNr_0, CType(0, Short))
        Me._imgNr_0.Location = New System.Drawing.Point(8, 512)
        Me._imgNr_0.Name = "_imgNr_0"
        Me._imgNr_0.Size = New System.Drawing.Size(11, 16)
        Me._imgNr_0.TabIndex = 115
        Me._imgNr_0.TabStop = False
        Me._imgNr_0.Visible = False
        CType(Me.ucBtnClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnIntercom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnStartAutomon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnGrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPlay_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPlay_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFF_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFF_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVolminusStud_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVolminusStud_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVolplusStud_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVolplusStud_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecap_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecap_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRec_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRec_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVolMinus_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVolMinus_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVolPlus_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVolPlus_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStop_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStop_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRew_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRew_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgErase_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgErase_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMode_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMode_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFalse_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFalse_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFalse_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFalse_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgTrue_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgTrue_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgTrue_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgTrue_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecBtn_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecBtn_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecBtn_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecBtn_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecBtn_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecBtn_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecBtn_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecBtn_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecBtn_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecBtn_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecBtn_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecBtn_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBM_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBMPict_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBMPict_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBMPict_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBMPict_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBM_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBM_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBM_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBM_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBM_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBM_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBM_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBM_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBM_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBM_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUAP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecStatus_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecStatus_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecStatus_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecStatus_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecStatus_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRecStatus_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVolRight_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVolLeft_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVol_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVol_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVol_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVol_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVol_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVol_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVol_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVol_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVol_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVol_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgVol_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLCD_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLCD_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLCD_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLCD_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLCD_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLCD_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLCD_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLCD_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLCD_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSevenSegments_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgNr_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBMPict, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgErase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFalse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLCD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRecBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRecStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRecap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSevenSegments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTrue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgVolLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgVolMinus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgVolPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgVolRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgVolminusStud, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgVolplusStud, System.ComponentModel.ISupportInitialize).EndInit()
        '
        'frmStudRecControls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(922, 835)
        Me.ControlBox = False
        Me.Controls.Add(Me.ucBtnClose)
        Me.Controls.Add(Me.ucBtnIntercom)
        Me.Controls.Add(Me.ucBtnStartAutomon)
        Me.Controls.Add(Me.txtInterval)
        Me.Controls.Add(Me.ucBtnGrade)
        Me.Controls.Add(Me._imgNr_19)
        Me.Controls.Add(Me._imgNr_18)
        Me.Controls.Add(Me._imgNr_17)
        Me.Controls.Add(Me._imgNr_16)
        Me.Controls.Add(Me._imgNr_15)
        Me.Controls.Add(Me._imgNr_14)
        Me.Controls.Add(Me._imgNr_13)
        Me.Controls.Add(Me._imgNr_12)
        Me.Controls.Add(Me.lblSec)
        Me.Controls.Add(Me.lblStepPeriod)
        Me.Controls.Add(Me._imgPlay_1)
        Me.Controls.Add(Me._imgPlay_0)
        Me.Controls.Add(Me._imgFF_1)
        Me.Controls.Add(Me._imgFF_0)
        Me.Controls.Add(Me._imgVolminusStud_1)
        Me.Controls.Add(Me._imgVolminusStud_0)
        Me.Controls.Add(Me._imgVolplusStud_1)
        Me.Controls.Add(Me._imgVolplusStud_0)
        Me.Controls.Add(Me._imgRecap_1)
        Me.Controls.Add(Me._imgRecap_0)
        Me.Controls.Add(Me._imgRec_1)
        Me.Controls.Add(Me._imgRec_0)
        Me.Controls.Add(Me._imgVolMinus_1)
        Me.Controls.Add(Me._imgVolMinus_0)
        Me.Controls.Add(Me._imgVolPlus_1)
        Me.Controls.Add(Me._imgVolPlus_0)
        Me.Controls.Add(Me._imgStop_1)
        Me.Controls.Add(Me._imgStop_0)
        Me.Controls.Add(Me._imgRew_1)
        Me.Controls.Add(Me._imgRew_0)
        Me.Controls.Add(Me._imgErase_1)
        Me.Controls.Add(Me._imgErase_0)
        Me.Controls.Add(Me._imgMode_1)
        Me.Controls.Add(Me._imgMode_0)
        Me.Controls.Add(Me._imgFalse_1)
        Me.Controls.Add(Me._imgFalse_2)
        Me.Controls.Add(Me._imgFalse_3)
        Me.Controls.Add(Me._imgFalse_0)
        Me.Controls.Add(Me._imgTrue_1)
        Me.Controls.Add(Me._imgTrue_3)
        Me.Controls.Add(Me._imgTrue_2)
        Me.Controls.Add(Me._imgTrue_0)
        Me.Controls.Add(Me._imgRecBtn_11)
        Me.Controls.Add(Me._imgRecBtn_10)
        Me.Controls.Add(Me._imgRecBtn_9)
        Me.Controls.Add(Me._imgRecBtn_8)
        Me.Controls.Add(Me._imgRecBtn_7)
        Me.Controls.Add(Me._imgRecBtn_6)
        Me.Controls.Add(Me._imgRecBtn_5)
        Me.Controls.Add(Me._imgRecBtn_4)
        Me.Controls.Add(Me._imgRecBtn_3)
        Me.Controls.Add(Me._imgRecBtn_2)
        Me.Controls.Add(Me._imgRecBtn_1)
        Me.Controls.Add(Me._imgRecBtn_0)
        Me.Controls.Add(Me._imgBM_10)
        Me.Controls.Add(Me._imgBMPict_2)
        Me.Controls.Add(Me._imgBMPict_3)
        Me.Controls.Add(Me._imgBMPict_1)
        Me.Controls.Add(Me._imgBMPict_0)
        Me.Controls.Add(Me._imgBM_9)
        Me.Controls.Add(Me._imgBM_8)
        Me.Controls.Add(Me._imgBM_7)
        Me.Controls.Add(Me._imgBM_6)
        Me.Controls.Add(Me._imgBM_5)
        Me.Controls.Add(Me._imgBM_4)
        Me.Controls.Add(Me._imgBM_3)
        Me.Controls.Add(Me._imgBM_2)
        Me.Controls.Add(Me._imgBM_1)
        Me.Controls.Add(Me._imgBM_0)
        Me.Controls.Add(Me.imgUAP)
        Me.Controls.Add(Me._imgNr_11)
        Me.Controls.Add(Me._imgRecStatus_5)
        Me.Controls.Add(Me._imgRecStatus_3)
        Me.Controls.Add(Me._imgRecStatus_2)
        Me.Controls.Add(Me._imgRecStatus_1)
        Me.Controls.Add(Me._imgRecStatus_4)
        Me.Controls.Add(Me._imgRecStatus_0)
        Me.Controls.Add(Me._imgVolRight_0)
        Me.Controls.Add(Me._imgVolLeft_0)
        Me.Controls.Add(Me._imgVol_10)
        Me.Controls.Add(Me._imgVol_9)
        Me.Controls.Add(Me._imgVol_8)
        Me.Controls.Add(Me._imgVol_7)
        Me.Controls.Add(Me._imgVol_6)
        Me.Controls.Add(Me._imgVol_5)
        Me.Controls.Add(Me._imgVol_4)
        Me.Controls.Add(Me._imgVol_3)
        Me.Controls.Add(Me._imgVol_2)
        Me.Controls.Add(Me._imgVol_1)
        Me.Controls.Add(Me._imgVol_0)
        Me.Controls.Add(Me._imgLCD_8)
        Me.Controls.Add(Me._imgLCD_7)
        Me.Controls.Add(Me._imgLCD_6)
        Me.Controls.Add(Me._imgLCD_5)
        Me.Controls.Add(Me._imgLCD_4)
        Me.Controls.Add(Me._imgLCD_3)
        Me.Controls.Add(Me._imgLCD_2)
        Me.Controls.Add(Me._imgLCD_1)
        Me.Controls.Add(Me._imgLCD_0)
        Me.Controls.Add(Me._imgSevenSegments_0)
        Me.Controls.Add(Me._imgNr_10)
        Me.Controls.Add(Me._imgNr_9)
        Me.Controls.Add(Me._imgNr_8)
        Me.Controls.Add(Me._imgNr_7)
        Me.Controls.Add(Me._imgNr_6)
        Me.Controls.Add(Me._imgNr_5)
        Me.Controls.Add(Me._imgNr_4)
        Me.Controls.Add(Me._imgNr_3)
        Me.Controls.Add(Me._imgNr_2)
        Me.Controls.Add(Me._imgNr_1)
        Me.Controls.Add(Me._imgNr_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStudRecControls"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
