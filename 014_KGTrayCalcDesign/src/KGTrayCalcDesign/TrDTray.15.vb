' Sizes one tray panel: it works out how many valves, caps or holes the panel carries and the open
' area, pitch and unit density that follow from that count. ApplyPanelDesign first settles which
' design input drives the panel. The candidates are a unit count, an open area, a percent open
' area, a unit density or a pitch, read from tray-level states, panel flags and tray-type
' defaults. It turns that input into a unit count, derives the other quantities from the count,
' and writes each result onto the passed Panel through its Set members. Panels on multi-pass trays
' can copy open area from FirstPanel2, SecondPanel2 or ThirdPanel2, so those must hold current
' values first. Problems are reported through _errorMessage, strDesignMsg and the DesignUpdate
' event rather than exceptions.
Option Strict Off
Option Explicit On
Imports KGTrayCalcDcm47.clHdlrs.clEvt
Imports KGTrayCalcDcm47.clHdlrs.clCltEvt
Imports KGTrayCalcDcm47.clHdlrs.clDsnEvt
Imports KGTrayCalcDcm47.clHdlrs
Imports KGTrayObjects47.CpObjs
Imports KGTrayObjects47
Imports KGTrayCalcDcm47.clpObj
Imports System.Math
Imports AlleRio47.aStds
Imports AlleRio47.aEngUnits.cConv
Imports KGTrayCalcWeepage47.clWpg
Imports KGTrayCalcFlood47.clFld
Imports KGTrayCalcPDrop47.clPresDrop

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Design Functions "

#Region " Other Functions "

#Region " Solve Panel for Closed-Loop "
    ''' <summary>
    ''' This subroutine does a sort of pseudo closed loop solution to find the units and open area of a panel.
    ''' </summary>
    ''' <param name="lngSide"></param>
    ''' <param name="plDn"></param>
    ''' <remarks></remarks>
    Private Sub ApplyPanelDesign(ByVal lngSide As Short, _
                        ByRef plDn As KGTrayObjects.Panel, _
                        Optional ByVal pblnDesignDcmOnly As Boolean = False)

        ' Xtdry and Ytdry are only passed through to _trayFunc.Iterate in the push-valve loop;
        ' this method never reads them itself.
        Dim Xtdry, Ytdry As Double
        Dim ActAreaBPromSqFt, NetActiveAreaSqFt, TotActiveAreaSqFt, CapDia, _
            PathLgtIn, WirLgtM, dblPushFrac, OATot, BPromUnitOpAreaFt2 As Double
        Dim blnOpenAreaF As Boolean
        Dim blnPctOpAreaF As Boolean
        Dim blnPitchF As Boolean
        Dim blnUnitsF As Boolean
        Dim blnUnitsDensF As Boolean
        ' Records that the panel's unit density has been assigned, so the fallback near the end,
        ' based on total active area, is skipped.
        Dim blnUnitsDensSet As Boolean = False
        Dim PPitch, PRowPitch, dblPtdM, dblASqFt, GMPitchTmp, n3, n5, pTmp3, _
            dblStep, DX, dblResid As Double
        Dim P, intIter As Short
        Dim T, n4, dblUpper, dblLower As Double
        ' Caps the push-valve iteration at 50 passes, so a search that never reports convergence
        ' still ends and keeps its last n4 and n5.
        Const cintMax As Short = 50

        ' Starts in unit-count mode whenever the first linked coverage holds a value; the
        ' non-sieve-jet path only ever sets this flag to True, so such a panel stays in unit mode
        ' even when pblnDesignDcmOnly is True.
        blnUnitsF = _pitchLinkedFirst.HasCoverage
        blnOpenAreaF = False
        blnPctOpAreaF = False
        blnUnitsDensF = False
        blnPitchF = False
        ' When the tray calculation is flagged invalid the panel is left exactly as it came in.
        If Not _isCalcValid Then
            Exit Sub
        End If
        With plDn
            'Find out which options for design have been chosen
            If _applySieveJetFactor Then
                ' Under the sieve-jet factor, SF type 3 trays get fixed values: 14 percent open
                ' area and a net rise of 0.005 divided by the length factor. Unit mode is switched
                ' off so that percent open area drives the count.
                If isSFrType3Trays Then
                    blnPctOpAreaF = True
                    .SetpctOpenArea = 14
                    .NetRiseIn = 0.005 / _unitConverter.MtoInCFac
                    blnUnitsF = False
                Else
                    ' Only valve types 9 and 7 take their net rise from NetRiseInches on this
                    ' path.
                    If intValveTypeNum = 9 Or intValveTypeNum = 7 Then
                        'NetRise is constant for all panels and rises from inlet to outlet side.
                        .NetRiseIn = NetRiseInches(plDn)
                    End If

                    If ispctOpenAreaF Then
                        blnPctOpAreaF = True
                        .SetpctOpenArea = pctOpenArea
                    End If
                    ' The tray-wide unit count is scaled by the panel's active-area ratio; e.g.
                    ' 400 units and a ratio of 0.25 give 100 units on this panel.
                    If _pitchLinkedFirst.HasCoverage Then
                        blnUnitsF = True
                        .SetUnits = _pitchLinkedFirst.CoverageValue * .rtActiveArea
                    End If
                    If _pitchLinkedSecond.HasCoverage Then
                        blnUnitsDensF = True
                        .SetUnitsDens = _pitchLinkedSecond.CoverageValue
                        blnUnitsDensSet = True
                    End If
                End If
            Else
                ' The panel is marked as Provalve for valve type 24 or a Flexipro tray.
                If intValveTypeNum = 24 Or isFlexiproTray Then
                    .isProvalve = True
                Else
                    .isProvalve = False
                End If
                ' Fixed valves need a net rise. Without one, message 3131 is stored and
                ' DesignUpdate is raised only when lngSide is 1. The method then exits before any
                ' sizing.
                If isFixedValves() Then
                    If isNetRiseF Then
                        .NetRiseIn = NetRiseInches(plDn)
                    Else
                        strDesignMsg = TrayCalcResources.StringTable.ReadString(3131)
                        blnDesignError = False
                        If lngSide = 1 Then
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub
                    End If
                End If
                ' Sieve trays clear the panel's base and row pitch locks, so the pitch logic below
                ' treats both as free.
                If isSieveTray Then
                    .isBasePitchF = False
                    .isRowPitchF = False
                End If
                If Not isBubbleCapTray Then
                    ' Competitor designs take the panel's share of the tray open area (tray open
                    ' area times the active-area ratio) and express it as a percent of the panel's
                    ' gross active area.
                    If isCompetitorDesign Then
                        .SetpctOpenArea = 100 * OpenAreaM2 * .rtActiveArea / .GrossActiveAreaM2
                        blnOpenAreaF = False
                        blnPctOpAreaF = True
                    Else
                        If isOpenAreaF Or .isOpenAreaF Then
                            blnOpenAreaF = True
                            .SetOpenAreaM2 = OpenAreaM2 * .rtActiveArea
                        End If
                        ' VB applies Not before And and And before Or, so the panel's own flag
                        ' still counts when pblnDesignDcmOnly is True; only the tray-level flag is
                        ' suppressed. The unit, density and pitch tests below follow the same
                        ' pattern.
                        If Not pblnDesignDcmOnly And ispctOpenAreaF Or .ispctOpenAreaF Then
                            blnPctOpAreaF = True
                            .SetpctOpenArea = _pitchStateB.CoverageValue
                        End If
                    End If
                End If
                If Not pblnDesignDcmOnly And isUnitsF Or .isUnitsF Then
                    blnUnitsF = True
                    .SetUnits = _pitchLinkedFirst.CoverageValue * .rtActiveArea
                End If
                If Not pblnDesignDcmOnly And isUnitsDensF Or .isUnitsDensF Then
                    blnUnitsDensF = True
                    .SetUnitsDens = _pitchLinkedSecond.CoverageValue
                    blnUnitsDensSet = True
                End If
                ' Pitch mode also starts when both base and row pitch are locked on the panel. If
                ' the panel has no global pitch flag of its own, it takes its base pitch, or else
                ' the row-pitch lock value.
                If Not pblnDesignDcmOnly And isPitchF Or .isPitchF Or .isBasePitchF And .isRowPitchF Then
                    blnPitchF = True
                    If Not .isPitchF Then
                        If .isBasePitchF Then
                            .SetGlobalPitch = .BasePitchM
                        Else
                            .SetGlobalPitch = _rowPitchLock.CoverageValue
                        End If
                    End If
                End If
                ' A row-pitch override is applied whatever design mode was chosen.
                If _rowPitchOverride.HasCoverage Then
                    .SetRowPitch = _rowPitchOverride.CoverageValue
                End If
                If isBubbleCapTray And isPitchF Then
                    .BasePitchIn = PitchIn
                End If
                ' When nothing is chosen and only the downcomer design is requested, SF type 3 or
                ' 4 trays fall back to percent open area and all others to the unit count already
                ' on the panel.
                If Not blnUnitsF And Not blnOpenAreaF And Not blnPctOpAreaF And Not blnPitchF Then
                    If pblnDesignDcmOnly Then
                        If isSFrType3or4Trays Then
                            blnPctOpAreaF = True
                        Else
                            blnUnitsF = True
                        End If
                    End If
                End If
            End If

            ' PPitch is a nominal base pitch used to count first-row push valves and as the
            ' starting value for SolveRowPitch. Sieve trays use 1.5 hole diameters, e.g. a 0.5 in
            ' hole gives 0.75.
            If isMiniValve() Then
                Select Case intValveTypeNum
                    Case 5
                        PPitch = 1.7323
                    Case 9
                        PPitch = 0.084 / _unitConverter.MtoInCFac
                    Case Else
                        PPitch = 1.9685
                End Select
            ElseIf isSieveTray Then
                PPitch = HoleDiaIn * 1.5
            Else
                PPitch = 3
            End If

            ' This total active area is the reference for the zero check, the percent-to-area
            ' conversions and the unit-density fallback.
            TotActiveAreaSqFt = .GrossActiveAreaSqFt * _unitConverter.M2toFt2CFac

            ' With no active area, the error text is stored and nothing else on the panel is
            ' computed.
            If TotActiveAreaSqFt = 0 Then
                'No active area available so cannot do any calculations
                _errorMessage = TrayCalcResources.StringTable.ReadString(3180)
                blnDesignError = False
            Else
                'Subtract out area taken up by bubble promoters.
                NetActiveAreaSqFt = TotActiveAreaSqFt
                ' Defaults for trays without promoters: no promoter open area and no push valves.
                .BPromOpenAreaFt2 = 0
                .isNoPush = True
                ' On SF tray types, promoters run along the inlet weir. A disc-type inlet
                ' downcomer (intType 1) gives the weir length from its top chord; other types use
                ' the bottom chord.
                If isSFrType3or4Trays Or DcmSide.isSFTrays3T Or DcmSide.isSFTraysWithMF Or isSFrType1Trays Then
                    If DcmIn(plDn, False).intType = 1 Then
                        'Disc Type get weir length on top
                        WirLgtM = DcmIn(plDn, False).TopChordLgtM
                    Else
                        'Donut Type get weir length on bottom
                        WirLgtM = DcmIn(plDn, True).BtmChordLgtM
                    End If

                    .intBubblePromotersType = intBubblePromotersType

                    ' Fix truncates the count; e.g. a 1.5 m weir gives 1500/46 = 32.6, so 32
                    ' promoters, or 1500/76 = 19.7, so 19 in the other layout.
                    If intBubblePromotersType = 0 Then
                        .SetBubbleProm = 0
                    ElseIf .intBubblePromType = 5 Then
                        '1.5x1.5 design
                        .SetBubbleProm = Fix(WirLgtM * 1000 / 46)
                    Else
                        '2x2 design
                        .SetBubbleProm = Fix(WirLgtM * 1000 / 76)
                    End If
                    CapDia = 0
                    'Open area of one bubble promoter hole
                    If .intBubblePromType = 5 Then
                        BPromUnitOpAreaFt2 = 0.00041424381766732286
                    Else
                        BPromUnitOpAreaFt2 = 0.0006847703924704726
                    End If
                    ' Promoter open area is promoters times holes per promoter times the open area
                    ' of one hole; e.g. 32 promoters with 4 holes each contribute 128 holes.
                    .BPromOpenAreaFt2 = .BubbleProm * .BPromHoles * BPromUnitOpAreaFt2

                    ' No first-row push valves are placed when promoters exist, or for SF 3T
                    ' trays, valve type 23, valve type 24 or Flexipro.
                    If .BubbleProm > 0 Or DcmSide.isSFTrays3T Or intValveTypeNum = 23 _
                        Or isFlexiproTray Or intValveTypeNum = 24 Then
                        .PushValves1stRow = 0
                    Else
                        ' Otherwise the first row is filled at PPitch across the inlet path, using
                        ' the bottom effective chord of FirstDowncomer for disc-type inlets.
                        If DcmIn(plDn, False).intType = 1 Then
                            PathLgtIn = FirstDowncomer.BtmEfChordLgtFt * 12
                        Else
                            PathLgtIn = WirLgtM / _unitConverter.MtoInCFac
                        End If
                        ' With a support ledge and a positive wall distance, one ring width plus
                        ' the ledge width is removed; otherwise two ring widths are. E.g. a 60 in
                        ' path, 1.5 in ring and 3 in pitch give Fix(57/3) = 19 push valves.
                        If _isLedgeSupported And WallDistanceM > 0 Then
                            .PushValves1stRow = Fix((PathLgtIn - RingWdtIn - SupportLedgeWidthIn) / PPitch)
                        Else
                            .PushValves1stRow = Fix((PathLgtIn - 2 * RingWdtIn) / PPitch)
                        End If
                    End If

                    ' Area blocked by promoters is count × length × a type-dependent factor × 2,
                    ' then divided by 25.4 and 144; e.g. 32 promoters of length 10 with factor 23
                    ' give 14720/25.4/144 ≈ 4.02.
                    If .intBubblePromType = 5 Then
                        ActAreaBPromSqFt = .BubbleProm * .BPromLgtIn * 23 * 2 / 25.4 / 144
                    Else
                        ActAreaBPromSqFt = .BubbleProm * .BPromLgtIn * 35.1 * 2 / 25.4 / 144
                    End If
                    .ActiveAreaBPromSqFt = ActAreaBPromSqFt
                    ' Net active area excludes the promoter area and is the base for the
                    ' unit-density conversions below.
                    NetActiveAreaSqFt = TotActiveAreaSqFt - ActAreaBPromSqFt * _unitConverter.M2toFt2CFac
                Else
                    .ActiveAreaBPromSqFt = 0
                End If

                ' Push valves are allowed on these SF trays except for valve type 23, and except
                ' for valve type 24 or Flexipro outside detail design.
                If isSFrType3or4Trays Or isSFTraysWithMFOr3T Or isSFrType1Trays Then
                    If intValveTypeNum = 23 Or Not isDetailDesign And _
                        (intValveTypeNum = 24 Or isFlexiproTray) Then
                        .isNoPush = True
                    Else
                        .isNoPush = False
                    End If
                End If
                ' Under-plate push valves exist only on SF trays with MF or 3T, and valve type 24
                ' and Flexipro get none.
                If isSFTraysWithMFOr3T Then
                    If intValveTypeNum = 24 Or isFlexiproTray Then
                        .SetPushValvesUnderPlate = 0  'You cannot push under the drain plate
                    Else
                        ' A fixed under-plate count sets the percent. Otherwise the percent, 12 by
                        ' default, sets the count: e.g. 12 percent of a plate area of 2 with 0.02
                        ' per valve gives Fix(0.24/0.02) = 12 valves.
                        If .isPushValvesUnderPlateF Then
                            .SetPctOpenAreaUnderPlate = 100 * .PushValvesUnderPlate * _
                            OpenAreaMFt2(intValveTypeNum, True) / (.PlateAreaM2 / _unitConverter.M2toFt2CFac)
                        Else
                            If Not (.isPctOpenAreaUnderPlateF) Then
                                .SetPctOpenAreaUnderPlate = 12
                            End If
                            .SetPushValvesUnderPlate = Fix(.PctOpenAreaUnderPlate * 0.01 * .PlateAreaM2 _
                            / _unitConverter.M2toFt2CFac / OpenAreaMFt2(intValveTypeNum, True))
                        End If
                        ' Under-plate open area follows from the final whole valve count, not from
                        ' the percent.
                        .OpenAreaUnderPlateM2 = .PushValvesUnderPlate * OpenAreaMFt2(intValveTypeNum, True) * _unitConverter.M2toFt2CFac
                    End If
                End If
                ' Baffle trays take the under-plate area from the unit count when units are fixed.
                ' Otherwise they use a fixed percent of gross active area, then the tray hole-area
                ' percent, and finally the unit count.
                If isBaffleTray Then
                    If .isUnitsF Then
                        .OpenAreaUnderPlateM2 = .Units * ValveHoleAreaM2 * _unitConverter.M2toFt2CFac
                    Else
                        If .isPctOpenAreaUnderPlateF Then
                            .OpenAreaUnderPlateM2 = .GrossActiveAreaM2 * .PctOpenAreaUnderPlate / 100
                        Else
                            If isPctHoleAreaF Then
                                .SetPctOpenAreaUnderPlate = PctHoleArea
                                .OpenAreaUnderPlateM2 = .GrossActiveAreaM2 * .PctOpenAreaUnderPlate / 100
                            Else
                                .OpenAreaUnderPlateM2 = .Units * ValveHoleAreaM2 * _unitConverter.M2toFt2CFac
                            End If
                        End If
                    End If
                    ' The percent is recomputed from the chosen area so the two values agree.
                    .SetPctOpenAreaUnderPlate = 100 * .OpenAreaUnderPlateM2 / .GrossActiveAreaM2
                    ' Tray units are split by passes. One pass keeps all units, and two passes
                    ' halve them except on disc-and-donut trays. Three and four passes share by
                    ' gross-area ratio, doubled for four. E.g. 400 units, a 25 ft² panel and 100
                    ' ft² tray area at four passes give 200. Other pass counts leave the units
                    ' unchanged.
                    Select Case intPasses
                        Case 1
                            .SetUnits = Units
                        Case 2
                            If isDiscAndDonutTray Then
                                .SetUnits = Units
                            Else
                                .SetUnits = Units / 2
                            End If
                        Case 3
                            .SetUnits = Units * .GrossActiveAreaSqFt / ActiveAreaSqFt
                        Case 4
                            .SetUnits = Units * 2 * .GrossActiveAreaSqFt / ActiveAreaSqFt
                    End Select
                End If

                ' The panel takes its plate height from the downcomer returned by DcmIn(plDn,
                ' False).
                .PlateHtM = DcmIn(plDn, False).PlateHtM

                ' Bubble caps start from the minimum pitch and row pitch; the global pitch comes
                ' from the minimum only when the tray pitch is not fixed.
                If isBubbleCapTray Then
                    PPitch = PitchMinIn
                    PRowPitch = RowPitchMinIn
                    If Not isPitchF Then
                        .SetGlobalPitch = PitchMinIn * _unitConverter.MtoInCFac
                        .BasePitchIn = PPitch
                    End If
                    ' With a fixed row count, the rows span the path less 6 in and one cap OD;
                    ' e.g. a 4 ft path, 3 in cap and 5 rows give (48-6-3)/4 = 9.75 in. Fewer than
                    ' 1.2 rows means a single row, which takes half the path and avoids dividing
                    ' by zero.
                    If .isNoOfRowsPerPathF Then
                        If Not .NoOfRowsPerPath < 1.2 Then
                            PRowPitch = (.FlowPathLgtFt * 12 - 6 - CapODIn) / (.NoOfRowsPerPath - 1)
                        Else
                            PRowPitch = (.FlowPathLgtFt * 12 / 2)
                        End If
                    End If
                    If Not _rowPitchOverride.HasCoverage Then
                        .SetRowPitch = PRowPitch * _unitConverter.MtoInCFac
                    End If
                    ' Bubble caps fall back to pitch mode when neither a unit count nor a density
                    ' was chosen.
                    If Not blnUnitsF And Not blnUnitsDensF Then
                        blnPitchF = True
                    End If
                Else
                    ' With no count, pitch or density chosen, tray-type defaults apply. Several
                    ' can be set together; percent open area then outranks pitch because it yields
                    ' a unit count first.
                    If Not blnUnitsF And Not blnPitchF And Not blnUnitsDensF Then
                        ' Sieve-jet trays flagged for maximum fraction default to 12 percent open
                        ' area unless a percent was already chosen.
                        If _applySieveJetFactor And isMaxFrac Then
                            If Not blnPctOpAreaF Then
                                .SetpctOpenArea = 12
                                blnPctOpAreaF = True
                            End If
                        Else
                            ' These valve types default to a 3 in pitch, converted by the length
                            ' factor.
                            If intValveTypeNum = 3 Or intValveTypeNum = 22 Or _
                                intValveTypeNum = 10 Or intValveTypeNum = 15 Or _
                                intValveTypeNum = 16 Or intValveTypeNum = 17 Or _
                                intValveTypeNum = 18 Then

                                .SetGlobalPitch = 3 * _unitConverter.MtoInCFac
                                blnPitchF = True
                            End If
                            ' Sieve-jet defaults: a 3 in pitch for the listed valve types, and 14
                            ' percent open area for mini valves and valve type 6. Sieve trays get
                            ' DefaultSievePctOpenArea when neither open area nor percent was
                            ' chosen.
                            If _applySieveJetFactor Then
                                If intValveTypeNum = 0 Or intValveTypeNum = 1 Or _
                                    intValveTypeNum = 24 Or intValveTypeNum = 25 Or _
                                    intValveTypeNum = 15 Or intValveTypeNum = 2 Then

                                    .SetGlobalPitch = 3 * _unitConverter.MtoInCFac
                                    blnPitchF = True
                                End If
                                If isMiniValve() Then
                                    If Not blnPctOpAreaF Then
                                        .SetpctOpenArea = 14
                                        blnPctOpAreaF = True
                                    End If
                                End If
                                If intValveTypeNum = 6 Then
                                    If Not blnPctOpAreaF Then
                                        .SetpctOpenArea = 14
                                        blnPctOpAreaF = True
                                    End If
                                End If

                                If isSieveTray Then
                                    If Not blnOpenAreaF And Not blnPctOpAreaF Then
                                        .SetpctOpenArea = DefaultSievePctOpenArea
                                        blnPctOpAreaF = True
                                    End If
                                End If
                            Else
                                ' Without the sieve-jet factor, mini valves default to pitch mode
                                ' at PPitch.
                                If isMiniValve() Then
                                    .SetGlobalPitch = PPitch * _unitConverter.MtoInCFac
                                    blnPitchF = True
                                End If

                                ' Valve type 11 estimates percent open area from the design load.
                                ' E.g. 20 CFS vapour, liquid 700 and vapour 7 kg/m³ give 20/√700 ≈
                                ' 0.756; over 10 ft² of active area that is 7.56 percent.
                                If intValveTypeNum = 11 Then
                                    If Not blnOpenAreaF And Not blnPctOpAreaF Then
                                        If Not isDesignSet Then
                                            If DesignLoad.LiqDensKgM3 > 0 And DesignLoad.VapDensKgM3 > 0 Then
                                                dblPtdM = DesignLoad.VapRateCFS / _
                                                    System.Math.Sqrt(7 * DesignLoad.LiqDensKgM3 / DesignLoad.VapDensKgM3)

                                                dblPtdM = 100 * dblPtdM / ActiveAreaSqFt

                                                ' The estimate is clamped to the range 5 to 20
                                                ' percent.
                                                If dblPtdM > 20 Then
                                                    dblPtdM = 20
                                                End If
                                                If dblPtdM < 5 Then
                                                    dblPtdM = 5
                                                End If
                                            Else
                                                ' Missing densities fall back to 10 percent.
                                                dblPtdM = 10
                                            End If
                                            .SetpctOpenArea = dblPtdM

                                            ' The tray-level percent is also written: always for
                                            ' intType 1 panels, otherwise only when the new value
                                            ' is lower than the stored one.
                                            If .intType = 1 Then
                                                SetpctOpenArea = dblPtdM
                                            Else
                                                If dblPtdM < _pitchStateB.CoverageValue Then
                                                    SetpctOpenArea = dblPtdM
                                                End If
                                            End If
                                        End If
                                        ' Percent mode is flagged even when isDesignSet skipped
                                        ' the estimate, so the panel's existing percent is used.
                                        blnPctOpAreaF = True
                                    End If
                                End If
                            End If
                        End If

                        ' Fixed-valve groups default to a unit density of 30 with a bi-fraction,
                        ' or GetMaxUnitsDensity otherwise, each divided by the area factor.
                        If IsFixedValveGroup Then
                            If HasBiFraction Then
                                .SetUnitsDens = 30 / _unitConverter.M2toFt2CFac
                            Else
                                .SetUnitsDens = GetMaxUnitsDensity() / _unitConverter.M2toFt2CFac
                            End If
                            blnUnitsDensF = True
                        End If
                    End If
                End If

                ' For fixed valves, a chosen unit count wins. The open-area flags are cleared, and
                ' the tray coverage states too unless only the downcomer is designed, so percent
                ' open area is recomputed from units. For other valves the percent or open-area
                ' flags survive and the block below re-derives units from them.
                If blnUnitsF Then
                    If isFixedValves() Then
                        .isOpenAreaF = False
                        .ispctOpenAreaF = False
                        If Not pblnDesignDcmOnly Then
                            'Reset everything to calculate pct Open Area from Units or Unit Densities
                            _pitchStateA.HasCoverage = False
                            _pitchStateB.HasCoverage = False
                        End If
                        blnOpenAreaF = False
                        blnPctOpAreaF = False
                    End If
                End If

                ' Percent or open area is turned into an open area, then into a unit count.
                If blnPctOpAreaF Or blnOpenAreaF Then
                    If blnPctOpAreaF Then
                        ' In multi-pass trays, panels of the listed types without their own
                        ' percent flag copy the open area of a reference panel. Pass counts not
                        ' listed here, such as 5, leave the open area unchanged.
                        Select Case intPasses
                            Case 1, 2
                                .SetOpenAreaM2 = TotActiveAreaSqFt * .pctOpenArea / 100
                            Case 3
                                If .intType = 3 And Not .ispctOpenAreaF Then
                                    .SetOpenAreaM2 = FirstPanel2.OpenAreaM2
                                Else
                                    .SetOpenAreaM2 = TotActiveAreaSqFt * .pctOpenArea / 100
                                End If
                            Case 4
                                Select Case .intType
                                    Case 3
                                        If .ispctOpenAreaF Then
                                            .SetOpenAreaM2 = TotActiveAreaSqFt * .pctOpenArea / 100
                                        Else
                                            .SetOpenAreaM2 = FirstPanel2.OpenAreaM2
                                        End If
                                    Case 4
                                        If .ispctOpenAreaF Then
                                            .SetOpenAreaM2 = TotActiveAreaSqFt * .pctOpenArea / 100
                                        Else
                                            .SetOpenAreaM2 = SecondPanel2.OpenAreaM2
                                        End If
                                    Case Else
                                        .SetOpenAreaM2 = TotActiveAreaSqFt * .pctOpenArea / 100
                                End Select
                            Case 6
                                Select Case .intType
                                    Case 4
                                        If .ispctOpenAreaF Then
                                            .SetOpenAreaM2 = TotActiveAreaSqFt * .pctOpenArea / 100
                                        Else
                                            .SetOpenAreaM2 = FirstPanel2.OpenAreaM2
                                        End If
                                    Case 5
                                        If .ispctOpenAreaF Then
                                            .SetOpenAreaM2 = TotActiveAreaSqFt * .pctOpenArea / 100
                                        Else
                                            .SetOpenAreaM2 = SecondPanel2.OpenAreaM2
                                        End If
                                    Case 6
                                        If .ispctOpenAreaF Then
                                            .SetOpenAreaM2 = TotActiveAreaSqFt * .pctOpenArea / 100
                                        Else
                                            .SetOpenAreaM2 = ThirdPanel2.OpenAreaM2
                                        End If
                                    Case Else
                                        .SetOpenAreaM2 = TotActiveAreaSqFt * .pctOpenArea / 100
                                End Select
                        End Select
                    Else
                        'blnOpenAreaF
                        .SetpctOpenArea = 100 * .OpenAreaM2 / TotActiveAreaSqFt
                    End If
                    ' Once fixed-valve units come from area, the panel's unit, density and pitch
                    ' flags are cleared so later runs keep area mode.
                    If isFixedValves() Then
                        .isUnitsF = False
                        .isUnitsDensF = False
                        .isPitchF = False
                    End If
                    'We need for type 3 and 4 not to count the bubble promoters as holes.
                    If isSFrType3or4Trays Or isSFTraysWithMFOr3T Or isSFrType1Trays Then
                        If intValveTypeNum = 23 Or Not isDetailDesign And _
                            (intValveTypeNum = 24 Or isFlexiproTray) Then
                            .isNoPush = True
                            .isPushValvesF = True
                        End If

                        dblASqFt = .OpenAreaSqFt - .BPromOpenAreaFt2
                        'here we calculate the # of units from a set pct of push valves
                        If .ispctPushF And isSFrType3or4Trays Then
                            dblPushFrac = .pctPushOverall * 0.01
                            n5 = (dblASqFt * (dblPushFrac - 1)) / (NumUnitsTray4SqFt(plDn, False) * (dblPushFrac - 1) _
                                - dblPushFrac * OpenAreaMFt2(intValveTypeNum, False))
                            If dblPushFrac > 0 Then
                                .SetUnits = (dblASqFt - n5 * NumUnitsTray4SqFt(plDn, False)) / _
                                    (dblPushFrac * OpenAreaMFt2(intValveTypeNum, False))
                            Else
                                .SetUnits = n5
                            End If
                        Else
                            ' MF trays fill the area left after the under-plate pushes with normal
                            ' units. Fix(n5+0.2) rounds up only fractions of 0.8 or more, e.g.
                            ' 41.85 gives 42 and 41.7 gives 41.
                            If DcmSide.isSFTraysWithMF Then
                                OATot = .PushValvesUnderPlate * OpenAreaMFt2(intValveTypeNum, True)
                                n5 = (dblASqFt - OATot) / NumUnitsTray4SqFt(plDn, False)
                                .SetUnits = Fix(n5 + 0.2) + .PushValvesUnderPlate
                            ' A fixed overall push count is handled the same way, with
                            ' PushValvesOverall in place of the under-plate pushes.
                            ElseIf .isPushValvesF Then
                                'OATot is the total open area of the push valves for the tray.
                                OATot = .PushValvesOverall * OpenAreaMFt2(intValveTypeNum, False)
                                n5 = (dblASqFt - OATot) / NumUnitsTray4SqFt(plDn, False)
                                .SetUnits = Fix(n5 + 0.2) + .PushValvesOverall
                            Else
                                ' Otherwise the push count n4 is searched so that n4 = f(n5+n4),
                                ' where n5 fills the area left by all push valves. The start is
                                ' A/a·f, bounded to 0–50000.
                                dblPushFrac = .DefaultPctPushOnPanel * 0.01
                                T = 1 - dblPushFrac
                                P = 1
                                dblStep = 1
                                DX = 0.00001
                                n4 = dblASqFt / NumUnitsTray4SqFt(plDn, False) * dblPushFrac
                                dblLower = 0
                                dblUpper = 50000
                                For intIter = 1 To cintMax
                                    OATot = (n4 + .PushValves1stRow + .PushValvesUnderPlate) * OpenAreaMFt2(intValveTypeNum, False)
                                    n5 = (dblASqFt - OATot) / NumUnitsTray4SqFt(plDn, False)
                                    dblResid = n4 - (n5 + n4) * dblPushFrac
                                    ' Iterate adjusts n4 from the residual. The loop stops when it
                                    ' returns a positive value, or after cintMax passes.
                                    If _trayFunc.Iterate(n4, dblResid, dblStep, DX, dblLower, dblUpper, P, Xtdry, Ytdry) > 0 Then
                                        Exit For
                                    End If
                                Next
                                ' The total counts normal units, searched pushes, first-row pushes
                                ' and under-plate pushes; it is not rounded here.
                                .SetUnits = n5 + n4 + .PushValves1stRow + .PushValvesUnderPlate
                            End If
                        End If
                    ' Other trays round the unit count to the nearest whole number with a minimum
                    ' of one: 1+Fix(OA/a-0.5). E.g. 5/0.12 = 41.67 gives 42, and any positive
                    ' ratio below 0.5 gives 1.
                    ElseIf .OpenAreaSqFt > 0 And Not isBaffleTray Then
                        'Find # units given open area calc
                        .SetUnits = 1 + Fix(.OpenAreaSqFt / NumUnitsTray4SqFt(plDn, False) - 0.5)
                    Else
                        ' Baffle trays, or a zero open area, end up with zero units on this path.
                        .SetUnits = 0
                    End If
                    ' Every branch above leaves a unit count, so unit mode is now set.
                    blnUnitsF = True
                End If

                If Not blnUnitsF Then
                    ' The small 0.01 keeps values such as 49.9999 from truncating to 49.
                    If blnUnitsDensF Then
                        'find number of units from UnitsDens
                        .SetUnits = Fix(.UnitsDenspSqFt / _unitConverter.M2toFt2CFac * NetActiveAreaSqFt + 0.01)
                        blnUnitsF = True
                    End If
                End If

                ' A fixed row count sets the row pitch through CalcRowLength before any
                ' pitch-based counting.
                If .isNoOfRowsPerPathF Then
                    .RowPitchIn = CalcRowLength(plDn)
                End If

                ' Pitch mode counts units from the layout. On SuperFrac trays in detail design
                ' with a locked row layout, holes are counted row by row; otherwise they come from
                ' the single global pitch.
                If Not blnUnitsF Then
                    If blnPitchF Then
                        If isBubbleCapTray Then
                            .SetUnits = CountCapsAndBalance(plDn, True)
                        ElseIf isSuperFracTrays Then
                            If isDetailDesign And (.isBasePitchF Or .isRowPitchF Or .isNoOfRowsPerPathF) Then
                                n3 = CountHolesPerRow(1, .RowPitchIn, .BasePitchIn, plDn)
                            Else
                                n3 = ComputeHoleCount(1, .PitchIn, plDn)
                            End If
                            If isSFTraysWithMFOr3T Then
                                .SetUnits = n3 + .PushValvesUnderPlate
                            Else
                                .SetUnits = n3
                            End If
                        Else
                            .SetUnits = ComputeHoleCount(1, .PitchIn, plDn)
                        End If
                    End If
                End If

                ' Unit density is recomputed from the final count over net active area, replacing
                ' any density that was chosen.
                .SetUnitsDens = .Units / NetActiveAreaSqFt
                blnUnitsDensSet = True

                ' Bubble caps with a given count solve their pitch pair from it, and the caps in
                ' rows are then checked against the panel.
                If isBubbleCapTray Then
                    If blnUnitsF Then
                        SolvePitchPair(.Units, plDn)
                    End If
                    ValidateCapsInRows(plDn)
                End If

                ' Pitch follows from the count when the tray pitch is free or only the downcomer
                ' is designed.
                If Not (isPitchF) Or pblnDesignDcmOnly Then
                    If Not isBubbleCapTray Then
                        ' Under-plate pushes are excluded from the count used for pitch. If they
                        ' exceed the units, they and their open area are removed.
                        If isSFTraysWithMFOr3T Then
                            pTmp3 = .Units - .PushValvesUnderPlate
                            If pTmp3 < 0 Then
                                .SetPushValvesUnderPlate = 0
                                .OpenAreaUnderPlateM2 = 0
                                pTmp3 = .Units
                            End If
                        Else
                            pTmp3 = .Units
                        End If

                        ' The condition reduces to the base pitch not being locked; SolveRowPitch
                        ' then starts from PPitch, and the global pitch takes the base pitch.
                        If isNewUnitCount Then
                            If Not (.isBasePitchF) Or Not .isBasePitchF And Not .isNoOfRowsPerPathF Then
                                SolveRowPitch(PPitch, .Units, plDn)
                            End If
                            .SetGlobalPitch = .BasePitchM
                        Else
                            ' FindBasePitch gives a pitch for the counted units, which is used
                            ' unless the base pitch is locked.
                            GMPitchTmp = FindBasePitch(pTmp3, plDn) * _unitConverter.MtoInCFac
                            If .isBasePitchF Then
                                .SetGlobalPitch = .BasePitchM
                            Else
                                .SetGlobalPitch = GMPitchTmp
                            End If
                        End If
                    End If
                End If
                If Not blnUnitsDensSet Then
                    .SetUnitsDens = .Units / TotActiveAreaSqFt
                End If

                ' The final open area is rebuilt from whole counts. E.g. 100 units with 10 pushes,
                ' a=0.1, b=0.2 and promoters 0.5 give 9+2+0.5 = 11.5 before the area factor. The
                ' percent is then taken over gross active area.
                pTmp3 = .Units - .PushValvesOverall
                .PushValvesOpenAreaFt2 = .PushValvesOverall * OpenAreaMFt2(intValveTypeNum, False)
                .SetOpenAreaM2 = (pTmp3 * NumUnitsTray4SqFt(plDn, False) + _
                    .PushValvesOpenAreaFt2 + .BPromOpenAreaFt2) * _unitConverter.M2toFt2CFac
                .SetpctOpenArea = 100 * .OpenAreaSqFt / .GrossActiveAreaSqFt

                ' Baffle trays replace that area with the downcomer opening area, halved for
                ' intType 2 (except disc-and-donut), 3 and 4.
                If isBaffleTray Then
                    .SetOpenAreaM2 = DcmIn(plDn, False).OpeningAreaM2
                    If DcmIn(plDn, False).intType = 2 And Not isDiscAndDonutTray Then
                        .SetOpenAreaM2 = DcmIn(plDn, False).OpeningAreaM2 / 2
                    End If
                    If DcmIn(plDn, False).intType = 3 Or DcmIn(plDn, False).intType = 4 Then
                        .SetOpenAreaM2 = DcmIn(plDn, False).OpeningAreaM2 / 2
                    End If
                    ' The uncorrected percent is kept before the curtain-area cap; e.g. an opening
                    ' of 0.4 on a gross area of 2 gives 100·0.4/2.4 ≈ 16.7.
                    .PctOpenAreaUncorrected = 100 * .OpenAreaM2 / (.OpenAreaM2 + .GrossActiveAreaM2)
                    If .OpenAreaM2 > DcmIn(plDn, False).CurtainAreaM2 Then
                        .SetOpenAreaM2 = DcmIn(plDn, False).CurtainAreaM2
                    End If
                    .SetpctOpenArea = 100 * .OpenAreaM2 / (.OpenAreaM2 + .GrossActiveAreaM2)
                End If

                ' KTD open area is the per-unit area from KTDUnitOpAreaFt2 times the unit count,
                ' taken as a percent of gross active area.
                .KTDOpenAreaFt2 = KTDUnitOpAreaFt2(plDn) * .Units
                .KTDPctOpenArea = 100 * .KTDOpenAreaFt2 / .GrossActiveAreaSqFt

                ' A chosen percent coverage is copied onto the panel unchanged.
                If ispctCoverageFPF Then
                    .SetpctCoverage = _coverageState.CoverageValue
                End If

                ' Hole area counts push valves at ValveOpenAreaM2 and the other units at
                ' ValveHoleAreaM2. On SF type 1, 3 and 4 trays the promoter open area is added as
                ' well.
                If isSFrType3or4Trays Or isSFrType1Trays Then
                    .HoleAreaSqFt = .BPromOpenAreaFt2 + (.Units - .PushValvesOverall) * _
                    ValveHoleAreaM2 + .PushValvesOverall * ValveOpenAreaM2
                ElseIf (DcmSide.isSFTraysWithMF Or DcmSide.isSFTrays3T) And _
                    Not (intValveTypeNum = 24) And Not isFlexiproTray Then
                    .HoleAreaSqFt = (.Units - .PushValvesUnderPlate) * _
                    ValveHoleAreaM2 + .PushValvesUnderPlate * ValveOpenAreaM2
                Else
                    .HoleAreaSqFt = .Units * ValveHoleAreaM2
                End If

                ' A panel with no units is reported through _errorMessage, except on baffle trays;
                ' competitor designs get a different message.
                If (plDn.Units = 0 And Not isBaffleTray) Then
                    If isCompetitorDesign Then
                        _errorMessage = TrayCalcResources.StringTable.ReadString(3233)
                    Else
                        _errorMessage = TrayCalcResources.StringTable.ReadString(3302)
                    End If
                    blnDesignError = False
                End If
            End If
        End With
    End Sub

#End Region

#End Region

#End Region

End Class

End Namespace
