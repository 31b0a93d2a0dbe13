<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonitorPanelHybrid
    Inherits IMonitorPanel

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Public WithEvents timerUpdateRequest As System.Windows.Forms.Timer
    Public WithEvents txtGradeComment As System.Windows.Forms.TextBox
    Public WithEvents txtGrade As System.Windows.Forms.TextBox
    Public WithEvents ucBtnCloseMonPanel As Lab100_GUI.Lab100PicButton
    Public WithEvents ucBtnStartAutomonitor As Lab100_GUI.Lab100PicButton
    Public WithEvents ucBtnStudRec As Lab100_GUI.Lab100PicButton
    Public WithEvents ucBtnIntercom As Lab100_GUI.Lab100PicButton
    Public WithEvents lblCounter As System.Windows.Forms.Label
    Public WithEvents imgRecStatus As System.Windows.Forms.PictureBox
    Public WithEvents picRecBackGround As System.Windows.Forms.Panel
    Public WithEvents timerCounter As System.Windows.Forms.Timer
    Public WithEvents timerShowWindow As System.Windows.Forms.Timer
    Public WithEvents ucBtnGrade As Lab100_GUI.Lab100PicButton
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblGradingComment As System.Windows.Forms.Label
    Public WithEvents lblGrading As System.Windows.Forms.Label
    Public WithEvents lblRecStatus As System.Windows.Forms.Label
    Public WithEvents _imgRS_0 As PictureBox
    Public WithEvents _imgRS_2 As PictureBox
    Public WithEvents _imgRS_4 As PictureBox
    Public WithEvents _imgRS_3 As PictureBox
    Public WithEvents _imgRS_1 As PictureBox
    Public WithEvents imgRS As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents picMenu As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMonitorPanelHybrid))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.timerUpdateRequest = New System.Windows.Forms.Timer(Me.components)
        Me.txtGradeComment = New System.Windows.Forms.TextBox()
        Me.txtGrade = New System.Windows.Forms.TextBox()
        Me.ucBtnCloseMonPanel = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnStartAutomonitor = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnStudRec = New Lab100_GUI.Lab100PicButton()
        Me.ucBtnIntercom = New Lab100_GUI.Lab100PicButton()
        Me.picRecBackGround = New System.Windows.Forms.Panel()
        Me.lblCounter = New System.Windows.Forms.Label()
        Me.imgRecStatus = New System.Windows.Forms.PictureBox()
        Me.timerCounter = New System.Windows.Forms.Timer(Me.components)
        Me.timerShowWindow = New System.Windows.Forms.Timer(Me.components)
        Me.ucBtnGrade = New Lab100_GUI.Lab100PicButton()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblGradingComment = New System.Windows.Forms.Label()
        Me.lblGrading = New System.Windows.Forms.Label()
        Me.lblRecStatus = New System.Windows.Forms.Label()
        Me._imgRS_0 = New System.Windows.Forms.PictureBox()
        Me._imgRS_2 = New System.Windows.Forms.PictureBox()
        Me._imgRS_4 = New System.Windows.Forms.PictureBox()
        Me._imgRS_3 = New System.Windows.Forms.PictureBox()
        Me._imgRS_1 = New System.Windows.Forms.PictureBox()
        Me.imgRS = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.picMenu = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.ucBtnCloseMonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnStartAutomonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnStudRec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnIntercom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picRecBackGround.SuspendLayout()
        CType(Me.imgRecStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucBtnGrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgRS_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'timerUpdateRequest
        '
        Me.timerUpdateRequest.Enabled = True
        Me.timerUpdateRequest.Interval = 1000
        '
        'txtGradeComment
        '
        Me.txtGradeComment.AcceptsReturn = True
        Me.txtGradeComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtGradeComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGradeComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGradeComment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGradeComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGradeComment.Location = New System.Drawing.Point(75, 208)
        Me.txtGradeComment.MaxLength = 0
        Me.txtGradeComment.Name = "txtGradeComment"
        Me.txtGradeComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGradeComment.Size = New System.Drawing.Size(105, 20)
        Me.txtGradeComment.TabIndex = 10
        '
        'txtGrade
        '
        Me.txtGrade.AcceptsReturn = True
        Me.txtGrade.BackColor = System.Drawing.SystemColors.Window
        Me.txtGrade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGrade.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGrade.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrade.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGrade.Location = New System.Drawing.Point(75, 184)
        Me.txtGrade.MaxLength = 0
        Me.txtGrade.Name = "txtGrade"
        Me.txtGrade.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGrade.Size = New System.Drawing.Size(105, 20)
        Me.txtGrade.TabIndex = 9
        '
        'ucBtnCloseMonPanel
        '
        Me.ucBtnCloseMonPanel.BackColor = System.Drawing.Color.White
        Me.ucBtnCloseMonPanel.ButtonDisabledPicture = Nothing
        Me.ucBtnCloseMonPanel.ButtonDownPicture = Nothing
        Me.ucBtnCloseMonPanel.ButtonState = False
        Me.ucBtnCloseMonPanel.ButtonUpPicture = Nothing
        Me.ucBtnCloseMonPanel.ButtonUpStatus = 0
        Me.ucBtnCloseMonPanel.Caption = "Caption"
        Me.ucBtnCloseMonPanel.CharSet = 0
        Me.ucBtnCloseMonPanel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnCloseMonPanel.ForeColorUp = 15592941
        Me.ucBtnCloseMonPanel.Location = New System.Drawing.Point(115, 248)
        Me.ucBtnCloseMonPanel.MouseIconPicture = Nothing
        Me.ucBtnCloseMonPanel.Name = "ucBtnCloseMonPanel"
        Me.ucBtnCloseMonPanel.Size = New System.Drawing.Size(67, 17)
        Me.ucBtnCloseMonPanel.TabIndex = 6
        '
        'ucBtnStartAutomonitor
        '
        Me.ucBtnStartAutomonitor.BackColor = System.Drawing.Color.White
        Me.ucBtnStartAutomonitor.ButtonDisabledPicture = Nothing
        Me.ucBtnStartAutomonitor.ButtonDownPicture = Nothing
        Me.ucBtnStartAutomonitor.ButtonState = False
        Me.ucBtnStartAutomonitor.ButtonUpPicture = Nothing
        Me.ucBtnStartAutomonitor.ButtonUpStatus = 0
        Me.ucBtnStartAutomonitor.Caption = "Caption"
        Me.ucBtnStartAutomonitor.CharSet = 0
        Me.ucBtnStartAutomonitor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnStartAutomonitor.ForeColorUp = 15592941
        Me.ucBtnStartAutomonitor.Location = New System.Drawing.Point(3, 160)
        Me.ucBtnStartAutomonitor.MouseIconPicture = Nothing
        Me.ucBtnStartAutomonitor.Name = "ucBtnStartAutomonitor"
        Me.ucBtnStartAutomonitor.Size = New System.Drawing.Size(180, 17)
        Me.ucBtnStartAutomonitor.TabIndex = 5
        '
        'ucBtnStudRec
        '
        Me.ucBtnStudRec.BackColor = System.Drawing.Color.White
        Me.ucBtnStudRec.ButtonDisabledPicture = Nothing
        Me.ucBtnStudRec.ButtonDownPicture = Nothing
        Me.ucBtnStudRec.ButtonState = False
        Me.ucBtnStudRec.ButtonUpPicture = Nothing
        Me.ucBtnStudRec.ButtonUpStatus = 0
        Me.ucBtnStudRec.Caption = "Caption"
        Me.ucBtnStudRec.CharSet = 0
        Me.ucBtnStudRec.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnStudRec.ForeColorUp = 15592941
        Me.ucBtnStudRec.Location = New System.Drawing.Point(3, 136)
        Me.ucBtnStudRec.MouseIconPicture = Nothing
        Me.ucBtnStudRec.Name = "ucBtnStudRec"
        Me.ucBtnStudRec.Size = New System.Drawing.Size(180, 17)
        Me.ucBtnStudRec.TabIndex = 4
        '
        'ucBtnIntercom
        '
        Me.ucBtnIntercom.BackColor = System.Drawing.Color.White
        Me.ucBtnIntercom.ButtonDisabledPicture = Nothing
        Me.ucBtnIntercom.ButtonDownPicture = Nothing
        Me.ucBtnIntercom.ButtonState = False
        Me.ucBtnIntercom.ButtonUpPicture = Nothing
        Me.ucBtnIntercom.ButtonUpStatus = 0
        Me.ucBtnIntercom.Caption = "Caption"
        Me.ucBtnIntercom.CharSet = 0
        Me.ucBtnIntercom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnIntercom.ForeColorUp = 15592941
        Me.ucBtnIntercom.Location = New System.Drawing.Point(3, 112)
        Me.ucBtnIntercom.MouseIconPicture = Nothing
        Me.ucBtnIntercom.Name = "ucBtnIntercom"
        Me.ucBtnIntercom.Size = New System.Drawing.Size(180, 17)
        Me.ucBtnIntercom.TabIndex = 3
        '
        'picRecBackGround
        '
        Me.picRecBackGround.BackColor = System.Drawing.SystemColors.Control
        Me.picRecBackGround.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picRecBackGround.Controls.Add(Me.lblCounter)
        Me.picRecBackGround.Controls.Add(Me.imgRecStatus)
        Me.picRecBackGround.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRecBackGround.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.picRecBackGround.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picRecBackGround.Location = New System.Drawing.Point(3, 248)
        Me.picRecBackGround.Name = "picRecBackGround"
        Me.picRecBackGround.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRecBackGround.Size = New System.Drawing.Size(108, 17)
        Me.picRecBackGround.TabIndex = 0
        Me.picRecBackGround.TabStop = True
        '
        'lblCounter
        '
        Me.lblCounter.AutoSize = True
        Me.lblCounter.BackColor = System.Drawing.Color.White
        Me.lblCounter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCounter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCounter.ForeColor = System.Drawing.Color.Black
        Me.lblCounter.Location = New System.Drawing.Point(40, 0)
        Me.lblCounter.Name = "lblCounter"
        Me.lblCounter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCounter.Size = New System.Drawing.Size(65, 15)
        Me.lblCounter.TabIndex = 1
        Me.lblCounter.Text = "lblCounter"
        Me.lblCounter.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'imgRecStatus
        '
        Me.imgRecStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRecStatus.Location = New System.Drawing.Point(8, 0)
        Me.imgRecStatus.Name = "imgRecStatus"
        Me.imgRecStatus.Size = New System.Drawing.Size(22, 13)
        Me.imgRecStatus.TabIndex = 2
        Me.imgRecStatus.TabStop = False
        '
        'timerCounter
        '
        Me.timerCounter.Interval = 200
        '
        'timerShowWindow
        '
        Me.timerShowWindow.Interval = 300
        '
        'ucBtnGrade
        '
        Me.ucBtnGrade.ButtonDisabledPicture = Nothing
        Me.ucBtnGrade.ButtonDownPicture = Nothing
        Me.ucBtnGrade.ButtonState = False
        Me.ucBtnGrade.ButtonUpPicture = Nothing
        Me.ucBtnGrade.ButtonUpStatus = 0
        Me.ucBtnGrade.Caption = "Caption"
        Me.ucBtnGrade.CharSet = 0
        Me.ucBtnGrade.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucBtnGrade.ForeColorUp = 15592941
        Me.ucBtnGrade.Location = New System.Drawing.Point(115, 289)
        Me.ucBtnGrade.MouseIconPicture = Nothing
        Me.ucBtnGrade.Name = "ucBtnGrade"
        Me.ucBtnGrade.Size = New System.Drawing.Size(67, 17)
        Me.ucBtnGrade.TabIndex = 7
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Red
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(65, 18)
        Me.lblTitle.TabIndex = 12
        '
        'lblGradingComment
        '
        Me.lblGradingComment.AutoSize = True
        Me.lblGradingComment.BackColor = System.Drawing.Color.Transparent
        Me.lblGradingComment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGradingComment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGradingComment.ForeColor = System.Drawing.Color.White
        Me.lblGradingComment.Location = New System.Drawing.Point(11, 208)
        Me.lblGradingComment.Name = "lblGradingComment"
        Me.lblGradingComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGradingComment.Size = New System.Drawing.Size(39, 14)
        Me.lblGradingComment.TabIndex = 11
        Me.lblGradingComment.Text = "Label1"
        '
        'lblGrading
        '
        Me.lblGrading.AutoSize = True
        Me.lblGrading.BackColor = System.Drawing.Color.Transparent
        Me.lblGrading.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGrading.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrading.ForeColor = System.Drawing.Color.White
        Me.lblGrading.Location = New System.Drawing.Point(11, 184)
        Me.lblGrading.Name = "lblGrading"
        Me.lblGrading.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGrading.Size = New System.Drawing.Size(39, 14)
        Me.lblGrading.TabIndex = 8
        Me.lblGrading.Text = "Label1"
        '
        'lblRecStatus
        '
        Me.lblRecStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblRecStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecStatus.ForeColor = System.Drawing.Color.White
        Me.lblRecStatus.Location = New System.Drawing.Point(3, 232)
        Me.lblRecStatus.Name = "lblRecStatus"
        Me.lblRecStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecStatus.Size = New System.Drawing.Size(105, 17)
        Me.lblRecStatus.TabIndex = 2
        Me.lblRecStatus.Text = "Label1"
        Me.lblRecStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_imgRS_0
        '
        Me._imgRS_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_0.Image = CType(resources.GetObject("_imgRS_0.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(Me._imgRS_0, CType(0, Short))
        Me._imgRS_0.Location = New System.Drawing.Point(11, 288)
        Me._imgRS_0.Name = "_imgRS_0"
        Me._imgRS_0.Size = New System.Drawing.Size(22, 13)
        Me._imgRS_0.TabIndex = 13
        Me._imgRS_0.TabStop = False
        '
        '_imgRS_2
        '
        Me._imgRS_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_2.Image = CType(resources.GetObject("_imgRS_2.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(Me._imgRS_2, CType(2, Short))
        Me._imgRS_2.Location = New System.Drawing.Point(49, 288)
        Me._imgRS_2.Name = "_imgRS_2"
        Me._imgRS_2.Size = New System.Drawing.Size(13, 13)
        Me._imgRS_2.TabIndex = 14
        Me._imgRS_2.TabStop = False
        '
        '_imgRS_4
        '
        Me._imgRS_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_4.Image = CType(resources.GetObject("_imgRS_4.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(Me._imgRS_4, CType(4, Short))
        Me._imgRS_4.Location = New System.Drawing.Point(89, 288)
        Me._imgRS_4.Name = "_imgRS_4"
        Me._imgRS_4.Size = New System.Drawing.Size(13, 13)
        Me._imgRS_4.TabIndex = 15
        Me._imgRS_4.TabStop = False
        '
        '_imgRS_3
        '
        Me._imgRS_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_3.Image = CType(resources.GetObject("_imgRS_3.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(Me._imgRS_3, CType(3, Short))
        Me._imgRS_3.Location = New System.Drawing.Point(63, 288)
        Me._imgRS_3.Name = "_imgRS_3"
        Me._imgRS_3.Size = New System.Drawing.Size(22, 13)
        Me._imgRS_3.TabIndex = 16
        Me._imgRS_3.TabStop = False
        '
        '_imgRS_1
        '
        Me._imgRS_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRS_1.Image = CType(resources.GetObject("_imgRS_1.Image"), System.Drawing.Image)
        Me.imgRS.SetIndex(Me._imgRS_1, CType(1, Short))
        Me._imgRS_1.Location = New System.Drawing.Point(34, 288)
        Me._imgRS_1.Name = "_imgRS_1"
        Me._imgRS_1.Size = New System.Drawing.Size(13, 13)
        Me._imgRS_1.TabIndex = 17
        Me._imgRS_1.TabStop = False
        '
        'picMenu
        '
        Me.picMenu.BackColor = System.Drawing.Color.White
        Me.picMenu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.picMenu.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMenu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picMenu.Location = New System.Drawing.Point(167, 185)
        Me.picMenu.Name = "picMenu"
        Me.picMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMenu.Size = New System.Drawing.Size(16, 18)
        Me.picMenu.TabIndex = 27
        Me.picMenu.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(16, 21)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(149, 85)
        Me.PictureBox1.TabIndex = 28
        Me.PictureBox1.TabStop = False
        '
        'frmMonitorPanelHybrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(267, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picMenu)
        Me.Controls.Add(Me.txtGradeComment)
        Me.Controls.Add(Me.txtGrade)
        Me.Controls.Add(Me.ucBtnCloseMonPanel)
        Me.Controls.Add(Me.ucBtnStartAutomonitor)
        Me.Controls.Add(Me.ucBtnStudRec)
        Me.Controls.Add(Me.ucBtnIntercom)
        Me.Controls.Add(Me.picRecBackGround)
        Me.Controls.Add(Me.ucBtnGrade)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblGradingComment)
        Me.Controls.Add(Me.lblGrading)
        Me.Controls.Add(Me.lblRecStatus)
        Me.Controls.Add(Me._imgRS_0)
        Me.Controls.Add(Me._imgRS_2)
        Me.Controls.Add(Me._imgRS_4)
        Me.Controls.Add(Me._imgRS_3)
        Me.Controls.Add(Me._imgRS_1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMonitorPanelHybrid"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        CType(Me.ucBtnCloseMonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnStartAutomonitor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnStudRec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnIntercom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picRecBackGround.ResumeLayout(False)
        Me.picRecBackGround.PerformLayout()
        CType(Me.imgRecStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucBtnGrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRS_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
