' Holds two bubble-cap calculations, each solving for a Range multiplier on weir loading with the
' shared TrayFunc.Iterate and a limit of 50 passes. The percent routine matches a limiting
' capacity factor to the panel C-factor and returns 100/Range/SystemFactor. It then reuses the
' final slope to back-solve entrainment into pnlRes. The turndown routine matches capacity from a
' product of correction factors against the vapor load in the same way.
Imports KGTrayObjects

Public Class FldBubCap
   Dim _trayFunc As New AlleRio.TrayFunc
   ''' <summary>
   ''' Flooding % BC-XX
   ''' </summary>
   Friend Function CalculateBubbleCapPercent(ByVal tray As wTray, _
                               ByVal pnl As Panel, _
                               ByRef pnlRes As wPnlRes) As Double

      Dim dDE As Double            'calculated disengaging term
      Dim DHR As Double            'disengaging height, ft
      Dim dSE As Double            'limiting capacity factor
      Dim temp1 As Double          'hold temp value
      Dim dentr As Double          'entrainment
      Dim dlimitentr As Double     'liquid flow limiting the entrainment
      Dim _loadWeir As Double ' loading on weir with out bypass flow
      Dim upperrr As Double
      Dim lowerrr As Double
      Dim d1 As Double
      ' The weir height is floored at 0.5 in so that its negative powers stay bounded.
      Dim dheightx As Double = pnl.WeirHtIn ' weir height
      If dheightx < 0.5 Then
         dheightx = 0.5
      End If
      DHR = pnl.SpacingAboveIn / 12
      ' When the weir height exceeds one sixth of the spacing, the excess is removed from the
      ' disengaging height. For example, a 24 in spacing with a 6 in weir gives (24-2)/12 = 1.833
      ' ft.
      If pnl.WeirHtIn > pnl.SpacingAboveIn / 6 Then
         DHR = (pnl.SpacingAboveIn - (pnl.WeirHtIn - pnl.SpacingAboveIn / 6)) / 12
      End If
      _loadWeir = pnlRes.LoadInWeirWithoutBypass
      ' A weir longer than its chord is loaded per inch of chord instead.
      If pnl.WeirLgtOutletFt > pnl.ChordLgtOutletFt Then _loadWeir = pnlRes.LiqRateGPM / (pnl.ChordLgtOutletFt * 12.0#)
      Dim MinErr As Double = 0.001
      Dim slope As Double
      ' initial guesses
      Dim Range As Double = 1.0#
      Dim MaxIter As Short = 1
      Dim RangeRaiseFactor As Double = 0.01
      Dim RangeMinTR As Double = 0.000001
      Dim RangeMaxTR As Double = 100.0#
      Dim i As Short = 0
      Dim montq As Double
      Dim notConverged As Boolean = False

      Do
         ' On the first pass Range is 1, so slope is the plain weir loading.
         slope = Range * _loadWeir

         'entrainment coef dp.
         dDE = (0.0058 + 0.15 * slope ^ 0.08 + 0.286 * _
                          dheightx ^ (-0.23) * tray.VapDensFact ^ 0.26) * DHR ^ 0.68

         'maximum pressure drop based on phase density difference
         montq = -0.289 + 0.033 * tray.DensDiffLbFt3 ^ 0.59 * _
                                   slope ^ (-0.17) + 0.08 * _
                                                  DHR ^ 1.39 + _
                                                        0.516 * tray.VapDensFact ^ 0.16 * dheightx ^ (-0.024)

         dSE = dDE
         If dSE > montq Then dSE = montq

         ' The first pass seeds Range directly from dSE/CFactorFtS. Later passes hand the mismatch
         ' between those two to Iterate.
         If i = 0 Then
            Range = dSE / pnlRes.CFactorFtS
         Else
            ' real error for this algorithm
            d1 = Range - dSE / pnlRes.CFactorFtS

            If _trayFunc.Iterate(Range, d1, RangeRaiseFactor, MinErr, _
                                 RangeMinTR, RangeMaxTR, MaxIter, upperrr, lowerrr) > 0 Then
               Exit Do
            End If
            ' After 50 passes the function returns 0, and the percent result below is skipped.
            If i = 50 Then
               CalculateBubbleCapPercent = 0.0#
               notConverged = True
               Exit Do
            End If

         End If
         i = i + 1
      Loop Until i > 50

      'percent flooding
      If Not notConverged Then
         CalculateBubbleCapPercent = 100.0# / Range / tray.SystemFactor
      End If
      ' Each correlation is rearranged for the entrainment term using the actual C-factor and the
      ' slope left by the last pass. The exponential of that result gives the entrainment.
      temp1 = (pnlRes.CFactorFtS / DHR ^ 0.68 - 0.0058 - 0.286 * _
                                               dheightx ^ (-0.23) * tray.VapDensFact ^ 0.26) / (0.019 * slope ^ 0.08)
      dDE = System.Math.Exp(temp1)

      temp1 = (pnlRes.CFactorFtS + 0.289 - 0.08 * DHR ^ 1.39 - 0.516 * _
                                           tray.VapDensFact ^ 0.16 * dheightx ^ (-0.024)) / (0.00423 * tray.DensDiffLbFt3 ^ 0.59 * slope ^ (-0.17))
      montq = System.Math.Exp(temp1)

      ' limit entrainment
      dentr = dDE
      If dentr > montq Then dentr = montq

      dentr = dentr * pnl.GrossActiveAreaSqFt

      ' Entrainment is capped at the panel's liquid flow in lb/hr, so pctEntrainmentBCap never
      ' exceeds 100.
      dlimitentr = tray.LiqRateLbHr * pnlRes.rtLiqFlow
      If dentr > dlimitentr Then dentr = dlimitentr

      ' convert results to performance units
      pnlRes.pctEntrainmentBCap = 100.0# * dentr / dlimitentr
      ' The stored rate is per square foot of gross active area.
      pnlRes.EntrainmentBCapLbHrFt2 = dentr / pnl.GrossActiveAreaSqFt
   End Function
   Friend Function CalculateBubbleCapTurndown(ByVal tray As wTray, _
                               ByVal pnl As Panel, _
                               ByRef pnlRes As wPnlRes, _
                               ByVal LimEntr As Boolean) As Double
      Dim fBase As Double
      Dim fDens As Double
      Dim fSpacing As Double
      Dim fArea As Double
      Dim fRiser As Double
      Dim fOpen As Double
      Dim fWeir As Double
      Dim capFactor As Double
      Dim capLoad As Double
      Dim weirLoad As Double
      Dim func As Double      'real error for this algorithm
      Dim upperrr As Double
      Dim lowerrr As Double
      Dim Count As Short
      Dim LoadV As Double = pnlRes.VapLoadCFS     'CF of vapor
      Dim areaReduction As Double = 0.0#
      Dim MaxIter As Short = 1
      Dim Errest As Double = 0.01
      Dim MinErr As Double = 0.00001
      Dim Range As Double = 1.0#
      Dim RangeMinTR As Double = 0.05
      Dim RangeMaxTR As Double = 200.0#

      ' With areaReduction at zero, fBase is 0.9 and the open-area term is not reduced.
      fBase = 0.9 * (1.0# - areaReduction)
      fDens = tray.VapDensFact ^ 0.04
      ' For example, a 22 in spacing gives exp(-0.5) = 0.607.
      fSpacing = Math.Exp(-11.0# / pnl.SpacingAboveIn)
      fArea = Math.Sqrt((pnl.FreeAreaSqFt + 0.5 * pnl.ShiftedAreaSqFt) / pnl.CorrectedActiveAreaSqFt)
      Count = 0
      Do
         weirLoad = Range * pnlRes.LoadInWeirWithoutBypass
         fRiser = Math.Exp(2.51 / (tray.RiserIDIn + 0.5 + 1.51 * weirLoad ^ 0.77))
         fOpen = 1.0# - 1.0# / Math.Exp((pnl.pctOpenArea * (1.0# - areaReduction) / 100.0#) ^ 0.31 * (weirLoad + 0.25) ^ 0.2)
         fWeir = 1.0#
         ' Weir loads above one sixth of the spacing are penalised. With a 24 in spacing and a
         ' load of 8, fWeir = exp(-0.6*0.25) = 0.861.
         If weirLoad > pnl.SpacingAboveIn / 6.0# Then
            fWeir = Math.Exp(-0.6 * (1.0# - pnl.SpacingAboveIn / 6.0# / weirLoad) ^ 2.0#)
         End If
         capFactor = fBase * fDens * fSpacing * fArea * fRiser * fOpen * fWeir
         capLoad = capFactor * pnl.CorrectedActiveAreaSqFt
         ' The first pass sets Range to capacity over the vapor load, and constant-liquid trays
         ' stop there.
         If Count = 0 Then
            Range = capLoad / LoadV
            If tray.isConstLiq Then
               Exit Do
            End If
         Else
            func = Range - capLoad / LoadV
            If _trayFunc.Iterate(Range, func, Errest, MinErr, RangeMinTR, _
                                 RangeMaxTR, MaxIter, upperrr, lowerrr) > 0 Then Exit Do
            ' When the pass limit is reached, pctFldBCapTR150 is zeroed and the function returns
            ' its default of 0.
            If Count = 50 Then
               pnlRes.pctFldBCapTR150 = 0.0#
               LimEntr = False
               Exit Function
            End If
         End If
         Count = Count + 1
      Loop Until Count > 50
      LimEntr = True
      ' For example, Range = 1.25 with SystemFactor 1 gives 80 percent.
      CalculateBubbleCapTurndown = 100.0# / Range / tray.SystemFactor
   End Function
End Class
