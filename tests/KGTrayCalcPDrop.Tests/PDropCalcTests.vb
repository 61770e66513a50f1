Imports Xunit
Imports KGTrayObjects
Imports KGTrayCalcPDrop

' One panel taking the whole tray: 20 ft3/s vapour (0.2 lb/ft3) through 2 ft2 of holes,
' 600 gpm liquid (40 lb/ft3) over a 10 ft (120 in) outlet weir 2 in high, crest load 2.7.
Public Class PDropCalcTests

    <Fact>
    Public Sub PDropCalc_ValveTray_GivesDryWetAndTotalDrop()
        Dim res As wPnlRes = Run(10)

        ' Dry: (0.012002 / 0.1 + 0.039873 / 0.3 ^ 2) * (20 / 2) ^ 2 * 0.2 / 40
        '      = 0.563053 * 0.5 = 0.281527 in.
        Assert.Equal(0.281527, res.PDropDryInStd, 5)
        ' Wet, linear in weir height: 0.4 * 2.7 ^ (2 / 3) + 0.4 * 2 = 0.775596 + 0.8 = 1.575596 in.
        Assert.Equal(1.575596, res.PDropWetInStd, 5)
        Assert.Equal(1.857123, res.PDropInStd, 5)
        ' Hole velocity over the open area: 20 / 2 = 10 ft/s.
        Assert.Equal(10.0, res.HoleVelocityFtS, 9)
    End Sub

    <Fact>
    Public Sub PDropCalc_ProValve_KeepsItsOwnDropsBesideTheStandardOnes()
        Dim res As wPnlRes = Run(24)

        ' F on hole area: 20 * sqrt(0.2 / 39.8) / 2 = 0.708881; dry 0.69283 * F ^ 2.2673 = 0.317564;
        ' total 0.45 * 2 + 0.0542 * sqrt(600 * 60 / 120) + 5640 * F ^ 2 / 10000 = 2.122189.
        Assert.Equal(0.708881, res.FHFactorFtS, 6)
        Assert.Equal(0.317564, res.PDropDryInPV, 6)
        Assert.Equal(1.804624, res.PDropWetInPV, 6)
        ' The standard wet drop stays the linear one.
        Assert.Equal(1.575596, res.PDropWetInStd, 5)
    End Sub

    <Fact>
    Public Sub PDropCalc_Type14_KeepsItsLightHeavyDryDrop()
        ' Type 14 runs the same open/lift valve correlation as type 0, so both give one dry drop.
        Dim dry0 As Double = Run(0).PDropDryInStd
        Assert.True(dry0 > 0)
        Assert.Equal(dry0, Run(14).PDropDryInStd, 9)
    End Sub

    Private Function Run(ByVal intValveType As Short) As wPnlRes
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
        tray.HoleDiaIn = 0.5
        tray.TrayThkIn = 0.1
        tray.NetRiseIn = 0.3
        tray.ValveDiaIn = 1.875
        tray.LUnitThkIn = 0.06
        tray.LUnitNetRiseIn = 0.35
        tray.ValveMatDensLbFt3 = 500
        tray.VapRateLbHr = 0.2 * 3600 * 20
        tray.LiqRateLbHr = 40 * 3600 * 600 / 448.8312
        tray.LiqRateKgHr = tray.LiqRateLbHr * 0.45359237
        Dim pnl As New Panel
        pnl.intType = enumPanels.PnA
        pnl.TwrDia = 2.0
        pnl.EtoWDistM = 0.3
        pnl.WidthM = 1.4
        pnl.GrossActiveAreaM2 = 20 * 0.09290304
        pnl.WeirLgtOutletFt = 10
        pnl.SpacingAboveIn = 24
        pnl.WeirHtM = 0.0508
        pnl.pctOpenArea = 10
        pnl.OpenAreaM2 = 2 * 0.09290304
        pnl.HoleAreaSqFt = 2
        pnl.Units = 200
        pnl.UnitsRev = 200
        Dim res As New wPnlRes
        res.rtVapFlow = 1
        res.rtLiqFlow = 1
        res.VapRateCFS = 20
        res.LiqRateGPM = 600
        res.LoadInWeirWithoutBypass = 2.7
        Call New PDrMain().PDropCalc(False, tray, pnl, res)
        Return res
    End Function

End Class
