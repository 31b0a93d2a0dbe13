<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmVideoSources
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents _optCom_0 As System.Windows.Forms.RadioButton
	Public WithEvents _txtSourceNames_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtSourceNames_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtSourceNames_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtSourceNames_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtSourceNames_0 As System.Windows.Forms.TextBox
	Public WithEvents cmbCancel As System.Windows.Forms.Button
	Public WithEvents cmbOK As System.Windows.Forms.Button
	Public WithEvents _lblInputName_4 As System.Windows.Forms.Label
	Public WithEvents _lblInputName_3 As System.Windows.Forms.Label
	Public WithEvents _lblInputName_2 As System.Windows.Forms.Label
	Public WithEvents _lblInputName_1 As System.Windows.Forms.Label
	Public WithEvents _lblInputName_0 As System.Windows.Forms.Label
	Public WithEvents lblInput As System.Windows.Forms.Label
	Public WithEvents lblPortNr As System.Windows.Forms.Label
	Public WithEvents lblName As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblInputName As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optCom As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents txtSourceNames As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.List1 = New System.Windows.Forms.ListBox()
		Me._optCom_0 = New System.Windows.Forms.RadioButton()
		Me._txtSourceNames_4 = New System.Windows.Forms.TextBox()
		Me._txtSourceNames_3 = New System.Windows.Forms.TextBox()
		Me._txtSourceNames_2 = New System.Windows.Forms.TextBox()
		Me._txtSourceNames_1 = New System.Windows.Forms.TextBox()
		Me._txtSourceNames_0 = New System.Windows.Forms.TextBox()
		Me.cmbCancel = New System.Windows.Forms.Button()
		Me.cmbOK = New System.Windows.Forms.Button()
		Me._lblInputName_4 = New System.Windows.Forms.Label()
		Me._lblInputName_3 = New System.Windows.Forms.Label()
		Me._lblInputName_2 = New System.Windows.Forms.Label()
		Me._lblInputName_1 = New System.Windows.Forms.Label()
		Me._lblInputName_0 = New System.Windows.Forms.Label()
		Me.lblInput = New System.Windows.Forms.Label()
		Me.lblPortNr = New System.Windows.Forms.Label()
		Me.lblName = New System.Windows.Forms.Label()
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.lblInputName = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.optCom = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.txtSourceNames = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		CType(Me.lblInputName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optCom, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtSourceNames, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'List1
		'
		Me.List1.BackColor = System.Drawing.SystemColors.Window
		Me.List1.Cursor = System.Windows.Forms.Cursors.Default
		Me.List1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.List1.ItemHeight = 14
		Me.List1.Location = New System.Drawing.Point(80, 296)
		Me.List1.Name = "List1"
		Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.List1.Size = New System.Drawing.Size(147, 18)
		Me.List1.Sorted = True
		Me.List1.TabIndex = 17
		Me.List1.Visible = False
		'
		'_optCom_0
		'
		Me._optCom_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(179, Byte), Integer))
		Me._optCom_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCom_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCom_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCom.SetIndex(Me._optCom_0, CType(0, Short))
		Me._optCom_0.Location = New System.Drawing.Point(24, 296)
		Me._optCom_0.Name = "_optCom_0"
		Me._optCom_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCom_0.Size = New System.Drawing.Size(145, 25)
		Me._optCom_0.TabIndex = 16
		Me._optCom_0.TabStop = True
		Me._optCom_0.Text = "Option1"
		Me._optCom_0.UseVisualStyleBackColor = False
		'
		'_txtSourceNames_4
		'
		Me._txtSourceNames_4.AcceptsReturn = True
		Me._txtSourceNames_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtSourceNames_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSourceNames_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSourceNames_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSourceNames.SetIndex(Me._txtSourceNames_4, CType(4, Short))
		Me._txtSourceNames_4.Location = New System.Drawing.Point(24, 200)
		Me._txtSourceNames_4.MaxLength = 0
		Me._txtSourceNames_4.Name = "_txtSourceNames_4"
		Me._txtSourceNames_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSourceNames_4.Size = New System.Drawing.Size(147, 22)
		Me._txtSourceNames_4.TabIndex = 14
		'
		'_txtSourceNames_3
		'
		Me._txtSourceNames_3.AcceptsReturn = True
		Me._txtSourceNames_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtSourceNames_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSourceNames_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSourceNames_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSourceNames.SetIndex(Me._txtSourceNames_3, CType(3, Short))
		Me._txtSourceNames_3.Location = New System.Drawing.Point(24, 168)
		Me._txtSourceNames_3.MaxLength = 0
		Me._txtSourceNames_3.Name = "_txtSourceNames_3"
		Me._txtSourceNames_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSourceNames_3.Size = New System.Drawing.Size(147, 22)
		Me._txtSourceNames_3.TabIndex = 12
		'
		'_txtSourceNames_2
		'
		Me._txtSourceNames_2.AcceptsReturn = True
		Me._txtSourceNames_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtSourceNames_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSourceNames_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSourceNames_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSourceNames.SetIndex(Me._txtSourceNames_2, CType(2, Short))
		Me._txtSourceNames_2.Location = New System.Drawing.Point(24, 136)
		Me._txtSourceNames_2.MaxLength = 0
		Me._txtSourceNames_2.Name = "_txtSourceNames_2"
		Me._txtSourceNames_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSourceNames_2.Size = New System.Drawing.Size(147, 22)
		Me._txtSourceNames_2.TabIndex = 10
		'
		'_txtSourceNames_1
		'
		Me._txtSourceNames_1.AcceptsReturn = True
		Me._txtSourceNames_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtSourceNames_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSourceNames_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSourceNames_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSourceNames.SetIndex(Me._txtSourceNames_1, CType(1, Short))
		Me._txtSourceNames_1.Location = New System.Drawing.Point(24, 104)
		Me._txtSourceNames_1.MaxLength = 0
		Me._txtSourceNames_1.Name = "_txtSourceNames_1"
		Me._txtSourceNames_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSourceNames_1.Size = New System.Drawing.Size(147, 22)
		Me._txtSourceNames_1.TabIndex = 8
		'
		'_txtSourceNames_0
		'
		Me._txtSourceNames_0.AcceptsReturn = True
		Me._txtSourceNames_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtSourceNames_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtSourceNames_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtSourceNames_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSourceNames.SetIndex(Me._txtSourceNames_0, CType(0, Short))
		Me._txtSourceNames_0.Location = New System.Drawing.Point(24, 72)
		Me._txtSourceNames_0.MaxLength = 0
		Me._txtSourceNames_0.Name = "_txtSourceNames_0"
		Me._txtSourceNames_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtSourceNames_0.Size = New System.Drawing.Size(147, 22)
		Me._txtSourceNames_0.TabIndex = 5
		Me._txtSourceNames_0.Text = "No Video"
		'
		'cmbCancel
		'
		Me.cmbCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmbCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbCancel.Location = New System.Drawing.Point(168, 352)
		Me.cmbCancel.Name = "cmbCancel"
		Me.cmbCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbCancel.Size = New System.Drawing.Size(120, 27)
		Me.cmbCancel.TabIndex = 2
		Me.cmbCancel.Text = "cmbCancel"
		Me.cmbCancel.UseVisualStyleBackColor = False
		'
		'cmbOK
		'
		Me.cmbOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmbOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbOK.Location = New System.Drawing.Point(24, 352)
		Me.cmbOK.Name = "cmbOK"
		Me.cmbOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbOK.Size = New System.Drawing.Size(120, 27)
		Me.cmbOK.TabIndex = 1
		Me.cmbOK.Text = "cmbOK"
		Me.cmbOK.UseVisualStyleBackColor = False
		'
		'_lblInputName_4
		'
		Me._lblInputName_4.BackColor = System.Drawing.Color.Transparent
		Me._lblInputName_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInputName_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInputName_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInputName.SetIndex(Me._lblInputName_4, CType(4, Short))
		Me._lblInputName_4.Location = New System.Drawing.Point(184, 200)
		Me._lblInputName_4.Name = "_lblInputName_4"
		Me._lblInputName_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInputName_4.Size = New System.Drawing.Size(73, 24)
		Me._lblInputName_4.TabIndex = 15
		Me._lblInputName_4.Text = "4."
		Me._lblInputName_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblInputName_3
		'
		Me._lblInputName_3.BackColor = System.Drawing.Color.Transparent
		Me._lblInputName_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInputName_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInputName_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInputName.SetIndex(Me._lblInputName_3, CType(3, Short))
		Me._lblInputName_3.Location = New System.Drawing.Point(184, 168)
		Me._lblInputName_3.Name = "_lblInputName_3"
		Me._lblInputName_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInputName_3.Size = New System.Drawing.Size(73, 24)
		Me._lblInputName_3.TabIndex = 13
		Me._lblInputName_3.Text = "3."
		Me._lblInputName_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblInputName_2
		'
		Me._lblInputName_2.BackColor = System.Drawing.Color.Transparent
		Me._lblInputName_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInputName_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInputName_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInputName.SetIndex(Me._lblInputName_2, CType(2, Short))
		Me._lblInputName_2.Location = New System.Drawing.Point(184, 136)
		Me._lblInputName_2.Name = "_lblInputName_2"
		Me._lblInputName_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInputName_2.Size = New System.Drawing.Size(73, 24)
		Me._lblInputName_2.TabIndex = 11
		Me._lblInputName_2.Text = "2."
		Me._lblInputName_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblInputName_1
		'
		Me._lblInputName_1.BackColor = System.Drawing.Color.Transparent
		Me._lblInputName_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInputName_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInputName_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInputName.SetIndex(Me._lblInputName_1, CType(1, Short))
		Me._lblInputName_1.Location = New System.Drawing.Point(184, 104)
		Me._lblInputName_1.Name = "_lblInputName_1"
		Me._lblInputName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInputName_1.Size = New System.Drawing.Size(73, 24)
		Me._lblInputName_1.TabIndex = 9
		Me._lblInputName_1.Text = "1."
		Me._lblInputName_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblInputName_0
		'
		Me._lblInputName_0.BackColor = System.Drawing.Color.Transparent
		Me._lblInputName_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblInputName_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblInputName_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInputName.SetIndex(Me._lblInputName_0, CType(0, Short))
		Me._lblInputName_0.Location = New System.Drawing.Point(184, 72)
		Me._lblInputName_0.Name = "_lblInputName_0"
		Me._lblInputName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblInputName_0.Size = New System.Drawing.Size(73, 24)
		Me._lblInputName_0.TabIndex = 7
		Me._lblInputName_0.Text = "[No Video]"
		Me._lblInputName_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblInput
		'
		Me.lblInput.BackColor = System.Drawing.Color.Transparent
		Me.lblInput.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInput.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInput.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInput.Location = New System.Drawing.Point(184, 32)
		Me.lblInput.Name = "lblInput"
		Me.lblInput.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInput.Size = New System.Drawing.Size(73, 17)
		Me.lblInput.TabIndex = 6
		Me.lblInput.Text = "VD1 - Input:"
		'
		'lblPortNr
		'
		Me.lblPortNr.BackColor = System.Drawing.Color.Transparent
		Me.lblPortNr.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPortNr.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPortNr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPortNr.Location = New System.Drawing.Point(24, 248)
		Me.lblPortNr.Name = "lblPortNr"
		Me.lblPortNr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPortNr.Size = New System.Drawing.Size(145, 17)
		Me.lblPortNr.TabIndex = 4
		Me.lblPortNr.Text = "Port number:"
		'
		'lblName
		'
		Me.lblName.BackColor = System.Drawing.Color.Transparent
		Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblName.Location = New System.Drawing.Point(24, 32)
		Me.lblName.Name = "lblName"
		Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblName.Size = New System.Drawing.Size(124, 17)
		Me.lblName.TabIndex = 3
		Me.lblName.Text = "Title:"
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
		Me.lblTitle.Size = New System.Drawing.Size(316, 23)
		Me.lblTitle.TabIndex = 0
		Me.lblTitle.Text = "Video Sources"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmVideoSources
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(179, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(316, 397)
		Me.ControlBox = False
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me._optCom_0)
		Me.Controls.Add(Me._txtSourceNames_4)
		Me.Controls.Add(Me._txtSourceNames_3)
		Me.Controls.Add(Me._txtSourceNames_2)
		Me.Controls.Add(Me._txtSourceNames_1)
		Me.Controls.Add(Me._txtSourceNames_0)
		Me.Controls.Add(Me.cmbCancel)
		Me.Controls.Add(Me.cmbOK)
		Me.Controls.Add(Me._lblInputName_4)
		Me.Controls.Add(Me._lblInputName_3)
		Me.Controls.Add(Me._lblInputName_2)
		Me.Controls.Add(Me._lblInputName_1)
		Me.Controls.Add(Me._lblInputName_0)
		Me.Controls.Add(Me.lblInput)
		Me.Controls.Add(Me.lblPortNr)
		Me.Controls.Add(Me.lblName)
		Me.Controls.Add(Me.lblTitle)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(1, 1)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmVideoSources"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		CType(Me.lblInputName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optCom, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtSourceNames, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
