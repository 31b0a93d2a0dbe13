<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessages
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMessages))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtMessages = New System.Windows.Forms.RichTextBox()
        Me.txtMyMessage = New System.Windows.Forms.RichTextBox()
        Me.txtToCombo = New System.Windows.Forms.TextBox()
        Me.picToCombo = New System.Windows.Forms.PictureBox()
        Me.chkShowInstantly = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.imgClose = New System.Windows.Forms.PictureBox()
        CType(Me.picToCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(600, 22)
        Me.lblTitle.TabIndex = 6
        Me.lblTitle.Text = "lblTitle"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtMessages
        '
        Me.txtMessages.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.txtMessages.Location = New System.Drawing.Point(12, 36)
        Me.txtMessages.Name = "txtMessages"
        Me.txtMessages.ReadOnly = True
        Me.txtMessages.Size = New System.Drawing.Size(576, 266)
        Me.txtMessages.TabIndex = 7
        Me.txtMessages.Text = ""
        '
        'txtMyMessage
        '
        Me.txtMyMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.txtMyMessage.Location = New System.Drawing.Point(12, 332)
        Me.txtMyMessage.Name = "txtMyMessage"
        Me.txtMyMessage.Size = New System.Drawing.Size(576, 56)
        Me.txtMyMessage.TabIndex = 1
        Me.txtMyMessage.Text = ""
        '
        'txtToCombo
        '
        Me.txtToCombo.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.txtToCombo.Location = New System.Drawing.Point(399, 308)
        Me.txtToCombo.Name = "txtToCombo"
        Me.txtToCombo.ReadOnly = True
        Me.txtToCombo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtToCombo.Size = New System.Drawing.Size(189, 20)
        Me.txtToCombo.TabIndex = 9
        '
        'picToCombo
        '
        Me.picToCombo.Location = New System.Drawing.Point(566, 308)
        Me.picToCombo.Name = "picToCombo"
        Me.picToCombo.Size = New System.Drawing.Size(22, 20)
        Me.picToCombo.TabIndex = 10
        Me.picToCombo.TabStop = False
        '
        'chkShowInstantly
        '
        Me.chkShowInstantly.AutoSize = True
        Me.chkShowInstantly.Location = New System.Drawing.Point(12, 310)
        Me.chkShowInstantly.Name = "chkShowInstantly"
        Me.chkShowInstantly.Size = New System.Drawing.Size(94, 17)
        Me.chkShowInstantly.TabIndex = 11
        Me.chkShowInstantly.Text = "Show instantly"
        Me.chkShowInstantly.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 666
        '
        'imgClose
        '
        Me.imgClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgClose.Image = CType(resources.GetObject("imgClose.Image"), System.Drawing.Image)
        Me.imgClose.Location = New System.Drawing.Point(581, 3)
        Me.imgClose.Name = "imgClose"
        Me.imgClose.Size = New System.Drawing.Size(16, 16)
        Me.imgClose.TabIndex = 21
        Me.imgClose.TabStop = False
        '
        'frmMessages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.imgClose)
        Me.Controls.Add(Me.chkShowInstantly)
        Me.Controls.Add(Me.picToCombo)
        Me.Controls.Add(Me.txtToCombo)
        Me.Controls.Add(Me.txtMyMessage)
        Me.Controls.Add(Me.txtMessages)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMessages"
        Me.Text = "frmMessages"
        CType(Me.picToCombo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtMessages As System.Windows.Forms.RichTextBox
    Friend WithEvents txtMyMessage As System.Windows.Forms.RichTextBox
    Friend WithEvents txtToCombo As System.Windows.Forms.TextBox
    Friend WithEvents picToCombo As System.Windows.Forms.PictureBox
    Friend WithEvents chkShowInstantly As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents imgClose As System.Windows.Forms.PictureBox
End Class
