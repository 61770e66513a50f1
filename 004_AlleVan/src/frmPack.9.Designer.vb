Partial Class frmPack
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPack))
        Me.btnWarning0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWarning0.Image = CType(resources.GetObject("btnWarning0.Image"), System.Drawing.Image)
        Me.btnWarning0.Location = New System.Drawing.Point(0, 490)
        Me.btnWarning0.Name = "btnWarning0"
        Me.btnWarning0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWarning0.Size = New System.Drawing.Size(139, 38)
        Me.btnWarning0.TabIndex = 60
        Me.btnWarning0.Tag = "0"
        Me.btnWarning0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWarning0.UseVisualStyleBackColor = False
        Me.txtPressureDrop0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPressureDrop0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPressureDrop0.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPressureDrop0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressureDrop0.ForeColor = System.Drawing.Color.Black
        Me.txtPressureDrop0.Location = New System.Drawing.Point(0, 466)
        Me.txtPressureDrop0.Name = "txtPressureDrop0"
        Me.txtPressureDrop0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressureDrop0.Size = New System.Drawing.Size(139, 27)
        Me.txtPressureDrop0.TabIndex = 243
        Me.txtPressureDrop0.Tag = "0"
        Me.txtLiquidLoad0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLiquidLoad0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiquidLoad0.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtLiquidLoad0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiquidLoad0.ForeColor = System.Drawing.Color.Black
        Me.txtLiquidLoad0.Location = New System.Drawing.Point(0, 442)
        Me.txtLiquidLoad0.Name = "txtLiquidLoad0"
        Me.txtLiquidLoad0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiquidLoad0.Size = New System.Drawing.Size(139, 25)
        Me.txtLiquidLoad0.TabIndex = 238
        Me.txtLiquidLoad0.Tag = "0"
        Me.txtCFactor0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCFactor0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCFactor0.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCFactor0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFactor0.ForeColor = System.Drawing.Color.Black
        Me.txtCFactor0.Location = New System.Drawing.Point(0, 418)
        Me.txtCFactor0.Name = "txtCFactor0"
        Me.txtCFactor0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCFactor0.Size = New System.Drawing.Size(139, 25)
        Me.txtCFactor0.TabIndex = 233
        Me.txtCFactor0.Tag = "0"
        Me.txtFFactor0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFFactor0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFFactor0.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtFFactor0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFFactor0.ForeColor = System.Drawing.Color.Black
        Me.txtFFactor0.Location = New System.Drawing.Point(0, 392)
        Me.txtFFactor0.Name = "txtFFactor0"
        Me.txtFFactor0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFFactor0.Size = New System.Drawing.Size(139, 27)
        Me.txtFFactor0.TabIndex = 228
        Me.txtFFactor0.Tag = "0"
        Me.txtTrayNumber0.AcceptsReturn = True
        Me.txtTrayNumber0.BackColor = System.Drawing.Color.White
        Me.txtTrayNumber0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrayNumber0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrayNumber0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrayNumber0.ForeColor = System.Drawing.Color.Black
        Me.txtTrayNumber0.Location = New System.Drawing.Point(0, 88)
        Me.txtTrayNumber0.MaxLength = 15
        Me.txtTrayNumber0.Name = "txtTrayNumber0"
        Me.txtTrayNumber0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrayNumber0.Size = New System.Drawing.Size(139, 26)
        Me.txtTrayNumber0.TabIndex = 15
        Me.txtTrayNumber0.Tag = "0"
        Me.txtDescription0.AcceptsReturn = True
        Me.txtDescription0.BackColor = System.Drawing.Color.White
        Me.txtDescription0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription0.ForeColor = System.Drawing.Color.Black
        Me.txtDescription0.Location = New System.Drawing.Point(0, 63)
        Me.txtDescription0.MaxLength = 15
        Me.txtDescription0.Name = "txtDescription0"
        Me.txtDescription0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription0.Size = New System.Drawing.Size(139, 26)
        Me.txtDescription0.TabIndex = 10
        Me.txtDescription0.Tag = "0"
        Me.txtLayers0.AcceptsReturn = True
        Me.txtLayers0.BackColor = System.Drawing.Color.White
        Me.txtLayers0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLayers0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayers0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLayers0.ForeColor = System.Drawing.Color.Black
        Me.txtLayers0.Location = New System.Drawing.Point(0, 283)
        Me.txtLayers0.MaxLength = 15
        Me.txtLayers0.Name = "txtLayers0"
        Me.txtLayers0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayers0.Size = New System.Drawing.Size(139, 26)
        Me.txtLayers0.TabIndex = 250
        Me.txtLayers0.Tag = "0"
        Me.txtZoneName0.AcceptsReturn = True
        Me.txtZoneName0.BackColor = System.Drawing.Color.White
        Me.txtZoneName0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZoneName0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZoneName0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZoneName0.ForeColor = System.Drawing.Color.Black
        Me.txtZoneName0.Location = New System.Drawing.Point(0, 36)
        Me.txtZoneName0.MaxLength = 15
        Me.txtZoneName0.Name = "txtZoneName0"
        Me.txtZoneName0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZoneName0.Size = New System.Drawing.Size(139, 26)
        Me.txtZoneName0.TabIndex = 248
        Me.txtZoneName0.Tag = "0"
        Me.txtSystemLimit0.AcceptsReturn = True
        Me.txtSystemLimit0.BackColor = System.Drawing.Color.White
        Me.txtSystemLimit0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSystemLimit0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSystemLimit0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSystemLimit0.ForeColor = System.Drawing.Color.Black
        Me.txtSystemLimit0.Location = New System.Drawing.Point(0, 368)
        Me.txtSystemLimit0.MaxLength = 15
        Me.txtSystemLimit0.Name = "txtSystemLimit0"
        Me.txtSystemLimit0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSystemLimit0.Size = New System.Drawing.Size(139, 26)
        Me.txtSystemLimit0.TabIndex = 50
        Me.txtSystemLimit0.Tag = "0"
        Me.txtCapacity0.AcceptsReturn = True
        Me.txtCapacity0.BackColor = System.Drawing.Color.White
        Me.txtCapacity0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapacity0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCapacity0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCapacity0.ForeColor = System.Drawing.Color.Black
        Me.txtCapacity0.Location = New System.Drawing.Point(0, 344)
        Me.txtCapacity0.MaxLength = 15
        Me.txtCapacity0.Name = "txtCapacity0"
        Me.txtCapacity0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCapacity0.Size = New System.Drawing.Size(139, 26)
        Me.txtCapacity0.TabIndex = 45
        Me.txtCapacity0.Tag = "0"
        Me.txtDiameter0.AcceptsReturn = True
        Me.txtDiameter0.BackColor = System.Drawing.Color.White
        Me.txtDiameter0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiameter0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiameter0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiameter0.ForeColor = System.Drawing.Color.Black
        Me.txtDiameter0.Location = New System.Drawing.Point(0, 258)
        Me.txtDiameter0.MaxLength = 15
        Me.txtDiameter0.Name = "txtDiameter0"
        Me.txtDiameter0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiameter0.Size = New System.Drawing.Size(139, 26)
        Me.txtDiameter0.TabIndex = 40
        Me.txtDiameter0.Tag = "0"
        Me.lblColumnID0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblColumnID0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColumnID0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnID0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColumnID0.Location = New System.Drawing.Point(11, 12)
        Me.lblColumnID0.Name = "lblColumnID0"
        Me.lblColumnID0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColumnID0.Size = New System.Drawing.Size(128, 27)
        Me.lblColumnID0.TabIndex = 120
        Me.lblColumnID0.Tag = "0"
        Me.lblColumnID0.Text = "Load 1"
        Me.lblColumnID0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(560, 736)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(114, 39)
        Me.cmdPrint.TabIndex = 65
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        Me.pnlLoad4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlLoad4.Controls.Add(Me.txtPackHeight4)
        Me.pnlLoad4.Controls.Add(Me.btnWarning4)
        Me.pnlLoad4.Controls.Add(Me.txtPressureDrop4)
        Me.pnlLoad4.Controls.Add(Me.txtLiquidLoad4)
        Me.pnlLoad4.Controls.Add(Me.txtCFactor4)
        Me.pnlLoad4.Controls.Add(Me.txtFFactor4)
        Me.pnlLoad4.Controls.Add(Me.txtTrayNumber4)
        Me.pnlLoad4.Controls.Add(Me.txtDescription4)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture21)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture20)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture3)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture19)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture15)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture18)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture2)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture17)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture1)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture16)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture7)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture6)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture13)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture10)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture8)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture11)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture12)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture9)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture5)
        Me.pnlLoad4.Controls.Add(Me.txtLayers4)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture14)
        Me.pnlLoad4.Controls.Add(Me.txtSystemLimit4)
        Me.pnlLoad4.Controls.Add(Me.txtCapacity4)
        Me.pnlLoad4.Controls.Add(Me.txtDiameter4)
        Me.pnlLoad4.Controls.Add(Me.txtZoneName4)
        Me.pnlLoad4.Controls.Add(Me.btnEfficiency4)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture4)
        Me.pnlLoad4.Controls.Add(Me.btnC4Picture0)
        Me.pnlLoad4.Controls.Add(Me.lblSize4)
        Me.pnlLoad4.Controls.Add(Me.lblCategory4)
        Me.pnlLoad4.Controls.Add(Me.lblColumnID4)
        Me.pnlLoad4.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlLoad4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlLoad4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlLoad4.Location = New System.Drawing.Point(789, 110)
        Me.pnlLoad4.Name = "pnlLoad4"
        Me.pnlLoad4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlLoad4.Size = New System.Drawing.Size(139, 528)
        Me.pnlLoad4.TabIndex = 117
        Me.txtPackHeight4.AcceptsReturn = True
        Me.txtPackHeight4.BackColor = System.Drawing.Color.White
        Me.txtPackHeight4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPackHeight4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPackHeight4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPackHeight4.ForeColor = System.Drawing.Color.Black
        Me.txtPackHeight4.Location = New System.Drawing.Point(0, 310)
        Me.txtPackHeight4.MaxLength = 15
        Me.txtPackHeight4.Name = "txtPackHeight4"
        Me.txtPackHeight4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPackHeight4.Size = New System.Drawing.Size(139, 26)
        Me.txtPackHeight4.TabIndex = 249
        Me.txtPackHeight4.Tag = "4"
        Me.btnWarning4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnWarning4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWarning4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWarning4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWarning4.Image = CType(resources.GetObject("btnWarning4.Image"), System.Drawing.Image)
        Me.btnWarning4.Location = New System.Drawing.Point(0, 490)
        Me.btnWarning4.Name = "btnWarning4"
        Me.btnWarning4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWarning4.Size = New System.Drawing.Size(139, 38)
        Me.btnWarning4.TabIndex = 64
        Me.btnWarning4.Tag = "4"
        Me.btnWarning4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWarning4.UseVisualStyleBackColor = False
        Me.txtPressureDrop4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPressureDrop4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPressureDrop4.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPressureDrop4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressureDrop4.ForeColor = System.Drawing.Color.Black
        Me.txtPressureDrop4.Location = New System.Drawing.Point(0, 466)
        Me.txtPressureDrop4.Name = "txtPressureDrop4"
        Me.txtPressureDrop4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressureDrop4.Size = New System.Drawing.Size(139, 27)
        Me.txtPressureDrop4.TabIndex = 247
        Me.txtPressureDrop4.Tag = "4"
        Me.txtLiquidLoad4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLiquidLoad4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiquidLoad4.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtLiquidLoad4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiquidLoad4.ForeColor = System.Drawing.Color.Black
        Me.txtLiquidLoad4.Location = New System.Drawing.Point(0, 442)
        Me.txtLiquidLoad4.Name = "txtLiquidLoad4"
        Me.txtLiquidLoad4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiquidLoad4.Size = New System.Drawing.Size(139, 25)
        Me.txtLiquidLoad4.TabIndex = 242
        Me.txtLiquidLoad4.Tag = "4"
        Me.txtCFactor4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCFactor4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCFactor4.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCFactor4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFactor4.ForeColor = System.Drawing.Color.Black
        Me.txtCFactor4.Location = New System.Drawing.Point(0, 418)
        Me.txtCFactor4.Name = "txtCFactor4"
        Me.txtCFactor4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCFactor4.Size = New System.Drawing.Size(139, 25)
        Me.txtCFactor4.TabIndex = 237
        Me.txtCFactor4.Tag = "4"
        Me.txtFFactor4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFFactor4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFFactor4.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtFFactor4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFFactor4.ForeColor = System.Drawing.Color.Black
        Me.txtFFactor4.Location = New System.Drawing.Point(0, 392)
        Me.txtFFactor4.Name = "txtFFactor4"
        Me.txtFFactor4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFFactor4.Size = New System.Drawing.Size(139, 27)
        Me.txtFFactor4.TabIndex = 232
        Me.txtFFactor4.Tag = "4"
        Me.txtTrayNumber4.AcceptsReturn = True
        Me.txtTrayNumber4.BackColor = System.Drawing.Color.White
        Me.txtTrayNumber4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrayNumber4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrayNumber4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrayNumber4.ForeColor = System.Drawing.Color.Black
        Me.txtTrayNumber4.Location = New System.Drawing.Point(0, 88)
        Me.txtTrayNumber4.MaxLength = 15
        Me.txtTrayNumber4.Name = "txtTrayNumber4"
        Me.txtTrayNumber4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrayNumber4.Size = New System.Drawing.Size(139, 26)
        Me.txtTrayNumber4.TabIndex = 19
        Me.txtTrayNumber4.Tag = "4"
        Me.txtDescription4.AcceptsReturn = True
        Me.txtDescription4.BackColor = System.Drawing.Color.White
        Me.txtDescription4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription4.ForeColor = System.Drawing.Color.Black
        Me.txtDescription4.Location = New System.Drawing.Point(0, 63)
        Me.txtDescription4.MaxLength = 15
        Me.txtDescription4.Name = "txtDescription4"
        Me.txtDescription4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription4.Size = New System.Drawing.Size(139, 26)
        Me.txtDescription4.TabIndex = 14
        Me.txtDescription4.Tag = "4"
        Me.txtLayers4.AcceptsReturn = True
        Me.txtLayers4.BackColor = System.Drawing.Color.White
        Me.txtLayers4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLayers4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayers4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLayers4.ForeColor = System.Drawing.Color.Black
        Me.txtLayers4.Location = New System.Drawing.Point(0, 283)
        Me.txtLayers4.MaxLength = 15
        Me.txtLayers4.Name = "txtLayers4"
        Me.txtLayers4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayers4.Size = New System.Drawing.Size(139, 26)
        Me.txtLayers4.TabIndex = 250
        Me.txtLayers4.Tag = "4"
        Me.txtSystemLimit4.AcceptsReturn = True
        Me.txtSystemLimit4.BackColor = System.Drawing.Color.White
        Me.txtSystemLimit4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSystemLimit4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSystemLimit4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSystemLimit4.ForeColor = System.Drawing.Color.Black
        Me.txtSystemLimit4.Location = New System.Drawing.Point(0, 368)
        Me.txtSystemLimit4.MaxLength = 15
        Me.txtSystemLimit4.Name = "txtSystemLimit4"
        Me.txtSystemLimit4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSystemLimit4.Size = New System.Drawing.Size(139, 26)
        Me.txtSystemLimit4.TabIndex = 54
        Me.txtSystemLimit4.Tag = "4"
        Me.txtCapacity4.AcceptsReturn = True
        Me.txtCapacity4.BackColor = System.Drawing.Color.White
        Me.txtCapacity4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapacity4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCapacity4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCapacity4.ForeColor = System.Drawing.Color.Black
        Me.txtCapacity4.Location = New System.Drawing.Point(0, 344)
        Me.txtCapacity4.MaxLength = 15
        Me.txtCapacity4.Name = "txtCapacity4"
        Me.txtCapacity4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCapacity4.Size = New System.Drawing.Size(139, 26)
        Me.txtCapacity4.TabIndex = 49
        Me.txtCapacity4.Tag = "4"
        Me.txtDiameter4.AcceptsReturn = True
        Me.txtDiameter4.BackColor = System.Drawing.Color.White
        Me.txtDiameter4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiameter4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiameter4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiameter4.ForeColor = System.Drawing.Color.Black
        Me.txtDiameter4.Location = New System.Drawing.Point(0, 258)
        Me.txtDiameter4.MaxLength = 15
        Me.txtDiameter4.Name = "txtDiameter4"
        Me.txtDiameter4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiameter4.Size = New System.Drawing.Size(139, 26)
        Me.txtDiameter4.TabIndex = 44
        Me.txtDiameter4.Tag = "4"
        Me.txtZoneName4.AcceptsReturn = True
        Me.txtZoneName4.BackColor = System.Drawing.Color.White
        Me.txtZoneName4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZoneName4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZoneName4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZoneName4.ForeColor = System.Drawing.Color.Black
        Me.txtZoneName4.Location = New System.Drawing.Point(0, 36)
        Me.txtZoneName4.MaxLength = 15
        Me.txtZoneName4.Name = "txtZoneName4"
        Me.txtZoneName4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZoneName4.Size = New System.Drawing.Size(139, 26)
        Me.txtZoneName4.TabIndex = 9
        Me.txtZoneName4.Tag = "4"
        Me.lblColumnID4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblColumnID4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColumnID4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnID4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColumnID4.Location = New System.Drawing.Point(11, 12)
        Me.lblColumnID4.Name = "lblColumnID4"
        Me.lblColumnID4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColumnID4.Size = New System.Drawing.Size(128, 27)
        Me.lblColumnID4.TabIndex = 118
        Me.lblColumnID4.Tag = "4"
        Me.lblColumnID4.Text = "Load 5"
        Me.lblColumnID4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture9)
        Me.pnlLoad3.Controls.Add(Me.txtPackHeight3)
        Me.pnlLoad3.Controls.Add(Me.btnWarning3)
        Me.pnlLoad3.Controls.Add(Me.txtPressureDrop3)
        Me.pnlLoad3.Controls.Add(Me.txtLiquidLoad3)
        Me.pnlLoad3.Controls.Add(Me.txtCFactor3)
        Me.pnlLoad3.Controls.Add(Me.txtFFactor3)
        Me.pnlLoad3.Controls.Add(Me.txtTrayNumber3)
        Me.pnlLoad3.Controls.Add(Me.txtDescription3)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture21)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture20)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture3)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture19)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture15)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture18)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture2)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture17)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture1)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture16)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture14)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture7)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture6)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture13)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture10)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture8)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture11)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture12)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture5)
        Me.pnlLoad3.Controls.Add(Me.txtLayers3)
        Me.pnlLoad3.Controls.Add(Me.txtSystemLimit3)
        Me.pnlLoad3.Controls.Add(Me.txtCapacity3)
        Me.pnlLoad3.Controls.Add(Me.txtDiameter3)
        Me.pnlLoad3.Controls.Add(Me.txtZoneName3)
        Me.pnlLoad3.Controls.Add(Me.btnEfficiency3)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture4)
        Me.pnlLoad3.Controls.Add(Me.btnC3Picture0)
        Me.pnlLoad3.Controls.Add(Me.lblSize3)
        Me.pnlLoad3.Controls.Add(Me.lblCategory3)
        Me.pnlLoad3.Controls.Add(Me.lblColumnID3)
        Me.pnlLoad3.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlLoad3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlLoad3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlLoad3.Location = New System.Drawing.Point(651, 110)
        Me.pnlLoad3.Name = "pnlLoad3"
        Me.pnlLoad3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlLoad3.Size = New System.Drawing.Size(139, 528)
        Me.pnlLoad3.TabIndex = 115
        Me.txtPackHeight3.AcceptsReturn = True
        Me.txtPackHeight3.BackColor = System.Drawing.Color.White
        Me.txtPackHeight3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPackHeight3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPackHeight3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPackHeight3.ForeColor = System.Drawing.Color.Black
        Me.txtPackHeight3.Location = New System.Drawing.Point(0, 310)
        Me.txtPackHeight3.MaxLength = 15
        Me.txtPackHeight3.Name = "txtPackHeight3"
        Me.txtPackHeight3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPackHeight3.Size = New System.Drawing.Size(139, 26)
        Me.txtPackHeight3.TabIndex = 247
        Me.txtPackHeight3.Tag = "3"
        Me.btnWarning3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnWarning3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWarning3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWarning3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWarning3.Image = CType(resources.GetObject("btnWarning3.Image"), System.Drawing.Image)
        Me.btnWarning3.Location = New System.Drawing.Point(0, 490)
        Me.btnWarning3.Name = "btnWarning3"
        Me.btnWarning3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWarning3.Size = New System.Drawing.Size(139, 38)
        Me.btnWarning3.TabIndex = 63
        Me.btnWarning3.Tag = "3"
        Me.btnWarning3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWarning3.UseVisualStyleBackColor = False
        Me.txtPressureDrop3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPressureDrop3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPressureDrop3.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPressureDrop3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressureDrop3.ForeColor = System.Drawing.Color.Black
        Me.txtPressureDrop3.Location = New System.Drawing.Point(0, 466)
        Me.txtPressureDrop3.Name = "txtPressureDrop3"
        Me.txtPressureDrop3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressureDrop3.Size = New System.Drawing.Size(139, 27)
        Me.txtPressureDrop3.TabIndex = 246
        Me.txtPressureDrop3.Tag = "3"
        Me.txtLiquidLoad3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLiquidLoad3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiquidLoad3.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtLiquidLoad3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiquidLoad3.ForeColor = System.Drawing.Color.Black
        Me.txtLiquidLoad3.Location = New System.Drawing.Point(0, 442)
        Me.txtLiquidLoad3.Name = "txtLiquidLoad3"
        Me.txtLiquidLoad3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiquidLoad3.Size = New System.Drawing.Size(139, 25)
        Me.txtLiquidLoad3.TabIndex = 241
        Me.txtLiquidLoad3.Tag = "3"
        Me.txtCFactor3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCFactor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCFactor3.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCFactor3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFactor3.ForeColor = System.Drawing.Color.Black
        Me.txtCFactor3.Location = New System.Drawing.Point(0, 418)
        Me.txtCFactor3.Name = "txtCFactor3"
        Me.txtCFactor3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCFactor3.Size = New System.Drawing.Size(139, 25)
        Me.txtCFactor3.TabIndex = 236
        Me.txtCFactor3.Tag = "3"
        Me.txtFFactor3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFFactor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFFactor3.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtFFactor3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFFactor3.ForeColor = System.Drawing.Color.Black
        Me.txtFFactor3.Location = New System.Drawing.Point(0, 392)
        Me.txtFFactor3.Name = "txtFFactor3"
        Me.txtFFactor3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFFactor3.Size = New System.Drawing.Size(139, 27)
        Me.txtFFactor3.TabIndex = 231
        Me.txtFFactor3.Tag = "3"
        Me.txtTrayNumber3.AcceptsReturn = True
        Me.txtTrayNumber3.BackColor = System.Drawing.Color.White
        Me.txtTrayNumber3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrayNumber3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrayNumber3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrayNumber3.ForeColor = System.Drawing.Color.Black
        Me.txtTrayNumber3.Location = New System.Drawing.Point(0, 88)
        Me.txtTrayNumber3.MaxLength = 15
        Me.txtTrayNumber3.Name = "txtTrayNumber3"
        Me.txtTrayNumber3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrayNumber3.Size = New System.Drawing.Size(139, 26)
        Me.txtTrayNumber3.TabIndex = 18
        Me.txtTrayNumber3.Tag = "3"
        Me.txtDescription3.AcceptsReturn = True
        Me.txtDescription3.BackColor = System.Drawing.Color.White
        Me.txtDescription3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription3.ForeColor = System.Drawing.Color.Black
        Me.txtDescription3.Location = New System.Drawing.Point(0, 63)
        Me.txtDescription3.MaxLength = 15
        Me.txtDescription3.Name = "txtDescription3"
        Me.txtDescription3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription3.Size = New System.Drawing.Size(139, 26)
        Me.txtDescription3.TabIndex = 13
        Me.txtDescription3.Tag = "3"
        Me.txtLayers3.AcceptsReturn = True
        Me.txtLayers3.BackColor = System.Drawing.Color.White
        Me.txtLayers3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLayers3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayers3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLayers3.ForeColor = System.Drawing.Color.Black
        Me.txtLayers3.Location = New System.Drawing.Point(0, 283)
        Me.txtLayers3.MaxLength = 15
        Me.txtLayers3.Name = "txtLayers3"
        Me.txtLayers3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayers3.Size = New System.Drawing.Size(139, 26)
        Me.txtLayers3.TabIndex = 250
        Me.txtLayers3.Tag = "3"
        Me.txtSystemLimit3.AcceptsReturn = True
        Me.txtSystemLimit3.BackColor = System.Drawing.Color.White
        Me.txtSystemLimit3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSystemLimit3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSystemLimit3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSystemLimit3.ForeColor = System.Drawing.Color.Black
        Me.txtSystemLimit3.Location = New System.Drawing.Point(0, 368)
        Me.txtSystemLimit3.MaxLength = 15
        Me.txtSystemLimit3.Name = "txtSystemLimit3"
        Me.txtSystemLimit3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSystemLimit3.Size = New System.Drawing.Size(139, 26)
        Me.txtSystemLimit3.TabIndex = 53
        Me.txtSystemLimit3.Tag = "3"
        Me.txtCapacity3.AcceptsReturn = True
        Me.txtCapacity3.BackColor = System.Drawing.Color.White
        Me.txtCapacity3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapacity3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCapacity3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCapacity3.ForeColor = System.Drawing.Color.Black
        Me.txtCapacity3.Location = New System.Drawing.Point(0, 344)
        Me.txtCapacity3.MaxLength = 15
        Me.txtCapacity3.Name = "txtCapacity3"
        Me.txtCapacity3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCapacity3.Size = New System.Drawing.Size(139, 26)
        Me.txtCapacity3.TabIndex = 48
        Me.txtCapacity3.Tag = "3"
        Me.txtDiameter3.AcceptsReturn = True
        Me.txtDiameter3.BackColor = System.Drawing.Color.White
        Me.txtDiameter3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiameter3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiameter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiameter3.ForeColor = System.Drawing.Color.Black
        Me.txtDiameter3.Location = New System.Drawing.Point(0, 258)
        Me.txtDiameter3.MaxLength = 15
        Me.txtDiameter3.Name = "txtDiameter3"
        Me.txtDiameter3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiameter3.Size = New System.Drawing.Size(139, 26)
        Me.txtDiameter3.TabIndex = 43
        Me.txtDiameter3.Tag = "3"
        Me.txtZoneName3.AcceptsReturn = True
        Me.txtZoneName3.BackColor = System.Drawing.Color.White
        Me.txtZoneName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZoneName3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZoneName3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZoneName3.ForeColor = System.Drawing.Color.Black
        Me.txtZoneName3.Location = New System.Drawing.Point(0, 36)
        Me.txtZoneName3.MaxLength = 15
        Me.txtZoneName3.Name = "txtZoneName3"
        Me.txtZoneName3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZoneName3.Size = New System.Drawing.Size(139, 26)
        Me.txtZoneName3.TabIndex = 8
        Me.txtZoneName3.Tag = "3"
        Me.lblColumnID3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblColumnID3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColumnID3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnID3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColumnID3.Location = New System.Drawing.Point(11, 12)
        Me.lblColumnID3.Name = "lblColumnID3"
        Me.lblColumnID3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColumnID3.Size = New System.Drawing.Size(128, 27)
        Me.lblColumnID3.TabIndex = 116
        Me.lblColumnID3.Tag = "3"
        Me.lblColumnID3.Text = "Load 4"
        Me.lblColumnID3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture9)
        Me.pnlLoad2.Controls.Add(Me.txtPackHeight2)
        Me.pnlLoad2.Controls.Add(Me.btnWarning2)
        Me.pnlLoad2.Controls.Add(Me.txtPressureDrop2)
        Me.pnlLoad2.Controls.Add(Me.txtLiquidLoad2)
        Me.pnlLoad2.Controls.Add(Me.txtCFactor2)
        Me.pnlLoad2.Controls.Add(Me.txtFFactor2)
        Me.pnlLoad2.Controls.Add(Me.txtTrayNumber2)
        Me.pnlLoad2.Controls.Add(Me.txtDescription2)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture21)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture20)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture3)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture19)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture15)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture18)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture2)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture0)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture4)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture17)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture1)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture16)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture14)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture7)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture6)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture13)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture10)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture8)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture11)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture12)
        Me.pnlLoad2.Controls.Add(Me.btnC2Picture5)
        Me.pnlLoad2.Controls.Add(Me.txtLayers2)
        Me.pnlLoad2.Controls.Add(Me.txtSystemLimit2)
        Me.pnlLoad2.Controls.Add(Me.txtCapacity2)
        Me.pnlLoad2.Controls.Add(Me.txtDiameter2)
        Me.pnlLoad2.Controls.Add(Me.txtZoneName2)
        Me.pnlLoad2.Controls.Add(Me.btnEfficiency2)
        Me.pnlLoad2.Controls.Add(Me.lblSize2)
        Me.pnlLoad2.Controls.Add(Me.lblCategory2)
        Me.pnlLoad2.Controls.Add(Me.lblColumnID2)
        Me.pnlLoad2.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlLoad2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlLoad2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlLoad2.Location = New System.Drawing.Point(514, 110)
        Me.pnlLoad2.Name = "pnlLoad2"
        Me.pnlLoad2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlLoad2.Size = New System.Drawing.Size(138, 528)
        Me.pnlLoad2.TabIndex = 113
        Me.txtPackHeight2.AcceptsReturn = True
        Me.txtPackHeight2.BackColor = System.Drawing.Color.White
        Me.txtPackHeight2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPackHeight2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPackHeight2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPackHeight2.ForeColor = System.Drawing.Color.Black
        Me.txtPackHeight2.Location = New System.Drawing.Point(0, 310)
        Me.txtPackHeight2.MaxLength = 15
        Me.txtPackHeight2.Name = "txtPackHeight2"
        Me.txtPackHeight2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPackHeight2.Size = New System.Drawing.Size(139, 26)
        Me.txtPackHeight2.TabIndex = 246
        Me.txtPackHeight2.Tag = "2"
        Me.btnWarning2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnWarning2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWarning2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWarning2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWarning2.Image = CType(resources.GetObject("btnWarning2.Image"), System.Drawing.Image)
        Me.btnWarning2.Location = New System.Drawing.Point(0, 490)
        Me.btnWarning2.Name = "btnWarning2"
        Me.btnWarning2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWarning2.Size = New System.Drawing.Size(139, 38)
        Me.btnWarning2.TabIndex = 62
        Me.btnWarning2.Tag = "2"
        Me.btnWarning2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWarning2.UseVisualStyleBackColor = False
        Me.txtPressureDrop2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPressureDrop2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPressureDrop2.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPressureDrop2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressureDrop2.ForeColor = System.Drawing.Color.Black
        Me.txtPressureDrop2.Location = New System.Drawing.Point(0, 466)
        Me.txtPressureDrop2.Name = "txtPressureDrop2"
        Me.txtPressureDrop2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressureDrop2.Size = New System.Drawing.Size(139, 27)
        Me.txtPressureDrop2.TabIndex = 245
        Me.txtPressureDrop2.Tag = "2"
        Me.txtLiquidLoad2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLiquidLoad2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiquidLoad2.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtLiquidLoad2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiquidLoad2.ForeColor = System.Drawing.Color.Black
        Me.txtLiquidLoad2.Location = New System.Drawing.Point(0, 442)
        Me.txtLiquidLoad2.Name = "txtLiquidLoad2"
        Me.txtLiquidLoad2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiquidLoad2.Size = New System.Drawing.Size(139, 25)
        Me.txtLiquidLoad2.TabIndex = 240
        Me.txtLiquidLoad2.Tag = "2"
        Me.txtCFactor2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCFactor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCFactor2.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtCFactor2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCFactor2.ForeColor = System.Drawing.Color.Black
        Me.txtCFactor2.Location = New System.Drawing.Point(0, 418)
        Me.txtCFactor2.Name = "txtCFactor2"
        Me.txtCFactor2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCFactor2.Size = New System.Drawing.Size(139, 25)
        Me.txtCFactor2.TabIndex = 235
        Me.txtCFactor2.Tag = "2"
        Me.txtFFactor2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFFactor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFFactor2.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtFFactor2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFFactor2.ForeColor = System.Drawing.Color.Black
        Me.txtFFactor2.Location = New System.Drawing.Point(0, 392)
        Me.txtFFactor2.Name = "txtFFactor2"
        Me.txtFFactor2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFFactor2.Size = New System.Drawing.Size(139, 27)
        Me.txtFFactor2.TabIndex = 230
        Me.txtFFactor2.Tag = "2"
        Me.txtTrayNumber2.AcceptsReturn = True
        Me.txtTrayNumber2.BackColor = System.Drawing.Color.White
        Me.txtTrayNumber2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrayNumber2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrayNumber2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrayNumber2.ForeColor = System.Drawing.Color.Black
        Me.txtTrayNumber2.Location = New System.Drawing.Point(0, 88)
        Me.txtTrayNumber2.MaxLength = 15
        Me.txtTrayNumber2.Name = "txtTrayNumber2"
        Me.txtTrayNumber2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrayNumber2.Size = New System.Drawing.Size(139, 26)
        Me.txtTrayNumber2.TabIndex = 17
        Me.txtTrayNumber2.Tag = "2"
        Me.txtDescription2.AcceptsReturn = True
        Me.txtDescription2.BackColor = System.Drawing.Color.White
        Me.txtDescription2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription2.ForeColor = System.Drawing.Color.Black
        Me.txtDescription2.Location = New System.Drawing.Point(0, 63)
        Me.txtDescription2.MaxLength = 15
        Me.txtDescription2.Name = "txtDescription2"
        Me.txtDescription2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription2.Size = New System.Drawing.Size(139, 26)
        Me.txtDescription2.TabIndex = 12
        Me.txtDescription2.Tag = "2"
        Me.txtLayers2.AcceptsReturn = True
        Me.txtLayers2.BackColor = System.Drawing.Color.White
        Me.txtLayers2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLayers2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayers2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLayers2.ForeColor = System.Drawing.Color.Black
        Me.txtLayers2.Location = New System.Drawing.Point(0, 283)
        Me.txtLayers2.MaxLength = 15
        Me.txtLayers2.Name = "txtLayers2"
        Me.txtLayers2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayers2.Size = New System.Drawing.Size(139, 26)
        Me.txtLayers2.TabIndex = 250
        Me.txtLayers2.Tag = "2"
        Me.txtSystemLimit2.AcceptsReturn = True
        Me.txtSystemLimit2.BackColor = System.Drawing.Color.White
        Me.txtSystemLimit2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSystemLimit2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSystemLimit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSystemLimit2.ForeColor = System.Drawing.Color.Black
        Me.txtSystemLimit2.Location = New System.Drawing.Point(0, 368)
        Me.txtSystemLimit2.MaxLength = 15
        Me.txtSystemLimit2.Name = "txtSystemLimit2"
        Me.txtSystemLimit2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSystemLimit2.Size = New System.Drawing.Size(139, 26)
        Me.txtSystemLimit2.TabIndex = 52
        Me.txtSystemLimit2.Tag = "2"
        Me.txtCapacity2.AcceptsReturn = True
        Me.txtCapacity2.BackColor = System.Drawing.Color.White
        Me.txtCapacity2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapacity2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCapacity2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCapacity2.ForeColor = System.Drawing.Color.Black
        Me.txtCapacity2.Location = New System.Drawing.Point(0, 344)
        Me.txtCapacity2.MaxLength = 15
        Me.txtCapacity2.Name = "txtCapacity2"
        Me.txtCapacity2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCapacity2.Size = New System.Drawing.Size(139, 26)
        Me.txtCapacity2.TabIndex = 47
        Me.txtCapacity2.Tag = "2"
        Me.txtDiameter2.AcceptsReturn = True
        Me.txtDiameter2.BackColor = System.Drawing.Color.White
        Me.txtDiameter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiameter2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiameter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiameter2.ForeColor = System.Drawing.Color.Black
        Me.txtDiameter2.Location = New System.Drawing.Point(0, 258)
        Me.txtDiameter2.MaxLength = 15
        Me.txtDiameter2.Name = "txtDiameter2"
        Me.txtDiameter2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiameter2.Size = New System.Drawing.Size(139, 26)
        Me.txtDiameter2.TabIndex = 42
        Me.txtDiameter2.Tag = "2"
        Me.txtZoneName2.AcceptsReturn = True
        Me.txtZoneName2.BackColor = System.Drawing.Color.White
        Me.txtZoneName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZoneName2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZoneName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZoneName2.ForeColor = System.Drawing.Color.Black
        Me.txtZoneName2.Location = New System.Drawing.Point(0, 36)
        Me.txtZoneName2.MaxLength = 15
        Me.txtZoneName2.Name = "txtZoneName2"
        Me.txtZoneName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZoneName2.Size = New System.Drawing.Size(139, 26)
        Me.txtZoneName2.TabIndex = 7
        Me.txtZoneName2.Tag = "2"
        Me.lblColumnID2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblColumnID2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColumnID2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumnID2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColumnID2.Location = New System.Drawing.Point(11, 12)
        Me.lblColumnID2.Name = "lblColumnID2"
        Me.lblColumnID2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColumnID2.Size = New System.Drawing.Size(128, 27)
        Me.lblColumnID2.TabIndex = 114
        Me.lblColumnID2.Tag = "2"
        Me.lblColumnID2.Text = "Load 3"
        Me.lblColumnID2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlLoad1.Controls.Add(Me.txtPackHeight1)
        Me.pnlLoad1.Controls.Add(Me.btnWarning1)
        Me.pnlLoad1.Controls.Add(Me.txtPressureDrop1)
        Me.pnlLoad1.Controls.Add(Me.txtLiquidLoad1)
        Me.pnlLoad1.Controls.Add(Me.txtCFactor1)
        Me.pnlLoad1.Controls.Add(Me.txtFFactor1)
        Me.pnlLoad1.Controls.Add(Me.txtTrayNumber1)
        Me.pnlLoad1.Controls.Add(Me.txtDescription1)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture21)
        Me.pnlLoad1.Controls.Add(Me.btnC1Picture20)
    End Sub
#End Region
End Class
