<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateSeatingPlanFolder
#Region "Windows Form Designer generated code"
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
	Public WithEvents ucPicBtnCancel As Lab100PicButton
	Public WithEvents ucPicBtnSave As Lab100PicButton
	Public WithEvents txtFolderName As System.Windows.Forms.TextBox
	Public WithEvents txtFileName As System.Windows.Forms.TextBox
	Public WithEvents lbFolderName As System.Windows.Forms.Label
	Public WithEvents lblSaveText As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCreateSeatingPlanFolder))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.ucPicBtnCancel = New Lab100_GUI.Lab100PicButton()
		Me.ucPicBtnSave = New Lab100_GUI.Lab100PicButton()
		Me.txtFolderName = New System.Windows.Forms.TextBox()
		Me.txtFileName = New System.Windows.Forms.TextBox()
		Me.lbFolderName = New System.Windows.Forms.Label()
		Me.lblSaveText = New System.Windows.Forms.Label()
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(233, 180)
		Me.Location = New System.Drawing.Point(1, 1)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmCreateSeatingPlanFolder"
		Me.ucPicBtnCancel.Size = New System.Drawing.Size(100, 20)
		Me.ucPicBtnCancel.Location = New System.Drawing.Point(120, 144)
		Me.ucPicBtnCancel.TabIndex = 6
		Me.ucPicBtnCancel.Name = "ucPicBtnCancel"
		Me.ucPicBtnSave.Size = New System.Drawing.Size(100, 20)
		Me.ucPicBtnSave.Location = New System.Drawing.Point(8, 144)
		Me.ucPicBtnSave.TabIndex = 5
		Me.ucPicBtnSave.Name = "ucPicBtnSave"
		Me.txtFolderName.AutoSize = False
		Me.txtFolderName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFolderName.Size = New System.Drawing.Size(216, 21)
		Me.txtFolderName.Location = New System.Drawing.Point(8, 48)
		Me.txtFolderName.ReadOnly = True
		Me.txtFolderName.TabIndex = 4
		Me.txtFolderName.Text = "txtFolderName"
		Me.txtFolderName.AcceptsReturn = True
		Me.txtFolderName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtFolderName.BackColor = System.Drawing.SystemColors.Window
		Me.txtFolderName.CausesValidation = True
		Me.txtFolderName.Enabled = True
		Me.txtFolderName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFolderName.HideSelection = True
		Me.txtFolderName.MaxLength = 0
		Me.txtFolderName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFolderName.MultiLine = False
		Me.txtFolderName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFolderName.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtFolderName.TabStop = True
		Me.txtFolderName.Visible = True
		Me.txtFolderName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtFolderName.Name = "txtFolderName"
		Me.txtFileName.AutoSize = False
		Me.txtFileName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFileName.Size = New System.Drawing.Size(216, 21)
		Me.txtFileName.Location = New System.Drawing.Point(9, 104)
		Me.txtFileName.TabIndex = 1
		Me.txtFileName.Text = "txtFileName"
		Me.txtFileName.AcceptsReturn = True
		Me.txtFileName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtFileName.BackColor = System.Drawing.SystemColors.Window
		Me.txtFileName.CausesValidation = True
		Me.txtFileName.Enabled = True
		Me.txtFileName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFileName.HideSelection = True
		Me.txtFileName.ReadOnly = False
		Me.txtFileName.MaxLength = 0
		Me.txtFileName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFileName.MultiLine = False
		Me.txtFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFileName.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtFileName.TabStop = True
		Me.txtFileName.Visible = True
		Me.txtFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtFileName.Name = "txtFileName"
		Me.lbFolderName.Text = "lbFolderName"
		Me.lbFolderName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbFolderName.Size = New System.Drawing.Size(209, 17)
		Me.lbFolderName.Location = New System.Drawing.Point(8, 32)
		Me.lbFolderName.TabIndex = 3
		Me.lbFolderName.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lbFolderName.BackColor = System.Drawing.Color.Transparent
		Me.lbFolderName.Enabled = True
		Me.lbFolderName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbFolderName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbFolderName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbFolderName.UseMnemonic = True
		Me.lbFolderName.Visible = True
		Me.lbFolderName.AutoSize = False
		Me.lbFolderName.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lbFolderName.Name = "lbFolderName"
		Me.lblSaveText.Text = "lblSaveText"
		Me.lblSaveText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSaveText.Size = New System.Drawing.Size(209, 17)
		Me.lblSaveText.Location = New System.Drawing.Point(8, 88)
		Me.lblSaveText.TabIndex = 2
		Me.lblSaveText.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblSaveText.BackColor = System.Drawing.Color.Transparent
		Me.lblSaveText.Enabled = True
		Me.lblSaveText.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSaveText.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSaveText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSaveText.UseMnemonic = True
		Me.lblSaveText.Visible = True
		Me.lblSaveText.AutoSize = False
		Me.lblSaveText.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblSaveText.Name = "lblSaveText"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
		Me.lblTitle.Text = "lblTitle"
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTitle.Size = New System.Drawing.Size(45, 19)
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
		Me.Controls.Add(ucPicBtnCancel)
		Me.Controls.Add(ucPicBtnSave)
		Me.Controls.Add(txtFolderName)
		Me.Controls.Add(txtFileName)
		Me.Controls.Add(lbFolderName)
		Me.Controls.Add(lblSaveText)
		Me.Controls.Add(lblTitle)
		CType(Me.ucPicBtnSave, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
