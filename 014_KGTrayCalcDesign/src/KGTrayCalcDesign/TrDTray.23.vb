' Derives the downcomer loadings and results for one design zone of the tray from the zone's panel
' results, which must already be filled in. CalculateZone splits the tray liquid rate among the
' side, center, off-center and off-side downcomers according to the pass count. It turns each
' panel's final backup into a percent of the downcomer's length below plus weir. It fills the
' zone's downcomer result objects either with CopyPanelResults or by averaging the two panels that
' feed a shared downcomer. It then pushes the liquid rates into the tray's downcomer geometry
' objects and runs DcmCalc on each downcomer that exists.
Imports KGTrayCalcDcm.cUF
Imports KGTrayCalcFlood.cData
Imports KGTrayCalcFlood.cFl_Zone
Imports KGTrayCalcPDrop.cPD_Input.cTrayType
Imports BelmeRo.cUF_ChkSize
Imports KGTrayObjects.cAP_Averages
Imports System.text
Imports System.io
Imports System.IO.File

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "Private Declarations"

    '******************************* added the following *******************************

#End Region

    '**************************** Calculation Procedures *****************************

    Private Sub CalculateZone(ByRef zone As TrDZone)

        ' A new calculator is created on each call and is used only for the DcmCalc calls at the
        ' end of the method.
        Dim objDcmCalc As New KGTrayCalcDcm.DcFMain
        Dim pctWeep As Double
        With zone
            ' Reflect the change in the liquid load due to the estimated weep rates in the design input.
            ' There are currently two entries for pctWeepKittel in the interface:
            ' it is entered on the downcomer entrance page since we cannot get it out of the download utility,
            ' but it is also entered with the pressure drop parameters.

            ' Calculate weep adjust factor
            If isKittelTray Or isDiscAndDonutTray Then
                ' Only Kittel trays take a weep percentage, read from panel A here; disc-and-donut
                ' trays keep the full panel rate because pctWeep stays 0.
                If isKittelTray Then pctWeep = .PanelA.pctWeepKittel Else pctWeep = 0.0


                ' Weep removes its share of the panel flow: 500 gpm with 10% weep gives 500 × 90 /
                ' 100 = 450 gpm.
                .DcmSide.LiqRateGPM = .PanelA.LiqRateWithoutMSDGPM * (100 - pctWeep) / 100
                ' A ratio of 1.0 makes the velocity below use the whole tray liquid rate rather
                ' than a panel share.
                .DcmSide.rtLiqRate = 1.0

                ' The center rate is set here with panel A's weep percentage; the two-pass case
                ' recomputes it below with panel B's own value.
                .DcmCenter.LiqRateGPM = .PanelB.LiqRateWithoutMSDGPM * (100 - pctWeep) / 100
                .DcmCenter.rtLiqRate = 1.0
            Else
                .DcmSide.LiqRateGPM = .PanelA.LiqRateWithoutMSDGPM
                ' Other tray types give the side downcomer panel A's share of the tray flow, e.g.
                ' 300 of 1200 gpm gives 0.25; a zero tray rate yields NaN or Infinity rather than
                ' an exception.
                .DcmSide.rtLiqRate = .PanelA.LiqRateWithoutMSDGPM / _tray.LiqRateGPM
            End If

            ' FirstDowncomer is the geometry object passed to DcmCalc together with DcmSide, so it
            ' must carry the same rate.
            FirstDowncomer.LiqRateGPM = .DcmSide.LiqRateGPM

            ' .DcmSide is the zone's result object while Me.DcmSide is the tray's geometry; e.g.
            ' 0.01 m³/s, ratio 0.5, and 21.528 sq ft with a factor of 10.764 give 3600 × 0.01 ×
            ' 0.5 / 2 = 9.
            .DcmSide.DcmVelocityM3HRM2 = 3600.0 * _tray.LiqRateM3S * .DcmSide.rtLiqRate / Me.DcmSide.TopNetAreaSqFt / _unitConverter.M2toFt2CFac

            ' Liquid Load Apperant Active Area
            .PanelA.LiqLoadAAM3HrM2 = 3600.0 * _tray.LiqRateM3S / Me.FirstPanel.GrossActiveAreaM2
            ' Both panels use the full tray rate, not a panel share, divided by each panel's own
            ' gross active area.
            .PanelB.LiqLoadAAM3HrM2 = 3600.0 * _tray.LiqRateM3S / Me.SecondPanel.GrossActiveAreaM2

            ' This is set before the pass switch and is not among the fields CopyPanelResults
            ' copies, so the copies below leave it in place.
            .DcmSide.PctDCChokeFloodNewSF = .PanelA.PctDCChokeFloodSFNew
            ' Pass counts other than 1, 2, 3, 4 and 6 match no case, so only the side downcomer
            ' values set above change.
            Select Case intPasses
                Case 1
                    ' Backup as a percent of the side downcomer's length below plus weir, e.g. 12
                    ' in over 24 in gives 50; a zero length gives Infinity or NaN, not an error.
                    .DcmSide.pctBackup = .PanelA.BackupInFinal / DcmSide.DcmNetLgtBelowPlusWeirIn * 100
                    .PanelA.pctBackup = .DcmSide.pctBackup
                    ' pctBackup is set on both objects first because CopyPanelResults does not
                    ' copy it.
                    CopyPanelResults(.PanelA, .DcmSide)
                Case 2
                    'Procedure calculates downcomer velocities
                    If isKittelTray Or isDiscAndDonutTray Then
                        ' This recomputes the center rate with panel B's own weep percentage,
                        ' replacing the value based on panel A set before the switch.
                        If isKittelTray Then pctWeep = .PanelB.pctWeepKittel Else pctWeep = 0.0

                        .DcmCenter.LiqRateGPM = .PanelB.LiqRateWithoutMSDGPM * (100 - pctWeep) / 100
                        .DcmCenter.rtLiqRate = 1.0
                    Else
                        ' For other tray types the center downcomer takes twice panel B's flow,
                        ' e.g. 250 gpm gives 500 gpm.
                        .DcmCenter.LiqRateGPM = 2.0 * .PanelB.LiqRateWithoutMSDGPM
                        .DcmCenter.rtLiqRate = .DcmCenter.LiqRateGPM / _tray.LiqRateGPM
                    End If

                    .DcmCenter.DcmVelocityM3HRM2 = 3600.0 * _tray.LiqRateM3S * .DcmCenter.rtLiqRate / DcmCenter.TopNetAreaSqFt / _unitConverter.M2toFt2CFac
                    ' With two passes the side downcomer is paired with panel B and the center
                    ' downcomer with panel A, both for backup and for the copied results.
                    .DcmSide.pctBackup = .PanelB.BackupInFinal / DcmSide.DcmNetLgtBelowPlusWeirIn * 100
                    .PanelB.pctBackup = .DcmSide.pctBackup
                    .DcmCenter.pctBackup = .PanelA.BackupInFinal / DcmCenter.DcmNetLgtBelowPlusWeirIn * 100
                    .PanelA.pctBackup = .DcmCenter.pctBackup
                    CopyPanelResults(.PanelA, .DcmCenter)
                    CopyPanelResults(.PanelB, .DcmSide)


                    ' The center takes panel B's value, while the side keeps panel A's value
                    ' assigned before the switch.
                    .DcmCenter.PctDCChokeFloodNewSF = .PanelB.PctDCChokeFloodSFNew


                Case 3, 4
                    ' Panels A and B share the off-center downcomer, so numbers take their mean.
                    ' Strings show both formatted values as "A / B", and each OK flag holds only
                    ' if both panels pass.
                    .DcmOffCenter.BackupInFinal = (.PanelA.BackupInFinal + .PanelB.BackupInFinal) / 2
                    .DcmOffCenter.strBackupFinalX = Format(.PanelA.BackupFinal, sSFMT2) & " / " & Format(.PanelB.BackupFinal, sSFMT2)
                    .DcmOffCenter.isFinalBackupOK = .PanelA.isFinalBackupOK And .PanelB.isFinalBackupOK
                    .DcmOffCenter.BackupInTR101 = (.PanelA.BackupInTR101 + .PanelB.BackupInTR101) / 2
                    .DcmOffCenter.BackupInTR123 = (.PanelA.BackupInTR123 + .PanelB.BackupInTR123) / 2
                    .DcmOffCenter.BackupBU4900In = (.PanelA.BackupBU4900In + .PanelB.BackupBU4900In) / 2

                    ' main side dcm
                    .DcmSide.pctBackup = .PanelC.BackupInFinal / DcmSide.DcmNetLgtBelowPlusWeirIn * 100
                    .PanelC.pctBackup = .DcmSide.pctBackup

                    ' off center dcm
                    .DcmOffCenter.pctBackup = .DcmOffCenter.BackupInFinal / DcmOffCenterToC.DcmNetLgtBelowPlusWeirIn * 100
                    .PanelA.pctBackup = .DcmOffCenter.pctBackup
                    .PanelB.pctBackup = .DcmOffCenter.pctBackup

                    .DcmOffCenter.pctDcmChokeFloodSF = (.PanelA.pctDcmChokeFloodSF + .PanelB.pctDcmChokeFloodSF) / 2
                    .DcmOffCenter.isDcmChokeFloodSFOK = .PanelA.isSFDcmFloodOK And .PanelB.isSFDcmFloodOK
                    .DcmOffCenter.AvgFrothDensFinal = (.PanelA.AvgFrothDensFinal + .PanelB.AvgFrothDensFinal) / 2
                    .DcmOffCenter.BtmFrothDensFinal = (.PanelA.BtmFrothDensFinal + .PanelB.BtmFrothDensFinal) / 2
                    .DcmOffCenter.TotalFrothHtInFinalX = (.PanelA.TotalFrothHtInFinal + .PanelB.TotalFrothHtInFinal) / 2
                    .DcmOffCenter.strTotalFrothHtX = Format(.PanelA.TotalFrothHtFinal, sSFMT2) & " / " & Format(.PanelB.TotalFrothHtFinal, sSFMT2)
                    .DcmOffCenter.pctDcmChokeFloodTR123 = (.PanelA.pctDcmChokeFloodTR123 + .PanelB.pctDcmChokeFloodTR123) / 2
                    .DcmOffCenter.isChokeFloodTR123OK = .PanelA.isTR123DcmFloodOK And .PanelB.isTR123DcmFloodOK
                    .DcmOffCenter.pctDcmAerFloodTR123 = (.PanelA.pctDcmAerFloodTR123 + .PanelB.pctDcmAerFloodTR123) / 2
                    .DcmOffCenter.isDcmAerFloodTR123OK = .PanelA.isDcmAerFloodTR123OK And .PanelB.isDcmAerFloodTR123OK
                    .DcmOffCenter.pctDcmAerFloodSF = (.PanelA.pctDcmAerFloodSF + .PanelB.pctDcmAerFloodSF) / 2
                    .DcmOffCenter.isDcmAerFloodSFOK = .PanelA.isDcmAerFloodSFOK And .PanelB.isDcmAerFloodSFOK
                    .DcmOffCenter.isFinalResultSFTROK = .PanelA.isFinalResultSFTROK And .PanelB.isFinalResultSFTROK
                    .DcmOffCenter.pctBackupNorPro = (.PanelA.pctBackupNorPro + .PanelB.pctBackupNorPro) / 2


                    ' Panel C alone supplies the main side downcomer's copied results; the
                    ' off-center fields were filled one by one above because they mix two panels.
                    CopyPanelResults(.PanelC, .DcmSide)
                    If intPasses = 4 Then
                        ' Four passes add a center downcomer rated at twice panel B's flow, while
                        ' its backup and results come from panel D.
                        .DcmCenter.LiqRateGPM = 2.0 * .PanelB.LiqRateWithoutMSDGPM
                        .DcmCenter.rtLiqRate = .DcmCenter.LiqRateGPM / _tray.LiqRateGPM

                        .DcmCenter.DcmVelocityM3HRM2 = 3600.0 * _tray.LiqRateM3S * .DcmCenter.rtLiqRate / DcmCenter.TopNetAreaSqFt / _unitConverter.M2toFt2CFac

                        .DcmCenter.pctBackup = .PanelD.BackupInFinal / DcmCenter.DcmNetLgtBelowPlusWeirIn * 100
                        .PanelD.pctBackup = .DcmCenter.pctBackup
                        CopyPanelResults(.PanelD, .DcmCenter)

                        ' The off-center rate sums two panels: C and D for four passes, C and B
                        ' for three.
                        .DcmOffCenter.LiqRateGPM = .PanelC.LiqRateWithoutMSDGPM + .PanelD.LiqRateWithoutMSDGPM
                        .DcmCenter.PctDCChokeFloodNewSF = .PanelB.PctDCChokeFloodSFNew
                        .DcmOffCenter.PctDCChokeFloodNewSF = (.PanelC.PctDCChokeFloodSFNew + .PanelD.PctDCChokeFloodSFNew) / 2
                    Else
                        .DcmOffCenter.LiqRateGPM = .PanelC.LiqRateWithoutMSDGPM + .PanelB.LiqRateWithoutMSDGPM
                        .DcmOffCenter.PctDCChokeFloodNewSF = (.PanelB.PctDCChokeFloodSFNew + .PanelC.PctDCChokeFloodSFNew) / 2
                    End If

                    ' Both pass counts share this once the rate is known; the velocity uses the
                    ' DcmOffCenterToC geometry's top area.
                    .DcmOffCenter.rtLiqRate = .DcmOffCenter.LiqRateGPM / _tray.LiqRateGPM
                    .DcmOffCenter.DcmVelocityM3HRM2 = 3600.0 * _tray.LiqRateM3S * .DcmOffCenter.rtLiqRate / DcmOffCenterToC.TopNetAreaSqFt / _unitConverter.M2toFt2CFac
                    ' Only panel A's insert height is carried over; it is not averaged with panel
                    ' B's.
                    .DcmOffCenter.NyeInsertHtIn = .PanelA.NyeInsertHtIn

                Case 6
                    ' Six passes: the center is rated at twice panel F and takes its results from
                    ' panel C. The off-side downcomer averages panels A and B, the off-center
                    ' averages E and F, and the side takes panel D.
                    .DcmCenter.LiqRateGPM = 2.0 * .PanelF.LiqRateWithoutMSDGPM
                    .DcmCenter.rtLiqRate = .DcmCenter.LiqRateGPM / _tray.LiqRateGPM

                    .DcmOffSide.BackupInFinal = (.PanelA.BackupInFinal + .PanelB.BackupInFinal) / 2
                    .DcmOffSide.strBackupFinalX = Format(.PanelA.BackupFinal, sSFMT2) & " / " & Format(.PanelB.BackupFinal, sSFMT2)
                    .DcmOffSide.isFinalBackupOK = .PanelA.isFinalBackupOK And .PanelB.isFinalBackupOK
                    .DcmOffSide.BackupInTR101 = (.PanelA.BackupInTR101 + .PanelB.BackupInTR101) / 2
                    .DcmOffSide.BackupInTR123 = (.PanelA.BackupInTR123 + .PanelB.BackupInTR123) / 2
                    .DcmOffSide.BackupBU4900In = (.PanelA.BackupBU4900In + .PanelB.BackupBU4900In) / 2


                    .DcmOffCenter.BackupInFinal = (.PanelE.BackupInFinal + .PanelF.BackupInFinal) / 2
                    .DcmOffCenter.strBackupFinalX = Format(.PanelE.BackupFinal, sSFMT2) & " / " & Format(.PanelF.BackupFinal, sSFMT2)
                    .DcmOffCenter.isFinalBackupOK = .PanelE.isFinalBackupOK And .PanelF.isFinalBackupOK
                    .DcmOffCenter.BackupInTR101 = (.PanelE.BackupInTR101 + .PanelF.BackupInTR101) / 2
                    .DcmOffCenter.BackupInTR123 = (.PanelE.BackupInTR123 + .PanelF.BackupInTR123) / 2
                    .DcmOffCenter.BackupBU4900In = (.PanelE.BackupBU4900In + .PanelF.BackupBU4900In) / 2

                    ' main side dcm
                    .DcmSide.pctBackup = .PanelD.BackupInFinal / DcmSide.DcmNetLgtBelowPlusWeirIn * 100
                    .PanelD.pctBackup = .DcmSide.pctBackup

                    ' we average the back-up for the left side dcm
                    .DcmOffSide.pctBackup = .DcmOffSide.BackupInFinal / DcmOffSideToC.DcmNetLgtBelowPlusWeirIn * 100
                    .PanelA.pctBackup = .DcmOffSide.pctBackup
                    .PanelB.pctBackup = .DcmOffSide.pctBackup

                    ' The off-center percentage uses its own averaged backup over the
                    ' DcmOffCenterToC length, separate from the off-side pair.
                    .DcmOffCenter.pctBackup = .DcmOffCenter.BackupInFinal / DcmOffCenterToC.DcmNetLgtBelowPlusWeirIn * 100
                    .PanelE.pctBackup = .DcmOffCenter.pctBackup
                    .PanelF.pctBackup = .DcmOffCenter.pctBackup

                    .DcmOffSide.pctDcmChokeFloodSF = (.PanelA.pctDcmChokeFloodSF + .PanelB.pctDcmChokeFloodSF) / 2
                    .DcmOffSide.isDcmChokeFloodSFOK = .PanelA.isSFDcmFloodOK And .PanelB.isSFDcmFloodOK

                    .DcmOffSide.AvgFrothDensFinal = (.PanelA.AvgFrothDensFinal + .PanelB.AvgFrothDensFinal) / 2
                    .DcmOffSide.BtmFrothDensFinal = (.PanelA.BtmFrothDensFinal + .PanelB.BtmFrothDensFinal) / 2
                    .DcmOffSide.TotalFrothHtInFinalX = (.PanelA.TotalFrothHtInFinal + .PanelB.TotalFrothHtInFinal) / 2
                    .DcmOffSide.strTotalFrothHtX = Format(.PanelA.TotalFrothHtFinal, sSFMT2) & " / " & Format(.PanelB.TotalFrothHtFinal, sSFMT2)
                    .DcmOffSide.pctDcmChokeFloodTR123 = (.PanelA.pctDcmChokeFloodTR123 + .PanelB.pctDcmChokeFloodTR123) / 2
                    .DcmOffSide.isChokeFloodTR123OK = .PanelA.isTR123DcmFloodOK And .PanelB.isTR123DcmFloodOK
                    .DcmOffSide.pctDcmAerFloodTR123 = (.PanelA.pctDcmAerFloodTR123 + .PanelB.pctDcmAerFloodTR123) / 2
                    .DcmOffSide.isDcmAerFloodTR123OK = .PanelA.isDcmAerFloodTR123OK And .PanelB.isDcmAerFloodTR123OK
                    .DcmOffSide.PctDCChokeFloodNewSF = (.PanelA.PctDCChokeFloodSFNew + .PanelB.PctDCChokeFloodSFNew) / 2
                    .DcmOffSide.pctDcmAerFloodSF = (.PanelA.pctDcmAerFloodSF + .PanelB.pctDcmAerFloodSF) / 2
                    .DcmOffSide.isDcmAerFloodSFOK = .PanelA.isDcmAerFloodSFOK And .PanelB.isDcmAerFloodSFOK
                    .DcmOffSide.isFinalResultSFTROK = .PanelA.isFinalResultSFTROK And .PanelB.isFinalResultSFTROK
                    .DcmOffSide.pctBackupNorPro = (.PanelA.pctBackupNorPro + .PanelB.pctBackupNorPro) / 2

                    .DcmOffCenter.pctDcmChokeFloodSF = (.PanelE.pctDcmChokeFloodSF + .PanelF.pctDcmChokeFloodSF) / 2
                    .DcmOffCenter.isDcmChokeFloodSFOK = .PanelE.isSFDcmFloodOK And .PanelF.isSFDcmFloodOK
                    .DcmOffCenter.AvgFrothDensFinal = (.PanelE.AvgFrothDensFinal + .PanelF.AvgFrothDensFinal) / 2
                    .DcmOffCenter.BtmFrothDensFinal = (.PanelE.BtmFrothDensFinal + .PanelF.BtmFrothDensFinal) / 2
                    .DcmOffCenter.TotalFrothHtInFinalX = (.PanelE.TotalFrothHtInFinal + .PanelF.TotalFrothHtInFinal) / 2
                    .DcmOffCenter.strTotalFrothHtX = Format(.PanelE.TotalFrothHtFinal, sSFMT2) & " / " & Format(.PanelF.TotalFrothHtFinal, sSFMT2)
                    .DcmOffCenter.pctDcmChokeFloodTR123 = (.PanelE.pctDcmChokeFloodTR123 + .PanelF.pctDcmChokeFloodTR123) / 2
                    .DcmOffCenter.isChokeFloodTR123OK = .PanelE.isTR123DcmFloodOK And .PanelF.isTR123DcmFloodOK
                    .DcmOffCenter.pctDcmAerFloodTR123 = (.PanelE.pctDcmAerFloodTR123 + .PanelF.pctDcmAerFloodTR123) / 2
                    .DcmOffCenter.PctDCChokeFloodNewSF = (.PanelE.PctDCChokeFloodSFNew + .PanelF.PctDCChokeFloodSFNew) / 2
                    .DcmOffCenter.isDcmAerFloodTR123OK = .PanelE.isDcmAerFloodTR123OK And .PanelF.isDcmAerFloodTR123OK
                    .DcmOffCenter.pctDcmAerFloodSF = (.PanelE.pctDcmAerFloodSF + .PanelF.pctDcmAerFloodSF) / 2
                    .DcmOffCenter.isDcmAerFloodSFOK = .PanelE.isDcmAerFloodSFOK And .PanelF.isDcmAerFloodSFOK
                    .DcmOffCenter.isFinalResultSFTROK = .PanelE.isFinalResultSFTROK And .PanelF.isFinalResultSFTROK
                    .DcmOffCenter.pctBackupNorPro = (.PanelE.pctBackupNorPro + .PanelF.pctBackupNorPro) / 2
                    ' The side downcomer's results are copied after its pctBackup has been set
                    ' above.
                    CopyPanelResults(.PanelD, .DcmSide)

                    ' The center ratio was assigned at the top of this case, so this velocity can
                    ' only be computed after it.
                    .DcmCenter.DcmVelocityM3HRM2 = 3600.0 * _tray.LiqRateM3S * .DcmCenter.rtLiqRate / DcmCenter.TopNetAreaSqFt / _unitConverter.M2toFt2CFac

                    .DcmCenter.pctBackup = .PanelC.BackupInFinal / DcmCenter.DcmNetLgtBelowPlusWeirIn * 100

                    .PanelC.pctBackup = .DcmCenter.pctBackup
                    CopyPanelResults(.PanelC, .DcmCenter)

                    ' The off-side rate is the sum of panels A and B, and its velocity uses the
                    ' DcmOffSideToC geometry's top area.
                    .DcmOffSide.LiqRateGPM = .PanelA.LiqRateWithoutMSDGPM + .PanelB.LiqRateWithoutMSDGPM
                    .DcmOffSide.rtLiqRate = .DcmOffSide.LiqRateGPM / _tray.LiqRateGPM
                    .DcmOffSide.DcmVelocityM3HRM2 = 3600.0 * _tray.LiqRateM3S * .DcmOffSide.rtLiqRate / DcmOffSideToC.TopNetAreaSqFt / _unitConverter.M2toFt2CFac

                    .DcmOffCenter.LiqRateGPM = .PanelE.LiqRateWithoutMSDGPM + .PanelF.LiqRateWithoutMSDGPM
                    .DcmOffCenter.rtLiqRate = .DcmOffCenter.LiqRateGPM / _tray.LiqRateGPM
                    .DcmOffCenter.DcmVelocityM3HRM2 = 3600.0 * _tray.LiqRateM3S * .DcmOffCenter.rtLiqRate / DcmOffCenterToC.TopNetAreaSqFt / _unitConverter.M2toFt2CFac


                    ' These replace the PctDCChokeFloodNewSF averages assigned earlier in this
                    ' case, so the final values pair F with the center, B and C with the
                    ' off-center and D and E with the off-side downcomer.
                    .DcmCenter.PctDCChokeFloodNewSF = .PanelF.PctDCChokeFloodSFNew
                    .DcmOffCenter.PctDCChokeFloodNewSF = (.PanelB.PctDCChokeFloodSFNew + .PanelC.PctDCChokeFloodSFNew) / 2
                    .DcmOffSide.PctDCChokeFloodNewSF = (.PanelD.PctDCChokeFloodSFNew + .PanelE.PctDCChokeFloodSFNew) / 2

            End Select
            ' Zone rates are copied into the geometry objects. Third and fourth share the
            ' off-center rate, ThirdDowncomer2 and DcmSix share the off-side rate, and for pass
            ' counts that never set these zone values whatever they already hold is copied.
            CenterDowncomer.LiqRateGPM = .DcmCenter.LiqRateGPM
            ThirdDowncomer.LiqRateGPM = .DcmOffCenter.LiqRateGPM
            FourthDowncomer.LiqRateGPM = .DcmOffCenter.LiqRateGPM
            ThirdDowncomer2.LiqRateGPM = .DcmOffSide.LiqRateGPM
            DcmSix.LiqRateGPM = .DcmOffSide.LiqRateGPM

            ' The side downcomer is always calculated; the rates assigned above sit on the objects
            ' passed here, so those assignments must come first.
            objDcmCalc.DcmCalc(_tray, FirstDowncomer, .DcmSide)
            ' first the right side dcm

            If isCenterDcm() = True Then
                ' The center downcomer is calculated only when isCenterDcm reports one.
                objDcmCalc.DcmCalc(_tray, CenterDowncomer, .DcmCenter)
            End If
            ' Only ThirdDowncomer is calculated for the off-center position; FourthDowncomer
            ' receives a rate but no DcmCalc call here.
            If _panelCount > 2 Then 'Procedure calculates downcomer velocities and back-up for off center downcomer
                objDcmCalc.DcmCalc(_tray, ThirdDowncomer, .DcmOffCenter)
            End If
            ' Likewise ThirdDowncomer2 is calculated for the off-side position, while DcmSix only
            ' receives a rate.
            If _panelCount > 4 Then 'Procedure calculates downcomer velocities and back-up for off side downcomer
                objDcmCalc.DcmCalc(_tray, ThirdDowncomer2, .DcmOffSide)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Only members of dcmRes are assigned; the reference itself is never replaced. pctBackup,
    ''' liquid rates, velocity and PctDCChokeFloodNewSF are not copied, so callers set those
    ''' themselves.
    ''' </summary>
    Private Sub CopyPanelResults(ByVal pnlRes As KGTrayObjects.wPnlRes, ByRef dcmRes As KGTrayObjects.wDcmRes)
        '*** Copies major results To Downcomer Dimensions Object
        With pnlRes
            dcmRes.BackupInFinal = .BackupInFinal
            dcmRes.isFinalBackupOK = .isFinalBackupOK
            dcmRes.BackupBU4900In = .BackupBU4900In
            dcmRes.BackupInTR101 = .BackupInTR101
            dcmRes.BackupInTR123 = .BackupInTR123
            dcmRes.NyeInsertHtIn = .NyeInsertHtIn
            dcmRes.pctDcmChokeFloodSF = .pctDcmChokeFloodSF
            ' A few fields change names on the way: isSFDcmFloodOK becomes isDcmChokeFloodSFOK,
            ' isTR123DcmFloodOK becomes isChokeFloodTR123OK, and TotalFrothHtInFinal becomes
            ' TotalFrothHtInFinalX.
            dcmRes.isDcmChokeFloodSFOK = .isSFDcmFloodOK
            dcmRes.AvgFrothDensFinal = .AvgFrothDensFinal
            dcmRes.BtmFrothDensFinal = .BtmFrothDensFinal
            dcmRes.TotalFrothHtInFinalX = .TotalFrothHtInFinal
            dcmRes.pctDcmChokeFloodTR123 = .pctDcmChokeFloodTR123
            dcmRes.isChokeFloodTR123OK = .isTR123DcmFloodOK
            dcmRes.pctDcmAerFloodTR123 = .pctDcmAerFloodTR123
            dcmRes.isDcmAerFloodTR123OK = .isDcmAerFloodTR123OK
            dcmRes.pctDcmAerFloodSF = .pctDcmAerFloodSF
            dcmRes.isDcmAerFloodSFOK = .isDcmAerFloodSFOK
            dcmRes.isFinalResultSFTROK = .isFinalResultSFTROK
            dcmRes.pctBackupNorPro = .pctBackupNorPro
        End With
    End Sub

End Class
End Namespace
