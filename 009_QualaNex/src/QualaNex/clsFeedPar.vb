' Holds the feed-zone data for up to six zones and derives feed-nozzle and flow results from it.
' Each zone is one record in a fixed array, and every indexed property reads or writes the record
' picked by its index. Values are stored in SI units: each display-unit property divides by a
' clsUC conversion factor when read and multiplies by it when written. Setters meant for user
' edits raise UpdateAndCalculate with the zone index, while the matching *Set and SI-unit setters
' store quietly for loading. Derived results such as velocities, densities, momentum, pressure
' drop and droplet sizes are recomputed on every read, scaled by the min/max load percentages.
Option Strict Off
Option Explicit On

Imports App.Resources

Namespace QualaNex
Partial Public Class clsFeedPar
    ''' <summary>
    ''' Shared helper instance; only its CircleAreaCalc is used here, to turn a stored diameter into
    ''' an area for the tower and both nozzles.
    ''' </summary>
    Dim clsTF As New AlleRio.TrayFunc
    ''' <summary>
    ''' Supplies every conversion factor between the stored SI values and the display units, plus
    ''' the mmHgtokPaCFac used by the nozzle pressure drop.
    ''' </summary>
    Dim clsUC As New VelteRio.UConv
    ''' <summary>
    ''' Raised with the zone index by the user-facing setters (name, description, sort order, nozzle
    ''' and tower sizes, pipe orientation) so a listener can refresh and recalculate that zone; the
    ''' bare SI setters and the *Set variants never raise it.
    ''' </summary>
    Public Event UpdateAndCalculate(ByVal intCurID As Short)

    ''' <summary>
    ''' One zone's record. The *Changed flags are set only by user-facing setters and cleared by the
    ''' *Set loaders. The *Idf and *F flags follow whether a size was entered, and TwrAreaSet makes
    ''' TwrAreaM2 return the stored area instead of one computed from the diameter.
    ''' </summary>
    Private Structure FeedZone

        Dim ZoneName As String
        Dim Description As String
        Dim SortOrder As Short
        Dim ZoneNameChanged As Boolean
        Dim DescriptionChanged As Boolean
        Dim SortOrderChanged As Boolean
        Dim VapMassRateKgHr As Double
        Dim VapDensityKgM3 As Double
        Dim VapVolRateM3Hr As Double
        Dim VapViscCp As Double
        Dim LiqViscCp As Double
        Dim PressureKPa As Double
        Dim TemperatureC As Double

        Dim LiqMassRateKgHr As Double
        Dim LiqDensityKgM3 As Double
        Dim LiqVolRateM3Hr As Double
        Dim SurfTensionDynCm2 As Double

        Dim PctMinLoadLiq As Double
        Dim PctMaxLoadLiq As Double
        Dim PctMinLoadVap As Double
        Dim PctMaxLoadVap As Double


        'new change component
        Dim RecordId As Short

        'new Drop size distribution changes
        Dim InletNozzleDiaM As Double
        Dim InletNozzleIdf As Boolean
        Dim OutletNozzleDiaM As Double
        Dim OutletNozzleIdf As Boolean
        Dim TwrDiaM As Double
        Dim TwrDiaF As Boolean
        Dim TwrAreaM2 As Double
        Dim TwrAreaF As Boolean
        Dim TwrAreaSet As Boolean
        Dim IsPipeVertical As Boolean

    End Structure
    ''' <summary>
    ''' Upper bound 5 gives six records, indices 0 to 5; no property checks the index, so any other
    ''' Short value throws IndexOutOfRangeException when the array is touched.
    ''' </summary>
    Private tmplFeedPar(5) As FeedZone

    ''' <summary>
    ''' Default property, so indexing the object itself, e.g. obj(2), reads or writes zone 2's vapor
    ''' density in kg/m3.
    ''' </summary>
    Default Public Property VapDensKgM3(ByVal intIndex As Short) As Double
        Get
            VapDensKgM3 = tmplFeedPar(intIndex).VapDensityKgM3
        End Get
        Set(ByVal Value As Double)
            tmplFeedPar(intIndex).VapDensityKgM3 = Value
        End Set
    End Property

    Public Property LiqDensKgM3(ByVal intIndex As Short) As Double
        Get
            LiqDensKgM3 = tmplFeedPar(intIndex).LiqDensityKgM3
        End Get
        Set(ByVal Value As Double)
            tmplFeedPar(intIndex).LiqDensityKgM3 = Value
        End Set
    End Property

    Public Property LiqDens(ByVal intIndex As Short) As Double
        Get
            ' Stored kg/m3 divided by the factor gives display units; the setter multiplies, so a
            ' write then a read returns the same value.
            LiqDens = LiqDensKgM3(intIndex) / clsUC.LiqDensityConversionFactor
        End Get
        Set(ByVal Value As Double)
            LiqDensKgM3(intIndex) = Value * clsUC.LiqDensityConversionFactor
        End Set
    End Property

    Public Property VapMassRateKgHr(ByVal intIndex As Short) As Double
        Get
            VapMassRateKgHr = tmplFeedPar(intIndex).VapMassRateKgHr
        End Get
        Set(ByVal Value As Double)
            tmplFeedPar(intIndex).VapMassRateKgHr = Value
        End Set
    End Property

    Public Property VapMassRate(ByVal intIndex As Short) As Double
        Get
            ' With a conversion factor of 2, a stored 1000 kg/h reads as 500 display units, and
            ' writing 500 stores 1000 again.
            VapMassRate = VapMassRateKgHr(intIndex) / clsUC.MassRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            VapMassRateKgHr(intIndex) = Value * clsUC.MassRateConversionFactor
        End Set
    End Property

    Public Property LiqMassRateKgHr(ByVal intIndex As Short) As Double
        Get
            LiqMassRateKgHr = tmplFeedPar(intIndex).LiqMassRateKgHr
        End Get
        Set(ByVal Value As Double)
            tmplFeedPar(intIndex).LiqMassRateKgHr = Value
        End Set
    End Property

    Public Property LiqMassRate(ByVal intIndex As Short) As Double
        Get
            LiqMassRate = LiqMassRateKgHr(intIndex) / clsUC.MassRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            LiqMassRateKgHr(intIndex) = Value * clsUC.MassRateConversionFactor
        End Set
    End Property

    Public Property VapVolRateM3Hr(ByVal intIndex As Short) As Double
        Get
            VapVolRateM3Hr = tmplFeedPar(intIndex).VapVolRateM3Hr
        End Get
        Set(ByVal Value As Double)
            tmplFeedPar(intIndex).VapVolRateM3Hr = Value
        End Set
    End Property

    Public ReadOnly Property VapVolRateM3S(ByVal intIndex As Short) As Double
        Get
            ' Converts per hour to per second: 7200 m3/h reads as 2 m3/s, the unit the velocity
            ' properties divide by area.
            VapVolRateM3S = VapVolRateM3Hr(intIndex) / 3600
        End Get
    End Property

    Public Property VapVolRate(ByVal intIndex As Short) As Double
        Get
            VapVolRate = VapVolRateM3Hr(intIndex) / clsUC.VapVolRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            VapVolRateM3Hr(intIndex) = Value * clsUC.VapVolRateConversionFactor
        End Set
    End Property


    Public Property LiqVolRateM3Hr(ByVal intIndex As Short) As Double
        Get
            LiqVolRateM3Hr = tmplFeedPar(intIndex).LiqVolRateM3Hr
        End Get
        Set(ByVal Value As Double)
            tmplFeedPar(intIndex).LiqVolRateM3Hr = Value
        End Set
    End Property

    Public ReadOnly Property LiqVolRateM3S(ByVal intIndex As Short) As Double
        Get
            ' Same per-hour to per-second division as the vapor rate; for example, 36 m3/h gives
            ' 0.01 m3/s.
            LiqVolRateM3S = LiqVolRateM3Hr(intIndex) / 3600
        End Get
    End Property

    Public Property LiqVolRate(ByVal intIndex As Short) As Double
        Get
            LiqVolRate = LiqVolRateM3Hr(intIndex) / clsUC.LiqVolRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            LiqVolRateM3Hr(intIndex) = Value * clsUC.LiqVolRateConversionFactor
        End Set
    End Property

    Public Property VapViscCp(ByVal intIndex As Short) As Double
        Get
            VapViscCp = tmplFeedPar(intIndex).VapViscCp
        End Get
        Set(ByVal Value As Double)
            tmplFeedPar(intIndex).VapViscCp = Value
        End Set
    End Property

    Public Property LiqViscCp(ByVal intIndex As Short) As Double
        Get
            LiqViscCp = tmplFeedPar(intIndex).LiqViscCp
        End Get
        Set(ByVal Value As Double)
            tmplFeedPar(intIndex).LiqViscCp = Value
        End Set
    End Property

    Public Property PressureKPa(ByVal intIndex As Short) As Double
        Get
            PressureKPa = tmplFeedPar(intIndex).PressureKPa
        End Get
        Set(ByVal Value As Double)
            tmplFeedPar(intIndex).PressureKPa = Value
        End Set
    End Property

    Public Property TemperatureC(ByVal intIndex As Short) As Double
        Get
            TemperatureC = tmplFeedPar(intIndex).TemperatureC
        End Get
        Set(ByVal Value As Double)
            tmplFeedPar(intIndex).TemperatureC = Value
        End Set
    End Property

    Public Property SurfTensionDynCm2(ByVal intIndex As Short) As Double
        Get
            SurfTensionDynCm2 = tmplFeedPar(intIndex).SurfTensionDynCm2
        End Get
        Set(ByVal Value As Double)
            tmplFeedPar(intIndex).SurfTensionDynCm2 = Value
        End Set
    End Property

    Public Property ZoneName(ByVal intIndex As Short) As String
        Get
            ZoneName = tmplFeedPar(intIndex).ZoneName
        End Get
        Set(ByVal Value As String)
            ' The compare is on trimmed text, so a value that differs only by leading or trailing
            ' spaces changes nothing and raises no event; a real change stores the untrimmed
            ' value.
            If Trim$(tmplFeedPar(intIndex).ZoneName) <> Trim(Value) Then
                tmplFeedPar(intIndex).ZoneName = Value
                tmplFeedPar(intIndex).ZoneNameChanged = True
                RaiseEvent UpdateAndCalculate(intIndex)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Load path: stores the name and clears the changed flag without raising UpdateAndCalculate,
    ''' so loaded data is not reported as a user edit.
    ''' </summary>
    Public WriteOnly Property ZoneNameSet(ByVal intIndex As Short) As String
        Set(ByVal Value As String)
            tmplFeedPar(intIndex).ZoneName = Value
            tmplFeedPar(intIndex).ZoneNameChanged = False
        End Set
    End Property

    Public ReadOnly Property isZoneNameChanged(ByVal intIndex As Short) As Boolean
        Get
            isZoneNameChanged = tmplFeedPar(intIndex).ZoneNameChanged
        End Get
    End Property

    Public Property Description(ByVal intIndex As Short) As String
        Get
            Description = tmplFeedPar(intIndex).Description
        End Get
        Set(ByVal Value As String)
            ' Same trimmed compare as ZoneName: a change only in surrounding spaces is ignored,
            ' and only a real change sets the flag and raises the event.
            If Trim$(tmplFeedPar(intIndex).Description) <> Trim(Value) Then
                tmplFeedPar(intIndex).Description = Value
                tmplFeedPar(intIndex).DescriptionChanged = True
                RaiseEvent UpdateAndCalculate(intIndex)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Loader counterpart of Description: stores the value, clears DescriptionChanged and raises
    ''' nothing.
    ''' </summary>
    Public WriteOnly Property DescriptionSet(ByVal intIndex As Short) As String
        Set(ByVal Value As String)
            tmplFeedPar(intIndex).Description = Value
            tmplFeedPar(intIndex).DescriptionChanged = False
        End Set
    End Property

    Public ReadOnly Property isDescriptionChanged(ByVal intIndex As Short) As Boolean
        Get
            isDescriptionChanged = tmplFeedPar(intIndex).DescriptionChanged
        End Get
    End Property

    Public Property SortOrder(ByVal intIndex As Short) As Short
        Get
            SortOrder = tmplFeedPar(intIndex).SortOrder
        End Get
        Set(ByVal Value As Short)
            ' Plain numeric compare with no trimming; writing the current value again neither
            ' flags a change nor raises the event.
            If tmplFeedPar(intIndex).SortOrder <> Value Then
                tmplFeedPar(intIndex).SortOrder = Value
                tmplFeedPar(intIndex).SortOrderChanged = True
                RaiseEvent UpdateAndCalculate(intIndex)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stores the sort order quietly and clears the changed flag, for filling zones from saved
    ''' data.
    ''' </summary>
    Public WriteOnly Property SortOrderSet(ByVal intIndex As Short) As Short
        Set(ByVal Value As Short)
            tmplFeedPar(intIndex).SortOrder = Value
            tmplFeedPar(intIndex).SortOrderChanged = False
        End Set
    End Property

    Public ReadOnly Property isSortOrderChanged(ByVal intIndex As Short) As Boolean
        Get
            isSortOrderChanged = tmplFeedPar(intIndex).SortOrderChanged
        End Get
    End Property

    Public Property InletNozzleDia(ByVal intIndex As Short) As Double
        Get
            InletNozzleDia = InletNozzleDiaM(intIndex) / clsUC.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Goes through InletNozzleDiaM so the entered flag is updated too, then raises the
            ' event; a display value of 0 stores 0 and clears the flag.
            InletNozzleDiaM(intIndex) = Value * clsUC.TwrDiaConversionFactor
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property

    Public Property InletNozzleDiaM(ByVal intIndex As Short) As Double
        Get
            InletNozzleDiaM = tmplFeedPar(intIndex).InletNozzleDiaM
        End Get
        Set(ByVal Value As Double)
            ' A positive diameter marks the nozzle as entered; zero or a negative value clears the
            ' mark. This setter raises no event.
            tmplFeedPar(intIndex).InletNozzleDiaM = Value
            If Value > 0 Then tmplFeedPar(intIndex).InletNozzleIdf = True Else tmplFeedPar(intIndex).InletNozzleIdf = False
        End Set
    End Property

    Public Property isInletNozzleIDF(ByVal intIndex As Short) As Boolean
        Get
            isInletNozzleIDF = tmplFeedPar(intIndex).InletNozzleIdf
        End Get
        Set(ByVal Value As Boolean)
            tmplFeedPar(intIndex).InletNozzleIdf = Value
        End Set
    End Property

    Public Property OutletNozzleDia(ByVal intIndex As Short) As Double
        Get
            OutletNozzleDia = OutletNozzleDiaM(intIndex) / clsUC.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Same pattern as the inlet: converts, sets the outlet flag through OutletNozzleDiaM,
            ' then raises UpdateAndCalculate.
            OutletNozzleDiaM(intIndex) = Value * clsUC.TwrDiaConversionFactor
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property

    Public Property OutletNozzleDiaM(ByVal intIndex As Short) As Double
        Get
            OutletNozzleDiaM = tmplFeedPar(intIndex).OutletNozzleDiaM
        End Get
        Set(ByVal Value As Double)
            ' The outlet entered flag follows the sign of the diameter: True only when it is
            ' greater than zero.
            tmplFeedPar(intIndex).OutletNozzleDiaM = Value
            If Value > 0 Then tmplFeedPar(intIndex).OutletNozzleIdf = True Else tmplFeedPar(intIndex).OutletNozzleIdf = False
        End Set
    End Property

    Public Property isOutletNozzleIDF(ByVal intIndex As Short) As Boolean
        Get
            isOutletNozzleIDF = tmplFeedPar(intIndex).OutletNozzleIdf
        End Get
        Set(ByVal Value As Boolean)
            tmplFeedPar(intIndex).OutletNozzleIdf = Value
        End Set
    End Property

    Public Property TwrDia(ByVal intIndex As Short) As Double
        Get
            TwrDia = TwrDiaM(intIndex) / clsUC.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Display-unit entry: stores the converted diameter and marks it entered only when the
            ' value is positive, then raises the event after the record is updated.
            With tmplFeedPar(intIndex)
                .TwrDiaM = Value * clsUC.TwrDiaConversionFactor
                If Value > 0 Then .TwrDiaF = True Else .TwrDiaF = False
            End With
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property

    Public Property TwrDiaM(ByVal intIndex As Short) As Double

        Get
            TwrDiaM = tmplFeedPar(intIndex).TwrDiaM
        End Get

        Set(ByVal Value As Double)
            ' SI-unit write always clears TwrDiaF, whatever the value, and raises no event, unlike
            ' TwrDia.
            tmplFeedPar(intIndex).TwrDiaM = Value
            tmplFeedPar(intIndex).TwrDiaF = False
        End Set
    End Property

    Public Property isTwrDiaF(ByVal intIndex As Short) As Boolean

        Get
            isTwrDiaF = tmplFeedPar(intIndex).TwrDiaF
        End Get
        Set(ByVal Value As Boolean)
            tmplFeedPar(intIndex).TwrDiaF = Value
        End Set
    End Property

    Public Property TwrAreaM2(ByVal intIndex As Short) As Double

        Get
            ' Once an area has been stored with TwrAreaSet, later diameter changes no longer
            ' affect this result until TwrAreaSet is cleared through isTwrAreaSet.
            If tmplFeedPar(intIndex).TwrAreaSet = True Then
                TwrAreaM2 = tmplFeedPar(intIndex).TwrAreaM2
            Else
                ' No stored area, so the area is computed from the current SI diameter on every
                ' read.
                TwrAreaM2 = clsTF.CircleAreaCalc(TwrDiaM(intIndex))
            End If
        End Get

        Set(ByVal Value As Double)
            ' An SI write always switches to the stored area and clears the entered flag, whatever
            ' the value, including zero.
            tmplFeedPar(intIndex).TwrAreaM2 = Value
            tmplFeedPar(intIndex).TwrAreaSet = True
            tmplFeedPar(intIndex).TwrAreaF = False
        End Set
    End Property

    Public Property TwrArea(ByVal intIndex As Short) As Double

        Get
            ' Divides the effective SI area, stored or computed, by the area factor.
            TwrArea = TwrAreaM2(intIndex) / clsUC.AreaConversionFactor
        End Get

        Set(ByVal Value As Double)
            ' This writes the stored area field directly. A positive value marks it entered and
            ' set, so TwrAreaM2 returns it instead of the area computed from the diameter. A value
            ' of zero or less leaves both flags as they were.
            With tmplFeedPar(intIndex)
                .TwrAreaM2 = Value * clsUC.AreaConversionFactor
                If Value > 0 Then .TwrAreaF = True : .TwrAreaSet = True
            End With
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property

    Public Property isTwrAreaF(ByVal intIndex As Short) As Boolean

        Get
            isTwrAreaF = tmplFeedPar(intIndex).TwrAreaF
        End Get
        Set(ByVal Value As Boolean)
            tmplFeedPar(intIndex).TwrAreaF = Value
        End Set
    End Property

    Public Property isTwrAreaSet(ByVal intIndex As Short) As Boolean

        Get
            isTwrAreaSet = tmplFeedPar(intIndex).TwrAreaSet
        End Get
        Set(ByVal Value As Boolean)
            tmplFeedPar(intIndex).TwrAreaSet = Value
        End Set
    End Property

    ''' <summary>
    ''' User-facing orientation change; it raises the event because strFlowType takes a different
    ''' branch for vertical and horizontal pipes.
    ''' </summary>
    Public Property isPipeVertical(ByVal intIndex As Short) As Boolean

        Get
            isPipeVertical = tmplFeedPar(intIndex).IsPipeVertical
        End Get
        Set(ByVal Value As Boolean)
            tmplFeedPar(intIndex).IsPipeVertical = Value
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property

    ''' <summary>
    ''' Load path for orientation: stores the value without raising the event.
    ''' </summary>
    Public WriteOnly Property isPipeVerticalSet(ByVal intIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            tmplFeedPar(intIndex).IsPipeVertical = Value
        End Set
    End Property
    Public ReadOnly Property strPipeStyle(ByVal intIndex As Short) As String
        Get
            ' Picks one of two packed resource strings by orientation.
            If tmplFeedPar(intIndex).IsPipeVertical = True Then
                strPipeStyle = StringResources.ReadPackedString(8561)
            Else
                strPipeStyle = StringResources.ReadPackedString(8578)
            End If
        End Get
    End Property

    Public ReadOnly Property InletNozzleArea(ByVal intIndex As Short) As Double
        Get
            InletNozzleArea = InletNozzleAreaM2(intIndex) / clsUC.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property InletNozzleAreaM2(ByVal intIndex As Short) As Double
        Get
            ' Area comes from the SI inlet diameter through clsTF, so a zero diameter gives the
            ' zero area that the velocity properties test for.
            InletNozzleAreaM2 = clsTF.CircleAreaCalc(InletNozzleDiaM(intIndex))

        End Get
    End Property
    Public ReadOnly Property InletNozzleVelocityMS(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' The area check avoids dividing by zero: a nozzle with no diameter reports a velocity
            ' of 0.
            If InletNozzleAreaM2(intIndex) > 0 Then
                ' Mixed-phase velocity: vapor plus liquid volume per second, each scaled by its
                ' load ratio, divided by the nozzle area. For example, 3600 m3/h vapor (1 m3/s)
                ' with no liquid through 0.05 m2 gives 20 m/s.
                InletNozzleVelocityMS = (VapVolRateM3S(intIndex) * rtVapRate(intIndex, isMin, isMax) + LiqVolRateM3S(intIndex) * rtLiqRate(intIndex, isMin, isMax)) / InletNozzleAreaM2(intIndex)
            Else
                InletNozzleVelocityMS = 0
            End If
        End Get
    End Property
    Public ReadOnly Property InletNozzleVelocity(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Converts the m/s velocity to display units; a zero-area nozzle still reports 0.
            InletNozzleVelocity = InletNozzleVelocityMS(intIndex, isMin, isMax) / clsUC.VelocityConversionFactor
        End Get
    End Property

    Public ReadOnly Property OutletNozzleArea(ByVal intIndex As Short) As Double
        Get
            OutletNozzleArea = OutletNozzleAreaM2(intIndex) / clsUC.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property OutletNozzleAreaM2(ByVal intIndex As Short) As Double
        Get
            ' Computed from the outlet diameter on every read; this area divides both the outlet
            ' vapor and outlet liquid velocities.
            OutletNozzleAreaM2 = clsTF.CircleAreaCalc(OutletNozzleDiaM(intIndex))
        End Get
    End Property
    Public ReadOnly Property OutletVapVelocityMS(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Zero outlet area returns 0 instead of dividing by zero.
            If OutletNozzleAreaM2(intIndex) > 0 Then
                ' Vapor only, scaled by the vapor load ratio: 1 m3/s through 0.1 m2 gives 10 m/s.
                OutletVapVelocityMS = VapVolRateM3S(intIndex) * rtVapRate(intIndex, isMin, isMax) / OutletNozzleAreaM2(intIndex)
            Else
                OutletVapVelocityMS = 0
            End If
        End Get
    End Property

    Public ReadOnly Property OutletLiqVelocityMS(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            If OutletNozzleAreaM2(intIndex) > 0 Then
                ' Liquid only, scaled by the liquid load ratio, through the same outlet area used
                ' for the vapor velocity.
                OutletLiqVelocityMS = LiqVolRateM3S(intIndex) * rtLiqRate(intIndex, isMin, isMax) / OutletNozzleAreaM2(intIndex)
            Else
                OutletLiqVelocityMS = 0
            End If
        End Get
    End Property

    Public ReadOnly Property OutletVapVelocity(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            OutletVapVelocity = OutletVapVelocityMS(intIndex, isMin, isMax) / clsUC.VelocityConversionFactor
        End Get
    End Property

    Public ReadOnly Property InletNozzleDPMmHg(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Density times velocity squared over 2000 is the velocity head in kPa for kg/m3 and
            ' m/s, then multiplied by mmHgtokPaCFac. With 5.98 kg/m3 and 20 m/s this gives 5.98 x
            ' 400 / 2000 = 1.196 kPa before the factor.
            InletNozzleDPMmHg = clsUC.mmHgtokPaCFac * AvgFeedDensityKgM3(intIndex, isMin, isMax) * InletNozzleVelocityMS(intIndex, isMin, isMax) ^ 2 / 2000
        End Get
    End Property

    Public ReadOnly Property InletNozzleDP(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Converts the inlet pressure drop from the stored unit to display units with the
            ' absolute pressure-drop factor.
            InletNozzleDP = InletNozzleDPMmHg(intIndex, isMin, isMax) / clsUC.AbsPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property OutletNozzleDP(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Same conversion applied to OutletNozzleDPMmHg.
            OutletNozzleDP = OutletNozzleDPMmHg(intIndex, isMin, isMax) / clsUC.AbsPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property AvgFeedDensity(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' The mixed feed density is shown with the vapor-density factor.
            AvgFeedDensity = AvgFeedDensityKgM3(intIndex, isMin, isMax) / clsUC.VapDensityConversionFactor
        End Get
    End Property

    Public ReadOnly Property AvgFeedDensityKgM3(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double

        Get

            ' Only computed when isValidLoad holds for the zone; otherwise the density, and with
            ' it the nozzle pressure drop and feed momentum, come out 0.
            If isValidLoad(intIndex) Then
                ' Total scaled mass over total scaled volume. Vapor of 1000 kg/h and 500 m3/h plus
                ' liquid of 2000 kg/h and 2 m3/h at full load gives 3000 / 502, about 5.98 kg/m3.
                AvgFeedDensityKgM3 = (VapMassRateKgHr(intIndex) * rtVapRate(intIndex, isMin, isMax) + LiqMassRateKgHr(intIndex) * rtLiqRate(intIndex, isMin, isMax)) / (VapVolRateM3Hr(intIndex) * rtVapRate(intIndex, isMin, isMax) + LiqVolRateM3Hr(intIndex) * rtLiqRate(intIndex, isMin, isMax))
            Else
                AvgFeedDensityKgM3 = 0
            End If
        End Get
    End Property


    Public ReadOnly Property CFactor(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Divides CFactorMS by the display factor for the same zone and load case.
            CFactor = CFactorMS(intIndex, isMin, isMax) / clsUC.CFactorConversionFactor
        End Get
    End Property

    Public ReadOnly Property FeedMomentumKgMS2(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Density times the inlet velocity squared: 5.98 kg/m3 at 20 m/s gives about 2392.
            FeedMomentumKgMS2 = AvgFeedDensityKgM3(intIndex, isMin, isMax) * InletNozzleVelocityMS(intIndex, isMin, isMax) ^ 2
        End Get
    End Property

    Public ReadOnly Property FeedMomentum(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Converts the inlet momentum to display units; both terms are recomputed on every
            ' read.
            FeedMomentum = FeedMomentumKgMS2(intIndex, isMin, isMax) / clsUC.MomentumConversionFactor
        End Get
    End Property

    Public ReadOnly Property VapOutMomentum(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Converts VapOutMomentumKgMS2 with the same momentum factor used for the feed and
            ' liquid.
            VapOutMomentum = VapOutMomentumKgMS2(intIndex, isMin, isMax) / clsUC.MomentumConversionFactor
        End Get
    End Property

    Public ReadOnly Property LiqOutMomentumKgMS2(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' This uses the liquid density with the liquid-only outlet
            ' velocity.
            LiqOutMomentumKgMS2 = LiqDensKgM3(intIndex) * OutletLiqVelocityMS(intIndex, isMin, isMax) ^ 2
        End Get
    End Property


    Public ReadOnly Property LiqOutMomentum(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Display-unit version of the liquid outlet momentum.
            LiqOutMomentum = LiqOutMomentumKgMS2(intIndex, isMin, isMax) / clsUC.MomentumConversionFactor
        End Get
    End Property

    Public ReadOnly Property strInletDevice(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As String
        Get
            ' Bands on SI feed momentum: up to 1000, up to 1500, up to 15000, and above. The 2392
            ' example falls in the third band. The momentum is recomputed for each test that is
            ' reached.
            If FeedMomentumKgMS2(intIndex, isMin, isMax) <= 1000 Then
                strInletDevice = StringResources.ReadPackedString(8599)
            ElseIf FeedMomentumKgMS2(intIndex, isMin, isMax) <= 1500 Then
                strInletDevice = StringResources.ReadPackedString(8624)
            ElseIf FeedMomentumKgMS2(intIndex, isMin, isMax) <= 15000 Then
                strInletDevice = StringResources.ReadPackedString(8657)
            Else
                strInletDevice = StringResources.ReadPackedString(8676)
            End If
        End Get
    End Property

    Public ReadOnly Property EntrainmentKgHr(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Scaled liquid mass rate times the fraction from EntrainmentFraction: 2000 kg/h at
            ' full load with a fraction of 0.05 gives 100 kg/h.
            EntrainmentKgHr = LiqMassRateKgHr(intIndex) * rtLiqRate(intIndex, isMin, isMax) * EntrainmentFraction(intIndex, isMin, isMax)
        End Get
    End Property
    Public ReadOnly Property Entrainment(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean, Optional ByVal isFull As Boolean = False) As Double
        Get
            ' Converts entrained mass with the mass-rate factor; isFull does not enter the
            ' calculation.
            Entrainment = EntrainmentKgHr(intIndex, isMin, isMax) / clsUC.MassRateConversionFactor
        End Get
    End Property

    Public ReadOnly Property DropletDiaMicron(ByVal intZIndex As Short, ByVal intDIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            Dim dbMaxDropSize As Double

            ' The maximum size is computed once for the zone and load case and then scaled by the
            ' fixed fraction for the requested point.
            dbMaxDropSize = MaxDropletSizeMicron(intZIndex, isMin, isMax)

            ' Twenty points, from 0.1 up to 1.0 times the maximum; with a maximum of 200 micron,
            ' index 0 gives 20 and index 19 gives 200. An index outside 0 to 19 matches no case,
            ' and the property returns the Double default of 0.
            Select Case intDIndex
                Case 0
                    Return 0.1 * dbMaxDropSize
                Case 1
                    Return 0.12 * dbMaxDropSize
                Case 2
                    Return 0.16 * dbMaxDropSize
                Case 3
                    Return 0.18 * dbMaxDropSize
                Case 4
                    Return 0.21 * dbMaxDropSize
                Case 5
                    Return 0.25 * dbMaxDropSize
                Case 6
                    Return 0.28 * dbMaxDropSize
                Case 7
                    Return 0.29 * dbMaxDropSize
                Case 8
                    Return 0.31 * dbMaxDropSize
                Case 9
                    Return 0.33 * dbMaxDropSize
                Case 10
                    Return 0.35 * dbMaxDropSize
                Case 11
                    Return 0.39 * dbMaxDropSize
                Case 12
                    Return 0.42 * dbMaxDropSize
                Case 13
                    Return 0.45 * dbMaxDropSize
                Case 14
                    Return 0.49 * dbMaxDropSize
                Case 15
                    Return 0.53 * dbMaxDropSize
                Case 16
                    Return 0.58 * dbMaxDropSize
                Case 17
                    Return 0.62 * dbMaxDropSize
                Case 18
                    Return 0.7 * dbMaxDropSize
                Case 19
                    Return 1 * dbMaxDropSize
            End Select
        End Get
    End Property

    Public ReadOnly Property PctInletCumWt(ByVal intDIndex As Short) As Double

        Get
            ' For indices 0 to 19 this runs from 5 to 100 in steps of 5, one value per
            ' DropletDiaMicron case; index 19 gives 100.
            PctInletCumWt = 5 * (intDIndex + 1)
        End Get
    End Property

    Public ReadOnly Property strFlowType(ByVal intIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As String
        Get

            Dim dbLqFroude As Double
            Dim dbVapFroude As Double

            dbLqFroude = LiqFroudNumber(intIndex, isMin, isMax)
            dbVapFroude = VapFroudNumber(intIndex, isMin, isMax)

            ' When either Froude number is zero, no regime band is tested and a fixed resource
            ' string is returned.
            If dbLqFroude = 0 Or dbVapFroude = 0 Then
                Return StringResources.ReadPackedString(6675)
            ElseIf isPipeVertical(intIndex) = False Then
                ' The order matters: liquid above 10 is tested first, then 0.1 and above, so the
                ' 0.001 tests only see liquid Froude numbers below 0.1.
                If dbLqFroude > 10 Then
                    Return StringResources.ReadPackedString(8703)
                ElseIf dbLqFroude >= 0.1 Then
                    Return StringResources.ReadPackedString(8716)
                ElseIf dbLqFroude <= 0.001 And dbVapFroude >= 10 Then
                    Return StringResources.ReadPackedString(8735)
                ElseIf dbLqFroude > 0.001 And dbVapFroude >= 10 Then
                    Return StringResources.ReadPackedString(8744)
                Else
                    Return StringResources.ReadPackedString(8771)
                End If
            Else
                ' Vertical pipes test the vapor Froude number first: above 50, then at or below
                ' 0.005, and the liquid number only for values in between.
                If dbVapFroude > 50 Then
                    Return StringResources.ReadPackedString(8735)
                ElseIf dbVapFroude <= 0.005 Then
                    Return StringResources.ReadPackedString(8703)
                ElseIf dbLqFroude <= 0.05 And dbVapFroude <= 0.3 Then
                    Return StringResources.ReadPackedString(8798)
                ElseIf dbLqFroude <= 0.0001 And dbVapFroude > 0.3 Then
                    Return StringResources.ReadPackedString(8735)
                ElseIf dbLqFroude > 0.0001 And dbVapFroude > 0.3 Then
                    Return StringResources.ReadPackedString(8744)
                Else
                    ' Reached when liquid is above 0.05 while vapor is at or below 0.3.
                    Return StringResources.ReadPackedString(8703)
                End If
            End If

        End Get
    End Property

    Public Property pctMinLoadVap(ByVal intLIndex As Short) As Double
        Get
            pctMinLoadVap = tmplFeedPar(intLIndex).PctMinLoadVap
        End Get

        Set(ByVal Value As Double)
            ' Stored as a percentage; rtVapRate divides it by 100 and ignores values of zero or
            ' less.
            tmplFeedPar(intLIndex).PctMinLoadVap = Value
        End Set
    End Property

    Public Property pctMinLoadLiq(ByVal intLIndex As Short) As Double
        Get
            pctMinLoadLiq = tmplFeedPar(intLIndex).PctMinLoadLiq
        End Get
        Set(ByVal Value As Double)
            ' Percentage read by rtLiqRate for the minimum-load case; zero or less means the base
            ' rate.
            tmplFeedPar(intLIndex).PctMinLoadLiq = Value
        End Set
    End Property

    Public Property pctMaxLoadVap(ByVal intLIndex As Short) As Double
        Get
            pctMaxLoadVap = tmplFeedPar(intLIndex).PctMaxLoadVap
        End Get
        Set(ByVal Value As Double)
            ' Percentage read by rtVapRate when the maximum case is requested.
            tmplFeedPar(intLIndex).PctMaxLoadVap = Value
        End Set
    End Property

    Public Property pctMaxLoadLiq(ByVal intLIndex As Short) As Double
        Get
            pctMaxLoadLiq = tmplFeedPar(intLIndex).PctMaxLoadLiq
        End Get
        Set(ByVal Value As Double)
            ' Percentage read by rtLiqRate for the maximum-load case.
            tmplFeedPar(intLIndex).PctMaxLoadLiq = Value
        End Set
    End Property

    Public ReadOnly Property rtVapRate(ByVal intZone As Short, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) As Double
        Get
            ' Defaults to 1, the base rate, when neither case is asked for or the chosen
            ' percentage is not positive.
            rtVapRate = 1


            If isMaxRate = True Then      'Component is used to scale the flow rate through tables. 1 for fo
                ' Max takes precedence when both flags are true; a pctMaxLoadVap of 120 gives 1.2.
                If pctMaxLoadVap(intZone) > 0 Then rtVapRate = pctMaxLoadVap(intZone) / 100
            ElseIf isMinRate = True Then
                ' Only checked when isMaxRate is False; a pctMinLoadVap of 60 gives 0.6.
                If pctMinLoadVap(intZone) > 0 Then rtVapRate = pctMinLoadVap(intZone) / 100
            End If
        End Get
    End Property

    Public ReadOnly Property rtLiqRate(ByVal intZone As Short, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean) As Double
        Get
            ' Same rules as rtVapRate but for the liquid percentages: starts at 1, and max wins
            ' over min.
            rtLiqRate = 1


            If isMaxRate = True Then      'Component is used to scale the flow rate through tables. 1 for fo
                ' Percentages of zero or less keep the factor at 1, so an unset maximum means full
                ' base load.
                If pctMaxLoadLiq(intZone) > 0 Then rtLiqRate = pctMaxLoadLiq(intZone) / 100
            ElseIf isMinRate = True Then
                ' Used only when the max case is not requested; 50 gives 0.5.
                If pctMinLoadLiq(intZone) > 0 Then rtLiqRate = pctMinLoadLiq(intZone) / 100
            End If

        End Get
    End Property


    ''' <summary>
    ''' Returns the first zone whose SortOrder equals the value, or -1 when none does; with
    ''' duplicate sort values the lower index wins.
    ''' </summary>
    Public Function intSortIndex(ByVal intSortValue As Short) As Short
        Dim intI As Short

        intSortIndex = -1
        ' Scans records 0 through 4 in order and stops at the first match.
        For intI = 0 To 4
            If (tmplFeedPar(intI).SortOrder = intSortValue) Then
                intSortIndex = intI
                Exit For
            End If
        Next intI


    End Function


End Class
End Namespace
