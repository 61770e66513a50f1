Partial Class frmTrayDesign
	Inherits System.Windows.Forms.Form

	'This part belongs to the InitializeComponent Sub
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrayDesign))
        Me.lblTrayUnits8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTrayUnits8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTrayUnits8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrayUnits8.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblTrayUnits8.Location = New System.Drawing.Point(184, 200)
        Me.lblTrayUnits8.Name = "lblTrayUnits8"
        Me.lblTrayUnits8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTrayUnits8.Size = New System.Drawing.Size(41, 17)
        Me.lblTrayUnits8.TabIndex = 316
        Me.lblTrayUnits8.Text = "mm"
        Me.mnuNewCase.Index = 0
        Me.mnuNewCase.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuNewCase.Text = "&New Case"
        Me._mnuFile_2.Index = 1
        Me._mnuFile_2.Text = "-"
        Me.mnuOpenCase.Index = 2
        Me.mnuOpenCase.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuOpenCase.Text = "&Open Case"
        Me._mnuFile_4.Index = 3
        Me._mnuFile_4.Text = "-"
        Me.mnuSave.Index = 4
        Me.mnuSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuSave.Text = "&Save Case"
        Me.mnuSaveCaseAs.Index = 5
        Me.mnuSaveCaseAs.Text = "Save Case &As.."
        Me._mnuFile_7.Index = 6
        Me._mnuFile_7.Text = "-"
        Me.mnuSelectPrinter.Index = 7
        Me.mnuSelectPrinter.Text = "Se&lect Printer"
        Me.mnuPrintPreview.Index = 8
        Me.mnuPrintPreview.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPreviewTrayDesign, Me.mnuPreviewTrayResults})
        Me.mnuPrintPreview.Text = "Print Pre&view"
        Me.mnuPreviewTrayDesign.Index = 0
        Me.mnuPreviewTrayDesign.Text = "&Final Report"
        Me.mnuPreviewTrayResults.Index = 1
        Me.mnuPreviewTrayResults.Text = "&Results"
        Me.mnuPrint.Index = 9
        Me.mnuPrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPrintTrayDesign, Me.mnuPrintTrayResults})
        Me.mnuPrint.Text = "&Print"
        Me.mnuPrintTrayDesign.Index = 0
        Me.mnuPrintTrayDesign.Text = "&Final Report"
        Me.mnuPrintTrayResults.Index = 1
        Me.mnuPrintTrayResults.Text = "&Results"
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
        Me.mnuHelpContents.Index = 0
        Me.mnuHelpContents.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnuHelpContents.Text = "&Contents"
        Me._mnuHelp_2.Index = 1
        Me._mnuHelp_2.Text = "-"
        Me.mnuHelpOffices.Index = 3
        Me.mnuHelpOffices.Text = "&Regional Sales Offices"
        Me.mnuHelpAssistance.Index = 4
        Me.mnuHelpAssistance.Text = "&Technical Assistance"
        Me._mnuHelp_5.Index = 6
        Me._mnuHelp_5.Text = "-"
        Me.mnuHelpAbout.Index = 7
        Me.mnuHelpAbout.Text = "&About OBDEFEN® Software v 5.4"
        Me.mnuEstimateDiameter.Index = 0
        Me.mnuEstimateDiameter.Text = "Estimate &Tower Diameter"
        Me.mnuEstimateDowncomers.Index = 1
        Me.mnuEstimateDowncomers.Text = "Estimate &Downcomers"
        Me.mnuUnitsEnglish.Index = 0
        Me.mnuUnitsEnglish.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.mnuUnitsEnglish.Text = "&English"
        Me.mnuUnitsMetric.Index = 1
        Me.mnuUnitsMetric.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.mnuUnitsMetric.Text = "&Metric"
        Me.mnuUnitsDefault.Index = 2
        Me.mnuUnitsDefault.Text = "&Default"
        Me._mnuUnits_4.Index = 3
        Me._mnuUnits_4.Text = "-"
        Me.mnuUnitsCustom.Index = 4
        Me.mnuUnitsCustom.Text = "&Custom"
        Me.mnuWindowMain.Index = 0
        Me.mnuWindowMain.Text = "&Main"
        Me._mnuWindow_2.Index = 1
        Me._mnuWindow_2.Text = "-"
        Me.mnuWindowLoadings.Index = 2
        Me.mnuWindowLoadings.Text = "&Loadings"
        Me._mnuWindow_4.Index = 3
        Me._mnuWindow_4.Text = "-"
        Me.mnuWindowTrayResults.Index = 4
        Me.mnuWindowTrayResults.Text = "&Results"
        Me._mnuWindow_6.Index = 5
        Me._mnuWindow_6.Text = "-"
        Me.mnuWindowPacking.Index = 6
        Me.mnuWindowPacking.Text = "&Packing Design"
        Me.txtTray11.AcceptsReturn = True
        Me.txtTray11.BackColor = System.Drawing.Color.White
        Me.txtTray11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTray11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTray11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTray11.ForeColor = System.Drawing.Color.Black
        Me.txtTray11.Location = New System.Drawing.Point(104, 200)
        Me.txtTray11.MaxLength = 15
        Me.txtTray11.Name = "txtTray11"
        Me.txtTray11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTray11.Size = New System.Drawing.Size(73, 20)
        Me.txtTray11.TabIndex = 315
        Me.txtTray11.Tag = "11"
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileMain, Me.mnuToolsMain, Me.mnuUnitsMain, Me.mnuWindow, Me.mnuHelpMain})
        Me.mnuFileMain.Index = 0
        Me.mnuFileMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewCase, Me._mnuFile_2, Me.mnuOpenCase, Me._mnuFile_4, Me.mnuSave, Me.mnuSaveCaseAs, Me._mnuFile_7, Me.mnuSelectPrinter, Me.mnuPrintPreview, Me.mnuPrint, Me._mnuFile_11, Me.mnuSavedFile1, Me.mnuSavedFile2, Me.mnuSavedFile3, Me.mnuSavedFile4, Me._mnuFile_16, Me.mnuExit})
        Me.mnuFileMain.Text = "&File"
        Me.mnuToolsMain.Index = 1
        Me.mnuToolsMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEstimateDiameter, Me.mnuEstimateDowncomers})
        Me.mnuToolsMain.Text = "&Tools"
        Me.mnuUnitsMain.Index = 2
        Me.mnuUnitsMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUnitsEnglish, Me.mnuUnitsMetric, Me.mnuUnitsDefault, Me._mnuUnits_4, Me.mnuUnitsCustom})
        Me.mnuUnitsMain.Text = "&Units"
        Me.mnuWindow.Index = 3
        Me.mnuWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWindowMain, Me._mnuWindow_2, Me.mnuWindowLoadings, Me._mnuWindow_4, Me.mnuWindowTrayResults, Me._mnuWindow_6, Me.mnuWindowPacking, Me.MenuItem3, Me.mnuWindowMeshpad})
        Me.mnuWindow.Text = "&Window"
        Me.mnuHelpMain.Index = 4
        Me.mnuHelpMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpContents, Me._mnuHelp_2, Me.mnuKGWebSite, Me.mnuHelpOffices, Me.mnuHelpAssistance, Me.mnuSchool, Me._mnuHelp_5, Me.mnuHelpAbout, Me.MenuItem1, Me.mnuLicense})
        Me.mnuHelpMain.Text = "&Help"
        Me.mnuKGWebSite.Index = 2
        Me.mnuKGWebSite.Text = "www.traydesign.example"
        Me.mnuSchool.Index = 5
        Me.mnuSchool.Text = "&Mass Transfer School"
        Me.MenuItem1.Index = 8
        Me.MenuItem1.Text = "-"
        Me.mnuLicense.Index = 9
        Me.mnuLicense.Text = "&License Agreement"
        Me.cmdTestDll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTestDll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTestDll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTestDll.Location = New System.Drawing.Point(8, 304)
        Me.cmdTestDll.Name = "cmdTestDll"
        Me.cmdTestDll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTestDll.Size = New System.Drawing.Size(89, 22)
        Me.cmdTestDll.TabIndex = 312
        Me.cmdTestDll.Text = "Test Dll"
        Me.cmdTestDll.UseVisualStyleBackColor = False
        Me.cmdTestDll.Visible = False
        Me.lblHoleDia.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHoleDia.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHoleDia.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoleDia.ForeColor = System.Drawing.Color.Black
        Me.lblHoleDia.Location = New System.Drawing.Point(17, 199)
        Me.lblHoleDia.Name = "lblHoleDia"
        Me.lblHoleDia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHoleDia.Size = New System.Drawing.Size(80, 17)
        Me.lblHoleDia.TabIndex = 314
        Me.lblHoleDia.Text = "Hole Diameter"
        Me.lblHoleDia.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.chkPunch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkPunch.CausesValidation = False
        Me.chkPunch.Checked = True
        Me.chkPunch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPunch.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPunch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPunch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPunch.Location = New System.Drawing.Point(104, 282)
        Me.chkPunch.Name = "chkPunch"
        Me.chkPunch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPunch.Size = New System.Drawing.Size(72, 16)
        Me.chkPunch.TabIndex = 1690
        Me.chkPunch.Text = "Down"
        Me.chkPunch.UseVisualStyleBackColor = False
        Me.lblPunch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPunch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPunch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPunch.ForeColor = System.Drawing.Color.Black
        Me.lblPunch.Location = New System.Drawing.Point(10, 280)
        Me.lblPunch.Name = "lblPunch"
        Me.lblPunch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPunch.Size = New System.Drawing.Size(88, 17)
        Me.lblPunch.TabIndex = 1691
        Me.lblPunch.Text = "Punch Direction"
        Me.lblPunch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(128, 536)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(96, 25)
        Me.cmdClose.TabIndex = 1694
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        Me.mnuWindowMeshpad.Index = 8
        Me.mnuWindowMeshpad.Text = "&Meshpad Design"
        Me.MenuItem3.Index = 7
        Me.MenuItem3.Text = "-"
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(688, 569)
        Me.Controls.Add(Me.btnValveType7)
        Me.Controls.Add(Me.btnValveType6)
        Me.Controls.Add(Me.btnValveType5)
        Me.Controls.Add(Me.cmdNetRise)
        Me.Controls.Add(Me.txtTray10)
        Me.Controls.Add(Me.cmdWarning)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.btnTrayType2)
        Me.Controls.Add(Me.txtTray9)
        Me.Controls.Add(Me.txtTray8)
        Me.Controls.Add(Me.txtTray7)
        Me.Controls.Add(Me.txtTray6)
        Me.Controls.Add(Me.txtTray5)
        Me.Controls.Add(Me.txtTray4)
        Me.Controls.Add(Me.txtTray3)
        Me.Controls.Add(Me.txtTray2)
        Me.Controls.Add(Me.txtTray1)
        Me.Controls.Add(Me.txtTray0)
        Me.Controls.Add(Me.txtValveType)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.txtTray11)
        Me.Controls.Add(Me.cmdTestDll)
        Me.Controls.Add(Me.cboNetRise)
        Me.Controls.Add(Me.btnTrayType1)
        Me.Controls.Add(Me.btnTrayType0)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.cboPasses)
        Me.Controls.Add(Me.cmdResults)
        Me.Controls.Add(Me.cmdComment)
        Me.Controls.Add(Me.cboTrayType)
        Me.Controls.Add(Me.cboValveType)
        Me.Controls.Add(Me.cmdTrayDet)
        Me.Controls.Add(Me.fraDcDt)
        Me.Controls.Add(Me.lblTrayNum4)
        Me.Controls.Add(Me.lblTrayNum3)
        Me.Controls.Add(Me.lblTrayNum2)
        Me.Controls.Add(Me.lblTrayNum1)
        Me.Controls.Add(Me.lblTrayNum0)
        Me.Controls.Add(Me.lblLoad4)
        Me.Controls.Add(Me.lblLoad3)
        Me.Controls.Add(Me.lblLoad2)
        Me.Controls.Add(Me.lblLoad1)
        Me.Controls.Add(Me.lblLoad0)
        Me.Controls.Add(Me.lblTrayNo)
        Me.Controls.Add(Me.lblTrayUnits5)
        Me.Controls.Add(Me.lblTrayUnits3)
        Me.Controls.Add(Me.lblTrayUnits2)
        Me.Controls.Add(Me.lblTraySpacing)
        Me.Controls.Add(Me.lblTray7)
        Me.Controls.Add(Me.lblTray6)
        Me.Controls.Add(Me.lblTray5)
        Me.Controls.Add(Me.lblTray4)
        Me.Controls.Add(Me.lblTray3)
        Me.Controls.Add(Me.lblActiveArea)
        Me.Controls.Add(Me.lblValveInfo)
        Me.Controls.Add(Me.lblTray9)
        Me.Controls.Add(Me.lblTrayUnits1)
        Me.Controls.Add(Me.lblTrayUnits0)
        Me.Controls.Add(Me.lblTray2)
        Me.Controls.Add(Me.lblTray1)
        Me.Controls.Add(Me.lblTray0)
        Me.Controls.Add(Me.lblTrayUnits7)
        Me.Controls.Add(Me.lblTrayUnits4)
        Me.Controls.Add(Me.lblHoleDia)
        Me.Controls.Add(Me.lblTrayUnits8)
        Me.Controls.Add(Me.chkPunch)
        Me.Controls.Add(Me.lblPunch)
        Me.Controls.Add(Me.fraWarn)
        Me.Controls.Add(Me.btnValveType3)
        Me.Controls.Add(Me.btnValveType2)
        Me.Controls.Add(Me.btnValveType1)
        Me.Controls.Add(Me.btnValveType0)
        Me.Controls.Add(Me.btnValveType4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 42)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmTrayDesign"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TRAY DESIGN"
        Me.fraWarn.ResumeLayout(False)
        Me.fraWarn.PerformLayout()
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        Me.fraDcDt.ResumeLayout(False)
        Me.fraCntr.ResumeLayout(False)
        Me.fraCntr.PerformLayout()
        Me.fraSide.ResumeLayout(False)
        Me.fraSide.PerformLayout()
        Me.fraOffCntr.ResumeLayout(False)
        Me.fraOffCntr.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
