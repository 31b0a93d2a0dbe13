<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaveFile
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		MyBase.Dispose(Disposing)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents ucBtnCancel As Lab100_GUI.Lab100PicButton
	Public WithEvents lblSliderTip As System.Windows.Forms.Label
	Public WithEvents picSliderBack As System.Windows.Forms.Panel
	Public WithEvents timerStart As System.Windows.Forms.Timer
	Public WithEvents timerDemo As System.Windows.Forms.Timer
	Public WithEvents prbFileSaving As System.Windows.Forms.ProgressBar
	Public WithEvents prbFileSavingTotal As System.Windows.Forms.ProgressBar
	Public WithEvents lblFile As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ucBtnCancel = New Lab100_GUI.Lab100PicButton()
        Me.picSliderBack = New System.Windows.Forms.Panel()
        Me.lblSliderTip = New System.Windows.Forms.Label()
        Me.timerStart = New System.Windows.Forms.Timer(Me.components)
        Me.timerDemo = New System.Windows.Forms.Timer(Me.components)
        Me.prbFileSaving = New System.Windows.Forms.ProgressBar()
        Me.prbFileSavingTotal = New System.Windows.Forms.ProgressBar()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picSliderBack.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ucBtnCancel.Location = New System.Drawing.Point(56, 128)
        Me.ucBtnCancel.MouseIconPicture = Nothing
        Me.ucBtnCancel.Name = "ucBtnCancel"
        Me.ucBtnCancel.Size = New System.Drawing.Size(65, 17)
        Me.ucBtnCancel.TabIndex = 4
        '
        'picSliderBack
        '
        Me.picSliderBack.BackColor = System.Drawing.SystemColors.Control
        Me.picSliderBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSliderBack.Controls.Add(Me.lblSliderTip)
        Me.picSliderBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSliderBack.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picSliderBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSliderBack.Location = New System.Drawing.Point(184, 128)
        Me.picSliderBack.Name = "picSliderBack"
        Me.picSliderBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSliderBack.Size = New System.Drawing.Size(148, 20)
        Me.picSliderBack.TabIndex = 2
        Me.picSliderBack.TabStop = True
        Me.picSliderBack.Visible = False
        '
        'lblSliderTip
        '
        Me.lblSliderTip.BackColor = System.Drawing.Color.White
        Me.lblSliderTip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSliderTip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSliderTip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSliderTip.Location = New System.Drawing.Point(2, 1)
        Me.lblSliderTip.Name = "lblSliderTip"
        Me.lblSliderTip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSliderTip.Size = New System.Drawing.Size(9, 12)
        Me.lblSliderTip.TabIndex = 3
        '
        'timerStart
        '
        Me.timerStart.Interval = 500
        '
        'timerDemo
        '
        Me.timerDemo.Interval = 25
        '
        'prbFileSaving
        '
        Me.prbFileSaving.Location = New System.Drawing.Point(8, 56)
        Me.prbFileSaving.Name = "prbFileSaving"
        Me.prbFileSaving.Size = New System.Drawing.Size(185, 25)
        Me.prbFileSaving.TabIndex = 5
        '
        'prbFileSavingTotal
        '
        Me.prbFileSavingTotal.Location = New System.Drawing.Point(8, 88)
        Me.prbFileSavingTotal.Name = "prbFileSavingTotal"
        Me.prbFileSavingTotal.Size = New System.Drawing.Size(185, 25)
        Me.prbFileSavingTotal.TabIndex = 6
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.White
        Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFile.Location = New System.Drawing.Point(8, 32)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile.Size = New System.Drawing.Size(187, 18)
        Me.lblFile.TabIndex = 1
        Me.lblFile.Text = "lblFile"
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
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "lblTitle"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmSaveFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(202, 156)
        Me.ControlBox = False
        Me.Controls.Add(Me.ucBtnCancel)
        Me.Controls.Add(Me.picSliderBack)
        Me.Controls.Add(Me.prbFileSaving)
        Me.Controls.Add(Me.prbFileSavingTotal)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.lblTitle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSaveFile"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.ucBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picSliderBack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
