' Returns the liquid velocity over the top area as a percentage of the tightest of three limits:
' 260, 41·sqrt(density difference) and 7.5·sqrt(density difference × spacing). With a difference
' of 36 and a spacing of 24, these limits are 260, 246 and about 220, so 220 is used.
Option Strict On
Public Class DowncomerChokeFlood
    Public Function FldKGDC1Calc(ByVal LiqRateGPM As Double, _
                             ByVal LiqDens As Double, _
                             ByVal VapDens As Double, _
                             ByVal SpacingIn As Double, _
                             ByVal TopArea As Double, _
                             ByVal isSfracType2 As Boolean) As Double
        '
        Dim LiqVelFtSec As Double
        Dim LiqVelLim As Double
        Dim HinMonFldVel As Double
        Dim AvgCapFldVelLim As Double
        Dim DelDens As Double

        DelDens = LiqDens - VapDens
        '
        '   Liquid Velocity  based on maximum capacity point (based on entire top area)
        '
        LiqVelLim = 260#
        HinMonFldVel = 41.0! * Math.Sqrt(DelDens)
        If HinMonFldVel < LiqVelLim Then LiqVelLim = HinMonFldVel
        '
        '   Limit based on tray spacing
        '
        AvgCapFldVelLim = 7.5 * Math.Sqrt(DelDens * SpacingIn)
        If AvgCapFldVelLim < LiqVelLim Then LiqVelLim = AvgCapFldVelLim
        ' A zero or negative top area yields 0 percent instead of a division.
        If TopArea > 0.0# Then
            LiqVelFtSec = LiqRateGPM / TopArea
        Else
            LiqVelFtSec = 0.0
        End If
        FldKGDC1Calc = 100.0# * LiqVelFtSec / LiqVelLim
        '
    End Function
End Class
