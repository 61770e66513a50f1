Namespace KGTrayCalcPDrop
    Partial Public Class PDrTR123

        ''' <summary>
        ''' Panel side of the MSD rating for vapour Ferff and liquid LiqRate over the outlet weir
        ''' WeirLgt: weep ratio and weep rate, froth density, clear liquid height and tray head. It
        ''' takes the weep and froth steps of CalcPnlWeirSpacAN; the SF pass takes its dry head from
        ''' CalcDryHeadAlt, the TR123 pass from CalcDryHead.
        ''' </summary>
        Private Sub CalcMSDAerated(ByVal tt As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, ByVal Ferff As Double, _
                                   ByVal LiqRate As Double, ByVal WeirLgt As Double, ByVal AreaUD As Double, _
                                   ByRef WeepRatio As Double, ByRef WeepRate As Double, ByRef TrayHead As Double, _
                                   ByRef ClearLiqHt As Double, ByRef FrDens As Double, ByRef isOK As Boolean, _
                                   ByVal isSFMethod As Boolean)
            Dim WeepPrev, WeepMax, WeepFrac, DischCoeff, WeepCalc, JetVel, VelGuess, VelPrev, Slope As Double
            Dim VapLiqDens, HoleThk, ResHead, WeepTol, DensRatio, SlopeW, dErr, dErrPrev As Double
            Dim FrothHtEst, HeadDiff, FracOpen, LiqFlow, WeirLoad, FsHole, HoleVel, WeepVel, FlowRatio As Double
            Dim TolVel, BtmFrothDens, FlowPathWdt As Double
            Dim iCnt, iCntHead As Short
            isOK = True
            FlowPathWdt = Pnl.GrossActiveAreaSqFt / Pnl.FlowPathLgtFt * m_UConv.MtoFtCFac
            FracOpen = Pnl.pctOpenArea * 0.01

            With tt
                DensRatio = (.LiqDensKgM3 - .VapDensKgM3) / .VapDensKgM3
                VapLiqDens = .VapDensKgM3 / .LiqDensKgM3
                HoleThk = .HoleDiaIn / .TrayThkIn
                LiqFlow = LiqRate
                WeirLoad = LiqFlow / WeirLgt
                HoleVel = Ferff / FracOpen * .VapDensKgM3 ^ 0.5

                'Weep point hole velocity
                VelGuess = HoleVel
                VelPrev = VelGuess
                dErr = 0
                For iCnt = 0 To 50
                    FsHole = VelGuess * FracOpen / .VapDensKgM3 ^ 0.5
                    CalcFrothHead(DensRatio, FracOpen, Pnl.WeirHtM, FsHole, WeirLoad, FrDens, ClearLiqHt)
                    WeepVel = 20.2 * DensRatio ^ 0.094 * FracOpen ^ 0.44 * HoleThk ^ (-0.22) * (tt.LiqDensKgM3 * ClearLiqHt) ^ 0.144
                    dErrPrev = dErr
                    dErr = WeepVel - VelGuess
                    TolVel = 0.01 * WeepVel
                    If Math.Abs(dErr) <= TolVel Then Exit For
                    If iCnt > 0 Then
                        Slope = (dErr - dErrPrev) / (VelGuess - VelPrev)
                        VelPrev = VelGuess
                        VelGuess -= dErr / Slope
                        If VelGuess < 0 Then VelGuess = VelPrev + 0.05 * dErr
                    Else
                        VelGuess = WeepVel - 0.05 * dErr
                    End If
                Next
            End With

            ' A ratio below 1 means the tray weeps. BtmFrothDens is reused here as weep severity,
            ' 1 - sqrt(ratio). For example, a ratio of 0.25 gives 0.5.
            WeepRatio = HoleVel / WeepVel
            If WeepRatio < 1 Then
                If WeepRatio <= 0 Then WeepRatio = 0.000001
                BtmFrothDens = 1 - WeepRatio ^ 0.5
                If BtmFrothDens < 0 Then
                    BtmFrothDens = 0
                    WeepRate = 0
                Else
                    WeepMax = 0.99 * LiqFlow
                    WeepTol = 0.005 * LiqFlow
                    Do
                        iCnt = 0
                        dErr = 0
                        ' Initial weep guess. For example, a ratio of 0.25 gives (0.5 - 0.2)·L =
                        ' 0.3·L; ratios of 0.5 and above start at 0.1·L.
                        If WeepRatio < 0.5 Then
                            WeepFrac = -0.8 * WeepRatio + 0.5
                            WeepRate = WeepFrac * LiqFlow
                        Else
                            WeepRate = 0.1 * LiqFlow
                        End If
NextWeepGuess:
                        iCntHead = 0
                        ' A froth estimate below the tray head would make the jet head negative.
                        ' The guess is then damped by 0.5 for mild severity or extrapolated by
                        ' 1.5. After 6 tries, severity above 0.2 fails and anything milder is
                        ' taken as no weep.
                        Do
                            WeirLoad = (LiqFlow - WeepRate) / WeirLgt
                            CalcFrothHead(DensRatio, FracOpen, Pnl.WeirHtM, Ferff, WeirLoad, FrDens, ClearLiqHt)
                            If isSFMethod Then ResHead = CalcDryHeadAlt(VapLiqDens, HoleThk, FracOpen, Ferff, FrDens) Else ResHead = CalcDryHead(VapLiqDens, HoleThk, FracOpen, Ferff)
                            TrayHead = ClearLiqHt + ResHead
                            FrothHtEst = ClearLiqHt / FrDens
                            HeadDiff = FrothHtEst - TrayHead
                            If Not (HeadDiff < 0) Then Exit Do
                            iCntHead = iCntHead + 1
                            If iCntHead >= 6 Then
                                If BtmFrothDens > 0.2 Then GoTo WeepFailed
                                WeepRate = 0
                                GoTo CalcFinal
                            End If
                            If BtmFrothDens < 0.4 Then
                                WeepRate = WeepPrev + 0.5 * (WeepRate - WeepPrev)
                            Else
                                WeepRate = WeepPrev + 1.5 * (WeepRate - WeepPrev)
                            End If
                            If WeepRate >= WeepMax Then WeepRate = WeepMax
                        Loop
                        ' Jet velocity from the head difference, sqrt(2gΔh).
                        JetVel = Math.Sqrt(2 * _trayFunctions.GSI * HeadDiff)
                        FlowRatio = WeirLoad / ClearLiqHt / FlowPathWdt * WeirLgt
                        DischCoeff = 0.73 * FrDens ^ 2 * Math.Exp(-0.14 * HoleThk * FlowRatio)
                        WeepCalc = DischCoeff * JetVel
                        WeepCalc = WeepCalc * (BtmFrothDens * FracOpen * AreaUD)
                        If WeepCalc >= WeepMax Then WeepCalc = WeepMax
                        dErrPrev = dErr
                        dErr = WeepCalc - WeepRate
                        ' Converged when within 0.5 % of the liquid rate.
                        If Math.Abs(dErr) <= WeepTol Then Exit Do
                        iCnt = iCnt + 1
                        ' The first correction is plain substitution; later ones use the secant.
                        ' Equal consecutive guesses would give a zero denominator, so that case
                        ' fails instead.
                        If iCnt = 1 Then
                            WeepPrev = WeepRate
                            WeepRate = WeepCalc
                            GoTo NextWeepGuess
                        End If
                        If WeepRate = WeepPrev Then GoTo WeepFailed
                        SlopeW = (dErr - dErrPrev) / (WeepRate - WeepPrev)
                        WeepPrev = WeepRate
                        WeepRate = WeepRate - dErr / SlopeW
                        If WeepRate > WeepMax Then WeepRate = WeepMax
                        ' After 30 secant steps, a capped rate or severity of at least 0.6 fails.
                        ' Otherwise the tolerance is widened by 25 % and the search restarts from
                        ' the initial guess.
                        If iCnt < 30 Then GoTo NextWeepGuess
                        If (WeepRate >= WeepMax) Or (WeepCalc >= WeepMax) Or (BtmFrothDens >= 0.6) Then GoTo WeepFailed
                        WeepTol = 1.25 * WeepTol
                    Loop
                    If WeepCalc < WeepMax Then GoTo WeepAverage
WeepFailed:
                    isOK = False
                    Exit Sub
WeepAverage:
                    ' Reports the mean of the last guess and the calculated weep.
                    WeepRate = 0.5 * (WeepRate + WeepCalc)
                End If
            Else
                BtmFrothDens = 0
                WeepRate = 0
            End If
CalcFinal:
            WeirLoad = (LiqFlow - WeepRate) / WeirLgt
            CalcFrothHead(DensRatio, FracOpen, Pnl.WeirHtM, Ferff, WeirLoad, FrDens, ClearLiqHt)
            ' A froth density above 0.85 is reported as not OK.
            If FrDens > 0.85 Then
                isOK = False
            Else
                If isSFMethod Then ResHead = CalcDryHeadAlt(VapLiqDens, HoleThk, FracOpen, Ferff, FrDens) Else ResHead = CalcDryHead(VapLiqDens, HoleThk, FracOpen, Ferff)
                TrayHead = ClearLiqHt + ResHead
            End If
        End Sub

    End Class
End Namespace
