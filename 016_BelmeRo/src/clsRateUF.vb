Imports System.Math
Imports AlleRio
Imports VelteRio
Imports KGTrayObjects

''' <summary>
''' Rating correlations for separator trays. The only state is the shared TrayFunc and UConv
''' instances, which supply Iterate, FANew, Pi and MtoInCFac.
''' </summary>
Public Class clsRateUF
    Dim wclsTrayFunc As New AlleRio.TrayFunc
    Dim wclsUConv As New VelteRio.UConv

    'Sparger
    Public Function NoOfSeparatorsCalcNew(TwrDiaIn As Double) As Double
        'Based on Rate-Based Model (sep_pack.xla)
        Dim IDMinArr, IDLimitArr
        Dim intJ As Short

        IDLimitArr = {0, 42, 48, 54, 60, 66, 72, 78, 84, 90, 96, 102, 108, 114, 120, 126, 132, 138, 144, 150, 156, 162, 168, 174, 180,
            186, 192, 198, 204, 210, 216, 222, 228, 234, 240}
        'Min ID based on tower internal diameters
        IDMinArr = {0, 3, 4, 5, 7, 8, 10, 14, 14, 16, 18, 24, 26, 28, 31, 34, 41, 42, 45, 48, 53, 57, 61, 66, 70, 76, 80, 85, 90, 96, 102, 108, 113, 120, 125}

        ' Zero and negative diameters also return 2.
        If TwrDiaIn < IDLimitArr(1) Then
            NoOfSeparatorsCalcNew = 2
        ElseIf TwrDiaIn >= 240 Then
            'Revised 21 Dec 2009 Formula : NoOfSeparators = Int(0.3993*Pi*((DTower/12)^2)/4)
            NoOfSeparatorsCalcNew = Int(0.3993 * wclsUConv.Pi * ((TwrDiaIn / 12) ^ 2) / 4)
        Else
            ' Only indexes 2 to 34 are tested. Diameters below 42 in are handled above, and the
            ' last band, 234 to 240 in, returns IDMinArr(33) = 120.
            For intJ = 2 To 34
                ' The 0.0001 tolerance puts a diameter exactly on a limit into the band above it:
                ' 48 in fails the test against 48, passes against 54, and gives IDMinArr(2) = 4.
                If TwrDiaIn + 0.0001 < IDLimitArr(intJ) Then
                    NoOfSeparatorsCalcNew = IDMinArr(intJ - 1)
                    Exit For
                End If
            Next intJ
        End If
    End Function

    Public Function isTwrDiaUFWarning(TwrDiaIn As Double) As Boolean
        'Based on Rate-Based Model (sep_pack.xla)
        Dim IDLimitArr
        Dim intJ As Short

        IDLimitArr = {0, 42, 48, 54, 60, 66, 72, 78, 84, 90, 96, 102, 108, 114, 120, 126, 132, 138, 144, 150, 156, 162, 168, 174, 180,
            186, 192, 198, 204, 210, 216, 222, 228, 234, 240}

        For intJ = 1 To 34
            ' True when the diameter lies within 2 in below any band limit, e.g. 41 in against 42,
            ' where a slightly larger tower would step to the next separator count. Index 0, with
            ' limit 0, is skipped.
            If TwrDiaIn + 0.0001 < IDLimitArr(intJ) And TwrDiaIn + 0.0001 > IDLimitArr(intJ) - 2 Then
                isTwrDiaUFWarning = True
                Exit Function
            End If
        Next intJ

        ' Diameters of 240 in or more are never flagged, since no limit exceeds 240.
        isTwrDiaUFWarning = False

    End Function

    Public Function SeparatorSlotHtMCalc(LiqRateM3Hr As Double, NoOfSeparators As Short) As Double
        'Get from TCDLatest Excel Sheet
        'Obtain Separator Slot Height based on Liquid Rate on a per Separator basis
        Dim VlocMaxArr(5) As Double
        Dim SpacingArr(5) As Double
        Dim intJ As Short
        Dim wrkDbl As Double

        SpacingArr(1) = 0
        SpacingArr(2) = 5
        SpacingArr(3) = 10
        SpacingArr(4) = 20
        SpacingArr(5) = 60

        VlocMaxArr(1) = 0
        VlocMaxArr(2) = 0.01
        VlocMaxArr(3) = 0.015
        VlocMaxArr(4) = 0.03
        VlocMaxArr(5) = 0.03

        ' A zero or negative separator count returns 0 rather than dividing.
        If NoOfSeparators > 0 Then
            wrkDbl = LiqRateM3Hr / NoOfSeparators
        Else
            SeparatorSlotHtMCalc = 0.0#
            Exit Function
        End If

        ' Negative liquid rates also return 0.
        If wrkDbl < 0 Then
            SeparatorSlotHtMCalc = 0.0#
        Else
            For intJ = 2 To 5
                ' Per-separator liquid rate bands in m3/h: below 5 gives 0, 5 to 10 gives 0.01 m,
                ' 10 to 20 gives 0.015 m, and 20 to 60 gives 0.03 m. For example, 120 m3/h over 8
                ' separators is 15 m3/h each, which gives 0.015 m. Index 0 of both arrays is
                ' unused.
                If wrkDbl < SpacingArr(intJ) Then
                    SeparatorSlotHtMCalc = VlocMaxArr(intJ - 1)
                    Exit Function
                End If
            Next intJ
            'This will tackle wrkDbl >= 60
            SeparatorSlotHtMCalc = 0.03
        End If
    End Function

    ''' <summary>
    ''' A spacing of 0.6 m gives 0.52 m. Spacing under 0.08 m gives a negative height.
    ''' </summary>
    Public Function SeparatorHtMCalc(SpacingM As Double) As Double
        'Obtain Separator Height Based on  Separator Spacing 
        SeparatorHtMCalc = SpacingM - 0.08
    End Function

    ''' <summary>
    ''' A spacing of 0.6 m gives 0.52 * 0.4 = 0.208 m.
    ''' </summary>
    Public Function DeflectorHtMCalc(SpacingM As Double) As Double
        'Obtain Deflector Height Based on Spacing
        DeflectorHtMCalc = SeparatorHtMCalc(SpacingM) * 0.4
    End Function

    Public Function intRowsOfSlots(SpacingM As Double) As Short
        Dim SpacingLimitArr As Object, intRows(5) As Short, intK As Short

        SpacingLimitArr = {0, 0.375, 0.45, 0.55, 0.701}

        intRows(1) = 2
        intRows(2) = 3
        intRows(3) = 4
        intRows(4) = 5
        ' Spacing below 0.375 m gives 2 rows, below 0.45 m gives 3, below 0.55 m gives 4, below
        ' 0.701 m gives 5, and anything larger gives 6; 0.5 m gives 4. Index 0 of both arrays is
        ' unused.
        For intK = 1 To 4
            If SpacingM < SpacingLimitArr(intK) Then
                intRowsOfSlots = intRows(intK)
                Exit Function
            End If
        Next intK

        intRowsOfSlots = 6

    End Function

    Public Function PctTurnDownUFCalc(Tray As wTray) As Double
        With Tray
            Dim DrainagePlateVelocityCoefficient As Double
            Dim VlocMaxM3S As Double
            Dim DrainagePlateVelocityM3S As Double
            Dim PctFlowArea As Double

            ' Quadratic in ActivatorAngle; 30 degrees gives 0.866.
            DrainagePlateVelocityCoefficient = -0.0742619 + 0.0346512 * .ActivatorAngle - 0.00011 * .ActivatorAngle * .ActivatorAngle
            ' VlocMaxM3S first holds the per-separator liquid rate in m3/h, then is overwritten
            ' with the capacity term.
            VlocMaxM3S = .LiqRateSepM3S * 3600
            VlocMaxM3S = (4.6 + 0.02 * VlocMaxM3S) * .LiqDensKgM3 * DrainagePlateVelocityCoefficient / Sqrt(1000 * .DensDiffM)
            ' A zero NoOfSeparators, VapDensKgM3 or DensDiffM makes the Double result infinite or
            ' NaN rather than raising an error.
            DrainagePlateVelocityM3S = 0.0775 * .VapRateKgHr / .NoOfSeparators / Sqrt(.VapDensKgM3 * .DensDiffM)
            PctFlowArea = 100 * VlocMaxM3S / DrainagePlateVelocityM3S
            PctTurnDownUFCalc = PctFlowArea
        End With
    End Function

    Public Function UFClearLiqHtM(Tray As wTray) As Double
        With Tray
            Dim PressureHeadMmHg As Double
            Dim PermanentPressureHeadM As Double
            Dim PressureHeadM As Double

            ' Undoes the final scaling in UFPressureDropCalcmmHg, so PressureHeadMmHg holds the
            ' mode 5 PressDropKgM2 value, not a reading in mmHg.
            PressureHeadMmHg = UFPressureDropCalcmmHg(5, Tray) / 1.8683 * 249
            PermanentPressureHeadM = 0.1781 * (.LiqRateSepM3S ^ 2) / (.DCClearanceM ^ 2) / 0.1936
            PressureHeadM = (0.102 * PressureHeadMmHg / .LiqDensKgM3 + PermanentPressureHeadM) / .SystemFactor
            UFClearLiqHtM = PressureHeadM
        End With
    End Function

    ''' <summary>
    ''' A mode with no Case leaves PressDropKgM2 at 0, so the result is 0.
    ''' </summary>
    Public Function UFPressureDropCalcmmHg(intMode As Short, Tray As wTray) As Double
        'Modes available
        '1.    Liquid: Single Phase
        '2.    Liquid: Steady-State Pilot Tests with Air-Water System
        '3.    2-Phase: Semi-Emperical, Analogous to Stainless
        '4.    2-Phase: Wicks Charging and Priming
        '5.    2-Phase: Port Loss
        '6.    2-Phase: Original Report
        With Tray
            Dim VaporizedHeadKgM2 As Double
            Dim GasHeadKgM2 As Double
            Dim LiquidHeadKgM2 As Double
            Dim UnitLoadingKgM2 As Double
            Dim DrainagePlateVelocityM3S As Double
            Dim LiquidHeadCoefficient As Double
            Dim VaporizedHeadCoefficient As Double
            Dim AngleCoefficient As Double
            Dim PressDropKgM2 As Double
            Dim FAN As Double
            Dim LiqLoadPowerFactor As Double
            Dim LiqLoadCoefficient As Double

            'Vapor loading based on full tower
            DrainagePlateVelocityM3S = 0.0775 * .VapRateKgHr / (.NoOfSeparators * Sqrt(.VapDensKgM3 * .DensDiffM))

            'Unit Loading based on full tower
            UnitLoadingKgM2 = DrainagePlateVelocityM3S * Sqrt(.DensDiffM / 1000)

            'Vapor volume rate per separator in m3/s
            GasHeadKgM2 = .VapRateKgHr / .NoOfSeparators / Sqrt(.VapDensKgM3 * .DensDiffM) / 3600

            'Liquid volume rate per separator in m3/s
            LiquidHeadKgM2 = .LiqRateKgHr / .NoOfSeparators / Sqrt(.LiqDensKgM3 * .DensDiffM) / 3600

            ' Computed for every mode, although AngleCoefficient is used only by mode 2 and FAN by
            ' modes 1, 3, 4 and 5.
            AngleCoefficient = UFActivatorAngleCoefCalc(.ActivatorAngle)
            FAN = wclsTrayFunc.FANew(.ActivatorAngle)


            Select Case intMode

                    'Liquid: Single Phase
                Case 1
                    'Based on Activator with 50 mm run down
                    VaporizedHeadCoefficient = 14.304 / FAN / FAN
                    LiquidHeadCoefficient = 1.636
                    PressDropKgM2 = UnitLoadingKgM2 * UnitLoadingKgM2 * (VaporizedHeadCoefficient + LiquidHeadCoefficient * Sqrt(.VapDensKgM3) * .LiqRateKgHr / .VapRateKgHr)

                    'Liquid: Steady-State Pilot Tests with Air-Water System
                Case 2
                    'Based on Activator with 50 mm run down
                    VaporizedHeadCoefficient = 1.375 / AngleCoefficient / AngleCoefficient
                    LiquidHeadCoefficient = 0.8989 * (1 + 1 / AngleCoefficient)
                    PressDropKgM2 = UnitLoadingKgM2 * UnitLoadingKgM2 * (VaporizedHeadCoefficient + LiquidHeadCoefficient * Sqrt(.VapDensKgM3) * .LiqRateKgHr / .VapRateKgHr)

                    '2-Phase: Semi-Emperical, Analogous to Stainless
                    'Case for LHIL = LHCL, LHIL = 2 and LHCL = 0.875 per Latest Version
                Case 3
                    VaporizedHeadCoefficient = 13.695 / FAN / FAN
                    LiquidHeadCoefficient = 2
                    Dim GasHeadPowerFactor As Double
                    Dim GasHeadLoadCoefficient As Double
                    Dim GasToLiqVolRate As Double
                    Dim GasHeadLoadPower As Double
                    Dim LiqLoadVal As Double

                    GasHeadPowerFactor = 0.875
                    GasHeadLoadCoefficient = 22.59

                    'Liquid Load
                    GasToLiqVolRate = 0.00382 * .LiqRateKgHr / .VapRateKgHr + 0.7638

                    'Liquid head due to gas loading
                    GasHeadLoadPower = GasHeadLoadCoefficient * (.VapRateKgHr / .NoOfSeparators / 1000) ^ GasHeadPowerFactor

                    'Liquid head due to liquid loading
                    LiqLoadVal = (.LiqRateKgHr / .NoOfSeparators / 1000) ^ GasToLiqVolRate
                    PressDropKgM2 = VaporizedHeadCoefficient * UnitLoadingKgM2 ^ LiquidHeadCoefficient + GasHeadLoadPower * LiqLoadVal

                    '2-Phase: Wicks Charging and Priming
                Case 4
                    VaporizedHeadCoefficient = 10.23 / FAN / FAN
                    LiquidHeadCoefficient = 2
                    Dim GasHeadLoadCoefficient As Double
                    Dim LiqLoadPower1 As Double
                    Dim LiqLoadPower2 As Double
                    Dim LiqLoadVal1, LiqLoadVal2 As Double


                    GasHeadLoadCoefficient = 6.599
                    LiqLoadPowerFactor = 2.622
                    LiqLoadCoefficient = 0.771
                    LiqLoadPower2 = 0.638

                    'Liquid head due to liquid loading
                    LiqLoadVal1 = LiquidHeadKgM2 / GasHeadKgM2
                    LiqLoadVal2 = LiqLoadPower2 * (.LiqDensKgM3 / 1000 / .VapDensKgM3) ^ LiqLoadPowerFactor + LiqLoadCoefficient
                    LiqLoadPower1 = GasHeadLoadCoefficient * LiqLoadVal1 ^ LiqLoadVal2 * (GasHeadKgM2 * 1000) ^ LiquidHeadCoefficient

                    PressDropKgM2 = VaporizedHeadCoefficient * UnitLoadingKgM2 ^ LiquidHeadCoefficient + LiqLoadPower1

                Case 5
                    'Port Loss

                    'Drainage plate to total area gas velocity head
                    FAN = wclsTrayFunc.FANew(.ActivatorAngle)
                    ' Overwrites the full-tower value set above, but UnitLoadingKgM2 has already
                    ' been computed from that earlier value. Mode 5 uses this per-separator figure
                    ' instead, so the unit loading line must stay before this one.
                    DrainagePlateVelocityM3S = .VapRateSepM3S * Sqrt(.VapDensKgM3)
                    ' A non-positive FAN would break the division, so a fixed head of 1000 is used
                    ' instead.
                    If FAN > 0 Then
                        VaporizedHeadKgM2 = 766.3 * (DrainagePlateVelocityM3S / FAN) ^ 2
                    Else
                        VaporizedHeadKgM2 = 1000
                    End If

                    'Head loss due to liquid flow down activator                
                    PressDropKgM2 = VaporizedHeadKgM2 + 0.0251 * .LiqRateKgHr / .NoOfSeparators

                Case 6
                    'Original Report
                    'Parameters
                    Dim ReynoldNoDim As Double
                    Dim KEDim As Double

                    'Liquid flow and area based Reynold's No.
                    ReynoldNoDim = .LiqRateSepM3S * 3600 / 0.09574

                    'Lowered angle minimizing velocity kinetic energy percentage based on Area
                    KEDim = .VapRateSepM3S / 0.038 * Sqrt(.VapDensKgM3)

                    'Stainless steel u-freeflow liquid and vapor rates based correlation
                    VaporizedHeadKgM2 = 174.2 * (1 + 0.00206 * ReynoldNoDim + 0.000000654 * ReynoldNoDim * ReynoldNoDim)

                    'UF Config 2 Angle Panel
                    VaporizedHeadKgM2 = VaporizedHeadKgM2 * (KEDim / (1 + 0.3455 * .ActivatorAngle)) ^ 2

                    'Description: Obtain unit pressure drop
                    PressDropKgM2 = VaporizedHeadKgM2 + 0.001196 * ReynoldNoDim * .LiqDensKgM3
            End Select

            ' UFClearLiqHtM divides this result by 1.8683 and multiplies by 249 to get back the
            ' mode 5 drop, so change both factors together.
            UFPressureDropCalcmmHg = PressDropKgM2 * 1.8683 / 249

        End With
    End Function

    ''' <summary>
    ''' The argument is taken as degrees. 30 gives about 0.0162*(18 - 1.5) = 0.267. The result
    ''' reaches zero near 2.4 degrees, where mode 2 of UFPressureDropCalcmmHg divides by it.
    ''' </summary>
    Private Function UFActivatorAngleCoefCalc(dblFanglePercent As Double) As Double
        'From Report's VBA Segment
        UFActivatorAngleCoefCalc = 0.0162 * (36 * Sin(3.1415 * dblFanglePercent / 180) - 1.5)
    End Function

    Public Function DcmAreaM2(DcmDiaM As Double) As Double
        DcmAreaM2 = wclsUConv.Pi * DcmDiaM * DcmDiaM / 4
    End Function

    Private Function UFB1Calc(Angle As Double) As Double
        'Rev 11 Cell K94
        'Input in degrees
        If (Angle <= 15) Then
            UFB1Calc = 4.951
        ElseIf (Angle <= 20) Then
            UFB1Calc = 4.951 - 3.143 * (Angle - 15) / 5
        Else
            UFB1Calc = 1.808 - 0.359 * (Angle - 20) / 10
        End If
    End Function

    Private Function UFB2Calc(Angle As Double) As Double
        'Rev 11 Cell K95
        'Input in degrees
        If (Angle <= 15) Then
            UFB2Calc = 0.0812
        ElseIf (Angle <= 20) Then
            UFB2Calc = 0.0812 - 0.06312999999999999 * (Angle - 15) / 5
        Else
            UFB2Calc = 0.01807 - 0.008339 * (Angle - 20) / 10
        End If
    End Function

    Private Function UFB3Calc(Angle As Double) As Double
        'Rev 11 Cell K96
        'Input in degrees
        If (Angle <= 15) Then
            UFB3Calc = 51.98
        ElseIf (Angle <= 20) Then
            UFB3Calc = 51.98 - 43.221999999999994 * (Angle - 15) / 5
        Else
            UFB3Calc = 8.758 - 4.550999999999999 * (Angle - 20) / 10
        End If
    End Function

    Private Function UFB4Calc(Ctotal As Double, ufFd As Double) As Double
        'Rev 11 Cell K97
        'Input dblCFactor in m/s and dblFlow in USGPM 
        If (Ctotal <= 18) Then
            UFB4Calc = (Ctotal / 18) ^ 0.8543 * (1.392 / (1 + 0.008821 * ufFd + 4.255 / ufFd))
        Else
            UFB4Calc = (Ctotal / 18) ^ 0.5154 * (1.323 / (1 + 0.008158 * ufFd + 2.959 / ufFd))
        End If
    End Function

    Private Function UFB5Calc(Angle As Double) As Double
        'Rev 11 Cell K142
        'Input in degrees
        If (Angle <= 15) Then
            UFB5Calc = 0.2537
        ElseIf (Angle <= 20) Then
            UFB5Calc = 0.2537 + 0.1144 * (Angle - 15) / 5
        Else
            UFB5Calc = 0.3681 + 0.04239999999999999 * (Angle - 20) / 10
        End If
    End Function

    Private Function UFB6Calc(Angle As Double) As Double
        'Rev 11 Cell K143
        'Input in degrees
        If (Angle <= 15) Then
            UFB6Calc = 0.004584
        ElseIf (Angle <= 20) Then
            UFB6Calc = 0.004584 + 0.0003649999999999999 * (Angle - 15) / 5
        Else
            UFB6Calc = 0.004949 - 0.002491 * (Angle - 20) / 10
        End If
    End Function

    Public Function PctEntrainmentFloodVNIFT(Tray As wTray, SpacingM As Double) As Double
        'Rev 11 Cell I685
        'Variables
        With Tray
            Dim dblParFa1 As Double
            Dim dblLiqRateSepM3Hr As Double
            Dim dblVaporRateSepM3S As Double
            Dim dblCFactor As Double
            Dim dblParOX As Double
            Dim dblULMAX As Double

            dblLiqRateSepM3Hr = .LiqRateSepM3S * 3600
            ' Same expression as in PctTurnDownUFCalc and UFPressureDropCalcmmHg; keep them in
            ' step.
            dblVaporRateSepM3S = 0.0775 * Tray.VapRateKgHr / (Tray.NoOfSeparators * Sqrt(Tray.VapDensKgM3 * Tray.DensDiffM))

            ' Zero or negative liquid returns 0 here, before the negative power below would divide
            ' by zero.
            If dblLiqRateSepM3Hr <= 0 Then
                PctEntrainmentFloodVNIFT = 0
                Exit Function
            End If

            dblParFa1 = 55 * (dblLiqRateSepM3Hr / dblVaporRateSepM3S) ^ (-0.62)

            ' At or below 0.2 m the square root argument would be negative, so ParOX is floored at
            ' 0.001. A spacing of 0.55 m gives Sqrt(0.35/0.35) = 1.
            If SpacingM <= 0.2 Then
                dblParOX = 0.001
            Else
                ' MtoInCFac converts metres to inches by division, so spacing is capped at 36 in,
                ' converted back to metres on the next line.
                If SpacingM / wclsUConv.MtoInCFac > 36 Then
                    dblParOX = Sqrt((36 * wclsUConv.MtoInCFac - 0.2) / 0.35)
                Else
                    dblParOX = Sqrt((SpacingM - 0.2) / 0.35)
                End If
            End If
            'Description: Calculates fractional area omitting downcomer areas by determining the maximum velocity at 85% entrainment
            dblULMAX = (dblParFa1 * dblParOX) ^ 0.6172839506172839

            ' Percentage against the 85% entrainment limit: a vapour term equal to dblULMAX gives
            ' 85. The exponent above is 1/1.62.
            dblCFactor = 85 * dblVaporRateSepM3S / dblULMAX

            PctEntrainmentFloodVNIFT = dblCFactor
        End With
    End Function

    Public Function PctEntrainmentFloodDRC(Angle As Double, SpacingIn As Double, CFactor As Double, LiqRateSepGPM As Double) As Double
        'Description: Find the C-Factor at 85% Entrainment Flooding for DRC
        Dim B1 As Double
        Dim B4 As Double
        Dim ParFaX As Double
        Dim UL As Double
        Dim IterErr As Double, IterStep As Double, IterStatus As Short
        Dim IterFncCnt As Short
        Dim IterCnt As Short
        Dim IterMaxX As Double, IterMinX As Double, IterLowX As Double, F1 As Double, F2 As Double
        Dim Dif As Double

        IterFncCnt = 1
        IterErr = 0.01
        IterStep = 0.0001

        IterMinX = CFactor
        IterLowX = 0.0001
        IterMaxX = 500

        ' IterMinX starts at CFactor, so the first pass uses the actual liquid rate. Each pass
        ' scales the liquid rate by the trial C-factor over CFactor. The loop stops when Iterate
        ' returns a positive status or after 50 passes, and the last computed value is kept either
        ' way.
        For IterCnt = 1 To 50

            UL = LiqRateSepGPM * IterMinX / CFactor
            ' Spacing above 36 in is capped at 36.
            If SpacingIn < 36 Then
                ParFaX = UFB4Calc(SpacingIn, UL)
            Else
                ParFaX = UFB4Calc(36, UL)
            End If
            B1 = UFB1Calc(Angle)
            B1 = B1 / (1 + UFB2Calc(Angle) * UL + UFB3Calc(Angle) / UL)

            'Use in WxPrj, Rev 8
            B4 = UFB1Calc(30)
            B4 = B4 / (1 + UFB2Calc(30) * UL + UFB3Calc(30) / UL)


            ' B4 is the same expression evaluated at 30 degrees. At Angle = 30 the ratio is 1 and
            ' B1 reduces to ParFaX; other angles scale relative to that reference.
            B1 = ParFaX * B1 / B4

            ' The first pass only seeds IterMinX with the computed value; Iterate is first called
            ' on the second pass.
            If IterCnt = 1 Then
                IterMinX = B1
            Else
                Dif = B1 - IterMinX

                IterStatus = wclsTrayFunc.Iterate(IterMinX, Dif, IterErr, IterStep, IterLowX, IterMaxX, IterFncCnt, F1, F2)

                If IterStatus > 0 Then Exit For
            End If

        Next IterCnt
        'Check to see if it reaches 85% entrainment flooding
        PctEntrainmentFloodDRC = 85 * CFactor / B1
    End Function

    ''' <summary>
    ''' Unlike the other entrainment functions this scales by 100, not 85, and does not seed
    ''' IterMinX on the first pass. The residual compares 1 - B1/IterMinX with IterMinX.
    ''' </summary>
    Public Function PctEntrainmentFloodLowLiquid(CFactor As Double, LiqRateSepGPM As Double) As Double
        Dim B1 As Double
        Dim ParFaX As Double
        Dim UL As Double
        Dim IterErr As Double, IterStep As Double, IterStatus As Short
        Dim IterFncCnt As Short
        Dim IterCnt As Short
        Dim IterMaxX As Double, IterMinX As Double, IterLowX As Double, F1 As Double, F2 As Double
        Dim Dif As Double

        IterFncCnt = 1
        IterErr = 0.01
        IterStep = 0.0001

        IterMinX = CFactor
        IterLowX = 0.0001
        IterMaxX = 500

        For IterCnt = 1 To 50

            UL = LiqRateSepGPM * IterMinX / CFactor

            'Rev 8 updates
            B1 = 1.306 / (1 - 0.001288 * UL + 0.1887 / UL)

            ParFaX = 1 - (B1 / IterMinX)

            Dif = ParFaX - IterMinX

            IterStatus = wclsTrayFunc.Iterate(IterMinX, Dif, IterErr, IterStep, IterLowX, IterMaxX, IterFncCnt, F1, F2)

            If IterStatus > 0 Then Exit For
        Next IterCnt
        'Check to see if it reaches 85% entrainment flooding
        PctEntrainmentFloodLowLiquid = 100 * CFactor / B1
    End Function

    Public Function PctEntrainmentFloodVNIFTMod(Angle As Double, SpacingIn As Double, CFactor As Double, LiqRateSepGPM As Double) As Double
        'Calculates fraction of downcomer omitted from tray area
        'Cell I686

        Dim ParOX, ParFaX, UL As Double
        Dim ParFa1, ParFa2 As Double
        Dim Iter, IterErr As Double, IterStep As Double, IterStatus As Short
        Dim IterFncCnt As Short
        Dim IterCnt As Short
        Dim IterMaxX As Double, IterMinX As Double, IterLowX As Double, F1 As Double, F2 As Double
        Dim Dif As Double

        IterFncCnt = 1
        IterErr = 0.01
        IterStep = 0.0001

        IterMinX = CFactor
        IterLowX = 0.0001
        IterMaxX = 500

        ParOX = SpacingIn
        If SpacingIn > 36 Then ParOX = 36

        For IterCnt = 1 To 50

            UL = LiqRateSepGPM * IterMinX / CFactor
            ' ParFaX does not change during the iteration. At 18 in the base is 1, so ParFaX = 1;
            ' the exponent there is 0.676.
            ParFaX = (ParOX / 18) ^ (0.0007 * ParOX ^ 2 - 0.0417 * ParOX + 1.2)
            ParFa1 = (UL - 36.08 + 0.618 * Angle) / (46.53 + 2.159 * Angle)
            ParFa2 = -ParFa1 * ParFa1
            ' Iter first holds the exponent for the angle term, then the trial C-factor; its last
            ' value gives the result.
            Iter = -0.0766 * Angle
            ParFa1 = 0.481 - 0.61 * Exp(Iter) + 0.595 * Exp(ParFa2)
            Iter = ParFaX * ParFa1

            If IterCnt = 1 Then
                IterMinX = Iter
            Else
                Dif = Iter - IterMinX

                IterStatus = wclsTrayFunc.Iterate(IterMinX, Dif, IterErr, IterStep, IterLowX, IterMaxX, IterFncCnt, F1, F2)

                If IterStatus > 0 Then Exit For
            End If
        Next IterCnt

        'Check to see if it reaches 85% entrainment flooding
        PctEntrainmentFloodVNIFTMod = 85 * CFactor / Iter
    End Function

    Public Function PctEntrainmentFloodUF2(Angle As Double, SpacingIn As Double, CFactor As Double, LiqRateSepGPM As Double) As Double
        Dim ParFaX As Double
        Dim ParFa1 As Double
        Dim UL, ParFaA As Double

        'Rev 11 Cell H697

        Dim IterErr As Double, IterStep As Double, IterStatus As Short
        Dim IterFncCnt As Short
        Dim IterCnt As Short
        Dim IterMaxX As Double, IterMinX As Double, IterLowX As Double, F1 As Double, F2 As Double
        Dim Dif As Double

        IterFncCnt = 1
        IterErr = 0.01
        IterStep = 0.0001

        IterMinX = CFactor
        IterLowX = 0.0001
        IterMaxX = 500

        For IterCnt = 1 To 50

            UL = LiqRateSepGPM * IterMinX / CFactor
            If SpacingIn < 36 Then
                ' A spacing of 18 in gives 1, and the 36 in cap gives 2^0.8226 = 1.77.
                ParFaX = (SpacingIn / 18) ^ 0.8226
            Else
                ParFaX = (36 / 18) ^ 0.8226
            End If

            ParFa1 = 1.109 / (1 + 0.003508 * UL + 0.9851 / UL)
            ' The angle factor is 0.0176*Angle + 0.479, about 1.007 at 30 degrees.
            ParFaA = ParFaX * ParFa1 * (0.0176 * Angle + 0.479)

            If IterCnt = 1 Then
                IterMinX = ParFaA
            Else
                Dif = ParFaA - IterMinX

                IterStatus = wclsTrayFunc.Iterate(IterMinX, Dif, IterErr, IterStep, IterLowX, IterMaxX, IterFncCnt, F1, F2)

                If IterStatus > 0 Then Exit For
            End If
        Next IterCnt

        'Check to see if it reaches 85% entrainment flooding
        PctEntrainmentFloodUF2 = 85 * CFactor / ParFaA
    End Function

    ''' <summary>
    ''' At 30 degrees B5 = 0.4105 and B6 = 0.002458, so 100 gpm gives 0.4105/1.2458 = 0.330.
    ''' </summary>
    Public Function CsWeep(Angle As Double, LiqRateSepGPM As Double) As Double
        'Rev 11 Cell I698                

        Dim B5, B6 As Double

        'Rev 11 Cell K142, 143
        B5 = UFB5Calc(Angle)
        B6 = UFB6Calc(Angle)

        'Rev 11 Cell I698
        CsWeep = B5 / (1 + B6 * LiqRateSepGPM)
    End Function

    ''' <summary>
    ''' Iterates the CsWeep expression with the liquid rate scaled by the trial C-factor. A CFactor
    ''' equal to the converged value gives 100.
    ''' </summary>
    Public Function PctWeep(Angle As Double, CFactor As Double, LiqRateSepGPM As Double) As Double
        'Description: Determine the weeping value at Separator Calc Rev 8

        Dim B4, B5, PctMaxArea As Double
        Dim IterErr As Double, IterStep As Double, IterStatus As Short
        Dim IterFncCnt As Short
        Dim IterCnt As Short
        Dim IterMaxX As Double, IterMinX As Double, IterLowX As Double, F1 As Double, F2 As Double
        Dim Dif As Double

        IterFncCnt = 1
        IterErr = 0.01
        IterStep = 0.0001

        IterMinX = CFactor
        IterLowX = 0.0001
        IterMaxX = 500

        For IterCnt = 1 To 50

            PctMaxArea = LiqRateSepGPM * IterMinX / CFactor

            'Rev 11 Cell K142
            B4 = UFB5Calc(Angle)

            'Rev 11 Cell K143
            B5 = UFB6Calc(Angle)

            'Rev 11 Cell I698
            B4 = B4 / (1 + B5 * PctMaxArea)

            Dif = B4 - IterMinX

            IterStatus = wclsTrayFunc.Iterate(IterMinX, Dif, IterErr, IterStep, IterLowX, IterMaxX, IterFncCnt, F1, F2)

            If IterStatus > 0 Then Exit For

        Next IterCnt

        PctWeep = 100 * B4 / CFactor
    End Function

    ''' <summary>
    ''' Zero liquid makes 0.3058/ParFaX infinite, so B4 and the result are 0.
    ''' </summary>
    Public Function PctWeepLowLiquid(CFactor As Double, LiqRateSepGPM As Double) As Double
        'Low Range of liquid loading which affects weeping
        'Calculate for lower liquid rate in gal/min and m/s (clear liquid velocit)
        'Where the area in which the liquid flows through is independent of the actual liquid rate
        'Unbubbled velocity
        'No bubbling at the particular time
        'Segment of calculation in Cell H697, Rev 11

        Dim B4, ParFaX As Double
        Dim IterErr As Double, IterStep As Double, IterStatus As Short
        Dim IterFncCnt As Short
        Dim IterCnt As Short
        Dim IterMaxX As Double, IterMinX As Double, IterLowX As Double, F1 As Double, F2 As Double
        Dim Dif As Double

        IterFncCnt = 1
        IterErr = 0.01
        IterStep = 0.0001

        IterMinX = CFactor
        IterLowX = 0.0001
        IterMaxX = 500

        For IterCnt = 1 To 50

            ParFaX = LiqRateSepGPM * IterMinX / CFactor

            'Rev 11 Cell H697
            B4 = 0.4632 / (1 + 0.3058 / ParFaX)

            Dif = B4 - IterMinX

            IterStatus = wclsTrayFunc.Iterate(IterMinX, Dif, IterErr, IterStep, IterLowX, IterMaxX, IterFncCnt, F1, F2)

            If IterStatus > 0 Then Exit For
        Next IterCnt

        'Check to see if it reaches end of weeping
        'Cell H698 Formula
        PctWeepLowLiquid = 100 * B4 / CFactor
    End Function

    Public Function DCClMaxM(LiqLoadSepM3Hr As Double, DcmDiaM As Double) As Double
        ' A rate of 847.44 m3/h gives (0.05097)^(1/3) = 0.371 m.
        DCClMaxM = (0.0509683995922528 * (LiqLoadSepM3Hr / 847.44) ^ 2) ^ (1 / 3)
    End Function

    Public Function SeparatorAreaFt2(SeparatorDiaIn As Double) As Double
        'Rev 11 of SepPack
        'Cell E657        
        Dim wrkDbl As Double

        ' A 12 in diameter gives Pi/4 = 0.785 ft2.
        wrkDbl = SeparatorDiaIn / 12
        SeparatorAreaFt2 = wclsUConv.Pi * wrkDbl * wrkDbl / 4

    End Function

    Public Function LiqHeadZone1In(DcmDiaM As Double, LiqRateGPM As Double) As Double
        ''Calculate for Zone 1            
        'Rev 11 Cell Q735
        Dim B12 As Double
        Dim DcmDiaIn As Double
        Dim B43 As Double

        DcmDiaIn = DcmDiaM / wclsUConv.MtoInCFac
        ' B12 runs linearly from 2.901 at 1 in to 3.045 at 30 in and extrapolates outside that
        ' range. The exponent below is 1/1.42.
        B12 = 2.901 + 0.14400000000000013 * (DcmDiaIn - 1) / (30 - 1)

        'Description: Calculates Head at Zone 1
        B43 = (60 * LiqRateGPM / (206.2 * B12 * DcmDiaIn)) ^ 0.7042253521126761

        LiqHeadZone1In = B43
    End Function

    Public Function LiqHeadZone2In(DcmDiaM As Double, LiqRateGPM As Double) As Double
        'Rev 11 New Formulas        
        'Rev 11 Cell Aj750
        Dim B43, DcmDiaIn As Double

        DcmDiaIn = DcmDiaM / wclsUConv.MtoInCFac

        'Description: Calculates Head at Zone 2
        B43 = (60 * LiqRateGPM / (169.5 * DcmDiaIn * DcmDiaIn)) ^ 2

        LiqHeadZone2In = B43

    End Function

    Public Function LiqHeadZone3In(DcmDiaM As Double, LiqRateGPM As Double) As Double
        'Rev 11 New Formulas
        'Rev 11 Cell S751
        Dim ParZ, B43, DcmDiaIn As Double


        DcmDiaIn = DcmDiaM / wclsUConv.MtoInCFac

        ' 10^2.301 is about 200, so a 1 in diameter gives ParZ of about 200. The exponent below is
        ' 1/0.139, so the head is very sensitive to flow.
        ParZ = 10 ^ (2.301 + 0.3155 * Log10(DcmDiaIn))

        'Description: Calculates Head at Zone 3
        'Rev 11 Calc Cell S753
        B43 = (60 * LiqRateGPM / (ParZ * DcmDiaIn * DcmDiaIn)) ^ 7.194244604316546

        LiqHeadZone3In = B43

    End Function

    ''' <summary>
    ''' 150 gpm per separator is the 85% limit; 75 gpm gives 42.5.
    ''' </summary>
    Public Function PctDCFloodUF(LiqRateSepGPM As Double) As Double
        'Rev 11 Cell, Q826
        'Description: Calculate the 85% flooding limits of downcomer area        
        PctDCFloodUF = 85 * LiqRateSepGPM / 150
    End Function


End Class
