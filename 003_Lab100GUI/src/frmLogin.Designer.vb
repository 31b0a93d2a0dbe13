<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLogin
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
    Public WithEvents lstUsers As System.Windows.Forms.ListBox
    Public WithEvents ucPicBtnCreateUser As Lab100PicButton
    Public WithEvents ucPicBtnOK As Lab100PicButton
    Public WithEvents ucPicBtnDeleteUser As Lab100PicButton
    Public WithEvents lblGreeting2 As System.Windows.Forms.Label
    Public WithEvents lblGreeting1 As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lblISBN As System.Windows.Forms.Label
    Public WithEvents picLogin As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLogin))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picLogin = New System.Windows.Forms.Panel()
        Me.lstUsers = New System.Windows.Forms.ListBox()
        Me.ucPicBtnCreateUser = New Lab100_GUI.Lab100PicButton()
        Me.ucPicBtnOK = New Lab100_GUI.Lab100PicButton()
        Me.ucPicBtnDeleteUser = New Lab100_GUI.Lab100PicButton()
        Me.lblGreeting2 = New System.Windows.Forms.Label()
        Me.lblGreeting1 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblISBN = New System.Windows.Forms.Label()
        Me.picLogin.SuspendLayout()
        Me.SuspendLayout()
        Me.ToolTip1.Active = True
        CType(Me.ucPicBtnCreateUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPicBtnDeleteUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ControlBox = False
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ClientSize = New System.Drawing.Size(511, 443)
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
        Me.Name = "frmLogin"
        Me.picLogin.BackColor = System.Drawing.SystemColors.Window
        Me.picLogin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picLogin.Size = New System.Drawing.Size(500, 434)
        Me.picLogin.Location = New System.Drawing.Point(0, 0)
        Me.picLogin.BackgroundImage = CType(resources.GetObject("picLogin.BackgroundImage"), System.Drawing.Image)
        Me.picLogin.TabIndex = 0
        Me.picLogin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picLogin.Dock = System.Windows.Forms.DockStyle.None
        Me.picLogin.CausesValidation = True
        Me.picLogin.Enabled = True
        Me.picLogin.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLogin.TabStop = True
        Me.picLogin.Visible = True
        Me.picLogin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.picLogin.Name = "picLogin"
        Me.lstUsers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstUsers.Size = New System.Drawing.Size(297, 122)
        Me.lstUsers.Location = New System.Drawing.Point(24, 180)
        Me.lstUsers.TabIndex = 7
        Me.lstUsers.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUsers.BackColor = System.Drawing.SystemColors.Window
        Me.lstUsers.CausesValidation = True
        Me.lstUsers.Enabled = True
        Me.lstUsers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstUsers.IntegralHeight = True
        Me.lstUsers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstUsers.SelectionMode = System.Windows.Forms.SelectionMode.One
        Me.lstUsers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstUsers.Sorted = False
        Me.lstUsers.TabStop = True
        Me.lstUsers.Visible = True
        Me.lstUsers.MultiColumn = False
        Me.lstUsers.Name = "lstUsers"
        Me.ucPicBtnCreateUser.Size = New System.Drawing.Size(134, 18)
        Me.ucPicBtnCreateUser.Location = New System.Drawing.Point(340, 180)
        Me.ucPicBtnCreateUser.TabIndex = 1
        Me.ucPicBtnCreateUser.Name = "ucPicBtnCreateUser"
        Me.ucPicBtnOK.Size = New System.Drawing.Size(67, 18)
        Me.ucPicBtnOK.Location = New System.Drawing.Point(408, 392)
        Me.ucPicBtnOK.TabIndex = 2
        Me.ucPicBtnOK.Name = "ucPicBtnOK"
        Me.ucPicBtnDeleteUser.Size = New System.Drawing.Size(134, 18)
        Me.ucPicBtnDeleteUser.Location = New System.Drawing.Point(340, 212)
        Me.ucPicBtnDeleteUser.TabIndex = 3
        Me.ucPicBtnDeleteUser.Name = "ucPicBtnDeleteUser"
        Me.lblGreeting2.Text = "greeting2"
        Me.lblGreeting2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGreeting2.ForeColor = System.Drawing.Color.Black
        Me.lblGreeting2.Size = New System.Drawing.Size(449, 21)
        Me.lblGreeting2.Location = New System.Drawing.Point(24, 144)
        Me.lblGreeting2.TabIndex = 8
        Me.lblGreeting2.UseMnemonic = False
        Me.lblGreeting2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblGreeting2.BackColor = System.Drawing.Color.Transparent
        Me.lblGreeting2.Enabled = True
        Me.lblGreeting2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGreeting2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGreeting2.Visible = True
        Me.lblGreeting2.AutoSize = False
        Me.lblGreeting2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblGreeting2.Name = "lblGreeting2"
        Me.lblGreeting1.Text = "greeting1"
        Me.lblGreeting1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGreeting1.ForeColor = System.Drawing.Color.Black
        Me.lblGreeting1.Size = New System.Drawing.Size(449, 21)
        Me.lblGreeting1.Location = New System.Drawing.Point(24, 120)
        Me.lblGreeting1.TabIndex = 6
        Me.lblGreeting1.UseMnemonic = False
        Me.lblGreeting1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblGreeting1.BackColor = System.Drawing.Color.Transparent
        Me.lblGreeting1.Enabled = True
        Me.lblGreeting1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGreeting1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGreeting1.Visible = True
        Me.lblGreeting1.AutoSize = False
        Me.lblGreeting1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblGreeting1.Name = "lblGreeting1"
        Me.lblVersion.Text = "lblVersion"
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.White
        Me.lblVersion.Size = New System.Drawing.Size(293, 17)
        Me.lblVersion.Location = New System.Drawing.Point(24, 90)
        Me.lblVersion.TabIndex = 5
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Enabled = True
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.UseMnemonic = True
        Me.lblVersion.Visible = True
        Me.lblVersion.AutoSize = False
        Me.lblVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblVersion.Name = "lblVersion"
        Me.lblISBN.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblISBN.Text = "lblISBN"
        Me.lblISBN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblISBN.ForeColor = System.Drawing.Color.White
        Me.lblISBN.Size = New System.Drawing.Size(233, 17)
        Me.lblISBN.Location = New System.Drawing.Point(242, 90)
        Me.lblISBN.TabIndex = 4
        Me.lblISBN.BackColor = System.Drawing.Color.Transparent
        Me.lblISBN.Enabled = True
        Me.lblISBN.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblISBN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblISBN.UseMnemonic = True
        Me.lblISBN.Visible = True
        Me.lblISBN.AutoSize = False
        Me.lblISBN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblISBN.Name = "lblISBN"
        Me.Controls.Add(picLogin)
        Me.picLogin.Controls.Add(lstUsers)
        Me.picLogin.Controls.Add(ucPicBtnCreateUser)
        Me.picLogin.Controls.Add(ucPicBtnOK)
        Me.picLogin.Controls.Add(ucPicBtnDeleteUser)
        Me.picLogin.Controls.Add(lblGreeting2)
        Me.picLogin.Controls.Add(lblGreeting1)
        Me.picLogin.Controls.Add(lblVersion)
        Me.picLogin.Controls.Add(lblISBN)
        CType(Me.ucPicBtnDeleteUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPicBtnCreateUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picLogin.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
