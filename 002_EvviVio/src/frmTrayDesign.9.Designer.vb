Partial Class frmTrayDesign
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        '
        'txtDcmSide12
        '
        Me.txtDcmSide12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide12.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide12.Location = New System.Drawing.Point(0, 224)
        Me.txtDcmSide12.MaxLength = 15
        Me.txtDcmSide12.Name = "txtDcmSide12"
        Me.txtDcmSide12.ReadOnly = True
        Me.txtDcmSide12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide12.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide12.TabIndex = 239
        Me.txtDcmSide12.TabStop = False
        '
        'txtDcmSide11
        '
        Me.txtDcmSide11.AcceptsReturn = True
        Me.txtDcmSide11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmSide11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide11.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide11.Location = New System.Drawing.Point(0, 208)
        Me.txtDcmSide11.MaxLength = 15
        Me.txtDcmSide11.Name = "txtDcmSide11"
        Me.txtDcmSide11.ReadOnly = True
        Me.txtDcmSide11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide11.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide11.TabIndex = 238
        Me.txtDcmSide11.TabStop = False
        '
        'txtDcmSide10
        '
        Me.txtDcmSide10.AcceptsReturn = True
        Me.txtDcmSide10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmSide10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide10.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide10.Location = New System.Drawing.Point(0, 192)
        Me.txtDcmSide10.MaxLength = 15
        Me.txtDcmSide10.Name = "txtDcmSide10"
        Me.txtDcmSide10.ReadOnly = True
        Me.txtDcmSide10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide10.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide10.TabIndex = 237
        Me.txtDcmSide10.TabStop = False
        '
        'txtDcmSide9
        '
        Me.txtDcmSide9.AcceptsReturn = True
        Me.txtDcmSide9.BackColor = System.Drawing.Color.White
        Me.txtDcmSide9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide9.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide9.Location = New System.Drawing.Point(0, 160)
        Me.txtDcmSide9.MaxLength = 15
        Me.txtDcmSide9.Name = "txtDcmSide9"
        Me.txtDcmSide9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide9.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide9.TabIndex = 236
        Me.txtDcmSide9.Tag = "9"
        '
        'txtDcmSide8
        '
        Me.txtDcmSide8.AcceptsReturn = True
        Me.txtDcmSide8.BackColor = System.Drawing.Color.White
        Me.txtDcmSide8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide8.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide8.Location = New System.Drawing.Point(0, 144)
        Me.txtDcmSide8.MaxLength = 15
        Me.txtDcmSide8.Name = "txtDcmSide8"
        Me.txtDcmSide8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide8.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide8.TabIndex = 235
        Me.txtDcmSide8.Tag = "8"
        '
        'txtDcmSide7
        '
        Me.txtDcmSide7.AcceptsReturn = True
        Me.txtDcmSide7.BackColor = System.Drawing.Color.White
        Me.txtDcmSide7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide7.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide7.Location = New System.Drawing.Point(0, 128)
        Me.txtDcmSide7.MaxLength = 15
        Me.txtDcmSide7.Name = "txtDcmSide7"
        Me.txtDcmSide7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide7.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide7.TabIndex = 234
        Me.txtDcmSide7.Tag = "7"
        '
        'txtDcmSide6
        '
        Me.txtDcmSide6.AcceptsReturn = True
        Me.txtDcmSide6.BackColor = System.Drawing.Color.White
        Me.txtDcmSide6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide6.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide6.Location = New System.Drawing.Point(0, 112)
        Me.txtDcmSide6.MaxLength = 15
        Me.txtDcmSide6.Name = "txtDcmSide6"
        Me.txtDcmSide6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide6.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide6.TabIndex = 233
        Me.txtDcmSide6.Tag = "6"
        '
        'txtDcmSide5
        '
        Me.txtDcmSide5.AcceptsReturn = True
        Me.txtDcmSide5.BackColor = System.Drawing.Color.White
        Me.txtDcmSide5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide5.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide5.Location = New System.Drawing.Point(0, 96)
        Me.txtDcmSide5.MaxLength = 15
        Me.txtDcmSide5.Name = "txtDcmSide5"
        Me.txtDcmSide5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide5.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide5.TabIndex = 232
        Me.txtDcmSide5.Tag = "5"
        '
        'txtDcmSide4
        '
        Me.txtDcmSide4.AcceptsReturn = True
        Me.txtDcmSide4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmSide4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide4.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide4.Location = New System.Drawing.Point(0, 80)
        Me.txtDcmSide4.MaxLength = 15
        Me.txtDcmSide4.Name = "txtDcmSide4"
        Me.txtDcmSide4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide4.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide4.TabIndex = 231
        '
        'txtDcmSide3
        '
        Me.txtDcmSide3.AcceptsReturn = True
        Me.txtDcmSide3.BackColor = System.Drawing.Color.White
        Me.txtDcmSide3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide3.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide3.Location = New System.Drawing.Point(0, 64)
        Me.txtDcmSide3.MaxLength = 15
        Me.txtDcmSide3.Name = "txtDcmSide3"
        Me.txtDcmSide3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide3.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide3.TabIndex = 230
        Me.txtDcmSide3.Tag = "3"
        '
        'txtDcmSide2
        '
        Me.txtDcmSide2.AcceptsReturn = True
        Me.txtDcmSide2.BackColor = System.Drawing.Color.White
        Me.txtDcmSide2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide2.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide2.Location = New System.Drawing.Point(0, 48)
        Me.txtDcmSide2.MaxLength = 15
        Me.txtDcmSide2.Name = "txtDcmSide2"
        Me.txtDcmSide2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide2.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide2.TabIndex = 229
        Me.txtDcmSide2.Tag = "2"
        '
        'txtDcmSide1
        '
        Me.txtDcmSide1.AcceptsReturn = True
        Me.txtDcmSide1.BackColor = System.Drawing.Color.White
        Me.txtDcmSide1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide1.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide1.Location = New System.Drawing.Point(0, 32)
        Me.txtDcmSide1.MaxLength = 15
        Me.txtDcmSide1.Name = "txtDcmSide1"
        Me.txtDcmSide1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide1.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide1.TabIndex = 228
        Me.txtDcmSide1.Tag = "1"
        '
        'txtDcmSide0
        '
        Me.txtDcmSide0.AcceptsReturn = True
        Me.txtDcmSide0.BackColor = System.Drawing.Color.White
        Me.txtDcmSide0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide0.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide0.Location = New System.Drawing.Point(0, 16)
        Me.txtDcmSide0.MaxLength = 15
        Me.txtDcmSide0.Name = "txtDcmSide0"
        Me.txtDcmSide0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide0.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide0.TabIndex = 227
        Me.txtDcmSide0.Tag = "0"
        '
        'lblSide
        '
        Me.lblSide.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSide.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSide.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSide.Location = New System.Drawing.Point(0, 0)
        Me.lblSide.Name = "lblSide"
        Me.lblSide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSide.Size = New System.Drawing.Size(57, 13)
        Me.lblSide.TabIndex = 62
        Me.lblSide.Text = "Side"
        Me.lblSide.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(0, 434)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(57, 12)
        Me.Label4.TabIndex = 253
        Me.Label4.Text = "A"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fraOffCntr
        '
        Me.fraOffCntr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter22)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter14)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter45)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter44)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter24)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter23)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter43)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter42)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter41)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter40)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter39)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter38)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter37)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter36)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter35)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter34)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter33)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter21)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter20)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter19)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter18)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter17)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter16)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter15)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter13)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter12)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter11)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter10)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter9)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter8)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter7)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter6)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter5)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter4)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter2)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter1)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter3)
        Me.fraOffCntr.Controls.Add(Me.txtDcmOffcenter0)
        Me.fraOffCntr.Controls.Add(Me.cmdOCPos)
        Me.fraOffCntr.Controls.Add(Me.LabelOffc)
        Me.fraOffCntr.Controls.Add(Me.Label5)
        Me.fraOffCntr.Controls.Add(Me.Label6)
        Me.fraOffCntr.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraOffCntr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOffCntr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraOffCntr.Location = New System.Drawing.Point(214, 10)
        Me.fraOffCntr.Name = "fraOffCntr"
        Me.fraOffCntr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOffCntr.Size = New System.Drawing.Size(116, 486)
        Me.fraOffCntr.TabIndex = 36
        '
        'txtDcmOffcenter22
        '
        Me.txtDcmOffcenter22.AcceptsReturn = True
        Me.txtDcmOffcenter22.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter22.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter22.Location = New System.Drawing.Point(0, 416)
        Me.txtDcmOffcenter22.MaxLength = 15
        Me.txtDcmOffcenter22.Name = "txtDcmOffcenter22"
        Me.txtDcmOffcenter22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter22.Size = New System.Drawing.Size(113, 20)
        Me.txtDcmOffcenter22.TabIndex = 272
        Me.txtDcmOffcenter22.Tag = "22"
        '
        'txtDcmOffcenter14
        '
        Me.txtDcmOffcenter14.AcceptsReturn = True
        Me.txtDcmOffcenter14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter14.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter14.Location = New System.Drawing.Point(0, 256)
        Me.txtDcmOffcenter14.MaxLength = 15
        Me.txtDcmOffcenter14.Name = "txtDcmOffcenter14"
        Me.txtDcmOffcenter14.ReadOnly = True
        Me.txtDcmOffcenter14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter14.Size = New System.Drawing.Size(113, 20)
        Me.txtDcmOffcenter14.TabIndex = 264
        Me.txtDcmOffcenter14.TabStop = False
        '
        'txtDcmOffcenter45
        '
        Me.txtDcmOffcenter45.AcceptsReturn = True
        Me.txtDcmOffcenter45.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter45.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter45.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter45.Location = New System.Drawing.Point(56, 464)
        Me.txtDcmOffcenter45.MaxLength = 15
        Me.txtDcmOffcenter45.Name = "txtDcmOffcenter45"
        Me.txtDcmOffcenter45.ReadOnly = True
        Me.txtDcmOffcenter45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter45.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter45.TabIndex = 291
        Me.txtDcmOffcenter45.TabStop = False
        '
        'txtDcmOffcenter44
        '
        Me.txtDcmOffcenter44.AcceptsReturn = True
        Me.txtDcmOffcenter44.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter44.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter44.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter44.Location = New System.Drawing.Point(56, 448)
        Me.txtDcmOffcenter44.MaxLength = 15
        Me.txtDcmOffcenter44.Name = "txtDcmOffcenter44"
        Me.txtDcmOffcenter44.ReadOnly = True
        Me.txtDcmOffcenter44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter44.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter44.TabIndex = 290
        Me.txtDcmOffcenter44.TabStop = False
        '
        'txtDcmOffcenter24
        '
        Me.txtDcmOffcenter24.AcceptsReturn = True
        Me.txtDcmOffcenter24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter24.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter24.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter24.Location = New System.Drawing.Point(0, 464)
        Me.txtDcmOffcenter24.MaxLength = 15
        Me.txtDcmOffcenter24.Name = "txtDcmOffcenter24"
        Me.txtDcmOffcenter24.ReadOnly = True
        Me.txtDcmOffcenter24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter24.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter24.TabIndex = 289
        Me.txtDcmOffcenter24.TabStop = False
        '
        'txtDcmOffcenter23
        '
        Me.txtDcmOffcenter23.AcceptsReturn = True
        Me.txtDcmOffcenter23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter23.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter23.Location = New System.Drawing.Point(0, 448)
        Me.txtDcmOffcenter23.MaxLength = 15
        Me.txtDcmOffcenter23.Name = "txtDcmOffcenter23"
        Me.txtDcmOffcenter23.ReadOnly = True
        Me.txtDcmOffcenter23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter23.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter23.TabIndex = 288
        Me.txtDcmOffcenter23.TabStop = False
        '
        'txtDcmOffcenter43
        '
        Me.txtDcmOffcenter43.AcceptsReturn = True
        Me.txtDcmOffcenter43.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter43.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter43.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter43.Location = New System.Drawing.Point(56, 400)
        Me.txtDcmOffcenter43.MaxLength = 15
        Me.txtDcmOffcenter43.Name = "txtDcmOffcenter43"
        Me.txtDcmOffcenter43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter43.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter43.TabIndex = 283
        Me.txtDcmOffcenter43.Tag = "43"
        '
        'txtDcmOffcenter42
        '
        Me.txtDcmOffcenter42.AcceptsReturn = True
        Me.txtDcmOffcenter42.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter42.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter42.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter42.Location = New System.Drawing.Point(56, 368)
        Me.txtDcmOffcenter42.MaxLength = 15
        Me.txtDcmOffcenter42.Name = "txtDcmOffcenter42"
        Me.txtDcmOffcenter42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter42.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter42.TabIndex = 282
        Me.txtDcmOffcenter42.Tag = "42"
        '
        'txtDcmOffcenter41
        '
        Me.txtDcmOffcenter41.AcceptsReturn = True
        Me.txtDcmOffcenter41.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter41.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter41.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter41.Location = New System.Drawing.Point(56, 352)
        Me.txtDcmOffcenter41.MaxLength = 15
        Me.txtDcmOffcenter41.Name = "txtDcmOffcenter41"
        Me.txtDcmOffcenter41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter41.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter41.TabIndex = 281
        Me.txtDcmOffcenter41.Tag = "41"
        '
        'txtDcmOffcenter40
        '
        Me.txtDcmOffcenter40.AcceptsReturn = True
        Me.txtDcmOffcenter40.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter40.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter40.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter40.Location = New System.Drawing.Point(56, 336)
        Me.txtDcmOffcenter40.MaxLength = 15
        Me.txtDcmOffcenter40.Name = "txtDcmOffcenter40"
        Me.txtDcmOffcenter40.ReadOnly = True
        Me.txtDcmOffcenter40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter40.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter40.TabIndex = 280
        Me.txtDcmOffcenter40.TabStop = False
        '
        'txtDcmOffcenter39
        '
        Me.txtDcmOffcenter39.AcceptsReturn = True
        Me.txtDcmOffcenter39.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter39.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter39.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter39.Location = New System.Drawing.Point(56, 320)
        Me.txtDcmOffcenter39.MaxLength = 15
        Me.txtDcmOffcenter39.Name = "txtDcmOffcenter39"
        Me.txtDcmOffcenter39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter39.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter39.TabIndex = 279
        Me.txtDcmOffcenter39.Tag = "39"
        '
        'txtDcmOffcenter38
        '
        Me.txtDcmOffcenter38.AcceptsReturn = True
        Me.txtDcmOffcenter38.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter38.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter38.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter38.Location = New System.Drawing.Point(56, 304)
        Me.txtDcmOffcenter38.MaxLength = 15
        Me.txtDcmOffcenter38.Name = "txtDcmOffcenter38"
        Me.txtDcmOffcenter38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter38.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter38.TabIndex = 278
        Me.txtDcmOffcenter38.Tag = "38"
        '
        'txtDcmOffcenter37
        '
        Me.txtDcmOffcenter37.AcceptsReturn = True
        Me.txtDcmOffcenter37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter37.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter37.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter37.Location = New System.Drawing.Point(56, 288)
        Me.txtDcmOffcenter37.MaxLength = 15
        Me.txtDcmOffcenter37.Name = "txtDcmOffcenter37"
        Me.txtDcmOffcenter37.ReadOnly = True
        Me.txtDcmOffcenter37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter37.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter37.TabIndex = 277
        Me.txtDcmOffcenter37.TabStop = False
        '
        'txtDcmOffcenter36
        '
        Me.txtDcmOffcenter36.AcceptsReturn = True
        Me.txtDcmOffcenter36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter36.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter36.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter36.Location = New System.Drawing.Point(56, 240)
        Me.txtDcmOffcenter36.MaxLength = 15
        Me.txtDcmOffcenter36.Name = "txtDcmOffcenter36"
        Me.txtDcmOffcenter36.ReadOnly = True
        Me.txtDcmOffcenter36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter36.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter36.TabIndex = 276
        Me.txtDcmOffcenter36.TabStop = False
        '
        'txtDcmOffcenter35
        '
        Me.txtDcmOffcenter35.AcceptsReturn = True
        Me.txtDcmOffcenter35.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter35.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter35.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter35.Location = New System.Drawing.Point(56, 160)
        Me.txtDcmOffcenter35.MaxLength = 15
        Me.txtDcmOffcenter35.Name = "txtDcmOffcenter35"
        Me.txtDcmOffcenter35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter35.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter35.TabIndex = 275
        Me.txtDcmOffcenter35.Tag = "35"
        '
        'txtDcmOffcenter34
        '
        Me.txtDcmOffcenter34.AcceptsReturn = True
        Me.txtDcmOffcenter34.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter34.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter34.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter34.Location = New System.Drawing.Point(56, 144)
        Me.txtDcmOffcenter34.MaxLength = 15
        Me.txtDcmOffcenter34.Name = "txtDcmOffcenter34"
        Me.txtDcmOffcenter34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter34.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter34.TabIndex = 274
        Me.txtDcmOffcenter34.Tag = "34"
        '
        'txtDcmOffcenter33
        '
        Me.txtDcmOffcenter33.AcceptsReturn = True
        Me.txtDcmOffcenter33.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter33.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter33.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter33.Location = New System.Drawing.Point(56, 128)
        Me.txtDcmOffcenter33.MaxLength = 15
        Me.txtDcmOffcenter33.Name = "txtDcmOffcenter33"
        Me.txtDcmOffcenter33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter33.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter33.TabIndex = 273
        Me.txtDcmOffcenter33.Tag = "33"
        '
        'txtDcmOffcenter21
        '
        Me.txtDcmOffcenter21.AcceptsReturn = True
        Me.txtDcmOffcenter21.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter21.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter21.Location = New System.Drawing.Point(0, 400)
        Me.txtDcmOffcenter21.MaxLength = 15
        Me.txtDcmOffcenter21.Name = "txtDcmOffcenter21"
        Me.txtDcmOffcenter21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter21.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter21.TabIndex = 271
        Me.txtDcmOffcenter21.Tag = "21"
        '
        'txtDcmOffcenter20
        '
        Me.txtDcmOffcenter20.AcceptsReturn = True
        Me.txtDcmOffcenter20.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter20.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter20.Location = New System.Drawing.Point(0, 368)
        Me.txtDcmOffcenter20.MaxLength = 15
        Me.txtDcmOffcenter20.Name = "txtDcmOffcenter20"
        Me.txtDcmOffcenter20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter20.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter20.TabIndex = 270
        Me.txtDcmOffcenter20.Tag = "20"
        '
        'txtDcmOffcenter19
        '
        Me.txtDcmOffcenter19.AcceptsReturn = True
        Me.txtDcmOffcenter19.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter19.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter19.Location = New System.Drawing.Point(0, 352)
        Me.txtDcmOffcenter19.MaxLength = 15
        Me.txtDcmOffcenter19.Name = "txtDcmOffcenter19"
        Me.txtDcmOffcenter19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter19.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter19.TabIndex = 269
        Me.txtDcmOffcenter19.Tag = "19"
        '
        'txtDcmOffcenter18
        '
        Me.txtDcmOffcenter18.AcceptsReturn = True
        Me.txtDcmOffcenter18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter18.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter18.Location = New System.Drawing.Point(0, 336)
        Me.txtDcmOffcenter18.MaxLength = 15
        Me.txtDcmOffcenter18.Name = "txtDcmOffcenter18"
        Me.txtDcmOffcenter18.ReadOnly = True
        Me.txtDcmOffcenter18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter18.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter18.TabIndex = 268
        Me.txtDcmOffcenter18.TabStop = False
        '
        'txtDcmOffcenter17
        '
        Me.txtDcmOffcenter17.AcceptsReturn = True
        Me.txtDcmOffcenter17.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter17.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter17.Location = New System.Drawing.Point(0, 320)
        Me.txtDcmOffcenter17.MaxLength = 15
        Me.txtDcmOffcenter17.Name = "txtDcmOffcenter17"
        Me.txtDcmOffcenter17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter17.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter17.TabIndex = 267
        Me.txtDcmOffcenter17.Tag = "17"
        '
        'txtDcmOffcenter16
        '
        Me.txtDcmOffcenter16.AcceptsReturn = True
        Me.txtDcmOffcenter16.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter16.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter16.Location = New System.Drawing.Point(0, 304)
        Me.txtDcmOffcenter16.MaxLength = 15
        Me.txtDcmOffcenter16.Name = "txtDcmOffcenter16"
        Me.txtDcmOffcenter16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter16.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter16.TabIndex = 266
        Me.txtDcmOffcenter16.Tag = "16"
        '
        'txtDcmOffcenter15
        '
        Me.txtDcmOffcenter15.AcceptsReturn = True
        Me.txtDcmOffcenter15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter15.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter15.Location = New System.Drawing.Point(0, 288)
        Me.txtDcmOffcenter15.MaxLength = 15
        Me.txtDcmOffcenter15.Name = "txtDcmOffcenter15"
        Me.txtDcmOffcenter15.ReadOnly = True
        Me.txtDcmOffcenter15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter15.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter15.TabIndex = 265
        Me.txtDcmOffcenter15.TabStop = False
        '
        'txtDcmOffcenter13
        '
        Me.txtDcmOffcenter13.AcceptsReturn = True
        Me.txtDcmOffcenter13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter13.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter13.Location = New System.Drawing.Point(0, 240)
        Me.txtDcmOffcenter13.MaxLength = 15
        Me.txtDcmOffcenter13.Name = "txtDcmOffcenter13"
        Me.txtDcmOffcenter13.ReadOnly = True
        Me.txtDcmOffcenter13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter13.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter13.TabIndex = 263
        Me.txtDcmOffcenter13.TabStop = False
        '
        'txtDcmOffcenter12
        '
        Me.txtDcmOffcenter12.AcceptsReturn = True
        Me.txtDcmOffcenter12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter12.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter12.Location = New System.Drawing.Point(0, 224)
        Me.txtDcmOffcenter12.MaxLength = 15
        Me.txtDcmOffcenter12.Name = "txtDcmOffcenter12"
        Me.txtDcmOffcenter12.ReadOnly = True
        Me.txtDcmOffcenter12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter12.Size = New System.Drawing.Size(113, 20)
        Me.txtDcmOffcenter12.TabIndex = 262
        Me.txtDcmOffcenter12.TabStop = False
        '
        'txtDcmOffcenter11
        '
        Me.txtDcmOffcenter11.AcceptsReturn = True
        Me.txtDcmOffcenter11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter11.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter11.Location = New System.Drawing.Point(0, 208)
        Me.txtDcmOffcenter11.MaxLength = 15
        Me.txtDcmOffcenter11.Name = "txtDcmOffcenter11"
        Me.txtDcmOffcenter11.ReadOnly = True
        Me.txtDcmOffcenter11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter11.Size = New System.Drawing.Size(113, 20)
        Me.txtDcmOffcenter11.TabIndex = 261
        Me.txtDcmOffcenter11.TabStop = False
        '
        'txtDcmOffcenter10
        '
        Me.txtDcmOffcenter10.AcceptsReturn = True
        Me.txtDcmOffcenter10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmOffcenter10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter10.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter10.Location = New System.Drawing.Point(0, 192)
        Me.txtDcmOffcenter10.MaxLength = 15
        Me.txtDcmOffcenter10.Name = "txtDcmOffcenter10"
        Me.txtDcmOffcenter10.ReadOnly = True
        Me.txtDcmOffcenter10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter10.Size = New System.Drawing.Size(113, 20)
        Me.txtDcmOffcenter10.TabIndex = 260
        Me.txtDcmOffcenter10.TabStop = False
        '
        'txtDcmOffcenter9
        '
        Me.txtDcmOffcenter9.AcceptsReturn = True
        Me.txtDcmOffcenter9.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter9.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter9.Location = New System.Drawing.Point(0, 160)
        Me.txtDcmOffcenter9.MaxLength = 15
        Me.txtDcmOffcenter9.Name = "txtDcmOffcenter9"
        Me.txtDcmOffcenter9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter9.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter9.TabIndex = 259
        Me.txtDcmOffcenter9.Tag = "9"
        '
        'txtDcmOffcenter8
        '
        Me.txtDcmOffcenter8.AcceptsReturn = True
        Me.txtDcmOffcenter8.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter8.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter8.Location = New System.Drawing.Point(0, 144)
        Me.txtDcmOffcenter8.MaxLength = 15
        Me.txtDcmOffcenter8.Name = "txtDcmOffcenter8"
        Me.txtDcmOffcenter8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter8.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter8.TabIndex = 258
        Me.txtDcmOffcenter8.Tag = "8"
        '
        'txtDcmOffcenter7
        '
        Me.txtDcmOffcenter7.AcceptsReturn = True
        Me.txtDcmOffcenter7.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter7.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter7.Location = New System.Drawing.Point(0, 128)
        Me.txtDcmOffcenter7.MaxLength = 15
        Me.txtDcmOffcenter7.Name = "txtDcmOffcenter7"
        Me.txtDcmOffcenter7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter7.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmOffcenter7.TabIndex = 257
        Me.txtDcmOffcenter7.Tag = "7"
        '
        'txtDcmOffcenter6
        '
        Me.txtDcmOffcenter6.AcceptsReturn = True
        Me.txtDcmOffcenter6.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter6.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter6.Location = New System.Drawing.Point(0, 112)
        Me.txtDcmOffcenter6.MaxLength = 15
        Me.txtDcmOffcenter6.Name = "txtDcmOffcenter6"
        Me.txtDcmOffcenter6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter6.Size = New System.Drawing.Size(113, 20)
        Me.txtDcmOffcenter6.TabIndex = 256
        Me.txtDcmOffcenter6.Tag = "6"
        '
        'txtDcmOffcenter5
        '
        Me.txtDcmOffcenter5.AcceptsReturn = True
        Me.txtDcmOffcenter5.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter5.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter5.Location = New System.Drawing.Point(0, 96)
        Me.txtDcmOffcenter5.MaxLength = 15
        Me.txtDcmOffcenter5.Name = "txtDcmOffcenter5"
        Me.txtDcmOffcenter5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter5.Size = New System.Drawing.Size(113, 20)
        Me.txtDcmOffcenter5.TabIndex = 255
        Me.txtDcmOffcenter5.Tag = "5"
        '
        'txtDcmOffcenter4
        '
        Me.txtDcmOffcenter4.AcceptsReturn = True
        Me.txtDcmOffcenter4.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter4.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter4.Location = New System.Drawing.Point(8, 80)
        Me.txtDcmOffcenter4.MaxLength = 15
        Me.txtDcmOffcenter4.Name = "txtDcmOffcenter4"
        Me.txtDcmOffcenter4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter4.Size = New System.Drawing.Size(17, 20)
        Me.txtDcmOffcenter4.TabIndex = 254
        Me.txtDcmOffcenter4.Visible = False
        '
        'txtDcmOffcenter2
        '
        Me.txtDcmOffcenter2.AcceptsReturn = True
        Me.txtDcmOffcenter2.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter2.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter2.Location = New System.Drawing.Point(0, 48)
        Me.txtDcmOffcenter2.MaxLength = 15
        Me.txtDcmOffcenter2.Name = "txtDcmOffcenter2"
        Me.txtDcmOffcenter2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter2.Size = New System.Drawing.Size(113, 20)
        Me.txtDcmOffcenter2.TabIndex = 253
        Me.txtDcmOffcenter2.Tag = "2"
        '
        'txtDcmOffcenter1
        '
        Me.txtDcmOffcenter1.AcceptsReturn = True
        Me.txtDcmOffcenter1.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter1.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter1.Location = New System.Drawing.Point(0, 32)
        Me.txtDcmOffcenter1.MaxLength = 15
        Me.txtDcmOffcenter1.Name = "txtDcmOffcenter1"
        Me.txtDcmOffcenter1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter1.Size = New System.Drawing.Size(113, 20)
        Me.txtDcmOffcenter1.TabIndex = 252
        Me.txtDcmOffcenter1.Tag = "1"
        '
        'txtDcmOffcenter3
        '
        Me.txtDcmOffcenter3.AcceptsReturn = True
        Me.txtDcmOffcenter3.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter3.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter3.Location = New System.Drawing.Point(8, 64)
        Me.txtDcmOffcenter3.MaxLength = 15
        Me.txtDcmOffcenter3.Name = "txtDcmOffcenter3"
        Me.txtDcmOffcenter3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter3.Size = New System.Drawing.Size(17, 20)
        Me.txtDcmOffcenter3.TabIndex = 251
        Me.txtDcmOffcenter3.Visible = False
        '
        'txtDcmOffcenter0
        '
        Me.txtDcmOffcenter0.AcceptsReturn = True
        Me.txtDcmOffcenter0.BackColor = System.Drawing.Color.White
        Me.txtDcmOffcenter0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmOffcenter0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmOffcenter0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmOffcenter0.ForeColor = System.Drawing.Color.Black
        Me.txtDcmOffcenter0.Location = New System.Drawing.Point(0, 16)
        Me.txtDcmOffcenter0.MaxLength = 15
        Me.txtDcmOffcenter0.Name = "txtDcmOffcenter0"
        Me.txtDcmOffcenter0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmOffcenter0.Size = New System.Drawing.Size(113, 20)
        Me.txtDcmOffcenter0.TabIndex = 250
        Me.txtDcmOffcenter0.Tag = "0"
        '
        'cmdOCPos
        '
        Me.cmdOCPos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOCPos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOCPos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOCPos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOCPos.Location = New System.Drawing.Point(32, 70)
        Me.cmdOCPos.Name = "cmdOCPos"
        Me.cmdOCPos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOCPos.Size = New System.Drawing.Size(73, 21)
        Me.cmdOCPos.TabIndex = 10
        Me.cmdOCPos.Text = "Position"
        Me.cmdOCPos.UseVisualStyleBackColor = False
        '
        'LabelOffc
        '
        Me.LabelOffc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelOffc.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelOffc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOffc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelOffc.Location = New System.Drawing.Point(0, 0)
        Me.LabelOffc.Name = "LabelOffc"
        Me.LabelOffc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelOffc.Size = New System.Drawing.Size(113, 17)
        Me.LabelOffc.TabIndex = 89
        Me.LabelOffc.Text = "Off Center"
        Me.LabelOffc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(0, 434)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(57, 12)
        Me.Label5.TabIndex = 286
        Me.Label5.Text = "B"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(56, 434)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(57, 12)
        Me.Label6.TabIndex = 287
        Me.Label6.Text = "C"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDcmUnits22
        '
        Me.lblDcmUnits22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits22.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits22.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits22.Location = New System.Drawing.Point(392, 424)
        Me.lblDcmUnits22.Name = "lblDcmUnits22"
        Me.lblDcmUnits22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits22.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits22.TabIndex = 147
        Me.lblDcmUnits22.Text = "mm"
        '
        'lblDcmUnits20
        '
        Me.lblDcmUnits20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits20.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits20.Location = New System.Drawing.Point(392, 376)
        Me.lblDcmUnits20.Name = "lblDcmUnits20"
        Me.lblDcmUnits20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits20.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits20.TabIndex = 146
        Me.lblDcmUnits20.Text = "%"
        '
        'lblDcm6
        '
        Me.lblDcm6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm6.ForeColor = System.Drawing.Color.Black
        Me.lblDcm6.Location = New System.Drawing.Point(32, 120)
        Me.lblDcm6.Name = "lblDcm6"
        Me.lblDcm6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm6.Size = New System.Drawing.Size(105, 17)
        Me.lblDcm6.TabIndex = 145
        Me.lblDcm6.Text = " Sump Width"
        Me.lblDcm6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcmUnits13
        '
        Me.lblDcmUnits13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits13.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
#End Region
End Class
