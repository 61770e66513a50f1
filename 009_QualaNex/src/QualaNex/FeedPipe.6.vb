Imports AlleRio
Imports VelteRio
Imports App.Resources

Namespace QualaNex

    Partial Public Class FeedPipe

        '================================================================
        '
        '   Local variable declarations
        '
        '================================================================

        '================================================================
        '
        '   Events to update database
        '
        '================================================================

        '================================================================
        '
        '   Property Definitions
        '
        '================================================================

        Property WrapTotalHoleAreaM2(ByVal intDIndex As Short, _
                                   ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the nominal cross sectional area of the holes
                '   Returns:    [m2]
                '   Inputs:     None
                '   Notes:      Holes may be round holes,  normal slots or Multiple Claw-Slots (MCS)
                '               Slots may be normal slots with no rounded corners,
                '                   or they may have rounded corners,
                '                   OR it may be specified with the desired total hole (slot) area
                '               Claw-slots compensate for the lost area caused by the rounded corners
                '                   by adding more slots (end to end) to provide the same flow area as a
                '                   normal slot with parallel sides
                '=============================================================================================

                If (intSplitIndex = 0) And (_pipes(intDIndex).totalHoleAreaSet = True) Then

                    'The user has specified WrapTotalHoleAreaM2
                    WrapTotalHoleAreaM2 = _pipes(intDIndex).totalHoleArea

                ElseIf Me.isSlots(intDIndex) Then

                    'Poplulate from refined slot area and number of Slots
                    WrapTotalHoleAreaM2 = Me.intNumOfHolesOrSlots(intDIndex, intSplitIndex) * Me.RefinedSlotAreaM2(intDIndex)

                ElseIf _pipes(intDIndex).totalHoleAreaSet Then

                    'If no LateralArea was specified for section B, then populate from WrapTotalHoleAreaA
                    WrapTotalHoleAreaM2 = _pipes(intDIndex).totalHoleArea / 2

                Else

                    'Calulate Nominal cross-sectional area of the holes
                    WrapTotalHoleAreaM2 = Me.intNumOfHolesOrSlots(intDIndex, intSplitIndex) * _unitConverter.Pi * 0.25 * Me.WrapHoleDiaM(intDIndex, intSplitIndex) * Me.HoleDiaM(intDIndex, intSplitIndex)

                End If

            End Get
            Set(ByVal value As Double)

                ' A positive value turns on the total-area override for the whole pipe, not just
                ' this split. Zero or a negative value only clears the flag. The previously stored
                ' area is left in the record and is ignored until the flag is set again.
                If value > 0 Then
                    'Set the overide
                    _pipes(intDIndex).totalHoleAreaSet = True
                    _pipes(intDIndex).totalHoleArea = value
                    ' Once the total area is given directly, the hole diameter for this split is
                    ' reset to 0. This stops a stale diameter from being shown next to an area it
                    ' no longer produces.
                    Me.HoleDiaM(intDIndex, intSplitIndex) = 0
                Else
                    'Remove the overide
                    _pipes(intDIndex).totalHoleAreaSet = False
                End If

            End Set
        End Property

        ''' <summary>
        ''' Maximum area for n holes is n × π/4 × D × (π/2)·D, because Math.Asin(1) equals π/2.
        ''' Example: n = 1 and D = 0.1 m give π²/8 × 0.01 ≈ 0.01234 m².
        ''' </summary>
        ReadOnly Property MaxWrapTotalHoleAreaM2(ByVal intDIndex As Short, _
                                   ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the maxiumum nominal cross sectional area of the holes based on
                '               the specified lateral ID
                '   Returns:    [m2]
                '   Inputs:     None
                '   Notes:      Holes may be round holes or normal slots
                '               Slots may be stanard slots with no rounded corners,
                '               Or they may have rounded corners
                '               Or a Multiple Claw-Slot consists of more slots end to end with staggered spacing
                '               to provide the same total flow area if slots were absent of rounded corners
                '=============================================================================================

                MaxWrapTotalHoleAreaM2 = Me.intNumOfHolesOrSlots(intDIndex, intSplitIndex) * _unitConverter.Pi * 0.25 * Me.LateralDiaM(intDIndex, intSplitIndex) * Math.Asin(1) * Me.LateralDiaM(intDIndex, intSplitIndex)

            End Get
        End Property


        ''' <summary>
        ''' The override flag is held per pipe, not per split. It reads the same for every split of
        ''' a pipe.
        ''' </summary>
        ReadOnly Property isTotalHoleAreaF(ByVal intDIndex As Short) As Boolean
            Get

                '=============================================================================================
                '   Purpose:    Returns True if first Total Hole Area input is aktive
                '   Returns:    True or False
                '   Inputs:     None
                '   Notes:      Holes may be round holes or normal slots
                '=============================================================================================

                'NOTE INPUTS ONLY 1 VALUE OR PIPE, BUT SHOWS UP WITH INPUTS FOR EACH SPLIT.
                isTotalHoleAreaF = _pipes(intDIndex).totalHoleAreaSet

            End Get
        End Property

        Property WrapTotalHoleArea(ByVal intDIndex As Short, _
                                   ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the nominal cross sectional area of the holes
                '   Returns:    Area in the current unit system
                '   Inputs:     None
                '   Notes:      Holes may be round holes,  normal slots or Multiple Claw-Slots (MCS)
                '               Slots may be normal slots with no rounded corners,
                '                   or they may have rounded corners,
                '                   OR it may be specified with the desired total hole (slot) area
                '               Claw-slots compensate for the lost area caused by the rounded corners
                '                   by adding more slots (end to end) to provide the same flow area as a
                '                   normal slot with parallel sides
                '=============================================================================================

                WrapTotalHoleArea = WrapTotalHoleAreaM2(intDIndex, intSplitIndex) / _unitConverter.AreaSmallConversionFactor

            End Get
            Set(ByVal value As Double)

                '=============================================================================================
                '   Purpose:    Updates the total nominal cross sectional area of the holes
                '   Returns:    Nothing
                '   Inputs:     Value - the total nominal cross sectional area
                '   Notes:      Holes may be round holes or normal slots
                '=============================================================================================

                Me.WrapTotalHoleAreaM2(intDIndex, intSplitIndex) = value * _unitConverter.AreaSmallConversionFactor

                ' Raised only after the area, override flag and hole diameter are all updated.
                RaiseEvent UpdateValues()

            End Set
        End Property

        ReadOnly Property WrapTotalHoleAreaIn2(ByVal intDIndex As Short, _
                                   ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the nominal cross sectional area of the holes
                '   Returns:    [in2]
                '   Inputs:     None
                '   Notes:      Converted from WrapTotalHoleAreaM2
                '=============================================================================================

                WrapTotalHoleAreaIn2 = WrapTotalHoleAreaM2(intDIndex, intSplitIndex) / (_unitConverter.MtoInCFac) ^ 2

            End Get
        End Property

        ReadOnly Property WrapHoleAreaIn2(ByVal intDIndex As Short, _
                                  ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the cross sectional area of one hole
                '   Returns:    [in2]
                '   Inputs:     None
                '   Notes:      Holes may be round holes or normal slots
                '=============================================================================================

                If Me.isSlots(intDIndex) Then

                    ' For slots, the per-slot area is the total divided by the slot count. With
                    ' zero slots the Double division gives Infinity or NaN rather than raising an
                    ' error.
                    WrapHoleAreaIn2 = Me.WrapTotalHoleAreaIn2(intDIndex, intSplitIndex) / Me.intNumOfHolesOrSlots(intDIndex, intSplitIndex)

                Else

                    ' Round holes use the ellipse area π/4 × HoleDia × WrapHoleDia. When the two
                    ' diameters are equal this reduces to the circle area.
                    WrapHoleAreaIn2 = (_unitConverter.Pi / 4) * Me.HoleDiaIn(intDIndex, intSplitIndex) * Me.WrapHoleDiaIn(intDIndex, intSplitIndex)

                End If

            End Get
        End Property

        ReadOnly Property FinalHoleAreaIn2(ByVal intDIndex As Short, _
                          ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the cross sectional area of one hole
                '   Returns:    [in2]
                '   Inputs:     None
                '   Notes:      Holes may be round holes or normal slots
                '=============================================================================================

                If Me.isSlots(intDIndex) And Not Me.isTotalHoleAreaF(intDIndex) Then
                    ' Slots without an area override use one slot's refined area directly. With an
                    ' override they fall through to the per-slot share of the given total.
                    FinalHoleAreaIn2 = Me.RefinedSlotAreaM2(intDIndex) / (_unitConverter.MtoInCFac) ^ 2
                Else
                    ' Used for round holes and for slots whose total area was set directly.
                    FinalHoleAreaIn2 = Me.WrapHoleAreaIn2(intDIndex, intSplitIndex)
                End If

            End Get
        End Property

        ReadOnly Property ProjectedHoleAreaIn2(ByVal intDIndex As Short, _
                          ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the cross sectional area of one projected hole
                '   Returns:    [in2]
                '   Inputs:     None
                '   Notes:      Holes may be round holes or normal slots
                '=============================================================================================

                If Me.isSlots(intDIndex) Then
                    ' The projected slot area is a circle with the slot's hydraulic diameter, not
                    ' the slot's real area.
                    ProjectedHoleAreaIn2 = _unitConverter.Pi / 4 * Me.SlotHydrDiaIn(intDIndex) * Me.SlotHydrDiaIn(intDIndex)
                Else
                    ' Round holes project as a circle of HoleDia only. The wrap diameter used in
                    ' WrapHoleAreaIn2 is ignored here.
                    ProjectedHoleAreaIn2 = _unitConverter.Pi / 4 * Me.HoleDiaIn(intDIndex, intSplitIndex) * Me.HoleDiaIn(intDIndex, intSplitIndex)
                End If

            End Get
        End Property

        ReadOnly Property NominalSlotAreaIn2(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Return the nominal area of the overall slot
                '   Returns:    [in2]
                '   Inputs:     None
                '   Notes:      Include all of the area, even the ignored areas of the parking (end corners)
                '=============================================================================================

                NominalSlotAreaIn2 = Me.SlotWidthIn(intDIndex) * Me.SlotLengthIn(intDIndex)

            End Get
        End Property

        ReadOnly Property NominalSlotAreaM2(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Return the nominal area of the overall slot
                '   Returns:    [m2]
                '   Inputs:     None
                '   Notes:      Nominal area includes all of the area,
                '               even the ignored areas of the parking (end corners)
                '=============================================================================================

                NominalSlotAreaM2 = Me.SlotWidthM(intDIndex) * Me.SlotLengthM(intDIndex)

            End Get
        End Property

        ReadOnly Property LostSlotAreaM2(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the area of the slot lost to the rounded corners
                '   Returns:    [m2]
                '   Inputs:     None
                '   Notes:      Without a specified corner radius a radius of 1/4 in. is used
                '=============================================================================================

                If Me.isSlotCornerRadiusF(intDIndex) Then
                    ' Each of the four corners loses a square r² minus a quarter circle πr²/4, so
                    ' the total loss is r²·(4 − π). Example: r = 0.25 in gives 0.0625 × 0.858 ≈
                    ' 0.0537 in².
                    LostSlotAreaM2 = (Me.SlotCornerRadiusM(intDIndex)) ^ 2 * (4 - _unitConverter.Pi)
                Else
                    ' Without a set corner radius, a 1/4 in radius is converted to metres with
                    ' MtoInCFac. The same r²·(4 − π) formula then applies.
                    LostSlotAreaM2 = (1 / 4 * _unitConverter.MtoInCFac) ^ 2 * (4 - _unitConverter.Pi)
                End If

            End Get
        End Property

        ReadOnly Property RefinedSlotAreaM2(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the cross sectional area of one slot less the rounded corners
                '   Returns:    [m2]
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                RefinedSlotAreaM2 = Me.NominalSlotAreaM2(intDIndex) - Me.LostSlotAreaM2(intDIndex)

            End Get
        End Property

        '-----------------------------------------------------------------------------
        ReadOnly Property NominalSlotArea(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the nominal area of the overall slot
                '   Returns:    Area in the current unit system
                '   Inputs:     None
                '   Notes:      Include all of the area, even the ignored areas of the parking (end corners)
                '               This is THE Focus property for slots as property
                '                 called the value will convert to the desired unit system.
                '=============================================================================================

                NominalSlotArea = Me.NominalSlotAreaM2(intDIndex) / _unitConverter.AreaSmallConversionFactor

            End Get
        End Property

        '-----------------------------------------------------------------------------
        ReadOnly Property LostSlotArea(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the area of the slot lost to the rounded corners
                '   Returns:    Area in the current unit system
                '   Inputs:     None
                '   Notes:      1) This is THE Focus property for slots as property
                '                 called the value will convert to the desired unit system.
                '=============================================================================================

                LostSlotArea = Me.LostSlotAreaM2(intDIndex) / _unitConverter.AreaSmallConversionFactor

            End Get
        End Property

        '-----------------------------------------------------------------------------
        ReadOnly Property RefinedSlotArea(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the cross sectional area of one slot less the rounded corners
                '   Returns:    Area in the current unit system
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                RefinedSlotArea = Me.RefinedSlotAreaM2(intDIndex) / _unitConverter.AreaSmallConversionFactor

            End Get
        End Property

        '-----------------------------------------------------------------------------
        ReadOnly Property NominalSlotPeripheryM(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the nominal periphery of the slot
                '   Returns:    [m]
                '   Inputs:     None
                '   Notes:      Includes the full corners
                '=============================================================================================

                NominalSlotPeripheryM = 2 * (Me.SlotWidthM(intDIndex) + Me.SlotLengthM(intDIndex))

            End Get
        End Property

        '-----------------------------------------------------------------------------
        ReadOnly Property LostSlotPeripheryM(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the periphery of the slot lost to the rounded corners
                '   Returns:    [m]
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                LostSlotPeripheryM = Me.SlotCornerRadiusM(intDIndex) * 2 * (4 - _unitConverter.Pi)

            End Get
        End Property

        '-----------------------------------------------------------------------------
        ReadOnly Property RefinedSlotPeripheryM(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the periphery of the slot less the rounded corners
                '   Returns:    [m]
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                RefinedSlotPeripheryM = Me.NominalSlotPeripheryM(intDIndex) - Me.LostSlotPeripheryM(intDIndex)

            End Get
        End Property

        '-----------------------------------------------------------------------------
        ReadOnly Property NominalSlotPeriphery(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the nominal periphery of the slot
                '   Returns:    Length in the current unit system
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                NominalSlotPeriphery = Me.NominalSlotPeripheryM(intDIndex) / _unitConverter.SmallDimConversionFactor

            End Get
        End Property

        '-----------------------------------------------------------------------------
        ReadOnly Property LostSlotPeriphery(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the periphery of the slot lost to the rounded corners
                '   Returns:    Length in the current unit system
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                LostSlotPeriphery = Me.LostSlotPeripheryM(intDIndex) / _unitConverter.SmallDimConversionFactor

            End Get
        End Property

        '-----------------------------------------------------------------------------
        ReadOnly Property RefinedSlotPeriphery(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the periphery of the slot less the rounded corners
                '   Returns:    Length in the current unit system
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                RefinedSlotPeriphery = Me.RefinedSlotPeripheryM(intDIndex) / _unitConverter.SmallDimConversionFactor

            End Get
        End Property

        ReadOnly Property SlotHydrDiaM(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the sliver/slot hydraulic diameter
                '   Returns:    [m]
                '   Inputs:     None
                '   Notes:      Slot may be a normal slot with rounded corners (then use the radius or area)
                '               or it may be specified with the desired slot area
                '=============================================================================================

                If Me.isTotalHoleAreaF(intDIndex) Then
                    ' If the total-area override is on but there are no slots at split 0, the
                    ' branch is skipped and the property returns its default of 0.
                    If Me.intNumOfHolesOrSlots(intDIndex, 0) > 0 Then
                        ' With an area override, the hydraulic diameter is the diameter of a
                        ' circle whose area is one slot's share of the total. Only split 0's count
                        ' and area are used, whatever split the caller is working on.
                        SlotHydrDiaM = _geometryFunctions.CircleDiaCalc(Me.WrapTotalHoleAreaM2(intDIndex, 0) / Me.intNumOfHolesOrSlots(intDIndex, 0))
                    End If
                Else
                    ' Hydraulic diameter is 4·A/P, using the area and periphery less the rounded
                    ' corners. Example: a 0.5 in × 2 in slot with r = 0.25 in has A = 1.0 − 0.0537
                    ' = 0.9463 in² and P = 5.0 − 0.429 = 4.571 in, so Dh ≈ 0.828 in.
                    SlotHydrDiaM = 4 * Me.RefinedSlotAreaM2(intDIndex) / Me.RefinedSlotPeripheryM(intDIndex)
                End If

            End Get
        End Property

        ReadOnly Property SlotHydrDiaIn(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the sliver/slot hydraulic diameter
                '   Returns:    [in]
                '   Inputs:     None
                '   Notes:      Slot may be a normal slot with rounded corners (then use the radius or area)
                '               or it may be specified with the desired slot area
                '=============================================================================================

                SlotHydrDiaIn = Me.SlotHydrDiaM(intDIndex) / _unitConverter.MtoInCFac

            End Get
        End Property

        ReadOnly Property SlotHydrDia(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the sliver/slot hydraulic diameter
                '   Returns:    Length in the current unit system
                '   Inputs:     None
                '   Notes:      Slot may be a normal slot with rounded corners (then use the radius or area)
                '               or it may be specified with the desired slot area
                '=============================================================================================

                SlotHydrDia = Me.SlotHydrDiaM(intDIndex) / _unitConverter.SmallDimConversionFactor

            End Get
        End Property

        ''' <summary>
        ''' MaxRecDiaIn is in inches. Multiplying by MtoInCFac gives metres, which are then divided
        ''' into the current display unit.
        ''' </summary>
        ReadOnly Property MaxRecDia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Calculates the approximate maximum recommended orifice diameter
                '   Returns:    Length in the current unit system
                '   Inputs:     intDIndex, intSplitIndex
                '   Notes:      Converted from MaxRecDiaIn
                '=============================================================================================

                MaxRecDia = Me.MaxRecDiaIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor

            End Get
        End Property

        ''' <summary>
        ''' Recommended diameter is d = D / (1 + 4.0385·(n·ratio)²)^0.25. Example: D = 4 in, n = 10
        ''' and ratio 0.5 give n·ratio = 5 and 1 + 4.0385 × 25 ≈ 101.96. Its fourth root is ≈ 3.178,
        ''' so d ≈ 1.26 in. More holes or a larger ratio always gives a smaller recommended
        ''' diameter.
        ''' </summary>
        ReadOnly Property MaxRecDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Calculates the approximate maximum recommended orifice diameter
                '   Returns:    [in]
                '   Inputs:     intDIndex, intSplitIndex
                '   Notes:      Returns 0 when there are no holes or slots
                '=============================================================================================

                Dim dblSplitRatio As Double

                'Use the actual ratio
                If isRODesign(intDIndex) Then

                    ' In an RO design the actual split ratio is doubled before it enters the
                    ' diameter formula. Otherwise the target ratio is used unchanged.
                    dblSplitRatio = ActualSplitRatioToL(intDIndex, intSplitIndex) * 2

                Else

                    dblSplitRatio = Me.TargetSplitRatioToL(intDIndex, intSplitIndex)

                End If


                ' Zero or a negative count returns 0 rather than evaluating the formula with no
                ' holes.
                If Me.intNumOfHolesOrSlots(intDIndex, intSplitIndex) > 0 Then
                    'Sets the maximum recommended hole diameter
                    MaxRecDiaIn = Me.LateralDiaIn(intDIndex, intSplitIndex) / (1 + 4.0385 * (Me.intNumOfHolesOrSlots(intDIndex, intSplitIndex) * dblSplitRatio) ^ 2) ^ 0.25
                Else
                    MaxRecDiaIn = 0
                End If

            End Get
        End Property

        Property HoleElevationAboveTrayM(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the elevation of the holes above the tray.
                '   Returns:    The elevation of the holes above the tray [m]
                '   Inputs:     None
                '   Notes:      Defaults to 6 in. when no elevation was set
                '=============================================================================================

                If _pipes(intDIndex).holeElevationAboveTrayM > 0 Then
                    HoleElevationAboveTrayM = _pipes(intDIndex).holeElevationAboveTrayM
                Else
                    ' Zero or a negative stored elevation reads back as 6 in, converted to metres
                    ' with MtoInCFac. Setting 0 therefore restores the default rather than placing
                    ' the holes at tray level.
                    HoleElevationAboveTrayM = 6 * _unitConverter.MtoInCFac
                End If

            End Get
            Set(ByVal value As Double)

                '=============================================================================================
                '   Purpose:    Populates the elevation of the holes above the tray.
                '   Returns:    Nothing
                '   Inputs:     the hole elevation above the tray [m]
                '   Notes:      None
                '================================================================================================

                _pipes(intDIndex).holeElevationAboveTrayM = value

            End Set
        End Property

        ReadOnly Property HoleElevationAboveTrayIn(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the elevation of the holes above the tray.
                '   Returns:    The elevation of the holes above the tray [in]
                '   Inputs:     None
                '   Notes:      None
                '================================================================================================

                HoleElevationAboveTrayIn = Me.HoleElevationAboveTrayM(intDIndex) / _unitConverter.MtoInCFac

            End Get
        End Property

        Property HoleElevationAboveTray(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the elevation of the holes above the tray.
                '   Returns:    The elevation of the holes above the tray
                '   Inputs:     None
                '   Notes:      The focus property for height
                '================================================================================================

                HoleElevationAboveTray = Me.HoleElevationAboveTrayM(intDIndex) / _unitConverter.HeightConversionFactor

            End Get
            Set(ByVal value As Double)

                '=============================================================================================
                '   Purpose:    Sets the elevation of the holes over the tray
                '   Returns:    Nothing
                '   Inputs:     the hole elevation above the tray
                '   Notes:      The focus property for height
                '================================================================================================

                Me.HoleElevationAboveTrayM(intDIndex) = value * _unitConverter.HeightConversionFactor

                ' Raised after the metre value is stored.
                RaiseEvent UpdateValues()

            End Set
        End Property


        ReadOnly Property Fittings1EqLengthFt(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the equivalent length of line pipe
                '               for the flow pressure drop
                '   Returns:    Equivalent length
                '   Inputs:     None
                '   Notes:      1) This is the amount of line pipe to include
                '                   for Type 1 exit pressure drop fittings
                '=============================================================================================

                If Me.isBranch(intDIndex) Then
                    ' Equivalent length is a factor times the nozzle diameter in inches. For
                    ' example, a 4 in branch nozzle gives 4 × 7.25 = 29, and a 4 in straight
                    ' nozzle gives 25.
                    Fittings1EqLengthFt = Me.NozzleDiaIn(intDIndex) * 7.25
                Else
                    Fittings1EqLengthFt = Me.NozzleDiaIn(intDIndex) * 6.25
                End If

            End Get
        End Property

        ReadOnly Property Fittings2EqLengthFt(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the equivalent length of line pipe
                '               for the flow pressure drop
                '   Returns:    Equivalent length
                '   Inputs:     None
                '   Notes:      1) This is the amount of line pipe to use
                '                   for Type 2 exit pressure drop fittings
                '=============================================================================================

                Dim sngFactor As Double

                ' Factor 7.25 applies only when the feed pipe type matches resource string 15280
                ' and the T-pipe area differs from the lateral area. The two areas are compared
                ' for exact Double equality. Every other case uses 6.25.
                If Me.strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(15280) And _
                    Not Me.TPipeAreaM2(intDIndex) = Me.LateralAreaM2(intDIndex, intSplitIndex) Then
                    sngFactor = 7.25
                Else
                    sngFactor = 6.25
                End If

                ' When a T-pipe diameter is set, the equivalent length is based on it. Zero or a
                ' negative value falls back to the nozzle diameter.
                If (Me.TPipeDiaIn(intDIndex) > 0) Then
                    Fittings2EqLengthFt = sngFactor * Me.TPipeDiaIn(intDIndex)
                Else
                    Fittings2EqLengthFt = sngFactor * Me.NozzleDiaIn(intDIndex)
                End If

            End Get
        End Property

        Property MaxPressureDrop(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the desired maximum pressure drop over the section (stored in mmHg)
                '   Returns:    Pressure drop in the current unit system
                '   Inputs:     None
                '   Notes:      1) This is THE Focus property for Pressure drop"PDrop1" as property
                '                 called the value will convert to the desired unit system.
                '=============================================================================================

                MaxPressureDrop = MaxPressureDropMmHg(intDIndex) / _unitConverter.IntPDropConversionFactor

            End Get
            Set(ByVal value As Double)

                '=============================================================================================
                '   Purpose:    Sets the desired maximum pressure drop over the section (stored in mmHg)
                '   Returns:    Nothing
                '   Inputs:     None
                '   Notes:      1) This is THE Focus property for Pressure drop"PDrop1" as property
                '                 called the value will convert to the desired unit system.
                '=============================================================================================

                Me.MaxPressureDropMmHg(intDIndex) = value * _unitConverter.IntPDropConversionFactor

                ' Raised after the mmHg value and its specified flag are both updated.
                RaiseEvent UpdateValues()

            End Set
        End Property


        ''' <summary>
        ''' Writing this flag directly leaves the stored pressure-drop value untouched. The flag and
        ''' the value can therefore disagree unless the value is set through MaxPressureDropMmHg.
        ''' </summary>
        Property isMaxPressureDropF(ByVal intDIndex As Short) As Boolean
            Get

                '=============================================================================================
                '   Purpose:    Returns true if a value for max pressure drop was specified
                '   Returns:    True or False
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                isMaxPressureDropF = _pipes(intDIndex).maxPressureDropSet

            End Get
            Set(ByVal value As Boolean)

                '=============================================================================================
                '   Purpose:    Sets whether a value for max pressure drop was specified
                '   Returns:    Nothing ; Sets isMaxPressureDropF
                '   Inputs:     None
                '   Notes:      1)  Must set the MaxPressureDrop, isMaxPressureDropF is intended for output only
                '               2)   True if value was specified, False if it was calculated
                '=============================================================================================

                _pipes(intDIndex).maxPressureDropSet = value

            End Set
        End Property


        Property MaxPressureDropMmHg(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the desired maximum pressure drop over the section
                '   Returns:    [mmHg]
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                MaxPressureDropMmHg = _pipes(intDIndex).maxPressureDropMmHg

            End Get
            Set(ByVal value As Double)

                '=============================================================================================
                '   Purpose:    Sets the desired maximum pressure drop over the section (stored in mmHg)
                '   Returns:    Nothing
                '   Inputs:     None
                '   Notes:      1) Sets isMaxPressureDropF to indicate the spec value.
                '=============================================================================================

                _pipes(intDIndex).maxPressureDropMmHg = value
                ' A positive value marks the pressure drop as specified. Zero or a negative value
                ' clears the flag but is still stored. Both the display-unit and psia setters pass
                ' through here, so they update the flag as well.
                If value > 0 Then
                    Me.isMaxPressureDropF(intDIndex) = True
                Else
                    Me.isMaxPressureDropF(intDIndex) = False
                End If

            End Set
        End Property

        Property MaxPressureDropGivenPsia(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the desired maximum pressure drop over the section
                '   Returns:    MaxPressureDrop IN STANDARD ENGLISH UNITS [lbf/in2]
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                MaxPressureDropGivenPsia = Me.MaxPressureDropMmHg(intDIndex) / _unitConverter.mmHgtoPsiaCFac

            End Get
            Set(ByVal value As Double)

                '=============================================================================================
                '   Purpose:    Sets the desired maximum pressure drop over the section
                '   Returns:    Nothing
                '   Inputs:     MaxPressureDrop IN STANDARD ENGLISH UNITS [lbf/in2]
                '   Notes:      None
                '=============================================================================================

                Me.MaxPressureDropMmHg(intDIndex) = value * _unitConverter.mmHgtoPsiaCFac

            End Set
        End Property

        Property CalcMaxPressureDropPsia(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the calculated maximum pressure drop over the section
                '   Returns:    [lbf/in2]
                '   Inputs:     None
                '   Notes:      Defaults to 7 when no value was set
                '=============================================================================================

                If _pipes(intDIndex).calcMaxPressureDropPsia > 0 Then
                    ' A stored value of zero or less reads back as 7 psia, so the calculated limit
                    ' can never come back as 0.
                    CalcMaxPressureDropPsia = _pipes(intDIndex).calcMaxPressureDropPsia
                Else
                    'DEFAULT
                    CalcMaxPressureDropPsia = 7
                End If

            End Get
            Set(ByVal value As Double)

                '=============================================================================================
                '   Purpose:    Sets the calculated maximum pressure drop over the section
                '   Returns:    Nothing
                '   Inputs:     [lbf/in2]
                '   Notes:      None
                '=============================================================================================

                _pipes(intDIndex).calcMaxPressureDropPsia = value

            End Set
        End Property

        Property intNumOfRowsSet(ByVal intDIndex As Short) As Short
            Get

                '=============================================================================================
                '   Purpose:    Returns/Populates the number of rows
                '   Returns:    The value for intNumOfRows
                '   Inputs:     The value for intNumOfRows
                '   Notes:      1) Holes/slots must be perpendicular to the flow structure to create a row
                '               2) Does not raise UpdateValues
                '================================================================================================

                intNumOfRowsSet = _pipes(intDIndex).numOfRows

            End Get
            Set(ByVal value As Short)

                ' Stores the count without raising UpdateValues. intNumOfRows writes through this
                ' property and then raises the event.
                _pipes(intDIndex).numOfRows = value

            End Set
        End Property

        Property intNumOfRows(ByVal intDIndex As Short) As Short
            Get

                '=============================================================================================
                '   Purpose:    Returns/Populates the number of rows
                '   Returns:    The value for intNumOfRows
                '   Inputs:     The value for intNumOfRows
                '   Notes:      1) Holes/slots must be perpendicular to the flow structure to create a row
                '               2) May use intNumOfRows as an estimate of the number of trays
                '================================================================================================

                intNumOfRows = _pipes(intDIndex).numOfRows

            End Get
            Set(ByVal value As Short)

                Me.intNumOfRowsSet(intDIndex) = value

                ' Raised after the value is stored, so handlers see the new row count.
                RaiseEvent UpdateValues()

            End Set
        End Property


        Property intNumOfDrainHoles(ByVal intDIndex As Short) As Short
            Get

                '=============================================================================================
                '   Purpose:    Returns the number of drain holes for the section.
                '   Returns:    The number of drain holes
                '   Inputs:     None
                '   Notes:      Holes may be round holes or normal slots ONLY
                '================================================================================================

                If Me.strFeedPipeType(intDIndex, False) = StringResources.ReadPackedString(16435) Then
                    ' For the feed pipe type matching resource string 16435, the drain hole count
                    ' is always 1. The stored count is kept but not returned.
                    intNumOfDrainHoles = 1
                Else
                    intNumOfDrainHoles = _pipes(intDIndex).numOfDrainHoles
                End If

            End Get
            Set(ByVal value As Short)

                '=============================================================================================
                '   Purpose:    Populates the number of drain holes for the section.
                '   Returns:    Nothing
                '   Inputs:     The number of drain holes
                '   Notes:      Holes may be round holes or normal slots ONLY
                '================================================================================================

                _pipes(intDIndex).numOfDrainHoles = value

            End Set
        End Property


        Property intNumOfVentHoles(ByVal intDIndex As Short) As Short
            Get

                '=============================================================================================
                '   Purpose:    Returns the number of vent holes for the section.
                '   Returns:    The number of vent holes
                '   Inputs:     None
                '   Notes:      1) Holes may be round holes or normal slots ONLY
                '               2) This is the number of vapor rate vent sections around the pipe
                '================================================================================================

                intNumOfVentHoles = _pipes(intDIndex).numOfVentHoles

            End Get
            Set(ByVal value As Short)

                '=============================================================================================
                '   Purpose:    Populates the number of vent holes for the section.
                '   Returns:    Nothing
                '   Inputs:     The number of vent holes
                '   Notes:      1) Holes may be round holes or normal slots ONLY
                '               2) This is the number of vapor rate vent sections around the pipe
                '================================================================================================

                _pipes(intDIndex).numOfVentHoles = value

            End Set
        End Property

        ''' <summary>
        ''' Writes the same field as intNumOfTroughHoles without raising UpdateValues.
        ''' </summary>
        WriteOnly Property intNumOfTroughHolesSet(ByVal intDIndex As Short, ByVal intSIndex As Short) As Short
            Set(ByVal value As Short)

                '=============================================================================================
                '   Purpose:    Populates the number of trough holes for the section.
                '   Returns:    Nothing
                '   Inputs:     The number of trough holes
                '   Notes:      1) Does not raise UpdateValues
                '               2) Holes may be round holes or normal slots ONLY
                '================================================================================================

                _pipes(intDIndex).troughHoles(intSIndex) = value

            End Set
        End Property

        Property intNumOfTroughHoles(ByVal intDIndex As Short, ByVal intSIndex As Short) As Short
            Get

                '=============================================================================================
                '   Purpose:    Returns the number of trough holes for the section.
                '   Returns:    The number of holes for the trough
                '   Inputs:     None
                '   Notes:      1) Rate holes are along the length of the flow structure
                '               2) Holes may be round holes or normal slots ONLY
                '================================================================================================

                If Me.strShortFlashDevName(intDIndex) = StringResources.ReadPackedString(16009) Then
                    ' For the flash device matching resource string 16009, the trough hole count
                    ' reads as 0. The stored per-split count is kept and returns once the device
                    ' changes.
                    intNumOfTroughHoles = 0
                Else
                    intNumOfTroughHoles = _pipes(intDIndex).troughHoles(intSIndex)
                End If

            End Get
            Set(ByVal value As Short)

                '=============================================================================================
                '   Purpose:    Populates the number of trough holes for the section.
                '   Returns:    Nothing
                '   Inputs:     The number of trough holes
                '   Notes:      Rate holes are along the length of the flow structure
                '               Holes may be round holes or normal slots ONLY
                '================================================================================================

                _pipes(intDIndex).troughHoles(intSIndex) = value

                ' Raised after the per-split count is stored.
                RaiseEvent UpdateValues()

            End Set
        End Property


        Property intNumOfHoodHoles(ByVal intDIndex As Short, ByVal intSIndex As Short) As Short
            Get

                '=============================================================================================
                '   Purpose:    Returns the number of hood holes for the section.
                '   Returns:    The number of hood holes
                '   Inputs:     None
                '   Notes:      Holes may be round holes or normal slots ONLY
                '================================================================================================

                intNumOfHoodHoles = _pipes(intDIndex).hoodHoles(intSIndex)

            End Get
            Set(ByVal value As Short)

                '=============================================================================================
                '   Purpose:    Populates the number of hood holes.
                '   Returns:    Nothing
                '   Inputs:     The number of hood holes
                '   Notes:      Holes may be round holes or normal slots ONLY
                '================================================================================================

                _pipes(intDIndex).hoodHoles(intSIndex) = value

                ' Raised after the per-split count is stored.
                RaiseEvent UpdateValues()

            End Set
        End Property

        ''' <summary>
        ''' Writes the same field as intNumOfHoodHoles without raising UpdateValues.
        ''' </summary>
        WriteOnly Property intNumOfHoodHolesSet(ByVal intDIndex As Short, ByVal intSIndex As Short) As Short
            Set(ByVal value As Short)

                '=============================================================================================
                '   Purpose:    Populates the number of hood holes for the section.
                '   Returns:    Nothing
                '   Inputs:     The number of hood holes
                '   Notes:      1) Does not raise UpdateValues
                '               2) Holes may be round holes or normal slots ONLY
                '================================================================================================

                _pipes(intDIndex).hoodHoles(intSIndex) = value

            End Set
        End Property

        Property intPipeQuantity(ByVal intDIndex As Short) As Short
            Get

                '=============================================================================================
                '   Purpose:    Returns/Sets the number of pipes with the same geometry
                '   Returns:    Same as input, at least 1
                '   Inputs:     sets this value
                '   Notes:      None
                '=============================================================================================

                If _pipes(intDIndex).pipeQuantity > 1 Then
                    ' Counts of 1 or less, including 0 and negatives, read back as 1. The setter
                    ' stores the raw value, so the stored field can differ from what is read.
                    intPipeQuantity = _pipes(intDIndex).pipeQuantity
                Else
                    intPipeQuantity = 1
                End If

            End Get
            Set(ByVal value As Short)

                ' No range check is made here. Clamping happens only on read.
                _pipes(intDIndex).pipeQuantity = value

            End Set
        End Property

        Property strSplitDescription(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
            Get

                '=============================================================================================
                '   Purpose:    Returns the flow direction description
                '   Returns:    As stored in memory
                '   Inputs:     As stored in memory
                '   Notes:      Directions typically include Left, Right, Up, Down (for N,S,E,W), N, S, E or W
                '               May include a term to name the splits as well
                '=============================================================================================

                strSplitDescription = _pipes(intDIndex).splitDescriptions(intSplitIndex)

            End Get
            Set(ByVal value As String)

                '=============================================================================================
                '   Purpose:    Sets the flow direction description
                '   Returns:    Nothing
                '   Inputs:     As stored in memory
                '   Notes:      Directions typically include Left/Up, Right/Down (for N,S,E,W), N, S, E or W
                '=============================================================================================

                _pipes(intDIndex).splitDescriptions(intSplitIndex) = value

            End Set
        End Property

        Property TargetPctFlowToSectionA(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Get/Sets the PctFlowToSectionA specified by the user
                '   Returns:    When PctFlowToSectionA was specified by the user
                '   Inputs:     As stored in memory
                '   Notes:      1) When an initially set value is requested, this function will return the
                '                  specified value from the user even when the split is adjusted or the split
                '                  setting necessitates adjustement.
                '               2) The fully adjusted value is available with ActualPctFlowToSectionA
                '=============================================================================================

                If _pipes(intDIndex).pctFlowToSectionA > 0 Then
                    ' A stored 0 reads back as the default 50, so a target of exactly 0 % to
                    ' section A cannot be held.
                    TargetPctFlowToSectionA = _pipes(intDIndex).pctFlowToSectionA
                Else
                    'DEFAULT
                    TargetPctFlowToSectionA = 50
                End If

            End Get
            Set(ByVal value As Double)

                '=============================================================================================
                '   Purpose:    Sets the target percent of flow to section A
                '   Returns:    Nothing
                '   Inputs:     Percent from 0 to 100
                '   Notes:      None
                '=============================================================================================

                Me.PctFlowToSectionASet(intDIndex) = value

                ' UpdateValues is raised even when PctFlowToSectionASet rejected the value.
                RaiseEvent UpdateValues()

            End Set
        End Property


        ReadOnly Property TargetPctFlowToSection( _
                        ByVal intDIndex As Short, _
                        ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the target percent of flow to the given section
                '   Returns:    Section A for split 1, otherwise section B
                '   Inputs:     As stored in memory
                '   Notes:      When an initially set value is requested, this function will return the
                '               specified value from the user even when the split is adjusted or the split
                '               setting necessitates adjustement.
                '=============================================================================================

                If intSplitIndex = 1 Then
                    ' Only split index 1 maps to section A. Every other index, including 0,
                    ' returns section B.
                    TargetPctFlowToSection = Me.TargetPctFlowToSectionA(intDIndex)
                Else
                    TargetPctFlowToSection = Me.TargetPctFlowToSectionB(intDIndex)
                End If

            End Get
        End Property

        ReadOnly Property TargetPctFlowToSectionB(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the target percent of flow to section B
                '   Returns:    The remainder of TargetPctFlowToSectionA
                '   Inputs:     As stored in memory
                '   Notes:      None
                '=============================================================================================

                TargetPctFlowToSectionB = 100 - Me.TargetPctFlowToSectionA(intDIndex)

            End Get
        End Property

        WriteOnly Property PctFlowToSectionASet(ByVal intDIndex As Short) As Double
            Set(ByVal value As Double)

                '=============================================================================================
                '   Purpose:    Sets the target percent of flow to section A
                '   Returns:    Nothing
                '   Inputs:     Percent from 0 to 100
                '   Notes:      Values outside 0 to 100 are ignored
                '=============================================================================================

                If value >= 0 And value <= 100 Then
                    ' Values outside 0 to 100 are discarded silently and the old value is kept.
                    _pipes(intDIndex).pctFlowToSectionA = value
                End If

            End Set
        End Property


        Property ActualPctFlowToSectionA(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Get/Sets the PctFlowToSectionA
                '   Returns:    Actual PctFlowToSectionA
                '   Inputs:     As stored in memory
                '   Notes:      Falls back on TargetPctFlowToSectionA
                '=============================================================================================

                If _pipes(intDIndex).actualPctFlowToSectionA > 0 Then
                    ' Zero or a negative stored actual percentage falls back to the target. The
                    ' target itself falls back to 50.
                    ActualPctFlowToSectionA = _pipes(intDIndex).actualPctFlowToSectionA
                Else
                    'DEFAULT
                    ActualPctFlowToSectionA = TargetPctFlowToSectionA(intDIndex)
                End If

            End Get
            Set(ByVal value As Double)

                _pipes(intDIndex).actualPctFlowToSectionA = value

            End Set
        End Property


        Property ActualPctFlowToSectionADesign(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Get/Sets the design PctFlowToSectionA
                '   Returns:    As stored in memory
                '   Inputs:     As stored in memory
                '   Notes:      None
                '=============================================================================================

                ActualPctFlowToSectionADesign = _pipes(intDIndex).actualPctFlowToSectionADesign

            End Get
            Set(ByVal value As Double)

                _pipes(intDIndex).actualPctFlowToSectionADesign = value

            End Set
        End Property

        Property ActualPctFlowToSectionAMin(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Get/Sets the minimum PctFlowToSectionA
                '   Returns:    As stored in memory
                '   Inputs:     As stored in memory
                '   Notes:      None
                '=============================================================================================

                ActualPctFlowToSectionAMin = _pipes(intDIndex).actualPctFlowToSectionAMin

            End Get
            Set(ByVal value As Double)

                _pipes(intDIndex).actualPctFlowToSectionAMin = value

            End Set
        End Property


        Property ActualPctFlowToSectionAMax(ByVal intDIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Get/Sets the maximum PctFlowToSectionA
                '   Returns:    As stored in memory
                '   Inputs:     As stored in memory
                '   Notes:      None
                '=============================================================================================

                ActualPctFlowToSectionAMax = _pipes(intDIndex).actualPctFlowToSectionAMax

            End Get
            Set(ByVal value As Double)

                _pipes(intDIndex).actualPctFlowToSectionAMax = value

            End Set
        End Property


        ReadOnly Property PipeIDAtRestriction(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the pipe inside diameter at the restriction
                '   Returns:    Length in the current unit system
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                PipeIDAtRestriction = Me.PipeIDAtRestrictionM(intDIndex, intSplitIndex) / _unitConverter.HeightConversionFactor

            End Get
        End Property

        ReadOnly Property PipeIDAtRestrictionIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the pipe inside diameter at the restriction
                '   Returns:    [in]
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                PipeIDAtRestrictionIn = Me.PipeIDAtRestrictionM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac

            End Get
        End Property

        ReadOnly Property PipeIDAtRestrictionM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the pipe inside diameter at the restriction
                '   Returns:    [m]
                '   Inputs:     None
                '   Notes:      The lateral or the T-pipe diameter, depending on the lateral location
                '=============================================================================================

                If Me.strLateralLocation(intDIndex, intSplitIndex) = StringResources.ReadPackedString(16351) Then
                    ' When the lateral location matches resource string 16351, the restriction is
                    ' the lateral bore. Every other location uses the T-pipe diameter.
                    PipeIDAtRestrictionM = LateralDiaM(intDIndex, intSplitIndex)
                Else
                    PipeIDAtRestrictionM = TPipeDiaM(intDIndex)
                End If

            End Get
        End Property

        Property PipeWallThk(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the pipe wall thickness
                '   Returns:    Length in the current unit system
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                PipeWallThk = PipeWallThkM(intDIndex, intSplitIndex) / _unitConverter.HeightConversionFactor

            End Get
            Set(ByVal value As Double)

                '=============================================================================================
                '   Purpose:    Sets the pipe wall thickness
                '   Returns:    Nothing
                '   Inputs:     Length in the current unit system
                '   Notes:      None
                '=============================================================================================

                _pipes(intDIndex).pipeWallThkValues(intSplitIndex) = value * _unitConverter.HeightConversionFactor
                _pipes(intDIndex).pipeWallThkSet(intSplitIndex) = value > 0

                RaiseEvent UpdateValues()

            End Set
        End Property

        ReadOnly Property PipeWallThkIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the pipe wall thickness
                '   Returns:    [in]
                '   Inputs:     None
                '   Notes:      None
                '=============================================================================================

                PipeWallThkIn = PipeWallThkM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac

            End Get
        End Property

        ReadOnly Property PipeWallThkM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
            Get

                '=============================================================================================
                '   Purpose:    Returns the pipe wall thickness
                '   Returns:    [m]
                '   Inputs:     None
                '   Notes:      Uses the default lateral wall thickness when no value was set
                '=============================================================================================

                If _pipes(intDIndex).pipeWallThkSet(intSplitIndex) Then
                    ' A wall thickness counts as set per split, so splits of the same pipe can
                    ' differ.
                    PipeWallThkM = _pipes(intDIndex).pipeWallThkValues(intSplitIndex)
                Else
                    ' Without a set thickness, the default lateral thickness in inches is
                    ' converted to metres with MtoInCFac.
                    PipeWallThkM = Me.LateralWallThkDefaultIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac
                End If

            End Get
        End Property


    End Class

End Namespace
