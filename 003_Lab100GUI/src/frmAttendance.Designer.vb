<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttendance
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
	Public WithEvents optLoginOn As System.Windows.Forms.RadioButton
	Public WithEvents optLoginOff As System.Windows.Forms.RadioButton
	Public WithEvents picStudentLogin As System.Windows.Forms.Panel
	Public WithEvents ucPicBtnCloseAttendance As Lab100_GUI.Lab100PicButton
	Public WithEvents ucPicBtnName As Lab100_GUI.Lab100PicButton
	Public WithEvents ucPicBtnReport As Lab100_GUI.Lab100PicButton
	Public WithEvents ucPicBtnAttendance As Lab100_GUI.Lab100PicButton
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents lblStudentLogin As System.Windows.Forms.Label
	Public WithEvents imgMoveWindow As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAttendance))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picStudentLogin = New System.Windows.Forms.Panel()
        Me.optLoginOn = New System.Windows.Forms.RadioButton()
        Me.optLoginOff = New System.Windows.Forms.RadioButton()
        Me.ucPicBtnCloseAttendance = New Lab100_GUI.Lab100PicButton()
        Me.ucPicBtnName = New Lab100_GUI.Lab100PicButton()
        Me.ucPicBtnReport = New Lab100_GUI.Lab100PicButton()
        Me.ucPicBtnAttendance = New Lab100_GUI.Lab100PicButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblStudentLogin = New System.Windows.Forms.Label()
        Me.imgMoveWindow = New System.Windows.Forms.PictureBox()
        Me.picStudentLogin.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        CType(Me.ucPicBtnCloseAttendance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPicBtnName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPicBtnReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucPicBtnAttendance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ControlBox = False
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ClientSize = New System.Drawing.Size(139, 177)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmAttendance"
        Me.picStudentLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.picStudentLogin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picStudentLogin.Size = New System.Drawing.Size(129, 33)
        Me.picStudentLogin.Location = New System.Drawing.Point(8, 104)
        Me.picStudentLogin.TabIndex = 4
        Me.picStudentLogin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picStudentLogin.Dock = System.Windows.Forms.DockStyle.None
        Me.picStudentLogin.CausesValidation = True
        Me.picStudentLogin.Enabled = True
        Me.picStudentLogin.Cursor = System.Windows.Forms.Cursors.Default
        Me.picStudentLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picStudentLogin.TabStop = True
        Me.picStudentLogin.Visible = True
        Me.picStudentLogin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.picStudentLogin.Name = "picStudentLogin"
        Me.optLoginOn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.optLoginOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.optLoginOn.Text = "optLoginOn"
        Me.optLoginOn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLoginOn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optLoginOn.Size = New System.Drawing.Size(129, 17)
        Me.optLoginOn.Location = New System.Drawing.Point(0, 0)
        Me.optLoginOn.TabIndex = 6
        Me.optLoginOn.Checked = True
        Me.optLoginOn.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.optLoginOn.CausesValidation = True
        Me.optLoginOn.Enabled = True
        Me.optLoginOn.Cursor = System.Windows.Forms.Cursors.Default
        Me.optLoginOn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optLoginOn.Appearance = System.Windows.Forms.Appearance.Normal
        Me.optLoginOn.TabStop = True
        Me.optLoginOn.Visible = True
        Me.optLoginOn.Name = "optLoginOn"
        Me.optLoginOff.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.optLoginOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.optLoginOff.Text = "optLoginOff"
        Me.optLoginOff.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLoginOff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optLoginOff.Size = New System.Drawing.Size(129, 17)
        Me.optLoginOff.Location = New System.Drawing.Point(0, 16)
        Me.optLoginOff.TabIndex = 5
        Me.optLoginOff.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.optLoginOff.CausesValidation = True
        Me.optLoginOff.Enabled = True
        Me.optLoginOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.optLoginOff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optLoginOff.Appearance = System.Windows.Forms.Appearance.Normal
        Me.optLoginOff.TabStop = True
        Me.optLoginOff.Checked = False
        Me.optLoginOff.Visible = True
        Me.optLoginOff.Name = "optLoginOff"
        Me.ucPicBtnCloseAttendance.Size = New System.Drawing.Size(65, 17)
        Me.ucPicBtnCloseAttendance.Location = New System.Drawing.Point(72, 152)
        Me.ucPicBtnCloseAttendance.TabIndex = 3
        Me.ucPicBtnCloseAttendance.Name = "ucPicBtnCloseAttendance"
        Me.ucPicBtnName.Size = New System.Drawing.Size(129, 17)
        Me.ucPicBtnName.Location = New System.Drawing.Point(8, 56)
        Me.ucPicBtnName.TabIndex = 2
        Me.ucPicBtnName.Name = "ucPicBtnName"
        Me.ucPicBtnReport.Size = New System.Drawing.Size(129, 17)
        Me.ucPicBtnReport.Location = New System.Drawing.Point(8, 32)
        Me.ucPicBtnReport.TabIndex = 1
        Me.ucPicBtnReport.Name = "ucPicBtnReport"
        Me.ucPicBtnAttendance.Size = New System.Drawing.Size(129, 17)
        Me.ucPicBtnAttendance.Location = New System.Drawing.Point(8, 8)
        Me.ucPicBtnAttendance.TabIndex = 0
        Me.ucPicBtnAttendance.Name = "ucPicBtnAttendance"
        Me.Timer1.Enabled = False
        Me.Timer1.Interval = 300
        Me.lblStudentLogin.Text = "lblStudentLogin"
        Me.lblStudentLogin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudentLogin.ForeColor = System.Drawing.Color.White
        Me.lblStudentLogin.Size = New System.Drawing.Size(125, 14)
        Me.lblStudentLogin.Location = New System.Drawing.Point(8, 80)
        Me.lblStudentLogin.TabIndex = 7
        Me.lblStudentLogin.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblStudentLogin.BackColor = System.Drawing.Color.Transparent
        Me.lblStudentLogin.Enabled = True
        Me.lblStudentLogin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStudentLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStudentLogin.UseMnemonic = True
        Me.lblStudentLogin.Visible = True
        Me.lblStudentLogin.AutoSize = True
        Me.lblStudentLogin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblStudentLogin.Name = "lblStudentLogin"
        Me.imgMoveWindow.Size = New System.Drawing.Size(32, 32)
        Me.imgMoveWindow.Location = New System.Drawing.Point(8, 144)
        Me.imgMoveWindow.Image = CType(resources.GetObject("imgMoveWindow.Image"), System.Drawing.Image)
        Me.imgMoveWindow.Enabled = True
        Me.imgMoveWindow.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgMoveWindow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.imgMoveWindow.Visible = True
        Me.imgMoveWindow.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.imgMoveWindow.Name = "imgMoveWindow"
        Me.Controls.Add(picStudentLogin)
        Me.Controls.Add(ucPicBtnCloseAttendance)
        Me.Controls.Add(ucPicBtnName)
        Me.Controls.Add(ucPicBtnReport)
        Me.Controls.Add(ucPicBtnAttendance)
        Me.Controls.Add(lblStudentLogin)
        Me.Controls.Add(imgMoveWindow)
        Me.picStudentLogin.Controls.Add(optLoginOn)
        Me.picStudentLogin.Controls.Add(optLoginOff)
        CType(Me.ucPicBtnAttendance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPicBtnReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPicBtnName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucPicBtnCloseAttendance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picStudentLogin.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
