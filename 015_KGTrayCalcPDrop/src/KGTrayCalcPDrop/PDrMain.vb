' Computes one panel's pressure drop results into PnlRes, which is reset first, so the early exits
' leave these fields zeroed. The call exits when there is no liquid rate or no gross active area,
' or when the outlet weir length is zero and the valve type is not 43. Otherwise the wet drop runs
' next, then either the Nye insert drop or the dry drop. For pro valves the dry drop is followed
' by the PDrNorPro drops, which replace the standard dry and wet drops unless isNewSFForProValves
' is set. The bubble cap drop, critical hole velocity and hole velocity come last.
Namespace KGTrayCalcPDrop
Public Class PDrMain
    Dim cPDrDry As New PressureDropDry
    Dim cPDrWet As New WetDropCalc
    Dim cPDrNorPro As PDrNorPro
    Dim cPDrBubCap As PDrBubCap
    Dim cPDrTR123 As New PDrTR123

    Dim cTrayFunc As New AlleRio.TrayFunc

    Sub PDropCalc(ByVal isFinalCalc As Boolean, ByVal Tray As KGTrayObjects.wTray, _
                  ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As KGTrayObjects.wPnlRes)

        Dim VapFlowRatePnl As Double
        Dim chfordefl As Double
        Dim rf As Double

        VapFlowRatePnl = PnlRes.rtVapFlow * Tray.vapRateCFS

        'intialize
        With PnlRes
            .PDropWetInStd = 0.0#
            .PDropDryInStd = 0.0#
            .ParK2 = 0.0#
            .UnitRefLights = 0.0#
            .UnitRefHeavys = 0.0#
            .isUnitRefLightsOK = True
            .isClearLiqHtOK = True
            .isBalancedDryDropLH = True

            .ParS6 = 0.4 ' Default when HoleArea calculated based on % open area
            .VH2DVL = 0.0#
        End With

        ' ParS6 is replaced before the early exits, so type 11 keeps its correlation value even
        ' when no drop is computed.
        If Tray.intValveTypeNum = 11 Then
            ' Linde single lip style vals have a dip esp at pct opens @upper part of range.
            PnlRes.ParS6 = cPDrDry.ComputeCorrelationFactor(Pnl.pctOpenArea, Tray.HoleDiaIn)
        End If

        If Tray.LiqRateGPM = 0.0# Then Exit Sub

        If Pnl.WeirLgtOutletFt = 0.0# And Tray.intValveTypeNum <> 43 Then Exit Sub  ' active area, not possible to calc pdrop 
        If Pnl.GrossActiveArea = 0.0# Then Exit Sub

        'Wet Pressure Drop
        cPDrWet.PDropWetCalc(isFinalCalc, Tray, Pnl, PnlRes)

        If Tray.isNyeTrays = True Then
            cPDrDry.ComputeNyeInsertDrop(Tray, Pnl, PnlRes)
        Else
            ' Insert flow fields are zeroed so that non-Nye panels report no insert flow.
            PnlRes.rtVapFlowNyeIns = 0.0#
            PnlRes.NyeInsVapRateCFS = 0.0#
            'Dry Pressure Drop
            cPDrDry.ComputeDryPressureDrop(Tray, Pnl, PnlRes, VapFlowRatePnl)

            If Tray.isProValve = True Then
                cPDrNorPro = New PDrNorPro
                cPDrNorPro.PDropNorProCalc(Tray, Pnl, PnlRes)
                cPDrNorPro = Nothing

                If Tray.isNewSFForProValves = False Then
                    PnlRes.PDropDryInStd = PnlRes.PDropDryInPV
                    PnlRes.PDropWetInStd = PnlRes.PDropWetInPV
                End If
            End If
        End If
        If Tray.isBubbleCapTrays = True Then
            cPDrBubCap = New PDrBubCap
            cPDrBubCap.PDropBubCapCalc(Tray, Pnl, PnlRes)
            cPDrBubCap = Nothing
        End If

        ' ChForVibration below is the value PDropNorProCalc wrote for pro valve trays. The metric
        ' weir length guard keeps the liquid load per weir length from dividing by zero.
        If Pnl.WeirLgtOutletM <> 0.0# Then
            rf = cTrayFunc.CalcLiqHtColwellM(Tray.VapDensFact, Pnl.pctOpenArea * 0.01, Pnl.WeirHtM, _
                                             PnlRes.VapRatePnlOnlyM3S / Pnl.GrossActiveAreaM2, _
                                             Tray.LiqRateM3S * PnlRes.rtLiqFlow / Pnl.WeirLgtOutletM, chfordefl, 1.0#)

            ' Vapor velocity though the openScrcArea
            PnlRes.CriticalHoleVelocityFtS = 23 * Tray.DensDiffLbFt3 * rf / 0.3048 * Pnl.pctOpenArea * 0.01 / (PnlRes.ChForVibration * Math.Sqrt(Tray.VapDensLbFt3))
        End If
        PnlRes.HoleVelocityFtS = Tray.vapRateCFS * PnlRes.rtVapFlow / Pnl.OpenAreaSqFt

    End Sub


End Class
End Namespace
