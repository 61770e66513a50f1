Partial Class frmPack
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPack))
        Me.btnC3Picture17.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture17.TabIndex = 1778
        Me.btnC3Picture17.Tag = "17"
        Me.btnC3Picture17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture17, "Click to see packing picture.")
        Me.btnC3Picture17.UseVisualStyleBackColor = False
        Me.btnC3Picture17.Visible = False
        Me.btnC3Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture1.Image = CType(resources.GetObject("btnC3Picture1.Image"), System.Drawing.Image)
        Me.btnC3Picture1.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture1.Name = "btnC3Picture1"
        Me.btnC3Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture1.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture1.TabIndex = 1763
        Me.btnC3Picture1.Tag = "1"
        Me.btnC3Picture1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture1, "Click to see packing picture.")
        Me.btnC3Picture1.UseVisualStyleBackColor = False
        Me.btnC3Picture1.Visible = False
        Me.btnC3Picture16.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture16.Image = CType(resources.GetObject("btnC3Picture16.Image"), System.Drawing.Image)
        Me.btnC3Picture16.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture16.Name = "btnC3Picture16"
        Me.btnC3Picture16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture16.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture16.TabIndex = 1777
        Me.btnC3Picture16.Tag = "16"
        Me.btnC3Picture16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture16, "Click to see packing picture.")
        Me.btnC3Picture16.UseVisualStyleBackColor = False
        Me.btnC3Picture16.Visible = False
        Me.btnC3Picture14.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture14.Image = CType(resources.GetObject("btnC3Picture14.Image"), System.Drawing.Image)
        Me.btnC3Picture14.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture14.Name = "btnC3Picture14"
        Me.btnC3Picture14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture14.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture14.TabIndex = 1775
        Me.btnC3Picture14.Tag = "14"
        Me.btnC3Picture14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture14, "Click to see packing picture.")
        Me.btnC3Picture14.UseVisualStyleBackColor = False
        Me.btnC3Picture14.Visible = False
        Me.btnC3Picture7.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture7.Image = CType(resources.GetObject("btnC3Picture7.Image"), System.Drawing.Image)
        Me.btnC3Picture7.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture7.Name = "btnC3Picture7"
        Me.btnC3Picture7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture7.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture7.TabIndex = 1773
        Me.btnC3Picture7.Tag = "7"
        Me.btnC3Picture7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture7, "Click to see packing picture.")
        Me.btnC3Picture7.UseVisualStyleBackColor = False
        Me.btnC3Picture7.Visible = False
        Me.btnC3Picture6.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture6.Image = CType(resources.GetObject("btnC3Picture6.Image"), System.Drawing.Image)
        Me.btnC3Picture6.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture6.Name = "btnC3Picture6"
        Me.btnC3Picture6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture6.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture6.TabIndex = 1772
        Me.btnC3Picture6.Tag = "6"
        Me.btnC3Picture6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture6, "Click to see packing picture.")
        Me.btnC3Picture6.UseVisualStyleBackColor = False
        Me.btnC3Picture6.Visible = False
        Me.btnC3Picture13.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture13.Image = CType(resources.GetObject("btnC3Picture13.Image"), System.Drawing.Image)
        Me.btnC3Picture13.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture13.Name = "btnC3Picture13"
        Me.btnC3Picture13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture13.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture13.TabIndex = 1771
        Me.btnC3Picture13.Tag = "13"
        Me.btnC3Picture13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture13, "Click to see packing picture.")
        Me.btnC3Picture13.UseVisualStyleBackColor = False
        Me.btnC3Picture13.Visible = False
        Me.btnC3Picture10.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture10.Image = CType(resources.GetObject("btnC3Picture10.Image"), System.Drawing.Image)
        Me.btnC3Picture10.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture10.Name = "btnC3Picture10"
        Me.btnC3Picture10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture10.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture10.TabIndex = 1770
        Me.btnC3Picture10.Tag = "10"
        Me.btnC3Picture10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture10, "Click to see packing picture.")
        Me.btnC3Picture10.UseVisualStyleBackColor = False
        Me.btnC3Picture10.Visible = False
        Me.btnC3Picture8.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture8.Image = CType(resources.GetObject("btnC3Picture8.Image"), System.Drawing.Image)
        Me.btnC3Picture8.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture8.Name = "btnC3Picture8"
        Me.btnC3Picture8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture8.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture8.TabIndex = 1769
        Me.btnC3Picture8.Tag = "8"
        Me.btnC3Picture8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture8, "Click to see packing picture.")
        Me.btnC3Picture8.UseVisualStyleBackColor = False
        Me.btnC3Picture8.Visible = False
        Me.btnC3Picture11.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture11.Image = CType(resources.GetObject("btnC3Picture11.Image"), System.Drawing.Image)
        Me.btnC3Picture11.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture11.Name = "btnC3Picture11"
        Me.btnC3Picture11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture11.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture11.TabIndex = 1768
        Me.btnC3Picture11.Tag = "11"
        Me.btnC3Picture11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture11, "Click to see packing picture.")
        Me.btnC3Picture11.UseVisualStyleBackColor = False
        Me.btnC3Picture11.Visible = False
        Me.btnC3Picture12.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture12.Image = CType(resources.GetObject("btnC3Picture12.Image"), System.Drawing.Image)
        Me.btnC3Picture12.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture12.Name = "btnC3Picture12"
        Me.btnC3Picture12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture12.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture12.TabIndex = 1767
        Me.btnC3Picture12.Tag = "12"
        Me.btnC3Picture12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture12, "Click to see packing picture.")
        Me.btnC3Picture12.UseVisualStyleBackColor = False
        Me.btnC3Picture12.Visible = False
        Me.btnC3Picture9.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture9.Image = CType(resources.GetObject("btnC3Picture9.Image"), System.Drawing.Image)
        Me.btnC3Picture9.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture9.Name = "btnC3Picture9"
        Me.btnC3Picture9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture9.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture9.TabIndex = 1766
        Me.btnC3Picture9.Tag = "9"
        Me.btnC3Picture9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture9, "Click to see packing picture.")
        Me.btnC3Picture9.UseVisualStyleBackColor = False
        Me.btnC3Picture9.Visible = False
        Me.btnC3Picture5.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture5.Image = CType(resources.GetObject("btnC3Picture5.Image"), System.Drawing.Image)
        Me.btnC3Picture5.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture5.Name = "btnC3Picture5"
        Me.btnC3Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture5.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture5.TabIndex = 1765
        Me.btnC3Picture5.Tag = "5"
        Me.btnC3Picture5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture5, "Click to see packing picture.")
        Me.btnC3Picture5.UseVisualStyleBackColor = False
        Me.btnC3Picture5.Visible = False
        Me.btnC4Picture21.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture21.Image = CType(resources.GetObject("btnC4Picture21.Image"), System.Drawing.Image)
        Me.btnC4Picture21.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture21.Name = "btnC4Picture21"
        Me.btnC4Picture21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture21.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture21.TabIndex = 1780
        Me.btnC4Picture21.Tag = "21"
        Me.btnC4Picture21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture21, "Click to see packing picture.")
        Me.btnC4Picture21.UseVisualStyleBackColor = False
        Me.btnC4Picture21.Visible = False
        Me.btnC4Picture20.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture20.Image = CType(resources.GetObject("btnC4Picture20.Image"), System.Drawing.Image)
        Me.btnC4Picture20.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture20.Name = "btnC4Picture20"
        Me.btnC4Picture20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture20.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture20.TabIndex = 1779
        Me.btnC4Picture20.Tag = "20"
        Me.btnC4Picture20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture20, "Click to see packing picture.")
        Me.btnC4Picture20.UseVisualStyleBackColor = False
        Me.btnC4Picture20.Visible = False
        Me.btnC4Picture3.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture3.Image = CType(resources.GetObject("btnC4Picture3.Image"), System.Drawing.Image)
        Me.btnC4Picture3.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture3.Name = "btnC4Picture3"
        Me.btnC4Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture3.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture3.TabIndex = 1773
        Me.btnC4Picture3.Tag = "3"
        Me.btnC4Picture3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture3, "Click to see packing picture.")
        Me.btnC4Picture3.UseVisualStyleBackColor = False
        Me.btnC4Picture3.Visible = False
        Me.btnC4Picture19.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture19.Image = CType(resources.GetObject("btnC4Picture19.Image"), System.Drawing.Image)
        Me.btnC4Picture19.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture19.Name = "btnC4Picture19"
        Me.btnC4Picture19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture19.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture19.TabIndex = 1778
        Me.btnC4Picture19.Tag = "19"
        Me.btnC4Picture19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture19, "Click to see packing picture.")
        Me.btnC4Picture19.UseVisualStyleBackColor = False
        Me.btnC4Picture19.Visible = False
        Me.btnC4Picture15.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture15.Image = CType(resources.GetObject("btnC4Picture15.Image"), System.Drawing.Image)
        Me.btnC4Picture15.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture15.Name = "btnC4Picture15"
        Me.btnC4Picture15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture15.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture15.TabIndex = 1774
        Me.btnC4Picture15.Tag = "15"
        Me.btnC4Picture15.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture15, "Click to see packing picture.")
        Me.btnC4Picture15.UseVisualStyleBackColor = False
        Me.btnC4Picture15.Visible = False
        Me.btnC4Picture18.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture18.Image = CType(resources.GetObject("btnC4Picture18.Image"), System.Drawing.Image)
        Me.btnC4Picture18.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture18.Name = "btnC4Picture18"
        Me.btnC4Picture18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture18.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture18.TabIndex = 1777
        Me.btnC4Picture18.Tag = "18"
        Me.btnC4Picture18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture18, "Click to see packing picture.")
        Me.btnC4Picture18.UseVisualStyleBackColor = False
        Me.btnC4Picture18.Visible = False
        Me.btnC4Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture2.Image = CType(resources.GetObject("btnC4Picture2.Image"), System.Drawing.Image)
        Me.btnC4Picture2.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture2.Name = "btnC4Picture2"
        Me.btnC4Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture2.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture2.TabIndex = 1763
        Me.btnC4Picture2.Tag = "2"
        Me.btnC4Picture2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture2, "Click to see packing picture.")
        Me.btnC4Picture2.UseVisualStyleBackColor = False
        Me.btnC4Picture2.Visible = False
        Me.btnC4Picture17.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture17.Image = CType(resources.GetObject("btnC4Picture17.Image"), System.Drawing.Image)
        Me.btnC4Picture17.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture17.Name = "btnC4Picture17"
        Me.btnC4Picture17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture17.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture17.TabIndex = 1776
        Me.btnC4Picture17.Tag = "17"
        Me.btnC4Picture17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture17, "Click to see packing picture.")
        Me.btnC4Picture17.UseVisualStyleBackColor = False
        Me.btnC4Picture17.Visible = False
        Me.btnC4Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture1.Image = CType(resources.GetObject("btnC4Picture1.Image"), System.Drawing.Image)
        Me.btnC4Picture1.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture1.Name = "btnC4Picture1"
        Me.btnC4Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture1.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture1.TabIndex = 1762
        Me.btnC4Picture1.Tag = "1"
        Me.btnC4Picture1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture1, "Click to see packing picture.")
        Me.btnC4Picture1.UseVisualStyleBackColor = False
        Me.btnC4Picture1.Visible = False
        Me.btnC4Picture16.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture16.Image = CType(resources.GetObject("btnC4Picture16.Image"), System.Drawing.Image)
        Me.btnC4Picture16.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture16.Name = "btnC4Picture16"
        Me.btnC4Picture16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture16.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture16.TabIndex = 1775
        Me.btnC4Picture16.Tag = "16"
        Me.btnC4Picture16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture16, "Click to see packing picture.")
        Me.btnC4Picture16.UseVisualStyleBackColor = False
        Me.btnC4Picture16.Visible = False
        Me.btnC4Picture7.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture7.Image = CType(resources.GetObject("btnC4Picture7.Image"), System.Drawing.Image)
        Me.btnC4Picture7.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture7.Name = "btnC4Picture7"
        Me.btnC4Picture7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture7.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture7.TabIndex = 1772
        Me.btnC4Picture7.Tag = "7"
        Me.btnC4Picture7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture7, "Click to see packing picture.")
        Me.btnC4Picture7.UseVisualStyleBackColor = False
        Me.btnC4Picture7.Visible = False
        Me.btnC4Picture6.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture6.Image = CType(resources.GetObject("btnC4Picture6.Image"), System.Drawing.Image)
        Me.btnC4Picture6.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture6.Name = "btnC4Picture6"
        Me.btnC4Picture6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture6.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture6.TabIndex = 1771
        Me.btnC4Picture6.Tag = "6"
        Me.btnC4Picture6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture6, "Click to see packing picture.")
        Me.btnC4Picture6.UseVisualStyleBackColor = False
        Me.btnC4Picture6.Visible = False
        Me.btnC4Picture13.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture13.Image = CType(resources.GetObject("btnC4Picture13.Image"), System.Drawing.Image)
        Me.btnC4Picture13.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture13.Name = "btnC4Picture13"
        Me.btnC4Picture13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture13.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture13.TabIndex = 1770
        Me.btnC4Picture13.Tag = "13"
        Me.btnC4Picture13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture13, "Click to see packing picture.")
        Me.btnC4Picture13.UseVisualStyleBackColor = False
        Me.btnC4Picture13.Visible = False
        Me.btnC4Picture10.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture10.Image = CType(resources.GetObject("btnC4Picture10.Image"), System.Drawing.Image)
        Me.btnC4Picture10.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture10.Name = "btnC4Picture10"
        Me.btnC4Picture10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture10.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture10.TabIndex = 1769
        Me.btnC4Picture10.Tag = "10"
        Me.btnC4Picture10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture10, "Click to see packing picture.")
        Me.btnC4Picture10.UseVisualStyleBackColor = False
        Me.btnC4Picture10.Visible = False
        Me.btnC4Picture8.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture8.Image = CType(resources.GetObject("btnC4Picture8.Image"), System.Drawing.Image)
        Me.btnC4Picture8.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture8.Name = "btnC4Picture8"
        Me.btnC4Picture8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture8.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture8.TabIndex = 1768
        Me.btnC4Picture8.Tag = "8"
        Me.btnC4Picture8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture8, "Click to see packing picture.")
        Me.btnC4Picture8.UseVisualStyleBackColor = False
        Me.btnC4Picture8.Visible = False
        Me.btnC4Picture11.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture11.Image = CType(resources.GetObject("btnC4Picture11.Image"), System.Drawing.Image)
        Me.btnC4Picture11.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture11.Name = "btnC4Picture11"
        Me.btnC4Picture11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture11.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture11.TabIndex = 1767
        Me.btnC4Picture11.Tag = "11"
        Me.btnC4Picture11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture11, "Click to see packing picture.")
        Me.btnC4Picture11.UseVisualStyleBackColor = False
        Me.btnC4Picture11.Visible = False
        Me.btnC4Picture12.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture12.Image = CType(resources.GetObject("btnC4Picture12.Image"), System.Drawing.Image)
        Me.btnC4Picture12.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture12.Name = "btnC4Picture12"
        Me.btnC4Picture12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture12.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture12.TabIndex = 1766
        Me.btnC4Picture12.Tag = "12"
        Me.btnC4Picture12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture12, "Click to see packing picture.")
        Me.btnC4Picture12.UseVisualStyleBackColor = False
        Me.btnC4Picture12.Visible = False
        Me.btnC4Picture9.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture9.Image = CType(resources.GetObject("btnC4Picture9.Image"), System.Drawing.Image)
        Me.btnC4Picture9.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture9.Name = "btnC4Picture9"
        Me.btnC4Picture9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture9.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture9.TabIndex = 1765
        Me.btnC4Picture9.Tag = "9"
        Me.btnC4Picture9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture9, "Click to see packing picture.")
        Me.btnC4Picture9.UseVisualStyleBackColor = False
        Me.btnC4Picture9.Visible = False
        Me.btnC4Picture5.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture5.Image = CType(resources.GetObject("btnC4Picture5.Image"), System.Drawing.Image)
        Me.btnC4Picture5.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture5.Name = "btnC4Picture5"
        Me.btnC4Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture5.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture5.TabIndex = 1764
        Me.btnC4Picture5.Tag = "5"
        Me.btnC4Picture5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture5, "Click to see packing picture.")
        Me.btnC4Picture5.UseVisualStyleBackColor = False
        Me.btnC4Picture5.Visible = False
        Me.btnC2Picture9.BackColor = System.Drawing.SystemColors.Control
        Me.btnC2Picture9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC2Picture9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC2Picture9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC2Picture9.Image = CType(resources.GetObject("btnC2Picture9.Image"), System.Drawing.Image)
        Me.btnC2Picture9.Location = New System.Drawing.Point(0, 208)
        Me.btnC2Picture9.Name = "btnC2Picture9"
        Me.btnC2Picture9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC2Picture9.Size = New System.Drawing.Size(58, 49)
        Me.btnC2Picture9.TabIndex = 1786
        Me.btnC2Picture9.Tag = "9"
        Me.btnC2Picture9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC2Picture9, "Click to see packing picture.")
        Me.btnC2Picture9.UseVisualStyleBackColor = False
        Me.btnC2Picture9.Visible = False
        Me.fraWarn.BackColor = System.Drawing.Color.White
        Me.fraWarn.Controls.Add(Me.cmdWClose)
        Me.fraWarn.Controls.Add(Me.lblWarning6)
        Me.fraWarn.Controls.Add(Me.lblWarning7)
        Me.fraWarn.Controls.Add(Me.lblWarning5)
        Me.fraWarn.Controls.Add(Me.txtTitleBar)
        Me.fraWarn.Controls.Add(Me.lblWarning4)
        Me.fraWarn.Controls.Add(Me.lblWarning1)
        Me.fraWarn.Controls.Add(Me.lblWarning2)
        Me.fraWarn.Controls.Add(Me.lblWarning0)
        Me.fraWarn.Controls.Add(Me.lblWarning3)
        Me.fraWarn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraWarn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraWarn.Location = New System.Drawing.Point(126, 454)
        Me.fraWarn.Name = "fraWarn"
        Me.fraWarn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraWarn.Size = New System.Drawing.Size(800, 246)
        Me.fraWarn.TabIndex = 129
        Me.fraWarn.TabStop = False
        Me.fraWarn.Visible = False
        Me.cmdWClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWClose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdWClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWClose.Location = New System.Drawing.Point(771, 0)
        Me.cmdWClose.Name = "cmdWClose"
        Me.cmdWClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWClose.Size = New System.Drawing.Size(29, 30)
        Me.cmdWClose.TabIndex = 130
        Me.cmdWClose.Text = "X"
        Me.cmdWClose.UseVisualStyleBackColor = False
        Me.lblWarning6.BackColor = System.Drawing.Color.White
        Me.lblWarning6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning6.Location = New System.Drawing.Point(4, 184)
        Me.lblWarning6.Name = "lblWarning6"
        Me.lblWarning6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning6.Size = New System.Drawing.Size(795, 27)
        Me.lblWarning6.TabIndex = 173
        Me.lblWarning6.Text = " The packing performance may be lower than expected !"
        Me.lblWarning7.BackColor = System.Drawing.Color.White
        Me.lblWarning7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning7.Location = New System.Drawing.Point(4, 208)
        Me.lblWarning7.Name = "lblWarning7"
        Me.lblWarning7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning7.Size = New System.Drawing.Size(795, 27)
        Me.lblWarning7.TabIndex = 172
        Me.lblWarning7.Text = " The packing performance may be lower than expected !"
        Me.lblWarning5.BackColor = System.Drawing.Color.White
        Me.lblWarning5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning5.Location = New System.Drawing.Point(4, 160)
        Me.lblWarning5.Name = "lblWarning5"
        Me.lblWarning5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning5.Size = New System.Drawing.Size(795, 25)
        Me.lblWarning5.TabIndex = 171
        Me.lblWarning5.Text = " The packing performance may be lower than expected !"
        Me.txtTitleBar.AcceptsReturn = True
        Me.txtTitleBar.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.txtTitleBar.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTitleBar.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitleBar.ForeColor = System.Drawing.Color.White
        Me.txtTitleBar.Location = New System.Drawing.Point(0, 0)
        Me.txtTitleBar.MaxLength = 0
        Me.txtTitleBar.Name = "txtTitleBar"
        Me.txtTitleBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTitleBar.Size = New System.Drawing.Size(779, 26)
        Me.txtTitleBar.TabIndex = 131
        Me.txtTitleBar.Text = "WARNINGS"
        Me.lblWarning4.BackColor = System.Drawing.Color.White
        Me.lblWarning4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning4.Location = New System.Drawing.Point(4, 134)
        Me.lblWarning4.Name = "lblWarning4"
        Me.lblWarning4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning4.Size = New System.Drawing.Size(795, 27)
        Me.lblWarning4.TabIndex = 170
        Me.lblWarning4.Text = " The packing performance may be lower than expected !"
        Me.lblWarning1.BackColor = System.Drawing.Color.White
        Me.lblWarning1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning1.Location = New System.Drawing.Point(4, 62)
        Me.lblWarning1.Name = "lblWarning1"
        Me.lblWarning1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning1.Size = New System.Drawing.Size(790, 25)
        Me.lblWarning1.TabIndex = 135
        Me.lblWarning1.Text = " Flooding may be controlled by a system limitation."
        Me.lblWarning2.BackColor = System.Drawing.Color.White
        Me.lblWarning2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning2.Location = New System.Drawing.Point(4, 86)
        Me.lblWarning2.Name = "lblWarning2"
        Me.lblWarning2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning2.Size = New System.Drawing.Size(790, 25)
        Me.lblWarning2.TabIndex = 134
        Me.lblWarning2.Text = " Please contact CalvoMex for further details."
        Me.lblWarning0.BackColor = System.Drawing.Color.White
        Me.lblWarning0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning0.Location = New System.Drawing.Point(4, 36)
        Me.lblWarning0.Name = "lblWarning0"
        Me.lblWarning0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning0.Size = New System.Drawing.Size(792, 27)
        Me.lblWarning0.TabIndex = 133
        Me.lblWarning0.Text = "Jet flood exceeds design limit."
        Me.lblWarning3.BackColor = System.Drawing.Color.White
        Me.lblWarning3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning3.Location = New System.Drawing.Point(4, 110)
        Me.lblWarning3.Name = "lblWarning3"
        Me.lblWarning3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning3.Size = New System.Drawing.Size(795, 27)
        Me.lblWarning3.TabIndex = 132
        Me.lblWarning3.Text = " The liquid load is above the maximum recommendation for this type of packing."
        Me.fraHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraHeader.Controls.Add(Me.lblDate)
        Me.fraHeader.Controls.Add(Me.txtHeader0)
        Me.fraHeader.Controls.Add(Me.txtHeader1)
        Me.fraHeader.Controls.Add(Me.txtHeader2)
        Me.fraHeader.Controls.Add(Me.txtHeader3)
        Me.fraHeader.Controls.Add(Me.txtHeader4)
        Me.fraHeader.Controls.Add(Me.lblHeader0)
        Me.fraHeader.Controls.Add(Me.lblHeader1)
        Me.fraHeader.Controls.Add(Me.lblHeader2)
        Me.fraHeader.Controls.Add(Me.lblHeader3)
        Me.fraHeader.Controls.Add(Me.lblHeader4)
        Me.fraHeader.Controls.Add(Me.lblHeader5)
        Me.fraHeader.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraHeader.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraHeader.Location = New System.Drawing.Point(22, 0)
        Me.fraHeader.Name = "fraHeader"
        Me.fraHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHeader.Size = New System.Drawing.Size(882, 111)
        Me.fraHeader.TabIndex = 121
        Me.fraHeader.TabStop = False
        Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(756, 16)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(114, 29)
        Me.lblDate.TabIndex = 132
        Me.txtHeader0.AcceptsReturn = True
        Me.txtHeader0.BackColor = System.Drawing.Color.White
        Me.txtHeader0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeader0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader0.Location = New System.Drawing.Point(149, 16)
        Me.txtHeader0.MaxLength = 50
        Me.txtHeader0.Name = "txtHeader0"
        Me.txtHeader0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader0.Size = New System.Drawing.Size(513, 26)
        Me.txtHeader0.TabIndex = 0
        Me.txtHeader0.Tag = "0"
        Me.txtHeader1.AcceptsReturn = True
        Me.txtHeader1.BackColor = System.Drawing.Color.White
        Me.txtHeader1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeader1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader1.Location = New System.Drawing.Point(149, 47)
        Me.txtHeader1.MaxLength = 50
        Me.txtHeader1.Name = "txtHeader1"
        Me.txtHeader1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader1.Size = New System.Drawing.Size(513, 26)
        Me.txtHeader1.TabIndex = 1
        Me.txtHeader1.Tag = "1"
        Me.txtHeader2.AcceptsReturn = True
        Me.txtHeader2.BackColor = System.Drawing.Color.White
        Me.txtHeader2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeader2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader2.Location = New System.Drawing.Point(149, 79)
        Me.txtHeader2.MaxLength = 50
        Me.txtHeader2.Name = "txtHeader2"
        Me.txtHeader2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader2.Size = New System.Drawing.Size(513, 26)
        Me.txtHeader2.TabIndex = 2
        Me.txtHeader2.Tag = "2"
        Me.txtHeader3.AcceptsReturn = True
        Me.txtHeader3.BackColor = System.Drawing.Color.White
        Me.txtHeader3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeader3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader3.Location = New System.Drawing.Point(754, 47)
        Me.txtHeader3.MaxLength = 12
        Me.txtHeader3.Name = "txtHeader3"
        Me.txtHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader3.Size = New System.Drawing.Size(116, 26)
        Me.txtHeader3.TabIndex = 4
        Me.txtHeader3.Tag = "3"
        Me.txtHeader4.AcceptsReturn = True
        Me.txtHeader4.BackColor = System.Drawing.Color.White
        Me.txtHeader4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtHeader4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader4.Location = New System.Drawing.Point(754, 79)
        Me.txtHeader4.MaxLength = 10
        Me.txtHeader4.Name = "txtHeader4"
        Me.txtHeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader4.Size = New System.Drawing.Size(116, 26)
        Me.txtHeader4.TabIndex = 5
        Me.txtHeader4.Tag = "4"
        Me.lblHeader0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader0.Location = New System.Drawing.Point(11, 16)
        Me.lblHeader0.Name = "lblHeader0"
        Me.lblHeader0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader0.Size = New System.Drawing.Size(131, 25)
        Me.lblHeader0.TabIndex = 127
        Me.lblHeader0.Text = "Project Name"
        Me.lblHeader0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader1.Location = New System.Drawing.Point(11, 47)
        Me.lblHeader1.Name = "lblHeader1"
        Me.lblHeader1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader1.Size = New System.Drawing.Size(131, 27)
        Me.lblHeader1.TabIndex = 126
        Me.lblHeader1.Text = "Tower Name"
        Me.lblHeader1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader2.Location = New System.Drawing.Point(11, 79)
        Me.lblHeader2.Name = "lblHeader2"
        Me.lblHeader2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader2.Size = New System.Drawing.Size(131, 25)
        Me.lblHeader2.TabIndex = 125
        Me.lblHeader2.Text = "Case Name"
        Me.lblHeader2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader3.Location = New System.Drawing.Point(662, 16)
        Me.lblHeader3.Name = "lblHeader3"
        Me.lblHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader3.Size = New System.Drawing.Size(82, 25)
        Me.lblHeader3.TabIndex = 124
        Me.lblHeader3.Text = "Date"
        Me.lblHeader3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader4.Location = New System.Drawing.Point(686, 47)
        Me.lblHeader4.Name = "lblHeader4"
        Me.lblHeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader4.Size = New System.Drawing.Size(58, 27)
        Me.lblHeader4.TabIndex = 123
        Me.lblHeader4.Text = "By"
        Me.lblHeader4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHeader5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader5.Location = New System.Drawing.Point(662, 79)
        Me.lblHeader5.Name = "lblHeader5"
        Me.lblHeader5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader5.Size = New System.Drawing.Size(88, 25)
        Me.lblHeader5.TabIndex = 122
        Me.lblHeader5.Text = "Revision"
        Me.lblHeader5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.pnlLoad0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture21)
        Me.pnlLoad0.Controls.Add(Me.txtPackHeight0)
        Me.pnlLoad0.Controls.Add(Me.btnWarning0)
        Me.pnlLoad0.Controls.Add(Me.txtPressureDrop0)
        Me.pnlLoad0.Controls.Add(Me.txtLiquidLoad0)
        Me.pnlLoad0.Controls.Add(Me.txtCFactor0)
        Me.pnlLoad0.Controls.Add(Me.txtFFactor0)
        Me.pnlLoad0.Controls.Add(Me.txtTrayNumber0)
        Me.pnlLoad0.Controls.Add(Me.txtDescription0)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture0)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture19)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture15)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture18)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture2)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture17)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture16)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture14)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture13)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture12)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture11)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture10)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture1)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture9)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture8)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture7)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture6)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture5)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture4)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture20)
        Me.pnlLoad0.Controls.Add(Me.btnC0Picture3)
        Me.pnlLoad0.Controls.Add(Me.txtLayers0)
        Me.pnlLoad0.Controls.Add(Me.txtZoneName0)
        Me.pnlLoad0.Controls.Add(Me.txtSystemLimit0)
        Me.pnlLoad0.Controls.Add(Me.txtCapacity0)
        Me.pnlLoad0.Controls.Add(Me.txtDiameter0)
        Me.pnlLoad0.Controls.Add(Me.btnEfficiency0)
        Me.pnlLoad0.Controls.Add(Me.lblSize0)
        Me.pnlLoad0.Controls.Add(Me.lblColumnID0)
        Me.pnlLoad0.Controls.Add(Me.lblCategory0)
        Me.pnlLoad0.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlLoad0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlLoad0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlLoad0.Location = New System.Drawing.Point(240, 110)
        Me.pnlLoad0.Name = "pnlLoad0"
        Me.pnlLoad0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlLoad0.Size = New System.Drawing.Size(139, 528)
        Me.pnlLoad0.TabIndex = 119
        Me.txtPackHeight0.AcceptsReturn = True
        Me.txtPackHeight0.BackColor = System.Drawing.Color.White
        Me.txtPackHeight0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPackHeight0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPackHeight0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPackHeight0.ForeColor = System.Drawing.Color.Black
        Me.txtPackHeight0.Location = New System.Drawing.Point(0, 310)
        Me.txtPackHeight0.MaxLength = 15
        Me.txtPackHeight0.Name = "txtPackHeight0"
        Me.txtPackHeight0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPackHeight0.Size = New System.Drawing.Size(139, 26)
        Me.txtPackHeight0.TabIndex = 249
        Me.txtPackHeight0.Tag = "0"
        Me.btnWarning0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnWarning0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWarning0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub
#End Region
End Class
