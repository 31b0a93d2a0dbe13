Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmReport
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
	Public WithEvents txtReport As System.Windows.Forms.TextBox
	Public WithEvents ucPicBtnSave As Lab100PicButton
	Public WithEvents ucPicBtnClose As Lab100PicButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label
		Me.txtReport = New System.Windows.Forms.TextBox
		Me.ucPicBtnSave = New Lab100PicButton
		Me.ucPicBtnClose = New Lab100PicButton
		Me.SuspendLayout()
		CType(Me.ucPicBtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(480, 400)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmReport"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Size = New System.Drawing.Size(480, 19)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.txtReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtReport.Size = New System.Drawing.Size(464, 336)
		Me.txtReport.Location = New System.Drawing.Point(8, 26)
		Me.txtReport.TabIndex = 0
		Me.txtReport.Multiline = True
		Me.txtReport.ReadOnly = True
		Me.txtReport.WordWrap = False
		Me.txtReport.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtReport.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtReport.Name = "txtReport"
		Me.ucPicBtnSave.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnSave.Location = New System.Drawing.Point(8, 370)
		Me.ucPicBtnSave.TabIndex = 1
		Me.ucPicBtnSave.Name = "ucPicBtnSave"
		Me.ucPicBtnClose.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnClose.Location = New System.Drawing.Point(391, 370)
		Me.ucPicBtnClose.TabIndex = 2
		Me.ucPicBtnClose.Name = "ucPicBtnClose"
		Me.Controls.Add(ucPicBtnClose)
		Me.Controls.Add(ucPicBtnSave)
		Me.Controls.Add(txtReport)
		Me.Controls.Add(lblTitle)
		CType(Me.ucPicBtnSave, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnClose, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
