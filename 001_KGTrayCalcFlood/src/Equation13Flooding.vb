Imports KGTrayObjects

''' <summary>
''' Flooding percent from equation 13. The result goes to pctFldEq13, and cf1 = 100 makes it a
''' percent.
''' </summary>
Public Class Equation13Flooding
   ''' <summary>
   ''' flooding percent for equation 13
   ''' </summary>
   Friend Sub CalculateEquation13Flood( _
                        ByVal tray As wTray, _
                        ByVal pnl As Panel, _
                        ByRef pnlRes As wPnlRes, _
                        Optional ByVal cf1 As Double = 100.0#)

      'Locals
      Dim TSA2 As Double
      Dim TS1 As Double
      Dim CS4 As Double
      Dim F4 As Double
      Dim F5 As Double
      Dim Denom As Double

      TSA2 = pnl.SpacingAboveIn

      'get length in inches
      Denom = pnl.FlowPathLgtFt * 12.0#
      ' Weir height over 15% of spacing cuts the effective spacing. For example, 24 in spacing
      ' with a 5 in weir gives 24 - 1.4 = 22.6 in.
      If pnl.WeirHtIn > 0.15 * TSA2 Then
         TSA2 = TSA2 - (pnl.WeirHtIn - 0.15 * TSA2)
      End If
      'get new spacing depending on the weir height plus the overlap
      If TSA2 < 12.0# Then
         'use minimum spacing if less than 12.0
         TS1 = (TSA2 * 0.0263) - (tray.VapDensLbFt3 / 1560.0#)
      Else
         'for regular spacing
         TS1 = 0.58 - 3.29 / TSA2 + TSA2 * (1.0! - tray.VapDensLbFt3) / 1560.0#
      End If

      F5 = TSA2 ^ 0.65 * tray.VapDensLbFt3 ^ (2.0! / 12.0#) / 12.0#

      If F5 < TS1 Then TS1 = F5

      ' TS1 ends as the smallest of the spacing term, F5 and CS4.
      CS4 = -0.277 * Math.Log(tray.VapDensLbFt3 / 22.93)

      'check on vapor density
      If TS1 > CS4 Then TS1 = CS4

      ' Denom still holds the flow path length in inches here, and it is reused for capacity
      ' below.
      F4 = pnlRes.LiqRateWithoutMSDGPM * Denom / 13000.0#

      Denom = pnl.CorrectedActiveAreaSqFt * TS1

      ' Constant liquid subtracts the liquid term from capacity; otherwise the liquid term is
      ' added to the vapor load.
      If tray.isConstLiq Then
         pnlRes.pctFldEq13 = _
            (cf1 * pnlRes.VapLoadCFS) / (Denom - F4) / tray.SystemFactor
      Else
         pnlRes.pctFldEq13 = cf1 * (pnlRes.VapLoadCFS + F4) / _
                            Denom / tray.SystemFactor
      End If

   End Sub
End Class
