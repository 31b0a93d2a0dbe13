Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmFolderSelection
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
	Public WithEvents trvFolders As Treeview.ExplorerTreeView
	Public WithEvents txtFolder As System.Windows.Forms.TextBox
	Public WithEvents ucPicBtnOK As Lab100PicButton
	Public WithEvents ucPicBtnCancel As Lab100PicButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label
		Me.trvFolders = New Treeview.ExplorerTreeView
		Me.txtFolder = New System.Windows.Forms.TextBox
		Me.ucPicBtnOK = New Lab100PicButton
		Me.ucPicBtnCancel = New Lab100PicButton
		Me.SuspendLayout()
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(320, 340)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Name = "frmFolderSelection"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Size = New System.Drawing.Size(320, 19)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.trvFolders.Size = New System.Drawing.Size(304, 250)
		Me.trvFolders.Location = New System.Drawing.Point(8, 26)
		Me.trvFolders.TabIndex = 0
		Me.trvFolders.Name = "trvFolders"
		Me.txtFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtFolder.Size = New System.Drawing.Size(304, 21)
		Me.txtFolder.Location = New System.Drawing.Point(8, 282)
		Me.txtFolder.TabIndex = 1
		Me.txtFolder.ReadOnly = True
		Me.txtFolder.Name = "txtFolder"
		Me.ucPicBtnOK.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnOK.Location = New System.Drawing.Point(8, 312)
		Me.ucPicBtnOK.TabIndex = 2
		Me.ucPicBtnOK.Name = "ucPicBtnOK"
		Me.ucPicBtnCancel.Size = New System.Drawing.Size(81, 21)
		Me.ucPicBtnCancel.Location = New System.Drawing.Point(231, 312)
		Me.ucPicBtnCancel.TabIndex = 3
		Me.ucPicBtnCancel.Name = "ucPicBtnCancel"
		Me.Controls.Add(ucPicBtnCancel)
		Me.Controls.Add(ucPicBtnOK)
		Me.Controls.Add(txtFolder)
		Me.Controls.Add(trvFolders)
		Me.Controls.Add(lblTitle)
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
