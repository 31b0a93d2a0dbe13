Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGrade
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
	Public WithEvents lvStudents As System.Windows.Forms.ListView
	Public WithEvents lblGrade As System.Windows.Forms.Label
	Public WithEvents cboGrade As System.Windows.Forms.ComboBox
	Public WithEvents lblComment As System.Windows.Forms.Label
	Public WithEvents txtComment As System.Windows.Forms.TextBox
	Public WithEvents ucPicBtnClose As Lab100PicButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lvStudents = New System.Windows.Forms.ListView
		Me.lblGrade = New System.Windows.Forms.Label
		Me.cboGrade = New System.Windows.Forms.ComboBox
		Me.lblComment = New System.Windows.Forms.Label
		Me.txtComment = New System.Windows.Forms.TextBox
		Me.ucPicBtnClose = New Lab100PicButton
		Me.SuspendLayout()
		CType(Me.ucPicBtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(400, 330)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmGrade"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Size = New System.Drawing.Size(400, 19)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.lvStudents.Size = New System.Drawing.Size(384, 210)
		Me.lvStudents.Location = New System.Drawing.Point(8, 26)
		Me.lvStudents.TabIndex = 0
		Me.lvStudents.View = System.Windows.Forms.View.Details
		Me.lvStudents.FullRowSelect = True
		Me.lvStudents.HideSelection = False
		Me.lvStudents.MultiSelect = False
		Me.lvStudents.Columns.Add("", 130)
		Me.lvStudents.Columns.Add("", 70)
		Me.lvStudents.Columns.Add("", 180)
		Me.lvStudents.Name = "lvStudents"
		Me.lblGrade.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGrade.BackColor = System.Drawing.Color.Transparent
		Me.lblGrade.Size = New System.Drawing.Size(100, 14)
		Me.lblGrade.Location = New System.Drawing.Point(8, 244)
		Me.lblGrade.Name = "lblGrade"
		Me.cboGrade.Size = New System.Drawing.Size(100, 21)
		Me.cboGrade.Location = New System.Drawing.Point(8, 260)
		Me.cboGrade.TabIndex = 1
		Me.cboGrade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboGrade.Name = "cboGrade"
		Me.lblComment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblComment.BackColor = System.Drawing.Color.Transparent
		Me.lblComment.Size = New System.Drawing.Size(276, 14)
		Me.lblComment.Location = New System.Drawing.Point(116, 244)
		Me.lblComment.Name = "lblComment"
		Me.txtComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtComment.Size = New System.Drawing.Size(276, 21)
		Me.txtComment.Location = New System.Drawing.Point(116, 260)
		Me.txtComment.TabIndex = 2
		Me.txtComment.Name = "txtComment"
		Me.ucPicBtnClose.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnClose.Location = New System.Drawing.Point(311, 296)
		Me.ucPicBtnClose.TabIndex = 3
		Me.ucPicBtnClose.Name = "ucPicBtnClose"
		Me.Controls.Add(ucPicBtnClose)
		Me.Controls.Add(txtComment)
		Me.Controls.Add(lblComment)
		Me.Controls.Add(cboGrade)
		Me.Controls.Add(lblGrade)
		Me.Controls.Add(lvStudents)
		Me.Controls.Add(lblTitle)
		CType(Me.ucPicBtnClose, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
