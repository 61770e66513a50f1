Imports QuanoTro
Imports Xunit

Public Class clsLoadingsTests

    ' Zone loads entered in one unit read back in the others.
    <Fact>
    Public Sub ZoneLoadsRoundTripAcrossUnits()
        Dim L As New clsLoadings
        L.VapMassRateKgHr(2, "PACK") = 1000
        L.VapTemperatureF(2) = 212
        L.PressurePsia(2) = 29.4
        Assert.Equal(2204.62, L.VapMassRateLbHr(2, "PACK"), 1)
        Assert.Equal(100, L.VapTemperatureC(2), 6)
        Assert.Equal(373.16, L.VapTemperatureK(2), 6)
        Assert.Equal(202.7, L.PressureKPa(2), 1)
        Assert.True(L.isVapMassRateF(2))
        Assert.True(L.isPressureF(2))
        ' Entering zone 2 makes it the last zone.
        Assert.Equal(2S, L.intTotalZones)
        ' Without an entered pressure one atmosphere is used.
        Assert.Equal(14.7, L.PressurePsia(3))
        Assert.False(L.isPressureF(3))
    End Sub

    ' Volume rate from mass and density; F- and C-factor over an entered tower area.
    <Fact>
    Public Sub DerivedVolumeRateAndFactors()
        Dim L As New clsLoadings
        L.VapMassRateKgHr(0, "PACK") = 7200
        L.VapDensKgM3(0, "PACK") = 4
        L.LiqDensKgM3(0, "PACK") = 804
        L.TwrAreaM2(0, 0, "PACK") = 0.25
        ' 7200 kg/h / 4 kg/m3 = 1800 m3/h = 0.5 m3/s
        Assert.Equal(1800, L.VapVolRateM3Hr(0, "PACK"), 6)
        Assert.Equal(0.5, L.VapVolRateM3S(0, "PACK"), 9)
        Assert.Equal(0.25, L.TwrAreaM2(0, 0, "PACK"), 9)
        ' 0.5 / 0.25 = 2 m/s; F = 2 * sqrt(4) = 4; C = 2 * sqrt(4 / 800) = 0.14142
        Assert.Equal(4, L.FFactorMetric(0, 1, 0, "PACK"), 9)
        Assert.Equal(0.141421, L.CFactorMS(0, 1, 0, "PACK"), 5)
        ' At 120 % of the design vapour rate the F-factor scales with it.
        Assert.Equal(4.8, L.FFactorMetric(0, 1.2, 0, "PACK"), 9)
        ' With no area the factors are 0 instead of a division by zero.
        L.VapMassRateKgHr(1, "PACK") = 7200
        L.VapDensKgM3(1, "PACK") = 4
        Assert.Equal(0, L.FFactorMetric(1, 1, 0, "PACK"))
    End Sub

    ' Min and max percentages give the rate ratios; max wins; below 2 % clears; liquid falls back to vapour.
    <Fact>
    Public Sub MinMaxRateRatios()
        Dim L As New clsLoadings
        Assert.Equal(1, L.rtVapRate(0, True, True))
        Assert.False(L.isMinRate(0))
        L.pctMinLoadVap(0) = 60
        L.pctMaxLoadVap(0) = 120
        Assert.Equal(0.6, L.rtVapRate(0, True, False), 9)
        Assert.Equal(1.2, L.rtVapRate(0, False, True), 9)
        Assert.Equal(1.2, L.rtVapRate(0, True, True), 9)
        Assert.Equal(1, L.rtVapRate(0, False, False))
        ' No liquid percentage entered: the vapour one applies.
        Assert.Equal(0.6, L.rtLiqRate(0, True, False), 9)
        Assert.True(L.isMinRate(0))
        Assert.True(L.isMaxRate(0))
        L.pctMinLoadLiq(0) = 50
        Assert.Equal(0.5, L.rtLiqRate(0, True, False), 9)
        L.pctMinLoadVap(0) = 1.5
        Assert.False(L.isPctMinLoadVapF(0))
        Assert.Equal(0.5, L.rtVapRate(0, True, False), 9)
    End Sub

    ' Copy puts one zone's loads on a range of zones; deleting a zone moves the later ones down.
    <Fact>
    Public Sub CopyAndDeleteZones()
        Dim L As New clsLoadings
        L.ZoneName(0) = "Top"
        L.VapMassRateKgHr(0, "PACK") = 5000
        L.LiqVolRateM3Hr(0, "PACK") = 12
        L.pctMaxLoadVap(0) = 110
        L.GasFraction(0, 3) = 0.25
        L.Copy(0, 1, 2, False)
        Assert.Equal(2S, L.intTotalZones)
        Assert.Equal("Top", L.ZoneName(2))
        Assert.Equal(5000, L.VapMassRateKgHr(2, "PACK"))
        Assert.Equal(12, L.LiqVolRateM3Hr(1, "PACK"))
        Assert.Equal(1.1, L.rtVapRate(2, False, True), 9)
        ' The copies are independent of the source.
        L.GasFraction(1, 3) = 0.5
        L.VapMassRateKgHr(1, "PACK") = 6000
        Assert.Equal(0.25, L.GasFraction(0, 3))
        Assert.Equal(5000, L.VapMassRateKgHr(0, "PACK"))

        L.DeleteAndMoveZones(0, 0)
        Assert.Equal(1S, L.intTotalZones)
        Assert.Equal(6000, L.VapMassRateKgHr(0, "PACK"))
        Assert.Equal(5000, L.VapMassRateKgHr(1, "PACK"))
        ' The cleared last slot has no entered loads left.
        Assert.False(L.isVapMassRateF(2))
        Assert.False(L.isLiqVolRateF(2))
        Assert.Equal(0, L.VapMassRateKgHr(2, "PACK"))
    End Sub

End Class
