Partial Class frmLoadsXLKGT50
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ' The large-font window has the same controls as frmLoadsKGT50; its layout is that form's.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoadsXLKGT50))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtSystemFactor = New System.Windows.Forms.TextBox()
        Me.txtTrayNumber4 = New System.Windows.Forms.TextBox()
        Me.txtTrayNumber3 = New System.Windows.Forms.TextBox()
        Me.txtTrayNumber2 = New System.Windows.Forms.TextBox()
        Me.txtTrayNumber1 = New System.Windows.Forms.TextBox()
        Me.txtTrayNumber0 = New System.Windows.Forms.TextBox()
        Me.txtDescription4 = New System.Windows.Forms.TextBox()
        Me.txtDescription3 = New System.Windows.Forms.TextBox()
        Me.txtDescription2 = New System.Windows.Forms.TextBox()
        Me.txtDescription1 = New System.Windows.Forms.TextBox()
        Me.txtDescription0 = New System.Windows.Forms.TextBox()
        Me.txtZoneName4 = New System.Windows.Forms.TextBox()
        Me.txtZoneName3 = New System.Windows.Forms.TextBox()
        Me.txtZoneName2 = New System.Windows.Forms.TextBox()
        Me.txtZoneName1 = New System.Windows.Forms.TextBox()
        Me.txtZoneName0 = New System.Windows.Forms.TextBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.fraWarn = New System.Windows.Forms.GroupBox()
        Me.cmdWClose = New System.Windows.Forms.Button()
        Me.txtTitleBar = New System.Windows.Forms.TextBox()
        Me.lblWarning3 = New System.Windows.Forms.Label()
        Me.lblWarning0 = New System.Windows.Forms.Label()
        Me.lblWarning2 = New System.Windows.Forms.Label()
        Me.lblWarning1 = New System.Windows.Forms.Label()
        Me.txtLoadInfo3 = New System.Windows.Forms.TextBox()
        Me.txtLoadInfo2 = New System.Windows.Forms.TextBox()
        Me.txtLoadInfo1 = New System.Windows.Forms.TextBox()
        Me.cmdPacking = New System.Windows.Forms.Button()
        Me.cmdTrays = New System.Windows.Forms.Button()
        Me.btnWarning4 = New System.Windows.Forms.Button()
        Me.btnWarning3 = New System.Windows.Forms.Button()
        Me.btnWarning2 = New System.Windows.Forms.Button()
        Me.btnWarning1 = New System.Windows.Forms.Button()
        Me.btnWarning0 = New System.Windows.Forms.Button()
        Me.fraLiquid = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLiqMax4 = New System.Windows.Forms.TextBox()
        Me.txtLiqMax3 = New System.Windows.Forms.TextBox()
        Me.txtLiqMax2 = New System.Windows.Forms.TextBox()
        Me.txtLiqMax1 = New System.Windows.Forms.TextBox()
        Me.txtLiqMax0 = New System.Windows.Forms.TextBox()
        Me.txtLiqMin4 = New System.Windows.Forms.TextBox()
        Me.txtLiqMin3 = New System.Windows.Forms.TextBox()
        Me.txtLiqMin2 = New System.Windows.Forms.TextBox()
        Me.txtLiqMin1 = New System.Windows.Forms.TextBox()
        Me.txtLiqMin0 = New System.Windows.Forms.TextBox()
        Me.txtLiqViscosity4 = New System.Windows.Forms.TextBox()
        Me.txtLiqViscosity3 = New System.Windows.Forms.TextBox()
        Me.txtLiqViscosity2 = New System.Windows.Forms.TextBox()
        Me.txtLiqViscosity1 = New System.Windows.Forms.TextBox()
        Me.txtLiqViscosity0 = New System.Windows.Forms.TextBox()
        Me.txtSurfTension4 = New System.Windows.Forms.TextBox()
        Me.txtSurfTension3 = New System.Windows.Forms.TextBox()
        Me.txtSurfTension2 = New System.Windows.Forms.TextBox()
        Me.txtSurfTension1 = New System.Windows.Forms.TextBox()
        Me.txtSurfTension0 = New System.Windows.Forms.TextBox()
        Me.txtLiqVolRate4 = New System.Windows.Forms.TextBox()
        Me.txtLiqVolRate3 = New System.Windows.Forms.TextBox()
        Me.txtLiqVolRate2 = New System.Windows.Forms.TextBox()
        Me.txtLiqVolRate1 = New System.Windows.Forms.TextBox()
        Me.txtLiqVolRate0 = New System.Windows.Forms.TextBox()
        Me.txtLiqDensity4 = New System.Windows.Forms.TextBox()
        Me.txtLiqDensity3 = New System.Windows.Forms.TextBox()
        Me.txtLiqDensity2 = New System.Windows.Forms.TextBox()
        Me.txtLiqDensity1 = New System.Windows.Forms.TextBox()
        Me.txtLiqDensity0 = New System.Windows.Forms.TextBox()
        Me.txtLiqMassRate4 = New System.Windows.Forms.TextBox()
        Me.txtLiqMassRate3 = New System.Windows.Forms.TextBox()
        Me.txtLiqMassRate2 = New System.Windows.Forms.TextBox()
        Me.txtLiqMassRate1 = New System.Windows.Forms.TextBox()
        Me.txtLiqMassRate0 = New System.Windows.Forms.TextBox()
        Me.lblUnits11 = New System.Windows.Forms.Label()
        Me.lblUnits7 = New System.Windows.Forms.Label()
        Me.lblUnits8 = New System.Windows.Forms.Label()
        Me.lblUnits9 = New System.Windows.Forms.Label()
        Me.lblUnits10 = New System.Windows.Forms.Label()
        Me.lblLineName11 = New System.Windows.Forms.Label()
        Me.lblLineName10 = New System.Windows.Forms.Label()
        Me.lblLineName9 = New System.Windows.Forms.Label()
        Me.lblLineName8 = New System.Windows.Forms.Label()
        Me.lblLineName7 = New System.Windows.Forms.Label()
        Me.fraVapor = New System.Windows.Forms.GroupBox()
        Me.btnGasDensCalc4 = New System.Windows.Forms.Button()
        Me.btnGasDensCalc3 = New System.Windows.Forms.Button()
        Me.btnGasDensCalc2 = New System.Windows.Forms.Button()
        Me.btnGasDensCalc1 = New System.Windows.Forms.Button()
        Me.btnGasDensCalc0 = New System.Windows.Forms.Button()
        Me.txtVapMax4 = New System.Windows.Forms.TextBox()
        Me.txtVapMax3 = New System.Windows.Forms.TextBox()
        Me.txtVapMax2 = New System.Windows.Forms.TextBox()
        Me.txtVapMax1 = New System.Windows.Forms.TextBox()
        Me.txtVapMax0 = New System.Windows.Forms.TextBox()
        Me.txtVapMin4 = New System.Windows.Forms.TextBox()
        Me.txtVapMin3 = New System.Windows.Forms.TextBox()
        Me.txtVapMin2 = New System.Windows.Forms.TextBox()
        Me.txtVapMin1 = New System.Windows.Forms.TextBox()
        Me.txtVapMin0 = New System.Windows.Forms.TextBox()
        Me.txtVapViscosity4 = New System.Windows.Forms.TextBox()
        Me.txtVapViscosity3 = New System.Windows.Forms.TextBox()
        Me.txtVapViscosity2 = New System.Windows.Forms.TextBox()
        Me.txtVapViscosity1 = New System.Windows.Forms.TextBox()
        Me.txtVapViscosity0 = New System.Windows.Forms.TextBox()
        Me.txtVapVolRate1 = New System.Windows.Forms.TextBox()
        Me.txtVapVolRate0 = New System.Windows.Forms.TextBox()
        Me.txtVapVolRate2 = New System.Windows.Forms.TextBox()
        Me.txtVapVolRate3 = New System.Windows.Forms.TextBox()
        Me.txtVapVolRate4 = New System.Windows.Forms.TextBox()
        Me.txtVapDensity0 = New System.Windows.Forms.TextBox()
        Me.txtVapDensity1 = New System.Windows.Forms.TextBox()
        Me.txtVapDensity2 = New System.Windows.Forms.TextBox()
        Me.txtVapDensity3 = New System.Windows.Forms.TextBox()
        Me.txtVapDensity4 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtVapMassRate4 = New System.Windows.Forms.TextBox()
        Me.txtVapMassRate3 = New System.Windows.Forms.TextBox()
        Me.txtVapMassRate2 = New System.Windows.Forms.TextBox()
        Me.txtVapMassRate1 = New System.Windows.Forms.TextBox()
        Me.txtVapMassRate0 = New System.Windows.Forms.TextBox()
        Me.lblLineName6 = New System.Windows.Forms.Label()
        Me.lblLineName4 = New System.Windows.Forms.Label()
        Me.lblLineName3 = New System.Windows.Forms.Label()
        Me.lblUnits3 = New System.Windows.Forms.Label()
        Me.lblUnits4 = New System.Windows.Forms.Label()
        Me.lblUnits6 = New System.Windows.Forms.Label()
        Me.btnAct = New System.Windows.Forms.Button()
        Me.btnStd = New System.Windows.Forms.Button()
        Me.lblLineName5 = New System.Windows.Forms.Label()
        Me.lblUnits5 = New System.Windows.Forms.Label()
        Me.fraHeader = New System.Windows.Forms.GroupBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblHeader0 = New System.Windows.Forms.Label()
        Me.lblHeader1 = New System.Windows.Forms.Label()
        Me.lblHeader2 = New System.Windows.Forms.Label()
        Me.txtHeader4 = New System.Windows.Forms.TextBox()
        Me.txtHeader3 = New System.Windows.Forms.TextBox()
        Me.txtHeader2 = New System.Windows.Forms.TextBox()
        Me.txtHeader1 = New System.Windows.Forms.TextBox()
        Me.txtHeader0 = New System.Windows.Forms.TextBox()
        Me.lblHeader5 = New System.Windows.Forms.Label()
        Me.lblHeader4 = New System.Windows.Forms.Label()
        Me.lblHeader3 = New System.Windows.Forms.Label()
        Me.cmdComment = New System.Windows.Forms.Button()
        Me.txtLoadInfo0 = New System.Windows.Forms.TextBox()
        Me.txtLoadInfo4 = New System.Windows.Forms.TextBox()
        Me.lblLineName13 = New System.Windows.Forms.Label()
        Me.lblLineName12 = New System.Windows.Forms.Label()
        Me.lblLineName2 = New System.Windows.Forms.Label()
        Me.lblLineName1 = New System.Windows.Forms.Label()
        Me.ColumnID4 = New System.Windows.Forms.Label()
        Me.ColumnID3 = New System.Windows.Forms.Label()
        Me.ColumnID2 = New System.Windows.Forms.Label()
        Me.ColumnID1 = New System.Windows.Forms.Label()
        Me.ColumnID0 = New System.Windows.Forms.Label()
        Me.lblLineName0 = New System.Windows.Forms.Label()
        Me.mnuCopyLoads = New System.Windows.Forms.MenuItem()
        Me.mnuDeleteLoads = New System.Windows.Forms.MenuItem()
        Me.mnuNewCase = New System.Windows.Forms.MenuItem()
        Me._mnuFile_2 = New System.Windows.Forms.MenuItem()
        Me.mnuOpenCase = New System.Windows.Forms.MenuItem()
        Me._mnuFile_4 = New System.Windows.Forms.MenuItem()
        Me.mnuSave = New System.Windows.Forms.MenuItem()
        Me.mnuSaveCaseAs = New System.Windows.Forms.MenuItem()
        Me._mnuFile_7 = New System.Windows.Forms.MenuItem()
        Me.mnuSelectPrinter = New System.Windows.Forms.MenuItem()
        Me.mnuPrintPreview = New System.Windows.Forms.MenuItem()
        Me.mnuPreviewPacking = New System.Windows.Forms.MenuItem()
        Me.mnuPreviewTrayDesign = New System.Windows.Forms.MenuItem()
        Me.mnuPreviewTrayResults = New System.Windows.Forms.MenuItem()
        Me.mnuPreviewMeshpad = New System.Windows.Forms.MenuItem()
        Me.mnuPrint = New System.Windows.Forms.MenuItem()
        Me.mnuPrintPacking = New System.Windows.Forms.MenuItem()
        Me.mnuPrintTrayDesign = New System.Windows.Forms.MenuItem()
        Me.mnuPrintTrayResults = New System.Windows.Forms.MenuItem()
        Me.mnuPrintMeshpad = New System.Windows.Forms.MenuItem()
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
        Me.mnuUnitsEnglish = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsMetric = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsDefault = New System.Windows.Forms.MenuItem()
        Me._mnuUnits_4 = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsCustom = New System.Windows.Forms.MenuItem()
        Me.mnuWindowMain = New System.Windows.Forms.MenuItem()
        Me._mnuWindow_2 = New System.Windows.Forms.MenuItem()
        Me.mnuWindowTrayDesign = New System.Windows.Forms.MenuItem()
        Me.mnuWindowPacking = New System.Windows.Forms.MenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFileMain = New System.Windows.Forms.MenuItem()
        Me.mnuEditMain = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsMain = New System.Windows.Forms.MenuItem()
        Me.mnuWindow = New System.Windows.Forms.MenuItem()
        Me.mnuWindowMeshpad = New System.Windows.Forms.MenuItem()
        Me.mnuHelpMain = New System.Windows.Forms.MenuItem()
        Me.mnuKGWebSite = New System.Windows.Forms.MenuItem()
        Me.mnuSchool = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuLicense = New System.Windows.Forms.MenuItem()
        Me.fraMinMax = New System.Windows.Forms.GroupBox()
        Me.btnMax = New System.Windows.Forms.Button()
        Me.btnDes = New System.Windows.Forms.Button()
        Me.btnMin = New System.Windows.Forms.Button()
        Me.lblMinMax = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmdDemister = New System.Windows.Forms.Button()
        Me.fraWarn.SuspendLayout()
        Me.fraLiquid.SuspendLayout()
        Me.fraVapor.SuspendLayout()
        Me.fraHeader.SuspendLayout()
        Me.fraMinMax.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSystemFactor
        '
        Me.txtSystemFactor.AcceptsReturn = True
        Me.txtSystemFactor.BackColor = System.Drawing.Color.White
        Me.txtSystemFactor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSystemFactor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSystemFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSystemFactor.ForeColor = System.Drawing.Color.Black
        Me.txtSystemFactor.Location = New System.Drawing.Point(152, 408)
        Me.txtSystemFactor.MaxLength = 15
        Me.txtSystemFactor.Name = "txtSystemFactor"
        Me.txtSystemFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSystemFactor.Size = New System.Drawing.Size(57, 20)
        Me.txtSystemFactor.TabIndex = 85
        '
        'txtTrayNumber4
        '
        Me.txtTrayNumber4.AcceptsReturn = True
        Me.txtTrayNumber4.BackColor = System.Drawing.Color.White
        Me.txtTrayNumber4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrayNumber4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrayNumber4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrayNumber4.ForeColor = System.Drawing.Color.Black
        Me.txtTrayNumber4.Location = New System.Drawing.Point(568, 136)
        Me.txtTrayNumber4.MaxLength = 15
        Me.txtTrayNumber4.Name = "txtTrayNumber4"
        Me.txtTrayNumber4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrayNumber4.Size = New System.Drawing.Size(81, 20)
        Me.txtTrayNumber4.TabIndex = 19
        Me.txtTrayNumber4.Tag = "4"
        '
        'txtTrayNumber3
        '
        Me.txtTrayNumber3.AcceptsReturn = True
        Me.txtTrayNumber3.BackColor = System.Drawing.Color.White
        Me.txtTrayNumber3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrayNumber3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrayNumber3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrayNumber3.ForeColor = System.Drawing.Color.Black
        Me.txtTrayNumber3.Location = New System.Drawing.Point(480, 136)
        Me.txtTrayNumber3.MaxLength = 15
        Me.txtTrayNumber3.Name = "txtTrayNumber3"
        Me.txtTrayNumber3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrayNumber3.Size = New System.Drawing.Size(81, 20)
        Me.txtTrayNumber3.TabIndex = 18
        Me.txtTrayNumber3.Tag = "3"
        '
        'txtTrayNumber2
        '
        Me.txtTrayNumber2.AcceptsReturn = True
        Me.txtTrayNumber2.BackColor = System.Drawing.Color.White
        Me.txtTrayNumber2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrayNumber2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrayNumber2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrayNumber2.ForeColor = System.Drawing.Color.Black
        Me.txtTrayNumber2.Location = New System.Drawing.Point(392, 136)
        Me.txtTrayNumber2.MaxLength = 15
        Me.txtTrayNumber2.Name = "txtTrayNumber2"
        Me.txtTrayNumber2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrayNumber2.Size = New System.Drawing.Size(81, 20)
        Me.txtTrayNumber2.TabIndex = 17
        Me.txtTrayNumber2.Tag = "2"
        '
        'txtTrayNumber1
        '
        Me.txtTrayNumber1.AcceptsReturn = True
        Me.txtTrayNumber1.BackColor = System.Drawing.Color.White
        Me.txtTrayNumber1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrayNumber1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrayNumber1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrayNumber1.ForeColor = System.Drawing.Color.Black
        Me.txtTrayNumber1.Location = New System.Drawing.Point(304, 136)
        Me.txtTrayNumber1.MaxLength = 15
        Me.txtTrayNumber1.Name = "txtTrayNumber1"
        Me.txtTrayNumber1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrayNumber1.Size = New System.Drawing.Size(81, 20)
        Me.txtTrayNumber1.TabIndex = 16
        Me.txtTrayNumber1.Tag = "1"
        '
        'txtTrayNumber0
        '
        Me.txtTrayNumber0.AcceptsReturn = True
        Me.txtTrayNumber0.BackColor = System.Drawing.Color.White
        Me.txtTrayNumber0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrayNumber0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrayNumber0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrayNumber0.ForeColor = System.Drawing.Color.Black
        Me.txtTrayNumber0.Location = New System.Drawing.Point(216, 136)
        Me.txtTrayNumber0.MaxLength = 15
        Me.txtTrayNumber0.Name = "txtTrayNumber0"
        Me.txtTrayNumber0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrayNumber0.Size = New System.Drawing.Size(81, 20)
        Me.txtTrayNumber0.TabIndex = 15
        Me.txtTrayNumber0.Tag = "0"
        '
        'txtDescription4
        '
        Me.txtDescription4.AcceptsReturn = True
        Me.txtDescription4.BackColor = System.Drawing.Color.White
        Me.txtDescription4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription4.ForeColor = System.Drawing.Color.Black
        Me.txtDescription4.Location = New System.Drawing.Point(568, 120)
        Me.txtDescription4.MaxLength = 15
        Me.txtDescription4.Name = "txtDescription4"
        Me.txtDescription4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription4.Size = New System.Drawing.Size(81, 20)
        Me.txtDescription4.TabIndex = 14
        Me.txtDescription4.Tag = "4"
        '
        'txtDescription3
        '
        Me.txtDescription3.AcceptsReturn = True
        Me.txtDescription3.BackColor = System.Drawing.Color.White
        Me.txtDescription3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription3.ForeColor = System.Drawing.Color.Black
        Me.txtDescription3.Location = New System.Drawing.Point(480, 120)
        Me.txtDescription3.MaxLength = 15
        Me.txtDescription3.Name = "txtDescription3"
        Me.txtDescription3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription3.Size = New System.Drawing.Size(81, 20)
        Me.txtDescription3.TabIndex = 13
        Me.txtDescription3.Tag = "3"
        '
        'txtDescription2
        '
        Me.txtDescription2.AcceptsReturn = True
        Me.txtDescription2.BackColor = System.Drawing.Color.White
        Me.txtDescription2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription2.ForeColor = System.Drawing.Color.Black
        Me.txtDescription2.Location = New System.Drawing.Point(392, 120)
        Me.txtDescription2.MaxLength = 15
        Me.txtDescription2.Name = "txtDescription2"
        Me.txtDescription2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription2.Size = New System.Drawing.Size(81, 20)
        Me.txtDescription2.TabIndex = 12
        Me.txtDescription2.Tag = "2"
        '
        'txtDescription1
        '
        Me.txtDescription1.AcceptsReturn = True
        Me.txtDescription1.BackColor = System.Drawing.Color.White
        Me.txtDescription1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription1.ForeColor = System.Drawing.Color.Black
        Me.txtDescription1.Location = New System.Drawing.Point(304, 120)
        Me.txtDescription1.MaxLength = 15
        Me.txtDescription1.Name = "txtDescription1"
        Me.txtDescription1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription1.Size = New System.Drawing.Size(81, 20)
        Me.txtDescription1.TabIndex = 11
        Me.txtDescription1.Tag = "1"
        '
        'txtDescription0
        '
        Me.txtDescription0.AcceptsReturn = True
        Me.txtDescription0.BackColor = System.Drawing.Color.White
        Me.txtDescription0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription0.ForeColor = System.Drawing.Color.Black
        Me.txtDescription0.Location = New System.Drawing.Point(216, 120)
        Me.txtDescription0.MaxLength = 15
        Me.txtDescription0.Name = "txtDescription0"
        Me.txtDescription0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription0.Size = New System.Drawing.Size(81, 20)
        Me.txtDescription0.TabIndex = 10
        Me.txtDescription0.Tag = "0"
        '
        'txtZoneName4
        '
        Me.txtZoneName4.AcceptsReturn = True
        Me.txtZoneName4.BackColor = System.Drawing.Color.White
        Me.txtZoneName4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZoneName4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZoneName4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZoneName4.ForeColor = System.Drawing.Color.Black
        Me.txtZoneName4.Location = New System.Drawing.Point(568, 104)
        Me.txtZoneName4.MaxLength = 15
        Me.txtZoneName4.Name = "txtZoneName4"
        Me.txtZoneName4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZoneName4.Size = New System.Drawing.Size(81, 20)
        Me.txtZoneName4.TabIndex = 9
        Me.txtZoneName4.Tag = "4"
        '
        'txtZoneName3
        '
        Me.txtZoneName3.AcceptsReturn = True
        Me.txtZoneName3.BackColor = System.Drawing.Color.White
        Me.txtZoneName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZoneName3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZoneName3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZoneName3.ForeColor = System.Drawing.Color.Black
        Me.txtZoneName3.Location = New System.Drawing.Point(480, 104)
        Me.txtZoneName3.MaxLength = 15
        Me.txtZoneName3.Name = "txtZoneName3"
        Me.txtZoneName3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZoneName3.Size = New System.Drawing.Size(81, 20)
        Me.txtZoneName3.TabIndex = 8
        Me.txtZoneName3.Tag = "3"
        '
        'txtZoneName2
        '
        Me.txtZoneName2.AcceptsReturn = True
        Me.txtZoneName2.BackColor = System.Drawing.Color.White
        Me.txtZoneName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZoneName2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZoneName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZoneName2.ForeColor = System.Drawing.Color.Black
        Me.txtZoneName2.Location = New System.Drawing.Point(392, 104)
        Me.txtZoneName2.MaxLength = 15
        Me.txtZoneName2.Name = "txtZoneName2"
        Me.txtZoneName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZoneName2.Size = New System.Drawing.Size(81, 20)
        Me.txtZoneName2.TabIndex = 7
        Me.txtZoneName2.Tag = "2"
        '
        'txtZoneName1
        '
        Me.txtZoneName1.AcceptsReturn = True
        Me.txtZoneName1.BackColor = System.Drawing.Color.White
        Me.txtZoneName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZoneName1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZoneName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZoneName1.ForeColor = System.Drawing.Color.Black
        Me.txtZoneName1.Location = New System.Drawing.Point(304, 104)
        Me.txtZoneName1.MaxLength = 15
        Me.txtZoneName1.Name = "txtZoneName1"
        Me.txtZoneName1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZoneName1.Size = New System.Drawing.Size(81, 20)
        Me.txtZoneName1.TabIndex = 6
        Me.txtZoneName1.Tag = "1"
        '
        'txtZoneName0
        '
        Me.txtZoneName0.AcceptsReturn = True
        Me.txtZoneName0.BackColor = System.Drawing.Color.White
        Me.txtZoneName0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZoneName0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZoneName0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZoneName0.ForeColor = System.Drawing.Color.Black
        Me.txtZoneName0.Location = New System.Drawing.Point(216, 104)
        Me.txtZoneName0.MaxLength = 15
        Me.txtZoneName0.Name = "txtZoneName0"
        Me.txtZoneName0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZoneName0.Size = New System.Drawing.Size(81, 20)
        Me.txtZoneName0.TabIndex = 5
        Me.txtZoneName0.Tag = "0"
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(568, 456)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(89, 25)
        Me.cmdClose.TabIndex = 280
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'fraWarn
        '
        Me.fraWarn.BackColor = System.Drawing.Color.White
        Me.fraWarn.Controls.Add(Me.cmdWClose)
        Me.fraWarn.Controls.Add(Me.txtTitleBar)
        Me.fraWarn.Controls.Add(Me.lblWarning3)
        Me.fraWarn.Controls.Add(Me.lblWarning0)
        Me.fraWarn.Controls.Add(Me.lblWarning2)
        Me.fraWarn.Controls.Add(Me.lblWarning1)
        Me.fraWarn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraWarn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraWarn.Location = New System.Drawing.Point(0, 344)
        Me.fraWarn.Name = "fraWarn"
        Me.fraWarn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraWarn.Size = New System.Drawing.Size(354, 92)
        Me.fraWarn.TabIndex = 123
        Me.fraWarn.TabStop = False
        Me.fraWarn.Visible = False
        '
        'cmdWClose
        '
        Me.cmdWClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWClose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdWClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWClose.Location = New System.Drawing.Point(334, 0)
        Me.cmdWClose.Name = "cmdWClose"
        Me.cmdWClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWClose.Size = New System.Drawing.Size(20, 20)
        Me.cmdWClose.TabIndex = 124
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
        Me.txtTitleBar.Size = New System.Drawing.Size(353, 22)
        Me.txtTitleBar.TabIndex = 125
        Me.txtTitleBar.Text = "WARNINGS"
        '
        'lblWarning3
        '
        Me.lblWarning3.BackColor = System.Drawing.Color.White
        Me.lblWarning3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning3.Location = New System.Drawing.Point(3, 72)
        Me.lblWarning3.Name = "lblWarning3"
        Me.lblWarning3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning3.Size = New System.Drawing.Size(348, 16)
        Me.lblWarning3.TabIndex = 129
        Me.lblWarning3.Text = "De-rating is required. Please contact CALVOMEX."
        '
        'lblWarning0
        '
        Me.lblWarning0.BackColor = System.Drawing.Color.White
        Me.lblWarning0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning0.Location = New System.Drawing.Point(3, 24)
        Me.lblWarning0.Name = "lblWarning0"
        Me.lblWarning0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning0.Size = New System.Drawing.Size(348, 16)
        Me.lblWarning0.TabIndex = 128
        Me.lblWarning0.Text = "The vapor density is outside the range of our rating models."
        '
        'lblWarning2
        '
        Me.lblWarning2.BackColor = System.Drawing.Color.White
        Me.lblWarning2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning2.Location = New System.Drawing.Point(3, 56)
        Me.lblWarning2.Name = "lblWarning2"
        Me.lblWarning2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning2.Size = New System.Drawing.Size(348, 16)
        Me.lblWarning2.TabIndex = 127
        Me.lblWarning2.Text = "The system pressure is too close to the critical pressure."
        '
        'lblWarning1
        '
        Me.lblWarning1.BackColor = System.Drawing.Color.White
        Me.lblWarning1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning1.Location = New System.Drawing.Point(3, 40)
        Me.lblWarning1.Name = "lblWarning1"
        Me.lblWarning1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning1.Size = New System.Drawing.Size(348, 16)
        Me.lblWarning1.TabIndex = 126
        Me.lblWarning1.Text = "The liquid density is outside the range of our rating models."
        '
        'txtLoadInfo3
        '
        Me.txtLoadInfo3.AcceptsReturn = True
        Me.txtLoadInfo3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLoadInfo3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLoadInfo3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoadInfo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLoadInfo3.Location = New System.Drawing.Point(480, 408)
        Me.txtLoadInfo3.MaxLength = 16
        Me.txtLoadInfo3.Name = "txtLoadInfo3"
        Me.txtLoadInfo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLoadInfo3.Size = New System.Drawing.Size(81, 20)
        Me.txtLoadInfo3.TabIndex = 121
        Me.txtLoadInfo3.TabStop = False
        Me.txtLoadInfo3.Tag = "3"
        Me.txtLoadInfo3.Text = "Load not active"
        '
        'txtLoadInfo2
        '
        Me.txtLoadInfo2.AcceptsReturn = True
        Me.txtLoadInfo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLoadInfo2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLoadInfo2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoadInfo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLoadInfo2.Location = New System.Drawing.Point(392, 408)
        Me.txtLoadInfo2.MaxLength = 16
        Me.txtLoadInfo2.Name = "txtLoadInfo2"
        Me.txtLoadInfo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLoadInfo2.Size = New System.Drawing.Size(81, 20)
        Me.txtLoadInfo2.TabIndex = 120
        Me.txtLoadInfo2.TabStop = False
        Me.txtLoadInfo2.Tag = "2"
        Me.txtLoadInfo2.Text = "Load not active"
        '
        'txtLoadInfo1
        '
        Me.txtLoadInfo1.AcceptsReturn = True
        Me.txtLoadInfo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLoadInfo1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLoadInfo1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoadInfo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLoadInfo1.Location = New System.Drawing.Point(304, 408)
        Me.txtLoadInfo1.MaxLength = 16
        Me.txtLoadInfo1.Name = "txtLoadInfo1"
        Me.txtLoadInfo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLoadInfo1.Size = New System.Drawing.Size(81, 20)
        Me.txtLoadInfo1.TabIndex = 119
        Me.txtLoadInfo1.TabStop = False
        Me.txtLoadInfo1.Tag = "1"
        Me.txtLoadInfo1.Text = "Load not active"
        '
        'cmdPacking
        '
        Me.cmdPacking.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdPacking.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPacking.Enabled = False
        Me.cmdPacking.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPacking.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPacking.Location = New System.Drawing.Point(227, 458)
        Me.cmdPacking.Name = "cmdPacking"
        Me.cmdPacking.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPacking.Size = New System.Drawing.Size(105, 25)
        Me.cmdPacking.TabIndex = 278
        Me.cmdPacking.Text = "&PACKINGS"
        Me.cmdPacking.UseVisualStyleBackColor = False
        '
        'cmdTrays
        '
        Me.cmdTrays.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdTrays.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdTrays.Enabled = False
        Me.cmdTrays.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTrays.Location = New System.Drawing.Point(122, 458)
        Me.cmdTrays.Name = "cmdTrays"
        Me.cmdTrays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTrays.Size = New System.Drawing.Size(105, 25)
        Me.cmdTrays.TabIndex = 277
        Me.cmdTrays.Text = "&TRAYS"
        Me.cmdTrays.UseVisualStyleBackColor = False
        '
        'btnWarning4
        '
        Me.btnWarning4.AutoSize = True
        Me.btnWarning4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnWarning4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWarning4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWarning4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWarning4.Image = CType(resources.GetObject("btnWarning4.Image"), System.Drawing.Image)
        Me.btnWarning4.Location = New System.Drawing.Point(568, 407)
        Me.btnWarning4.Name = "btnWarning4"
        Me.btnWarning4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWarning4.Size = New System.Drawing.Size(85, 23)
        Me.btnWarning4.TabIndex = 276
        Me.btnWarning4.Tag = "4"
        Me.btnWarning4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWarning4.UseVisualStyleBackColor = False
        '
        'btnWarning3
        '
        Me.btnWarning3.AutoSize = True
        Me.btnWarning3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnWarning3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWarning3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWarning3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWarning3.Image = CType(resources.GetObject("btnWarning3.Image"), System.Drawing.Image)
        Me.btnWarning3.Location = New System.Drawing.Point(480, 407)
        Me.btnWarning3.Name = "btnWarning3"
        Me.btnWarning3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWarning3.Size = New System.Drawing.Size(85, 23)
        Me.btnWarning3.TabIndex = 275
        Me.btnWarning3.Tag = "3"
        Me.btnWarning3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWarning3.UseVisualStyleBackColor = False
        '
        'btnWarning2
        '
        Me.btnWarning2.AutoSize = True
        Me.btnWarning2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnWarning2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWarning2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWarning2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWarning2.Image = CType(resources.GetObject("btnWarning2.Image"), System.Drawing.Image)
        Me.btnWarning2.Location = New System.Drawing.Point(392, 407)
        Me.btnWarning2.Name = "btnWarning2"
        Me.btnWarning2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWarning2.Size = New System.Drawing.Size(85, 23)
        Me.btnWarning2.TabIndex = 274
        Me.btnWarning2.Tag = "2"
        Me.btnWarning2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWarning2.UseVisualStyleBackColor = False
        '
        'btnWarning1
        '
        Me.btnWarning1.AutoSize = True
        Me.btnWarning1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnWarning1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWarning1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWarning1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWarning1.Image = CType(resources.GetObject("btnWarning1.Image"), System.Drawing.Image)
        Me.btnWarning1.Location = New System.Drawing.Point(304, 407)
        Me.btnWarning1.Name = "btnWarning1"
        Me.btnWarning1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWarning1.Size = New System.Drawing.Size(85, 23)
        Me.btnWarning1.TabIndex = 273
        Me.btnWarning1.Tag = "1"
        Me.btnWarning1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnWarning1.UseVisualStyleBackColor = False
        '
        'btnWarning0
        '
        Me.btnWarning0.AutoSize = True
        Me.btnWarning0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnWarning0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWarning0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWarning0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWarning0.Image = CType(resources.GetObject("btnWarning0.Image"), System.Drawing.Image)
        Me.btnWarning0.Location = New System.Drawing.Point(216, 407)
        Me.btnWarning0.Name = "btnWarning0"
        Me.btnWarning0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWarning0.Size = New System.Drawing.Size(85, 23)
        Me.btnWarning0.TabIndex = 272
        Me.btnWarning0.Tag = "0"
        Me.btnWarning0.UseVisualStyleBackColor = False
        '
        'fraLiquid
        '
        Me.fraLiquid.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraLiquid.Controls.Add(Me.Label8)
        Me.fraLiquid.Controls.Add(Me.Label7)
        Me.fraLiquid.Controls.Add(Me.Label4)
        Me.fraLiquid.Controls.Add(Me.Label2)
        Me.fraLiquid.Controls.Add(Me.txtLiqMax4)
        Me.fraLiquid.Controls.Add(Me.txtLiqMax3)
        Me.fraLiquid.Controls.Add(Me.txtLiqMax2)
        Me.fraLiquid.Controls.Add(Me.txtLiqMax1)
        Me.fraLiquid.Controls.Add(Me.txtLiqMax0)
        Me.fraLiquid.Controls.Add(Me.txtLiqMin4)
        Me.fraLiquid.Controls.Add(Me.txtLiqMin3)
        Me.fraLiquid.Controls.Add(Me.txtLiqMin2)
        Me.fraLiquid.Controls.Add(Me.txtLiqMin1)
        Me.fraLiquid.Controls.Add(Me.txtLiqMin0)
        Me.fraLiquid.Controls.Add(Me.txtLiqViscosity4)
        Me.fraLiquid.Controls.Add(Me.txtLiqViscosity3)
        Me.fraLiquid.Controls.Add(Me.txtLiqViscosity2)
        Me.fraLiquid.Controls.Add(Me.txtLiqViscosity1)
        Me.fraLiquid.Controls.Add(Me.txtLiqViscosity0)
        Me.fraLiquid.Controls.Add(Me.txtSurfTension4)
        Me.fraLiquid.Controls.Add(Me.txtSurfTension3)
        Me.fraLiquid.Controls.Add(Me.txtSurfTension2)
        Me.fraLiquid.Controls.Add(Me.txtSurfTension1)
        Me.fraLiquid.Controls.Add(Me.txtSurfTension0)
        Me.fraLiquid.Controls.Add(Me.txtLiqVolRate4)
        Me.fraLiquid.Controls.Add(Me.txtLiqVolRate3)
        Me.fraLiquid.Controls.Add(Me.txtLiqVolRate2)
        Me.fraLiquid.Controls.Add(Me.txtLiqVolRate1)
        Me.fraLiquid.Controls.Add(Me.txtLiqVolRate0)
        Me.fraLiquid.Controls.Add(Me.txtLiqDensity4)
        Me.fraLiquid.Controls.Add(Me.txtLiqDensity3)
        Me.fraLiquid.Controls.Add(Me.txtLiqDensity2)
        Me.fraLiquid.Controls.Add(Me.txtLiqDensity1)
        Me.fraLiquid.Controls.Add(Me.txtLiqDensity0)
        Me.fraLiquid.Controls.Add(Me.txtLiqMassRate4)
        Me.fraLiquid.Controls.Add(Me.txtLiqMassRate3)
        Me.fraLiquid.Controls.Add(Me.txtLiqMassRate2)
        Me.fraLiquid.Controls.Add(Me.txtLiqMassRate1)
        Me.fraLiquid.Controls.Add(Me.txtLiqMassRate0)
        Me.fraLiquid.Controls.Add(Me.lblUnits11)
        Me.fraLiquid.Controls.Add(Me.lblUnits7)
        Me.fraLiquid.Controls.Add(Me.lblUnits8)
        Me.fraLiquid.Controls.Add(Me.lblUnits9)
        Me.fraLiquid.Controls.Add(Me.lblUnits10)
        Me.fraLiquid.Controls.Add(Me.lblLineName11)
        Me.fraLiquid.Controls.Add(Me.lblLineName10)
        Me.fraLiquid.Controls.Add(Me.lblLineName9)
        Me.fraLiquid.Controls.Add(Me.lblLineName8)
        Me.fraLiquid.Controls.Add(Me.lblLineName7)
        Me.fraLiquid.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLiquid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraLiquid.Location = New System.Drawing.Point(16, 272)
        Me.fraLiquid.Name = "fraLiquid"
        Me.fraLiquid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLiquid.Size = New System.Drawing.Size(641, 134)
        Me.fraLiquid.TabIndex = 105
        Me.fraLiquid.TabStop = False
        Me.fraLiquid.Text = "Liquid"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label8.Location = New System.Drawing.Point(144, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(49, 17)
        Me.Label8.TabIndex = 129
        Me.Label8.Text = "%"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label7.Location = New System.Drawing.Point(144, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(49, 17)
        Me.Label7.TabIndex = 128
        Me.Label7.Text = "%"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(40, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 17)
        Me.Label4.TabIndex = 127
        Me.Label4.Text = "Max. Rate"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(40, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(89, 17)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Min. Rate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtLiqMax4
        '
        Me.txtLiqMax4.AcceptsReturn = True
        Me.txtLiqMax4.BackColor = System.Drawing.Color.White
        Me.txtLiqMax4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMax4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMax4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMax4.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMax4.Location = New System.Drawing.Point(552, 112)
        Me.txtLiqMax4.MaxLength = 15
        Me.txtLiqMax4.Name = "txtLiqMax4"
        Me.txtLiqMax4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMax4.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMax4.TabIndex = 84
        Me.txtLiqMax4.Tag = "4"
        '
        'txtLiqMax3
        '
        Me.txtLiqMax3.AcceptsReturn = True
        Me.txtLiqMax3.BackColor = System.Drawing.Color.White
        Me.txtLiqMax3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMax3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMax3.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMax3.Location = New System.Drawing.Point(464, 112)
        Me.txtLiqMax3.MaxLength = 15
        Me.txtLiqMax3.Name = "txtLiqMax3"
        Me.txtLiqMax3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMax3.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMax3.TabIndex = 83
        Me.txtLiqMax3.Tag = "3"
        '
        'txtLiqMax2
        '
        Me.txtLiqMax2.AcceptsReturn = True
        Me.txtLiqMax2.BackColor = System.Drawing.Color.White
        Me.txtLiqMax2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMax2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMax2.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMax2.Location = New System.Drawing.Point(376, 112)
        Me.txtLiqMax2.MaxLength = 15
        Me.txtLiqMax2.Name = "txtLiqMax2"
        Me.txtLiqMax2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMax2.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMax2.TabIndex = 82
        Me.txtLiqMax2.Tag = "2"
        '
        'txtLiqMax1
        '
        Me.txtLiqMax1.AcceptsReturn = True
        Me.txtLiqMax1.BackColor = System.Drawing.Color.White
        Me.txtLiqMax1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMax1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMax1.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMax1.Location = New System.Drawing.Point(288, 112)
        Me.txtLiqMax1.MaxLength = 15
        Me.txtLiqMax1.Name = "txtLiqMax1"
        Me.txtLiqMax1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMax1.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMax1.TabIndex = 81
        Me.txtLiqMax1.Tag = "1"
        '
        'txtLiqMax0
        '
        Me.txtLiqMax0.AcceptsReturn = True
        Me.txtLiqMax0.BackColor = System.Drawing.Color.White
        Me.txtLiqMax0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMax0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMax0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMax0.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMax0.Location = New System.Drawing.Point(200, 112)
        Me.txtLiqMax0.MaxLength = 15
        Me.txtLiqMax0.Name = "txtLiqMax0"
        Me.txtLiqMax0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMax0.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMax0.TabIndex = 80
        Me.txtLiqMax0.Tag = "0"
        '
        'txtLiqMin4
        '
        Me.txtLiqMin4.AcceptsReturn = True
        Me.txtLiqMin4.BackColor = System.Drawing.Color.White
        Me.txtLiqMin4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMin4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMin4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMin4.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMin4.Location = New System.Drawing.Point(552, 96)
        Me.txtLiqMin4.MaxLength = 15
        Me.txtLiqMin4.Name = "txtLiqMin4"
        Me.txtLiqMin4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMin4.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMin4.TabIndex = 79
        Me.txtLiqMin4.Tag = "4"
        '
        'txtLiqMin3
        '
        Me.txtLiqMin3.AcceptsReturn = True
        Me.txtLiqMin3.BackColor = System.Drawing.Color.White
        Me.txtLiqMin3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMin3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMin3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMin3.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMin3.Location = New System.Drawing.Point(464, 96)
        Me.txtLiqMin3.MaxLength = 15
        Me.txtLiqMin3.Name = "txtLiqMin3"
        Me.txtLiqMin3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMin3.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMin3.TabIndex = 78
        Me.txtLiqMin3.Tag = "3"
        '
        'txtLiqMin2
        '
        Me.txtLiqMin2.AcceptsReturn = True
        Me.txtLiqMin2.BackColor = System.Drawing.Color.White
        Me.txtLiqMin2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMin2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMin2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMin2.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMin2.Location = New System.Drawing.Point(376, 96)
        Me.txtLiqMin2.MaxLength = 15
        Me.txtLiqMin2.Name = "txtLiqMin2"
        Me.txtLiqMin2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMin2.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMin2.TabIndex = 77
        Me.txtLiqMin2.Tag = "2"
        '
        'txtLiqMin1
        '
        Me.txtLiqMin1.AcceptsReturn = True
        Me.txtLiqMin1.BackColor = System.Drawing.Color.White
        Me.txtLiqMin1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMin1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMin1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMin1.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMin1.Location = New System.Drawing.Point(288, 96)
        Me.txtLiqMin1.MaxLength = 15
        Me.txtLiqMin1.Name = "txtLiqMin1"
        Me.txtLiqMin1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMin1.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMin1.TabIndex = 76
        Me.txtLiqMin1.Tag = "1"
        '
        'txtLiqMin0
        '
        Me.txtLiqMin0.AcceptsReturn = True
        Me.txtLiqMin0.BackColor = System.Drawing.Color.White
        Me.txtLiqMin0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMin0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMin0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMin0.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMin0.Location = New System.Drawing.Point(200, 96)
        Me.txtLiqMin0.MaxLength = 15
        Me.txtLiqMin0.Name = "txtLiqMin0"
        Me.txtLiqMin0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMin0.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMin0.TabIndex = 75
        Me.txtLiqMin0.Tag = "0"
        '
        'txtLiqViscosity4
        '
        Me.txtLiqViscosity4.AcceptsReturn = True
        Me.txtLiqViscosity4.BackColor = System.Drawing.Color.White
        Me.txtLiqViscosity4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqViscosity4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqViscosity4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqViscosity4.ForeColor = System.Drawing.Color.Black
        Me.txtLiqViscosity4.Location = New System.Drawing.Point(552, 80)
        Me.txtLiqViscosity4.MaxLength = 15
        Me.txtLiqViscosity4.Name = "txtLiqViscosity4"
        Me.txtLiqViscosity4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqViscosity4.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqViscosity4.TabIndex = 74
        Me.txtLiqViscosity4.Tag = "4"
        '
        'txtLiqViscosity3
        '
        Me.txtLiqViscosity3.AcceptsReturn = True
        Me.txtLiqViscosity3.BackColor = System.Drawing.Color.White
        Me.txtLiqViscosity3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqViscosity3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqViscosity3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqViscosity3.ForeColor = System.Drawing.Color.Black
        Me.txtLiqViscosity3.Location = New System.Drawing.Point(464, 80)
        Me.txtLiqViscosity3.MaxLength = 15
        Me.txtLiqViscosity3.Name = "txtLiqViscosity3"
        Me.txtLiqViscosity3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqViscosity3.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqViscosity3.TabIndex = 73
        Me.txtLiqViscosity3.Tag = "3"
        '
        'txtLiqViscosity2
        '
        Me.txtLiqViscosity2.AcceptsReturn = True
        Me.txtLiqViscosity2.BackColor = System.Drawing.Color.White
        Me.txtLiqViscosity2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqViscosity2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqViscosity2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqViscosity2.ForeColor = System.Drawing.Color.Black
        Me.txtLiqViscosity2.Location = New System.Drawing.Point(376, 80)
        Me.txtLiqViscosity2.MaxLength = 15
        Me.txtLiqViscosity2.Name = "txtLiqViscosity2"
        Me.txtLiqViscosity2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqViscosity2.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqViscosity2.TabIndex = 72
        Me.txtLiqViscosity2.Tag = "2"
        '
        'txtLiqViscosity1
        '
        Me.txtLiqViscosity1.AcceptsReturn = True
        Me.txtLiqViscosity1.BackColor = System.Drawing.Color.White
        Me.txtLiqViscosity1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqViscosity1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqViscosity1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqViscosity1.ForeColor = System.Drawing.Color.Black
        Me.txtLiqViscosity1.Location = New System.Drawing.Point(288, 80)
        Me.txtLiqViscosity1.MaxLength = 15
        Me.txtLiqViscosity1.Name = "txtLiqViscosity1"
        Me.txtLiqViscosity1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqViscosity1.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqViscosity1.TabIndex = 71
        Me.txtLiqViscosity1.Tag = "1"
        '
        'txtLiqViscosity0
        '
        Me.txtLiqViscosity0.AcceptsReturn = True
        Me.txtLiqViscosity0.BackColor = System.Drawing.Color.White
        Me.txtLiqViscosity0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqViscosity0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqViscosity0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqViscosity0.ForeColor = System.Drawing.Color.Black
        Me.txtLiqViscosity0.Location = New System.Drawing.Point(200, 80)
        Me.txtLiqViscosity0.MaxLength = 15
        Me.txtLiqViscosity0.Name = "txtLiqViscosity0"
        Me.txtLiqViscosity0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqViscosity0.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqViscosity0.TabIndex = 70
        Me.txtLiqViscosity0.Tag = "0"
        '
        'txtSurfTension4
        '
        Me.txtSurfTension4.AcceptsReturn = True
        Me.txtSurfTension4.BackColor = System.Drawing.Color.White
        Me.txtSurfTension4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSurfTension4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSurfTension4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurfTension4.ForeColor = System.Drawing.Color.Black
        Me.txtSurfTension4.Location = New System.Drawing.Point(552, 64)
        Me.txtSurfTension4.MaxLength = 15
        Me.txtSurfTension4.Name = "txtSurfTension4"
        Me.txtSurfTension4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSurfTension4.Size = New System.Drawing.Size(81, 20)
        Me.txtSurfTension4.TabIndex = 69
        Me.txtSurfTension4.Tag = "4"
        '
        'txtSurfTension3
        '
        Me.txtSurfTension3.AcceptsReturn = True
        Me.txtSurfTension3.BackColor = System.Drawing.Color.White
        Me.txtSurfTension3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSurfTension3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSurfTension3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurfTension3.ForeColor = System.Drawing.Color.Black
        Me.txtSurfTension3.Location = New System.Drawing.Point(464, 64)
        Me.txtSurfTension3.MaxLength = 15
        Me.txtSurfTension3.Name = "txtSurfTension3"
        Me.txtSurfTension3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSurfTension3.Size = New System.Drawing.Size(81, 20)
        Me.txtSurfTension3.TabIndex = 68
        Me.txtSurfTension3.Tag = "3"
        '
        'txtSurfTension2
        '
        Me.txtSurfTension2.AcceptsReturn = True
        Me.txtSurfTension2.BackColor = System.Drawing.Color.White
        Me.txtSurfTension2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSurfTension2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSurfTension2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurfTension2.ForeColor = System.Drawing.Color.Black
        Me.txtSurfTension2.Location = New System.Drawing.Point(376, 64)
        Me.txtSurfTension2.MaxLength = 15
        Me.txtSurfTension2.Name = "txtSurfTension2"
        Me.txtSurfTension2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSurfTension2.Size = New System.Drawing.Size(81, 20)
        Me.txtSurfTension2.TabIndex = 67
        Me.txtSurfTension2.Tag = "2"
        '
        'txtSurfTension1
        '
        Me.txtSurfTension1.AcceptsReturn = True
        Me.txtSurfTension1.BackColor = System.Drawing.Color.White
        Me.txtSurfTension1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSurfTension1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSurfTension1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurfTension1.ForeColor = System.Drawing.Color.Black
        Me.txtSurfTension1.Location = New System.Drawing.Point(288, 64)
        Me.txtSurfTension1.MaxLength = 15
        Me.txtSurfTension1.Name = "txtSurfTension1"
        Me.txtSurfTension1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSurfTension1.Size = New System.Drawing.Size(81, 20)
        Me.txtSurfTension1.TabIndex = 66
        Me.txtSurfTension1.Tag = "1"
        '
        'txtSurfTension0
        '
        Me.txtSurfTension0.AcceptsReturn = True
        Me.txtSurfTension0.BackColor = System.Drawing.Color.White
        Me.txtSurfTension0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSurfTension0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSurfTension0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurfTension0.ForeColor = System.Drawing.Color.Black
        Me.txtSurfTension0.Location = New System.Drawing.Point(200, 64)
        Me.txtSurfTension0.MaxLength = 15
        Me.txtSurfTension0.Name = "txtSurfTension0"
        Me.txtSurfTension0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSurfTension0.Size = New System.Drawing.Size(81, 20)
        Me.txtSurfTension0.TabIndex = 65
        Me.txtSurfTension0.Tag = "0"
        '
        'txtLiqVolRate4
        '
        Me.txtLiqVolRate4.AcceptsReturn = True
        Me.txtLiqVolRate4.BackColor = System.Drawing.Color.White
        Me.txtLiqVolRate4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqVolRate4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqVolRate4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqVolRate4.ForeColor = System.Drawing.Color.Black
        Me.txtLiqVolRate4.Location = New System.Drawing.Point(552, 48)
        Me.txtLiqVolRate4.MaxLength = 15
        Me.txtLiqVolRate4.Name = "txtLiqVolRate4"
        Me.txtLiqVolRate4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqVolRate4.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqVolRate4.TabIndex = 64
        Me.txtLiqVolRate4.Tag = "4"
        '
        'txtLiqVolRate3
        '
        Me.txtLiqVolRate3.AcceptsReturn = True
        Me.txtLiqVolRate3.BackColor = System.Drawing.Color.White
        Me.txtLiqVolRate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqVolRate3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqVolRate3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqVolRate3.ForeColor = System.Drawing.Color.Black
        Me.txtLiqVolRate3.Location = New System.Drawing.Point(464, 48)
        Me.txtLiqVolRate3.MaxLength = 15
        Me.txtLiqVolRate3.Name = "txtLiqVolRate3"
        Me.txtLiqVolRate3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqVolRate3.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqVolRate3.TabIndex = 63
        Me.txtLiqVolRate3.Tag = "3"
        '
        'txtLiqVolRate2
        '
        Me.txtLiqVolRate2.AcceptsReturn = True
        Me.txtLiqVolRate2.BackColor = System.Drawing.Color.White
        Me.txtLiqVolRate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqVolRate2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqVolRate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqVolRate2.ForeColor = System.Drawing.Color.Black
        Me.txtLiqVolRate2.Location = New System.Drawing.Point(376, 48)
        Me.txtLiqVolRate2.MaxLength = 15
        Me.txtLiqVolRate2.Name = "txtLiqVolRate2"
        Me.txtLiqVolRate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqVolRate2.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqVolRate2.TabIndex = 62
        Me.txtLiqVolRate2.Tag = "2"
        '
        'txtLiqVolRate1
        '
        Me.txtLiqVolRate1.AcceptsReturn = True
        Me.txtLiqVolRate1.BackColor = System.Drawing.Color.White
        Me.txtLiqVolRate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqVolRate1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqVolRate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqVolRate1.ForeColor = System.Drawing.Color.Black
        Me.txtLiqVolRate1.Location = New System.Drawing.Point(288, 48)
        Me.txtLiqVolRate1.MaxLength = 15
        Me.txtLiqVolRate1.Name = "txtLiqVolRate1"
        Me.txtLiqVolRate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqVolRate1.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqVolRate1.TabIndex = 61
        Me.txtLiqVolRate1.Tag = "1"
        '
        'txtLiqVolRate0
        '
        Me.txtLiqVolRate0.AcceptsReturn = True
        Me.txtLiqVolRate0.BackColor = System.Drawing.Color.White
        Me.txtLiqVolRate0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqVolRate0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqVolRate0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqVolRate0.ForeColor = System.Drawing.Color.Black
        Me.txtLiqVolRate0.Location = New System.Drawing.Point(200, 48)
        Me.txtLiqVolRate0.MaxLength = 15
        Me.txtLiqVolRate0.Name = "txtLiqVolRate0"
        Me.txtLiqVolRate0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqVolRate0.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqVolRate0.TabIndex = 60
        Me.txtLiqVolRate0.Tag = "0"
        '
        'txtLiqDensity4
        '
        Me.txtLiqDensity4.AcceptsReturn = True
        Me.txtLiqDensity4.BackColor = System.Drawing.Color.White
        Me.txtLiqDensity4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqDensity4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqDensity4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqDensity4.ForeColor = System.Drawing.Color.Black
        Me.txtLiqDensity4.Location = New System.Drawing.Point(552, 32)
        Me.txtLiqDensity4.MaxLength = 15
        Me.txtLiqDensity4.Name = "txtLiqDensity4"
        Me.txtLiqDensity4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqDensity4.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqDensity4.TabIndex = 59
        Me.txtLiqDensity4.Tag = "4"
        '
        'txtLiqDensity3
        '
        Me.txtLiqDensity3.AcceptsReturn = True
        Me.txtLiqDensity3.BackColor = System.Drawing.Color.White
        Me.txtLiqDensity3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqDensity3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqDensity3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqDensity3.ForeColor = System.Drawing.Color.Black
        Me.txtLiqDensity3.Location = New System.Drawing.Point(464, 32)
        Me.txtLiqDensity3.MaxLength = 15
        Me.txtLiqDensity3.Name = "txtLiqDensity3"
        Me.txtLiqDensity3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqDensity3.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqDensity3.TabIndex = 58
        Me.txtLiqDensity3.Tag = "3"
        '
        'txtLiqDensity2
        '
        Me.txtLiqDensity2.AcceptsReturn = True
        Me.txtLiqDensity2.BackColor = System.Drawing.Color.White
        Me.txtLiqDensity2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqDensity2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqDensity2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqDensity2.ForeColor = System.Drawing.Color.Black
        Me.txtLiqDensity2.Location = New System.Drawing.Point(376, 32)
        Me.txtLiqDensity2.MaxLength = 15
        Me.txtLiqDensity2.Name = "txtLiqDensity2"
        Me.txtLiqDensity2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqDensity2.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqDensity2.TabIndex = 57
        Me.txtLiqDensity2.Tag = "2"
        '
        'txtLiqDensity1
        '
        Me.txtLiqDensity1.AcceptsReturn = True
        Me.txtLiqDensity1.BackColor = System.Drawing.Color.White
        Me.txtLiqDensity1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqDensity1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqDensity1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqDensity1.ForeColor = System.Drawing.Color.Black
        Me.txtLiqDensity1.Location = New System.Drawing.Point(288, 32)
        Me.txtLiqDensity1.MaxLength = 15
        Me.txtLiqDensity1.Name = "txtLiqDensity1"
        Me.txtLiqDensity1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqDensity1.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqDensity1.TabIndex = 56
        Me.txtLiqDensity1.Tag = "1"
        '
        'txtLiqDensity0
        '
        Me.txtLiqDensity0.AcceptsReturn = True
        Me.txtLiqDensity0.BackColor = System.Drawing.Color.White
        Me.txtLiqDensity0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqDensity0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqDensity0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqDensity0.ForeColor = System.Drawing.Color.Black
        Me.txtLiqDensity0.Location = New System.Drawing.Point(200, 32)
        Me.txtLiqDensity0.MaxLength = 15
        Me.txtLiqDensity0.Name = "txtLiqDensity0"
        Me.txtLiqDensity0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqDensity0.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqDensity0.TabIndex = 55
        Me.txtLiqDensity0.Tag = "0"
        '
        'txtLiqMassRate4
        '
        Me.txtLiqMassRate4.AcceptsReturn = True
        Me.txtLiqMassRate4.BackColor = System.Drawing.Color.White
        Me.txtLiqMassRate4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMassRate4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMassRate4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMassRate4.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMassRate4.Location = New System.Drawing.Point(552, 16)
        Me.txtLiqMassRate4.MaxLength = 15
        Me.txtLiqMassRate4.Name = "txtLiqMassRate4"
        Me.txtLiqMassRate4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMassRate4.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMassRate4.TabIndex = 54
        Me.txtLiqMassRate4.Tag = "4"
        '
        'txtLiqMassRate3
        '
        Me.txtLiqMassRate3.AcceptsReturn = True
        Me.txtLiqMassRate3.BackColor = System.Drawing.Color.White
        Me.txtLiqMassRate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMassRate3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMassRate3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMassRate3.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMassRate3.Location = New System.Drawing.Point(464, 16)
        Me.txtLiqMassRate3.MaxLength = 15
        Me.txtLiqMassRate3.Name = "txtLiqMassRate3"
        Me.txtLiqMassRate3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMassRate3.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMassRate3.TabIndex = 53
        Me.txtLiqMassRate3.Tag = "3"
        '
        'txtLiqMassRate2
        '
        Me.txtLiqMassRate2.AcceptsReturn = True
        Me.txtLiqMassRate2.BackColor = System.Drawing.Color.White
        Me.txtLiqMassRate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMassRate2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMassRate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMassRate2.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMassRate2.Location = New System.Drawing.Point(376, 16)
        Me.txtLiqMassRate2.MaxLength = 15
        Me.txtLiqMassRate2.Name = "txtLiqMassRate2"
        Me.txtLiqMassRate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMassRate2.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMassRate2.TabIndex = 52
        Me.txtLiqMassRate2.Tag = "2"
        '
        'txtLiqMassRate1
        '
        Me.txtLiqMassRate1.AcceptsReturn = True
        Me.txtLiqMassRate1.BackColor = System.Drawing.Color.White
        Me.txtLiqMassRate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMassRate1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMassRate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMassRate1.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMassRate1.Location = New System.Drawing.Point(288, 16)
        Me.txtLiqMassRate1.MaxLength = 15
        Me.txtLiqMassRate1.Name = "txtLiqMassRate1"
        Me.txtLiqMassRate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMassRate1.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMassRate1.TabIndex = 51
        Me.txtLiqMassRate1.Tag = "1"
        '
        'txtLiqMassRate0
        '
        Me.txtLiqMassRate0.AcceptsReturn = True
        Me.txtLiqMassRate0.BackColor = System.Drawing.Color.White
        Me.txtLiqMassRate0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLiqMassRate0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLiqMassRate0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLiqMassRate0.ForeColor = System.Drawing.Color.Black
        Me.txtLiqMassRate0.Location = New System.Drawing.Point(200, 16)
        Me.txtLiqMassRate0.MaxLength = 15
        Me.txtLiqMassRate0.Name = "txtLiqMassRate0"
        Me.txtLiqMassRate0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLiqMassRate0.Size = New System.Drawing.Size(81, 20)
        Me.txtLiqMassRate0.TabIndex = 50
        Me.txtLiqMassRate0.Tag = "0"
        '
        'lblUnits11
        '
        Me.lblUnits11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnits11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnits11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits11.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblUnits11.Location = New System.Drawing.Point(144, 80)
        Me.lblUnits11.Name = "lblUnits11"
        Me.lblUnits11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnits11.Size = New System.Drawing.Size(49, 17)
        Me.lblUnits11.TabIndex = 115
        Me.lblUnits11.Text = "cP"
        Me.lblUnits11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits7
        '
        Me.lblUnits7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnits7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnits7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits7.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblUnits7.Location = New System.Drawing.Point(144, 16)
        Me.lblUnits7.Name = "lblUnits7"
        Me.lblUnits7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnits7.Size = New System.Drawing.Size(49, 17)
        Me.lblUnits7.TabIndex = 114
        Me.lblUnits7.Text = "lb/hr"
        Me.lblUnits7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits8
        '
        Me.lblUnits8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnits8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnits8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits8.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblUnits8.Location = New System.Drawing.Point(144, 32)
        Me.lblUnits8.Name = "lblUnits8"
        Me.lblUnits8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnits8.Size = New System.Drawing.Size(49, 17)
        Me.lblUnits8.TabIndex = 113
        Me.lblUnits8.Text = "lb/ft3"
        Me.lblUnits8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits9
        '
        Me.lblUnits9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnits9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnits9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits9.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblUnits9.Location = New System.Drawing.Point(144, 48)
        Me.lblUnits9.Name = "lblUnits9"
        Me.lblUnits9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnits9.Size = New System.Drawing.Size(49, 17)
        Me.lblUnits9.TabIndex = 112
        Me.lblUnits9.Text = "ft3/hr"
        Me.lblUnits9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits10
        '
        Me.lblUnits10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnits10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnits10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits10.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblUnits10.Location = New System.Drawing.Point(136, 64)
        Me.lblUnits10.Name = "lblUnits10"
        Me.lblUnits10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnits10.Size = New System.Drawing.Size(57, 17)
        Me.lblUnits10.TabIndex = 111
        Me.lblUnits10.Text = "dyne/cm"
        Me.lblUnits10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLineName11
        '
        Me.lblLineName11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName11.ForeColor = System.Drawing.Color.Black
        Me.lblLineName11.Location = New System.Drawing.Point(40, 80)
        Me.lblLineName11.Name = "lblLineName11"
        Me.lblLineName11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName11.Size = New System.Drawing.Size(89, 17)
        Me.lblLineName11.TabIndex = 110
        Me.lblLineName11.Text = "Viscosity"
        Me.lblLineName11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLineName10
        '
        Me.lblLineName10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName10.ForeColor = System.Drawing.Color.Black
        Me.lblLineName10.Location = New System.Drawing.Point(16, 64)
        Me.lblLineName10.Name = "lblLineName10"
        Me.lblLineName10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName10.Size = New System.Drawing.Size(112, 17)
        Me.lblLineName10.TabIndex = 109
        Me.lblLineName10.Text = "Surface Tension"
        Me.lblLineName10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLineName9
        '
        Me.lblLineName9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName9.ForeColor = System.Drawing.Color.Black
        Me.lblLineName9.Location = New System.Drawing.Point(40, 48)
        Me.lblLineName9.Name = "lblLineName9"
        Me.lblLineName9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName9.Size = New System.Drawing.Size(89, 17)
        Me.lblLineName9.TabIndex = 108
        Me.lblLineName9.Text = "Volume Rate"
        Me.lblLineName9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLineName8
        '
        Me.lblLineName8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName8.ForeColor = System.Drawing.Color.Black
        Me.lblLineName8.Location = New System.Drawing.Point(56, 32)
        Me.lblLineName8.Name = "lblLineName8"
        Me.lblLineName8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName8.Size = New System.Drawing.Size(73, 17)
        Me.lblLineName8.TabIndex = 107
        Me.lblLineName8.Text = "Density"
        Me.lblLineName8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLineName7
        '
        Me.lblLineName7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName7.ForeColor = System.Drawing.Color.Black
        Me.lblLineName7.Location = New System.Drawing.Point(56, 16)
        Me.lblLineName7.Name = "lblLineName7"
        Me.lblLineName7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName7.Size = New System.Drawing.Size(73, 17)
        Me.lblLineName7.TabIndex = 106
        Me.lblLineName7.Text = "Mass Rate"
        Me.lblLineName7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraVapor
        '
        Me.fraVapor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraVapor.Controls.Add(Me.btnGasDensCalc4)
        Me.fraVapor.Controls.Add(Me.btnGasDensCalc3)
        Me.fraVapor.Controls.Add(Me.btnGasDensCalc2)
        Me.fraVapor.Controls.Add(Me.btnGasDensCalc1)
        Me.fraVapor.Controls.Add(Me.btnGasDensCalc0)
        Me.fraVapor.Controls.Add(Me.txtVapMax4)
        Me.fraVapor.Controls.Add(Me.txtVapMax3)
        Me.fraVapor.Controls.Add(Me.txtVapMax2)
        Me.fraVapor.Controls.Add(Me.txtVapMax1)
        Me.fraVapor.Controls.Add(Me.txtVapMax0)
        Me.fraVapor.Controls.Add(Me.txtVapMin4)
        Me.fraVapor.Controls.Add(Me.txtVapMin3)
        Me.fraVapor.Controls.Add(Me.txtVapMin2)
        Me.fraVapor.Controls.Add(Me.txtVapMin1)
        Me.fraVapor.Controls.Add(Me.txtVapMin0)
        Me.fraVapor.Controls.Add(Me.txtVapViscosity4)
        Me.fraVapor.Controls.Add(Me.txtVapViscosity3)
        Me.fraVapor.Controls.Add(Me.txtVapViscosity2)
        Me.fraVapor.Controls.Add(Me.txtVapViscosity1)
        Me.fraVapor.Controls.Add(Me.txtVapViscosity0)
        Me.fraVapor.Controls.Add(Me.txtVapVolRate1)
        Me.fraVapor.Controls.Add(Me.txtVapVolRate0)
        Me.fraVapor.Controls.Add(Me.txtVapVolRate2)
        Me.fraVapor.Controls.Add(Me.txtVapVolRate3)
        Me.fraVapor.Controls.Add(Me.txtVapVolRate4)
        Me.fraVapor.Controls.Add(Me.txtVapDensity0)
        Me.fraVapor.Controls.Add(Me.txtVapDensity1)
        Me.fraVapor.Controls.Add(Me.txtVapDensity2)
        Me.fraVapor.Controls.Add(Me.txtVapDensity3)
        Me.fraVapor.Controls.Add(Me.txtVapDensity4)
        Me.fraVapor.Controls.Add(Me.Label6)
        Me.fraVapor.Controls.Add(Me.Label5)
        Me.fraVapor.Controls.Add(Me.Label3)
        Me.fraVapor.Controls.Add(Me.Label1)
        Me.fraVapor.Controls.Add(Me.txtVapMassRate4)
        Me.fraVapor.Controls.Add(Me.txtVapMassRate3)
        Me.fraVapor.Controls.Add(Me.txtVapMassRate2)
        Me.fraVapor.Controls.Add(Me.txtVapMassRate1)
        Me.fraVapor.Controls.Add(Me.txtVapMassRate0)
        Me.fraVapor.Controls.Add(Me.lblLineName6)
        Me.fraVapor.Controls.Add(Me.lblLineName4)
        Me.fraVapor.Controls.Add(Me.lblLineName3)
        Me.fraVapor.Controls.Add(Me.lblUnits3)
        Me.fraVapor.Controls.Add(Me.lblUnits4)
        Me.fraVapor.Controls.Add(Me.lblUnits6)
        Me.fraVapor.Controls.Add(Me.btnAct)
        Me.fraVapor.Controls.Add(Me.btnStd)
        Me.fraVapor.Controls.Add(Me.lblLineName5)
        Me.fraVapor.Controls.Add(Me.lblUnits5)
        Me.fraVapor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraVapor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraVapor.Location = New System.Drawing.Point(16, 154)
        Me.fraVapor.Name = "fraVapor"
        Me.fraVapor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraVapor.Size = New System.Drawing.Size(641, 118)
        Me.fraVapor.TabIndex = 96
        Me.fraVapor.TabStop = False
        Me.fraVapor.Text = "Vapor"
        '
        'btnGasDensCalc4
        '
        Me.btnGasDensCalc4.BackColor = System.Drawing.SystemColors.Control
        Me.btnGasDensCalc4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGasDensCalc4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGasDensCalc4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGasDensCalc4.Location = New System.Drawing.Point(606, 32)
        Me.btnGasDensCalc4.Name = "btnGasDensCalc4"
        Me.btnGasDensCalc4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnGasDensCalc4.Size = New System.Drawing.Size(36, 20)
        Me.btnGasDensCalc4.TabIndex = 270
        Me.btnGasDensCalc4.Tag = "4"
        Me.btnGasDensCalc4.Text = "Calc"
        Me.btnGasDensCalc4.UseVisualStyleBackColor = False
        '
        'btnGasDensCalc3
        '
        Me.btnGasDensCalc3.BackColor = System.Drawing.SystemColors.Control
        Me.btnGasDensCalc3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGasDensCalc3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGasDensCalc3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGasDensCalc3.Location = New System.Drawing.Point(518, 32)
        Me.btnGasDensCalc3.Name = "btnGasDensCalc3"
        Me.btnGasDensCalc3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnGasDensCalc3.Size = New System.Drawing.Size(36, 20)
        Me.btnGasDensCalc3.TabIndex = 269
        Me.btnGasDensCalc3.Tag = "3"
        Me.btnGasDensCalc3.Text = "Calc"
        Me.btnGasDensCalc3.UseVisualStyleBackColor = False
        '
        'btnGasDensCalc2
        '
        Me.btnGasDensCalc2.BackColor = System.Drawing.SystemColors.Control
        Me.btnGasDensCalc2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGasDensCalc2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGasDensCalc2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGasDensCalc2.Location = New System.Drawing.Point(430, 32)
        Me.btnGasDensCalc2.Name = "btnGasDensCalc2"
        Me.btnGasDensCalc2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnGasDensCalc2.Size = New System.Drawing.Size(36, 20)
        Me.btnGasDensCalc2.TabIndex = 268
        Me.btnGasDensCalc2.Tag = "2"
        Me.btnGasDensCalc2.Text = "Calc"
        Me.btnGasDensCalc2.UseVisualStyleBackColor = False
        '
        'btnGasDensCalc1
        '
        Me.btnGasDensCalc1.BackColor = System.Drawing.SystemColors.Control
        Me.btnGasDensCalc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGasDensCalc1.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGasDensCalc1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGasDensCalc1.Location = New System.Drawing.Point(342, 32)
        Me.btnGasDensCalc1.Name = "btnGasDensCalc1"
        Me.btnGasDensCalc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnGasDensCalc1.Size = New System.Drawing.Size(36, 20)
        Me.btnGasDensCalc1.TabIndex = 267
        Me.btnGasDensCalc1.Tag = "1"
        Me.btnGasDensCalc1.Text = "Calc"
        Me.btnGasDensCalc1.UseVisualStyleBackColor = False
        '
        'btnGasDensCalc0
        '
        Me.btnGasDensCalc0.BackColor = System.Drawing.SystemColors.Control
        Me.btnGasDensCalc0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGasDensCalc0.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGasDensCalc0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGasDensCalc0.Location = New System.Drawing.Point(254, 32)
        Me.btnGasDensCalc0.Name = "btnGasDensCalc0"
        Me.btnGasDensCalc0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnGasDensCalc0.Size = New System.Drawing.Size(36, 20)
        Me.btnGasDensCalc0.TabIndex = 266
        Me.btnGasDensCalc0.Tag = "0"
        Me.btnGasDensCalc0.Text = "Calc"
        Me.btnGasDensCalc0.UseVisualStyleBackColor = False
        '
        'txtVapMax4
        '
        Me.txtVapMax4.AcceptsReturn = True
        Me.txtVapMax4.BackColor = System.Drawing.Color.White
        Me.txtVapMax4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMax4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMax4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMax4.ForeColor = System.Drawing.Color.Black
        Me.txtVapMax4.Location = New System.Drawing.Point(552, 96)
        Me.txtVapMax4.MaxLength = 15
        Me.txtVapMax4.Name = "txtVapMax4"
        Me.txtVapMax4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMax4.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMax4.TabIndex = 49
        Me.txtVapMax4.Tag = "4"
        '
        'txtVapMax3
        '
        Me.txtVapMax3.AcceptsReturn = True
        Me.txtVapMax3.BackColor = System.Drawing.Color.White
        Me.txtVapMax3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMax3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMax3.ForeColor = System.Drawing.Color.Black
        Me.txtVapMax3.Location = New System.Drawing.Point(464, 96)
        Me.txtVapMax3.MaxLength = 15
        Me.txtVapMax3.Name = "txtVapMax3"
        Me.txtVapMax3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMax3.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMax3.TabIndex = 48
        Me.txtVapMax3.Tag = "3"
        '
        'txtVapMax2
        '
        Me.txtVapMax2.AcceptsReturn = True
        Me.txtVapMax2.BackColor = System.Drawing.Color.White
        Me.txtVapMax2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMax2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMax2.ForeColor = System.Drawing.Color.Black
        Me.txtVapMax2.Location = New System.Drawing.Point(376, 96)
        Me.txtVapMax2.MaxLength = 15
        Me.txtVapMax2.Name = "txtVapMax2"
        Me.txtVapMax2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMax2.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMax2.TabIndex = 47
        Me.txtVapMax2.Tag = "2"
        '
        'txtVapMax1
        '
        Me.txtVapMax1.AcceptsReturn = True
        Me.txtVapMax1.BackColor = System.Drawing.Color.White
        Me.txtVapMax1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMax1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMax1.ForeColor = System.Drawing.Color.Black
        Me.txtVapMax1.Location = New System.Drawing.Point(288, 96)
        Me.txtVapMax1.MaxLength = 15
        Me.txtVapMax1.Name = "txtVapMax1"
        Me.txtVapMax1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMax1.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMax1.TabIndex = 46
        Me.txtVapMax1.Tag = "1"
        '
        'txtVapMax0
        '
        Me.txtVapMax0.AcceptsReturn = True
        Me.txtVapMax0.BackColor = System.Drawing.Color.White
        Me.txtVapMax0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMax0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMax0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMax0.ForeColor = System.Drawing.Color.Black
        Me.txtVapMax0.Location = New System.Drawing.Point(200, 96)
        Me.txtVapMax0.MaxLength = 15
        Me.txtVapMax0.Name = "txtVapMax0"
        Me.txtVapMax0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMax0.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMax0.TabIndex = 45
        Me.txtVapMax0.Tag = "0"
        '
        'txtVapMin4
        '
        Me.txtVapMin4.AcceptsReturn = True
        Me.txtVapMin4.BackColor = System.Drawing.Color.White
        Me.txtVapMin4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMin4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMin4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMin4.ForeColor = System.Drawing.Color.Black
        Me.txtVapMin4.Location = New System.Drawing.Point(552, 80)
        Me.txtVapMin4.MaxLength = 15
        Me.txtVapMin4.Name = "txtVapMin4"
        Me.txtVapMin4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMin4.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMin4.TabIndex = 44
        Me.txtVapMin4.Tag = "4"
        '
        'txtVapMin3
        '
        Me.txtVapMin3.AcceptsReturn = True
        Me.txtVapMin3.BackColor = System.Drawing.Color.White
        Me.txtVapMin3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMin3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMin3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMin3.ForeColor = System.Drawing.Color.Black
        Me.txtVapMin3.Location = New System.Drawing.Point(464, 80)
        Me.txtVapMin3.MaxLength = 15
        Me.txtVapMin3.Name = "txtVapMin3"
        Me.txtVapMin3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMin3.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMin3.TabIndex = 43
        Me.txtVapMin3.Tag = "3"
        '
        'txtVapMin2
        '
        Me.txtVapMin2.AcceptsReturn = True
        Me.txtVapMin2.BackColor = System.Drawing.Color.White
        Me.txtVapMin2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMin2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMin2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMin2.ForeColor = System.Drawing.Color.Black
        Me.txtVapMin2.Location = New System.Drawing.Point(376, 80)
        Me.txtVapMin2.MaxLength = 15
        Me.txtVapMin2.Name = "txtVapMin2"
        Me.txtVapMin2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMin2.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMin2.TabIndex = 42
        Me.txtVapMin2.Tag = "2"
        '
        'txtVapMin1
        '
        Me.txtVapMin1.AcceptsReturn = True
        Me.txtVapMin1.BackColor = System.Drawing.Color.White
        Me.txtVapMin1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMin1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMin1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMin1.ForeColor = System.Drawing.Color.Black
        Me.txtVapMin1.Location = New System.Drawing.Point(288, 80)
        Me.txtVapMin1.MaxLength = 15
        Me.txtVapMin1.Name = "txtVapMin1"
        Me.txtVapMin1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMin1.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMin1.TabIndex = 41
        Me.txtVapMin1.Tag = "1"
        '
        'txtVapMin0
        '
        Me.txtVapMin0.AcceptsReturn = True
        Me.txtVapMin0.BackColor = System.Drawing.Color.White
        Me.txtVapMin0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMin0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMin0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMin0.ForeColor = System.Drawing.Color.Black
        Me.txtVapMin0.Location = New System.Drawing.Point(200, 80)
        Me.txtVapMin0.MaxLength = 15
        Me.txtVapMin0.Name = "txtVapMin0"
        Me.txtVapMin0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMin0.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMin0.TabIndex = 40
        Me.txtVapMin0.Tag = "0"
        '
        'txtVapViscosity4
        '
        Me.txtVapViscosity4.AcceptsReturn = True
        Me.txtVapViscosity4.BackColor = System.Drawing.Color.White
        Me.txtVapViscosity4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapViscosity4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapViscosity4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapViscosity4.ForeColor = System.Drawing.Color.Black
        Me.txtVapViscosity4.Location = New System.Drawing.Point(552, 64)
        Me.txtVapViscosity4.MaxLength = 15
        Me.txtVapViscosity4.Name = "txtVapViscosity4"
        Me.txtVapViscosity4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapViscosity4.Size = New System.Drawing.Size(81, 20)
        Me.txtVapViscosity4.TabIndex = 39
        Me.txtVapViscosity4.Tag = "4"
        '
        'txtVapViscosity3
        '
        Me.txtVapViscosity3.AcceptsReturn = True
        Me.txtVapViscosity3.BackColor = System.Drawing.Color.White
        Me.txtVapViscosity3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapViscosity3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapViscosity3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapViscosity3.ForeColor = System.Drawing.Color.Black
        Me.txtVapViscosity3.Location = New System.Drawing.Point(464, 64)
        Me.txtVapViscosity3.MaxLength = 15
        Me.txtVapViscosity3.Name = "txtVapViscosity3"
        Me.txtVapViscosity3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapViscosity3.Size = New System.Drawing.Size(81, 20)
        Me.txtVapViscosity3.TabIndex = 38
        Me.txtVapViscosity3.Tag = "3"
        '
        'txtVapViscosity2
        '
        Me.txtVapViscosity2.AcceptsReturn = True
        Me.txtVapViscosity2.BackColor = System.Drawing.Color.White
        Me.txtVapViscosity2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapViscosity2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapViscosity2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapViscosity2.ForeColor = System.Drawing.Color.Black
        Me.txtVapViscosity2.Location = New System.Drawing.Point(376, 64)
        Me.txtVapViscosity2.MaxLength = 15
        Me.txtVapViscosity2.Name = "txtVapViscosity2"
        Me.txtVapViscosity2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapViscosity2.Size = New System.Drawing.Size(81, 20)
        Me.txtVapViscosity2.TabIndex = 37
        Me.txtVapViscosity2.Tag = "2"
        '
        'txtVapViscosity1
        '
        Me.txtVapViscosity1.AcceptsReturn = True
        Me.txtVapViscosity1.BackColor = System.Drawing.Color.White
        Me.txtVapViscosity1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapViscosity1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapViscosity1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapViscosity1.ForeColor = System.Drawing.Color.Black
        Me.txtVapViscosity1.Location = New System.Drawing.Point(288, 64)
        Me.txtVapViscosity1.MaxLength = 15
        Me.txtVapViscosity1.Name = "txtVapViscosity1"
        Me.txtVapViscosity1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapViscosity1.Size = New System.Drawing.Size(81, 20)
        Me.txtVapViscosity1.TabIndex = 36
        Me.txtVapViscosity1.Tag = "1"
        '
        'txtVapViscosity0
        '
        Me.txtVapViscosity0.AcceptsReturn = True
        Me.txtVapViscosity0.BackColor = System.Drawing.Color.White
        Me.txtVapViscosity0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapViscosity0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapViscosity0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapViscosity0.ForeColor = System.Drawing.Color.Black
        Me.txtVapViscosity0.Location = New System.Drawing.Point(200, 64)
        Me.txtVapViscosity0.MaxLength = 15
        Me.txtVapViscosity0.Name = "txtVapViscosity0"
        Me.txtVapViscosity0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapViscosity0.Size = New System.Drawing.Size(81, 20)
        Me.txtVapViscosity0.TabIndex = 35
        Me.txtVapViscosity0.Tag = "0"
        '
        'txtVapVolRate1
        '
        Me.txtVapVolRate1.AcceptsReturn = True
        Me.txtVapVolRate1.BackColor = System.Drawing.Color.White
        Me.txtVapVolRate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapVolRate1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapVolRate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapVolRate1.ForeColor = System.Drawing.Color.Black
        Me.txtVapVolRate1.Location = New System.Drawing.Point(288, 48)
        Me.txtVapVolRate1.MaxLength = 15
        Me.txtVapVolRate1.Name = "txtVapVolRate1"
        Me.txtVapVolRate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapVolRate1.Size = New System.Drawing.Size(81, 20)
        Me.txtVapVolRate1.TabIndex = 31
        Me.txtVapVolRate1.Tag = "1"
        '
        'txtVapVolRate0
        '
        Me.txtVapVolRate0.AcceptsReturn = True
        Me.txtVapVolRate0.BackColor = System.Drawing.Color.White
        Me.txtVapVolRate0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapVolRate0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapVolRate0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapVolRate0.ForeColor = System.Drawing.Color.Black
        Me.txtVapVolRate0.Location = New System.Drawing.Point(200, 48)
        Me.txtVapVolRate0.MaxLength = 15
        Me.txtVapVolRate0.Name = "txtVapVolRate0"
        Me.txtVapVolRate0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapVolRate0.Size = New System.Drawing.Size(81, 20)
        Me.txtVapVolRate0.TabIndex = 30
        Me.txtVapVolRate0.Tag = "0"
        '
        'txtVapVolRate2
        '
        Me.txtVapVolRate2.AcceptsReturn = True
        Me.txtVapVolRate2.BackColor = System.Drawing.Color.White
        Me.txtVapVolRate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapVolRate2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapVolRate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapVolRate2.ForeColor = System.Drawing.Color.Black
        Me.txtVapVolRate2.Location = New System.Drawing.Point(376, 48)
        Me.txtVapVolRate2.MaxLength = 15
        Me.txtVapVolRate2.Name = "txtVapVolRate2"
        Me.txtVapVolRate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapVolRate2.Size = New System.Drawing.Size(81, 20)
        Me.txtVapVolRate2.TabIndex = 32
        Me.txtVapVolRate2.Tag = "2"
        '
        'txtVapVolRate3
        '
        Me.txtVapVolRate3.AcceptsReturn = True
        Me.txtVapVolRate3.BackColor = System.Drawing.Color.White
        Me.txtVapVolRate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapVolRate3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapVolRate3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapVolRate3.ForeColor = System.Drawing.Color.Black
        Me.txtVapVolRate3.Location = New System.Drawing.Point(464, 48)
        Me.txtVapVolRate3.MaxLength = 15
        Me.txtVapVolRate3.Name = "txtVapVolRate3"
        Me.txtVapVolRate3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapVolRate3.Size = New System.Drawing.Size(81, 20)
        Me.txtVapVolRate3.TabIndex = 33
        Me.txtVapVolRate3.Tag = "3"
        '
        'txtVapVolRate4
        '
        Me.txtVapVolRate4.AcceptsReturn = True
        Me.txtVapVolRate4.BackColor = System.Drawing.Color.White
        Me.txtVapVolRate4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapVolRate4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapVolRate4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapVolRate4.ForeColor = System.Drawing.Color.Black
        Me.txtVapVolRate4.Location = New System.Drawing.Point(552, 48)
        Me.txtVapVolRate4.MaxLength = 15
        Me.txtVapVolRate4.Name = "txtVapVolRate4"
        Me.txtVapVolRate4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapVolRate4.Size = New System.Drawing.Size(81, 20)
        Me.txtVapVolRate4.TabIndex = 34
        Me.txtVapVolRate4.Tag = "4"
        '
        'txtVapDensity0
        '
        Me.txtVapDensity0.AcceptsReturn = True
        Me.txtVapDensity0.BackColor = System.Drawing.Color.White
        Me.txtVapDensity0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapDensity0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapDensity0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapDensity0.ForeColor = System.Drawing.Color.Black
        Me.txtVapDensity0.Location = New System.Drawing.Point(200, 32)
        Me.txtVapDensity0.MaxLength = 15
        Me.txtVapDensity0.Name = "txtVapDensity0"
        Me.txtVapDensity0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapDensity0.Size = New System.Drawing.Size(81, 20)
        Me.txtVapDensity0.TabIndex = 25
        Me.txtVapDensity0.Tag = "0"
        '
        'txtVapDensity1
        '
        Me.txtVapDensity1.AcceptsReturn = True
        Me.txtVapDensity1.BackColor = System.Drawing.Color.White
        Me.txtVapDensity1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapDensity1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapDensity1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapDensity1.ForeColor = System.Drawing.Color.Black
        Me.txtVapDensity1.Location = New System.Drawing.Point(288, 32)
        Me.txtVapDensity1.MaxLength = 15
        Me.txtVapDensity1.Name = "txtVapDensity1"
        Me.txtVapDensity1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapDensity1.Size = New System.Drawing.Size(81, 20)
        Me.txtVapDensity1.TabIndex = 26
        Me.txtVapDensity1.Tag = "1"
        '
        'txtVapDensity2
        '
        Me.txtVapDensity2.AcceptsReturn = True
        Me.txtVapDensity2.BackColor = System.Drawing.Color.White
        Me.txtVapDensity2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapDensity2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapDensity2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapDensity2.ForeColor = System.Drawing.Color.Black
        Me.txtVapDensity2.Location = New System.Drawing.Point(376, 32)
        Me.txtVapDensity2.MaxLength = 15
        Me.txtVapDensity2.Name = "txtVapDensity2"
        Me.txtVapDensity2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapDensity2.Size = New System.Drawing.Size(81, 20)
        Me.txtVapDensity2.TabIndex = 27
        Me.txtVapDensity2.Tag = "2"
        '
        'txtVapDensity3
        '
        Me.txtVapDensity3.AcceptsReturn = True
        Me.txtVapDensity3.BackColor = System.Drawing.Color.White
        Me.txtVapDensity3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapDensity3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapDensity3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapDensity3.ForeColor = System.Drawing.Color.Black
        Me.txtVapDensity3.Location = New System.Drawing.Point(464, 32)
        Me.txtVapDensity3.MaxLength = 15
        Me.txtVapDensity3.Name = "txtVapDensity3"
        Me.txtVapDensity3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapDensity3.Size = New System.Drawing.Size(81, 20)
        Me.txtVapDensity3.TabIndex = 28
        Me.txtVapDensity3.Tag = "3"
        '
        'txtVapDensity4
        '
        Me.txtVapDensity4.AcceptsReturn = True
        Me.txtVapDensity4.BackColor = System.Drawing.Color.White
        Me.txtVapDensity4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapDensity4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapDensity4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapDensity4.ForeColor = System.Drawing.Color.Black
        Me.txtVapDensity4.Location = New System.Drawing.Point(552, 32)
        Me.txtVapDensity4.MaxLength = 15
        Me.txtVapDensity4.Name = "txtVapDensity4"
        Me.txtVapDensity4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapDensity4.Size = New System.Drawing.Size(81, 20)
        Me.txtVapDensity4.TabIndex = 29
        Me.txtVapDensity4.Tag = "4"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label6.Location = New System.Drawing.Point(136, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(49, 17)
        Me.Label6.TabIndex = 118
        Me.Label6.Text = "%"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label5.Location = New System.Drawing.Point(136, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(49, 17)
        Me.Label5.TabIndex = 117
        Me.Label5.Text = "%"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(40, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(89, 17)
        Me.Label3.TabIndex = 116
        Me.Label3.Text = "Max. Rate"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(40, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 115
        Me.Label1.Text = "Min. Rate"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtVapMassRate4
        '
        Me.txtVapMassRate4.AcceptsReturn = True
        Me.txtVapMassRate4.BackColor = System.Drawing.Color.White
        Me.txtVapMassRate4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMassRate4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMassRate4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMassRate4.ForeColor = System.Drawing.Color.Black
        Me.txtVapMassRate4.Location = New System.Drawing.Point(552, 16)
        Me.txtVapMassRate4.MaxLength = 15
        Me.txtVapMassRate4.Name = "txtVapMassRate4"
        Me.txtVapMassRate4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMassRate4.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMassRate4.TabIndex = 24
        Me.txtVapMassRate4.Tag = "4"
        '
        'txtVapMassRate3
        '
        Me.txtVapMassRate3.AcceptsReturn = True
        Me.txtVapMassRate3.BackColor = System.Drawing.Color.White
        Me.txtVapMassRate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMassRate3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMassRate3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMassRate3.ForeColor = System.Drawing.Color.Black
        Me.txtVapMassRate3.Location = New System.Drawing.Point(464, 16)
        Me.txtVapMassRate3.MaxLength = 15
        Me.txtVapMassRate3.Name = "txtVapMassRate3"
        Me.txtVapMassRate3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMassRate3.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMassRate3.TabIndex = 23
        Me.txtVapMassRate3.Tag = "3"
        '
        'txtVapMassRate2
        '
        Me.txtVapMassRate2.AcceptsReturn = True
        Me.txtVapMassRate2.BackColor = System.Drawing.Color.White
        Me.txtVapMassRate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMassRate2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMassRate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMassRate2.ForeColor = System.Drawing.Color.Black
        Me.txtVapMassRate2.Location = New System.Drawing.Point(376, 16)
        Me.txtVapMassRate2.MaxLength = 15
        Me.txtVapMassRate2.Name = "txtVapMassRate2"
        Me.txtVapMassRate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMassRate2.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMassRate2.TabIndex = 22
        Me.txtVapMassRate2.Tag = "2"
        '
        'txtVapMassRate1
        '
        Me.txtVapMassRate1.AcceptsReturn = True
        Me.txtVapMassRate1.BackColor = System.Drawing.Color.White
        Me.txtVapMassRate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMassRate1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMassRate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMassRate1.ForeColor = System.Drawing.Color.Black
        Me.txtVapMassRate1.Location = New System.Drawing.Point(288, 16)
        Me.txtVapMassRate1.MaxLength = 15
        Me.txtVapMassRate1.Name = "txtVapMassRate1"
        Me.txtVapMassRate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMassRate1.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMassRate1.TabIndex = 21
        Me.txtVapMassRate1.Tag = "1"
        '
        'txtVapMassRate0
        '
        Me.txtVapMassRate0.AcceptsReturn = True
        Me.txtVapMassRate0.BackColor = System.Drawing.Color.White
        Me.txtVapMassRate0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVapMassRate0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapMassRate0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVapMassRate0.ForeColor = System.Drawing.Color.Black
        Me.txtVapMassRate0.Location = New System.Drawing.Point(200, 16)
        Me.txtVapMassRate0.MaxLength = 15
        Me.txtVapMassRate0.Name = "txtVapMassRate0"
        Me.txtVapMassRate0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVapMassRate0.Size = New System.Drawing.Size(81, 20)
        Me.txtVapMassRate0.TabIndex = 20
        Me.txtVapMassRate0.Tag = "0"
        '
        'lblLineName6
        '
        Me.lblLineName6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName6.ForeColor = System.Drawing.Color.Black
        Me.lblLineName6.Location = New System.Drawing.Point(40, 64)
        Me.lblLineName6.Name = "lblLineName6"
        Me.lblLineName6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName6.Size = New System.Drawing.Size(89, 17)
        Me.lblLineName6.TabIndex = 104
        Me.lblLineName6.Text = "Viscosity"
        Me.lblLineName6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLineName4
        '
        Me.lblLineName4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName4.ForeColor = System.Drawing.Color.Black
        Me.lblLineName4.Location = New System.Drawing.Point(56, 32)
        Me.lblLineName4.Name = "lblLineName4"
        Me.lblLineName4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName4.Size = New System.Drawing.Size(73, 17)
        Me.lblLineName4.TabIndex = 102
        Me.lblLineName4.Text = "Density"
        Me.lblLineName4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLineName3
        '
        Me.lblLineName3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName3.ForeColor = System.Drawing.Color.Black
        Me.lblLineName3.Location = New System.Drawing.Point(56, 16)
        Me.lblLineName3.Name = "lblLineName3"
        Me.lblLineName3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName3.Size = New System.Drawing.Size(73, 17)
        Me.lblLineName3.TabIndex = 101
        Me.lblLineName3.Text = "Mass Rate"
        Me.lblLineName3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnits3
        '
        Me.lblUnits3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnits3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnits3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits3.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblUnits3.Location = New System.Drawing.Point(136, 17)
        Me.lblUnits3.Name = "lblUnits3"
        Me.lblUnits3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnits3.Size = New System.Drawing.Size(49, 17)
        Me.lblUnits3.TabIndex = 100
        Me.lblUnits3.Text = "lb/hr"
        Me.lblUnits3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits4
        '
        Me.lblUnits4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnits4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnits4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits4.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblUnits4.Location = New System.Drawing.Point(136, 33)
        Me.lblUnits4.Name = "lblUnits4"
        Me.lblUnits4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnits4.Size = New System.Drawing.Size(49, 17)
        Me.lblUnits4.TabIndex = 99
        Me.lblUnits4.Text = "lb/ft3"
        Me.lblUnits4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblUnits6
        '
        Me.lblUnits6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnits6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnits6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits6.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblUnits6.Location = New System.Drawing.Point(136, 64)
        Me.lblUnits6.Name = "lblUnits6"
        Me.lblUnits6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnits6.Size = New System.Drawing.Size(49, 17)
        Me.lblUnits6.TabIndex = 97
        Me.lblUnits6.Text = "cP"
        Me.lblUnits6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnAct
        '
        Me.btnAct.BackColor = System.Drawing.SystemColors.Control
        Me.btnAct.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAct.Location = New System.Drawing.Point(2, 44)
        Me.btnAct.Name = "btnAct"
        Me.btnAct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAct.Size = New System.Drawing.Size(36, 22)
        Me.btnAct.TabIndex = 1863
        Me.btnAct.Text = "Act."
        Me.btnAct.UseVisualStyleBackColor = False
        '
        'btnStd
        '
        Me.btnStd.BackColor = System.Drawing.SystemColors.Control
        Me.btnStd.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStd.Location = New System.Drawing.Point(2, 44)
        Me.btnStd.Name = "btnStd"
        Me.btnStd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnStd.Size = New System.Drawing.Size(36, 22)
        Me.btnStd.TabIndex = 1862
        Me.btnStd.Text = "Std."
        Me.btnStd.UseVisualStyleBackColor = False
        '
        'lblLineName5
        '
        Me.lblLineName5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName5.ForeColor = System.Drawing.Color.Black
        Me.lblLineName5.Location = New System.Drawing.Point(27, 48)
        Me.lblLineName5.Name = "lblLineName5"
        Me.lblLineName5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName5.Size = New System.Drawing.Size(102, 17)
        Me.lblLineName5.TabIndex = 103
        Me.lblLineName5.Text = "Volume Rate"
        Me.lblLineName5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnits5
        '
        Me.lblUnits5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUnits5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnits5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblUnits5.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblUnits5.Location = New System.Drawing.Point(124, 48)
        Me.lblUnits5.Name = "lblUnits5"
        Me.lblUnits5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnits5.Size = New System.Drawing.Size(78, 17)
        Me.lblUnits5.TabIndex = 98
        Me.lblUnits5.Text = "ft3/hr"
        Me.lblUnits5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fraHeader
        '
        Me.fraHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraHeader.Controls.Add(Me.lblDate)
        Me.fraHeader.Controls.Add(Me.lblHeader0)
        Me.fraHeader.Controls.Add(Me.lblHeader1)
        Me.fraHeader.Controls.Add(Me.lblHeader2)
        Me.fraHeader.Controls.Add(Me.txtHeader4)
        Me.fraHeader.Controls.Add(Me.txtHeader3)
        Me.fraHeader.Controls.Add(Me.txtHeader2)
        Me.fraHeader.Controls.Add(Me.txtHeader1)
        Me.fraHeader.Controls.Add(Me.txtHeader0)
        Me.fraHeader.Controls.Add(Me.lblHeader5)
        Me.fraHeader.Controls.Add(Me.lblHeader4)
        Me.fraHeader.Controls.Add(Me.lblHeader3)
        Me.fraHeader.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraHeader.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraHeader.Location = New System.Drawing.Point(24, 0)
        Me.fraHeader.Name = "fraHeader"
        Me.fraHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraHeader.Size = New System.Drawing.Size(617, 73)
        Me.fraHeader.TabIndex = 82
        Me.fraHeader.TabStop = False
        '
        'lblDate
        '
        Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(529, 10)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(80, 19)
        Me.lblDate.TabIndex = 131
        '
        'lblHeader0
        '
        Me.lblHeader0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader0.Location = New System.Drawing.Point(2, 10)
        Me.lblHeader0.Name = "lblHeader0"
        Me.lblHeader0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader0.Size = New System.Drawing.Size(96, 17)
        Me.lblHeader0.TabIndex = 130
        Me.lblHeader0.Text = "Project Name"
        Me.lblHeader0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHeader1
        '
        Me.lblHeader1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader1.Location = New System.Drawing.Point(2, 31)
        Me.lblHeader1.Name = "lblHeader1"
        Me.lblHeader1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader1.Size = New System.Drawing.Size(96, 17)
        Me.lblHeader1.TabIndex = 129
        Me.lblHeader1.Text = "Tower Name"
        Me.lblHeader1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHeader2
        '
        Me.lblHeader2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader2.Location = New System.Drawing.Point(2, 51)
        Me.lblHeader2.Name = "lblHeader2"
        Me.lblHeader2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader2.Size = New System.Drawing.Size(96, 17)
        Me.lblHeader2.TabIndex = 128
        Me.lblHeader2.Text = "Case Name"
        Me.lblHeader2.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.txtHeader4.TabIndex = 104
        Me.txtHeader4.Tag = "4"
        '
        'txtHeader3
        '
        Me.txtHeader3.AcceptsReturn = True
        Me.txtHeader3.BackColor = System.Drawing.Color.White
        Me.txtHeader3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeader3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader3.Location = New System.Drawing.Point(528, 30)
        Me.txtHeader3.MaxLength = 12
        Me.txtHeader3.Name = "txtHeader3"
        Me.txtHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader3.Size = New System.Drawing.Size(81, 20)
        Me.txtHeader3.TabIndex = 103
        Me.txtHeader3.Tag = "3"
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
        Me.txtHeader2.TabIndex = 102
        Me.txtHeader2.Tag = "2"
        '
        'txtHeader1
        '
        Me.txtHeader1.AcceptsReturn = True
        Me.txtHeader1.BackColor = System.Drawing.Color.White
        Me.txtHeader1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeader1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader1.Location = New System.Drawing.Point(104, 30)
        Me.txtHeader1.MaxLength = 50
        Me.txtHeader1.Name = "txtHeader1"
        Me.txtHeader1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader1.Size = New System.Drawing.Size(360, 20)
        Me.txtHeader1.TabIndex = 101
        Me.txtHeader1.Tag = "1"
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
        Me.txtHeader0.TabIndex = 100
        Me.txtHeader0.Tag = "0"
        '
        'lblHeader5
        '
        Me.lblHeader5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader5.Location = New System.Drawing.Point(464, 51)
        Me.lblHeader5.Name = "lblHeader5"
        Me.lblHeader5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader5.Size = New System.Drawing.Size(57, 17)
        Me.lblHeader5.TabIndex = 88
        Me.lblHeader5.Text = "Revision"
        Me.lblHeader5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHeader4
        '
        Me.lblHeader4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader4.Location = New System.Drawing.Point(480, 31)
        Me.lblHeader4.Name = "lblHeader4"
        Me.lblHeader4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader4.Size = New System.Drawing.Size(41, 17)
        Me.lblHeader4.TabIndex = 87
        Me.lblHeader4.Text = "By"
        Me.lblHeader4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHeader3
        '
        Me.lblHeader3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeader3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader3.Location = New System.Drawing.Point(464, 10)
        Me.lblHeader3.Name = "lblHeader3"
        Me.lblHeader3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader3.Size = New System.Drawing.Size(57, 17)
        Me.lblHeader3.TabIndex = 86
        Me.lblHeader3.Text = "Date"
        Me.lblHeader3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdComment
        '
        Me.cmdComment.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdComment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdComment.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdComment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdComment.Location = New System.Drawing.Point(472, 456)
        Me.cmdComment.Name = "cmdComment"
        Me.cmdComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdComment.Size = New System.Drawing.Size(89, 25)
        Me.cmdComment.TabIndex = 279
        Me.cmdComment.Text = "C&omments"
        Me.cmdComment.UseVisualStyleBackColor = False
        '
        'txtLoadInfo0
        '
        Me.txtLoadInfo0.AcceptsReturn = True
        Me.txtLoadInfo0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLoadInfo0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLoadInfo0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoadInfo0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLoadInfo0.Location = New System.Drawing.Point(216, 408)
        Me.txtLoadInfo0.MaxLength = 16
        Me.txtLoadInfo0.Name = "txtLoadInfo0"
        Me.txtLoadInfo0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLoadInfo0.Size = New System.Drawing.Size(81, 20)
        Me.txtLoadInfo0.TabIndex = 118
        Me.txtLoadInfo0.TabStop = False
        Me.txtLoadInfo0.Tag = "0"
        Me.txtLoadInfo0.Text = "Load not active"
        '
        'txtLoadInfo4
        '
        Me.txtLoadInfo4.AcceptsReturn = True
        Me.txtLoadInfo4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLoadInfo4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLoadInfo4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoadInfo4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLoadInfo4.Location = New System.Drawing.Point(568, 408)
        Me.txtLoadInfo4.MaxLength = 16
        Me.txtLoadInfo4.Name = "txtLoadInfo4"
        Me.txtLoadInfo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLoadInfo4.Size = New System.Drawing.Size(81, 20)
        Me.txtLoadInfo4.TabIndex = 122
        Me.txtLoadInfo4.TabStop = False
        Me.txtLoadInfo4.Tag = "4"
        Me.txtLoadInfo4.Text = "Load not active"
        '
        'lblLineName13
        '
        Me.lblLineName13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName13.ForeColor = System.Drawing.Color.Black
        Me.lblLineName13.Location = New System.Drawing.Point(3, 461)
        Me.lblLineName13.Name = "lblLineName13"
        Me.lblLineName13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName13.Size = New System.Drawing.Size(113, 17)
        Me.lblLineName13.TabIndex = 117
        Me.lblLineName13.Text = "Select Design :"
        Me.lblLineName13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLineName12
        '
        Me.lblLineName12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName12.ForeColor = System.Drawing.Color.Black
        Me.lblLineName12.Location = New System.Drawing.Point(32, 408)
        Me.lblLineName12.Name = "lblLineName12"
        Me.lblLineName12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName12.Size = New System.Drawing.Size(113, 17)
        Me.lblLineName12.TabIndex = 116
        Me.lblLineName12.Text = "System Factor"
        Me.lblLineName12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLineName2
        '
        Me.lblLineName2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName2.ForeColor = System.Drawing.Color.Black
        Me.lblLineName2.Location = New System.Drawing.Point(40, 136)
        Me.lblLineName2.Name = "lblLineName2"
        Me.lblLineName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName2.Size = New System.Drawing.Size(136, 17)
        Me.lblLineName2.TabIndex = 95
        Me.lblLineName2.Text = "Tray or Bed Number"
        Me.lblLineName2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLineName1
        '
        Me.lblLineName1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName1.ForeColor = System.Drawing.Color.Black
        Me.lblLineName1.Location = New System.Drawing.Point(72, 120)
        Me.lblLineName1.Name = "lblLineName1"
        Me.lblLineName1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName1.Size = New System.Drawing.Size(105, 17)
        Me.lblLineName1.TabIndex = 94
        Me.lblLineName1.Text = "Description"
        Me.lblLineName1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ColumnID4
        '
        Me.ColumnID4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ColumnID4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnID4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnID4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColumnID4.Location = New System.Drawing.Point(576, 80)
        Me.ColumnID4.Name = "ColumnID4"
        Me.ColumnID4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnID4.Size = New System.Drawing.Size(73, 17)
        Me.ColumnID4.TabIndex = 93
        Me.ColumnID4.Tag = "4"
        Me.ColumnID4.Text = "Load 5"
        Me.ColumnID4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnID3
        '
        Me.ColumnID3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ColumnID3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnID3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnID3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColumnID3.Location = New System.Drawing.Point(488, 80)
        Me.ColumnID3.Name = "ColumnID3"
        Me.ColumnID3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnID3.Size = New System.Drawing.Size(73, 17)
        Me.ColumnID3.TabIndex = 92
        Me.ColumnID3.Tag = "3"
        Me.ColumnID3.Text = "Load 4"
        Me.ColumnID3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnID2
        '
        Me.ColumnID2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ColumnID2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnID2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnID2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColumnID2.Location = New System.Drawing.Point(391, 80)
        Me.ColumnID2.Name = "ColumnID2"
        Me.ColumnID2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnID2.Size = New System.Drawing.Size(73, 17)
        Me.ColumnID2.TabIndex = 91
        Me.ColumnID2.Tag = "2"
        Me.ColumnID2.Text = "Load 3"
        Me.ColumnID2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnID1
        '
        Me.ColumnID1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ColumnID1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnID1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnID1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColumnID1.Location = New System.Drawing.Point(312, 80)
        Me.ColumnID1.Name = "ColumnID1"
        Me.ColumnID1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnID1.Size = New System.Drawing.Size(73, 17)
        Me.ColumnID1.TabIndex = 90
        Me.ColumnID1.Tag = "1"
        Me.ColumnID1.Text = "Load 2"
        Me.ColumnID1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnID0
        '
        Me.ColumnID0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ColumnID0.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnID0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnID0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColumnID0.Location = New System.Drawing.Point(224, 80)
        Me.ColumnID0.Name = "ColumnID0"
        Me.ColumnID0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnID0.Size = New System.Drawing.Size(73, 17)
        Me.ColumnID0.TabIndex = 89
        Me.ColumnID0.Tag = "0"
        Me.ColumnID0.Text = "Load 1"
        Me.ColumnID0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLineName0
        '
        Me.lblLineName0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLineName0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineName0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineName0.ForeColor = System.Drawing.Color.Black
        Me.lblLineName0.Location = New System.Drawing.Point(72, 104)
        Me.lblLineName0.Name = "lblLineName0"
        Me.lblLineName0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineName0.Size = New System.Drawing.Size(105, 17)
        Me.lblLineName0.TabIndex = 281
        Me.lblLineName0.Text = "Zone"
        Me.lblLineName0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'mnuCopyLoads
        '
        Me.mnuCopyLoads.Index = 0
        Me.mnuCopyLoads.Text = "&Copy Loads"
        '
        'mnuDeleteLoads
        '
        Me.mnuDeleteLoads.Index = 1
        Me.mnuDeleteLoads.Text = "&Delete Loads"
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
        Me.mnuPrintPreview.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPreviewPacking, Me.mnuPreviewTrayDesign, Me.mnuPreviewTrayResults, Me.mnuPreviewMeshpad})
        Me.mnuPrintPreview.Text = "Print Pre&view"
        '
        'mnuPreviewPacking
        '
        Me.mnuPreviewPacking.Index = 0
        Me.mnuPreviewPacking.Text = "&Packing Design"
        '
        'mnuPreviewTrayDesign
        '
        Me.mnuPreviewTrayDesign.Index = 1
        Me.mnuPreviewTrayDesign.Text = "&Tray Design - Final Report"
        '
        'mnuPreviewTrayResults
        '
        Me.mnuPreviewTrayResults.Index = 2
        Me.mnuPreviewTrayResults.Text = "TrayDesign - &Results"
        '
        'mnuPreviewMeshpad
        '
        Me.mnuPreviewMeshpad.Index = 3
        Me.mnuPreviewMeshpad.Text = "&Meshpad Design"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 9
        Me.mnuPrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPrintPacking, Me.mnuPrintTrayDesign, Me.mnuPrintTrayResults, Me.mnuPrintMeshpad})
        Me.mnuPrint.Text = "&Print"
        '
        'mnuPrintPacking
        '
        Me.mnuPrintPacking.Index = 0
        Me.mnuPrintPacking.Text = "&Packing Design"
        '
        'mnuPrintTrayDesign
        '
        Me.mnuPrintTrayDesign.Index = 1
        Me.mnuPrintTrayDesign.Text = "&Tray Design - Final Report"
        '
        'mnuPrintTrayResults
        '
        Me.mnuPrintTrayResults.Index = 2
        Me.mnuPrintTrayResults.Text = "Tray Design - &Results"
        '
        'mnuPrintMeshpad
        '
        Me.mnuPrintMeshpad.Index = 3
        Me.mnuPrintMeshpad.Text = "&Meshpad Design"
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
        Me.mnuSavedFile1.Visible = False
        '
        'mnuSavedFile2
        '
        Me.mnuSavedFile2.Index = 12
        Me.mnuSavedFile2.Text = "&2"
        Me.mnuSavedFile2.Visible = False
        '
        'mnuSavedFile3
        '
        Me.mnuSavedFile3.Index = 13
        Me.mnuSavedFile3.Text = "&3"
        Me.mnuSavedFile3.Visible = False
        '
        'mnuSavedFile4
        '
        Me.mnuSavedFile4.Index = 14
        Me.mnuSavedFile4.Text = "&4"
        Me.mnuSavedFile4.Visible = False
        '
        '_mnuFile_16
        '
        Me._mnuFile_16.Index = 15
        Me._mnuFile_16.Text = "-"
        Me._mnuFile_16.Visible = False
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
        Me.mnuHelpOffices.Index = 3
        Me.mnuHelpOffices.Text = "&Regional Sales Offices"
        '
        'mnuHelpAssistance
        '
        Me.mnuHelpAssistance.Index = 4
        Me.mnuHelpAssistance.Text = "&Technical Assistance"
        '
        '_mnuHelp_5
        '
        Me._mnuHelp_5.Index = 6
        Me._mnuHelp_5.Text = "-"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 7
        Me.mnuHelpAbout.Text = "&About OBDEFEN® Software v 5.4"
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
        'mnuWindowTrayDesign
        '
        Me.mnuWindowTrayDesign.Enabled = False
        Me.mnuWindowTrayDesign.Index = 2
        Me.mnuWindowTrayDesign.Text = "&Tray Design"
        '
        'mnuWindowPacking
        '
        Me.mnuWindowPacking.Enabled = False
        Me.mnuWindowPacking.Index = 3
        Me.mnuWindowPacking.Text = "&Packing Design"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileMain, Me.mnuEditMain, Me.mnuUnitsMain, Me.mnuWindow, Me.mnuHelpMain})
        '
        'mnuFileMain
        '
        Me.mnuFileMain.Index = 0
        Me.mnuFileMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewCase, Me._mnuFile_2, Me.mnuOpenCase, Me._mnuFile_4, Me.mnuSave, Me.mnuSaveCaseAs, Me._mnuFile_7, Me.mnuSelectPrinter, Me.mnuPrintPreview, Me.mnuPrint, Me._mnuFile_11, Me.mnuSavedFile1, Me.mnuSavedFile2, Me.mnuSavedFile3, Me.mnuSavedFile4, Me._mnuFile_16, Me.mnuExit})
        Me.mnuFileMain.Text = "&File"
        '
        'mnuEditMain
        '
        Me.mnuEditMain.Index = 1
        Me.mnuEditMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCopyLoads, Me.mnuDeleteLoads})
        Me.mnuEditMain.Text = "&Edit"
        '
        'mnuUnitsMain
        '
        Me.mnuUnitsMain.Index = 2
        Me.mnuUnitsMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUnitsEnglish, Me.mnuUnitsMetric, Me.mnuUnitsDefault, Me._mnuUnits_4, Me.mnuUnitsCustom})
        Me.mnuUnitsMain.Text = "&Units"
        '
        'mnuWindow
        '
        Me.mnuWindow.Index = 3
        Me.mnuWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWindowMain, Me._mnuWindow_2, Me.mnuWindowTrayDesign, Me.mnuWindowPacking, Me.mnuWindowMeshpad})
        Me.mnuWindow.Text = "&Window"
        '
        'mnuWindowMeshpad
        '
        Me.mnuWindowMeshpad.Enabled = False
        Me.mnuWindowMeshpad.Index = 4
        Me.mnuWindowMeshpad.Text = "&Meshpad Design"
        '
        'mnuHelpMain
        '
        Me.mnuHelpMain.Index = 4
        Me.mnuHelpMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpContents, Me._mnuHelp_2, Me.mnuKGWebSite, Me.mnuHelpOffices, Me.mnuHelpAssistance, Me.mnuSchool, Me._mnuHelp_5, Me.mnuHelpAbout, Me.MenuItem1, Me.mnuLicense})
        Me.mnuHelpMain.Text = "&Help"
        '
        'mnuKGWebSite
        '
        Me.mnuKGWebSite.Index = 2
        Me.mnuKGWebSite.Text = "www.calvomex.com"
        '
        'mnuSchool
        '
        Me.mnuSchool.Index = 5
        Me.mnuSchool.Text = "&Mass Transfer School"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 8
        Me.MenuItem1.Text = "-"
        '
        'mnuLicense
        '
        Me.mnuLicense.Index = 9
        Me.mnuLicense.Text = "&License Agreement"
        '
        'fraMinMax
        '
        Me.fraMinMax.Controls.Add(Me.btnMax)
        Me.fraMinMax.Controls.Add(Me.btnDes)
        Me.fraMinMax.Controls.Add(Me.btnMin)
        Me.fraMinMax.Location = New System.Drawing.Point(216, 428)
        Me.fraMinMax.Name = "fraMinMax"
        Me.fraMinMax.Size = New System.Drawing.Size(126, 24)
        Me.fraMinMax.TabIndex = 1860
        Me.fraMinMax.TabStop = False
        Me.fraMinMax.Text = "GroupBox1"
        '
        'btnMax
        '
        Me.btnMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMax.Location = New System.Drawing.Point(88, 2)
        Me.btnMax.Name = "btnMax"
        Me.btnMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMax.Size = New System.Drawing.Size(36, 22)
        Me.btnMax.TabIndex = 1745
        Me.btnMax.Text = "Ma&x"
        Me.btnMax.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMax.UseVisualStyleBackColor = False
        '
        'btnDes
        '
        Me.btnDes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDes.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDes.Location = New System.Drawing.Point(33, 2)
        Me.btnDes.Name = "btnDes"
        Me.btnDes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDes.Size = New System.Drawing.Size(56, 22)
        Me.btnDes.TabIndex = 1746
        Me.btnDes.Text = "&Design"
        Me.btnDes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDes.UseVisualStyleBackColor = False
        '
        'btnMin
        '
        Me.btnMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMin.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMin.Location = New System.Drawing.Point(0, 2)
        Me.btnMin.Name = "btnMin"
        Me.btnMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMin.Size = New System.Drawing.Size(34, 22)
        Me.btnMin.TabIndex = 1744
        Me.btnMin.Text = "&Min"
        Me.btnMin.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMin.UseVisualStyleBackColor = False
        '
        'lblMinMax
        '
        Me.lblMinMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMinMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMinMax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinMax.ForeColor = System.Drawing.Color.Black
        Me.lblMinMax.Location = New System.Drawing.Point(152, 432)
        Me.lblMinMax.Name = "lblMinMax"
        Me.lblMinMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinMax.Size = New System.Drawing.Size(56, 17)
        Me.lblMinMax.TabIndex = 1861
        Me.lblMinMax.Text = "Rates :"
        Me.lblMinMax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(655, 77)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 32)
        Me.Button1.TabIndex = 1863
        Me.Button1.Text = ">"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(192, 77)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(20, 32)
        Me.Button2.TabIndex = 1864
        Me.Button2.Text = "<"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'cmdDemister
        '
        Me.cmdDemister.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdDemister.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdDemister.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDemister.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDemister.Location = New System.Drawing.Point(334, 458)
        Me.cmdDemister.Name = "cmdDemister"
        Me.cmdDemister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDemister.Size = New System.Drawing.Size(110, 25)
        Me.cmdDemister.TabIndex = 1865
        Me.cmdDemister.Text = "&DEMISTER® ME"
        Me.cmdDemister.UseVisualStyleBackColor = False
        '
        'frmLoadsXLKGT50
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(682, 487)
        Me.Controls.Add(Me.cmdDemister)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblMinMax)
        Me.Controls.Add(Me.fraMinMax)
        Me.Controls.Add(Me.txtSystemFactor)
        Me.Controls.Add(Me.txtTrayNumber3)
        Me.Controls.Add(Me.txtTrayNumber2)
        Me.Controls.Add(Me.txtTrayNumber1)
        Me.Controls.Add(Me.txtTrayNumber0)
        Me.Controls.Add(Me.txtDescription4)
        Me.Controls.Add(Me.txtDescription3)
        Me.Controls.Add(Me.txtDescription2)
        Me.Controls.Add(Me.txtDescription1)
        Me.Controls.Add(Me.txtDescription0)
        Me.Controls.Add(Me.txtZoneName4)
        Me.Controls.Add(Me.txtZoneName3)
        Me.Controls.Add(Me.txtZoneName2)
        Me.Controls.Add(Me.txtZoneName1)
        Me.Controls.Add(Me.txtZoneName0)
        Me.Controls.Add(Me.txtTrayNumber4)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdPacking)
        Me.Controls.Add(Me.cmdTrays)
        Me.Controls.Add(Me.btnWarning4)
        Me.Controls.Add(Me.btnWarning3)
        Me.Controls.Add(Me.btnWarning2)
        Me.Controls.Add(Me.btnWarning1)
        Me.Controls.Add(Me.fraLiquid)
        Me.Controls.Add(Me.fraVapor)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.cmdComment)
        Me.Controls.Add(Me.lblLineName13)
        Me.Controls.Add(Me.lblLineName12)
        Me.Controls.Add(Me.lblLineName2)
        Me.Controls.Add(Me.lblLineName1)
        Me.Controls.Add(Me.ColumnID4)
        Me.Controls.Add(Me.ColumnID3)
        Me.Controls.Add(Me.ColumnID2)
        Me.Controls.Add(Me.ColumnID1)
        Me.Controls.Add(Me.ColumnID0)
        Me.Controls.Add(Me.lblLineName0)
        Me.Controls.Add(Me.txtLoadInfo1)
        Me.Controls.Add(Me.txtLoadInfo2)
        Me.Controls.Add(Me.txtLoadInfo3)
        Me.Controls.Add(Me.txtLoadInfo4)
        Me.Controls.Add(Me.btnWarning0)
        Me.Controls.Add(Me.txtLoadInfo0)
        Me.Controls.Add(Me.fraWarn)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 39)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmLoadsXLKGT50"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "LOADINGS"
        Me.fraWarn.ResumeLayout(False)
        Me.fraWarn.PerformLayout()
        Me.fraLiquid.ResumeLayout(False)
        Me.fraLiquid.PerformLayout()
        Me.fraVapor.ResumeLayout(False)
        Me.fraVapor.PerformLayout()
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        Me.fraMinMax.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
