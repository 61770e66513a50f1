' Computes a percent-of-flood value for a panel by solving for a capacity term, using the shared
' solver in AlleRio.TrayFunc. Tray and panel inputs are first rescaled into metric-style units
' (16.0184 converts lb/ft3 to kg/m3, 0.0254 converts inches to metres). Fixed correction factors
' are built once, and then a loop of up to 51 passes adjusts DQ until Iterate returns a positive
' value. The result is 100*CI/AA/SystemFactor, or 0 with blnConvg set to False if the loop runs
' out of passes.
Option Strict On
Option Explicit On
Imports KGTrayObjects

Public Class FanFlood
   Dim _int As New AlleRio.TrayFunc
   ''' <summary>
   ''' flooding percent for Fan Natural Circulation
   ''' </summary>
   Friend Function CalculateFanFlood( _
                  ByVal tray As KGTrayObjects.wTray, _
                  ByVal pnl As KGTrayObjects.Panel, _
                  ByRef pnlRes As KGTrayObjects.wPnlRes, _
                  ByVal niLiqRateGPM As Double, _
                  ByVal dblVapLtdSaturationFactor As Double, _
                  ByRef blnConvg As Boolean) As Double

      Dim TryAQ As Double
      Dim AA As Double
      Dim AQ As Double
      Dim BO As Double
      Dim BP As Double
      Dim BW As Double
      Dim CA As Double
      Dim CB As Double
      Dim CD As Double
      Dim CE As Double
      Dim CF As Double
      Dim CG As Double
      Dim CH As Double
      Dim CI As Double
      Dim CL As Double
      Dim DB As Double
      Dim DL As Double
      Dim DQ As Double
      Dim DS As Double
      Dim DV As Double
      Dim DZ As Double
      Dim ErrFunc As Double
      Dim MaxIter As Short
      Dim Count As Short
      Dim Errest As Double
      Dim MinErr As Double
      Dim LowVar As Double
      Dim HighVar As Double
      ' blnConvg starts True and is cleared only when the pass limit is reached.
      blnConvg = True
      Dim A10 As Double = 0.1259972 * pnlRes.VapRateCFS * tray.VapDensLbFt3 * 3.6
      Dim a1 As Double = 0.06308 * niLiqRateGPM * 0.001
      Dim LiqDens As Double = 16.0184 * tray.LiqDensLbFt3
      Dim VapDens As Double = 16.0184 * tray.VapDensLbFt3
      Dim DnsDiffFact As Double = (LiqDens - VapDens) / VapDens
      Dim SrfTen As Double = tray.SurfTen * 0.001
      Dim TotArea As Double = 0.092903 * pnl.CorrectedActiveAreaSqFt
      Dim PctOpen As Double = pnl.pctOpenArea / 100
      Dim VelHtRatio As Double = dblVapLtdSaturationFactor / tray.TrayThkIn
      Dim Length As Double = 0.0254 * pnl.WeirLgtOutletIn
      ' The average downcomer outlet width is scaled by rtDcmVapFlow; Height then converts that
      ' width from feet to metres.
      Dim CapBot As Double = 0.5 * (pnl.DcmOutTopWdtFt + pnl.DcmOutBtmWdtFt) * pnlRes.rtDcmVapFlow
      Dim Height As Double = 0.30479999999999996 * CapBot
      Dim ArBot As Double = 0.5 * (pnl.DcmOutTopNetAreaSqFt + pnl.DcmOutBtmNetAreaSqFt) * pnlRes.rtDcmVapFlow
      Dim ArTop As Double = 0.092903 * ArBot
      Dim TotScrfArea As Double = TotArea + ArTop
      Dim Ht As Double = 0.0254 * pnl.SpacingAboveIn
      CD = A10 / VapDens / TotArea
      CI = CD / Math.Sqrt(DnsDiffFact)
      DB = a1 / Length
      CF = Ht - pnl.WeirHtM
      ' Clamping CF keeps DL = CF^0.25 real and non-zero when the weir is as tall as the spacing
      ' above it, or taller.
      If CF < 0.00001 Then
         CF = 0.00001
      End If
      CH = VelHtRatio ^ (-0.05)
      BO = 1000 * Math.Sqrt(SrfTen / (LiqDens - VapDens) / 9.8)
      CB = Math.Tanh(1.42 * BO ^ 1.3)
      CE = 1 / (1 + 0.22 * (0.001 * DnsDiffFact) ^ 0.45)
      CL = Math.Tanh((Ht - pnl.WeirHtM) / Height)
      'initial estimate for percent stripping area for spray density
      CA = 1 - 1.08 * (ArTop / TotScrfArea) * CL
      DL = CF ^ 0.25
      'correction factor for active area occupied by jets of the downcomer
      CG = Math.Tanh(19 * PctOpen)
      ' DQ is seeded with CI, and 1% and 1000 times CI are passed to Iterate along with the
      ' tolerances.
      DQ = CI
      DS = CI * 0.01
      BW = CI * 1000.0#
      MaxIter = 1
      Errest = 0.01
      MinErr = 0.00001
      Count = 0
      Do
         ' On the first pass DQ equals CI, so AQ is just the liquid rate per metre of outlet weir.
         AQ = DB * DQ / CI
         DV = 402.66 * AQ - 2.36 / PctOpen ^ 0.18
         BP = Math.Abs(DV)
         DZ = 0.31 * Math.Exp(-0.2 * BP)
         DZ = 0.37 + DZ / (1 + 0.48 * Math.Exp(-0.275 * BP))
         CD = CG * DZ
         AA = 0.28346 * CH * CB * CE / CA * CD * DL
         ' Constant-liquid trays stop after one pass, so AA is evaluated at DQ = CI without
         ' iteration.
         If Count = 0 Then
            If tray.isConstLiq = True Then
               Exit Do
            End If
         End If
         ' The error is zero when AA equals DQ, which makes DQ a fixed point of the correlation.
         ErrFunc = 1 - AA / DQ
         If _int.Iterate(DQ, ErrFunc, Errest, MinErr, DS, BW, MaxIter, LowVar, HighVar) > 0 Then Exit Do
         ' Count reaches 50 before the Loop Until test can end the loop at 51, so running out of
         ' passes is always flagged here.
         If Count = 50 Then
            blnConvg = False
            Exit Do
         End If
         Count = CShort(Count + 1)
      Loop Until Count > 50
      If blnConvg Then
         ' For example, CI = 0.1, AA = 0.125 and SystemFactor = 1 give 80 percent.
         TryAQ = 100 * CI / AA / tray.SystemFactor
      Else
         TryAQ = 0
      End If
      CalculateFanFlood = TryAQ
   End Function
End Class
