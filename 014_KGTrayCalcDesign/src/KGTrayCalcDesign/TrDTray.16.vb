' Handles panel events for a tray design form and estimates how many valves or holes fit on each
' panel's active area. Units, reset and geometry events from the six panel controls all end in a
' call to PropagateDesignChange or TrayGeomCalc. Reset events first zero the stored flows, and
' geometry events from the second and third panels first zero one flow when every flow in a set is
' flagged. ComputeHoleCount estimates a per-path total from average path width and length, and
' hands off to CountHolesPerRow when unit counts are new and the active area isn't flagged.
' CountHolesPerRow and CountCapsAndBalance walk the rows across the flow path and size each row
' from the chord given by _trayFunc.SgmLgtCalc; CountCapsAndBalance stores per-row counts in
' CapsInRow and ValidateCapsInRows reruns it when those counts don't add up to Units.
Option Strict Off
Option Explicit On

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' A units change on any of the six panels triggers the same propagation call with identical
    ''' arguments, so each handler here differs only in which panel event it listens to.
    ''' </summary>
    Private Sub RefreshTrayOne() Handles FirstPanel2.UnitsUpdate
        PropagateDesignChange(0, 1, False, False)
    End Sub

    Private Sub RefreshTrayTwo() Handles SecondPanel2.UnitsUpdate
        PropagateDesignChange(0, 1, False, False)
    End Sub

    Private Sub RefreshTrayThree() Handles ThirdPanel2.UnitsUpdate
        PropagateDesignChange(0, 1, False, False)
    End Sub

    Private Sub RefreshTrayFour() Handles FourthPanel2.UnitsUpdate
        PropagateDesignChange(0, 1, False, False)
    End Sub

    Private Sub RefreshTrayFive() Handles FifthPanel2.UnitsUpdate
        PropagateDesignChange(0, 1, False, False)
    End Sub

    Private Sub RefreshTraySix() Handles SixthPanel2.UnitsUpdate
        PropagateDesignChange(0, 1, False, False)
    End Sub

    ''' <summary>
    ''' A distribution reset on any panel wipes every stored flow before the geometry is
    ''' recalculated, so the recalculation starts from no entered flows.
    ''' </summary>
    Private Sub ClearFlowsAndRecalcOne() Handles FirstPanel2.ResetDistribution
        ClearPanelFlows()
        TrayGeomCalc(1, False, False)
    End Sub

    Private Sub ClearFlowsAndRecalcTwo() Handles SecondPanel2.ResetDistribution
        ClearPanelFlows()
        TrayGeomCalc(1, False, False)
    End Sub

    Private Sub ClearFlowsAndRecalcThree() Handles ThirdPanel2.ResetDistribution
        ClearPanelFlows()
        TrayGeomCalc(1, False, False)
    End Sub

    Private Sub ClearFlowsAndRecalcFour() Handles FourthPanel2.ResetDistribution
        ClearPanelFlows()
        TrayGeomCalc(1, False, False)
    End Sub

    Private Sub ClearFlowsAndRecalcFive() Handles FifthPanel2.ResetDistribution
        ClearPanelFlows()
        TrayGeomCalc(1, False, False)
    End Sub

    Private Sub ClearFlowsAndRecalcSix() Handles SixthPanel2.ResetDistribution
        ClearPanelFlows()
        TrayGeomCalc(1, False, False)
    End Sub

    ''' <summary>
    ''' Liquid flows are zeroed on the first three panels only, while vapor flows are zeroed on all
    ''' six.
    ''' </summary>
    Private Sub ClearPanelFlows()
        FirstPanel2.rtLiqFlow = 0
        SecondPanel2.rtLiqFlow = 0
        ThirdPanel2.rtLiqFlow = 0
        FirstPanel2.rtVapFlow = 0
        SecondPanel2.rtVapFlow = 0
        ThirdPanel2.rtVapFlow = 0
        FourthPanel2.rtVapFlow = 0
        FifthPanel2.rtVapFlow = 0
        SixthPanel2.rtVapFlow = 0
    End Sub

    ''' <summary>
    ''' Geometry updates from panels one, four, five and six go straight to TrayGeomCalc; panels two
    ''' and three adjust flows first.
    ''' </summary>
    Private Sub RecalcGeometry() Handles FirstPanel2.TrayGeomUpdate
        TrayGeomCalc(1, False, False)
    End Sub

    '********************************
    '* Specific Event Handlers
    '*********************************
    Private Sub ApplyFourPanelFlowLimits() Handles SecondPanel2.TrayGeomUpdate
        ' Only a four-panel tray is checked: when both the first and second panels have a flagged
        ' liquid (or vapor) flow, the first panel's value is zeroed. Both vapor branches apply the
        ' same rule.
        Dim ct As Short
        If _panelCount = 4 Then
            'Check to see if enough flows have been inserted
            ct = 0
            If FirstPanel.isrtLiqFlowF Then ct += 1
            If SecondPanel.isrtLiqFlowF Then ct += 1
            If ct = 2 Then FirstPanel.rtLiqFlow = 0
            If isVapTunnel Then
                ct = 0
                If FirstPanel.isrtVapFlowF Then ct += 1
                If SecondPanel.isrtVapFlowF Then ct += 1
                If ct = 2 Then FirstPanel.rtVapFlow = 0
            Else
                ct = 0
                If FirstPanel.isrtVapFlowF Then ct += 1
                If SecondPanel.isrtVapFlowF Then ct += 1
                If ct = 2 Then FirstPanel.rtVapFlow = 0
            End If
        End If
        TrayGeomCalc(1, False, False) 'Do not want to reset
    End Sub
    '******* Third Panel
    Private Sub ApplyThreeAndSixPanelFlowLimits() Handles ThirdPanel2.TrayGeomUpdate
        ' For three panels, a flow is zeroed only when all three panels flag it (ct > 2). For
        ' example, liquid flagged on panels 1, 2 and 3 gives ct = 3, so SecondPanel.rtLiqFlow
        ' becomes 0.
        Dim ct As Short
        If _panelCount = 3 Then
            'Check to see if enough flows have been inserted
            ct = 0
            If FirstPanel.isrtLiqFlowF Then ct += 1
            If SecondPanel.isrtLiqFlowF Then ct += 1
            If ThirdPanel.isrtLiqFlowF Then ct += 1
            If ct > 2 Then SecondPanel.rtLiqFlow = 0
            If isVapTunnel Then
                ct = 0
                If FirstPanel.isrtVapFlowF Then ct += 1
                If SecondPanel.isrtVapFlowF Then ct += 1
                If ThirdPanel.isrtVapFlowF Then ct += 1
                If ct > 2 Then SecondPanel.rtVapFlow = 0
            Else
                ct = 0
                If FirstPanel.isrtVapFlowF Then ct += 1
                If SecondPanel.isrtVapFlowF Then ct += 1
                If ThirdPanel.isrtVapFlowF Then ct += 1
                If ct > 2 Then SecondPanel.rtVapFlow = 0
            End If
        End If
        ' A six-panel tray applies the same all-three rule to the first three panels for both
        ' liquid and vapor.
        If _panelCount = 6 Then
            ct = 0
            If FirstPanel.isrtLiqFlowF Then ct += 1
            If SecondPanel.isrtLiqFlowF Then ct += 1
            If ThirdPanel.isrtLiqFlowF Then ct += 1
            If ct = 3 Then SecondPanel.rtLiqFlow = 0
            ct = 0
            If FirstPanel.isrtVapFlowF Then ct += 1
            If SecondPanel.isrtVapFlowF Then ct += 1
            If ThirdPanel.isrtVapFlowF Then ct += 1
            If ct > 2 Then SecondPanel.rtVapFlow = 0
            ' With a vapor tunnel, panels three to five form a second vapor set, and the fourth
            ' panel's vapor flow is zeroed when all three are flagged.
            If isVapTunnel Then
                ct = 0
                If ThirdPanel.isrtVapFlowF Then ct += 1
                If FourthPanel.isrtVapFlowF Then ct += 1
                If FifthPanel.isrtVapFlowF Then ct += 1
                If ct > 2 Then FourthPanel.rtVapFlow = 0
            End If
        End If
        TrayGeomCalc(1, False, False) 'Don't want to reset everything
    End Sub

    Private Sub RecalcGeometryTwo() Handles FourthPanel2.TrayGeomUpdate
        TrayGeomCalc(1, False, False)
    End Sub

    Private Sub RecalcGeometryThree() Handles FifthPanel2.TrayGeomUpdate
        TrayGeomCalc(1, False, False)
    End Sub

    Private Sub RecalcGeometryFour() Handles SixthPanel2.TrayGeomUpdate
        TrayGeomCalc(1, False, False)
    End Sub

    ''' <summary>
    ''' Returns the hole or valve count for one flow path of a panel. The path's average width is
    ''' cut by edge and cap allowances and divided by one pitch, its length by the other, and the
    ''' two are multiplied. When intPath is 0 the result keeps its fractions; when intPath is
    ''' positive every count is rounded to whole or half rows and the total is at least 1.
    ''' </summary>
    Private Function ComputeHoleCount(ByVal intPath As Short,
                                      ByVal StandHoleRingDiam As Double,
                                      ByRef adjactArea As KGTrayObjects.Panel) As Double
        Dim hrows, actHoleCt, totHoleWthAc As Double
        Dim PathTotHoles As Double
        Dim Apathwdt, PlateWdt, MaxChord As Double
        Dim LatDownCmrWdt As Double
        Dim ChordTrim As Double
        Dim PathLgtIn, PathAreaIN, ActArea As Double
        Dim RingAdj, CapODadj As Double
        Dim FFDis, SFDis As Double

        ' Before the active area is flagged, the pitch fields may be unset, so a zero base pitch
        ' is derived from the row pitch (3.0 / 0.866 ≈ 3.464) and the row-by-row count is used.
        If isNewUnitCount And Not adjactArea.isActiveAreaF Then
            'These values may not have been set yet
            If adjactArea.BasePitchIn = 0 Then adjactArea.BasePitchIn = adjactArea.RowPitchIn / 0.866
            Return CountHolesPerRow(intPath, adjactArea.RowPitchIn, adjactArea.BasePitchIn, adjactArea)
        End If
        With adjactArea
            ' Length and area come in feet and square feet and are converted to inches (x12) and
            ' square inches (x144).
            PathLgtIn = .FlowPathLgtFt * 12.0#
            PathAreaIN = .GrossActiveAreaSqFt * 144.0#
            ' For these tray types, a positive BubbleProm means the bubble-promoter strip is
            ' removed from both path length and path area.
            If (isSFrType3or4Trays Or FirstDowncomer.isSFTrays3T Or isSFrType1Trays) And .BubbleProm > 0 Then
                PathLgtIn = PathLgtIn - .BPromLgtIn
                PathAreaIN = PathAreaIN - .ActiveAreaBPromSqFt * 144.0#
            End If
            LatDownCmrWdt = 8.5 'needs to be reduced for chords outside of an LDC
            ' Picks the two hole spacings (FFDis, SFDis) and the cap clearance CapODadj for the
            ' valve family. Type 9 takes 65/84 of the ring diameter as the first spacing, other
            ' valves in this group take 0.5 and 1.732051 times it, and the remaining types use a
            ' fixed 2.5 first spacing.
            If (intValveTypeNum = 11 Or isMiniValve() Or isDualflowTray) Then
                If intValveTypeNum = 9 Then
                    'Springband
                    FFDis = StandHoleRingDiam * 65 / 84
                    SFDis = StandHoleRingDiam
                    CapODadj = 2.9375 - FFDis
                    If CapODadj < HoleDiaIn Then CapODadj = HoleDiaIn
                Else
                    FFDis = 0.5 * StandHoleRingDiam
                    SFDis = 1.732051 * StandHoleRingDiam
                    If intValveTypeNum = 11 Then
                        CapODadj = 2.125 + HoleDiaIn * 0.25 - FFDis
                    Else
                        'Mini Square and 152
                        CapODadj = 2.9375 - FFDis
                        ' The cap clearance never drops below the hole diameter.
                        If CapODadj < HoleDiaIn Then CapODadj = HoleDiaIn
                        LatDownCmrWdt = 7 - HoleDiaIn
                    End If
                End If

            ElseIf HasBiFraction Then
                'Squares have same value
                FFDis = StandHoleRingDiam
                SFDis = StandHoleRingDiam
                CapODadj = 2.9375 - StandHoleRingDiam
                LatDownCmrWdt = 7 - HoleDiaIn
            Else
                ' Valves outside the square and bi-fraction groups get a fixed clearance that
                ' depends only on tray thickness, with 0.14 in as the cut-off.
                FFDis = 2.5
                SFDis = StandHoleRingDiam
                If TrayThkIn < 0.14 Then
                    CapODadj = 1.75
                Else
                    CapODadj = 2.1
                End If
            End If
            ' The second spacing is written back to the panel, so later row-by-row counts use the
            ' same base pitch.
            .BasePitchIn = SFDis
            ' RingAdj is the clearance at the ring edge and ActArea the clearance at the ledge
            ' edge. Each starts at the diameter factor and grows by however much the ring or ledge
            ' width exceeds a reference, which is 2.84 in for type 9 and half the hole diameter
            ' otherwise. For example, with a 0.5 in hole and a 1.5 in ring, RingAdj grows by 1.25.
            RingAdj = GetDiameterFactor()
            ActArea = RingAdj
            If intValveTypeNum = 9 Then
                'Springband
                If RingWdtIn > 2.84 Then RingAdj = RingAdj + RingWdtIn - 2.84
                If SupportLedgeWidthIn > 2.84 Then ActArea = ActArea + SupportLedgeWidthIn - 2.84
            Else
                If RingWdtIn > HoleDiaIn * 0.5 Then RingAdj = RingAdj + RingWdtIn - HoleDiaIn * 0.5
                If SupportLedgeWidthIn > HoleDiaIn * 0.5 Then ActArea = ActArea + SupportLedgeWidthIn - HoleDiaIn * 0.5
            End If

            ' Without ledge support both edges sit on the ring, so both take the ring clearance.
            If Not _isLedgeSupported Then ActArea = RingAdj

            ChordTrim = 0
            ' Paths longer than 60 in lose a further 3 in on the trimmed rows (actHoleCt).
            If PathLgtIn > 60 Then ChordTrim = 3
            ' Average path width is area divided by length, less both edge clearances. For
            ' example, 3600 sq in over 60 in gives 60 in before clearances.
            Apathwdt = PathAreaIN / PathLgtIn - RingAdj - ActArea
            ' Plate width is the longer of the panel's two chords converted to inches. A single
            ' panel, or a type-2 panel on a three-panel tray, uses the full tower diameter
            ' instead. Ring and ledge widths are then taken off.
            PlateWdt = .Chord1Lgt / _unitConverter.MtoInCFac
            If PlateWdt < .Chord2Lgt / _unitConverter.MtoInCFac Then PlateWdt = .Chord2Lgt / _unitConverter.MtoInCFac
            If _panelCount = 1 Then PlateWdt = TwrDiaIn
            If _panelCount = 3 And .intType = 2 Then PlateWdt = TwrDiaIn
            If _isLedgeSupported Then
                PlateWdt = PlateWdt - RingWdtIn - SupportLedgeWidthIn
            Else

                PlateWdt = PlateWdt - 2 * RingWdtIn
            End If
            'fix manway offset
            MaxChord = PlateWdt / ManholeDiaIn - 0.5
            ' For whole-number paths, the manway count is rounded down and then bumped to the next
            ' even number. For example, 100 in / 18 in = 5.55 gives 5, which is odd, so it becomes
            ' 6. In every case the count is at least 2, and it is exactly 2 when the path is
            ' shorter than one manway.
            If intPath > 0 Then
                MaxChord = Fix(PlateWdt / ManholeDiaIn + 0.001)
                If MaxChord > 2 * Fix(MaxChord / 2#) + 0.1 Then MaxChord += 1
            End If
            If MaxChord < 0 Then MaxChord = 0
            If MaxChord < 2 Then MaxChord = 2
            If PathLgtIn < ManholeDiaIn Then MaxChord = 2

            ' Type 9 counts along the path length by the first spacing and across the width by the
            ' second. Other types do the reverse and add one hole for the starting position.
            If intValveTypeNum = 9 Then
                'Springband
                totHoleWthAc = Math.Floor((PathLgtIn - LatDownCmrWdt - 2.84) / FFDis + 0.5)
                hrows = (Apathwdt - RingAdj - ActArea - CapODadj * MaxChord) / SFDis
                actHoleCt = (Apathwdt - RingAdj - ActArea - CapODadj * MaxChord - ChordTrim) / SFDis
            Else
                totHoleWthAc = 1 + (Apathwdt - HoleDiaIn - CapODadj * MaxChord) / FFDis
                hrows = 1 + (PathLgtIn - LatDownCmrWdt - HoleDiaIn) / SFDis
                actHoleCt = 1 + (PathLgtIn - LatDownCmrWdt - HoleDiaIn - ChordTrim) / SFDis
            End If
            ' Counts are snapped: a fractional part above 0.2 becomes a half row. For example,
            ' hrows 7.35 becomes 7 and then 7.5. PlateWdt is reused here only as a scratch
            ' remainder.
            If intPath > 0 Then
                totHoleWthAc = Fix(totHoleWthAc + 0.25)
                PlateWdt = hrows
                hrows = Fix(hrows + 0.1)
                PlateWdt = PlateWdt - hrows
                If PlateWdt > 0.2 Then hrows += 0.5
                PlateWdt = actHoleCt
                actHoleCt = Fix(actHoleCt + 0.1)
                PlateWdt = PlateWdt - actHoleCt
                If PlateWdt > 0.2 Then actHoleCt += 0.5
            End If
        End With

        ' Five rows use the trimmed count actHoleCt and the rest use hrows. For example, (20 - 5)
        ' * 10 + 5 * 9.5 = 197.5, which rounds to 198 when intPath > 0.
        PathTotHoles = (totHoleWthAc - 5) * hrows + 5 * actHoleCt
        If intPath > 0 Then
            PathTotHoles = Fix(PathTotHoles + 0.5)
            If PathTotHoles < 1 Then PathTotHoles = 1 'need at least 1
        End If
        Return PathTotHoles
    End Function

    ''' <summary>
    ''' Returns the path length left for rows, divided by the panel's row count, which is the
    ''' spacing between rows. It uses the same length and bubble-promoter adjustment as the hole
    ''' counts.
    ''' </summary>
    Private Function CalcRowLength(ByRef adjactArea As KGTrayObjects.Panel) As Double
        Dim PathLgtIn, apathWdt, LatDownCmrWdt, TotHoles As Double

        With adjactArea
            PathLgtIn = .FlowPathLgtFt * 12
            If (isSFrType3or4Trays Or FirstDowncomer.isSFTrays3T Or isSFrType1Trays) And .BubbleProm > 0 Then
                ' Since BubbleProm is positive in this branch, the product and quotient cancel,
                ' leaving BPromLgtIn subtracted.
                PathLgtIn = PathLgtIn - .BPromLgtIn * .BubbleProm / .BubbleProm
            End If
            LatDownCmrWdt = 8.5
            If (intValveTypeNum = 11 Or isMiniValve() Or isDualflowTray) Then
                If intValveTypeNum = 9 Then
                    LatDownCmrWdt = 8.5
                Else
                    LatDownCmrWdt = 7 - HoleDiaIn
                End If
            ElseIf HasBiFraction Then
                LatDownCmrWdt = 7 - HoleDiaIn
            End If
            If intValveTypeNum = 9 Then
                apathWdt = PathLgtIn - LatDownCmrWdt - 2.84
            Else
                apathWdt = PathLgtIn - LatDownCmrWdt - HoleDiaIn
            End If

            ' A zero NoOfRowsPerPath makes this a division by zero in Double arithmetic, giving
            ' infinity rather than an exception.
            TotHoles = apathWdt / .NoOfRowsPerPath
        End With

        Return TotHoles
    End Function

    ''' <summary>
    ''' Counts holes row by row across the path and returns the total. The row count comes from the
    ''' path width and RowPtch, or from a user-fixed NoOfRowsPerPath, in which case RowPitchIn is
    ''' recomputed. Each row's chord length sets how many holes at BasePtch fit. ipath 0 gives a
    ''' fractional estimate, and a positive ipath counts whole holes.
    ''' </summary>
    Private Function CountHolesPerRow(ByVal ipath As Short,
                                      ByVal RowPtch As Double,
                                      ByVal BasePtch As Double,
                                      ByRef adjactArea As KGTrayObjects.Panel) As Double
        Dim CapODadj As Double
        Dim latDownCmrWdt As Double
        Dim pitchrows, row As Short
        Dim sgCt As Double
        Dim newDCBottomY, PathLgth, PathWdt, FPLWLCount As Double
        Dim RingCapODa, SpecialLedgeWdt, actAreaCapODa, secactPathWdt As Double
        Dim cntchrds As Boolean
        Dim RingArea As Double
        Dim TotalHoleCt As Double
        Dim arcLgt As Double

        With adjactArea
            PathLgth = .FlowPathLgtFt * 12
            If (isSFrType3or4Trays Or FirstDowncomer.isSFTrays3T Or isSFrType1Trays) And .BubbleProm > 0 Then
                PathLgth = PathLgth - .BPromLgtIn * .BubbleProm / .BubbleProm
            End If
            latDownCmrWdt = 8.5
            ' Square-pitched types take their cap clearance from the row pitch. Other valves in
            ' this group use 2.9375 less the row pitch, never below the hole diameter.
            If (intValveTypeNum = 11 Or isMiniValve() Or isDualflowTray) Then
                If intValveTypeNum = 11 Or isDualflowTray Then
                    'Squares
                    CapODadj = 2.125 + HoleDiaIn * 0.25 - RowPtch
                Else
                    CapODadj = 2.9375 - RowPtch
                    If CapODadj < HoleDiaIn Then CapODadj = HoleDiaIn

                    If intValveTypeNum = 9 Then latDownCmrWdt = 8.5 Else latDownCmrWdt = 7 - HoleDiaIn
                End If

            ElseIf HasBiFraction Then
                CapODadj = 2.9375 - BasePtch
                latDownCmrWdt = 7 - HoleDiaIn
            Else
                If TrayThkIn < 0.14 Then
                    CapODadj = 1.75
                Else
                    CapODadj = 2.1
                End If
            End If

            RingCapODa = GetDiameterFactor()
            SpecialLedgeWdt = RingCapODa
            ' The usable width subtracts the downcomer allowance and either 2.84 in (type 9) or
            ' one hole diameter.
            If intValveTypeNum = 9 Then
                'Springband
                RingCapODa = RingCapODa + RingWdtIn - 2.84
                SpecialLedgeWdt = SpecialLedgeWdt + SupportLedgeWidthIn - 2.84
                PathWdt = PathLgth - latDownCmrWdt - 2.84
                TotalHoleCt = Math.Floor((PathWdt / RowPtch + 0.5))

            Else
                RingCapODa = RingCapODa + RingWdtIn - HoleDiaIn * 0.5
                SpecialLedgeWdt = SpecialLedgeWdt + SupportLedgeWidthIn - HoleDiaIn * 0.5
                PathWdt = PathLgth - latDownCmrWdt - HoleDiaIn
                ' Non-type-9 paths add one row for the first position. For example, 40 in / 3 in =
                ' 13.33, plus 1.05, floors to 14 rows, while type 9 rounds to 13.
                TotalHoleCt = Math.Floor((PathWdt / RowPtch + 1.05))
            End If
            ' A user-fixed row count wins and the row pitch is recalculated from it; otherwise the
            ' computed count is stored on the panel.
            If .isNoOfRowsPerPathF Then
                TotalHoleCt = .NoOfRowsPerPath
                .RowPitchIn = PathWdt / TotalHoleCt
            Else
                .SetNoOfRowsPerPath = TotalHoleCt
            End If

            ' Rows are spaced evenly over PathWdt and centred on the full path length. For
            ' example, a 48 in path with 14 rows at 40/14 ≈ 2.857 in starts about 5.43 in past the
            ' downcomer edge.
            secactPathWdt = PathWdt / TotalHoleCt
            'Find end point of Downcomer
            newDCBottomY = .EtoWDistM / _unitConverter.MtoInCFac
            newDCBottomY += (PathLgth - (TotalHoleCt - 1) * secactPathWdt) / 2.0#
            ' The fractional estimate starts with half a hole per row; whole counts start from
            ' zero.
            If ipath = 0 Then
                FPLWLCount = TotalHoleCt / 2
            Else
                FPLWLCount = 0
            End If
            ' On a ledge-supported tray with a wall distance, each row's full chord is used, less
            ' the ring clearance on one side and the ledge clearance on the other.
            If _isLedgeSupported And WallDistanceM > 0 Then
                For pitchrows = 1 To TotalHoleCt
                    'Do the side seg first
                    arcLgt = _trayFunc.SgmLgtCalc(TwrDiaIn, newDCBottomY, WallDistanceActM / _unitConverter.MtoInCFac) - RingCapODa - SpecialLedgeWdt
                    ' The manway count per row follows the same even rounding as ComputeHoleCount,
                    ' with a minimum of 1 here.
                    sgCt = arcLgt / ManholeDiaIn - 0.5
                    If ipath > 0 Then
                        sgCt = Fix(arcLgt / ManholeDiaIn + 0.001)
                        If sgCt > 2 * Fix(sgCt / 2.0#) + 0.1 Then sgCt += 1
                    End If
                    If sgCt < 1 Then sgCt = 1 'need at least 1
                    If PathLgth < ManholeDiaIn Then sgCt = 2
                    If intValveTypeNum = 9 Then
                        'Springband
                        arcLgt = arcLgt
                    Else
                        ' Non-type-9 rows give up half a cap clearance per manway.
                        arcLgt = arcLgt - CapODadj * sgCt / 2.0#
                    End If
                    'figure out the hole layout
                    If ipath > 0 Then
                        ' Steps from a half hole in by BasePtch while the position stays within
                        ' arcLgt + 0.2. For example, with arcLgt 20, BasePtch 3 and a 1 in hole,
                        ' positions run 0.5 through 18.5, giving 7 holes.
                        RingArea = 1
                        actAreaCapODa = HoleDiaIn / 2.0#
                        cntchrds = False
                        For row = 1 To 1000
                            actAreaCapODa = actAreaCapODa + BasePtch
                            If actAreaCapODa > arcLgt + 0.2 Then Exit For
                            RingArea = RingArea + 1
                        Next row
                    Else
                        RingArea = arcLgt / BasePtch
                    End If

                    If intValveTypeNum = 9 Then
                        ' Type 9 drops one hole per manway from each row.
                        FPLWLCount = FPLWLCount + RingArea - sgCt
                    Else
                        FPLWLCount = FPLWLCount + RingArea
                    End If

                    newDCBottomY = newDCBottomY + secactPathWdt
                Next pitchrows

            Else
                'Draw a chord row with squarepitched holes Starts and ends on the edge of the active area
                cntchrds = True
                ' Otherwise the half chord is used on each side, and every step adds a mirrored
                ' pair of holes. The manway count has a minimum of 2.
                For pitchrows = 1 To TotalHoleCt
                    arcLgt = _trayFunc.SgmLgtCalc(TwrDiaIn, newDCBottomY, WallDistanceActM / _unitConverter.MtoInCFac) / 2.0# - RingCapODa
                    sgCt = arcLgt * 2 / ManholeDiaIn - 0.5
                    If ipath > 0 Then
                        sgCt = Fix(arcLgt * 2 / ManholeDiaIn + 0.001)
                        If sgCt > 2 * Fix(sgCt / 2.0#) + 0.1 Then sgCt += 1
                    End If
                    If sgCt < 2 Then sgCt = 2
                    If PathLgth < ManholeDiaIn Then sgCt = 2
                    If intValveTypeNum = 9 Then
                        arcLgt = arcLgt
                    Else
                        arcLgt = arcLgt - CapODadj * sgCt / 2.0#
                    End If
                    'figure out the hole layout
                    If ipath > 0 Then
                        ' Square pitch always starts with a centre hole. Staggered rows alternate
                        ' between a centre hole and an offset pair, and the pair is counted only
                        ' if it fits within the half chord.
                        If isSquarePitch Then
                            RingArea = 1
                            actAreaCapODa = HoleDiaIn / 2.0#
                        Else
                            If cntchrds Then
                                'NEW CHORD ROW
                                RingArea = 1
                                actAreaCapODa = HoleDiaIn / 2.0#
                                cntchrds = False
                            Else
                                RingArea = 0
                                actAreaCapODa = (BasePtch + HoleDiaIn) / 2.0#
                                If actAreaCapODa <= arcLgt Then RingArea = 2
                                cntchrds = True
                            End If
                        End If
                        For row = 1 To 1000
                            actAreaCapODa = actAreaCapODa + BasePtch
                            If actAreaCapODa > arcLgt + 0.2 Then Exit For
                            RingArea = RingArea + 2
                        Next row
                    Else
                        ' The fractional estimate doubles the half chord over the pitch.
                        RingArea = 2 * arcLgt / BasePtch
                    End If

                    If intValveTypeNum = 9 Then
                        FPLWLCount = FPLWLCount + RingArea - sgCt
                    Else
                        FPLWLCount = FPLWLCount + RingArea
                    End If

                    newDCBottomY = newDCBottomY + secactPathWdt
                Next pitchrows

            End If
            Return FPLWLCount
        End With

    End Function

    ''' <summary>
    ''' Builds the per-row cap counts for a panel, stores them in CapsInRow (indexed from 1) and
    ''' returns their sum. When ComputeCaps is set and a unit count is entered, the counts are
    ''' nudged one cap per row at a time toward that total.
    ''' </summary>
    Private Function CountCapsAndBalance(ByRef adjactArea As KGTrayObjects.Panel,
                                         ByVal ComputeCaps As Boolean) As Double
        Dim CumulHolesInRow, pitchrows, sgCt, row As Short
        Dim newDCBottomY, PathLgthIn, pitchCount As Double
        Dim ActiveRow As Boolean
        Dim RingArea, lChordOdLgt As Double
        With adjactArea
            ' Six inches and one cap diameter are taken off the path length, but never below one
            ' cap diameter.
            PathLgthIn = .FlowPathLgtFt * 12 - 6 - CapODIn
            If PathLgthIn < CapODIn Then PathLgthIn = CapODIn
            ' As in CountHolesPerRow, a fixed row count resets the row pitch; otherwise it is
            ' computed and stored.
            If .isNoOfRowsPerPathF Then
                pitchCount = .NoOfRowsPerPath
                .RowPitchIn = PathLgthIn / pitchCount
            Else
                pitchCount = Math.Floor(PathLgthIn / .RowPitchIn + 1.05)
                .SetNoOfRowsPerPath = pitchCount
            End If

            'Find end point of Downcomer
            newDCBottomY = .EtoWDistM / _unitConverter.MtoInCFac
            ' Rows are centred on the full path length, not the shortened PathLgthIn.
            newDCBottomY += (.FlowPathLgtFt * 12 - (pitchCount - 1) * .RowPitchIn) / 2.0#

            CumulHolesInRow = 0
            ActiveRow = True
            For pitchrows = 1 To pitchCount
                ' Half the chord, less the ring width and 1 in, bounds how far caps extend on each
                ' side.
                lChordOdLgt = _trayFunc.SgmLgtCalc(TwrDiaIn, newDCBottomY, WallDistanceActM / _unitConverter.MtoInCFac) / 2.0# - RingWdtIn - 1
                If isSquarePitch Then
                    sgCt = 1
                    RingArea = CapODIn / 2.0#
                Else
                    If ActiveRow Then
                        'NEW CHORD ROW
                        sgCt = 1
                        RingArea = CapODIn / 2.0#
                        ActiveRow = False
                    Else
                        sgCt = 0
                        RingArea = (.BasePitchIn + CapODIn) / 2.0#
                        If RingArea <= lChordOdLgt Then sgCt = 2
                        ActiveRow = True
                    End If
                End If
                ' Each step outward adds a mirrored pair, stopping once the next cap centre passes
                ' the half chord.
                For row = 1 To 1000
                    RingArea = RingArea + .BasePitchIn
                    If RingArea > lChordOdLgt Then Exit For
                    sgCt = sgCt + 2
                Next row

                CumulHolesInRow = CumulHolesInRow + sgCt
                .CapsInRow(pitchrows) = sgCt
                newDCBottomY = newDCBottomY + .RowPitchIn
            Next pitchrows

            'Adjust to Closed Active Area Holecount specified by user
            If ComputeCaps Then
                ' The target is the panel's Units, or the tray-level units on a one-pass tray,
                ' truncated after adding 0.01.
                If .isUnitsF Or (intPasses = 1 And isUnitsF) Then
                    sgCt = Fix(.Units + 0.01)
                    If CumulHolesInRow < sgCt Then
                        'Add holes
                        For row = 1 To 10 'Allow Iterative Shakeouts
                            ' Adds one cap per row in order, for up to 10 passes, returning as
                            ' soon as the total matches. For example, 5 rows with 47 caps and a
                            ' target of 50 adds to rows 1 to 3. Larger gaps return a total still
                            ' short of the target.
                            For pitchrows = 1 To pitchCount
                                .CapsInRow(pitchrows) = .CapsInRow(pitchrows) + 1
                                CumulHolesInRow = CumulHolesInRow + 1
                                If CumulHolesInRow = sgCt Then Return CumulHolesInRow
                            Next pitchrows
                        Next row
                    End If
                    If CumulHolesInRow > sgCt Then
                        For row = 1 To 10 'Allow Iterative Shakeouts
                            For pitchrows = 1 To pitchCount
                                ' Removal skips rows that are already empty, so no row goes
                                ' negative.
                                If .CapsInRow(pitchrows) > 0 Then
                                    .CapsInRow(pitchrows) = .CapsInRow(pitchrows) - 1
                                    CumulHolesInRow = CumulHolesInRow - 1
                                    If CumulHolesInRow = sgCt Then Return CumulHolesInRow
                                End If
                            Next pitchrows
                        Next row
                    End If

                End If
            End If

            Return CumulHolesInRow
        End With
    End Function

    ''' <summary>
    ''' Checks that the stored per-row cap counts add up to the panel's Units and rebuilds them with
    ''' balancing when they don't.
    ''' </summary>
    Private Sub ValidateCapsInRows(ByRef adjactArea As KGTrayObjects.Panel)
        Dim totroys, row, totUnits, holecount As Short

        With adjactArea
            totroys = .NoOfRowsPerPath
            ' Units is converted to Short, so a fractional value is rounded before the comparison.
            totUnits = .Units

            holecount = 0
            For row = 1 To totroys
                holecount += .CapsInRow(row)
            Next row

            If holecount = totUnits Then Exit Sub

            ' The rebuild also recomputes row count and pitch from geometry; its returned total is
            ' not used afterward.
            holecount = CountCapsAndBalance(adjactArea, True)
        End With
    End Sub
End Class
End Namespace
