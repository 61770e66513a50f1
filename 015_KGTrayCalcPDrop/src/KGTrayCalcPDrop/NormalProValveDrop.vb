Namespace KGTrayCalcPDrop
Public Class PDrNorPro
    Dim cTrayFunc As New AlleRio.TrayFunc
    Dim cUConv As New VelteRio.UConv

    Const cGrav As Double = 9.81

    Sub PDropNorProCalc(ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, _
                       ByRef PnlRes As KGTrayObjects.wPnlRes)

        'Calc PDrop for normal F style prov valve set
        With PnlRes
            Dim LiqLgtOutGpmFt As Double = Tray.LiqRateGPM * .rtLiqFlow * 60 / Pnl.WeirLgtOutletIn
            Dim PDropNor As Double

            ' The F factor is based on hole area. PDropFHCalc and NorProBackupCalc both reuse this
            ' stored value.
            .FHFactorFtS = Tray.vapRateCFS * .rtVapFlow * Math.Sqrt(Tray.VapDensFact) / Pnl.HoleAreaSqFt

            PDropNor = PDropFHCalc(Pnl.WeirHtIn, LiqLgtOutGpmFt, .FHFactorFtS, Tray.isLowDPStyle)

            ' ChForVibration holds the same leading coefficient as the dry drop. For example, FH 2
            ' gives 0.5303 * 2^2.3286 = 2.66 in here and 0.69283 * 2^2.2673 = 3.34 in otherwise.
            If Tray.isLowDPStyle Then
                .PDropDryInPV = 0.5303 * (.FHFactorFtS) ^ 2.3286
                .ChForVibration = 0.5303    ' minimum prov valve design, low dp for p valves 
            Else
                .PDropDryInPV = 0.69283 * (.FHFactorFtS) ^ 2.2673
                .ChForVibration = 0.69283    ' minimum prov valve design, high dp for light materials
            End If

            ' Wet drop is whatever remains after the dry correlation, so it is not floored at
            ' zero.
            .PDropWetInPV = PDropNor - .PDropDryInPV
        End With
    End Sub

    ''' <summary>
    ''' Total drop in inches of water. For example, weir 2 in, liquid 100, FH 2 and low DP give 0.9
    ''' + 0.542 + 2.144 = 3.59.
    ''' </summary>
    Private Function PDropFHCalc(ByVal weirht As Double, ByVal liqflow As Double, _
                                 ByVal fhft2s As Double, ByVal isLowDPStyle As Boolean) As Double
        Dim fDropPDrop As Double
        Dim PDropIn As Double

        If isLowDPStyle = True Then
            fDropPDrop = 5360 ' for standard base, 38 ga holddown 
        Else
            fDropPDrop = 5640
        End If
        ' PDrop in inches h2o 
        PDropIn = 0.45 * weirht + 0.0542 * Math.Sqrt(liqflow) _
                  + fDropPDrop * (fhft2s) ^ 2 / 10000

        PDropFHCalc = PDropIn
    End Function

    ''' <summary>
    ''' PnlUpRes must already hold PDropDryInPV, PDropWetInPV and FHFactorFtS from PDropNorProCalc.
    ''' The clearance drop is written back to PnlUpRes.
    ''' </summary>
    Sub NorProBackupCalc(ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, ByVal PnlUp As KGTrayObjects.Panel, _
                         ByRef PnlRes As KGTrayObjects.wPnlRes, ByRef PnlUpRes As KGTrayObjects.wPnlRes)
        'Backup calculation for present Ft style provalves

        Dim cf As Double
        Dim cf1 As Double
        Dim els As Double
        Dim ecs As Double
        Dim dpdc As Double
        Dim totalht As Double
        Dim i As Short
        Dim dcinel As Double
        Dim p1dc As Double
        Dim rtliquidtot As Double
        Dim liquiddn As Double
        Dim frotherdn As Double
        Dim re As Double
        Dim a As Double
        Dim cf2 As Double
        Dim pdrInNoPro As Double
        Dim dld As Double
        Dim p1dc1 As Double
        Dim lastRatio As Double

        With Tray
            'find downcomer losses, do this first, does not depend on upper panel gas rate
            dcinel = Pnl.DCHeightBelowIn + PnlUp.WeirHtIn

            ' DcmInEscapeAreaSqFt  should be an absolute value, if null then calculate on basis of velo
            ' Valvemaster procedures sets the absolute value, which is set to zero if based on velocity
            ' Find valvemaster bug if DcmInEscapeAreaSqFt = 0 and DcmEscVelocFtS = 0

            els = Pnl.DcmInEscapeAreaSqFt
            If els = 0.0# Then
                If Pnl.DcmEscVelocFtS > 0.0# Then
                    els = .LiqRateCFS * PnlRes.rtLiqFlow / Pnl.DcmEscVelocFtS
                End If
            Else
                Pnl.DcmEscVelocFtS = .LiqRateCFS * PnlRes.rtLiqFlow / els
            End If

            ' This uses the downcomer liquid fraction, not the panel fraction.
            ecs = .LiqRateGPM * 60 * PnlRes.rtDcmLiqFlow / Pnl.DcmInTopNetAreaSqFt
            a = .LiqRateGPM * PnlRes.rtLiqFlow * 60 / Pnl.WeirLgtOutletIn

            cf1 = Math.Sqrt(a)
            ' The cap stops the cubic from being evaluated past 30. For example, weir 2 in with a
            ' = 100 gives cf1 = 10 and cf = 2.52.
            If cf1 > 30 Then cf1 = 30
            cf = 0.34 * Pnl.WeirHtIn + 1.229899 - 0.0274922 * cf1 + 0.01131419 * (cf1) ^ 2 - 0.0002461323 * (cf1) ^ 3

            ' The pieces join. 2023 / 11900 + 0.83 = 1.0, and both formulas give about 2.2 at
            ' 16300.
            If ecs <= 2023 Then
                p1dc = 1
            ElseIf ecs <= 16300 Then
                p1dc = ecs / 11900 + 0.83
            Else
                p1dc = (2.116199 * 10 ^ -13) * ecs ^ 3 - (1.581967 * 10 ^ -8) * ecs ^ 2 + 0.0003960566 * ecs - 0.9692414
            End If

            If p1dc > 2.36 Then
                p1dc = 2.36 ' set maxi
            End If

            ' PDrop up panel
            pdrInNoPro = PnlUpRes.PDropDryInPV + PnlUpRes.PDropWetInPV

            liquiddn = .LiqRateGPM * PnlRes.rtLiqFlow * 60 / (Pnl.DcmInBtmEfChordLgtFt * 12 * Pnl.ClearanceIn * 242)
            dpdc = liquiddn ^ 2
            PnlRes.BackupInNorPro = pdrInNoPro + cf + dpdc

            PnlUpRes.PDropUDFCIn = dpdc     ' Used for downcomer clearance test on upper pnl

            PnlRes.TotalFrothHtInNorPro = PnlRes.BackupInNorPro * p1dc / .SystemFactor

            '  now try with PV
            i = 0
            p1dc1 = 1.0
            lastRatio = 1.0
            dld = 0.05

            ' The factor grows in steps of 0.05, scaling the liquid and upper-panel FH, until
            ' froth height divided by dcinel reaches 1.
            Do
                p1dc1 = p1dc1 + dld
                rtliquidtot = .LiqRateGPM * PnlRes.rtLiqFlow * p1dc1 * 60
                Dim liqLtGpmFt As Double = rtliquidtot / PnlUp.WeirLgtOutletIn
                Dim fh As Double = PnlUpRes.FHFactorFtS * p1dc1

                Dim pdoc As Double = PDropFHCalc(PnlUp.WeirHtIn, liqLtGpmFt, fh, .isLowDPStyle)

                Dim LiqLgtOutDCGPMFt As Double = rtliquidtot / Pnl.WeirLgtOutletIn

                cf1 = Math.Sqrt(LiqLgtOutDCGPMFt)
                If cf1 > 30 Then cf1 = 30
                cf2 = 0.34 * Pnl.WeirHtIn + 1.229899 - 0.0274922 * cf1 + 0.01131419 * (cf1) ^ 2 - 0.0002461323 * (cf1) ^ 3
                frotherdn = rtliquidtot / (Pnl.DcmInBtmEfChordLgtFt * 12 * Pnl.ClearanceIn * 242)

                Dim pdrInPro As Double = pdoc + cf2 + frotherdn ^ 2

                re = p1dc1 * p1dc - (p1dc1 - 1) * 0.83

                totalht = pdrInPro * re / .SystemFactor

                totalht = totalht / dcinel

                ' On reaching or passing 1, the loop steps back and shrinks the step a
                ' hundredfold.
                If totalht >= 1.0# Then
                    lastRatio = totalht
                    p1dc1 = p1dc1 - dld
                    dld = dld / 100
                End If

                ' The loop exits once below 1 and within 0.001 of the last overshoot. Otherwise it
                ' stops after 501 passes.
                If (totalht <= 1.0# And (Math.Abs(lastRatio - totalht) < 0.001)) Then
                    Exit Do
                End If

                i = i + 1
            Loop Until i > 500

            ' For example, a factor of 1.25 gives 80 percent.
            PnlRes.pctBackupNorPro = 100 / p1dc1

            'Weir crest factor to multiplied by intp value gves pdrop over the weir
            PnlRes.HtOverWeirIn = 0.48 * (a / 60) ^ 0.667

        End With
    End Sub

End Class
End Namespace
