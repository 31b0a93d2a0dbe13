<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmAbout
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.

        InitializeComponent()
        Form_Initialize_Renamed()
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
    Public WithEvents ucPicBtnWebSite As Lab100_GUI.Lab100PicButton
    Public WithEvents ucPicBtnUserCom As Lab100_GUI.Lab100PicButton
    Public WithEvents ucPicBtnOK As Lab100_GUI.Lab100PicButton
    Public WithEvents ucPicBtnLicense As Lab100_GUI.Lab100PicButton
    Public WithEvents txtVersions As System.Windows.Forms.TextBox
    Public WithEvents lblMSCopyright2 As System.Windows.Forms.Label
    Public WithEvents lblMSCopyright1 As System.Windows.Forms.Label
    Public WithEvents lblISBN As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lblTradeMark1 As System.Windows.Forms.Label
    Public WithEvents lblTradeMark2 As System.Windows.Forms.Label
    Public WithEvents lblLicenseHolder As System.Windows.Forms.Label
    Public WithEvents picSplash As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.picSplash = New System.Windows.Forms.Panel
		Me.ucPicBtnWebSite = New Lab100_GUI.Lab100PicButton
		Me.ucPicBtnUserCom = New Lab100_GUI.Lab100PicButton
		Me.ucPicBtnOK = New Lab100_GUI.Lab100PicButton
		Me.ucPicBtnLicense = New Lab100_GUI.Lab100PicButton
		Me.txtVersions = New System.Windows.Forms.TextBox
		Me.lblMSCopyright2 = New System.Windows.Forms.Label
		Me.lblMSCopyright1 = New System.Windows.Forms.Label
		Me.lblISBN = New System.Windows.Forms.Label
		Me.lblVersion = New System.Windows.Forms.Label
		Me.lblTradeMark1 = New System.Windows.Forms.Label
		Me.lblTradeMark2 = New System.Windows.Forms.Label
		Me.lblLicenseHolder = New System.Windows.Forms.Label
		Me.picSplash.SuspendLayout()
		CType(Me.ucPicBtnWebSite, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnUserCom, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucPicBtnLicense, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'picSplash
		'
		Me.picSplash.BackColor = System.Drawing.SystemColors.Window
		Me.picSplash.BackgroundImage = CType(resources.GetObject("picSplash.BackgroundImage"), System.Drawing.Image)
		Me.picSplash.Controls.Add(Me.ucPicBtnWebSite)
		Me.picSplash.Controls.Add(Me.ucPicBtnUserCom)
		Me.picSplash.Controls.Add(Me.ucPicBtnOK)
		Me.picSplash.Controls.Add(Me.ucPicBtnLicense)
		Me.picSplash.Controls.Add(Me.txtVersions)
		Me.picSplash.Controls.Add(Me.lblMSCopyright2)
		Me.picSplash.Controls.Add(Me.lblMSCopyright1)
		Me.picSplash.Controls.Add(Me.lblISBN)
		Me.picSplash.Controls.Add(Me.lblVersion)
		Me.picSplash.Controls.Add(Me.lblTradeMark1)
		Me.picSplash.Controls.Add(Me.lblTradeMark2)
		Me.picSplash.Controls.Add(Me.lblLicenseHolder)
		Me.picSplash.Cursor = System.Windows.Forms.Cursors.Default
		Me.picSplash.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picSplash.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picSplash.Location = New System.Drawing.Point(0, 0)
		Me.picSplash.Name = "picSplash"
		Me.picSplash.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picSplash.Size = New System.Drawing.Size(510, 446)
		Me.picSplash.TabIndex = 0
		Me.picSplash.TabStop = True
		'
		'ucPicBtnWebSite
		'
		Me.ucPicBtnWebSite.ButtonDisabledPicture = Nothing
		Me.ucPicBtnWebSite.ButtonDownPicture = Nothing
		Me.ucPicBtnWebSite.ButtonState = False
		Me.ucPicBtnWebSite.ButtonUpPicture = Nothing
		Me.ucPicBtnWebSite.ButtonUpStatus = Lab100_GUI.Lab100PicButton.eButtonUpStatus.buNone
		Me.ucPicBtnWebSite.Caption = "Caption"
		Me.ucPicBtnWebSite.CharSet = 0
		Me.ucPicBtnWebSite.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucPicBtnWebSite.ForeColorUp = 15592941
		Me.ucPicBtnWebSite.Location = New System.Drawing.Point(342, 192)
		Me.ucPicBtnWebSite.MouseIconPicture = Nothing
		Me.ucPicBtnWebSite.Name = "ucPicBtnWebSite"
		Me.ucPicBtnWebSite.Size = New System.Drawing.Size(134, 18)
		Me.ucPicBtnWebSite.TabIndex = 5
		'
		'ucPicBtnUserCom
		'
		Me.ucPicBtnUserCom.ButtonDisabledPicture = Nothing
		Me.ucPicBtnUserCom.ButtonDownPicture = Nothing
		Me.ucPicBtnUserCom.ButtonState = False
		Me.ucPicBtnUserCom.ButtonUpPicture = Nothing
		Me.ucPicBtnUserCom.ButtonUpStatus = Lab100_GUI.Lab100PicButton.eButtonUpStatus.buNone
		Me.ucPicBtnUserCom.Caption = "Caption"
		Me.ucPicBtnUserCom.CharSet = 0
		Me.ucPicBtnUserCom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucPicBtnUserCom.ForeColorUp = 15592941
		Me.ucPicBtnUserCom.Location = New System.Drawing.Point(342, 232)
		Me.ucPicBtnUserCom.MouseIconPicture = Nothing
		Me.ucPicBtnUserCom.Name = "ucPicBtnUserCom"
		Me.ucPicBtnUserCom.Size = New System.Drawing.Size(134, 18)
		Me.ucPicBtnUserCom.TabIndex = 4
		'
		'ucPicBtnOK
		'
		Me.ucPicBtnOK.ButtonDisabledPicture = Nothing
		Me.ucPicBtnOK.ButtonDownPicture = Nothing
		Me.ucPicBtnOK.ButtonState = False
		Me.ucPicBtnOK.ButtonUpPicture = Nothing
		Me.ucPicBtnOK.ButtonUpStatus = Lab100_GUI.Lab100PicButton.eButtonUpStatus.buNone
		Me.ucPicBtnOK.Caption = "Caption"
		Me.ucPicBtnOK.CharSet = 0
		Me.ucPicBtnOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucPicBtnOK.ForeColorUp = 15592941
		Me.ucPicBtnOK.Location = New System.Drawing.Point(408, 392)
		Me.ucPicBtnOK.MouseIconPicture = Nothing
		Me.ucPicBtnOK.Name = "ucPicBtnOK"
		Me.ucPicBtnOK.Size = New System.Drawing.Size(67, 18)
		Me.ucPicBtnOK.TabIndex = 3
		'
		'ucPicBtnLicense
		'
		Me.ucPicBtnLicense.ButtonDisabledPicture = Nothing
		Me.ucPicBtnLicense.ButtonDownPicture = Nothing
		Me.ucPicBtnLicense.ButtonState = False
		Me.ucPicBtnLicense.ButtonUpPicture = Nothing
		Me.ucPicBtnLicense.ButtonUpStatus = Lab100_GUI.Lab100PicButton.eButtonUpStatus.buNone
		Me.ucPicBtnLicense.Caption = "Caption"
		Me.ucPicBtnLicense.CharSet = 0
		Me.ucPicBtnLicense.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ucPicBtnLicense.ForeColorUp = 15592941
		Me.ucPicBtnLicense.Location = New System.Drawing.Point(342, 272)
		Me.ucPicBtnLicense.MouseIconPicture = Nothing
		Me.ucPicBtnLicense.Name = "ucPicBtnLicense"
		Me.ucPicBtnLicense.Size = New System.Drawing.Size(134, 18)
		Me.ucPicBtnLicense.TabIndex = 2
		'
		'txtVersions
		'
		Me.txtVersions.AcceptsReturn = True
		Me.txtVersions.BackColor = System.Drawing.Color.White
		Me.txtVersions.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtVersions.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtVersions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtVersions.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtVersions.Location = New System.Drawing.Point(24, 176)
		Me.txtVersions.MaxLength = 0
		Me.txtVersions.Multiline = True
		Me.txtVersions.Name = "txtVersions"
		Me.txtVersions.ReadOnly = True
		Me.txtVersions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtVersions.Size = New System.Drawing.Size(292, 157)
		Me.txtVersions.TabIndex = 1
		Me.txtVersions.Text = "txtVersions" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		'
		'lblMSCopyright2
		'
		Me.lblMSCopyright2.BackColor = System.Drawing.Color.Transparent
		Me.lblMSCopyright2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMSCopyright2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMSCopyright2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lblMSCopyright2.Location = New System.Drawing.Point(24, 352)
		Me.lblMSCopyright2.Name = "lblMSCopyright2"
		Me.lblMSCopyright2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMSCopyright2.Size = New System.Drawing.Size(377, 17)
		Me.lblMSCopyright2.TabIndex = 12
		Me.lblMSCopyright2.Text = "lblMSCopyright2"
		'
		'lblMSCopyright1
		'
		Me.lblMSCopyright1.BackColor = System.Drawing.Color.Transparent
		Me.lblMSCopyright1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMSCopyright1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMSCopyright1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lblMSCopyright1.Location = New System.Drawing.Point(24, 336)
		Me.lblMSCopyright1.Name = "lblMSCopyright1"
		Me.lblMSCopyright1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMSCopyright1.Size = New System.Drawing.Size(377, 17)
		Me.lblMSCopyright1.TabIndex = 11
		Me.lblMSCopyright1.Text = "lblMSCopyright1"
		'
		'lblISBN
		'
		Me.lblISBN.BackColor = System.Drawing.Color.Transparent
		Me.lblISBN.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblISBN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblISBN.ForeColor = System.Drawing.Color.White
		Me.lblISBN.Location = New System.Drawing.Point(242, 90)
		Me.lblISBN.Name = "lblISBN"
		Me.lblISBN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblISBN.Size = New System.Drawing.Size(233, 17)
		Me.lblISBN.TabIndex = 10
		Me.lblISBN.Text = "lblISBN"
		Me.lblISBN.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblISBN.Visible = False
		'
		'lblVersion
		'
		Me.lblVersion.BackColor = System.Drawing.Color.Transparent
		Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVersion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVersion.ForeColor = System.Drawing.Color.White
		Me.lblVersion.Location = New System.Drawing.Point(24, 90)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVersion.Size = New System.Drawing.Size(394, 17)
		Me.lblVersion.TabIndex = 9
		Me.lblVersion.Text = "lblVersion"
		'
		'lblTradeMark1
		'
		Me.lblTradeMark1.BackColor = System.Drawing.Color.Transparent
		Me.lblTradeMark1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTradeMark1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTradeMark1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lblTradeMark1.Location = New System.Drawing.Point(24, 384)
		Me.lblTradeMark1.Name = "lblTradeMark1"
		Me.lblTradeMark1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTradeMark1.Size = New System.Drawing.Size(449, 17)
		Me.lblTradeMark1.TabIndex = 8
		Me.lblTradeMark1.Text = "lblTradeMark1"
		'
		'lblTradeMark2
		'
		Me.lblTradeMark2.BackColor = System.Drawing.Color.Transparent
		Me.lblTradeMark2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTradeMark2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTradeMark2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lblTradeMark2.Location = New System.Drawing.Point(24, 400)
		Me.lblTradeMark2.Name = "lblTradeMark2"
		Me.lblTradeMark2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTradeMark2.Size = New System.Drawing.Size(449, 17)
		Me.lblTradeMark2.TabIndex = 7
		Me.lblTradeMark2.Text = "lblTradeMark2"
		'
		'lblLicenseHolder
		'
		Me.lblLicenseHolder.BackColor = System.Drawing.Color.Transparent
		Me.lblLicenseHolder.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLicenseHolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLicenseHolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lblLicenseHolder.Location = New System.Drawing.Point(24, 152)
		Me.lblLicenseHolder.Name = "lblLicenseHolder"
		Me.lblLicenseHolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLicenseHolder.Size = New System.Drawing.Size(449, 17)
		Me.lblLicenseHolder.TabIndex = 6
		Me.lblLicenseHolder.Text = "LICENSE HOLDER NAME"
		Me.lblLicenseHolder.UseMnemonic = False
		'
		'frmAbout
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(509, 445)
		Me.ControlBox = False
		Me.Controls.Add(Me.picSplash)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(1, 1)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAbout"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.picSplash.ResumeLayout(False)
		Me.picSplash.PerformLayout()
		CType(Me.ucPicBtnWebSite, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnUserCom, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnOK, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucPicBtnLicense, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
