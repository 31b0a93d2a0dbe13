Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSimpleMessage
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
	Public WithEvents URLLink As URLLink
	Public WithEvents ucPicBtn3rd As Lab100PicButton
	Public WithEvents ucPicBtnCancel As Lab100PicButton
	Public WithEvents ucPicBtnOK As Lab100PicButton
	Public WithEvents txtFocus As System.Windows.Forms.TextBox
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblMessageText As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.URLLink = New URLLink
        Me.ucPicBtn3rd = New Lab100PicButton
        Me.ucPicBtnCancel = New Lab100PicButton
        Me.ucPicBtnOK = New Lab100PicButton
        Me.txtFocus = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblMessageText = New System.Windows.Forms.Label
        Me.SuspendLayout()
        Me.ToolTip1.Active = True
        CType(Me.ucPicBtn3rd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ControlBox = False
        Me.BackColor = System.Drawing.Color.FromArgb((CType(CType(128, Byte), Integer)), (CType(CType(128, Byte), Integer)), (CType(CType(128, Byte), Integer)))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ClientSize = New System.Drawing.Size(230, 102)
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
        Me.Name = "frmSimpleMessage"
        Me.URLLink.Size = New System.Drawing.Size(77, 17)
        Me.URLLink.Location = New System.Drawing.Point(132, 24)
        Me.URLLink.TabIndex = 6
        Me.URLLink.Name = "URLLink"
        Me.ucPicBtn3rd.Size = New System.Drawing.Size(81, 17)
        Me.ucPicBtn3rd.Location = New System.Drawing.Point(12, 76)
        Me.ucPicBtn3rd.TabIndex = 5
        Me.ucPicBtn3rd.Visible = False
        Me.ucPicBtn3rd.Name = "ucPicBtn3rd"
        Me.ucPicBtnCancel.Size = New System.Drawing.Size(73, 21)
        Me.ucPicBtnCancel.Location = New System.Drawing.Point(144, 48)
        Me.ucPicBtnCancel.TabIndex = 4
        Me.ucPicBtnCancel.Name = "ucPicBtnCancel"
        Me.ucPicBtnOK.Size = New System.Drawing.Size(81, 21)
        Me.ucPicBtnOK.Location = New System.Drawing.Point(12, 48)
        Me.ucPicBtnOK.TabIndex = 3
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
        Me.lblMessageText.Text = "lblMessageText"
        Me.lblMessageText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessageText.ForeColor = System.Drawing.Color.White
        Me.lblMessageText.Size = New System.Drawing.Size(88, 14)
        Me.lblMessageText.Location = New System.Drawing.Point(14, 27)
        Me.lblMessageText.TabIndex = 0
        Me.lblMessageText.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblMessageText.BackColor = System.Drawing.Color.Transparent
        Me.lblMessageText.Enabled = True
        Me.lblMessageText.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessageText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessageText.UseMnemonic = True
        Me.lblMessageText.Visible = True
        Me.lblMessageText.AutoSize = True
        Me.lblMessageText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblMessageText.Name = "lblMessageText"
        Me.Controls.Add(URLLink)
        Me.Controls.Add(ucPicBtn3rd)
        Me.Controls.Add(ucPicBtnCancel)
        Me.Controls.Add(ucPicBtnOK)
        Me.Controls.Add(txtFocus)
        Me.Controls.Add(lblTitle)
        Me.Controls.Add(lblMessageText)
        CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPicBtn3rd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
