Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPcStudentControl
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
	Public WithEvents ucPicBtnClose As Lab100PicButton
	Public WithEvents tmrRefresh As System.Windows.Forms.Timer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lvStudents = New System.Windows.Forms.ListView
		Me.ucPicBtnClose = New Lab100PicButton
		Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
		Me.SuspendLayout()
		CType(Me.ucPicBtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(380, 280)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmPcStudentControl"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Size = New System.Drawing.Size(380, 19)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.lvStudents.Size = New System.Drawing.Size(364, 214)
		Me.lvStudents.Location = New System.Drawing.Point(8, 26)
		Me.lvStudents.TabIndex = 0
		Me.lvStudents.View = System.Windows.Forms.View.Details
		Me.lvStudents.FullRowSelect = True
		Me.lvStudents.MultiSelect = False
		Me.lvStudents.Columns.Add("", 150)
		Me.lvStudents.Columns.Add("", 110)
		Me.lvStudents.Columns.Add("", 100)
		Me.lvStudents.Name = "lvStudents"
		Me.ucPicBtnClose.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnClose.Location = New System.Drawing.Point(291, 250)
		Me.ucPicBtnClose.TabIndex = 1
		Me.ucPicBtnClose.Name = "ucPicBtnClose"
		Me.tmrRefresh.Interval = 2000
		Me.Controls.Add(ucPicBtnClose)
		Me.Controls.Add(lvStudents)
		Me.Controls.Add(lblTitle)
		CType(Me.ucPicBtnClose, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
