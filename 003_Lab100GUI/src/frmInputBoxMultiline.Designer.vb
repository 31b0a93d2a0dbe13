Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmInputBoxMultiline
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
	Public WithEvents txtInput As System.Windows.Forms.TextBox
	Public WithEvents lblMessage2 As System.Windows.Forms.Label
	Public WithEvents txtInput2 As System.Windows.Forms.TextBox
	Public WithEvents lblMessage3 As System.Windows.Forms.Label
	Public WithEvents txtInput3 As System.Windows.Forms.TextBox
	Public WithEvents ucPicBtnOK As Lab100PicButton
	Public WithEvents ucPicBtnCancel As Lab100PicButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblMessage = New System.Windows.Forms.Label
		Me.txtInput = New System.Windows.Forms.TextBox
		Me.lblMessage2 = New System.Windows.Forms.Label
		Me.txtInput2 = New System.Windows.Forms.TextBox
		Me.lblMessage3 = New System.Windows.Forms.Label
		Me.txtInput3 = New System.Windows.Forms.TextBox
		Me.ucPicBtnOK = New Lab100PicButton
		Me.ucPicBtnCancel = New Lab100PicButton
		Me.SuspendLayout()
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(300, 214)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmInputBoxMultiline"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Size = New System.Drawing.Size(300, 19)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.lblMessage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMessage.BackColor = System.Drawing.Color.Transparent
		Me.lblMessage.Size = New System.Drawing.Size(276, 28)
		Me.lblMessage.Location = New System.Drawing.Point(12, 28)
		Me.lblMessage.Name = "lblMessage"
		Me.txtInput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtInput.Size = New System.Drawing.Size(276, 21)
		Me.txtInput.Location = New System.Drawing.Point(12, 58)
		Me.txtInput.TabIndex = 0
		Me.txtInput.Name = "txtInput"
		Me.lblMessage2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMessage2.BackColor = System.Drawing.Color.Transparent
		Me.lblMessage2.Size = New System.Drawing.Size(276, 28)
		Me.lblMessage2.Location = New System.Drawing.Point(12, 86)
		Me.lblMessage2.Name = "lblMessage2"
		Me.txtInput2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtInput2.Size = New System.Drawing.Size(276, 21)
		Me.txtInput2.Location = New System.Drawing.Point(12, 116)
		Me.txtInput2.TabIndex = 1
		Me.txtInput2.Name = "txtInput2"
		Me.lblMessage3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMessage3.BackColor = System.Drawing.Color.Transparent
		Me.lblMessage3.Size = New System.Drawing.Size(276, 14)
		Me.lblMessage3.Location = New System.Drawing.Point(12, 144)
		Me.lblMessage3.Name = "lblMessage3"
		Me.txtInput3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtInput3.Size = New System.Drawing.Size(276, 21)
		Me.txtInput3.Location = New System.Drawing.Point(12, 160)
		Me.txtInput3.TabIndex = 2
		Me.txtInput3.Name = "txtInput3"
		Me.ucPicBtnOK.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnOK.Location = New System.Drawing.Point(12, 188)
		Me.ucPicBtnOK.TabIndex = 3
		Me.ucPicBtnOK.Name = "ucPicBtnOK"
		Me.ucPicBtnCancel.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnCancel.Location = New System.Drawing.Point(207, 188)
		Me.ucPicBtnCancel.TabIndex = 4
		Me.ucPicBtnCancel.Name = "ucPicBtnCancel"
		Me.Controls.Add(ucPicBtnCancel)
		Me.Controls.Add(ucPicBtnOK)
		Me.Controls.Add(txtInput3)
		Me.Controls.Add(lblMessage3)
		Me.Controls.Add(txtInput2)
		Me.Controls.Add(lblMessage2)
		Me.Controls.Add(txtInput)
		Me.Controls.Add(lblMessage)
		Me.Controls.Add(lblTitle)
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
