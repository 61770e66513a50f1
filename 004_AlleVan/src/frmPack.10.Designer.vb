Partial Class frmPack
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture9)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture3)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture19)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture15)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture18)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture2)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture0)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture4)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture17)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture1)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture16)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture14)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture7)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture6)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture13)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture10)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture8)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture11)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture12)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture5)
        Me.pnlLoad1.Controls.Add(Me.txtLayers1)
        Me.pnlLoad1.Controls.Add(Me.txtSystemLimit1)
        Me.pnlLoad1.Controls.Add(Me.txtCapacity1)
        Me.pnlLoad1.Controls.Add(Me.txtDiameter1)
        Me.pnlLoad1.Controls.Add(Me.txtZoneName1)
        Me.pnlLoad1.Controls.Add(Me.btnEfficiency1)
        Me.pnlLoad1.Controls.Add(Me.lblSize1)
        Me.pnlLoad1.Controls.Add(Me.lblCategory1)
        Me.pnlLoad1.Controls.Add(Me.lblColumnID1)
        Me.pnlLoad1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlLoad1.Location = New System.Drawing.Point(377, 110)
        Me.pnlLoad1.Name = "pnlLoad1"
        Me.pnlLoad1.Size = New System.Drawing.Size(138, 528)
        Me.pnlLoad1.TabIndex = 111
        '
        'txtPackHeight1
        '
        Me.txtPackHeight1.BackColor = System.Drawing.Color.White
        Me.txtPackHeight1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPackHeight1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPackHeight1.Location = New System.Drawing.Point(0, 310)
        Me.txtPackHeight1.MaxLength = 15
        Me.txtPackHeight1.Name = "txtPackHeight1"
        Me.txtPackHeight1.Size = New System.Drawing.Size(139, 26)
        Me.txtPackHeight1.TabIndex = 246
        Me.txtPackHeight1.Tag = "1"
        '
        'btnWarning1
        '
        Me.btnWarning1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnWarning1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWarning1.Location = New System.Drawing.Point(0, 490)
        Me.btnWarning1.Name = "btnWarning1"
        Me.btnWarning1.Size = New System.Drawing.Size(139, 38)
        Me.btnWarning1.TabIndex = 62
        Me.btnWarning1.Tag = "1"
        Me.btnWarning1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'txtPressureDrop1
        '
        Me.txtPressureDrop1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPressureDrop1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPressureDrop1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressureDrop1.Location = New System.Drawing.Point(0, 466)
        Me.txtPressureDrop1.Name = "txtPressureDrop1"
        Me.txtPressureDrop1.Size = New System.Drawing.Size(139, 27)
        Me.txtPressureDrop1.TabIndex = 245
        Me.txtPressureDrop1.Tag = "1"
        '
        'txtLiquidLoad1
        '
        Me.txtLiquidLoad1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLiquidLoad1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiquidLoad1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiquidLoad1.Location = New System.Drawing.Point(0, 442)
        Me.txtLiquidLoad1.Name = "txtLiquidLoad1"
        Me.txtLiquidLoad1.Size = New System.Drawing.Size(139, 25)
        Me.txtLiquidLoad1.TabIndex = 240
        Me.txtLiquidLoad1.Tag = "1"
        '
        'txtCFactor1
        '
        Me.txtCFactor1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCFactor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCFactor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFactor1.Location = New System.Drawing.Point(0, 418)
        Me.txtCFactor1.Name = "txtCFactor1"
        Me.txtCFactor1.Size = New System.Drawing.Size(139, 25)
        Me.txtCFactor1.TabIndex = 235
        Me.txtCFactor1.Tag = "1"
        '
        'txtFFactor1
        '
        Me.txtFFactor1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFFactor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFFactor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFFactor1.Location = New System.Drawing.Point(0, 392)
        Me.txtFFactor1.Name = "txtFFactor1"
        Me.txtFFactor1.Size = New System.Drawing.Size(139, 27)
        Me.txtFFactor1.TabIndex = 230
        Me.txtFFactor1.Tag = "1"
        '
        'txtTrayNumber1
        '
        Me.txtTrayNumber1.BackColor = System.Drawing.Color.White
        Me.txtTrayNumber1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrayNumber1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrayNumber1.Location = New System.Drawing.Point(0, 88)
        Me.txtTrayNumber1.MaxLength = 15
        Me.txtTrayNumber1.Name = "txtTrayNumber1"
        Me.txtTrayNumber1.Size = New System.Drawing.Size(139, 26)
        Me.txtTrayNumber1.TabIndex = 17
        Me.txtTrayNumber1.Tag = "1"
        '
        'txtDescription1
        '
        Me.txtDescription1.BackColor = System.Drawing.Color.White
        Me.txtDescription1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription1.Location = New System.Drawing.Point(0, 63)
        Me.txtDescription1.MaxLength = 15
        Me.txtDescription1.Name = "txtDescription1"
        Me.txtDescription1.Size = New System.Drawing.Size(139, 26)
        Me.txtDescription1.TabIndex = 12
        Me.txtDescription1.Tag = "1"
        '
        'txtLayers1
        '
        Me.txtLayers1.BackColor = System.Drawing.Color.White
        Me.txtLayers1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLayers1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLayers1.Location = New System.Drawing.Point(0, 283)
        Me.txtLayers1.MaxLength = 15
        Me.txtLayers1.Name = "txtLayers1"
        Me.txtLayers1.Size = New System.Drawing.Size(139, 26)
        Me.txtLayers1.TabIndex = 250
        Me.txtLayers1.Tag = "1"
        '
        'txtSystemLimit1
        '
        Me.txtSystemLimit1.BackColor = System.Drawing.Color.White
        Me.txtSystemLimit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSystemLimit1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSystemLimit1.Location = New System.Drawing.Point(0, 368)
        Me.txtSystemLimit1.MaxLength = 15
        Me.txtSystemLimit1.Name = "txtSystemLimit1"
        Me.txtSystemLimit1.Size = New System.Drawing.Size(139, 26)
        Me.txtSystemLimit1.TabIndex = 52
        Me.txtSystemLimit1.Tag = "1"
        '
        'txtCapacity1
        '
        Me.txtCapacity1.BackColor = System.Drawing.Color.White
        Me.txtCapacity1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapacity1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCapacity1.Location = New System.Drawing.Point(0, 344)
        Me.txtCapacity1.MaxLength = 15
        Me.txtCapacity1.Name = "txtCapacity1"
        Me.txtCapacity1.Size = New System.Drawing.Size(139, 26)
        Me.txtCapacity1.TabIndex = 47
        Me.txtCapacity1.Tag = "1"
        '
        'txtDiameter1
        '
        Me.txtDiameter1.BackColor = System.Drawing.Color.White
        Me.txtDiameter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiameter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiameter1.Location = New System.Drawing.Point(0, 258)
        Me.txtDiameter1.MaxLength = 15
        Me.txtDiameter1.Name = "txtDiameter1"
        Me.txtDiameter1.Size = New System.Drawing.Size(139, 26)
        Me.txtDiameter1.TabIndex = 42
        Me.txtDiameter1.Tag = "1"
        '
        'txtZoneName1
        '
        Me.txtZoneName1.BackColor = System.Drawing.Color.White
        Me.txtZoneName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZoneName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZoneName1.Location = New System.Drawing.Point(0, 36)
        Me.txtZoneName1.MaxLength = 15
        Me.txtZoneName1.Name = "txtZoneName1"
        Me.txtZoneName1.Size = New System.Drawing.Size(139, 26)
        Me.txtZoneName1.TabIndex = 7
        Me.txtZoneName1.Tag = "1"
        '
        'lblColumnID1
        '
        Me.lblColumnID1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblColumnID1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnID1.Location = New System.Drawing.Point(11, 12)
        Me.lblColumnID1.Name = "lblColumnID1"
        Me.lblColumnID1.Size = New System.Drawing.Size(128, 27)
        Me.lblColumnID1.TabIndex = 114
        Me.lblColumnID1.Tag = "1"
        Me.lblColumnID1.Text = "Load 2"
        Me.lblColumnID1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblLineName_0
        '
        Me._lblLineName_0.Location = New System.Drawing.Point(8, 146)
        Me._lblLineName_0.Name = "_lblLineName_0"
        Me._lblLineName_0.Size = New System.Drawing.Size(158, 26)
        Me._lblLineName_0.TabIndex = 140
        Me._lblLineName_0.Text = "Zone"
        Me._lblLineName_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLineName_1
        '
        Me._lblLineName_1.Location = New System.Drawing.Point(8, 173)
        Me._lblLineName_1.Name = "_lblLineName_1"
        Me._lblLineName_1.Size = New System.Drawing.Size(158, 26)
        Me._lblLineName_1.TabIndex = 141
        Me._lblLineName_1.Text = "Description"
        Me._lblLineName_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLineName_2
        '
        Me._lblLineName_2.Location = New System.Drawing.Point(8, 198)
        Me._lblLineName_2.Name = "_lblLineName_2"
        Me._lblLineName_2.Size = New System.Drawing.Size(158, 26)
        Me._lblLineName_2.TabIndex = 142
        Me._lblLineName_2.Text = "Tray Number"
        Me._lblLineName_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLineName_5
        '
        Me._lblLineName_5.Location = New System.Drawing.Point(8, 368)
        Me._lblLineName_5.Name = "_lblLineName_5"
        Me._lblLineName_5.Size = New System.Drawing.Size(158, 26)
        Me._lblLineName_5.TabIndex = 145
        Me._lblLineName_5.Text = "Diameter"
        Me._lblLineName_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLineName_6
        '
        Me._lblLineName_6.Location = New System.Drawing.Point(8, 393)
        Me._lblLineName_6.Name = "_lblLineName_6"
        Me._lblLineName_6.Size = New System.Drawing.Size(158, 26)
        Me._lblLineName_6.TabIndex = 146
        Me._lblLineName_6.Text = "Layers"
        Me._lblLineName_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLineName_7
        '
        Me._lblLineName_7.Location = New System.Drawing.Point(8, 420)
        Me._lblLineName_7.Name = "_lblLineName_7"
        Me._lblLineName_7.Size = New System.Drawing.Size(158, 26)
        Me._lblLineName_7.TabIndex = 147
        Me._lblLineName_7.Text = "Bed Height"
        Me._lblLineName_7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLineName_8
        '
        Me._lblLineName_8.Location = New System.Drawing.Point(8, 454)
        Me._lblLineName_8.Name = "_lblLineName_8"
        Me._lblLineName_8.Size = New System.Drawing.Size(158, 26)
        Me._lblLineName_8.TabIndex = 148
        Me._lblLineName_8.Text = "Capacity, Const. L/V"
        Me._lblLineName_8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLineName_9
        '
        Me._lblLineName_9.Location = New System.Drawing.Point(8, 478)
        Me._lblLineName_9.Name = "_lblLineName_9"
        Me._lblLineName_9.Size = New System.Drawing.Size(158, 26)
        Me._lblLineName_9.TabIndex = 149
        Me._lblLineName_9.Text = "System Limit"
        Me._lblLineName_9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLineName_10
        '
        Me._lblLineName_10.Location = New System.Drawing.Point(8, 502)
        Me._lblLineName_10.Name = "_lblLineName_10"
        Me._lblLineName_10.Size = New System.Drawing.Size(158, 27)
        Me._lblLineName_10.TabIndex = 150
        Me._lblLineName_10.Text = "F Factor"
        Me._lblLineName_10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLineName_11
        '
        Me._lblLineName_11.Location = New System.Drawing.Point(8, 528)
        Me._lblLineName_11.Name = "_lblLineName_11"
        Me._lblLineName_11.Size = New System.Drawing.Size(158, 25)
        Me._lblLineName_11.TabIndex = 151
        Me._lblLineName_11.Text = "C Factor"
        Me._lblLineName_11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLineName_12
        '
        Me._lblLineName_12.Location = New System.Drawing.Point(8, 552)
        Me._lblLineName_12.Name = "_lblLineName_12"
        Me._lblLineName_12.Size = New System.Drawing.Size(158, 25)
        Me._lblLineName_12.TabIndex = 152
        Me._lblLineName_12.Text = "Liquid Load"
        Me._lblLineName_12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLineName_13
        '
        Me._lblLineName_13.Location = New System.Drawing.Point(8, 576)
        Me._lblLineName_13.Name = "_lblLineName_13"
        Me._lblLineName_13.Size = New System.Drawing.Size(158, 27)
        Me._lblLineName_13.TabIndex = 153
        Me._lblLineName_13.Text = "Pressure Drop"
        Me._lblLineName_13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnits0
        '
        Me.lblUnits0.Location = New System.Drawing.Point(168, 368)
        Me.lblUnits0.Name = "lblUnits0"
        Me.lblUnits0.Size = New System.Drawing.Size(70, 26)
        Me.lblUnits0.TabIndex = 160
        Me.lblUnits0.Text = ""
        Me.lblUnits0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits1
        '
        Me.lblUnits1.Location = New System.Drawing.Point(168, 454)
        Me.lblUnits1.Name = "lblUnits1"
        Me.lblUnits1.Size = New System.Drawing.Size(70, 26)
        Me.lblUnits1.TabIndex = 161
        Me.lblUnits1.Text = "%"
        Me.lblUnits1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits2
        '
        Me.lblUnits2.Location = New System.Drawing.Point(168, 478)
        Me.lblUnits2.Name = "lblUnits2"
        Me.lblUnits2.Size = New System.Drawing.Size(70, 26)
        Me.lblUnits2.TabIndex = 162
        Me.lblUnits2.Text = "%"
        Me.lblUnits2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits3
        '
        Me.lblUnits3.Location = New System.Drawing.Point(168, 502)
        Me.lblUnits3.Name = "lblUnits3"
        Me.lblUnits3.Size = New System.Drawing.Size(70, 27)
        Me.lblUnits3.TabIndex = 163
        Me.lblUnits3.Text = ""
        Me.lblUnits3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits4
        '
        Me.lblUnits4.Location = New System.Drawing.Point(168, 528)
        Me.lblUnits4.Name = "lblUnits4"
        Me.lblUnits4.Size = New System.Drawing.Size(70, 25)
        Me.lblUnits4.TabIndex = 164
        Me.lblUnits4.Text = ""
        Me.lblUnits4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits5
        '
        Me.lblUnits5.Location = New System.Drawing.Point(168, 552)
        Me.lblUnits5.Name = "lblUnits5"
        Me.lblUnits5.Size = New System.Drawing.Size(70, 25)
        Me.lblUnits5.TabIndex = 165
        Me.lblUnits5.Text = ""
        Me.lblUnits5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits6
        '
        Me.lblUnits6.Location = New System.Drawing.Point(168, 576)
        Me.lblUnits6.Name = "lblUnits6"
        Me.lblUnits6.Size = New System.Drawing.Size(70, 27)
        Me.lblUnits6.TabIndex = 166
        Me.lblUnits6.Text = ""
        Me.lblUnits6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits7
        '
        Me.lblUnits7.Location = New System.Drawing.Point(168, 420)
        Me.lblUnits7.Name = "lblUnits7"
        Me.lblUnits7.Size = New System.Drawing.Size(70, 26)
        Me.lblUnits7.TabIndex = 167
        Me.lblUnits7.Text = ""
        Me.lblUnits7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTotalDPName
        '
        Me.lblTotalDPName.Location = New System.Drawing.Point(8, 644)
        Me.lblTotalDPName.Name = "lblTotalDPName"
        Me.lblTotalDPName.Size = New System.Drawing.Size(158, 26)
        Me.lblTotalDPName.TabIndex = 170
        Me.lblTotalDPName.Text = "Total Pressure Drop"
        Me.lblTotalDPName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalDP
        '
        Me.lblTotalDP.Location = New System.Drawing.Point(240, 644)
        Me.lblTotalDP.Name = "lblTotalDP"
        Me.lblTotalDP.Size = New System.Drawing.Size(139, 26)
        Me.lblTotalDP.TabIndex = 171
        Me.lblTotalDP.Text = ""
        Me.lblTotalDP.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTotalDP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'lblTotalDPUnits
        '
        Me.lblTotalDPUnits.Location = New System.Drawing.Point(383, 644)
        Me.lblTotalDPUnits.Name = "lblTotalDPUnits"
        Me.lblTotalDPUnits.Size = New System.Drawing.Size(70, 26)
        Me.lblTotalDPUnits.TabIndex = 172
        Me.lblTotalDPUnits.Text = ""
        Me.lblTotalDPUnits.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNote
        '
        Me.lblNote.Location = New System.Drawing.Point(8, 674)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(158, 26)
        Me.lblNote.TabIndex = 173
        Me.lblNote.Text = "Note:"
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNoteTxt
        '
        Me.lblNoteTxt.Location = New System.Drawing.Point(240, 674)
        Me.lblNoteTxt.Name = "lblNoteTxt"
        Me.lblNoteTxt.Size = New System.Drawing.Size(688, 52)
        Me.lblNoteTxt.TabIndex = 174
        Me.lblNoteTxt.Text = ""
        Me.lblNoteTxt.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'lblMinMax
        '
        Me.lblMinMax.Location = New System.Drawing.Point(8, 744)
        Me.lblMinMax.Name = "lblMinMax"
        Me.lblMinMax.Size = New System.Drawing.Size(148, 26)
        Me.lblMinMax.TabIndex = 175
        Me.lblMinMax.Text = "Rates :"
        Me.lblMinMax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraMinMax
        '
        Me.fraMinMax.Controls.Add(Me.btnMin)
        Me.fraMinMax.Controls.Add(Me.btnDes)
        Me.fraMinMax.Controls.Add(Me.btnMax)
        Me.fraMinMax.Location = New System.Drawing.Point(240, 730)
        Me.fraMinMax.Name = "fraMinMax"
        Me.fraMinMax.Size = New System.Drawing.Size(285, 47)
        Me.fraMinMax.TabIndex = 176
        Me.fraMinMax.TabStop = False
        '
        'btnMin
        '
        Me.btnMin.Location = New System.Drawing.Point(0, 6)
        Me.btnMin.Name = "btnMin"
        Me.btnMin.Size = New System.Drawing.Size(57, 39)
        Me.btnMin.TabIndex = 177
        Me.btnMin.Text = "&Min"
        '
        'btnDes
        '
        Me.btnDes.Location = New System.Drawing.Point(57, 6)
        Me.btnDes.Name = "btnDes"
        Me.btnDes.Size = New System.Drawing.Size(114, 39)
        Me.btnDes.TabIndex = 178
        Me.btnDes.Text = "&Design"
        '
        'btnMax
        '
        Me.btnMax.Location = New System.Drawing.Point(171, 6)
        Me.btnMax.Name = "btnMax"
        Me.btnMax.Size = New System.Drawing.Size(114, 39)
        Me.btnMax.TabIndex = 179
        Me.btnMax.Text = "Ma&x"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(434, 736)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(114, 39)
        Me.Button1.TabIndex = 180
        Me.Button1.Text = "Test DLL"
        Me.Button1.Visible = False
        '
        'cmdComment
        '
        Me.cmdComment.Location = New System.Drawing.Point(686, 736)
        Me.cmdComment.Name = "cmdComment"
        Me.cmdComment.Size = New System.Drawing.Size(114, 39)
        Me.cmdComment.TabIndex = 181
        Me.cmdComment.Text = "Commen&ts"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(812, 736)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(114, 39)
        Me.cmdClose.TabIndex = 182
        Me.cmdClose.Text = "&Close"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileMain, Me.mnuOptionsMain, Me.mnuUnitsMain, Me.mnuWindow, Me.mnuHelpMain})
        '
        'mnuFileMain
        '
        Me.mnuFileMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewCase, Me._mnuFile_2, Me.mnuOpenCase, Me._mnuFile_4, Me.mnuSave, Me.mnuSaveCaseAs, Me._mnuFile_7, Me.mnuSelectPrinter, Me.mnuPrintPreview, Me.mnuPrint, Me._mnuFile_11, Me.mnuSavedFile1, Me.mnuSavedFile2, Me.mnuSavedFile3, Me.mnuSavedFile4, Me._mnuFile_16, Me.mnuExit})
        Me.mnuFileMain.Text = "&File"
        '
        'mnuNewCase
        '
        Me.mnuNewCase.Text = "&New Case"
        '
        '_mnuFile_2
        '
        Me._mnuFile_2.Text = "-"
        '
        'mnuOpenCase
        '
        Me.mnuOpenCase.Text = "&Open Case"
        '
        '_mnuFile_4
        '
        Me._mnuFile_4.Text = "-"
        '
        'mnuSave
        '
        Me.mnuSave.Text = "&Save Case"
        '
        'mnuSaveCaseAs
        '
        Me.mnuSaveCaseAs.Text = "Save Case &As.."
        '
        '_mnuFile_7
        '
        Me._mnuFile_7.Text = "-"
        '
        'mnuSelectPrinter
        '
        Me.mnuSelectPrinter.Text = "Se&lect Printer"
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.Text = "Print Pre&view"
        '
        'mnuPrint
        '
        Me.mnuPrint.Text = "&Print"
        '
        '_mnuFile_11
        '
        Me._mnuFile_11.Text = "-"
        '
        'mnuSavedFile1
        '
        Me.mnuSavedFile1.Text = "&1"
        '
        'mnuSavedFile2
        '
        Me.mnuSavedFile2.Text = "&2"
        '
        'mnuSavedFile3
        '
        Me.mnuSavedFile3.Text = "&3"
        '
        'mnuSavedFile4
        '
        Me.mnuSavedFile4.Text = "&4"
        '
        '_mnuFile_16
        '
        Me._mnuFile_16.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Text = "E&xit"
        '
        'mnuOptionsMain
        '
        Me.mnuOptionsMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOptions})
        Me.mnuOptionsMain.Text = "&Options"
        '
        'mnuOptions
        '
        Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuConstLV, Me.mnuConstLiq})
        Me.mnuOptions.Text = "&Capacity"
        '
        'mnuConstLV
        '
        Me.mnuConstLV.Text = "Constant &L/V"
        '
        'mnuConstLiq
        '
        Me.mnuConstLiq.Text = "Constant Li&quid"
        '
        'mnuUnitsMain
        '
        Me.mnuUnitsMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUnitsEnglish, Me.mnuUnitsMetric, Me.mnuUnitsDefault, Me._mnuUnits_4, Me.mnuUnitsCustom})
        Me.mnuUnitsMain.Text = "&Units"
        '
        'mnuUnitsEnglish
        '
        Me.mnuUnitsEnglish.Text = "&English"
        '
        'mnuUnitsMetric
        '
        Me.mnuUnitsMetric.Text = "&Metric"
        '
        'mnuUnitsDefault
        '
        Me.mnuUnitsDefault.Text = "&Default"
        '
        '_mnuUnits_4
        '
        Me._mnuUnits_4.Text = "-"
        '
        'mnuUnitsCustom
        '
        Me.mnuUnitsCustom.Text = "&Custom"
        '
        'mnuWindow
        '
        Me.mnuWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWindowMain, Me._mnuWindow_2, Me.mnuWindowLoadings, Me._mnuWindow_4, Me.mnuWindowTrayDesign, Me.MenuItem3, Me.mnuWindowMeshpad})
        Me.mnuWindow.Text = "&Window"
        '
        'mnuWindowMain
        '
        Me.mnuWindowMain.Text = "&Main"
        '
        '_mnuWindow_2
        '
        Me._mnuWindow_2.Text = "-"
        '
        'mnuWindowLoadings
        '
        Me.mnuWindowLoadings.Text = "&Loadings"
        '
        '_mnuWindow_4
        '
        Me._mnuWindow_4.Text = "-"
        '
        'mnuWindowTrayDesign
        '
        Me.mnuWindowTrayDesign.Text = "&Tray Design"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "-"
        '
        'mnuWindowMeshpad
        '
        Me.mnuWindowMeshpad.Text = "&Meshpad Design"
        '
        'mnuHelpMain
        '
        Me.mnuHelpMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpContents, Me._mnuHelp_2, Me.mnuKGWebSite, Me.mnuHelpOffices, Me.mnuHelpAssistance, Me.mnuSchool, Me._mnuHelp_5, Me.mnuHelpAbout, Me.MenuItem1, Me.mnuLicense})
        Me.mnuHelpMain.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Text = "&Contents"
        '
        '_mnuHelp_2
        '
        Me._mnuHelp_2.Text = "-"
        '
        'mnuKGWebSite
        '
        Me.mnuKGWebSite.Text = "www.calvomex.com"
        '
        'mnuHelpOffices
        '
        Me.mnuHelpOffices.Text = "&Regional Sales Offices"
        '
        'mnuHelpAssistance
        '
        Me.mnuHelpAssistance.Text = "&Technical Assistance"
        '
        'mnuSchool
        '
        Me.mnuSchool.Text = "&Mass Transfer School"
        '
        '_mnuHelp_5
        '
        Me._mnuHelp_5.Text = "-"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Text = "&About"
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "-"
        '
        'mnuLicense
        '
        Me.mnuLicense.Text = "&License Agreement"
        '
        'frmPack
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(940, 787)
        Me.Controls.Add(Me.fraWarn)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.pnlLoad0)
        Me.Controls.Add(Me.pnlLoad1)
        Me.Controls.Add(Me.pnlLoad2)
        Me.Controls.Add(Me.pnlLoad3)
        Me.Controls.Add(Me.pnlLoad4)
        Me.Controls.Add(Me._lblLineName_0)
        Me.Controls.Add(Me._lblLineName_1)
        Me.Controls.Add(Me._lblLineName_2)
        Me.Controls.Add(Me._lblLineName_5)
        Me.Controls.Add(Me._lblLineName_6)
        Me.Controls.Add(Me._lblLineName_7)
        Me.Controls.Add(Me._lblLineName_8)
        Me.Controls.Add(Me._lblLineName_9)
        Me.Controls.Add(Me._lblLineName_10)
        Me.Controls.Add(Me._lblLineName_11)
        Me.Controls.Add(Me._lblLineName_12)
        Me.Controls.Add(Me._lblLineName_13)
        Me.Controls.Add(Me.lblUnits0)
        Me.Controls.Add(Me.lblUnits1)
        Me.Controls.Add(Me.lblUnits2)
        Me.Controls.Add(Me.lblUnits3)
        Me.Controls.Add(Me.lblUnits4)
        Me.Controls.Add(Me.lblUnits5)
        Me.Controls.Add(Me.lblUnits6)
        Me.Controls.Add(Me.lblUnits7)
        Me.Controls.Add(Me.lblTotalDPName)
        Me.Controls.Add(Me.lblTotalDP)
        Me.Controls.Add(Me.lblTotalDPUnits)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.lblNoteTxt)
        Me.Controls.Add(Me.lblMinMax)
        Me.Controls.Add(Me.fraMinMax)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdComment)
        Me.Controls.Add(Me.cmdClose)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmPack"
        Me.Text = "PACKING DESIGN"
        Me.fraWarn.ResumeLayout(False)
        Me.fraWarn.PerformLayout()
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        Me.pnlLoad0.ResumeLayout(False)
        Me.pnlLoad0.PerformLayout()
        Me.pnlLoad4.ResumeLayout(False)
        Me.pnlLoad4.PerformLayout()
        Me.pnlLoad3.ResumeLayout(False)
        Me.pnlLoad3.PerformLayout()
        Me.pnlLoad2.ResumeLayout(False)
        Me.pnlLoad2.PerformLayout()
        Me.pnlLoad1.ResumeLayout(False)
        Me.pnlLoad1.PerformLayout()
        Me.fraMinMax.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
#End Region
End Class
