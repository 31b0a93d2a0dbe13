<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSourceControls
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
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
    Public WithEvents ucPicBtnOK As Lab100PicButton
    Public WithEvents ucPicBtnOpenFile As Lab100PicButton
    Public WithEvents txtFileLength As System.Windows.Forms.TextBox
    Public WithEvents timerRecorder As System.Windows.Forms.Timer
    Public WithEvents timerCounter As System.Windows.Forms.Timer
    Public WithEvents txtFile As System.Windows.Forms.TextBox
    Public WithEvents _lblBookmarks_0 As System.Windows.Forms.Label
    Public WithEvents picBookmarks As System.Windows.Forms.Panel
    Public WithEvents ucPicBtnSave As Lab100PicButton
    Public WithEvents lblCounterBg As System.Windows.Forms.Label
    Public WithEvents lblFileLength As System.Windows.Forms.Label
    Public WithEvents _imgRS_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRS_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRS_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRS_0 As System.Windows.Forms.PictureBox
    Public WithEvents imgRecStatus As System.Windows.Forms.PictureBox
    Public WithEvents imgRecRew As System.Windows.Forms.PictureBox
    Public WithEvents imgRecStop As System.Windows.Forms.PictureBox
    Public WithEvents imgRecPlay As System.Windows.Forms.PictureBox
    Public WithEvents imgRecFF As System.Windows.Forms.PictureBox
    Public WithEvents _imgFF_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFF_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFF_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFF_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPlay_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPlay_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPlay_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPlay_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStop_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStop_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStop_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStop_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRew_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRew_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRew_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRew_0 As System.Windows.Forms.PictureBox
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblCounter As System.Windows.Forms.Label
    Public WithEvents imgFF As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgPlay As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgRS As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgRew As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgStop As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents lblBookmarks As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSourceControls))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ucPicBtnOK = New Lab100_GUI.Lab100PicButton
        Me.ucPicBtnOpenFile = New Lab100_GUI.Lab100PicButton
        Me.txtFileLength = New System.Windows.Forms.TextBox
        Me.timerRecorder = New System.Windows.Forms.Timer(Me.components)
        Me.timerCounter = New System.Windows.Forms.Timer(Me.components)
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.picBookmarks = New System.Windows.Forms.Panel
        Me._lblBookmarks_0 = New System.Windows.Forms.Label
        Me.ucPicBtnSave = New Lab100_GUI.Lab100PicButton
        Me.lblCounterBg = New System.Windows.Forms.Label
        Me.lblFileLength = New System.Windows.Forms.Label
        Me._imgRS_3 = New System.Windows.Forms.PictureBox
        Me._imgRS_1 = New System.Windows.Forms.PictureBox
        Me._imgRS_2 = New System.Windows.Forms.PictureBox
        Me._imgRS_0 = New System.Windows.Forms.PictureBox
        Me.imgRecStatus = New System.Windows.Forms.PictureBox
        Me.imgRecRew = New System.Windows.Forms.PictureBox
        Me.imgRecStop = New System.Windows.Forms.PictureBox
        Me.imgRecPlay = New System.Windows.Forms.PictureBox
        Me.imgRecFF = New System.Windows.Forms.PictureBox
        Me._imgFF_3 = New System.Windows.Forms.PictureBox
        Me._imgFF_2 = New System.Windows.Forms.PictureBox
        Me._imgFF_1 = New System.Windows.Forms.PictureBox
        Me._imgFF_0 = New System.Windows.Forms.PictureBox
        Me._imgPlay_3 = New System.Windows.Forms.PictureBox
        Me._imgPlay_2 = New System.Windows.Forms.PictureBox
        Me._imgPlay_1 = New System.Windows.Forms.PictureBox
        Me._imgPlay_0 = New System.Windows.Forms.PictureBox
        Me._imgStop_3 = New System.Windows.Forms.PictureBox
        Me._imgStop_2 = New System.Windows.Forms.PictureBox
        Me._imgStop_1 = New System.Windows.Forms.PictureBox
        Me._imgStop_0 = New System.Windows.Forms.PictureBox
        Me._imgRew_3 = New System.Windows.Forms.PictureBox
        Me._imgRew_2 = New System.Windows.Forms.PictureBox
        Me._imgRew_1 = New System.Windows.Forms.PictureBox
        Me._imgRew_0 = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblCounter = New System.Windows.Forms.Label
        Me.imgFF = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgPlay = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgRS = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgRew = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStop = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.lblBookmarks = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPicBtnOpenFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picBookmarks.SuspendLayout()
        CType(Me.ucPicBtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRecStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRecRew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRecStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRecPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRecFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFF_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFF_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFF_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPlay_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPlay_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPlay_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPlay_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStop_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStop_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStop_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStop_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRew_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRew_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRew_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRew_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBookmarks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ucPicBtnOK
        '
        Me.ucPicBtnOK.ButtonDisabledPicture = Nothing
        Me.ucPicBtnOK.ButtonDownPicture = Nothing
        Me.ucPicBtnOK.ButtonState = False
        Me.ucPicBtnOK.ButtonUpPicture = Nothing
        Me.ucPicBtnOK.ButtonUpStatus = 0
        Me.ucPicBtnOK.CharSet = 0
        Me.ucPicBtnOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucPicBtnOK.Location = New System.Drawing.Point(116, 204)
        Me.ucPicBtnOK.MouseIconPicture = Nothing
        Me.ucPicBtnOK.Name = "ucPicBtnOK"
        Me.ucPicBtnOK.Size = New System.Drawing.Size(100, 20)
        Me.ucPicBtnOK.TabIndex = 9
        '
        'ucPicBtnOpenFile
        '
        Me.ucPicBtnOpenFile.ButtonDisabledPicture = Nothing
        Me.ucPicBtnOpenFile.ButtonDownPicture = Nothing
        Me.ucPicBtnOpenFile.ButtonState = False
        Me.ucPicBtnOpenFile.ButtonUpPicture = Nothing
        Me.ucPicBtnOpenFile.ButtonUpStatus = 0
        Me.ucPicBtnOpenFile.CharSet = 0
        Me.ucPicBtnOpenFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucPicBtnOpenFile.Location = New System.Drawing.Point(6, 78)
        Me.ucPicBtnOpenFile.MouseIconPicture = Nothing
        Me.ucPicBtnOpenFile.Name = "ucPicBtnOpenFile"
        Me.ucPicBtnOpenFile.Size = New System.Drawing.Size(220, 20)
        Me.ucPicBtnOpenFile.TabIndex = 8
        '
        'txtFileLength
        '
        Me.txtFileLength.AcceptsReturn = True
        Me.txtFileLength.BackColor = System.Drawing.Color.White
        Me.txtFileLength.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFileLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFileLength.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFileLength.Location = New System.Drawing.Point(103, 48)
        Me.txtFileLength.MaxLength = 0
        Me.txtFileLength.Name = "txtFileLength"
        Me.txtFileLength.ReadOnly = True
        Me.txtFileLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFileLength.Size = New System.Drawing.Size(72, 13)
        Me.txtFileLength.TabIndex = 6
        Me.txtFileLength.Text = "txtFileLenth"
        '
        'timerRecorder
        '
        Me.timerRecorder.Interval = 200
        '
        'timerCounter
        '
        Me.timerCounter.Enabled = True
        Me.timerCounter.Interval = 200
        '
        'txtFile
        '
        Me.txtFile.AcceptsReturn = True
        Me.txtFile.BackColor = System.Drawing.Color.White
        Me.txtFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFile.Location = New System.Drawing.Point(7, 23)
        Me.txtFile.MaxLength = 0
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFile.Size = New System.Drawing.Size(204, 13)
        Me.txtFile.TabIndex = 3
        Me.txtFile.Text = "txtFile"
        '
        'picBookmarks
        '
        Me.picBookmarks.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picBookmarks.Controls.Add(Me._lblBookmarks_0)
        Me.picBookmarks.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBookmarks.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBookmarks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picBookmarks.Location = New System.Drawing.Point(7, 168)
        Me.picBookmarks.Name = "picBookmarks"
        Me.picBookmarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picBookmarks.Size = New System.Drawing.Size(188, 24)
        Me.picBookmarks.TabIndex = 0
        Me.picBookmarks.TabStop = True
        '
        '_lblBookmarks_0
        '
        Me._lblBookmarks_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblBookmarks_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblBookmarks_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblBookmarks_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBookmarks_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblBookmarks.SetIndex(_lblBookmarks_0, CType(0, Short))
        Me._lblBookmarks_0.Location = New System.Drawing.Point(0, 4)
        Me._lblBookmarks_0.Name = "_lblBookmarks_0"
        Me._lblBookmarks_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblBookmarks_0.Size = New System.Drawing.Size(14, 14)
        Me._lblBookmarks_0.TabIndex = 1
        Me._lblBookmarks_0.Tag = "0"
        Me._lblBookmarks_0.Text = "0"
        Me._lblBookmarks_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ucPicBtnSave
        '
        Me.ucPicBtnSave.ButtonDisabledPicture = Nothing
        Me.ucPicBtnSave.ButtonDownPicture = Nothing
        Me.ucPicBtnSave.ButtonState = False
        Me.ucPicBtnSave.ButtonUpPicture = Nothing
        Me.ucPicBtnSave.ButtonUpStatus = 0
        Me.ucPicBtnSave.CharSet = 0
        Me.ucPicBtnSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucPicBtnSave.Location = New System.Drawing.Point(8, 204)
        Me.ucPicBtnSave.MouseIconPicture = Nothing
        Me.ucPicBtnSave.Name = "ucPicBtnSave"
        Me.ucPicBtnSave.Size = New System.Drawing.Size(100, 20)
        Me.ucPicBtnSave.TabIndex = 10
        '
        'lblCounterBg
        '
        Me.lblCounterBg.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCounterBg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCounterBg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCounterBg.ForeColor = System.Drawing.Color.Black
        Me.lblCounterBg.Location = New System.Drawing.Point(38, 115)
        Me.lblCounterBg.Name = "lblCounterBg"
        Me.lblCounterBg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCounterBg.Size = New System.Drawing.Size(67, 17)
        Me.lblCounterBg.TabIndex = 7
        Me.lblCounterBg.Text = "lblCounterBg"
        Me.lblCounterBg.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFileLength
        '
        Me.lblFileLength.BackColor = System.Drawing.Color.Transparent
        Me.lblFileLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileLength.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFileLength.Location = New System.Drawing.Point(10, 50)
        Me.lblFileLength.Name = "lblFileLength"
        Me.lblFileLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileLength.Size = New System.Drawing.Size(102, 19)
        Me.lblFileLength.TabIndex = 5
        Me.lblFileLength.Text = "lblFileLength"
        '
        '_imgRS_3
        '
        Me._imgRS_3.BackColor = System.Drawing.Color.Transparent
        Me._imgRS_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_3.Image = CType(resources.GetObject("_imgRS_3.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(_imgRS_3, CType(3, Short))
        Me._imgRS_3.Location = New System.Drawing.Point(80, 352)
        Me._imgRS_3.Name = "_imgRS_3"
        Me._imgRS_3.Size = New System.Drawing.Size(22, 13)
        Me._imgRS_3.TabIndex = 11
        Me._imgRS_3.TabStop = False
        '
        '_imgRS_1
        '
        Me._imgRS_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_1.Image = CType(resources.GetObject("_imgRS_1.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(_imgRS_1, CType(1, Short))
        Me._imgRS_1.Location = New System.Drawing.Point(48, 352)
        Me._imgRS_1.Name = "_imgRS_1"
        Me._imgRS_1.Size = New System.Drawing.Size(13, 13)
        Me._imgRS_1.TabIndex = 12
        Me._imgRS_1.TabStop = False
        '
        '_imgRS_2
        '
        Me._imgRS_2.BackColor = System.Drawing.Color.Transparent
        Me._imgRS_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_2.Image = CType(resources.GetObject("_imgRS_2.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(_imgRS_2, CType(2, Short))
        Me._imgRS_2.Location = New System.Drawing.Point(64, 352)
        Me._imgRS_2.Name = "_imgRS_2"
        Me._imgRS_2.Size = New System.Drawing.Size(13, 13)
        Me._imgRS_2.TabIndex = 13
        Me._imgRS_2.TabStop = False
        '
        '_imgRS_0
        '
        Me._imgRS_0.BackColor = System.Drawing.Color.Transparent
        Me._imgRS_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_0.Image = CType(resources.GetObject("_imgRS_0.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(_imgRS_0, CType(0, Short))
        Me._imgRS_0.Location = New System.Drawing.Point(24, 352)
        Me._imgRS_0.Name = "_imgRS_0"
        Me._imgRS_0.Size = New System.Drawing.Size(22, 13)
        Me._imgRS_0.TabIndex = 14
        Me._imgRS_0.TabStop = False
        '
        'imgRecStatus
        '
        Me.imgRecStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecStatus.Image = CType(resources.GetObject("imgRecStatus.Image"), System.Drawing.Image)
        Me.imgRecStatus.Location = New System.Drawing.Point(13, 115)
        Me.imgRecStatus.Name = "imgRecStatus"
        Me.imgRecStatus.Size = New System.Drawing.Size(13, 13)
        Me.imgRecStatus.TabIndex = 15
        Me.imgRecStatus.TabStop = False
        '
        'imgRecRew
        '
        Me.imgRecRew.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecRew.Location = New System.Drawing.Point(16, 144)
        Me.imgRecRew.Name = "imgRecRew"
        Me.imgRecRew.Size = New System.Drawing.Size(30, 20)
        Me.imgRecRew.TabIndex = 16
        Me.imgRecRew.TabStop = False
        '
        'imgRecStop
        '
        Me.imgRecStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecStop.Location = New System.Drawing.Point(48, 144)
        Me.imgRecStop.Name = "imgRecStop"
        Me.imgRecStop.Size = New System.Drawing.Size(30, 19)
        Me.imgRecStop.TabIndex = 17
        Me.imgRecStop.TabStop = False
        '
        'imgRecPlay
        '
        Me.imgRecPlay.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecPlay.Location = New System.Drawing.Point(80, 144)
        Me.imgRecPlay.Name = "imgRecPlay"
        Me.imgRecPlay.Size = New System.Drawing.Size(30, 20)
        Me.imgRecPlay.TabIndex = 18
        Me.imgRecPlay.TabStop = False
        '
        'imgRecFF
        '
        Me.imgRecFF.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecFF.Location = New System.Drawing.Point(112, 144)
        Me.imgRecFF.Name = "imgRecFF"
        Me.imgRecFF.Size = New System.Drawing.Size(30, 20)
        Me.imgRecFF.TabIndex = 19
        Me.imgRecFF.TabStop = False
        '
        '_imgFF_3
        '
        Me._imgFF_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFF_3.Image = CType(resources.GetObject("_imgFF_3.Image"), System.Drawing.Image)
        Me.imgFF.SetIndex(_imgFF_3, CType(3, Short))
        Me._imgFF_3.Location = New System.Drawing.Point(144, 320)
        Me._imgFF_3.Name = "_imgFF_3"
        Me._imgFF_3.Size = New System.Drawing.Size(30, 19)
        Me._imgFF_3.TabIndex = 20
        Me._imgFF_3.TabStop = False
        Me._imgFF_3.Visible = False
        '
        '_imgFF_2
        '
        Me._imgFF_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFF_2.Image = CType(resources.GetObject("_imgFF_2.Image"), System.Drawing.Image)
        Me.imgFF.SetIndex(_imgFF_2, CType(2, Short))
        Me._imgFF_2.Location = New System.Drawing.Point(144, 296)
        Me._imgFF_2.Name = "_imgFF_2"
        Me._imgFF_2.Size = New System.Drawing.Size(30, 19)
        Me._imgFF_2.TabIndex = 21
        Me._imgFF_2.TabStop = False
        Me._imgFF_2.Visible = False
        '
        '_imgFF_1
        '
        Me._imgFF_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFF_1.Image = CType(resources.GetObject("_imgFF_1.Image"), System.Drawing.Image)
        Me.imgFF.SetIndex(_imgFF_1, CType(1, Short))
        Me._imgFF_1.Location = New System.Drawing.Point(144, 272)
        Me._imgFF_1.Name = "_imgFF_1"
        Me._imgFF_1.Size = New System.Drawing.Size(30, 19)
        Me._imgFF_1.TabIndex = 22
        Me._imgFF_1.TabStop = False
        Me._imgFF_1.Visible = False
        '
        '_imgFF_0
        '
        Me._imgFF_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFF_0.Image = CType(resources.GetObject("_imgFF_0.Image"), System.Drawing.Image)
        Me.imgFF.SetIndex(_imgFF_0, CType(0, Short))
        Me._imgFF_0.Location = New System.Drawing.Point(144, 248)
        Me._imgFF_0.Name = "_imgFF_0"
        Me._imgFF_0.Size = New System.Drawing.Size(30, 20)
        Me._imgFF_0.TabIndex = 23
        Me._imgFF_0.TabStop = False
        Me._imgFF_0.Visible = False
        '
        '_imgPlay_3
        '
        Me._imgPlay_3.BackColor = System.Drawing.Color.Transparent
        Me._imgPlay_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPlay_3.Image = CType(resources.GetObject("_imgPlay_3.Image"), System.Drawing.Image)
        Me.imgPlay.SetIndex(_imgPlay_3, CType(3, Short))
        Me._imgPlay_3.Location = New System.Drawing.Point(104, 320)
        Me._imgPlay_3.Name = "_imgPlay_3"
        Me._imgPlay_3.Size = New System.Drawing.Size(30, 19)
        Me._imgPlay_3.TabIndex = 24
        Me._imgPlay_3.TabStop = False
        Me._imgPlay_3.Visible = False
        '
        '_imgPlay_2
        '
        Me._imgPlay_2.BackColor = System.Drawing.Color.Transparent
        Me._imgPlay_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPlay_2.Image = CType(resources.GetObject("_imgPlay_2.Image"), System.Drawing.Image)
        Me.imgPlay.SetIndex(_imgPlay_2, CType(2, Short))
        Me._imgPlay_2.Location = New System.Drawing.Point(104, 296)
        Me._imgPlay_2.Name = "_imgPlay_2"
        Me._imgPlay_2.Size = New System.Drawing.Size(30, 19)
        Me._imgPlay_2.TabIndex = 25
        Me._imgPlay_2.TabStop = False
        Me._imgPlay_2.Visible = False
        '
        '_imgPlay_1
        '
        Me._imgPlay_1.BackColor = System.Drawing.Color.Transparent
        Me._imgPlay_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPlay_1.Image = CType(resources.GetObject("_imgPlay_1.Image"), System.Drawing.Image)
        Me.imgPlay.SetIndex(_imgPlay_1, CType(1, Short))
        Me._imgPlay_1.Location = New System.Drawing.Point(104, 272)
        Me._imgPlay_1.Name = "_imgPlay_1"
        Me._imgPlay_1.Size = New System.Drawing.Size(31, 19)
        Me._imgPlay_1.TabIndex = 26
        Me._imgPlay_1.TabStop = False
        Me._imgPlay_1.Visible = False
        '
        '_imgPlay_0
        '
        Me._imgPlay_0.BackColor = System.Drawing.Color.Transparent
        Me._imgPlay_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPlay_0.Image = CType(resources.GetObject("_imgPlay_0.Image"), System.Drawing.Image)
        Me.imgPlay.SetIndex(_imgPlay_0, CType(0, Short))
        Me._imgPlay_0.Location = New System.Drawing.Point(104, 248)
        Me._imgPlay_0.Name = "_imgPlay_0"
        Me._imgPlay_0.Size = New System.Drawing.Size(30, 20)
        Me._imgPlay_0.TabIndex = 27
        Me._imgPlay_0.TabStop = False
        Me._imgPlay_0.Visible = False
        '
        '_imgStop_3
        '
        Me._imgStop_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStop_3.Image = CType(resources.GetObject("_imgStop_3.Image"), System.Drawing.Image)
        Me.imgStop.SetIndex(_imgStop_3, CType(3, Short))
        Me._imgStop_3.Location = New System.Drawing.Point(64, 320)
        Me._imgStop_3.Name = "_imgStop_3"
        Me._imgStop_3.Size = New System.Drawing.Size(30, 19)
        Me._imgStop_3.TabIndex = 28
        Me._imgStop_3.TabStop = False
        Me._imgStop_3.Visible = False
        '
        '_imgStop_2
        '
        Me._imgStop_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStop_2.Image = CType(resources.GetObject("_imgStop_2.Image"), System.Drawing.Image)
        Me.imgStop.SetIndex(_imgStop_2, CType(2, Short))
        Me._imgStop_2.Location = New System.Drawing.Point(64, 296)
        Me._imgStop_2.Name = "_imgStop_2"
        Me._imgStop_2.Size = New System.Drawing.Size(30, 19)
        Me._imgStop_2.TabIndex = 29
        Me._imgStop_2.TabStop = False
        Me._imgStop_2.Visible = False
        '
        '_imgStop_1
        '
        Me._imgStop_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStop_1.Image = CType(resources.GetObject("_imgStop_1.Image"), System.Drawing.Image)
        Me.imgStop.SetIndex(_imgStop_1, CType(1, Short))
        Me._imgStop_1.Location = New System.Drawing.Point(64, 272)
        Me._imgStop_1.Name = "_imgStop_1"
        Me._imgStop_1.Size = New System.Drawing.Size(30, 19)
        Me._imgStop_1.TabIndex = 30
        Me._imgStop_1.TabStop = False
        Me._imgStop_1.Visible = False
        '
        '_imgStop_0
        '
        Me._imgStop_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStop_0.Image = CType(resources.GetObject("_imgStop_0.Image"), System.Drawing.Image)
        Me.imgStop.SetIndex(_imgStop_0, CType(0, Short))
        Me._imgStop_0.Location = New System.Drawing.Point(64, 248)
        Me._imgStop_0.Name = "_imgStop_0"
        Me._imgStop_0.Size = New System.Drawing.Size(30, 19)
        Me._imgStop_0.TabIndex = 31
        Me._imgStop_0.TabStop = False
        Me._imgStop_0.Visible = False
        '
        '_imgRew_3
        '
        Me._imgRew_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRew_3.Image = CType(resources.GetObject("_imgRew_3.Image"), System.Drawing.Image)
        Me.imgRew.SetIndex(_imgRew_3, CType(3, Short))
        Me._imgRew_3.Location = New System.Drawing.Point(24, 320)
        Me._imgRew_3.Name = "_imgRew_3"
        Me._imgRew_3.Size = New System.Drawing.Size(30, 19)
        Me._imgRew_3.TabIndex = 32
        Me._imgRew_3.TabStop = False
        Me._imgRew_3.Visible = False
        '
        '_imgRew_2
        '
        Me._imgRew_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRew_2.Image = CType(resources.GetObject("_imgRew_2.Image"), System.Drawing.Image)
        Me.imgRew.SetIndex(_imgRew_2, CType(2, Short))
        Me._imgRew_2.Location = New System.Drawing.Point(24, 296)
        Me._imgRew_2.Name = "_imgRew_2"
        Me._imgRew_2.Size = New System.Drawing.Size(30, 19)
        Me._imgRew_2.TabIndex = 33
        Me._imgRew_2.TabStop = False
        Me._imgRew_2.Visible = False
        '
        '_imgRew_1
        '
        Me._imgRew_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRew_1.Image = CType(resources.GetObject("_imgRew_1.Image"), System.Drawing.Image)
        Me.imgRew.SetIndex(_imgRew_1, CType(1, Short))
        Me._imgRew_1.Location = New System.Drawing.Point(24, 272)
        Me._imgRew_1.Name = "_imgRew_1"
        Me._imgRew_1.Size = New System.Drawing.Size(30, 19)
        Me._imgRew_1.TabIndex = 34
        Me._imgRew_1.TabStop = False
        Me._imgRew_1.Visible = False
        '
        '_imgRew_0
        '
        Me._imgRew_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRew_0.Image = CType(resources.GetObject("_imgRew_0.Image"), System.Drawing.Image)
        Me.imgRew.SetIndex(_imgRew_0, CType(0, Short))
        Me._imgRew_0.Location = New System.Drawing.Point(24, 248)
        Me._imgRew_0.Name = "_imgRew_0"
        Me._imgRew_0.Size = New System.Drawing.Size(30, 20)
        Me._imgRew_0.TabIndex = 35
        Me._imgRew_0.TabStop = False
        Me._imgRew_0.Visible = False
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
        Me.lblTitle.Size = New System.Drawing.Size(45, 19)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "lblTitle"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCounter
        '
        Me.lblCounter.BackColor = System.Drawing.Color.Transparent
        Me.lblCounter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCounter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCounter.ForeColor = System.Drawing.Color.Black
        Me.lblCounter.Location = New System.Drawing.Point(118, 116)
        Me.lblCounter.Name = "lblCounter"
        Me.lblCounter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCounter.Size = New System.Drawing.Size(67, 17)
        Me.lblCounter.TabIndex = 2
        Me.lblCounter.Text = "lblCounter"
        Me.lblCounter.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'imgFF
        '
        '
        'imgPlay
        '
        '
        'imgRS
        '
        '
        'imgRew
        '
        '
        'imgStop
        '
        '
        'lblBookmarks
        '
        '
        'frmSourceControls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(232, 398)
        Me.ControlBox = False
        Me.Controls.Add(Me.ucPicBtnOK)
        Me.Controls.Add(Me.ucPicBtnOpenFile)
        Me.Controls.Add(Me.txtFileLength)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.picBookmarks)
        Me.Controls.Add(Me.ucPicBtnSave)
        Me.Controls.Add(Me.lblCounterBg)
        Me.Controls.Add(Me.lblFileLength)
        Me.Controls.Add(Me._imgRS_3)
        Me.Controls.Add(Me._imgRS_1)
        Me.Controls.Add(Me._imgRS_2)
        Me.Controls.Add(Me._imgRS_0)
        Me.Controls.Add(Me.imgRecStatus)
        Me.Controls.Add(Me.imgRecRew)
        Me.Controls.Add(Me.imgRecStop)
        Me.Controls.Add(Me.imgRecPlay)
        Me.Controls.Add(Me.imgRecFF)
        Me.Controls.Add(Me._imgFF_3)
        Me.Controls.Add(Me._imgFF_2)
        Me.Controls.Add(Me._imgFF_1)
        Me.Controls.Add(Me._imgFF_0)
        Me.Controls.Add(Me._imgPlay_3)
        Me.Controls.Add(Me._imgPlay_2)
        Me.Controls.Add(Me._imgPlay_1)
        Me.Controls.Add(Me._imgPlay_0)
        Me.Controls.Add(Me._imgStop_3)
        Me.Controls.Add(Me._imgStop_2)
        Me.Controls.Add(Me._imgStop_1)
        Me.Controls.Add(Me._imgStop_0)
        Me.Controls.Add(Me._imgRew_3)
        Me.Controls.Add(Me._imgRew_2)
        Me.Controls.Add(Me._imgRew_1)
        Me.Controls.Add(Me._imgRew_0)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblCounter)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSourceControls"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPicBtnOpenFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picBookmarks.ResumeLayout(False)
        CType(Me.ucPicBtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRecStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRecRew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRecStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRecPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRecFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFF_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFF_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFF_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFF_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPlay_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPlay_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPlay_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPlay_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStop_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStop_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStop_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStop_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRew_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRew_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRew_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRew_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBookmarks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
