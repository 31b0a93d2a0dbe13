<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemInfo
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblBuildDate = New System.Windows.Forms.Label()
        Me.lnkOpenLog = New System.Windows.Forms.LinkLabel()
        Me.lnkOpenCoffile = New System.Windows.Forms.LinkLabel()
        Me.lnkOpenConfFolder = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(29, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Build date: "
        '
        'lblBuildDate
        '
        Me.lblBuildDate.AutoSize = True
        Me.lblBuildDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuildDate.Location = New System.Drawing.Point(186, 37)
        Me.lblBuildDate.Name = "lblBuildDate"
        Me.lblBuildDate.Size = New System.Drawing.Size(106, 20)
        Me.lblBuildDate.TabIndex = 1
        Me.lblBuildDate.Text = "lblBuildDate"
        '
        'lnkOpenLog
        '
        Me.lnkOpenLog.AutoSize = True
        Me.lnkOpenLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkOpenLog.LinkColor = System.Drawing.SystemColors.InfoText
        Me.lnkOpenLog.Location = New System.Drawing.Point(29, 86)
        Me.lnkOpenLog.Name = "lnkOpenLog"
        Me.lnkOpenLog.Size = New System.Drawing.Size(138, 15)
        Me.lnkOpenLog.TabIndex = 2
        Me.lnkOpenLog.TabStop = True
        Me.lnkOpenLog.Text = "Open current log file"
        '
        'lnkOpenCoffile
        '
        Me.lnkOpenCoffile.AutoSize = True
        Me.lnkOpenCoffile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkOpenCoffile.LinkColor = System.Drawing.SystemColors.InfoText
        Me.lnkOpenCoffile.Location = New System.Drawing.Point(29, 122)
        Me.lnkOpenCoffile.Name = "lnkOpenCoffile"
        Me.lnkOpenCoffile.Size = New System.Drawing.Size(153, 15)
        Me.lnkOpenCoffile.TabIndex = 3
        Me.lnkOpenCoffile.TabStop = True
        Me.lnkOpenCoffile.Text = "Open configuration file"
        '
        'lnkOpenConfFolder
        '
        Me.lnkOpenConfFolder.AutoSize = True
        Me.lnkOpenConfFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkOpenConfFolder.LinkColor = System.Drawing.SystemColors.InfoText
        Me.lnkOpenConfFolder.Location = New System.Drawing.Point(29, 185)
        Me.lnkOpenConfFolder.Name = "lnkOpenConfFolder"
        Me.lnkOpenConfFolder.Size = New System.Drawing.Size(170, 15)
        Me.lnkOpenConfFolder.TabIndex = 4
        Me.lnkOpenConfFolder.TabStop = True
        Me.lnkOpenConfFolder.Text = "Open configuration folder"
        '
        'frmSystemInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(561, 331)
        Me.Controls.Add(Me.lnkOpenConfFolder)
        Me.Controls.Add(Me.lnkOpenCoffile)
        Me.Controls.Add(Me.lnkOpenLog)
        Me.Controls.Add(Me.lblBuildDate)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSystemInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "System Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBuildDate As System.Windows.Forms.Label
    Friend WithEvents lnkOpenLog As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOpenCoffile As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOpenConfFolder As System.Windows.Forms.LinkLabel
End Class
