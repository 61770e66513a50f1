Namespace OBDEFEN54
Partial Class frmQuotesXL
	Inherits System.Windows.Forms.Form
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart2()
        Me.lblCustomer19.Name = "lblCustomer19"
        Me.lblCustomer19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomer19.Size = New System.Drawing.Size(128, 20)
        Me.lblCustomer19.TabIndex = 222
        Me.lblCustomer19.Tag = "19"
        Me.lblCustomer19.Text = "Customer"
        Me.lblCustomer19.Visible = False
        '
        'lblCustomer20
        '
        Me.lblCustomer20.BackColor = System.Drawing.Color.White
        Me.lblCustomer20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCustomer20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomer20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCustomer20.Location = New System.Drawing.Point(240, 440)
        Me.lblCustomer20.Name = "lblCustomer20"
        Me.lblCustomer20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomer20.Size = New System.Drawing.Size(128, 20)
        Me.lblCustomer20.TabIndex = 223
        Me.lblCustomer20.Tag = "20"
        Me.lblCustomer20.Text = "Customer"
        Me.lblCustomer20.Visible = False
        '
        'lblCustomer21
        '
        Me.lblCustomer21.BackColor = System.Drawing.Color.White
        Me.lblCustomer21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCustomer21.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomer21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCustomer21.Location = New System.Drawing.Point(240, 460)
        Me.lblCustomer21.Name = "lblCustomer21"
        Me.lblCustomer21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomer21.Size = New System.Drawing.Size(128, 20)
        Me.lblCustomer21.TabIndex = 224
        Me.lblCustomer21.Tag = "21"
        Me.lblCustomer21.Text = "Customer"
        Me.lblCustomer21.Visible = False
        '
        'lblCustomer22
        '
        Me.lblCustomer22.BackColor = System.Drawing.Color.White
        Me.lblCustomer22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCustomer22.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomer22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCustomer22.Location = New System.Drawing.Point(240, 480)
        Me.lblCustomer22.Name = "lblCustomer22"
        Me.lblCustomer22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomer22.Size = New System.Drawing.Size(128, 20)
        Me.lblCustomer22.TabIndex = 225
        Me.lblCustomer22.Tag = "22"
        Me.lblCustomer22.Text = "Customer"
        Me.lblCustomer22.Visible = False
        '
        'lblCustomer23
        '
        Me.lblCustomer23.BackColor = System.Drawing.Color.White
        Me.lblCustomer23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCustomer23.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomer23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCustomer23.Location = New System.Drawing.Point(240, 500)
        Me.lblCustomer23.Name = "lblCustomer23"
        Me.lblCustomer23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomer23.Size = New System.Drawing.Size(128, 20)
        Me.lblCustomer23.TabIndex = 226
        Me.lblCustomer23.Tag = "23"
        Me.lblCustomer23.Text = "Customer"
        Me.lblCustomer23.Visible = False
        '
        'lblCustomer24
        '
        Me.lblCustomer24.BackColor = System.Drawing.Color.White
        Me.lblCustomer24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCustomer24.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomer24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCustomer24.Location = New System.Drawing.Point(240, 520)
        Me.lblCustomer24.Name = "lblCustomer24"
        Me.lblCustomer24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomer24.Size = New System.Drawing.Size(128, 20)
        Me.lblCustomer24.TabIndex = 227
        Me.lblCustomer24.Tag = "24"
        Me.lblCustomer24.Text = "Customer"
        Me.lblCustomer24.Visible = False
        '
        'lblCustomer25
        '
        Me.lblCustomer25.BackColor = System.Drawing.Color.White
        Me.lblCustomer25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCustomer25.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomer25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCustomer25.Location = New System.Drawing.Point(240, 540)
        Me.lblCustomer25.Name = "lblCustomer25"
        Me.lblCustomer25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomer25.Size = New System.Drawing.Size(128, 20)
        Me.lblCustomer25.TabIndex = 228
        Me.lblCustomer25.Tag = "25"
        Me.lblCustomer25.Text = "Customer"
        Me.lblCustomer25.Visible = False
        '
        'lblCustomer26
        '
        Me.lblCustomer26.BackColor = System.Drawing.Color.White
        Me.lblCustomer26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCustomer26.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomer26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCustomer26.Location = New System.Drawing.Point(240, 560)
        Me.lblCustomer26.Name = "lblCustomer26"
        Me.lblCustomer26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomer26.Size = New System.Drawing.Size(128, 20)
        Me.lblCustomer26.TabIndex = 229
        Me.lblCustomer26.Tag = "26"
        Me.lblCustomer26.Text = "Customer"
        Me.lblCustomer26.Visible = False
        '
        'lblFile0
        '
        Me.lblFile0.BackColor = System.Drawing.Color.White
        Me.lblFile0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFile0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile0.Location = New System.Drawing.Point(8, 40)
        Me.lblFile0.Name = "lblFile0"
        Me.lblFile0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile0.Size = New System.Drawing.Size(232, 20)
        Me.lblFile0.TabIndex = 198
        Me.lblFile0.Tag = "0"
        Me.lblFile0.Text = "Quote"
        Me.lblFile0.Visible = False
        '
        'lblFile1
        '
        Me.lblFile1.BackColor = System.Drawing.Color.White
        Me.lblFile1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile1.Location = New System.Drawing.Point(8, 60)
        Me.lblFile1.Name = "lblFile1"
        Me.lblFile1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile1.Size = New System.Drawing.Size(232, 20)
        Me.lblFile1.TabIndex = 172
        Me.lblFile1.Tag = "1"
        Me.lblFile1.Text = "Quote"
        Me.lblFile1.Visible = False
        '
        'lblRevision0
        '
        Me.lblRevision0.BackColor = System.Drawing.Color.White
        Me.lblRevision0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision0.Location = New System.Drawing.Point(720, 40)
        Me.lblRevision0.Name = "lblRevision0"
        Me.lblRevision0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision0.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision0.TabIndex = 171
        Me.lblRevision0.Tag = "0"
        Me.lblRevision0.Text = "Rev"
        Me.lblRevision0.Visible = False
        '
        'lblRevision1
        '
        Me.lblRevision1.BackColor = System.Drawing.Color.White
        Me.lblRevision1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision1.Location = New System.Drawing.Point(720, 60)
        Me.lblRevision1.Name = "lblRevision1"
        Me.lblRevision1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision1.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision1.TabIndex = 170
        Me.lblRevision1.Tag = "1"
        Me.lblRevision1.Text = "Rev"
        Me.lblRevision1.Visible = False
        '
        'lblRevision2
        '
        Me.lblRevision2.BackColor = System.Drawing.Color.White
        Me.lblRevision2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision2.Location = New System.Drawing.Point(720, 80)
        Me.lblRevision2.Name = "lblRevision2"
        Me.lblRevision2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision2.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision2.TabIndex = 169
        Me.lblRevision2.Tag = "2"
        Me.lblRevision2.Text = "Rev"
        Me.lblRevision2.Visible = False
        '
        'lblRevision3
        '
        Me.lblRevision3.BackColor = System.Drawing.Color.White
        Me.lblRevision3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision3.Location = New System.Drawing.Point(720, 100)
        Me.lblRevision3.Name = "lblRevision3"
        Me.lblRevision3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision3.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision3.TabIndex = 168
        Me.lblRevision3.Tag = "3"
        Me.lblRevision3.Text = "Rev"
        Me.lblRevision3.Visible = False
        '
        'lblRevision4
        '
        Me.lblRevision4.BackColor = System.Drawing.Color.White
        Me.lblRevision4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision4.Location = New System.Drawing.Point(720, 120)
        Me.lblRevision4.Name = "lblRevision4"
        Me.lblRevision4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision4.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision4.TabIndex = 167
        Me.lblRevision4.Tag = "4"
        Me.lblRevision4.Text = "Rev"
        Me.lblRevision4.Visible = False
        '
        'lblRevision5
        '
        Me.lblRevision5.BackColor = System.Drawing.Color.White
        Me.lblRevision5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision5.Location = New System.Drawing.Point(720, 140)
        Me.lblRevision5.Name = "lblRevision5"
        Me.lblRevision5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision5.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision5.TabIndex = 166
        Me.lblRevision5.Tag = "5"
        Me.lblRevision5.Text = "Rev"
        Me.lblRevision5.Visible = False
        '
        'lblRevision6
        '
        Me.lblRevision6.BackColor = System.Drawing.Color.White
        Me.lblRevision6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision6.Location = New System.Drawing.Point(720, 160)
        Me.lblRevision6.Name = "lblRevision6"
        Me.lblRevision6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision6.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision6.TabIndex = 165
        Me.lblRevision6.Tag = "6"
        Me.lblRevision6.Text = "Rev"
        Me.lblRevision6.Visible = False
        '
        'lblRevision7
        '
        Me.lblRevision7.BackColor = System.Drawing.Color.White
        Me.lblRevision7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision7.Location = New System.Drawing.Point(720, 180)
        Me.lblRevision7.Name = "lblRevision7"
        Me.lblRevision7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision7.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision7.TabIndex = 164
        Me.lblRevision7.Tag = "7"
        Me.lblRevision7.Text = "Rev"
        Me.lblRevision7.Visible = False
        '
        'lblRevision8
        '
        Me.lblRevision8.BackColor = System.Drawing.Color.White
        Me.lblRevision8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision8.Location = New System.Drawing.Point(720, 200)
        Me.lblRevision8.Name = "lblRevision8"
        Me.lblRevision8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision8.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision8.TabIndex = 163
        Me.lblRevision8.Tag = "8"
        Me.lblRevision8.Text = "Rev"
        Me.lblRevision8.Visible = False
        '
        'lblRevision9
        '
        Me.lblRevision9.BackColor = System.Drawing.Color.White
        Me.lblRevision9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision9.Location = New System.Drawing.Point(720, 220)
        Me.lblRevision9.Name = "lblRevision9"
        Me.lblRevision9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision9.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision9.TabIndex = 162
        Me.lblRevision9.Tag = "9"
        Me.lblRevision9.Text = "Rev"
        Me.lblRevision9.Visible = False
        '
        'lblRevision10
        '
        Me.lblRevision10.BackColor = System.Drawing.Color.White
        Me.lblRevision10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision10.Location = New System.Drawing.Point(720, 240)
        Me.lblRevision10.Name = "lblRevision10"
        Me.lblRevision10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision10.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision10.TabIndex = 161
        Me.lblRevision10.Tag = "10"
        Me.lblRevision10.Text = "Rev"
        Me.lblRevision10.Visible = False
        '
        'lblRevision11
        '
        Me.lblRevision11.BackColor = System.Drawing.Color.White
        Me.lblRevision11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision11.Location = New System.Drawing.Point(720, 260)
        Me.lblRevision11.Name = "lblRevision11"
        Me.lblRevision11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision11.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision11.TabIndex = 160
        Me.lblRevision11.Tag = "11"
        Me.lblRevision11.Text = "Rev"
        Me.lblRevision11.Visible = False
        '
        'lblRevision12
        '
        Me.lblRevision12.BackColor = System.Drawing.Color.White
        Me.lblRevision12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision12.Location = New System.Drawing.Point(720, 280)
        Me.lblRevision12.Name = "lblRevision12"
        Me.lblRevision12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision12.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision12.TabIndex = 159
        Me.lblRevision12.Tag = "12"
        Me.lblRevision12.Text = "Rev"
        Me.lblRevision12.Visible = False
        '
        'lblRevision13
        '
        Me.lblRevision13.BackColor = System.Drawing.Color.White
        Me.lblRevision13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision13.Location = New System.Drawing.Point(720, 300)
        Me.lblRevision13.Name = "lblRevision13"
        Me.lblRevision13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision13.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision13.TabIndex = 158
        Me.lblRevision13.Tag = "13"
        Me.lblRevision13.Text = "Rev"
        Me.lblRevision13.Visible = False
        '
        'lblRevision14
        '
        Me.lblRevision14.BackColor = System.Drawing.Color.White
        Me.lblRevision14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision14.Location = New System.Drawing.Point(720, 320)
        Me.lblRevision14.Name = "lblRevision14"
        Me.lblRevision14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision14.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision14.TabIndex = 157
        Me.lblRevision14.Tag = "14"
        Me.lblRevision14.Text = "Rev"
        Me.lblRevision14.Visible = False
        '
        'lblRevision15
        '
        Me.lblRevision15.BackColor = System.Drawing.Color.White
        Me.lblRevision15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision15.Location = New System.Drawing.Point(720, 340)
        Me.lblRevision15.Name = "lblRevision15"
        Me.lblRevision15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision15.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision15.TabIndex = 156
        Me.lblRevision15.Tag = "15"
        Me.lblRevision15.Text = "Rev"
        Me.lblRevision15.Visible = False
        '
        'lblRevision16
        '
        Me.lblRevision16.BackColor = System.Drawing.Color.White
        Me.lblRevision16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision16.Location = New System.Drawing.Point(720, 360)
        Me.lblRevision16.Name = "lblRevision16"
        Me.lblRevision16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision16.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision16.TabIndex = 155
        Me.lblRevision16.Tag = "16"
        Me.lblRevision16.Text = "Rev"
        Me.lblRevision16.Visible = False
        '
        'lblRevision17
        '
        Me.lblRevision17.BackColor = System.Drawing.Color.White
        Me.lblRevision17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision17.Location = New System.Drawing.Point(720, 380)
        Me.lblRevision17.Name = "lblRevision17"
        Me.lblRevision17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision17.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision17.TabIndex = 154
        Me.lblRevision17.Tag = "17"
        Me.lblRevision17.Text = "Rev"
        Me.lblRevision17.Visible = False
        '
        'lblRevision18
        '
        Me.lblRevision18.BackColor = System.Drawing.Color.White
        Me.lblRevision18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision18.Location = New System.Drawing.Point(720, 400)
        Me.lblRevision18.Name = "lblRevision18"
        Me.lblRevision18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision18.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision18.TabIndex = 153
        Me.lblRevision18.Tag = "18"
        Me.lblRevision18.Text = "Rev"
        Me.lblRevision18.Visible = False
        '
        'lblRevision19
        '
        Me.lblRevision19.BackColor = System.Drawing.Color.White
        Me.lblRevision19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision19.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision19.Location = New System.Drawing.Point(720, 420)
        Me.lblRevision19.Name = "lblRevision19"
        Me.lblRevision19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision19.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision19.TabIndex = 152
        Me.lblRevision19.Tag = "19"
        Me.lblRevision19.Text = "Rev"
        Me.lblRevision19.Visible = False
        '
        'lblRevision20
        '
        Me.lblRevision20.BackColor = System.Drawing.Color.White
        Me.lblRevision20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision20.Location = New System.Drawing.Point(720, 440)
        Me.lblRevision20.Name = "lblRevision20"
        Me.lblRevision20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision20.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision20.TabIndex = 151
        Me.lblRevision20.Tag = "20"
        Me.lblRevision20.Text = "Rev"
        Me.lblRevision20.Visible = False
        '
        'lblRevision21
        '
        Me.lblRevision21.BackColor = System.Drawing.Color.White
        Me.lblRevision21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision21.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision21.Location = New System.Drawing.Point(720, 460)
        Me.lblRevision21.Name = "lblRevision21"
        Me.lblRevision21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision21.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision21.TabIndex = 150
        Me.lblRevision21.Tag = "21"
        Me.lblRevision21.Text = "Rev"
        Me.lblRevision21.Visible = False
        '
        'lblRevision22
        '
        Me.lblRevision22.BackColor = System.Drawing.Color.White
        Me.lblRevision22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision22.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision22.Location = New System.Drawing.Point(720, 480)
        Me.lblRevision22.Name = "lblRevision22"
        Me.lblRevision22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision22.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision22.TabIndex = 149
        Me.lblRevision22.Tag = "22"
        Me.lblRevision22.Text = "Rev"
        Me.lblRevision22.Visible = False
        '
        'lblRevision23
        '
        Me.lblRevision23.BackColor = System.Drawing.Color.White
        Me.lblRevision23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision23.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision23.Location = New System.Drawing.Point(720, 500)
        Me.lblRevision23.Name = "lblRevision23"
        Me.lblRevision23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision23.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision23.TabIndex = 148
        Me.lblRevision23.Tag = "23"
        Me.lblRevision23.Text = "Rev"
        Me.lblRevision23.Visible = False
        '
        'lblRevision24
        '
        Me.lblRevision24.BackColor = System.Drawing.Color.White
        Me.lblRevision24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision24.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision24.Location = New System.Drawing.Point(720, 520)
        Me.lblRevision24.Name = "lblRevision24"
        Me.lblRevision24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision24.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision24.TabIndex = 147
        Me.lblRevision24.Tag = "24"
        Me.lblRevision24.Text = "Rev"
        Me.lblRevision24.Visible = False
        '
        'lblRevision25
        '
        Me.lblRevision25.BackColor = System.Drawing.Color.White
        Me.lblRevision25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision25.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision25.Location = New System.Drawing.Point(720, 540)
        Me.lblRevision25.Name = "lblRevision25"
        Me.lblRevision25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision25.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision25.TabIndex = 146
        Me.lblRevision25.Tag = "25"
        Me.lblRevision25.Text = "Rev"
        Me.lblRevision25.Visible = False
        '
        'lblRevision26
        '
        Me.lblRevision26.BackColor = System.Drawing.Color.White
        Me.lblRevision26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRevision26.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRevision26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevision26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRevision26.Location = New System.Drawing.Point(720, 560)
        Me.lblRevision26.Name = "lblRevision26"
        Me.lblRevision26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRevision26.Size = New System.Drawing.Size(40, 20)
        Me.lblRevision26.TabIndex = 145
        Me.lblRevision26.Tag = "26"
        Me.lblRevision26.Text = "Rev"
        Me.lblRevision26.Visible = False
        '
        'lblTower0
        '
        Me.lblTower0.BackColor = System.Drawing.SystemColors.Window
        Me.lblTower0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower0.Location = New System.Drawing.Point(368, 40)
        Me.lblTower0.Name = "lblTower0"
        Me.lblTower0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower0.Size = New System.Drawing.Size(176, 20)
        Me.lblTower0.TabIndex = 144
        Me.lblTower0.Tag = "0"
        Me.lblTower0.Text = "Tower"
        Me.lblTower0.Visible = False
        '
        'lblTower1
        '
        Me.lblTower1.BackColor = System.Drawing.Color.White
        Me.lblTower1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower1.Location = New System.Drawing.Point(368, 60)
        Me.lblTower1.Name = "lblTower1"
        Me.lblTower1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower1.Size = New System.Drawing.Size(176, 20)
        Me.lblTower1.TabIndex = 143
        Me.lblTower1.Tag = "1"
        Me.lblTower1.Text = "Tower"
        Me.lblTower1.Visible = False
        '
        'lblTower2
        '
        Me.lblTower2.BackColor = System.Drawing.Color.White
        Me.lblTower2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower2.Location = New System.Drawing.Point(368, 80)
        Me.lblTower2.Name = "lblTower2"
        Me.lblTower2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower2.Size = New System.Drawing.Size(176, 20)
        Me.lblTower2.TabIndex = 142
        Me.lblTower2.Tag = "2"
        Me.lblTower2.Text = "Tower"
        Me.lblTower2.Visible = False
        '
        'lblTower3
        '
        Me.lblTower3.BackColor = System.Drawing.Color.White
        Me.lblTower3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower3.Location = New System.Drawing.Point(368, 100)
        Me.lblTower3.Name = "lblTower3"
        Me.lblTower3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower3.Size = New System.Drawing.Size(176, 20)
        Me.lblTower3.TabIndex = 141
        Me.lblTower3.Tag = "3"
        Me.lblTower3.Text = "Tower"
        Me.lblTower3.Visible = False
        '
        'lblTower4
        '
        Me.lblTower4.BackColor = System.Drawing.Color.White
        Me.lblTower4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower4.Location = New System.Drawing.Point(368, 120)
        Me.lblTower4.Name = "lblTower4"
        Me.lblTower4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower4.Size = New System.Drawing.Size(176, 20)
        Me.lblTower4.TabIndex = 140
        Me.lblTower4.Tag = "4"
        Me.lblTower4.Text = "Tower"
        Me.lblTower4.Visible = False
        '
        'lblTower5
        '
        Me.lblTower5.BackColor = System.Drawing.Color.White
        Me.lblTower5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower5.Location = New System.Drawing.Point(368, 140)
        Me.lblTower5.Name = "lblTower5"
        Me.lblTower5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower5.Size = New System.Drawing.Size(176, 20)
        Me.lblTower5.TabIndex = 139
        Me.lblTower5.Tag = "5"
        Me.lblTower5.Text = "Tower"
        Me.lblTower5.Visible = False
        '
        'lblTower6
        '
        Me.lblTower6.BackColor = System.Drawing.Color.White
        Me.lblTower6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower6.Location = New System.Drawing.Point(368, 160)
        Me.lblTower6.Name = "lblTower6"
        Me.lblTower6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower6.Size = New System.Drawing.Size(176, 20)
        Me.lblTower6.TabIndex = 138
        Me.lblTower6.Tag = "6"
        Me.lblTower6.Text = "Tower"
        Me.lblTower6.Visible = False
        '
        'lblTower7
        '
        Me.lblTower7.BackColor = System.Drawing.Color.White
        Me.lblTower7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower7.Location = New System.Drawing.Point(368, 180)
        Me.lblTower7.Name = "lblTower7"
        Me.lblTower7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower7.Size = New System.Drawing.Size(176, 20)
        Me.lblTower7.TabIndex = 137
        Me.lblTower7.Tag = "7"
        Me.lblTower7.Text = "Tower"
        Me.lblTower7.Visible = False
        '
        'lblTower8
        '
        Me.lblTower8.BackColor = System.Drawing.Color.White
        Me.lblTower8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower8.Location = New System.Drawing.Point(368, 200)
        Me.lblTower8.Name = "lblTower8"
        Me.lblTower8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower8.Size = New System.Drawing.Size(176, 20)
        Me.lblTower8.TabIndex = 136
        Me.lblTower8.Tag = "8"
        Me.lblTower8.Text = "Tower"
        Me.lblTower8.Visible = False
        '
        'lblTower9
        '
        Me.lblTower9.BackColor = System.Drawing.Color.White
        Me.lblTower9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower9.Location = New System.Drawing.Point(368, 220)
        Me.lblTower9.Name = "lblTower9"
        Me.lblTower9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower9.Size = New System.Drawing.Size(176, 20)
        Me.lblTower9.TabIndex = 135
        Me.lblTower9.Tag = "9"
        Me.lblTower9.Text = "Tower"
        Me.lblTower9.Visible = False
        '
        'lblTower10
        '
        Me.lblTower10.BackColor = System.Drawing.Color.White
        Me.lblTower10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower10.Location = New System.Drawing.Point(368, 240)
        Me.lblTower10.Name = "lblTower10"
        Me.lblTower10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower10.Size = New System.Drawing.Size(176, 20)
        Me.lblTower10.TabIndex = 134
        Me.lblTower10.Tag = "10"
        Me.lblTower10.Text = "Tower"
        Me.lblTower10.Visible = False
        '
        'lblTower11
        '
        Me.lblTower11.BackColor = System.Drawing.Color.White
        Me.lblTower11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower11.Location = New System.Drawing.Point(368, 260)
        Me.lblTower11.Name = "lblTower11"
        Me.lblTower11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower11.Size = New System.Drawing.Size(176, 20)
        Me.lblTower11.TabIndex = 133
        Me.lblTower11.Tag = "11"
        Me.lblTower11.Text = "Tower"
        Me.lblTower11.Visible = False
        '
        'lblTower12
        '
        Me.lblTower12.BackColor = System.Drawing.Color.White
        Me.lblTower12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower12.Location = New System.Drawing.Point(368, 280)
        Me.lblTower12.Name = "lblTower12"
        Me.lblTower12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower12.Size = New System.Drawing.Size(176, 20)
        Me.lblTower12.TabIndex = 132
        Me.lblTower12.Tag = "12"
        Me.lblTower12.Text = "Tower"
        Me.lblTower12.Visible = False
        '
        'lblTower13
        '
        Me.lblTower13.BackColor = System.Drawing.Color.White
        Me.lblTower13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower13.Location = New System.Drawing.Point(368, 300)
        Me.lblTower13.Name = "lblTower13"
        Me.lblTower13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower13.Size = New System.Drawing.Size(176, 20)
        Me.lblTower13.TabIndex = 131
        Me.lblTower13.Tag = "13"
        Me.lblTower13.Text = "Tower"
        Me.lblTower13.Visible = False
        '
        'lblTower14
        '
        Me.lblTower14.BackColor = System.Drawing.Color.White
        Me.lblTower14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower14.Location = New System.Drawing.Point(368, 320)
        Me.lblTower14.Name = "lblTower14"
        Me.lblTower14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower14.Size = New System.Drawing.Size(176, 20)
        Me.lblTower14.TabIndex = 130
        Me.lblTower14.Tag = "14"
        Me.lblTower14.Text = "Tower"
        Me.lblTower14.Visible = False
        '
        'lblTower15
        '
        Me.lblTower15.BackColor = System.Drawing.Color.White
        Me.lblTower15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower15.Location = New System.Drawing.Point(368, 340)
        Me.lblTower15.Name = "lblTower15"
        Me.lblTower15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower15.Size = New System.Drawing.Size(176, 20)
        Me.lblTower15.TabIndex = 129
        Me.lblTower15.Tag = "15"
        Me.lblTower15.Text = "Tower"
        Me.lblTower15.Visible = False
        '
        'lblTower16
        '
        Me.lblTower16.BackColor = System.Drawing.Color.White
        Me.lblTower16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower16.Location = New System.Drawing.Point(368, 360)
        Me.lblTower16.Name = "lblTower16"
        Me.lblTower16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower16.Size = New System.Drawing.Size(176, 20)
        Me.lblTower16.TabIndex = 128
        Me.lblTower16.Tag = "16"
        Me.lblTower16.Text = "Tower"
        Me.lblTower16.Visible = False
        '
        'lblTower17
        '
        Me.lblTower17.BackColor = System.Drawing.Color.White
        Me.lblTower17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower17.Location = New System.Drawing.Point(368, 380)
        Me.lblTower17.Name = "lblTower17"
        Me.lblTower17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower17.Size = New System.Drawing.Size(176, 20)
        Me.lblTower17.TabIndex = 127
        Me.lblTower17.Tag = "17"
        Me.lblTower17.Text = "Tower"
        Me.lblTower17.Visible = False
        '
        'lblTower18
        '
        Me.lblTower18.BackColor = System.Drawing.Color.White
        Me.lblTower18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower18.Location = New System.Drawing.Point(368, 400)
        Me.lblTower18.Name = "lblTower18"
        Me.lblTower18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower18.Size = New System.Drawing.Size(176, 20)
        Me.lblTower18.TabIndex = 126
        Me.lblTower18.Tag = "18"
        Me.lblTower18.Text = "Tower"
        Me.lblTower18.Visible = False
        '
        'lblTower19
        '
        Me.lblTower19.BackColor = System.Drawing.Color.White
        Me.lblTower19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower19.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower19.Location = New System.Drawing.Point(368, 420)
        Me.lblTower19.Name = "lblTower19"
        Me.lblTower19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower19.Size = New System.Drawing.Size(176, 20)
        Me.lblTower19.TabIndex = 125
        Me.lblTower19.Tag = "19"
        Me.lblTower19.Text = "Tower"
        Me.lblTower19.Visible = False
        '
        'lblTower20
        '
        Me.lblTower20.BackColor = System.Drawing.Color.White
        Me.lblTower20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower20.Location = New System.Drawing.Point(368, 440)
        Me.lblTower20.Name = "lblTower20"
        Me.lblTower20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower20.Size = New System.Drawing.Size(176, 20)
        Me.lblTower20.TabIndex = 124
        Me.lblTower20.Tag = "20"
        Me.lblTower20.Text = "Tower"
        Me.lblTower20.Visible = False
        '
        'lblTower21
        '
        Me.lblTower21.BackColor = System.Drawing.Color.White
        Me.lblTower21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower21.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower21.Location = New System.Drawing.Point(368, 460)
        Me.lblTower21.Name = "lblTower21"
        Me.lblTower21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower21.Size = New System.Drawing.Size(176, 20)
        Me.lblTower21.TabIndex = 123
        Me.lblTower21.Tag = "21"
        Me.lblTower21.Text = "Tower"
        Me.lblTower21.Visible = False
        '
        'lblTower22
        '
        Me.lblTower22.BackColor = System.Drawing.Color.White
        Me.lblTower22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower22.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower22.Location = New System.Drawing.Point(368, 480)
        Me.lblTower22.Name = "lblTower22"
        Me.lblTower22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower22.Size = New System.Drawing.Size(176, 20)
        Me.lblTower22.TabIndex = 122
        Me.lblTower22.Tag = "22"
        Me.lblTower22.Text = "Tower"
        Me.lblTower22.Visible = False
        '
        'lblTower23
        '
        Me.lblTower23.BackColor = System.Drawing.Color.White
        Me.lblTower23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower23.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower23.Location = New System.Drawing.Point(368, 500)
        Me.lblTower23.Name = "lblTower23"
        Me.lblTower23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower23.Size = New System.Drawing.Size(176, 20)
        Me.lblTower23.TabIndex = 121
        Me.lblTower23.Tag = "23"
        Me.lblTower23.Text = "Tower"
        Me.lblTower23.Visible = False
        '
        'lblTower24
        '
        Me.lblTower24.BackColor = System.Drawing.Color.White
        Me.lblTower24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower24.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower24.Location = New System.Drawing.Point(368, 520)
        Me.lblTower24.Name = "lblTower24"
        Me.lblTower24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower24.Size = New System.Drawing.Size(176, 20)
        Me.lblTower24.TabIndex = 120
        Me.lblTower24.Tag = "24"
        Me.lblTower24.Text = "Tower"
        Me.lblTower24.Visible = False
        '
        'lblTower25
        '
        Me.lblTower25.BackColor = System.Drawing.Color.White
        Me.lblTower25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower25.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower25.Location = New System.Drawing.Point(368, 540)
        Me.lblTower25.Name = "lblTower25"
        Me.lblTower25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower25.Size = New System.Drawing.Size(176, 20)
        Me.lblTower25.TabIndex = 119
        Me.lblTower25.Tag = "25"
        Me.lblTower25.Text = "Tower"
        Me.lblTower25.Visible = False
        '
        'lblTower26
        '
        Me.lblTower26.BackColor = System.Drawing.Color.White
        Me.lblTower26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTower26.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTower26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTower26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTower26.Location = New System.Drawing.Point(368, 560)
        Me.lblTower26.Name = "lblTower26"
        Me.lblTower26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTower26.Size = New System.Drawing.Size(176, 20)
        Me.lblTower26.TabIndex = 118
        Me.lblTower26.Tag = "26"
        Me.lblTower26.Text = "Tower"
        Me.lblTower26.Visible = False
        '
        'lblCase0
        '
        Me.lblCase0.BackColor = System.Drawing.SystemColors.Window
        Me.lblCase0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase0.Location = New System.Drawing.Point(544, 40)
        Me.lblCase0.Name = "lblCase0"
        Me.lblCase0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase0.Size = New System.Drawing.Size(176, 20)
        Me.lblCase0.TabIndex = 117
        Me.lblCase0.Tag = "0"
        Me.lblCase0.Text = "Case"
        Me.lblCase0.Visible = False
        '
        'lblCase1
        '
        Me.lblCase1.BackColor = System.Drawing.Color.White
        Me.lblCase1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase1.Location = New System.Drawing.Point(544, 60)
        Me.lblCase1.Name = "lblCase1"
        Me.lblCase1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase1.Size = New System.Drawing.Size(176, 20)
        Me.lblCase1.TabIndex = 116
        Me.lblCase1.Tag = "1"
        Me.lblCase1.Text = "Case"
        Me.lblCase1.Visible = False
        '
        'lblCase2
        '
        Me.lblCase2.BackColor = System.Drawing.Color.White
        Me.lblCase2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase2.Location = New System.Drawing.Point(544, 80)
        Me.lblCase2.Name = "lblCase2"
        Me.lblCase2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase2.Size = New System.Drawing.Size(176, 20)
        Me.lblCase2.TabIndex = 115
        Me.lblCase2.Tag = "2"
        Me.lblCase2.Text = "Case"
        Me.lblCase2.Visible = False
        '
        'lblCase3
        '
        Me.lblCase3.BackColor = System.Drawing.Color.White
        Me.lblCase3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase3.Location = New System.Drawing.Point(544, 100)
        Me.lblCase3.Name = "lblCase3"
        Me.lblCase3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase3.Size = New System.Drawing.Size(176, 20)
        Me.lblCase3.TabIndex = 114
        Me.lblCase3.Tag = "3"
        Me.lblCase3.Text = "Case"
        Me.lblCase3.Visible = False
        '
        'lblCase4
        '
        Me.lblCase4.BackColor = System.Drawing.Color.White
        Me.lblCase4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase4.Location = New System.Drawing.Point(544, 120)
        Me.lblCase4.Name = "lblCase4"
        Me.lblCase4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase4.Size = New System.Drawing.Size(176, 20)
        Me.lblCase4.TabIndex = 113
        Me.lblCase4.Tag = "4"
        Me.lblCase4.Text = "Case"
        Me.lblCase4.Visible = False
        '
        'lblCase5
        '
        Me.lblCase5.BackColor = System.Drawing.Color.White
        Me.lblCase5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase5.Location = New System.Drawing.Point(544, 140)
        Me.lblCase5.Name = "lblCase5"
        Me.lblCase5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase5.Size = New System.Drawing.Size(176, 20)
        Me.lblCase5.TabIndex = 112
        Me.lblCase5.Tag = "5"
        Me.lblCase5.Text = "Case"
        Me.lblCase5.Visible = False
        '
        'lblCase6
        '
        Me.lblCase6.BackColor = System.Drawing.Color.White
        Me.lblCase6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase6.Location = New System.Drawing.Point(544, 160)
        Me.lblCase6.Name = "lblCase6"
        Me.lblCase6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase6.Size = New System.Drawing.Size(176, 20)
        Me.lblCase6.TabIndex = 111
        Me.lblCase6.Tag = "6"
        Me.lblCase6.Text = "Case"
        Me.lblCase6.Visible = False
        '
        'lblCase7
        '
        Me.lblCase7.BackColor = System.Drawing.Color.White
        Me.lblCase7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase7.Location = New System.Drawing.Point(544, 180)
        Me.lblCase7.Name = "lblCase7"
        Me.lblCase7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase7.Size = New System.Drawing.Size(176, 20)
        Me.lblCase7.TabIndex = 110
        Me.lblCase7.Tag = "7"
        Me.lblCase7.Text = "Case"
        Me.lblCase7.Visible = False
        '
        'lblCase8
        '
        Me.lblCase8.BackColor = System.Drawing.Color.White
        Me.lblCase8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase8.Location = New System.Drawing.Point(544, 200)
        Me.lblCase8.Name = "lblCase8"
        Me.lblCase8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase8.Size = New System.Drawing.Size(176, 20)
        Me.lblCase8.TabIndex = 109
        Me.lblCase8.Tag = "8"
        Me.lblCase8.Text = "Case"
        Me.lblCase8.Visible = False
        '
        'lblCase9
        '
        Me.lblCase9.BackColor = System.Drawing.Color.White
        Me.lblCase9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase9.Location = New System.Drawing.Point(544, 220)
        Me.lblCase9.Name = "lblCase9"
        Me.lblCase9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase9.Size = New System.Drawing.Size(176, 20)
        Me.lblCase9.TabIndex = 108
        Me.lblCase9.Tag = "9"
        Me.lblCase9.Text = "Case"
        Me.lblCase9.Visible = False
        '
        'lblCase10
        '
        Me.lblCase10.BackColor = System.Drawing.Color.White
        Me.lblCase10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase10.ForeColor = System.Drawing.SystemColors.WindowText

    End Sub
	
End Class
End Namespace
