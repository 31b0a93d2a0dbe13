<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGradeScale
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
	Public WithEvents txtGradeLabels As System.Windows.Forms.TextBox
	Public WithEvents txtGradeMenuLabel As System.Windows.Forms.TextBox
	Public WithEvents ucBtnOk As Lab100PicButton
	Public WithEvents ucBtnClancel As Lab100PicButton
	Public WithEvents lblGradeScaleText As System.Windows.Forms.Label
	Public WithEvents lblMenuText As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmGradeScale))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtGradeLabels = New System.Windows.Forms.TextBox
		Me.txtGradeMenuLabel = New System.Windows.Forms.TextBox
		Me.ucBtnOk = New Lab100PicButton
		Me.ucBtnClancel = New Lab100PicButton
		Me.lblGradeScaleText = New System.Windows.Forms.Label
		Me.lblMenuText = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.ucBtnOk, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnClancel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ControlBox = False
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(179, Byte), Integer))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(234, 310)
		Me.Location = New System.Drawing.Point(1, 1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmGradeScale"
		Me.txtGradeLabels.AutoSize = False
		Me.txtGradeLabels.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.txtGradeLabels.Size = New System.Drawing.Size(217, 157)
		Me.txtGradeLabels.Location = New System.Drawing.Point(8, 112)
		Me.txtGradeLabels.Multiline = True
		Me.txtGradeLabels.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtGradeLabels.TabIndex = 4
		Me.txtGradeLabels.Text = "1" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "2" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "3" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "4" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "5" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & ""
		Me.txtGradeLabels.AcceptsReturn = True
		Me.txtGradeLabels.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtGradeLabels.BackColor = System.Drawing.SystemColors.Window
		Me.txtGradeLabels.CausesValidation = True
		Me.txtGradeLabels.Enabled = True
		Me.txtGradeLabels.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGradeLabels.HideSelection = True
		Me.txtGradeLabels.ReadOnly = False
		Me.txtGradeLabels.Maxlength = 0
		Me.txtGradeLabels.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGradeLabels.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGradeLabels.TabStop = True
		Me.txtGradeLabels.Visible = True
		Me.txtGradeLabels.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtGradeLabels.Name = "txtGradeLabels"
		Me.txtGradeMenuLabel.AutoSize = False
		Me.txtGradeMenuLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.txtGradeMenuLabel.Size = New System.Drawing.Size(217, 21)
		Me.txtGradeMenuLabel.Location = New System.Drawing.Point(8, 56)
		Me.txtGradeMenuLabel.TabIndex = 3
		Me.txtGradeMenuLabel.Text = "struswtru"
		Me.txtGradeMenuLabel.AcceptsReturn = True
		Me.txtGradeMenuLabel.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtGradeMenuLabel.BackColor = System.Drawing.SystemColors.Window
		Me.txtGradeMenuLabel.CausesValidation = True
		Me.txtGradeMenuLabel.Enabled = True
		Me.txtGradeMenuLabel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGradeMenuLabel.HideSelection = True
		Me.txtGradeMenuLabel.ReadOnly = False
		Me.txtGradeMenuLabel.Maxlength = 0
		Me.txtGradeMenuLabel.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGradeMenuLabel.MultiLine = False
		Me.txtGradeMenuLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGradeMenuLabel.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtGradeMenuLabel.TabStop = True
		Me.txtGradeMenuLabel.Visible = True
		Me.txtGradeMenuLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtGradeMenuLabel.Name = "txtGradeMenuLabel"
		Me.ucBtnOk.Size = New System.Drawing.Size(97, 19)
		Me.ucBtnOk.Location = New System.Drawing.Point(8, 280)
		Me.ucBtnOk.TabIndex = 1
		Me.ucBtnOk.Name = "ucBtnOk"
		Me.ucBtnClancel.Size = New System.Drawing.Size(97, 19)
		Me.ucBtnClancel.Location = New System.Drawing.Point(120, 280)
		Me.ucBtnClancel.TabIndex = 2
		Me.ucBtnClancel.Name = "ucBtnClancel"
		Me.lblGradeScaleText.Text = "lblGradeScaleText"
		Me.lblGradeScaleText.ForeColor = System.Drawing.Color.White
		Me.lblGradeScaleText.Size = New System.Drawing.Size(217, 14)
		Me.lblGradeScaleText.Location = New System.Drawing.Point(8, 88)
		Me.lblGradeScaleText.TabIndex = 6
		Me.lblGradeScaleText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGradeScaleText.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblGradeScaleText.BackColor = System.Drawing.Color.Transparent
		Me.lblGradeScaleText.Enabled = True
		Me.lblGradeScaleText.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGradeScaleText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGradeScaleText.UseMnemonic = True
		Me.lblGradeScaleText.Visible = True
		Me.lblGradeScaleText.AutoSize = True
		Me.lblGradeScaleText.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblGradeScaleText.Name = "lblGradeScaleText"
		Me.lblMenuText.Text = "lblMenuText"
		Me.lblMenuText.ForeColor = System.Drawing.Color.White
		Me.lblMenuText.Size = New System.Drawing.Size(217, 14)
		Me.lblMenuText.Location = New System.Drawing.Point(8, 32)
		Me.lblMenuText.TabIndex = 5
		Me.lblMenuText.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMenuText.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblMenuText.BackColor = System.Drawing.Color.Transparent
		Me.lblMenuText.Enabled = True
		Me.lblMenuText.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMenuText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMenuText.UseMnemonic = True
		Me.lblMenuText.Visible = True
		Me.lblMenuText.AutoSize = True
		Me.lblMenuText.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblMenuText.Name = "lblMenuText"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
		Me.lblTitle.Text = "lblTitle"
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTitle.Size = New System.Drawing.Size(45, 22)
		Me.lblTitle.Location = New System.Drawing.Point(-1, -1)
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.lblTitle.TabIndex = 0
		Me.lblTitle.Enabled = True
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.UseMnemonic = True
		Me.lblTitle.Visible = True
		Me.lblTitle.AutoSize = False
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Name = "lblTitle"
		Me.Controls.Add(txtGradeLabels)
		Me.Controls.Add(txtGradeMenuLabel)
		Me.Controls.Add(ucBtnOk)
		Me.Controls.Add(ucBtnClancel)
		Me.Controls.Add(lblGradeScaleText)
		Me.Controls.Add(lblMenuText)
		Me.Controls.Add(lblTitle)
		CType(Me.ucBtnClancel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnOk, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
