Partial Class frmPack
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPack))
        Me.btnC0Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture4.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture4.TabIndex = 1765
        Me.btnC0Picture4.Tag = "4"
        Me.btnC0Picture4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture4, "Click to see packing picture.")
        Me.btnC0Picture4.UseVisualStyleBackColor = False
        Me.btnC0Picture4.Visible = False
        '
        'btnC0Picture21
        '
        Me.btnC0Picture21.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture21.Image = CType(resources.GetObject("btnC0Picture21.Image"), System.Drawing.Image)
        Me.btnC0Picture21.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture21.Name = "btnC0Picture21"
        Me.btnC0Picture21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture21.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture21.TabIndex = 1782
        Me.btnC0Picture21.Tag = "21"
        Me.btnC0Picture21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture21, "Click to see packing picture.")
        Me.btnC0Picture21.UseVisualStyleBackColor = False
        Me.btnC0Picture21.Visible = False
        '
        'btnC0Picture20
        '
        Me.btnC0Picture20.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture20.Image = CType(resources.GetObject("btnC0Picture20.Image"), System.Drawing.Image)
        Me.btnC0Picture20.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture20.Name = "btnC0Picture20"
        Me.btnC0Picture20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture20.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture20.TabIndex = 1781
        Me.btnC0Picture20.Tag = "20"
        Me.btnC0Picture20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture20, "Click to see packing picture.")
        Me.btnC0Picture20.UseVisualStyleBackColor = False
        Me.btnC0Picture20.Visible = False
        '
        'btnC0Picture3
        '
        Me.btnC0Picture3.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture3.Image = CType(resources.GetObject("btnC0Picture3.Image"), System.Drawing.Image)
        Me.btnC0Picture3.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture3.Name = "btnC0Picture3"
        Me.btnC0Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture3.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture3.TabIndex = 1764
        Me.btnC0Picture3.Tag = "3"
        Me.btnC0Picture3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture3, "Click to see packing picture.")
        Me.btnC0Picture3.UseVisualStyleBackColor = False
        Me.btnC0Picture3.Visible = False
        '
        'btnC1Picture21
        '
        Me.btnC1Picture21.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture21.Image = CType(resources.GetObject("btnC1Picture21.Image"), System.Drawing.Image)
        Me.btnC1Picture21.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture21.Name = "btnC1Picture21"
        Me.btnC1Picture21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture21.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture21.TabIndex = 1786
        Me.btnC1Picture21.Tag = "21"
        Me.btnC1Picture21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture21, "Click to see packing picture.")
        Me.btnC1Picture21.UseVisualStyleBackColor = False
        Me.btnC1Picture21.Visible = False
        '
        'btnC1Picture20
        '
        Me.btnC1Picture20.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture20.Image = CType(resources.GetObject("btnC1Picture20.Image"), System.Drawing.Image)
        Me.btnC1Picture20.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture20.Name = "btnC1Picture20"
        Me.btnC1Picture20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture20.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture20.TabIndex = 1785
        Me.btnC1Picture20.Tag = "20"
        Me.btnC1Picture20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture20, "Click to see packing picture.")
        Me.btnC1Picture20.UseVisualStyleBackColor = False
        Me.btnC1Picture20.Visible = False
        '
        'btnC1Picture3
        '
        Me.btnC1Picture3.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture3.Image = CType(resources.GetObject("btnC1Picture3.Image"), System.Drawing.Image)
        Me.btnC1Picture3.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture3.Name = "btnC1Picture3"
        Me.btnC1Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture3.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture3.TabIndex = 1778
        Me.btnC1Picture3.Tag = "3"
        Me.btnC1Picture3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture3, "Click to see packing picture.")
        Me.btnC1Picture3.UseVisualStyleBackColor = False
        Me.btnC1Picture3.Visible = False
        '
        'btnC1Picture19
        '
        Me.btnC1Picture19.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture19.Image = CType(resources.GetObject("btnC1Picture19.Image"), System.Drawing.Image)
        Me.btnC1Picture19.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture19.Name = "btnC1Picture19"
        Me.btnC1Picture19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture19.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture19.TabIndex = 1784
        Me.btnC1Picture19.Tag = "19"
        Me.btnC1Picture19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture19, "Click to see packing picture.")
        Me.btnC1Picture19.UseVisualStyleBackColor = False
        Me.btnC1Picture19.Visible = False
        '
        'btnC1Picture15
        '
        Me.btnC1Picture15.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture15.Image = CType(resources.GetObject("btnC1Picture15.Image"), System.Drawing.Image)
        Me.btnC1Picture15.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture15.Name = "btnC1Picture15"
        Me.btnC1Picture15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture15.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture15.TabIndex = 1780
        Me.btnC1Picture15.Tag = "15"
        Me.btnC1Picture15.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture15, "Click to see packing picture.")
        Me.btnC1Picture15.UseVisualStyleBackColor = False
        Me.btnC1Picture15.Visible = False
        '
        'btnC1Picture18
        '
        Me.btnC1Picture18.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture18.Image = CType(resources.GetObject("btnC1Picture18.Image"), System.Drawing.Image)
        Me.btnC1Picture18.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture18.Name = "btnC1Picture18"
        Me.btnC1Picture18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture18.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture18.TabIndex = 1783
        Me.btnC1Picture18.Tag = "18"
        Me.btnC1Picture18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture18, "Click to see packing picture.")
        Me.btnC1Picture18.UseVisualStyleBackColor = False
        Me.btnC1Picture18.Visible = False
        '
        'btnC1Picture2
        '
        Me.btnC1Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture2.Image = CType(resources.GetObject("btnC1Picture2.Image"), System.Drawing.Image)
        Me.btnC1Picture2.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture2.Name = "btnC1Picture2"
        Me.btnC1Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture2.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture2.TabIndex = 1767
        Me.btnC1Picture2.Tag = "2"
        Me.btnC1Picture2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture2, "Click to see packing picture.")
        Me.btnC1Picture2.UseVisualStyleBackColor = False
        Me.btnC1Picture2.Visible = False
        '
        'btnC1Picture17
        '
        Me.btnC1Picture17.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture17.Image = CType(resources.GetObject("btnC1Picture17.Image"), System.Drawing.Image)
        Me.btnC1Picture17.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture17.Name = "btnC1Picture17"
        Me.btnC1Picture17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture17.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture17.TabIndex = 1782
        Me.btnC1Picture17.Tag = "17"
        Me.btnC1Picture17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture17, "Click to see packing picture.")
        Me.btnC1Picture17.UseVisualStyleBackColor = False
        Me.btnC1Picture17.Visible = False
        '
        'btnC1Picture16
        '
        Me.btnC1Picture16.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture16.Image = CType(resources.GetObject("btnC1Picture16.Image"), System.Drawing.Image)
        Me.btnC1Picture16.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture16.Name = "btnC1Picture16"
        Me.btnC1Picture16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture16.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture16.TabIndex = 1781
        Me.btnC1Picture16.Tag = "16"
        Me.btnC1Picture16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture16, "Click to see packing picture.")
        Me.btnC1Picture16.UseVisualStyleBackColor = False
        Me.btnC1Picture16.Visible = False
        '
        'btnC1Picture7
        '
        Me.btnC1Picture7.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture7.Image = CType(resources.GetObject("btnC1Picture7.Image"), System.Drawing.Image)
        Me.btnC1Picture7.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture7.Name = "btnC1Picture7"
        Me.btnC1Picture7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture7.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture7.TabIndex = 1777
        Me.btnC1Picture7.Tag = "7"
        Me.btnC1Picture7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture7, "Click to see packing picture.")
        Me.btnC1Picture7.UseVisualStyleBackColor = False
        Me.btnC1Picture7.Visible = False
        '
        'btnC1Picture6
        '
        Me.btnC1Picture6.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture6.Image = CType(resources.GetObject("btnC1Picture6.Image"), System.Drawing.Image)
        Me.btnC1Picture6.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture6.Name = "btnC1Picture6"
        Me.btnC1Picture6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture6.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture6.TabIndex = 1776
        Me.btnC1Picture6.Tag = "6"
        Me.btnC1Picture6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture6, "Click to see packing picture.")
        Me.btnC1Picture6.UseVisualStyleBackColor = False
        Me.btnC1Picture6.Visible = False
        '
        'btnC1Picture13
        '
        Me.btnC1Picture13.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture13.Image = CType(resources.GetObject("btnC1Picture13.Image"), System.Drawing.Image)
        Me.btnC1Picture13.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture13.Name = "btnC1Picture13"
        Me.btnC1Picture13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture13.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture13.TabIndex = 1775
        Me.btnC1Picture13.Tag = "13"
        Me.btnC1Picture13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture13, "Click to see packing picture.")
        Me.btnC1Picture13.UseVisualStyleBackColor = False
        Me.btnC1Picture13.Visible = False
        '
        'btnC1Picture10
        '
        Me.btnC1Picture10.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture10.Image = CType(resources.GetObject("btnC1Picture10.Image"), System.Drawing.Image)
        Me.btnC1Picture10.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture10.Name = "btnC1Picture10"
        Me.btnC1Picture10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture10.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture10.TabIndex = 1774
        Me.btnC1Picture10.Tag = "10"
        Me.btnC1Picture10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture10, "Click to see packing picture.")
        Me.btnC1Picture10.UseVisualStyleBackColor = False
        Me.btnC1Picture10.Visible = False
        '
        'btnC1Picture8
        '
        Me.btnC1Picture8.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture8.Image = CType(resources.GetObject("btnC1Picture8.Image"), System.Drawing.Image)
        Me.btnC1Picture8.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture8.Name = "btnC1Picture8"
        Me.btnC1Picture8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture8.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture8.TabIndex = 1773
        Me.btnC1Picture8.Tag = "8"
        Me.btnC1Picture8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture8, "Click to see packing picture.")
        Me.btnC1Picture8.UseVisualStyleBackColor = False
        Me.btnC1Picture8.Visible = False
        '
        'btnC1Picture11
        '
        Me.btnC1Picture11.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture11.Image = CType(resources.GetObject("btnC1Picture11.Image"), System.Drawing.Image)
        Me.btnC1Picture11.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture11.Name = "btnC1Picture11"
        Me.btnC1Picture11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture11.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture11.TabIndex = 1772
        Me.btnC1Picture11.Tag = "11"
        Me.btnC1Picture11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture11, "Click to see packing picture.")
        Me.btnC1Picture11.UseVisualStyleBackColor = False
        Me.btnC1Picture11.Visible = False
        '
        'btnC1Picture12
        '
        Me.btnC1Picture12.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture12.Image = CType(resources.GetObject("btnC1Picture12.Image"), System.Drawing.Image)
        Me.btnC1Picture12.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture12.Name = "btnC1Picture12"
        Me.btnC1Picture12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture12.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture12.TabIndex = 1771
        Me.btnC1Picture12.Tag = "12"
        Me.btnC1Picture12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture12, "Click to see packing picture.")
        Me.btnC1Picture12.UseVisualStyleBackColor = False
        Me.btnC1Picture12.Visible = False
        '
        'btnC1Picture9
        '
        Me.btnC1Picture9.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture9.Image = CType(resources.GetObject("btnC1Picture9.Image"), System.Drawing.Image)
        Me.btnC1Picture9.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture9.Name = "btnC1Picture9"
        Me.btnC1Picture9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture9.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture9.TabIndex = 1770
        Me.btnC1Picture9.Tag = "9"
        Me.btnC1Picture9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture9, "Click to see packing picture.")
        Me.btnC1Picture9.UseVisualStyleBackColor = False
        Me.btnC1Picture9.Visible = False
        '
        'btnC1Picture5
        '
        Me.btnC1Picture5.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture5.Image = CType(resources.GetObject("btnC1Picture5.Image"), System.Drawing.Image)
        Me.btnC1Picture5.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture5.Name = "btnC1Picture5"
        Me.btnC1Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture5.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture5.TabIndex = 1769
        Me.btnC1Picture5.Tag = "5"
        Me.btnC1Picture5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture5, "Click to see packing picture.")
        Me.btnC1Picture5.UseVisualStyleBackColor = False
        Me.btnC1Picture5.Visible = False
        '
        'btnC1Picture1
        '
        Me.btnC1Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture1.Image = CType(resources.GetObject("btnC1Picture1.Image"), System.Drawing.Image)
        Me.btnC1Picture1.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture1.Name = "btnC1Picture1"
        Me.btnC1Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture1.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture1.TabIndex = 1766
        Me.btnC1Picture1.Tag = "1"
        Me.btnC1Picture1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture1, "Click to see packing picture.")
        Me.btnC1Picture1.UseVisualStyleBackColor = False
        Me.btnC1Picture1.Visible = False
        '
        'btnC1Picture0
        '
        Me.btnC1Picture0.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture0.Image = CType(resources.GetObject("btnC1Picture0.Image"), System.Drawing.Image)
        Me.btnC1Picture0.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture0.Name = "btnC1Picture0"
        Me.btnC1Picture0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture0.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture0.TabIndex = 1765
        Me.btnC1Picture0.Tag = "0"
        Me.btnC1Picture0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture0, "Click to see packing picture.")
        Me.btnC1Picture0.UseVisualStyleBackColor = False
        Me.btnC1Picture0.Visible = False
        '
        'btnC1Picture14
        '
        Me.btnC1Picture14.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture14.Image = CType(resources.GetObject("btnC1Picture14.Image"), System.Drawing.Image)
        Me.btnC1Picture14.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture14.Name = "btnC1Picture14"
        Me.btnC1Picture14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture14.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture14.TabIndex = 1779
        Me.btnC1Picture14.Tag = "14"
        Me.btnC1Picture14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture14, "Click to see packing picture.")
        Me.btnC1Picture14.UseVisualStyleBackColor = False
        Me.btnC1Picture14.Visible = False
        '
        'btnC1Picture4
        '
        Me.btnC1Picture4.BackColor = System.Drawing.SystemColors.Control
        Me.btnC1Picture4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC1Picture4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC1Picture4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC1Picture4.Image = CType(resources.GetObject("btnC1Picture4.Image"), System.Drawing.Image)
        Me.btnC1Picture4.Location = New System.Drawing.Point(0, 208)
        Me.btnC1Picture4.Name = "btnC1Picture4"
        Me.btnC1Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC1Picture4.Size = New System.Drawing.Size(58, 49)
        Me.btnC1Picture4.TabIndex = 1768
        Me.btnC1Picture4.Tag = "4"
        Me.btnC1Picture4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC1Picture4, "Click to see packing picture.")
        Me.btnC1Picture4.UseVisualStyleBackColor = False
        Me.btnC1Picture4.Visible = False
        '
        'btnC2Picture21
        '
        Me.btnC2Picture21.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture21.Image = CType(resources.GetObject("btnC2Picture21.Image"), System.Drawing.Image)
        Me.btnC2Picture21.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture21.Name = "btnC2Picture21"
        Me.btnC2Picture21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture21.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture21.TabIndex = 1785
        Me.btnC2Picture21.Tag = "21"
        Me.btnC2Picture21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture21, "Click to see packing picture.")
        Me.btnC2Picture21.UseVisualStyleBackColor = False
        Me.btnC2Picture21.Visible = False
        '
        'btnC2Picture20
        '
        Me.btnC2Picture20.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture20.Image = CType(resources.GetObject("btnC2Picture20.Image"), System.Drawing.Image)
        Me.btnC2Picture20.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture20.Name = "btnC2Picture20"
        Me.btnC2Picture20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture20.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture20.TabIndex = 1784
        Me.btnC2Picture20.Tag = "20"
        Me.btnC2Picture20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture20, "Click to see packing picture.")
        Me.btnC2Picture20.UseVisualStyleBackColor = False
        Me.btnC2Picture20.Visible = False
        '
        'btnC2Picture3
        '
        Me.btnC2Picture3.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture3.Image = CType(resources.GetObject("btnC2Picture3.Image"), System.Drawing.Image)
        Me.btnC2Picture3.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture3.Name = "btnC2Picture3"
        Me.btnC2Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture3.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture3.TabIndex = 1777
        Me.btnC2Picture3.Tag = "3"
        Me.btnC2Picture3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture3, "Click to see packing picture.")
        Me.btnC2Picture3.UseVisualStyleBackColor = False
        Me.btnC2Picture3.Visible = False
        '
        'btnC2Picture19
        '
        Me.btnC2Picture19.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture19.Image = CType(resources.GetObject("btnC2Picture19.Image"), System.Drawing.Image)
        Me.btnC2Picture19.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture19.Name = "btnC2Picture19"
        Me.btnC2Picture19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture19.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture19.TabIndex = 1783
        Me.btnC2Picture19.Tag = "19"
        Me.btnC2Picture19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture19, "Click to see packing picture.")
        Me.btnC2Picture19.UseVisualStyleBackColor = False
        Me.btnC2Picture19.Visible = False
        '
        'btnC2Picture15
        '
        Me.btnC2Picture15.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture15.Image = CType(resources.GetObject("btnC2Picture15.Image"), System.Drawing.Image)
        Me.btnC2Picture15.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture15.Name = "btnC2Picture15"
        Me.btnC2Picture15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture15.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture15.TabIndex = 1779
        Me.btnC2Picture15.Tag = "15"
        Me.btnC2Picture15.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture15, "Click to see packing picture.")
        Me.btnC2Picture15.UseVisualStyleBackColor = False
        Me.btnC2Picture15.Visible = False
        '
        'btnC2Picture18
        '
        Me.btnC2Picture18.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture18.Image = CType(resources.GetObject("btnC2Picture18.Image"), System.Drawing.Image)
        Me.btnC2Picture18.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture18.Name = "btnC2Picture18"
        Me.btnC2Picture18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture18.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture18.TabIndex = 1782
        Me.btnC2Picture18.Tag = "18"
        Me.btnC2Picture18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture18, "Click to see packing picture.")
        Me.btnC2Picture18.UseVisualStyleBackColor = False
        Me.btnC2Picture18.Visible = False
        '
        'btnC2Picture2
        '
        Me.btnC2Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture2.Image = CType(resources.GetObject("btnC2Picture2.Image"), System.Drawing.Image)
        Me.btnC2Picture2.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture2.Name = "btnC2Picture2"
        Me.btnC2Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture2.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture2.TabIndex = 1766
        Me.btnC2Picture2.Tag = "2"
        Me.btnC2Picture2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture2, "Click to see packing picture.")
        Me.btnC2Picture2.UseVisualStyleBackColor = False
        Me.btnC2Picture2.Visible = False
        '
        'btnC2Picture0
        '
        Me.btnC2Picture0.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture0.Image = CType(resources.GetObject("btnC2Picture0.Image"), System.Drawing.Image)
        Me.btnC2Picture0.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture0.Name = "btnC2Picture0"
        Me.btnC2Picture0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture0.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture0.TabIndex = 1764
        Me.btnC2Picture0.Tag = "0"
        Me.btnC2Picture0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture0, "Click to see packing picture.")
        Me.btnC2Picture0.UseVisualStyleBackColor = False
        Me.btnC2Picture0.Visible = False
        '
        'btnC2Picture4
        '
        Me.btnC2Picture4.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture4.Image = CType(resources.GetObject("btnC2Picture4.Image"), System.Drawing.Image)
        Me.btnC2Picture4.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture4.Name = "btnC2Picture4"
        Me.btnC2Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture4.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture4.TabIndex = 1767
        Me.btnC2Picture4.Tag = "4"
        Me.btnC2Picture4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture4, "Click to see packing picture.")
        Me.btnC2Picture4.UseVisualStyleBackColor = False
        Me.btnC2Picture4.Visible = False
        '
        'btnC2Picture17
        '
        Me.btnC2Picture17.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture17.Image = CType(resources.GetObject("btnC2Picture17.Image"), System.Drawing.Image)
        Me.btnC2Picture17.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture17.Name = "btnC2Picture17"
        Me.btnC2Picture17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture17.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture17.TabIndex = 1781
        Me.btnC2Picture17.Tag = "17"
        Me.btnC2Picture17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture17, "Click to see packing picture.")
        Me.btnC2Picture17.UseVisualStyleBackColor = False
        Me.btnC2Picture17.Visible = False
        '
        'btnC2Picture1
        '
        Me.btnC2Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture1.Image = CType(resources.GetObject("btnC2Picture1.Image"), System.Drawing.Image)
        Me.btnC2Picture1.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture1.Name = "btnC2Picture1"
        Me.btnC2Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture1.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture1.TabIndex = 1765
        Me.btnC2Picture1.Tag = "1"
        Me.btnC2Picture1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture1, "Click to see packing picture.")
        Me.btnC2Picture1.UseVisualStyleBackColor = False
        Me.btnC2Picture1.Visible = False
        '
        'btnC2Picture16
        '
        Me.btnC2Picture16.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture16.Image = CType(resources.GetObject("btnC2Picture16.Image"), System.Drawing.Image)
        Me.btnC2Picture16.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture16.Name = "btnC2Picture16"
        Me.btnC2Picture16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture16.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture16.TabIndex = 1780
        Me.btnC2Picture16.Tag = "16"
        Me.btnC2Picture16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture16, "Click to see packing picture.")
        Me.btnC2Picture16.UseVisualStyleBackColor = False
        Me.btnC2Picture16.Visible = False
        '
        'btnC2Picture14
        '
        Me.btnC2Picture14.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture14.Image = CType(resources.GetObject("btnC2Picture14.Image"), System.Drawing.Image)
        Me.btnC2Picture14.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture14.Name = "btnC2Picture14"
        Me.btnC2Picture14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture14.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture14.TabIndex = 1778
        Me.btnC2Picture14.Tag = "14"
        Me.btnC2Picture14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture14, "Click to see packing picture.")
        Me.btnC2Picture14.UseVisualStyleBackColor = False
        Me.btnC2Picture14.Visible = False
        '
        'btnC2Picture7
        '
        Me.btnC2Picture7.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture7.Image = CType(resources.GetObject("btnC2Picture7.Image"), System.Drawing.Image)
        Me.btnC2Picture7.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture7.Name = "btnC2Picture7"
        Me.btnC2Picture7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture7.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture7.TabIndex = 1776
        Me.btnC2Picture7.Tag = "7"
        Me.btnC2Picture7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture7, "Click to see packing picture.")
        Me.btnC2Picture7.UseVisualStyleBackColor = False
        Me.btnC2Picture7.Visible = False
        '
        'btnC2Picture6
        '
        Me.btnC2Picture6.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture6.Image = CType(resources.GetObject("btnC2Picture6.Image"), System.Drawing.Image)
        Me.btnC2Picture6.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture6.Name = "btnC2Picture6"
        Me.btnC2Picture6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture6.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture6.TabIndex = 1775
        Me.btnC2Picture6.Tag = "6"
        Me.btnC2Picture6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture6, "Click to see packing picture.")
        Me.btnC2Picture6.UseVisualStyleBackColor = False
        Me.btnC2Picture6.Visible = False
        '
        'btnC2Picture13
        '
        Me.btnC2Picture13.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture13.Image = CType(resources.GetObject("btnC2Picture13.Image"), System.Drawing.Image)
        Me.btnC2Picture13.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture13.Name = "btnC2Picture13"
        Me.btnC2Picture13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture13.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture13.TabIndex = 1774
        Me.btnC2Picture13.Tag = "13"
        Me.btnC2Picture13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture13, "Click to see packing picture.")
        Me.btnC2Picture13.UseVisualStyleBackColor = False
        Me.btnC2Picture13.Visible = False
        '
        'btnC2Picture10
        '
        Me.btnC2Picture10.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture10.Image = CType(resources.GetObject("btnC2Picture10.Image"), System.Drawing.Image)
        Me.btnC2Picture10.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture10.Name = "btnC2Picture10"
        Me.btnC2Picture10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture10.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture10.TabIndex = 1773
        Me.btnC2Picture10.Tag = "10"
        Me.btnC2Picture10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture10, "Click to see packing picture.")
        Me.btnC2Picture10.UseVisualStyleBackColor = False
        Me.btnC2Picture10.Visible = False
        '
        'btnC2Picture8
        '
        Me.btnC2Picture8.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture8.Image = CType(resources.GetObject("btnC2Picture8.Image"), System.Drawing.Image)
        Me.btnC2Picture8.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture8.Name = "btnC2Picture8"
        Me.btnC2Picture8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture8.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture8.TabIndex = 1772
        Me.btnC2Picture8.Tag = "8"
        Me.btnC2Picture8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture8, "Click to see packing picture.")
        Me.btnC2Picture8.UseVisualStyleBackColor = False
        Me.btnC2Picture8.Visible = False
        '
        'btnC2Picture11
        '
        Me.btnC2Picture11.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture11.Image = CType(resources.GetObject("btnC2Picture11.Image"), System.Drawing.Image)
        Me.btnC2Picture11.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture11.Name = "btnC2Picture11"
        Me.btnC2Picture11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture11.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture11.TabIndex = 1771
        Me.btnC2Picture11.Tag = "11"
        Me.btnC2Picture11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture11, "Click to see packing picture.")
        Me.btnC2Picture11.UseVisualStyleBackColor = False
        Me.btnC2Picture11.Visible = False
        '
        'btnC2Picture12
        '
        Me.btnC2Picture12.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture12.Image = CType(resources.GetObject("btnC2Picture12.Image"), System.Drawing.Image)
        Me.btnC2Picture12.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture12.Name = "btnC2Picture12"
        Me.btnC2Picture12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture12.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture12.TabIndex = 1770
        Me.btnC2Picture12.Tag = "12"
        Me.btnC2Picture12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture12, "Click to see packing picture.")
        Me.btnC2Picture12.UseVisualStyleBackColor = False
        Me.btnC2Picture12.Visible = False
        '
        'btnC2Picture5
        '
        Me.btnC2Picture5.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture5.Image = CType(resources.GetObject("btnC2Picture5.Image"), System.Drawing.Image)
        Me.btnC2Picture5.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture5.Name = "btnC2Picture5"
        Me.btnC2Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture5.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture5.TabIndex = 1768
        Me.btnC2Picture5.Tag = "5"
        Me.btnC2Picture5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture5, "Click to see packing picture.")
        Me.btnC2Picture5.UseVisualStyleBackColor = False
        Me.btnC2Picture5.Visible = False
        '
        'btnC3Picture21
        '
        Me.btnC3Picture21.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture21.Image = CType(resources.GetObject("btnC3Picture21.Image"), System.Drawing.Image)
        Me.btnC3Picture21.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture21.Name = "btnC3Picture21"
        Me.btnC3Picture21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture21.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture21.TabIndex = 1782
        Me.btnC3Picture21.Tag = "21"
        Me.btnC3Picture21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture21, "Click to see packing picture.")
        Me.btnC3Picture21.UseVisualStyleBackColor = False
        Me.btnC3Picture21.Visible = False
        '
        'btnC3Picture20
        '
        Me.btnC3Picture20.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture20.Image = CType(resources.GetObject("btnC3Picture20.Image"), System.Drawing.Image)
        Me.btnC3Picture20.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture20.Name = "btnC3Picture20"
        Me.btnC3Picture20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture20.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture20.TabIndex = 1781
        Me.btnC3Picture20.Tag = "20"
        Me.btnC3Picture20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture20, "Click to see packing picture.")
        Me.btnC3Picture20.UseVisualStyleBackColor = False
        Me.btnC3Picture20.Visible = False
        '
        'btnC3Picture3
        '
        Me.btnC3Picture3.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture3.Image = CType(resources.GetObject("btnC3Picture3.Image"), System.Drawing.Image)
        Me.btnC3Picture3.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture3.Name = "btnC3Picture3"
        Me.btnC3Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture3.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture3.TabIndex = 1774
        Me.btnC3Picture3.Tag = "3"
        Me.btnC3Picture3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture3, "Click to see packing picture.")
        Me.btnC3Picture3.UseVisualStyleBackColor = False
        Me.btnC3Picture3.Visible = False
        '
        'btnC3Picture19
        '
        Me.btnC3Picture19.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture19.Image = CType(resources.GetObject("btnC3Picture19.Image"), System.Drawing.Image)
        Me.btnC3Picture19.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture19.Name = "btnC3Picture19"
        Me.btnC3Picture19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture19.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture19.TabIndex = 1780
        Me.btnC3Picture19.Tag = "19"
        Me.btnC3Picture19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture19, "Click to see packing picture.")
        Me.btnC3Picture19.UseVisualStyleBackColor = False
        Me.btnC3Picture19.Visible = False
        '
        'btnC3Picture15
        '
        Me.btnC3Picture15.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture15.Image = CType(resources.GetObject("btnC3Picture15.Image"), System.Drawing.Image)
        Me.btnC3Picture15.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture15.Name = "btnC3Picture15"
        Me.btnC3Picture15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture15.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture15.TabIndex = 1776
        Me.btnC3Picture15.Tag = "15"
        Me.btnC3Picture15.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture15, "Click to see packing picture.")
        Me.btnC3Picture15.UseVisualStyleBackColor = False
        Me.btnC3Picture15.Visible = False
        '
        'btnC3Picture18
        '
        Me.btnC3Picture18.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture18.Image = CType(resources.GetObject("btnC3Picture18.Image"), System.Drawing.Image)
        Me.btnC3Picture18.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture18.Name = "btnC3Picture18"
        Me.btnC3Picture18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture18.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture18.TabIndex = 1779
        Me.btnC3Picture18.Tag = "18"
        Me.btnC3Picture18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture18, "Click to see packing picture.")
        Me.btnC3Picture18.UseVisualStyleBackColor = False
        Me.btnC3Picture18.Visible = False
        '
        'btnC3Picture2
        '
        Me.btnC3Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture2.Image = CType(resources.GetObject("btnC3Picture2.Image"), System.Drawing.Image)
        Me.btnC3Picture2.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture2.Name = "btnC3Picture2"
        Me.btnC3Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture2.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture2.TabIndex = 1764
        Me.btnC3Picture2.Tag = "2"
        Me.btnC3Picture2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture2, "Click to see packing picture.")
        Me.btnC3Picture2.UseVisualStyleBackColor = False
        Me.btnC3Picture2.Visible = False
        '
        'btnC3Picture17
        '
        Me.btnC3Picture17.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture17.Image = CType(resources.GetObject("btnC3Picture17.Image"), System.Drawing.Image)
        Me.btnC3Picture17.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture17.Name = "btnC3Picture17"
        Me.btnC3Picture17.RightToLeft = System.Windows.Forms.RightToLeft.No

    End Sub

End Class
