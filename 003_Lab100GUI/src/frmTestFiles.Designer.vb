<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTestFiles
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
	Public WithEvents _optFileType_2 As System.Windows.Forms.RadioButton
	Public WithEvents ucBtnClose As Lab100PicButton
	Public WithEvents ucBtnSave As Lab100PicButton
	Public WithEvents _optFileType_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optFileType_0 As System.Windows.Forms.RadioButton
	Public WithEvents lstFiles_ As System.Windows.Forms.ListBox
	Public WithEvents lstFiles As System.Windows.Forms.ListBox
	Public WithEvents lblSelectFormat As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents optFileType As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._optFileType_2 = New System.Windows.Forms.RadioButton()
		Me.ucBtnClose = New Lab100_GUI.Lab100PicButton()
		Me.ucBtnSave = New Lab100_GUI.Lab100PicButton()
		Me._optFileType_1 = New System.Windows.Forms.RadioButton()
		Me._optFileType_0 = New System.Windows.Forms.RadioButton()
		Me.lstFiles_ = New System.Windows.Forms.ListBox()
		Me.lstFiles = New System.Windows.Forms.ListBox()
		Me.lblSelectFormat = New System.Windows.Forms.Label()
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.optFileType = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me._optFileType_3 = New System.Windows.Forms.RadioButton()
		CType(Me.ucBtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucBtnSave, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optFileType, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'_optFileType_2
		'
		Me._optFileType_2.BackColor = System.Drawing.SystemColors.Control
		Me._optFileType_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFileType_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFileType_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFileType.SetIndex(Me._optFileType_2, CType(2, Short))
		Me._optFileType_2.Location = New System.Drawing.Point(54, 304)
		Me._optFileType_2.Name = "_optFileType_2"
		Me._optFileType_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFileType_2.Size = New System.Drawing.Size(53, 17)
		Me._optFileType_2.TabIndex = 7
		Me._optFileType_2.TabStop = True
		Me._optFileType_2.Text = "optFileType"
		Me._optFileType_2.UseVisualStyleBackColor = False
		'
		'ucBtnClose
		'
		Me.ucBtnClose.ButtonDisabledPicture = Nothing
		Me.ucBtnClose.ButtonDownPicture = Nothing
		Me.ucBtnClose.ButtonState = False
		Me.ucBtnClose.ButtonUpPicture = Nothing
		Me.ucBtnClose.ButtonUpStatus = 0
		Me.ucBtnClose.Caption = "Caption"
		Me.ucBtnClose.CharSet = 0
		Me.ucBtnClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnClose.ForeColorUp = CType(15592941, Long)
		Me.ucBtnClose.Location = New System.Drawing.Point(127, 359)
		Me.ucBtnClose.MouseIconPicture = Nothing
		Me.ucBtnClose.Name = "ucBtnClose"
		Me.ucBtnClose.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnClose.TabIndex = 6
		'
		'ucBtnSave
		'
		Me.ucBtnSave.ButtonDisabledPicture = Nothing
		Me.ucBtnSave.ButtonDownPicture = Nothing
		Me.ucBtnSave.ButtonState = False
		Me.ucBtnSave.ButtonUpPicture = Nothing
		Me.ucBtnSave.ButtonUpStatus = 0
		Me.ucBtnSave.Caption = "Caption"
		Me.ucBtnSave.CharSet = 0
		Me.ucBtnSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucBtnSave.ForeColorUp = CType(15592941, Long)
		Me.ucBtnSave.Location = New System.Drawing.Point(13, 359)
		Me.ucBtnSave.MouseIconPicture = Nothing
		Me.ucBtnSave.Name = "ucBtnSave"
		Me.ucBtnSave.Size = New System.Drawing.Size(100, 17)
		Me.ucBtnSave.TabIndex = 5
		'
		'_optFileType_1
		'
		Me._optFileType_1.BackColor = System.Drawing.SystemColors.Control
		Me._optFileType_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFileType_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFileType_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFileType.SetIndex(Me._optFileType_1, CType(1, Short))
		Me._optFileType_1.Location = New System.Drawing.Point(54, 286)
		Me._optFileType_1.Name = "_optFileType_1"
		Me._optFileType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFileType_1.Size = New System.Drawing.Size(53, 17)
		Me._optFileType_1.TabIndex = 3
		Me._optFileType_1.TabStop = True
		Me._optFileType_1.Text = "optFileType"
		Me._optFileType_1.UseVisualStyleBackColor = False
		'
		'_optFileType_0
		'
		Me._optFileType_0.BackColor = System.Drawing.SystemColors.Control
		Me._optFileType_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFileType_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFileType_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFileType.SetIndex(Me._optFileType_0, CType(0, Short))
		Me._optFileType_0.Location = New System.Drawing.Point(54, 267)
		Me._optFileType_0.Name = "_optFileType_0"
		Me._optFileType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFileType_0.Size = New System.Drawing.Size(50, 17)
		Me._optFileType_0.TabIndex = 2
		Me._optFileType_0.TabStop = True
		Me._optFileType_0.Text = "optFileType"
		Me._optFileType_0.UseVisualStyleBackColor = False
		'
		'lstFiles_
		'
		Me.lstFiles_.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.lstFiles_.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstFiles_.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstFiles_.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstFiles_.ItemHeight = 15
		Me.lstFiles_.Location = New System.Drawing.Point(8, 32)
		Me.lstFiles_.Name = "lstFiles_"
		Me.lstFiles_.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstFiles_.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
		Me.lstFiles_.Size = New System.Drawing.Size(219, 199)
		Me.lstFiles_.TabIndex = 0
		Me.lstFiles_.Visible = False
		'
		'lstFiles
		'
		Me.lstFiles.ItemHeight = 14
		Me.lstFiles.Location = New System.Drawing.Point(168, 248)
		Me.lstFiles.Name = "lstFiles"
		Me.lstFiles.Size = New System.Drawing.Size(113, 60)
		Me.lstFiles.TabIndex = 8
		'
		'lblSelectFormat
		'
		Me.lblSelectFormat.AutoSize = True
		Me.lblSelectFormat.BackColor = System.Drawing.SystemColors.Control
		Me.lblSelectFormat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSelectFormat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelectFormat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSelectFormat.Location = New System.Drawing.Point(8, 246)
		Me.lblSelectFormat.Name = "lblSelectFormat"
		Me.lblSelectFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSelectFormat.Size = New System.Drawing.Size(80, 14)
		Me.lblSelectFormat.TabIndex = 4
		Me.lblSelectFormat.Text = "lblSelectFormat"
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
		Me.lblTitle.Size = New System.Drawing.Size(222, 19)
		Me.lblTitle.TabIndex = 1
		Me.lblTitle.Text = "lblTitle"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_optFileType_3
		'
		Me._optFileType_3.BackColor = System.Drawing.SystemColors.Control
		Me._optFileType_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optFileType_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optFileType_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optFileType.SetIndex(Me._optFileType_3, CType(3, Short))
		Me._optFileType_3.Location = New System.Drawing.Point(54, 320)
		Me._optFileType_3.Name = "_optFileType_3"
		Me._optFileType_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optFileType_3.Size = New System.Drawing.Size(53, 17)
		Me._optFileType_3.TabIndex = 9
		Me._optFileType_3.TabStop = True
		Me._optFileType_3.Text = "optFileType"
		Me._optFileType_3.UseVisualStyleBackColor = False
		'
		'frmTestFiles
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(300, 405)
		Me.ControlBox = False
		Me.Controls.Add(Me._optFileType_3)
		Me.Controls.Add(Me._optFileType_2)
		Me.Controls.Add(Me.ucBtnClose)
		Me.Controls.Add(Me.ucBtnSave)
		Me.Controls.Add(Me._optFileType_1)
		Me.Controls.Add(Me._optFileType_0)
		Me.Controls.Add(Me.lstFiles_)
		Me.Controls.Add(Me.lstFiles)
		Me.Controls.Add(Me.lblSelectFormat)
		Me.Controls.Add(Me.lblTitle)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(1, 1)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTestFiles"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		CType(Me.ucBtnClose, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucBtnSave, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optFileType, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents _optFileType_3 As System.Windows.Forms.RadioButton
#End Region
End Class
