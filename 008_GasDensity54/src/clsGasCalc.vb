Option Strict Off
Option Explicit On
'UPGRADE_NOTE: Namespace was added to resolve compiler errors when using GasDensity in a managed ActiveX DLL under VB6. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A2790EE8-836A-476E-BE79-ACB24DADEF58"'
''' <summary>
''' Water and natural gas property calculations. Out-of-range input returns 0, or sets an error code
''' for the natural gas methods.
''' </summary>
Public Class clsGasCalc
    'Summary of methods
    'SaturatedHumidity
    'WaterPressure

    'Create as new instance of references for units conversion and trayfunc
    Private mUConv As VelteRio.UConv
    Private F As AlleRio.TrayFunc

    'Declare module-scope variables and constants
    Private bt As Double 'in K
    Private b(4) As Double
    Private l(2) As Double
    Private B1(7, 2) As Double
    Private b9(6) As Double
    Private b9x(6) As Double
    Private bbx(6) As Double
    Private bx(7, 2) As Double
    Private xbx(2) As Double
    Private ns(7) As Short
    Private zs(7, 2) As Short
    Private bTSL(12) As Double
    Private K(7) As Double

    ''' <summary>
    ''' Fills the module arrays and creates mUConv and F. BoilingTemp and NaturalGasDensityKgM3 call
    ''' F, so New runs this first.
    ''' </summary>
    Private Sub SetCalculationConstants()
        'The following are measurement constants from file gmb.for
        'b(1) to b(4)
        b(0) = 0.7633333333
        b(1) = 0.4006073948
        b(2) = 0.08636081627
        b(3) = -0.8532322921
        b(4) = 0.3460208861

        'l(1) to l(2)
        l(0) = 15.74373327
        l(1) = -34.17061978
        l(2) = 19.31380707

        'B1(1,ND) to B1(8,ND), ND=1 to 3    
        B1(0, 0) = 0.06670375918
        B1(0, 1) = 1.388983801
        B1(0, 2) = 0

        B1(1, 0) = 0.08390104328
        B1(1, 1) = 0.02614670893
        B1(1, 2) = 0.03373439453

        B1(2, 0) = 0.4520918904
        B1(2, 1) = 0.1069036614
        B1(2, 2) = 0

        B1(3, 0) = -0.5975336707
        B1(3, 1) = -0.08847535804
        B1(3, 2) = 0

        B1(4, 0) = 0.5958051609
        B1(4, 1) = -0.5159303373
        B1(4, 2) = 0.2075021122

        B1(5, 0) = 0.1190610271
        B1(5, 1) = -0.09867174132
        B1(5, 2) = 0

        B1(6, 0) = 0.1683998803
        B1(6, 1) = -0.05809438001
        B1(6, 2) = 0

        B1(7, 0) = 0.006552390126
        B1(7, 1) = 0.0005710218649
        B1(7, 2) = 0

        'b9(1) to b9(6)
        b9(0) = 193.6587558
        b9(1) = -1388.522425
        b9(2) = 4126.607219
        b9(3) = -6508.211677
        b9(4) = 5745.984054
        b9(5) = -2693.088365
        b9(6) = 523.5718623

        'ns(1) to ns(7)
        ns(0) = 1
        ns(1) = 2
        ns(2) = 1
        ns(3) = 1
        ns(4) = 2
        ns(5) = 1
        ns(6) = 1
        ns(7) = 1

        'The following are temperature relations from file gmb.for
        'z(NN,ND), NN=1 to 7, ND=1 to 3
        zs(0, 0) = 13
        zs(0, 1) = 3
        zs(0, 2) = 0
        zs(1, 0) = 18
        zs(1, 1) = 2
        zs(1, 2) = 1
        zs(2, 0) = 18
        zs(2, 1) = 10
        zs(2, 2) = 0
        zs(3, 0) = 25
        zs(3, 1) = 14
        zs(3, 2) = 0
        zs(4, 0) = 32
        zs(4, 1) = 28
        zs(4, 2) = 24
        zs(5, 0) = 12
        zs(5, 1) = 11
        zs(5, 2) = 0
        zs(6, 0) = 24
        zs(6, 1) = 18
        zs(6, 2) = 0
        zs(7, 0) = 24
        zs(7, 1) = 14
        zs(7, 2) = 0

        'K(1) to K(7)
        K(0) = 1
        K(1) = -7.691234564
        K(2) = -26.08023696
        K(3) = 168.1706546
        K(4) = 64.23285504
        K(5) = -118.9646225
        K(6) = 4.16711732
        K(7) = 20.9750676

        'bTSL(1) to bTSL(12)
        'Tsai, pp26-27
        'This constant variable correlates known tray separation factors with liquid loading factors for a 10 tray column
        bTSL(0) = 1
        bTSL(1) = 1.52264682686
        bTSL(2) = -0.682309517937
        bTSL(3) = 0.164114951723
        bTSL(4) = -0.00202321648831
        bTSL(5) = -0.00192391110748
        bTSL(6) = -0.000574549418696
        bTSL(7) = 0.0000684115542402
        bTSL(8) = 0.0000336500068426
        bTSL(9) = -0.0000123422483951
        bTSL(10) = 0.00000148265501702
        bTSL(11) = -0.00000102116445578
        bTSL(12) = -0.00000409080904092

        'create the units conversion object
        mUConv = New VelteRio.UConv

        'create the trayfunc object
        F = New AlleRio.TrayFunc
    End Sub

    Public Sub New()
        'call the routine to set calculation constants
        SetCalculationConstants()
    End Sub

    Public Function SaturatedHumidity(ByVal TempF As Double, _
                                      ByVal PressPsia As Double, _
                                      ByVal TotMolWt As Double) As Double
        Dim TempK, Pressure As Double
        'Convert temp from F to K
        TempK = (TempF + 459.67) / 1.8
        'Get water pressure
        Pressure = WaterPressure(TempK)
        'If water is entirely vaporized, humidity ratio = 1
        If Pressure >= PressPsia Then
            SaturatedHumidity = 1
        Else
            ' A non-positive molecular weight returns 1 instead of dividing by it.
            If TotMolWt > 0 Then
                ' Mass of water per mass of the other gas: 18.016 over the gas molecular weight,
                ' times the ratio of partial pressures. Outside the WaterPressure range the water
                ' pressure is 0, so the result is 0.
                SaturatedHumidity = 18.016 / TotMolWt * Pressure / (PressPsia - Pressure)
            Else : SaturatedHumidity = 1
            End If
        End If
    End Function

    Public Function WaterPressure(ByVal TemperatureK As Double) As Double
        Dim F0 As Double
        Dim wsum As Double
        Dim ratio As Double
        Dim ratiol As Double
        Const PressurePSIA As Double = 218.307

        Dim A(9) As Double

        A(0) = 1
        A(1) = -7.691234564
        A(2) = -26.08023696
        A(3) = -168.1706546
        A(4) = 64.23285504
        A(5) = -118.9646225
        A(6) = 4.16711732
        A(7) = 20.9750676
        A(8) = 1000000000.0#
        A(9) = 6

        '   Validity between 647.3 deg K and 273.25 deg K
        '   Calculation uses International Steam Tables equation (Keenan et al, 1969)

        F0 = TemperatureK / 647.3

        ' Outside 0.421 < F0 <= 1, about 272.5 K to 647.3 K, the result is 0 rather than an error.
        ' BoilingTemp uses that 0 as its signal to step its guess down.
        If F0 > 1 Or F0 <= 0.421 Then
            WaterPressure = 0
        Else

            wsum = 0
            Dim K As Short
            For K = 1 To 5
                wsum = wsum + A(K) * (1 - F0) ^ K
            Next K
            ratio = wsum / (1 + A(6) * (1 - F0) + A(7) * (1 - F0) ^ 2) / F0 _
                    - (1 - F0) / (A(8) * (1 - F0) ^ 2 + A(9))
            ratiol = Math.Exp(ratio)
            ' At the top of the range F0 = 1 makes wsum and ratio 0, so the result is 218.307 *
            ' 14.696, about 3208.2.
            WaterPressure = PressurePSIA * ratiol * 14.696
        End If

    End Function

    Public Function BoilingTemp(ByVal P As Double) As Double
        'Returns temperature in F
        'Input pressure in psia
        ' * For water only
        Dim I As Short
        Dim TK As Double
        Dim D As Double
        Dim A As Double
        Dim EPS As Double
        Dim IW As Short
        IW = 1
        D = 1
        EPS = 0.0001
        TK = 400
        Dim Y1, Y2 As Double
        Dim XLow As Double = 0
        Dim B As Double = 5000

        For I = 1 To 500
            Dim Y As Double = WaterPressure(TK)
            ' A zero, or a pressure more than 5 psi above the target, means the guess is too hot
            ' or out of range. The guess becomes the new upper bound and drops 10 K, and IW = 1
            ' restarts the iteration from there.
            If Y = 0 Or Y > P + 5 Then
                B = TK
                TK = B - 10
                IW = 1
            Else
                A = Y - P
                ' The loop ends when F.Iterate returns a positive value. After 500 passes the last
                ' TK is converted anyway, with no error signalled.
                If F.Iterate(TK, A, D, EPS, XLow, B, IW, Y1, Y2) > 0 Then Exit For
            End If
        Next I
        ' Kelvin to Fahrenheit using 273.16, so TK = 373.16 gives 212 F.
        BoilingTemp = (TK - 273.16) * 1.8 + 32
    End Function

    ''' <summary>
    ''' Iterates Z toward a root of A7*Z^3 - B7*Z^2 + C7*Z - D7. Z is the starting guess on entry
    ''' and the result on exit.
    ''' </summary>
    Friend Sub CUBE(ByVal A7 As Double, ByVal B7 As Double, ByVal C7 As Double, ByVal D7 As Double, ByRef Z As Double)
        Dim Z0, A, B As Double
        Dim I As Short
        Z0 = Z
        For I = 1 To 150
            A = Z * (3 * A7 * Z - 2 * B7) + C7
            If A <= 0 Then
                ' When the slope is not positive the Newton step is unusable. Z jumps instead to
                ' the lower root of the slope 3*A7*Z^2 - 2*B7*Z + C7. A negative discriminant is
                ' clamped to 0, which gives Z = B7 / 3 / A7.
                B = 1 - 3 * A7 * C7 / B7 / B7
                If B <= 0 Then B = 0
                Z = B7 * (1 - System.Math.Sqrt(B)) / 3 / A7
                Exit For
            Else
                B = (Z * (Z * (Z * A7 - B7) + C7) - D7) / A
                ' Newton step f/f' with a curvature correction built from the cubic's second
                ' derivative.
                Z = Z - B / (1 - B * (3 * A7 * Z - B7 - B) / A)
                ' Converged once the relative change is below 1e-6. After 150 passes the last Z
                ' stands.
                If System.Math.Abs(Z / Z0 - 1) < 0.000001 Then Exit Sub
                Z0 = Z
            End If
        Next I
    End Sub

    Friend Function GasDensKgM3(ByVal TC As Double, ByVal PPA As Double) As Double
        Dim TAU, DELTA As Double
        Dim BDB(10, 5) As Double
        Dim BN(10, 5) As Double
        Dim B0(9) As Double
        Dim GAMMA(6) As Double
        Dim COEF(6) As Double
        Dim UR(10, 4) As Double
        Dim CR, CCR As Double
        Dim EX, GDRR, EXR As Double
        Dim B, C1, GAMMA1, BK, DD, M, N, P, Q As Double
        Dim I, K, L, KK As Short

        ' Reduced temperature and pressure: 100 C and 101325 Pa give TAU = 0.5765 and DELTA =
        ' 0.004581.
        TAU = (TC + 273.15) / 647.3
        DELTA = PPA * 0.000001 / 22.12
        ' Entries left unset stay 0, so a BDB of 0 raised with exponent 0 adds nothing to the sums
        ' below.
        For I = 1 To 8
            For L = 1 To 3
                BN(I, L) = 0
                BDB(I, L) = 0
            Next L
            For L = 1 To 2
                UR(I, L) = 0
            Next L
        Next I
        BN(1, 1) = 13
        BN(1, 2) = 3
        BN(2, 1) = 18
        BN(2, 2) = 2
        BN(2, 3) = 1
        BN(3, 1) = 18
        BN(3, 2) = 10
        BN(4, 1) = 25
        BN(4, 2) = 14
        BN(5, 1) = 32
        BN(5, 2) = 28
        BN(5, 3) = 24
        BN(6, 1) = 12
        BN(6, 2) = 11
        BN(7, 1) = 24
        BN(7, 2) = 18
        BN(8, 1) = 24
        BN(8, 2) = 14
        UR(6, 1) = 14
        UR(7, 1) = 19
        UR(8, 1) = 54
        UR(8, 2) = 27
        COEF(1) = 28.56067796
        COEF(2) = -54.38923329
        COEF(3) = 0.4330662834
        COEF(4) = -0.6547711697
        COEF(5) = 0.08565182058

        BDB(1, 1) = 0.06670375918
        BDB(1, 2) = 1.388983801
        BDB(2, 1) = 0.08390104328
        BDB(2, 2) = 0.02614670893
        BDB(2, 3) = -0.03373439453
        BDB(3, 1) = 0.4520918904
        BDB(3, 2) = 0.1069036614
        BDB(4, 1) = -0.5975336707
        BDB(4, 2) = -0.08847535804
        BDB(5, 1) = 0.5958051609
        BDB(5, 2) = -0.5159303373
        BDB(5, 3) = 0.2075021122
        BDB(6, 1) = 0.1190610271
        BDB(6, 2) = -0.09867174132
        BDB(7, 1) = 0.1683998803
        BDB(7, 2) = -0.05809438001
        BDB(8, 1) = 0.006552390126
        BDB(8, 2) = 0.0005710218649
        B0(1) = 193.6587558
        B0(2) = -1388.522425
        B0(3) = 4126.607219
        B0(4) = -6508.211677
        B0(5) = 5745.984054
        B0(6) = -2693.088365
        B0(7) = 523.5718623
        GAMMA(1) = 0.4006073948
        GAMMA(2) = 0.08636081627
        GAMMA(3) = -0.8532322921
        GAMMA(4) = 0.3460208861

        Dim C As Double = 0.7633333333
        B = C * (1 - TAU)
        B = System.Math.Exp(B)
        C1 = 16.83599274 * TAU
        GAMMA1 = (19.31380707 * TAU - 34.17061978) * TAU + 15.74373327
        ' BK is the derivative of GAMMA1 with respect to TAU.
        BK = -34.17061978 + 38.62761414 * TAU
        DD = 4.260321148 * TAU / DELTA
        N = 0
        M = 0
        P = 0
        Q = 0
        For I = 5 To 1 Step -1
            CR = 0
            CCR = 0
            P = P * TAU + (I - 2) * COEF(I)
            K = 2
            ' Only rows 2 and 5 carry a third exponent.
            If I = 2 Or I = 5 Then K = 3
            For L = 1 To K
                Q = BDB(I, L) * B ^ BN(I, L)
                CR = CR + Q
                CCR = CCR + Q * (1 + BN(I, L) * C * TAU)
            Next L
            ' Horner's rule in DELTA, building the sum of I * CR * DELTA^(I-1).
            N = N * DELTA + I * CR
            M = (M + CCR) * DELTA
        Next I
        DD = DD - N
        C1 = C1 - M - P
        For I = 6 To 8
            GDRR = 0
            N = 0
            KK = 1
            If I = 8 Then KK = 2
            For L = 1 To KK
                EX = GAMMA(I + L - 6) * B ^ UR(I, L)
                N = N + EX
                Q = Q + EX * UR(I, L)
            Next L
            N = N + DELTA ^ (2 - I)
            For L = 1 To 2
                EXR = BDB(I, L) * B ^ BN(I, L)
                GDRR = GDRR + EXR
                P = P + EXR * (1 + BN(I, L) * C * TAU - C * TAU * Q / N)
            Next L
            DD = DD - (I - 2) * DELTA ^ (1 - I) * GDRR / N / N
            C1 = C1 - P / N
        Next I
        N = DELTA / GAMMA1
        N = N ^ 10
        GDRR = 0

        P = 0
        ' Horner's rule in B: GDRR becomes the sum of B0(I) * B^(I-1).
        For I = 7 To 1 Step -1
            Q = 10 * BK / GAMMA1 + I * C
            GDRR = GDRR * B + B0(I)
            P = P * B + B0(I) * (1 + TAU * Q)
        Next I
        DD = DD + 11 * N * GDRR
        C1 = C1 + DELTA * N * P
        ' DD times 0.00317 is taken as volume per kg, so its reciprocal is the density in kg/m3.
        DD = 0.00317 * DD
        C1 = 70120.4 * C1
        GasDensKgM3 = 1 / DD

    End Function

    Public Function NaturalGasDensityKgM3(ByVal TempK As Double, _
                                          ByVal PressBar As Double, _
                                          ByRef intError As Short) As Double
        'Returns Natural Gas Density in kg/m3

        'input
        'TempK = temperature in degrees K
        'PressBar = pressure in bar
        'intError = error code (1=temp range, 2=press range)

        'Declare dimension sizes, counters, limits, and indexing variables
        Dim parr(20) As Double      'array of known values (constants, temperatures, pressures) for interpolation
        Dim glgd(20) As Double      'array of known gas densities for interpolation
        Dim tarrx(10) As Double     'array of known temperatures (integers K)
        Dim gla(10) As Double       'array of interpolation coefficients
        Dim parrx(20) As Double     'array of known pressures


        '---
        'Fill the array of temperatures (K)
        tarrx(0) = 100
        tarrx(1) = 150
        tarrx(2) = 200
        tarrx(3) = 250
        tarrx(4) = 300
        tarrx(5) = 350
        tarrx(6) = 400
        tarrx(7) = 450
        tarrx(8) = 500

        'fill the array of pressures (bar)
        parrx(0) = 1
        parrx(1) = 5
        parrx(2) = 10
        parrx(3) = 20
        parrx(4) = 40
        parrx(5) = 60
        parrx(6) = 80
        parrx(7) = 100
        parrx(8) = 150
        parrx(9) = 200
        parrx(10) = 300
        parrx(11) = 400
        parrx(12) = 500

        Dim ratio As Double

        'fill the table of gas densities (kg/m3)
        'see page 33 of 'Properties Table of Natural Gas' (GRI-01/0149)
        'rows = pressures, from 1 bar to 500 bar as established with the pressure array
        'columns = temperatures, from 100 K to 500 K in 50 K increments
        Dim glgda As Object
        ' 13 rows of 9 values, one row per pressure in parrx and one column per temperature in
        ' tarrx. Entry (p, t) therefore sits at p * 9 + t, and the largest index used is 12 * 9 +
        ' 8 = 116.
        glgda = New Object() {438.5964, 1.3053, 0.9776, 0.7743, 0.6443, 0.5518, _
               0.4826, 0.4225, 0.3859, 438.5965, 6.9735, 4.985, _
               3.9231, 3.2436, 2.7693, 2.4178, 2.1473, 1.9301, 440.5286, _
               15.5521, 10.4167, 7.9745, 6.5445, 5.5617, 4.8473, 4.2974, _
               3.861, 440.5286, 361.0108, 22.4215, 16.5016, 13.3156, 11.2233, _
               9.737, 8.6058, 7.722, 442.4779, 364.9635, 56.8182, 35.5872, _
               27.5482, 22.8311, 19.6078, 17.2712, 15.4321, 442.4778, _
               369.00369, 162.601626, 57.80346821, 42.73504274, 34.84320557, _
               26.31578947, 25.90673575, 23.14814815, 444.4444444, 373.1343284, _
               243.309, 84.0336, 58.4795, 46.9484, 39.6825, 34.6021, 30.86419753, _
               446.4285714, 375.9398496, 266.6666667, 112.6126126, 76.9231, _
               59.17159763, 49.7512, 43.29, 38.4615, 448.4304933, 383.1417625, _
               270.2702703, 180.1801802, 117.370892, 90.0901, 74.6269, _
               64.5161, 57.1429, 452.4886878, 390.625, 314.4654088, 223.7136465, _
               155.2795031, 119.474313, 99.00990099, 84.7458, 76.9231, 458.7155963, _
               401.6064257, 337.8378378, 271.00271, 210.9704641, 168.6340641, _
               141.2429379, 122.2493888, 108.2251082, 1000, 409.8360656, _
               354.6099291, 277.7777778, 246.3054187, 205.7613169, 175.7469244, _
               178.5714286, 137.1742112, 1000, 418.41, 367.6470588, 317.4603175, _
               271.7391304, 233.6448598, 203.252, 180.1801802, 162.3376623}

        NaturalGasDensityKgM3 = 0

        'Set checks

        'check temperature range
        'if TempK < 100k and >500k, then set error
        If TempK < tarrx(0) Or TempK > tarrx(8) Then
            intError = 1

            'check pressure range
            'if PressBar < 1 bar and > 500 bar, then set error
        ElseIf PressBar < parrx(0) Or PressBar > parrx(12) Then
            intError = 2

        Else
            'Begin interpolation

            '----
            '1) Find the nearest pressure values that straddle the input pressure
            '-----

            'declare required variables
            Dim p0 As Short 'lower pressure index
            Dim p1 As Short 'upper pressure index
            Dim t0 As Short 'lower temperature index
            Dim t1 As Short 'upper temperature index

            Dim i As Short

            ' The range check guarantees a bracket is found. An input on a grid point uses the
            ' interval below it, and 1 bar gives p0 = 0, p1 = 1.
            For i = 1 To 12
                If PressBar <= parrx(i) Then
                    p0 = i - 1
                    p1 = i
                    Exit For
                End If
            Next i

            '----
            '2) Find the nearest points in the temperature array that straddle the input temperature
            '-----
            For i = 1 To 8
                If TempK <= tarrx(i) Then
                    t0 = i - 1
                    t1 = i
                    Exit For

                End If
            Next i

            '----
            '3) Define known variables at the four corner points of the table
            '----
            parr(0) = 1
            parr(1) = 1
            parr(2) = 1
            parr(3) = 1

            parr(8) = parrx(p0)
            parr(9) = parrx(p0)
            parr(10) = parrx(p1)
            parr(11) = parrx(p1)

            parr(4) = tarrx(t0)
            glgd(0) = glgda(p0 * 9 + t0)
            parr(5) = tarrx(t1)
            glgd(1) = glgda(p0 * 9 + t1)
            parr(6) = tarrx(t0)
            glgd(2) = glgda(p1 * 9 + t0)
            parr(7) = tarrx(t1)
            glgd(3) = glgda(p1 * 9 + t1)

            '---
            '4) Perform interpolations using the LISRE function of the trayfunc object
            '----

            'first-level interpolation
            F.Lisre(gla, parr, glgd, 3, 4)
            ' This first fit is overwritten by the second fit below.
            NaturalGasDensityKgM3 = gla(0) + gla(1) * TempK + gla(2) * PressBar

            '---
            '5) Repeat with points linearly interpolated at the input temperature and pressure
            '----
            parr(0) = 1
            parr(1) = 1
            parr(2) = 1
            parr(3) = 1
            parr(8) = parrx(p0)
            parr(9) = parrx(p1)

            parr(4) = TempK
            'fraction of the temperature interval
            ratio = (TempK - tarrx(t0)) / (tarrx(t1) - tarrx(t0))
            i = p0 * 9 + t0
            glgd(0) = glgda(i) + (glgda(i + 1) - glgda(i)) * ratio

            parr(5) = TempK
            i = p1 * 9 + t0
            glgd(1) = glgda(i) + (glgda(i + 1) - glgda(i)) * ratio

            parr(6) = tarrx(t0)
            parr(10) = PressBar
            i = p0 * 9 + t0
            'fraction of the pressure interval
            ratio = (PressBar - parrx(p0)) / (parrx(p1) - parrx(p0))
            glgd(2) = glgda(i) + (glgda(p1 * 9 + t0) - glgda(i)) * ratio

            parr(11) = PressBar
            parr(7) = tarrx(t1)
            i = p0 * 9 + t1
            glgd(3) = glgda(i) + (glgda(p1 * 9 + t1) - glgda(i)) * ratio

            'final interpolation - total density (kg/m3)
            F.Lisre(gla, parr, glgd, 3, 4)
            NaturalGasDensityKgM3 = gla(0) + gla(1) * TempK + gla(2) * PressBar

        End If

    End Function

    Public Function NaturalGasSaturatedDensityKgM3(ByRef TempK As Double, _
                                                   ByRef PressBar As Double, _
                                                   ByRef intError As Short) As Double
        'Declare dimensions, counters, limits, and indexing variables
        Dim t As Object
        Dim Q As Object
        Dim P As Object

        'Fill the array of temperatures (K)
        t = New Object() {90.7, 95, 100, 105, 110, 115, 120, 125, 130, 135, 140, 145, 150, _
        155, 160, 165, 170, 175, 180, 185, 190}

        'fill the array of pressures (bar)
        Q = New Object() {0.117, 0.198, 0.345, 0.565, 0.884, 1.325, 1.919, 2.693, 3.681, _
        4.912, 6.422, 8.246, 10.41, 12.97, 15.94, 19.39, 23.81, 27.81, 32.86, _
        38.59, 45.2}

        'fill the array of gas densities (kg/m3)
        P = New Object() {0.2515, 0.406, 0.6761, 1.0638, 1.6, 2.3256, 3.268, 4.4843, 5.988, _
        7.874, 10.2041, 12.987, 16.3934, 20.4082, 25.641, 31.25, 38.4615, 50, _
        62.5, 83.3333, 125}

        'Set up error checks

        'if temperature (K) is less than 90.7 or more than 190 then set error
        'if pressure (BAR) is less than .117 or more than 45.2 then set error
        Dim test As Boolean

        NaturalGasSaturatedDensityKgM3 = 0

        ' A positive pressure makes pressure the input; otherwise temperature is the input. The
        ' other argument is overwritten through ByRef with its saturation value.
        If PressBar > 0 Then test = True Else test = False
        If test Then
            If PressBar < Q(0) Or PressBar > Q(20) Then
                intError = 3
                Exit Function
            End If
        Else
            If TempK < t(0) Or TempK > t(20) Then
                intError = 4
                Exit Function
            End If
        End If

        ' intError ends as the flag from the second Interpolate call, which is 0 when the input
        ' lies in the table.
        If test Then
            ' For 1.0 bar, between 0.884 and 1.325, the temperature is 110 + 5 * 0.116 / 0.441,
            ' about 111.3 K.
            TempK = Interpolate(Q, t, 20, PressBar, intError)
            NaturalGasSaturatedDensityKgM3 = Interpolate(Q, P, 20, PressBar, intError)
        Else
            PressBar = Interpolate(t, Q, 20, TempK, intError)
            NaturalGasSaturatedDensityKgM3 = Interpolate(t, P, 20, TempK, intError)
        End If
    End Function

    ''' <summary>
    ''' Linear interpolation in tables indexed 0 to N. X must ascend so that the first X(I) &gt;= X0
    ''' brackets X0.
    ''' </summary>
    Public Function Interpolate(ByRef X As Object, ByRef Y As Object, ByVal N As Short, ByVal X0 As Double, ByRef IW As Short) As Double
        '   X,Y = arrays to be interpolated
        ' N = (counter) total number of rows to process
        'X0 = (input) value at which to interpolate
        'IW = error flag (1 = X0 outside the range of X)

        Dim Y0, ARG, CNST As Double
        Dim I As Short

        'Error checks
        CNST = 0.00001
        ' A tolerance of 1e-5 lets values at the table ends count as inside. Beyond it IW = 1 and
        ' the nearest end value of Y is returned.
        If X0 < X(0) - CNST Then
            IW = 1
            Y0 = Y(0)
        ElseIf X0 > X(N) + CNST Then
            IW = 1
            Y0 = Y(N)
        Else
            IW = 0
            Y0 = Y(N)
            For I = 1 To N
                If X0 <= X(I) Then
                    ' The line through (X(I-1), Y(I-1)) and (X(I), Y(I)), written as one fraction.
                    ARG = (Y(I) - Y(I - 1)) * X0
                    CNST = X(I) * Y(I - 1) - Y(I) * X(I - 1)
                    Y0 = (ARG + CNST) / (X(I) - X(I - 1))
                    Exit For
                End If
            Next I
        End If
        Interpolate = Y0
    End Function

End Class
