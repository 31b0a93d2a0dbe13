<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCDRip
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
	Public WithEvents timerProgress As System.Windows.Forms.Timer
	Public WithEvents timerStart As System.Windows.Forms.Timer
	Public WithEvents prbFileSaving As System.Windows.Forms.ProgressBar
	Public WithEvents prbFileSavingTotal As System.Windows.Forms.ProgressBar
	Public WithEvents ucBtnCancel As Lab100PicButton
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblFile As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.timerProgress = New System.Windows.Forms.Timer(Me.components)
    Me.timerStart = New System.Windows.Forms.Timer(Me.components)
    Me.prbFileSaving = New System.Windows.Forms.ProgressBar()
    Me.prbFileSavingTotal = New System.Windows.Forms.ProgressBar()
    Me.ucBtnCancel = New Lab100PicButton()
    Me.lblTitle = New System.Windows.Forms.Label()
    Me.lblFile = New System.Windows.Forms.Label()
    CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'timerProgress
    '
    Me.timerProgress.Interval = 1
    '
    'timerStart
    '
    Me.timerStart.Interval = 500
    '
    'prbFileSaving
    '
    Me.prbFileSaving.Location = New System.Drawing.Point(8, 48)
    Me.prbFileSaving.Name = "prbFileSaving"
    Me.prbFileSaving.Size = New System.Drawing.Size(185, 25)
    Me.prbFileSaving.TabIndex = 0
    '
    'prbFileSavingTotal
    '
    Me.prbFileSavingTotal.Location = New System.Drawing.Point(8, 80)
    Me.prbFileSavingTotal.Name = "prbFileSavingTotal"
    Me.prbFileSavingTotal.Size = New System.Drawing.Size(185, 25)
    Me.prbFileSavingTotal.TabIndex = 1
    '
    'ucBtnCancel
    '
    Me.ucBtnCancel.ButtonDisabledPicture = Nothing
    Me.ucBtnCancel.ButtonDownPicture = Nothing
    Me.ucBtnCancel.ButtonState = False
    Me.ucBtnCancel.ButtonUpPicture = Nothing
    Me.ucBtnCancel.ButtonUpStatus = 0
    Me.ucBtnCancel.Caption = "Caption"
    Me.ucBtnCancel.CharSet = 0
    Me.ucBtnCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ucBtnCancel.ForeColorUp = 15592941
    Me.ucBtnCancel.Location = New System.Drawing.Point(64, 120)
    Me.ucBtnCancel.MouseIconPicture = Nothing
    Me.ucBtnCancel.Name = "ucBtnCancel"
    Me.ucBtnCancel.Size = New System.Drawing.Size(65, 17)
    Me.ucBtnCancel.TabIndex = 4
    '
    'lblTitle
    '
    Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
    Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Arrow
    Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.lblTitle.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lblTitle.Location = New System.Drawing.Point(0, 0)
    Me.lblTitle.Name = "lblTitle"
    Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblTitle.Size = New System.Drawing.Size(198, 19)
    Me.lblTitle.TabIndex = 3
    Me.lblTitle.Text = "lblTitle"
    Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'lblFile
    '
    Me.lblFile.BackColor = System.Drawing.Color.White
    Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.lblFile.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblFile.Location = New System.Drawing.Point(8, 24)
    Me.lblFile.Name = "lblFile"
    Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblFile.Size = New System.Drawing.Size(187, 18)
    Me.lblFile.TabIndex = 2
    Me.lblFile.Text = "lblFile"
    '
    'frmCDRip
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Window
    Me.ClientSize = New System.Drawing.Size(201, 158)
    Me.ControlBox = False
    Me.Controls.Add(Me.prbFileSaving)
    Me.Controls.Add(Me.prbFileSavingTotal)
    Me.Controls.Add(Me.ucBtnCancel)
    Me.Controls.Add(Me.lblTitle)
    Me.Controls.Add(Me.lblFile)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Location = New System.Drawing.Point(1, 1)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmCDRip"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
#End Region 
End Class
