''' <summary>
''' Writes the BELLAVIA and KRendabex960 percent-of-flood values and the froth percentage into uPnlOut.
''' All three are scaled by SystemFactor.
''' </summary>
Public Class FldBELLAVIA
    '------------------------------------------
    'This subroutine calculates the froth
    'flooding limit.  The correlation was created
    'by extending some earlier foam height
    'work into actual design lines
    '-----------------------------------------------
    Private KGF As New AlleRio.TrayFunc

    '--------------------------------------------------------------
    '*** Flood prediction   BELLAVIA  and the
    '       approximation of a pure froth model ***
    '--------------------------------------------------------------
    Friend Sub ComputeBellaviaPercent(ByVal uTwr As KGTrayObjects.wTray, ByVal uPnl As KGTrayObjects.Panel, ByRef uPnlOut As KGTrayObjects.wPnlRes, Optional ByVal isPnlVapQPnlOnly As Boolean = False)

        Dim FSLA1 As Double         ' Slot load active area ft3/ft2-sec
        Dim FSLFN1 As Double        '   Expansion factor
        Dim FSLFNF As Double        'Foaming vapor load component after correction
        Dim GSLA1 As Double         '   gpm/ft
        Dim FLOACL As Double
        Dim FLOAC2 As Double      '   BELLAVIA load
        Dim DLhalf As Double

        '  Start

        If isPnlVapQPnlOnly Then
            ' Panel-only vapour is spread over the gross rather than the corrected active area.
            FSLA1 = uPnlOut.VapLoadPnlOnlyCFS / uPnl.GrossActiveAreaSqFt
        Else
            FSLA1 = uPnlOut.VapLoadCFS / uPnl.CorrectedActiveAreaSqFt
        End If

        With uTwr
            ' small towers: reduce the bubbling area along the flow path
            If .TwrDiaFt < 3.5 Then
                DLhalf = uPnl.CorrectedActiveAreaSqFt - 0.275 * uPnl.FlowPathLgtFullFt
                If isPnlVapQPnlOnly Then
                    FSLA1 = uPnlOut.VapLoadPnlOnlyCFS / DLhalf
                Else
                    FSLA1 = uPnlOut.VapLoadCFS / DLhalf
                End If
            End If
            GSLA1 = uPnlOut.LiqRateWithoutMSDGPM / uPnl.WeirPrjLgtFt
            ' The vapour-to-liquid load ratio picks the correlation; above 0.0102 the liquid load
            ' drops out.
            If (FSLA1 / GSLA1) > 0.0102 Then
                uPnlOut.pctFldKKoch960 = (FSLA1 * 100.0) / (0.46 * .SpacingFactor(uPnl.SpacingAboveIn, .VapDensLbFt3))
            Else
                uPnlOut.pctFldKKoch960 = (197.62845849802372 * (FSLA1 + (0.001012 * GSLA1))) / .SpacingFactor(uPnl.SpacingAboveIn, .VapDensLbFt3)
            End If
            ' Expansion factor is held between 0.75 and 1.0.
            FSLFN1 = (.VapDensFact ^ 0.04) / 0.85
            If FSLFN1 > 1.0 Then _
                FSLFN1 = 1.0
            If FSLFN1 < 0.75 Then _
                FSLFN1 = 0.75
            FSLFNF = FSLA1 / FSLFN1
            ' Up to 50 gpm/ft the result blends linearly from the zero-liquid line to the 50
            ' gpm/ft line. Since 0.001012*50 = 0.0506, both branches agree at 50.
            If GSLA1 <= 50.0 Then
                FLOACL = (FSLFNF * 100.0) / (0.46 * .SpacingFactor(uPnl.SpacingAboveIn, .VapDensLbFt3))
                FLOAC2 = (187.7581674802854 * ((FSLFNF) + 0.050600000000000006)) / .SpacingFactor(uPnl.SpacingAboveIn, .VapDensLbFt3)
                uPnlOut.pctFldBELLAVIA = (FLOACL + GSLA1 * (FLOAC2 - FLOACL) / 50.0)
            Else
                uPnlOut.pctFldBELLAVIA = (187.7581674802854 * ((FSLFNF) + 0.001012 * GSLA1)) / .SpacingFactor(uPnl.SpacingAboveIn, .VapDensLbFt3)
            End If
            uPnlOut.pctFldBELLAVIA = uPnlOut.pctFldBELLAVIA / .SystemFactor
            uPnlOut.pctFldKKoch960 = uPnlOut.pctFldKKoch960 / .SystemFactor
        End With

    End Sub

    '--------------------------------------------------------------
    '*** Froth Calculation
    '--------------------------------------------------------------
    Friend Sub ComputeFrothPercent(ByVal uTwr As KGTrayObjects.wTray, ByVal uPnl As KGTrayObjects.Panel, ByRef uPnlOut As KGTrayObjects.wPnlRes)
        Dim fFSLA2 As Double
        Dim ffzma As Double

        With uTwr

            fFSLA2 = uPnlOut.VapRateCFMPerValve2

            ffzma = 45.0 * .SystemFactor * .SpacingFactor(uPnl.SpacingAboveIn, .VapDensLbFt3)
            If .intValveTypeNum = 6 Then
                ' Type 6 uses 12.5/30 of the base limit; with both factors at 1, 45 becomes 18.75.
                ffzma = ffzma / 30.0 * 12.5
            End If
            ' Froth is 85% when the per-valve vapour rate equals the limit.
            uPnlOut.pctFroth = (fFSLA2 / ffzma) * 85.0

        End With
    End Sub

End Class
