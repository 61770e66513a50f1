Option Strict Off
Option Explicit On

Namespace KGTrayCalcDesign
    Partial Public Class TrDTray

        'To convert from various properties in the wtubeinstall to the working ones
        Private Sub CalculatePanelResults(ByVal tray As KGTrayObjects.wTray, ByRef panelResult1 As KGTrayObjects.wPnlRes, ByRef panelResult2 As KGTrayObjects.wPnlRes, ByRef panelResult3 As KGTrayObjects.wPnlRes, ByRef panelResult4 As KGTrayObjects.wPnlRes, ByRef panelResult5 As KGTrayObjects.wPnlRes, ByRef panelResult6 As KGTrayObjects.wPnlRes, ByRef success As Boolean, ByRef errorMessage As String, Optional ByVal recalculate As Boolean = False)
            ' Both outputs are reset first, so a caller reusing its variables does not see an
            ' earlier call's failure or message.
            success = True
            errorMessage = ""
            Dim counter As Short

            counter = 0

            'the conversion was not right, the factors were wrong. This was compensated in KGTrayCalcFlood. 
            'Anyway, this is fixed and the factors must be 1.
            panelResult1.rtDcmVapFlow = 1.0
            panelResult1.rtDcmLiqFlow = 1.0
            ' Panel 2 gets half of each downcomer flow factor (1 / 2.0 = 0.5), while panel 1 keeps
            ' the full 1.0.
            panelResult2.rtDcmVapFlow = 1 / 2.0
            panelResult2.rtDcmLiqFlow = 1 / 2.0
            'convert the wtubeinstall oulet quantities to the ones required for the unique flood to be computed.
            CalculateTrayPressureDrops(tray, panelResult1, panelResult2, panelResult3, panelResult4, panelResult5, panelResult6, True, False)
        End Sub
    End Class
End Namespace
