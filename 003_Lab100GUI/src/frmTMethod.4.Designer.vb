Partial Class frmTMethod
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTMethod))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picQA = New System.Windows.Forms.PictureBox()
        Me.picAudioOnDemand = New System.Windows.Forms.PictureBox()
        Me.picSmall = New System.Windows.Forms.PictureBox()
        Me.trvMSUandProgramSources = New System.Windows.Forms.TreeView()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblSelectFoldersAndFiles = New System.Windows.Forms.Label()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.picMethodArea = New System.Windows.Forms.PictureBox()
        Me.picSTS = New System.Windows.Forms.PictureBox()
        Me.trvSTS = New System.Windows.Forms.TreeView()
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblSelectInterpreter = New System.Windows.Forms.Label()
        Me.picLib = New System.Windows.Forms.PictureBox()
        Me.pixSmall = New System.Windows.Forms.PictureBox()
        Me.trvMSU = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblSelectMSUFile = New System.Windows.Forms.Label()
        Me.picRR = New System.Windows.Forms.PictureBox()
        Me.picRRQuestion = New System.Windows.Forms.PictureBox()
        Me.lblRRQuestion = New System.Windows.Forms.Label()
        Me.picRRStop = New System.Windows.Forms.PictureBox()
        Me.lblRRStop = New System.Windows.Forms.Label()
        Me.picRRStart = New System.Windows.Forms.PictureBox()
        Me.lblRRStart = New System.Windows.Forms.Label()
        Me.picRREnd = New System.Windows.Forms.PictureBox()
        Me.lblRREnd = New System.Windows.Forms.Label()
        Me.lblRRAnsweringTime = New System.Windows.Forms.Label()
        Me.picAP = New System.Windows.Forms.PictureBox()
        Me.picGroupScrollAP = New System.Windows.Forms.PictureBox()
        Me.imgGroupScrollUpAP = New System.Windows.Forms.PictureBox()
        Me.imgGroupScrollDownAP = New System.Windows.Forms.PictureBox()
        Me.txtGroupSizeAP = New System.Windows.Forms.TextBox()
        Me.picAPOnOff = New System.Windows.Forms.PictureBox()
        Me.lblAPOnOff = New System.Windows.Forms.Label()
        Me.picAPRecord = New System.Windows.Forms.PictureBox()
        Me.lblAPRecord = New System.Windows.Forms.Label()
        Me.picAPReplay = New System.Windows.Forms.PictureBox()
        Me.lblAPReplay = New System.Windows.Forms.Label()
        Me.picAPSample = New System.Windows.Forms.PictureBox()
        Me.lblAPSample = New System.Windows.Forms.Label()
        Me.picAPStart = New System.Windows.Forms.PictureBox()
        Me.lblAPStart = New System.Windows.Forms.Label()
        Me.picAPStop = New System.Windows.Forms.PictureBox()
        Me.lblAPStop = New System.Windows.Forms.Label()
        Me.picAPCollect = New System.Windows.Forms.PictureBox()
        Me.lblAPCollect = New System.Windows.Forms.Label()
        Me.lblGEPTBatchCode = New System.Windows.Forms.Label()
        Me.lblGroupSizeAP = New System.Windows.Forms.Label()
        Me.lblIDEnter = New System.Windows.Forms.Label()
        Me.lblTestingAudio = New System.Windows.Forms.Label()
        Me.lblExam = New System.Windows.Forms.Label()
        Me.picQuiz = New System.Windows.Forms.PictureBox()
        Me.picAQScroll = New System.Windows.Forms.PictureBox()
        Me.imgAQScrollUp = New System.Windows.Forms.PictureBox()
        Me.imgAQScrollDown = New System.Windows.Forms.PictureBox()
        Me.txtAnsweringTime = New System.Windows.Forms.TextBox()
        Me.chbAnsweringTime = New System.Windows.Forms.CheckBox()
        Me.txtCount = New System.Windows.Forms.TextBox()
        Me.picQuizScroll = New System.Windows.Forms.PictureBox()
        Me.imgQuizScrollDown = New System.Windows.Forms.PictureBox()
        Me.imgQuizScrollUp = New System.Windows.Forms.PictureBox()
        Me.picQUIZEnd = New System.Windows.Forms.PictureBox()
        Me.lblQUIZEnd = New System.Windows.Forms.Label()
        Me.picQUIZStart = New System.Windows.Forms.PictureBox()
        Me.lblQUIZStart = New System.Windows.Forms.Label()
        Me.picQUIZStop = New System.Windows.Forms.PictureBox()
        Me.lblQUIZStop = New System.Windows.Forms.Label()
        Me.picQUIZQuestion = New System.Windows.Forms.PictureBox()
        Me.lblQUIZQuestion = New System.Windows.Forms.Label()
        Me.frBoolean = New System.Windows.Forms.Panel()
        Me.lblTrue = New System.Windows.Forms.Label()
        Me.lblFalse = New System.Windows.Forms.Label()
        Me.frNumeric = New System.Windows.Forms.Panel()
        Me._lblAnswer_0 = New System.Windows.Forms.Label()
        Me._optAnswerMode_1 = New System.Windows.Forms.RadioButton()
        Me._optAnswerMode_0 = New System.Windows.Forms.RadioButton()
        Me.lblFixedAnsweringTime = New System.Windows.Forms.Label()
        Me.lblSec = New System.Windows.Forms.Label()
        Me.lblAnsweringTime = New System.Windows.Forms.Label()
        Me.lblCorrectAnswer = New System.Windows.Forms.Label()
        Me.lblTrueFalse = New System.Windows.Forms.Label()
        Me.lblNumericAnswers = New System.Windows.Forms.Label()
        Me.picPairingControls = New System.Windows.Forms.PictureBox()
        Me.txtGroupSize = New System.Windows.Forms.TextBox()
        Me.picGroupScroll = New System.Windows.Forms.PictureBox()
        Me.imgGroupScrollUp = New System.Windows.Forms.PictureBox()
        Me.imgGroupScrollDown = New System.Windows.Forms.PictureBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblManual = New System.Windows.Forms.Label()
        Me.lblRandom = New System.Windows.Forms.Label()
        Me.lblFixed = New System.Windows.Forms.Label()
        Me.lblGroupSize = New System.Windows.Forms.Label()
        Me.lblPairingCaption = New System.Windows.Forms.Label()
        Me.picProgramSource = New System.Windows.Forms.PictureBox()
        Me.picSourceDD = New System.Windows.Forms.PictureBox()
        Me.txtSourceCombo = New System.Windows.Forms.TextBox()
        Me.lblSelectProgramSource = New System.Windows.Forms.Label()
        Me.picActivity = New System.Windows.Forms.PictureBox()
        Me.picActivityDD = New System.Windows.Forms.PictureBox()
        Me.txtActivityCombo = New System.Windows.Forms.TextBox()
        Me.lblSelectActivity = New System.Windows.Forms.Label()
        Me.picSelectMembers = New System.Windows.Forms.PictureBox()
        Me.lblSelMembers = New System.Windows.Forms.Label()
        Me.picCommonControls = New System.Windows.Forms.PictureBox()
        Me.picReplay = New System.Windows.Forms.PictureBox()
        Me.lblReplay = New System.Windows.Forms.Label()
        Me.picLock = New System.Windows.Forms.PictureBox()
        Me.lblLock = New System.Windows.Forms.Label()
        Me.picFree = New System.Windows.Forms.PictureBox()
        Me.lblFree = New System.Windows.Forms.Label()
        Me.picStart = New System.Windows.Forms.PictureBox()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.picEnd = New System.Windows.Forms.PictureBox()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.picPause = New System.Windows.Forms.PictureBox()
        Me.lblPause = New System.Windows.Forms.Label()
        Me.lblSession = New System.Windows.Forms.Label()
        Me.lblActivity = New System.Windows.Forms.Label()
        Me.chkLongDistance = New System.Windows.Forms.CheckBox()
        Me.lblLongDist = New System.Windows.Forms.Label()
        Me.timerTEM8 = New System.Windows.Forms.Timer(Me.components)
        Me.timerTEM4 = New System.Windows.Forms.Timer(Me.components)
        Me.timerGroupScrollAP = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAutoQA = New System.Windows.Forms.Timer(Me.components)
        Me.TimerLoad = New System.Windows.Forms.Timer(Me.components)
        Me.timerAQScroll = New System.Windows.Forms.Timer(Me.components)
        Me.timerAutoQuiz = New System.Windows.Forms.Timer(Me.components)
        Me.timerQuizScroll = New System.Windows.Forms.Timer(Me.components)
        Me.timerGroupScroll = New System.Windows.Forms.Timer(Me.components)
        Me.timerDuration = New System.Windows.Forms.Timer(Me.components)
        Me.lblAnswer = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optAnswerMode = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.ucBtnOpenQA = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnSaveQA = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnStartAutoQA = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnOpenAODFile = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnSaveAODFile = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnReportAODFile = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnReportSTS = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnIntroductionSTS = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnGrade = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnSuspend = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnManualAP = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnFixedAP = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnOpenSeatingPlan = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnSaveAutoQuiz = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnOpenAutoQuiz = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnExitSession = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnFixed = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnRandom = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnManual = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnSave = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnLoad = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnSelectSourceStudent = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnFileOptions = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnEdit = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnAdvanced = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnPCControl = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnAllStudents = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnSelectStudents = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnSessionCall = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnMix = New Lab100_GUI.Lab100PicButton()
        CType(Me.picQA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picQA.SuspendLayout()
        CType(Me.picAudioOnDemand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAudioOnDemand.SuspendLayout()
        CType(Me.picSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMethodArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picMethodArea.SuspendLayout()
        CType(Me.picSTS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picSTS.SuspendLayout()
        CType(Me.picLib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picLib.SuspendLayout()
        CType(Me.pixSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picRR.SuspendLayout()
        CType(Me.picRRQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picRRQuestion.SuspendLayout()
        CType(Me.picRRStop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picRRStop.SuspendLayout()
        CType(Me.picRRStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picRRStart.SuspendLayout()
        CType(Me.picRREnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picRREnd.SuspendLayout()
        CType(Me.picAP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAP.SuspendLayout()
        CType(Me.picGroupScrollAP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picGroupScrollAP.SuspendLayout()
        CType(Me.imgGroupScrollUpAP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgGroupScrollDownAP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAPOnOff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAPOnOff.SuspendLayout()
        CType(Me.picAPRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAPRecord.SuspendLayout()
        CType(Me.picAPReplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAPReplay.SuspendLayout()
        CType(Me.picAPSample, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAPSample.SuspendLayout()
        CType(Me.picAPStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAPStart.SuspendLayout()
        CType(Me.picAPStop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAPStop.SuspendLayout()
        CType(Me.picAPCollect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAPCollect.SuspendLayout()
        CType(Me.picQuiz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picQuiz.SuspendLayout()
        CType(Me.picAQScroll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAQScroll.SuspendLayout()
        CType(Me.imgAQScrollUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgAQScrollDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picQuizScroll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picQuizScroll.SuspendLayout()
        CType(Me.imgQuizScrollDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgQuizScrollUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picQUIZEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picQUIZEnd.SuspendLayout()
        CType(Me.picQUIZStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picQUIZStart.SuspendLayout()
        CType(Me.picQUIZStop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picQUIZStop.SuspendLayout()
        CType(Me.picQUIZQuestion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picQUIZQuestion.SuspendLayout()
        Me.frBoolean.SuspendLayout()
        Me.frNumeric.SuspendLayout()
        CType(Me.picPairingControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picPairingControls.SuspendLayout()
        CType(Me.picGroupScroll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picGroupScroll.SuspendLayout()
        CType(Me.imgGroupScrollUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgGroupScrollDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProgramSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picProgramSource.SuspendLayout()
        CType(Me.picSourceDD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picActivity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picActivity.SuspendLayout()
        CType(Me.picActivityDD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectMembers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picSelectMembers.SuspendLayout()
        CType(Me.picCommonControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picCommonControls.SuspendLayout()
        CType(Me.picReplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picReplay.SuspendLayout()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picLock.SuspendLayout()
        CType(Me.picFree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picFree.SuspendLayout()
        CType(Me.picStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picStart.SuspendLayout()
        CType(Me.picEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picEnd.SuspendLayout()
        CType(Me.picPause, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picPause.SuspendLayout()
        CType(Me.lblAnswer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optAnswerMode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnOpenQA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnSaveQA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnStartAutoQA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnOpenAODFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnSaveAODFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnReportAODFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnReportSTS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnIntroductionSTS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnGrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnSuspend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnManualAP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnFixedAP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnOpenSeatingPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnSaveAutoQuiz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnOpenAutoQuiz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnExitSession, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnFixed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnRandom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnManual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnSelectSourceStudent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnFileOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnAdvanced, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnPCControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnAllStudents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnSelectStudents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnSessionCall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnMix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picQA
        '
        Me.picQA.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picQA.Controls.Add(Me.ucBtnOpenQA)
        Me.picQA.Controls.Add(Me.ucBtnSaveQA)
        Me.picQA.Controls.Add(Me.ucBtnStartAutoQA)
        Me.picQA.Cursor = System.Windows.Forms.Cursors.Default
        Me.picQA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picQA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picQA.Location = New System.Drawing.Point(336, 552)
        Me.picQA.Name = "picQA"
        Me.picQA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picQA.Size = New System.Drawing.Size(220, 113)
        Me.picQA.TabIndex = 122
        Me.picQA.TabStop = False
        Me.picQA.Visible = False
        '
        'picAudioOnDemand
        '
        Me.picAudioOnDemand.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picAudioOnDemand.Controls.Add(Me.picSmall)
        Me.picAudioOnDemand.Controls.Add(Me.trvMSUandProgramSources)
        Me.picAudioOnDemand.Controls.Add(Me.ucBtnOpenAODFile)
        Me.picAudioOnDemand.Controls.Add(Me.ucBtnSaveAODFile)
        Me.picAudioOnDemand.Controls.Add(Me.ucBtnReportAODFile)
        Me.picAudioOnDemand.Controls.Add(Me.lblSelectFoldersAndFiles)
        Me.picAudioOnDemand.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAudioOnDemand.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAudioOnDemand.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAudioOnDemand.Location = New System.Drawing.Point(568, 160)
        Me.picAudioOnDemand.Name = "picAudioOnDemand"
        Me.picAudioOnDemand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAudioOnDemand.Size = New System.Drawing.Size(220, 159)
        Me.picAudioOnDemand.TabIndex = 100
        Me.picAudioOnDemand.TabStop = False
        Me.picAudioOnDemand.Visible = False
        '
        'picSmall
        '
        Me.picSmall.BackColor = System.Drawing.SystemColors.Window
        Me.picSmall.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSmall.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSmall.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSmall.Image = CType(resources.GetObject("picSmall.Image"), System.Drawing.Image)
        Me.picSmall.Location = New System.Drawing.Point(160, 140)
        Me.picSmall.Name = "picSmall"
        Me.picSmall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSmall.Size = New System.Drawing.Size(20, 16)
        Me.picSmall.TabIndex = 121
        Me.picSmall.TabStop = False
        Me.picSmall.Visible = False
        '
        'trvMSUandProgramSources
        '
        Me.trvMSUandProgramSources.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trvMSUandProgramSources.CheckBoxes = True
        Me.trvMSUandProgramSources.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvMSUandProgramSources.FullRowSelect = True
        Me.trvMSUandProgramSources.HideSelection = False
        Me.trvMSUandProgramSources.ImageIndex = 0
        Me.trvMSUandProgramSources.ImageList = Me.ImageList2
        Me.trvMSUandProgramSources.Indent = 0
        Me.trvMSUandProgramSources.Location = New System.Drawing.Point(0, 16)
        Me.trvMSUandProgramSources.Name = "trvMSUandProgramSources"
        Me.trvMSUandProgramSources.SelectedImageIndex = 0
        Me.trvMSUandProgramSources.Size = New System.Drawing.Size(217, 73)
        Me.trvMSUandProgramSources.TabIndex = 101
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        '
        'lblSelectFoldersAndFiles
        '
        Me.lblSelectFoldersAndFiles.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectFoldersAndFiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelectFoldersAndFiles.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectFoldersAndFiles.ForeColor = System.Drawing.Color.White
        Me.lblSelectFoldersAndFiles.Location = New System.Drawing.Point(0, 0)
        Me.lblSelectFoldersAndFiles.Name = "lblSelectFoldersAndFiles"
        Me.lblSelectFoldersAndFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelectFoldersAndFiles.Size = New System.Drawing.Size(220, 17)
        Me.lblSelectFoldersAndFiles.TabIndex = 102
        Me.lblSelectFoldersAndFiles.Text = "lblSelectFoldersAndFiles"
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList3.Images.SetKeyName(0, "")
        Me.ImageList3.Images.SetKeyName(1, "")
        Me.ImageList3.Images.SetKeyName(2, "")
        Me.ImageList3.Images.SetKeyName(3, "")
        Me.ImageList3.Images.SetKeyName(4, "")
        Me.ImageList3.Images.SetKeyName(5, "")
        Me.ImageList3.Images.SetKeyName(6, "")
        Me.ImageList3.Images.SetKeyName(7, "")
        Me.ImageList3.Images.SetKeyName(8, "")
        Me.ImageList3.Images.SetKeyName(9, "")
        Me.ImageList3.Images.SetKeyName(10, "")
        Me.ImageList3.Images.SetKeyName(11, "")
        Me.ImageList3.Images.SetKeyName(12, "")
        Me.ImageList3.Images.SetKeyName(13, "")
        Me.ImageList3.Images.SetKeyName(14, "")
        Me.ImageList3.Images.SetKeyName(15, "")
        Me.ImageList3.Images.SetKeyName(16, "")
        Me.ImageList3.Images.SetKeyName(17, "")
        Me.ImageList3.Images.SetKeyName(18, "")
        Me.ImageList3.Images.SetKeyName(19, "")
        Me.ImageList3.Images.SetKeyName(20, "")
        Me.ImageList3.Images.SetKeyName(21, "")
        Me.ImageList3.Images.SetKeyName(22, "")
        Me.ImageList3.Images.SetKeyName(23, "")
        Me.ImageList3.Images.SetKeyName(24, "")
        Me.ImageList3.Images.SetKeyName(25, "")
        Me.ImageList3.Images.SetKeyName(26, "")
        Me.ImageList3.Images.SetKeyName(27, "")
        Me.ImageList3.Images.SetKeyName(28, "")
        Me.ImageList3.Images.SetKeyName(29, "")
        '
        'picMethodArea
        '
        Me.picMethodArea.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picMethodArea.BackgroundImage = CType(resources.GetObject("picMethodArea.BackgroundImage"), System.Drawing.Image)
        Me.picMethodArea.Controls.Add(Me.picSTS)
        Me.picMethodArea.Controls.Add(Me.ucBtnGrade)
        Me.picMethodArea.Controls.Add(Me.picLib)
        Me.picMethodArea.Controls.Add(Me.picRR)
        Me.picMethodArea.Controls.Add(Me.picAP)
        Me.picMethodArea.Controls.Add(Me.picQuiz)
        Me.picMethodArea.Controls.Add(Me.ucBtnExitSession)
        Me.picMethodArea.Controls.Add(Me.picPairingControls)
        Me.picMethodArea.Controls.Add(Me.picProgramSource)
        Me.picMethodArea.Controls.Add(Me.picActivity)
        Me.picMethodArea.Controls.Add(Me.picSelectMembers)
        Me.picMethodArea.Controls.Add(Me.picCommonControls)
        Me.picMethodArea.Controls.Add(Me.ucBtnSessionCall)
        Me.picMethodArea.Controls.Add(Me.ucBtnMix)
        Me.picMethodArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.picMethodArea.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMethodArea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picMethodArea.Location = New System.Drawing.Point(0, 0)
        Me.picMethodArea.Name = "picMethodArea"
        Me.picMethodArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMethodArea.Size = New System.Drawing.Size(768, 682)
        Me.picMethodArea.TabIndex = 0
        Me.picMethodArea.TabStop = False
        '
        'picSTS
        '
        Me.picSTS.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picSTS.Controls.Add(Me.trvSTS)
        Me.picSTS.Controls.Add(Me.ucBtnReportSTS)
        Me.picSTS.Controls.Add(Me.ucBtnIntroductionSTS)
        Me.picSTS.Controls.Add(Me.lblSelectInterpreter)
        Me.picSTS.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSTS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSTS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSTS.Location = New System.Drawing.Point(568, 328)
        Me.picSTS.Name = "picSTS"
        Me.picSTS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSTS.Size = New System.Drawing.Size(220, 159)
        Me.picSTS.TabIndex = 107
        Me.picSTS.TabStop = False
        Me.picSTS.Visible = False
        '
        'trvSTS
        '
        Me.trvSTS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trvSTS.CheckBoxes = True
        Me.trvSTS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvSTS.FullRowSelect = True
        Me.trvSTS.HideSelection = False
        Me.trvSTS.ImageIndex = 0
        Me.trvSTS.ImageList = Me.ImageList4
        Me.trvSTS.Indent = 0
        Me.trvSTS.Location = New System.Drawing.Point(0, 24)
        Me.trvSTS.Name = "trvSTS"
        Me.trvSTS.SelectedImageIndex = 0
        Me.trvSTS.Size = New System.Drawing.Size(217, 73)
        Me.trvSTS.TabIndex = 108
        '
        'ImageList4
        '
        Me.ImageList4.ImageStream = CType(resources.GetObject("ImageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList4.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList4.Images.SetKeyName(0, "")
        Me.ImageList4.Images.SetKeyName(1, "")
        Me.ImageList4.Images.SetKeyName(2, "")
        Me.ImageList4.Images.SetKeyName(3, "")
        Me.ImageList4.Images.SetKeyName(4, "")
        Me.ImageList4.Images.SetKeyName(5, "")
        Me.ImageList4.Images.SetKeyName(6, "")
        Me.ImageList4.Images.SetKeyName(7, "")
        Me.ImageList4.Images.SetKeyName(8, "")
        Me.ImageList4.Images.SetKeyName(9, "")
        Me.ImageList4.Images.SetKeyName(10, "")
        Me.ImageList4.Images.SetKeyName(11, "")
        Me.ImageList4.Images.SetKeyName(12, "")
        Me.ImageList4.Images.SetKeyName(13, "")
        Me.ImageList4.Images.SetKeyName(14, "")
        Me.ImageList4.Images.SetKeyName(15, "")
        Me.ImageList4.Images.SetKeyName(16, "")
        Me.ImageList4.Images.SetKeyName(17, "")
        Me.ImageList4.Images.SetKeyName(18, "")
        Me.ImageList4.Images.SetKeyName(19, "")
        Me.ImageList4.Images.SetKeyName(20, "")
        Me.ImageList4.Images.SetKeyName(21, "")
        Me.ImageList4.Images.SetKeyName(22, "")
        Me.ImageList4.Images.SetKeyName(23, "")
        Me.ImageList4.Images.SetKeyName(24, "")
        Me.ImageList4.Images.SetKeyName(25, "")
        Me.ImageList4.Images.SetKeyName(26, "")
        Me.ImageList4.Images.SetKeyName(27, "")
        Me.ImageList4.Images.SetKeyName(28, "")
        Me.ImageList4.Images.SetKeyName(29, "")
        Me.ImageList4.Images.SetKeyName(30, "")
        Me.ImageList4.Images.SetKeyName(31, "")
        Me.ImageList4.Images.SetKeyName(32, "")
        Me.ImageList4.Images.SetKeyName(33, "")
        Me.ImageList4.Images.SetKeyName(34, "")
        Me.ImageList4.Images.SetKeyName(35, "")
        Me.ImageList4.Images.SetKeyName(36, "")
        Me.ImageList4.Images.SetKeyName(37, "")
        Me.ImageList4.Images.SetKeyName(38, "")
        Me.ImageList4.Images.SetKeyName(39, "")
        Me.ImageList4.Images.SetKeyName(40, "")
        Me.ImageList4.Images.SetKeyName(41, "")
        Me.ImageList4.Images.SetKeyName(42, "")
        Me.ImageList4.Images.SetKeyName(43, "")
        Me.ImageList4.Images.SetKeyName(44, "")
        Me.ImageList4.Images.SetKeyName(45, "")
        Me.ImageList4.Images.SetKeyName(46, "")
        Me.ImageList4.Images.SetKeyName(47, "")
        Me.ImageList4.Images.SetKeyName(48, "")
        Me.ImageList4.Images.SetKeyName(49, "")
        Me.ImageList4.Images.SetKeyName(50, "")
        Me.ImageList4.Images.SetKeyName(51, "")
        Me.ImageList4.Images.SetKeyName(52, "")
        Me.ImageList4.Images.SetKeyName(53, "")
        Me.ImageList4.Images.SetKeyName(54, "")
        Me.ImageList4.Images.SetKeyName(55, "")
        Me.ImageList4.Images.SetKeyName(56, "")
        Me.ImageList4.Images.SetKeyName(57, "")
        Me.ImageList4.Images.SetKeyName(58, "")
        Me.ImageList4.Images.SetKeyName(59, "")
        Me.ImageList4.Images.SetKeyName(60, "")
        Me.ImageList4.Images.SetKeyName(61, "")
        Me.ImageList4.Images.SetKeyName(62, "")
        Me.ImageList4.Images.SetKeyName(63, "")
        Me.ImageList4.Images.SetKeyName(64, "")
        Me.ImageList4.Images.SetKeyName(65, "")
        Me.ImageList4.Images.SetKeyName(66, "")
        Me.ImageList4.Images.SetKeyName(67, "")
        Me.ImageList4.Images.SetKeyName(68, "")
        Me.ImageList4.Images.SetKeyName(69, "")
        Me.ImageList4.Images.SetKeyName(70, "")
        Me.ImageList4.Images.SetKeyName(71, "")
        Me.ImageList4.Images.SetKeyName(72, "")
        Me.ImageList4.Images.SetKeyName(73, "")
        Me.ImageList4.Images.SetKeyName(74, "")
        Me.ImageList4.Images.SetKeyName(75, "")
        Me.ImageList4.Images.SetKeyName(76, "")
        Me.ImageList4.Images.SetKeyName(77, "")
        Me.ImageList4.Images.SetKeyName(78, "")
        Me.ImageList4.Images.SetKeyName(79, "")
        Me.ImageList4.Images.SetKeyName(80, "")
        Me.ImageList4.Images.SetKeyName(81, "")
        Me.ImageList4.Images.SetKeyName(82, "")
        Me.ImageList4.Images.SetKeyName(83, "")
        Me.ImageList4.Images.SetKeyName(84, "")
        Me.ImageList4.Images.SetKeyName(85, "")
        Me.ImageList4.Images.SetKeyName(86, "")
        Me.ImageList4.Images.SetKeyName(87, "")
        Me.ImageList4.Images.SetKeyName(88, "")
        Me.ImageList4.Images.SetKeyName(89, "")
        Me.ImageList4.Images.SetKeyName(90, "")
        Me.ImageList4.Images.SetKeyName(91, "")
        Me.ImageList4.Images.SetKeyName(92, "")
        Me.ImageList4.Images.SetKeyName(93, "")
        Me.ImageList4.Images.SetKeyName(94, "")
        Me.ImageList4.Images.SetKeyName(95, "")
        Me.ImageList4.Images.SetKeyName(96, "")
        Me.ImageList4.Images.SetKeyName(97, "")
        Me.ImageList4.Images.SetKeyName(98, "")
        Me.ImageList4.Images.SetKeyName(99, "")
        Me.ImageList4.Images.SetKeyName(100, "")
        Me.ImageList4.Images.SetKeyName(101, "")
        Me.ImageList4.Images.SetKeyName(102, "")
        '
        'lblSelectInterpreter
        '
        Me.lblSelectInterpreter.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectInterpreter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelectInterpreter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectInterpreter.ForeColor = System.Drawing.Color.White
        Me.lblSelectInterpreter.Location = New System.Drawing.Point(0, 8)
        Me.lblSelectInterpreter.Name = "lblSelectInterpreter"
        Me.lblSelectInterpreter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelectInterpreter.Size = New System.Drawing.Size(106, 17)
        Me.lblSelectInterpreter.TabIndex = 109
        Me.lblSelectInterpreter.Text = "lblSelectInterpreter"
        '
        'picLib
        '
        Me.picLib.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picLib.Controls.Add(Me.pixSmall)
        Me.picLib.Controls.Add(Me.trvMSU)
        Me.picLib.Controls.Add(Me.lblSelectMSUFile)
        Me.picLib.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLib.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLib.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLib.Location = New System.Drawing.Point(568, 8)
        Me.picLib.Name = "picLib"
        Me.picLib.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLib.Size = New System.Drawing.Size(220, 143)
        Me.picLib.TabIndex = 96
        Me.picLib.TabStop = False
        Me.picLib.Visible = False
        '
        'pixSmall
        '
        Me.pixSmall.BackColor = System.Drawing.SystemColors.Window
        Me.pixSmall.Cursor = System.Windows.Forms.Cursors.Default
        Me.pixSmall.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pixSmall.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pixSmall.Location = New System.Drawing.Point(56, 96)
        Me.pixSmall.Name = "pixSmall"
        Me.pixSmall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pixSmall.Size = New System.Drawing.Size(20, 16)
        Me.pixSmall.TabIndex = 99
        Me.pixSmall.TabStop = False
        Me.pixSmall.Visible = False
        '
        'trvMSU
        '
        Me.trvMSU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trvMSU.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvMSU.FullRowSelect = True
        Me.trvMSU.HideSelection = False
        Me.trvMSU.ImageIndex = 0
        Me.trvMSU.ImageList = Me.ImageList1
        Me.trvMSU.Indent = 0
        Me.trvMSU.Location = New System.Drawing.Point(0, 16)
        Me.trvMSU.Name = "trvMSU"
        Me.trvMSU.SelectedImageIndex = 0
        Me.trvMSU.Size = New System.Drawing.Size(217, 73)
        Me.trvMSU.Sorted = True
        Me.trvMSU.TabIndex = 98
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        '
        'lblSelectMSUFile
        '
        Me.lblSelectMSUFile.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectMSUFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelectMSUFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectMSUFile.ForeColor = System.Drawing.Color.White
        Me.lblSelectMSUFile.Location = New System.Drawing.Point(0, 0)
        Me.lblSelectMSUFile.Name = "lblSelectMSUFile"
        Me.lblSelectMSUFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelectMSUFile.Size = New System.Drawing.Size(200, 17)
        Me.lblSelectMSUFile.TabIndex = 97
        Me.lblSelectMSUFile.Text = "lblSelectMSUFile"
        '
        'picRR
        '
        Me.picRR.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picRR.Controls.Add(Me.picRRQuestion)
        Me.picRR.Controls.Add(Me.picRRStop)
        Me.picRR.Controls.Add(Me.picRRStart)
        Me.picRR.Controls.Add(Me.picRREnd)
        Me.picRR.Controls.Add(Me.lblRRAnsweringTime)
        Me.picRR.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picRR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picRR.Location = New System.Drawing.Point(568, 496)
        Me.picRR.Name = "picRR"
        Me.picRR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRR.Size = New System.Drawing.Size(220, 95)
        Me.picRR.TabIndex = 80
        Me.picRR.TabStop = False
        Me.picRR.Visible = False
        '
        'picRRQuestion
        '
        Me.picRRQuestion.BackColor = System.Drawing.SystemColors.Window
        Me.picRRQuestion.BackgroundImage = CType(resources.GetObject("picRRQuestion.BackgroundImage"), System.Drawing.Image)
        Me.picRRQuestion.Controls.Add(Me.lblRRQuestion)
        Me.picRRQuestion.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRRQuestion.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picRRQuestion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picRRQuestion.Location = New System.Drawing.Point(0, 16)
        Me.picRRQuestion.Name = "picRRQuestion"
        Me.picRRQuestion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRRQuestion.Size = New System.Drawing.Size(68, 31)
        Me.picRRQuestion.TabIndex = 87
        Me.picRRQuestion.TabStop = False
        '
        'lblRRQuestion
        '
        Me.lblRRQuestion.BackColor = System.Drawing.Color.Transparent
        Me.lblRRQuestion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRRQuestion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRRQuestion.ForeColor = System.Drawing.Color.White
        Me.lblRRQuestion.Location = New System.Drawing.Point(3, 16)
        Me.lblRRQuestion.Name = "lblRRQuestion"
        Me.lblRRQuestion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRRQuestion.Size = New System.Drawing.Size(62, 13)
        Me.lblRRQuestion.TabIndex = 88
        Me.lblRRQuestion.Text = "lblRRQuestion"
        Me.lblRRQuestion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picRRStop
        '
        Me.picRRStop.BackColor = System.Drawing.SystemColors.Window
        Me.picRRStop.BackgroundImage = CType(resources.GetObject("picRRStop.BackgroundImage"), System.Drawing.Image)
        Me.picRRStop.Controls.Add(Me.lblRRStop)
        Me.picRRStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRRStop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picRRStop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picRRStop.Location = New System.Drawing.Point(149, 17)
        Me.picRRStop.Name = "picRRStop"
        Me.picRRStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRRStop.Size = New System.Drawing.Size(68, 31)
        Me.picRRStop.TabIndex = 85
        Me.picRRStop.TabStop = False
        '
        'lblRRStop
        '
        Me.lblRRStop.BackColor = System.Drawing.Color.Transparent
        Me.lblRRStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRRStop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRRStop.ForeColor = System.Drawing.Color.White
        Me.lblRRStop.Location = New System.Drawing.Point(3, 16)
        Me.lblRRStop.Name = "lblRRStop"
        Me.lblRRStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRRStop.Size = New System.Drawing.Size(62, 13)
        Me.lblRRStop.TabIndex = 86
        Me.lblRRStop.Text = "lblRRStop"
        Me.lblRRStop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picRRStart
        '
        Me.picRRStart.BackColor = System.Drawing.SystemColors.Window
        Me.picRRStart.BackgroundImage = CType(resources.GetObject("picRRStart.BackgroundImage"), System.Drawing.Image)
        Me.picRRStart.Controls.Add(Me.lblRRStart)
        Me.picRRStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRRStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picRRStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picRRStart.Location = New System.Drawing.Point(75, 17)
        Me.picRRStart.Name = "picRRStart"
        Me.picRRStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRRStart.Size = New System.Drawing.Size(68, 31)
        Me.picRRStart.TabIndex = 83
        Me.picRRStart.TabStop = False
        '
        'lblRRStart
        '
        Me.lblRRStart.BackColor = System.Drawing.Color.Transparent
        Me.lblRRStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRRStart.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRRStart.ForeColor = System.Drawing.Color.White
        Me.lblRRStart.Location = New System.Drawing.Point(3, 16)
        Me.lblRRStart.Name = "lblRRStart"
        Me.lblRRStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRRStart.Size = New System.Drawing.Size(62, 13)
        Me.lblRRStart.TabIndex = 84
        Me.lblRRStart.Text = "lblRRStart"
        Me.lblRRStart.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picRREnd
        '
        Me.picRREnd.BackColor = System.Drawing.SystemColors.Window
        Me.picRREnd.BackgroundImage = CType(resources.GetObject("picRREnd.BackgroundImage"), System.Drawing.Image)
        Me.picRREnd.Controls.Add(Me.lblRREnd)
        Me.picRREnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRREnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picRREnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picRREnd.Location = New System.Drawing.Point(151, 60)
        Me.picRREnd.Name = "picRREnd"
        Me.picRREnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRREnd.Size = New System.Drawing.Size(68, 31)
        Me.picRREnd.TabIndex = 81
        Me.picRREnd.TabStop = False
        '
        'lblRREnd
        '
        Me.lblRREnd.BackColor = System.Drawing.Color.Transparent
        Me.lblRREnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRREnd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRREnd.ForeColor = System.Drawing.Color.White
        Me.lblRREnd.Location = New System.Drawing.Point(3, 16)
        Me.lblRREnd.Name = "lblRREnd"
        Me.lblRREnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRREnd.Size = New System.Drawing.Size(62, 13)
        Me.lblRREnd.TabIndex = 82
        Me.lblRREnd.Text = "lblRREnd"
        Me.lblRREnd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRRAnsweringTime
        '
        Me.lblRRAnsweringTime.BackColor = System.Drawing.Color.Transparent
        Me.lblRRAnsweringTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRRAnsweringTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRRAnsweringTime.ForeColor = System.Drawing.Color.Black
        Me.lblRRAnsweringTime.Location = New System.Drawing.Point(79, 2)
        Me.lblRRAnsweringTime.Name = "lblRRAnsweringTime"
        Me.lblRRAnsweringTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRRAnsweringTime.Size = New System.Drawing.Size(140, 17)
        Me.lblRRAnsweringTime.TabIndex = 89
        Me.lblRRAnsweringTime.Text = "lblAnsweringTime"
        '
        'picAP
        '
        Me.picAP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.picAP.Controls.Add(Me.picGroupScrollAP)
        Me.picAP.Controls.Add(Me.txtGroupSizeAP)
        Me.picAP.Controls.Add(Me.picAPOnOff)
        Me.picAP.Controls.Add(Me.picAPRecord)
        Me.picAP.Controls.Add(Me.picAPReplay)
        Me.picAP.Controls.Add(Me.picAPSample)
        Me.picAP.Controls.Add(Me.picAPStart)
        Me.picAP.Controls.Add(Me.picAPStop)
        Me.picAP.Controls.Add(Me.picAPCollect)
        Me.picAP.Controls.Add(Me.ucBtnSuspend)
        Me.picAP.Controls.Add(Me.ucBtnManualAP)
        Me.picAP.Controls.Add(Me.ucBtnFixedAP)
        Me.picAP.Controls.Add(Me.ucBtnOpenSeatingPlan)
        Me.picAP.Controls.Add(Me.lblGEPTBatchCode)
        Me.picAP.Controls.Add(Me.lblGroupSizeAP)
        Me.picAP.Controls.Add(Me.lblIDEnter)
        Me.picAP.Controls.Add(Me.lblTestingAudio)
        Me.picAP.Controls.Add(Me.lblExam)
        Me.picAP.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAP.Location = New System.Drawing.Point(336, 344)
        Me.picAP.Name = "picAP"
        Me.picAP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAP.Size = New System.Drawing.Size(221, 193)
        Me.picAP.TabIndex = 62
        Me.picAP.TabStop = False
        Me.picAP.Visible = False
        '
        'picGroupScrollAP
        '
        Me.picGroupScrollAP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picGroupScrollAP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picGroupScrollAP.Controls.Add(Me.imgGroupScrollUpAP)
        Me.picGroupScrollAP.Controls.Add(Me.imgGroupScrollDownAP)
        Me.picGroupScrollAP.Cursor = System.Windows.Forms.Cursors.Default
        Me.picGroupScrollAP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picGroupScrollAP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picGroupScrollAP.Location = New System.Drawing.Point(212, 48)
        Me.picGroupScrollAP.Name = "picGroupScrollAP"
        Me.picGroupScrollAP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picGroupScrollAP.Size = New System.Drawing.Size(8, 19)
        Me.picGroupScrollAP.TabIndex = 128
        Me.picGroupScrollAP.TabStop = False
        '
        'imgGroupScrollUpAP
        '
        Me.imgGroupScrollUpAP.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgGroupScrollUpAP.Image = CType(resources.GetObject("imgGroupScrollUpAP.Image"), System.Drawing.Image)
        Me.imgGroupScrollUpAP.Location = New System.Drawing.Point(0, 0)
        Me.imgGroupScrollUpAP.Name = "imgGroupScrollUpAP"
        Me.imgGroupScrollUpAP.Size = New System.Drawing.Size(6, 8)
        Me.imgGroupScrollUpAP.TabIndex = 0
        Me.imgGroupScrollUpAP.TabStop = False
        '
        'imgGroupScrollDownAP
        '
        Me.imgGroupScrollDownAP.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgGroupScrollDownAP.Image = CType(resources.GetObject("imgGroupScrollDownAP.Image"), System.Drawing.Image)
        Me.imgGroupScrollDownAP.Location = New System.Drawing.Point(0, 9)
        Me.imgGroupScrollDownAP.Name = "imgGroupScrollDownAP"
        Me.imgGroupScrollDownAP.Size = New System.Drawing.Size(6, 8)
        Me.imgGroupScrollDownAP.TabIndex = 1
        Me.imgGroupScrollDownAP.TabStop = False
        '
        'txtGroupSizeAP
        '
        Me.txtGroupSizeAP.AcceptsReturn = True
        Me.txtGroupSizeAP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtGroupSizeAP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGroupSizeAP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGroupSizeAP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupSizeAP.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGroupSizeAP.Location = New System.Drawing.Point(188, 48)
        Me.txtGroupSizeAP.MaxLength = 0
        Me.txtGroupSizeAP.Name = "txtGroupSizeAP"
        Me.txtGroupSizeAP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGroupSizeAP.Size = New System.Drawing.Size(24, 20)
        Me.txtGroupSizeAP.TabIndex = 126
        Me.txtGroupSizeAP.TabStop = False
        Me.txtGroupSizeAP.Text = "99"
        Me.txtGroupSizeAP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picAPOnOff
        '
        Me.picAPOnOff.BackColor = System.Drawing.SystemColors.Window
        Me.picAPOnOff.BackgroundImage = CType(resources.GetObject("picAPOnOff.BackgroundImage"), System.Drawing.Image)
        Me.picAPOnOff.Controls.Add(Me.lblAPOnOff)
        Me.picAPOnOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAPOnOff.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAPOnOff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAPOnOff.Location = New System.Drawing.Point(0, 38)
        Me.picAPOnOff.Name = "picAPOnOff"
        Me.picAPOnOff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAPOnOff.Size = New System.Drawing.Size(68, 31)
        Me.picAPOnOff.TabIndex = 77
        Me.picAPOnOff.TabStop = False
        '
        'lblAPOnOff
        '
        Me.lblAPOnOff.BackColor = System.Drawing.Color.Transparent
        Me.lblAPOnOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAPOnOff.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPOnOff.ForeColor = System.Drawing.Color.White
        Me.lblAPOnOff.Location = New System.Drawing.Point(3, 16)
        Me.lblAPOnOff.Name = "lblAPOnOff"
        Me.lblAPOnOff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAPOnOff.Size = New System.Drawing.Size(62, 13)
        Me.lblAPOnOff.TabIndex = 78
        Me.lblAPOnOff.Text = "lblAPOnOff"
        Me.lblAPOnOff.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picAPRecord
        '
        Me.picAPRecord.BackColor = System.Drawing.SystemColors.Window
        Me.picAPRecord.BackgroundImage = CType(resources.GetObject("picAPRecord.BackgroundImage"), System.Drawing.Image)
        Me.picAPRecord.Controls.Add(Me.lblAPRecord)
        Me.picAPRecord.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAPRecord.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAPRecord.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAPRecord.Location = New System.Drawing.Point(76, 86)
        Me.picAPRecord.Name = "picAPRecord"
        Me.picAPRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAPRecord.Size = New System.Drawing.Size(68, 31)
        Me.picAPRecord.TabIndex = 73
        Me.picAPRecord.TabStop = False
        '
        'lblAPRecord
        '
        Me.lblAPRecord.BackColor = System.Drawing.Color.Transparent
        Me.lblAPRecord.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAPRecord.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPRecord.ForeColor = System.Drawing.Color.White
        Me.lblAPRecord.Location = New System.Drawing.Point(3, 16)
        Me.lblAPRecord.Name = "lblAPRecord"
        Me.lblAPRecord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAPRecord.Size = New System.Drawing.Size(62, 13)
        Me.lblAPRecord.TabIndex = 74
        Me.lblAPRecord.Text = "lblAPRecord"
        Me.lblAPRecord.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picAPReplay
        '
        Me.picAPReplay.BackColor = System.Drawing.SystemColors.Window
        Me.picAPReplay.BackgroundImage = CType(resources.GetObject("picAPReplay.BackgroundImage"), System.Drawing.Image)
        Me.picAPReplay.Controls.Add(Me.lblAPReplay)
        Me.picAPReplay.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAPReplay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAPReplay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAPReplay.Location = New System.Drawing.Point(150, 86)
        Me.picAPReplay.Name = "picAPReplay"
        Me.picAPReplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAPReplay.Size = New System.Drawing.Size(68, 31)
        Me.picAPReplay.TabIndex = 71
        Me.picAPReplay.TabStop = False
        '
        'lblAPReplay
        '
        Me.lblAPReplay.BackColor = System.Drawing.Color.Transparent
        Me.lblAPReplay.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAPReplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPReplay.ForeColor = System.Drawing.Color.White
        Me.lblAPReplay.Location = New System.Drawing.Point(3, 16)
        Me.lblAPReplay.Name = "lblAPReplay"
        Me.lblAPReplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAPReplay.Size = New System.Drawing.Size(62, 13)
        Me.lblAPReplay.TabIndex = 72
        Me.lblAPReplay.Text = "lblAPReplay"
        Me.lblAPReplay.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picAPSample
        '
        Me.picAPSample.BackColor = System.Drawing.SystemColors.Window
        Me.picAPSample.BackgroundImage = CType(resources.GetObject("picAPSample.BackgroundImage"), System.Drawing.Image)
        Me.picAPSample.Controls.Add(Me.lblAPSample)
        Me.picAPSample.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAPSample.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAPSample.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAPSample.Location = New System.Drawing.Point(0, 86)
        Me.picAPSample.Name = "picAPSample"
        Me.picAPSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAPSample.Size = New System.Drawing.Size(68, 31)
        Me.picAPSample.TabIndex = 69
        Me.picAPSample.TabStop = False
        '
        'lblAPSample
        '
        Me.lblAPSample.BackColor = System.Drawing.Color.Transparent
        Me.lblAPSample.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAPSample.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPSample.ForeColor = System.Drawing.Color.White
        Me.lblAPSample.Location = New System.Drawing.Point(3, 16)
        Me.lblAPSample.Name = "lblAPSample"
        Me.lblAPSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAPSample.Size = New System.Drawing.Size(62, 13)
        Me.lblAPSample.TabIndex = 70
        Me.lblAPSample.Text = "lblAPSample"
        Me.lblAPSample.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picAPStart
        '
        Me.picAPStart.BackColor = System.Drawing.SystemColors.Window
        Me.picAPStart.BackgroundImage = CType(resources.GetObject("picAPStart.BackgroundImage"), System.Drawing.Image)
        Me.picAPStart.Controls.Add(Me.lblAPStart)
        Me.picAPStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAPStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAPStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAPStart.Location = New System.Drawing.Point(0, 135)
        Me.picAPStart.Name = "picAPStart"
        Me.picAPStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAPStart.Size = New System.Drawing.Size(68, 31)
        Me.picAPStart.TabIndex = 67
        Me.picAPStart.TabStop = False
        '
        'lblAPStart
        '
        Me.lblAPStart.BackColor = System.Drawing.Color.Transparent
        Me.lblAPStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAPStart.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPStart.ForeColor = System.Drawing.Color.White
        Me.lblAPStart.Location = New System.Drawing.Point(3, 16)
        Me.lblAPStart.Name = "lblAPStart"
        Me.lblAPStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAPStart.Size = New System.Drawing.Size(62, 13)
        Me.lblAPStart.TabIndex = 68
        Me.lblAPStart.Text = "lblAPStart"
        Me.lblAPStart.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picAPStop
        '
        Me.picAPStop.BackColor = System.Drawing.SystemColors.Window
        Me.picAPStop.BackgroundImage = CType(resources.GetObject("picAPStop.BackgroundImage"), System.Drawing.Image)
        Me.picAPStop.Controls.Add(Me.lblAPStop)
        Me.picAPStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAPStop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAPStop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAPStop.Location = New System.Drawing.Point(76, 135)
        Me.picAPStop.Name = "picAPStop"
        Me.picAPStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAPStop.Size = New System.Drawing.Size(68, 31)
        Me.picAPStop.TabIndex = 65
        Me.picAPStop.TabStop = False
        '
        'lblAPStop
        '
        Me.lblAPStop.BackColor = System.Drawing.Color.Transparent
        Me.lblAPStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAPStop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPStop.ForeColor = System.Drawing.Color.White
        Me.lblAPStop.Location = New System.Drawing.Point(3, 16)
        Me.lblAPStop.Name = "lblAPStop"
        Me.lblAPStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAPStop.Size = New System.Drawing.Size(62, 13)
        Me.lblAPStop.TabIndex = 66
        Me.lblAPStop.Text = "lblAPStop"
        Me.lblAPStop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picAPCollect
        '
        Me.picAPCollect.BackColor = System.Drawing.SystemColors.Window
        Me.picAPCollect.BackgroundImage = CType(resources.GetObject("picAPCollect.BackgroundImage"), System.Drawing.Image)
        Me.picAPCollect.Controls.Add(Me.lblAPCollect)
        Me.picAPCollect.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAPCollect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAPCollect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAPCollect.Location = New System.Drawing.Point(150, 135)
        Me.picAPCollect.Name = "picAPCollect"
        Me.picAPCollect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAPCollect.Size = New System.Drawing.Size(68, 31)
        Me.picAPCollect.TabIndex = 63
        Me.picAPCollect.TabStop = False
        '
        'lblAPCollect
        '
        Me.lblAPCollect.BackColor = System.Drawing.Color.Transparent
        Me.lblAPCollect.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAPCollect.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAPCollect.ForeColor = System.Drawing.Color.White
        Me.lblAPCollect.Location = New System.Drawing.Point(3, 16)
        Me.lblAPCollect.Name = "lblAPCollect"
        Me.lblAPCollect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAPCollect.Size = New System.Drawing.Size(62, 13)
        Me.lblAPCollect.TabIndex = 64
        Me.lblAPCollect.Text = "lblAPCollect"
        Me.lblAPCollect.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblGEPTBatchCode
        '
        Me.lblGEPTBatchCode.BackColor = System.Drawing.Color.Transparent
        Me.lblGEPTBatchCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGEPTBatchCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGEPTBatchCode.ForeColor = System.Drawing.Color.White
        Me.lblGEPTBatchCode.Location = New System.Drawing.Point(64, 12)
        Me.lblGEPTBatchCode.Name = "lblGEPTBatchCode"
        Me.lblGEPTBatchCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGEPTBatchCode.Size = New System.Drawing.Size(91, 19)
        Me.lblGEPTBatchCode.TabIndex = 132
        Me.lblGEPTBatchCode.Text = "lblGEPTBatchCode"
        '
        'lblGroupSizeAP
        '
        Me.lblGroupSizeAP.BackColor = System.Drawing.Color.Transparent
        Me.lblGroupSizeAP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGroupSizeAP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroupSizeAP.ForeColor = System.Drawing.Color.White
        Me.lblGroupSizeAP.Location = New System.Drawing.Point(92, 48)
        Me.lblGroupSizeAP.Name = "lblGroupSizeAP"
        Me.lblGroupSizeAP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGroupSizeAP.Size = New System.Drawing.Size(91, 19)
        Me.lblGroupSizeAP.TabIndex = 127
        Me.lblGroupSizeAP.Text = "lblGroupSizeAP"
        Me.lblGroupSizeAP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblIDEnter
        '
        Me.lblIDEnter.BackColor = System.Drawing.Color.Transparent
        Me.lblIDEnter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIDEnter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDEnter.ForeColor = System.Drawing.Color.Black
        Me.lblIDEnter.Location = New System.Drawing.Point(0, 24)
        Me.lblIDEnter.Name = "lblIDEnter"
        Me.lblIDEnter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIDEnter.Size = New System.Drawing.Size(113, 16)
        Me.lblIDEnter.TabIndex = 79
        Me.lblIDEnter.Text = "lblIDEnter"
        '
        'lblTestingAudio
        '
        Me.lblTestingAudio.BackColor = System.Drawing.Color.Transparent
        Me.lblTestingAudio.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTestingAudio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestingAudio.ForeColor = System.Drawing.Color.Black
        Me.lblTestingAudio.Location = New System.Drawing.Point(0, 72)
        Me.lblTestingAudio.Name = "lblTestingAudio"
        Me.lblTestingAudio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTestingAudio.Size = New System.Drawing.Size(221, 16)
        Me.lblTestingAudio.TabIndex = 76
        Me.lblTestingAudio.Text = "lblTestingAudio"
        '
        'lblExam
        '
        Me.lblExam.BackColor = System.Drawing.Color.Transparent
        Me.lblExam.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExam.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExam.ForeColor = System.Drawing.Color.Black
        Me.lblExam.Location = New System.Drawing.Point(0, 121)
        Me.lblExam.Name = "lblExam"
        Me.lblExam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExam.Size = New System.Drawing.Size(221, 16)
        Me.lblExam.TabIndex = 75
        Me.lblExam.Text = "lblExam"
        '
        'picQuiz
        '
        Me.picQuiz.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picQuiz.Controls.Add(Me.picAQScroll)
        Me.picQuiz.Controls.Add(Me.txtAnsweringTime)
        Me.picQuiz.Controls.Add(Me.chbAnsweringTime)
        Me.picQuiz.Controls.Add(Me.txtCount)
        Me.picQuiz.Controls.Add(Me.picQuizScroll)
        Me.picQuiz.Controls.Add(Me.picQUIZEnd)
        Me.picQuiz.Controls.Add(Me.picQUIZStart)
        Me.picQuiz.Controls.Add(Me.picQUIZStop)
        Me.picQuiz.Controls.Add(Me.picQUIZQuestion)
        Me.picQuiz.Controls.Add(Me.frBoolean)
        Me.picQuiz.Controls.Add(Me.frNumeric)
        Me.picQuiz.Controls.Add(Me._optAnswerMode_1)
        Me.picQuiz.Controls.Add(Me._optAnswerMode_0)
        Me.picQuiz.Controls.Add(Me.ucBtnSaveAutoQuiz)
        Me.picQuiz.Controls.Add(Me.ucBtnOpenAutoQuiz)
        Me.picQuiz.Controls.Add(Me.lblFixedAnsweringTime)
        Me.picQuiz.Controls.Add(Me.lblSec)
        Me.picQuiz.Controls.Add(Me.lblAnsweringTime)
        Me.picQuiz.Controls.Add(Me.lblCorrectAnswer)
        Me.picQuiz.Controls.Add(Me.lblTrueFalse)
        Me.picQuiz.Controls.Add(Me.lblNumericAnswers)
        Me.picQuiz.Cursor = System.Windows.Forms.Cursors.Default
        Me.picQuiz.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picQuiz.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picQuiz.Location = New System.Drawing.Point(336, 132)
        Me.picQuiz.Name = "picQuiz"
        Me.picQuiz.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picQuiz.Size = New System.Drawing.Size(220, 207)
        Me.picQuiz.TabIndex = 42
        Me.picQuiz.TabStop = False
        Me.picQuiz.Visible = False
        '
        'picAQScroll
        '
        Me.picAQScroll.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picAQScroll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAQScroll.Controls.Add(Me.imgAQScrollUp)
        Me.picAQScroll.Controls.Add(Me.imgAQScrollDown)
        Me.picAQScroll.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAQScroll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAQScroll.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAQScroll.Location = New System.Drawing.Point(160, 80)
        Me.picAQScroll.Name = "picAQScroll"
        Me.picAQScroll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAQScroll.Size = New System.Drawing.Size(8, 19)
        Me.picAQScroll.TabIndex = 116
        Me.picAQScroll.TabStop = False
        '
        'imgAQScrollUp
        '
        Me.imgAQScrollUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgAQScrollUp.Enabled = False
        Me.imgAQScrollUp.Image = CType(resources.GetObject("imgAQScrollUp.Image"), System.Drawing.Image)
        Me.imgAQScrollUp.Location = New System.Drawing.Point(0, 0)
        Me.imgAQScrollUp.Name = "imgAQScrollUp"
        Me.imgAQScrollUp.Size = New System.Drawing.Size(6, 8)
        Me.imgAQScrollUp.TabIndex = 0
        Me.imgAQScrollUp.TabStop = False
        '
        'imgAQScrollDown
        '
        Me.imgAQScrollDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgAQScrollDown.Enabled = False
        Me.imgAQScrollDown.Image = CType(resources.GetObject("imgAQScrollDown.Image"), System.Drawing.Image)
        Me.imgAQScrollDown.Location = New System.Drawing.Point(0, 9)
        Me.imgAQScrollDown.Name = "imgAQScrollDown"
        Me.imgAQScrollDown.Size = New System.Drawing.Size(6, 8)
        Me.imgAQScrollDown.TabIndex = 1
        Me.imgAQScrollDown.TabStop = False
        '
        'txtAnsweringTime
        '
        Me.txtAnsweringTime.AcceptsReturn = True
        Me.txtAnsweringTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtAnsweringTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnsweringTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAnsweringTime.Enabled = False
        Me.txtAnsweringTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnsweringTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAnsweringTime.Location = New System.Drawing.Point(144, 80)
        Me.txtAnsweringTime.MaxLength = 0
        Me.txtAnsweringTime.Name = "txtAnsweringTime"
        Me.txtAnsweringTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAnsweringTime.Size = New System.Drawing.Size(24, 20)
        Me.txtAnsweringTime.TabIndex = 113
        Me.txtAnsweringTime.TabStop = False
        Me.txtAnsweringTime.Text = "5"
        Me.txtAnsweringTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chbAnsweringTime
        '
        Me.chbAnsweringTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chbAnsweringTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.chbAnsweringTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chbAnsweringTime.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbAnsweringTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chbAnsweringTime.Location = New System.Drawing.Point(80, 83)
        Me.chbAnsweringTime.Name = "chbAnsweringTime"
        Me.chbAnsweringTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chbAnsweringTime.Size = New System.Drawing.Size(13, 13)
        Me.chbAnsweringTime.TabIndex = 111
        Me.chbAnsweringTime.TabStop = False
        Me.chbAnsweringTime.UseVisualStyleBackColor = False
        '
        'txtCount
        '
        Me.txtCount.AcceptsReturn = True
        Me.txtCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCount.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCount.Location = New System.Drawing.Point(170, 9)
        Me.txtCount.MaxLength = 0
        Me.txtCount.Name = "txtCount"
        Me.txtCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCount.Size = New System.Drawing.Size(24, 20)
        Me.txtCount.TabIndex = 95
        Me.txtCount.TabStop = False
        Me.txtCount.Text = "3"
        Me.txtCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picQuizScroll
        '
        Me.picQuizScroll.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picQuizScroll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picQuizScroll.Controls.Add(Me.imgQuizScrollDown)
        Me.picQuizScroll.Controls.Add(Me.imgQuizScrollUp)
        Me.picQuizScroll.Cursor = System.Windows.Forms.Cursors.Default
        Me.picQuizScroll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picQuizScroll.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picQuizScroll.Location = New System.Drawing.Point(207, 9)
        Me.picQuizScroll.Name = "picQuizScroll"
        Me.picQuizScroll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picQuizScroll.Size = New System.Drawing.Size(8, 19)
        Me.picQuizScroll.TabIndex = 94
        Me.picQuizScroll.TabStop = False
        '
        'imgQuizScrollDown
        '
        Me.imgQuizScrollDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgQuizScrollDown.Image = CType(resources.GetObject("imgQuizScrollDown.Image"), System.Drawing.Image)
        Me.imgQuizScrollDown.Location = New System.Drawing.Point(0, 9)
        Me.imgQuizScrollDown.Name = "imgQuizScrollDown"
        Me.imgQuizScrollDown.Size = New System.Drawing.Size(6, 8)
        Me.imgQuizScrollDown.TabIndex = 0
        Me.imgQuizScrollDown.TabStop = False
        '
        'imgQuizScrollUp
        '
        Me.imgQuizScrollUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgQuizScrollUp.Image = CType(resources.GetObject("imgQuizScrollUp.Image"), System.Drawing.Image)
        Me.imgQuizScrollUp.Location = New System.Drawing.Point(0, 0)
        Me.imgQuizScrollUp.Name = "imgQuizScrollUp"
        Me.imgQuizScrollUp.Size = New System.Drawing.Size(6, 8)
        Me.imgQuizScrollUp.TabIndex = 1
        Me.imgQuizScrollUp.TabStop = False
        '
        'picQUIZEnd
        '
        Me.picQUIZEnd.BackColor = System.Drawing.SystemColors.Window
        Me.picQUIZEnd.BackgroundImage = CType(resources.GetObject("picQUIZEnd.BackgroundImage"), System.Drawing.Image)
        Me.picQUIZEnd.Controls.Add(Me.lblQUIZEnd)
        Me.picQUIZEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.picQUIZEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picQUIZEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picQUIZEnd.Location = New System.Drawing.Point(149, 147)
        Me.picQUIZEnd.Name = "picQUIZEnd"
        Me.picQUIZEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picQUIZEnd.Size = New System.Drawing.Size(68, 31)
        Me.picQUIZEnd.TabIndex = 60
        Me.picQUIZEnd.TabStop = False
        '
        'lblQUIZEnd
        '
        Me.lblQUIZEnd.BackColor = System.Drawing.Color.Transparent
        Me.lblQUIZEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblQUIZEnd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQUIZEnd.ForeColor = System.Drawing.Color.White
        Me.lblQUIZEnd.Location = New System.Drawing.Point(3, 16)
        Me.lblQUIZEnd.Name = "lblQUIZEnd"
        Me.lblQUIZEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblQUIZEnd.Size = New System.Drawing.Size(62, 13)
        Me.lblQUIZEnd.TabIndex = 61
        Me.lblQUIZEnd.Text = "lblQUIZEnd"
        Me.lblQUIZEnd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picQUIZStart
        '
        Me.picQUIZStart.BackColor = System.Drawing.SystemColors.Window
        Me.picQUIZStart.BackgroundImage = CType(resources.GetObject("picQUIZStart.BackgroundImage"), System.Drawing.Image)
        Me.picQUIZStart.Controls.Add(Me.lblQUIZStart)
        Me.picQUIZStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.picQUIZStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picQUIZStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picQUIZStart.Location = New System.Drawing.Point(76, 104)
        Me.picQUIZStart.Name = "picQUIZStart"
        Me.picQUIZStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picQUIZStart.Size = New System.Drawing.Size(68, 31)
        Me.picQUIZStart.TabIndex = 57
        Me.picQUIZStart.TabStop = False
        '
        'lblQUIZStart
        '
        Me.lblQUIZStart.BackColor = System.Drawing.Color.Transparent
        Me.lblQUIZStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblQUIZStart.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQUIZStart.ForeColor = System.Drawing.Color.White
        Me.lblQUIZStart.Location = New System.Drawing.Point(3, 16)
        Me.lblQUIZStart.Name = "lblQUIZStart"
        Me.lblQUIZStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblQUIZStart.Size = New System.Drawing.Size(62, 13)
        Me.lblQUIZStart.TabIndex = 58
        Me.lblQUIZStart.Text = "lblQUIZStart"
        Me.lblQUIZStart.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picQUIZStop
        '
        Me.picQUIZStop.BackColor = System.Drawing.SystemColors.Window
        Me.picQUIZStop.BackgroundImage = CType(resources.GetObject("picQUIZStop.BackgroundImage"), System.Drawing.Image)
        Me.picQUIZStop.Controls.Add(Me.lblQUIZStop)
        Me.picQUIZStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.picQUIZStop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picQUIZStop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picQUIZStop.Location = New System.Drawing.Point(149, 104)
        Me.picQUIZStop.Name = "picQUIZStop"
        Me.picQUIZStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picQUIZStop.Size = New System.Drawing.Size(68, 31)
        Me.picQUIZStop.TabIndex = 55
        Me.picQUIZStop.TabStop = False
        '
        'lblQUIZStop
        '
        Me.lblQUIZStop.BackColor = System.Drawing.Color.Transparent
        Me.lblQUIZStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblQUIZStop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQUIZStop.ForeColor = System.Drawing.Color.White
        Me.lblQUIZStop.Location = New System.Drawing.Point(3, 16)
        Me.lblQUIZStop.Name = "lblQUIZStop"
        Me.lblQUIZStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblQUIZStop.Size = New System.Drawing.Size(62, 13)
        Me.lblQUIZStop.TabIndex = 56
        Me.lblQUIZStop.Text = "lblQUIZStop"
        Me.lblQUIZStop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picQUIZQuestion
        '
        Me.picQUIZQuestion.BackColor = System.Drawing.SystemColors.Window
        Me.picQUIZQuestion.BackgroundImage = CType(resources.GetObject("picQUIZQuestion.BackgroundImage"), System.Drawing.Image)
        Me.picQUIZQuestion.Controls.Add(Me.lblQUIZQuestion)
        Me.picQUIZQuestion.Cursor = System.Windows.Forms.Cursors.Default
        Me.picQUIZQuestion.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picQUIZQuestion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picQUIZQuestion.Location = New System.Drawing.Point(0, 104)
        Me.picQUIZQuestion.Name = "picQUIZQuestion"
        Me.picQUIZQuestion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picQUIZQuestion.Size = New System.Drawing.Size(68, 31)
        Me.picQUIZQuestion.TabIndex = 53
        Me.picQUIZQuestion.TabStop = False
        '
        'lblQUIZQuestion
        '
        Me.lblQUIZQuestion.BackColor = System.Drawing.Color.Transparent
        Me.lblQUIZQuestion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblQUIZQuestion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQUIZQuestion.ForeColor = System.Drawing.Color.White
        Me.lblQUIZQuestion.Location = New System.Drawing.Point(3, 16)
        Me.lblQUIZQuestion.Name = "lblQUIZQuestion"
        Me.lblQUIZQuestion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblQUIZQuestion.Size = New System.Drawing.Size(62, 13)
        Me.lblQUIZQuestion.TabIndex = 54
        Me.lblQUIZQuestion.Text = "lblQUIZQuestion"
        Me.lblQUIZQuestion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frBoolean
        '
        Me.frBoolean.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.frBoolean.Controls.Add(Me.lblTrue)
        Me.frBoolean.Controls.Add(Me.lblFalse)
        Me.frBoolean.Cursor = System.Windows.Forms.Cursors.Default
        Me.frBoolean.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frBoolean.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frBoolean.Location = New System.Drawing.Point(102, 56)
        Me.frBoolean.Name = "frBoolean"
        Me.frBoolean.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frBoolean.Size = New System.Drawing.Size(118, 14)
        Me.frBoolean.TabIndex = 49
        '
        'lblTrue
        '
        Me.lblTrue.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTrue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrue.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrue.ForeColor = System.Drawing.Color.White
        Me.lblTrue.Location = New System.Drawing.Point(0, 0)
        Me.lblTrue.Name = "lblTrue"
        Me.lblTrue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrue.Size = New System.Drawing.Size(53, 14)
        Me.lblTrue.TabIndex = 51
        Me.lblTrue.Text = "lblTrue"
        Me.lblTrue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFalse
        '
        Me.lblFalse.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblFalse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFalse.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFalse.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFalse.ForeColor = System.Drawing.Color.White
        Me.lblFalse.Location = New System.Drawing.Point(62, 0)
        Me.lblFalse.Name = "lblFalse"
        Me.lblFalse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFalse.Size = New System.Drawing.Size(53, 14)
        Me.lblFalse.TabIndex = 50
        Me.lblFalse.Text = "lblFalse"
        Me.lblFalse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frNumeric
        '
        Me.frNumeric.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.frNumeric.Controls.Add(Me._lblAnswer_0)
        Me.frNumeric.Cursor = System.Windows.Forms.Cursors.Default
        Me.frNumeric.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frNumeric.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frNumeric.Location = New System.Drawing.Point(102, 38)
        Me.frNumeric.Name = "frNumeric"
        Me.frNumeric.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frNumeric.Size = New System.Drawing.Size(118, 14)
        Me.frNumeric.TabIndex = 47
        Me.frNumeric.Visible = False
        '
        '_lblAnswer_0
        '
        Me._lblAnswer_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._lblAnswer_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblAnswer_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAnswer_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAnswer_0.ForeColor = System.Drawing.Color.White
        Me.lblAnswer.SetIndex(Me._lblAnswer_0, CType(0, Short))
        Me._lblAnswer_0.Location = New System.Drawing.Point(0, 0)
        Me._lblAnswer_0.Name = "_lblAnswer_0"
        Me._lblAnswer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAnswer_0.Size = New System.Drawing.Size(13, 14)
        Me._lblAnswer_0.TabIndex = 48
        Me._lblAnswer_0.Text = "1"
        Me._lblAnswer_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_optAnswerMode_1
        '
        Me._optAnswerMode_1.BackColor = System.Drawing.SystemColors.Window
        Me._optAnswerMode_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAnswerMode_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAnswerMode_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optAnswerMode.SetIndex(Me._optAnswerMode_1, CType(1, Short))
        Me._optAnswerMode_1.Location = New System.Drawing.Point(5, 15)
        Me._optAnswerMode_1.Name = "_optAnswerMode_1"
        Me._optAnswerMode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAnswerMode_1.Size = New System.Drawing.Size(14, 13)
        Me._optAnswerMode_1.TabIndex = 44
        Me._optAnswerMode_1.TabStop = True
        Me._optAnswerMode_1.UseVisualStyleBackColor = False
        '
        '_optAnswerMode_0
        '
        Me._optAnswerMode_0.BackColor = System.Drawing.SystemColors.Window
        Me._optAnswerMode_0.Checked = True
        Me._optAnswerMode_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optAnswerMode_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optAnswerMode_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optAnswerMode.SetIndex(Me._optAnswerMode_0, CType(0, Short))
        Me._optAnswerMode_0.Location = New System.Drawing.Point(5, 1)
        Me._optAnswerMode_0.Name = "_optAnswerMode_0"
        Me._optAnswerMode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optAnswerMode_0.Size = New System.Drawing.Size(14, 13)
        Me._optAnswerMode_0.TabIndex = 43
        Me._optAnswerMode_0.TabStop = True
        Me._optAnswerMode_0.UseVisualStyleBackColor = False
        '
        'lblFixedAnsweringTime
        '
        Me.lblFixedAnsweringTime.BackColor = System.Drawing.Color.Transparent
        Me.lblFixedAnsweringTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFixedAnsweringTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFixedAnsweringTime.ForeColor = System.Drawing.Color.Black
        Me.lblFixedAnsweringTime.Location = New System.Drawing.Point(96, 80)
        Me.lblFixedAnsweringTime.Name = "lblFixedAnsweringTime"
        Me.lblFixedAnsweringTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFixedAnsweringTime.Size = New System.Drawing.Size(44, 17)
        Me.lblFixedAnsweringTime.TabIndex = 117
        Me.lblFixedAnsweringTime.Text = "lblFixedAnsweringTime"
        '
        'lblSec
        '
        Me.lblSec.BackColor = System.Drawing.Color.Transparent
        Me.lblSec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSec.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSec.ForeColor = System.Drawing.Color.Black
        Me.lblSec.Location = New System.Drawing.Point(184, 80)
        Me.lblSec.Name = "lblSec"
        Me.lblSec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSec.Size = New System.Drawing.Size(36, 17)
        Me.lblSec.TabIndex = 112
        Me.lblSec.Text = "lblSec"
        '
        'lblAnsweringTime
        '
        Me.lblAnsweringTime.BackColor = System.Drawing.Color.Transparent
        Me.lblAnsweringTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAnsweringTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnsweringTime.ForeColor = System.Drawing.Color.Black
        Me.lblAnsweringTime.Location = New System.Drawing.Point(77, 64)
        Me.lblAnsweringTime.Name = "lblAnsweringTime"
        Me.lblAnsweringTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAnsweringTime.Size = New System.Drawing.Size(140, 17)
        Me.lblAnsweringTime.TabIndex = 59
        Me.lblAnsweringTime.Text = "lblAnsweringTime"
        '
        'lblCorrectAnswer
        '
        Me.lblCorrectAnswer.BackColor = System.Drawing.Color.Transparent
        Me.lblCorrectAnswer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCorrectAnswer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorrectAnswer.ForeColor = System.Drawing.Color.Black
        Me.lblCorrectAnswer.Location = New System.Drawing.Point(5, 37)
        Me.lblCorrectAnswer.Name = "lblCorrectAnswer"
        Me.lblCorrectAnswer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCorrectAnswer.Size = New System.Drawing.Size(90, 17)
        Me.lblCorrectAnswer.TabIndex = 52
        Me.lblCorrectAnswer.Text = "lblCorrectAnswer"
        '
        'lblTrueFalse
        '
        Me.lblTrueFalse.BackColor = System.Drawing.Color.Transparent
        Me.lblTrueFalse.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrueFalse.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrueFalse.ForeColor = System.Drawing.Color.Black
        Me.lblTrueFalse.Location = New System.Drawing.Point(24, 0)
        Me.lblTrueFalse.Name = "lblTrueFalse"
        Me.lblTrueFalse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrueFalse.Size = New System.Drawing.Size(196, 13)
        Me.lblTrueFalse.TabIndex = 46
        Me.lblTrueFalse.Text = "lblTrueFalse"
        '
        'lblNumericAnswers
        '
        Me.lblNumericAnswers.BackColor = System.Drawing.Color.Transparent
        Me.lblNumericAnswers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumericAnswers.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumericAnswers.ForeColor = System.Drawing.Color.Black
        Me.lblNumericAnswers.Location = New System.Drawing.Point(23, 14)
        Me.lblNumericAnswers.Name = "lblNumericAnswers"
        Me.lblNumericAnswers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumericAnswers.Size = New System.Drawing.Size(197, 13)
        Me.lblNumericAnswers.TabIndex = 45
        Me.lblNumericAnswers.Text = "lblNumericAnswers"
        '
        'picPairingControls
        '
        Me.picPairingControls.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picPairingControls.Controls.Add(Me.txtGroupSize)
        Me.picPairingControls.Controls.Add(Me.picGroupScroll)
        Me.picPairingControls.Controls.Add(Me.ucBtnFixed)
        Me.picPairingControls.Controls.Add(Me.ucBtnRandom)
        Me.picPairingControls.Controls.Add(Me.ucBtnManual)
        Me.picPairingControls.Controls.Add(Me.ucBtnSave)
        Me.picPairingControls.Controls.Add(Me.ucBtnLoad)
        Me.picPairingControls.Controls.Add(Me.lblInfo)
        Me.picPairingControls.Controls.Add(Me.lblManual)
        Me.picPairingControls.Controls.Add(Me.lblRandom)
        Me.picPairingControls.Controls.Add(Me.lblFixed)
        Me.picPairingControls.Controls.Add(Me.lblGroupSize)
        Me.picPairingControls.Controls.Add(Me.lblPairingCaption)
        Me.picPairingControls.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPairingControls.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPairingControls.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picPairingControls.Location = New System.Drawing.Point(336, 8)
        Me.picPairingControls.Name = "picPairingControls"
        Me.picPairingControls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPairingControls.Size = New System.Drawing.Size(220, 113)
        Me.picPairingControls.TabIndex = 10
        Me.picPairingControls.TabStop = False
        Me.picPairingControls.Visible = False
        '
        'txtGroupSize
        '
        Me.txtGroupSize.AcceptsReturn = True
        Me.txtGroupSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtGroupSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGroupSize.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGroupSize.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGroupSize.Location = New System.Drawing.Point(184, 72)
        Me.txtGroupSize.MaxLength = 0
        Me.txtGroupSize.Name = "txtGroupSize"
        Me.txtGroupSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGroupSize.Size = New System.Drawing.Size(24, 20)
        Me.txtGroupSize.TabIndex = 135
        Me.txtGroupSize.TabStop = False
        Me.txtGroupSize.Text = "3"
        Me.txtGroupSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picGroupScroll
        '
        Me.picGroupScroll.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picGroupScroll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picGroupScroll.Controls.Add(Me.imgGroupScrollUp)
        Me.picGroupScroll.Controls.Add(Me.imgGroupScrollDown)
        Me.picGroupScroll.Cursor = System.Windows.Forms.Cursors.Default
        Me.picGroupScroll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picGroupScroll.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picGroupScroll.Location = New System.Drawing.Point(210, 72)
        Me.picGroupScroll.Name = "picGroupScroll"
        Me.picGroupScroll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picGroupScroll.Size = New System.Drawing.Size(8, 19)
        Me.picGroupScroll.TabIndex = 93
        Me.picGroupScroll.TabStop = False
        '
        'imgGroupScrollUp
        '
        Me.imgGroupScrollUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgGroupScrollUp.Image = CType(resources.GetObject("imgGroupScrollUp.Image"), System.Drawing.Image)
        Me.imgGroupScrollUp.Location = New System.Drawing.Point(0, 0)
        Me.imgGroupScrollUp.Name = "imgGroupScrollUp"
        Me.imgGroupScrollUp.Size = New System.Drawing.Size(6, 8)
        Me.imgGroupScrollUp.TabIndex = 0
        Me.imgGroupScrollUp.TabStop = False
        '
        'imgGroupScrollDown
        '
        Me.imgGroupScrollDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgGroupScrollDown.Image = CType(resources.GetObject("imgGroupScrollDown.Image"), System.Drawing.Image)
        Me.imgGroupScrollDown.Location = New System.Drawing.Point(0, 9)
        Me.imgGroupScrollDown.Name = "imgGroupScrollDown"
        Me.imgGroupScrollDown.Size = New System.Drawing.Size(6, 8)
        Me.imgGroupScrollDown.TabIndex = 1
        Me.imgGroupScrollDown.TabStop = False
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.White
        Me.lblInfo.Location = New System.Drawing.Point(0, 80)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo.Size = New System.Drawing.Size(79, 31)
        Me.lblInfo.TabIndex = 136
        Me.lblInfo.Text = "Group information"
        '
        'lblManual
        '
        Me.lblManual.BackColor = System.Drawing.Color.Transparent
        Me.lblManual.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblManual.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManual.ForeColor = System.Drawing.Color.White
        Me.lblManual.Location = New System.Drawing.Point(80, 57)
        Me.lblManual.Name = "lblManual"
        Me.lblManual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblManual.Size = New System.Drawing.Size(140, 13)
        Me.lblManual.TabIndex = 14
        Me.lblManual.Text = "lblManual"
        '
        'lblRandom
        '
        Me.lblRandom.BackColor = System.Drawing.Color.Transparent
        Me.lblRandom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRandom.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRandom.ForeColor = System.Drawing.Color.White
        Me.lblRandom.Location = New System.Drawing.Point(81, 37)
        Me.lblRandom.Name = "lblRandom"
        Me.lblRandom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRandom.Size = New System.Drawing.Size(139, 13)
        Me.lblRandom.TabIndex = 13
        Me.lblRandom.Text = "lblRandom"
        '
        'lblFixed
        '
        Me.lblFixed.BackColor = System.Drawing.Color.Transparent
        Me.lblFixed.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFixed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFixed.ForeColor = System.Drawing.Color.White
        Me.lblFixed.Location = New System.Drawing.Point(81, 17)
        Me.lblFixed.Name = "lblFixed"
        Me.lblFixed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFixed.Size = New System.Drawing.Size(139, 13)
        Me.lblFixed.TabIndex = 12
        Me.lblFixed.Text = "lblFixed"
        '
        'lblGroupSize
        '
        Me.lblGroupSize.BackColor = System.Drawing.Color.Transparent
        Me.lblGroupSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGroupSize.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroupSize.ForeColor = System.Drawing.Color.White
        Me.lblGroupSize.Location = New System.Drawing.Point(96, 73)
        Me.lblGroupSize.Name = "lblGroupSize"
        Me.lblGroupSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGroupSize.Size = New System.Drawing.Size(87, 19)
        Me.lblGroupSize.TabIndex = 15
        Me.lblGroupSize.Text = "lblGroupSize"
        Me.lblGroupSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPairingCaption
        '
        Me.lblPairingCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblPairingCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPairingCaption.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPairingCaption.ForeColor = System.Drawing.Color.White
        Me.lblPairingCaption.Location = New System.Drawing.Point(0, 0)
        Me.lblPairingCaption.Name = "lblPairingCaption"
        Me.lblPairingCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPairingCaption.Size = New System.Drawing.Size(220, 16)
        Me.lblPairingCaption.TabIndex = 11
        Me.lblPairingCaption.Text = "lblPairingCaption"
        '
        'picProgramSource
        '
        Me.picProgramSource.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picProgramSource.Controls.Add(Me.picSourceDD)
        Me.picProgramSource.Controls.Add(Me.ucBtnSelectSourceStudent)
        Me.picProgramSource.Controls.Add(Me.ucBtnFileOptions)
        Me.picProgramSource.Controls.Add(Me.ucBtnEdit)
        Me.picProgramSource.Controls.Add(Me.txtSourceCombo)
        Me.picProgramSource.Controls.Add(Me.lblSelectProgramSource)
        Me.picProgramSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.picProgramSource.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picProgramSource.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picProgramSource.Location = New System.Drawing.Point(48, 144)
        Me.picProgramSource.Name = "picProgramSource"
        Me.picProgramSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picProgramSource.Size = New System.Drawing.Size(234, 100)
        Me.picProgramSource.TabIndex = 7
        Me.picProgramSource.TabStop = False
        Me.picProgramSource.Visible = False
        '
        'picSourceDD
        '
        Me.picSourceDD.BackColor = System.Drawing.Color.White
        Me.picSourceDD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSourceDD.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSourceDD.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSourceDD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSourceDD.Location = New System.Drawing.Point(160, 18)
        Me.picSourceDD.Name = "picSourceDD"
        Me.picSourceDD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSourceDD.Size = New System.Drawing.Size(16, 18)
        Me.picSourceDD.TabIndex = 26
        Me.picSourceDD.TabStop = False
        '
        'txtSourceCombo
        '
        Me.txtSourceCombo.AcceptsReturn = True
        Me.txtSourceCombo.BackColor = System.Drawing.SystemColors.Window
        Me.txtSourceCombo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSourceCombo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSourceCombo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSourceCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSourceCombo.Location = New System.Drawing.Point(0, 16)
        Me.txtSourceCombo.MaxLength = 0
        Me.txtSourceCombo.Name = "txtSourceCombo"
        Me.txtSourceCombo.ReadOnly = True
        Me.txtSourceCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSourceCombo.Size = New System.Drawing.Size(177, 20)
        Me.txtSourceCombo.TabIndex = 27
        Me.txtSourceCombo.TabStop = False
        Me.txtSourceCombo.Text = "txtSourceCombo"
        '
        'lblSelectProgramSource
        '
        Me.lblSelectProgramSource.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectProgramSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelectProgramSource.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectProgramSource.ForeColor = System.Drawing.Color.White
        Me.lblSelectProgramSource.Location = New System.Drawing.Point(0, 0)
        Me.lblSelectProgramSource.Name = "lblSelectProgramSource"
        Me.lblSelectProgramSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelectProgramSource.Size = New System.Drawing.Size(223, 17)
        Me.lblSelectProgramSource.TabIndex = 8
        Me.lblSelectProgramSource.Text = "lblSelectProgramSource"
        '
        'picActivity
        '
        Me.picActivity.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picActivity.Controls.Add(Me.picActivityDD)
        Me.picActivity.Controls.Add(Me.txtActivityCombo)
        Me.picActivity.Controls.Add(Me.ucBtnAdvanced)
        Me.picActivity.Controls.Add(Me.ucBtnPCControl)
        Me.picActivity.Controls.Add(Me.lblSelectActivity)
        Me.picActivity.Cursor = System.Windows.Forms.Cursors.Default
        Me.picActivity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picActivity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picActivity.Location = New System.Drawing.Point(48, 56)
        Me.picActivity.Name = "picActivity"
        Me.picActivity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picActivity.Size = New System.Drawing.Size(234, 76)
        Me.picActivity.TabIndex = 3
        Me.picActivity.TabStop = False
        '
        'picActivityDD
        '
        Me.picActivityDD.BackColor = System.Drawing.SystemColors.Control
        Me.picActivityDD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picActivityDD.Cursor = System.Windows.Forms.Cursors.Default
        Me.picActivityDD.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picActivityDD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picActivityDD.Location = New System.Drawing.Point(156, 18)
        Me.picActivityDD.Name = "picActivityDD"
        Me.picActivityDD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picActivityDD.Size = New System.Drawing.Size(20, 20)
        Me.picActivityDD.TabIndex = 25
        Me.picActivityDD.TabStop = False
        '
        'txtActivityCombo
        '
        Me.txtActivityCombo.AcceptsReturn = True
        Me.txtActivityCombo.BackColor = System.Drawing.SystemColors.Window
        Me.txtActivityCombo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActivityCombo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtActivityCombo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActivityCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtActivityCombo.Location = New System.Drawing.Point(0, 16)
        Me.txtActivityCombo.MaxLength = 0
        Me.txtActivityCombo.Name = "txtActivityCombo"
        Me.txtActivityCombo.ReadOnly = True
        Me.txtActivityCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtActivityCombo.Size = New System.Drawing.Size(177, 20)
        Me.txtActivityCombo.TabIndex = 24
        Me.txtActivityCombo.TabStop = False
        Me.txtActivityCombo.Text = "txtActivityCombo"
        '
        'lblSelectActivity
        '
        Me.lblSelectActivity.BackColor = System.Drawing.Color.Transparent
        Me.lblSelectActivity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelectActivity.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectActivity.ForeColor = System.Drawing.Color.White
        Me.lblSelectActivity.Location = New System.Drawing.Point(0, 0)
        Me.lblSelectActivity.Name = "lblSelectActivity"
        Me.lblSelectActivity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelectActivity.Size = New System.Drawing.Size(223, 17)
        Me.lblSelectActivity.TabIndex = 4
        Me.lblSelectActivity.Text = "lblSelectActivity"
        '
        'picSelectMembers
        '
        Me.picSelectMembers.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picSelectMembers.Controls.Add(Me.ucBtnAllStudents)
        Me.picSelectMembers.Controls.Add(Me.ucBtnSelectStudents)
        Me.picSelectMembers.Controls.Add(Me.lblSelMembers)
        Me.picSelectMembers.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSelectMembers.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSelectMembers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSelectMembers.Location = New System.Drawing.Point(46, 0)
        Me.picSelectMembers.Name = "picSelectMembers"
        Me.picSelectMembers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSelectMembers.Size = New System.Drawing.Size(234, 51)
        Me.picSelectMembers.TabIndex = 1
        Me.picSelectMembers.TabStop = False
        '
        'lblSelMembers
        '
        Me.lblSelMembers.BackColor = System.Drawing.Color.Transparent
        Me.lblSelMembers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelMembers.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelMembers.ForeColor = System.Drawing.Color.White
        Me.lblSelMembers.Location = New System.Drawing.Point(0, 0)
        Me.lblSelMembers.Name = "lblSelMembers"
        Me.lblSelMembers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelMembers.Size = New System.Drawing.Size(225, 17)
        Me.lblSelMembers.TabIndex = 2
        Me.lblSelMembers.Text = "lblSelMembers"
        '
        'picCommonControls
        '
        Me.picCommonControls.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.picCommonControls.Controls.Add(Me.picReplay)
        Me.picCommonControls.Controls.Add(Me.picLock)
        Me.picCommonControls.Controls.Add(Me.picFree)
        Me.picCommonControls.Controls.Add(Me.picStart)
        Me.picCommonControls.Controls.Add(Me.picEnd)
        Me.picCommonControls.Controls.Add(Me.picPause)
        Me.picCommonControls.Controls.Add(Me.lblSession)
        Me.picCommonControls.Controls.Add(Me.lblActivity)
        Me.picCommonControls.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCommonControls.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picCommonControls.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picCommonControls.Location = New System.Drawing.Point(48, 363)
        Me.picCommonControls.Name = "picCommonControls"
        Me.picCommonControls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picCommonControls.Size = New System.Drawing.Size(234, 97)
        Me.picCommonControls.TabIndex = 9
        Me.picCommonControls.TabStop = False
        Me.picCommonControls.Visible = False
        '
        'picReplay
        '
        Me.picReplay.BackColor = System.Drawing.SystemColors.Window
        Me.picReplay.BackgroundImage = CType(resources.GetObject("picReplay.BackgroundImage"), System.Drawing.Image)
        Me.picReplay.Controls.Add(Me.lblReplay)
        Me.picReplay.Cursor = System.Windows.Forms.Cursors.Default
        Me.picReplay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picReplay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picReplay.Location = New System.Drawing.Point(150, 64)
        Me.picReplay.Name = "picReplay"
        Me.picReplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picReplay.Size = New System.Drawing.Size(68, 31)
        Me.picReplay.TabIndex = 40
        Me.picReplay.TabStop = False
        '
        'lblReplay
        '
        Me.lblReplay.BackColor = System.Drawing.Color.Transparent
        Me.lblReplay.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReplay.ForeColor = System.Drawing.Color.White
        Me.lblReplay.Location = New System.Drawing.Point(3, 16)
        Me.lblReplay.Name = "lblReplay"
        Me.lblReplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReplay.Size = New System.Drawing.Size(62, 13)
        Me.lblReplay.TabIndex = 41
        Me.lblReplay.Text = "lblReplay"
        Me.lblReplay.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picLock
        '
        Me.picLock.BackColor = System.Drawing.SystemColors.Window
        Me.picLock.BackgroundImage = CType(resources.GetObject("picLock.BackgroundImage"), System.Drawing.Image)
        Me.picLock.Controls.Add(Me.lblLock)
        Me.picLock.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLock.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLock.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLock.Location = New System.Drawing.Point(76, 64)
        Me.picLock.Name = "picLock"
        Me.picLock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLock.Size = New System.Drawing.Size(68, 31)
        Me.picLock.TabIndex = 38
        Me.picLock.TabStop = False
        '
        'lblLock
        '
        Me.lblLock.BackColor = System.Drawing.Color.Transparent
        Me.lblLock.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLock.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLock.ForeColor = System.Drawing.Color.White
        Me.lblLock.Location = New System.Drawing.Point(3, 16)
        Me.lblLock.Name = "lblLock"
        Me.lblLock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLock.Size = New System.Drawing.Size(62, 13)
        Me.lblLock.TabIndex = 39
        Me.lblLock.Text = "lblLock"
        Me.lblLock.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picFree
        '
        Me.picFree.BackColor = System.Drawing.SystemColors.Window
        Me.picFree.BackgroundImage = CType(resources.GetObject("picFree.BackgroundImage"), System.Drawing.Image)
        Me.picFree.Controls.Add(Me.lblFree)
        Me.picFree.Cursor = System.Windows.Forms.Cursors.Default
        Me.picFree.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picFree.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picFree.Location = New System.Drawing.Point(0, 64)
        Me.picFree.Name = "picFree"
        Me.picFree.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picFree.Size = New System.Drawing.Size(68, 31)
        Me.picFree.TabIndex = 36
        Me.picFree.TabStop = False
        '
        'lblFree
        '
        Me.lblFree.BackColor = System.Drawing.Color.Transparent
        Me.lblFree.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFree.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFree.ForeColor = System.Drawing.Color.White
        Me.lblFree.Location = New System.Drawing.Point(3, 16)
        Me.lblFree.Name = "lblFree"
        Me.lblFree.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFree.Size = New System.Drawing.Size(62, 13)
        Me.lblFree.TabIndex = 37
        Me.lblFree.Text = "lblFree"
        Me.lblFree.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picStart
        '
        Me.picStart.BackColor = System.Drawing.SystemColors.Window
        Me.picStart.BackgroundImage = CType(resources.GetObject("picStart.BackgroundImage"), System.Drawing.Image)
        Me.picStart.Controls.Add(Me.lblStart)
        Me.picStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.picStart.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picStart.Location = New System.Drawing.Point(0, 14)
        Me.picStart.Name = "picStart"
        Me.picStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picStart.Size = New System.Drawing.Size(68, 31)
        Me.picStart.TabIndex = 28
        Me.picStart.TabStop = False
        '
        'lblStart
        '
        Me.lblStart.BackColor = System.Drawing.Color.Transparent
        Me.lblStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStart.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStart.ForeColor = System.Drawing.Color.White
        Me.lblStart.Location = New System.Drawing.Point(3, 16)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStart.Size = New System.Drawing.Size(62, 13)
        Me.lblStart.TabIndex = 30
        Me.lblStart.Text = "lblStart"
        Me.lblStart.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picEnd
        '
        Me.picEnd.BackColor = System.Drawing.SystemColors.Window
        Me.picEnd.BackgroundImage = CType(resources.GetObject("picEnd.BackgroundImage"), System.Drawing.Image)
        Me.picEnd.Controls.Add(Me.lblEnd)
        Me.picEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.picEnd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picEnd.Location = New System.Drawing.Point(150, 14)
        Me.picEnd.Name = "picEnd"
        Me.picEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picEnd.Size = New System.Drawing.Size(68, 31)
        Me.picEnd.TabIndex = 33
        Me.picEnd.TabStop = False
        '
        'lblEnd
        '
        Me.lblEnd.BackColor = System.Drawing.Color.Transparent
        Me.lblEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEnd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnd.ForeColor = System.Drawing.Color.White
        Me.lblEnd.Location = New System.Drawing.Point(3, 16)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEnd.Size = New System.Drawing.Size(62, 13)
        Me.lblEnd.TabIndex = 34
        Me.lblEnd.Text = "lblEnd"
        Me.lblEnd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picPause
        '
        Me.picPause.BackColor = System.Drawing.SystemColors.Window
        Me.picPause.BackgroundImage = CType(resources.GetObject("picPause.BackgroundImage"), System.Drawing.Image)
        Me.picPause.Controls.Add(Me.lblPause)
        Me.picPause.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPause.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPause.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picPause.Location = New System.Drawing.Point(76, 14)
        Me.picPause.Name = "picPause"
        Me.picPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPause.Size = New System.Drawing.Size(68, 31)
        Me.picPause.TabIndex = 31
        Me.picPause.TabStop = False
        '
        'lblPause
        '
        Me.lblPause.BackColor = System.Drawing.Color.Transparent
        Me.lblPause.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPause.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPause.ForeColor = System.Drawing.Color.White
        Me.lblPause.Location = New System.Drawing.Point(3, 16)
        Me.lblPause.Name = "lblPause"
        Me.lblPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPause.Size = New System.Drawing.Size(62, 13)
        Me.lblPause.TabIndex = 32
        Me.lblPause.Text = "lblPause"
        Me.lblPause.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSession
        '
        Me.lblSession.BackColor = System.Drawing.Color.Transparent
        Me.lblSession.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSession.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSession.ForeColor = System.Drawing.Color.Black
        Me.lblSession.Location = New System.Drawing.Point(0, 49)
        Me.lblSession.Name = "lblSession"
        Me.lblSession.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSession.Size = New System.Drawing.Size(218, 16)
        Me.lblSession.TabIndex = 35
        Me.lblSession.Text = "lblSession"
        '
        'lblActivity
        '
        Me.lblActivity.BackColor = System.Drawing.Color.Transparent
        Me.lblActivity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActivity.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivity.ForeColor = System.Drawing.Color.Black
        Me.lblActivity.Location = New System.Drawing.Point(0, 0)
        Me.lblActivity.Name = "lblActivity"
        Me.lblActivity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblActivity.Size = New System.Drawing.Size(218, 16)
        Me.lblActivity.TabIndex = 29
        Me.lblActivity.Text = "lblActivity"
        '
        'chkLongDistance
        '
        Me.chkLongDistance.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkLongDistance.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLongDistance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkLongDistance.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLongDistance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkLongDistance.Location = New System.Drawing.Point(169, 128)
        Me.chkLongDistance.Name = "chkLongDistance"
        Me.chkLongDistance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLongDistance.Size = New System.Drawing.Size(15, 15)
        Me.chkLongDistance.TabIndex = 5
        Me.chkLongDistance.TabStop = False
        Me.chkLongDistance.UseVisualStyleBackColor = False
        Me.chkLongDistance.Visible = False
        '
        'lblLongDist
        '
        Me.lblLongDist.BackColor = System.Drawing.Color.Transparent
        Me.lblLongDist.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLongDist.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLongDist.ForeColor = System.Drawing.Color.White
        Me.lblLongDist.Location = New System.Drawing.Point(186, 128)
        Me.lblLongDist.Name = "lblLongDist"
        Me.lblLongDist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLongDist.Size = New System.Drawing.Size(85, 13)
        Me.lblLongDist.TabIndex = 6
        Me.lblLongDist.Text = "lblLongDist"
        Me.lblLongDist.Visible = False
        '
        'timerTEM8
        '
        Me.timerTEM8.Interval = 1
        '
        'timerTEM4
        '
        Me.timerTEM4.Interval = 1
        '
        'timerGroupScrollAP
        '
        Me.timerGroupScrollAP.Interval = 250
        '
        'TimerAutoQA
        '
        Me.TimerAutoQA.Interval = 200
        '
        'TimerLoad
        '
        Me.TimerLoad.Interval = 1
        '
        'timerAQScroll
        '
        Me.timerAQScroll.Interval = 250
        '
        'timerAutoQuiz
        '
        Me.timerAutoQuiz.Interval = 1
        '
        'timerQuizScroll
        '
        Me.timerQuizScroll.Interval = 250
        '
        'timerGroupScroll
        '
        Me.timerGroupScroll.Interval = 250
        '
        'timerDuration
        '
        Me.timerDuration.Interval = 1
        '
        'ucBtnOpenQA
        '
        Me.ucBtnOpenQA.ButtonDisabledPicture = Nothing
        Me.ucBtnOpenQA.ButtonDownPicture = Nothing
        Me.ucBtnOpenQA.ButtonState = False
        Me.ucBtnOpenQA.ButtonUpPicture = Nothing
        Me.ucBtnOpenQA.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnOpenQA.Caption = "Caption"
        Me.ucBtnOpenQA.CharSet = 0
        Me.ucBtnOpenQA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnOpenQA.ForeColorUp = 15592941
        Me.ucBtnOpenQA.Location = New System.Drawing.Point(0, 92)
        Me.ucBtnOpenQA.MouseIconPicture = Nothing
        Me.ucBtnOpenQA.Name = "ucBtnOpenQA"
        Me.ucBtnOpenQA.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnOpenQA.TabIndex = 123
        '
        'ucBtnSaveQA
        '
        Me.ucBtnSaveQA.ButtonDisabledPicture = Nothing
        Me.ucBtnSaveQA.ButtonDownPicture = Nothing
        Me.ucBtnSaveQA.ButtonState = False
        Me.ucBtnSaveQA.ButtonUpPicture = Nothing
        Me.ucBtnSaveQA.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnSaveQA.Caption = "Caption"
        Me.ucBtnSaveQA.CharSet = 0
        Me.ucBtnSaveQA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnSaveQA.ForeColorUp = 15592941
        Me.ucBtnSaveQA.Location = New System.Drawing.Point(112, 92)
        Me.ucBtnSaveQA.MouseIconPicture = Nothing
        Me.ucBtnSaveQA.Name = "ucBtnSaveQA"
        Me.ucBtnSaveQA.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnSaveQA.TabIndex = 124
        '
        'ucBtnStartAutoQA
        '
        Me.ucBtnStartAutoQA.ButtonDisabledPicture = Nothing
        Me.ucBtnStartAutoQA.ButtonDownPicture = Nothing
        Me.ucBtnStartAutoQA.ButtonState = False
        Me.ucBtnStartAutoQA.ButtonUpPicture = Nothing
        Me.ucBtnStartAutoQA.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnStartAutoQA.Caption = "Caption"
        Me.ucBtnStartAutoQA.CharSet = 0
        Me.ucBtnStartAutoQA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnStartAutoQA.ForeColorUp = 15592941
        Me.ucBtnStartAutoQA.Location = New System.Drawing.Point(0, 68)
        Me.ucBtnStartAutoQA.MouseIconPicture = Nothing
        Me.ucBtnStartAutoQA.Name = "ucBtnStartAutoQA"
        Me.ucBtnStartAutoQA.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnStartAutoQA.TabIndex = 125
        '
        'ucBtnOpenAODFile
        '
        Me.ucBtnOpenAODFile.BackColor = System.Drawing.Color.White
        Me.ucBtnOpenAODFile.ButtonDisabledPicture = Nothing
        Me.ucBtnOpenAODFile.ButtonDownPicture = Nothing
        Me.ucBtnOpenAODFile.ButtonState = False
        Me.ucBtnOpenAODFile.ButtonUpPicture = Nothing
        Me.ucBtnOpenAODFile.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnOpenAODFile.Caption = "Caption"
        Me.ucBtnOpenAODFile.CharSet = 0
        Me.ucBtnOpenAODFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnOpenAODFile.ForeColorUp = 15592941
        Me.ucBtnOpenAODFile.Location = New System.Drawing.Point(0, 96)
        Me.ucBtnOpenAODFile.MouseIconPicture = Nothing
        Me.ucBtnOpenAODFile.Name = "ucBtnOpenAODFile"
        Me.ucBtnOpenAODFile.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnOpenAODFile.TabIndex = 103
        '
        'ucBtnSaveAODFile
        '
        Me.ucBtnSaveAODFile.BackColor = System.Drawing.Color.White
        Me.ucBtnSaveAODFile.ButtonDisabledPicture = Nothing
        Me.ucBtnSaveAODFile.ButtonDownPicture = Nothing
        Me.ucBtnSaveAODFile.ButtonState = False
        Me.ucBtnSaveAODFile.ButtonUpPicture = Nothing
        Me.ucBtnSaveAODFile.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnSaveAODFile.Caption = "Caption"
        Me.ucBtnSaveAODFile.CharSet = 0
        Me.ucBtnSaveAODFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnSaveAODFile.ForeColorUp = 15592941
        Me.ucBtnSaveAODFile.Location = New System.Drawing.Point(112, 96)
        Me.ucBtnSaveAODFile.MouseIconPicture = Nothing
        Me.ucBtnSaveAODFile.Name = "ucBtnSaveAODFile"
        Me.ucBtnSaveAODFile.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnSaveAODFile.TabIndex = 104
        '
        'ucBtnReportAODFile
        '
        Me.ucBtnReportAODFile.BackColor = System.Drawing.Color.White
        Me.ucBtnReportAODFile.ButtonDisabledPicture = Nothing
        Me.ucBtnReportAODFile.ButtonDownPicture = Nothing
        Me.ucBtnReportAODFile.ButtonState = False
        Me.ucBtnReportAODFile.ButtonUpPicture = Nothing
        Me.ucBtnReportAODFile.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnReportAODFile.Caption = "Caption"
        Me.ucBtnReportAODFile.CharSet = 0
        Me.ucBtnReportAODFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnReportAODFile.ForeColorUp = 15592941
        Me.ucBtnReportAODFile.Location = New System.Drawing.Point(0, 120)
        Me.ucBtnReportAODFile.MouseIconPicture = Nothing
        Me.ucBtnReportAODFile.Name = "ucBtnReportAODFile"
        Me.ucBtnReportAODFile.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnReportAODFile.TabIndex = 105
        '
        'ucBtnReportSTS
        '
        Me.ucBtnReportSTS.ButtonDisabledPicture = Nothing
        Me.ucBtnReportSTS.ButtonDownPicture = Nothing
        Me.ucBtnReportSTS.ButtonState = False
        Me.ucBtnReportSTS.ButtonUpPicture = Nothing
        Me.ucBtnReportSTS.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnReportSTS.Caption = "Caption"
        Me.ucBtnReportSTS.CharSet = 0
        Me.ucBtnReportSTS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnReportSTS.ForeColorUp = 15592941
        Me.ucBtnReportSTS.Location = New System.Drawing.Point(112, 0)
        Me.ucBtnReportSTS.MouseIconPicture = Nothing
        Me.ucBtnReportSTS.Name = "ucBtnReportSTS"
        Me.ucBtnReportSTS.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnReportSTS.TabIndex = 110
        '
        'ucBtnIntroductionSTS
        '
        Me.ucBtnIntroductionSTS.ButtonDisabledPicture = Nothing
        Me.ucBtnIntroductionSTS.ButtonDownPicture = Nothing
        Me.ucBtnIntroductionSTS.ButtonState = False
        Me.ucBtnIntroductionSTS.ButtonUpPicture = Nothing
        Me.ucBtnIntroductionSTS.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnIntroductionSTS.Caption = "Caption"
        Me.ucBtnIntroductionSTS.CharSet = 0
        Me.ucBtnIntroductionSTS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnIntroductionSTS.ForeColorUp = 15592941
        Me.ucBtnIntroductionSTS.Location = New System.Drawing.Point(112, 100)
        Me.ucBtnIntroductionSTS.MouseIconPicture = Nothing
        Me.ucBtnIntroductionSTS.Name = "ucBtnIntroductionSTS"
        Me.ucBtnIntroductionSTS.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnIntroductionSTS.TabIndex = 119
        '
        'ucBtnGrade
        '
        Me.ucBtnGrade.ButtonDisabledPicture = Nothing
        Me.ucBtnGrade.ButtonDownPicture = Nothing
        Me.ucBtnGrade.ButtonState = False
        Me.ucBtnGrade.ButtonUpPicture = Nothing
        Me.ucBtnGrade.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnGrade.Caption = "Caption"
        Me.ucBtnGrade.CharSet = 0
        Me.ucBtnGrade.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnGrade.ForeColorUp = 15592941
        Me.ucBtnGrade.Location = New System.Drawing.Point(48, 464)
        Me.ucBtnGrade.MouseIconPicture = Nothing
        Me.ucBtnGrade.Name = "ucBtnGrade"
        Me.ucBtnGrade.Size = New System.Drawing.Size(73, 17)
        Me.ucBtnGrade.TabIndex = 106
        '
        'ucBtnSuspend
        '
        Me.ucBtnSuspend.ButtonDisabledPicture = Nothing
        Me.ucBtnSuspend.ButtonDownPicture = Nothing
        Me.ucBtnSuspend.ButtonState = False
        Me.ucBtnSuspend.ButtonUpPicture = Nothing
        Me.ucBtnSuspend.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnSuspend.Caption = "Caption"
        Me.ucBtnSuspend.CharSet = 0
        Me.ucBtnSuspend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnSuspend.ForeColorUp = 15592941
        Me.ucBtnSuspend.Location = New System.Drawing.Point(0, 172)
        Me.ucBtnSuspend.MouseIconPicture = Nothing
        Me.ucBtnSuspend.Name = "ucBtnSuspend"
        Me.ucBtnSuspend.Size = New System.Drawing.Size(216, 17)
        Me.ucBtnSuspend.TabIndex = 118
        '
        'ucBtnManualAP
        '
        Me.ucBtnManualAP.ButtonDisabledPicture = Nothing
        Me.ucBtnManualAP.ButtonDownPicture = Nothing
        Me.ucBtnManualAP.ButtonState = False
        Me.ucBtnManualAP.ButtonUpPicture = Nothing
        Me.ucBtnManualAP.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnManualAP.Caption = "Caption"
        Me.ucBtnManualAP.CharSet = 0
        Me.ucBtnManualAP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnManualAP.ForeColorUp = 15592941
        Me.ucBtnManualAP.Location = New System.Drawing.Point(152, 24)
        Me.ucBtnManualAP.MouseIconPicture = Nothing
        Me.ucBtnManualAP.Name = "ucBtnManualAP"
        Me.ucBtnManualAP.Size = New System.Drawing.Size(67, 17)
        Me.ucBtnManualAP.TabIndex = 129
        '
        'ucBtnFixedAP
        '
        Me.ucBtnFixedAP.ButtonDisabledPicture = Nothing
        Me.ucBtnFixedAP.ButtonDownPicture = Nothing
        Me.ucBtnFixedAP.ButtonState = False
        Me.ucBtnFixedAP.ButtonUpPicture = Nothing
        Me.ucBtnFixedAP.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnFixedAP.Caption = "Caption"
        Me.ucBtnFixedAP.CharSet = 0
        Me.ucBtnFixedAP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnFixedAP.ForeColorUp = 15592941
        Me.ucBtnFixedAP.Location = New System.Drawing.Point(152, 0)
        Me.ucBtnFixedAP.MouseIconPicture = Nothing
        Me.ucBtnFixedAP.Name = "ucBtnFixedAP"
        Me.ucBtnFixedAP.Size = New System.Drawing.Size(67, 17)
        Me.ucBtnFixedAP.TabIndex = 130
        '
        'ucBtnOpenSeatingPlan
        '
        Me.ucBtnOpenSeatingPlan.ButtonDisabledPicture = Nothing
        Me.ucBtnOpenSeatingPlan.ButtonDownPicture = Nothing
        Me.ucBtnOpenSeatingPlan.ButtonState = False
        Me.ucBtnOpenSeatingPlan.ButtonUpPicture = Nothing
        Me.ucBtnOpenSeatingPlan.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnOpenSeatingPlan.Caption = "Caption"
        Me.ucBtnOpenSeatingPlan.CharSet = 0
        Me.ucBtnOpenSeatingPlan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnOpenSeatingPlan.ForeColorUp = 15592941
        Me.ucBtnOpenSeatingPlan.Location = New System.Drawing.Point(0, 4)
        Me.ucBtnOpenSeatingPlan.MouseIconPicture = Nothing
        Me.ucBtnOpenSeatingPlan.Name = "ucBtnOpenSeatingPlan"
        Me.ucBtnOpenSeatingPlan.Size = New System.Drawing.Size(63, 17)
        Me.ucBtnOpenSeatingPlan.TabIndex = 131
        '
        'ucBtnSaveAutoQuiz
        '
        Me.ucBtnSaveAutoQuiz.ButtonDisabledPicture = Nothing
        Me.ucBtnSaveAutoQuiz.ButtonDownPicture = Nothing
        Me.ucBtnSaveAutoQuiz.ButtonState = False
        Me.ucBtnSaveAutoQuiz.ButtonUpPicture = Nothing
        Me.ucBtnSaveAutoQuiz.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnSaveAutoQuiz.Caption = "Caption"
        Me.ucBtnSaveAutoQuiz.CharSet = 0
        Me.ucBtnSaveAutoQuiz.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnSaveAutoQuiz.ForeColorUp = 15592941
        Me.ucBtnSaveAutoQuiz.Location = New System.Drawing.Point(112, 188)
        Me.ucBtnSaveAutoQuiz.MouseIconPicture = Nothing
        Me.ucBtnSaveAutoQuiz.Name = "ucBtnSaveAutoQuiz"
        Me.ucBtnSaveAutoQuiz.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnSaveAutoQuiz.TabIndex = 114
        '
        'ucBtnOpenAutoQuiz
        '
        Me.ucBtnOpenAutoQuiz.ButtonDisabledPicture = Nothing
        Me.ucBtnOpenAutoQuiz.ButtonDownPicture = Nothing
        Me.ucBtnOpenAutoQuiz.ButtonState = False
        Me.ucBtnOpenAutoQuiz.ButtonUpPicture = Nothing
        Me.ucBtnOpenAutoQuiz.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnOpenAutoQuiz.Caption = "Caption"
        Me.ucBtnOpenAutoQuiz.CharSet = 0
        Me.ucBtnOpenAutoQuiz.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnOpenAutoQuiz.ForeColorUp = 15592941
        Me.ucBtnOpenAutoQuiz.Location = New System.Drawing.Point(0, 188)
        Me.ucBtnOpenAutoQuiz.MouseIconPicture = Nothing
        Me.ucBtnOpenAutoQuiz.Name = "ucBtnOpenAutoQuiz"
        Me.ucBtnOpenAutoQuiz.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnOpenAutoQuiz.TabIndex = 115
        '
        'ucBtnExitSession
        '
        Me.ucBtnExitSession.ButtonDisabledPicture = Nothing
        Me.ucBtnExitSession.ButtonDownPicture = Nothing
        Me.ucBtnExitSession.ButtonState = False
        Me.ucBtnExitSession.ButtonUpPicture = Nothing
        Me.ucBtnExitSession.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnExitSession.Caption = "Caption"
        Me.ucBtnExitSession.CharSet = 0
        Me.ucBtnExitSession.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnExitSession.ForeColorUp = 15592941
        Me.ucBtnExitSession.Location = New System.Drawing.Point(128, 465)
        Me.ucBtnExitSession.MouseIconPicture = Nothing
        Me.ucBtnExitSession.Name = "ucBtnExitSession"
        Me.ucBtnExitSession.Size = New System.Drawing.Size(142, 17)
        Me.ucBtnExitSession.TabIndex = 19
        '
        'ucBtnFixed
        '
        Me.ucBtnFixed.BackColor = System.Drawing.Color.White
        Me.ucBtnFixed.ButtonDisabledPicture = Nothing
        Me.ucBtnFixed.ButtonDownPicture = Nothing
        Me.ucBtnFixed.ButtonState = False
        Me.ucBtnFixed.ButtonUpPicture = Nothing
        Me.ucBtnFixed.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnFixed.Caption = "Caption"
        Me.ucBtnFixed.CharSet = 0
        Me.ucBtnFixed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnFixed.ForeColorUp = 15592941
        Me.ucBtnFixed.Location = New System.Drawing.Point(0, 16)
        Me.ucBtnFixed.MouseIconPicture = Nothing
        Me.ucBtnFixed.Name = "ucBtnFixed"
        Me.ucBtnFixed.Size = New System.Drawing.Size(67, 17)
        Me.ucBtnFixed.TabIndex = 90
        '
        'ucBtnRandom
        '
        Me.ucBtnRandom.BackColor = System.Drawing.Color.White
        Me.ucBtnRandom.ButtonDisabledPicture = Nothing
        Me.ucBtnRandom.ButtonDownPicture = Nothing
        Me.ucBtnRandom.ButtonState = False
        Me.ucBtnRandom.ButtonUpPicture = Nothing
        Me.ucBtnRandom.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnRandom.Caption = "Caption"
        Me.ucBtnRandom.CharSet = 0
        Me.ucBtnRandom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnRandom.ForeColorUp = 15592941
        Me.ucBtnRandom.Location = New System.Drawing.Point(0, 36)
        Me.ucBtnRandom.MouseIconPicture = Nothing
        Me.ucBtnRandom.Name = "ucBtnRandom"
        Me.ucBtnRandom.Size = New System.Drawing.Size(67, 17)
        Me.ucBtnRandom.TabIndex = 91
        '
        'ucBtnManual
        '
        Me.ucBtnManual.BackColor = System.Drawing.Color.White
        Me.ucBtnManual.ButtonDisabledPicture = Nothing
        Me.ucBtnManual.ButtonDownPicture = Nothing
        Me.ucBtnManual.ButtonState = False
        Me.ucBtnManual.ButtonUpPicture = Nothing
        Me.ucBtnManual.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnManual.Caption = "Caption"
        Me.ucBtnManual.CharSet = 0
        Me.ucBtnManual.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnManual.ForeColorUp = 15592941
        Me.ucBtnManual.Location = New System.Drawing.Point(0, 56)
        Me.ucBtnManual.MouseIconPicture = Nothing
        Me.ucBtnManual.Name = "ucBtnManual"
        Me.ucBtnManual.Size = New System.Drawing.Size(67, 17)
        Me.ucBtnManual.TabIndex = 92
        '
        'ucBtnSave
        '
        Me.ucBtnSave.ButtonDisabledPicture = Nothing
        Me.ucBtnSave.ButtonDownPicture = Nothing
        Me.ucBtnSave.ButtonState = False
        Me.ucBtnSave.ButtonUpPicture = Nothing
        Me.ucBtnSave.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnSave.Caption = "Caption"
        Me.ucBtnSave.CharSet = 0
        Me.ucBtnSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnSave.ForeColorUp = 15592941
        Me.ucBtnSave.Location = New System.Drawing.Point(152, 92)
        Me.ucBtnSave.MouseIconPicture = Nothing
        Me.ucBtnSave.Name = "ucBtnSave"
        Me.ucBtnSave.Size = New System.Drawing.Size(67, 17)
        Me.ucBtnSave.TabIndex = 133
        '
        'ucBtnLoad
        '
        Me.ucBtnLoad.ButtonDisabledPicture = Nothing
        Me.ucBtnLoad.ButtonDownPicture = Nothing
        Me.ucBtnLoad.ButtonState = False
        Me.ucBtnLoad.ButtonUpPicture = Nothing
        Me.ucBtnLoad.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnLoad.Caption = "Caption"
        Me.ucBtnLoad.CharSet = 0
        Me.ucBtnLoad.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnLoad.ForeColorUp = 15592941
        Me.ucBtnLoad.Location = New System.Drawing.Point(80, 92)
        Me.ucBtnLoad.MouseIconPicture = Nothing
        Me.ucBtnLoad.Name = "ucBtnLoad"
        Me.ucBtnLoad.Size = New System.Drawing.Size(67, 17)
        Me.ucBtnLoad.TabIndex = 134
        '
        'ucBtnSelectSourceStudent
        '
        Me.ucBtnSelectSourceStudent.BackColor = System.Drawing.Color.White
        Me.ucBtnSelectSourceStudent.ButtonDisabledPicture = Nothing
        Me.ucBtnSelectSourceStudent.ButtonDownPicture = Nothing
        Me.ucBtnSelectSourceStudent.ButtonState = False
        Me.ucBtnSelectSourceStudent.ButtonUpPicture = Nothing
        Me.ucBtnSelectSourceStudent.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnSelectSourceStudent.Caption = "Caption"
        Me.ucBtnSelectSourceStudent.CharSet = 0
        Me.ucBtnSelectSourceStudent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnSelectSourceStudent.ForeColorUp = 15592941
        Me.ucBtnSelectSourceStudent.Location = New System.Drawing.Point(0, 72)
        Me.ucBtnSelectSourceStudent.MouseIconPicture = Nothing
        Me.ucBtnSelectSourceStudent.Name = "ucBtnSelectSourceStudent"
        Me.ucBtnSelectSourceStudent.Size = New System.Drawing.Size(100, 17)
        Me.ucBtnSelectSourceStudent.TabIndex = 21
        Me.ucBtnSelectSourceStudent.Visible = False
        '
        'ucBtnFileOptions
        '
        Me.ucBtnFileOptions.BackColor = System.Drawing.Color.White
        Me.ucBtnFileOptions.ButtonDisabledPicture = Nothing
        Me.ucBtnFileOptions.ButtonDownPicture = Nothing
        Me.ucBtnFileOptions.ButtonState = False
        Me.ucBtnFileOptions.ButtonUpPicture = Nothing
        Me.ucBtnFileOptions.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnFileOptions.Caption = "Caption"
        Me.ucBtnFileOptions.CharSet = 0
        Me.ucBtnFileOptions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnFileOptions.ForeColorUp = 15592941
        Me.ucBtnFileOptions.Location = New System.Drawing.Point(0, 42)
        Me.ucBtnFileOptions.MouseIconPicture = Nothing
        Me.ucBtnFileOptions.Name = "ucBtnFileOptions"
        Me.ucBtnFileOptions.Size = New System.Drawing.Size(100, 17)
        Me.ucBtnFileOptions.TabIndex = 20
        Me.ucBtnFileOptions.Visible = False
        '
        'ucBtnEdit
        '
        Me.ucBtnEdit.BackColor = System.Drawing.Color.White
        Me.ucBtnEdit.ButtonDisabledPicture = Nothing
        Me.ucBtnEdit.ButtonDownPicture = Nothing
        Me.ucBtnEdit.ButtonState = False
        Me.ucBtnEdit.ButtonUpPicture = Nothing
        Me.ucBtnEdit.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnEdit.Caption = "Caption"
        Me.ucBtnEdit.CharSet = 0
        Me.ucBtnEdit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnEdit.ForeColorUp = 15592941
        Me.ucBtnEdit.Location = New System.Drawing.Point(116, 42)
        Me.ucBtnEdit.MouseIconPicture = Nothing
        Me.ucBtnEdit.Name = "ucBtnEdit"
        Me.ucBtnEdit.Size = New System.Drawing.Size(100, 17)
        Me.ucBtnEdit.TabIndex = 22
        '
        'ucBtnAdvanced
        '
        Me.ucBtnAdvanced.BackColor = System.Drawing.Color.White
        Me.ucBtnAdvanced.ButtonDisabledPicture = Nothing
        Me.ucBtnAdvanced.ButtonDownPicture = Nothing
        Me.ucBtnAdvanced.ButtonState = False
        Me.ucBtnAdvanced.ButtonUpPicture = Nothing
        Me.ucBtnAdvanced.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnAdvanced.Caption = "Caption"
        Me.ucBtnAdvanced.CharSet = 0
        Me.ucBtnAdvanced.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnAdvanced.ForeColorUp = 15592941
        Me.ucBtnAdvanced.Location = New System.Drawing.Point(0, 46)
        Me.ucBtnAdvanced.MouseIconPicture = Nothing
        Me.ucBtnAdvanced.Name = "ucBtnAdvanced"
        Me.ucBtnAdvanced.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnAdvanced.TabIndex = 18
        '
        'ucBtnPCControl
        '
        Me.ucBtnPCControl.BackColor = System.Drawing.Color.White
        Me.ucBtnPCControl.ButtonDisabledPicture = Nothing
        Me.ucBtnPCControl.ButtonDownPicture = Nothing
        Me.ucBtnPCControl.ButtonState = False
        Me.ucBtnPCControl.ButtonUpPicture = Nothing
        Me.ucBtnPCControl.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnPCControl.Caption = "Caption"
        Me.ucBtnPCControl.CharSet = 0
        Me.ucBtnPCControl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnPCControl.ForeColorUp = 15592941
        Me.ucBtnPCControl.Location = New System.Drawing.Point(111, 46)
        Me.ucBtnPCControl.MouseIconPicture = Nothing
        Me.ucBtnPCControl.Name = "ucBtnPCControl"
        Me.ucBtnPCControl.Size = New System.Drawing.Size(112, 17)
        Me.ucBtnPCControl.TabIndex = 18
        '
        'ucBtnAllStudents
        '
        Me.ucBtnAllStudents.BackColor = System.Drawing.Color.White
        Me.ucBtnAllStudents.ButtonDisabledPicture = Nothing
        Me.ucBtnAllStudents.ButtonDownPicture = Nothing
        Me.ucBtnAllStudents.ButtonState = False
        Me.ucBtnAllStudents.ButtonUpPicture = Nothing
        Me.ucBtnAllStudents.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnAllStudents.Caption = "Caption"
        Me.ucBtnAllStudents.CharSet = 0
        Me.ucBtnAllStudents.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnAllStudents.ForeColorUp = 15592941
        Me.ucBtnAllStudents.Location = New System.Drawing.Point(120, 18)
        Me.ucBtnAllStudents.MouseIconPicture = Nothing
        Me.ucBtnAllStudents.Name = "ucBtnAllStudents"
        Me.ucBtnAllStudents.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnAllStudents.TabIndex = 17
        '
        'ucBtnSelectStudents
        '
        Me.ucBtnSelectStudents.BackColor = System.Drawing.Color.White
        Me.ucBtnSelectStudents.ButtonDisabledPicture = Nothing
        Me.ucBtnSelectStudents.ButtonDownPicture = Nothing
        Me.ucBtnSelectStudents.ButtonState = False
        Me.ucBtnSelectStudents.ButtonUpPicture = Nothing
        Me.ucBtnSelectStudents.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnSelectStudents.Caption = "Caption"
        Me.ucBtnSelectStudents.CharSet = 0
        Me.ucBtnSelectStudents.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnSelectStudents.ForeColorUp = 15592941
        Me.ucBtnSelectStudents.Location = New System.Drawing.Point(0, 18)
        Me.ucBtnSelectStudents.MouseIconPicture = Nothing
        Me.ucBtnSelectStudents.Name = "ucBtnSelectStudents"
        Me.ucBtnSelectStudents.Size = New System.Drawing.Size(105, 17)
        Me.ucBtnSelectStudents.TabIndex = 16
        '
        'ucBtnSessionCall
        '
        Me.ucBtnSessionCall.ButtonDisabledPicture = Nothing
        Me.ucBtnSessionCall.ButtonDownPicture = Nothing
        Me.ucBtnSessionCall.ButtonState = False
        Me.ucBtnSessionCall.ButtonUpPicture = Nothing
        Me.ucBtnSessionCall.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnSessionCall.Caption = "Caption"
        Me.ucBtnSessionCall.CharSet = 0
        Me.ucBtnSessionCall.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnSessionCall.ForeColorUp = 15592941
        Me.ucBtnSessionCall.Location = New System.Drawing.Point(48, 268)
        Me.ucBtnSessionCall.MouseIconPicture = Nothing
        Me.ucBtnSessionCall.Name = "ucBtnSessionCall"
        Me.ucBtnSessionCall.Size = New System.Drawing.Size(120, 17)
        Me.ucBtnSessionCall.TabIndex = 23
        '
        'ucBtnMix
        '
        Me.ucBtnMix.ButtonDisabledPicture = Nothing
        Me.ucBtnMix.ButtonDownPicture = Nothing
        Me.ucBtnMix.ButtonState = False
        Me.ucBtnMix.ButtonUpPicture = Nothing
        Me.ucBtnMix.ButtonUpStatus = Lab100_GUI.Lab100PicButton.Status.Up
        Me.ucBtnMix.Caption = "Caption"
        Me.ucBtnMix.CharSet = 0
        Me.ucBtnMix.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnMix.ForeColorUp = 15592941
        Me.ucBtnMix.Location = New System.Drawing.Point(176, 268)
        Me.ucBtnMix.MouseIconPicture = Nothing
        Me.ucBtnMix.Name = "ucBtnMix"
        Me.ucBtnMix.Size = New System.Drawing.Size(100, 17)
        Me.ucBtnMix.TabIndex = 120
        Me.ucBtnMix.Visible = False
        '
        'frmTMethod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(918, 776)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkLongDistance)
        Me.Controls.Add(Me.picQA)
        Me.Controls.Add(Me.lblLongDist)
        Me.Controls.Add(Me.picAudioOnDemand)
        Me.Controls.Add(Me.picMethodArea)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTMethod"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.picQA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picQA.ResumeLayout(False)
        CType(Me.picAudioOnDemand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAudioOnDemand.ResumeLayout(False)
        CType(Me.picSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMethodArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picMethodArea.ResumeLayout(False)
        CType(Me.picSTS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picSTS.ResumeLayout(False)
        CType(Me.picLib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picLib.ResumeLayout(False)
        CType(Me.pixSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picRR.ResumeLayout(False)
        CType(Me.picRRQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picRRQuestion.ResumeLayout(False)
        CType(Me.picRRStop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picRRStop.ResumeLayout(False)
        CType(Me.picRRStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picRRStart.ResumeLayout(False)
        CType(Me.picRREnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picRREnd.ResumeLayout(False)
        CType(Me.picAP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAP.ResumeLayout(False)
        Me.picAP.PerformLayout()
        CType(Me.picGroupScrollAP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picGroupScrollAP.ResumeLayout(False)
        CType(Me.imgGroupScrollUpAP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgGroupScrollDownAP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAPOnOff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAPOnOff.ResumeLayout(False)
        CType(Me.picAPRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAPRecord.ResumeLayout(False)
        CType(Me.picAPReplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAPReplay.ResumeLayout(False)
        CType(Me.picAPSample, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAPSample.ResumeLayout(False)
        CType(Me.picAPStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAPStart.ResumeLayout(False)
        CType(Me.picAPStop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAPStop.ResumeLayout(False)
        CType(Me.picAPCollect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAPCollect.ResumeLayout(False)
        CType(Me.picQuiz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picQuiz.ResumeLayout(False)
        Me.picQuiz.PerformLayout()
        CType(Me.picAQScroll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAQScroll.ResumeLayout(False)
        CType(Me.imgAQScrollUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgAQScrollDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picQuizScroll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picQuizScroll.ResumeLayout(False)
        CType(Me.imgQuizScrollDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgQuizScrollUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picQUIZEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picQUIZEnd.ResumeLayout(False)
        CType(Me.picQUIZStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picQUIZStart.ResumeLayout(False)
        CType(Me.picQUIZStop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picQUIZStop.ResumeLayout(False)
        CType(Me.picQUIZQuestion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picQUIZQuestion.ResumeLayout(False)
        Me.frBoolean.ResumeLayout(False)
        Me.frNumeric.ResumeLayout(False)
        CType(Me.picPairingControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picPairingControls.ResumeLayout(False)
        Me.picPairingControls.PerformLayout()
        CType(Me.picGroupScroll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picGroupScroll.ResumeLayout(False)
        CType(Me.imgGroupScrollUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgGroupScrollDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProgramSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picProgramSource.ResumeLayout(False)
        Me.picProgramSource.PerformLayout()
        CType(Me.picSourceDD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picActivity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picActivity.ResumeLayout(False)
        Me.picActivity.PerformLayout()
        CType(Me.picActivityDD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectMembers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picSelectMembers.ResumeLayout(False)
        CType(Me.picCommonControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picCommonControls.ResumeLayout(False)
        CType(Me.picReplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picReplay.ResumeLayout(False)
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picLock.ResumeLayout(False)
        CType(Me.picFree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picFree.ResumeLayout(False)
        CType(Me.picStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picStart.ResumeLayout(False)
        CType(Me.picEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picEnd.ResumeLayout(False)
        CType(Me.picPause, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picPause.ResumeLayout(False)
        CType(Me.lblAnswer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optAnswerMode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnOpenQA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnSaveQA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnStartAutoQA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnOpenAODFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnSaveAODFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnReportAODFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnReportSTS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnIntroductionSTS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnGrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnSuspend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnManualAP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnFixedAP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnOpenSeatingPlan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnSaveAutoQuiz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnOpenAutoQuiz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnExitSession, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnFixed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnRandom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnManual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnLoad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnSelectSourceStudent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnFileOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnAdvanced, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnPCControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnAllStudents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnSelectStudents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnSessionCall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnMix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

	End Sub
End Class
