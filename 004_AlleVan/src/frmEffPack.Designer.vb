Partial Class frmEffPack
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
    If Disposing Then
      If Not components Is Nothing Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(Disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  Public WithEvents picFPHC As System.Windows.Forms.PictureBox
  Public ToolTip1 As System.Windows.Forms.ToolTip
  Public WithEvents TabV1 As System.Windows.Forms.Label
  Public WithEvents fraFPHC As System.Windows.Forms.GroupBox
  Public WithEvents fraSIS As System.Windows.Forms.GroupBox
  Public WithEvents picSIS As System.Windows.Forms.PictureBox
  Public WithEvents fraFP As System.Windows.Forms.GroupBox
  Public WithEvents picFP As System.Windows.Forms.PictureBox
  Public WithEvents fraCMRM As System.Windows.Forms.GroupBox
  Public WithEvents picCMRM As System.Windows.Forms.PictureBox
  Public WithEvents fraCMR As System.Windows.Forms.GroupBox
  Public WithEvents picCMR As System.Windows.Forms.PictureBox
  Public WithEvents fraFR As System.Windows.Forms.GroupBox
  Public WithEvents fraFRM As System.Windows.Forms.GroupBox
  Public WithEvents picFRM As System.Windows.Forms.PictureBox
  Public WithEvents picFR As System.Windows.Forms.PictureBox
  Public WithEvents fraSnow As System.Windows.Forms.GroupBox
  Public WithEvents picSnow As System.Windows.Forms.PictureBox
  Public WithEvents fraBX As System.Windows.Forms.GroupBox
  Public WithEvents picBX As System.Windows.Forms.PictureBox
  Public WithEvents fraGR As System.Windows.Forms.GroupBox
  Public WithEvents picGR As System.Windows.Forms.PictureBox
  Public WithEvents fraISP As System.Windows.Forms.GroupBox
  Public WithEvents picISP As System.Windows.Forms.PictureBox
  Public WithEvents fraIMTP As System.Windows.Forms.GroupBox
  Public WithEvents picIMTP As System.Windows.Forms.PictureBox
  Public WithEvents fraBetaP As System.Windows.Forms.GroupBox
  Public WithEvents fraHP As System.Windows.Forms.GroupBox
  Public WithEvents picBetaP As System.Windows.Forms.PictureBox
  Public WithEvents picHP As System.Windows.Forms.PictureBox
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEffPack))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.picFPHC = New System.Windows.Forms.PictureBox
    Me.TabV1 = New System.Windows.Forms.Label
    Me.fraFPHC = New System.Windows.Forms.GroupBox
    Me.fraSIS = New System.Windows.Forms.GroupBox
    Me.picSIS = New System.Windows.Forms.PictureBox
    Me.fraFP = New System.Windows.Forms.GroupBox
    Me.picFP = New System.Windows.Forms.PictureBox
    Me.fraCMRM = New System.Windows.Forms.GroupBox
    Me.picCMRM = New System.Windows.Forms.PictureBox
    Me.fraCMR = New System.Windows.Forms.GroupBox
    Me.picCMR = New System.Windows.Forms.PictureBox
    Me.fraFR = New System.Windows.Forms.GroupBox
    Me.picFR = New System.Windows.Forms.PictureBox
    Me.fraFRM = New System.Windows.Forms.GroupBox
    Me.picFRM = New System.Windows.Forms.PictureBox
    Me.fraSnow = New System.Windows.Forms.GroupBox
    Me.picSnow = New System.Windows.Forms.PictureBox
    Me.fraBX = New System.Windows.Forms.GroupBox
    Me.picBX = New System.Windows.Forms.PictureBox
    Me.fraGR = New System.Windows.Forms.GroupBox
    Me.picGR = New System.Windows.Forms.PictureBox
    Me.fraISP = New System.Windows.Forms.GroupBox
    Me.picISP = New System.Windows.Forms.PictureBox
    Me.fraIMTP = New System.Windows.Forms.GroupBox
    Me.picIMTP = New System.Windows.Forms.PictureBox
    Me.fraBetaP = New System.Windows.Forms.GroupBox
    Me.picBetaP = New System.Windows.Forms.PictureBox
    Me.fraHP = New System.Windows.Forms.GroupBox
    Me.picHP = New System.Windows.Forms.PictureBox
    CType(Me.picFPHC, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraFPHC.SuspendLayout()
    Me.fraSIS.SuspendLayout()
    CType(Me.picSIS, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraFP.SuspendLayout()
    CType(Me.picFP, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraCMRM.SuspendLayout()
    CType(Me.picCMRM, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraCMR.SuspendLayout()
    CType(Me.picCMR, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraFR.SuspendLayout()
    CType(Me.picFR, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraFRM.SuspendLayout()
    CType(Me.picFRM, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraSnow.SuspendLayout()
    CType(Me.picSnow, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraBX.SuspendLayout()
    CType(Me.picBX, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraGR.SuspendLayout()
    CType(Me.picGR, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraISP.SuspendLayout()
    CType(Me.picISP, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraIMTP.SuspendLayout()
    CType(Me.picIMTP, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraBetaP.SuspendLayout()
    CType(Me.picBetaP, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.fraHP.SuspendLayout()
    CType(Me.picHP, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'picFPHC
    '
    Me.picFPHC.BackColor = System.Drawing.SystemColors.Control
    Me.picFPHC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picFPHC.Cursor = System.Windows.Forms.Cursors.Default
    Me.picFPHC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picFPHC.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picFPHC.Image = CType(resources.GetObject("picFPHC.Image"), System.Drawing.Image)
    Me.picFPHC.Location = New System.Drawing.Point(0, 0)
    Me.picFPHC.Name = "picFPHC"
    Me.picFPHC.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picFPHC.Size = New System.Drawing.Size(249, 454)
    Me.picFPHC.TabIndex = 1
    Me.picFPHC.TabStop = False
    '
    'TabV1
    '
    Me.TabV1.Location = New System.Drawing.Point(586, 577)
    Me.TabV1.Name = "TabV1"
    Me.TabV1.Size = New System.Drawing.Size(12, 36)
    Me.TabV1.TabIndex = 12
    Me.TabV1.Text = "V1"
    Me.TabV1.Visible = False
    '
    'fraFPHC
    '
    Me.fraFPHC.Controls.Add(Me.picFPHC)
    Me.fraFPHC.Location = New System.Drawing.Point(0, 0)
    Me.fraFPHC.Name = "fraFPHC"
    Me.fraFPHC.Size = New System.Drawing.Size(249, 454)
    Me.fraFPHC.TabIndex = 20
    Me.fraFPHC.TabStop = False
    '
    'fraSIS
    '
    Me.fraSIS.Controls.Add(Me.picSIS)
    Me.fraSIS.Location = New System.Drawing.Point(0, 0)
    Me.fraSIS.Name = "fraSIS"
    Me.fraSIS.Size = New System.Drawing.Size(486, 604)
    Me.fraSIS.TabIndex = 21
    Me.fraSIS.TabStop = False
    '
    'picSIS
    '
    Me.picSIS.BackColor = System.Drawing.SystemColors.Control
    Me.picSIS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picSIS.Cursor = System.Windows.Forms.Cursors.Default
    Me.picSIS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picSIS.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picSIS.Image = CType(resources.GetObject("picSIS.Image"), System.Drawing.Image)
    Me.picSIS.Location = New System.Drawing.Point(2, 2)
    Me.picSIS.Name = "picSIS"
    Me.picSIS.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picSIS.Size = New System.Drawing.Size(480, 597)
    Me.picSIS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picSIS.TabIndex = 11
    Me.picSIS.TabStop = False
    '
    'fraFP
    '
    Me.fraFP.Controls.Add(Me.picFP)
    Me.fraFP.Location = New System.Drawing.Point(0, 0)
    Me.fraFP.Name = "fraFP"
    Me.fraFP.Size = New System.Drawing.Size(226, 698)
    Me.fraFP.TabIndex = 22
    Me.fraFP.TabStop = False
    '
    'picFP
    '
    Me.picFP.BackColor = System.Drawing.SystemColors.Control
    Me.picFP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picFP.Cursor = System.Windows.Forms.Cursors.Default
    Me.picFP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picFP.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picFP.Image = CType(resources.GetObject("picFP.Image"), System.Drawing.Image)
    Me.picFP.Location = New System.Drawing.Point(2, 2)
    Me.picFP.Name = "picFP"
    Me.picFP.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picFP.Size = New System.Drawing.Size(226, 698)
    Me.picFP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.picFP.TabIndex = 1
    Me.picFP.TabStop = False
    '
    'fraCMRM
    '
    Me.fraCMRM.Controls.Add(Me.picCMRM)
    Me.fraCMRM.Location = New System.Drawing.Point(0, 0)
    Me.fraCMRM.Name = "fraCMRM"
    Me.fraCMRM.Size = New System.Drawing.Size(490, 620)
    Me.fraCMRM.TabIndex = 23
    Me.fraCMRM.TabStop = False
    '
    'picCMRM
    '
    Me.picCMRM.BackColor = System.Drawing.SystemColors.Control
    Me.picCMRM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picCMRM.Cursor = System.Windows.Forms.Cursors.Default
    Me.picCMRM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picCMRM.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picCMRM.Image = CType(resources.GetObject("picCMRM.Image"), System.Drawing.Image)
    Me.picCMRM.Location = New System.Drawing.Point(0, 0)
    Me.picCMRM.Name = "picCMRM"
    Me.picCMRM.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picCMRM.Size = New System.Drawing.Size(468, 605)
    Me.picCMRM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picCMRM.TabIndex = 6
    Me.picCMRM.TabStop = False
    '
    'fraCMR
    '
    Me.fraCMR.Controls.Add(Me.picCMR)
    Me.fraCMR.Location = New System.Drawing.Point(0, 0)
    Me.fraCMR.Name = "fraCMR"
    Me.fraCMR.Size = New System.Drawing.Size(490, 617)
    Me.fraCMR.TabIndex = 24
    Me.fraCMR.TabStop = False
    '
    'picCMR
    '
    Me.picCMR.BackColor = System.Drawing.SystemColors.Control
    Me.picCMR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picCMR.Cursor = System.Windows.Forms.Cursors.Default
    Me.picCMR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picCMR.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picCMR.Image = CType(resources.GetObject("picCMR.Image"), System.Drawing.Image)
    Me.picCMR.Location = New System.Drawing.Point(0, 0)
    Me.picCMR.Name = "picCMR"
    Me.picCMR.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picCMR.Size = New System.Drawing.Size(489, 617)
    Me.picCMR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picCMR.TabIndex = 7
    Me.picCMR.TabStop = False
    '
    'fraFR
    '
    Me.fraFR.Controls.Add(Me.picFR)
    Me.fraFR.Location = New System.Drawing.Point(0, 0)
    Me.fraFR.Name = "fraFR"
    Me.fraFR.Size = New System.Drawing.Size(485, 600)
    Me.fraFR.TabIndex = 25
    Me.fraFR.TabStop = False
    '
    'picFR
    '
    Me.picFR.BackColor = System.Drawing.SystemColors.Control
    Me.picFR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picFR.Cursor = System.Windows.Forms.Cursors.Default
    Me.picFR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picFR.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picFR.Image = CType(resources.GetObject("picFR.Image"), System.Drawing.Image)
    Me.picFR.Location = New System.Drawing.Point(0, 0)
    Me.picFR.Name = "picFR"
    Me.picFR.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picFR.Size = New System.Drawing.Size(481, 598)
    Me.picFR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picFR.TabIndex = 9
    Me.picFR.TabStop = False
    '
    'fraFRM
    '
    Me.fraFRM.Controls.Add(Me.picFRM)
    Me.fraFRM.Location = New System.Drawing.Point(0, 0)
    Me.fraFRM.Name = "fraFRM"
    Me.fraFRM.Size = New System.Drawing.Size(472, 600)
    Me.fraFRM.TabIndex = 26
    Me.fraFRM.TabStop = False
    '
    'picFRM
    '
    Me.picFRM.BackColor = System.Drawing.SystemColors.Control
    Me.picFRM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picFRM.Cursor = System.Windows.Forms.Cursors.Default
    Me.picFRM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picFRM.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picFRM.Image = CType(resources.GetObject("picFRM.Image"), System.Drawing.Image)
    Me.picFRM.Location = New System.Drawing.Point(2, 2)
    Me.picFRM.Name = "picFRM"
    Me.picFRM.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picFRM.Size = New System.Drawing.Size(468, 595)
    Me.picFRM.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picFRM.TabIndex = 10
    Me.picFRM.TabStop = False
    '
    'fraSnow
    '
    Me.fraSnow.Controls.Add(Me.picSnow)
    Me.fraSnow.Location = New System.Drawing.Point(0, 0)
    Me.fraSnow.Name = "fraSnow"
    Me.fraSnow.Size = New System.Drawing.Size(482, 605)
    Me.fraSnow.TabIndex = 27
    Me.fraSnow.TabStop = False
    '
    'picSnow
    '
    Me.picSnow.BackColor = System.Drawing.SystemColors.Control
    Me.picSnow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picSnow.Cursor = System.Windows.Forms.Cursors.Default
    Me.picSnow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picSnow.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picSnow.Image = CType(resources.GetObject("picSnow.Image"), System.Drawing.Image)
    Me.picSnow.Location = New System.Drawing.Point(2, 2)
    Me.picSnow.Name = "picSnow"
    Me.picSnow.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picSnow.Size = New System.Drawing.Size(477, 600)
    Me.picSnow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picSnow.TabIndex = 5
    Me.picSnow.TabStop = False
    '
    'fraBX
    '
    Me.fraBX.Controls.Add(Me.picBX)
    Me.fraBX.Location = New System.Drawing.Point(0, 0)
    Me.fraBX.Name = "fraBX"
    Me.fraBX.Size = New System.Drawing.Size(759, 520)
    Me.fraBX.TabIndex = 28
    Me.fraBX.TabStop = False
    '
    'picBX
    '
    Me.picBX.BackColor = System.Drawing.SystemColors.Control
    Me.picBX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picBX.Cursor = System.Windows.Forms.Cursors.Default
    Me.picBX.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picBX.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picBX.Image = CType(resources.GetObject("picBX.Image"), System.Drawing.Image)
    Me.picBX.Location = New System.Drawing.Point(0, 0)
    Me.picBX.Name = "picBX"
    Me.picBX.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picBX.Size = New System.Drawing.Size(757, 516)
    Me.picBX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picBX.TabIndex = 4
    Me.picBX.TabStop = False
    '
    'fraGR
    '
    Me.fraGR.Controls.Add(Me.picGR)
    Me.fraGR.Location = New System.Drawing.Point(0, 0)
    Me.fraGR.Name = "fraGR"
    Me.fraGR.Size = New System.Drawing.Size(791, 466)
    Me.fraGR.TabIndex = 29
    Me.fraGR.TabStop = False
    '
    'picGR
    '
    Me.picGR.BackColor = System.Drawing.SystemColors.Control
    Me.picGR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picGR.Cursor = System.Windows.Forms.Cursors.Default
    Me.picGR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picGR.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picGR.Image = CType(resources.GetObject("picGR.Image"), System.Drawing.Image)
    Me.picGR.Location = New System.Drawing.Point(0, 0)
    Me.picGR.Name = "picGR"
    Me.picGR.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picGR.Size = New System.Drawing.Size(792, 463)
    Me.picGR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picGR.TabIndex = 8
    Me.picGR.TabStop = False
    '
    'fraISP
    '
    Me.fraISP.Controls.Add(Me.picISP)
    Me.fraISP.Location = New System.Drawing.Point(0, 0)
    Me.fraISP.Name = "fraISP"
    Me.fraISP.Size = New System.Drawing.Size(218, 372)
    Me.fraISP.TabIndex = 30
    Me.fraISP.TabStop = False
    '
    'picISP
    '
    Me.picISP.BackColor = System.Drawing.SystemColors.Control
    Me.picISP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picISP.Cursor = System.Windows.Forms.Cursors.Default
    Me.picISP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picISP.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picISP.Image = CType(resources.GetObject("picISP.Image"), System.Drawing.Image)
    Me.picISP.Location = New System.Drawing.Point(2, 2)
    Me.picISP.Name = "picISP"
    Me.picISP.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picISP.Size = New System.Drawing.Size(212, 370)
    Me.picISP.TabIndex = 3
    Me.picISP.TabStop = False
    '
    'fraIMTP
    '
    Me.fraIMTP.Controls.Add(Me.picIMTP)
    Me.fraIMTP.Location = New System.Drawing.Point(0, 0)
    Me.fraIMTP.Name = "fraIMTP"
    Me.fraIMTP.Size = New System.Drawing.Size(465, 589)
    Me.fraIMTP.TabIndex = 31
    Me.fraIMTP.TabStop = False
    '
    'picIMTP
    '
    Me.picIMTP.BackColor = System.Drawing.SystemColors.Control
    Me.picIMTP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picIMTP.Cursor = System.Windows.Forms.Cursors.Default
    Me.picIMTP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picIMTP.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picIMTP.Image = CType(resources.GetObject("picIMTP.Image"), System.Drawing.Image)
    Me.picIMTP.Location = New System.Drawing.Point(2, 2)
    Me.picIMTP.Name = "picIMTP"
    Me.picIMTP.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picIMTP.Size = New System.Drawing.Size(459, 585)
    Me.picIMTP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picIMTP.TabIndex = 17
    Me.picIMTP.TabStop = False
    '
    'fraBetaP
    '
    Me.fraBetaP.Controls.Add(Me.picBetaP)
    Me.fraBetaP.Location = New System.Drawing.Point(0, 0)
    Me.fraBetaP.Name = "fraBetaP"
    Me.fraBetaP.Size = New System.Drawing.Size(520, 629)
    Me.fraBetaP.TabIndex = 32
    Me.fraBetaP.TabStop = False
    '
    'picBetaP
    '
    Me.picBetaP.BackColor = System.Drawing.SystemColors.Control
    Me.picBetaP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picBetaP.Cursor = System.Windows.Forms.Cursors.Default
    Me.picBetaP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picBetaP.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picBetaP.Image = CType(resources.GetObject("picBetaP.Image"), System.Drawing.Image)
    Me.picBetaP.Location = New System.Drawing.Point(2, 2)
    Me.picBetaP.Name = "picBetaP"
    Me.picBetaP.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picBetaP.Size = New System.Drawing.Size(514, 624)
    Me.picBetaP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picBetaP.TabIndex = 19
    Me.picBetaP.TabStop = False
    '
    'fraHP
    '
    Me.fraHP.Controls.Add(Me.picHP)
    Me.fraHP.Location = New System.Drawing.Point(0, 0)
    Me.fraHP.Name = "fraHP"
    Me.fraHP.Size = New System.Drawing.Size(454, 580)
    Me.fraHP.TabIndex = 33
    Me.fraHP.TabStop = False
    '
    'picHP
    '
    Me.picHP.BackColor = System.Drawing.SystemColors.Control
    Me.picHP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.picHP.Cursor = System.Windows.Forms.Cursors.Default
    Me.picHP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.picHP.ForeColor = System.Drawing.SystemColors.ControlText
    Me.picHP.Image = CType(resources.GetObject("picHP.Image"), System.Drawing.Image)
    Me.picHP.Location = New System.Drawing.Point(2, 2)
    Me.picHP.Name = "picHP"
    Me.picHP.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.picHP.Size = New System.Drawing.Size(448, 576)
    Me.picHP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picHP.TabIndex = 12
    Me.picHP.TabStop = False
    '
    'frmEffPack
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(790, 674)
    Me.Controls.Add(Me.fraFP)
    Me.Controls.Add(Me.fraFPHC)
    Me.Controls.Add(Me.fraSnow)
    Me.Controls.Add(Me.fraSIS)
    Me.Controls.Add(Me.fraISP)
    Me.Controls.Add(Me.fraIMTP)
    Me.Controls.Add(Me.fraHP)
    Me.Controls.Add(Me.fraGR)
    Me.Controls.Add(Me.fraFRM)
    Me.Controls.Add(Me.fraFR)
    Me.Controls.Add(Me.fraCMRM)
    Me.Controls.Add(Me.fraCMR)
    Me.Controls.Add(Me.fraBX)
    Me.Controls.Add(Me.fraBetaP)
    Me.Controls.Add(Me.TabV1)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmEffPack"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text = "PACKING EFFICIENCY"
    CType(Me.picFPHC, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraFPHC.ResumeLayout(False)
    Me.fraSIS.ResumeLayout(False)
    CType(Me.picSIS, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraFP.ResumeLayout(False)
    Me.fraFP.PerformLayout()
    CType(Me.picFP, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraCMRM.ResumeLayout(False)
    CType(Me.picCMRM, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraCMR.ResumeLayout(False)
    CType(Me.picCMR, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraFR.ResumeLayout(False)
    CType(Me.picFR, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraFRM.ResumeLayout(False)
    CType(Me.picFRM, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraSnow.ResumeLayout(False)
    CType(Me.picSnow, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraBX.ResumeLayout(False)
    CType(Me.picBX, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraGR.ResumeLayout(False)
    CType(Me.picGR, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraISP.ResumeLayout(False)
    CType(Me.picISP, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraIMTP.ResumeLayout(False)
    CType(Me.picIMTP, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraBetaP.ResumeLayout(False)
    CType(Me.picBetaP, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fraHP.ResumeLayout(False)
    CType(Me.picHP, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
End Class
