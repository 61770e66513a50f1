Option Strict Off
Imports KGTrayObjects
Imports System.Math
Public Class DcFFRI

    Friend Function CalculateFrictionPercent(ByVal FpptLiqRateGPM As Double, ByVal LiqDens As Double, _
                ByVal VapDens As Double, ByVal SurfTen As Double, ByVal DcmNetArea As Double) As Double
        '#############################################################################
        'Calculate the choke/flood percentage for the 1964 model
        'InputValues
        '   FpptLiqRateGPM  liquid rate
        '   LiqDens, VapDens  liquid and vapor densities
        '   SurfTen  surface tension of the liquid
        '   DcmNetArea  net downcomer area
        '
        'Local values
        '   tbar  a coefficient for use in the capacity factor
        '#############################################################################
        Dim DelDens As Double
        Dim TBar As Double
        Dim CvlxIn As Double
        Dim CapFact16064 As Double
        '
        DelDens = LiqDens - VapDens
        '
        '******** Calculation of relative liquid-to-vapor density
        TBar = 1.4 * Math.Sqrt(DelDens / LiqDens)
        TBar = TBar / (1.0 + TBar)
        '
        '******** Calculation of the constant capacity factor
        CapFact16064 = 448.831 * TBar / ((LiqDens * LiqDens / (SurfTen * DelDens)) ^ 0.25)
        '
        CvlxIn = FpptLiqRateGPM / DcmNetArea
        ' Rate per unit net area as a percent of the capacity factor. 100 means the rate equals
        ' the capacity factor.
        CalculateFrictionPercent = 100.0# * CvlxIn / CapFact16064
        '
    End Function
End Class
