' Estimates how close one tray panel's vapor load is to flood and what share of liquid is
' entrained, using three correlations that follow the same shape. Each method picks total or
' panel-only vapor load and builds a capacity velocity from a product of correction factors. It
' then repeats that product with the weir liquid load scaled by sngVest, and hands the mismatch to
' the shared TrayFunc instance until it reports convergence or fifty corrections pass. The
' converged sngVest gives the flood percentage, and the first-pass capacity velocity anchors the
' entrainment formula. Results go into the panel result record passed by reference, and the
' Boolean return tells whether the iteration converged.
#Region " Imports "

Imports KGTrayObjects
Imports AlleRio

#End Region

Public Class TrayEntrainmentCalculator

    ''' <summary>
    ''' Shared by all three methods. Only its Iterate call is used here, to move sngVest between
    ''' passes.
    ''' </summary>
    Private m_TF As New TrayFunc

#Region "FRI-112"

    ''' <summary>
    ''' Applies the FRI-112 correlation and writes pctFldFRI112 and pctEntrainmentFRI112 on success.
    ''' If it fails to converge, it writes 0 flood, leaves entrainment as it was and returns False.
    ''' </summary>
    Friend Function CalculateFri112Entrainment(ByVal twTray As wTray, ByVal twPnl As Panel, ByRef twPnlRes As wPnlRes, _
                             Optional ByVal bCaclOptFldr As Boolean = False) As Boolean

        ' Successful flood calculation indicated by RETURN code = True.

        Dim sngVapLoadPnl As Double
        ' The chosen load drives both the flood ratio and the entrainment velocity below.
        If bCaclOptFldr = True Then
            sngVapLoadPnl = twPnlRes.VapLoadPnlOnlyCFS             ' User wants net load
        Else
            sngVapLoadPnl = twPnlRes.VapLoadCFS                    ' User wants total load
        End If

        ' Superficial vapor velocity over the corrected active area, compared against sngA_Star in
        ' the entrainment step.
        Dim sngVapLoadPnlACFS As Double = sngVapLoadPnl / twPnl.CorrectedActiveAreaSqFt


        ' Stays True unless the fifty-pass limit is reached, and doubles as the return value.
        Dim bFlooded As Boolean = True
        Dim iError As Short = 1
        Dim sngError1 As Double = 0.01
        Dim sngError2 As Double = 0.00001
        ' Starts at 1 so the first pass uses the unscaled weir liquid load.
        Dim sngVest As Double = 1.0
        Dim sngErrMin As Double = 0.05
        Dim sngErrMax As Double = 200.0

        Dim sng112_Rho0 As Double
        Dim sng112_RhoEq As Double
        Dim sng112_Fc As Double
        Dim sng112_Fh As Double ' Coefficient to correct for the hole diameter
        Dim sng112_Fs As Double ' Coefficient to correct for the tray spacing
        Dim sng112_Fa As Double
        Dim sng112_R As Double

        Dim sngVsF As Double
        Dim sngA_Star As Double
        Dim sngVsFCalcAct As Double
        Dim sngLoadIWD As Double
        Dim iLoop As Short
        Dim tCorrectedError As Double, tNewFlow As Double, sngError As Double
        Dim TopVapFlowCFSiActFree As Double

        With twTray

            sng112_Rho0 = 0.522
            sng112_RhoEq = .VapDensFact ^ 0.04
            ' Caps the density term: VapDensFact 0.01 gives 0.01^0.04 ≈ 0.832 and is kept, while
            ' values above about 0.017 are clipped to 0.85.
            If sng112_RhoEq > 0.85 Then sng112_RhoEq = 0.85

            ' Equals 1 at 24 in spacing (0.20412 × √24 ≈ 1.000) and grows with the square root of
            ' spacing.
            sng112_Fs = 0.20412 * Math.Sqrt(twPnl.SpacingAboveIn)

            ' Shifted area counts at half weight: free 3, shifted 2 and active 10 sq ft give √0.4
            ' ≈ 0.632.
            sng112_R = Math.Sqrt((twPnl.FreeAreaSqFt + 0.5 * twPnl.ShiftedAreaSqFt) / twPnl.CorrectedActiveAreaSqFt)

            ' About 1 for a 0.5 in hole (0.8425 × e^(0.12/0.7) ≈ 1.000), and larger for smaller
            ' holes.
            sng112_Fh = 0.8425 * Math.Exp(0.12 / (.HoleDiaIn + 0.2))

            ' Used only by the high-load factor Fa inside the loop.
            TopVapFlowCFSiActFree = twPnl.DcmOutTopNetAreaSqFt * twPnlRes.rtDcmVapFlow

            iLoop = 0
            Do
                ' Error reflects per unit values.

                sngLoadIWD = sngVest * twPnlRes.LoadInWeirWithoutBypass
                ' Recomputed each pass because it depends on the scaled weir load. Open area
                ' enters here without the /100 that the FRI-138 methods apply.
                sng112_Fc = 1.0 - 1.0 / Math.Exp(twPnl.pctOpenArea ^ 0.25 * (sngLoadIWD + 0.25) ^ 0.21)

                sng112_Fa = 1.0
                ' Fa drops below 1 only above a scaled weir load of 4.
                If sngLoadIWD > 4.0 Then
                    sng112_Fa = Math.Exp(-0.32 * (TopVapFlowCFSiActFree / (twPnl.FreeAreaSqFt + TopVapFlowCFSiActFree)) ^ (-0.2) * (1.0 - 4.0 / sngLoadIWD) ^ 1.44)
                End If

                sngVsF = sng112_Rho0 * sng112_RhoEq * sng112_Fs * sng112_R * sng112_Fh * sng112_Fc * sng112_Fa

                sngVsFCalcAct = sngVsF * twPnl.CorrectedActiveAreaSqFt

                ' On the first pass, the ratio of capacity to actual load becomes the starting
                ' guess, and the capacity velocity at the unscaled load is frozen as sngA_Star.
                ' With constant liquid there is no iteration.
                If (iLoop = 0) Then
                    sngVest = sngVsFCalcAct / sngVapLoadPnl
                    sngA_Star = sngVsF
                    If .isConstLiq Then Exit Do
                Else
                    ' Correct the chosen value of "Vest" until convergence for error < 1% occurs.

                    tCorrectedError = sngVest - sngVsFCalcAct / sngVapLoadPnl

                    ' Nothing else in the loop changes sngVest after the first pass, so this call
                    ' must move it. A positive result ends the loop as converged.
                    If m_TF.Iterate(sngVest, tCorrectedError, sngError1, sngError2, sngErrMin, sngErrMax, iError, tNewFlow, sngError) > 0 Then
                        Exit Do
                    End If

                    ' Reached on the fiftieth correction without convergence.
                    If iLoop = 50 Then
                        ' The assumed iterative loop variable (Vest) could not change enough to meet 
                        ' the convergence critera.
                        twPnlRes.pctFldFRI112 = 0.0
                        bFlooded = False
                        Exit Do
                    End If

                End If

                iLoop = iLoop + 1S

            Loop While iLoop <= 50


            If bFlooded = True Then

                ' With sngVest 0.8 and SystemFactor 1, the result is 125 % of flood.
                twPnlRes.pctFldFRI112 = 100.0 / sngVest / .SystemFactor

                '----------- Entrainment calcs ---------------

                Dim hpHRratio As Double
                hpHRratio = 3600.0 * sngVsFCalcAct * Math.Sqrt(.VapDensLbFt3 * .DensDiffLbFt3)

                Dim LiqLoadWithoutMSD As Double
                Dim LiqLoadWithoutMSDGPM As Double
                LiqLoadWithoutMSDGPM = twPnlRes.LiqRateWithoutMSDGPM
                LiqLoadWithoutMSD = (LiqLoadWithoutMSDGPM / 7.4805) * .LiqDensLbFt3 * 60.0

                Dim sngA As Double
                Dim sngC As Double
                Dim sngD As Double
                Dim sngE As Double

                sngA = 1.0
                sngC = .VapDensFact ^ (-0.2)
                sngD = 1.0 / (31.0 + 31.0 * twPnlRes.LoadInWeirWithoutBypass ^ 0.2)
                ' Dividing by sngD multiplies by (31 + 31·L^0.2), so this matches the FRI-138
                ' exponent before its ln 10 factor. For example, VapDensFact 1, weir load 1 and a
                ' velocity 0.05 below sngA_Star give -0.05 × 62 = -3.1.
                sngE = ((sngVapLoadPnlACFS - sngA_Star) / sngA / sngC / sngD)

                ' Only the upper side is capped, so velocities above sngA_Star can give
                ' entrainment over 100 %. At equality the result is 100 % divided by SystemFactor.
                If sngE > 10.0 Then sngE = 10.0
                ' With E = -3.1, 10^E ≈ 0.00079, which is then scaled by sngA_Star over the actual
                ' velocity.
                twPnlRes.pctEntrainmentFRI112 = 100.0 * (10.0 ^ sngE * sngA_Star / sngVapLoadPnlACFS) / .SystemFactor

            End If

        End With

        CalculateFri112Entrainment = bFlooded

    End Function

#End Region

#Region "FRI-138"

    ''' <summary>
    ''' Follows the same flow as the FRI-112 method with different factors, and writes pctFldFRI138
    ''' and pctEntrainmentFRI138.
    ''' </summary>
    Friend Function CalculateFri138Entrainment(ByVal twTray As wTray, ByVal twPnl As Panel, ByRef twPnlRes As wPnlRes, _
                             Optional ByVal bCaclOptFldr As Boolean = False) As Boolean

        ' Successful flood calculation indicated by RETURN code = True.

        Dim sngVapLoadPnl As Double
        If bCaclOptFldr = True Then
            sngVapLoadPnl = twPnlRes.VapLoadPnlOnlyCFS             ' User wants net load
        Else
            sngVapLoadPnl = twPnlRes.VapLoadCFS                    ' User wants total load
        End If

        Dim sngVapLoadPnlACFS As Double = sngVapLoadPnl / twPnl.CorrectedActiveAreaSqFt

        Dim sng138_Fr As Double
        Dim sng138_RhoEq As Double
        Dim sng138_Fs As Double
        Dim sng138_R2 As Double
        Dim sng138_Fh As Double
        Dim sng138_Fc As Double
        Dim sng138_Fa As Double
        ' Held at zero, so every (1 - sngFraction) term leaves its factor unchanged.
        Dim sngFraction As Double = 0.0

        Dim bFlooded As Boolean = True

        Dim iError As Short = 1
        Dim sngError1 As Double = 0.01
        Dim sngError2 As Double = 0.00001

        Dim sngVest As Double = 1.0
        Dim sngErrMin As Double = 0.05
        Dim sngErrMax As Double = 200.0

        Dim sngVsF As Double
        Dim sngA_Star As Double
        Dim sngVsFCalcAct As Double
        Dim sngLoadIWD As Double
        Dim iLoop As Short
        Dim tCorrectedError As Double, tNewFlow As Double, sngError As Double

        With twTray

            sng138_Fr = 0.9 * (1.0 - sngFraction)
            sng138_RhoEq = .VapDensFact ^ 0.04
            If sng138_RhoEq > 0.85 Then sng138_RhoEq = 0.85
            ' At 24 in spacing this gives e^(-0.458) ≈ 0.632, and it approaches 1 as spacing
            ' grows.
            sng138_Fs = Math.Exp(-11.0 / twPnl.SpacingAboveIn)
            sng138_R2 = Math.Sqrt((twPnl.FreeAreaSqFt + 0.5 * twPnl.ShiftedAreaSqFt) / twPnl.CorrectedActiveAreaSqFt)

            iLoop = 0
            Do
                ' Error reflects per unit values.

                sngLoadIWD = sngVest * twPnlRes.LoadInWeirWithoutBypass

                ' Unlike FRI-112, the hole term depends on the scaled liquid load, so it is
                ' recomputed each pass.
                sng138_Fh = Math.Exp(0.68 / (.HoleDiaIn + 0.73 + 0.24 * sngLoadIWD ^ 0.77))

                ' Converts open area percent to a fraction before applying the power.
                sng138_Fc = 1.0 - 1.0 / Math.Exp((twPnl.pctOpenArea * (1.0 - sngFraction) / 100.0) ^ 0.23 * (sngLoadIWD + 0.25) ^ 0.2)

                sng138_Fa = 1.0
                ' The threshold scales with spacing: 24 in gives 4. A scaled load of 8 then gives
                ' (1 - 0.5)^2 = 0.25 and Fa = e^(-0.15) ≈ 0.861.
                If sngLoadIWD > twPnl.SpacingAboveIn / 6.0 Then
                    sng138_Fa = Math.Exp(-0.6 * (1.0 - twPnl.SpacingAboveIn / 6.0 / sngLoadIWD) ^ 2.0)
                End If

                sngVsF = sng138_Fr * sng138_RhoEq * sng138_Fs * sng138_R2 * sng138_Fh * sng138_Fc * sng138_Fa

                sngVsFCalcAct = sngVsF * twPnl.CorrectedActiveAreaSqFt

                ' Same first-pass handling as FRI-112: starting guess, frozen sngA_Star, and early
                ' exit for constant liquid.
                If iLoop = 0 Then
                    sngVest = sngVsFCalcAct / sngVapLoadPnl
                    sngA_Star = sngVsF
                    If .isConstLiq Then Exit Do
                Else
                    ' Correct the chosen value of "Vest" until convergence for error < 1% occurs.

                    tCorrectedError = sngVest - sngVsFCalcAct / sngVapLoadPnl

                    ' A positive result means converged. This call is the only thing that changes
                    ' sngVest between passes.
                    If m_TF.Iterate(sngVest, tCorrectedError, sngError1, sngError2, sngErrMin, sngErrMax, iError, tNewFlow, sngError) > 0 Then
                        Exit Do
                    End If

                    If iLoop = 50 Then
                        ' The assumed iterative loop variable (Vest) could not change enough to meet 
                        ' the convergence critera.

                        twPnlRes.pctFldFRI138 = 0.0
                        bFlooded = False
                        Exit Do
                    End If
                End If

                iLoop = iLoop + 1S

            Loop While iLoop <= 50


            If bFlooded = True Then

                ' The flood percentage comes from the converged scale factor, as in FRI-112.
                twPnlRes.pctFldFRI138 = 100.0 / sngVest / .SystemFactor

                '----------- Entrainment calcs ---------------

                Dim sngSlope As Double
                Dim sngExponent As Double
                Dim sngEntrainment As Double

                sngSlope = .VapDensFact ^ (-0.2) / (31.0 + 31.0 * twPnlRes.LoadInWeirWithoutBypass ^ 0.2)
                ' Multiplying by ln 10 lets Exp below compute 10 raised to the same ratio the
                ' FRI-112 method uses.
                sngExponent = (sngVapLoadPnlACFS - sngA_Star) / sngSlope * Math.Log(10.0)

                ' The floor keeps Exp from shrinking toward zero for velocities far below
                ' sngA_Star.
                If sngExponent < -80.0 Then sngExponent = -80.0
                ' At or below sngA_Star: sngA_Star 0.4, velocity 0.3 and slope 0.05 give an
                ' exponent ≈ -4.605 and Exp ≈ 0.01. Times 0.4/0.3, that is 1.33 %.
                If sngExponent <= 0.0 Then
                    sngEntrainment = Math.Exp(sngExponent)
                    sngEntrainment = sngA_Star / sngVapLoadPnlACFS * sngEntrainment
                Else
                    ' Any velocity above sngA_Star is reported as full entrainment, 100 % before
                    ' the system factor.
                    sngEntrainment = 1.0
                End If

                twPnlRes.pctEntrainmentFRI138 = 100.0 * sngEntrainment / .SystemFactor

            End If

        End With

        CalculateFri138Entrainment = bFlooded

    End Function

#End Region

#Region "FRI-138, rise correction"

    ''' <summary>
    ''' A FRI-138 variant that takes the hole term from the panel hydraulic diameter and scales
    ''' capacity by net rise. It writes the same pctFldFRI138 and pctEntrainmentFRI138 fields, so
    ''' whichever FRI-138 method runs last sets them.
    ''' </summary>
    Friend Function CalculateFri138RiseEntrainment(ByVal twTray As wTray, ByVal twPnl As Panel, ByRef twPnlRes As wPnlRes, _
                               Optional ByVal bCaclOptFldr As Boolean = False) As Boolean
        ' Successful flood calculation indicated by RETURN code = True.

        Dim sngVapLoadPnl As Double
        If bCaclOptFldr = True Then
            sngVapLoadPnl = twPnlRes.VapLoadPnlOnlyCFS             ' User wants net load
        Else
            sngVapLoadPnl = twPnlRes.VapLoadCFS                    ' User wants total load
        End If

        Dim sngVapLoadPnlACFS As Double = sngVapLoadPnl / twPnl.CorrectedActiveAreaSqFt

        Dim sng138_Fr As Double
        Dim sng138_RhoEq As Double
        Dim sng138_Fs As Double
        Dim sng138_R2 As Double
        Dim sng138_Fh As Double
        Dim sng138_Fc As Double
        Dim sng138_Fa As Double
        Dim sngFraction As Double = 0.0

        Dim bFlooded As Boolean = True
        Dim iError As Short = 1
        Dim sngError1 As Double = 0.01
        Dim sngError2 As Double = 0.00001
        Dim sngVest As Double = 1.0
        ' Passed in the same argument positions, with the same values, as sngErrMin and sngErrMax
        ' in the other two methods.
        Dim sngToler As Double = 0.05
        Dim sngMinError As Double = 200.0

        Dim sngVsF As Double
        Dim sngA_Star As Double
        Dim sngVsFCalcAct As Double
        Dim sngLoadIWD As Double
        Dim iLoop As Short
        Dim tCorrectedError As Double, tNewFlow As Double, sngError As Double

        With twTray

            sng138_Fr = 0.9 * (1.0 - sngFraction)
            sng138_RhoEq = .VapDensFact ^ 0.04
            If sng138_RhoEq > 0.85 Then sng138_RhoEq = 0.85
            sng138_Fs = Math.Exp(-11.0 / twPnl.SpacingAboveIn)
            sng138_R2 = Math.Sqrt((twPnl.FreeAreaSqFt + 0.5 * twPnl.ShiftedAreaSqFt) / twPnl.CorrectedActiveAreaSqFt)

            iLoop = 0
            Do
                ' Error reflects per unit values.

                sngLoadIWD = sngVest * twPnlRes.LoadInWeirWithoutBypass

                ' Hydraulic diameter replaces the tray hole diameter used by the plain FRI-138
                ' method.
                sng138_Fh = Math.Exp(0.68 / (twPnl.HydrDiaIn + 0.73 + 0.24 * sngLoadIWD ^ 0.77))

                sng138_Fc = 1.0 - 1.0 / Math.Exp((twPnl.pctOpenArea * (1.0 - sngFraction) / 100.0) ^ 0.23 * (sngLoadIWD + 0.25) ^ 0.2)

                sng138_Fa = 1.0
                If sngLoadIWD > twPnl.SpacingAboveIn / 6.0 Then
                    sng138_Fa = Math.Exp(-0.6 * (1.0 - twPnl.SpacingAboveIn / 6.0 / sngLoadIWD) ^ 2.0)
                End If

                sngVsF = sng138_Fr * sng138_RhoEq * sng138_Fs * sng138_R2 * sng138_Fh * sng138_Fc * sng138_Fa

                ' Correct for the net rise relative to the hydraulic diameter.
                sngVsF = 1.08 * (.NetRiseIn / twPnl.HydrDiaIn) ^ 0.1 * sngVsF

                ' Uses the rise-corrected velocity. A net rise equal to the hydraulic diameter
                ' multiplies capacity by 1.08.
                sngVsFCalcAct = sngVsF * twPnl.CorrectedActiveAreaSqFt

                ' sngA_Star keeps the rise-corrected velocity, so the entrainment step also
                ' reflects the correction.
                If (iLoop = 0) Then
                    sngVest = sngVsFCalcAct / sngVapLoadPnl
                    sngA_Star = sngVsF
                    tCorrectedError = 100.0 / sngVest / .SystemFactor
                    If .isConstLiq Then Exit Do
                Else
                    ' Correct the chosen value of "Vest" until convergence for error < 1% occurs.

                    tCorrectedError = sngVest - sngVsFCalcAct / sngVapLoadPnl

                    ' Same convergence test as the other methods. This call alone moves sngVest
                    ' after the first pass.
                    If m_TF.Iterate(sngVest, tCorrectedError, sngError1, sngError2, sngToler, sngMinError, iError, tNewFlow, sngError) > 0 Then
                        Exit Do
                    End If

                    If iLoop = 50 Then
                        ' The assumed iterative loop variable (Vest) could not change enough to meet 
                        ' the convergence critera.
                        twPnlRes.pctFldFRI138 = 0.0
                        bFlooded = False
                        Exit Do
                    End If
                End If

                iLoop = iLoop + 1S

            Loop While iLoop <= 50

            If bFlooded = True Then

                ' Computed as in the plain FRI-138 method, from the rise-corrected sngVest.
                twPnlRes.pctFldFRI138 = 100.0 / sngVest / .SystemFactor

                '----------- Entrainment calcs ---------------

                Dim sngSlope As Double
                Dim sngExponent As Double
                Dim sngEntrainment As Double

                sngSlope = .VapDensFact ^ (-0.2) / (31.0 + 31.0 * twPnlRes.LoadInWeirWithoutBypass ^ 0.2)
                ' Identical to the plain FRI-138 entrainment, but fed the rise-corrected
                ' sngA_Star.
                sngExponent = (sngVapLoadPnlACFS - sngA_Star) / sngSlope * Math.Log(10.0)

                If sngExponent < -80.0 Then sngExponent = -80.0
                If sngExponent <= 0.0 Then
                    sngEntrainment = Math.Exp(sngExponent)
                    sngEntrainment = sngA_Star / sngVapLoadPnlACFS * sngEntrainment
                Else
                    sngEntrainment = 1.0
                End If

                twPnlRes.pctEntrainmentFRI138 = 100.0 * sngEntrainment / .SystemFactor

            End If

        End With

        CalculateFri138RiseEntrainment = bFlooded

    End Function

#End Region

End Class
