Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTimeMessage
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
	Public WithEvents lblMessage As System.Windows.Forms.Label
	Public WithEvents updTime As System.Windows.Forms.NumericUpDown
	Public WithEvents lblMinutes As System.Windows.Forms.Label
	Public WithEvents ucPicBtnOK As Lab100PicButton
	Public WithEvents ucPicBtnCancel As Lab100PicButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblMessage = New System.Windows.Forms.Label
		Me.updTime = New System.Windows.Forms.NumericUpDown
		Me.lblMinutes = New System.Windows.Forms.Label
		Me.ucPicBtnOK = New Lab100PicButton
		Me.ucPicBtnCancel = New Lab100PicButton
		Me.SuspendLayout()
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(240, 110)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmTimeMessage"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Size = New System.Drawing.Size(240, 19)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.lblMessage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMessage.BackColor = System.Drawing.Color.Transparent
		Me.lblMessage.Size = New System.Drawing.Size(216, 14)
		Me.lblMessage.Location = New System.Drawing.Point(12, 28)
		Me.lblMessage.Name = "lblMessage"
		Me.updTime.Size = New System.Drawing.Size(60, 21)
		Me.updTime.Location = New System.Drawing.Point(12, 48)
		Me.updTime.TabIndex = 0
		Me.updTime.Minimum = 1
		Me.updTime.Maximum = 60
		Me.updTime.Value = 5
		Me.updTime.Name = "updTime"
		Me.lblMinutes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMinutes.BackColor = System.Drawing.Color.Transparent
		Me.lblMinutes.Size = New System.Drawing.Size(148, 14)
		Me.lblMinutes.Location = New System.Drawing.Point(80, 52)
		Me.lblMinutes.Name = "lblMinutes"
		Me.ucPicBtnOK.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnOK.Location = New System.Drawing.Point(12, 80)
		Me.ucPicBtnOK.TabIndex = 1
		Me.ucPicBtnOK.Name = "ucPicBtnOK"
		Me.ucPicBtnCancel.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnCancel.Location = New System.Drawing.Point(147, 80)
		Me.ucPicBtnCancel.TabIndex = 2
		Me.ucPicBtnCancel.Name = "ucPicBtnCancel"
		Me.Controls.Add(ucPicBtnCancel)
		Me.Controls.Add(ucPicBtnOK)
		Me.Controls.Add(lblMinutes)
		Me.Controls.Add(updTime)
		Me.Controls.Add(lblMessage)
		Me.Controls.Add(lblTitle)
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
