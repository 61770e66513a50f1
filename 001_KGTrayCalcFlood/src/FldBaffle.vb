' Computes flooding percentages for baffle trays by two correlations, and for dualflow trays a
' flooding percentage plus spray height, contact times and efficiency values, writing every result
' into the wPnlRes passed in. Each routine reads fluid rates and densities from wTray and geometry
' from Panel. Both baffle routines search for a load multiplier with TrayFunc.Iterate, stop after
' 51 passes and fall back to a fixed multiplier if no root is found. Every flooding result is
' divided by Tray.SystemFactor. DualflowCalc reads PnlRes.PDropInStd, so that value must already
' be set when it runs.
Option Explicit On

Imports AlleRio
Imports KGTrayObjects

Public Class FldBaffle

    ''' <summary>
    ''' Shared by both baffle routines for the tower circle area and the iterative root search.
    ''' </summary>
    Dim TrayFunc As New TrayFunc

#Region "Baffle Flooding Calculations"
    ''' <summary>pg 13-15.  Baffle flooding due to vapor
    ''' and liquid rate due to premature loading</summary>
    ''' <param name="Pnl"></param>
    ''' <remarks></remarks>
    Friend Sub ComputeFldBaffleTR76(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes)
        Dim C4 As Double
        Dim C5 As Double
        Dim C6 As Double
        Dim pctOpenArea As Double
        Dim C7 As Double
        Dim C8 As Double
        Dim C9 As Double
        Dim C10 As Double
        Dim C11 As Double
        Dim C12 As Double
        Dim C13 As Double
        Dim Frc As Double
        Dim VpLoadPct As Double
        Dim Iter As Short
        Dim FuncX As Double
        Dim Err As Double

        ' Valve type 43 uses the panel's corrected open area; every other type uses the
        ' uncorrected figure.
        If Tray.intValveTypeNum = 43 Then
            pctOpenArea = Pnl.pctOpenArea
        Else
            pctOpenArea = Pnl.PctOpenAreaUncorrected
        End If
        Dim wSpacing As Double = Pnl.SpacingAboveIn
        If Tray.intValveTypeNum = 40 Then
            C6 = 0.00273
            C11 = 0.234
            C10 = 0.505
        Else
            C6 = 0.0025
            C11 = 0.214
            C10 = 0.557
        End If
        ' The spacing factor drops once the weir is taller than one sixth of the spacing. For a 24
        ' in spacing, a 2 in weir gives C13 = 0.01083*24+0.74 = 0.99992, while a 6 in weir gives
        ' 0.01083*(24-2)+0.74 = 0.97826.
        If Pnl.WeirHtIn <= wSpacing / 6 Then
            C13 = 0.01083 * wSpacing + 0.74
        Else
            C13 = 0.01083 * (wSpacing - (Pnl.WeirHtIn - wSpacing / 6)) + 0.74
        End If
        C8 = Tray.LiqDensLbFt3
        C9 = Tray.VapDensLbFt3
        ' C5 is the capacity factor: open area with type-dependent constants, times the spacing
        ' factor, times a power of the density ratio (rhoL-rhoV)/rhoV.
        C5 = (C6 * pctOpenArea + C11) * C13 * ((C8 - C9) / C9) ^ C10
        ' Liquid flow in cfs, scaled by the panel's liquid-flow ratio.
        C4 = Tray.LiqRateCFS * PnlRes.rtLiqFlow
        Frc = 0.001
        Dim FrCorMp As Double = 1
        Iter = 1
        Dim FuncXp As Double = 0.010
        Dim ErrP As Double = 0.000001
        C7 = Pnl.FreeAreaSqFt
        C7 = TrayFunc.CircleAreaCalc(Tray.TwrDiaFt)
        ' Starting estimate: the full capacity term divided by the liquid term alone.
        FuncX = C5 * C7 * Math.Sqrt(C9 / (C8 - C9)) / (1.4 * C4)
        Dim I As Short
        For I = 0 To 50
            ' C12 is the vapor capacity left after the liquid term, with that term scaled by the
            ' current multiplier FrCorMp.
            C12 = C5 * C7 * Math.Sqrt(C9 / (C8 - C9)) - 1.4 * C4 * FrCorMp
            ' Err is zero when VapLoadCFS*FrCorMp equals C12. That makes FrCorMp =
            ' capacity/(VapLoad + 1.4*C4), the factor by which vapor and liquid loads could both
            ' grow before the panel reaches capacity.
            Err = PnlRes.VapLoadCFS * FrCorMp / C12 - 1
            ' A positive return from Iterate ends the search with FrCorMp updated in place.
            If TrayFunc.Iterate(FrCorMp, Err, FuncXp, Frc, ErrP, FuncX, Iter, VpLoadPct, C7) > 0 Then Exit For
            ' If no root is found after 51 passes, a multiplier of 0.5 is used, which reports 200%
            ' before the system factor.
            If I = 50 Then FrCorMp = 0.5 : Exit For
        Next I
        ' Percent flood is the inverse of the load multiplier; for example, FrCorMp = 1.25 with
        ' SystemFactor 1 gives 80%.
        PnlRes.pctFldBaffleTR76 = 100 / FrCorMp / Tray.SystemFactor
    End Sub

    ''' <summary>pg 11-15.  This function calculates baffle flooding due to 
    ''' liquid rate due to premature loading</summary>
    ''' <param name="Tray"></param>
    ''' <param name="Pnl"></param>
    ''' <param name="PnlRes"></param>
    ''' <remarks></remarks>
    Function FldBaffTR102(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes) As Double
        Dim pr_VaporPre1K As Double
        Dim AA As Double
        Dim LiqLoad As Double
        Dim e1 As Double
        Dim e2 As Double
        Dim pctOpenArea As Double
        Dim h_weir As Double
        Dim B As Double
        Dim L_prime As Double
        Dim U_dot_ah As Double
        Dim U_hs As Double
        Dim Q_bypassass As Double
        Dim Dum As Double
        Dim Y As Double
        Dim Iter As Short
        Dim FuncX As Double
        Dim Err As Double
        Dim L3 As Double
        Dim y6 As Double
        Dim H_clear As Double

        pr_VaporPre1K = Pnl.FreeAreaSqFt
        pr_VaporPre1K = TrayFunc.CircleAreaCalc(Tray.TwrDiaFt)

        Dim dblFluxFact As Double

        ' Equal to half the natural log of VapDensFact; VapDensFact = 0.01 gives ln(0.1) =
        ' -2.3026.
        dblFluxFact = Math.Log(Math.Sqrt(Tray.VapDensFact))

        ' For valve type 43, weir height and clear liquid height are taken as zero and e2 comes
        ' from a quadratic in the log of hole diameter; other types use a fixed e2 (0.825 for type
        ' 40, 1 otherwise).
        If Tray.intValveTypeNum = 43 Then
            h_weir = 0
            pctOpenArea = Pnl.pctOpenArea
            H_clear = 0
            e2 = Math.Exp(-0.07005 - 0.1371 * Math.Log(Tray.HoleDiaIn) - 0.0361 * Math.Log(Tray.HoleDiaIn) ^ 2)
        Else
            h_weir = Pnl.WeirHtIn
            pctOpenArea = Pnl.PctOpenAreaUncorrected
            H_clear = PnlRes.ClearLiqHtInStd
            If Tray.intValveTypeNum = 40 Then
                e2 = 0.825
            Else
                e2 = 1.0#
            End If
        End If


        ' Liquid-load term, a quadratic in the natural log of percent open area. It is floored at
        ' 1e-5 so the log taken a few lines below stays finite.
        LiqLoad = -0.8452 + 0.622 * Math.Log(pctOpenArea) - 0.07003 * Math.Log(pctOpenArea) ^ 2
        If LiqLoad < 0.00001 Then LiqLoad = 0.00001

        ' e1 grows with the log of the free height, meaning spacing minus clear liquid height.
        ' That difference must be positive or the log is undefined.
        e1 = 0.3354 * Math.Log(Pnl.SpacingAboveIn - H_clear) - 0.0639

        L3 = Math.Log(LiqLoad * e1 * e2)

        Y = 3.442 * Tray.VapDensFact ^ 0.3767 * (LiqLoad * e1 * e2) ^ (1.9198 + 0.634 * Math.Log(Tray.VapDensFact))
        y6 = 1.2361 + 0.7534 * dblFluxFact + 1.9198 * L3 + 1.2679 * dblFluxFact * L3
        ' The capacity term is rebuilt as exp(y6), a log-linear form in the flux factor and L3
        ' with a cross term, then capped at 1.
        Y = Math.Exp(y6)
        If Y > 1.0 Then Y = 1.0#

        If AA < 0.52 Then
            B = 0.631 * dblFluxFact - 1.323
        ElseIf Math.Sqrt(Tray.VapDensFact) < 0.165 Then
            B = 0.41 * dblFluxFact - 1.131
        Else
            B = 0.642 * dblFluxFact - 0.948
        End If


        ' Coefficient for the liquid term in the loop; it is negative unless dblFluxFact exceeds
        ' about 4.88, so liquid flow lowers the allowed capacity.
        U_dot_ah = -1.3287 + 0.2725 * dblFluxFact

        U_hs = Tray.LiqRateCFS * PnlRes.rtLiqFlow
        Dim FrCorMp As Double = 0.001
        ' FuncX is the fractional flow being solved for; it starts at 1.0.
        FuncX = 1.0           ''INITIAL FRACTIONAL FLOW
        Iter = 1
        Dim FuncXp As Double = 0.010
        Dim ErrP As Double = 0.000001
        Dim LprimeX As Double = 100000
        Dum = 0
        Dim I As Short
        For I = 0 To 50
            ' Allowed capacity at the current fraction: the liquid-load product plus the
            ' liquid-flow term, scaled by FuncX and divided by tower area.
            Q_bypassass = LiqLoad * e1 * Y * e2 + U_dot_ah * U_hs * FuncX / pr_VaporPre1K
            ' On the first pass FuncX is set directly from capacity/C factor to seed the search;
            ' later passes hand the residual CFactor*FuncX - capacity to Iterate.
            If Dum = 0 Then
                FuncX = Q_bypassass / PnlRes.CFactorFtS
            Else
                Err = PnlRes.CFactorFtS * FuncX - Q_bypassass
                If TrayFunc.Iterate(FuncX, Err, FuncXp, FrCorMp, ErrP, LprimeX, Iter, L_prime, B) > 0 Then Exit For
            End If
            ' Without convergence FuncX is set to 0.2, giving 500% before the system factor.
            If I = 50 Then FuncX = 0.2 : Exit For
            Dum = 1
        Next I
        FldBaffTR102 = 100 / FuncX / Tray.SystemFactor
    End Function
#End Region

#Region "Dualflow Flooding"
    ''' <summary>This subroutine calculates dualflow flooding (pg 105-116)</summary>
    ''' <param name="Tray"></param>
    ''' <param name="Pnl"></param>
    ''' <remarks></remarks>
    Public Sub DualflowCalc(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes)
        ' The coefficient tables are Object arrays whose element 0 is a placeholder, so every
        ' polynomial loop below indexes them from 1.
        Dim C2 As Object = New Object() {0#, -0.078108, -0.043502, 0.098602, 0.014206, _
             -0.34874, -0.12146, -0.63265, -0.51827, 0.86276, 0.049411, _
             0.52164, 0.5706, -0.27128, 0.0030732, -0.13842, -0.18103}
        Dim C3a As Object = New Object() {0#, 0.28676, -0.0039627, -0.000085487, 0.0000027433, _
              0.028299, -0.0012114, 0.000088382, -0.0000023225, _
              -0.00097889, 0.00012331, -0.000012086, 0.00000031706, _
              0.0000040641, -0.0000034591, 0.00000041586, -0.000000011181, _
              0.26515, -0.0031208, -0.000042208, 0.0000010899, 0.050512, _
              -0.00062028, -0.000031462, 0.0000004531, -0.002635, _
              -0.000073322, 0.000011347, -0.00000020858, 0.000040518, _
              0.0000059435, -0.00000059076, 0.000000011204}
        Dim C3b As Object = New Object() {0#, 1.214, 0.54768, 0.83922, 0.54104, 0.36164, 0.64721, _
            2.0491, 2.9113, 0.50507, -0.034208, -0.92582, 3.2822, _
            0.60171, 1.8006, 1.1353, 3.0489}
        Dim C4 As Object = New Object() {0#, 1.0487, 0.11673, 0.040311, -0.0078183, _
            0.014648, 0.014399, 0.00069392, -0.0015285, -0.000016049, _
            -0.000068206, -0.0000015863, 0.000018467}
        Dim C5 As Object = New Object() {0#, 5.126, 9.0584, 38.02, -17.487, 0.49663, 2.095, -3.0462, _
            1.1214, 0.0090425, -0.040799, 0.069062, -0.026336, _
            -0.000070106, 0.00026219, -0.00049393, 0.00018953, _
            -79.417, -16.704, 52.981, -51.437, 1.6451, 0.76083, _
            0.27906, 1.3117, 0.020339, 0.01314, -0.036346, -0.0090507, _
            -0.00022672, -0.00015217, 0.00027577, 0.0000094051}
        Dim C6 As Object = New Object() {0, -32.208, 1.9087, -0.023757, -15.782, 0.70169, _
             -0.0028153, -0.092048, 0.095974, -0.0033298}
        Dim C7 As Object = New Object() {0#, 0.0013105, -0.49877, 0.097393, -0.0038113}
        Dim C8 As Object = New Object() {0#, -23.811, 5.7225, -0.56695, 0.032215, _
             -0.00075504, -30.462, 5.7082, -0.3243, 0.0079456, _
             -0.000080899}
        Dim I0 As Short
        Dim I As Short
        Dim I1 As Short
        Dim Q_Hv As Double
        Dim Q_Hl As Double
        Dim U_hs As Double
        Dim Y As Double
        Dim D As Double
        Dim ReVCoef As Double
        Dim F As Double
        Dim W As Double
        Dim PnlAreaSqFt As Double
        Dim U_cv As Double
        Dim FrCorMp As Double
        Dim FlowRatio As Double
        Dim X1 As Double
        Dim X2 As Double
        Dim y1 As Double
        Dim y2 As Double
        Dim Q_cp As Double
        Dim W_ow_Ah As Double
        Dim K_pt As Double
        Dim V_fv As Double
        Dim V_fv_max As Double
        Dim A0A As Double
        Dim dP_dry As Double
        Dim dP_dryCor As Double
        Dim h_or As Double
        Dim h_cl As Double
        Dim B1 As Double
        Dim B2 As Double
        Dim H_l1 As Double
        Dim AF0 As Double
        Dim h_l2 As Double
        Dim u_o2 As Double
        Dim u_o As Double
        Dim u_l2_Ah As Double
        Dim liqratem3pm3 As Double
        Dim tauL As Double
        Dim tauV As Double
        Dim EffDens As Double
        Dim DensRatioSqrt As Double
        Dim DensFactSqrt As Double
        Dim HoleVelm As Double
        Dim VelCap As Double
        Dim loghole As Double
        Dim LogPct As Double
        Dim LogHcl As Double
        Dim LogVel As Double
        Dim prodA As Double
        Dim HTmp As Double
        Dim CTmp As Double
        Dim ATmp As Double
        Dim dblATmp As Double
        Dim dblCTmp As Double
        Dim DryCoef As Double
        Dim DryAdd As Double
        Dim SprayHt As Double
        Dim EffPoint As Double

        ' Vapor rate in cfs and liquid rate in gpm (7.481 gal per ft3, divided by 60 for
        ' per-minute).
        Q_Hv = Tray.VapRateLbHr / (3600.0 * Tray.VapDensLbFt3)
        Q_Hl = 7.481 * Tray.LiqRateLbHr / (60.0 * Tray.LiqDensLbFt3)
        dblCTmp = Math.Sqrt(Tray.VapDensLbFt3 / (Tray.LiqDensLbFt3 - Tray.VapDensLbFt3))
        ' W_ow_Ah is the vapor capacity load: vapor cfs times sqrt(rhoV/(rhoL-rhoV)).
        W_ow_Ah = Q_Hv * dblCTmp

        V_fv_max = (1.1 - 0.22 * Tray.VapDensLbFt3) * 0.28 + 0.3
        If Tray.SpacingAboveIn >= 12.0 Then
            V_fv = 0.58 - 3.29 / Tray.SpacingAboveIn - (Tray.SpacingAboveIn * Tray.VapDensLbFt3 - Tray.SpacingAboveIn) / 1560.0
        Else
            V_fv = Tray.SpacingAboveIn * 0.0263 - Tray.VapDensLbFt3 / 1560.0
        End If
        If V_fv > V_fv_max And Tray.VapDensLbFt3 > 2.4 And Tray.LiqDensLbFt3 > 35.0 Then
            V_fv_max = V_fv
        Else
            V_fv_max = V_fv
            V_fv = Tray.SpacingAboveIn ^ 0.65 * Tray.VapDensLbFt3 ^ 0.1666667 / 12.0
            If V_fv < V_fv_max Then V_fv_max = V_fv
        End If


        A0A = V_fv_max
        ' Bubbling area is a circle whose diameter is reduced by the envelope width on both sides;
        ' EnvelopeWdtIn/6 equals 2*width/12 in feet.
        PnlAreaSqFt = 3.14159 * (Tray.TwrDiaFt - Tray.EnvelopeWdtIn / 6.0) ^ 2 / 4.0
        ' Ratio of hole diameter to tray thickness, which selects several correlation ranges
        ' below.
        K_pt = Tray.HoleDiaIn / Tray.TrayThkIn


        ' These two values are only stored as the vapor and liquid Schmidt number results and
        ' reused in the efficiency step.
        EffDens = 22.7 * (Tray.LiqVisc ^ 0.75)

        ReVCoef = EffDens * EffDens
        U_cv = 0.36
        PnlRes.VaporSchmidtNumber = U_cv
        PnlRes.LiquidSchmidtNumber = ReVCoef

        U_hs = W_ow_Ah / PnlAreaSqFt
        ' Converts gpm to cfs (1 gpm is about 0.002228 cfs).
        liqratem3pm3 = Q_Hl * 0.002228
        Q_cp = 0.0
        W = 0.0
        loghole = Math.Log10(Tray.HoleDiaIn)

        LogPct = Math.Log10(Pnl.pctOpenArea)

        '* Calculate Umf for FFF

        I0 = 1
        ' ATmp is a bicubic polynomial in log10(hole diameter) and log10(percent open area) over
        ' the 16 coefficients of C2.
        ATmp = 0
        HTmp = 1
        For I = 1 To 4
            CTmp = 1
            For I1 = 1 To 4
                ATmp = ATmp + C2(I0) * HTmp * CTmp
                I0 = I0 + 1
                CTmp = CTmp * loghole
            Next I1
            HTmp = HTmp * LogPct
        Next I
        ' Below 0.1 the routine returns with flood and efficiency results untouched; only the two
        ' Schmidt fields have been written.
        If ATmp < 0.1 Then Exit Sub

        ' Spacing factor: S = 24 in gives 2*(1-exp(-0.5*sqrt(2))) = 2*(1-0.4931) = 1.014.
        F = 2.0 * (1.0 - Math.Exp(-0.5 * Math.Sqrt(Tray.SpacingAboveIn / 12.0)))
        DensRatioSqrt = Math.Sqrt(Tray.VapDensLbFt3 / Tray.LiqDensLbFt3)
        ' Density correction D is 1 while sqrt(rhoV/rhoL) stays below 0.2. Above that it falls
        ' linearly with the excess, using a slope chosen by ATmp*F, and a result below 1e-6 ends
        ' the routine.
        If DensRatioSqrt < 0.2 Then
            D = 1.0
        Else
            If ATmp * F >= 0.2 Then
                D = 1.0 - 0.211 * (ATmp * F - 0.07) ^ (-1.11) * (DensRatioSqrt - 0.2)
            Else
                D = 1.0 - 0.098 * (ATmp * F + 0.2) ^ (-3.322) * (DensRatioSqrt - 0.2)
            End If
            If D < 0.000001 Then Exit Sub
        End If

        Y = W_ow_Ah / liqratem3pm3
        ' Capacity follows the line vapor load + 1.3*liquid cfs = ATmp*F*D*area; Q_cp is the vapor
        ' share of that capacity at the current vapor-to-liquid ratio Y.
        Q_cp = Y * ATmp * F * D * PnlAreaSqFt / (Y + 1.3)
        W = ATmp * F * D * PnlAreaSqFt - 1.3 * liqratem3pm3
        dP_dry = 0
        h_or = W_ow_Ah * W_ow_Ah * (Tray.LiqDensLbFt3 - Tray.VapDensLbFt3) / (Pnl.OpenAreaSqFt ^ 2 * Tray.LiqDensLbFt3)

        '* DRY PRESSURE DROP CORRELATION

        DryCoef = 0
        ' Punched-down decks use the second 16 coefficients of C3a (entries 17 to 32), and other
        ' decks use the first 16. The polynomial is in percent open area and K_pt.
        If Pnl.isPunchDown Then
            I0 = 17
        Else
            I0 = 1
        End If
        HTmp = 1
        For I = 1 To 4
            CTmp = 1
            For I1 = 1 To 4
                DryCoef = DryCoef + C3a(I0) * HTmp * CTmp
                I0 = I0 + 1
                CTmp = CTmp * Pnl.pctOpenArea
            Next I1
            HTmp = HTmp * K_pt
        Next I
        FlowRatio = W_ow_Ah * Math.Sqrt((Tray.LiqDensLbFt3 - Tray.VapDensLbFt3) / Tray.LiqDensLbFt3) / liqratem3pm3
        DryAdd = (4.6 + 6.1 * (Pnl.PitchIn - Tray.HoleDiaIn)) / (0.5 + FlowRatio ^ 0.66667)
        dP_dryCor = DryCoef * h_or
        If h_or > 0.7 Then
            dP_dry = 0.67 * (DryCoef + DryAdd) * (h_or + 0.35)
        Else
            dP_dry = (DryCoef + DryAdd) * h_or
        End If
        ' Results are zeroed first, so geometry outside the range below (K_pt < 1 or more than 30%
        ' open) reports zero spray height, contact times and efficiency.
        PnlRes.EfficDualflowTwoFilm = 0.0
        PnlRes.SprayHtIn = 0.0
        PnlRes.HoleVelocityFtS = 0.0
        PnlRes.ClearLiqHtInStd = 0.0
        PnlRes.LiquidContactTime = 0.0
        PnlRes.VaporContactTime = 0.0
        If K_pt >= 1.0 And Pnl.pctOpenArea <= 30.0 Then
            DensFactSqrt = Math.Sqrt(Tray.VapDensLbFt3 / (Tray.LiqDensLbFt3 - Tray.VapDensLbFt3))
            ' Dividing W_ow_Ah by the density factor gives back vapor cfs, so this is vapor cfs
            ' over hole area.
            HoleVelm = W_ow_Ah / DensFactSqrt / Pnl.OpenAreaSqFt
            PnlRes.HoleVelocityFtS = HoleVelm
            h_or = W_ow_Ah * W_ow_Ah * (Tray.LiqDensLbFt3 - Tray.VapDensLbFt3) / (Pnl.OpenAreaSqFt ^ 2 * Tray.LiqDensLbFt3)
            u_o = FlowRatio ^ 0.666
            ' Clear liquid height is the stored total pressure drop minus a dry-drop term scaled
            ' by the flow ratio. log10 below needs this value to be positive.
            H_l1 = PnlRes.PDropInStd - DryCoef * ((u_o + 1.0) / u_o) * ((u_o + 1.0) / u_o) * (u_o - 1.0) * h_or / u_o
            PnlRes.ClearLiqHtInStd = H_l1
            LogHcl = Math.Log10(H_l1)
            LogVel = Math.Log10(HoleVelm)
            I0 = 1
            SprayHt = 0
            HTmp = 1
            For I = 1 To 4
                CTmp = 1
                For I1 = 1 To 4
                    ' Spray height is a bicubic polynomial in log10(clear liquid height) and
                    ' log10(hole velocity) using C3b, floored at 1 in.
                    SprayHt = SprayHt + C3b(I0) * HTmp * CTmp
                    I0 = I0 + 1
                    CTmp = CTmp * LogHcl
                Next I1
                HTmp = HTmp * LogVel
            Next I
            If SprayHt < 1.0 Then SprayHt = 1.0

            '* CALCULATE LIQUID AND VAPOR CONTACT TIME

            tauV = SprayHt / HoleVelm / 12.0
            tauL = H_l1 * PnlAreaSqFt / (12.0 * liqratem3pm3)
            PnlRes.LiquidContactTime = tauL
            PnlRes.VaporContactTime = tauV

            ' Hole velocity is capped at 25 ft/s in the upper branches of both transfer-unit
            ' correlations, so velocities above 25 give the same results as 25.
            If HoleVelm < 5.0 Then
                AF0 = 4.251 * tauL * HoleVelm ^ 0.7287
            Else
                If HoleVelm > 25.0 Then
                    VelCap = 25.0
                Else
                    VelCap = HoleVelm
                End If
                AF0 = 2.978 * tauL * VelCap ^ 0.9309
            End If

            If HoleVelm < 14.0 Then
                h_l2 = 0.459 * tauV * (HoleVelm + 5.0) ^ 1.584
            Else
                If HoleVelm > 25.0 Then
                    VelCap = 25.0
                Else
                    VelCap = HoleVelm
                End If
                h_l2 = 27.2 * tauV * Math.Exp(0.003075 * VelCap * VelCap)
            End If

            B1 = 0.0
            ' Efficiency is computed only when Lambda is positive; otherwise it stays 0.
            If Tray.Lambda > 0.0 Then

                '* ENTRAINMENT CORRECTION PARAMETER

                u_o2 = AF0 / Math.Sqrt(ReVCoef)
                u_l2_Ah = h_l2 / Math.Sqrt(U_cv)

                '* UNABSORBED LIQUID FRACTION

                y1 = 1.0 - Math.Exp(-u_l2_Ah * u_o2 / (u_o2 + Tray.Lambda * u_l2_Ah))


                '* pp 117-118 see Figure 7

                h_cl = Tray.VapDensLbFt3
                If Tray.VapDensLbFt3 < 0.01 Then h_cl = 0.01
                EffPoint = 0
                y2 = Math.Log10(h_cl)
                I0 = 1
                HTmp = 1.0
                For I = 1 To 3
                    CTmp = 1.0
                    For I1 = 1 To 4
                        ' Polynomial over the 12 coefficients of C4: cubic in log10 of vapor
                        ' density (floored at 0.01) and quadratic in spacing. The result is
                        ' floored at 1.
                        EffPoint = EffPoint + C4(I0) * HTmp * CTmp
                        I0 = I0 + 1
                        CTmp = CTmp * y2
                    Next I1
                    HTmp = HTmp * Tray.SpacingAboveIn
                Next I

                If EffPoint < 1.0 Then EffPoint = 1.0

                ' Lambda = 1 is handled separately because ln(1) = 0 would divide by zero; the
                ' formula tends to y1 in that limit. For Lambda = 2 and y1 = 0.5, ln(1.5)/ln(2) =
                ' 0.585.
                If Tray.Lambda = 1.0 Then
                    B1 = EffPoint * y1 * 100.0
                Else
                    B1 = EffPoint * Math.Log(1.0 + y1 * (Tray.Lambda - 1.0)) / Math.Log(Tray.Lambda) * 100.0
                End If
            End If
            PnlRes.EfficDualflowTwoFilm = B1
            PnlRes.SprayHtIn = SprayHt
        End If

        '* CAP RCP FOR TRAY SPACING BETWEEN 0 AND 36 INCHES (SEE EQ 6.7)

        Dim EffVDCorAh As Double = 0
        ' This efficiency correlation applies only for spacing up to 36 in, at most 30% open area
        ' and K_pt from 1 to 37; outside that range it is 0.
        If Tray.SpacingAboveIn > 36 Or Pnl.pctOpenArea > 30 Or K_pt > 37 Or K_pt < 1 Then
            EffVDCorAh = 0
        Else
            ' prodA equals the flood percent before the system factor, 100*(vapor load +
            ' 1.3*liquid cfs)/capacity, so it matches the value reported at the end when
            ' SystemFactor is 1.
            prodA = 100.0 * (W_ow_Ah + 1.3 * liqratem3pm3) / (PnlAreaSqFt * ATmp * F * D)
            h_cl = Tray.VapDensLbFt3
            If Tray.VapDensLbFt3 > 1.6 Then h_cl = 1.6
            If Tray.VapDensLbFt3 < 0.01 Then h_cl = 0.01
            X2 = 0
            ' Above 80% of flood the second coefficient set of C5 (entries 17 to 32) is used;
            ' vapor density is first clamped to the range 0.01 to 1.6.
            If prodA > 80.0 Then
                I0 = 17
            Else
                I0 = 1
            End If

            HTmp = 1.0
            For I = 1 To 4
                CTmp = 1
                For I1 = 1 To 4
                    X2 = X2 + C5(I0) * HTmp * CTmp
                    I0 = I0 + 1
                    CTmp = CTmp * h_cl
                Next I1
                HTmp = HTmp * prodA
            Next I

            ' The spacing term uses a vapor density floor of 0.1 instead of the earlier 0.01.
            If Tray.VapDensLbFt3 < 0.1 Then h_cl = 0.1

            '* CALCULATE RCP FOR THE 3 INCH PARAMETER IN EQ 4.159 ( SEE EQ 6.8)

            I0 = 1
            X1 = 0
            HTmp = 1
            For I = 1 To 3
                CTmp = 1
                For I1 = 1 To 3
                    X1 = X1 + C6(I0) * HTmp * CTmp
                    I0 = I0 + 1
                    CTmp = CTmp * Tray.SpacingAboveIn
                Next I1
                HTmp = HTmp * h_cl
            Next I

            '* CALCULATE THE 4 INCH PARAMETER IN EQ 4.159

            If Pnl.pctOpenArea < 18.5 Then
                B2 = -0.1096 * Pnl.pctOpenArea + 2.1
            Else
                B2 = 0
                HTmp = 1
                I0 = 1
                For I = 1 To 4
                    B2 = B2 + C7(I0) * HTmp
                    I0 = I0 + 1
                    HTmp = HTmp * Pnl.pctOpenArea
                Next I
            End If

            '* CALCULATE THE HOLE PARAMETER IN EQ 4.159

            dblATmp = 0.0
            ' K_pt below 16.4 uses C8 entries 1 to 5 as a quartic; larger ratios use entries 6 to
            ' 10.
            If K_pt < 16.4 Then
                I0 = 1
            Else
                I0 = 6
            End If

            HTmp = 1.0#
            For I = 1 To 5
                dblATmp = dblATmp + C8(I0) * HTmp
                I0 = I0 + 1
                HTmp = HTmp * K_pt
            Next I

            '* FINALLY CALCULATE RCP

            EffVDCorAh = X2 + X1 + B2 + dblATmp
        End If

        ' A zero capacity would divide by zero, so flooding is reported as 0 instead.
        If Q_cp = 0.0 Then
            FrCorMp = 0.0#
        Else
            FrCorMp = W_ow_Ah * 100 / Q_cp / Tray.SystemFactor
        End If
        PnlRes.pctFldDualflowOld = FrCorMp
        PnlRes.EfficDualflowVapDens = EffVDCorAh
    End Sub
#End Region

End Class
