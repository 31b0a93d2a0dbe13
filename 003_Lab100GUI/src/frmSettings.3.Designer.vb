Partial Class frmSettings
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._frmSheet_0 = New System.Windows.Forms.GroupBox()
		Me.chkRememberWndPos = New System.Windows.Forms.CheckBox()
		Me.lblRememberWndPos = New System.Windows.Forms.Label()
		Me.picDelOrigWavs = New System.Windows.Forms.Panel()
		Me.optDelOrigWavsEnabled = New System.Windows.Forms.RadioButton()
		Me.optDelOrigWavsDisabled = New System.Windows.Forms.RadioButton()
		Me.lblDelOrigWavs = New System.Windows.Forms.Label()
		Me.picAutoFolderCreate = New System.Windows.Forms.Panel()
		Me.optAutoFolderCreateEnabled = New System.Windows.Forms.RadioButton()
		Me.optAutoFolderCreateDisabled = New System.Windows.Forms.RadioButton()
		Me.lblAutoFolderCreate = New System.Windows.Forms.Label()
		Me.picMP3Coll = New System.Windows.Forms.Panel()
		Me.picMP3Combo = New System.Windows.Forms.PictureBox()
		Me.txtMP3CollCombo = New System.Windows.Forms.TextBox()
		Me.lblMP3Coll = New System.Windows.Forms.Label()
		Me.picDefaultSeatingPlan = New System.Windows.Forms.Panel()
		Me.txtDefaultSeatingPlan = New System.Windows.Forms.TextBox()
		Me.ucBtnDefaultSeatingPlanBrowse = New Lab100PicButton()
		Me.ucBtnDefaultSeatingPlanClear = New Lab100PicButton()
		Me.lblDefaultSeatingPlan = New System.Windows.Forms.Label()
		Me.picDefaultCollFormat = New System.Windows.Forms.Panel()
		Me.optSaveMP4 = New System.Windows.Forms.RadioButton()
		Me.optSaveMP3 = New System.Windows.Forms.RadioButton()
		Me.optSaveWMA = New System.Windows.Forms.RadioButton()
		Me.optSaveWAV = New System.Windows.Forms.RadioButton()
		Me.lblDefaultCollectFileFormat = New System.Windows.Forms.Label()
		Me.picCallOrder = New System.Windows.Forms.Panel()
		Me.optCallOrderEnabled = New System.Windows.Forms.RadioButton()
		Me.optCallOrderDisabled = New System.Windows.Forms.RadioButton()
		Me.lblCallOrder = New System.Windows.Forms.Label()
		Me.picSeatingPlan = New System.Windows.Forms.Panel()
		Me.txtSetingPlanFolder = New System.Windows.Forms.TextBox()
		Me.ucBtnClearFolderSeatingPlan = New Lab100PicButton()
		Me.ucBtnSelectFolderSeatingPlan = New Lab100PicButton()
		Me.lblSelectSetingPlanFolder = New System.Windows.Forms.Label()
		Me.picGradeScales = New System.Windows.Forms.Panel()
		Me.picGrade = New System.Windows.Forms.PictureBox()
		Me.txtGradeCombo = New System.Windows.Forms.TextBox()
		Me.ucBtnModifyGrade = New Lab100PicButton()
		Me.ucBtnRemoveGrade = New Lab100PicButton()
		Me.ucBtnAddGrade = New Lab100PicButton()
		Me.lblSelectGradeScale = New System.Windows.Forms.Label()
		Me.picStudentTracks = New System.Windows.Forms.Panel()
		Me.txtStudentTracksFolder = New System.Windows.Forms.TextBox()
		Me.ucBtnDefaultFolderStudentTrack = New Lab100PicButton()
		Me.ucBtnSelectFolderStudentTrack = New Lab100PicButton()
		Me.ucBtnClearFolderStudentTrack = New Lab100PicButton()
		Me.picQuiz = New System.Windows.Forms.Panel()
		Me.txtQuizFolder = New System.Windows.Forms.TextBox()
		Me.ucBtnClearFolderQuiz = New Lab100PicButton()
		Me.ucBtnSelectFolderQuiz = New Lab100PicButton()
		Me.lblQuizFilesFolder = New System.Windows.Forms.Label()
		Me.picDefaultSession = New System.Windows.Forms.Panel()
		Me.optDSDisabled = New System.Windows.Forms.RadioButton()
		Me.optDSEnabled = New System.Windows.Forms.RadioButton()
		Me.ucBtnSaveCurrent = New Lab100PicButton()
		Me.lblDefaultSession = New System.Windows.Forms.Label()
		Me.picBackgroundCollection = New System.Windows.Forms.Panel()
		Me.optBCDisabled = New System.Windows.Forms.RadioButton()
		Me.optBCEnabled = New System.Windows.Forms.RadioButton()
		Me.lblBackgroundCollection = New System.Windows.Forms.Label()
		Me.picStudentLogin = New System.Windows.Forms.Panel()
		Me.optLoginOff = New System.Windows.Forms.RadioButton()
		Me.optLoginOn = New System.Windows.Forms.RadioButton()
		Me.picStudentOrder = New System.Windows.Forms.Panel()
		Me.optNum = New System.Windows.Forms.RadioButton()
		Me.optAlfa = New System.Windows.Forms.RadioButton()
		Me.lblStudentOrder = New System.Windows.Forms.Label()
		Me.List1 = New System.Windows.Forms.ListBox()
		Me.lblSelectFolderStudentTracks = New System.Windows.Forms.Label()
		Me.lblStudentLogin = New System.Windows.Forms.Label()
		Me._frmSheet_1 = New System.Windows.Forms.GroupBox()
		Me._chkActivity_19 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_19 = New System.Windows.Forms.TextBox()
		Me.picDetailedFilenames = New System.Windows.Forms.Panel()
		Me.optDetailedFilenamesDisabled = New System.Windows.Forms.RadioButton()
		Me.optDetailedFilenamesEnabled = New System.Windows.Forms.RadioButton()
		Me.lblDetailedFilenames = New System.Windows.Forms.Label()
		Me.picFreeTimeAsk = New System.Windows.Forms.Panel()
		Me.optFreeTimeAskEnabled = New System.Windows.Forms.RadioButton()
		Me.optFreeTimeAskDisabled = New System.Windows.Forms.RadioButton()
		Me.picSaveToOnefile = New System.Windows.Forms.Panel()
		Me.optSaveToOneFileEnabled = New System.Windows.Forms.RadioButton()
		Me.optSaveToOneFileDisabled = New System.Windows.Forms.RadioButton()
		Me.lblSaveToOneFile = New System.Windows.Forms.Label()
		Me.picDelegateSave = New System.Windows.Forms.Panel()
		Me.optDelegateSaveOneFileEnabled = New System.Windows.Forms.RadioButton()
		Me.optDelegateSaveOneFileDisabled = New System.Windows.Forms.RadioButton()
		Me.lblDelegateSave = New System.Windows.Forms.Label()
		Me.picFixedFileLength = New System.Windows.Forms.Panel()
		Me.txtFixedFileLength = New System.Windows.Forms.TextBox()
		Me.lblFixedFileLength = New System.Windows.Forms.Label()
		Me.picModelGroup = New System.Windows.Forms.Panel()
		Me.optModelGroupGroup = New System.Windows.Forms.RadioButton()
		Me.optModelGroupStudent = New System.Windows.Forms.RadioButton()
		Me.Picture3 = New System.Windows.Forms.Panel()
		Me.Option3 = New System.Windows.Forms.RadioButton()
		Me.Option4 = New System.Windows.Forms.RadioButton()
		Me._chkActivity_0 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_0 = New System.Windows.Forms.TextBox()
		Me._chkActivity_1 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_1 = New System.Windows.Forms.TextBox()
		Me._chkActivity_2 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_2 = New System.Windows.Forms.TextBox()
		Me._chkActivity_3 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_3 = New System.Windows.Forms.TextBox()
		Me._chkActivity_4 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_4 = New System.Windows.Forms.TextBox()
		Me._chkActivity_5 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_5 = New System.Windows.Forms.TextBox()
		Me._chkActivity_6 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_6 = New System.Windows.Forms.TextBox()
		Me._chkActivity_7 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_7 = New System.Windows.Forms.TextBox()
		Me._chkActivity_8 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_8 = New System.Windows.Forms.TextBox()
		Me._chkActivity_9 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_9 = New System.Windows.Forms.TextBox()
		Me._chkActivity_10 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_10 = New System.Windows.Forms.TextBox()
		Me._chkActivity_11 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_11 = New System.Windows.Forms.TextBox()
		Me._chkActivity_12 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_12 = New System.Windows.Forms.TextBox()
		Me._chkActivity_13 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_13 = New System.Windows.Forms.TextBox()
		Me._chkActivity_14 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_14 = New System.Windows.Forms.TextBox()
		Me._chkActivity_15 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_15 = New System.Windows.Forms.TextBox()
		Me._chkActivity_16 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_16 = New System.Windows.Forms.TextBox()
		Me._txtActivity_17 = New System.Windows.Forms.TextBox()
		Me._chkActivity_17 = New System.Windows.Forms.CheckBox()
		Me._txtActivity_18 = New System.Windows.Forms.TextBox()
		Me._chkActivity_18 = New System.Windows.Forms.CheckBox()
		Me.ucBtnDefault = New Lab100PicButton()
		Me._ucBtnAdv_0 = New Lab100PicButton()
		Me._ucBtnAdv_1 = New Lab100PicButton()
		Me._ucBtnAdv_2 = New Lab100PicButton()
		Me._ucBtnAdv_3 = New Lab100PicButton()
		Me._ucBtnAdv_4 = New Lab100PicButton()
		Me._ucBtnAdv_5 = New Lab100PicButton()
		Me._ucBtnAdv_6 = New Lab100PicButton()
		Me._ucBtnAdv_7 = New Lab100PicButton()
		Me._ucBtnAdv_8 = New Lab100PicButton()
		Me._ucBtnAdv_9 = New Lab100PicButton()
		Me._ucBtnAdv_10 = New Lab100PicButton()
		Me._ucBtnAdv_11 = New Lab100PicButton()
		Me._ucBtnAdv_12 = New Lab100PicButton()
		Me._ucBtnAdv_13 = New Lab100PicButton()
		Me._ucBtnAdv_14 = New Lab100PicButton()
		Me._ucBtnAdv_15 = New Lab100PicButton()
		Me._ucBtnAdv_16 = New Lab100PicButton()
		Me._ucBtnAdv_17 = New Lab100PicButton()
		Me._ucBtnAdv_18 = New Lab100PicButton()
		Me._ucBtnAdv_19 = New Lab100PicButton()
		Me.lblFreeTimeAsk = New System.Windows.Forms.Label()
		Me.lblModelGroup = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.ucBtnOK = New Lab100PicButton()
		Me.ucBtnCancel = New Lab100PicButton()
		Me.ucBtnSheet0 = New Lab100PicButton()
		Me.ucBtnSheet1 = New Lab100PicButton()
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.chkActivity = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
		Me.frmSheet = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.txtActivity = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.lblAutoAttendance = New System.Windows.Forms.Label()
		Me.chkAutoAttendance = New System.Windows.Forms.CheckBox()
		Me._frmSheet_0.SuspendLayout()
		Me.picDelOrigWavs.SuspendLayout()
		Me.picAutoFolderCreate.SuspendLayout()
		Me.picMP3Coll.SuspendLayout()
		CType(Me.picMP3Combo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picDefaultSeatingPlan.SuspendLayout()
		CType(Me.ucBtnDefaultSeatingPlanBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnDefaultSeatingPlanClear, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picDefaultCollFormat.SuspendLayout()
		Me.picCallOrder.SuspendLayout()
		Me.picSeatingPlan.SuspendLayout()
		CType(Me.ucBtnClearFolderSeatingPlan, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnSelectFolderSeatingPlan, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picGradeScales.SuspendLayout()
		CType(Me.picGrade, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnModifyGrade, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnRemoveGrade, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnAddGrade, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picStudentTracks.SuspendLayout()
		CType(Me.ucBtnDefaultFolderStudentTrack, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnSelectFolderStudentTrack, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnClearFolderStudentTrack, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picQuiz.SuspendLayout()
		CType(Me.ucBtnClearFolderQuiz, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnSelectFolderQuiz, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picDefaultSession.SuspendLayout()
		CType(Me.ucBtnSaveCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picBackgroundCollection.SuspendLayout()
		Me.picStudentLogin.SuspendLayout()
		Me.picStudentOrder.SuspendLayout()
		Me._frmSheet_1.SuspendLayout()
		Me.picDetailedFilenames.SuspendLayout()
		Me.picFreeTimeAsk.SuspendLayout()
		Me.picSaveToOnefile.SuspendLayout()
		Me.picDelegateSave.SuspendLayout()
		Me.picFixedFileLength.SuspendLayout()
		Me.picModelGroup.SuspendLayout()
		Me.Picture3.SuspendLayout()
		CType(Me.ucBtnDefault, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_12, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_13, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_14, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_15, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_16, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_17, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_18, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ucBtnAdv_19, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnSheet0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnSheet1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.chkActivity, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.frmSheet, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtActivity, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'_frmSheet_0
		'
		Me._frmSheet_0.BackColor = System.Drawing.SystemColors.ScrollBar
		Me._frmSheet_0.Controls.Add(Me.chkAutoAttendance)
		Me._frmSheet_0.Controls.Add(Me.chkRememberWndPos)
		Me._frmSheet_0.Controls.Add(Me.lblAutoAttendance)
		Me._frmSheet_0.Controls.Add(Me.lblRememberWndPos)
		Me._frmSheet_0.Controls.Add(Me.picDelOrigWavs)
		Me._frmSheet_0.Controls.Add(Me.picAutoFolderCreate)
		Me._frmSheet_0.Controls.Add(Me.picMP3Coll)
		Me._frmSheet_0.Controls.Add(Me.picDefaultSeatingPlan)
		Me._frmSheet_0.Controls.Add(Me.picDefaultCollFormat)
		Me._frmSheet_0.Controls.Add(Me.picCallOrder)
		Me._frmSheet_0.Controls.Add(Me.picSeatingPlan)
		Me._frmSheet_0.Controls.Add(Me.picGradeScales)
		Me._frmSheet_0.Controls.Add(Me.picStudentTracks)
		Me._frmSheet_0.Controls.Add(Me.picQuiz)
		Me._frmSheet_0.Controls.Add(Me.picDefaultSession)
		Me._frmSheet_0.Controls.Add(Me.picBackgroundCollection)
		Me._frmSheet_0.Controls.Add(Me.picStudentLogin)
		Me._frmSheet_0.Controls.Add(Me.picStudentOrder)
		Me._frmSheet_0.Controls.Add(Me.List1)
		Me._frmSheet_0.Controls.Add(Me.lblSelectFolderStudentTracks)
		Me._frmSheet_0.Controls.Add(Me.lblStudentLogin)
		Me._frmSheet_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frmSheet_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.frmSheet.SetIndex(Me._frmSheet_0, CType(0, Short))
		Me._frmSheet_0.Location = New System.Drawing.Point(4, 48)
		Me._frmSheet_0.Name = "_frmSheet_0"
		Me._frmSheet_0.Padding = New System.Windows.Forms.Padding(0)
		Me._frmSheet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frmSheet_0.Size = New System.Drawing.Size(461, 461)
		Me._frmSheet_0.TabIndex = 44
		Me._frmSheet_0.TabStop = False
		'
		'chkRememberWndPos
		'
		Me.chkRememberWndPos.BackColor = System.Drawing.SystemColors.Control
		Me.chkRememberWndPos.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkRememberWndPos.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkRememberWndPos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkRememberWndPos.Location = New System.Drawing.Point(436, 415)
		Me.chkRememberWndPos.Name = "chkRememberWndPos"
		Me.chkRememberWndPos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkRememberWndPos.Size = New System.Drawing.Size(17, 17)
		Me.chkRememberWndPos.TabIndex = 156
		Me.chkRememberWndPos.UseVisualStyleBackColor = False
		'
		'lblRememberWndPos
		'
		Me.lblRememberWndPos.BackColor = System.Drawing.Color.Transparent
		Me.lblRememberWndPos.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRememberWndPos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRememberWndPos.ForeColor = System.Drawing.Color.White
		Me.lblRememberWndPos.Location = New System.Drawing.Point(233, 415)
		Me.lblRememberWndPos.Name = "lblRememberWndPos"
		Me.lblRememberWndPos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRememberWndPos.Size = New System.Drawing.Size(217, 14)
		Me.lblRememberWndPos.TabIndex = 155
		Me.lblRememberWndPos.Text = "lblRememberWndPos"
		'
		'picDelOrigWavs
		'
		Me.picDelOrigWavs.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picDelOrigWavs.Controls.Add(Me.optDelOrigWavsEnabled)
		Me.picDelOrigWavs.Controls.Add(Me.optDelOrigWavsDisabled)
		Me.picDelOrigWavs.Controls.Add(Me.lblDelOrigWavs)
		Me.picDelOrigWavs.Cursor = System.Windows.Forms.Cursors.Default
		Me.picDelOrigWavs.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picDelOrigWavs.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picDelOrigWavs.Location = New System.Drawing.Point(236, 308)
		Me.picDelOrigWavs.Name = "picDelOrigWavs"
		Me.picDelOrigWavs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picDelOrigWavs.Size = New System.Drawing.Size(217, 49)
		Me.picDelOrigWavs.TabIndex = 154
		Me.picDelOrigWavs.TabStop = True
		'
		'optDelOrigWavsEnabled
		'
		Me.optDelOrigWavsEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optDelOrigWavsEnabled.Checked = True
		Me.optDelOrigWavsEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDelOrigWavsEnabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optDelOrigWavsEnabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optDelOrigWavsEnabled.Location = New System.Drawing.Point(0, 16)
		Me.optDelOrigWavsEnabled.Name = "optDelOrigWavsEnabled"
		Me.optDelOrigWavsEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDelOrigWavsEnabled.Size = New System.Drawing.Size(217, 17)
		Me.optDelOrigWavsEnabled.TabIndex = 156
		Me.optDelOrigWavsEnabled.TabStop = True
		Me.optDelOrigWavsEnabled.Text = "optDelOrigWavsEnabled"
		Me.optDelOrigWavsEnabled.UseVisualStyleBackColor = False
		Me.optDelOrigWavsEnabled.Visible = False
		'
		'optDelOrigWavsDisabled
		'
		Me.optDelOrigWavsDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optDelOrigWavsDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDelOrigWavsDisabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optDelOrigWavsDisabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optDelOrigWavsDisabled.Location = New System.Drawing.Point(0, 32)
		Me.optDelOrigWavsDisabled.Name = "optDelOrigWavsDisabled"
		Me.optDelOrigWavsDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDelOrigWavsDisabled.Size = New System.Drawing.Size(217, 17)
		Me.optDelOrigWavsDisabled.TabIndex = 155
		Me.optDelOrigWavsDisabled.TabStop = True
		Me.optDelOrigWavsDisabled.Text = "optDelOrigWavsDisabled"
		Me.optDelOrigWavsDisabled.UseVisualStyleBackColor = False
		Me.optDelOrigWavsDisabled.Visible = False
		'
		'lblDelOrigWavs
		'
		Me.lblDelOrigWavs.BackColor = System.Drawing.Color.Transparent
		Me.lblDelOrigWavs.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDelOrigWavs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDelOrigWavs.ForeColor = System.Drawing.Color.White
		Me.lblDelOrigWavs.Location = New System.Drawing.Point(0, 0)
		Me.lblDelOrigWavs.Name = "lblDelOrigWavs"
		Me.lblDelOrigWavs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDelOrigWavs.Size = New System.Drawing.Size(217, 14)
		Me.lblDelOrigWavs.TabIndex = 157
		Me.lblDelOrigWavs.Text = "lblDelOrigWavs"
		Me.lblDelOrigWavs.Visible = False
		'
		'picAutoFolderCreate
		'
		Me.picAutoFolderCreate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picAutoFolderCreate.Controls.Add(Me.optAutoFolderCreateEnabled)
		Me.picAutoFolderCreate.Controls.Add(Me.optAutoFolderCreateDisabled)
		Me.picAutoFolderCreate.Controls.Add(Me.lblAutoFolderCreate)
		Me.picAutoFolderCreate.Cursor = System.Windows.Forms.Cursors.Default
		Me.picAutoFolderCreate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picAutoFolderCreate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picAutoFolderCreate.Location = New System.Drawing.Point(236, 360)
		Me.picAutoFolderCreate.Name = "picAutoFolderCreate"
		Me.picAutoFolderCreate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picAutoFolderCreate.Size = New System.Drawing.Size(217, 49)
		Me.picAutoFolderCreate.TabIndex = 150
		Me.picAutoFolderCreate.TabStop = True
		'
		'optAutoFolderCreateEnabled
		'
		Me.optAutoFolderCreateEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optAutoFolderCreateEnabled.Checked = True
		Me.optAutoFolderCreateEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAutoFolderCreateEnabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optAutoFolderCreateEnabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optAutoFolderCreateEnabled.Location = New System.Drawing.Point(0, 16)
		Me.optAutoFolderCreateEnabled.Name = "optAutoFolderCreateEnabled"
		Me.optAutoFolderCreateEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAutoFolderCreateEnabled.Size = New System.Drawing.Size(217, 17)
		Me.optAutoFolderCreateEnabled.TabIndex = 152
		Me.optAutoFolderCreateEnabled.TabStop = True
		Me.optAutoFolderCreateEnabled.Text = "optAutoFolderCreateEnabled"
		Me.optAutoFolderCreateEnabled.UseVisualStyleBackColor = False
		'
		'optAutoFolderCreateDisabled
		'
		Me.optAutoFolderCreateDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optAutoFolderCreateDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAutoFolderCreateDisabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optAutoFolderCreateDisabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optAutoFolderCreateDisabled.Location = New System.Drawing.Point(0, 32)
		Me.optAutoFolderCreateDisabled.Name = "optAutoFolderCreateDisabled"
		Me.optAutoFolderCreateDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAutoFolderCreateDisabled.Size = New System.Drawing.Size(217, 17)
		Me.optAutoFolderCreateDisabled.TabIndex = 151
		Me.optAutoFolderCreateDisabled.TabStop = True
		Me.optAutoFolderCreateDisabled.Text = "optAutoFolderCreateDisabled"
		Me.optAutoFolderCreateDisabled.UseVisualStyleBackColor = False
		'
		'lblAutoFolderCreate
		'
		Me.lblAutoFolderCreate.BackColor = System.Drawing.Color.Transparent
		Me.lblAutoFolderCreate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAutoFolderCreate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAutoFolderCreate.ForeColor = System.Drawing.Color.White
		Me.lblAutoFolderCreate.Location = New System.Drawing.Point(0, 0)
		Me.lblAutoFolderCreate.Name = "lblAutoFolderCreate"
		Me.lblAutoFolderCreate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAutoFolderCreate.Size = New System.Drawing.Size(217, 14)
		Me.lblAutoFolderCreate.TabIndex = 153
		Me.lblAutoFolderCreate.Text = "lblAutoFolderCreate"
		'
		'picMP3Coll
		'
		Me.picMP3Coll.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picMP3Coll.Controls.Add(Me.picMP3Combo)
		Me.picMP3Coll.Controls.Add(Me.txtMP3CollCombo)
		Me.picMP3Coll.Controls.Add(Me.lblMP3Coll)
		Me.picMP3Coll.Cursor = System.Windows.Forms.Cursors.Default
		Me.picMP3Coll.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picMP3Coll.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picMP3Coll.Location = New System.Drawing.Point(4, 384)
		Me.picMP3Coll.Name = "picMP3Coll"
		Me.picMP3Coll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picMP3Coll.Size = New System.Drawing.Size(217, 45)
		Me.picMP3Coll.TabIndex = 127
		Me.picMP3Coll.TabStop = True
		'
		'picMP3Combo
		'
		Me.picMP3Combo.BackColor = System.Drawing.Color.White
		Me.picMP3Combo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picMP3Combo.Cursor = System.Windows.Forms.Cursors.Default
		Me.picMP3Combo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picMP3Combo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picMP3Combo.Location = New System.Drawing.Point(196, 20)
		Me.picMP3Combo.Name = "picMP3Combo"
		Me.picMP3Combo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picMP3Combo.Size = New System.Drawing.Size(16, 18)
		Me.picMP3Combo.TabIndex = 130
		Me.picMP3Combo.TabStop = False
		'
		'txtMP3CollCombo
		'
		Me.txtMP3CollCombo.AcceptsReturn = True
		Me.txtMP3CollCombo.BackColor = System.Drawing.SystemColors.Window
		Me.txtMP3CollCombo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtMP3CollCombo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMP3CollCombo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.txtMP3CollCombo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMP3CollCombo.Location = New System.Drawing.Point(0, 16)
		Me.txtMP3CollCombo.MaxLength = 0
		Me.txtMP3CollCombo.Name = "txtMP3CollCombo"
		Me.txtMP3CollCombo.ReadOnly = True
		Me.txtMP3CollCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMP3CollCombo.Size = New System.Drawing.Size(216, 22)
		Me.txtMP3CollCombo.TabIndex = 128
		Me.txtMP3CollCombo.TabStop = False
		Me.txtMP3CollCombo.Text = "txtMP3CollCombo"
		'
		'lblMP3Coll
		'
		Me.lblMP3Coll.BackColor = System.Drawing.Color.Transparent
		Me.lblMP3Coll.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMP3Coll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMP3Coll.ForeColor = System.Drawing.Color.White
		Me.lblMP3Coll.Location = New System.Drawing.Point(0, 0)
		Me.lblMP3Coll.Name = "lblMP3Coll"
		Me.lblMP3Coll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMP3Coll.Size = New System.Drawing.Size(218, 17)
		Me.lblMP3Coll.TabIndex = 129
		Me.lblMP3Coll.Text = "lblMP3Coll"
		'
		'picDefaultSeatingPlan
		'
		Me.picDefaultSeatingPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picDefaultSeatingPlan.Controls.Add(Me.txtDefaultSeatingPlan)
		Me.picDefaultSeatingPlan.Controls.Add(Me.ucBtnDefaultSeatingPlanBrowse)
		Me.picDefaultSeatingPlan.Controls.Add(Me.ucBtnDefaultSeatingPlanClear)
		Me.picDefaultSeatingPlan.Controls.Add(Me.lblDefaultSeatingPlan)
		Me.picDefaultSeatingPlan.Cursor = System.Windows.Forms.Cursors.Default
		Me.picDefaultSeatingPlan.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picDefaultSeatingPlan.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picDefaultSeatingPlan.Location = New System.Drawing.Point(4, 244)
		Me.picDefaultSeatingPlan.Name = "picDefaultSeatingPlan"
		Me.picDefaultSeatingPlan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picDefaultSeatingPlan.Size = New System.Drawing.Size(221, 65)
		Me.picDefaultSeatingPlan.TabIndex = 109
		Me.picDefaultSeatingPlan.TabStop = True
		'
		'txtDefaultSeatingPlan
		'
		Me.txtDefaultSeatingPlan.AcceptsReturn = True
		Me.txtDefaultSeatingPlan.BackColor = System.Drawing.SystemColors.Window
		Me.txtDefaultSeatingPlan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDefaultSeatingPlan.Cursor = System.Windows.Forms.Cursors.No
		Me.txtDefaultSeatingPlan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtDefaultSeatingPlan.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDefaultSeatingPlan.Location = New System.Drawing.Point(0, 16)
		Me.txtDefaultSeatingPlan.MaxLength = 0
		Me.txtDefaultSeatingPlan.Name = "txtDefaultSeatingPlan"
		Me.txtDefaultSeatingPlan.ReadOnly = True
		Me.txtDefaultSeatingPlan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDefaultSeatingPlan.Size = New System.Drawing.Size(221, 22)
		Me.txtDefaultSeatingPlan.TabIndex = 110
		'
		'ucBtnDefaultSeatingPlanBrowse
		'
		Me.ucBtnDefaultSeatingPlanBrowse.ButtonDisabledPicture = Nothing
		Me.ucBtnDefaultSeatingPlanBrowse.ButtonDownPicture = Nothing
		Me.ucBtnDefaultSeatingPlanBrowse.ButtonState = False
		Me.ucBtnDefaultSeatingPlanBrowse.ButtonUpPicture = Nothing
		Me.ucBtnDefaultSeatingPlanBrowse.ButtonUpStatus = 0
		Me.ucBtnDefaultSeatingPlanBrowse.Caption = "Caption"
		Me.ucBtnDefaultSeatingPlanBrowse.CharSet = 0
		Me.ucBtnDefaultSeatingPlanBrowse.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnDefaultSeatingPlanBrowse.ForeColorUp = 15592941
		Me.ucBtnDefaultSeatingPlanBrowse.Location = New System.Drawing.Point(0, 44)
		Me.ucBtnDefaultSeatingPlanBrowse.MouseIconPicture = Nothing
		Me.ucBtnDefaultSeatingPlanBrowse.Name = "ucBtnDefaultSeatingPlanBrowse"
		Me.ucBtnDefaultSeatingPlanBrowse.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnDefaultSeatingPlanBrowse.TabIndex = 111
		'
		'ucBtnDefaultSeatingPlanClear
		'
		Me.ucBtnDefaultSeatingPlanClear.ButtonDisabledPicture = Nothing
		Me.ucBtnDefaultSeatingPlanClear.ButtonDownPicture = Nothing
		Me.ucBtnDefaultSeatingPlanClear.ButtonState = False
		Me.ucBtnDefaultSeatingPlanClear.ButtonUpPicture = Nothing
		Me.ucBtnDefaultSeatingPlanClear.ButtonUpStatus = 0
		Me.ucBtnDefaultSeatingPlanClear.Caption = "Caption"
		Me.ucBtnDefaultSeatingPlanClear.CharSet = 0
		Me.ucBtnDefaultSeatingPlanClear.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnDefaultSeatingPlanClear.ForeColorUp = 15592941
		Me.ucBtnDefaultSeatingPlanClear.Location = New System.Drawing.Point(112, 44)
		Me.ucBtnDefaultSeatingPlanClear.MouseIconPicture = Nothing
		Me.ucBtnDefaultSeatingPlanClear.Name = "ucBtnDefaultSeatingPlanClear"
		Me.ucBtnDefaultSeatingPlanClear.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnDefaultSeatingPlanClear.TabIndex = 112
		'
		'lblDefaultSeatingPlan
		'
		Me.lblDefaultSeatingPlan.BackColor = System.Drawing.Color.Transparent
		Me.lblDefaultSeatingPlan.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDefaultSeatingPlan.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDefaultSeatingPlan.ForeColor = System.Drawing.Color.White
		Me.lblDefaultSeatingPlan.Location = New System.Drawing.Point(0, 0)
		Me.lblDefaultSeatingPlan.Name = "lblDefaultSeatingPlan"
		Me.lblDefaultSeatingPlan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDefaultSeatingPlan.Size = New System.Drawing.Size(218, 14)
		Me.lblDefaultSeatingPlan.TabIndex = 113
		Me.lblDefaultSeatingPlan.Text = "lblDefaultSeatingPlan"
		'
		'picDefaultCollFormat
		'
		Me.picDefaultCollFormat.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picDefaultCollFormat.Controls.Add(Me.optSaveMP4)
		Me.picDefaultCollFormat.Controls.Add(Me.optSaveMP3)
		Me.picDefaultCollFormat.Controls.Add(Me.optSaveWMA)
		Me.picDefaultCollFormat.Controls.Add(Me.optSaveWAV)
		Me.picDefaultCollFormat.Controls.Add(Me.lblDefaultCollectFileFormat)
		Me.picDefaultCollFormat.Cursor = System.Windows.Forms.Cursors.Default
		Me.picDefaultCollFormat.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picDefaultCollFormat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picDefaultCollFormat.Location = New System.Drawing.Point(236, 188)
		Me.picDefaultCollFormat.Name = "picDefaultCollFormat"
		Me.picDefaultCollFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picDefaultCollFormat.Size = New System.Drawing.Size(217, 65)
		Me.picDefaultCollFormat.TabIndex = 79
		Me.picDefaultCollFormat.TabStop = True
		'
		'optSaveMP4
		'
		Me.optSaveMP4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optSaveMP4.Checked = True
		Me.optSaveMP4.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSaveMP4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSaveMP4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optSaveMP4.Location = New System.Drawing.Point(106, 12)
		Me.optSaveMP4.Name = "optSaveMP4"
		Me.optSaveMP4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSaveMP4.Size = New System.Drawing.Size(100, 18)
		Me.optSaveMP4.TabIndex = 82
		Me.optSaveMP4.TabStop = True
		Me.optSaveMP4.Text = "MP4"
		Me.optSaveMP4.UseVisualStyleBackColor = False
		'
		'optSaveMP3
		'
		Me.optSaveMP3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optSaveMP3.Checked = True
		Me.optSaveMP3.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSaveMP3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSaveMP3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optSaveMP3.Location = New System.Drawing.Point(0, 12)
		Me.optSaveMP3.Name = "optSaveMP3"
		Me.optSaveMP3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSaveMP3.Size = New System.Drawing.Size(100, 18)
		Me.optSaveMP3.TabIndex = 82
		Me.optSaveMP3.TabStop = True
		Me.optSaveMP3.Text = "MP3"
		Me.optSaveMP3.UseVisualStyleBackColor = False
		'
		'optSaveWMA
		'
		Me.optSaveWMA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optSaveWMA.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSaveWMA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSaveWMA.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optSaveWMA.Location = New System.Drawing.Point(0, 44)
		Me.optSaveWMA.Name = "optSaveWMA"
		Me.optSaveWMA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSaveWMA.Size = New System.Drawing.Size(217, 21)
		Me.optSaveWMA.TabIndex = 81
		Me.optSaveWMA.TabStop = True
		Me.optSaveWMA.Text = "WMA"
		Me.optSaveWMA.UseVisualStyleBackColor = False
		'
		'optSaveWAV
		'
		Me.optSaveWAV.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optSaveWAV.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSaveWAV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSaveWAV.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optSaveWAV.Location = New System.Drawing.Point(0, 27)
		Me.optSaveWAV.Name = "optSaveWAV"
		Me.optSaveWAV.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSaveWAV.Size = New System.Drawing.Size(217, 18)
		Me.optSaveWAV.TabIndex = 80
		Me.optSaveWAV.TabStop = True
		Me.optSaveWAV.Text = "WAV"
		Me.optSaveWAV.UseVisualStyleBackColor = False
		'
		'lblDefaultCollectFileFormat
		'
		Me.lblDefaultCollectFileFormat.BackColor = System.Drawing.Color.Transparent
		Me.lblDefaultCollectFileFormat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDefaultCollectFileFormat.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDefaultCollectFileFormat.ForeColor = System.Drawing.Color.White
		Me.lblDefaultCollectFileFormat.Location = New System.Drawing.Point(0, 0)
		Me.lblDefaultCollectFileFormat.Name = "lblDefaultCollectFileFormat"
		Me.lblDefaultCollectFileFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDefaultCollectFileFormat.Size = New System.Drawing.Size(217, 14)
		Me.lblDefaultCollectFileFormat.TabIndex = 124
		Me.lblDefaultCollectFileFormat.Text = "lblDefaultCollectFileFormat"
		'
		'picCallOrder
		'
		Me.picCallOrder.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picCallOrder.Controls.Add(Me.optCallOrderEnabled)
		Me.picCallOrder.Controls.Add(Me.optCallOrderDisabled)
		Me.picCallOrder.Controls.Add(Me.lblCallOrder)
		Me.picCallOrder.Cursor = System.Windows.Forms.Cursors.Default
		Me.picCallOrder.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picCallOrder.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picCallOrder.Location = New System.Drawing.Point(236, 68)
		Me.picCallOrder.Name = "picCallOrder"
		Me.picCallOrder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picCallOrder.Size = New System.Drawing.Size(217, 45)
		Me.picCallOrder.TabIndex = 76
		Me.picCallOrder.TabStop = True
		'
		'optCallOrderEnabled
		'
		Me.optCallOrderEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optCallOrderEnabled.Checked = True
		Me.optCallOrderEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optCallOrderEnabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optCallOrderEnabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optCallOrderEnabled.Location = New System.Drawing.Point(0, 12)
		Me.optCallOrderEnabled.Name = "optCallOrderEnabled"
		Me.optCallOrderEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optCallOrderEnabled.Size = New System.Drawing.Size(217, 17)
		Me.optCallOrderEnabled.TabIndex = 78
		Me.optCallOrderEnabled.TabStop = True
		Me.optCallOrderEnabled.Text = "optCallOrderEnabled"
		Me.optCallOrderEnabled.UseVisualStyleBackColor = False
		'
		'optCallOrderDisabled
		'
		Me.optCallOrderDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optCallOrderDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optCallOrderDisabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optCallOrderDisabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optCallOrderDisabled.Location = New System.Drawing.Point(0, 28)
		Me.optCallOrderDisabled.Name = "optCallOrderDisabled"
		Me.optCallOrderDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optCallOrderDisabled.Size = New System.Drawing.Size(217, 17)
		Me.optCallOrderDisabled.TabIndex = 77
		Me.optCallOrderDisabled.TabStop = True
		Me.optCallOrderDisabled.Text = "optCallOrderDisabled"
		Me.optCallOrderDisabled.UseVisualStyleBackColor = False
		'
		'lblCallOrder
		'
		Me.lblCallOrder.BackColor = System.Drawing.Color.Transparent
		Me.lblCallOrder.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCallOrder.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCallOrder.ForeColor = System.Drawing.Color.White
		Me.lblCallOrder.Location = New System.Drawing.Point(0, 0)
		Me.lblCallOrder.Name = "lblCallOrder"
		Me.lblCallOrder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCallOrder.Size = New System.Drawing.Size(217, 14)
		Me.lblCallOrder.TabIndex = 122
		Me.lblCallOrder.Text = "lblCallOrder"
		'
		'picSeatingPlan
		'
		Me.picSeatingPlan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picSeatingPlan.Controls.Add(Me.txtSetingPlanFolder)
		Me.picSeatingPlan.Controls.Add(Me.ucBtnClearFolderSeatingPlan)
		Me.picSeatingPlan.Controls.Add(Me.ucBtnSelectFolderSeatingPlan)
		Me.picSeatingPlan.Controls.Add(Me.lblSelectSetingPlanFolder)
		Me.picSeatingPlan.Cursor = System.Windows.Forms.Cursors.Default
		Me.picSeatingPlan.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picSeatingPlan.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picSeatingPlan.Location = New System.Drawing.Point(4, 164)
		Me.picSeatingPlan.Name = "picSeatingPlan"
		Me.picSeatingPlan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picSeatingPlan.Size = New System.Drawing.Size(217, 69)
		Me.picSeatingPlan.TabIndex = 72
		Me.picSeatingPlan.TabStop = True
		'
		'txtSetingPlanFolder
		'
		Me.txtSetingPlanFolder.AcceptsReturn = True
		Me.txtSetingPlanFolder.BackColor = System.Drawing.SystemColors.Window
		Me.txtSetingPlanFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtSetingPlanFolder.Cursor = System.Windows.Forms.Cursors.No
		Me.txtSetingPlanFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.txtSetingPlanFolder.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSetingPlanFolder.Location = New System.Drawing.Point(0, 16)
		Me.txtSetingPlanFolder.MaxLength = 0
		Me.txtSetingPlanFolder.Name = "txtSetingPlanFolder"
		Me.txtSetingPlanFolder.ReadOnly = True
		Me.txtSetingPlanFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSetingPlanFolder.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtSetingPlanFolder.Size = New System.Drawing.Size(217, 22)
		Me.txtSetingPlanFolder.TabIndex = 73
		Me.txtSetingPlanFolder.WordWrap = False
		'
		'ucBtnClearFolderSeatingPlan
		'
		Me.ucBtnClearFolderSeatingPlan.ButtonDisabledPicture = Nothing
		Me.ucBtnClearFolderSeatingPlan.ButtonDownPicture = Nothing
		Me.ucBtnClearFolderSeatingPlan.ButtonState = False
		Me.ucBtnClearFolderSeatingPlan.ButtonUpPicture = Nothing
		Me.ucBtnClearFolderSeatingPlan.ButtonUpStatus = 0
		Me.ucBtnClearFolderSeatingPlan.Caption = "Caption"
		Me.ucBtnClearFolderSeatingPlan.CharSet = 0
		Me.ucBtnClearFolderSeatingPlan.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnClearFolderSeatingPlan.ForeColorUp = 15592941
		Me.ucBtnClearFolderSeatingPlan.Location = New System.Drawing.Point(112, 48)
		Me.ucBtnClearFolderSeatingPlan.MouseIconPicture = Nothing
		Me.ucBtnClearFolderSeatingPlan.Name = "ucBtnClearFolderSeatingPlan"
		Me.ucBtnClearFolderSeatingPlan.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnClearFolderSeatingPlan.TabIndex = 74
		'
		'ucBtnSelectFolderSeatingPlan
		'
		Me.ucBtnSelectFolderSeatingPlan.ButtonDisabledPicture = Nothing
		Me.ucBtnSelectFolderSeatingPlan.ButtonDownPicture = Nothing
		Me.ucBtnSelectFolderSeatingPlan.ButtonState = False
		Me.ucBtnSelectFolderSeatingPlan.ButtonUpPicture = Nothing
		Me.ucBtnSelectFolderSeatingPlan.ButtonUpStatus = 0
		Me.ucBtnSelectFolderSeatingPlan.Caption = "Caption"
		Me.ucBtnSelectFolderSeatingPlan.CharSet = 0
		Me.ucBtnSelectFolderSeatingPlan.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnSelectFolderSeatingPlan.ForeColorUp = 15592941
		Me.ucBtnSelectFolderSeatingPlan.Location = New System.Drawing.Point(0, 48)
		Me.ucBtnSelectFolderSeatingPlan.MouseIconPicture = Nothing
		Me.ucBtnSelectFolderSeatingPlan.Name = "ucBtnSelectFolderSeatingPlan"
		Me.ucBtnSelectFolderSeatingPlan.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnSelectFolderSeatingPlan.TabIndex = 75
		'
		'lblSelectSetingPlanFolder
		'
		Me.lblSelectSetingPlanFolder.BackColor = System.Drawing.Color.Transparent
		Me.lblSelectSetingPlanFolder.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSelectSetingPlanFolder.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelectSetingPlanFolder.ForeColor = System.Drawing.Color.White
		Me.lblSelectSetingPlanFolder.Location = New System.Drawing.Point(0, 0)
		Me.lblSelectSetingPlanFolder.Name = "lblSelectSetingPlanFolder"
		Me.lblSelectSetingPlanFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSelectSetingPlanFolder.Size = New System.Drawing.Size(220, 17)
		Me.lblSelectSetingPlanFolder.TabIndex = 126
		Me.lblSelectSetingPlanFolder.Text = "lblSelectSetingPlanFolder"
		'
		'picGradeScales
		'
		Me.picGradeScales.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picGradeScales.Controls.Add(Me.picGrade)
		Me.picGradeScales.Controls.Add(Me.txtGradeCombo)
		Me.picGradeScales.Controls.Add(Me.ucBtnModifyGrade)
		Me.picGradeScales.Controls.Add(Me.ucBtnRemoveGrade)
		Me.picGradeScales.Controls.Add(Me.ucBtnAddGrade)
		Me.picGradeScales.Controls.Add(Me.lblSelectGradeScale)
		Me.picGradeScales.Cursor = System.Windows.Forms.Cursors.Default
		Me.picGradeScales.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picGradeScales.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picGradeScales.Location = New System.Drawing.Point(4, 312)
		Me.picGradeScales.Name = "picGradeScales"
		Me.picGradeScales.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picGradeScales.Size = New System.Drawing.Size(217, 69)
		Me.picGradeScales.TabIndex = 67
		Me.picGradeScales.TabStop = True
		'
		'picGrade
		'
		Me.picGrade.BackColor = System.Drawing.Color.White
		Me.picGrade.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picGrade.Cursor = System.Windows.Forms.Cursors.Default
		Me.picGrade.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picGrade.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picGrade.Location = New System.Drawing.Point(196, 20)
		Me.picGrade.Name = "picGrade"
		Me.picGrade.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picGrade.Size = New System.Drawing.Size(16, 18)
		Me.picGrade.TabIndex = 119
		Me.picGrade.TabStop = False
		'
		'txtGradeCombo
		'
		Me.txtGradeCombo.AcceptsReturn = True
		Me.txtGradeCombo.BackColor = System.Drawing.SystemColors.Window
		Me.txtGradeCombo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtGradeCombo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGradeCombo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.txtGradeCombo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGradeCombo.Location = New System.Drawing.Point(0, 16)
		Me.txtGradeCombo.MaxLength = 0
		Me.txtGradeCombo.Name = "txtGradeCombo"
		Me.txtGradeCombo.ReadOnly = True
		Me.txtGradeCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGradeCombo.Size = New System.Drawing.Size(216, 22)
		Me.txtGradeCombo.TabIndex = 68
		Me.txtGradeCombo.TabStop = False
		Me.txtGradeCombo.Text = "txtGradeCombo"
		'
		'ucBtnModifyGrade
		'
		Me.ucBtnModifyGrade.ButtonDisabledPicture = Nothing
		Me.ucBtnModifyGrade.ButtonDownPicture = Nothing
		Me.ucBtnModifyGrade.ButtonState = False
		Me.ucBtnModifyGrade.ButtonUpPicture = Nothing
		Me.ucBtnModifyGrade.ButtonUpStatus = 0
		Me.ucBtnModifyGrade.Caption = "Caption"
		Me.ucBtnModifyGrade.CharSet = 0
		Me.ucBtnModifyGrade.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnModifyGrade.ForeColorUp = 15592941
		Me.ucBtnModifyGrade.Location = New System.Drawing.Point(150, 48)
		Me.ucBtnModifyGrade.MouseIconPicture = Nothing
		Me.ucBtnModifyGrade.Name = "ucBtnModifyGrade"
		Me.ucBtnModifyGrade.Size = New System.Drawing.Size(67, 17)
		Me.ucBtnModifyGrade.TabIndex = 69
		'
		'ucBtnRemoveGrade
		'
		Me.ucBtnRemoveGrade.ButtonDisabledPicture = Nothing
		Me.ucBtnRemoveGrade.ButtonDownPicture = Nothing
		Me.ucBtnRemoveGrade.ButtonState = False
		Me.ucBtnRemoveGrade.ButtonUpPicture = Nothing
		Me.ucBtnRemoveGrade.ButtonUpStatus = 0
		Me.ucBtnRemoveGrade.Caption = "Caption"
		Me.ucBtnRemoveGrade.CharSet = 0
		Me.ucBtnRemoveGrade.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnRemoveGrade.ForeColorUp = 15592941
		Me.ucBtnRemoveGrade.Location = New System.Drawing.Point(75, 48)
		Me.ucBtnRemoveGrade.MouseIconPicture = Nothing
		Me.ucBtnRemoveGrade.Name = "ucBtnRemoveGrade"
		Me.ucBtnRemoveGrade.Size = New System.Drawing.Size(67, 17)
		Me.ucBtnRemoveGrade.TabIndex = 70
		'
		'ucBtnAddGrade
		'
		Me.ucBtnAddGrade.ButtonDisabledPicture = Nothing
		Me.ucBtnAddGrade.ButtonDownPicture = Nothing
		Me.ucBtnAddGrade.ButtonState = False
		Me.ucBtnAddGrade.ButtonUpPicture = Nothing
		Me.ucBtnAddGrade.ButtonUpStatus = 0
		Me.ucBtnAddGrade.Caption = "Caption"
		Me.ucBtnAddGrade.CharSet = 0
		Me.ucBtnAddGrade.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnAddGrade.ForeColorUp = 15592941
		Me.ucBtnAddGrade.Location = New System.Drawing.Point(0, 48)
		Me.ucBtnAddGrade.MouseIconPicture = Nothing
		Me.ucBtnAddGrade.Name = "ucBtnAddGrade"
		Me.ucBtnAddGrade.Size = New System.Drawing.Size(67, 17)
		Me.ucBtnAddGrade.TabIndex = 71
		'
		'lblSelectGradeScale
		'
		Me.lblSelectGradeScale.BackColor = System.Drawing.Color.Transparent
		Me.lblSelectGradeScale.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSelectGradeScale.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelectGradeScale.ForeColor = System.Drawing.Color.White
		Me.lblSelectGradeScale.Location = New System.Drawing.Point(0, 0)
		Me.lblSelectGradeScale.Name = "lblSelectGradeScale"
		Me.lblSelectGradeScale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSelectGradeScale.Size = New System.Drawing.Size(217, 17)
		Me.lblSelectGradeScale.TabIndex = 120
		Me.lblSelectGradeScale.Text = "lblSelectGradeScale"
		'
		'picStudentTracks
		'
		Me.picStudentTracks.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picStudentTracks.Controls.Add(Me.txtStudentTracksFolder)
		Me.picStudentTracks.Controls.Add(Me.ucBtnDefaultFolderStudentTrack)
		Me.picStudentTracks.Controls.Add(Me.ucBtnSelectFolderStudentTrack)
		Me.picStudentTracks.Controls.Add(Me.ucBtnClearFolderStudentTrack)
		Me.picStudentTracks.Cursor = System.Windows.Forms.Cursors.Default
		Me.picStudentTracks.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picStudentTracks.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picStudentTracks.Location = New System.Drawing.Point(4, 32)
		Me.picStudentTracks.Name = "picStudentTracks"
		Me.picStudentTracks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picStudentTracks.Size = New System.Drawing.Size(217, 57)
		Me.picStudentTracks.TabIndex = 63
		Me.picStudentTracks.TabStop = True
		'
		'txtStudentTracksFolder
		'
		Me.txtStudentTracksFolder.AcceptsReturn = True
		Me.txtStudentTracksFolder.BackColor = System.Drawing.SystemColors.Window
		Me.txtStudentTracksFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtStudentTracksFolder.Cursor = System.Windows.Forms.Cursors.No
		Me.txtStudentTracksFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.txtStudentTracksFolder.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStudentTracksFolder.Location = New System.Drawing.Point(0, 0)
		Me.txtStudentTracksFolder.MaxLength = 0
		Me.txtStudentTracksFolder.Name = "txtStudentTracksFolder"
		Me.txtStudentTracksFolder.ReadOnly = True
		Me.txtStudentTracksFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStudentTracksFolder.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtStudentTracksFolder.Size = New System.Drawing.Size(217, 22)
		Me.txtStudentTracksFolder.TabIndex = 64
		Me.txtStudentTracksFolder.Text = "C:\temp"
		Me.txtStudentTracksFolder.WordWrap = False
		'
		'ucBtnDefaultFolderStudentTrack
		'
		Me.ucBtnDefaultFolderStudentTrack.ButtonDisabledPicture = Nothing
		Me.ucBtnDefaultFolderStudentTrack.ButtonDownPicture = Nothing
		Me.ucBtnDefaultFolderStudentTrack.ButtonState = False
		Me.ucBtnDefaultFolderStudentTrack.ButtonUpPicture = Nothing
		Me.ucBtnDefaultFolderStudentTrack.ButtonUpStatus = 0
		Me.ucBtnDefaultFolderStudentTrack.Caption = "Caption"
		Me.ucBtnDefaultFolderStudentTrack.CharSet = 0
		Me.ucBtnDefaultFolderStudentTrack.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnDefaultFolderStudentTrack.ForeColorUp = 15592941
		Me.ucBtnDefaultFolderStudentTrack.Location = New System.Drawing.Point(150, 32)
		Me.ucBtnDefaultFolderStudentTrack.MouseIconPicture = Nothing
		Me.ucBtnDefaultFolderStudentTrack.Name = "ucBtnDefaultFolderStudentTrack"
		Me.ucBtnDefaultFolderStudentTrack.Size = New System.Drawing.Size(67, 17)
		Me.ucBtnDefaultFolderStudentTrack.TabIndex = 65
		'
		'ucBtnSelectFolderStudentTrack
		'
		Me.ucBtnSelectFolderStudentTrack.ButtonDisabledPicture = Nothing
		Me.ucBtnSelectFolderStudentTrack.ButtonDownPicture = Nothing
		Me.ucBtnSelectFolderStudentTrack.ButtonState = False
		Me.ucBtnSelectFolderStudentTrack.ButtonUpPicture = Nothing
		Me.ucBtnSelectFolderStudentTrack.ButtonUpStatus = 0
		Me.ucBtnSelectFolderStudentTrack.Caption = "Caption"
		Me.ucBtnSelectFolderStudentTrack.CharSet = 0
		Me.ucBtnSelectFolderStudentTrack.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnSelectFolderStudentTrack.ForeColorUp = 15592941
		Me.ucBtnSelectFolderStudentTrack.Location = New System.Drawing.Point(0, 32)
		Me.ucBtnSelectFolderStudentTrack.MouseIconPicture = Nothing
		Me.ucBtnSelectFolderStudentTrack.Name = "ucBtnSelectFolderStudentTrack"
		Me.ucBtnSelectFolderStudentTrack.Size = New System.Drawing.Size(67, 17)
		Me.ucBtnSelectFolderStudentTrack.TabIndex = 66
		'
		'ucBtnClearFolderStudentTrack
		'
		Me.ucBtnClearFolderStudentTrack.ButtonDisabledPicture = Nothing
		Me.ucBtnClearFolderStudentTrack.ButtonDownPicture = Nothing
		Me.ucBtnClearFolderStudentTrack.ButtonState = False
		Me.ucBtnClearFolderStudentTrack.ButtonUpPicture = Nothing
		Me.ucBtnClearFolderStudentTrack.ButtonUpStatus = 0
		Me.ucBtnClearFolderStudentTrack.Caption = "Caption"
		Me.ucBtnClearFolderStudentTrack.CharSet = 0
		Me.ucBtnClearFolderStudentTrack.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnClearFolderStudentTrack.ForeColorUp = 15592941
		Me.ucBtnClearFolderStudentTrack.Location = New System.Drawing.Point(75, 32)
		Me.ucBtnClearFolderStudentTrack.MouseIconPicture = Nothing
		Me.ucBtnClearFolderStudentTrack.Name = "ucBtnClearFolderStudentTrack"
		Me.ucBtnClearFolderStudentTrack.Size = New System.Drawing.Size(67, 17)
		Me.ucBtnClearFolderStudentTrack.TabIndex = 161
		'
		'picQuiz
		'
		Me.picQuiz.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picQuiz.Controls.Add(Me.txtQuizFolder)
		Me.picQuiz.Controls.Add(Me.ucBtnClearFolderQuiz)
		Me.picQuiz.Controls.Add(Me.ucBtnSelectFolderQuiz)
		Me.picQuiz.Controls.Add(Me.lblQuizFilesFolder)
		Me.picQuiz.Cursor = System.Windows.Forms.Cursors.Default
		Me.picQuiz.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picQuiz.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picQuiz.Location = New System.Drawing.Point(4, 88)
		Me.picQuiz.Name = "picQuiz"
		Me.picQuiz.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picQuiz.Size = New System.Drawing.Size(217, 69)
		Me.picQuiz.TabIndex = 59
		Me.picQuiz.TabStop = True
		'
		'txtQuizFolder
		'
		Me.txtQuizFolder.AcceptsReturn = True
		Me.txtQuizFolder.BackColor = System.Drawing.SystemColors.Window
		Me.txtQuizFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtQuizFolder.Cursor = System.Windows.Forms.Cursors.No
		Me.txtQuizFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.txtQuizFolder.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtQuizFolder.Location = New System.Drawing.Point(0, 16)
		Me.txtQuizFolder.MaxLength = 0
		Me.txtQuizFolder.Name = "txtQuizFolder"
		Me.txtQuizFolder.ReadOnly = True
		Me.txtQuizFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtQuizFolder.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtQuizFolder.Size = New System.Drawing.Size(217, 22)
		Me.txtQuizFolder.TabIndex = 60
		Me.txtQuizFolder.Text = "C:\Korvan\Quiz"
		Me.txtQuizFolder.WordWrap = False
		'
		'ucBtnClearFolderQuiz
		'
		Me.ucBtnClearFolderQuiz.ButtonDisabledPicture = Nothing
		Me.ucBtnClearFolderQuiz.ButtonDownPicture = Nothing
		Me.ucBtnClearFolderQuiz.ButtonState = False
		Me.ucBtnClearFolderQuiz.ButtonUpPicture = Nothing
		Me.ucBtnClearFolderQuiz.ButtonUpStatus = 0
		Me.ucBtnClearFolderQuiz.Caption = "Caption"
		Me.ucBtnClearFolderQuiz.CharSet = 0
		Me.ucBtnClearFolderQuiz.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnClearFolderQuiz.ForeColorUp = 15592941
		Me.ucBtnClearFolderQuiz.Location = New System.Drawing.Point(112, 48)
		Me.ucBtnClearFolderQuiz.MouseIconPicture = Nothing
		Me.ucBtnClearFolderQuiz.Name = "ucBtnClearFolderQuiz"
		Me.ucBtnClearFolderQuiz.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnClearFolderQuiz.TabIndex = 61
		'
		'ucBtnSelectFolderQuiz
		'
		Me.ucBtnSelectFolderQuiz.ButtonDisabledPicture = Nothing
		Me.ucBtnSelectFolderQuiz.ButtonDownPicture = Nothing
		Me.ucBtnSelectFolderQuiz.ButtonState = False
		Me.ucBtnSelectFolderQuiz.ButtonUpPicture = Nothing
		Me.ucBtnSelectFolderQuiz.ButtonUpStatus = 0
		Me.ucBtnSelectFolderQuiz.Caption = "Caption"
		Me.ucBtnSelectFolderQuiz.CharSet = 0
		Me.ucBtnSelectFolderQuiz.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnSelectFolderQuiz.ForeColorUp = 15592941
		Me.ucBtnSelectFolderQuiz.Location = New System.Drawing.Point(0, 48)
		Me.ucBtnSelectFolderQuiz.MouseIconPicture = Nothing
		Me.ucBtnSelectFolderQuiz.Name = "ucBtnSelectFolderQuiz"
		Me.ucBtnSelectFolderQuiz.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnSelectFolderQuiz.TabIndex = 62
		'
		'lblQuizFilesFolder
		'
		Me.lblQuizFilesFolder.BackColor = System.Drawing.Color.Transparent
		Me.lblQuizFilesFolder.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblQuizFilesFolder.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblQuizFilesFolder.ForeColor = System.Drawing.Color.White
		Me.lblQuizFilesFolder.Location = New System.Drawing.Point(0, 0)
		Me.lblQuizFilesFolder.Name = "lblQuizFilesFolder"
		Me.lblQuizFilesFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblQuizFilesFolder.Size = New System.Drawing.Size(217, 17)
		Me.lblQuizFilesFolder.TabIndex = 125
		Me.lblQuizFilesFolder.Text = "lblQuizFilesFolder"
		'
		'picDefaultSession
		'
		Me.picDefaultSession.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picDefaultSession.Controls.Add(Me.optDSDisabled)
		Me.picDefaultSession.Controls.Add(Me.optDSEnabled)
		Me.picDefaultSession.Controls.Add(Me.ucBtnSaveCurrent)
		Me.picDefaultSession.Controls.Add(Me.lblDefaultSession)
		Me.picDefaultSession.Cursor = System.Windows.Forms.Cursors.Default
		Me.picDefaultSession.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picDefaultSession.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picDefaultSession.Location = New System.Drawing.Point(236, 116)
		Me.picDefaultSession.Name = "picDefaultSession"
		Me.picDefaultSession.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picDefaultSession.Size = New System.Drawing.Size(217, 69)
		Me.picDefaultSession.TabIndex = 55
		Me.picDefaultSession.TabStop = True
		'
		'optDSDisabled
		'
		Me.optDSDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optDSDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDSDisabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optDSDisabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optDSDisabled.Location = New System.Drawing.Point(0, 16)
		Me.optDSDisabled.Name = "optDSDisabled"
		Me.optDSDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDSDisabled.Size = New System.Drawing.Size(217, 17)
		Me.optDSDisabled.TabIndex = 57
		Me.optDSDisabled.TabStop = True
		Me.optDSDisabled.Text = "optDSDisabled"
		Me.optDSDisabled.UseVisualStyleBackColor = False
		'
		'optDSEnabled
		'
		Me.optDSEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optDSEnabled.Checked = True
		Me.optDSEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDSEnabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optDSEnabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optDSEnabled.Location = New System.Drawing.Point(0, 32)
		Me.optDSEnabled.Name = "optDSEnabled"
		Me.optDSEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDSEnabled.Size = New System.Drawing.Size(217, 17)
		Me.optDSEnabled.TabIndex = 56
		Me.optDSEnabled.TabStop = True
		Me.optDSEnabled.Text = "optDSEnabled"
		Me.optDSEnabled.UseVisualStyleBackColor = False
		'
		'ucBtnSaveCurrent
		'
		Me.ucBtnSaveCurrent.ButtonDisabledPicture = Nothing
		Me.ucBtnSaveCurrent.ButtonDownPicture = Nothing
		Me.ucBtnSaveCurrent.ButtonState = False
		Me.ucBtnSaveCurrent.ButtonUpPicture = Nothing
		Me.ucBtnSaveCurrent.ButtonUpStatus = 0
		Me.ucBtnSaveCurrent.Caption = "Caption"
		Me.ucBtnSaveCurrent.CharSet = 0
		Me.ucBtnSaveCurrent.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnSaveCurrent.ForeColorUp = 15592941
		Me.ucBtnSaveCurrent.Location = New System.Drawing.Point(0, 48)
		Me.ucBtnSaveCurrent.MouseIconPicture = Nothing
		Me.ucBtnSaveCurrent.Name = "ucBtnSaveCurrent"
		Me.ucBtnSaveCurrent.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnSaveCurrent.TabIndex = 58
		'
		'lblDefaultSession
		'
		Me.lblDefaultSession.BackColor = System.Drawing.Color.Transparent
		Me.lblDefaultSession.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDefaultSession.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDefaultSession.ForeColor = System.Drawing.Color.White
		Me.lblDefaultSession.Location = New System.Drawing.Point(0, 0)
		Me.lblDefaultSession.Name = "lblDefaultSession"
		Me.lblDefaultSession.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDefaultSession.Size = New System.Drawing.Size(217, 14)
		Me.lblDefaultSession.TabIndex = 118
		Me.lblDefaultSession.Text = "lblDefaultSession"
		'
		'picBackgroundCollection
		'
		Me.picBackgroundCollection.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picBackgroundCollection.Controls.Add(Me.optBCDisabled)
		Me.picBackgroundCollection.Controls.Add(Me.optBCEnabled)
		Me.picBackgroundCollection.Controls.Add(Me.lblBackgroundCollection)
		Me.picBackgroundCollection.Cursor = System.Windows.Forms.Cursors.Default
		Me.picBackgroundCollection.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picBackgroundCollection.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picBackgroundCollection.Location = New System.Drawing.Point(236, 256)
		Me.picBackgroundCollection.Name = "picBackgroundCollection"
		Me.picBackgroundCollection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picBackgroundCollection.Size = New System.Drawing.Size(217, 49)
		Me.picBackgroundCollection.TabIndex = 52
		Me.picBackgroundCollection.TabStop = True
		'
		'optBCDisabled
		'
		Me.optBCDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optBCDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBCDisabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBCDisabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optBCDisabled.Location = New System.Drawing.Point(0, 32)
		Me.optBCDisabled.Name = "optBCDisabled"
		Me.optBCDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBCDisabled.Size = New System.Drawing.Size(217, 17)
		Me.optBCDisabled.TabIndex = 54
		Me.optBCDisabled.TabStop = True
		Me.optBCDisabled.Text = "optBCDisabled"
		Me.optBCDisabled.UseVisualStyleBackColor = False
		'
		'optBCEnabled
		'
		Me.optBCEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optBCEnabled.Checked = True
		Me.optBCEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBCEnabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optBCEnabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optBCEnabled.Location = New System.Drawing.Point(0, 16)
		Me.optBCEnabled.Name = "optBCEnabled"
		Me.optBCEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBCEnabled.Size = New System.Drawing.Size(217, 17)
		Me.optBCEnabled.TabIndex = 53
		Me.optBCEnabled.TabStop = True
		Me.optBCEnabled.Text = "optBCEnabled"
		Me.optBCEnabled.UseVisualStyleBackColor = False
		'
		'lblBackgroundCollection
		'
		Me.lblBackgroundCollection.BackColor = System.Drawing.Color.Transparent
		Me.lblBackgroundCollection.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBackgroundCollection.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBackgroundCollection.ForeColor = System.Drawing.Color.White
		Me.lblBackgroundCollection.Location = New System.Drawing.Point(0, 0)
		Me.lblBackgroundCollection.Name = "lblBackgroundCollection"
		Me.lblBackgroundCollection.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBackgroundCollection.Size = New System.Drawing.Size(217, 14)
		Me.lblBackgroundCollection.TabIndex = 123
		Me.lblBackgroundCollection.Text = "lblBackgroundCollection"
		'
		'picStudentLogin
		'
		Me.picStudentLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picStudentLogin.Controls.Add(Me.optLoginOff)
		Me.picStudentLogin.Controls.Add(Me.optLoginOn)
		Me.picStudentLogin.Cursor = System.Windows.Forms.Cursors.Default
		Me.picStudentLogin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picStudentLogin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picStudentLogin.Location = New System.Drawing.Point(108, 520)
		Me.picStudentLogin.Name = "picStudentLogin"
		Me.picStudentLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picStudentLogin.Size = New System.Drawing.Size(217, 41)
		Me.picStudentLogin.TabIndex = 49
		Me.picStudentLogin.TabStop = True
		Me.picStudentLogin.Visible = False
		'
		'optLoginOff
		'
		Me.optLoginOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optLoginOff.Cursor = System.Windows.Forms.Cursors.Default
		Me.optLoginOff.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optLoginOff.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optLoginOff.Location = New System.Drawing.Point(0, 16)
		Me.optLoginOff.Name = "optLoginOff"
		Me.optLoginOff.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optLoginOff.Size = New System.Drawing.Size(217, 17)
		Me.optLoginOff.TabIndex = 51
		Me.optLoginOff.TabStop = True
		Me.optLoginOff.Text = "optLoginOff"
		Me.optLoginOff.UseVisualStyleBackColor = False
		'
		'optLoginOn
		'
		Me.optLoginOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optLoginOn.Checked = True
		Me.optLoginOn.Cursor = System.Windows.Forms.Cursors.Default
		Me.optLoginOn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optLoginOn.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optLoginOn.Location = New System.Drawing.Point(0, 0)
		Me.optLoginOn.Name = "optLoginOn"
		Me.optLoginOn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optLoginOn.Size = New System.Drawing.Size(217, 17)
		Me.optLoginOn.TabIndex = 50
		Me.optLoginOn.TabStop = True
		Me.optLoginOn.Text = "optLoginOn"
		Me.optLoginOn.UseVisualStyleBackColor = False
		'
		'picStudentOrder
		'
		Me.picStudentOrder.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picStudentOrder.Controls.Add(Me.optNum)
		Me.picStudentOrder.Controls.Add(Me.optAlfa)
		Me.picStudentOrder.Controls.Add(Me.lblStudentOrder)
		Me.picStudentOrder.Cursor = System.Windows.Forms.Cursors.Default
		Me.picStudentOrder.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picStudentOrder.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picStudentOrder.Location = New System.Drawing.Point(236, 15)
		Me.picStudentOrder.Name = "picStudentOrder"
		Me.picStudentOrder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picStudentOrder.Size = New System.Drawing.Size(217, 49)
		Me.picStudentOrder.TabIndex = 46
		Me.picStudentOrder.TabStop = True
		'
		'optNum
		'
		Me.optNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optNum.Cursor = System.Windows.Forms.Cursors.Default
		Me.optNum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optNum.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optNum.Location = New System.Drawing.Point(0, 32)
		Me.optNum.Name = "optNum"
		Me.optNum.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optNum.Size = New System.Drawing.Size(217, 17)
		Me.optNum.TabIndex = 48
		Me.optNum.TabStop = True
		Me.optNum.Text = "optNum"
		Me.optNum.UseVisualStyleBackColor = False
		'
		'optAlfa
		'
		Me.optAlfa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optAlfa.Checked = True
		Me.optAlfa.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAlfa.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optAlfa.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optAlfa.Location = New System.Drawing.Point(0, 16)
		Me.optAlfa.Name = "optAlfa"
		Me.optAlfa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAlfa.Size = New System.Drawing.Size(217, 17)
		Me.optAlfa.TabIndex = 47
		Me.optAlfa.TabStop = True
		Me.optAlfa.Text = "optAlfa"
		Me.optAlfa.UseVisualStyleBackColor = False
		'
		'lblStudentOrder
		'
		Me.lblStudentOrder.BackColor = System.Drawing.Color.Transparent
		Me.lblStudentOrder.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStudentOrder.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStudentOrder.ForeColor = System.Drawing.Color.White
		Me.lblStudentOrder.Location = New System.Drawing.Point(0, 0)
		Me.lblStudentOrder.Name = "lblStudentOrder"
		Me.lblStudentOrder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStudentOrder.Size = New System.Drawing.Size(217, 18)
		Me.lblStudentOrder.TabIndex = 121
		Me.lblStudentOrder.Text = "lblStudentOrder"
		'
		'List1
		'
		Me.List1.BackColor = System.Drawing.SystemColors.Window
		Me.List1.Cursor = System.Windows.Forms.Cursors.Default
		Me.List1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.List1.ItemHeight = 14
		Me.List1.Location = New System.Drawing.Point(152, -4)
		Me.List1.Name = "List1"
		Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.List1.Size = New System.Drawing.Size(120, 18)
		Me.List1.Sorted = True
		Me.List1.TabIndex = 45
		Me.List1.Visible = False
		'
		'lblSelectFolderStudentTracks
		'
		Me.lblSelectFolderStudentTracks.BackColor = System.Drawing.Color.Transparent
		Me.lblSelectFolderStudentTracks.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSelectFolderStudentTracks.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelectFolderStudentTracks.ForeColor = System.Drawing.Color.White
		Me.lblSelectFolderStudentTracks.Location = New System.Drawing.Point(4, 12)
		Me.lblSelectFolderStudentTracks.Name = "lblSelectFolderStudentTracks"
		Me.lblSelectFolderStudentTracks.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSelectFolderStudentTracks.Size = New System.Drawing.Size(216, 17)
		Me.lblSelectFolderStudentTracks.TabIndex = 84
		Me.lblSelectFolderStudentTracks.Text = "lblSelectFolderStudentTracks"
		'
		'lblStudentLogin
		'
		Me.lblStudentLogin.AutoSize = True
		Me.lblStudentLogin.BackColor = System.Drawing.Color.Transparent
		Me.lblStudentLogin.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStudentLogin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStudentLogin.ForeColor = System.Drawing.Color.White
		Me.lblStudentLogin.Location = New System.Drawing.Point(112, 508)
		Me.lblStudentLogin.Name = "lblStudentLogin"
		Me.lblStudentLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStudentLogin.Size = New System.Drawing.Size(94, 14)
		Me.lblStudentLogin.TabIndex = 83
		Me.lblStudentLogin.Text = "lblStudentLogin"
		Me.lblStudentLogin.Visible = False
		'
		'_frmSheet_1
		'
		Me._frmSheet_1.BackColor = System.Drawing.SystemColors.ScrollBar
		Me._frmSheet_1.Controls.Add(Me._chkActivity_19)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_19)
		Me._frmSheet_1.Controls.Add(Me.picDetailedFilenames)
		Me._frmSheet_1.Controls.Add(Me.picFreeTimeAsk)
		Me._frmSheet_1.Controls.Add(Me.picSaveToOnefile)
		Me._frmSheet_1.Controls.Add(Me.picDelegateSave)
		Me._frmSheet_1.Controls.Add(Me.picFixedFileLength)
		Me._frmSheet_1.Controls.Add(Me.picModelGroup)
		Me._frmSheet_1.Controls.Add(Me.Picture3)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_0)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_0)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_1)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_1)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_2)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_2)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_3)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_3)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_4)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_4)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_5)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_5)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_6)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_6)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_7)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_7)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_8)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_8)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_9)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_9)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_10)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_10)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_11)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_11)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_12)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_12)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_13)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_13)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_14)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_14)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_15)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_15)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_16)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_16)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_17)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_17)
		Me._frmSheet_1.Controls.Add(Me._txtActivity_18)
		Me._frmSheet_1.Controls.Add(Me._chkActivity_18)
		Me._frmSheet_1.Controls.Add(Me.ucBtnDefault)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_0)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_1)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_2)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_3)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_4)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_5)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_6)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_7)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_8)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_9)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_10)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_11)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_12)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_13)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_14)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_15)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_16)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_17)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_18)
		Me._frmSheet_1.Controls.Add(Me._ucBtnAdv_19)
		Me._frmSheet_1.Controls.Add(Me.lblFreeTimeAsk)
		Me._frmSheet_1.Controls.Add(Me.lblModelGroup)
		Me._frmSheet_1.Controls.Add(Me.Label1)
		Me._frmSheet_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frmSheet_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.frmSheet.SetIndex(Me._frmSheet_1, CType(1, Short))
		Me._frmSheet_1.Location = New System.Drawing.Point(612, 28)
		Me._frmSheet_1.Name = "_frmSheet_1"
		Me._frmSheet_1.Padding = New System.Windows.Forms.Padding(0)
		Me._frmSheet_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frmSheet_1.Size = New System.Drawing.Size(461, 461)
		Me._frmSheet_1.TabIndex = 0
		Me._frmSheet_1.TabStop = False
		Me._frmSheet_1.Visible = False
		'
		'_chkActivity_19
		'
		Me._chkActivity_19.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_19.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_19, CType(19, Short))
		Me._chkActivity_19.Location = New System.Drawing.Point(236, 68)
		Me._chkActivity_19.Name = "_chkActivity_19"
		Me._chkActivity_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_19.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_19.TabIndex = 159
		Me._chkActivity_19.UseVisualStyleBackColor = False
		'
		'_txtActivity_19
		'
		Me._txtActivity_19.AcceptsReturn = True
		Me._txtActivity_19.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_19.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_19.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_19, CType(19, Short))
		Me._txtActivity_19.Location = New System.Drawing.Point(254, 64)
		Me._txtActivity_19.MaxLength = 0
		Me._txtActivity_19.Name = "_txtActivity_19"
		Me._txtActivity_19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_19.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_19.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_19.TabIndex = 158
		Me._txtActivity_19.WordWrap = False
		'
		'picDetailedFilenames
		'
		Me.picDetailedFilenames.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picDetailedFilenames.Controls.Add(Me.optDetailedFilenamesDisabled)
		Me.picDetailedFilenames.Controls.Add(Me.optDetailedFilenamesEnabled)
		Me.picDetailedFilenames.Controls.Add(Me.lblDetailedFilenames)
		Me.picDetailedFilenames.Cursor = System.Windows.Forms.Cursors.Default
		Me.picDetailedFilenames.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picDetailedFilenames.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picDetailedFilenames.Location = New System.Drawing.Point(240, 372)
		Me.picDetailedFilenames.Name = "picDetailedFilenames"
		Me.picDetailedFilenames.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picDetailedFilenames.Size = New System.Drawing.Size(213, 53)
		Me.picDetailedFilenames.TabIndex = 114
		Me.picDetailedFilenames.TabStop = True
		'
		'optDetailedFilenamesDisabled
		'
		Me.optDetailedFilenamesDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optDetailedFilenamesDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDetailedFilenamesDisabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optDetailedFilenamesDisabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optDetailedFilenamesDisabled.Location = New System.Drawing.Point(0, 16)
		Me.optDetailedFilenamesDisabled.Name = "optDetailedFilenamesDisabled"
		Me.optDetailedFilenamesDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDetailedFilenamesDisabled.Size = New System.Drawing.Size(213, 17)
		Me.optDetailedFilenamesDisabled.TabIndex = 116
		Me.optDetailedFilenamesDisabled.TabStop = True
		Me.optDetailedFilenamesDisabled.Text = "optDetailedFilenamesDisabled"
		Me.optDetailedFilenamesDisabled.UseVisualStyleBackColor = False
		'
		'optDetailedFilenamesEnabled
		'
		Me.optDetailedFilenamesEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optDetailedFilenamesEnabled.Checked = True
		Me.optDetailedFilenamesEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDetailedFilenamesEnabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optDetailedFilenamesEnabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optDetailedFilenamesEnabled.Location = New System.Drawing.Point(0, 36)
		Me.optDetailedFilenamesEnabled.Name = "optDetailedFilenamesEnabled"
		Me.optDetailedFilenamesEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDetailedFilenamesEnabled.Size = New System.Drawing.Size(213, 17)
		Me.optDetailedFilenamesEnabled.TabIndex = 115
		Me.optDetailedFilenamesEnabled.TabStop = True
		Me.optDetailedFilenamesEnabled.Text = "optDetailedFilenamesEnabled"
		Me.optDetailedFilenamesEnabled.UseVisualStyleBackColor = False
		'
		'lblDetailedFilenames
		'
		Me.lblDetailedFilenames.BackColor = System.Drawing.Color.Transparent
		Me.lblDetailedFilenames.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDetailedFilenames.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDetailedFilenames.ForeColor = System.Drawing.Color.White
		Me.lblDetailedFilenames.Location = New System.Drawing.Point(4, 0)
		Me.lblDetailedFilenames.Name = "lblDetailedFilenames"
		Me.lblDetailedFilenames.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDetailedFilenames.Size = New System.Drawing.Size(209, 14)
		Me.lblDetailedFilenames.TabIndex = 117
		Me.lblDetailedFilenames.Text = "lblDetailedFilenames"
		'
		'picFreeTimeAsk
		'
		Me.picFreeTimeAsk.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picFreeTimeAsk.Controls.Add(Me.optFreeTimeAskEnabled)
		Me.picFreeTimeAsk.Controls.Add(Me.optFreeTimeAskDisabled)
		Me.picFreeTimeAsk.Cursor = System.Windows.Forms.Cursors.Default
		Me.picFreeTimeAsk.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picFreeTimeAsk.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picFreeTimeAsk.Location = New System.Drawing.Point(240, 280)
		Me.picFreeTimeAsk.Name = "picFreeTimeAsk"
		Me.picFreeTimeAsk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picFreeTimeAsk.Size = New System.Drawing.Size(213, 41)
		Me.picFreeTimeAsk.TabIndex = 105
		Me.picFreeTimeAsk.TabStop = True
		'
		'optFreeTimeAskEnabled
		'
		Me.optFreeTimeAskEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optFreeTimeAskEnabled.Checked = True
		Me.optFreeTimeAskEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optFreeTimeAskEnabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optFreeTimeAskEnabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optFreeTimeAskEnabled.Location = New System.Drawing.Point(0, 0)
		Me.optFreeTimeAskEnabled.Name = "optFreeTimeAskEnabled"
		Me.optFreeTimeAskEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optFreeTimeAskEnabled.Size = New System.Drawing.Size(213, 17)
		Me.optFreeTimeAskEnabled.TabIndex = 107
		Me.optFreeTimeAskEnabled.TabStop = True
		Me.optFreeTimeAskEnabled.Text = "optFreeTimeAskEnabled"
		Me.optFreeTimeAskEnabled.UseVisualStyleBackColor = False
		'
		'optFreeTimeAskDisabled
		'
		Me.optFreeTimeAskDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optFreeTimeAskDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optFreeTimeAskDisabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optFreeTimeAskDisabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optFreeTimeAskDisabled.Location = New System.Drawing.Point(0, 16)
		Me.optFreeTimeAskDisabled.Name = "optFreeTimeAskDisabled"
		Me.optFreeTimeAskDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optFreeTimeAskDisabled.Size = New System.Drawing.Size(213, 17)
		Me.optFreeTimeAskDisabled.TabIndex = 106
		Me.optFreeTimeAskDisabled.TabStop = True
		Me.optFreeTimeAskDisabled.Text = "optFreeTimeAskDisabled"
		Me.optFreeTimeAskDisabled.UseVisualStyleBackColor = False
		'
		'picSaveToOnefile
		'
		Me.picSaveToOnefile.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picSaveToOnefile.Controls.Add(Me.optSaveToOneFileEnabled)
		Me.picSaveToOnefile.Controls.Add(Me.optSaveToOneFileDisabled)
		Me.picSaveToOnefile.Controls.Add(Me.lblSaveToOneFile)
		Me.picSaveToOnefile.Cursor = System.Windows.Forms.Cursors.Default
		Me.picSaveToOnefile.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picSaveToOnefile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picSaveToOnefile.Location = New System.Drawing.Point(240, 164)
		Me.picSaveToOnefile.Name = "picSaveToOnefile"
		Me.picSaveToOnefile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picSaveToOnefile.Size = New System.Drawing.Size(213, 61)
		Me.picSaveToOnefile.TabIndex = 101
		Me.picSaveToOnefile.TabStop = True
		'
		'optSaveToOneFileEnabled
		'
		Me.optSaveToOneFileEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optSaveToOneFileEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSaveToOneFileEnabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSaveToOneFileEnabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optSaveToOneFileEnabled.Location = New System.Drawing.Point(0, 36)
		Me.optSaveToOneFileEnabled.Name = "optSaveToOneFileEnabled"
		Me.optSaveToOneFileEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSaveToOneFileEnabled.Size = New System.Drawing.Size(213, 17)
		Me.optSaveToOneFileEnabled.TabIndex = 103
		Me.optSaveToOneFileEnabled.TabStop = True
		Me.optSaveToOneFileEnabled.Text = "optSaveToOneFileEnabled"
		Me.optSaveToOneFileEnabled.UseVisualStyleBackColor = False
		'
		'optSaveToOneFileDisabled
		'
		Me.optSaveToOneFileDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optSaveToOneFileDisabled.Checked = True
		Me.optSaveToOneFileDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSaveToOneFileDisabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSaveToOneFileDisabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optSaveToOneFileDisabled.Location = New System.Drawing.Point(0, 16)
		Me.optSaveToOneFileDisabled.Name = "optSaveToOneFileDisabled"
		Me.optSaveToOneFileDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSaveToOneFileDisabled.Size = New System.Drawing.Size(213, 17)
		Me.optSaveToOneFileDisabled.TabIndex = 102
		Me.optSaveToOneFileDisabled.TabStop = True
		Me.optSaveToOneFileDisabled.Text = "optSaveToOneFileDisabled"
		Me.optSaveToOneFileDisabled.UseVisualStyleBackColor = False
		'
		'lblSaveToOneFile
		'
		Me.lblSaveToOneFile.BackColor = System.Drawing.Color.Transparent
		Me.lblSaveToOneFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSaveToOneFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSaveToOneFile.ForeColor = System.Drawing.Color.White
		Me.lblSaveToOneFile.Location = New System.Drawing.Point(0, 0)
		Me.lblSaveToOneFile.Name = "lblSaveToOneFile"
		Me.lblSaveToOneFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSaveToOneFile.Size = New System.Drawing.Size(213, 14)
		Me.lblSaveToOneFile.TabIndex = 104
		Me.lblSaveToOneFile.Text = "lblSaveToOneFile"
		'
		'picDelegateSave
		'
		Me.picDelegateSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picDelegateSave.Controls.Add(Me.optDelegateSaveOneFileEnabled)
		Me.picDelegateSave.Controls.Add(Me.optDelegateSaveOneFileDisabled)
		Me.picDelegateSave.Controls.Add(Me.lblDelegateSave)
		Me.picDelegateSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.picDelegateSave.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picDelegateSave.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picDelegateSave.Location = New System.Drawing.Point(240, 96)
		Me.picDelegateSave.Name = "picDelegateSave"
		Me.picDelegateSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picDelegateSave.Size = New System.Drawing.Size(213, 61)
		Me.picDelegateSave.TabIndex = 97
		Me.picDelegateSave.TabStop = True
		'
		'optDelegateSaveOneFileEnabled
		'
		Me.optDelegateSaveOneFileEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optDelegateSaveOneFileEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDelegateSaveOneFileEnabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optDelegateSaveOneFileEnabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optDelegateSaveOneFileEnabled.Location = New System.Drawing.Point(0, 36)
		Me.optDelegateSaveOneFileEnabled.Name = "optDelegateSaveOneFileEnabled"
		Me.optDelegateSaveOneFileEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDelegateSaveOneFileEnabled.Size = New System.Drawing.Size(213, 17)
		Me.optDelegateSaveOneFileEnabled.TabIndex = 99
		Me.optDelegateSaveOneFileEnabled.TabStop = True
		Me.optDelegateSaveOneFileEnabled.Text = "optDelegateSaveOneFileEnabled"
		Me.optDelegateSaveOneFileEnabled.UseVisualStyleBackColor = False
		'
		'optDelegateSaveOneFileDisabled
		'
		Me.optDelegateSaveOneFileDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optDelegateSaveOneFileDisabled.Checked = True
		Me.optDelegateSaveOneFileDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDelegateSaveOneFileDisabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optDelegateSaveOneFileDisabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optDelegateSaveOneFileDisabled.Location = New System.Drawing.Point(0, 16)
		Me.optDelegateSaveOneFileDisabled.Name = "optDelegateSaveOneFileDisabled"
		Me.optDelegateSaveOneFileDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDelegateSaveOneFileDisabled.Size = New System.Drawing.Size(213, 17)
		Me.optDelegateSaveOneFileDisabled.TabIndex = 98
		Me.optDelegateSaveOneFileDisabled.TabStop = True
		Me.optDelegateSaveOneFileDisabled.Text = "optDelegateSaveOneFileDisabled"
		Me.optDelegateSaveOneFileDisabled.UseVisualStyleBackColor = False
		'
		'lblDelegateSave
		'
		Me.lblDelegateSave.BackColor = System.Drawing.Color.Transparent
		Me.lblDelegateSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDelegateSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDelegateSave.ForeColor = System.Drawing.Color.White
		Me.lblDelegateSave.Location = New System.Drawing.Point(0, 0)
		Me.lblDelegateSave.Name = "lblDelegateSave"
		Me.lblDelegateSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDelegateSave.Size = New System.Drawing.Size(213, 14)
		Me.lblDelegateSave.TabIndex = 100
		Me.lblDelegateSave.Text = "lblDelegateSave"
		'
		'picFixedFileLength
		'
		Me.picFixedFileLength.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picFixedFileLength.Controls.Add(Me.txtFixedFileLength)
		Me.picFixedFileLength.Controls.Add(Me.lblFixedFileLength)
		Me.picFixedFileLength.Cursor = System.Windows.Forms.Cursors.Default
		Me.picFixedFileLength.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picFixedFileLength.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picFixedFileLength.Location = New System.Drawing.Point(236, 224)
		Me.picFixedFileLength.Name = "picFixedFileLength"
		Me.picFixedFileLength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picFixedFileLength.Size = New System.Drawing.Size(217, 41)
		Me.picFixedFileLength.TabIndex = 94
		Me.picFixedFileLength.TabStop = True
		'
		'txtFixedFileLength
		'
		Me.txtFixedFileLength.AcceptsReturn = True
		Me.txtFixedFileLength.BackColor = System.Drawing.SystemColors.Window
		Me.txtFixedFileLength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtFixedFileLength.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFixedFileLength.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFixedFileLength.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFixedFileLength.Location = New System.Drawing.Point(4, 16)
		Me.txtFixedFileLength.MaxLength = 0
		Me.txtFixedFileLength.Name = "txtFixedFileLength"
		Me.txtFixedFileLength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFixedFileLength.Size = New System.Drawing.Size(81, 20)
		Me.txtFixedFileLength.TabIndex = 95
		'
		'lblFixedFileLength
		'
		Me.lblFixedFileLength.BackColor = System.Drawing.Color.Transparent
		Me.lblFixedFileLength.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFixedFileLength.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFixedFileLength.ForeColor = System.Drawing.Color.White
		Me.lblFixedFileLength.Location = New System.Drawing.Point(4, 0)
		Me.lblFixedFileLength.Name = "lblFixedFileLength"
		Me.lblFixedFileLength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFixedFileLength.Size = New System.Drawing.Size(213, 14)
		Me.lblFixedFileLength.TabIndex = 96
		Me.lblFixedFileLength.Text = "lblFixedFileLength"
		'
		'picModelGroup
		'
		Me.picModelGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picModelGroup.Controls.Add(Me.optModelGroupGroup)
		Me.picModelGroup.Controls.Add(Me.optModelGroupStudent)
		Me.picModelGroup.Cursor = System.Windows.Forms.Cursors.Default
		Me.picModelGroup.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picModelGroup.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picModelGroup.Location = New System.Drawing.Point(240, 336)
		Me.picModelGroup.Name = "picModelGroup"
		Me.picModelGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picModelGroup.Size = New System.Drawing.Size(213, 41)
		Me.picModelGroup.TabIndex = 90
		Me.picModelGroup.TabStop = True
		'
		'optModelGroupGroup
		'
		Me.optModelGroupGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optModelGroupGroup.Cursor = System.Windows.Forms.Cursors.Default
		Me.optModelGroupGroup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optModelGroupGroup.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optModelGroupGroup.Location = New System.Drawing.Point(0, 16)
		Me.optModelGroupGroup.Name = "optModelGroupGroup"
		Me.optModelGroupGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optModelGroupGroup.Size = New System.Drawing.Size(213, 17)
		Me.optModelGroupGroup.TabIndex = 92
		Me.optModelGroupGroup.TabStop = True
		Me.optModelGroupGroup.Text = "optModelGroupGroup"
		Me.optModelGroupGroup.UseVisualStyleBackColor = False
		'
		'optModelGroupStudent
		'
		Me.optModelGroupStudent.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optModelGroupStudent.Checked = True
		Me.optModelGroupStudent.Cursor = System.Windows.Forms.Cursors.Default
		Me.optModelGroupStudent.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optModelGroupStudent.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optModelGroupStudent.Location = New System.Drawing.Point(0, 0)
		Me.optModelGroupStudent.Name = "optModelGroupStudent"
		Me.optModelGroupStudent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optModelGroupStudent.Size = New System.Drawing.Size(213, 17)
		Me.optModelGroupStudent.TabIndex = 91
		Me.optModelGroupStudent.TabStop = True
		Me.optModelGroupStudent.Text = "optModelGroupStudent"
		Me.optModelGroupStudent.UseVisualStyleBackColor = False
		'
		'Picture3
		'
		Me.Picture3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Picture3.Controls.Add(Me.Option3)
		Me.Picture3.Controls.Add(Me.Option4)
		Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture3.Location = New System.Drawing.Point(108, 520)
		Me.Picture3.Name = "Picture3"
		Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture3.Size = New System.Drawing.Size(217, 41)
		Me.Picture3.TabIndex = 39
		Me.Picture3.TabStop = True
		Me.Picture3.Visible = False
		'
		'Option3
		'
		Me.Option3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Option3.Checked = True
		Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Option3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Option3.Location = New System.Drawing.Point(0, 0)
		Me.Option3.Name = "Option3"
		Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option3.Size = New System.Drawing.Size(217, 17)
		Me.Option3.TabIndex = 41
		Me.Option3.TabStop = True
		Me.Option3.Text = "optLoginOn"
		Me.Option3.UseVisualStyleBackColor = False
		'
		'Option4
		'
		Me.Option4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Option4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Option4.Location = New System.Drawing.Point(0, 16)
		Me.Option4.Name = "Option4"
		Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option4.Size = New System.Drawing.Size(217, 17)
		Me.Option4.TabIndex = 40
		Me.Option4.TabStop = True
		Me.Option4.Text = "optLoginOff"
		Me.Option4.UseVisualStyleBackColor = False
		'
		'_chkActivity_0
		'
		Me._chkActivity_0.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_0, CType(0, Short))
		Me._chkActivity_0.Location = New System.Drawing.Point(8, 36)
		Me._chkActivity_0.Name = "_chkActivity_0"
		Me._chkActivity_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_0.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_0.TabIndex = 38
		Me._chkActivity_0.UseVisualStyleBackColor = False
		'
		'_txtActivity_0
		'
		Me._txtActivity_0.AcceptsReturn = True
		Me._txtActivity_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_0, CType(0, Short))
		Me._txtActivity_0.Location = New System.Drawing.Point(25, 32)
		Me._txtActivity_0.MaxLength = 0
		Me._txtActivity_0.Name = "_txtActivity_0"
		Me._txtActivity_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_0.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_0.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_0.TabIndex = 37
		Me._txtActivity_0.WordWrap = False
		'
		'_chkActivity_1
		'
		Me._chkActivity_1.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_1, CType(1, Short))
		Me._chkActivity_1.Location = New System.Drawing.Point(8, 60)
		Me._chkActivity_1.Name = "_chkActivity_1"
		Me._chkActivity_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_1.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_1.TabIndex = 36
		Me._chkActivity_1.UseVisualStyleBackColor = False
		'
		'_txtActivity_1
		'
		Me._txtActivity_1.AcceptsReturn = True
		Me._txtActivity_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_1, CType(1, Short))
		Me._txtActivity_1.Location = New System.Drawing.Point(25, 56)
		Me._txtActivity_1.MaxLength = 0
		Me._txtActivity_1.Name = "_txtActivity_1"
		Me._txtActivity_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_1.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_1.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_1.TabIndex = 35
		Me._txtActivity_1.WordWrap = False
		'
		'_chkActivity_2
		'
		Me._chkActivity_2.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_2, CType(2, Short))
		Me._chkActivity_2.Location = New System.Drawing.Point(8, 84)
		Me._chkActivity_2.Name = "_chkActivity_2"
		Me._chkActivity_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_2.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_2.TabIndex = 34
		Me._chkActivity_2.UseVisualStyleBackColor = False
		'
		'_txtActivity_2
		'
		Me._txtActivity_2.AcceptsReturn = True
		Me._txtActivity_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_2, CType(2, Short))
		Me._txtActivity_2.Location = New System.Drawing.Point(25, 80)
		Me._txtActivity_2.MaxLength = 0
		Me._txtActivity_2.Name = "_txtActivity_2"
		Me._txtActivity_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_2.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_2.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_2.TabIndex = 33
		Me._txtActivity_2.WordWrap = False
		'
		'_chkActivity_3
		'
		Me._chkActivity_3.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_3, CType(3, Short))
		Me._chkActivity_3.Location = New System.Drawing.Point(8, 108)
		Me._chkActivity_3.Name = "_chkActivity_3"
		Me._chkActivity_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_3.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_3.TabIndex = 32
		Me._chkActivity_3.UseVisualStyleBackColor = False
		'
		'_txtActivity_3
		'
		Me._txtActivity_3.AcceptsReturn = True
		Me._txtActivity_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_3, CType(3, Short))
		Me._txtActivity_3.Location = New System.Drawing.Point(25, 104)
		Me._txtActivity_3.MaxLength = 0
		Me._txtActivity_3.Name = "_txtActivity_3"
		Me._txtActivity_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_3.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_3.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_3.TabIndex = 31
		Me._txtActivity_3.WordWrap = False
		'
		'_chkActivity_4
		'
		Me._chkActivity_4.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_4, CType(4, Short))
		Me._chkActivity_4.Location = New System.Drawing.Point(8, 132)
		Me._chkActivity_4.Name = "_chkActivity_4"
		Me._chkActivity_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_4.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_4.TabIndex = 30
		Me._chkActivity_4.UseVisualStyleBackColor = False
		'
		'_txtActivity_4
		'
		Me._txtActivity_4.AcceptsReturn = True
		Me._txtActivity_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_4, CType(4, Short))
		Me._txtActivity_4.Location = New System.Drawing.Point(25, 128)
		Me._txtActivity_4.MaxLength = 0
		Me._txtActivity_4.Name = "_txtActivity_4"
		Me._txtActivity_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_4.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_4.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_4.TabIndex = 29
		Me._txtActivity_4.WordWrap = False
		'
		'_chkActivity_5
		'
		Me._chkActivity_5.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_5, CType(5, Short))
		Me._chkActivity_5.Location = New System.Drawing.Point(8, 156)
		Me._chkActivity_5.Name = "_chkActivity_5"
		Me._chkActivity_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_5.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_5.TabIndex = 28
		Me._chkActivity_5.UseVisualStyleBackColor = False
		'
		'_txtActivity_5
		'
		Me._txtActivity_5.AcceptsReturn = True
		Me._txtActivity_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_5, CType(5, Short))
		Me._txtActivity_5.Location = New System.Drawing.Point(25, 152)
		Me._txtActivity_5.MaxLength = 0
		Me._txtActivity_5.Name = "_txtActivity_5"
		Me._txtActivity_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_5.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_5.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_5.TabIndex = 27
		Me._txtActivity_5.WordWrap = False
		'
		'_chkActivity_6
		'
		Me._chkActivity_6.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_6, CType(6, Short))
		Me._chkActivity_6.Location = New System.Drawing.Point(8, 180)
		Me._chkActivity_6.Name = "_chkActivity_6"
		Me._chkActivity_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_6.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_6.TabIndex = 26
		Me._chkActivity_6.UseVisualStyleBackColor = False
		'
		'_txtActivity_6
		'
		Me._txtActivity_6.AcceptsReturn = True
		Me._txtActivity_6.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_6, CType(6, Short))
		Me._txtActivity_6.Location = New System.Drawing.Point(25, 176)
		Me._txtActivity_6.MaxLength = 0
		Me._txtActivity_6.Name = "_txtActivity_6"
		Me._txtActivity_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_6.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_6.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_6.TabIndex = 25
		Me._txtActivity_6.WordWrap = False
		'
		'_chkActivity_7
		'
		Me._chkActivity_7.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_7, CType(7, Short))
		Me._chkActivity_7.Location = New System.Drawing.Point(8, 204)
		Me._chkActivity_7.Name = "_chkActivity_7"
		Me._chkActivity_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_7.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_7.TabIndex = 24
		Me._chkActivity_7.UseVisualStyleBackColor = False
		'
		'_txtActivity_7
		'
		Me._txtActivity_7.AcceptsReturn = True
		Me._txtActivity_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_7, CType(7, Short))
		Me._txtActivity_7.Location = New System.Drawing.Point(25, 200)
		Me._txtActivity_7.MaxLength = 0
		Me._txtActivity_7.Name = "_txtActivity_7"
		Me._txtActivity_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_7.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_7.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_7.TabIndex = 23
		Me._txtActivity_7.WordWrap = False
		'
		'_chkActivity_8
		'
		Me._chkActivity_8.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_8, CType(8, Short))
		Me._chkActivity_8.Location = New System.Drawing.Point(8, 228)
		Me._chkActivity_8.Name = "_chkActivity_8"
		Me._chkActivity_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_8.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_8.TabIndex = 22
		Me._chkActivity_8.UseVisualStyleBackColor = False
		'
		'_txtActivity_8
		'
		Me._txtActivity_8.AcceptsReturn = True
		Me._txtActivity_8.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_8, CType(8, Short))
		Me._txtActivity_8.Location = New System.Drawing.Point(25, 224)
		Me._txtActivity_8.MaxLength = 0
		Me._txtActivity_8.Name = "_txtActivity_8"
		Me._txtActivity_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_8.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_8.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_8.TabIndex = 21
		Me._txtActivity_8.WordWrap = False
		'
		'_chkActivity_9
		'
		Me._chkActivity_9.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_9, CType(9, Short))
		Me._chkActivity_9.Location = New System.Drawing.Point(8, 252)
		Me._chkActivity_9.Name = "_chkActivity_9"
		Me._chkActivity_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_9.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_9.TabIndex = 20
		Me._chkActivity_9.UseVisualStyleBackColor = False
		'
		'_txtActivity_9
		'
		Me._txtActivity_9.AcceptsReturn = True
		Me._txtActivity_9.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_9, CType(9, Short))
		Me._txtActivity_9.Location = New System.Drawing.Point(25, 248)
		Me._txtActivity_9.MaxLength = 0
		Me._txtActivity_9.Name = "_txtActivity_9"
		Me._txtActivity_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_9.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_9.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_9.TabIndex = 19
		Me._txtActivity_9.WordWrap = False
		'
		'_chkActivity_10
		'
		Me._chkActivity_10.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_10, CType(10, Short))
		Me._chkActivity_10.Location = New System.Drawing.Point(8, 276)
		Me._chkActivity_10.Name = "_chkActivity_10"
		Me._chkActivity_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_10.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_10.TabIndex = 18
		Me._chkActivity_10.UseVisualStyleBackColor = False
		'
		'_txtActivity_10
		'
		Me._txtActivity_10.AcceptsReturn = True
		Me._txtActivity_10.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_10, CType(10, Short))
		Me._txtActivity_10.Location = New System.Drawing.Point(25, 272)
		Me._txtActivity_10.MaxLength = 0
		Me._txtActivity_10.Name = "_txtActivity_10"
		Me._txtActivity_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_10.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_10.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_10.TabIndex = 17
		Me._txtActivity_10.WordWrap = False
		'
		'_chkActivity_11
		'
		Me._chkActivity_11.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_11, CType(11, Short))
		Me._chkActivity_11.Location = New System.Drawing.Point(8, 300)
		Me._chkActivity_11.Name = "_chkActivity_11"
		Me._chkActivity_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_11.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_11.TabIndex = 16
		Me._chkActivity_11.UseVisualStyleBackColor = False
		'
		'_txtActivity_11
		'
		Me._txtActivity_11.AcceptsReturn = True
		Me._txtActivity_11.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_11, CType(11, Short))
		Me._txtActivity_11.Location = New System.Drawing.Point(25, 296)
		Me._txtActivity_11.MaxLength = 0
		Me._txtActivity_11.Name = "_txtActivity_11"
		Me._txtActivity_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_11.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_11.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_11.TabIndex = 15
		Me._txtActivity_11.WordWrap = False
		'
		'_chkActivity_12
		'
		Me._chkActivity_12.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_12, CType(12, Short))
		Me._chkActivity_12.Location = New System.Drawing.Point(8, 324)
		Me._chkActivity_12.Name = "_chkActivity_12"
		Me._chkActivity_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_12.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_12.TabIndex = 14
		Me._chkActivity_12.UseVisualStyleBackColor = False
		'
		'_txtActivity_12
		'
		Me._txtActivity_12.AcceptsReturn = True
		Me._txtActivity_12.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_12, CType(12, Short))
		Me._txtActivity_12.Location = New System.Drawing.Point(25, 320)
		Me._txtActivity_12.MaxLength = 0
		Me._txtActivity_12.Name = "_txtActivity_12"
		Me._txtActivity_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_12.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_12.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_12.TabIndex = 13
		Me._txtActivity_12.WordWrap = False
		'
		'_chkActivity_13
		'
		Me._chkActivity_13.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_13, CType(13, Short))
		Me._chkActivity_13.Location = New System.Drawing.Point(8, 348)
		Me._chkActivity_13.Name = "_chkActivity_13"
		Me._chkActivity_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_13.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_13.TabIndex = 12
		Me._chkActivity_13.UseVisualStyleBackColor = False
		'
		'_txtActivity_13
		'
		Me._txtActivity_13.AcceptsReturn = True
		Me._txtActivity_13.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_13, CType(13, Short))
		Me._txtActivity_13.Location = New System.Drawing.Point(25, 344)
		Me._txtActivity_13.MaxLength = 0
		Me._txtActivity_13.Name = "_txtActivity_13"
		Me._txtActivity_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_13.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_13.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_13.TabIndex = 11
		Me._txtActivity_13.WordWrap = False
		'
		'_chkActivity_14
		'
		Me._chkActivity_14.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_14, CType(14, Short))
		Me._chkActivity_14.Location = New System.Drawing.Point(8, 372)
		Me._chkActivity_14.Name = "_chkActivity_14"
		Me._chkActivity_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_14.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_14.TabIndex = 10
		Me._chkActivity_14.UseVisualStyleBackColor = False
		'
		'_txtActivity_14
		'
		Me._txtActivity_14.AcceptsReturn = True
		Me._txtActivity_14.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_14, CType(14, Short))
		Me._txtActivity_14.Location = New System.Drawing.Point(25, 368)
		Me._txtActivity_14.MaxLength = 0
		Me._txtActivity_14.Name = "_txtActivity_14"
		Me._txtActivity_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_14.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_14.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_14.TabIndex = 9
		Me._txtActivity_14.WordWrap = False
		'
		'_chkActivity_15
		'
		Me._chkActivity_15.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_15, CType(15, Short))
		Me._chkActivity_15.Location = New System.Drawing.Point(8, 396)
		Me._chkActivity_15.Name = "_chkActivity_15"
		Me._chkActivity_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_15.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_15.TabIndex = 8
		Me._chkActivity_15.UseVisualStyleBackColor = False
		'
		'_txtActivity_15
		'
		Me._txtActivity_15.AcceptsReturn = True
		Me._txtActivity_15.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_15.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_15, CType(15, Short))
		Me._txtActivity_15.Location = New System.Drawing.Point(25, 392)
		Me._txtActivity_15.MaxLength = 0
		Me._txtActivity_15.Name = "_txtActivity_15"
		Me._txtActivity_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_15.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_15.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_15.TabIndex = 7
		Me._txtActivity_15.WordWrap = False
		'
		'_chkActivity_16
		'
		Me._chkActivity_16.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_16.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_16, CType(16, Short))
		Me._chkActivity_16.Location = New System.Drawing.Point(8, 420)
		Me._chkActivity_16.Name = "_chkActivity_16"
		Me._chkActivity_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_16.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_16.TabIndex = 6
		Me._chkActivity_16.UseVisualStyleBackColor = False
		'
		'_txtActivity_16
		'
		Me._txtActivity_16.AcceptsReturn = True
		Me._txtActivity_16.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_16.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_16, CType(16, Short))
		Me._txtActivity_16.Location = New System.Drawing.Point(25, 416)
		Me._txtActivity_16.MaxLength = 0
		Me._txtActivity_16.Name = "_txtActivity_16"
		Me._txtActivity_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_16.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_16.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_16.TabIndex = 5
		Me._txtActivity_16.WordWrap = False
		'
		'_txtActivity_17
		'
		Me._txtActivity_17.AcceptsReturn = True
		Me._txtActivity_17.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_17.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_17.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_17, CType(17, Short))
		Me._txtActivity_17.Location = New System.Drawing.Point(254, 16)
		Me._txtActivity_17.MaxLength = 0
		Me._txtActivity_17.Name = "_txtActivity_17"
		Me._txtActivity_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_17.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_17.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_17.TabIndex = 4
		Me._txtActivity_17.WordWrap = False
		'
		'_chkActivity_17
		'
		Me._chkActivity_17.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_17, CType(17, Short))
		Me._chkActivity_17.Location = New System.Drawing.Point(236, 20)
		Me._chkActivity_17.Name = "_chkActivity_17"
		Me._chkActivity_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_17.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_17.TabIndex = 3
		Me._chkActivity_17.UseVisualStyleBackColor = False
		'
		'_txtActivity_18
		'
		Me._txtActivity_18.AcceptsReturn = True
		Me._txtActivity_18.BackColor = System.Drawing.SystemColors.Window
		Me._txtActivity_18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._txtActivity_18.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtActivity_18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me._txtActivity_18.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtActivity.SetIndex(Me._txtActivity_18, CType(18, Short))
		Me._txtActivity_18.Location = New System.Drawing.Point(254, 40)
		Me._txtActivity_18.MaxLength = 0
		Me._txtActivity_18.Name = "_txtActivity_18"
		Me._txtActivity_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtActivity_18.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me._txtActivity_18.Size = New System.Drawing.Size(156, 21)
		Me._txtActivity_18.TabIndex = 2
		Me._txtActivity_18.WordWrap = False
		'
		'_chkActivity_18
		'
		Me._chkActivity_18.BackColor = System.Drawing.SystemColors.Control
		Me._chkActivity_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._chkActivity_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._chkActivity_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkActivity.SetIndex(Me._chkActivity_18, CType(18, Short))
		Me._chkActivity_18.Location = New System.Drawing.Point(236, 44)
		Me._chkActivity_18.Name = "_chkActivity_18"
		Me._chkActivity_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._chkActivity_18.Size = New System.Drawing.Size(17, 17)
		Me._chkActivity_18.TabIndex = 1
		Me._chkActivity_18.UseVisualStyleBackColor = False
		'
		'ucBtnDefault
		'
		Me.ucBtnDefault.ButtonDisabledPicture = Nothing
		Me.ucBtnDefault.ButtonDownPicture = Nothing
		Me.ucBtnDefault.ButtonState = False
		Me.ucBtnDefault.ButtonUpPicture = Nothing
		Me.ucBtnDefault.ButtonUpStatus = 0
		Me.ucBtnDefault.Caption = "Caption"
		Me.ucBtnDefault.CharSet = 0
		Me.ucBtnDefault.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnDefault.ForeColorUp = 15592941
		Me.ucBtnDefault.Location = New System.Drawing.Point(348, 432)
		Me.ucBtnDefault.MouseIconPicture = Nothing
		Me.ucBtnDefault.Name = "ucBtnDefault"
		Me.ucBtnDefault.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnDefault.TabIndex = 42
		'
		'_ucBtnAdv_0
		'
		Me._ucBtnAdv_0.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_0.ButtonDownPicture = Nothing
		Me._ucBtnAdv_0.ButtonState = False
		Me._ucBtnAdv_0.ButtonUpPicture = Nothing
		Me._ucBtnAdv_0.ButtonUpStatus = 0
		Me._ucBtnAdv_0.Caption = "Caption"
		Me._ucBtnAdv_0.CharSet = 0
		Me._ucBtnAdv_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_0.ForeColorUp = 15592941
		Me._ucBtnAdv_0.Location = New System.Drawing.Point(183, 32)
		Me._ucBtnAdv_0.MouseIconPicture = Nothing
		Me._ucBtnAdv_0.Name = "_ucBtnAdv_0"
		Me._ucBtnAdv_0.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_0.TabIndex = 131
		'
		'_ucBtnAdv_1
		'
		Me._ucBtnAdv_1.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_1.ButtonDownPicture = Nothing
		Me._ucBtnAdv_1.ButtonState = False
		Me._ucBtnAdv_1.ButtonUpPicture = Nothing
		Me._ucBtnAdv_1.ButtonUpStatus = 0
		Me._ucBtnAdv_1.Caption = "Caption"
		Me._ucBtnAdv_1.CharSet = 0
		Me._ucBtnAdv_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_1.ForeColorUp = 15592941
		Me._ucBtnAdv_1.Location = New System.Drawing.Point(183, 56)
		Me._ucBtnAdv_1.MouseIconPicture = Nothing
		Me._ucBtnAdv_1.Name = "_ucBtnAdv_1"
		Me._ucBtnAdv_1.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_1.TabIndex = 132
		'
		'_ucBtnAdv_2
		'
		Me._ucBtnAdv_2.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_2.ButtonDownPicture = Nothing
		Me._ucBtnAdv_2.ButtonState = False
		Me._ucBtnAdv_2.ButtonUpPicture = Nothing
		Me._ucBtnAdv_2.ButtonUpStatus = 0
		Me._ucBtnAdv_2.Caption = "Caption"
		Me._ucBtnAdv_2.CharSet = 0
		Me._ucBtnAdv_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_2.ForeColorUp = 15592941
		Me._ucBtnAdv_2.Location = New System.Drawing.Point(183, 80)
		Me._ucBtnAdv_2.MouseIconPicture = Nothing
		Me._ucBtnAdv_2.Name = "_ucBtnAdv_2"
		Me._ucBtnAdv_2.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_2.TabIndex = 133
		'
		'_ucBtnAdv_3
		'
		Me._ucBtnAdv_3.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_3.ButtonDownPicture = Nothing
		Me._ucBtnAdv_3.ButtonState = False
		Me._ucBtnAdv_3.ButtonUpPicture = Nothing
		Me._ucBtnAdv_3.ButtonUpStatus = 0
		Me._ucBtnAdv_3.Caption = "Caption"
		Me._ucBtnAdv_3.CharSet = 0
		Me._ucBtnAdv_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_3.ForeColorUp = 15592941
		Me._ucBtnAdv_3.Location = New System.Drawing.Point(183, 104)
		Me._ucBtnAdv_3.MouseIconPicture = Nothing
		Me._ucBtnAdv_3.Name = "_ucBtnAdv_3"
		Me._ucBtnAdv_3.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_3.TabIndex = 134
		'
		'_ucBtnAdv_4
		'
		Me._ucBtnAdv_4.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_4.ButtonDownPicture = Nothing
		Me._ucBtnAdv_4.ButtonState = False
		Me._ucBtnAdv_4.ButtonUpPicture = Nothing
		Me._ucBtnAdv_4.ButtonUpStatus = 0
		Me._ucBtnAdv_4.Caption = "Caption"
		Me._ucBtnAdv_4.CharSet = 0
		Me._ucBtnAdv_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_4.ForeColorUp = 15592941
		Me._ucBtnAdv_4.Location = New System.Drawing.Point(183, 128)
		Me._ucBtnAdv_4.MouseIconPicture = Nothing
		Me._ucBtnAdv_4.Name = "_ucBtnAdv_4"
		Me._ucBtnAdv_4.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_4.TabIndex = 135
		'
		'_ucBtnAdv_5
		'
		Me._ucBtnAdv_5.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_5.ButtonDownPicture = Nothing
		Me._ucBtnAdv_5.ButtonState = False
		Me._ucBtnAdv_5.ButtonUpPicture = Nothing
		Me._ucBtnAdv_5.ButtonUpStatus = 0
		Me._ucBtnAdv_5.Caption = "Caption"
		Me._ucBtnAdv_5.CharSet = 0
		Me._ucBtnAdv_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_5.ForeColorUp = 15592941
		Me._ucBtnAdv_5.Location = New System.Drawing.Point(183, 152)
		Me._ucBtnAdv_5.MouseIconPicture = Nothing
		Me._ucBtnAdv_5.Name = "_ucBtnAdv_5"
		Me._ucBtnAdv_5.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_5.TabIndex = 136
		'
		'_ucBtnAdv_6
		'
		Me._ucBtnAdv_6.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_6.ButtonDownPicture = Nothing
		Me._ucBtnAdv_6.ButtonState = False
		Me._ucBtnAdv_6.ButtonUpPicture = Nothing
		Me._ucBtnAdv_6.ButtonUpStatus = 0
		Me._ucBtnAdv_6.Caption = "Caption"
		Me._ucBtnAdv_6.CharSet = 0
		Me._ucBtnAdv_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_6.ForeColorUp = 15592941
		Me._ucBtnAdv_6.Location = New System.Drawing.Point(183, 176)
		Me._ucBtnAdv_6.MouseIconPicture = Nothing
		Me._ucBtnAdv_6.Name = "_ucBtnAdv_6"
		Me._ucBtnAdv_6.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_6.TabIndex = 137
		'
		'_ucBtnAdv_7
		'
		Me._ucBtnAdv_7.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_7.ButtonDownPicture = Nothing
		Me._ucBtnAdv_7.ButtonState = False
		Me._ucBtnAdv_7.ButtonUpPicture = Nothing
		Me._ucBtnAdv_7.ButtonUpStatus = 0
		Me._ucBtnAdv_7.Caption = "Caption"
		Me._ucBtnAdv_7.CharSet = 0
		Me._ucBtnAdv_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_7.ForeColorUp = 15592941
		Me._ucBtnAdv_7.Location = New System.Drawing.Point(183, 200)
		Me._ucBtnAdv_7.MouseIconPicture = Nothing
		Me._ucBtnAdv_7.Name = "_ucBtnAdv_7"
		Me._ucBtnAdv_7.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_7.TabIndex = 138
		'
		'_ucBtnAdv_8
		'
		Me._ucBtnAdv_8.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_8.ButtonDownPicture = Nothing
		Me._ucBtnAdv_8.ButtonState = False
		Me._ucBtnAdv_8.ButtonUpPicture = Nothing
		Me._ucBtnAdv_8.ButtonUpStatus = 0
		Me._ucBtnAdv_8.Caption = "Caption"
		Me._ucBtnAdv_8.CharSet = 0
		Me._ucBtnAdv_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_8.ForeColorUp = 15592941
		Me._ucBtnAdv_8.Location = New System.Drawing.Point(183, 224)
		Me._ucBtnAdv_8.MouseIconPicture = Nothing
		Me._ucBtnAdv_8.Name = "_ucBtnAdv_8"
		Me._ucBtnAdv_8.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_8.TabIndex = 139
		'
		'_ucBtnAdv_9
		'
		Me._ucBtnAdv_9.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_9.ButtonDownPicture = Nothing
		Me._ucBtnAdv_9.ButtonState = False
		Me._ucBtnAdv_9.ButtonUpPicture = Nothing
		Me._ucBtnAdv_9.ButtonUpStatus = 0
		Me._ucBtnAdv_9.Caption = "Caption"
		Me._ucBtnAdv_9.CharSet = 0
		Me._ucBtnAdv_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_9.ForeColorUp = 15592941
		Me._ucBtnAdv_9.Location = New System.Drawing.Point(183, 248)
		Me._ucBtnAdv_9.MouseIconPicture = Nothing
		Me._ucBtnAdv_9.Name = "_ucBtnAdv_9"
		Me._ucBtnAdv_9.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_9.TabIndex = 140
		'
		'_ucBtnAdv_10
		'
		Me._ucBtnAdv_10.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_10.ButtonDownPicture = Nothing
		Me._ucBtnAdv_10.ButtonState = False
		Me._ucBtnAdv_10.ButtonUpPicture = Nothing
		Me._ucBtnAdv_10.ButtonUpStatus = 0
		Me._ucBtnAdv_10.Caption = "Caption"
		Me._ucBtnAdv_10.CharSet = 0
		Me._ucBtnAdv_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_10.ForeColorUp = 15592941
		Me._ucBtnAdv_10.Location = New System.Drawing.Point(183, 272)
		Me._ucBtnAdv_10.MouseIconPicture = Nothing
		Me._ucBtnAdv_10.Name = "_ucBtnAdv_10"
		Me._ucBtnAdv_10.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_10.TabIndex = 141
		'
		'_ucBtnAdv_11
		'
		Me._ucBtnAdv_11.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_11.ButtonDownPicture = Nothing
		Me._ucBtnAdv_11.ButtonState = False
		Me._ucBtnAdv_11.ButtonUpPicture = Nothing
		Me._ucBtnAdv_11.ButtonUpStatus = 0
		Me._ucBtnAdv_11.Caption = "Caption"
		Me._ucBtnAdv_11.CharSet = 0
		Me._ucBtnAdv_11.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_11.ForeColorUp = 15592941
		Me._ucBtnAdv_11.Location = New System.Drawing.Point(183, 296)
		Me._ucBtnAdv_11.MouseIconPicture = Nothing
		Me._ucBtnAdv_11.Name = "_ucBtnAdv_11"
		Me._ucBtnAdv_11.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_11.TabIndex = 142
		'
		'_ucBtnAdv_12
		'
		Me._ucBtnAdv_12.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_12.ButtonDownPicture = Nothing
		Me._ucBtnAdv_12.ButtonState = False
		Me._ucBtnAdv_12.ButtonUpPicture = Nothing
		Me._ucBtnAdv_12.ButtonUpStatus = 0
		Me._ucBtnAdv_12.Caption = "Caption"
		Me._ucBtnAdv_12.CharSet = 0
		Me._ucBtnAdv_12.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_12.ForeColorUp = 15592941
		Me._ucBtnAdv_12.Location = New System.Drawing.Point(183, 320)
		Me._ucBtnAdv_12.MouseIconPicture = Nothing
		Me._ucBtnAdv_12.Name = "_ucBtnAdv_12"
		Me._ucBtnAdv_12.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_12.TabIndex = 143
		'
		'_ucBtnAdv_13
		'
		Me._ucBtnAdv_13.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_13.ButtonDownPicture = Nothing
		Me._ucBtnAdv_13.ButtonState = False
		Me._ucBtnAdv_13.ButtonUpPicture = Nothing
		Me._ucBtnAdv_13.ButtonUpStatus = 0
		Me._ucBtnAdv_13.Caption = "Caption"
		Me._ucBtnAdv_13.CharSet = 0
		Me._ucBtnAdv_13.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_13.ForeColorUp = 15592941
		Me._ucBtnAdv_13.Location = New System.Drawing.Point(183, 344)
		Me._ucBtnAdv_13.MouseIconPicture = Nothing
		Me._ucBtnAdv_13.Name = "_ucBtnAdv_13"
		Me._ucBtnAdv_13.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_13.TabIndex = 144
		'
		'_ucBtnAdv_14
		'
		Me._ucBtnAdv_14.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_14.ButtonDownPicture = Nothing
		Me._ucBtnAdv_14.ButtonState = False
		Me._ucBtnAdv_14.ButtonUpPicture = Nothing
		Me._ucBtnAdv_14.ButtonUpStatus = 0
		Me._ucBtnAdv_14.Caption = "Caption"
		Me._ucBtnAdv_14.CharSet = 0
		Me._ucBtnAdv_14.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_14.ForeColorUp = 15592941
		Me._ucBtnAdv_14.Location = New System.Drawing.Point(183, 368)
		Me._ucBtnAdv_14.MouseIconPicture = Nothing
		Me._ucBtnAdv_14.Name = "_ucBtnAdv_14"
		Me._ucBtnAdv_14.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_14.TabIndex = 145
		'
		'_ucBtnAdv_15
		'
		Me._ucBtnAdv_15.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_15.ButtonDownPicture = Nothing
		Me._ucBtnAdv_15.ButtonState = False
		Me._ucBtnAdv_15.ButtonUpPicture = Nothing
		Me._ucBtnAdv_15.ButtonUpStatus = 0
		Me._ucBtnAdv_15.Caption = "Caption"
		Me._ucBtnAdv_15.CharSet = 0
		Me._ucBtnAdv_15.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_15.ForeColorUp = 15592941
		Me._ucBtnAdv_15.Location = New System.Drawing.Point(183, 392)
		Me._ucBtnAdv_15.MouseIconPicture = Nothing
		Me._ucBtnAdv_15.Name = "_ucBtnAdv_15"
		Me._ucBtnAdv_15.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_15.TabIndex = 146
		'
		'_ucBtnAdv_16
		'
		Me._ucBtnAdv_16.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_16.ButtonDownPicture = Nothing
		Me._ucBtnAdv_16.ButtonState = False
		Me._ucBtnAdv_16.ButtonUpPicture = Nothing
		Me._ucBtnAdv_16.ButtonUpStatus = 0
		Me._ucBtnAdv_16.Caption = "Caption"
		Me._ucBtnAdv_16.CharSet = 0
		Me._ucBtnAdv_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_16.ForeColorUp = 15592941
		Me._ucBtnAdv_16.Location = New System.Drawing.Point(183, 416)
		Me._ucBtnAdv_16.MouseIconPicture = Nothing
		Me._ucBtnAdv_16.Name = "_ucBtnAdv_16"
		Me._ucBtnAdv_16.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_16.TabIndex = 147
		'
		'_ucBtnAdv_17
		'
		Me._ucBtnAdv_17.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_17.ButtonDownPicture = Nothing
		Me._ucBtnAdv_17.ButtonState = False
		Me._ucBtnAdv_17.ButtonUpPicture = Nothing
		Me._ucBtnAdv_17.ButtonUpStatus = 0
		Me._ucBtnAdv_17.Caption = "Caption"
		Me._ucBtnAdv_17.CharSet = 0
		Me._ucBtnAdv_17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_17.ForeColorUp = 15592941
		Me._ucBtnAdv_17.Location = New System.Drawing.Point(410, 16)
		Me._ucBtnAdv_17.MouseIconPicture = Nothing
		Me._ucBtnAdv_17.Name = "_ucBtnAdv_17"
		Me._ucBtnAdv_17.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_17.TabIndex = 148
		'
		'_ucBtnAdv_18
		'
		Me._ucBtnAdv_18.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_18.ButtonDownPicture = Nothing
		Me._ucBtnAdv_18.ButtonState = False
		Me._ucBtnAdv_18.ButtonUpPicture = Nothing
		Me._ucBtnAdv_18.ButtonUpStatus = 0
		Me._ucBtnAdv_18.Caption = "Caption"
		Me._ucBtnAdv_18.CharSet = 0
		Me._ucBtnAdv_18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_18.ForeColorUp = 15592941
		Me._ucBtnAdv_18.Location = New System.Drawing.Point(410, 40)
		Me._ucBtnAdv_18.MouseIconPicture = Nothing
		Me._ucBtnAdv_18.Name = "_ucBtnAdv_18"
		Me._ucBtnAdv_18.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_18.TabIndex = 149
		'
		'_ucBtnAdv_19
		'
		Me._ucBtnAdv_19.ButtonDisabledPicture = Nothing
		Me._ucBtnAdv_19.ButtonDownPicture = Nothing
		Me._ucBtnAdv_19.ButtonState = False
		Me._ucBtnAdv_19.ButtonUpPicture = Nothing
		Me._ucBtnAdv_19.ButtonUpStatus = 0
		Me._ucBtnAdv_19.Caption = "Caption"
		Me._ucBtnAdv_19.CharSet = 0
		Me._ucBtnAdv_19.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ucBtnAdv_19.ForeColorUp = 15592941
		Me._ucBtnAdv_19.Location = New System.Drawing.Point(410, 64)
		Me._ucBtnAdv_19.MouseIconPicture = Nothing
		Me._ucBtnAdv_19.Name = "_ucBtnAdv_19"
		Me._ucBtnAdv_19.Size = New System.Drawing.Size(32, 17)
		Me._ucBtnAdv_19.TabIndex = 160
		'
		'lblFreeTimeAsk
		'
		Me.lblFreeTimeAsk.BackColor = System.Drawing.Color.Transparent
		Me.lblFreeTimeAsk.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFreeTimeAsk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFreeTimeAsk.ForeColor = System.Drawing.Color.White
		Me.lblFreeTimeAsk.Location = New System.Drawing.Point(240, 264)
		Me.lblFreeTimeAsk.Name = "lblFreeTimeAsk"
		Me.lblFreeTimeAsk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFreeTimeAsk.Size = New System.Drawing.Size(213, 14)
		Me.lblFreeTimeAsk.TabIndex = 108
		Me.lblFreeTimeAsk.Text = "lblFreeTimeAsk"
		'
		'lblModelGroup
		'
		Me.lblModelGroup.BackColor = System.Drawing.Color.Transparent
		Me.lblModelGroup.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblModelGroup.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblModelGroup.ForeColor = System.Drawing.Color.White
		Me.lblModelGroup.Location = New System.Drawing.Point(240, 320)
		Me.lblModelGroup.Name = "lblModelGroup"
		Me.lblModelGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblModelGroup.Size = New System.Drawing.Size(213, 14)
		Me.lblModelGroup.TabIndex = 93
		Me.lblModelGroup.Text = "lblModelGroup"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.White
		Me.Label1.Location = New System.Drawing.Point(112, 508)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(94, 14)
		Me.Label1.TabIndex = 43
		Me.Label1.Text = "lblStudentLogin"
		Me.Label1.Visible = False
		'
		'ucBtnOK
		'
		Me.ucBtnOK.ButtonDisabledPicture = Nothing
		Me.ucBtnOK.ButtonDownPicture = Nothing
		Me.ucBtnOK.ButtonState = False
		Me.ucBtnOK.ButtonUpPicture = Nothing
		Me.ucBtnOK.ButtonUpStatus = 0
		Me.ucBtnOK.Caption = "Caption"
		Me.ucBtnOK.CharSet = 0
		Me.ucBtnOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnOK.ForeColorUp = 15592941
		Me.ucBtnOK.Location = New System.Drawing.Point(128, 520)
		Me.ucBtnOK.MouseIconPicture = Nothing
		Me.ucBtnOK.Name = "ucBtnOK"
		Me.ucBtnOK.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnOK.TabIndex = 85
		'
		'ucBtnCancel
		'
		Me.ucBtnCancel.ButtonDisabledPicture = Nothing
		Me.ucBtnCancel.ButtonDownPicture = Nothing
		Me.ucBtnCancel.ButtonState = False
		Me.ucBtnCancel.ButtonUpPicture = Nothing
		Me.ucBtnCancel.ButtonUpStatus = 0
		Me.ucBtnCancel.Caption = "Caption"
		Me.ucBtnCancel.CharSet = 0
		Me.ucBtnCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnCancel.ForeColorUp = 15592941
		Me.ucBtnCancel.Location = New System.Drawing.Point(236, 520)
		Me.ucBtnCancel.MouseIconPicture = Nothing
		Me.ucBtnCancel.Name = "ucBtnCancel"
		Me.ucBtnCancel.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnCancel.TabIndex = 86
		'
		'ucBtnSheet0
		'
		Me.ucBtnSheet0.ButtonDisabledPicture = Nothing
		Me.ucBtnSheet0.ButtonDownPicture = Nothing
		Me.ucBtnSheet0.ButtonState = False
		Me.ucBtnSheet0.ButtonUpPicture = Nothing
		Me.ucBtnSheet0.ButtonUpStatus = 0
		Me.ucBtnSheet0.Caption = "Caption"
		Me.ucBtnSheet0.CharSet = 0
		Me.ucBtnSheet0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnSheet0.ForeColorUp = 15592941
		Me.ucBtnSheet0.Location = New System.Drawing.Point(4, 24)
		Me.ucBtnSheet0.MouseIconPicture = Nothing
		Me.ucBtnSheet0.Name = "ucBtnSheet0"
		Me.ucBtnSheet0.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnSheet0.TabIndex = 87
		'
		'ucBtnSheet1
		'
		Me.ucBtnSheet1.ButtonDisabledPicture = Nothing
		Me.ucBtnSheet1.ButtonDownPicture = Nothing
		Me.ucBtnSheet1.ButtonState = False
		Me.ucBtnSheet1.ButtonUpPicture = Nothing
		Me.ucBtnSheet1.ButtonUpStatus = 0
		Me.ucBtnSheet1.Caption = "Caption"
		Me.ucBtnSheet1.CharSet = 0
		Me.ucBtnSheet1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnSheet1.ForeColorUp = 15592941
		Me.ucBtnSheet1.Location = New System.Drawing.Point(108, 24)
		Me.ucBtnSheet1.MouseIconPicture = Nothing
		Me.ucBtnSheet1.Name = "ucBtnSheet1"
		Me.ucBtnSheet1.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnSheet1.TabIndex = 88
		'
		'lblTitle
		'
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(77, 19)
		Me.lblTitle.TabIndex = 89
		Me.lblTitle.Text = "lblTitle"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblAutoAttendance
		'
		Me.lblAutoAttendance.BackColor = System.Drawing.Color.Transparent
		Me.lblAutoAttendance.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAutoAttendance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAutoAttendance.ForeColor = System.Drawing.Color.White
		Me.lblAutoAttendance.Location = New System.Drawing.Point(233, 430)
		Me.lblAutoAttendance.Name = "lblAutoAttendance"
		Me.lblAutoAttendance.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAutoAttendance.Size = New System.Drawing.Size(217, 14)
		Me.lblAutoAttendance.TabIndex = 155
		Me.lblAutoAttendance.Text = "lblAutoAttendance"
		'
		'chkAutoAttendance
		'
		Me.chkAutoAttendance.BackColor = System.Drawing.SystemColors.Control
		Me.chkAutoAttendance.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAutoAttendance.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAutoAttendance.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAutoAttendance.Location = New System.Drawing.Point(436, 430)
		Me.chkAutoAttendance.Name = "chkAutoAttendance"
		Me.chkAutoAttendance.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAutoAttendance.Size = New System.Drawing.Size(17, 17)
		Me.chkAutoAttendance.TabIndex = 156
		Me.chkAutoAttendance.UseVisualStyleBackColor = False
		'
		'frmSettings
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(1108, 741)
		Me.ControlBox = False
		Me.Controls.Add(Me._frmSheet_0)
		Me.Controls.Add(Me._frmSheet_1)
		Me.Controls.Add(Me.ucBtnOK)
		Me.Controls.Add(Me.ucBtnCancel)
		Me.Controls.Add(Me.ucBtnSheet0)
		Me.Controls.Add(Me.ucBtnSheet1)
		Me.Controls.Add(Me.lblTitle)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "frmSettings"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me._frmSheet_0.ResumeLayout(False)
		Me._frmSheet_0.PerformLayout()
		Me.picDelOrigWavs.ResumeLayout(False)
		Me.picAutoFolderCreate.ResumeLayout(False)
		Me.picMP3Coll.ResumeLayout(False)
		Me.picMP3Coll.PerformLayout()
		CType(Me.picMP3Combo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picDefaultSeatingPlan.ResumeLayout(False)
		Me.picDefaultSeatingPlan.PerformLayout()
		CType(Me.ucBtnDefaultSeatingPlanBrowse, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnDefaultSeatingPlanClear, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picDefaultCollFormat.ResumeLayout(False)
		Me.picCallOrder.ResumeLayout(False)
		Me.picSeatingPlan.ResumeLayout(False)
		Me.picSeatingPlan.PerformLayout()
		CType(Me.ucBtnClearFolderSeatingPlan, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnSelectFolderSeatingPlan, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picGradeScales.ResumeLayout(False)
		Me.picGradeScales.PerformLayout()
		CType(Me.picGrade, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnModifyGrade, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnRemoveGrade, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnAddGrade, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picStudentTracks.ResumeLayout(False)
		Me.picStudentTracks.PerformLayout()
		CType(Me.ucBtnDefaultFolderStudentTrack, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnSelectFolderStudentTrack, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnClearFolderStudentTrack, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picQuiz.ResumeLayout(False)
		Me.picQuiz.PerformLayout()
		CType(Me.ucBtnClearFolderQuiz, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnSelectFolderQuiz, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picDefaultSession.ResumeLayout(False)
		CType(Me.ucBtnSaveCurrent, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picBackgroundCollection.ResumeLayout(False)
		Me.picStudentLogin.ResumeLayout(False)
		Me.picStudentOrder.ResumeLayout(False)
		Me._frmSheet_1.ResumeLayout(False)
		Me._frmSheet_1.PerformLayout()
		Me.picDetailedFilenames.ResumeLayout(False)
		Me.picFreeTimeAsk.ResumeLayout(False)
		Me.picSaveToOnefile.ResumeLayout(False)
		Me.picDelegateSave.ResumeLayout(False)
		Me.picFixedFileLength.ResumeLayout(False)
		Me.picFixedFileLength.PerformLayout()
		Me.picModelGroup.ResumeLayout(False)
		Me.Picture3.ResumeLayout(False)
		CType(Me.ucBtnDefault, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_12, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_13, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_14, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_15, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_16, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_17, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_18, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ucBtnAdv_19, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnSheet0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnSheet1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.chkActivity, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.frmSheet, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtActivity, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
