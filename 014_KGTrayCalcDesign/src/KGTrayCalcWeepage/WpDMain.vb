Namespace KGTrayCalcWeepage

    ''' <summary>
    ''' Weeping (leaking) of one panel, called by TrDTray for each panel in turn. The weep
    ''' correlations and their constants stand nowhere in the project, so no weep figure is worked
    ''' out here; the panel's Nye hole counts are handed on unchanged.
    ''' </summary>
    Public Class WpDMain
        Public Sub Leaking(ByVal Pnl As Panel, ByRef PnlRes As wPnlRes, ByVal Tray As wTray)
            PnlRes.NyeFaceHoles = Pnl.NyeFaceHoles
            PnlRes.NyeBtmHoles = Pnl.NyeBtmHoles
        End Sub
    End Class

    ''' <summary>
    ''' Weeping of Kittel trays (panels A and B). The Kittel weep tables stand nowhere in the
    ''' project, so both results come back as 0.
    ''' </summary>
    Public Class clsWpDKittel
        Public Sub PctWeep(ByVal intValveType As Short, ByVal SpacingAIn As Double, ByVal SpacingBIn As Double,
                           ByVal pctOpenAreaA As Double, ByVal pctOpenAreaB As Double,
                           ByVal CFactorA As Double, ByVal CFactorB As Double,
                           ByVal LiqLoadA As Double, ByVal LiqLoadB As Double,
                           ByRef ResultA As Double, ByRef ResultB As Double)
            ResultA = 0
            ResultB = 0
        End Sub

        Public Sub WeepFraction(ByVal intValveType As Short, ByVal SpacingAIn As Double, ByVal SpacingBIn As Double,
                                ByVal pctOpenAreaA As Double, ByVal pctOpenAreaB As Double,
                                ByVal CFactorA As Double, ByVal CFactorB As Double,
                                ByVal LiqLoadA As Double, ByVal LiqLoadB As Double,
                                ByRef ResultA As Double, ByRef ResultB As Double)
            ResultA = 0
            ResultB = 0
        End Sub
    End Class

End Namespace
