Imports KGTrayObjects

''' <summary>
''' Flooding percent from the Zenz-based capacity model. The result is written to pctFldBrandX, not
''' returned.
''' </summary>
Public Class FieldBrandX
   ''' <summary>
   ''' Flooding percent, Brand X model
   ''' </summary>
   Friend Sub CalculateBrandX( _
      ByVal tray As KGTrayObjects.wTray, _
      ByVal pnl As KGTrayObjects.Panel, _
      ByRef pnlRes As KGTrayObjects.wPnlRes)

      '***  FLOODING:  DATA FROM F. J. ZENZ, HYDROCARBON PROCESSING, SEPT. 1964, PP 113-116

      Dim d1 As Double, d2 As Double, d3 As Double, d4 As Double, d5 As Double, d6 As Double
      Dim d7 As Double, d8 As Double
      Dim spacingFactor As Double 'correction factor for tray spacing
      Dim _mo As Double
      Dim _mr As Double ' denominator for constant liquid
      Dim _L As Double
      Dim _V As Double, _san As Double, _sSqInAR As Double
      Dim num2 As Double

      '    gal per min to ft3 per sec
      _L = pnlRes.LiqRateGPM / 448.8312
      ' Vapor mass rate in lb/hr, on the same 3600 times vapor density basis that the liquid
      ' volume gets below.
      _V = pnlRes.VapRateCFS * tray.VapDensLbFt3 * 3600.0#

      _san = tray.SurfTen / tray.VapDensLbFt3
      _sSqInAR = Math.Sqrt(tray.VapDensFact)
      d1 = 1.22319 * _san ^ 0.3861166
      ' The capacity coefficient is capped at 0.5 / Sqrt(VapDensFact).
      If d1 > 0.5 / _sSqInAR Then d1 = 0.5 / _sSqInAR

      d2 = Math.Log(_san)
      d4 = Math.Sqrt(6.0#)

      d5 = -0.03001206 * d2 + 0.7715066
      d6 = -0.02337436 * d2 + 0.937154
      d7 = 1.0!
      d8 = 0.03239127 * d2 + 0.979359
      d3 = 0.06138904 * d2 + 0.9678712
      ' The segments join end to end: the factor is d5 at 12 in, d6 at 18 in and d7 = 1 at 24 in,
      ' since d4 = Sqrt(6) normalises each 6 in step.
      If pnl.SpacingAboveIn <= 12 Then
         'for disengaging heights less than 12 in
         spacingFactor = Math.Sqrt(pnl.SpacingAboveIn / 12.0!) * d5
      ElseIf pnl.SpacingAboveIn <= 18 Then
         'for spacings from 12 to 18
         spacingFactor = d5 + (d6 - d5) * Math.Sqrt(pnl.SpacingAboveIn - 12.0!) / d4
      ElseIf pnl.SpacingAboveIn <= 24 Then
         'fora spacings from 18 to 24
         spacingFactor = d6 + (d7 - d6) * Math.Sqrt(pnl.SpacingAboveIn - 18.0!) / d4
      Else
         spacingFactor = 1.0!
         ' Below _san 1.8, any spacing above 24 in keeps the factor at 1.
         If _san >= 1.8 Then
            'tray spacings from 24 to 30
            If pnl.SpacingAboveIn <= 30 Then
               spacingFactor = d7 + (d8 - d7) * Math.Sqrt(pnl.SpacingAboveIn - 24.0!) / d4
            ElseIf pnl.SpacingAboveIn <= 36 Then
               'for spacings greater than 30 but less than 36
               spacingFactor = d8 + (d3 - d8) * Math.Sqrt(pnl.SpacingAboveIn - 30.0!) / d4
            ElseIf pnl.SpacingAboveIn <= 40 Then
               '     PER PAGE 113 AND 114 OF HYDRO CARBON JOURNAL SEPT 1964
               spacingFactor = d3 * Math.Sqrt(pnl.SpacingAboveIn / 36.0!)
            Else
               ' 1.1111 is 40/36, so any spacing above 40 in is held at its 40 in value.
               spacingFactor = d3 * Math.Sqrt(1.1111111111111112)
            End If
         End If
      End If

      _mo = 3600.0# * tray.VapDensLbFt3
      ' Constant-liquid capacity is net of the liquid volume. If _L reaches the capacity term,
      ' this denominator becomes zero or negative.
      _mr = (pnl.CorrectedActiveAreaSqFt * d1 * spacingFactor - _L) * _mo

      If tray.isConstLiq Then
         pnlRes.pctFldBrandX = 100.0! * _V / _mr / tray.SystemFactor
      Else
         ' Otherwise the liquid is put on the same lb/hr basis and added to the vapor load.
         num2 = _mo * _L
         _mo = _mo * pnl.CorrectedActiveAreaSqFt * d1 * spacingFactor
         pnlRes.pctFldBrandX = 100.0! * (_V + num2) / _mo / tray.SystemFactor
      End If
      ' MAIN PCT FLOODING

   End Sub

End Class
