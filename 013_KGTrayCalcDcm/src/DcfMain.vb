' DcmCalc fills one downcomer's result record from the tray, the downcomer geometry and earlier
' values already held in that record. It first gets liquid volumes from DowncomerVolume and turns
' them into residence times. It then derives an averaged net area. Last, it writes several flood
' percentages, each from its own helper that the constructor creates once. ResidenceTime must be
' set before the aeration call, because that call reads it.
Imports KGTrayObjects
Public Class DcFMain
    ' Downcomer Flood Fraction Analysis
    '
    Dim DcVol As DowncomerVolume
    Dim DcFri As DcFFRI
    Dim DcEq1 As DowncomerChokeFlood
    Dim aerDc As DowncomerAeration
    Dim DcBELLAVIA As DowncomerBellavia

    Public Sub New()
        DcVol = New DowncomerVolume
        DcFri = New DcFFRI
        DcEq1 = New DowncomerChokeFlood
        aerDc = New DowncomerAeration
        DcBELLAVIA = New DowncomerBellavia
    End Sub
    Public Sub DcmCalc(Tray As wTray, Dcm As Downcomer, ByRef DcmRes As wDcmRes)

        Dim SfracType2 As Boolean
        Dim CvlxIn As Double, GrossArea As Double, NetArea As Double, TSLim As Double

        With Dcm


            DcmRes.LiqVolume = DcVol.CalculateLiquidVolume(Tray, Dcm, DcmRes, DcmRes.BackupInFinal)
            CvlxIn = DcmRes.LiqRateGPM / 448.8312

            DcmRes.ResidenceTime = DcmRes.LiqVolume / CvlxIn


            ' The same volume routine is evaluated at the full height below plus weir, so
            ' ResidenceTimeMax is the largest residence time this downcomer can reach.
            DcmRes.ResidenceTimeMax = DcVol.CalculateLiquidVolume(Tray, Dcm, DcmRes, .DcmNetLgtBelowPlusWeirIn) / CvlxIn
            GrossArea = .TopGrossAreaSqFt
            ' Gross area is capped at 1.3333 times the top net area before averaging; with net 3
            ' and gross 5 sq ft, gross becomes 4 and NetArea becomes 3.5.
            If GrossArea > 1.3333 * .TopNetAreaSqFt Then GrossArea = 1.3333 * .TopNetAreaSqFt

            NetArea = 0.5 * (GrossArea + .TopNetAreaSqFt)

        End With

        '
        With DcmRes
            .pctVolume = 100.0! * .LiqVolume / .BackupVol

            .FldTR64 = DcFri.CalculateFrictionPercent(.LiqRateGPM, Tray.LiqDensLbFt3, _
                                    Tray.VapDensLbFt3, Tray.SurfTen, NetArea)

            ' Dividing by the system factor means a factor below 1 raises the reported percentage;
            ' the Bellavia call instead passes the factor in.
            .FldTR64 = .FldTR64 / Tray.SystemFactor

            If Dcm.isSFType2 Then SfracType2 = True Else SfracType2 = False
            .PctDCChokeFloodKGDC1 = DcEq1.FldKGDC1Calc(.LiqRateGPM, _
                                         Tray.LiqDensLbFt3, Tray.VapDensLbFt3, _
                                         Dcm.SpacingAboveIn, NetArea, SfracType2) _
                                         / Tray.SystemFactor
            '
            .FldAer = aerDc.CalculateAerationFactor(Tray.LiqDensLbFt3, Tray.LiqVisc, _
                                    .ResidenceTime, Dcm.SpacingBelowIn + Dcm.WeirHtIn - .NyeInsertHtIn, _
                                    .BackupInFinal, .AerationFact)
            '
            .FldBELLAVIA = DcBELLAVIA.CalculateBellavia(.LiqRateGPM, Dcm.TopGrossAreaSqFt, _
                        Dcm.SpacingAboveIn, Tray.LiqDensLbFt3, Tray.VapDensLbFt3, Tray.SystemFactor)



            TSLim = Tray.SystemFactor * 7.4 * Tray.TsLimIn(Dcm.SpacingAboveIn) * 60#

            .PctDcmFldNorPro = .LiqRateGPM * 60# / Dcm.TopNetAreaSqFt / TSLim * 100#

        End With

    End Sub

End Class
