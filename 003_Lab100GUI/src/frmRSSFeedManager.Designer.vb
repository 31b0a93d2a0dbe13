Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRSSFeedManager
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
	Public WithEvents lvItems As System.Windows.Forms.ListView
	Public WithEvents lblStatus As System.Windows.Forms.Label
	Public WithEvents ucPicBtnRefresh As Lab100PicButton
	Public WithEvents ucPicBtnRemove As Lab100PicButton
	Public WithEvents ucPicBtnNewRSS As Lab100PicButton
	Public WithEvents ucPicBtnClose As Lab100PicButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lvItems = New System.Windows.Forms.ListView
		Me.lblStatus = New System.Windows.Forms.Label
		Me.ucPicBtnRefresh = New Lab100PicButton
		Me.ucPicBtnRemove = New Lab100PicButton
		Me.ucPicBtnNewRSS = New Lab100PicButton
		Me.ucPicBtnClose = New Lab100PicButton
		Me.SuspendLayout()
		CType(Me.ucPicBtnRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnRemove, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnNewRSS, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(420, 300)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmRSSFeedManager"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Size = New System.Drawing.Size(420, 19)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.lvItems.Size = New System.Drawing.Size(404, 200)
		Me.lvItems.Location = New System.Drawing.Point(8, 26)
		Me.lvItems.TabIndex = 0
		Me.lvItems.View = System.Windows.Forms.View.Details
		Me.lvItems.FullRowSelect = True
		Me.lvItems.HideSelection = False
		Me.lvItems.MultiSelect = False
		Me.lvItems.Columns.Add("", 160)
		Me.lvItems.Columns.Add("", 240)
		Me.lvItems.Name = "lvItems"
		Me.lblStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStatus.BackColor = System.Drawing.Color.Transparent
		Me.lblStatus.Size = New System.Drawing.Size(404, 14)
		Me.lblStatus.Location = New System.Drawing.Point(8, 232)
		Me.lblStatus.Name = "lblStatus"
		Me.ucPicBtnRefresh.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnRefresh.Location = New System.Drawing.Point(8, 268)
		Me.ucPicBtnRefresh.TabIndex = 1
		Me.ucPicBtnRefresh.Name = "ucPicBtnRefresh"
		Me.ucPicBtnRemove.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnRemove.Location = New System.Drawing.Point(97, 268)
		Me.ucPicBtnRemove.TabIndex = 2
		Me.ucPicBtnRemove.Name = "ucPicBtnRemove"
		Me.ucPicBtnNewRSS.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnNewRSS.Location = New System.Drawing.Point(186, 268)
		Me.ucPicBtnNewRSS.TabIndex = 3
		Me.ucPicBtnNewRSS.Name = "ucPicBtnNewRSS"
		Me.ucPicBtnClose.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnClose.Location = New System.Drawing.Point(331, 268)
		Me.ucPicBtnClose.TabIndex = 4
		Me.ucPicBtnClose.Name = "ucPicBtnClose"
		Me.Controls.Add(ucPicBtnClose)
		Me.Controls.Add(ucPicBtnNewRSS)
		Me.Controls.Add(ucPicBtnRemove)
		Me.Controls.Add(ucPicBtnRefresh)
		Me.Controls.Add(lblStatus)
		Me.Controls.Add(lvItems)
		Me.Controls.Add(lblTitle)
		CType(Me.ucPicBtnRefresh, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnRemove, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnNewRSS, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnClose, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
