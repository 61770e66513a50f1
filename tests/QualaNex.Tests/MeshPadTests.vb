Imports QualaNex
Imports Xunit

' Every UConv the classes create makes a units form; WinForms under Mono must not do that on two
' threads at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MeshPadTests

    ' Water (62.4 / 0.075 lb/ft3), F-factor 1, 1 gpm/ft2, one 6 in zone whose hydraulic diameter
    ' 0.09652 ft and void 0.990597 make the pad factor 1. FsD 1 lies below the critical 2.62, so the
    ' uncorrected drop applies: alpha2 = 0.0312, SigNW = 0.043, Cnw = 0.0481,
    ' ILdL = ln[(1 - (0.0312/0.043)^0.4) / (1 - (0.0312/0.0481)^0.4)] / ln 0.12,
    ' nu = (1 - gA2 * 1^ILdL)^-2.5 = 1.46223, SigAct = 0.0312 * 1.46223 = 0.045622;
    ' an ordinary device takes half of it: 0.022811 in water.
    Private Function PDrop(ByVal pad As MeshPad, ByVal intZones As Short, ByVal intDevID As Short) As Double
        Return pad.PDropCalc(62.4, 0.075, 72, 1.0, 1.0, 0.09652, 0.09652, 0, 0.990597, 0.990597, 0, 6, 6, 6, intZones, intDevID)
    End Function

    ' Device multipliers on SigAct * pad factor: 0.33 for 32 and 33, 0.835 for 10/12/13/30, 0.5
    ' otherwise. A second zone counts only when the zone count reaches it (pad factor 2).
    <Fact>
    Public Sub PressureDropOfOneZonePad()
        Dim pad As New MeshPad
        Assert.Equal(0.022811, PDrop(pad, 1, 5), 5)
        Assert.Equal(0.015055, PDrop(pad, 1, 32), 5)
        Assert.Equal(0.038094, PDrop(pad, 1, 10), 5)
        Assert.Equal(0.045622, PDrop(pad, 2, 5), 5)
    End Sub

    ' Device 14, 6 in: 34.5 layers, 5 to a reference cell, so 6 whole cells and 4 extra layers.
    <Fact>
    Public Sub ZoneCountsWholeReferenceCellsAndExtraLayers()
        Dim pad As New MeshPad
        pad.DefDeviceIDNewX(0, 14, 6)
        Dim z As clsMeshZone = pad.MeshZone1x(0)
        Assert.Equal(34.5, z.LayerThicknessMM, 6)
        Assert.Equal(5.0, z.NoOfLayersPerReferenceCell)
        Assert.Equal(6.0, z.NoOfReferenceCells)
        Assert.Equal(4.0, z.NoOfExtraLayers)
    End Sub

    ' In scenario mode a one-zone design takes the factor of its style: 0.3 for style 25.
    <Fact>
    Public Sub ScenarioOneZoneCorrectionFactorFollowsItsStyle()
        Dim pad As New MeshPad
        pad.DefDeviceIDNewX(0, 25, 6)
        pad.intApplicationIDx(0) = 2
        Assert.Equal(0.3, pad.DefaultCorrectionFactor(0), 9)
    End Sub

    ' Grid device 17, dry: FS = 10 ft3/s / 5 ft2 * sqrt(0.25) = 1, so the drop is its V1, 0.0216.
    <Fact>
    Public Sub GridDevice17DryPressureDrop()
        Dim area As Double = 5, vapDens As Double = 0.25
        Dim pct, fs, cv, cvMax, fsCrit, dp As Double
        Dim calc As New clsChDPCalc
        calc.FSCRIT(area, pct, 0, 10, fs, cv, cvMax, 62.4, vapDens, 72, 17, 1, fsCrit, dp, False)
        Assert.Equal(1.0, fs, 9)
        Assert.Equal(0.0216, dp, 9)
    End Sub

End Class
