Partial Class frmTrayDesign
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrayDesign))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnValveType4 = New System.Windows.Forms.Button()
        Me.btnValveType7 = New System.Windows.Forms.Button()
        Me.btnValveType5 = New System.Windows.Forms.Button()
        Me.btnValveType6 = New System.Windows.Forms.Button()
        Me.btnTrayType1 = New System.Windows.Forms.Button()
        Me.btnTrayType0 = New System.Windows.Forms.Button()
        Me.btnValveType3 = New System.Windows.Forms.Button()
        Me.btnValveType2 = New System.Windows.Forms.Button()
        Me.btnValveType1 = New System.Windows.Forms.Button()
        Me.btnValveType0 = New System.Windows.Forms.Button()
        Me.btnTrayType2 = New System.Windows.Forms.Button()
        Me.fraWarn = New System.Windows.Forms.GroupBox()
        Me.cmdWClose = New System.Windows.Forms.Button()
        Me.txtTitleBar = New System.Windows.Forms.TextBox()
        Me.lblWarning0 = New System.Windows.Forms.Label()
        Me.lblWarning7 = New System.Windows.Forms.Label()
        Me.lblWarning6 = New System.Windows.Forms.Label()
        Me.lblWarning5 = New System.Windows.Forms.Label()
        Me.lblWarning4 = New System.Windows.Forms.Label()
        Me.lblWarning3 = New System.Windows.Forms.Label()
        Me.lblWarning1 = New System.Windows.Forms.Label()
        Me.lblWarning2 = New System.Windows.Forms.Label()
        Me.txtTray9 = New System.Windows.Forms.TextBox()
        Me.txtTray8 = New System.Windows.Forms.TextBox()
        Me.txtTray7 = New System.Windows.Forms.TextBox()
        Me.txtTray6 = New System.Windows.Forms.TextBox()
        Me.txtTray5 = New System.Windows.Forms.TextBox()
        Me.txtTray4 = New System.Windows.Forms.TextBox()
        Me.txtTray3 = New System.Windows.Forms.TextBox()
        Me.txtTray2 = New System.Windows.Forms.TextBox()
        Me.txtTray1 = New System.Windows.Forms.TextBox()
        Me.txtTray0 = New System.Windows.Forms.TextBox()
        Me.cboNetRise = New System.Windows.Forms.ComboBox()
        Me.cmdNetRise = New System.Windows.Forms.Button()
        Me.fraHeader = New System.Windows.Forms.GroupBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me._lblHeader_0 = New System.Windows.Forms.Label()
        Me._lblHeader_1 = New System.Windows.Forms.Label()
        Me._lblHeader_2 = New System.Windows.Forms.Label()
        Me.txtHeader0 = New System.Windows.Forms.TextBox()
        Me.txtHeader1 = New System.Windows.Forms.TextBox()
        Me.txtHeader2 = New System.Windows.Forms.TextBox()
        Me.txtHeader3 = New System.Windows.Forms.TextBox()
        Me.txtHeader4 = New System.Windows.Forms.TextBox()
        Me._lblHeader_3 = New System.Windows.Forms.Label()
        Me._lblHeader_4 = New System.Windows.Forms.Label()
        Me._lblHeader_5 = New System.Windows.Forms.Label()
        Me.txtValveType = New System.Windows.Forms.TextBox()
        Me.cboPasses = New System.Windows.Forms.ComboBox()
        Me.cmdResults = New System.Windows.Forms.Button()
        Me.cmdComment = New System.Windows.Forms.Button()
        Me.cboTrayType = New System.Windows.Forms.ComboBox()
        Me.cboValveType = New System.Windows.Forms.ComboBox()
        Me.cmdTrayDet = New System.Windows.Forms.Button()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.fraDcDt = New System.Windows.Forms.GroupBox()
        Me.lblDcmUnits24 = New System.Windows.Forms.Label()
        Me.lblDcmUnits23 = New System.Windows.Forms.Label()
        Me.lblDcm24 = New System.Windows.Forms.Label()
        Me.lblDcm23 = New System.Windows.Forms.Label()
        Me.lblPanels = New System.Windows.Forms.Label()
        Me.fraCntr = New System.Windows.Forms.Panel()
        Me.txtDcmCenter2 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter1 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter24 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter23 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter22 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter21 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter20 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter19 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter18 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter17 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter16 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter15 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter14 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter13 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter12 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter11 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter10 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter9 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter8 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter7 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter6 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter5 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter3 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter4 = New System.Windows.Forms.TextBox()
        Me.txtDcmCenter0 = New System.Windows.Forms.TextBox()
        Me.lblCenter = New System.Windows.Forms.Label()
        Me.lblCPanel = New System.Windows.Forms.Label()
        Me.cmdSketch = New System.Windows.Forms.Button()
        Me.fraSide = New System.Windows.Forms.Panel()
        Me.txtDcmSide24 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide23 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide22 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide21 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide20 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide19 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide18 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide17 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide16 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide15 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide14 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide13 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide12 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide11 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide10 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide9 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide8 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide7 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide6 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide5 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide4 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide3 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide2 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide1 = New System.Windows.Forms.TextBox()
        Me.txtDcmSide0 = New System.Windows.Forms.TextBox()
        Me.lblSide = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.fraOffCntr = New System.Windows.Forms.Panel()
        Me.txtDcmOffcenter22 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter14 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter45 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter44 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter24 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter23 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter43 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter42 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter41 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter40 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter39 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter38 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter37 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter36 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter35 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter34 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter33 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter21 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter20 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter19 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter18 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter17 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter16 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter15 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter13 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter12 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter11 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter10 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter9 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter8 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter7 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter6 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter5 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter4 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter2 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter1 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter3 = New System.Windows.Forms.TextBox()
        Me.txtDcmOffcenter0 = New System.Windows.Forms.TextBox()
        Me.cmdOCPos = New System.Windows.Forms.Button()
        Me.LabelOffc = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblDcmUnits22 = New System.Windows.Forms.Label()
        Me.lblDcmUnits20 = New System.Windows.Forms.Label()
        Me.lblDcm6 = New System.Windows.Forms.Label()
        Me.lblDcmUnits13 = New System.Windows.Forms.Label()
        Me.lblDcm13 = New System.Windows.Forms.Label()
        Me.lblDcmUnits21 = New System.Windows.Forms.Label()
        Me.lblDcmUnits19 = New System.Windows.Forms.Label()
        Me.lblDcmUnits18 = New System.Windows.Forms.Label()
        Me.lblDcmUnits17 = New System.Windows.Forms.Label()
        Me.lblDcmUnits16 = New System.Windows.Forms.Label()
        Me.lblDcmUnits15 = New System.Windows.Forms.Label()
        Me.lblDcmUnits14 = New System.Windows.Forms.Label()
        Me.lblDcmUnits12 = New System.Windows.Forms.Label()
        Me.lblDcmUnits11 = New System.Windows.Forms.Label()
        Me.lblDcmUnits10 = New System.Windows.Forms.Label()
        Me.lblDcmUnits9 = New System.Windows.Forms.Label()
        Me.lblInletWeirs = New System.Windows.Forms.Label()
        Me.lblDcmAreas = New System.Windows.Forms.Label()
        Me.lblDowncomers = New System.Windows.Forms.Label()
        Me.lblDcm22 = New System.Windows.Forms.Label()
        Me.lblDcm21 = New System.Windows.Forms.Label()
        Me.lblDcm19 = New System.Windows.Forms.Label()
        Me.lblDcm18 = New System.Windows.Forms.Label()
        Me.lblDcm17 = New System.Windows.Forms.Label()
        Me.lblDcm16 = New System.Windows.Forms.Label()
        Me.lblDcm14 = New System.Windows.Forms.Label()
        Me.lblDcm9 = New System.Windows.Forms.Label()
        Me.lblDcm5 = New System.Windows.Forms.Label()
        Me.lblDcm4 = New System.Windows.Forms.Label()
        Me.lblDcm3 = New System.Windows.Forms.Label()
        Me.lblDcmUnits4 = New System.Windows.Forms.Label()
        Me.lblDcmUnits3 = New System.Windows.Forms.Label()
        Me.lblDcmUnits2 = New System.Windows.Forms.Label()
        Me.lblDcm8 = New System.Windows.Forms.Label()
        Me.lblDcm7 = New System.Windows.Forms.Label()
        Me.lblDcm15 = New System.Windows.Forms.Label()
        Me.lblDcm12 = New System.Windows.Forms.Label()
        Me.lblDcm10 = New System.Windows.Forms.Label()
        Me.lblDcm11 = New System.Windows.Forms.Label()
        Me.lblDcm0 = New System.Windows.Forms.Label()
        Me.lblDcm1 = New System.Windows.Forms.Label()
        Me.lblDcm2 = New System.Windows.Forms.Label()
        Me.lblDcmUnits0 = New System.Windows.Forms.Label()
        Me.lblDcmUnits1 = New System.Windows.Forms.Label()
        Me.lblDcmUnits5 = New System.Windows.Forms.Label()
        Me.lblDcmUnits6 = New System.Windows.Forms.Label()
        Me.lblDcmUnits7 = New System.Windows.Forms.Label()
        Me.lblDcmUnits8 = New System.Windows.Forms.Label()
        Me.lblDcm20 = New System.Windows.Forms.Label()
        Me.lblWeirs = New System.Windows.Forms.Label()
        Me.lbl2pass = New System.Windows.Forms.Label()
        Me.lbl3Pass = New System.Windows.Forms.Label()
        Me.lbl4Pass = New System.Windows.Forms.Label()
        Me.cmdWarning = New System.Windows.Forms.Button()
        Me.txtTray10 = New System.Windows.Forms.TextBox()
        Me.lblTrayNum4 = New System.Windows.Forms.Label()
        Me.lblTrayNum3 = New System.Windows.Forms.Label()
        Me.lblTrayNum2 = New System.Windows.Forms.Label()
        Me.lblTrayNum1 = New System.Windows.Forms.Label()
        Me.lblTrayNum0 = New System.Windows.Forms.Label()
        Me.lblTrayUnits7 = New System.Windows.Forms.Label()
        Me.lblLoad4 = New System.Windows.Forms.Label()
        Me.lblLoad3 = New System.Windows.Forms.Label()
        Me.lblLoad2 = New System.Windows.Forms.Label()
        Me.lblLoad1 = New System.Windows.Forms.Label()
        Me.lblLoad0 = New System.Windows.Forms.Label()
        Me.lblTrayNo = New System.Windows.Forms.Label()
        Me.lblTrayUnits5 = New System.Windows.Forms.Label()
        Me.lblTrayUnits3 = New System.Windows.Forms.Label()
        Me.lblTrayUnits2 = New System.Windows.Forms.Label()
        Me.lblTrayUnits4 = New System.Windows.Forms.Label()
        Me.lblTraySpacing = New System.Windows.Forms.Label()
        Me.lblTray7 = New System.Windows.Forms.Label()
        Me.lblTray6 = New System.Windows.Forms.Label()
        Me.lblTray5 = New System.Windows.Forms.Label()
        Me.lblTray4 = New System.Windows.Forms.Label()
        Me.lblTray3 = New System.Windows.Forms.Label()
        Me.lblActiveArea = New System.Windows.Forms.Label()
        Me.lblValveInfo = New System.Windows.Forms.Label()
        Me.lblTray9 = New System.Windows.Forms.Label()
        Me.lblTrayUnits1 = New System.Windows.Forms.Label()
        Me.lblTrayUnits0 = New System.Windows.Forms.Label()
        Me.lblTray2 = New System.Windows.Forms.Label()
        Me.lblTray1 = New System.Windows.Forms.Label()
        Me.lblTray0 = New System.Windows.Forms.Label()
        Me.lblTrayUnits8 = New System.Windows.Forms.Label()
        Me.mnuNewCase = New System.Windows.Forms.MenuItem()
        Me._mnuFile_2 = New System.Windows.Forms.MenuItem()
        Me.mnuOpenCase = New System.Windows.Forms.MenuItem()
        Me._mnuFile_4 = New System.Windows.Forms.MenuItem()
        Me.mnuSave = New System.Windows.Forms.MenuItem()
        Me.mnuSaveCaseAs = New System.Windows.Forms.MenuItem()
        Me._mnuFile_7 = New System.Windows.Forms.MenuItem()
        Me.mnuSelectPrinter = New System.Windows.Forms.MenuItem()
        Me.mnuPrintPreview = New System.Windows.Forms.MenuItem()
        Me.mnuPreviewTrayDesign = New System.Windows.Forms.MenuItem()
        Me.mnuPreviewTrayResults = New System.Windows.Forms.MenuItem()
        Me.mnuPrint = New System.Windows.Forms.MenuItem()
        Me.mnuPrintTrayDesign = New System.Windows.Forms.MenuItem()
        Me.mnuPrintTrayResults = New System.Windows.Forms.MenuItem()
        Me._mnuFile_11 = New System.Windows.Forms.MenuItem()
        Me.mnuSavedFile1 = New System.Windows.Forms.MenuItem()
        Me.mnuSavedFile2 = New System.Windows.Forms.MenuItem()
        Me.mnuSavedFile3 = New System.Windows.Forms.MenuItem()
        Me.mnuSavedFile4 = New System.Windows.Forms.MenuItem()
        Me._mnuFile_16 = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.mnuHelpContents = New System.Windows.Forms.MenuItem()
        Me._mnuHelp_2 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpOffices = New System.Windows.Forms.MenuItem()
        Me.mnuHelpAssistance = New System.Windows.Forms.MenuItem()
        Me._mnuHelp_5 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem()
        Me.mnuEstimateDiameter = New System.Windows.Forms.MenuItem()
        Me.mnuEstimateDowncomers = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsEnglish = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsMetric = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsDefault = New System.Windows.Forms.MenuItem()
        Me._mnuUnits_4 = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsCustom = New System.Windows.Forms.MenuItem()
        Me.mnuWindowMain = New System.Windows.Forms.MenuItem()
        Me._mnuWindow_2 = New System.Windows.Forms.MenuItem()
        Me.mnuWindowLoadings = New System.Windows.Forms.MenuItem()
        Me._mnuWindow_4 = New System.Windows.Forms.MenuItem()
        Me.mnuWindowTrayResults = New System.Windows.Forms.MenuItem()
        Me._mnuWindow_6 = New System.Windows.Forms.MenuItem()
        Me.mnuWindowPacking = New System.Windows.Forms.MenuItem()
        Me.txtTray11 = New System.Windows.Forms.TextBox()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFileMain = New System.Windows.Forms.MenuItem()
        Me.mnuToolsMain = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsMain = New System.Windows.Forms.MenuItem()
        Me.mnuWindow = New System.Windows.Forms.MenuItem()
        Me.mnuHelpMain = New System.Windows.Forms.MenuItem()
        Me.mnuKGWebSite = New System.Windows.Forms.MenuItem()
        Me.mnuSchool = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuLicense = New System.Windows.Forms.MenuItem()
        Me.cmdTestDll = New System.Windows.Forms.Button()
        Me.lblHoleDia = New System.Windows.Forms.Label()
        Me.chkPunch = New System.Windows.Forms.CheckBox()
        Me.lblPunch = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.mnuWindowMeshpad = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.fraWarn.SuspendLayout()
        Me.fraHeader.SuspendLayout()
        Me.fraDcDt.SuspendLayout()
        Me.fraCntr.SuspendLayout()
        Me.fraSide.SuspendLayout()
        Me.fraOffCntr.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnValveType4
        '
        Me.btnValveType4.BackColor = System.Drawing.Color.White
        Me.btnValveType4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnValveType4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValveType4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnValveType4.Image = CType(resources.GetObject("btnValveType4.Image"), System.Drawing.Image)
        Me.btnValveType4.Location = New System.Drawing.Point(192, 192)
        Me.btnValveType4.Name = "btnValveType4"
        Me.btnValveType4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnValveType4.Size = New System.Drawing.Size(33, 33)
        Me.btnValveType4.TabIndex = 186
        Me.btnValveType4.Tag = "4"
        Me.btnValveType4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnValveType4, "Click to see the valve picture")
        Me.btnValveType4.UseVisualStyleBackColor = False
        Me.btnValveType4.Visible = False
        '
        'btnValveType7
        '
        Me.btnValveType7.BackColor = System.Drawing.Color.White
        Me.btnValveType7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnValveType7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValveType7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnValveType7.Image = CType(resources.GetObject("btnValveType7.Image"), System.Drawing.Image)
        Me.btnValveType7.Location = New System.Drawing.Point(192, 192)
        Me.btnValveType7.Name = "btnValveType7"
        Me.btnValveType7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnValveType7.Size = New System.Drawing.Size(33, 33)
        Me.btnValveType7.TabIndex = 185
        Me.btnValveType7.Tag = "7"
        Me.btnValveType7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnValveType7, "Click to see the valve picture")
        Me.btnValveType7.UseVisualStyleBackColor = False
        Me.btnValveType7.Visible = False
        '
        'btnValveType5
        '
        Me.btnValveType5.BackColor = System.Drawing.Color.White
        Me.btnValveType5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnValveType5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValveType5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnValveType5.Image = CType(resources.GetObject("btnValveType5.Image"), System.Drawing.Image)
        Me.btnValveType5.Location = New System.Drawing.Point(192, 192)
        Me.btnValveType5.Name = "btnValveType5"
        Me.btnValveType5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnValveType5.Size = New System.Drawing.Size(33, 33)
        Me.btnValveType5.TabIndex = 184
        Me.btnValveType5.Tag = "5"
        Me.btnValveType5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnValveType5, "Click to see the valve picture")
        Me.btnValveType5.UseVisualStyleBackColor = False
        Me.btnValveType5.Visible = False
        '
        'btnValveType6
        '
        Me.btnValveType6.BackColor = System.Drawing.Color.White
        Me.btnValveType6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnValveType6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValveType6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnValveType6.Image = CType(resources.GetObject("btnValveType6.Image"), System.Drawing.Image)
        Me.btnValveType6.Location = New System.Drawing.Point(192, 192)
        Me.btnValveType6.Name = "btnValveType6"
        Me.btnValveType6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnValveType6.Size = New System.Drawing.Size(33, 33)
        Me.btnValveType6.TabIndex = 182
        Me.btnValveType6.Tag = "6"
        Me.btnValveType6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnValveType6, "Click to see the valve picture")
        Me.btnValveType6.UseVisualStyleBackColor = False
        Me.btnValveType6.Visible = False
        '
        'btnTrayType1
        '
        Me.btnTrayType1.BackColor = System.Drawing.SystemColors.Control
        Me.btnTrayType1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTrayType1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrayType1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTrayType1.Image = CType(resources.GetObject("btnTrayType1.Image"), System.Drawing.Image)
        Me.btnTrayType1.Location = New System.Drawing.Point(192, 88)
        Me.btnTrayType1.Name = "btnTrayType1"
        Me.btnTrayType1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTrayType1.Size = New System.Drawing.Size(33, 37)
        Me.btnTrayType1.TabIndex = 16
        Me.btnTrayType1.Tag = "1"
        Me.btnTrayType1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnTrayType1, "Click to see the tray picture")
        Me.btnTrayType1.UseVisualStyleBackColor = False
        Me.btnTrayType1.Visible = False
        '
        'btnTrayType0
        '
        Me.btnTrayType0.BackColor = System.Drawing.SystemColors.Control
        Me.btnTrayType0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTrayType0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrayType0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTrayType0.Image = CType(resources.GetObject("btnTrayType0.Image"), System.Drawing.Image)
        Me.btnTrayType0.Location = New System.Drawing.Point(192, 86)
        Me.btnTrayType0.Name = "btnTrayType0"
        Me.btnTrayType0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTrayType0.Size = New System.Drawing.Size(33, 37)
        Me.btnTrayType0.TabIndex = 15
        Me.btnTrayType0.Tag = "0"
        Me.btnTrayType0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnTrayType0, "Click to see the tray picture")
        Me.btnTrayType0.UseVisualStyleBackColor = False
        '
        'btnValveType3
        '
        Me.btnValveType3.BackColor = System.Drawing.Color.White
        Me.btnValveType3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnValveType3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValveType3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnValveType3.Image = CType(resources.GetObject("btnValveType3.Image"), System.Drawing.Image)
        Me.btnValveType3.Location = New System.Drawing.Point(192, 192)
        Me.btnValveType3.Name = "btnValveType3"
        Me.btnValveType3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnValveType3.Size = New System.Drawing.Size(33, 33)
        Me.btnValveType3.TabIndex = 20
        Me.btnValveType3.Tag = "3"
        Me.btnValveType3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnValveType3, "Click to see the valve picture")
        Me.btnValveType3.UseVisualStyleBackColor = False
        Me.btnValveType3.Visible = False
        '
        'btnValveType2
        '
        Me.btnValveType2.BackColor = System.Drawing.Color.White
        Me.btnValveType2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnValveType2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValveType2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnValveType2.Image = CType(resources.GetObject("btnValveType2.Image"), System.Drawing.Image)
        Me.btnValveType2.Location = New System.Drawing.Point(192, 192)
        Me.btnValveType2.Name = "btnValveType2"
        Me.btnValveType2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnValveType2.Size = New System.Drawing.Size(33, 33)
        Me.btnValveType2.TabIndex = 19
        Me.btnValveType2.Tag = "2"
        Me.btnValveType2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnValveType2, "Click to see the valve picture")
        Me.btnValveType2.UseVisualStyleBackColor = False
        Me.btnValveType2.Visible = False
        '
        'btnValveType1
        '
        Me.btnValveType1.BackColor = System.Drawing.Color.White
        Me.btnValveType1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnValveType1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValveType1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnValveType1.Image = CType(resources.GetObject("btnValveType1.Image"), System.Drawing.Image)
        Me.btnValveType1.Location = New System.Drawing.Point(192, 192)
        Me.btnValveType1.Name = "btnValveType1"
        Me.btnValveType1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnValveType1.Size = New System.Drawing.Size(33, 33)
        Me.btnValveType1.TabIndex = 18
        Me.btnValveType1.Tag = "1"
        Me.btnValveType1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnValveType1, "Click to see the valve picture")
        Me.btnValveType1.UseVisualStyleBackColor = False
        Me.btnValveType1.Visible = False
        '
        'btnValveType0
        '
        Me.btnValveType0.BackColor = System.Drawing.Color.White
        Me.btnValveType0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnValveType0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValveType0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnValveType0.Image = CType(resources.GetObject("btnValveType0.Image"), System.Drawing.Image)
        Me.btnValveType0.Location = New System.Drawing.Point(192, 192)
        Me.btnValveType0.Name = "btnValveType0"
        Me.btnValveType0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnValveType0.Size = New System.Drawing.Size(33, 33)
        Me.btnValveType0.TabIndex = 17
        Me.btnValveType0.Tag = "0"
        Me.btnValveType0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnValveType0, "Click to see the valve picture")
        Me.btnValveType0.UseVisualStyleBackColor = False
        Me.btnValveType0.Visible = False
        '
        'btnTrayType2
        '
        Me.btnTrayType2.BackColor = System.Drawing.SystemColors.Control
        Me.btnTrayType2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTrayType2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTrayType2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTrayType2.Image = CType(resources.GetObject("btnTrayType2.Image"), System.Drawing.Image)
        Me.btnTrayType2.Location = New System.Drawing.Point(192, 88)
        Me.btnTrayType2.Name = "btnTrayType2"
        Me.btnTrayType2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTrayType2.Size = New System.Drawing.Size(33, 37)
        Me.btnTrayType2.TabIndex = 1692
        Me.btnTrayType2.Tag = "2"
        Me.btnTrayType2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnTrayType2, "Click to see the tray picture")
        Me.btnTrayType2.UseVisualStyleBackColor = False
        Me.btnTrayType2.Visible = False
        '
        'fraWarn
        '
        Me.fraWarn.BackColor = System.Drawing.Color.White
        Me.fraWarn.Controls.Add(Me.cmdWClose)
        Me.fraWarn.Controls.Add(Me.txtTitleBar)
        Me.fraWarn.Controls.Add(Me.lblWarning0)
        Me.fraWarn.Controls.Add(Me.lblWarning7)
        Me.fraWarn.Controls.Add(Me.lblWarning6)
        Me.fraWarn.Controls.Add(Me.lblWarning5)
        Me.fraWarn.Controls.Add(Me.lblWarning4)
        Me.fraWarn.Controls.Add(Me.lblWarning3)
        Me.fraWarn.Controls.Add(Me.lblWarning1)
        Me.fraWarn.Controls.Add(Me.lblWarning2)
        Me.fraWarn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraWarn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraWarn.Location = New System.Drawing.Point(20, 310)
        Me.fraWarn.Name = "fraWarn"
        Me.fraWarn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraWarn.Size = New System.Drawing.Size(592, 160)
        Me.fraWarn.TabIndex = 90
        Me.fraWarn.TabStop = False
        Me.fraWarn.Visible = False
        '
        'cmdWClose
        '
        Me.cmdWClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWClose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdWClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWClose.Location = New System.Drawing.Point(572, 0)
        Me.cmdWClose.Name = "cmdWClose"
        Me.cmdWClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWClose.Size = New System.Drawing.Size(20, 20)
        Me.cmdWClose.TabIndex = 92
        Me.cmdWClose.Text = "X"
        Me.cmdWClose.UseVisualStyleBackColor = False
        '
        'txtTitleBar
        '
        Me.txtTitleBar.AcceptsReturn = True
        Me.txtTitleBar.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.txtTitleBar.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTitleBar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitleBar.ForeColor = System.Drawing.Color.White
        Me.txtTitleBar.Location = New System.Drawing.Point(0, 0)
        Me.txtTitleBar.MaxLength = 0
        Me.txtTitleBar.Name = "txtTitleBar"
        Me.txtTitleBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTitleBar.Size = New System.Drawing.Size(577, 22)
        Me.txtTitleBar.TabIndex = 91
        Me.txtTitleBar.Text = "WARNINGS"
        '
        'lblWarning0
        '
        Me.lblWarning0.BackColor = System.Drawing.Color.White
        Me.lblWarning0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning0.Location = New System.Drawing.Point(3, 24)
        Me.lblWarning0.Name = "lblWarning0"
        Me.lblWarning0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning0.Size = New System.Drawing.Size(585, 17)
        Me.lblWarning0.TabIndex = 93
        '
        'lblWarning7
        '
        Me.lblWarning7.BackColor = System.Drawing.Color.White
        Me.lblWarning7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning7.Location = New System.Drawing.Point(3, 136)
        Me.lblWarning7.Name = "lblWarning7"
        Me.lblWarning7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning7.Size = New System.Drawing.Size(585, 17)
        Me.lblWarning7.TabIndex = 102
        '
        'lblWarning6
        '
        Me.lblWarning6.BackColor = System.Drawing.Color.White
        Me.lblWarning6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning6.Location = New System.Drawing.Point(3, 120)
        Me.lblWarning6.Name = "lblWarning6"
        Me.lblWarning6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning6.Size = New System.Drawing.Size(585, 17)
        Me.lblWarning6.TabIndex = 101
        '
        'lblWarning5
        '
        Me.lblWarning5.BackColor = System.Drawing.Color.White
        Me.lblWarning5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning5.Location = New System.Drawing.Point(3, 104)
        Me.lblWarning5.Name = "lblWarning5"
        Me.lblWarning5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning5.Size = New System.Drawing.Size(585, 17)
        Me.lblWarning5.TabIndex = 100
        '
        'lblWarning4
        '
        Me.lblWarning4.BackColor = System.Drawing.Color.White
        Me.lblWarning4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning4.Location = New System.Drawing.Point(3, 88)
        Me.lblWarning4.Name = "lblWarning4"
        Me.lblWarning4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning4.Size = New System.Drawing.Size(585, 17)
        Me.lblWarning4.TabIndex = 99
        '
        'lblWarning3
        '
        Me.lblWarning3.BackColor = System.Drawing.Color.White
        Me.lblWarning3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning3.Location = New System.Drawing.Point(3, 72)
        Me.lblWarning3.Name = "lblWarning3"
        Me.lblWarning3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning3.Size = New System.Drawing.Size(585, 17)
        Me.lblWarning3.TabIndex = 98
        '
        'lblWarning1
        '
        Me.lblWarning1.BackColor = System.Drawing.Color.White
        Me.lblWarning1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning1.Location = New System.Drawing.Point(3, 40)
        Me.lblWarning1.Name = "lblWarning1"
        Me.lblWarning1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning1.Size = New System.Drawing.Size(585, 17)
        Me.lblWarning1.TabIndex = 95
        '
        'lblWarning2
        '
        Me.lblWarning2.BackColor = System.Drawing.Color.White
        Me.lblWarning2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning2.Location = New System.Drawing.Point(3, 56)
        Me.lblWarning2.Name = "lblWarning2"
        Me.lblWarning2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning2.Size = New System.Drawing.Size(585, 17)
        Me.lblWarning2.TabIndex = 94
        '
        'txtTray9
        '
        Me.txtTray9.AcceptsReturn = True
        Me.txtTray9.BackColor = System.Drawing.Color.White
        Me.txtTray9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTray9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTray9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTray9.ForeColor = System.Drawing.Color.Black
        Me.txtTray9.Location = New System.Drawing.Point(144, 400)
        Me.txtTray9.MaxLength = 15
        Me.txtTray9.Name = "txtTray9"
        Me.txtTray9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTray9.Size = New System.Drawing.Size(73, 20)
        Me.txtTray9.TabIndex = 293
        Me.txtTray9.Tag = "9"
        '
        'txtTray8
        '
        Me.txtTray8.AcceptsReturn = True
        Me.txtTray8.BackColor = System.Drawing.Color.White
        Me.txtTray8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTray8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTray8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTray8.ForeColor = System.Drawing.Color.Black
        Me.txtTray8.Location = New System.Drawing.Point(144, 384)
        Me.txtTray8.MaxLength = 15
        Me.txtTray8.Name = "txtTray8"
        Me.txtTray8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTray8.Size = New System.Drawing.Size(73, 20)
        Me.txtTray8.TabIndex = 292
        Me.txtTray8.Tag = "8"
        '
        'txtTray7
        '
        Me.txtTray7.AcceptsReturn = True
        Me.txtTray7.BackColor = System.Drawing.Color.White
        Me.txtTray7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTray7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTray7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTray7.ForeColor = System.Drawing.Color.Black
        Me.txtTray7.Location = New System.Drawing.Point(144, 368)
        Me.txtTray7.MaxLength = 15
        Me.txtTray7.Name = "txtTray7"
        Me.txtTray7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTray7.Size = New System.Drawing.Size(73, 20)
        Me.txtTray7.TabIndex = 291
        Me.txtTray7.Tag = "7"
        '
        'txtTray6
        '
        Me.txtTray6.AcceptsReturn = True
        Me.txtTray6.BackColor = System.Drawing.Color.White
        Me.txtTray6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTray6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTray6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTray6.ForeColor = System.Drawing.Color.Black
        Me.txtTray6.Location = New System.Drawing.Point(144, 352)
        Me.txtTray6.MaxLength = 15
        Me.txtTray6.Name = "txtTray6"
        Me.txtTray6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTray6.Size = New System.Drawing.Size(73, 20)
        Me.txtTray6.TabIndex = 290
        Me.txtTray6.Tag = "6"
        '
        'txtTray5
        '
        Me.txtTray5.AcceptsReturn = True
        Me.txtTray5.BackColor = System.Drawing.Color.White
        Me.txtTray5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTray5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTray5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTray5.ForeColor = System.Drawing.Color.Black
        Me.txtTray5.Location = New System.Drawing.Point(144, 336)
        Me.txtTray5.MaxLength = 15
        Me.txtTray5.Name = "txtTray5"
        Me.txtTray5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTray5.Size = New System.Drawing.Size(73, 20)
        Me.txtTray5.TabIndex = 289
        Me.txtTray5.Tag = "5"
        '
        'txtTray4
        '
        Me.txtTray4.AcceptsReturn = True
        Me.txtTray4.BackColor = System.Drawing.Color.White
        Me.txtTray4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTray4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTray4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTray4.ForeColor = System.Drawing.Color.Black
        Me.txtTray4.Location = New System.Drawing.Point(104, 264)
        Me.txtTray4.MaxLength = 15
        Me.txtTray4.Name = "txtTray4"
        Me.txtTray4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTray4.Size = New System.Drawing.Size(73, 20)
        Me.txtTray4.TabIndex = 288
        Me.txtTray4.Tag = "4"
        '
        'txtTray3
        '
        Me.txtTray3.AcceptsReturn = True
        Me.txtTray3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTray3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTray3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTray3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTray3.ForeColor = System.Drawing.Color.Black
        Me.txtTray3.Location = New System.Drawing.Point(104, 248)
        Me.txtTray3.MaxLength = 15
        Me.txtTray3.Name = "txtTray3"
        Me.txtTray3.ReadOnly = True
        Me.txtTray3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTray3.Size = New System.Drawing.Size(73, 20)
        Me.txtTray3.TabIndex = 287
        Me.txtTray3.TabStop = False
        Me.txtTray3.Tag = "3"
        '
        'txtTray2
        '
        Me.txtTray2.AcceptsReturn = True
        Me.txtTray2.BackColor = System.Drawing.Color.White
        Me.txtTray2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTray2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTray2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTray2.ForeColor = System.Drawing.Color.Black
        Me.txtTray2.Location = New System.Drawing.Point(104, 232)
        Me.txtTray2.MaxLength = 15
        Me.txtTray2.Name = "txtTray2"
        Me.txtTray2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTray2.Size = New System.Drawing.Size(73, 20)
        Me.txtTray2.TabIndex = 286
        Me.txtTray2.Tag = "2"
        '
        'txtTray1
        '
        Me.txtTray1.AcceptsReturn = True
        Me.txtTray1.BackColor = System.Drawing.Color.White
        Me.txtTray1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTray1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTray1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTray1.ForeColor = System.Drawing.Color.Black
        Me.txtTray1.Location = New System.Drawing.Point(104, 216)
        Me.txtTray1.MaxLength = 15
        Me.txtTray1.Name = "txtTray1"
        Me.txtTray1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTray1.Size = New System.Drawing.Size(73, 20)
        Me.txtTray1.TabIndex = 285
        Me.txtTray1.Tag = "1"
        '
        'txtTray0
        '
        Me.txtTray0.AcceptsReturn = True
        Me.txtTray0.BackColor = System.Drawing.Color.White
        Me.txtTray0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTray0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTray0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTray0.ForeColor = System.Drawing.Color.Black
        Me.txtTray0.Location = New System.Drawing.Point(104, 121)
        Me.txtTray0.MaxLength = 15
        Me.txtTray0.Name = "txtTray0"
        Me.txtTray0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTray0.Size = New System.Drawing.Size(73, 20)
        Me.txtTray0.TabIndex = 284
        Me.txtTray0.Tag = "0"
        '
        'cboNetRise
        '
        Me.cboNetRise.BackColor = System.Drawing.Color.White
        Me.cboNetRise.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNetRise.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNetRise.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNetRise.IntegralHeight = False
        Me.cboNetRise.Items.AddRange(New Object() {"6.0", "7.0", "8.0", "9.0", "10.0", "11.0", "12.0", "13.0", "14.0"})
        Me.cboNetRise.Location = New System.Drawing.Point(104, 280)
        Me.cboNetRise.Name = "cboNetRise"
        Me.cboNetRise.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNetRise.Size = New System.Drawing.Size(73, 22)
        Me.cboNetRise.TabIndex = 9
        Me.cboNetRise.Text = "cboNetRise"
        Me.cboNetRise.Visible = False
        '
        'cmdNetRise
        '
        Me.cmdNetRise.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNetRise.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetRise.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNetRise.Image = CType(resources.GetObject("cmdNetRise.Image"), System.Drawing.Image)
        Me.cmdNetRise.Location = New System.Drawing.Point(159, 282)
        Me.cmdNetRise.Name = "cmdNetRise"
        Me.cmdNetRise.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNetRise.Size = New System.Drawing.Size(18, 18)
        Me.cmdNetRise.TabIndex = 200
        Me.cmdNetRise.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNetRise.UseVisualStyleBackColor = False
        '
        'fraHeader
        '
        Me.fraHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraHeader.Controls.Add(Me.lblDate)
        Me.fraHeader.Controls.Add(Me._lblHeader_0)
        Me.fraHeader.Controls.Add(Me._lblHeader_1)
        Me.fraHeader.Controls.Add(Me._lblHeader_2)
        Me.fraHeader.Controls.Add(Me.txtHeader0)
        Me.fraHeader.Controls.Add(Me.txtHeader1)
        Me.fraHeader.Controls.Add(Me.txtHeader2)
        Me.fraHeader.Controls.Add(Me.txtHeader3)
        Me.fraHeader.Controls.Add(Me.txtHeader4)
        Me.fraHeader.Controls.Add(Me._lblHeader_3)
        Me.fraHeader.Controls.Add(Me._lblHeader_4)
        Me.fraHeader.Controls.Add(Me._lblHeader_5)
        Me.fraHeader.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraHeader.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraHeader.Location = New System.Drawing.Point(16, -3)
        Me.fraHeader.Name = "fraHeader"
        Me.fraHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHeader.Size = New System.Drawing.Size(617, 73)
        Me.fraHeader.TabIndex = 153
        Me.fraHeader.TabStop = False
        '
        'lblDate
        '
        Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(529, 10)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(80, 19)
        Me.lblDate.TabIndex = 160
        '
        '_lblHeader_0
        '
        Me._lblHeader_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblHeader_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeader_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeader_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblHeader_0.Location = New System.Drawing.Point(2, 10)
        Me._lblHeader_0.Name = "_lblHeader_0"
        Me._lblHeader_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeader_0.Size = New System.Drawing.Size(96, 17)
        Me._lblHeader_0.TabIndex = 159
        Me._lblHeader_0.Text = "Project Name"
        Me._lblHeader_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblHeader_1
        '
        Me._lblHeader_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblHeader_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeader_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeader_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblHeader_1.Location = New System.Drawing.Point(2, 31)
        Me._lblHeader_1.Name = "_lblHeader_1"
        Me._lblHeader_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeader_1.Size = New System.Drawing.Size(96, 17)
        Me._lblHeader_1.TabIndex = 158
        Me._lblHeader_1.Text = "Tower Name"
        Me._lblHeader_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblHeader_2
        '
        Me._lblHeader_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblHeader_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeader_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeader_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblHeader_2.Location = New System.Drawing.Point(2, 51)
        Me._lblHeader_2.Name = "_lblHeader_2"
        Me._lblHeader_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeader_2.Size = New System.Drawing.Size(96, 17)
        Me._lblHeader_2.TabIndex = 157
        Me._lblHeader_2.Text = "Case Name"
        Me._lblHeader_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtHeader0
        '
        Me.txtHeader0.AcceptsReturn = True
        Me.txtHeader0.BackColor = System.Drawing.Color.White
        Me.txtHeader0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeader0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader0.Location = New System.Drawing.Point(104, 10)
        Me.txtHeader0.MaxLength = 50
        Me.txtHeader0.Name = "txtHeader0"
        Me.txtHeader0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader0.Size = New System.Drawing.Size(360, 20)
        Me.txtHeader0.TabIndex = 0
        Me.txtHeader0.Tag = "0"
        '
        'txtHeader1
        '
        Me.txtHeader1.AcceptsReturn = True
        Me.txtHeader1.BackColor = System.Drawing.Color.White
        Me.txtHeader1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeader1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader1.Location = New System.Drawing.Point(104, 31)
        Me.txtHeader1.MaxLength = 50
        Me.txtHeader1.Name = "txtHeader1"
        Me.txtHeader1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader1.Size = New System.Drawing.Size(360, 20)
        Me.txtHeader1.TabIndex = 1
        Me.txtHeader1.Tag = "1"
        '
        'txtHeader2
        '
        Me.txtHeader2.AcceptsReturn = True
        Me.txtHeader2.BackColor = System.Drawing.Color.White
        Me.txtHeader2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeader2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader2.Location = New System.Drawing.Point(104, 51)
        Me.txtHeader2.MaxLength = 50
        Me.txtHeader2.Name = "txtHeader2"
        Me.txtHeader2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader2.Size = New System.Drawing.Size(360, 20)
        Me.txtHeader2.TabIndex = 2
        Me.txtHeader2.Tag = "2"
        '
        'txtHeader3
        '
        Me.txtHeader3.AcceptsReturn = True
        Me.txtHeader3.BackColor = System.Drawing.Color.White
        Me.txtHeader3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeader3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader3.Location = New System.Drawing.Point(528, 31)
        Me.txtHeader3.MaxLength = 12
        Me.txtHeader3.Name = "txtHeader3"
        Me.txtHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader3.Size = New System.Drawing.Size(81, 20)
        Me.txtHeader3.TabIndex = 4
        Me.txtHeader3.Tag = "3"
        '
        'txtHeader4
        '
        Me.txtHeader4.AcceptsReturn = True
        Me.txtHeader4.BackColor = System.Drawing.Color.White
        Me.txtHeader4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeader4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader4.Location = New System.Drawing.Point(528, 51)
        Me.txtHeader4.MaxLength = 10
        Me.txtHeader4.Name = "txtHeader4"
        Me.txtHeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader4.Size = New System.Drawing.Size(81, 20)
        Me.txtHeader4.TabIndex = 5
        Me.txtHeader4.Tag = "4"
        '
        '_lblHeader_3
        '
        Me._lblHeader_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblHeader_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblHeader_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblHeader_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblHeader_3.Location = New System.Drawing.Point(464, 10)
        Me._lblHeader_3.Name = "_lblHeader_3"
        Me._lblHeader_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblHeader_3.Size = New System.Drawing.Size(57, 17)
        Me._lblHeader_3.TabIndex = 156
        Me._lblHeader_3.Text = "Date"
        Me._lblHeader_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblHeader_4
        '
        Me._lblHeader_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblHeader_4.Cursor = System.Windows.Forms.Cursors.Default

        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
