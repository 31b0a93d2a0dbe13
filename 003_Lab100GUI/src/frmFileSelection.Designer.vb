<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFileSelection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public WithEvents flMSU As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents ucBtnCancel As Lab100_GUI.Lab100PicButton
    Public WithEvents ucBtnOK As Lab100_GUI.Lab100PicButton
    Public WithEvents txtPath As System.Windows.Forms.TextBox
    Public WithEvents txtFile As System.Windows.Forms.TextBox
    Public WithEvents timerStart As System.Windows.Forms.Timer
    Public WithEvents imgDirUp As System.Windows.Forms.PictureBox
    Public WithEvents imgCreateDir As System.Windows.Forms.PictureBox
    Public WithEvents lblCopyPath As System.Windows.Forms.Label
    Public WithEvents lblCopyFile As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ExplorerTreeView1 As Treeview.ExplorerTreeView
    Friend WithEvents FolderTreeView1 As Treeview.FolderTreeView
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFileSelection))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.flMSU = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox
		Me.txtPath = New System.Windows.Forms.TextBox
		Me.txtFile = New System.Windows.Forms.TextBox
		Me.timerStart = New System.Windows.Forms.Timer(Me.components)
		Me.imgDirUp = New System.Windows.Forms.PictureBox
		Me.imgCreateDir = New System.Windows.Forms.PictureBox
		Me.lblCopyPath = New System.Windows.Forms.Label
		Me.lblCopyFile = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.ucBtnCancel = New Lab100_GUI.Lab100PicButton
		Me.ucBtnOK = New Lab100_GUI.Lab100PicButton
		Me.ExplorerTreeView1 = New Treeview.ExplorerTreeView
        Me.FolderTreeView1 = New Treeview.FolderTreeView
		CType(Me.imgDirUp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.imgCreateDir, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'flMSU
		'
		Me.flMSU.BackColor = System.Drawing.SystemColors.Window
		Me.flMSU.Cursor = System.Windows.Forms.Cursors.Default
		Me.flMSU.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.flMSU.ForeColor = System.Drawing.SystemColors.WindowText
		Me.flMSU.FormattingEnabled = True
		Me.flMSU.Location = New System.Drawing.Point(275, 96)
		Me.flMSU.Name = "flMSU"
		Me.flMSU.Pattern = "*.*"
		Me.flMSU.Size = New System.Drawing.Size(192, 256)
		Me.flMSU.TabIndex = 7
		'
		'txtPath
		'
		Me.txtPath.AcceptsReturn = True
		Me.txtPath.BackColor = System.Drawing.SystemColors.Window
		Me.txtPath.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtPath.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPath.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPath.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPath.Location = New System.Drawing.Point(113, 47)
		Me.txtPath.MaxLength = 0
		Me.txtPath.Name = "txtPath"
		Me.txtPath.ReadOnly = True
		Me.txtPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPath.Size = New System.Drawing.Size(189, 13)
		Me.txtPath.TabIndex = 4
		Me.txtPath.Text = "txtPath"
		'
		'txtFile
		'
		Me.txtFile.AcceptsReturn = True
		Me.txtFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtFile.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFile.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFile.Location = New System.Drawing.Point(114, 26)
		Me.txtFile.MaxLength = 0
		Me.txtFile.Name = "txtFile"
		Me.txtFile.ReadOnly = True
		Me.txtFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFile.Size = New System.Drawing.Size(189, 13)
		Me.txtFile.TabIndex = 3
		Me.txtFile.Text = "txtFile"
		'
		'timerStart
		'
		Me.timerStart.Interval = 200
		'
		'imgDirUp
		'
		Me.imgDirUp.Cursor = System.Windows.Forms.Cursors.Default
		Me.imgDirUp.Image = CType(resources.GetObject("imgDirUp.Image"), System.Drawing.Image)
		Me.imgDirUp.Location = New System.Drawing.Point(221, 69)
		Me.imgDirUp.Name = "imgDirUp"
		Me.imgDirUp.Size = New System.Drawing.Size(20, 18)
		Me.imgDirUp.TabIndex = 9
		Me.imgDirUp.TabStop = False
		'
		'imgCreateDir
		'
		Me.imgCreateDir.Cursor = System.Windows.Forms.Cursors.Default
		Me.imgCreateDir.Image = CType(resources.GetObject("imgCreateDir.Image"), System.Drawing.Image)
		Me.imgCreateDir.Location = New System.Drawing.Point(244, 69)
		Me.imgCreateDir.Name = "imgCreateDir"
		Me.imgCreateDir.Size = New System.Drawing.Size(20, 18)
		Me.imgCreateDir.TabIndex = 10
		Me.imgCreateDir.TabStop = False
		'
		'lblCopyPath
		'
		Me.lblCopyPath.BackColor = System.Drawing.Color.Transparent
		Me.lblCopyPath.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCopyPath.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCopyPath.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCopyPath.Location = New System.Drawing.Point(8, 48)
		Me.lblCopyPath.Name = "lblCopyPath"
		Me.lblCopyPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCopyPath.Size = New System.Drawing.Size(75, 18)
		Me.lblCopyPath.TabIndex = 2
		Me.lblCopyPath.Text = "lblCopyPath"
		'
		'lblCopyFile
		'
		Me.lblCopyFile.BackColor = System.Drawing.Color.Transparent
		Me.lblCopyFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCopyFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCopyFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCopyFile.Location = New System.Drawing.Point(8, 32)
		Me.lblCopyFile.Name = "lblCopyFile"
		Me.lblCopyFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCopyFile.Size = New System.Drawing.Size(75, 18)
		Me.lblCopyFile.TabIndex = 1
		Me.lblCopyFile.Text = "lblCopyFile"
		'
		'lblTitle
		'
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(45, 19)
		Me.lblTitle.TabIndex = 0
		Me.lblTitle.Text = "lblTitle"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'ucBtnCancel
		'
        Me.ucBtnCancel.ButtonDisabledPicture = Nothing
        Me.ucBtnCancel.ButtonDownPicture = Nothing
		Me.ucBtnCancel.ButtonState = False
        Me.ucBtnCancel.ButtonUpPicture = Nothing
		Me.ucBtnCancel.ButtonUpStatus = 0
		Me.ucBtnCancel.Caption = "Caption"
		Me.ucBtnCancel.CharSet = 0
		Me.ucBtnCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnCancel.ForeColorUp = 15592941
		Me.ucBtnCancel.Location = New System.Drawing.Point(166, 379)
        Me.ucBtnCancel.MouseIconPicture = Nothing
		Me.ucBtnCancel.Name = "ucBtnCancel"
		Me.ucBtnCancel.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnCancel.TabIndex = 6
		'
		'ucBtnOK
		'
        Me.ucBtnOK.ButtonDisabledPicture = Nothing
        Me.ucBtnOK.ButtonDownPicture = Nothing
		Me.ucBtnOK.ButtonState = False
        Me.ucBtnOK.ButtonUpPicture = Nothing
		Me.ucBtnOK.ButtonUpStatus = 0
		Me.ucBtnOK.Caption = "Caption"
		Me.ucBtnOK.CharSet = 0
		Me.ucBtnOK.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnOK.ForeColorUp = 15592941
		Me.ucBtnOK.Location = New System.Drawing.Point(14, 379)
        Me.ucBtnOK.MouseIconPicture = Nothing
		Me.ucBtnOK.Name = "ucBtnOK"
		Me.ucBtnOK.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnOK.TabIndex = 5
		'
		'ExplorerTreeView1
		'
		Me.ExplorerTreeView1.Location = New System.Drawing.Point(14, 96)
		Me.ExplorerTreeView1.Name = "ExplorerTreeView1"
		Me.ExplorerTreeView1.SelectedNode = Nothing
		Me.ExplorerTreeView1.Size = New System.Drawing.Size(250, 256)
		Me.ExplorerTreeView1.TabIndex = 11
		'
		'FolderTreeView1
		'
		Me.FolderTreeView1.Location = New System.Drawing.Point(14, 96)
		Me.FolderTreeView1.Name = "FolderTreeView1"
		Me.FolderTreeView1.RootHeader = "C:\"
		Me.FolderTreeView1.RootPath = "C:\"
		Me.FolderTreeView1.Size = New System.Drawing.Size(250, 256)
		Me.FolderTreeView1.TabIndex = 12
		Me.FolderTreeView1.Visible = False
		'
		'frmFileSelection
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(541, 427)
		Me.ControlBox = False
		Me.Controls.Add(Me.FolderTreeView1)
		Me.Controls.Add(Me.ExplorerTreeView1)
		Me.Controls.Add(Me.flMSU)
		Me.Controls.Add(Me.ucBtnCancel)
		Me.Controls.Add(Me.ucBtnOK)
		Me.Controls.Add(Me.txtPath)
		Me.Controls.Add(Me.txtFile)
		Me.Controls.Add(Me.imgDirUp)
		Me.Controls.Add(Me.imgCreateDir)
		Me.Controls.Add(Me.lblCopyPath)
		Me.Controls.Add(Me.lblCopyFile)
		Me.Controls.Add(Me.lblTitle)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(-1000, -1000)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmFileSelection"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		CType(Me.imgDirUp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.imgCreateDir, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
