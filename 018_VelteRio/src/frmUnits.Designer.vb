Partial Class frmUnits
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkDefUnits As System.Windows.Forms.CheckBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents _lblUnits_31 As System.Windows.Forms.Label
	Public WithEvents _lblUnits_36 As System.Windows.Forms.Label
	Public WithEvents _lblUnits_38 As System.Windows.Forms.Label
	Public WithEvents _lblUnits_19 As System.Windows.Forms.Label
	Public WithEvents lblPDrop As System.Windows.Forms.Label
	Public WithEvents _lblUnits_21 As System.Windows.Forms.Label
	Public WithEvents _lblUnits_24 As System.Windows.Forms.Label
	Public WithEvents _lblUnits_25 As System.Windows.Forms.Label
	Public WithEvents _lblUnits_26 As System.Windows.Forms.Label
	Public WithEvents _lblUnits_27 As System.Windows.Forms.Label
	Public WithEvents lblSpecMassRate As System.Windows.Forms.Label
	Public WithEvents _lblUnits_1 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label30 As System.Windows.Forms.Label
	Public WithEvents Label33 As System.Windows.Forms.Label
	Public WithEvents Label45 As System.Windows.Forms.Label
	Public WithEvents Label49 As System.Windows.Forms.Label
	Public WithEvents _lblUnits_30 As System.Windows.Forms.Label
	Public WithEvents lblPDropAbs As System.Windows.Forms.Label
	Public WithEvents cboTwrDia As System.Windows.Forms.ComboBox
	Public WithEvents cboWeirLoad As System.Windows.Forms.ComboBox
	Public WithEvents cboPDropTray As System.Windows.Forms.ComboBox
	Public WithEvents cboVelocity As System.Windows.Forms.ComboBox
	Public WithEvents cboHeight As System.Windows.Forms.ComboBox
	Public WithEvents cboLength As System.Windows.Forms.ComboBox
	Public WithEvents cboSmallDim As System.Windows.Forms.ComboBox
	Public WithEvents cboMassRatePerArea As System.Windows.Forms.ComboBox
	Public WithEvents cboCFactor As System.Windows.Forms.ComboBox
	Public WithEvents cboPDropAbs As System.Windows.Forms.ComboBox
	Public WithEvents cboMassRate As System.Windows.Forms.ComboBox
	Public WithEvents cboVapDensity As System.Windows.Forms.ComboBox
	Public WithEvents cboVapVolumeRate As System.Windows.Forms.ComboBox
	Public WithEvents cboVapStdRate As System.Windows.Forms.ComboBox
	Public WithEvents cboVapLoad As System.Windows.Forms.ComboBox
	Public WithEvents cboLiqVolumeRate As System.Windows.Forms.ComboBox
	Public WithEvents cboLiqLoad As System.Windows.Forms.ComboBox
	Public WithEvents cboTemperature As System.Windows.Forms.ComboBox
	Public WithEvents cboPressure As System.Windows.Forms.ComboBox
	Public WithEvents cboEnthalpy As System.Windows.Forms.ComboBox
	Public WithEvents cboArea As System.Windows.Forms.ComboBox
	Public WithEvents cboFFactor As System.Windows.Forms.ComboBox
	Public WithEvents cboPDropPack As System.Windows.Forms.ComboBox
	Public WithEvents cboWeight As System.Windows.Forms.ComboBox
	Public WithEvents lblWeight As System.Windows.Forms.Label
	Public WithEvents lblCurrency As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents cboHeatRate As System.Windows.Forms.ComboBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents cboVolume As System.Windows.Forms.ComboBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents cboLiqDensity As System.Windows.Forms.ComboBox
	Public WithEvents cboPDropInt As System.Windows.Forms.ComboBox
	Public WithEvents lblHead As System.Windows.Forms.Label
	Public WithEvents cboHead As System.Windows.Forms.ComboBox
	Public WithEvents cboPDropHot As System.Windows.Forms.ComboBox
	Public WithEvents lblPDropHot As System.Windows.Forms.Label
	Public WithEvents cboPDropPerLgt As System.Windows.Forms.ComboBox
	Public WithEvents lblPDropPerLgt As System.Windows.Forms.Label
	Public WithEvents lblMixedVolRate As System.Windows.Forms.Label
	Public WithEvents cboTotalVolRate As System.Windows.Forms.ComboBox
	Public WithEvents cboCurrency As System.Windows.Forms.ComboBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUnits))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._lblUnits_31 = New System.Windows.Forms.Label()
        Me._lblUnits_36 = New System.Windows.Forms.Label()
        Me._lblUnits_38 = New System.Windows.Forms.Label()
        Me._lblUnits_24 = New System.Windows.Forms.Label()
        Me._lblUnits_25 = New System.Windows.Forms.Label()
        Me._lblUnits_26 = New System.Windows.Forms.Label()
        Me._lblUnits_27 = New System.Windows.Forms.Label()
        Me.lblSpecMassRate = New System.Windows.Forms.Label()
        Me._lblUnits_1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me._lblUnits_30 = New System.Windows.Forms.Label()
        Me.lblWeight = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkDefUnits = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cboTwrDia = New System.Windows.Forms.ComboBox()
        Me.cboWeirLoad = New System.Windows.Forms.ComboBox()
        Me.cboPDropTray = New System.Windows.Forms.ComboBox()
        Me.cboVelocity = New System.Windows.Forms.ComboBox()
        Me.cboHeight = New System.Windows.Forms.ComboBox()
        Me.cboLength = New System.Windows.Forms.ComboBox()
        Me.cboSmallDim = New System.Windows.Forms.ComboBox()
        Me._lblUnits_19 = New System.Windows.Forms.Label()
        Me.lblPDrop = New System.Windows.Forms.Label()
        Me._lblUnits_21 = New System.Windows.Forms.Label()
        Me.cboMassRatePerArea = New System.Windows.Forms.ComboBox()
        Me.cboCFactor = New System.Windows.Forms.ComboBox()
        Me.cboPDropAbs = New System.Windows.Forms.ComboBox()
        Me.cboMassRate = New System.Windows.Forms.ComboBox()
        Me.cboVapDensity = New System.Windows.Forms.ComboBox()
        Me.cboVapVolumeRate = New System.Windows.Forms.ComboBox()
        Me.cboVapStdRate = New System.Windows.Forms.ComboBox()
        Me.cboVapLoad = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cboLiqVolumeRate = New System.Windows.Forms.ComboBox()
        Me.cboLiqLoad = New System.Windows.Forms.ComboBox()
        Me.cboTemperature = New System.Windows.Forms.ComboBox()
        Me.cboPressure = New System.Windows.Forms.ComboBox()
        Me.cboEnthalpy = New System.Windows.Forms.ComboBox()
        Me.cboArea = New System.Windows.Forms.ComboBox()
        Me.cboFFactor = New System.Windows.Forms.ComboBox()
        Me.lblPDropAbs = New System.Windows.Forms.Label()
        Me.cboPDropPack = New System.Windows.Forms.ComboBox()
        Me.cboWeight = New System.Windows.Forms.ComboBox()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.lblCurrency = New System.Windows.Forms.Label()
        Me.cboHeatRate = New System.Windows.Forms.ComboBox()
        Me.cboVolume = New System.Windows.Forms.ComboBox()
        Me.cboLiqDensity = New System.Windows.Forms.ComboBox()
        Me.cboPDropInt = New System.Windows.Forms.ComboBox()
        Me.lblHead = New System.Windows.Forms.Label()
        Me.cboHead = New System.Windows.Forms.ComboBox()
        Me.cboPDropHot = New System.Windows.Forms.ComboBox()
        Me.lblPDropHot = New System.Windows.Forms.Label()
        Me.cboPDropPerLgt = New System.Windows.Forms.ComboBox()
        Me.lblPDropPerLgt = New System.Windows.Forms.Label()
        Me.lblMixedVolRate = New System.Windows.Forms.Label()
        Me.cboTotalVolRate = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        '_lblUnits_31
        '
        Me._lblUnits_31.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblUnits_31.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_31.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_31.ForeColor = System.Drawing.Color.Black
        Me._lblUnits_31.Location = New System.Drawing.Point(33, 280)
        Me._lblUnits_31.Name = "_lblUnits_31"
        Me._lblUnits_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_31.Size = New System.Drawing.Size(67, 22)
        Me._lblUnits_31.TabIndex = 53
        Me._lblUnits_31.Text = "Cost"
        Me._lblUnits_31.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me._lblUnits_31, "Units")
        '
        '_lblUnits_36
        '
        Me._lblUnits_36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblUnits_36.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_36.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_36.ForeColor = System.Drawing.Color.Black
        Me._lblUnits_36.Location = New System.Drawing.Point(240, 16)
        Me._lblUnits_36.Name = "_lblUnits_36"
        Me._lblUnits_36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_36.Size = New System.Drawing.Size(128, 22)
        Me._lblUnits_36.TabIndex = 50
        Me._lblUnits_36.Text = "Tower Diameter"
        Me._lblUnits_36.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me._lblUnits_36, "Units")
        '
        '_lblUnits_38
        '
        Me._lblUnits_38.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblUnits_38.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_38.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_38.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_38.Location = New System.Drawing.Point(8, 16)
        Me._lblUnits_38.Name = "_lblUnits_38"
        Me._lblUnits_38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_38.Size = New System.Drawing.Size(91, 21)
        Me._lblUnits_38.TabIndex = 48
        Me._lblUnits_38.Text = "Mass Rate"
        Me._lblUnits_38.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me._lblUnits_38, "Units")
        '
        '_lblUnits_24
        '
        Me._lblUnits_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblUnits_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_24.ForeColor = System.Drawing.Color.Black
        Me._lblUnits_24.Location = New System.Drawing.Point(216, 88)
        Me._lblUnits_24.Name = "_lblUnits_24"
        Me._lblUnits_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_24.Size = New System.Drawing.Size(160, 24)
        Me._lblUnits_24.TabIndex = 71
        Me._lblUnits_24.Text = "Small Column Dimension"
        Me._lblUnits_24.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me._lblUnits_24, "Units")
        '
        '_lblUnits_25
        '
        Me._lblUnits_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblUnits_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_25.ForeColor = System.Drawing.Color.Black
        Me._lblUnits_25.Location = New System.Drawing.Point(232, 112)
        Me._lblUnits_25.Name = "_lblUnits_25"
        Me._lblUnits_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_25.Size = New System.Drawing.Size(136, 16)
        Me._lblUnits_25.TabIndex = 70
        Me._lblUnits_25.Text = "Column Length"
        Me._lblUnits_25.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me._lblUnits_25, "Units")
        '
        '_lblUnits_26
        '
        Me._lblUnits_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblUnits_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_26.ForeColor = System.Drawing.Color.Black
        Me._lblUnits_26.Location = New System.Drawing.Point(224, 40)
        Me._lblUnits_26.Name = "_lblUnits_26"
        Me._lblUnits_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_26.Size = New System.Drawing.Size(137, 21)
        Me._lblUnits_26.TabIndex = 69
        Me._lblUnits_26.Text = "Column Height"
        Me._lblUnits_26.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me._lblUnits_26, "Units")
        '
        '_lblUnits_27
        '
        Me._lblUnits_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblUnits_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_27.ForeColor = System.Drawing.Color.Black
        Me._lblUnits_27.Location = New System.Drawing.Point(224, 136)
        Me._lblUnits_27.Name = "_lblUnits_27"
        Me._lblUnits_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_27.Size = New System.Drawing.Size(152, 24)
        Me._lblUnits_27.TabIndex = 68
        Me._lblUnits_27.Text = "Long Column Dimension"
        Me._lblUnits_27.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me._lblUnits_27, "Units")
        '
        'lblSpecMassRate
        '
        Me.lblSpecMassRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpecMassRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpecMassRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecMassRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSpecMassRate.Location = New System.Drawing.Point(9, 208)
        Me.lblSpecMassRate.Name = "lblSpecMassRate"
        Me.lblSpecMassRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpecMassRate.Size = New System.Drawing.Size(107, 21)
        Me.lblSpecMassRate.TabIndex = 93
        Me.lblSpecMassRate.Text = "Mass Rate"
        Me.lblSpecMassRate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblSpecMassRate, "Units")
        '
        '_lblUnits_1
        '
        Me._lblUnits_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblUnits_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblUnits_1.Location = New System.Drawing.Point(12, 64)
        Me._lblUnits_1.Name = "_lblUnits_1"
        Me._lblUnits_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_1.Size = New System.Drawing.Size(85, 21)
        Me._lblUnits_1.TabIndex = 17
        Me._lblUnits_1.Text = "Density"
        Me._lblUnits_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me._lblUnits_1, "Units")
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(288, 208)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(67, 22)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Area"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label16, "Units")
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(256, 184)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(96, 16)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Correction Factor"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label17, "Units")
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(9, 184)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(88, 22)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Flood Factor"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label18, "Units")
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(17, 256)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(91, 22)
        Me.Label21.TabIndex = 83
        Me.Label21.Text = "Tray Pressure Drop"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label21, "Units")
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(9, 160)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(104, 22)
        Me.Label30.TabIndex = 69
        Me.Label30.Text = "Velocity"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label30, "Units")
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(9, 112)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(104, 21)
        Me.Label33.TabIndex = 103
        Me.Label33.Text = "Liquid Volume Rate"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label33, "Units")
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(9, 88)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(104, 21)
        Me.Label45.TabIndex = 38
        Me.Label45.Text = "Vapor Load"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label45, "Units")
        '
        '_lblUnits_30
        '
        Me._lblUnits_30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblUnits_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_30.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_30.ForeColor = System.Drawing.Color.Black
        Me._lblUnits_30.Location = New System.Drawing.Point(25, 304)
        Me._lblUnits_30.Name = "_lblUnits_30"
        Me._lblUnits_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_30.Size = New System.Drawing.Size(75, 22)
        Me._lblUnits_30.TabIndex = 113
        Me._lblUnits_30.Text = "Default"
        Me._lblUnits_30.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me._lblUnits_30, "Units")
        '
        'lblWeight
        '
        Me.lblWeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWeight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeight.ForeColor = System.Drawing.Color.Black
        Me.lblWeight.Location = New System.Drawing.Point(296, 282)
        Me.lblWeight.Name = "lblWeight"
        Me.lblWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWeight.Size = New System.Drawing.Size(64, 17)
        Me.lblWeight.TabIndex = 120
        Me.lblWeight.Text = "Weight"
        Me.lblWeight.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.lblWeight, "Units")
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(25, 328)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(75, 22)
        Me.Label4.TabIndex = 124
        Me.Label4.Text = "Currency"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label4, "Units")
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(224, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(137, 21)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "Heat Rate"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label5, "Units")
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(12, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(85, 21)
        Me.Label6.TabIndex = 127
        Me.Label6.Text = "Liquid Density"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label6, "Units")
        '
        'chkDefUnits
        '
        Me.chkDefUnits.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkDefUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDefUnits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDefUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDefUnits.Location = New System.Drawing.Point(232, 335)
        Me.chkDefUnits.Name = "chkDefUnits"
        Me.chkDefUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDefUnits.Size = New System.Drawing.Size(96, 25)
        Me.chkDefUnits.TabIndex = 2
        Me.chkDefUnits.Text = "Default Units"
        Me.chkDefUnits.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(421, 333)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 25)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(341, 333)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(73, 25)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "Set-Up"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cboTwrDia
        '
        Me.cboTwrDia.BackColor = System.Drawing.Color.White
        Me.cboTwrDia.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTwrDia.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTwrDia.ForeColor = System.Drawing.Color.Black
        Me.cboTwrDia.Items.AddRange(New Object() {"in.", "ft.", "m", "mm"})
        Me.cboTwrDia.Location = New System.Drawing.Point(376, 16)
        Me.cboTwrDia.Name = "cboTwrDia"
        Me.cboTwrDia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTwrDia.Size = New System.Drawing.Size(104, 22)
        Me.cboTwrDia.TabIndex = 35
        Me.cboTwrDia.TabStop = False
        Me.cboTwrDia.Tag = "D"
        '
        'cboWeirLoad
        '
        Me.cboWeirLoad.BackColor = System.Drawing.Color.White
        Me.cboWeirLoad.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboWeirLoad.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWeirLoad.ForeColor = System.Drawing.Color.Black
        Me.cboWeirLoad.Items.AddRange(New Object() {"mm/sec.", "mm/min.", "il/sec.", "il/min.", "m/s", "m/min", "ft/min"})
        Me.cboWeirLoad.Location = New System.Drawing.Point(113, 232)
        Me.cboWeirLoad.Name = "cboWeirLoad"
        Me.cboWeirLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboWeirLoad.Size = New System.Drawing.Size(104, 22)
        Me.cboWeirLoad.TabIndex = 65
        Me.cboWeirLoad.TabStop = False
        Me.cboWeirLoad.Tag = "D"
        '
        'cboPDropTray
        '
        Me.cboPDropTray.BackColor = System.Drawing.Color.White
        Me.cboPDropTray.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPDropTray.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPDropTray.ForeColor = System.Drawing.Color.Black
        Me.cboPDropTray.Items.AddRange(New Object() {"in. Water/Tray", "mm Water/Tray"})
        Me.cboPDropTray.Location = New System.Drawing.Point(376, 256)
        Me.cboPDropTray.Name = "cboPDropTray"
        Me.cboPDropTray.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPDropTray.Size = New System.Drawing.Size(104, 22)
        Me.cboPDropTray.TabIndex = 64
        Me.cboPDropTray.TabStop = False
        Me.cboPDropTray.Tag = "D"
        '
        'cboVelocity
        '
        Me.cboVelocity.BackColor = System.Drawing.Color.White
        Me.cboVelocity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboVelocity.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVelocity.ForeColor = System.Drawing.Color.Black
        Me.cboVelocity.Items.AddRange(New Object() {"mm/sec.", "mm/min.", "il/sec.", "il/min."})
        Me.cboVelocity.Location = New System.Drawing.Point(376, 160)
        Me.cboVelocity.Name = "cboVelocity"
        Me.cboVelocity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboVelocity.Size = New System.Drawing.Size(104, 22)
        Me.cboVelocity.TabIndex = 63
        Me.cboVelocity.TabStop = False
        Me.cboVelocity.Tag = "D"
        '
        'cboHeight
        '
        Me.cboHeight.BackColor = System.Drawing.Color.White
        Me.cboHeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboHeight.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHeight.ForeColor = System.Drawing.Color.Black
        Me.cboHeight.Items.AddRange(New Object() {"in.", "ft.", "m", "mm"})
        Me.cboHeight.Location = New System.Drawing.Point(376, 88)
        Me.cboHeight.Name = "cboHeight"
        Me.cboHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboHeight.Size = New System.Drawing.Size(104, 22)
        Me.cboHeight.TabIndex = 60
        Me.cboHeight.TabStop = False
        Me.cboHeight.Tag = "D"
        '
        'cboLength
        '
        Me.cboLength.BackColor = System.Drawing.Color.White
        Me.cboLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLength.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLength.ForeColor = System.Drawing.Color.Black
        Me.cboLength.Items.AddRange(New Object() {"in.", "ft.", "m", "mm"})
        Me.cboLength.Location = New System.Drawing.Point(376, 112)
        Me.cboLength.Name = "cboLength"
        Me.cboLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLength.Size = New System.Drawing.Size(104, 22)
        Me.cboLength.TabIndex = 59
        Me.cboLength.TabStop = False
        Me.cboLength.Tag = "D"
        '
        'cboSmallDim
        '
        Me.cboSmallDim.BackColor = System.Drawing.Color.White
        Me.cboSmallDim.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSmallDim.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSmallDim.ForeColor = System.Drawing.Color.Black
        Me.cboSmallDim.Items.AddRange(New Object() {"in.", "ft.", "m", "mm"})
        Me.cboSmallDim.Location = New System.Drawing.Point(376, 136)
        Me.cboSmallDim.Name = "cboSmallDim"
        Me.cboSmallDim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSmallDim.Size = New System.Drawing.Size(104, 22)
        Me.cboSmallDim.TabIndex = 57
        Me.cboSmallDim.TabStop = False
        Me.cboSmallDim.Tag = "D"
        '
        '_lblUnits_19
        '
        Me._lblUnits_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblUnits_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_19.ForeColor = System.Drawing.Color.Black
        Me._lblUnits_19.Location = New System.Drawing.Point(17, 232)
        Me._lblUnits_19.Name = "_lblUnits_19"
        Me._lblUnits_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_19.Size = New System.Drawing.Size(80, 17)
        Me._lblUnits_19.TabIndex = 76
        Me._lblUnits_19.Text = "Weir Load"
        Me._lblUnits_19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPDrop
        '
        Me.lblPDrop.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPDrop.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPDrop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPDrop.ForeColor = System.Drawing.Color.Black
        Me.lblPDrop.Location = New System.Drawing.Point(248, 256)
        Me.lblPDrop.Name = "lblPDrop"
        Me.lblPDrop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPDrop.Size = New System.Drawing.Size(113, 17)
        Me.lblPDrop.TabIndex = 75
        Me.lblPDrop.Text = "Tray Pressure Drop"
        Me.lblPDrop.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblUnits_21
        '
        Me._lblUnits_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblUnits_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUnits_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUnits_21.ForeColor = System.Drawing.Color.Black
        Me._lblUnits_21.Location = New System.Drawing.Point(272, 160)
        Me._lblUnits_21.Name = "_lblUnits_21"
        Me._lblUnits_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUnits_21.Size = New System.Drawing.Size(80, 17)
        Me._lblUnits_21.TabIndex = 74
        Me._lblUnits_21.Text = "Velocity"
        Me._lblUnits_21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboMassRatePerArea
        '
        Me.cboMassRatePerArea.BackColor = System.Drawing.Color.White
        Me.cboMassRatePerArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMassRatePerArea.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMassRatePerArea.ForeColor = System.Drawing.Color.Black
        Me.cboMassRatePerArea.Items.AddRange(New Object() {"kg/sec/m sq.", "lb/sec/ft sq."})
        Me.cboMassRatePerArea.Location = New System.Drawing.Point(113, 208)
        Me.cboMassRatePerArea.Name = "cboMassRatePerArea"
        Me.cboMassRatePerArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMassRatePerArea.Size = New System.Drawing.Size(104, 22)
        Me.cboMassRatePerArea.TabIndex = 9
        Me.cboMassRatePerArea.TabStop = False
        Me.cboMassRatePerArea.Tag = "P "
        '
        'cboCFactor
        '
        Me.cboCFactor.BackColor = System.Drawing.Color.White
        Me.cboCFactor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCFactor.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCFactor.ForeColor = System.Drawing.Color.Black
        Me.cboCFactor.Items.AddRange(New Object() {"mm/sec.", "mm/min."})
        Me.cboCFactor.Location = New System.Drawing.Point(376, 184)
        Me.cboCFactor.Name = "cboCFactor"
        Me.cboCFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCFactor.Size = New System.Drawing.Size(104, 22)
        Me.cboCFactor.TabIndex = 11
        Me.cboCFactor.TabStop = False
        Me.cboCFactor.Tag = "P "
        '
        'cboPDropAbs
        '
        Me.cboPDropAbs.BackColor = System.Drawing.Color.White
        Me.cboPDropAbs.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPDropAbs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPDropAbs.ForeColor = System.Drawing.Color.Black
        Me.cboPDropAbs.Items.AddRange(New Object() {"kN/sq.m", "mm Water", "Pa", "atm", "psi", "in. Water"})
        Me.cboPDropAbs.Location = New System.Drawing.Point(376, 232)
        Me.cboPDropAbs.Name = "cboPDropAbs"
        Me.cboPDropAbs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPDropAbs.Size = New System.Drawing.Size(104, 22)
        Me.cboPDropAbs.TabIndex = 12
        Me.cboPDropAbs.TabStop = False
        Me.cboPDropAbs.Tag = "P "
        '
        'cboMassRate
        '
        Me.cboMassRate.BackColor = System.Drawing.Color.White
        Me.cboMassRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMassRate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMassRate.ForeColor = System.Drawing.Color.Black
        Me.cboMassRate.Items.AddRange(New Object() {"kg/sec.", "kg/min.", "kg/hour", "lb/sec."})
        Me.cboMassRate.Location = New System.Drawing.Point(112, 16)
        Me.cboMassRate.Name = "cboMassRate"
        Me.cboMassRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMassRate.Size = New System.Drawing.Size(104, 22)
        Me.cboMassRate.TabIndex = 82
        Me.cboMassRate.TabStop = False
        Me.cboMassRate.Tag = "P "
        '
        'cboVapDensity
        '
        Me.cboVapDensity.BackColor = System.Drawing.Color.White
        Me.cboVapDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboVapDensity.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVapDensity.ForeColor = System.Drawing.Color.Black
        Me.cboVapDensity.Items.AddRange(New Object() {"kg/cu.m", "kg/l", "kg/ml", "lb/cu.ft.", "lb/cu.in", "lb/gal.", "lb/bbl.", "g/cu.m"})
        Me.cboVapDensity.Location = New System.Drawing.Point(113, 64)
        Me.cboVapDensity.Name = "cboVapDensity"
        Me.cboVapDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboVapDensity.Size = New System.Drawing.Size(104, 22)
        Me.cboVapDensity.TabIndex = 83
        Me.cboVapDensity.TabStop = False
        Me.cboVapDensity.Tag = "P "
        '
        'cboVapVolumeRate
        '
        Me.cboVapVolumeRate.BackColor = System.Drawing.Color.White
        Me.cboVapVolumeRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboVapVolumeRate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVapVolumeRate.ForeColor = System.Drawing.Color.Black
        Me.cboVapVolumeRate.Items.AddRange(New Object() {"kg/sec.", "kg/min.", "kg/hour", "lb/sec."})
        Me.cboVapVolumeRate.Location = New System.Drawing.Point(113, 88)
        Me.cboVapVolumeRate.Name = "cboVapVolumeRate"
        Me.cboVapVolumeRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboVapVolumeRate.Size = New System.Drawing.Size(104, 22)
        Me.cboVapVolumeRate.TabIndex = 84
        Me.cboVapVolumeRate.TabStop = False
        Me.cboVapVolumeRate.Tag = "P "
        '
        'cboVapStdRate
        '
        Me.cboVapStdRate.BackColor = System.Drawing.Color.White
        Me.cboVapStdRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboVapStdRate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVapStdRate.ForeColor = System.Drawing.Color.Black
        Me.cboVapStdRate.Items.AddRange(New Object() {"sm3/day", "sm3/min", "sm3/h", "sm3/sec", "m3/day", "m3/min", "m3/h", "m3/sec", "lb-mol/hr", "ft3/min", "ft3/sec."})
        Me.cboVapStdRate.Location = New System.Drawing.Point(113, 112)
        Me.cboVapStdRate.Name = "cboVapStdRate"
        Me.cboVapStdRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboVapStdRate.Size = New System.Drawing.Size(104, 22)
        Me.cboVapStdRate.TabIndex = 105
        Me.cboVapStdRate.TabStop = False
        Me.cboVapStdRate.Tag = "P "
        '
        'cboVapLoad
        '
        Me.cboVapLoad.BackColor = System.Drawing.Color.White
        Me.cboVapLoad.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboVapLoad.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVapLoad.ForeColor = System.Drawing.Color.Black
        Me.cboVapLoad.Items.AddRange(New Object() {"kg/sec.", "kg/sec./sq.m", "lb/sec.", "lb/sec/sq.ft", "gal./hour", "ft3/sec."})
        Me.cboVapLoad.Location = New System.Drawing.Point(113, 136)
        Me.cboVapLoad.Name = "cboVapLoad"
        Me.cboVapLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboVapLoad.Size = New System.Drawing.Size(104, 22)
        Me.cboVapLoad.TabIndex = 106
        Me.cboVapLoad.TabStop = False
        Me.cboVapLoad.Tag = "D"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(9, 136)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(104, 24)
        Me.Label49.TabIndex = 107
        Me.Label49.Text = "Vapor Mass Rate"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboLiqVolumeRate
        '
        Me.cboLiqVolumeRate.BackColor = System.Drawing.Color.White
        Me.cboLiqVolumeRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLiqVolumeRate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLiqVolumeRate.ForeColor = System.Drawing.Color.Black
        Me.cboLiqVolumeRate.Items.AddRange(New Object() {"kg/hour", "m3/sec.", "ft3/min.", "ft3/sec.", "mm3/sec.", "mm3/min.", "sq.ft/min.", "gal./hour", "gal./min.", "gal./sec.", "barrel/day", "kg/sec.", "barrel/min.", "m3/day", "m3/hour", "m3/sec.", "ml/sec.", "ml/min.", "liters/sec.", "liters/min.", "liters/hour", "cu.m/min", "cu.ft/hr", "cu. in/sec.", "cu. cm/sec.", "mu.mm/sec."})
        Me.cboLiqVolumeRate.Location = New System.Drawing.Point(113, 160)
        Me.cboLiqVolumeRate.Name = "cboLiqVolumeRate"
        Me.cboLiqVolumeRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLiqVolumeRate.Size = New System.Drawing.Size(104, 22)
        Me.cboLiqVolumeRate.TabIndex = 108
        Me.cboLiqVolumeRate.TabStop = False
        Me.cboLiqVolumeRate.Tag = "P "
        '
        'cboLiqLoad
        '
        Me.cboLiqLoad.BackColor = System.Drawing.Color.White
        Me.cboLiqLoad.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLiqLoad.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLiqLoad.ForeColor = System.Drawing.Color.Black
        Me.cboLiqLoad.Items.AddRange(New Object() {"kg/sec./m sq.", "lb/sec./ft sq."})
        Me.cboLiqLoad.Location = New System.Drawing.Point(113, 184)
        Me.cboLiqLoad.Name = "cboLiqLoad"
        Me.cboLiqLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLiqLoad.Size = New System.Drawing.Size(104, 22)
        Me.cboLiqLoad.TabIndex = 109
        Me.cboLiqLoad.TabStop = False
        Me.cboLiqLoad.Tag = "P "
        '
        'cboTemperature
        '
        Me.cboTemperature.BackColor = System.Drawing.Color.White
        Me.cboTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTemperature.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTemperature.ForeColor = System.Drawing.Color.Black
        Me.cboTemperature.Items.AddRange(New Object() {"Kelvin", "Centigrade", "Fahrenheit"})
        Me.cboTemperature.Location = New System.Drawing.Point(113, 256)
        Me.cboTemperature.Name = "cboTemperature"
        Me.cboTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTemperature.Size = New System.Drawing.Size(104, 22)
        Me.cboTemperature.TabIndex = 110
        Me.cboTemperature.TabStop = False
        Me.cboTemperature.Tag = "P "
        '
        'cboPressure
        '
        Me.cboPressure.BackColor = System.Drawing.Color.White
        Me.cboPressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPressure.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPressure.ForeColor = System.Drawing.Color.Black
        Me.cboPressure.Items.AddRange(New Object() {"bara", "ibara", "barg", "psia", "mbara", "atma", "psig", "Pa", "kPa", "bar", "mm Hg", "kPa", "kPag", "mbarg", "cm Hg", "in. Hg", "in.  Water", "ft. Water", "m. Water", "in. WC @ 20'C", "kg/sq.cm g", "kg/sq.cm a"})
        Me.cboPressure.Location = New System.Drawing.Point(113, 280)
        Me.cboPressure.Name = "cboPressure"
        Me.cboPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPressure.Size = New System.Drawing.Size(104, 22)
        Me.cboPressure.TabIndex = 111
        Me.cboPressure.TabStop = False
        Me.cboPressure.Tag = "P "
        '
        'cboEnthalpy
        '
        Me.cboEnthalpy.BackColor = System.Drawing.Color.White
        Me.cboEnthalpy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEnthalpy.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEnthalpy.ForeColor = System.Drawing.Color.Black
        Me.cboEnthalpy.Items.AddRange(New Object() {"J/kg", "btu/lb", "cal./g"})
        Me.cboEnthalpy.Location = New System.Drawing.Point(113, 304)
        Me.cboEnthalpy.Name = "cboEnthalpy"
        Me.cboEnthalpy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEnthalpy.Size = New System.Drawing.Size(104, 22)
        Me.cboEnthalpy.TabIndex = 112
        Me.cboEnthalpy.TabStop = False
        Me.cboEnthalpy.Tag = "P "
        '
        'cboArea
        '
        Me.cboArea.BackColor = System.Drawing.Color.White
        Me.cboArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboArea.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboArea.ForeColor = System.Drawing.Color.Black
        Me.cboArea.Items.AddRange(New Object() {"m2", "in2", "ft2", ""})
        Me.cboArea.Location = New System.Drawing.Point(376, 40)
        Me.cboArea.Name = "cboArea"
        Me.cboArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboArea.Size = New System.Drawing.Size(104, 22)
        Me.cboArea.TabIndex = 114
        Me.cboArea.TabStop = False
        Me.cboArea.Tag = "D"
        '
        'cboFFactor
        '
        Me.cboFFactor.BackColor = System.Drawing.Color.White
        Me.cboFFactor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFFactor.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFFactor.ForeColor = System.Drawing.Color.Black
        Me.cboFFactor.Items.AddRange(New Object() {"sqrt Pas", "sqrt (lb/sqft  . (lb/s sqft)"})
        Me.cboFFactor.Location = New System.Drawing.Point(376, 208)
        Me.cboFFactor.Name = "cboFFactor"
        Me.cboFFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFFactor.Size = New System.Drawing.Size(104, 22)
        Me.cboFFactor.TabIndex = 115
        Me.cboFFactor.TabStop = False
        Me.cboFFactor.Tag = "P "
        '
        'lblPDropAbs
        '
        Me.lblPDropAbs.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPDropAbs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPDropAbs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPDropAbs.ForeColor = System.Drawing.Color.Black
        Me.lblPDropAbs.Location = New System.Drawing.Point(248, 232)
        Me.lblPDropAbs.Name = "lblPDropAbs"
        Me.lblPDropAbs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPDropAbs.Size = New System.Drawing.Size(113, 17)
        Me.lblPDropAbs.TabIndex = 116
        Me.lblPDropAbs.Text = "Tray Pressure Drop"
        Me.lblPDropAbs.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboPDropPack
        '
        Me.cboPDropPack.BackColor = System.Drawing.Color.White
        Me.cboPDropPack.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPDropPack.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPDropPack.ForeColor = System.Drawing.Color.Black
        Me.cboPDropPack.Items.AddRange(New Object() {"in. Water/Tray", "in. Water/m Pack ht.", "Pa/m Pack ht.", "mm Water/m Pack ht.", "Pa/m"})
        Me.cboPDropPack.Location = New System.Drawing.Point(376, 256)
        Me.cboPDropPack.Name = "cboPDropPack"
        Me.cboPDropPack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPDropPack.Size = New System.Drawing.Size(104, 22)
        Me.cboPDropPack.TabIndex = 118
        Me.cboPDropPack.TabStop = False
        Me.cboPDropPack.Tag = "D"
        '
        'cboWeight
        '
        Me.cboWeight.BackColor = System.Drawing.Color.White
        Me.cboWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboWeight.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWeight.ForeColor = System.Drawing.Color.Black
        Me.cboWeight.Items.AddRange(New Object() {"kg.", "lb."})
        Me.cboWeight.Location = New System.Drawing.Point(376, 280)
        Me.cboWeight.Name = "cboWeight"
        Me.cboWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboWeight.Size = New System.Drawing.Size(104, 22)
        Me.cboWeight.TabIndex = 119
        Me.cboWeight.TabStop = False
        Me.cboWeight.Tag = "P "
        '
        'cboCurrency
        '
        Me.cboCurrency.BackColor = System.Drawing.Color.White
        Me.cboCurrency.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCurrency.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCurrency.ForeColor = System.Drawing.Color.Black
        Me.cboCurrency.Items.AddRange(New Object() {"$", "DM", "£"})
        Me.cboCurrency.Location = New System.Drawing.Point(376, 304)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCurrency.Size = New System.Drawing.Size(104, 22)
        Me.cboCurrency.TabIndex = 122
        Me.cboCurrency.TabStop = False
        Me.cboCurrency.Tag = "D"
        '
        'lblCurrency
        '
        Me.lblCurrency.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCurrency.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.ForeColor = System.Drawing.Color.Black
        Me.lblCurrency.Location = New System.Drawing.Point(232, 304)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrency.Size = New System.Drawing.Size(128, 17)
        Me.lblCurrency.TabIndex = 121
        Me.lblCurrency.Text = "Currency"
        Me.lblCurrency.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboHeatRate
        '
        Me.cboHeatRate.BackColor = System.Drawing.Color.White
        Me.cboHeatRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboHeatRate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHeatRate.ForeColor = System.Drawing.Color.Black
        Me.cboHeatRate.Items.AddRange(New Object() {"kcal/sec.", "kcal/min.", "BTU/sec."})
        Me.cboHeatRate.Location = New System.Drawing.Point(113, 328)
        Me.cboHeatRate.Name = "cboHeatRate"
        Me.cboHeatRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboHeatRate.Size = New System.Drawing.Size(104, 22)
        Me.cboHeatRate.TabIndex = 123
        Me.cboHeatRate.TabStop = False
        Me.cboHeatRate.Tag = "P "
        '
        'cboVolume
        '
        Me.cboVolume.BackColor = System.Drawing.Color.White
        Me.cboVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboVolume.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVolume.ForeColor = System.Drawing.Color.Black
        Me.cboVolume.Items.AddRange(New Object() {"m3", "in3", "ft3", "gal."})
        Me.cboVolume.Location = New System.Drawing.Point(376, 64)
        Me.cboVolume.Name = "cboVolume"
        Me.cboVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboVolume.Size = New System.Drawing.Size(104, 22)
        Me.cboVolume.TabIndex = 126
        Me.cboVolume.TabStop = False
        Me.cboVolume.Tag = "D"
        '
        'cboLiqDensity
        '
        Me.cboLiqDensity.BackColor = System.Drawing.Color.White
        Me.cboLiqDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLiqDensity.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLiqDensity.ForeColor = System.Drawing.Color.Black
        Me.cboLiqDensity.Items.AddRange(New Object() {"kg/cu.m", "kg/l", "kg/ml", "lb/cu.ft.", "lb/cu.in", "lb/gal.", "lb/bbl.", "g/cu.m"})
        Me.cboLiqDensity.Location = New System.Drawing.Point(112, 40)
        Me.cboLiqDensity.Name = "cboLiqDensity"
        Me.cboLiqDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLiqDensity.Size = New System.Drawing.Size(104, 22)
        Me.cboLiqDensity.TabIndex = 128
        Me.cboLiqDensity.TabStop = False
        Me.cboLiqDensity.Tag = "P "
        '
        'cboPDropInt
        '
        Me.cboPDropInt.BackColor = System.Drawing.Color.White
        Me.cboPDropInt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPDropInt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPDropInt.ForeColor = System.Drawing.Color.Black
        Me.cboPDropInt.Items.AddRange(New Object() {"kN/sq.m", "mm Water", "Pa", "psi", "atm", "in. Water"})
        Me.cboPDropInt.Location = New System.Drawing.Point(376, 232)
        Me.cboPDropInt.Name = "cboPDropInt"
        Me.cboPDropInt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPDropInt.Size = New System.Drawing.Size(104, 22)
        Me.cboPDropInt.TabIndex = 129
        Me.cboPDropInt.TabStop = False
        Me.cboPDropInt.Tag = "P "
        '
        'lblHead
        '
        Me.lblHead.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHead.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHead.ForeColor = System.Drawing.Color.Black
        Me.lblHead.Location = New System.Drawing.Point(248, 283)
        Me.lblHead.Name = "lblHead"
        Me.lblHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHead.Size = New System.Drawing.Size(113, 17)
        Me.lblHead.TabIndex = 130
        Me.lblHead.Text = "Pump Head"
        Me.lblHead.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboHead
        '
        Me.cboHead.BackColor = System.Drawing.Color.White
        Me.cboHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboHead.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHead.ForeColor = System.Drawing.Color.Black
        Me.cboHead.Items.AddRange(New Object() {"kN/sq.m", "kg/sq.cm", "mm Water", "m Water", "ft Water"})
        Me.cboHead.Location = New System.Drawing.Point(376, 280)
        Me.cboHead.Name = "cboHead"
        Me.cboHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboHead.Size = New System.Drawing.Size(104, 22)
        Me.cboHead.TabIndex = 131
        Me.cboHead.TabStop = False
        Me.cboHead.Tag = "D"
        '
        'cboPDropHot
        '
        Me.cboPDropHot.BackColor = System.Drawing.Color.White
        Me.cboPDropHot.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPDropHot.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPDropHot.ForeColor = System.Drawing.Color.Black
        Me.cboPDropHot.Items.AddRange(New Object() {"m Water", "mm Water"})
        Me.cboPDropHot.Location = New System.Drawing.Point(376, 256)
        Me.cboPDropHot.Name = "cboPDropHot"
        Me.cboPDropHot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPDropHot.Size = New System.Drawing.Size(104, 22)
        Me.cboPDropHot.TabIndex = 132
        Me.cboPDropHot.TabStop = False
        Me.cboPDropHot.Tag = "D"
        '
        'lblPDropHot
        '
        Me.lblPDropHot.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPDropHot.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPDropHot.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPDropHot.ForeColor = System.Drawing.Color.Black
        Me.lblPDropHot.Location = New System.Drawing.Point(232, 256)
        Me.lblPDropHot.Name = "lblPDropHot"
        Me.lblPDropHot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPDropHot.Size = New System.Drawing.Size(136, 17)
        Me.lblPDropHot.TabIndex = 133
        Me.lblPDropHot.Text = "Hot Chimney Pressure Drop"
        Me.lblPDropHot.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboPDropPerLgt
        '
        Me.cboPDropPerLgt.BackColor = System.Drawing.Color.White
        Me.cboPDropPerLgt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPDropPerLgt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPDropPerLgt.ForeColor = System.Drawing.Color.Black
        Me.cboPDropPerLgt.Items.AddRange(New Object() {"Pa/leng. unit", "Pa/m", "mmHg/meter", "torr/cm", "torr/m"})
        Me.cboPDropPerLgt.Location = New System.Drawing.Point(376, 304)
        Me.cboPDropPerLgt.Name = "cboPDropPerLgt"
        Me.cboPDropPerLgt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPDropPerLgt.Size = New System.Drawing.Size(104, 22)
        Me.cboPDropPerLgt.TabIndex = 134
        Me.cboPDropPerLgt.TabStop = False
        Me.cboPDropPerLgt.Tag = "D"
        '
        'lblPDropPerLgt
        '
        Me.lblPDropPerLgt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPDropPerLgt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPDropPerLgt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPDropPerLgt.ForeColor = System.Drawing.Color.Black
        Me.lblPDropPerLgt.Location = New System.Drawing.Point(219, 307)
        Me.lblPDropPerLgt.Name = "lblPDropPerLgt"
        Me.lblPDropPerLgt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPDropPerLgt.Size = New System.Drawing.Size(151, 17)
        Me.lblPDropPerLgt.TabIndex = 135
        Me.lblPDropPerLgt.Text = "Pressure Drop Per Length"
        Me.lblPDropPerLgt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMixedVolRate
        '
        Me.lblMixedVolRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMixedVolRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMixedVolRate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMixedVolRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMixedVolRate.Location = New System.Drawing.Point(9, 208)
        Me.lblMixedVolRate.Name = "lblMixedVolRate"
        Me.lblMixedVolRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMixedVolRate.Size = New System.Drawing.Size(107, 21)
        Me.lblMixedVolRate.TabIndex = 136
        Me.lblMixedVolRate.Text = "Total Volume Rate"
        Me.lblMixedVolRate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblMixedVolRate, "Units")
        Me.lblMixedVolRate.Visible = False
        '
        'cboTotalVolRate
        '
        Me.cboTotalVolRate.BackColor = System.Drawing.Color.White
        Me.cboTotalVolRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTotalVolRate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTotalVolRate.ForeColor = System.Drawing.Color.Black
        Me.cboTotalVolRate.Items.AddRange(New Object() {"kg/sec.", "kg/min.", "kg/hour", "lb/sec."})
        Me.cboTotalVolRate.Location = New System.Drawing.Point(113, 208)
        Me.cboTotalVolRate.Name = "cboTotalVolRate"
        Me.cboTotalVolRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTotalVolRate.Size = New System.Drawing.Size(104, 22)
        Me.cboTotalVolRate.TabIndex = 137
        Me.cboTotalVolRate.TabStop = False
        Me.cboTotalVolRate.Tag = "P "
        Me.cboTotalVolRate.Visible = False
        '
        'frmUnits
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(504, 390)
        Me.Controls.Add(Me.cboTotalVolRate)
        Me.Controls.Add(Me.lblPDropPerLgt)
        Me.Controls.Add(Me.cboPDropPerLgt)
        Me.Controls.Add(Me.lblPDropHot)
        Me.Controls.Add(Me.cboPDropHot)
        Me.Controls.Add(Me.lblHead)
        Me.Controls.Add(Me.cboPDropInt)
        Me.Controls.Add(Me.cboLiqDensity)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboVolume)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboHeatRate)
        Me.Controls.Add(Me.cboCurrency)
        Me.Controls.Add(Me.lblCurrency)
        Me.Controls.Add(Me.lblWeight)
        Me.Controls.Add(Me.cboWeight)
        Me.Controls.Add(Me.lblPDropAbs)
        Me.Controls.Add(Me.cboFFactor)
        Me.Controls.Add(Me.cboArea)
        Me.Controls.Add(Me._lblUnits_30)
        Me.Controls.Add(Me.cboEnthalpy)
        Me.Controls.Add(Me.cboPressure)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.cboTemperature)
        Me.Controls.Add(Me.cboLiqLoad)
        Me.Controls.Add(Me.cboLiqVolumeRate)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.cboVapLoad)
        Me.Controls.Add(Me.cboVapStdRate)
        Me.Controls.Add(Me.cboVapVolumeRate)
        Me.Controls.Add(Me.cboVapDensity)
        Me.Controls.Add(Me.cboMassRate)
        Me.Controls.Add(Me.chkDefUnits)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me._lblUnits_38)
        Me.Controls.Add(Me._lblUnits_1)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me._lblUnits_31)
        Me.Controls.Add(Me.cboTwrDia)
        Me.Controls.Add(Me._lblUnits_36)
        Me.Controls.Add(Me._lblUnits_24)
        Me.Controls.Add(Me.cboHeight)
        Me.Controls.Add(Me._lblUnits_25)
        Me.Controls.Add(Me.cboLength)
        Me.Controls.Add(Me._lblUnits_26)
        Me.Controls.Add(Me._lblUnits_27)
        Me.Controls.Add(Me.cboSmallDim)
        Me.Controls.Add(Me._lblUnits_21)
        Me.Controls.Add(Me.cboVelocity)
        Me.Controls.Add(Me.lblPDrop)
        Me.Controls.Add(Me.cboWeirLoad)
        Me.Controls.Add(Me._lblUnits_19)
        Me.Controls.Add(Me.cboCFactor)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cboPDropAbs)
        Me.Controls.Add(Me.cboMassRatePerArea)
        Me.Controls.Add(Me.lblSpecMassRate)
        Me.Controls.Add(Me.cboHead)
        Me.Controls.Add(Me.cboPDropPack)
        Me.Controls.Add(Me.cboPDropTray)
        Me.Controls.Add(Me.lblMixedVolRate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmUnits"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Export Settings"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
