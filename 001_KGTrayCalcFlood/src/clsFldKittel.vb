' Computes percent entrainment and percent jet flood for the CT and RT sides of a tray from liquid
' load, C-factor, tray spacing and open area. PctEntrainment works only from coefficients written
' inline: it raises 10 to an exponent that is linear in C-factor, with slope and intercept given
' as polynomials in liquid load. JetFloodKittel gets three constants per tray type, spacing and
' open area through the ocal helper and forms a capacity A/(1+B*L+C/L). It then scales that
' capacity to the actual spacing and returns 85 times the C-factor divided by it. Both methods
' return results only through ByRef outputs, and the class keeps no state of its own besides the
' helper.
#Disable Warning IDE1006 ' Naming Styles
Public Class clsFldKittel
    ''' <summary>
    ''' Helper that supplies intKittelIndex and GetKittelConstants; every branch of JetFloodKittel
    ''' reads its constants through it, while PctEntrainment never touches it.
    ''' </summary>
    Private ocal As New AlleRio.TrayFunc
#Enable Warning IDE1006 ' Naming Styles
    Public Sub PctEntrainment(ByVal intKittelType As Short, ByVal TSInCT As Double, ByVal TSInRT As Double, ByVal PctOpenCT As Double,
                            ByVal PctOpenRT As Double, ByVal CFactorCTFtS As Double, ByVal CFactorRTFtS As Double,
                            ByVal LiqLoadAACTGpmFt2 As Double, ByVal LiqLoadAARTGpmFt2 As Double, ByRef PctEntrainmentCT As Double,
                            ByRef PctEntrainmentRT As Double)

        '
        '=== Date:   4/1/93               * * * KITTEL % ENTRAINMENT * * *  ??2/5/94
        '=== Source: Kittel, Trans Inst.Chem. Engrs., 25:283-292 (1947)
        '=== Updates & Comments, see Tray Tower Reference Manual, Vol.2 (Chap. 7)
        '
        ' pulls from code written in TrayTowerPSD.shg
        Dim AmpTerm As Double
        ' C1..F1 build the cubic intercept term BCT, and G3..J3 together with the RT-named
        ' coefficients are the high-open-area end points that the CT coefficients are blended
        ' toward; all of these locals are reassigned before the RT pass.
        Dim C1 As Double
        Dim D1 As Double
        Dim E1 As Double
        Dim F1 As Double
        Dim C2 As Double
        Dim D2 As Double
        Dim E2 As Double
        Dim F2 As Double
        Dim G2 As Double
        Dim H2 As Double
        Dim G3 As Double
        Dim H3 As Double
        Dim I3 As Double
        Dim J3 As Double
        Dim K3 As Double
        Dim L3 As Double
        Dim M3 As Double
        Dim N3 As Double
        Dim O3 As Double
        Dim P3 As Double
        ' SlopeTerm and ShiftTerm, with AmpTerm, feed only the tanh step in the RT exponent; the
        ' CT exponent has no such term.
        Dim SlopeTerm As Double
        Dim ShiftTerm As Double
        Dim CFactor As Double
        Dim IGPM As Short
        Dim IGPMReset As Short
        Dim CTTerm As Double
        Dim CoeffAACT As Double
        Dim CoeffBCT As Double
        Dim CCCT As Double
        Dim DDCT As Double
        Dim CoeffART As Double
        Dim CoeffBRT As Double
        Dim CcRT As Double
        Dim DDRT As Double
        Dim CoeffGPM As Double
        Dim LiqLoadDiv As Double
        Dim BCT As Double
        Dim LogTTerm As Double
        Dim FldCorrExp As Double
        Dim FracEntrainment As Double

        ' Only types 27 and 30 are evaluated; for any other type both ByRef results keep whatever
        ' value the caller passed in.
        If intKittelType = 27 Or intKittelType = 30 Then 'new coding for Kittel79 alternative for Karr Reciprocal pan
            ' A CoeffGPM of 1 passes liquid load and C-factor into the correlation unchanged.
            CoeffGPM = 1.0#
            IGPM = 1
            If intKittelType = 27 Then
                CoeffAACT = 20.801            'More accurate Kittel Eq for lower vane % Capacity
                CoeffBCT = -1.0946
                CCCT = 0.049399
                DDCT = -0.00038497
                C1 = -3.7646
                D1 = -0.070937
                E1 = -0.0072706
                F1 = 0.000076715
                CoeffART = 6.04089
                CoeffBRT = 0.401936
                CcRT = -0.00210905
                DDRT = 0.0
                G3 = -3.67093
                H3 = -0.157278
                I3 = 0.00103828
                J3 = 0.0
                ' The blend fraction runs from 16 to 35 percent open, but it is only applied above
                ' 18. At 25.5 percent open, CTTerm = 9.5/19 = 0.5, so CoeffAACT becomes 20.801 +
                ' (6.04089 - 20.801)*0.5 = 13.420945. Just above 18 the blend already starts about
                ' 0.105 of the way, and above 35 CTTerm exceeds 1 and extrapolates past the end
                ' values.
                If PctOpenCT > 18 Then
                    CTTerm = (PctOpenCT - 16.0#) / (35.0# - 16.0#)
                    CoeffAACT += (CoeffART - CoeffAACT) * CTTerm
                    CoeffBCT += (CoeffBRT - CoeffBCT) * CTTerm
                    CCCT += (CcRT - CCCT) * CTTerm
                    DDCT += (DDRT - DDCT) * CTTerm
                    C1 += (G3 - C1) * CTTerm
                    D1 += (H3 - D1) * CTTerm
                    E1 += (I3 - E1) * CTTerm
                    F1 += (J3 - F1) * CTTerm
                End If
            End If
            ' Type 30 overwrites all eight CT coefficients with fixed values, so PctOpenCT has no
            ' effect on its result.
            If intKittelType = 30 Then 'Data from ASME PTC 28 std 1974 gas pan Fld corr Fig 25 assume CT = RT
                CoeffAACT = 21.207
                CoeffBCT = -0.065703
                CCCT = -0.00060422
                C1 = -11.049
                D1 = 0.082832
                E1 = -0.00003655
                DDCT = 0.0
                F1 = 0.0
            End If
            IGPMReset = 0
            ' The exponent is slope times C-factor plus intercept, where the slope LogTTerm and
            ' the intercept BCT are cubics in liquid load. The fraction is 10 to that power; for
            ' example, an exponent of -2 gives 0.01, which is reported as 1 percent.
            LiqLoadDiv = LiqLoadAACTGpmFt2 * CoeffGPM
            CFactor = CFactorCTFtS * CoeffGPM
            LogTTerm = CoeffAACT + CoeffBCT * LiqLoadDiv + CCCT * LiqLoadDiv ^ 2 + DDCT * LiqLoadDiv ^ 3
            BCT = C1 + D1 * LiqLoadDiv + E1 * LiqLoadDiv ^ 2 + F1 * LiqLoadDiv ^ 3
            FldCorrExp = LogTTerm * CFactor + BCT
            FracEntrainment = 10.0# ^ FldCorrExp
            PctEntrainmentCT = FracEntrainment * 100        '%Entrainment in CT

            '===Reset Kittel Type 27 values back to original. "Un-change" to get at RT values ===
            '===         & "re-change" back to CT values changed above
            If intKittelType = 27 Then
                CoeffAACT = -5.793            'More accurate Kittel coefficients for lower vane %
                CoeffBCT = 1.1197
                CCCT = -0.010895
                C1 = -0.472998
                D1 = -0.309408
                E1 = 0.00329409
                C2 = 0.0
                D2 = 0.0
                E2 = 0.0
                K3 = -355.41
                L3 = 19.55
                M3 = -0.17745
                N3 = 0.43455
                O3 = -0.0014541
                P3 = -0.0000015361
                CoeffART = 7.149
                CoeffBRT = 0.0
                CcRT = 0.0
                G3 = -4.44202
                H3 = 0.0141796
                I3 = -0.0000776471
                F2 = 0.41115
                G2 = -0.011226
                H2 = 0.00012216
                ' The RT blend uses the same 16-to-35 fraction but driven by PctOpenRT. C2, D2 and
                ' E2 start at zero and move toward F2, G2 and H2, so at 18 percent open or less
                ' the tanh amplitude is zero. The tanh coefficients K3..P3 are never blended.
                If PctOpenRT > 18 Then
                    CTTerm = (PctOpenRT - 16.0#) / (35.0# - 16.0#)
                    CoeffAACT += (CoeffART - CoeffAACT) * CTTerm
                    CoeffBCT += (CoeffBRT - CoeffBCT) * CTTerm
                    CCCT += (CcRT - CCCT) * CTTerm
                    C1 += (G3 - C1) * CTTerm
                    D1 += (H3 - D1) * CTTerm
                    E1 += (I3 - E1) * CTTerm
                    C2 += (F2 - C2) * CTTerm
                    D2 += (G2 - D2) * CTTerm
                    E2 += (H2 - E2) * CTTerm
                End If
            End If
            ' Zeroing the amplitude and tanh coefficients makes AmpTerm zero. The type 30 RT
            ' exponent then reduces to a slope and an intercept, each linear in liquid load.
            If intKittelType = 30 Then  'ASME PTC 28 std 1974 gas pan Fld corr Fig 25 assume CT = RT
                CoeffAACT = 24.633
                CoeffBCT = -0.15883
                C1 = -12.178
                D1 = 0.10837
                CCCT = 0.0
                E1 = 0.0
                C2 = 0.0
                D2 = 0.0
                E2 = 0.0
                K3 = 0.0
                L3 = 0.0
                M3 = 0.0
                N3 = 0.0
                O3 = 0.0
                P3 = 0.0
            End If
            'KRT
            IGPM = 1
            CoeffGPM = 1.0#
            IGPMReset = 0
            LiqLoadDiv = LiqLoadAARTGpmFt2 * CoeffGPM
            CFactor = CFactorRTFtS * CoeffGPM
            ' The RT pass uses quadratics in liquid load, where the CT pass used cubics.
            LogTTerm = CoeffAACT + CoeffBCT * LiqLoadDiv + CCCT * LiqLoadDiv * LiqLoadDiv
            BCT = C1 + D1 * LiqLoadDiv + E1 * LiqLoadDiv * LiqLoadDiv
            AmpTerm = C2 + D2 * LiqLoadDiv + E2 * LiqLoadDiv * LiqLoadDiv
            SlopeTerm = K3 + L3 * LiqLoadDiv + M3 * LiqLoadDiv * LiqLoadDiv
            ShiftTerm = N3 + O3 * LiqLoadDiv + P3 * LiqLoadDiv * LiqLoadDiv
            ' The added term AmpTerm*(1+tanh(...)) moves smoothly between 0 and twice AmpTerm.
            ' When CFactor equals ShiftTerm, tanh is 0 and exactly AmpTerm is added; SlopeTerm
            ' sets how sharp that step is.
            FldCorrExp = LogTTerm * CFactor + BCT + AmpTerm * (1 + Math.Tanh(SlopeTerm * (CFactor - ShiftTerm)))
            FracEntrainment = 10.0# ^ FldCorrExp
            PctEntrainmentRT = FracEntrainment * 100        '%Entrainment in RT
        End If
    End Sub

    ''' <summary>
    ''' Handles types 26, 27, 28, 30, 31 and 32; any other type leaves both ByRef outputs unchanged.
    ''' Each branch forms a capacity for the CT side and for the RT side and returns
    ''' 85*C-factor/capacity. For example, a capacity of 0.4 and a C-factor of 0.3 give 63.75.
    ''' </summary>
    Public Sub JetFloodKittel(ByVal intKittelType As Short, ByVal TSInCT As Double, ByVal TSInRT As Double, ByVal PctOpenCT As Double,
                            ByVal PctOpenRT As Double, ByVal CFactorCTFtS As Double, ByVal CFactorRTFtS As Double,
                            ByVal LiqLoadAACTGpmFt2 As Double, ByVal LiqLoadAARTGpmFt2 As Double, ByRef JetFloodCT As Double,
                            ByRef JetFloodRT As Double)

        Dim CT As Double
        Dim CTBasic As Double
        Dim CT12 As Double
        Dim CT14 As Double
        Dim CT18 As Double
        Dim CTP35 As Double
        Dim CTexp As Double
        Dim RT As Double
        Dim RTBasic As Double
        Dim RT12 As Double
        Dim RT18 As Double
        Dim RT21 As Double
        Dim RT22 As Double
        Dim RT26 As Double
        Dim RTP35 As Double
        Dim RTexp As Double
        Dim RTPctOpen As Double
        Dim ConstA As Double
        Dim ConstB As Double
        Dim ConstC As Double
        Dim KDummy As Double
        Dim index As Short
        ' Every case runs its own lookups against the helper's tables, and some borrow spacing
        ' data from another type's tables.
        Select Case intKittelType

            Case 26

                index = ocal.intKittelIndex(intKittelType, True, ocal.BasicSpacingIn(intKittelType), ocal.BasicPctOpenArea(intKittelType))
                ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                ' Capacity has the form ConstA/(1 + ConstB*L + ConstC/L). With a zero liquid load
                ' and a nonzero ConstC, C/L is infinite, the capacity becomes zero and the jet
                ' flood becomes infinite.
                CTBasic = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                ' The capacity at 18 inch spacing and the actual CT open area is the base that any
                ' spacing correction is added to.
                index = ocal.intKittelIndex(intKittelType, True, 18, PctOpenCT)
                ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                CT = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                ' This is an exact Double comparison, so only a spacing of exactly 18 skips the
                ' correction.
                If TSInCT = 18 Then
                    CTexp = CT
                Else
                    RTPctOpen = PctOpenCT
                    ' Above 34 percent open, the two spacing lookups use the 26 percent tables.
                    ' The base CT still uses the actual open area.
                    If PctOpenCT > 34 Then RTPctOpen = 26
                    index = ocal.intKittelIndex(intKittelType, True, 18, RTPctOpen)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    CT18 = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                    index = ocal.intKittelIndex(intKittelType, True, 14, RTPctOpen)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    CT14 = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                    CTexp = (Math.Log(CT14) - Math.Log(CT18)) / (Math.Log(14 / 18))                'Logarithmic Scale
                    ' The linear slope per inch of spacing comes from the 14 and 18 inch
                    ' capacities; the log value computed just before is replaced here.
                    CTexp = (CT14 - CT18) / (14 - 18)                'Linear Scale
                    ' This is a linear shift from the 18 inch base. For example, CT18 = 0.40 and
                    ' CT14 = 0.32 give a slope of 0.02 per inch, so a 24 inch spacing adds 6*0.02
                    ' = 0.12 to CT.
                    CTexp = CT + (TSInCT - 18) * CTexp
                End If
                JetFloodCT = 85.0# * CFactorCTFtS / CTexp  'Set JetFoodCT as a function of Capacity of Reciprocal Pan

                ' Below 30 percent open, the RT capacity is looked up directly. At 30 or above, it
                ' is interpolated linearly between the 21 and 26 percent tables, extrapolating
                ' past 26. At 31 percent, this gives RT21 + 2*(RT26 - RT21). The result is stored
                ' in CT and serves as the RT base below.
                If PctOpenRT < 30 Then
                    index = ocal.intKittelIndex(intKittelType, False, 18, PctOpenRT)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    CT = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                Else
                    index = ocal.intKittelIndex(intKittelType, False, 18, 21)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RT21 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                    index = ocal.intKittelIndex(intKittelType, False, 18, 26)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RT26 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                    CT = RT21 + (RT26 - RT21) / 5 * (PctOpenRT - 21) 'linear interp between variable open areas 2/3/14
                End If
                If TSInRT = 18 Then
                    RTexp = CT
                Else
                    RTPctOpen = PctOpenRT
                    ' As on the CT side, open areas above 34 percent take their spacing slope from
                    ' the 26 percent tables.
                    If PctOpenRT > 34 Then RTPctOpen = 26
                    index = ocal.intKittelIndex(intKittelType, False, 18, RTPctOpen)              'Find index of array for tray spacing =18
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RT18 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                    index = ocal.intKittelIndex(intKittelType, False, 22, RTPctOpen)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RT22 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                    ' The RT spacing slope is linear per inch between the 18 and 22 inch tables,
                    ' where the CT side uses 14 and 18.
                    RTexp = (RT22 - RT18) / (22 - 18)                                     'Linear Scale
                    RTexp = CT + (TSInRT - 18) * RTexp
                End If
                JetFloodRT = 85.0# * CFactorRTFtS / RTexp 'Set JetFoodRT as a function of Capacity of Reciprocal Pan

            Case 27                                   '************* retro design curve start **********

                ' Open area 0 selects this type's basic 18 inch capacity, which is used as is at
                ' 17 percent open or less.
                index = ocal.intKittelIndex(intKittelType, True, 18, 0)              'Find index of array for tray spacing =18
                ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                CTBasic = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                CT = CTBasic  'to program Kittel vert ribbed baffle
                ' Above 17 percent, the capacity is blended toward the 35 percent table on a
                ' 16-to-35 fraction, and above 33 percent the 35 percent capacity is used
                ' directly. At 25.5 percent open, for example, CT lies halfway between CTBasic and
                ' CTP35.
                If PctOpenCT > 17 Then
                    index = ocal.intKittelIndex(intKittelType, True, 18, 35)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    CTP35 = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                    If PctOpenCT > 33 Then
                        CT = CTP35
                    Else
                        CT = CTBasic + (PctOpenCT - 16) * (CTP35 - CTBasic) / (35 - 16)
                    End If

                End If
                If TSInCT = 18 Then
                    CTexp = CT
                Else
                    RTPctOpen = PctOpenCT
                    If PctOpenCT > 34 Then RTPctOpen = 26
                    ' The spacing exponent is taken from the type 26 tables, not from type 27.
                    index = ocal.intKittelIndex(26, True, 18, RTPctOpen)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    CT18 = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                    index = ocal.intKittelIndex(26, True, 14, RTPctOpen)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    CT14 = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                    ' A log-log exponent x = ln(CT14/CT18)/ln(14/18) is used. With CT14 = 0.32 and
                    ' CT18 = 0.40, x is about 0.888, so a 24 inch spacing multiplies CT by
                    ' (24/18)^0.888, about 1.29. Both capacities must be positive, or Math.Log
                    ' yields NaN or negative infinity.
                    CTexp = (Math.Log(CT14) - Math.Log(CT18)) / (Math.Log(14 / 18))                'Logarithmic Scale
                    CTexp = CT * (TSInCT / 18) ^ CTexp
                End If
                JetFloodCT = 85.0# * CFactorCTFtS / CTexp  'Set JetFoodCT as a function of Capacity of Reciprocal Pan


                ' The RT side repeats the CT scheme: the basic table at open area 0, a blend
                ' toward 35 percent open above 17 percent, and a spacing exponent from the type 26
                ' tables.
                index = ocal.intKittelIndex(intKittelType, False, 18, 0)              'Find index of array for tray spacing =18
                ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                RTBasic = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                RT = RTBasic
                If PctOpenRT > 17 Then
                    index = ocal.intKittelIndex(intKittelType, False, 18, 35)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RTP35 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                    If PctOpenRT > 33 Then
                        RT = RTP35
                    Else
                        RT = RTBasic + (PctOpenRT - 16) * (RTP35 - RTBasic) / (35 - 16)
                    End If
                End If
                If TSInRT = 18 Then
                    RTexp = RT
                Else
                    RTPctOpen = PctOpenRT
                    If PctOpenRT > 34 Then RTPctOpen = 26
                    index = ocal.intKittelIndex(26, False, 18, RTPctOpen)              'Find index of array for tray spacing =18
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RT18 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                    index = ocal.intKittelIndex(26, False, 22, RTPctOpen)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RT22 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                    ' For RT, the exponent comes from the 22 and 18 inch tables, and capacity
                    ' scales as RT*(TSInRT/18)^x.
                    RTexp = (Math.Log(RT22) - Math.Log(RT18)) / (Math.Log(22 / 18))  'Logarithmic Scale
                    RTexp = RT * (TSInRT / 18) ^ RTexp
                End If
                JetFloodRT = 85.0# * CFactorRTFtS / RTexp 'Set JetFoodRT as a function of Capacity of Reciprocal Pan

            Case 30    '=== Baffle High and Valve Spray System with Turbulators

                '  Called (Y/N)       Equal Del   Variable   PSD     Satfunct   Heatbal
                '                       P         Downspds    FV      V&L       K&T
                '  by Subroutines      T         Blowout     K-K     Enthal.    Effic
                '                      Foam      K.Value   Decomp.     GPM    Max.capac
                '                      Limit       FPS     Diffusn     k&c    turbulator
                '
                '                      N          Y          *        N         N  *Y  if called by PSD sysem to fit Del P data
                '                                                                                '(fldcorr is used elsewhere for entrainment & TT
                '
                '===Imperial System Form
                '
                index = ocal.intKittelIndex(intKittelType, True, 18, 0)              'Find index of array for tray spacing =18
                ' Type 30 uses its own 18 and 12 inch tables at open area 0, so open area plays no
                ' part in its result.
                ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                CTBasic = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                If TSInCT = 18 Then
                    CTexp = CTBasic
                Else
                    CT18 = CTBasic
                    index = ocal.intKittelIndex(intKittelType, True, 12, 0)              'Find index of array for tray spacing =12
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    CT12 = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                    ' The exponent x = ln(CT12/CT18)/ln(12/18) is fitted on the 12 to 18 inch
                    ' span. The result is then applied as a power law to any spacing, including
                    ' spacings above 18.
                    CTexp = (Math.Log(CT12) - Math.Log(CT18)) / (Math.Log(12 / 18))
                    CTexp = CTBasic * (TSInCT / 18) ^ CTexp                 'Scale relationship CT*(Tspace)^x
                End If

                JetFloodCT = 85.0# * CFactorCTFtS / CTexp  'Set JetFoodCT as a function of Capacity of Reciprocal Pan
                ' The RT side mirrors the CT side with its own 18 and 12 inch tables.
                index = ocal.intKittelIndex(intKittelType, False, 18, 0)
                ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                RTBasic = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                If TSInRT = 18 Then
                    RTexp = RTBasic
                Else
                    RT18 = RTBasic
                    index = ocal.intKittelIndex(intKittelType, False, 12, 0)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RT12 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                    RTexp = (Math.Log(RT12) - Math.Log(RT18)) / (Math.Log(12 / 18))
                    RTexp = RTBasic * (TSInRT / 18) ^ RTexp
                End If
                JetFloodRT = 85.0# * CFactorRTFtS / RTexp 'Set JetFoodRT as a function of Capacity of Reciprocal Pan

            Case 28                                 '=== BAFFLE TOWER (2-pass) uses same jetflood correlation as Reciprocal Jet-Flood

                ' Type 28 reads its basic capacity with spacing and open area both 0, so that
                ' capacity does not depend on spacing.
                index = ocal.intKittelIndex(intKittelType, True, 0, 0)
                ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                CTBasic = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                If TSInCT = 18 Then
                    CTexp = CTBasic
                Else
                    ' The spacing exponent for type 28 comes from the type 30 tables at 18 and 12
                    ' inches, and is applied to type 28's own basic capacity.
                    index = ocal.intKittelIndex(30, True, 18, 0)              'Find index of array for tray spacing =18
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    CT18 = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                    index = ocal.intKittelIndex(30, True, 12, 0)              'Find index of array for tray spacing =12
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    CT12 = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                    CTexp = (Math.Log(CT12) - Math.Log(CT18)) / (Math.Log(12 / 18))
                    CTexp = CTBasic * (TSInCT / 18) ^ CTexp                 'Scale relationship CT*(Tspace)^x
                End If

                JetFloodCT = 85.0# * CFactorCTFtS / CTexp  'Set JetFoodCT as a function of Capacity of Reciprocal Pan
                index = ocal.intKittelIndex(intKittelType, False, 0, 0)
                ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                RTBasic = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                If TSInRT = 18 Then
                    RTexp = RTBasic
                Else
                    ' The RT exponent also comes from the type 30 RT tables, matching the CT side
                    ' of this case.
                    index = ocal.intKittelIndex(30, False, 18, 0)   '1/28/18 bug fix
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RT18 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)   '1/28/18 bug fix
                    index = ocal.intKittelIndex(30, False, 12, 0)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RT12 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                    RTexp = (Math.Log(RT12) - Math.Log(RT18)) / (Math.Log(12 / 18))
                    RTexp = RTBasic * (TSInRT / 18) ^ RTexp
                End If
                JetFloodRT = 85.0# * CFactorRTFtS / RTexp 'Set JetFoodRT as a function of Capacity of Reciprocal Pan


            Case 32

                ' Type 32 follows the same scheme as type 30, using its own 18 and 12 inch tables
                ' at open area 0.
                index = ocal.intKittelIndex(intKittelType, True, 18, 0)  'Find index of array for tray spacing =18
                ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                CTBasic = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)

                If TSInCT = 18 Then
                    CTexp = CTBasic
                Else
                    CT18 = CTBasic
                    index = ocal.intKittelIndex(intKittelType, True, 12, 0)            'Find index of array for tray spacing =12

                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    CT12 = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                    ' A power law fitted between 12 and 18 inches scales the 18 inch capacity to
                    ' TSInCT.
                    CTexp = (Math.Log(CT12) - Math.Log(CT18)) / (Math.Log(12 / 18))
                    CTexp = CTBasic * (TSInCT / 18) ^ CTexp                 'Scale relationship CT*(Tspace)^x
                End If

                JetFloodCT = 85.0# * CFactorCTFtS / CTexp  'Set JetFoodCT as a function of Capacity of Reciprocal Pan
                ' The RT side uses type 32's RT tables in the same way.
                index = ocal.intKittelIndex(intKittelType, False, 18, 0)
                ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                RTBasic = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)

                If TSInRT = 18 Then
                    RTexp = RTBasic
                Else
                    RT18 = RTBasic
                    index = ocal.intKittelIndex(intKittelType, False, 12, 0)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RT12 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                    RTexp = (Math.Log(RT12) - Math.Log(RT18)) / (Math.Log(12 / 18))
                    RTexp = RTBasic * (TSInRT / 18) ^ RTexp
                End If
                JetFloodRT = 85.0# * CFactorRTFtS / RTexp 'Set JetFoodRT as a function of Capacity of Reciprocal Pan

            Case 31
                ' Type 31 reads its basic capacity with spacing and open area 0, and borrows its
                ' spacing exponent from the type 32 tables, the way type 28 borrows from type 30.
                index = ocal.intKittelIndex(intKittelType, True, 0, 0)   '===Imperial System Form
                ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                CTBasic = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                If TSInCT = 18 Then
                    CTexp = CTBasic
                Else
                    ' Only the ratio of the type 32 capacities at 12 and 18 inches is used; the
                    ' scaled base is still type 31's own CTBasic.
                    index = ocal.intKittelIndex(32, True, 18, 0)              'Find index of array for tray spacing =18
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    CT18 = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                    index = ocal.intKittelIndex(32, True, 12, 0)              'Find index of array for tray spacing =12
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    CT12 = ConstA / (1.0# + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
                    CTexp = (Math.Log(CT12) - Math.Log(CT18)) / (Math.Log(12 / 18))
                    CTexp = CTBasic * (TSInCT / 18) ^ CTexp                 'Scale relationship CT*(Tspace)^x
                End If

                JetFloodCT = 85.0# * CFactorCTFtS / CTexp  'Set JetFoodCT as a function of Capacity of Reciprocal Pan
                index = ocal.intKittelIndex(intKittelType, False, 0, 0)
                ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                RTBasic = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                If TSInRT = 18 Then
                    RTexp = RTBasic
                Else
                    ' The RT exponent likewise comes from type 32's RT tables at 18 and 12 inches.
                    index = ocal.intKittelIndex(32, False, 18, 0)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RT18 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                    index = ocal.intKittelIndex(32, False, 12, 0)
                    ocal.GetKittelConstants(index, ConstA, ConstB, ConstC, KDummy, KDummy, KDummy, KDummy, KDummy)
                    RT12 = ConstA / (1.0# + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
                    RTexp = (Math.Log(RT12) - Math.Log(RT18)) / (Math.Log(12 / 18))
                    RTexp = RTBasic * (TSInRT / 18) ^ RTexp
                End If
                ' As in every case, an RT capacity of zero gives an infinite jet flood, and a NaN
                ' capacity gives NaN.
                JetFloodRT = 85.0# * CFactorRTFtS / RTexp 'Set JetFoodRT as a function of Capacity of Reciprocal Pan

        End Select
    End Sub

End Class
