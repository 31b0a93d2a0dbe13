<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmShutDownMessage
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
	Public WithEvents ucPicBtnCancel As Lab100PicButton
	Public WithEvents ucPicBtnOK As Lab100PicButton
	Public WithEvents optSwitchUser As System.Windows.Forms.RadioButton
	Public WithEvents _optUAPPower_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optUAPPower_1 As System.Windows.Forms.RadioButton
	Public WithEvents lblWhenExiting As System.Windows.Forms.Label
	Public WithEvents picUAPPower As System.Windows.Forms.Panel
	Public WithEvents txtFocus As System.Windows.Forms.TextBox
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblMessageText As System.Windows.Forms.Label
	Public WithEvents optUAPPower As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ucPicBtnCancel = New Lab100_GUI.Lab100PicButton
        Me.ucPicBtnOK = New Lab100_GUI.Lab100PicButton
        Me.picUAPPower = New System.Windows.Forms.Panel
        Me.optSwitchUser = New System.Windows.Forms.RadioButton
        Me._optUAPPower_0 = New System.Windows.Forms.RadioButton
        Me._optUAPPower_1 = New System.Windows.Forms.RadioButton
        Me.lblWhenExiting = New System.Windows.Forms.Label
        Me.txtFocus = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblMessageText = New System.Windows.Forms.Label
        Me.optUAPPower = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picUAPPower.SuspendLayout()
        CType(Me.optUAPPower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ucPicBtnCancel
        '
        Me.ucPicBtnCancel.ButtonDisabledPicture = Nothing
        Me.ucPicBtnCancel.ButtonDownPicture = Nothing
        Me.ucPicBtnCancel.ButtonState = False
        Me.ucPicBtnCancel.ButtonUpPicture = Nothing
        Me.ucPicBtnCancel.ButtonUpStatus = 0
        Me.ucPicBtnCancel.Caption = "Caption"
        Me.ucPicBtnCancel.CharSet = 0
        Me.ucPicBtnCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucPicBtnCancel.Location = New System.Drawing.Point(123, 203)
        Me.ucPicBtnCancel.MouseIconPicture = Nothing
        Me.ucPicBtnCancel.Name = "ucPicBtnCancel"
        Me.ucPicBtnCancel.Size = New System.Drawing.Size(100, 20)
        Me.ucPicBtnCancel.TabIndex = 10
        '
        'ucPicBtnOK
        '
        Me.ucPicBtnOK.ButtonDisabledPicture = Nothing
        Me.ucPicBtnOK.ButtonDownPicture = Nothing
        Me.ucPicBtnOK.ButtonState = False
        Me.ucPicBtnOK.ButtonUpPicture = Nothing
        Me.ucPicBtnOK.ButtonUpStatus = 0
        Me.ucPicBtnOK.Caption = "Caption"
        Me.ucPicBtnOK.CharSet = 0
        Me.ucPicBtnOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucPicBtnOK.Location = New System.Drawing.Point(11, 203)
        Me.ucPicBtnOK.MouseIconPicture = Nothing
        Me.ucPicBtnOK.Name = "ucPicBtnOK"
        Me.ucPicBtnOK.Size = New System.Drawing.Size(100, 20)
        Me.ucPicBtnOK.TabIndex = 9
        '
        'picUAPPower
        '
        Me.picUAPPower.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picUAPPower.Controls.Add(Me.optSwitchUser)
        Me.picUAPPower.Controls.Add(Me._optUAPPower_0)
        Me.picUAPPower.Controls.Add(Me._optUAPPower_1)
        Me.picUAPPower.Controls.Add(Me.lblWhenExiting)
        Me.picUAPPower.Cursor = System.Windows.Forms.Cursors.Default
        Me.picUAPPower.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picUAPPower.ForeColor = System.Drawing.Color.Black
        Me.picUAPPower.Location = New System.Drawing.Point(16, 70)
        Me.picUAPPower.Name = "picUAPPower"
        Me.picUAPPower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picUAPPower.Size = New System.Drawing.Size(226, 111)
        Me.picUAPPower.TabIndex = 3
        Me.picUAPPower.TabStop = True
        '
        'optSwitchUser
        '
        Me.optSwitchUser.BackColor = System.Drawing.SystemColors.Control
        Me.optSwitchUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSwitchUser.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSwitchUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSwitchUser.Location = New System.Drawing.Point(10, 86)
        Me.optSwitchUser.Name = "optSwitchUser"
        Me.optSwitchUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSwitchUser.Size = New System.Drawing.Size(185, 13)
        Me.optSwitchUser.TabIndex = 12
        Me.optSwitchUser.TabStop = True
        Me.optSwitchUser.UseVisualStyleBackColor = False
        '
        '_optUAPPower_0
        '
        Me._optUAPPower_0.BackColor = System.Drawing.SystemColors.Control
        Me._optUAPPower_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optUAPPower_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optUAPPower_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUAPPower.SetIndex(Me._optUAPPower_0, CType(0, Short))
        Me._optUAPPower_0.Location = New System.Drawing.Point(10, 50)
        Me._optUAPPower_0.Name = "_optUAPPower_0"
        Me._optUAPPower_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optUAPPower_0.Size = New System.Drawing.Size(185, 13)
        Me._optUAPPower_0.TabIndex = 5
        Me._optUAPPower_0.TabStop = True
        Me._optUAPPower_0.UseVisualStyleBackColor = False
        '
        '_optUAPPower_1
        '
        Me._optUAPPower_1.BackColor = System.Drawing.SystemColors.Control
        Me._optUAPPower_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optUAPPower_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optUAPPower_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUAPPower.SetIndex(Me._optUAPPower_1, CType(1, Short))
        Me._optUAPPower_1.Location = New System.Drawing.Point(10, 67)
        Me._optUAPPower_1.Name = "_optUAPPower_1"
        Me._optUAPPower_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optUAPPower_1.Size = New System.Drawing.Size(185, 13)
        Me._optUAPPower_1.TabIndex = 4
        Me._optUAPPower_1.TabStop = True
        Me._optUAPPower_1.UseVisualStyleBackColor = False
        '
        'lblWhenExiting
        '
        Me.lblWhenExiting.BackColor = System.Drawing.Color.Transparent
        Me.lblWhenExiting.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWhenExiting.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWhenExiting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWhenExiting.Location = New System.Drawing.Point(13, 11)
        Me.lblWhenExiting.Name = "lblWhenExiting"
        Me.lblWhenExiting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWhenExiting.Size = New System.Drawing.Size(203, 27)
        Me.lblWhenExiting.TabIndex = 8
        Me.lblWhenExiting.Text = "lblWhenExiting"
        '
        'txtFocus
        '
        Me.txtFocus.AcceptsReturn = True
        Me.txtFocus.BackColor = System.Drawing.SystemColors.Window
        Me.txtFocus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFocus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFocus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFocus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFocus.Location = New System.Drawing.Point(756, 790)
        Me.txtFocus.MaxLength = 0
        Me.txtFocus.Name = "txtFocus"
        Me.txtFocus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFocus.Size = New System.Drawing.Size(49, 20)
        Me.txtFocus.TabIndex = 2
        Me.txtFocus.Text = "txtFocus"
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
        Me.lblTitle.Size = New System.Drawing.Size(45, 18)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "lblTitle"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMessageText
        '
        Me.lblMessageText.BackColor = System.Drawing.Color.Transparent
        Me.lblMessageText.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessageText.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessageText.ForeColor = System.Drawing.Color.White
        Me.lblMessageText.Location = New System.Drawing.Point(13, 36)
        Me.lblMessageText.Name = "lblMessageText"
        Me.lblMessageText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessageText.Size = New System.Drawing.Size(232, 31)
        Me.lblMessageText.TabIndex = 0
        Me.lblMessageText.Text = "lblMessageText"
        '
        'frmShutDownMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(271, 252)
        Me.ControlBox = False
        Me.Controls.Add(Me.ucPicBtnCancel)
        Me.Controls.Add(Me.ucPicBtnOK)
        Me.Controls.Add(Me.picUAPPower)
        Me.Controls.Add(Me.txtFocus)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblMessageText)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShutDownMessage"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picUAPPower.ResumeLayout(False)
        CType(Me.optUAPPower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
