Partial Class frmDigiLab
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDigiLab))
        '
        '_picTeacherCallOrder_0
        '
        Me._picTeacherCallOrder_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picTeacherCallOrder_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picTeacherCallOrder.SetIndex(Me._picTeacherCallOrder_0, CType(0, Short))
        Me._picTeacherCallOrder_0.Location = New System.Drawing.Point(48, 104)
        Me._picTeacherCallOrder_0.Name = "_picTeacherCallOrder_0"
        Me._picTeacherCallOrder_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picTeacherCallOrder_0.Size = New System.Drawing.Size(17, 17)
        Me._picTeacherCallOrder_0.TabIndex = 28
        Me._picTeacherCallOrder_0.TabStop = True
        Me._picTeacherCallOrder_0.Visible = False
        '
        '_lblTeacherCallOrder_0
        '
        Me._lblTeacherCallOrder_0.BackColor = System.Drawing.Color.Transparent
        Me._lblTeacherCallOrder_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblTeacherCallOrder_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTeacherCallOrder_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTeacherCallOrder.SetIndex(Me._lblTeacherCallOrder_0, CType(0, Short))
        Me._lblTeacherCallOrder_0.Location = New System.Drawing.Point(0, 0)
        Me._lblTeacherCallOrder_0.Name = "_lblTeacherCallOrder_0"
        Me._lblTeacherCallOrder_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblTeacherCallOrder_0.Size = New System.Drawing.Size(17, 17)
        Me._lblTeacherCallOrder_0.TabIndex = 29
        Me._lblTeacherCallOrder_0.Text = "00"
        '
        '_picTick_0
        '
        Me._picTick_0.BackColor = System.Drawing.SystemColors.Window
        Me._picTick_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picTick_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._picTick_0.Image = CType(resources.GetObject("_picTick_0.Image"), System.Drawing.Image)
        Me.picTick.SetIndex(Me._picTick_0, CType(0, Short))
        Me._picTick_0.Location = New System.Drawing.Point(56, 128)
        Me._picTick_0.Name = "_picTick_0"
        Me._picTick_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picTick_0.Size = New System.Drawing.Size(12, 13)
        Me._picTick_0.TabIndex = 27
        Me._picTick_0.TabStop = False
        Me._picTick_0.Visible = False
        '
        '_txtStudentColor_0
        '
        Me._txtStudentColor_0.AcceptsReturn = True
        Me._txtStudentColor_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtStudentColor_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtStudentColor_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtStudentColor_0.Enabled = False
        Me._txtStudentColor_0.Font = New System.Drawing.Font("Arial", 2.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._txtStudentColor_0.ForeColor = System.Drawing.Color.Black
        Me.txtStudentColor.SetIndex(Me._txtStudentColor_0, CType(0, Short))
        Me._txtStudentColor_0.Location = New System.Drawing.Point(20, 168)
        Me._txtStudentColor_0.MaxLength = 0
        Me._txtStudentColor_0.Name = "_txtStudentColor_0"
        Me._txtStudentColor_0.ReadOnly = True
        Me._txtStudentColor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtStudentColor_0.Size = New System.Drawing.Size(14, 14)
        Me._txtStudentColor_0.TabIndex = 24
        Me._txtStudentColor_0.TabStop = False
        Me._txtStudentColor_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtStudentColor_0.Visible = False
        '
        'txtEventViewer
        '
        Me.txtEventViewer.AcceptsReturn = True
        Me.txtEventViewer.BackColor = System.Drawing.SystemColors.Window
        Me.txtEventViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEventViewer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEventViewer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtEventViewer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEventViewer.Location = New System.Drawing.Point(0, 400)
        Me.txtEventViewer.MaxLength = 0
        Me.txtEventViewer.Multiline = True
        Me.txtEventViewer.Name = "txtEventViewer"
        Me.txtEventViewer.ReadOnly = True
        Me.txtEventViewer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEventViewer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEventViewer.Size = New System.Drawing.Size(353, 97)
        Me.txtEventViewer.TabIndex = 23
        Me.txtEventViewer.TabStop = False
        Me.txtEventViewer.Text = "Text1"
        Me.txtEventViewer.Visible = False
        '
        '_picStudent_0
        '
        Me._picStudent_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(238, Byte), Integer))
        Me._picStudent_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._picStudent_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picStudent_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._picStudent_0.Image = CType(resources.GetObject("_picStudent_0.Image"), System.Drawing.Image)
        Me.picStudent.SetIndex(Me._picStudent_0, CType(0, Short))
        Me._picStudent_0.Location = New System.Drawing.Point(8, 104)
        Me._picStudent_0.Name = "_picStudent_0"
        Me._picStudent_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picStudent_0.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._picStudent_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._picStudent_0.TabIndex = 14
        Me._picStudent_0.TabStop = False
        Me._picStudent_0.Visible = False
        '
        '_lblStudentName_0
        '
        Me.lblStudentName.SetIndex(Me._lblStudentName_0, CType(0, Short))
        Me._lblStudentName_0.Location = New System.Drawing.Point(16, 144)
        Me._lblStudentName_0.Name = "_lblStudentName_0"
        Me._lblStudentName_0.Size = New System.Drawing.Size(97, 17)
        Me._lblStudentName_0.TabIndex = 30
        '
        'lblClassCaption
        '
        Me.lblClassCaption.AutoSize = True
        Me.lblClassCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblClassCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblClassCaption.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClassCaption.ForeColor = System.Drawing.Color.White
        Me.lblClassCaption.Location = New System.Drawing.Point(430, 416)
        Me.lblClassCaption.Name = "lblClassCaption"
        Me.lblClassCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblClassCaption.Size = New System.Drawing.Size(109, 25)
        Me.lblClassCaption.TabIndex = 16
        Me.lblClassCaption.Text = "lblTeacher"
        '
        'txtStudentName
        '
        Me.txtStudentName.Location = New System.Drawing.Point(285, 347)
        Me.txtStudentName.Name = "txtStudentName"
        Me.txtStudentName.Size = New System.Drawing.Size(153, 32)
        Me.txtStudentName.TabIndex = 32
        Me.txtStudentName.Visible = False
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.Controls.Add(Me.lblHelp)
        Me.picHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.picHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picHelp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picHelp.Location = New System.Drawing.Point(1082, 24)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picHelp.Size = New System.Drawing.Size(52, 52)
        Me.picHelp.TabIndex = 11
        Me.picHelp.TabStop = False
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHelp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.ForeColor = System.Drawing.Color.White
        Me.lblHelp.Location = New System.Drawing.Point(0, 32)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHelp.Size = New System.Drawing.Size(52, 17)
        Me.lblHelp.TabIndex = 12
        Me.lblHelp.Text = "lblHelp"
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picRecStatuses
        '
        Me.picRecStatuses.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picRecStatuses.BackgroundImage = CType(resources.GetObject("picRecStatuses.BackgroundImage"), System.Drawing.Image)
        Me.picRecStatuses.Controls.Add(Me.lblRecStatuses)
        Me.picRecStatuses.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRecStatuses.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picRecStatuses.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picRecStatuses.Location = New System.Drawing.Point(962, 24)
        Me.picRecStatuses.Name = "picRecStatuses"
        Me.picRecStatuses.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRecStatuses.Size = New System.Drawing.Size(114, 52)
        Me.picRecStatuses.TabIndex = 8
        Me.picRecStatuses.TabStop = False
        '
        'lblRecStatuses
        '
        Me.lblRecStatuses.AutoSize = True
        Me.lblRecStatuses.BackColor = System.Drawing.Color.Transparent
        Me.lblRecStatuses.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRecStatuses.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecStatuses.ForeColor = System.Drawing.Color.White
        Me.lblRecStatuses.Location = New System.Drawing.Point(0, 32)
        Me.lblRecStatuses.Name = "lblRecStatuses"
        Me.lblRecStatuses.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecStatuses.Size = New System.Drawing.Size(199, 30)
        Me.lblRecStatuses.TabIndex = 10
        Me.lblRecStatuses.Text = "lblRecStatuses"
        Me.lblRecStatuses.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picAllCall
        '
        Me.picAllCall.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picAllCall.BackgroundImage = CType(resources.GetObject("picAllCall.BackgroundImage"), System.Drawing.Image)
        Me.picAllCall.Controls.Add(Me.lblAllCall)
        Me.picAllCall.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAllCall.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAllCall.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAllCall.Location = New System.Drawing.Point(836, 24)
        Me.picAllCall.Name = "picAllCall"
        Me.picAllCall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAllCall.Size = New System.Drawing.Size(114, 52)
        Me.picAllCall.TabIndex = 7
        Me.picAllCall.TabStop = False
        '
        'lblAllCall
        '
        Me.lblAllCall.BackColor = System.Drawing.Color.Transparent
        Me.lblAllCall.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAllCall.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllCall.ForeColor = System.Drawing.Color.White
        Me.lblAllCall.Location = New System.Drawing.Point(0, 32)
        Me.lblAllCall.Name = "lblAllCall"
        Me.lblAllCall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAllCall.Size = New System.Drawing.Size(114, 17)
        Me.lblAllCall.TabIndex = 9
        Me.lblAllCall.Text = "lblAllCall"
        Me.lblAllCall.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picAttendance
        '
        Me.picAttendance.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picAttendance.BackgroundImage = CType(resources.GetObject("picAttendance.BackgroundImage"), System.Drawing.Image)
        Me.picAttendance.Controls.Add(Me.lblAttendance)
        Me.picAttendance.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAttendance.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAttendance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAttendance.Location = New System.Drawing.Point(416, 24)
        Me.picAttendance.Name = "picAttendance"
        Me.picAttendance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAttendance.Size = New System.Drawing.Size(100, 52)
        Me.picAttendance.TabIndex = 1
        Me.picAttendance.TabStop = False
        '
        'lblAttendance
        '
        Me.lblAttendance.BackColor = System.Drawing.Color.Transparent
        Me.lblAttendance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAttendance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttendance.ForeColor = System.Drawing.Color.White
        Me.lblAttendance.Location = New System.Drawing.Point(0, 32)
        Me.lblAttendance.Name = "lblAttendance"
        Me.lblAttendance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAttendance.Size = New System.Drawing.Size(100, 17)
        Me.lblAttendance.TabIndex = 4
        Me.lblAttendance.Text = "lblAttendance"
        Me.lblAttendance.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picTeacherClass
        '
        Me.picTeacherClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picTeacherClass.BackgroundImage = CType(resources.GetObject("picTeacherClass.BackgroundImage"), System.Drawing.Image)
        Me.picTeacherClass.Controls.Add(Me.lblTeacherClass)
        Me.picTeacherClass.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTeacherClass.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.picTeacherClass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picTeacherClass.Location = New System.Drawing.Point(280, 24)
        Me.picTeacherClass.Name = "picTeacherClass"
        Me.picTeacherClass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTeacherClass.Size = New System.Drawing.Size(130, 52)
        Me.picTeacherClass.TabIndex = 0
        Me.picTeacherClass.TabStop = False
        '
        'lblTeacherClass
        '
        Me.lblTeacherClass.BackColor = System.Drawing.Color.Transparent
        Me.lblTeacherClass.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTeacherClass.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeacherClass.ForeColor = System.Drawing.Color.White
        Me.lblTeacherClass.Location = New System.Drawing.Point(0, 32)
        Me.lblTeacherClass.Name = "lblTeacherClass"
        Me.lblTeacherClass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTeacherClass.Size = New System.Drawing.Size(130, 17)
        Me.lblTeacherClass.TabIndex = 3
        Me.lblTeacherClass.Text = "lblTeacherClass"
        Me.lblTeacherClass.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picOnTheAir
        '
        Me.picOnTheAir.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picOnTheAir.Cursor = System.Windows.Forms.Cursors.Default
        Me.picOnTheAir.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picOnTheAir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picOnTheAir.Image = CType(resources.GetObject("picOnTheAir.Image"), System.Drawing.Image)
        Me.picOnTheAir.Location = New System.Drawing.Point(648, 24)
        Me.picOnTheAir.Name = "picOnTheAir"
        Me.picOnTheAir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picOnTheAir.Size = New System.Drawing.Size(73, 52)
        Me.picOnTheAir.TabIndex = 6
        Me.picOnTheAir.TabStop = False
        '
        '_imgBtn500_3
        '
        Me._imgBtn500_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn500_3.Image = CType(resources.GetObject("_imgBtn500_3.Image"), System.Drawing.Image)
        Me.imgBtn500.SetIndex(Me._imgBtn500_3, CType(3, Short))
        Me._imgBtn500_3.Location = New System.Drawing.Point(1184, 200)
        Me._imgBtn500_3.Name = "_imgBtn500_3"
        Me._imgBtn500_3.Size = New System.Drawing.Size(48, 19)
        Me._imgBtn500_3.TabIndex = 34
        Me._imgBtn500_3.TabStop = False
        Me._imgBtn500_3.Visible = False
        '
        '_imgBtn500_2
        '
        Me._imgBtn500_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn500_2.Image = CType(resources.GetObject("_imgBtn500_2.Image"), System.Drawing.Image)
        Me.imgBtn500.SetIndex(Me._imgBtn500_2, CType(2, Short))
        Me._imgBtn500_2.Location = New System.Drawing.Point(1128, 200)
        Me._imgBtn500_2.Name = "_imgBtn500_2"
        Me._imgBtn500_2.Size = New System.Drawing.Size(48, 19)
        Me._imgBtn500_2.TabIndex = FIXED_HEIGHT_OFFSET
        Me._imgBtn500_2.TabStop = False
        Me._imgBtn500_2.Visible = False
        '
        '_imgBtn500_1
        '
        Me._imgBtn500_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn500_1.Image = CType(resources.GetObject("_imgBtn500_1.Image"), System.Drawing.Image)
        Me.imgBtn500.SetIndex(Me._imgBtn500_1, CType(1, Short))
        Me._imgBtn500_1.Location = New System.Drawing.Point(1072, 200)
        Me._imgBtn500_1.Name = "_imgBtn500_1"
        Me._imgBtn500_1.Size = New System.Drawing.Size(48, 19)
        Me._imgBtn500_1.TabIndex = 36
        Me._imgBtn500_1.TabStop = False
        Me._imgBtn500_1.Visible = False
        '
        '_imgBtn500_0
        '
        Me._imgBtn500_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn500_0.Image = CType(resources.GetObject("_imgBtn500_0.Image"), System.Drawing.Image)
        Me.imgBtn500.SetIndex(Me._imgBtn500_0, CType(0, Short))
        Me._imgBtn500_0.Location = New System.Drawing.Point(1020, 200)
        Me._imgBtn500_0.Name = "_imgBtn500_0"
        Me._imgBtn500_0.Size = New System.Drawing.Size(48, 19)
        Me._imgBtn500_0.TabIndex = 37
        Me._imgBtn500_0.TabStop = False
        Me._imgBtn500_0.Visible = False
        '
        '_imgBtn500_old_3
        '
        Me._imgBtn500_old_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn500_old_3.Image = CType(resources.GetObject("_imgBtn500_old_3.Image"), System.Drawing.Image)
        Me.imgBtn500_old.SetIndex(Me._imgBtn500_old_3, CType(3, Short))
        Me._imgBtn500_old_3.Location = New System.Drawing.Point(1184, 180)
        Me._imgBtn500_old_3.Name = "_imgBtn500_old_3"
        Me._imgBtn500_old_3.Size = New System.Drawing.Size(36, 19)
        Me._imgBtn500_old_3.TabIndex = 38
        Me._imgBtn500_old_3.TabStop = False
        Me._imgBtn500_old_3.Visible = False
        '
        '_imgBtn500_old_2
        '
        Me._imgBtn500_old_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn500_old_2.Image = CType(resources.GetObject("_imgBtn500_old_2.Image"), System.Drawing.Image)
        Me.imgBtn500_old.SetIndex(Me._imgBtn500_old_2, CType(2, Short))
        Me._imgBtn500_old_2.Location = New System.Drawing.Point(1128, 180)
        Me._imgBtn500_old_2.Name = "_imgBtn500_old_2"
        Me._imgBtn500_old_2.Size = New System.Drawing.Size(36, 19)
        Me._imgBtn500_old_2.TabIndex = 39
        Me._imgBtn500_old_2.TabStop = False
        Me._imgBtn500_old_2.Visible = False
        '
        '_imgBtn500_old_1
        '
        Me._imgBtn500_old_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn500_old_1.Image = CType(resources.GetObject("_imgBtn500_old_1.Image"), System.Drawing.Image)
        Me.imgBtn500_old.SetIndex(Me._imgBtn500_old_1, CType(1, Short))
        Me._imgBtn500_old_1.Location = New System.Drawing.Point(1072, 180)
        Me._imgBtn500_old_1.Name = "_imgBtn500_old_1"
        Me._imgBtn500_old_1.Size = New System.Drawing.Size(36, 19)
        Me._imgBtn500_old_1.TabIndex = STATUSBAR_HEIGHT
        Me._imgBtn500_old_1.TabStop = False
        Me._imgBtn500_old_1.Visible = False
        '
        '_imgBtn500_old_0
        '
        Me._imgBtn500_old_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn500_old_0.Image = CType(resources.GetObject("_imgBtn500_old_0.Image"), System.Drawing.Image)
        Me.imgBtn500_old.SetIndex(Me._imgBtn500_old_0, CType(0, Short))
        Me._imgBtn500_old_0.Location = New System.Drawing.Point(1020, 180)
        Me._imgBtn500_old_0.Name = "_imgBtn500_old_0"
        Me._imgBtn500_old_0.Size = New System.Drawing.Size(36, 19)
        Me._imgBtn500_old_0.TabIndex = 41
        Me._imgBtn500_old_0.TabStop = False
        Me._imgBtn500_old_0.Visible = False
        '
        '_imgBtnSesCall_Small_3
        '
        Me._imgBtnSesCall_Small_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnSesCall_Small_3.Image = CType(resources.GetObject("_imgBtnSesCall_Small_3.Image"), System.Drawing.Image)
        Me.imgBtnSesCall_Small.SetIndex(Me._imgBtnSesCall_Small_3, CType(3, Short))
        Me._imgBtnSesCall_Small_3.Location = New System.Drawing.Point(1032, 548)
        Me._imgBtnSesCall_Small_3.Name = "_imgBtnSesCall_Small_3"
        Me._imgBtnSesCall_Small_3.Size = New System.Drawing.Size(135, 19)
        Me._imgBtnSesCall_Small_3.TabIndex = 42
        Me._imgBtnSesCall_Small_3.TabStop = False
        Me._imgBtnSesCall_Small_3.Visible = False
        '
        '_imgBtnSesCall_Small_2
        '
        Me._imgBtnSesCall_Small_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnSesCall_Small_2.Image = CType(resources.GetObject("_imgBtnSesCall_Small_2.Image"), System.Drawing.Image)
        Me.imgBtnSesCall_Small.SetIndex(Me._imgBtnSesCall_Small_2, CType(2, Short))
        Me._imgBtnSesCall_Small_2.Location = New System.Drawing.Point(1032, 524)
        Me._imgBtnSesCall_Small_2.Name = "_imgBtnSesCall_Small_2"
        Me._imgBtnSesCall_Small_2.Size = New System.Drawing.Size(135, 19)
        Me._imgBtnSesCall_Small_2.TabIndex = 43
        Me._imgBtnSesCall_Small_2.TabStop = False
        Me._imgBtnSesCall_Small_2.Visible = False
        '
        '_imgBtnSesCall_Small_1
        '
        Me._imgBtnSesCall_Small_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnSesCall_Small_1.Image = CType(resources.GetObject("_imgBtnSesCall_Small_1.Image"), System.Drawing.Image)
        Me.imgBtnSesCall_Small.SetIndex(Me._imgBtnSesCall_Small_1, CType(1, Short))
        Me._imgBtnSesCall_Small_1.Location = New System.Drawing.Point(1032, 500)
        Me._imgBtnSesCall_Small_1.Name = "_imgBtnSesCall_Small_1"
        Me._imgBtnSesCall_Small_1.Size = New System.Drawing.Size(135, 19)
        Me._imgBtnSesCall_Small_1.TabIndex = 44
        Me._imgBtnSesCall_Small_1.TabStop = False
        Me._imgBtnSesCall_Small_1.Visible = False
        '
        '_imgBtnSesCall_Small_0
        '
        Me._imgBtnSesCall_Small_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnSesCall_Small_0.Image = CType(resources.GetObject("_imgBtnSesCall_Small_0.Image"), System.Drawing.Image)
        Me.imgBtnSesCall_Small.SetIndex(Me._imgBtnSesCall_Small_0, CType(0, Short))
        Me._imgBtnSesCall_Small_0.Location = New System.Drawing.Point(1032, 476)
        Me._imgBtnSesCall_Small_0.Name = "_imgBtnSesCall_Small_0"
        Me._imgBtnSesCall_Small_0.Size = New System.Drawing.Size(135, 19)
        Me._imgBtnSesCall_Small_0.TabIndex = 45
        Me._imgBtnSesCall_Small_0.TabStop = False
        Me._imgBtnSesCall_Small_0.Visible = False
        '
        '_imgStud_big_8
        '
        Me._imgStud_big_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_8.Image = CType(resources.GetObject("_imgStud_big_8.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_8, CType(8, Short))
        Me._imgStud_big_8.Location = New System.Drawing.Point(1184, 620)
        Me._imgStud_big_8.Name = "_imgStud_big_8"
        Me._imgStud_big_8.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_8.TabIndex = 46
        Me._imgStud_big_8.TabStop = False
        Me._imgStud_big_8.Visible = False
        '
        '_imgStudRec_big_7
        '
        Me._imgStudRec_big_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_7.Image = CType(resources.GetObject("_imgStudRec_big_7.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_7, CType(7, Short))
        Me._imgStudRec_big_7.Location = New System.Drawing.Point(1184, 740)
        Me._imgStudRec_big_7.Name = "_imgStudRec_big_7"
        Me._imgStudRec_big_7.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_7.TabIndex = 47
        Me._imgStudRec_big_7.TabStop = False
        Me._imgStudRec_big_7.Visible = False
        '
        '_imgStudRec_big_6
        '
        Me._imgStudRec_big_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_6.Image = CType(resources.GetObject("_imgStudRec_big_6.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_6, CType(6, Short))
        Me._imgStudRec_big_6.Location = New System.Drawing.Point(1116, 740)
        Me._imgStudRec_big_6.Name = "_imgStudRec_big_6"
        Me._imgStudRec_big_6.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_6.TabIndex = 48
        Me._imgStudRec_big_6.TabStop = False
        Me._imgStudRec_big_6.Visible = False
        '
        '_imgStudRec_big_5
        '
        Me._imgStudRec_big_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_5.Image = CType(resources.GetObject("_imgStudRec_big_5.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_5, CType(5, Short))
        Me._imgStudRec_big_5.Location = New System.Drawing.Point(1048, 740)
        Me._imgStudRec_big_5.Name = "_imgStudRec_big_5"
        Me._imgStudRec_big_5.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_5.TabIndex = 49
        Me._imgStudRec_big_5.TabStop = False
        Me._imgStudRec_big_5.Visible = False
        '
        '_imgStudRec_big_4
        '
        Me._imgStudRec_big_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_4.Image = CType(resources.GetObject("_imgStudRec_big_4.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_4, CType(4, Short))
        Me._imgStudRec_big_4.Location = New System.Drawing.Point(980, 740)
        Me._imgStudRec_big_4.Name = "_imgStudRec_big_4"
        Me._imgStudRec_big_4.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_4.TabIndex = 50
        Me._imgStudRec_big_4.TabStop = False
        Me._imgStudRec_big_4.Visible = False
        '
        '_imgStudRec_big_3
        '
        Me._imgStudRec_big_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_3.Image = CType(resources.GetObject("_imgStudRec_big_3.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_3, CType(3, Short))
        Me._imgStudRec_big_3.Location = New System.Drawing.Point(912, 740)
        Me._imgStudRec_big_3.Name = "_imgStudRec_big_3"
        Me._imgStudRec_big_3.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_3.TabIndex = 51
        Me._imgStudRec_big_3.TabStop = False
        Me._imgStudRec_big_3.Visible = False
        '
        '_imgStudRec_big_2
        '
        Me._imgStudRec_big_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_2.Image = CType(resources.GetObject("_imgStudRec_big_2.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_2, CType(2, Short))
        Me._imgStudRec_big_2.Location = New System.Drawing.Point(844, 740)
        Me._imgStudRec_big_2.Name = "_imgStudRec_big_2"
        Me._imgStudRec_big_2.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_2.TabIndex = 52
        Me._imgStudRec_big_2.TabStop = False
        Me._imgStudRec_big_2.Visible = False
        '
        '_imgStudRec_big_1
        '
        Me._imgStudRec_big_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_1.Image = CType(resources.GetObject("_imgStudRec_big_1.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_1, CType(1, Short))
        Me._imgStudRec_big_1.Location = New System.Drawing.Point(776, 740)
        Me._imgStudRec_big_1.Name = "_imgStudRec_big_1"
        Me._imgStudRec_big_1.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_1.TabIndex = 53
        Me._imgStudRec_big_1.TabStop = False
        Me._imgStudRec_big_1.Visible = False
        '
        '_imgStudRec_big_0
        '
        Me._imgStudRec_big_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_big_0.Image = CType(resources.GetObject("_imgStudRec_big_0.Image"), System.Drawing.Image)
        Me.imgStudRec_big.SetIndex(Me._imgStudRec_big_0, CType(0, Short))
        Me._imgStudRec_big_0.Location = New System.Drawing.Point(708, 740)
        Me._imgStudRec_big_0.Name = "_imgStudRec_big_0"
        Me._imgStudRec_big_0.Size = New System.Drawing.Size(64, 57)
        Me._imgStudRec_big_0.TabIndex = 54
        Me._imgStudRec_big_0.TabStop = False
        Me._imgStudRec_big_0.Visible = False
        '
        '_imgStud_big_7
        '
        Me._imgStud_big_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_7.Image = CType(resources.GetObject("_imgStud_big_7.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_7, CType(7, Short))
        Me._imgStud_big_7.Location = New System.Drawing.Point(1184, 680)
        Me._imgStud_big_7.Name = "_imgStud_big_7"
        Me._imgStud_big_7.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_7.TabIndex = 55
        Me._imgStud_big_7.TabStop = False
        Me._imgStud_big_7.Visible = False
        '
        '_imgStud_big_6
        '
        Me._imgStud_big_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_6.Image = CType(resources.GetObject("_imgStud_big_6.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_6, CType(6, Short))
        Me._imgStud_big_6.Location = New System.Drawing.Point(1116, 680)
        Me._imgStud_big_6.Name = "_imgStud_big_6"
        Me._imgStud_big_6.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_6.TabIndex = 56
        Me._imgStud_big_6.TabStop = False
        Me._imgStud_big_6.Visible = False
        '
        '_imgStud_big_5
        '
        Me._imgStud_big_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_5.Image = CType(resources.GetObject("_imgStud_big_5.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_5, CType(5, Short))
        Me._imgStud_big_5.Location = New System.Drawing.Point(1048, 680)
        Me._imgStud_big_5.Name = "_imgStud_big_5"
        Me._imgStud_big_5.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_5.TabIndex = 57
        Me._imgStud_big_5.TabStop = False
        Me._imgStud_big_5.Visible = False
        '
        '_imgStud_big_4
        '
        Me._imgStud_big_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_4.Image = CType(resources.GetObject("_imgStud_big_4.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_4, CType(4, Short))
        Me._imgStud_big_4.Location = New System.Drawing.Point(980, 680)
        Me._imgStud_big_4.Name = "_imgStud_big_4"
        Me._imgStud_big_4.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_4.TabIndex = 58
        Me._imgStud_big_4.TabStop = False
        Me._imgStud_big_4.Visible = False
        '
        '_imgStud_big_3
        '
        Me._imgStud_big_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_3.Image = CType(resources.GetObject("_imgStud_big_3.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_3, CType(3, Short))
        Me._imgStud_big_3.Location = New System.Drawing.Point(912, 680)
        Me._imgStud_big_3.Name = "_imgStud_big_3"
        Me._imgStud_big_3.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_3.TabIndex = 59
        Me._imgStud_big_3.TabStop = False
        Me._imgStud_big_3.Visible = False
        '
        '_imgStud_big_2
        '
        Me._imgStud_big_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_2.Image = CType(resources.GetObject("_imgStud_big_2.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_2, CType(2, Short))
        Me._imgStud_big_2.Location = New System.Drawing.Point(844, 680)
        Me._imgStud_big_2.Name = "_imgStud_big_2"
        Me._imgStud_big_2.Size = New System.Drawing.Size(64, 57)
        Me._imgStud_big_2.TabIndex = 60
        Me._imgStud_big_2.TabStop = False
        Me._imgStud_big_2.Visible = False
        '
        '_imgStud_big_1
        '
        Me._imgStud_big_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_1.Image = CType(resources.GetObject("_imgStud_big_1.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_1, CType(1, Short))
        Me._imgStud_big_1.Location = New System.Drawing.Point(776, 680)
        Me._imgStud_big_1.Name = "_imgStud_big_1"
        Me._imgStud_big_1.Size = New System.Drawing.Size(64, 56)
        Me._imgStud_big_1.TabIndex = 61
        Me._imgStud_big_1.TabStop = False
        Me._imgStud_big_1.Visible = False
        '
        '_imgStud_big_0
        '
        Me._imgStud_big_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_big_0.Image = CType(resources.GetObject("_imgStud_big_0.Image"), System.Drawing.Image)
        Me.imgStud_big.SetIndex(Me._imgStud_big_0, CType(0, Short))
        Me._imgStud_big_0.Location = New System.Drawing.Point(708, 680)
        Me._imgStud_big_0.Name = "_imgStud_big_0"
        Me._imgStud_big_0.Size = New System.Drawing.Size(64, 56)
        Me._imgStud_big_0.TabIndex = 62
        Me._imgStud_big_0.TabStop = False
        Me._imgStud_big_0.Visible = False
        '
        'imgStretch_classroomup
        '
        Me.imgStretch_classroomup.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStretch_classroomup.Image = CType(resources.GetObject("imgStretch_classroomup.Image"), System.Drawing.Image)
        Me.imgStretch_classroomup.Location = New System.Drawing.Point(702, 621)
        Me.imgStretch_classroomup.Name = "imgStretch_classroomup"
        Me.imgStretch_classroomup.Size = New System.Drawing.Size(19, 5)
        Me.imgStretch_classroomup.TabIndex = 63
        Me.imgStretch_classroomup.TabStop = False
        '
        'imgStretch_session
        '
        Me.imgStretch_session.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStretch_session.Image = CType(resources.GetObject("imgStretch_session.Image"), System.Drawing.Image)
        Me.imgStretch_session.Location = New System.Drawing.Point(464, 604)
        Me.imgStretch_session.Name = "imgStretch_session"
        Me.imgStretch_session.Size = New System.Drawing.Size(258, 11)
        Me.imgStretch_session.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgStretch_session.TabIndex = 64
        Me.imgStretch_session.TabStop = False
        '
        '_imgBtnGreen3300_3
        '
        Me._imgBtnGreen3300_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnGreen3300_3.Image = CType(resources.GetObject("_imgBtnGreen3300_3.Image"), System.Drawing.Image)
        Me.imgBtnGreen3300.SetIndex(Me._imgBtnGreen3300_3, CType(3, Short))
        Me._imgBtnGreen3300_3.Location = New System.Drawing.Point(1028, 448)
        Me._imgBtnGreen3300_3.Name = "_imgBtnGreen3300_3"
        Me._imgBtnGreen3300_3.Size = New System.Drawing.Size(217, 19)
        Me._imgBtnGreen3300_3.TabIndex = 65
        Me._imgBtnGreen3300_3.TabStop = False
        Me._imgBtnGreen3300_3.Visible = False
        '
        '_imgBtnGreen3300_2
        '
        Me._imgBtnGreen3300_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnGreen3300_2.Image = CType(resources.GetObject("_imgBtnGreen3300_2.Image"), System.Drawing.Image)
        Me.imgBtnGreen3300.SetIndex(Me._imgBtnGreen3300_2, CType(2, Short))
        Me._imgBtnGreen3300_2.Location = New System.Drawing.Point(1020, 440)
        Me._imgBtnGreen3300_2.Name = "_imgBtnGreen3300_2"
        Me._imgBtnGreen3300_2.Size = New System.Drawing.Size(217, 19)
        Me._imgBtnGreen3300_2.TabIndex = 66
        Me._imgBtnGreen3300_2.TabStop = False
        Me._imgBtnGreen3300_2.Visible = False
        '
        '_imgBtnGreen3300_1
        '
        Me._imgBtnGreen3300_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnGreen3300_1.Image = CType(resources.GetObject("_imgBtnGreen3300_1.Image"), System.Drawing.Image)
        Me.imgBtnGreen3300.SetIndex(Me._imgBtnGreen3300_1, CType(1, Short))
        Me._imgBtnGreen3300_1.Location = New System.Drawing.Point(1016, 436)
        Me._imgBtnGreen3300_1.Name = "_imgBtnGreen3300_1"
        Me._imgBtnGreen3300_1.Size = New System.Drawing.Size(217, 19)
        Me._imgBtnGreen3300_1.TabIndex = 67
        Me._imgBtnGreen3300_1.TabStop = False
        Me._imgBtnGreen3300_1.Visible = False
        '
        '_imgBtnGreen3300_0
        '
        Me._imgBtnGreen3300_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnGreen3300_0.Image = CType(resources.GetObject("_imgBtnGreen3300_0.Image"), System.Drawing.Image)
        Me.imgBtnGreen3300.SetIndex(Me._imgBtnGreen3300_0, CType(0, Short))
        Me._imgBtnGreen3300_0.Location = New System.Drawing.Point(1012, 428)
        Me._imgBtnGreen3300_0.Name = "_imgBtnGreen3300_0"
        Me._imgBtnGreen3300_0.Size = New System.Drawing.Size(217, 19)
        Me._imgBtnGreen3300_0.TabIndex = 68
        Me._imgBtnGreen3300_0.TabStop = False
        Me._imgBtnGreen3300_0.Visible = False
        '
        '_imgScrollArrowDown_1
        '
        Me._imgScrollArrowDown_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgScrollArrowDown_1.Image = CType(resources.GetObject("_imgScrollArrowDown_1.Image"), System.Drawing.Image)
        Me.imgScrollArrowDown.SetIndex(Me._imgScrollArrowDown_1, CType(1, Short))
        Me._imgScrollArrowDown_1.Location = New System.Drawing.Point(181, 675)
        Me._imgScrollArrowDown_1.Name = "_imgScrollArrowDown_1"
        Me._imgScrollArrowDown_1.Size = New System.Drawing.Size(6, 8)
        Me._imgScrollArrowDown_1.TabIndex = 69
        Me._imgScrollArrowDown_1.TabStop = False
        Me._imgScrollArrowDown_1.Visible = False
        '
        '_imgScrollArrowDown_0
        '
        Me._imgScrollArrowDown_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgScrollArrowDown_0.Image = CType(resources.GetObject("_imgScrollArrowDown_0.Image"), System.Drawing.Image)
        Me.imgScrollArrowDown.SetIndex(Me._imgScrollArrowDown_0, CType(0, Short))
        Me._imgScrollArrowDown_0.Location = New System.Drawing.Point(172, 674)
        Me._imgScrollArrowDown_0.Name = "_imgScrollArrowDown_0"
        Me._imgScrollArrowDown_0.Size = New System.Drawing.Size(6, 8)
        Me._imgScrollArrowDown_0.TabIndex = 70
        Me._imgScrollArrowDown_0.TabStop = False
        Me._imgScrollArrowDown_0.Visible = False
        '
        '_imgScrollArrowUp_0
        '
        Me._imgScrollArrowUp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgScrollArrowUp_0.Image = CType(resources.GetObject("_imgScrollArrowUp_0.Image"), System.Drawing.Image)
        Me.imgScrollArrowUp.SetIndex(Me._imgScrollArrowUp_0, CType(0, Short))
        Me._imgScrollArrowUp_0.Location = New System.Drawing.Point(154, 674)
        Me._imgScrollArrowUp_0.Name = "_imgScrollArrowUp_0"
        Me._imgScrollArrowUp_0.Size = New System.Drawing.Size(6, 8)
        Me._imgScrollArrowUp_0.TabIndex = 71
        Me._imgScrollArrowUp_0.TabStop = False
        Me._imgScrollArrowUp_0.Visible = False
        '
        '_imgScrollArrowUp_1
        '
        Me._imgScrollArrowUp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgScrollArrowUp_1.Image = CType(resources.GetObject("_imgScrollArrowUp_1.Image"), System.Drawing.Image)
        Me.imgScrollArrowUp.SetIndex(Me._imgScrollArrowUp_1, CType(1, Short))
        Me._imgScrollArrowUp_1.Location = New System.Drawing.Point(161, 674)
        Me._imgScrollArrowUp_1.Name = "_imgScrollArrowUp_1"
        Me._imgScrollArrowUp_1.Size = New System.Drawing.Size(6, 8)
        Me._imgScrollArrowUp_1.TabIndex = 72
        Me._imgScrollArrowUp_1.TabStop = False
        Me._imgScrollArrowUp_1.Visible = False
        '
        '_imgBtn1250_3
        '
        Me._imgBtn1250_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1250_3.Image = CType(resources.GetObject("_imgBtn1250_3.Image"), System.Drawing.Image)
        Me.imgBtn1250.SetIndex(Me._imgBtn1250_3, CType(3, Short))
        Me._imgBtn1250_3.Location = New System.Drawing.Point(1144, 104)
        Me._imgBtn1250_3.Name = "_imgBtn1250_3"
        Me._imgBtn1250_3.Size = New System.Drawing.Size(83, 19)
        Me._imgBtn1250_3.TabIndex = 73
        Me._imgBtn1250_3.TabStop = False
        Me._imgBtn1250_3.Visible = False
        '
        '_imgBtn1250_2
        '
        Me._imgBtn1250_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1250_2.Image = CType(resources.GetObject("_imgBtn1250_2.Image"), System.Drawing.Image)
        Me.imgBtn1250.SetIndex(Me._imgBtn1250_2, CType(2, Short))
        Me._imgBtn1250_2.Location = New System.Drawing.Point(1136, 96)
        Me._imgBtn1250_2.Name = "_imgBtn1250_2"
        Me._imgBtn1250_2.Size = New System.Drawing.Size(83, 19)
        Me._imgBtn1250_2.TabIndex = 74
        Me._imgBtn1250_2.TabStop = False
        Me._imgBtn1250_2.Visible = False
        '
        '_imgBtn1250_1
        '
        Me._imgBtn1250_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1250_1.Image = CType(resources.GetObject("_imgBtn1250_1.Image"), System.Drawing.Image)
        Me.imgBtn1250.SetIndex(Me._imgBtn1250_1, CType(1, Short))
        Me._imgBtn1250_1.Location = New System.Drawing.Point(1128, 88)
        Me._imgBtn1250_1.Name = "_imgBtn1250_1"
        Me._imgBtn1250_1.Size = New System.Drawing.Size(83, 19)
        Me._imgBtn1250_1.TabIndex = 75
        Me._imgBtn1250_1.TabStop = False
        Me._imgBtn1250_1.Visible = False
        '
        '_imgBtn1250_0
        '
        Me._imgBtn1250_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1250_0.Image = CType(resources.GetObject("_imgBtn1250_0.Image"), System.Drawing.Image)
        Me.imgBtn1250.SetIndex(Me._imgBtn1250_0, CType(0, Short))
        Me._imgBtn1250_0.Location = New System.Drawing.Point(1120, 80)
        Me._imgBtn1250_0.Name = "_imgBtn1250_0"
        Me._imgBtn1250_0.Size = New System.Drawing.Size(83, 19)
        Me._imgBtn1250_0.TabIndex = 76
        Me._imgBtn1250_0.TabStop = False
        Me._imgBtn1250_0.Visible = False
        '
        '_imgBtn1100_3
        '
        Me._imgBtn1100_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1100_3.Image = CType(resources.GetObject("_imgBtn1100_3.Image"), System.Drawing.Image)
        Me.imgBtn1100.SetIndex(Me._imgBtn1100_3, CType(3, Short))
        Me._imgBtn1100_3.Location = New System.Drawing.Point(1176, 152)
        Me._imgBtn1100_3.Name = "_imgBtn1100_3"
        Me._imgBtn1100_3.Size = New System.Drawing.Size(75, 19)
        Me._imgBtn1100_3.TabIndex = 77
        Me._imgBtn1100_3.TabStop = False
        Me._imgBtn1100_3.Visible = False
        '
        '_imgBtn1100_2
        '
        Me._imgBtn1100_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1100_2.Image = CType(resources.GetObject("_imgBtn1100_2.Image"), System.Drawing.Image)
        Me.imgBtn1100.SetIndex(Me._imgBtn1100_2, CType(2, Short))
        Me._imgBtn1100_2.Location = New System.Drawing.Point(1168, 144)
        Me._imgBtn1100_2.Name = "_imgBtn1100_2"
        Me._imgBtn1100_2.Size = New System.Drawing.Size(75, 19)
        Me._imgBtn1100_2.TabIndex = 78
        Me._imgBtn1100_2.TabStop = False
        Me._imgBtn1100_2.Visible = False
        '
        '_imgBtn1100_1
        '
        Me._imgBtn1100_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1100_1.Image = CType(resources.GetObject("_imgBtn1100_1.Image"), System.Drawing.Image)
        Me.imgBtn1100.SetIndex(Me._imgBtn1100_1, CType(1, Short))
        Me._imgBtn1100_1.Location = New System.Drawing.Point(1160, 136)
        Me._imgBtn1100_1.Name = "_imgBtn1100_1"
        Me._imgBtn1100_1.Size = New System.Drawing.Size(75, 19)
        Me._imgBtn1100_1.TabIndex = 79
        Me._imgBtn1100_1.TabStop = False
        Me._imgBtn1100_1.Visible = False
        '
        '_imgBtn1100_0
        '
        Me._imgBtn1100_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1100_0.Image = CType(resources.GetObject("_imgBtn1100_0.Image"), System.Drawing.Image)
        Me.imgBtn1100.SetIndex(Me._imgBtn1100_0, CType(0, Short))
        Me._imgBtn1100_0.Location = New System.Drawing.Point(1152, 128)
        Me._imgBtn1100_0.Name = "_imgBtn1100_0"
        Me._imgBtn1100_0.Size = New System.Drawing.Size(75, 19)
        Me._imgBtn1100_0.TabIndex = 80
        Me._imgBtn1100_0.TabStop = False
        Me._imgBtn1100_0.Visible = False
        '
        '_imgMBClose3_0
        '
        Me._imgMBClose3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose3_0.Image = CType(resources.GetObject("_imgMBClose3_0.Image"), System.Drawing.Image)
        Me.imgMBClose3.SetIndex(Me._imgMBClose3_0, CType(0, Short))
        Me._imgMBClose3_0.Location = New System.Drawing.Point(248, 696)
        Me._imgMBClose3_0.Name = "_imgMBClose3_0"
        Me._imgMBClose3_0.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose3_0.TabIndex = 81
        Me._imgMBClose3_0.TabStop = False
        Me._imgMBClose3_0.Visible = False
        '
        '_imgMBClose3_1
        '
        Me._imgMBClose3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose3_1.Image = CType(resources.GetObject("_imgMBClose3_1.Image"), System.Drawing.Image)
        Me.imgMBClose3.SetIndex(Me._imgMBClose3_1, CType(1, Short))
        Me._imgMBClose3_1.Location = New System.Drawing.Point(248, 712)
        Me._imgMBClose3_1.Name = "_imgMBClose3_1"
        Me._imgMBClose3_1.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose3_1.TabIndex = 82
        Me._imgMBClose3_1.TabStop = False
        Me._imgMBClose3_1.Visible = False
        '
        '_imgMBClose3_2
        '
        Me._imgMBClose3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose3_2.Image = CType(resources.GetObject("_imgMBClose3_2.Image"), System.Drawing.Image)
        Me.imgMBClose3.SetIndex(Me._imgMBClose3_2, CType(2, Short))
        Me._imgMBClose3_2.Location = New System.Drawing.Point(248, 728)
        Me._imgMBClose3_2.Name = "_imgMBClose3_2"
        Me._imgMBClose3_2.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose3_2.TabIndex = 83
        Me._imgMBClose3_2.TabStop = False
        Me._imgMBClose3_2.Visible = False
        '
        '_imgMBClose2_0
        '
        Me._imgMBClose2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose2_0.Image = CType(resources.GetObject("_imgMBClose2_0.Image"), System.Drawing.Image)
        Me.imgMBClose2.SetIndex(Me._imgMBClose2_0, CType(0, Short))
        Me._imgMBClose2_0.Location = New System.Drawing.Point(224, 696)
        Me._imgMBClose2_0.Name = "_imgMBClose2_0"
        Me._imgMBClose2_0.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose2_0.TabIndex = 84
        Me._imgMBClose2_0.TabStop = False
        Me._imgMBClose2_0.Visible = False
        '
        '_imgMBClose2_1
        '
        Me._imgMBClose2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose2_1.Image = CType(resources.GetObject("_imgMBClose2_1.Image"), System.Drawing.Image)
        Me.imgMBClose2.SetIndex(Me._imgMBClose2_1, CType(1, Short))
        Me._imgMBClose2_1.Location = New System.Drawing.Point(224, 712)
        Me._imgMBClose2_1.Name = "_imgMBClose2_1"
        Me._imgMBClose2_1.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose2_1.TabIndex = 85
        Me._imgMBClose2_1.TabStop = False
        Me._imgMBClose2_1.Visible = False
        '
        '_imgMBClose2_2
        '
        Me._imgMBClose2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose2_2.Image = CType(resources.GetObject("_imgMBClose2_2.Image"), System.Drawing.Image)
        Me.imgMBClose2.SetIndex(Me._imgMBClose2_2, CType(2, Short))
        Me._imgMBClose2_2.Location = New System.Drawing.Point(224, 728)
        Me._imgMBClose2_2.Name = "_imgMBClose2_2"
        Me._imgMBClose2_2.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose2_2.TabIndex = 86
        Me._imgMBClose2_2.TabStop = False
        Me._imgMBClose2_2.Visible = False
        '
        '_imgMBClose1_0
        '
        Me._imgMBClose1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose1_0.Image = CType(resources.GetObject("_imgMBClose1_0.Image"), System.Drawing.Image)
        Me.imgMBClose1.SetIndex(Me._imgMBClose1_0, CType(0, Short))
        Me._imgMBClose1_0.Location = New System.Drawing.Point(200, 696)
        Me._imgMBClose1_0.Name = "_imgMBClose1_0"
        Me._imgMBClose1_0.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose1_0.TabIndex = 87
        Me._imgMBClose1_0.TabStop = False
        Me._imgMBClose1_0.Visible = False
        '
        '_imgMBClose1_1
        '
        Me._imgMBClose1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose1_1.Image = CType(resources.GetObject("_imgMBClose1_1.Image"), System.Drawing.Image)
        Me.imgMBClose1.SetIndex(Me._imgMBClose1_1, CType(1, Short))
        Me._imgMBClose1_1.Location = New System.Drawing.Point(200, 712)
        Me._imgMBClose1_1.Name = "_imgMBClose1_1"
        Me._imgMBClose1_1.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose1_1.TabIndex = 88
        Me._imgMBClose1_1.TabStop = False
        Me._imgMBClose1_1.Visible = False
        '
        '_imgMBClose1_2
        '
        Me._imgMBClose1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose1_2.Image = CType(resources.GetObject("_imgMBClose1_2.Image"), System.Drawing.Image)
        Me.imgMBClose1.SetIndex(Me._imgMBClose1_2, CType(2, Short))
        Me._imgMBClose1_2.Location = New System.Drawing.Point(200, 728)
        Me._imgMBClose1_2.Name = "_imgMBClose1_2"
        Me._imgMBClose1_2.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose1_2.TabIndex = 89
        Me._imgMBClose1_2.TabStop = False
        Me._imgMBClose1_2.Visible = False
        '
        '_imgRec_4
        '
        Me._imgRec_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRec_4.Image = CType(resources.GetObject("_imgRec_4.Image"), System.Drawing.Image)
        Me.imgRec.SetIndex(Me._imgRec_4, CType(4, Short))
        Me._imgRec_4.Location = New System.Drawing.Point(920, 504)
        Me._imgRec_4.Name = "_imgRec_4"
        Me._imgRec_4.Size = New System.Drawing.Size(68, 31)
        Me._imgRec_4.TabIndex = 90
        Me._imgRec_4.TabStop = False
        Me._imgRec_4.Visible = False
        '
        '_imgControl_4
        '
        Me._imgControl_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgControl_4.Image = CType(resources.GetObject("_imgControl_4.Image"), System.Drawing.Image)
        Me.imgControl.SetIndex(Me._imgControl_4, CType(4, Short))
        Me._imgControl_4.Location = New System.Drawing.Point(920, 440)
        Me._imgControl_4.Name = "_imgControl_4"
        Me._imgControl_4.Size = New System.Drawing.Size(68, 31)
        Me._imgControl_4.TabIndex = 91
        Me._imgControl_4.TabStop = False
        Me._imgControl_4.Visible = False
        '
        '_imgLock_4
        '
        Me._imgLock_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLock_4.Image = CType(resources.GetObject("_imgLock_4.Image"), System.Drawing.Image)
        Me.imgLock.SetIndex(Me._imgLock_4, CType(4, Short))
        Me._imgLock_4.Location = New System.Drawing.Point(920, 376)
        Me._imgLock_4.Name = "_imgLock_4"
        Me._imgLock_4.Size = New System.Drawing.Size(68, 31)
        Me._imgLock_4.TabIndex = 92
        Me._imgLock_4.TabStop = False
        Me._imgLock_4.Visible = False
        '
        '_imgFree_4
        '
        Me._imgFree_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFree_4.Image = CType(resources.GetObject("_imgFree_4.Image"), System.Drawing.Image)
        Me.imgFree.SetIndex(Me._imgFree_4, CType(4, Short))
        Me._imgFree_4.Location = New System.Drawing.Point(920, 312)
        Me._imgFree_4.Name = "_imgFree_4"
        Me._imgFree_4.Size = New System.Drawing.Size(68, 31)
        Me._imgFree_4.TabIndex = 93
        Me._imgFree_4.TabStop = False
        Me._imgFree_4.Visible = False
        '
        '_imgPauseSes_4
        '
        Me._imgPauseSes_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPauseSes_4.Image = CType(resources.GetObject("_imgPauseSes_4.Image"), System.Drawing.Image)
        Me.imgPauseSes.SetIndex(Me._imgPauseSes_4, CType(4, Short))
        Me._imgPauseSes_4.Location = New System.Drawing.Point(920, 248)
        Me._imgPauseSes_4.Name = "_imgPauseSes_4"
        Me._imgPauseSes_4.Size = New System.Drawing.Size(68, 31)
        Me._imgPauseSes_4.TabIndex = 94
        Me._imgPauseSes_4.TabStop = False
        Me._imgPauseSes_4.Visible = False
        '
        '_imgStartSes_4
        '
        Me._imgStartSes_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStartSes_4.Image = CType(resources.GetObject("_imgStartSes_4.Image"), System.Drawing.Image)
        Me.imgStartSes.SetIndex(Me._imgStartSes_4, CType(4, Short))
        Me._imgStartSes_4.Location = New System.Drawing.Point(920, 184)
        Me._imgStartSes_4.Name = "_imgStartSes_4"
        Me._imgStartSes_4.Size = New System.Drawing.Size(68, 31)
        Me._imgStartSes_4.TabIndex = 95
        Me._imgStartSes_4.TabStop = False
        Me._imgStartSes_4.Visible = False
        '
        '_imgEndSes_4
        '
        Me._imgEndSes_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgEndSes_4.Image = CType(resources.GetObject("_imgEndSes_4.Image"), System.Drawing.Image)
        Me.imgEndSes.SetIndex(Me._imgEndSes_4, CType(4, Short))
        Me._imgEndSes_4.Location = New System.Drawing.Point(920, STATUSWINDOW_HEIGHT)
        Me._imgEndSes_4.Name = "_imgEndSes_4"
        Me._imgEndSes_4.Size = New System.Drawing.Size(68, 31)
        Me._imgEndSes_4.TabIndex = 96
        Me._imgEndSes_4.TabStop = False
        Me._imgEndSes_4.Visible = False
        '
        '_imgMBClose_2
        '
        Me._imgMBClose_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose_2.Image = CType(resources.GetObject("_imgMBClose_2.Image"), System.Drawing.Image)
        Me.imgMBClose.SetIndex(Me._imgMBClose_2, CType(2, Short))
        Me._imgMBClose_2.Location = New System.Drawing.Point(176, 728)
        Me._imgMBClose_2.Name = "_imgMBClose_2"
        Me._imgMBClose_2.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose_2.TabIndex = 97
        Me._imgMBClose_2.TabStop = False
        Me._imgMBClose_2.Visible = False
        '
        '_imgMBClose_1
        '
        Me._imgMBClose_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose_1.Image = CType(resources.GetObject("_imgMBClose_1.Image"), System.Drawing.Image)
        Me.imgMBClose.SetIndex(Me._imgMBClose_1, CType(1, Short))
        Me._imgMBClose_1.Location = New System.Drawing.Point(176, 712)
        Me._imgMBClose_1.Name = "_imgMBClose_1"
        Me._imgMBClose_1.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose_1.TabIndex = 98
        Me._imgMBClose_1.TabStop = False
        Me._imgMBClose_1.Visible = False
        '
        '_imgMBClose_0
        '
        Me._imgMBClose_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMBClose_0.Image = CType(resources.GetObject("_imgMBClose_0.Image"), System.Drawing.Image)
        Me.imgMBClose.SetIndex(Me._imgMBClose_0, CType(0, Short))
        Me._imgMBClose_0.Location = New System.Drawing.Point(176, 696)
        Me._imgMBClose_0.Name = "_imgMBClose_0"
        Me._imgMBClose_0.Size = New System.Drawing.Size(16, 16)
        Me._imgMBClose_0.TabIndex = 99
        Me._imgMBClose_0.TabStop = False
        Me._imgMBClose_0.Visible = False
        '
        '_imgRec_3
        '
        Me._imgRec_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRec_3.Image = CType(resources.GetObject("_imgRec_3.Image"), System.Drawing.Image)
        Me.imgRec.SetIndex(Me._imgRec_3, CType(3, Short))
        Me._imgRec_3.Location = New System.Drawing.Point(912, 496)
        Me._imgRec_3.Name = "_imgRec_3"
        Me._imgRec_3.Size = New System.Drawing.Size(68, 31)
        Me._imgRec_3.TabIndex = 100
        Me._imgRec_3.TabStop = False
        Me._imgRec_3.Visible = False
        '
        '_imgRec_2
        '
        Me._imgRec_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRec_2.Image = CType(resources.GetObject("_imgRec_2.Image"), System.Drawing.Image)
        Me.imgRec.SetIndex(Me._imgRec_2, CType(2, Short))
        Me._imgRec_2.Location = New System.Drawing.Point(904, 488)
        Me._imgRec_2.Name = "_imgRec_2"
        Me._imgRec_2.Size = New System.Drawing.Size(68, 31)
        Me._imgRec_2.TabIndex = 101
        Me._imgRec_2.TabStop = False
        Me._imgRec_2.Visible = False
        '
        '_imgRec_1
        '
        Me._imgRec_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRec_1.Image = CType(resources.GetObject("_imgRec_1.Image"), System.Drawing.Image)
        Me.imgRec.SetIndex(Me._imgRec_1, CType(1, Short))
        Me._imgRec_1.Location = New System.Drawing.Point(896, 480)
        Me._imgRec_1.Name = "_imgRec_1"
        Me._imgRec_1.Size = New System.Drawing.Size(68, 31)
        Me._imgRec_1.TabIndex = 102
        Me._imgRec_1.TabStop = False
        Me._imgRec_1.Visible = False
        '
        '_imgRec_0
        '
        Me._imgRec_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRec_0.Image = CType(resources.GetObject("_imgRec_0.Image"), System.Drawing.Image)
        Me.imgRec.SetIndex(Me._imgRec_0, CType(0, Short))
        Me._imgRec_0.Location = New System.Drawing.Point(888, 472)
        Me._imgRec_0.Name = "_imgRec_0"
        Me._imgRec_0.Size = New System.Drawing.Size(68, 31)
        Me._imgRec_0.TabIndex = 103
        Me._imgRec_0.TabStop = False
        Me._imgRec_0.Visible = False
        '
        '_imgControl_3
        '
        Me._imgControl_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgControl_3.Image = CType(resources.GetObject("_imgControl_3.Image"), System.Drawing.Image)
        Me.imgControl.SetIndex(Me._imgControl_3, CType(3, Short))
        Me._imgControl_3.Location = New System.Drawing.Point(912, 432)
        Me._imgControl_3.Name = "_imgControl_3"
        Me._imgControl_3.Size = New System.Drawing.Size(68, 31)
        Me._imgControl_3.TabIndex = 104
        Me._imgControl_3.TabStop = False
        Me._imgControl_3.Visible = False
        '
        '_imgControl_2
        '
        Me._imgControl_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgControl_2.Image = CType(resources.GetObject("_imgControl_2.Image"), System.Drawing.Image)
        Me.imgControl.SetIndex(Me._imgControl_2, CType(2, Short))
        Me._imgControl_2.Location = New System.Drawing.Point(904, 424)
        Me._imgControl_2.Name = "_imgControl_2"
        Me._imgControl_2.Size = New System.Drawing.Size(68, 31)
        Me._imgControl_2.TabIndex = 105
        Me._imgControl_2.TabStop = False
        Me._imgControl_2.Visible = False
        '
        '_imgControl_1
        '
        Me._imgControl_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgControl_1.Image = CType(resources.GetObject("_imgControl_1.Image"), System.Drawing.Image)
        Me.imgControl.SetIndex(Me._imgControl_1, CType(1, Short))
        Me._imgControl_1.Location = New System.Drawing.Point(896, 416)
        Me._imgControl_1.Name = "_imgControl_1"
        Me._imgControl_1.Size = New System.Drawing.Size(68, 31)
        Me._imgControl_1.TabIndex = 106
        Me._imgControl_1.TabStop = False
        Me._imgControl_1.Visible = False
        '
        '_imgControl_0
        '
        Me._imgControl_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgControl_0.Image = CType(resources.GetObject("_imgControl_0.Image"), System.Drawing.Image)
        Me.imgControl.SetIndex(Me._imgControl_0, CType(0, Short))
        Me._imgControl_0.Location = New System.Drawing.Point(888, 408)
        Me._imgControl_0.Name = "_imgControl_0"
        Me._imgControl_0.Size = New System.Drawing.Size(68, 31)
        Me._imgControl_0.TabIndex = 107
        Me._imgControl_0.TabStop = False
        Me._imgControl_0.Visible = False
        '
        '_imgLock_3
        '
        Me._imgLock_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLock_3.Image = CType(resources.GetObject("_imgLock_3.Image"), System.Drawing.Image)
        Me.imgLock.SetIndex(Me._imgLock_3, CType(3, Short))
        Me._imgLock_3.Location = New System.Drawing.Point(912, 368)
        Me._imgLock_3.Name = "_imgLock_3"
        Me._imgLock_3.Size = New System.Drawing.Size(68, 31)
        Me._imgLock_3.TabIndex = 108
        Me._imgLock_3.TabStop = False
        Me._imgLock_3.Visible = False
        '
        '_imgLock_2
        '
        Me._imgLock_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLock_2.Image = CType(resources.GetObject("_imgLock_2.Image"), System.Drawing.Image)
        Me.imgLock.SetIndex(Me._imgLock_2, CType(2, Short))
        Me._imgLock_2.Location = New System.Drawing.Point(904, 360)
        Me._imgLock_2.Name = "_imgLock_2"
        Me._imgLock_2.Size = New System.Drawing.Size(68, 31)
        Me._imgLock_2.TabIndex = 109
        Me._imgLock_2.TabStop = False
        Me._imgLock_2.Visible = False
        '
        '_imgLock_1
        '
        Me._imgLock_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLock_1.Image = CType(resources.GetObject("_imgLock_1.Image"), System.Drawing.Image)
        Me.imgLock.SetIndex(Me._imgLock_1, CType(1, Short))
        Me._imgLock_1.Location = New System.Drawing.Point(896, 352)
        Me._imgLock_1.Name = "_imgLock_1"
        Me._imgLock_1.Size = New System.Drawing.Size(68, 31)
        Me._imgLock_1.TabIndex = 110
        Me._imgLock_1.TabStop = False
        Me._imgLock_1.Visible = False
        '
        '_imgFree_3
        '
        Me._imgFree_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFree_3.Image = CType(resources.GetObject("_imgFree_3.Image"), System.Drawing.Image)
        Me.imgFree.SetIndex(Me._imgFree_3, CType(3, Short))
        Me._imgFree_3.Location = New System.Drawing.Point(912, 304)
        Me._imgFree_3.Name = "_imgFree_3"
        Me._imgFree_3.Size = New System.Drawing.Size(68, 31)
        Me._imgFree_3.TabIndex = 111
        Me._imgFree_3.TabStop = False
        Me._imgFree_3.Visible = False
        '
        '_imgFree_2
        '
        Me._imgFree_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFree_2.Image = CType(resources.GetObject("_imgFree_2.Image"), System.Drawing.Image)
        Me.imgFree.SetIndex(Me._imgFree_2, CType(2, Short))
        Me._imgFree_2.Location = New System.Drawing.Point(904, 296)
        Me._imgFree_2.Name = "_imgFree_2"
        Me._imgFree_2.Size = New System.Drawing.Size(68, 31)
        Me._imgFree_2.TabIndex = 112
        Me._imgFree_2.TabStop = False
        Me._imgFree_2.Visible = False
    End Sub

End Class
