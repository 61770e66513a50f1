Imports Xunit
Imports KGTrayObjects
Imports KGTrayCalcDcm

Public Class DcmCalcTests

    <Fact>
    Public Sub DcmCalc_SideDowncomer_GivesFloodAndCapacityPercents()
        Dim tray As New wTray
        tray.LiqDensLbFt3 = 50
        tray.VapDensLbFt3 = 2
        tray.SurfTen = 20
        tray.SystemFactor = 1
        Dim dcm As New Downcomer
        dcm.intType = Downcomer.DcmType.Side
        dcm.TwrDiaM = 2.0
        dcm.TopWdtM = 0.4
        dcm.SpacingAboveIn = 24
        Dim res As New wDcmRes
        res.LiqRateGPM = 500

        Call New DcFMain().DcmCalc(tray, dcm, res)

        ' Side segment 0.4 m deep in a 2 m tower: 0.447295 m2 = 4.814646 ft2, gross = net, so the
        ' rate per area is 500 / 4.814646 = 103.850 gpm/ft2.
        ' 1964 friction: tbar = 1.4 sqrt(48/50) / (1 + that) = 0.578363, capacity
        ' 448.831 * 0.578363 / (2500 / (20 * 48)) ^ 0.25 = 204.345, so 103.850 / 204.345 = 50.820 %.
        Assert.Equal(50.8205, res.FldTR64, 3)
        ' KGDC1: limit min(260, 41 sqrt 48 = 284.05, 7.5 sqrt(48 * 24) = 254.558) = 254.558.
        Assert.Equal(40.7961, res.PctDCChokeFloodKGDC1, 3)
        ' Capacity: density difference 48 >= 30 gives 175; 103.850 * 85 / 175 * 24 / 24.
        Assert.Equal(50.4413, res.FldBELLAVIA, 3)
        ' NorPro: 500 * 60 / 4.814646 / (7.4 * 24 * 60) * 100.
        Assert.Equal(58.474, res.PctDcmFldNorPro, 3)
    End Sub

    ' Liquid 1 in deep, below the 2 in inlet weir: the 3 in clearance lies above the liquid and
    ' holds none, so the volume is the receive area (the 0.4 m side segment, 4.814646 ft2) times
    ' 1 in: 4.814646 / 12 = 0.401221 ft3.
    <Fact>
    Public Sub DcmCalc_LiquidBelowInletWeir_HoldsNoClearanceVolume()
        Dim tray As New wTray
        tray.LiqDensLbFt3 = 50
        tray.VapDensLbFt3 = 2
        tray.SurfTen = 20
        tray.SystemFactor = 1
        Dim dcm As New Downcomer
        dcm.intType = Downcomer.DcmType.Side
        dcm.TwrDiaM = 2.0
        dcm.TopWdtM = 0.4
        dcm.SpacingAboveIn = 24
        dcm.SpacingBelowIn = 24
        dcm.InlWeirHtM = 0.0508
        dcm.ClearanceM = 0.0762
        Dim res As New wDcmRes
        res.LiqRateGPM = 500
        res.BackupInFinal = 1

        Call New DcFMain().DcmCalc(tray, dcm, res)

        Assert.Equal(0.401221, res.LiqVolume, 5)
    End Sub

End Class
