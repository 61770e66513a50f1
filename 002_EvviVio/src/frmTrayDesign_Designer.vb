Partial Class frmTrayDesign
	Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrayDesign))
        '
        'lblDcmUnits13
        '
        Me.lblDcmUnits13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits13.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits13.Location = New System.Drawing.Point(392, 248)
        Me.lblDcmUnits13.Name = "lblDcmUnits13"
        Me.lblDcmUnits13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits13.Size = New System.Drawing.Size(40, 17)
        Me.lblDcmUnits13.TabIndex = 97
        Me.lblDcmUnits13.Text = "m^2"
        '
        'lblDcm13
        '
        Me.lblDcm13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm13.ForeColor = System.Drawing.Color.Black
        Me.lblDcm13.Location = New System.Drawing.Point(40, 248)
        Me.lblDcm13.Name = "lblDcm13"
        Me.lblDcm13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm13.Size = New System.Drawing.Size(97, 17)
        Me.lblDcm13.TabIndex = 96
        Me.lblDcm13.Text = " Exit Area"
        Me.lblDcm13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcmUnits21
        '
        Me.lblDcmUnits21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits21.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits21.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits21.Location = New System.Drawing.Point(392, 408)
        Me.lblDcmUnits21.Name = "lblDcmUnits21"
        Me.lblDcmUnits21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits21.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits21.TabIndex = 88
        Me.lblDcmUnits21.Text = "mm"
        '
        'lblDcmUnits19
        '
        Me.lblDcmUnits19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits19.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits19.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits19.Location = New System.Drawing.Point(392, 360)
        Me.lblDcmUnits19.Name = "lblDcmUnits19"
        Me.lblDcmUnits19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits19.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits19.TabIndex = 87
        Me.lblDcmUnits19.Text = "mm"
        '
        'lblDcmUnits18
        '
        Me.lblDcmUnits18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits18.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits18.Location = New System.Drawing.Point(392, 344)
        Me.lblDcmUnits18.Name = "lblDcmUnits18"
        Me.lblDcmUnits18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits18.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits18.TabIndex = 86
        Me.lblDcmUnits18.Text = "mm"
        '
        'lblDcmUnits17
        '
        Me.lblDcmUnits17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits17.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits17.Location = New System.Drawing.Point(392, 328)
        Me.lblDcmUnits17.Name = "lblDcmUnits17"
        Me.lblDcmUnits17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits17.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits17.TabIndex = 85
        Me.lblDcmUnits17.Text = "%"
        '
        'lblDcmUnits16
        '
        Me.lblDcmUnits16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits16.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits16.Location = New System.Drawing.Point(392, 312)
        Me.lblDcmUnits16.Name = "lblDcmUnits16"
        Me.lblDcmUnits16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits16.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits16.TabIndex = 84
        Me.lblDcmUnits16.Text = "mm"
        '
        'lblDcmUnits15
        '
        Me.lblDcmUnits15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits15.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits15.Location = New System.Drawing.Point(392, 296)
        Me.lblDcmUnits15.Name = "lblDcmUnits15"
        Me.lblDcmUnits15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits15.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits15.TabIndex = 83
        Me.lblDcmUnits15.Text = "mm"
        '
        'lblDcmUnits14
        '
        Me.lblDcmUnits14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits14.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits14.Location = New System.Drawing.Point(392, 264)
        Me.lblDcmUnits14.Name = "lblDcmUnits14"
        Me.lblDcmUnits14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits14.Size = New System.Drawing.Size(40, 17)
        Me.lblDcmUnits14.TabIndex = 82
        Me.lblDcmUnits14.Text = "m^2"
        '
        'lblDcmUnits12
        '
        Me.lblDcmUnits12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits12.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits12.Location = New System.Drawing.Point(392, 232)
        Me.lblDcmUnits12.Name = "lblDcmUnits12"
        Me.lblDcmUnits12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits12.Size = New System.Drawing.Size(40, 17)
        Me.lblDcmUnits12.TabIndex = 81
        Me.lblDcmUnits12.Text = "m^2"
        '
        'lblDcmUnits11
        '
        Me.lblDcmUnits11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits11.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits11.Location = New System.Drawing.Point(392, 216)
        Me.lblDcmUnits11.Name = "lblDcmUnits11"
        Me.lblDcmUnits11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits11.Size = New System.Drawing.Size(32, 17)
        Me.lblDcmUnits11.TabIndex = 80
        Me.lblDcmUnits11.Text = "m^2"
        '
        'lblDcmUnits10
        '
        Me.lblDcmUnits10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits10.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits10.Location = New System.Drawing.Point(392, 200)
        Me.lblDcmUnits10.Name = "lblDcmUnits10"
        Me.lblDcmUnits10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits10.Size = New System.Drawing.Size(40, 17)
        Me.lblDcmUnits10.TabIndex = 79
        Me.lblDcmUnits10.Text = "m^2"
        '
        'lblDcmUnits9
        '
        Me.lblDcmUnits9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits9.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits9.Location = New System.Drawing.Point(392, 168)
        Me.lblDcmUnits9.Name = "lblDcmUnits9"
        Me.lblDcmUnits9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits9.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits9.TabIndex = 78
        Me.lblDcmUnits9.Text = "mm"
        '
        'lblInletWeirs
        '
        Me.lblInletWeirs.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblInletWeirs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInletWeirs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInletWeirs.ForeColor = System.Drawing.Color.Black
        Me.lblInletWeirs.Location = New System.Drawing.Point(8, 392)
        Me.lblInletWeirs.Name = "lblInletWeirs"
        Me.lblInletWeirs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInletWeirs.Size = New System.Drawing.Size(145, 17)
        Me.lblInletWeirs.TabIndex = 77
        Me.lblInletWeirs.Text = "Inlet Weirs"
        '
        'lblDcmAreas
        '
        Me.lblDcmAreas.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmAreas.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmAreas.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmAreas.ForeColor = System.Drawing.Color.Black
        Me.lblDcmAreas.Location = New System.Drawing.Point(8, 184)
        Me.lblDcmAreas.Name = "lblDcmAreas"
        Me.lblDcmAreas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmAreas.Size = New System.Drawing.Size(145, 17)
        Me.lblDcmAreas.TabIndex = 75
        Me.lblDcmAreas.Text = "Downcomer Areas"
        '
        'lblDowncomers
        '
        Me.lblDowncomers.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDowncomers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDowncomers.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDowncomers.ForeColor = System.Drawing.Color.Black
        Me.lblDowncomers.Location = New System.Drawing.Point(8, 9)
        Me.lblDowncomers.Name = "lblDowncomers"
        Me.lblDowncomers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDowncomers.Size = New System.Drawing.Size(145, 17)
        Me.lblDowncomers.TabIndex = 74
        Me.lblDowncomers.Text = "Downcomers and Weirs"
        '
        'lblDcm22
        '
        Me.lblDcm22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm22.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm22.ForeColor = System.Drawing.Color.Black
        Me.lblDcm22.Location = New System.Drawing.Point(48, 424)
        Me.lblDcm22.Name = "lblDcm22"
        Me.lblDcm22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm22.Size = New System.Drawing.Size(89, 17)
        Me.lblDcm22.TabIndex = 73
        Me.lblDcm22.Text = " Inlet Width"
        Me.lblDcm22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm21
        '
        Me.lblDcm21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm21.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm21.ForeColor = System.Drawing.Color.Black
        Me.lblDcm21.Location = New System.Drawing.Point(48, 408)
        Me.lblDcm21.Name = "lblDcm21"
        Me.lblDcm21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm21.Size = New System.Drawing.Size(88, 17)
        Me.lblDcm21.TabIndex = 72
        Me.lblDcm21.Text = " Height"
        Me.lblDcm21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm19
        '
        Me.lblDcm19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm19.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm19.ForeColor = System.Drawing.Color.Black
        Me.lblDcm19.Location = New System.Drawing.Point(8, 360)
        Me.lblDcm19.Name = "lblDcm19"
        Me.lblDcm19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm19.Size = New System.Drawing.Size(129, 17)
        Me.lblDcm19.TabIndex = 71
        Me.lblDcm19.Text = " Override Edge Length"
        Me.lblDcm19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm18
        '
        Me.lblDcm18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm18.ForeColor = System.Drawing.Color.Black
        Me.lblDcm18.Location = New System.Drawing.Point(16, 344)
        Me.lblDcm18.Name = "lblDcm18"
        Me.lblDcm18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm18.Size = New System.Drawing.Size(121, 17)
        Me.lblDcm18.TabIndex = 70
        Me.lblDcm18.Text = "Bottom Edge Length"
        Me.lblDcm18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm17
        '
        Me.lblDcm17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm17.ForeColor = System.Drawing.Color.Black
        Me.lblDcm17.Location = New System.Drawing.Point(48, 328)
        Me.lblDcm17.Name = "lblDcm17"
        Me.lblDcm17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm17.Size = New System.Drawing.Size(89, 17)
        Me.lblDcm17.TabIndex = 69
        Me.lblDcm17.Text = " % Blocked"
        Me.lblDcm17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm16
        '
        Me.lblDcm16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm16.ForeColor = System.Drawing.Color.Black
        Me.lblDcm16.Location = New System.Drawing.Point(16, 312)
        Me.lblDcm16.Name = "lblDcm16"
        Me.lblDcm16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm16.Size = New System.Drawing.Size(121, 17)
        Me.lblDcm16.TabIndex = 68
        Me.lblDcm16.Text = " Override Weir Length"
        Me.lblDcm16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm14
        '
        Me.lblDcm14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm14.ForeColor = System.Drawing.Color.Black
        Me.lblDcm14.Location = New System.Drawing.Point(32, 264)
        Me.lblDcm14.Name = "lblDcm14"
        Me.lblDcm14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm14.Size = New System.Drawing.Size(105, 17)
        Me.lblDcm14.TabIndex = 67
        Me.lblDcm14.Text = " Inlet Sump Area"
        Me.lblDcm14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm9
        '
        Me.lblDcm9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm9.ForeColor = System.Drawing.Color.Black
        Me.lblDcm9.Location = New System.Drawing.Point(24, 168)
        Me.lblDcm9.Name = "lblDcm9"
        Me.lblDcm9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm9.Size = New System.Drawing.Size(113, 17)
        Me.lblDcm9.TabIndex = 66
        Me.lblDcm9.Text = " Downcomer Radius"
        Me.lblDcm9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm5
        '
        Me.lblDcm5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm5.ForeColor = System.Drawing.Color.Black
        Me.lblDcm5.Location = New System.Drawing.Point(32, 104)
        Me.lblDcm5.Name = "lblDcm5"
        Me.lblDcm5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm5.Size = New System.Drawing.Size(105, 17)
        Me.lblDcm5.TabIndex = 65
        Me.lblDcm5.Text = " Sump Depth"
        Me.lblDcm5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm4
        '
        Me.lblDcm4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm4.ForeColor = System.Drawing.Color.Black
        Me.lblDcm4.Location = New System.Drawing.Point(8, 88)
        Me.lblDcm4.Name = "lblDcm4"
        Me.lblDcm4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm4.Size = New System.Drawing.Size(129, 17)
        Me.lblDcm4.TabIndex = 64
        Me.lblDcm4.Text = " Swept Weir Clearance"
        Me.lblDcm4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm3
        '
        Me.lblDcm3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm3.ForeColor = System.Drawing.Color.Black
        Me.lblDcm3.Location = New System.Drawing.Point(32, 72)
        Me.lblDcm3.Name = "lblDcm3"
        Me.lblDcm3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm3.Size = New System.Drawing.Size(105, 17)
        Me.lblDcm3.TabIndex = 63
        Me.lblDcm3.Text = " Swept Back Weir"
        Me.lblDcm3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcmUnits4
        '
        Me.lblDcmUnits4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits4.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits4.Location = New System.Drawing.Point(392, 88)
        Me.lblDcmUnits4.Name = "lblDcmUnits4"
        Me.lblDcmUnits4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits4.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits4.TabIndex = 55
        Me.lblDcmUnits4.Text = "mm"
        '
        'lblDcmUnits3
        '
        Me.lblDcmUnits3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits3.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits3.Location = New System.Drawing.Point(392, 72)
        Me.lblDcmUnits3.Name = "lblDcmUnits3"
        Me.lblDcmUnits3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits3.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits3.TabIndex = 54
        Me.lblDcmUnits3.Text = "mm"
        '
        'lblDcmUnits2
        '
        Me.lblDcmUnits2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits2.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits2.Location = New System.Drawing.Point(392, 56)
        Me.lblDcmUnits2.Name = "lblDcmUnits2"
        Me.lblDcmUnits2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits2.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits2.TabIndex = 53
        Me.lblDcmUnits2.Text = "mm"
        '
        'lblDcm8
        '
        Me.lblDcm8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm8.ForeColor = System.Drawing.Color.Black
        Me.lblDcm8.Location = New System.Drawing.Point(9, 152)
        Me.lblDcm8.Name = "lblDcm8"
        Me.lblDcm8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm8.Size = New System.Drawing.Size(128, 17)
        Me.lblDcm8.TabIndex = 52
        Me.lblDcm8.Text = " Downcomer Clearance"
        Me.lblDcm8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm7
        '
        Me.lblDcm7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm7.ForeColor = System.Drawing.Color.Black
        Me.lblDcm7.Location = New System.Drawing.Point(40, 136)
        Me.lblDcm7.Name = "lblDcm7"
        Me.lblDcm7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm7.Size = New System.Drawing.Size(97, 17)
        Me.lblDcm7.TabIndex = 51
        Me.lblDcm7.Text = " Weir Height"
        Me.lblDcm7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm15
        '
        Me.lblDcm15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm15.ForeColor = System.Drawing.Color.Black
        Me.lblDcm15.Location = New System.Drawing.Point(32, 296)
        Me.lblDcm15.Name = "lblDcm15"
        Me.lblDcm15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm15.Size = New System.Drawing.Size(104, 17)
        Me.lblDcm15.TabIndex = 49
        Me.lblDcm15.Text = " Top Weir Length"
        Me.lblDcm15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm12
        '
        Me.lblDcm12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm12.ForeColor = System.Drawing.Color.Black
        Me.lblDcm12.Location = New System.Drawing.Point(24, 232)
        Me.lblDcm12.Name = "lblDcm12"
        Me.lblDcm12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm12.Size = New System.Drawing.Size(113, 17)
        Me.lblDcm12.TabIndex = 48
        Me.lblDcm12.Text = " Net Bottom Area"
        Me.lblDcm12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm10
        '
        Me.lblDcm10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm10.ForeColor = System.Drawing.Color.Black
        Me.lblDcm10.Location = New System.Drawing.Point(48, 200)
        Me.lblDcm10.Name = "lblDcm10"
        Me.lblDcm10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm10.Size = New System.Drawing.Size(89, 17)
        Me.lblDcm10.TabIndex = 47
        Me.lblDcm10.Text = " Net Top Area"
        Me.lblDcm10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm11
        '
        Me.lblDcm11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm11.ForeColor = System.Drawing.Color.Black
        Me.lblDcm11.Location = New System.Drawing.Point(40, 216)
        Me.lblDcm11.Name = "lblDcm11"
        Me.lblDcm11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm11.Size = New System.Drawing.Size(97, 17)
        Me.lblDcm11.TabIndex = 46
        Me.lblDcm11.Text = " Gross Top Area"
        Me.lblDcm11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm0
        '
        Me.lblDcm0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm0.ForeColor = System.Drawing.Color.Black
        Me.lblDcm0.Location = New System.Drawing.Point(48, 24)
        Me.lblDcm0.Name = "lblDcm0"
        Me.lblDcm0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm0.Size = New System.Drawing.Size(89, 17)
        Me.lblDcm0.TabIndex = 45
        Me.lblDcm0.Text = " Width Top"
        Me.lblDcm0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm1
        '
        Me.lblDcm1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm1.ForeColor = System.Drawing.Color.Black
        Me.lblDcm1.Location = New System.Drawing.Point(48, 40)
        Me.lblDcm1.Name = "lblDcm1"
        Me.lblDcm1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm1.Size = New System.Drawing.Size(89, 17)
        Me.lblDcm1.TabIndex = 44
        Me.lblDcm1.Text = " Kickback"
        Me.lblDcm1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcm2
        '
        Me.lblDcm2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm2.ForeColor = System.Drawing.Color.Black
        Me.lblDcm2.Location = New System.Drawing.Point(48, 56)
        Me.lblDcm2.Name = "lblDcm2"
        Me.lblDcm2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm2.Size = New System.Drawing.Size(89, 17)
        Me.lblDcm2.TabIndex = 43
        Me.lblDcm2.Text = " Width Bottom"
        Me.lblDcm2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDcmUnits0
        '
        Me.lblDcmUnits0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits0.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits0.Location = New System.Drawing.Point(392, 24)
        Me.lblDcmUnits0.Name = "lblDcmUnits0"
        Me.lblDcmUnits0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits0.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits0.TabIndex = 42
        Me.lblDcmUnits0.Text = "mm"
        '
        'lblDcmUnits1
        '
        Me.lblDcmUnits1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits1.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits1.Location = New System.Drawing.Point(392, 40)
        Me.lblDcmUnits1.Name = "lblDcmUnits1"
        Me.lblDcmUnits1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits1.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits1.TabIndex = 41
        Me.lblDcmUnits1.Text = "mm"
        '
        'lblDcmUnits5
        '
        Me.lblDcmUnits5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits5.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits5.Location = New System.Drawing.Point(392, 104)
        Me.lblDcmUnits5.Name = "lblDcmUnits5"
        Me.lblDcmUnits5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits5.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits5.TabIndex = 40
        Me.lblDcmUnits5.Text = "mm"
        '
        'lblDcmUnits6
        '
        Me.lblDcmUnits6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits6.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits6.Location = New System.Drawing.Point(392, 120)
        Me.lblDcmUnits6.Name = "lblDcmUnits6"
        Me.lblDcmUnits6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits6.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits6.TabIndex = 39
        Me.lblDcmUnits6.Text = "mm"
        '
        'lblDcmUnits7
        '
        Me.lblDcmUnits7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits7.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits7.Location = New System.Drawing.Point(392, 136)
        Me.lblDcmUnits7.Name = "lblDcmUnits7"
        Me.lblDcmUnits7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits7.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits7.TabIndex = 38
        Me.lblDcmUnits7.Text = "mm"
        '
        'lblDcmUnits8
        '
        Me.lblDcmUnits8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits8.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits8.Location = New System.Drawing.Point(392, 152)
        Me.lblDcmUnits8.Name = "lblDcmUnits8"
        Me.lblDcmUnits8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits8.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits8.TabIndex = 37
        Me.lblDcmUnits8.Text = "mm"
        '
        'lblDcm20
        '
        Me.lblDcm20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm20.ForeColor = System.Drawing.Color.Black
        Me.lblDcm20.Location = New System.Drawing.Point(48, 376)
        Me.lblDcm20.Name = "lblDcm20"
        Me.lblDcm20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm20.Size = New System.Drawing.Size(89, 17)
        Me.lblDcm20.TabIndex = 50
        Me.lblDcm20.Text = " % Blocked"
        Me.lblDcm20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWeirs
        '
        Me.lblWeirs.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblWeirs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWeirs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeirs.ForeColor = System.Drawing.Color.Black
        Me.lblWeirs.Location = New System.Drawing.Point(8, 280)
        Me.lblWeirs.Name = "lblWeirs"
        Me.lblWeirs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWeirs.Size = New System.Drawing.Size(145, 17)
        Me.lblWeirs.TabIndex = 76
        Me.lblWeirs.Text = "Weir Lengths"
        '
        'lbl2pass
        '
        Me.lbl2pass.Location = New System.Drawing.Point(274, 0)
        Me.lbl2pass.Name = "lbl2pass"
        Me.lbl2pass.Size = New System.Drawing.Size(16, 16)
        Me.lbl2pass.TabIndex = 210
        Me.lbl2pass.Text = "L1"
        Me.lbl2pass.Visible = False
        '
        'lbl3Pass
        '
        Me.lbl3Pass.Location = New System.Drawing.Point(332, 0)
        Me.lbl3Pass.Name = "lbl3Pass"
        Me.lbl3Pass.Size = New System.Drawing.Size(16, 16)
        Me.lbl3Pass.TabIndex = 211
        Me.lbl3Pass.Text = "L1"
        Me.lbl3Pass.Visible = False
        '
        'lbl4Pass
        '
        Me.lbl4Pass.Location = New System.Drawing.Point(392, 0)
        Me.lbl4Pass.Name = "lbl4Pass"
        Me.lbl4Pass.Size = New System.Drawing.Size(16, 16)
        Me.lbl4Pass.TabIndex = 212
        Me.lbl4Pass.Text = "L1"
        Me.lbl4Pass.Visible = False
        '
        'cmdWarning
        '
        Me.cmdWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdWarning.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWarning.Image = CType(resources.GetObject("cmdWarning.Image"), System.Drawing.Image)
        Me.cmdWarning.Location = New System.Drawing.Point(72, 456)
        Me.cmdWarning.Name = "cmdWarning"
        Me.cmdWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWarning.Size = New System.Drawing.Size(137, 25)
        Me.cmdWarning.TabIndex = 12
        Me.cmdWarning.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdWarning.UseVisualStyleBackColor = False
        '
        'txtTray10
        '
        Me.txtTray10.AcceptsReturn = True
        Me.txtTray10.BackColor = System.Drawing.Color.White
        Me.txtTray10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTray10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTray10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTray10.ForeColor = System.Drawing.Color.Black
        Me.txtTray10.Location = New System.Drawing.Point(104, 281)
        Me.txtTray10.MaxLength = 15
        Me.txtTray10.Name = "txtTray10"
        Me.txtTray10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTray10.Size = New System.Drawing.Size(73, 20)
        Me.txtTray10.TabIndex = 295
        Me.txtTray10.Tag = "10"
        '
        'lblTrayNum4
        '
        Me.lblTrayNum4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayNum4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrayNum4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayNum4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayNum4.ForeColor = System.Drawing.Color.Black
        Me.lblTrayNum4.Location = New System.Drawing.Point(72, 400)
        Me.lblTrayNum4.Name = "lblTrayNum4"
        Me.lblTrayNum4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayNum4.Size = New System.Drawing.Size(73, 20)
        Me.lblTrayNum4.TabIndex = 300
        '
        'lblTrayNum3
        '
        Me.lblTrayNum3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayNum3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrayNum3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayNum3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayNum3.ForeColor = System.Drawing.Color.Black
        Me.lblTrayNum3.Location = New System.Drawing.Point(72, 384)
        Me.lblTrayNum3.Name = "lblTrayNum3"
        Me.lblTrayNum3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayNum3.Size = New System.Drawing.Size(73, 20)
        Me.lblTrayNum3.TabIndex = 299
        '
        'lblTrayNum2
        '
        Me.lblTrayNum2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayNum2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrayNum2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayNum2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayNum2.ForeColor = System.Drawing.Color.Black
        Me.lblTrayNum2.Location = New System.Drawing.Point(72, 368)
        Me.lblTrayNum2.Name = "lblTrayNum2"
        Me.lblTrayNum2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayNum2.Size = New System.Drawing.Size(73, 20)
        Me.lblTrayNum2.TabIndex = 298
        '
        'lblTrayNum1
        '
        Me.lblTrayNum1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayNum1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrayNum1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayNum1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayNum1.ForeColor = System.Drawing.Color.Black
        Me.lblTrayNum1.Location = New System.Drawing.Point(72, 352)
        Me.lblTrayNum1.Name = "lblTrayNum1"
        Me.lblTrayNum1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayNum1.Size = New System.Drawing.Size(73, 20)
        Me.lblTrayNum1.TabIndex = 297
        '
        'lblTrayNum0
        '
        Me.lblTrayNum0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayNum0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTrayNum0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayNum0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayNum0.ForeColor = System.Drawing.Color.Black
        Me.lblTrayNum0.Location = New System.Drawing.Point(72, 336)
        Me.lblTrayNum0.Name = "lblTrayNum0"
        Me.lblTrayNum0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayNum0.Size = New System.Drawing.Size(73, 20)
        Me.lblTrayNum0.TabIndex = 296
        '
        'lblTrayUnits7
        '
        Me.lblTrayUnits7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayUnits7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayUnits7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayUnits7.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblTrayUnits7.Location = New System.Drawing.Point(184, 280)
        Me.lblTrayUnits7.Name = "lblTrayUnits7"
        Me.lblTrayUnits7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayUnits7.Size = New System.Drawing.Size(41, 17)
        Me.lblTrayUnits7.TabIndex = 201
        Me.lblTrayUnits7.Text = "mm"
        '
        'lblLoad4
        '
        Me.lblLoad4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLoad4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoad4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoad4.ForeColor = System.Drawing.Color.Black
        Me.lblLoad4.Location = New System.Drawing.Point(8, 400)
        Me.lblLoad4.Name = "lblLoad4"
        Me.lblLoad4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoad4.Size = New System.Drawing.Size(57, 17)
        Me.lblLoad4.TabIndex = 144
        Me.lblLoad4.Text = "Load 5"
        Me.lblLoad4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLoad3
        '
        Me.lblLoad3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLoad3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoad3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoad3.ForeColor = System.Drawing.Color.Black
        Me.lblLoad3.Location = New System.Drawing.Point(8, 384)
        Me.lblLoad3.Name = "lblLoad3"
        Me.lblLoad3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoad3.Size = New System.Drawing.Size(57, 17)
        Me.lblLoad3.TabIndex = 143
        Me.lblLoad3.Text = "Load 4"
        Me.lblLoad3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLoad2
        '
        Me.lblLoad2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLoad2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoad2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoad2.ForeColor = System.Drawing.Color.Black
        Me.lblLoad2.Location = New System.Drawing.Point(8, 368)
        Me.lblLoad2.Name = "lblLoad2"
        Me.lblLoad2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoad2.Size = New System.Drawing.Size(57, 17)
        Me.lblLoad2.TabIndex = 142
        Me.lblLoad2.Text = "Load 3"
        Me.lblLoad2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLoad1
        '
        Me.lblLoad1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLoad1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoad1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoad1.ForeColor = System.Drawing.Color.Black
        Me.lblLoad1.Location = New System.Drawing.Point(8, 352)
        Me.lblLoad1.Name = "lblLoad1"
        Me.lblLoad1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoad1.Size = New System.Drawing.Size(57, 17)
        Me.lblLoad1.TabIndex = 141
        Me.lblLoad1.Text = "Load 2"
        Me.lblLoad1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLoad0
        '
        Me.lblLoad0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLoad0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoad0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoad0.ForeColor = System.Drawing.Color.Black
        Me.lblLoad0.Location = New System.Drawing.Point(8, 336)
        Me.lblLoad0.Name = "lblLoad0"
        Me.lblLoad0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoad0.Size = New System.Drawing.Size(57, 17)
        Me.lblLoad0.TabIndex = 140
        Me.lblLoad0.Text = "Load 1"
        Me.lblLoad0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTrayNo
        '
        Me.lblTrayNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayNo.ForeColor = System.Drawing.Color.Black
        Me.lblTrayNo.Location = New System.Drawing.Point(72, 308)
        Me.lblTrayNo.Name = "lblTrayNo"
        Me.lblTrayNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayNo.Size = New System.Drawing.Size(73, 17)
        Me.lblTrayNo.TabIndex = 139
        Me.lblTrayNo.Text = "Tray No."
        Me.lblTrayNo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTrayUnits5
        '
        Me.lblTrayUnits5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayUnits5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayUnits5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayUnits5.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblTrayUnits5.Location = New System.Drawing.Point(152, 320)
        Me.lblTrayUnits5.Name = "lblTrayUnits5"
        Me.lblTrayUnits5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayUnits5.Size = New System.Drawing.Size(49, 17)
        Me.lblTrayUnits5.TabIndex = 138
        Me.lblTrayUnits5.Text = "mm"
        Me.lblTrayUnits5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTrayUnits3
        '
        Me.lblTrayUnits3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayUnits3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayUnits3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayUnits3.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblTrayUnits3.Location = New System.Drawing.Point(184, 264)
        Me.lblTrayUnits3.Name = "lblTrayUnits3"
        Me.lblTrayUnits3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayUnits3.Size = New System.Drawing.Size(41, 17)
        Me.lblTrayUnits3.TabIndex = 137
        Me.lblTrayUnits3.Text = "%"
        '
        'lblTrayUnits2
        '
        Me.lblTrayUnits2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayUnits2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayUnits2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayUnits2.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblTrayUnits2.Location = New System.Drawing.Point(184, 248)
        Me.lblTrayUnits2.Name = "lblTrayUnits2"
        Me.lblTrayUnits2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayUnits2.Size = New System.Drawing.Size(41, 17)
        Me.lblTrayUnits2.TabIndex = 136
        Me.lblTrayUnits2.Text = "m^2"
        '
        'lblTrayUnits4
        '
        Me.lblTrayUnits4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayUnits4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayUnits4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayUnits4.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblTrayUnits4.Location = New System.Drawing.Point(184, 280)
        Me.lblTrayUnits4.Name = "lblTrayUnits4"
        Me.lblTrayUnits4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayUnits4.Size = New System.Drawing.Size(49, 17)
        Me.lblTrayUnits4.TabIndex = 135
        Me.lblTrayUnits4.Text = "mm"
        '
        'lblTraySpacing
        '
        Me.lblTraySpacing.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTraySpacing.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTraySpacing.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTraySpacing.ForeColor = System.Drawing.Color.Black
        Me.lblTraySpacing.Location = New System.Drawing.Point(136, 308)
        Me.lblTraySpacing.Name = "lblTraySpacing"
        Me.lblTraySpacing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTraySpacing.Size = New System.Drawing.Size(89, 17)
        Me.lblTraySpacing.TabIndex = 134
        Me.lblTraySpacing.Text = "Tray Spacing"
        Me.lblTraySpacing.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTray7
        '
        Me.lblTray7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTray7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTray7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTray7.ForeColor = System.Drawing.Color.Black
        Me.lblTray7.Location = New System.Drawing.Point(8, 264)
        Me.lblTray7.Name = "lblTray7"
        Me.lblTray7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTray7.Size = New System.Drawing.Size(89, 17)
        Me.lblTray7.TabIndex = 133
        Me.lblTray7.Text = "Open Area"
        Me.lblTray7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTray6
        '
        Me.lblTray6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTray6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTray6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTray6.ForeColor = System.Drawing.Color.Black
        Me.lblTray6.Location = New System.Drawing.Point(8, 248)
        Me.lblTray6.Name = "lblTray6"
        Me.lblTray6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTray6.Size = New System.Drawing.Size(89, 17)
        Me.lblTray6.TabIndex = 132
        Me.lblTray6.Text = "Active Area"
        Me.lblTray6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTray5
        '
        Me.lblTray5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTray5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTray5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTray5.ForeColor = System.Drawing.Color.Black
        Me.lblTray5.Location = New System.Drawing.Point(8, 283)
        Me.lblTray5.Name = "lblTray5"
        Me.lblTray5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTray5.Size = New System.Drawing.Size(89, 17)
        Me.lblTray5.TabIndex = 131
        Me.lblTray5.Text = "Net Rise"
        Me.lblTray5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTray4
        '
        Me.lblTray4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTray4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTray4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTray4.ForeColor = System.Drawing.Color.Black
        Me.lblTray4.Location = New System.Drawing.Point(8, 232)
        Me.lblTray4.Name = "lblTray4"
        Me.lblTray4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTray4.Size = New System.Drawing.Size(89, 17)
        Me.lblTray4.TabIndex = 130
        Me.lblTray4.Text = "Valve Density"
        Me.lblTray4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTray3
        '
        Me.lblTray3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTray3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTray3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTray3.ForeColor = System.Drawing.Color.Black
        Me.lblTray3.Location = New System.Drawing.Point(8, 216)
        Me.lblTray3.Name = "lblTray3"
        Me.lblTray3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTray3.Size = New System.Drawing.Size(89, 17)
        Me.lblTray3.TabIndex = 129
        Me.lblTray3.Text = "Valve Quantity"
        Me.lblTray3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblActiveArea
        '
        Me.lblActiveArea.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblActiveArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActiveArea.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActiveArea.ForeColor = System.Drawing.Color.Black
        Me.lblActiveArea.Location = New System.Drawing.Point(8, 168)
        Me.lblActiveArea.Name = "lblActiveArea"
        Me.lblActiveArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblActiveArea.Size = New System.Drawing.Size(119, 17)
        Me.lblActiveArea.TabIndex = 128
        Me.lblActiveArea.Text = "Active Area"
        '
        'lblValveInfo
        '
        Me.lblValveInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblValveInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValveInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValveInfo.ForeColor = System.Drawing.Color.Black
        Me.lblValveInfo.Location = New System.Drawing.Point(8, 72)
        Me.lblValveInfo.Name = "lblValveInfo"
        Me.lblValveInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValveInfo.Size = New System.Drawing.Size(119, 17)
        Me.lblValveInfo.TabIndex = 127
        Me.lblValveInfo.Text = "Tray Information"
        '
        'lblTray9
        '
        Me.lblTray9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTray9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTray9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTray9.ForeColor = System.Drawing.Color.Black
        Me.lblTray9.Location = New System.Drawing.Point(8, 192)
        Me.lblTray9.Name = "lblTray9"
        Me.lblTray9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTray9.Size = New System.Drawing.Size(73, 17)
        Me.lblTray9.TabIndex = 61
        Me.lblTray9.Text = "Valve Type"
        Me.lblTray9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTrayUnits1
        '
        Me.lblTrayUnits1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayUnits1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayUnits1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayUnits1.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblTrayUnits1.Location = New System.Drawing.Point(184, 232)
        Me.lblTrayUnits1.Name = "lblTrayUnits1"
        Me.lblTrayUnits1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayUnits1.Size = New System.Drawing.Size(41, 17)
        Me.lblTrayUnits1.TabIndex = 60
        Me.lblTrayUnits1.Text = "#/m^2"
        '
        'lblTrayUnits0
        '
        Me.lblTrayUnits0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayUnits0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayUnits0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayUnits0.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblTrayUnits0.Location = New System.Drawing.Point(192, 123)
        Me.lblTrayUnits0.Name = "lblTrayUnits0"
        Me.lblTrayUnits0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayUnits0.Size = New System.Drawing.Size(25, 17)
        Me.lblTrayUnits0.TabIndex = 59
        Me.lblTrayUnits0.Text = "m"
        '
        'lblTray2
        '
        Me.lblTray2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTray2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTray2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTray2.ForeColor = System.Drawing.Color.Black
        Me.lblTray2.Location = New System.Drawing.Point(4, 144)
        Me.lblTray2.Name = "lblTray2"
        Me.lblTray2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTray2.Size = New System.Drawing.Size(114, 17)
        Me.lblTray2.TabIndex = 58
        Me.lblTray2.Text = "Number of Passes"
        Me.lblTray2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTray1
        '
        Me.lblTray1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTray1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTray1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTray1.ForeColor = System.Drawing.Color.Black
        Me.lblTray1.Location = New System.Drawing.Point(0, 120)
        Me.lblTray1.Name = "lblTray1"
        Me.lblTray1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTray1.Size = New System.Drawing.Size(97, 17)
        Me.lblTray1.TabIndex = 57
        Me.lblTray1.Text = "Tower Diameter"
        Me.lblTray1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTray0
        '
        Me.lblTray0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTray0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTray0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTray0.ForeColor = System.Drawing.Color.Black
        Me.lblTray0.Location = New System.Drawing.Point(8, 96)
        Me.lblTray0.Name = "lblTray0"
        Me.lblTray0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTray0.Size = New System.Drawing.Size(73, 17)
        Me.lblTray0.TabIndex = 56
        Me.lblTray0.Text = "Tray Type"
        Me.lblTray0.TextAlign = System.Drawing.ContentAlignment.TopRight
    End Sub

End Class
