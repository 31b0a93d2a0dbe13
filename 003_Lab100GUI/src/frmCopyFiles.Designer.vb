Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCopyFiles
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
	Public WithEvents lblMSU As System.Windows.Forms.Label
	Public WithEvents lblStatus As System.Windows.Forms.Label
	Public WithEvents ucPicBtnCopy As Lab100PicButton
	Public WithEvents ucPicBtnClose As Lab100PicButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblMSU = New System.Windows.Forms.Label
		Me.lblStatus = New System.Windows.Forms.Label
		Me.ucPicBtnCopy = New Lab100PicButton
		Me.ucPicBtnClose = New Lab100PicButton
		Me.SuspendLayout()
		CType(Me.ucPicBtnCopy, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(300, 110)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmCopyFiles"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Size = New System.Drawing.Size(300, 19)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.lblMSU.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMSU.BackColor = System.Drawing.Color.Transparent
		Me.lblMSU.Size = New System.Drawing.Size(276, 14)
		Me.lblMSU.Location = New System.Drawing.Point(12, 28)
		Me.lblMSU.Name = "lblMSU"
		Me.lblStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStatus.BackColor = System.Drawing.Color.Transparent
		Me.lblStatus.Size = New System.Drawing.Size(276, 14)
		Me.lblStatus.Location = New System.Drawing.Point(12, 50)
		Me.lblStatus.Name = "lblStatus"
		Me.ucPicBtnCopy.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnCopy.Location = New System.Drawing.Point(12, 78)
		Me.ucPicBtnCopy.TabIndex = 0
		Me.ucPicBtnCopy.Name = "ucPicBtnCopy"
		Me.ucPicBtnClose.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnClose.Location = New System.Drawing.Point(207, 78)
		Me.ucPicBtnClose.TabIndex = 1
		Me.ucPicBtnClose.Name = "ucPicBtnClose"
		Me.Controls.Add(ucPicBtnClose)
		Me.Controls.Add(ucPicBtnCopy)
		Me.Controls.Add(lblStatus)
		Me.Controls.Add(lblMSU)
		Me.Controls.Add(lblTitle)
		CType(Me.ucPicBtnCopy, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnClose, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
