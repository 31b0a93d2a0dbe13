<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDemo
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
	Public WithEvents _cmbBookmark_10 As System.Windows.Forms.Button
	Public WithEvents _cmbBookmark_9 As System.Windows.Forms.Button
	Public WithEvents _cmbBookmark_8 As System.Windows.Forms.Button
	Public WithEvents _cmbBookmark_7 As System.Windows.Forms.Button
	Public WithEvents _cmbBookmark_6 As System.Windows.Forms.Button
	Public WithEvents _cmbBookmark_5 As System.Windows.Forms.Button
	Public WithEvents _cmbBookmark_4 As System.Windows.Forms.Button
	Public WithEvents _cmbBookmark_3 As System.Windows.Forms.Button
	Public WithEvents _cmbBookmark_2 As System.Windows.Forms.Button
	Public WithEvents _cmbBookmark_1 As System.Windows.Forms.Button
	Public WithEvents _cmbBookmark_0 As System.Windows.Forms.Button
	Public WithEvents cmbBookmark As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDemo))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._cmbBookmark_10 = New System.Windows.Forms.Button
		Me._cmbBookmark_9 = New System.Windows.Forms.Button
		Me._cmbBookmark_8 = New System.Windows.Forms.Button
		Me._cmbBookmark_7 = New System.Windows.Forms.Button
		Me._cmbBookmark_6 = New System.Windows.Forms.Button
		Me._cmbBookmark_5 = New System.Windows.Forms.Button
		Me._cmbBookmark_4 = New System.Windows.Forms.Button
		Me._cmbBookmark_3 = New System.Windows.Forms.Button
		Me._cmbBookmark_2 = New System.Windows.Forms.Button
		Me._cmbBookmark_1 = New System.Windows.Forms.Button
		Me._cmbBookmark_0 = New System.Windows.Forms.Button
		Me.cmbBookmark = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.cmbBookmark, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Text = "Demo "
		Me.ClientSize = New System.Drawing.Size(222, 398)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.MaximizeBox = True
		Me.MinimizeBox = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmDemo"
		Me._cmbBookmark_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmbBookmark_10.Text = "Port event"
		Me._cmbBookmark_10.Size = New System.Drawing.Size(185, 25)
		Me._cmbBookmark_10.Location = New System.Drawing.Point(17, 352)
		Me._cmbBookmark_10.TabIndex = 10
		Me._cmbBookmark_10.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmbBookmark_10.BackColor = System.Drawing.SystemColors.Control
		Me._cmbBookmark_10.CausesValidation = True
		Me._cmbBookmark_10.Enabled = True
		Me._cmbBookmark_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmbBookmark_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmbBookmark_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmbBookmark_10.TabStop = True
		Me._cmbBookmark_10.Name = "_cmbBookmark_10"
		Me._cmbBookmark_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmbBookmark_9.Text = "MSU error"
		Me._cmbBookmark_9.Size = New System.Drawing.Size(185, 25)
		Me._cmbBookmark_9.Location = New System.Drawing.Point(16, 320)
		Me._cmbBookmark_9.TabIndex = 9
		Me._cmbBookmark_9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmbBookmark_9.BackColor = System.Drawing.SystemColors.Control
		Me._cmbBookmark_9.CausesValidation = True
		Me._cmbBookmark_9.Enabled = True
		Me._cmbBookmark_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmbBookmark_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmbBookmark_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmbBookmark_9.TabStop = True
		Me._cmbBookmark_9.Name = "_cmbBookmark_9"
		Me._cmbBookmark_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmbBookmark_8.Text = "Callback UAP LCD"
		Me._cmbBookmark_8.Size = New System.Drawing.Size(185, 25)
		Me._cmbBookmark_8.Location = New System.Drawing.Point(16, 288)
		Me._cmbBookmark_8.TabIndex = 8
		Me._cmbBookmark_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmbBookmark_8.BackColor = System.Drawing.SystemColors.Control
		Me._cmbBookmark_8.CausesValidation = True
		Me._cmbBookmark_8.Enabled = True
		Me._cmbBookmark_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmbBookmark_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmbBookmark_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmbBookmark_8.TabStop = True
		Me._cmbBookmark_8.Name = "_cmbBookmark_8"
		Me._cmbBookmark_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmbBookmark_7.Text = "MSU file stop"
		Me._cmbBookmark_7.Size = New System.Drawing.Size(185, 25)
		Me._cmbBookmark_7.Location = New System.Drawing.Point(16, 256)
		Me._cmbBookmark_7.TabIndex = 7
		Me._cmbBookmark_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmbBookmark_7.BackColor = System.Drawing.SystemColors.Control
		Me._cmbBookmark_7.CausesValidation = True
		Me._cmbBookmark_7.Enabled = True
		Me._cmbBookmark_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmbBookmark_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmbBookmark_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmbBookmark_7.TabStop = True
		Me._cmbBookmark_7.Name = "_cmbBookmark_7"
		Me._cmbBookmark_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmbBookmark_6.Text = "Student file tape count"
		Me._cmbBookmark_6.Size = New System.Drawing.Size(185, 25)
		Me._cmbBookmark_6.Location = New System.Drawing.Point(16, 224)
		Me._cmbBookmark_6.TabIndex = 6
		Me._cmbBookmark_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmbBookmark_6.BackColor = System.Drawing.SystemColors.Control
		Me._cmbBookmark_6.CausesValidation = True
		Me._cmbBookmark_6.Enabled = True
		Me._cmbBookmark_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmbBookmark_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmbBookmark_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmbBookmark_6.TabStop = True
		Me._cmbBookmark_6.Name = "_cmbBookmark_6"
		Me._cmbBookmark_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmbBookmark_5.Text = "MSU file tape count"
		Me._cmbBookmark_5.Size = New System.Drawing.Size(185, 25)
		Me._cmbBookmark_5.Location = New System.Drawing.Point(16, 192)
		Me._cmbBookmark_5.TabIndex = 5
		Me._cmbBookmark_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmbBookmark_5.BackColor = System.Drawing.SystemColors.Control
		Me._cmbBookmark_5.CausesValidation = True
		Me._cmbBookmark_5.Enabled = True
		Me._cmbBookmark_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmbBookmark_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmbBookmark_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmbBookmark_5.TabStop = True
		Me._cmbBookmark_5.Name = "_cmbBookmark_5"
		Me._cmbBookmark_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmbBookmark_4.Text = "Callback UAP 7 Segments"
		Me._cmbBookmark_4.Size = New System.Drawing.Size(185, 25)
		Me._cmbBookmark_4.Location = New System.Drawing.Point(16, 160)
		Me._cmbBookmark_4.TabIndex = 4
		Me._cmbBookmark_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmbBookmark_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmbBookmark_4.CausesValidation = True
		Me._cmbBookmark_4.Enabled = True
		Me._cmbBookmark_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmbBookmark_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmbBookmark_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmbBookmark_4.TabStop = True
		Me._cmbBookmark_4.Name = "_cmbBookmark_4"
		Me._cmbBookmark_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmbBookmark_3.Text = "Callback UAP LED"
		Me._cmbBookmark_3.Size = New System.Drawing.Size(185, 25)
		Me._cmbBookmark_3.Location = New System.Drawing.Point(16, 128)
		Me._cmbBookmark_3.TabIndex = 3
		Me._cmbBookmark_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmbBookmark_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmbBookmark_3.CausesValidation = True
		Me._cmbBookmark_3.Enabled = True
		Me._cmbBookmark_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmbBookmark_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmbBookmark_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmbBookmark_3.TabStop = True
		Me._cmbBookmark_3.Name = "_cmbBookmark_3"
		Me._cmbBookmark_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmbBookmark_2.Text = "Set UAP bookmark"
		Me._cmbBookmark_2.Size = New System.Drawing.Size(185, 25)
		Me._cmbBookmark_2.Location = New System.Drawing.Point(16, 96)
		Me._cmbBookmark_2.TabIndex = 2
		Me._cmbBookmark_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmbBookmark_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmbBookmark_2.CausesValidation = True
		Me._cmbBookmark_2.Enabled = True
		Me._cmbBookmark_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmbBookmark_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmbBookmark_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmbBookmark_2.TabStop = True
		Me._cmbBookmark_2.Name = "_cmbBookmark_2"
		Me._cmbBookmark_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmbBookmark_1.Text = "UAP recorder button press"
		Me._cmbBookmark_1.Size = New System.Drawing.Size(185, 25)
		Me._cmbBookmark_1.Location = New System.Drawing.Point(16, 64)
		Me._cmbBookmark_1.TabIndex = 1
		Me._cmbBookmark_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmbBookmark_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmbBookmark_1.CausesValidation = True
		Me._cmbBookmark_1.Enabled = True
		Me._cmbBookmark_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmbBookmark_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmbBookmark_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmbBookmark_1.TabStop = True
		Me._cmbBookmark_1.Name = "_cmbBookmark_1"
		Me._cmbBookmark_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._cmbBookmark_0.Text = "Set Master file Bookmark "
		Me._cmbBookmark_0.Size = New System.Drawing.Size(185, 25)
		Me._cmbBookmark_0.Location = New System.Drawing.Point(16, 32)
		Me._cmbBookmark_0.TabIndex = 0
		Me._cmbBookmark_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmbBookmark_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmbBookmark_0.CausesValidation = True
		Me._cmbBookmark_0.Enabled = True
		Me._cmbBookmark_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmbBookmark_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmbBookmark_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmbBookmark_0.TabStop = True
		Me._cmbBookmark_0.Name = "_cmbBookmark_0"
		Me.Controls.Add(_cmbBookmark_10)
		Me.Controls.Add(_cmbBookmark_9)
		Me.Controls.Add(_cmbBookmark_8)
		Me.Controls.Add(_cmbBookmark_7)
		Me.Controls.Add(_cmbBookmark_6)
		Me.Controls.Add(_cmbBookmark_5)
		Me.Controls.Add(_cmbBookmark_4)
		Me.Controls.Add(_cmbBookmark_3)
		Me.Controls.Add(_cmbBookmark_2)
		Me.Controls.Add(_cmbBookmark_1)
		Me.Controls.Add(_cmbBookmark_0)
		Me.cmbBookmark.SetIndex(_cmbBookmark_10, CType(10, Short))
		Me.cmbBookmark.SetIndex(_cmbBookmark_9, CType(9, Short))
		Me.cmbBookmark.SetIndex(_cmbBookmark_8, CType(8, Short))
		Me.cmbBookmark.SetIndex(_cmbBookmark_7, CType(7, Short))
		Me.cmbBookmark.SetIndex(_cmbBookmark_6, CType(6, Short))
		Me.cmbBookmark.SetIndex(_cmbBookmark_5, CType(5, Short))
		Me.cmbBookmark.SetIndex(_cmbBookmark_4, CType(4, Short))
		Me.cmbBookmark.SetIndex(_cmbBookmark_3, CType(3, Short))
		Me.cmbBookmark.SetIndex(_cmbBookmark_2, CType(2, Short))
		Me.cmbBookmark.SetIndex(_cmbBookmark_1, CType(1, Short))
		Me.cmbBookmark.SetIndex(_cmbBookmark_0, CType(0, Short))
		CType(Me.cmbBookmark, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
