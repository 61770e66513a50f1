' Computes the wet (liquid-head) pressure drop for one tray panel and stores it in
' PnlRes.PDropWetInStd. Kittel trays use a power law of the weir load with a constant from
' TrayFunc. Other trays use either a cubic fit in vapor F-factor and weir load, interpolated on
' weir height, or the simpler Z plus ParS6 times weir height. PnlRes loads, vapor rate and ParS6
' must be filled in before the call.
Option Strict Off
Option Explicit On

Imports AlleRio

Namespace KGTrayCalcPDrop
Public Class WetDropCalc
    Dim TrayFunc As New TrayFunc
    Dim TOps As NewSFModel

    Public Sub PDropWetCalc(ByVal isFinalCalc As Boolean, ByVal Tray As KGTrayObjects.wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As KGTrayObjects.wPnlRes)

        Dim Z As Double
        Dim i, ValvKittelIndex As Short

        Dim temp, YExp As Double
        Dim Wet(6) As Double
        Dim B5AreaNewTestMeth As Boolean
        Dim Coeff

        ' Z is a crest term, for example a load of 8 gives 8^(2/3) = 4, so Z = 1.6.
        Z = 0.4 * PnlRes.LoadInWeirWithoutBypass ^ (2 / 3)

        ' Returns without writing PDropWetInStd, so any earlier value stays.
        If Tray.isSFrType3or4Trays And Not Tray.isProValve Then
            Exit Sub
        End If

        If Tray.isKittelTray Then

            Dim KDummy As Double, KittelK As Double
            ValvKittelIndex = TrayFunc.intKittelIndex(Tray.intValveTypeNum, Pnl.intType = 1, Pnl.SpacingAboveIn, Pnl.pctOpenArea)
            ' Only the last output, KittelK, is used; the other constants go into KDummy.
            TrayFunc.GetKittelConstants(ValvKittelIndex, KDummy, KDummy, KDummy, KDummy, KDummy, KDummy, KDummy, KittelK)

            ' Valve type 32 takes its exponent from the panel type; every other Kittel valve uses
            ' 2/3.
            If Tray.intValveTypeNum = 32 Then
                If Pnl.intType = 1 Then
                    YExp = 0.1706
                Else
                    YExp = 0.3876
                End If
            Else
                YExp = 2 / 3
            End If

            PnlRes.PDropWetInStd = KittelK * PnlRes.LoadInWeirWithoutBypass ^ YExp

        Else

            'For Nye Tray, always use the old method
            B5AreaNewTestMeth = False
            ' Order matters: the later lines override, so screens (type 11) and Nye trays get the
            ' simple method even on the final calculation.
            If Tray.isNewBalMethod Then B5AreaNewTestMeth = True
            If isFinalCalc Then B5AreaNewTestMeth = True

            ' Just for testing ..........................................
            If Tray.intValveTypeNum = 11 Then B5AreaNewTestMeth = False 'screens for now
            If Tray.isNyeTrays Then B5AreaNewTestMeth = False

            If B5AreaNewTestMeth Then

                Dim FBX As Double
                With Tray
                    ' The vapor rate is scaled by the square root of vapor density over 0.0735 to
                    ' give an F-factor basis.
                    FBX = PnlRes.VapRateCFS * 60 / Pnl.UnitsRev * Math.Sqrt(.VapDensLbFt3 / 0.0735)
                    If .intValveTypeNum = 5 _
                    Or .intValveTypeNum = 7 _
                    Or .intValveTypeNum = 8 _
                    Or .intValveTypeNum = 36 _
                    Or .intValveTypeNum = 9 _
                    Or .intValveTypeNum = 6 _
                    Or .intValveTypeNum = 23 Then
                        ' Only these valve type numbers are scaled by the valve area ratio.
                        FBX *= Pnl.TValveAreaRatio
                    End If
                End With

                ' Both fit inputs are divided by 10 before the polynomial.
                Dim FC As Double = FBX / 10.0#
                Dim WX As Double = PnlRes.LoadFtWeirWithoutBypass / 10.0#

                'Vert Tray Comparison F-System
                Coeff = New Object() {0.0,
                      0.2884, 0.0028, 0.3515, 0.4015, -0.1666, -0.0409, -0.0171, 0.0162, 0.0014, -0.0004,
                      0.4363, 0.0038, 0.4502, 0.4491, -0.2358, -0.0426, -0.0462, 0.0272, 0.0014, 0.0043,
                      0.6938, 0.0032, 0.28, 0.4437, -0.1665, -0.0385, -0.0425, 0.0157, 0.0012, 0.0047,
                      0.9496, 0.0029, 0.18, 0.4558, -0.1188, -0.0367, -0.0504, 0.0073, 0.0012, 0.0057,
                      1.1896, 0.0033, 0.0424, 0.4883, -0.0703, -0.0376, -0.0638, 0.0016, 0.0012, 0.007
                      }

                For i = 1 To 5
                    ' j gives 1, 11, 21, 31, 41, the start of each ten-coefficient row; Coeff(0)
                    ' pads the array so indexing starts at 1.
                    Dim j As Short = i * 10 - 9
                    ' Each row gives the wet drop for one reference weir height; the interpolation
                    ' below uses Wet(1), Wet(3), Wet(4) and Wet(5) for 1, 2, 2.5 and 3 inches.
                    Wet(i) = Coeff(j) + Coeff(j + 1) * FC * WX ^ 2 + Coeff(j + 2) * FC + Coeff(j + 3) * WX _
                    + Coeff(j + 4) * FC ^ 2 + Coeff(j + 5) * WX ^ 2 + Coeff(j + 6) * FC * WX + Coeff(j + 7) * FC ^ 3 _
                    + Coeff(j + 8) * WX ^ 3 + Coeff(j + 9) * WX * FC ^ 2
                Next i

                With Pnl

                    ' Let minimum max Wet point = Z + 0.4 * weir height
                    If PnlRes.LoadFtWeirWithoutBypass >= 125 Then
                        ' At loads of 125 or more, each fitted value is capped, for example Z =
                        ' 1.6 and a 2 inch weir cap at 2.4.
                        temp = Z + 0.4 * Pnl.WeirHtIn
                        If Pnl.WeirHtIn >= 2.5 Then temp = Z + 0.55 * Pnl.WeirHtIn
                        For i = 1 To 5
                            If Wet(i) > temp Then Wet(i) = temp
                        Next i
                    End If

                    ' Get std pressure drop (PHE) for weirs < 1 inch
                    If .WeirHtIn < 1 Then PnlRes.PDropWetInStd = Wet(1) * (0.75 + 0.25 * .WeirHtIn)
                    ' Interpolate for weirs > 1"
                    If .WeirHtIn >= 1 And .WeirHtIn <= 2 Then PnlRes.PDropWetInStd = Wet(1) + (Wet(3) - Wet(1)) * (.WeirHtIn - 1)

                    ' Get std pressure drop (PHE) for weirs > 2.5 inches
                    If .WeirHtIn > 2.5 Then PnlRes.PDropWetInStd = Wet(4) + (Wet(5) - Wet(4)) * (.WeirHtIn - 2.5) / (3.0# - 2.5)
                    ' A 2.25 inch weir gives Wet(3) + (Wet(4) - Wet(3)) * 0.5. Above 3 inches, the
                    ' previous line extrapolates linearly.
                    If .WeirHtIn > 2 And .WeirHtIn <= 2.5 Then PnlRes.PDropWetInStd = Wet(3) + (Wet(4) - Wet(3)) * (.WeirHtIn - 2) / (2.5 - 2)

                    ' A negative fitted result is replaced by 0.01.
                    If PnlRes.PDropWetInStd < 0 Then PnlRes.PDropWetInStd = 0.01

                End With

            Else
                ' Simple method: crest term plus the ParS6 fraction of weir height.
                PnlRes.PDropWetInStd = Z + PnlRes.ParS6 * Pnl.WeirHtIn
            End If

        End If

    End Sub

End Class
End Namespace
