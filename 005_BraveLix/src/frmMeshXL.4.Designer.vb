Partial Class frmMeshXL
	Inherits System.Windows.Forms.Form
	
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMeshXL))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.lblCategory0 = New System.Windows.Forms.Label
		Me.lblCategory4 = New System.Windows.Forms.Label
		Me.lblCategory3 = New System.Windows.Forms.Label
		Me.lblCategory2 = New System.Windows.Forms.Label
		Me.lblCategory1 = New System.Windows.Forms.Label
		Me.btnAreaCalc0 = New System.Windows.Forms.Button
		Me.btnAreaCalc1 = New System.Windows.Forms.Button
		Me.btnAreaCalc2 = New System.Windows.Forms.Button
		Me.btnAreaCalc3 = New System.Windows.Forms.Button
		Me.btnAreaCalc4 = New System.Windows.Forms.Button
		Me.fraWarn = New System.Windows.Forms.GroupBox
		Me.cmdWClose = New System.Windows.Forms.Button
		Me.lblWarning6 = New System.Windows.Forms.Label
		Me.lblWarning7 = New System.Windows.Forms.Label
		Me.lblWarning5 = New System.Windows.Forms.Label
		Me.txtTitleBar = New System.Windows.Forms.TextBox
		Me.lblWarning4 = New System.Windows.Forms.Label
		Me.lblWarning1 = New System.Windows.Forms.Label
		Me.lblWarning2 = New System.Windows.Forms.Label
		Me.lblWarning0 = New System.Windows.Forms.Label
		Me.lblWarning3 = New System.Windows.Forms.Label
		Me.fraHeader = New System.Windows.Forms.GroupBox
		Me.lblDate = New System.Windows.Forms.Label
		Me.txtHeader0 = New System.Windows.Forms.TextBox
		Me.txtHeader1 = New System.Windows.Forms.TextBox
		Me.txtHeader2 = New System.Windows.Forms.TextBox
		Me.txtHeader3 = New System.Windows.Forms.TextBox
		Me.txtHeader4 = New System.Windows.Forms.TextBox
		Me.lblHeader0 = New System.Windows.Forms.Label
		Me.lblHeader1 = New System.Windows.Forms.Label
		Me.lblHeader2 = New System.Windows.Forms.Label
		Me.lblHeader3 = New System.Windows.Forms.Label
		Me.lblHeader4 = New System.Windows.Forms.Label
		Me.lblHeader5 = New System.Windows.Forms.Label
		Me.pnlLoad0 = New System.Windows.Forms.Panel
		Me.lblDropletSize0 = New System.Windows.Forms.Label
		Me.lblVelocity0 = New System.Windows.Forms.Label
		Me.lblCapacity0 = New System.Windows.Forms.Label
		Me.txtArea0 = New System.Windows.Forms.TextBox
		Me.btnWarning0 = New System.Windows.Forms.Button
		Me.txtMeshThk0 = New System.Windows.Forms.TextBox
		Me.txtZoneName0 = New System.Windows.Forms.TextBox
		Me.txtEntrainment0 = New System.Windows.Forms.TextBox
		Me.txtPctEntrainment0 = New System.Windows.Forms.TextBox
		Me.txtDiameter0 = New System.Windows.Forms.TextBox
		Me.txtDescription0 = New System.Windows.Forms.TextBox
		Me.lblPressureDrop0 = New System.Windows.Forms.Label
		Me.lblKMax0 = New System.Windows.Forms.Label
		Me.lblCFactor0 = New System.Windows.Forms.Label
		Me.lblFFactor0 = New System.Windows.Forms.Label
		Me.lblColumnID0 = New System.Windows.Forms.Label
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.pnlLoad4 = New System.Windows.Forms.Panel
		Me.lblDropletSize4 = New System.Windows.Forms.Label
		Me.lblVelocity4 = New System.Windows.Forms.Label
		Me.lblCapacity4 = New System.Windows.Forms.Label
		Me.txtArea4 = New System.Windows.Forms.TextBox
		Me.txtMeshThk4 = New System.Windows.Forms.TextBox
		Me.txtEntrainment4 = New System.Windows.Forms.TextBox
		Me.txtPctEntrainment4 = New System.Windows.Forms.TextBox
		Me.txtDiameter4 = New System.Windows.Forms.TextBox
		Me.txtDescription4 = New System.Windows.Forms.TextBox
		Me.txtZoneName4 = New System.Windows.Forms.TextBox
		Me.btnWarning4 = New System.Windows.Forms.Button
		Me.lblPressureDrop4 = New System.Windows.Forms.Label
		Me.lblKMax4 = New System.Windows.Forms.Label
		Me.lblCFactor4 = New System.Windows.Forms.Label
		Me.lblFFactor4 = New System.Windows.Forms.Label
		Me.lblColumnID4 = New System.Windows.Forms.Label
		Me.pnlLoad3 = New System.Windows.Forms.Panel
		Me.lblDropletSize3 = New System.Windows.Forms.Label
		Me.lblVelocity3 = New System.Windows.Forms.Label
		Me.lblCapacity3 = New System.Windows.Forms.Label
		Me.txtArea3 = New System.Windows.Forms.TextBox
		Me.txtMeshThk3 = New System.Windows.Forms.TextBox
		Me.txtEntrainment3 = New System.Windows.Forms.TextBox
		Me.txtPctEntrainment3 = New System.Windows.Forms.TextBox
		Me.txtDiameter3 = New System.Windows.Forms.TextBox
		Me.txtDescription3 = New System.Windows.Forms.TextBox
		Me.txtZoneName3 = New System.Windows.Forms.TextBox
		Me.btnWarning3 = New System.Windows.Forms.Button
		Me.lblPressureDrop3 = New System.Windows.Forms.Label
		Me.lblKMax3 = New System.Windows.Forms.Label
		Me.lblCFactor3 = New System.Windows.Forms.Label
		Me.lblFFactor3 = New System.Windows.Forms.Label
		Me.lblColumnID3 = New System.Windows.Forms.Label
		Me.pnlLoad2 = New System.Windows.Forms.Panel
		Me.lblDropletSize2 = New System.Windows.Forms.Label
		Me.lblVelocity2 = New System.Windows.Forms.Label
		Me.lblCapacity2 = New System.Windows.Forms.Label
		Me.txtArea2 = New System.Windows.Forms.TextBox
		Me.txtMeshThk2 = New System.Windows.Forms.TextBox
		Me.txtEntrainment2 = New System.Windows.Forms.TextBox
		Me.txtPctEntrainment2 = New System.Windows.Forms.TextBox
		Me.txtDiameter2 = New System.Windows.Forms.TextBox
		Me.txtDescription2 = New System.Windows.Forms.TextBox
		Me.txtZoneName2 = New System.Windows.Forms.TextBox
		Me.btnWarning2 = New System.Windows.Forms.Button
		Me.lblPressureDrop2 = New System.Windows.Forms.Label
		Me.lblKMax2 = New System.Windows.Forms.Label
		Me.lblCFactor2 = New System.Windows.Forms.Label
		Me.lblFFactor2 = New System.Windows.Forms.Label
		Me.lblColumnID2 = New System.Windows.Forms.Label
		Me.pnlLoad1 = New System.Windows.Forms.Panel
		Me.lblDropletSize1 = New System.Windows.Forms.Label
		Me.lblVelocity1 = New System.Windows.Forms.Label
		Me.lblCapacity1 = New System.Windows.Forms.Label
		Me.txtArea1 = New System.Windows.Forms.TextBox
		Me.btnWarning1 = New System.Windows.Forms.Button
		Me.txtMeshThk1 = New System.Windows.Forms.TextBox
		Me.txtEntrainment1 = New System.Windows.Forms.TextBox
		Me.txtPctEntrainment1 = New System.Windows.Forms.TextBox
		Me.txtDiameter1 = New System.Windows.Forms.TextBox
		Me.txtDescription1 = New System.Windows.Forms.TextBox
		Me.txtZoneName1 = New System.Windows.Forms.TextBox
		Me.lblPressureDrop1 = New System.Windows.Forms.Label
		Me.lblKMax1 = New System.Windows.Forms.Label
		Me.lblCFactor1 = New System.Windows.Forms.Label
		Me.lblFFactor1 = New System.Windows.Forms.Label
		Me.lblColumnID1 = New System.Windows.Forms.Label
		Me.cmdComment = New System.Windows.Forms.Button
		Me.lblUnits6 = New System.Windows.Forms.Label
		Me.lblUnits5 = New System.Windows.Forms.Label
		Me.lblUnits4 = New System.Windows.Forms.Label
		Me.lblUnits3 = New System.Windows.Forms.Label
		Me._lblLineName_13 = New System.Windows.Forms.Label
		Me._lblLineName_11 = New System.Windows.Forms.Label
		Me._lblLineName_10 = New System.Windows.Forms.Label
		Me.lblUnits2 = New System.Windows.Forms.Label
		Me.lblUnits0 = New System.Windows.Forms.Label
		Me._lblLineName_0 = New System.Windows.Forms.Label
		Me._lblLineName_1 = New System.Windows.Forms.Label
		Me.lblUnits7 = New System.Windows.Forms.Label
		Me.mnuNewCase = New System.Windows.Forms.MenuItem
		Me._mnuFile_2 = New System.Windows.Forms.MenuItem
		Me.mnuOpenCase = New System.Windows.Forms.MenuItem
		Me._mnuFile_4 = New System.Windows.Forms.MenuItem
		Me.mnuSave = New System.Windows.Forms.MenuItem
		Me.mnuSaveCaseAs = New System.Windows.Forms.MenuItem
		Me._mnuFile_7 = New System.Windows.Forms.MenuItem
		Me.mnuSelectPrinter = New System.Windows.Forms.MenuItem
		Me.mnuPrintPreview = New System.Windows.Forms.MenuItem
		Me.mnuPrint = New System.Windows.Forms.MenuItem
		Me._mnuFile_11 = New System.Windows.Forms.MenuItem
		Me.mnuSavedFile1 = New System.Windows.Forms.MenuItem
		Me.mnuSavedFile2 = New System.Windows.Forms.MenuItem
		Me.mnuSavedFile3 = New System.Windows.Forms.MenuItem
		Me.mnuSavedFile4 = New System.Windows.Forms.MenuItem
		Me._mnuFile_16 = New System.Windows.Forms.MenuItem
		Me.mnuExit = New System.Windows.Forms.MenuItem
		Me.mnuHelpContents = New System.Windows.Forms.MenuItem
		Me._mnuHelp_2 = New System.Windows.Forms.MenuItem
		Me.mnuHelpOffices = New System.Windows.Forms.MenuItem
		Me.mnuHelpAssistance = New System.Windows.Forms.MenuItem
		Me._mnuHelp_5 = New System.Windows.Forms.MenuItem
		Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
		Me.mnuUnitsEnglish = New System.Windows.Forms.MenuItem
		Me.mnuUnitsMetric = New System.Windows.Forms.MenuItem
		Me.mnuUnitsDefault = New System.Windows.Forms.MenuItem
		Me._mnuUnits_4 = New System.Windows.Forms.MenuItem
		Me.mnuUnitsCustom = New System.Windows.Forms.MenuItem
		Me.mnuWindowMain = New System.Windows.Forms.MenuItem
		Me._mnuWindow_2 = New System.Windows.Forms.MenuItem
		Me.mnuWindowLoadings = New System.Windows.Forms.MenuItem
		Me._mnuWindow_4 = New System.Windows.Forms.MenuItem
		Me.mnuWindowTrayDesign = New System.Windows.Forms.MenuItem
		Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
		Me.mnuFileMain = New System.Windows.Forms.MenuItem
		Me.mnuUnitsMain = New System.Windows.Forms.MenuItem
		Me.mnuWindow = New System.Windows.Forms.MenuItem
		Me.MenuItem2 = New System.Windows.Forms.MenuItem
		Me.mnuWindowPacking = New System.Windows.Forms.MenuItem
		Me.mnuHelpMain = New System.Windows.Forms.MenuItem
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.mnuLicense = New System.Windows.Forms.MenuItem
		Me.cmdClose = New System.Windows.Forms.Button
		Me.lblMinMax = New System.Windows.Forms.Label
		Me.fraMinMax = New System.Windows.Forms.GroupBox
		Me.btnMax = New System.Windows.Forms.Button
		Me.btnDes = New System.Windows.Forms.Button
		Me.btnMin = New System.Windows.Forms.Button
		Me._mskTrayNum_4 = New System.Windows.Forms.TextBox
		Me._lblLineName_5 = New System.Windows.Forms.Label
		Me.lblUnits1 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me._lblLineName_7 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblUnits8 = New System.Windows.Forms.Label
		Me.lblUnits9 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.fraWarn.SuspendLayout()
		Me.fraHeader.SuspendLayout()
		Me.pnlLoad0.SuspendLayout()
		Me.pnlLoad4.SuspendLayout()
		Me.pnlLoad3.SuspendLayout()
		Me.pnlLoad2.SuspendLayout()
		Me.pnlLoad1.SuspendLayout()
		Me.fraMinMax.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblCategory0
		'
		Me.lblCategory0.BackColor = System.Drawing.Color.White
		Me.lblCategory0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCategory0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCategory0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCategory0.Location = New System.Drawing.Point(0, 86)
		Me.lblCategory0.Name = "lblCategory0"
		Me.lblCategory0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCategory0.Size = New System.Drawing.Size(146, 42)
		Me.lblCategory0.TabIndex = 30
		Me.lblCategory0.Tag = "0"
		Me.lblCategory0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.lblCategory0, "Click to select new mist elimintor type")
		'
		'lblCategory4
		'
		Me.lblCategory4.BackColor = System.Drawing.Color.White
		Me.lblCategory4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCategory4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCategory4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCategory4.Location = New System.Drawing.Point(0, 86)
		Me.lblCategory4.Name = "lblCategory4"
		Me.lblCategory4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCategory4.Size = New System.Drawing.Size(146, 42)
		Me.lblCategory4.TabIndex = 34
		Me.lblCategory4.Tag = "4"
		Me.lblCategory4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.lblCategory4, "Click to select new mist elimiantor type")
		'
		'lblCategory3
		'
		Me.lblCategory3.BackColor = System.Drawing.Color.White
		Me.lblCategory3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCategory3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCategory3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCategory3.Location = New System.Drawing.Point(0, 86)
		Me.lblCategory3.Name = "lblCategory3"
		Me.lblCategory3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCategory3.Size = New System.Drawing.Size(146, 42)
		Me.lblCategory3.TabIndex = 33
		Me.lblCategory3.Tag = "3"
		Me.lblCategory3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.lblCategory3, "Click to select new mist elimiantor type")
		'
		'lblCategory2
		'
		Me.lblCategory2.BackColor = System.Drawing.Color.White
		Me.lblCategory2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCategory2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCategory2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCategory2.Location = New System.Drawing.Point(0, 86)
		Me.lblCategory2.Name = "lblCategory2"
		Me.lblCategory2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCategory2.Size = New System.Drawing.Size(146, 42)
		Me.lblCategory2.TabIndex = 32
		Me.lblCategory2.Tag = "2"
		Me.lblCategory2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.lblCategory2, "Click to select new mist elimiantor type")
		'
		'lblCategory1
		'
		Me.lblCategory1.BackColor = System.Drawing.Color.White
		Me.lblCategory1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCategory1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCategory1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblCategory1.Location = New System.Drawing.Point(0, 86)
		Me.lblCategory1.Name = "lblCategory1"
		Me.lblCategory1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCategory1.Size = New System.Drawing.Size(146, 42)
		Me.lblCategory1.TabIndex = 31
		Me.lblCategory1.Tag = "1"
		Me.lblCategory1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.ToolTip1.SetToolTip(Me.lblCategory1, "Click to select new mist elimiantor type")
		'
		'btnAreaCalc0
		'
		Me.btnAreaCalc0.BackColor = System.Drawing.SystemColors.Control
		Me.btnAreaCalc0.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnAreaCalc0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAreaCalc0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnAreaCalc0.Location = New System.Drawing.Point(96, 157)
		Me.btnAreaCalc0.Name = "btnAreaCalc0"
		Me.btnAreaCalc0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnAreaCalc0.Size = New System.Drawing.Size(50, 28)
		Me.btnAreaCalc0.TabIndex = 252
		Me.btnAreaCalc0.Tag = "0"
		Me.btnAreaCalc0.Text = "Calc"
		Me.btnAreaCalc0.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ToolTip1.SetToolTip(Me.btnAreaCalc0, "Click to specify area shape")
		Me.btnAreaCalc0.UseVisualStyleBackColor = False
		'
		'btnAreaCalc1
		'
		Me.btnAreaCalc1.BackColor = System.Drawing.SystemColors.Control
		Me.btnAreaCalc1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnAreaCalc1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAreaCalc1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnAreaCalc1.Location = New System.Drawing.Point(96, 157)
		Me.btnAreaCalc1.Name = "btnAreaCalc1"
		Me.btnAreaCalc1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnAreaCalc1.Size = New System.Drawing.Size(50, 28)
		Me.btnAreaCalc1.TabIndex = 253
		Me.btnAreaCalc1.Tag = "1"
		Me.btnAreaCalc1.Text = "Calc"
		Me.btnAreaCalc1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ToolTip1.SetToolTip(Me.btnAreaCalc1, "Click to specify area shape")
		Me.btnAreaCalc1.UseVisualStyleBackColor = False
		'
		'btnAreaCalc2
		'
		Me.btnAreaCalc2.BackColor = System.Drawing.SystemColors.Control
		Me.btnAreaCalc2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnAreaCalc2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAreaCalc2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnAreaCalc2.Location = New System.Drawing.Point(96, 157)
		Me.btnAreaCalc2.Name = "btnAreaCalc2"
		Me.btnAreaCalc2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnAreaCalc2.Size = New System.Drawing.Size(50, 28)
		Me.btnAreaCalc2.TabIndex = 253
		Me.btnAreaCalc2.Tag = "2"
		Me.btnAreaCalc2.Text = "Calc"
		Me.btnAreaCalc2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ToolTip1.SetToolTip(Me.btnAreaCalc2, "Click to specify area shape")
		Me.btnAreaCalc2.UseVisualStyleBackColor = False
		'
		'btnAreaCalc3
		'
		Me.btnAreaCalc3.BackColor = System.Drawing.SystemColors.Control
		Me.btnAreaCalc3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnAreaCalc3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAreaCalc3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnAreaCalc3.Location = New System.Drawing.Point(96, 157)
		Me.btnAreaCalc3.Name = "btnAreaCalc3"
		Me.btnAreaCalc3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnAreaCalc3.Size = New System.Drawing.Size(50, 28)
		Me.btnAreaCalc3.TabIndex = 253
		Me.btnAreaCalc3.Tag = "3"
		Me.btnAreaCalc3.Text = "Calc"
		Me.btnAreaCalc3.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ToolTip1.SetToolTip(Me.btnAreaCalc3, "Click to specify area shape")
		Me.btnAreaCalc3.UseVisualStyleBackColor = False
		'
		'btnAreaCalc4
		'
		Me.btnAreaCalc4.BackColor = System.Drawing.SystemColors.Control
		Me.btnAreaCalc4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnAreaCalc4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAreaCalc4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnAreaCalc4.Location = New System.Drawing.Point(96, 157)
		Me.btnAreaCalc4.Name = "btnAreaCalc4"
		Me.btnAreaCalc4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnAreaCalc4.Size = New System.Drawing.Size(50, 28)
		Me.btnAreaCalc4.TabIndex = 253
		Me.btnAreaCalc4.Tag = "4"
		Me.btnAreaCalc4.Text = "Calc"
		Me.btnAreaCalc4.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ToolTip1.SetToolTip(Me.btnAreaCalc4, "Click to specify area shape")
		Me.btnAreaCalc4.UseVisualStyleBackColor = False
		'
		'fraWarn
		'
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
		Me.fraWarn.Location = New System.Drawing.Point(265, 413)
		Me.fraWarn.Name = "fraWarn"
		Me.fraWarn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraWarn.Size = New System.Drawing.Size(642, 203)
		Me.fraWarn.TabIndex = 129
		Me.fraWarn.TabStop = False
		Me.fraWarn.Visible = False
		'
		'cmdWClose
		'
		Me.cmdWClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdWClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdWClose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cmdWClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdWClose.Location = New System.Drawing.Point(619, 0)
		Me.cmdWClose.Name = "cmdWClose"
		Me.cmdWClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdWClose.Size = New System.Drawing.Size(23, 25)
		Me.cmdWClose.TabIndex = 130
		Me.cmdWClose.Text = "X"
		Me.cmdWClose.UseVisualStyleBackColor = False
		'
		'lblWarning6
		'
		Me.lblWarning6.BackColor = System.Drawing.Color.White
		Me.lblWarning6.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarning6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWarning6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWarning6.Location = New System.Drawing.Point(3, 152)
		Me.lblWarning6.Name = "lblWarning6"
		Me.lblWarning6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarning6.Size = New System.Drawing.Size(636, 22)
		Me.lblWarning6.TabIndex = 173
		Me.lblWarning6.Text = " "
		'
		'lblWarning7
		'
		Me.lblWarning7.BackColor = System.Drawing.Color.White
		Me.lblWarning7.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarning7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWarning7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWarning7.Location = New System.Drawing.Point(3, 172)
		Me.lblWarning7.Name = "lblWarning7"
		Me.lblWarning7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarning7.Size = New System.Drawing.Size(636, 22)
		Me.lblWarning7.TabIndex = 172
		Me.lblWarning7.Text = " "
		'
		'lblWarning5
		'
		Me.lblWarning5.BackColor = System.Drawing.Color.White
		Me.lblWarning5.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarning5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWarning5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWarning5.Location = New System.Drawing.Point(3, 132)
		Me.lblWarning5.Name = "lblWarning5"
		Me.lblWarning5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarning5.Size = New System.Drawing.Size(636, 21)
		Me.lblWarning5.TabIndex = 171
		Me.lblWarning5.Text = " "
		'
		'txtTitleBar
		'
		Me.txtTitleBar.AcceptsReturn = True
		Me.txtTitleBar.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.txtTitleBar.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTitleBar.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTitleBar.ForeColor = System.Drawing.Color.White
		Me.txtTitleBar.Location = New System.Drawing.Point(0, 0)
		Me.txtTitleBar.MaxLength = 0
		Me.txtTitleBar.Name = "txtTitleBar"
		Me.txtTitleBar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTitleBar.Size = New System.Drawing.Size(623, 23)
		Me.txtTitleBar.TabIndex = 131
		Me.txtTitleBar.Text = "WARNINGS"
		'
		'lblWarning4
		'
		Me.lblWarning4.BackColor = System.Drawing.Color.White
		Me.lblWarning4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarning4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWarning4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWarning4.Location = New System.Drawing.Point(3, 111)
		Me.lblWarning4.Name = "lblWarning4"
		Me.lblWarning4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarning4.Size = New System.Drawing.Size(636, 22)
		Me.lblWarning4.TabIndex = 170
		Me.lblWarning4.Text = " "
		'
		'lblWarning1
		'
		Me.lblWarning1.BackColor = System.Drawing.Color.White
		Me.lblWarning1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarning1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWarning1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWarning1.Location = New System.Drawing.Point(3, 51)
		Me.lblWarning1.Name = "lblWarning1"
		Me.lblWarning1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarning1.Size = New System.Drawing.Size(632, 21)
		Me.lblWarning1.TabIndex = 135
		Me.lblWarning1.Text = " "
		'
		'lblWarning2
		'
		Me.lblWarning2.BackColor = System.Drawing.Color.White
		Me.lblWarning2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarning2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWarning2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWarning2.Location = New System.Drawing.Point(3, 71)
		Me.lblWarning2.Name = "lblWarning2"
		Me.lblWarning2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarning2.Size = New System.Drawing.Size(632, 21)
		Me.lblWarning2.TabIndex = 134
		Me.lblWarning2.Text = " Please contact CalvoMex for further details."
		'
		'lblWarning0
		'
		Me.lblWarning0.BackColor = System.Drawing.Color.White
		Me.lblWarning0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarning0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWarning0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWarning0.Location = New System.Drawing.Point(3, 30)
		Me.lblWarning0.Name = "lblWarning0"
		Me.lblWarning0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarning0.Size = New System.Drawing.Size(634, 22)
		Me.lblWarning0.TabIndex = 133
		Me.lblWarning0.Text = "Jet flood exceeds design limit."
		'
		'lblWarning3
		'
		Me.lblWarning3.BackColor = System.Drawing.Color.White
		Me.lblWarning3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWarning3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWarning3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWarning3.Location = New System.Drawing.Point(3, 91)
		Me.lblWarning3.Name = "lblWarning3"
		Me.lblWarning3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWarning3.Size = New System.Drawing.Size(636, 22)
		Me.lblWarning3.TabIndex = 132
		'
		'fraHeader
		'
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
		Me.fraHeader.Location = New System.Drawing.Point(18, 0)
		Me.fraHeader.Name = "fraHeader"
		Me.fraHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraHeader.Size = New System.Drawing.Size(1052, 111)
		Me.fraHeader.TabIndex = 121
		Me.fraHeader.TabStop = False
		'
		'lblDate
		'
		Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDate.Location = New System.Drawing.Point(923, 15)
		Me.lblDate.Name = "lblDate"
		Me.lblDate.Size = New System.Drawing.Size(101, 26)
		Me.lblDate.TabIndex = 132
		'
		'txtHeader0
		'
		Me.txtHeader0.AcceptsReturn = True
		Me.txtHeader0.BackColor = System.Drawing.Color.White
		Me.txtHeader0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHeader0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtHeader0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHeader0.Location = New System.Drawing.Point(146, 15)
		Me.txtHeader0.MaxLength = 50
		Me.txtHeader0.Name = "txtHeader0"
		Me.txtHeader0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHeader0.Size = New System.Drawing.Size(622, 23)
		Me.txtHeader0.TabIndex = 0
		Me.txtHeader0.Tag = "0"
		'
		'txtHeader1
		'
		Me.txtHeader1.AcceptsReturn = True
		Me.txtHeader1.BackColor = System.Drawing.Color.White
		Me.txtHeader1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHeader1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtHeader1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHeader1.Location = New System.Drawing.Point(146, 46)
		Me.txtHeader1.MaxLength = 50
		Me.txtHeader1.Name = "txtHeader1"
		Me.txtHeader1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHeader1.Size = New System.Drawing.Size(622, 23)
		Me.txtHeader1.TabIndex = 1
		Me.txtHeader1.Tag = "1"
		'
		'txtHeader2
		'
		Me.txtHeader2.AcceptsReturn = True
		Me.txtHeader2.BackColor = System.Drawing.Color.White
		Me.txtHeader2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHeader2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.txtHeader2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHeader2.Location = New System.Drawing.Point(146, 76)
		Me.txtHeader2.MaxLength = 50
		Me.txtHeader2.Name = "txtHeader2"
		Me.txtHeader2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHeader2.Size = New System.Drawing.Size(622, 23)
		Me.txtHeader2.TabIndex = 2
		Me.txtHeader2.Tag = "2"
		'
		'txtHeader3
		'
		Me.txtHeader3.AcceptsReturn = True
		Me.txtHeader3.BackColor = System.Drawing.Color.White
		Me.txtHeader3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHeader3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtHeader3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHeader3.Location = New System.Drawing.Point(923, 46)
		Me.txtHeader3.MaxLength = 12
		Me.txtHeader3.Name = "txtHeader3"
		Me.txtHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHeader3.Size = New System.Drawing.Size(101, 26)
		Me.txtHeader3.TabIndex = 4
		Me.txtHeader3.Tag = "3"
		'
		'txtHeader4
		'
		Me.txtHeader4.AcceptsReturn = True
		Me.txtHeader4.BackColor = System.Drawing.Color.White
		Me.txtHeader4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHeader4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtHeader4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHeader4.Location = New System.Drawing.Point(923, 76)
		Me.txtHeader4.MaxLength = 10
		Me.txtHeader4.Name = "txtHeader4"
		Me.txtHeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHeader4.Size = New System.Drawing.Size(101, 26)
		Me.txtHeader4.TabIndex = 5
		Me.txtHeader4.Tag = "4"
		'
		'lblHeader0
		'
		Me.lblHeader0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHeader0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHeader0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHeader0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHeader0.Location = New System.Drawing.Point(30, 15)
		Me.lblHeader0.Name = "lblHeader0"
		Me.lblHeader0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHeader0.Size = New System.Drawing.Size(109, 22)
		Me.lblHeader0.TabIndex = 127
		Me.lblHeader0.Text = "Project Name:"
		Me.lblHeader0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblHeader1
		'
		Me.lblHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHeader1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHeader1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHeader1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHeader1.Location = New System.Drawing.Point(30, 46)
		Me.lblHeader1.Name = "lblHeader1"
		Me.lblHeader1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHeader1.Size = New System.Drawing.Size(109, 21)
		Me.lblHeader1.TabIndex = 126
		Me.lblHeader1.Text = "Tower Name"
		Me.lblHeader1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblHeader2
		'
		Me.lblHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHeader2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHeader2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHeader2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHeader2.Location = New System.Drawing.Point(30, 76)
		Me.lblHeader2.Name = "lblHeader2"
		Me.lblHeader2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHeader2.Size = New System.Drawing.Size(109, 22)
		Me.lblHeader2.TabIndex = 125
		Me.lblHeader2.Text = "Case Name"
		Me.lblHeader2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblHeader3
		'
		Me.lblHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHeader3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHeader3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHeader3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHeader3.Location = New System.Drawing.Point(850, 15)
		Me.lblHeader3.Name = "lblHeader3"
		Me.lblHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHeader3.Size = New System.Drawing.Size(65, 22)
		Me.lblHeader3.TabIndex = 124
		Me.lblHeader3.Text = "Date"
		Me.lblHeader3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblHeader4
		'
		Me.lblHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHeader4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHeader4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHeader4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHeader4.Location = New System.Drawing.Point(869, 46)
		Me.lblHeader4.Name = "lblHeader4"
		Me.lblHeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHeader4.Size = New System.Drawing.Size(46, 21)
		Me.lblHeader4.TabIndex = 123
		Me.lblHeader4.Text = "By"
		Me.lblHeader4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblHeader5
		'
		Me.lblHeader5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblHeader5.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHeader5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHeader5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHeader5.Location = New System.Drawing.Point(814, 76)
		Me.lblHeader5.Name = "lblHeader5"
		Me.lblHeader5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHeader5.Size = New System.Drawing.Size(100, 22)
		Me.lblHeader5.TabIndex = 122
		Me.lblHeader5.Text = "Revision"
		Me.lblHeader5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'pnlLoad0
		'
		Me.pnlLoad0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.pnlLoad0.Controls.Add(Me.lblDropletSize0)
		Me.pnlLoad0.Controls.Add(Me.lblVelocity0)
		Me.pnlLoad0.Controls.Add(Me.lblCapacity0)
		Me.pnlLoad0.Controls.Add(Me.btnAreaCalc0)
		Me.pnlLoad0.Controls.Add(Me.txtArea0)
		Me.pnlLoad0.Controls.Add(Me.btnWarning0)
		Me.pnlLoad0.Controls.Add(Me.txtMeshThk0)
		Me.pnlLoad0.Controls.Add(Me.txtZoneName0)
		Me.pnlLoad0.Controls.Add(Me.txtEntrainment0)
		Me.pnlLoad0.Controls.Add(Me.txtPctEntrainment0)
		Me.pnlLoad0.Controls.Add(Me.txtDiameter0)
		Me.pnlLoad0.Controls.Add(Me.txtDescription0)
		Me.pnlLoad0.Controls.Add(Me.lblPressureDrop0)
		Me.pnlLoad0.Controls.Add(Me.lblKMax0)
		Me.pnlLoad0.Controls.Add(Me.lblCFactor0)
		Me.pnlLoad0.Controls.Add(Me.lblFFactor0)
		Me.pnlLoad0.Controls.Add(Me.lblColumnID0)
		Me.pnlLoad0.Controls.Add(Me.lblCategory0)
		Me.pnlLoad0.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlLoad0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnlLoad0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlLoad0.Location = New System.Drawing.Point(265, 132)
		Me.pnlLoad0.Name = "pnlLoad0"
		Me.pnlLoad0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pnlLoad0.Size = New System.Drawing.Size(146, 486)
		Me.pnlLoad0.TabIndex = 119
		'
		'lblDropletSize0
		'
		Me.lblDropletSize0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblDropletSize0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblDropletSize0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDropletSize0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDropletSize0.ForeColor = System.Drawing.Color.Black
		Me.lblDropletSize0.Location = New System.Drawing.Point(0, 421)
		Me.lblDropletSize0.Name = "lblDropletSize0"
		Me.lblDropletSize0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDropletSize0.Size = New System.Drawing.Size(146, 25)
		Me.lblDropletSize0.TabIndex = 256
		Me.lblDropletSize0.Tag = "0"
		'
		'lblVelocity0
		'
		Me.lblVelocity0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblVelocity0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblVelocity0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVelocity0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVelocity0.ForeColor = System.Drawing.Color.Black
		Me.lblVelocity0.Location = New System.Drawing.Point(0, 341)
		Me.lblVelocity0.Name = "lblVelocity0"
		Me.lblVelocity0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVelocity0.Size = New System.Drawing.Size(146, 25)
		Me.lblVelocity0.TabIndex = 255
		Me.lblVelocity0.Tag = "0"
		'
		'lblCapacity0
		'
		Me.lblCapacity0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCapacity0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCapacity0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCapacity0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCapacity0.ForeColor = System.Drawing.Color.Black
		Me.lblCapacity0.Location = New System.Drawing.Point(0, 365)
		Me.lblCapacity0.Name = "lblCapacity0"
		Me.lblCapacity0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCapacity0.Size = New System.Drawing.Size(146, 25)
		Me.lblCapacity0.TabIndex = 254
		Me.lblCapacity0.Tag = "0"
		'
		'txtArea0
		'
		Me.txtArea0.AcceptsReturn = True
		Me.txtArea0.BackColor = System.Drawing.Color.White
		Me.txtArea0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtArea0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtArea0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtArea0.ForeColor = System.Drawing.Color.Black
		Me.txtArea0.Location = New System.Drawing.Point(0, 157)
		Me.txtArea0.MaxLength = 15
		Me.txtArea0.Name = "txtArea0"
		Me.txtArea0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtArea0.Size = New System.Drawing.Size(146, 26)
		Me.txtArea0.TabIndex = 250
		Me.txtArea0.Tag = "0"
		'
		'btnWarning0
		'
		Me.btnWarning0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnWarning0.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnWarning0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnWarning0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnWarning0.Image = CType(resources.GetObject("btnWarning0.Image"), System.Drawing.Image)
		Me.btnWarning0.Location = New System.Drawing.Point(0, 450)
		Me.btnWarning0.Name = "btnWarning0"
		Me.btnWarning0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnWarning0.Size = New System.Drawing.Size(146, 30)
		Me.btnWarning0.TabIndex = 60
		Me.btnWarning0.Tag = "0"
		Me.btnWarning0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnWarning0.UseVisualStyleBackColor = False
		'
		'txtMeshThk0
		'
		Me.txtMeshThk0.AcceptsReturn = True
		Me.txtMeshThk0.BackColor = System.Drawing.Color.White
		Me.txtMeshThk0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtMeshThk0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMeshThk0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMeshThk0.ForeColor = System.Drawing.Color.Black
		Me.txtMeshThk0.Location = New System.Drawing.Point(0, 187)
		Me.txtMeshThk0.MaxLength = 15
		Me.txtMeshThk0.Name = "txtMeshThk0"
		Me.txtMeshThk0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMeshThk0.Size = New System.Drawing.Size(146, 26)
		Me.txtMeshThk0.TabIndex = 249
		Me.txtMeshThk0.Tag = "0"
		'
		'txtZoneName0
		'
		Me.txtZoneName0.AcceptsReturn = True
		Me.txtZoneName0.BackColor = System.Drawing.Color.White
		Me.txtZoneName0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtZoneName0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZoneName0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZoneName0.ForeColor = System.Drawing.Color.Black
		Me.txtZoneName0.Location = New System.Drawing.Point(0, 30)
		Me.txtZoneName0.MaxLength = 15
		Me.txtZoneName0.Name = "txtZoneName0"
		Me.txtZoneName0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZoneName0.Size = New System.Drawing.Size(146, 26)
		Me.txtZoneName0.TabIndex = 248
		Me.txtZoneName0.Tag = "0"
		'
		'txtEntrainment0
		'
		Me.txtEntrainment0.AcceptsReturn = True
		Me.txtEntrainment0.BackColor = System.Drawing.Color.White
		Me.txtEntrainment0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntrainment0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEntrainment0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntrainment0.ForeColor = System.Drawing.Color.Black
		Me.txtEntrainment0.Location = New System.Drawing.Point(0, 241)
		Me.txtEntrainment0.MaxLength = 15
		Me.txtEntrainment0.Name = "txtEntrainment0"
		Me.txtEntrainment0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEntrainment0.Size = New System.Drawing.Size(146, 26)
		Me.txtEntrainment0.TabIndex = 50
		Me.txtEntrainment0.Tag = "0"
		'
		'txtPctEntrainment0
		'
		Me.txtPctEntrainment0.AcceptsReturn = True
		Me.txtPctEntrainment0.BackColor = System.Drawing.Color.White
		Me.txtPctEntrainment0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPctEntrainment0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPctEntrainment0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPctEntrainment0.ForeColor = System.Drawing.Color.Black
		Me.txtPctEntrainment0.Location = New System.Drawing.Point(0, 214)
		Me.txtPctEntrainment0.MaxLength = 15
		Me.txtPctEntrainment0.Name = "txtPctEntrainment0"
		Me.txtPctEntrainment0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPctEntrainment0.Size = New System.Drawing.Size(146, 26)
		Me.txtPctEntrainment0.TabIndex = 45
		Me.txtPctEntrainment0.Tag = "0"
		'
		'txtDiameter0
		'
		Me.txtDiameter0.AcceptsReturn = True
		Me.txtDiameter0.BackColor = System.Drawing.Color.White
		Me.txtDiameter0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDiameter0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDiameter0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDiameter0.ForeColor = System.Drawing.Color.Black
		Me.txtDiameter0.Location = New System.Drawing.Point(0, 132)
		Me.txtDiameter0.MaxLength = 15
		Me.txtDiameter0.Name = "txtDiameter0"
		Me.txtDiameter0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDiameter0.Size = New System.Drawing.Size(146, 26)
		Me.txtDiameter0.TabIndex = 40
		Me.txtDiameter0.Tag = "0"
		'
		'txtDescription0
		'
		Me.txtDescription0.AcceptsReturn = True
		Me.txtDescription0.BackColor = System.Drawing.Color.White
		Me.txtDescription0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDescription0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription0.ForeColor = System.Drawing.Color.Black
		Me.txtDescription0.Location = New System.Drawing.Point(0, 56)
		Me.txtDescription0.MaxLength = 15
		Me.txtDescription0.Name = "txtDescription0"
		Me.txtDescription0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription0.Size = New System.Drawing.Size(146, 26)
		Me.txtDescription0.TabIndex = 10
		Me.txtDescription0.Tag = "0"
		'
		'lblPressureDrop0
		'
		Me.lblPressureDrop0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblPressureDrop0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPressureDrop0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPressureDrop0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPressureDrop0.ForeColor = System.Drawing.Color.Black
		Me.lblPressureDrop0.Location = New System.Drawing.Point(0, 389)
		Me.lblPressureDrop0.Name = "lblPressureDrop0"
		Me.lblPressureDrop0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPressureDrop0.Size = New System.Drawing.Size(146, 25)
		Me.lblPressureDrop0.TabIndex = 243
		Me.lblPressureDrop0.Tag = "0"
		'
		'lblKMax0
		'
		Me.lblKMax0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblKMax0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblKMax0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblKMax0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblKMax0.ForeColor = System.Drawing.Color.Black
		Me.lblKMax0.Location = New System.Drawing.Point(0, 317)
		Me.lblKMax0.Name = "lblKMax0"
		Me.lblKMax0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblKMax0.Size = New System.Drawing.Size(146, 25)
		Me.lblKMax0.TabIndex = 238
		Me.lblKMax0.Tag = "0"
		'
		'lblCFactor0
		'
		Me.lblCFactor0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCFactor0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCFactor0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCFactor0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCFactor0.ForeColor = System.Drawing.Color.Black
		Me.lblCFactor0.Location = New System.Drawing.Point(0, 293)
		Me.lblCFactor0.Name = "lblCFactor0"
		Me.lblCFactor0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCFactor0.Size = New System.Drawing.Size(146, 25)
		Me.lblCFactor0.TabIndex = 233
		Me.lblCFactor0.Tag = "0"
		'
		'lblFFactor0
		'
		Me.lblFFactor0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblFFactor0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblFFactor0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFFactor0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFFactor0.ForeColor = System.Drawing.Color.Black
		Me.lblFFactor0.Location = New System.Drawing.Point(0, 269)
		Me.lblFFactor0.Name = "lblFFactor0"
		Me.lblFFactor0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFFactor0.Size = New System.Drawing.Size(146, 25)
		Me.lblFFactor0.TabIndex = 228
		Me.lblFFactor0.Tag = "0"
		'
		'lblColumnID0
		'
		Me.lblColumnID0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblColumnID0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColumnID0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblColumnID0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColumnID0.Location = New System.Drawing.Point(9, 10)
		Me.lblColumnID0.Name = "lblColumnID0"
		Me.lblColumnID0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColumnID0.Size = New System.Drawing.Size(102, 22)
		Me.lblColumnID0.TabIndex = 120
		Me.lblColumnID0.Tag = "0"
		Me.lblColumnID0.Text = "Load 1"
		Me.lblColumnID0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cmdPrint
		'
		Me.cmdPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cmdPrint.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Location = New System.Drawing.Point(777, 637)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.Size = New System.Drawing.Size(92, 32)
		Me.cmdPrint.TabIndex = 65
		Me.cmdPrint.Text = "&Print"
		Me.cmdPrint.UseVisualStyleBackColor = False
		'
		'pnlLoad4
		'
		Me.pnlLoad4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.pnlLoad4.Controls.Add(Me.lblDropletSize4)
		Me.pnlLoad4.Controls.Add(Me.lblVelocity4)
		Me.pnlLoad4.Controls.Add(Me.lblCapacity4)
		Me.pnlLoad4.Controls.Add(Me.btnAreaCalc4)
		Me.pnlLoad4.Controls.Add(Me.txtArea4)
		Me.pnlLoad4.Controls.Add(Me.txtMeshThk4)
		Me.pnlLoad4.Controls.Add(Me.txtEntrainment4)
		Me.pnlLoad4.Controls.Add(Me.txtPctEntrainment4)
		Me.pnlLoad4.Controls.Add(Me.txtDiameter4)
		Me.pnlLoad4.Controls.Add(Me.txtDescription4)
		Me.pnlLoad4.Controls.Add(Me.txtZoneName4)
		Me.pnlLoad4.Controls.Add(Me.btnWarning4)
		Me.pnlLoad4.Controls.Add(Me.lblPressureDrop4)
		Me.pnlLoad4.Controls.Add(Me.lblKMax4)
		Me.pnlLoad4.Controls.Add(Me.lblCFactor4)
		Me.pnlLoad4.Controls.Add(Me.lblFFactor4)
		Me.pnlLoad4.Controls.Add(Me.lblCategory4)
		Me.pnlLoad4.Controls.Add(Me.lblColumnID4)
		Me.pnlLoad4.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlLoad4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnlLoad4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlLoad4.Location = New System.Drawing.Point(923, 132)
		Me.pnlLoad4.Name = "pnlLoad4"
		Me.pnlLoad4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pnlLoad4.Size = New System.Drawing.Size(147, 486)
		Me.pnlLoad4.TabIndex = 117
		'
		'lblDropletSize4
		'
		Me.lblDropletSize4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblDropletSize4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblDropletSize4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDropletSize4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDropletSize4.ForeColor = System.Drawing.Color.Black
		Me.lblDropletSize4.Location = New System.Drawing.Point(0, 421)
		Me.lblDropletSize4.Name = "lblDropletSize4"
		Me.lblDropletSize4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDropletSize4.Size = New System.Drawing.Size(146, 25)
		Me.lblDropletSize4.TabIndex = 257
		Me.lblDropletSize4.Tag = "0"
		'
		'lblVelocity4
		'
		Me.lblVelocity4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblVelocity4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblVelocity4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVelocity4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVelocity4.ForeColor = System.Drawing.Color.Black
		Me.lblVelocity4.Location = New System.Drawing.Point(0, 341)
		Me.lblVelocity4.Name = "lblVelocity4"
		Me.lblVelocity4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVelocity4.Size = New System.Drawing.Size(146, 25)
		Me.lblVelocity4.TabIndex = 256
		Me.lblVelocity4.Tag = "0"
		'
		'lblCapacity4
		'
		Me.lblCapacity4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCapacity4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCapacity4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCapacity4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCapacity4.ForeColor = System.Drawing.Color.Black
		Me.lblCapacity4.Location = New System.Drawing.Point(0, 365)
		Me.lblCapacity4.Name = "lblCapacity4"
		Me.lblCapacity4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCapacity4.Size = New System.Drawing.Size(146, 25)
		Me.lblCapacity4.TabIndex = 255
		Me.lblCapacity4.Tag = "4"
		'
		'txtArea4
		'
		Me.txtArea4.AcceptsReturn = True
		Me.txtArea4.BackColor = System.Drawing.Color.White
		Me.txtArea4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtArea4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtArea4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtArea4.ForeColor = System.Drawing.Color.Black
		Me.txtArea4.Location = New System.Drawing.Point(0, 157)
		Me.txtArea4.MaxLength = 15
		Me.txtArea4.Name = "txtArea4"
		Me.txtArea4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtArea4.Size = New System.Drawing.Size(146, 26)
		Me.txtArea4.TabIndex = 250
		Me.txtArea4.Tag = "4"
		'
		'txtMeshThk4
		'
		Me.txtMeshThk4.AcceptsReturn = True
		Me.txtMeshThk4.BackColor = System.Drawing.Color.White
		Me.txtMeshThk4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtMeshThk4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMeshThk4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMeshThk4.ForeColor = System.Drawing.Color.Black
		Me.txtMeshThk4.Location = New System.Drawing.Point(0, 187)
		Me.txtMeshThk4.MaxLength = 15
		Me.txtMeshThk4.Name = "txtMeshThk4"
		Me.txtMeshThk4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMeshThk4.Size = New System.Drawing.Size(146, 26)
		Me.txtMeshThk4.TabIndex = 249
		Me.txtMeshThk4.Tag = "4"
		'
		'txtEntrainment4
		'
		Me.txtEntrainment4.AcceptsReturn = True
		Me.txtEntrainment4.BackColor = System.Drawing.Color.White
		Me.txtEntrainment4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntrainment4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEntrainment4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntrainment4.ForeColor = System.Drawing.Color.Black
		Me.txtEntrainment4.Location = New System.Drawing.Point(0, 241)
		Me.txtEntrainment4.MaxLength = 15
		Me.txtEntrainment4.Name = "txtEntrainment4"
		Me.txtEntrainment4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEntrainment4.Size = New System.Drawing.Size(146, 26)
		Me.txtEntrainment4.TabIndex = 54
		Me.txtEntrainment4.Tag = "4"
		'
		'txtPctEntrainment4
		'
		Me.txtPctEntrainment4.AcceptsReturn = True
		Me.txtPctEntrainment4.BackColor = System.Drawing.Color.White
		Me.txtPctEntrainment4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPctEntrainment4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPctEntrainment4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPctEntrainment4.ForeColor = System.Drawing.Color.Black
		Me.txtPctEntrainment4.Location = New System.Drawing.Point(0, 214)
		Me.txtPctEntrainment4.MaxLength = 15
		Me.txtPctEntrainment4.Name = "txtPctEntrainment4"
		Me.txtPctEntrainment4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPctEntrainment4.Size = New System.Drawing.Size(146, 26)
		Me.txtPctEntrainment4.TabIndex = 49
		Me.txtPctEntrainment4.Tag = "4"
		'
		'txtDiameter4
		'
		Me.txtDiameter4.AcceptsReturn = True
		Me.txtDiameter4.BackColor = System.Drawing.Color.White
		Me.txtDiameter4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDiameter4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDiameter4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDiameter4.ForeColor = System.Drawing.Color.Black
		Me.txtDiameter4.Location = New System.Drawing.Point(0, 132)
		Me.txtDiameter4.MaxLength = 15
		Me.txtDiameter4.Name = "txtDiameter4"
		Me.txtDiameter4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDiameter4.Size = New System.Drawing.Size(146, 26)
		Me.txtDiameter4.TabIndex = 44
		Me.txtDiameter4.Tag = "4"
		'
		'txtDescription4
		'
		Me.txtDescription4.AcceptsReturn = True
		Me.txtDescription4.BackColor = System.Drawing.Color.White
		Me.txtDescription4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDescription4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription4.ForeColor = System.Drawing.Color.Black
		Me.txtDescription4.Location = New System.Drawing.Point(0, 56)
		Me.txtDescription4.MaxLength = 15
		Me.txtDescription4.Name = "txtDescription4"
		Me.txtDescription4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription4.Size = New System.Drawing.Size(146, 26)
		Me.txtDescription4.TabIndex = 14
		Me.txtDescription4.Tag = "4"
		'
		'txtZoneName4
		'
		Me.txtZoneName4.AcceptsReturn = True
		Me.txtZoneName4.BackColor = System.Drawing.Color.White
		Me.txtZoneName4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtZoneName4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZoneName4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZoneName4.ForeColor = System.Drawing.Color.Black
		Me.txtZoneName4.Location = New System.Drawing.Point(0, 30)
		Me.txtZoneName4.MaxLength = 15
		Me.txtZoneName4.Name = "txtZoneName4"
		Me.txtZoneName4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZoneName4.Size = New System.Drawing.Size(146, 26)
		Me.txtZoneName4.TabIndex = 9
		Me.txtZoneName4.Tag = "4"
		'
		'btnWarning4
		'
		Me.btnWarning4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnWarning4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnWarning4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnWarning4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnWarning4.Image = CType(resources.GetObject("btnWarning4.Image"), System.Drawing.Image)
		Me.btnWarning4.Location = New System.Drawing.Point(0, 450)
		Me.btnWarning4.Name = "btnWarning4"
		Me.btnWarning4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnWarning4.Size = New System.Drawing.Size(146, 30)
		Me.btnWarning4.TabIndex = 64
		Me.btnWarning4.Tag = "4"
		Me.btnWarning4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnWarning4.UseVisualStyleBackColor = False
		'
		'lblPressureDrop4
		'
		Me.lblPressureDrop4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblPressureDrop4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPressureDrop4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPressureDrop4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPressureDrop4.ForeColor = System.Drawing.Color.Black
		Me.lblPressureDrop4.Location = New System.Drawing.Point(0, 389)
		Me.lblPressureDrop4.Name = "lblPressureDrop4"
		Me.lblPressureDrop4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPressureDrop4.Size = New System.Drawing.Size(146, 25)
		Me.lblPressureDrop4.TabIndex = 247
		Me.lblPressureDrop4.Tag = "4"
		'
		'lblKMax4
		'
		Me.lblKMax4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblKMax4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblKMax4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblKMax4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblKMax4.ForeColor = System.Drawing.Color.Black
		Me.lblKMax4.Location = New System.Drawing.Point(0, 317)
		Me.lblKMax4.Name = "lblKMax4"
		Me.lblKMax4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblKMax4.Size = New System.Drawing.Size(146, 25)
		Me.lblKMax4.TabIndex = 242
		Me.lblKMax4.Tag = "4"
		'
		'lblCFactor4
		'
		Me.lblCFactor4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCFactor4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCFactor4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCFactor4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCFactor4.ForeColor = System.Drawing.Color.Black
		Me.lblCFactor4.Location = New System.Drawing.Point(0, 293)
		Me.lblCFactor4.Name = "lblCFactor4"
		Me.lblCFactor4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCFactor4.Size = New System.Drawing.Size(146, 25)
		Me.lblCFactor4.TabIndex = 237
		Me.lblCFactor4.Tag = "4"
		'
		'lblFFactor4
		'
		Me.lblFFactor4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblFFactor4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblFFactor4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFFactor4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFFactor4.ForeColor = System.Drawing.Color.Black
		Me.lblFFactor4.Location = New System.Drawing.Point(0, 269)
		Me.lblFFactor4.Name = "lblFFactor4"
		Me.lblFFactor4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFFactor4.Size = New System.Drawing.Size(146, 25)
		Me.lblFFactor4.TabIndex = 232
		Me.lblFFactor4.Tag = "4"
		'
		'lblColumnID4
		'
		Me.lblColumnID4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblColumnID4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColumnID4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblColumnID4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColumnID4.Location = New System.Drawing.Point(9, 10)
		Me.lblColumnID4.Name = "lblColumnID4"
		Me.lblColumnID4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColumnID4.Size = New System.Drawing.Size(102, 22)
		Me.lblColumnID4.TabIndex = 118
		Me.lblColumnID4.Tag = "4"
		Me.lblColumnID4.Text = "Load 5"
		Me.lblColumnID4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'pnlLoad3
		'
		Me.pnlLoad3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.pnlLoad3.Controls.Add(Me.lblDropletSize3)
		Me.pnlLoad3.Controls.Add(Me.lblVelocity3)
		Me.pnlLoad3.Controls.Add(Me.lblCapacity3)
		Me.pnlLoad3.Controls.Add(Me.btnAreaCalc3)
		Me.pnlLoad3.Controls.Add(Me.txtArea3)
		Me.pnlLoad3.Controls.Add(Me.txtMeshThk3)
		Me.pnlLoad3.Controls.Add(Me.txtEntrainment3)
		Me.pnlLoad3.Controls.Add(Me.txtPctEntrainment3)
		Me.pnlLoad3.Controls.Add(Me.txtDiameter3)
		Me.pnlLoad3.Controls.Add(Me.txtDescription3)
		Me.pnlLoad3.Controls.Add(Me.txtZoneName3)
		Me.pnlLoad3.Controls.Add(Me.btnWarning3)
		Me.pnlLoad3.Controls.Add(Me.lblPressureDrop3)
		Me.pnlLoad3.Controls.Add(Me.lblKMax3)
		Me.pnlLoad3.Controls.Add(Me.lblCFactor3)
		Me.pnlLoad3.Controls.Add(Me.lblFFactor3)
		Me.pnlLoad3.Controls.Add(Me.lblCategory3)
		Me.pnlLoad3.Controls.Add(Me.lblColumnID3)
		Me.pnlLoad3.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlLoad3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnlLoad3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlLoad3.Location = New System.Drawing.Point(759, 132)
		Me.pnlLoad3.Name = "pnlLoad3"
		Me.pnlLoad3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pnlLoad3.Size = New System.Drawing.Size(146, 486)
		Me.pnlLoad3.TabIndex = 115
		'
		'lblDropletSize3
		'
		Me.lblDropletSize3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblDropletSize3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblDropletSize3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDropletSize3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDropletSize3.ForeColor = System.Drawing.Color.Black
		Me.lblDropletSize3.Location = New System.Drawing.Point(0, 421)
		Me.lblDropletSize3.Name = "lblDropletSize3"
		Me.lblDropletSize3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDropletSize3.Size = New System.Drawing.Size(146, 25)
		Me.lblDropletSize3.TabIndex = 257
		Me.lblDropletSize3.Tag = "0"
		'
		'lblVelocity3
		'
		Me.lblVelocity3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblVelocity3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblVelocity3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVelocity3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVelocity3.ForeColor = System.Drawing.Color.Black
		Me.lblVelocity3.Location = New System.Drawing.Point(0, 341)
		Me.lblVelocity3.Name = "lblVelocity3"
		Me.lblVelocity3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVelocity3.Size = New System.Drawing.Size(146, 25)
		Me.lblVelocity3.TabIndex = 256
		Me.lblVelocity3.Tag = "0"
		'
		'lblCapacity3
		'
		Me.lblCapacity3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCapacity3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCapacity3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCapacity3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCapacity3.ForeColor = System.Drawing.Color.Black
		Me.lblCapacity3.Location = New System.Drawing.Point(0, 365)
		Me.lblCapacity3.Name = "lblCapacity3"
		Me.lblCapacity3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCapacity3.Size = New System.Drawing.Size(146, 25)
		Me.lblCapacity3.TabIndex = 255
		Me.lblCapacity3.Tag = "3"
		'
		'txtArea3
		'
		Me.txtArea3.AcceptsReturn = True
		Me.txtArea3.BackColor = System.Drawing.Color.White
		Me.txtArea3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtArea3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtArea3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtArea3.ForeColor = System.Drawing.Color.Black
		Me.txtArea3.Location = New System.Drawing.Point(0, 157)
		Me.txtArea3.MaxLength = 15
		Me.txtArea3.Name = "txtArea3"
		Me.txtArea3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtArea3.Size = New System.Drawing.Size(146, 26)
		Me.txtArea3.TabIndex = 250
		Me.txtArea3.Tag = "3"
		'
		'txtMeshThk3
		'
		Me.txtMeshThk3.AcceptsReturn = True
		Me.txtMeshThk3.BackColor = System.Drawing.Color.White
		Me.txtMeshThk3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtMeshThk3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMeshThk3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMeshThk3.ForeColor = System.Drawing.Color.Black
		Me.txtMeshThk3.Location = New System.Drawing.Point(0, 187)
		Me.txtMeshThk3.MaxLength = 15
		Me.txtMeshThk3.Name = "txtMeshThk3"
		Me.txtMeshThk3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMeshThk3.Size = New System.Drawing.Size(146, 26)
		Me.txtMeshThk3.TabIndex = 247
		Me.txtMeshThk3.Tag = "3"
		'
		'txtEntrainment3
		'
		Me.txtEntrainment3.AcceptsReturn = True
		Me.txtEntrainment3.BackColor = System.Drawing.Color.White
		Me.txtEntrainment3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntrainment3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEntrainment3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntrainment3.ForeColor = System.Drawing.Color.Black
		Me.txtEntrainment3.Location = New System.Drawing.Point(0, 241)
		Me.txtEntrainment3.MaxLength = 15
		Me.txtEntrainment3.Name = "txtEntrainment3"
		Me.txtEntrainment3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEntrainment3.Size = New System.Drawing.Size(146, 26)
		Me.txtEntrainment3.TabIndex = 53
		Me.txtEntrainment3.Tag = "3"
		'
		'txtPctEntrainment3
		'
		Me.txtPctEntrainment3.AcceptsReturn = True
		Me.txtPctEntrainment3.BackColor = System.Drawing.Color.White
		Me.txtPctEntrainment3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPctEntrainment3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPctEntrainment3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPctEntrainment3.ForeColor = System.Drawing.Color.Black
		Me.txtPctEntrainment3.Location = New System.Drawing.Point(0, 214)
		Me.txtPctEntrainment3.MaxLength = 15
		Me.txtPctEntrainment3.Name = "txtPctEntrainment3"
		Me.txtPctEntrainment3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPctEntrainment3.Size = New System.Drawing.Size(146, 26)
		Me.txtPctEntrainment3.TabIndex = 48
		Me.txtPctEntrainment3.Tag = "3"
		'
		'txtDiameter3
		'
		Me.txtDiameter3.AcceptsReturn = True
		Me.txtDiameter3.BackColor = System.Drawing.Color.White
		Me.txtDiameter3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDiameter3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDiameter3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDiameter3.ForeColor = System.Drawing.Color.Black
		Me.txtDiameter3.Location = New System.Drawing.Point(0, 132)
		Me.txtDiameter3.MaxLength = 15
		Me.txtDiameter3.Name = "txtDiameter3"
		Me.txtDiameter3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDiameter3.Size = New System.Drawing.Size(146, 26)
		Me.txtDiameter3.TabIndex = 43
		Me.txtDiameter3.Tag = "3"
		'
		'txtDescription3
		'
		Me.txtDescription3.AcceptsReturn = True
		Me.txtDescription3.BackColor = System.Drawing.Color.White
		Me.txtDescription3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDescription3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription3.ForeColor = System.Drawing.Color.Black
		Me.txtDescription3.Location = New System.Drawing.Point(0, 56)
		Me.txtDescription3.MaxLength = 15
		Me.txtDescription3.Name = "txtDescription3"
		Me.txtDescription3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription3.Size = New System.Drawing.Size(146, 26)
		Me.txtDescription3.TabIndex = 13
		Me.txtDescription3.Tag = "3"
		'
		'txtZoneName3
		'
		Me.txtZoneName3.AcceptsReturn = True
		Me.txtZoneName3.BackColor = System.Drawing.Color.White
		Me.txtZoneName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtZoneName3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZoneName3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZoneName3.ForeColor = System.Drawing.Color.Black
		Me.txtZoneName3.Location = New System.Drawing.Point(0, 30)
		Me.txtZoneName3.MaxLength = 15
		Me.txtZoneName3.Name = "txtZoneName3"
		Me.txtZoneName3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZoneName3.Size = New System.Drawing.Size(146, 26)
		Me.txtZoneName3.TabIndex = 8
		Me.txtZoneName3.Tag = "3"
		'
		'btnWarning3
		'
		Me.btnWarning3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnWarning3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnWarning3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnWarning3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnWarning3.Image = CType(resources.GetObject("btnWarning3.Image"), System.Drawing.Image)
		Me.btnWarning3.Location = New System.Drawing.Point(0, 451)
		Me.btnWarning3.Name = "btnWarning3"
		Me.btnWarning3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnWarning3.Size = New System.Drawing.Size(146, 30)
		Me.btnWarning3.TabIndex = 63
		Me.btnWarning3.Tag = "3"
		Me.btnWarning3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnWarning3.UseVisualStyleBackColor = False
		'
		'lblPressureDrop3
		'
		Me.lblPressureDrop3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblPressureDrop3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPressureDrop3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPressureDrop3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPressureDrop3.ForeColor = System.Drawing.Color.Black
		Me.lblPressureDrop3.Location = New System.Drawing.Point(0, 389)
		Me.lblPressureDrop3.Name = "lblPressureDrop3"
		Me.lblPressureDrop3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPressureDrop3.Size = New System.Drawing.Size(146, 25)
		Me.lblPressureDrop3.TabIndex = 246
		Me.lblPressureDrop3.Tag = "3"
		'
		'lblKMax3
		'
		Me.lblKMax3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblKMax3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblKMax3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblKMax3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblKMax3.ForeColor = System.Drawing.Color.Black
		Me.lblKMax3.Location = New System.Drawing.Point(0, 317)
		Me.lblKMax3.Name = "lblKMax3"
		Me.lblKMax3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblKMax3.Size = New System.Drawing.Size(146, 25)
		Me.lblKMax3.TabIndex = 241
		Me.lblKMax3.Tag = "3"
		'
		'lblCFactor3
		'
		Me.lblCFactor3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCFactor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCFactor3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCFactor3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCFactor3.ForeColor = System.Drawing.Color.Black
		Me.lblCFactor3.Location = New System.Drawing.Point(0, 293)
		Me.lblCFactor3.Name = "lblCFactor3"
		Me.lblCFactor3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCFactor3.Size = New System.Drawing.Size(146, 25)
		Me.lblCFactor3.TabIndex = 236
		Me.lblCFactor3.Tag = "3"
		'
		'lblFFactor3
		'
		Me.lblFFactor3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblFFactor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblFFactor3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFFactor3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFFactor3.ForeColor = System.Drawing.Color.Black
		Me.lblFFactor3.Location = New System.Drawing.Point(0, 269)
		Me.lblFFactor3.Name = "lblFFactor3"
		Me.lblFFactor3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFFactor3.Size = New System.Drawing.Size(146, 25)
		Me.lblFFactor3.TabIndex = 231
		Me.lblFFactor3.Tag = "3"
		'
		'lblColumnID3
		'
		Me.lblColumnID3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblColumnID3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColumnID3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblColumnID3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColumnID3.Location = New System.Drawing.Point(9, 10)
		Me.lblColumnID3.Name = "lblColumnID3"
		Me.lblColumnID3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColumnID3.Size = New System.Drawing.Size(102, 22)
		Me.lblColumnID3.TabIndex = 116
		Me.lblColumnID3.Tag = "3"
		Me.lblColumnID3.Text = "Load 4"
		Me.lblColumnID3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'pnlLoad2
		'
		Me.pnlLoad2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.pnlLoad2.Controls.Add(Me.lblDropletSize2)
		Me.pnlLoad2.Controls.Add(Me.lblVelocity2)
		Me.pnlLoad2.Controls.Add(Me.lblCapacity2)
		Me.pnlLoad2.Controls.Add(Me.btnAreaCalc2)
		Me.pnlLoad2.Controls.Add(Me.txtArea2)
		Me.pnlLoad2.Controls.Add(Me.txtMeshThk2)
		Me.pnlLoad2.Controls.Add(Me.txtEntrainment2)
		Me.pnlLoad2.Controls.Add(Me.txtPctEntrainment2)
		Me.pnlLoad2.Controls.Add(Me.txtDiameter2)
		Me.pnlLoad2.Controls.Add(Me.txtDescription2)
		Me.pnlLoad2.Controls.Add(Me.txtZoneName2)
		Me.pnlLoad2.Controls.Add(Me.btnWarning2)
		Me.pnlLoad2.Controls.Add(Me.lblPressureDrop2)
		Me.pnlLoad2.Controls.Add(Me.lblKMax2)
		Me.pnlLoad2.Controls.Add(Me.lblCFactor2)
		Me.pnlLoad2.Controls.Add(Me.lblFFactor2)
		Me.pnlLoad2.Controls.Add(Me.lblCategory2)
		Me.pnlLoad2.Controls.Add(Me.lblColumnID2)
		Me.pnlLoad2.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlLoad2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnlLoad2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlLoad2.Location = New System.Drawing.Point(594, 132)
		Me.pnlLoad2.Name = "pnlLoad2"
		Me.pnlLoad2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pnlLoad2.Size = New System.Drawing.Size(147, 486)
		Me.pnlLoad2.TabIndex = 113
		'
		'lblDropletSize2
		'
		Me.lblDropletSize2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblDropletSize2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblDropletSize2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDropletSize2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDropletSize2.ForeColor = System.Drawing.Color.Black
		Me.lblDropletSize2.Location = New System.Drawing.Point(0, 421)
		Me.lblDropletSize2.Name = "lblDropletSize2"
		Me.lblDropletSize2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDropletSize2.Size = New System.Drawing.Size(146, 25)
		Me.lblDropletSize2.TabIndex = 257
		Me.lblDropletSize2.Tag = "0"
		'
		'lblVelocity2
		'
		Me.lblVelocity2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblVelocity2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblVelocity2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVelocity2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVelocity2.ForeColor = System.Drawing.Color.Black
		Me.lblVelocity2.Location = New System.Drawing.Point(0, 341)
		Me.lblVelocity2.Name = "lblVelocity2"
		Me.lblVelocity2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVelocity2.Size = New System.Drawing.Size(146, 25)
		Me.lblVelocity2.TabIndex = 256
		Me.lblVelocity2.Tag = "0"
		'
		'lblCapacity2
		'
		Me.lblCapacity2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCapacity2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCapacity2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCapacity2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCapacity2.ForeColor = System.Drawing.Color.Black
		Me.lblCapacity2.Location = New System.Drawing.Point(0, 365)
		Me.lblCapacity2.Name = "lblCapacity2"
		Me.lblCapacity2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCapacity2.Size = New System.Drawing.Size(146, 25)
		Me.lblCapacity2.TabIndex = 255
		Me.lblCapacity2.Tag = "2"
		'
		'txtArea2
		'
		Me.txtArea2.AcceptsReturn = True
		Me.txtArea2.BackColor = System.Drawing.Color.White
		Me.txtArea2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtArea2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtArea2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtArea2.ForeColor = System.Drawing.Color.Black
		Me.txtArea2.Location = New System.Drawing.Point(0, 157)
		Me.txtArea2.MaxLength = 15
		Me.txtArea2.Name = "txtArea2"
		Me.txtArea2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtArea2.Size = New System.Drawing.Size(146, 26)
		Me.txtArea2.TabIndex = 250
		Me.txtArea2.Tag = "2"
		'
		'txtMeshThk2
		'
		Me.txtMeshThk2.AcceptsReturn = True
		Me.txtMeshThk2.BackColor = System.Drawing.Color.White
		Me.txtMeshThk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtMeshThk2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMeshThk2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMeshThk2.ForeColor = System.Drawing.Color.Black
		Me.txtMeshThk2.Location = New System.Drawing.Point(0, 187)
		Me.txtMeshThk2.MaxLength = 15
		Me.txtMeshThk2.Name = "txtMeshThk2"
		Me.txtMeshThk2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMeshThk2.Size = New System.Drawing.Size(146, 26)
		Me.txtMeshThk2.TabIndex = 246
		Me.txtMeshThk2.Tag = "2"
		'
		'txtEntrainment2
		'
		Me.txtEntrainment2.AcceptsReturn = True
		Me.txtEntrainment2.BackColor = System.Drawing.Color.White
		Me.txtEntrainment2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntrainment2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEntrainment2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntrainment2.ForeColor = System.Drawing.Color.Black
		Me.txtEntrainment2.Location = New System.Drawing.Point(0, 241)
		Me.txtEntrainment2.MaxLength = 15
		Me.txtEntrainment2.Name = "txtEntrainment2"
		Me.txtEntrainment2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEntrainment2.Size = New System.Drawing.Size(146, 26)
		Me.txtEntrainment2.TabIndex = 52
		Me.txtEntrainment2.Tag = "2"
		'
		'txtPctEntrainment2
		'
		Me.txtPctEntrainment2.AcceptsReturn = True
		Me.txtPctEntrainment2.BackColor = System.Drawing.Color.White
		Me.txtPctEntrainment2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPctEntrainment2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPctEntrainment2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPctEntrainment2.ForeColor = System.Drawing.Color.Black
		Me.txtPctEntrainment2.Location = New System.Drawing.Point(0, 214)
		Me.txtPctEntrainment2.MaxLength = 15
		Me.txtPctEntrainment2.Name = "txtPctEntrainment2"
		Me.txtPctEntrainment2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPctEntrainment2.Size = New System.Drawing.Size(146, 26)
		Me.txtPctEntrainment2.TabIndex = 47
		Me.txtPctEntrainment2.Tag = "2"
		'
		'txtDiameter2
		'
		Me.txtDiameter2.AcceptsReturn = True
		Me.txtDiameter2.BackColor = System.Drawing.Color.White
		Me.txtDiameter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDiameter2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDiameter2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDiameter2.ForeColor = System.Drawing.Color.Black
		Me.txtDiameter2.Location = New System.Drawing.Point(0, 132)
		Me.txtDiameter2.MaxLength = 15
		Me.txtDiameter2.Name = "txtDiameter2"
		Me.txtDiameter2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDiameter2.Size = New System.Drawing.Size(146, 26)
		Me.txtDiameter2.TabIndex = 42
		Me.txtDiameter2.Tag = "2"
		'
		'txtDescription2
		'
		Me.txtDescription2.AcceptsReturn = True
		Me.txtDescription2.BackColor = System.Drawing.Color.White
		Me.txtDescription2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDescription2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription2.ForeColor = System.Drawing.Color.Black
		Me.txtDescription2.Location = New System.Drawing.Point(0, 56)
		Me.txtDescription2.MaxLength = 15
		Me.txtDescription2.Name = "txtDescription2"
		Me.txtDescription2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription2.Size = New System.Drawing.Size(146, 26)
		Me.txtDescription2.TabIndex = 12
		Me.txtDescription2.Tag = "2"
		'
		'txtZoneName2
		'
		Me.txtZoneName2.AcceptsReturn = True
		Me.txtZoneName2.BackColor = System.Drawing.Color.White
		Me.txtZoneName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtZoneName2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZoneName2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZoneName2.ForeColor = System.Drawing.Color.Black
		Me.txtZoneName2.Location = New System.Drawing.Point(0, 30)
		Me.txtZoneName2.MaxLength = 15
		Me.txtZoneName2.Name = "txtZoneName2"
		Me.txtZoneName2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZoneName2.Size = New System.Drawing.Size(146, 26)
		Me.txtZoneName2.TabIndex = 7
		Me.txtZoneName2.Tag = "2"
		'
		'btnWarning2
		'
		Me.btnWarning2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnWarning2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnWarning2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnWarning2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnWarning2.Image = CType(resources.GetObject("btnWarning2.Image"), System.Drawing.Image)
		Me.btnWarning2.Location = New System.Drawing.Point(0, 450)
		Me.btnWarning2.Name = "btnWarning2"
		Me.btnWarning2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnWarning2.Size = New System.Drawing.Size(146, 30)
		Me.btnWarning2.TabIndex = 62
		Me.btnWarning2.Tag = "2"
		Me.btnWarning2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnWarning2.UseVisualStyleBackColor = False
		'
		'lblPressureDrop2
		'
		Me.lblPressureDrop2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblPressureDrop2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPressureDrop2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPressureDrop2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPressureDrop2.ForeColor = System.Drawing.Color.Black
		Me.lblPressureDrop2.Location = New System.Drawing.Point(0, 389)
		Me.lblPressureDrop2.Name = "lblPressureDrop2"
		Me.lblPressureDrop2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPressureDrop2.Size = New System.Drawing.Size(146, 25)
		Me.lblPressureDrop2.TabIndex = 245
		Me.lblPressureDrop2.Tag = "2"
		'
		'lblKMax2
		'
		Me.lblKMax2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblKMax2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblKMax2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblKMax2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblKMax2.ForeColor = System.Drawing.Color.Black
		Me.lblKMax2.Location = New System.Drawing.Point(0, 317)
		Me.lblKMax2.Name = "lblKMax2"
		Me.lblKMax2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblKMax2.Size = New System.Drawing.Size(146, 25)
		Me.lblKMax2.TabIndex = 240
		Me.lblKMax2.Tag = "2"
		'
		'lblCFactor2
		'
		Me.lblCFactor2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCFactor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCFactor2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCFactor2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCFactor2.ForeColor = System.Drawing.Color.Black
		Me.lblCFactor2.Location = New System.Drawing.Point(0, 293)
		Me.lblCFactor2.Name = "lblCFactor2"
		Me.lblCFactor2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCFactor2.Size = New System.Drawing.Size(146, 25)
		Me.lblCFactor2.TabIndex = 235
		Me.lblCFactor2.Tag = "2"
		'
		'lblFFactor2
		'
		Me.lblFFactor2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblFFactor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblFFactor2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFFactor2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFFactor2.ForeColor = System.Drawing.Color.Black
		Me.lblFFactor2.Location = New System.Drawing.Point(0, 269)
		Me.lblFFactor2.Name = "lblFFactor2"
		Me.lblFFactor2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFFactor2.Size = New System.Drawing.Size(146, 25)
		Me.lblFFactor2.TabIndex = 230
		Me.lblFFactor2.Tag = "2"
		'
		'lblColumnID2
		'
		Me.lblColumnID2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblColumnID2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColumnID2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblColumnID2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColumnID2.Location = New System.Drawing.Point(9, 10)
		Me.lblColumnID2.Name = "lblColumnID2"
		Me.lblColumnID2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColumnID2.Size = New System.Drawing.Size(102, 22)
		Me.lblColumnID2.TabIndex = 114
		Me.lblColumnID2.Tag = "2"
		Me.lblColumnID2.Text = "Load 3"
		Me.lblColumnID2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'pnlLoad1
		'
		Me.pnlLoad1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.pnlLoad1.Controls.Add(Me.lblDropletSize1)
		Me.pnlLoad1.Controls.Add(Me.lblVelocity1)
		Me.pnlLoad1.Controls.Add(Me.lblCapacity1)
		Me.pnlLoad1.Controls.Add(Me.btnAreaCalc1)
		Me.pnlLoad1.Controls.Add(Me.txtArea1)
		Me.pnlLoad1.Controls.Add(Me.btnWarning1)
		Me.pnlLoad1.Controls.Add(Me.txtMeshThk1)
		Me.pnlLoad1.Controls.Add(Me.txtEntrainment1)
		Me.pnlLoad1.Controls.Add(Me.txtPctEntrainment1)
		Me.pnlLoad1.Controls.Add(Me.txtDiameter1)
		Me.pnlLoad1.Controls.Add(Me.txtDescription1)
		Me.pnlLoad1.Controls.Add(Me.txtZoneName1)
		Me.pnlLoad1.Controls.Add(Me.lblPressureDrop1)
		Me.pnlLoad1.Controls.Add(Me.lblKMax1)
		Me.pnlLoad1.Controls.Add(Me.lblCFactor1)
		Me.pnlLoad1.Controls.Add(Me.lblFFactor1)
		Me.pnlLoad1.Controls.Add(Me.lblCategory1)
		Me.pnlLoad1.Controls.Add(Me.lblColumnID1)
		Me.pnlLoad1.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnlLoad1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.pnlLoad1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pnlLoad1.Location = New System.Drawing.Point(430, 132)
		Me.pnlLoad1.Name = "pnlLoad1"
		Me.pnlLoad1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pnlLoad1.Size = New System.Drawing.Size(146, 486)
		Me.pnlLoad1.TabIndex = 111
		'
		'lblDropletSize1
		'
		Me.lblDropletSize1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblDropletSize1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblDropletSize1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDropletSize1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDropletSize1.ForeColor = System.Drawing.Color.Black
		Me.lblDropletSize1.Location = New System.Drawing.Point(0, 421)
		Me.lblDropletSize1.Name = "lblDropletSize1"
		Me.lblDropletSize1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDropletSize1.Size = New System.Drawing.Size(146, 25)
		Me.lblDropletSize1.TabIndex = 257
		Me.lblDropletSize1.Tag = "0"
		'
		'lblVelocity1
		'
		Me.lblVelocity1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblVelocity1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblVelocity1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVelocity1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVelocity1.ForeColor = System.Drawing.Color.Black
		Me.lblVelocity1.Location = New System.Drawing.Point(0, 341)
		Me.lblVelocity1.Name = "lblVelocity1"
		Me.lblVelocity1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVelocity1.Size = New System.Drawing.Size(146, 25)
		Me.lblVelocity1.TabIndex = 256
		Me.lblVelocity1.Tag = "0"
		'
		'lblCapacity1
		'
		Me.lblCapacity1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCapacity1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCapacity1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCapacity1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCapacity1.ForeColor = System.Drawing.Color.Black
		Me.lblCapacity1.Location = New System.Drawing.Point(0, 365)
		Me.lblCapacity1.Name = "lblCapacity1"
		Me.lblCapacity1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCapacity1.Size = New System.Drawing.Size(146, 25)
		Me.lblCapacity1.TabIndex = 255
		Me.lblCapacity1.Tag = "1"
		'
		'txtArea1
		'
		Me.txtArea1.AcceptsReturn = True
		Me.txtArea1.BackColor = System.Drawing.Color.White
		Me.txtArea1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtArea1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtArea1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtArea1.ForeColor = System.Drawing.Color.Black
		Me.txtArea1.Location = New System.Drawing.Point(0, 157)
		Me.txtArea1.MaxLength = 15
		Me.txtArea1.Name = "txtArea1"
		Me.txtArea1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtArea1.Size = New System.Drawing.Size(146, 26)
		Me.txtArea1.TabIndex = 250
		Me.txtArea1.Tag = "1"
		'
		'btnWarning1
		'
		Me.btnWarning1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnWarning1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnWarning1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnWarning1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnWarning1.Image = CType(resources.GetObject("btnWarning1.Image"), System.Drawing.Image)
		Me.btnWarning1.Location = New System.Drawing.Point(0, 451)
		Me.btnWarning1.Name = "btnWarning1"
		Me.btnWarning1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnWarning1.Size = New System.Drawing.Size(146, 30)
		Me.btnWarning1.TabIndex = 61
		Me.btnWarning1.Tag = "1"
		Me.btnWarning1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnWarning1.UseVisualStyleBackColor = False
		'
		'txtMeshThk1
		'
		Me.txtMeshThk1.AcceptsReturn = True
		Me.txtMeshThk1.BackColor = System.Drawing.Color.White
		Me.txtMeshThk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtMeshThk1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMeshThk1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMeshThk1.ForeColor = System.Drawing.Color.Black
		Me.txtMeshThk1.Location = New System.Drawing.Point(0, 187)
		Me.txtMeshThk1.MaxLength = 15
		Me.txtMeshThk1.Name = "txtMeshThk1"
		Me.txtMeshThk1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMeshThk1.Size = New System.Drawing.Size(146, 26)
		Me.txtMeshThk1.TabIndex = 246
		Me.txtMeshThk1.Tag = "1"
		'
		'txtEntrainment1
		'
		Me.txtEntrainment1.AcceptsReturn = True
		Me.txtEntrainment1.BackColor = System.Drawing.Color.White
		Me.txtEntrainment1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtEntrainment1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEntrainment1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEntrainment1.ForeColor = System.Drawing.Color.Black
		Me.txtEntrainment1.Location = New System.Drawing.Point(0, 241)
		Me.txtEntrainment1.MaxLength = 15
		Me.txtEntrainment1.Name = "txtEntrainment1"
		Me.txtEntrainment1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEntrainment1.Size = New System.Drawing.Size(146, 26)
		Me.txtEntrainment1.TabIndex = 51
		Me.txtEntrainment1.Tag = "1"
		'
		'txtPctEntrainment1
		'
		Me.txtPctEntrainment1.AcceptsReturn = True
		Me.txtPctEntrainment1.BackColor = System.Drawing.Color.White
		Me.txtPctEntrainment1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtPctEntrainment1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPctEntrainment1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPctEntrainment1.ForeColor = System.Drawing.Color.Black
		Me.txtPctEntrainment1.Location = New System.Drawing.Point(0, 214)
		Me.txtPctEntrainment1.MaxLength = 15
		Me.txtPctEntrainment1.Name = "txtPctEntrainment1"
		Me.txtPctEntrainment1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPctEntrainment1.Size = New System.Drawing.Size(146, 26)
		Me.txtPctEntrainment1.TabIndex = 46
		Me.txtPctEntrainment1.Tag = "1"
		'
		'txtDiameter1
		'
		Me.txtDiameter1.AcceptsReturn = True
		Me.txtDiameter1.BackColor = System.Drawing.Color.White
		Me.txtDiameter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDiameter1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDiameter1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDiameter1.ForeColor = System.Drawing.Color.Black
		Me.txtDiameter1.Location = New System.Drawing.Point(0, 132)
		Me.txtDiameter1.MaxLength = 15
		Me.txtDiameter1.Name = "txtDiameter1"
		Me.txtDiameter1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDiameter1.Size = New System.Drawing.Size(146, 26)
		Me.txtDiameter1.TabIndex = 41
		Me.txtDiameter1.Tag = "1"
		'
		'txtDescription1
		'
		Me.txtDescription1.AcceptsReturn = True
		Me.txtDescription1.BackColor = System.Drawing.Color.White
		Me.txtDescription1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDescription1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescription1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDescription1.ForeColor = System.Drawing.Color.Black
		Me.txtDescription1.Location = New System.Drawing.Point(0, 56)
		Me.txtDescription1.MaxLength = 15
		Me.txtDescription1.Name = "txtDescription1"
		Me.txtDescription1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescription1.Size = New System.Drawing.Size(146, 26)
		Me.txtDescription1.TabIndex = 11
		Me.txtDescription1.Tag = "1"
		'
		'txtZoneName1
		'
		Me.txtZoneName1.AcceptsReturn = True
		Me.txtZoneName1.BackColor = System.Drawing.Color.White
		Me.txtZoneName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtZoneName1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZoneName1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZoneName1.ForeColor = System.Drawing.Color.Black
		Me.txtZoneName1.Location = New System.Drawing.Point(0, 30)
		Me.txtZoneName1.MaxLength = 15
		Me.txtZoneName1.Name = "txtZoneName1"
		Me.txtZoneName1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZoneName1.Size = New System.Drawing.Size(146, 26)
		Me.txtZoneName1.TabIndex = 6
		Me.txtZoneName1.Tag = "1"
		'
		'lblPressureDrop1
		'
		Me.lblPressureDrop1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblPressureDrop1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPressureDrop1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPressureDrop1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPressureDrop1.ForeColor = System.Drawing.Color.Black
		Me.lblPressureDrop1.Location = New System.Drawing.Point(0, 389)
		Me.lblPressureDrop1.Name = "lblPressureDrop1"
		Me.lblPressureDrop1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPressureDrop1.Size = New System.Drawing.Size(146, 25)
		Me.lblPressureDrop1.TabIndex = 244
		Me.lblPressureDrop1.Tag = "1"
		'
		'lblKMax1
		'
		Me.lblKMax1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblKMax1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblKMax1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblKMax1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblKMax1.ForeColor = System.Drawing.Color.Black
		Me.lblKMax1.Location = New System.Drawing.Point(0, 317)
		Me.lblKMax1.Name = "lblKMax1"
		Me.lblKMax1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblKMax1.Size = New System.Drawing.Size(146, 25)
		Me.lblKMax1.TabIndex = 239
		Me.lblKMax1.Tag = "1"
		'
		'lblCFactor1
		'
		Me.lblCFactor1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCFactor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblCFactor1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCFactor1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCFactor1.ForeColor = System.Drawing.Color.Black
		Me.lblCFactor1.Location = New System.Drawing.Point(0, 293)
		Me.lblCFactor1.Name = "lblCFactor1"
		Me.lblCFactor1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCFactor1.Size = New System.Drawing.Size(146, 25)
		Me.lblCFactor1.TabIndex = 234
		Me.lblCFactor1.Tag = "1"
		'
		'lblFFactor1
		'
		Me.lblFFactor1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblFFactor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblFFactor1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblFFactor1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFFactor1.ForeColor = System.Drawing.Color.Black
		Me.lblFFactor1.Location = New System.Drawing.Point(0, 269)
		Me.lblFFactor1.Name = "lblFFactor1"
		Me.lblFFactor1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblFFactor1.Size = New System.Drawing.Size(146, 25)
		Me.lblFFactor1.TabIndex = 229
		Me.lblFFactor1.Tag = "1"
		'
		'lblColumnID1
		'
		Me.lblColumnID1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblColumnID1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblColumnID1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblColumnID1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblColumnID1.Location = New System.Drawing.Point(9, 10)
		Me.lblColumnID1.Name = "lblColumnID1"
		Me.lblColumnID1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblColumnID1.Size = New System.Drawing.Size(102, 22)
		Me.lblColumnID1.TabIndex = 112
		Me.lblColumnID1.Tag = "1"
		Me.lblColumnID1.Text = "Load 2"
		Me.lblColumnID1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cmdComment
		'
		Me.cmdComment.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdComment.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cmdComment.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdComment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdComment.Location = New System.Drawing.Point(878, 637)
		Me.cmdComment.Name = "cmdComment"
		Me.cmdComment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdComment.Size = New System.Drawing.Size(100, 32)
		Me.cmdComment.TabIndex = 66
		Me.cmdComment.Text = "Commen&ts"
		Me.cmdComment.UseVisualStyleBackColor = False
		'
		'lblUnits6
		'
		Me.lblUnits6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblUnits6.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnits6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnits6.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lblUnits6.Location = New System.Drawing.Point(189, 523)
		Me.lblUnits6.Name = "lblUnits6"
		Me.lblUnits6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnits6.Size = New System.Drawing.Size(73, 22)
		Me.lblUnits6.TabIndex = 110
		Me.lblUnits6.Text = "mbar/m"
		Me.lblUnits6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblUnits5
		'
		Me.lblUnits5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblUnits5.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnits5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnits5.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lblUnits5.Location = New System.Drawing.Point(174, 379)
		Me.lblUnits5.Name = "lblUnits5"
		Me.lblUnits5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnits5.Size = New System.Drawing.Size(92, 21)
		Me.lblUnits5.TabIndex = 109
		Me.lblUnits5.Text = "m3/h/m2"
		Me.lblUnits5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblUnits4
		'
		Me.lblUnits4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblUnits4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnits4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnits4.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lblUnits4.Location = New System.Drawing.Point(199, 428)
		Me.lblUnits4.Name = "lblUnits4"
		Me.lblUnits4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnits4.Size = New System.Drawing.Size(56, 22)
		Me.lblUnits4.TabIndex = 108
		Me.lblUnits4.Text = "m/s"
		Me.lblUnits4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblUnits3
		'
		Me.lblUnits3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblUnits3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnits3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnits3.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lblUnits3.Location = New System.Drawing.Point(144, 404)
		Me.lblUnits3.Name = "lblUnits3"
		Me.lblUnits3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnits3.Size = New System.Drawing.Size(122, 22)
		Me.lblUnits3.TabIndex = 107
		Me.lblUnits3.Text = "SI"
		Me.lblUnits3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblLineName_13
		'
		Me._lblLineName_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_13.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_13.Location = New System.Drawing.Point(18, 524)
		Me._lblLineName_13.Name = "_lblLineName_13"
		Me._lblLineName_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_13.Size = New System.Drawing.Size(158, 22)
		Me._lblLineName_13.TabIndex = 106
		Me._lblLineName_13.Text = "Pressure Drop"
		Me._lblLineName_13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblLineName_11
		'
		Me._lblLineName_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_11.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_11.Location = New System.Drawing.Point(91, 428)
		Me._lblLineName_11.Name = "_lblLineName_11"
		Me._lblLineName_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_11.Size = New System.Drawing.Size(47, 22)
		Me._lblLineName_11.TabIndex = 104
		Me._lblLineName_11.Text = "K"
		Me._lblLineName_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblLineName_10
		'
		Me._lblLineName_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_10.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_10.Location = New System.Drawing.Point(91, 404)
		Me._lblLineName_10.Name = "_lblLineName_10"
		Me._lblLineName_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_10.Size = New System.Drawing.Size(47, 22)
		Me._lblLineName_10.TabIndex = 103
		Me._lblLineName_10.Text = "Fs"
		Me._lblLineName_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblUnits2
		'
		Me.lblUnits2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblUnits2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnits2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnits2.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lblUnits2.Location = New System.Drawing.Point(209, 500)
		Me.lblUnits2.Name = "lblUnits2"
		Me.lblUnits2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnits2.Size = New System.Drawing.Size(38, 22)
		Me.lblUnits2.TabIndex = 102
		Me.lblUnits2.Text = "%"
		Me.lblUnits2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblUnits0
		'
		Me.lblUnits0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblUnits0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnits0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnits0.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lblUnits0.Location = New System.Drawing.Point(217, 263)
		Me.lblUnits0.Name = "lblUnits0"
		Me.lblUnits0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnits0.Size = New System.Drawing.Size(38, 22)
		Me.lblUnits0.TabIndex = 100
		Me.lblUnits0.Text = "mm"
		Me.lblUnits0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblLineName_0
		'
		Me._lblLineName_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_0.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_0.Location = New System.Drawing.Point(137, 162)
		Me._lblLineName_0.Name = "_lblLineName_0"
		Me._lblLineName_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_0.Size = New System.Drawing.Size(102, 22)
		Me._lblLineName_0.TabIndex = 91
		Me._lblLineName_0.Text = "Zone"
		Me._lblLineName_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblLineName_1
		'
		Me._lblLineName_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_1.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_1.Location = New System.Drawing.Point(119, 187)
		Me._lblLineName_1.Name = "_lblLineName_1"
		Me._lblLineName_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_1.Size = New System.Drawing.Size(120, 22)
		Me._lblLineName_1.TabIndex = 90
		Me._lblLineName_1.Text = "Description"
		Me._lblLineName_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblUnits7
		'
		Me.lblUnits7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblUnits7.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnits7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnits7.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lblUnits7.Location = New System.Drawing.Point(217, 326)
		Me.lblUnits7.Name = "lblUnits7"
		Me.lblUnits7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnits7.Size = New System.Drawing.Size(38, 21)
		Me.lblUnits7.TabIndex = 270
		Me.lblUnits7.Text = "mm"
		Me.lblUnits7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'mnuNewCase
		'
		Me.mnuNewCase.Index = 0
		Me.mnuNewCase.Shortcut = System.Windows.Forms.Shortcut.CtrlN
		Me.mnuNewCase.Text = "&New Case"
		'
		'_mnuFile_2
		'
		Me._mnuFile_2.Index = 1
		Me._mnuFile_2.Text = "-"
		'
		'mnuOpenCase
		'
		Me.mnuOpenCase.Index = 2
		Me.mnuOpenCase.Shortcut = System.Windows.Forms.Shortcut.CtrlO
		Me.mnuOpenCase.Text = "&Open Case"
		'
		'_mnuFile_4
		'
		Me._mnuFile_4.Index = 3
		Me._mnuFile_4.Text = "-"
		'
		'mnuSave
		'
		Me.mnuSave.Index = 4
		Me.mnuSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
		Me.mnuSave.Text = "&Save Case"
		'
		'mnuSaveCaseAs
		'
		Me.mnuSaveCaseAs.Index = 5
		Me.mnuSaveCaseAs.Text = "Save Case &As.."
		'
		'_mnuFile_7
		'
		Me._mnuFile_7.Index = 6
		Me._mnuFile_7.Text = "-"
		'
		'mnuSelectPrinter
		'
		Me.mnuSelectPrinter.Index = 7
		Me.mnuSelectPrinter.Text = "Se&lect Printer"
		'
		'mnuPrintPreview
		'
		Me.mnuPrintPreview.Index = 8
		Me.mnuPrintPreview.Text = "Print Pre&view"
		'
		'mnuPrint
		'
		Me.mnuPrint.Index = 9
		Me.mnuPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
		Me.mnuPrint.Text = "&Print"
		'
		'_mnuFile_11
		'
		Me._mnuFile_11.Index = 10
		Me._mnuFile_11.Text = "-"
		'
		'mnuSavedFile1
		'
		Me.mnuSavedFile1.Index = 11
		Me.mnuSavedFile1.Text = "&1"
		'
		'mnuSavedFile2
		'
		Me.mnuSavedFile2.Index = 12
		Me.mnuSavedFile2.Text = "&2"
		'
		'mnuSavedFile3
		'
		Me.mnuSavedFile3.Index = 13
		Me.mnuSavedFile3.Text = "&3"
		'
		'mnuSavedFile4
		'
		Me.mnuSavedFile4.Index = 14
		Me.mnuSavedFile4.Text = "&4"
		'
		'_mnuFile_16
		'
		Me._mnuFile_16.Index = 15
		Me._mnuFile_16.Text = "-"
		'
		'mnuExit
		'
		Me.mnuExit.Index = 16
		Me.mnuExit.Text = "E&xit"
		'
		'mnuHelpContents
		'
		Me.mnuHelpContents.Index = 0
		Me.mnuHelpContents.Shortcut = System.Windows.Forms.Shortcut.F1
		Me.mnuHelpContents.Text = "&Contents"
		'
		'_mnuHelp_2
		'
		Me._mnuHelp_2.Index = 1
		Me._mnuHelp_2.Text = "-"
		'
		'mnuHelpOffices
		'
		Me.mnuHelpOffices.Index = 2
		Me.mnuHelpOffices.Text = "&Regional Sales Offices"
		'
		'mnuHelpAssistance
		'
		Me.mnuHelpAssistance.Index = 3
		Me.mnuHelpAssistance.Text = "&Technical Assistance"
		'
		'_mnuHelp_5
		'
		Me._mnuHelp_5.Index = 4
		Me._mnuHelp_5.Text = "-"
		'
		'mnuHelpAbout
		'
		Me.mnuHelpAbout.Index = 5
		Me.mnuHelpAbout.Text = "&About OBDEFEN™ Software v 5.4"
		'
		'mnuUnitsEnglish
		'
		Me.mnuUnitsEnglish.Index = 0
		Me.mnuUnitsEnglish.Shortcut = System.Windows.Forms.Shortcut.CtrlE
		Me.mnuUnitsEnglish.Text = "&English"
		'
		'mnuUnitsMetric
		'
		Me.mnuUnitsMetric.Index = 1
		Me.mnuUnitsMetric.Shortcut = System.Windows.Forms.Shortcut.CtrlM
		Me.mnuUnitsMetric.Text = "&Metric"
		'
		'mnuUnitsDefault
		'
		Me.mnuUnitsDefault.Index = 2
		Me.mnuUnitsDefault.Text = "&Default"
		'
		'_mnuUnits_4
		'
		Me._mnuUnits_4.Index = 3
		Me._mnuUnits_4.Text = "-"
		'
		'mnuUnitsCustom
		'
		Me.mnuUnitsCustom.Index = 4
		Me.mnuUnitsCustom.Text = "&Custom"
		'
		'mnuWindowMain
		'
		Me.mnuWindowMain.Index = 0
		Me.mnuWindowMain.Text = "&Main"
		'
		'_mnuWindow_2
		'
		Me._mnuWindow_2.Index = 1
		Me._mnuWindow_2.Text = "-"
		'
		'mnuWindowLoadings
		'
		Me.mnuWindowLoadings.Index = 2
		Me.mnuWindowLoadings.Text = "&Loadings"
		'
		'_mnuWindow_4
		'
		Me._mnuWindow_4.Index = 3
		Me._mnuWindow_4.Text = "-"
		'
		'mnuWindowTrayDesign
		'
		Me.mnuWindowTrayDesign.Index = 4
		Me.mnuWindowTrayDesign.Text = "&Tray Design"
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileMain, Me.mnuUnitsMain, Me.mnuWindow, Me.mnuHelpMain})
		'
		'mnuFileMain
		'
		Me.mnuFileMain.Index = 0
		Me.mnuFileMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewCase, Me._mnuFile_2, Me.mnuOpenCase, Me._mnuFile_4, Me.mnuSave, Me.mnuSaveCaseAs, Me._mnuFile_7, Me.mnuSelectPrinter, Me.mnuPrintPreview, Me.mnuPrint, Me._mnuFile_11, Me.mnuSavedFile1, Me.mnuSavedFile2, Me.mnuSavedFile3, Me.mnuSavedFile4, Me._mnuFile_16, Me.mnuExit})
		Me.mnuFileMain.Text = "&File"
		'
		'mnuUnitsMain
		'
		Me.mnuUnitsMain.Index = 1
		Me.mnuUnitsMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUnitsEnglish, Me.mnuUnitsMetric, Me.mnuUnitsDefault, Me._mnuUnits_4, Me.mnuUnitsCustom})
		Me.mnuUnitsMain.Text = "&Units"
		'
		'mnuWindow
		'
		Me.mnuWindow.Index = 2
		Me.mnuWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWindowMain, Me._mnuWindow_2, Me.mnuWindowLoadings, Me._mnuWindow_4, Me.mnuWindowTrayDesign, Me.MenuItem2, Me.mnuWindowPacking})
		Me.mnuWindow.Text = "&Window"
		'
		'MenuItem2
		'
		Me.MenuItem2.Index = 5
		Me.MenuItem2.Text = "-"
		'
		'mnuWindowPacking
		'
		Me.mnuWindowPacking.Index = 6
		Me.mnuWindowPacking.Text = "&Packing Design"
		'
		'mnuHelpMain
		'
		Me.mnuHelpMain.Index = 3
		Me.mnuHelpMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpContents, Me._mnuHelp_2, Me.mnuHelpOffices, Me.mnuHelpAssistance, Me._mnuHelp_5, Me.mnuHelpAbout, Me.MenuItem1, Me.mnuLicense})
		Me.mnuHelpMain.Text = "&Help"
		'
		'MenuItem1
		'
		Me.MenuItem1.Index = 6
		Me.MenuItem1.Text = "-"
		'
		'mnuLicense
		'
		Me.mnuLicense.Index = 7
		Me.mnuLicense.Text = "&License Agreement"
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(987, 637)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(83, 32)
		Me.cmdClose.TabIndex = 275
		Me.cmdClose.Text = "&Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'lblMinMax
		'
		Me.lblMinMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblMinMax.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMinMax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMinMax.ForeColor = System.Drawing.Color.Black
		Me.lblMinMax.Location = New System.Drawing.Point(183, 618)
		Me.lblMinMax.Name = "lblMinMax"
		Me.lblMinMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMinMax.Size = New System.Drawing.Size(64, 22)
		Me.lblMinMax.TabIndex = 1752
		Me.lblMinMax.Text = "Rates :"
		Me.lblMinMax.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'fraMinMax
		'
		Me.fraMinMax.Controls.Add(Me.btnMax)
		Me.fraMinMax.Controls.Add(Me.btnDes)
		Me.fraMinMax.Controls.Add(Me.btnMin)
		Me.fraMinMax.Location = New System.Drawing.Point(265, 618)
		Me.fraMinMax.Name = "fraMinMax"
		Me.fraMinMax.Size = New System.Drawing.Size(178, 38)
		Me.fraMinMax.TabIndex = 1864
		Me.fraMinMax.TabStop = False
		'
		'btnMax
		'
		Me.btnMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnMax.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnMax.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnMax.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnMax.Location = New System.Drawing.Point(128, 3)
		Me.btnMax.Name = "btnMax"
		Me.btnMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnMax.Size = New System.Drawing.Size(50, 32)
		Me.btnMax.TabIndex = 1745
		Me.btnMax.Text = "Ma&x"
		Me.btnMax.UseVisualStyleBackColor = False
		'
		'btnDes
		'
		Me.btnDes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnDes.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnDes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnDes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnDes.Location = New System.Drawing.Point(55, 3)
		Me.btnDes.Name = "btnDes"
		Me.btnDes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnDes.Size = New System.Drawing.Size(73, 32)
		Me.btnDes.TabIndex = 1746
		Me.btnDes.Text = "&Design"
		Me.btnDes.UseVisualStyleBackColor = False
		'
		'btnMin
		'
		Me.btnMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnMin.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnMin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnMin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnMin.Location = New System.Drawing.Point(0, 3)
		Me.btnMin.Name = "btnMin"
		Me.btnMin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnMin.Size = New System.Drawing.Size(55, 32)
		Me.btnMin.TabIndex = 1744
		Me.btnMin.Text = "&Min"
		Me.btnMin.UseVisualStyleBackColor = False
		'
		'_mskTrayNum_4
		'
		Me._mskTrayNum_4.AcceptsReturn = True
		Me._mskTrayNum_4.BackColor = System.Drawing.Color.White
		Me._mskTrayNum_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._mskTrayNum_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._mskTrayNum_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._mskTrayNum_4.ForeColor = System.Drawing.Color.Black
		Me._mskTrayNum_4.Location = New System.Drawing.Point(0, 64)
		Me._mskTrayNum_4.MaxLength = 15
		Me._mskTrayNum_4.Name = "_mskTrayNum_4"
		Me._mskTrayNum_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._mskTrayNum_4.Size = New System.Drawing.Size(128, 26)
		Me._mskTrayNum_4.TabIndex = 19
		Me._mskTrayNum_4.Tag = "4"
		'
		'_lblLineName_5
		'
		Me._lblLineName_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_5.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_5.Location = New System.Drawing.Point(61, 220)
		Me._lblLineName_5.Name = "_lblLineName_5"
		Me._lblLineName_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_5.Size = New System.Drawing.Size(178, 22)
		Me._lblLineName_5.TabIndex = 1865
		Me._lblLineName_5.Text = "DEMISTER® ME Style"
		Me._lblLineName_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblUnits1
		'
		Me.lblUnits1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblUnits1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnits1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnits1.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lblUnits1.Location = New System.Drawing.Point(218, 293)
		Me.lblUnits1.Name = "lblUnits1"
		Me.lblUnits1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnits1.Size = New System.Drawing.Size(38, 21)
		Me.lblUnits1.TabIndex = 1868
		Me.lblUnits1.Text = "m2"
		Me.lblUnits1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.Black
		Me.Label4.Location = New System.Drawing.Point(73, 293)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(137, 21)
		Me.Label4.TabIndex = 1867
		Me.Label4.Text = "Vessel Area"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblLineName_7
		'
		Me._lblLineName_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblLineName_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLineName_7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLineName_7.ForeColor = System.Drawing.Color.Black
		Me._lblLineName_7.Location = New System.Drawing.Point(81, 263)
		Me._lblLineName_7.Name = "_lblLineName_7"
		Me._lblLineName_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLineName_7.Size = New System.Drawing.Size(129, 22)
		Me._lblLineName_7.TabIndex = 1866
		Me._lblLineName_7.Text = "Vessel Diameter"
		Me._lblLineName_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Black
		Me.Label2.Location = New System.Drawing.Point(91, 326)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(119, 21)
		Me.Label2.TabIndex = 1869
		Me.Label2.Text = "Mesh Thickness"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.Black
		Me.Label3.Location = New System.Drawing.Point(4, 350)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(206, 21)
		Me.Label3.TabIndex = 1870
		Me.Label3.Text = "% Liquid Entrained in Gas"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.Label5.Location = New System.Drawing.Point(229, 350)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(18, 21)
		Me.Label5.TabIndex = 1871
		Me.Label5.Text = "%"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.Color.Black
		Me.Label6.Location = New System.Drawing.Point(37, 379)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(139, 21)
		Me.Label6.TabIndex = 1872
		Me.Label6.Text = "Entrainment Load"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(91, 452)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(82, 22)
		Me.Label1.TabIndex = 1873
		Me.Label1.Text = "K (Max)"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblUnits8
		'
		Me.lblUnits8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblUnits8.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnits8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnits8.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lblUnits8.Location = New System.Drawing.Point(199, 452)
		Me.lblUnits8.Name = "lblUnits8"
		Me.lblUnits8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnits8.Size = New System.Drawing.Size(56, 22)
		Me.lblUnits8.TabIndex = 1874
		Me.lblUnits8.Text = "m/s"
		Me.lblUnits8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblUnits9
		'
		Me.lblUnits9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblUnits9.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnits9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnits9.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.lblUnits9.Location = New System.Drawing.Point(199, 476)
		Me.lblUnits9.Name = "lblUnits9"
		Me.lblUnits9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnits9.Size = New System.Drawing.Size(56, 22)
		Me.lblUnits9.TabIndex = 1875
		Me.lblUnits9.Text = "m/s"
		Me.lblUnits9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.Color.Black
		Me.Label7.Location = New System.Drawing.Point(91, 476)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(82, 22)
		Me.Label7.TabIndex = 1876
		Me.Label7.Text = "Velocity"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Black
		Me.Label8.Location = New System.Drawing.Point(61, 500)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(115, 22)
		Me.Label8.TabIndex = 1877
		Me.Label8.Text = "Percent Flood"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.Color.Black
		Me.Label11.Location = New System.Drawing.Point(49, 575)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(137, 22)
		Me.Label11.TabIndex = 1879
		Me.Label11.Text = " @ 99% Removal"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.Color.DarkSlateGray
		Me.Label12.Location = New System.Drawing.Point(202, 556)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(54, 22)
		Me.Label12.TabIndex = 1880
		Me.Label12.Text = "mic"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.Color.Black
		Me.Label10.Location = New System.Drawing.Point(55, 555)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(121, 20)
		Me.Label10.TabIndex = 1878
		Me.Label10.Text = "Droplet Size"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'frmMeshXL
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(1079, 680)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.lblUnits9)
		Me.Controls.Add(Me.lblUnits8)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.lblUnits1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me._lblLineName_7)
		Me.Controls.Add(Me._lblLineName_5)
		Me.Controls.Add(Me.fraMinMax)
		Me.Controls.Add(Me.lblMinMax)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.lblUnits7)
		Me.Controls.Add(Me.fraHeader)
		Me.Controls.Add(Me.pnlLoad0)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.pnlLoad4)
		Me.Controls.Add(Me.pnlLoad3)
		Me.Controls.Add(Me.pnlLoad2)
		Me.Controls.Add(Me.cmdComment)
		Me.Controls.Add(Me.lblUnits6)
		Me.Controls.Add(Me.lblUnits5)
		Me.Controls.Add(Me.lblUnits4)
		Me.Controls.Add(Me.lblUnits3)
		Me.Controls.Add(Me._lblLineName_13)
		Me.Controls.Add(Me._lblLineName_11)
		Me.Controls.Add(Me._lblLineName_10)
		Me.Controls.Add(Me.lblUnits2)
		Me.Controls.Add(Me.lblUnits0)
		Me.Controls.Add(Me._lblLineName_0)
		Me.Controls.Add(Me._lblLineName_1)
		Me.Controls.Add(Me.pnlLoad1)
		Me.Controls.Add(Me.fraWarn)
		Me.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 42)
		Me.Menu = Me.MainMenu1
		Me.Name = "frmMeshXL"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "DEMISTER® ME DESIGN"
		Me.fraWarn.ResumeLayout(False)
		Me.fraWarn.PerformLayout()
		Me.fraHeader.ResumeLayout(False)
		Me.fraHeader.PerformLayout()
		Me.pnlLoad0.ResumeLayout(False)
		Me.pnlLoad0.PerformLayout()
		Me.pnlLoad4.ResumeLayout(False)
		Me.pnlLoad4.PerformLayout()
		Me.pnlLoad3.ResumeLayout(False)
		Me.pnlLoad3.PerformLayout()
		Me.pnlLoad2.ResumeLayout(False)
		Me.pnlLoad2.PerformLayout()
		Me.pnlLoad1.ResumeLayout(False)
		Me.pnlLoad1.PerformLayout()
		Me.fraMinMax.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	
End Class
