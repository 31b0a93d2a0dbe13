Partial Class frmDigiLab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDigiLab))
        Me._imgFree_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFree_1.Image = CType(resources.GetObject("_imgFree_1.Image"), System.Drawing.Image)
        Me.imgFree.SetIndex(Me._imgFree_1, CType(1, Short))
        Me._imgFree_1.Location = New System.Drawing.Point(896, 288)
        Me._imgFree_1.Name = "_imgFree_1"
        Me._imgFree_1.Size = New System.Drawing.Size(68, 31)
        Me._imgFree_1.TabIndex = 113
        Me._imgFree_1.TabStop = False
        Me._imgFree_1.Visible = False
        Me._imgFree_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgFree_0.Image = CType(resources.GetObject("_imgFree_0.Image"), System.Drawing.Image)
        Me.imgFree.SetIndex(Me._imgFree_0, CType(0, Short))
        Me._imgFree_0.Location = New System.Drawing.Point(888, 280)
        Me._imgFree_0.Name = "_imgFree_0"
        Me._imgFree_0.Size = New System.Drawing.Size(68, 31)
        Me._imgFree_0.TabIndex = 114
        Me._imgFree_0.TabStop = False
        Me._imgFree_0.Visible = False
        Me._imgPauseSes_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPauseSes_3.Image = CType(resources.GetObject("_imgPauseSes_3.Image"), System.Drawing.Image)
        Me.imgPauseSes.SetIndex(Me._imgPauseSes_3, CType(3, Short))
        Me._imgPauseSes_3.Location = New System.Drawing.Point(912, 240)
        Me._imgPauseSes_3.Name = "_imgPauseSes_3"
        Me._imgPauseSes_3.Size = New System.Drawing.Size(68, 31)
        Me._imgPauseSes_3.TabIndex = 115
        Me._imgPauseSes_3.TabStop = False
        Me._imgPauseSes_3.Visible = False
        Me._imgPauseSes_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPauseSes_2.Image = CType(resources.GetObject("_imgPauseSes_2.Image"), System.Drawing.Image)
        Me.imgPauseSes.SetIndex(Me._imgPauseSes_2, CType(2, Short))
        Me._imgPauseSes_2.Location = New System.Drawing.Point(904, 232)
        Me._imgPauseSes_2.Name = "_imgPauseSes_2"
        Me._imgPauseSes_2.Size = New System.Drawing.Size(68, 31)
        Me._imgPauseSes_2.TabIndex = 116
        Me._imgPauseSes_2.TabStop = False
        Me._imgPauseSes_2.Visible = False
        Me._imgPauseSes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPauseSes_1.Image = CType(resources.GetObject("_imgPauseSes_1.Image"), System.Drawing.Image)
        Me.imgPauseSes.SetIndex(Me._imgPauseSes_1, CType(1, Short))
        Me._imgPauseSes_1.Location = New System.Drawing.Point(896, 224)
        Me._imgPauseSes_1.Name = "_imgPauseSes_1"
        Me._imgPauseSes_1.Size = New System.Drawing.Size(68, 31)
        Me._imgPauseSes_1.TabIndex = 117
        Me._imgPauseSes_1.TabStop = False
        Me._imgPauseSes_1.Visible = False
        Me._imgPauseSes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgPauseSes_0.Image = CType(resources.GetObject("_imgPauseSes_0.Image"), System.Drawing.Image)
        Me.imgPauseSes.SetIndex(Me._imgPauseSes_0, CType(0, Short))
        Me._imgPauseSes_0.Location = New System.Drawing.Point(888, 216)
        Me._imgPauseSes_0.Name = "_imgPauseSes_0"
        Me._imgPauseSes_0.Size = New System.Drawing.Size(68, 31)
        Me._imgPauseSes_0.TabIndex = 118
        Me._imgPauseSes_0.TabStop = False
        Me._imgPauseSes_0.Visible = False
        Me._imgStartSes_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStartSes_3.Image = CType(resources.GetObject("_imgStartSes_3.Image"), System.Drawing.Image)
        Me.imgStartSes.SetIndex(Me._imgStartSes_3, CType(3, Short))
        Me._imgStartSes_3.Location = New System.Drawing.Point(912, 176)
        Me._imgStartSes_3.Name = "_imgStartSes_3"
        Me._imgStartSes_3.Size = New System.Drawing.Size(68, 31)
        Me._imgStartSes_3.TabIndex = 119
        Me._imgStartSes_3.TabStop = False
        Me._imgStartSes_3.Visible = False
        Me._imgStartSes_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStartSes_2.Image = CType(resources.GetObject("_imgStartSes_2.Image"), System.Drawing.Image)
        Me.imgStartSes.SetIndex(Me._imgStartSes_2, CType(2, Short))
        Me._imgStartSes_2.Location = New System.Drawing.Point(904, 168)
        Me._imgStartSes_2.Name = "_imgStartSes_2"
        Me._imgStartSes_2.Size = New System.Drawing.Size(68, 31)
        Me._imgStartSes_2.TabIndex = 120
        Me._imgStartSes_2.TabStop = False
        Me._imgStartSes_2.Visible = False
        Me._imgStartSes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStartSes_1.Image = CType(resources.GetObject("_imgStartSes_1.Image"), System.Drawing.Image)
        Me.imgStartSes.SetIndex(Me._imgStartSes_1, CType(1, Short))
        Me._imgStartSes_1.Location = New System.Drawing.Point(896, 160)
        Me._imgStartSes_1.Name = "_imgStartSes_1"
        Me._imgStartSes_1.Size = New System.Drawing.Size(68, 31)
        Me._imgStartSes_1.TabIndex = 121
        Me._imgStartSes_1.TabStop = False
        Me._imgStartSes_1.Visible = False
        Me._imgStartSes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStartSes_0.Image = CType(resources.GetObject("_imgStartSes_0.Image"), System.Drawing.Image)
        Me.imgStartSes.SetIndex(Me._imgStartSes_0, CType(0, Short))
        Me._imgStartSes_0.Location = New System.Drawing.Point(888, 152)
        Me._imgStartSes_0.Name = "_imgStartSes_0"
        Me._imgStartSes_0.Size = New System.Drawing.Size(68, 31)
        Me._imgStartSes_0.TabIndex = 122
        Me._imgStartSes_0.TabStop = False
        Me._imgStartSes_0.Visible = False
        Me._imgEndSes_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgEndSes_3.Image = CType(resources.GetObject("_imgEndSes_3.Image"), System.Drawing.Image)
        Me.imgEndSes.SetIndex(Me._imgEndSes_3, CType(3, Short))
        Me._imgEndSes_3.Location = New System.Drawing.Point(912, 112)
        Me._imgEndSes_3.Name = "_imgEndSes_3"
        Me._imgEndSes_3.Size = New System.Drawing.Size(68, 31)
        Me._imgEndSes_3.TabIndex = 123
        Me._imgEndSes_3.TabStop = False
        Me._imgEndSes_3.Visible = False
        Me._imgEndSes_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgEndSes_2.Image = CType(resources.GetObject("_imgEndSes_2.Image"), System.Drawing.Image)
        Me.imgEndSes.SetIndex(Me._imgEndSes_2, CType(2, Short))
        Me._imgEndSes_2.Location = New System.Drawing.Point(904, 104)
        Me._imgEndSes_2.Name = "_imgEndSes_2"
        Me._imgEndSes_2.Size = New System.Drawing.Size(68, 31)
        Me._imgEndSes_2.TabIndex = 124
        Me._imgEndSes_2.TabStop = False
        Me._imgEndSes_2.Visible = False
        Me._imgBtnSesCall_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnSesCall_3.Image = CType(resources.GetObject("_imgBtnSesCall_3.Image"), System.Drawing.Image)
        Me.imgBtnSesCall.SetIndex(Me._imgBtnSesCall_3, CType(3, Short))
        Me._imgBtnSesCall_3.Location = New System.Drawing.Point(1028, 400)
        Me._imgBtnSesCall_3.Name = "_imgBtnSesCall_3"
        Me._imgBtnSesCall_3.Size = New System.Drawing.Size(217, 19)
        Me._imgBtnSesCall_3.TabIndex = 125
        Me._imgBtnSesCall_3.TabStop = False
        Me._imgBtnSesCall_3.Visible = False
        Me._imgBtnSesCall_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnSesCall_2.Image = CType(resources.GetObject("_imgBtnSesCall_2.Image"), System.Drawing.Image)
        Me.imgBtnSesCall.SetIndex(Me._imgBtnSesCall_2, CType(2, Short))
        Me._imgBtnSesCall_2.Location = New System.Drawing.Point(1020, 392)
        Me._imgBtnSesCall_2.Name = "_imgBtnSesCall_2"
        Me._imgBtnSesCall_2.Size = New System.Drawing.Size(217, 19)
        Me._imgBtnSesCall_2.TabIndex = 126
        Me._imgBtnSesCall_2.TabStop = False
        Me._imgBtnSesCall_2.Visible = False
        Me._imgBtnCloseSes_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnCloseSes_3.Image = CType(resources.GetObject("_imgBtnCloseSes_3.Image"), System.Drawing.Image)
        Me.imgBtnCloseSes.SetIndex(Me._imgBtnCloseSes_3, CType(3, Short))
        Me._imgBtnCloseSes_3.Location = New System.Drawing.Point(1032, 352)
        Me._imgBtnCloseSes_3.Name = "_imgBtnCloseSes_3"
        Me._imgBtnCloseSes_3.Size = New System.Drawing.Size(142, 19)
        Me._imgBtnCloseSes_3.TabIndex = 127
        Me._imgBtnCloseSes_3.TabStop = False
        Me._imgBtnCloseSes_3.Visible = False
        Me._imgBtnCloseSes_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnCloseSes_2.Image = CType(resources.GetObject("_imgBtnCloseSes_2.Image"), System.Drawing.Image)
        Me.imgBtnCloseSes.SetIndex(Me._imgBtnCloseSes_2, CType(2, Short))
        Me._imgBtnCloseSes_2.Location = New System.Drawing.Point(1024, 344)
        Me._imgBtnCloseSes_2.Name = "_imgBtnCloseSes_2"
        Me._imgBtnCloseSes_2.Size = New System.Drawing.Size(142, 19)
        Me._imgBtnCloseSes_2.TabIndex = 128
        Me._imgBtnCloseSes_2.TabStop = False
        Me._imgBtnCloseSes_2.Visible = False
        Me._imgBtn3300_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn3300_3.Image = CType(resources.GetObject("_imgBtn3300_3.Image"), System.Drawing.Image)
        Me.imgBtn3300.SetIndex(Me._imgBtn3300_3, CType(3, Short))
        Me._imgBtn3300_3.Location = New System.Drawing.Point(1032, 304)
        Me._imgBtn3300_3.Name = "_imgBtn3300_3"
        Me._imgBtn3300_3.Size = New System.Drawing.Size(217, 19)
        Me._imgBtn3300_3.TabIndex = 129
        Me._imgBtn3300_3.TabStop = False
        Me._imgBtn3300_3.Visible = False
        Me._imgBtn3300_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn3300_2.Image = CType(resources.GetObject("_imgBtn3300_2.Image"), System.Drawing.Image)
        Me.imgBtn3300.SetIndex(Me._imgBtn3300_2, CType(2, Short))
        Me._imgBtn3300_2.Location = New System.Drawing.Point(1024, 296)
        Me._imgBtn3300_2.Name = "_imgBtn3300_2"
        Me._imgBtn3300_2.Size = New System.Drawing.Size(217, 19)
        Me._imgBtn3300_2.TabIndex = 130
        Me._imgBtn3300_2.TabStop = False
        Me._imgBtn3300_2.Visible = False
        Me._imgBtn2700_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2700_3.Image = CType(resources.GetObject("_imgBtn2700_3.Image"), System.Drawing.Image)
        Me.imgBtn2700.SetIndex(Me._imgBtn2700_3, CType(3, Short))
        Me._imgBtn2700_3.Location = New System.Drawing.Point(1032, 248)
        Me._imgBtn2700_3.Name = "_imgBtn2700_3"
        Me._imgBtn2700_3.Size = New System.Drawing.Size(180, 19)
        Me._imgBtn2700_3.TabIndex = 131
        Me._imgBtn2700_3.TabStop = False
        Me._imgBtn2700_3.Visible = False
        Me._imgBtn2700_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2700_2.Image = CType(resources.GetObject("_imgBtn2700_2.Image"), System.Drawing.Image)
        Me.imgBtn2700.SetIndex(Me._imgBtn2700_2, CType(2, Short))
        Me._imgBtn2700_2.Location = New System.Drawing.Point(1024, 240)
        Me._imgBtn2700_2.Name = "_imgBtn2700_2"
        Me._imgBtn2700_2.Size = New System.Drawing.Size(180, 19)
        Me._imgBtn2700_2.TabIndex = 132
        Me._imgBtn2700_2.TabStop = False
        Me._imgBtn2700_2.Visible = False
        Me._imgBtn2000_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2000_3.Image = CType(resources.GetObject("_imgBtn2000_3.Image"), System.Drawing.Image)
        Me.imgBtn2000.SetIndex(Me._imgBtn2000_3, CType(3, Short))
        Me._imgBtn2000_3.Location = New System.Drawing.Point(1048, 656)
        Me._imgBtn2000_3.Name = "_imgBtn2000_3"
        Me._imgBtn2000_3.Size = New System.Drawing.Size(135, 19)
        Me._imgBtn2000_3.TabIndex = 133
        Me._imgBtn2000_3.TabStop = False
        Me._imgBtn2000_3.Visible = False
        Me._imgBtn2000_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2000_2.Image = CType(resources.GetObject("_imgBtn2000_2.Image"), System.Drawing.Image)
        Me.imgBtn2000.SetIndex(Me._imgBtn2000_2, CType(2, Short))
        Me._imgBtn2000_2.Location = New System.Drawing.Point(1048, 636)
        Me._imgBtn2000_2.Name = "_imgBtn2000_2"
        Me._imgBtn2000_2.Size = New System.Drawing.Size(135, 19)
        Me._imgBtn2000_2.TabIndex = 134
        Me._imgBtn2000_2.TabStop = False
        Me._imgBtn2000_2.Visible = False
        Me._imgBtn1500_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1500_3.Image = CType(resources.GetObject("_imgBtn1500_3.Image"), System.Drawing.Image)
        Me.imgBtn1500.SetIndex(Me._imgBtn1500_3, CType(3, Short))
        Me._imgBtn1500_3.Location = New System.Drawing.Point(1032, 148)
        Me._imgBtn1500_3.Name = "_imgBtn1500_3"
        Me._imgBtn1500_3.Size = New System.Drawing.Size(105, 19)
        Me._imgBtn1500_3.TabIndex = 135
        Me._imgBtn1500_3.TabStop = False
        Me._imgBtn1500_3.Visible = False
        Me._imgBtn1500_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1500_2.Image = CType(resources.GetObject("_imgBtn1500_2.Image"), System.Drawing.Image)
        Me.imgBtn1500.SetIndex(Me._imgBtn1500_2, CType(2, Short))
        Me._imgBtn1500_2.Location = New System.Drawing.Point(1024, 144)
        Me._imgBtn1500_2.Name = "_imgBtn1500_2"
        Me._imgBtn1500_2.Size = New System.Drawing.Size(105, 19)
        Me._imgBtn1500_2.TabIndex = 136
        Me._imgBtn1500_2.TabStop = False
        Me._imgBtn1500_2.Visible = False
        Me._imgBtn1000_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1000_3.Image = CType(resources.GetObject("_imgBtn1000_3.Image"), System.Drawing.Image)
        Me.imgBtn1000.SetIndex(Me._imgBtn1000_3, CType(3, Short))
        Me._imgBtn1000_3.Location = New System.Drawing.Point(1032, 104)
        Me._imgBtn1000_3.Name = "_imgBtn1000_3"
        Me._imgBtn1000_3.Size = New System.Drawing.Size(67, 19)
        Me._imgBtn1000_3.TabIndex = 137
        Me._imgBtn1000_3.TabStop = False
        Me._imgBtn1000_3.Visible = False
        Me._imgBtn1000_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1000_2.Image = CType(resources.GetObject("_imgBtn1000_2.Image"), System.Drawing.Image)
        Me.imgBtn1000.SetIndex(Me._imgBtn1000_2, CType(2, Short))
        Me._imgBtn1000_2.Location = New System.Drawing.Point(1024, 96)
        Me._imgBtn1000_2.Name = "_imgBtn1000_2"
        Me._imgBtn1000_2.Size = New System.Drawing.Size(67, 19)
        Me._imgBtn1000_2.TabIndex = 138
        Me._imgBtn1000_2.TabStop = False
        Me._imgBtn1000_2.Visible = False
        Me._imgEndSes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgEndSes_1.Image = CType(resources.GetObject("_imgEndSes_1.Image"), System.Drawing.Image)
        Me.imgEndSes.SetIndex(Me._imgEndSes_1, CType(1, Short))
        Me._imgEndSes_1.Location = New System.Drawing.Point(896, 96)
        Me._imgEndSes_1.Name = "_imgEndSes_1"
        Me._imgEndSes_1.Size = New System.Drawing.Size(68, 31)
        Me._imgEndSes_1.TabIndex = 139
        Me._imgEndSes_1.TabStop = False
        Me._imgEndSes_1.Visible = False
        Me._imgEndSes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgEndSes_0.Image = CType(resources.GetObject("_imgEndSes_0.Image"), System.Drawing.Image)
        Me.imgEndSes.SetIndex(Me._imgEndSes_0, CType(0, Short))
        Me._imgEndSes_0.Location = New System.Drawing.Point(888, 88)
        Me._imgEndSes_0.Name = "_imgEndSes_0"
        Me._imgEndSes_0.Size = New System.Drawing.Size(68, 31)
        Me._imgEndSes_0.TabIndex = 140
        Me._imgEndSes_0.TabStop = False
        Me._imgEndSes_0.Visible = False
        Me._imgBtnSesCall_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnSesCall_1.Image = CType(resources.GetObject("_imgBtnSesCall_1.Image"), System.Drawing.Image)
        Me.imgBtnSesCall.SetIndex(Me._imgBtnSesCall_1, CType(1, Short))
        Me._imgBtnSesCall_1.Location = New System.Drawing.Point(1012, 384)
        Me._imgBtnSesCall_1.Name = "_imgBtnSesCall_1"
        Me._imgBtnSesCall_1.Size = New System.Drawing.Size(217, 19)
        Me._imgBtnSesCall_1.TabIndex = 141
        Me._imgBtnSesCall_1.TabStop = False
        Me._imgBtnSesCall_1.Visible = False
        Me._imgBtnSesCall_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnSesCall_0.Image = CType(resources.GetObject("_imgBtnSesCall_0.Image"), System.Drawing.Image)
        Me.imgBtnSesCall.SetIndex(Me._imgBtnSesCall_0, CType(0, Short))
        Me._imgBtnSesCall_0.Location = New System.Drawing.Point(1008, 376)
        Me._imgBtnSesCall_0.Name = "_imgBtnSesCall_0"
        Me._imgBtnSesCall_0.Size = New System.Drawing.Size(217, 19)
        Me._imgBtnSesCall_0.TabIndex = 142
        Me._imgBtnSesCall_0.TabStop = False
        Me._imgBtnSesCall_0.Visible = False
        Me.imgICOSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgICOSource.Image = CType(resources.GetObject("imgICOSource.Image"), System.Drawing.Image)
        Me.imgICOSource.Location = New System.Drawing.Point(STATUSBAR_HEIGHT, 728)
        Me.imgICOSource.Name = "imgICOSource"
        Me.imgICOSource.Size = New System.Drawing.Size(32, 32)
        Me.imgICOSource.TabIndex = 143
        Me.imgICOSource.TabStop = False
        Me.imgICOSource.Visible = False
        Me.imgICOAnswer.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgICOAnswer.Image = CType(resources.GetObject("imgICOAnswer.Image"), System.Drawing.Image)
        Me.imgICOAnswer.Location = New System.Drawing.Point(STATUSBAR_HEIGHT, 704)
        Me.imgICOAnswer.Name = "imgICOAnswer"
        Me.imgICOAnswer.Size = New System.Drawing.Size(32, 32)
        Me.imgICOAnswer.TabIndex = 144
        Me.imgICOAnswer.TabStop = False
        Me.imgICOAnswer.Visible = False
        Me._imgBtn3300_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn3300_1.Image = CType(resources.GetObject("_imgBtn3300_1.Image"), System.Drawing.Image)
        Me.imgBtn3300.SetIndex(Me._imgBtn3300_1, CType(1, Short))
        Me._imgBtn3300_1.Location = New System.Drawing.Point(1016, 288)
        Me._imgBtn3300_1.Name = "_imgBtn3300_1"
        Me._imgBtn3300_1.Size = New System.Drawing.Size(217, 19)
        Me._imgBtn3300_1.TabIndex = 145
        Me._imgBtn3300_1.TabStop = False
        Me._imgBtn3300_1.Visible = False
        Me._imgDD_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgDD_1.Image = CType(resources.GetObject("_imgDD_1.Image"), System.Drawing.Image)
        Me.imgDD.SetIndex(Me._imgDD_1, CType(1, Short))
        Me._imgDD_1.Location = New System.Drawing.Point(96, 672)
        Me._imgDD_1.Name = "_imgDD_1"
        Me._imgDD_1.Size = New System.Drawing.Size(12, 16)
        Me._imgDD_1.TabIndex = 146
        Me._imgDD_1.TabStop = False
        Me._imgDD_1.Visible = False
        Me._imgDD_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgDD_2.Image = CType(resources.GetObject("_imgDD_2.Image"), System.Drawing.Image)
        Me.imgDD.SetIndex(Me._imgDD_2, CType(2, Short))
        Me._imgDD_2.Location = New System.Drawing.Point(112, 672)
        Me._imgDD_2.Name = "_imgDD_2"
        Me._imgDD_2.Size = New System.Drawing.Size(12, 16)
        Me._imgDD_2.TabIndex = 147
        Me._imgDD_2.TabStop = False
        Me._imgDD_2.Visible = False
        Me._imgDD_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgDD_3.Image = CType(resources.GetObject("_imgDD_3.Image"), System.Drawing.Image)
        Me.imgDD.SetIndex(Me._imgDD_3, CType(3, Short))
        Me._imgDD_3.Location = New System.Drawing.Point(128, 672)
        Me._imgDD_3.Name = "_imgDD_3"
        Me._imgDD_3.Size = New System.Drawing.Size(12, 16)
        Me._imgDD_3.TabIndex = 148
        Me._imgDD_3.TabStop = False
        Me._imgDD_3.Visible = False
        Me._imgDD_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgDD_0.Image = CType(resources.GetObject("_imgDD_0.Image"), System.Drawing.Image)
        Me.imgDD.SetIndex(Me._imgDD_0, CType(0, Short))
        Me._imgDD_0.Location = New System.Drawing.Point(80, 672)
        Me._imgDD_0.Name = "_imgDD_0"
        Me._imgDD_0.Size = New System.Drawing.Size(12, 16)
        Me._imgDD_0.TabIndex = 149
        Me._imgDD_0.TabStop = False
        Me._imgDD_0.Visible = False
        Me._imgBtn2700_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2700_1.Image = CType(resources.GetObject("_imgBtn2700_1.Image"), System.Drawing.Image)
        Me.imgBtn2700.SetIndex(Me._imgBtn2700_1, CType(1, Short))
        Me._imgBtn2700_1.Location = New System.Drawing.Point(1016, 232)
        Me._imgBtn2700_1.Name = "_imgBtn2700_1"
        Me._imgBtn2700_1.Size = New System.Drawing.Size(180, 19)
        Me._imgBtn2700_1.TabIndex = 150
        Me._imgBtn2700_1.TabStop = False
        Me._imgBtn2700_1.Visible = False
        Me._imgBtn2700_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2700_0.Image = CType(resources.GetObject("_imgBtn2700_0.Image"), System.Drawing.Image)
        Me.imgBtn2700.SetIndex(Me._imgBtn2700_0, CType(0, Short))
        Me._imgBtn2700_0.Location = New System.Drawing.Point(1008, 224)
        Me._imgBtn2700_0.Name = "_imgBtn2700_0"
        Me._imgBtn2700_0.Size = New System.Drawing.Size(180, 19)
        Me._imgBtn2700_0.TabIndex = 151
        Me._imgBtn2700_0.TabStop = False
        Me._imgBtn2700_0.Visible = False
        Me._imgBtnCloseSes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnCloseSes_1.Image = CType(resources.GetObject("_imgBtnCloseSes_1.Image"), System.Drawing.Image)
        Me.imgBtnCloseSes.SetIndex(Me._imgBtnCloseSes_1, CType(1, Short))
        Me._imgBtnCloseSes_1.Location = New System.Drawing.Point(1016, 336)
        Me._imgBtnCloseSes_1.Name = "_imgBtnCloseSes_1"
        Me._imgBtnCloseSes_1.Size = New System.Drawing.Size(142, 19)
        Me._imgBtnCloseSes_1.TabIndex = 152
        Me._imgBtnCloseSes_1.TabStop = False
        Me._imgBtnCloseSes_1.Visible = False
        Me._imgBtnCloseSes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtnCloseSes_0.Image = CType(resources.GetObject("_imgBtnCloseSes_0.Image"), System.Drawing.Image)
        Me.imgBtnCloseSes.SetIndex(Me._imgBtnCloseSes_0, CType(0, Short))
        Me._imgBtnCloseSes_0.Location = New System.Drawing.Point(1008, 328)
        Me._imgBtnCloseSes_0.Name = "_imgBtnCloseSes_0"
        Me._imgBtnCloseSes_0.Size = New System.Drawing.Size(142, 19)
        Me._imgBtnCloseSes_0.TabIndex = 153
        Me._imgBtnCloseSes_0.TabStop = False
        Me._imgBtnCloseSes_0.Visible = False
        Me._imgBtn3300_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn3300_0.Image = CType(resources.GetObject("_imgBtn3300_0.Image"), System.Drawing.Image)
        Me.imgBtn3300.SetIndex(Me._imgBtn3300_0, CType(0, Short))
        Me._imgBtn3300_0.Location = New System.Drawing.Point(1008, 280)
        Me._imgBtn3300_0.Name = "_imgBtn3300_0"
        Me._imgBtn3300_0.Size = New System.Drawing.Size(217, 19)
        Me._imgBtn3300_0.TabIndex = 154
        Me._imgBtn3300_0.TabStop = False
        Me._imgBtn3300_0.Visible = False
        Me._imgRecS_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecS_4.Image = CType(resources.GetObject("_imgRecS_4.Image"), System.Drawing.Image)
        Me.imgRecS.SetIndex(Me._imgRecS_4, CType(4, Short))
        Me._imgRecS_4.Location = New System.Drawing.Point(576, 944)
        Me._imgRecS_4.Name = "_imgRecS_4"
        Me._imgRecS_4.Size = New System.Drawing.Size(114, 52)
        Me._imgRecS_4.TabIndex = 155
        Me._imgRecS_4.TabStop = False
        Me._imgRecS_4.Visible = False
        Me._imgAllCall_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgAllCall_3.Image = CType(resources.GetObject("_imgAllCall_3.Image"), System.Drawing.Image)
        Me.imgAllCall.SetIndex(Me._imgAllCall_3, CType(3, Short))
        Me._imgAllCall_3.Location = New System.Drawing.Point(296, 936)
        Me._imgAllCall_3.Name = "_imgAllCall_3"
        Me._imgAllCall_3.Size = New System.Drawing.Size(114, 52)
        Me._imgAllCall_3.TabIndex = 156
        Me._imgAllCall_3.TabStop = False
        Me._imgAllCall_3.Visible = False
        Me._imgRecS_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecS_3.Image = CType(resources.GetObject("_imgRecS_3.Image"), System.Drawing.Image)
        Me.imgRecS.SetIndex(Me._imgRecS_3, CType(3, Short))
        Me._imgRecS_3.Location = New System.Drawing.Point(576, 928)
        Me._imgRecS_3.Name = "_imgRecS_3"
        Me._imgRecS_3.Size = New System.Drawing.Size(114, 52)
        Me._imgRecS_3.TabIndex = 157
        Me._imgRecS_3.TabStop = False
        Me._imgRecS_3.Visible = False
        Me._imgNewS_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNewS_3.Image = CType(resources.GetObject("_imgNewS_3.Image"), System.Drawing.Image)
        Me.imgNewS.SetIndex(Me._imgNewS_3, CType(3, Short))
        Me._imgNewS_3.Location = New System.Drawing.Point(696, 928)
        Me._imgNewS_3.Name = "_imgNewS_3"
        Me._imgNewS_3.Size = New System.Drawing.Size(120, 52)
        Me._imgNewS_3.TabIndex = 158
        Me._imgNewS_3.TabStop = False
        Me._imgNewS_3.Visible = False
        Me._imgAttendance_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgAttendance_3.Image = CType(resources.GetObject("_imgAttendance_3.Image"), System.Drawing.Image)
        Me.imgAttendance.SetIndex(Me._imgAttendance_3, CType(3, Short))
        Me._imgAttendance_3.Location = New System.Drawing.Point(152, 936)
        Me._imgAttendance_3.Name = "_imgAttendance_3"
        Me._imgAttendance_3.Size = New System.Drawing.Size(100, 52)
        Me._imgAttendance_3.TabIndex = 159
        Me._imgAttendance_3.TabStop = False
        Me._imgAttendance_3.Visible = False
        Me._imgTC_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgTC_3.Image = CType(resources.GetObject("_imgTC_3.Image"), System.Drawing.Image)
        Me.imgTC.SetIndex(Me._imgTC_3, CType(3, Short))
        Me._imgTC_3.Location = New System.Drawing.Point(8, 936)
        Me._imgTC_3.Name = "_imgTC_3"
        Me._imgTC_3.Size = New System.Drawing.Size(130, 52)
        Me._imgTC_3.TabIndex = 160
        Me._imgTC_3.TabStop = False
        Me._imgTC_3.Visible = False
        Me.imgICOGroupSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgICOGroupSelect.Image = CType(resources.GetObject("imgICOGroupSelect.Image"), System.Drawing.Image)
        Me.imgICOGroupSelect.Location = New System.Drawing.Point(8, 744)
        Me.imgICOGroupSelect.Name = "imgICOGroupSelect"
        Me.imgICOGroupSelect.Size = New System.Drawing.Size(32, 32)
        Me.imgICOGroupSelect.TabIndex = 161
        Me.imgICOGroupSelect.TabStop = False
        Me.imgICOGroupSelect.Visible = False
        Me._imgBtn2000_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2000_1.Image = CType(resources.GetObject("_imgBtn2000_1.Image"), System.Drawing.Image)
        Me.imgBtn2000.SetIndex(Me._imgBtn2000_1, CType(1, Short))
        Me._imgBtn2000_1.Location = New System.Drawing.Point(1048, 616)
        Me._imgBtn2000_1.Name = "_imgBtn2000_1"
        Me._imgBtn2000_1.Size = New System.Drawing.Size(135, 19)
        Me._imgBtn2000_1.TabIndex = 162
        Me._imgBtn2000_1.TabStop = False
        Me._imgBtn2000_1.Visible = False
        Me._imgBtn1500_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1500_1.Image = CType(resources.GetObject("_imgBtn1500_1.Image"), System.Drawing.Image)
        Me.imgBtn1500.SetIndex(Me._imgBtn1500_1, CType(1, Short))
        Me._imgBtn1500_1.Location = New System.Drawing.Point(1016, 136)
        Me._imgBtn1500_1.Name = "_imgBtn1500_1"
        Me._imgBtn1500_1.Size = New System.Drawing.Size(105, 19)
        Me._imgBtn1500_1.TabIndex = 163
        Me._imgBtn1500_1.TabStop = False
        Me._imgBtn1500_1.Visible = False
        Me._imgBtn1000_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1000_1.Image = CType(resources.GetObject("_imgBtn1000_1.Image"), System.Drawing.Image)
        Me.imgBtn1000.SetIndex(Me._imgBtn1000_1, CType(1, Short))
        Me._imgBtn1000_1.Location = New System.Drawing.Point(1016, 88)
        Me._imgBtn1000_1.Name = "_imgBtn1000_1"
        Me._imgBtn1000_1.Size = New System.Drawing.Size(67, 19)
        Me._imgBtn1000_1.TabIndex = 164
        Me._imgBtn1000_1.TabStop = False
        Me._imgBtn1000_1.Visible = False
        Me._imgStudRec_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_7.Image = CType(resources.GetObject("_imgStudRec_7.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_7, CType(7, Short))
        Me._imgStudRec_7.Location = New System.Drawing.Point(608, 728)
        Me._imgStudRec_7.Name = "_imgStudRec_7"
        Me._imgStudRec_7.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_7.TabIndex = 165
        Me._imgStudRec_7.TabStop = False
        Me._imgStudRec_7.Visible = False
        Me._imgStudRec_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_6.Image = CType(resources.GetObject("_imgStudRec_6.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_6, CType(6, Short))
        Me._imgStudRec_6.Location = New System.Drawing.Point(560, 728)
        Me._imgStudRec_6.Name = "_imgStudRec_6"
        Me._imgStudRec_6.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_6.TabIndex = 166
        Me._imgStudRec_6.TabStop = False
        Me._imgStudRec_6.Visible = False
        Me._imgStudRec_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_5.Image = CType(resources.GetObject("_imgStudRec_5.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_5, CType(5, Short))
        Me._imgStudRec_5.Location = New System.Drawing.Point(512, 728)
        Me._imgStudRec_5.Name = "_imgStudRec_5"
        Me._imgStudRec_5.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_5.TabIndex = 167
        Me._imgStudRec_5.TabStop = False
        Me._imgStudRec_5.Visible = False
        Me._imgStudRec_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_4.Image = CType(resources.GetObject("_imgStudRec_4.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_4, CType(4, Short))
        Me._imgStudRec_4.Location = New System.Drawing.Point(464, 728)
        Me._imgStudRec_4.Name = "_imgStudRec_4"
        Me._imgStudRec_4.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_4.TabIndex = 168
        Me._imgStudRec_4.TabStop = False
        Me._imgStudRec_4.Visible = False
        Me._imgStudRec_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_3.Image = CType(resources.GetObject("_imgStudRec_3.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_3, CType(3, Short))
        Me._imgStudRec_3.Location = New System.Drawing.Point(416, 728)
        Me._imgStudRec_3.Name = "_imgStudRec_3"
        Me._imgStudRec_3.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_3.TabIndex = 169
        Me._imgStudRec_3.TabStop = False
        Me._imgStudRec_3.Visible = False
        Me._imgStudRec_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_2.Image = CType(resources.GetObject("_imgStudRec_2.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_2, CType(2, Short))
        Me._imgStudRec_2.Location = New System.Drawing.Point(368, 728)
        Me._imgStudRec_2.Name = "_imgStudRec_2"
        Me._imgStudRec_2.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_2.TabIndex = 170
        Me._imgStudRec_2.TabStop = False
        Me._imgStudRec_2.Visible = False
        Me._imgStudRec_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_1.Image = CType(resources.GetObject("_imgStudRec_1.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_1, CType(1, Short))
        Me._imgStudRec_1.Location = New System.Drawing.Point(320, 728)
        Me._imgStudRec_1.Name = "_imgStudRec_1"
        Me._imgStudRec_1.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_1.TabIndex = 171
        Me._imgStudRec_1.TabStop = False
        Me._imgStudRec_1.Visible = False
        Me._imgStudRecTop_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRecTop_3.Image = CType(resources.GetObject("_imgStudRecTop_3.Image"), System.Drawing.Image)
        Me.imgStudRecTop.SetIndex(Me._imgStudRecTop_3, CType(3, Short))
        Me._imgStudRecTop_3.Location = New System.Drawing.Point(680, 844)
        Me._imgStudRecTop_3.Name = "_imgStudRecTop_3"
        Me._imgStudRecTop_3.Size = New System.Drawing.Size(300, 28)
        Me._imgStudRecTop_3.TabIndex = 172
        Me._imgStudRecTop_3.TabStop = False
        Me._imgStudRecTop_3.Visible = False
        Me._imgStudRecTop_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRecTop_2.Image = CType(resources.GetObject("_imgStudRecTop_2.Image"), System.Drawing.Image)
        Me.imgStudRecTop.SetIndex(Me._imgStudRecTop_2, CType(2, Short))
        Me._imgStudRecTop_2.Location = New System.Drawing.Point(664, 828)
        Me._imgStudRecTop_2.Name = "_imgStudRecTop_2"
        Me._imgStudRecTop_2.Size = New System.Drawing.Size(300, 28)
        Me._imgStudRecTop_2.TabIndex = 173
        Me._imgStudRecTop_2.TabStop = False
        Me._imgStudRecTop_2.Visible = False
        Me._imgStudRecTop_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRecTop_1.Image = CType(resources.GetObject("_imgStudRecTop_1.Image"), System.Drawing.Image)
        Me.imgStudRecTop.SetIndex(Me._imgStudRecTop_1, CType(1, Short))
        Me._imgStudRecTop_1.Location = New System.Drawing.Point(648, 812)
        Me._imgStudRecTop_1.Name = "_imgStudRecTop_1"
        Me._imgStudRecTop_1.Size = New System.Drawing.Size(300, 28)
        Me._imgStudRecTop_1.TabIndex = 174
        Me._imgStudRecTop_1.TabStop = False
        Me._imgStudRecTop_1.Visible = False
        Me._imgStudRecTop_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRecTop_0.Image = CType(resources.GetObject("_imgStudRecTop_0.Image"), System.Drawing.Image)
        Me.imgStudRecTop.SetIndex(Me._imgStudRecTop_0, CType(0, Short))
        Me._imgStudRecTop_0.Location = New System.Drawing.Point(640, 800)
        Me._imgStudRecTop_0.Name = "_imgStudRecTop_0"
        Me._imgStudRecTop_0.Size = New System.Drawing.Size(300, 28)
        Me._imgStudRecTop_0.TabIndex = 175
        Me._imgStudRecTop_0.TabStop = False
        Me._imgStudRecTop_0.Visible = False
        Me._imgStudRec_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStudRec_0.Image = CType(resources.GetObject("_imgStudRec_0.Image"), System.Drawing.Image)
        Me.imgStudRec.SetIndex(Me._imgStudRec_0, CType(0, Short))
        Me._imgStudRec_0.Location = New System.Drawing.Point(272, 728)
        Me._imgStudRec_0.Name = "_imgStudRec_0"
        Me._imgStudRec_0.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStudRec_0.TabIndex = 176
        Me._imgStudRec_0.TabStop = False
        Me._imgStudRec_0.Visible = False
        Me._imgMainMenu_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMainMenu_2.Image = CType(resources.GetObject("_imgMainMenu_2.Image"), System.Drawing.Image)
        Me.imgMainMenu.SetIndex(Me._imgMainMenu_2, CType(2, Short))
        Me._imgMainMenu_2.Location = New System.Drawing.Point(952, 932)
        Me._imgMainMenu_2.Name = "_imgMainMenu_2"
        Me._imgMainMenu_2.Size = New System.Drawing.Size(95, 52)
        Me._imgMainMenu_2.TabIndex = 177
        Me._imgMainMenu_2.TabStop = False
        Me._imgMainMenu_2.Visible = False
        Me._imgMainMenu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMainMenu_1.Image = CType(resources.GetObject("_imgMainMenu_1.Image"), System.Drawing.Image)
        Me.imgMainMenu.SetIndex(Me._imgMainMenu_1, CType(1, Short))
        Me._imgMainMenu_1.Location = New System.Drawing.Point(952, 908)
        Me._imgMainMenu_1.Name = "_imgMainMenu_1"
        Me._imgMainMenu_1.Size = New System.Drawing.Size(95, 52)
        Me._imgMainMenu_1.TabIndex = 178
        Me._imgMainMenu_1.TabStop = False
        Me._imgMainMenu_1.Visible = False
        Me._imgMainMenu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMainMenu_0.Image = CType(resources.GetObject("_imgMainMenu_0.Image"), System.Drawing.Image)
        Me.imgMainMenu.SetIndex(Me._imgMainMenu_0, CType(0, Short))
        Me._imgMainMenu_0.Location = New System.Drawing.Point(952, 880)
        Me._imgMainMenu_0.Name = "_imgMainMenu_0"
        Me._imgMainMenu_0.Size = New System.Drawing.Size(95, 52)
        Me._imgMainMenu_0.TabIndex = 179
        Me._imgMainMenu_0.TabStop = False
        Me._imgMainMenu_0.Visible = False
        Me.imgCornerUpLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCornerUpLeft.Image = CType(resources.GetObject("imgCornerUpLeft.Image"), System.Drawing.Image)
        Me.imgCornerUpLeft.Location = New System.Drawing.Point(0, 20)
        Me.imgCornerUpLeft.Name = "imgCornerUpLeft"
        Me.imgCornerUpLeft.Size = New System.Drawing.Size(181, 52)
        Me.imgCornerUpLeft.TabIndex = 180
        Me.imgCornerUpLeft.TabStop = False
        Me._imgStud_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_8.Image = CType(resources.GetObject("_imgStud_8.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_8, CType(8, Short))
        Me._imgStud_8.Location = New System.Drawing.Point(656, 680)
        Me._imgStud_8.Name = "_imgStud_8"
        Me._imgStud_8.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imgStud_8.TabIndex = 181
        Me._imgStud_8.TabStop = False
        Me._imgStud_8.Visible = False
        Me._imgStud_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_7.Image = CType(resources.GetObject("_imgStud_7.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_7, CType(7, Short))
        Me._imgStud_7.Location = New System.Drawing.Point(608, 680)
        Me._imgStud_7.Name = "_imgStud_7"
        Me._imgStud_7.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_7.TabIndex = 182
        Me._imgStud_7.TabStop = False
        Me._imgStud_7.Visible = False
        Me._imgStud_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_6.Image = CType(resources.GetObject("_imgStud_6.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_6, CType(6, Short))
        Me._imgStud_6.Location = New System.Drawing.Point(560, 680)
        Me._imgStud_6.Name = "_imgStud_6"
        Me._imgStud_6.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_6.TabIndex = 183
        Me._imgStud_6.TabStop = False
        Me._imgStud_6.Visible = False
        Me._imgStud_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_5.Image = CType(resources.GetObject("_imgStud_5.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_5, CType(5, Short))
        Me._imgStud_5.Location = New System.Drawing.Point(512, 680)
        Me._imgStud_5.Name = "_imgStud_5"
        Me._imgStud_5.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_5.TabIndex = 184
        Me._imgStud_5.TabStop = False
        Me._imgStud_5.Visible = False
        Me._imgStud_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_4.Image = CType(resources.GetObject("_imgStud_4.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_4, CType(4, Short))
        Me._imgStud_4.Location = New System.Drawing.Point(464, 680)
        Me._imgStud_4.Name = "_imgStud_4"
        Me._imgStud_4.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_4.TabIndex = 185
        Me._imgStud_4.TabStop = False
        Me._imgStud_4.Visible = False
        Me._imgStud_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_3.Image = CType(resources.GetObject("_imgStud_3.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_3, CType(3, Short))
        Me._imgStud_3.Location = New System.Drawing.Point(416, 680)
        Me._imgStud_3.Name = "_imgStud_3"
        Me._imgStud_3.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_3.TabIndex = 186
        Me._imgStud_3.TabStop = False
        Me._imgStud_3.Visible = False
        Me._imgStud_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_2.Image = CType(resources.GetObject("_imgStud_2.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_2, CType(2, Short))
        Me._imgStud_2.Location = New System.Drawing.Point(368, 680)
        Me._imgStud_2.Name = "_imgStud_2"
        Me._imgStud_2.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_2.TabIndex = 187
        Me._imgStud_2.TabStop = False
        Me._imgStud_2.Visible = False
        Me._imgStud_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_1.Image = CType(resources.GetObject("_imgStud_1.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_1, CType(1, Short))
        Me._imgStud_1.Location = New System.Drawing.Point(320, 680)
        Me._imgStud_1.Name = "_imgStud_1"
        Me._imgStud_1.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_1.TabIndex = 188
        Me._imgStud_1.TabStop = False
        Me._imgStud_1.Visible = False
        Me._imgStud_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgStud_0.Image = CType(resources.GetObject("_imgStud_0.Image"), System.Drawing.Image)
        Me.imgStud.SetIndex(Me._imgStud_0, CType(0, Short))
        Me._imgStud_0.Location = New System.Drawing.Point(272, 680)
        Me._imgStud_0.Name = "_imgStud_0"
        Me._imgStud_0.Size = New System.Drawing.Size(46, STATUSBAR_HEIGHT)
        Me._imgStud_0.TabIndex = 189
        Me._imgStud_0.TabStop = False
        Me._imgStud_0.Visible = False
        Me.imgICOMoveWindow.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgICOMoveWindow.Image = CType(resources.GetObject("imgICOMoveWindow.Image"), System.Drawing.Image)
        Me.imgICOMoveWindow.Location = New System.Drawing.Point(STATUSBAR_HEIGHT, 664)
        Me.imgICOMoveWindow.Name = "imgICOMoveWindow"
        Me.imgICOMoveWindow.Size = New System.Drawing.Size(32, 32)
        Me.imgICOMoveWindow.TabIndex = 190
        Me.imgICOMoveWindow.TabStop = False
        Me.imgICOMoveWindow.Visible = False
        Me._imgBtn1000_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1000_0.Image = CType(resources.GetObject("_imgBtn1000_0.Image"), System.Drawing.Image)
        Me.imgBtn1000.SetIndex(Me._imgBtn1000_0, CType(0, Short))
        Me._imgBtn1000_0.Location = New System.Drawing.Point(1008, 80)
        Me._imgBtn1000_0.Name = "_imgBtn1000_0"
        Me._imgBtn1000_0.Size = New System.Drawing.Size(67, 19)
        Me._imgBtn1000_0.TabIndex = 191
        Me._imgBtn1000_0.TabStop = False
        Me._imgBtn1000_0.Visible = False
        Me._imgBtn2000_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn2000_0.Image = CType(resources.GetObject("_imgBtn2000_0.Image"), System.Drawing.Image)
        Me.imgBtn2000.SetIndex(Me._imgBtn2000_0, CType(0, Short))
        Me._imgBtn2000_0.Location = New System.Drawing.Point(1048, 596)
        Me._imgBtn2000_0.Name = "_imgBtn2000_0"
        Me._imgBtn2000_0.Size = New System.Drawing.Size(135, 19)
        Me._imgBtn2000_0.TabIndex = 192
        Me._imgBtn2000_0.TabStop = False
        Me._imgBtn2000_0.Visible = False
        Me._imgBtn1500_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgBtn1500_0.Image = CType(resources.GetObject("_imgBtn1500_0.Image"), System.Drawing.Image)
        Me.imgBtn1500.SetIndex(Me._imgBtn1500_0, CType(0, Short))
        Me._imgBtn1500_0.Location = New System.Drawing.Point(1008, 128)
        Me._imgBtn1500_0.Name = "_imgBtn1500_0"
        Me._imgBtn1500_0.Size = New System.Drawing.Size(105, 19)
        Me._imgBtn1500_0.TabIndex = 193
        Me._imgBtn1500_0.TabStop = False
        Me._imgBtn1500_0.Visible = False
        Me.imgStretchA.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStretchA.Image = CType(resources.GetObject("imgStretchA.Image"), System.Drawing.Image)
        Me.imgStretchA.Location = New System.Drawing.Point(820, 24)
        Me.imgStretchA.Name = "imgStretchA"
        Me.imgStretchA.Size = New System.Drawing.Size(10, 52)
        Me.imgStretchA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgStretchA.TabIndex = 194
        Me.imgStretchA.TabStop = False
        Me.imgStretchC.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStretchC.Image = CType(resources.GetObject("imgStretchC.Image"), System.Drawing.Image)
        Me.imgStretchC.Location = New System.Drawing.Point(0, 598)
        Me.imgStretchC.Name = "imgStretchC"
        Me.imgStretchC.Size = New System.Drawing.Size(20, 10)
        Me.imgStretchC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgStretchC.TabIndex = 195
        Me.imgStretchC.TabStop = False
        Me.imgStretchD.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgStretchD.Image = CType(resources.GetObject("imgStretchD.Image"), System.Drawing.Image)
        Me.imgStretchD.Location = New System.Drawing.Point(748, 600)
        Me.imgStretchD.Name = "imgStretchD"
        Me.imgStretchD.Size = New System.Drawing.Size(300, 10)
        Me.imgStretchD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgStretchD.TabIndex = 196
        Me.imgStretchD.TabStop = False
        Me.imgBorderRight.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBorderRight.Image = CType(resources.GetObject("imgBorderRight.Image"), System.Drawing.Image)
        Me.imgBorderRight.Location = New System.Drawing.Point(584, 80)
        Me.imgBorderRight.Name = "imgBorderRight"
        Me.imgBorderRight.Size = New System.Drawing.Size(300, 518)
        Me.imgBorderRight.TabIndex = 197
        Me.imgBorderRight.TabStop = False
        Me.imgFillingBlock.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgFillingBlock.Image = CType(resources.GetObject("imgFillingBlock.Image"), System.Drawing.Image)
        Me.imgFillingBlock.Location = New System.Drawing.Point(806, 24)
        Me.imgFillingBlock.Name = "imgFillingBlock"
        Me.imgFillingBlock.Size = New System.Drawing.Size(10, 52)
        Me.imgFillingBlock.TabIndex = 198
        Me.imgFillingBlock.TabStop = False
        Me.imgClassroomUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgClassroomUp.Image = CType(resources.GetObject("imgClassroomUp.Image"), System.Drawing.Image)
        Me.imgClassroomUp.Location = New System.Drawing.Point(24, 80)
        Me.imgClassroomUp.Name = "imgClassroomUp"
        Me.imgClassroomUp.Size = New System.Drawing.Size(706, 6)
        Me.imgClassroomUp.TabIndex = 199
        Me.imgClassroomUp.TabStop = False
        Me.imgBorderLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgBorderLeft.Image = CType(resources.GetObject("imgBorderLeft.Image"), System.Drawing.Image)
        Me.imgBorderLeft.Location = New System.Drawing.Point(0, 72)
        Me.imgBorderLeft.Name = "imgBorderLeft"
        Me.imgBorderLeft.Size = New System.Drawing.Size(20, 518)
        Me.imgBorderLeft.TabIndex = 200
        Me.imgBorderLeft.TabStop = False
        Me.imgCornerBtmLeft.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgCornerBtmLeft.Image = CType(resources.GetObject("imgCornerBtmLeft.Image"), System.Drawing.Image)
        Me.imgCornerBtmLeft.Location = New System.Drawing.Point(0, 614)
        Me.imgCornerBtmLeft.Name = "imgCornerBtmLeft"
        Me.imgCornerBtmLeft.Size = New System.Drawing.Size(20, 54)
        Me.imgCornerBtmLeft.TabIndex = 201
        Me.imgCornerBtmLeft.TabStop = False
        Me._imgClose_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgClose_2.Image = CType(resources.GetObject("_imgClose_2.Image"), System.Drawing.Image)
        Me.imgClose.SetIndex(Me._imgClose_2, CType(2, Short))
        Me._imgClose_2.Location = New System.Drawing.Point(912, 912)
        Me._imgClose_2.Name = "_imgClose_2"
        Me._imgClose_2.Size = New System.Drawing.Size(21, 21)
        Me._imgClose_2.TabIndex = 202
        Me._imgClose_2.TabStop = False
        Me._imgClose_2.Visible = False
        Me._imgClose_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgClose_1.Image = CType(resources.GetObject("_imgClose_1.Image"), System.Drawing.Image)
        Me.imgClose.SetIndex(Me._imgClose_1, CType(1, Short))
        Me._imgClose_1.Location = New System.Drawing.Point(912, 896)
        Me._imgClose_1.Name = "_imgClose_1"
        Me._imgClose_1.Size = New System.Drawing.Size(21, 21)
        Me._imgClose_1.TabIndex = 203
        Me._imgClose_1.TabStop = False
        Me._imgClose_1.Visible = False
        Me._imgClose_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgClose_0.Image = CType(resources.GetObject("_imgClose_0.Image"), System.Drawing.Image)
        Me.imgClose.SetIndex(Me._imgClose_0, CType(0, Short))
        Me._imgClose_0.Location = New System.Drawing.Point(912, 880)
        Me._imgClose_0.Name = "_imgClose_0"
        Me._imgClose_0.Size = New System.Drawing.Size(21, 21)
        Me._imgClose_0.TabIndex = 204
        Me._imgClose_0.TabStop = False
        Me._imgClose_0.Visible = False
        Me._imgMin_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMin_2.Image = CType(resources.GetObject("_imgMin_2.Image"), System.Drawing.Image)
        Me.imgMin.SetIndex(Me._imgMin_2, CType(2, Short))
        Me._imgMin_2.Location = New System.Drawing.Point(888, 912)
        Me._imgMin_2.Name = "_imgMin_2"
        Me._imgMin_2.Size = New System.Drawing.Size(21, 21)
        Me._imgMin_2.TabIndex = 205
        Me._imgMin_2.TabStop = False
        Me._imgMin_2.Visible = False
        Me._imgMin_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMin_1.Image = CType(resources.GetObject("_imgMin_1.Image"), System.Drawing.Image)
        Me.imgMin.SetIndex(Me._imgMin_1, CType(1, Short))
        Me._imgMin_1.Location = New System.Drawing.Point(888, 896)
        Me._imgMin_1.Name = "_imgMin_1"
        Me._imgMin_1.Size = New System.Drawing.Size(21, 21)
        Me._imgMin_1.TabIndex = 206
        Me._imgMin_1.TabStop = False
        Me._imgMin_1.Visible = False
        Me._imgMin_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgMin_0.Image = CType(resources.GetObject("_imgMin_0.Image"), System.Drawing.Image)
        Me.imgMin.SetIndex(Me._imgMin_0, CType(0, Short))
        Me._imgMin_0.Location = New System.Drawing.Point(888, 880)
        Me._imgMin_0.Name = "_imgMin_0"
        Me._imgMin_0.Size = New System.Drawing.Size(21, 21)
        Me._imgMin_0.TabIndex = 207
        Me._imgMin_0.TabStop = False
        Me._imgMin_0.Visible = False
        Me._imgTC_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgTC_2.Image = CType(resources.GetObject("_imgTC_2.Image"), System.Drawing.Image)
        Me.imgTC.SetIndex(Me._imgTC_2, CType(2, Short))
        Me._imgTC_2.Location = New System.Drawing.Point(8, 920)
        Me._imgTC_2.Name = "_imgTC_2"
        Me._imgTC_2.Size = New System.Drawing.Size(130, 52)
        Me._imgTC_2.TabIndex = 208
        Me._imgTC_2.TabStop = False
        Me._imgTC_2.Visible = False
        Me._imgTC_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgTC_1.Image = CType(resources.GetObject("_imgTC_1.Image"), System.Drawing.Image)
        Me.imgTC.SetIndex(Me._imgTC_1, CType(1, Short))
        Me._imgTC_1.Location = New System.Drawing.Point(8, 900)
        Me._imgTC_1.Name = "_imgTC_1"
        Me._imgTC_1.Size = New System.Drawing.Size(130, 52)
        Me._imgTC_1.TabIndex = 209
        Me._imgTC_1.TabStop = False
        Me._imgTC_1.Visible = False
        Me._imgTC_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgTC_0.Image = CType(resources.GetObject("_imgTC_0.Image"), System.Drawing.Image)
        Me.imgTC.SetIndex(Me._imgTC_0, CType(0, Short))
        Me._imgTC_0.Location = New System.Drawing.Point(8, 880)
        Me._imgTC_0.Name = "_imgTC_0"
        Me._imgTC_0.Size = New System.Drawing.Size(130, 52)
        Me._imgTC_0.TabIndex = 210
        Me._imgTC_0.TabStop = False
        Me._imgTC_0.Visible = False
        Me._imgAttendance_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgAttendance_2.Image = CType(resources.GetObject("_imgAttendance_2.Image"), System.Drawing.Image)
        Me.imgAttendance.SetIndex(Me._imgAttendance_2, CType(2, Short))
        Me._imgAttendance_2.Location = New System.Drawing.Point(152, 920)
        Me._imgAttendance_2.Name = "_imgAttendance_2"
        Me._imgAttendance_2.Size = New System.Drawing.Size(100, 52)
        Me._imgAttendance_2.TabIndex = 211
        Me._imgAttendance_2.TabStop = False
        Me._imgAttendance_2.Visible = False
        Me._imgAttendance_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgAttendance_1.Image = CType(resources.GetObject("_imgAttendance_1.Image"), System.Drawing.Image)
        Me.imgAttendance.SetIndex(Me._imgAttendance_1, CType(1, Short))
        Me._imgAttendance_1.Location = New System.Drawing.Point(152, 896)
        Me._imgAttendance_1.Name = "_imgAttendance_1"
        Me._imgAttendance_1.Size = New System.Drawing.Size(100, 52)
        Me._imgAttendance_1.TabIndex = 212
        Me._imgAttendance_1.TabStop = False
        Me._imgAttendance_1.Visible = False
        Me._imgAttendance_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgAttendance_0.Image = CType(resources.GetObject("_imgAttendance_0.Image"), System.Drawing.Image)
        Me.imgAttendance.SetIndex(Me._imgAttendance_0, CType(0, Short))
        Me._imgAttendance_0.Location = New System.Drawing.Point(152, 880)
        Me._imgAttendance_0.Name = "_imgAttendance_0"
        Me._imgAttendance_0.Size = New System.Drawing.Size(100, 52)
        Me._imgAttendance_0.TabIndex = 213
        Me._imgAttendance_0.TabStop = False
        Me._imgAttendance_0.Visible = False
        Me._imgAllCall_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgAllCall_2.Image = CType(resources.GetObject("_imgAllCall_2.Image"), System.Drawing.Image)
        Me.imgAllCall.SetIndex(Me._imgAllCall_2, CType(2, Short))
        Me._imgAllCall_2.Location = New System.Drawing.Point(296, 920)
        Me._imgAllCall_2.Name = "_imgAllCall_2"
        Me._imgAllCall_2.Size = New System.Drawing.Size(114, 52)
        Me._imgAllCall_2.TabIndex = 214
        Me._imgAllCall_2.TabStop = False
        Me._imgAllCall_2.Visible = False
        Me._imgAllCall_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgAllCall_1.Image = CType(resources.GetObject("_imgAllCall_1.Image"), System.Drawing.Image)
        Me.imgAllCall.SetIndex(Me._imgAllCall_1, CType(1, Short))
        Me._imgAllCall_1.Location = New System.Drawing.Point(296, 896)
        Me._imgAllCall_1.Name = "_imgAllCall_1"
        Me._imgAllCall_1.Size = New System.Drawing.Size(114, 52)
        Me._imgAllCall_1.TabIndex = 215
        Me._imgAllCall_1.TabStop = False
        Me._imgAllCall_1.Visible = False
        Me._imgAllCall_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgAllCall_0.Image = CType(resources.GetObject("_imgAllCall_0.Image"), System.Drawing.Image)
        Me.imgAllCall.SetIndex(Me._imgAllCall_0, CType(0, Short))
        Me._imgAllCall_0.Location = New System.Drawing.Point(296, 880)
        Me._imgAllCall_0.Name = "_imgAllCall_0"
        Me._imgAllCall_0.Size = New System.Drawing.Size(114, 52)
        Me._imgAllCall_0.TabIndex = 216
        Me._imgAllCall_0.TabStop = False
        Me._imgAllCall_0.Visible = False
        Me._imgHLP_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgHLP_2.Image = CType(resources.GetObject("_imgHLP_2.Image"), System.Drawing.Image)
        Me.imgHLP.SetIndex(Me._imgHLP_2, CType(2, Short))
        Me._imgHLP_2.Location = New System.Drawing.Point(840, 912)
        Me._imgHLP_2.Name = "_imgHLP_2"
        Me._imgHLP_2.Size = New System.Drawing.Size(52, 52)
        Me._imgHLP_2.TabIndex = 217
        Me._imgHLP_2.TabStop = False
        Me._imgHLP_2.Visible = False
        Me._imgHLP_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgHLP_1.Image = CType(resources.GetObject("_imgHLP_1.Image"), System.Drawing.Image)
        Me.imgHLP.SetIndex(Me._imgHLP_1, CType(1, Short))
        Me._imgHLP_1.Location = New System.Drawing.Point(840, 896)
        Me._imgHLP_1.Name = "_imgHLP_1"
        Me._imgHLP_1.Size = New System.Drawing.Size(52, 52)
        Me._imgHLP_1.TabIndex = 218
        Me._imgHLP_1.TabStop = False
        Me._imgHLP_1.Visible = False
        Me._imgHLP_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgHLP_0.Image = CType(resources.GetObject("_imgHLP_0.Image"), System.Drawing.Image)
        Me.imgHLP.SetIndex(Me._imgHLP_0, CType(0, Short))
        Me._imgHLP_0.Location = New System.Drawing.Point(840, 880)
        Me._imgHLP_0.Name = "_imgHLP_0"
        Me._imgHLP_0.Size = New System.Drawing.Size(52, 52)
        Me._imgHLP_0.TabIndex = 219
        Me._imgHLP_0.TabStop = False
        Me._imgHLP_0.Visible = False
        Me._imgOTA_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgOTA_1.Image = CType(resources.GetObject("_imgOTA_1.Image"), System.Drawing.Image)
        Me.imgOTA.SetIndex(Me._imgOTA_1, CType(1, Short))
        Me._imgOTA_1.Location = New System.Drawing.Point(424, 904)
        Me._imgOTA_1.Name = "_imgOTA_1"
        Me._imgOTA_1.Size = New System.Drawing.Size(73, 52)
        Me._imgOTA_1.TabIndex = 220
        Me._imgOTA_1.TabStop = False
        Me._imgOTA_1.Visible = False
        Me._imgOTA_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgOTA_0.Image = CType(resources.GetObject("_imgOTA_0.Image"), System.Drawing.Image)
        Me.imgOTA.SetIndex(Me._imgOTA_0, CType(0, Short))
        Me._imgOTA_0.Location = New System.Drawing.Point(424, 888)
        Me._imgOTA_0.Name = "_imgOTA_0"
        Me._imgOTA_0.Size = New System.Drawing.Size(73, 52)
        Me._imgOTA_0.TabIndex = 221
        Me._imgOTA_0.TabStop = False
        Me._imgOTA_0.Visible = False
        Me._imgRecS_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecS_2.Image = CType(resources.GetObject("_imgRecS_2.Image"), System.Drawing.Image)
        Me.imgRecS.SetIndex(Me._imgRecS_2, CType(2, Short))
        Me._imgRecS_2.Location = New System.Drawing.Point(576, 912)
        Me._imgRecS_2.Name = "_imgRecS_2"
        Me._imgRecS_2.Size = New System.Drawing.Size(114, 52)
        Me._imgRecS_2.TabIndex = 222
        Me._imgRecS_2.TabStop = False
        Me._imgRecS_2.Visible = False
        Me._imgRecS_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecS_1.Image = CType(resources.GetObject("_imgRecS_1.Image"), System.Drawing.Image)
        Me.imgRecS.SetIndex(Me._imgRecS_1, CType(1, Short))
        Me._imgRecS_1.Location = New System.Drawing.Point(576, 896)
        Me._imgRecS_1.Name = "_imgRecS_1"
        Me._imgRecS_1.Size = New System.Drawing.Size(114, 52)
        Me._imgRecS_1.TabIndex = 223
        Me._imgRecS_1.TabStop = False
        Me._imgRecS_1.Visible = False
        Me._imgRecS_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgRecS_0.Image = CType(resources.GetObject("_imgRecS_0.Image"), System.Drawing.Image)
        Me.imgRecS.SetIndex(Me._imgRecS_0, CType(0, Short))
        Me._imgRecS_0.Location = New System.Drawing.Point(576, 880)
        Me._imgRecS_0.Name = "_imgRecS_0"
        Me._imgRecS_0.Size = New System.Drawing.Size(114, 52)
        Me._imgRecS_0.TabIndex = 224
        Me._imgRecS_0.TabStop = False
        Me._imgRecS_0.Visible = False
        Me._imgNewS_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNewS_2.Image = CType(resources.GetObject("_imgNewS_2.Image"), System.Drawing.Image)
        Me.imgNewS.SetIndex(Me._imgNewS_2, CType(2, Short))
        Me._imgNewS_2.Location = New System.Drawing.Point(480, 952)
        Me._imgNewS_2.Name = "_imgNewS_2"
        Me._imgNewS_2.Size = New System.Drawing.Size(120, 52)
        Me._imgNewS_2.TabIndex = 225
        Me._imgNewS_2.TabStop = False
        Me._imgNewS_2.Visible = False
        Me._imgNewS_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNewS_1.Image = CType(resources.GetObject("_imgNewS_1.Image"), System.Drawing.Image)
        Me.imgNewS.SetIndex(Me._imgNewS_1, CType(1, Short))
        Me._imgNewS_1.Location = New System.Drawing.Point(696, 896)
        Me._imgNewS_1.Name = "_imgNewS_1"
        Me._imgNewS_1.Size = New System.Drawing.Size(120, 52)
        Me._imgNewS_1.TabIndex = 226
        Me._imgNewS_1.TabStop = False
        Me._imgNewS_1.Visible = False
        Me._imgNewS_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgNewS_0.Image = CType(resources.GetObject("_imgNewS_0.Image"), System.Drawing.Image)
    End Sub

End Class
