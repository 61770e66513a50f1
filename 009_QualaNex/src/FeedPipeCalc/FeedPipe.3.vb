Option Strict Off
Option Explicit On

Imports System.Math
Imports VelteRio

Namespace FeedPipeCalc

Partial Public Class FeedPipe


#Region "Class Variables (Instance Variables)"
#End Region


    ''' <summary>
    '''Rho(n-1) from Simplified method, page 37
    '''This is the vc-function in general
    ''';original equation in chart was 2.5log Re
    '''Should not Be used below Re of 300
    ''' </summary>
    ''' <param name="Re">Reynolds number</param>
    ''' <returns>Venacontracta</returns>
    Function CalcVenaContracta(ByVal Re As Double) As Double
        Dim L10Re As Double 'log of Re
        ' This is a fourth-order polynomial in log10(Re). For example, Re 1000 (log 3) gives
        ' 0.2078 + 0.52518 - 0.89999 + 0.97575 - 0.27971, about 0.529. An Re of zero gives
        ' -Infinity from Log10, and a negative Re gives NaN, and either propagates into the
        ' result.
        L10Re = Log10(Re)
        CalcVenaContracta = 0.2078 + (0.17506 * L10Re) - (0.099999 * L10Re ^ 2) + (0.036139 * L10Re ^ 3) - (0.0034532 * L10Re ^ 4)
    End Function

    ''' <summary>
    'Value of K1 for equation; from Simplified Method for Control Valve Calculations, pg 37
    'also used for K-factor for sum of velocity head and exit loss at outlet Of piping system
    'for CalcFeeddp
    'This is the F-function in general
    ''' </summary>
    ''' <param name="Re">Reynold's number</param>
    ''' <returns></returns>
    Function CalcEntranceContraction(ByVal Re As Double) As Double
        Dim L10Re As Double
        L10Re = Log10(Re)
        ' The coefficients switch at Re 100. For example, Re 10,000 (log 4) gives 8.2936 - 18.6334
        ' + 14.0904 - 3.6002, about 0.150. Re below 1 makes L10Re negative, and the fractional
        ' powers then return NaN.
        If Re < 100 Then
            'original equations in chart were 14.567 - (8.0365 * (L10Re ^ 0.5)) - (9.6418 * L10Re) + (5.7462 * (L10Re ^ (3 / 2)))
            CalcEntranceContraction = 15.361 - (8.0365 * (L10Re ^ 0.5)) - (9.6418 * L10Re) + (5.7462 * (L10Re ^ (3 / 2)))
        Else
            'original equations in chart were 8.0467 - (9.3167 * (L10Re ^ 0.5)) + (3.5226 * L10Re) - (0.45002 * (L10Re ^ (3 / 2)))
            CalcEntranceContraction = 8.2936 - (9.3167 * (L10Re ^ 0.5)) + (3.5226 * L10Re) - (0.45002 * (L10Re ^ (3 / 2)))
        End If
    End Function

    ''' <summary>
    ''';here the equations are given as a function of the Reynold's number
    ''';  except when the Reynold's number is less than three where a K value
    ''';  of zero is substituted
    ''' </summary>
    ''' <param name="intDIndex">data series index</param>
    ''' <param name="Re">Reynold's number</param>
    ''' <param name="PipeWallToDiaRatio">relates the wall thickness to the diameter</param>
    ''' <returns></returns>
    Function CalcResistanceFactor(ByVal intDIndex As Int16, ByVal Re As Double, ByVal PipeWallToDiaRatio As Double) As Double
        ' The bands are tested in ascending order, so each Re falls into exactly one of them: 0 up
        ' to 3, then 69 / Re below 25 (e.g. Re 10 gives 6.9), then the curve fits below 1,000,000,
        ' and a constant multiple of the shape factor above that.
        If Re <= 3 Then
            CalcResistanceFactor = 0
        ElseIf Re < 25 Then
            CalcResistanceFactor = 69 / Re
        ElseIf Re < 1000000.0# Then
            ' Re is at least 25 here, so Log10 in both curve fits gets an argument above 1 and a
            ' positive result.
            CalcResistanceFactor = CalcEntranceContraction(Re) + (CalcVenaContracta(Re) * ShapeFactor(intDIndex, PipeWallToDiaRatio))
        Else
            CalcResistanceFactor = 0.98 * ShapeFactor(intDIndex, PipeWallToDiaRatio)
        End If
    End Function

    Public Function GetNominalDia(ByVal intIndex As Int16) As Double
        'values represent the size array
        Select Case intIndex
            Case 0
                GetNominalDia = 0.125
            Case 1
                GetNominalDia = 0.25
            Case 2
                GetNominalDia = 0.375
            Case 3
                GetNominalDia = 0.5
            Case 4
                GetNominalDia = 0.75
            Case 5
                GetNominalDia = 1
            Case 6
                GetNominalDia = 1.25
            Case 7
                GetNominalDia = 1.5
            Case 8
                GetNominalDia = 2
            Case 9
                GetNominalDia = 2.5
            Case 10
                GetNominalDia = 3
            Case 11
                GetNominalDia = 3.5
            Case 12
                GetNominalDia = 4
            Case 13
                GetNominalDia = 5
            Case 14
                GetNominalDia = 6
            Case 15
                GetNominalDia = 8
            Case 16
                GetNominalDia = 10
            Case 17
                GetNominalDia = 12
            Case 18
                GetNominalDia = 14
            Case 19
                GetNominalDia = 16
            Case 20
                GetNominalDia = 18
            Case 21
                GetNominalDia = 20
            Case 22
                GetNominalDia = 22
            Case 23
                GetNominalDia = 24
            Case 24
                GetNominalDia = 26
            Case 25
                GetNominalDia = 28
            Case 26
                GetNominalDia = 30
            Case 27
                GetNominalDia = 32
            Case 28
                GetNominalDia = 34
            Case 29
                GetNominalDia = 36
        End Select
    End Function


    Public Function isReducerAvailable(ByVal NominalDia1In As Double, ByVal NominalDia2In As Double) As Boolean
        '      ;nominal values are used and range thru 32 in.
        '      ;"true" implies reducer is available or needed for given diameters
        '      ;"false" is returned when a reducer is not available from main pipe supplier
        '      ;e.g.  dia1: 1 in. (index 4) and 2 in. (index 8), true is returned if
        '      ;   first dia1 changed to 1.25 in., true is then returned
        '      ;Important note:  different suppliers have different restrictions on what
        '       sizes reducers are available... the following was determined as of 1/90.
        Dim CasedDia2 As Double

        isReducerAvailable = False
        ' Equal sizes, or a first diameter of 0, return True before any table lookup.
        ' GetNominalDia also returns 0 for an index it does not list.
        If NominalDia1In = NominalDia2In Or NominalDia1In = 0 Then
            'alternative logic here, only eight sizes of reducers listed in nozzle section
            'in ReducerDeterminRoutine routine of itemcal
            isReducerAvailable = True
            Exit Function
        Else
            'setup case statement in alpha order with first diameter
            CasedDia2 = NominalDia1In
            ' Case values are matched by exact Double equality, so the first diameter must be
            ' exactly one of the listed nominal sizes. Any other value, including 0.125 to 0.5 and
            ' sizes between 32 and 32.5, matches nothing and returns False.
            Select Case CasedDia2
                Case 0.75
                    ' Each limit sits about 0.03 to 0.1 outside a nominal size, so exact nominal
                    ' values compare reliably. The second size may be smaller or larger than the
                    ' first; for example, 1 in accepts 0.375 through 3 in but not 3.5 in.
                    If NominalDia2In > 0.37 And NominalDia2In < 2.1 Then isReducerAvailable = True
                Case 1.0#
                    If NominalDia2In > 0.37 And NominalDia2In < 3.1 Then isReducerAvailable = True
                Case 1.25
                    If NominalDia2In > 0.4 And NominalDia2In < 3.6 Then isReducerAvailable = True
                Case 1.5
                    If NominalDia2In > 0.4 And NominalDia2In < 4.1 Then isReducerAvailable = True
                Case 2.0#
                    If NominalDia2In > 0.7 And NominalDia2In < 5.1 Then isReducerAvailable = True
                Case 2.5
                    If NominalDia2In > 0.9 And NominalDia2In < 6.1 Then isReducerAvailable = True
                Case 3.0#
                    If NominalDia2In > 0.9 And NominalDia2In < 8.1 Then isReducerAvailable = True
                Case 3.5
                    If NominalDia2In > 1.2 And NominalDia2In < 8.1 Then isReducerAvailable = True
                Case 4.0#
                    If NominalDia2In > 1.4 And NominalDia2In < 10.1 Then isReducerAvailable = True
                Case 5.0#
                    If NominalDia2In > 1.9 And NominalDia2In < 12.1 Then isReducerAvailable = True
                Case 6.0#
                    If NominalDia2In > 2.4 And NominalDia2In < 14.1 Then isReducerAvailable = True
                Case 8.0#
                    If NominalDia2In > 2.9 And NominalDia2In < 16.1 Then isReducerAvailable = True
                Case 10.0#
                    If NominalDia2In > 3.9 And NominalDia2In < 18.1 Then isReducerAvailable = True
                Case 12.0#
                    If NominalDia2In > 4.9 And NominalDia2In < 20.1 Then isReducerAvailable = True
                Case 14.0#
                    If NominalDia2In > 5.9 And NominalDia2In < 22.1 Then isReducerAvailable = True
                Case 16.0#
                    If NominalDia2In > 7.9 And NominalDia2In < 24.1 Then isReducerAvailable = True
                Case 18.0#
                    If NominalDia2In > 9.9 And NominalDia2In < 28.1 Then isReducerAvailable = True
                Case 20.0#
                    If NominalDia2In > 11.9 And NominalDia2In < 30.1 Then isReducerAvailable = True
                Case 22.0#
                    If NominalDia2In > 13.9 And NominalDia2In < 26.1 Then isReducerAvailable = True
                Case 24.0#
                    ' From 24 in on, mostly only a lower limit applies, so any larger second size
                    ' is accepted.
                    If NominalDia2In > 15.9 Then isReducerAvailable = True
                Case 26.0#
                    If NominalDia2In > 17.9 Then isReducerAvailable = True
                Case 28.0#
                    If NominalDia2In > 17.9 And NominalDia2In <> 22 And NominalDia2In < 32.1 Then isReducerAvailable = True
                Case 30.0#
                    If NominalDia2In > 19.9 And NominalDia2In <> 22 Then isReducerAvailable = True
                Case 32.0#
                    If NominalDia2In > 23.9 Then isReducerAvailable = True
                ' Select Case takes the first matching case, so this catch-all sees only first
                ' diameters above 32.5, such as 34 and 36 from GetNominalDia.
                Case Is > 32.5 'This Condition never triggered as of 4/01/93
                    If NominalDia2In > 23.9 And NominalDia2In <> 28 Then isReducerAvailable = True
            End Select
        End If

    End Function


    ''' <summary>
    '''This interpolates the C table of tee coefficients for a given Beta and Re.  It first
    '''does a straight line interpolation of Re for the lower and then upper Beta line
    '''then it interpolates across between the two Beta's for the given Re
    ''';All values from Figure 2-18 in "Pocket Handbook"
    ''' </summary>
    ''' <param name="Beta">The Beta</param>
    ''' <param name="Reynolds">The Reynolds Number</param>
    ''' <returns></returns>
    Public Function InterpCoeff2(ByVal Beta As Double, ByVal Reynolds As Double) As Double

        'interpolation is complicated by the fact that the spacing of 'breakpoints' is
        'not uniform. However, near the transition points of 'breakpoints' the characteristics
        'of the curves do not change drastically. Therefore, I have used a two dimensional approach
        'of interpolation;  first for an arbitrary Re, and then possibly across with that given Re
        'for another arbitrary Beta.
        'If the Reynolds number is less than the minimum or more than the maximum, then the
        'lowest or highest table values are chosen, respectively.  The same is true for Beta
        'and the Beta table.

        Dim r1() As Double = {3, 4, 6, 8, 10, 20, 40, 60, 80, 100, 200, 400, 600, 800, 1000, 1500, 2000, _
                            2500, 3000, 4000, 6000, 8000, 10000, 20000, 40000, 60000, 80000, 100000, 200000, 400000, 600000, 800000, 1000000}
        Dim b1() As Double = {0.2, 0.3, 0.4, 0.45, 0.5, 0.55, 0.6, 0.65, 0.7, 0.75, 0.8}

        Dim RL As Double
        Dim RH As Double
        Dim BL As Double
        Dim BH As Double
        Dim fIndex As Short
        Dim fIndex2 As Short
        Dim fFractionR As Double
        Dim ix1 As Short
        Dim iX2 As Short
        Dim fFractionB As Double
        Dim fBetah As Double
        Dim fBetal As Double
        Dim index1 As Int16
        Dim index2 As Int16

        ' Rows follow b1 (11 Beta values) and columns follow r1 (33 Reynolds values). Adding a
        ' breakpoint to either array needs a matching row or column here and new loop limits in
        ' place of 32 and 10.
        Dim TeeCFactorArray(,) As Double = New Double(,) { _
            {0.54, 0.57, 0.61, 0.63, 0.65, 0.68, 0.7, 0.69, 0.68, 0.67, 0.65, 0.63, 0.62, 0.61, 0.61, 0.61, 0.607, 0.606, 0.605, 0.603, 0.6, 0.599, 0.598, 0.597, 0.597, 0.597, 0.597, 0.597, 0.597, 0.597, 0.597, 0.597, 0.597}, _
            {0.48, 0.52, 0.57, 0.6, 0.63, 0.67, 0.7, 0.7, 0.7, 0.7, 0.675, 0.65, 0.635, 0.625, 0.62, 0.61, 0.61, 0.61, 0.61, 0.61, 0.608, 0.605, 0.604, 0.602, 0.601, 0.601, 0.601, 0.601, 0.601, 0.601, 0.601, 0.601, 0.601}, _
            {0.45, 0.47, 0.54, 0.58, 0.6, 0.66, 0.695, 0.705, 0.71, 0.715, 0.7, 0.667, 0.65, 0.64, 0.635, 0.625, 0.62, 0.62, 0.62, 0.62, 0.617, 0.614, 0.612, 0.61, 0.608, 0.607, 0.607, 0.607, 0.607, 0.607, 0.607, 0.607, 0.607}, _
            {0.42, 0.45, 0.515, 0.56, 0.585, 0.655, 0.708, 0.723, 0.73, 0.735, 0.725, 0.704, 0.688, 0.678, 0.668, 0.658, 0.65, 0.648, 0.645, 0.643, 0.628, 0.625, 0.622, 0.617, 0.615, 0.614, 0.612, 0.612, 0.612, 0.612, 0.612, 0.612, 0.612}, _
            {0.39, 0.43, 0.49, 0.54, 0.57, 0.65, 0.72, 0.74, 0.75, 0.755, 0.75, 0.74, 0.725, 0.715, 0.7, 0.69, 0.68, 0.675, 0.67, 0.665, 0.65, 0.645, 0.635, 0.628, 0.625, 0.624, 0.623, 0.623, 0.622, 0.621, 0.621, 0.621, 0.621}, _
            {0.36, 0.4, 0.47, 0.52, 0.55, 0.65, 0.74, 0.765, 0.785, 0.8, 0.82, 0.81, 0.8, 0.78, 0.77, 0.75, 0.74, 0.73, 0.72, 0.705, 0.685, 0.675, 0.667, 0.66, 0.656, 0.654, 0.652, 0.652, 0.651, 0.651, 0.651, 0.651, 0.651}, _
            {0.375, 0.415, 0.48, 0.53, 0.56, 0.65, 0.73, 0.753, 0.768, 0.778, 0.785, 0.775, 0.763, 0.748, 0.735, 0.72, 0.71, 0.703, 0.695, 0.685, 0.668, 0.65, 0.647, 0.642, 0.639, 0.638, 0.637, 0.636, 0.635, 0.633, 0.633, 0.633, 0.633}, _
            {0.34, 0.38, 0.46, 0.5, 0.55, 0.66, 0.77, 0.81, 0.84, 0.85, 0.87, 0.875, 0.865, 0.855, 0.85, 0.83, 0.795, 0.778, 0.76, 0.745, 0.725, 0.715, 0.7, 0.685, 0.68, 0.677, 0.675, 0.674, 0.673, 0.672, 0.671, 0.671, 0.671}, _
            {0.31, 0.36, 0.45, 0.5, 0.54, 0.66, 0.78, 0.84, 0.87, 0.89, 0.94, 0.955, 0.955, 0.945, 0.935, 0.9, 0.865, 0.838, 0.81, 0.78, 0.76, 0.745, 0.73, 0.716, 0.711, 0.708, 0.706, 0.704, 0.702, 0.701, 0.7, 0.7, 0.7}, _
            {0.27, 0.34, 0.44, 0.49, 0.54, 0.67, 0.82, 0.885, 0.935, 0.965, 1.025, 1.05, 1.06, 1.065, 1.06, 1.03, 0.98, 0.94, 0.875, 0.845, 0.8, 0.78, 0.772, 0.762, 0.754, 0.749, 0.747, 0.746, 0.742, 0.74, 0.737, 0.737, 0.737}, _
            {0.27, 0.34, 0.44, 0.49, 0.54, 0.69, 0.87, 0.965, 1.03, 1.065, 1.15, 1.22, 1.24, 1.245, 1.245, 1.235, 1.22, 1.14, 1.0, 0.935, 0.88, 0.855, 0.835, 0.824, 0.816, 0.81, 0.808, 0.807, 0.803, 0.8, 0.797, 0.797, 0.797} _
        }

        'Locate adjacent Reynold's nr breakpoints
        fIndex = 0
        fIndex2 = 0
        For ix2 = 1 To 32
            ' r1 is strictly increasing, so at most one interval (r1(ix2 - 1), r1(ix2)] can match.
            ' A Reynolds number at or below 3, or NaN, matches none and leaves both indices at 0,
            ' which selects the first table column.
            If Reynolds > r1(ix2 - 1) And Reynolds <= r1(ix2) Then
                fIndex = ix2 - 1
                fIndex2 = ix2
            End If
        Next ix2
        ' Above the last breakpoint (1,000,000) both indices pin to column 32. The zero fraction
        ' set below then returns that column unchanged instead of extrapolating.
        If Reynolds > r1(32) Then
            fIndex = 32
            fIndex2 = 32
        End If

        'Locate adjacent beta breakpoints
        index1 = 0
        index2 = 0
        For ix1 = 1 To 10
            ' Same search on b1. A Beta at or below 0.2 keeps row 0, and a Beta above 0.8 is
            ' pinned to row 10 by the check that follows.
            If Beta > b1(ix1 - 1) And Beta <= b1(ix1) Then
                index1 = ix1 - 1
                index2 = ix1
            End If
        Next ix1
        If Beta > b1(10) Then
            index1 = 10
            index2 = 10
        End If

        'Set the beta low constants for interpolations
        RL = TeeCFactorArray(index1, fIndex)
        RH = TeeCFactorArray(index1, fIndex2)
        'Set the beta high constants
        BL = TeeCFactorArray(index2, fIndex)
        BH = TeeCFactorArray(index2, fIndex2)

        'Interpolate across with the given Re for two betas, if Re breaks exist.
        'Again, see note on top of this function for reasoning for using first method.

        If fIndex = fIndex2 Then
            fFractionR = 0
        Else
            ' This is the linear fraction within the Reynolds interval. For example, Reynolds 5
            ' lies between 4 and 6, giving (5 - 4) / (6 - 4) = 0.5.
            fFractionR = (Reynolds - r1(fIndex)) / (r1(fIndex2) - r1(fIndex))
        End If
        If index1 = index2 Then
            fFractionB = 0
        Else
            ' For example, Beta 0.25 lies between 0.2 and 0.3, giving 0.5. The divisor is never
            ' zero here because the indices differ and b1 has no repeated values.
            fFractionB = (Beta - b1(index1)) / (b1(index2) - b1(index1))
        End If

        'Interpolate across C-Factors with given Re for beta low
        fBetal = RL + fFractionR * (RH - RL)

        'Interpolate C-Factors with given Re for beta high
        If index1 = index2 Then
            ' When Beta is pinned to a single row, only the Reynolds interpolation applies.
            InterpCoeff2 = fBetal
        Else
            fBetah = BL + fFractionR * (BH - BL)

            'Interpolate calculated C-Factors with given Re for given beta
            InterpCoeff2 = fBetal + fFractionB * (fBetah - fBetal)
        End If
    End Function

    Public ReadOnly Property PipeDiaFor2ndBranchPressureDropIn(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Double
        Get
            'return the T-Pipe (which is inlet) OD or the lateral
            'extra coded in just in case the location of the T-Pipe to lateral is not selected
            Dim OneDiaIn As Double

            OneDiaIn = TPipeDiaIn(intDIndex)
            ' The lateral diameter is used only when it differs from the T-pipe diameter and the
            ' location is exactly "Downstream" or "Upstream". Any other location text keeps the
            ' T-pipe diameter.
            If Not isTPipeAndLateralDiaEqual(intDIndex, intSplitIndex) Then
                If Me.strLocationOfTPipeToLateralDia(intDIndex, intSplitIndex) = "Downstream" Or _
                Me.strLocationOfTPipeToLateralDia(intDIndex, intSplitIndex) = "Upstream" Then
                    OneDiaIn = LateralDiaIn(intDIndex, intSplitIndex)
                End If
            End If

            Return OneDiaIn
        End Get
    End Property

    Public ReadOnly Property HoleAreaRatio(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Double
        Get
            'this function returns Beta**2 Beta**4 for Total Hole Area/Slotted and Multi-Hole respectively
            'this ratio is used as a final check when Total Hole Area/Slotted is selected from the MH tab
            'see LOOKS, pg A-5: b2*user input area_final/lateral area not less than 0.05
            'see LOOKS pg A-33: Beta**4 check singularly for the Coefficient search criteria from Multi-Hole
            'removed comparision for Slotted to holedia >= 4* laterialdia, this constraint rests now in InputForm6

            Dim OneSq As Double

            ' The first branch gives the area ratio (Beta squared) and the second the diameter
            ' ratio to the fourth power. For example, a 0.5 in hole in a 2 in
            ' lateral gives 0.25 ^ 4, about 0.0039. A zero lateral area or diameter gives Infinity
            ' or NaN.
            If Me.isTotalHoleAreaF(intDIndex) Or Me.isSlots(intDIndex) Then
                OneSq = FinalHoleAreaIn2(intDIndex, intSplitIndex) / LateralAreaIn2(intDIndex, intSplitIndex)
            Else
                OneSq = (HoleHydrDiaIn(intDIndex, intSplitIndex) / LateralDiaIn(intDIndex, intSplitIndex)) ^ 4
            End If

            Return OneSq
        End Get
    End Property

    ''' <summary>
    '''GET PROPERTY;Used for T connections
    '''Elbow Radius (in) = 1.5 * nominal dia;  (if short)
    '''gives the center-radius of elbow
    ''' </summary>
    ''' <param name="intDIndex"></param>
    Public ReadOnly Property ElbowRadius(ByVal intDIndex As Int16) As Double
        Get
            'used as property because has frac in and meter out
            ElbowRadius = Me.ElbowRadiusIn(intDIndex) * _unitConverter.MtoInCFac / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    '''GET PROPERTY;Used for T connections
    '''Elbow Radius (in) = 1.5 * nominal dia;  (if short)
    '''gives the center-radius of elbow
    ''' </summary>
    ''' <param name="intDIndex"></param>
    Public ReadOnly Property ElbowRadiusIn(ByVal intDIndex As Int16) As Double
        Get
            ' Only the first lateral (split index 0) is used. A short elbow gets 1.0 times the
            ' nominal diameter and a long one 1.5 times, so a 4 in lateral gives 4 in or 6 in.
            If isElbowRadiusShort(intDIndex) Then
                ElbowRadiusIn = LateralClosestNominalDiaIn(intDIndex, 0)
            Else
                ElbowRadiusIn = 1.5 * LateralClosestNominalDiaIn(intDIndex, 0)
            End If
        End Get
    End Property

    ''' <summary>
    ''' prompt only when the the dia is fixed: by lateral, by external diameter,
    '''   or by nozzle diameter, since the Schedule will default to the max.
    ''' </summary>
    ''' <param name="intDIndex"></param>
    Public ReadOnly Property isPromptForLBThk(ByVal intDIndex As Int16) As Boolean
        Get
            'a better constrain would be have contraints on this property, such as the isNozzleDiaF
            'or the other factors, but I don't know them all
            'Also for a nozzle doesn't have to have flow, but there's no need to get scedule
            'if doesn't have a sys code, e.g. sys nr has no pipe string, elbow 90 it gets
            'the unit rate for an elbow

            isPromptForLBThk = False
            ' The branches are tested in order and the first match decides. A nozzle function of
            ' "None" therefore suppresses the prompt whatever diameter flags are set.
            If Me.strNozzleFunction(intDIndex) = "None" Then
                isPromptForLBThk = False
            ElseIf Me.isLateralDiaF(intDIndex, 0) Then
                isPromptForLBThk = True
            ElseIf Me.isMountExternal(intDIndex) Or Me.isNozzleDiaF(intDIndex) Then
                isPromptForLBThk = True
            ElseIf (Me.strFeedPipeType(intDIndex, False) = "Header" Or _
            Me.strFeedPipeType(intDIndex, False) = "Header") And Me.isHeaderDiaF(intDIndex) Then
                isPromptForLBThk = True
            ElseIf Me.strFeedPipeType(intDIndex, False) = "T-Pipe (Branches)" And Me.isTPipeDiaF(intDIndex) Then
                isPromptForLBThk = True
            End If
        End Get
    End Property

    Public ReadOnly Property LengthOfLateralSectionAtNozzleDiaIn(ByVal intDIndex As Int16) As Double
        Get
            'gets nozzle to lateral dia reducer length.  Assume same as in concentric reducer defauts.

            If isNozzleToLateralReducer(intDIndex) Then
                ' A fixed 3 in transition length applies whenever a nozzle-to-lateral reducer
                ' exists, and 0 otherwise.
                LengthOfLateralSectionAtNozzleDiaIn = 3
            Else
                LengthOfLateralSectionAtNozzleDiaIn = 0
            End If
        End Get
    End Property

    Public ReadOnly Property LengthOfHeaderSectionAtNozzleDiaIn(ByVal intDIndex As Int16) As Double
        Get
            'gets nozzle to header dia reducer length.  Assume same as in concentric reducer defauts.

            If isNozzleToHeaderReducer(intDIndex) Then
                ' Same fixed 3 in rule as for the nozzle-to-lateral reducer.
                LengthOfHeaderSectionAtNozzleDiaIn = 3
            Else
                LengthOfHeaderSectionAtNozzleDiaIn = 0
            End If
        End Get
    End Property

    Public ReadOnly Property LengthOfLateralSectionAtHeaderDiaForDPCalcIn(ByVal intDIndex As Int16) As Double
        Get
            'This is a simplified version of the Itemcalc version, as they have used both a facsimile and
            'the actual version in their code, depending on the context.

            Dim HeaderOneEndDiaIn As Double
            Dim HDia3In As Double
            Dim HDia4In As Double
            Dim HDia5In As Double
            Dim OneLengthIn As Double

            HeaderOneEndDiaIn = HeaderClosestNominalDiaIn(intDIndex)
            ' This early return gives 0 and also skips the LengthOfTransitionPrevForDPCalcIn call
            ' at the end. A length exists only when the sizes differ and the lateral diameter lies
            ' downstream.
            If isHeaderAndLateralDiaEqual(intDIndex) Or strLocationOfHeaderToLateralDia(intDIndex) <> "Downstream" Then
                LengthOfLateralSectionAtHeaderDiaForDPCalcIn = 0
                Exit Property
            End If

            HDia3In = PipeODIn(HeaderOneEndDiaIn) / 2
            HDia4In = HDia3In + 3 - HeaderOneEndDiaIn
            HDia5In = 2 + FlangeThkIn(HeaderOneEndDiaIn) - StdTeeBranchDimensionIn(HeaderOneEndDiaIn)
            ' OneLengthIn stays 0 unless purchased fittings are used and the fitted length exceeds
            ' the nominal diameter. Only then does the 3 in floor apply.
            OneLengthIn = 0
            If strTransMethodOfHeaderToLateral(intDIndex) = "Concentric Reducer" Then

                'The reducers to reducing tees are non-standard so they are welded direct
                If isPurchasedFittings(intDIndex) Then HDia3In = HDia3In + HeaderOneEndDiaIn / 4

                'diameters, lengths for the fabrication detail
                HDia3In = HDia3In + HDia5In
                If isPurchasedFittings(intDIndex) Then
                    If PipeODIn(HeaderOneEndDiaIn) / 2 + HeaderOneEndDiaIn / 4 + 2 + FlangeThkIn(HeaderOneEndDiaIn) > HeaderOneEndDiaIn Then
                        OneLengthIn = FlangeThkIn(HeaderOneEndDiaIn) + 1
                        'the minimun flange value table in the textbooks lie between 1.5 and 2.5 so a value
                        'of 3" seems reasonable for this purpose
                        If OneLengthIn < 3 Then OneLengthIn = 3
                    End If
                End If
                ' The result is the largest of the fitted branch length, the flange-based minimum
                ' and HDia4In.
                If HDia3In < OneLengthIn Then HDia3In = OneLengthIn
                If HDia3In < HDia4In Then HDia3In = HDia4In
                LengthOfLateralSectionAtHeaderDiaForDPCalcIn = HDia3In
            Else
                LengthOfLateralSectionAtHeaderDiaForDPCalcIn = 0
            End If

            'header to lateral dia reducer length
            LengthOfLateralSectionAtHeaderDiaForDPCalcIn = LengthOfTransitionPrevForDPCalcIn(intDIndex, HeaderClosestNominalDiaIn(intDIndex), _
                                                    strTransMethodOfHeaderToLateral(intDIndex))
        End Get
    End Property

    Public ReadOnly Property LengthOfHeaderSectionAtLateralDiaForDPCalcIn(ByVal intDIndex As Int16) As Double
        Get
            'See comment under previous property

            Dim LDia1In As Double
            Dim LDia3In As Double
            Dim LDia4In As Double
            Dim LDia5In As Double
            Dim OneLengthIn As Double

            LDia1In = LateralClosestNominalDiaIn(intDIndex, 0)
            ' Same early return as the downstream case, for the upstream side. It gives 0 and
            ' skips the LengthOfTransitionNextForDPCalcIn call at the end.
            If isHeaderAndLateralDiaEqual(intDIndex) Or strLocationOfHeaderToLateralDia(intDIndex) <> "Upstream" Then
                LengthOfHeaderSectionAtLateralDiaForDPCalcIn = 0
                Exit Property
            End If

            LDia3In = PipeODIn(LDia1In) / 2
            LDia4In = LDia3In + 3 - LDia1In
            LDia5In = 2 + FlangeThkIn(LDia1In) - StdTeeBranchDimensionIn(LDia1In)
            OneLengthIn = 0

            'diameters, lengths for the fabrication detail
            If strTransMethodOfHeaderToLateral(intDIndex) = "Concentric Reducer" Or _
            strTransMethodOfHeaderToLateral(intDIndex) = "Tangent Line Transition" Then
                'fittings from forged pipe - reducers to reducing tee are non-standard so they are welded direct
                If isPurchasedFittings(intDIndex) Then LDia3In = LDia3In + LDia1In / 4
                LDia3In = LDia3In + LDia5In

                If isPurchasedFittings(intDIndex) Then
                    If PipeODIn(LDia1In) / 2 + LDia1In / 4 + 2 + FlangeThkIn(LDia1In) > LDia1In Then
                        OneLengthIn = FlangeThkIn(LDia1In) + 1
                        'the minimun flange value table in the textbooks lie between 1.5 and 2.5 so a value
                        'of 3" seems reasonable for this purpose
                        If OneLengthIn < 3 Then
                            OneLengthIn = 3
                        End If
                    End If
                End If

                If LDia3In < OneLengthIn Then LDia3In = OneLengthIn
                If LDia3In < LDia4In Then LDia3In = LDia4In
                LengthOfHeaderSectionAtLateralDiaForDPCalcIn = LDia3In
            Else
                LengthOfHeaderSectionAtLateralDiaForDPCalcIn = 0
            End If

            LengthOfHeaderSectionAtLateralDiaForDPCalcIn = LengthOfTransitionNextForDPCalcIn(intDIndex, LateralClosestNominalDiaIn(intDIndex, 0), _
                                                    strTransMethodOfHeaderToLateral(intDIndex))
        End Get
    End Property

    Public ReadOnly Property LengthOfHeaderSectionAtTPipeDiaForDPCalcIn(ByVal intDIndex As Int16) As Double
        Get
            'This is a duplicate of LengthOfHeaderSectionAtLateralDiaForDPCalcIn
            'exc. Branch to T-Pipe

            Dim HDia1In As Double
            Dim HDia3In As Double
            Dim HDia5In As Double

            HDia1In = TPipeClosestNominalDiaIn(intDIndex)
            ' The result is 0 unless the header and T-pipe sizes differ and the T-pipe diameter
            ' lies upstream. The final transition call is then also skipped.
            If isHeaderAndTPipeDiaEqual(intDIndex) Or strLocationOfHeaderToTPipeDia(intDIndex) <> "Upstream" Then
                LengthOfHeaderSectionAtTPipeDiaForDPCalcIn = 0
                Exit Property
            End If

            'Either Type for Transition: Concentric Reducer or Tangent Line
            If strTransMethodOfHeaderToTPipe(intDIndex) = "Concentric Reducer" Or _
            strTransMethodOfHeaderToTPipe(intDIndex) = "Tangent Line Transition" Then
                HDia3In = PipeODIn(HDia1In) / 2
                If isPurchasedFittings(intDIndex) Then HDia3In = HDia3In + HDia1In / 4
                HDia3In = HDia3In + 2 + FlangeThkIn(HDia1In) - StdTeeBranchDimensionIn(HDia1In)

                If isPurchasedFittings(intDIndex) Then
                    HDia5In = FlangeThkIn(HDia1In) + 1
                    If HDia5In < 3 Then HDia5In = 3
                Else
                    ' Without purchased fittings, the minimum is half the pipe OD plus 3 in, less
                    ' the standard tee branch dimension, in place of the flange-based 3 in floor.
                    HDia5In = PipeODIn(HDia1In) / 2 + 3 - StdTeeBranchDimensionIn(HDia1In)
                End If

                ' Takes the larger of the fitted length and that minimum.
                If HDia3In < HDia5In Then HDia3In = HDia5In
                LengthOfHeaderSectionAtTPipeDiaForDPCalcIn = HDia3In
            Else
                LengthOfHeaderSectionAtTPipeDiaForDPCalcIn = 0
            End If

            LengthOfHeaderSectionAtTPipeDiaForDPCalcIn = LengthOfTransitionNextForDPCalcIn(intDIndex, TPipeClosestNominalDiaIn(intDIndex), _
                                                    strTransMethodOfHeaderToTPipe(intDIndex))
        End Get
    End Property

End Class

End Namespace
