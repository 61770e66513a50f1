Option Strict Off
Imports KGTrayObjects
Imports System.Math
Public Class DowncomerBellavia
    Friend Function CalculateBellavia(ByVal FpptLiqRateGPM As Double, _
             ByVal FpptGrossArea As Double, ByVal spacing As Double, _
             ByVal WholeLiqDens As Double, ByVal WholeVapDens As Double, _
             ByVal SysFac As Double) As Double
        '   purpose:     New D/C Capacity Limit
        '
        '  Local Variables:
        '    DelDens       {M/L3}  difference in liq and vap densities
        '    LiqVelFtSec   {V}  Liq velocity
        '    LiqVelLim     {V}  Liq velocity limit
        '    AvgVelFtSec   {V}  Velocity limit from the density difference
        '#############################################################################
        Dim DelDens As Double
        Dim AvgVelFtSec As Double
        Dim LiqVelFtSec As Double
        Dim LiqVelLim As Double
        '
        DelDens = WholeLiqDens - WholeVapDens
        LiqVelFtSec = FpptLiqRateGPM / FpptGrossArea
        LiqVelLim = 175.0! * SysFac
        '
        If DelDens >= 30.0 Then
            AvgVelFtSec = 175.0
        ElseIf DelDens >= 25.0 Then
            AvgVelFtSec = 175.0 - 3.6 * (30.0 - DelDens)
        ElseIf DelDens >= 20.0 Then
            AvgVelFtSec = 157.0 - 6.0 * (25.0 - DelDens)
        ElseIf DelDens > 15.5 Then
            AvgVelFtSec = 180.5 * Log(DelDens) - 415.0
        Else
            AvgVelFtSec = 203.0 * Log(DelDens) - 477.0
        End If
        ' Low density differences are clamped up to 50.
        If AvgVelFtSec < 50.0 Then AvgVelFtSec = 50.0
        '
        If LiqVelLim > AvgVelFtSec Then LiqVelLim = AvgVelFtSec
        '
        '   Determine alarm factor for new D/C capacity limit
        '
        CalculateBellavia = LiqVelFtSec * 85.0 / LiqVelLim * 24.0 / spacing
    End Function
End Class
