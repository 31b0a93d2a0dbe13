Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Lab100PicButton
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents lblClickSurface As System.Windows.Forms.Label
    Friend WithEvents imgMouseIcon As System.Windows.Forms.PictureBox
    Friend WithEvents imgDown As System.Windows.Forms.PictureBox
    Friend WithEvents imgDisabled As System.Windows.Forms.PictureBox
    Friend WithEvents imgUp As System.Windows.Forms.PictureBox
    Friend WithEvents imgButton As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.lblClickSurface = New System.Windows.Forms.Label()
        Me.imgMouseIcon = New System.Windows.Forms.PictureBox()
        Me.imgDown = New System.Windows.Forms.PictureBox()
        Me.imgDisabled = New System.Windows.Forms.PictureBox()
        Me.imgUp = New System.Windows.Forms.PictureBox()
        Me.imgButton = New System.Windows.Forms.PictureBox()
        CType(Me.imgMouseIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDisabled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.lblCaption.Location = New System.Drawing.Point(0, 0)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCaption.Size = New System.Drawing.Size(49, 14)
        Me.lblCaption.TabIndex = 1
        Me.lblCaption.Text = "Caption"
        '
        'lblClickSurface
        '
        Me.lblClickSurface.BackColor = System.Drawing.Color.Transparent
        Me.lblClickSurface.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblClickSurface.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClickSurface.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblClickSurface.Location = New System.Drawing.Point(0, 0)
        Me.lblClickSurface.Name = "lblClickSurface"
        Me.lblClickSurface.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblClickSurface.Size = New System.Drawing.Size(137, 17)
        Me.lblClickSurface.TabIndex = 0
        '
        'imgMouseIcon
        '
        Me.imgMouseIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgMouseIcon.Location = New System.Drawing.Point(104, 176)
        Me.imgMouseIcon.Name = "imgMouseIcon"
        Me.imgMouseIcon.Size = New System.Drawing.Size(32, 32)
        Me.imgMouseIcon.TabIndex = 2
        Me.imgMouseIcon.TabStop = False
        Me.imgMouseIcon.Visible = False
        '
        'imgDown
        '
        Me.imgDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgDown.Location = New System.Drawing.Point(0, 144)
        Me.imgDown.Name = "imgDown"
        Me.imgDown.Size = New System.Drawing.Size(137, 25)
        Me.imgDown.TabIndex = 3
        Me.imgDown.TabStop = False
        Me.imgDown.Visible = False
        '
        'imgDisabled
        '
        Me.imgDisabled.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgDisabled.Location = New System.Drawing.Point(0, 112)
        Me.imgDisabled.Name = "imgDisabled"
        Me.imgDisabled.Size = New System.Drawing.Size(137, 25)
        Me.imgDisabled.TabIndex = 4
        Me.imgDisabled.TabStop = False
        Me.imgDisabled.Visible = False
        '
        'imgUp
        '
        Me.imgUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgUp.Location = New System.Drawing.Point(0, 80)
        Me.imgUp.Name = "imgUp"
        Me.imgUp.Size = New System.Drawing.Size(137, 25)
        Me.imgUp.TabIndex = 5
        Me.imgUp.TabStop = False
        Me.imgUp.Visible = False
        '
        'imgButton
        '
        Me.imgButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgButton.Location = New System.Drawing.Point(0, 0)
        Me.imgButton.Name = "imgButton"
        Me.imgButton.Size = New System.Drawing.Size(135, 19)
        Me.imgButton.TabIndex = 6
        Me.imgButton.TabStop = False
        '
        'Lab100PicButton
        '
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.lblClickSurface)
        Me.Controls.Add(Me.imgMouseIcon)
        Me.Controls.Add(Me.imgDown)
        Me.Controls.Add(Me.imgDisabled)
        Me.Controls.Add(Me.imgUp)
        Me.Controls.Add(Me.imgButton)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Lab100PicButton"
        Me.Size = New System.Drawing.Size(320, 240)
        CType(Me.imgMouseIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDisabled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
