Partial Class frmPack
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPack))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnEfficiency0 = New System.Windows.Forms.Button
        Me.lblSize0 = New System.Windows.Forms.Label
        Me.lblCategory0 = New System.Windows.Forms.Label
        Me.btnEfficiency4 = New System.Windows.Forms.Button
        Me.btnC4Picture4 = New System.Windows.Forms.Button
        Me.btnC4Picture0 = New System.Windows.Forms.Button
        Me.lblSize4 = New System.Windows.Forms.Label
        Me.lblCategory4 = New System.Windows.Forms.Label
        Me.btnEfficiency3 = New System.Windows.Forms.Button
        Me.btnC3Picture4 = New System.Windows.Forms.Button
        Me.btnC3Picture0 = New System.Windows.Forms.Button
        Me.lblSize3 = New System.Windows.Forms.Label
        Me.lblCategory3 = New System.Windows.Forms.Label
        Me.btnEfficiency2 = New System.Windows.Forms.Button
        Me.lblSize2 = New System.Windows.Forms.Label
        Me.lblCategory2 = New System.Windows.Forms.Label
        Me.btnEfficiency1 = New System.Windows.Forms.Button
        Me.lblSize1 = New System.Windows.Forms.Label
        Me.lblCategory1 = New System.Windows.Forms.Label
        Me.btnC4Picture14 = New System.Windows.Forms.Button
        Me.btnC0Picture0 = New System.Windows.Forms.Button
        Me.btnC0Picture19 = New System.Windows.Forms.Button
        Me.btnC0Picture15 = New System.Windows.Forms.Button
        Me.btnC0Picture18 = New System.Windows.Forms.Button
        Me.btnC0Picture2 = New System.Windows.Forms.Button
        Me.btnC0Picture17 = New System.Windows.Forms.Button
        Me.btnC0Picture16 = New System.Windows.Forms.Button
        Me.btnC0Picture14 = New System.Windows.Forms.Button
        Me.btnC0Picture13 = New System.Windows.Forms.Button
        Me.btnC0Picture12 = New System.Windows.Forms.Button
        Me.btnC0Picture11 = New System.Windows.Forms.Button
        Me.btnC0Picture10 = New System.Windows.Forms.Button
        Me.btnC0Picture1 = New System.Windows.Forms.Button
        Me.btnC0Picture9 = New System.Windows.Forms.Button
        Me.btnC0Picture8 = New System.Windows.Forms.Button
        Me.btnC0Picture7 = New System.Windows.Forms.Button
        Me.btnC0Picture6 = New System.Windows.Forms.Button
        Me.btnC0Picture5 = New System.Windows.Forms.Button
        Me.btnC0Picture4 = New System.Windows.Forms.Button
        Me.btnC0Picture21 = New System.Windows.Forms.Button
        Me.btnC0Picture20 = New System.Windows.Forms.Button
        Me.btnC0Picture3 = New System.Windows.Forms.Button
        Me.btnC1Picture21 = New System.Windows.Forms.Button
        Me.btnC1Picture20 = New System.Windows.Forms.Button
        Me.btnC1Picture3 = New System.Windows.Forms.Button
        Me.btnC1Picture19 = New System.Windows.Forms.Button
        Me.btnC1Picture15 = New System.Windows.Forms.Button
        Me.btnC1Picture18 = New System.Windows.Forms.Button
        Me.btnC1Picture2 = New System.Windows.Forms.Button
        Me.btnC1Picture17 = New System.Windows.Forms.Button
        Me.btnC1Picture16 = New System.Windows.Forms.Button
        Me.btnC1Picture7 = New System.Windows.Forms.Button
        Me.btnC1Picture6 = New System.Windows.Forms.Button
        Me.btnC1Picture13 = New System.Windows.Forms.Button
        Me.btnC1Picture10 = New System.Windows.Forms.Button
        Me.btnC1Picture8 = New System.Windows.Forms.Button
        Me.btnC1Picture11 = New System.Windows.Forms.Button
        Me.btnC1Picture12 = New System.Windows.Forms.Button
        Me.btnC1Picture9 = New System.Windows.Forms.Button
        Me.btnC1Picture5 = New System.Windows.Forms.Button
        Me.btnC1Picture1 = New System.Windows.Forms.Button
        Me.btnC1Picture0 = New System.Windows.Forms.Button
        Me.btnC1Picture14 = New System.Windows.Forms.Button
        Me.btnC1Picture4 = New System.Windows.Forms.Button
        Me.btnC2Picture21 = New System.Windows.Forms.Button
        Me.btnC2Picture20 = New System.Windows.Forms.Button
        Me.btnC2Picture3 = New System.Windows.Forms.Button
        Me.btnC2Picture19 = New System.Windows.Forms.Button
        Me.btnC2Picture15 = New System.Windows.Forms.Button
        Me.btnC2Picture18 = New System.Windows.Forms.Button
        Me.btnC2Picture2 = New System.Windows.Forms.Button
        Me.btnC2Picture0 = New System.Windows.Forms.Button
        Me.btnC2Picture4 = New System.Windows.Forms.Button
        Me.btnC2Picture17 = New System.Windows.Forms.Button
        Me.btnC2Picture1 = New System.Windows.Forms.Button
        Me.btnC2Picture16 = New System.Windows.Forms.Button
        Me.btnC2Picture14 = New System.Windows.Forms.Button
        Me.btnC2Picture7 = New System.Windows.Forms.Button
        Me.btnC2Picture6 = New System.Windows.Forms.Button
        Me.btnC2Picture13 = New System.Windows.Forms.Button
        Me.btnC2Picture10 = New System.Windows.Forms.Button
        Me.btnC2Picture8 = New System.Windows.Forms.Button
        Me.btnC2Picture11 = New System.Windows.Forms.Button
        Me.btnC2Picture12 = New System.Windows.Forms.Button
        Me.btnC2Picture5 = New System.Windows.Forms.Button
        Me.btnC3Picture21 = New System.Windows.Forms.Button
        Me.btnC3Picture20 = New System.Windows.Forms.Button
        Me.btnC3Picture3 = New System.Windows.Forms.Button
        Me.btnC3Picture19 = New System.Windows.Forms.Button
        Me.btnC3Picture15 = New System.Windows.Forms.Button
        Me.btnC3Picture18 = New System.Windows.Forms.Button
        Me.btnC3Picture2 = New System.Windows.Forms.Button
        Me.btnC3Picture17 = New System.Windows.Forms.Button
        Me.btnC3Picture1 = New System.Windows.Forms.Button
        Me.btnC3Picture16 = New System.Windows.Forms.Button
        Me.btnC3Picture14 = New System.Windows.Forms.Button
        Me.btnC3Picture7 = New System.Windows.Forms.Button
        Me.btnC3Picture6 = New System.Windows.Forms.Button
        Me.btnC3Picture13 = New System.Windows.Forms.Button
        Me.btnC3Picture10 = New System.Windows.Forms.Button
        Me.btnC3Picture8 = New System.Windows.Forms.Button
        Me.btnC3Picture11 = New System.Windows.Forms.Button
        Me.btnC3Picture12 = New System.Windows.Forms.Button
        Me.btnC3Picture9 = New System.Windows.Forms.Button
        Me.btnC3Picture5 = New System.Windows.Forms.Button
        Me.btnC4Picture21 = New System.Windows.Forms.Button
        Me.btnC4Picture20 = New System.Windows.Forms.Button
        Me.btnC4Picture3 = New System.Windows.Forms.Button
        Me.btnC4Picture19 = New System.Windows.Forms.Button
        Me.btnC4Picture15 = New System.Windows.Forms.Button
        Me.btnC4Picture18 = New System.Windows.Forms.Button
        Me.btnC4Picture2 = New System.Windows.Forms.Button
        Me.btnC4Picture17 = New System.Windows.Forms.Button
        Me.btnC4Picture1 = New System.Windows.Forms.Button
        Me.btnC4Picture16 = New System.Windows.Forms.Button
        Me.btnC4Picture7 = New System.Windows.Forms.Button
        Me.btnC4Picture6 = New System.Windows.Forms.Button
        Me.btnC4Picture13 = New System.Windows.Forms.Button
        Me.btnC4Picture10 = New System.Windows.Forms.Button
        Me.btnC4Picture8 = New System.Windows.Forms.Button
        Me.btnC4Picture11 = New System.Windows.Forms.Button
        Me.btnC4Picture12 = New System.Windows.Forms.Button
        Me.btnC4Picture9 = New System.Windows.Forms.Button
        Me.btnC4Picture5 = New System.Windows.Forms.Button
        Me.btnC2Picture9 = New System.Windows.Forms.Button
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
        Me.txtPackHeight0 = New System.Windows.Forms.TextBox
        Me.btnWarning0 = New System.Windows.Forms.Button
        Me.txtPressureDrop0 = New System.Windows.Forms.Label
        Me.txtLiquidLoad0 = New System.Windows.Forms.Label
        Me.txtCFactor0 = New System.Windows.Forms.Label
        Me.txtFFactor0 = New System.Windows.Forms.Label
        Me.txtTrayNumber0 = New System.Windows.Forms.TextBox
        Me.txtDescription0 = New System.Windows.Forms.TextBox
        Me.txtLayers0 = New System.Windows.Forms.TextBox
        Me.txtZoneName0 = New System.Windows.Forms.TextBox
        Me.txtSystemLimit0 = New System.Windows.Forms.TextBox
        Me.txtCapacity0 = New System.Windows.Forms.TextBox
        Me.txtDiameter0 = New System.Windows.Forms.TextBox
        Me.lblColumnID0 = New System.Windows.Forms.Label
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.pnlLoad4 = New System.Windows.Forms.Panel
        Me.txtPackHeight4 = New System.Windows.Forms.TextBox
        Me.btnWarning4 = New System.Windows.Forms.Button
        Me.txtPressureDrop4 = New System.Windows.Forms.Label
        Me.txtLiquidLoad4 = New System.Windows.Forms.Label
        Me.txtCFactor4 = New System.Windows.Forms.Label
        Me.txtFFactor4 = New System.Windows.Forms.Label
        Me.txtTrayNumber4 = New System.Windows.Forms.TextBox
        Me.txtDescription4 = New System.Windows.Forms.TextBox
        Me.txtLayers4 = New System.Windows.Forms.TextBox
        Me.txtSystemLimit4 = New System.Windows.Forms.TextBox
        Me.txtCapacity4 = New System.Windows.Forms.TextBox
        Me.txtDiameter4 = New System.Windows.Forms.TextBox
        Me.txtZoneName4 = New System.Windows.Forms.TextBox
        Me.lblColumnID4 = New System.Windows.Forms.Label
        Me.pnlLoad3 = New System.Windows.Forms.Panel
        Me.txtPackHeight3 = New System.Windows.Forms.TextBox
        Me.btnWarning3 = New System.Windows.Forms.Button
        Me.txtPressureDrop3 = New System.Windows.Forms.Label
        Me.txtLiquidLoad3 = New System.Windows.Forms.Label
        Me.txtCFactor3 = New System.Windows.Forms.Label
        Me.txtFFactor3 = New System.Windows.Forms.Label
        Me.txtTrayNumber3 = New System.Windows.Forms.TextBox
        Me.txtDescription3 = New System.Windows.Forms.TextBox
        Me.txtLayers3 = New System.Windows.Forms.TextBox
        Me.txtSystemLimit3 = New System.Windows.Forms.TextBox
        Me.txtCapacity3 = New System.Windows.Forms.TextBox
        Me.txtDiameter3 = New System.Windows.Forms.TextBox
        Me.txtZoneName3 = New System.Windows.Forms.TextBox
        Me.lblColumnID3 = New System.Windows.Forms.Label
        Me.pnlLoad2 = New System.Windows.Forms.Panel
        Me.txtPackHeight2 = New System.Windows.Forms.TextBox
        Me.btnWarning2 = New System.Windows.Forms.Button
        Me.txtPressureDrop2 = New System.Windows.Forms.Label
        Me.txtLiquidLoad2 = New System.Windows.Forms.Label
        Me.txtCFactor2 = New System.Windows.Forms.Label
        Me.txtFFactor2 = New System.Windows.Forms.Label
        Me.txtTrayNumber2 = New System.Windows.Forms.TextBox
        Me.txtDescription2 = New System.Windows.Forms.TextBox
        Me.txtLayers2 = New System.Windows.Forms.TextBox
        Me.txtSystemLimit2 = New System.Windows.Forms.TextBox
        Me.txtCapacity2 = New System.Windows.Forms.TextBox
        Me.txtDiameter2 = New System.Windows.Forms.TextBox
        Me.txtZoneName2 = New System.Windows.Forms.TextBox
        Me.lblColumnID2 = New System.Windows.Forms.Label
        Me.pnlLoad1 = New System.Windows.Forms.Panel
        Me.txtPackHeight1 = New System.Windows.Forms.TextBox
        Me.btnWarning1 = New System.Windows.Forms.Button
        Me.txtPressureDrop1 = New System.Windows.Forms.Label
        Me.txtLiquidLoad1 = New System.Windows.Forms.Label
        Me.txtCFactor1 = New System.Windows.Forms.Label
        Me.txtFFactor1 = New System.Windows.Forms.Label
        Me.txtTrayNumber1 = New System.Windows.Forms.TextBox
        Me.txtDescription1 = New System.Windows.Forms.TextBox
        Me.txtLayers1 = New System.Windows.Forms.TextBox
        Me.txtSystemLimit1 = New System.Windows.Forms.TextBox
        Me.txtCapacity1 = New System.Windows.Forms.TextBox
        Me.txtDiameter1 = New System.Windows.Forms.TextBox
        Me.txtZoneName1 = New System.Windows.Forms.TextBox
        Me.lblColumnID1 = New System.Windows.Forms.Label
        Me.cmdComment = New System.Windows.Forms.Button
        Me._lblLineName_8 = New System.Windows.Forms.Label
        Me.lblUnits6 = New System.Windows.Forms.Label
        Me.lblUnits5 = New System.Windows.Forms.Label
        Me.lblUnits4 = New System.Windows.Forms.Label
        Me.lblUnits3 = New System.Windows.Forms.Label
        Me._lblLineName_13 = New System.Windows.Forms.Label
        Me._lblLineName_12 = New System.Windows.Forms.Label
        Me._lblLineName_11 = New System.Windows.Forms.Label
        Me._lblLineName_10 = New System.Windows.Forms.Label
        Me.lblUnits2 = New System.Windows.Forms.Label
        Me._lblLineName_9 = New System.Windows.Forms.Label
        Me.lblUnits0 = New System.Windows.Forms.Label
        Me.lblUnits1 = New System.Windows.Forms.Label
        Me._lblLineName_7 = New System.Windows.Forms.Label
        Me._lblLineName_6 = New System.Windows.Forms.Label
        Me._lblLineName_5 = New System.Windows.Forms.Label
        Me._lblLineName_0 = New System.Windows.Forms.Label
        Me._lblLineName_1 = New System.Windows.Forms.Label
        Me._lblLineName_2 = New System.Windows.Forms.Label
        Me.lblUnits7 = New System.Windows.Forms.Label
        Me.lblTotalDPUnits = New System.Windows.Forms.Label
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
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnuConstLV = New System.Windows.Forms.MenuItem
        Me.mnuConstLiq = New System.Windows.Forms.MenuItem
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
        Me.mnuOptionsMain = New System.Windows.Forms.MenuItem
        Me.mnuUnitsMain = New System.Windows.Forms.MenuItem
        Me.mnuWindow = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuWindowMeshpad = New System.Windows.Forms.MenuItem
        Me.mnuHelpMain = New System.Windows.Forms.MenuItem
        Me.mnuKGWebSite = New System.Windows.Forms.MenuItem
        Me.mnuSchool = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuLicense = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTotalDPName = New System.Windows.Forms.Label
        Me.lblTotalDP = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblMinMax = New System.Windows.Forms.Label
        Me.lblNoteTxt = New System.Windows.Forms.Label
        Me.lblNote = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.fraMinMax = New System.Windows.Forms.GroupBox
        Me.btnMax = New System.Windows.Forms.Button
        Me.btnDes = New System.Windows.Forms.Button
        Me.btnMin = New System.Windows.Forms.Button
        Me._mskZone_1 = New System.Windows.Forms.TextBox
        Me._mskZone_2 = New System.Windows.Forms.TextBox
        Me._mskZone_3 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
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
        'btnEfficiency0
        '
        Me.btnEfficiency0.BackColor = System.Drawing.SystemColors.Control
        Me.btnEfficiency0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEfficiency0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEfficiency0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEfficiency0.Location = New System.Drawing.Point(58, 208)
        Me.btnEfficiency0.Name = "btnEfficiency0"
        Me.btnEfficiency0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEfficiency0.Size = New System.Drawing.Size(81, 39)
        Me.btnEfficiency0.TabIndex = 55
        Me.btnEfficiency0.Tag = "0"
        Me.btnEfficiency0.Text = "Effic."
        Me.ToolTip1.SetToolTip(Me.btnEfficiency0, "Click to see Efficiency curves.")
        Me.btnEfficiency0.UseVisualStyleBackColor = False
        Me.btnEfficiency0.Visible = False
        '
        'lblSize0
        '
        Me.lblSize0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSize0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSize0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSize0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSize0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSize0.Location = New System.Drawing.Point(0, 172)
        Me.lblSize0.Name = "lblSize0"
        Me.lblSize0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSize0.Size = New System.Drawing.Size(139, 35)
        Me.lblSize0.TabIndex = 35
        Me.lblSize0.Tag = "0"
        Me.lblSize0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblSize0, "Click to select new packing size")
        '
        'lblCategory0
        '
        Me.lblCategory0.BackColor = System.Drawing.Color.White
        Me.lblCategory0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCategory0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategory0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCategory0.Location = New System.Drawing.Point(0, 122)
        Me.lblCategory0.Name = "lblCategory0"
        Me.lblCategory0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCategory0.Size = New System.Drawing.Size(139, 51)
        Me.lblCategory0.TabIndex = 30
        Me.lblCategory0.Tag = "0"
        Me.lblCategory0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblCategory0, "Click to select new packing type")
        '
        'btnEfficiency4
        '
        Me.btnEfficiency4.BackColor = System.Drawing.SystemColors.Control
        Me.btnEfficiency4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEfficiency4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEfficiency4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEfficiency4.Location = New System.Drawing.Point(58, 208)
        Me.btnEfficiency4.Name = "btnEfficiency4"
        Me.btnEfficiency4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEfficiency4.Size = New System.Drawing.Size(81, 39)
        Me.btnEfficiency4.TabIndex = 59
        Me.btnEfficiency4.Tag = "4"
        Me.btnEfficiency4.Text = "Effic."
        Me.ToolTip1.SetToolTip(Me.btnEfficiency4, "Click to see Efficiency curves.")
        Me.btnEfficiency4.UseVisualStyleBackColor = False
        Me.btnEfficiency4.Visible = False
        '
        'btnC4Picture4
        '
        Me.btnC4Picture4.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture4.Image = CType(resources.GetObject("btnC4Picture4.Image"), System.Drawing.Image)
        Me.btnC4Picture4.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture4.Name = "btnC4Picture4"
        Me.btnC4Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture4.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture4.TabIndex = 87
        Me.btnC4Picture4.Tag = "4"
        Me.btnC4Picture4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture4, "Click to see packing picture.")
        Me.btnC4Picture4.UseVisualStyleBackColor = False
        Me.btnC4Picture4.Visible = False
        '
        'btnC4Picture0
        '
        Me.btnC4Picture0.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture0.Image = CType(resources.GetObject("btnC4Picture0.Image"), System.Drawing.Image)
        Me.btnC4Picture0.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture0.Name = "btnC4Picture0"
        Me.btnC4Picture0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture0.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture0.TabIndex = 84
        Me.btnC4Picture0.Tag = "0"
        Me.btnC4Picture0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture0, "Click to see packing picture.")
        Me.btnC4Picture0.UseVisualStyleBackColor = False
        Me.btnC4Picture0.Visible = False
        '
        'lblSize4
        '
        Me.lblSize4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSize4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSize4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSize4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSize4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSize4.Location = New System.Drawing.Point(0, 172)
        Me.lblSize4.Name = "lblSize4"
        Me.lblSize4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSize4.Size = New System.Drawing.Size(139, 35)
        Me.lblSize4.TabIndex = 39
        Me.lblSize4.Tag = "4"
        Me.lblSize4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblSize4, "Click to select new packing size")
        '
        'lblCategory4
        '
        Me.lblCategory4.BackColor = System.Drawing.Color.White
        Me.lblCategory4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCategory4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategory4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCategory4.Location = New System.Drawing.Point(0, 122)
        Me.lblCategory4.Name = "lblCategory4"
        Me.lblCategory4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCategory4.Size = New System.Drawing.Size(139, 51)
        Me.lblCategory4.TabIndex = 34
        Me.lblCategory4.Tag = "4"
        Me.lblCategory4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblCategory4, "Click to select new packing type")
        '
        'btnEfficiency3
        '
        Me.btnEfficiency3.BackColor = System.Drawing.SystemColors.Control
        Me.btnEfficiency3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEfficiency3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEfficiency3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEfficiency3.Location = New System.Drawing.Point(58, 208)
        Me.btnEfficiency3.Name = "btnEfficiency3"
        Me.btnEfficiency3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEfficiency3.Size = New System.Drawing.Size(81, 39)
        Me.btnEfficiency3.TabIndex = 58
        Me.btnEfficiency3.Tag = "3"
        Me.btnEfficiency3.Text = "Effic."
        Me.ToolTip1.SetToolTip(Me.btnEfficiency3, "Click to see Efficiency curves.")
        Me.btnEfficiency3.UseVisualStyleBackColor = False
        Me.btnEfficiency3.Visible = False
        '
        'btnC3Picture4
        '
        Me.btnC3Picture4.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture4.Image = CType(resources.GetObject("btnC3Picture4.Image"), System.Drawing.Image)
        Me.btnC3Picture4.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture4.Name = "btnC3Picture4"
        Me.btnC3Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture4.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture4.TabIndex = 83
        Me.btnC3Picture4.Tag = "4"
        Me.btnC3Picture4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture4, "Click to see packing picture.")
        Me.btnC3Picture4.UseVisualStyleBackColor = False
        Me.btnC3Picture4.Visible = False
        '
        'btnC3Picture0
        '
        Me.btnC3Picture0.BackColor = System.Drawing.SystemColors.Control
        Me.btnC3Picture0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC3Picture0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC3Picture0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC3Picture0.Image = CType(resources.GetObject("btnC3Picture0.Image"), System.Drawing.Image)
        Me.btnC3Picture0.Location = New System.Drawing.Point(0, 208)
        Me.btnC3Picture0.Name = "btnC3Picture0"
        Me.btnC3Picture0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC3Picture0.Size = New System.Drawing.Size(58, 49)
        Me.btnC3Picture0.TabIndex = 80
        Me.btnC3Picture0.Tag = "0"
        Me.btnC3Picture0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC3Picture0, "Click to see packing picture.")
        Me.btnC3Picture0.UseVisualStyleBackColor = False
        Me.btnC3Picture0.Visible = False
        '
        'lblSize3
        '
        Me.lblSize3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSize3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSize3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSize3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSize3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSize3.Location = New System.Drawing.Point(0, 172)
        Me.lblSize3.Name = "lblSize3"
        Me.lblSize3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSize3.Size = New System.Drawing.Size(139, 35)
        Me.lblSize3.TabIndex = 38
        Me.lblSize3.Tag = "3"
        Me.lblSize3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblSize3, "Click to select new packing size")
        '
        'lblCategory3
        '
        Me.lblCategory3.BackColor = System.Drawing.Color.White
        Me.lblCategory3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCategory3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategory3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCategory3.Location = New System.Drawing.Point(0, 122)
        Me.lblCategory3.Name = "lblCategory3"
        Me.lblCategory3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCategory3.Size = New System.Drawing.Size(139, 51)
        Me.lblCategory3.TabIndex = 33
        Me.lblCategory3.Tag = "3"
        Me.lblCategory3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblCategory3, "Click to select new packing type")
        '
        'btnEfficiency2
        '
        Me.btnEfficiency2.BackColor = System.Drawing.SystemColors.Control
        Me.btnEfficiency2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEfficiency2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEfficiency2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEfficiency2.Location = New System.Drawing.Point(58, 208)
        Me.btnEfficiency2.Name = "btnEfficiency2"
        Me.btnEfficiency2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEfficiency2.Size = New System.Drawing.Size(81, 39)
        Me.btnEfficiency2.TabIndex = 57
        Me.btnEfficiency2.Tag = "2"
        Me.btnEfficiency2.Text = "Effic."
        Me.ToolTip1.SetToolTip(Me.btnEfficiency2, "Click to see Efficiency curves.")
        Me.btnEfficiency2.UseVisualStyleBackColor = False
        Me.btnEfficiency2.Visible = False
        '
        'lblSize2
        '
        Me.lblSize2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSize2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSize2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSize2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSize2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSize2.Location = New System.Drawing.Point(0, 172)
        Me.lblSize2.Name = "lblSize2"
        Me.lblSize2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSize2.Size = New System.Drawing.Size(139, 35)
        Me.lblSize2.TabIndex = 37
        Me.lblSize2.Tag = "2"
        Me.lblSize2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblSize2, "Click to select new packing size")
        '
        'lblCategory2
        '
        Me.lblCategory2.BackColor = System.Drawing.Color.White
        Me.lblCategory2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCategory2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategory2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCategory2.Location = New System.Drawing.Point(0, 122)
        Me.lblCategory2.Name = "lblCategory2"
        Me.lblCategory2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCategory2.Size = New System.Drawing.Size(139, 51)
        Me.lblCategory2.TabIndex = 32
        Me.lblCategory2.Tag = "2"
        Me.lblCategory2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblCategory2, "Click to select new packing type")
        '
        'btnEfficiency1
        '
        Me.btnEfficiency1.BackColor = System.Drawing.SystemColors.Control
        Me.btnEfficiency1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEfficiency1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEfficiency1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEfficiency1.Location = New System.Drawing.Point(58, 208)
        Me.btnEfficiency1.Name = "btnEfficiency1"
        Me.btnEfficiency1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnEfficiency1.Size = New System.Drawing.Size(81, 39)
        Me.btnEfficiency1.TabIndex = 56
        Me.btnEfficiency1.Tag = "1"
        Me.btnEfficiency1.Text = "Effic."
        Me.ToolTip1.SetToolTip(Me.btnEfficiency1, "Click to see Efficiency curves.")
        Me.btnEfficiency1.UseVisualStyleBackColor = False
        Me.btnEfficiency1.Visible = False
        '
        'lblSize1
        '
        Me.lblSize1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSize1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSize1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSize1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSize1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSize1.Location = New System.Drawing.Point(0, 172)
        Me.lblSize1.Name = "lblSize1"
        Me.lblSize1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSize1.Size = New System.Drawing.Size(139, 35)
        Me.lblSize1.TabIndex = 36
        Me.lblSize1.Tag = "1"
        Me.lblSize1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblSize1, "Click to select new packing size")
        '
        'lblCategory1
        '
        Me.lblCategory1.BackColor = System.Drawing.Color.White
        Me.lblCategory1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCategory1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategory1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCategory1.Location = New System.Drawing.Point(0, 122)
        Me.lblCategory1.Name = "lblCategory1"
        Me.lblCategory1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCategory1.Size = New System.Drawing.Size(139, 51)
        Me.lblCategory1.TabIndex = 31
        Me.lblCategory1.Tag = "1"
        Me.lblCategory1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblCategory1, "Click to select new packing type")
        '
        'btnC4Picture14
        '
        Me.btnC4Picture14.BackColor = System.Drawing.SystemColors.Control
        Me.btnC4Picture14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC4Picture14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC4Picture14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC4Picture14.Image = CType(resources.GetObject("btnC4Picture14.Image"), System.Drawing.Image)
        Me.btnC4Picture14.Location = New System.Drawing.Point(0, 208)
        Me.btnC4Picture14.Name = "btnC4Picture14"
        Me.btnC4Picture14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC4Picture14.Size = New System.Drawing.Size(58, 49)
        Me.btnC4Picture14.TabIndex = 248
        Me.btnC4Picture14.Tag = "14"
        Me.btnC4Picture14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC4Picture14, "Click to see packing picture.")
        Me.btnC4Picture14.UseVisualStyleBackColor = False
        Me.btnC4Picture14.Visible = False
        '
        'btnC0Picture0
        '
        Me.btnC0Picture0.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture0.Image = CType(resources.GetObject("btnC0Picture0.Image"), System.Drawing.Image)
        Me.btnC0Picture0.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture0.Name = "btnC0Picture0"
        Me.btnC0Picture0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture0.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture0.TabIndex = 1761
        Me.btnC0Picture0.Tag = "0"
        Me.btnC0Picture0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture0, "Click to see packing picture.")
        Me.btnC0Picture0.UseVisualStyleBackColor = False
        Me.btnC0Picture0.Visible = False
        '
        'btnC0Picture19
        '
        Me.btnC0Picture19.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture19.Image = CType(resources.GetObject("btnC0Picture19.Image"), System.Drawing.Image)
        Me.btnC0Picture19.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture19.Name = "btnC0Picture19"
        Me.btnC0Picture19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture19.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture19.TabIndex = 1780
        Me.btnC0Picture19.Tag = "19"
        Me.btnC0Picture19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture19, "Click to see packing picture.")
        Me.btnC0Picture19.UseVisualStyleBackColor = False
        Me.btnC0Picture19.Visible = False
        '
        'btnC0Picture15
        '
        Me.btnC0Picture15.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture15.Image = CType(resources.GetObject("btnC0Picture15.Image"), System.Drawing.Image)
        Me.btnC0Picture15.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture15.Name = "btnC0Picture15"
        Me.btnC0Picture15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture15.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture15.TabIndex = 1776
        Me.btnC0Picture15.Tag = "15"
        Me.btnC0Picture15.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture15, "Click to see packing picture.")
        Me.btnC0Picture15.UseVisualStyleBackColor = False
        Me.btnC0Picture15.Visible = False
        '
        'btnC0Picture18
        '
        Me.btnC0Picture18.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture18.Image = CType(resources.GetObject("btnC0Picture18.Image"), System.Drawing.Image)
        Me.btnC0Picture18.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture18.Name = "btnC0Picture18"
        Me.btnC0Picture18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture18.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture18.TabIndex = 1779
        Me.btnC0Picture18.Tag = "18"
        Me.btnC0Picture18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture18, "Click to see packing picture.")
        Me.btnC0Picture18.UseVisualStyleBackColor = False
        Me.btnC0Picture18.Visible = False
        '
        'btnC0Picture2
        '
        Me.btnC0Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture2.Image = CType(resources.GetObject("btnC0Picture2.Image"), System.Drawing.Image)
        Me.btnC0Picture2.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture2.Name = "btnC0Picture2"
        Me.btnC0Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture2.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture2.TabIndex = 1763
        Me.btnC0Picture2.Tag = "2"
        Me.btnC0Picture2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture2, "Click to see packing picture.")
        Me.btnC0Picture2.UseVisualStyleBackColor = False
        Me.btnC0Picture2.Visible = False
        '
        'btnC0Picture17
        '
        Me.btnC0Picture17.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture17.Image = CType(resources.GetObject("btnC0Picture17.Image"), System.Drawing.Image)
        Me.btnC0Picture17.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture17.Name = "btnC0Picture17"
        Me.btnC0Picture17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture17.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture17.TabIndex = 1778
        Me.btnC0Picture17.Tag = "17"
        Me.btnC0Picture17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture17, "Click to see packing picture.")
        Me.btnC0Picture17.UseVisualStyleBackColor = False
        Me.btnC0Picture17.Visible = False
        '
        'btnC0Picture16
        '
        Me.btnC0Picture16.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture16.Image = CType(resources.GetObject("btnC0Picture16.Image"), System.Drawing.Image)
        Me.btnC0Picture16.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture16.Name = "btnC0Picture16"
        Me.btnC0Picture16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture16.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture16.TabIndex = 1777
        Me.btnC0Picture16.Tag = "16"
        Me.btnC0Picture16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture16, "Click to see packing picture.")
        Me.btnC0Picture16.UseVisualStyleBackColor = False
        Me.btnC0Picture16.Visible = False
        '
        'btnC0Picture14
        '
        Me.btnC0Picture14.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture14.Image = CType(resources.GetObject("btnC0Picture14.Image"), System.Drawing.Image)
        Me.btnC0Picture14.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture14.Name = "btnC0Picture14"
        Me.btnC0Picture14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture14.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture14.TabIndex = 1775
        Me.btnC0Picture14.Tag = "14"
        Me.btnC0Picture14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture14, "Click to see packing picture.")
        Me.btnC0Picture14.UseVisualStyleBackColor = False
        Me.btnC0Picture14.Visible = False
        '
        'btnC0Picture13
        '
        Me.btnC0Picture13.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture13.Image = CType(resources.GetObject("btnC0Picture13.Image"), System.Drawing.Image)
        Me.btnC0Picture13.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture13.Name = "btnC0Picture13"
        Me.btnC0Picture13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture13.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture13.TabIndex = 1774
        Me.btnC0Picture13.Tag = "13"
        Me.btnC0Picture13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture13, "Click to see packing picture.")
        Me.btnC0Picture13.UseVisualStyleBackColor = False
        Me.btnC0Picture13.Visible = False
        '
        'btnC0Picture12
        '
        Me.btnC0Picture12.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture12.Image = CType(resources.GetObject("btnC0Picture12.Image"), System.Drawing.Image)
        Me.btnC0Picture12.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture12.Name = "btnC0Picture12"
        Me.btnC0Picture12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture12.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture12.TabIndex = 1772
        Me.btnC0Picture12.Tag = "12"
        Me.btnC0Picture12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture12, "Click to see packing picture.")
        Me.btnC0Picture12.UseVisualStyleBackColor = False
        Me.btnC0Picture12.Visible = False
        '
        'btnC0Picture11
        '
        Me.btnC0Picture11.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture11.Image = CType(resources.GetObject("btnC0Picture11.Image"), System.Drawing.Image)
        Me.btnC0Picture11.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture11.Name = "btnC0Picture11"
        Me.btnC0Picture11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture11.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture11.TabIndex = 1771
        Me.btnC0Picture11.Tag = "11"
        Me.btnC0Picture11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture11, "Click to see packing picture.")
        Me.btnC0Picture11.UseVisualStyleBackColor = False
        Me.btnC0Picture11.Visible = False
        '
        'btnC0Picture10
        '
        Me.btnC0Picture10.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture10.Image = CType(resources.GetObject("btnC0Picture10.Image"), System.Drawing.Image)
        Me.btnC0Picture10.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture10.Name = "btnC0Picture10"
        Me.btnC0Picture10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture10.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture10.TabIndex = 1770
        Me.btnC0Picture10.Tag = "10"
        Me.btnC0Picture10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture10, "Click to see packing picture.")
        Me.btnC0Picture10.UseVisualStyleBackColor = False
        Me.btnC0Picture10.Visible = False
        '
        'btnC0Picture1
        '
        Me.btnC0Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture1.Image = CType(resources.GetObject("btnC0Picture1.Image"), System.Drawing.Image)
        Me.btnC0Picture1.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture1.Name = "btnC0Picture1"
        Me.btnC0Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture1.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture1.TabIndex = 1762
        Me.btnC0Picture1.Tag = "1"
        Me.btnC0Picture1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture1, "Click to see packing picture.")
        Me.btnC0Picture1.UseVisualStyleBackColor = False
        Me.btnC0Picture1.Visible = False
        '
        'btnC0Picture9
        '
        Me.btnC0Picture9.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture9.Image = CType(resources.GetObject("btnC0Picture9.Image"), System.Drawing.Image)
        Me.btnC0Picture9.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture9.Name = "btnC0Picture9"
        Me.btnC0Picture9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture9.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture9.TabIndex = 1769
        Me.btnC0Picture9.Tag = "9"
        Me.btnC0Picture9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture9, "Click to see packing picture.")
        Me.btnC0Picture9.UseVisualStyleBackColor = False
        Me.btnC0Picture9.Visible = False
        '
        'btnC0Picture8
        '
        Me.btnC0Picture8.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture8.Image = CType(resources.GetObject("btnC0Picture8.Image"), System.Drawing.Image)
        Me.btnC0Picture8.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture8.Name = "btnC0Picture8"
        Me.btnC0Picture8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture8.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture8.TabIndex = 1773
        Me.btnC0Picture8.Tag = "8"
        Me.btnC0Picture8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture8, "Click to see packing picture.")
        Me.btnC0Picture8.UseVisualStyleBackColor = False
        Me.btnC0Picture8.Visible = False
        '
        'btnC0Picture7
        '
        Me.btnC0Picture7.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture7.Image = CType(resources.GetObject("btnC0Picture7.Image"), System.Drawing.Image)
        Me.btnC0Picture7.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture7.Name = "btnC0Picture7"
        Me.btnC0Picture7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture7.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture7.TabIndex = 1768
        Me.btnC0Picture7.Tag = "7"
        Me.btnC0Picture7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture7, "Click to see packing picture.")
        Me.btnC0Picture7.UseVisualStyleBackColor = False
        Me.btnC0Picture7.Visible = False
        '
        'btnC0Picture6
        '
        Me.btnC0Picture6.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture6.Image = CType(resources.GetObject("btnC0Picture6.Image"), System.Drawing.Image)
        Me.btnC0Picture6.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture6.Name = "btnC0Picture6"
        Me.btnC0Picture6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture6.Size = New System.Drawing.Size(58, 49)
        Me.btnC0Picture6.TabIndex = 1767
        Me.btnC0Picture6.Tag = "6"
        Me.btnC0Picture6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture6, "Click to see packing picture.")
        Me.btnC0Picture6.UseVisualStyleBackColor = False
        Me.btnC0Picture6.Visible = False
        '
        'btnC0Picture5
        '
        Me.btnC0Picture5.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture5.Image = CType(resources.GetObject("btnC0Picture5.Image"), System.Drawing.Image)
        Me.btnC0Picture5.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture5.Name = "btnC0Picture5"
        Me.btnC0Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnC0Picture5.Size = New System.Drawing.Size(59, 51)
        Me.btnC0Picture5.TabIndex = 1766
        Me.btnC0Picture5.Tag = "5"
        Me.btnC0Picture5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnC0Picture5, "Click to see packing picture.")
        Me.btnC0Picture5.UseVisualStyleBackColor = False
        Me.btnC0Picture5.Visible = False
        '
        'btnC0Picture4
        '
        Me.btnC0Picture4.BackColor = System.Drawing.SystemColors.Control
        Me.btnC0Picture4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnC0Picture4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC0Picture4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC0Picture4.Image = CType(resources.GetObject("btnC0Picture4.Image"), System.Drawing.Image)
        Me.btnC0Picture4.Location = New System.Drawing.Point(0, 208)
        Me.btnC0Picture4.Name = "btnC0Picture4"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
#End Region
End Class
