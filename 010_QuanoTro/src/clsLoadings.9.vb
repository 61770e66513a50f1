' Keeps per-zone loading settings in zoneProps and scans the zones of one design to find the
' governing vapour load and liquid rate. Wherever a stored percentage exceeds 100, it scales the
' zone's rate by that percentage. Vapour rates become loads by multiplying by Sqrt(vapour density
' / (liquid density - vapour density)). intMaxVapIndex and intMaxLiqIndex return the extreme
' values together with the companion rate at that zone, and SetPossibleMax compares each zone
' against those companions to set the flag that isPossibleMax reads back. The file also derives
' end and log-mean temperature differences, and converts small dimensions between metres and user
' units through oUConv. Setters without the Set suffix raise UpdateDistributor; the Set variants
' store the same field silently.
Option Explicit On

Imports System.Math
Imports VelteRio.UConv

Partial Public Class clsLoadings

    ''' <summary>
    ''' Supplies SmallDimConversionFactor. Metre values are divided by it for display and user
    ''' values are multiplied by it before storing.
    ''' </summary>
    Private oUConv As VelteRio.UConv

    ''' <summary>
    ''' One entry per zone. The scans below walk indices 0 through intTotalZones inclusive, so the
    ''' array must reach at least that index.
    ''' </summary>
    Private zoneProps() As ZoneProperties

    ''' <summary>
    ''' Map an index to top and bottom zone numbers. dTTopAbsC reads entry 0 of intHTTop to pick its
    ''' vapour temperature.
    ''' </summary>
    Private intHTTop() As Short
    Private intHTBottom() As Short
    ''' <summary>
    ''' Zone numbers per index, read and written only through intZoneTop and intZoneBtm.
    ''' </summary>
    Private intZoneTopArr() As Short
    Private intZoneBtmArr() As Short

    Private intManuLocationCode As Short
    ''' <summary>
    ''' Manway inside dimension held in metres, behind DistrManwayIDM. DistrManwayID converts it to
    ''' and from user units.
    ''' </summary>
    Private DistIDM As Double

    ''' <summary>
    ''' A value below 2 counts as unset: the percentage is stored as 0 and the flag cleared. For
    ''' example 1.5 stores 0 and False, while 120 stores 120 and True.
    ''' </summary>
    Public WriteOnly Property PctMinLoadLiqSet(ByVal intLIndex As Short) As Double
        Set(ByVal vNewValue As Double)
            With zoneProps(intLIndex)
                If vNewValue < 2 Then
                    .PctMinLoadLiq = 0
                    .bphiMinLoadLiq = False
                Else
                    .PctMinLoadLiq = vNewValue
                    .bphiMinLoadLiq = True
                End If
            End With
        End Set
    End Property
    ''' <summary>
    ''' Same below-2 rule as PctMinLoadLiqSet, applied to the vapour maximum.
    ''' </summary>
    Public WriteOnly Property PctMaxLoadVapSet(ByVal intLIndex As Short) As Double
        Set(ByVal vNewValue As Double)
            With zoneProps(intLIndex)
                If vNewValue < 2 Then
                    .PctMaxLoadVap = 0
                    .bphiMaxLoadVap = False
                Else
                    .PctMaxLoadVap = vNewValue
                    .bphiMaxLoadVap = True
                End If
            End With
        End Set
    End Property
    ''' <summary>
    ''' Same below-2 rule, applied to the liquid maximum.
    ''' </summary>
    Public WriteOnly Property PctMaxLoadLiqSet(ByVal intLIndex As Short) As Double
        Set(ByVal vNewValue As Double)
            With zoneProps(intLIndex)
                If vNewValue < 2 Then
                    .PctMaxLoadLiq = 0
                    .bphiMaxLoadLiq = False
                Else
                    .PctMaxLoadLiq = vNewValue
                    .bphiMaxLoadLiq = True
                End If
            End With
        End Set
    End Property

    ''' <summary>
    ''' A zone qualifies when its diameter is positive, its design name matches and its packing ID
    ''' is above 0. For a zone with rate 1000 m3/h and pctMaxLoadVap 120, the rate becomes 1200.
    ''' With vapour density 2 and liquid density 802, the factor is Sqrt(2/800) = 0.05, giving a
    ''' load of 60. When no zone qualifies, the result is 0, the load is 0 and LiqRateAtMaxVapM3Hr
    ''' is left as passed.
    ''' </summary>
    Public Function intMaxVapIndex(ByVal strCurrentDesignName As String, ByRef MaxVapLoadM3Hr As Double, ByRef LiqRateAtMaxVapM3Hr As Double) As Short
        Dim dLoad As Double
        Dim intIndex As Short
        Dim intZone As Short

        ' Starting at 0 means only a positive load can win. The strict comparison keeps the
        ' earlier zone on a tie.
        MaxVapLoadM3Hr = 0
        For intZone = 0 To intTotalZones
            With zoneProps(intZone)
                If .DiameterM > 0 And .strDesignName = strCurrentDesignName And .intPackingID > 0 Then
                    ' Percentages of 100 or less leave the raw rate unscaled, so only margins
                    ' above 100 raise it.
                    If pctMaxLoadVap(intZone) > 100 Then
                        dLoad = pctMaxLoadVap(intZone) * 0.01 * Me.VapVolRateM3Hr(intZone, "")
                    Else
                        dLoad = Me.VapVolRateM3Hr(intZone, "")
                    End If
                    ' Skips the density correction when liquid density is not positive, leaving
                    ' the raw or scaled volume rate as the load.
                    If Me.LiqDensKgM3(intZone, "") > 0 Then
                        dLoad = dLoad * Sqrt(Me.VapDensKgM3(intZone, "") / (Me.LiqDensKgM3(intZone, "") - Me.VapDensKgM3(intZone, "")))
                    End If
                    If dLoad > MaxVapLoadM3Hr Then
                        MaxVapLoadM3Hr = dLoad
                        ' The liquid rate is reported from the same zone that set the vapour
                        ' maximum, scaled the same way as the liquid side.
                        If pctMaxLoadLiq(intZone) > 100 Then
                            LiqRateAtMaxVapM3Hr = pctMaxLoadLiq(intZone) * 0.01 * Me.LiqVolRateM3Hr(intZone, "")
                        Else
                            LiqRateAtMaxVapM3Hr = Me.LiqVolRateM3Hr(intZone, "")
                        End If
                        intIndex = intZone
                    End If
                End If
            End With
        Next
        intMaxVapIndex = intIndex
    End Function

    ''' <summary>
    ''' Mirror of intMaxVapIndex: picks the qualifying zone with the largest scaled liquid rate. It
    ''' returns that zone's vapour load, density-corrected as above. With no qualifying zone it
    ''' returns 0, and VapLoadAtMaxLiqM3Hr is left as passed.
    ''' </summary>
    Public Function intMaxLiqIndex(ByVal strCurrentDesignName As String, ByRef MaxLiqRateM3Hr As Double, ByRef VapLoadAtMaxLiqM3Hr As Double) As Short
        Dim dRate As Double
        Dim intIndex As Short
        Dim intZone As Short

        MaxLiqRateM3Hr = 0
        For intZone = 0 To intTotalZones
            With zoneProps(intZone)
                If .DiameterM > 0 And .strDesignName = strCurrentDesignName And .intPackingID > 0 Then
                    If pctMaxLoadLiq(intZone) > 100 Then
                        dRate = pctMaxLoadLiq(intZone) * 0.01 * Me.LiqVolRateM3Hr(intZone, "")
                    Else
                        dRate = Me.LiqVolRateM3Hr(intZone, "")
                    End If
                    If dRate > MaxLiqRateM3Hr Then
                        MaxLiqRateM3Hr = dRate
                        If pctMaxLoadVap(intZone) > 100 Then
                            VapLoadAtMaxLiqM3Hr = pctMaxLoadVap(intZone) * 0.01 * Me.VapVolRateM3Hr(intZone, "")
                        Else
                            VapLoadAtMaxLiqM3Hr = Me.VapVolRateM3Hr(intZone, "")
                        End If
                        If Me.LiqDensKgM3(intZone, "") > 0 Then
                            VapLoadAtMaxLiqM3Hr = VapLoadAtMaxLiqM3Hr * Sqrt(Me.VapDensKgM3(intZone, "") / (Me.LiqDensKgM3(intZone, "") - Me.VapDensKgM3(intZone, "")))
                        End If
                        intIndex = intZone
                    End If
                End If
            End With
        Next
        intMaxLiqIndex = intIndex
    End Function

    ''' <summary>
    ''' Only zones sharing the smallest TraySpacingMinM among qualifying zones set the rates. A zone
    ''' with a strictly smaller spacing replaces both rates. A zone with equal spacing widens them,
    ''' raising the maximum or lowering the minimum. If nothing qualifies, MinSpacingM comes back as
    ''' the 1000 start value and both rates as 0.
    ''' </summary>
    Public Sub GetDesignLoadUF(ByVal strCurrentDesignName As String, ByRef MaxLiqRateM3Hr As Double, ByRef MinLiqRateM3Hr As Double, ByRef MinSpacingM As Double)
        Dim dRate As Double
        Dim intZone As Short
        ' Start value for the minimum search. A spacing at or above 1000 never takes the
        ' strict-less branch.
        Dim dMinSpacing As Double = 1000

        MaxLiqRateM3Hr = 0
        MinLiqRateM3Hr = 0
        For intZone = 0 To intTotalZones
            With zoneProps(intZone)
                If .DiameterM > 0 And .strDesignName = strCurrentDesignName And .intPackingID > 0 Then
                    If TraySpacingMinM(intZone) < dMinSpacing Then
                        dMinSpacing = TraySpacingMinM(intZone)
                        If pctMaxLoadLiq(intZone) > 100 Then
                            dRate = pctMaxLoadLiq(intZone) * 0.01 * Me.LiqVolRateM3Hr(intZone, "")
                        Else
                            dRate = Me.LiqVolRateM3Hr(intZone, "")
                        End If
                        MaxLiqRateM3Hr = dRate
                        ' The minimum percentage applies only when strictly between 0 and 100. For
                        ' example, rate 50 with pctMinLoadLiq 60 gives 30; 0 or 100 leaves the
                        ' full 50.
                        If pctMinLoadLiq(intZone) < 100 And pctMinLoadLiq(intZone) > 0 Then
                            dRate = pctMinLoadLiq(intZone) * 0.01 * Me.LiqVolRateM3Hr(intZone, "")
                        Else
                            dRate = Me.LiqVolRateM3Hr(intZone, "")
                        End If
                        MinLiqRateM3Hr = dRate
                    ElseIf TraySpacingMinM(intZone) = dMinSpacing Then
                        If pctMaxLoadLiq(intZone) > 100 Then
                            dRate = pctMaxLoadLiq(intZone) * 0.01 * Me.LiqVolRateM3Hr(intZone, "")
                        Else
                            dRate = Me.LiqVolRateM3Hr(intZone, "")
                        End If
                        If dRate > MaxLiqRateM3Hr Then
                            MaxLiqRateM3Hr = dRate
                        End If
                        If pctMinLoadLiq(intZone) < 100 And pctMinLoadLiq(intZone) > 0 Then
                            dRate = pctMinLoadLiq(intZone) * 0.01 * Me.LiqVolRateM3Hr(intZone, "")
                        Else
                            dRate = Me.LiqVolRateM3Hr(intZone, "")
                        End If
                        If dRate < MinLiqRateM3Hr Then
                            MinLiqRateM3Hr = dRate
                        End If
                    End If
                End If
            End With
        Next
        MinSpacingM = dMinSpacing
    End Sub

    ''' <summary>
    ''' Unlike the loading scans, this one does not check diameter. It divides the largest matching
    ''' kg/m3 density by 16.0184633678 kg/m3 per lb/ft3, so 800 kg/m3 gives about 49.94 lb/ft3. It
    ''' returns 0 when no zone matches.
    ''' </summary>
    Public Function GetMaxLiqDensLbFt3(ByVal strCurrentDesignName As String) As Double
        Dim intZone As Short
        Dim dMaxDens As Double = 0

        For intZone = 0 To intTotalZones
            With zoneProps(intZone)
                If Me.LiqDensKgM3(intZone, "") > dMaxDens And .strDesignName = strCurrentDesignName And .intPackingID > 0 Then
                    dMaxDens = Me.LiqDensKgM3(intZone, "")
                End If
            End With
        Next
        GetMaxLiqDensLbFt3 = dMaxDens / 16.0184633678
    End Function

    ''' <summary>
    ''' Checks only the design name, with no diameter or packing test and no percentage scaling. It
    ''' returns 0 when no zone has a positive liquid rate.
    ''' </summary>
    Public Function intMaxLiqVolRateZone(ByVal strCurrentDesignName As String) As Short
        Dim intZone As Short
        Dim dMaxRate As Double = 0

        intMaxLiqVolRateZone = 0
        For intZone = 0 To intTotalZones
            With zoneProps(intZone)
                If Me.LiqVolRateM3Hr(intZone, "") > dMaxRate And .strDesignName = strCurrentDesignName Then
                    intMaxLiqVolRateZone = intZone
                    dMaxRate = Me.LiqVolRateM3Hr(intZone, "")
                End If
            End With
        Next
    End Function

    ''' <summary>
    ''' Every zone's flag is cleared first, so flags from earlier calls never survive. A qualifying
    ''' zone is flagged only when its scaled liquid rate exceeds LiqRateAtMaxVapM3Hr and its
    ''' corrected vapour load exceeds VapLoadAtMaxLiqM3Hr. Both comparisons are strict.
    ''' </summary>
    Public Sub SetPossibleMax(ByVal strActualDesignName As String, ByVal LiqRateAtMaxVapM3Hr As Double, ByVal VapLoadAtMaxLiqM3Hr As Double)
        Dim dLiqRate, dVapLoad As Double
        Dim intZone As Short

        For intZone = 0 To intTotalZones
            With zoneProps(intZone)
                .bPossibleMax = False
                If .DiameterM > 0 And .strDesignName = strActualDesignName And .intPackingID > 0 Then
                    If pctMaxLoadLiq(intZone) > 100 Then
                        dLiqRate = pctMaxLoadLiq(intZone) * 0.01 * Me.LiqVolRateM3Hr(intZone, "")
                    Else
                        dLiqRate = Me.LiqVolRateM3Hr(intZone, "")
                    End If
                    If pctMaxLoadVap(intZone) > 100 Then
                        dVapLoad = pctMaxLoadVap(intZone) * 0.01 * Me.VapVolRateM3Hr(intZone, "")
                    Else
                        dVapLoad = Me.VapVolRateM3Hr(intZone, "")
                    End If
                    ' The density guard here tests the stored LiqDensityKgM3 field, while the
                    ' correction itself uses the LiqDensKgM3 and VapDensKgM3 properties.
                    If .LiqDensityKgM3 > 0 Then
                        dVapLoad = dVapLoad * Sqrt(Me.VapDensKgM3(intZone, "") / (Me.LiqDensKgM3(intZone, "") - Me.VapDensKgM3(intZone, "")))
                    End If
                    If dLiqRate > LiqRateAtMaxVapM3Hr And dVapLoad > VapLoadAtMaxLiqM3Hr Then
                        .bPossibleMax = True
                    End If
                End If
            End With
        Next
    End Sub

    Public Function isPossibleMax(ByVal intIndex As Short) As Boolean
        isPossibleMax = zoneProps(intIndex).bPossibleMax
    End Function

    ''' <summary>
    ''' Sets the flag with no loading checks. The next SetPossibleMax call clears it again.
    ''' </summary>
    Public Sub SetDirectPossibleMax(ByVal intIndex As Short)
        zoneProps(intIndex).bPossibleMax = True
    End Sub

    Public Property pctLiqHoldup(ByVal intLIndex As Short) As Double
        Get
            pctLiqHoldup = zoneProps(intLIndex).PctLiqHoldup
        End Get
        Set(ByVal Value As Double)
            zoneProps(intLIndex).PctLiqHoldup = Value
        End Set
    End Property

    Public Property isBilinearModel(ByVal intLIndex As Short) As Boolean
        Get
            isBilinearModel = zoneProps(intLIndex).isBilinearModel
        End Get
        Set(ByVal Value As Boolean)
            zoneProps(intLIndex).isBilinearModel = Value
        End Set
    End Property

    Public Property is401BModel(ByVal intLIndex As Short) As Boolean
        Get
            is401BModel = zoneProps(intLIndex).is401BModel
        End Get
        Set(ByVal Value As Boolean)
            zoneProps(intLIndex).is401BModel = Value
        End Set
    End Property

    Public Property intHTIndexTop(ByVal intHIndex As Short) As Short
        Get
            intHTIndexTop = intHTTop(intHIndex)
        End Get
        Set(ByVal Value As Short)
            intHTTop(intHIndex) = Value
        End Set
    End Property
    Public Property intHTIndexBottom(ByVal intHIndex As Short) As Short
        Get
            intHTIndexBottom = intHTBottom(intHIndex)
        End Get
        Set(ByVal Value As Short)
            intHTBottom(intHIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter reports any stored value below 0.01, including an unset 0, as 1. The stored value
    ''' itself is not changed.
    ''' </summary>
    Public Property CompressibilityFactor(ByVal intIndex As Short) As Double
        Get
            Dim dZ As Double = zoneProps(intIndex).CompressibilityFactor
            If dZ < 0.01 Then
                dZ = 1
            End If
            CompressibilityFactor = dZ
        End Get
        Set(ByVal Value As Double)
            zoneProps(intIndex).CompressibilityFactor = Value
        End Set
    End Property

#Region "Coordinates"

#Region "Temperatures"

    Public ReadOnly Property dTTopAbsF() As Double
        Get
            dTTopAbsF = Abs(TempGasOutF - LiqInTempF)
        End Get
    End Property
    Public ReadOnly Property dTBottomAbsF() As Double
        Get
            dTBottomAbsF = Abs(TempGasInF - LiqOutTempF)
        End Get
    End Property
    ''' <summary>
    ''' Unlike dTTopAbsF, the top end uses the vapour temperature of zone intHTIndexTop(0) rather
    ''' than a gas outlet temperature.
    ''' </summary>
    Public ReadOnly Property dTTopAbsC() As Double
        Get
            dTTopAbsC = Abs(Me.VapTemperatureC(intHTIndexTop(0)) - LiqInTempC)
        End Get
    End Property
    Public ReadOnly Property dTBottomAbsC() As Double
        Get
            dTBottomAbsC = Abs(TempGasInC - LiqOutTempC)
        End Get
    End Property

    ''' <summary>
    ''' Log-mean of the two end differences, (top - bottom) / Log(top / bottom). Ends of 40 and 10
    ''' give 30 / Log(4), about 21.64. Equal ends return that difference directly, avoiding 0/0. A
    ''' zero at either end returns 0.
    ''' </summary>
    ReadOnly Property dTLogMeanF() As Double
        Get
            If dTTopAbsF > 0 And dTBottomAbsF > 0 Then
                If dTTopAbsF = dTBottomAbsF Then
                    dTLogMeanF = dTTopAbsF
                Else
                    dTLogMeanF = (dTTopAbsF - dTBottomAbsF) / Log(dTTopAbsF / dTBottomAbsF)
                End If
            Else
                dTLogMeanF = 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Celsius counterpart of dTLogMeanF, with the same equal-end and zero-end handling.
    ''' </summary>
    ReadOnly Property dTLogMeanC() As Double
        Get
            If dTTopAbsC > 0 And dTBottomAbsC > 0 Then
                If dTTopAbsC = dTBottomAbsC Then
                    dTLogMeanC = dTTopAbsC
                Else
                    dTLogMeanC = (dTTopAbsC - dTBottomAbsC) / Log(dTTopAbsC / dTBottomAbsC)
                End If
            Else
                dTLogMeanC = 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Uses signed vapour-minus-liquid differences at the two given zones. Top 20 and bottom 5 give
    ''' 15 / Log(4), about 10.82. Unlike dTLogMeanC, equal differences return 0 rather than the
    ''' difference, as does a zero bottom difference.
    ''' </summary>
    Public ReadOnly Property LMTDC(ByVal intZoneTop As Short, ByVal intZoneBtm As Short) As Double
        Get
            Dim LMTDNumerator As Double
            Dim LMTDDenominator As Double

            LMTDNumerator = Me.VapTemperatureC(intZoneTop) - Me.LiqTemperatureC(intZoneTop)
            LMTDDenominator = Me.VapTemperatureC(intZoneBtm) - Me.LiqTemperatureC(intZoneBtm)
            If LMTDDenominator = 0 Or LMTDNumerator = LMTDDenominator Then
                LMTDC = 0
            Else
                LMTDC = (LMTDNumerator - LMTDDenominator) / Log(LMTDNumerator / LMTDDenominator)
            End If

        End Get
    End Property
    ''' <summary>
    ''' Fahrenheit counterpart of LMTDC, with the same zero and equal-difference cases.
    ''' </summary>
    Public ReadOnly Property LMTDF(ByVal intZoneTop As Short, ByVal intZoneBtm As Short) As Double
        Get
            Dim LMTDNumerator As Double
            Dim LMTDDenominator As Double

            LMTDNumerator = Me.VapTemperatureF(intZoneTop) - Me.LiqTemperatureF(intZoneTop)
            LMTDDenominator = Me.VapTemperatureF(intZoneBtm) - Me.LiqTemperatureF(intZoneBtm)
            If LMTDDenominator = 0 Or LMTDNumerator = LMTDDenominator Then
                LMTDF = 0
            Else
                LMTDF = (LMTDNumerator - LMTDDenominator) / Log(LMTDNumerator / LMTDDenominator)
            End If
        End Get
    End Property

#End Region

    Public Property intZoneTop(ByVal intBIndex As Short) As Short
        Get
            intZoneTop = intZoneTopArr(intBIndex)
        End Get
        Set(ByVal Value As Short)
            intZoneTopArr(intBIndex) = Value
        End Set
    End Property
    Public Property intZoneBtm(ByVal intBIndex As Short) As Short
        Get
            intZoneBtm = intZoneBtmArr(intBIndex)
        End Get
        Set(ByVal Value As Short)
            intZoneBtmArr(intBIndex) = Value
        End Set
    End Property

    Public Property intManufacturingLocation() As Short
        Get
            intManufacturingLocation = intManuLocationCode
        End Get
        Set(ByVal Value As Short)
            intManuLocationCode = Value
        End Set
    End Property
#End Region

#Region "Thicknesses"

    ''' <summary>
    ''' Takes user units. The setter multiplies into metres and writes zoneProps directly, so it
    ''' skips the positive-only check in SupportRingWdtM. It then raises UpdateDistributor for the
    ''' zone.
    ''' </summary>
    Public Property SupportRingWdt(ByVal intLIndex As Short) As Double
        Get
            SupportRingWdt = SupportRingWdtM(intLIndex) / oUConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            zoneProps(intLIndex).SupportRingWdtM = Value * oUConv.SmallDimConversionFactor
            RaiseEvent UpdateDistributor(intLIndex)
        End Set
    End Property
    Public Property SupportRingWdtM(ByVal intLIndex As Short) As Double
        Get
            SupportRingWdtM = zoneProps(intLIndex).SupportRingWdtM
        End Get
        Set(ByVal Value As Double)
            ' Zero or negative values are ignored and the previous width kept.
            If Value > 0 Then zoneProps(intLIndex).SupportRingWdtM = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter raises UpdateDistributor with 100 rather than a zone index, because this value is
    ''' not stored per zone.
    ''' </summary>
    Public Property DistrManwayID() As Double
        Get
            DistrManwayID = DistrManwayIDM / oUConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            DistIDM = Value * oUConv.SmallDimConversionFactor
            RaiseEvent UpdateDistributor(100)
        End Set
    End Property
    Public Property DistrManwayIDM() As Double
        Get
            DistrManwayIDM = DistIDM
        End Get
        Set(ByVal Value As Double)
            DistIDM = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter raises UpdateDistributor; isTwoStageSet writes the same field without the event.
    ''' </summary>
    Public Property isTwoStage(ByVal intLIndex As Short) As Boolean
        Get
            isTwoStage = zoneProps(intLIndex).isTwoStage
        End Get
        Set(ByVal Value As Boolean)
            zoneProps(intLIndex).isTwoStage = Value
            RaiseEvent UpdateDistributor(intLIndex)
        End Set
    End Property
    Public WriteOnly Property isTwoStageSet(ByVal intLIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            zoneProps(intLIndex).isTwoStage = Value
        End Set
    End Property


    ''' <summary>
    ''' The setter raises UpdateDistributor; isHighPerformanceSet writes the same field without the
    ''' event.
    ''' </summary>
    Public Property isHighPerformance(ByVal intLIndex As Short) As Boolean
        Get
            isHighPerformance = zoneProps(intLIndex).isHighPerformance
        End Get
        Set(ByVal Value As Boolean)
            zoneProps(intLIndex).isHighPerformance = Value
            RaiseEvent UpdateDistributor(intLIndex)
        End Set
    End Property
    Public WriteOnly Property isHighPerformanceSet(ByVal intLIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            zoneProps(intLIndex).isHighPerformance = Value
        End Set
    End Property
#End Region

#Region "Safety Factors"

    ''' <summary>
    ''' The setter raises UpdateDistributor; SafetyFactorSet writes the same field without the
    ''' event.
    ''' </summary>
    Public Property SafetyFactor(ByVal intLIndex As Short) As Double
        Get
            SafetyFactor = zoneProps(intLIndex).SafetyFactor
        End Get
        Set(ByVal Value As Double)
            zoneProps(intLIndex).SafetyFactor = Value
            RaiseEvent UpdateDistributor(intLIndex)
        End Set
    End Property
    Public WriteOnly Property SafetyFactorSet(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            zoneProps(intLIndex).SafetyFactor = Value
        End Set
    End Property


    ''' <summary>
    ''' Defaults to True. Only a zone with packing ID 37 is tested, failing when LiquidLoadGPMFt2
    ''' for rtLiq with GenericOp exceeds 2.5. Zones with any other packing always pass.
    ''' </summary>
    Public ReadOnly Property isBXLoadOK(ByVal intLIndex As Short, ByVal rtLiq As Double) As Boolean
        Get
            isBXLoadOK = True
            If Me.intPackingID(intLIndex) = 37 Then
                If Me.LiquidLoadGPMFt2(intLIndex, rtLiq, 0, GenericOp) > 2.5 Then
                    isBXLoadOK = False
                End If
            End If
        End Get
    End Property

#End Region

End Class
