' Refreshes the packing and mesh-pad result grids on the loadings screen for indices 0 through 4
' whenever the packing or mesh module raises DesignUpdate. For each index, picture and efficiency
' buttons are chosen from pack type and material, then values from mLoading and
' mMeshMain.mMeshCalc are formatted into cells: red for flagged values, DarkOrchid and bold for
' warnings, with a warning button summarizing the checks. The packing path then totals pressure
' drop and syncs labels and the Const. Liq. / Const. L/V menu checks on whichever form variant,
' standard or large-font, is active. Menu handlers set the cursor index before showing a context
' menu.
Partial Public Class LoadingsMain

    ''' <summary>
    ''' Runs two passes over indices 0 to 4. The first sets picture and efficiency buttons for every
    ''' index, whether or not its load is valid. The second fills values only for valid PACK loads.
    ''' The total pressure drop and form labels are updated after both passes.
    ''' </summary>
    Private Sub UpdatePackingDesignAndResults() Handles mPackMain.DesignUpdate
        Dim intZ As Short
        Dim intCol As Short
        '
        Dim strP As String
        ' strMsg is handed to intFloodWarningFlag for each index, but it is reset to empty only
        ' once, before both loops, not per index.
        Dim strMsg As String
        Dim strTmp As String
        '
        Dim sngDP As Double
        '
        Dim sngSystemLimit As Double
        Dim sngCapacity As Double
        Dim sngKz As Double
        Dim sngKL As Double
        Dim sngNLayers As Double
        Dim sngPackHt As Double
        '
        Dim isOK As Boolean
        Dim isWarning As Boolean
        Dim isSysLimSmaller As Boolean
        Dim isFloodWarning As Boolean
        Dim isMetal As Boolean
        '
        strMsg = ""
        With Me
            ' When packing is not activated, nothing is hidden, shown or recalculated, so the
            ' controls keep whatever they showed before.
            If Not isPackingActivated Then Exit Sub
            intZ = 0
            Do
                ' All 22 picture columns are hidden first, so at most one is visible after the
                ' Select below. Pack types with no Case, and non-metal types 1 and 2, end with no
                ' picture at all.
                For intCol = 0 To 21
                    btnPicture(intZ, intCol).Visible = False
                Next intCol
                ' isMetal is true only when the material string equals METAL exactly; any other
                ' string counts as non-metal.
                If mPackMain.strMaterialType(mLoading.intPackingID(intZ)) = "METAL" Then
                    isMetal = True
                Else
                    isMetal = False
                End If
                ' Maps pack type to a picture column, with some types split by material. For
                ' example, type 3 shows column 2 when metal and column 18 otherwise, and types 5
                ' and 15 share column 4.
                Select Case mPackMain.intPackTypeFromID(mLoading.intPackingID(intZ))
                    Case 1
                        If isMetal Then
                            btnPicture(intZ, 1).Visible = True
                            btnPicture(intZ, 1).BringToFront()
                        End If
                    Case 2
                        If isMetal Then
                            btnPicture(intZ, 9).Visible = True
                            btnPicture(intZ, 9).BringToFront()
                        End If
                    Case 3
                        If isMetal Then
                            btnPicture(intZ, 2).Visible = True
                            btnPicture(intZ, 2).BringToFront()
                        Else
                            btnPicture(intZ, 18).Visible = True
                            btnPicture(intZ, 18).BringToFront()
                        End If
                    Case 4
                        btnPicture(intZ, 5).Visible = True
                        btnPicture(intZ, 5).BringToFront()
                    Case 5, 15
                        btnPicture(intZ, 4).Visible = True
                        btnPicture(intZ, 4).BringToFront()
                    Case 6
                        If isMetal Then
                            btnPicture(intZ, 6).Visible = True
                            btnPicture(intZ, 6).BringToFront()
                        Else
                            btnPicture(intZ, 3).Visible = True
                            btnPicture(intZ, 3).BringToFront()
                        End If
                    Case 7
                        btnPicture(intZ, 13).Visible = True
                        btnPicture(intZ, 13).BringToFront()
                    Case 8
                        btnPicture(intZ, 7).Visible = True
                        btnPicture(intZ, 7).BringToFront()
                    Case 9
                        btnPicture(intZ, 8).Visible = True
                        btnPicture(intZ, 8).BringToFront()
                    Case 10
                        btnPicture(intZ, 0).Visible = True
                        btnPicture(intZ, 0).BringToFront()
                    Case 11
                        btnPicture(intZ, 12).Visible = True
                        btnPicture(intZ, 12).BringToFront()
                    Case 12
                        btnPicture(intZ, 10).Visible = True
                        btnPicture(intZ, 10).BringToFront()
                    Case 13
                        btnPicture(intZ, 11).Visible = True
                        btnPicture(intZ, 11).BringToFront()
                    Case 18
                        If isMetal Then
                            btnPicture(intZ, 15).Visible = True
                            btnPicture(intZ, 15).BringToFront()
                        Else
                            btnPicture(intZ, 19).Visible = True
                            btnPicture(intZ, 19).BringToFront()
                        End If
                    Case 20
                        ' Type 20 is split by packing ID rather than material: IDs above 25 show
                        ' column 16, and IDs of 25 or below show column 20.
                        If mLoading.intPackingID(intZ) > 25 Then
                            btnPicture(intZ, 16).Visible = True
                            btnPicture(intZ, 16).BringToFront()
                        Else
                            btnPicture(intZ, 20).Visible = True
                            btnPicture(intZ, 20).BringToFront()
                        End If
                    Case 19
                        btnPicture(intZ, 17).Visible = True
                        btnPicture(intZ, 17).BringToFront()
                    Case 22
                        btnPicture(intZ, 21).Visible = True
                        btnPicture(intZ, 21).BringToFront()
                End Select
                'efficiency button
                btnEfficiency(intZ).Visible = False
                ' The efficiency button stays hidden unless the type is listed here. Types 1 and 2
                ' show it only when metal, so types 4, 5, 8, 15, 19, 20 and 22 never show it.
                Select Case mPackMain.intPackTypeFromID(mLoading.intPackingID(intZ))
                    Case 1
                        If isMetal Then btnEfficiency(intZ).Visible = True
                    Case 2
                        If isMetal Then btnEfficiency(intZ).Visible = True
                    Case 3
                        btnEfficiency(intZ).Visible = True
                    Case 6
                        btnEfficiency(intZ).Visible = True
                    Case 7
                        btnEfficiency(intZ).Visible = True
                    Case 9
                        btnEfficiency(intZ).Visible = True
                    Case 10
                        btnEfficiency(intZ).Visible = True
                    Case 11
                        btnEfficiency(intZ).Visible = True
                    Case 12
                        btnEfficiency(intZ).Visible = True
                    Case 13
                        btnEfficiency(intZ).Visible = True
                    Case 18
                        btnEfficiency(intZ).Visible = True
                End Select
                '
                intZ += 1
            Loop While intZ <= 4
            '
            intZ = 0
            Do
                ' Only loads that are valid for PACK are filled in. An invalid index just has its
                ' panel hidden, and its text boxes keep their old contents.
                If mLoading.isValidLoad(intZ, "PACK") Then
                    pnlLoadPack(intZ).Visible = True
                    ' The diameter is shown to two decimals and turns red when isTwrDiaF flags it.
                    ' Otherwise it is reset to black, so a red from an earlier update does not
                    ' linger.
                    .txtDiameterPack(intZ).Text = Format(mLoading.TwrDia(intZ, "PACK"), "0.00")
                    If mLoading.isTwrDiaF(intZ) Then
                        .txtDiameterPack(intZ).ForeColor = Color.Red
                    Else
                        .txtDiameterPack(intZ).ForeColor = Color.Black
                    End If
                    ' The layer count is written and the colour is reset to black here. The branch
                    ' below may then replace the text with N/A.
                    .txtLayers(intZ).Text = Format(mLoading.NoOfLayers(intZ), "0.0")
                    .txtLayers(intZ).ForeColor = Color.Black
                    ' A packing whose PackingHtM is zero or negative has no layer count, so the
                    ' cell shows N/A on silver and is read-only. Otherwise it is white and
                    ' editable, and red when isNoOfLayersF is set.
                    If mLoading.PackingHtM(mLoading.intPackingID(intZ)) > 0 Then
                        .txtLayers(intZ).BackColor = Color.White
                        .txtLayers(intZ).Text = Format(mLoading.NoOfLayers(intZ), "0.0")
                        If mLoading.isNoOfLayersF(intZ) Then .txtLayers(intZ).ForeColor = Color.Red
                        .txtLayers(intZ).ReadOnly = False
                    Else
                        .txtLayers(intZ).BackColor = Color.Silver
                        .txtLayers(intZ).Text = "N/A"
                        .txtLayers(intZ).ReadOnly = True
                    End If
                    .txtPackHeight(intZ).Text = Format(mLoading.PackingHeight(intZ), "0.00")
                    If mLoading.isPackingHeightF(intZ) Then
                        .txtPackHeight(intZ).ForeColor = Color.Red
                    Else
                        .txtPackHeight(intZ).ForeColor = Color.Black
                    End If
                    ' Result cells, capacity font and tooltip are cleared first. An index whose
                    ' packing ID is 0 then shows blanks rather than results left over from the
                    ' previous update.
                    .txtCFactor(intZ).Text = ""
                    .txtFFactor(intZ).Text = ""
                    .txtLiquidLoad(intZ).Text = ""
                    .txtPressureDrop(intZ).Text = ""
                    .txtCapacity(intZ).Text = ""
                    FileSupport.SetTextBoxFont(.txtCapacity(intZ), False)
                    ' Tooltips live on whichever form variant is in use: mfrmPackingXL when large
                    ' fonts are on, mfrmPacking otherwise.
                    If mGlobalInfo.isLargeFonts Then
                        .mfrmPackingXL.ToolTip1.SetToolTip(.txtCapacity(intZ), "")
                    Else
                        .mfrmPacking.ToolTip1.SetToolTip(.txtCapacity(intZ), "")
                    End If

                    .txtSystemLimit(intZ).Text = ""
                    '
                    isFloodWarning = False
                    '
                    If mLoading.intPackingID(intZ) > 0 Then
                        'display information driven by Const L and PctFlood axis
                        If mLoading.isConstLiq Then
                            ' The capacity basis follows isConstLiq: PctFloodBilinConstLiq or
                            ' PctFloodBilinConstLV. The matching flag goes into isSysLimSmaller.
                            .txtCapacity(intZ).Text = Format(mLoading.PctFloodBilinConstLiq(intZ), "0.00")
                            isSysLimSmaller = mLoading.isPctFloodConstLF(intZ)
                        Else
                            .txtCapacity(intZ).Text = Format(mLoading.PctFloodBilinConstLV(intZ), "0.00")
                            isSysLimSmaller = mLoading.isPctFloodConstLVF(intZ)
                        End If
                        'check for overcapacity conditions
                        If intFloodWarningFlag(intZ, strMsg) > 0 Then
                            ' A positive flood-warning flag takes priority. Capacity is shown
                            ' DarkOrchid and bold, and the red and system-limit checks below are
                            ' skipped.
                            .txtCapacity(intZ).ForeColor = Color.DarkOrchid
                            FileSupport.SetTextBoxFont(.txtCapacity(intZ), True)
                            isFloodWarning = True
                        Else
                            ' When the basis flag is set, the capacity is shown in red without a
                            ' tooltip.
                            If isSysLimSmaller Then
                                .txtCapacity(intZ).ForeColor = Color.Red
                            Else
                                ' The system-limit flood, divided by SystemFactor(0), is compared
                                ' against the shown capacity plus a 0.005 margin. Example: a limit
                                ' of 82 with factor 1 against a capacity of 80 gives 82 > 80.005,
                                ' so a warning is shown. A limit of 80.004 gives no warning.
                                If (mLoading.PctSystemLimitFlood(intZ) / mLoading.SystemFactor(0)) > If(mLoading.isConstLiq, mLoading.PctFloodBilinConstLiq(intZ), mLoading.PctFloodBilinConstLV(intZ)) + 0.005 Then
                                    .txtCapacity(intZ).ForeColor = Color.DarkOrchid
                                    FileSupport.SetTextBoxFont(.txtCapacity(intZ), True)
                                    If mGlobalInfo.isLargeFonts Then
                                        .mfrmPackingXL.ToolTip1.SetToolTip(.txtCapacity(intZ), "Capacity may be controlled by system limitation.")
                                    Else
                                        .mfrmPacking.ToolTip1.SetToolTip(.txtCapacity(intZ), "Capacity may be controlled by system limitation.")
                                    End If
                                    isFloodWarning = True
                                Else
                                    .txtCapacity(intZ).ForeColor = Color.Black
                                End If
                            End If
                        End If
                        ' The system-limit value is shown for every index with a packing,
                        ' whichever capacity branch ran above. It is red only when
                        ' isSystemLimitFloodF is set.
                        .txtSystemLimit(intZ).Text = Format(mLoading.PctSystemLimitFlood(intZ), "0.00")
                        If mLoading.isSystemLimitFloodF(intZ) Then
                            .txtSystemLimit(intZ).ForeColor = Color.Red
                        Else
                            .txtSystemLimit(intZ).ForeColor = Color.Black
                        End If
                        ' The C-factor (three decimals) and F-factor (two decimals) both use the
                        ' vapour rate chosen by isMinRate and isMaxRate. The liquid load uses the
                        ' matching liquid rate.
                        .txtCFactor(intZ).Text = Format(mLoading.CFactor(intZ, mLoading.rtVapRate(intZ, isMinRate, isMaxRate), 0.0, "PACK"), "0.000")
                        .txtFFactor(intZ).Text = Format(mLoading.FFactor(intZ, mLoading.rtVapRate(intZ, isMinRate, isMaxRate), 0.0, "PACK"), "0.00")
                        .txtLiquidLoad(intZ).Text = Format(mLoading.LiquidLoad(intZ, mLoading.rtLiqRate(intZ, isMinRate, isMaxRate), 0.0, "PACK"), "0.00")
                        ' A failed isBXLoadOK check marks the liquid load DarkOrchid and bold. The
                        ' same check is repeated when the warning button is set below.
                        If Not mLoading.isBXLoadOK(intZ, mLoading.rtLiqRate(intZ, isMinRate, isMaxRate)) Then
                            .txtLiquidLoad(intZ).ForeColor = Color.DarkOrchid
                            FileSupport.SetLabelFont(.txtLiquidLoad(intZ), True, False)
                        Else
                            .txtLiquidLoad(intZ).ForeColor = Color.Black
                            FileSupport.SetLabelFont(.txtLiquidLoad(intZ), False, False)
                        End If
                        ' The pressure-drop cell is filled by SetDPField, which picks the value,
                        ' colour and tooltip from isDPOK.
                        SetDPField(intZ, isFloodWarning)
                    End If
                    ' Pack type and size are displayed for every valid index, even one whose
                    ' packing ID is 0.
                    DisplayPackTypeAndSize(intZ, mLoading.intPackingID(intZ))
                    '
                    'reset warning button
                    isWarning = isFloodWarning
                    ' The warning button starts from the flood warning, which stays False for
                    ' packing ID 0. It is then shown if any of these also holds: a nonzero error
                    ' ID, a failed BX load, or a viscosity or surface-tension warning.
                    If mLoading.intErrorID(intZ) > 0 Then isWarning = True
                    If Not mLoading.isBXLoadOK(intZ, mLoading.rtLiqRate(intZ, isMinRate, isMaxRate)) Then isWarning = True
                    If Me.isLiqViscWarning(intZ) Or Me.isSurfTensionWarning(intZ) Then isWarning = True
                    .btnWarningPack(intZ).Visible = isWarning
                Else
                    pnlLoadPack(intZ).Visible = False
                End If
                If mPackMain.strMaterialType(mLoading.intPackingID(intZ)) = "METAL" Then
                    isMetal = True
                Else
                    isMetal = False
                End If
                '
                intZ += 1
            Loop While intZ <= 4

            ' Returns the total pressure drop in mmHg for the current rate selection. isOK is read
            ' after this call as its success flag.
            sngDP = mPackMain.CalcTotalDPMmHg(mLoading, isMinRate, isMaxRate, isOK)
            '
            ResetMenuOptions()
            ' The two branches mirror each other. The large-font form uses lblUnits8 where the
            ' standard form uses lblTotalDPUnits.
            If mGlobalInfo.isLargeFonts Then
                With .mfrmPackingXL
                    ' There are three states. OK with a positive drop shows the total and its
                    ' units. OK with zero or less hides the whole group. Not OK shows N/A and
                    ' leaves the units label as it was.
                    If isOK Then
                        If sngDP > 0 Then
                            .lblTotalDP.Visible = True
                            .lblTotalDPName.Visible = True
                            .lblNote.Visible = True
                            .lblNoteTxt.Visible = True
                            .lblUnits8.Visible = True
                            ' The mmHg total is divided by AbsPDropConversionFactor for display.
                            ' For example, 10 with a factor of 2 shows 5.00.
                            .lblTotalDP.Text = Format(sngDP / mUConv.AbsPDropConversionFactor, "0.00")
                        Else
                            .lblTotalDP.Visible = False
                            .lblTotalDPName.Visible = False
                            .lblNote.Visible = False
                            .lblNoteTxt.Visible = False
                            .lblUnits8.Visible = False
                        End If
                    Else
                        .lblTotalDP.Visible = True
                        .lblTotalDPName.Visible = True
                        .lblNote.Visible = True
                        .lblNoteTxt.Visible = True
                        .lblTotalDP.Text = "N/A"
                    End If
                    ' The capacity row heading follows the same isConstLiq basis used for the
                    ' capacity values above.
                    If mLoading.isConstLiq Then
                        ._lblLineName_8.Text = "Capacity, Const. Liq."
                    Else
                        ._lblLineName_8.Text = "Capacity, Const. L/V"
                    End If
                    ' The menu checks are written only when they disagree with isConstLiq, which
                    ' keeps the two items mutually exclusive.
                    If mLoading.isConstLiq Then
                        If Not .mnuConstLiq.Checked Then
                            .mnuConstLiq.Checked = True
                            .mnuConstLV.Checked = False
                        End If
                    Else
                        If .mnuConstLiq.Checked Then
                            .mnuConstLiq.Checked = False
                            .mnuConstLV.Checked = True
                        End If
                    End If
                End With
            Else
                With .mfrmPacking
                    If isOK Then
                        If sngDP > 0 Then
                            .lblTotalDP.Visible = True
                            .lblTotalDPName.Visible = True
                            .lblNote.Visible = True
                            .lblNoteTxt.Visible = True
                            .lblTotalDPUnits.Visible = True
                            .lblTotalDP.Text = Format(sngDP / mUConv.AbsPDropConversionFactor, "0.00")
                        Else
                            .lblTotalDP.Visible = False
                            .lblTotalDPName.Visible = False
                            .lblNote.Visible = False
                            .lblNoteTxt.Visible = False
                            .lblTotalDPUnits.Visible = False
                        End If
                    Else
                        .lblTotalDP.Visible = True
                        .lblTotalDPName.Visible = True
                        .lblNote.Visible = True
                        .lblNoteTxt.Visible = True
                        .lblTotalDP.Text = "N/A"
                    End If
                    If mLoading.isConstLiq Then
                        ._lblLineName_8.Text = "Capacity, Const. Liq."
                    Else
                        ._lblLineName_8.Text = "Capacity, Const. L/V"
                    End If
                    If mLoading.isConstLiq Then
                        If Not .mnuConstLiq.Checked Then
                            .mnuConstLiq.Checked = True
                            .mnuConstLV.Checked = False
                        End If
                    Else
                        If .mnuConstLiq.Checked Then
                            .mnuConstLiq.Checked = False
                            .mnuConstLV.Checked = True
                        End If
                    End If
                End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' Recalculates every mesh pad first, then reads the results per valid MPAD index into the mesh
    ''' grid, colouring warnings and flagged values.
    ''' </summary>
    Private Sub UpdateMeshDesignAndResults() Handles mMeshMain.DesignUpdate
        Dim intZ As Short
        Dim strTmp As String
        Dim strMsg As String
        '
        Dim sngLiquid As Double
        Dim sngGas As Double
        '
        strMsg = ""
        '
        With Me
            ' When mesh is not activated, the method exits before recalculating, so no mesh values
            ' change.
            If Not isMeshActivated Then Exit Sub
            ' This must run before the loop. Every value read from mMeshCalc below comes from this
            ' call, using the current rate selection.
            mMeshMain.CalcAllMeshpads(mLoading, isMinRate, isMaxRate)
            '
            intZ = 0
            Do
                ' Only loads that are valid for MPAD are filled in. Other panels are hidden and
                ' keep their old contents.
                If mLoading.isValidLoad(intZ, "MPAD") Then
                    '
                    pnlLoadMesh(intZ).Visible = True
                    With mLoading
                        ' Gas and liquid rates are read once per index. They are reused for the
                        ' entrainment values and the F-factor.
                        sngGas = .rtVapRate(intZ, isMinRate, isMaxRate)
                        sngLiquid = .rtLiqRate(intZ, isMinRate, isMaxRate)
                        '
                        txtDiameterMesh(intZ).ForeColor = Color.Black
                        txtDiameterMesh(intZ).Text = Format(.TwrDia(intZ, "MPAD"), "0.00")
                        txtDiameterMesh(intZ).BackColor = Color.White
                        txtDiameterMesh(intZ).ReadOnly = False
                        If .isTwrDiaF(intZ) Then
                            txtDiameterMesh(intZ).ForeColor = Color.Red
                        End If
                        ' Area type 2 replaces the diameter with a read-only N/A on silver. The
                        ' area cell below is still filled.
                        If (.intAreaType(intZ) = 2) Then
                            txtDiameterMesh(intZ).Text = "N/A"
                            txtDiameterMesh(intZ).BackColor = Color.Silver
                            txtDiameterMesh(intZ).ReadOnly = True
                        End If

                        ' SetLoadingField writes the area to four decimals and applies the
                        ' isTwrAreaF flag.
                        FileSupport.SetLoadingField(txtAreaMesh(intZ), Format(.TwrArea(intZ, 0.0, "MPAD"), "0.0000"), .isTwrAreaF(intZ), False)
                    End With
                    ' mMeshCalc arrays such as MeshThicknessIn, LimitKValue and intDeviceIDx are
                    ' indexed intZ + 1. DesignCFactor, PressureDrop, DesignVelocity and
                    ' DiamAt99Mic use intZ directly.
                    With mMeshMain.mMeshCalc
                        ' The thickness turns red when MeshThicknessIn exceeds 6 by more than
                        ' 0.0001. For example, 6.00005 stays black and 6.001 turns red. The
                        ' displayed number comes from MeshThicknessX.
                        If .MeshThicknessIn(intZ + 1) - 6 > 0.0001 Then
                            txtMeshThickness(intZ).ForeColor = Color.Red
                        Else
                            txtMeshThickness(intZ).ForeColor = Color.Black
                        End If
                        txtMeshThickness(intZ).Text = Format(.MeshThicknessX(intZ + 1), "0.00")
                        '
                        txtPctEntrainment(intZ).Text = Format(mLoading.PctLiquidEntrainedInGas(intZ, sngGas, sngLiquid), "0.00")
                        txtPctEntrainment(intZ).ForeColor = Color.Black
                        ' The check compares the formatted text, so only values that round to
                        ' 10.00 stay black. For example, 9.996 shows 10.00 and stays black, while
                        ' 9.994 shows 9.99 and turns red.
                        If txtPctEntrainment(intZ).Text <> "10.00" Then
                            txtPctEntrainment(intZ).ForeColor = Color.Red
                        End If
                        '
                        txtEntrainment(intZ).Text = Format(mLoading.EntrainedLiquidLoad(intZ, sngGas, sngLiquid), "0.000")
                        txtEntrainment(intZ).ForeColor = Color.Black
                        ' At minimum or maximum rate the entrainment box is disabled and left
                        ' black, and its font is not changed.
                        If isMinRate Or isMaxRate Then
                            txtEntrainment(intZ).Enabled = False
                        Else
                            txtEntrainment(intZ).Enabled = True
                            ' A failed liquid-load check (DarkOrchid, bold) outranks the
                            ' isEntrainedLiquidLoadF flag (red). Only with neither is the box
                            ' black.
                            If Not isLiqLoadOK(intZ) Then
                                txtEntrainment(intZ).ForeColor = Color.DarkOrchid
                                FileSupport.SetTextBoxFont(txtEntrainment(intZ), True)
                            Else
                                If mLoading.isEntrainedLiquidLoadF(intZ) Then
                                    txtEntrainment(intZ).ForeColor = Color.Red
                                Else
                                    txtEntrainment(intZ).ForeColor = Color.Black
                                End If
                                FileSupport.SetTextBoxFont(txtEntrainment(intZ), False)
                            End If
                        End If
                        '
                        txtCFactorMesh(intZ).Text = ""
                        ' Outputs are cleared so that an index with no device ID shows blanks in
                        ' these cells.
                        txtFFactorMesh(intZ).Text = ""
                        lblKMax(intZ).Text = ""
                        lblPressureDropMesh(intZ).Text = ""
                        lblCapacityMesh(intZ).Text = ""
                        FileSupport.SetLabelFont(lblCapacityMesh(intZ), False, False)
                        If mGlobalInfo.isLargeFonts Then
                            mfrmMeshXL.ToolTip1.SetToolTip(lblCapacityMesh(intZ), "")
                        Else
                            mfrmMesh.ToolTip1.SetToolTip(lblCapacityMesh(intZ), "")
                        End If
                        ' Device-dependent results are filled only when a device ID is set for
                        ' this index (1-based in mMeshCalc).
                        If .intDeviceIDx(intZ + 1) > 0 Then
                            ' The style name is looked up by the device ID, not by the loading
                            ' index.
                            lblMeshStyles(intZ).Text = .strStyleName(.intDeviceIDx(intZ + 1))
                            txtCFactorMesh(intZ).Text = Format(.DesignCFactor(intZ), "0.0000")
                            If Not isMeshKValueOK(intZ) Then
                                txtCFactorMesh(intZ).ForeColor = Color.DarkOrchid
                                FileSupport.SetLabelFont(txtCFactorMesh(intZ), True, False)
                            Else
                                txtCFactorMesh(intZ).ForeColor = Color.Black
                                FileSupport.SetLabelFont(txtCFactorMesh(intZ), False, False)
                            End If
                            txtFFactorMesh(intZ).Text = Format(mLoading.FFactor(intZ, sngGas, 0.0, "MPAD"), "0.00")
                            'check to ensure proper units are being displayed
                            If lblMeshUnits(4).Text = "m/s" Then
                                lblKMax(intZ).Text = Format(.LimitKValue(intZ + 1) * mUConv.MtoFtCFac, "0.0000")
                            Else
                                lblKMax(intZ).Text = Format(.LimitKValue(intZ + 1), "0.0000")
                            End If
                            '
                            lblPressureDropMesh(intZ).Text = Format(.PressureDrop(intZ), "0.0000")
                            ' The pressure drop is shown to four decimals and marked DarkOrchid
                            ' and bold when isPressureDropOK fails.
                            If Not isPressureDropOK(intZ) Then
                                lblPressureDropMesh(intZ).ForeColor = Color.DarkOrchid
                                FileSupport.SetLabelFont(lblPressureDropMesh(intZ), True, False)
                            Else
                                lblPressureDropMesh(intZ).ForeColor = Color.Black
                                FileSupport.SetLabelFont(lblPressureDropMesh(intZ), False, False)
                            End If
                            lblVelocity(intZ).Text = Format(.DesignVelocity(intZ), "0.000")
                            If Not isMeshVelocityOK(intZ) Then
                                lblVelocity(intZ).ForeColor = Color.DarkOrchid
                                FileSupport.SetLabelFont(lblVelocity(intZ), True, False)
                            Else
                                lblVelocity(intZ).ForeColor = Color.Black
                                FileSupport.SetLabelFont(lblVelocity(intZ), False, False)
                            End If
                            ' Mesh capacity always comes from PctFlood401ConstLV, whatever
                            ' isConstLiq is set to.
                            lblCapacityMesh(intZ).Text = Format(mLoading.PctFlood401ConstLV(intZ), "0.00")
                            If Not isMeshCapacityOK(intZ) Then
                                lblCapacityMesh(intZ).ForeColor = Color.DarkOrchid
                                FileSupport.SetLabelFont(lblCapacityMesh(intZ), True, False)
                            Else
                                lblCapacityMesh(intZ).ForeColor = Color.Black
                                FileSupport.SetLabelFont(lblCapacityMesh(intZ), False, False)
                            End If
                            ' Droplet size is shown as a whole number.
                            lblDropletSize(intZ).Text = Format(.DiamAt99Mic(intZ), "0")
                        End If
                    End With
                    '
                    'reset warning button
                    If Me.isMeshCapacityOK(intZ) And Me.isMeshVelocityOK(intZ) And Me.isMeshKValueOK(intZ) And (Me.isLiqLoadOK(intZ)) And Me.isPressureDropOK(intZ) Then
                        ' The warning button is hidden only when all five checks pass. Because And
                        ' does not short-circuit, every check is evaluated.
                        btnWarningMesh(intZ).Visible = False
                    Else
                        btnWarningMesh(intZ).Visible = True
                    End If
                    '
                Else
                    pnlLoadMesh(intZ).Visible = False
                End If
                '
                intZ += 1
            Loop While intZ <= 4
            '
            ResetMenuOptions()
        End With

    End Sub

    ''' <summary>
    ''' A cell that passes isDPOK is plain black with no tooltip, and a negative DPBilin still shows
    ''' N/A. A cell that fails shows N/A in DarkOrchid bold with an explanatory tooltip.
    ''' </summary>
    Private Sub SetDPField(ByVal intZ As Short, ByVal isFloodWarning As Boolean)
        If mLoading.isDPOK(intZ) Then
            txtPressureDrop(intZ).ForeColor = Color.Black
            FileSupport.SetLabelFont(txtPressureDrop(intZ), False, False)
            If mGlobalInfo.isLargeFonts Then
                mfrmPackingXL.ToolTip1.SetToolTip(txtPressureDrop(intZ), "")
            Else
                mfrmPacking.ToolTip1.SetToolTip(txtPressureDrop(intZ), "")
            End If
            ' Zero counts as a valid drop and is shown as 0.000. Only negative values become N/A.
            If mLoading.DPBilin(intZ) >= 0 Then
                txtPressureDrop(intZ).Text = Format(mLoading.DPBilin(intZ), "0.000")
            Else
                txtPressureDrop(intZ).Text = "N/A"
            End If
        Else
            txtPressureDrop(intZ).ForeColor = Color.DarkOrchid
            FileSupport.SetLabelFont(txtPressureDrop(intZ), True, False)
            txtPressureDrop(intZ).Text = "N/A"
            If mGlobalInfo.isLargeFonts Then
                mfrmPackingXL.ToolTip1.SetToolTip(txtPressureDrop(intZ), "Pressure drop cannot be reliably determined.")
            Else
                mfrmPacking.ToolTip1.SetToolTip(txtPressureDrop(intZ), "Pressure drop cannot be reliably determined.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the event from both form variants. SetCursorIndex runs first, then a fixed set of
    ''' type menu items is hidden or relabelled before the menu opens at the top-left of
    ''' lblCategory(intIndex).
    ''' </summary>
    Private Sub DisplayPackType(intIndex As Short) Handles mfrmPacking.DisplayPackType, mfrmPackingXL.DisplayPackType
        SetCursorIndex(intIndex)
        With mfrmGlobalMenus
            .cmnuPFactor.Visible = False
            .cmnuCompMain.Visible = False
            .cmnuAmineMain.Visible = False
            .cmnuFMMain.Visible = False
            .cmnuGPMain.Visible = False
            .cmnuFPHC2.Visible = False
            .cmnuFPHC12.Visible = False
            .cmnuFPHC7.Visible = False
            ' These three captions are rewritten on every call, so any change made elsewhere is
            ' overwritten each time the menu opens.
            .cmnuFPHC8.Text = "2Y"
            .cmnuFPHC16.Text = "500Z (standard)"
            .cmnuFPHC17.Text = "500Z (high strength)"
            .cmnuKatamax.Visible = False
            .cmnuGGridMain.Visible = False
            .cmnuCMR7.Visible = False
            .cmnuCMR8.Visible = False
            .cmnuCMR13.Visible = False
            .cmnuCMR14.Visible = False
            .cmnuCMR15.Visible = False
            .cmnuFr11.Visible = False
            .cmnuBetaRingsMetal.Visible = False
            .cmnuFGrid0.Visible = False
            .cmnuFGrid2.Visible = False
            .cmnuFGrid3.Visible = False
            .cmnuFGrid5.Visible = False
            .cmnuWireGauzeAX.Visible = False

            .cmnuPackType.Show(lblCategory(intIndex), System.Drawing.Point.Empty)
        End With
    End Sub

    Private Sub SetPackSizeList(intZoneIndex As Short) Handles mfrmPacking.SetPackSizeList, mfrmPackingXL.SetPackSizeList
        SetCursorIndex(intZoneIndex)
        ' The packing ID is read at intLoadIndex, while the menu is anchored at
        ' lblSize(intZoneIndex).
        Dim intPackID As Short = mLoading.intPackingID(intLoadIndex)
        ' With no packing selected (ID 0 or less), no size menu is shown.
        If (intPackID > 0) Then
            With mfrmGlobalMenus
                ' SetPackSizes fills the size menu from the pack type and material. The
                ' type-specific tweaks below run after it, so they apply to the list it has just
                ' built.
                .SetPackSizes(mPackMain.intPackTypeFromID(intPackID), mPackMain.strMaterialType(intPackID), False, False, True)
                If mPackMain.intPackTypeFromID(intPackID) = 1 Then
                    .cmnuPSize2.Visible = False
                    .cmnuPSize7.Text = "2Y"
                End If
                ' Type 5 hides four size entries (0, 2, 3 and 5). Type 1 hides entry 2 and
                ' relabels entry 7.
                If mPackMain.intPackTypeFromID(intPackID) = 5 Then
                    With mfrmGlobalMenus
                        .cmnuPSize0.Visible = False
                        .cmnuPSize2.Visible = False
                        .cmnuPSize3.Visible = False
                        .cmnuPSize5.Visible = False
                    End With
                End If
                .cmnuPSize.Show(lblSize(intZoneIndex), System.Drawing.Point.Empty)
            End With
        End If

    End Sub

    ''' <summary>
    ''' A packing style picked from the global menus is passed straight to SetPackingID as its
    ''' index.
    ''' </summary>
    Private Sub SetPackingStyle(intStyleIndex As Short) Handles mfrmGlobalMenus.SetPackingStyle
        SetPackingID(intStyleIndex)
    End Sub

End Class
