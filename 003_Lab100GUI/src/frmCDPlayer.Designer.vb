<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCDPlayer
	Inherits System.Windows.Forms.Form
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
	Public WithEvents timer_forward As System.Windows.Forms.Timer
	Public WithEvents Timer2 As System.Windows.Forms.Timer
	Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents ucBtnClose As Lab100_GUI.Lab100PicButton
    Public WithEvents _imgRS_4 As System.Windows.Forms.PictureBox
    Public WithEvents lblPositionText As System.Windows.Forms.Label
    Public WithEvents imgRecStatus As System.Windows.Forms.PictureBox
    Public WithEvents _imgRS_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRS_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRS_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRS_3 As System.Windows.Forms.PictureBox
    Public WithEvents imgMainEnd As System.Windows.Forms.PictureBox
    Public WithEvents imgMainFF As System.Windows.Forms.PictureBox
    Public WithEvents imgMainPlay As System.Windows.Forms.PictureBox
    Public WithEvents imgMainStop As System.Windows.Forms.PictureBox
    Public WithEvents imgMainRew As System.Windows.Forms.PictureBox
    Public WithEvents imgMainStart As System.Windows.Forms.PictureBox
    Public WithEvents _imgPlay_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPlay_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPlay_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPlay_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgEnd_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgEnd_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgEnd_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStart_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStart_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStart_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRew_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRew_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgRew_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStop_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStop_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStop_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPause_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPause_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPause_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPause_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFF_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFF_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFF_2 As System.Windows.Forms.PictureBox
    Public WithEvents lblPosition As System.Windows.Forms.Label
    Public WithEvents lblTrackLength As System.Windows.Forms.Label
    Public WithEvents lblTrack As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents imgEnd As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgFF As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgPause As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgPlay As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgRS As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgRew As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgStart As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgStop As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCDPlayer))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.timer_forward = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.ucBtnClose = New Lab100_GUI.Lab100PicButton()
        Me._imgRS_4 = New System.Windows.Forms.PictureBox()
        Me.lblPositionText = New System.Windows.Forms.Label()
        Me.imgRecStatus = New System.Windows.Forms.PictureBox()
        Me._imgRS_0 = New System.Windows.Forms.PictureBox()
        Me._imgRS_2 = New System.Windows.Forms.PictureBox()
        Me._imgRS_1 = New System.Windows.Forms.PictureBox()
        Me._imgRS_3 = New System.Windows.Forms.PictureBox()
        Me.imgMainEnd = New System.Windows.Forms.PictureBox()
        Me.imgMainFF = New System.Windows.Forms.PictureBox()
        Me.imgMainPlay = New System.Windows.Forms.PictureBox()
        Me.imgMainStop = New System.Windows.Forms.PictureBox()
        Me.imgMainRew = New System.Windows.Forms.PictureBox()
        Me.imgMainStart = New System.Windows.Forms.PictureBox()
        Me._imgPlay_3 = New System.Windows.Forms.PictureBox()
        Me._imgPlay_2 = New System.Windows.Forms.PictureBox()
        Me._imgPlay_1 = New System.Windows.Forms.PictureBox()
        Me._imgPlay_0 = New System.Windows.Forms.PictureBox()
        Me._imgEnd_2 = New System.Windows.Forms.PictureBox()
        Me._imgEnd_1 = New System.Windows.Forms.PictureBox()
        Me._imgEnd_0 = New System.Windows.Forms.PictureBox()
        Me._imgStart_2 = New System.Windows.Forms.PictureBox()
        Me._imgStart_1 = New System.Windows.Forms.PictureBox()
        Me._imgStart_0 = New System.Windows.Forms.PictureBox()
        Me._imgRew_0 = New System.Windows.Forms.PictureBox()
        Me._imgRew_1 = New System.Windows.Forms.PictureBox()
        Me._imgRew_2 = New System.Windows.Forms.PictureBox()
        Me._imgStop_0 = New System.Windows.Forms.PictureBox()
        Me._imgStop_1 = New System.Windows.Forms.PictureBox()
        Me._imgStop_2 = New System.Windows.Forms.PictureBox()
        Me._imgPause_0 = New System.Windows.Forms.PictureBox()
        Me._imgPause_1 = New System.Windows.Forms.PictureBox()
        Me._imgPause_2 = New System.Windows.Forms.PictureBox()
        Me._imgPause_3 = New System.Windows.Forms.PictureBox()
        Me._imgFF_0 = New System.Windows.Forms.PictureBox()
        Me._imgFF_1 = New System.Windows.Forms.PictureBox()
        Me._imgFF_2 = New System.Windows.Forms.PictureBox()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.lblTrackLength = New System.Windows.Forms.Label()
        Me.lblTrack = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.imgEnd = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgFF = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgPause = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgPlay = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgRS = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgRew = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStart = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStop = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        CType(Me.ucBtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRecStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMainEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMainFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMainPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMainStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMainRew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMainStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPlay_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPlay_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPlay_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPlay_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgEnd_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgEnd_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgEnd_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStart_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStart_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStart_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRew_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRew_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRew_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStop_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStop_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStop_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPause_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPause_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPause_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPause_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFF_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFF_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'timer_forward
        '
        Me.timer_forward.Interval = 1
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.Color.White
        Me.Text3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(252, 124)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.ReadOnly = True
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(72, 13)
        Me.Text3.TabIndex = 5
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.Color.White
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(149, 60)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.ReadOnly = True
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(72, 13)
        Me.Text2.TabIndex = 3
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.Color.White
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(148, 32)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(72, 13)
        Me.Text1.TabIndex = 7
        Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ucBtnClose
        '
        Me.ucBtnClose.ButtonDisabledPicture = Nothing
        Me.ucBtnClose.ButtonDownPicture = Nothing
        Me.ucBtnClose.ButtonState = False
        Me.ucBtnClose.ButtonUpPicture = Nothing
        Me.ucBtnClose.ButtonUpStatus = 0
        Me.ucBtnClose.Caption = "Caption"
        Me.ucBtnClose.CharSet = CType(0, Byte)
        Me.ucBtnClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnClose.ForeColorUp = 15592941
        Me.ucBtnClose.Location = New System.Drawing.Point(120, 156)
        Me.ucBtnClose.MouseIconPicture = Nothing
        Me.ucBtnClose.Name = "ucBtnClose"
        Me.ucBtnClose.Size = New System.Drawing.Size(100, 17)
        Me.ucBtnClose.TabIndex = 1
        '
        '_imgRS_4
        '
        Me._imgRS_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_4.Image = CType(resources.GetObject("_imgRS_4.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(Me._imgRS_4, CType(4, Short))
        Me._imgRS_4.Location = New System.Drawing.Point(312, 304)
        Me._imgRS_4.Name = "_imgRS_4"
        Me._imgRS_4.Size = New System.Drawing.Size(13, 13)
        Me._imgRS_4.TabIndex = 8
        Me._imgRS_4.TabStop = False
        '
        'lblPositionText
        '
        Me.lblPositionText.BackColor = System.Drawing.Color.White
        Me.lblPositionText.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPositionText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPositionText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPositionText.Location = New System.Drawing.Point(148, 88)
        Me.lblPositionText.Name = "lblPositionText"
        Me.lblPositionText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPositionText.Size = New System.Drawing.Size(72, 19)
        Me.lblPositionText.TabIndex = 8
        '
        'imgRecStatus
        '
        Me.imgRecStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecStatus.Image = CType(resources.GetObject("imgRecStatus.Image"), System.Drawing.Image)
        Me.imgRecStatus.Location = New System.Drawing.Point(232, 272)
        Me.imgRecStatus.Name = "imgRecStatus"
        Me.imgRecStatus.Size = New System.Drawing.Size(13, 13)
        Me.imgRecStatus.TabIndex = 9
        Me.imgRecStatus.TabStop = False
        '
        '_imgRS_0
        '
        Me._imgRS_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_0.Image = CType(resources.GetObject("_imgRS_0.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(Me._imgRS_0, CType(0, Short))
        Me._imgRS_0.Location = New System.Drawing.Point(231, 305)
        Me._imgRS_0.Name = "_imgRS_0"
        Me._imgRS_0.Size = New System.Drawing.Size(22, 13)
        Me._imgRS_0.TabIndex = 10
        Me._imgRS_0.TabStop = False
        '
        '_imgRS_2
        '
        Me._imgRS_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_2.Image = CType(resources.GetObject("_imgRS_2.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(Me._imgRS_2, CType(2, Short))
        Me._imgRS_2.Location = New System.Drawing.Point(271, 305)
        Me._imgRS_2.Name = "_imgRS_2"
        Me._imgRS_2.Size = New System.Drawing.Size(13, 13)
        Me._imgRS_2.TabIndex = 11
        Me._imgRS_2.TabStop = False
        '
        '_imgRS_1
        '
        Me._imgRS_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_1.Image = CType(resources.GetObject("_imgRS_1.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(Me._imgRS_1, CType(1, Short))
        Me._imgRS_1.Location = New System.Drawing.Point(255, 305)
        Me._imgRS_1.Name = "_imgRS_1"
        Me._imgRS_1.Size = New System.Drawing.Size(13, 13)
        Me._imgRS_1.TabIndex = 12
        Me._imgRS_1.TabStop = False
        '
        '_imgRS_3
        '
        Me._imgRS_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_3.Image = CType(resources.GetObject("_imgRS_3.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(Me._imgRS_3, CType(3, Short))
        Me._imgRS_3.Location = New System.Drawing.Point(287, 305)
        Me._imgRS_3.Name = "_imgRS_3"
        Me._imgRS_3.Size = New System.Drawing.Size(22, 13)
        Me._imgRS_3.TabIndex = 13
        Me._imgRS_3.TabStop = False
        '
        'imgMainEnd
        '
        Me.imgMainEnd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgMainEnd.Location = New System.Drawing.Point(188, 128)
        Me.imgMainEnd.Name = "imgMainEnd"
        Me.imgMainEnd.Size = New System.Drawing.Size(34, 20)
        Me.imgMainEnd.TabIndex = 14
        Me.imgMainEnd.TabStop = False
        '
        'imgMainFF
        '
        Me.imgMainFF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgMainFF.Location = New System.Drawing.Point(142, 128)
        Me.imgMainFF.Name = "imgMainFF"
        Me.imgMainFF.Size = New System.Drawing.Size(34, 20)
        Me.imgMainFF.TabIndex = 15
        Me.imgMainFF.TabStop = False
        '
        'imgMainPlay
        '
        Me.imgMainPlay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgMainPlay.Location = New System.Drawing.Point(8, 156)
        Me.imgMainPlay.Name = "imgMainPlay"
        Me.imgMainPlay.Size = New System.Drawing.Size(100, 20)
        Me.imgMainPlay.TabIndex = 16
        Me.imgMainPlay.TabStop = False
        '
        'imgMainStop
        '
        Me.imgMainStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgMainStop.Location = New System.Drawing.Point(96, 128)
        Me.imgMainStop.Name = "imgMainStop"
        Me.imgMainStop.Size = New System.Drawing.Size(34, 20)
        Me.imgMainStop.TabIndex = 17
        Me.imgMainStop.TabStop = False
        '
        'imgMainRew
        '
        Me.imgMainRew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgMainRew.Location = New System.Drawing.Point(52, 128)
        Me.imgMainRew.Name = "imgMainRew"
        Me.imgMainRew.Size = New System.Drawing.Size(34, 20)
        Me.imgMainRew.TabIndex = 18
        Me.imgMainRew.TabStop = False
        '
        'imgMainStart
        '
        Me.imgMainStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgMainStart.Location = New System.Drawing.Point(8, 128)
        Me.imgMainStart.Name = "imgMainStart"
        Me.imgMainStart.Size = New System.Drawing.Size(34, 20)
        Me.imgMainStart.TabIndex = 19
        Me.imgMainStart.TabStop = False
        '
        '_imgPlay_3
        '
        Me._imgPlay_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPlay_3.Image = CType(resources.GetObject("_imgPlay_3.Image"), System.Drawing.Image)
        Me.imgPlay.SetIndex(Me._imgPlay_3, CType(3, Short))
        Me._imgPlay_3.Location = New System.Drawing.Point(8, 540)
        Me._imgPlay_3.Name = "_imgPlay_3"
        Me._imgPlay_3.Size = New System.Drawing.Size(105, 19)
        Me._imgPlay_3.TabIndex = 20
        Me._imgPlay_3.TabStop = False
        Me._imgPlay_3.Visible = False
        '
        '_imgPlay_2
        '
        Me._imgPlay_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPlay_2.Image = CType(resources.GetObject("_imgPlay_2.Image"), System.Drawing.Image)
        Me.imgPlay.SetIndex(Me._imgPlay_2, CType(2, Short))
        Me._imgPlay_2.Location = New System.Drawing.Point(8, 516)
        Me._imgPlay_2.Name = "_imgPlay_2"
        Me._imgPlay_2.Size = New System.Drawing.Size(105, 19)
        Me._imgPlay_2.TabIndex = 21
        Me._imgPlay_2.TabStop = False
        Me._imgPlay_2.Visible = False
        '
        '_imgPlay_1
        '
        Me._imgPlay_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPlay_1.Image = CType(resources.GetObject("_imgPlay_1.Image"), System.Drawing.Image)
        Me.imgPlay.SetIndex(Me._imgPlay_1, CType(1, Short))
        Me._imgPlay_1.Location = New System.Drawing.Point(12, 488)
        Me._imgPlay_1.Name = "_imgPlay_1"
        Me._imgPlay_1.Size = New System.Drawing.Size(105, 19)
        Me._imgPlay_1.TabIndex = 22
        Me._imgPlay_1.TabStop = False
        Me._imgPlay_1.Visible = False
        '
        '_imgPlay_0
        '
        Me._imgPlay_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPlay_0.Image = CType(resources.GetObject("_imgPlay_0.Image"), System.Drawing.Image)
        Me.imgPlay.SetIndex(Me._imgPlay_0, CType(0, Short))
        Me._imgPlay_0.Location = New System.Drawing.Point(12, 456)
        Me._imgPlay_0.Name = "_imgPlay_0"
        Me._imgPlay_0.Size = New System.Drawing.Size(105, 19)
        Me._imgPlay_0.TabIndex = 23
        Me._imgPlay_0.TabStop = False
        Me._imgPlay_0.Visible = False
        '
        '_imgEnd_2
        '
        Me._imgEnd_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgEnd_2.Image = CType(resources.GetObject("_imgEnd_2.Image"), System.Drawing.Image)
        Me.imgEnd.SetIndex(Me._imgEnd_2, CType(2, Short))
        Me._imgEnd_2.Location = New System.Drawing.Point(260, 392)
        Me._imgEnd_2.Name = "_imgEnd_2"
        Me._imgEnd_2.Size = New System.Drawing.Size(34, 19)
        Me._imgEnd_2.TabIndex = 24
        Me._imgEnd_2.TabStop = False
        Me._imgEnd_2.Visible = False
        '
        '_imgEnd_1
        '
        Me._imgEnd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgEnd_1.Image = CType(resources.GetObject("_imgEnd_1.Image"), System.Drawing.Image)
        Me.imgEnd.SetIndex(Me._imgEnd_1, CType(1, Short))
        Me._imgEnd_1.Location = New System.Drawing.Point(260, 368)
        Me._imgEnd_1.Name = "_imgEnd_1"
        Me._imgEnd_1.Size = New System.Drawing.Size(34, 19)
        Me._imgEnd_1.TabIndex = 25
        Me._imgEnd_1.TabStop = False
        Me._imgEnd_1.Visible = False
        '
        '_imgEnd_0
        '
        Me._imgEnd_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgEnd_0.Image = CType(resources.GetObject("_imgEnd_0.Image"), System.Drawing.Image)
        Me.imgEnd.SetIndex(Me._imgEnd_0, CType(0, Short))
        Me._imgEnd_0.Location = New System.Drawing.Point(256, 344)
        Me._imgEnd_0.Name = "_imgEnd_0"
        Me._imgEnd_0.Size = New System.Drawing.Size(34, 20)
        Me._imgEnd_0.TabIndex = 26
        Me._imgEnd_0.TabStop = False
        Me._imgEnd_0.Visible = False
        '
        '_imgStart_2
        '
        Me._imgStart_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStart_2.Image = CType(resources.GetObject("_imgStart_2.Image"), System.Drawing.Image)
        Me.imgStart.SetIndex(Me._imgStart_2, CType(2, Short))
        Me._imgStart_2.Location = New System.Drawing.Point(52, 392)
        Me._imgStart_2.Name = "_imgStart_2"
        Me._imgStart_2.Size = New System.Drawing.Size(34, 19)
        Me._imgStart_2.TabIndex = 27
        Me._imgStart_2.TabStop = False
        Me._imgStart_2.Visible = False
        '
        '_imgStart_1
        '
        Me._imgStart_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStart_1.Image = CType(resources.GetObject("_imgStart_1.Image"), System.Drawing.Image)
        Me.imgStart.SetIndex(Me._imgStart_1, CType(1, Short))
        Me._imgStart_1.Location = New System.Drawing.Point(52, 368)
        Me._imgStart_1.Name = "_imgStart_1"
        Me._imgStart_1.Size = New System.Drawing.Size(34, 19)
        Me._imgStart_1.TabIndex = 28
        Me._imgStart_1.TabStop = False
        Me._imgStart_1.Visible = False
        '
        '_imgStart_0
        '
        Me._imgStart_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStart_0.Image = CType(resources.GetObject("_imgStart_0.Image"), System.Drawing.Image)
        Me.imgStart.SetIndex(Me._imgStart_0, CType(0, Short))
        Me._imgStart_0.Location = New System.Drawing.Point(52, 344)
        Me._imgStart_0.Name = "_imgStart_0"
        Me._imgStart_0.Size = New System.Drawing.Size(34, 20)
        Me._imgStart_0.TabIndex = 29
        Me._imgStart_0.TabStop = False
        Me._imgStart_0.Visible = False
        '
        '_imgRew_0
        '
        Me._imgRew_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRew_0.Image = CType(resources.GetObject("_imgRew_0.Image"), System.Drawing.Image)
        Me.imgRew.SetIndex(Me._imgRew_0, CType(0, Short))
        Me._imgRew_0.Location = New System.Drawing.Point(96, 344)
        Me._imgRew_0.Name = "_imgRew_0"
        Me._imgRew_0.Size = New System.Drawing.Size(35, 20)
        Me._imgRew_0.TabIndex = 30
        Me._imgRew_0.TabStop = False
        Me._imgRew_0.Visible = False
        '
        '_imgRew_1
        '
        Me._imgRew_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRew_1.Image = CType(resources.GetObject("_imgRew_1.Image"), System.Drawing.Image)
        Me.imgRew.SetIndex(Me._imgRew_1, CType(1, Short))
        Me._imgRew_1.Location = New System.Drawing.Point(96, 368)
        Me._imgRew_1.Name = "_imgRew_1"
        Me._imgRew_1.Size = New System.Drawing.Size(34, 19)
        Me._imgRew_1.TabIndex = 31
        Me._imgRew_1.TabStop = False
        Me._imgRew_1.Visible = False
        '
        '_imgRew_2
        '
        Me._imgRew_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRew_2.Image = CType(resources.GetObject("_imgRew_2.Image"), System.Drawing.Image)
        Me.imgRew.SetIndex(Me._imgRew_2, CType(2, Short))
        Me._imgRew_2.Location = New System.Drawing.Point(100, 392)
        Me._imgRew_2.Name = "_imgRew_2"
        Me._imgRew_2.Size = New System.Drawing.Size(34, 19)
        Me._imgRew_2.TabIndex = 32
        Me._imgRew_2.TabStop = False
        Me._imgRew_2.Visible = False
        '
        '_imgStop_0
        '
        Me._imgStop_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStop_0.Image = CType(resources.GetObject("_imgStop_0.Image"), System.Drawing.Image)
        Me.imgStop.SetIndex(Me._imgStop_0, CType(0, Short))
        Me._imgStop_0.Location = New System.Drawing.Point(144, 344)
        Me._imgStop_0.Name = "_imgStop_0"
        Me._imgStop_0.Size = New System.Drawing.Size(34, 19)
        Me._imgStop_0.TabIndex = 33
        Me._imgStop_0.TabStop = False
        Me._imgStop_0.Visible = False
        '
        '_imgStop_1
        '
        Me._imgStop_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStop_1.Image = CType(resources.GetObject("_imgStop_1.Image"), System.Drawing.Image)
        Me.imgStop.SetIndex(Me._imgStop_1, CType(1, Short))
        Me._imgStop_1.Location = New System.Drawing.Point(144, 368)
        Me._imgStop_1.Name = "_imgStop_1"
        Me._imgStop_1.Size = New System.Drawing.Size(34, 19)
        Me._imgStop_1.TabIndex = 34
        Me._imgStop_1.TabStop = False
        Me._imgStop_1.Visible = False
        '
        '_imgStop_2
        '
        Me._imgStop_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStop_2.Image = CType(resources.GetObject("_imgStop_2.Image"), System.Drawing.Image)
        Me.imgStop.SetIndex(Me._imgStop_2, CType(2, Short))
        Me._imgStop_2.Location = New System.Drawing.Point(144, 392)
        Me._imgStop_2.Name = "_imgStop_2"
        Me._imgStop_2.Size = New System.Drawing.Size(34, 19)
        Me._imgStop_2.TabIndex = 35
        Me._imgStop_2.TabStop = False
        Me._imgStop_2.Visible = False
        '
        '_imgPause_0
        '
        Me._imgPause_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPause_0.Image = CType(resources.GetObject("_imgPause_0.Image"), System.Drawing.Image)
        Me.imgPause.SetIndex(Me._imgPause_0, CType(0, Short))
        Me._imgPause_0.Location = New System.Drawing.Point(176, 460)
        Me._imgPause_0.Name = "_imgPause_0"
        Me._imgPause_0.Size = New System.Drawing.Size(105, 19)
        Me._imgPause_0.TabIndex = 36
        Me._imgPause_0.TabStop = False
        Me._imgPause_0.Visible = False
        '
        '_imgPause_1
        '
        Me._imgPause_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPause_1.Image = CType(resources.GetObject("_imgPause_1.Image"), System.Drawing.Image)
        Me.imgPause.SetIndex(Me._imgPause_1, CType(1, Short))
        Me._imgPause_1.Location = New System.Drawing.Point(176, 484)
        Me._imgPause_1.Name = "_imgPause_1"
        Me._imgPause_1.Size = New System.Drawing.Size(105, 19)
        Me._imgPause_1.TabIndex = 37
        Me._imgPause_1.TabStop = False
        Me._imgPause_1.Visible = False
        '
        '_imgPause_2
        '
        Me._imgPause_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPause_2.Image = CType(resources.GetObject("_imgPause_2.Image"), System.Drawing.Image)
        Me.imgPause.SetIndex(Me._imgPause_2, CType(2, Short))
        Me._imgPause_2.Location = New System.Drawing.Point(176, 508)
        Me._imgPause_2.Name = "_imgPause_2"
        Me._imgPause_2.Size = New System.Drawing.Size(105, 19)
        Me._imgPause_2.TabIndex = 38
        Me._imgPause_2.TabStop = False
        Me._imgPause_2.Visible = False
        '
        '_imgPause_3
        '
        Me._imgPause_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPause_3.Image = CType(resources.GetObject("_imgPause_3.Image"), System.Drawing.Image)
        Me.imgPause.SetIndex(Me._imgPause_3, CType(3, Short))
        Me._imgPause_3.Location = New System.Drawing.Point(176, 532)
        Me._imgPause_3.Name = "_imgPause_3"
        Me._imgPause_3.Size = New System.Drawing.Size(105, 19)
        Me._imgPause_3.TabIndex = 39
        Me._imgPause_3.TabStop = False
        Me._imgPause_3.Visible = False
        '
        '_imgFF_0
        '
        Me._imgFF_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFF_0.Image = CType(resources.GetObject("_imgFF_0.Image"), System.Drawing.Image)
        Me.imgFF.SetIndex(Me._imgFF_0, CType(0, Short))
        Me._imgFF_0.Location = New System.Drawing.Point(208, 344)
        Me._imgFF_0.Name = "_imgFF_0"
        Me._imgFF_0.Size = New System.Drawing.Size(34, 20)
        Me._imgFF_0.TabIndex = 40
        Me._imgFF_0.TabStop = False
        Me._imgFF_0.Visible = False
        '
        '_imgFF_1
        '
        Me._imgFF_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFF_1.Image = CType(resources.GetObject("_imgFF_1.Image"), System.Drawing.Image)
        Me.imgFF.SetIndex(Me._imgFF_1, CType(1, Short))
        Me._imgFF_1.Location = New System.Drawing.Point(208, 368)
        Me._imgFF_1.Name = "_imgFF_1"
        Me._imgFF_1.Size = New System.Drawing.Size(34, 19)
        Me._imgFF_1.TabIndex = 41
        Me._imgFF_1.TabStop = False
        Me._imgFF_1.Visible = False
        '
        '_imgFF_2
        '
        Me._imgFF_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFF_2.Image = CType(resources.GetObject("_imgFF_2.Image"), System.Drawing.Image)
        Me.imgFF.SetIndex(Me._imgFF_2, CType(2, Short))
        Me._imgFF_2.Location = New System.Drawing.Point(208, 392)
        Me._imgFF_2.Name = "_imgFF_2"
        Me._imgFF_2.Size = New System.Drawing.Size(34, 19)
        Me._imgFF_2.TabIndex = 42
        Me._imgFF_2.TabStop = False
        Me._imgFF_2.Visible = False
        '
        'lblPosition
        '
        Me.lblPosition.BackColor = System.Drawing.Color.Transparent
        Me.lblPosition.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPosition.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPosition.Location = New System.Drawing.Point(20, 90)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPosition.Size = New System.Drawing.Size(102, 19)
        Me.lblPosition.TabIndex = 6
        Me.lblPosition.Text = "Position"
        '
        'lblTrackLength
        '
        Me.lblTrackLength.BackColor = System.Drawing.Color.Transparent
        Me.lblTrackLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrackLength.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrackLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTrackLength.Location = New System.Drawing.Point(20, 62)
        Me.lblTrackLength.Name = "lblTrackLength"
        Me.lblTrackLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrackLength.Size = New System.Drawing.Size(102, 19)
        Me.lblTrackLength.TabIndex = 4
        Me.lblTrackLength.Text = "Track length"
        '
        'lblTrack
        '
        Me.lblTrack.BackColor = System.Drawing.Color.Transparent
        Me.lblTrack.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrack.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTrack.Location = New System.Drawing.Point(20, 34)
        Me.lblTrack.Name = "lblTrack"
        Me.lblTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrack.Size = New System.Drawing.Size(102, 19)
        Me.lblTrack.TabIndex = 2
        Me.lblTrack.Text = "Track"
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
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "lblTitle"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmCDPlayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(350, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.ucBtnClose)
        Me.Controls.Add(Me._imgRS_4)
        Me.Controls.Add(Me.lblPositionText)
        Me.Controls.Add(Me.imgRecStatus)
        Me.Controls.Add(Me._imgRS_0)
        Me.Controls.Add(Me._imgRS_2)
        Me.Controls.Add(Me._imgRS_1)
        Me.Controls.Add(Me._imgRS_3)
        Me.Controls.Add(Me.imgMainEnd)
        Me.Controls.Add(Me.imgMainFF)
        Me.Controls.Add(Me.imgMainPlay)
        Me.Controls.Add(Me.imgMainStop)
        Me.Controls.Add(Me.imgMainRew)
        Me.Controls.Add(Me.imgMainStart)
        Me.Controls.Add(Me._imgPlay_3)
        Me.Controls.Add(Me._imgPlay_2)
        Me.Controls.Add(Me._imgPlay_1)
        Me.Controls.Add(Me._imgPlay_0)
        Me.Controls.Add(Me._imgEnd_2)
        Me.Controls.Add(Me._imgEnd_1)
        Me.Controls.Add(Me._imgEnd_0)
        Me.Controls.Add(Me._imgStart_2)
        Me.Controls.Add(Me._imgStart_1)
        Me.Controls.Add(Me._imgStart_0)
        Me.Controls.Add(Me._imgRew_0)
        Me.Controls.Add(Me._imgRew_1)
        Me.Controls.Add(Me._imgRew_2)
        Me.Controls.Add(Me._imgStop_0)
        Me.Controls.Add(Me._imgStop_1)
        Me.Controls.Add(Me._imgStop_2)
        Me.Controls.Add(Me._imgPause_0)
        Me.Controls.Add(Me._imgPause_1)
        Me.Controls.Add(Me._imgPause_2)
        Me.Controls.Add(Me._imgPause_3)
        Me.Controls.Add(Me._imgFF_0)
        Me.Controls.Add(Me._imgFF_1)
        Me.Controls.Add(Me._imgFF_2)
        Me.Controls.Add(Me.lblPosition)
        Me.Controls.Add(Me.lblTrackLength)
        Me.Controls.Add(Me.lblTrack)
        Me.Controls.Add(Me.lblTitle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCDPlayer"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.ucBtnClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRecStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMainEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMainFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMainPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMainStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMainRew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMainStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPlay_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPlay_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPlay_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPlay_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgEnd_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgEnd_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgEnd_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStart_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStart_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStart_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRew_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRew_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRew_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStop_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStop_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStop_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPause_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPause_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPause_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPause_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFF_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFF_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFF_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
