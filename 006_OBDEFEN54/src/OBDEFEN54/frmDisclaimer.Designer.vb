Namespace OBDEFEN54
Partial Class frmDisclaimer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public WithEvents cmdRenewal As System.Windows.Forms.Button
    Public WithEvents cmdQuit As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents pnlExpDate As System.Windows.Forms.Panel
    Friend WithEvents lblExpdate As System.Windows.Forms.Label
    Friend WithEvents fraDisclaimer As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents btnHelpOK As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents fraDisclaimer1 As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents fraDisclaimer2 As GroupBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label3 As Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisclaimer))
        Me.cmdRenewal = New System.Windows.Forms.Button()
        Me.cmdQuit = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.pnlExpDate = New System.Windows.Forms.Panel()
        Me.lblExpdate = New System.Windows.Forms.Label()
        Me.fraDisclaimer = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnHelpOK = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.fraDisclaimer1 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.fraDisclaimer2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.pnlExpDate.SuspendLayout()
        Me.fraDisclaimer.SuspendLayout()
        Me.fraDisclaimer1.SuspendLayout()
        Me.fraDisclaimer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdRenewal
        '
        Me.cmdRenewal.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRenewal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRenewal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRenewal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRenewal.Location = New System.Drawing.Point(10, 502)
        Me.cmdRenewal.Name = "cmdRenewal"
        Me.cmdRenewal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRenewal.Size = New System.Drawing.Size(169, 38)
        Me.cmdRenewal.TabIndex = 11
        Me.cmdRenewal.Text = "License Renewal"
        Me.cmdRenewal.UseVisualStyleBackColor = False
        '
        'cmdQuit
        '
        Me.cmdQuit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQuit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdQuit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQuit.Location = New System.Drawing.Point(647, 502)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQuit.Size = New System.Drawing.Size(94, 38)
        Me.cmdQuit.TabIndex = 6
        Me.cmdQuit.Text = "QUIT"
        Me.cmdQuit.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(452, 502)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(106, 40)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "I AGREE"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'pnlExpDate
        '
        Me.pnlExpDate.BackColor = System.Drawing.Color.White
        Me.pnlExpDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlExpDate.Controls.Add(Me.lblExpdate)
        Me.pnlExpDate.Location = New System.Drawing.Point(12, 477)
        Me.pnlExpDate.Name = "pnlExpDate"
        Me.pnlExpDate.Size = New System.Drawing.Size(602, 22)
        Me.pnlExpDate.TabIndex = 38
        '
        'lblExpdate
        '
        Me.lblExpdate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpdate.Location = New System.Drawing.Point(3, 0)
        Me.lblExpdate.Name = "lblExpdate"
        Me.lblExpdate.Size = New System.Drawing.Size(552, 16)
        Me.lblExpdate.TabIndex = 39
        Me.lblExpdate.Text = "Label2"
        '
        'fraDisclaimer
        '
        Me.fraDisclaimer.BackColor = System.Drawing.Color.White
        Me.fraDisclaimer.Controls.Add(Me.Label5)
        Me.fraDisclaimer.Controls.Add(Me.Label2)
        Me.fraDisclaimer.Controls.Add(Me.Label4)
        Me.fraDisclaimer.Controls.Add(Me.Label1)
        Me.fraDisclaimer.Controls.Add(Me.Label3)
        Me.fraDisclaimer.Location = New System.Drawing.Point(0, 0)
        Me.fraDisclaimer.Name = "fraDisclaimer"
        Me.fraDisclaimer.Size = New System.Drawing.Size(774, 476)
        Me.fraDisclaimer.TabIndex = 43
        Me.fraDisclaimer.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 340)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(768, 137)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 209)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(767, 32)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "You must not distribute output from the software to any competitor of Vantera Process" &
    " without the express written permission of Vantera Process."
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(770, 182)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 240)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(768, 96)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(472, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "EVROVEL-TOWER® Software License Agreement (""Agreement"")"
        '
        'btnHelpOK
        '
        Me.btnHelpOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnHelpOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelpOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelpOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHelpOK.Location = New System.Drawing.Point(340, 502)
        Me.btnHelpOK.Name = "btnHelpOK"
        Me.btnHelpOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHelpOK.Size = New System.Drawing.Size(106, 40)
        Me.btnHelpOK.TabIndex = 44
        Me.btnHelpOK.Text = "OK"
        Me.btnHelpOK.UseVisualStyleBackColor = False
        Me.btnHelpOK.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1700
        '
        'fraDisclaimer1
        '
        Me.fraDisclaimer1.BackColor = System.Drawing.Color.White
        Me.fraDisclaimer1.Controls.Add(Me.Label15)
        Me.fraDisclaimer1.Controls.Add(Me.Label14)
        Me.fraDisclaimer1.Controls.Add(Me.Label6)
        Me.fraDisclaimer1.Controls.Add(Me.Label8)
        Me.fraDisclaimer1.Controls.Add(Me.Label9)
        Me.fraDisclaimer1.Controls.Add(Me.Label10)
        Me.fraDisclaimer1.Location = New System.Drawing.Point(0, 0)
        Me.fraDisclaimer1.Name = "fraDisclaimer1"
        Me.fraDisclaimer1.Size = New System.Drawing.Size(774, 476)
        Me.fraDisclaimer1.TabIndex = 45
        Me.fraDisclaimer1.TabStop = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(4, 238)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(770, 141)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(4, 185)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(770, 50)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = resources.GetString("Label14.Text")
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 150)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(768, 38)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "• Vantera Process, LP reserves all rights in the copyright, software, and materials." &
    " Redmarsh Energy is granted permission only to duplicate the EVROVEL-TOWER® software.  "
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(770, 37)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "• The software may be installed on a Redmarsh Energy network server, as needed, provi" &
    "ded that the software is used in the manner intended and is used by Redmarsh Energy " &
    "only. "
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(770, 50)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(754, 38)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Vantera Process, LP (""EVROVEL"") is granting Redmarsh Energy Company (""Redmarsh Energy"") permission " &
    "to download the software " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with the following conditions:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'fraDisclaimer2
        '
        Me.fraDisclaimer2.BackColor = System.Drawing.Color.White
        Me.fraDisclaimer2.Controls.Add(Me.Label7)
        Me.fraDisclaimer2.Controls.Add(Me.Label11)
        Me.fraDisclaimer2.Controls.Add(Me.Label12)
        Me.fraDisclaimer2.Controls.Add(Me.Label13)
        Me.fraDisclaimer2.Controls.Add(Me.Label16)
        Me.fraDisclaimer2.Controls.Add(Me.Label17)
        Me.fraDisclaimer2.Location = New System.Drawing.Point(0, 0)
        Me.fraDisclaimer2.Name = "fraDisclaimer2"
        Me.fraDisclaimer2.Size = New System.Drawing.Size(774, 476)
        Me.fraDisclaimer2.TabIndex = 46
        Me.fraDisclaimer2.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 238)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(770, 141)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 185)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(770, 50)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = resources.GetString("Label11.Text")
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 150)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(768, 38)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "• Vantera Process, LP reserves all rights in the copyright, software, and materials." &
    " GREYWATER is granted permission only to duplicate the EVROVEL-TOWER® software."
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(770, 37)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "• The software may be installed on a GREYWATER network server, as needed, provided" &
    " that the software is used in the manner intended and is used by GREYWATER only."
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(4, 100)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(770, 50)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(754, 38)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Vantera Process, LP (""EVROVEL"") is granting Greywater Chemical International LLC. (""GREYWATER"") perm" &
    "ission to download the software with the following conditions:"
        '
        'frmDisclaimer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(788, 548)
        Me.Controls.Add(Me.btnHelpOK)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdRenewal)
        Me.Controls.Add(Me.pnlExpDate)
        Me.Controls.Add(Me.fraDisclaimer1)
        Me.Controls.Add(Me.fraDisclaimer)
        Me.Controls.Add(Me.fraDisclaimer2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmDisclaimer"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "EVROVEL-TOWER® Software v 5.4"
        Me.pnlExpDate.ResumeLayout(False)
        Me.fraDisclaimer.ResumeLayout(False)
        Me.fraDisclaimer1.ResumeLayout(False)
        Me.fraDisclaimer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
