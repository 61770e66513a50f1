' Derives an aeration coefficient from the ratio of liquid density to viscosity and from the
' residence time in the backup, and stores it through the ByRef argument. It returns 100 times the
' velocity argument divided by the bottom opening times that coefficient. When the coefficient is
' not positive, nothing is assigned and the result stays 0.
Option Strict Off
Imports KGTrayObjects
Imports System.Math
Public Class DowncomerAeration

    Friend Function CalculateAerationFactor(ByVal WholeLiqDens As Double, ByVal MuLiq As Double, ByVal TimeInBackup As Double, _
              ByVal BtmOpeningIn As Double, ByVal SpillInletVelFtSec As Double, ByRef AerationFact As Double) As Double
        '
        '   Compute Aeration Ratio
        '
        AerationFact = VelMhtHeadCalc(WholeLiqDens, MuLiq, TimeInBackup)
        '
        '   Compute Aeration Factor
        '
        If AerationFact > 0# Then
            CalculateAerationFactor = 100# * SpillInletVelFtSec / (BtmOpeningIn * AerationFact)
        End If
        '
    End Function
    Private Function VelMhtHeadCalc(ByVal WholeLiqDens As Double, _
        ByVal MuLiq As Double, _
        ByVal TimeInBackup As Double) As Double

        Dim BackupCoef(5) As Double
        Dim AerCoefCst As Double
        Dim idx As Short
        Dim AerateAftDcCoef As Double
        Dim DensViscRatio As Double

        BackupCoef(1) = 1.0073
        BackupCoef(2) = -0.0014827
        BackupCoef(3) = 0.0000011489
        BackupCoef(4) = -0.00000000031176

        DensViscRatio = WholeLiqDens / MuLiq
        AerCoefCst = 12.47 * TimeInBackup ^ 0.676 / DensViscRatio ^ 0.592

        ' At ratios of 1000 or more a power law is used; below that, a cubic in the ratio is built
        ' from BackupCoef(1) to BackupCoef(4), and index 0 is unused.
        If (DensViscRatio >= 1000#) Then
            AerateAftDcCoef = 17.77 / DensViscRatio ^ 0.566
        Else
            AerateAftDcCoef = 0#
            For idx = 1 To 4
                AerateAftDcCoef = AerateAftDcCoef + BackupCoef(idx) * DensViscRatio ^ (idx - 1)
            Next idx
        End If

        ' The coefficient is the smaller of the two correlations, then capped at 1.
        If AerateAftDcCoef < AerCoefCst Then AerCoefCst = AerateAftDcCoef
        If AerCoefCst > 1.0# Then AerCoefCst = 1.0#
        VelMhtHeadCalc = AerCoefCst
        '
    End Function
End Class
