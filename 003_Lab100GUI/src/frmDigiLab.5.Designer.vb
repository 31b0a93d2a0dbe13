Partial Class frmDigiLab
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDigiLab))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblTest = New System.Windows.Forms.Label
        Me.timerStart = New System.Windows.Forms.Timer(Me.components)
        Me.picNewSession = New System.Windows.Forms.PictureBox
        Me.lblNewSession = New System.Windows.Forms.Label
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.CommonDialog1Font = New System.Windows.Forms.FontDialog
        Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog
        Me.CommonDialog1Print = New System.Windows.Forms.PrintDialog
        Me.timerStudentLoginBlink = New System.Windows.Forms.Timer(Me.components)
        Me.imgMainMenuPic = New System.Windows.Forms.PictureBox
        Me.lblMenu = New System.Windows.Forms.Label
        Me.timerCUAnswerDelay = New System.Windows.Forms.Timer(Me.components)
        Me.timerPortCheck = New System.Windows.Forms.Timer(Me.components)
        Me.timerSplash = New System.Windows.Forms.Timer(Me.components)
        Me.picStudRecTop = New System.Windows.Forms.PictureBox
        Me.lblStudRecName = New System.Windows.Forms.Label
        Me.lstSort = New System.Windows.Forms.ListBox
        Me.picMinimize = New System.Windows.Forms.PictureBox
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.picClassroom = New System.Windows.Forms.Panel
        Me.lblDemoInfo = New System.Windows.Forms.Label
        Me._lblStudentPair_0 = New System.Windows.Forms.Label
        Me._picTeacherCallOrder_0 = New System.Windows.Forms.Panel
        Me._lblTeacherCallOrder_0 = New System.Windows.Forms.Label
        Me._picTick_0 = New System.Windows.Forms.PictureBox
        Me._txtStudentColor_0 = New System.Windows.Forms.TextBox
        Me.txtEventViewer = New System.Windows.Forms.TextBox
        Me._picStudent_0 = New System.Windows.Forms.PictureBox
        Me._lblStudentName_0 = New System.Windows.Forms.Label
        Me.lblClassCaption = New System.Windows.Forms.Label
        Me.txtStudentName = New System.Windows.Forms.TextBox
        Me.picHelp = New System.Windows.Forms.PictureBox
        Me.lblHelp = New System.Windows.Forms.Label
        Me.picRecStatuses = New System.Windows.Forms.PictureBox
        Me.lblRecStatuses = New System.Windows.Forms.Label
        Me.picAllCall = New System.Windows.Forms.PictureBox
        Me.lblAllCall = New System.Windows.Forms.Label
        Me.picAttendance = New System.Windows.Forms.PictureBox
        Me.lblAttendance = New System.Windows.Forms.Label
        Me.picTeacherClass = New System.Windows.Forms.PictureBox
        Me.lblTeacherClass = New System.Windows.Forms.Label
        Me.picOnTheAir = New System.Windows.Forms.PictureBox
        Me._imgBtn500_3 = New System.Windows.Forms.PictureBox
        Me._imgBtn500_2 = New System.Windows.Forms.PictureBox
        Me._imgBtn500_1 = New System.Windows.Forms.PictureBox
        Me._imgBtn500_0 = New System.Windows.Forms.PictureBox
        Me._imgBtn500_old_3 = New System.Windows.Forms.PictureBox
        Me._imgBtn500_old_2 = New System.Windows.Forms.PictureBox
        Me._imgBtn500_old_1 = New System.Windows.Forms.PictureBox
        Me._imgBtn500_old_0 = New System.Windows.Forms.PictureBox
        Me._imgBtnSesCall_Small_3 = New System.Windows.Forms.PictureBox
        Me._imgBtnSesCall_Small_2 = New System.Windows.Forms.PictureBox
        Me._imgBtnSesCall_Small_1 = New System.Windows.Forms.PictureBox
        Me._imgBtnSesCall_Small_0 = New System.Windows.Forms.PictureBox
        Me._imgStud_big_8 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_big_7 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_big_6 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_big_5 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_big_4 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_big_3 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_big_2 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_big_1 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_big_0 = New System.Windows.Forms.PictureBox
        Me._imgStud_big_7 = New System.Windows.Forms.PictureBox
        Me._imgStud_big_6 = New System.Windows.Forms.PictureBox
        Me._imgStud_big_5 = New System.Windows.Forms.PictureBox
        Me._imgStud_big_4 = New System.Windows.Forms.PictureBox
        Me._imgStud_big_3 = New System.Windows.Forms.PictureBox
        Me._imgStud_big_2 = New System.Windows.Forms.PictureBox
        Me._imgStud_big_1 = New System.Windows.Forms.PictureBox
        Me._imgStud_big_0 = New System.Windows.Forms.PictureBox
        Me.imgStretch_classroomup = New System.Windows.Forms.PictureBox
        Me.imgStretch_session = New System.Windows.Forms.PictureBox
        Me._imgBtnGreen3300_3 = New System.Windows.Forms.PictureBox
        Me._imgBtnGreen3300_2 = New System.Windows.Forms.PictureBox
        Me._imgBtnGreen3300_1 = New System.Windows.Forms.PictureBox
        Me._imgBtnGreen3300_0 = New System.Windows.Forms.PictureBox
        Me._imgScrollArrowDown_1 = New System.Windows.Forms.PictureBox
        Me._imgScrollArrowDown_0 = New System.Windows.Forms.PictureBox
        Me._imgScrollArrowUp_0 = New System.Windows.Forms.PictureBox
        Me._imgScrollArrowUp_1 = New System.Windows.Forms.PictureBox
        Me._imgBtn1250_3 = New System.Windows.Forms.PictureBox
        Me._imgBtn1250_2 = New System.Windows.Forms.PictureBox
        Me._imgBtn1250_1 = New System.Windows.Forms.PictureBox
        Me._imgBtn1250_0 = New System.Windows.Forms.PictureBox
        Me._imgBtn1100_3 = New System.Windows.Forms.PictureBox
        Me._imgBtn1100_2 = New System.Windows.Forms.PictureBox
        Me._imgBtn1100_1 = New System.Windows.Forms.PictureBox
        Me._imgBtn1100_0 = New System.Windows.Forms.PictureBox
        Me._imgMBClose3_0 = New System.Windows.Forms.PictureBox
        Me._imgMBClose3_1 = New System.Windows.Forms.PictureBox
        Me._imgMBClose3_2 = New System.Windows.Forms.PictureBox
        Me._imgMBClose2_0 = New System.Windows.Forms.PictureBox
        Me._imgMBClose2_1 = New System.Windows.Forms.PictureBox
        Me._imgMBClose2_2 = New System.Windows.Forms.PictureBox
        Me._imgMBClose1_0 = New System.Windows.Forms.PictureBox
        Me._imgMBClose1_1 = New System.Windows.Forms.PictureBox
        Me._imgMBClose1_2 = New System.Windows.Forms.PictureBox
        Me._imgRec_4 = New System.Windows.Forms.PictureBox
        Me._imgControl_4 = New System.Windows.Forms.PictureBox
        Me._imgLock_4 = New System.Windows.Forms.PictureBox
        Me._imgFree_4 = New System.Windows.Forms.PictureBox
        Me._imgPauseSes_4 = New System.Windows.Forms.PictureBox
        Me._imgStartSes_4 = New System.Windows.Forms.PictureBox
        Me._imgEndSes_4 = New System.Windows.Forms.PictureBox
        Me._imgMBClose_2 = New System.Windows.Forms.PictureBox
        Me._imgMBClose_1 = New System.Windows.Forms.PictureBox
        Me._imgMBClose_0 = New System.Windows.Forms.PictureBox
        Me._imgRec_3 = New System.Windows.Forms.PictureBox
        Me._imgRec_2 = New System.Windows.Forms.PictureBox
        Me._imgRec_1 = New System.Windows.Forms.PictureBox
        Me._imgRec_0 = New System.Windows.Forms.PictureBox
        Me._imgControl_3 = New System.Windows.Forms.PictureBox
        Me._imgControl_2 = New System.Windows.Forms.PictureBox
        Me._imgControl_1 = New System.Windows.Forms.PictureBox
        Me._imgControl_0 = New System.Windows.Forms.PictureBox
        Me._imgLock_3 = New System.Windows.Forms.PictureBox
        Me._imgLock_2 = New System.Windows.Forms.PictureBox
        Me._imgLock_1 = New System.Windows.Forms.PictureBox
        Me._imgFree_3 = New System.Windows.Forms.PictureBox
        Me._imgFree_2 = New System.Windows.Forms.PictureBox
        Me._imgFree_1 = New System.Windows.Forms.PictureBox
        Me._imgFree_0 = New System.Windows.Forms.PictureBox
        Me._imgPauseSes_3 = New System.Windows.Forms.PictureBox
        Me._imgPauseSes_2 = New System.Windows.Forms.PictureBox
        Me._imgPauseSes_1 = New System.Windows.Forms.PictureBox
        Me._imgPauseSes_0 = New System.Windows.Forms.PictureBox
        Me._imgStartSes_3 = New System.Windows.Forms.PictureBox
        Me._imgStartSes_2 = New System.Windows.Forms.PictureBox
        Me._imgStartSes_1 = New System.Windows.Forms.PictureBox
        Me._imgStartSes_0 = New System.Windows.Forms.PictureBox
        Me._imgEndSes_3 = New System.Windows.Forms.PictureBox
        Me._imgEndSes_2 = New System.Windows.Forms.PictureBox
        Me._imgBtnSesCall_3 = New System.Windows.Forms.PictureBox
        Me._imgBtnSesCall_2 = New System.Windows.Forms.PictureBox
        Me._imgBtnCloseSes_3 = New System.Windows.Forms.PictureBox
        Me._imgBtnCloseSes_2 = New System.Windows.Forms.PictureBox
        Me._imgBtn3300_3 = New System.Windows.Forms.PictureBox
        Me._imgBtn3300_2 = New System.Windows.Forms.PictureBox
        Me._imgBtn2700_3 = New System.Windows.Forms.PictureBox
        Me._imgBtn2700_2 = New System.Windows.Forms.PictureBox
        Me._imgBtn2000_3 = New System.Windows.Forms.PictureBox
        Me._imgBtn2000_2 = New System.Windows.Forms.PictureBox
        Me._imgBtn1500_3 = New System.Windows.Forms.PictureBox
        Me._imgBtn1500_2 = New System.Windows.Forms.PictureBox
        Me._imgBtn1000_3 = New System.Windows.Forms.PictureBox
        Me._imgBtn1000_2 = New System.Windows.Forms.PictureBox
        Me._imgEndSes_1 = New System.Windows.Forms.PictureBox
        Me._imgEndSes_0 = New System.Windows.Forms.PictureBox
        Me._imgBtnSesCall_1 = New System.Windows.Forms.PictureBox
        Me._imgBtnSesCall_0 = New System.Windows.Forms.PictureBox
        Me.imgICOSource = New System.Windows.Forms.PictureBox
        Me.imgICOAnswer = New System.Windows.Forms.PictureBox
        Me._imgBtn3300_1 = New System.Windows.Forms.PictureBox
        Me._imgDD_1 = New System.Windows.Forms.PictureBox
        Me._imgDD_2 = New System.Windows.Forms.PictureBox
        Me._imgDD_3 = New System.Windows.Forms.PictureBox
        Me._imgDD_0 = New System.Windows.Forms.PictureBox
        Me._imgBtn2700_1 = New System.Windows.Forms.PictureBox
        Me._imgBtn2700_0 = New System.Windows.Forms.PictureBox
        Me._imgBtnCloseSes_1 = New System.Windows.Forms.PictureBox
        Me._imgBtnCloseSes_0 = New System.Windows.Forms.PictureBox
        Me._imgBtn3300_0 = New System.Windows.Forms.PictureBox
        Me._imgRecS_4 = New System.Windows.Forms.PictureBox
        Me._imgAllCall_3 = New System.Windows.Forms.PictureBox
        Me._imgRecS_3 = New System.Windows.Forms.PictureBox
        Me._imgNewS_3 = New System.Windows.Forms.PictureBox
        Me._imgAttendance_3 = New System.Windows.Forms.PictureBox
        Me._imgTC_3 = New System.Windows.Forms.PictureBox
        Me.imgICOGroupSelect = New System.Windows.Forms.PictureBox
        Me._imgBtn2000_1 = New System.Windows.Forms.PictureBox
        Me._imgBtn1500_1 = New System.Windows.Forms.PictureBox
        Me._imgBtn1000_1 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_7 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_6 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_5 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_4 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_3 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_2 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_1 = New System.Windows.Forms.PictureBox
        Me._imgStudRecTop_3 = New System.Windows.Forms.PictureBox
        Me._imgStudRecTop_2 = New System.Windows.Forms.PictureBox
        Me._imgStudRecTop_1 = New System.Windows.Forms.PictureBox
        Me._imgStudRecTop_0 = New System.Windows.Forms.PictureBox
        Me._imgStudRec_0 = New System.Windows.Forms.PictureBox
        Me._imgMainMenu_2 = New System.Windows.Forms.PictureBox
        Me._imgMainMenu_1 = New System.Windows.Forms.PictureBox
        Me._imgMainMenu_0 = New System.Windows.Forms.PictureBox
        Me.imgCornerUpLeft = New System.Windows.Forms.PictureBox
        Me._imgStud_8 = New System.Windows.Forms.PictureBox
        Me._imgStud_7 = New System.Windows.Forms.PictureBox
        Me._imgStud_6 = New System.Windows.Forms.PictureBox
        Me._imgStud_5 = New System.Windows.Forms.PictureBox
        Me._imgStud_4 = New System.Windows.Forms.PictureBox
        Me._imgStud_3 = New System.Windows.Forms.PictureBox
        Me._imgStud_2 = New System.Windows.Forms.PictureBox
        Me._imgStud_1 = New System.Windows.Forms.PictureBox
        Me._imgStud_0 = New System.Windows.Forms.PictureBox
        Me.imgICOMoveWindow = New System.Windows.Forms.PictureBox
        Me._imgBtn1000_0 = New System.Windows.Forms.PictureBox
        Me._imgBtn2000_0 = New System.Windows.Forms.PictureBox
        Me._imgBtn1500_0 = New System.Windows.Forms.PictureBox
        Me.imgStretchA = New System.Windows.Forms.PictureBox
        Me.imgStretchC = New System.Windows.Forms.PictureBox
        Me.imgStretchD = New System.Windows.Forms.PictureBox
        Me.imgBorderRight = New System.Windows.Forms.PictureBox
        Me.imgFillingBlock = New System.Windows.Forms.PictureBox
        Me.imgClassroomUp = New System.Windows.Forms.PictureBox
        Me.imgBorderLeft = New System.Windows.Forms.PictureBox
        Me.imgCornerBtmLeft = New System.Windows.Forms.PictureBox
        Me._imgClose_2 = New System.Windows.Forms.PictureBox
        Me._imgClose_1 = New System.Windows.Forms.PictureBox
        Me._imgClose_0 = New System.Windows.Forms.PictureBox
        Me._imgMin_2 = New System.Windows.Forms.PictureBox
        Me._imgMin_1 = New System.Windows.Forms.PictureBox
        Me._imgMin_0 = New System.Windows.Forms.PictureBox
        Me._imgTC_2 = New System.Windows.Forms.PictureBox
        Me._imgTC_1 = New System.Windows.Forms.PictureBox
        Me._imgTC_0 = New System.Windows.Forms.PictureBox
        Me._imgAttendance_2 = New System.Windows.Forms.PictureBox
        Me._imgAttendance_1 = New System.Windows.Forms.PictureBox
        Me._imgAttendance_0 = New System.Windows.Forms.PictureBox
        Me._imgAllCall_2 = New System.Windows.Forms.PictureBox
        Me._imgAllCall_1 = New System.Windows.Forms.PictureBox
        Me._imgAllCall_0 = New System.Windows.Forms.PictureBox
        Me._imgHLP_2 = New System.Windows.Forms.PictureBox
        Me._imgHLP_1 = New System.Windows.Forms.PictureBox
        Me._imgHLP_0 = New System.Windows.Forms.PictureBox
        Me._imgOTA_1 = New System.Windows.Forms.PictureBox
        Me._imgOTA_0 = New System.Windows.Forms.PictureBox
        Me._imgRecS_2 = New System.Windows.Forms.PictureBox
        Me._imgRecS_1 = New System.Windows.Forms.PictureBox
        Me._imgRecS_0 = New System.Windows.Forms.PictureBox
        Me._imgNewS_2 = New System.Windows.Forms.PictureBox
        Me._imgNewS_1 = New System.Windows.Forms.PictureBox
        Me._imgNewS_0 = New System.Windows.Forms.PictureBox
        Me.imgCornerUpRight = New System.Windows.Forms.PictureBox
        Me._imgBtmRightCorner_1 = New System.Windows.Forms.PictureBox
        Me._imgBtmRightCorner_0 = New System.Windows.Forms.PictureBox
        Me.lblClassName = New System.Windows.Forms.Label
        Me.imgICONoSelection = New System.Windows.Forms.PictureBox
        Me.imgICOFinger = New System.Windows.Forms.PictureBox
        Me.lblStatusbar = New System.Windows.Forms.Label
        Me.imgStretchB = New System.Windows.Forms.PictureBox
        Me.imgClassroomBottom = New System.Windows.Forms.PictureBox
        Me.imgCornerBtmRight = New System.Windows.Forms.PictureBox
        Me._imgLock_0 = New System.Windows.Forms.PictureBox
        Me._imgTC_4 = New System.Windows.Forms.PictureBox
        Me._imgAttendance_4 = New System.Windows.Forms.PictureBox
        Me._imgRecS_5 = New System.Windows.Forms.PictureBox
        Me.imgAllCall = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgAttendance = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtmRightCorner = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn1000 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn1100 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn1250 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn1500 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn2000 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn2700 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn3300 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn500 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn500_old = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtnCloseSes = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtnGreen3300 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtnSesCall = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtnSesCall_Small = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgClose = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgControl = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgDD = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgEndSes = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgFree = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgHLP = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgLock = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMBClose = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMBClose1 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMBClose2 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMBClose3 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMainMenu = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMin = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgNewS = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgOTA = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgPauseSes = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgRec = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgRecS = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgScrollArrowDown = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgScrollArrowUp = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStartSes = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStud = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me._imgStud_9 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.imgStudRec = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.imgStudRecTop = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStudRec_big = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStud_big = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgTC = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.lblStudentName = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblStudentPair = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblTeacherCallOrder = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.picStudent = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.picTeacherCallOrder = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.picTick = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.txtStudentColor = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.picScreenMenu = New System.Windows.Forms.PictureBox
        Me.lblPCControl = New System.Windows.Forms.Label
        Me.screenWorker = New System.ComponentModel.BackgroundWorker
        Me.msgbtn_0_0 = New System.Windows.Forms.PictureBox
        Me.msgbtn_0_1 = New System.Windows.Forms.PictureBox
        Me.msgbtn_1_0 = New System.Windows.Forms.PictureBox
        Me.msgbtn_1_1 = New System.Windows.Forms.PictureBox
        Me.msgbtn_2_0 = New System.Windows.Forms.PictureBox
        Me.msgbtn_2_1 = New System.Windows.Forms.PictureBox
        Me.msgbtn_3_1 = New System.Windows.Forms.PictureBox
        Me.ucbtnMessaging = New Lab100_GUI.Lab100PicButton
        Me.ucbtnFileArea = New Lab100_GUI.Lab100PicButton
        Me.bgwCommunicationWorker = New System.ComponentModel.BackgroundWorker
        Me.timerThumbnails = New System.Windows.Forms.Timer(Me.components)
        Me.picPC_PC = New System.Windows.Forms.PictureBox
        Me.picPC_Locked = New System.Windows.Forms.PictureBox
        Me.picPC_ReceivingScreen = New System.Windows.Forms.PictureBox
        Me.picPC_SendingScreen = New System.Windows.Forms.PictureBox
        CType(Me.picNewSession, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picNewSession.SuspendLayout()
        CType(Me.imgMainMenuPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.imgMainMenuPic.SuspendLayout()
        CType(Me.picStudRecTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picStudRecTop.SuspendLayout()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picClassroom.SuspendLayout()
        Me._picTeacherCallOrder_0.SuspendLayout()
        CType(Me._picTick_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picStudent_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picHelp.SuspendLayout()
        CType(Me.picRecStatuses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picRecStatuses.SuspendLayout()
        CType(Me.picAllCall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAllCall.SuspendLayout()
        CType(Me.picAttendance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAttendance.SuspendLayout()
        CType(Me.picTeacherClass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTeacherClass.SuspendLayout()
        CType(Me.picOnTheAir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn500_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn500_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn500_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn500_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn500_old_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn500_old_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn500_old_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn500_old_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnSesCall_Small_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnSesCall_Small_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnSesCall_Small_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnSesCall_Small_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStretch_classroomup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStretch_session, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnGreen3300_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnGreen3300_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnGreen3300_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnGreen3300_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgScrollArrowDown_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgScrollArrowDown_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgScrollArrowUp_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgScrollArrowUp_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1250_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1250_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1250_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1250_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1100_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1100_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1100_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1100_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose3_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose3_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose3_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose2_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose2_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose2_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose1_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRec_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgControl_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLock_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFree_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPauseSes_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStartSes_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgEndSes_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRec_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRec_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRec_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRec_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgControl_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgControl_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgControl_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgControl_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLock_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLock_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLock_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFree_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFree_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFree_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFree_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPauseSes_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPauseSes_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPauseSes_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPauseSes_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStartSes_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStartSes_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStartSes_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStartSes_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgEndSes_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgEndSes_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnSesCall_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnSesCall_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnCloseSes_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnCloseSes_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn3300_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn3300_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn2700_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn2700_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn2000_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn2000_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1500_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1500_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1000_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1000_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgEndSes_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgEndSes_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnSesCall_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnSesCall_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgICOSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgICOAnswer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn3300_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgDD_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgDD_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgDD_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgDD_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn2700_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn2700_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnCloseSes_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtnCloseSes_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn3300_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecS_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgAllCall_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecS_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNewS_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgAttendance_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgTC_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgICOGroupSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn2000_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1500_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1000_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRecTop_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRecTop_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRecTop_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRecTop_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMainMenu_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMainMenu_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMainMenu_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCornerUpLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgICOMoveWindow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1000_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn2000_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtn1500_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStretchA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStretchC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStretchD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBorderRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFillingBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgClassroomUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBorderLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCornerBtmLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgClose_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgClose_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgClose_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMin_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMin_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMin_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgTC_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgTC_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgTC_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgAttendance_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgAttendance_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgAttendance_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgAllCall_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgAllCall_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgAllCall_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgHLP_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgHLP_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgHLP_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgOTA_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgOTA_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecS_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecS_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecS_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNewS_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNewS_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgNewS_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCornerUpRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtmRightCorner_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBtmRightCorner_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgICONoSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgICOFinger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStretchB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgClassroomBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCornerBtmRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLock_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgTC_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgAttendance_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRecS_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgAllCall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgAttendance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtmRightCorner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn1000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn1100, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn1250, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn1500, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn2000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn2700, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn3300, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn500, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn500_old, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtnCloseSes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtnGreen3300, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtnSesCall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtnSesCall_Small, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgEndSes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgHLP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMBClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMBClose1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMBClose2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMBClose3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNewS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgOTA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPauseSes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRecS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgScrollArrowDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgScrollArrowUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStartSes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStud, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStudRec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStudRecTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStudRec_big, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStud_big, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStudentName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStudentPair, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTeacherCallOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStudent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTeacherCallOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStudentColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picScreenMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picScreenMenu.SuspendLayout()
        CType(Me.msgbtn_0_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.msgbtn_0_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.msgbtn_1_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.msgbtn_1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.msgbtn_2_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.msgbtn_2_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.msgbtn_3_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbtnMessaging, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbtnFileArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPC_PC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPC_Locked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPC_ReceivingScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPC_SendingScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTest
        '
        Me.lblTest.Location = New System.Drawing.Point(8, 832)
        Me.lblTest.Name = "lblTest"
        Me.lblTest.Size = New System.Drawing.Size(73, 17)
        Me.lblTest.TabIndex = 31
        Me.lblTest.Visible = False
        '
        'timerStart
        '
        Me.timerStart.Interval = 1000
        '
        'picNewSession
        '
        Me.picNewSession.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picNewSession.BackgroundImage = CType(resources.GetObject("picNewSession.BackgroundImage"), System.Drawing.Image)
        Me.picNewSession.Controls.Add(Me.lblNewSession)
        Me.picNewSession.Cursor = System.Windows.Forms.Cursors.Default
        Me.picNewSession.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picNewSession.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picNewSession.Location = New System.Drawing.Point(520, 24)
        Me.picNewSession.Name = "picNewSession"
        Me.picNewSession.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picNewSession.Size = New System.Drawing.Size(STATUSWINDOW_HEIGHT, 52)
        Me.picNewSession.TabIndex = 2
        Me.picNewSession.TabStop = False
        '
        'lblNewSession
        '
        Me.lblNewSession.BackColor = System.Drawing.Color.Transparent
        Me.lblNewSession.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNewSession.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewSession.ForeColor = System.Drawing.Color.White
        Me.lblNewSession.Location = New System.Drawing.Point(0, 32)
        Me.lblNewSession.Name = "lblNewSession"
        Me.lblNewSession.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewSession.Size = New System.Drawing.Size(STATUSWINDOW_HEIGHT, 17)
        Me.lblNewSession.TabIndex = 5
        Me.lblNewSession.Text = "lblNewSession"
        Me.lblNewSession.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'timerStudentLoginBlink
        '
        Me.timerStudentLoginBlink.Interval = 500
        '
        'imgMainMenuPic
        '
        Me.imgMainMenuPic.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.imgMainMenuPic.BackgroundImage = CType(resources.GetObject("imgMainMenuPic.BackgroundImage"), System.Drawing.Image)
        Me.imgMainMenuPic.Controls.Add(Me.lblMenu)
        Me.imgMainMenuPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgMainMenuPic.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.imgMainMenuPic.ForeColor = System.Drawing.SystemColors.WindowText
        Me.imgMainMenuPic.Location = New System.Drawing.Point(184, 24)
        Me.imgMainMenuPic.Name = "imgMainMenuPic"
        Me.imgMainMenuPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.imgMainMenuPic.Size = New System.Drawing.Size(95, 52)
        Me.imgMainMenuPic.TabIndex = 25
        Me.imgMainMenuPic.TabStop = False
        '
        'lblMenu
        '
        Me.lblMenu.BackColor = System.Drawing.Color.Transparent
        Me.lblMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMenu.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMenu.ForeColor = System.Drawing.Color.White
        Me.lblMenu.Location = New System.Drawing.Point(8, 16)
        Me.lblMenu.Name = "lblMenu"
        Me.lblMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMenu.Size = New System.Drawing.Size(79, 25)
        Me.lblMenu.TabIndex = 26
        Me.lblMenu.Text = "Menu"
        Me.lblMenu.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'timerCUAnswerDelay
        '
        Me.timerCUAnswerDelay.Interval = 1
        '
        'timerPortCheck
        '
        Me.timerPortCheck.Interval = 5000
        '
        'timerSplash
        '
        Me.timerSplash.Interval = 3000
        '
        'picStudRecTop
        '
        Me.picStudRecTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picStudRecTop.Controls.Add(Me.lblStudRecName)
        Me.picStudRecTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.picStudRecTop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picStudRecTop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picStudRecTop.Location = New System.Drawing.Point(696, 860)
        Me.picStudRecTop.Name = "picStudRecTop"
        Me.picStudRecTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picStudRecTop.Size = New System.Drawing.Size(300, 28)
        Me.picStudRecTop.TabIndex = 21
        Me.picStudRecTop.TabStop = False
        Me.picStudRecTop.Visible = False
        '
        'lblStudRecName
        '
        Me.lblStudRecName.BackColor = System.Drawing.Color.Transparent
        Me.lblStudRecName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStudRecName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudRecName.ForeColor = System.Drawing.Color.White
        Me.lblStudRecName.Location = New System.Drawing.Point(48, 8)
        Me.lblStudRecName.Name = "lblStudRecName"
        Me.lblStudRecName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStudRecName.Size = New System.Drawing.Size(237, 18)
        Me.lblStudRecName.TabIndex = 22
        Me.lblStudRecName.Text = "lblStudRecName"
        Me.lblStudRecName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lstSort
        '
        Me.lstSort.BackColor = System.Drawing.SystemColors.Window
        Me.lstSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSort.ItemHeight = 24
        Me.lstSort.Location = New System.Drawing.Point(8, 784)
        Me.lstSort.Name = "lstSort"
        Me.lstSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSort.Size = New System.Drawing.Size(105, 4)
        Me.lstSort.Sorted = True
        Me.lstSort.TabIndex = 20
        Me.lstSort.TabStop = False
        Me.lstSort.Visible = False
        '
        'picMinimize
        '
        Me.picMinimize.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMinimize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMinimize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picMinimize.Image = CType(resources.GetObject("picMinimize.Image"), System.Drawing.Image)
        Me.picMinimize.Location = New System.Drawing.Point(1149, 51)
        Me.picMinimize.Name = "picMinimize"
        Me.picMinimize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMinimize.Size = New System.Drawing.Size(21, 19)
        Me.picMinimize.TabIndex = 19
        Me.picMinimize.TabStop = False
        '
        'picClose
        '
        Me.picClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picClose.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(1150, 24)
        Me.picClose.Name = "picClose"
        Me.picClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picClose.Size = New System.Drawing.Size(21, 21)
        Me.picClose.TabIndex = 18
        Me.picClose.TabStop = False
        '
        'picClassroom
        '
        Me.picClassroom.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.picClassroom.Controls.Add(Me.lblDemoInfo)
        Me.picClassroom.Controls.Add(Me._lblStudentPair_0)
        Me.picClassroom.Controls.Add(Me._picTeacherCallOrder_0)
        Me.picClassroom.Controls.Add(Me._picTick_0)
        Me.picClassroom.Controls.Add(Me._txtStudentColor_0)
        Me.picClassroom.Controls.Add(Me.txtEventViewer)
        Me.picClassroom.Controls.Add(Me._picStudent_0)
        Me.picClassroom.Controls.Add(Me._lblStudentName_0)
        Me.picClassroom.Controls.Add(Me.lblClassCaption)
        Me.picClassroom.Controls.Add(Me.txtStudentName)
        Me.picClassroom.Cursor = System.Windows.Forms.Cursors.Default
        Me.picClassroom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picClassroom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picClassroom.Location = New System.Drawing.Point(24, 88)
        Me.picClassroom.Name = "picClassroom"
        Me.picClassroom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picClassroom.Size = New System.Drawing.Size(WM_DEVICECHANGE, 486)
        Me.picClassroom.TabIndex = 13
        '
        'lblDemoInfo
        '
        Me.lblDemoInfo.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDemoInfo.ForeColor = System.Drawing.Color.Red
        Me.lblDemoInfo.Location = New System.Drawing.Point(177, 311)
        Me.lblDemoInfo.Name = "lblDemoInfo"
        Me.lblDemoInfo.Size = New System.Drawing.Size(15, 20)
        Me.lblDemoInfo.TabIndex = 246
        Me.lblDemoInfo.Text = "!"
        Me.lblDemoInfo.Visible = False
        '
        '_lblStudentPair_0
        '
        Me.lblStudentPair.SetIndex(Me._lblStudentPair_0, CType(0, Short))
        Me._lblStudentPair_0.Location = New System.Drawing.Point(16, 152)
        Me._lblStudentPair_0.Name = "_lblStudentPair_0"
        Me._lblStudentPair_0.Size = New System.Drawing.Size(121, 17)
        Me._lblStudentPair_0.TabIndex = 33
        Me._lblStudentPair_0.Visible = False
        '
        '_picTeacherCallOrder_0
        '
        Me._picTeacherCallOrder_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._picTeacherCallOrder_0.Controls.Add(Me._lblTeacherCallOrder_0)
        Me._picTeacherCallOrder_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
#End Region
End Class
