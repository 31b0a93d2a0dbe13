<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTestFileFolder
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTestFileFolder))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ucPicBtnCancel = New Lab100_GUI.Lab100PicButton()
        Me.ucPicBtnSave = New Lab100_GUI.Lab100PicButton()
        Me.txtFolderName = New System.Windows.Forms.TextBox()
        Me.ucPicBtnBrowse = New Lab100_GUI.Lab100PicButton()
        Me.lblSaveText = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPicBtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPicBtnBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ControlBox = False
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ClientSize = New System.Drawing.Size(295, 141)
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
        Me.Name = "frmTestFileFolder"
        Me.ucPicBtnCancel.Size = New System.Drawing.Size(100, 20)
        Me.ucPicBtnCancel.Location = New System.Drawing.Point(120, 84)
        Me.ucPicBtnCancel.TabIndex = 4
        Me.ucPicBtnCancel.Name = "ucPicBtnCancel"
        Me.ucPicBtnSave.Size = New System.Drawing.Size(100, 20)
        Me.ucPicBtnSave.Location = New System.Drawing.Point(8, 84)
        Me.ucPicBtnSave.TabIndex = 3
        Me.ucPicBtnSave.Name = "ucPicBtnSave"
        Me.txtFolderName.AutoSize = False
        Me.txtFolderName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolderName.Size = New System.Drawing.Size(276, 21)
        Me.txtFolderName.Location = New System.Drawing.Point(9, 48)
        Me.txtFolderName.TabIndex = 1
        Me.txtFolderName.Text = "txtFolderName"
        Me.txtFolderName.AcceptsReturn = True
        Me.txtFolderName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFolderName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFolderName.CausesValidation = True
        Me.txtFolderName.Enabled = True
        Me.txtFolderName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFolderName.HideSelection = True
        Me.txtFolderName.ReadOnly = False
        Me.txtFolderName.MaxLength = 0
        Me.txtFolderName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFolderName.MultiLine = False
        Me.txtFolderName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFolderName.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtFolderName.TabStop = True
        Me.txtFolderName.Visible = True
        Me.txtFolderName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFolderName.Name = "txtFolderName"
        Me.ucPicBtnBrowse.Size = New System.Drawing.Size(100, 20)
        Me.ucPicBtnBrowse.Location = New System.Drawing.Point(8, 112)
        Me.ucPicBtnBrowse.TabIndex = 5
        Me.ucPicBtnBrowse.Name = "ucPicBtnBrowse"
        Me.lblSaveText.Text = "lblSaveText"
        Me.lblSaveText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveText.Size = New System.Drawing.Size(209, 17)
        Me.lblSaveText.Location = New System.Drawing.Point(8, 32)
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
        Me.Controls.Add(ucPicBtnBrowse)
        Me.Controls.Add(lblSaveText)
        Me.Controls.Add(lblTitle)
        CType(Me.ucPicBtnBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPicBtnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Public WithEvents ucPicBtnCancel As Lab100PicButton
    Public WithEvents ucPicBtnSave As Lab100PicButton
    Public WithEvents txtFolderName As System.Windows.Forms.TextBox
    Public WithEvents ucPicBtnBrowse As Lab100PicButton
    Public WithEvents lblSaveText As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
#End Region
End Class
