<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreenMenuSession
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.picbtnClose = New Lab100_GUI.Lab100PicButton()
        Me.picBtnSendFile = New Lab100_GUI.Lab100PicButton()
        Me.picbtnLockStudents = New Lab100_GUI.Lab100PicButton()
        Me.picbtnViewStudent = New Lab100_GUI.Lab100PicButton()
        Me.picbtnModelStudent = New Lab100_GUI.Lab100PicButton()
        Me.picbtnThumbnails = New Lab100_GUI.Lab100PicButton()
        Me.picbtnAutoscan = New Lab100_GUI.Lab100PicButton()
        Me.picbtnScreenToStudents = New Lab100_GUI.Lab100PicButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.picbtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBtnSendFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picbtnLockStudents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picbtnViewStudent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picbtnModelStudent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picbtnThumbnails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picbtnAutoscan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picbtnScreenToStudents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Controls.Add(Me.picbtnClose)
        Me.Panel1.Controls.Add(Me.picBtnSendFile)
        Me.Panel1.Controls.Add(Me.picbtnLockStudents)
        Me.Panel1.Controls.Add(Me.picbtnViewStudent)
        Me.Panel1.Controls.Add(Me.picbtnModelStudent)
        Me.Panel1.Controls.Add(Me.picbtnThumbnails)
        Me.Panel1.Controls.Add(Me.picbtnAutoscan)
        Me.Panel1.Controls.Add(Me.picbtnScreenToStudents)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(220, 244)
        Me.Panel1.TabIndex = 11
        '
        'lblTitle
        '
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(220, 13)
        Me.lblTitle.TabIndex = 11
        Me.lblTitle.Text = "Label1"
        '
        'picbtnClose
        '
        Me.picbtnClose.BackColor = System.Drawing.Color.White
        Me.picbtnClose.ButtonDisabledPicture = Nothing
        Me.picbtnClose.ButtonDownPicture = Nothing
        Me.picbtnClose.ButtonState = False
        Me.picbtnClose.ButtonUpPicture = Nothing
        Me.picbtnClose.ButtonUpStatus = 0
        Me.picbtnClose.Caption = "Caption"
        Me.picbtnClose.CharSet = CType(0, Byte)
        Me.picbtnClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picbtnClose.ForeColorUp = 15592941
        Me.picbtnClose.Location = New System.Drawing.Point(145, 209)
        Me.picbtnClose.MouseIconPicture = Nothing
        Me.picbtnClose.Name = "picbtnClose"
        Me.picbtnClose.Size = New System.Drawing.Size(70, 20)
        Me.picbtnClose.TabIndex = 10
        '
        'picBtnSendFile
        '
        Me.picBtnSendFile.BackColor = System.Drawing.Color.White
        Me.picBtnSendFile.ButtonDisabledPicture = Nothing
        Me.picBtnSendFile.ButtonDownPicture = Nothing
        Me.picBtnSendFile.ButtonState = False
        Me.picBtnSendFile.ButtonUpPicture = Nothing
        Me.picBtnSendFile.ButtonUpStatus = 0
        Me.picBtnSendFile.Caption = "Caption"
        Me.picBtnSendFile.CharSet = CType(0, Byte)
        Me.picBtnSendFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBtnSendFile.ForeColorUp = 15592941
        Me.picBtnSendFile.Location = New System.Drawing.Point(0, 171)
        Me.picBtnSendFile.MouseIconPicture = Nothing
        Me.picBtnSendFile.Name = "picBtnSendFile"
        Me.picBtnSendFile.Size = New System.Drawing.Size(212, 23)
        Me.picBtnSendFile.TabIndex = 0
        Me.picBtnSendFile.Visible = False
        '
        'picbtnLockStudents
        '
        Me.picbtnLockStudents.BackColor = System.Drawing.Color.White
        Me.picbtnLockStudents.ButtonDisabledPicture = Nothing
        Me.picbtnLockStudents.ButtonDownPicture = Nothing
        Me.picbtnLockStudents.ButtonState = False
        Me.picbtnLockStudents.ButtonUpPicture = Nothing
        Me.picbtnLockStudents.ButtonUpStatus = 0
        Me.picbtnLockStudents.Caption = "Caption"
        Me.picbtnLockStudents.CharSet = CType(0, Byte)
        Me.picbtnLockStudents.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picbtnLockStudents.ForeColorUp = 15592941
        Me.picbtnLockStudents.Location = New System.Drawing.Point(0, 56)
        Me.picbtnLockStudents.MouseIconPicture = Nothing
        Me.picbtnLockStudents.Name = "picbtnLockStudents"
        Me.picbtnLockStudents.Size = New System.Drawing.Size(212, 23)
        Me.picbtnLockStudents.TabIndex = 0
        '
        'picbtnViewStudent
        '
        Me.picbtnViewStudent.BackColor = System.Drawing.Color.White
        Me.picbtnViewStudent.ButtonDisabledPicture = Nothing
        Me.picbtnViewStudent.ButtonDownPicture = Nothing
        Me.picbtnViewStudent.ButtonState = False
        Me.picbtnViewStudent.ButtonUpPicture = Nothing
        Me.picbtnViewStudent.ButtonUpStatus = 0
        Me.picbtnViewStudent.Caption = "Caption"
        Me.picbtnViewStudent.CharSet = CType(0, Byte)
        Me.picbtnViewStudent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picbtnViewStudent.ForeColorUp = 15592941
        Me.picbtnViewStudent.Location = New System.Drawing.Point(0, 125)
        Me.picbtnViewStudent.MouseIconPicture = Nothing
        Me.picbtnViewStudent.Name = "picbtnViewStudent"
        Me.picbtnViewStudent.Size = New System.Drawing.Size(212, 23)
        Me.picbtnViewStudent.TabIndex = 0
        Me.picbtnViewStudent.Visible = False
        '
        'picbtnModelStudent
        '
        Me.picbtnModelStudent.BackColor = System.Drawing.Color.White
        Me.picbtnModelStudent.ButtonDisabledPicture = Nothing
        Me.picbtnModelStudent.ButtonDownPicture = Nothing
        Me.picbtnModelStudent.ButtonState = False
        Me.picbtnModelStudent.ButtonUpPicture = Nothing
        Me.picbtnModelStudent.ButtonUpStatus = 0
        Me.picbtnModelStudent.Caption = "Caption"
        Me.picbtnModelStudent.CharSet = CType(0, Byte)
        Me.picbtnModelStudent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picbtnModelStudent.ForeColorUp = 15592941
        Me.picbtnModelStudent.Location = New System.Drawing.Point(0, 102)
        Me.picbtnModelStudent.MouseIconPicture = Nothing
        Me.picbtnModelStudent.Name = "picbtnModelStudent"
        Me.picbtnModelStudent.Size = New System.Drawing.Size(212, 23)
        Me.picbtnModelStudent.TabIndex = 0
        '
        'picbtnThumbnails
        '
        Me.picbtnThumbnails.BackColor = System.Drawing.Color.White
        Me.picbtnThumbnails.ButtonDisabledPicture = Nothing
        Me.picbtnThumbnails.ButtonDownPicture = Nothing
        Me.picbtnThumbnails.ButtonState = False
        Me.picbtnThumbnails.ButtonUpPicture = Nothing
        Me.picbtnThumbnails.ButtonUpStatus = 0
        Me.picbtnThumbnails.Caption = "Caption"
        Me.picbtnThumbnails.CharSet = CType(0, Byte)
        Me.picbtnThumbnails.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picbtnThumbnails.ForeColorUp = 15592941
        Me.picbtnThumbnails.Location = New System.Drawing.Point(0, 79)
        Me.picbtnThumbnails.MouseIconPicture = Nothing
        Me.picbtnThumbnails.Name = "picbtnThumbnails"
        Me.picbtnThumbnails.Size = New System.Drawing.Size(212, 23)
        Me.picbtnThumbnails.TabIndex = 0
        '
        'picbtnAutoscan
        '
        Me.picbtnAutoscan.BackColor = System.Drawing.Color.White
        Me.picbtnAutoscan.ButtonDisabledPicture = Nothing
        Me.picbtnAutoscan.ButtonDownPicture = Nothing
        Me.picbtnAutoscan.ButtonState = False
        Me.picbtnAutoscan.ButtonUpPicture = Nothing
        Me.picbtnAutoscan.ButtonUpStatus = 0
        Me.picbtnAutoscan.Caption = "Caption"
        Me.picbtnAutoscan.CharSet = CType(0, Byte)
        Me.picbtnAutoscan.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picbtnAutoscan.ForeColorUp = 15592941
        Me.picbtnAutoscan.Location = New System.Drawing.Point(0, 148)
        Me.picbtnAutoscan.MouseIconPicture = Nothing
        Me.picbtnAutoscan.Name = "picbtnAutoscan"
        Me.picbtnAutoscan.Size = New System.Drawing.Size(212, 23)
        Me.picbtnAutoscan.TabIndex = 0
        Me.picbtnAutoscan.Visible = False
        '
        'picbtnScreenToStudents
        '
        Me.picbtnScreenToStudents.BackColor = System.Drawing.Color.White
        Me.picbtnScreenToStudents.ButtonDisabledPicture = Nothing
        Me.picbtnScreenToStudents.ButtonDownPicture = Nothing
        Me.picbtnScreenToStudents.ButtonState = False
        Me.picbtnScreenToStudents.ButtonUpPicture = Nothing
        Me.picbtnScreenToStudents.ButtonUpStatus = 0
        Me.picbtnScreenToStudents.Caption = "Caption"
        Me.picbtnScreenToStudents.CharSet = CType(0, Byte)
        Me.picbtnScreenToStudents.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picbtnScreenToStudents.ForeColorUp = 15592941
        Me.picbtnScreenToStudents.Location = New System.Drawing.Point(0, 33)
        Me.picbtnScreenToStudents.MouseIconPicture = Nothing
        Me.picbtnScreenToStudents.Name = "picbtnScreenToStudents"
        Me.picbtnScreenToStudents.Size = New System.Drawing.Size(212, 23)
        Me.picbtnScreenToStudents.TabIndex = 0
        '
        'Timer1
        '
        '
        'frmScreenMenuSession
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(220, 242)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmScreenMenuSession"
        Me.ShowInTaskbar = False
        Me.Text = "frmScreenMenu"
        Me.Panel1.ResumeLayout(False)
        CType(Me.picbtnClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBtnSendFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picbtnLockStudents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picbtnViewStudent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picbtnModelStudent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picbtnThumbnails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picbtnAutoscan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picbtnScreenToStudents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picbtnScreenToStudents As Lab100_GUI.Lab100PicButton
    Friend WithEvents picbtnClose As Lab100_GUI.Lab100PicButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents picbtnModelStudent As Lab100_GUI.Lab100PicButton
    Friend WithEvents picbtnThumbnails As Lab100_GUI.Lab100PicButton
    Friend WithEvents picbtnAutoscan As Lab100_GUI.Lab100PicButton
    Friend WithEvents picbtnViewStudent As Lab100_GUI.Lab100PicButton
    Friend WithEvents picbtnLockStudents As Lab100_GUI.Lab100PicButton
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picBtnSendFile As Lab100_GUI.Lab100PicButton
End Class
