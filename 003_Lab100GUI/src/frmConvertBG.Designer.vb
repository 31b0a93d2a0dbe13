<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvertBG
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents timerStart As System.Windows.Forms.Timer
    Public WithEvents ucBtnCancel As Lab100PicButton
    Public WithEvents prbFileSaving As System.Windows.Forms.ProgressBar
    Public WithEvents prbFileSavingTotal As System.Windows.Forms.ProgressBar
    Public WithEvents imgMinimize As System.Windows.Forms.PictureBox
    Public WithEvents _imgMBMinimize_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMBMinimize_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMBMinimize_1 As System.Windows.Forms.PictureBox
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblFile As System.Windows.Forms.Label
    Public WithEvents imgMBMinimize As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmConvertBG))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.timerStart = New System.Windows.Forms.Timer(components)
        Me.ucBtnCancel = New Lab100_GUI.Lab100PicButton()
        Me.prbFileSaving = New System.Windows.Forms.ProgressBar()
        Me.prbFileSavingTotal = New System.Windows.Forms.ProgressBar()
        Me.imgMinimize = New System.Windows.Forms.PictureBox()
        Me._imgMBMinimize_0 = New System.Windows.Forms.PictureBox()
        Me._imgMBMinimize_2 = New System.Windows.Forms.PictureBox()
        Me._imgMBMinimize_1 = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.imgMBMinimize = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(components)
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMBMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'frmConvertBG
        '
        Me.ControlBox = False
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ClientSize = New System.Drawing.Size(207, 161)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.Name = "frmConvertBG"
        '
        'timerStart
        '
        Me.timerStart.Enabled = False
        Me.timerStart.Interval = 100
        '
        'ucBtnCancel
        '
        Me.ucBtnCancel.OcxState = CType(resources.GetObject("ucBtnCancel.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ucBtnCancel.Size = New System.Drawing.Size(65, 17)
        Me.ucBtnCancel.Location = New System.Drawing.Point(56, 128)
        Me.ucBtnCancel.TabIndex = 0
        Me.ucBtnCancel.Name = "ucBtnCancel"
        '
        'prbFileSaving
        '
        Me.prbFileSaving.Size = New System.Drawing.Size(185, 25)
        Me.prbFileSaving.Location = New System.Drawing.Point(8, 56)
        Me.prbFileSaving.TabIndex = 1
        Me.prbFileSaving.Name = "prbFileSaving"
        '
        'prbFileSavingTotal
        '
        Me.prbFileSavingTotal.Size = New System.Drawing.Size(185, 25)
        Me.prbFileSavingTotal.Location = New System.Drawing.Point(8, 88)
        Me.prbFileSavingTotal.TabIndex = 2
        Me.prbFileSavingTotal.Name = "prbFileSavingTotal"
        '
        'imgMinimize
        '
        Me.imgMinimize.Size = New System.Drawing.Size(16, 17)
        Me.imgMinimize.Location = New System.Drawing.Point(176, 0)
        Me.imgMinimize.Image = CType(resources.GetObject("imgMinimize.Image"), System.Drawing.Image)
        Me.imgMinimize.Enabled = True
        Me.imgMinimize.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgMinimize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.imgMinimize.Visible = True
        Me.imgMinimize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.imgMinimize.Name = "imgMinimize"
        '
        '_imgMBMinimize_0
        '
        Me._imgMBMinimize_0.Size = New System.Drawing.Size(16, 17)
        Me._imgMBMinimize_0.Location = New System.Drawing.Point(0, 22)
        Me._imgMBMinimize_0.Image = CType(resources.GetObject("_imgMBMinimize_0.Image"), System.Drawing.Image)
        Me._imgMBMinimize_0.Visible = False
        Me._imgMBMinimize_0.Enabled = True
        Me._imgMBMinimize_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBMinimize_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgMBMinimize_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgMBMinimize_0.Name = "_imgMBMinimize_0"
        '
        '_imgMBMinimize_2
        '
        Me._imgMBMinimize_2.Size = New System.Drawing.Size(16, 17)
        Me._imgMBMinimize_2.Location = New System.Drawing.Point(32, 22)
        Me._imgMBMinimize_2.Image = CType(resources.GetObject("_imgMBMinimize_2.Image"), System.Drawing.Image)
        Me._imgMBMinimize_2.Visible = False
        Me._imgMBMinimize_2.Enabled = True
        Me._imgMBMinimize_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBMinimize_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgMBMinimize_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgMBMinimize_2.Name = "_imgMBMinimize_2"
        '
        '_imgMBMinimize_1
        '
        Me._imgMBMinimize_1.Size = New System.Drawing.Size(16, 17)
        Me._imgMBMinimize_1.Location = New System.Drawing.Point(16, 22)
        Me._imgMBMinimize_1.Image = CType(resources.GetObject("_imgMBMinimize_1.Image"), System.Drawing.Image)
        Me._imgMBMinimize_1.Visible = False
        Me._imgMBMinimize_1.Enabled = True
        Me._imgMBMinimize_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBMinimize_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgMBMinimize_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgMBMinimize_1.Name = "_imgMBMinimize_1"
        '
        'lblTitle
        '
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
        Me.lblTitle.Text = "lblTitle"
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTitle.Size = New System.Drawing.Size(198, 19)
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Enabled = True
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.UseMnemonic = True
        Me.lblTitle.Visible = True
        Me.lblTitle.AutoSize = False
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Name = "lblTitle"
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.White
        Me.lblFile.Text = "lblFile"
        Me.lblFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblFile.Size = New System.Drawing.Size(187, 18)
        Me.lblFile.Location = New System.Drawing.Point(8, 32)
        Me.lblFile.TabIndex = 3
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblFile.Enabled = True
        Me.lblFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile.UseMnemonic = True
        Me.lblFile.Visible = True
        Me.lblFile.AutoSize = False
        Me.lblFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblFile.Name = "lblFile"
        '
        'frmConvertBG
        '
        Me.Controls.Add(ucBtnCancel)
        Me.Controls.Add(prbFileSaving)
        Me.Controls.Add(prbFileSavingTotal)
        Me.Controls.Add(imgMinimize)
        Me.Controls.Add(_imgMBMinimize_0)
        Me.Controls.Add(_imgMBMinimize_2)
        Me.Controls.Add(_imgMBMinimize_1)
        Me.Controls.Add(lblTitle)
        Me.Controls.Add(lblFile)
        Me.imgMBMinimize.SetIndex(_imgMBMinimize_0, CType(0, Short))
        Me.imgMBMinimize.SetIndex(_imgMBMinimize_2, CType(2, Short))
        Me.imgMBMinimize.SetIndex(_imgMBMinimize_1, CType(1, Short))
        CType(Me.imgMBMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()

        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
