Imports Xunit
Imports AlleRio

Public Class TrayFuncTests

    Private Const Eps As Double = 0.000001

    <Fact>
    Public Sub SegmentAreaChordAndArc_KnownValues()
        ' Half of a 2 m circle: area pi/2, chord = diameter, arc = half the circumference.
        Assert.Equal(Math.PI / 2, TrayFunc.SgmAreaCalc(2, 1, 0), 9)
        Assert.Equal(2.0, TrayFunc.SgmLgtCalc(2, 1, 0), 9)
        Assert.Equal(Math.PI, TrayFunc.ArcLgtCalc(2, 1, 0), 9)
        ' Chord at 1 from the wall of a 10 circle: 2 * sqrt(1 * 9) = 6; the chord 6 gives back width 1.
        Assert.Equal(6.0, TrayFunc.SgmLgtCalc(10, 1, 0), 9)
        Assert.Equal(1.0, TrayFunc.SgmWdtCalc(10, 6), 9)
        ' A wall gap of 0.1 leaves the 2 m tray of a 2.2 m column; its half lies 1.1 from the shell.
        Assert.Equal(Math.PI, TrayFunc.TowerAreaCalc(2.2, 0.1), 9)
        Assert.Equal(Math.PI / 2, TrayFunc.SgmAreaCalc(2.2, 1.1, 0.1), 9)
        ' Widths beyond the tray are held to the tray.
        Assert.Equal(0.0, TrayFunc.SgmAreaCalc(2.2, 0.05, 0.1), 9)
        Assert.Equal(Math.PI, TrayFunc.SgmAreaCalc(2.2, 5, 0.1), 9)
        ' The inverse finds the width of a given area.
        Assert.Equal(2.0, TrayFunc.SgmWdtCalcFromArea(TrayFunc.SgmAreaCalc(10, 2, 0.2), 10, 0.2), 6)
    End Sub

    <Fact>
    Public Sub PolygonWidths_PointsAndFlats()
        ' Hexagon in a circle of 2: side 1, across flats 2 cos 30 = sqrt 3.
        Assert.Equal(1.0, TrayFunc.ChordLgt(2, Math.PI / 3), 9)
        Assert.Equal(Math.Sqrt(3), TrayFunc.WidthToFlats(2, 6), 9)
        Assert.Equal(2.0, TrayFunc.WidthToPoints(Math.Sqrt(3), 6), 9)
        ' Side downcomer 1 wide to the points in a 10 column: 5 - 4 cos 30 to the flats.
        Assert.Equal(5 - 4 * Math.Cos(Math.PI / 6), TrayFunc.SideWidthToFlats(1, 10, 6), 9)
        Assert.Equal(1.0, TrayFunc.SideWidthToPoints(5 - 4 * Math.Cos(Math.PI / 6), 10, 6), 9)
    End Sub

    <Fact>
    Public Sub Iterate_FindsRootWithinBounds()
        Dim x As Double = 1, dx As Double = 0.1, tol As Double = 0.000000001, xMin As Double = 0, xMax As Double = 10
        Dim flag As Short = 1, x1 As Double, f1 As Double
        Dim status As Short
        For i As Integer = 1 To 50
            status = TrayFunc.Iterate(x, x * x - 2, dx, tol, xMin, xMax, flag, x1, f1)
            If status > 0 Then Exit For
        Next
        Assert.Equal(1S, status)
        Assert.Equal(Math.Sqrt(2), x, 6)
    End Sub

    <Fact>
    Public Sub Iterate_NoRootInRange_StopsAtBound()
        Dim x As Double = 5, dx As Double = 0.1, tol As Double = 0.000001, xMin As Double = 0, xMax As Double = 10
        Dim flag As Short = 1, x1 As Double, f1 As Double
        Dim status As Short
        For i As Integer = 1 To 300
            status = TrayFunc.Iterate(x, x * x + 1, dx, tol, xMin, xMax, flag, x1, f1)
            If status > 0 Then Exit For
        Next
        Assert.True(status > 1)
        Assert.Equal(0.0, x, 9)
    End Sub

    <Fact>
    Public Sub Iterate2_SolvesTwoEquations()
        ' x + y = 3 and x * y = 2 from (3, 0.5): the root (2, 1).
        Dim x As Double = 3, y As Double = 0.5
        Dim dx As Double = 0.01, dy As Double = 0.01, tol As Double = 0.0000001
        Dim xMin As Double = 1.5, yMin As Double = 0, xMax As Double = 10, yMax As Double = 1.4
        Dim flag As Short = 1, s1, s2, s3, s4, s5, s6 As Double
        Dim status As Short
        For i As Integer = 1 To 100
            status = TrayFunc.Iterate2(x, y, x + y - 3, x * y - 2, dx, dy, tol, xMin, yMin, xMax, yMax, flag, s1, s2, s3, s4, s5, s6)
            If status > 0 Then Exit For
        Next
        Assert.Equal(1S, status)
        Assert.Equal(2.0, x, 5)
        Assert.Equal(1.0, y, 5)
    End Sub

    <Fact>
    Public Sub Lisre_FitsPlaneThroughPoints()
        ' y = 1 + 2 T + 3 P at four corners; basis columns 1, T, P as clsGasCalc lays them out.
        Dim a() As Double = {1, 1, 1, 1, 300, 400, 300, 400, 10, 10, 20, 20}
        Dim y(3) As Double
        For i As Integer = 0 To 3
            y(i) = 1 + 2 * a(4 + i) + 3 * a(8 + i)
        Next
        Dim c(2) As Double
        TrayFunc.Lisre(c, a, y, 3, 4)
        Assert.Equal(1.0, c(0), 6)
        Assert.Equal(2.0, c(1), 6)
        Assert.Equal(3.0, c(2), 6)
    End Sub

End Class
