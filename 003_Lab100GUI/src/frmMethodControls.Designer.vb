Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMethodControls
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
	Public WithEvents chkFreeModePossible As System.Windows.Forms.CheckBox
	Public WithEvents chkFeedbackSound As System.Windows.Forms.CheckBox
	Public WithEvents chkRecordMasterTrack As System.Windows.Forms.CheckBox
	Public WithEvents chkRecordStudentTrack As System.Windows.Forms.CheckBox
	Public WithEvents lblMixSave As System.Windows.Forms.Label
	Public WithEvents optMixSave0 As System.Windows.Forms.RadioButton
	Public WithEvents optMixSave1 As System.Windows.Forms.RadioButton
	Public WithEvents optMixSave2 As System.Windows.Forms.RadioButton
	Public WithEvents ucPicBtnOK As Lab100PicButton
	Public WithEvents ucPicBtnCancel As Lab100PicButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label
		Me.chkFreeModePossible = New System.Windows.Forms.CheckBox
		Me.chkFeedbackSound = New System.Windows.Forms.CheckBox
		Me.chkRecordMasterTrack = New System.Windows.Forms.CheckBox
		Me.chkRecordStudentTrack = New System.Windows.Forms.CheckBox
		Me.lblMixSave = New System.Windows.Forms.Label
		Me.optMixSave0 = New System.Windows.Forms.RadioButton
		Me.optMixSave1 = New System.Windows.Forms.RadioButton
		Me.optMixSave2 = New System.Windows.Forms.RadioButton
		Me.ucPicBtnOK = New Lab100PicButton
		Me.ucPicBtnCancel = New Lab100PicButton
		Me.SuspendLayout()
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(240, 230)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmMethodControls"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Size = New System.Drawing.Size(240, 19)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.chkFreeModePossible.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkFreeModePossible.BackColor = System.Drawing.Color.Transparent
		Me.chkFreeModePossible.Size = New System.Drawing.Size(226, 18)
		Me.chkFreeModePossible.Location = New System.Drawing.Point(10, 28)
		Me.chkFreeModePossible.TabIndex = 0
		Me.chkFreeModePossible.Name = "chkFreeModePossible"
		Me.chkFeedbackSound.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkFeedbackSound.BackColor = System.Drawing.Color.Transparent
		Me.chkFeedbackSound.Size = New System.Drawing.Size(226, 18)
		Me.chkFeedbackSound.Location = New System.Drawing.Point(10, 50)
		Me.chkFeedbackSound.TabIndex = 1
		Me.chkFeedbackSound.Name = "chkFeedbackSound"
		Me.chkRecordMasterTrack.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkRecordMasterTrack.BackColor = System.Drawing.Color.Transparent
		Me.chkRecordMasterTrack.Size = New System.Drawing.Size(226, 18)
		Me.chkRecordMasterTrack.Location = New System.Drawing.Point(10, 72)
		Me.chkRecordMasterTrack.TabIndex = 2
		Me.chkRecordMasterTrack.Name = "chkRecordMasterTrack"
		Me.chkRecordStudentTrack.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkRecordStudentTrack.BackColor = System.Drawing.Color.Transparent
		Me.chkRecordStudentTrack.Size = New System.Drawing.Size(226, 18)
		Me.chkRecordStudentTrack.Location = New System.Drawing.Point(10, 94)
		Me.chkRecordStudentTrack.TabIndex = 3
		Me.chkRecordStudentTrack.Name = "chkRecordStudentTrack"
		Me.lblMixSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMixSave.BackColor = System.Drawing.Color.Transparent
		Me.lblMixSave.Size = New System.Drawing.Size(226, 14)
		Me.lblMixSave.Location = New System.Drawing.Point(10, 118)
		Me.lblMixSave.Name = "lblMixSave"
		Me.optMixSave0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optMixSave0.BackColor = System.Drawing.Color.Transparent
		Me.optMixSave0.Size = New System.Drawing.Size(216, 18)
		Me.optMixSave0.Location = New System.Drawing.Point(20, 136)
		Me.optMixSave0.TabIndex = 4
		Me.optMixSave0.Name = "optMixSave0"
		Me.optMixSave1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optMixSave1.BackColor = System.Drawing.Color.Transparent
		Me.optMixSave1.Size = New System.Drawing.Size(216, 18)
		Me.optMixSave1.Location = New System.Drawing.Point(20, 156)
		Me.optMixSave1.TabIndex = 5
		Me.optMixSave1.Name = "optMixSave1"
		Me.optMixSave2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optMixSave2.BackColor = System.Drawing.Color.Transparent
		Me.optMixSave2.Size = New System.Drawing.Size(216, 18)
		Me.optMixSave2.Location = New System.Drawing.Point(20, 176)
		Me.optMixSave2.TabIndex = 6
		Me.optMixSave2.Name = "optMixSave2"
		Me.ucPicBtnOK.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnOK.Location = New System.Drawing.Point(8, 202)
		Me.ucPicBtnOK.TabIndex = 7
		Me.ucPicBtnOK.Name = "ucPicBtnOK"
		Me.ucPicBtnCancel.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnCancel.Location = New System.Drawing.Point(151, 202)
		Me.ucPicBtnCancel.TabIndex = 8
		Me.ucPicBtnCancel.Name = "ucPicBtnCancel"
		Me.Controls.Add(ucPicBtnCancel)
		Me.Controls.Add(ucPicBtnOK)
		Me.Controls.Add(optMixSave2)
		Me.Controls.Add(optMixSave1)
		Me.Controls.Add(optMixSave0)
		Me.Controls.Add(lblMixSave)
		Me.Controls.Add(chkRecordStudentTrack)
		Me.Controls.Add(chkRecordMasterTrack)
		Me.Controls.Add(chkFeedbackSound)
		Me.Controls.Add(chkFreeModePossible)
		Me.Controls.Add(lblTitle)
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
