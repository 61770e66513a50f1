' Sizes the tray's downcomers in a fixed order: spacing, then the side downcomer (FirstDowncomer),
' then the optional center downcomer, then the off-center pairs ThirdDowncomer/FourthDowncomer
' (more than two panels) and ThirdDowncomer2/DcmSix (more than four panels). Each block sets weir
' and plate defaults, receiving widths and bottom areas, copies clamping-bar width and hole offset
' from the matching panel, and counts weir notches. Within each pair, geometry is computed on the
' first member and copied to the second. Failures set _errorMessage and _isCalcValid = False and
' return at once, so callers must test _isCalcValid. ResetDowncomer and ResetPanel clear
' set-values and reapply tray-wide settings such as the ledge wall distance.
Imports KGTrayObjects
Imports AlleRio

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Order matters here: the center block reads FirstDowncomer.ReceiveAreaM2, and the
    ''' third-downcomer envelope area reads BtmCtoWDistM and OffcOffsetToWM only after
    ''' LayoutDowncomers has run.
    ''' </summary>
    Private Sub CalcDowncomers()

        ' With the sieve-jet factor, spacing above and below is forced to Load1.SpacingIn for the
        ' side, center and (above two panels) third and fourth downcomers; ThirdDowncomer2 and
        ' DcmSix are not touched here.
        If _applySieveJetFactor = True Then
            FirstDowncomer.SpacingAboveIn = Load1.SpacingIn
            FirstDowncomer.SpacingBelowIn = Load1.SpacingIn
            If isCenterDcm() = True Then
                CenterDowncomer.SpacingAboveIn = Load1.SpacingIn
                CenterDowncomer.SpacingBelowIn = Load1.SpacingIn
            End If
            If _panelCount > 2 Then
                ThirdDowncomer.SpacingAboveIn = Load1.SpacingIn
                FourthDowncomer.SpacingAboveIn = Load1.SpacingIn
                ThirdDowncomer.SpacingBelowIn = Load1.SpacingIn
                FourthDowncomer.SpacingBelowIn = Load1.SpacingIn
            End If
        Else
            SetDowncomerSpacing()
        End If

        With FirstDowncomer

#Region "Side-weirs"
            ' Cleared first so that only the branches below, which apply to this tray type, give
            ' them a value.
            .BtmWdtFtSet = 0.0
            .SFrReceiveWdtM = 0.0
            .isClampingBarStraight = False

            ' For these tray types the downcomer bottom follows a circular arc, and the block
            ' below derives the arc radius, the area under the arc and the effective bottom chord.
            If isSFrType3or4Trays = True Or .isSFTrays3T = True Then
                ' Sieve-jet mode zeroes kickback, bottom width and weir height, clears the
                ' weir-height flag and sets a 1.5 in weir.
                If _applySieveJetFactor = True Then
                    .KickBackM = 0.0
                    .BtmWdtM = 0.0
                    .WeirHtM = 0.0
                    .isWeirHtF = False
                    .SetWeirHtIn = 1.5
                End If
                ' Ring width plus a fixed inch allowance, plus envelope width, divided by 12 to
                ' give feet; skipped when isBtmWdtF or isKickBackF is set, unless sieve-jet mode
                ' applies.
                If _applySieveJetFactor = True Or (.isBtmWdtF = False And .isKickBackF = False) Then
                    .BtmWdtFtSet = ((RingWdtIn + 0.5118110236220472) / 12.0) + (EnvelopeWdtIn / 12.0)
                End If

                ' b is the rise of the arc; it must be at least 0.01 in, because BtmRadiusIn
                ' divides by 2b and a zero or negative rise has no arc.
                Dim b As Double = .TopWdtIn - .BtmWdtIn
                If b < 0.01 Then
                    _errorMessage = TrayCalcResources.StringTable.ReadString(2155)
                    _isCalcValid = False
                    Exit Sub
                End If

                ' Worked in inches like the other terms despite the M suffix: half the chord at
                ' TopWdtIn, minus the clamping bar (metres divided by MtoInCFac), minus the hole
                ' offset (mm / 25.4).
                Dim BarWdtM As Double = _trayFunc.SgmLgtCalc(TwrDiaIn, .TopWdtIn, 0.0) * 0.5 - FirstPanel.ClampingBarWdtM / _unitConverter.MtoInCFac - (HoleOffsetMM / 25.4)
                Dim BarRadiusIn As Double = Math.Sqrt(b * b + BarWdtM * BarWdtM)
                ' Radius of the circle through the bar end with rise b: R = (w² + b²) / (2b); for
                ' b = 2 in and w = 10 in, R = 104 / 4 = 26 in.
                BtmRadiusIn = BarRadiusIn * BarRadiusIn / (2.0 * b)

                ' alpha is the angle of the bar chord; half of it gives the distance BarSgmDistIn
                ' from the centre and the half-chord Sgm of the sub-segment.
                Dim alpha As Double = Math.Asin(b / BarRadiusIn)
                Dim BarSgmDistIn As Double = BtmRadiusIn * Math.Cos(alpha * 0.5)
                Dim Sgm As Double = Math.Sqrt(BtmRadiusIn * BtmRadiusIn - BarSgmDistIn * BarSgmDistIn)

                ' Combines the sub-segment terms with the triangle under the bar, then divides in²
                ' by 144 to get ft².
                Dim SgmAreaFt2 As Double = (4.0 * Sgm * BarSgmDistIn - (BarWdtM * (BtmRadiusIn - b))) / 144.0

                Dim BtmEfChordLgtIn As Double = 2.0 * 4.0 * Sgm
                ' Straight top weir is the full chord at TopWdtIn less a bar width at each end.
                Dim TopWeirLgtIn = _trayFunc.SgmLgtCalc(TwrDiaIn, .TopWdtIn, 0.0) - (2 * BarWdtM)
                ' With a dividing wall, area and bottom chord are rebuilt from two pieces lying on
                ' one side of the wall, and the top weir length is halved.
                If isDividedWall = True And WallDistanceM > 0.0 Then
                    Dim ReceiveWdtRelationIn As Double = 0
                    Dim WallDistIn As Double = WallDistanceActM / _unitConverter.MtoInCFac
                    Dim BarSgmDistBIn As Double = BtmRadiusIn * Math.Sin(alpha)
                    Dim BarWdtBIn As Double = BarWdtM - BarSgmDistBIn
                    Dim Sgm1 As Double = Math.Sqrt(4.0 * Sgm * Sgm - BarWdtBIn * BarWdtBIn)
                    Dim ReceiveWdtCorrIn As Double = 0
                    Dim ReceiveAreaCorrIn2 As Double = 0
                    BtmEfChordLgtIn = 0

                    If WallDistanceActM > (TwrDiaM / 2.0) Then WallDistIn = TwrDiaIn - WallDistanceActM / _unitConverter.MtoInCFac

                    Dim ReceiveAlpha As Double = Math.Atan(Sgm1 / BarWdtBIn)

                    ' If the wall falls before the point where the bar chord meets the arc, only a
                    ' triangle of height tan(ReceiveAlpha) times the overlap counts, and nothing
                    ' when the overlap is not positive.
                    If WallDistIn <= (TwrDiaIn / 2.0 - BarSgmDistBIn) Then
                        'the wall-distance is left of the intersection of the BarSgm with A-Panel
                        ReceiveWdtRelationIn = (BarWdtM - (TwrDiaIn / 2.0 - WallDistIn))
                        If ReceiveWdtRelationIn > 0.0 Then
                            ReceiveWdtCorrIn = Math.Tan(ReceiveAlpha) * ReceiveWdtRelationIn
                        End If
                    Else
                        ReceiveWdtRelationIn = BarWdtBIn
                        ReceiveWdtCorrIn = Sgm1
                    End If

                    ReceiveAreaCorrIn2 = ReceiveWdtRelationIn * ReceiveWdtCorrIn / 2.0
                    BtmEfChordLgtIn = Math.Sqrt(ReceiveWdtRelationIn * ReceiveWdtRelationIn + ReceiveWdtCorrIn * ReceiveWdtCorrIn)

                    ' Second piece: a rectangle of width Sgm1 plus a triangle whose slope comes
                    ' from the remaining rise b - Sgm1.
                    ReceiveAlpha = Math.Atan(((b - Sgm1) / BarSgmDistBIn))
                    ReceiveWdtRelationIn = BarWdtM - (TwrDiaIn / 2.0 - WallDistIn) - BarWdtBIn
                    ReceiveWdtCorrIn = Math.Tan(ReceiveAlpha) * ReceiveWdtRelationIn
                    ReceiveAreaCorrIn2 += ReceiveWdtRelationIn * Sgm1
                    ReceiveAreaCorrIn2 += ReceiveWdtRelationIn * ReceiveWdtCorrIn / 2.0
                    BtmEfChordLgtIn += Math.Sqrt(ReceiveWdtRelationIn * ReceiveWdtRelationIn + ReceiveWdtCorrIn * ReceiveWdtCorrIn)

                    If WallDistanceActM > (TwrDiaM / 2.0) Then
                        ReceiveAreaCorrIn2 = (SgmAreaFt2 * 144.0 - ReceiveAreaCorrIn2)
                        BtmEfChordLgtIn = 2.0 * 4.0 * Sgm - BtmEfChordLgtIn
                    End If

                    SgmAreaFt2 = ReceiveAreaCorrIn2 / 144.0
                    TopWeirLgtIn /= 2.0
                End If

                ' Net receiving area is the tower segment at the top width minus the arc area, the
                ' latter converted with M2toFt2CFac.
                Dim SgmNetAreaM2 As Double = _trayFunc.SgmAreaCalc(TwrDiaM, .TopWdtM, WallDistanceM) _
                                        - SgmAreaFt2 * _unitConverter.M2toFt2CFac
                .BtmEfChordLgtFt = (TopWeirLgtIn + BtmEfChordLgtIn) / 12.0

                ' CalcDowncomerWidth turns the net area back into an equivalent receiving width.
                .SFrReceiveWdtM = CalcDowncomerWidth(FirstDowncomer, SgmNetAreaM2, False)
                ' Bottom area uses the envelope circle, with top width and wall distance both
                ' reduced by the envelope width, minus the same arc area.
                .SetBtmAreaM2 = _trayFunc.SgmAreaCalc(EnvelopeDiaM, .TopWdtM - EnvelopeWdtM, WallDistanceM - EnvelopeWdtM) _
                                    - SgmAreaFt2 * _unitConverter.M2toFt2CFac
            Else
                ' Other tray types in sieve-jet mode get a 2 in weir and 1.5 in clearance unless
                ' the corresponding flag is set.
                If _applySieveJetFactor = True Then
                    If FirstDowncomer.isWeirHtF = False Then .SetWeirHtIn = 2.0
                    If FirstDowncomer.isClearanceF = False Then .ClearanceIn = 1.5
                End If
            End If

            ' A plate is placed in the downcomer for SFType2, MF and 3T trays and whenever
            ' isMaxFrac is set.
            If .isSFType2 = True Or .isSFTraysWithMF = True _
                Or .isSFTrays3T = True Or isMaxFrac = True Then
                .isPlateinDC = True
            Else
                .isPlateinDC = False
            End If

            Dim CapRadiusIn As Double = ShellWallThk
            Dim SgmAreaM2 As Double

#Region "ReceivingWdt SFr (Plate-stiffening)"
            'ReceivingWdt SFrType2: no required as Top abd btm. Is OD.
            If .isSFTraysWithMF = True Then
                ' Strip along the shell: segment of the full tower minus segment of a circle
                ' shrunk by CapRadiusIn on each side; MF uses the bottom width.
                SgmAreaM2 = _trayFunc.SgmAreaCalc(TwrDiaM, .BtmWdtM, WallDistanceActM) _
                            - _trayFunc.SgmAreaCalc(TwrDiaM - (2 * CapRadiusIn), .BtmWdtM - CapRadiusIn, WallDistanceActM)
                .SFrReceiveWdtM = CalcDowncomerWidth(FirstDowncomer, SgmAreaM2, False)
            End If
            ' 3T uses the top width; if both flags hold, this result replaces the MF one.
            If .isSFTrays3T = True Then
                SgmAreaM2 = _trayFunc.SgmAreaCalc(TwrDiaM, .TopWdtM, WallDistanceActM) _
                            - _trayFunc.SgmAreaCalc(TwrDiaM - (2 * CapRadiusIn), .TopWdtM - CapRadiusIn, WallDistanceActM)
                .SFrReceiveWdtM = CalcDowncomerWidth(FirstDowncomer, SgmAreaM2, False)
            End If

            ' Envelope width must stay below the bottom width, else error 2232 and the calculation
            ' stops.
            If EnvelopeWdtM > 0.0 Then
                If EnvelopeWdtM >= .BtmWdtM Then
                    _errorMessage = TrayCalcResources.StringTable.ReadString(2232)
                    _isCalcValid = False
                    Exit Sub
                End If
                ' Types handled above keep their own bottom area; all others take the envelope
                ' segment here.
                If isSFrType3or4Trays = False And isSFTraysWithMFOr3T = False Then
                    .SetBtmAreaM2 = _trayFunc.SgmAreaCalc(EnvelopeDiaM, .BtmWdtM - EnvelopeWdtM, WallDistanceActM - EnvelopeWdtM)
                End If
            End If
#End Region

            'C-Panels in side-weirs
            FirstPanel.DefaultBarWdtIn = DefaultClampingBarWdtIn(True)
            ' The panel's default bar width is set before its ClampingBarWdtM is read into the
            ' downcomer.
            .ClampingBarWdtM = FirstPanel.ClampingBarWdtM
            FirstPanel.HoleOffsetM = HoleOffsetMM / 1000

            ' Runs after bar width and hole offset are in place; the notch count below reads
            ' TopWeirLgtFt, converted to inches.
            CalcOutletWeir()

            If .isNotchedWeir = True Then
                .intNoOfNotchesCalc = intCalcNotches(.TopWeirLgtFt * 12.0)
            End If
        End With

#End Region '-------------Side-weirs---------------------------

#Region "Center-downcomer"
        If isCenterDcm() = True Then

            With CenterDowncomer
                If .isSFType2 = True Or .isSFTraysWithMF = True _
                    Or .isSFTrays3T = True Or isMaxFrac = True Then
                    .isPlateinDC = True
                Else
                    .isPlateinDC = False
                End If

                ' When a design is set, bottom width and receiving width keep their earlier
                ' values.
                If isDesignSet = False Then
                    .BtmWdtFtSet = 0.0
                    .SFrReceiveWdtM = 0.0
                End If
                .isClampingBarStraight = isClampingBarStraight
                .HoleOffsetM = HoleOffsetMM / 1000

                If isSFrType3or4Trays = True Then
                    If _applySieveJetFactor = True Then
                        .KickBackM = 0.0
                        .BtmWdtM = 0.0
                        .WeirHtM = 0.0
                        .isWeirHtF = False
                        .SetWeirHtIn = 1.5
                    End If
                    If .isBtmWdtF = False And .isKickBackF = False Then
                        ' The center downcomer receives from both sides, so twice the side
                        ' receiving area is sized; the result is capped at the top width (0.4 m
                        ' against a 0.3 m top gives 0.3 m).
                        Dim BtmWdtDcmSideM As Double = CalcDowncomerWidth(CenterDowncomer, 2.0 * FirstDowncomer.ReceiveAreaM2, False)

                        If BtmWdtDcmSideM < .TopWdtM Then
                            .BtmWdtFtSet = BtmWdtDcmSideM / _unitConverter.MtoFtCFac
                            .SFrReceiveWdtM = BtmWdtDcmSideM
                        Else
                            .BtmWdtFtSet = .TopWdtFt
                            .SFrReceiveWdtM = .TopWdtM
                        End If
                    End If
                Else
                    If _applySieveJetFactor = True Then
                        If FirstDowncomer.isWeirHtF = False Then .SetWeirHtIn = 2.0
                        If FirstDowncomer.isClearanceF = False Then .ClearanceIn = 1.5
                    End If
                End If
                ' 3T bottom width comes from MinBtmAreaSFFt2 when positive; otherwise it is capped
                ' at 0.15 m in limited-width mode or at 0.5 ft, only when the top is wider.
                If .isSFTrays3T = True Then
                    If .isBtmWdtF = False And .isKickBackF = False And isDesignSet = False Then
                        If .MinBtmAreaSFFt2 > 0.0 Then
                            Dim BtmWdtDcmSideM As Double = CalcDowncomerWidth(CenterDowncomer, (.MinBtmAreaSFFt2 * _unitConverter.M2toFt2CFac), False)

                            If BtmWdtDcmSideM < .TopWdtM Then
                                .BtmWdtFtSet = BtmWdtDcmSideM / _unitConverter.MtoFtCFac
                            Else
                                .BtmWdtFtSet = .TopWdtFt
                            End If
                        ElseIf _isLimitedWidth = True Then
                            If .TopWdtM > 0.15 Then .BtmWdtFtSet = 0.15 / _unitConverter.MtoFtCFac
                        Else
                            If .TopWdtFt > 0.5 Then .BtmWdtFtSet = 0.5
                        End If
                    End If
                    ' Receiving width for 3T is a fixed value plus two tray thicknesses, replacing
                    ' any width set above.
                    .SFrReceiveWdtM = 0.026 + (TrayThkM * 2.0)
                End If

                If EnvelopeWdtM > 0.0 Then
                    ' Envelope bottom area is the central strip of width BtmWdtM: circle area
                    ' minus two side segments of height (EnvelopeDiaM - BtmWdtM) / 2, e.g. 0.8 m
                    ' each for 2 m and 0.4 m.
                    .SetBtmAreaM2 = _trayFunc.TowerAreaCalc(EnvelopeDiaM, WallDistanceActM - EnvelopeWdtM) _
                                    - (2 * _trayFunc.SgmAreaCalc(EnvelopeDiaM, (EnvelopeDiaM - .BtmWdtM) / 2.0, WallDistanceActM - EnvelopeWdtM))
                End If

                ' Below five panels the bar width comes from SecondPanel, otherwise from
                ' SixthPanel.
                If _panelCount < 5 Then
                    SecondPanel.DefaultBarWdtIn = DefaultClampingBarWdtIn(False)
                    .ClampingBarWdtM = SecondPanel.ClampingBarWdtM
                    SecondPanel.HoleOffsetM = HoleOffsetMM / 1000
                Else
                    SixthPanel.DefaultBarWdtIn = DefaultClampingBarWdtIn(False)
                    .ClampingBarWdtM = SixthPanel.ClampingBarWdtM
                    SixthPanel.HoleOffsetM = HoleOffsetMM / 1000
                End If

                If .isNotchedWeir = True Then
                    .intNoOfNotchesCalc = intCalcNotches(.TopWeirLgtFt * 12.0)
                End If

            End With

        End If

#End Region ' Center Downcomer

#Region "2nd Downcomer and 3rd Downcomer"

        If _panelCount > 2 Then

#Region "Calculate Chordal Loss"

            With ThirdDowncomer
                ' Sieve-jet defaults mirror the side downcomer; clearance is written to both
                ' members of the pair.
                If _applySieveJetFactor = True Then
                    If isSFrType3or4Trays = True Then
                        .KickBackM = 0.0
                        .BtmWdtM = 0.0
                        .WeirHtM = 0.0
                        .isWeirHtF = False
                        .SetWeirHtIn = 1.5
                    Else
                        If FirstDowncomer.isWeirHtF = False Then .SetWeirHtIn = 2.0
                        If FirstDowncomer.isClearanceF = False Then
                            .ClearanceIn = 1.5
                            FourthDowncomer.ClearanceIn = 1.5
                        End If
                    End If
                End If

                'ChordalLoss not sizing but ProjonLgt Used
                If .isChordalLossF = True Then
                    FourthDowncomer.ChordalLossM = .ChordalLossM
                ElseIf FourthDowncomer.isChordalLossF = True Then
                    .ChordalLossM = FourthDowncomer.ChordalLossM
                End If

                ' Plate flags are set on both members, and a plate height flagged on only one is
                ' copied to the other.
                If .isSFType2 = True Or .isSFTraysWithMF = True _
                    Or .isSFTrays3T = True Or isMaxFrac = True Then
                    .isPlateinDC = True
                    FourthDowncomer.isPlateinDC = True

                    If .isPlateHtF = True And FourthDowncomer.isPlateHtF = False Then
                        FourthDowncomer.SetPlateHtM = .PlateHtM
                    End If
                    If FourthDowncomer.isPlateHtF = True And .isPlateHtF = False Then
                        .SetPlateHtM = FourthDowncomer.PlateHtM
                    End If
                Else
                    .isPlateinDC = False
                    FourthDowncomer.isPlateinDC = False
                End If

                'parameters from C & D dcm panels
                .isClampingBarStraight = isClampingBarStraight
                .HoleOffsetM = HoleOffsetMM / 1000
                FourthDowncomer.isClampingBarStraight = isClampingBarStraight
                FourthDowncomer.HoleOffsetM = HoleOffsetMM / 1000
            End With

#End Region

            ' LayoutDowncomers can invalidate the calculation, so nothing after it may run on
            ' failure.
            LayoutDowncomers()
            If _isCalcValid = False Then Exit Sub

            If EnvelopeWdtM > 0.0 Then
                ' Bottom area is the strip between two envelope segments whose heights differ by
                ' BtmWdtM, centred at BtmCtoWDistM - OffcOffsetToWM.
                With ThirdDowncomer
                    .SetBtmAreaM2 = _trayFunc.SgmAreaCalc(EnvelopeDiaM, .BtmCtoWDistM - .OffcOffsetToWM + .BtmWdtM / 2.0 - EnvelopeWdtM, WallDistanceActM - EnvelopeWdtM) _
                                  - _trayFunc.SgmAreaCalc(EnvelopeDiaM, .BtmCtoWDistM - .OffcOffsetToWM - .BtmWdtM / 2.0 - EnvelopeWdtM, WallDistanceActM - EnvelopeWdtM)
                End With
            End If

            ' Three panels take the bar width from ThirdPanel, four from ThirdPanel while also
            ' setting FourthPanel, and more from SecondPanel.
            If _panelCount = 3 Then
                SecondPanel.DefaultBarWdtIn = DefaultClampingBarWdtIn(False)
                ThirdPanel.DefaultBarWdtIn = DefaultClampingBarWdtIn(False)
                ThirdDowncomer.ClampingBarWdtM = ThirdPanel.ClampingBarWdtM
                ThirdPanel.HoleOffsetM = HoleOffsetMM / 1000
            ElseIf _panelCount = 4 Then
                FourthPanel.DefaultBarWdtIn = DefaultClampingBarWdtIn(False)
                FourthPanel.HoleOffsetM = HoleOffsetMM / 1000
                ThirdPanel.DefaultBarWdtIn = DefaultClampingBarWdtIn(False)
                ThirdPanel.HoleOffsetM = HoleOffsetMM / 1000
                ThirdDowncomer.ClampingBarWdtM = ThirdPanel.ClampingBarWdtM
            Else
                SecondPanel.DefaultBarWdtIn = DefaultClampingBarWdtIn(False)
                SecondPanel.HoleOffsetM = HoleOffsetMM / 1000
                ThirdPanel.DefaultBarWdtIn = DefaultClampingBarWdtIn(False)
                ThirdPanel.HoleOffsetM = HoleOffsetMM / 1000
                ThirdDowncomer.ClampingBarWdtM = SecondPanel.ClampingBarWdtM
            End If

            'data transfer
            With FourthDowncomer
                .TopWdtM = ThirdDowncomer.TopWdtM
                .BtmWdtM = ThirdDowncomer.BtmWdtM
                .TopOffcCtoCDistM = ThirdDowncomer.TopOffcCtoCDistM
                .ReceiveWdtM = ThirdDowncomer.ReceiveWdtM
                .ClampingBarWdtM = ThirdDowncomer.ClampingBarWdtM
                .RadiusM = ThirdDowncomer.RadiusM
                .OffcOffsetToWM = ThirdDowncomer.OffcOffsetToWM
            End With

            ' Baffle trays give both members the same weir height and derive kickbacks from tower
            ' diameter and top widths.
            If isBaffleTray = True Then
                'To have same ChordalLoss.
                FourthDowncomer.WeirHtM = ThirdDowncomer.WeirHtM
                If intPasses = 3 Then
                    FirstDowncomer.KickBackIn = ((DcmOffCenterToC.TopOffcCtoWDistM - (DcmOffCenterToC.TopWdtM / 2.0)) / _unitConverter.MtoInCFac)
                    ' Uses FirstDowncomer.KickBackM set on the previous line, so the two
                    ' assignments cannot be swapped.
                    ThirdDowncomer.KickBackIn = ((TwrDiaM - FirstDowncomer.TopWdtM - ThirdDowncomer.TopWdtM - FirstDowncomer.KickBackM) / _unitConverter.MtoInCFac)
                End If
                If intPasses = 4 Then
                    ' Remaining diameter split over two gaps: 3 m tower, 0.5 m side tops and 0.4 m
                    ' center top give (3 - 1 - 0.4) / 2 = 0.8 m, then converted to inches.
                    ThirdDowncomer.KickBackIn = ((TwrDiaM - (2.0 * FirstDowncomer.TopWdtM) - CenterDowncomer.TopWdtM) / 2.0 / _unitConverter.MtoInCFac)
                    FirstDowncomer.KickBackIn = ((DcmOffCenterToC.TopOffcCtoWDistM - (DcmOffCenterToC.TopWdtM / 2.0)) / _unitConverter.MtoInCFac)
                    CenterDowncomer.KickBackIn = (TwrDiaM - (2.0 * DcmOffCenterToC.TopWdtM) - (2.0 * DcmSide.KickBackM)) / _unitConverter.MtoInCFac
                End If
            End If

            ' Notches are counted from FourthDowncomer's weir length, and FourthDowncomer then
            ' takes ThirdDowncomer's resulting notch number.
            If ThirdDowncomer.isNotchedWeir = True Then
                ThirdDowncomer.intNoOfNotchesCalc = intCalcNotches(FourthDowncomer.TopWeirLgtFt * 12.0)
            End If
            FourthDowncomer.intNoOfNotchesCalc = ThirdDowncomer.intNumberOfNotches

        End If
#End Region ' 2nd downcomer

#Region "4th Downcomer and 5th Downcomer"
        If _panelCount > 4 Then
            ' Stops if any earlier step has flagged the calculation invalid.
            If _isCalcValid = False Then Exit Sub

            ' Same pairing rules as the third and fourth downcomers, without sieve-jet defaults.
            With ThirdDowncomer2
                'ChordalLoss not sizing but ProjonLgt Used
                If .isChordalLossF = True Then
                    DcmSix.ChordalLossM = .ChordalLossM
                ElseIf DcmSix.isChordalLossF = True Then
                    .ChordalLossM = DcmSix.ChordalLossM
                End If

                If .isSFType2 = True Or .isSFTraysWithMF = True _
                    Or .isSFTrays3T = True Or isMaxFrac = True Then
                    .isPlateinDC = True
                    DcmSix.isPlateinDC = True

                    If .isPlateHtF = True And DcmSix.isPlateHtF = False Then
                        DcmSix.SetPlateHtM = .PlateHtM
                    End If
                    If DcmSix.isPlateHtF = True And .isPlateHtF = False Then
                        .SetPlateHtM = DcmSix.PlateHtM
                    End If
                Else
                    .isPlateinDC = False
                    DcmSix.isPlateinDC = False
                End If

                'parameters from C & D dcm panels
                .isClampingBarStraight = isClampingBarStraight
                .HoleOffsetM = HoleOffsetMM / 1000
                DcmSix.isClampingBarStraight = isClampingBarStraight
                DcmSix.HoleOffsetM = HoleOffsetMM / 1000
            End With

            If EnvelopeWdtM > 0.0 Then
                With ThirdDowncomer2
                    .SetBtmAreaM2 = _trayFunc.SgmAreaCalc(EnvelopeDiaM, .BtmCtoWDistM - .OffcOffsetToWM + .BtmWdtM / 2.0 - EnvelopeWdtM, WallDistanceActM - EnvelopeWdtM) _
                                  - _trayFunc.SgmAreaCalc(EnvelopeDiaM, .BtmCtoWDistM - .OffcOffsetToWM - .BtmWdtM / 2.0 - EnvelopeWdtM, WallDistanceActM - EnvelopeWdtM)
                End With
            End If
            ' The pair takes its bar width from FourthPanel.
            FourthPanel.DefaultBarWdtIn = DefaultClampingBarWdtIn(False)
            FourthPanel.HoleOffsetM = HoleOffsetMM / 1000
            FifthPanel.DefaultBarWdtIn = DefaultClampingBarWdtIn(False)
            FifthPanel.HoleOffsetM = HoleOffsetMM / 1000
            ThirdDowncomer2.ClampingBarWdtM = FourthPanel.ClampingBarWdtM

            'data transfer
            With DcmSix
                .TopWdtM = ThirdDowncomer2.TopWdtM
                .BtmWdtM = ThirdDowncomer2.BtmWdtM
                .ReceiveWdtM = ThirdDowncomer2.ReceiveWdtM
                .TopOffcCtoCDistM = ThirdDowncomer2.TopOffcCtoCDistM
                .ClampingBarWdtM = ThirdDowncomer2.ClampingBarWdtM
                .RadiusM = ThirdDowncomer2.RadiusM
                .OffcOffsetToWM = ThirdDowncomer2.OffcOffsetToWM
            End With
            If ThirdDowncomer2.isNotchedWeir = True Then
                ThirdDowncomer2.intNoOfNotchesCalc = intCalcNotches(DcmSix.TopWeirLgtFt * 12.0)
            End If
            DcmSix.intNoOfNotchesCalc = ThirdDowncomer2.intNumberOfNotches

        End If
#End Region ' 4th downcomer

    End Sub

    ''' <summary>
    ''' Clears the set-values of a downcomer and reapplies tray-wide flags, cap size and wall
    ''' distance.
    ''' </summary>
    Private Sub ResetDowncomer(ByRef SideDcm As Downcomer)
        With SideDcm
            .SetBtmAreaM2 = 0.0
            .SetTopGrossArea = 0.0
            .SetTopWeirLgt = 0.0
            .SetEscAreaM2 = 0.0

            .isBtmEfChordLgtSet = False

            ' Inlet weir height survives only when the paired downcomer's isInlWeirHtF is set:
            ' type 4 checks ThirdDowncomer, 6 ThirdDowncomer2, 3 FourthDowncomer and 5 DcmSix;
            ' other types always clear it.
            Select Case SideDcm.intType
                Case 4
                    If ThirdDowncomer.isInlWeirHtF = False Then .SetInlWeirHtM = 0.0
                Case 6
                    If ThirdDowncomer2.isInlWeirHtF = False Then .SetInlWeirHtM = 0.0
                Case 3
                    If FourthDowncomer.isInlWeirHtF = False Then .SetInlWeirHtM = 0.0
                Case 5
                    If DcmSix.isInlWeirHtF = False Then .SetInlWeirHtM = 0.0
                Case Else
                    .SetInlWeirHtM = 0.0
            End Select

            .ResetSFrReceiveWdt()

            .BtmEfChordLgtFt = 0.0
            .isNyeTrays = _isNyeInsertEnabled
            .isSFrTrays = isSuperFracTrays
            .isKittelTray = isKittelTray

            .NominalCapSizeIn = NominalCapSizeIn
            ' Wall distance applies only to ledge-supported trays; otherwise it is zero.
            If _isLedgeSupported = True Then
                .WallDistanceM = WallDistanceActM
            Else
                .WallDistanceM = 0.0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears a panel's set-values, takes its SF type from the downcomer DcmOut returns for it, and
    ''' applies the same wall-distance rule.
    ''' </summary>
    Private Sub ResetPanel(ByRef PnlGeo As Panel)
        With PnlGeo
            .SetFreeAreaM2 = 0.0
            .WeirPrjLgtFt = 0.0
            .ActiveAreaBPromSqFt = 0.0

            .intSFType = DcmOut(PnlGeo, False).intSFType

            If _isLedgeSupported = True Then
                .WallDistanceM = WallDistanceActM
            Else
                .WallDistanceM = 0.0
            End If
        End With
    End Sub


End Class
End Namespace
