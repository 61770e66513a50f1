' Rates valve-tray jet flooding from fitted capacity curves. For an entrainment fraction h,
' GetCoefsForJet sets four curve coefficients from the valve type, the isBP flag and the net rise.
' CbJetFlood then combines them with weir load, tray spacing and fluid properties into a capacity
' factor Cb. JetFloodRD evaluates Cb at h of 0.1 and 0.5, then searches for the h whose Cb matches
' the operating C-factor. The coefficients must be refreshed before every Cb evaluation, because
' both routines share them.
Imports AlleRio.TrayFunc
Imports System.Math

Public Class FldSFNew
    Private tf As AlleRio.TrayFunc = New AlleRio.TrayFunc
    ''' <summary>
    ''' Returns jet flood in percent. By reference it also passes back the 50-percent-entrainment
    ''' flood, the predicted entrainment percent and both Cb values. Every Cb evaluation reuses
    ''' coef1 to coef4, which GetCoefsForJet refills each time.
    ''' </summary>
    Public Function JetFloodRD(ByVal intValveType As Short, ByVal isBP As Boolean, _
                          ByVal CFactorFtS As Double, ByVal WeirLoadGpmFt As Double, _
                          ByVal SurfTension As Double, ByVal LiqDensKgM3 As Double, _
                          ByVal VapDensKgM3 As Double, ByVal NetRiseMM As Double, _
                          ByVal TraySpacingM As Double, _
                          ByRef FldAt50 As Double, ByRef PctEntrainment As Double, _
                          ByRef CbAt10PctEntrainment As Double, ByRef CbAt50PctEntrainment As Double) As Double

        Dim Cb, hAt10, hAt50, hLast, Diff, DiffLast, DeltaH, SurfTenN, JetFlood As Double
        Dim coef1, coef2, coef3, coef4 As Double
        Dim i, kount As Short

        ' The Cb formula works in N/m, so for example 20 mN/m becomes 0.02.
        SurfTenN = SurfTension / 1000 'mN/m to N/m

        'get coefs for h=10 pct entrainment
        GetCoefsForJet(intValveType, isBP, 0.1, NetRiseMM, coef1, coef2, coef3, coef4)
        Cb = CbJetFlood(SurfTenN, LiqDensKgM3, VapDensKgM3, NetRiseMM, TraySpacingM, WeirLoadGpmFt, coef1, coef2, coef3, coef4)

        ' Scaled so that operating exactly at the 10-percent-entrainment capacity reads 85
        ' percent. For example, a C-factor of 0.30 with Cb 0.40 gives 63.75.
        JetFlood = 85 * CFactorFtS / Cb
        CbAt10PctEntrainment = Cb

        'get coefs for h=50 pct entrainment
        GetCoefsForJet(intValveType, isBP, 0.5, NetRiseMM, coef1, coef2, coef3, coef4)
        Cb = CbJetFlood(SurfTenN, LiqDensKgM3, VapDensKgM3, NetRiseMM, TraySpacingM, WeirLoadGpmFt, coef1, coef2, coef3, coef4)

        ' Here the 50-percent capacity maps to 100 percent, so a C-factor of 0.30 with Cb 0.50
        ' gives 60.
        FldAt50 = 100 * CFactorFtS / Cb
        CbAt50PctEntrainment = Cb

        'get h for this Cb
        kount = 1
        ' Starting state for tf.Iterate, with h beginning at 0.01 (1 percent entrainment). These
        ' variables carry the iteration from one pass to the next.
        hLast = 0.01
        DiffLast = 0.00001
        hAt10 = 0.01
        Dim DfFdBkO As Double
        Dim DfFdBkU As Double = 0.0#
        DfFdBkO = 100.0#

        Diff = 0
        ' Runs at most 51 passes. Each pass refits the coefficients for the current hAt10 and
        ' measures how far Cb sits from the operating C-factor. A positive return from tf.Iterate
        ' ends the search early.
        For i = 0 To 50
            GetCoefsForJet(intValveType, isBP, hAt10, NetRiseMM, coef1, coef2, coef3, coef4)
            Cb = CbJetFlood(SurfTenN, LiqDensKgM3, VapDensKgM3, NetRiseMM, TraySpacingM, _
                            WeirLoadGpmFt, coef1, coef2, coef3, coef4)

            Diff = CFactorFtS - Cb
            If (tf.Iterate(hAt10, Diff, hLast, DiffLast, DfFdBkU, DfFdBkO, kount, DeltaH, hAt50) > 0) Then
                Exit For
            End If
        Next

        ' Reports the h held after the last pass as a percentage, so 0.12 becomes 12.
        PctEntrainment = 100 * hAt10
        JetFloodRD = JetFlood ' use same value of Jet Flood in flooding.vb

    End Function

    ''' <summary>
    ''' Adds CoefCov to a fitted weir-load term, then scales by the square root of spacing over
    ''' 0.457 m and by a fluid-property group raised to 0.08. A zero Weir makes CoefHr2/Weir
    ''' infinite, which leaves only CoefCov in the bracket.
    ''' </summary>
    Private Function CbJetFlood(ByVal SurfTenN As Double, ByVal LiqDens As Double, ByVal VapDens As _
                                Double, ByVal NetRise As Double,
                                ByVal TrSpace As Double, ByVal Weir As Double, ByVal Coefcon As Double, ByVal CoefHr1 As Double, _
                                ByVal CoefHr2 As Double, ByVal CoefCov As Double) As Double

        Dim Cb As Double

        Cb = (CoefCov + Coefcon / (1 + CoefHr1 * Weir + CoefHr2 / Weir)) _
             * (TrSpace / 0.457) ^ 0.5 * (SurfTenN * (LiqDens - VapDens) / LiqDens ^ 2 * 999 / 0.07) ^ 0.08

        CbJetFlood = Cb

    End Function

    ''' <summary>
    ''' Sets the coefficients for entrainment fraction h, which must be above zero because of Log
    ''' and the negative powers. Valve types not listed leave Coefcon, CoefHr1 and CoefHr2 as the
    ''' caller passed them.
    ''' </summary>
    Private Sub GetCoefsForJet(ByVal intValveType As Short, ByVal IsBP As Boolean, ByVal h As Double, ByVal NetRise As Double, _
                               ByRef Coefcon As Double, ByRef CoefHr1 As Double, ByRef CoefHr2 As Double, ByRef CoefCov As Double)

        Dim ConCoef775, ConCoef105 As Double
        Dim HR1Coef775, HR1Coef105 As Double
        Dim HR2Coef775, HR2Coef105 As Double

        CoefCov = 0.03404 * Log(h) + 0.253

        'use same coef for Nom and BP trays
        Select Case intValveType
            Case 5
                If (IsBP = True) Then
                    Coefcon = -0.02935 * Log(h) + 0.508
                    CoefHr1 = 0.005137 * h ^ (-0.0708)
                    CoefHr2 = 31.7639 * h ^ (-0.3517)
                Else
                    Coefcon = -0.02328 * Log(h) + 0.4169
                    CoefHr1 = 0.004981 * h ^ (-0.0526)
                    CoefHr2 = 23.5366 * h ^ (-0.3271)
                End If
            Case 24, 44
                If (IsBP = True) Then
                    Coefcon = -0.03985 * Log(h) + 0.3963
                    CoefHr1 = 0.003058 * h ^ (-0.1598)
                    CoefHr2 = 16.7054 * h ^ (-0.5024)
                Else
                    Coefcon = -0.02925 * Log(h) + 0.3274
                    CoefHr1 = 0.002702 * h ^ (-0.149)
                    CoefHr2 = 11.1085 * h ^ (-0.474)
                End If
            Case 7, 8, 36
                If (IsBP = True) Then
                    ConCoef775 = 0.01323 * Log(h) + 0.4313
                    HR1Coef775 = 0.003373 * h ^ (-0.0411)
                    HR2Coef775 = 11.9879 * h ^ (-0.3839)
                    ConCoef105 = 0.02276 * Log(h) + 0.3707
                    HR1Coef105 = 0.0003944 * h ^ (-0.6148)
                    HR2Coef105 = 12.8604 * h ^ (-0.2466)
                Else
                    ConCoef775 = 0.01109 * Log(h) + 0.3803
                    HR1Coef775 = 0.003712 * h ^ (-0.0663)
                    HR2Coef775 = 9.2829 * h ^ (-0.4413)
                    ConCoef105 = 0.01458 * Log(h) + 0.3291
                    HR1Coef105 = 0.0005055 * h ^ (-0.6044)
                    HR2Coef105 = 12.1922 * h ^ (-0.2434)
                End If
                ' Interpolates linearly in NetRise, giving the first fitted set at 4.77 and the
                ' second at 6.88 (4.77 + 2.11), and extrapolates outside that range. For example,
                ' NetRise 5.825 gives their midpoint.
                Coefcon = ConCoef775 + (NetRise - 4.77) * (ConCoef105 - ConCoef775) / 2.11
                CoefHr1 = HR1Coef775 + (NetRise - 4.77) * (HR1Coef105 - HR1Coef775) / 2.11
                CoefHr2 = HR2Coef775 + (NetRise - 4.77) * (HR2Coef105 - HR2Coef775) / 2.11
            Case 9

                'extrapolate for 10.72mm (don't know rise - just use the extended rise lines on 2001 paper)
                If (IsBP = True) Then
                    ConCoef775 = 0.03325 * Log(h) + 0.3637
                    HR1Coef775 = 0.0007427 * h ^ (-0.1756)
                    HR2Coef775 = 13.9141 * h ^ (-0.208)
                    ConCoef105 = 0.003041 * Log(h) + 0.3143
                    HR1Coef105 = 0.0007765 * h ^ (-0.5953)
                    HR2Coef105 = 19.9489 * h ^ (-0.341)
                Else
                    ConCoef775 = 0.02981 * Log(h) + 0.3186
                    HR1Coef775 = 0.0007906 * h ^ (-0.1486)
                    HR2Coef775 = 10.8062 * h ^ (-0.182)
                    ConCoef105 = 0.004799 * Log(h) + 0.2695
                    HR1Coef105 = 0.0007661 * h ^ (-0.5868)
                    HR2Coef105 = 15.3754 * h ^ (-0.3054)
                End If

                ' Uses the same interpolation, anchored at 10.72 and 18.26 (10.72 + 7.54).
                Coefcon = ConCoef775 + (NetRise - 10.72) * (ConCoef105 - ConCoef775) / 7.54
                CoefHr1 = HR1Coef775 + (NetRise - 10.72) * (HR1Coef105 - HR1Coef775) / 7.54
                CoefHr2 = HR2Coef775 + (NetRise - 10.72) * (HR2Coef105 - HR2Coef775) / 7.54

        End Select

    End Sub

End Class
