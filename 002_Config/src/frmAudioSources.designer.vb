<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAudioSources
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		AddHandler Load, AddressOf frmAudioSources_Load
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents lblCurrent As System.Windows.Forms.Label
	Public WithEvents lblSet As System.Windows.Forms.Label
	Public WithEvents lblType As System.Windows.Forms.Label
	Public WithEvents lblSTSPorts As System.Windows.Forms.Label
	Public WithEvents frmTitles As System.Windows.Forms.GroupBox
	Public WithEvents lstCombo As System.Windows.Forms.ListBox
	Public WithEvents _cboPortNr2_0 As System.Windows.Forms.ComboBox
	Public WithEvents _picCombo_0 As System.Windows.Forms.PictureBox
	Public WithEvents _txtCombo_0 As System.Windows.Forms.TextBox
	Public WithEvents _cboVideoSrc_0 As System.Windows.Forms.ComboBox
	Public WithEvents _cboSourceType_0 As System.Windows.Forms.ComboBox
	Public WithEvents _txtCurrentPort_0 As System.Windows.Forms.TextBox
	Public WithEvents _cboPortNr_0 As System.Windows.Forms.ComboBox
	Public WithEvents _txtSourceNames_0 As System.Windows.Forms.TextBox
	Public WithEvents frmSources As System.Windows.Forms.GroupBox
	Public WithEvents ctrScroll1 As Config.ctrScroll
	Public WithEvents txtMsuPath As System.Windows.Forms.TextBox
	Public WithEvents _cboStud1_0 As System.Windows.Forms.ComboBox
	Public WithEvents _cboStud2_0 As System.Windows.Forms.ComboBox
	Public WithEvents frmInterpreter As System.Windows.Forms.GroupBox
	Public WithEvents _lstDelegates_0 As System.Windows.Forms.ListBox
	Public WithEvents frmDelegates As System.Windows.Forms.GroupBox
	Public WithEvents cmbMSUTest As System.Windows.Forms.Button
	Public WithEvents txtPassword As System.Windows.Forms.TextBox
	Public WithEvents txtUserName As System.Windows.Forms.TextBox
	Public WithEvents lblPassword As System.Windows.Forms.Label
	Public WithEvents lblUserName As System.Windows.Forms.Label
	Public WithEvents frmMSU As System.Windows.Forms.GroupBox
	Public WithEvents cboVideoSrcMSU As System.Windows.Forms.ComboBox
	Public WithEvents cboVideoSrcNone As System.Windows.Forms.ComboBox
	Public WithEvents cboVideoSrcTeacher As System.Windows.Forms.ComboBox
	Public WithEvents cboVideoSrcStudent As System.Windows.Forms.ComboBox
	Public WithEvents txtMSUAlias As System.Windows.Forms.TextBox
	Public WithEvents txtNone As System.Windows.Forms.TextBox
	Public WithEvents txtTeacher As System.Windows.Forms.TextBox
	Public WithEvents txtStudent As System.Windows.Forms.TextBox
	Public WithEvents cmbCancel As System.Windows.Forms.Button
	Public WithEvents cmbOK As System.Windows.Forms.Button
	Public WithEvents lblPath As System.Windows.Forms.Label
	Public WithEvents _imgCombo_1 As System.Windows.Forms.PictureBox
	Public WithEvents _imgCombo_0 As System.Windows.Forms.PictureBox
	Public WithEvents lblMSUPath As System.Windows.Forms.Label
	Public WithEvents lblNone As System.Windows.Forms.Label
	Public WithEvents lblTeacher As System.Windows.Forms.Label
	Public WithEvents lblStudent As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents cboPortNr As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents cboPortNr2 As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents cboSourceType As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents cboStud1 As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents cboStud2 As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents cboVideoSrc As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
	Public WithEvents imgCombo As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents lstDelegates As Microsoft.VisualBasic.Compatibility.VB6.ListBoxArray
	Public WithEvents picCombo As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents txtCombo As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents txtCurrentPort As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents txtSourceNames As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	''NOTE: The following procedure is required by the Windows Form Designer
	''It can be modified using the Windows Form Designer.
	''Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAudioSources))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
		Me.frmTitles = New System.Windows.Forms.GroupBox()
		Me.lblCurrent = New System.Windows.Forms.Label()
		Me.lblSet = New System.Windows.Forms.Label()
		Me.lblType = New System.Windows.Forms.Label()
		Me.lblSTSPorts = New System.Windows.Forms.Label()
		Me.ctrScroll1 = New Config.ctrScroll()
		Me.lstCombo = New System.Windows.Forms.ListBox()
		Me.frmSources = New System.Windows.Forms.GroupBox()
		Me._cboPortNr2_0 = New System.Windows.Forms.ComboBox()
		Me._picCombo_0 = New System.Windows.Forms.PictureBox()
		Me._txtCombo_0 = New System.Windows.Forms.TextBox()
		Me._cboVideoSrc_0 = New System.Windows.Forms.ComboBox()
		Me._cboSourceType_0 = New System.Windows.Forms.ComboBox()
		Me._txtCurrentPort_0 = New System.Windows.Forms.TextBox()
		Me._cboPortNr_0 = New System.Windows.Forms.ComboBox()
		Me._txtSourceNames_0 = New System.Windows.Forms.TextBox()
		Me.txtMsuPath = New System.Windows.Forms.TextBox()
		Me.frmInterpreter = New System.Windows.Forms.GroupBox()
		Me._cboStud1_0 = New System.Windows.Forms.ComboBox()
		Me._cboStud2_0 = New System.Windows.Forms.ComboBox()
		Me.frmDelegates = New System.Windows.Forms.GroupBox()
		Me._lstDelegates_0 = New System.Windows.Forms.ListBox()
		Me.frmMSU = New System.Windows.Forms.GroupBox()
		Me.cmbMSUTest = New System.Windows.Forms.Button()
		Me.txtPassword = New System.Windows.Forms.TextBox()
		Me.txtUserName = New System.Windows.Forms.TextBox()
		Me.lblPassword = New System.Windows.Forms.Label()
		Me.lblUserName = New System.Windows.Forms.Label()
		Me.cboVideoSrcMSU = New System.Windows.Forms.ComboBox()
		Me.cboVideoSrcNone = New System.Windows.Forms.ComboBox()
		Me.cboVideoSrcTeacher = New System.Windows.Forms.ComboBox()
		Me.cboVideoSrcStudent = New System.Windows.Forms.ComboBox()
		Me.txtMSUAlias = New System.Windows.Forms.TextBox()
		Me.txtNone = New System.Windows.Forms.TextBox()
		Me.txtTeacher = New System.Windows.Forms.TextBox()
		Me.txtStudent = New System.Windows.Forms.TextBox()
		Me.cmbCancel = New System.Windows.Forms.Button()
		Me.cmbOK = New System.Windows.Forms.Button()
		Me.lblPath = New System.Windows.Forms.Label()
		Me._imgCombo_1 = New System.Windows.Forms.PictureBox()
		Me._imgCombo_0 = New System.Windows.Forms.PictureBox()
		Me.lblMSUPath = New System.Windows.Forms.Label()
		Me.lblNone = New System.Windows.Forms.Label()
		Me.lblTeacher = New System.Windows.Forms.Label()
		Me.lblStudent = New System.Windows.Forms.Label()
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.cboPortNr = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
		Me.cboPortNr2 = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
		Me.cboSourceType = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
		Me.cboStud1 = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
		Me.cboStud2 = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
		Me.cboVideoSrc = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
		Me.imgCombo = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
		Me.lstDelegates = New Microsoft.VisualBasic.Compatibility.VB6.ListBoxArray(Me.components)
		Me.picCombo = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
		Me.txtCombo = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.txtCurrentPort = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.txtSourceNames = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		Me.lblStuPath = New System.Windows.Forms.Label()
		Me.txtStuPath = New System.Windows.Forms.TextBox()
		Me.gboxTitles = New System.Windows.Forms.GroupBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.lblVideoSrcFixed = New System.Windows.Forms.Label()
		Me.frmTitles.SuspendLayout()
		Me.ctrScroll1.SuspendLayout()
		Me.frmSources.SuspendLayout()
		CType(Me._picCombo_0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmInterpreter.SuspendLayout()
		Me.frmDelegates.SuspendLayout()
		Me.frmMSU.SuspendLayout()
		CType(Me._imgCombo_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._imgCombo_0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cboPortNr, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cboPortNr2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cboSourceType, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cboStud1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cboStud2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cboVideoSrc, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.imgCombo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lstDelegates, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picCombo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtCombo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtCurrentPort, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSourceNames, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.gboxTitles.SuspendLayout()
		Me.SuspendLayout()
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Size = New System.Drawing.Size(808, 745)
		Me.ShapeContainer1.TabIndex = 41
		Me.ShapeContainer1.TabStop = False
		'
		'frmTitles
		'
		Me.frmTitles.BackColor = System.Drawing.SystemColors.Control
		Me.frmTitles.Controls.Add(Me.lblCurrent)
		Me.frmTitles.Controls.Add(Me.lblSet)
		Me.frmTitles.Controls.Add(Me.lblType)
		Me.frmTitles.Controls.Add(Me.lblSTSPorts)
		Me.frmTitles.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmTitles.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmTitles.Location = New System.Drawing.Point(4, 560)
		Me.frmTitles.Name = "frmTitles"
		Me.frmTitles.Padding = New System.Windows.Forms.Padding(0)
		Me.frmTitles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmTitles.Size = New System.Drawing.Size(725, 47)
		Me.frmTitles.TabIndex = 38
		Me.frmTitles.TabStop = False
		Me.frmTitles.Text = "Frame1"
		'
		'lblCurrent
		'
		Me.lblCurrent.BackColor = System.Drawing.Color.Transparent
		Me.lblCurrent.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCurrent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCurrent.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCurrent.Location = New System.Drawing.Point(337, 18)
		Me.lblCurrent.Name = "lblCurrent"
		Me.lblCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCurrent.Size = New System.Drawing.Size(76, 17)
		Me.lblCurrent.TabIndex = 46
		Me.lblCurrent.Text = "Current port:"
		'
		'lblSet
		'
		Me.lblSet.BackColor = System.Drawing.Color.Transparent
		Me.lblSet.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSet.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSet.Location = New System.Drawing.Point(410, 18)
		Me.lblSet.Name = "lblSet"
		Me.lblSet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSet.Size = New System.Drawing.Size(65, 17)
		Me.lblSet.TabIndex = 45
		Me.lblSet.Text = "Set"
		'
		'lblType
		'
		Me.lblType.BackColor = System.Drawing.Color.Transparent
		Me.lblType.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblType.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblType.Location = New System.Drawing.Point(8, 16)
		Me.lblType.Name = "lblType"
		Me.lblType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblType.Size = New System.Drawing.Size(145, 17)
		Me.lblType.TabIndex = 41
		Me.lblType.Text = "Optional sources:"
		'
		'lblSTSPorts
		'
		Me.lblSTSPorts.BackColor = System.Drawing.Color.Transparent
		Me.lblSTSPorts.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSTSPorts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSTSPorts.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSTSPorts.Location = New System.Drawing.Point(605, 16)
		Me.lblSTSPorts.Name = "lblSTSPorts"
		Me.lblSTSPorts.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSTSPorts.Size = New System.Drawing.Size(145, 17)
		Me.lblSTSPorts.TabIndex = 39
		Me.lblSTSPorts.Text = "STS Port(s):"
		Me.lblSTSPorts.Visible = False
		'
		'ctrScroll1
		'
		Me.ctrScroll1.Controls.Add(Me.lstCombo)
		Me.ctrScroll1.Controls.Add(Me.frmSources)
		Me.ctrScroll1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ctrScroll1.Location = New System.Drawing.Point(4, 636)
		Me.ctrScroll1.Name = "ctrScroll1"
		Me.ctrScroll1.Size = New System.Drawing.Size(785, 89)
		Me.ctrScroll1.TabIndex = 28
		'
		'lstCombo
		'
		Me.lstCombo.BackColor = System.Drawing.SystemColors.Window
		Me.lstCombo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstCombo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstCombo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstCombo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstCombo.ItemHeight = 14
		Me.lstCombo.Items.AddRange(New Object() {"lstCombo"})
		Me.lstCombo.Location = New System.Drawing.Point(0, 0)
		Me.lstCombo.Name = "lstCombo"
		Me.lstCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstCombo.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
		Me.lstCombo.Size = New System.Drawing.Size(81, 128)
		Me.lstCombo.TabIndex = 47
		Me.lstCombo.Visible = False
		'
		'frmSources
		'
		Me.frmSources.BackColor = System.Drawing.SystemColors.Control
		Me.frmSources.Controls.Add(Me._cboPortNr2_0)
		Me.frmSources.Controls.Add(Me._picCombo_0)
		Me.frmSources.Controls.Add(Me._txtCombo_0)
		Me.frmSources.Controls.Add(Me._cboVideoSrc_0)
		Me.frmSources.Controls.Add(Me._cboSourceType_0)
		Me.frmSources.Controls.Add(Me._txtCurrentPort_0)
		Me.frmSources.Controls.Add(Me._cboPortNr_0)
		Me.frmSources.Controls.Add(Me._txtSourceNames_0)
		Me.frmSources.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmSources.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmSources.Location = New System.Drawing.Point(0, 0)
		Me.frmSources.Name = "frmSources"
		Me.frmSources.Padding = New System.Windows.Forms.Padding(0)
		Me.frmSources.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmSources.Size = New System.Drawing.Size(701, 77)
		Me.frmSources.TabIndex = 29
		Me.frmSources.TabStop = False
		Me.frmSources.Text = "Frame1"
		'
		'_cboPortNr2_0
		'
		Me._cboPortNr2_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboPortNr2_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboPortNr2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPortNr2.SetIndex(Me._cboPortNr2_0, CType(0, Short))
		Me._cboPortNr2_0.Location = New System.Drawing.Point(596, 12)
		Me._cboPortNr2_0.Name = "_cboPortNr2_0"
		Me._cboPortNr2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboPortNr2_0.Size = New System.Drawing.Size(81, 22)
		Me._cboPortNr2_0.TabIndex = 37
		Me._cboPortNr2_0.Visible = False
		'
		'_picCombo_0
		'
		Me._picCombo_0.BackColor = System.Drawing.SystemColors.Window
		Me._picCombo_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me._picCombo_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._picCombo_0.Image = CType(resources.GetObject("_picCombo_0.Image"), System.Drawing.Image)
		Me.picCombo.SetIndex(Me._picCombo_0, CType(0, Short))
		Me._picCombo_0.Location = New System.Drawing.Point(676, 44)
		Me._picCombo_0.Name = "_picCombo_0"
		Me._picCombo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picCombo_0.Size = New System.Drawing.Size(19, 24)
		Me._picCombo_0.TabIndex = 36
		Me._picCombo_0.TabStop = False
		Me._picCombo_0.Visible = False
		'
		'_txtCombo_0
		'
		Me._txtCombo_0.AcceptsReturn = True
		Me._txtCombo_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtCombo_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCombo_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCombo_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCombo.SetIndex(Me._txtCombo_0, CType(0, Short))
		Me._txtCombo_0.Location = New System.Drawing.Point(596, 44)
		Me._txtCombo_0.MaxLength = 0
		Me._txtCombo_0.Name = "_txtCombo_0"
		Me._txtCombo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCombo_0.Size = New System.Drawing.Size(64, 20)
		Me._txtCombo_0.TabIndex = 35
		Me._txtCombo_0.Visible = False
		'
		'_cboVideoSrc_0
		'
		Me._cboVideoSrc_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboVideoSrc_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboVideoSrc_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboVideoSrc_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboVideoSrc_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboVideoSrc.SetIndex(Me._cboVideoSrc_0, CType(0, Short))
		Me._cboVideoSrc_0.Location = New System.Drawing.Point(508, 12)
		Me._cboVideoSrc_0.Name = "_cboVideoSrc_0"
		Me._cboVideoSrc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboVideoSrc_0.Size = New System.Drawing.Size(81, 22)
		Me._cboVideoSrc_0.TabIndex = 34
		'
		'_cboSourceType_0
		'
		Me._cboSourceType_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboSourceType_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboSourceType_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._cboSourceType_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboSourceType_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSourceType.SetIndex(Me._cboSourceType_0, CType(0, Short))
		Me._cboSourceType_0.Location = New System.Drawing.Point(4, 12)
		Me._cboSourceType_0.Name = "_cboSourceType_0"
		Me._cboSourceType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboSourceType_0.Size = New System.Drawing.Size(161, 22)
		Me._cboSourceType_0.TabIndex = 33
		'
		'_txtCurrentPort_0
		'
		Me._txtCurrentPort_0.AcceptsReturn = True
		Me._txtCurrentPort_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me._txtCurrentPort_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtCurrentPort_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtCurrentPort_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCurrentPort.SetIndex(Me._txtCurrentPort_0, CType(0, Short))
		Me._txtCurrentPort_0.Location = New System.Drawing.Point(340, 12)
		Me._txtCurrentPort_0.MaxLength = 0
		Me._txtCurrentPort_0.Name = "_txtCurrentPort_0"
		Me._txtCurrentPort_0.ReadOnly = True
		Me._txtCurrentPort_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtCurrentPort_0.Size = New System.Drawing.Size(65, 20)
		Me._txtCurrentPort_0.TabIndex = 32
		Me._txtCurrentPort_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_cboPortNr_0
		'
		Me._cboPortNr_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboPortNr_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cboPortNr_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboPortNr_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPortNr.SetIndex(Me._cboPortNr_0, CType(0, Short))
		Me._cboPortNr_0.Location = New System.Drawing.Point(412, 12)
		Me._cboPortNr_0.Name = "_cboPortNr_0"
		Me._cboPortNr_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboPortNr_0.Size = New System.Drawing.Size(81, 22)
		Me._cboPortNr_0.TabIndex = 31
		'
		'_txtSourceNames_0
		'
		Me._txtSourceNames_0.AcceptsReturn = True
		Me._txtSourceNames_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtSourceNames_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSourceNames_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSourceNames_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSourceNames.SetIndex(Me._txtSourceNames_0, CType(0, Short))
		Me._txtSourceNames_0.Location = New System.Drawing.Point(180, 12)
		Me._txtSourceNames_0.MaxLength = 0
		Me._txtSourceNames_0.Name = "_txtSourceNames_0"
		Me._txtSourceNames_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSourceNames_0.Size = New System.Drawing.Size(147, 20)
		Me._txtSourceNames_0.TabIndex = 30
		'
		'txtMsuPath
		'
		Me.txtMsuPath.AcceptsReturn = True
		Me.txtMsuPath.BackColor = System.Drawing.SystemColors.Window
		Me.txtMsuPath.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMsuPath.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMsuPath.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMsuPath.Location = New System.Drawing.Point(392, 288)
		Me.txtMsuPath.MaxLength = 0
		Me.txtMsuPath.Name = "txtMsuPath"
		Me.txtMsuPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMsuPath.Size = New System.Drawing.Size(123, 20)
		Me.txtMsuPath.TabIndex = 26
		'
		'frmInterpreter
		'
		Me.frmInterpreter.BackColor = System.Drawing.SystemColors.Control
		Me.frmInterpreter.Controls.Add(Me._cboStud1_0)
		Me.frmInterpreter.Controls.Add(Me._cboStud2_0)
		Me.frmInterpreter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmInterpreter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmInterpreter.Location = New System.Drawing.Point(360, 352)
		Me.frmInterpreter.Name = "frmInterpreter"
		Me.frmInterpreter.Padding = New System.Windows.Forms.Padding(0)
		Me.frmInterpreter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmInterpreter.Size = New System.Drawing.Size(121, 153)
		Me.frmInterpreter.TabIndex = 23
		Me.frmInterpreter.TabStop = False
		Me.frmInterpreter.Text = "Interpreter Booth"
		Me.frmInterpreter.Visible = False
		'
		'_cboStud1_0
		'
		Me._cboStud1_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboStud1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboStud1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboStud1.SetIndex(Me._cboStud1_0, CType(0, Short))
		Me._cboStud1_0.Location = New System.Drawing.Point(8, 24)
		Me._cboStud1_0.Name = "_cboStud1_0"
		Me._cboStud1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboStud1_0.Size = New System.Drawing.Size(81, 22)
		Me._cboStud1_0.Sorted = True
		Me._cboStud1_0.TabIndex = 25
		'
		'_cboStud2_0
		'
		Me._cboStud2_0.BackColor = System.Drawing.SystemColors.Window
		Me._cboStud2_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cboStud2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboStud2.SetIndex(Me._cboStud2_0, CType(0, Short))
		Me._cboStud2_0.Location = New System.Drawing.Point(8, 56)
		Me._cboStud2_0.Name = "_cboStud2_0"
		Me._cboStud2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cboStud2_0.Size = New System.Drawing.Size(81, 22)
		Me._cboStud2_0.Sorted = True
		Me._cboStud2_0.TabIndex = 24
		'
		'frmDelegates
		'
		Me.frmDelegates.BackColor = System.Drawing.SystemColors.Control
		Me.frmDelegates.Controls.Add(Me._lstDelegates_0)
		Me.frmDelegates.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmDelegates.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmDelegates.Location = New System.Drawing.Point(488, 352)
		Me.frmDelegates.Name = "frmDelegates"
		Me.frmDelegates.Padding = New System.Windows.Forms.Padding(0)
		Me.frmDelegates.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmDelegates.Size = New System.Drawing.Size(121, 153)
		Me.frmDelegates.TabIndex = 21
		Me.frmDelegates.TabStop = False
		Me.frmDelegates.Text = "Delegates"
		Me.frmDelegates.Visible = False
		'
		'_lstDelegates_0
		'
		Me._lstDelegates_0.BackColor = System.Drawing.SystemColors.Window
		Me._lstDelegates_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lstDelegates_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstDelegates.SetIndex(Me._lstDelegates_0, CType(0, Short))
		Me._lstDelegates_0.ItemHeight = 14
		Me._lstDelegates_0.Location = New System.Drawing.Point(8, 16)
		Me._lstDelegates_0.Name = "_lstDelegates_0"
		Me._lstDelegates_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lstDelegates_0.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
		Me._lstDelegates_0.Size = New System.Drawing.Size(105, 116)
		Me._lstDelegates_0.TabIndex = 22
		'
		'frmMSU
		'
		Me.frmMSU.BackColor = System.Drawing.SystemColors.Control
		Me.frmMSU.Controls.Add(Me.cmbMSUTest)
		Me.frmMSU.Controls.Add(Me.txtPassword)
		Me.frmMSU.Controls.Add(Me.txtUserName)
		Me.frmMSU.Controls.Add(Me.lblPassword)
		Me.frmMSU.Controls.Add(Me.lblUserName)
		Me.frmMSU.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmMSU.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmMSU.Location = New System.Drawing.Point(16, 352)
		Me.frmMSU.Name = "frmMSU"
		Me.frmMSU.Padding = New System.Windows.Forms.Padding(0)
		Me.frmMSU.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmMSU.Size = New System.Drawing.Size(337, 153)
		Me.frmMSU.TabIndex = 15
		Me.frmMSU.TabStop = False
		Me.frmMSU.Text = "MSU Connection"
		Me.frmMSU.Visible = False
		'
		'cmbMSUTest
		'
		Me.cmbMSUTest.BackColor = System.Drawing.SystemColors.Control
		Me.cmbMSUTest.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbMSUTest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbMSUTest.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbMSUTest.Location = New System.Drawing.Point(8, 120)
		Me.cmbMSUTest.Name = "cmbMSUTest"
		Me.cmbMSUTest.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbMSUTest.Size = New System.Drawing.Size(107, 24)
		Me.cmbMSUTest.TabIndex = 20
		Me.cmbMSUTest.Text = "Test Connection"
		Me.cmbMSUTest.UseVisualStyleBackColor = False
		'
		'txtPassword
		'
		Me.txtPassword.AcceptsReturn = True
		Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
		Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtPassword.Location = New System.Drawing.Point(184, 88)
		Me.txtPassword.MaxLength = 0
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPassword.Size = New System.Drawing.Size(147, 20)
		Me.txtPassword.TabIndex = 19
		'
		'txtUserName
		'
		Me.txtUserName.AcceptsReturn = True
		Me.txtUserName.BackColor = System.Drawing.SystemColors.Window
		Me.txtUserName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUserName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtUserName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUserName.Location = New System.Drawing.Point(184, 56)
		Me.txtUserName.MaxLength = 0
		Me.txtUserName.Name = "txtUserName"
		Me.txtUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUserName.Size = New System.Drawing.Size(147, 20)
		Me.txtUserName.TabIndex = 17
		'
		'lblPassword
		'
		Me.lblPassword.BackColor = System.Drawing.Color.Transparent
		Me.lblPassword.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPassword.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPassword.Location = New System.Drawing.Point(8, 88)
		Me.lblPassword.Name = "lblPassword"
		Me.lblPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPassword.Size = New System.Drawing.Size(161, 25)
		Me.lblPassword.TabIndex = 18
		Me.lblPassword.Text = "Password"
		'
		'lblUserName
		'
		Me.lblUserName.BackColor = System.Drawing.Color.Transparent
		Me.lblUserName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUserName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUserName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUserName.Location = New System.Drawing.Point(8, 56)
		Me.lblUserName.Name = "lblUserName"
		Me.lblUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUserName.Size = New System.Drawing.Size(161, 25)
		Me.lblUserName.TabIndex = 16
		Me.lblUserName.Text = "User name"
		'
		'cboVideoSrcMSU
		'
		Me.cboVideoSrcMSU.BackColor = System.Drawing.SystemColors.Window
		Me.cboVideoSrcMSU.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboVideoSrcMSU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboVideoSrcMSU.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboVideoSrcMSU.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboVideoSrcMSU.Location = New System.Drawing.Point(528, 288)
		Me.cboVideoSrcMSU.Name = "cboVideoSrcMSU"
		Me.cboVideoSrcMSU.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboVideoSrcMSU.Size = New System.Drawing.Size(81, 22)
		Me.cboVideoSrcMSU.TabIndex = 14
		'
		'cboVideoSrcNone
		'
		Me.cboVideoSrcNone.BackColor = System.Drawing.SystemColors.Window
		Me.cboVideoSrcNone.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboVideoSrcNone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboVideoSrcNone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboVideoSrcNone.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboVideoSrcNone.Location = New System.Drawing.Point(528, 216)
		Me.cboVideoSrcNone.Name = "cboVideoSrcNone"
		Me.cboVideoSrcNone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboVideoSrcNone.Size = New System.Drawing.Size(81, 22)
		Me.cboVideoSrcNone.TabIndex = 13
		'
		'cboVideoSrcTeacher
		'
		Me.cboVideoSrcTeacher.BackColor = System.Drawing.SystemColors.Window
		Me.cboVideoSrcTeacher.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboVideoSrcTeacher.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboVideoSrcTeacher.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboVideoSrcTeacher.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboVideoSrcTeacher.Location = New System.Drawing.Point(528, 184)
		Me.cboVideoSrcTeacher.Name = "cboVideoSrcTeacher"
		Me.cboVideoSrcTeacher.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboVideoSrcTeacher.Size = New System.Drawing.Size(81, 22)
		Me.cboVideoSrcTeacher.TabIndex = 12
		'
		'cboVideoSrcStudent
		'
		Me.cboVideoSrcStudent.BackColor = System.Drawing.SystemColors.Window
		Me.cboVideoSrcStudent.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboVideoSrcStudent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboVideoSrcStudent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboVideoSrcStudent.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboVideoSrcStudent.Location = New System.Drawing.Point(528, 152)
		Me.cboVideoSrcStudent.Name = "cboVideoSrcStudent"
		Me.cboVideoSrcStudent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboVideoSrcStudent.Size = New System.Drawing.Size(81, 22)
		Me.cboVideoSrcStudent.TabIndex = 11
		'
		'txtMSUAlias
		'
		Me.txtMSUAlias.AcceptsReturn = True
		Me.txtMSUAlias.BackColor = System.Drawing.SystemColors.Window
		Me.txtMSUAlias.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMSUAlias.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMSUAlias.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMSUAlias.Location = New System.Drawing.Point(200, 288)
		Me.txtMSUAlias.MaxLength = 0
		Me.txtMSUAlias.Name = "txtMSUAlias"
		Me.txtMSUAlias.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMSUAlias.Size = New System.Drawing.Size(147, 20)
		Me.txtMSUAlias.TabIndex = 10
		'
		'txtNone
		'
		Me.txtNone.AcceptsReturn = True
		Me.txtNone.BackColor = System.Drawing.SystemColors.Window
		Me.txtNone.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtNone.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNone.Location = New System.Drawing.Point(200, 216)
		Me.txtNone.MaxLength = 0
		Me.txtNone.Name = "txtNone"
		Me.txtNone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNone.Size = New System.Drawing.Size(147, 20)
		Me.txtNone.TabIndex = 7
		'
		'txtTeacher
		'
		Me.txtTeacher.AcceptsReturn = True
		Me.txtTeacher.BackColor = System.Drawing.SystemColors.Window
		Me.txtTeacher.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTeacher.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTeacher.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTeacher.Location = New System.Drawing.Point(200, 184)
		Me.txtTeacher.MaxLength = 0
		Me.txtTeacher.Name = "txtTeacher"
		Me.txtTeacher.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTeacher.Size = New System.Drawing.Size(147, 20)
		Me.txtTeacher.TabIndex = 5
		'
		'txtStudent
		'
		Me.txtStudent.AcceptsReturn = True
		Me.txtStudent.BackColor = System.Drawing.SystemColors.Window
		Me.txtStudent.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStudent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStudent.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStudent.Location = New System.Drawing.Point(200, 152)
		Me.txtStudent.MaxLength = 0
		Me.txtStudent.Name = "txtStudent"
		Me.txtStudent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStudent.Size = New System.Drawing.Size(147, 20)
		Me.txtStudent.TabIndex = 3
		'
		'cmbCancel
		'
		Me.cmbCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmbCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbCancel.Location = New System.Drawing.Point(488, 520)
		Me.cmbCancel.Name = "cmbCancel"
		Me.cmbCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbCancel.Size = New System.Drawing.Size(120, 27)
		Me.cmbCancel.TabIndex = 2
		Me.cmbCancel.Text = "cmbCancel"
		Me.cmbCancel.UseVisualStyleBackColor = False
		'
		'cmbOK
		'
		Me.cmbOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmbOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbOK.Location = New System.Drawing.Point(360, 520)
		Me.cmbOK.Name = "cmbOK"
		Me.cmbOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbOK.Size = New System.Drawing.Size(120, 27)
		Me.cmbOK.TabIndex = 1
		Me.cmbOK.Text = "cmbOK"
		Me.cmbOK.UseVisualStyleBackColor = False
		'
		'lblPath
		'
		Me.lblPath.BackColor = System.Drawing.Color.Transparent
		Me.lblPath.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPath.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPath.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPath.Location = New System.Drawing.Point(360, 296)
		Me.lblPath.Name = "lblPath"
		Me.lblPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPath.Size = New System.Drawing.Size(33, 17)
		Me.lblPath.TabIndex = 27
		Me.lblPath.Text = "Path:"
		'
		'_imgCombo_1
		'
		Me._imgCombo_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._imgCombo_1.Image = CType(resources.GetObject("_imgCombo_1.Image"), System.Drawing.Image)
		Me.imgCombo.SetIndex(Me._imgCombo_1, CType(1, Short))
		Me._imgCombo_1.Location = New System.Drawing.Point(680, 328)
		Me._imgCombo_1.Name = "_imgCombo_1"
		Me._imgCombo_1.Size = New System.Drawing.Size(19, 24)
		Me._imgCombo_1.TabIndex = 39
		Me._imgCombo_1.TabStop = False
		Me._imgCombo_1.Visible = False
		'
		'_imgCombo_0
		'
		Me._imgCombo_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._imgCombo_0.Image = CType(resources.GetObject("_imgCombo_0.Image"), System.Drawing.Image)
		Me.imgCombo.SetIndex(Me._imgCombo_0, CType(0, Short))
		Me._imgCombo_0.Location = New System.Drawing.Point(680, 304)
		Me._imgCombo_0.Name = "_imgCombo_0"
		Me._imgCombo_0.Size = New System.Drawing.Size(19, 24)
		Me._imgCombo_0.TabIndex = 40
		Me._imgCombo_0.TabStop = False
		Me._imgCombo_0.Visible = False
		'
		'lblMSUPath
		'
		Me.lblMSUPath.BackColor = System.Drawing.Color.Transparent
		Me.lblMSUPath.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMSUPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMSUPath.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMSUPath.Location = New System.Drawing.Point(24, 288)
		Me.lblMSUPath.Name = "lblMSUPath"
		Me.lblMSUPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMSUPath.Size = New System.Drawing.Size(161, 25)
		Me.lblMSUPath.TabIndex = 9
		Me.lblMSUPath.Text = "lblMSUPath"
		'
		'lblNone
		'
		Me.lblNone.BackColor = System.Drawing.Color.Transparent
		Me.lblNone.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNone.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNone.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNone.Location = New System.Drawing.Point(24, 216)
		Me.lblNone.Name = "lblNone"
		Me.lblNone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNone.Size = New System.Drawing.Size(161, 25)
		Me.lblNone.TabIndex = 8
		Me.lblNone.Text = "lblNone"
		'
		'lblTeacher
		'
		Me.lblTeacher.BackColor = System.Drawing.Color.Transparent
		Me.lblTeacher.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTeacher.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTeacher.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTeacher.Location = New System.Drawing.Point(24, 184)
		Me.lblTeacher.Name = "lblTeacher"
		Me.lblTeacher.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTeacher.Size = New System.Drawing.Size(161, 25)
		Me.lblTeacher.TabIndex = 6
		Me.lblTeacher.Text = "lblTeacher"
		'
		'lblStudent
		'
		Me.lblStudent.BackColor = System.Drawing.Color.Transparent
		Me.lblStudent.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStudent.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStudent.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStudent.Location = New System.Drawing.Point(24, 152)
		Me.lblStudent.Name = "lblStudent"
		Me.lblStudent.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStudent.Size = New System.Drawing.Size(161, 25)
		Me.lblStudent.TabIndex = 4
		Me.lblStudent.Text = "lblStudent"
		'
		'lblTitle
		'
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(45, 24)
		Me.lblTitle.TabIndex = 0
		Me.lblTitle.Text = "lblTitle"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblStuPath
		'
		Me.lblStuPath.BackColor = System.Drawing.Color.Transparent
		Me.lblStuPath.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStuPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStuPath.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStuPath.Location = New System.Drawing.Point(24, 324)
		Me.lblStuPath.Name = "lblStuPath"
		Me.lblStuPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStuPath.Size = New System.Drawing.Size(161, 25)
		Me.lblStuPath.TabIndex = 42
		Me.lblStuPath.Text = "lblStuPath"
		'
		'txtStuPath
		'
		Me.txtStuPath.AcceptsReturn = True
		Me.txtStuPath.BackColor = System.Drawing.SystemColors.Window
		Me.txtStuPath.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStuPath.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStuPath.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStuPath.Location = New System.Drawing.Point(200, 323)
		Me.txtStuPath.MaxLength = 0
		Me.txtStuPath.Name = "txtStuPath"
		Me.txtStuPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStuPath.Size = New System.Drawing.Size(147, 20)
		Me.txtStuPath.TabIndex = 43
		'
		'gboxTitles
		'
		Me.gboxTitles.BackColor = System.Drawing.SystemColors.Control
		Me.gboxTitles.Controls.Add(Me.Label3)
		Me.gboxTitles.Controls.Add(Me.Label4)
		Me.gboxTitles.Controls.Add(Me.Label6)
		Me.gboxTitles.Controls.Add(Me.lblVideoSrcFixed)
		Me.gboxTitles.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gboxTitles.ForeColor = System.Drawing.SystemColors.ControlText
		Me.gboxTitles.Location = New System.Drawing.Point(16, 36)
		Me.gboxTitles.Name = "gboxTitles"
		Me.gboxTitles.Padding = New System.Windows.Forms.Padding(0)
		Me.gboxTitles.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.gboxTitles.Size = New System.Drawing.Size(725, 61)
		Me.gboxTitles.TabIndex = 44
		Me.gboxTitles.TabStop = False
		Me.gboxTitles.Text = "gboxTitles"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(180, 44)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(145, 17)
		Me.Label3.TabIndex = 44
		Me.Label3.Text = "(Alias name for Lab 100)"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(181, 16)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(145, 17)
		Me.Label4.TabIndex = 43
		Me.Label4.Text = "Source name:"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 16)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(145, 17)
		Me.Label6.TabIndex = 41
		Me.Label6.Text = "Source type:"
		'
		'lblVideoSrcFixed
		'
		Me.lblVideoSrcFixed.BackColor = System.Drawing.Color.Transparent
		Me.lblVideoSrcFixed.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVideoSrcFixed.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVideoSrcFixed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVideoSrcFixed.Location = New System.Drawing.Point(493, 16)
		Me.lblVideoSrcFixed.Name = "lblVideoSrcFixed"
		Me.lblVideoSrcFixed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVideoSrcFixed.Size = New System.Drawing.Size(97, 17)
		Me.lblVideoSrcFixed.TabIndex = 40
		Me.lblVideoSrcFixed.Text = "Video Source:"
		Me.lblVideoSrcFixed.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'frmAudioSources
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(808, 745)
		Me.ControlBox = False
		Me.Controls.Add(Me.gboxTitles)
		Me.Controls.Add(Me.txtStuPath)
		Me.Controls.Add(Me.lblStuPath)
		Me.Controls.Add(Me.frmTitles)
		Me.Controls.Add(Me.ctrScroll1)
		Me.Controls.Add(Me.txtMsuPath)
		Me.Controls.Add(Me.frmInterpreter)
		Me.Controls.Add(Me.frmDelegates)
		Me.Controls.Add(Me.frmMSU)
		Me.Controls.Add(Me.cboVideoSrcMSU)
		Me.Controls.Add(Me.cboVideoSrcNone)
		Me.Controls.Add(Me.cboVideoSrcTeacher)
		Me.Controls.Add(Me.cboVideoSrcStudent)
		Me.Controls.Add(Me.txtMSUAlias)
		Me.Controls.Add(Me.txtNone)
		Me.Controls.Add(Me.txtTeacher)
		Me.Controls.Add(Me.txtStudent)
		Me.Controls.Add(Me.cmbCancel)
		Me.Controls.Add(Me.cmbOK)
		Me.Controls.Add(Me.lblPath)
		Me.Controls.Add(Me._imgCombo_1)
		Me.Controls.Add(Me._imgCombo_0)
		Me.Controls.Add(Me.lblMSUPath)
		Me.Controls.Add(Me.lblNone)
		Me.Controls.Add(Me.lblTeacher)
		Me.Controls.Add(Me.lblStudent)
		Me.Controls.Add(Me.lblTitle)
		Me.Controls.Add(Me.ShapeContainer1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(1, 1)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAudioSources"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.frmTitles.ResumeLayout(False)
		Me.ctrScroll1.ResumeLayout(False)
		Me.frmSources.ResumeLayout(False)
		Me.frmSources.PerformLayout()
		CType(Me._picCombo_0, System.ComponentModel.ISupportInitialize).EndInit()
		Me.frmInterpreter.ResumeLayout(False)
		Me.frmDelegates.ResumeLayout(False)
		Me.frmMSU.ResumeLayout(False)
		Me.frmMSU.PerformLayout()
		CType(Me._imgCombo_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._imgCombo_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cboPortNr, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cboPortNr2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cboSourceType, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cboStud1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cboStud2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cboVideoSrc, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.imgCombo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lstDelegates, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picCombo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtCombo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtCurrentPort, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSourceNames, System.ComponentModel.ISupportInitialize).EndInit()
		Me.gboxTitles.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents lblStuPath As System.Windows.Forms.Label
	Public WithEvents txtStuPath As System.Windows.Forms.TextBox
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Public WithEvents gboxTitles As System.Windows.Forms.GroupBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblVideoSrcFixed As System.Windows.Forms.Label
#End Region 
End Class
