Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Partial Public Class frmTrayDesign
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me._lblHeader_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeader_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblHeader_4.Location = New System.Drawing.Point(480, 31)
        Me._lblHeader_4.Name = "_lblHeader_4"
        Me._lblHeader_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeader_4.Size = New System.Drawing.Size(41, 17)
        Me._lblHeader_4.TabIndex = 155
        Me._lblHeader_4.Text = "By"
        Me._lblHeader_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblHeader_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblHeader_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeader_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeader_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblHeader_5.Location = New System.Drawing.Point(464, 51)
        Me._lblHeader_5.Name = "_lblHeader_5"
        Me._lblHeader_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeader_5.Size = New System.Drawing.Size(57, 17)
        Me._lblHeader_5.TabIndex = 154
        Me._lblHeader_5.Text = "Revision"
        Me._lblHeader_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.txtValveType.AcceptsReturn = True
        Me.txtValveType.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtValveType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValveType.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValveType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValveType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtValveType.Location = New System.Drawing.Point(104, 192)
        Me.txtValveType.MaxLength = 15
        Me.txtValveType.Name = "txtValveType"
        Me.txtValveType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValveType.Size = New System.Drawing.Size(73, 20)
        Me.txtValveType.TabIndex = 150
        Me.txtValveType.TabStop = False
        Me.cboPasses.BackColor = System.Drawing.Color.White
        Me.cboPasses.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPasses.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPasses.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPasses.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cboPasses.Location = New System.Drawing.Point(120, 144)
        Me.cboPasses.Name = "cboPasses"
        Me.cboPasses.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPasses.Size = New System.Drawing.Size(57, 23)
        Me.cboPasses.TabIndex = 7
        Me.cboPasses.Text = "Combo1"
        Me.cmdResults.BackColor = System.Drawing.SystemColors.Control
        Me.cmdResults.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdResults.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdResults.Location = New System.Drawing.Point(128, 504)
        Me.cmdResults.Name = "cmdResults"
        Me.cmdResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdResults.Size = New System.Drawing.Size(96, 25)
        Me.cmdResults.TabIndex = 13
        Me.cmdResults.Text = "&Results"
        Me.cmdResults.UseVisualStyleBackColor = False
        Me.cmdComment.BackColor = System.Drawing.SystemColors.Control
        Me.cmdComment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdComment.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdComment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdComment.Location = New System.Drawing.Point(8, 536)
        Me.cmdComment.Name = "cmdComment"
        Me.cmdComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdComment.Size = New System.Drawing.Size(96, 25)
        Me.cmdComment.TabIndex = 14
        Me.cmdComment.Text = "C&omments"
        Me.cmdComment.UseVisualStyleBackColor = False
        Me.cboTrayType.BackColor = System.Drawing.Color.White
        Me.cboTrayType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTrayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTrayType.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTrayType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTrayType.Items.AddRange(New Object() {"VALVE", "SIEVE", "MAX-FRAC®", "TRITON®", "SUPERFRAC®", "ULTRA-FRAC®"})
        Me.cboTrayType.Location = New System.Drawing.Point(88, 96)
        Me.cboTrayType.Name = "cboTrayType"
        Me.cboTrayType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTrayType.Size = New System.Drawing.Size(97, 22)
        Me.cboTrayType.TabIndex = 6
        Me.cboValveType.BackColor = System.Drawing.Color.White
        Me.cboValveType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboValveType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboValveType.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboValveType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboValveType.IntegralHeight = False
        Me.cboValveType.Items.AddRange(New Object() {"Type-A (V-1)", "Type-T", "Type-T0", "VG-0", "VG-10", "PROVALVE®", "A-1", "MV-1 MINIVALVE®"})
        Me.cboValveType.Location = New System.Drawing.Point(88, 192)
        Me.cboValveType.Name = "cboValveType"
        Me.cboValveType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboValveType.Size = New System.Drawing.Size(97, 22)
        Me.cboValveType.TabIndex = 8
        Me.cmdTrayDet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTrayDet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdTrayDet.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrayDet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTrayDet.Location = New System.Drawing.Point(8, 504)
        Me.cmdTrayDet.Name = "cmdTrayDet"
        Me.cmdTrayDet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTrayDet.Size = New System.Drawing.Size(96, 25)
        Me.cmdTrayDet.TabIndex = 11
        Me.cmdTrayDet.Text = "Tray &Details"
        Me.cmdTrayDet.UseVisualStyleBackColor = False
        Me.txtMessage.AcceptsReturn = True
        Me.txtMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMessage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMessage.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessage.ForeColor = System.Drawing.Color.Black
        Me.txtMessage.Location = New System.Drawing.Point(8, 456)
        Me.txtMessage.MaxLength = 0
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMessage.Size = New System.Drawing.Size(219, 19)
        Me.txtMessage.TabIndex = 34
        Me.txtMessage.TabStop = False
        Me.txtMessage.Visible = False
        Me.fraDcDt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits24)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits23)
        Me.fraDcDt.Controls.Add(Me.lblDcm24)
        Me.fraDcDt.Controls.Add(Me.lblDcm23)
        Me.fraDcDt.Controls.Add(Me.lblPanels)
        Me.fraDcDt.Controls.Add(Me.fraCntr)
        Me.fraDcDt.Controls.Add(Me.cmdSketch)
        Me.fraDcDt.Controls.Add(Me.fraSide)
        Me.fraDcDt.Controls.Add(Me.fraOffCntr)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits22)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits20)
        Me.fraDcDt.Controls.Add(Me.lblDcm6)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits13)
        Me.fraDcDt.Controls.Add(Me.lblDcm13)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits21)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits19)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits18)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits17)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits16)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits15)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits14)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits12)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits11)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits10)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits9)
        Me.fraDcDt.Controls.Add(Me.lblInletWeirs)
        Me.fraDcDt.Controls.Add(Me.lblDcmAreas)
        Me.fraDcDt.Controls.Add(Me.lblDowncomers)
        Me.fraDcDt.Controls.Add(Me.lblDcm22)
        Me.fraDcDt.Controls.Add(Me.lblDcm21)
        Me.fraDcDt.Controls.Add(Me.lblDcm19)
        Me.fraDcDt.Controls.Add(Me.lblDcm18)
        Me.fraDcDt.Controls.Add(Me.lblDcm17)
        Me.fraDcDt.Controls.Add(Me.lblDcm16)
        Me.fraDcDt.Controls.Add(Me.lblDcm14)
        Me.fraDcDt.Controls.Add(Me.lblDcm9)
        Me.fraDcDt.Controls.Add(Me.lblDcm5)
        Me.fraDcDt.Controls.Add(Me.lblDcm4)
        Me.fraDcDt.Controls.Add(Me.lblDcm3)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits4)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits3)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits2)
        Me.fraDcDt.Controls.Add(Me.lblDcm8)
        Me.fraDcDt.Controls.Add(Me.lblDcm7)
        Me.fraDcDt.Controls.Add(Me.lblDcm15)
        Me.fraDcDt.Controls.Add(Me.lblDcm12)
        Me.fraDcDt.Controls.Add(Me.lblDcm10)
        Me.fraDcDt.Controls.Add(Me.lblDcm11)
        Me.fraDcDt.Controls.Add(Me.lblDcm0)
        Me.fraDcDt.Controls.Add(Me.lblDcm1)
        Me.fraDcDt.Controls.Add(Me.lblDcm2)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits0)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits1)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits5)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits6)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits7)
        Me.fraDcDt.Controls.Add(Me.lblDcmUnits8)
        Me.fraDcDt.Controls.Add(Me.lblDcm20)
        Me.fraDcDt.Controls.Add(Me.lblWeirs)
        Me.fraDcDt.Controls.Add(Me.lbl2pass)
        Me.fraDcDt.Controls.Add(Me.lbl3Pass)
        Me.fraDcDt.Controls.Add(Me.lbl4Pass)
        Me.fraDcDt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDcDt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDcDt.Location = New System.Drawing.Point(232, 66)
        Me.fraDcDt.Name = "fraDcDt"
        Me.fraDcDt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDcDt.Size = New System.Drawing.Size(448, 502)
        Me.fraDcDt.TabIndex = 30
        Me.fraDcDt.TabStop = False
        Me.lblDcmUnits24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits24.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits24.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits24.Location = New System.Drawing.Point(392, 472)
        Me.lblDcmUnits24.Name = "lblDcmUnits24"
        Me.lblDcmUnits24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits24.Size = New System.Drawing.Size(25, 17)
        Me.lblDcmUnits24.TabIndex = 209
        Me.lblDcmUnits24.Text = "mm"
        Me.lblDcmUnits23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcmUnits23.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcmUnits23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcmUnits23.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDcmUnits23.Location = New System.Drawing.Point(392, 456)
        Me.lblDcmUnits23.Name = "lblDcmUnits23"
        Me.lblDcmUnits23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcmUnits23.Size = New System.Drawing.Size(40, 17)
        Me.lblDcmUnits23.TabIndex = 208
        Me.lblDcmUnits23.Text = "m^2"
        Me.lblDcm24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm24.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm24.ForeColor = System.Drawing.Color.Black
        Me.lblDcm24.Location = New System.Drawing.Point(16, 476)
        Me.lblDcm24.Name = "lblDcm24"
        Me.lblDcm24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm24.Size = New System.Drawing.Size(121, 17)
        Me.lblDcm24.TabIndex = 207
        Me.lblDcm24.Text = "Flow Path Length"
        Me.lblDcm24.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblDcm23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDcm23.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDcm23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDcm23.ForeColor = System.Drawing.Color.Black
        Me.lblDcm23.Location = New System.Drawing.Point(15, 458)
        Me.lblDcm23.Name = "lblDcm23"
        Me.lblDcm23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDcm23.Size = New System.Drawing.Size(121, 17)
        Me.lblDcm23.TabIndex = 206
        Me.lblDcm23.Text = "Active Area"
        Me.lblDcm23.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPanels.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPanels.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPanels.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPanels.ForeColor = System.Drawing.Color.Black
        Me.lblPanels.Location = New System.Drawing.Point(8, 440)
        Me.lblPanels.Name = "lblPanels"
        Me.lblPanels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPanels.Size = New System.Drawing.Size(136, 17)
        Me.lblPanels.TabIndex = 205
        Me.lblPanels.Text = "Panels parameters"
        Me.fraCntr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraCntr.Controls.Add(Me.txtDcmCenter2)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter1)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter24)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter23)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter22)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter21)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter20)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter19)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter18)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter17)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter16)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter15)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter14)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter13)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter12)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter11)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter10)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter9)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter8)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter7)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter6)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter5)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter3)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter4)
        Me.fraCntr.Controls.Add(Me.txtDcmCenter0)
        Me.fraCntr.Controls.Add(Me.lblCenter)
        Me.fraCntr.Controls.Add(Me.lblCPanel)
        Me.fraCntr.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraCntr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCntr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCntr.Location = New System.Drawing.Point(331, 10)
        Me.fraCntr.Name = "fraCntr"
        Me.fraCntr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCntr.Size = New System.Drawing.Size(58, 486)
        Me.fraCntr.TabIndex = 202
        Me.fraCntr.Text = "Center:"
        Me.txtDcmCenter2.AcceptsReturn = True
        Me.txtDcmCenter2.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter2.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter2.Location = New System.Drawing.Point(0, 48)
        Me.txtDcmCenter2.MaxLength = 15
        Me.txtDcmCenter2.Name = "txtDcmCenter2"
        Me.txtDcmCenter2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter2.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter2.TabIndex = 203
        Me.txtDcmCenter2.Tag = "2"
        Me.txtDcmCenter1.AcceptsReturn = True
        Me.txtDcmCenter1.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter1.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter1.Location = New System.Drawing.Point(0, 32)
        Me.txtDcmCenter1.MaxLength = 15
        Me.txtDcmCenter1.Name = "txtDcmCenter1"
        Me.txtDcmCenter1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter1.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter1.TabIndex = 204
        Me.txtDcmCenter1.Tag = "1"
        Me.txtDcmCenter24.AcceptsReturn = True
        Me.txtDcmCenter24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmCenter24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter24.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter24.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter24.Location = New System.Drawing.Point(0, 464)
        Me.txtDcmCenter24.MaxLength = 15
        Me.txtDcmCenter24.Name = "txtDcmCenter24"
        Me.txtDcmCenter24.ReadOnly = True
        Me.txtDcmCenter24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter24.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter24.TabIndex = 256
        Me.txtDcmCenter24.TabStop = False
        Me.txtDcmCenter23.AcceptsReturn = True
        Me.txtDcmCenter23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmCenter23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter23.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter23.Location = New System.Drawing.Point(0, 448)
        Me.txtDcmCenter23.MaxLength = 15
        Me.txtDcmCenter23.Name = "txtDcmCenter23"
        Me.txtDcmCenter23.ReadOnly = True
        Me.txtDcmCenter23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter23.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter23.TabIndex = 255
        Me.txtDcmCenter23.TabStop = False
        Me.txtDcmCenter22.AcceptsReturn = True
        Me.txtDcmCenter22.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter22.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter22.Location = New System.Drawing.Point(0, 416)
        Me.txtDcmCenter22.MaxLength = 15
        Me.txtDcmCenter22.Name = "txtDcmCenter22"
        Me.txtDcmCenter22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter22.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter22.TabIndex = 226
        Me.txtDcmCenter22.Tag = "22"
        Me.txtDcmCenter21.AcceptsReturn = True
        Me.txtDcmCenter21.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter21.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter21.Location = New System.Drawing.Point(0, 400)
        Me.txtDcmCenter21.MaxLength = 15
        Me.txtDcmCenter21.Name = "txtDcmCenter21"
        Me.txtDcmCenter21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter21.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter21.TabIndex = 225
        Me.txtDcmCenter21.Tag = "21"
        Me.txtDcmCenter20.AcceptsReturn = True
        Me.txtDcmCenter20.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter20.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter20.Location = New System.Drawing.Point(0, 368)
        Me.txtDcmCenter20.MaxLength = 15
        Me.txtDcmCenter20.Name = "txtDcmCenter20"
        Me.txtDcmCenter20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter20.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter20.TabIndex = 224
        Me.txtDcmCenter20.Tag = "20"
        Me.txtDcmCenter19.AcceptsReturn = True
        Me.txtDcmCenter19.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter19.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter19.Location = New System.Drawing.Point(0, 352)
        Me.txtDcmCenter19.MaxLength = 15
        Me.txtDcmCenter19.Name = "txtDcmCenter19"
        Me.txtDcmCenter19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter19.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter19.TabIndex = 223
        Me.txtDcmCenter19.Tag = "19"
        Me.txtDcmCenter18.AcceptsReturn = True
        Me.txtDcmCenter18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmCenter18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter18.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter18.Location = New System.Drawing.Point(0, 336)
        Me.txtDcmCenter18.MaxLength = 15
        Me.txtDcmCenter18.Name = "txtDcmCenter18"
        Me.txtDcmCenter18.ReadOnly = True
        Me.txtDcmCenter18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter18.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter18.TabIndex = 222
        Me.txtDcmCenter18.TabStop = False
        Me.txtDcmCenter17.AcceptsReturn = True
        Me.txtDcmCenter17.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter17.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter17.Location = New System.Drawing.Point(0, 320)
        Me.txtDcmCenter17.MaxLength = 15
        Me.txtDcmCenter17.Name = "txtDcmCenter17"
        Me.txtDcmCenter17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter17.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter17.TabIndex = 221
        Me.txtDcmCenter17.Tag = "17"
        Me.txtDcmCenter16.AcceptsReturn = True
        Me.txtDcmCenter16.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter16.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter16.Location = New System.Drawing.Point(0, 304)
        Me.txtDcmCenter16.MaxLength = 15
        Me.txtDcmCenter16.Name = "txtDcmCenter16"
        Me.txtDcmCenter16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter16.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter16.TabIndex = 220
        Me.txtDcmCenter16.Tag = "16"
        Me.txtDcmCenter15.AcceptsReturn = True
        Me.txtDcmCenter15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmCenter15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter15.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter15.Location = New System.Drawing.Point(0, 288)
        Me.txtDcmCenter15.MaxLength = 15
        Me.txtDcmCenter15.Name = "txtDcmCenter15"
        Me.txtDcmCenter15.ReadOnly = True
        Me.txtDcmCenter15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter15.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter15.TabIndex = 219
        Me.txtDcmCenter15.TabStop = False
        Me.txtDcmCenter14.AcceptsReturn = True
        Me.txtDcmCenter14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmCenter14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter14.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter14.Location = New System.Drawing.Point(0, 256)
        Me.txtDcmCenter14.MaxLength = 15
        Me.txtDcmCenter14.Name = "txtDcmCenter14"
        Me.txtDcmCenter14.ReadOnly = True
        Me.txtDcmCenter14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter14.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter14.TabIndex = 218
        Me.txtDcmCenter14.TabStop = False
        Me.txtDcmCenter13.AcceptsReturn = True
        Me.txtDcmCenter13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmCenter13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter13.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter13.Location = New System.Drawing.Point(0, 240)
        Me.txtDcmCenter13.MaxLength = 15
        Me.txtDcmCenter13.Name = "txtDcmCenter13"
        Me.txtDcmCenter13.ReadOnly = True
        Me.txtDcmCenter13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter13.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter13.TabIndex = 217
        Me.txtDcmCenter13.TabStop = False
        Me.txtDcmCenter12.AcceptsReturn = True
        Me.txtDcmCenter12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmCenter12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter12.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter12.Location = New System.Drawing.Point(0, 224)
        Me.txtDcmCenter12.MaxLength = 15
        Me.txtDcmCenter12.Name = "txtDcmCenter12"
        Me.txtDcmCenter12.ReadOnly = True
        Me.txtDcmCenter12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter12.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter12.TabIndex = 216
        Me.txtDcmCenter12.TabStop = False
        Me.txtDcmCenter11.AcceptsReturn = True
        Me.txtDcmCenter11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmCenter11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter11.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter11.Location = New System.Drawing.Point(0, 208)
        Me.txtDcmCenter11.MaxLength = 15
        Me.txtDcmCenter11.Name = "txtDcmCenter11"
        Me.txtDcmCenter11.ReadOnly = True
        Me.txtDcmCenter11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter11.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter11.TabIndex = 215
        Me.txtDcmCenter11.TabStop = False
        Me.txtDcmCenter10.AcceptsReturn = True
        Me.txtDcmCenter10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmCenter10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter10.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter10.Location = New System.Drawing.Point(0, 192)
        Me.txtDcmCenter10.MaxLength = 15
        Me.txtDcmCenter10.Name = "txtDcmCenter10"
        Me.txtDcmCenter10.ReadOnly = True
        Me.txtDcmCenter10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter10.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter10.TabIndex = 214
        Me.txtDcmCenter10.TabStop = False
        Me.txtDcmCenter9.AcceptsReturn = True
        Me.txtDcmCenter9.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter9.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter9.Location = New System.Drawing.Point(0, 160)
        Me.txtDcmCenter9.MaxLength = 15
        Me.txtDcmCenter9.Name = "txtDcmCenter9"
        Me.txtDcmCenter9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter9.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter9.TabIndex = 213
        Me.txtDcmCenter9.Tag = "9"
        Me.txtDcmCenter8.AcceptsReturn = True
        Me.txtDcmCenter8.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter8.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter8.Location = New System.Drawing.Point(0, 144)
        Me.txtDcmCenter8.MaxLength = 15
        Me.txtDcmCenter8.Name = "txtDcmCenter8"
        Me.txtDcmCenter8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter8.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter8.TabIndex = 212
        Me.txtDcmCenter8.Tag = "8"
        Me.txtDcmCenter7.AcceptsReturn = True
        Me.txtDcmCenter7.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter7.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter7.Location = New System.Drawing.Point(0, 128)
        Me.txtDcmCenter7.MaxLength = 15
        Me.txtDcmCenter7.Name = "txtDcmCenter7"
        Me.txtDcmCenter7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter7.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter7.TabIndex = 211
        Me.txtDcmCenter7.Tag = "7"
        Me.txtDcmCenter6.AcceptsReturn = True
        Me.txtDcmCenter6.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter6.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter6.Location = New System.Drawing.Point(0, 112)
        Me.txtDcmCenter6.MaxLength = 15
        Me.txtDcmCenter6.Name = "txtDcmCenter6"
        Me.txtDcmCenter6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter6.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter6.TabIndex = 210
        Me.txtDcmCenter6.Tag = "6"
        Me.txtDcmCenter5.AcceptsReturn = True
        Me.txtDcmCenter5.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter5.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter5.Location = New System.Drawing.Point(0, 96)
        Me.txtDcmCenter5.MaxLength = 15
        Me.txtDcmCenter5.Name = "txtDcmCenter5"
        Me.txtDcmCenter5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter5.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter5.TabIndex = 209
        Me.txtDcmCenter5.Tag = "5"
        Me.txtDcmCenter3.AcceptsReturn = True
        Me.txtDcmCenter3.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter3.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter3.Location = New System.Drawing.Point(16, 64)
        Me.txtDcmCenter3.MaxLength = 15
        Me.txtDcmCenter3.Name = "txtDcmCenter3"
        Me.txtDcmCenter3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter3.Size = New System.Drawing.Size(17, 20)
        Me.txtDcmCenter3.TabIndex = 207
        Me.txtDcmCenter3.Tag = "2"
        Me.txtDcmCenter3.Visible = False
        Me.txtDcmCenter4.AcceptsReturn = True
        Me.txtDcmCenter4.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter4.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter4.Location = New System.Drawing.Point(16, 80)
        Me.txtDcmCenter4.MaxLength = 15
        Me.txtDcmCenter4.Name = "txtDcmCenter4"
        Me.txtDcmCenter4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter4.Size = New System.Drawing.Size(17, 20)
        Me.txtDcmCenter4.TabIndex = 206
        Me.txtDcmCenter4.Visible = False
        Me.txtDcmCenter0.AcceptsReturn = True
        Me.txtDcmCenter0.BackColor = System.Drawing.Color.White
        Me.txtDcmCenter0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmCenter0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmCenter0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmCenter0.ForeColor = System.Drawing.Color.Black
        Me.txtDcmCenter0.Location = New System.Drawing.Point(0, 16)
        Me.txtDcmCenter0.MaxLength = 15
        Me.txtDcmCenter0.Name = "txtDcmCenter0"
        Me.txtDcmCenter0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmCenter0.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmCenter0.TabIndex = 205
        Me.txtDcmCenter0.Tag = "0"
        Me.lblCenter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCenter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCenter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCenter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCenter.Location = New System.Drawing.Point(8, 0)
        Me.lblCenter.Name = "lblCenter"
        Me.lblCenter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCenter.Size = New System.Drawing.Size(47, 17)
        Me.lblCenter.TabIndex = 208
        Me.lblCenter.Text = "Center"
        Me.lblCenter.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblCPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCPanel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCPanel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCPanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCPanel.Location = New System.Drawing.Point(0, 434)
        Me.lblCPanel.Name = "lblCPanel"
        Me.lblCPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCPanel.Size = New System.Drawing.Size(57, 12)
        Me.lblCPanel.TabIndex = 254
        Me.lblCPanel.Text = "D"
        Me.lblCPanel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSketch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSketch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSketch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSketch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSketch.Location = New System.Drawing.Point(16, 32)
        Me.cmdSketch.Name = "cmdSketch"
        Me.cmdSketch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSketch.Size = New System.Drawing.Size(57, 25)
        Me.cmdSketch.TabIndex = 21
        Me.cmdSketch.Text = "Sketch"
        Me.cmdSketch.UseVisualStyleBackColor = False
        Me.fraSide.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraSide.Controls.Add(Me.txtDcmSide24)
        Me.fraSide.Controls.Add(Me.txtDcmSide23)
        Me.fraSide.Controls.Add(Me.txtDcmSide22)
        Me.fraSide.Controls.Add(Me.txtDcmSide21)
        Me.fraSide.Controls.Add(Me.txtDcmSide20)
        Me.fraSide.Controls.Add(Me.txtDcmSide19)
        Me.fraSide.Controls.Add(Me.txtDcmSide18)
        Me.fraSide.Controls.Add(Me.txtDcmSide17)
        Me.fraSide.Controls.Add(Me.txtDcmSide16)
        Me.fraSide.Controls.Add(Me.txtDcmSide15)
        Me.fraSide.Controls.Add(Me.txtDcmSide14)
        Me.fraSide.Controls.Add(Me.txtDcmSide13)
        Me.fraSide.Controls.Add(Me.txtDcmSide12)
        Me.fraSide.Controls.Add(Me.txtDcmSide11)
        Me.fraSide.Controls.Add(Me.txtDcmSide10)
        Me.fraSide.Controls.Add(Me.txtDcmSide9)
        Me.fraSide.Controls.Add(Me.txtDcmSide8)
        Me.fraSide.Controls.Add(Me.txtDcmSide7)
        Me.fraSide.Controls.Add(Me.txtDcmSide6)
        Me.fraSide.Controls.Add(Me.txtDcmSide5)
        Me.fraSide.Controls.Add(Me.txtDcmSide4)
        Me.fraSide.Controls.Add(Me.txtDcmSide3)
        Me.fraSide.Controls.Add(Me.txtDcmSide2)
        Me.fraSide.Controls.Add(Me.txtDcmSide1)
        Me.fraSide.Controls.Add(Me.txtDcmSide0)
        Me.fraSide.Controls.Add(Me.lblSide)
        Me.fraSide.Controls.Add(Me.Label4)
        Me.fraSide.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraSide.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSide.Location = New System.Drawing.Point(152, 10)
        Me.fraSide.Name = "fraSide"
        Me.fraSide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSide.Size = New System.Drawing.Size(58, 486)
        Me.fraSide.TabIndex = 35
        Me.txtDcmSide24.AcceptsReturn = True
        Me.txtDcmSide24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmSide24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide24.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide24.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide24.Location = New System.Drawing.Point(0, 464)
        Me.txtDcmSide24.MaxLength = 15
        Me.txtDcmSide24.Name = "txtDcmSide24"
        Me.txtDcmSide24.ReadOnly = True
        Me.txtDcmSide24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide24.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide24.TabIndex = 252
        Me.txtDcmSide24.TabStop = False
        Me.txtDcmSide23.AcceptsReturn = True
        Me.txtDcmSide23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmSide23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide23.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide23.Location = New System.Drawing.Point(0, 448)
        Me.txtDcmSide23.MaxLength = 15
        Me.txtDcmSide23.Name = "txtDcmSide23"
        Me.txtDcmSide23.ReadOnly = True
        Me.txtDcmSide23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide23.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide23.TabIndex = 251
        Me.txtDcmSide23.TabStop = False
        Me.txtDcmSide22.AcceptsReturn = True
        Me.txtDcmSide22.BackColor = System.Drawing.Color.White
        Me.txtDcmSide22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide22.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide22.Location = New System.Drawing.Point(0, 416)
        Me.txtDcmSide22.MaxLength = 15
        Me.txtDcmSide22.Name = "txtDcmSide22"
        Me.txtDcmSide22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide22.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide22.TabIndex = 249
        Me.txtDcmSide22.Tag = "22"
        Me.txtDcmSide21.AcceptsReturn = True
        Me.txtDcmSide21.BackColor = System.Drawing.Color.White
        Me.txtDcmSide21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide21.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide21.Location = New System.Drawing.Point(0, 400)
        Me.txtDcmSide21.MaxLength = 15
        Me.txtDcmSide21.Name = "txtDcmSide21"
        Me.txtDcmSide21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide21.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide21.TabIndex = 248
        Me.txtDcmSide21.Tag = "21"
        Me.txtDcmSide20.AcceptsReturn = True
        Me.txtDcmSide20.BackColor = System.Drawing.Color.White
        Me.txtDcmSide20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide20.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide20.Location = New System.Drawing.Point(0, 368)
        Me.txtDcmSide20.MaxLength = 15
        Me.txtDcmSide20.Name = "txtDcmSide20"
        Me.txtDcmSide20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide20.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide20.TabIndex = 247
        Me.txtDcmSide20.Tag = "20"
        Me.txtDcmSide19.AcceptsReturn = True
        Me.txtDcmSide19.BackColor = System.Drawing.Color.White
        Me.txtDcmSide19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide19.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide19.Location = New System.Drawing.Point(0, 352)
        Me.txtDcmSide19.MaxLength = 15
        Me.txtDcmSide19.Name = "txtDcmSide19"
        Me.txtDcmSide19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide19.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide19.TabIndex = 246
        Me.txtDcmSide19.Tag = "19"
        Me.txtDcmSide18.AcceptsReturn = True
        Me.txtDcmSide18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmSide18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide18.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide18.Location = New System.Drawing.Point(0, 336)
        Me.txtDcmSide18.MaxLength = 15
        Me.txtDcmSide18.Name = "txtDcmSide18"
        Me.txtDcmSide18.ReadOnly = True
        Me.txtDcmSide18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide18.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide18.TabIndex = 245
        Me.txtDcmSide18.TabStop = False
        Me.txtDcmSide17.AcceptsReturn = True
        Me.txtDcmSide17.BackColor = System.Drawing.Color.White
        Me.txtDcmSide17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide17.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide17.Location = New System.Drawing.Point(0, 320)
        Me.txtDcmSide17.MaxLength = 15
        Me.txtDcmSide17.Name = "txtDcmSide17"
        Me.txtDcmSide17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide17.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide17.TabIndex = 244
        Me.txtDcmSide17.Tag = "17"
        Me.txtDcmSide16.AcceptsReturn = True
        Me.txtDcmSide16.BackColor = System.Drawing.Color.White
        Me.txtDcmSide16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide16.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide16.Location = New System.Drawing.Point(0, 304)
        Me.txtDcmSide16.MaxLength = 15
        Me.txtDcmSide16.Name = "txtDcmSide16"
        Me.txtDcmSide16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide16.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide16.TabIndex = 243
        Me.txtDcmSide16.Tag = "16"
        Me.txtDcmSide15.AcceptsReturn = True
        Me.txtDcmSide15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmSide15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide15.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide15.Location = New System.Drawing.Point(0, 288)
        Me.txtDcmSide15.MaxLength = 15
        Me.txtDcmSide15.Name = "txtDcmSide15"
        Me.txtDcmSide15.ReadOnly = True
        Me.txtDcmSide15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide15.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide15.TabIndex = 242
        Me.txtDcmSide15.TabStop = False
        Me.txtDcmSide14.AcceptsReturn = True
        Me.txtDcmSide14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmSide14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide14.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide14.Location = New System.Drawing.Point(0, 256)
        Me.txtDcmSide14.MaxLength = 15
        Me.txtDcmSide14.Name = "txtDcmSide14"
        Me.txtDcmSide14.ReadOnly = True
        Me.txtDcmSide14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide14.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide14.TabIndex = 241
        Me.txtDcmSide14.TabStop = False
        Me.txtDcmSide13.AcceptsReturn = True
        Me.txtDcmSide13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmSide13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDcmSide13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDcmSide13.ForeColor = System.Drawing.Color.Black
        Me.txtDcmSide13.Location = New System.Drawing.Point(0, 240)
        Me.txtDcmSide13.MaxLength = 15
        Me.txtDcmSide13.Name = "txtDcmSide13"
        Me.txtDcmSide13.ReadOnly = True
        Me.txtDcmSide13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDcmSide13.Size = New System.Drawing.Size(57, 20)
        Me.txtDcmSide13.TabIndex = 240
        Me.txtDcmSide13.TabStop = False
        Me.txtDcmSide12.AcceptsReturn = True
        Me.txtDcmSide12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDcmSide12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDcmSide12.Cursor = System.Windows.Forms.Cursors.IBeam
    End Sub
End Class
