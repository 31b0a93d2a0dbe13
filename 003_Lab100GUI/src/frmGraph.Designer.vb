<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGraph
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
	Public WithEvents _lblTot_0 As System.Windows.Forms.Label
	Public WithEvents _lblX_0 As System.Windows.Forms.Label
	Public WithEvents _lblY_0 As System.Windows.Forms.Label
	Public WithEvents _lblY_1 As System.Windows.Forms.Label
	Public WithEvents picGraph As System.Windows.Forms.Panel
	Public WithEvents imgClose As System.Windows.Forms.PictureBox
	Public WithEvents _imgMBClose_0 As System.Windows.Forms.PictureBox
	Public WithEvents _imgMBClose_1 As System.Windows.Forms.PictureBox
	Public WithEvents _imgMBClose_2 As System.Windows.Forms.PictureBox
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents imgMBClose As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents lblTot As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblX As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblY As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Private WithEvents lineBottom As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents _shpGraph_0 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents yLine As Microsoft.VisualBasic.PowerPacks.LineShape
	Private WithEvents lineMiddle As Microsoft.VisualBasic.PowerPacks.LineShape
	Private WithEvents lineTop As Microsoft.VisualBasic.PowerPacks.LineShape
	Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGraph))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.lineBottom = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me._shpGraph_0 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.yLine = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.lineMiddle = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.lineTop = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.picGraph = New System.Windows.Forms.Panel
        Me._lblTot_0 = New System.Windows.Forms.Label
        Me._lblX_0 = New System.Windows.Forms.Label
        Me._lblY_0 = New System.Windows.Forms.Label
        Me._lblY_1 = New System.Windows.Forms.Label
        Me.imgClose = New System.Windows.Forms.PictureBox
        Me._imgMBClose_0 = New System.Windows.Forms.PictureBox
        Me._imgMBClose_1 = New System.Windows.Forms.PictureBox
        Me._imgMBClose_2 = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.imgMBClose = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.lblTot = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblX = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblY = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.picGraph.SuspendLayout()
        CType(Me.imgClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgMBClose_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMBClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.lineBottom, Me._shpGraph_0, Me.yLine, Me.lineMiddle, Me.lineTop})
        Me.ShapeContainer1.Size = New System.Drawing.Size(207, 111)
        Me.ShapeContainer1.TabIndex = 6
        Me.ShapeContainer1.TabStop = False
        '
        'lineBottom
        '
        Me.lineBottom.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lineBottom.Name = "lineBottom"
        Me.lineBottom.X1 = 16
        Me.lineBottom.X2 = 200
        Me.lineBottom.Y1 = 96
        Me.lineBottom.Y2 = 96
        '
        '_shpGraph_0
        '
        Me._shpGraph_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._shpGraph_0.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me._shpGraph_0.BorderColor = System.Drawing.SystemColors.WindowText
        Me._shpGraph_0.FillColor = System.Drawing.Color.Black
        Me._shpGraph_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me._shpGraph_0.Location = New System.Drawing.Point(18, 96)
        Me._shpGraph_0.Name = "_shpGraph_0"
        Me._shpGraph_0.Size = New System.Drawing.Size(17, 10)
        '
        'yLine
        '
        Me.yLine.BorderColor = System.Drawing.SystemColors.WindowText
        Me.yLine.Name = "yLine"
        Me.yLine.X1 = 16
        Me.yLine.X2 = 16
        Me.yLine.Y1 = 8
        Me.yLine.Y2 = 96
        '
        'lineMiddle
        '
        Me.lineMiddle.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lineMiddle.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.lineMiddle.Name = "lineMiddle"
        Me.lineMiddle.X1 = 16
        Me.lineMiddle.X2 = 200
        Me.lineMiddle.Y1 = 57
        Me.lineMiddle.Y2 = 57
        '
        'lineTop
        '
        Me.lineTop.BorderColor = System.Drawing.SystemColors.WindowText
        Me.lineTop.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.lineTop.Name = "lineTop"
        Me.lineTop.X1 = 18
        Me.lineTop.X2 = 202
        Me.lineTop.Y1 = 14
        Me.lineTop.Y2 = 14
        '
        'picGraph
        '
        Me.picGraph.BackColor = System.Drawing.SystemColors.Window
        Me.picGraph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picGraph.Controls.Add(Me._lblTot_0)
        Me.picGraph.Controls.Add(Me._lblX_0)
        Me.picGraph.Controls.Add(Me._lblY_0)
        Me.picGraph.Controls.Add(Me._lblY_1)
        Me.picGraph.Controls.Add(Me.ShapeContainer1)
        Me.picGraph.Cursor = System.Windows.Forms.Cursors.Default
        Me.picGraph.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picGraph.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picGraph.Location = New System.Drawing.Point(8, 32)
        Me.picGraph.Name = "picGraph"
        Me.picGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picGraph.Size = New System.Drawing.Size(209, 113)
        Me.picGraph.TabIndex = 1
        Me.picGraph.TabStop = True
        '
        '_lblTot_0
        '
        Me._lblTot_0.BackColor = System.Drawing.Color.Transparent
        Me._lblTot_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTot_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTot_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTot.SetIndex(Me._lblTot_0, CType(0, Short))
        Me._lblTot_0.Location = New System.Drawing.Point(19, 0)
        Me._lblTot_0.Name = "_lblTot_0"
        Me._lblTot_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTot_0.Size = New System.Drawing.Size(22, 10)
        Me._lblTot_0.TabIndex = 5
        Me._lblTot_0.Text = "lblTot"
        Me._lblTot_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblX_0
        '
        Me._lblX_0.AutoSize = True
        Me._lblX_0.BackColor = System.Drawing.Color.Transparent
        Me._lblX_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblX_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblX_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblX.SetIndex(Me._lblX_0, CType(0, Short))
        Me._lblX_0.Location = New System.Drawing.Point(23, 97)
        Me._lblX_0.Name = "_lblX_0"
        Me._lblX_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblX_0.Size = New System.Drawing.Size(10, 12)
        Me._lblX_0.TabIndex = 4
        Me._lblX_0.Text = "1"
        Me._lblX_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblY_0
        '
        Me._lblY_0.BackColor = System.Drawing.Color.Transparent
        Me._lblY_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblY_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblY_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblY.SetIndex(Me._lblY_0, CType(0, Short))
        Me._lblY_0.Location = New System.Drawing.Point(1, 52)
        Me._lblY_0.Name = "_lblY_0"
        Me._lblY_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblY_0.Size = New System.Drawing.Size(15, 13)
        Me._lblY_0.TabIndex = 3
        Me._lblY_0.Text = "50"
        Me._lblY_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblY_1
        '
        Me._lblY_1.BackColor = System.Drawing.Color.Transparent
        Me._lblY_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblY_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblY_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblY.SetIndex(Me._lblY_1, CType(1, Short))
        Me._lblY_1.Location = New System.Drawing.Point(0, 8)
        Me._lblY_1.Name = "_lblY_1"
        Me._lblY_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblY_1.Size = New System.Drawing.Size(20, 17)
        Me._lblY_1.TabIndex = 2
        Me._lblY_1.Text = "100"
        Me._lblY_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'imgClose
        '
        Me.imgClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgClose.Image = CType(resources.GetObject("imgClose.Image"), System.Drawing.Image)
        Me.imgClose.Location = New System.Drawing.Point(240, 0)
        Me.imgClose.Name = "imgClose"
        Me.imgClose.Size = New System.Drawing.Size(16, 16)
        Me.imgClose.TabIndex = 2
        Me.imgClose.TabStop = False
        '
        '_imgMBClose_0
        '
        Me._imgMBClose_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose_0.Image = CType(resources.GetObject("_imgMBClose_0.Image"), System.Drawing.Image)
        Me.imgMBClose.SetIndex(Me._imgMBClose_0, CType(0, Short))
        Me._imgMBClose_0.Location = New System.Drawing.Point(240, 24)
        Me._imgMBClose_0.Name = "_imgMBClose_0"
        Me._imgMBClose_0.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose_0.TabIndex = 3
        Me._imgMBClose_0.TabStop = False
        Me._imgMBClose_0.Visible = False
        '
        '_imgMBClose_1
        '
        Me._imgMBClose_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose_1.Image = CType(resources.GetObject("_imgMBClose_1.Image"), System.Drawing.Image)
        Me.imgMBClose.SetIndex(Me._imgMBClose_1, CType(1, Short))
        Me._imgMBClose_1.Location = New System.Drawing.Point(240, 40)
        Me._imgMBClose_1.Name = "_imgMBClose_1"
        Me._imgMBClose_1.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose_1.TabIndex = 4
        Me._imgMBClose_1.TabStop = False
        Me._imgMBClose_1.Visible = False
        '
        '_imgMBClose_2
        '
        Me._imgMBClose_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose_2.Image = CType(resources.GetObject("_imgMBClose_2.Image"), System.Drawing.Image)
        Me.imgMBClose.SetIndex(Me._imgMBClose_2, CType(2, Short))
        Me._imgMBClose_2.Location = New System.Drawing.Point(240, 56)
        Me._imgMBClose_2.Name = "_imgMBClose_2"
        Me._imgMBClose_2.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose_2.TabIndex = 5
        Me._imgMBClose_2.TabStop = False
        Me._imgMBClose_2.Visible = False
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
        Me.lblTitle.Size = New System.Drawing.Size(190, 19)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "lblTitle"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(255, 177)
        Me.ControlBox = False
        Me.Controls.Add(Me.picGraph)
        Me.Controls.Add(Me.imgClose)
        Me.Controls.Add(Me._imgMBClose_0)
        Me.Controls.Add(Me._imgMBClose_1)
        Me.Controls.Add(Me._imgMBClose_2)
        Me.Controls.Add(Me.lblTitle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGraph"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.picGraph.ResumeLayout(False)
        Me.picGraph.PerformLayout()
        CType(Me.imgClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMBClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
