' Computes the pressure drops of one tray panel from the vapor and liquid loads on it.
' ComputeDryPressureDrop picks a correlation from tray flags and the valve type number, and writes
' the dry drop, vibration constant and unit reference percentages into the PnlRes result it
' receives by reference. For valve types whose panels mix light and heavy units, it uses
' KGd.Iterate to find two things: the flow where a unit's open and lift drops meet, and the vapor
' split that gives both unit groups the same drop. PDropOAType, PDropKarbob and AdjHeadDropToTray
' supply the drop models for those searches. ComputeNyeInsertDrop splits panel vapor between an
' insert and the rest and calls ComputeDryPressureDrop for the rest on every pass, until the
' insert path's drop matches PnlRes.PDropInStd.
Option Strict Off
Option Explicit On 
Namespace KGTrayCalcPDrop
Public Class PressureDropDry
    'define other classes used here
    Dim uConv As New VelteRio.UConv
    ''' <summary>
    ''' Supplies KGd.Iterate, the Kittel lookups, UniThkIn, EqValveDiaCalc and Gc used by the
    ''' correlations below.
    ''' </summary>
    Dim KGd As New AlleRio.TrayFunc

    ''' <summary>
    ''' Fills PnlRes with the dry drop PDropDryInStd and, depending on the branch, the wet drop,
    ''' vibration constant, K factors and unit reference percentages. The branch is chosen in order:
    ''' the baffle flag, type 43, the Kittel flag, types 12 and 6, and then the remaining valve
    ''' types. QVapYPerValve is the vapor rate that all the velocity terms below start from.
    ''' </summary>
    Friend Sub ComputeDryPressureDrop(ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As KGTrayObjects.wPnlRes, ByVal QVapYPerValve As Double)
        Dim Ad As Object 'coefficients for microvalve trays
        Dim VelH, VelL, VapYSqFt, VapCFMPerUnit, VelH2DVL As Double 'primitives
        Dim ChFact, ChFact2, A4, A5 As Double 'K factors
        ' VelS is the unknown that KGd.Iterate adjusts in each search below. Pnl_KS, VelGapFac,
        ' PRes, PResL, intSwitch, G1 and H2 are the settings and state passed with it, and they
        ' are reset before every search.
        Dim Pnl_KS, VelGapFac, PRes, PResL, G1, H2, VelS As Double 'properties for iteration
        Dim A1, A2, A3, A6, A7 As Double
        Dim HeadFac, ratioCaps, ratioValve As Double
        Dim KLight, KHeavy, KTemp, KTemp2 As Double
        Dim ThkTray, DiaHole, DiaValve As Double 'net rise, thickness of tray and pitch
        Dim WkLn, DensFac, GFAir, B3, B4 As Double
        Dim VelRefLights, VelrefHeavys As Double
        Dim UnitRefL, UnitRefH, ParK2L, ConstK2L As Double
        Dim DiaValvePredef, VeloHolePredef As Double
        Dim iDropCase, iPass, iShape, intSwitch, H1, iLast, B1, B2, iTypePredefined As Short
        Dim blnPredefined As Boolean


        '#### default results
        With PnlRes
            ' The balanced-drop flag starts True and is cleared only by the light/heavy balance
            ' searches. ParS5 keeps 0.14 unless the type 11 branch replaces it with its hole
            ' coefficient.
            .isBalancedDryDropLH = True
            .ParS5 = 0.14
        End With

        ' Multiplies the rate by 60 to a per-minute figure and divides it over Pnl.UnitsRev units.
        ' This per-unit CFM is the flow PDropOAType expects.
        VapCFMPerUnit = QVapYPerValve * 60 / Pnl.UnitsRev
        ' Rescales to an air-equivalent rate with the square root of vapor density over 0.075
        ' lb/ft3, so vapor at 0.3 lb/ft3 doubles the value.
        VapYSqFt = VapCFMPerUnit * Math.Sqrt(Tray.VapDensLbFt3 / 0.075)
        PnlRes.VapRateCFMPerValve2 = VapYSqFt

        ' Stored with Pnl.Units instead of Pnl.UnitsRev and with a 0.0735 density base rather than
        ' 0.075.
        PnlRes.VapRateCFMPerValve1 = QVapYPerValve * 60 / Pnl.Units * Math.Sqrt(Tray.VapDensLbFt3 / 0.0735)

        ' Hole velocity head: (rate / hole area)² times vapor over liquid density. Several
        ' branches multiply it by a K factor to get the dry drop, and the type 13 branch
        ' recomputes it on a fixed valve area.
        VelH2DVL = (QVapYPerValve / Pnl.HoleAreaSqFt) ^ 2 * Tray.VapDensLbFt3 / Tray.LiqDensLbFt3
        PnlRes.VH2DVL = VelH2DVL
        ' F-factor through the open area, which is velocity times the square root of vapor
        ' density. The Kittel branch squares it.
        PnlRes.FSValveFtS = QVapYPerValve / Pnl.OpenAreaSqFt * Math.Sqrt(Tray.VapDensLbFt3)

        '*************Calculate pressure drop according to type of fit
        If Tray.isBaffleTray Then 'baffle tray
            With PnlRes
                ' Baffle trays carry no wet drop. Of the three values set next, only A3 (tower
                ' diameter in inches times the liquid flow ratio) enters the formula.
                PnlRes.PDropWetInStd = 0
                A1 = .LiqRateGPM
                A2 = Tray.LiqRateGPM * .rtLiqFlow
                A3 = Tray.TwrDiaFt * 12 * .rtLiqFlow
                ' A fixed 0.3 plus a term in liquid rate per inch of A3 and squared open-area
                ' velocity, scaled down by weeping. A pctWeepFinal of 30 gives a factor of 1 − 0.2
                ' = 0.8, and near 150 the term vanishes.
                .PDropDryInStd = 0.3 + (1 - 0.00667 * .pctWeepFinal) * .LiqRateGPM / A3 * (.VapRateCFS / Pnl.OpenAreaSqFt) ^ 2 * Tray.VapDensFact
            End With

        ElseIf Tray.intValveTypeNum = 43 Then
            'microvalve tray
            Ad = New Object() {0.0, 0.28676, -0.0039627, -0.000085487, 0.0000027433, _
                               0.028299, -0.0012114, 0.000088382, -0.0000023225, _
                               -0.00097889, 0.00012331, -0.000012086, 0.00000031706, _
                               0.0000040641, -0.0000034591, 0.00000041586, -0.000000011181, _
                               0.26515, -0.0031208, -0.000042208, 0.0000010899, _
                               0.050512, -0.00062028, -0.000031462, 0.0000004531, _
                               -0.002635, -0.000073322, 0.000011347, -0.00000020858, _
                               0.000040518, 0.0000059435, -0.00000059076, 0.000000011204}

            With Tray
                'calculate dry pressure/head drop
                A7 = 0.0
                ' Vapor volumetric rate in ft3/s from the mass rate. This branch works from the
                ' whole-tray rates on Tray, not from QVapYPerValve.
                A1 = .VapRateLbHr / (3600 * .VapDensLbFt3)
                DensFac = Math.Sqrt(.VapDensLbFt3 / (.LiqDensLbFt3 - .VapDensLbFt3))
                A2 = A1 * DensFac
                ' WkLn is the liquid rate in US gallons per minute (7.481 gallons per cubic foot),
                ' and A4 turns it back into ft3/s with 0.002228.
                WkLn = 7.481 * .LiqRateLbHr / (60 * .LiqDensLbFt3)
                A4 = WkLn * 0.002228
                ' ThkTray here holds the ratio of hole diameter to tray thickness, the first
                ' variable of the coefficient polynomial.
                ThkTray = .HoleDiaIn / .TrayThkIn
                ' The density factors in A2 cancel, leaving A5 = (A1 / open area)² × ρV/ρL, a
                ' velocity head on the open area.
                A5 = A2 * A2 * (.LiqDensLbFt3 - .VapDensLbFt3) / (Pnl.OpenAreaSqFt ^ 2 * .LiqDensLbFt3)
                A3 = 0.0
                ' Ad holds two 16-term sets. Entries 1–16 equal Bk in HoleCoefficient and entries
                ' 17–32 equal its punch-down table Ak, so iLast picks the set by the punch
                ' direction.
                If Pnl.isPunchDown Then
                    iLast = 17
                Else
                    iLast = 1
                End If
                ' A3 = Σ Ad(k)·r^(i−1)·p^(j−1) for i, j = 1..4, where r is the hole/thickness
                ' ratio (B3 powers) and p is the percent open area (B4 powers). This is the
                ' orifice coefficient HoleCoefficient computes, but with no clamping of r or p.
                B3 = 1
                For B1 = 1 To 4
                    B4 = 1
                    For B2 = 1 To 4
                        A3 += Ad(iLast) * B3 * B4
                        iLast += 1
                        B4 = B4 * Pnl.pctOpenArea
                    Next
                    B3 = B3 * ThkTray
                Next
                ' Reduces to A1·√(ρV/ρL)/A4, a density-weighted vapor-to-liquid flow ratio. GFAir
                ' falls as this ratio grows and rises with the gap between pitch and hole
                ' diameter.
                A6 = A2 * Math.Sqrt((.LiqDensLbFt3 - .VapDensLbFt3) / .LiqDensLbFt3) / A4
                GFAir = (4.6 + 6.1 * (Pnl.PitchIn - .HoleDiaIn)) / (0.5 + A6 ^ 0.66667)
                PnlRes.PDropDryInStd = A3 * A5
                ' Total drop A7 is (A3 + GFAir) times A5, with a flattened form above A5 = 0.7. At
                ' 0.7 the two forms give 0.7 and 0.7035 times (A3 + GFAir), so the switch is
                ' nearly continuous.
                If A5 > 0.7 Then
                    A7 = 0.67 * (A3 + GFAir) * (A5 + 0.35)
                Else
                    A7 = (A3 + GFAir) * A5
                End If
                ' The wet drop is whatever remains of A7 after the dry part A3·A5.
                PnlRes.PDropWetInStd = A7 - PnlRes.PDropDryInStd
            End With
        ElseIf Tray.isKittelTray Then

            'calculation is based on kittel tables
            'get kittel index
            iShape = KGd.intKittelIndex(Tray.intValveTypeNum, Pnl.intType = 1, Pnl.SpacingAboveIn, Pnl.pctOpenArea)

            ' Only the ChFact slot is used afterward. A1 fills the other slots and is not read
            ' again in this branch.
            KGd.GetKittelConstants(iShape, A1, A1, A1, A1, A1, A1, ChFact, A1)

            ' Dry drop = Ch·F²/ρL, with F the open-area F-factor. Ch is also kept as the vibration
            ' constant.
            PnlRes.PDropDryInStd = ChFact * PnlRes.FSValveFtS ^ 2 / Tray.LiqDensLbFt3
            PnlRes.ChForVibration = ChFact
        ElseIf Tray.intValveTypeNum = 12 Then   'coast valve
            ' A power law on the air-equivalent CFM per unit, rescaled by 62.4/ρL. A liquid of 50
            ' lb/ft3 raises it by a factor of 1.248.
            PnlRes.PDropDryInStd = 0.002671 * VapYSqFt ^ 1.994 * 62.4 / Tray.LiqDensLbFt3
            PnlRes.ChForVibration = 0.002671

        ElseIf Tray.intValveTypeNum = 6 Then 'sold tray
            ' Same power law as type 12, with a coefficient about 2.5 times larger.
            PnlRes.PDropDryInStd = 0.0067171 * VapYSqFt ^ 1.994 * 62.4 / Tray.LiqDensLbFt3
            PnlRes.ChForVibration = 0.0067171

        Else
            With Tray
                ' After this block the code continues into the type switch below. Types 0, 1, 2
                ' and 13 then map to predefined types, 14 is flagged predefined under its own
                ' number, and 23 falls through unmapped.
                If .intValveTypeNum = 1 Or .intValveTypeNum = 2 Or .intValveTypeNum = 13 Or _
                           .intValveTypeNum = 0 Or .intValveTypeNum = 14 Or .intValveTypeNum = 23 Then 'A-Frame O-Type
                    '******** calculation of balanced light stage drop and reference velocity/units

                    With PnlRes
                        .UnitRefLights = 0.0 : .UnitRefHeavys = 0.0
                    End With
                    VelRefLights = 0 : VelrefHeavys = 0

                    ' Reference flow search: iPass 1 is the light units and iPass 2 the heavy
                    ' units. iDropCase 0 passes iColl 1 or 2 to PDropOAType. If the light search
                    ' fails, iDropCase 1 repeats with iColl 3 or 4, which select the same units
                    ' but skip the dimpled cap limit.
                    For iDropCase = 0 To 1
                        For iPass = 1 To 2
                            ' Without heavy units, only the light reference flow is sought.
                            If iPass = 2 And Pnl.pctHeavys = 0.0 Then Exit For
                            intSwitch = 1
                            ' Each pass restarts from a trial flow of 25 (a velocity head for type
                            ' 23) with the same settings, and H1 allows at most 30 trials.
                            VelS = 25.0
                            Pnl_KS = 0.01
                            VelGapFac = 0.0001
                            PRes = 0.01 : PResL = 200

                            For H1 = 1 To 30
                                If .intValveTypeNum = 23 Then
                                    ChFact2 = PDropKarbob(Tray, VelS, 1, iPass, KTemp)
                                    A5 = PDropKarbob(Tray, VelS, 2, iPass, KTemp)
                                Else
                                    ChFact2 = PDropOAType(Tray, Pnl, VelS, 1, iPass + iDropCase * 2, KTemp)
                                    A5 = PDropOAType(Tray, Pnl, VelS, 2, iPass + iDropCase * 2, KTemp)
                                End If
                                ' Zero when the unit's lift drop equals its open drop. The flow
                                ' where that happens becomes the reference for UnitRef
                                ' percentages.
                                A7 = A5 / ChFact2 - 1.0
                                If KGd.Iterate(VelS, A7, Pnl_KS, VelGapFac, PRes, PResL, intSwitch, G1, H2) > 0 Then
                                    If iPass = 1 Then
                                        VelRefLights = VelS
                                    Else
                                        VelrefHeavys = VelS
                                    End If
                                    Exit For
                                ElseIf H1 > 28 Then
                                    If iPass = 1 Then
                                        PnlRes.isUnitRefLightsOK = False
                                    End If
                                    Exit For
                                End If

                            Next

                            If PnlRes.isUnitRefLightsOK = False Then Exit For
                        Next

                        ' Type 23 never repeats, since its PDropKarbob calls take iPass without
                        ' the iDropCase offset. Otherwise a failed light search resets the flag
                        ' and runs the iDropCase 1 pass.
                        If .intValveTypeNum = 23 Or PnlRes.isUnitRefLightsOK Then Exit For
                        PnlRes.isUnitRefLightsOK = True

                    Next
                    ' With only light units, the drop is the larger of open and lift drop
                    ' (solution 0), and UnitRefLights is the flow as a percent of the reference
                    ' flow.
                    If Pnl.pctHeavys = 0.0 Then
                        If .intValveTypeNum = 23 Then
                            PnlRes.PDropDryInStd = PDropKarbob(Tray, VelH2DVL, 0, 1, KTemp)
                            PnlRes.ChForVibration = KTemp
                            If VelRefLights > 0.0 Then
                                ' For type 23 both values are velocity heads, so the square root
                                ' turns the head ratio into a velocity ratio: 0.25 against a
                                ' reference of 1.0 gives 50 percent.
                                PnlRes.UnitRefLights = 100.0 * Math.Sqrt(VelH2DVL / VelRefLights)
                            End If
                        Else
                            PnlRes.PDropDryInStd = PDropOAType(Tray, Pnl, VapCFMPerUnit, 0, 1, KTemp)
                            PnlRes.ChForVibration = KTemp
                            If VelRefLights > 0.0 Then
                                PnlRes.UnitRefLights = 100.0 * VapCFMPerUnit / VelRefLights
                            End If
                        End If
                    Else
                        If .intValveTypeNum = 23 Then
                            ChFact = PDropKarbob(Tray, VelH2DVL, 0, 1, KLight)
                            ' The per-unit light flow if the heavies stayed shut and all vapor
                            ' went through the lights. With 20 percent heavies, a flow of 10
                            ' becomes 12.5.
                            A6 = VelH2DVL / (1.0 - 0.01 * Pnl.pctHeavys)
                            ChFact2 = PDropKarbob(Tray, A6, 0, 1, KTemp)
                            A4 = PDropKarbob(Tray, VelH2DVL, 0, 2, KHeavy)
                            ' Heavy lift drop at a near-zero flow of 0.01, which is close to its
                            ' weight (and gap) term alone.
                            A5 = PDropKarbob(Tray, 0.01, 0, 2, KTemp2)

                        Else
                            ChFact = PDropOAType(Tray, Pnl, VapCFMPerUnit, 0, 1, KLight)
                            A6 = VapCFMPerUnit / (1.0 - 0.01 * Pnl.pctHeavys)
                            ChFact2 = PDropOAType(Tray, Pnl, A6, 0, 1, KTemp)
                            A4 = PDropOAType(Tray, Pnl, VapCFMPerUnit, 0, 2, KHeavy)
                            A5 = PDropOAType(Tray, Pnl, 0.01, 0, 2, KTemp2)


                        End If
                        ' Three outcomes follow. If both groups at the same flow give drops within
                        ' 0.01, no split is needed. If the lights carrying everything stay below
                        ' the heavies' starting lift drop, the heavies stay closed. Otherwise a
                        ' balanced split is searched.
                        If Math.Abs(A4 - ChFact) <= 0.01 Then
                            PnlRes.PDropDryInStd = ChFact
                            PnlRes.ChForVibration = KLight
                            If VelRefLights > 0.0 Then
                                If .intValveTypeNum = 23 Then
                                    PnlRes.UnitRefLights = 100.0 * Math.Sqrt(VelH2DVL / VelRefLights)
                                Else
                                    PnlRes.UnitRefLights = 100.0 * VapCFMPerUnit / VelRefLights
                                End If
                            End If
                            If VelrefHeavys > 0.0 Then
                                If .intValveTypeNum = 23 Then
                                    PnlRes.UnitRefHeavys = 100.0 * Math.Sqrt(VelH2DVL / VelrefHeavys)
                                Else
                                    PnlRes.UnitRefHeavys = 100.0 * VapCFMPerUnit / VelrefHeavys
                                End If
                            End If
                        ElseIf ChFact2 <= A5 Then ' unequal drops but f1 =>f2

                            ' Heavies stay closed: the drop is the all-through-lights value
                            ' ChFact2, and UnitRefLights uses that raised light flow A6.
                            PnlRes.UnitRefLights = 100.0 * A6 / VelRefLights
                            PnlRes.PDropDryInStd = ChFact2
                            PnlRes.ChForVibration = KLight
                        Else

                            '*****find balanced dry pressure drop

                            intSwitch = 1
                            ' VelS is now the fraction of vapor through the light units, started
                            ' at 0.75 and solved so that both groups show the same drop.
                            VelS = 0.75
                            Pnl_KS = 0.01
                            VelGapFac = 0.00001
                            PRes = 0.001
                            PResL = 1.0
                            For H1 = 1 To 50
                                '** calculate the pressures and the new value

                                If .intValveTypeNum = 23 Then
                                    VelL = VelH2DVL * VelS / (1.0 - 0.01 * Pnl.pctHeavys)
                                    ChFact = PDropKarbob(Tray, VelL, 0, 1, KLight)
                                    VelH = VelH2DVL * (1.0 - VelS) / (0.01 * Pnl.pctHeavys)
                                    A4 = PDropKarbob(Tray, VelH, 0, 2, KHeavy)
                                Else
                                    ' Per-unit flows for the split. With pctHeavys 50, 10 per unit
                                    ' overall and VelS 0.75, the lights get 10·0.75/0.5 = 15 and
                                    ' the heavies 10·0.25/0.5 = 5.
                                    VelL = VapCFMPerUnit * VelS / (1.0 - 0.01 * Pnl.pctHeavys)
                                    ChFact = PDropOAType(Tray, Pnl, VelL, 0, 1, KLight)
                                    VelH = VapCFMPerUnit * (1.0 - VelS) / (0.01 * Pnl.pctHeavys)
                                    A4 = PDropOAType(Tray, Pnl, VelH, 0, 2, KHeavy)
                                End If
                                ' Vanishes when the split balances the light and heavy drops.
                                A7 = 1.0 - ChFact / A4
                                If KGd.Iterate(VelS, A7, Pnl_KS, VelGapFac, PRes, PResL, intSwitch, G1, H2) > 0 Then
                                    PnlRes.isBalancedDryDropLH = True
                                    PnlRes.PDropDryInStd = ChFact
                                    PnlRes.ChForVibration = ((KLight + KHeavy) / 2.0)
                                    If VelRefLights > 0.0 Then
                                        PnlRes.UnitRefLights = 100.0 * VelL / VelRefLights
                                    End If
                                    If VelrefHeavys > 0.0 Then
                                        PnlRes.UnitRefHeavys = 100.0 * VelH / VelrefHeavys
                                    End If
                                    Exit For
                                End If
                                ' The flag is cleared on trials 49 and 50 without convergence; a
                                ' success on trial 50 sets it back to True.
                                If H1 > 48 Then
                                    PnlRes.isBalancedDryDropLH = False
                                End If

                            Next
                            ' A failed search from 0.75 is retried from a light fraction of 0.25.
                            ' If that also fails, the flag stays False from the first search.
                            If PnlRes.isBalancedDryDropLH = False Then
                                intSwitch = 1
                                VelS = 0.25
                                Pnl_KS = 0.01
                                VelGapFac = 0.00001
                                PRes = 0.001
                                PResL = 1.0
                                For H1 = 1 To 50
                                    '** calculate the pressures and the new value

                                    If .intValveTypeNum = 23 Then
                                        VelL = VelH2DVL * VelS / (1.0 - 0.01 * Pnl.pctHeavys)
                                        ChFact = PDropKarbob(Tray, VelL, 0, 1, KLight)
                                        VelH = VelH2DVL * (1.0 - VelS) / (0.01 * Pnl.pctHeavys)
                                        A4 = PDropKarbob(Tray, VelH, 0, 2, KHeavy)
                                    Else
                                        VelL = VapCFMPerUnit * VelS / (1.0 - 0.01 * Pnl.pctHeavys)
                                        ChFact = PDropOAType(Tray, Pnl, VelL, 0, 1, KLight)
                                        VelH = VapCFMPerUnit * (1.0 - VelS) / (0.01 * Pnl.pctHeavys)
                                        A4 = PDropOAType(Tray, Pnl, VelH, 0, 2, KHeavy)
                                    End If
                                    A7 = 1.0 - ChFact / A4
                                    If KGd.Iterate(VelS, A7, Pnl_KS, VelGapFac, PRes, PResL, intSwitch, G1, H2) > 0 Then
                                        PnlRes.isBalancedDryDropLH = True
                                        PnlRes.PDropDryInStd = ChFact
                                        PnlRes.ChForVibration = ((KLight + KHeavy) / 2.0)
                                        If VelRefLights > 0.0 Then
                                            PnlRes.UnitRefLights = 100.0 * VelL / VelRefLights
                                        End If
                                        If VelrefHeavys > 0.0 Then
                                            PnlRes.UnitRefHeavys = 100.0 * VelH / VelrefHeavys
                                        End If
                                        Exit For
                                    End If

                                Next

                            End If

                        End If
                    End If
                End If
            End With

            ' From here, ThkTray holds the net rise, DiaHole the tray thickness and DiaValve the
            ' panel pitch, as inputs to the correlations for types 10, 7, 8, 36 and 9.
            With Tray
                ThkTray = .NetRiseIn
                DiaHole = .TrayThkIn
                DiaValve = Pnl.PitchIn
            End With

            'value calculate factor for diameter of hole depending on  the type
            If Tray.intValveTypeNum = 11 Then   'borden tray
                ' Type 11 combines the hole F-factor (rate / hole area × √ρV) with an orifice
                ' coefficient from hole diameter over tray thickness. That coefficient is also
                ' stored in ParS5.
                A2 = QVapYPerValve / Pnl.HoleAreaSqFt * Math.Sqrt(Tray.VapDensLbFt3)
                ratioCaps = Tray.HoleDiaIn / Tray.TrayThkIn
                ChFact = HoleCoefficient(Pnl.pctOpenArea, ratioCaps, Pnl.isPunchDown)
                PnlRes.ParS5 = ChFact
                ' VelGapFac is reused as a liquid head: a crest term 0.4·load^0.667 plus ParS6
                ' times the weir height.
                A5 = 1.197 : VelGapFac = (0.4 * PnlRes.LoadInWeirWithoutBypass ^ 0.667) + PnlRes.ParS6 * Pnl.WeirHtIn

                ' exp(−1.197·h/(h + 5.338)) lowers the coefficient as the head rises: h = 0 gives
                ' 1, h = 5.338 gives about 0.55, and large heads approach about 0.30.
                HeadFac = Math.Exp(-A5 * VelGapFac / (VelGapFac + 5.338))
                PnlRes.PDropDryInStd = HeadFac * ChFact * A2 * A2 / Tray.LiqDensLbFt3
                PnlRes.ChForVibration = HeadFac * ChFact
            ElseIf Tray.intValveTypeNum = 10 Then 'ballast-v6+v3 tray
                ' K = 0.012002/tray thickness + 0.039873/net rise². A zero net rise gives K = 0
                ' and so a zero drop, rather than a division by zero.
                If ThkTray > 0.0 Then
                    ChFact = 0.012002 / DiaHole + 0.039873 / (ThkTray * ThkTray)
                Else
                    ChFact = 0.0
                End If
                PnlRes.PDropDryInStd = ChFact * VelH2DVL
                PnlRes.ParK2 = ChFact
                PnlRes.ChForVibration = ChFact
            ElseIf Tray.intValveTypeNum = 7 Or Tray.intValveTypeNum = 8 Or Tray.intValveTypeNum = 36 Then 'multi trays
                ' A zero net rise or pitch ends the method with zero drop before the negative
                ' powers below are taken. ParK2 and ChForVibration keep whatever they held.
                If ThkTray = 0 Or DiaValve = 0 Then
                    PnlRes.PDropDryInStd = 0
                    Exit Sub
                End If
                ' This fitted K is stored only as ParK2. The drop comes from one of the two forms
                ' below.
                ChFact = 0.00643878 * ThkTray ^ -2.91228 + 0.0000118827 * DiaHole ^ -3.86587 + 0.382977 * DiaValve ^ -0.691613

                If Tray.isNyeTrays = True Then
                    A1 = (57.3928 - 612.741 * DiaHole + 2407.85 * DiaHole * DiaHole + 0.0157008 * ThkTray ^ -3.91529) * Math.Atan(VelH2DVL * (0.0663373 - 0.00325307 * DiaValve - 0.1161 * ThkTray))
                    ' The arctangent form is used unless it gives under 0.0001, negative values
                    ' included. In that case K·VelH2DVL is used instead.
                    If A1 < 0.0001 Then
                        PnlRes.PDropDryInStd = ChFact * VelH2DVL
                    Else
                        PnlRes.PDropDryInStd = A1

                    End If

                Else
                    ' Non-Nye multi trays use 0.008·F² on the open-area F-factor, rescaled by
                    ' 62.4/ρL. 0.008 is the vibration constant in both cases.
                    A6 = QVapYPerValve * Math.Sqrt(Tray.VapDensLbFt3) / Pnl.OpenAreaSqFt

                    A1 = 0.008 * A6 ^ 2

                    PnlRes.PDropDryInStd = A1 * 62.4 / Tray.LiqDensLbFt3

                End If
                PnlRes.ParK2 = ChFact
                PnlRes.ChForVibration = 0.008

            ElseIf Tray.intValveTypeNum = 9 Then 'universal getmesh
                ' As with the multi trays, the fitted K goes only to ParK2. The drop uses a 1.86
                ' power of the open-area F-factor.
                ChFact = 0.086796 * ThkTray ^ -2.01029 + 0.0291442 * DiaHole ^ -0.742061 - 2.20749 * DiaValve ^ -5.54043
                PnlRes.ParK2 = ChFact
                A6 = QVapYPerValve * Math.Sqrt(Tray.VapDensLbFt3) / Pnl.OpenAreaSqFt
                PnlRes.PDropDryInStd = 0.01606365 * A6 ^ 1.86 * 62.4 / Tray.LiqDensLbFt3
                PnlRes.ChForVibration = 0.01606365

            Else
                '************** point to a predefined tray
                blnPredefined = False : iTypePredefined = Tray.intValveTypeNum
                ' Maps the valve type to a table type for AdjHeadDropToTray. An unlisted type
                ' keeps its own number, and AdjHeadDropToTray returns 0 for numbers it does not
                ' handle.
                Select Case Tray.intValveTypeNum
                    Case 0 : blnPredefined = True : iTypePredefined = 3 'thermal/injet valve
                    Case 1 : blnPredefined = True : iTypePredefined = 16 'universal valve
                    Case 2 : blnPredefined = True : iTypePredefined = 18 'universal valve dimpled
                    Case 14 : blnPredefined = True
                    Case 13 : blnPredefined = True : iTypePredefined = 16 'ballast balanced
                        ' Type 13 bases the velocity head on a 1.125 in circle per unit: about
                        ' 0.994 in², or 0.0069 ft², each, so 100 units give about 0.69 ft².
                        DiaValvePredef = uConv.Pi * 0.25 * 1.125 * 1.125 'inch^2
                        DiaValvePredef = DiaValvePredef / 144.0 * Pnl.Units
                        VelH2DVL = (QVapYPerValve / Pnl.HoleAreaSqFt) ^ 2 * Tray.VapDensLbFt3 / Tray.LiqDensLbFt3
                        VelH2DVL = (QVapYPerValve / DiaValvePredef) ^ 2 * Tray.VapDensLbFt3 / Tray.LiqDensLbFt3

                End Select
                ratioValve = 1.0

                With Tray
                    intSwitch = 1
                    VelS = 1.0
                    ' VelS is the light vapor fraction. It is 1 with no heavies; otherwise the
                    ' search starts from 0.75.
                    If Pnl.pctHeavys > 0.0 Then VelS = 0.75

                    Pnl_KS = 0.01 : VelGapFac = 0.00001 : PRes = 0.01 : PResL = 1.0
                    For H1 = 1 To 50
                        'calculate area of light units
                        DiaValvePredef = VelS / (1.0 - 0.01 * Pnl.pctHeavys)
                        ' The velocity multiplier for the lights, squared into the head. With 40
                        ' percent heavies and VelS 0.75, the lights see 1.25 times the velocity
                        ' and 1.5625 times VelH2DVL.
                        VeloHolePredef = VelH2DVL * DiaValvePredef * DiaValvePredef
                        ChFact = AdjHeadDropToTray(iTypePredefined, .TrayThkIn, .LUnitNetRiseIn, .LUnitThkIn, VeloHolePredef, .LiqDensLbFt3, Pnl.UnitsDenspSqFt, .ValveMatDensLbFt3, UnitRefL, ParK2L, ConstK2L)
                        ' Without heavies, the loop ends after this single light evaluation.
                        If Pnl.pctHeavys = 0.0 Then DiaValve = ConstK2L : Exit For
                        'calculate area of heavy units
                        DiaValvePredef = (1.0 - VelS) / (0.01 * Pnl.pctHeavys)
                        ' Heavy multiplier (1 − VelS)/heavy fraction. With the numbers above,
                        ' 0.25/0.4 = 0.625, giving a head factor of 0.390625.
                        VeloHolePredef = VelH2DVL * DiaValvePredef * DiaValvePredef
                        ' The heavy call's ParK2 and ConstantK2 outputs land in DiaHole and
                        ' DiaValve, so the vibration constant below averages the light and heavy
                        ' constants. When pctHeavys is zero this call never runs, and DiaValve
                        ' takes the light constant instead.
                        A4 = AdjHeadDropToTray(iTypePredefined, .TrayThkIn, .HUnitNetRiseIn, .HUnitThkIn, VeloHolePredef, .LiqDensLbFt3, Pnl.UnitsDenspSqFt, .ValveMatDensLbFt3, UnitRefH, DiaHole, DiaValve)
                        ' A zero heavy drop, from an unhandled type or an early exit in
                        ' AdjHeadDropToTray, gets an error of 1000 instead of a division by zero.
                        If A4 = 0.0 Then
                            A7 = 1000.0
                        Else
                            A7 = 1.0 - ChFact / A4
                        End If
                        If KGd.Iterate(VelS, A7, Pnl_KS, VelGapFac, PRes, PResL, intSwitch, G1, H2) > 0 Then
                            Exit For
                        ElseIf H1 > 20 AndAlso VelS > 0.99 Then
                            VelS = 1.0 : UnitRefH = 0.0 : Exit For
                        End If

                        If H1 > 48 Then
                            PnlRes.isBalancedDryDropLH = False
                        End If
                    Next
                End With

                ' UnitRefL and UnitRefH are written only by AdjHeadDropToTray. They stay 0 for
                ' this call, or keep their last value, when it exits early.
                PnlRes.UnitRefLights = UnitRefL
                PnlRes.UnitRefHeavys = UnitRefH
                ' Types 0, 1, 2, 13 and 14 keep the drop from the light/heavy balance above unless
                ' it is zero. Every other type that reaches here, including 23, gets the
                ' light-unit drop from this search instead.
                If blnPredefined = False Or PnlRes.PDropDryInStd = 0.0 Then
                    PnlRes.ParK2 = ParK2L
                    PnlRes.ChForVibration = ((ConstK2L + DiaValve) / 2.0)
                    PnlRes.PDropDryInStd = ChFact
                End If

            End If
        End If

    End Sub
    ''' <summary>
    ''' Drop model used for type 23. It scales the VelH2DVL argument it is given, using the heavy
    ''' unit thickness when iColl is 2 and the light thickness otherwise.
    ''' </summary>
    Private Function PDropKarbob(ByVal wTray As KGTrayObjects.wTray, ByVal VelH2DVL As Double, ByVal iSolution As Short, ByVal iColl As Short, ByRef ChForVib As Double) As Double
        'used calculation for Karbob from chemical engineering february 1992
        Dim ChFact, TOFac, ChFactL, ChFactM As Double

        With wTray
            ' TOFac rises linearly from 0.92 at thickness KGd.UniThkIn(10) to 1.05 at
            ' KGd.UniThkIn(14), so a thickness halfway between gives 0.985. Thicknesses outside
            ' that span extrapolate.
            TOFac = 0.92 + 0.13 * (.TrayThkIn - KGd.UniThkIn(10)) / (KGd.UniThkIn(14) - KGd.UniThkIn(10))
            ChFactL = TOFac * VelH2DVL
            If iColl = 2 Then
                ChFactM = .HUnitThkIn
            Else
                ChFactM = .LUnitThkIn
            End If
            ' Lift drop: a weight head of 1.6696·thickness·metal density/liquid density, plus 0.2
            ' times the velocity head.
            ChFactM = 1.6696 * ChFactM * .ValveMatDensLbFt3 / .LiqDensLbFt3 + 0.2 * VelH2DVL
            ' Solution 0 returns the larger drop and reports its slope (TOFac or 0.2) in ChForVib.
            ' Solutions 1 and 2 return the open or lift drop and leave ChForVib untouched, and any
            ' other value returns 0.
            Select Case iSolution
                Case 0 : ChFact = ChFactL
                    ChForVib = TOFac
                    If ChFactM > ChFactL Then ChFact = ChFactM : ChForVib = 0.2
                Case 1 : ChFact = ChFactL
                Case 2 : ChFact = ChFactM
            End Select


        End With

        PDropKarbob = ChFact

    End Function
    ''' <summary>
    ''' Open and lift drops for one unit group, or blended for lights and heavies, rescaled by
    ''' 62.4/ρL; VelHole is a per-unit CFM. iColl 0 blends both groups when heavies exist, 1 and 3
    ''' take the lights, 2 and 4 the heavies, and only 0, 1 and 2 apply the dimpled cap limit.
    ''' iSolution 1 returns the open drop and 2 the lift drop, while 0 returns the larger with its K
    ''' in ChForVib.
    ''' </summary>
    Private Function PDropOAType(ByVal wTray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, ByVal VelHole As Double, ByVal iSolution As Short, ByVal iColl As Short, ByRef ChForVib As Double) As Double
        Dim KFac, ParK1, VelVapSqrt, RatioThkDia, HoleDiaIn, cap, gap As Double
        Dim K2Open, K2Lift, K2Cap, DynHead, OpenDrop, LiftDrop, CapDrop, WeightHead As Double
        Dim DropMax, DropMin, ratioValve, HeavyValveMass, NetRiseIn, ThkIn, ChFact As Double
        Dim OpenDropL, LiftDropL, K2OpenL, K2LiftL As Double
        Dim OpenDropH, LiftDropH, K2OpenH, K2LiftH As Double
        Dim NrCategoryEqDia, iUnit, nUnits As Short
        Dim LiftLow, LiftHigh As Object

        '***************read variables
        LiftLow = New Object() {0.0, -10.0, 4.0, 8.5, 7.0, 5.0, 8.0, 7.0, 7.0, 7.0}
        ' For each equivalent-diameter category 1 to 9, the air-equivalent flows bounding the band
        ' over which a mixed panel's lift drop moves from the smaller group drop to the larger.
        LiftHigh = New Object() {0.0, 16.2, 20.0, 22.0, 20.0, 18.0, 17.0, 24.0, 24.0, 24.0}

        'read constants
        ParK1 = 1.985
        With wTray
            ' Air-equivalent per-unit flow, as in the caller. It drives both the dynamic lift head
            ' and the blend ratio.
            VelVapSqrt = VelHole * Math.Sqrt(.VapDensLbFt3 / 0.075)
            ' RatioThkDia carries the tray thickness, which type 2 later replaces with 0.301. It
            ' is passed to CalcValveOpenDrop as its thickness.
            RatioThkDia = .TrayThkIn : HoleDiaIn = .HoleDiaIn

            If .intValveTypeNum = 1 Or .intValveTypeNum = 2 Or .intValveTypeNum = 13 Then
                cap = 0.082 : gap = 0.15
                If .intValveTypeNum = 2 Then
                    cap = 0.065
                    If .isDimpledValve Then
                        gap = 0.05
                    Else
                        gap = 0.11
                    End If
                    RatioThkDia = 0.301
                End If
                HeavyValveMass = 1.0
                NrCategoryEqDia = 1
                ' Non-spin valves get a 1.337 weight factor, and non-spin types 1 and 13 use
                ' category 2. Spin type 2 uses category 9 with a 0.175 gap that overrides the
                ' dimpled gap. Spin types 1 and 13 keep category 1 and factor 1.0.
                If .isSpinValve = False Then
                    If .intValveTypeNum = 1 Or .intValveTypeNum = 13 Then
                        NrCategoryEqDia = 2
                    End If
                    HeavyValveMass = 1.337
                ElseIf .intValveTypeNum = 2 Then
                    NrCategoryEqDia = 9
                    gap = 0.175
                End If
                ' Type 13 uses a fixed 1.5313 in hole diameter instead of the tray's.
                If .intValveTypeNum = 13 Then
                    HoleDiaIn = 1.5313
                End If

            Else 'for grids and trays with very little open area
                ' Other callers' types, such as 0 and 14, use a 1.15 weight factor, cap 0.095, gap
                ' 0.215, and category 5 for spin valves or 6 otherwise.
                HeavyValveMass = 1.15
                cap = 0.095 : gap = 0.215
                NrCategoryEqDia = 5
                If Not .isSpinValve Then NrCategoryEqDia = 6
            End If

            ' Two unit groups are evaluated only for the combined request (iColl 0) on a panel
            ' with heavies.
            If iColl = 0 And Pnl.pctHeavys > 0.0 Then
                nUnits = 2
            Else
                nUnits = 1
            End If
            For iUnit = 1 To nUnits
                Select Case iColl
                    Case 0
                        NetRiseIn = .LUnitNetRiseIn
                        ThkIn = .LUnitThkIn
                        If iUnit = 2 Then
                            NetRiseIn = .HUnitNetRiseIn
                            ThkIn = .HUnitThkIn
                        End If
                    Case 1, 3
                        NetRiseIn = .LUnitNetRiseIn
                        ThkIn = .LUnitThkIn
                    Case 2, 4
                        NetRiseIn = .HUnitNetRiseIn
                        ThkIn = .HUnitThkIn
                End Select
                ' Open drop through the unit's equivalent orifice at this net rise.
                OpenDrop = CalcValveOpenDrop(NetRiseIn, RatioThkDia, .intValveTypeNum, .VapDensLbFt3, HoleDiaIn, .ValveDiaIn, VelHole, NrCategoryEqDia, K2Open)
                ' Weight head of the unit: thickness × metal density × weight factor / 62.4. For
                ' example, 0.06 × 500 × 1 / 62.4 gives about 0.48.
                WeightHead = ThkIn * .ValveMatDensLbFt3 * HeavyValveMass / 62.4
                ' The dynamic lift coefficient grows exponentially with the weight head: 0.48
                ' gives exp(−10.0008 + 1.412), about 1.9e-4, and type 2 keeps 52.5 percent of
                ' that.
                KFac = Math.Exp(-10.0008415 + 2.9417987 * WeightHead)
                If .intValveTypeNum = 2 Then
                    KFac *= 0.525
                End If
                DynHead = KFac * VelVapSqrt ^ ParK1
                K2Lift = KFac
                ' A dynamic head above 100 is dropped to 0, so the lift drop falls back to gap
                ' plus weight.
                If DynHead > 100.0 Then
                    DynHead = 0.0
                End If
                LiftDrop = gap + WeightHead + DynHead
                ' For dimpled valves, the lift drop is capped at the open drop computed with the
                ' cap height as the net rise.
                If .isDimpledValve And iColl < 3 Then
                    CapDrop = CalcValveOpenDrop(cap, RatioThkDia, .intValveTypeNum, .VapDensLbFt3, HoleDiaIn, .ValveDiaIn, VelHole, NrCategoryEqDia, K2Cap)
                    If LiftDrop > CapDrop Then
                        LiftDrop = CapDrop
                    End If
                End If
                If iUnit = 1 Then
                    OpenDropL = OpenDrop
                    LiftDropL = LiftDrop
                    K2OpenL = K2Open
                    K2LiftL = K2Lift
                Else
                    OpenDropH = OpenDrop
                    LiftDropH = LiftDrop
                    K2OpenH = K2Open
                    K2LiftH = K2Lift
                End If
            Next

            ' When two groups are blended, the lift drop moves from the smaller to the larger
            ' group drop as the air-equivalent flow crosses the category's LiftLow–LiftHigh band.
            ' Open drops and K values are plain averages.
            If nUnits > 1 Then
                If LiftDropL > LiftDropH Then
                    DropMax = LiftDropL
                    DropMin = LiftDropH
                Else
                    DropMax = LiftDropH
                    DropMin = LiftDropL
                End If
                ' For category 1 (−10 to 16.2), a flow of 3.1 gives (3.1 + 10)/26.2 = 0.5, an even
                ' mix. The ratio is clipped to 0..1.
                ratioValve = (VelVapSqrt - LiftLow(NrCategoryEqDia)) / (LiftHigh(NrCategoryEqDia) - LiftLow(NrCategoryEqDia))
                If ratioValve > 1.0 Then ratioValve = 1.0
                If ratioValve < 0.0 Then ratioValve = 0.0
                LiftDrop = DropMax * ratioValve + DropMin * (1.0 - ratioValve)
                OpenDrop = (OpenDropL + OpenDropH) / 2.0
                K2Open = (K2OpenL + K2OpenH) / 2.0
                K2Lift = (K2LiftL + K2LiftH) / 2.0
            End If

            ' Solution 0 takes the larger of open and lift drop, with the matching K. Solutions 1
            ' and 2 leave ChForVib unset, and any other value returns 0.
            Select Case iSolution
                Case 0
                    ChFact = OpenDrop
                    ChForVib = K2Open
                    If LiftDrop > OpenDrop Then
                        ChFact = LiftDrop
                        ChForVib = K2Lift
                    End If
                Case 1
                    ChFact = OpenDrop
                Case 2
                    ChFact = LiftDrop
            End Select
            ' Rescaled by 62.4/ρL, the water-to-liquid density ratio.
            PDropOAType = ChFact * 62.4 / .LiqDensLbFt3
        End With
    End Function

    ''' <summary>
    ''' Splits panel vapor between the insert and the panel's own units, then uses KGd.Iterate to
    ''' solve for the value at which the insert path's drop equals PnlRes.PDropInStd. With face
    ''' holes fixed, the unknown is the percent of balancing flow; otherwise that percent is fixed
    ''' and the unknown is face holes per foot. Afterward it sizes holes and insert height and
    ''' computes the weir back pressure and the reported velocities.
    ''' </summary>
    Friend Sub ComputeNyeInsertDrop(ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As KGTrayObjects.wPnlRes)
        Dim VelImp2, VelHoleSht, VelVapLgt, AA, AA2, KS1, KS2, DiaInsert2, VelHoleLgtSqFt As Double
        Dim VelAlongShtNye, VelUnitLgt, FaceHoles, e4, VelSptKS4, Head As Double
        Dim intSwitch As Short = 1
        Dim iColl As Short
        Dim isToggleNyeBalFlow As Boolean
        Dim LoadInWeirAA2, ChFactSht, VelVapSht, VelNye, ParB2, KS7, KS6, ParAA2, RatioSolidArea As Double
        Dim VelImp2a, RatioHoleToThk, LoadInsert, VelImp, AreaNye, KS4, LoadInsertOld As Double

        PnlRes.isNyePDropOK = True

        ' VB gives And priority over Or. Face holes count as fixed when the flag is set, or when a
        ' design is set and a positive count exists.
        If Pnl.isNyeFaceHolesF = True Or Pnl.NyeFaceHoles > 0 And Tray.isDesignSet = True Then
            isToggleNyeBalFlow = False
            FaceHoles = Pnl.NyeFaceHoles
            PnlRes.NyeFaceHoles = FaceHoles
            PnlRes.pctNyeBalFlow = 0.0
            ' In this mode, LoadInsert is the percent of the balancing vapor ratio sent through
            ' the insert, starting at 100.
            LoadInsert = 100.0
            AreaNye = 10000.0
            KS4 = 0.01
            ' Bottom holes come from the panel when given. Otherwise they are 1.414 × face holes ×
            ' (face dia / bottom dia)², rounded half up and at least 1, so 10 face holes of equal
            ' diameter give 14.
            If (Tray.isDesignSet = True Or Pnl.isNyeBtmHolesF = True) And Pnl.NyeBtmHoles > 0 Then
                VelImp2 = Pnl.NyeBtmHoles
                PnlRes.NyeBtmHoles = VelImp2
            Else
                RatioSolidArea = Pnl.NyeFaceHoleDiaIn / Pnl.NyeBtmHoleDiaIn
                VelImp2 = 1.414 * FaceHoles * RatioSolidArea * RatioSolidArea
                VelImp2 = Fix(VelImp2 + 0.5)
                If VelImp2 < 1 Then VelImp2 = 1
            End If
        Else
            isToggleNyeBalFlow = True
            PnlRes.pctNyeBalFlow = Pnl.pctNyeBalFlow
            ' Without a detailed design, a set insert ratio gives the percent as 100·(NyeRatio −
            ' 1)/rtNyeInserttoAA.
            If Tray.isDetailDsg = False And Pnl.isNyeRatioF = True Then
                PnlRes.pctNyeBalFlow = 100.0 * (Pnl.NyeRatio - 1.0) / Pnl.rtNyeInserttoAA
            End If

            ' A zero percent from either source falls back to 100.
            If PnlRes.pctNyeBalFlow = 0 Then PnlRes.pctNyeBalFlow = 100.0
            ' In this mode, LoadInsert is face holes per foot of insert face, starting at 24.1.
            LoadInsert = 24.1
            AreaNye = 100
            KS4 = 1.0
        End If

        '***********************************************************************************************

        AA = 0.5
        AA2 = 0.001
        ' iColl counts passes through the loop, at most 51. From the twentieth pass on, the loop
        ' may settle on the best trial so far.
        iColl = 0

        'correct vapor flow for vapor on top of bubbling device
        Do
            ' Insert-to-rest vapor ratio: rtNyeInserttoAA scaled by the trial percent when holes
            ' are fixed, or by the fixed percent otherwise.
            If isToggleNyeBalFlow = False Then
                PnlRes.rtVapFlowNyeIns = Pnl.rtNyeInserttoAA * LoadInsert / 100.0
            Else
                PnlRes.rtVapFlowNyeIns = Pnl.rtNyeInserttoAA * PnlRes.pctNyeBalFlow / 100.0
            End If
            VelVapSht = Tray.VapRateCFS * PnlRes.rtVapFlow
            ' Insert share of the panel vapor V at ratio r to the rest is r·V/(1 + r). With r =
            ' 0.25 and V = 10 ft3/s, 2 go through the insert and 8 elsewhere.
            PnlRes.NyeInsVapRateCFS = PnlRes.rtVapFlowNyeIns * VelVapSht / (1.0 + PnlRes.rtVapFlowNyeIns)
            ' The remainder goes to ComputeDryPressureDrop, which refreshes the PnlRes drops,
            ' including the wet drop used for the face head factor below.
            VelVapSht = VelVapSht - PnlRes.NyeInsVapRateCFS

            'calculate the dry and wet drop
            ComputeDryPressureDrop(Tray, Pnl, PnlRes, VelVapSht)
            If Pnl.isNyeInsertHtF = True Then
                PnlRes.NyeInsertHtIn = Pnl.NyeInsertHtIn
            Else

                ' The default insert height steps up with face holes per foot. The fixed-holes
                ' path uses thresholds 31.1, 51 and 68; the searched path uses 31.3, 51.5 and
                ' 68.7.
                PnlRes.NyeInsertHtIn = 1.4961
                If isToggleNyeBalFlow = False Then
                    VelNye = FaceHoles / Pnl.NyeInsertFaceLgtFt
                    If VelNye > 31.1 Then PnlRes.NyeInsertHtIn = 2.0866
                    If VelNye > 51.0 Then PnlRes.NyeInsertHtIn = 2.6772
                    If VelNye > 68.0 Then PnlRes.NyeInsertHtIn = 3.2677
                Else
                    If LoadInsert > 31.3 Then PnlRes.NyeInsertHtIn = 2.0866
                    If LoadInsert > 51.5 Then PnlRes.NyeInsertHtIn = 2.6772
                    If LoadInsert > 68.7 Then PnlRes.NyeInsertHtIn = 3.2677

                End If

            End If
            If isToggleNyeBalFlow = True Then
                ' While holes are being searched, face and bottom counts follow the trial density
                ' and are not rounded until after the loop.
                FaceHoles = LoadInsert * Pnl.NyeInsertFaceLgtFt
                VelNye = Pnl.NyeFaceHoleDiaIn / Pnl.NyeBtmHoleDiaIn
                VelImp2 = 1.414 * FaceHoles * VelNye * VelNye
            End If

            'jet velocities through face and bottom holes
            DiaInsert2 = PnlRes.NyeInsertHtIn * Pnl.NyeInsertFaceLgtFt / 12.0
            ' Total face hole area in ft². DiaInsert2 is the insert face area in ft² (height in
            ' inches × length in feet / 12), so ParB2 is the face open fraction.
            VelHoleLgtSqFt = FaceHoles * uConv.Pi * Pnl.NyeFaceHoleDiaIn ^ 2 * 0.25 / 144.0 ' in square ft
            ParB2 = VelHoleLgtSqFt / DiaInsert2
            RatioHoleToThk = Pnl.NyeFaceHoleDiaIn / Tray.TrayThkIn
            ' Face holes use the punch-down table unless punched out, and the open fraction is
            ' passed as a percent.
            KS6 = HoleCoefficient(ParB2 * 100.0, RatioHoleToThk, Pnl.isNyeFacePunchOut = False)
            VelAlongShtNye = PnlRes.NyeInsVapRateCFS / VelHoleLgtSqFt
            ParAA2 = 1.197
            VelUnitLgt = VelAlongShtNye * System.Math.Sqrt(Tray.VapDensLbFt3)
            ' The face coefficient gets the same head factor exp(−1.197h/(h + 5.338)) as type 11,
            ' with h the panel wet drop.
            Head = PnlRes.PDropWetInStd
            ChFactSht = System.Math.Exp(-ParAA2 * Head _
                    / (Head + 5.338))
            PnlRes.NyeFacePDropDryIn = ChFactSht * KS6 * VelUnitLgt * VelUnitLgt _
                    / Tray.LiqDensLbFt3

            VelHoleSht = VelImp2 * uConv.Pi * Pnl.NyeBtmHoleDiaIn ^ 2 * 0.25 / 144.0 ' in square ft
            VelVapLgt = PnlRes.NyeInsVapRateCFS / VelHoleSht
            ' The bottom open fraction is taken against the insert area, and the bottom
            ' coefficient gets no head factor.
            ParB2 = VelHoleSht / Pnl.NyeInsertAreaSqFt
            RatioHoleToThk = Pnl.NyeBtmHoleDiaIn / Tray.TrayThkIn
            KS7 = HoleCoefficient(ParB2 * 100.0, RatioHoleToThk, Pnl.isNyeBtmPunchDown)
            VelUnitLgt = VelVapLgt * System.Math.Sqrt(Tray.VapDensLbFt3)
            PnlRes.NyeBtmPDropDryIn = KS7 * VelUnitLgt * VelUnitLgt _
                    / Tray.LiqDensLbFt3
            ' Replaces the vibration constant set by ComputeDryPressureDrop with the mean of the
            ' face and bottom coefficients.
            PnlRes.ChForVibration = (ChFactSht * KS6 + KS7) / 2.0

            'Compute total Nye pressure drop
            PnlRes.NyeInsPDropIn = PnlRes.NyeBtmPDropDryIn + PnlRes.NyeFacePDropDryIn + PnlRes.PDropWetInStd _
                        - 0.2 * PnlRes.NyeInsertHtIn
            ' The insert path drop is bottom + face + wet drop − 0.2 × insert height. Once
            ' intSwitch is 10, this pass has recomputed everything at the chosen value and leaves
            ' before another KGd.Iterate call.
            If intSwitch = 10 Then Exit Do

            'see if we are done
            e4 = 1.0 - PnlRes.NyeInsPDropIn / PnlRes.PDropInStd
            ' e4 is zero when the insert path drop equals PnlRes.PDropInStd, which is not set
            ' anywhere in this class.
            LoadInsertOld = LoadInsert
            If KGd.Iterate(LoadInsert, e4, AA, AA2, KS4, AreaNye, intSwitch, KS1, KS2) > 0 Then Exit Do

            ' Keeps the trial with the smallest |e4|. The first pass always records, since
            ' VelSptKS4 starts at 0.
            If iColl = 0 Or Math.Abs(e4) < VelSptKS4 Then
                VelImp = LoadInsertOld
                VelSptKS4 = Math.Abs(e4)
            End If
            'after a number of iterations the best solution found is accepted
            If iColl > 18 Then
                ' From the twentieth pass, a best error above 2 percent abandons the search with
                ' LoadInsert 1 and isNyePDropOK False. Otherwise the best trial is rerun once as
                ' the answer.
                If VelSptKS4 > 0.02 Then
                    LoadInsert = 1.0
                    PnlRes.isNyePDropOK = False
                    Exit Do
                End If
                LoadInsert = VelImp
                intSwitch = 10
                If isToggleNyeBalFlow = True Then
                    ' A searched hole density stays within 1 to 85 per foot, and anything under 2
                    ' becomes 1.
                    If LoadInsert < 2.0 Then LoadInsert = 1.0
                    If LoadInsert > 85.0 Then LoadInsert = 85.0
                    intSwitch = 10
                End If
            End If
            iColl += 1
        Loop While iColl <= 50

        If isToggleNyeBalFlow = True Then
            ' Densities just above a threshold but not past the matching height step are pulled
            ' down to the threshold, so 31.2 becomes 31.1.
            If LoadInsert > 31.1 And LoadInsert <= 31.3 Then LoadInsert = 31.1
            If LoadInsert > 51.0 And LoadInsert <= 51.5 Then LoadInsert = 51.0
            If LoadInsert > 68.0 And LoadInsert <= 68.7 Then LoadInsert = 68.0
            If Pnl.isNyeInsertHtF = False Then
                PnlRes.NyeInsertHtIn = 1.4961
                If LoadInsert > 31.3 Then PnlRes.NyeInsertHtIn = 2.0866
                If LoadInsert > 51.5 Then PnlRes.NyeInsertHtIn = 2.6772
                If LoadInsert > 68.7 Then PnlRes.NyeInsertHtIn = 3.2677
            End If
            VelImp2a = LoadInsert * Pnl.NyeInsertFaceLgtFt
            ' The face hole count is rounded half up from density × face length.
            PnlRes.NyeFaceHoles = Fix(VelImp2a + 0.5)
            VelNye = PnlRes.NyeFaceHoles / Pnl.NyeInsertFaceLgtFt
            ' If rounding pushes holes per foot over a 31.1, 51 or 68 threshold that LoadInsert
            ' was below, the count is truncated instead. For example, 31.05 per foot on 2.4 ft is
            ' 74.52, which rounds to 75 (31.25 per foot) but truncates to 74.
            If LoadInsert < 31.1 And VelNye > 31.1 Or LoadInsert < 51.0 And VelNye > 51.0 Or LoadInsert < 68.0 And VelNye > 68.0 Then
                PnlRes.NyeFaceHoles = Fix(VelImp2a + 0.001)
            End If
            VelNye = Pnl.NyeFaceHoleDiaIn / Pnl.NyeBtmHoleDiaIn
            ' Bottom holes are computed from the unrounded face count.
            PnlRes.NyeBtmHoles = Fix(1.414 * VelImp2a * VelNye * VelNye + 0.5)
        Else
            PnlRes.pctNyeBalFlow = LoadInsert
            PnlRes.NyeBtmHoles = VelImp2
        End If

        'calculate mixing drop or weir drop

        VelNye = 0.48 * (Tray.LiqRateGPM * PnlRes.rtLiqFlow / Pnl.DcmInBtmEfChordLgtFt / 12.0) ^ (2.0 / 3.0)
        ' Crest over the inlet weir: 0.48 × (liquid rate per chord length)^(2/3).
        PnlRes.HtOverInlWeirIn = VelNye

        ' LoadInsert is reused as a liquid level: insert height plus inlet crest, raised to at
        ' least outlet weir plus outlet crest, then less the insert height. With height 2.0866,
        ' crest 0.3, weir 2.0 and outlet crest 0.5, the level is 2.5 and the back pressure 0.4134.
        LoadInsert = PnlRes.NyeInsertHtIn + VelNye

        LoadInWeirAA2 = 0.4 * PnlRes.LoadInWeirWithoutBypass ^ (2.0 / 3.0)
        If LoadInsert < LoadInWeirAA2 + Pnl.WeirHtIn Then
            LoadInsert = LoadInWeirAA2 + Pnl.WeirHtIn
        End If
        LoadInsert = LoadInsert - PnlRes.NyeInsertHtIn
        PnlRes.NyeWeirInsBackPresIn = LoadInsert
        PnlRes.NyeInsGapOverCrestIn = Pnl.ClearanceIn - LoadInsert
        'Height of Nye is compared with outlet weir
        If PnlRes.NyeInsertHtIn > Pnl.WeirHtIn + LoadInWeirAA2 Then
            ' The insert is flagged too tall when it rises above outlet weir height plus crest.
            PnlRes.isNyeInsertHtOK = False
        Else
            PnlRes.isNyeInsertHtOK = True
        End If

        'Nye overall vap flow
        PnlRes.NyeInsVapRateLbS = Tray.VapDensLbFt3 * PnlRes.NyeInsVapRateCFS

        'Nye description per inserts
        PnlRes.NyeFaceVapVelFpS = VelAlongShtNye
        PnlRes.NyeBtmVapVelFpS = VelVapLgt
        PnlRes.NyeFaceVH2DVLFpS = VelAlongShtNye * VelAlongShtNye * Tray.VapDensLbFt3 / Tray.LiqDensLbFt3
        PnlRes.NyeBtmVH2DVLFpS = VelVapLgt * VelVapLgt * Tray.VapDensLbFt3 / Tray.LiqDensLbFt3
        ' Writes the final face-hole density and insert height back onto the panel object.
        Pnl.FaceUnitHolesFt = PnlRes.NyeFaceHoles / Pnl.NyeInsertFaceLgtFt
        Pnl.NyeInsertHtIn = PnlRes.NyeInsertHtIn

    End Sub

    ''' <summary>
    ''' Returns the drop for one unit group from a velocity head VelHole, in one of two forms: fully
    ''' open, K2·h, or balancing, weight head + E·h. When K2 ≥ E, the result is the larger of the
    ''' two. UnitRef is the percent of the velocity at which the forms meet: K2·h₀ = W + E·h₀ gives
    ''' h₀ = W/(K2 − E), so UnitRef = 100·√(h/h₀). ConstantK2 returns the slope used.
    ''' </summary>
    Private Function AdjHeadDropToTray(ByVal intType As Short, ByVal TrayThkIn As Double, ByVal NetRiseIn As Double, ByVal ThkIn As Double, ByVal VelHole As Double, _
                                ByVal LiqDensLbFt3 As Double, ByVal UnitsDenspSqFt As Double, ByVal ValveMatDensLbFt3 As Double, _
                                ByRef UnitRef As Double, ByRef ParK2 As Double, ByRef ConstantK2 As Double) As Double
        ParK2 = 0.0
        Dim ParB, ParC, ParD, ParE, WeightFac As Double
        Dim RiseSq As Double = NetRiseIn * NetRiseIn
        WeightFac = 0.0
        ' Unhandled types and early exits return 0 and leave UnitRef and ConstantK2 unchanged.
        ' ParK2 is 0 unless the exit came after K2 was computed.
        AdjHeadDropToTray = 0.0

        ' For these table types, E is 0.2 for 3, 0, 16, 1 and 15 and 0.1 otherwise. B is
        ' 0.05272/tray thickness for those same five and 0.21088 otherwise. The weight coefficient
        ' C is 1.2225 for 15 and 17 and 1.35 otherwise.
        If intType = 3 Or intType = 16 Or intType = 22 Or intType = 18 Or intType = 0 Or intType = 1 Or intType = 2 Or intType = 15 Or intType = 17 Then
            If intType = 3 Or intType = 0 Or intType = 16 Or intType = 1 Or intType = 15 Then
                ParE = 0.2
            Else
                ParE = 0.1
            End If
            If intType = 3 Or intType = 16 Or intType = 15 Or intType = 0 Or intType = 1 Then
                ParB = 0.05272 / TrayThkIn
            Else
                ParB = 0.21088
            End If
            If intType = 15 Or intType = 17 Then
                ParC = 1.2225
            Else
                ParC = 1.35
            End If
            WeightFac = ParC * ValveMatDensLbFt3 * ThkIn / LiqDensLbFt3
            If WeightFac = 0.0 Or NetRiseIn = 0.0 Then Exit Function
            ' K2 = B + 0.030069/rise² + 0.14165, so a 0.5 in rise adds 0.120276.
            ParK2 = ParB + 0.030069 / RiseSq + 0.14165
            If ParK2 < ParE Then
                UnitRef = 0.0
            Else
                ' With K2 0.5, E 0.2 and W 0.3: h = 4 gives UnitRef 200 and a drop of K2·h = 2.0,
                ' while h = 0.25 gives 50 and a drop of 0.3 + 0.05 = 0.35. K2 below E sets UnitRef
                ' to 0 and so uses the balancing form.
                UnitRef = 100.0 * Math.Sqrt((ParK2 - ParE) * VelHole / WeightFac)
            End If
            If UnitRef > 100.0 Then
                AdjHeadDropToTray = ParK2 * VelHole
                ConstantK2 = ParK2
            Else
                AdjHeadDropToTray = WeightFac + ParE * VelHole
                ConstantK2 = ParE
            End If
        End If

        ' Type 5 clamps unit density to 30..55 per ft², with C = 0.006903·density and D =
        ' (density·C/(1 − C))². Unlike the table types, it exits with 0 when K2 < E.
        If intType = 5 Then
            ParE = 0.2
            WeightFac = 1.5993 * ValveMatDensLbFt3 * ThkIn / LiqDensLbFt3
            ParB = UnitsDenspSqFt
            If ParB > 55.0 Then ParB = 55.0
            If ParB < 30.0 Then ParB = 30.0
            ParC = 0.006903 * ParB
            ParD = ParB * ParC / (1.0 - ParC)
            ParD *= ParD
            If WeightFac = 0.0 Or NetRiseIn = 0.0 Then Exit Function
            ParK2 = 0.011532 / TrayThkIn + 0.02131 / RiseSq + 0.0004409 * ParD + 0.15421 - 0.22383 * ParC
            If ParK2 < ParE Then Exit Function
            UnitRef = 100.0 * Math.Sqrt((ParK2 - ParE) * VelHole / WeightFac)
            If UnitRef > 100.0 Then
                AdjHeadDropToTray = ParK2 * VelHole
                ConstantK2 = ParK2
            Else
                AdjHeadDropToTray = WeightFac + ParE * VelHole
                ConstantK2 = ParE
            End If
        End If

        If intType = 23 Then
            ParE = 0.2
            ' Type 23 takes K2 from the same thickness interpolation as PDropKarbob and uses its
            ' lift weight head, with E of 0.2.
            ParK2 = 0.92 + 0.13 * (TrayThkIn - KGd.UniThkIn(10)) / (KGd.UniThkIn(14) - KGd.UniThkIn(10))
            WeightFac = 1.6696 * ThkIn * ValveMatDensLbFt3 / LiqDensLbFt3
            If ParK2 < ParE Then Exit Function
            UnitRef = 100.0 * Math.Sqrt((ParK2 - ParE) * VelHole / WeightFac)
            If UnitRef > 100.0 Then
                AdjHeadDropToTray = ParK2 * VelHole
                ConstantK2 = ParK2
            Else
                AdjHeadDropToTray = WeightFac + ParE * VelHole
                ConstantK2 = ParE
            End If
        End If

    End Function

    ''' <summary>
    ''' Open drop through a unit's equivalent orifice. KGd.EqValveDiaCalc gives the equivalent
    ''' diameter for this rise, HoleCoefficient supplies its coefficient, and a per-category
    ''' resistance factor scales it. The drop is K·(v·√ρV)^1.957/(2·Gc·62.4) with v in ft/s, and
    ''' ChForVib is K/(2·Gc·62.4).
    ''' </summary>
    Private Function CalcValveOpenDrop(ByVal NetRiseIn As Double, ByVal TrayThkIn As Double, ByVal intValveType As Short, ByVal VapDensLbFt3 As Double, ByVal HoleDiaIn As Double, ByVal ValveDiaIn As Double, ByVal VelHole As Double, ByVal NrCategoryEqDia As Double, ByRef ChForVib As Double) As Double
        Dim KFac, ExpVel As Double
        Dim ResCoefs As Object
        Dim EqAreaSqFt, DropOpen, EqDiaIn, VelFac, OrificeK, VelEq As Double

        ' Resistance factors for categories 1 to 9, indexed like LiftLow and LiftHigh in
        ' PDropOAType.
        ResCoefs = New Object() {0.0, 127.79, 127.79, 88.6, 114.6, 135.79, 127.79, 102.0, 102.0, 108.0}
        ExpVel = 1.957
        EqDiaIn = KGd.EqValveDiaCalc(NetRiseIn, intValveType, HoleDiaIn, ValveDiaIn)
        EqAreaSqFt = uConv.Pi * EqDiaIn * EqDiaIn / 4.0 / 144.0
        ' Always uses the punch-down table at 10 percent open area, with the equivalent diameter
        ' over the thickness argument as the ratio.
        OrificeK = HoleCoefficient(10.0, EqDiaIn / TrayThkIn, True)
        KFac = OrificeK * ResCoefs(NrCategoryEqDia)
        ' VelHole is a per-unit CFM: dividing by 60 gives ft3/s, and dividing by the equivalent
        ' area gives ft/s.
        VelEq = VelHole / 60.0 / EqAreaSqFt
        VelFac = VelEq * Math.Sqrt(VapDensLbFt3)
        DropOpen = KFac * VelFac ^ ExpVel / (2.0 * KGd.Gc * 62.4)
        ChForVib = KFac / (2.0 * KGd.Gc * 62.4)
        Return DropOpen
    End Function

    ''' <summary>
    ''' Orifice coefficient as a two-variable cubic, Σ C(k)·r^(i−1)·p^(j−1) for i, j = 1..4. r is
    ''' the hole diameter to thickness ratio and p the percent open area; Ak is used for punch-down
    ''' and Bk otherwise.
    ''' </summary>
    Private Function HoleCoefficient(ByVal pctOpenArea As Double, ByVal RatioThk As Double, ByVal isPunchDown As Boolean) As Double
        Dim Ak, Bk As Object
        Dim ParC As Double
        Dim VA, K9, K8 As Short
        Dim ChFact2, ChFact, ParD As Double

        Ak = New Object() {0.0, 0.26515, -0.0031208, -0.000042208, 0.0000010899, _
              0.050512, -0.00062028, -0.000031462, 0.0000004531, _
              -0.002635, -0.000073322, 0.000011347, -0.00000020858, _
              0.000040518, 0.0000059435, -0.00000059076, 0.000000011204}

        Bk = New Object() {0.0, 0.28676, -0.0039627, -0.000085487, 0.0000027433, _
              0.028299, -0.0012114, 0.000088382, -0.0000023225, _
              -0.00097889, 0.00012331, -0.000012086, 0.00000031706, _
              0.0000040641, -0.0000034591, 0.00000041586, -0.000000011181}

        ParC = pctOpenArea : ParD = RatioThk
        'make sure that the parameters are within the intervals of the calibration
        If ParC < 5.0 Then ParC = 5.0
        ' Inputs are clamped to the fitted range, p to 5..30 and r to 1..16, so p = 3 is evaluated
        ' as 5 and r = 20 as 16.
        If ParC > 30.0 Then ParC = 30.0
        If ParD < 1.0 Then ParD = 1.0
        If ParD > 16.0 Then ParD = 16.0

        VA = 0 : ChFact = 0.0

        'make calculations
        For K9 = 1 To 4
            ' VA walks the 16 coefficients in order, with the open-area power changing fastest.
            For K8 = 1 To 4
                VA += 1
                If isPunchDown Then
                    ChFact2 = Ak(VA)
                Else
                    ChFact2 = Bk(VA)
                End If
                ChFact += ChFact2 * ParD ^ (K9 - 1) * ParC ^ (K8 - 1)
            Next
        Next

        HoleCoefficient = ChFact
    End Function

    ''' <summary>
    ''' Cubic-by-cubic correlation Σ Coefs(k)·C^(i−1)·D^(j−1), with the ParD power changing fastest.
    ''' At C = 0 and D = 1, only the first four coefficients count and the result is about 1.0038.
    ''' </summary>
    Friend Function ComputeCorrelationFactor(ByVal ParC As Double, ByVal ParD As Double) As Double
        Dim Coefs As Object
        Dim counter, K8, K9 As Short
        Dim A1 As Double

        'read constants
        Coefs = New Object() {0.0, 1.0032, 0.0042359, -0.0043347, 0.00066156, _
            -0.10433, 0.0091247, 0.0214, -0.0054666, _
            0.0046588, -0.00051494, -0.0012709, 0.00036641, _
            -0.00006986, 0.000012932, 0.000020643, -0.0000066416}

        A1 = 0 : counter = 0

        ' ParD is held to 0.125..2.5, while ParC has only an upper limit of 25.
        If ParD < 0.125 Then ParD = 0.125
        If ParD > 2.5 Then ParD = 2.5
        If ParC > 25 Then ParC = 25


        For K8 = 1 To 4
            For K9 = 1 To 4
                counter = counter + 1
                A1 = A1 + Coefs(counter) * (ParC ^ (K8 - 1)) * (ParD ^ (K9 - 1))
            Next
        Next

        ComputeCorrelationFactor = A1

    End Function

End Class
End Namespace
