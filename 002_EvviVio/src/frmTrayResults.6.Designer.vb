Partial Class frmTrayResults
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer. The layout in its plainest working form: every control
    'the form and its host use, the zone columns at 16 pixels a row (lblT320/336/352 mark rows 20 to 22).
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblCFactor0 = New System.Windows.Forms.Label()
        Me.lblPressureDropAbs0 = New System.Windows.Forms.Label()
        Me.lblPressureDrop0 = New System.Windows.Forms.Label()
        Me.lblDryDP0 = New System.Windows.Forms.Label()
        Me.lblDcmExitVelocity0 = New System.Windows.Forms.Label()
        Me.lblDcmBackup0 = New System.Windows.Forms.Label()
        Me.lblDcmFlood0 = New System.Windows.Forms.Label()
        Me.lblCapacity0 = New System.Windows.Forms.Label()
        Me.lblColumnID0 = New System.Windows.Forms.Label()
        Me.pnlLoad0 = New System.Windows.Forms.Panel()
        Me.txtTrayNumber1 = New System.Windows.Forms.TextBox()
        Me.txtDescription1 = New System.Windows.Forms.TextBox()
        Me.txtZoneName1 = New System.Windows.Forms.TextBox()
        Me.btnWarning1 = New System.Windows.Forms.Button()
        Me.lblEq13Flood1 = New System.Windows.Forms.Label()
        Me.lblUnitReference1 = New System.Windows.Forms.Label()
        Me.lblTurndown1 = New System.Windows.Forms.Label()
        Me.lblSystemLimit1 = New System.Windows.Forms.Label()
        Me.lblBlowRating1 = New System.Windows.Forms.Label()
        Me.lblResidenceTime1 = New System.Windows.Forms.Label()
        Me.lblHeadLoss1 = New System.Windows.Forms.Label()
        Me.lblPctDcmBackup1 = New System.Windows.Forms.Label()
        Me.lblCrest1 = New System.Windows.Forms.Label()
        Me.lblWeirLoad1 = New System.Windows.Forms.Label()
        Me.lblCFactor1 = New System.Windows.Forms.Label()
        Me.lblPressureDropAbs1 = New System.Windows.Forms.Label()
        Me.lblPressureDrop1 = New System.Windows.Forms.Label()
        Me.lblDryDP1 = New System.Windows.Forms.Label()
        Me.lblDcmExitVelocity1 = New System.Windows.Forms.Label()
        Me.lblDcmBackup1 = New System.Windows.Forms.Label()
        Me.lblDcmFlood1 = New System.Windows.Forms.Label()
        Me.lblCapacity1 = New System.Windows.Forms.Label()
        Me.lblColumnID1 = New System.Windows.Forms.Label()
        Me.pnlLoad1 = New System.Windows.Forms.Panel()
        Me.txtTrayNumber2 = New System.Windows.Forms.TextBox()
        Me.txtDescription2 = New System.Windows.Forms.TextBox()
        Me.txtZoneName2 = New System.Windows.Forms.TextBox()
        Me.btnWarning2 = New System.Windows.Forms.Button()
        Me.lblEq13Flood2 = New System.Windows.Forms.Label()
        Me.lblUnitReference2 = New System.Windows.Forms.Label()
        Me.lblTurndown2 = New System.Windows.Forms.Label()
        Me.lblSystemLimit2 = New System.Windows.Forms.Label()
        Me.lblBlowRating2 = New System.Windows.Forms.Label()
        Me.lblResidenceTime2 = New System.Windows.Forms.Label()
        Me.lblHeadLoss2 = New System.Windows.Forms.Label()
        Me.lblPctDcmBackup2 = New System.Windows.Forms.Label()
        Me.lblCrest2 = New System.Windows.Forms.Label()
        Me.lblWeirLoad2 = New System.Windows.Forms.Label()
        Me.lblCFactor2 = New System.Windows.Forms.Label()
        Me.lblPressureDropAbs2 = New System.Windows.Forms.Label()
        Me.lblPressureDrop2 = New System.Windows.Forms.Label()
        Me.lblDryDP2 = New System.Windows.Forms.Label()
        Me.lblDcmExitVelocity2 = New System.Windows.Forms.Label()
        Me.lblDcmBackup2 = New System.Windows.Forms.Label()
        Me.lblDcmFlood2 = New System.Windows.Forms.Label()
        Me.lblCapacity2 = New System.Windows.Forms.Label()
        Me.lblColumnID2 = New System.Windows.Forms.Label()
        Me.pnlLoad2 = New System.Windows.Forms.Panel()
        Me.txtTrayNumber3 = New System.Windows.Forms.TextBox()
        Me.txtDescription3 = New System.Windows.Forms.TextBox()
        Me.lblWarning7 = New System.Windows.Forms.Label()
        Me.lblWarning6 = New System.Windows.Forms.Label()
        Me.lblWarning5 = New System.Windows.Forms.Label()
        Me.lblWarning4 = New System.Windows.Forms.Label()
        Me.lblWarning3 = New System.Windows.Forms.Label()
        Me.lblWarning2 = New System.Windows.Forms.Label()
        Me.lblWarning1 = New System.Windows.Forms.Label()
        Me.lblWarning0 = New System.Windows.Forms.Label()
        Me.cmdWClose = New System.Windows.Forms.Button()
        Me.txtTitleBar = New System.Windows.Forms.TextBox()
        Me.fraWarn = New System.Windows.Forms.GroupBox()
        Me.lblLineName20 = New System.Windows.Forms.Label()
        Me.lblUnits19 = New System.Windows.Forms.Label()
        Me.lblUnits18 = New System.Windows.Forms.Label()
        Me.lblLineName22 = New System.Windows.Forms.Label()
        Me.lblLineName21 = New System.Windows.Forms.Label()
        Me.lblUnits11 = New System.Windows.Forms.Label()
        Me.lblLineName14 = New System.Windows.Forms.Label()
        Me.lblUnits2 = New System.Windows.Forms.Label()
        Me.lblLineName3 = New System.Windows.Forms.Label()
        Me.lblUnits0 = New System.Windows.Forms.Label()
        Me.lblLineName4 = New System.Windows.Forms.Label()
        Me.lblLineName6 = New System.Windows.Forms.Label()
        Me.lblLineName7 = New System.Windows.Forms.Label()
        Me.lblLineName8 = New System.Windows.Forms.Label()
        Me.lblLineName9 = New System.Windows.Forms.Label()
        Me.lblLineName10 = New System.Windows.Forms.Label()
        Me.lblLineName11 = New System.Windows.Forms.Label()
        Me.lblLineName12 = New System.Windows.Forms.Label()
        Me.lblLineName16 = New System.Windows.Forms.Label()
        Me.lblLineName13 = New System.Windows.Forms.Label()
        Me.lblLineName15 = New System.Windows.Forms.Label()
        Me.lblLineName17 = New System.Windows.Forms.Label()
        Me.lblLineName19 = New System.Windows.Forms.Label()
        Me.lblUnits1 = New System.Windows.Forms.Label()
        Me.lblUnits3 = New System.Windows.Forms.Label()
        Me.lblUnits13 = New System.Windows.Forms.Label()
        Me.lblUnits10 = New System.Windows.Forms.Label()
        Me.lblUnits12 = New System.Windows.Forms.Label()
        Me.lblUnits14 = New System.Windows.Forms.Label()
        Me.lblUnits16 = New System.Windows.Forms.Label()
        Me.lblUnits17 = New System.Windows.Forms.Label()
        Me.lblLineName5 = New System.Windows.Forms.Label()
        Me.lblUnits4 = New System.Windows.Forms.Label()
        Me.lblUnits5 = New System.Windows.Forms.Label()
        Me.lblUnits6 = New System.Windows.Forms.Label()
        Me.lblUnits7 = New System.Windows.Forms.Label()
        Me.lblUnits8 = New System.Windows.Forms.Label()
        Me.lblUnits9 = New System.Windows.Forms.Label()
        Me.fraLineNames = New System.Windows.Forms.Panel()
        Me.cmdRegimes = New System.Windows.Forms.Button()
        Me.cmdPrintRep = New System.Windows.Forms.Button()
        Me.cmdPrintRes = New System.Windows.Forms.Button()
        Me.cmdComment = New System.Windows.Forms.Button()
        Me.txtTrayNumber0 = New System.Windows.Forms.TextBox()
        Me.txtDescription0 = New System.Windows.Forms.TextBox()
        Me.txtZoneName0 = New System.Windows.Forms.TextBox()
        Me.btnWarning0 = New System.Windows.Forms.Button()
        Me.lblEq13Flood0 = New System.Windows.Forms.Label()
        Me.lblUnitReference0 = New System.Windows.Forms.Label()
        Me.lblTurndown0 = New System.Windows.Forms.Label()
        Me.lblSystemLimit0 = New System.Windows.Forms.Label()
        Me.lblBlowRating0 = New System.Windows.Forms.Label()
        Me.lblResidenceTime0 = New System.Windows.Forms.Label()
        Me.lblHeadLoss0 = New System.Windows.Forms.Label()
        Me.lblPctDcmBackup0 = New System.Windows.Forms.Label()
        Me.lblCrest0 = New System.Windows.Forms.Label()
        Me.lblWeirLoad0 = New System.Windows.Forms.Label()
        Me.btnTriton = New System.Windows.Forms.Button()
        Me.btnSF = New System.Windows.Forms.Button()
        Me.btnUF = New System.Windows.Forms.Button()
        Me.txtDisclaimer = New System.Windows.Forms.TextBox()
        Me.mnuHelpContents = New System.Windows.Forms.MenuItem()
        Me.mnuHelpOffices = New System.Windows.Forms.MenuItem()
        Me.mnuHelpAssistance = New System.Windows.Forms.MenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsEnglish = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsMetric = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsDefault = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsCustom = New System.Windows.Forms.MenuItem()
        Me.mnuWindowLoadings = New System.Windows.Forms.MenuItem()
        Me.mnuWindowTrayDesign = New System.Windows.Forms.MenuItem()
        Me.mnuWindowPacking = New System.Windows.Forms.MenuItem()
        Me.mnuNewCase = New System.Windows.Forms.MenuItem()
        Me.mnuOpenCase = New System.Windows.Forms.MenuItem()
        Me.mnuSave = New System.Windows.Forms.MenuItem()
        Me.mnuSaveCaseAs = New System.Windows.Forms.MenuItem()
        Me.mnuSelectPrinter = New System.Windows.Forms.MenuItem()
        Me.mnuPreviewMain = New System.Windows.Forms.MenuItem()
        Me.mnuPreviewTrayDesign = New System.Windows.Forms.MenuItem()
        Me.mnuPreviewTrayResults = New System.Windows.Forms.MenuItem()
        Me.mnuPrintMain = New System.Windows.Forms.MenuItem()
        Me.mnuPrintTrayDesign = New System.Windows.Forms.MenuItem()
        Me.mnuPrintTrayResults = New System.Windows.Forms.MenuItem()
        Me.mnuSavedFile1 = New System.Windows.Forms.MenuItem()
        Me.mnuSavedFile2 = New System.Windows.Forms.MenuItem()
        Me.mnuSavedFile3 = New System.Windows.Forms.MenuItem()
        Me.mnuSavedFile4 = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.fraMinMax = New System.Windows.Forms.GroupBox()
        Me.btnMax = New System.Windows.Forms.Button()
        Me.btnDes = New System.Windows.Forms.Button()
        Me.btnMin = New System.Windows.Forms.Button()
        Me.mnuWindowMain = New System.Windows.Forms.MenuItem()
        Me.mnuWindow = New System.Windows.Forms.MenuItem()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblUnits20 = New System.Windows.Forms.Label()
        Me.lblMaxDcmLoading0 = New System.Windows.Forms.Label()
        Me.lblMaxDcmLoading1 = New System.Windows.Forms.Label()
        Me.lblMaxDcmLoading2 = New System.Windows.Forms.Label()
        Me.lblMaxDcmLoading3 = New System.Windows.Forms.Label()
        Me.lblMaxDcmLoading4 = New System.Windows.Forms.Label()
        Me.lblLineName18 = New System.Windows.Forms.Label()
        Me.txtZoneName3 = New System.Windows.Forms.TextBox()
        Me.btnWarning3 = New System.Windows.Forms.Button()
        Me.lblEq13Flood3 = New System.Windows.Forms.Label()
        Me.lblUnitReference3 = New System.Windows.Forms.Label()
        Me.lblTurndown3 = New System.Windows.Forms.Label()
        Me.lblSystemLimit3 = New System.Windows.Forms.Label()
        Me.lblBlowRating3 = New System.Windows.Forms.Label()
        Me.lblResidenceTime3 = New System.Windows.Forms.Label()
        Me.lblHeadLoss3 = New System.Windows.Forms.Label()
        Me.lblPctDcmBackup3 = New System.Windows.Forms.Label()
        Me.lblCrest3 = New System.Windows.Forms.Label()
        Me.lblWeirLoad3 = New System.Windows.Forms.Label()
        Me.lblCFactor3 = New System.Windows.Forms.Label()
        Me.lblPressureDropAbs3 = New System.Windows.Forms.Label()
        Me.lblPressureDrop3 = New System.Windows.Forms.Label()
        Me.lblDryDP3 = New System.Windows.Forms.Label()
        Me.lblDcmExitVelocity3 = New System.Windows.Forms.Label()
        Me.lblDcmBackup3 = New System.Windows.Forms.Label()
        Me.lblDcmFlood3 = New System.Windows.Forms.Label()
        Me.lblCapacity3 = New System.Windows.Forms.Label()
        Me.lblColumnID3 = New System.Windows.Forms.Label()
        Me.pnlLoad3 = New System.Windows.Forms.Panel()
        Me.txtTrayNumber4 = New System.Windows.Forms.TextBox()
        Me.txtDescription4 = New System.Windows.Forms.TextBox()
        Me.txtZoneName4 = New System.Windows.Forms.TextBox()
        Me.btnWarning4 = New System.Windows.Forms.Button()
        Me.lblEq13Flood4 = New System.Windows.Forms.Label()
        Me.lblUnitReference4 = New System.Windows.Forms.Label()
        Me.lblTurndown4 = New System.Windows.Forms.Label()
        Me.lblSystemLimit4 = New System.Windows.Forms.Label()
        Me.lblBlowRating4 = New System.Windows.Forms.Label()
        Me.lblResidenceTime4 = New System.Windows.Forms.Label()
        Me.lblHeadLoss4 = New System.Windows.Forms.Label()
        Me.lblPctDcmBackup4 = New System.Windows.Forms.Label()
        Me.lblCrest4 = New System.Windows.Forms.Label()
        Me.lblWeirLoad4 = New System.Windows.Forms.Label()
        Me.lblCFactor4 = New System.Windows.Forms.Label()
        Me.lblPressureDropAbs4 = New System.Windows.Forms.Label()
        Me.lblPressureDrop4 = New System.Windows.Forms.Label()
        Me.lblDryDP4 = New System.Windows.Forms.Label()
        Me.lblDcmExitVelocity4 = New System.Windows.Forms.Label()
        Me.lblDcmBackup4 = New System.Windows.Forms.Label()
        Me.lblDcmFlood4 = New System.Windows.Forms.Label()
        Me.lblCapacity4 = New System.Windows.Forms.Label()
        Me.lblColumnID4 = New System.Windows.Forms.Label()
        Me.pnlLoad4 = New System.Windows.Forms.Panel()
        Me.lblLineName23 = New System.Windows.Forms.Label()
        Me.fraMaxFrac = New System.Windows.Forms.Panel()
        Me.lblLineName2 = New System.Windows.Forms.Label()
        Me.lblLineName1 = New System.Windows.Forms.Label()
        Me.lblLineName0 = New System.Windows.Forms.Label()
        Me._mnuFile_2 = New System.Windows.Forms.MenuItem()
        Me._mnuFile_4 = New System.Windows.Forms.MenuItem()
        Me._mnuFile_7 = New System.Windows.Forms.MenuItem()
        Me._mnuFile_11 = New System.Windows.Forms.MenuItem()
        Me._mnuFile_16 = New System.Windows.Forms.MenuItem()
        Me.mnuFileMain = New System.Windows.Forms.MenuItem()
        Me._mnuUnits_4 = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsMain = New System.Windows.Forms.MenuItem()
        Me._mnuWindow_2 = New System.Windows.Forms.MenuItem()
        Me._mnuWindow_4 = New System.Windows.Forms.MenuItem()
        Me._mnuWindow_6 = New System.Windows.Forms.MenuItem()
        Me._mnuHelp_2 = New System.Windows.Forms.MenuItem()
        Me._mnuHelp_5 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpMain = New System.Windows.Forms.MenuItem()
        Me.lblT352 = New System.Windows.Forms.Label()
        Me.lblT336 = New System.Windows.Forms.Label()
        Me.lblT320 = New System.Windows.Forms.Label()
        Me.lblMinMax = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuLine5 = New System.Windows.Forms.MenuItem()
        Me.mnuLicense = New System.Windows.Forms.MenuItem()
        Me.mnuSchool = New System.Windows.Forms.MenuItem()
        Me.mnuKGWebSite = New System.Windows.Forms.MenuItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuWindowMeshpad = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileMain, Me.mnuUnitsMain, Me.mnuWindow, Me.mnuHelpMain})
        Me.mnuFileMain.Index = 0
        Me.mnuFileMain.Text = "&File"
        Me.mnuUnitsMain.Index = 1
        Me.mnuUnitsMain.Text = "&Units"
        Me.mnuWindow.Index = 2
        Me.mnuWindow.Text = "&Window"
        Me.mnuHelpMain.Index = 3
        Me.mnuHelpMain.Text = "&Help"
        '
        'mnuFileMain
        '
        Me.mnuFileMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewCase, Me._mnuFile_2, Me.mnuOpenCase, Me._mnuFile_4, Me.mnuSave, Me.mnuSaveCaseAs, Me._mnuFile_7, Me.mnuSelectPrinter, Me.mnuPreviewMain, Me.mnuPrintMain, Me._mnuFile_11, Me.mnuSavedFile1, Me.mnuSavedFile2, Me.mnuSavedFile3, Me.mnuSavedFile4, Me._mnuFile_16, Me.mnuExit})
        Me.mnuNewCase.Index = 0
        Me.mnuNewCase.Text = "&New Case"
        Me._mnuFile_2.Index = 1
        Me._mnuFile_2.Text = "-"
        Me.mnuOpenCase.Index = 2
        Me.mnuOpenCase.Text = "&Open Case"
        Me._mnuFile_4.Index = 3
        Me._mnuFile_4.Text = "-"
        Me.mnuSave.Index = 4
        Me.mnuSave.Text = "&Save Case"
        Me.mnuSaveCaseAs.Index = 5
        Me.mnuSaveCaseAs.Text = "Save Case &As.."
        Me._mnuFile_7.Index = 6
        Me._mnuFile_7.Text = "-"
        Me.mnuSelectPrinter.Index = 7
        Me.mnuSelectPrinter.Text = "Se&lect Printer"
        Me.mnuPreviewMain.Index = 8
        Me.mnuPreviewMain.Text = "Print Pre&view"
        Me.mnuPrintMain.Index = 9
        Me.mnuPrintMain.Text = "&Print"
        Me._mnuFile_11.Index = 10
        Me._mnuFile_11.Text = "-"
        Me.mnuSavedFile1.Index = 11
        Me.mnuSavedFile1.Text = "&1"
        Me.mnuSavedFile2.Index = 12
        Me.mnuSavedFile2.Text = "&2"
        Me.mnuSavedFile3.Index = 13
        Me.mnuSavedFile3.Text = "&3"
        Me.mnuSavedFile4.Index = 14
        Me.mnuSavedFile4.Text = "&4"
        Me._mnuFile_16.Index = 15
        Me._mnuFile_16.Text = "-"
        Me.mnuExit.Index = 16
        Me.mnuExit.Text = "E&xit"
        '
        'mnuPreviewMain
        '
        Me.mnuPreviewMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPreviewTrayDesign, Me.mnuPreviewTrayResults})
        Me.mnuPreviewTrayDesign.Index = 0
        Me.mnuPreviewTrayDesign.Text = "&Final Report"
        Me.mnuPreviewTrayResults.Index = 1
        Me.mnuPreviewTrayResults.Text = "&Results"
        '
        'mnuPrintMain
        '
        Me.mnuPrintMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPrintTrayDesign, Me.mnuPrintTrayResults})
        Me.mnuPrintTrayDesign.Index = 0
        Me.mnuPrintTrayDesign.Text = "&Final Report"
        Me.mnuPrintTrayResults.Index = 1
        Me.mnuPrintTrayResults.Text = "&Results"
        '
        'mnuUnitsMain
        '
        Me.mnuUnitsMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUnitsEnglish, Me.mnuUnitsMetric, Me.mnuUnitsDefault, Me._mnuUnits_4, Me.mnuUnitsCustom})
        Me.mnuUnitsEnglish.Index = 0
        Me.mnuUnitsEnglish.Text = "&English"
        Me.mnuUnitsMetric.Index = 1
        Me.mnuUnitsMetric.Text = "&Metric"
        Me.mnuUnitsDefault.Index = 2
        Me.mnuUnitsDefault.Text = "&Default"
        Me._mnuUnits_4.Index = 3
        Me._mnuUnits_4.Text = "-"
        Me.mnuUnitsCustom.Index = 4
        Me.mnuUnitsCustom.Text = "&Custom"
        '
        'mnuWindow
        '
        Me.mnuWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWindowMain, Me._mnuWindow_2, Me.mnuWindowLoadings, Me._mnuWindow_4, Me.mnuWindowTrayDesign, Me._mnuWindow_6, Me.mnuWindowPacking, Me.MenuItem2, Me.mnuWindowMeshpad})
        Me.mnuWindowMain.Index = 0
        Me.mnuWindowMain.Text = "&Main"
        Me._mnuWindow_2.Index = 1
        Me._mnuWindow_2.Text = "-"
        Me.mnuWindowLoadings.Index = 2
        Me.mnuWindowLoadings.Text = "&Loadings"
        Me._mnuWindow_4.Index = 3
        Me._mnuWindow_4.Text = "-"
        Me.mnuWindowTrayDesign.Index = 4
        Me.mnuWindowTrayDesign.Text = "&Tray Design"
        Me._mnuWindow_6.Index = 5
        Me._mnuWindow_6.Text = "-"
        Me.mnuWindowPacking.Index = 6
        Me.mnuWindowPacking.Text = "&Packing Design"
        Me.MenuItem2.Index = 7
        Me.MenuItem2.Text = "-"
        Me.mnuWindowMeshpad.Index = 8
        Me.mnuWindowMeshpad.Text = "&Meshpad Design"
        '
        'mnuHelpMain
        '
        Me.mnuHelpMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpContents, Me._mnuHelp_2, Me.mnuKGWebSite, Me.mnuHelpOffices, Me.mnuHelpAssistance, Me.mnuSchool, Me._mnuHelp_5, Me.mnuHelpAbout, Me.mnuLine5, Me.mnuLicense})
        Me.mnuHelpContents.Index = 0
        Me.mnuHelpContents.Text = "&Contents"
        Me._mnuHelp_2.Index = 1
        Me._mnuHelp_2.Text = "-"
        Me.mnuKGWebSite.Index = 2
        Me.mnuKGWebSite.Text = "Web Site"
        Me.mnuHelpOffices.Index = 3
        Me.mnuHelpOffices.Text = "&Regional Sales Offices"
        Me.mnuHelpAssistance.Index = 4
        Me.mnuHelpAssistance.Text = "&Technical Assistance"
        Me.mnuSchool.Index = 5
        Me.mnuSchool.Text = "&Mass Transfer School"
        Me._mnuHelp_5.Index = 6
        Me._mnuHelp_5.Text = "-"
        Me.mnuHelpAbout.Index = 7
        Me.mnuHelpAbout.Text = "&About"
        Me.mnuLine5.Index = 8
        Me.mnuLine5.Text = "-"
        Me.mnuLicense.Index = 9
        Me.mnuLicense.Text = "&License Agreement"
        '
        'fraLineNames
        '
        Me.fraLineNames.Location = New System.Drawing.Point(4, 4)
        Me.fraLineNames.Name = "fraLineNames"
        Me.fraLineNames.Size = New System.Drawing.Size(220, 388)
        '
        'lblLineName0
        '
        Me.lblLineName0.Location = New System.Drawing.Point(2, 0)
        Me.lblLineName0.Name = "lblLineName0"
        Me.lblLineName0.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName0.Text = "Zone"
        Me.fraLineNames.Controls.Add(Me.lblLineName0)
        '
        'lblLineName1
        '
        Me.lblLineName1.Location = New System.Drawing.Point(2, 16)
        Me.lblLineName1.Name = "lblLineName1"
        Me.lblLineName1.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName1.Text = "Description"
        Me.fraLineNames.Controls.Add(Me.lblLineName1)
        '
        'lblLineName2
        '
        Me.lblLineName2.Location = New System.Drawing.Point(2, 32)
        Me.lblLineName2.Name = "lblLineName2"
        Me.lblLineName2.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName2.Text = "Tray Number"
        Me.fraLineNames.Controls.Add(Me.lblLineName2)
        '
        'lblLineName3
        '
        Me.lblLineName3.Location = New System.Drawing.Point(2, 48)
        Me.lblLineName3.Name = "lblLineName3"
        Me.lblLineName3.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName3.Text = "% Jet Flood"
        Me.fraLineNames.Controls.Add(Me.lblLineName3)
        '
        'lblLineName4
        '
        Me.lblLineName4.Location = New System.Drawing.Point(2, 64)
        Me.lblLineName4.Name = "lblLineName4"
        Me.lblLineName4.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName4.Text = "% Downcomer Flood"
        Me.fraLineNames.Controls.Add(Me.lblLineName4)
        '
        'lblLineName5
        '
        Me.lblLineName5.Location = New System.Drawing.Point(2, 80)
        Me.lblLineName5.Name = "lblLineName5"
        Me.lblLineName5.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName5.Text = "Downcomer Backup"
        Me.fraLineNames.Controls.Add(Me.lblLineName5)
        '
        'lblLineName6
        '
        Me.lblLineName6.Location = New System.Drawing.Point(2, 96)
        Me.lblLineName6.Name = "lblLineName6"
        Me.lblLineName6.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName6.Text = "Downcomer Velocity"
        Me.fraLineNames.Controls.Add(Me.lblLineName6)
        '
        'lblLineName7
        '
        Me.lblLineName7.Location = New System.Drawing.Point(2, 112)
        Me.lblLineName7.Name = "lblLineName7"
        Me.lblLineName7.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName7.Text = "Dry DP"
        Me.fraLineNames.Controls.Add(Me.lblLineName7)
        '
        'lblLineName8
        '
        Me.lblLineName8.Location = New System.Drawing.Point(2, 128)
        Me.lblLineName8.Name = "lblLineName8"
        Me.lblLineName8.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName8.Text = "Pressure Drop"
        Me.fraLineNames.Controls.Add(Me.lblLineName8)
        '
        'lblLineName9
        '
        Me.lblLineName9.Location = New System.Drawing.Point(2, 144)
        Me.lblLineName9.Name = "lblLineName9"
        Me.lblLineName9.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName9.Text = "Absolute Pressure Drop"
        Me.fraLineNames.Controls.Add(Me.lblLineName9)
        '
        'lblLineName10
        '
        Me.lblLineName10.Location = New System.Drawing.Point(2, 160)
        Me.lblLineName10.Name = "lblLineName10"
        Me.lblLineName10.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName10.Text = "C-Factor"
        Me.fraLineNames.Controls.Add(Me.lblLineName10)
        '
        'lblLineName11
        '
        Me.lblLineName11.Location = New System.Drawing.Point(2, 176)
        Me.lblLineName11.Name = "lblLineName11"
        Me.lblLineName11.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName11.Text = "Weir Load"
        Me.fraLineNames.Controls.Add(Me.lblLineName11)
        '
        'lblLineName12
        '
        Me.lblLineName12.Location = New System.Drawing.Point(2, 192)
        Me.lblLineName12.Name = "lblLineName12"
        Me.lblLineName12.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName12.Text = "Height Over Weir"
        Me.fraLineNames.Controls.Add(Me.lblLineName12)
        '
        'lblLineName13
        '
        Me.lblLineName13.Location = New System.Drawing.Point(2, 208)
        Me.lblLineName13.Name = "lblLineName13"
        Me.lblLineName13.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName13.Text = "% Downcomer Backup"
        Me.fraLineNames.Controls.Add(Me.lblLineName13)
        '
        'lblLineName14
        '
        Me.lblLineName14.Location = New System.Drawing.Point(2, 224)
        Me.lblLineName14.Name = "lblLineName14"
        Me.lblLineName14.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName14.Text = "Tray Head Loss"
        Me.fraLineNames.Controls.Add(Me.lblLineName14)
        '
        'lblLineName15
        '
        Me.lblLineName15.Location = New System.Drawing.Point(2, 240)
        Me.lblLineName15.Name = "lblLineName15"
        Me.lblLineName15.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName15.Text = "Residence Time"
        Me.fraLineNames.Controls.Add(Me.lblLineName15)
        '
        'lblLineName16
        '
        Me.lblLineName16.Location = New System.Drawing.Point(2, 256)
        Me.lblLineName16.Name = "lblLineName16"
        Me.lblLineName16.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName16.Text = "Blow Rating"
        Me.fraLineNames.Controls.Add(Me.lblLineName16)
        '
        'lblLineName17
        '
        Me.lblLineName17.Location = New System.Drawing.Point(2, 272)
        Me.lblLineName17.Name = "lblLineName17"
        Me.lblLineName17.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName17.Text = "System Limit"
        Me.fraLineNames.Controls.Add(Me.lblLineName17)
        '
        'lblLineName18
        '
        Me.lblLineName18.Location = New System.Drawing.Point(2, 288)
        Me.lblLineName18.Name = "lblLineName18"
        Me.lblLineName18.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName18.Text = "Max Downcomer Loading"
        Me.fraLineNames.Controls.Add(Me.lblLineName18)
        '
        'lblLineName19
        '
        Me.lblLineName19.Location = New System.Drawing.Point(2, 304)
        Me.lblLineName19.Name = "lblLineName19"
        Me.lblLineName19.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName19.Text = ""
        Me.fraLineNames.Controls.Add(Me.lblLineName19)
        '
        'lblLineName20
        '
        Me.lblLineName20.Location = New System.Drawing.Point(2, 320)
        Me.lblLineName20.Name = "lblLineName20"
        Me.lblLineName20.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName20.Text = "Turndown"
        Me.fraLineNames.Controls.Add(Me.lblLineName20)
        '
        'lblLineName21
        '
        Me.lblLineName21.Location = New System.Drawing.Point(2, 336)
        Me.lblLineName21.Name = "lblLineName21"
        Me.lblLineName21.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName21.Text = "Unit Reference"
        Me.fraLineNames.Controls.Add(Me.lblLineName21)
        '
        'lblLineName22
        '
        Me.lblLineName22.Location = New System.Drawing.Point(2, 352)
        Me.lblLineName22.Name = "lblLineName22"
        Me.lblLineName22.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName22.Text = "Equation 13"
        Me.fraLineNames.Controls.Add(Me.lblLineName22)
        '
        'lblLineName23
        '
        Me.lblLineName23.Location = New System.Drawing.Point(2, 368)
        Me.lblLineName23.Name = "lblLineName23"
        Me.lblLineName23.Size = New System.Drawing.Size(150, 16)
        Me.lblLineName23.Text = ""
        Me.fraLineNames.Controls.Add(Me.lblLineName23)
        '
        'lblUnits0
        '
        Me.lblUnits0.Location = New System.Drawing.Point(154, 48)
        Me.lblUnits0.Name = "lblUnits0"
        Me.lblUnits0.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits0)
        '
        'lblUnits1
        '
        Me.lblUnits1.Location = New System.Drawing.Point(154, 64)
        Me.lblUnits1.Name = "lblUnits1"
        Me.lblUnits1.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits1)
        '
        'lblUnits2
        '
        Me.lblUnits2.Location = New System.Drawing.Point(154, 80)
        Me.lblUnits2.Name = "lblUnits2"
        Me.lblUnits2.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits2)
        '
        'lblUnits3
        '
        Me.lblUnits3.Location = New System.Drawing.Point(154, 96)
        Me.lblUnits3.Name = "lblUnits3"
        Me.lblUnits3.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits3)
        '
        'lblUnits4
        '
        Me.lblUnits4.Location = New System.Drawing.Point(154, 112)
        Me.lblUnits4.Name = "lblUnits4"
        Me.lblUnits4.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits4)
        '
        'lblUnits5
        '
        Me.lblUnits5.Location = New System.Drawing.Point(154, 128)
        Me.lblUnits5.Name = "lblUnits5"
        Me.lblUnits5.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits5)
        '
        'lblUnits6
        '
        Me.lblUnits6.Location = New System.Drawing.Point(154, 144)
        Me.lblUnits6.Name = "lblUnits6"
        Me.lblUnits6.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits6)
        '
        'lblUnits7
        '
        Me.lblUnits7.Location = New System.Drawing.Point(154, 160)
        Me.lblUnits7.Name = "lblUnits7"
        Me.lblUnits7.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits7)
        '
        'lblUnits8
        '
        Me.lblUnits8.Location = New System.Drawing.Point(154, 176)
        Me.lblUnits8.Name = "lblUnits8"
        Me.lblUnits8.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits8)
        '
        'lblUnits9
        '
        Me.lblUnits9.Location = New System.Drawing.Point(154, 192)
        Me.lblUnits9.Name = "lblUnits9"
        Me.lblUnits9.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits9)
        '
        'lblUnits10
        '
        Me.lblUnits10.Location = New System.Drawing.Point(154, 208)
        Me.lblUnits10.Name = "lblUnits10"
        Me.lblUnits10.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits10)
        '
        'lblUnits11
        '
        Me.lblUnits11.Location = New System.Drawing.Point(154, 224)
        Me.lblUnits11.Name = "lblUnits11"
        Me.lblUnits11.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits11)
        '
        'lblUnits12
        '
        Me.lblUnits12.Location = New System.Drawing.Point(154, 240)
        Me.lblUnits12.Name = "lblUnits12"
        Me.lblUnits12.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits12)
        '
        'lblUnits13
        '
        Me.lblUnits13.Location = New System.Drawing.Point(154, 256)
        Me.lblUnits13.Name = "lblUnits13"
        Me.lblUnits13.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits13)
        '
        'lblUnits14
        '
        Me.lblUnits14.Location = New System.Drawing.Point(154, 272)
        Me.lblUnits14.Name = "lblUnits14"
        Me.lblUnits14.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits14)
        '
        'lblUnits16
        '
        Me.lblUnits16.Location = New System.Drawing.Point(154, 304)
        Me.lblUnits16.Name = "lblUnits16"
        Me.lblUnits16.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits16)
        '
        'lblUnits17
        '
        Me.lblUnits17.Location = New System.Drawing.Point(154, 320)
        Me.lblUnits17.Name = "lblUnits17"
        Me.lblUnits17.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits17)
        '
        'lblUnits18
        '
        Me.lblUnits18.Location = New System.Drawing.Point(154, 336)
        Me.lblUnits18.Name = "lblUnits18"
        Me.lblUnits18.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits18)
        '
        'lblUnits19
        '
        Me.lblUnits19.Location = New System.Drawing.Point(154, 352)
        Me.lblUnits19.Name = "lblUnits19"
        Me.lblUnits19.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits19)
        '
        'lblUnits20
        '
        Me.lblUnits20.Location = New System.Drawing.Point(154, 368)
        Me.lblUnits20.Name = "lblUnits20"
        Me.lblUnits20.Size = New System.Drawing.Size(64, 16)
        Me.fraLineNames.Controls.Add(Me.lblUnits20)
        '
        'pnlLoad0
        '
        Me.pnlLoad0.Location = New System.Drawing.Point(228, 4)
        Me.pnlLoad0.Name = "pnlLoad0"
        Me.pnlLoad0.Size = New System.Drawing.Size(124, 420)
        '
        'txtZoneName0
        '
        Me.txtZoneName0.Location = New System.Drawing.Point(2, 0)
        Me.txtZoneName0.Name = "txtZoneName0"
        Me.txtZoneName0.Size = New System.Drawing.Size(118, 16)
        Me.txtZoneName0.TabIndex = 1
        Me.txtZoneName0.Tag = "0"
        Me.pnlLoad0.Controls.Add(Me.txtZoneName0)
        '
        'txtDescription0
        '
        Me.txtDescription0.Location = New System.Drawing.Point(2, 16)
        Me.txtDescription0.Name = "txtDescription0"
        Me.txtDescription0.Size = New System.Drawing.Size(118, 16)
        Me.txtDescription0.TabIndex = 2
        Me.txtDescription0.Tag = "0"
        Me.pnlLoad0.Controls.Add(Me.txtDescription0)
        '
        'txtTrayNumber0
        '
        Me.txtTrayNumber0.Location = New System.Drawing.Point(2, 32)
        Me.txtTrayNumber0.Name = "txtTrayNumber0"
        Me.txtTrayNumber0.Size = New System.Drawing.Size(118, 16)
        Me.txtTrayNumber0.TabIndex = 3
        Me.txtTrayNumber0.Tag = "0"
        Me.pnlLoad0.Controls.Add(Me.txtTrayNumber0)
        '
        'lblCapacity0
        '
        Me.lblCapacity0.Location = New System.Drawing.Point(2, 48)
        Me.lblCapacity0.Name = "lblCapacity0"
        Me.lblCapacity0.Size = New System.Drawing.Size(118, 16)
        Me.lblCapacity0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblCapacity0)
        '
        'lblDcmFlood0
        '
        Me.lblDcmFlood0.Location = New System.Drawing.Point(2, 64)
        Me.lblDcmFlood0.Name = "lblDcmFlood0"
        Me.lblDcmFlood0.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmFlood0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblDcmFlood0)
        '
        'lblDcmBackup0
        '
        Me.lblDcmBackup0.Location = New System.Drawing.Point(2, 80)
        Me.lblDcmBackup0.Name = "lblDcmBackup0"
        Me.lblDcmBackup0.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmBackup0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblDcmBackup0)
        '
        'lblDcmExitVelocity0
        '
        Me.lblDcmExitVelocity0.Location = New System.Drawing.Point(2, 96)
        Me.lblDcmExitVelocity0.Name = "lblDcmExitVelocity0"
        Me.lblDcmExitVelocity0.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmExitVelocity0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblDcmExitVelocity0)
        '
        'lblDryDP0
        '
        Me.lblDryDP0.Location = New System.Drawing.Point(2, 112)
        Me.lblDryDP0.Name = "lblDryDP0"
        Me.lblDryDP0.Size = New System.Drawing.Size(118, 16)
        Me.lblDryDP0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblDryDP0)
        '
        'lblPressureDrop0
        '
        Me.lblPressureDrop0.Location = New System.Drawing.Point(2, 128)
        Me.lblPressureDrop0.Name = "lblPressureDrop0"
        Me.lblPressureDrop0.Size = New System.Drawing.Size(118, 16)
        Me.lblPressureDrop0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblPressureDrop0)
        '
        'lblPressureDropAbs0
        '
        Me.lblPressureDropAbs0.Location = New System.Drawing.Point(2, 144)
        Me.lblPressureDropAbs0.Name = "lblPressureDropAbs0"
        Me.lblPressureDropAbs0.Size = New System.Drawing.Size(118, 16)
        Me.lblPressureDropAbs0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblPressureDropAbs0)
        '
        'lblCFactor0
        '
        Me.lblCFactor0.Location = New System.Drawing.Point(2, 160)
        Me.lblCFactor0.Name = "lblCFactor0"
        Me.lblCFactor0.Size = New System.Drawing.Size(118, 16)
        Me.lblCFactor0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblCFactor0)
        '
        'lblWeirLoad0
        '
        Me.lblWeirLoad0.Location = New System.Drawing.Point(2, 176)
        Me.lblWeirLoad0.Name = "lblWeirLoad0"
        Me.lblWeirLoad0.Size = New System.Drawing.Size(118, 16)
        Me.lblWeirLoad0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblWeirLoad0)
        '
        'lblCrest0
        '
        Me.lblCrest0.Location = New System.Drawing.Point(2, 192)
        Me.lblCrest0.Name = "lblCrest0"
        Me.lblCrest0.Size = New System.Drawing.Size(118, 16)
        Me.lblCrest0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblCrest0)
        '
        'lblPctDcmBackup0
        '
        Me.lblPctDcmBackup0.Location = New System.Drawing.Point(2, 208)
        Me.lblPctDcmBackup0.Name = "lblPctDcmBackup0"
        Me.lblPctDcmBackup0.Size = New System.Drawing.Size(118, 16)
        Me.lblPctDcmBackup0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblPctDcmBackup0)
        '
        'lblHeadLoss0
        '
        Me.lblHeadLoss0.Location = New System.Drawing.Point(2, 224)
        Me.lblHeadLoss0.Name = "lblHeadLoss0"
        Me.lblHeadLoss0.Size = New System.Drawing.Size(118, 16)
        Me.lblHeadLoss0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblHeadLoss0)
        '
        'lblResidenceTime0
        '
        Me.lblResidenceTime0.Location = New System.Drawing.Point(2, 240)
        Me.lblResidenceTime0.Name = "lblResidenceTime0"
        Me.lblResidenceTime0.Size = New System.Drawing.Size(118, 16)
        Me.lblResidenceTime0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblResidenceTime0)
        '
        'lblBlowRating0
        '
        Me.lblBlowRating0.Location = New System.Drawing.Point(2, 256)
        Me.lblBlowRating0.Name = "lblBlowRating0"
        Me.lblBlowRating0.Size = New System.Drawing.Size(118, 16)
        Me.lblBlowRating0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblBlowRating0)
        '
        'lblSystemLimit0
        '
        Me.lblSystemLimit0.Location = New System.Drawing.Point(2, 272)
        Me.lblSystemLimit0.Name = "lblSystemLimit0"
        Me.lblSystemLimit0.Size = New System.Drawing.Size(118, 16)
        Me.lblSystemLimit0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblSystemLimit0)
        '
        'lblMaxDcmLoading0
        '
        Me.lblMaxDcmLoading0.Location = New System.Drawing.Point(2, 288)
        Me.lblMaxDcmLoading0.Name = "lblMaxDcmLoading0"
        Me.lblMaxDcmLoading0.Size = New System.Drawing.Size(118, 16)
        Me.lblMaxDcmLoading0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblMaxDcmLoading0)
        '
        'lblTurndown0
        '
        Me.lblTurndown0.Location = New System.Drawing.Point(2, 320)
        Me.lblTurndown0.Name = "lblTurndown0"
        Me.lblTurndown0.Size = New System.Drawing.Size(118, 16)
        Me.lblTurndown0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblTurndown0)
        '
        'lblUnitReference0
        '
        Me.lblUnitReference0.Location = New System.Drawing.Point(2, 336)
        Me.lblUnitReference0.Name = "lblUnitReference0"
        Me.lblUnitReference0.Size = New System.Drawing.Size(118, 16)
        Me.lblUnitReference0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblUnitReference0)
        '
        'lblEq13Flood0
        '
        Me.lblEq13Flood0.Location = New System.Drawing.Point(2, 352)
        Me.lblEq13Flood0.Name = "lblEq13Flood0"
        Me.lblEq13Flood0.Size = New System.Drawing.Size(118, 16)
        Me.lblEq13Flood0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblEq13Flood0)
        '
        'lblColumnID0
        '
        Me.lblColumnID0.Location = New System.Drawing.Point(2, 384)
        Me.lblColumnID0.Name = "lblColumnID0"
        Me.lblColumnID0.Size = New System.Drawing.Size(118, 16)
        Me.lblColumnID0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad0.Controls.Add(Me.lblColumnID0)
        '
        'btnWarning0
        '
        Me.btnWarning0.Location = New System.Drawing.Point(2, 400)
        Me.btnWarning0.Name = "btnWarning0"
        Me.btnWarning0.Size = New System.Drawing.Size(118, 18)
        Me.btnWarning0.Text = "Warning"
        Me.btnWarning0.Tag = "0"
        Me.btnWarning0.Visible = False
        Me.pnlLoad0.Controls.Add(Me.btnWarning0)
        '
        'pnlLoad1
        '
        Me.pnlLoad1.Location = New System.Drawing.Point(356, 4)
        Me.pnlLoad1.Name = "pnlLoad1"
        Me.pnlLoad1.Size = New System.Drawing.Size(124, 420)
        '
        'txtZoneName1
        '
        Me.txtZoneName1.Location = New System.Drawing.Point(2, 0)
        Me.txtZoneName1.Name = "txtZoneName1"
        Me.txtZoneName1.Size = New System.Drawing.Size(118, 16)
        Me.txtZoneName1.TabIndex = 4
        Me.txtZoneName1.Tag = "1"
        Me.pnlLoad1.Controls.Add(Me.txtZoneName1)
        '
        'txtDescription1
        '
        Me.txtDescription1.Location = New System.Drawing.Point(2, 16)
        Me.txtDescription1.Name = "txtDescription1"
        Me.txtDescription1.Size = New System.Drawing.Size(118, 16)
        Me.txtDescription1.TabIndex = 5
        Me.txtDescription1.Tag = "1"
        Me.pnlLoad1.Controls.Add(Me.txtDescription1)
        '
        'txtTrayNumber1
        '
        Me.txtTrayNumber1.Location = New System.Drawing.Point(2, 32)
        Me.txtTrayNumber1.Name = "txtTrayNumber1"
        Me.txtTrayNumber1.Size = New System.Drawing.Size(118, 16)
        Me.txtTrayNumber1.TabIndex = 6
        Me.txtTrayNumber1.Tag = "1"
        Me.pnlLoad1.Controls.Add(Me.txtTrayNumber1)
        '
        'lblCapacity1
        '
        Me.lblCapacity1.Location = New System.Drawing.Point(2, 48)
        Me.lblCapacity1.Name = "lblCapacity1"
        Me.lblCapacity1.Size = New System.Drawing.Size(118, 16)
        Me.lblCapacity1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblCapacity1)
        '
        'lblDcmFlood1
        '
        Me.lblDcmFlood1.Location = New System.Drawing.Point(2, 64)
        Me.lblDcmFlood1.Name = "lblDcmFlood1"
        Me.lblDcmFlood1.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmFlood1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblDcmFlood1)
        '
        'lblDcmBackup1
        '
        Me.lblDcmBackup1.Location = New System.Drawing.Point(2, 80)
        Me.lblDcmBackup1.Name = "lblDcmBackup1"
        Me.lblDcmBackup1.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmBackup1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblDcmBackup1)
        '
        'lblDcmExitVelocity1
        '
        Me.lblDcmExitVelocity1.Location = New System.Drawing.Point(2, 96)
        Me.lblDcmExitVelocity1.Name = "lblDcmExitVelocity1"
        Me.lblDcmExitVelocity1.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmExitVelocity1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblDcmExitVelocity1)
        '
        'lblDryDP1
        '
        Me.lblDryDP1.Location = New System.Drawing.Point(2, 112)
        Me.lblDryDP1.Name = "lblDryDP1"
        Me.lblDryDP1.Size = New System.Drawing.Size(118, 16)
        Me.lblDryDP1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblDryDP1)
        '
        'lblPressureDrop1
        '
        Me.lblPressureDrop1.Location = New System.Drawing.Point(2, 128)
        Me.lblPressureDrop1.Name = "lblPressureDrop1"
        Me.lblPressureDrop1.Size = New System.Drawing.Size(118, 16)
        Me.lblPressureDrop1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblPressureDrop1)
        '
        'lblPressureDropAbs1
        '
        Me.lblPressureDropAbs1.Location = New System.Drawing.Point(2, 144)
        Me.lblPressureDropAbs1.Name = "lblPressureDropAbs1"
        Me.lblPressureDropAbs1.Size = New System.Drawing.Size(118, 16)
        Me.lblPressureDropAbs1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblPressureDropAbs1)
        '
        'lblCFactor1
        '
        Me.lblCFactor1.Location = New System.Drawing.Point(2, 160)
        Me.lblCFactor1.Name = "lblCFactor1"
        Me.lblCFactor1.Size = New System.Drawing.Size(118, 16)
        Me.lblCFactor1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblCFactor1)
        '
        'lblWeirLoad1
        '
        Me.lblWeirLoad1.Location = New System.Drawing.Point(2, 176)
        Me.lblWeirLoad1.Name = "lblWeirLoad1"
        Me.lblWeirLoad1.Size = New System.Drawing.Size(118, 16)
        Me.lblWeirLoad1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblWeirLoad1)
        '
        'lblCrest1
        '
        Me.lblCrest1.Location = New System.Drawing.Point(2, 192)
        Me.lblCrest1.Name = "lblCrest1"
        Me.lblCrest1.Size = New System.Drawing.Size(118, 16)
        Me.lblCrest1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblCrest1)
        '
        'lblPctDcmBackup1
        '
        Me.lblPctDcmBackup1.Location = New System.Drawing.Point(2, 208)
        Me.lblPctDcmBackup1.Name = "lblPctDcmBackup1"
        Me.lblPctDcmBackup1.Size = New System.Drawing.Size(118, 16)
        Me.lblPctDcmBackup1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblPctDcmBackup1)
        '
        'lblHeadLoss1
        '
        Me.lblHeadLoss1.Location = New System.Drawing.Point(2, 224)
        Me.lblHeadLoss1.Name = "lblHeadLoss1"
        Me.lblHeadLoss1.Size = New System.Drawing.Size(118, 16)
        Me.lblHeadLoss1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblHeadLoss1)
        '
        'lblResidenceTime1
        '
        Me.lblResidenceTime1.Location = New System.Drawing.Point(2, 240)
        Me.lblResidenceTime1.Name = "lblResidenceTime1"
        Me.lblResidenceTime1.Size = New System.Drawing.Size(118, 16)
        Me.lblResidenceTime1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblResidenceTime1)
        '
        'lblBlowRating1
        '
        Me.lblBlowRating1.Location = New System.Drawing.Point(2, 256)
        Me.lblBlowRating1.Name = "lblBlowRating1"
        Me.lblBlowRating1.Size = New System.Drawing.Size(118, 16)
        Me.lblBlowRating1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblBlowRating1)
        '
        'lblSystemLimit1
        '
        Me.lblSystemLimit1.Location = New System.Drawing.Point(2, 272)
        Me.lblSystemLimit1.Name = "lblSystemLimit1"
        Me.lblSystemLimit1.Size = New System.Drawing.Size(118, 16)
        Me.lblSystemLimit1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblSystemLimit1)
        '
        'lblMaxDcmLoading1
        '
        Me.lblMaxDcmLoading1.Location = New System.Drawing.Point(2, 288)
        Me.lblMaxDcmLoading1.Name = "lblMaxDcmLoading1"
        Me.lblMaxDcmLoading1.Size = New System.Drawing.Size(118, 16)
        Me.lblMaxDcmLoading1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblMaxDcmLoading1)
        '
        'lblTurndown1
        '
        Me.lblTurndown1.Location = New System.Drawing.Point(2, 320)
        Me.lblTurndown1.Name = "lblTurndown1"
        Me.lblTurndown1.Size = New System.Drawing.Size(118, 16)
        Me.lblTurndown1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblTurndown1)
        '
        'lblUnitReference1
        '
        Me.lblUnitReference1.Location = New System.Drawing.Point(2, 336)
        Me.lblUnitReference1.Name = "lblUnitReference1"
        Me.lblUnitReference1.Size = New System.Drawing.Size(118, 16)
        Me.lblUnitReference1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblUnitReference1)
        '
        'lblEq13Flood1
        '
        Me.lblEq13Flood1.Location = New System.Drawing.Point(2, 352)
        Me.lblEq13Flood1.Name = "lblEq13Flood1"
        Me.lblEq13Flood1.Size = New System.Drawing.Size(118, 16)
        Me.lblEq13Flood1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblEq13Flood1)
        '
        'lblColumnID1
        '
        Me.lblColumnID1.Location = New System.Drawing.Point(2, 384)
        Me.lblColumnID1.Name = "lblColumnID1"
        Me.lblColumnID1.Size = New System.Drawing.Size(118, 16)
        Me.lblColumnID1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad1.Controls.Add(Me.lblColumnID1)
        '
        'btnWarning1
        '
        Me.btnWarning1.Location = New System.Drawing.Point(2, 400)
        Me.btnWarning1.Name = "btnWarning1"
        Me.btnWarning1.Size = New System.Drawing.Size(118, 18)
        Me.btnWarning1.Text = "Warning"
        Me.btnWarning1.Tag = "1"
        Me.btnWarning1.Visible = False
        Me.pnlLoad1.Controls.Add(Me.btnWarning1)
        '
        'pnlLoad2
        '
        Me.pnlLoad2.Location = New System.Drawing.Point(484, 4)
        Me.pnlLoad2.Name = "pnlLoad2"
        Me.pnlLoad2.Size = New System.Drawing.Size(124, 420)
        '
        'txtZoneName2
        '
        Me.txtZoneName2.Location = New System.Drawing.Point(2, 0)
        Me.txtZoneName2.Name = "txtZoneName2"
        Me.txtZoneName2.Size = New System.Drawing.Size(118, 16)
        Me.txtZoneName2.TabIndex = 7
        Me.txtZoneName2.Tag = "2"
        Me.pnlLoad2.Controls.Add(Me.txtZoneName2)
        '
        'txtDescription2
        '
        Me.txtDescription2.Location = New System.Drawing.Point(2, 16)
        Me.txtDescription2.Name = "txtDescription2"
        Me.txtDescription2.Size = New System.Drawing.Size(118, 16)
        Me.txtDescription2.TabIndex = 8
        Me.txtDescription2.Tag = "2"
        Me.pnlLoad2.Controls.Add(Me.txtDescription2)
        '
        'txtTrayNumber2
        '
        Me.txtTrayNumber2.Location = New System.Drawing.Point(2, 32)
        Me.txtTrayNumber2.Name = "txtTrayNumber2"
        Me.txtTrayNumber2.Size = New System.Drawing.Size(118, 16)
        Me.txtTrayNumber2.TabIndex = 9
        Me.txtTrayNumber2.Tag = "2"
        Me.pnlLoad2.Controls.Add(Me.txtTrayNumber2)
        '
        'lblCapacity2
        '
        Me.lblCapacity2.Location = New System.Drawing.Point(2, 48)
        Me.lblCapacity2.Name = "lblCapacity2"
        Me.lblCapacity2.Size = New System.Drawing.Size(118, 16)
        Me.lblCapacity2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblCapacity2)
        '
        'lblDcmFlood2
        '
        Me.lblDcmFlood2.Location = New System.Drawing.Point(2, 64)
        Me.lblDcmFlood2.Name = "lblDcmFlood2"
        Me.lblDcmFlood2.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmFlood2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblDcmFlood2)
        '
        'lblDcmBackup2
        '
        Me.lblDcmBackup2.Location = New System.Drawing.Point(2, 80)
        Me.lblDcmBackup2.Name = "lblDcmBackup2"
        Me.lblDcmBackup2.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmBackup2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblDcmBackup2)
        '
        'lblDcmExitVelocity2
        '
        Me.lblDcmExitVelocity2.Location = New System.Drawing.Point(2, 96)
        Me.lblDcmExitVelocity2.Name = "lblDcmExitVelocity2"
        Me.lblDcmExitVelocity2.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmExitVelocity2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblDcmExitVelocity2)
        '
        'lblDryDP2
        '
        Me.lblDryDP2.Location = New System.Drawing.Point(2, 112)
        Me.lblDryDP2.Name = "lblDryDP2"
        Me.lblDryDP2.Size = New System.Drawing.Size(118, 16)
        Me.lblDryDP2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblDryDP2)
        '
        'lblPressureDrop2
        '
        Me.lblPressureDrop2.Location = New System.Drawing.Point(2, 128)
        Me.lblPressureDrop2.Name = "lblPressureDrop2"
        Me.lblPressureDrop2.Size = New System.Drawing.Size(118, 16)
        Me.lblPressureDrop2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblPressureDrop2)
        '
        'lblPressureDropAbs2
        '
        Me.lblPressureDropAbs2.Location = New System.Drawing.Point(2, 144)
        Me.lblPressureDropAbs2.Name = "lblPressureDropAbs2"
        Me.lblPressureDropAbs2.Size = New System.Drawing.Size(118, 16)
        Me.lblPressureDropAbs2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblPressureDropAbs2)
        '
        'lblCFactor2
        '
        Me.lblCFactor2.Location = New System.Drawing.Point(2, 160)
        Me.lblCFactor2.Name = "lblCFactor2"
        Me.lblCFactor2.Size = New System.Drawing.Size(118, 16)
        Me.lblCFactor2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblCFactor2)
        '
        'lblWeirLoad2
        '
        Me.lblWeirLoad2.Location = New System.Drawing.Point(2, 176)
        Me.lblWeirLoad2.Name = "lblWeirLoad2"
        Me.lblWeirLoad2.Size = New System.Drawing.Size(118, 16)
        Me.lblWeirLoad2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblWeirLoad2)
        '
        'lblCrest2
        '
        Me.lblCrest2.Location = New System.Drawing.Point(2, 192)
        Me.lblCrest2.Name = "lblCrest2"
        Me.lblCrest2.Size = New System.Drawing.Size(118, 16)
        Me.lblCrest2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblCrest2)
        '
        'lblPctDcmBackup2
        '
        Me.lblPctDcmBackup2.Location = New System.Drawing.Point(2, 208)
        Me.lblPctDcmBackup2.Name = "lblPctDcmBackup2"
        Me.lblPctDcmBackup2.Size = New System.Drawing.Size(118, 16)
        Me.lblPctDcmBackup2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblPctDcmBackup2)
        '
        'lblHeadLoss2
        '
        Me.lblHeadLoss2.Location = New System.Drawing.Point(2, 224)
        Me.lblHeadLoss2.Name = "lblHeadLoss2"
        Me.lblHeadLoss2.Size = New System.Drawing.Size(118, 16)
        Me.lblHeadLoss2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblHeadLoss2)
        '
        'lblResidenceTime2
        '
        Me.lblResidenceTime2.Location = New System.Drawing.Point(2, 240)
        Me.lblResidenceTime2.Name = "lblResidenceTime2"
        Me.lblResidenceTime2.Size = New System.Drawing.Size(118, 16)
        Me.lblResidenceTime2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblResidenceTime2)
        '
        'lblBlowRating2
        '
        Me.lblBlowRating2.Location = New System.Drawing.Point(2, 256)
        Me.lblBlowRating2.Name = "lblBlowRating2"
        Me.lblBlowRating2.Size = New System.Drawing.Size(118, 16)
        Me.lblBlowRating2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblBlowRating2)
        '
        'lblSystemLimit2
        '
        Me.lblSystemLimit2.Location = New System.Drawing.Point(2, 272)
        Me.lblSystemLimit2.Name = "lblSystemLimit2"
        Me.lblSystemLimit2.Size = New System.Drawing.Size(118, 16)
        Me.lblSystemLimit2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblSystemLimit2)
        '
        'lblMaxDcmLoading2
        '
        Me.lblMaxDcmLoading2.Location = New System.Drawing.Point(2, 288)
        Me.lblMaxDcmLoading2.Name = "lblMaxDcmLoading2"
        Me.lblMaxDcmLoading2.Size = New System.Drawing.Size(118, 16)
        Me.lblMaxDcmLoading2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblMaxDcmLoading2)
        '
        'lblTurndown2
        '
        Me.lblTurndown2.Location = New System.Drawing.Point(2, 320)
        Me.lblTurndown2.Name = "lblTurndown2"
        Me.lblTurndown2.Size = New System.Drawing.Size(118, 16)
        Me.lblTurndown2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblTurndown2)
        '
        'lblUnitReference2
        '
        Me.lblUnitReference2.Location = New System.Drawing.Point(2, 336)
        Me.lblUnitReference2.Name = "lblUnitReference2"
        Me.lblUnitReference2.Size = New System.Drawing.Size(118, 16)
        Me.lblUnitReference2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblUnitReference2)
        '
        'lblEq13Flood2
        '
        Me.lblEq13Flood2.Location = New System.Drawing.Point(2, 352)
        Me.lblEq13Flood2.Name = "lblEq13Flood2"
        Me.lblEq13Flood2.Size = New System.Drawing.Size(118, 16)
        Me.lblEq13Flood2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblEq13Flood2)
        '
        'lblColumnID2
        '
        Me.lblColumnID2.Location = New System.Drawing.Point(2, 384)
        Me.lblColumnID2.Name = "lblColumnID2"
        Me.lblColumnID2.Size = New System.Drawing.Size(118, 16)
        Me.lblColumnID2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad2.Controls.Add(Me.lblColumnID2)
        '
        'btnWarning2
        '
        Me.btnWarning2.Location = New System.Drawing.Point(2, 400)
        Me.btnWarning2.Name = "btnWarning2"
        Me.btnWarning2.Size = New System.Drawing.Size(118, 18)
        Me.btnWarning2.Text = "Warning"
        Me.btnWarning2.Tag = "2"
        Me.btnWarning2.Visible = False
        Me.pnlLoad2.Controls.Add(Me.btnWarning2)
        '
        'pnlLoad3
        '
        Me.pnlLoad3.Location = New System.Drawing.Point(612, 4)
        Me.pnlLoad3.Name = "pnlLoad3"
        Me.pnlLoad3.Size = New System.Drawing.Size(124, 420)
        '
        'txtZoneName3
        '
        Me.txtZoneName3.Location = New System.Drawing.Point(2, 0)
        Me.txtZoneName3.Name = "txtZoneName3"
        Me.txtZoneName3.Size = New System.Drawing.Size(118, 16)
        Me.txtZoneName3.TabIndex = 10
        Me.txtZoneName3.Tag = "3"
        Me.pnlLoad3.Controls.Add(Me.txtZoneName3)
        '
        'txtDescription3
        '
        Me.txtDescription3.Location = New System.Drawing.Point(2, 16)
        Me.txtDescription3.Name = "txtDescription3"
        Me.txtDescription3.Size = New System.Drawing.Size(118, 16)
        Me.txtDescription3.TabIndex = 11
        Me.txtDescription3.Tag = "3"
        Me.pnlLoad3.Controls.Add(Me.txtDescription3)
        '
        'txtTrayNumber3
        '
        Me.txtTrayNumber3.Location = New System.Drawing.Point(2, 32)
        Me.txtTrayNumber3.Name = "txtTrayNumber3"
        Me.txtTrayNumber3.Size = New System.Drawing.Size(118, 16)
        Me.txtTrayNumber3.TabIndex = 12
        Me.txtTrayNumber3.Tag = "3"
        Me.pnlLoad3.Controls.Add(Me.txtTrayNumber3)
        '
        'lblCapacity3
        '
        Me.lblCapacity3.Location = New System.Drawing.Point(2, 48)
        Me.lblCapacity3.Name = "lblCapacity3"
        Me.lblCapacity3.Size = New System.Drawing.Size(118, 16)
        Me.lblCapacity3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblCapacity3)
        '
        'lblDcmFlood3
        '
        Me.lblDcmFlood3.Location = New System.Drawing.Point(2, 64)
        Me.lblDcmFlood3.Name = "lblDcmFlood3"
        Me.lblDcmFlood3.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmFlood3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblDcmFlood3)
        '
        'lblDcmBackup3
        '
        Me.lblDcmBackup3.Location = New System.Drawing.Point(2, 80)
        Me.lblDcmBackup3.Name = "lblDcmBackup3"
        Me.lblDcmBackup3.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmBackup3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblDcmBackup3)
        '
        'lblDcmExitVelocity3
        '
        Me.lblDcmExitVelocity3.Location = New System.Drawing.Point(2, 96)
        Me.lblDcmExitVelocity3.Name = "lblDcmExitVelocity3"
        Me.lblDcmExitVelocity3.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmExitVelocity3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblDcmExitVelocity3)
        '
        'lblDryDP3
        '
        Me.lblDryDP3.Location = New System.Drawing.Point(2, 112)
        Me.lblDryDP3.Name = "lblDryDP3"
        Me.lblDryDP3.Size = New System.Drawing.Size(118, 16)
        Me.lblDryDP3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblDryDP3)
        '
        'lblPressureDrop3
        '
        Me.lblPressureDrop3.Location = New System.Drawing.Point(2, 128)
        Me.lblPressureDrop3.Name = "lblPressureDrop3"
        Me.lblPressureDrop3.Size = New System.Drawing.Size(118, 16)
        Me.lblPressureDrop3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblPressureDrop3)
        '
        'lblPressureDropAbs3
        '
        Me.lblPressureDropAbs3.Location = New System.Drawing.Point(2, 144)
        Me.lblPressureDropAbs3.Name = "lblPressureDropAbs3"
        Me.lblPressureDropAbs3.Size = New System.Drawing.Size(118, 16)
        Me.lblPressureDropAbs3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblPressureDropAbs3)
        '
        'lblCFactor3
        '
        Me.lblCFactor3.Location = New System.Drawing.Point(2, 160)
        Me.lblCFactor3.Name = "lblCFactor3"
        Me.lblCFactor3.Size = New System.Drawing.Size(118, 16)
        Me.lblCFactor3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblCFactor3)
        '
        'lblWeirLoad3
        '
        Me.lblWeirLoad3.Location = New System.Drawing.Point(2, 176)
        Me.lblWeirLoad3.Name = "lblWeirLoad3"
        Me.lblWeirLoad3.Size = New System.Drawing.Size(118, 16)
        Me.lblWeirLoad3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblWeirLoad3)
        '
        'lblCrest3
        '
        Me.lblCrest3.Location = New System.Drawing.Point(2, 192)
        Me.lblCrest3.Name = "lblCrest3"
        Me.lblCrest3.Size = New System.Drawing.Size(118, 16)
        Me.lblCrest3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblCrest3)
        '
        'lblPctDcmBackup3
        '
        Me.lblPctDcmBackup3.Location = New System.Drawing.Point(2, 208)
        Me.lblPctDcmBackup3.Name = "lblPctDcmBackup3"
        Me.lblPctDcmBackup3.Size = New System.Drawing.Size(118, 16)
        Me.lblPctDcmBackup3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblPctDcmBackup3)
        '
        'lblHeadLoss3
        '
        Me.lblHeadLoss3.Location = New System.Drawing.Point(2, 224)
        Me.lblHeadLoss3.Name = "lblHeadLoss3"
        Me.lblHeadLoss3.Size = New System.Drawing.Size(118, 16)
        Me.lblHeadLoss3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblHeadLoss3)
        '
        'lblResidenceTime3
        '
        Me.lblResidenceTime3.Location = New System.Drawing.Point(2, 240)
        Me.lblResidenceTime3.Name = "lblResidenceTime3"
        Me.lblResidenceTime3.Size = New System.Drawing.Size(118, 16)
        Me.lblResidenceTime3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblResidenceTime3)
        '
        'lblBlowRating3
        '
        Me.lblBlowRating3.Location = New System.Drawing.Point(2, 256)
        Me.lblBlowRating3.Name = "lblBlowRating3"
        Me.lblBlowRating3.Size = New System.Drawing.Size(118, 16)
        Me.lblBlowRating3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblBlowRating3)
        '
        'lblSystemLimit3
        '
        Me.lblSystemLimit3.Location = New System.Drawing.Point(2, 272)
        Me.lblSystemLimit3.Name = "lblSystemLimit3"
        Me.lblSystemLimit3.Size = New System.Drawing.Size(118, 16)
        Me.lblSystemLimit3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblSystemLimit3)
        '
        'lblMaxDcmLoading3
        '
        Me.lblMaxDcmLoading3.Location = New System.Drawing.Point(2, 288)
        Me.lblMaxDcmLoading3.Name = "lblMaxDcmLoading3"
        Me.lblMaxDcmLoading3.Size = New System.Drawing.Size(118, 16)
        Me.lblMaxDcmLoading3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblMaxDcmLoading3)
        '
        'lblTurndown3
        '
        Me.lblTurndown3.Location = New System.Drawing.Point(2, 320)
        Me.lblTurndown3.Name = "lblTurndown3"
        Me.lblTurndown3.Size = New System.Drawing.Size(118, 16)
        Me.lblTurndown3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblTurndown3)
        '
        'lblUnitReference3
        '
        Me.lblUnitReference3.Location = New System.Drawing.Point(2, 336)
        Me.lblUnitReference3.Name = "lblUnitReference3"
        Me.lblUnitReference3.Size = New System.Drawing.Size(118, 16)
        Me.lblUnitReference3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblUnitReference3)
        '
        'lblEq13Flood3
        '
        Me.lblEq13Flood3.Location = New System.Drawing.Point(2, 352)
        Me.lblEq13Flood3.Name = "lblEq13Flood3"
        Me.lblEq13Flood3.Size = New System.Drawing.Size(118, 16)
        Me.lblEq13Flood3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblEq13Flood3)
        '
        'lblColumnID3
        '
        Me.lblColumnID3.Location = New System.Drawing.Point(2, 384)
        Me.lblColumnID3.Name = "lblColumnID3"
        Me.lblColumnID3.Size = New System.Drawing.Size(118, 16)
        Me.lblColumnID3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad3.Controls.Add(Me.lblColumnID3)
        '
        'btnWarning3
        '
        Me.btnWarning3.Location = New System.Drawing.Point(2, 400)
        Me.btnWarning3.Name = "btnWarning3"
        Me.btnWarning3.Size = New System.Drawing.Size(118, 18)
        Me.btnWarning3.Text = "Warning"
        Me.btnWarning3.Tag = "3"
        Me.btnWarning3.Visible = False
        Me.pnlLoad3.Controls.Add(Me.btnWarning3)
        '
        'pnlLoad4
        '
        Me.pnlLoad4.Location = New System.Drawing.Point(740, 4)
        Me.pnlLoad4.Name = "pnlLoad4"
        Me.pnlLoad4.Size = New System.Drawing.Size(124, 420)
        '
        'txtZoneName4
        '
        Me.txtZoneName4.Location = New System.Drawing.Point(2, 0)
        Me.txtZoneName4.Name = "txtZoneName4"
        Me.txtZoneName4.Size = New System.Drawing.Size(118, 16)
        Me.txtZoneName4.TabIndex = 13
        Me.txtZoneName4.Tag = "4"
        Me.pnlLoad4.Controls.Add(Me.txtZoneName4)
        '
        'txtDescription4
        '
        Me.txtDescription4.Location = New System.Drawing.Point(2, 16)
        Me.txtDescription4.Name = "txtDescription4"
        Me.txtDescription4.Size = New System.Drawing.Size(118, 16)
        Me.txtDescription4.TabIndex = 14
        Me.txtDescription4.Tag = "4"
        Me.pnlLoad4.Controls.Add(Me.txtDescription4)
        '
        'txtTrayNumber4
        '
        Me.txtTrayNumber4.Location = New System.Drawing.Point(2, 32)
        Me.txtTrayNumber4.Name = "txtTrayNumber4"
        Me.txtTrayNumber4.Size = New System.Drawing.Size(118, 16)
        Me.txtTrayNumber4.TabIndex = 15
        Me.txtTrayNumber4.Tag = "4"
        Me.pnlLoad4.Controls.Add(Me.txtTrayNumber4)
        '
        'lblCapacity4
        '
        Me.lblCapacity4.Location = New System.Drawing.Point(2, 48)
        Me.lblCapacity4.Name = "lblCapacity4"
        Me.lblCapacity4.Size = New System.Drawing.Size(118, 16)
        Me.lblCapacity4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblCapacity4)
        '
        'lblDcmFlood4
        '
        Me.lblDcmFlood4.Location = New System.Drawing.Point(2, 64)
        Me.lblDcmFlood4.Name = "lblDcmFlood4"
        Me.lblDcmFlood4.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmFlood4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblDcmFlood4)
        '
        'lblDcmBackup4
        '
        Me.lblDcmBackup4.Location = New System.Drawing.Point(2, 80)
        Me.lblDcmBackup4.Name = "lblDcmBackup4"
        Me.lblDcmBackup4.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmBackup4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblDcmBackup4)
        '
        'lblDcmExitVelocity4
        '
        Me.lblDcmExitVelocity4.Location = New System.Drawing.Point(2, 96)
        Me.lblDcmExitVelocity4.Name = "lblDcmExitVelocity4"
        Me.lblDcmExitVelocity4.Size = New System.Drawing.Size(118, 16)
        Me.lblDcmExitVelocity4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblDcmExitVelocity4)
        '
        'lblDryDP4
        '
        Me.lblDryDP4.Location = New System.Drawing.Point(2, 112)
        Me.lblDryDP4.Name = "lblDryDP4"
        Me.lblDryDP4.Size = New System.Drawing.Size(118, 16)
        Me.lblDryDP4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblDryDP4)
        '
        'lblPressureDrop4
        '
        Me.lblPressureDrop4.Location = New System.Drawing.Point(2, 128)
        Me.lblPressureDrop4.Name = "lblPressureDrop4"
        Me.lblPressureDrop4.Size = New System.Drawing.Size(118, 16)
        Me.lblPressureDrop4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblPressureDrop4)
        '
        'lblPressureDropAbs4
        '
        Me.lblPressureDropAbs4.Location = New System.Drawing.Point(2, 144)
        Me.lblPressureDropAbs4.Name = "lblPressureDropAbs4"
        Me.lblPressureDropAbs4.Size = New System.Drawing.Size(118, 16)
        Me.lblPressureDropAbs4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblPressureDropAbs4)
        '
        'lblCFactor4
        '
        Me.lblCFactor4.Location = New System.Drawing.Point(2, 160)
        Me.lblCFactor4.Name = "lblCFactor4"
        Me.lblCFactor4.Size = New System.Drawing.Size(118, 16)
        Me.lblCFactor4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblCFactor4)
        '
        'lblWeirLoad4
        '
        Me.lblWeirLoad4.Location = New System.Drawing.Point(2, 176)
        Me.lblWeirLoad4.Name = "lblWeirLoad4"
        Me.lblWeirLoad4.Size = New System.Drawing.Size(118, 16)
        Me.lblWeirLoad4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblWeirLoad4)
        '
        'lblCrest4
        '
        Me.lblCrest4.Location = New System.Drawing.Point(2, 192)
        Me.lblCrest4.Name = "lblCrest4"
        Me.lblCrest4.Size = New System.Drawing.Size(118, 16)
        Me.lblCrest4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblCrest4)
        '
        'lblPctDcmBackup4
        '
        Me.lblPctDcmBackup4.Location = New System.Drawing.Point(2, 208)
        Me.lblPctDcmBackup4.Name = "lblPctDcmBackup4"
        Me.lblPctDcmBackup4.Size = New System.Drawing.Size(118, 16)
        Me.lblPctDcmBackup4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblPctDcmBackup4)
        '
        'lblHeadLoss4
        '
        Me.lblHeadLoss4.Location = New System.Drawing.Point(2, 224)
        Me.lblHeadLoss4.Name = "lblHeadLoss4"
        Me.lblHeadLoss4.Size = New System.Drawing.Size(118, 16)
        Me.lblHeadLoss4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblHeadLoss4)
        '
        'lblResidenceTime4
        '
        Me.lblResidenceTime4.Location = New System.Drawing.Point(2, 240)
        Me.lblResidenceTime4.Name = "lblResidenceTime4"
        Me.lblResidenceTime4.Size = New System.Drawing.Size(118, 16)
        Me.lblResidenceTime4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblResidenceTime4)
        '
        'lblBlowRating4
        '
        Me.lblBlowRating4.Location = New System.Drawing.Point(2, 256)
        Me.lblBlowRating4.Name = "lblBlowRating4"
        Me.lblBlowRating4.Size = New System.Drawing.Size(118, 16)
        Me.lblBlowRating4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblBlowRating4)
        '
        'lblSystemLimit4
        '
        Me.lblSystemLimit4.Location = New System.Drawing.Point(2, 272)
        Me.lblSystemLimit4.Name = "lblSystemLimit4"
        Me.lblSystemLimit4.Size = New System.Drawing.Size(118, 16)
        Me.lblSystemLimit4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblSystemLimit4)
        '
        'lblMaxDcmLoading4
        '
        Me.lblMaxDcmLoading4.Location = New System.Drawing.Point(2, 288)
        Me.lblMaxDcmLoading4.Name = "lblMaxDcmLoading4"
        Me.lblMaxDcmLoading4.Size = New System.Drawing.Size(118, 16)
        Me.lblMaxDcmLoading4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblMaxDcmLoading4)
        '
        'lblTurndown4
        '
        Me.lblTurndown4.Location = New System.Drawing.Point(2, 320)
        Me.lblTurndown4.Name = "lblTurndown4"
        Me.lblTurndown4.Size = New System.Drawing.Size(118, 16)
        Me.lblTurndown4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblTurndown4)
        '
        'lblUnitReference4
        '
        Me.lblUnitReference4.Location = New System.Drawing.Point(2, 336)
        Me.lblUnitReference4.Name = "lblUnitReference4"
        Me.lblUnitReference4.Size = New System.Drawing.Size(118, 16)
        Me.lblUnitReference4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblUnitReference4)
        '
        'lblEq13Flood4
        '
        Me.lblEq13Flood4.Location = New System.Drawing.Point(2, 352)
        Me.lblEq13Flood4.Name = "lblEq13Flood4"
        Me.lblEq13Flood4.Size = New System.Drawing.Size(118, 16)
        Me.lblEq13Flood4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblEq13Flood4)
        '
        'lblColumnID4
        '
        Me.lblColumnID4.Location = New System.Drawing.Point(2, 384)
        Me.lblColumnID4.Name = "lblColumnID4"
        Me.lblColumnID4.Size = New System.Drawing.Size(118, 16)
        Me.lblColumnID4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pnlLoad4.Controls.Add(Me.lblColumnID4)
        '
        'btnWarning4
        '
        Me.btnWarning4.Location = New System.Drawing.Point(2, 400)
        Me.btnWarning4.Name = "btnWarning4"
        Me.btnWarning4.Size = New System.Drawing.Size(118, 18)
        Me.btnWarning4.Text = "Warning"
        Me.btnWarning4.Tag = "4"
        Me.btnWarning4.Visible = False
        Me.pnlLoad4.Controls.Add(Me.btnWarning4)
        '
        'lblT320
        '
        Me.lblT320.Location = New System.Drawing.Point(0, 320)
        Me.lblT320.Name = "lblT320"
        Me.lblT320.Size = New System.Drawing.Size(4, 16)
        Me.lblT320.Visible = False
        '
        'lblT336
        '
        Me.lblT336.Location = New System.Drawing.Point(0, 336)
        Me.lblT336.Name = "lblT336"
        Me.lblT336.Size = New System.Drawing.Size(4, 16)
        Me.lblT336.Visible = False
        '
        'lblT352
        '
        Me.lblT352.Location = New System.Drawing.Point(0, 352)
        Me.lblT352.Name = "lblT352"
        Me.lblT352.Size = New System.Drawing.Size(4, 16)
        Me.lblT352.Visible = False
        '
        'cmdRegimes
        '
        Me.cmdRegimes.Location = New System.Drawing.Point(4, 432)
        Me.cmdRegimes.Name = "cmdRegimes"
        Me.cmdRegimes.Size = New System.Drawing.Size(84, 24)
        Me.cmdRegimes.Text = "Regimes"
        '
        'cmdPrintRep
        '
        Me.cmdPrintRep.Location = New System.Drawing.Point(92, 432)
        Me.cmdPrintRep.Name = "cmdPrintRep"
        Me.cmdPrintRep.Size = New System.Drawing.Size(84, 24)
        Me.cmdPrintRep.Text = "Final Report"
        '
        'cmdPrintRes
        '
        Me.cmdPrintRes.Location = New System.Drawing.Point(180, 432)
        Me.cmdPrintRes.Name = "cmdPrintRes"
        Me.cmdPrintRes.Size = New System.Drawing.Size(84, 24)
        Me.cmdPrintRes.Text = "Results"
        '
        'cmdComment
        '
        Me.cmdComment.Location = New System.Drawing.Point(268, 432)
        Me.cmdComment.Name = "cmdComment"
        Me.cmdComment.Size = New System.Drawing.Size(84, 24)
        Me.cmdComment.Text = "Comment"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(356, 432)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(84, 24)
        Me.cmdClose.Text = "Close"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(444, 432)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(84, 24)
        Me.Button1.Text = "Button1"
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(532, 432)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(84, 24)
        Me.Button2.Text = "Button2"
        Me.Button2.Visible = False
        '
        'fraMinMax
        '
        Me.fraMinMax.Location = New System.Drawing.Point(620, 424)
        Me.fraMinMax.Name = "fraMinMax"
        Me.fraMinMax.Size = New System.Drawing.Size(200, 40)
        Me.fraMinMax.Text = ""
        '
        'btnDes
        '
        Me.btnDes.Location = New System.Drawing.Point(6, 12)
        Me.btnDes.Name = "btnDes"
        Me.btnDes.Size = New System.Drawing.Size(50, 22)
        Me.btnDes.Text = "Design"
        Me.fraMinMax.Controls.Add(Me.btnDes)
        '
        'btnMin
        '
        Me.btnMin.Location = New System.Drawing.Point(58, 12)
        Me.btnMin.Name = "btnMin"
        Me.btnMin.Size = New System.Drawing.Size(50, 22)
        Me.btnMin.Text = "Min"
        Me.fraMinMax.Controls.Add(Me.btnMin)
        '
        'btnMax
        '
        Me.btnMax.Location = New System.Drawing.Point(110, 12)
        Me.btnMax.Name = "btnMax"
        Me.btnMax.Size = New System.Drawing.Size(50, 22)
        Me.btnMax.Text = "Max"
        Me.fraMinMax.Controls.Add(Me.btnMax)
        '
        'lblMinMax
        '
        Me.lblMinMax.Location = New System.Drawing.Point(162, 16)
        Me.lblMinMax.Name = "lblMinMax"
        Me.lblMinMax.Size = New System.Drawing.Size(40, 16)
        Me.fraMinMax.Controls.Add(Me.lblMinMax)
        '
        'fraMaxFrac
        '
        Me.fraMaxFrac.Location = New System.Drawing.Point(4, 462)
        Me.fraMaxFrac.Name = "fraMaxFrac"
        Me.fraMaxFrac.Size = New System.Drawing.Size(240, 30)
        '
        'btnTriton
        '
        Me.btnTriton.Location = New System.Drawing.Point(2, 2)
        Me.btnTriton.Name = "btnTriton"
        Me.btnTriton.Size = New System.Drawing.Size(76, 24)
        Me.btnTriton.Text = "Triton"
        Me.fraMaxFrac.Controls.Add(Me.btnTriton)
        '
        'btnSF
        '
        Me.btnSF.Location = New System.Drawing.Point(80, 2)
        Me.btnSF.Name = "btnSF"
        Me.btnSF.Size = New System.Drawing.Size(76, 24)
        Me.btnSF.Text = "Superfrac"
        Me.fraMaxFrac.Controls.Add(Me.btnSF)
        '
        'btnUF
        '
        Me.btnUF.Location = New System.Drawing.Point(158, 2)
        Me.btnUF.Name = "btnUF"
        Me.btnUF.Size = New System.Drawing.Size(76, 24)
        Me.btnUF.Text = "Ultrafrac"
        Me.fraMaxFrac.Controls.Add(Me.btnUF)
        '
        'txtDisclaimer
        '
        Me.txtDisclaimer.Location = New System.Drawing.Point(250, 462)
        Me.txtDisclaimer.Name = "txtDisclaimer"
        Me.txtDisclaimer.Size = New System.Drawing.Size(620, 36)
        Me.txtDisclaimer.Multiline = True
        Me.txtDisclaimer.ReadOnly = True
        Me.txtDisclaimer.Visible = False
        '
        'fraWarn
        '
        Me.fraWarn.Location = New System.Drawing.Point(228, 44)
        Me.fraWarn.Name = "fraWarn"
        Me.fraWarn.Size = New System.Drawing.Size(500, 200)
        Me.fraWarn.Text = ""
        Me.fraWarn.Visible = False
        '
        'txtTitleBar
        '
        Me.txtTitleBar.Location = New System.Drawing.Point(6, 14)
        Me.txtTitleBar.Name = "txtTitleBar"
        Me.txtTitleBar.Size = New System.Drawing.Size(400, 20)
        Me.txtTitleBar.ReadOnly = True
        Me.fraWarn.Controls.Add(Me.txtTitleBar)
        '
        'cmdWClose
        '
        Me.cmdWClose.Location = New System.Drawing.Point(412, 12)
        Me.cmdWClose.Name = "cmdWClose"
        Me.cmdWClose.Size = New System.Drawing.Size(80, 24)
        Me.cmdWClose.Text = "Close"
        Me.fraWarn.Controls.Add(Me.cmdWClose)
        '
        'lblWarning0
        '
        Me.lblWarning0.Location = New System.Drawing.Point(6, 40)
        Me.lblWarning0.Name = "lblWarning0"
        Me.lblWarning0.Size = New System.Drawing.Size(488, 16)
        Me.fraWarn.Controls.Add(Me.lblWarning0)
        '
        'lblWarning1
        '
        Me.lblWarning1.Location = New System.Drawing.Point(6, 56)
        Me.lblWarning1.Name = "lblWarning1"
        Me.lblWarning1.Size = New System.Drawing.Size(488, 16)
        Me.fraWarn.Controls.Add(Me.lblWarning1)
        '
        'lblWarning2
        '
        Me.lblWarning2.Location = New System.Drawing.Point(6, 72)
        Me.lblWarning2.Name = "lblWarning2"
        Me.lblWarning2.Size = New System.Drawing.Size(488, 16)
        Me.fraWarn.Controls.Add(Me.lblWarning2)
        '
        'lblWarning3
        '
        Me.lblWarning3.Location = New System.Drawing.Point(6, 88)
        Me.lblWarning3.Name = "lblWarning3"
        Me.lblWarning3.Size = New System.Drawing.Size(488, 16)
        Me.fraWarn.Controls.Add(Me.lblWarning3)
        '
        'lblWarning4
        '
        Me.lblWarning4.Location = New System.Drawing.Point(6, 104)
        Me.lblWarning4.Name = "lblWarning4"
        Me.lblWarning4.Size = New System.Drawing.Size(488, 16)
        Me.fraWarn.Controls.Add(Me.lblWarning4)
        '
        'lblWarning5
        '
        Me.lblWarning5.Location = New System.Drawing.Point(6, 120)
        Me.lblWarning5.Name = "lblWarning5"
        Me.lblWarning5.Size = New System.Drawing.Size(488, 16)
        Me.fraWarn.Controls.Add(Me.lblWarning5)
        '
        'lblWarning6
        '
        Me.lblWarning6.Location = New System.Drawing.Point(6, 136)
        Me.lblWarning6.Name = "lblWarning6"
        Me.lblWarning6.Size = New System.Drawing.Size(488, 16)
        Me.fraWarn.Controls.Add(Me.lblWarning6)
        '
        'lblWarning7
        '
        Me.lblWarning7.Location = New System.Drawing.Point(6, 152)
        Me.lblWarning7.Name = "lblWarning7"
        Me.lblWarning7.Size = New System.Drawing.Size(488, 16)
        Me.fraWarn.Controls.Add(Me.lblWarning7)
        '
        'frmTrayResults
        '
        Me.ClientSize = New System.Drawing.Size(880, 508)
        Me.Menu = Me.MainMenu1
        Me.Controls.Add(Me.fraWarn)
        Me.Controls.Add(Me.fraLineNames)
        Me.Controls.Add(Me.pnlLoad0)
        Me.Controls.Add(Me.pnlLoad1)
        Me.Controls.Add(Me.pnlLoad2)
        Me.Controls.Add(Me.pnlLoad3)
        Me.Controls.Add(Me.pnlLoad4)
        Me.Controls.Add(Me.cmdRegimes)
        Me.Controls.Add(Me.cmdPrintRep)
        Me.Controls.Add(Me.cmdPrintRes)
        Me.Controls.Add(Me.cmdComment)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.fraMinMax)
        Me.Controls.Add(Me.fraMaxFrac)
        Me.Controls.Add(Me.txtDisclaimer)
        Me.Controls.Add(Me.lblT320)
        Me.Controls.Add(Me.lblT336)
        Me.Controls.Add(Me.lblT352)
        Me.Name = "frmTrayResults"
        Me.Text = "Tray Results"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
