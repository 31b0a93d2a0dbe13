<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVideoConnections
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
	Public WithEvents _txtStudentId_0 As System.Windows.Forms.TextBox
	Public WithEvents _ChVD_0 As System.Windows.Forms.CheckBox
	Public WithEvents cmbOK As System.Windows.Forms.Button
	Public WithEvents cmbCancel As System.Windows.Forms.Button
	Public WithEvents _lblVD_0 As System.Windows.Forms.Label
	Public WithEvents lblName As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents ChVD As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents lblVD As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents txtStudentId As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmVideoConnections))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._txtStudentId_0 = New System.Windows.Forms.TextBox
		Me._ChVD_0 = New System.Windows.Forms.CheckBox
		Me.cmbOK = New System.Windows.Forms.Button
		Me.cmbCancel = New System.Windows.Forms.Button
		Me._lblVD_0 = New System.Windows.Forms.Label
		Me.lblName = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.ChVD = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(components)
		Me.lblVD = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.txtStudentId = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.ChVD, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblVD, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtStudentId, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ControlBox = False
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(179, Byte), Integer))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(676, 318)
		Me.Location = New System.Drawing.Point(1, 1)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmVideoConnections"
		Me._txtStudentId_0.AutoSize = False
		Me._txtStudentId_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtStudentId_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(179, Byte), Integer))
		Me._txtStudentId_0.Enabled = False
		Me._txtStudentId_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtStudentId_0.Size = New System.Drawing.Size(41, 24)
		Me._txtStudentId_0.Location = New System.Drawing.Point(24, 144)
		Me._txtStudentId_0.TabIndex = 6
		Me._txtStudentId_0.AcceptsReturn = True
		Me._txtStudentId_0.CausesValidation = True
		Me._txtStudentId_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtStudentId_0.HideSelection = True
		Me._txtStudentId_0.ReadOnly = False
		Me._txtStudentId_0.MaxLength = 0
		Me._txtStudentId_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtStudentId_0.MultiLine = False
		Me._txtStudentId_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtStudentId_0.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me._txtStudentId_0.TabStop = True
		Me._txtStudentId_0.Visible = True
		Me._txtStudentId_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._txtStudentId_0.Name = "_txtStudentId_0"
		Me._ChVD_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(179, Byte), Integer))
		Me._ChVD_0.Size = New System.Drawing.Size(17, 17)
		Me._ChVD_0.Location = New System.Drawing.Point(40, 80)
		Me._ChVD_0.TabIndex = 4
		Me._ChVD_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._ChVD_0.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._ChVD_0.FlatStyle = System.Windows.Forms.FlatStyle.Standard
		Me._ChVD_0.Text = ""
		Me._ChVD_0.CausesValidation = True
		Me._ChVD_0.Enabled = True
		Me._ChVD_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._ChVD_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ChVD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._ChVD_0.Appearance = System.Windows.Forms.Appearance.Normal
		Me._ChVD_0.TabStop = True
		Me._ChVD_0.CheckState = System.Windows.Forms.CheckState.Unchecked
		Me._ChVD_0.Visible = True
		Me._ChVD_0.Name = "_ChVD_0"
		Me.cmbOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmbOK.Text = "cmbOK"
		Me.cmbOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbOK.Size = New System.Drawing.Size(120, 27)
		Me.cmbOK.Location = New System.Drawing.Point(392, 272)
		Me.cmbOK.TabIndex = 1
		Me.cmbOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmbOK.CausesValidation = True
		Me.cmbOK.Enabled = True
		Me.cmbOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbOK.TabStop = True
		Me.cmbOK.Name = "cmbOK"
		Me.cmbCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmbCancel.Text = "cmbCancel"
		Me.cmbCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbCancel.Size = New System.Drawing.Size(120, 27)
		Me.cmbCancel.Location = New System.Drawing.Point(536, 272)
		Me.cmbCancel.TabIndex = 0
		Me.cmbCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmbCancel.CausesValidation = True
		Me.cmbCancel.Enabled = True
		Me.cmbCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbCancel.TabStop = True
		Me.cmbCancel.Name = "cmbCancel"
		Me._lblVD_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblVD_0.Text = "VD2 #1"
		Me._lblVD_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblVD_0.Size = New System.Drawing.Size(57, 17)
		Me._lblVD_0.Location = New System.Drawing.Point(16, 112)
		Me._lblVD_0.TabIndex = 5
		Me._lblVD_0.BackColor = System.Drawing.Color.Transparent
		Me._lblVD_0.Enabled = True
		Me._lblVD_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblVD_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblVD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblVD_0.UseMnemonic = True
		Me._lblVD_0.Visible = True
		Me._lblVD_0.AutoSize = False
		Me._lblVD_0.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._lblVD_0.Name = "_lblVD_0"
		Me.lblName.Text = "Choose the number of VD2s by using the checkbox above the VD2 column."
		Me.lblName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblName.Size = New System.Drawing.Size(479, 17)
		Me.lblName.Location = New System.Drawing.Point(16, 48)
		Me.lblName.TabIndex = 3
		Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblName.BackColor = System.Drawing.Color.Transparent
		Me.lblName.Enabled = True
		Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblName.UseMnemonic = True
		Me.lblName.Visible = True
		Me.lblName.AutoSize = False
		Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblName.Name = "lblName"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
		Me.lblTitle.Text = "Video Connections for Students"
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTitle.Size = New System.Drawing.Size(676, 23)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.lblTitle.TabIndex = 2
		Me.lblTitle.Enabled = True
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.UseMnemonic = True
		Me.lblTitle.Visible = True
		Me.lblTitle.AutoSize = False
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Name = "lblTitle"
		Me.Controls.Add(_txtStudentId_0)
		Me.Controls.Add(_ChVD_0)
		Me.Controls.Add(cmbOK)
		Me.Controls.Add(cmbCancel)
		Me.Controls.Add(_lblVD_0)
		Me.Controls.Add(lblName)
		Me.Controls.Add(lblTitle)
		Me.ChVD.SetIndex(_ChVD_0, CType(0, Short))
		Me.lblVD.SetIndex(_lblVD_0, CType(0, Short))
		Me.txtStudentId.SetIndex(_txtStudentId_0, CType(0, Short))
		CType(Me.txtStudentId, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblVD, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ChVD, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
