<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCollect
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
	Public WithEvents timerBGConverterWatcher As System.Windows.Forms.Timer
	Public WithEvents txtBCFolder As System.Windows.Forms.TextBox
	Public WithEvents ucBtnClose As Lab100PicButton
	Public WithEvents ucBtnCollect As Lab100PicButton
	Public WithEvents ucBtnSave As Lab100PicButton
	Public WithEvents prbFileSaving As System.Windows.Forms.ProgressBar
	Public WithEvents ucBtnPodcast As Lab100PicButton
	Public WithEvents ucBtnCancel As Lab100PicButton
	Public WithEvents ucBtnCollectToUSB As Lab100PicButton
	Public WithEvents lblConvert As System.Windows.Forms.Label
	Public WithEvents imgClose As System.Windows.Forms.PictureBox
	Public WithEvents lblCollect As System.Windows.Forms.Label
	Public WithEvents lblSave As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCollect))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.timerBGConverterWatcher = New System.Windows.Forms.Timer(Me.components)
		Me.txtBCFolder = New System.Windows.Forms.TextBox
		Me.prbFileSaving = New System.Windows.Forms.ProgressBar
		Me.lblConvert = New System.Windows.Forms.Label
		Me.imgClose = New System.Windows.Forms.PictureBox
		Me.lblCollect = New System.Windows.Forms.Label
		Me.lblSave = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.ucBtnClose = New Lab100PicButton
		Me.ucBtnCollect = New Lab100PicButton
		Me.ucBtnSave = New Lab100PicButton
		Me.ucBtnPodcast = New Lab100PicButton
		Me.ucBtnCancel = New Lab100PicButton
		Me.ucBtnCollectToUSB = New Lab100PicButton
		Me.lnkBGFolder = New System.Windows.Forms.LinkLabel
		CType(Me.imgClose, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnCollect, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnPodcast, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnCollectToUSB, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'timerBGConverterWatcher
		'
		Me.timerBGConverterWatcher.Interval = 1
		'
		'txtBCFolder
		'
		Me.txtBCFolder.AcceptsReturn = True
		Me.txtBCFolder.BackColor = System.Drawing.SystemColors.Window
		Me.txtBCFolder.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtBCFolder.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBCFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBCFolder.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBCFolder.Location = New System.Drawing.Point(8, 192)
		Me.txtBCFolder.MaxLength = 0
		Me.txtBCFolder.Name = "txtBCFolder"
		Me.txtBCFolder.ReadOnly = True
		Me.txtBCFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBCFolder.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtBCFolder.Size = New System.Drawing.Size(217, 15)
		Me.txtBCFolder.TabIndex = 7
		Me.txtBCFolder.Text = "C:\Kestrel\Student Tracks"
		Me.txtBCFolder.Visible = False
		Me.txtBCFolder.WordWrap = False
		'
		'prbFileSaving
		'
		Me.prbFileSaving.Location = New System.Drawing.Point(8, 216)
		Me.prbFileSaving.Maximum = 1
		Me.prbFileSaving.Name = "prbFileSaving"
		Me.prbFileSaving.Size = New System.Drawing.Size(217, 17)
		Me.prbFileSaving.TabIndex = 6
		Me.prbFileSaving.Visible = False
		'
		'lblConvert
		'
		Me.lblConvert.AutoSize = True
		Me.lblConvert.BackColor = System.Drawing.Color.Transparent
		Me.lblConvert.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblConvert.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblConvert.ForeColor = System.Drawing.Color.White
		Me.lblConvert.Location = New System.Drawing.Point(168, 176)
		Me.lblConvert.Name = "lblConvert"
		Me.lblConvert.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblConvert.Size = New System.Drawing.Size(64, 14)
		Me.lblConvert.TabIndex = 8
		Me.lblConvert.Text = "lblConvert"
		Me.lblConvert.Visible = False
		'
		'imgClose
		'
		Me.imgClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.imgClose.Image = CType(resources.GetObject("imgClose.Image"), System.Drawing.Image)
		Me.imgClose.Location = New System.Drawing.Point(137, 6)
		Me.imgClose.Name = "imgClose"
		Me.imgClose.Size = New System.Drawing.Size(16, 16)
		Me.imgClose.TabIndex = 12
		Me.imgClose.TabStop = False
		'
		'lblCollect
		'
		Me.lblCollect.AutoSize = True
		Me.lblCollect.BackColor = System.Drawing.Color.Transparent
		Me.lblCollect.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCollect.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCollect.ForeColor = System.Drawing.Color.White
		Me.lblCollect.Location = New System.Drawing.Point(7, 176)
		Me.lblCollect.Name = "lblCollect"
		Me.lblCollect.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCollect.Size = New System.Drawing.Size(58, 14)
		Me.lblCollect.TabIndex = 2
		Me.lblCollect.Text = "lblCollect"
		'
		'lblSave
		'
		Me.lblSave.AutoSize = True
		Me.lblSave.BackColor = System.Drawing.Color.Transparent
		Me.lblSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSave.ForeColor = System.Drawing.Color.White
		Me.lblSave.Location = New System.Drawing.Point(7, 43)
		Me.lblSave.Name = "lblSave"
		Me.lblSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSave.Size = New System.Drawing.Size(49, 14)
		Me.lblSave.TabIndex = 1
		Me.lblSave.Text = "lblSave "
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
		Me.lblTitle.UseMnemonic = False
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
		Me.ucBtnClose.Location = New System.Drawing.Point(144, 308)
		Me.ucBtnClose.MouseIconPicture = Nothing
		Me.ucBtnClose.Name = "ucBtnClose"
		Me.ucBtnClose.Size = New System.Drawing.Size(81, 17)
		Me.ucBtnClose.TabIndex = 5
		'
		'ucBtnCollect
		'
		Me.ucBtnCollect.ButtonDisabledPicture = Nothing
		Me.ucBtnCollect.ButtonDownPicture = Nothing
		Me.ucBtnCollect.ButtonState = False
		Me.ucBtnCollect.ButtonUpPicture = Nothing
		Me.ucBtnCollect.ButtonUpStatus = 0
		Me.ucBtnCollect.CharSet = CType(0, Byte)
		Me.ucBtnCollect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnCollect.Location = New System.Drawing.Point(8, 240)
		Me.ucBtnCollect.MouseIconPicture = Nothing
		Me.ucBtnCollect.Name = "ucBtnCollect"
		Me.ucBtnCollect.Size = New System.Drawing.Size(217, 17)
		Me.ucBtnCollect.TabIndex = 4
		'
		'ucBtnSave
		'
		Me.ucBtnSave.ButtonDisabledPicture = Nothing
		Me.ucBtnSave.ButtonDownPicture = Nothing
		Me.ucBtnSave.ButtonState = False
		Me.ucBtnSave.ButtonUpPicture = Nothing
		Me.ucBtnSave.ButtonUpStatus = 0
		Me.ucBtnSave.CharSet = CType(0, Byte)
		Me.ucBtnSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnSave.Location = New System.Drawing.Point(8, 120)
		Me.ucBtnSave.MouseIconPicture = Nothing
		Me.ucBtnSave.Name = "ucBtnSave"
		Me.ucBtnSave.Size = New System.Drawing.Size(217, 17)
		Me.ucBtnSave.TabIndex = 3
		'
		'ucBtnPodcast
		'
		Me.ucBtnPodcast.ButtonDisabledPicture = Nothing
		Me.ucBtnPodcast.ButtonDownPicture = Nothing
		Me.ucBtnPodcast.ButtonState = False
		Me.ucBtnPodcast.ButtonUpPicture = Nothing
		Me.ucBtnPodcast.ButtonUpStatus = 0
		Me.ucBtnPodcast.CharSet = CType(0, Byte)
		Me.ucBtnPodcast.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnPodcast.Location = New System.Drawing.Point(8, 144)
		Me.ucBtnPodcast.MouseIconPicture = Nothing
		Me.ucBtnPodcast.Name = "ucBtnPodcast"
		Me.ucBtnPodcast.Size = New System.Drawing.Size(217, 17)
		Me.ucBtnPodcast.TabIndex = 9
		'
		'ucBtnCancel
		'
		Me.ucBtnCancel.ButtonDisabledPicture = Nothing
		Me.ucBtnCancel.ButtonDownPicture = Nothing
		Me.ucBtnCancel.ButtonState = False
		Me.ucBtnCancel.ButtonUpPicture = Nothing
		Me.ucBtnCancel.ButtonUpStatus = 0
		Me.ucBtnCancel.CharSet = CType(0, Byte)
		Me.ucBtnCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnCancel.Location = New System.Drawing.Point(8, 308)
		Me.ucBtnCancel.MouseIconPicture = Nothing
		Me.ucBtnCancel.Name = "ucBtnCancel"
		Me.ucBtnCancel.Size = New System.Drawing.Size(81, 17)
		Me.ucBtnCancel.TabIndex = 10
		'
		'ucBtnCollectToUSB
		'
		Me.ucBtnCollectToUSB.ButtonDisabledPicture = Nothing
		Me.ucBtnCollectToUSB.ButtonDownPicture = Nothing
		Me.ucBtnCollectToUSB.ButtonState = False
		Me.ucBtnCollectToUSB.ButtonUpPicture = Nothing
		Me.ucBtnCollectToUSB.ButtonUpStatus = 0
		Me.ucBtnCollectToUSB.CharSet = CType(0, Byte)
		Me.ucBtnCollectToUSB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnCollectToUSB.Location = New System.Drawing.Point(8, 264)
		Me.ucBtnCollectToUSB.MouseIconPicture = Nothing
		Me.ucBtnCollectToUSB.Name = "ucBtnCollectToUSB"
		Me.ucBtnCollectToUSB.Size = New System.Drawing.Size(217, 17)
		Me.ucBtnCollectToUSB.TabIndex = 11
		'
		'lnkBGFolder
		'
		Me.lnkBGFolder.BackColor = System.Drawing.Color.White
		Me.lnkBGFolder.Location = New System.Drawing.Point(14, 247)
		Me.lnkBGFolder.Name = "lnkBGFolder"
		Me.lnkBGFolder.Size = New System.Drawing.Size(210, 17)
		Me.lnkBGFolder.TabIndex = 13
		Me.lnkBGFolder.TabStop = True
		Me.lnkBGFolder.Text = "lnkBGFolder"
		Me.lnkBGFolder.Visible = False
		'
		'frmCollect
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(233, 357)
		Me.ControlBox = False
		Me.Controls.Add(Me.lnkBGFolder)
		Me.Controls.Add(Me.txtBCFolder)
		Me.Controls.Add(Me.ucBtnClose)
		Me.Controls.Add(Me.ucBtnCollect)
		Me.Controls.Add(Me.ucBtnSave)
		Me.Controls.Add(Me.prbFileSaving)
		Me.Controls.Add(Me.ucBtnPodcast)
		Me.Controls.Add(Me.ucBtnCancel)
		Me.Controls.Add(Me.ucBtnCollectToUSB)
		Me.Controls.Add(Me.lblConvert)
		Me.Controls.Add(Me.imgClose)
		Me.Controls.Add(Me.lblCollect)
		Me.Controls.Add(Me.lblSave)
		Me.Controls.Add(Me.lblTitle)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(1, 1)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCollect"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		CType(Me.imgClose, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnClose, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnCollect, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnSave, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnPodcast, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnCollectToUSB, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents lnkBGFolder As System.Windows.Forms.LinkLabel
#End Region
End Class
