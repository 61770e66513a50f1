' Computes the performance of a fiber-bed mist eliminator. FIBDP turns element geometry into an
' effective filtering area, derives the bed velocity and a capacity factor, then either computes
' pressure drop from velocity or, when velocity is not positive, back-solves velocity from a
' pressure drop. Results come back through the ByRef arguments, some of which also act as inputs.
' When a tower diameter is given it also works out gas speeds inside the element cores and in the
' tower space around them, and orders them by flow direction and mounting.
Imports KGUnitConversion.UConv
Imports AlleRio


Namespace QualaNex
Public Class clsFBDPCalc
    Dim Convert As New VelteRio.UConv
    Dim TrayFn As New AlleRio.TrayFunc

    ''' <summary>
    ''' Callers seed Velocity, PressureDropAW and PDrop90 before the call: a positive Velocity means
    ''' "compute pressure drop", and a zero Velocity means "solve for velocity". J1 to J9 are
    ''' correlation coefficients used as given.
    ''' </summary>
    Sub FIBDP(ByVal intDeviceID As Short, ByVal MistLoad As Double, ByVal GasTotRateFt3Min As Double, ByVal TwrDia As Double, _
     ByVal BedThickness As Double, ByVal FiberDia As Double, ByVal BedDensLbFt3 As Double, _
     ByVal NoOfElements As Short, ByVal ElementOD As Double, ByVal ElementHt As Double, _
     ByVal VapDensLbFt3 As Double, ByVal InnerElementOD As Double, ByVal InnerElementHt As Double, _
     ByVal IsHanging As Boolean, ByVal VapVisc As Double, _
     ByRef EffectiveAreaFt2 As Double, ByRef Velocity As Double, ByRef VelocityA As Double, ByRef OutVelocity As Double, _
     ByRef OutVelocityInner As Double, ByRef PressureDropAW As Double, ByRef PDrop90 As Double, ByVal isModel As Boolean, _
     ByVal isForwardFlow As Boolean, ByVal J1 As Double, ByVal J2 As Double, ByVal J3 As Double, _
     ByVal J4 As Double, ByVal J5 As Double, ByVal J6 As Double, ByVal J7 As Double, ByVal J8 As Double, _
     ByVal J9 As Double, ByRef Fs_FbedVel As Double, ByRef OutVelocityGlobal As Double)

        '*******************************************************************************
        '************* CALCULATES THE VELOCITY THROUGH THE FIBER BED SEPARATOR *********
        '*******************************************************************************

        Dim EffectiveAreaFt As Double
        Dim ElementArea As Double
        Dim InnElArea As Double
        Dim Couns As Double
        Dim InnerModArea As Double
        Dim EffInLenFt As Double
        Dim EffOutLenFt As Double
        Dim OutModArea As Double

        Dim DiaDiff As Double
        Dim DiaRatio As Double
        Dim ElThckFt As Double
        Dim InnerElThckFt As Double
        Dim MidDiaFt As Double
        Dim ElLenFt As Double
        Dim PdropCoeff As Double
        Dim MCPFct1 As Double
        Dim MCPFct2 As Double
        Dim MCPFactor As Double
        Dim OElArea As Double
        Dim RatioInner As Double
        Dim RatioOut As Double

        '*******************************************************************************
        '******************** CALC ELEMENT EFFECTIVE AREA ******************************

        ' Calculate the effective area.

        ElThckFt = ElementOD - 2.0 * BedThickness
        ' ElThckFt is really the inside diameter (OD less two bed thicknesses), so
        ' DiaDiff/ln(DiaRatio) is the log-mean of inside and outside diameters. Example: OD 24 and
        ' bed 2 give 20, ratio 1.2, and a mid diameter of 4/ln 1.2 ≈ 21.94.
        DiaDiff = ElementOD - ElThckFt
        DiaRatio = ElementOD / ElThckFt

        If DiaRatio > 0 Then
            MidDiaFt = DiaDiff / System.Math.Log(DiaRatio)
        Else
            MidDiaFt = 0.0001
        End If
        ' Dividing by 144 converts square inches to square feet. For example, 10 elements of
        ' height 120 with the diameters above give 10 × π × 21.94 × 118 / 144 ≈ 565 ft².
        ElLenFt = ElementHt - BedThickness
        EffectiveAreaFt = NoOfElements * (3.14159265359 * MidDiaFt * ElLenFt / 144.0)

        ' Calculate the area of the inner element

        ElementArea = 0.0
        ' The inner concentric element is counted only when both of its dimensions are positive.
        ' InnerElThckFt is kept for the tower-velocity section below.
        If InnerElementOD > 0.0# And InnerElementHt > 0.0# Then

            InnerElThckFt = InnerElementOD - 2.0 * BedThickness
            DiaDiff = InnerElementOD - InnerElThckFt
            DiaRatio = InnerElementOD / InnerElThckFt
            If DiaRatio > 0 Then
                MidDiaFt = DiaDiff / System.Math.Log(DiaRatio)
            Else
                MidDiaFt = 0.0001
            End If
            ElLenFt = InnerElementHt - BedThickness
            ElementArea = NoOfElements * (3.14159265359 * MidDiaFt * ElLenFt / 144.0)

        End If

        EffectiveAreaFt2 = EffectiveAreaFt + ElementArea

        'Calculate velocity through element bed = total flowrate / element area

        Velocity = GasTotRateFt3Min / EffectiveAreaFt2
        ' This converts ft/min to ft/s and scales by the square root of vapor density.
        Fs_FbedVel = Velocity / 60.0 * System.Math.Sqrt(VapDensLbFt3)

        ' At exactly 50 the load term ((50+1)/51)^0.075 equals 1, so the two branches meet without
        ' a jump. A load of 101 gives 2^0.075 ≈ 1.053.
        If MistLoad >= 50.0 Then
            MCPFct1 = ((MistLoad + 1.0) / 51.0) ^ 0.075 * (J9 / FiberDia) ^ 2.0
        Else
            MCPFct1 = 1.0 * (J9 / FiberDia) ^ 2.0
        End If

        MCPFct2 = BedThickness * BedDensLbFt3 / (J8 * J7) * VapVisc / 0.018
        MCPFactor = MCPFct1 * MCPFct2

        'Calculate pressure drop
        If intDeviceID = 18 Or intDeviceID = 17 Or intDeviceID = 20 Or intDeviceID = 15 Or intDeviceID = 19 Or intDeviceID = 16 Then
            PressureDropAW = J1 * (Velocity * 0.01) ^ J2 * MCPFactor
        ElseIf Not isModel Then
            If intDeviceID = 14 Then
                ' With no velocity given, velocity is solved from the caller's PressureDropAW
                ' using the J4/J5 inverse correlation.
                If Velocity <= 0.0 Then
                    Velocity = J4 * PressureDropAW ^ J5 / MCPFactor
                Else
                    PressureDropAW = J1 * Velocity ^ J2 * MCPFactor
                End If
            ElseIf Velocity > 0.001 Then
                PressureDropAW = (J1 + J2 * Velocity + J3 * Velocity ^ 2.0) * MCPFactor
            Else
                ' The inverse uses 0.9 × PDrop90 as the target drop, matching PDrop90 =
                ' PressureDropAW/0.9 set below.
                Velocity = (J4 + J5 * PressureDropAW + J6 * (PDrop90 * 0.9) ^ 2.0) / MCPFactor
            End If
        Else
            Dim intB As Double
            Dim intD As Double
            Dim intG As Double
            Dim intH As Double
            Dim intJ As Double
            Dim intK As Double
            Dim intN As Double

            'Constants for Device to determine Coeffecient and Exponent of "n" relationship to Pressure Drop
            intB = 1.0
            intD = 0.0
            intG = 1.0
            intH = 2.0

            ' IDs not listed here leave PdropCoeff at 0. Device 14 changes the velocity exponent
            ' (intB) and the fiber and density exponents.
            Select Case intDeviceID
                Case 1, 2, 3
                    PdropCoeff = 0.00726
                Case 4, 5, 18, 21
                    PdropCoeff = 0.006
                Case 6, 7, 8, 9
                    PdropCoeff = 0.00675
                Case 10, 11, 12, 13
                    PdropCoeff = 0.006
                Case 14
                    PdropCoeff = 0.00165
                    intB = 1.2785
                    intD = 0.2785
                    intG = 0.7215
                    intH = 1.7215
                Case 19
                    PdropCoeff = 0.00875
            End Select

            'Calculate 'n'

            If MistLoad >= 50.0 Then
                intJ = ((MistLoad + 1.0) / 51.0) ^ 0.075 * (J9 / FiberDia) ^ intH
            Else
                intJ = 1.0 * (J9 / FiberDia) ^ intH
            End If

            ' Density and viscosity enter relative to fixed reference values. With the default
            ' intD of 0 the density term is 1.
            intK = (VapDensLbFt3 / 0.075) ^ intD * (VapVisc / 0.018) ^ intG

            intN = intJ * intK

            If Velocity > 0.001 Then

                ' Calculate the pressure drop.

                PressureDropAW = PdropCoeff * Velocity ^ intB * BedThickness * BedDensLbFt3 * (11.0 / FiberDia) ^ intH * intN

            Else
                ' This inverts the forward formula for velocity: it divides the target drop by
                ' every other factor and takes the 1/intB root.
                Velocity = (PDrop90 * 0.9 / (PdropCoeff * BedThickness * BedDensLbFt3 * (11.0 / FiberDia) ^ intH * intN)) ^ (1.0 / intB)
            End If
        End If

        ' PDrop90 is always rederived from the final PressureDropAW.
        PDrop90 = PressureDropAW / 0.9

        If TwrDia > 0.0 Then
            Couns = NoOfElements * 3.14159265359 / 4.0 * ((ElThckFt - 0.5) / 12.0) ^ 2.0
            OElArea = NoOfElements * ((ElementOD + 0.5) / 12.0) ^ 2.0

            InnerModArea = 0.7853981633975 * (TwrDia ^ 2.0 - OElArea)
            EffInLenFt = GasTotRateFt3Min / Couns / 60.0
            EffOutLenFt = GasTotRateFt3Min / InnerModArea / 60.0
            OutVelocityInner = EffOutLenFt
            OutVelocity = EffOutLenFt

            InnElArea = 0.0
            OutVelocityGlobal = EffOutLenFt

            If InnerElementOD > 0.0 And InnerElementHt > 0.0 Then
                InnElArea = NoOfElements * TrayFn.CircleAreaCalc((InnerElThckFt - 0.5) / 12.0)
                'Calculate the area of the outer section
                OutModArea = NoOfElements * TrayFn.CircleAreaCalc((InnerElementOD + 0.5) / 12.0)
                ' When an inner element exists, gas is split between the inner and outer beds by
                ' their shares of the total effective area. The inlet and outlet free areas are
                ' also adjusted for the inner element's rings.
                RatioInner = ElementArea / EffectiveAreaFt2
                RatioOut = EffectiveAreaFt / EffectiveAreaFt2
                ' ELINLENGTH = EFFECTIVE LENGTH OF ARRAY INLET PORTION
                EffInLenFt = GasTotRateFt3Min / (Couns - OutModArea) / 60.0
                ' ELOUTLENGTH = EFFECTIVE LENGTH OF ARRAY OUTLET PORTION
                EffOutLenFt = GasTotRateFt3Min / (InnerModArea + InnElArea) / 60.0
                OutVelocityInner = RatioInner * GasTotRateFt3Min / InnElArea / 60.0
                OutVelocity = RatioOut * GasTotRateFt3Min / InnerModArea / 60.0
            End If

            ' Forward flow through a standing element, or reverse flow through a hanging one,
            ' reverses the path. In that case gas enters from the outside space and leaves through
            ' the cores, so the inside and outside speeds swap roles.
            If isForwardFlow And Not (IsHanging) Or Not (isForwardFlow) And IsHanging Then  'Fig 8
                VelocityA = EffOutLenFt    'before the array
                OutVelocity = EffInLenFt   'after the array
                OutVelocityInner = 0.0
                OutVelocityGlobal = EffInLenFt
            Else 'Fig 7
                VelocityA = EffInLenFt     'before the array
            End If
        End If
    End Sub

End Class
End Namespace
