<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatusBar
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
    Public WithEvents imgState As System.Windows.Forms.PictureBox
    Public WithEvents lblStudentCaption As System.Windows.Forms.Label
    Public WithEvents lblSideTone As System.Windows.Forms.Label
    Public WithEvents imgMicOnOff As System.Windows.Forms.PictureBox
    Public WithEvents imgMYesNo As System.Windows.Forms.PictureBox
    Public WithEvents imgStudYesNo As System.Windows.Forms.PictureBox
    Public WithEvents imgFreeLock As System.Windows.Forms.PictureBox
    Public WithEvents lblLockCaption As System.Windows.Forms.Label
    Public WithEvents lblFileCaption As System.Windows.Forms.Label
    Public WithEvents lblFile As System.Windows.Forms.Label
    Public WithEvents lblSessionState As System.Windows.Forms.Label
    Public WithEvents lblSessionMethod As System.Windows.Forms.Label
    Public WithEvents lblDurationCaption As System.Windows.Forms.Label
    Public WithEvents lblMasterCaption As System.Windows.Forms.Label
    Public WithEvents lblDuration As System.Windows.Forms.Label
    Public WithEvents lblSessionNr As System.Windows.Forms.Label
    Public WithEvents picTop As System.Windows.Forms.PictureBox
    Public WithEvents _imgSes3_1600_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgSes3_1600_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgSes1_1600_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgSes1_1600_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgSes2_1600_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgSes2_1600_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgWaiting_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgWaiting_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPaused_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPaused_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStarted_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStarted_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMicOff_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMicOff_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMicOn_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMicOn_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMNo_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMNo_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMYes_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMYes_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStudNo_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStudNo_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStudYes_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgStudYes_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgLock_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgLock_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFree_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgFree_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgSes3_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgSes3_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgSes2_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgSes2_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgSes1_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgSes1_0 As System.Windows.Forms.PictureBox
    Public WithEvents imgFree As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgLock As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgMNo As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgMYes As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgMicOff As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgMicOn As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgPaused As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgSes1 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgSes1_1600 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgSes2 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgSes2_1600 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgSes3 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgSes3_1600 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgStarted As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgStudNo As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgStudYes As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgWaiting As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStatusBar))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picTop = New System.Windows.Forms.PictureBox
        Me.imgState = New System.Windows.Forms.PictureBox
        Me.lblStudentCaption = New System.Windows.Forms.Label
        Me.lblSideTone = New System.Windows.Forms.Label
        Me.imgMicOnOff = New System.Windows.Forms.PictureBox
        Me.imgMYesNo = New System.Windows.Forms.PictureBox
        Me.imgStudYesNo = New System.Windows.Forms.PictureBox
        Me.imgFreeLock = New System.Windows.Forms.PictureBox
        Me.lblLockCaption = New System.Windows.Forms.Label
        Me.lblFileCaption = New System.Windows.Forms.Label
        Me.lblFile = New System.Windows.Forms.Label
        Me.lblSessionState = New System.Windows.Forms.Label
        Me.lblSessionMethod = New System.Windows.Forms.Label
        Me.lblDurationCaption = New System.Windows.Forms.Label
        Me.lblMasterCaption = New System.Windows.Forms.Label
        Me.lblDuration = New System.Windows.Forms.Label
        Me.lblSessionNr = New System.Windows.Forms.Label
        Me._imgSes3_1600_1 = New System.Windows.Forms.PictureBox
        Me._imgSes3_1600_0 = New System.Windows.Forms.PictureBox
        Me._imgSes1_1600_1 = New System.Windows.Forms.PictureBox
        Me._imgSes1_1600_0 = New System.Windows.Forms.PictureBox
        Me._imgSes2_1600_1 = New System.Windows.Forms.PictureBox
        Me._imgSes2_1600_0 = New System.Windows.Forms.PictureBox
        Me._imgWaiting_1 = New System.Windows.Forms.PictureBox
        Me._imgWaiting_0 = New System.Windows.Forms.PictureBox
        Me._imgPaused_1 = New System.Windows.Forms.PictureBox
        Me._imgPaused_0 = New System.Windows.Forms.PictureBox
        Me._imgStarted_1 = New System.Windows.Forms.PictureBox
        Me._imgStarted_0 = New System.Windows.Forms.PictureBox
        Me._imgMicOff_1 = New System.Windows.Forms.PictureBox
        Me._imgMicOff_0 = New System.Windows.Forms.PictureBox
        Me._imgMicOn_1 = New System.Windows.Forms.PictureBox
        Me._imgMicOn_0 = New System.Windows.Forms.PictureBox
        Me._imgMNo_1 = New System.Windows.Forms.PictureBox
        Me._imgMNo_0 = New System.Windows.Forms.PictureBox
        Me._imgMYes_1 = New System.Windows.Forms.PictureBox
        Me._imgMYes_0 = New System.Windows.Forms.PictureBox
        Me._imgStudNo_1 = New System.Windows.Forms.PictureBox
        Me._imgStudNo_0 = New System.Windows.Forms.PictureBox
        Me._imgStudYes_1 = New System.Windows.Forms.PictureBox
        Me._imgStudYes_0 = New System.Windows.Forms.PictureBox
        Me._imgLock_1 = New System.Windows.Forms.PictureBox
        Me._imgLock_0 = New System.Windows.Forms.PictureBox
        Me._imgFree_1 = New System.Windows.Forms.PictureBox
        Me._imgFree_0 = New System.Windows.Forms.PictureBox
        Me._imgSes3_1 = New System.Windows.Forms.PictureBox
        Me._imgSes3_0 = New System.Windows.Forms.PictureBox
        Me._imgSes2_1 = New System.Windows.Forms.PictureBox
        Me._imgSes2_0 = New System.Windows.Forms.PictureBox
        Me._imgSes1_1 = New System.Windows.Forms.PictureBox
        Me._imgSes1_0 = New System.Windows.Forms.PictureBox
        Me.imgFree = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgLock = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMNo = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMYes = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMicOff = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgMicOn = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgPaused = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgSes1 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgSes1_1600 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgSes2 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgSes2_1600 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgSes3 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgSes3_1600 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStarted = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStudNo = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgStudYes = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgWaiting = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.tmrBGCopy = New System.Windows.Forms.Timer(Me.components)
        Me.picSes1Stretch_0 = New System.Windows.Forms.PictureBox
        Me.picSes1Stretch_1 = New System.Windows.Forms.PictureBox
        Me.picSes1End_0 = New System.Windows.Forms.PictureBox
        Me.picSes1End_1 = New System.Windows.Forms.PictureBox
        Me.picEnd = New System.Windows.Forms.PictureBox
        Me.picStretch = New System.Windows.Forms.PictureBox
        Me.picSes2End_0 = New System.Windows.Forms.PictureBox
        Me.picSes2Stretch_0 = New System.Windows.Forms.PictureBox
        Me.picSes2End_1 = New System.Windows.Forms.PictureBox
        Me.picSes2Stretch_1 = New System.Windows.Forms.PictureBox
        Me.picSes3End_0 = New System.Windows.Forms.PictureBox
        Me.picSes3Stretch_0 = New System.Windows.Forms.PictureBox
        Me.picSes3End_1 = New System.Windows.Forms.PictureBox
        Me.picSes3Stretch_1 = New System.Windows.Forms.PictureBox
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picTop.SuspendLayout()
        CType(Me.imgState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMicOnOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMYesNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStudYesNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFreeLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSes3_1600_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSes3_1600_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSes1_1600_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSes1_1600_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSes2_1600_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSes2_1600_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgWaiting_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgWaiting_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPaused_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgPaused_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStarted_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStarted_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMicOff_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMicOff_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMicOn_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMicOn_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMNo_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMNo_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMYes_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMYes_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudNo_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudNo_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudYes_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgStudYes_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLock_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgLock_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFree_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgFree_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSes3_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSes3_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSes2_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSes2_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSes1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgSes1_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMYes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMicOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMicOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPaused, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSes1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSes1_1600, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSes2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSes2_1600, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSes3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSes3_1600, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStarted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStudNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStudYes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgWaiting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSes1Stretch_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSes1Stretch_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSes1End_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSes1End_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStretch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSes2End_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSes2Stretch_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSes2End_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSes2Stretch_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSes3End_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSes3Stretch_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSes3End_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSes3Stretch_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTop
        '
        Me.picTop.BackColor = System.Drawing.Color.White
        Me.picTop.BackgroundImage = CType(resources.GetObject("picTop.BackgroundImage"), System.Drawing.Image)
        Me.picTop.Controls.Add(Me.imgState)
        Me.picTop.Controls.Add(Me.lblStudentCaption)
        Me.picTop.Controls.Add(Me.lblSideTone)
        Me.picTop.Controls.Add(Me.imgMicOnOff)
        Me.picTop.Controls.Add(Me.imgMYesNo)
        Me.picTop.Controls.Add(Me.imgStudYesNo)
        Me.picTop.Controls.Add(Me.imgFreeLock)
        Me.picTop.Controls.Add(Me.lblLockCaption)
        Me.picTop.Controls.Add(Me.lblFileCaption)
        Me.picTop.Controls.Add(Me.lblFile)
        Me.picTop.Controls.Add(Me.lblSessionState)
        Me.picTop.Controls.Add(Me.lblSessionMethod)
        Me.picTop.Controls.Add(Me.lblDurationCaption)
        Me.picTop.Controls.Add(Me.lblMasterCaption)
        Me.picTop.Controls.Add(Me.lblDuration)
        Me.picTop.Controls.Add(Me.lblSessionNr)
        Me.picTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picTop.Location = New System.Drawing.Point(0, 0)
        Me.picTop.Name = "picTop"
        Me.picTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTop.Size = New System.Drawing.Size(1023, 40)
        Me.picTop.TabIndex = 0
        Me.picTop.TabStop = False
        '
        'imgState
        '
        Me.imgState.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgState.Location = New System.Drawing.Point(337, 8)
        Me.imgState.Name = "imgState"
        Me.imgState.Size = New System.Drawing.Size(31, 23)
        Me.imgState.TabIndex = 0
        Me.imgState.TabStop = False
        '
        'lblStudentCaption
        '
        Me.lblStudentCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblStudentCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStudentCaption.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudentCaption.ForeColor = System.Drawing.Color.White
        Me.lblStudentCaption.Location = New System.Drawing.Point(764, 8)
        Me.lblStudentCaption.Name = "lblStudentCaption"
        Me.lblStudentCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStudentCaption.Size = New System.Drawing.Size(73, 29)
        Me.lblStudentCaption.TabIndex = 11
        Me.lblStudentCaption.Text = "lblStudentCaption"
        Me.lblStudentCaption.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSideTone
        '
        Me.lblSideTone.BackColor = System.Drawing.Color.Transparent
        Me.lblSideTone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSideTone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSideTone.ForeColor = System.Drawing.Color.White
        Me.lblSideTone.Location = New System.Drawing.Point(558, 8)
        Me.lblSideTone.Name = "lblSideTone"
        Me.lblSideTone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSideTone.Size = New System.Drawing.Size(55, 30)
        Me.lblSideTone.TabIndex = 10
        Me.lblSideTone.Text = "lblSideTone"
        Me.lblSideTone.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'imgMicOnOff
        '
        Me.imgMicOnOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgMicOnOff.Location = New System.Drawing.Point(616, 8)
        Me.imgMicOnOff.Name = "imgMicOnOff"
        Me.imgMicOnOff.Size = New System.Drawing.Size(31, 24)
        Me.imgMicOnOff.TabIndex = 12
        Me.imgMicOnOff.TabStop = False
        '
        'imgMYesNo
        '
        Me.imgMYesNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgMYesNo.Location = New System.Drawing.Point(728, 8)
        Me.imgMYesNo.Name = "imgMYesNo"
        Me.imgMYesNo.Size = New System.Drawing.Size(31, 23)
        Me.imgMYesNo.TabIndex = 13
        Me.imgMYesNo.TabStop = False
        '
        'imgStudYesNo
        '
        Me.imgStudYesNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStudYesNo.Location = New System.Drawing.Point(844, 8)
        Me.imgStudYesNo.Name = "imgStudYesNo"
        Me.imgStudYesNo.Size = New System.Drawing.Size(31, 23)
        Me.imgStudYesNo.TabIndex = 14
        Me.imgStudYesNo.TabStop = False
        '
        'imgFreeLock
        '
        Me.imgFreeLock.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgFreeLock.Location = New System.Drawing.Point(956, 8)
        Me.imgFreeLock.Name = "imgFreeLock"
        Me.imgFreeLock.Size = New System.Drawing.Size(31, 23)
        Me.imgFreeLock.TabIndex = 15
        Me.imgFreeLock.TabStop = False
        '
        'lblLockCaption
        '
        Me.lblLockCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblLockCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLockCaption.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLockCaption.ForeColor = System.Drawing.Color.White
        Me.lblLockCaption.Location = New System.Drawing.Point(877, 8)
        Me.lblLockCaption.Name = "lblLockCaption"
        Me.lblLockCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLockCaption.Size = New System.Drawing.Size(75, 29)
        Me.lblLockCaption.TabIndex = 2
        Me.lblLockCaption.Text = "lblLockCaption"
        Me.lblLockCaption.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFileCaption
        '
        Me.lblFileCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblFileCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileCaption.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileCaption.ForeColor = System.Drawing.Color.White
        Me.lblFileCaption.Location = New System.Drawing.Point(42, 20)
        Me.lblFileCaption.Name = "lblFileCaption"
        Me.lblFileCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileCaption.Size = New System.Drawing.Size(75, 13)
        Me.lblFileCaption.TabIndex = 9
        Me.lblFileCaption.Text = "lblFileCaption"
        Me.lblFileCaption.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.Transparent
        Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFile.Location = New System.Drawing.Point(141, 21)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile.Size = New System.Drawing.Size(228, 13)
        Me.lblFile.TabIndex = 8
        Me.lblFile.Text = "lblFile"
        '
        'lblSessionState
        '
        Me.lblSessionState.BackColor = System.Drawing.Color.Transparent
        Me.lblSessionState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSessionState.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSessionState.ForeColor = System.Drawing.Color.Black
        Me.lblSessionState.Location = New System.Drawing.Point(248, 7)
        Me.lblSessionState.Name = "lblSessionState"
        Me.lblSessionState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSessionState.Size = New System.Drawing.Size(86, 14)
        Me.lblSessionState.TabIndex = 7
        Me.lblSessionState.Text = "lblSessionState"
        Me.lblSessionState.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSessionState.Visible = False
        '
        'lblSessionMethod
        '
        Me.lblSessionMethod.BackColor = System.Drawing.Color.Transparent
        Me.lblSessionMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSessionMethod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSessionMethod.ForeColor = System.Drawing.Color.Black
        Me.lblSessionMethod.Location = New System.Drawing.Point(141, 7)
        Me.lblSessionMethod.Name = "lblSessionMethod"
        Me.lblSessionMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSessionMethod.Size = New System.Drawing.Size(188, 14)
        Me.lblSessionMethod.TabIndex = 6
        Me.lblSessionMethod.Text = "lblSessionMethod"
        Me.lblSessionMethod.UseMnemonic = False
        '
        'lblDurationCaption
        '
        Me.lblDurationCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblDurationCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDurationCaption.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDurationCaption.ForeColor = System.Drawing.Color.White
        Me.lblDurationCaption.Location = New System.Drawing.Point(380, 8)
        Me.lblDurationCaption.Name = "lblDurationCaption"
        Me.lblDurationCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDurationCaption.Size = New System.Drawing.Size(91, 21)
        Me.lblDurationCaption.TabIndex = 5
        Me.lblDurationCaption.Text = "lblDurationCaption"
        Me.lblDurationCaption.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMasterCaption
        '
        Me.lblMasterCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblMasterCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMasterCaption.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMasterCaption.ForeColor = System.Drawing.Color.White
        Me.lblMasterCaption.Location = New System.Drawing.Point(650, 8)
        Me.lblMasterCaption.Name = "lblMasterCaption"
        Me.lblMasterCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMasterCaption.Size = New System.Drawing.Size(76, 29)
        Me.lblMasterCaption.TabIndex = 4
        Me.lblMasterCaption.Text = "lblMasterCaption"
        Me.lblMasterCaption.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDuration
        '
        Me.lblDuration.BackColor = System.Drawing.Color.Transparent
        Me.lblDuration.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDuration.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDuration.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDuration.Location = New System.Drawing.Point(476, 12)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDuration.Size = New System.Drawing.Size(60, 12)
        Me.lblDuration.TabIndex = 3
        Me.lblDuration.Text = "lblCounter"
        Me.lblDuration.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSessionNr
        '
        Me.lblSessionNr.BackColor = System.Drawing.Color.Transparent
        Me.lblSessionNr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSessionNr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSessionNr.ForeColor = System.Drawing.Color.White
        Me.lblSessionNr.Location = New System.Drawing.Point(42, 6)
        Me.lblSessionNr.Name = "lblSessionNr"
        Me.lblSessionNr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSessionNr.Size = New System.Drawing.Size(75, 13)
        Me.lblSessionNr.TabIndex = 1
        Me.lblSessionNr.Text = "lblSessionNr"
        Me.lblSessionNr.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_imgSes3_1600_1
        '
        Me._imgSes3_1600_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes3_1600_1.Image = CType(resources.GetObject("_imgSes3_1600_1.Image"), System.Drawing.Image)
        Me.imgSes3_1600.SetIndex(Me._imgSes3_1600_1, CType(1, Short))
        Me._imgSes3_1600_1.Location = New System.Drawing.Point(0, 704)
        Me._imgSes3_1600_1.Name = "_imgSes3_1600_1"
        Me._imgSes3_1600_1.Size = New System.Drawing.Size(1600, 40)
        Me._imgSes3_1600_1.TabIndex = 1
        Me._imgSes3_1600_1.TabStop = False
        '
        '_imgSes3_1600_0
        '
        Me._imgSes3_1600_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes3_1600_0.Image = CType(resources.GetObject("_imgSes3_1600_0.Image"), System.Drawing.Image)
        Me.imgSes3_1600.SetIndex(Me._imgSes3_1600_0, CType(0, Short))
        Me._imgSes3_1600_0.Location = New System.Drawing.Point(0, 660)
        Me._imgSes3_1600_0.Name = "_imgSes3_1600_0"
        Me._imgSes3_1600_0.Size = New System.Drawing.Size(1600, 40)
        Me._imgSes3_1600_0.TabIndex = 2
        Me._imgSes3_1600_0.TabStop = False
        '
        '_imgSes1_1600_1
        '
        Me._imgSes1_1600_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes1_1600_1.Image = CType(resources.GetObject("_imgSes1_1600_1.Image"), System.Drawing.Image)
        Me.imgSes1_1600.SetIndex(Me._imgSes1_1600_1, CType(1, Short))
        Me._imgSes1_1600_1.Location = New System.Drawing.Point(0, 496)
        Me._imgSes1_1600_1.Name = "_imgSes1_1600_1"
        Me._imgSes1_1600_1.Size = New System.Drawing.Size(1600, 40)
        Me._imgSes1_1600_1.TabIndex = 3
        Me._imgSes1_1600_1.TabStop = False
        '
        '_imgSes1_1600_0
        '
        Me._imgSes1_1600_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes1_1600_0.Image = CType(resources.GetObject("_imgSes1_1600_0.Image"), System.Drawing.Image)
        Me.imgSes1_1600.SetIndex(Me._imgSes1_1600_0, CType(0, Short))
        Me._imgSes1_1600_0.Location = New System.Drawing.Point(0, 452)
        Me._imgSes1_1600_0.Name = "_imgSes1_1600_0"
        Me._imgSes1_1600_0.Size = New System.Drawing.Size(1600, 40)
        Me._imgSes1_1600_0.TabIndex = 4
        Me._imgSes1_1600_0.TabStop = False
        '
        '_imgSes2_1600_1
        '
        Me._imgSes2_1600_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes2_1600_1.Image = CType(resources.GetObject("_imgSes2_1600_1.Image"), System.Drawing.Image)
        Me.imgSes2_1600.SetIndex(Me._imgSes2_1600_1, CType(1, Short))
        Me._imgSes2_1600_1.Location = New System.Drawing.Point(0, 596)
        Me._imgSes2_1600_1.Name = "_imgSes2_1600_1"
        Me._imgSes2_1600_1.Size = New System.Drawing.Size(1600, 40)
        Me._imgSes2_1600_1.TabIndex = 5
        Me._imgSes2_1600_1.TabStop = False
        '
        '_imgSes2_1600_0
        '
        Me._imgSes2_1600_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes2_1600_0.Image = CType(resources.GetObject("_imgSes2_1600_0.Image"), System.Drawing.Image)
        Me.imgSes2_1600.SetIndex(Me._imgSes2_1600_0, CType(0, Short))
        Me._imgSes2_1600_0.Location = New System.Drawing.Point(0, 552)
        Me._imgSes2_1600_0.Name = "_imgSes2_1600_0"
        Me._imgSes2_1600_0.Size = New System.Drawing.Size(1600, 40)
        Me._imgSes2_1600_0.TabIndex = 6
        Me._imgSes2_1600_0.TabStop = False
        '
        '_imgWaiting_1
        '
        Me._imgWaiting_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgWaiting_1.Image = CType(resources.GetObject("_imgWaiting_1.Image"), System.Drawing.Image)
        Me.imgWaiting.SetIndex(Me._imgWaiting_1, CType(1, Short))
        Me._imgWaiting_1.Location = New System.Drawing.Point(440, 72)
        Me._imgWaiting_1.Name = "_imgWaiting_1"
        Me._imgWaiting_1.Size = New System.Drawing.Size(31, 23)
        Me._imgWaiting_1.TabIndex = 7
        Me._imgWaiting_1.TabStop = False
        '
        '_imgWaiting_0
        '
        Me._imgWaiting_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgWaiting_0.Image = CType(resources.GetObject("_imgWaiting_0.Image"), System.Drawing.Image)
        Me.imgWaiting.SetIndex(Me._imgWaiting_0, CType(0, Short))
        Me._imgWaiting_0.Location = New System.Drawing.Point(440, 48)
        Me._imgWaiting_0.Name = "_imgWaiting_0"
        Me._imgWaiting_0.Size = New System.Drawing.Size(31, 23)
        Me._imgWaiting_0.TabIndex = 8
        Me._imgWaiting_0.TabStop = False
        '
        '_imgPaused_1
        '
        Me._imgPaused_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPaused_1.Image = CType(resources.GetObject("_imgPaused_1.Image"), System.Drawing.Image)
        Me.imgPaused.SetIndex(Me._imgPaused_1, CType(1, Short))
        Me._imgPaused_1.Location = New System.Drawing.Point(400, 72)
        Me._imgPaused_1.Name = "_imgPaused_1"
        Me._imgPaused_1.Size = New System.Drawing.Size(31, 23)
        Me._imgPaused_1.TabIndex = 9
        Me._imgPaused_1.TabStop = False
        '
        '_imgPaused_0
        '
        Me._imgPaused_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPaused_0.Image = CType(resources.GetObject("_imgPaused_0.Image"), System.Drawing.Image)
        Me.imgPaused.SetIndex(Me._imgPaused_0, CType(0, Short))
        Me._imgPaused_0.Location = New System.Drawing.Point(400, 48)
        Me._imgPaused_0.Name = "_imgPaused_0"
        Me._imgPaused_0.Size = New System.Drawing.Size(31, 23)
        Me._imgPaused_0.TabIndex = 10
        Me._imgPaused_0.TabStop = False
        '
        '_imgStarted_1
        '
        Me._imgStarted_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStarted_1.Image = CType(resources.GetObject("_imgStarted_1.Image"), System.Drawing.Image)
        Me.imgStarted.SetIndex(Me._imgStarted_1, CType(1, Short))
        Me._imgStarted_1.Location = New System.Drawing.Point(360, 72)
        Me._imgStarted_1.Name = "_imgStarted_1"
        Me._imgStarted_1.Size = New System.Drawing.Size(31, 23)
        Me._imgStarted_1.TabIndex = 11
        Me._imgStarted_1.TabStop = False
        '
        '_imgStarted_0
        '
        Me._imgStarted_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStarted_0.Image = CType(resources.GetObject("_imgStarted_0.Image"), System.Drawing.Image)
        Me.imgStarted.SetIndex(Me._imgStarted_0, CType(0, Short))
        Me._imgStarted_0.Location = New System.Drawing.Point(360, 48)
        Me._imgStarted_0.Name = "_imgStarted_0"
        Me._imgStarted_0.Size = New System.Drawing.Size(31, 23)
        Me._imgStarted_0.TabIndex = 12
        Me._imgStarted_0.TabStop = False
        '
        '_imgMicOff_1
        '
        Me._imgMicOff_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMicOff_1.Image = CType(resources.GetObject("_imgMicOff_1.Image"), System.Drawing.Image)
        Me.imgMicOff.SetIndex(Me._imgMicOff_1, CType(1, Short))
        Me._imgMicOff_1.Location = New System.Drawing.Point(288, 72)
        Me._imgMicOff_1.Name = "_imgMicOff_1"
        Me._imgMicOff_1.Size = New System.Drawing.Size(31, 24)
        Me._imgMicOff_1.TabIndex = 13
        Me._imgMicOff_1.TabStop = False
        '
        '_imgMicOff_0
        '
        Me._imgMicOff_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMicOff_0.Image = CType(resources.GetObject("_imgMicOff_0.Image"), System.Drawing.Image)
        Me.imgMicOff.SetIndex(Me._imgMicOff_0, CType(0, Short))
        Me._imgMicOff_0.Location = New System.Drawing.Point(288, 48)
        Me._imgMicOff_0.Name = "_imgMicOff_0"
        Me._imgMicOff_0.Size = New System.Drawing.Size(31, 23)
        Me._imgMicOff_0.TabIndex = 14
        Me._imgMicOff_0.TabStop = False
        '
        '_imgMicOn_1
        '
        Me._imgMicOn_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMicOn_1.Image = CType(resources.GetObject("_imgMicOn_1.Image"), System.Drawing.Image)
        Me.imgMicOn.SetIndex(Me._imgMicOn_1, CType(1, Short))
        Me._imgMicOn_1.Location = New System.Drawing.Point(248, 72)
        Me._imgMicOn_1.Name = "_imgMicOn_1"
        Me._imgMicOn_1.Size = New System.Drawing.Size(31, 23)
        Me._imgMicOn_1.TabIndex = 15
        Me._imgMicOn_1.TabStop = False
        '
        '_imgMicOn_0
        '
        Me._imgMicOn_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMicOn_0.Image = CType(resources.GetObject("_imgMicOn_0.Image"), System.Drawing.Image)
        Me.imgMicOn.SetIndex(Me._imgMicOn_0, CType(0, Short))
        Me._imgMicOn_0.Location = New System.Drawing.Point(248, 48)
        Me._imgMicOn_0.Name = "_imgMicOn_0"
        Me._imgMicOn_0.Size = New System.Drawing.Size(31, 23)
        Me._imgMicOn_0.TabIndex = 16
        Me._imgMicOn_0.TabStop = False
        '
        '_imgMNo_1
        '
        Me._imgMNo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMNo_1.Image = CType(resources.GetObject("_imgMNo_1.Image"), System.Drawing.Image)
        Me.imgMNo.SetIndex(Me._imgMNo_1, CType(1, Short))
        Me._imgMNo_1.Location = New System.Drawing.Point(208, 72)
        Me._imgMNo_1.Name = "_imgMNo_1"
        Me._imgMNo_1.Size = New System.Drawing.Size(31, 23)
        Me._imgMNo_1.TabIndex = 17
        Me._imgMNo_1.TabStop = False
        '
        '_imgMNo_0
        '
        Me._imgMNo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMNo_0.Image = CType(resources.GetObject("_imgMNo_0.Image"), System.Drawing.Image)
        Me.imgMNo.SetIndex(Me._imgMNo_0, CType(0, Short))
        Me._imgMNo_0.Location = New System.Drawing.Point(208, 48)
        Me._imgMNo_0.Name = "_imgMNo_0"
        Me._imgMNo_0.Size = New System.Drawing.Size(31, 23)
        Me._imgMNo_0.TabIndex = 18
        Me._imgMNo_0.TabStop = False
        '
        '_imgMYes_1
        '
        Me._imgMYes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMYes_1.Image = CType(resources.GetObject("_imgMYes_1.Image"), System.Drawing.Image)
        Me.imgMYes.SetIndex(Me._imgMYes_1, CType(1, Short))
        Me._imgMYes_1.Location = New System.Drawing.Point(168, 72)
        Me._imgMYes_1.Name = "_imgMYes_1"
        Me._imgMYes_1.Size = New System.Drawing.Size(31, 23)
        Me._imgMYes_1.TabIndex = 19
        Me._imgMYes_1.TabStop = False
        '
        '_imgMYes_0
        '
        Me._imgMYes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMYes_0.Image = CType(resources.GetObject("_imgMYes_0.Image"), System.Drawing.Image)
        Me.imgMYes.SetIndex(Me._imgMYes_0, CType(0, Short))
        Me._imgMYes_0.Location = New System.Drawing.Point(168, 48)
        Me._imgMYes_0.Name = "_imgMYes_0"
        Me._imgMYes_0.Size = New System.Drawing.Size(31, 23)
        Me._imgMYes_0.TabIndex = 20
        Me._imgMYes_0.TabStop = False
        '
        '_imgStudNo_1
        '
        Me._imgStudNo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudNo_1.Image = CType(resources.GetObject("_imgStudNo_1.Image"), System.Drawing.Image)
        Me.imgStudNo.SetIndex(Me._imgStudNo_1, CType(1, Short))
        Me._imgStudNo_1.Location = New System.Drawing.Point(128, 72)
        Me._imgStudNo_1.Name = "_imgStudNo_1"
        Me._imgStudNo_1.Size = New System.Drawing.Size(31, 23)
        Me._imgStudNo_1.TabIndex = 21
        Me._imgStudNo_1.TabStop = False
        '
        '_imgStudNo_0
        '
        Me._imgStudNo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudNo_0.Image = CType(resources.GetObject("_imgStudNo_0.Image"), System.Drawing.Image)
        Me.imgStudNo.SetIndex(Me._imgStudNo_0, CType(0, Short))
        Me._imgStudNo_0.Location = New System.Drawing.Point(128, 48)
        Me._imgStudNo_0.Name = "_imgStudNo_0"
        Me._imgStudNo_0.Size = New System.Drawing.Size(31, 23)
        Me._imgStudNo_0.TabIndex = 22
        Me._imgStudNo_0.TabStop = False
        '
        '_imgStudYes_1
        '
        Me._imgStudYes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudYes_1.Image = CType(resources.GetObject("_imgStudYes_1.Image"), System.Drawing.Image)
        Me.imgStudYes.SetIndex(Me._imgStudYes_1, CType(1, Short))
        Me._imgStudYes_1.Location = New System.Drawing.Point(88, 72)
        Me._imgStudYes_1.Name = "_imgStudYes_1"
        Me._imgStudYes_1.Size = New System.Drawing.Size(31, 23)
        Me._imgStudYes_1.TabIndex = 23
        Me._imgStudYes_1.TabStop = False
        '
        '_imgStudYes_0
        '
        Me._imgStudYes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudYes_0.Image = CType(resources.GetObject("_imgStudYes_0.Image"), System.Drawing.Image)
        Me.imgStudYes.SetIndex(Me._imgStudYes_0, CType(0, Short))
        Me._imgStudYes_0.Location = New System.Drawing.Point(88, 48)
        Me._imgStudYes_0.Name = "_imgStudYes_0"
        Me._imgStudYes_0.Size = New System.Drawing.Size(31, 23)
        Me._imgStudYes_0.TabIndex = 24
        Me._imgStudYes_0.TabStop = False
        '
        '_imgLock_1
        '
        Me._imgLock_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLock_1.Image = CType(resources.GetObject("_imgLock_1.Image"), System.Drawing.Image)
        Me.imgLock.SetIndex(Me._imgLock_1, CType(1, Short))
        Me._imgLock_1.Location = New System.Drawing.Point(48, 72)
        Me._imgLock_1.Name = "_imgLock_1"
        Me._imgLock_1.Size = New System.Drawing.Size(31, 23)
        Me._imgLock_1.TabIndex = 25
        Me._imgLock_1.TabStop = False
        '
        '_imgLock_0
        '
        Me._imgLock_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLock_0.Image = CType(resources.GetObject("_imgLock_0.Image"), System.Drawing.Image)
        Me.imgLock.SetIndex(Me._imgLock_0, CType(0, Short))
        Me._imgLock_0.Location = New System.Drawing.Point(48, 48)
        Me._imgLock_0.Name = "_imgLock_0"
        Me._imgLock_0.Size = New System.Drawing.Size(31, 23)
        Me._imgLock_0.TabIndex = 26
        Me._imgLock_0.TabStop = False
        '
        '_imgFree_1
        '
        Me._imgFree_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFree_1.Image = CType(resources.GetObject("_imgFree_1.Image"), System.Drawing.Image)
        Me.imgFree.SetIndex(Me._imgFree_1, CType(1, Short))
        Me._imgFree_1.Location = New System.Drawing.Point(8, 72)
        Me._imgFree_1.Name = "_imgFree_1"
        Me._imgFree_1.Size = New System.Drawing.Size(31, 23)
        Me._imgFree_1.TabIndex = 27
        Me._imgFree_1.TabStop = False
        '
        '_imgFree_0
        '
        Me._imgFree_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFree_0.Image = CType(resources.GetObject("_imgFree_0.Image"), System.Drawing.Image)
        Me.imgFree.SetIndex(Me._imgFree_0, CType(0, Short))
        Me._imgFree_0.Location = New System.Drawing.Point(8, 48)
        Me._imgFree_0.Name = "_imgFree_0"
        Me._imgFree_0.Size = New System.Drawing.Size(31, 23)
        Me._imgFree_0.TabIndex = 28
        Me._imgFree_0.TabStop = False
        '
        '_imgSes3_1
        '
        Me._imgSes3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes3_1.Image = CType(resources.GetObject("_imgSes3_1.Image"), System.Drawing.Image)
        Me.imgSes3.SetIndex(Me._imgSes3_1, CType(1, Short))
        Me._imgSes3_1.Location = New System.Drawing.Point(0, 360)
        Me._imgSes3_1.Name = "_imgSes3_1"
        Me._imgSes3_1.Size = New System.Drawing.Size(1023, 40)
        Me._imgSes3_1.TabIndex = 29
        Me._imgSes3_1.TabStop = False
        Me._imgSes3_1.Visible = False
        '
        '_imgSes3_0
        '
        Me._imgSes3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes3_0.Image = CType(resources.GetObject("_imgSes3_0.Image"), System.Drawing.Image)
        Me.imgSes3.SetIndex(Me._imgSes3_0, CType(0, Short))
        Me._imgSes3_0.Location = New System.Drawing.Point(0, 312)
        Me._imgSes3_0.Name = "_imgSes3_0"
        Me._imgSes3_0.Size = New System.Drawing.Size(1023, 40)
        Me._imgSes3_0.TabIndex = 30
        Me._imgSes3_0.TabStop = False
        Me._imgSes3_0.Visible = False
        '
        '_imgSes2_1
        '
        Me._imgSes2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes2_1.Image = CType(resources.GetObject("_imgSes2_1.Image"), System.Drawing.Image)
        Me.imgSes2.SetIndex(Me._imgSes2_1, CType(1, Short))
        Me._imgSes2_1.Location = New System.Drawing.Point(0, 260)
        Me._imgSes2_1.Name = "_imgSes2_1"
        Me._imgSes2_1.Size = New System.Drawing.Size(1023, 40)
        Me._imgSes2_1.TabIndex = 31
        Me._imgSes2_1.TabStop = False
        Me._imgSes2_1.Visible = False
        '
        '_imgSes2_0
        '
        Me._imgSes2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes2_0.Image = CType(resources.GetObject("_imgSes2_0.Image"), System.Drawing.Image)
        Me.imgSes2.SetIndex(Me._imgSes2_0, CType(0, Short))
        Me._imgSes2_0.Location = New System.Drawing.Point(0, 216)
        Me._imgSes2_0.Name = "_imgSes2_0"
        Me._imgSes2_0.Size = New System.Drawing.Size(1023, 40)
        Me._imgSes2_0.TabIndex = 32
        Me._imgSes2_0.TabStop = False
        Me._imgSes2_0.Visible = False
        '
        '_imgSes1_1
        '
        Me._imgSes1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes1_1.Image = CType(resources.GetObject("_imgSes1_1.Image"), System.Drawing.Image)
        Me.imgSes1.SetIndex(Me._imgSes1_1, CType(1, Short))
        Me._imgSes1_1.Location = New System.Drawing.Point(0, 160)
        Me._imgSes1_1.Name = "_imgSes1_1"
        Me._imgSes1_1.Size = New System.Drawing.Size(1023, 40)
        Me._imgSes1_1.TabIndex = 33
        Me._imgSes1_1.TabStop = False
        Me._imgSes1_1.Visible = False
        '
        '_imgSes1_0
        '
        Me._imgSes1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes1_0.Image = CType(resources.GetObject("_imgSes1_0.Image"), System.Drawing.Image)
        Me.imgSes1.SetIndex(Me._imgSes1_0, CType(0, Short))
        Me._imgSes1_0.Location = New System.Drawing.Point(0, 116)
        Me._imgSes1_0.Name = "_imgSes1_0"
        Me._imgSes1_0.Size = New System.Drawing.Size(1023, 40)
        Me._imgSes1_0.TabIndex = 34
        Me._imgSes1_0.TabStop = False
        Me._imgSes1_0.Visible = False
        '
        'tmrBGCopy
        '
        Me.tmrBGCopy.Interval = 1000
        '
        'picSes1Stretch_0
        '
        Me.picSes1Stretch_0.Image = CType(resources.GetObject("picSes1Stretch_0.Image"), System.Drawing.Image)
        Me.picSes1Stretch_0.InitialImage = Nothing
        Me.picSes1Stretch_0.Location = New System.Drawing.Point(1098, 116)
        Me.picSes1Stretch_0.Name = "picSes1Stretch_0"
        Me.picSes1Stretch_0.Size = New System.Drawing.Size(5, 39)
        Me.picSes1Stretch_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSes1Stretch_0.TabIndex = 35
        Me.picSes1Stretch_0.TabStop = False
        '
        'picSes1Stretch_1
        '
        Me.picSes1Stretch_1.Image = CType(resources.GetObject("picSes1Stretch_1.Image"), System.Drawing.Image)
        Me.picSes1Stretch_1.InitialImage = Nothing
        Me.picSes1Stretch_1.Location = New System.Drawing.Point(1098, 161)
        Me.picSes1Stretch_1.Name = "picSes1Stretch_1"
        Me.picSes1Stretch_1.Size = New System.Drawing.Size(20, 40)
        Me.picSes1Stretch_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSes1Stretch_1.TabIndex = 36
        Me.picSes1Stretch_1.TabStop = False
        '
        'picSes1End_0
        '
        Me.picSes1End_0.Image = CType(resources.GetObject("picSes1End_0.Image"), System.Drawing.Image)
        Me.picSes1End_0.InitialImage = Nothing
        Me.picSes1End_0.Location = New System.Drawing.Point(1137, 117)
        Me.picSes1End_0.Name = "picSes1End_0"
        Me.picSes1End_0.Size = New System.Drawing.Size(20, 40)
        Me.picSes1End_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSes1End_0.TabIndex = 37
        Me.picSes1End_0.TabStop = False
        '
        'picSes1End_1
        '
        Me.picSes1End_1.Image = CType(resources.GetObject("picSes1End_1.Image"), System.Drawing.Image)
        Me.picSes1End_1.InitialImage = Nothing
        Me.picSes1End_1.Location = New System.Drawing.Point(1137, 162)
        Me.picSes1End_1.Name = "picSes1End_1"
        Me.picSes1End_1.Size = New System.Drawing.Size(20, 40)
        Me.picSes1End_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSes1End_1.TabIndex = 38
        Me.picSes1End_1.TabStop = False
        '
        'picEnd
        '
        Me.picEnd.Image = CType(resources.GetObject("picEnd.Image"), System.Drawing.Image)
        Me.picEnd.InitialImage = Nothing
        Me.picEnd.Location = New System.Drawing.Point(1098, 0)
        Me.picEnd.Name = "picEnd"
        Me.picEnd.Size = New System.Drawing.Size(20, 40)
        Me.picEnd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEnd.TabIndex = 40
        Me.picEnd.TabStop = False
        '
        'picStretch
        '
        Me.picStretch.Image = CType(resources.GetObject("picStretch.Image"), System.Drawing.Image)
        Me.picStretch.InitialImage = Nothing
        Me.picStretch.Location = New System.Drawing.Point(1059, 0)
        Me.picStretch.Name = "picStretch"
        Me.picStretch.Size = New System.Drawing.Size(5, 40)
        Me.picStretch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStretch.TabIndex = 39
        Me.picStretch.TabStop = False
        '
        'picSes2End_0
        '
        Me.picSes2End_0.Image = CType(resources.GetObject("picSes2End_0.Image"), System.Drawing.Image)
        Me.picSes2End_0.InitialImage = Nothing
        Me.picSes2End_0.Location = New System.Drawing.Point(1137, 216)
        Me.picSes2End_0.Name = "picSes2End_0"
        Me.picSes2End_0.Size = New System.Drawing.Size(20, 40)
        Me.picSes2End_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSes2End_0.TabIndex = 42
        Me.picSes2End_0.TabStop = False
        '
        'picSes2Stretch_0
        '
        Me.picSes2Stretch_0.Image = CType(resources.GetObject("picSes2Stretch_0.Image"), System.Drawing.Image)
        Me.picSes2Stretch_0.InitialImage = Nothing
        Me.picSes2Stretch_0.Location = New System.Drawing.Point(1098, 215)
        Me.picSes2Stretch_0.Name = "picSes2Stretch_0"
        Me.picSes2Stretch_0.Size = New System.Drawing.Size(20, 40)
        Me.picSes2Stretch_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSes2Stretch_0.TabIndex = 41
        Me.picSes2Stretch_0.TabStop = False
        '
        'picSes2End_1
        '
        Me.picSes2End_1.Image = CType(resources.GetObject("picSes2End_1.Image"), System.Drawing.Image)
        Me.picSes2End_1.InitialImage = Nothing
        Me.picSes2End_1.Location = New System.Drawing.Point(1137, 262)
        Me.picSes2End_1.Name = "picSes2End_1"
        Me.picSes2End_1.Size = New System.Drawing.Size(20, 40)
        Me.picSes2End_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSes2End_1.TabIndex = 44
        Me.picSes2End_1.TabStop = False
        '
        'picSes2Stretch_1
        '
        Me.picSes2Stretch_1.Image = CType(resources.GetObject("picSes2Stretch_1.Image"), System.Drawing.Image)
        Me.picSes2Stretch_1.InitialImage = Nothing
        Me.picSes2Stretch_1.Location = New System.Drawing.Point(1098, 261)
        Me.picSes2Stretch_1.Name = "picSes2Stretch_1"
        Me.picSes2Stretch_1.Size = New System.Drawing.Size(20, 40)
        Me.picSes2Stretch_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSes2Stretch_1.TabIndex = 43
        Me.picSes2Stretch_1.TabStop = False
        '
        'picSes3End_0
        '
        Me.picSes3End_0.Image = CType(resources.GetObject("picSes3End_0.Image"), System.Drawing.Image)
        Me.picSes3End_0.InitialImage = Nothing
        Me.picSes3End_0.Location = New System.Drawing.Point(1137, 312)
        Me.picSes3End_0.Name = "picSes3End_0"
        Me.picSes3End_0.Size = New System.Drawing.Size(20, 40)
        Me.picSes3End_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSes3End_0.TabIndex = 46
        Me.picSes3End_0.TabStop = False
        '
        'picSes3Stretch_0
        '
        Me.picSes3Stretch_0.Image = CType(resources.GetObject("picSes3Stretch_0.Image"), System.Drawing.Image)
        Me.picSes3Stretch_0.InitialImage = Nothing
        Me.picSes3Stretch_0.Location = New System.Drawing.Point(1098, 311)
        Me.picSes3Stretch_0.Name = "picSes3Stretch_0"
        Me.picSes3Stretch_0.Size = New System.Drawing.Size(20, 40)
        Me.picSes3Stretch_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSes3Stretch_0.TabIndex = 45
        Me.picSes3Stretch_0.TabStop = False
        '
        'picSes3End_1
        '
        Me.picSes3End_1.Image = CType(resources.GetObject("picSes3End_1.Image"), System.Drawing.Image)
        Me.picSes3End_1.InitialImage = Nothing
        Me.picSes3End_1.Location = New System.Drawing.Point(1137, 360)
        Me.picSes3End_1.Name = "picSes3End_1"
        Me.picSes3End_1.Size = New System.Drawing.Size(20, 40)
        Me.picSes3End_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSes3End_1.TabIndex = 48
        Me.picSes3End_1.TabStop = False
        '
        'picSes3Stretch_1
        '
        Me.picSes3Stretch_1.Image = CType(resources.GetObject("picSes3Stretch_1.Image"), System.Drawing.Image)
        Me.picSes3Stretch_1.InitialImage = Nothing
        Me.picSes3Stretch_1.Location = New System.Drawing.Point(1098, 359)
        Me.picSes3Stretch_1.Name = "picSes3Stretch_1"
        Me.picSes3Stretch_1.Size = New System.Drawing.Size(20, 40)
        Me.picSes3Stretch_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSes3Stretch_1.TabIndex = 47
        Me.picSes3Stretch_1.TabStop = False
        '
        'frmStatusBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1600, 804)
        Me.ControlBox = False
        Me.Controls.Add(Me.picSes3End_1)
        Me.Controls.Add(Me.picSes3Stretch_1)
        Me.Controls.Add(Me.picSes3End_0)
        Me.Controls.Add(Me.picSes3Stretch_0)
        Me.Controls.Add(Me.picSes2End_1)
        Me.Controls.Add(Me.picSes2Stretch_1)
        Me.Controls.Add(Me.picSes2End_0)
        Me.Controls.Add(Me.picSes2Stretch_0)
        Me.Controls.Add(Me.picEnd)
        Me.Controls.Add(Me.picStretch)
        Me.Controls.Add(Me.picSes1End_1)
        Me.Controls.Add(Me.picSes1End_0)
        Me.Controls.Add(Me.picSes1Stretch_1)
        Me.Controls.Add(Me.picSes1Stretch_0)
        Me.Controls.Add(Me.picTop)
        Me.Controls.Add(Me._imgSes3_1600_1)
        Me.Controls.Add(Me._imgSes3_1600_0)
        Me.Controls.Add(Me._imgSes1_1600_1)
        Me.Controls.Add(Me._imgSes1_1600_0)
        Me.Controls.Add(Me._imgSes2_1600_1)
        Me.Controls.Add(Me._imgSes2_1600_0)
        Me.Controls.Add(Me._imgWaiting_1)
        Me.Controls.Add(Me._imgWaiting_0)
        Me.Controls.Add(Me._imgPaused_1)
        Me.Controls.Add(Me._imgPaused_0)
        Me.Controls.Add(Me._imgStarted_1)
        Me.Controls.Add(Me._imgStarted_0)
        Me.Controls.Add(Me._imgMicOff_1)
        Me.Controls.Add(Me._imgMicOff_0)
        Me.Controls.Add(Me._imgMicOn_1)
        Me.Controls.Add(Me._imgMicOn_0)
        Me.Controls.Add(Me._imgMNo_1)
        Me.Controls.Add(Me._imgMNo_0)
        Me.Controls.Add(Me._imgMYes_1)
        Me.Controls.Add(Me._imgMYes_0)
        Me.Controls.Add(Me._imgStudNo_1)
        Me.Controls.Add(Me._imgStudNo_0)
        Me.Controls.Add(Me._imgStudYes_1)
        Me.Controls.Add(Me._imgStudYes_0)
        Me.Controls.Add(Me._imgLock_1)
        Me.Controls.Add(Me._imgLock_0)
        Me.Controls.Add(Me._imgFree_1)
        Me.Controls.Add(Me._imgFree_0)
        Me.Controls.Add(Me._imgSes3_1)
        Me.Controls.Add(Me._imgSes3_0)
        Me.Controls.Add(Me._imgSes2_1)
        Me.Controls.Add(Me._imgSes2_0)
        Me.Controls.Add(Me._imgSes1_1)
        Me.Controls.Add(Me._imgSes1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStatusBar"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTop.ResumeLayout(False)
        CType(Me.imgState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMicOnOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMYesNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStudYesNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFreeLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSes3_1600_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSes3_1600_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSes1_1600_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSes1_1600_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSes2_1600_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSes2_1600_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgWaiting_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgWaiting_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPaused_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPaused_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStarted_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStarted_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMicOff_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMicOff_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMicOn_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMicOn_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMNo_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMNo_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMYes_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMYes_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudNo_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudNo_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudYes_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudYes_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLock_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLock_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFree_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFree_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSes3_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSes3_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSes2_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSes2_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSes1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgSes1_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMYes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMicOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMicOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPaused, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSes1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSes1_1600, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSes2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSes2_1600, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSes3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSes3_1600, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStarted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStudNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStudYes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgWaiting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSes1Stretch_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSes1Stretch_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSes1End_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSes1End_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStretch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSes2End_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSes2Stretch_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSes2End_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSes2Stretch_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSes3End_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSes3Stretch_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSes3End_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSes3Stretch_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
    Friend WithEvents tmrBGCopy As System.Windows.Forms.Timer
    Friend WithEvents picSes1Stretch_0 As System.Windows.Forms.PictureBox
    Friend WithEvents picSes1Stretch_1 As System.Windows.Forms.PictureBox
    Friend WithEvents picSes1End_0 As System.Windows.Forms.PictureBox
    Friend WithEvents picSes1End_1 As System.Windows.Forms.PictureBox
    Friend WithEvents picEnd As System.Windows.Forms.PictureBox
    Friend WithEvents picStretch As System.Windows.Forms.PictureBox
    Friend WithEvents picSes2End_0 As System.Windows.Forms.PictureBox
    Friend WithEvents picSes2Stretch_0 As System.Windows.Forms.PictureBox
    Friend WithEvents picSes2End_1 As System.Windows.Forms.PictureBox
    Friend WithEvents picSes2Stretch_1 As System.Windows.Forms.PictureBox
    Friend WithEvents picSes3End_0 As System.Windows.Forms.PictureBox
    Friend WithEvents picSes3Stretch_0 As System.Windows.Forms.PictureBox
    Friend WithEvents picSes3End_1 As System.Windows.Forms.PictureBox
    Friend WithEvents picSes3Stretch_1 As System.Windows.Forms.PictureBox
#End Region
End Class
