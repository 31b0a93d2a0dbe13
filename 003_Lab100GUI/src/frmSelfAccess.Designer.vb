Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSelfAccess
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
	Public WithEvents lblSelectFoldersAndFiles As System.Windows.Forms.Label
	Public WithEvents trvMSUandProgramSources As System.Windows.Forms.TreeView
	Public WithEvents ucPicBtnSend As Lab100PicButton
	Public WithEvents ucPicBtnClose As Lab100PicButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblSelectFoldersAndFiles = New System.Windows.Forms.Label
		Me.trvMSUandProgramSources = New System.Windows.Forms.TreeView
		Me.ucPicBtnSend = New Lab100PicButton
		Me.ucPicBtnClose = New Lab100PicButton
		Me.SuspendLayout()
		CType(Me.ucPicBtnSend, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(320, 360)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmSelfAccess"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Size = New System.Drawing.Size(320, 19)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.lblSelectFoldersAndFiles.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelectFoldersAndFiles.BackColor = System.Drawing.Color.Transparent
		Me.lblSelectFoldersAndFiles.Size = New System.Drawing.Size(304, 14)
		Me.lblSelectFoldersAndFiles.Location = New System.Drawing.Point(8, 26)
		Me.lblSelectFoldersAndFiles.Name = "lblSelectFoldersAndFiles"
		Me.trvMSUandProgramSources.Size = New System.Drawing.Size(304, 276)
		Me.trvMSUandProgramSources.Location = New System.Drawing.Point(8, 44)
		Me.trvMSUandProgramSources.TabIndex = 0
		Me.trvMSUandProgramSources.CheckBoxes = True
		Me.trvMSUandProgramSources.HideSelection = False
		Me.trvMSUandProgramSources.Name = "trvMSUandProgramSources"
		Me.ucPicBtnSend.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnSend.Location = New System.Drawing.Point(8, 330)
		Me.ucPicBtnSend.TabIndex = 1
		Me.ucPicBtnSend.Name = "ucPicBtnSend"
		Me.ucPicBtnClose.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnClose.Location = New System.Drawing.Point(231, 330)
		Me.ucPicBtnClose.TabIndex = 2
		Me.ucPicBtnClose.Name = "ucPicBtnClose"
		Me.Controls.Add(ucPicBtnClose)
		Me.Controls.Add(ucPicBtnSend)
		Me.Controls.Add(trvMSUandProgramSources)
		Me.Controls.Add(lblSelectFoldersAndFiles)
		Me.Controls.Add(lblTitle)
		CType(Me.ucPicBtnSend, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnClose, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
