' Works out tray hydraulics for one tower stage and exposes flood-limit properties used elsewhere
' in the class. CalculateTrayHydraulics reads fluid properties for a stage from the loadings
' object and builds a straight-line capacity correlation. It then iterates a liquid load and a
' vapor capacity term until they agree, and derives several results that it returns through ByRef
' arguments. The two flood properties read the class's MaxAllowablePctFlood member and fall back
' to a fixed default.
Option Strict Off
Option Explicit On

Imports App.Resources

Namespace QualaNex
Partial Public Class MeshPad

    ''' <summary>
    ''' Labels starts as Nothing because the structure holds only an array reference; AllocateLabels
    ''' must run before any label is read or written.
    ''' </summary>
    Private Structure DesignRecord
        Dim PassCount As Short
        Dim DowncomerCount As Short
        Dim HoleCount As Short
        Dim TrayCount As Short
        Dim ValveCount As Short
        Dim RowCount As Short
        Dim ZoneCount As Short
        Dim TraySpacing As Double
        Dim IsSloped As Boolean
        Dim WeirHeight As Double
        Dim HoleDiameter As Double
        Dim ActiveArea As Double
        Dim DowncomerArea As Double
        Dim PressureDrop As Double
        Dim LiquidHeight As Double
        Dim VaporLoad As Double
        Dim LiquidLoad As Double
        Dim Velocity As Double
        Dim HasDowncomer As Boolean
        Dim InletZone As clsMeshZone
        Dim OutletZone As clsMeshZone
        Dim MeshZone As clsMeshZone
        Dim Label As String
        Dim ZoneIndex As Short
        Dim Tolerance As Double
        Dim Labels() As String

        Public Sub AllocateLabels()
            ' Gives eleven slots, indices 0 to 10, and drops any earlier contents.
            ReDim Labels(10)
        End Sub
    End Structure


    Private Structure DesignParams
        Dim Diameter As Double
        Dim Flowrate As Double
        Dim Density As Double
        Dim Viscosity As Double
        Dim SurfaceTension As Double
        Dim Pressure As Double
        Dim Temperature As Double
        Dim Length As Double
        Dim Width As Double
        Dim Height As Double
        Dim Efficiency As Double
        Dim Load As Double
        Dim Capacity As Double
        Dim Ratio As Double
        Dim Factor As Double
        Dim Limit As Double
        Dim Margin As Double
        Dim IsEnabled As Boolean
        Dim IsMetric As Boolean
        Dim UseCorrection As Boolean
        Dim IsFoaming As Boolean
    End Structure

    ''' <summary>
    ''' Returns nothing directly; all five results are written to the ByRef arguments, and
    ''' pdAkVeIn_BeX is overwritten at the end.
    ''' </summary>
    Private Sub CalculateTrayHydraulics(ByRef clsLoadings As QuanoTro.clsLoadings,
                                 ByVal intTowerIndex As Short,
                                 ByVal intStage As Short,
                                 ByVal dTrayDiameterCol As Double,
                                 ByVal dTrayArea As Double,
                                 ByVal dPctFloodY As Double,
                                 ByVal dVaporLoadKgHr As Double,
                                 ByVal dVapRate As Double,
                                 ByVal dLiqRate As Double,
                                 ByVal bIsCalculatedVL As Boolean,
                                 ByVal bIsCalculatedVV As Boolean,
                                 ByVal dVapMw As Double,
                                 ByVal bIsKeskarArea As Boolean,
                                 ByVal bIs2PassTray As Boolean,
                                 ByVal dSystemFactor As Double,
                                 ByRef pdEntrainedVaporWtPlt As Double,
                                 ByRef pdCrestHt As Double,
                                 ByRef pdQVLine As Double,
                                 ByRef pdLiqDPTr As Double,
                               ByRef pdAkVeIn_BeX As Double)
        Dim dUa As Double
        Dim dBeta As Double
        Dim dIntercept As Double
        Dim dRsv As Double
        Dim dRaa As Double
        Dim dRc As Double
        Dim dVapLiqLoadFacPsi1 As Double
        Dim iLoop As Short
        Dim dUaOver As Double
        Dim dLiqLoadGpm As Double
        Dim dLiqLoadGpmNew As Double
        Dim dLiqDensKgM3 As Double
        Dim dLiqViscMPas As Double
        Dim dFactorP As Double
        Dim dDensRatio25 As Double
        Dim dDensDiffRatio25 As Double
        Dim dCarnahanConstantC2Sqrt As Double
        Dim dLiqLoadRtTemp As Double
        Dim dVapLoadRtTemp As Double
        Dim dSurfTensionNM As Double
        Dim dBetaYInv As Double
        Dim dVapDensKgM3 As Double
        Dim dCalcArea As Double
        Dim dPoY15 As Double

        dVapLoadRtTemp = clsLoadings.rtVapRate(intStage, bIsCalculatedVL, bIsCalculatedVV)

        dLiqLoadRtTemp = clsLoadings.rtLiqRate(intStage, bIsCalculatedVL, bIsCalculatedVV)

        ' All four property reads use the same stage and the same packed-string argument.
        dLiqDensKgM3 = clsLoadings.LiqDensLbFt3(intStage, StringResources.ReadPackedString(7749))
        dVapDensKgM3 = clsLoadings.VapDensLbFt3(intStage, StringResources.ReadPackedString(7749))
        ' If the two densities are equal this divides by zero; a zero vapor density makes it zero,
        ' so the later division by dBetaYInv gives infinity.
        dBetaYInv = Math.Sqrt(dVapDensKgM3 / (dLiqDensKgM3 - dVapDensKgM3))
        dLiqViscMPas = clsLoadings.LiqVisc(intStage, StringResources.ReadPackedString(7749))
        dSurfTensionNM = clsLoadings.SurfTension(intStage, StringResources.ReadPackedString(7749))
        dCarnahanConstantC2Sqrt = 1
        ' For a liquid density of 62.4 this ratio is exactly 1; denser liquids push it below 1.
        dDensRatio25 = (62.4 / dLiqDensKgM3) ^ 0.25
        dDensDiffRatio25 = (62.324999999999996 / (dLiqDensKgM3 - dVapDensKgM3)) ^ 0.25
        dVapLiqLoadFacPsi1 = 1
        ' Slope of the line through (sqrt 0.3, sqrt 3.32) and (sqrt 2.5, sqrt 2.63), scaled by the
        ' density ratio; with a ratio of 1 it is about 0.2004 / 1.0334 = 0.194.
        dBeta = (Math.Sqrt(3.32) _
                    - Math.Sqrt(2.63)) / (Math.Sqrt(2.5) - Math.Sqrt(0.3)) / dDensRatio25
        ' With both ratios at 1 this is about 1.822 + 0.194 * 0.548 = 1.928.
        dIntercept = (Math.Sqrt(3.32) + dDensRatio25 * dBeta * Math.Sqrt(0.3)) / dDensDiffRatio25
        ' Starting guess only; either branch below replaces it.
        dLiqLoadGpm = dTrayDiameterCol
        If (clsLoadings.isEntrainedLiquidLoadF(intStage)) Then
            ' The vapor-rate flags come from the caller's flags, the same as the liquid rate.
            dLiqLoadGpm = clsLoadings.EntrainedLiquidLoadGpmFt2(intStage, clsLoadings.rtVapRate(intStage, bIsCalculatedVL, bIsCalculatedVV), clsLoadings.rtLiqRate(intStage, bIsCalculatedVL, bIsCalculatedVV))
        ElseIf (bIsKeskarArea) Then
            dLiqLoadGpm = dLiqRate * dPctFloodY * 0.01 / dVapMw
        End If
        ' Runs at most eleven passes; if none converges, the values from the last pass are kept.
        For iLoop = 0 To 10

            ' The two trailing factors are fixed at 1 here. Example: a load of 4 gives (1.928 -
            ' 0.194 * 2)^2 = 1.54^2, about 2.37.
            pdAkVeIn_BeX = (dIntercept _
                        - dBeta * Math.Sqrt(dLiqLoadGpm)) ^ 2 * dVapLiqLoadFacPsi1 * dCarnahanConstantC2Sqrt
            dUa = dVapRate * Math.Sqrt(dVapDensKgM3) / pdAkVeIn_BeX
            ' When the stage has a fixed entrained load, one evaluation is enough, so no
            ' refinement is done.
            If (clsLoadings.isEntrainedLiquidLoadF(intStage) Or clsLoadings.isPctEntrainedLiqLoadF(intStage)) Then
                Exit For
            End If
            dLiqLoadGpmNew = dLiqRate * dPctFloodY * 0.01 / dUa
            ' The first pass is not tested because its comparison would be against the starting
            ' guess.
            If (iLoop > 0) Then
                If (Math.Abs(dLiqLoadGpmNew - dLiqLoadGpm) < 0.01) Then
                    Exit For
                End If
            End If
            dLiqLoadGpm = dLiqLoadGpmNew
        Next iLoop

        ' Uses dUa from the pass that ended the loop.
        dCalcArea = dVapRate / dUa
        dUaOver = dCalcArea * dBetaYInv

        dUaOver = dUaOver * 1.13 '13% more conservative
        dRsv = 1
        If (bIs2PassTray) Then
            ' Equals 0.8 when dVaporLoadKgHr is 0.001957 and grows slowly, as the fifth root,
            ' above that.
            dRsv = 0.8 * (dVaporLoadKgHr / 0.001957) ^ 0.2
        End If
        dRaa = 1
        If (dLiqViscMPas > 1) Then
            ' Only viscosities above 1 reduce the result; for example, 10 gives 10^-0.04, about
            ' 0.912.
            dRaa = 1 / dLiqViscMPas ^ 0.04
        End If

        ' Equals 1 at a surface tension of 72, and changes only weakly away from it.
        dRc = (dSurfTensionNM / 72) ^ 0.05

        ' An offset load term is added to the scaled area before the three correction factors are
        ' applied.
        pdLiqDPTr = (dUaOver _
                        + 1.5 * (dVaporLoadKgHr - 0.036441)) _
                    * dRsv _
                * dRaa _
                * dRc
        pdLiqDPTr = pdLiqDPTr * dSystemFactor
        pdEntrainedVaporWtPlt = pdLiqDPTr / dBetaYInv
        ' A viscosity of exactly 10 still takes the lower factor.
        If (dLiqViscMPas <= 10) Then
            dFactorP = 10
        Else
            dFactorP = 20
        End If
        dPoY15 = Math.Sqrt(dFactorP * dSurfTensionNM * 2.2 / (dVapDensKgM3 * 3.28))
        ' Caps the value at the square-root limit, so later divisions use at most dPoY15.
        If (pdEntrainedVaporWtPlt > dPoY15) Then
            pdEntrainedVaporWtPlt = dPoY15
        End If
        ' A zero value from above would make this division infinite.
        pdCrestHt = dVapRate / pdEntrainedVaporWtPlt
        pdQVLine = dLiqRate * dPctFloodY * 0.01 / pdCrestHt
        ' Recomputes the capacity term from pdQVLine with the same line, replacing the value the
        ' loop left behind.
        pdAkVeIn_BeX = (dIntercept - dBeta * Math.Sqrt(pdQVLine)) ^ 2 * dVapLiqLoadFacPsi1 * dCarnahanConstantC2Sqrt
    End Sub

#Region "Referenced by Other Structure"
    ''' <summary>
    ''' Return the Maximum Flood Entrainment
    ''' </summary>
    Public ReadOnly Property MaxPctFloodX(ByVal intDIndex As Short) As Double
        Get
            'If there is a value specified by user,return that value
            If (MaxAllowablePctFlood(intDIndex) > 0) Then
                ' Any positive stored value wins; zero or negative values fall back to the
                ' default.
                MaxPctFloodX = MaxAllowablePctFlood(intDIndex)
            Else
                'Else return default value
                MaxPctFloodX = DefaultMaxAllowablePctFloodX(intDIndex)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Return the Default Maximum Flood
    ''' </summary>
    Public ReadOnly Property DefaultMaxAllowablePctFloodX(ByVal intDIndex As Short) As Double
        Get
            ' Returns 80 for every index; the index is not used.
            DefaultMaxAllowablePctFloodX = 80
        End Get
    End Property

    ''' <summary>
    ''' Uses the same selection as MaxPctFloodX, so both properties return the same number for a
    ''' given index.
    ''' </summary>
    Public ReadOnly Property MaxPctFloodCorrectedX(ByVal intDIndex As Short) As Double
        Get
            If (MaxAllowablePctFlood(intDIndex) > 0) Then
                MaxPctFloodCorrectedX = MaxAllowablePctFlood(intDIndex)
            Else
                MaxPctFloodCorrectedX = DefaultMaxAllowablePctFloodX(intDIndex)
            End If
        End Get
    End Property

#End Region

End Class
End Namespace
