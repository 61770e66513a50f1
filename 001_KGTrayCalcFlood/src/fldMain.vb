' Runs every flood and entrainment correlation that applies to a tray panel, stores each result on
' the panel result object, then chooses one of them as the panel's final jet flood percentage.
' FloodsCalc computes the full set, and its closing selection reads values captured earlier in the
' same call (the Nye KER, BELLAVIA and FRI 112 results), so the order of the correlation calls
' matters. JetFloodCalc makes the same kind of choice by running only the correlation it needs and
' returning that value. The BELLAVIA, FRI and KER calculators are fields shared by both methods,
' while most others are created where they are used.
Imports AlleRio
Imports KGTrayObjects
Imports System.Math

Public Class fldMain
    Dim TF As New TrayFunc
    Dim PnlBELLAVIA As New FldBELLAVIA
    Dim Pnl7412 As New TrayEntrainmentCalculator
    Dim PnlKER As New FloodKer
    Dim Pnl97Flo As Equation13Flooding
    Dim PnlGT As FloodGtf
    Dim PnlFan As FanFlood
    Dim PnlBrX As FieldBrandX
    Dim PnlBaff As FldBaffle
    Dim PnlWBaff As FldWBaff
    Dim PnlSiev As FldSiev
    Dim PnlBlow As FldBlow
    Dim PnlNorPro As ProValveFloodCalc
    Dim PnlBubCap As FldBubCap
    Dim PnlSFNew As FldSFNew


    Public Sub FloodsCalc(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes)
        Dim Jflood, FDummy1, FDummy2, FDummy3, FDummy4, Fdummy95, kerjetfld, kerNyeJetFld As Double
        Dim PctJetFld10, D, LiqRateTemp, TempFldFanValue As Double
        Dim UseCurr, FanBool, isSFNewCalc As Boolean

        Dim frijetfld As Double

        With PnlRes
            ' Ratio of panel vapour plus Nye insert vapour to panel vapour alone, e.g. 10 and 2
            ' CFS give 1.2; it is set before the weir check, so skipped panels still get it.
            .NyeRatio = (.VapRatePnlOnlyCFS + .NyeInsVapRateCFS) / .VapRatePnlOnlyCFS
        End With

        ' Without an outlet weir the panel is marked not OK with 0% jet flood and every other
        ' result is left as it was; dual-flow trays carry on regardless.
        If Pnl.WeirLgtOutletIn <= 0 And Tray.intValveTypeNum <> ValveTypeNum.DualFlow Then
            PnlRes.isJetFldOK = False
            PnlRes.pctJetFldFinal = 0
            GoTo l_exit
        End If

        With Tray
            ' 1-18-2016 updated Jet Flood
            If .intValveTypeNum = ValveTypeNum.VG Or .intValveTypeNum = ValveTypeNum.SVG Or .intValveTypeNum = ValveTypeNum.MightyPac _
                Or .intValveTypeNum = ValveTypeNum.BallastShort1_Retainer Or .intValveTypeNum = ValveTypeNum.BallastShort2_NewSawtooth _
                Or .intValveTypeNum = ValveTypeNum.SVG2 Or .intValveTypeNum = ValveTypeNum.Universal3 Then
                ' The RD jet flood runs only for these seven valve types and sets isSFNewCalc,
                ' which later gates the override of the final jet flood. Rise and spacing go in as
                ' millimetres and metres; percentage outputs are divided by the system factor,
                ' while the two capacity factors are multiplied by it.
                PnlSFNew = New FldSFNew
                PctJetFld10 = PnlSFNew.JetFloodRD(.intValveTypeNum, .isBubblePromoters And Pnl.BubbleProm > 0, PnlRes.CFactorFtS, PnlRes.WeirLoadGpmFtWithoutBypass, .SurfTen, .LiqDensKgM3, .VapDensKgM3, .NetRiseIn * 25.4, Pnl.SpacingAboveIn * 0.0254, Fdummy95, FDummy2, FDummy3, FDummy4)
                PnlRes.PctFloodSFNew10Ent = PctJetFld10 / .SystemFactor
                PnlRes.PctEntSFNew = FDummy2 / .SystemFactor
                PnlRes.PctFloodSFNew95Ent = Fdummy95 / .SystemFactor
                PnlRes.CbAt10SFNewFtS = FDummy3 * .SystemFactor
                PnlRes.CbAt50SFNewFtS = FDummy4 * .SystemFactor
                isSFNewCalc = True
                PnlSFNew = Nothing
            End If

            ' Run with 100 for every tray; bubble-cap trays run it again below with a different
            ' final argument once their own results are in.
            Pnl97Flo = New Equation13Flooding
            Pnl97Flo.CalculateEquation13Flood(Tray, Pnl, PnlRes, 100)
            If .isNyeTrays = True Then
                FanBool = Pnl7412.CalculateFri112Entrainment(Tray, Pnl, PnlRes, True)
                frijetfld = PnlRes.pctFldFRI112
            End If
            ' isFRIFldOK is overwritten at once by the FRI 138 call below, and for bubble-cap
            ' trays again by the turndown flag, so only the last of these writes reaches the
            ' BiFlux selection.
            PnlRes.isFRIFldOK = Pnl7412.CalculateFri112Entrainment(Tray, Pnl, PnlRes, False)

            If .intValveTypeNum = ValveTypeNum.BiFlux Then
                PnlRes.isFRIFldOK = Pnl7412.CalculateFri138Entrainment(Tray, Pnl, PnlRes, True)
            Else
                PnlRes.isFRIFldOK = Pnl7412.CalculateFri138RiseEntrainment(Tray, Pnl, PnlRes, True)
            End If

            PnlGT = New FloodGtf
            PnlRes.isGTFFldOK = PnlGT.ComputeSprayHeight(Tray, Pnl, PnlRes)
            PnlGT = Nothing

            PnlBELLAVIA.ComputeFrothPercent(Tray, Pnl, PnlRes)
            ' As with FRI 112, the Nye BELLAVIA result is captured before the non-Nye call.
            If .isNyeTrays Then
                PnlBELLAVIA.ComputeBellaviaPercent(Tray, Pnl, PnlRes, True)
                kerjetfld = PnlRes.pctFldBELLAVIA
            End If
            PnlBELLAVIA.ComputeBellaviaPercent(Tray, Pnl, PnlRes, False)

            ' Always takes the two-constant iteration path of CalcProValveFlood: the return comes
            ' from the second constant set, and the Vtray and Triton percentages are written to
            ' PnlRes along the way.
            If .isProValve Then
                PnlNorPro = New ProValveFloodCalc
                PnlRes.pctFldProValve = PnlNorPro.CalcProValveFlood(Tray, Pnl, PnlRes, True)
                PnlNorPro = Nothing
            End If

            If .isBubbleCapTrays Then
                PnlBubCap = New FldBubCap
                PnlRes.pctFldBCapTR78S = PnlBubCap.CalculateBubbleCapPercent(Tray, Pnl, PnlRes)
                ' FanBool comes back from the turndown calculation and replaces the FRI flag for
                ' bubble-cap trays.
                PnlRes.pctFldBCapTR150 = PnlBubCap.CalculateBubbleCapTurndown(Tray, Pnl, PnlRes, FanBool)
                PnlRes.isFRIFldOK = FanBool
                PnlBubCap = Nothing
                Pnl97Flo.CalculateEquation13Flood(Tray, Pnl, PnlRes, 117.64705882352942)
            End If

            ' TR102 is computed for both baffle and dual-flow trays and is the value the selection
            ' uses; only the second call differs by tray kind.
            If .isBaffleTray Or .intValveTypeNum = ValveTypeNum.DualFlow Then
                PnlBaff = New FldBaffle
                PnlRes.pctFldBaffleTR102 = PnlBaff.FldBaffTR102(Tray, Pnl, PnlRes)
                If .isBaffleTray Then
                    PnlBaff.ComputeFldBaffleTR76(Tray, Pnl, PnlRes)
                Else
                    PnlBaff.DualflowCalc(Tray, Pnl, PnlRes)
                End If
                PnlBaff = Nothing
            End If

            ' FAN flood uses the hole diameter, except for non-Nye trays outside SF type 3 or 4.
            ' There the listed jet, universal and ballast types use 3/16 in and the VG-style types
            ' use 1/8 in.
            PnlFan = New FanFlood
            D = .HoleDiaIn
            If .isNyeTrays = False And .isSFrType3or4Trays = False Then
                If .intValveTypeNum = ValveTypeNum.JetTrays Or .intValveTypeNum = ValveTypeNum.Universal3 Or .intValveTypeNum = ValveTypeNum.Universal _
                    Or .intValveTypeNum = ValveTypeNum.Universal2 Or .intValveTypeNum = ValveTypeNum.Ballast_V1 Or .intValveTypeNum = ValveTypeNum.Ballast_V2 _
                    Or .intValveTypeNum = ValveTypeNum.Ballast_V3 Or .intValveTypeNum = ValveTypeNum.Ballast_V3M Then
                    D = 3 / 16
                End If
                If .intValveTypeNum = ValveTypeNum.VG Or .intValveTypeNum = ValveTypeNum.SVG Or .intValveTypeNum = ValveTypeNum.MightyPac _
                    Or .intValveTypeNum = ValveTypeNum.BallastShort1_Retainer Or .intValveTypeNum = ValveTypeNum.XStreamJV Then
                    D = 0.125
                End If
            End If
            PnlRes.pctFldFan = PnlFan.CalculateFanFlood(Tray, Pnl, PnlRes, PnlRes.LiqRateWithoutMSDGPM, D, FanBool)
            PnlRes.isFANFldOK = FanBool
            ' GFC uses a second diameter table that applies to Nye trays too: 1/2 in for jet,
            ' universal and ballast types, 1/8 in for SVG, MightyPac and short ballast retainer,
            ' and 1/16 in for VG and XStreamJV.
            D = .HoleDiaIn
            If .intValveTypeNum = ValveTypeNum.JetTrays Or .intValveTypeNum = ValveTypeNum.Universal3 Or .intValveTypeNum = ValveTypeNum.Universal _
                Or .intValveTypeNum = ValveTypeNum.Universal2 Or .intValveTypeNum = ValveTypeNum.Ballast_V1 Or .intValveTypeNum = ValveTypeNum.Ballast_V2 _
                Or .intValveTypeNum = ValveTypeNum.Ballast_V3 Or .intValveTypeNum = ValveTypeNum.Ballast_V3M Then
                D = 1 / 2
            End If
            If .intValveTypeNum = ValveTypeNum.SVG Or .intValveTypeNum = ValveTypeNum.MightyPac Or .intValveTypeNum = ValveTypeNum.BallastShort1_Retainer Then
                D = 1 / 8
            End If
            If .intValveTypeNum = ValveTypeNum.VG Or .intValveTypeNum = ValveTypeNum.XStreamJV Then
                D = 1 / 16
            End If

            PnlRes.pctFldGFC = PnlFan.CalculateFanFlood(Tray, Pnl, PnlRes, PnlRes.LiqRateWithoutMSDGPM, D, FanBool)
            'enter this if the normal calcs have failed
            If FanBool = True And PnlRes.LiqRateWithoutMSDGPM / Pnl.WeirLgtOutletFt < 50 Then
                LiqRateTemp = 50 * Pnl.WeirLgtOutletFt
                TempFldFanValue = PnlFan.CalculateFanFlood(Tray, Pnl, PnlRes, LiqRateTemp, D, FanBool)
                If FanBool = True Then
                    If PnlRes.pctFldGFC < TempFldFanValue Then
                        PnlRes.pctFldGFC = TempFldFanValue
                    End If
                End If
            End If


            ' For Nye trays the Nye KER percentage lands in kerNyeJetFld through its ByRef
            ' argument before the non-Nye call fills FDummy1.
            If .isNyeTrays = True Then FanBool = PnlKER.ComputeEntrainmentLimit(Tray, Pnl, PnlRes, kerNyeJetFld, True, True, True)
            PnlRes.isKERFldOK = PnlKER.ComputeEntrainmentLimit(Tray, Pnl, PnlRes, FDummy1, False, True, True)
            PnlRes.pctFldKER = FDummy1

            ' FDummy1 is reused for the uncorrected KER. Pro valves always get the non-Nye
            ' uncorrected form, while other trays follow their Nye flag.
            If .isProValve = True Then
                PnlRes.isKERFldUncorrectedOK = PnlKER.ComputeEntrainmentLimit(Tray, Pnl, PnlRes, FDummy1, False, False, False)
            Else
                PnlRes.isKERFldUncorrectedOK = PnlKER.ComputeEntrainmentLimit(Tray, Pnl, PnlRes, FDummy1, .isNyeTrays, False, False)
            End If


            PnlRes.pctFldKERUncorrected = FDummy1

            PnlBrX = New FieldBrandX
            Call PnlBrX.CalculateBrandX(Tray, Pnl, PnlRes)

            PnlSiev = New FldSiev
            PnlRes.isSieveFldOK = PnlSiev.SieveFldCalc(Tray, Pnl, PnlRes)
            PnlSiev = Nothing
            ' Defaults to OK; only the KER branch and the high-open-area BiFlux branch replace it
            ' with a correlation's own flag.
            UseCurr = True
            If .intValveTypeNum = ValveTypeNum.BiFlux Then
                'JF' 9/17/13
                If Pnl.pctOpenArea <= 6 Then
                    If .isNyeTrays = True Then
                        Jflood = kerjetfld
                    Else
                        Jflood = PnlRes.pctFldBELLAVIA
                    End If
                Else
                    If .isNyeTrays = True Then
                        Jflood = frijetfld
                    ElseIf .isNewSieveModel Then
                        Jflood = PnlRes.pctFldFRI138
                    Else
                        Jflood = PnlRes.pctFldFRI112
                    End If
                    UseCurr = PnlRes.isFRIFldOK
                End If

            Else
                'Midparts
                If (.intValveTypeNum = ValveTypeNum.VG Or .intValveTypeNum = ValveTypeNum.SVG Or .intValveTypeNum = ValveTypeNum.Precision_MP _
                        Or .intValveTypeNum = ValveTypeNum.MightyPac Or .intValveTypeNum = ValveTypeNum.BallastShort1_Retainer Or .isProValve Or .intValveTypeNum = ValveTypeNum.XStreamJV) Then
                    If .isNyeTrays = True Then
                        Jflood = kerNyeJetFld
                    Else
                        Jflood = PnlRes.pctFldKER
                    End If
                    UseCurr = PnlRes.isKERFldOK
                ElseIf .isBubbleCapTrays Then
                    If .isNewSieveModel = True Then
                        Jflood = PnlRes.pctFldBCapTR150
                    Else
                        Jflood = PnlRes.pctFldBCapTR78S
                    End If
                ElseIf .isBaffleTray Or .intValveTypeNum = ValveTypeNum.DualFlow Then
                    Jflood = PnlRes.pctFldBaffleTR102
                Else '3A,2A,4A,21,71, 72, 74, 75
                    If .isNyeTrays = True Then
                        Jflood = kerjetfld
                    Else
                        Jflood = PnlRes.pctFldBELLAVIA
                    End If
                End If

                ' For example, an 84% result becomes 80%; this applies only outside BiFlux and
                ' never to pro valves.
                If (.isSFrType3or4Trays = True Or .intSFType = 6) And .isProValve = False Then 'Jflood would incorrectly be 105% jet, want to change to min.
                    Jflood = Jflood / 1.05
                End If
            End If

            ' Keeps the correlation-based value even when the RD override below replaces the final
            ' figure.
            PnlRes.pctJetFldFinalCurr = Jflood

            '1-18-2016
            If .isNewRDResult And isSFNewCalc Then
                Jflood = PnlRes.PctFloodSFNew10Ent
            End If
            PnlRes.pctJetFldFinal = Jflood
            PnlRes.isJetFldOK = UseCurr

            PnlWBaff = New FldWBaff
            PnlWBaff.CalculateFloodWithoutBaffles(Tray, Pnl, PnlRes)
            PnlWBaff = Nothing

            ' Runs after pctJetFldFinal is set; BiFlux trays use the alternate blow-rate
            ' calculation.
            PnlBlow = New FldBlow
            If .intValveTypeNum = ValveTypeNum.BiFlux Then
                Call PnlBlow.CalcBlowRatePercentAlt(Tray, Pnl, PnlRes)
            Else
                Call PnlBlow.CalcBlowRatePercent(Tray, Pnl, PnlRes)
            End If
        End With
l_exit:

    End Sub

    ''' <summary>
    ''' Returns the single jet flood percentage that the tray's type selects, running only that
    ''' correlation. isJetFldOK is written only in the FRI and KER branches; elsewhere it keeps
    ''' whatever PnlRes already held.
    ''' </summary>
    Public Function JetFloodCalc(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes) As Double
        Dim Jflood, FDummy2, FDummy3, FDummy4, FDummy95 As Double

        ' Unlike FloodsCalc, dual-flow trays are not exempt here; jumping past the assignment
        ' leaves the function returning its default of 0.
        If Pnl.WeirLgtOutletIn <= 0 Then
            PnlRes.isJetFldOK = False
            PnlRes.pctJetFldFinal = 0
            GoTo l_exit
        End If

        With Tray
            ' The tray decides between Nye and non-Nye BELLAVIA here, rather than both being computed.
            PnlBELLAVIA.ComputeBellaviaPercent(Tray, Pnl, PnlRes, .isNyeTrays)

            If .intValveTypeNum = ValveTypeNum.BiFlux Then
                'JF' 9/17/13 This change affects all calculations
                If Pnl.pctOpenArea <= 6 Then
                    Jflood = PnlRes.pctFldBELLAVIA
                Else
                    If .isNyeTrays = True Then
                        PnlRes.isJetFldOK = Pnl7412.CalculateFri112Entrainment(Tray, Pnl, PnlRes, True)
                        Jflood = PnlRes.pctFldFRI112
                        '07/26/2016 update for BiFlux with new design
                    ElseIf .isNewSieveModel Then
                        If .intValveTypeNum = ValveTypeNum.BiFlux Then
                            PnlRes.isJetFldOK = Pnl7412.CalculateFri138Entrainment(Tray, Pnl, PnlRes, True)
                        Else
                            PnlRes.isJetFldOK = Pnl7412.CalculateFri138RiseEntrainment(Tray, Pnl, PnlRes, True)
                        End If
                        Jflood = PnlRes.pctFldFRI138
                        'End of 07/26/2016
                    Else
                        PnlRes.isJetFldOK = Pnl7412.CalculateFri112Entrainment(Tray, Pnl, PnlRes, False)
                        Jflood = PnlRes.pctFldFRI112
                    End If

                End If
            Else
                '1-18-2016
                If .isNewRDResult Then
                    PnlSFNew = New FldSFNew
                    Jflood = PnlSFNew.JetFloodRD(.intValveTypeNum, .isBubblePromoters And Pnl.BubbleProm > 0, PnlRes.CFactorFtS, PnlRes.WeirLoadGpmFtWithoutBypass, .SurfTen, .LiqDensKgM3, .VapDensKgM3, .NetRiseIn * 25.4, Pnl.SpacingAboveIn * 0.0254, FDummy95, FDummy2, FDummy3, FDummy4) / .SystemFactor
                    PnlSFNew = Nothing
                Else
                    'Midparts
                    If (.intValveTypeNum = ValveTypeNum.VG Or .intValveTypeNum = ValveTypeNum.SVG Or .intValveTypeNum = ValveTypeNum.Precision_MP Or .intValveTypeNum = ValveTypeNum.MightyPac _
                            Or .intValveTypeNum = ValveTypeNum.BallastShort1_Retainer Or .isProValve Or .intValveTypeNum = ValveTypeNum.XStreamJV) Then
                        ' Jflood is filled through the ByRef argument, with the Nye and pro valve
                        ' flags taken straight from the tray.
                        PnlRes.isJetFldOK = PnlKER.ComputeEntrainmentLimit(Tray, Pnl, PnlRes, Jflood, .isNyeTrays, .isProValve, True)
                    ElseIf .isBubbleCapTrays Then
                        PnlBubCap = New FldBubCap
                        If .isNewSieveModel Then
                            Jflood = PnlBubCap.CalculateBubbleCapTurndown(Tray, Pnl, PnlRes, False)
                        Else
                            Jflood = PnlBubCap.CalculateBubbleCapPercent(Tray, Pnl, PnlRes)
                        End If
                        PnlBubCap = Nothing


                    ElseIf .isBaffleTray Or .intValveTypeNum = ValveTypeNum.DualFlow Then '70, 71, 72, 73, 74
                        PnlBaff = New FldBaffle
                        Jflood = PnlBaff.FldBaffTR102(Tray, Pnl, PnlRes)
                        PnlBaff = Nothing
                    Else '3A,2A,4A,21,71, 72, 74, 75
                        Jflood = PnlRes.pctFldBELLAVIA
                    End If

                    ' SF type 3, 4 or 6 is scaled here, as in FloodsCalc.
                    If (.isSFrType3or4Trays = True Or .intSFType = 6) And .isProValve = False Then 'Jflood would incorrectly be 105% jet, want to change to min.
                        Jflood = Jflood / 1.05
                    End If
                End If

            End If
        End With
        JetFloodCalc = Jflood
l_exit:


    End Function

End Class
