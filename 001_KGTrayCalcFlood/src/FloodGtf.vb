''' <summary>
''' Estimates the GTF percent of flood, spray height and entrainment for one panel and writes them
''' into uPnlOut. It does this by finding frcknp, the ratio of a capacity vapor mass rate fzp0 to
''' the actual vapor mass rate falm. ComputeSprayHeight first picks correlation constants by valve
''' type. It then loops from label 3, rebuilding liquid heights and four flow-resistance terms from
''' the current frcknp. The first pass seeds frcknp and sets SprayHtIn, and isConstLiq stops the
''' search there; later passes hand the residual to KGF.Iterate until it returns a positive value or
''' pass 50 is reached. The returned flag is False only when that pass limit ends the search.
''' </summary>
Public Class FloodGtf
    '---------------------------------------------
    'Calculates flood point using the generalized
    'Fractional Approach to Flooding (GTF) method.
    'This method is a generalized form of the TF
    'method, keeping the max bypass variable and the
    'checks for bubbling area.
    '----------------------------------------------
    Private KGF As New AlleRio.TrayFunc

    '----------------------------------------------
    '*** Flood Prediction   GTF method  ***
    '----------------------------------------------
    Friend Function ComputeSprayHeight(ByVal uTwr As KGTrayObjects.wTray, ByVal uPnl As KGTrayObjects.Panel, ByRef uPnlOut As KGTrayObjects.wPnlRes) As Boolean

        Dim feb As Double
        Dim fClTopWdtFt As Double
        Dim fWeirOLtFtin As Double
        Dim fChdrOLtFtin As Double
        Dim fBypAreaSqft As Double
        Dim m1frac As Double
        Dim m2frac As Double
        Dim feba2 As Double
        Dim frcknp As Double
        Dim fdp2 As Double
        Dim fgamt As Double
        Dim fcont2 As Double
        Dim hld As Double
        Dim dzpi3 As Double
        Dim dhlb As Double
        Dim dcs As Double
        Dim dcgt As Double
        Dim vab As Double
        Dim ABNP As Double
        Dim c2 As Double
        Dim hlo As Double
        Dim doverw As Double
        Dim dten As Double
        Dim hlgex As Double
        Dim hltc As Double
        Dim hltm As Double
        Dim hlden As Double
        Dim xpfa As Double
        Dim zpk1 As Double
        Dim gp0 As Double
        Dim fzp0 As Double
        Dim feda As Double

        Dim FlowReg As Double
        Dim falm As Double

        Dim tol As Double
        Dim tolmin As Double
        Dim Overshoot As Double
        Dim maxiteracount As Double
        Dim iteracount As Short
        Dim passcount As Short
        Dim chi As Double
        Dim slopi As Double
        Dim pctentrain As Double
        Dim flags As Boolean

        Dim Gsp As Double
        Dim Gspf As Double
        Dim Gsum As Double
        Dim gstot As Double
        Dim gs1 As Double
        Dim gs2 As Double
        Dim gs3 As Double
        Dim cf1 As Double
        Dim cf2 As Double
        Dim cf3 As Double

        'Start

        With uTwr
            ' Vapor mass rate in lb/hr (ft3/s times lb/ft3 times 3600 s/hr), the value that fzp0
            ' is divided by to give frcknp.
            falm = uPnlOut.VapRateCFS * .VapDensLbFt3 * 3600
            flags = True        '  Reset error flag
            '  Parameters of penetration correlation that depend upon flowarea/
            ABNP = 1 + (uPnl.HoleAreaSqFt / uPnl.CorrectedActiveAreaSqFt)
            ' cf1 to cf3 stay 1.0 unless a valve-type branch below fits them to lift; ABNP starts
            ' as one plus the hole-to-active area ratio and is then scaled per type.
            cf1 = 1.0
            cf2 = 1.0
            cf3 = 1.0
            If .intValveTypeNum = 11 Then            '  Uniflux
                ABNP = 0.7 * ABNP
                c2 = Math.Exp(0.21 * .HoleDiaIn)
            End If
            ' For these types cf1 to cf3 follow lift only above 0.3 in; for example,
            ' LUnitNetRiseIn 0.49 gives hld = e^0.7 ≈ 2.014 and cf1 ≈ 2.634 - 1.403 = 1.231.
            If .intValveTypeNum = 3 Or .intValveTypeNum = 22 Or .intValveTypeNum = 15 Or .intValveTypeNum = 16 Or .intValveTypeNum = 0 Or .intValveTypeNum = 1 Or .intValveTypeNum = 2 Or .intValveTypeNum = 17 Or .intValveTypeNum = 18 Then
                If .LUnitNetRiseIn > 0.3 Then
                    hld = Math.Exp(Math.Sqrt(.LUnitNetRiseIn))
                    cf1 = 2.634 - (2.826 / hld)
                    cf2 = 2.013 - (1.752 / hld)
                    cf3 = 2.17 - (2.023 / hld)
                End If
                ABNP = ABNP * 0.659
                c2 = 1.075
            End If
            If .intValveTypeNum = 10 Then
                ABNP = 1.0622 * ABNP
                c2 = 1.6
                If .NetRiseIn > 0.221 Then    'regression fit for nominal 60 cap
                    hld = Math.Exp(Math.Sqrt(.NetRiseIn))
                    cf1 = 2.634 - (2.615 / hld)
                    cf2 = 2.013 - (1.621 / hld)
                    cf3 = 2.17 - (1.872 / hld)
                End If
            End If

            If .intValveTypeNum = 5 Or .intValveTypeNum = 23 Then
                ABNP = 0.52 * ABNP
                c2 = 1.075
                cf2 = 0.755405
                cf3 = 0.870586
                If .LUnitNetRiseIn > 0.3 Then
                    hld = Math.Exp(Math.Sqrt(.LUnitNetRiseIn))
                    cf1 = 2.634 - (2.826 / hld)
                    cf2 = 2.013 - (2.175 / hld)
                    cf3 = 2.17 - (2.247 / hld)
                End If
            End If
            ' This block runs after the others, so a Pro valve takes these values whatever its
            ' type number set above, and ABNP is replaced by 1.0622 rather than scaled.
            If .intValveTypeNum = 7 Or .intValveTypeNum = 9 Or .intValveTypeNum = 8 Or .intValveTypeNum = 36 Or .isProValve Then
                'Combo
                ABNP = 1.0622
                c2 = 1.33
                cf2 = 0.755405
                cf3 = 0.870586

                ' Pro valves use the lift fit at any LUnitNetRiseIn; the other types here need
                ' NetRiseIn above 0.246, else cf1 stays 1.0.
                If .isProValve Then
                    'use actual lift
                    hld = Math.Exp(Math.Sqrt(.LUnitNetRiseIn))
                    cf1 = 2.634 - (2.683 / hld)
                    cf2 = 2.013 - (2.065 / hld)
                    cf3 = 2.17 - (2.134 / hld)
                ElseIf .NetRiseIn > 0.246 Then
                    'keep this for the combos
                    hld = Math.Exp(Math.Sqrt(.NetRiseIn))
                    cf1 = 2.634 - (2.683 / hld)
                    cf2 = 2.013 - (2.065 / hld)
                    cf3 = 2.17 - (2.134 / hld)
                End If
            End If

            '   make sure that we are only using the area the liquid can actually touch.
            '  The chord is sometimes less than weir since it is too wide and interferes with
            '  vapor jets.
            fWeirOLtFtin = uPnl.WeirLgtOutletFt * 12.0
            fChdrOLtFtin = uPnl.ChordLgtOutletFt * 12.0
            ' The weir length in inches is cut to the outlet chord length when the chord is
            ' shorter, and doverw and the entrainment term both use this shortened length.
            If fWeirOLtFtin > fChdrOLtFtin Then _
                fWeirOLtFtin = fChdrOLtFtin

            '   TopWdt*LoadCFS  is only approximation of  area since the downcomers can typically taper
            fClTopWdtFt = uPnl.DcmOutTopWdtFt * uPnlOut.rtDcmVapFlow
            feb = 1.0
            If .intValveTypeNum = 22 Or .intValveTypeNum = 17 Or .intValveTypeNum = 18 Then
                feb = 1.18
            End If '   Bubbling Factor

            ' Active area over flow path length, times 12, gives the width used to turn liquid
            ' rate into dten.
            fdp2 = 12.0 * uPnl.CorrectedActiveAreaSqFt / uPnl.FlowPathLgtFt

            '  Fraction of open area
            FlowReg = uPnl.pctOpenArea / 100.0
            ' Open fraction is capped at 0.6, and fgamt falls quickly toward 0.793 as it grows;
            ' for example, 0.05 gives 0.793 + 32.4/e^5.325 ≈ 0.793 + 0.158 = 0.951.
            If FlowReg > 0.6 Then
                FlowReg = 0.6
            End If
            fgamt = 0.793 + (32.4 / Math.Exp(106.5 * FlowReg))

            m1frac = (.LiqDensLbFt3 / .VapDensLbFt3) ^ (0.14)
            m2frac = (.VapDensLbFt3 / .LiqDensLbFt3) ^ (3.0)

            'Parameters of penetration correlation that depend upon flowarea/bubbling area
            feba2 = 1.0
            If .intValveTypeNum = 11 Then
                m1frac = m1frac * 0.60614
                feba2 = 1.0 - (0.5 / Math.Exp(1.5 * .HoleDiaIn))
            End If
            fcont2 = 3200.0 * Math.Sqrt(.VapDensLbFt3) / ((.DensDiffLbFt3) ^ (2)) * uPnl.SpacingAboveIn

            ' Each pass scales the weir load and liquid rate by frcknp, so 1.0 evaluates the first
            ' pass at the actual loads.
            frcknp = 1.0        '   start with one as starting guess on first run

            '  Start iteration at some initial values
            iteracount = 1
            '  Tolerance of iteration
            tol = 0.01
            tolmin = 0.00001

            Overshoot = 0.05
            maxiteracount = 1000
            passcount = 0
3:
            ' Loop head: everything from here to the pass counter is recomputed from the current
            ' frcknp.
            vab = (frcknp * uPnlOut.LoadInWeirWithoutBypass) ^ (1 / 1.5)

            'calculate hlo (int liq ht), as a function of outlet weir ht.
            hlo = 0.4 * uPnl.WeirHtIn + 0.354 * vab
            ' Keeping hlo below the spacing keeps the (SpacingAboveIn - hlo) term under the square
            ' root in fzp0 positive.
            If hlo > uPnl.SpacingAboveIn Then
                hlo = 0.999 * uPnl.SpacingAboveIn
            End If
            '
            'calculate doverw (discharge per weir length)
            doverw = frcknp * uPnlOut.LiqRateWithoutMSDGPM / fWeirOLtFtin
            '
            'cap doverw
            If doverw > 100.0 Then
                doverw = 100.0
            End If

            'calculate dten (discharge per froth area)
            dten = frcknp * uPnlOut.LiqRateWithoutMSDGPM / fdp2

            If .intValveTypeNum = 11 Then
                gp0 = (feba2 * m1frac * (2.41 + (510.0 * FlowReg * FlowReg / (fgamt * Math.Exp(0.209 * doverw)))))
                zpk1 = 68.784 * m1frac * dten * feba2
            Else
                'included is the penetration load on the open area
                gp0 = feb * m1frac * (0.915 * cf1 + cf2 * 253.4 * FlowReg * FlowReg / (fgamt * Math.Exp(0.22 * doverw)))
                zpk1 = cf3 * 31.7 * m1frac * dten
            End If

            '  Correct gp0 for bypass
            fBypAreaSqft = uPnl.ShiftedAreaSqFt / uPnl.CorrectedActiveAreaSqFt
            ' With no shifted area the factor is 1. Otherwise it is the unshifted fraction,
            ' floored at 0.541 below 1.8 lb/ft3 vapor density, or at 0.541*sqrt(1.8/density)
            ' above; for example, 7.2 lb/ft3 gives a floor of 0.2705.
            If fBypAreaSqft <= 0.0 Then
                fBypAreaSqft = 1.0
            Else
                fBypAreaSqft = 1.0 - fBypAreaSqft
                If fBypAreaSqft < 0.541 Then
                    If .VapDensLbFt3 < 1.8 Then
                        fBypAreaSqft = 0.541
                    Else
                        xpfa = (0.541 * Math.Sqrt(1.8 / .VapDensLbFt3))
                        If fBypAreaSqft < xpfa Then fBypAreaSqft = xpfa
                    End If
                End If
            End If
            gp0 = gp0 * fBypAreaSqft
            zpk1 = zpk1 * fBypAreaSqft

            ' downcomer momentum correction
            dcs = 1395.0 * m2frac * vab / (fClTopWdtFt * 12.0)
            ' Above 20 the term 1/e^dcs is negligible, so dcs is set to 1 directly; otherwise it
            ' becomes 1 - e^-dcs, so 2 gives about 0.865.
            If dcs > 20.0 Then
                dcs = 1.0
            Else
                dcs = 1.0 - (1.0 / Math.Exp(dcs))
            End If
            dcgt = m2frac * doverw * (uPnl.WeirLgtOutletFt * 12.0 / fWeirOLtFtin) * 100000.0
            dcgt = dcgt * fBypAreaSqft

            ' Each load term is divided by the square of the area it passes through; their sum
            ' sets fzp0 below.
            gstot = gp0 / (uPnl.OpenAreaSqFt ^ 2)
            gs1 = zpk1 / (uPnl.CorrectedActiveAreaSqFt ^ 2)

            hlgex = uPnl.CorrectedActiveAreaSqFt + (dcs * uPnl.DcmOutTopNetAreaSqFt * uPnlOut.rtDcmVapFlow)
            gs2 = dcgt / (hlgex * hlgex)
            gs3 = fcont2 / (uPnl.FreeAreaSqFt ^ 2)

            fzp0 = 8131.3 * Math.Sqrt(.LiqDensLbFt3 * .VapDensLbFt3 * (uPnl.SpacingAboveIn - hlo) / (gstot + gs1 + gs2 + gs3))
            '   Iterate to find frcknp
            If passcount = 0 Then
                ' First pass only: frcknp is seeded from fzp0/falm, and SprayHtIn and Gsp are set
                ' here and not updated on later passes. Gsum is capped at 1, so the weir term in
                ' dhlb drops to zero whenever frcknp is 1 or less.
                frcknp = fzp0 / falm
                Gsum = 1.0 / (frcknp)
                If Gsum > 1.0 Then
                    Gsum = 1.0
                End If
                dzpi3 = (falm / 8131.3) ^ (2.0)
                dhlb = (1.0 - Gsum) ^ (1.0 / 2.5)
                dhlb = .LiqDensLbFt3 * .VapDensLbFt3 * (hlo + (dhlb * 0.6 * uPnl.WeirHtIn))
                hltc = (dzpi3 * ((c2 * gstot) + (c2 * gs1) + gs2)) + dhlb
                ' The gs3 contribution is taken out of the denominator rather than added to the
                ' numerator, so both heights grow as dzpi3*gs3/SpacingAboveIn approaches the
                ' density product.
                hlden = .LiqDensLbFt3 * .VapDensLbFt3 - (dzpi3 * (gs3 / uPnl.SpacingAboveIn))
                hltc = hltc / hlden
                hltm = (dzpi3 * (ABNP / Gsum) * (gstot + gs1 + gs2)) + dhlb
                hltm = hltm / hlden
                ' The spray height reported is the larger of the two estimates hltc and hltm.
                If hltm > hltc Then
                    hltc = hltm
                End If
                uPnlOut.SprayHtIn = hltc
                Gsp = 100.0 / frcknp

                ' With constant liquid no iteration runs, and the seeded frcknp is used for flood
                ' and entrainment.
                If .isConstLiq Then GoTo 28
            Else
                ' Residual between the current frcknp and the ratio just recomputed from it; a
                ' positive return from KGF.Iterate ends the loop.
                feda = frcknp - (fzp0 / falm)  '  difference between calc and iterated frcknp
                If KGF.Iterate(frcknp, feda, tol, tolmin, Overshoot, maxiteracount, iteracount, chi, slopi) > 0 Then
                    GoTo 28
                End If
                'check for iteration limit reached
                If passcount = 50 Then
                    ' If pass 50 ends without convergence, GTF flood is set to 0 and the
                    ' entrainment result is left unwritten.
                    uPnlOut.pctFldGTF = 0.0
                    flags = False
                    GoTo 28
                End If
            End If

            '  Increment iteration
            passcount = passcount + 1
            If passcount <= 50 Then
                GoTo 3
            End If

28:
            If flags Then

                ' For example, frcknp 1.25 with SystemFactor 1 gives 80 percent of flood.
                uPnlOut.pctFldGTF = 100.0 / frcknp / .SystemFactor
                Gspf = Gsp / .SystemFactor
                ' The floor keeps the divisions by Gspf below finite.
                If Gspf <= 0.00001 Then
                    Gspf = 0.00001
                End If

                ' 2.3026 is ln 10, so the Math.Exp below returns a power of ten; an exponent above
                ' 20 is replaced by 5e8, close to e^20.
                pctentrain = 2.3026 * uPnlOut.VapLoadCFS * (1.0 - (100.0 / Gspf)) * (23.0 + (31.0 * Math.Sqrt(uPnlOut.LiqRateWithoutMSDGPM / fWeirOLtFtin))) / (uPnl.CorrectedActiveAreaSqFt * (((.DensDiffLbFt3) / .VapDensLbFt3) ^ (0.2)))
                If pctentrain > 20.0 Then
                    pctentrain = 500000000.0
                Else
                    pctentrain = Math.Exp(pctentrain)
                End If
                pctentrain = pctentrain * falm / (Gspf * 0.01)
                ' Entrained mass rate expressed as a percent of the panel's share of the liquid
                ' mass rate.
                uPnlOut.pctEntrainmentGTF = 100.0 * pctentrain / (.LiqRateLbHr * uPnlOut.rtLiqFlow)
            End If
        End With
        Return flags
    End Function

End Class
