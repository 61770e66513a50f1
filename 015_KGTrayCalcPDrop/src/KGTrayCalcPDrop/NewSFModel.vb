Namespace KGTrayCalcPDrop
    ''' <summary>
    ''' The new SF model for one panel (DryDPSFNewIn, WetDPSFNewIn, PctDCChokeFloodSFNew). Its
    ''' correlation and constants stand nowhere in the project, so the panel results are left as
    ''' they are (not computable here).
    ''' </summary>
    Public Class NewSFModel
        Public Sub NewSFModelCalc(ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As KGTrayObjects.wPnlRes, ByVal CorrectYAxis As Boolean)
        End Sub
    End Class
End Namespace
