<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSyncWait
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

    Public ToolTip1 As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSyncWait))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ucPicBtnCancel = New Lab100_GUI.Lab100PicButton()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblMessageText = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ControlBox = False
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ClientSize = New System.Drawing.Size(304, 106)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmSyncWait"
        '
        'ucPicBtnCancel
        '
        Me.ucPicBtnCancel.OcxState = CType(resources.GetObject("ucPicBtnCancel.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ucPicBtnCancel.Size = New System.Drawing.Size(73, 21)
        Me.ucPicBtnCancel.Location = New System.Drawing.Point(12, 80)
        Me.ucPicBtnCancel.TabIndex = 2
        Me.ucPicBtnCancel.Name = "ucPicBtnCancel"
        '
        'lblTitle
        '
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
        '
        'lblMessageText
        '
        Me.lblMessageText.Text = "lblMessageText"
        Me.lblMessageText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessageText.ForeColor = System.Drawing.Color.White
        Me.lblMessageText.Size = New System.Drawing.Size(88, 14)
        Me.lblMessageText.Location = New System.Drawing.Point(32, 32)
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
        Me.Controls.Add(ucPicBtnCancel)
        Me.Controls.Add(lblTitle)
        Me.Controls.Add(lblMessageText)
        CType(Me.ucPicBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Public WithEvents ucPicBtnCancel As Lab100PicButton
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents lblMessageText As System.Windows.Forms.Label
#End Region 
End Class
