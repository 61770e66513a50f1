Imports Xunit
Imports KGTrayObjects
Imports KGTrayCalcFlood

' One panel of 20 ft2 active area with a 10 ft outlet weir, 24 in spacing (spacing factor 1),
' system factor 1, 4 ft3/s vapour and 600 gpm liquid (60 gpm/ft), densities 40 and 0.2 lb/ft3.
Public Class FloodsCalcTests

    <Fact>
    Public Sub FloodsCalc_StandardValveTray_TakesTheBellaviaJetFlood()
        Dim res As wPnlRes = Run(0, 10, 10)

        ' Vapour load 4 / 20 = 0.2 ft/s; expansion (0.2 / 39.8) ^ 0.04 / 0.85 = 0.951978; above
        ' 50 gpm/ft: 187.758 * (0.2 / 0.951978 + 0.001012 * 60) = 50.8466 %.
        Assert.Equal(50.8466, res.pctFldBELLAVIA, 3)
        ' Load ratio 0.2 / 60 is below 0.0102: 197.628 * (0.2 + 0.001012 * 60) = 51.5257 %.
        Assert.Equal(51.5257, res.pctFldKKoch960, 3)
        Assert.Equal(res.pctFldBELLAVIA, res.pctJetFldFinal, 9)
        Assert.True(res.isJetFldOK)
    End Sub

    <Fact>
    Public Sub FloodsCalc_WithoutOutletWeir_FailsExceptOnDualFlow()
        Dim res As wPnlRes = Run(0, 0, 10)
        Assert.Equal(0.0, res.pctJetFldFinal, 9)
        Assert.False(res.isJetFldOK)

        res = Run(ValveTypeNum.DualFlow, 0, 10)
        Assert.True(res.pctFldBaffleTR102 > 0)
        Assert.Equal(res.pctFldBaffleTR102, res.pctJetFldFinal, 9)
    End Sub

    <Fact>
    Public Sub FloodsCalc_BiFlux_PicksByOpenArea()
        Dim res As wPnlRes = Run(ValveTypeNum.BiFlux, 10, 5)
        Assert.Equal(res.pctFldBELLAVIA, res.pctJetFldFinal, 9)

        res = Run(ValveTypeNum.BiFlux, 10, 10)
        Assert.NotEqual(res.pctFldBELLAVIA, res.pctJetFldFinal)
        Assert.Equal(res.pctFldFRI112, res.pctJetFldFinal, 9)
    End Sub

    <Fact>
    Public Sub FloodsCalc_VGValve_UsesItsOwnHoleDiametersAndRDResult()
        ' Fan flood takes 1/8 in and GFC 1/16 in for VG, whatever the tray's hole diameter.
        Dim vg As wPnlRes = Run(ValveTypeNum.VG, 10, 10)
        Assert.Equal(Run(0, 10, 10, 0.125).pctFldFan, vg.pctFldFan, 9)
        Assert.Equal(Run(0, 10, 10, 0.0625).pctFldGFC, vg.pctFldGFC, 9)
        ' With the RD result on, the jet flood is the RD figure, which only the RD valve types get;
        ' the others keep their selected correlation.
        vg = Run(ValveTypeNum.VG, 10, 10, 0.25, True)
        Assert.True(vg.PctFloodSFNew10Ent > 0)
        Assert.Equal(vg.PctFloodSFNew10Ent, vg.pctJetFldFinal, 9)
        Dim std As wPnlRes = Run(0, 10, 10, 0.25, True)
        Assert.Equal(std.pctFldBELLAVIA, std.pctJetFldFinal, 9)
    End Sub

    <Fact>
    Public Sub JetFloodCalc_SFType6_RemovesTheAllowanceAsFloodsCalcDoes()
        Dim res As wPnlRes = Run(0, 10, 10, intSFType:=6)
        Assert.Equal(res.pctFldBELLAVIA / 1.05, res.pctJetFldFinal, 9)
        Assert.Equal(res.pctJetFldFinal, Run(0, 10, 10, intSFType:=6, isJetOnly:=True).pctJetFldFinal, 9)
    End Sub

    Private Function Run(ByVal intValveType As Short, ByVal WeirLgtFt As Double, ByVal PctOpen As Double, _
                         Optional ByVal HoleDiaIn As Double = 0.25, Optional ByVal isRD As Boolean = False, _
                         Optional ByVal intSFType As Short = 0, Optional ByVal isJetOnly As Boolean = False) As wPnlRes
        Dim tray As New wTray
        tray.intValveTypeNum = intValveType
        tray.LiqDensLbFt3 = 40
        tray.VapDensLbFt3 = 0.2
        tray.LiqDensKgM3 = 640.74
        tray.VapDensKgM3 = 3.2037
        tray.SurfTen = 20
        tray.SystemFactor = 1
        tray.TwrDiaFt = 6.56
        tray.TwrDiaM = 2.0
        tray.HoleDiaIn = HoleDiaIn
        tray.TrayThkIn = 0.1
        tray.NetRiseIn = 0.3
        tray.isNewRDResult = isRD
        tray.intSFType = intSFType
        Dim pnl As New Panel
        pnl.intType = enumPanels.PnA
        pnl.TwrDia = 2.0
        pnl.EtoWDistM = 0.3
        pnl.WidthM = 1.4
        pnl.GrossActiveAreaM2 = 20 * 0.09290304
        pnl.WeirLgtOutletFt = WeirLgtFt
        pnl.SpacingAboveIn = 24
        pnl.WeirHtM = 0.0508
        pnl.pctOpenArea = PctOpen
        pnl.Units = 200
        Dim res As New wPnlRes
        res.VapRateCFS = 4
        res.VapLoadCFS = 4
        res.LiqRateGPM = 600
        res.CFactorFtS = 0.2 * Math.Sqrt(0.2 / 39.8)
        res.LoadInWeirWithoutBypass = 60 * 0.012419 / 0.1490275
        ' JetFloodCalc only returns its figure, so it is kept where FloodsCalc puts its own.
        If isJetOnly Then
            res.pctJetFldFinal = New fldMain().JetFloodCalc(tray, pnl, res)
        Else
            Call New fldMain().FloodsCalc(tray, pnl, res)
        End If
        Return res
    End Function

End Class
