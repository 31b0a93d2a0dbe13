<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopyBG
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
    Public WithEvents prbFileSaving As System.Windows.Forms.ProgressBar
    Public WithEvents ucBtnCancel As Lab100PicButton
    Public WithEvents ucBtnAbort As Lab100PicButton
    Public WithEvents _imgMBMinimize_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgMBMinimize_2 As System.Windows.Forms.PictureBox
	Public WithEvents _imgMBMinimize_0 As System.Windows.Forms.PictureBox
	Public WithEvents imgMinimize As System.Windows.Forms.PictureBox
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblFile As System.Windows.Forms.Label
    Public WithEvents imgMBMinimize As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCopyBG))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.timerStart = New System.Windows.Forms.Timer(Me.components)
        Me.prbFileSaving = New System.Windows.Forms.ProgressBar()
        Me.ucBtnCancel = New Global.Lab100_GUI.Lab100PicButton()
        Me.ucBtnAbort = New Global.Lab100_GUI.Lab100PicButton()
        Me._imgMBMinimize_1 = New System.Windows.Forms.PictureBox()
        Me._imgMBMinimize_2 = New System.Windows.Forms.PictureBox()
        Me._imgMBMinimize_0 = New System.Windows.Forms.PictureBox()
        Me.imgMinimize = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.imgMBMinimize = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.endwaittimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnAbort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBMinimize_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBMinimize_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBMinimize_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMBMinimize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'prbFileSaving
        '
        Me.prbFileSaving.Location = New System.Drawing.Point(8, 56)
        Me.prbFileSaving.Maximum = 1
        Me.prbFileSaving.Name = "prbFileSaving"
        Me.prbFileSaving.Size = New System.Drawing.Size(185, 25)
        Me.prbFileSaving.TabIndex = 1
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
        Me.ucBtnCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnCancel.ForeColorUp = 15592941
        Me.ucBtnCancel.Location = New System.Drawing.Point(56, 96)
        Me.ucBtnCancel.MouseIconPicture = Nothing
        Me.ucBtnCancel.Name = "ucBtnCancel"
        Me.ucBtnCancel.Size = New System.Drawing.Size(65, 17)
        Me.ucBtnCancel.TabIndex = 3
        Me.ucBtnCancel.Visible = False
        '
        'ucBtnAbort
        '
        Me.ucBtnAbort.ButtonDisabledPicture = Nothing
        Me.ucBtnAbort.ButtonDownPicture = Nothing
        Me.ucBtnAbort.ButtonState = False
        Me.ucBtnAbort.ButtonUpPicture = Nothing
        Me.ucBtnAbort.ButtonUpStatus = 0
        Me.ucBtnAbort.Caption = "Caption"
        Me.ucBtnAbort.CharSet = 0
        Me.ucBtnAbort.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnAbort.ForeColorUp = 15592941
        Me.ucBtnAbort.Location = New System.Drawing.Point(128, 96)
        Me.ucBtnAbort.MouseIconPicture = Nothing
        Me.ucBtnAbort.Name = "ucBtnAbort"
        Me.ucBtnAbort.Size = New System.Drawing.Size(65, 17)
        Me.ucBtnAbort.TabIndex = 4
        '
        '_imgMBMinimize_1
        '
        Me._imgMBMinimize_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBMinimize_1.Image = CType(resources.GetObject("_imgMBMinimize_1.Image"), System.Drawing.Image)
        Me.imgMBMinimize.SetIndex(Me._imgMBMinimize_1, CType(1, Short))
        Me._imgMBMinimize_1.Location = New System.Drawing.Point(24, 24)
        Me._imgMBMinimize_1.Name = "_imgMBMinimize_1"
        Me._imgMBMinimize_1.Size = New System.Drawing.Size(16, 17)
        Me._imgMBMinimize_1.TabIndex = 5
        Me._imgMBMinimize_1.TabStop = False
        Me._imgMBMinimize_1.Visible = False
        '
        '_imgMBMinimize_2
        '
        Me._imgMBMinimize_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBMinimize_2.Image = CType(resources.GetObject("_imgMBMinimize_2.Image"), System.Drawing.Image)
        Me.imgMBMinimize.SetIndex(Me._imgMBMinimize_2, CType(2, Short))
        Me._imgMBMinimize_2.Location = New System.Drawing.Point(40, 24)
        Me._imgMBMinimize_2.Name = "_imgMBMinimize_2"
        Me._imgMBMinimize_2.Size = New System.Drawing.Size(16, 17)
        Me._imgMBMinimize_2.TabIndex = 6
        Me._imgMBMinimize_2.TabStop = False
        Me._imgMBMinimize_2.Visible = False
        '
        '_imgMBMinimize_0
        '
        Me._imgMBMinimize_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBMinimize_0.Image = CType(resources.GetObject("_imgMBMinimize_0.Image"), System.Drawing.Image)
        Me.imgMBMinimize.SetIndex(Me._imgMBMinimize_0, CType(0, Short))
        Me._imgMBMinimize_0.Location = New System.Drawing.Point(8, 24)
        Me._imgMBMinimize_0.Name = "_imgMBMinimize_0"
        Me._imgMBMinimize_0.Size = New System.Drawing.Size(16, 17)
        Me._imgMBMinimize_0.TabIndex = 7
        Me._imgMBMinimize_0.TabStop = False
        Me._imgMBMinimize_0.Visible = False
        '
        'imgMinimize
        '
        Me.imgMinimize.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgMinimize.Image = CType(resources.GetObject("imgMinimize.Image"), System.Drawing.Image)
        Me.imgMinimize.Location = New System.Drawing.Point(184, 2)
        Me.imgMinimize.Name = "imgMinimize"
        Me.imgMinimize.Size = New System.Drawing.Size(16, 17)
        Me.imgMinimize.TabIndex = 8
        Me.imgMinimize.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTitle.Location = New System.Drawing.Point(-1, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(198, 22)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "lblTitle"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.Transparent
        Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFile.Location = New System.Drawing.Point(8, 32)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile.Size = New System.Drawing.Size(181, 18)
        Me.lblFile.TabIndex = 0
        Me.lblFile.Text = "lblFile"
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblFile.Visible = False
        '
        'endwaittimer
        '
        '
        'frmCopyBG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(202, 124)
        Me.ControlBox = False
        Me.Controls.Add(Me.prbFileSaving)
        Me.Controls.Add(Me.ucBtnCancel)
        Me.Controls.Add(Me.ucBtnAbort)
        Me.Controls.Add(Me._imgMBMinimize_1)
        Me.Controls.Add(Me._imgMBMinimize_2)
        Me.Controls.Add(Me._imgMBMinimize_0)
        Me.Controls.Add(Me.imgMinimize)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblFile)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCopyBG"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnAbort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBMinimize_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBMinimize_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBMinimize_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMBMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents endwaittimer As System.Windows.Forms.Timer
End Class
