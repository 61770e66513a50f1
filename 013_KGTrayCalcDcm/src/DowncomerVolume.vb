' Computes the liquid volume in a downcomer up to a given height in inches by stacking layers from
' the bottom up and summing area times height for each. The layers are the sump and inlet-weir
' zone on the receiving area, then clearance on the bottom net area, then a sloped zone integrated
' in 50 strips with TrayFunc routines chosen by intType. Above those come a straight zone on the
' top net area and any spill height on the top gross area.
Option Strict Off
Imports KGTrayObjects
Imports AlleRio
Imports System.Math

Public Class DowncomerVolume

    Dim aTrayFunc As New TrayFunc
    Friend Function CalculateLiquidVolume(ByVal Tray As wTray, ByVal Dcm As Downcomer, ByRef DcmRes As wDcmRes, ByVal WholeWeirHdIn As Double) As Double

        Dim StripBtmWdtFt As Double
        Dim StripTopWdtFt As Double
        Dim DcmDpthFt As Double
        Dim TotDcmDpthFt As Double
        Dim SpillHdFt As Double
        Dim ClearanceFt As Double
        Dim DcmSlantDpthFt As Double
        Dim DcmStrghtDpthFt As Double
        Dim StraightLgtFt As Double
        Dim TopWeirHgtFt As Double
        Dim TowerTopHtOvr12FtIn As Double
        Dim WeirHdWholeFt As Double
        Dim EnvelopeWdtFt As Double
        Dim TowerWallToWeirFt As Double
        Dim idx As Short
        Dim TwrDiaFtmWallWdt As Double
        Dim DistCtoWeirFt As Double
        Dim StripCtoWDistFt As Double
        Dim StripDltWdtFt As Double
        Dim DcmAreaFt As Double
        Dim XtmpDcmAreaFt As Double

        EnvelopeWdtFt = Tray.EnvelopeWdtIn / 12
        TwrDiaFtmWallWdt = Tray.TwrDiaFt - 2 * EnvelopeWdtFt

        TotDcmDpthFt = 0#
        ClearanceFt = 0#
        DcmStrghtDpthFt = 0#
        XtmpDcmAreaFt = 0#
        SpillHdFt = 0#


        WeirHdWholeFt = WholeWeirHdIn / 12
        With Dcm

            TopWeirHgtFt = .DcmNetLgtBelowIn / 12
            ' The wall distance is divided by 0.3048 to turn metres into feet; subtracting the
            ' envelope width gives the wall-to-weir distance used by the area routines.
            TowerTopHtOvr12FtIn = .WallDistanceM / 0.3048
            TowerWallToWeirFt = TowerTopHtOvr12FtIn - EnvelopeWdtFt

            DcmDpthFt = TopWeirHgtFt + .SmpDepthIn / 12

            ' Height above the downcomer depth becomes spill head, capped at the weir height, and
            ' the working height is clipped to the depth; for example, a 2 ft depth, a 2.5 ft
            ' height and a 3 in weir give 0.25 ft of spill.
            If WeirHdWholeFt > DcmDpthFt Then

                SpillHdFt = WeirHdWholeFt - DcmDpthFt

                If SpillHdFt > .WeirHtIn / 12 Then
                    SpillHdFt = .WeirHtIn / 12
                End If

                WeirHdWholeFt = DcmDpthFt

            End If

            TotDcmDpthFt = (.SmpDepthIn + .InlWeirHtIn) / 12
            ' The clearance layer sits above the sump and inlet weir, so its height is the
            ' clearance minus that depth, never below 0.
            ClearanceFt = .ClearanceIn / 12 - TotDcmDpthFt
            If ClearanceFt < 0# Then ClearanceFt = 0.0

            ' Each layer takes only the height left by the layers below it; once the height runs
            ' out, the higher layers stay 0.
            If TotDcmDpthFt > WeirHdWholeFt Then
                TotDcmDpthFt = WeirHdWholeFt
                ClearanceFt = 0#
            Else
                If TotDcmDpthFt + ClearanceFt > WeirHdWholeFt Then
                    ClearanceFt = WeirHdWholeFt - TotDcmDpthFt
                Else
                    ' When the top net area is smaller than the bottom net area by more than 0.01,
                    ' no sloped zone is integrated, and all remaining height is charged at the top
                    ' net area.
                    If .TopNetAreaSqFt < .BtmNetAreaSqFt - 0.01 Then
                        XtmpDcmAreaFt = WeirHdWholeFt - TotDcmDpthFt - ClearanceFt
                    Else
                        StraightLgtFt = .StraightLgtIn / 12
                        ' The sloped zone's height is the height below the weir minus the straight
                        ' length and the two lower layers; it is only partly filled if the liquid
                        ' ends inside it.
                        DcmSlantDpthFt = TopWeirHgtFt - StraightLgtFt - TotDcmDpthFt - ClearanceFt
                        If (TotDcmDpthFt + ClearanceFt + DcmSlantDpthFt) > WeirHdWholeFt Then
                            DcmStrghtDpthFt = WeirHdWholeFt - TotDcmDpthFt - ClearanceFt
                        Else
                            DcmStrghtDpthFt = DcmSlantDpthFt
                            XtmpDcmAreaFt = WeirHdWholeFt - TotDcmDpthFt - ClearanceFt - DcmSlantDpthFt
                        End If
                    End If
                End If
            End If


            DcmAreaFt = 0#

            If TotDcmDpthFt > 0# Then
                DcmAreaFt = DcmAreaFt + .ReceiveAreaSqFt * TotDcmDpthFt
            End If

            If ClearanceFt > 0# Then
                DcmAreaFt = DcmAreaFt + ClearanceFt * .BtmNetAreaSqFt
            End If

            If DcmStrghtDpthFt > 0.0# Then
                ' The width at the filled top is interpolated linearly by the filled fraction of
                ' the sloped height; the fill is then split into 50 strips, each
                ' DcmStrghtDpthFt/50 tall, evaluated at the strip midpoints.
                StripTopWdtFt = .BtmWdtFt + DcmStrghtDpthFt * (.TopWdtFt - .BtmWdtFt) / DcmSlantDpthFt
                StripDltWdtFt = (StripTopWdtFt - .BtmWdtFt) / 50
                StripBtmWdtFt = DcmStrghtDpthFt / 50

                For idx = 0 To 49
                    DistCtoWeirFt = .BtmWdtFt + idx * StripDltWdtFt + StripDltWdtFt * 0.5
                    ' intType values other than 1, 2, 3 and 5 add nothing for the sloped zone;
                    ' cases 3 and 5 compute the same thing.
                    Select Case .intType

                    Case 1
                        DcmAreaFt = DcmAreaFt + StripBtmWdtFt * aTrayFunc.SgmAreaCalc(TwrDiaFtmWallWdt, DistCtoWeirFt, TowerWallToWeirFt)

                    Case 2
                        If TowerTopHtOvr12FtIn > 0.0# Then
                            DcmAreaFt = DcmAreaFt + StripBtmWdtFt * (aTrayFunc.SgmAreaCalc(TwrDiaFtmWallWdt, TowerWallToWeirFt, 0#) - 2 * aTrayFunc.SgmAreaCalc(TwrDiaFtmWallWdt, (TwrDiaFtmWallWdt - DistCtoWeirFt) / 2, TowerWallToWeirFt))
                        Else
                            DcmAreaFt = DcmAreaFt + StripBtmWdtFt * (aTrayFunc.TowerAreaCalc(TwrDiaFtmWallWdt, TowerWallToWeirFt) - 2 * aTrayFunc.SgmAreaCalc(TwrDiaFtmWallWdt, (TwrDiaFtmWallWdt - DistCtoWeirFt) / 2, TowerWallToWeirFt))
                        End If

                    Case 3
                        ' Centre-to-weir distance moves from BtmCtoWDistFt toward TopCtoWDistFt in
                        ' step with the strip height.
                        StripCtoWDistFt = .BtmCtoWDistFt + idx * StripBtmWdtFt * (.TopCtoWDistFt - .BtmCtoWDistFt) / DcmSlantDpthFt
                        DcmAreaFt = DcmAreaFt + StripBtmWdtFt * (aTrayFunc.SgmAreaCalc(TwrDiaFtmWallWdt, StripCtoWDistFt + 0.5 * DistCtoWeirFt, TowerWallToWeirFt) - aTrayFunc.SgmAreaCalc(TwrDiaFtmWallWdt, StripCtoWDistFt - 0.5 * DistCtoWeirFt, TowerWallToWeirFt))

                    Case 5
                        StripCtoWDistFt = .BtmCtoWDistFt + idx * StripBtmWdtFt * (.TopCtoWDistFt - .BtmCtoWDistFt) / DcmSlantDpthFt
                        DcmAreaFt = DcmAreaFt + StripBtmWdtFt * (aTrayFunc.SgmAreaCalc(TwrDiaFtmWallWdt, StripCtoWDistFt + 0.5 * DistCtoWeirFt, TowerWallToWeirFt) - aTrayFunc.SgmAreaCalc(TwrDiaFtmWallWdt, StripCtoWDistFt - 0.5 * DistCtoWeirFt, TowerWallToWeirFt))

                    End Select

                Next idx

            End If


            DcmAreaFt = DcmAreaFt + XtmpDcmAreaFt * .TopNetAreaSqFt
            DcmAreaFt = DcmAreaFt + SpillHdFt * .TopGrossAreaSqFt
            ' The result is the sum of square feet times feet products, so its units are cubic
            ' feet.
            CalculateLiquidVolume = DcmAreaFt

        End With

    End Function
End Class
