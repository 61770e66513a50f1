''' <summary>
''' Tray and column helpers shared by the calculation parts: circle and segment geometry, the
''' caller-driven root finders Iterate and Iterate2, least squares, sheet gauges, gravity
''' constants, device lookups and the registry reader for the unit settings. Callers both create
''' it and use it through fields that are never set, so every member is Shared.
''' Geometry: dia is the column (or circle) diameter; a segment width is measured in from the
''' shell; WallDist is the gap between shell and tray, so the tray circle has the diameter
''' dia - 2 * WallDist and a segment of width w covers w - WallDist of it. Any consistent unit.
''' </summary>
Public Class TrayFunc

    ''' <summary>Gravitational constant in US units, ft/s².</summary>
    Public Const Gc As Double = 32.174
    ''' <summary>Standard gravity, m/s².</summary>
    Public Const GSI As Double = 9.80665

    ' Iterate returns 0 while the caller must evaluate again, 1 on convergence, 2 when the root
    ' lies beyond a bound and 3 when the passes are used up.
    Private Const C_ITER_MAX As Short = 200

    Public Sub New()
        MyBase.New()
    End Sub

    ' ---------------------------------------------------------------- circle and segment

    Public Shared Function CircleAreaCalc(ByVal Dia As Double) As Double
        Return Math.PI * Dia * Dia / 4.0#
    End Function

    Public Shared Function CircleDiaCalc(ByVal Area As Double) As Double
        If Area <= 0 Then Return 0
        Return Math.Sqrt(4.0# * Area / Math.PI)
    End Function

    ''' <summary>Area of the tray circle inside the wall gap.</summary>
    Public Shared Function TowerAreaCalc(ByVal Dia As Double, ByVal WallDist As Double) As Double
        Return CircleAreaCalc(Dia - 2.0# * WallDist)
    End Function

    ''' <summary>
    ''' Segment height inside the tray circle for a width from the shell, kept between 0 and the
    ''' tray diameter.
    ''' </summary>
    Private Shared Function SgmHeight(ByVal Dia As Double, ByVal Width As Double, ByVal WallDist As Double) As Double
        Dim h As Double = Width - WallDist
        Dim d As Double = Dia - 2.0# * WallDist

        If h < 0 Then h = 0
        If h > d Then h = d
        Return h
    End Function

    ''' <summary>
    ''' Area of the circular segment of width Width (from the shell) on the tray circle.
    ''' </summary>
    Public Shared Function SgmAreaCalc(ByVal Dia As Double, ByVal Width As Double, ByVal WallDist As Double) As Double
        Dim r As Double = (Dia - 2.0# * WallDist) / 2.0#
        Dim h As Double = SgmHeight(Dia, Width, WallDist)

        If r <= 0 Then Return 0
        Return r * r * Math.Acos((r - h) / r) - (r - h) * Math.Sqrt(Math.Max(0.0#, h * (2.0# * r - h)))
    End Function

    ''' <summary>Length of the chord that bounds the segment of width Width.</summary>
    Public Shared Function SgmLgtCalc(ByVal Dia As Double, ByVal Width As Double, ByVal WallDist As Double) As Double
        Dim r As Double = (Dia - 2.0# * WallDist) / 2.0#
        Dim h As Double = SgmHeight(Dia, Width, WallDist)

        If r <= 0 Then Return 0
        Return 2.0# * Math.Sqrt(Math.Max(0.0#, h * (2.0# * r - h)))
    End Function

    ''' <summary>Length of the arc of the tray circle that bounds the segment of width Width.</summary>
    Public Shared Function ArcLgtCalc(ByVal Dia As Double, ByVal Width As Double, ByVal WallDist As Double) As Double
        Dim r As Double = (Dia - 2.0# * WallDist) / 2.0#
        Dim h As Double = SgmHeight(Dia, Width, WallDist)

        If r <= 0 Then Return 0
        Return 2.0# * r * Math.Acos((r - h) / r)
    End Function

    ''' <summary>Height of the segment cut off by a chord of length ChordLgt in a circle of diameter Dia.</summary>
    Public Shared Function SgmWdtCalc(ByVal Dia As Double, ByVal ChordLgt As Double) As Double
        Dim r As Double = Dia / 2.0#
        Dim c As Double = ChordLgt / 2.0#

        If c >= r Then Return r
        Return r - Math.Sqrt(r * r - c * c)
    End Function

    ''' <summary>
    ''' Width from the shell whose segment has the given area (inverse of SgmAreaCalc, by
    ''' bisection). An area of 0 or less gives the wall gap, an area of the whole tray or more
    ''' gives the far side.
    ''' </summary>
    Public Shared Function SgmWdtCalcFromArea(ByVal Area As Double, ByVal Dia As Double, ByVal WallDist As Double) As Double
        Dim wLow As Double = WallDist
        Dim wHigh As Double = Dia - WallDist
        Dim wMid As Double
        Dim i As Short

        If Area <= 0 Then Return wLow
        If Area >= TowerAreaCalc(Dia, WallDist) Then Return wHigh
        For i = 1 To 100
            wMid = 0.5 * (wLow + wHigh)
            If SgmAreaCalc(Dia, wMid, WallDist) < Area Then wLow = wMid Else wHigh = wMid
        Next i
        Return 0.5 * (wLow + wHigh)
    End Function

    ''' <summary>Chord subtending the central angle AngleRad in a circle of diameter Dia.</summary>
    Public Shared Function ChordLgt(ByVal Dia As Double, ByVal AngleRad As Double) As Double
        Return Dia * Math.Sin(AngleRad / 2.0#)
    End Function

    ''' <summary>
    ''' Polygonal (n-chord) centre downcomer: width across the points to width across the flats.
    ''' </summary>
    Public Shared Function WidthToFlats(ByVal WidthAtPoints As Double, ByVal intChords As Short) As Double
        If intChords < 3 Then Return WidthAtPoints
        Return WidthAtPoints * Math.Cos(Math.PI / intChords)
    End Function

    Public Shared Function WidthToPoints(ByVal WidthAtFlats As Double, ByVal intChords As Short) As Double
        If intChords < 3 Then Return WidthAtFlats
        Return WidthAtFlats / Math.Cos(Math.PI / intChords)
    End Function

    ''' <summary>
    ''' Polygonal side (ring) downcomer: the inner polygon has its points on the circle
    ''' Dia - 2 * WidthAtPoints; the width to its flats is measured from the shell.
    ''' </summary>
    Public Shared Function SideWidthToFlats(ByVal WidthAtPoints As Double, ByVal Dia As Double, ByVal intChords As Short) As Double
        If intChords < 3 Then Return WidthAtPoints
        Return Dia / 2.0# - (Dia / 2.0# - WidthAtPoints) * Math.Cos(Math.PI / intChords)
    End Function

    Public Shared Function SideWidthToPoints(ByVal WidthAtFlats As Double, ByVal Dia As Double, ByVal intChords As Short) As Double
        If intChords < 3 Then Return WidthAtFlats
        Return Dia / 2.0# - (Dia / 2.0# - WidthAtFlats) / Math.Cos(Math.PI / intChords)
    End Function

    ' ---------------------------------------------------------------- root finders

    ''' <summary>
    ''' Caller-driven root finder for F(X) = 0. The caller evaluates F at X and calls again until
    ''' the result is above 0. DX is the first step, Tol the accepted change of X (units of X),
    ''' XMin and XMax the bounds. IFlag starts at 1 (0 is taken the same) and counts the calls;
    ''' X1 and F1 keep the previous point. After the first call X moves by DX, later by a secant
    ''' step, always kept inside the bounds.
    ''' Returns 0 = evaluate F at the new X; 1 = converged (F = 0 or the step is within Tol, X
    ''' holds the root); 2 = the root lies beyond a bound (X stays at that bound); 3 = no
    ''' convergence within 200 calls.
    ''' </summary>
    Public Shared Function Iterate(ByRef X As Double, ByVal F As Double, ByRef DX As Double, ByRef Tol As Double,
                                   ByRef XMin As Double, ByRef XMax As Double, ByRef IFlag As Short,
                                   ByRef X1 As Double, ByRef F1 As Double) As Short
        Dim XNew As Double

        If F = 0 Then Return 1
        If IFlag <= 1 Then
            IFlag = 1
            XNew = X + DX
            ' a start at a bound steps back into the range
            If XNew > XMax Or XNew < XMin Then XNew = X - DX
        ElseIf F = F1 Then
            ' no slope: keep stepping the same way
            XNew = X + Math.Sign(X - X1 + 0.0#) * Math.Abs(DX)
            If XNew = X Then XNew = X + DX
        Else
            XNew = X - F * (X - X1) / (F - F1)
        End If

        If IFlag >= C_ITER_MAX Then Return 3
        IFlag = IFlag + 1S

        If XNew < XMin Then XNew = XMin
        If XNew > XMax Then XNew = XMax
        ' pinned at a bound twice with the root still outside
        If XNew = X And (X = XMin Or X = XMax) And IFlag > 2 Then Return 2

        X1 = X
        F1 = F
        X = XNew
        If IFlag > 2 And Math.Abs(X - X1) <= Math.Abs(Tol) Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' Caller-driven solver for two equations F(X, Y) = 0 and G(X, Y) = 0 (Newton steps with a
    ''' forward-difference Jacobian). DX and DY are the difference steps, Tol the accepted change of
    ''' X and Y, XMin/YMin/XMax/YMax the bounds. IFlag starts at 1 and counts the calls; X0, Y0,
    ''' F0, G0 keep the base point and FX, GX the values after the X step. Each Newton step takes
    ''' three evaluations: base, X + DX, then Y + DY.
    ''' Returns 0 = evaluate F and G at the new X, Y; 1 = converged; 2 = no usable slope (singular)
    ''' or pinned at the bounds; 3 = no convergence within 200 calls.
    ''' </summary>
    Public Shared Function Iterate2(ByRef X As Double, ByRef Y As Double, ByVal F As Double, ByVal G As Double,
                                    ByRef DX As Double, ByRef DY As Double, ByRef Tol As Double,
                                    ByRef XMin As Double, ByRef YMin As Double, ByRef XMax As Double, ByRef YMax As Double,
                                    ByRef IFlag As Short, ByRef X0 As Double, ByRef Y0 As Double,
                                    ByRef F0 As Double, ByRef G0 As Double, ByRef FX As Double, ByRef GX As Double) As Short
        Dim intPhase As Short
        Dim a11, a12, a21, a22, det, hx As Double
        Dim XNew, YNew As Double

        If F = 0 And G = 0 Then Return 1
        If IFlag < 1 Then IFlag = 1
        If IFlag >= C_ITER_MAX Then Return 3
        intPhase = CShort((IFlag - 1) Mod 3)
        IFlag = IFlag + 1S

        Select Case intPhase
            Case 0
                ' base point: step X
                X0 = X : Y0 = Y : F0 = F : G0 = G
                X = X0 + DX
                If X > XMax Then X = X0 - DX
                Return 0
            Case 1
                ' X-stepped point: step Y
                FX = F : GX = G
                X = X0
                Y = Y0 + DY
                If Y > YMax Then Y = Y0 - DY
                Return 0
            Case Else
                ' Y-stepped point: Newton step from the base
                hx = DX
                If X0 + DX > XMax Then hx = -DX
                a11 = (FX - F0) / hx
                a21 = (GX - G0) / hx
                a12 = (F - F0) / (Y - Y0)
                a22 = (G - G0) / (Y - Y0)
                det = a11 * a22 - a12 * a21
                If det = 0 Then
                    X = X0 : Y = Y0
                    Return 2
                End If
                XNew = X0 - (F0 * a22 - G0 * a12) / det
                YNew = Y0 - (G0 * a11 - F0 * a21) / det
                If XNew < XMin Then XNew = XMin
                If XNew > XMax Then XNew = XMax
                If YNew < YMin Then YNew = YMin
                If YNew > YMax Then YNew = YMax
                X = XNew
                Y = YNew
                If Math.Abs(X - X0) <= Math.Abs(Tol) And Math.Abs(Y - Y0) <= Math.Abs(Tol) Then
                    If (X = XMin Or X = XMax Or Y = YMin Or Y = YMax) And (Math.Abs(F0) + Math.Abs(G0) > 0) And X = X0 And Y = Y0 Then Return 2
                    Return 1
                End If
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Linear least squares: fits Coef(0 .. intCoef-1) so that Sum_j Coef(j) * A(j * intPoints + i)
    ''' matches Y(i) for the intPoints points (A holds the basis values column by column).
    ''' Solved through the normal equations by Gauss elimination with pivoting.
    ''' </summary>
    Public Shared Sub Lisre(ByRef Coef() As Double, ByRef A() As Double, ByRef Y() As Double, ByVal intCoef As Short, ByVal intPoints As Short)
        Dim n As Integer = intCoef
        Dim m(n - 1, n) As Double
        Dim i, j, k, p As Integer
        Dim t As Double

        For j = 0 To n - 1
            For k = 0 To n - 1
                t = 0
                For i = 0 To intPoints - 1
                    t = t + A(j * intPoints + i) * A(k * intPoints + i)
                Next i
                m(j, k) = t
            Next k
            t = 0
            For i = 0 To intPoints - 1
                t = t + A(j * intPoints + i) * Y(i)
            Next i
            m(j, n) = t
        Next j

        For k = 0 To n - 1
            p = k
            For i = k + 1 To n - 1
                If Math.Abs(m(i, k)) > Math.Abs(m(p, k)) Then p = i
            Next i
            If p <> k Then
                For j = k To n
                    t = m(k, j) : m(k, j) = m(p, j) : m(p, j) = t
                Next j
            End If
            If m(k, k) = 0 Then Continue For
            For i = k + 1 To n - 1
                t = m(i, k) / m(k, k)
                For j = k To n
                    m(i, j) = m(i, j) - t * m(k, j)
                Next j
            Next i
        Next k

        For k = n - 1 To 0 Step -1
            t = m(k, n)
            For j = k + 1 To n - 1
                t = t - m(k, j) * Coef(j)
            Next j
            If m(k, k) = 0 Then Coef(k) = 0 Else Coef(k) = t / m(k, k)
        Next k
    End Sub

    ' ---------------------------------------------------------------- settings and tables

    ''' <summary>
    ''' Number stored for a setting under KGHPCV, Param; 0 when it is not set.
    ''' </summary>
    Public Shared Function intSystemNumber(ByVal strType As String) As Short
        Return CShort(Val(GetSetting("KGHPCV", "Param", strType, "")))
    End Function

    ''' <summary>
    ''' Sheet thickness in inches for a gauge (Manufacturers' Standard Gauge for steel sheet,
    ''' gauges 3 to 30). Gauges outside the table give 0.
    ''' </summary>
    Public Shared Function UniThkIn(ByVal intGauge As Short) As Double
        Static dblTable() As Double = {0.2391, 0.2242, 0.2092, 0.1943, 0.1793, 0.1644, 0.1495, 0.1345, 0.1196, 0.1046,
                                       0.0897, 0.0747, 0.0673, 0.0598, 0.0538, 0.0478, 0.0418, 0.0359, 0.0329, 0.0299,
                                       0.0269, 0.0239, 0.0209, 0.0179, 0.0164, 0.0149, 0.0135, 0.012}
        If intGauge < 3 Or intGauge > 30 Then Return 0
        Return dblTable(intGauge - 3)
    End Function

    ''' <summary>
    ''' Number of zones (stages) of a mist-eliminator device, as the mesh-pad zones split it.
    ''' </summary>
    Public Shared Function intNumberOfZones(ByVal intDeviceID As Short) As Short
        Select Case intDeviceID
            Case 2, 20, 21, 26, 32, 33, 37
                Return 3
            Case 1, 4, 12, 13, 18, 19, 22, 27, 36, 38
                Return 2
            Case Else
                Return 1
        End Select
    End Function

    ''' <summary>
    ''' Devices with a washing option: the ones whose efficiency carries wash-option factors.
    ''' </summary>
    Public Shared Function isWashingOptionStyle(ByVal intDeviceID As Short) As Boolean
        Return intDeviceID >= 80 And intDeviceID <= 87
    End Function

    ' ---------------------------------------------------------------- correlations
    ' Kittel, B6B7New/FSCritCalc, FANew, the FRI system limits and Colwell: their constants stand
    ' nowhere in the repo and are not public here; they give 0 (the callers' "no result" value) and
    ' are listed in the README as not computable here. The notched weir and the equivalent valve
    ' diameter follow from the weir equation and the valve geometry.

    Public Shared Function intKittelIndex(ByVal intValveType As Short, ByVal isCT As Boolean, ByVal SpacingIn As Double, ByVal PctOpenArea As Double) As Short
        Return 0
    End Function

    Public Shared Sub GetKittelConstants(ByVal intIndex As Short, ByRef C1 As Double, ByRef C2 As Double, ByRef C3 As Double,
                                         ByRef C4 As Double, ByRef C5 As Double, ByRef C6 As Double, ByRef C7 As Double, ByRef C8 As Double)
        C1 = 0 : C2 = 0 : C3 = 0 : C4 = 0 : C5 = 0 : C6 = 0 : C7 = 0 : C8 = 0
    End Sub

    Public Shared Function BasicSpacingIn(ByVal intKittelType As Short) As Double
        Return 0
    End Function

    Public Shared Function BasicPctOpenArea(ByVal intKittelType As Short) As Double
        Return 0
    End Function

    Public Shared Sub B6B7New(ByVal G As Double, ByVal W As Double, ByVal LiqDens As Double, ByVal VapDens As Double, ByVal SurfTen As Double,
                              ByRef B6 As Double, ByRef B7 As Double, ByRef VR As Double, ByVal isSigmaModel As Boolean)
        B6 = 0 : B7 = 0 : VR = 0
    End Sub

    Public Shared Function FSCritCalc(ByVal VR As Double, ByVal LiqLoad As Double, ByVal B6 As Double, ByVal B7 As Double, ByVal intMode As Short) As Double
        Return 0
    End Function

    Public Shared Function FANew(ByVal ActivatorAngleDeg As Double) As Double
        Return 0
    End Function

    Public Shared Function PctSystemLimitFRITR125(ByVal LiqDens As Double, ByVal VapDens As Double, ByVal SurfTen As Double,
                                                  ByVal VapRateCFS As Double, ByVal LiqRateCFS As Double, ByVal TwrAreaFt2 As Double) As Double
        Return 0
    End Function

    Public Shared Function PctSystemLimitFRITR136(ByVal LiqDens As Double, ByVal VapDens As Double, ByVal SurfTen As Double,
                                                  ByVal VapRateCFS As Double, ByVal LiqRateCFS As Double, ByVal TwrAreaFt2 As Double) As Double
        Return 0
    End Function

    ''' <summary>
    ''' Crest height (in) of a liquid flow (gpm) shared by a number of V-notches of the given
    ''' angle, by the V-notch (Thomson) weir equation Q = 8/15 Cd sqrt(2g) tan(angle/2) h^2.5 with
    ''' the usual discharge coefficient 0.585. No flow or no notches gives 0.
    ''' </summary>
    Public Shared Function HtOverNotchedWeirIn(ByVal LiqGPM As Double, ByVal Notches As Double, ByVal NotchAngleDeg As Double, ByVal NotchHeightIn As Double) As Double
        Const C_CD As Double = 0.585
        Dim dblTan As Double = Math.Tan(NotchAngleDeg * Math.PI / 360.0#)
        Dim dblQNotchFt3S As Double

        If LiqGPM <= 0 Or Notches <= 0 Or dblTan <= 0 Then Return 0
        ' 1 ft3/s = 448.83 gpm
        dblQNotchFt3S = LiqGPM / Notches / 448.83
        Return 12.0# * (dblQNotchFt3S / (8.0# / 15.0# * C_CD * Math.Sqrt(2.0# * Gc) * dblTan)) ^ 0.4
    End Function

    Public Shared Function CalcLiqHtColwellM(ByVal VapDensFact As Double, ByVal FracOpenArea As Double, ByVal WeirHtM As Double, ByVal VapVelMS As Double,
                                             ByVal LiqRateM3SM As Double, ByRef ChForDefl As Double, ByVal Factor As Double) As Double
        Return 0
    End Function

    ''' <summary>
    ''' Equivalent orifice diameter (in) of a lifted valve: the smaller of the hole area and the
    ''' curtain area (hole rim times lift) taken as a circle. The valve type adds nothing here.
    ''' </summary>
    Public Shared Function EqValveDiaCalc(ByVal NetRiseIn As Double, ByVal intValveType As Short, ByVal HoleDiaIn As Double, ByVal ValveDiaIn As Double) As Double
        Dim dblArea As Double = Math.Min(CircleAreaCalc(HoleDiaIn), Math.PI * HoleDiaIn * Math.Max(NetRiseIn, 0.0#))
        Return CircleDiaCalc(dblArea)
    End Function

    ' ---------------------------------------------------------------- mist-eliminator areas

    ''' <summary>
    ''' Area of all elements of a zone: type 1 (round column) a circle of diameter Dia per
    ''' element, type 5 (annular) a ring of width Width inside Dia. Other shapes give 0, which
    ''' keeps the stored area.
    ''' </summary>
    Public Shared Function TwrAreaCalc(ByVal intAreaType As Short, ByVal Dia As Double, ByVal Width As Double, ByVal StartDeg As Double, ByVal EndDeg As Double,
                                       ByVal intElements As Short, ByVal isElliDeg As Boolean, ByVal isAreaDeg As Boolean, ByVal isWidthMeas As Boolean) As Double
        Dim intN As Short = intElements

        If intN < 1 Then intN = 1
        Select Case intAreaType
            Case 1
                Return intN * CircleAreaCalc(Dia)
            Case 5
                If Width <= 0 Or Width > Dia / 2.0# Then Return 0
                Return intN * (CircleAreaCalc(Dia) - CircleAreaCalc(Dia - 2.0# * Width))
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Diameter of one element of a round column (type 1) from its area; other shapes have no
    ''' diameter here (0).
    ''' </summary>
    Public Shared Function TwrDiaCalc(ByVal intAreaType As Short, ByVal Area As Double) As Double
        If intAreaType = 1 Then Return CircleDiaCalc(Area)
        Return 0
    End Function

    ''' <summary>
    ''' Height of a rectangular pad (type 2, where height and width fix the area) from the zone
    ''' area, the element count and an entered width; 0 otherwise.
    ''' </summary>
    Public Shared Function HeightCalc(ByVal intAreaType As Short, ByVal Length As Double, ByVal Width As Double, ByVal PadAngleDeg As Double,
                                      ByVal TowerArea As Double, ByVal intElements As Short, ByVal isWidthSet As Boolean) As Double
        If intAreaType <> 2 Or Not isWidthSet Or Width <= 0 Or TowerArea <= 0 Then Return 0
        Return TowerArea / Math.Max(intElements, 1S) / Width
    End Function

    ''' <summary>Width of a rectangular pad (type 2) from an entered height, as HeightCalc.</summary>
    Public Shared Function WidthCalc(ByVal intAreaType As Short, ByVal Length As Double, ByVal Height As Double, ByVal PadAngleDeg As Double,
                                     ByVal TowerArea As Double, ByVal intElements As Short, ByVal isHeightSet As Boolean) As Double
        Return HeightCalc(intAreaType, Length, Height, PadAngleDeg, TowerArea, intElements, isHeightSet)
    End Function

    ''' <summary>
    ''' Inclination of a pad not entered: nothing in the program gives it, so 0 (not inclined).
    ''' </summary>
    Public Shared Function PadAngleCalc(ByVal intAreaType As Short, ByVal Length As Double, ByVal Width As Double, ByVal Height As Double,
                                        ByVal TowerArea As Double, ByVal isRectangular As Boolean, ByVal isWidthSet As Boolean, ByVal isHeightSet As Boolean) As Double
        Return 0
    End Function

End Class
