Option Explicit On

Imports KGTrayObjects
Imports AlleRio


''' <summary>
''' Downspout blowing percentages by two correlations. Results go to PnlRes.pctBlowRate.
''' </summary>
Public Class FldBlow

#Region "Blowing or Downspout Flooding"

#Region "1980 v2"
    ''' <summary>Calculate % blowing based on p. 105-117
    ''' Subroutine replaces old BLOWRTXX calculation that is based on APT no.75
    ''' An estimate of maximum allowable vapor rate given a known liquid rate downspout
    ''' </summary>
    ''' <param name="Tray"></param>
    ''' <param name="Pnl"></param>
    ''' <param name="PnlRes"></param>
    ''' <remarks></remarks>
    Friend Sub CalcBlowRatePercent(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes)
        Dim A As Double
        Dim B As Double
        Dim J As Double
        Dim consts(8) As Double
        consts(1) = 47.8813
        consts(2) = 283.7365
        consts(3) = 8.7235
        consts(4) = -0.3789
        consts(5) = 0.1854
        consts(6) = 2.6242
        consts(7) = 0.9489


        Dim Fac As Double
        Dim LWe As Double
        Dim WDum As Double
        Dim PsiK As Double
        Dim K5 As Double
        Dim QWe As Double
        Dim T1 As Double
        Dim T2 As Double
        Dim AA As Double
        Dim CC As Double
        Dim DD As Double

        ' Type 6 scales unit density by 12.5/30 and per-unit velocity by its inverse.
        ' Pnl.Units must be nonzero.
        If Tray.intValveTypeNum = 6 Then
            A = Pnl.UnitsDenspSqFt / 30.0 * 12.5   ' valve units
            B = PnlRes.VapRateCFS * 60 / Pnl.Units * 30.0 / 12.5
        Else
            A = Pnl.UnitsDenspSqFt
            B = PnlRes.VapRateCFS * 60 / Pnl.Units 'velocity in fpm
        End If
        ' The cap test reads the scaled unit density.
        If A >= 15.71 Then A = 15.71
        '---------------------------------------------
        If PnlRes.LoadInWeirWithoutBypass * 12.0 >= 30 Then
            PnlRes.pctBlowRate = -1 ' -1 signals print of *
            Exit Sub
        End If
        Fac = consts(6) / A + consts(7)
        LWe = Fac * (Pnl.WeirHtIn ^ consts(5))
        WDum = Pnl.WeirLgtOutletFt / Pnl.ChordLgtOutletFt  'ratio of lengths
        PsiK = PnlRes.LiqRateWithoutMSDGPM / Pnl.WeirPrjLgtFt * Math.Sqrt(Tray.LiqDensFact) * (WDum ^ consts(4))
        K5 = B * Math.Sqrt(Tray.VapDensFact) * Math.Sqrt(831.0)
        QWe = consts(1) * LWe
        T1 = consts(2) * LWe
        T2 = consts(3)
        AA = K5 * PsiK
        CC = T2 * K5 - QWe * PsiK
        DD = T1 - QWe * T2
        ' Positive root of AA*x^2 + CC*x + DD = 0. A negative discriminant is clamped to 0. AA
        ' is zero when vapour or liquid load is zero, which divides by zero.
        J = CC * CC - 4.0 * AA * DD
        If J <= 0.0 Then
            J = 0.0
        End If
        DD = (-1.0 * CC + Math.Sqrt(J)) / (2.0 * AA)
        ' Percent blowing is 100 over the root. For example, a root of 1.25 gives 80%.
        If DD > 0.0 Then
            PnlRes.pctBlowRate = 100.0 / DD
        Else
            PnlRes.pctBlowRate = 100.0 ' Avoid a divide by 0.
        End If
    End Sub

#End Region
    ''' <summary>downspout blowing flooding</summary>
    ''' <param name="Tray"></param>
    ''' <param name="Pnl"></param>
    ''' <param name="PnlRes"></param>
    ''' <remarks></remarks>
    Friend Sub CalcBlowRatePercentAlt(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes)
        Dim T1 As Double
        Dim U As Double
        Dim V As Double
        With Tray
            If PnlRes.LoadInWeirWithoutBypass * 12.0 >= 30 Then
                PnlRes.pctBlowRate = -1 ' -1 signals print of *
                Exit Sub
            Else
                ' Liquid per foot of weir, divided by 12. T1 needs nonzero hole diameter,
                ' KTDPctOpenArea and corrected active area.
                V = PnlRes.LiqRateWithoutMSDGPM / Pnl.WeirPrjLgtFt / 12.0
                U = PnlRes.VapRatePnlOnlyCFS * Math.Sqrt(.VapDensFact) / Pnl.CorrectedActiveAreaSqFt
                T1 = 0.553 * (.VapDensFact ^ 0.08) * (V ^ 0.1) / (.HoleDiaIn ^ 0.17) / Math.Exp(2.3 / Pnl.KTDPctOpenArea)
                PnlRes.pctBlowRate = U / T1 * 100.0
            End If
        End With
    End Sub

#End Region

End Class
