' Applies values typed into downcomer and tray input boxes to two tray objects, TrayStd and
' TrayHP, and runs a downcomer and tower-diameter optimization. Each input handler reads its text
' box with Val and compares the result with the current TrayStd or downcomer value. On a change it
' writes the same value to the matching TrayHP object and sets isTrayDesignChange. The
' optimization reads its limits from mfrmOpt and can first estimate a diameter from the present
' load zones. It then nests downcomer-width searches in EstimateDowncomers inside diameter
' searches in NewOptimization, both driven by TrayFunctions.Iterate on a residual, and finally
' copies the metric geometry from TrayStd to TrayHP. NewOptimization must set the shared state
' (MaxJetFlood, MaxDcmFlood, mPctDCArea, mPctDCSlope, misOptFloods, misOptStraightDC) before
' EstimateDowncomers reads it.
Imports AlleRio.clsObdeFenEnum
Imports VelteRio
Imports KGTrayCalcDesign
Imports KGTrayObjects
Imports QuanoTro
Imports EvviVio
Imports AlleVan
Imports AlleRio
Imports KGKOYSupport
Imports BraveLix
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class LoadingsMain

#Region "Global Variables"

#End Region

#Region "Process Input"

#Region "Input From Downcomer"
    '******************************************
    'Purpose: Apply downcomer input to both trays
    '******************************************
    Private Sub ProcessInputFromDcm(ByVal Index As Short, ByRef mskDcm As System.Windows.Forms.TextBox, ByRef DcmStd As Downcomer, ByRef DcmHP As Downcomer)

        ' Index selects which downcomer field is edited, and DcmStd and DcmHP are the matching
        ' downcomers of the two trays, which receive identical values. Val returns 0 for empty or
        ' non-numeric text, so for weir height and clearance such text means "restore default"
        ' rather than a literal zero.
        Dim value, entry As Double

        ' Both trays are marked for a geometry and calculation rerun before any comparison, so
        ' even an unchanged entry leads to a later recompute. isTrayDesignChange, in contrast, is
        ' raised only when a stored value actually differs.
        TrayStd.isCalculationNeed = True
        TrayStd.isGeomNeed = True

        TrayHP.isCalculationNeed = True
        TrayHP.isGeomNeed = True

        entry = Val(mskDcm.Text)

        With DcmStd
            Select Case Index
                Case 0
                    value = .TopWdt
                    If value <> entry Then
                        .TopWdt = entry
                        DcmHP.TopWdt = entry
                        isTrayDesignChange = True
                    End If

                Case 1
                    value = .KickBack
                    If value <> entry Then
                        .KickBack = entry
                        DcmHP.KickBack = entry
                        isTrayDesignChange = True
                    End If

                Case 2
                    value = .BtmWdt
                    If value <> entry Then
                        .BtmWdt = entry
                        DcmHP.BtmWdt = entry
                        isTrayDesignChange = True
                    End If

                Case 3
                    ' The relief weir setting lives on the tray objects, not on the downcomer, so
                    ' the With target is bypassed for this index.
                    value = TrayStd.RlvWeirSB
                    If value <> entry Then
                        TrayStd.RlvWeirSB = entry
                        TrayHP.RlvWeirSB = entry
                        isTrayDesignChange = True
                    End If

                Case 5
                    value = .SmpDepth
                    If value <> entry Then
                        .SmpDepth = entry
                        DcmHP.SmpDepth = entry
                        isTrayDesignChange = True
                    End If

                Case 6
                    value = .ReceiveWdt
                    If value <> entry Then
                        .ReceiveWdt = entry
                        DcmHP.ReceiveWdt = entry
                        isTrayDesignChange = True
                    End If

                Case 7, 33
                    ' When intType is 3, the low indices 7, 8, 9, 16, 17, 19, 20 and 21 edit
                    ' DcmOffCenterToS on both trays. The paired high indices, and any other
                    ' intType, edit the passed downcomer. For example, Index 7 with intType 3
                    ' changes DcmOffCenterToS.WeirHt, while Index 33 on the same tray changes
                    ' DcmStd.WeirHt.
                    If .intType = 3 And Index = 7 Then
                        value = TrayStd.DcmOffCenterToS.WeirHt
                        If value <> entry Then
                            TrayStd.DcmOffCenterToS.WeirHt = entry
                            TrayHP.DcmOffCenterToS.WeirHt = entry
                            isTrayDesignChange = True
                        End If
                    Else
                        ' A zero entry drops the isWeirHtF flag and reseeds the weir height. For
                        ' intType 1 it becomes 2 through SetWeirHtIn; otherwise it takes the side
                        ' downcomer's inch value, which is copied from DcmStd into DcmHP so both
                        ' match. RefreshAllZones then runs instead of setting isTrayDesignChange.
                        If entry = 0 Then
                            .isWeirHtF = False
                            DcmHP.isWeirHtF = False
                            If (.intType = 1) Then
                                .SetWeirHtIn = 2
                                DcmHP.SetWeirHtIn = 2
                            Else
                                .SetWeirHtIn = TrayStd.DcmSide.WeirHtIn
                                DcmHP.SetWeirHtIn = .WeirHtIn
                            End If
                            RefreshAllZones(True)
                        Else
                            value = .WeirHt
                            If value <> entry Then
                                .WeirHt = entry
                                DcmHP.WeirHt = entry
                                isTrayDesignChange = True
                            End If
                        End If
                    End If

                Case 8, 34
                    If .intType = 3 And Index = 8 Then
                        value = TrayStd.DcmOffCenterToS.Clearance
                        If value <> entry Then
                            TrayStd.DcmOffCenterToS.Clearance = entry
                            TrayHP.DcmOffCenterToS.Clearance = entry
                            isTrayDesignChange = True
                        End If
                    Else
                        ' The same zero-means-default rule as for weir height applies here. The
                        ' default clearance is 1.5 through ClearanceIn for intType 1; otherwise it
                        ' is the side downcomer's clearance, and the HP copy reads it from DcmStd
                        ' after that has been set.
                        If entry = 0 Then
                            .isClearanceF = False
                            DcmHP.isClearanceF = False
                            If (.intType = 1) Then
                                .ClearanceIn = 1.5
                                DcmHP.ClearanceIn = 1.5
                            Else
                                .ClearanceIn = TrayStd.DcmSide.ClearanceIn
                                DcmHP.ClearanceIn = .ClearanceIn
                            End If
                            RefreshAllZones(True)
                        Else
                            value = .Clearance
                            If value <> entry Then
                                .Clearance = entry
                                DcmHP.Clearance = entry
                                isTrayDesignChange = True
                            End If
                        End If
                    End If

                Case 9, 35
                    If .intType = 3 And Index = 9 Then
                        value = TrayStd.DcmOffCenterToS.Radius
                        If value <> entry Then
                            TrayStd.DcmOffCenterToS.Radius = entry
                            TrayHP.DcmOffCenterToS.Radius = entry
                            isTrayDesignChange = True
                        End If
                    Else
                        ' Radius has no zero-reset branch, so a zero entry is stored as zero on
                        ' both downcomers.
                        value = .Radius
                        If value <> entry Then
                            .Radius = entry
                            DcmHP.Radius = entry
                            isTrayDesignChange = True
                        End If
                    End If

                Case 16, 38
                    If .intType = 3 And Index = 16 Then
                        value = TrayStd.DcmOffCenterToS.TopWeirLgt
                        If value <> entry Then
                            TrayStd.DcmOffCenterToS.TopWeirLgt = entry
                            TrayHP.DcmOffCenterToS.TopWeirLgt = entry
                            isTrayDesignChange = True
                        End If
                    Else
                        value = .TopWeirLgt
                        If value <> entry Then
                            .TopWeirLgt = entry
                            DcmHP.TopWeirLgt = entry
                            isTrayDesignChange = True
                        End If
                    End If

                Case 17, 39
                    If .intType = 3 And Index = 17 Then
                        value = TrayStd.DcmOffCenterToS.PctBlTopWeir
                        If value <> entry Then
                            TrayStd.DcmOffCenterToS.PctBlTopWeir = entry
                            TrayHP.DcmOffCenterToS.PctBlTopWeir = entry
                            isTrayDesignChange = True
                        End If
                    Else
                        value = .PctBlTopWeir
                        If value <> entry Then
                            .PctBlTopWeir = entry
                            DcmHP.PctBlTopWeir = entry
                            isTrayDesignChange = True
                        End If
                    End If

                Case 19, 41
                    If .intType = 3 And Index = 19 Then
                        value = TrayStd.DcmOffCenterToS.BtmEfChordLgt
                        If value <> entry Then
                            TrayStd.DcmOffCenterToS.BtmEfChordLgt = entry
                            TrayHP.DcmOffCenterToS.BtmEfChordLgt = entry
                            isTrayDesignChange = True
                        End If
                    Else
                        value = .BtmEfChordLgt
                        If value <> entry Then
                            .BtmEfChordLgt = entry
                            DcmHP.BtmEfChordLgt = entry
                            isTrayDesignChange = True
                        End If
                    End If

                Case 20, 42
                    If .intType = 3 And Index = 20 Then

                        value = TrayStd.DcmOffCenterToS.PctBlBtmChord
                        If value <> entry Then
                            TrayStd.DcmOffCenterToS.PctBlBtmChord = entry
                            TrayHP.DcmOffCenterToS.PctBlBtmChord = entry
                            isTrayDesignChange = True
                        End If
                    Else
                        value = .PctBlBtmChord
                        If value <> entry Then
                            .PctBlBtmChord = entry
                            DcmHP.PctBlBtmChord = entry
                            isTrayDesignChange = True
                        End If
                    End If

                Case 21, 43
                    If .intType = 3 And Index = 21 Then

                        value = TrayStd.DcmOffCenterToS.InlWeirHt
                        If value <> entry Then
                            TrayStd.DcmOffCenterToS.InlWeirHt = entry
                            TrayHP.DcmOffCenterToS.InlWeirHt = entry
                            isTrayDesignChange = True
                        End If
                    Else
                        value = .InlWeirHt
                        If value <> entry Then
                            .InlWeirHt = entry
                            DcmHP.InlWeirHt = entry
                            isTrayDesignChange = True
                        End If
                    End If

                ' Index 22 writes ReceiveWdt exactly as Index 6 does.
                Case 22
                    value = .ReceiveWdt
                    If value <> entry Then
                        .ReceiveWdt = entry
                        DcmHP.ReceiveWdt = entry
                        isTrayDesignChange = True
                    End If
            End Select
        End With

    End Sub
#End Region


#Region "Input From Tray"

    '**************************************************
    'Purpose: Catch input from tray frame
    '**************************************************
    Private Sub InputFromTray(ByVal intIndex As Short) Handles mfrmTrayDesign.InputFromTray, mfrmTrayDesignXL.InputFromTray
        ' Raised by either tray design form. isChange gates the work, so an event fired without an
        ' edit does nothing, and clearing it afterwards stops the same edit being applied twice.
        ' The wait cursor covers ProcessInputFromTray, which can recalculate both trays.
        If isChange Then
            'Turn the Cursor to WAIT Cursor
            SetCursorToWait()

            'Process the input
            ProcessInputFromTray(intIndex, txtTray(intIndex))
            isChange = False

            'Turn the Cursor to DEFAULT Cursor
            SetCursorToDefault()
        End If
    End Sub

    '**************************************************
    'Purpose: Catch input from tray frame
    '**************************************************
    Private Sub ProcessInputFromTray(ByVal Index As Short, ByRef mskTray As System.Windows.Forms.TextBox)

        ' Index selects the tray-level field edited through mskTray. As with downcomer input, both
        ' trays are flagged for renewal first, and each accepted value is written to TrayStd and
        ' mirrored to TrayHP.
        Dim strEnt As String
        Dim value, entry, ValueMM As Double

        TrayStd.isCalculationNeed = True
        TrayStd.isGeomNeed = True
        TrayHP.isCalculationNeed = True
        TrayHP.isGeomNeed = True

        strEnt = mskTray.Text

        entry = Val(strEnt)

        With TrayStd
            Select Case Index
                Case 0
                    value = .TwrDia
                    If value <> entry Then
                        ' The diameter is entered in display units on TrayStd, and TrayHP receives
                        ' the resulting metric TwrDiaM. The two trays therefore hold the same
                        ' physical diameter whatever unit setting each has.
                        .TwrDia = entry
                        TrayHP.TwrDiaM = .TwrDiaM
                        isTrayDesignChange = True
                    End If

                Case 1
                    ' Unit selections are applied without a change check, so choosing the current
                    ' unit again still sets isTrayDesignChange.
                    .Units = entry
                    TrayHP.Units = entry
                    isTrayDesignChange = True

                Case 2
                    .UnitsDens = entry
                    TrayHP.UnitsDens = entry
                    isTrayDesignChange = True

                Case 4
                    ' Percent open area is capped at 20 after a warning; for example, entering 25
                    ' stores 20 on both trays. No lower bound is applied.
                    If entry > 20 Then
                        MsgBox("Percent Open Area greater than 20% is not recommended.")
                        entry = 20
                    End If
                    .FixedPctOpenAreaQ = entry
                    TrayHP.FixedPctOpenAreaQ = entry
                    isTrayDesignChange = True

                Case 5 To 9
                    ' Indices 5 to 9 map to spacing slots 0 to 4, so Index 7 edits slot 2. After
                    ' the edit through mLoading, all five loads of both trays are reloaded from
                    ' the metric TraySpacingM array, not only the edited one. Both trays are then
                    ' recalculated at once rather than waiting on their flags.
                    If TraySpacing(Index - 5) <> entry Then
                        mLoading.TraySpacing(Index - 5) = entry
                        .Load1.SpacingM = TraySpacingM(0)
                        .Load2.SpacingM = TraySpacingM(1)
                        .Load3.SpacingM = TraySpacingM(2)
                        .Load4.SpacingM = TraySpacingM(3)
                        .Load5.SpacingM = TraySpacingM(4)
                        TrayHP.Load1.SpacingM = TraySpacingM(0)
                        TrayHP.Load2.SpacingM = TraySpacingM(1)
                        TrayHP.Load3.SpacingM = TraySpacingM(2)
                        TrayHP.Load4.SpacingM = TraySpacingM(3)
                        TrayHP.Load5.SpacingM = TraySpacingM(4)

                        isTrayDesignChange = True
                        .Recalculate(1, False, False)
                        TrayHP.Recalculate(1, False, False)
                    End If

                Case 10
                    ' Converts the entry to millimetres, since SmallDimConversionFactor turns
                    ' display units into metres, as the 0.0035 and 0.00762 resets show. An entry
                    ' of 0.25 with a factor of 0.0254 gives 6.35 mm.
                    ValueMM = entry * mUConv.SmallDimConversionFactor * 1000
                    If isVG0TypeValve() Then
                        ' For VG-0 valves the net rise is held between 3.5 mm and about 7.62 mm.
                        ' An entry outside that range is replaced by the limit converted back to
                        ' display units before storing, so 2 mm becomes 3.5 mm. Only the first
                        ' panel's rise is set on each tray.
                        If .NetRise(.FirstPanel) <> entry Then
                            If (ValueMM < 3.5) Then
                                entry = 0.0035 / mUConv.SmallDimConversionFactor
                                MsgBox(" Net Rise reset to minimum design value for VG-0 valves.")
                            End If
                            If (ValueMM > 7.62001) Then
                                entry = 0.00762 / mUConv.SmallDimConversionFactor
                                MsgBox(" Net Rise reset to maximum design value for VG-0 valves.")
                            End If
                            .NetRise(.FirstPanel) = entry
                            TrayHP.NetRise(TrayHP.FirstPanel) = entry
                            isTrayDesignChange = True
                        End If
                    Else
                        ' Other valve types compare and store the rise in metres through NetRiseM,
                        ' with no limits applied.
                        If .NetRiseM(.FirstPanel) * 1000 <> ValueMM Then
                            .NetRiseM(.FirstPanel) = ValueMM / 1000
                            TrayHP.NetRiseM(TrayHP.FirstPanel) = ValueMM / 1000
                            isTrayDesignChange = True
                        End If
                    End If

                Case 11
                    value = .HoleDia
                    If value <> entry Then
                        .HoleDia = entry
                        TrayHP.HoleDia = entry
                        isTrayDesignChange = True
                    End If

            End Select
        End With

    End Sub


#End Region

#End Region

#Region "Optimization"

    '*****************************************
    'Purpose: Calculates and Sets Optimal Design
    '*****************************************
    Private Sub NewOptimization() Handles mfrmOpt.OKToEstimation

        ' Runs when the optimization form confirms. It reads the limits from mfrmOpt, optionally
        ' estimates a starting diameter, clears the downcomer geometry and picks the governing
        ' load. It then iterates the diameter, resizing the downcomers inside each step, and
        ' nudges the diameter until both floods are under their limits. Finally it copies the
        ' geometry to TrayHP and fills the result panel.
        Dim deltaY, t0, t1 As Double
        Dim dtemp, value, Maxspacing, MaxRate, TwrDiaEstimated, rr As Double
        Dim deltaX As Double, NumIterations As Short
        Dim MaxJetFloodIndex, MaxDcmFloodIndex As Short
        Dim isMin, isMinDC As Boolean
        Dim MaxDcmBackUp, JetFlood, DcmFlood, DcmArea As Double
        Dim tempNumber1, tempNumber2, DcmSpace As Double
        Dim ToLiqRate As Double
        Dim NumZones, i As Short

        ' Default target percent downcomer area, kept when flood limits are chosen; the area
        ' option replaces it with the value in txtLimits0.
        mPctDCArea = 12

        ' Diameter estimation is switched off above four passes. The downcomer sizing still runs
        ' at the current diameter, and the first loop ends after a single step.
        If TrayStd.intPasses > 4 Then
            misTwrDiaEstimation = False
        End If

        With mfrmOpt
            If .optDCArea.Checked Then
                ' The same text box holds the jet flood limit in flood mode and the percent
                ' downcomer area in area mode, so its meaning depends on optFloodLimits. An empty
                ' area entry aborts before any geometry is touched.
                If Val(.txtLimits0.Text) <= 0.01 Then
                    MsgBox("Please specify % Downcomer area.")
                    Exit Sub
                End If
            End If

            .Cursor = Cursors.WaitCursor
            misOptFloods = .optFloodLimits.Checked
            misOptStraightDC = .optStraight.Checked

            If misOptFloods Then
                MaxJetFlood = Val(.txtLimits0.Text)
                MaxDcmFlood = Val(.txtLimits1.Text)
            Else
                mPctDCArea = Val(.txtLimits0.Text)
            End If
            If Not misOptStraightDC Then
                mPctDCSlope = Val(.txtLimits2.Text)
            End If
        End With

        With TrayStd

            'Get Estimated Dia.
            If misTwrDiaEstimation Then
                NumZones = 0
                ' Scans load zones 0 to 4. Because value starts at zero, it ends as the largest
                ' estimated diameter among present zones, or zero when none is present.
                Do While NumZones <= 4
                    If .LoadByNumber(NumZones).isLoadPresent Then
                        TwrDiaEstimated = .EstimateDiameterFtObdeFen(.LoadByNumber(NumZones))
                        If TwrDiaEstimated > value Then
                            value = TwrDiaEstimated
                        End If
                    End If
                    NumZones += 1
                Loop

                ' A floor keeps the starting diameter from being too small, with the form of the
                ' floor chosen by isMetricDefaultUnits.
                If mGlobalInfo.isMetricDefaultUnits Then
                    If value < 0.5 Then value = 0.5
                Else
                    If value < 0.15 / mUConv.MtoFtCFac Then value = 0.15 / mUConv.MtoFtCFac
                End If


                ' An off-center rule of 3 is changed to 2 for this run and is not restored
                ' afterwards.
                If .intOCRule = 3 Then .intOCRule = 2 'Just to mimic.
            End If

            ' Initialize downcomer width(s) to zero to avoid conflicts when increasing tower size
            ' during the design optimization process
            .isCalculationNeed = False
            .isGeomNeed = False

            .DcmSide.BtmWdtM = 0.0#
            .DcmCenter.BtmWdtM = 0.0#
            .DcmOffCenterToC.BtmWdtM = 0.0#

            .DcmSide.TopWeirLgtM = 0.0#
            .DcmCenter.TopWeirLgtM = 0.0#
            .DcmOffCenterToC.TopWeirLgtM = 0.0#
            .DcmOffCenterToS.TopWeirLgtM = 0.0#

            .DcmSide.BtmEfChordLgtM = 0.0#
            .DcmCenter.BtmEfChordLgtM = 0.0#
            .DcmOffCenterToC.BtmEfChordLgtM = 0.0#
            .DcmOffCenterToS.BtmEfChordLgtM = 0.0#


            ' Geometry is flagged again only after every width and length has been cleared, so the
            ' next geometry pass sees all of them at zero.
            .isGeomNeed = True

            'Get MaxSpacing
            MaxJetFloodIndex = -1
            ' The governing zone is the one with the highest effective liquid rate, meaning rate
            ' times PctMaxLiqRate percent; for example, 400 GPM at 120 gives 480, which beats 450
            ' GPM at 100. That zone's tray spacing goes with the rate into every
            ' EstimateDowncomers call. On a tie, the earlier zone is kept.
            MaxRate = 0
            NumZones = 0
            Do While NumZones <= 4
                If .LoadByNumber(NumZones).isLoadPresent Then
                    ToLiqRate = (.LoadByNumber(NumZones).LiqRateGPM * .LoadByNumber(NumZones).PctMaxLiqRate / 100)
                    If ToLiqRate > MaxRate Then
                        MaxRate = ToLiqRate
                        Maxspacing = .LoadByNumber(NumZones).SpacingIn
                    End If
                End If
                NumZones = NumZones + 1
            Loop

            'Get an Initial estimate of Tower Diameter
            NumIterations = 1
            ' deltaY, t0, t1, tempNumber1 and NumIterations are the step, bounds and working state
            ' handed to TrayFunctions.Iterate. tempNumber2 is the diameter in feet being solved
            ' for, starting from the estimate.
            deltaY = 0.25
            t0 = 1.0
            tempNumber2 = value


            Select Case .intPasses      'Minimun width when 0.01 sq fts. < NetArea < 0.12 sq ft
                Case 1        ' Take conservative Estimates
                    t1 = 0.08333333333333333 '.01 / 0.12
                Case 2
                    t1 = 0.125 '.015 / .12
                Case 3
                    t1 = 0.19999999999999998
                Case 4
                    t1 = 0.3333333333333333 '.04 / .12
            End Select

            ' A start below the pass-dependent bound t1 is lifted to t1 + 0.2; for example, 0.1 ft
            ' on one pass becomes about 0.283.
            If tempNumber2 < t1 Then
                ' Thus to keep the downcomer size rule of thumb check
                tempNumber2 = t1 + 0.2
            End If

            tempNumber1 = 1000

            For i = 1 To 50
                'Estimate the Clearance, Outlet Weir Height, Entrance whr
                If misTwrDiaEstimation Then
                    .TwrDiaFtSet = tempNumber2
                End If

                ' Passing i = 1 tells EstimateDowncomers to seed the side width from the target
                ' area; later steps reuse the width it left on the tray.
                EstimateDowncomers(MaxRate, Maxspacing, i = 1, MaxJetFloodIndex, MaxDcmFloodIndex, isMinDC)

                .isGeomNeed = True
                .isCalculationNeed = True

                'Calculate Limits for all loads 
                isMin = CalculateLimitsForAll(JetFlood, DcmFlood, MaxJetFloodIndex, MaxDcmFloodIndex)      ' Fix for Rev 4.1: OBS 3282, bug 69012

                'Not uing case as AreaOk is also returned 
                'Will work even if the IsAreasOK is not calculated.
                If Not .isEscAreaOK Or Not .isTrayParamOK Then
                    ' A failed area or parameter check ends the whole optimization. It restores
                    ' the cursor and leaves TrayHP and the result panel untouched.
                    misOptimization = False
                    mfrmOpt.Cursor = Cursors.Default
                    MsgBox("Downcomer design could not be completed. Please check the tray areas and parameters.")
                    Exit Sub
                End If

                ' Without diameter estimation, only the single downcomer sizing at the fixed
                ' diameter is needed.
                If misTwrDiaEstimation = False Then Exit For
                ' This is the residual for the diameter search. In flood mode it is the jet
                ' flood's excess over its limit. In area mode, whichever flood is larger is
                ' compared with its own limit; for example, jet 70 against 80 with downcomer 85
                ' against 80 gives rr = 5.
                If misOptFloods Then
                    rr = JetFlood - MaxJetFlood
                Else
                    If DcmFlood > JetFlood Then
                        rr = DcmFlood - MaxDcmFlood
                    Else
                        rr = JetFlood - MaxJetFlood
                    End If
                End If
                ' A positive return from Iterate ends the search with tempNumber2 as it stands.
                If TrayFunctions.Iterate(tempNumber2, rr, deltaY, t0, t1, tempNumber1, NumIterations, deltaX, dtemp) > 0 Then Exit For

                ' When the diameter comes within 0.03 of the lower bound, it is pinned to t1 and
                ' the search stops.
                If tempNumber2 < t1 + 0.03 Then
                    tempNumber2 = t1
                    Exit For
                End If
            Next

            ' The second stage grows the diameter in 0.01 ft steps, at most 50 of them, until jet
            ' and downcomer flood are both below their limits. Each step resizes the downcomers,
            ' and the first step reseeds the side width from the target area because i = 1 there.
            If misTwrDiaEstimation Then
                For i = 1 To 50
                    If JetFlood < MaxJetFlood And DcmFlood < MaxDcmFlood And MaxDcmBackUp < 85.0# Then
                        ' Recheck the downcomer flooding limits at the new velocity. (01-08-07)
                        'This is required incase this condition occurs.
                        'TwrDia = 8.5 At low loads the clearance may be less at 8.5 and at higher load it
                        'may require say 9.01 and since they can be widely differ we use thsi iteration
                        'to prevent such error.
                        isMin = CalculateLimitsForAll(JetFlood, DcmFlood, MaxJetFloodIndex, MaxDcmFloodIndex)
                        Exit For
                    End If

                    .TwrDiaFt = .TwrDiaFt + 0.01
                    'Inc in Dia after checking the Downcomer Backup has to be Fast.

                    EstimateDowncomers(MaxRate, Maxspacing, i = 1, MaxJetFloodIndex, MaxDcmFloodIndex, isMinDC)

                    .isGeomNeed = True
                    .isCalculationNeed = True

                    isMin = CalculateLimitsForAll(JetFlood, DcmFlood, MaxJetFloodIndex, MaxDcmFloodIndex) Or DcmFlood = 0.0#
                Next
            End If

            'Calculate Active Dc area
            Select Case .intPasses
                ' Top net areas are summed according to the pass count: the side area once for one
                ' pass, twice plus the center area for four passes, and so on. DcmSpace holds the
                ' center or off-center share.
                Case 1
                    DcmArea = .DcmSide.TopNetAreaM2
                    DcmSpace = DcmArea
                Case 2
                    DcmArea = .DcmSide.TopNetAreaM2 * 2
                    DcmSpace = .DcmCenter.TopNetAreaM2
                Case 3
                    DcmArea = .DcmSide.TopNetAreaM2 + .DcmOffCenterToC.TopNetAreaM2
                    DcmSpace = DcmArea
                Case 4
                    DcmArea = .DcmSide.TopNetAreaM2 * 2 + .DcmCenter.TopNetAreaM2
                    DcmSpace = 2 * .DcmOffCenterToC.TopNetAreaM2
            End Select

            If isMinDC Then
                MsgBox("Warning: downcomer size(s) are set to minimum design limit.")
            End If

            ' TrayHP takes TrayStd's metric diameter, top and bottom widths, weir heights,
            ' clearances and top weir lengths. Its flags are lowered during the copy and raised
            ' after it, marking it for a fresh geometry and calculation pass.
            TrayHP.isCalculationNeed = False
            TrayHP.isGeomNeed = False
            TrayHP.TwrDiaM = .TwrDiaM
            TrayHP.DcmSide.TopWdtM = .DcmSide.TopWdtM
            TrayHP.DcmSide.BtmWdtM = .DcmSide.BtmWdtM
            TrayHP.DcmSide.WeirHtM = .DcmSide.WeirHtM
            TrayHP.DcmSide.ClearanceM = .DcmSide.ClearanceM
            TrayHP.DcmSide.TopWeirLgtM = .DcmSide.TopWeirLgtM


            TrayHP.DcmCenter.TopWdtM = .DcmCenter.TopWdtM
            TrayHP.DcmCenter.BtmWdtM = .DcmCenter.BtmWdtM
            TrayHP.DcmCenter.WeirHtM = .DcmCenter.WeirHtM
            TrayHP.DcmCenter.ClearanceM = .DcmCenter.ClearanceM
            TrayHP.DcmCenter.TopWeirLgtM = .DcmCenter.TopWeirLgtM


            TrayHP.DcmOffCenterToC.TopWdtM = .DcmOffCenterToC.TopWdtM
            TrayHP.DcmOffCenterToC.BtmWdtM = .DcmOffCenterToC.BtmWdtM
            TrayHP.DcmOffCenterToC.WeirHtM = .DcmOffCenterToC.WeirHtM
            TrayHP.DcmOffCenterToC.ClearanceM = .DcmOffCenterToC.ClearanceM
            TrayHP.DcmOffCenterToS.ClearanceM = .DcmOffCenterToS.ClearanceM
            TrayHP.DcmOffCenterToC.TopWeirLgtM = .DcmOffCenterToC.TopWeirLgtM
            TrayHP.DcmOffCenterToS.TopWeirLgtM = .DcmOffCenterToS.TopWeirLgtM

            TrayHP.isCalculationNeed = True
            TrayHP.isGeomNeed = True

        End With

        'Give user some valuable information
        With mfrmOpt
            ' The panel shows the last computed floods and the zones where they peak. The
            ' estimated diameter appears only when it was solved for.
            .lblMaxJetFlood.Text = Format(JetFlood, "0.0")
            .lblMaxDcmFlood.Text = Format(DcmFlood, "0.0")
            .lblMaxJetFloodZone.Text = Format(MaxJetFloodIndex, "0")
            .lblMaxDcmFloodZone.Text = Format(MaxDcmFloodIndex, "0")
            If misTwrDiaEstimation Then
                .lblEstDia.Text = Format(TrayStd.TwrDia, "0.00")
            End If
            .lblTopSide.Text = Format(TrayStd.DcmSide.TopWdt, "0.00")
            .lblBtmSide.Text = Format(TrayStd.DcmSide.BtmWdt, "0.00")
            If TrayStd.isCenterDcm Then
                .lblTopCenter.Text = Format(TrayStd.DcmCenter.TopWdt, "0.00")
                .lblBtmCenter.Text = Format(TrayStd.DcmCenter.BtmWdt, "0.00")
            End If
            If TrayStd.intPasses > 2 Then
                .lblTopOC.Text = Format(TrayStd.DcmOffCenterToC.TopWdt, "0.00")
                .lblBtmOC.Text = Format(TrayStd.DcmOffCenterToC.BtmWdt, "0.00")
            End If
            ' Clearing misOptimization and swapping fraEst for fraResEst replaces the progress
            ' frame with the results frame.
            misOptimization = False
            .fraEst.Visible = False
            .Cursor = Cursors.Default

            '****** Addedd to correct Est resp objects when reopening downcmoer design
            ._lblEst_13.Visible = (TrayStd.intPasses > 2)
            ._lblEst_14.Visible = (TrayStd.intPasses > 2)
            '******
            .lblTwrDia.Visible = misTwrDiaEstimation
            .lblEstDia.Visible = misTwrDiaEstimation
            .lblEstDiaUnit.Visible = misTwrDiaEstimation
            .lblEstDiaUnit.Text = mUConv.strCurUnitName(13, False)
            .lblEstTopUnit.Text = mUConv.strCurUnitName(16, False)
            .lblEstBtmUnit.Text = .lblEstTopUnit.Text
            .lblOffsetUnit.Text = .lblEstTopUnit.Text
            .lblOCOffset.Visible = False
            .lblOffsetUnit.Visible = False
            If (TrayStd.intPasses > 2) Then
                .pnlOC1.Visible = True
            Else
                .pnlOC1.Visible = False
            End If
            If TrayStd.isCenterDcm Then
                .pnlCenter1.Visible = True
            Else
                .pnlCenter1.Visible = False
            End If
            ' The unit column and the center and off-center panels are placed at tab positions
            ' chosen by the pass count. On one pass, only side widths are shown and the units sit
            ' at the second tab.
            Select Case TrayStd.intPasses
                Case 1
                    .pnlDCUnits.Left = .lblTab2.Left
                Case 2
                    .pnlDCUnits.Left = .lblTab3.Left
                    .pnlCenter1.Left = .lblTab2.Left
                Case 3
                    .pnlDCUnits.Left = .lblTab3.Left
                    .pnlOC1.Left = .lblTab2.Left
                Case 4
                    .pnlDCUnits.Left = .lblTab4.Left
                    .pnlCenter1.Left = .lblTab3.Left
                    .pnlOC1.Left = .lblTab2.Left
            End Select
            .fraResEst.Visible = True
        End With

    End Sub

    ''' <summary>
    ''' Solves for the side downcomer top width, in metres, at the current diameter. In flood mode
    ''' the residual is the gap between the target ratio MaxJetFlood / MaxDcmFlood and the achieved
    ''' ratio; in area mode it is the achieved minus the target percent downcomer area. Each trial
    ''' width rebuilds the other downcomers, the clearance and the weirs. The width with the lowest
    ''' summed floods is kept and reinstalled on the twentieth pass. The peak zone indexes come back
    ''' through the ByRef arguments.
    ''' </summary>
    Private Sub EstimateDowncomers(ByVal MaxLiqRateGPM As Double, ByVal mSpacingIn As Double, ByVal isFirstStep As Boolean, ByRef intMaxJetFloodIndex As Short, ByRef intMaxDcmFloodIndex As Short, ByRef isMinDCSize As Boolean)
        Dim area, deltaY, t0, t1 As Double
        Dim dtemp, value As Double
        Dim DeltaX As Double, NumIterations As Short
        Dim ratio, rl, MaxJF, MaxDF, FloodRatio As Double
        Dim tempNumber As Double
        Dim tempNumberSl As Double
        Dim DcmMinBackUp, DcmSlope, dMin As Double
        Dim isMin As Boolean
        Dim i As Short
        With TrayStd
            'Downcomer design constants
            .isCalculationNeed = False
            .isGeomNeed = True

            ' ratio is the target jet-to-downcomer flood ratio; for example, limits of 80 and 60
            ' give 1.333.
            ratio = MaxJetFlood / MaxDcmFlood 'Factor out this calclation
            .isCalculationNeed = False
            If isFirstStep Then
                ' The first step seeds the width from the target area split evenly across passes.
                ' A 3 m² tower at 12 percent on two passes asks SgmWdtCalcFromArea for a segment
                ' of 0.18 m².
                area = .TwrAreaM2 * mPctDCArea / 100
                value = .intPasses
                dtemp = TrayFunctions.SgmWdtCalcFromArea(area / value, .TwrDiaM, .WallDistanceM)
                .DcmSide.TopWdtM = dtemp
            End If
            NumIterations = 1
            deltaY = 0.01
            t0 = 0.01
            ' Iterate receives 0.01 m and one hundredth of the diameter as t0 and t1. A starting
            ' width beyond half the diameter is cut to a third; on a 2 m tower, 1.2 m becomes
            ' about 0.667 m.
            value = .DcmSide.TopWdtM
            t1 = (.TwrDiaM / 100.0#)
            tempNumber = .TwrDiaM / 2
            If value > tempNumber Then value = (.TwrDiaM / 3)

            For i = 1 To 20
                .isGeomNeed = True
                .isCalculationNeed = False

                ' Passes 1 to 19 try the current iterate. Pass 20 installs the best width found so
                ' far and only rebuilds the geometry with it.
                If i < 20 Then
                    .DcmSide.TopWdtM = value
                Else
                    .DcmSide.TopWdtM = tempNumberSl
                End If
                ' Bottom widths are cleared on every trial so the estimators below derive them
                ' from the new top width, not from a previous trial.
                .DcmSide.BtmWdtM = 0
                .DcmSide.BtmNetArea = 0
                .DcmCenter.BtmWdtM = 0
                .DcmOffCenterToC.BtmWdtM = 0
                .DcmOffSideToC.BtmWdtM = 0

                ' With a slope, the side downcomer's bottom width comes from the slope fraction
                ' unless isSuperFracTrays is set, and the center and off-center estimators receive
                ' the same fraction. Straight downcomers pass False and 1.0 instead. One-pass
                ' trays call no extra estimator.
                If Not misOptStraightDC Then
                    ' include downcomer slope

                    DcmSlope = mPctDCSlope / 100

                    'Estimate the dc slope Bottom downcomer width
                    If Not .isSuperFracTrays Then .EstimateBtmDcmWidthSlope(.DcmSide, DcmSlope)
                    'Only Side Dcm width has to be calculated for the SuperFracTrays 

                    'Estimate the downcomer width
                    Select Case .intPasses
                        Case 2
                            .EstimateCenterDcmNew(True, True, DcmSlope)
                        Case 3
                            .EstimateOffCenterDcmNew(True, True, DcmSlope)
                        Case 4
                            .EstimateCenterAndOffCenterDcm(True, True, DcmSlope)
                    End Select
                Else
                    'No need to consider the slope
                    Select Case .intPasses
                        Case 2
                            .EstimateCenterDcmNew(True, False, 1.0#)
                        Case 3
                            .EstimateOffCenterDcmNew(True, False, 1.0#)
                        Case 4
                            .EstimateCenterAndOffCenterDcm(True, False, 1.0#)
                    End Select
                End If
                'Estimate the clearance and the downcomer weir height based on design criteria
                .isGeomNeed = False
                'Calculation the default clearance height for the downcomer.
                .EstimateClearanceObdeFen(MaxLiqRateGPM, mSpacingIn, False)

                'Estimate the inlet weir HEIGHT based on design criteria
                If .intPasses > 2 Then
                    ' Weirs are estimated only for three or more passes.
                    .EstimateWeirs(False, False, False)
                End If

                'Calculate required top side downcomer net area for given values of:
                'MaxJetFlood, MaxDcmFlood, intMaxJetFloodIndex and intMaxDcmFloodIndex

                If misOptFloods Then
                    ' Flood mode evaluates every load with automatic zone selection. When either
                    ' peak flood is zero, the residual becomes 1000 plus the width, a large
                    ' positive value.
                    .isGeomNeed = True
                    .isCalculationNeed = True
                    .isAutomaticSelection = True
                    .isSelectedDesignZoneF = False
                    .isManualSetting = False
                    isMin = CalculateLimitsForAll(MaxJF, MaxDF, intMaxJetFloodIndex, intMaxDcmFloodIndex) Or MaxDF = 0
                    If MaxJF = 0 Or MaxDF = 0 Then
                        rl = 1000 + value 'This is done to hit the extreme using Newton method
                    Else
                        ' For example, a target of 1.333 against an achieved 75 / 50 = 1.5 gives
                        ' rl = -0.167.
                        FloodRatio = MaxJF / MaxDF
                        rl = ratio - FloodRatio
                    End If
                Else
                    'We need valuet(0, 1) anyway just for convergence by Newton method. 
                    Select Case .intPasses
                        ' In area mode the center downcomer counts at half its top net area. Side
                        ' 0.2 m² plus center 0.1 m² on a 2.5 m² tower gives 10 percent, so with a
                        ' 12 percent target rl = -2. Pass counts other than 1, 2, 3, 4 and 6 leave
                        ' area at its previous value.
                        Case 1
                            area = .DcmSide.TopNetAreaM2
                        Case 2
                            area = .DcmSide.TopNetAreaM2 + .DcmCenter.TopNetAreaM2 / 2
                        Case 3
                            area = .DcmSide.TopNetAreaM2 + .DcmOffCenterToC.TopNetAreaM2
                        Case 4
                            area = .DcmSide.TopNetAreaM2 + .DcmCenter.TopNetAreaM2 / 2 + .DcmOffCenterToC.TopNetAreaM2
                        Case 6
                            area = .DcmSide.TopNetAreaM2 + .DcmCenter.TopNetAreaM2 / 2 + .DcmOffCenterToC.TopNetAreaM2 + .DcmOffSideToC.TopNetAreaM2
                    End Select
                    rl = area / .TwrAreaM2 * 100 - mPctDCArea
                End If
                ' The fallback pass stops here so the best width is not overwritten by Iterate.
                If i = 20 Then
                    Exit For
                End If
                ' DcmMinBackUp tracks the lowest sum of MaxJF and MaxDF seen, and tempNumberSl
                ' holds the width that produced it; the first pass sets both. In area mode MaxJF
                ' and MaxDF stay zero here, so the first pass's width remains the fallback.
                If i = 1 Then
                    DcmMinBackUp = MaxJF + MaxDF
                    tempNumberSl = value
                Else
                    If MaxJF + MaxDF < DcmMinBackUp Then
                        DcmMinBackUp = MaxJF + MaxDF
                        tempNumberSl = value
                    End If
                End If
                ' A positive return accepts the current width and also records it as the fallback
                ' before leaving the loop.
                If TrayFunctions.Iterate(value, rl, deltaY, t0, t1, tempNumber, NumIterations, DeltaX, dMin) > 0 Then
                    tempNumberSl = value
                    Exit For
                End If
            Next
        End With
    End Sub
#End Region

End Class
