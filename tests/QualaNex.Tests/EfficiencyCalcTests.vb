Imports QualaNex
Imports QuanoTro
Imports Xunit

Public Class EfficiencyCalcTests

    ' One mesh pad (device 5) in design slot 0 at 10 ft/s, water droplets (1000 kg/m3) in gas of
    ' 0.02 cP. The size table has two rows: 40 wt% up to 1 micron, the rest up to 3 micron.
    Private Function Setup(ByRef pad As MeshPad, ByRef mLoading As clsLoadings) As EfficParam
        pad = New MeshPad
        pad.DefDeviceIDNewX(0, 5, 6)
        pad.DesignVelocityFtS(0) = 10
        mLoading = New clsLoadings
        mLoading.VapViscCP(0) = 0.02
        mLoading.LiqDensKgM3(0, "") = 1000
        Dim p As New EfficParam
        p.DropDiaMic(0) = 1 : p.InletCumWt(0) = 40
        p.DropDiaMic(1) = 3 : p.InletCumWt(1) = 100
        p.CorrFactor(0) = 1
        Return p
    End Function

    Private Function ZoneEff(ByVal pad As MeshPad, ByVal intZone As Short, ByVal DiaMic As Double) As Double
        Dim z As clsMeshZone = If(intZone = 1, pad.MeshZone1x(0), pad.MeshZone2x(0))
        Return z.FractionalEfficiency(1000, 0.02, pad.DesignVelocityMS(0), DiaMic, 1)
    End Function

    ' Each row's efficiency is the pad's (100 * fractional efficiency of the zone); what leaves is
    ' 40 * (1 - e1) + 60 * (1 - e3) of 100, so the overall efficiency is 100 - that.
    <Fact>
    Public Sub EfficiencyOfOneZonePadOverTheSizeTable()
        Dim pad As MeshPad = Nothing, mLoading As clsLoadings = Nothing
        Dim p As EfficParam = Setup(pad, mLoading)
        Dim e1 As Double = ZoneEff(pad, 1, 1)
        Dim e3 As Double = ZoneEff(pad, 1, 3)
        Dim calc As New clsEffCalc
        calc.EfficiencyCalc(mLoading, pad, 0, 0, p, True, False)

        Assert.InRange(e1, 0.05, 0.95)
        Assert.Equal(100 * e1, p.CalcEff(0), 6)
        Assert.Equal(100 * e3, p.CalcEff(1), 6)
        Assert.Equal(100 - (40 * (1 - e1) + 60 * (1 - e3)), p.Efficiency, 6)
        ' The 99% diameter is where the zone's fractional efficiency reaches 0.99.
        Assert.Equal(0.99, ZoneEff(pad, 1, p.PartDiamAtEffMic(3)), 3)
    End Sub

    ' With two zones the penetrations multiply: two equal zones give 100 * (1 - (1 - e)^2); with
    ' one zone the second is not counted.
    <Fact>
    Public Sub SecondZoneCountsOnlyWithTwoZones()
        Dim pad As MeshPad = Nothing, mLoading As clsLoadings = Nothing
        Setup(pad, mLoading)
        Dim calc As New clsEffCalc
        Dim e1 As Double = ZoneEff(pad, 1, 2)
        pad.MeshZone2x(0) = pad.MeshZone1x(0)
        Assert.Equal(100 * e1, calc.DropEffCalc(mLoading, pad, 0, 0, 2, 1, False, False, True), 6)

        pad.intApplicationIDx(0) = 2
        pad.intNoOfZonesx(0) = 2
        Assert.Equal(100 * (1 - (1 - e1) ^ 2), calc.DropEffCalc(mLoading, pad, 0, 0, 2, 1, False, False, True), 6)
    End Sub

End Class
