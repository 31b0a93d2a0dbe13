<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTab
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents picSes As System.Windows.Forms.PictureBox
	Public WithEvents _imgSes3_2 As System.Windows.Forms.PictureBox
	Public WithEvents _imgSes3_1 As System.Windows.Forms.PictureBox
	Public WithEvents _imgSes3_0 As System.Windows.Forms.PictureBox
	Public WithEvents _imgSes2_5 As System.Windows.Forms.PictureBox
	Public WithEvents _imgSes2_4 As System.Windows.Forms.PictureBox
	Public WithEvents _imgSes2_3 As System.Windows.Forms.PictureBox
	Public WithEvents _imgSes2_2 As System.Windows.Forms.PictureBox
	Public WithEvents _imgSes2_1 As System.Windows.Forms.PictureBox
	Public WithEvents _imgSes2_0 As System.Windows.Forms.PictureBox
	Public WithEvents _imgSes1_2 As System.Windows.Forms.PictureBox
	Public WithEvents _imgSes1_1 As System.Windows.Forms.PictureBox
	Public WithEvents _imgSes1_0 As System.Windows.Forms.PictureBox
	Public WithEvents _lblSes_0 As System.Windows.Forms.Label
	Public WithEvents _lblSes_1 As System.Windows.Forms.Label
	Public WithEvents _lblSes_2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTab))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.picSes = New System.Windows.Forms.PictureBox()
        Me._imgSes3_2 = New System.Windows.Forms.PictureBox()
        Me._imgSes3_1 = New System.Windows.Forms.PictureBox()
        Me._imgSes3_0 = New System.Windows.Forms.PictureBox()
        Me._imgSes2_5 = New System.Windows.Forms.PictureBox()
        Me._imgSes2_4 = New System.Windows.Forms.PictureBox()
        Me._imgSes2_3 = New System.Windows.Forms.PictureBox()
        Me._imgSes2_2 = New System.Windows.Forms.PictureBox()
        Me._imgSes2_1 = New System.Windows.Forms.PictureBox()
        Me._imgSes2_0 = New System.Windows.Forms.PictureBox()
        Me._imgSes1_2 = New System.Windows.Forms.PictureBox()
        Me._imgSes1_1 = New System.Windows.Forms.PictureBox()
        Me._imgSes1_0 = New System.Windows.Forms.PictureBox()
        Me._lblSes_0 = New System.Windows.Forms.Label()
        Me._lblSes_1 = New System.Windows.Forms.Label()
        Me._lblSes_2 = New System.Windows.Forms.Label()
        Me.imgSes1 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgSes2 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.imgSes3 = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.lblSes = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        CType(Me.imgSes1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSes2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSes3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ClientSize = New System.Drawing.Size(560, 406)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmTab"
        '
        'picSes
        '
        Me.picSes.BackColor = System.Drawing.SystemColors.Window
        Me.picSes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSes.Size = New System.Drawing.Size(300, 28)
        Me.picSes.Location = New System.Drawing.Point(0, 0)
        Me.picSes.Image = CType(resources.GetObject("picSes.Image"), System.Drawing.Image)
        Me.picSes.TabIndex = 0
        Me.picSes.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSes.Dock = System.Windows.Forms.DockStyle.None
        Me.picSes.CausesValidation = True
        Me.picSes.Enabled = True
        Me.picSes.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSes.TabStop = True
        Me.picSes.Visible = True
        Me.picSes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.picSes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.picSes.Name = "picSes"
        '
        '_imgSes3_2
        '
        Me._imgSes3_2.Size = New System.Drawing.Size(300, 28)
        Me._imgSes3_2.Location = New System.Drawing.Point(0, 344)
        Me._imgSes3_2.Image = CType(resources.GetObject("_imgSes3_2.Image"), System.Drawing.Image)
        Me._imgSes3_2.Visible = False
        Me._imgSes3_2.Enabled = True
        Me._imgSes3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes3_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgSes3_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgSes3_2.Name = "_imgSes3_2"
        '
        '_imgSes3_1
        '
        Me._imgSes3_1.Size = New System.Drawing.Size(300, 28)
        Me._imgSes3_1.Location = New System.Drawing.Point(0, 320)
        Me._imgSes3_1.Image = CType(resources.GetObject("_imgSes3_1.Image"), System.Drawing.Image)
        Me._imgSes3_1.Visible = False
        Me._imgSes3_1.Enabled = True
        Me._imgSes3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes3_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgSes3_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgSes3_1.Name = "_imgSes3_1"
        '
        '_imgSes3_0
        '
        Me._imgSes3_0.Size = New System.Drawing.Size(300, 28)
        Me._imgSes3_0.Location = New System.Drawing.Point(0, 296)
        Me._imgSes3_0.Image = CType(resources.GetObject("_imgSes3_0.Image"), System.Drawing.Image)
        Me._imgSes3_0.Visible = False
        Me._imgSes3_0.Enabled = True
        Me._imgSes3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes3_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgSes3_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgSes3_0.Name = "_imgSes3_0"
        '
        '_imgSes2_5
        '
        Me._imgSes2_5.Size = New System.Drawing.Size(300, 28)
        Me._imgSes2_5.Location = New System.Drawing.Point(0, 264)
        Me._imgSes2_5.Image = CType(resources.GetObject("_imgSes2_5.Image"), System.Drawing.Image)
        Me._imgSes2_5.Visible = False
        Me._imgSes2_5.Enabled = True
        Me._imgSes2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes2_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgSes2_5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgSes2_5.Name = "_imgSes2_5"
        '
        '_imgSes2_4
        '
        Me._imgSes2_4.Size = New System.Drawing.Size(300, 28)
        Me._imgSes2_4.Location = New System.Drawing.Point(0, 240)
        Me._imgSes2_4.Image = CType(resources.GetObject("_imgSes2_4.Image"), System.Drawing.Image)
        Me._imgSes2_4.Visible = False
        Me._imgSes2_4.Enabled = True
        Me._imgSes2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes2_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgSes2_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgSes2_4.Name = "_imgSes2_4"
        '
        '_imgSes2_3
        '
        Me._imgSes2_3.Size = New System.Drawing.Size(300, 28)
        Me._imgSes2_3.Location = New System.Drawing.Point(0, 216)
        Me._imgSes2_3.Image = CType(resources.GetObject("_imgSes2_3.Image"), System.Drawing.Image)
        Me._imgSes2_3.Visible = False
        Me._imgSes2_3.Enabled = True
        Me._imgSes2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes2_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgSes2_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgSes2_3.Name = "_imgSes2_3"
        '
        '_imgSes2_2
        '
        Me._imgSes2_2.Size = New System.Drawing.Size(300, 28)
        Me._imgSes2_2.Location = New System.Drawing.Point(0, 192)
        Me._imgSes2_2.Image = CType(resources.GetObject("_imgSes2_2.Image"), System.Drawing.Image)
        Me._imgSes2_2.Visible = False
        Me._imgSes2_2.Enabled = True
        Me._imgSes2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes2_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgSes2_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgSes2_2.Name = "_imgSes2_2"
        '
        '_imgSes2_1
        '
        Me._imgSes2_1.Size = New System.Drawing.Size(300, 28)
        Me._imgSes2_1.Location = New System.Drawing.Point(0, 168)
        Me._imgSes2_1.Image = CType(resources.GetObject("_imgSes2_1.Image"), System.Drawing.Image)
        Me._imgSes2_1.Visible = False
        Me._imgSes2_1.Enabled = True
        Me._imgSes2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes2_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgSes2_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgSes2_1.Name = "_imgSes2_1"
        '
        '_imgSes2_0
        '
        Me._imgSes2_0.Size = New System.Drawing.Size(300, 28)
        Me._imgSes2_0.Location = New System.Drawing.Point(0, 144)
        Me._imgSes2_0.Image = CType(resources.GetObject("_imgSes2_0.Image"), System.Drawing.Image)
        Me._imgSes2_0.Visible = False
        Me._imgSes2_0.Enabled = True
        Me._imgSes2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes2_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgSes2_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgSes2_0.Name = "_imgSes2_0"
        '
        '_imgSes1_2
        '
        Me._imgSes1_2.Size = New System.Drawing.Size(300, 28)
        Me._imgSes1_2.Location = New System.Drawing.Point(0, 112)
        Me._imgSes1_2.Image = CType(resources.GetObject("_imgSes1_2.Image"), System.Drawing.Image)
        Me._imgSes1_2.Visible = False
        Me._imgSes1_2.Enabled = True
        Me._imgSes1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes1_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgSes1_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgSes1_2.Name = "_imgSes1_2"
        '
        '_imgSes1_1
        '
        Me._imgSes1_1.Size = New System.Drawing.Size(300, 28)
        Me._imgSes1_1.Location = New System.Drawing.Point(0, 88)
        Me._imgSes1_1.Image = CType(resources.GetObject("_imgSes1_1.Image"), System.Drawing.Image)
        Me._imgSes1_1.Visible = False
        Me._imgSes1_1.Enabled = True
        Me._imgSes1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes1_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgSes1_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgSes1_1.Name = "_imgSes1_1"
        '
        '_imgSes1_0
        '
        Me._imgSes1_0.Size = New System.Drawing.Size(300, 28)
        Me._imgSes1_0.Location = New System.Drawing.Point(0, 64)
        Me._imgSes1_0.Image = CType(resources.GetObject("_imgSes1_0.Image"), System.Drawing.Image)
        Me._imgSes1_0.Visible = False
        Me._imgSes1_0.Enabled = True
        Me._imgSes1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgSes1_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me._imgSes1_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._imgSes1_0.Name = "_imgSes1_0"
        '
        '_lblSes_0
        '
        Me._lblSes_0.BackColor = System.Drawing.Color.Transparent
        Me._lblSes_0.Size = New System.Drawing.Size(94, 21)
        Me._lblSes_0.Location = New System.Drawing.Point(312, 72)
        Me._lblSes_0.TabIndex = 3
        Me._lblSes_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSes_0.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me._lblSes_0.Enabled = True
        Me._lblSes_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSes_0.UseMnemonic = True
        Me._lblSes_0.Visible = True
        Me._lblSes_0.AutoSize = False
        Me._lblSes_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._lblSes_0.Name = "_lblSes_0"
        '
        '_lblSes_1
        '
        Me._lblSes_1.BackColor = System.Drawing.Color.Transparent
        Me._lblSes_1.Size = New System.Drawing.Size(102, 20)
        Me._lblSes_1.Location = New System.Drawing.Point(312, 96)
        Me._lblSes_1.TabIndex = 2
        Me._lblSes_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSes_1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me._lblSes_1.Enabled = True
        Me._lblSes_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSes_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSes_1.UseMnemonic = True
        Me._lblSes_1.Visible = True
        Me._lblSes_1.AutoSize = False
        Me._lblSes_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._lblSes_1.Name = "_lblSes_1"
        '
        '_lblSes_2
        '
        Me._lblSes_2.BackColor = System.Drawing.Color.Transparent
        Me._lblSes_2.Size = New System.Drawing.Size(102, 17)
        Me._lblSes_2.Location = New System.Drawing.Point(312, 120)
        Me._lblSes_2.TabIndex = 1
        Me._lblSes_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSes_2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me._lblSes_2.Enabled = True
        Me._lblSes_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSes_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSes_2.UseMnemonic = True
        Me._lblSes_2.Visible = True
        Me._lblSes_2.AutoSize = False
        Me._lblSes_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._lblSes_2.Name = "_lblSes_2"
        '
        'frmTab
        '
        Me.Controls.Add(picSes)
        Me.Controls.Add(_imgSes3_2)
        Me.Controls.Add(_imgSes3_1)
        Me.Controls.Add(_imgSes3_0)
        Me.Controls.Add(_imgSes2_5)
        Me.Controls.Add(_imgSes2_4)
        Me.Controls.Add(_imgSes2_3)
        Me.Controls.Add(_imgSes2_2)
        Me.Controls.Add(_imgSes2_1)
        Me.Controls.Add(_imgSes2_0)
        Me.Controls.Add(_imgSes1_2)
        Me.Controls.Add(_imgSes1_1)
        Me.Controls.Add(_imgSes1_0)
        Me.Controls.Add(_lblSes_0)
        Me.Controls.Add(_lblSes_1)
        Me.Controls.Add(_lblSes_2)
        Me.imgSes1.SetIndex(_imgSes1_2, CType(2, Short))
        Me.imgSes1.SetIndex(_imgSes1_1, CType(1, Short))
        Me.imgSes1.SetIndex(_imgSes1_0, CType(0, Short))
        Me.imgSes2.SetIndex(_imgSes2_5, CType(5, Short))
        Me.imgSes2.SetIndex(_imgSes2_4, CType(4, Short))
        Me.imgSes2.SetIndex(_imgSes2_3, CType(3, Short))
        Me.imgSes2.SetIndex(_imgSes2_2, CType(2, Short))
        Me.imgSes2.SetIndex(_imgSes2_1, CType(1, Short))
        Me.imgSes2.SetIndex(_imgSes2_0, CType(0, Short))
        Me.imgSes3.SetIndex(_imgSes3_2, CType(2, Short))
        Me.imgSes3.SetIndex(_imgSes3_1, CType(1, Short))
        Me.imgSes3.SetIndex(_imgSes3_0, CType(0, Short))
        Me.lblSes.SetIndex(_lblSes_0, CType(0, Short))
        Me.lblSes.SetIndex(_lblSes_1, CType(1, Short))
        Me.lblSes.SetIndex(_lblSes_2, CType(2, Short))
        CType(Me.lblSes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSes3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSes2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSes1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents imgSes1 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgSes2 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents imgSes3 As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents lblSes As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
#End Region
End Class
