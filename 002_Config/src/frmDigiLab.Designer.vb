Partial Class frmDigiLab
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDigiLab))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.shpRubberBand = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.dropDownAlignIcons = New System.Windows.Forms.ToolStripDropDown()
        Me._mnuAlign_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuAlign_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuAlign_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuAlign_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.mnuRemoveWorkstationsGroup = New System.Windows.Forms.ToolStripButton()
        Me.mnuSelfAccessUAPGroup = New System.Windows.Forms.ToolStripButton()
        Me.mnuRemoveSelfAccessGroup = New System.Windows.Forms.ToolStripButton()
        Me.dropDownWorkStation = New System.Windows.Forms.ToolStripDropDown()
        Me._mnuWS_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuWS_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuWS_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.dropDownClassroom = New System.Windows.Forms.ToolStripDropDown()
        Me._mnuClass_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ucBtnClose = New Config.Lab100PicButton()
        Me.ucBtnSave = New Config.Lab100PicButton()
        Me.ucBtnSettings = New Config.Lab100PicButton()
        Me.ucBtnVideoConnections = New Config.Lab100PicButton()
        Me.ucBtnAudioSources = New Config.Lab100PicButton()
        Me.ucBtnVideoSources = New Config.Lab100PicButton()
        Me.ucBtnPorts = New Config.Lab100PicButton()
        Me.lstSort = New System.Windows.Forms.ListBox()
        Me.timerPortDelay = New System.Windows.Forms.Timer(Me.components)
        Me.picMinimize = New System.Windows.Forms.PictureBox()
        Me.picClose = New System.Windows.Forms.PictureBox()
        Me.picClassroom = New System.Windows.Forms.Panel()
        Me._txtStudentColor_big_0 = New System.Windows.Forms.TextBox()
        Me.txtStudInfo = New System.Windows.Forms.TextBox()
        Me._txtStudentColor_0 = New System.Windows.Forms.TextBox()
        Me.txtEventViewer = New System.Windows.Forms.TextBox()
        Me._picStudent_0 = New System.Windows.Forms.PictureBox()
        Me._lblStudentName_0 = New System.Windows.Forms.Label()
        Me._lblStudentPair_0 = New System.Windows.Forms.Label()
        Me.picHelp = New System.Windows.Forms.Panel()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.picRecStatuses = New System.Windows.Forms.PictureBox()
        Me.picAllCall = New System.Windows.Forms.PictureBox()
        Me.picNewSession = New System.Windows.Forms.PictureBox()
        Me.picAttendance = New System.Windows.Forms.PictureBox()
        Me.picTeacherClass = New System.Windows.Forms.PictureBox()
        Me.picOnTheAir = New System.Windows.Forms.PictureBox()
        Me.picTeacher = New System.Windows.Forms.PictureBox()
        Me._imgStud_big_0 = New System.Windows.Forms.PictureBox()
        Me._imgStud_big_1 = New System.Windows.Forms.PictureBox()
        Me._imgStud_big_2 = New System.Windows.Forms.PictureBox()
        Me._imgStud_big_3 = New System.Windows.Forms.PictureBox()
        Me._imgStud_big_4 = New System.Windows.Forms.PictureBox()
        Me._imgStud_big_5 = New System.Windows.Forms.PictureBox()
        Me._imgStud_big_6 = New System.Windows.Forms.PictureBox()
        Me._imgStud_big_7 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_big_0 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_big_1 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_big_2 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_big_3 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_big_4 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_big_5 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_big_6 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_big_7 = New System.Windows.Forms.PictureBox()
        Me._imgStud_big_8 = New System.Windows.Forms.PictureBox()
        Me.lblAppName = New System.Windows.Forms.Label()
        Me._imgScrollArrowUp_1 = New System.Windows.Forms.PictureBox()
        Me._imgScrollArrowUp_0 = New System.Windows.Forms.PictureBox()
        Me._imgScrollArrowDown_0 = New System.Windows.Forms.PictureBox()
        Me._imgScrollArrowDown_1 = New System.Windows.Forms.PictureBox()
        Me.lblVersions = New System.Windows.Forms.Label()
        Me.lblMSUVer = New System.Windows.Forms.Label()
        Me.lblMSU = New System.Windows.Forms.Label()
        Me.lblCUVer = New System.Windows.Forms.Label()
        Me.lblCU = New System.Windows.Forms.Label()
        Me.lblSMVer = New System.Windows.Forms.Label()
        Me.lblSM = New System.Windows.Forms.Label()
        Me.lblEliceVer = New System.Windows.Forms.Label()
        Me.lblElice = New System.Windows.Forms.Label()
        Me.imgBorderRight = New System.Windows.Forms.PictureBox()
        Me.lblTeacherPair = New System.Windows.Forms.Label()
        Me.lblTeacherName = New System.Windows.Forms.Label()
        Me._imgMBClose_2 = New System.Windows.Forms.PictureBox()
        Me._imgMBClose_1 = New System.Windows.Forms.PictureBox()
        Me._imgMBClose_0 = New System.Windows.Forms.PictureBox()
        Me._imgMBClose_3 = New System.Windows.Forms.PictureBox()
        Me._imgBtnCloseSes_3 = New System.Windows.Forms.PictureBox()
        Me._imgBtnCloseSes_2 = New System.Windows.Forms.PictureBox()
        Me._imgBtn3300_3 = New System.Windows.Forms.PictureBox()
        Me._imgBtn3300_2 = New System.Windows.Forms.PictureBox()
        Me._imgBtn2700_3 = New System.Windows.Forms.PictureBox()
        Me._imgBtn2700_2 = New System.Windows.Forms.PictureBox()
        Me._imgBtn2000_3 = New System.Windows.Forms.PictureBox()
        Me._imgBtn2000_2 = New System.Windows.Forms.PictureBox()
        Me._imgBtn1500_3 = New System.Windows.Forms.PictureBox()
        Me._imgBtn1500_2 = New System.Windows.Forms.PictureBox()
        Me._imgBtn1000_3 = New System.Windows.Forms.PictureBox()
        Me._imgBtn1000_2 = New System.Windows.Forms.PictureBox()
        Me.imgICOSource = New System.Windows.Forms.PictureBox()
        Me.imgICOAnswer = New System.Windows.Forms.PictureBox()
        Me._imgBtn3300_1 = New System.Windows.Forms.PictureBox()
        Me._imgDD_1 = New System.Windows.Forms.PictureBox()
        Me._imgDD_2 = New System.Windows.Forms.PictureBox()
        Me._imgDD_3 = New System.Windows.Forms.PictureBox()
        Me._imgDD_0 = New System.Windows.Forms.PictureBox()
        Me._imgBtn2700_1 = New System.Windows.Forms.PictureBox()
        Me._imgBtn2700_0 = New System.Windows.Forms.PictureBox()
        Me._imgBtnCloseSes_1 = New System.Windows.Forms.PictureBox()
        Me._imgBtnCloseSes_0 = New System.Windows.Forms.PictureBox()
        Me._imgBtn3300_0 = New System.Windows.Forms.PictureBox()
        Me.imgICOGroupSelect = New System.Windows.Forms.PictureBox()
        Me._imgBtn2000_1 = New System.Windows.Forms.PictureBox()
        Me._imgBtn1500_1 = New System.Windows.Forms.PictureBox()
        Me._imgBtn1000_1 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_7 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_6 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_5 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_4 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_3 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_2 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_1 = New System.Windows.Forms.PictureBox()
        Me._imgStudRec_0 = New System.Windows.Forms.PictureBox()
        Me._imgMainMenu_2 = New System.Windows.Forms.PictureBox()
        Me._imgMainMenu_1 = New System.Windows.Forms.PictureBox()
        Me._imgMainMenu_0 = New System.Windows.Forms.PictureBox()
        Me.imgCornerUpLeft = New System.Windows.Forms.PictureBox()
        Me._imgStud_8 = New System.Windows.Forms.PictureBox()
        Me._imgStud_7 = New System.Windows.Forms.PictureBox()
        Me._imgStud_6 = New System.Windows.Forms.PictureBox()
        Me._imgStud_5 = New System.Windows.Forms.PictureBox()
        Me._imgStud_4 = New System.Windows.Forms.PictureBox()
        Me._imgStud_3 = New System.Windows.Forms.PictureBox()
        Me._imgStud_2 = New System.Windows.Forms.PictureBox()
        Me._imgStud_1 = New System.Windows.Forms.PictureBox()
        Me._imgStud_0 = New System.Windows.Forms.PictureBox()
        Me.imgICOMoveWindow = New System.Windows.Forms.PictureBox()
        Me._imgBtn1000_0 = New System.Windows.Forms.PictureBox()
        Me._imgBtn2000_0 = New System.Windows.Forms.PictureBox()
        Me._imgBtn1500_0 = New System.Windows.Forms.PictureBox()
        Me.imgStretchA = New System.Windows.Forms.PictureBox()
        Me.imgStretchC = New System.Windows.Forms.PictureBox()
        Me.imgStretchD = New System.Windows.Forms.PictureBox()
        Me.imgFillingBlock = New System.Windows.Forms.PictureBox()
        Me.imgClassroomUp = New System.Windows.Forms.PictureBox()
        Me.imgBorderLeft = New System.Windows.Forms.PictureBox()
        Me.imgCornerBtmLeft = New System.Windows.Forms.PictureBox()
        Me._imgClose_2 = New System.Windows.Forms.PictureBox()
        Me._imgClose_1 = New System.Windows.Forms.PictureBox()
        Me._imgClose_0 = New System.Windows.Forms.PictureBox()
        Me._imgMin_2 = New System.Windows.Forms.PictureBox()
        Me._imgMin_1 = New System.Windows.Forms.PictureBox()
        Me._imgMin_0 = New System.Windows.Forms.PictureBox()
        Me._imgHLP_2 = New System.Windows.Forms.PictureBox()
        Me._imgHLP_1 = New System.Windows.Forms.PictureBox()
        Me._imgHLP_0 = New System.Windows.Forms.PictureBox()
        Me.imgCornerUpRight = New System.Windows.Forms.PictureBox()
        Me.imgICONoSelection = New System.Windows.Forms.PictureBox()
        Me.imgICOFinger = New System.Windows.Forms.PictureBox()
        Me.lblStatusbar = New System.Windows.Forms.Label()
        Me.imgStretchB = New System.Windows.Forms.PictureBox()
        Me.imgClassroomBottom = New System.Windows.Forms.PictureBox()
        Me.lblTest = New System.Windows.Forms.Label()
        Me.imgCornerBtmRight = New System.Windows.Forms.PictureBox()
        Me.imgBtn1000 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn1500 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn2000 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn2700 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtn3300 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgBtnCloseSes = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgClose = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgDD = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgHLP = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMBClose = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMainMenu = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMin = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgScrollArrowDown = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgScrollArrowUp = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStud = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStudRec = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStudRec_big = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStud_big = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.lblStudentName = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblStudentPair = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.mnuAlign = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuWS = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.mnuClass = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.picStudent = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.txtStudentColor = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtStudentColor_big = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.imgMainMenuPic = New System.Windows.Forms.PictureBox()
        Me.lblMenu = New System.Windows.Forms.Label()
        Me.ucbtnAddLicense = New Config.Lab100PicButton()
        Me.lblLicTitle = New System.Windows.Forms.Label()
        Me.lblLic = New System.Windows.Forms.Label()
        Me.pnlLic = New System.Windows.Forms.Panel()
        Me.txtLic = New System.Windows.Forms.TextBox()
        Me.dropDownAlignIcons.SuspendLayout()
        Me.dropDownWorkStation.SuspendLayout()
        Me.dropDownClassroom.SuspendLayout()
        CType(Me.ucBtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnVideoConnections, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnAudioSources, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnVideoSources, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnPorts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picClassroom.SuspendLayout()
        CType(Me._picStudent_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picHelp.SuspendLayout()
        CType(Me.picRecStatuses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAllCall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNewSession, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAttendance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTeacherClass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOnTheAir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTeacher, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudRec_big_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStud_big_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgScrollArrowUp_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgScrollArrowUp_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgScrollArrowDown_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgScrollArrowDown_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBorderRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose_3, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me._imgHLP_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgHLP_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgHLP_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCornerUpRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgICONoSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgICOFinger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStretchB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgClassroomBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCornerBtmRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn1000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn1500, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn2000, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn2700, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtn3300, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBtnCloseSes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgHLP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMBClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgScrollArrowDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgScrollArrowUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStud, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStudRec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStudRec_big, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStud_big, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStudentName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStudentPair, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuAlign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuWS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuClass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStudent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStudentColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStudentColor_big, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMainMenuPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucbtnAddLicense, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLic.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpRubberBand})
        Me.ShapeContainer1.Size = New System.Drawing.Size(537, 486)
        Me.ShapeContainer1.TabIndex = 42
        Me.ShapeContainer1.TabStop = False
        '
        'shpRubberBand
        '
        Me.shpRubberBand.BackColor = System.Drawing.Color.Black
        Me.shpRubberBand.BorderColor = System.Drawing.Color.Black
        Me.shpRubberBand.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.shpRubberBand.FillColor = System.Drawing.Color.Black
        Me.shpRubberBand.Location = New System.Drawing.Point(8, 280)
        Me.shpRubberBand.Name = "shpRubberBand"
        Me.shpRubberBand.Size = New System.Drawing.Size(57, 49)
        Me.shpRubberBand.Visible = False
        '
        'dropDownAlignIcons
        '
        Me.dropDownAlignIcons.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuAlign_0, Me._mnuAlign_1, Me._mnuAlign_2, Me._mnuAlign_3, Me.ToolStripButton1, Me.mnuRemoveWorkstationsGroup, Me.mnuSelfAccessUAPGroup, Me.mnuRemoveSelfAccessGroup})
        Me.dropDownAlignIcons.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.dropDownAlignIcons.Name = "dropDownAlignIcons"
        Me.dropDownAlignIcons.Size = New System.Drawing.Size(133, 176)
        Me.dropDownAlignIcons.Text = "Align"
        '
        'mnuAlign
        '
        Me.mnuAlign.SetIndex(Me._mnuAlign_0, CType(0, Short))
        Me._mnuAlign_0.Name = "_mnuAlign_0"
        Me._mnuAlign_0.Size = New System.Drawing.Size(62, 21)
        Me._mnuAlign_0.Text = "Align &Left"
        '
        '_mnuAlign_1
        '
        Me.mnuAlign.SetIndex(Me._mnuAlign_1, CType(1, Short))
        Me._mnuAlign_1.Name = "_mnuAlign_1"
        Me._mnuAlign_1.Size = New System.Drawing.Size(70, 21)
        Me._mnuAlign_1.Text = "Align &Right"
        '
        '_mnuAlign_2
        '
        Me.mnuAlign.SetIndex(Me._mnuAlign_2, CType(2, Short))
        Me._mnuAlign_2.Name = "_mnuAlign_2"
        Me._mnuAlign_2.Size = New System.Drawing.Size(63, 21)
        Me._mnuAlign_2.Text = "Align &Top"
        '
        '_mnuAlign_3
        '
        Me.mnuAlign.SetIndex(Me._mnuAlign_3, CType(3, Short))
        Me._mnuAlign_3.Name = "_mnuAlign_3"
        Me._mnuAlign_3.Size = New System.Drawing.Size(82, 21)
        Me._mnuAlign_3.Text = "Align &Bottom"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(131, 19)
        Me.ToolStripButton1.Text = "------------------------"
        '
        'mnuRemoveWorkstationsGroup
        '
        Me.mnuRemoveWorkstationsGroup.Name = "mnuRemoveWorkstationsGroup"
        Me.mnuRemoveWorkstationsGroup.Size = New System.Drawing.Size(124, 19)
        Me.mnuRemoveWorkstationsGroup.Text = "Remove workstations"
        '
        'mnuSelfAccessUAPGroup
        '
        Me.mnuSelfAccessUAPGroup.Name = "mnuSelfAccessUAPGroup"
        Me.mnuSelfAccessUAPGroup.Size = New System.Drawing.Size(95, 19)
        Me.mnuSelfAccessUAPGroup.Text = "Self Access UAP"
        '
        'mnuRemoveSelfAccessGroup
        '
        Me.mnuRemoveSelfAccessGroup.Name = "mnuRemoveSelfAccessGroup"
        Me.mnuRemoveSelfAccessGroup.Size = New System.Drawing.Size(115, 19)
        Me.mnuRemoveSelfAccessGroup.Text = "Remove Self Access"
        '
        'dropDownWorkStation
        '
        Me.dropDownWorkStation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuWS_0, Me._mnuWS_1, Me._mnuWS_2})
        Me.dropDownWorkStation.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.dropDownWorkStation.Name = "dropDownWorkStation"
        Me.dropDownWorkStation.Size = New System.Drawing.Size(121, 67)
        Me.dropDownWorkStation.Text = "WorkStation"
        '
        'mnuWS
        '
        Me.mnuWS.SetIndex(Me._mnuWS_0, CType(0, Short))
        Me._mnuWS_0.Name = "_mnuWS_0"
        Me._mnuWS_0.Size = New System.Drawing.Size(99, 21)
        Me._mnuWS_0.Text = "&Workstation Info"
        '
        '_mnuWS_1
        '
        Me.mnuWS.SetIndex(Me._mnuWS_1, CType(1, Short))
        Me._mnuWS_1.Name = "_mnuWS_1"
        Me._mnuWS_1.Size = New System.Drawing.Size(119, 21)
        Me._mnuWS_1.Text = "&Remove workstation"
        '
        '_mnuWS_2
        '
        Me.mnuWS.SetIndex(Me._mnuWS_2, CType(2, Short))
        Me._mnuWS_2.Name = "_mnuWS_2"
        Me._mnuWS_2.Size = New System.Drawing.Size(90, 21)
        Me._mnuWS_2.Text = "&Self access uap"
        '
        'dropDownClassroom
        '
        Me.dropDownClassroom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuClass_0})
        Me.dropDownClassroom.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.dropDownClassroom.Name = "dropDownClassroom"
        Me.dropDownClassroom.Size = New System.Drawing.Size(141, 25)
        Me.dropDownClassroom.Text = "Classroom"
        '
        'mnuClass
        '
        Me.mnuClass.SetIndex(Me._mnuClass_0, CType(0, Short))
        Me._mnuClass_0.Name = "_mnuClass_0"
        Me._mnuClass_0.Size = New System.Drawing.Size(139, 21)
        Me._mnuClass_0.Text = "&Remove all workstations"
        '
        'ucBtnClose
        '
        Me.ucBtnClose.ButtonDisabledPicture = Nothing
        Me.ucBtnClose.ButtonDownPicture = Nothing
        Me.ucBtnClose.ButtonState = False
        Me.ucBtnClose.ButtonUpPicture = Nothing
        Me.ucBtnClose.ButtonUpStatus = 0
        Me.ucBtnClose.Caption = "Caption"
        Me.ucBtnClose.CharSet = 0
        Me.ucBtnClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnClose.ForeColorUp = 15592941
        Me.ucBtnClose.Location = New System.Drawing.Point(632, 568)
        Me.ucBtnClose.MouseIconPicture = Nothing
        Me.ucBtnClose.Name = "ucBtnClose"
        Me.ucBtnClose.Size = New System.Drawing.Size(220, 25)
        Me.ucBtnClose.TabIndex = 39
        '
        'ucBtnSave
        '
        Me.ucBtnSave.ButtonDisabledPicture = Nothing
        Me.ucBtnSave.ButtonDownPicture = Nothing
        Me.ucBtnSave.ButtonState = False
        Me.ucBtnSave.ButtonUpPicture = Nothing
        Me.ucBtnSave.ButtonUpStatus = 0
        Me.ucBtnSave.Caption = "Caption"
        Me.ucBtnSave.CharSet = 0
        Me.ucBtnSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnSave.ForeColorUp = 15592941
        Me.ucBtnSave.Location = New System.Drawing.Point(632, 394)
        Me.ucBtnSave.MouseIconPicture = Nothing
        Me.ucBtnSave.Name = "ucBtnSave"
        Me.ucBtnSave.Size = New System.Drawing.Size(220, 25)
        Me.ucBtnSave.TabIndex = 38
        '
        'ucBtnSettings
        '
        Me.ucBtnSettings.ButtonDisabledPicture = Nothing
        Me.ucBtnSettings.ButtonDownPicture = Nothing
        Me.ucBtnSettings.ButtonState = False
        Me.ucBtnSettings.ButtonUpPicture = Nothing
        Me.ucBtnSettings.ButtonUpStatus = 0
        Me.ucBtnSettings.Caption = "Caption"
        Me.ucBtnSettings.CharSet = 0
        Me.ucBtnSettings.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnSettings.ForeColorUp = 15592941
        Me.ucBtnSettings.Location = New System.Drawing.Point(632, 330)
        Me.ucBtnSettings.MouseIconPicture = Nothing
        Me.ucBtnSettings.Name = "ucBtnSettings"
        Me.ucBtnSettings.Size = New System.Drawing.Size(220, 25)
        Me.ucBtnSettings.TabIndex = 37
        '
        'ucBtnVideoConnections
        '
        Me.ucBtnVideoConnections.ButtonDisabledPicture = Nothing
        Me.ucBtnVideoConnections.ButtonDownPicture = Nothing
        Me.ucBtnVideoConnections.ButtonState = False
        Me.ucBtnVideoConnections.ButtonUpPicture = Nothing
        Me.ucBtnVideoConnections.ButtonUpStatus = 0
        Me.ucBtnVideoConnections.Caption = "Caption"
        Me.ucBtnVideoConnections.CharSet = 0
        Me.ucBtnVideoConnections.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnVideoConnections.ForeColorUp = 15592941
        Me.ucBtnVideoConnections.Location = New System.Drawing.Point(632, 298)
        Me.ucBtnVideoConnections.MouseIconPicture = Nothing
        Me.ucBtnVideoConnections.Name = "ucBtnVideoConnections"
        Me.ucBtnVideoConnections.Size = New System.Drawing.Size(220, 25)
        Me.ucBtnVideoConnections.TabIndex = 36
        '
        'ucBtnAudioSources
        '
        Me.ucBtnAudioSources.ButtonDisabledPicture = Nothing
        Me.ucBtnAudioSources.ButtonDownPicture = Nothing
        Me.ucBtnAudioSources.ButtonState = False
        Me.ucBtnAudioSources.ButtonUpPicture = Nothing
        Me.ucBtnAudioSources.ButtonUpStatus = 0
        Me.ucBtnAudioSources.Caption = "Caption"
        Me.ucBtnAudioSources.CharSet = 0
        Me.ucBtnAudioSources.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnAudioSources.ForeColorUp = 15592941
        Me.ucBtnAudioSources.Location = New System.Drawing.Point(632, 266)
        Me.ucBtnAudioSources.MouseIconPicture = Nothing
        Me.ucBtnAudioSources.Name = "ucBtnAudioSources"
        Me.ucBtnAudioSources.Size = New System.Drawing.Size(220, 25)
        Me.ucBtnAudioSources.TabIndex = FIXED_HEIGHT_OFFSET
        '
        'ucBtnVideoSources
        '
        Me.ucBtnVideoSources.ButtonDisabledPicture = Nothing
        Me.ucBtnVideoSources.ButtonDownPicture = Nothing
        Me.ucBtnVideoSources.ButtonState = False
        Me.ucBtnVideoSources.ButtonUpPicture = Nothing
        Me.ucBtnVideoSources.ButtonUpStatus = 0
        Me.ucBtnVideoSources.Caption = "Caption"
        Me.ucBtnVideoSources.CharSet = 0
        Me.ucBtnVideoSources.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnVideoSources.ForeColorUp = 15592941
        Me.ucBtnVideoSources.Location = New System.Drawing.Point(632, 234)
        Me.ucBtnVideoSources.MouseIconPicture = Nothing
        Me.ucBtnVideoSources.Name = "ucBtnVideoSources"
        Me.ucBtnVideoSources.Size = New System.Drawing.Size(220, 25)
        Me.ucBtnVideoSources.TabIndex = 34
        '
        'ucBtnPorts
        '
        Me.ucBtnPorts.ButtonDisabledPicture = Nothing
        Me.ucBtnPorts.ButtonDownPicture = Nothing
        Me.ucBtnPorts.ButtonState = False
        Me.ucBtnPorts.ButtonUpPicture = Nothing
        Me.ucBtnPorts.ButtonUpStatus = 0
        Me.ucBtnPorts.Caption = "Caption"
        Me.ucBtnPorts.CharSet = 0
        Me.ucBtnPorts.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnPorts.ForeColorUp = 15592941
        Me.ucBtnPorts.Location = New System.Drawing.Point(632, 202)
        Me.ucBtnPorts.MouseIconPicture = Nothing
        Me.ucBtnPorts.Name = "ucBtnPorts"
        Me.ucBtnPorts.Size = New System.Drawing.Size(220, 25)
        Me.ucBtnPorts.TabIndex = 33
        '
        'lstSort
        '
        Me.lstSort.BackColor = System.Drawing.SystemColors.Window
        Me.lstSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSort.ItemHeight = 14
        Me.lstSort.Location = New System.Drawing.Point(8, 784)
        Me.lstSort.Name = "lstSort"
        Me.lstSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSort.Size = New System.Drawing.Size(105, 18)
        Me.lstSort.Sorted = True
        Me.lstSort.TabIndex = 31
        Me.lstSort.Visible = False
        '
        'timerPortDelay
        '
        Me.timerPortDelay.Interval = 5000
        '
        'picMinimize
        '
        Me.picMinimize.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picMinimize.Cursor = System.Windows.Forms.Cursors.Default
        Me.picMinimize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMinimize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picMinimize.Image = CType(resources.GetObject("picMinimize.Image"), System.Drawing.Image)
        Me.picMinimize.Location = New System.Drawing.Point(1048, 49)
        Me.picMinimize.Name = "picMinimize"
        Me.picMinimize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMinimize.Size = New System.Drawing.Size(21, 19)
        Me.picMinimize.TabIndex = 15
        Me.picMinimize.TabStop = False
        '
        'picClose
        '
        Me.picClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.picClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picClose.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(1037, 28)
        Me.picClose.Name = "picClose"
        Me.picClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picClose.Size = New System.Drawing.Size(21, 21)
        Me.picClose.TabIndex = 14
        Me.picClose.TabStop = False
        '
        'picClassroom
        '
        Me.picClassroom.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.picClassroom.Controls.Add(Me._txtStudentColor_big_0)
        Me.picClassroom.Controls.Add(Me.txtStudInfo)
        Me.picClassroom.Controls.Add(Me._txtStudentColor_0)
        Me.picClassroom.Controls.Add(Me.txtEventViewer)
        Me.picClassroom.Controls.Add(Me._picStudent_0)
        Me.picClassroom.Controls.Add(Me._lblStudentName_0)
        Me.picClassroom.Controls.Add(Me._lblStudentPair_0)
        Me.picClassroom.Controls.Add(Me.ShapeContainer1)
        Me.picClassroom.Cursor = System.Windows.Forms.Cursors.Default
        Me.picClassroom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picClassroom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picClassroom.Location = New System.Drawing.Point(24, 88)
        Me.picClassroom.Name = "picClassroom"
        Me.picClassroom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picClassroom.Size = New System.Drawing.Size(537, 486)
        Me.picClassroom.TabIndex = 9
        Me.picClassroom.TabStop = True
        '
        '_txtStudentColor_big_0
        '
        Me._txtStudentColor_big_0.AcceptsReturn = True
        Me._txtStudentColor_big_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtStudentColor_big_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtStudentColor_big_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStudentColor_big_0.Font = New System.Drawing.Font("Arial", 3.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._txtStudentColor_big_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStudentColor_big.SetIndex(Me._txtStudentColor_big_0, CType(0, Short))
        Me._txtStudentColor_big_0.Location = New System.Drawing.Point(16, 188)
        Me._txtStudentColor_big_0.MaxLength = 0
        Me._txtStudentColor_big_0.Name = "_txtStudentColor_big_0"
        Me._txtStudentColor_big_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStudentColor_big_0.Size = New System.Drawing.Size(20, 12)
        Me._txtStudentColor_big_0.TabIndex = 41
        Me._txtStudentColor_big_0.Visible = False
        '
        'txtStudInfo
        '
        Me.txtStudInfo.AcceptsReturn = True
        Me.txtStudInfo.BackColor = System.Drawing.SystemColors.Window
        Me.txtStudInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStudInfo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStudInfo.Enabled = False
        Me.txtStudInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStudInfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStudInfo.Location = New System.Drawing.Point(448, 436)
        Me.txtStudInfo.MaxLength = 0
        Me.txtStudInfo.Multiline = True
        Me.txtStudInfo.Name = "txtStudInfo"
        Me.txtStudInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStudInfo.Size = New System.Drawing.Size(73, 45)
        Me.txtStudInfo.TabIndex = 30
        Me.txtStudInfo.Text = "txtStudInfo"
        Me.txtStudInfo.Visible = False
        '
        '_txtStudentColor_0
        '
        Me._txtStudentColor_0.AcceptsReturn = True
        Me._txtStudentColor_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtStudentColor_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtStudentColor_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStudentColor_0.Enabled = False
        Me._txtStudentColor_0.Font = New System.Drawing.Font("Arial", 3.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtStudentColor_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStudentColor.SetIndex(Me._txtStudentColor_0, CType(0, Short))
        Me._txtStudentColor_0.Location = New System.Drawing.Point(16, 172)
        Me._txtStudentColor_0.MaxLength = 0
        Me._txtStudentColor_0.Name = "_txtStudentColor_0"
        Me._txtStudentColor_0.ReadOnly = True
        Me._txtStudentColor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStudentColor_0.Size = New System.Drawing.Size(14, 12)
        Me._txtStudentColor_0.TabIndex = 17
        Me._txtStudentColor_0.TabStop = False
        Me._txtStudentColor_0.Visible = False
        '
        'txtEventViewer
        '
        Me.txtEventViewer.AcceptsReturn = True
        Me.txtEventViewer.BackColor = System.Drawing.SystemColors.Window
        Me.txtEventViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEventViewer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEventViewer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtEventViewer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEventViewer.Location = New System.Drawing.Point(0, 384)
        Me.txtEventViewer.MaxLength = 0
        Me.txtEventViewer.Multiline = True
        Me.txtEventViewer.Name = "txtEventViewer"
        Me.txtEventViewer.ReadOnly = True
        Me.txtEventViewer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEventViewer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEventViewer.Size = New System.Drawing.Size(353, 97)
        Me.txtEventViewer.TabIndex = 16
        Me.txtEventViewer.Text = "Text1"
        Me.txtEventViewer.Visible = False
        '
        '_picStudent_0
        '
        Me._picStudent_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._picStudent_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._picStudent_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picStudent_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._picStudent_0.Image = CType(resources.GetObject("_picStudent_0.Image"), System.Drawing.Image)
        Me.picStudent.SetIndex(Me._picStudent_0, CType(0, Short))
        Me._picStudent_0.Location = New System.Drawing.Point(16, 104)
        Me._picStudent_0.Name = "_picStudent_0"
        Me._picStudent_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picStudent_0.Size = New System.Drawing.Size(46, 39)
        Me._picStudent_0.TabIndex = 10
        Me._picStudent_0.TabStop = False
        Me._picStudent_0.Visible = False
        '
        '_lblStudentName_0
        '
        Me._lblStudentName_0.BackColor = System.Drawing.Color.Transparent
        Me._lblStudentName_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblStudentName_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblStudentName_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblStudentName.SetIndex(Me._lblStudentName_0, CType(0, Short))
        Me._lblStudentName_0.Location = New System.Drawing.Point(16, 144)
        Me._lblStudentName_0.Name = "_lblStudentName_0"
        Me._lblStudentName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblStudentName_0.Size = New System.Drawing.Size(78, 13)
        Me._lblStudentName_0.TabIndex = 12
        Me._lblStudentName_0.Tag = "1000"
        Me._lblStudentName_0.Text = "lblStudentName(0)"
        Me._lblStudentName_0.Visible = False
        '
        '_lblStudentPair_0
        '
        Me._lblStudentPair_0.BackColor = System.Drawing.Color.Transparent
        Me._lblStudentPair_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblStudentPair_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblStudentPair_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblStudentPair.SetIndex(Me._lblStudentPair_0, CType(0, Short))
        Me._lblStudentPair_0.Location = New System.Drawing.Point(16, 156)
        Me._lblStudentPair_0.Name = "_lblStudentPair_0"
        Me._lblStudentPair_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblStudentPair_0.Size = New System.Drawing.Size(79, 14)
        Me._lblStudentPair_0.TabIndex = 11
        Me._lblStudentPair_0.Text = "lblStudentPair(0)"
        Me._lblStudentPair_0.Visible = False
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.Controls.Add(Me.lblHelp)
        Me.picHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.picHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picHelp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picHelp.Location = New System.Drawing.Point(984, 24)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picHelp.Size = New System.Drawing.Size(46, 52)
        Me.picHelp.TabIndex = 7
        Me.picHelp.TabStop = True
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHelp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.ForeColor = System.Drawing.Color.White
        Me.lblHelp.Location = New System.Drawing.Point(0, 33)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHelp.Size = New System.Drawing.Size(46, 17)
        Me.lblHelp.TabIndex = 8
        Me.lblHelp.Text = "lblHelp"
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picRecStatuses
        '
        Me.picRecStatuses.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picRecStatuses.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRecStatuses.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picRecStatuses.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picRecStatuses.Image = CType(resources.GetObject("picRecStatuses.Image"), System.Drawing.Image)
        Me.picRecStatuses.Location = New System.Drawing.Point(864, 24)
        Me.picRecStatuses.Name = "picRecStatuses"
        Me.picRecStatuses.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRecStatuses.Size = New System.Drawing.Size(114, 52)
        Me.picRecStatuses.TabIndex = 6
        Me.picRecStatuses.TabStop = False
        '
        'picAllCall
        '
        Me.picAllCall.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picAllCall.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAllCall.Enabled = False
        Me.picAllCall.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAllCall.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAllCall.Image = CType(resources.GetObject("picAllCall.Image"), System.Drawing.Image)
        Me.picAllCall.Location = New System.Drawing.Point(736, 24)
        Me.picAllCall.Name = "picAllCall"
        Me.picAllCall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAllCall.Size = New System.Drawing.Size(121, 52)
        Me.picAllCall.TabIndex = 5
        Me.picAllCall.TabStop = False
        '
        'picNewSession
        '
        Me.picNewSession.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picNewSession.Cursor = System.Windows.Forms.Cursors.Default
        Me.picNewSession.Enabled = False
        Me.picNewSession.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picNewSession.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picNewSession.Image = CType(resources.GetObject("picNewSession.Image"), System.Drawing.Image)
        Me.picNewSession.Location = New System.Drawing.Point(520, 24)
        Me.picNewSession.Name = "picNewSession"
        Me.picNewSession.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picNewSession.Size = New System.Drawing.Size(STATUSWINDOW_HEIGHT, 52)
        Me.picNewSession.TabIndex = 2
        Me.picNewSession.TabStop = False
        '
        'picAttendance
        '
        Me.picAttendance.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picAttendance.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAttendance.Enabled = False
        Me.picAttendance.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAttendance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAttendance.Image = CType(resources.GetObject("picAttendance.Image"), System.Drawing.Image)
        Me.picAttendance.Location = New System.Drawing.Point(416, 24)
        Me.picAttendance.Name = "picAttendance"
        Me.picAttendance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAttendance.Size = New System.Drawing.Size(100, 52)
        Me.picAttendance.TabIndex = 1
        Me.picAttendance.TabStop = False
        '
        'picTeacherClass
        '
        Me.picTeacherClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picTeacherClass.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTeacherClass.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.picTeacherClass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picTeacherClass.Image = CType(resources.GetObject("picTeacherClass.Image"), System.Drawing.Image)
        Me.picTeacherClass.Location = New System.Drawing.Point(280, 24)
        Me.picTeacherClass.Name = "picTeacherClass"
        Me.picTeacherClass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTeacherClass.Size = New System.Drawing.Size(130, 52)
        Me.picTeacherClass.TabIndex = 0
        Me.picTeacherClass.TabStop = False
        '
        'picOnTheAir
        '
        Me.picOnTheAir.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picOnTheAir.Cursor = System.Windows.Forms.Cursors.Default
        Me.picOnTheAir.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picOnTheAir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picOnTheAir.Image = CType(resources.GetObject("picOnTheAir.Image"), System.Drawing.Image)
        Me.picOnTheAir.Location = New System.Drawing.Point(648, 24)
        Me.picOnTheAir.Name = "picOnTheAir"
        Me.picOnTheAir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picOnTheAir.Size = New System.Drawing.Size(73, 52)
        Me.picOnTheAir.TabIndex = 4
        Me.picOnTheAir.TabStop = False
        '
        'picTeacher
        '
        Me.picTeacher.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.picTeacher.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTeacher.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTeacher.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picTeacher.Location = New System.Drawing.Point(1067, 312)
        Me.picTeacher.Name = "picTeacher"
        Me.picTeacher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTeacher.Size = New System.Drawing.Size(46, 39)
        Me.picTeacher.TabIndex = 18
        Me.picTeacher.TabStop = False
        '
        '_imgStud_big_0
        '
        Me._imgStud_big_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_0.Image = CType(resources.GetObject("_imgStud_big_0.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_0, CType(0, Short))
        Me._imgStud_big_0.Location = New System.Drawing.Point(320, 784)
        Me._imgStud_big_0.Name = "_imgStud_big_0"
        Me._imgStud_big_0.Size = New System.Drawing.Size(64, 56)
        Me._imgStud_big_0.TabIndex = 41
        Me._imgStud_big_0.TabStop = False
        Me._imgStud_big_0.Visible = False
        '
        '_imgStud_big_1
        '
        Me._imgStud_big_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_1.Image = CType(resources.GetObject("_imgStud_big_1.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_1, CType(1, Short))
        Me._imgStud_big_1.Location = New System.Drawing.Point(388, 784)
        Me._imgStud_big_1.Name = "_imgStud_big_1"
        Me._imgStud_big_1.Size = New System.Drawing.Size(64, 56)
        Me._imgStud_big_1.TabIndex = 42
        Me._imgStud_big_1.TabStop = False
        Me._imgStud_big_1.Visible = False
        '
        '_imgStud_big_2
        '
        Me._imgStud_big_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_2.Image = CType(resources.GetObject("_imgStud_big_2.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_2, CType(2, Short))
        Me._imgStud_big_2.Location = New System.Drawing.Point(456, 784)
        Me._imgStud_big_2.Name = "_imgStud_big_2"
        Me._imgStud_big_2.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_2.TabIndex = 43
        Me._imgStud_big_2.TabStop = False
        Me._imgStud_big_2.Visible = False
        '
        '_imgStud_big_3
        '
        Me._imgStud_big_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_3.Image = CType(resources.GetObject("_imgStud_big_3.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_3, CType(3, Short))
        Me._imgStud_big_3.Location = New System.Drawing.Point(524, 784)
        Me._imgStud_big_3.Name = "_imgStud_big_3"
        Me._imgStud_big_3.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_3.TabIndex = 44
        Me._imgStud_big_3.TabStop = False
        Me._imgStud_big_3.Visible = False
        '
        '_imgStud_big_4
        '
        Me._imgStud_big_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_4.Image = CType(resources.GetObject("_imgStud_big_4.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_4, CType(4, Short))
        Me._imgStud_big_4.Location = New System.Drawing.Point(592, 784)
        Me._imgStud_big_4.Name = "_imgStud_big_4"
        Me._imgStud_big_4.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_4.TabIndex = 45
        Me._imgStud_big_4.TabStop = False
        Me._imgStud_big_4.Visible = False
        '
        '_imgStud_big_5
        '
        Me._imgStud_big_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_5.Image = CType(resources.GetObject("_imgStud_big_5.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_5, CType(5, Short))
        Me._imgStud_big_5.Location = New System.Drawing.Point(660, 784)
        Me._imgStud_big_5.Name = "_imgStud_big_5"
        Me._imgStud_big_5.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_5.TabIndex = 46
        Me._imgStud_big_5.TabStop = False
        Me._imgStud_big_5.Visible = False
        '
        '_imgStud_big_6
        '
        Me._imgStud_big_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_6.Image = CType(resources.GetObject("_imgStud_big_6.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_6, CType(6, Short))
        Me._imgStud_big_6.Location = New System.Drawing.Point(728, 784)
        Me._imgStud_big_6.Name = "_imgStud_big_6"
        Me._imgStud_big_6.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_6.TabIndex = 47
        Me._imgStud_big_6.TabStop = False
        Me._imgStud_big_6.Visible = False
        '
        '_imgStud_big_7
        '
        Me._imgStud_big_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_7.Image = CType(resources.GetObject("_imgStud_big_7.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_7, CType(7, Short))
        Me._imgStud_big_7.Location = New System.Drawing.Point(796, 784)
        Me._imgStud_big_7.Name = "_imgStud_big_7"
        Me._imgStud_big_7.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_7.TabIndex = 48
        Me._imgStud_big_7.TabStop = False
        Me._imgStud_big_7.Visible = False
        '
        '_imgStudRec_big_0
        '
        Me._imgStudRec_big_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_0.Image = CType(resources.GetObject("_imgStudRec_big_0.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_0, CType(0, Short))
        Me._imgStudRec_big_0.Location = New System.Drawing.Point(320, 844)
        Me._imgStudRec_big_0.Name = "_imgStudRec_big_0"
        Me._imgStudRec_big_0.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_0.TabIndex = 49
        Me._imgStudRec_big_0.TabStop = False
        Me._imgStudRec_big_0.Visible = False
        '
        '_imgStudRec_big_1
        '
        Me._imgStudRec_big_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_1.Image = CType(resources.GetObject("_imgStudRec_big_1.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_1, CType(1, Short))
        Me._imgStudRec_big_1.Location = New System.Drawing.Point(388, 844)
        Me._imgStudRec_big_1.Name = "_imgStudRec_big_1"
        Me._imgStudRec_big_1.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_1.TabIndex = 50
        Me._imgStudRec_big_1.TabStop = False
        Me._imgStudRec_big_1.Visible = False
        '
        '_imgStudRec_big_2
        '
        Me._imgStudRec_big_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_2.Image = CType(resources.GetObject("_imgStudRec_big_2.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_2, CType(2, Short))
        Me._imgStudRec_big_2.Location = New System.Drawing.Point(456, 844)
        Me._imgStudRec_big_2.Name = "_imgStudRec_big_2"
        Me._imgStudRec_big_2.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_2.TabIndex = 51
        Me._imgStudRec_big_2.TabStop = False
        Me._imgStudRec_big_2.Visible = False
        '
        '_imgStudRec_big_3
        '
        Me._imgStudRec_big_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_3.Image = CType(resources.GetObject("_imgStudRec_big_3.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_3, CType(3, Short))
        Me._imgStudRec_big_3.Location = New System.Drawing.Point(524, 844)
        Me._imgStudRec_big_3.Name = "_imgStudRec_big_3"
        Me._imgStudRec_big_3.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_3.TabIndex = 52
        Me._imgStudRec_big_3.TabStop = False
        Me._imgStudRec_big_3.Visible = False
        '
        '_imgStudRec_big_4
        '
        Me._imgStudRec_big_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_4.Image = CType(resources.GetObject("_imgStudRec_big_4.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_4, CType(4, Short))
        Me._imgStudRec_big_4.Location = New System.Drawing.Point(592, 844)
        Me._imgStudRec_big_4.Name = "_imgStudRec_big_4"
        Me._imgStudRec_big_4.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_4.TabIndex = 53
        Me._imgStudRec_big_4.TabStop = False
        Me._imgStudRec_big_4.Visible = False
        '
        '_imgStudRec_big_5
        '
        Me._imgStudRec_big_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_5.Image = CType(resources.GetObject("_imgStudRec_big_5.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_5, CType(5, Short))
        Me._imgStudRec_big_5.Location = New System.Drawing.Point(660, 844)
        Me._imgStudRec_big_5.Name = "_imgStudRec_big_5"
        Me._imgStudRec_big_5.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_5.TabIndex = 54
        Me._imgStudRec_big_5.TabStop = False
        Me._imgStudRec_big_5.Visible = False
        '
        '_imgStudRec_big_6
        '
        Me._imgStudRec_big_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_6.Image = CType(resources.GetObject("_imgStudRec_big_6.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_6, CType(6, Short))
        Me._imgStudRec_big_6.Location = New System.Drawing.Point(728, 844)
        Me._imgStudRec_big_6.Name = "_imgStudRec_big_6"
        Me._imgStudRec_big_6.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_6.TabIndex = 55
        Me._imgStudRec_big_6.TabStop = False
        Me._imgStudRec_big_6.Visible = False
        '
        '_imgStudRec_big_7
        '
        Me._imgStudRec_big_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_7.Image = CType(resources.GetObject("_imgStudRec_big_7.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_7, CType(7, Short))
        Me._imgStudRec_big_7.Location = New System.Drawing.Point(796, 844)
        Me._imgStudRec_big_7.Name = "_imgStudRec_big_7"
        Me._imgStudRec_big_7.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_7.TabIndex = 56
        Me._imgStudRec_big_7.TabStop = False
        Me._imgStudRec_big_7.Visible = False
        '
        '_imgStud_big_8
        '
        Me._imgStud_big_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_8.Image = CType(resources.GetObject("_imgStud_big_8.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_8, CType(8, Short))
        Me._imgStud_big_8.Location = New System.Drawing.Point(796, 724)
        Me._imgStud_big_8.Name = "_imgStud_big_8"
        Me._imgStud_big_8.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_8.TabIndex = 57
        Me._imgStud_big_8.TabStop = False
        Me._imgStud_big_8.Visible = False
        '
        'lblAppName
        '
        Me.lblAppName.BackColor = System.Drawing.Color.Transparent
        Me.lblAppName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAppName.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppName.ForeColor = System.Drawing.Color.White
        Me.lblAppName.Location = New System.Drawing.Point(645, 174)
        Me.lblAppName.Name = "lblAppName"
        Me.lblAppName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAppName.Size = New System.Drawing.Size(176, 15)
        Me.lblAppName.TabIndex = STATUSBAR_HEIGHT
        Me.lblAppName.Text = "PRIDELIO Lab 100 Configuration"
        '
        '_imgScrollArrowUp_1
        '
        Me._imgScrollArrowUp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgScrollArrowUp_1.Image = CType(resources.GetObject("_imgScrollArrowUp_1.Image"), System.Drawing.Image)
        Me.imgScrollArrowUp.SetIndex(Me._imgScrollArrowUp_1, CType(1, Short))
        Me._imgScrollArrowUp_1.Location = New System.Drawing.Point(161, 878)
        Me._imgScrollArrowUp_1.Name = "_imgScrollArrowUp_1"
        Me._imgScrollArrowUp_1.Size = New System.Drawing.Size(6, 8)
        Me._imgScrollArrowUp_1.TabIndex = 58
        Me._imgScrollArrowUp_1.TabStop = False
        Me._imgScrollArrowUp_1.Visible = False
        '
        '_imgScrollArrowUp_0
        '
        Me._imgScrollArrowUp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgScrollArrowUp_0.Image = CType(resources.GetObject("_imgScrollArrowUp_0.Image"), System.Drawing.Image)
        Me.imgScrollArrowUp.SetIndex(Me._imgScrollArrowUp_0, CType(0, Short))
        Me._imgScrollArrowUp_0.Location = New System.Drawing.Point(154, 878)
        Me._imgScrollArrowUp_0.Name = "_imgScrollArrowUp_0"
        Me._imgScrollArrowUp_0.Size = New System.Drawing.Size(6, 8)
        Me._imgScrollArrowUp_0.TabIndex = 59
        Me._imgScrollArrowUp_0.TabStop = False
        Me._imgScrollArrowUp_0.Visible = False
        '
        '_imgScrollArrowDown_0
        '
        Me._imgScrollArrowDown_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgScrollArrowDown_0.Image = CType(resources.GetObject("_imgScrollArrowDown_0.Image"), System.Drawing.Image)
        Me.imgScrollArrowDown.SetIndex(Me._imgScrollArrowDown_0, CType(0, Short))
        Me._imgScrollArrowDown_0.Location = New System.Drawing.Point(172, 878)
        Me._imgScrollArrowDown_0.Name = "_imgScrollArrowDown_0"
        Me._imgScrollArrowDown_0.Size = New System.Drawing.Size(6, 8)
        Me._imgScrollArrowDown_0.TabIndex = 60
        Me._imgScrollArrowDown_0.TabStop = False
        Me._imgScrollArrowDown_0.Visible = False
        '
        '_imgScrollArrowDown_1
        '
        Me._imgScrollArrowDown_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgScrollArrowDown_1.Image = CType(resources.GetObject("_imgScrollArrowDown_1.Image"), System.Drawing.Image)
        Me.imgScrollArrowDown.SetIndex(Me._imgScrollArrowDown_1, CType(1, Short))
        Me._imgScrollArrowDown_1.Location = New System.Drawing.Point(181, 878)
        Me._imgScrollArrowDown_1.Name = "_imgScrollArrowDown_1"
        Me._imgScrollArrowDown_1.Size = New System.Drawing.Size(6, 8)
        Me._imgScrollArrowDown_1.TabIndex = 61
        Me._imgScrollArrowDown_1.TabStop = False
        Me._imgScrollArrowDown_1.Visible = False
        '
        'lblVersions
        '
        Me.lblVersions.BackColor = System.Drawing.Color.Transparent
        Me.lblVersions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersions.Font = New System.Drawing.Font("Arial Narrow", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersions.ForeColor = System.Drawing.Color.White
        Me.lblVersions.Location = New System.Drawing.Point(110, 30)
        Me.lblVersions.Name = "lblVersions"
        Me.lblVersions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersions.Size = New System.Drawing.Size(153, 17)
        Me.lblVersions.TabIndex = 29
        Me.lblVersions.Text = "lblElice"
        '
        'lblMSUVer
        '
        Me.lblMSUVer.AutoSize = True
        Me.lblMSUVer.BackColor = System.Drawing.Color.Transparent
        Me.lblMSUVer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMSUVer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMSUVer.ForeColor = System.Drawing.Color.White
        Me.lblMSUVer.Location = New System.Drawing.Point(800, 528)
        Me.lblMSUVer.Name = "lblMSUVer"
        Me.lblMSUVer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMSUVer.Size = New System.Drawing.Size(0, 14)
        Me.lblMSUVer.TabIndex = 28
        '
        'lblMSU
        '
        Me.lblMSU.BackColor = System.Drawing.Color.Transparent
        Me.lblMSU.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMSU.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMSU.ForeColor = System.Drawing.Color.White
        Me.lblMSU.Location = New System.Drawing.Point(696, 528)
        Me.lblMSU.Name = "lblMSU"
        Me.lblMSU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMSU.Size = New System.Drawing.Size(89, 14)
        Me.lblMSU.TabIndex = 27
        Me.lblMSU.Text = "lblMSU"
        '
        'lblCUVer
        '
        Me.lblCUVer.AutoSize = True
        Me.lblCUVer.BackColor = System.Drawing.Color.Transparent
        Me.lblCUVer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCUVer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCUVer.ForeColor = System.Drawing.Color.White
        Me.lblCUVer.Location = New System.Drawing.Point(214, 84)
        Me.lblCUVer.Name = "lblCUVer"
        Me.lblCUVer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCUVer.Size = New System.Drawing.Size(0, 14)
        Me.lblCUVer.TabIndex = 26
        '
        'lblCU
        '
        Me.lblCU.AutoSize = True
        Me.lblCU.BackColor = System.Drawing.Color.Transparent
        Me.lblCU.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCU.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCU.ForeColor = System.Drawing.Color.White
        Me.lblCU.Location = New System.Drawing.Point(110, 84)
        Me.lblCU.Name = "lblCU"
        Me.lblCU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCU.Size = New System.Drawing.Size(30, 15)
        Me.lblCU.TabIndex = 25
        Me.lblCU.Text = "lblCU"
        '
        'lblSMVer
        '
        Me.lblSMVer.AutoSize = True
        Me.lblSMVer.BackColor = System.Drawing.Color.Transparent
        Me.lblSMVer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMVer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMVer.ForeColor = System.Drawing.Color.White
        Me.lblSMVer.Location = New System.Drawing.Point(214, 68)
        Me.lblSMVer.Name = "lblSMVer"
        Me.lblSMVer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMVer.Size = New System.Drawing.Size(0, 14)
        Me.lblSMVer.TabIndex = 24
        '
        'lblSM
        '
        Me.lblSM.AutoSize = True
        Me.lblSM.BackColor = System.Drawing.Color.Transparent
        Me.lblSM.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSM.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSM.ForeColor = System.Drawing.Color.White
        Me.lblSM.Location = New System.Drawing.Point(110, 67)
        Me.lblSM.Name = "lblSM"
        Me.lblSM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSM.Size = New System.Drawing.Size(30, 15)
        Me.lblSM.TabIndex = 23
        Me.lblSM.Text = "lblSM"
        '
        'lblEliceVer
        '
        Me.lblEliceVer.AutoSize = True
        Me.lblEliceVer.BackColor = System.Drawing.Color.Transparent
        Me.lblEliceVer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEliceVer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEliceVer.ForeColor = System.Drawing.Color.White
        Me.lblEliceVer.Location = New System.Drawing.Point(214, 52)
        Me.lblEliceVer.Name = "lblEliceVer"
        Me.lblEliceVer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEliceVer.Size = New System.Drawing.Size(0, 14)
        Me.lblEliceVer.TabIndex = 22
        '
        'lblElice
        '
        Me.lblElice.AutoSize = True
        Me.lblElice.BackColor = System.Drawing.Color.Transparent
        Me.lblElice.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblElice.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElice.ForeColor = System.Drawing.Color.White
        Me.lblElice.Location = New System.Drawing.Point(110, 49)
        Me.lblElice.Name = "lblElice"
        Me.lblElice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblElice.Size = New System.Drawing.Size(36, 15)
        Me.lblElice.TabIndex = 21
        Me.lblElice.Text = "lblElice"
        '
        'imgBorderRight
        '
        Me.imgBorderRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBorderRight.Image = CType(resources.GetObject("imgBorderRight.Image"), System.Drawing.Image)
        Me.imgBorderRight.Location = New System.Drawing.Point(576, 88)
        Me.imgBorderRight.Name = "imgBorderRight"
        Me.imgBorderRight.Size = New System.Drawing.Size(300, 518)
        Me.imgBorderRight.TabIndex = 62
        Me.imgBorderRight.TabStop = False
        '
        'lblTeacherPair
        '
        Me.lblTeacherPair.BackColor = System.Drawing.Color.Transparent
        Me.lblTeacherPair.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTeacherPair.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeacherPair.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTeacherPair.Location = New System.Drawing.Point(1064, 366)
        Me.lblTeacherPair.Name = "lblTeacherPair"
        Me.lblTeacherPair.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTeacherPair.Size = New System.Drawing.Size(79, 14)
        Me.lblTeacherPair.TabIndex = 20
        Me.lblTeacherPair.Text = "lblTeacherPair"
        '
        'lblTeacherName
        '
        Me.lblTeacherName.BackColor = System.Drawing.Color.Transparent
        Me.lblTeacherName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTeacherName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeacherName.ForeColor = System.Drawing.Color.Black
        Me.lblTeacherName.Location = New System.Drawing.Point(1064, 354)
        Me.lblTeacherName.Name = "lblTeacherName"
        Me.lblTeacherName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTeacherName.Size = New System.Drawing.Size(78, 13)
        Me.lblTeacherName.TabIndex = 19
        Me.lblTeacherName.Tag = "1000"
        Me.lblTeacherName.Text = "lblTeacherName"
        '
        '_imgMBClose_2
        '
        Me._imgMBClose_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose_2.Image = CType(resources.GetObject("_imgMBClose_2.Image"), System.Drawing.Image)
        Me.imgMBClose.SetIndex(Me._imgMBClose_2, CType(2, Short))
        Me._imgMBClose_2.Location = New System.Drawing.Point(176, 728)
        Me._imgMBClose_2.Name = "_imgMBClose_2"
        Me._imgMBClose_2.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose_2.TabIndex = 63
        Me._imgMBClose_2.TabStop = False
        Me._imgMBClose_2.Visible = False
        '
        '_imgMBClose_1
        '
        Me._imgMBClose_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose_1.Image = CType(resources.GetObject("_imgMBClose_1.Image"), System.Drawing.Image)
        Me.imgMBClose.SetIndex(Me._imgMBClose_1, CType(1, Short))
        Me._imgMBClose_1.Location = New System.Drawing.Point(176, 712)
        Me._imgMBClose_1.Name = "_imgMBClose_1"
        Me._imgMBClose_1.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose_1.TabIndex = 64
        Me._imgMBClose_1.TabStop = False
        Me._imgMBClose_1.Visible = False
        '
        '_imgMBClose_0
        '
        Me._imgMBClose_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose_0.Image = CType(resources.GetObject("_imgMBClose_0.Image"), System.Drawing.Image)
        Me.imgMBClose.SetIndex(Me._imgMBClose_0, CType(0, Short))
        Me._imgMBClose_0.Location = New System.Drawing.Point(176, 696)
        Me._imgMBClose_0.Name = "_imgMBClose_0"
        Me._imgMBClose_0.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose_0.TabIndex = 65
        Me._imgMBClose_0.TabStop = False
        Me._imgMBClose_0.Visible = False
        '
        '_imgMBClose_3
        '
        Me._imgMBClose_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose_3.Image = CType(resources.GetObject("_imgMBClose_3.Image"), System.Drawing.Image)
        Me.imgMBClose.SetIndex(Me._imgMBClose_3, CType(3, Short))
        Me._imgMBClose_3.Location = New System.Drawing.Point(176, 744)
        Me._imgMBClose_3.Name = "_imgMBClose_3"
        Me._imgMBClose_3.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose_3.TabIndex = 66
        Me._imgMBClose_3.TabStop = False
        Me._imgMBClose_3.Visible = False
        '
        '_imgBtnCloseSes_3
        '
        Me._imgBtnCloseSes_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnCloseSes_3.Image = CType(resources.GetObject("_imgBtnCloseSes_3.Image"), System.Drawing.Image)
        Me.imgBtnCloseSes.SetIndex(Me._imgBtnCloseSes_3, CType(3, Short))
        Me._imgBtnCloseSes_3.Location = New System.Drawing.Point(920, 560)
        Me._imgBtnCloseSes_3.Name = "_imgBtnCloseSes_3"
        Me._imgBtnCloseSes_3.Size = New System.Drawing.Size(217, 19)
        Me._imgBtnCloseSes_3.TabIndex = 67
        Me._imgBtnCloseSes_3.TabStop = False
        Me._imgBtnCloseSes_3.Visible = False
        '
        '_imgBtnCloseSes_2
        '
        Me._imgBtnCloseSes_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnCloseSes_2.Image = CType(resources.GetObject("_imgBtnCloseSes_2.Image"), System.Drawing.Image)
        Me.imgBtnCloseSes.SetIndex(Me._imgBtnCloseSes_2, CType(2, Short))
        Me._imgBtnCloseSes_2.Location = New System.Drawing.Point(912, 552)
        Me._imgBtnCloseSes_2.Name = "_imgBtnCloseSes_2"
        Me._imgBtnCloseSes_2.Size = New System.Drawing.Size(217, 19)
        Me._imgBtnCloseSes_2.TabIndex = 68
        Me._imgBtnCloseSes_2.TabStop = False
        Me._imgBtnCloseSes_2.Visible = False
        '
        '_imgBtn3300_3
        '
        Me._imgBtn3300_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn3300_3.Image = CType(resources.GetObject("_imgBtn3300_3.Image"), System.Drawing.Image)
        Me.imgBtn3300.SetIndex(Me._imgBtn3300_3, CType(3, Short))
        Me._imgBtn3300_3.Location = New System.Drawing.Point(920, 512)
        Me._imgBtn3300_3.Name = "_imgBtn3300_3"
        Me._imgBtn3300_3.Size = New System.Drawing.Size(217, 19)
        Me._imgBtn3300_3.TabIndex = 69
        Me._imgBtn3300_3.TabStop = False
        Me._imgBtn3300_3.Visible = False
        '
        '_imgBtn3300_2
        '
        Me._imgBtn3300_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn3300_2.Image = CType(resources.GetObject("_imgBtn3300_2.Image"), System.Drawing.Image)
        Me.imgBtn3300.SetIndex(Me._imgBtn3300_2, CType(2, Short))
        Me._imgBtn3300_2.Location = New System.Drawing.Point(912, 504)
        Me._imgBtn3300_2.Name = "_imgBtn3300_2"
        Me._imgBtn3300_2.Size = New System.Drawing.Size(217, 19)
        Me._imgBtn3300_2.TabIndex = 70
        Me._imgBtn3300_2.TabStop = False
        Me._imgBtn3300_2.Visible = False
        '
        '_imgBtn2700_3
        '
        Me._imgBtn2700_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2700_3.Image = CType(resources.GetObject("_imgBtn2700_3.Image"), System.Drawing.Image)
        Me.imgBtn2700.SetIndex(Me._imgBtn2700_3, CType(3, Short))
        Me._imgBtn2700_3.Location = New System.Drawing.Point(920, 456)
        Me._imgBtn2700_3.Name = "_imgBtn2700_3"
        Me._imgBtn2700_3.Size = New System.Drawing.Size(180, 19)
        Me._imgBtn2700_3.TabIndex = 71
        Me._imgBtn2700_3.TabStop = False
        Me._imgBtn2700_3.Visible = False
        '
        '_imgBtn2700_2
        '
        Me._imgBtn2700_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2700_2.Image = CType(resources.GetObject("_imgBtn2700_2.Image"), System.Drawing.Image)
        Me.imgBtn2700.SetIndex(Me._imgBtn2700_2, CType(2, Short))
        Me._imgBtn2700_2.Location = New System.Drawing.Point(912, 448)
        Me._imgBtn2700_2.Name = "_imgBtn2700_2"
        Me._imgBtn2700_2.Size = New System.Drawing.Size(180, 19)
        Me._imgBtn2700_2.TabIndex = 72
        Me._imgBtn2700_2.TabStop = False
        Me._imgBtn2700_2.Visible = False
        '
        '_imgBtn2000_3
        '
        Me._imgBtn2000_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2000_3.Image = CType(resources.GetObject("_imgBtn2000_3.Image"), System.Drawing.Image)
        Me.imgBtn2000.SetIndex(Me._imgBtn2000_3, CType(3, Short))
        Me._imgBtn2000_3.Location = New System.Drawing.Point(920, 408)
        Me._imgBtn2000_3.Name = "_imgBtn2000_3"
        Me._imgBtn2000_3.Size = New System.Drawing.Size(135, 19)
        Me._imgBtn2000_3.TabIndex = 73
        Me._imgBtn2000_3.TabStop = False
        Me._imgBtn2000_3.Visible = False
        '
        '_imgBtn2000_2
        '
        Me._imgBtn2000_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2000_2.Image = CType(resources.GetObject("_imgBtn2000_2.Image"), System.Drawing.Image)
        Me.imgBtn2000.SetIndex(Me._imgBtn2000_2, CType(2, Short))
        Me._imgBtn2000_2.Location = New System.Drawing.Point(912, 400)
        Me._imgBtn2000_2.Name = "_imgBtn2000_2"
        Me._imgBtn2000_2.Size = New System.Drawing.Size(135, 19)
        Me._imgBtn2000_2.TabIndex = 74
        Me._imgBtn2000_2.TabStop = False
        Me._imgBtn2000_2.Visible = False
        '
        '_imgBtn1500_3
        '
        Me._imgBtn1500_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1500_3.Image = CType(resources.GetObject("_imgBtn1500_3.Image"), System.Drawing.Image)
        Me.imgBtn1500.SetIndex(Me._imgBtn1500_3, CType(3, Short))
        Me._imgBtn1500_3.Location = New System.Drawing.Point(920, 360)
        Me._imgBtn1500_3.Name = "_imgBtn1500_3"
        Me._imgBtn1500_3.Size = New System.Drawing.Size(105, 19)
        Me._imgBtn1500_3.TabIndex = 75
        Me._imgBtn1500_3.TabStop = False
        Me._imgBtn1500_3.Visible = False
        '
        '_imgBtn1500_2
        '
        Me._imgBtn1500_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1500_2.Image = CType(resources.GetObject("_imgBtn1500_2.Image"), System.Drawing.Image)
        Me.imgBtn1500.SetIndex(Me._imgBtn1500_2, CType(2, Short))
        Me._imgBtn1500_2.Location = New System.Drawing.Point(912, 352)
        Me._imgBtn1500_2.Name = "_imgBtn1500_2"
        Me._imgBtn1500_2.Size = New System.Drawing.Size(105, 19)
        Me._imgBtn1500_2.TabIndex = 76
        Me._imgBtn1500_2.TabStop = False
        Me._imgBtn1500_2.Visible = False
        '
        '_imgBtn1000_3
        '
        Me._imgBtn1000_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1000_3.Image = CType(resources.GetObject("_imgBtn1000_3.Image"), System.Drawing.Image)
        Me.imgBtn1000.SetIndex(Me._imgBtn1000_3, CType(3, Short))
        Me._imgBtn1000_3.Location = New System.Drawing.Point(920, 312)
        Me._imgBtn1000_3.Name = "_imgBtn1000_3"
        Me._imgBtn1000_3.Size = New System.Drawing.Size(67, 19)
        Me._imgBtn1000_3.TabIndex = 77
        Me._imgBtn1000_3.TabStop = False
        Me._imgBtn1000_3.Visible = False
        '
        '_imgBtn1000_2
        '
        Me._imgBtn1000_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1000_2.Image = CType(resources.GetObject("_imgBtn1000_2.Image"), System.Drawing.Image)
        Me.imgBtn1000.SetIndex(Me._imgBtn1000_2, CType(2, Short))
        Me._imgBtn1000_2.Location = New System.Drawing.Point(912, 304)
        Me._imgBtn1000_2.Name = "_imgBtn1000_2"
        Me._imgBtn1000_2.Size = New System.Drawing.Size(67, 19)
        Me._imgBtn1000_2.TabIndex = 78
        Me._imgBtn1000_2.TabStop = False
        Me._imgBtn1000_2.Visible = False
        '
        'imgICOSource
        '
        Me.imgICOSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgICOSource.Image = CType(resources.GetObject("imgICOSource.Image"), System.Drawing.Image)
        Me.imgICOSource.Location = New System.Drawing.Point(STATUSBAR_HEIGHT, 932)
        Me.imgICOSource.Name = "imgICOSource"
        Me.imgICOSource.Size = New System.Drawing.Size(32, 32)
        Me.imgICOSource.TabIndex = 79
        Me.imgICOSource.TabStop = False
        Me.imgICOSource.Visible = False
        '
        'imgICOAnswer
        '
        Me.imgICOAnswer.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgICOAnswer.Image = CType(resources.GetObject("imgICOAnswer.Image"), System.Drawing.Image)
        Me.imgICOAnswer.Location = New System.Drawing.Point(STATUSBAR_HEIGHT, 908)
        Me.imgICOAnswer.Name = "imgICOAnswer"
        Me.imgICOAnswer.Size = New System.Drawing.Size(32, 32)
        Me.imgICOAnswer.TabIndex = 80
        Me.imgICOAnswer.TabStop = False
        Me.imgICOAnswer.Visible = False
        '
        '_imgBtn3300_1
        '
        Me._imgBtn3300_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn3300_1.Image = CType(resources.GetObject("_imgBtn3300_1.Image"), System.Drawing.Image)
        Me.imgBtn3300.SetIndex(Me._imgBtn3300_1, CType(1, Short))
        Me._imgBtn3300_1.Location = New System.Drawing.Point(904, 496)
        Me._imgBtn3300_1.Name = "_imgBtn3300_1"
        Me._imgBtn3300_1.Size = New System.Drawing.Size(217, 19)
        Me._imgBtn3300_1.TabIndex = 81
        Me._imgBtn3300_1.TabStop = False
        Me._imgBtn3300_1.Visible = False
        '
        '_imgDD_1
        '
        Me._imgDD_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgDD_1.Image = CType(resources.GetObject("_imgDD_1.Image"), System.Drawing.Image)
        Me.imgDD.SetIndex(Me._imgDD_1, CType(1, Short))
        Me._imgDD_1.Location = New System.Drawing.Point(96, 876)
        Me._imgDD_1.Name = "_imgDD_1"
        Me._imgDD_1.Size = New System.Drawing.Size(12, 13)
        Me._imgDD_1.TabIndex = 82
        Me._imgDD_1.TabStop = False
        Me._imgDD_1.Visible = False
        '
        '_imgDD_2
        '
        Me._imgDD_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgDD_2.Image = CType(resources.GetObject("_imgDD_2.Image"), System.Drawing.Image)
        Me.imgDD.SetIndex(Me._imgDD_2, CType(2, Short))
        Me._imgDD_2.Location = New System.Drawing.Point(112, 876)
        Me._imgDD_2.Name = "_imgDD_2"
        Me._imgDD_2.Size = New System.Drawing.Size(12, 13)
        Me._imgDD_2.TabIndex = 83
        Me._imgDD_2.TabStop = False
        Me._imgDD_2.Visible = False
        '
        '_imgDD_3
        '
        Me._imgDD_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgDD_3.Image = CType(resources.GetObject("_imgDD_3.Image"), System.Drawing.Image)
        Me.imgDD.SetIndex(Me._imgDD_3, CType(3, Short))
        Me._imgDD_3.Location = New System.Drawing.Point(128, 876)
        Me._imgDD_3.Name = "_imgDD_3"
        Me._imgDD_3.Size = New System.Drawing.Size(12, 13)
        Me._imgDD_3.TabIndex = 84
        Me._imgDD_3.TabStop = False
        Me._imgDD_3.Visible = False
        '
        '_imgDD_0
        '
        Me._imgDD_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgDD_0.Image = CType(resources.GetObject("_imgDD_0.Image"), System.Drawing.Image)
        Me.imgDD.SetIndex(Me._imgDD_0, CType(0, Short))
        Me._imgDD_0.Location = New System.Drawing.Point(80, 876)
        Me._imgDD_0.Name = "_imgDD_0"
        Me._imgDD_0.Size = New System.Drawing.Size(12, 13)
        Me._imgDD_0.TabIndex = 85
        Me._imgDD_0.TabStop = False
        Me._imgDD_0.Visible = False
        '
        '_imgBtn2700_1
        '
        Me._imgBtn2700_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2700_1.Image = CType(resources.GetObject("_imgBtn2700_1.Image"), System.Drawing.Image)
        Me.imgBtn2700.SetIndex(Me._imgBtn2700_1, CType(1, Short))
        Me._imgBtn2700_1.Location = New System.Drawing.Point(904, 440)
        Me._imgBtn2700_1.Name = "_imgBtn2700_1"
        Me._imgBtn2700_1.Size = New System.Drawing.Size(180, 19)
        Me._imgBtn2700_1.TabIndex = 86
        Me._imgBtn2700_1.TabStop = False
        Me._imgBtn2700_1.Visible = False
        '
        '_imgBtn2700_0
        '
        Me._imgBtn2700_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2700_0.Image = CType(resources.GetObject("_imgBtn2700_0.Image"), System.Drawing.Image)
        Me.imgBtn2700.SetIndex(Me._imgBtn2700_0, CType(0, Short))
        Me._imgBtn2700_0.Location = New System.Drawing.Point(896, 432)
        Me._imgBtn2700_0.Name = "_imgBtn2700_0"
        Me._imgBtn2700_0.Size = New System.Drawing.Size(180, 19)
        Me._imgBtn2700_0.TabIndex = 87
        Me._imgBtn2700_0.TabStop = False
        Me._imgBtn2700_0.Visible = False
        '
        '_imgBtnCloseSes_1
        '
        Me._imgBtnCloseSes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnCloseSes_1.Image = CType(resources.GetObject("_imgBtnCloseSes_1.Image"), System.Drawing.Image)
        Me.imgBtnCloseSes.SetIndex(Me._imgBtnCloseSes_1, CType(1, Short))
        Me._imgBtnCloseSes_1.Location = New System.Drawing.Point(904, 544)
        Me._imgBtnCloseSes_1.Name = "_imgBtnCloseSes_1"
        Me._imgBtnCloseSes_1.Size = New System.Drawing.Size(217, 19)
        Me._imgBtnCloseSes_1.TabIndex = 88
        Me._imgBtnCloseSes_1.TabStop = False
        Me._imgBtnCloseSes_1.Visible = False
        '
        '_imgBtnCloseSes_0
        '
        Me._imgBtnCloseSes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnCloseSes_0.Image = CType(resources.GetObject("_imgBtnCloseSes_0.Image"), System.Drawing.Image)
        Me.imgBtnCloseSes.SetIndex(Me._imgBtnCloseSes_0, CType(0, Short))
        Me._imgBtnCloseSes_0.Location = New System.Drawing.Point(896, 536)
        Me._imgBtnCloseSes_0.Name = "_imgBtnCloseSes_0"
        Me._imgBtnCloseSes_0.Size = New System.Drawing.Size(217, 19)
        Me._imgBtnCloseSes_0.TabIndex = 89
        Me._imgBtnCloseSes_0.TabStop = False
        Me._imgBtnCloseSes_0.Visible = False
        '
        '_imgBtn3300_0
        '
        Me._imgBtn3300_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn3300_0.Image = CType(resources.GetObject("_imgBtn3300_0.Image"), System.Drawing.Image)
        Me.imgBtn3300.SetIndex(Me._imgBtn3300_0, CType(0, Short))
        Me._imgBtn3300_0.Location = New System.Drawing.Point(896, 488)
        Me._imgBtn3300_0.Name = "_imgBtn3300_0"
        Me._imgBtn3300_0.Size = New System.Drawing.Size(217, 19)
        Me._imgBtn3300_0.TabIndex = 90
        Me._imgBtn3300_0.TabStop = False
        Me._imgBtn3300_0.Visible = False
        '
        'imgICOGroupSelect
        '
        Me.imgICOGroupSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgICOGroupSelect.Image = CType(resources.GetObject("imgICOGroupSelect.Image"), System.Drawing.Image)
        Me.imgICOGroupSelect.Location = New System.Drawing.Point(8, 948)
        Me.imgICOGroupSelect.Name = "imgICOGroupSelect"
        Me.imgICOGroupSelect.Size = New System.Drawing.Size(32, 32)
        Me.imgICOGroupSelect.TabIndex = 91
        Me.imgICOGroupSelect.TabStop = False
        Me.imgICOGroupSelect.Visible = False
        '
        '_imgBtn2000_1
        '
        Me._imgBtn2000_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2000_1.Image = CType(resources.GetObject("_imgBtn2000_1.Image"), System.Drawing.Image)
        Me.imgBtn2000.SetIndex(Me._imgBtn2000_1, CType(1, Short))
        Me._imgBtn2000_1.Location = New System.Drawing.Point(904, 392)
        Me._imgBtn2000_1.Name = "_imgBtn2000_1"
        Me._imgBtn2000_1.Size = New System.Drawing.Size(135, 19)
        Me._imgBtn2000_1.TabIndex = 92
        Me._imgBtn2000_1.TabStop = False
        Me._imgBtn2000_1.Visible = False
        '
        '_imgBtn1500_1
        '
        Me._imgBtn1500_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1500_1.Image = CType(resources.GetObject("_imgBtn1500_1.Image"), System.Drawing.Image)
        Me.imgBtn1500.SetIndex(Me._imgBtn1500_1, CType(1, Short))
        Me._imgBtn1500_1.Location = New System.Drawing.Point(904, 344)
        Me._imgBtn1500_1.Name = "_imgBtn1500_1"
        Me._imgBtn1500_1.Size = New System.Drawing.Size(105, 19)
        Me._imgBtn1500_1.TabIndex = 93
        Me._imgBtn1500_1.TabStop = False
        Me._imgBtn1500_1.Visible = False
        '
        '_imgBtn1000_1
        '
        Me._imgBtn1000_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1000_1.Image = CType(resources.GetObject("_imgBtn1000_1.Image"), System.Drawing.Image)
        Me.imgBtn1000.SetIndex(Me._imgBtn1000_1, CType(1, Short))
        Me._imgBtn1000_1.Location = New System.Drawing.Point(904, 296)
        Me._imgBtn1000_1.Name = "_imgBtn1000_1"
        Me._imgBtn1000_1.Size = New System.Drawing.Size(67, 19)
        Me._imgBtn1000_1.TabIndex = 94
        Me._imgBtn1000_1.TabStop = False
        Me._imgBtn1000_1.Visible = False
        '
        '_imgStudRec_7
        '
        Me._imgStudRec_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_7.Image = CType(resources.GetObject("_imgStudRec_7.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_7, CType(7, Short))
        Me._imgStudRec_7.Location = New System.Drawing.Point(656, 728)
        Me._imgStudRec_7.Name = "_imgStudRec_7"
        Me._imgStudRec_7.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStudRec_7.TabIndex = 95
        Me._imgStudRec_7.TabStop = False
        Me._imgStudRec_7.Visible = False
        '
        '_imgStudRec_6
        '
        Me._imgStudRec_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_6.Image = CType(resources.GetObject("_imgStudRec_6.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_6, CType(6, Short))
        Me._imgStudRec_6.Location = New System.Drawing.Point(608, 728)
        Me._imgStudRec_6.Name = "_imgStudRec_6"
        Me._imgStudRec_6.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStudRec_6.TabIndex = 96
        Me._imgStudRec_6.TabStop = False
        Me._imgStudRec_6.Visible = False
        '
        '_imgStudRec_5
        '
        Me._imgStudRec_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_5.Image = CType(resources.GetObject("_imgStudRec_5.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_5, CType(5, Short))
        Me._imgStudRec_5.Location = New System.Drawing.Point(560, 728)
        Me._imgStudRec_5.Name = "_imgStudRec_5"
        Me._imgStudRec_5.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStudRec_5.TabIndex = 97
        Me._imgStudRec_5.TabStop = False
        Me._imgStudRec_5.Visible = False
        '
        '_imgStudRec_4
        '
        Me._imgStudRec_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_4.Image = CType(resources.GetObject("_imgStudRec_4.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_4, CType(4, Short))
        Me._imgStudRec_4.Location = New System.Drawing.Point(512, 728)
        Me._imgStudRec_4.Name = "_imgStudRec_4"
        Me._imgStudRec_4.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStudRec_4.TabIndex = 98
        Me._imgStudRec_4.TabStop = False
        Me._imgStudRec_4.Visible = False
        '
        '_imgStudRec_3
        '
        Me._imgStudRec_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_3.Image = CType(resources.GetObject("_imgStudRec_3.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_3, CType(3, Short))
        Me._imgStudRec_3.Location = New System.Drawing.Point(464, 728)
        Me._imgStudRec_3.Name = "_imgStudRec_3"
        Me._imgStudRec_3.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStudRec_3.TabIndex = 99
        Me._imgStudRec_3.TabStop = False
        Me._imgStudRec_3.Visible = False
        '
        '_imgStudRec_2
        '
        Me._imgStudRec_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_2.Image = CType(resources.GetObject("_imgStudRec_2.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_2, CType(2, Short))
        Me._imgStudRec_2.Location = New System.Drawing.Point(416, 728)
        Me._imgStudRec_2.Name = "_imgStudRec_2"
        Me._imgStudRec_2.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStudRec_2.TabIndex = 100
        Me._imgStudRec_2.TabStop = False
        Me._imgStudRec_2.Visible = False
        '
        '_imgStudRec_1
        '
        Me._imgStudRec_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_1.Image = CType(resources.GetObject("_imgStudRec_1.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_1, CType(1, Short))
        Me._imgStudRec_1.Location = New System.Drawing.Point(368, 728)
        Me._imgStudRec_1.Name = "_imgStudRec_1"
        Me._imgStudRec_1.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStudRec_1.TabIndex = 101
        Me._imgStudRec_1.TabStop = False
        Me._imgStudRec_1.Visible = False
        '
        '_imgStudRec_0
        '
        Me._imgStudRec_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_0.Image = CType(resources.GetObject("_imgStudRec_0.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_0, CType(0, Short))
        Me._imgStudRec_0.Location = New System.Drawing.Point(320, 728)
        Me._imgStudRec_0.Name = "_imgStudRec_0"
        Me._imgStudRec_0.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStudRec_0.TabIndex = 102
        Me._imgStudRec_0.TabStop = False
        Me._imgStudRec_0.Visible = False
        '
        '_imgMainMenu_2
        '
        Me._imgMainMenu_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMainMenu_2.Image = CType(resources.GetObject("_imgMainMenu_2.Image"), System.Drawing.Image)
        Me.imgMainMenu.SetIndex(Me._imgMainMenu_2, CType(2, Short))
        Me._imgMainMenu_2.Location = New System.Drawing.Point(32, 984)
        Me._imgMainMenu_2.Name = "_imgMainMenu_2"
        Me._imgMainMenu_2.Size = New System.Drawing.Size(95, 52)
        Me._imgMainMenu_2.TabIndex = 104
        Me._imgMainMenu_2.TabStop = False
        Me._imgMainMenu_2.Visible = False
        '
        '_imgMainMenu_1
        '
        Me._imgMainMenu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMainMenu_1.Image = CType(resources.GetObject("_imgMainMenu_1.Image"), System.Drawing.Image)
        Me.imgMainMenu.SetIndex(Me._imgMainMenu_1, CType(1, Short))
        Me._imgMainMenu_1.Location = New System.Drawing.Point(64, 984)
        Me._imgMainMenu_1.Name = "_imgMainMenu_1"
        Me._imgMainMenu_1.Size = New System.Drawing.Size(95, 52)
        Me._imgMainMenu_1.TabIndex = 105
        Me._imgMainMenu_1.TabStop = False
        Me._imgMainMenu_1.Visible = False
        '
        '_imgMainMenu_0
        '
        Me._imgMainMenu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMainMenu_0.Image = CType(resources.GetObject("_imgMainMenu_0.Image"), System.Drawing.Image)
        Me.imgMainMenu.SetIndex(Me._imgMainMenu_0, CType(0, Short))
        Me._imgMainMenu_0.Location = New System.Drawing.Point(8, 984)
        Me._imgMainMenu_0.Name = "_imgMainMenu_0"
        Me._imgMainMenu_0.Size = New System.Drawing.Size(95, 52)
        Me._imgMainMenu_0.TabIndex = 106
        Me._imgMainMenu_0.TabStop = False
        Me._imgMainMenu_0.Visible = False
        '
        'imgCornerUpLeft
        '
        Me.imgCornerUpLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCornerUpLeft.Image = CType(resources.GetObject("imgCornerUpLeft.Image"), System.Drawing.Image)
        Me.imgCornerUpLeft.Location = New System.Drawing.Point(0, 24)
        Me.imgCornerUpLeft.Name = "imgCornerUpLeft"
        Me.imgCornerUpLeft.Size = New System.Drawing.Size(181, 52)
        Me.imgCornerUpLeft.TabIndex = 107
        Me.imgCornerUpLeft.TabStop = False
        '
        '_imgStud_8
        '
        Me._imgStud_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_8.Image = CType(resources.GetObject("_imgStud_8.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_8, CType(8, Short))
        Me._imgStud_8.Location = New System.Drawing.Point(704, 680)
        Me._imgStud_8.Name = "_imgStud_8"
        Me._imgStud_8.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStud_8.TabIndex = 108
        Me._imgStud_8.TabStop = False
        Me._imgStud_8.Visible = False
        '
        '_imgStud_7
        '
        Me._imgStud_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_7.Image = CType(resources.GetObject("_imgStud_7.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_7, CType(7, Short))
        Me._imgStud_7.Location = New System.Drawing.Point(656, 680)
        Me._imgStud_7.Name = "_imgStud_7"
        Me._imgStud_7.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStud_7.TabIndex = 109
        Me._imgStud_7.TabStop = False
        Me._imgStud_7.Visible = False
        '
        '_imgStud_6
        '
        Me._imgStud_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_6.Image = CType(resources.GetObject("_imgStud_6.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_6, CType(6, Short))
        Me._imgStud_6.Location = New System.Drawing.Point(608, 680)
        Me._imgStud_6.Name = "_imgStud_6"
        Me._imgStud_6.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStud_6.TabIndex = 110
        Me._imgStud_6.TabStop = False
        Me._imgStud_6.Visible = False
        '
        '_imgStud_5
        '
        Me._imgStud_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_5.Image = CType(resources.GetObject("_imgStud_5.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_5, CType(5, Short))
        Me._imgStud_5.Location = New System.Drawing.Point(560, 680)
        Me._imgStud_5.Name = "_imgStud_5"
        Me._imgStud_5.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStud_5.TabIndex = 111
        Me._imgStud_5.TabStop = False
        Me._imgStud_5.Visible = False
        '
        '_imgStud_4
        '
        Me._imgStud_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_4.Image = CType(resources.GetObject("_imgStud_4.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_4, CType(4, Short))
        Me._imgStud_4.Location = New System.Drawing.Point(512, 680)
        Me._imgStud_4.Name = "_imgStud_4"
        Me._imgStud_4.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStud_4.TabIndex = 112
        Me._imgStud_4.TabStop = False
        Me._imgStud_4.Visible = False
        '
        '_imgStud_3
        '
        Me._imgStud_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_3.Image = CType(resources.GetObject("_imgStud_3.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_3, CType(3, Short))
        Me._imgStud_3.Location = New System.Drawing.Point(464, 680)
        Me._imgStud_3.Name = "_imgStud_3"
        Me._imgStud_3.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStud_3.TabIndex = 113
        Me._imgStud_3.TabStop = False
        Me._imgStud_3.Visible = False
        '
        '_imgStud_2
        '
        Me._imgStud_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_2.Image = CType(resources.GetObject("_imgStud_2.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_2, CType(2, Short))
        Me._imgStud_2.Location = New System.Drawing.Point(416, 680)
        Me._imgStud_2.Name = "_imgStud_2"
        Me._imgStud_2.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStud_2.TabIndex = 114
        Me._imgStud_2.TabStop = False
        Me._imgStud_2.Visible = False
        '
        '_imgStud_1
        '
        Me._imgStud_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_1.Image = CType(resources.GetObject("_imgStud_1.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_1, CType(1, Short))
        Me._imgStud_1.Location = New System.Drawing.Point(368, 680)
        Me._imgStud_1.Name = "_imgStud_1"
        Me._imgStud_1.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStud_1.TabIndex = 115
        Me._imgStud_1.TabStop = False
        Me._imgStud_1.Visible = False
        '
        '_imgStud_0
        '
        Me._imgStud_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_0.Image = CType(resources.GetObject("_imgStud_0.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_0, CType(0, Short))
        Me._imgStud_0.Location = New System.Drawing.Point(320, 680)
        Me._imgStud_0.Name = "_imgStud_0"
        Me._imgStud_0.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStud_0.TabIndex = 116
        Me._imgStud_0.TabStop = False
        Me._imgStud_0.Visible = False
        '
        'imgICOMoveWindow
        '
        Me.imgICOMoveWindow.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgICOMoveWindow.Image = CType(resources.GetObject("imgICOMoveWindow.Image"), System.Drawing.Image)
        Me.imgICOMoveWindow.Location = New System.Drawing.Point(STATUSBAR_HEIGHT, 868)
        Me.imgICOMoveWindow.Name = "imgICOMoveWindow"
        Me.imgICOMoveWindow.Size = New System.Drawing.Size(32, 32)
        Me.imgICOMoveWindow.TabIndex = 117
        Me.imgICOMoveWindow.TabStop = False
        Me.imgICOMoveWindow.Visible = False
        '
        '_imgBtn1000_0
        '
        Me._imgBtn1000_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1000_0.Image = CType(resources.GetObject("_imgBtn1000_0.Image"), System.Drawing.Image)
        Me.imgBtn1000.SetIndex(Me._imgBtn1000_0, CType(0, Short))
        Me._imgBtn1000_0.Location = New System.Drawing.Point(896, 288)
        Me._imgBtn1000_0.Name = "_imgBtn1000_0"
        Me._imgBtn1000_0.Size = New System.Drawing.Size(67, 19)
        Me._imgBtn1000_0.TabIndex = 118
        Me._imgBtn1000_0.TabStop = False
        Me._imgBtn1000_0.Visible = False
        '
        '_imgBtn2000_0
        '
        Me._imgBtn2000_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2000_0.Image = CType(resources.GetObject("_imgBtn2000_0.Image"), System.Drawing.Image)
        Me.imgBtn2000.SetIndex(Me._imgBtn2000_0, CType(0, Short))
        Me._imgBtn2000_0.Location = New System.Drawing.Point(896, 384)
        Me._imgBtn2000_0.Name = "_imgBtn2000_0"
        Me._imgBtn2000_0.Size = New System.Drawing.Size(135, 19)
        Me._imgBtn2000_0.TabIndex = 119
        Me._imgBtn2000_0.TabStop = False
        Me._imgBtn2000_0.Visible = False
        '
        '_imgBtn1500_0
        '
        Me._imgBtn1500_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1500_0.Image = CType(resources.GetObject("_imgBtn1500_0.Image"), System.Drawing.Image)
        Me.imgBtn1500.SetIndex(Me._imgBtn1500_0, CType(0, Short))
        Me._imgBtn1500_0.Location = New System.Drawing.Point(896, 336)
        Me._imgBtn1500_0.Name = "_imgBtn1500_0"
        Me._imgBtn1500_0.Size = New System.Drawing.Size(105, 19)
        Me._imgBtn1500_0.TabIndex = STATUSWINDOW_HEIGHT
        Me._imgBtn1500_0.TabStop = False
        Me._imgBtn1500_0.Visible = False
        '
        'imgStretchA
        '
        Me.imgStretchA.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStretchA.Image = CType(resources.GetObject("imgStretchA.Image"), System.Drawing.Image)
        Me.imgStretchA.Location = New System.Drawing.Point(728, 24)
        Me.imgStretchA.Name = "imgStretchA"
        Me.imgStretchA.Size = New System.Drawing.Size(1, 52)
        Me.imgStretchA.TabIndex = 121
        Me.imgStretchA.TabStop = False
        '
        'imgStretchC
        '
        Me.imgStretchC.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStretchC.Image = CType(resources.GetObject("imgStretchC.Image"), System.Drawing.Image)
        Me.imgStretchC.Location = New System.Drawing.Point(0, 592)
        Me.imgStretchC.Name = "imgStretchC"
        Me.imgStretchC.Size = New System.Drawing.Size(20, 1)
        Me.imgStretchC.TabIndex = 122
        Me.imgStretchC.TabStop = False
        '
        'imgStretchD
        '
        Me.imgStretchD.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStretchD.Image = CType(resources.GetObject("imgStretchD.Image"), System.Drawing.Image)
        Me.imgStretchD.Location = New System.Drawing.Point(739, 602)
        Me.imgStretchD.Name = "imgStretchD"
        Me.imgStretchD.Size = New System.Drawing.Size(300, 1)
        Me.imgStretchD.TabIndex = 123
        Me.imgStretchD.TabStop = False
        '
        'imgFillingBlock
        '
        Me.imgFillingBlock.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgFillingBlock.Image = CType(resources.GetObject("imgFillingBlock.Image"), System.Drawing.Image)
        Me.imgFillingBlock.Location = New System.Drawing.Point(968, 104)
        Me.imgFillingBlock.Name = "imgFillingBlock"
        Me.imgFillingBlock.Size = New System.Drawing.Size(FIXED_HEIGHT_OFFSET, 52)
        Me.imgFillingBlock.TabIndex = 124
        Me.imgFillingBlock.TabStop = False
        '
        'imgClassroomUp
        '
        Me.imgClassroomUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgClassroomUp.Image = CType(resources.GetObject("imgClassroomUp.Image"), System.Drawing.Image)
        Me.imgClassroomUp.Location = New System.Drawing.Point(24, 80)
        Me.imgClassroomUp.Name = "imgClassroomUp"
        Me.imgClassroomUp.Size = New System.Drawing.Size(706, 6)
        Me.imgClassroomUp.TabIndex = 125
        Me.imgClassroomUp.TabStop = False
        '
        'imgBorderLeft
        '
        Me.imgBorderLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBorderLeft.Image = CType(resources.GetObject("imgBorderLeft.Image"), System.Drawing.Image)
        Me.imgBorderLeft.Location = New System.Drawing.Point(0, 72)
        Me.imgBorderLeft.Name = "imgBorderLeft"
        Me.imgBorderLeft.Size = New System.Drawing.Size(20, 518)
        Me.imgBorderLeft.TabIndex = 126
        Me.imgBorderLeft.TabStop = False
        '
        'imgCornerBtmLeft
        '
        Me.imgCornerBtmLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCornerBtmLeft.Image = CType(resources.GetObject("imgCornerBtmLeft.Image"), System.Drawing.Image)
        Me.imgCornerBtmLeft.Location = New System.Drawing.Point(0, 600)
        Me.imgCornerBtmLeft.Name = "imgCornerBtmLeft"
        Me.imgCornerBtmLeft.Size = New System.Drawing.Size(20, 54)
        Me.imgCornerBtmLeft.TabIndex = 127
        Me.imgCornerBtmLeft.TabStop = False
        '
        '_imgClose_2
        '
        Me._imgClose_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgClose_2.Image = CType(resources.GetObject("_imgClose_2.Image"), System.Drawing.Image)
        Me.imgClose.SetIndex(Me._imgClose_2, CType(2, Short))
        Me._imgClose_2.Location = New System.Drawing.Point(216, 844)
        Me._imgClose_2.Name = "_imgClose_2"
        Me._imgClose_2.Size = New System.Drawing.Size(21, 21)
        Me._imgClose_2.TabIndex = 128
        Me._imgClose_2.TabStop = False
        Me._imgClose_2.Visible = False
        '
        '_imgClose_1
        '
        Me._imgClose_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgClose_1.Image = CType(resources.GetObject("_imgClose_1.Image"), System.Drawing.Image)
        Me.imgClose.SetIndex(Me._imgClose_1, CType(1, Short))
        Me._imgClose_1.Location = New System.Drawing.Point(216, 808)
        Me._imgClose_1.Name = "_imgClose_1"
        Me._imgClose_1.Size = New System.Drawing.Size(21, 21)
        Me._imgClose_1.TabIndex = 129
        Me._imgClose_1.TabStop = False
        Me._imgClose_1.Visible = False
        '
        '_imgClose_0
        '
        Me._imgClose_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgClose_0.Image = CType(resources.GetObject("_imgClose_0.Image"), System.Drawing.Image)
        Me.imgClose.SetIndex(Me._imgClose_0, CType(0, Short))
        Me._imgClose_0.Location = New System.Drawing.Point(216, 784)
        Me._imgClose_0.Name = "_imgClose_0"
        Me._imgClose_0.Size = New System.Drawing.Size(21, 21)
        Me._imgClose_0.TabIndex = 130
        Me._imgClose_0.TabStop = False
        Me._imgClose_0.Visible = False
        '
        '_imgMin_2
        '
        Me._imgMin_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMin_2.Image = CType(resources.GetObject("_imgMin_2.Image"), System.Drawing.Image)
        Me.imgMin.SetIndex(Me._imgMin_2, CType(2, Short))
        Me._imgMin_2.Location = New System.Drawing.Point(192, 844)
        Me._imgMin_2.Name = "_imgMin_2"
        Me._imgMin_2.Size = New System.Drawing.Size(21, 21)
        Me._imgMin_2.TabIndex = 131
        Me._imgMin_2.TabStop = False
        Me._imgMin_2.Visible = False
        '
        '_imgMin_1
        '
        Me._imgMin_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMin_1.Image = CType(resources.GetObject("_imgMin_1.Image"), System.Drawing.Image)
        Me.imgMin.SetIndex(Me._imgMin_1, CType(1, Short))
        Me._imgMin_1.Location = New System.Drawing.Point(192, 808)
        Me._imgMin_1.Name = "_imgMin_1"
        Me._imgMin_1.Size = New System.Drawing.Size(21, 21)
        Me._imgMin_1.TabIndex = 132
        Me._imgMin_1.TabStop = False
        Me._imgMin_1.Visible = False
        '
        '_imgMin_0
        '
        Me._imgMin_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMin_0.Image = CType(resources.GetObject("_imgMin_0.Image"), System.Drawing.Image)
        Me.imgMin.SetIndex(Me._imgMin_0, CType(0, Short))
        Me._imgMin_0.Location = New System.Drawing.Point(192, 784)
        Me._imgMin_0.Name = "_imgMin_0"
        Me._imgMin_0.Size = New System.Drawing.Size(21, 21)
        Me._imgMin_0.TabIndex = 133
        Me._imgMin_0.TabStop = False
        Me._imgMin_0.Visible = False
        '
        '_imgHLP_2
        '
        Me._imgHLP_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgHLP_2.Image = CType(resources.GetObject("_imgHLP_2.Image"), System.Drawing.Image)
        Me.imgHLP.SetIndex(Me._imgHLP_2, CType(2, Short))
        Me._imgHLP_2.Location = New System.Drawing.Point(180, 980)
        Me._imgHLP_2.Name = "_imgHLP_2"
        Me._imgHLP_2.Size = New System.Drawing.Size(46, 52)
        Me._imgHLP_2.TabIndex = 134
        Me._imgHLP_2.TabStop = False
        Me._imgHLP_2.Visible = False
        '
        '_imgHLP_1
        '
        Me._imgHLP_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgHLP_1.Image = CType(resources.GetObject("_imgHLP_1.Image"), System.Drawing.Image)
        Me.imgHLP.SetIndex(Me._imgHLP_1, CType(1, Short))
        Me._imgHLP_1.Location = New System.Drawing.Point(180, 964)
        Me._imgHLP_1.Name = "_imgHLP_1"
        Me._imgHLP_1.Size = New System.Drawing.Size(46, 52)
        Me._imgHLP_1.TabIndex = 135
        Me._imgHLP_1.TabStop = False
        Me._imgHLP_1.Visible = False
        '
        '_imgHLP_0
        '
        Me._imgHLP_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgHLP_0.Image = CType(resources.GetObject("_imgHLP_0.Image"), System.Drawing.Image)
        Me.imgHLP.SetIndex(Me._imgHLP_0, CType(0, Short))
        Me._imgHLP_0.Location = New System.Drawing.Point(180, 948)
        Me._imgHLP_0.Name = "_imgHLP_0"
        Me._imgHLP_0.Size = New System.Drawing.Size(46, 52)
        Me._imgHLP_0.TabIndex = 136
        Me._imgHLP_0.TabStop = False
        Me._imgHLP_0.Visible = False
        '
        'imgCornerUpRight
        '
        Me.imgCornerUpRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCornerUpRight.Image = CType(resources.GetObject("imgCornerUpRight.Image"), System.Drawing.Image)
        Me.imgCornerUpRight.Location = New System.Drawing.Point(1032, 24)
        Me.imgCornerUpRight.Name = "imgCornerUpRight"
        Me.imgCornerUpRight.Size = New System.Drawing.Size(45, 52)
        Me.imgCornerUpRight.TabIndex = 137
        Me.imgCornerUpRight.TabStop = False
        '
        'imgICONoSelection
        '
        Me.imgICONoSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgICONoSelection.Image = CType(resources.GetObject("imgICONoSelection.Image"), System.Drawing.Image)
        Me.imgICONoSelection.Location = New System.Drawing.Point(8, 868)
        Me.imgICONoSelection.Name = "imgICONoSelection"
        Me.imgICONoSelection.Size = New System.Drawing.Size(32, 32)
        Me.imgICONoSelection.TabIndex = 138
        Me.imgICONoSelection.TabStop = False
        Me.imgICONoSelection.Visible = False
        '
        'imgICOFinger
        '
        Me.imgICOFinger.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgICOFinger.Image = CType(resources.GetObject("imgICOFinger.Image"), System.Drawing.Image)
        Me.imgICOFinger.Location = New System.Drawing.Point(8, 908)
        Me.imgICOFinger.Name = "imgICOFinger"
        Me.imgICOFinger.Size = New System.Drawing.Size(32, 32)
        Me.imgICOFinger.TabIndex = 139
        Me.imgICOFinger.TabStop = False
        Me.imgICOFinger.Visible = False
        '
        'lblStatusbar
        '
        Me.lblStatusbar.BackColor = System.Drawing.Color.White
        Me.lblStatusbar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatusbar.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusbar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatusbar.Location = New System.Drawing.Point(896, 640)
        Me.lblStatusbar.Name = "lblStatusbar"
        Me.lblStatusbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatusbar.Size = New System.Drawing.Size(134, 12)
        Me.lblStatusbar.TabIndex = 13
        Me.lblStatusbar.Text = "Label7"
        Me.lblStatusbar.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'imgStretchB
        '
        Me.imgStretchB.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStretchB.Image = CType(resources.GetObject("imgStretchB.Image"), System.Drawing.Image)
        Me.imgStretchB.Location = New System.Drawing.Point(731, 617)
        Me.imgStretchB.Name = "imgStretchB"
        Me.imgStretchB.Size = New System.Drawing.Size(1, 36)
        Me.imgStretchB.TabIndex = 140
        Me.imgStretchB.TabStop = False
        '
        'imgClassroomBottom
        '
        Me.imgClassroomBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgClassroomBottom.Image = CType(resources.GetObject("imgClassroomBottom.Image"), System.Drawing.Image)
        Me.imgClassroomBottom.Location = New System.Drawing.Point(24, 616)
        Me.imgClassroomBottom.Name = "imgClassroomBottom"
        Me.imgClassroomBottom.Size = New System.Drawing.Size(705, 36)
        Me.imgClassroomBottom.TabIndex = 141
        Me.imgClassroomBottom.TabStop = False
        '
        'lblTest
        '
        Me.lblTest.BackColor = System.Drawing.SystemColors.Control
        Me.lblTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTest.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTest.Location = New System.Drawing.Point(8, 808)
        Me.lblTest.Name = "lblTest"
        Me.lblTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTest.Size = New System.Drawing.Size(81, 17)
        Me.lblTest.TabIndex = 3
        Me.lblTest.Text = "lblTest"
        Me.lblTest.Visible = False
        '
        'imgCornerBtmRight
        '
        Me.imgCornerBtmRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCornerBtmRight.Image = CType(resources.GetObject("imgCornerBtmRight.Image"), System.Drawing.Image)
        Me.imgCornerBtmRight.Location = New System.Drawing.Point(744, 608)
        Me.imgCornerBtmRight.Name = "imgCornerBtmRight"
        Me.imgCornerBtmRight.Size = New System.Drawing.Size(300, 54)
        Me.imgCornerBtmRight.TabIndex = 142
        Me.imgCornerBtmRight.TabStop = False
        '
        'imgMainMenuPic
        '
        Me.imgMainMenuPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgMainMenuPic.Image = CType(resources.GetObject("imgMainMenuPic.Image"), System.Drawing.Image)
        Me.imgMainMenuPic.Location = New System.Drawing.Point(184, 24)
        Me.imgMainMenuPic.Name = "imgMainMenuPic"
        Me.imgMainMenuPic.Size = New System.Drawing.Size(95, 52)
        Me.imgMainMenuPic.TabIndex = 103
        Me.imgMainMenuPic.TabStop = False
        '
        'lblMenu
        '
        Me.lblMenu.BackColor = System.Drawing.Color.Black
        Me.lblMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMenu.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMenu.ForeColor = System.Drawing.Color.DarkGray
        Me.lblMenu.Location = New System.Drawing.Point(184, 0)
        Me.lblMenu.Name = "lblMenu"
        Me.lblMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMenu.Size = New System.Drawing.Size(95, 49)
        Me.lblMenu.TabIndex = 32
        Me.lblMenu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ucbtnAddLicense
        '
        Me.ucbtnAddLicense.ButtonDisabledPicture = Nothing
        Me.ucbtnAddLicense.ButtonDownPicture = Nothing
        Me.ucbtnAddLicense.ButtonState = False
        Me.ucbtnAddLicense.ButtonUpPicture = Nothing
        Me.ucbtnAddLicense.ButtonUpStatus = 0
        Me.ucbtnAddLicense.Caption = "Caption"
        Me.ucbtnAddLicense.CharSet = 0
        Me.ucbtnAddLicense.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucbtnAddLicense.ForeColorUp = 15592941
        Me.ucbtnAddLicense.Location = New System.Drawing.Point(632, 361)
        Me.ucbtnAddLicense.MouseIconPicture = Nothing
        Me.ucbtnAddLicense.Name = "ucbtnAddLicense"
        Me.ucbtnAddLicense.Size = New System.Drawing.Size(220, 27)
        Me.ucbtnAddLicense.TabIndex = 143
        '
        'lblLicTitle
        '
        Me.lblLicTitle.AutoSize = True
        Me.lblLicTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblLicTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicTitle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicTitle.ForeColor = System.Drawing.Color.Black
        Me.lblLicTitle.Location = New System.Drawing.Point(630, 550)
        Me.lblLicTitle.Name = "lblLicTitle"
        Me.lblLicTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicTitle.Size = New System.Drawing.Size(61, 15)
        Me.lblLicTitle.TabIndex = 144
        Me.lblLicTitle.Text = "lblLicTitle"
        '
        'lblLic
        '
        Me.lblLic.AutoSize = True
        Me.lblLic.BackColor = System.Drawing.Color.White
        Me.lblLic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLic.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLic.ForeColor = System.Drawing.Color.Black
        Me.lblLic.Location = New System.Drawing.Point(679, 551)
        Me.lblLic.Name = "lblLic"
        Me.lblLic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLic.Size = New System.Drawing.Size(37, 15)
        Me.lblLic.TabIndex = 145
        Me.lblLic.Text = "lblLic"
        '
        'pnlLic
        '
        Me.pnlLic.Controls.Add(Me.txtLic)
        Me.pnlLic.Controls.Add(Me.lblVersions)
        Me.pnlLic.Controls.Add(Me.lblCUVer)
        Me.pnlLic.Controls.Add(Me.lblCU)
        Me.pnlLic.Controls.Add(Me.lblSMVer)
        Me.pnlLic.Controls.Add(Me.lblSM)
        Me.pnlLic.Controls.Add(Me.lblEliceVer)
        Me.pnlLic.Controls.Add(Me.lblElice)
        Me.pnlLic.Location = New System.Drawing.Point(882, 143)
        Me.pnlLic.Name = "pnlLic"
        Me.pnlLic.Size = New System.Drawing.Size(278, 139)
        Me.pnlLic.TabIndex = 146
        Me.pnlLic.Visible = False
        '
        'txtLic
        '
        Me.txtLic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLic.Location = New System.Drawing.Point(0, 0)
        Me.txtLic.Multiline = True
        Me.txtLic.Name = "txtLic"
        Me.txtLic.Size = New System.Drawing.Size(278, 139)
        Me.txtLic.TabIndex = 30
        '
        'frmDigiLab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1158, 1046)
        Me.ControlBox = False
        Me.Controls.Add(Me.picTeacher)
        Me.Controls.Add(Me.pnlLic)
        Me.Controls.Add(Me.lblLic)
        Me.Controls.Add(Me.lblLicTitle)
        Me.Controls.Add(Me.ucbtnAddLicense)
        Me.Controls.Add(Me.lblTeacherPair)
        Me.Controls.Add(Me.ucBtnClose)
        Me.Controls.Add(Me.lblTeacherName)
        Me.Controls.Add(Me.ucBtnSave)
        Me.Controls.Add(Me.ucBtnSettings)
        Me.Controls.Add(Me.ucBtnVideoConnections)
        Me.Controls.Add(Me.ucBtnAudioSources)
        Me.Controls.Add(Me.ucBtnVideoSources)
        Me.Controls.Add(Me.ucBtnPorts)
        Me.Controls.Add(Me.lstSort)
        Me.Controls.Add(Me.picMinimize)
        Me.Controls.Add(Me.picClose)
        Me.Controls.Add(Me.picClassroom)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.picRecStatuses)
        Me.Controls.Add(Me.picAllCall)
        Me.Controls.Add(Me.picNewSession)
        Me.Controls.Add(Me.picAttendance)
        Me.Controls.Add(Me.picTeacherClass)
        Me.Controls.Add(Me.picOnTheAir)
        Me.Controls.Add(Me._imgStud_big_0)
        Me.Controls.Add(Me._imgStud_big_1)
        Me.Controls.Add(Me._imgStud_big_2)
        Me.Controls.Add(Me._imgStud_big_3)
        Me.Controls.Add(Me._imgStud_big_4)
        Me.Controls.Add(Me._imgStud_big_5)
        Me.Controls.Add(Me._imgStud_big_6)
        Me.Controls.Add(Me._imgStud_big_7)
        Me.Controls.Add(Me._imgStudRec_big_0)
        Me.Controls.Add(Me._imgStudRec_big_1)
        Me.Controls.Add(Me._imgStudRec_big_2)
        Me.Controls.Add(Me._imgStudRec_big_3)
        Me.Controls.Add(Me._imgStudRec_big_4)
        Me.Controls.Add(Me._imgStudRec_big_5)
        Me.Controls.Add(Me._imgStudRec_big_6)
        Me.Controls.Add(Me._imgStudRec_big_7)
        Me.Controls.Add(Me._imgStud_big_8)
        Me.Controls.Add(Me.lblAppName)
        Me.Controls.Add(Me.lblMenu)
        Me.Controls.Add(Me._imgScrollArrowUp_1)
        Me.Controls.Add(Me._imgScrollArrowUp_0)
        Me.Controls.Add(Me._imgScrollArrowDown_0)
        Me.Controls.Add(Me._imgScrollArrowDown_1)
        Me.Controls.Add(Me.lblMSUVer)
        Me.Controls.Add(Me.lblMSU)
        Me.Controls.Add(Me.imgBorderRight)
        Me.Controls.Add(Me._imgMBClose_2)
        Me.Controls.Add(Me._imgMBClose_1)
        Me.Controls.Add(Me._imgMBClose_0)
        Me.Controls.Add(Me._imgMBClose_3)
        Me.Controls.Add(Me._imgBtnCloseSes_3)
        Me.Controls.Add(Me._imgBtnCloseSes_2)
        Me.Controls.Add(Me._imgBtn3300_3)
        Me.Controls.Add(Me._imgBtn3300_2)
        Me.Controls.Add(Me._imgBtn2700_3)
        Me.Controls.Add(Me._imgBtn2700_2)
        Me.Controls.Add(Me._imgBtn2000_3)
        Me.Controls.Add(Me._imgBtn2000_2)
        Me.Controls.Add(Me._imgBtn1500_3)
        Me.Controls.Add(Me._imgBtn1500_2)
        Me.Controls.Add(Me._imgBtn1000_3)
        Me.Controls.Add(Me._imgBtn1000_2)
        Me.Controls.Add(Me.imgICOSource)
        Me.Controls.Add(Me.imgICOAnswer)
        Me.Controls.Add(Me._imgBtn3300_1)
        Me.Controls.Add(Me._imgDD_1)
        Me.Controls.Add(Me._imgDD_2)
        Me.Controls.Add(Me._imgDD_3)
        Me.Controls.Add(Me._imgDD_0)
        Me.Controls.Add(Me._imgBtn2700_1)
        Me.Controls.Add(Me._imgBtn2700_0)
        Me.Controls.Add(Me._imgBtnCloseSes_1)
        Me.Controls.Add(Me._imgBtnCloseSes_0)
        Me.Controls.Add(Me._imgBtn3300_0)
        Me.Controls.Add(Me.imgICOGroupSelect)
        Me.Controls.Add(Me._imgBtn2000_1)
        Me.Controls.Add(Me._imgBtn1500_1)
        Me.Controls.Add(Me._imgBtn1000_1)
        Me.Controls.Add(Me._imgStudRec_7)
        Me.Controls.Add(Me._imgStudRec_6)
        Me.Controls.Add(Me._imgStudRec_5)
        Me.Controls.Add(Me._imgStudRec_4)
        Me.Controls.Add(Me._imgStudRec_3)
        Me.Controls.Add(Me._imgStudRec_2)
        Me.Controls.Add(Me._imgStudRec_1)
        Me.Controls.Add(Me._imgStudRec_0)
        Me.Controls.Add(Me.imgMainMenuPic)
        Me.Controls.Add(Me._imgMainMenu_2)
        Me.Controls.Add(Me._imgMainMenu_1)
        Me.Controls.Add(Me._imgMainMenu_0)
        Me.Controls.Add(Me.imgCornerUpLeft)
        Me.Controls.Add(Me._imgStud_8)
        Me.Controls.Add(Me._imgStud_7)
        Me.Controls.Add(Me._imgStud_6)
        Me.Controls.Add(Me._imgStud_5)
        Me.Controls.Add(Me._imgStud_4)
        Me.Controls.Add(Me._imgStud_3)
        Me.Controls.Add(Me._imgStud_2)
        Me.Controls.Add(Me._imgStud_1)
        Me.Controls.Add(Me._imgStud_0)
        Me.Controls.Add(Me.imgICOMoveWindow)
        Me.Controls.Add(Me._imgBtn1000_0)
        Me.Controls.Add(Me._imgBtn2000_0)
        Me.Controls.Add(Me._imgBtn1500_0)
        Me.Controls.Add(Me.imgStretchA)
        Me.Controls.Add(Me.imgStretchC)
        Me.Controls.Add(Me.imgStretchD)
        Me.Controls.Add(Me.imgFillingBlock)
        Me.Controls.Add(Me.imgClassroomUp)
        Me.Controls.Add(Me.imgBorderLeft)
        Me.Controls.Add(Me.imgCornerBtmLeft)
        Me.Controls.Add(Me._imgClose_2)
        Me.Controls.Add(Me._imgClose_1)
        Me.Controls.Add(Me._imgClose_0)
        Me.Controls.Add(Me._imgMin_2)
        Me.Controls.Add(Me._imgMin_1)
        Me.Controls.Add(Me._imgMin_0)
        Me.Controls.Add(Me._imgHLP_2)
        Me.Controls.Add(Me._imgHLP_1)
        Me.Controls.Add(Me._imgHLP_0)
        Me.Controls.Add(Me.imgCornerUpRight)
        Me.Controls.Add(Me.imgICONoSelection)
        Me.Controls.Add(Me.imgICOFinger)
        Me.Controls.Add(Me.lblStatusbar)
        Me.Controls.Add(Me.imgStretchB)
        Me.Controls.Add(Me.imgClassroomBottom)
        Me.Controls.Add(Me.lblTest)
        Me.Controls.Add(Me.imgCornerBtmRight)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.Name = "frmDigiLab"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.dropDownAlignIcons.ResumeLayout(False)
        Me.dropDownWorkStation.ResumeLayout(False)
        Me.dropDownClassroom.ResumeLayout(False)
        CType(Me.ucBtnClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnVideoConnections, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnAudioSources, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnVideoSources, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnPorts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picClassroom.ResumeLayout(False)
        Me.picClassroom.PerformLayout()
        CType(Me._picStudent_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picHelp.ResumeLayout(False)
        CType(Me.picRecStatuses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAllCall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNewSession, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAttendance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTeacherClass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOnTheAir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTeacher, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgScrollArrowUp_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgScrollArrowUp_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgScrollArrowDown_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgScrollArrowDown_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBorderRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnCloseSes_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnCloseSes_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn3300_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn3300_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn2700_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn2700_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn2000_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn2000_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1500_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1500_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1000_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1000_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgICOSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgICOAnswer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn3300_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgDD_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgDD_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgDD_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgDD_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn2700_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn2700_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnCloseSes_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnCloseSes_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn3300_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgICOGroupSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn2000_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1500_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1000_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMainMenu_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMainMenu_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMainMenu_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCornerUpLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgICOMoveWindow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1000_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn2000_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1500_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStretchA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStretchC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStretchD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFillingBlock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgClassroomUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBorderLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCornerBtmLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgClose_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgClose_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgClose_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMin_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMin_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMin_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgHLP_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgHLP_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgHLP_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCornerUpRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgICONoSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgICOFinger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStretchB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgClassroomBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCornerBtmRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBtn1000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBtn1500, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBtn2000, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBtn2700, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBtn3300, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBtnCloseSes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgHLP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMBClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgScrollArrowDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgScrollArrowUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStud, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStudRec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStudRec_big, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStud_big, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStudentName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStudentPair, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuAlign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuWS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuClass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStudent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStudentColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStudentColor_big, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMainMenuPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucbtnAddLicense, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLic.ResumeLayout(False)
        Me.pnlLic.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
