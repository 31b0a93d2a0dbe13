<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ctrScroll
    Inherits System.Windows.Forms.ContainerControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Friend WithEvents VScroll1 As System.Windows.Forms.VScrollBar
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ctrScroll))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.VScroll1 = New System.Windows.Forms.VScrollBar()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'UserControl
        '
        Me.ClientSize = New System.Drawing.Size(320, 240)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctrScroll"
        '
        'VScroll1
        '
        Me.VScroll1.Size = New System.Drawing.Size(21, 185)
        Me.VScroll1.LargeChange = 100
        Me.VScroll1.Location = New System.Drawing.Point(288, 16)
        Me.VScroll1.Maximum = 1099
        Me.VScroll1.SmallChange = 10
        Me.VScroll1.TabIndex = 0
        Me.VScroll1.CausesValidation = True
        Me.VScroll1.Enabled = True
        Me.VScroll1.Minimum = 0
        Me.VScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.VScroll1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VScroll1.TabStop = True
        Me.VScroll1.Value = 0
        Me.VScroll1.Visible = True
        Me.VScroll1.Name = "VScroll1"
        Me.Controls.Add(Me.VScroll1)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
