<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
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
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Public CommonDialog1Font As System.Windows.Forms.FontDialog
	Public CommonDialog1Color As System.Windows.Forms.ColorDialog
    Public CommonDialog1Print As System.Windows.Forms.PrintDialog
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents picMenuItemHilit As System.Windows.Forms.PictureBox
    Public WithEvents _lblMenuItem_0 As System.Windows.Forms.Label
    Public WithEvents _chkboxMenuItem_0 As System.Windows.Forms.CheckBox
    Public WithEvents _imgBack_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgBack_0 As System.Windows.Forms.PictureBox
	Public WithEvents imgMenuItemBack As System.Windows.Forms.PictureBox
    Public WithEvents imgTxMenuHilit As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Public WithEvents imgBack As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents lblMenuItem As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents chkboxMenuItem As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.CommonDialog1Font = New System.Windows.Forms.FontDialog
        Me.CommonDialog1Color = New System.Windows.Forms.ColorDialog
        Me.CommonDialog1Print = New System.Windows.Forms.PrintDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.picMenuItemHilit = New System.Windows.Forms.PictureBox
        Me._lblMenuItem_0 = New System.Windows.Forms.Label
        Me._chkboxMenuItem_0 = New System.Windows.Forms.CheckBox
        Me._imgBack_1 = New System.Windows.Forms.PictureBox
        Me._imgBack_0 = New System.Windows.Forms.PictureBox
        Me.imgMenuItemBack = New System.Windows.Forms.PictureBox
        Me.imgTxMenuHilit = New System.Windows.Forms.PictureBox
        Me.imgBack = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.lblMenuItem = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.chkboxMenuItem = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        CType(Me.picMenuItemHilit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBack_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgBack_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMenuItemBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTxMenuHilit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMenuItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkboxMenuItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'picMenuItemHilit
        '
        Me.picMenuItemHilit.BackColor = System.Drawing.SystemColors.Control
        Me.picMenuItemHilit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMenuItemHilit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMenuItemHilit.Location = New System.Drawing.Point(32, 152)
        Me.picMenuItemHilit.Name = "picMenuItemHilit"
        Me.picMenuItemHilit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMenuItemHilit.Size = New System.Drawing.Size(261, 24)
        Me.picMenuItemHilit.TabIndex = 0
        Me.picMenuItemHilit.TabStop = False
        Me.picMenuItemHilit.Visible = False
        '
        '_lblMenuItem_0
        '
        Me._lblMenuItem_0.AutoSize = True
        Me._lblMenuItem_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblMenuItem_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblMenuItem_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMenuItem_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMenuItem.SetIndex(Me._lblMenuItem_0, CType(0, Short))
        Me._lblMenuItem_0.Location = New System.Drawing.Point(4, 36)
        Me._lblMenuItem_0.Name = "_lblMenuItem_0"
        Me._lblMenuItem_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblMenuItem_0.Size = New System.Drawing.Size(72, 16)
        Me._lblMenuItem_0.TabIndex = 1
        Me._lblMenuItem_0.Text = "menuitem"
        Me._lblMenuItem_0.UseMnemonic = False
        Me._lblMenuItem_0.Visible = False
        '
        '_chkboxMenuItem_0
        '
        Me._chkboxMenuItem_0.AutoSize = True
        Me._chkboxMenuItem_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkboxMenuItem_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkboxMenuItem_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkboxMenuItem_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkboxMenuItem.SetIndex(Me._chkboxMenuItem_0, CType(0, Short))
        Me._chkboxMenuItem_0.Location = New System.Drawing.Point(4, 36)
        Me._chkboxMenuItem_0.Name = "_chkboxMenuItem_0"
        Me._chkboxMenuItem_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkboxMenuItem_0.Size = New System.Drawing.Size(31, 20)
        Me._chkboxMenuItem_0.TabIndex = 1
        Me._chkboxMenuItem_0.Text = " "
        Me._chkboxMenuItem_0.UseMnemonic = False
        Me._chkboxMenuItem_0.UseVisualStyleBackColor = False
        Me._chkboxMenuItem_0.Visible = False
        '
        '_imgBack_1
        '
        Me._imgBack_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBack_1.Image = CType(resources.GetObject("_imgBack_1.Image"), System.Drawing.Image)
        Me.imgBack.SetIndex(Me._imgBack_1, CType(1, Short))
        Me._imgBack_1.Location = New System.Drawing.Point(720, 40)
        Me._imgBack_1.Name = "_imgBack_1"
        Me._imgBack_1.Size = New System.Drawing.Size(300, 24)
        Me._imgBack_1.TabIndex = 2
        Me._imgBack_1.TabStop = False
        '
        '_imgBack_0
        '
        Me._imgBack_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBack_0.Image = CType(resources.GetObject("_imgBack_0.Image"), System.Drawing.Image)
        Me.imgBack.SetIndex(Me._imgBack_0, CType(0, Short))
        Me._imgBack_0.Location = New System.Drawing.Point(720, 8)
        Me._imgBack_0.Name = "_imgBack_0"
        Me._imgBack_0.Size = New System.Drawing.Size(300, 24)
        Me._imgBack_0.TabIndex = 3
        Me._imgBack_0.TabStop = False
        '
        'imgMenuItemBack
        '
        Me.imgMenuItemBack.Location = New System.Drawing.Point(4, 60)
        Me.imgMenuItemBack.Name = "imgMenuItemBack"
        Me.imgMenuItemBack.Size = New System.Drawing.Size(207, 24)
        Me.imgMenuItemBack.TabIndex = 4
        Me.imgMenuItemBack.TabStop = False
        Me.imgMenuItemBack.Visible = False
        '
        'imgTxMenuHilit
        '
        Me.imgTxMenuHilit.Location = New System.Drawing.Point(168, 120)
        Me.imgTxMenuHilit.Name = "imgTxMenuHilit"
        Me.imgTxMenuHilit.Size = New System.Drawing.Size(95, 24)
        Me.imgTxMenuHilit.TabIndex = 5
        Me.imgTxMenuHilit.TabStop = False
        Me.imgTxMenuHilit.Visible = False
        '
        'lblMenuItem
        '
        '
        'chkboxMenuItem
        '
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1024, 382)
        Me.ControlBox = False
        Me.Controls.Add(Me.picMenuItemHilit)
        Me.Controls.Add(Me._lblMenuItem_0)
        Me.Controls.Add(Me._chkboxMenuItem_0)
        Me.Controls.Add(Me._imgBack_1)
        Me.Controls.Add(Me._imgBack_0)
        Me.Controls.Add(Me.imgMenuItemBack)
        Me.Controls.Add(Me.imgTxMenuHilit)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenu"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        CType(Me.picMenuItemHilit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBack_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBack_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMenuItemBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTxMenuHilit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMenuItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkboxMenuItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region 
End Class
