Partial Class frmDigiLab
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDigiLab))
        Me.imgNewS.SetIndex(Me._imgNewS_0, CType(0, Short))
        Me._imgNewS_0.Location = New System.Drawing.Point(696, 880)
        Me._imgNewS_0.Name = "_imgNewS_0"
        Me._imgNewS_0.Size = New System.Drawing.Size(STATUSWINDOW_HEIGHT, 52)
        Me._imgNewS_0.TabIndex = 227
        Me._imgNewS_0.TabStop = False
        Me._imgNewS_0.Visible = False
        Me.imgCornerUpRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCornerUpRight.Image = CType(resources.GetObject("imgCornerUpRight.Image"), System.Drawing.Image)
        Me.imgCornerUpRight.Location = New System.Drawing.Point(1142, 24)
        Me.imgCornerUpRight.Name = "imgCornerUpRight"
        Me.imgCornerUpRight.Size = New System.Drawing.Size(45, 52)
        Me.imgCornerUpRight.TabIndex = 228
        Me.imgCornerUpRight.TabStop = False
        Me._imgBtmRightCorner_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtmRightCorner_1.Image = CType(resources.GetObject("_imgBtmRightCorner_1.Image"), System.Drawing.Image)
        Me.imgBtmRightCorner.SetIndex(Me._imgBtmRightCorner_1, CType(1, Short))
        Me._imgBtmRightCorner_1.Location = New System.Drawing.Point(336, 792)
        Me._imgBtmRightCorner_1.Name = "_imgBtmRightCorner_1"
        Me._imgBtmRightCorner_1.Size = New System.Drawing.Size(300, 54)
        Me._imgBtmRightCorner_1.TabIndex = 229
        Me._imgBtmRightCorner_1.TabStop = False
        Me._imgBtmRightCorner_1.Visible = False
        Me._imgBtmRightCorner_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtmRightCorner_0.Image = CType(resources.GetObject("_imgBtmRightCorner_0.Image"), System.Drawing.Image)
        Me.imgBtmRightCorner.SetIndex(Me._imgBtmRightCorner_0, CType(0, Short))
        Me._imgBtmRightCorner_0.Location = New System.Drawing.Point(320, 784)
        Me._imgBtmRightCorner_0.Name = "_imgBtmRightCorner_0"
        Me._imgBtmRightCorner_0.Size = New System.Drawing.Size(300, 54)
        Me._imgBtmRightCorner_0.TabIndex = 230
        Me._imgBtmRightCorner_0.TabStop = False
        Me._imgBtmRightCorner_0.Visible = False
        Me.lblClassName.AutoSize = True
        Me.lblClassName.BackColor = System.Drawing.Color.Transparent
        Me.lblClassName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblClassName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClassName.ForeColor = System.Drawing.Color.White
        Me.lblClassName.Location = New System.Drawing.Point(223, 584)
        Me.lblClassName.Name = "lblClassName"
        Me.lblClassName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblClassName.Size = New System.Drawing.Size(167, 25)
        Me.lblClassName.TabIndex = 17
        Me.lblClassName.Text = "lblTeacherName"
        Me.imgICONoSelection.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgICONoSelection.Image = CType(resources.GetObject("imgICONoSelection.Image"), System.Drawing.Image)
        Me.imgICONoSelection.Location = New System.Drawing.Point(8, 664)
        Me.imgICONoSelection.Name = "imgICONoSelection"
        Me.imgICONoSelection.Size = New System.Drawing.Size(32, 32)
        Me.imgICONoSelection.TabIndex = 231
        Me.imgICONoSelection.TabStop = False
        Me.imgICONoSelection.Visible = False
        Me.imgICOFinger.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgICOFinger.Image = CType(resources.GetObject("imgICOFinger.Image"), System.Drawing.Image)
        Me.imgICOFinger.Location = New System.Drawing.Point(8, 704)
        Me.imgICOFinger.Name = "imgICOFinger"
        Me.imgICOFinger.Size = New System.Drawing.Size(32, 32)
        Me.imgICOFinger.TabIndex = 232
        Me.imgICOFinger.TabStop = False
        Me.imgICOFinger.Visible = False
        Me.lblStatusbar.BackColor = System.Drawing.Color.Transparent
        Me.lblStatusbar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatusbar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusbar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatusbar.Location = New System.Drawing.Point(211, 645)
        Me.lblStatusbar.Name = "lblStatusbar"
        Me.lblStatusbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatusbar.Size = New System.Drawing.Size(497, 17)
        Me.lblStatusbar.TabIndex = 15
        Me.lblStatusbar.Text = "lblStatusbar"
        Me.lblStatusbar.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblStatusbar.Visible = False
        Me.imgStretchB.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStretchB.Image = CType(resources.GetObject("imgStretchB.Image"), System.Drawing.Image)
        Me.imgStretchB.Location = New System.Drawing.Point(735, 632)
        Me.imgStretchB.Name = "imgStretchB"
        Me.imgStretchB.Size = New System.Drawing.Size(10, 36)
        Me.imgStretchB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgStretchB.TabIndex = 233
        Me.imgStretchB.TabStop = False
        Me.imgClassroomBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgClassroomBottom.Image = CType(resources.GetObject("imgClassroomBottom.Image"), System.Drawing.Image)
        Me.imgClassroomBottom.Location = New System.Drawing.Point(24, 632)
        Me.imgClassroomBottom.Name = "imgClassroomBottom"
        Me.imgClassroomBottom.Size = New System.Drawing.Size(705, 36)
        Me.imgClassroomBottom.TabIndex = 234
        Me.imgClassroomBottom.TabStop = False
        Me.imgCornerBtmRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCornerBtmRight.Image = CType(resources.GetObject("imgCornerBtmRight.Image"), System.Drawing.Image)
        Me.imgCornerBtmRight.Location = New System.Drawing.Point(748, 616)
        Me.imgCornerBtmRight.Name = "imgCornerBtmRight"
        Me.imgCornerBtmRight.Size = New System.Drawing.Size(300, 54)
        Me.imgCornerBtmRight.TabIndex = 235
        Me.imgCornerBtmRight.TabStop = False
        Me._imgLock_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgLock_0.Image = CType(resources.GetObject("_imgLock_0.Image"), System.Drawing.Image)
        Me.imgLock.SetIndex(Me._imgLock_0, CType(0, Short))
        Me._imgLock_0.Location = New System.Drawing.Point(888, 344)
        Me._imgLock_0.Name = "_imgLock_0"
        Me._imgLock_0.Size = New System.Drawing.Size(68, 31)
        Me._imgLock_0.TabIndex = 236
        Me._imgLock_0.TabStop = False
        Me._imgLock_0.Visible = False
        Me._imgTC_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgTC_4.Image = CType(resources.GetObject("_imgTC_4.Image"), System.Drawing.Image)
        Me.imgTC.SetIndex(Me._imgTC_4, CType(4, Short))
        Me._imgTC_4.Location = New System.Drawing.Point(8, 960)
        Me._imgTC_4.Name = "_imgTC_4"
        Me._imgTC_4.Size = New System.Drawing.Size(130, 52)
        Me._imgTC_4.TabIndex = 237
        Me._imgTC_4.TabStop = False
        Me._imgTC_4.Visible = False
        Me._imgAttendance_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgAttendance_4.Image = CType(resources.GetObject("_imgAttendance_4.Image"), System.Drawing.Image)
        Me.imgAttendance.SetIndex(Me._imgAttendance_4, CType(4, Short))
        Me._imgAttendance_4.Location = New System.Drawing.Point(152, 952)
        Me._imgAttendance_4.Name = "_imgAttendance_4"
        Me._imgAttendance_4.Size = New System.Drawing.Size(100, 52)
        Me._imgAttendance_4.TabIndex = 238
        Me._imgAttendance_4.TabStop = False
        Me._imgAttendance_4.Visible = False
        Me._imgRecS_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecS_5.Image = CType(resources.GetObject("_imgRecS_5.Image"), System.Drawing.Image)
        Me.imgRecS.SetIndex(Me._imgRecS_5, CType(5, Short))
        Me._imgRecS_5.Location = New System.Drawing.Point(576, 960)
        Me._imgRecS_5.Name = "_imgRecS_5"
        Me._imgRecS_5.Size = New System.Drawing.Size(114, 52)
        Me._imgRecS_5.TabIndex = 239
        Me._imgRecS_5.TabStop = False
        Me._imgRecS_5.Visible = False
        Me._imgStud_9.Image = My.Resources.Resources._imgStud_1_Image_2
        Me.imgStud.SetIndex(Me._imgStud_9, CType(9, Short))
        Me._imgStud_9.Location = New System.Drawing.Point(214, 784)
        Me._imgStud_9.Name = "_imgStud_9"
        Me._imgStud_9.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_9.TabIndex = 240
        Me._imgStud_9.TabStop = False
        Me._imgStud_9.Visible = False
        Me.PictureBox9.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me.PictureBox9, CType(18, Short))
        Me.PictureBox9.Location = New System.Drawing.Point(680, 1108)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 258
        Me.PictureBox9.TabStop = False
        Me.PictureBox9.Visible = False
        Me.PictureBox10.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me.PictureBox10, CType(17, Short))
        Me.PictureBox10.Location = New System.Drawing.Point(632, 1108)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox10.TabIndex = 259
        Me.PictureBox10.TabStop = False
        Me.PictureBox10.Visible = False
        Me.PictureBox11.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me.PictureBox11, CType(16, Short))
        Me.PictureBox11.Location = New System.Drawing.Point(584, 1108)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox11.TabIndex = 260
        Me.PictureBox11.TabStop = False
        Me.PictureBox11.Visible = False
        Me.PictureBox12.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me.PictureBox12, CType(15, Short))
        Me.PictureBox12.Location = New System.Drawing.Point(536, 1108)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox12.TabIndex = 261
        Me.PictureBox12.TabStop = False
        Me.PictureBox12.Visible = False
        Me.PictureBox13.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me.PictureBox13, CType(14, Short))
        Me.PictureBox13.Location = New System.Drawing.Point(488, 1108)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox13.TabIndex = 262
        Me.PictureBox13.TabStop = False
        Me.PictureBox13.Visible = False
        Me.PictureBox14.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me.PictureBox14, CType(13, Short))
        Me.PictureBox14.Location = New System.Drawing.Point(440, 1108)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox14.TabIndex = 263
        Me.PictureBox14.TabStop = False
        Me.PictureBox14.Visible = False
        Me.PictureBox15.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me.PictureBox15, CType(12, Short))
        Me.PictureBox15.Location = New System.Drawing.Point(392, 1108)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox15.TabIndex = 264
        Me.PictureBox15.TabStop = False
        Me.PictureBox15.Visible = False
        Me.PictureBox16.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me.PictureBox16, CType(11, Short))
        Me.PictureBox16.Location = New System.Drawing.Point(344, 1108)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox16.TabIndex = 265
        Me.PictureBox16.TabStop = False
        Me.PictureBox16.Visible = False
        Me.PictureBox17.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me.PictureBox17, CType(10, Short))
        Me.PictureBox17.Location = New System.Drawing.Point(296, 1108)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox17.TabIndex = 266
        Me.PictureBox17.TabStop = False
        Me.PictureBox17.Visible = False
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me.PictureBox1, CType(17, Short))
        Me.PictureBox1.Location = New System.Drawing.Point(632, 1156)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox1.TabIndex = 250
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me.PictureBox2, CType(16, Short))
        Me.PictureBox2.Location = New System.Drawing.Point(584, 1156)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox2.TabIndex = 251
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me.PictureBox3, CType(15, Short))
        Me.PictureBox3.Location = New System.Drawing.Point(536, 1156)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox3.TabIndex = 252
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me.PictureBox4, CType(14, Short))
        Me.PictureBox4.Location = New System.Drawing.Point(488, 1156)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox4.TabIndex = 253
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me.PictureBox5, CType(13, Short))
        Me.PictureBox5.Location = New System.Drawing.Point(440, 1156)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox5.TabIndex = 254
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me.PictureBox6, CType(12, Short))
        Me.PictureBox6.Location = New System.Drawing.Point(392, 1156)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox6.TabIndex = 255
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me.PictureBox7, CType(11, Short))
        Me.PictureBox7.Location = New System.Drawing.Point(344, 1156)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox7.TabIndex = 256
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Visible = False
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me.PictureBox8, CType(10, Short))
        Me.PictureBox8.Location = New System.Drawing.Point(296, 1156)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.PictureBox8.TabIndex = 257
        Me.PictureBox8.TabStop = False
        Me.PictureBox8.Visible = False
        Me.tmrStatus.Interval = 2000
        Me.picScreenMenu.BackgroundImage = My.Resources.Resources.picScreen_0_Image
        Me.picScreenMenu.Controls.Add(Me.lblPCControl)
        Me.picScreenMenu.Location = New System.Drawing.Point(727, 24)
        Me.picScreenMenu.Name = "picScreenMenu"
        Me.picScreenMenu.Size = New System.Drawing.Size(73, 52)
        Me.picScreenMenu.TabIndex = 241
        Me.picScreenMenu.TabStop = False
        Me.lblPCControl.BackColor = System.Drawing.Color.Transparent
        Me.lblPCControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPCControl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPCControl.ForeColor = System.Drawing.Color.White
        Me.lblPCControl.Location = New System.Drawing.Point(0, 33)
        Me.lblPCControl.Name = "lblPCControl"
        Me.lblPCControl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPCControl.Size = New System.Drawing.Size(73, 17)
        Me.lblPCControl.TabIndex = 5
        Me.lblPCControl.Text = "lblPCControl"
        Me.lblPCControl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.msgbtn_0_0.Image = CType(resources.GetObject("msgbtn_0_0.Image"), System.Drawing.Image)
        Me.msgbtn_0_0.Location = New System.Drawing.Point(978, 803)
        Me.msgbtn_0_0.Name = "msgbtn_0_0"
        Me.msgbtn_0_0.Size = New System.Drawing.Size(218, 21)
        Me.msgbtn_0_0.TabIndex = 242
        Me.msgbtn_0_0.TabStop = False
        Me.msgbtn_0_0.Visible = False
        Me.msgbtn_0_1.Image = CType(resources.GetObject("msgbtn_0_1.Image"), System.Drawing.Image)
        Me.msgbtn_0_1.Location = New System.Drawing.Point(1202, 803)
        Me.msgbtn_0_1.Name = "msgbtn_0_1"
        Me.msgbtn_0_1.Size = New System.Drawing.Size(220, 26)
        Me.msgbtn_0_1.TabIndex = 243
        Me.msgbtn_0_1.TabStop = False
        Me.msgbtn_0_1.Visible = False
        Me.msgbtn_1_0.Image = CType(resources.GetObject("msgbtn_1_0.Image"), System.Drawing.Image)
        Me.msgbtn_1_0.Location = New System.Drawing.Point(986, 822)
        Me.msgbtn_1_0.Name = "msgbtn_1_0"
        Me.msgbtn_1_0.Size = New System.Drawing.Size(217, 18)
        Me.msgbtn_1_0.TabIndex = 244
        Me.msgbtn_1_0.TabStop = False
        Me.msgbtn_1_0.Visible = False
        Me.msgbtn_1_1.Image = CType(resources.GetObject("msgbtn_1_1.Image"), System.Drawing.Image)
        Me.msgbtn_1_1.Location = New System.Drawing.Point(1209, 822)
        Me.msgbtn_1_1.Name = "msgbtn_1_1"
        Me.msgbtn_1_1.Size = New System.Drawing.Size(217, 18)
        Me.msgbtn_1_1.TabIndex = 244
        Me.msgbtn_1_1.TabStop = False
        Me.msgbtn_1_1.Visible = False
        Me.msgbtn_2_0.Image = CType(resources.GetObject("msgbtn_2_0.Image"), System.Drawing.Image)
        Me.msgbtn_2_0.Location = New System.Drawing.Point(995, 838)
        Me.msgbtn_2_0.Name = "msgbtn_2_0"
        Me.msgbtn_2_0.Size = New System.Drawing.Size(217, 18)
        Me.msgbtn_2_0.TabIndex = 244
        Me.msgbtn_2_0.TabStop = False
        Me.msgbtn_2_0.Visible = False
        Me.msgbtn_2_1.Image = CType(resources.GetObject("msgbtn_2_1.Image"), System.Drawing.Image)
        Me.msgbtn_2_1.Location = New System.Drawing.Point(1218, 838)
        Me.msgbtn_2_1.Name = "msgbtn_2_1"
        Me.msgbtn_2_1.Size = New System.Drawing.Size(217, 18)
        Me.msgbtn_2_1.TabIndex = 244
        Me.msgbtn_2_1.TabStop = False
        Me.msgbtn_2_1.Visible = False
        Me.msgbtn_3_1.Image = CType(resources.GetObject("msgbtn_3_1.Image"), System.Drawing.Image)
        Me.msgbtn_3_1.Location = New System.Drawing.Point(1072, 860)
        Me.msgbtn_3_1.Name = "msgbtn_3_1"
        Me.msgbtn_3_1.Size = New System.Drawing.Size(217, 18)
        Me.msgbtn_3_1.TabIndex = 244
        Me.msgbtn_3_1.TabStop = False
        Me.msgbtn_3_1.Visible = False
        Me.ucbtnMessaging.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucbtnMessaging.ButtonDisabledPicture = Nothing
        Me.ucbtnMessaging.ButtonDownPicture = Nothing
        Me.ucbtnMessaging.ButtonState = False
        Me.ucbtnMessaging.ButtonUpPicture = Nothing
        Me.ucbtnMessaging.ButtonUpStatus = 0
        Me.ucbtnMessaging.Caption = "Caption"
        Me.ucbtnMessaging.CharSet = CType(0, Byte)
        Me.ucbtnMessaging.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucbtnMessaging.ForeColorUp = 15592941
        Me.ucbtnMessaging.Location = New System.Drawing.Point(608, 566)
        Me.ucbtnMessaging.MouseIconPicture = Nothing
        Me.ucbtnMessaging.Name = "ucbtnMessaging"
        Me.ucbtnMessaging.Size = New System.Drawing.Size(87, 19)
        Me.ucbtnMessaging.TabIndex = 245
        Me.ucbtnFileArea.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ucbtnFileArea.ButtonDisabledPicture = Nothing
        Me.ucbtnFileArea.ButtonDownPicture = Nothing
        Me.ucbtnFileArea.ButtonState = False
        Me.ucbtnFileArea.ButtonUpPicture = Nothing
        Me.ucbtnFileArea.ButtonUpStatus = 0
        Me.ucbtnFileArea.Caption = "Caption"
        Me.ucbtnFileArea.CharSet = CType(0, Byte)
        Me.ucbtnFileArea.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ucbtnFileArea.ForeColorUp = 15592941
        Me.ucbtnFileArea.Location = New System.Drawing.Point(518, 566)
        Me.ucbtnFileArea.MouseIconPicture = Nothing
        Me.ucbtnFileArea.Name = "ucbtnFileArea"
        Me.ucbtnFileArea.Size = New System.Drawing.Size(87, 19)
        Me.ucbtnFileArea.TabIndex = 245
        Me.timerThumbnails.Interval = 3000
        Me.picPC_PC.ErrorImage = Nothing
        Me.picPC_PC.Image = CType(resources.GetObject("picPC_PC.Image"), System.Drawing.Image)
        Me.picPC_PC.Location = New System.Drawing.Point(834, 1015)
        Me.picPC_PC.Name = "picPC_PC"
        Me.picPC_PC.Size = New System.Drawing.Size(25, 17)
        Me.picPC_PC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPC_PC.TabIndex = 246
        Me.picPC_PC.TabStop = False
        Me.picPC_Locked.ErrorImage = Nothing
        Me.picPC_Locked.Image = CType(resources.GetObject("picPC_Locked.Image"), System.Drawing.Image)
        Me.picPC_Locked.InitialImage = Nothing
        Me.picPC_Locked.Location = New System.Drawing.Point(296, 1202)
        Me.picPC_Locked.Name = "picPC_Locked"
        Me.picPC_Locked.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.picPC_Locked.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPC_Locked.TabIndex = 247
        Me.picPC_Locked.TabStop = False
        Me.picPC_ReceivingScreen.ErrorImage = Nothing
        Me.picPC_ReceivingScreen.Image = CType(resources.GetObject("picPC_ReceivingScreen.Image"), System.Drawing.Image)
        Me.picPC_ReceivingScreen.InitialImage = Nothing
        Me.picPC_ReceivingScreen.Location = New System.Drawing.Point(336, 1202)
        Me.picPC_ReceivingScreen.Name = "picPC_ReceivingScreen"
        Me.picPC_ReceivingScreen.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.picPC_ReceivingScreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPC_ReceivingScreen.TabIndex = 248
        Me.picPC_ReceivingScreen.TabStop = False
        Me.picPC_SendingScreen.ErrorImage = Nothing
        Me.picPC_SendingScreen.Image = CType(resources.GetObject("picPC_SendingScreen.Image"), System.Drawing.Image)
        Me.picPC_SendingScreen.InitialImage = Nothing
        Me.picPC_SendingScreen.Location = New System.Drawing.Point(376, 1202)
        Me.picPC_SendingScreen.Name = "picPC_SendingScreen"
        Me.picPC_SendingScreen.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me.picPC_SendingScreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPC_SendingScreen.TabIndex = 249
        Me.picPC_SendingScreen.TabStop = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1570, 1421)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.PictureBox14)
        Me.Controls.Add(Me.PictureBox15)
        Me.Controls.Add(Me.PictureBox16)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.picPC_SendingScreen)
        Me.Controls.Add(Me.picPC_ReceivingScreen)
        Me.Controls.Add(Me.picPC_Locked)
        Me.Controls.Add(Me.picPC_PC)
        Me.Controls.Add(Me.ucbtnFileArea)
        Me.Controls.Add(Me.ucbtnMessaging)
        Me.Controls.Add(Me.msgbtn_1_1)
        Me.Controls.Add(Me.msgbtn_2_1)
        Me.Controls.Add(Me.msgbtn_3_1)
        Me.Controls.Add(Me.msgbtn_2_0)
        Me.Controls.Add(Me.msgbtn_1_0)
        Me.Controls.Add(Me.msgbtn_0_1)
        Me.Controls.Add(Me.msgbtn_0_0)
        Me.Controls.Add(Me.imgStretch_session)
        Me.Controls.Add(Me.picScreenMenu)
        Me.Controls.Add(Me._imgStud_9)
        Me.Controls.Add(Me.lblTest)
        Me.Controls.Add(Me.picNewSession)
        Me.Controls.Add(Me.imgMainMenuPic)
        Me.Controls.Add(Me.picStudRecTop)
        Me.Controls.Add(Me.lstSort)
        Me.Controls.Add(Me.picMinimize)
        Me.Controls.Add(Me.picClose)
        Me.Controls.Add(Me.picClassroom)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.picRecStatuses)
        Me.Controls.Add(Me.picAllCall)
        Me.Controls.Add(Me.picAttendance)
        Me.Controls.Add(Me.picTeacherClass)
        Me.Controls.Add(Me.picOnTheAir)
        Me.Controls.Add(Me._imgBtn500_3)
        Me.Controls.Add(Me._imgBtn500_2)
        Me.Controls.Add(Me._imgBtn500_1)
        Me.Controls.Add(Me._imgBtn500_0)
        Me.Controls.Add(Me._imgBtn500_old_3)
        Me.Controls.Add(Me._imgBtn500_old_2)
        Me.Controls.Add(Me._imgBtn500_old_1)
        Me.Controls.Add(Me._imgBtn500_old_0)
        Me.Controls.Add(Me._imgBtnSesCall_Small_3)
        Me.Controls.Add(Me._imgBtnSesCall_Small_2)
        Me.Controls.Add(Me._imgBtnSesCall_Small_1)
        Me.Controls.Add(Me._imgBtnSesCall_Small_0)
        Me.Controls.Add(Me._imgStud_big_8)
        Me.Controls.Add(Me._imgStudRec_big_7)
        Me.Controls.Add(Me._imgStudRec_big_6)
        Me.Controls.Add(Me._imgStudRec_big_5)
        Me.Controls.Add(Me._imgStudRec_big_4)
        Me.Controls.Add(Me._imgStudRec_big_3)
        Me.Controls.Add(Me._imgStudRec_big_2)
        Me.Controls.Add(Me._imgStudRec_big_1)
        Me.Controls.Add(Me._imgStudRec_big_0)
        Me.Controls.Add(Me._imgStud_big_7)
        Me.Controls.Add(Me._imgStud_big_6)
        Me.Controls.Add(Me._imgStud_big_5)
        Me.Controls.Add(Me._imgStud_big_4)
        Me.Controls.Add(Me._imgStud_big_3)
        Me.Controls.Add(Me._imgStud_big_2)
        Me.Controls.Add(Me._imgStud_big_1)
        Me.Controls.Add(Me._imgStud_big_0)
        Me.Controls.Add(Me.imgStretch_classroomup)
        Me.Controls.Add(Me._imgBtnGreen3300_3)
        Me.Controls.Add(Me._imgBtnGreen3300_2)
        Me.Controls.Add(Me._imgBtnGreen3300_1)
        Me.Controls.Add(Me._imgBtnGreen3300_0)
        Me.Controls.Add(Me._imgScrollArrowDown_1)
        Me.Controls.Add(Me._imgScrollArrowDown_0)
        Me.Controls.Add(Me._imgScrollArrowUp_0)
        Me.Controls.Add(Me._imgScrollArrowUp_1)
        Me.Controls.Add(Me._imgBtn1250_3)
        Me.Controls.Add(Me._imgBtn1250_2)
        Me.Controls.Add(Me._imgBtn1250_1)
        Me.Controls.Add(Me._imgBtn1250_0)
        Me.Controls.Add(Me._imgBtn1100_3)
        Me.Controls.Add(Me._imgBtn1100_2)
        Me.Controls.Add(Me._imgBtn1100_1)
        Me.Controls.Add(Me._imgBtn1100_0)
        Me.Controls.Add(Me._imgMBClose3_0)
        Me.Controls.Add(Me._imgMBClose3_1)
        Me.Controls.Add(Me._imgMBClose3_2)
        Me.Controls.Add(Me._imgMBClose2_0)
        Me.Controls.Add(Me._imgMBClose2_1)
        Me.Controls.Add(Me._imgMBClose2_2)
        Me.Controls.Add(Me._imgMBClose1_0)
        Me.Controls.Add(Me._imgMBClose1_1)
        Me.Controls.Add(Me._imgMBClose1_2)
        Me.Controls.Add(Me._imgRec_4)
        Me.Controls.Add(Me._imgControl_4)
        Me.Controls.Add(Me._imgLock_4)
        Me.Controls.Add(Me._imgFree_4)
        Me.Controls.Add(Me._imgPauseSes_4)
        Me.Controls.Add(Me._imgStartSes_4)
        Me.Controls.Add(Me._imgEndSes_4)
        Me.Controls.Add(Me._imgMBClose_2)
        Me.Controls.Add(Me._imgMBClose_1)
        Me.Controls.Add(Me._imgMBClose_0)
        Me.Controls.Add(Me._imgRec_3)
        Me.Controls.Add(Me._imgRec_2)
        Me.Controls.Add(Me._imgRec_1)
        Me.Controls.Add(Me._imgRec_0)
        Me.Controls.Add(Me._imgControl_3)
        Me.Controls.Add(Me._imgControl_2)
        Me.Controls.Add(Me._imgControl_1)
        Me.Controls.Add(Me._imgControl_0)
        Me.Controls.Add(Me._imgLock_3)
        Me.Controls.Add(Me._imgLock_2)
        Me.Controls.Add(Me._imgLock_1)
        Me.Controls.Add(Me._imgFree_3)
        Me.Controls.Add(Me._imgFree_2)
        Me.Controls.Add(Me._imgFree_1)
        Me.Controls.Add(Me._imgFree_0)
        Me.Controls.Add(Me._imgPauseSes_3)
        Me.Controls.Add(Me._imgPauseSes_2)
        Me.Controls.Add(Me._imgPauseSes_1)
        Me.Controls.Add(Me._imgPauseSes_0)
        Me.Controls.Add(Me._imgStartSes_3)
        Me.Controls.Add(Me._imgStartSes_2)
        Me.Controls.Add(Me._imgStartSes_1)
        Me.Controls.Add(Me._imgStartSes_0)
        Me.Controls.Add(Me._imgEndSes_3)
        Me.Controls.Add(Me._imgEndSes_2)
        Me.Controls.Add(Me._imgBtnSesCall_3)
        Me.Controls.Add(Me._imgBtnSesCall_2)
        Me.Controls.Add(Me._imgBtnCloseSes_3)
        Me.Controls.Add(Me._imgBtnCloseSes_2)
        Me.Controls.Add(Me._imgBtn3300_3)
        Me.Controls.Add(Me._imgBtn3300_2)
        Me.Controls.Add(Me._imgBtn2700_3)
        Me.Controls.Add(Me._imgBtn2700_2)
        Me.Controls.Add(Me._imgBtn2000_3)
        Me.Controls.Add(Me._imgBtn2000_2)
        Me.Controls.Add(Me._imgBtn1500_3)
        Me.Controls.Add(Me._imgBtn1500_2)
        Me.Controls.Add(Me._imgBtn1000_3)
        Me.Controls.Add(Me._imgBtn1000_2)
        Me.Controls.Add(Me._imgEndSes_1)
        Me.Controls.Add(Me._imgEndSes_0)
        Me.Controls.Add(Me._imgBtnSesCall_1)
        Me.Controls.Add(Me._imgBtnSesCall_0)
        Me.Controls.Add(Me.imgICOSource)
        Me.Controls.Add(Me.imgICOAnswer)
        Me.Controls.Add(Me._imgBtn3300_1)
        Me.Controls.Add(Me._imgDD_1)
        Me.Controls.Add(Me._imgDD_2)
        Me.Controls.Add(Me._imgDD_3)
        Me.Controls.Add(Me._imgDD_0)
        Me.Controls.Add(Me._imgBtn2700_1)
        Me.Controls.Add(Me._imgBtn2700_0)
        Me.Controls.Add(Me._imgBtnCloseSes_1)
        Me.Controls.Add(Me._imgBtnCloseSes_0)
        Me.Controls.Add(Me._imgBtn3300_0)
        Me.Controls.Add(Me._imgRecS_4)
        Me.Controls.Add(Me._imgAllCall_3)
        Me.Controls.Add(Me._imgRecS_3)
        Me.Controls.Add(Me._imgNewS_3)
        Me.Controls.Add(Me._imgAttendance_3)
        Me.Controls.Add(Me._imgTC_3)
        Me.Controls.Add(Me.imgICOGroupSelect)
        Me.Controls.Add(Me._imgBtn2000_1)
        Me.Controls.Add(Me._imgBtn1500_1)
        Me.Controls.Add(Me._imgBtn1000_1)
        Me.Controls.Add(Me._imgStudRec_7)
        Me.Controls.Add(Me._imgStudRec_6)
        Me.Controls.Add(Me._imgStudRec_5)
        Me.Controls.Add(Me._imgStudRec_4)
        Me.Controls.Add(Me._imgStudRec_3)
        Me.Controls.Add(Me._imgStudRec_2)
        Me.Controls.Add(Me._imgStudRec_1)
        Me.Controls.Add(Me._imgStudRecTop_3)
        Me.Controls.Add(Me._imgStudRecTop_2)
        Me.Controls.Add(Me._imgStudRecTop_1)
        Me.Controls.Add(Me._imgStudRecTop_0)
        Me.Controls.Add(Me._imgStudRec_0)
        Me.Controls.Add(Me._imgMainMenu_2)
        Me.Controls.Add(Me._imgMainMenu_1)
        Me.Controls.Add(Me._imgMainMenu_0)
        Me.Controls.Add(Me.imgCornerUpLeft)
        Me.Controls.Add(Me._imgStud_8)
        Me.Controls.Add(Me._imgStud_7)
        Me.Controls.Add(Me._imgStud_6)
        Me.Controls.Add(Me._imgStud_5)
        Me.Controls.Add(Me._imgStud_4)
        Me.Controls.Add(Me._imgStud_3)
        Me.Controls.Add(Me._imgStud_2)
        Me.Controls.Add(Me._imgStud_1)
        Me.Controls.Add(Me._imgStud_0)
        Me.Controls.Add(Me.imgICOMoveWindow)
        Me.Controls.Add(Me._imgBtn1000_0)
        Me.Controls.Add(Me._imgBtn2000_0)
        Me.Controls.Add(Me._imgBtn1500_0)
        Me.Controls.Add(Me.imgStretchA)
        Me.Controls.Add(Me.imgStretchC)
        Me.Controls.Add(Me.imgStretchD)
        Me.Controls.Add(Me.imgBorderRight)
        Me.Controls.Add(Me.imgFillingBlock)
        Me.Controls.Add(Me.imgClassroomUp)
        Me.Controls.Add(Me.imgBorderLeft)
        Me.Controls.Add(Me.imgCornerBtmLeft)
        Me.Controls.Add(Me._imgClose_2)
        Me.Controls.Add(Me._imgClose_1)
        Me.Controls.Add(Me._imgClose_0)
        Me.Controls.Add(Me._imgMin_2)
        Me.Controls.Add(Me._imgMin_1)
        Me.Controls.Add(Me._imgMin_0)
        Me.Controls.Add(Me._imgTC_2)
        Me.Controls.Add(Me._imgTC_1)
        Me.Controls.Add(Me._imgTC_0)
        Me.Controls.Add(Me._imgAttendance_2)
        Me.Controls.Add(Me._imgAttendance_1)
        Me.Controls.Add(Me._imgAttendance_0)
        Me.Controls.Add(Me._imgAllCall_2)
        Me.Controls.Add(Me._imgAllCall_1)
        Me.Controls.Add(Me._imgAllCall_0)
        Me.Controls.Add(Me._imgHLP_2)
        Me.Controls.Add(Me._imgHLP_1)
        Me.Controls.Add(Me._imgHLP_0)
        Me.Controls.Add(Me._imgOTA_1)
        Me.Controls.Add(Me._imgOTA_0)
        Me.Controls.Add(Me._imgRecS_2)
        Me.Controls.Add(Me._imgRecS_1)
        Me.Controls.Add(Me._imgRecS_0)
        Me.Controls.Add(Me._imgNewS_2)
        Me.Controls.Add(Me._imgNewS_1)
        Me.Controls.Add(Me._imgNewS_0)
        Me.Controls.Add(Me.imgCornerUpRight)
        Me.Controls.Add(Me._imgBtmRightCorner_1)
        Me.Controls.Add(Me._imgBtmRightCorner_0)
        Me.Controls.Add(Me.lblClassName)
        Me.Controls.Add(Me.imgICONoSelection)
        Me.Controls.Add(Me.imgICOFinger)
        Me.Controls.Add(Me.lblStatusbar)
        Me.Controls.Add(Me.imgStretchB)
        Me.Controls.Add(Me.imgClassroomBottom)
        Me.Controls.Add(Me.imgCornerBtmRight)
        Me.Controls.Add(Me._imgLock_0)
        Me.Controls.Add(Me._imgTC_4)
        Me.Controls.Add(Me._imgAttendance_4)
        Me.Controls.Add(Me._imgRecS_5)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDigiLab"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.picNewSession, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picNewSession.ResumeLayout(False)
        CType(Me.imgMainMenuPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.imgMainMenuPic.ResumeLayout(False)
        CType(Me.picStudRecTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picStudRecTop.ResumeLayout(False)
        CType(Me.picMinimize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picClassroom.ResumeLayout(False)
        Me.picClassroom.PerformLayout()
        Me._picTeacherCallOrder_0.ResumeLayout(False)
        CType(Me._picTick_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picStudent_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picHelp.ResumeLayout(False)
        CType(Me.picRecStatuses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picRecStatuses.ResumeLayout(False)
        Me.picRecStatuses.PerformLayout()
        CType(Me.picAllCall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAllCall.ResumeLayout(False)
        CType(Me.picAttendance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAttendance.ResumeLayout(False)
        CType(Me.picTeacherClass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picTeacherClass.ResumeLayout(False)
        CType(Me.picOnTheAir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn500_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn500_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn500_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn500_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn500_old_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn500_old_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn500_old_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn500_old_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnSesCall_Small_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnSesCall_Small_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnSesCall_Small_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnSesCall_Small_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStudRec_big_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStud_big_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStretch_classroomup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStretch_session, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnGreen3300_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnGreen3300_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnGreen3300_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnGreen3300_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgScrollArrowDown_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgScrollArrowDown_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgScrollArrowUp_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgScrollArrowUp_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1250_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1250_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1250_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1250_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1100_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1100_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1100_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn1100_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose3_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose3_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose3_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose2_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose2_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose2_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose1_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose1_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRec_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgControl_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLock_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFree_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPauseSes_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStartSes_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgEndSes_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgMBClose_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRec_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRec_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRec_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgRec_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgControl_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgControl_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgControl_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgControl_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLock_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLock_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgLock_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFree_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFree_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFree_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgFree_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPauseSes_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPauseSes_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPauseSes_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgPauseSes_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStartSes_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStartSes_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStartSes_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgStartSes_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgEndSes_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgEndSes_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnSesCall_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnSesCall_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnCloseSes_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtnCloseSes_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn3300_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn3300_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn2700_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn2700_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgBtn2000_3, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
#End Region
End Class
