' Exposes mesh pad zone data held in _designSettings, indexed by design index, and sizing flags
' held in _designResults, indexed by load index. Each setter stores one zone input and then raises
' CalculateResults so listeners recompute. The three volume-fraction setters also rebalance the
' other zones so the shares add up to 100 where the zone count allows. Read-only getters turn
' stored SI values into display units by dividing by factors from _unitConversion. The copy,
' disable and delete routines duplicate or reset whole records, and CopyZone moves a zone's fields
' one at a time.
Option Strict Off
Option Explicit On

Imports VelteRio
Imports App.Resources

Namespace QualaNex
Partial Public Class MeshPad

#Region "Mesh Pad Database Handling Procedures"

    'Mesh Pad -----------------------------------------------------------
    Public Property Zone1PctVolFractionX(ByVal intDIndex As Short) As Double
        Get

            ' With a single zone the inlet zone holds the whole volume, so the getter reports 100
            ' whatever fraction is stored. Any other zone count returns the stored InletZone
            ' value.
            If Me.intNoOfZonesx(intDIndex) = 1 Then
                Zone1PctVolFractionX = 100.0#
            Else
                Zone1PctVolFractionX = _designSettings(intDIndex).InletZone.PctVolFraction
            End If

        End Get
        Set(ByVal Value As Double)

            'Pass 1
            _designSettings(intDIndex).InletZone.PctVolFraction = Value

            'Run calculations
            Me._designSettings(intDIndex).OutletZone.isMeshThicknessF = False
            ' The outlet and mesh zones both have isMeshThicknessF cleared before their fractions
            ' may change below. The inlet zone's own flag is left as it is.
            Me._designSettings(intDIndex).MeshZone.isMeshThicknessF = False

            ' In two-zone mode the outlet takes the remainder, so an inlet of 30 gives an outlet
            ' of 70.
            If Me.intNoOfZonesx(intDIndex) = 2 Then
                _designSettings(intDIndex).OutletZone.PctVolFraction = 100.0# - Value
            End If

            If Me.intNoOfZonesx(intDIndex) = 3 Then
                Dim ZoneSum As Double
                ZoneSum = _designSettings(intDIndex).OutletZone.PctVolFraction + Value
                ' Three-zone mode keeps the outlet share if it still fits and gives the mesh zone
                ' what is left. With an outlet of 50 and an inlet of 30 the sum is 80, so the mesh
                ' zone gets 20.
                If ZoneSum <= 100.0# Then
                    _designSettings(intDIndex).MeshZone.PctVolFraction = 100.0# - ZoneSum
                Else
                    ' When the inlet plus the existing outlet exceed 100, the outlet is cut to the
                    ' remainder and the mesh zone is emptied. With an outlet of 50 and an inlet of
                    ' 70 the sum is 120, so the outlet becomes 30 and the mesh zone 0.
                    _designSettings(intDIndex).OutletZone.PctVolFraction = 100.0# - Value
                    _designSettings(intDIndex).MeshZone.PctVolFraction = 0.0#
                End If
            End If

            ' The event is raised once, after all fractions are settled, so handlers see the
            ' rebalanced set. With a zone count other than 2 or 3 the new value is only stored,
            ' and in single-zone mode the getter still reports 100.
            RaiseEvent CalculateResults()

        End Set
    End Property
    Public Property Zone2PctVolFractionX(ByVal intDIndex As Short) As Double
        Get
            ' Returns the stored value directly, without the single-zone override that the inlet
            ' getter applies.
            Zone2PctVolFractionX = _designSettings(intDIndex).OutletZone.PctVolFraction
        End Get
        Set(ByVal Value As Double)

            'Pass 1
            _designSettings(intDIndex).OutletZone.PctVolFraction = Value

            ' This setter clears isMeshThicknessF on the mesh and inlet zones, mirroring the inlet
            ' setter with the roles swapped.
            Me._designSettings(intDIndex).MeshZone.isMeshThicknessF = False
            Me._designSettings(intDIndex).InletZone.isMeshThicknessF = False

            ' In two-zone mode the inlet takes the remainder, so an outlet of 40 leaves an inlet
            ' of 60.
            If Me.intNoOfZonesx(intDIndex) = 2 Then
                _designSettings(intDIndex).InletZone.PctVolFraction = 100.0# - Value
            End If

            If Me.intNoOfZonesx(intDIndex) = 3 Then
                Dim ZoneSum As Double
                ZoneSum = Value + _designSettings(intDIndex).InletZone.PctVolFraction
                ' With an inlet of 30 and an outlet of 40 the mesh zone gets 30. With an inlet of
                ' 80 and an outlet of 40 the sum is 120, so the branch below sets the inlet to 60
                ' and the mesh zone to 0.
                If ZoneSum <= 100.0# Then
                    _designSettings(intDIndex).MeshZone.PctVolFraction = 100.0# - ZoneSum
                Else
                    _designSettings(intDIndex).InletZone.PctVolFraction = 100.0# - Value
                    _designSettings(intDIndex).MeshZone.PctVolFraction = 0.0#
                End If
            End If

            ' The event is raised after rebalancing, as in the inlet setter.
            RaiseEvent CalculateResults()

        End Set
    End Property
    Public Property Zone3PctVolFractionX(ByVal intDIndex As Short) As Double
        Get
            Zone3PctVolFractionX = _designSettings(intDIndex).MeshZone.PctVolFraction
        End Get
        Set(ByVal Value As Double)

            'Pass 1
            _designSettings(intDIndex).MeshZone.PctVolFraction = Value

            ' The mesh-zone setter does not check the zone count. It always balances against the
            ' inlet zone and writes the outlet share.
            Me._designSettings(intDIndex).OutletZone.isMeshThicknessF = False
            Me._designSettings(intDIndex).InletZone.isMeshThicknessF = False

            Dim ZoneSum As Double
            ZoneSum = Value + _designSettings(intDIndex).InletZone.PctVolFraction
            ' With a mesh share of 20 and an inlet of 50 the outlet gets 30. With a mesh share of
            ' 60 and an inlet of 50 the sum is 110, so the inlet becomes 40 and the outlet 0.
            If ZoneSum <= 100.0# Then
                _designSettings(intDIndex).OutletZone.PctVolFraction = 100.0# - ZoneSum
            Else
                _designSettings(intDIndex).InletZone.PctVolFraction = 100.0# - Value
                _designSettings(intDIndex).OutletZone.PctVolFraction = 0.0#
            End If

            ' The event is raised after the outlet and, where needed, the inlet have been
            ' adjusted.
            RaiseEvent CalculateResults()

        End Set
    End Property
    ''' <summary>
    ''' Each write-only setter below stores one zone input and raises CalculateResults at once.
    ''' Setting several inputs in a row therefore triggers one recalculation per assignment.
    ''' </summary>
    Public WriteOnly Property Zone1WtFractionWireX(ByVal intDIndex As Short) As Double
        Set(ByVal Value As Double)

            _designSettings(intDIndex).InletZone.WtFractionWire = Value

            RaiseEvent CalculateResults()

        End Set
    End Property
    Public WriteOnly Property Zone2WtFractionWireX(ByVal intDIndex As Short) As Double
        Set(ByVal Value As Double)

            _designSettings(intDIndex).OutletZone.WtFractionWire = Value

            RaiseEvent CalculateResults()

        End Set
    End Property
    Public WriteOnly Property Zone3WtFractionWireX(ByVal intDIndex As Short) As Double
        Set(ByVal Value As Double)

            _designSettings(intDIndex).MeshZone.WtFractionWire = Value

            RaiseEvent CalculateResults()

        End Set
    End Property

    ''' <summary>
    ''' The fiber weight fractions follow the same store-then-recalculate pattern, with no check
    ''' against the wire fraction.
    ''' </summary>
    Public WriteOnly Property Zone1WtFractionFiberX(ByVal intDIndex As Short) As Double
        Set(ByVal Value As Double)

            _designSettings(intDIndex).InletZone.WtFractionFiber = Value

            RaiseEvent CalculateResults()

        End Set
    End Property
    Public WriteOnly Property Zone2WtFractionFiberX(ByVal intDIndex As Short) As Double
        Set(ByVal Value As Double)

            _designSettings(intDIndex).OutletZone.WtFractionFiber = Value

            RaiseEvent CalculateResults()

        End Set
    End Property
    Public WriteOnly Property Zone3WtFractionFiberX(ByVal intDIndex As Short) As Double
        Set(ByVal Value As Double)

            _designSettings(intDIndex).MeshZone.WtFractionFiber = Value

            RaiseEvent CalculateResults()

        End Set
    End Property
    ''' <summary>
    ''' The fiber count is held as a Double, so a fractional value is stored as given.
    ''' </summary>
    Public WriteOnly Property Zone1NoOfFibersX(ByVal intDIndex As Short) As Double
        Set(ByVal Value As Double)

            _designSettings(intDIndex).InletZone.NoOfFibers = Value

            RaiseEvent CalculateResults()

        End Set
    End Property
    Public WriteOnly Property Zone2NoOfFibersX(ByVal intDIndex As Short) As Double
        Set(ByVal Value As Double)

            _designSettings(intDIndex).OutletZone.NoOfFibers = Value

            RaiseEvent CalculateResults()

        End Set
    End Property
    Public WriteOnly Property Zone3NoOfFibersX(ByVal intDIndex As Short) As Double
        Set(ByVal Value As Double)

            _designSettings(intDIndex).MeshZone.NoOfFibers = Value

            RaiseEvent CalculateResults()

        End Set
    End Property
    ''' <summary>
    ''' Cross-sectional areas are stored in square metres and divided by AreaConversionFactor for
    ''' display. These are Double divisions, so a zero factor gives infinity or NaN rather than an
    ''' exception.
    ''' </summary>
    Public ReadOnly Property Zone1WireCSAx(ByVal intDIndex As Short) As Double
        Get
            Zone1WireCSAx = _designSettings(intDIndex).InletZone.WireCSAM2 / _unitConversion.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2WireCSAx(ByVal intDIndex As Short) As Double
        Get
            Zone2WireCSAx = _designSettings(intDIndex).OutletZone.WireCSAM2 / _unitConversion.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3WireCSAx(ByVal intDIndex As Short) As Double
        Get
            Zone3WireCSAx = _designSettings(intDIndex).MeshZone.WireCSAM2 / _unitConversion.AreaConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Weights are stored in kilograms and divided by VapDensityConversionFactor. The fiber weight
    ''' getters use the same factor.
    ''' </summary>
    Public ReadOnly Property Zone1WireWtX(ByVal intDIndex As Short) As Double
        Get
            Zone1WireWtX = _designSettings(intDIndex).InletZone.WireWtKg / _unitConversion.VapDensityConversionFactor
        End Get

    End Property
    Public ReadOnly Property Zone2WireWtX(ByVal intDIndex As Short) As Double
        Get
            Zone2WireWtX = _designSettings(intDIndex).OutletZone.WireWtKg / _unitConversion.VapDensityConversionFactor
        End Get

    End Property
    Public ReadOnly Property Zone3WireWtX(ByVal intDIndex As Short) As Double
        Get
            Zone3WireWtX = _designSettings(intDIndex).MeshZone.WireWtKg / _unitConversion.VapDensityConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Lengths are stored in metres and divided by MeshLgtConversionFactor, which the fiber length
    ''' getters share.
    ''' </summary>
    Public ReadOnly Property Zone1WireLgtX(ByVal intDIndex As Short) As Double
        Get
            Zone1WireLgtX = _designSettings(intDIndex).InletZone.WireLgtM / _unitConversion.MeshLgtConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2WireLgtX(ByVal intDIndex As Short) As Double
        Get
            Zone2WireLgtX = _designSettings(intDIndex).OutletZone.WireLgtM / _unitConversion.MeshLgtConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3WireLgtX(ByVal intDIndex As Short) As Double
        Get
            Zone3WireLgtX = _designSettings(intDIndex).MeshZone.WireLgtM / _unitConversion.MeshLgtConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Surface areas use MeshAreaConversionFactor, a separate factor from the AreaConversionFactor
    ''' used for cross-sections.
    ''' </summary>
    Public ReadOnly Property Zone1WireSAx(ByVal intDIndex As Short) As Double
        Get
            Zone1WireSAx = _designSettings(intDIndex).InletZone.WireSAM2 / _unitConversion.MeshAreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2WireSAx(ByVal intDIndex As Short) As Double
        Get
            Zone2WireSAx = _designSettings(intDIndex).OutletZone.WireSAM2 / _unitConversion.MeshAreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3WireSAx(ByVal intDIndex As Short) As Double
        Get
            Zone3WireSAx = _designSettings(intDIndex).MeshZone.WireSAM2 / _unitConversion.MeshAreaConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Fiber cross-sections use the same AreaConversionFactor as the wire cross-sections above.
    ''' </summary>
    Public ReadOnly Property Zone1FiberCSAx(ByVal intDIndex As Short) As Double
        Get
            Zone1FiberCSAx = _designSettings(intDIndex).InletZone.FiberCSAM2 / _unitConversion.AreaConversionFactor
        End Get

    End Property
    Public ReadOnly Property Zone2FiberCSAx(ByVal intDIndex As Short) As Double
        Get
            Zone2FiberCSAx = _designSettings(intDIndex).OutletZone.FiberCSAM2 / _unitConversion.AreaConversionFactor
        End Get

    End Property
    Public ReadOnly Property Zone3FiberCSAx(ByVal intDIndex As Short) As Double
        Get
            Zone3FiberCSAx = _designSettings(intDIndex).MeshZone.FiberCSAM2 / _unitConversion.AreaConversionFactor
        End Get

    End Property
    Public ReadOnly Property Zone1FiberWtX(ByVal intDIndex As Short) As Double
        Get
            Zone1FiberWtX = _designSettings(intDIndex).InletZone.FiberWtKg / _unitConversion.VapDensityConversionFactor
        End Get

    End Property
    Public ReadOnly Property Zone2FiberWtX(ByVal intDIndex As Short) As Double
        Get
            Zone2FiberWtX = _designSettings(intDIndex).OutletZone.FiberWtKg / _unitConversion.VapDensityConversionFactor
        End Get

    End Property
    Public ReadOnly Property Zone3FiberWtX(ByVal intDIndex As Short) As Double
        Get
            Zone3FiberWtX = _designSettings(intDIndex).MeshZone.FiberWtKg / _unitConversion.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone1FiberLgtX(ByVal intDIndex As Short) As Double
        Get
            Zone1FiberLgtX = _designSettings(intDIndex).InletZone.FiberLgtM / _unitConversion.MeshLgtConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2FiberLgtX(ByVal intDIndex As Short) As Double
        Get
            Zone2FiberLgtX = _designSettings(intDIndex).OutletZone.FiberLgtM / _unitConversion.MeshLgtConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3FiberLgtX(ByVal intDIndex As Short) As Double
        Get
            Zone3FiberLgtX = _designSettings(intDIndex).MeshZone.FiberLgtM / _unitConversion.MeshLgtConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone1FiberSAx(ByVal intDIndex As Short) As Double
        Get
            Zone1FiberSAx = _designSettings(intDIndex).InletZone.FiberSAM2 / _unitConversion.MeshAreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2FiberSAx(ByVal intDIndex As Short) As Double
        Get
            Zone2FiberSAx = _designSettings(intDIndex).OutletZone.FiberSAM2 / _unitConversion.MeshAreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3FiberSAx(ByVal intDIndex As Short) As Double
        Get
            Zone3FiberSAx = _designSettings(intDIndex).MeshZone.FiberSAM2 / _unitConversion.MeshAreaConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Each total adds the wire and fiber surface areas after conversion. Both terms share
    ''' MeshAreaConversionFactor, so the sum is already in display units.
    ''' </summary>
    Public ReadOnly Property Zone1TotalSAx(ByVal intDIndex As Short) As Double
        Get
            Zone1TotalSAx = Me.Zone1WireSAx(intDIndex) + Me.Zone1FiberSAx(intDIndex)
        End Get
    End Property
    Public ReadOnly Property Zone2TotalSAx(ByVal intDIndex As Short) As Double
        Get
            Zone2TotalSAx = Me.Zone2WireSAx(intDIndex) + Me.Zone2FiberSAx(intDIndex)
        End Get
    End Property
    Public ReadOnly Property Zone3TotalSAx(ByVal intDIndex As Short) As Double
        Get
            Zone3TotalSAx = Me.Zone3WireSAx(intDIndex) + Me.Zone3FiberSAx(intDIndex)
        End Get
    End Property
    ''' <summary>
    ''' Hydraulic diameters are stored in metres and divided by MeshDiaConversionFactor.
    ''' </summary>
    Public ReadOnly Property Zone1HydrDiaX(ByVal intDIndex As Short) As Double
        Get
            Zone1HydrDiaX = _designSettings(intDIndex).InletZone.HydrDiaM / _unitConversion.MeshDiaConversionFactor
        End Get

    End Property
    Public ReadOnly Property Zone2HydrDiaX(ByVal intDIndex As Short) As Double
        Get
            Zone2HydrDiaX = _designSettings(intDIndex).OutletZone.HydrDiaM / _unitConversion.MeshDiaConversionFactor
        End Get

    End Property
    Public ReadOnly Property Zone3HydrDiaX(ByVal intDIndex As Short) As Double
        Get
            Zone3HydrDiaX = _designSettings(intDIndex).MeshZone.HydrDiaM / _unitConversion.MeshDiaConversionFactor
        End Get
    End Property
    Public ReadOnly Property ZoneByIndexX(ByVal intDIndex As Short, ByVal intZIndex As Short) As clsMeshZone
        Get
            ' Zone index 1 maps to the inlet zone and 2 to the outlet zone. Every other value,
            ' including 0 and 3, falls to the mesh zone.
            Select Case intZIndex
                Case 1
                    ZoneByIndexX = _designSettings(intDIndex).InletZone
                Case 2
                    ZoneByIndexX = _designSettings(intDIndex).OutletZone
                Case Else
                    ZoneByIndexX = _designSettings(intDIndex).MeshZone
            End Select
        End Get

    End Property
    ''' <summary>
    ''' Four sizing-limit flags are backed by fields of the _designResults entry for the load index.
    ''' The DP limit maps to IsEnabled, liquid load to IsMetric, capacity to UseCorrection and K
    ''' value to IsFoaming. None of these setters raises CalculateResults.
    ''' </summary>
    Public Property isPadSizedOnDPLimit(ByVal intLIndex As Short) As Boolean
        Get
            isPadSizedOnDPLimit = _designResults(intLIndex).IsEnabled
        End Get

        Set(ByVal Value As Boolean)

            _designResults(intLIndex).IsEnabled = Value


        End Set
    End Property
    Public Property isPadSizedOnLiqLoadLimit(ByVal intLIndex As Short) As Boolean
        Get
            isPadSizedOnLiqLoadLimit = _designResults(intLIndex).IsMetric
        End Get

        Set(ByVal Value As Boolean)
            _designResults(intLIndex).IsMetric = Value

        End Set
    End Property
    Public Property isPadSizedOnCapacityLimit(ByVal intLIndex As Short) As Boolean
        Get
            isPadSizedOnCapacityLimit = _designResults(intLIndex).UseCorrection
        End Get

        Set(ByVal Value As Boolean)
            _designResults(intLIndex).UseCorrection = Value


        End Set
    End Property
    Public Property isPadSizedOnKValueLimit(ByVal intLIndex As Short) As Boolean
        Get
            isPadSizedOnKValueLimit = _designResults(intLIndex).IsFoaming
        End Get

        Set(ByVal Value As Boolean)
            _designResults(intLIndex).IsFoaming = Value

        End Set
    End Property

    ''' <summary>
    ''' Copies the load spec at iFrom into every entry from StartZone to EndZone inclusive through
    ''' CopyLoadSpec. If iFrom lies inside the range it is copied onto itself, and an EndZone below
    ''' StartZone runs no iterations.
    ''' </summary>
    Public Sub CopyResults(ByVal iFrom As Short, ByVal StartZone As Short, ByVal EndZone As Short)
        Dim iTo As Short

        For iTo = StartZone To EndZone

            Call CopyLoadSpec(_designResults(iFrom), _designResults(iTo))

        Next iTo

    End Sub
    ''' <summary>
    ''' Hands the whole design record copy to CopyDesignRecord. The zone setters' rebalancing is not
    ''' rerun, and CalculateResults is not raised here.
    ''' </summary>
    Public Sub CopyDesign(ByVal intFrom As Short, ByVal intTo As Short)
        Call Me.CopyDesignRecord(Me._designSettings(intFrom), Me._designSettings(intTo))
    End Sub
    ''' <summary>
    ''' Fills MPZ1 in place from MPZ0, field by field, including each value's matching F flag. A
    ''' field added to the zone class is copied only if it is also added here.
    ''' </summary>
    Private Sub CopyZone(ByRef MPZ0 As clsMeshZone, ByRef MPZ1 As clsMeshZone)
        With MPZ1
            .intGlobalDeviceID = MPZ0.intGlobalDeviceID
            .intType = MPZ0.intType
            .MeshThicknessTotM = MPZ0.MeshThicknessTotM
            ' The source's intDeviceID is written into the target's intDeviceIDSet, while
            ' intGlobalDeviceID is copied straight across.
            .intDeviceIDSet = MPZ0.intDeviceID

            .PctVolFraction = MPZ0.PctVolFraction
            .BulkDensKgM3 = MPZ0.BulkDensKgM3
            .isBulkDensF = MPZ0.isBulkDensF

            .WtFractionWire = MPZ0.WtFractionWire
            .WtFractionFiber = MPZ0.WtFractionFiber
            .isWtFractionWireF = MPZ0.isWtFractionWireF
            .isWtFractionFiberF = MPZ0.isWtFractionFiberF

            .WireDiaM = MPZ0.WireDiaM
            .isWireDiaF = MPZ0.isWireDiaF
            .FiberDiaM = MPZ0.FiberDiaM          'Fiber Dia, m
            .isFiberDiaF = MPZ0.isFiberDiaF
            .NoOfFibers = MPZ0.NoOfFibers
            .isNoOfFibersF = MPZ0.isNoOfFibersF
            .NoOfLayersOfMeshPMMThickness = MPZ0.NoOfLayersOfMeshPMMThickness        'No of Layers of Mesh within PM Thickness
            .isNoOfLayersOfMeshPMMThicknessF = MPZ0.isNoOfLayersOfMeshPMMThicknessF

            .WireDensKgM3 = MPZ0.WireDensKgM3          'Kg/m^3
            .isWireDensF = MPZ0.isWireDensF
            .FiberDensKgM3 = MPZ0.FiberDensKgM3       'Kg/m^3
            .isFiberDensF = MPZ0.isFiberDensF

            ' The thickness value and its flags are copied last, so the target also inherits
            ' whether its thickness and fraction were marked.
            .MeshThicknessMx = MPZ0.MeshThicknessMx
            .isPctVolFractionF = MPZ0.isPctVolFractionF
            .isMeshThicknessF = MPZ0.isMeshThicknessF
        End With

    End Sub
    ''' <summary>
    ''' Zeroes the dimensions and clears all four sizing flags for each results entry from StartZone
    ''' to EndZone inclusive. No event is raised, so listeners are not told of the change.
    ''' </summary>
    Sub DisableRatings(ByRef StartZone As Short, ByVal EndZone As Short)

        For Zone As Short = StartZone To EndZone
            With _designResults(Zone)
                .Diameter = 0.0#
                .IsEnabled = False
                .IsMetric = False
                .UseCorrection = False
                .Height = 0.0#
                .Width = 0.0#
                ' IsFoaming is cleared here, so isPadSizedOnKValueLimit reads False after
                ' ratings are disabled.
                .IsFoaming = False
                .Length = 0.0#
            End With
        Next Zone

    End Sub
    ''' <summary>
    ''' Resets design slot 0 to defaults. Numeric fields go to zero, ValveCount to 1, IsSloped to
    ''' False, and the device ID at index 0 to 0 through intDeviceIDx.
    ''' </summary>
    Sub DeleteDesign0()
        'Mesh Pad ---------------------------------------
        With _designSettings(0)
            .HoleDiameter = 0.0#
            .ValveCount = 1
            Me.intDeviceIDx(0) = 0
            .TrayCount = 0
            .ZoneCount = 0
            .RowCount = 0
            .IsSloped = False
            .TraySpacing = 0.0#
            .ActiveArea = 0.0#
            .WeirHeight = 0.0#
            .DowncomerArea = 0.0#
            .PressureDrop = 0.0#
            .Velocity = 0.0#
            .LiquidHeight = 0.0#
            .VaporLoad = 0.0#
            .LiquidLoad = 0.0#

            ' The label is reloaded from a packed string resource, and the ten Labels entries,
            ' indices 0 to 9, are set to empty strings.
            .Label = StringResources.ReadPackedString(4802)
            For i As Short = 0 To 9
                .Labels(i) = ""
            Next i

            ' Tolerance is reset last. This routine changes no zone data in slot 0 and raises no
            ' CalculateResults.
            .Tolerance = 0.0#

        End With


    End Sub

#End Region

End Class
End Namespace
