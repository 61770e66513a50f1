' Places the off-centre downcomers of a multi-pass tray and sizes the relief-weir attachment of
' the first downcomer, both as members of the partial TrDTray class. LayoutDowncomers either
' checks a given off-centre distance against geometric bounds or searches for one. Each trial
' writes TopOffcCtoCDistM and then calls SetDowncomerWidths and CalculatePanelAreas, so the panel
' and downcomer values read afterwards belong to that trial. Problems are reported by setting
' _errorMessage from the string table and clearing _isCalcValid. ChordLength turns an area
' mismatch into a width step. CalcOutletWeir runs only when a relief-weir setback is set and
' writes the downcomer's gross top area, its weir length and the first panel's projected weir
' length.
Namespace KGTrayCalcDesign
    Partial Public Class TrDTray
#Region "Common Variables"

#End Region

#Region "Design Tray"

        ''' <summary>
        ''' Finds the centre-to-wall distance of the third downcomer, and for six panels also of
        ''' ThirdDowncomer2. A given distance is range-checked; otherwise it is solved by one of
        ''' three iterations, picked by panel count and intOCRule.
        ''' </summary>
        Private Sub LayoutDowncomers()
            Dim dblLMaxDst As Double
            Dim dblRMaxDst As Double
            Dim dblRMinDst As Double
            Dim dblLDst As Double
            Dim dblColumnCrctn As Double
            Dim intK As Short
            Dim intPosN As Short
            Dim dblFunvRslt As Double
            Dim dblPosFac10 As Double

            With ThirdDowncomer

                ' Without a design set, the bottom widths of the third and fourth downcomers are
                ' cleared so that SetDowncomerWidths sizes them afresh.
                If isDesignSet = False Then
                    .BtmWdtFtSet = 0.0#
                    FourthDowncomer.BtmWdtFtSet = 0.0#
                End If
                'this calculation will used to provide a guide toward downcomer width estimation

                dblLMaxDst = 0
                dblRMaxDst = 0
                dblRMinDst = 0
                dblLDst = 0

                If isBaffleTray = True Then

                    Select Case _panelCount
                        Case 3
                            dblRMaxDst = TwrDiaFt / 2
                            dblRMinDst = .TopWdtFt * 0.5

                        Case 4
                            dblRMaxDst = TwrDiaFt / 2 - 0.5 * .TopWdtFt
                            dblRMinDst = .TopWdtFt * 0.5
                    End Select
                Else

                    ' Non-baffle bounds keep a 0.1 ft gap to the neighbouring downcomer or wall.
                    ' For example, with three panels, a 10 ft tower and a 1 ft bottom width, the
                    ' maximum is 5 - 0.5 - 0.1 = 4.4 ft.
                    Select Case _panelCount
                        Case 3
                            dblRMaxDst = TwrDiaFt / 2 - 0.5 * .BtmWdtFt - 0.1
                            dblRMinDst = FirstDowncomer.BtmWdtFt + .TopWdtFt * 0.5 + 0.1

                        Case 4
                            dblRMaxDst = TwrDiaFt / 2 - 0.5 * (.TopWdtFt + CenterDowncomer.BtmWdtFt) - 0.1

                            dblRMinDst = FirstDowncomer.BtmWdtFt + CType(.TopWdtFt * 0.5 + 0.1, Double)

                        ' Six panels add a second off-centre downcomer, so the limits of each one
                        ' subtract the other's width and a 0.2 ft double gap.
                        Case 6
                            dblRMaxDst = TwrDiaFt / 2 - 0.5 * (.TopWdtFt + CenterDowncomer.BtmWdtFt) - 0.1
                            dblLMaxDst = TwrDiaFt / 2 - 0.5 * (ThirdDowncomer2.TopWdtFt + CenterDowncomer.TopWdtFt) - .BtmWdtFt - 0.2
                            dblRMinDst = FirstDowncomer.TopWdtFt + ThirdDowncomer2.BtmWdtFt + 0.2 + 0.5 * .TopWdtFt
                            dblLDst = FirstDowncomer.BtmWdtFt + ThirdDowncomer2.TopWdtFt * 0.5 + 0.1
                    End Select
                End If
            End With

            ' A distance that is already fixed is only validated. An out-of-range third downcomer
            ' records error 2305 but does not leave early, and it skips the width update.
            If isOCDistanceF = True Then
                If ThirdDowncomer.TopCtoWDistFt < dblRMinDst Or ThirdDowncomer.TopCtoWDistFt > dblRMaxDst Then
                    _errorMessage = TrayCalcResources.StringTable.ReadString(2305)
                    _isCalcValid = False

                Else
                    ' The ThirdDowncomer2 check runs only after the third downcomer has passed its
                    ' own check. It exits before any widths are changed.
                    If _panelCount = 6 Then
                        If ThirdDowncomer2.TopCtoWDistFt < dblLDst Or ThirdDowncomer2.TopCtoWDistFt > dblLMaxDst Then
                            _errorMessage = TrayCalcResources.StringTable.ReadString(2358)
                            _isCalcValid = False
                            Exit Sub
                        End If

                    End If

                    If _panelCount = 6 Then UpdateBottomWidths()
                    SetDowncomerWidths()

                End If
            Else

                ' With fewer than five panels only ThirdDowncomer is moved. Five or more panels
                ' take the two-variable search further down.
                If _panelCount < 5 Then

                    ' Rule 0 equalises areas: the wall segment cut at the downcomer must match the
                    ' first downcomer's net area plus a share of the active area.
                    If Me.intOCRule = 0 Then

                        Dim dblRatio As Double
                        Dim dblSgmWdt As Double
                        Dim dblSgmArea As Double
                        Dim dblSgmLoss As Double
                        Dim dblDcArea As Double
                        Dim dblTOperFt As Double

                        With ThirdDowncomer

                            ' The starting operating chord is 94% of the diameter for three panels
                            ' and 91% for four, and SgmWdtCalc converts it into the first segment
                            ' width guess.
                            If _panelCount = 3 Then
                                dblTOperFt = TwrDiaFt * 0.94
                            Else
                                dblTOperFt = TwrDiaFt * 0.91
                            End If

                            dblSgmWdt = _trayFunc.SgmWdtCalc(TwrDiaFt, dblTOperFt)

                            If _panelCount = 4 Then
                                ' For four panels the share is fixed once from chord geometry. For
                                ' three panels it is refreshed on every pass from rtFlowToSdc
                                ' after the widths are reset.
                                dblColumnCrctn = (FirstDowncomer.TopChordLgtM / 2 / (FirstDowncomer.TopChordLgtM + Me.TwrDiaM) + 0.25) / 2.0# 'std method
                            End If

                            intK = 1

                            ' At most 50 passes. The widths and panel areas must be recomputed
                            ' before any area is compared, because both sides of the test read
                            ' them.
                            Do
                                'calculate new top offcenter
                                .TopOffcCtoCDistM = Me.TwrDiaM / 2.0# - dblSgmWdt * Me._unitConverter.MtoFtCFac

                                SetDowncomerWidths()

                                If _panelCount = 3 Then
                                    dblColumnCrctn = rtFlowToSdc
                                End If

                                CalculatePanelAreas()

                                ' If the very first layout is invalid, the loop stops without
                                ' reporting error 2411. _isCalcValid stays False for the caller.
                                If intK = 1 And _isCalcValid = False Then
                                    Exit Do
                                End If

                                ' Target area: the first downcomer's top net area plus the
                                ' correction share of ActiveArea1SqFt(False), with the unit factor
                                ' applied.
                                dblDcArea = FirstDowncomer.TopNetAreaM2 + dblColumnCrctn * Me.ActiveArea1SqFt(False) * Me._unitConverter.M2toFt2CFac

                                ' The segment is measured at the receiving edge's midline, which
                                ' is the centre-to-wall distance less half the receiving width.
                                dblSgmArea = _trayFunc.SgmAreaCalc(TwrDiaM, .TopCtoWDistM - .ReceiveWdtM / 2.0#, Me.WallDistanceActM)

                                ' Converges at 0.1% relative difference. For example, a segment of
                                ' 10.000 against a target of 10.008 gives 0.0008, so the loop
                                ' stops.
                                If Math.Abs(dblSgmArea - dblDcArea) / dblSgmArea <= 0.001 Then

                                    Exit Do

                                End If
                                ' Newton-like step: a thin strip of width dw adds about chord × dw
                                ' of area, so the width changes by the area gap divided by the
                                ' chord. For example, a gap of 0.5 over a chord of 5 gives 0.1
                                ' before the unit factor is applied.
                                dblRatio = Me.ChordLength(.TopCtoWDistM - .ReceiveWdtM / 2.0#)
                                dblSgmLoss = dblDcArea - dblSgmArea

                                dblSgmWdt = dblSgmWdt + (dblSgmLoss / dblRatio / Me._unitConverter.MtoFtCFac)

                                ' This check fires on the 50th unconverged pass, so the Loop While
                                ' condition never ends the loop by itself.
                                If intK = 50 Then
                                    _errorMessage = TrayCalcResources.StringTable.ReadString(2411)
                                    _isCalcValid = False
                                    Exit Sub

                                End If

                                intK = intK + 1

                            Loop While intK <= 50

                            ' The off-centre value is rebuilt from the final wall distance that
                            ' SetDowncomerWidths produced, replacing the trial value.
                            .TopOffcCtoCDistM = Me.TwrDiaM / 2.0# - .TopCtoWDistM

                        End With
                    Else

                        Dim dblWdt As Double
                        Dim dblY1, dblY2 As Double
                        Dim dblHSRtio As Double

                        ' The starting width is a fixed fraction of the diameter, chosen by
                        ' intPasses and by whether intOCRule is 1.
                        If intPasses = 3 Then

                            If intOCRule = 1 Then

                                dblWdt = TwrDiaFt * 0.3675
                            Else

                                dblWdt = TwrDiaFt * 0.3333
                            End If

                        Else
                            If Me.intOCRule = 1 Then

                                dblWdt = TwrDiaFt * 0.298
                            Else

                                dblWdt = TwrDiaFt * 0.25
                            End If

                        End If

                        ' A start on or outside either bound is moved to the midpoint. For
                        ' example, bounds of 1.2 and 4.4 give 2.8.
                        If dblWdt <= dblRMinDst Or dblWdt >= dblRMaxDst Then

                            dblWdt = 0.5 * (dblRMinDst + dblRMaxDst)

                        End If

                        ' intPosN, the tolerances and dblY1/dblY2 persist across passes and go to
                        ' Iterate each time. Nothing else in the loop changes dblWdt.
                        intPosN = 1

                        dblFunvRslt = 0.01
                        dblPosFac10 = 0.00001

                        With ThirdDowncomer

                            intK = 1

                            Do

                                ' The downcomer is reset before each trial so that widths from the
                                ' previous trial do not carry into this one.
                                ResetDowncomer(ThirdDowncomer)

                                'calculate new top offcenter
                                .TopOffcCtoCDistM = Me.TwrDiaM / 2.0# - dblWdt * Me._unitConverter.MtoFtCFac

                                SetDowncomerWidths()
                                CalculatePanelAreas()

                                ' Crossed bounds or an invalid layout end the search at once with
                                ' error 2464.
                                If CType(dblRMaxDst, Double) < dblRMinDst Or _isCalcValid = False Then
                                    _errorMessage = TrayCalcResources.StringTable.ReadString(2464)
                                    _isCalcValid = False
                                    Exit Sub
                                End If

                                ' The balance value is 1 minus a ratio, so it is zero when the two
                                ' compared quantities are equal. Baffle trays compare opening
                                ' areas, rule 1 compares gross active areas, and other rules
                                ' compare full flow-path lengths.
                                If isBaffleTray = True Then

                                    If _panelCount = 3 Then
                                        dblHSRtio = 1.0# - FirstDowncomer.OpeningAreaCalcFt2 / ThirdDowncomer.OpeningAreaCalcFt2
                                    Else
                                        dblHSRtio = 1.0# - CenterDowncomer.OpeningAreaCalcFt2 / (2 * FirstDowncomer.OpeningAreaCalcFt2)
                                    End If

                                Else
                                    If Me.intOCRule = 1 Then
                                        dblHSRtio = 1.0# - FirstPanel2.GrossActiveAreaSqFt / SecondPanel2.GrossActiveAreaSqFt
                                    Else
                                        dblHSRtio = 1.0# - FirstPanel2.FlowPathLgtFullFt / SecondPanel2.FlowPathLgtFullFt

                                    End If
                                End If

                                ' A positive return from Iterate ends the search. The bounds
                                ' RMin/RMax are also passed to it.
                                If _trayFunc.Iterate(dblWdt, dblHSRtio, dblFunvRslt, dblPosFac10, dblRMinDst, dblRMaxDst, intPosN, dblY1, dblY2) > 0 Then

                                    Exit Do
                                End If

                                ' Error 2411 is raised on pass 49, so at most 49 trials are
                                ' evaluated.
                                If intK > 48 Then
                                    _errorMessage = TrayCalcResources.StringTable.ReadString(2411)
                                    _isCalcValid = False
                                    Exit Sub
                                End If

                                intK = intK + 1

                            Loop While intK <= 50

                            .TopOffcCtoCDistM = Me.TwrDiaM / 2.0# - .TopCtoWDistM

                        End With

                    End If

                Else 'For vertical baffle tray only

                    ' Two unknowns are solved together: xL1 places ThirdDowncomer and xR1 places
                    ' ThirdDowncomer2. They start at 2/6 and 1/6 of the diameter.
                    Dim dblxL1, dblxR1 As Double
                    Dim dblyL1, dblyL2 As Double
                    Dim dblYR1, dblYLR1, dblYR2, dblYLR2 As Double
                    Dim dblHSR1, dblHSR2 As Double
                    Dim dblF1, dblF2, dblR1, dblR2, dblDif1, dblDif2 As Double

                    intPosN = 1
                    dblFunvRslt = 0.01
                    dblPosFac10 = 0.001

                    dblxL1 = Me.TwrDiaFt * 2.0 / 6.0
                    dblxR1 = Me.TwrDiaFt * 1.0 / 6.0

                    dblyL1 = 0.1
                    dblyL2 = 0.1
                    dblPosFac10 = 0.0001

                    ' The bounds from the first block are handed to Iterate2 as per-variable
                    ' limits.
                    dblYR1 = dblRMinDst
                    dblYLR1 = dblLDst
                    dblYR2 = dblRMaxDst
                    dblYLR2 = dblLMaxDst

                    intK = 1

                    Do

                        ResetDowncomer(ThirdDowncomer)

                        With ThirdDowncomer
                            'calculate new top offcenter
                            .TopOffcCtoCDistM = Me.TwrDiaM / 2.0# - dblxL1 * Me._unitConverter.MtoFtCFac

                            SetDowncomerWidths()
                        End With

                        ' ThirdDowncomer2 is placed after SetDowncomerWidths has already run for
                        ' the third downcomer. UpdateBottomWidths then refreshes the widths before
                        ' the areas are computed.
                        ResetDowncomer(ThirdDowncomer2)

                        'calculate new top offcenter
                        ThirdDowncomer2.TopOffcCtoCDistM = Me.TwrDiaM / 2.0# - dblxR1 * Me._unitConverter.MtoFtCFac

                        UpdateBottomWidths()

                        CalculatePanelAreas()

                        ' HSR1 balances the first panel against the second and HSR2 the first
                        ' against the third. Both use areas for rule 1 and flow-path lengths
                        ' otherwise.
                        If intOCRule = 1 Then
                            If Me.SecondPanel.GrossActiveAreaSqFt > 0.0# Then
                                dblHSR1 = 1.0# - Me.FirstPanel.GrossActiveAreaSqFt / Me.SecondPanel.GrossActiveAreaSqFt
                            Else
                                ' A zero denominator gives the value 100 instead of dividing by
                                ' zero, so that trial reads as far from balanced.
                                dblHSR1 = 100.0#
                            End If

                            If Me.ThirdPanel.GrossActiveAreaSqFt > 0.0# Then
                                dblHSR2 = 1.0# - Me.FirstPanel.GrossActiveAreaSqFt / Me.ThirdPanel.GrossActiveAreaSqFt
                            Else
                                dblHSR2 = 100.0#
                            End If

                        Else
                            If Me.SecondPanel.FlowPathLgtFullFt > 0.0# Then
                                dblHSR1 = 1.0# - Me.FirstPanel.FlowPathLgtFullFt / Me.SecondPanel.FlowPathLgtFullFt
                            Else
                                dblHSR1 = 100.0#
                            End If

                            If Me.ThirdPanel.FlowPathLgtFullFt > 0.0# Then
                                dblHSR2 = 1.0# - Me.FirstPanel.FlowPathLgtFullFt / Me.ThirdPanel.FlowPathLgtFullFt
                            Else
                                dblHSR2 = 100.0#
                            End If

                        End If

                        ' Iterate2 takes both positions, both balance values and their bounds, and
                        ' a positive return ends the search.
                        If Me._trayFunc.Iterate2(dblxL1, dblxR1, dblHSR1, dblHSR2, dblyL1, dblyL2, dblPosFac10, dblYR1, dblYLR1, dblYR2, dblYLR2, intPosN, dblF1, dblF2, dblR1, dblR2, dblDif1, dblDif2) > 0 Then

                            Exit Do
                        End If

                        ' Up to 99 trials are run, and the 99th unconverged pass raises error
                        ' 2411.
                        If intK > 98 Then
                            _errorMessage = TrayCalcResources.StringTable.ReadString(2411)
                            _isCalcValid = False
                            Exit Sub
                        End If

                        intK = intK + 1

                    Loop While intK <= 99

                    ' Both off-centre values are rebuilt from the final wall distances, as in the
                    ' other branches.
                    ThirdDowncomer.TopOffcCtoCDistM = Me.TwrDiaM / 2.0# - ThirdDowncomer.TopCtoWDistM

                    ThirdDowncomer2.TopOffcCtoCDistM = Me.TwrDiaM / 2.0# - ThirdDowncomer2.TopCtoWDistM

                End If
            End If
        End Sub

        ''' <summary>
        ''' Chord length at depth Pdst from the wall: 2·sqrt(2rh − h²). For example, a diameter of 2
        ''' and h = 0.5 give 2·sqrt(0.75) ≈ 1.732, and h = r gives the full diameter. A depth
        ''' outside 0..2r makes Math.Sqrt return NaN.
        ''' </summary>
        Private Function ChordLength(ByVal Pdst As Double) As Double

            With Me

                Dim r As Double
                Dim c, d As Double

                r = .TwrDiaM / 2.0#

                c = (2.0# * r * Pdst) - (Pdst * Pdst)

                d = 2 * Math.Sqrt(c)

                ChordLength = d

            End With

        End Function

        ''' <summary>
        ''' Derives the first downcomer's top area and weir length when the weir is set back from
        ''' the downcomer edge by RlvWeirSBFt.
        ''' </summary>
        Private Sub CalcOutletWeir()
            'calculate Relief Weir attachement
            Dim dblssRadius As Double
            Dim dblcDP As Double
            Dim dblDp As Double
            Dim dblApAs As Double
            Dim dblIdAd As Double
            Dim dblPSD As Double
            Dim dblVar As Double
            Dim dblLCoor As Double
            Dim dblHSTrue As Double
            Dim dblxDist As Double
            Dim dblSideFLgt1 As Double
            Dim dblPrfS1 As Double
            Dim dblDcA As Double
            Dim dblRWAngle As Double
            Dim dblRWLgt As Double
            Dim dblMaxLgt As Double
            Dim dblSinAng As Double
            Dim dblWeirLgt As Double

            ' With no setback there is no relief weir, so the downcomer values are left untouched.
            If RlvWeirSBM = 0.0# Then Exit Sub

            With FirstDowncomer

                ' A setback that reaches the tower centre records the largest coverage and clears
                ' HasCoverage. The calculation still continues.
                If RlvWeirSBFt + .TopWdtFt >= TwrDiaFt / 2.0# Then
                    _weirLimits.CoverageValue = (TwrDiaFt / 2.0# - .TopWdtFt) * Me._unitConverter.MtoFtCFac
                    _weirLimits.HasCoverage = False
                End If

                ' Segment length and area are taken at the downcomer top width plus the setback.
                dblssRadius = _trayFunc.SgmLgtCalc(TwrDiaFt, .TopWdtFt + RlvWeirSBFt, Me.WallDistanceActM / Me._unitConverter.MtoFtCFac)

                dblcDP = _trayFunc.SgmAreaCalc(TwrDiaFt, .TopWdtFt + RlvWeirSBFt, Me.WallDistanceActM / Me._unitConverter.MtoFtCFac)

                ' dblDp is piecewise linear in the diameter and continuous at the joins. For
                ' example, at 7 ft the first piece gives 3.3 + 0.32·5 = 4.9, and a 10 ft tower
                ' gives 4.9 + 0.429 = 5.329.
                If TwrDiaFt < 7.0# Then
                    dblDp = 3.3 + 0.32 * (TwrDiaFt - 2.0#)
                ElseIf TwrDiaFt < 14.0# Then
                    dblDp = 4.9 + 0.143 * (TwrDiaFt - 7.0#)

                Else
                    dblDp = 5.9 + 0.065 * (TwrDiaFt - 14.0#)

                End If

                dblDp = dblDp / 12.0#

                ' 4·Dp·(D − Dp) is the square of the chord at depth Dp, so dblIdAd is sqrt(L² −
                ' chord²). A non-positive value is clamped to 0.001 before the square root is
                ' taken.
                dblIdAd = dblssRadius * dblssRadius - 4 * dblDp * (TwrDiaFt - dblDp)

                If dblIdAd <= 0 Then

                    dblIdAd = 0.001

                Else
                    dblIdAd = Math.Sqrt(dblIdAd)

                End If

                ' Half of the difference between the segment length and dblIdAd.
                dblApAs = (dblssRadius - dblIdAd) / 2.0#

                ' dblPSD is two thirds of the setback plus 0.25, but never less than dblApAs +
                ' 1/6.
                dblPSD = 2 * RlvWeirSBFt / 3.0# + 0.25

                If dblPSD < dblApAs + 1 / 6 Then
                    dblPSD = dblApAs + 1 / 6

                End If

                ' dblVar is the top chord in feet less 2·dblPSD on both sides. dblLCoor is the
                ' slope that rises by 2·setback over the width change from dblVar to dblIdAd.
                dblVar = .TopChordLgtM / Me._unitConverter.MtoFtCFac - 2 * dblPSD

                dblLCoor = 2 * RlvWeirSBFt / (dblIdAd - dblVar)

                ' dblHSTrue is the signed offset of the setback line from the tower centre,
                ' negative when the line is short of the centre.
                dblHSTrue = .TopWdtFt + RlvWeirSBFt - TwrDiaFt / 2.0#

                ' The larger root of a·x² + b·x + c, with a = 1 + m², b = dblIdAd·m − 2H and c =
                ' H² − (D² − dblIdAd²)/4. The root gives dblRWAngle.
                dblxDist = 1.0# + dblLCoor * dblLCoor
                dblSideFLgt1 = dblIdAd * dblLCoor - 2.0# * dblHSTrue
                dblPrfS1 = dblHSTrue * dblHSTrue - (TwrDiaFt ^ 2.0# - dblIdAd ^ 2.0#) / 4.0#

                dblRWAngle = (-dblSideFLgt1 + Math.Sqrt(dblSideFLgt1 * dblSideFLgt1 - 4 * dblxDist * dblPrfS1)) / (2 * dblxDist)

                ' Gross area is the segment less a trapezoid (setback × mean of dblVar and
                ' dblIdAd) and a dblApAs × dblRWAngle strip.
                dblDcA = dblcDP - (RlvWeirSBFt * (dblVar + dblIdAd) / 2.0# + dblApAs * dblRWAngle)
                .SetTopGrossArea = dblDcA * Me._unitConverter.M2toFt2CFac

                'calculate line of collapsed weir
                dblRWLgt = 2.0# * dblRWAngle * dblLCoor + dblIdAd
                ' The projected line of the collapsed weir is capped at 1.25 times the top chord.
                dblMaxLgt = 1.25 * .TopChordLgtM / Me._unitConverter.MtoFtCFac

                If dblRWLgt > dblMaxLgt Then

                    dblRWLgt = dblMaxLgt

                End If

                FirstPanel2.WeirPrjLgtFt = dblRWLgt

                ' sin(atan m) = m/sqrt(1 + m²). Dividing the projected length by it gives the
                ' slanted length, which is added to the straight part dblVar.
                dblSinAng = Math.Sin(Math.Atan(dblLCoor))

                'total weir length
                dblWeirLgt = dblVar + (2 * RlvWeirSBFt + dblRWLgt - dblIdAd) / dblSinAng

                ' The total weir length is capped at the tower diameter before it is stored in the
                ' downcomer.
                If dblWeirLgt > Me.TwrDiaFt Then
                    dblWeirLgt = Me.TwrDiaFt
                End If

                .SetTopWeirLgt = dblWeirLgt * Me._unitConverter.MtoFtCFac

            End With

        End Sub

#End Region

    End Class
End Namespace
