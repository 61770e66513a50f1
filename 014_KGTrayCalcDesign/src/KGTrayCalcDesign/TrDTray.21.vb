' Rates one tower zone's tray and writes the results onto that zone, using the class's shared
' _tray object, its panels and its downcomers. CalculateTrayDesign exits early unless the
' geometry, validity, design and load checks pass. It then copies the tray geometry and the zone's
' scaled vapour and liquid loads into _tray, and derives a total flood percentage from the two
' loads. Valve type 21 takes a separator branch that fills entrainment, weep, head and
' pressure-drop values through _rateCalculator at the configured, 15 and 35 activator angles.
' Every other type sizes its panels, runs TrayHydrCalc, checks escape areas, sums the panels into
' zone totals and works out panel loads. When the load type and tray type allow it, the rating is
' rerun into DesignLoad through TrayHydrCalc85, and the resulting downcomer backups are copied
' back onto the zone.
Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Zone is passed ByRef and is the main output. Passing intLoadDataType = 2 stops the routine
    ''' before the DesignLoad stage. blnCalcDrillPwrEvaporation is only forwarded to TrayHydrCalc.
    ''' The two rate factors scale the zone's kg/hr rates, for example 1.1 turns 10000 kg/hr into
    ''' 11000 kg/hr, unless the sieve-jet min/max percentages replace them.
    ''' </summary>
    Private Sub CalculateTrayDesign(ByRef Zone As TrDZone, ByVal intLoadDataType As Int16, _
                                  ByVal blnCalcDrillPwrEvaporation As Boolean, _
                                  Optional ByVal dblVapRateFactor As Double = 1, _
                                  Optional ByVal dblLiqRateFactor As Double = 1)

        Dim blnDistOK As Boolean

        ' Each of these guards exits silently and leaves Zone untouched, so a caller sees only the
        ' zone's earlier results.
        If isGeomNeed = False Then Exit Sub

        If _isCalcValid = False Then Exit Sub
        ' Type 21 skips both the selection check and CheckDesign. Baffle and dualflow trays still
        ' need isTraySelectOK, but they bypass CheckDesign and its _isDesignOK gate.
        If intValveTypeNum <> 21 Then
            If (isTraySelectOK) Then
                If Not (isBaffleTray Or isDualflowTray) Then
                    CheckDesign(True)
                    ' For types other than 21, this returns unless CheckDesign leaves
                    ' _isDesignOK set to True.
                    If (_isDesignOK = False) Then Exit Sub
                End If
            Else : Exit Sub
            End If
        End If

        ' ValidateDesign runs for every type, including 21, and it runs after any CheckDesign
        ' call, so _isDesignValid reflects the state that CheckDesign leaves.
        ValidateDesign()

        If _isDesignValid = False Then Exit Sub
        If Zone.isLoadOK = False Then Exit Sub


        Dim dblFsCFactor As Double
        Dim dblVsCFactor As Double
        Dim dblCsEff As Double
        Dim ActualArea As Double

        ' By default the caller's factors apply. With the sieve-jet factor on, the min percentages
        ' are applied first and the max percentages second, so max wins when both isMinRate and
        ' isMaxRate are set. For example, PctMaxVapRate = 110 gives a factor of 1.1. If neither
        ' flag is set, the caller's factors stay.
        Dim dblVapRate As Double = dblVapRateFactor
        Dim dblLiqRate As Double = dblLiqRateFactor
        If (_applySieveJetFactor) Then
            If (isMinRate) Then
                dblVapRate = Zone.PctMinVapRate / 100#
                dblLiqRate = Zone.PctMinLiqRate / 100#
            End If
            If (isMaxRate) Then
                dblVapRate = Zone.PctMaxVapRate / 100#
                dblLiqRate = Zone.PctMaxLiqRate / 100#
            End If
        End If

        'setup TrayObject
        With _tray
            .EnvelopeWdtIn = EnvelopeWdtIn
            .HoleDiaIn = HoleDiaIn
            .intPasses = intPasses
            .intValveTypeNum = intValveTypeNum
            .isDimpledValve = isDimpledValve
            .isObdeFen = _applySieveJetFactor
            ' isPlates is True when either the max-frac flag or the SF-with-MF/3T flag holds, and
            ' False otherwise.
            If (isMaxFrac Or isSFTraysWithMFOr3T) Then
                .isPlates = True
            Else : .isPlates = False
            End If
            .isBubblePromoters = intBubblePromotersType <> 0
            .isSpinValve = isSpinValve
            .isVapTunnelinOC = isVapTunnel
            .isVapTunnelinOS = isVapTunnel
            .LUnitNetRiseIn = LUnitNetRiseValue
            .HUnitNetRiseIn = HUnitNetRiseValue
            .LUnitThkIn = LUnitThkIn
            .HUnitThkIn = HUnitThkIn
            .ManholeDiaIn = ManholeDiaIn
            .RingWdtIn = RingWdtIn
            ' Under the sieve-jet factor, both class spacings are forced to the zone's spacing.
            ' This happens before the inch spacings are copied onto _tray on the next lines.
            If (_applySieveJetFactor) Then
                SpacingAboveM = Zone.SpacingM
                SpacingBelowM = Zone.SpacingM
            End If
            .SpacingAboveIn = SpacingAboveIn
            .SpacingBelowIn = SpacingBelowIn
            DCClearancesCalc()
            .TrayThkIn = TrayThkIn
            .TwrDiaFt = TwrDiaFt
            .TwrDiaM = TwrDiaM
            .ValveDiaIn = DefaultSpacingIn
            ' The material density is scaled by 1.216 only when the tray is both a vent valve type
            ' and anti-spin. Otherwise it is copied unchanged.
            If (IsVentValveType And isAntiSpinValve) Then
                .ValveMatDensLbFt3 = ValveMatDensLbFt3 * 1.216
            Else : .ValveMatDensLbFt3 = ValveMatDensLbFt3
            End If

            .NetRiseIn = NetRiseInches(FirstPanel2)
            .NetRiseStdIn = NetRiseStdIn(FirstPanel2)

            .VG9NetRiseIn = VG9NetRiseM / _unitConverter.MtoInCFac
            .VG19NetRiseIn = VG19NetRiseM / _unitConverter.MtoInCFac

            .Lambda = Lambda
            .isNewRDResult = isNewRDResult
            .isNyeTrays = _isNyeInsertEnabled
            ' intSFType is 0 for non-SuperFrac trays, a fixed 3 under the sieve-jet factor, and
            ' otherwise the value taken from the first downcomer.
            If (isSuperFracTrays) Then
                If (_applySieveJetFactor) Then
                    .intSFType = 3
                Else : .intSFType = FirstDowncomer.intSFType
                End If
            Else : .intSFType = 0
            End If
            .isBubbleCapTrays = isBubbleCapTray
            .isNewSieveModel = isNewSieveModel
            .isSFMethod = isSFMethod
            .isSquarePitch = isSquarePitch
            .isLowDPStyle = isLowDPStyle
            .isDetailDsg = _isDetailDesign
            .isDesignSet = isDesignSet
            ' All three conditions must hold. The zone must be the selected design zone, detailed
            ' design must be on, and the selected zone-and-rate flag must be set.
            .isDesignZone = ((intZoneID = intSelectedDesignZone) And _
                            (isDetailDesign = True) And (isSelectedZoneAndRate = True))
            .NotchWeirAngleDeg = NotchWeirAngle
            .NotchWeirHeightIn = NotchWeirHeightM / _unitConverter.MtoInCFac
            .isTitanMat = isTitanMat
            .NoOfSeparators = NoOfSeparators
            .ActivatorAngle = ActivatorAngle
            .DCClearanceM = DCClearanceM
            .isNewBalMethod = _useNewBalMethod
            .SkirtClearanceIn = SkirtClearanceIn
            .RiserInnerAreaIn2 = DcmAreaM(FirstPanel2, False) * 144#
            ' Each of these is a circular area, pi * d^2 / 4. For example, a 4 in diameter gives
            ' about 12.57 in^2.
            .RiserOuterAreaIn2 = _unitConverter.Pi * RiserODIn ^ 2# / 4#
            .CapInnerAreaIn2 = _unitConverter.Pi * CapIDIn ^ 2# / 4#
            .CapOuterAreaIn2 = _unitConverter.Pi * CapODIn ^ 2# / 4#

            .CapIDIn = CapIDIn
            .RiserODIn = RiserODIn
            .RiserIDIn = RiserIDIn
            .NoOfSlots = NoOfSlots
            .SlotWdtTopIn = SlotWdtTopIn
            .SlotWdtBtmIn = SlotWdtBtmIn
            .SlotHtIn = SlotHtIn
            .CapHtIn = CapHtIn
            .RiserHtIn = RiserHtIn
            .CapThkIn = CapThkIn
            .ShroudRingHtIn = ShroudRingHtIn
            .isRoundA = Not isNotRoundA
            .isRoundR = isRoundR
            ' Any positive RlvWeirSBM marks a side-box weir. Zero or a negative value clears the
            ' flag.
            If RlvWeirSBM > 0 Then
                .isSBWeir = True
            Else : .isSBWeir = False
            End If

            ' The bottom downcomer net area is stored as a fraction of the tower area, for example
            ' 1.2 / 12 = 0.1. Four passes double the third downcomer, and six passes double the
            ' first plus the third. A count not listed, such as 5, leaves the value _tray already
            ' held.
            Select Case _panelCount
                Case 1
                    .PctBtmDCArea = FirstDowncomer.BtmNetAreaM2 / TwrAreaM2
                Case 2
                    If (isKittelTray Or isDiscAndDonutTray) Then
                        .PctBtmDCArea = FirstDowncomer.BtmNetAreaM2 / TwrAreaM2
                    Else : .PctBtmDCArea = CenterDowncomer.BtmNetAreaM2 / TwrAreaM2
                    End If
                Case 3
                    .PctBtmDCArea = (FirstDowncomer.BtmNetAreaM2 + ThirdDowncomer.BtmNetAreaM2) / TwrAreaM2
                Case 4
                    .PctBtmDCArea = ThirdDowncomer.BtmNetAreaM2 / TwrAreaM2 * 2
                Case 6
                    .PctBtmDCArea = (FirstDowncomer.BtmNetAreaM2 + ThirdDowncomer.BtmNetAreaM2) / TwrAreaM2 * 2
            End Select
        End With  '_tray

        ' The zone's earlier results are reset before the new loads and outputs are written onto
        ' it.
        ResetZoneResults(Zone)

        'setup TrayObject
        With Zone
            ' The zone's pass count is overwritten with the panel count that the geometry actually
            ' uses.
            .intPasses = _panelCount
            _tray.isConstLiq = .isConstLiq
            _tray.SystemFactor = .SystemFactor
            _tray.LiqDensLbFt3 = .LiqDensLbFt3
            _tray.LiqDensKgM3 = .LiqDensKgM3
            ' Only the kg/hr rates are scaled by the rate factor. The lb/hr values are derived
            ' from them through KgHrtoLbHrCFac, so the two unit sets stay consistent.
            _tray.LiqRateLbHr = .LiqRateKgHr * dblLiqRate / _unitConverter.KgHrtoLbHrCFac
            _tray.LiqRateKgHr = .LiqRateKgHr * dblLiqRate
            _tray.SurfTen = .SurfTen
            _tray.LiqVisc = .LiqVisc
            _tray.VapDensLbFt3 = .VapDensLbFt3
            _tray.VapDensKgM3 = .VapDensKgM3
            _tray.VapRateLbHr = .VapRateKgHr * dblVapRate / _unitConverter.KgHrtoLbHrCFac
            _tray.VapRateKgHr = .VapRateKgHr * dblVapRate
            _tray.VapVisc = .VapVisc
        End With  'Zone

        ' This is the vapour C-factor: vapour cfs times sqrt(VapDensFact), divided by the tower
        ' area in ft^2. The liquid term on the next line is gpm per ft^2 of tower.
        dblFsCFactor = _tray.VapRateCFS * Math.Sqrt(_tray.VapDensFact) _
                             / TwrAreaFt2
        dblVsCFactor = _tray.LiqRateGPM / TwrAreaFt2

        ' The C-factor is corrected to a 24 in spacing and divided by the system factor. At 24 in
        ' the spacing term is 1, and at 18 in it is sqrt(24/18), about 1.155.
        dblCsEff = dblFsCFactor * Math.Sqrt(24# / SpacingAboveIn) / Zone.SystemFactor

        Dim dblSmallC As Double = dblCsEff
        Dim dblSmallV As Double = dblVsCFactor / Zone.SystemFactor
        Dim dblC As Double = Math.Sqrt(dblSmallC * dblSmallC + dblSmallV * dblSmallV)

        ' Both the load point and the flood point lie on the same c/v ray, so PctTNFFlood reduces
        ' to 100 * (c + 0.0042 * v) / 0.4153. For c = v = 0.3 this gives about 72.5%. When v = 0,
        ' c/v is infinite, A becomes 0 and B becomes NaN, so the percentage is NaN.
        Dim dblSmallA As Double = 0.4153 / (dblSmallC / dblSmallV + 0.0042)
        Dim dblSmallB As Double = dblSmallC / dblSmallV * dblSmallA
        Dim dblSmallCFlood As Double = Math.Sqrt(dblSmallA * dblSmallA + dblSmallB * dblSmallB)

        Zone.PctTNFFlood = 100 * dblC / dblSmallCFlood

        ' The separator branch never calls TrayHydrCalc or fills DesignLoad. It marks the
        ' hydraulics OK and sets isTraySelectOK and _isDesignOK to True.
        If intValveTypeNum = 21 Then

            With Zone
                ' The F-factor is the superficial vapour velocity over the whole tower area times
                ' sqrt(vapour density in lb/ft^3).
                .FFactorFtS = _tray.VapRateCFS / TwrAreaFt2 *
                        Math.Sqrt(.VapDensLbFt3)
                .CFactorFtS = _tray.VapRateCFS * Math.Sqrt(_tray.VapDensFact) _
                            / TwrAreaFt2
                ' The per-separator C-factor divides the vapour rate by the separator count and by
                ' the area returned for a fixed 14.96 argument. All later separator correlations
                ' use this value.
                .CFactorSepFtS = _tray.VapRateCFS / _tray.NoOfSeparators _
                            * Math.Sqrt(_tray.VapDensFact) / _rateCalculator.SeparatorAreaFt2(14.960629921259843)
                ' Each entrainment correlation is evaluated at the configured activator angle and
                ' again at fixed 15 and 35 degrees. Every flood result is divided by the zone's
                ' system factor.
                .PctFloodUFDRC = _rateCalculator.PctEntrainmentFloodDRC(ActivatorAngle, SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) _
                                 / .SystemFactor
                .PctFloodUFDRC15 = _rateCalculator.PctEntrainmentFloodDRC(15, SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) _
                                   / .SystemFactor
                .PctFloodUFDRC35 = _rateCalculator.PctEntrainmentFloodDRC(35, SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) _
                                   / .SystemFactor

                .PctDCFloodUF = _rateCalculator.PctDCFloodUF(_tray.LiqRateSepGPM) / .SystemFactor
                ' PctEntrainmentFloodVNIFT reads its angle from _tray, not from an argument. So
                ' the angle is set to 15 and then 35 around these calls, and restored before the
                ' next call.
                .PctFloodUFVNIFT = _rateCalculator.PctEntrainmentFloodVNIFT(_tray, SpacingAboveM) / .SystemFactor
                _tray.ActivatorAngle = 15
                .PctFloodUFVNIFT15 = _rateCalculator.PctEntrainmentFloodVNIFT(_tray, SpacingAboveM) / .SystemFactor
                _tray.ActivatorAngle = 35
                .PctFloodUFVNIFT35 = _rateCalculator.PctEntrainmentFloodVNIFT(_tray, SpacingAboveM) / .SystemFactor
                _tray.ActivatorAngle = ActivatorAngle
                .PctFloodUFVNIFTMod = _rateCalculator.PctEntrainmentFloodVNIFTMod(ActivatorAngle, SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctFloodUFVNIFTMod15 = _rateCalculator.PctEntrainmentFloodVNIFTMod(15, SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctFloodUFVNIFTMod35 = _rateCalculator.PctEntrainmentFloodVNIFTMod(35, SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctFloodUF2 = _rateCalculator.PctEntrainmentFloodUF2(ActivatorAngle, SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) _
                               / .SystemFactor
                .PctFloodUF215 = _rateCalculator.PctEntrainmentFloodUF2(15, SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) _
                               / .SystemFactor
                .PctFloodUF235 = _rateCalculator.PctEntrainmentFloodUF2(35, SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) _
                               / .SystemFactor

                .PctFloodLowLiquid = _rateCalculator.PctEntrainmentFloodLowLiquid(.CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                ' The weep percentages, unlike the flood ones, are not divided by the system
                ' factor.
                .PctWeepLowLiquid = _rateCalculator.PctWeepLowLiquid(.CFactorSepFtS, _tray.LiqRateSepGPM)

                .PctWeepUF = _rateCalculator.PctWeep(ActivatorAngle, .CFactorSepFtS, _tray.LiqRateSepGPM)
                ' The C-factor at weep is scaled up from the current C-factor by the weep
                ' percentage. For example, 0.2 ft/s at 80% weep gives 0.25 ft/s. A weep percentage
                ' of 0 makes it infinite.
                .CsWeepUFFtS = 100 * .CFactorSepFtS / .PctWeepUF
                .PctWeepUF15 = _rateCalculator.PctWeep(15, .CFactorSepFtS, _tray.LiqRateSepGPM)
                .CsWeepUF15FtS = 100 * .CFactorSepFtS / .PctWeepUF15
                .PctWeepUF35 = _rateCalculator.PctWeep(35, .CFactorSepFtS, _tray.LiqRateSepGPM)
                .CsWeepUF35FtS = 100 * .CFactorSepFtS / .PctWeepUF35

                ' The downcomer velocity divides the per-separator liquid flow by the clearance
                ' times a fixed 4 * 0.11 length.
                .VuDCUFMS = _tray.LiqRateSepM3S / (_tray.DCClearanceM * 4 * 0.11)
                .DCInletVelocityMS = _tray.LiqRateSepM3S / _rateCalculator.DcmAreaM2(0.15)

                .Zone1LiqHeadIn = _rateCalculator.LiqHeadZone1In(0.15, _tray.LiqRateSepGPM)
                .Zone2LiqHeadIn = _rateCalculator.LiqHeadZone2In(0.15, _tray.LiqRateSepGPM)
                .Zone3LiqHeadIn = _rateCalculator.LiqHeadZone3In(0.15, _tray.LiqRateSepGPM)

                .PDropUFM = _rateCalculator.UFPressureDropCalcmmHg(5S, _tray)
                .ClearLiqHtM = _rateCalculator.UFClearLiqHtM(_tray)
                .PctTurnDownUF = _rateCalculator.PctTurnDownUFCalc(_tray)
                ' The liquid load is the volume per hour per m^2 of tower. For example, 0.01 m^3/s
                ' * 3600 = 36 m^3/hr, which over 4 m^2 gives 9.
                .LiqLoadUFMHr = _tray.LiqRateM3S * 3600 / TwrAreaM2

                .LiqLoadLouverUFM3Hr = _tray.LiqRateM3S * 3600 / (NoOfSeparators * _rateCalculator.intRowsOfSlots(_tray.SpacingAboveIn * _unitConverter.MtoInCFac) * 36)
                Dim OuterArea As Double = _rateCalculator.DcmAreaM2(0.38)
                Dim InnerArea As Double = _rateCalculator.DcmAreaM2(0.153)

                ' The annular F-factor uses the ring between the areas returned for 0.38 and
                ' 0.153, multiplied by the separator count.
                .AnnularFFactorMS = _tray.VapRateM3S / ((OuterArea - InnerArea) * NoOfSeparators) *
                        Math.Sqrt(.VapDensKgM3)

                .VapLoadCFS = _tray.VapRateCFS * Math.Sqrt(_tray.VapDensFact)
                ' The zone's VapLoadM3H is split evenly across the separators.
                .VapLoadCylUFM3Hr = .VapLoadM3H / NoOfSeparators
                .LiqLoadCylUF = _tray.LiqRateSepM3S * 3600

                ' These three calls also read the angle from _tray. After the 35-degree set,
                ' _tray.ActivatorAngle stays at 35 when this branch ends.
                _tray.ActivatorAngle = 15
                .ClearLiqHtM15 = _rateCalculator.UFClearLiqHtM(_tray)
                .PctTurnDownUF15 = _rateCalculator.PctTurnDownUFCalc(_tray)
                .PDrop15UFM = _rateCalculator.UFPressureDropCalcmmHg(5, _tray)

                _tray.ActivatorAngle = 35
                .ClearLiqHtM35 = _rateCalculator.UFClearLiqHtM(_tray)
                .PctTurnDownUF35 = _rateCalculator.PctTurnDownUFCalc(_tray)
                .PDrop35UFM = _rateCalculator.UFPressureDropCalcmmHg(5, _tray)

                .isHydraulicsOK = True
                isTraySelectOK = True
                _isDesignOK = True
            End With

        Else  '(intValveType = 21) then

            ' The first panel is always sized. Further panels are sized only as _panelCount
            ' reaches them.
            ApplyPanelSizing(FirstPanel2)

            With Zone
                ' Each panel's under-downcomer area starts from the first downcomer and is
                ' overwritten per layout. Four passes map A, B, C, D to the fourth, third, first
                ' and center downcomers. Six passes map A to F to DcmSix, ThirdDowncomer2, center,
                ' first, fourth and third.
                .PanelA.AreaUDSqFt = FirstDowncomer.EscAreaSqFt
                If (_panelCount > 1) Then
                    ApplyPanelSizing(SecondPanel2)
                End If
                If (_panelCount = 2) Then
                    If (isKittelTray Or isDiscAndDonutTray) Then
                        .PanelB.AreaUDSqFt = CenterDowncomer.EscAreaSqFt
                    Else
                        .PanelA.AreaUDSqFt = CenterDowncomer.EscAreaSqFt
                        .PanelB.AreaUDSqFt = FirstDowncomer.EscAreaSqFt
                    End If
                End If
                If (_panelCount > 2) Then
                    .PanelA.AreaUDSqFt = FourthDowncomer.EscAreaSqFt
                    .PanelB.AreaUDSqFt = ThirdDowncomer.EscAreaSqFt
                    .PanelC.AreaUDSqFt = FirstDowncomer.EscAreaSqFt
                    ApplyPanelSizing(ThirdPanel2)
                End If
                If (_panelCount > 3) Then
                    .PanelD.AreaUDSqFt = CenterDowncomer.EscAreaSqFt
                    ApplyPanelSizing(FourthPanel2)
                End If
                If (_panelCount > 4) Then
                    .PanelA.AreaUDSqFt = DcmSix.EscAreaSqFt
                    .PanelB.AreaUDSqFt = ThirdDowncomer2.EscAreaSqFt
                    .PanelC.AreaUDSqFt = CenterDowncomer.EscAreaSqFt
                    .PanelD.AreaUDSqFt = FirstDowncomer.EscAreaSqFt
                    .PanelE.AreaUDSqFt = FourthDowncomer.EscAreaSqFt
                    .PanelF.AreaUDSqFt = ThirdDowncomer.EscAreaSqFt
                    ApplyPanelSizing(FifthPanel2)
                    ApplyPanelSizing(SixthPanel2)
                End If
                ' Downcomer values are applied only after every active panel has been sized, and
                ' in the same panel order.
                ApplyDowncomerValues(FirstPanel2)
                If (_panelCount > 1) Then
                    ApplyDowncomerValues(SecondPanel2)
                End If
                If (_panelCount > 2) Then
                    ApplyDowncomerValues(ThirdPanel2)
                End If
                If (_panelCount > 3) Then
                    ApplyDowncomerValues(FourthPanel2)
                End If
                If (_panelCount > 4) Then
                    ApplyDowncomerValues(FifthPanel2)
                    ApplyDowncomerValues(SixthPanel2)
                End If
                ' For four passes, the third panel's effective insert area is capped at the fourth
                ' panel's area scaled by the first-to-second gross active area ratio. For example,
                ' 2 * 10 / 8 = 2.5, so a value of 3 is lowered to 2.5. The cap is applied before
                ' the hydraulics run.
                If (_panelCount = 4) Then
                    ActualArea = (FourthPanel2.EffNyeInsertAreaSqFt _
                                        * FirstPanel2.GrossActiveAreaSqFt) / SecondPanel2.GrossActiveAreaSqFt
                    If (ThirdPanel2.EffNyeInsertAreaSqFt > ActualArea) Then
                        ThirdPanel2.EffNyeInsertAreaSqFt = ActualArea
                    End If
                End If

                Dim strWhyBalancesNotOK As String = ""

                ' All six zone panels are passed whatever the pass count. blnDistOK has not been
                ' assigned before this call, and its value afterwards is inverted into the
                ' distribution warning.
                TrayHydrCalc(_tray, .PanelA, .PanelB, .PanelC, .PanelD,
                             .PanelE, .PanelF, blnDistOK, strWhyBalancesNotOK, blnCalcDrillPwrEvaporation)

                .isDistributionWarning = Not blnDistOK
                .strWhyBalancesNotOK = strWhyBalancesNotOK

                ' The hydraulics flag is set True unconditionally once TrayHydrCalc returns.
                .isHydraulicsOK = True

                'Bug fix -  VB Worker 20080812.2
                .isDistributionError = _tray.isDistributionError

                Dim pctActualJetFlood As Double
                If (isKittelTray Or isDiscAndDonutTray) Then
                    pctActualJetFlood = DesignLoad.PanelA.pctJetFldFinal
                Else
                    pctActualJetFlood = DesignLoad.pctJetFldFinal
                End If

                ' With inserts enabled, the insert height, clearance, escape area and bottom chord
                ' computed per panel are copied back onto the downcomer objects. This covers at
                ' most four panels, so panels E and F are never copied back.
                If (_isNyeInsertEnabled) Then
                    DcmIn(FirstPanel2, False).NyeInsertHtIn = .PanelA.NyeInsertHtIn
                    DcmIn(FirstPanel2, True).ClearanceIn = .PanelA.ClearanceIn
                    FirstPanel2.ClearanceIn = .PanelA.ClearanceIn
                    DcmIn(FirstPanel2, True).EscAreaSqFt = .PanelA.AreaUDSqFt
                    DcmIn(FirstPanel2, True).BtmEfChordLgtFt = FirstPanel2.DcmInBtmEfChordLgtFt
                    If (_panelCount > 1) Then
                        DcmIn(SecondPanel2, False).NyeInsertHtIn = .PanelB.NyeInsertHtIn
                        DcmIn(SecondPanel2, False).ClearanceIn = .PanelB.ClearanceIn
                        SecondPanel2.ClearanceIn = .PanelB.ClearanceIn
                        DcmIn(SecondPanel2, False).EscAreaSqFt = .PanelB.AreaUDSqFt
                        DcmIn(SecondPanel2, False).BtmEfChordLgtFt = SecondPanel2.DcmInBtmEfChordLgtFt
                    End If
                    If (_panelCount > 2) Then
                        DcmIn(ThirdPanel2, False).NyeInsertHtIn = .PanelC.NyeInsertHtIn
                        DcmIn(ThirdPanel2, False).ClearanceIn = .PanelC.ClearanceIn
                        ThirdPanel2.ClearanceIn = .PanelC.ClearanceIn
                        DcmIn(ThirdPanel2, False).EscAreaSqFt = .PanelC.AreaUDSqFt
                        DcmIn(ThirdPanel2, False).BtmEfChordLgtFt = ThirdPanel2.DcmInBtmEfChordLgtFt
                    End If
                    If (_panelCount > 3) Then
                        DcmIn(FourthPanel2, False).NyeInsertHtIn = .PanelD.NyeInsertHtIn
                        DcmIn(FourthPanel2, False).ClearanceIn = .PanelD.ClearanceIn
                        FourthPanel2.ClearanceIn = .PanelD.ClearanceIn
                        DcmIn(FourthPanel2, False).EscAreaSqFt = .PanelD.AreaUDSqFt
                        DcmIn(FourthPanel2, False).BtmEfChordLgtFt = FourthPanel2.DcmInBtmEfChordLgtFt
                    End If
                End If

                ' An escape area passes only when the downcomer's bottom net area is strictly
                ' larger, so equal values fail. A shared center downcomer is halved, for example
                ' 2.0 / 2 = 1.0 against 0.9 passes. Panels that share a downcomer get a single
                ' combined verdict.
                Select Case _panelCount
                    Case 1
                        If (FirstDowncomer.BtmNetAreaSqFt > .PanelA.AreaUDSqFt) Then
                            .PanelA.isEscAreaOK = True
                        Else
                            .PanelA.isEscAreaOK = False
                        End If
                    Case 2
                        If (FirstDowncomer.BtmNetAreaSqFt > .PanelB.AreaUDSqFt) Then
                            .PanelB.isEscAreaOK = True
                        Else
                            .PanelB.isEscAreaOK = False
                        End If

                        If ((CenterDowncomer.BtmNetAreaSqFt / 2) > .PanelA.AreaUDSqFt) Then
                            .PanelA.isEscAreaOK = True
                        Else
                            .PanelA.isEscAreaOK = False
                        End If

                    Case 3, 4
                        If (FirstDowncomer.BtmNetAreaSqFt > .PanelC.AreaUDSqFt) Then
                            .PanelC.isEscAreaOK = True
                        Else
                            .PanelC.isEscAreaOK = False
                        End If

                        If (ThirdDowncomer.BtmNetAreaSqFt > .PanelB.AreaUDSqFt _
                            And FourthDowncomer.BtmNetAreaSqFt > .PanelA.AreaUDSqFt) Then
                            .PanelA.isEscAreaOK = True
                            .PanelB.isEscAreaOK = True
                        Else
                            .PanelA.isEscAreaOK = False
                            .PanelB.isEscAreaOK = False
                        End If

                        If (_panelCount = 4) Then
                            If ((CenterDowncomer.BtmNetAreaSqFt / 2) > .PanelD.AreaUDSqFt) Then
                                .PanelD.isEscAreaOK = True
                            Else
                                .PanelD.isEscAreaOK = False
                            End If
                        End If

                    Case 6
                        If (FirstDowncomer.BtmNetAreaSqFt > .PanelD.AreaUDSqFt) Then
                            .PanelD.isEscAreaOK = True
                        Else
                            .PanelD.isEscAreaOK = False
                        End If
                        ' For six passes, the two off-side panels share one downcomer, so their
                        ' areas are summed before the comparison.
                        If (ThirdDowncomer2.BtmNetAreaSqFt > .PanelA.AreaUDSqFt + .PanelB.AreaUDSqFt) Then
                            .PanelA.isEscAreaOK = True
                            .PanelB.isEscAreaOK = True
                        Else
                            .PanelA.isEscAreaOK = False
                            .PanelB.isEscAreaOK = False
                        End If
                        If (ThirdDowncomer.BtmNetAreaSqFt > .PanelE.AreaUDSqFt + .PanelF.AreaUDSqFt) Then
                            .PanelE.isEscAreaOK = True
                            .PanelF.isEscAreaOK = True
                        Else
                            .PanelE.isEscAreaOK = False
                            .PanelF.isEscAreaOK = False
                        End If
                        If ((CenterDowncomer.BtmNetAreaSqFt / 2) > .PanelC.AreaUDSqFt) Then
                            .PanelC.isEscAreaOK = True
                        Else
                            .PanelC.isEscAreaOK = False
                        End If

                End Select

                ' CalculateZone runs here and again below. The second run sees the SystemLimit
                ' chosen in between.
                CalculateZone(Zone)

                .VapLoadCFS = _tray.VapRateCFS * Math.Sqrt(_tray.VapDensFact)
                ' The per-valve load is cfs * 60 / Units. For example, 100 cfs over 300 units
                ' gives 20 cfm. The air-basis value multiplies by sqrt(density / 0.0735), so a
                ' density of 0.294 doubles it to 40.
                .VapLoadCFMPerValve = _tray.VapRateCFS * 60 / Units

                .VapLoadCFMPerValveAirBasis = .VapLoadCFMPerValve * Math.Sqrt(.VapDensLbFt3 / 0.0735)

                .SystemLimitTR136 = _trayFunc.PctSystemLimitFRITR136(.LiqDensLbFt3, .VapDensLbFt3, .SurfTen, _tray.VapRateCFS,
                                                           _tray.LiqRateCFS, TwrAreaFt2)
                .SystemLimitTR125 = _trayFunc.PctSystemLimitFRITR125(.LiqDensLbFt3, .VapDensLbFt3, .SurfTen, _tray.VapRateCFS,
                                                           _tray.LiqRateCFS, TwrAreaFt2)
                ' The new sieve model or the sieve-jet factor selects the TR136 limit, and
                ' otherwise the TR125 limit is used. Both limits are always computed and stored.
                If (isNewSieveModel Or _applySieveJetFactor) Then
                    .SystemLimit = .SystemLimitTR136
                Else
                    .SystemLimit = .SystemLimitTR125
                End If

                CalculateZone(Zone)

                ' Only baffle trays get the decomposition ratio, computed after the second
                ' CalculateZone.
                If (isBaffleTray) Then
                    FSDecomRatioCalc(Zone)
                End If

                ' The zone figure is an active-area-weighted sum over the active panels. For
                ' example, 1.2 * 0.6 + 1.0 * 0.4 = 1.12. The heavies value below repeats the same
                ' weighting.
                Dim UnitAreaSum As Double = .PanelA.UnitRefLights * FirstPanel2.rtActiveArea
                If (_panelCount > 1) Then UnitAreaSum = UnitAreaSum + .PanelB.UnitRefLights * SecondPanel2.rtActiveArea
                If (_panelCount > 2) Then UnitAreaSum = UnitAreaSum + .PanelC.UnitRefLights * ThirdPanel2.rtActiveArea
                If (_panelCount > 3) Then UnitAreaSum = UnitAreaSum + .PanelD.UnitRefLights * FourthPanel2.rtActiveArea
                If (_panelCount > 4) Then
                    UnitAreaSum = UnitAreaSum + .PanelE.UnitRefLights * FifthPanel2.rtActiveArea
                    UnitAreaSum = UnitAreaSum + .PanelF.UnitRefLights * SixthPanel2.rtActiveArea
                End If

                .UnitRefLights = UnitAreaSum

                UnitAreaSum = .PanelA.UnitRefHeavys * FirstPanel2.rtActiveArea
                If (_panelCount > 1) Then UnitAreaSum = UnitAreaSum + .PanelB.UnitRefHeavys * SecondPanel2.rtActiveArea
                If (_panelCount > 2) Then UnitAreaSum = UnitAreaSum + .PanelC.UnitRefHeavys * ThirdPanel2.rtActiveArea
                If (_panelCount > 3) Then UnitAreaSum = UnitAreaSum + .PanelD.UnitRefHeavys * FourthPanel2.rtActiveArea
                If (_panelCount > 4) Then
                    UnitAreaSum = UnitAreaSum + .PanelE.UnitRefHeavys * FifthPanel2.rtActiveArea
                    UnitAreaSum = UnitAreaSum + .PanelF.UnitRefHeavys * SixthPanel2.rtActiveArea
                End If

                .UnitRefHeavys = UnitAreaSum

                CalculatePanelLoads(.PanelA, FirstPanel2)

                ' The first panel's weir load is scaled by outlet length over projected length,
                ' for example 100 * 3 / 4 = 75. With no projected length, LoadInPrjWeir1 keeps its
                ' earlier value.
                If (FirstPanel2.WeirPrjLgtFt > 0) Then
                    .LoadInPrjWeir1 = .PanelA.LoadInWeirWithoutBypass * (FirstPanel2.WeirLgtOutletFt / FirstPanel2.WeirPrjLgtFt)
                End If

                ' The maximum bottom-chord load starts from panel A and is raised by each further
                ' panel's load as those loads are computed below.
                .MaxLoadInBtmChord = .PanelA.LoadInBtmChord


                ' Each panel gets the same tray value for the current spacing. A count of 5
                ' matches no case and leaves these values unset.
                Select Case _panelCount
                    Case 1
                        .PanelA.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                    Case 2
                        .PanelA.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                        .PanelB.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                    Case 3
                        .PanelA.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                        .PanelB.FHSafeDesignFtS = .PanelA.FHSafeDesignFtS
                        .PanelC.FHSafeDesignFtS = .PanelA.FHSafeDesignFtS
                    Case 4
                        .PanelA.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                        .PanelB.FHSafeDesignFtS = .PanelA.FHSafeDesignFtS
                        .PanelC.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                        .PanelD.FHSafeDesignFtS = .PanelC.FHSafeDesignFtS
                    Case 6
                        .PanelA.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                        .PanelB.FHSafeDesignFtS = .PanelA.FHSafeDesignFtS
                        .PanelC.FHSafeDesignFtS = .PanelA.FHSafeDesignFtS
                        .PanelD.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                        .PanelE.FHSafeDesignFtS = .PanelD.FHSafeDesignFtS
                        .PanelF.FHSafeDesignFtS = .PanelD.FHSafeDesignFtS
                End Select

                If (_panelCount > 1) Then
                    CalculatePanelLoads(.PanelB, SecondPanel2)
                    If (.PanelB.LoadInBtmChord > .MaxLoadInBtmChord) Then .MaxLoadInBtmChord = .PanelB.LoadInBtmChord
                End If
                If (_panelCount > 2) Then
                    CalculatePanelLoads(.PanelC, ThirdPanel2)
                    If (.PanelC.LoadInBtmChord > .MaxLoadInBtmChord) Then .MaxLoadInBtmChord = .PanelC.LoadInBtmChord
                End If
                If (_panelCount > 3) Then
                    CalculatePanelLoads(.PanelD, FourthPanel2)
                    If (.PanelD.LoadInBtmChord > .MaxLoadInBtmChord) Then .MaxLoadInBtmChord = .PanelD.LoadInBtmChord
                End If
                If (_panelCount > 4) Then
                    CalculatePanelLoads(.PanelE, FifthPanel2)
                    CalculatePanelLoads(.PanelF, SixthPanel2)
                    If (.PanelE.LoadInBtmChord > .MaxLoadInBtmChord) Then .MaxLoadInBtmChord = .PanelE.LoadInBtmChord
                    If (.PanelF.LoadInBtmChord > .MaxLoadInBtmChord) Then .MaxLoadInBtmChord = .PanelF.LoadInBtmChord
                End If

                .isLiquidTightConstruction = False
                ' dblLiqRate is reused here as gpm per ft^2 of active area, no longer as a rate
                ' factor.
                dblLiqRate = _tray.LiqRateGPM / ActiveAreaSqFt

                ' Liquid-tight construction is flagged below 0.33 gpm/ft^2 for any tower, below 1
                ' when the tower is under 120 in, and below 0.5 when it is under 240 in. For
                ' example, 0.7 is flagged in a 100 in tower but not in a 150 in one.
                If (dblLiqRate < 0.33 Or ((TwrDiaIn < 120) And dblLiqRate < 1) _
                            Or ((TwrDiaIn < 240) And dblLiqRate < 0.5)) Then
                    .isLiquidTightConstruction = True
                End If
            End With  'Zone

            ' The design-load stage and its backups are skipped for load type 2, for baffle and
            ' dualflow trays, and under the sieve-jet factor.
            If (intLoadDataType = 2) Or (isBaffleTray) Or (isDualflowTray) _
                        Or (_applySieveJetFactor) _
                        Then Exit Sub

            With DesignLoad
                ' Only rates type 0 refreshes DesignLoad from the zone and reruns TrayHydrCalc85.
                ' These copies use the unscaled zone rates. Other types reuse whatever DesignLoad
                ' already holds for the backups below.
                If (intRatesType = 0) Then
                    .intPasses = _panelCount
                    .isConstLiq = Zone.isConstLiq
                    .LiqDensKgM3 = Zone.LiqDensKgM3
                    .LiqRateKgHr = Zone.LiqRateKgHr
                    .LiqVisc = Zone.LiqVisc
                    .SurfTen = Zone.SurfTen
                    .SystemFactor = Zone.SystemFactor
                    .VapDensKgM3 = Zone.VapDensKgM3
                    .VapRateKgHr = Zone.VapRateKgHr
                    .VapVisc = Zone.VapVisc

                    ' DesignLoad's inputs are set before its results are reset, and the zone's
                    ' flow ratios and areas are copied in after the reset.
                    ResetZoneResults(DesignLoad)

                    .PanelA.rtLiqFlow = Zone.PanelA.rtLiqFlow
                    .PanelB.rtLiqFlow = Zone.PanelB.rtLiqFlow
                    .PanelC.rtLiqFlow = Zone.PanelC.rtLiqFlow
                    .PanelD.rtLiqFlow = Zone.PanelD.rtLiqFlow
                    .PanelE.rtLiqFlow = Zone.PanelE.rtLiqFlow
                    .PanelF.rtLiqFlow = Zone.PanelF.rtLiqFlow
                    .PanelA.rtVapFlow = Zone.PanelA.rtVapFlow
                    .PanelB.rtVapFlow = Zone.PanelB.rtVapFlow
                    .PanelC.rtVapFlow = Zone.PanelC.rtVapFlow
                    .PanelD.rtVapFlow = Zone.PanelD.rtVapFlow
                    .PanelE.rtVapFlow = Zone.PanelE.rtVapFlow
                    .PanelF.rtVapFlow = Zone.PanelF.rtVapFlow
                    .PanelA.rtVapFlowNyeIns = Zone.PanelA.rtVapFlowNyeIns
                    .PanelB.rtVapFlowNyeIns = Zone.PanelB.rtVapFlowNyeIns
                    .PanelC.rtVapFlowNyeIns = Zone.PanelC.rtVapFlowNyeIns
                    .PanelD.rtVapFlowNyeIns = Zone.PanelD.rtVapFlowNyeIns
                    .PanelE.rtVapFlowNyeIns = Zone.PanelE.rtVapFlowNyeIns
                    .PanelF.rtVapFlowNyeIns = Zone.PanelF.rtVapFlowNyeIns

                    .PanelA.rtDcmLiqFlow = Zone.PanelA.rtDcmLiqFlow
                    .PanelB.rtDcmLiqFlow = Zone.PanelB.rtDcmLiqFlow
                    .PanelC.rtDcmLiqFlow = Zone.PanelC.rtDcmLiqFlow
                    .PanelD.rtDcmLiqFlow = Zone.PanelD.rtDcmLiqFlow
                    .PanelE.rtDcmLiqFlow = Zone.PanelE.rtDcmLiqFlow
                    .PanelF.rtDcmLiqFlow = Zone.PanelF.rtDcmLiqFlow

                    .PanelA.rtDcmVapFlow = Zone.PanelA.rtDcmVapFlow
                    .PanelB.rtDcmVapFlow = Zone.PanelB.rtDcmVapFlow
                    .PanelC.rtDcmVapFlow = Zone.PanelC.rtDcmVapFlow
                    .PanelD.rtDcmVapFlow = Zone.PanelD.rtDcmVapFlow
                    .PanelE.rtDcmVapFlow = Zone.PanelE.rtDcmVapFlow
                    .PanelF.rtDcmVapFlow = Zone.PanelF.rtDcmVapFlow

                    .PanelA.AreaUDSqFt = Zone.PanelA.AreaUDSqFt
                    .PanelB.AreaUDSqFt = Zone.PanelB.AreaUDSqFt
                    .PanelC.AreaUDSqFt = Zone.PanelC.AreaUDSqFt
                    .PanelD.AreaUDSqFt = Zone.PanelD.AreaUDSqFt
                    .PanelE.AreaUDSqFt = Zone.PanelE.AreaUDSqFt
                    .PanelF.AreaUDSqFt = Zone.PanelF.AreaUDSqFt

                    ' Detailed design derives each insert ratio as 1 plus the panel's insert
                    ' vapour fraction. Otherwise the zone's ratio is copied. Only panels A to D
                    ' are set.
                    If (_isDetailDesign) Then
                        .PanelA.NyeRatio = 1 + Zone.PanelA.rtVapFlowNyeIns
                        .PanelB.NyeRatio = 1 + Zone.PanelB.rtVapFlowNyeIns
                        .PanelC.NyeRatio = 1 + Zone.PanelC.rtVapFlowNyeIns
                        .PanelD.NyeRatio = 1 + Zone.PanelD.rtVapFlowNyeIns
                    Else
                        .PanelA.NyeRatio = Zone.PanelA.NyeRatio
                        .PanelB.NyeRatio = Zone.PanelB.NyeRatio
                        .PanelC.NyeRatio = Zone.PanelC.NyeRatio
                        .PanelD.NyeRatio = Zone.PanelD.NyeRatio
                    End If

                    ' isDesignSet stays True on _tray after this run.
                    _tray.isDesignSet = True
                    TrayHydrCalc85(_tray, FirstPanel2, SecondPanel2, ThirdPanel2, FourthPanel2, FifthPanel2, SixthPanel2, .PanelA, _
                                   .PanelB, .PanelC, .PanelD, .PanelE, .PanelF)
                End If

                ' This Select switches on intPasses, not _panelCount. Off-center and off-side
                ' backups average a pair of panels, for example (4 + 6) / 2 = 5 in. A count of 5
                ' writes no backups.
                Select Case intPasses
                    Case 1
                        Zone.DcmSide.Backup85In = .PanelA.BackupInFinal
                        Zone.DcmSide.Backup85TR101In = .PanelA.BackupInTR101
                        Zone.DcmSide.Backup85TR123In = .PanelA.BackupInTR123

                    Case 2
                        Zone.DcmSide.Backup85In = .PanelB.BackupInFinal
                        Zone.DcmSide.Backup85TR101In = .PanelB.BackupInTR101
                        Zone.DcmSide.Backup85TR123In = .PanelB.BackupInTR123
                        Zone.DcmCenter.Backup85In = .PanelA.BackupInFinal
                        Zone.DcmCenter.Backup85TR101In = .PanelA.BackupInTR101
                        Zone.DcmCenter.Backup85TR123In = .PanelA.BackupInTR123

                    Case 3, 4
                        Zone.DcmSide.Backup85In = .PanelC.BackupInFinal
                        Zone.DcmSide.Backup85TR101In = .PanelC.BackupInTR101
                        Zone.DcmSide.Backup85TR123In = .PanelC.BackupInTR123

                        Zone.DcmOffCenter.Backup85In = (.PanelA.BackupInFinal + .PanelB.BackupInFinal) / 2
                        Zone.DcmOffCenter.Backup85TR101In = (.PanelA.BackupInTR101 + .PanelB.BackupInTR101) / 2
                        Zone.DcmOffCenter.Backup85TR123In = (.PanelA.BackupInTR123 + .PanelB.BackupInTR123) / 2

                        If (intPasses = 4) Then
                            Zone.DcmCenter.Backup85In = .PanelD.BackupInFinal
                            Zone.DcmCenter.Backup85TR101In = .PanelD.BackupInTR101
                            Zone.DcmCenter.Backup85TR123In = .PanelD.BackupInTR123
                        End If
                    Case 6
                        Zone.DcmSide.Backup85In = .PanelD.BackupInFinal
                        Zone.DcmSide.Backup85TR101In = .PanelD.BackupInTR101
                        Zone.DcmSide.Backup85TR123In = .PanelD.BackupInTR123

                        Zone.DcmOffSide.Backup85In = (.PanelA.BackupInFinal + .PanelB.BackupInFinal) / 2
                        Zone.DcmOffSide.Backup85TR101In = (.PanelA.BackupInTR101 + .PanelB.BackupInTR101) / 2
                        Zone.DcmOffSide.Backup85TR123In = (.PanelA.BackupInTR123 + .PanelB.BackupInTR123) / 2

                        Zone.DcmOffCenter.Backup85In = (.PanelE.BackupInFinal + .PanelF.BackupInFinal) / 2
                        Zone.DcmOffCenter.Backup85TR101In = (.PanelE.BackupInTR101 + .PanelF.BackupInTR101) / 2
                        Zone.DcmOffCenter.Backup85TR123In = (.PanelE.BackupInTR123 + .PanelF.BackupInTR123) / 2

                        Zone.DcmCenter.Backup85In = .PanelC.BackupInFinal
                        Zone.DcmCenter.Backup85TR101In = .PanelC.BackupInTR101
                        Zone.DcmCenter.Backup85TR123In = .PanelC.BackupInTR123

                End Select
            End With

        End If 'If intValveType = 21 Then

    End Sub

End Class
End Namespace
