' Holds part of a tray's design state and sizes each flow-path panel's valve count, open area and
' pitch. SizePanel finds which attribute is fixed, either on the tray (the _densityStateA,
' _pitchStateB, _unitsDensityState and _pitchFpState coverages) or on the panel, and derives the
' unit count from it. It then derives pitch from that count, using FitPitch or
' SolvePitchForTarget, and finally recomputes density, open area and percent open area. UnitsFP
' and UnitsFPSet keep the tray-level fixed unit count and clear coverages that would contradict
' it. UnitsDFP totals panel counts by the number of panels.
Option Strict Off
Option Explicit On

Imports KGTrayObjects
Imports KGTrayObjects.Panel
Imports KGTrayObjects.Downcomer
Imports KGTrayObjects.Valve
Imports KGTrayObjects.Weir
Imports KGTrayObjects.TrayModel
Imports KGTrayCalcFlood.Flood
Imports KGTrayCalcPDrop.PDrop
Imports AlleRio
Imports KGTrayCalcWeepage.Weeping
Imports vb = Microsoft.VisualBasic
Imports VelteRio
Imports CO = KGUnitConversion.CalculationOptions


Namespace KGTrayCalcDesign
Partial Public Class TrDTray


    ''' <summary>
    ''' Only a True value changes the panels: all six second-set panels go through
    ''' ApplyHeavySetting. Setting False just stores the flag and leaves panel percentages as they
    ''' were.
    ''' </summary>
    Public WriteOnly Property isHeaviesSet() As Boolean
        Set(ByVal Value As Boolean)
            bisHeaviesSet = Value

            If bisHeaviesSet Then
                ApplyHeavySetting(FirstPanel2)
                ApplyHeavySetting(SecondPanel2)
                ApplyHeavySetting(ThirdPanel2)
                ApplyHeavySetting(FourthPanel2)
                ApplyHeavySetting(FifthPanel2)
                ApplyHeavySetting(SixthPanel2)

            End If
        End Set
    End Property

    ''' <summary>
    ''' Replaces only the default-looking percentages 0 and the other gauge's value. For example,
    ''' when intLUnitGa is 15, a panel at 50 becomes 34; for any other gauge, a panel at 34 becomes
    ''' 50. Any other value is kept.
    ''' </summary>
    Private Sub ApplyHeavySetting(ByRef pnl As Panel)
        If intLUnitGa = 15 Then
            If pnl.pctHeavys = 0 Or pnl.pctHeavys = 50 Then pnl.pctHeavysSet = 34
        Else
            If pnl.pctHeavys = 0 Or pnl.pctHeavys = 34 Then pnl.pctHeavysSet = 50
        End If

    End Sub

    Public Property strDrawingUnits() As String
        Get
            strDrawingUnits = bstrDrawingUnits
        End Get
        Set(ByVal Value As String)
            bstrDrawingUnits = Value

        End Set
    End Property


    ''' <summary>
    ''' A non-empty stored text always wins. An empty one falls back to one of two string-table
    ''' entries, chosen by the current F-factor unit, so setting "" restores the automatic text.
    ''' </summary>
    Public Property strMDDSUnits() As String
        Get
            If strMDDSUnitsj = "" Then
                If _unitConverter.intCurrentFFactorUnitID = ufFt3_s_sq_rtFt Then
                    strMDDSUnits = TrayCalcResources.StringTable.ReadString(4457)
                Else
                    strMDDSUnits = TrayCalcResources.StringTable.ReadString(4470)
                End If
            Else
                strMDDSUnits = strMDDSUnitsj
            End If
        End Get
        Set(ByVal Value As String)
            strMDDSUnitsj = Value
        End Set
    End Property

    ''' <summary>
    ''' Only SuperFrac trays can report push valves. The first panel is always checked, and each
    ''' later panel only when intPasses exceeds its position; the fifth and sixth panels are checked
    ''' together once intPasses is above 4.
    ''' </summary>
    Function isPushValves() As Boolean
        Dim blReply As Boolean = False

        If isSuperFracTrays Then
            If FirstPanel.PushValvesOverall > 0 Then
                blReply = True
            ElseIf intPasses > 1 And SecondPanel.PushValvesOverall > 0 Then
                blReply = True
            ElseIf intPasses > 2 And ThirdPanel.PushValvesOverall > 0 Then
                blReply = True
            ElseIf intPasses > 3 And FourthPanel.PushValvesOverall > 0 Then
                blReply = True
            ElseIf intPasses > 4 And (FifthPanel.PushValvesOverall > 0 Or SixthPanel.PushValvesOverall > 0) Then
                blReply = True
            End If
        End If

        isPushValves = blReply

    End Function
    ''' <summary>
    ''' Write-only: the same value goes to the centre downcomer and both third downcomers, and there
    ''' is no getter to read it back.
    ''' </summary>
    Public WriteOnly Property isAntiJumpBaffles() As Boolean
        Set(ByVal Value As Boolean)
            CenterDowncomer.isAntiJumpBaffles = Value
            ThirdDowncomer.isAntiJumpBaffles = Value
            ThirdDowncomer2.isAntiJumpBaffles = Value
        End Set
    End Property

    Public Property isGuideVanes() As Boolean
        Get
            isGuideVanes = bisGuideVanes

        End Get
        Set(ByVal Value As Boolean)
            bisGuideVanes = Value

        End Set
    End Property

    Public Property isGuideVanesF() As Boolean
        Get
            isGuideVanesF = bisGuideVanesF

        End Get
        Set(ByVal Value As Boolean)
            bisGuideVanesF = Value

        End Set
    End Property

    ''' <summary>
    ''' True for the vtVG valve type, or in detail design when the type is vtNRGrid or the tray is
    ''' Flexipro.
    ''' </summary>
    Function isVG19() As Boolean
        Dim blReply As Boolean = False

        If intValveTypeNum = vtVG Or (isDetailDesign And (intValveTypeNum = vtNRGrid Or isFlexiproTray)) Then blReply = True

        isVG19 = blReply

    End Function
    ''' <summary>
    ''' With two panels the second downcomer is the centre one; every other panel count uses
    ''' ThirdDowncomer.
    ''' </summary>
    Function Dcm2nd() As Downcomer
        If _panelCount = 2 Then
            Dcm2nd = CenterDowncomer
        Else
            Dcm2nd = ThirdDowncomer
        End If
    End Function

    ''' <summary>
    ''' Works in three stages on the panel. First it collects which attribute is fixed and copies
    ''' the tray-level value onto the panel. Next it derives the unit count from the open area,
    ''' density or pitch. Last it derives the pitch from that count and recomputes density and open
    ''' area, so the final values always match the final unit count. blOpenAreaFirst limits the
    ''' starting attributes to tray open area and the panel's own flags.
    ''' </summary>
    Private Sub SizePanel(ByVal pnlnum As Short, ByRef NewPanel As Panel, Optional ByVal blOpenAreaFirst As Boolean = False)
        '   Calculate Panel parameters such as units per panel, pitch, or % open area, if necessary.
        Dim rX1 As Double, rF1 As Double
        Dim ActiveAreaSqFt As Double, dblPctPush As Double, dblOpenAreaFt2 As Double
        Dim dblUnitsFPGuess As Double, dblUnitsFP As Double, dblFixingValue As Double, dblPushValvesM2 As Double
        Dim dblPitchFPIn As Double
        Dim dblActiveArea As Double
        Dim blUnitsDensFPF As Boolean = False, blHandled As Boolean = False, blpctOpenAreaF As Boolean = False
        Dim blOpenAreaF As Boolean
        Dim blPitchFPF As Boolean = False, blUnitsDensFPFSet As Boolean = False

        ' A tray-level fixed unit count marks the panel as already handled, so no derivation from
        ' area, density or pitch replaces it.
        blHandled = _densityStateA.HasCoverage

        blOpenAreaF = False
        blpctOpenAreaF = False
        blUnitsDensFPF = False
        blPitchFPF = False

        ' Nothing on the panel is touched while the calculation is invalid.
        If Not _isCalcValid Then Exit Sub

        With NewPanel
            'Check which attributes of panel we are starting with

            If isOpenAreaF Or .isOpenAreaF Then
                blOpenAreaF = True
                ' The tray open area is shared out by the panel's rtActiveArea ratio; the tray
                ' unit count below is split the same way.
                .SetOpenAreaM2 = OpenAreaM2 * .rtActiveArea
            End If
            ' With blOpenAreaFirst set, the tray-level percent, units, density and pitch flags are
            ' ignored and only the panel's own flags count.
            If (Not blOpenAreaFirst And ispctOpenAreaF) Or .ispctOpenAreaF Then
                blpctOpenAreaF = True
                .SetpctOpenArea = _pitchStateB.CoverageValue
            End If
            If (Not blOpenAreaFirst And isUnitsF) Or .isUnitsFPF Then
                blHandled = True
                .SetUnitsFP = _densityStateA.CoverageValue * .rtActiveArea
            End If
            If (Not blOpenAreaFirst And isUnitsDensFPF) Or .isUnitsDensFPF Then
                blUnitsDensFPF = True
                .SetUnitsDensFP = _unitsDensityState.CoverageValue
                blUnitsDensFPFSet = True
            End If
            If (Not blOpenAreaFirst And isPitchFPF) Or .isPitchFPF Or (.isBasePitchFPF And .isRowPitchFPF) Then
                blPitchFPF = True
                ' When the panel pitch is not itself fixed, the panel's fixed base pitch is
                ' preferred, then the tray-level pitch.
                If Not .isPitchFPF Then If .isBasePitchFPF Then .SetGlobalPitchFP = .BasePitchFPM Else .SetGlobalPitchFP = _pitchFpState.CoverageValue
            End If
            ' If nothing fixes the panel and open area comes first, SFr type 3 or 4 trays take the
            ' percent-open-area path with the panel's current percentage. Other trays keep their
            ' current unit count.
            If Not blHandled And Not blOpenAreaF And Not blpctOpenAreaF And Not blPitchFPF Then
                If blOpenAreaFirst Then
                    If isSFrType3or4Trays Then
                        blpctOpenAreaF = True
                    Else
                        blHandled = True
                    End If
                End If
            End If

            ' Used only as the starting base pitch, in inches, handed to FitPitch.
            dblFixingValue = 2.125984251968504#
            ActiveAreaSqFt = .GrossActiveAreaSqFt * _unitConverter.M2toFt2CFac
            ' A zero area would divide by zero further down, so sizing stops here with an error
            ' message and the tray is marked undefined.
            If ActiveAreaSqFt = 0 Then
                _errorMessage = TrayCalcResources.StringTable.ReadString(3180)
                isTrayDefined = False
                Exit Sub
            End If
            dblActiveArea = ActiveAreaSqFt
            ' Resets the BProm area, the no-push flag and, for these SuperFrac types, the
            ' under-plate push count before they are recomputed, so values from an earlier pass
            ' are not kept.
            .BPromOpenAreaFt2 = 0
            .isNoPush = True
            .ActiveAreaBPromSqFt = 0
            If isSFTraysWithMFOr3T Then .SetPushValvesUnderPlate = 0

            .PlateHtM = DcmIn(NewPanel, False).PlateHtM

            If blpctOpenAreaF = True Or blOpenAreaF = True Then
                If blpctOpenAreaF Then
                    ' Open area from percent, for example 40 sq ft at 12% gives 4.8. On 3-, 4- and
                    ' 6-pass trays, listed panel types without their own fixed percent copy the
                    ' open area of their matching earlier panel, such as 4-pass type 4 from
                    ' SecondPanel2. An unlisted pass count, such as 5, leaves the open area
                    ' unchanged.
                    Select Case intPasses
                        Case 1, 2
                            .SetOpenAreaM2 = ActiveAreaSqFt * .pctOpenArea / 100
                        Case 3
                            If .intType = Pnl3 And Not .ispctOpenAreaF Then
                                .SetOpenAreaM2 = FirstPanel2.OpenAreaM2
                            Else
                                .SetOpenAreaM2 = ActiveAreaSqFt * .pctOpenArea / 100
                            End If
                        Case 4
                            Select Case .intType
                                Case 3
                                    If .ispctOpenAreaF Then .SetOpenAreaM2 = ActiveAreaSqFt * .pctOpenArea / 100 Else .SetOpenAreaM2 = FirstPanel2.OpenAreaM2
                                Case 4
                                    If .ispctOpenAreaF Then .SetOpenAreaM2 = ActiveAreaSqFt * .pctOpenArea / 100 Else .SetOpenAreaM2 = SecondPanel2.OpenAreaM2
                                Case Else
                                    .SetOpenAreaM2 = ActiveAreaSqFt * .pctOpenArea / 100
                            End Select
                        Case 6
                            Select Case .intType
                                Case Pnl4
                                    If .ispctOpenAreaF Then .SetOpenAreaM2 = ActiveAreaSqFt * .pctOpenArea / 100 Else .SetOpenAreaM2 = FirstPanel2.OpenAreaM2
                                Case Pnl5
                                    If .ispctOpenAreaF Then .SetOpenAreaM2 = ActiveAreaSqFt * .pctOpenArea / 100 Else .SetOpenAreaM2 = SecondPanel2.OpenAreaM2
                                Case Pnl6
                                    If .ispctOpenAreaF Then .SetOpenAreaM2 = ActiveAreaSqFt * .pctOpenArea / 100 Else .SetOpenAreaM2 = ThirdPanel2.OpenAreaM2
                                Case Else
                                    .SetOpenAreaM2 = ActiveAreaSqFt * .pctOpenArea / 100
                            End Select
                    End Select

                Else
                    ' Open area was fixed, so the percent follows from it, for example 5 / 40
                    ' gives 12.5%.
                    .SetpctOpenArea = 100.0# * .OpenAreaM2 / ActiveAreaSqFt
                End If
                ' On these SuperFrac trays the open area is split between push valves, each
                ' effOpenArea, and plain units, each HoleArea2.
                If isSFrType3or4Trays Or isSFTraysWithMFOr3T Or isSFrType1Trays Then
                    dblOpenAreaFt2 = .OpenAreaSqFt - .BPromOpenAreaFt2

                    ' Solves A = n·H + m·E with m = p·(n+m), where n is the guess of plain units.
                    ' Dividing the remaining area by p·E then gives the total count. For example,
                    ' A=10, H=0.1, E=0.2 and p=0.5 give n=33.3, a push area of 6.67 and a total of
                    ' 66.7. At p=0 the plain count is used as it is.
                    If .ispctPushF And isSFrType3or4Trays Then
                        dblPctPush = .pctPushOverall * 0.01
                        dblPushValvesM2 = dblOpenAreaFt2 * (dblPctPush - 1)
                        dblUnitsFPGuess = dblPushValvesM2 / (HoleArea2 * (dblPctPush - 1) - dblPctPush * effOpenArea(intValveTypeNum, False))
                        If dblPctPush > 0 Then
                            .SetUnitsFP = (dblOpenAreaFt2 - dblUnitsFPGuess * HoleArea2) / (dblPctPush * effOpenArea(intValveTypeNum, False))
                        Else
                            .SetUnitsFP = dblUnitsFPGuess
                        End If
                    ElseIf DcmSide.isSFTraysWithMF Then
                        dblPushValvesM2 = .PushValvesUnderPlate * effOpenArea(intValveTypeNum, True)
                        dblUnitsFPGuess = (dblOpenAreaFt2 - dblPushValvesM2) / HoleArea2
                        ' Fix(x+0.2) rounds up only from .8, so 41.85 gives 42 and 41.7 gives 41,
                        ' before the fixed push valves are added back.
                        .SetUnitsFP = vb.Fix(dblUnitsFPGuess + 0.2) + .PushValvesUnderPlate
                    ElseIf .isPushValvesF Then
                        dblPushValvesM2 = .PushValvesOverall * effOpenArea(intValveTypeNum, False)
                        dblUnitsFPGuess = (dblOpenAreaFt2 - dblPushValvesM2) / HoleArea2
                        .SetUnitsFP = vb.Fix(dblUnitsFPGuess + 0.2) + .PushValvesOverall
                    Else

                        '   No of Units is typically in the 1000's - Highly sensitive to initial guess

                        dblPctPush = .DefaultPctPushOnPanel * 0.01
                        Dim B, J, K As Double
                        Dim intIterStep As Short
                        B = 1 - dblPctPush
                        intIterStep = 1
                        J = 1
                        K = 0.00001
                        dblUnitsFPGuess = (dblOpenAreaFt2 / HoleArea2) * dblPctPush
                        Dim rX2 As Double, rMinX As Double = 0.0#
                        Dim rMaxX As Double = 50000.0
                        ' Each pass prices the guessed push count, plus the first-row and
                        ' under-plate valves, at effOpenArea. It fills the rest of the area with
                        ' plain units and forms the residual guess − p·(plain + guess), which is
                        ' zero when the guess is p of the total. The loop stops when Iterate
                        ' returns above zero or after 50 passes, with the guess bounded to
                        ' 0–50000.
                        For i As Short = 1 To 50
                            'First Guess a set push valve count
                            dblPushValvesM2 = (dblUnitsFPGuess + .PushValves1stRow + .PushValvesUnderPlate) * effOpenArea(intValveTypeNum, False)
                            dblUnitsFP = (dblOpenAreaFt2 - dblPushValvesM2) / HoleArea2
                            rX2 = dblUnitsFPGuess - (dblUnitsFP + dblUnitsFPGuess) * dblPctPush

                            Dim Reply = _trayFunc.Iterate(dblUnitsFPGuess, rX2, J, K, rMinX, rMaxX, intIterStep, rX1, rF1)

                            If Reply > 0 Then Exit For
                        Next i
                        ' The total counts the plain units, the guessed push valves and both fixed
                        ' push groups.
                        .SetUnitsFP = dblUnitsFP + dblUnitsFPGuess + .PushValves1stRow + .PushValvesUnderPlate
                    End If
                ElseIf .OpenAreaSqFt > 0 And Not isBaffleTray Then
                    ' Rounds the unit count to the nearest whole number, for example 42.3 gives 42
                    ' and 42.6 gives 43. Baffle trays and a zero open area get no units.
                    .SetUnitsFP = 1 + vb.Fix(.OpenAreaSqFt / HoleArea2 - 0.5)
                Else
                    .SetUnitsFP = 0
                End If
                blHandled = True
            End If
            If Not blHandled Then
                If blUnitsDensFPF Then
                    ' The +0.01 stops a product such as 2.9999 from truncating to 2.
                    .SetUnitsFP = vb.Fix(.UnitsDensFPpSqFt / _unitConverter.M2toFt2CFac * dblActiveArea + 0.01)
                    blHandled = True
                End If
            End If

            If .isNoOfRowsPerPathFPF Then
                ' Example: a 3 ft flow path gives 36 − 7 = 29 in, so 10 rows give a row pitch of
                ' 2.9 in.
                .RowPitchFPIn = (.FlowPathLgtFt * 12# - 5.85827 - 1.14173) / .NoOfRowsPerPathFP
            End If

            If Not blHandled Then
                If blPitchFPF Then
                    ' With the pitch fixed, the count comes from the layout. SuperFrac detail
                    ' designs with fixed base pitch, row pitch or row count count hole by hole per
                    ' row; other cases use ComputeHoleCount. Under-plate push valves are added for
                    ' SFTraysWithMFOr3T, and SuperFrac trays store the count through SetUnits.
                    If isSuperFracTrays Then
                        If isDetailDesign And (.isBasePitchFPF Or .isRowPitchFPF Or .isNoOfRowsPerPathFPF) Then
                            dblUnitsFPGuess = CountHolesPerRow(1, .RowPitchFPIn, .BasePitchFPIn, NewPanel)
                        Else
                            dblUnitsFPGuess = ComputeHoleCount(1, .PitchFPIn, NewPanel)
                        End If
                        If isSFTraysWithMFOr3T Then
                            .SetUnits = dblUnitsFPGuess + .PushValvesUnderPlate
                        Else
                            .SetUnits = dblUnitsFPGuess
                        End If
                    Else
                        .SetUnitsFP = ComputeHoleCount(1, .PitchFPIn, NewPanel)
                    End If
                End If
            End If

            If Not blUnitsDensFPFSet Then .SetUnitsDensFP = .UnitsFP / dblActiveArea
            ' The pitch is derived from the count unless the tray pitch is fixed; open-area-first
            ' always derives it. If the under-plate push valves exceed the count, they and their
            ' area are zeroed and the whole count is fitted.
            If Not isPitchFPF Or blOpenAreaFirst Then
                If isSFTraysWithMFOr3T Then
                    dblUnitsFP = .UnitsFP - .PushValvesUnderPlate
                    If dblUnitsFP < 0 Then
                        .SetPushValvesUnderPlate = 0
                        .OpenAreaUnderPlateM2 = 0
                        dblUnitsFP = .UnitsFP
                    End If
                Else
                    dblUnitsFP = .UnitsFP
                End If
                ' FitPitch runs when the base pitch is not fixed, and the global pitch then takes
                ' whatever base pitch results. Otherwise SolvePitchForTarget returns metres, which
                ' are converted to inches.
                If isNewUnitCount Then
                    If Not .isBasePitchFPF Or (Not .isBasePitchFPF And Not .isNoOfRowsPerPathFPF) Then
                        Call FitPitch(dblFixingValue, dblUnitsFP, NewPanel)
                    End If
                    .SetGlobalPitchFP = .BasePitchFPM
                Else
                    dblPitchFPIn = SolvePitchForTarget(dblUnitsFP, NewPanel) * _unitConverter.MtoInCFac
                    If .isBasePitchFPF Then .SetGlobalPitchFP = .BasePitchFPM Else .SetGlobalPitchFP = dblPitchFPIn
                End If
            End If

            If Not blUnitsDensFPFSet Then
                .SetUnitsDensFP = .UnitsFP / ActiveAreaSqFt
            End If
            ' The final open area is plain units × HoleArea2 plus the push-valve area plus the
            ' BProm area. The percent is then taken against the gross active area, so it is
            ' consistent whichever attribute was fixed.
            dblUnitsFP = .UnitsFP - .PushValvesOverall
            .PushValvesOpenAreaFt2 = .PushValvesOverall * effOpenArea(intValveTypeNum, False)
            .SetOpenAreaM2 = (dblUnitsFP * HoleArea2 + .PushValvesOpenAreaFt2 + .BPromOpenAreaFt2) * _unitConverter.M2toFt2CFac
            .SetpctOpenArea = 100.0# * .OpenAreaSqFt / .GrossActiveAreaSqFt
        End With
    End Sub

    ''' <summary>
    ''' Walks the base or row pitch until the ComputeRowPositions count no longer exceeds the
    ''' target. If the count ends below the target, it steps back by 0.01. A fixed row pitch or row
    ''' count moves the base pitch; a fixed base pitch or vtVG moves the row pitch. Otherwise the
    ''' base pitch moves, with a row pitch of 2.5 for type 0, FSG or vent valves, else 0.866 × base.
    ''' Pitch flags are written off and then on around each value, and the entry flags are restored
    ''' at the end.
    ''' </summary>
    Private Sub FitPitch(ByVal dblPitchFPIn As Double, ByVal dblUnitsFP As Double, ByRef NewPanel As Panel)
        ' Fixes base pitch based on requirement to fit UnitsFP
        ' All default to triangular pitch


        Dim lngRowIdx As Short
        Dim dblNewUnitsFP As Double
        Dim dblNewRowPitchFPIn As Double
        Dim dblPitchFPGuessIn As Double
        Dim dblBasePitchFPIn As Double, blSavedBasePitchF As Boolean
        Dim blFitGood As Boolean
        Dim blRowF As Boolean

        With NewPanel
            blSavedBasePitchF = .isBasePitchFPF
            blRowF = .isRowPitchFPF Or .isNoOfRowsPerPathFPF

            blFitGood = True
            ' With a row pitch or row count fixed, a layout already below the target at the
            ' starting base pitch leaves the panel as it is; only the base-pitch flag is restored.
            If blRowF Then    'if user has set some pitches.
                dblNewRowPitchFPIn = .RowPitchFPIn
                If Not isPitchFPF Then
                    .isBasePitchFPF = False
                    .BasePitchFPIn = dblPitchFPIn
                End If
                .isBasePitchFPF = True
                dblNewUnitsFP = ComputeRowPositions(1, .RowPitchFPIn, .BasePitchFPIn, NewPanel)
                If dblNewUnitsFP < dblUnitsFP Then
                    .isBasePitchFPF = blSavedBasePitchF
                    Exit Sub
                End If
            End If

            dblPitchFPGuessIn = dblPitchFPIn
            ' With the base pitch fixed, the row pitch is tried at 0.866 × the starting pitch
            ' first, and the routine exits if that already falls short.
            If blSavedBasePitchF Then   'if user had set base pitch
                dblPitchFPGuessIn = .BasePitchFPIn
                .isRowPitchFPF = False
                .RowPitchFPIn = 0.866 * dblPitchFPIn
                .isRowPitchFPF = True
                dblNewUnitsFP = ComputeRowPositions(1, .RowPitchFPIn, .BasePitchFPIn, NewPanel)
                If dblNewUnitsFP < dblUnitsFP Then
                    .isRowPitchFPF = blRowF And Not .isNoOfRowsPerPathFPF
                    Exit Sub
                End If
            End If

            If Not blRowF Then dblNewRowPitchFPIn = 2.047244094488189#

            ' Steps by 0.05 from the second pass on, for example 2.00, 2.05, 2.10 in, until the
            ' count is at or below the target. Any pass that overshoots clears blFitGood.
            For lngRowIdx = 1 To 200
                If blRowF Then    ' then user is setting row pitch and will try to fit by changing base pitch
                    If lngRowIdx > 1 Then dblPitchFPGuessIn = dblPitchFPGuessIn + 0.05
                ElseIf blSavedBasePitchF Or intValveTypeNum = vtVG Then   ' Otherwise the user is setting base pitch
                    If lngRowIdx > 1 Then dblNewRowPitchFPIn = dblNewRowPitchFPIn + 0.05
                Else                    ' Neither base pitch nor row pitch have been set by user
                    If lngRowIdx > 1 Then dblPitchFPGuessIn = dblPitchFPGuessIn + 0.05
                    If intValveTypeNum = 0 Or intValveTypeNum = vtFSG Or IsVentValveType Then
                        dblNewRowPitchFPIn = 2.5
                    Else
                        dblNewRowPitchFPIn = 0.866 * dblPitchFPGuessIn
                    End If
                End If
                .isBasePitchFPF = False
                .BasePitchFPIn = dblPitchFPGuessIn
                .isBasePitchFPF = True
                .isRowPitchFPF = False
                .RowPitchFPIn = dblNewRowPitchFPIn
                .isRowPitchFPF = True
                dblNewUnitsFP = ComputeRowPositions(1, .RowPitchFPIn, .BasePitchFPIn, NewPanel)
                If dblNewUnitsFP > dblUnitsFP Then
                    blFitGood = False
                Else
                    Exit For
                End If
            Next lngRowIdx
            If dblNewUnitsFP < dblUnitsFP Then
                ' Steps back 0.01 at a time until the count, held in dblBasePitchFPIn despite its
                ' name, reaches the count found by the upward walk. If it lands above that count,
                ' one step is undone and the layout is recounted.
                For lngRowIdx = 1 To 200
                    If blRowF Or .isNoOfRowsPerPathFPF Then    ' then user is setting row pitch and will try to fit by changing base pitch
                        dblPitchFPGuessIn = dblPitchFPGuessIn - 0.01
                    ElseIf blSavedBasePitchF Or intValveTypeNum = vtVG Then   ' Otherwise the user is setting base pitch
                        dblNewRowPitchFPIn = dblNewRowPitchFPIn - 0.01
                    Else                    ' Neither base pitch nor row pitch have been set by user
                        dblPitchFPGuessIn = dblPitchFPGuessIn - 0.01
                        dblNewRowPitchFPIn = 0.866 * dblPitchFPGuessIn
                    End If
                    .isBasePitchFPF = False
                    .BasePitchFPIn = dblPitchFPGuessIn
                    .isBasePitchFPF = True
                    .isRowPitchFPF = False
                    .RowPitchFPIn = dblNewRowPitchFPIn
                    .isRowPitchFPF = True
                    dblBasePitchFPIn = ComputeRowPositions(1, .RowPitchFPIn, .BasePitchFPIn, NewPanel)
                    If dblBasePitchFPIn >= dblNewUnitsFP Then Exit For
                Next lngRowIdx
                If dblBasePitchFPIn > dblNewUnitsFP Then
                    If blRowF Then
                        dblPitchFPGuessIn = dblPitchFPGuessIn + 0.01
                    ElseIf blSavedBasePitchF Or intValveTypeNum = vtVG Then
                        dblNewRowPitchFPIn = dblNewRowPitchFPIn + 0.01
                    Else
                        dblPitchFPGuessIn = dblPitchFPGuessIn + 0.01
                        dblNewRowPitchFPIn = 0.866 * dblPitchFPGuessIn
                    End If
                    .isBasePitchFPF = False
                    .BasePitchFPIn = dblPitchFPGuessIn
                    .isBasePitchFPF = True
                    .isRowPitchFPF = False
                    .RowPitchFPIn = dblNewRowPitchFPIn
                    .isRowPitchFPF = True
                    dblNewUnitsFP = ComputeRowPositions(1, .RowPitchFPIn, .BasePitchFPIn, NewPanel)
                End If
            End If

            ' The caller's flags are restored; the row flag stays off when the row count, not the
            ' row pitch, was fixed.
            .isBasePitchFPF = blSavedBasePitchF
            .isRowPitchFPF = blRowF And Not .isNoOfRowsPerPathFPF

            ' Flags a limit when the first pitch already fitted yet fell well short. For a target
            ' of 1000, a result of 990 with the pitch within 0.041 in of the start sets it, and so
            ' does a result under 800 with the pitch within 0.1 in.
            If blFitGood And ((dblNewUnitsFP < dblUnitsFP - 5 And dblPitchFPGuessIn < dblPitchFPIn + 0.041) Or (dblNewUnitsFP < dblUnitsFP * 0.8 And dblPitchFPGuessIn < dblPitchFPIn + 0.1)) Then
                _pitchLimitHit = True
            End If

        End With
    End Sub

    ''' <summary>
    ''' A fixed tray count wins. Otherwise baffle flow code 1 sums the panels through UnitsDFP, and
    ''' any other code uses UnitsUFP. The setter stores the value and then propagates the design
    ''' change.
    ''' </summary>
    Property UnitsFP() As Double
        Get
            If _densityStateA.HasCoverage Then
                UnitsFP = _densityStateA.CoverageValue
            ElseIf GetBaffleFlowCode() = 1 Then
                UnitsFP = UnitsDFP(False)
            Else
                UnitsFP = UnitsUFP(False)
            End If
        End Get
        Set(ByVal NewUnitsFP As Double)
            UnitsFPSet = NewUnitsFP
            PropagateDesignChange(1, 1, False, False)
        End Set
    End Property
    WriteOnly Property UnitsFPSet() As Double
        Set(ByVal Value As Double)
            ' A positive count becomes fixed, which clears density and, unless the tray is a
            ' bubble-cap or dual-flow tray, the pitch coverage. The two _pitchState coverages are
            ' cleared except on fixed-valve trays without a fixed net rise.
            If Value > 0 Then
                _densityStateA.CoverageValue = Value
                _densityStateA.HasCoverage = True

                If Not isFixedValves() Or (isFixedValves() And isNetRiseF) Then
                    _pitchStateA.HasCoverage = False : _pitchStateB.HasCoverage = False
                End If

                _unitsDensityState.HasCoverage = False

                If Not isBubbleCapTray And Not isDualflowTray Then _pitchFpState.HasCoverage = False
            Else
                ' Zero or a negative count releases the fixed count and clears the units flags on
                ' all six panels.
                _pitchLinkedFirst.HasCoverage = False
                FirstPanel2.isUnitsF = False
                SecondPanel2.isUnitsF = False
                ThirdPanel2.isUnitsF = False
                FourthPanel2.isUnitsF = False
                FifthPanel2.isUnitsF = False
                SixthPanel2.isUnitsF = False


                _densityStateA.HasCoverage = False
                FirstPanel2.isUnitsFPF = False
                SecondPanel2.isUnitsFPF = False
                ThirdPanel2.isUnitsFPF = False
                FourthPanel2.isUnitsFPF = False
                FifthPanel2.isUnitsFPF = False
                SixthPanel2.isUnitsFPF = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only Flexipro trays report the fixed unit count here; every other tray reads False.
    ''' </summary>
    ReadOnly Property isUnitsFPF() As Boolean
        Get
            If isFlexiproTray Then
                isUnitsFPF = _densityStateA.HasCoverage
            Else
                isUnitsFPF = False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Panel counts of 2, 4 and 6 double the listed panels as mirrored pairs; for example, 4 panels
    ''' at 300 and 250 give 1100. blLessUnderPlate removes under-plate push valves the same way. Any
    ''' other panel count, such as 5, returns 0.
    ''' </summary>
    Private ReadOnly Property UnitsDFP(Optional ByVal blLessUnderPlate As Boolean = False) As Double
        Get
            Dim dblUnits As Double
            Select Case _panelCount
                Case 1
                    dblUnits = FirstPanel2.UnitsFP
                    If blLessUnderPlate And isSFTraysWithMFOr3T Then
                        dblUnits -= FirstPanel2.PushValvesUnderPlate
                    End If
                Case 2
                    dblUnits = 2 * FirstPanel2.UnitsFP
                    If blLessUnderPlate And isSFTraysWithMFOr3T Then
                        dblUnits -= 2 * FirstPanel2.PushValvesUnderPlate
                    End If
                Case 3
                    dblUnits = FirstPanel2.UnitsFP + SecondPanel2.UnitsFP + ThirdPanel2.UnitsFP
                    If blLessUnderPlate And isSFTraysWithMFOr3T Then
                        dblUnits = dblUnits - FirstPanel2.PushValvesUnderPlate - SecondPanel2.PushValvesUnderPlate - ThirdPanel2.PushValvesUnderPlate
                    End If
                Case 4
                    dblUnits = 2 * (FirstPanel2.UnitsFP + SecondPanel2.UnitsFP)
                    If blLessUnderPlate And isSFTraysWithMFOr3T Then
                        dblUnits = dblUnits - 2 * FirstPanel2.PushValvesUnderPlate - 2 * SecondPanel2.PushValvesUnderPlate
                    End If
                Case 6
                    dblUnits = 2 * (FirstPanel2.UnitsFP + SecondPanel2.UnitsFP + ThirdPanel2.UnitsFP)
                    If blLessUnderPlate And isSFTraysWithMFOr3T Then
                        dblUnits = dblUnits - 2 * FirstPanel2.PushValvesUnderPlate - 2 * SecondPanel2.PushValvesUnderPlate - 2 * ThirdPanel2.PushValvesUnderPlate
                    End If
            End Select
            Return dblUnits
        End Get
    End Property
End Class
End Namespace
