<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplashScreen
	Inherits System.Windows.Forms.Form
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
    Public WithEvents TimerSplash As System.Windows.Forms.Timer
    Public WithEvents lblLicenseHolder As System.Windows.Forms.Label
	Public WithEvents lblTradeMark2 As System.Windows.Forms.Label
	Public WithEvents lblTradeMark1 As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents picSplash As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplashScreen))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picSplash = New System.Windows.Forms.Panel()
        Me.lblLicenseHolder = New System.Windows.Forms.Label()
        Me.lblTradeMark2 = New System.Windows.Forms.Label()
        Me.lblTradeMark1 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.TimerSplash = New System.Windows.Forms.Timer(Me.components)
        Me.picSplash.SuspendLayout()
        Me.SuspendLayout()
        '
        'picSplash
        '
        Me.picSplash.BackColor = System.Drawing.SystemColors.Window
        Me.picSplash.BackgroundImage = CType(resources.GetObject("picSplash.BackgroundImage"), System.Drawing.Image)
        Me.picSplash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSplash.Controls.Add(Me.lblLicenseHolder)
        Me.picSplash.Controls.Add(Me.lblTradeMark2)
        Me.picSplash.Controls.Add(Me.lblTradeMark1)
        Me.picSplash.Controls.Add(Me.lblVersion)
        Me.picSplash.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSplash.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSplash.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picSplash.Location = New System.Drawing.Point(0, 0)
        Me.picSplash.Name = "picSplash"
        Me.picSplash.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSplash.Size = New System.Drawing.Size(458, 346)
        Me.picSplash.TabIndex = 0
        Me.picSplash.TabStop = True
        '
        'lblLicenseHolder
        '
        Me.lblLicenseHolder.BackColor = System.Drawing.Color.Transparent
        Me.lblLicenseHolder.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicenseHolder.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseHolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.lblLicenseHolder.Location = New System.Drawing.Point(0, 192)
        Me.lblLicenseHolder.Name = "lblLicenseHolder"
        Me.lblLicenseHolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicenseHolder.Size = New System.Drawing.Size(457, 89)
        Me.lblLicenseHolder.TabIndex = 4
        Me.lblLicenseHolder.Text = "LICENSE HOLDER NAME"
        Me.lblLicenseHolder.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblLicenseHolder.UseMnemonic = False
        '
        'lblTradeMark2
        '
        Me.lblTradeMark2.BackColor = System.Drawing.Color.Transparent
        Me.lblTradeMark2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTradeMark2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTradeMark2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.lblTradeMark2.Location = New System.Drawing.Point(0, 312)
        Me.lblTradeMark2.Name = "lblTradeMark2"
        Me.lblTradeMark2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTradeMark2.Size = New System.Drawing.Size(457, 17)
        Me.lblTradeMark2.TabIndex = 3
        Me.lblTradeMark2.Text = "lblTradeMark2"
        Me.lblTradeMark2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTradeMark2.UseMnemonic = False
        '
        'lblTradeMark1
        '
        Me.lblTradeMark1.BackColor = System.Drawing.Color.Transparent
        Me.lblTradeMark1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTradeMark1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTradeMark1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(79, Byte), Integer), CType(CType(83, Byte), Integer))
        Me.lblTradeMark1.Location = New System.Drawing.Point(0, 296)
        Me.lblTradeMark1.Name = "lblTradeMark1"
        Me.lblTradeMark1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTradeMark1.Size = New System.Drawing.Size(457, 17)
        Me.lblTradeMark1.TabIndex = 2
        Me.lblTradeMark1.Text = "lblTradeMark1"
        Me.lblTradeMark1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTradeMark1.UseMnemonic = False
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.White
        Me.lblVersion.Location = New System.Drawing.Point(0, 90)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(457, 17)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVersion.UseMnemonic = False
        '
        'TimerSplash
        '
        Me.TimerSplash.Interval = 1
        '
        'frmSplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(468, 355)
        Me.ControlBox = False
        Me.Controls.Add(Me.picSplash)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplashScreen"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lab100 Tutor loading..."
        Me.picSplash.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
