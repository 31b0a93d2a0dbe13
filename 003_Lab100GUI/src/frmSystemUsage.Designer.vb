Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSystemUsage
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
	Public WithEvents ucPicBtnOK As Lab100PicButton
	Public WithEvents txtFocus As System.Windows.Forms.TextBox
	Public WithEvents _lblHour_1 As System.Windows.Forms.Label
	Public WithEvents _lblHour_0 As System.Windows.Forms.Label
	Public WithEvents lblEliceConnected As System.Windows.Forms.Label
	Public WithEvents lblMSUPowerOnValue As System.Windows.Forms.Label
	Public WithEvents lblEliceConnectedValue As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblMSUPowerOn As System.Windows.Forms.Label
	Public WithEvents lblHour As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSystemUsage))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.ucPicBtnOK = New Lab100PicButton
		Me.txtFocus = New System.Windows.Forms.TextBox
		Me._lblHour_1 = New System.Windows.Forms.Label
		Me._lblHour_0 = New System.Windows.Forms.Label
		Me.lblEliceConnected = New System.Windows.Forms.Label
		Me.lblMSUPowerOnValue = New System.Windows.Forms.Label
		Me.lblEliceConnectedValue = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblMSUPowerOn = New System.Windows.Forms.Label
		Me.lblHour = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblHour, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ControlBox = False
		Me.BackColor = System.Drawing.Color.FromARGB(CType(255, Byte), CType(224, Byte), CType(192, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.ClientSize = New System.Drawing.Size(271, 252)
		Me.Location = New System.Drawing.Point(1, 1)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmSystemUsage"
		ucPicBtnOK.OcxState = CType(resources.GetObject("ucPicBtnOK.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ucPicBtnOK.Size = New System.Drawing.Size(100, 20)
		Me.ucPicBtnOK.Location = New System.Drawing.Point(11, 203)
		Me.ucPicBtnOK.TabIndex = 8
		Me.ucPicBtnOK.Name = "ucPicBtnOK"
		Me.txtFocus.AutoSize = False
		Me.txtFocus.Size = New System.Drawing.Size(49, 19)
		Me.txtFocus.Location = New System.Drawing.Point(756, 790)
		Me.txtFocus.TabIndex = 2
		Me.txtFocus.Text = "txtFocus"
		Me.txtFocus.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFocus.AcceptsReturn = True
		Me.txtFocus.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtFocus.BackColor = System.Drawing.SystemColors.Window
		Me.txtFocus.CausesValidation = True
		Me.txtFocus.Enabled = True
		Me.txtFocus.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFocus.HideSelection = True
		Me.txtFocus.ReadOnly = False
		Me.txtFocus.MaxLength = 0
		Me.txtFocus.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFocus.MultiLine = False
		Me.txtFocus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFocus.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtFocus.TabStop = True
		Me.txtFocus.Visible = True
		Me.txtFocus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtFocus.Name = "txtFocus"
		Me._lblHour_1.Text = "lblHour"
		Me._lblHour_1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblHour_1.Size = New System.Drawing.Size(40, 15)
		Me._lblHour_1.Location = New System.Drawing.Point(210, 63)
		Me._lblHour_1.TabIndex = 7
		Me._lblHour_1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._lblHour_1.BackColor = System.Drawing.Color.Transparent
		Me._lblHour_1.Enabled = True
		Me._lblHour_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblHour_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblHour_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblHour_1.UseMnemonic = True
		Me._lblHour_1.Visible = True
		Me._lblHour_1.AutoSize = True
		Me._lblHour_1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._lblHour_1.Name = "_lblHour_1"
		Me._lblHour_0.Text = "lblHour"
		Me._lblHour_0.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblHour_0.Size = New System.Drawing.Size(40, 15)
		Me._lblHour_0.Location = New System.Drawing.Point(212, 35)
		Me._lblHour_0.TabIndex = 6
		Me._lblHour_0.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me._lblHour_0.BackColor = System.Drawing.Color.Transparent
		Me._lblHour_0.Enabled = True
		Me._lblHour_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblHour_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblHour_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblHour_0.UseMnemonic = True
		Me._lblHour_0.Visible = True
		Me._lblHour_0.AutoSize = True
		Me._lblHour_0.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me._lblHour_0.Name = "_lblHour_0"
		Me.lblEliceConnected.Text = "lblEliceConnected"
		Me.lblEliceConnected.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEliceConnected.Size = New System.Drawing.Size(126, 18)
		Me.lblEliceConnected.Location = New System.Drawing.Point(11, 57)
		Me.lblEliceConnected.TabIndex = 5
		Me.lblEliceConnected.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblEliceConnected.BackColor = System.Drawing.Color.Transparent
		Me.lblEliceConnected.Enabled = True
		Me.lblEliceConnected.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEliceConnected.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEliceConnected.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEliceConnected.UseMnemonic = True
		Me.lblEliceConnected.Visible = True
		Me.lblEliceConnected.AutoSize = False
		Me.lblEliceConnected.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblEliceConnected.Name = "lblEliceConnected"
		Me.lblMSUPowerOnValue.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblMSUPowerOnValue.Text = "lblMSUPowerOnValue"
		Me.lblMSUPowerOnValue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblMSUPowerOnValue.Size = New System.Drawing.Size(42, 17)
		Me.lblMSUPowerOnValue.Location = New System.Drawing.Point(150, 36)
		Me.lblMSUPowerOnValue.TabIndex = 4
		Me.lblMSUPowerOnValue.BackColor = System.Drawing.Color.Transparent
		Me.lblMSUPowerOnValue.Enabled = True
		Me.lblMSUPowerOnValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMSUPowerOnValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMSUPowerOnValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMSUPowerOnValue.UseMnemonic = True
		Me.lblMSUPowerOnValue.Visible = True
		Me.lblMSUPowerOnValue.AutoSize = False
		Me.lblMSUPowerOnValue.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblMSUPowerOnValue.Name = "lblMSUPowerOnValue"
		Me.lblEliceConnectedValue.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblEliceConnectedValue.Text = "lblEliceConnectedValue"
		Me.lblEliceConnectedValue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.lblEliceConnectedValue.Size = New System.Drawing.Size(42, 17)
		Me.lblEliceConnectedValue.Location = New System.Drawing.Point(149, 63)
		Me.lblEliceConnectedValue.TabIndex = 3
		Me.lblEliceConnectedValue.BackColor = System.Drawing.Color.Transparent
		Me.lblEliceConnectedValue.Enabled = True
		Me.lblEliceConnectedValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEliceConnectedValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEliceConnectedValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEliceConnectedValue.UseMnemonic = True
		Me.lblEliceConnectedValue.Visible = True
		Me.lblEliceConnectedValue.AutoSize = False
		Me.lblEliceConnectedValue.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblEliceConnectedValue.Name = "lblEliceConnectedValue"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
		Me.lblTitle.Text = "lblTitle"
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblTitle.Size = New System.Drawing.Size(45, 18)
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.lblTitle.TabIndex = 1
		Me.lblTitle.Enabled = True
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.UseMnemonic = True
		Me.lblTitle.Visible = True
		Me.lblTitle.AutoSize = False
		Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblTitle.Name = "lblTitle"
		Me.lblMSUPowerOn.Text = "lblMSUPowerOn"
		Me.lblMSUPowerOn.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMSUPowerOn.ForeColor = System.Drawing.Color.Black
		Me.lblMSUPowerOn.Size = New System.Drawing.Size(135, 20)
		Me.lblMSUPowerOn.Location = New System.Drawing.Point(13, 36)
		Me.lblMSUPowerOn.TabIndex = 0
		Me.lblMSUPowerOn.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblMSUPowerOn.BackColor = System.Drawing.Color.Transparent
		Me.lblMSUPowerOn.Enabled = True
		Me.lblMSUPowerOn.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMSUPowerOn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMSUPowerOn.UseMnemonic = True
		Me.lblMSUPowerOn.Visible = True
		Me.lblMSUPowerOn.AutoSize = False
		Me.lblMSUPowerOn.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblMSUPowerOn.Name = "lblMSUPowerOn"
		Me.Controls.Add(ucPicBtnOK)
		Me.Controls.Add(txtFocus)
		Me.Controls.Add(_lblHour_1)
		Me.Controls.Add(_lblHour_0)
		Me.Controls.Add(lblEliceConnected)
		Me.Controls.Add(lblMSUPowerOnValue)
		Me.Controls.Add(lblEliceConnectedValue)
		Me.Controls.Add(lblTitle)
		Me.Controls.Add(lblMSUPowerOn)
		Me.lblHour.SetIndex(_lblHour_1, CType(1, Short))
		Me.lblHour.SetIndex(_lblHour_0, CType(0, Short))
		CType(Me.lblHour, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
