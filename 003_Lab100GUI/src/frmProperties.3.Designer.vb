Partial Class frmProperties
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.ucButtonViewLog = New Lab100PicButton
		Me._frmSheet_0 = New System.Windows.Forms.GroupBox
		Me.picStudLogin = New System.Windows.Forms.Panel
		Me.chkShowInAtt = New System.Windows.Forms.CheckBox
		Me.optStudentLoginOff = New System.Windows.Forms.RadioButton
		Me.optStudentLoginOn = New System.Windows.Forms.RadioButton
		Me.lblStudLogin = New System.Windows.Forms.Label
		Me.picKB = New System.Windows.Forms.Panel
		Me.lblKBTry = New System.Windows.Forms.Label
		Me.txtKB = New System.Windows.Forms.TextBox
		Me.lblKB = New System.Windows.Forms.Label
		Me.picWebHelp = New System.Windows.Forms.Panel
		Me.lblWebHelpTry = New System.Windows.Forms.Label
		Me.txtWebHelp = New System.Windows.Forms.TextBox
		Me.lblWebhelp = New System.Windows.Forms.Label
		Me.picMP = New System.Windows.Forms.Panel
		Me.lblMPOpen = New System.Windows.Forms.Label
		Me.txtMP = New System.Windows.Forms.TextBox
		Me.ucBtnMP = New Lab100PicButton
		Me.ucBtnMPClear = New Lab100PicButton
		Me.lblMP = New System.Windows.Forms.Label
		Me.picAdminPwd = New System.Windows.Forms.Panel
		Me.ucBtnAdminPwdClear = New Lab100PicButton
		Me.ucBtnAdminPwdSet = New Lab100PicButton
		Me.lblAdminPwd = New System.Windows.Forms.Label
		Me.picMixerControl = New System.Windows.Forms.Panel
		Me.optMixerControlEnabled = New System.Windows.Forms.RadioButton
		Me.optMixerControlDisabled = New System.Windows.Forms.RadioButton
		Me.picReplication = New System.Windows.Forms.Panel
		Me.txtReplicationFolder = New System.Windows.Forms.TextBox
		Me.ucBtnClearFolderReplication = New Lab100PicButton
		Me.ucBtnSelectFolderReplication = New Lab100PicButton
		Me.picLanguage = New System.Windows.Forms.Panel
		Me.picDD = New System.Windows.Forms.PictureBox
		Me.txtComboBox = New System.Windows.Forms.TextBox
		Me.picStudentLogin = New System.Windows.Forms.Panel
		Me.optLoginOff = New System.Windows.Forms.RadioButton
		Me.optLoginOn = New System.Windows.Forms.RadioButton
		Me.List1 = New System.Windows.Forms.ListBox
		Me.picTeacherLogin = New System.Windows.Forms.Panel
		Me.optTeacherLoignEnabled = New System.Windows.Forms.RadioButton
		Me.optTeacherLoignDisabled = New System.Windows.Forms.RadioButton
		Me.lblTeacherLogin = New System.Windows.Forms.Label
		Me.lblMixerControl = New System.Windows.Forms.Label
		Me.lblSelectReplicationFolder = New System.Windows.Forms.Label
		Me.lblSelectLanguage = New System.Windows.Forms.Label
		Me._lblStudentLogin_0 = New System.Windows.Forms.Label
		Me._frmSheet_3 = New System.Windows.Forms.GroupBox
		Me.frmRemoteDirectory = New System.Windows.Forms.GroupBox
		Me.lstRD = New System.Windows.Forms.ListBox
		Me.ucBtnPodcastRDAdd = New Lab100PicButton
		Me.ucBtnPodcastRDDelete = New Lab100PicButton
		Me.ucBtnPodcastRDEdit = New Lab100PicButton
		Me.picPodcastRSSPath = New System.Windows.Forms.Panel
		Me.txtRSSPath = New System.Windows.Forms.TextBox
		Me.lblRSSPath = New System.Windows.Forms.Label
		Me.picPodcastLoginPwd = New System.Windows.Forms.Panel
		Me.txtLoginPassword = New System.Windows.Forms.TextBox
		Me.lblLoginPassword = New System.Windows.Forms.Label
		Me.picPodcastLoginName = New System.Windows.Forms.Panel
		Me.txtLoginName = New System.Windows.Forms.TextBox
		Me.lblLoginName = New System.Windows.Forms.Label
		Me.Picture8 = New System.Windows.Forms.Panel
		Me.Option12 = New System.Windows.Forms.RadioButton
		Me.Option11 = New System.Windows.Forms.RadioButton
		Me.picPodcastProtocol = New System.Windows.Forms.Panel
		Me.optFTPNotSecure = New System.Windows.Forms.RadioButton
		Me.optFTPSecure = New System.Windows.Forms.RadioButton
		Me.lblProtocol = New System.Windows.Forms.Label
		Me.picPodcastServerAddress = New System.Windows.Forms.Panel
		Me.txtServerPort = New System.Windows.Forms.TextBox
		Me.txtServerAddress = New System.Windows.Forms.TextBox
		Me.lblServerAddress = New System.Windows.Forms.Label
		Me.picPodcastFeature = New System.Windows.Forms.Panel
		Me.optPodcastFeatureDisabled = New System.Windows.Forms.RadioButton
		Me.optPodcastFeatureEnabled = New System.Windows.Forms.RadioButton
		Me.lblPodcastFeature = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.ucBtnOK = New Lab100PicButton
		Me.ucBtnCancel = New Lab100PicButton
		Me.ucBtnSheet0 = New Lab100PicButton
		Me.ucBtnSheet3 = New Lab100PicButton
		Me.lblTitle = New System.Windows.Forms.Label
		Me.frmSheet = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
		Me.lblStudentLogin = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		CType(Me.ucButtonViewLog, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._frmSheet_0.SuspendLayout()
		Me.picStudLogin.SuspendLayout()
		Me.picKB.SuspendLayout()
		Me.picWebHelp.SuspendLayout()
		Me.picMP.SuspendLayout()
		CType(Me.ucBtnMP, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnMPClear, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picAdminPwd.SuspendLayout()
		CType(Me.ucBtnAdminPwdClear, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnAdminPwdSet, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picMixerControl.SuspendLayout()
		Me.picReplication.SuspendLayout()
		CType(Me.ucBtnClearFolderReplication, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnSelectFolderReplication, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picLanguage.SuspendLayout()
		CType(Me.picDD, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picStudentLogin.SuspendLayout()
		Me.picTeacherLogin.SuspendLayout()
		Me._frmSheet_3.SuspendLayout()
		Me.frmRemoteDirectory.SuspendLayout()
		CType(Me.ucBtnPodcastRDAdd, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnPodcastRDDelete, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnPodcastRDEdit, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.picPodcastRSSPath.SuspendLayout()
		Me.picPodcastLoginPwd.SuspendLayout()
		Me.picPodcastLoginName.SuspendLayout()
		Me.Picture8.SuspendLayout()
		Me.picPodcastProtocol.SuspendLayout()
		Me.picPodcastServerAddress.SuspendLayout()
		Me.picPodcastFeature.SuspendLayout()
		CType(Me.ucBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnSheet0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnSheet3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.frmSheet, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblStudentLogin, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ucButtonViewLog
		'
		Me.ucButtonViewLog.ButtonDisabledPicture = Nothing
		Me.ucButtonViewLog.ButtonDownPicture = Nothing
		Me.ucButtonViewLog.ButtonState = False
		Me.ucButtonViewLog.ButtonUpPicture = Nothing
		Me.ucButtonViewLog.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucButtonViewLog.Caption = "Caption"
		Me.ucButtonViewLog.CharSet = CType(0, Byte)
		Me.ucButtonViewLog.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucButtonViewLog.ForeColorUp = 15592941
		Me.ucButtonViewLog.Location = New System.Drawing.Point(8, 520)
		Me.ucButtonViewLog.MouseIconPicture = Nothing
		Me.ucButtonViewLog.Name = "ucButtonViewLog"
		Me.ucButtonViewLog.Size = New System.Drawing.Size(89, 17)
		Me.ucButtonViewLog.TabIndex = 79
		Me.ucButtonViewLog.Visible = False
		'
		'_frmSheet_0
		'
		Me._frmSheet_0.BackColor = System.Drawing.SystemColors.ScrollBar
		Me._frmSheet_0.Controls.Add(Me.picStudLogin)
		Me._frmSheet_0.Controls.Add(Me.picKB)
		Me._frmSheet_0.Controls.Add(Me.picWebHelp)
		Me._frmSheet_0.Controls.Add(Me.picMP)
		Me._frmSheet_0.Controls.Add(Me.picAdminPwd)
		Me._frmSheet_0.Controls.Add(Me.picMixerControl)
		Me._frmSheet_0.Controls.Add(Me.picReplication)
		Me._frmSheet_0.Controls.Add(Me.picLanguage)
		Me._frmSheet_0.Controls.Add(Me.picStudentLogin)
		Me._frmSheet_0.Controls.Add(Me.List1)
		Me._frmSheet_0.Controls.Add(Me.picTeacherLogin)
		Me._frmSheet_0.Controls.Add(Me.lblMixerControl)
		Me._frmSheet_0.Controls.Add(Me.lblSelectReplicationFolder)
		Me._frmSheet_0.Controls.Add(Me.lblSelectLanguage)
		Me._frmSheet_0.Controls.Add(Me._lblStudentLogin_0)
		Me._frmSheet_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frmSheet_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.frmSheet.SetIndex(Me._frmSheet_0, CType(0, Short))
		Me._frmSheet_0.Location = New System.Drawing.Point(0, 48)
		Me._frmSheet_0.Name = "_frmSheet_0"
		Me._frmSheet_0.Padding = New System.Windows.Forms.Padding(0)
		Me._frmSheet_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frmSheet_0.Size = New System.Drawing.Size(461, 461)
		Me._frmSheet_0.TabIndex = 36
		Me._frmSheet_0.TabStop = False
		'
		'picStudLogin
		'
		Me.picStudLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picStudLogin.Controls.Add(Me.chkShowInAtt)
		Me.picStudLogin.Controls.Add(Me.optStudentLoginOff)
		Me.picStudLogin.Controls.Add(Me.optStudentLoginOn)
		Me.picStudLogin.Controls.Add(Me.lblStudLogin)
		Me.picStudLogin.Cursor = System.Windows.Forms.Cursors.Default
		Me.picStudLogin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picStudLogin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picStudLogin.Location = New System.Drawing.Point(8, 224)
		Me.picStudLogin.Name = "picStudLogin"
		Me.picStudLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picStudLogin.Size = New System.Drawing.Size(217, 81)
		Me.picStudLogin.TabIndex = 74
		Me.picStudLogin.TabStop = True
		'
		'chkShowInAtt
		'
		Me.chkShowInAtt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.chkShowInAtt.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkShowInAtt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.chkShowInAtt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkShowInAtt.Location = New System.Drawing.Point(0, 64)
		Me.chkShowInAtt.Name = "chkShowInAtt"
		Me.chkShowInAtt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkShowInAtt.Size = New System.Drawing.Size(177, 14)
		Me.chkShowInAtt.TabIndex = 77
		Me.chkShowInAtt.Text = "Show in attendance menu"
		Me.chkShowInAtt.UseVisualStyleBackColor = False
		'
		'optStudentLoginOff
		'
		Me.optStudentLoginOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optStudentLoginOff.Cursor = System.Windows.Forms.Cursors.Default
		Me.optStudentLoginOff.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optStudentLoginOff.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optStudentLoginOff.Location = New System.Drawing.Point(0, 40)
		Me.optStudentLoginOff.Name = "optStudentLoginOff"
		Me.optStudentLoginOff.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optStudentLoginOff.Size = New System.Drawing.Size(217, 17)
		Me.optStudentLoginOff.TabIndex = 76
		Me.optStudentLoginOff.TabStop = True
		Me.optStudentLoginOff.Text = "Off"
		Me.optStudentLoginOff.UseVisualStyleBackColor = False
		'
		'optStudentLoginOn
		'
		Me.optStudentLoginOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optStudentLoginOn.Checked = True
		Me.optStudentLoginOn.Cursor = System.Windows.Forms.Cursors.Default
		Me.optStudentLoginOn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optStudentLoginOn.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optStudentLoginOn.Location = New System.Drawing.Point(0, 16)
		Me.optStudentLoginOn.Name = "optStudentLoginOn"
		Me.optStudentLoginOn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optStudentLoginOn.Size = New System.Drawing.Size(217, 17)
		Me.optStudentLoginOn.TabIndex = 75
		Me.optStudentLoginOn.TabStop = True
		Me.optStudentLoginOn.Text = "On"
		Me.optStudentLoginOn.UseVisualStyleBackColor = False
		'
		'lblStudLogin
		'
		Me.lblStudLogin.BackColor = System.Drawing.Color.Transparent
		Me.lblStudLogin.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStudLogin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStudLogin.ForeColor = System.Drawing.Color.White
		Me.lblStudLogin.Location = New System.Drawing.Point(0, 0)
		Me.lblStudLogin.Name = "lblStudLogin"
		Me.lblStudLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStudLogin.Size = New System.Drawing.Size(217, 21)
		Me.lblStudLogin.TabIndex = 78
		Me.lblStudLogin.Text = "Student Login"
		'
		'picKB
		'
		Me.picKB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picKB.Controls.Add(Me.lblKBTry)
		Me.picKB.Controls.Add(Me.txtKB)
		Me.picKB.Controls.Add(Me.lblKB)
		Me.picKB.Cursor = System.Windows.Forms.Cursors.Default
		Me.picKB.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picKB.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picKB.Location = New System.Drawing.Point(236, 208)
		Me.picKB.Name = "picKB"
		Me.picKB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picKB.Size = New System.Drawing.Size(221, 41)
		Me.picKB.TabIndex = 71
		Me.picKB.TabStop = True
		Me.picKB.Visible = False
		'
		'lblKBTry
		'
		Me.lblKBTry.AutoSize = True
		Me.lblKBTry.BackColor = System.Drawing.Color.Transparent
		Me.lblKBTry.Cursor = System.Windows.Forms.Cursors.Hand
		Me.lblKBTry.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblKBTry.Location = New System.Drawing.Point(199, 1)
		Me.lblKBTry.Name = "lblKBTry"
		Me.lblKBTry.Size = New System.Drawing.Size(14, 16)
		Me.lblKBTry.TabIndex = 74
		Me.lblKBTry.Text = ">"
		'
		'txtKB
		'
		Me.txtKB.AcceptsReturn = True
		Me.txtKB.BackColor = System.Drawing.SystemColors.Window
		Me.txtKB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtKB.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtKB.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtKB.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtKB.Location = New System.Drawing.Point(4, 16)
		Me.txtKB.MaxLength = 0
		Me.txtKB.Name = "txtKB"
		Me.txtKB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtKB.Size = New System.Drawing.Size(209, 20)
		Me.txtKB.TabIndex = 72
		Me.txtKB.Text = "txtKB"
		'
		'lblKB
		'
		Me.lblKB.BackColor = System.Drawing.Color.Transparent
		Me.lblKB.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblKB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblKB.ForeColor = System.Drawing.Color.White
		Me.lblKB.Location = New System.Drawing.Point(4, 0)
		Me.lblKB.Name = "lblKB"
		Me.lblKB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblKB.Size = New System.Drawing.Size(208, 17)
		Me.lblKB.TabIndex = 73
		Me.lblKB.Text = "lblLoginName"
		'
		'picWebHelp
		'
		Me.picWebHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picWebHelp.Controls.Add(Me.lblWebHelpTry)
		Me.picWebHelp.Controls.Add(Me.txtWebHelp)
		Me.picWebHelp.Controls.Add(Me.lblWebhelp)
		Me.picWebHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.picWebHelp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picWebHelp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picWebHelp.Location = New System.Drawing.Point(236, 160)
		Me.picWebHelp.Name = "picWebHelp"
		Me.picWebHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picWebHelp.Size = New System.Drawing.Size(221, 41)
		Me.picWebHelp.TabIndex = 68
		Me.picWebHelp.TabStop = True
		'
		'lblWebHelpTry
		'
		Me.lblWebHelpTry.AutoSize = True
		Me.lblWebHelpTry.BackColor = System.Drawing.Color.Transparent
		Me.lblWebHelpTry.Cursor = System.Windows.Forms.Cursors.Hand
		Me.lblWebHelpTry.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWebHelpTry.Location = New System.Drawing.Point(198, 0)
		Me.lblWebHelpTry.Name = "lblWebHelpTry"
		Me.lblWebHelpTry.Size = New System.Drawing.Size(14, 16)
		Me.lblWebHelpTry.TabIndex = 71
		Me.lblWebHelpTry.Text = ">"
		'
		'txtWebHelp
		'
		Me.txtWebHelp.AcceptsReturn = True
		Me.txtWebHelp.BackColor = System.Drawing.SystemColors.Window
		Me.txtWebHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtWebHelp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWebHelp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtWebHelp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtWebHelp.Location = New System.Drawing.Point(4, 16)
		Me.txtWebHelp.MaxLength = 0
		Me.txtWebHelp.Name = "txtWebHelp"
		Me.txtWebHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWebHelp.Size = New System.Drawing.Size(209, 20)
		Me.txtWebHelp.TabIndex = 69
		Me.txtWebHelp.Text = "txtWebHelp"
		'
		'lblWebhelp
		'
		Me.lblWebhelp.BackColor = System.Drawing.Color.Transparent
		Me.lblWebhelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWebhelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWebhelp.ForeColor = System.Drawing.Color.White
		Me.lblWebhelp.Location = New System.Drawing.Point(4, 0)
		Me.lblWebhelp.Name = "lblWebhelp"
		Me.lblWebhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWebhelp.Size = New System.Drawing.Size(209, 13)
		Me.lblWebhelp.TabIndex = 70
		Me.lblWebhelp.Text = "lblWebhelp"
		'
		'picMP
		'
		Me.picMP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picMP.Controls.Add(Me.lblMPOpen)
		Me.picMP.Controls.Add(Me.txtMP)
		Me.picMP.Controls.Add(Me.ucBtnMP)
		Me.picMP.Controls.Add(Me.ucBtnMPClear)
		Me.picMP.Controls.Add(Me.lblMP)
		Me.picMP.Cursor = System.Windows.Forms.Cursors.Default
		Me.picMP.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picMP.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picMP.Location = New System.Drawing.Point(236, 76)
		Me.picMP.Name = "picMP"
		Me.picMP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picMP.Size = New System.Drawing.Size(221, 65)
		Me.picMP.TabIndex = 63
		Me.picMP.TabStop = True
		Me.picMP.Visible = False
		'
		'lblMPOpen
		'
		Me.lblMPOpen.AutoSize = True
		Me.lblMPOpen.BackColor = System.Drawing.Color.Transparent
		Me.lblMPOpen.Cursor = System.Windows.Forms.Cursors.Hand
		Me.lblMPOpen.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMPOpen.Location = New System.Drawing.Point(204, 0)
		Me.lblMPOpen.Name = "lblMPOpen"
		Me.lblMPOpen.Size = New System.Drawing.Size(14, 16)
		Me.lblMPOpen.TabIndex = 72
		Me.lblMPOpen.Text = ">"
		'
		'txtMP
		'
		Me.txtMP.AcceptsReturn = True
		Me.txtMP.BackColor = System.Drawing.SystemColors.Window
		Me.txtMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtMP.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMP.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMP.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMP.Location = New System.Drawing.Point(0, 16)
		Me.txtMP.MaxLength = 0
		Me.txtMP.Name = "txtMP"
		Me.txtMP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMP.Size = New System.Drawing.Size(213, 20)
		Me.txtMP.TabIndex = 64
		'
		'ucBtnMP
		'
		Me.ucBtnMP.ButtonDisabledPicture = Nothing
		Me.ucBtnMP.ButtonDownPicture = Nothing
		Me.ucBtnMP.ButtonState = False
		Me.ucBtnMP.ButtonUpPicture = Nothing
		Me.ucBtnMP.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnMP.Caption = "Caption"
		Me.ucBtnMP.CharSet = CType(0, Byte)
		Me.ucBtnMP.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnMP.ForeColorUp = 15592941
		Me.ucBtnMP.Location = New System.Drawing.Point(0, 44)
		Me.ucBtnMP.MouseIconPicture = Nothing
		Me.ucBtnMP.Name = "ucBtnMP"
		Me.ucBtnMP.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnMP.TabIndex = 65
		'
		'ucBtnMPClear
		'
		Me.ucBtnMPClear.ButtonDisabledPicture = Nothing
		Me.ucBtnMPClear.ButtonDownPicture = Nothing
		Me.ucBtnMPClear.ButtonState = False
		Me.ucBtnMPClear.ButtonUpPicture = Nothing
		Me.ucBtnMPClear.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnMPClear.Caption = "Caption"
		Me.ucBtnMPClear.CharSet = CType(0, Byte)
		Me.ucBtnMPClear.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnMPClear.ForeColorUp = 15592941
		Me.ucBtnMPClear.Location = New System.Drawing.Point(112, 44)
		Me.ucBtnMPClear.MouseIconPicture = Nothing
		Me.ucBtnMPClear.Name = "ucBtnMPClear"
		Me.ucBtnMPClear.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnMPClear.TabIndex = 66
		'
		'lblMP
		'
		Me.lblMP.BackColor = System.Drawing.Color.Transparent
		Me.lblMP.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMP.ForeColor = System.Drawing.Color.White
		Me.lblMP.Location = New System.Drawing.Point(0, 0)
		Me.lblMP.Name = "lblMP"
		Me.lblMP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMP.Size = New System.Drawing.Size(212, 13)
		Me.lblMP.TabIndex = 67
		Me.lblMP.Text = "lblMP"
		'
		'picAdminPwd
		'
		Me.picAdminPwd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picAdminPwd.Controls.Add(Me.ucBtnAdminPwdClear)
		Me.picAdminPwd.Controls.Add(Me.ucBtnAdminPwdSet)
		Me.picAdminPwd.Controls.Add(Me.lblAdminPwd)
		Me.picAdminPwd.Cursor = System.Windows.Forms.Cursors.Default
		Me.picAdminPwd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picAdminPwd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picAdminPwd.Location = New System.Drawing.Point(8, 92)
		Me.picAdminPwd.Name = "picAdminPwd"
		Me.picAdminPwd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picAdminPwd.Size = New System.Drawing.Size(217, 61)
		Me.picAdminPwd.TabIndex = 59
		Me.picAdminPwd.TabStop = True
		'
		'ucBtnAdminPwdClear
		'
		Me.ucBtnAdminPwdClear.ButtonDisabledPicture = Nothing
		Me.ucBtnAdminPwdClear.ButtonDownPicture = Nothing
		Me.ucBtnAdminPwdClear.ButtonState = False
		Me.ucBtnAdminPwdClear.ButtonUpPicture = Nothing
		Me.ucBtnAdminPwdClear.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnAdminPwdClear.Caption = "Caption"
		Me.ucBtnAdminPwdClear.CharSet = CType(0, Byte)
		Me.ucBtnAdminPwdClear.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnAdminPwdClear.ForeColorUp = 15592941
		Me.ucBtnAdminPwdClear.Location = New System.Drawing.Point(112, 28)
		Me.ucBtnAdminPwdClear.MouseIconPicture = Nothing
		Me.ucBtnAdminPwdClear.Name = "ucBtnAdminPwdClear"
		Me.ucBtnAdminPwdClear.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnAdminPwdClear.TabIndex = 61
		'
		'ucBtnAdminPwdSet
		'
		Me.ucBtnAdminPwdSet.ButtonDisabledPicture = Nothing
		Me.ucBtnAdminPwdSet.ButtonDownPicture = Nothing
		Me.ucBtnAdminPwdSet.ButtonState = False
		Me.ucBtnAdminPwdSet.ButtonUpPicture = Nothing
		Me.ucBtnAdminPwdSet.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnAdminPwdSet.Caption = "Caption"
		Me.ucBtnAdminPwdSet.CharSet = CType(0, Byte)
		Me.ucBtnAdminPwdSet.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnAdminPwdSet.ForeColorUp = 15592941
		Me.ucBtnAdminPwdSet.Location = New System.Drawing.Point(0, 28)
		Me.ucBtnAdminPwdSet.MouseIconPicture = Nothing
		Me.ucBtnAdminPwdSet.Name = "ucBtnAdminPwdSet"
		Me.ucBtnAdminPwdSet.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnAdminPwdSet.TabIndex = 62
		'
		'lblAdminPwd
		'
		Me.lblAdminPwd.BackColor = System.Drawing.Color.Transparent
		Me.lblAdminPwd.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAdminPwd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAdminPwd.ForeColor = System.Drawing.Color.White
		Me.lblAdminPwd.Location = New System.Drawing.Point(0, 4)
		Me.lblAdminPwd.Name = "lblAdminPwd"
		Me.lblAdminPwd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAdminPwd.Size = New System.Drawing.Size(217, 16)
		Me.lblAdminPwd.TabIndex = 60
		Me.lblAdminPwd.Text = "lblAdminPwd"
		'
		'picMixerControl
		'
		Me.picMixerControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picMixerControl.Controls.Add(Me.optMixerControlEnabled)
		Me.picMixerControl.Controls.Add(Me.optMixerControlDisabled)
		Me.picMixerControl.Cursor = System.Windows.Forms.Cursors.Default
		Me.picMixerControl.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picMixerControl.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picMixerControl.Location = New System.Drawing.Point(8, 324)
		Me.picMixerControl.Name = "picMixerControl"
		Me.picMixerControl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picMixerControl.Size = New System.Drawing.Size(217, 41)
		Me.picMixerControl.TabIndex = 54
		Me.picMixerControl.TabStop = True
		'
		'optMixerControlEnabled
		'
		Me.optMixerControlEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optMixerControlEnabled.Checked = True
		Me.optMixerControlEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optMixerControlEnabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optMixerControlEnabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optMixerControlEnabled.Location = New System.Drawing.Point(0, 0)
		Me.optMixerControlEnabled.Name = "optMixerControlEnabled"
		Me.optMixerControlEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optMixerControlEnabled.Size = New System.Drawing.Size(217, 17)
		Me.optMixerControlEnabled.TabIndex = 56
		Me.optMixerControlEnabled.TabStop = True
		Me.optMixerControlEnabled.Text = "optMixerControlEnabled"
		Me.optMixerControlEnabled.UseVisualStyleBackColor = False
		'
		'optMixerControlDisabled
		'
		Me.optMixerControlDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optMixerControlDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optMixerControlDisabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optMixerControlDisabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optMixerControlDisabled.Location = New System.Drawing.Point(0, 16)
		Me.optMixerControlDisabled.Name = "optMixerControlDisabled"
		Me.optMixerControlDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optMixerControlDisabled.Size = New System.Drawing.Size(217, 17)
		Me.optMixerControlDisabled.TabIndex = 55
		Me.optMixerControlDisabled.TabStop = True
		Me.optMixerControlDisabled.Text = "optMixerControlDisabled"
		Me.optMixerControlDisabled.UseVisualStyleBackColor = False
		'
		'picReplication
		'
		Me.picReplication.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picReplication.Controls.Add(Me.txtReplicationFolder)
		Me.picReplication.Controls.Add(Me.ucBtnClearFolderReplication)
		Me.picReplication.Controls.Add(Me.ucBtnSelectFolderReplication)
		Me.picReplication.Cursor = System.Windows.Forms.Cursors.Default
		Me.picReplication.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picReplication.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picReplication.Location = New System.Drawing.Point(8, 32)
		Me.picReplication.Name = "picReplication"
		Me.picReplication.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picReplication.Size = New System.Drawing.Size(217, 57)
		Me.picReplication.TabIndex = 47
		Me.picReplication.TabStop = True
		'
		'txtReplicationFolder
		'
		Me.txtReplicationFolder.AcceptsReturn = True
		Me.txtReplicationFolder.BackColor = System.Drawing.SystemColors.Window
		Me.txtReplicationFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtReplicationFolder.Cursor = System.Windows.Forms.Cursors.No
		Me.txtReplicationFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.txtReplicationFolder.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtReplicationFolder.Location = New System.Drawing.Point(0, 0)
		Me.txtReplicationFolder.MaxLength = 0
		Me.txtReplicationFolder.Name = "txtReplicationFolder"
		Me.txtReplicationFolder.ReadOnly = True
		Me.txtReplicationFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtReplicationFolder.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtReplicationFolder.Size = New System.Drawing.Size(217, 22)
		Me.txtReplicationFolder.TabIndex = 48
		Me.txtReplicationFolder.Text = "C:\Evnevel\Replication"
		Me.txtReplicationFolder.WordWrap = False
		'
		'ucBtnClearFolderReplication
		'
		Me.ucBtnClearFolderReplication.ButtonDisabledPicture = Nothing
		Me.ucBtnClearFolderReplication.ButtonDownPicture = Nothing
		Me.ucBtnClearFolderReplication.ButtonState = False
		Me.ucBtnClearFolderReplication.ButtonUpPicture = Nothing
		Me.ucBtnClearFolderReplication.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnClearFolderReplication.Caption = "Caption"
		Me.ucBtnClearFolderReplication.CharSet = CType(0, Byte)
		Me.ucBtnClearFolderReplication.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnClearFolderReplication.ForeColorUp = 15592941
		Me.ucBtnClearFolderReplication.Location = New System.Drawing.Point(112, 32)
		Me.ucBtnClearFolderReplication.MouseIconPicture = Nothing
		Me.ucBtnClearFolderReplication.Name = "ucBtnClearFolderReplication"
		Me.ucBtnClearFolderReplication.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnClearFolderReplication.TabIndex = 49
		'
		'ucBtnSelectFolderReplication
		'
		Me.ucBtnSelectFolderReplication.ButtonDisabledPicture = Nothing
		Me.ucBtnSelectFolderReplication.ButtonDownPicture = Nothing
		Me.ucBtnSelectFolderReplication.ButtonState = False
		Me.ucBtnSelectFolderReplication.ButtonUpPicture = Nothing
		Me.ucBtnSelectFolderReplication.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnSelectFolderReplication.Caption = "Caption"
		Me.ucBtnSelectFolderReplication.CharSet = CType(0, Byte)
		Me.ucBtnSelectFolderReplication.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnSelectFolderReplication.ForeColorUp = 15592941
		Me.ucBtnSelectFolderReplication.Location = New System.Drawing.Point(0, 32)
		Me.ucBtnSelectFolderReplication.MouseIconPicture = Nothing
		Me.ucBtnSelectFolderReplication.Name = "ucBtnSelectFolderReplication"
		Me.ucBtnSelectFolderReplication.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnSelectFolderReplication.TabIndex = 50
		'
		'picLanguage
		'
		Me.picLanguage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picLanguage.Controls.Add(Me.picDD)
		Me.picLanguage.Controls.Add(Me.txtComboBox)
		Me.picLanguage.Cursor = System.Windows.Forms.Cursors.Default
		Me.picLanguage.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picLanguage.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picLanguage.Location = New System.Drawing.Point(236, 32)
		Me.picLanguage.Name = "picLanguage"
		Me.picLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picLanguage.Size = New System.Drawing.Size(217, 33)
		Me.picLanguage.TabIndex = 45
		Me.picLanguage.TabStop = True
		'
		'picDD
		'
		Me.picDD.BackColor = System.Drawing.Color.White
		Me.picDD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picDD.Cursor = System.Windows.Forms.Cursors.Default
		Me.picDD.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picDD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDD.Location = New System.Drawing.Point(196, 4)
		Me.picDD.Name = "picDD"
		Me.picDD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picDD.Size = New System.Drawing.Size(16, 18)
		Me.picDD.TabIndex = 58
		Me.picDD.TabStop = False
		'
		'txtComboBox
		'
		Me.txtComboBox.AcceptsReturn = True
		Me.txtComboBox.BackColor = System.Drawing.SystemColors.Window
		Me.txtComboBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtComboBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtComboBox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.txtComboBox.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtComboBox.Location = New System.Drawing.Point(0, 0)
		Me.txtComboBox.MaxLength = 0
		Me.txtComboBox.Name = "txtComboBox"
		Me.txtComboBox.ReadOnly = True
		Me.txtComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtComboBox.Size = New System.Drawing.Size(216, 22)
		Me.txtComboBox.TabIndex = 46
		Me.txtComboBox.TabStop = False
		Me.txtComboBox.Text = "txtComboBox"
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
		Me.picStudentLogin.TabIndex = 42
		Me.picStudentLogin.TabStop = True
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
		Me.optLoginOff.TabIndex = 44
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
		Me.optLoginOn.TabIndex = 43
		Me.optLoginOn.TabStop = True
		Me.optLoginOn.Text = "optLoginOn"
		Me.optLoginOn.UseVisualStyleBackColor = False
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
		Me.List1.TabIndex = 41
		Me.List1.Visible = False
		'
		'picTeacherLogin
		'
		Me.picTeacherLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picTeacherLogin.Controls.Add(Me.optTeacherLoignEnabled)
		Me.picTeacherLogin.Controls.Add(Me.optTeacherLoignDisabled)
		Me.picTeacherLogin.Controls.Add(Me.lblTeacherLogin)
		Me.picTeacherLogin.Cursor = System.Windows.Forms.Cursors.Default
		Me.picTeacherLogin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picTeacherLogin.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picTeacherLogin.Location = New System.Drawing.Point(8, 160)
		Me.picTeacherLogin.Name = "picTeacherLogin"
		Me.picTeacherLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picTeacherLogin.Size = New System.Drawing.Size(217, 61)
		Me.picTeacherLogin.TabIndex = 37
		Me.picTeacherLogin.TabStop = True
		'
		'optTeacherLoignEnabled
		'
		Me.optTeacherLoignEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optTeacherLoignEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTeacherLoignEnabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optTeacherLoignEnabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optTeacherLoignEnabled.Location = New System.Drawing.Point(0, 36)
		Me.optTeacherLoignEnabled.Name = "optTeacherLoignEnabled"
		Me.optTeacherLoignEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTeacherLoignEnabled.Size = New System.Drawing.Size(213, 17)
		Me.optTeacherLoignEnabled.TabIndex = 39
		Me.optTeacherLoignEnabled.TabStop = True
		Me.optTeacherLoignEnabled.Text = "optTeacherLoignEnabled"
		Me.optTeacherLoignEnabled.UseVisualStyleBackColor = False
		'
		'optTeacherLoignDisabled
		'
		Me.optTeacherLoignDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optTeacherLoignDisabled.Checked = True
		Me.optTeacherLoignDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTeacherLoignDisabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optTeacherLoignDisabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optTeacherLoignDisabled.Location = New System.Drawing.Point(0, 16)
		Me.optTeacherLoignDisabled.Name = "optTeacherLoignDisabled"
		Me.optTeacherLoignDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTeacherLoignDisabled.Size = New System.Drawing.Size(213, 17)
		Me.optTeacherLoignDisabled.TabIndex = 38
		Me.optTeacherLoignDisabled.TabStop = True
		Me.optTeacherLoignDisabled.Text = "optTeacherLoignDisabled"
		Me.optTeacherLoignDisabled.UseVisualStyleBackColor = False
		'
		'lblTeacherLogin
		'
		Me.lblTeacherLogin.BackColor = System.Drawing.Color.Transparent
		Me.lblTeacherLogin.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTeacherLogin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTeacherLogin.ForeColor = System.Drawing.Color.White
		Me.lblTeacherLogin.Location = New System.Drawing.Point(0, 0)
		Me.lblTeacherLogin.Name = "lblTeacherLogin"
		Me.lblTeacherLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTeacherLogin.Size = New System.Drawing.Size(217, 13)
		Me.lblTeacherLogin.TabIndex = 40
		Me.lblTeacherLogin.Text = "lblTeacherLogin"
		'
		'lblMixerControl
		'
		Me.lblMixerControl.BackColor = System.Drawing.Color.Transparent
		Me.lblMixerControl.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMixerControl.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMixerControl.ForeColor = System.Drawing.Color.White
		Me.lblMixerControl.Location = New System.Drawing.Point(8, 312)
		Me.lblMixerControl.Name = "lblMixerControl"
		Me.lblMixerControl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMixerControl.Size = New System.Drawing.Size(217, 11)
		Me.lblMixerControl.TabIndex = 57
		Me.lblMixerControl.Text = "lblMixerControl"
		'
		'lblSelectReplicationFolder
		'
		Me.lblSelectReplicationFolder.BackColor = System.Drawing.Color.Transparent
		Me.lblSelectReplicationFolder.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSelectReplicationFolder.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelectReplicationFolder.ForeColor = System.Drawing.Color.White
		Me.lblSelectReplicationFolder.Location = New System.Drawing.Point(4, 16)
		Me.lblSelectReplicationFolder.Name = "lblSelectReplicationFolder"
		Me.lblSelectReplicationFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSelectReplicationFolder.Size = New System.Drawing.Size(221, 17)
		Me.lblSelectReplicationFolder.TabIndex = 53
		Me.lblSelectReplicationFolder.Text = "lblSelectReplicationFolder"
		'
		'lblSelectLanguage
		'
		Me.lblSelectLanguage.BackColor = System.Drawing.Color.Transparent
		Me.lblSelectLanguage.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSelectLanguage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelectLanguage.ForeColor = System.Drawing.Color.White
		Me.lblSelectLanguage.Location = New System.Drawing.Point(236, 12)
		Me.lblSelectLanguage.Name = "lblSelectLanguage"
		Me.lblSelectLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSelectLanguage.Size = New System.Drawing.Size(217, 21)
		Me.lblSelectLanguage.TabIndex = 52
		Me.lblSelectLanguage.Text = "lblSelectLanguage"
		'
		'_lblStudentLogin_0
		'
		Me._lblStudentLogin_0.AutoSize = True
		Me._lblStudentLogin_0.BackColor = System.Drawing.Color.Transparent
		Me._lblStudentLogin_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblStudentLogin_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblStudentLogin_0.ForeColor = System.Drawing.Color.White
		Me.lblStudentLogin.SetIndex(Me._lblStudentLogin_0, CType(0, Short))
		Me._lblStudentLogin_0.Location = New System.Drawing.Point(112, 508)
		Me._lblStudentLogin_0.Name = "_lblStudentLogin_0"
		Me._lblStudentLogin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblStudentLogin_0.Size = New System.Drawing.Size(94, 14)
		Me._lblStudentLogin_0.TabIndex = 51
		Me._lblStudentLogin_0.Text = "lblStudentLogin"
		Me._lblStudentLogin_0.Visible = False
		'
		'_frmSheet_3
		'
		Me._frmSheet_3.BackColor = System.Drawing.SystemColors.ScrollBar
		Me._frmSheet_3.Controls.Add(Me.frmRemoteDirectory)
		Me._frmSheet_3.Controls.Add(Me.picPodcastRSSPath)
		Me._frmSheet_3.Controls.Add(Me.picPodcastLoginPwd)
		Me._frmSheet_3.Controls.Add(Me.picPodcastLoginName)
		Me._frmSheet_3.Controls.Add(Me.Picture8)
		Me._frmSheet_3.Controls.Add(Me.picPodcastProtocol)
		Me._frmSheet_3.Controls.Add(Me.picPodcastServerAddress)
		Me._frmSheet_3.Controls.Add(Me.picPodcastFeature)
		Me._frmSheet_3.Controls.Add(Me.Label7)
		Me._frmSheet_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._frmSheet_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.frmSheet.SetIndex(Me._frmSheet_3, CType(3, Short))
		Me._frmSheet_3.Location = New System.Drawing.Point(548, 224)
		Me._frmSheet_3.Name = "_frmSheet_3"
		Me._frmSheet_3.Padding = New System.Windows.Forms.Padding(0)
		Me._frmSheet_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._frmSheet_3.Size = New System.Drawing.Size(461, 461)
		Me._frmSheet_3.TabIndex = 4
		Me._frmSheet_3.TabStop = False
		Me._frmSheet_3.Visible = False
		'
		'frmRemoteDirectory
		'
		Me.frmRemoteDirectory.BackColor = System.Drawing.SystemColors.Window
		Me.frmRemoteDirectory.Controls.Add(Me.lstRD)
		Me.frmRemoteDirectory.Controls.Add(Me.ucBtnPodcastRDAdd)
		Me.frmRemoteDirectory.Controls.Add(Me.ucBtnPodcastRDDelete)
		Me.frmRemoteDirectory.Controls.Add(Me.ucBtnPodcastRDEdit)
		Me.frmRemoteDirectory.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmRemoteDirectory.ForeColor = System.Drawing.SystemColors.WindowText
		Me.frmRemoteDirectory.Location = New System.Drawing.Point(8, 268)
		Me.frmRemoteDirectory.Name = "frmRemoteDirectory"
		Me.frmRemoteDirectory.Padding = New System.Windows.Forms.Padding(0)
		Me.frmRemoteDirectory.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmRemoteDirectory.Size = New System.Drawing.Size(445, 185)
		Me.frmRemoteDirectory.TabIndex = 34
		Me.frmRemoteDirectory.TabStop = False
		Me.frmRemoteDirectory.Text = "frmRemoteDirectory"
		'
		'lstRD
		'
		Me.lstRD.BackColor = System.Drawing.SystemColors.Window
		Me.lstRD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstRD.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstRD.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstRD.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstRD.ItemHeight = 14
		Me.lstRD.Location = New System.Drawing.Point(144, 20)
		Me.lstRD.Name = "lstRD"
		Me.lstRD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstRD.Size = New System.Drawing.Size(277, 142)
		Me.lstRD.TabIndex = 19
		'
		'ucBtnPodcastRDAdd
		'
		Me.ucBtnPodcastRDAdd.ButtonDisabledPicture = Nothing
		Me.ucBtnPodcastRDAdd.ButtonDownPicture = Nothing
		Me.ucBtnPodcastRDAdd.ButtonState = False
		Me.ucBtnPodcastRDAdd.ButtonUpPicture = Nothing
		Me.ucBtnPodcastRDAdd.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnPodcastRDAdd.Caption = "Caption"
		Me.ucBtnPodcastRDAdd.CharSet = CType(0, Byte)
		Me.ucBtnPodcastRDAdd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnPodcastRDAdd.ForeColorUp = 15592941
		Me.ucBtnPodcastRDAdd.Location = New System.Drawing.Point(16, 24)
		Me.ucBtnPodcastRDAdd.MouseIconPicture = Nothing
		Me.ucBtnPodcastRDAdd.Name = "ucBtnPodcastRDAdd"
		Me.ucBtnPodcastRDAdd.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnPodcastRDAdd.TabIndex = 16
		'
		'ucBtnPodcastRDDelete
		'
		Me.ucBtnPodcastRDDelete.ButtonDisabledPicture = Nothing
		Me.ucBtnPodcastRDDelete.ButtonDownPicture = Nothing
		Me.ucBtnPodcastRDDelete.ButtonState = False
		Me.ucBtnPodcastRDDelete.ButtonUpPicture = Nothing
		Me.ucBtnPodcastRDDelete.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnPodcastRDDelete.Caption = "Caption"
		Me.ucBtnPodcastRDDelete.CharSet = CType(0, Byte)
		Me.ucBtnPodcastRDDelete.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnPodcastRDDelete.ForeColorUp = 15592941
		Me.ucBtnPodcastRDDelete.Location = New System.Drawing.Point(16, 48)
		Me.ucBtnPodcastRDDelete.MouseIconPicture = Nothing
		Me.ucBtnPodcastRDDelete.Name = "ucBtnPodcastRDDelete"
		Me.ucBtnPodcastRDDelete.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnPodcastRDDelete.TabIndex = 17
		'
		'ucBtnPodcastRDEdit
		'
		Me.ucBtnPodcastRDEdit.ButtonDisabledPicture = Nothing
		Me.ucBtnPodcastRDEdit.ButtonDownPicture = Nothing
		Me.ucBtnPodcastRDEdit.ButtonState = False
		Me.ucBtnPodcastRDEdit.ButtonUpPicture = Nothing
		Me.ucBtnPodcastRDEdit.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnPodcastRDEdit.Caption = "Caption"
		Me.ucBtnPodcastRDEdit.CharSet = CType(0, Byte)
		Me.ucBtnPodcastRDEdit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnPodcastRDEdit.ForeColorUp = 15592941
		Me.ucBtnPodcastRDEdit.Location = New System.Drawing.Point(16, 72)
		Me.ucBtnPodcastRDEdit.MouseIconPicture = Nothing
		Me.ucBtnPodcastRDEdit.Name = "ucBtnPodcastRDEdit"
		Me.ucBtnPodcastRDEdit.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnPodcastRDEdit.TabIndex = 18
		'
		'picPodcastRSSPath
		'
		Me.picPodcastRSSPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picPodcastRSSPath.Controls.Add(Me.txtRSSPath)
		Me.picPodcastRSSPath.Controls.Add(Me.lblRSSPath)
		Me.picPodcastRSSPath.Cursor = System.Windows.Forms.Cursors.Default
		Me.picPodcastRSSPath.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picPodcastRSSPath.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picPodcastRSSPath.Location = New System.Drawing.Point(8, 216)
		Me.picPodcastRSSPath.Name = "picPodcastRSSPath"
		Me.picPodcastRSSPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picPodcastRSSPath.Size = New System.Drawing.Size(217, 41)
		Me.picPodcastRSSPath.TabIndex = 32
		Me.picPodcastRSSPath.TabStop = True
		'
		'txtRSSPath
		'
		Me.txtRSSPath.AcceptsReturn = True
		Me.txtRSSPath.BackColor = System.Drawing.SystemColors.Window
		Me.txtRSSPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtRSSPath.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRSSPath.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRSSPath.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRSSPath.Location = New System.Drawing.Point(4, 16)
		Me.txtRSSPath.MaxLength = 0
		Me.txtRSSPath.Name = "txtRSSPath"
		Me.txtRSSPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRSSPath.Size = New System.Drawing.Size(133, 20)
		Me.txtRSSPath.TabIndex = 15
		Me.txtRSSPath.Text = "txtRSSPath"
		'
		'lblRSSPath
		'
		Me.lblRSSPath.BackColor = System.Drawing.Color.Transparent
		Me.lblRSSPath.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRSSPath.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRSSPath.ForeColor = System.Drawing.Color.White
		Me.lblRSSPath.Location = New System.Drawing.Point(4, 0)
		Me.lblRSSPath.Name = "lblRSSPath"
		Me.lblRSSPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRSSPath.Size = New System.Drawing.Size(213, 14)
		Me.lblRSSPath.TabIndex = 33
		Me.lblRSSPath.Text = "lblRSSPath"
		'
		'picPodcastLoginPwd
		'
		Me.picPodcastLoginPwd.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picPodcastLoginPwd.Controls.Add(Me.txtLoginPassword)
		Me.picPodcastLoginPwd.Controls.Add(Me.lblLoginPassword)
		Me.picPodcastLoginPwd.Cursor = System.Windows.Forms.Cursors.Default
		Me.picPodcastLoginPwd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picPodcastLoginPwd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picPodcastLoginPwd.Location = New System.Drawing.Point(8, 172)
		Me.picPodcastLoginPwd.Name = "picPodcastLoginPwd"
		Me.picPodcastLoginPwd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picPodcastLoginPwd.Size = New System.Drawing.Size(217, 41)
		Me.picPodcastLoginPwd.TabIndex = 30
		Me.picPodcastLoginPwd.TabStop = True
		'
		'txtLoginPassword
		'
		Me.txtLoginPassword.AcceptsReturn = True
		Me.txtLoginPassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtLoginPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtLoginPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLoginPassword.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLoginPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLoginPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtLoginPassword.Location = New System.Drawing.Point(4, 16)
		Me.txtLoginPassword.MaxLength = 0
		Me.txtLoginPassword.Name = "txtLoginPassword"
		Me.txtLoginPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtLoginPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLoginPassword.Size = New System.Drawing.Size(133, 20)
		Me.txtLoginPassword.TabIndex = 14
		Me.txtLoginPassword.Text = "txtLoginPassword"
		'
		'lblLoginPassword
		'
		Me.lblLoginPassword.BackColor = System.Drawing.Color.Transparent
		Me.lblLoginPassword.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLoginPassword.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLoginPassword.ForeColor = System.Drawing.Color.White
		Me.lblLoginPassword.Location = New System.Drawing.Point(4, 0)
		Me.lblLoginPassword.Name = "lblLoginPassword"
		Me.lblLoginPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLoginPassword.Size = New System.Drawing.Size(213, 14)
		Me.lblLoginPassword.TabIndex = 31
		Me.lblLoginPassword.Text = "lblLoginPassword"
		'
		'picPodcastLoginName
		'
		Me.picPodcastLoginName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picPodcastLoginName.Controls.Add(Me.txtLoginName)
		Me.picPodcastLoginName.Controls.Add(Me.lblLoginName)
		Me.picPodcastLoginName.Cursor = System.Windows.Forms.Cursors.Default
		Me.picPodcastLoginName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picPodcastLoginName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picPodcastLoginName.Location = New System.Drawing.Point(8, 128)
		Me.picPodcastLoginName.Name = "picPodcastLoginName"
		Me.picPodcastLoginName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picPodcastLoginName.Size = New System.Drawing.Size(217, 41)
		Me.picPodcastLoginName.TabIndex = 28
		Me.picPodcastLoginName.TabStop = True
		'
		'txtLoginName
		'
		Me.txtLoginName.AcceptsReturn = True
		Me.txtLoginName.BackColor = System.Drawing.SystemColors.Window
		Me.txtLoginName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtLoginName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLoginName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLoginName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLoginName.Location = New System.Drawing.Point(4, 16)
		Me.txtLoginName.MaxLength = 0
		Me.txtLoginName.Name = "txtLoginName"
		Me.txtLoginName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLoginName.Size = New System.Drawing.Size(133, 20)
		Me.txtLoginName.TabIndex = 13
		Me.txtLoginName.Text = "txtLoginName"
		'
		'lblLoginName
		'
		Me.lblLoginName.BackColor = System.Drawing.Color.Transparent
		Me.lblLoginName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLoginName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLoginName.ForeColor = System.Drawing.Color.White
		Me.lblLoginName.Location = New System.Drawing.Point(4, 0)
		Me.lblLoginName.Name = "lblLoginName"
		Me.lblLoginName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLoginName.Size = New System.Drawing.Size(213, 14)
		Me.lblLoginName.TabIndex = 29
		Me.lblLoginName.Text = "lblLoginName"
		'
		'Picture8
		'
		Me.Picture8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Picture8.Controls.Add(Me.Option12)
		Me.Picture8.Controls.Add(Me.Option11)
		Me.Picture8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture8.Location = New System.Drawing.Point(108, 520)
		Me.Picture8.Name = "Picture8"
		Me.Picture8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture8.Size = New System.Drawing.Size(217, 41)
		Me.Picture8.TabIndex = 23
		Me.Picture8.TabStop = True
		Me.Picture8.Visible = False
		'
		'Option12
		'
		Me.Option12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Option12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Option12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Option12.Location = New System.Drawing.Point(0, 16)
		Me.Option12.Name = "Option12"
		Me.Option12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option12.Size = New System.Drawing.Size(217, 17)
		Me.Option12.TabIndex = 25
		Me.Option12.TabStop = True
		Me.Option12.Text = "optLoginOff"
		Me.Option12.UseVisualStyleBackColor = False
		'
		'Option11
		'
		Me.Option11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Option11.Checked = True
		Me.Option11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Option11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Option11.Location = New System.Drawing.Point(0, 0)
		Me.Option11.Name = "Option11"
		Me.Option11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option11.Size = New System.Drawing.Size(217, 17)
		Me.Option11.TabIndex = 24
		Me.Option11.TabStop = True
		Me.Option11.Text = "optLoginOn"
		Me.Option11.UseVisualStyleBackColor = False
		'
		'picPodcastProtocol
		'
		Me.picPodcastProtocol.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picPodcastProtocol.Controls.Add(Me.optFTPNotSecure)
		Me.picPodcastProtocol.Controls.Add(Me.optFTPSecure)
		Me.picPodcastProtocol.Controls.Add(Me.lblProtocol)
		Me.picPodcastProtocol.Cursor = System.Windows.Forms.Cursors.Default
		Me.picPodcastProtocol.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picPodcastProtocol.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picPodcastProtocol.Location = New System.Drawing.Point(8, 16)
		Me.picPodcastProtocol.Name = "picPodcastProtocol"
		Me.picPodcastProtocol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picPodcastProtocol.Size = New System.Drawing.Size(217, 61)
		Me.picPodcastProtocol.TabIndex = 21
		Me.picPodcastProtocol.TabStop = True
		'
		'optFTPNotSecure
		'
		Me.optFTPNotSecure.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optFTPNotSecure.Checked = True
		Me.optFTPNotSecure.Cursor = System.Windows.Forms.Cursors.Default
		Me.optFTPNotSecure.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optFTPNotSecure.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optFTPNotSecure.Location = New System.Drawing.Point(0, 16)
		Me.optFTPNotSecure.Name = "optFTPNotSecure"
		Me.optFTPNotSecure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optFTPNotSecure.Size = New System.Drawing.Size(185, 17)
		Me.optFTPNotSecure.TabIndex = 6
		Me.optFTPNotSecure.TabStop = True
		Me.optFTPNotSecure.Text = "optFTPNotSecure"
		Me.optFTPNotSecure.UseVisualStyleBackColor = False
		'
		'optFTPSecure
		'
		Me.optFTPSecure.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optFTPSecure.Cursor = System.Windows.Forms.Cursors.Default
		Me.optFTPSecure.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optFTPSecure.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optFTPSecure.Location = New System.Drawing.Point(0, 36)
		Me.optFTPSecure.Name = "optFTPSecure"
		Me.optFTPSecure.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optFTPSecure.Size = New System.Drawing.Size(185, 17)
		Me.optFTPSecure.TabIndex = 8
		Me.optFTPSecure.TabStop = True
		Me.optFTPSecure.Text = "optFTPSecure"
		Me.optFTPSecure.UseVisualStyleBackColor = False
		'
		'lblProtocol
		'
		Me.lblProtocol.BackColor = System.Drawing.Color.Transparent
		Me.lblProtocol.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProtocol.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProtocol.ForeColor = System.Drawing.Color.White
		Me.lblProtocol.Location = New System.Drawing.Point(0, 0)
		Me.lblProtocol.Name = "lblProtocol"
		Me.lblProtocol.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProtocol.Size = New System.Drawing.Size(217, 14)
		Me.lblProtocol.TabIndex = 22
		Me.lblProtocol.Text = "lblProtocol"
		'
		'picPodcastServerAddress
		'
		Me.picPodcastServerAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picPodcastServerAddress.Controls.Add(Me.txtServerPort)
		Me.picPodcastServerAddress.Controls.Add(Me.txtServerAddress)
		Me.picPodcastServerAddress.Controls.Add(Me.lblServerAddress)
		Me.picPodcastServerAddress.Cursor = System.Windows.Forms.Cursors.Default
		Me.picPodcastServerAddress.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picPodcastServerAddress.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picPodcastServerAddress.Location = New System.Drawing.Point(8, 84)
		Me.picPodcastServerAddress.Name = "picPodcastServerAddress"
		Me.picPodcastServerAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picPodcastServerAddress.Size = New System.Drawing.Size(217, 41)
		Me.picPodcastServerAddress.TabIndex = 9
		Me.picPodcastServerAddress.TabStop = True
		'
		'txtServerPort
		'
		Me.txtServerPort.AcceptsReturn = True
		Me.txtServerPort.BackColor = System.Drawing.SystemColors.Window
		Me.txtServerPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtServerPort.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtServerPort.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtServerPort.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtServerPort.Location = New System.Drawing.Point(100, 16)
		Me.txtServerPort.MaxLength = 0
		Me.txtServerPort.Name = "txtServerPort"
		Me.txtServerPort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtServerPort.Size = New System.Drawing.Size(37, 20)
		Me.txtServerPort.TabIndex = 35
		Me.txtServerPort.Text = "txtServerPort"
		'
		'txtServerAddress
		'
		Me.txtServerAddress.AcceptsReturn = True
		Me.txtServerAddress.BackColor = System.Drawing.SystemColors.Window
		Me.txtServerAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtServerAddress.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtServerAddress.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtServerAddress.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtServerAddress.Location = New System.Drawing.Point(4, 16)
		Me.txtServerAddress.MaxLength = 0
		Me.txtServerAddress.Name = "txtServerAddress"
		Me.txtServerAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtServerAddress.Size = New System.Drawing.Size(93, 20)
		Me.txtServerAddress.TabIndex = 12
		Me.txtServerAddress.Text = "txtServerAddress"
		'
		'lblServerAddress
		'
		Me.lblServerAddress.BackColor = System.Drawing.Color.Transparent
		Me.lblServerAddress.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblServerAddress.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblServerAddress.ForeColor = System.Drawing.Color.White
		Me.lblServerAddress.Location = New System.Drawing.Point(4, 0)
		Me.lblServerAddress.Name = "lblServerAddress"
		Me.lblServerAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblServerAddress.Size = New System.Drawing.Size(213, 14)
		Me.lblServerAddress.TabIndex = 20
		Me.lblServerAddress.Text = "lblServerAddress"
		'
		'picPodcastFeature
		'
		Me.picPodcastFeature.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picPodcastFeature.Controls.Add(Me.optPodcastFeatureDisabled)
		Me.picPodcastFeature.Controls.Add(Me.optPodcastFeatureEnabled)
		Me.picPodcastFeature.Controls.Add(Me.lblPodcastFeature)
		Me.picPodcastFeature.Cursor = System.Windows.Forms.Cursors.Default
		Me.picPodcastFeature.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picPodcastFeature.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picPodcastFeature.Location = New System.Drawing.Point(232, 16)
		Me.picPodcastFeature.Name = "picPodcastFeature"
		Me.picPodcastFeature.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picPodcastFeature.Size = New System.Drawing.Size(217, 61)
		Me.picPodcastFeature.TabIndex = 5
		Me.picPodcastFeature.TabStop = True
		'
		'optPodcastFeatureDisabled
		'
		Me.optPodcastFeatureDisabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optPodcastFeatureDisabled.Checked = True
		Me.optPodcastFeatureDisabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPodcastFeatureDisabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optPodcastFeatureDisabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optPodcastFeatureDisabled.Location = New System.Drawing.Point(0, 16)
		Me.optPodcastFeatureDisabled.Name = "optPodcastFeatureDisabled"
		Me.optPodcastFeatureDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPodcastFeatureDisabled.Size = New System.Drawing.Size(213, 17)
		Me.optPodcastFeatureDisabled.TabIndex = 10
		Me.optPodcastFeatureDisabled.TabStop = True
		Me.optPodcastFeatureDisabled.Text = "optPodcastFeatureDisabled"
		Me.optPodcastFeatureDisabled.UseVisualStyleBackColor = False
		'
		'optPodcastFeatureEnabled
		'
		Me.optPodcastFeatureEnabled.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optPodcastFeatureEnabled.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPodcastFeatureEnabled.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optPodcastFeatureEnabled.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optPodcastFeatureEnabled.Location = New System.Drawing.Point(0, 36)
		Me.optPodcastFeatureEnabled.Name = "optPodcastFeatureEnabled"
		Me.optPodcastFeatureEnabled.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPodcastFeatureEnabled.Size = New System.Drawing.Size(213, 17)
		Me.optPodcastFeatureEnabled.TabIndex = 11
		Me.optPodcastFeatureEnabled.TabStop = True
		Me.optPodcastFeatureEnabled.Text = "optPodcastFeatureEnabled"
		Me.optPodcastFeatureEnabled.UseVisualStyleBackColor = False
		'
		'lblPodcastFeature
		'
		Me.lblPodcastFeature.BackColor = System.Drawing.Color.Transparent
		Me.lblPodcastFeature.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPodcastFeature.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPodcastFeature.ForeColor = System.Drawing.Color.White
		Me.lblPodcastFeature.Location = New System.Drawing.Point(0, 0)
		Me.lblPodcastFeature.Name = "lblPodcastFeature"
		Me.lblPodcastFeature.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPodcastFeature.Size = New System.Drawing.Size(217, 14)
		Me.lblPodcastFeature.TabIndex = 7
		Me.lblPodcastFeature.Text = "lblPodcastFeature"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.Color.White
		Me.Label7.Location = New System.Drawing.Point(112, 508)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(94, 14)
		Me.Label7.TabIndex = 26
		Me.Label7.Text = "lblStudentLogin"
		Me.Label7.Visible = False
		'
		'ucBtnOK
		'
		Me.ucBtnOK.ButtonDisabledPicture = Nothing
		Me.ucBtnOK.ButtonDownPicture = Nothing
		Me.ucBtnOK.ButtonState = False
		Me.ucBtnOK.ButtonUpPicture = Nothing
		Me.ucBtnOK.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnOK.Caption = "Caption"
		Me.ucBtnOK.CharSet = CType(0, Byte)
		Me.ucBtnOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnOK.ForeColorUp = 15592941
		Me.ucBtnOK.Location = New System.Drawing.Point(128, 520)
		Me.ucBtnOK.MouseIconPicture = Nothing
		Me.ucBtnOK.Name = "ucBtnOK"
		Me.ucBtnOK.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnOK.TabIndex = 0
		'
		'ucBtnCancel
		'
		Me.ucBtnCancel.ButtonDisabledPicture = Nothing
		Me.ucBtnCancel.ButtonDownPicture = Nothing
		Me.ucBtnCancel.ButtonState = False
		Me.ucBtnCancel.ButtonUpPicture = Nothing
		Me.ucBtnCancel.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnCancel.Caption = "Caption"
		Me.ucBtnCancel.CharSet = CType(0, Byte)
		Me.ucBtnCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnCancel.ForeColorUp = 15592941
		Me.ucBtnCancel.Location = New System.Drawing.Point(236, 520)
		Me.ucBtnCancel.MouseIconPicture = Nothing
		Me.ucBtnCancel.Name = "ucBtnCancel"
		Me.ucBtnCancel.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnCancel.TabIndex = 1
		'
		'ucBtnSheet0
		'
		Me.ucBtnSheet0.ButtonDisabledPicture = Nothing
		Me.ucBtnSheet0.ButtonDownPicture = Nothing
		Me.ucBtnSheet0.ButtonState = False
		Me.ucBtnSheet0.ButtonUpPicture = Nothing
		Me.ucBtnSheet0.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnSheet0.Caption = "Caption"
		Me.ucBtnSheet0.CharSet = CType(0, Byte)
		Me.ucBtnSheet0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnSheet0.ForeColorUp = 15592941
		Me.ucBtnSheet0.Location = New System.Drawing.Point(4, 24)
		Me.ucBtnSheet0.MouseIconPicture = Nothing
		Me.ucBtnSheet0.Name = "ucBtnSheet0"
		Me.ucBtnSheet0.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnSheet0.TabIndex = 3
		'
		'ucBtnSheet3
		'
		Me.ucBtnSheet3.ButtonDisabledPicture = Nothing
		Me.ucBtnSheet3.ButtonDownPicture = Nothing
		Me.ucBtnSheet3.ButtonState = False
		Me.ucBtnSheet3.ButtonUpPicture = Nothing
		Me.ucBtnSheet3.ButtonUpStatus = Lab100PicButton.BUTTON_UP_STATUS_CONSTANTS.PICTURE_BUTTON
		Me.ucBtnSheet3.Caption = "Caption"
		Me.ucBtnSheet3.CharSet = CType(0, Byte)
		Me.ucBtnSheet3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnSheet3.ForeColorUp = 15592941
		Me.ucBtnSheet3.Location = New System.Drawing.Point(108, 24)
		Me.ucBtnSheet3.MouseIconPicture = Nothing
		Me.ucBtnSheet3.Name = "ucBtnSheet3"
		Me.ucBtnSheet3.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnSheet3.TabIndex = 27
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
		Me.lblTitle.TabIndex = 2
		Me.lblTitle.Text = "lblTitle"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmProperties
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(1107, 813)
		Me.ControlBox = False
		Me.Controls.Add(Me.ucButtonViewLog)
		Me.Controls.Add(Me._frmSheet_0)
		Me.Controls.Add(Me._frmSheet_3)
		Me.Controls.Add(Me.ucBtnOK)
		Me.Controls.Add(Me.ucBtnCancel)
		Me.Controls.Add(Me.ucBtnSheet0)
		Me.Controls.Add(Me.ucBtnSheet3)
		Me.Controls.Add(Me.lblTitle)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmProperties"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "lblSelectLanguage"
		CType(Me.ucButtonViewLog, System.ComponentModel.ISupportInitialize).EndInit()
		Me._frmSheet_0.ResumeLayout(False)
		Me._frmSheet_0.PerformLayout()
		Me.picStudLogin.ResumeLayout(False)
		Me.picKB.ResumeLayout(False)
		Me.picKB.PerformLayout()
		Me.picWebHelp.ResumeLayout(False)
		Me.picWebHelp.PerformLayout()
		Me.picMP.ResumeLayout(False)
		Me.picMP.PerformLayout()
		CType(Me.ucBtnMP, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnMPClear, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picAdminPwd.ResumeLayout(False)
		CType(Me.ucBtnAdminPwdClear, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnAdminPwdSet, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picMixerControl.ResumeLayout(False)
		Me.picReplication.ResumeLayout(False)
		Me.picReplication.PerformLayout()
		CType(Me.ucBtnClearFolderReplication, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnSelectFolderReplication, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picLanguage.ResumeLayout(False)
		Me.picLanguage.PerformLayout()
		CType(Me.picDD, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picStudentLogin.ResumeLayout(False)
		Me.picTeacherLogin.ResumeLayout(False)
		Me._frmSheet_3.ResumeLayout(False)
		Me._frmSheet_3.PerformLayout()
		Me.frmRemoteDirectory.ResumeLayout(False)
		CType(Me.ucBtnPodcastRDAdd, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnPodcastRDDelete, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnPodcastRDEdit, System.ComponentModel.ISupportInitialize).EndInit()
		Me.picPodcastRSSPath.ResumeLayout(False)
		Me.picPodcastRSSPath.PerformLayout()
		Me.picPodcastLoginPwd.ResumeLayout(False)
		Me.picPodcastLoginPwd.PerformLayout()
		Me.picPodcastLoginName.ResumeLayout(False)
		Me.picPodcastLoginName.PerformLayout()
		Me.Picture8.ResumeLayout(False)
		Me.picPodcastProtocol.ResumeLayout(False)
		Me.picPodcastServerAddress.ResumeLayout(False)
		Me.picPodcastServerAddress.PerformLayout()
		Me.picPodcastFeature.ResumeLayout(False)
		CType(Me.ucBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnSheet0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnSheet3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.frmSheet, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblStudentLogin, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
