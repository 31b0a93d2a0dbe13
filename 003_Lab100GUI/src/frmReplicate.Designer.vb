<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmReplicate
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
	Public WithEvents txtFile As System.Windows.Forms.TextBox
	Public WithEvents prbFileSaving As System.Windows.Forms.ProgressBar
	Public WithEvents ucBtnAbort As Lab100_GUI.Lab100PicButton
	Public WithEvents _imgMBMinimize_0 As System.Windows.Forms.PictureBox
	Public WithEvents _imgMBMinimize_2 As System.Windows.Forms.PictureBox
	Public WithEvents _imgMBMinimize_1 As System.Windows.Forms.PictureBox
	Public WithEvents imgMinimize As System.Windows.Forms.PictureBox
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents imgMBMinimize As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmReplicate))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtFile = New System.Windows.Forms.TextBox
		Me.prbFileSaving = New System.Windows.Forms.ProgressBar
		Me.ucBtnAbort = New Lab100_GUI.Lab100PicButton
		Me._imgMBMinimize_0 = New System.Windows.Forms.PictureBox
		Me._imgMBMinimize_2 = New System.Windows.Forms.PictureBox
		Me._imgMBMinimize_1 = New System.Windows.Forms.PictureBox
		Me.imgMinimize = New System.Windows.Forms.PictureBox
		Me.lblTitle = New System.Windows.Forms.Label
		Me.imgMBMinimize = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.ucBtnAbort, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.imgMBMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(498, 121)
		Me.Location = New System.Drawing.Point(1, 1)
		Me.Icon = CType(resources.GetObject("frmReplicate.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmReplicate"
		Me.txtFile.AutoSize = False
		Me.txtFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFile.Size = New System.Drawing.Size(297, 17)
		Me.txtFile.Location = New System.Drawing.Point(8, 32)
		Me.txtFile.ReadOnly = True
		Me.txtFile.TabIndex = 3
		Me.txtFile.Text = "txtFile"
		Me.txtFile.AcceptsReturn = True
		Me.txtFile.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtFile.CausesValidation = True
		Me.txtFile.Enabled = True
		Me.txtFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFile.HideSelection = True
		Me.txtFile.MaxLength = 0
		Me.txtFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFile.Multiline = False
		Me.txtFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFile.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtFile.TabStop = True
		Me.txtFile.Visible = True
		Me.txtFile.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtFile.Name = "txtFile"
		Me.prbFileSaving.Size = New System.Drawing.Size(297, 18)
		Me.prbFileSaving.Location = New System.Drawing.Point(8, 64)
		Me.prbFileSaving.TabIndex = 1
		Me.prbFileSaving.Maximum = 1
		Me.prbFileSaving.Name = "prbFileSaving"
		Me.ucBtnAbort.Size = New System.Drawing.Size(65, 17)
		Me.ucBtnAbort.Location = New System.Drawing.Point(112, 96)
		Me.ucBtnAbort.TabIndex = 2
		Me.ucBtnAbort.Name = "ucBtnAbort"
		Me._imgMBMinimize_0.Size = New System.Drawing.Size(16, 17)
		Me._imgMBMinimize_0.Location = New System.Drawing.Point(248, 96)
		Me._imgMBMinimize_0.Image = CType(resources.GetObject("_imgMBMinimize_0.Image"), System.Drawing.Image)
		Me._imgMBMinimize_0.Visible = False
		Me._imgMBMinimize_0.Enabled = True
		Me._imgMBMinimize_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._imgMBMinimize_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me._imgMBMinimize_0.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._imgMBMinimize_0.Name = "_imgMBMinimize_0"
		Me._imgMBMinimize_2.Size = New System.Drawing.Size(16, 17)
		Me._imgMBMinimize_2.Location = New System.Drawing.Point(280, 96)
		Me._imgMBMinimize_2.Image = CType(resources.GetObject("_imgMBMinimize_2.Image"), System.Drawing.Image)
		Me._imgMBMinimize_2.Visible = False
		Me._imgMBMinimize_2.Enabled = True
		Me._imgMBMinimize_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._imgMBMinimize_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me._imgMBMinimize_2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._imgMBMinimize_2.Name = "_imgMBMinimize_2"
		Me._imgMBMinimize_1.Size = New System.Drawing.Size(16, 17)
		Me._imgMBMinimize_1.Location = New System.Drawing.Point(264, 96)
		Me._imgMBMinimize_1.Image = CType(resources.GetObject("_imgMBMinimize_1.Image"), System.Drawing.Image)
		Me._imgMBMinimize_1.Visible = False
		Me._imgMBMinimize_1.Enabled = True
		Me._imgMBMinimize_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._imgMBMinimize_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me._imgMBMinimize_1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._imgMBMinimize_1.Name = "_imgMBMinimize_1"
		Me.imgMinimize.Size = New System.Drawing.Size(16, 17)
		Me.imgMinimize.Location = New System.Drawing.Point(288, 0)
		Me.imgMinimize.Image = CType(resources.GetObject("imgMinimize.Image"), System.Drawing.Image)
		Me.imgMinimize.Enabled = True
		Me.imgMinimize.Cursor = System.Windows.Forms.Cursors.Default
		Me.imgMinimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me.imgMinimize.Visible = True
		Me.imgMinimize.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.imgMinimize.Name = "imgMinimize"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
		Me.lblTitle.Text = "lblTitle"
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTitle.Size = New System.Drawing.Size(278, 22)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.lblTitle.TabIndex = 0
		Me.lblTitle.Enabled = True
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.UseMnemonic = True
		Me.lblTitle.Visible = True
		Me.lblTitle.AutoSize = False
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Name = "lblTitle"
		Me.Controls.Add(txtFile)
		Me.Controls.Add(prbFileSaving)
		Me.Controls.Add(ucBtnAbort)
		Me.Controls.Add(_imgMBMinimize_0)
		Me.Controls.Add(_imgMBMinimize_2)
		Me.Controls.Add(_imgMBMinimize_1)
		Me.Controls.Add(imgMinimize)
		Me.Controls.Add(lblTitle)
		Me.imgMBMinimize.SetIndex(_imgMBMinimize_0, CType(0, Short))
		Me.imgMBMinimize.SetIndex(_imgMBMinimize_2, CType(2, Short))
		Me.imgMBMinimize.SetIndex(_imgMBMinimize_1, CType(1, Short))
		CType(Me.imgMBMinimize, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnAbort, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
