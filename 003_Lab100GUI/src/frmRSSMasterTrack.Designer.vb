Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRSSMasterTrack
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
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblPodcastDir As System.Windows.Forms.Label
	Public WithEvents cboPodcastDir As System.Windows.Forms.ComboBox
	Public WithEvents lblFileTitle As System.Windows.Forms.Label
	Public WithEvents txtFileTitle As System.Windows.Forms.TextBox
	Public WithEvents lblFileDesc As System.Windows.Forms.Label
	Public WithEvents txtFileDesc As System.Windows.Forms.TextBox
	Public WithEvents ucPicBtnOK As Lab100PicButton
	Public WithEvents ucPicBtnCancel As Lab100PicButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblPodcastDir = New System.Windows.Forms.Label
		Me.cboPodcastDir = New System.Windows.Forms.ComboBox
		Me.lblFileTitle = New System.Windows.Forms.Label
		Me.txtFileTitle = New System.Windows.Forms.TextBox
		Me.lblFileDesc = New System.Windows.Forms.Label
		Me.txtFileDesc = New System.Windows.Forms.TextBox
		Me.ucPicBtnOK = New Lab100PicButton
		Me.ucPicBtnCancel = New Lab100PicButton
		Me.SuspendLayout()
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(300, 230)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmRSSMasterTrack"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Size = New System.Drawing.Size(300, 19)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.lblPodcastDir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPodcastDir.BackColor = System.Drawing.Color.Transparent
		Me.lblPodcastDir.Size = New System.Drawing.Size(276, 14)
		Me.lblPodcastDir.Location = New System.Drawing.Point(12, 28)
		Me.lblPodcastDir.Name = "lblPodcastDir"
		Me.cboPodcastDir.Size = New System.Drawing.Size(276, 21)
		Me.cboPodcastDir.Location = New System.Drawing.Point(12, 44)
		Me.cboPodcastDir.TabIndex = 0
		Me.cboPodcastDir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPodcastDir.Name = "cboPodcastDir"
		Me.lblFileTitle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFileTitle.BackColor = System.Drawing.Color.Transparent
		Me.lblFileTitle.Size = New System.Drawing.Size(276, 14)
		Me.lblFileTitle.Location = New System.Drawing.Point(12, 72)
		Me.lblFileTitle.Name = "lblFileTitle"
		Me.txtFileTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtFileTitle.Size = New System.Drawing.Size(276, 21)
		Me.txtFileTitle.Location = New System.Drawing.Point(12, 88)
		Me.txtFileTitle.TabIndex = 1
		Me.txtFileTitle.Name = "txtFileTitle"
		Me.lblFileDesc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFileDesc.BackColor = System.Drawing.Color.Transparent
		Me.lblFileDesc.Size = New System.Drawing.Size(276, 14)
		Me.lblFileDesc.Location = New System.Drawing.Point(12, 116)
		Me.lblFileDesc.Name = "lblFileDesc"
		Me.txtFileDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtFileDesc.Size = New System.Drawing.Size(276, 60)
		Me.txtFileDesc.Location = New System.Drawing.Point(12, 132)
		Me.txtFileDesc.TabIndex = 2
		Me.txtFileDesc.Multiline = True
		Me.txtFileDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtFileDesc.Name = "txtFileDesc"
		Me.ucPicBtnOK.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnOK.Location = New System.Drawing.Point(12, 200)
		Me.ucPicBtnOK.TabIndex = 3
		Me.ucPicBtnOK.Name = "ucPicBtnOK"
		Me.ucPicBtnCancel.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnCancel.Location = New System.Drawing.Point(207, 200)
		Me.ucPicBtnCancel.TabIndex = 4
		Me.ucPicBtnCancel.Name = "ucPicBtnCancel"
		Me.Controls.Add(ucPicBtnCancel)
		Me.Controls.Add(ucPicBtnOK)
		Me.Controls.Add(txtFileDesc)
		Me.Controls.Add(lblFileDesc)
		Me.Controls.Add(txtFileTitle)
		Me.Controls.Add(lblFileTitle)
		Me.Controls.Add(cboPodcastDir)
		Me.Controls.Add(lblPodcastDir)
		Me.Controls.Add(lblTitle)
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
