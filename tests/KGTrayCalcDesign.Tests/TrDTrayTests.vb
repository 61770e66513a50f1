Imports KGTrayCalcDesign
Imports Xunit

Public Class TrDTrayTests

    ' A tray as the loadings window (012) builds it: the program's mode, valve type 7, net rise
    ' index 4, one load in zone 0 filled as FillTrayLoad does, 24 in (0.6096 m) spacing.
    ' Load: 20000 kg/h vapour at 3 kg/m3, 30000 kg/h liquid at 700 kg/m3, system factor 1.
    Private Shared Function NewTray(ByVal diaM As Double, ByVal passes As Short, ByVal sideDcmWdtM As Double,
                                    ByVal vapKgHr As Double, ByVal liqKgHr As Double) As TrDTray
        Dim t As New TrDTray()
        t.isObdeFenCall = True
        t.intValveTypeNum = 7
        t.intNetRiseIndexNew = 4
        With t.LoadByNumber(0)
            .VapRateKgHr = vapKgHr
            .VapDensKgM3 = 3.0
            .VapVisc = 0.01
            .LiqRateKgHr = liqKgHr
            .LiqDensKgM3 = 700.0
            .LiqVisc = 0.3
            .SurfTen = 20.0
            .SystemFactor = 1.0
            .SpacingM = 0.6096
            .PctMinVapRate = 50
            .PctMaxVapRate = 110
            .PctMinLiqRate = 50
            .PctMaxLiqRate = 110
            If .VapRateKgHr > 0 And .LiqRateKgHr > 0 Then .isLoadPresent = True
        End With
        t.TwrDiaM = diaM
        t.intPassesDef = passes
        t.SpacingBelowM = 0.6096
        t.isGeomNeed = True
        t.DcmSide.TopWdtM = sideDcmWdtM
        t.DcmSide.BtmWdtM = sideDcmWdtM
        Return t
    End Function

    Private Shared Sub Rate(ByVal t As TrDTray)
        t.isGeomNeed = True
        t.isCalculationNeed = True
        t.Recalculate(1)
    End Sub

    ' Rating of a 1.8 m one-pass tray with 0.3 m side downcomers. Vapour 65.398 ft3/s, liquid
    ' 188.69 gpm, tower area 27.391 ft2, density factor 3/697.
    ' C-factor on the active area: segment of 0.3 m = 0.27877 m2, active 2.5447 - 2 x 0.27877 =
    ' 1.98716 m2 = 21.390 ft2, C = 65.398 x sqrt(3/697) / 21.390 = 0.2006 ft/s.
    ' Weir load: chord 2 x sqrt(0.3 x 1.5) = 1.34164 m = 4.4017 ft, 188.69 / 4.4017 = 42.87 gpm/ft.
    ' Flood by the tower-area vector: c = 0.15664, v = 6.889, A = 0.4153 / (c/v + 0.0042) = 15.417,
    ' B = c/v x A = 0.3506, 100 x sqrt(c2 + v2) / sqrt(A2 + B2) = 44.68 %.
    <Fact>
    Public Sub RatingOfOnePassTray()
        Dim t As TrDTray = NewTray(1.8, 1, 0.3, 20000, 30000)
        Rate(t)

        Assert.True(t.isGeometryOK)
        Dim z As TrDZone = t.LoadByNumber(0)
        Assert.True(z.isHydraulicsOK)
        Assert.Equal(0.2006, z.PanelA.CFactorFtS, 4)
        Assert.Equal(42.87, z.WeirLoadGPMFtWithoutBypass, 2)
        Assert.Equal(44.68, z.PctTNFFlood, 2)
    End Sub

    ' A sieve tray (valve type 11) with no open area, units or density given takes its percent
    ' open area from the vapour load at the maximum rate: 65.398 x 1.10 / sqrt(7 x 700 / 3) =
    ' 1.7800, over the 21.389 ft2 active area = 8.32 % (kept within 5 to 20), and is then rated.
    <Fact>
    Public Sub SieveTrayOpenAreaFollowsVapourLoad()
        Dim t As TrDTray = NewTray(1.8, 1, 0.3, 20000, 30000)
        t.intValveTypeNum = 11
        Rate(t)

        Assert.Equal(8.32, t.FirstPanel.pctOpenArea, 2)
        Assert.True(t.LoadByNumber(0).isHydraulicsOK)
    End Sub

    ' Downcomer design of a 1.8 m two-pass tray, as the tray design form runs it. The centre
    ' downcomer is sized to twice the side's net area: segment of 0.25 m = 0.21405 m2, so a strip
    ' of 0.42809 m2, which is 0.23853 m wide. Clearance for 400 gpm at 24 in spacing: weirs 3 in;
    ' each pass takes 200 gpm, 200 / 4.0846 ft = 49 gpm/ft on the side weir (over 40, weir above
    ' 2.5 in: 2.5 in) and 200 / 5.8534 ft = 34 gpm/ft on the centre weir (1.0 in); the larger wins.
    <Fact>
    Public Sub DesignOfTwoPassDowncomers()
        Dim t As TrDTray = NewTray(1.8, 2, 0.25, 20000, 30000)
        t.EstimateCenterDcmNew(True, False, 1.0)

        Assert.Equal(0.21405, t.DcmSide.TopNetAreaM2, 5)
        Assert.Equal(0.4281, t.DcmCenter.TopNetAreaM2, 3)
        Assert.Equal(0.23853, t.DcmCenter.TopWdtM, 4)

        t.isGeomNeed = False
        t.EstimateClearanceObdeFen(400, 24, False)
        Assert.Equal(3.0, t.DcmSide.WeirHtIn, 6)
        Assert.Equal(3.0, t.DcmCenter.WeirHtIn, 6)
        Assert.Equal(2.5, t.DcmSide.ClearanceIn, 6)
        Assert.Equal(2.5, t.DcmCenter.ClearanceIn, 6)
    End Sub

    ' 0.5 m is too small for 0.3 m side downcomers: no active area is left, the geometry is
    ' reported invalid with text 2564 and the zone is not rated.
    <Fact>
    Public Sub TooSmallDiameterIsReported()
        Dim t As TrDTray = NewTray(0.5, 1, 0.3, 20000, 30000)
        Rate(t)

        Assert.False(t.isGeometryOK)
        Assert.Equal("#2564", t.strDesignMsg)
        Assert.False(t.LoadByNumber(0).isHydraulicsOK)
    End Sub

    ' A zone without vapour and liquid is not a load (text 4485) and is not rated, while the
    ' geometry itself stays valid.
    <Fact>
    Public Sub ZoneWithoutLoadsIsNotRated()
        Dim t As TrDTray = NewTray(1.8, 1, 0.3, 0, 0)
        Rate(t)

        Assert.True(t.isGeometryOK)
        Dim z As TrDZone = t.LoadByNumber(0)
        Assert.False(z.isLoadOK)
        Assert.Equal("#4485", z.strWhyLoadNotOK)
        Assert.False(z.isHydraulicsOK)
    End Sub

    ' A SUPERFRAC tray (type 3) searches its downcomer clearance by rating the zones at each
    ' trial clearance; the geometry pass inside the search must not start the search again.
    <Fact>
    Public Sub SuperFracTrayIsRated()
        Dim t As TrDTray = NewTray(1.8, 1, 0.3, 20000, 30000)
        Rate(t)
        t.intTrayTypeN = 3
        Assert.True(t.isSuperFracTrays)
        Assert.True(t.LoadByNumber(0).isHydraulicsOK)
        Assert.True(t.DcmSide.ClearanceIn > 0)
    End Sub

    ' A divided wall set 0.5 m from the wall of a 1.8 m tower reads back 0.5 m.
    <Fact>
    Public Sub WallDistanceReadsBackAsSet()
        Dim t As TrDTray = NewTray(1.8, 1, 0.3, 20000, 30000)
        t.isDividedWallSet = True
        t.WallDistanceM = 0.5
        Assert.Equal(0.5, t.WallDistanceM, 6)
    End Sub

    ' A six-pass zone takes its downcomer flood from all four downcomer kinds: side 50 %,
    ' centre 60 %, off-centre 70 % and off-side 90 % give 90 %, over the 85 % limit.
    <Fact>
    Public Sub SixPassDowncomerFloodCountsEveryDowncomer()
        Dim z As New TrDZone()
        z.intPasses = 6
        z.DcmSide.PctDCChokeFloodKGDC1 = 50
        z.DcmCenter.PctDCChokeFloodKGDC1 = 60
        z.DcmOffCenter.PctDCChokeFloodKGDC1 = 70
        z.DcmOffSide.PctDCChokeFloodKGDC1 = 90
        Assert.Equal(90.0, z.pctDcmFld, 6)
        Assert.False(z.isPctDcmFldOK)
    End Sub

    ' Heavy valves set on a one-pass valve tray (type 1) stay on its panel through the rating.
    <Fact>
    Public Sub HeaviesStayThroughTheRating()
        Dim t As TrDTray = NewTray(1.8, 1, 0.3, 20000, 30000)
        t.intValveTypeNum = 1
        t.isHeaviesSet = True
        t.FirstPanel.pctHeavysSet = 50
        Rate(t)
        Assert.Equal(50.0, t.FirstPanel.pctHeavys)
    End Sub

    ' The choke-flood check of a zone reports the downcomers' choke results, not their aerated ones.
    <Fact>
    Public Sub ChokeFloodCheckReadsTheChokeResults()
        Dim z As New TrDZone()
        z.intPasses = 1
        z.DcmSide.isDcmAerFloodSFOK = True
        z.DcmSide.isDcmChokeFloodSFOK = False
        Assert.False(z.isDcmChokeFloodSFOK)
    End Sub

End Class
