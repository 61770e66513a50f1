' Holds the perforation geometry of each feed pipe: hole and slot counts, hole diameters, slot
' dimensions, corner radius, row angles, trough and hood hole sizes, and uplift values. Each pipe
' is the record _pipes(intDIndex), and hole properties also take intSplitIndex, where 0 is the
' whole pipe and 1 and 2 are its two splits. Stored values carry flags that mark them as entered,
' and getters derive missing values from the others, such as split counts from a total or a
' diameter solved from total hole area. Unit-facing properties scale the metre-based properties by
' _unitConverter factors, and most of their setters raise UpdateValues.
Imports System.Math

Namespace QualaNex
    Partial Public Class FeedPipe

        '*************************************************************************************
        '*************************************************************************************
        '***********                                                         *****************
        '***********                Variables  Assignment and Retrieval      *****************
        '***********                                                         *****************
        '*************************************************************************************
        '*************************************************************************************

        '**************************Holes or Slots *****************************

        Public WriteOnly Property intNumOfHolesOrSlotsSet(intDIndex As Short, intSplitIndex As Short) As Short
            Set(value As Short)
                ' Stores the count without raising UpdateValues, so other code can set counts
                ' quietly. A positive value marks this split as entered. For RO designs, once both
                ' splits 1 and 2 are entered, the whole-pipe count is cleared to 0 so the getter
                ' sums the splits instead. For example, entering 12 and then 18 leaves index 0 at
                ' 0, and it reads as 30.
                _pipes(intDIndex).intNumOfHolesOrSlots(intSplitIndex) = value
                If value > 0 Then
                    isNumOfHolesOrSlotsF(intDIndex, intSplitIndex) = True
                    If isRODesign(intDIndex) Then
                        If isNumOfHolesOrSlotsF(intDIndex, 1) And isNumOfHolesOrSlotsF(intDIndex, 2) Then _pipes(intDIndex).intNumOfHolesOrSlots(0) = 0
                    End If
                Else
                    ' Zero or a negative value clears the flag, so the getter treats this split as
                    ' not entered.
                    isNumOfHolesOrSlotsF(intDIndex, intSplitIndex) = False
                End If
            End Set
        End Property

        ''' <summary>
        ''' Sturrip and Valley types report no holes. For RO designs, index 0 reads the sum of the
        ''' splits when both are entered, and otherwise the stored total. A split that is not
        ''' entered is derived from an entered total: the total minus the other split when that one
        ''' is entered, or else half the total. For example, a total of 40 with split 1 entered as
        ''' 15 makes split 2 read 25. Other designs read the stored value only when it is flagged.
        ''' </summary>
        Public Property intNumOfHolesOrSlots(intDIndex As Short, intSplitIndex As Short) As Short
            Get
                If strFeedPipeType(intDIndex, False) = "Sturrip" Or strFeedPipeType(intDIndex, False) = "Valley" Then
                    intNumOfHolesOrSlots = 0
                ElseIf isRODesign(intDIndex) Then
                    If intSplitIndex = 0 Then
                        If isNumOfHolesOrSlotsF(intDIndex, 1) And isNumOfHolesOrSlotsF(intDIndex, 2) Then
                            intNumOfHolesOrSlots = _pipes(intDIndex).intNumOfHolesOrSlots(1) + _pipes(intDIndex).intNumOfHolesOrSlots(2)
                        Else
                            intNumOfHolesOrSlots = _pipes(intDIndex).intNumOfHolesOrSlots(0)
                        End If
                    Else
                        If isNumOfHolesOrSlotsF(intDIndex, intSplitIndex) Then
                            intNumOfHolesOrSlots = _pipes(intDIndex).intNumOfHolesOrSlots(intSplitIndex)
                        ElseIf isNumOfHolesOrSlotsF(intDIndex, 0) Then
                            ' 3 - intSplitIndex maps split 1 to split 2 and split 2 to split 1.
                            If isNumOfHolesOrSlotsF(intDIndex, 3 - intSplitIndex) Then
                                intNumOfHolesOrSlots = _pipes(intDIndex).intNumOfHolesOrSlots(0) - _pipes(intDIndex).intNumOfHolesOrSlots(3 - intSplitIndex)
                            Else
                                ' The Double quotient is converted implicitly to Short, which
                                ' rounds half to even, so a total of 41 reads 20 per split (20.5
                                ' rounds down) and 43 reads 22.
                                intNumOfHolesOrSlots = _pipes(intDIndex).intNumOfHolesOrSlots(0) / 2
                            End If
                        Else
                            intNumOfHolesOrSlots = 0
                        End If

                    End If
                Else
                    If isNumOfHolesOrSlotsF(intDIndex, intSplitIndex) Then
                        intNumOfHolesOrSlots = _pipes(intDIndex).intNumOfHolesOrSlots(intSplitIndex)
                    Else
                        intNumOfHolesOrSlots = 0
                    End If
                End If
            End Get
            Set(value As Short)
                ' Routes through the write-only setter above so the flag and RO bookkeeping stay
                ' in one place, then notifies listeners.
                intNumOfHolesOrSlotsSet(intDIndex, intSplitIndex) = value
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public Property isNumOfHolesOrSlotsF(intDIndex As Short, intSplitIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).isNumOfHolesOrSlotsF(intSplitIndex)
            End Get
            Set(value As Boolean)
                _pipes(intDIndex).isNumOfHolesOrSlotsF(intSplitIndex) = value
            End Set
        End Property

        ''' <summary>
        ''' When a total hole area has been set, the diameter is solved so that the wrapped area of
        ''' all holes equals WrapTotalHoleAreaM2. Otherwise the entered split diameter is returned,
        ''' or the whole-pipe diameter at index 0 if this split has none.
        ''' </summary>
        Public Property HoleDiaM(intDIndex As Short, intSplitIndex As Short) As Double
            Get
                Dim MinHoleDiaM As Double, MaxHoleDiaM As Double, tMinLW As Double
                Dim Iteration As Short
                Dim XConv As Double, YConv As Double
                Dim AreaDiff As Double

                If _pipes(intDIndex).totalHoleAreaSet Then
                    If intNumOfHolesOrSlots(intDIndex, intSplitIndex) > 0 Then

                        Iteration = 1
                        MinHoleDiaM = 0.002
                        MaxHoleDiaM = 0.000001

                        ' The first guess is the circle diameter of one hole's share of the total
                        ' area. It is capped at 90% of the lateral diameter because Asin below
                        ' needs a ratio of at most 1 and would return NaN past it.
                        Dim HoleAreaM2 As Double = WrapTotalHoleAreaM2(intDIndex, intSplitIndex) / intNumOfHolesOrSlots(intDIndex, intSplitIndex)
                        Dim HoleDiaTry As Double = _geometryFunctions.CircleDiaCalc(HoleAreaM2)
                        If HoleDiaTry > LateralDiaM(intDIndex, intSplitIndex) Then HoleDiaTry = LateralDiaM(intDIndex, intSplitIndex) * 0.9

                        Dim aa As Double = 0.00001

                        Dim bb As Double, cc As Double

                        bb = LateralDiaM(intDIndex, intSplitIndex)
                        For tempIteration As Short = 1 To 50
                            ' XConv is the arc length a chord of width HoleDiaTry spans on the
                            ' pipe wall, D·asin(d/D). YConv is the ellipse area π/4·arc·d times
                            ' the hole count. For example, with D 0.1 and d 0.01, the arc is about
                            ' 0.010017 and each hole is about 7.87e-5 m².
                            XConv = LateralDiaM(intDIndex, intSplitIndex) * Asin(HoleDiaTry / LateralDiaM(intDIndex, intSplitIndex))
                            YConv = intNumOfHolesOrSlots(intDIndex, intSplitIndex) * _unitConverter.Pi * 0.25 * XConv * HoleDiaTry
                            AreaDiff = YConv - WrapTotalHoleAreaM2(intDIndex, intSplitIndex)

                            ' A positive result from _geometryFunctions.Iterate ends the search
                            ' with the current trial diameter. If 50 passes end without exit,
                            ' HoleDiaM is never assigned and the getter returns 0.
                            Dim tempIterate As Short = _geometryFunctions.Iterate(HoleDiaTry, AreaDiff, MinHoleDiaM, MaxHoleDiaM, aa, bb, Iteration, cc, tMinLW)
                            If tempIterate > 0 Then
                                HoleDiaM = HoleDiaTry
                                Exit Property
                            End If


                            ' A trial that reaches 99.9% of the lateral diameter is clamped to the
                            ' full lateral diameter.
                            If HoleDiaTry > LateralDiaM(intDIndex, intSplitIndex) * 0.999 Then
                                HoleDiaM = LateralDiaM(intDIndex, intSplitIndex)
                                Exit Property
                            End If

                        Next
                    Else
                        ' No holes means no diameter, and this also keeps the area division above
                        ' from dividing by zero.
                        HoleDiaM = 0
                    End If
                Else
                    If isHoleDiaF(intDIndex, intSplitIndex) Then

                        HoleDiaM = _pipes(intDIndex).HoleDiaC(intSplitIndex)

                    Else

                        HoleDiaM = _pipes(intDIndex).HoleDiaC(0)
                    End If
                End If

            End Get
            Set(value As Double)
                ' Zero or a negative value clears the entered flag, so the getter falls back to
                ' index 0.
                _pipes(intDIndex).HoleDiaC(intSplitIndex) = value
                If value > 0 Then
                    isHoleDiaF(intDIndex, intSplitIndex) = True
                Else
                    isHoleDiaF(intDIndex, intSplitIndex) = False
                End If
            End Set
        End Property

        Public Property HoleDia(intDIndex As Short, intSplitIndex As Short) As Double
            Get
                HoleDia = HoleDiaM(intDIndex, intSplitIndex) / _unitConverter.SmallDimConversionFactor
            End Get
            Set(value As Double)
                ' Clearing totalHoleAreaSet makes HoleDiaM return this entered diameter instead of
                ' solving one from the area.
                HoleDiaM(intDIndex, intSplitIndex) = value * _unitConverter.SmallDimConversionFactor
                _pipes(intDIndex).totalHoleAreaSet = False
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public ReadOnly Property HoleDiaIn(intDIndex As Short, intSplitIndex As Short) As Double
            Get
                ' Dividing by MtoInCFac here is undone by the multiplication in WrapHoleDiaM.
                HoleDiaIn = HoleDiaM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac
            End Get
        End Property


        Public Property isHoleDiaF(intDIndex As Short, intSplitIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).isHoleDiaF(intSplitIndex)
            End Get
            Set(value As Boolean)
                _pipes(intDIndex).isHoleDiaF(intSplitIndex) = value
            End Set
        End Property

        Public ReadOnly Property WrapHoleDiaIn(intDIndex As Short, intSplitIndex As Short) As Double
            Get
                ' The result is the wrapped arc length of the opening, D·asin(d/D), using the slot
                ' hydraulic diameter for slots. For example, D 4 and d 1 give 4·asin(0.25), about
                ' 1.011. A zero lateral diameter returns 0 and avoids dividing by zero.
                If LateralDiaM(intDIndex, intSplitIndex) > 0 Then
                    If isSlots(intDIndex) Then
                        WrapHoleDiaIn = LateralDiaIn(intDIndex, intSplitIndex) * Asin(SlotHydrDiaM(intDIndex) / LateralDiaM(intDIndex, intSplitIndex))
                    Else
                        WrapHoleDiaIn = LateralDiaIn(intDIndex, intSplitIndex) * Asin(HoleDiaM(intDIndex, intSplitIndex) / LateralDiaM(intDIndex, intSplitIndex))
                    End If
                Else
                    WrapHoleDiaIn = 0
                End If

            End Get
        End Property

        Public ReadOnly Property WrapHoleDiaM(intDIndex As Short, intSplitIndex As Short) As Double
            Get
                ' Multiplying by MtoInCFac reverses the division used by the inch-based
                ' properties.
                WrapHoleDiaM = WrapHoleDiaIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac

            End Get
        End Property

        Public ReadOnly Property HoleHydrDiaIn(intDIndex As Short, intSplitIndex As Short) As Double
            Get
                Dim dia As Double
                If isSlots(intDIndex) Then
                    HoleHydrDiaIn = SlotHydrDiaIn(intDIndex)
                Else
                    ' The hydraulic diameter 4A/P takes its perimeter as π times the mean of the
                    ' wrapped and flat diameters. For example, a wrapped 1.011 and a flat 1 give a
                    ' mean of 1.0053.
                    dia = (WrapHoleDiaIn(intDIndex, intSplitIndex) + HoleDiaIn(intDIndex, intSplitIndex)) / 2
                    HoleHydrDiaIn = 4 * (WrapHoleAreaIn2(intDIndex, intSplitIndex) / (_unitConverter.Pi * dia))
                End If
            End Get
        End Property

        Public Property SlotWidthM(intDIndex As Short) As Double '''actual slot width
            Get
                ' The width is derived only when a total area is set, no width is stored, a length
                ' is stored and holes exist. It is the area left after LostSlotAreaM2, spread per
                ' slot and divided by the length. For example, (0.01 − 0.0004) / 100 / 0.048 gives
                ' 0.002.
                If _pipes(intDIndex).totalHoleAreaSet And _pipes(intDIndex).SlotWidth = 0 And _pipes(intDIndex).HoleSlotLenM > 0 And intNumOfHolesOrSlots(intDIndex, 0) > 0 Then
                    SlotWidthM = (WrapTotalHoleAreaM2(intDIndex, 0) - LostSlotAreaM2(intDIndex)) / intNumOfHolesOrSlots(intDIndex, 0) / _pipes(intDIndex).HoleSlotLenM
                Else
                    SlotWidthM = _pipes(intDIndex).SlotWidth
                End If
            End Get
            Set(value As Double)
                _pipes(intDIndex).SlotWidth = value
            End Set
        End Property

        Public Property SlotWidth(intDIndex As Short) As Double '''actual slot width
            Get
                SlotWidth = SlotWidthM(intDIndex) / _unitConverter.SmallDimConversionFactor
            End Get
            Set(value As Double)
                SlotWidthM(intDIndex) = value * _unitConverter.SmallDimConversionFactor
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public ReadOnly Property SlotWidthIn(intDIndex As Short) As Double '''actual slot width
            Get
                SlotWidthIn = SlotWidthM(intDIndex) / _unitConverter.MtoInCFac
            End Get
        End Property

        Public Property SlotLengthM(intDIndex As Short) As Double '''actual slot length
            Get
                ' This mirrors SlotWidthM: with a stored positive width, the length is derived
                ' from the total area. Both derivations use the whole-pipe count at index 0.
                If _pipes(intDIndex).totalHoleAreaSet And _pipes(intDIndex).SlotWidth > 0 And intNumOfHolesOrSlots(intDIndex, 0) > 0 Then
                    SlotLengthM = (WrapTotalHoleAreaM2(intDIndex, 0) - LostSlotAreaM2(intDIndex)) / intNumOfHolesOrSlots(intDIndex, 0) / _pipes(intDIndex).SlotWidth
                Else
                    SlotLengthM = _pipes(intDIndex).HoleSlotLenM
                End If
            End Get
            Set(value As Double)
                _pipes(intDIndex).HoleSlotLenM = value
                ' When both dimensions are given explicitly, they replace the total-area mode.
                If value > 0 And _pipes(intDIndex).SlotWidth > 0 Then
                    _pipes(intDIndex).totalHoleAreaSet = False
                End If
            End Set
        End Property

        Public Property SlotLength(intDIndex As Short) As Double
            Get
                SlotLength = SlotLengthM(intDIndex) / _unitConverter.SmallDimConversionFactor
            End Get
            Set(value As Double)
                SlotLengthM(intDIndex) = value * _unitConverter.SmallDimConversionFactor
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public ReadOnly Property SlotLengthIn(intDIndex As Short) As Double
            Get
                SlotLengthIn = SlotLengthM(intDIndex) / _unitConverter.MtoInCFac
            End Get
        End Property

        Public Function RadiusSizeDefaultM(intDIndex As Short) As Double
            ' The default starts at 0.25·MtoInCFac and is then capped at half the slot width and
            ' half the slot length. Each cap applies only when that dimension is positive.
            RadiusSizeDefaultM = 0.25 * _unitConverter.MtoInCFac
            If SlotWidthM(intDIndex) > 0 And RadiusSizeDefaultM > SlotWidthM(intDIndex) / 2 Then RadiusSizeDefaultM = SlotWidthM(intDIndex) / 2
            If SlotLengthM(intDIndex) > 0 And RadiusSizeDefaultM > SlotLengthM(intDIndex) / 2 Then RadiusSizeDefaultM = SlotLengthM(intDIndex) / 2
        End Function

        Public Function RadiusSizeMaxM(intDIndex As Short) As Double
            ' A corner radius can be at most half the smaller slot dimension. The length is
            ' ignored when it is zero.
            RadiusSizeMaxM = SlotWidthM(intDIndex) / 2
            If SlotLengthM(intDIndex) > 0 And RadiusSizeMaxM > SlotLengthM(intDIndex) / 2 Then RadiusSizeMaxM = SlotLengthM(intDIndex) / 2
        End Function

        Public Property SlotCornerRadiusM(intDIndex As Short) As Double
            Get
                ' An entered radius is used while it fits within RadiusSizeMaxM and is clipped to
                ' that maximum otherwise. With no entered radius, the default is used.
                If isSlotCornerRadiusF(intDIndex) And _pipes(intDIndex).SlotCornerRadiusM <= RadiusSizeMaxM(intDIndex) Then
                    SlotCornerRadiusM = _pipes(intDIndex).SlotCornerRadiusM
                ElseIf isSlotCornerRadiusF(intDIndex) Then
                    SlotCornerRadiusM = RadiusSizeMaxM(intDIndex)
                Else
                    SlotCornerRadiusM = RadiusSizeDefaultM(intDIndex)
                End If
            End Get
            Set(value As Double)
                _pipes(intDIndex).SlotCornerRadiusM = value
                ' Only a positive radius counts as entered.
                _pipes(intDIndex).isSlotCornerRadiusF = value > 0
            End Set
        End Property

        Public Property SlotCornerRadius(intDIndex As Short) As Double
            Get
                SlotCornerRadius = SlotCornerRadiusM(intDIndex) / _unitConverter.SmallDimConversionFactor
            End Get
            Set(value As Double)
                SlotCornerRadiusM(intDIndex) = value * _unitConverter.SmallDimConversionFactor

                RaiseEvent UpdateValues()
            End Set
        End Property

        Public ReadOnly Property SlotCornerRadiusIn(intDIndex As Short) As Double
            Get
                SlotCornerRadiusIn = SlotCornerRadiusM(intDIndex) / _unitConverter.MtoInCFac
            End Get
        End Property

        Public ReadOnly Property isSlotCornerRadiusF(intDIndex As Short) As Boolean
            Get
                Return _pipes(intDIndex).isSlotCornerRadiusF
            End Get
        End Property

        ''' <summary>
        ''' Exposes the raw stored value, which includes the +100 offset applied by
        ''' HoleSlotLowerAngleDeg. The setter ignores values of zero or less, so a stored 0 keeps
        ''' meaning unset.
        ''' </summary>
        Public Property HoleSlotLowerAngleDegTransformed(intDIndex As Short) As Double
            Get
                Return _pipes(intDIndex).HoleSlotLowerAngleDeg
            End Get
            Set(value As Double)
                If value > 0 Then _pipes(intDIndex).HoleSlotLowerAngleDeg = value

            End Set
        End Property

        Public Property HoleSlotLowerAngleDeg(intDIndex As Short) As Double
            Get
                ' Angles are stored plus 100 so that a stored 0 can mean unset, which reads as 45.
                ' For example, entering 30 stores 130 and reads back 30, while entering 0 stores
                ' 100 and reads 0 rather than 45.
                If _pipes(intDIndex).HoleSlotLowerAngleDeg = 0 Then
                    HoleSlotLowerAngleDeg = 45
                Else
                    HoleSlotLowerAngleDeg = _pipes(intDIndex).HoleSlotLowerAngleDeg - 100
                End If
            End Get
            Set(value As Double)
                _pipes(intDIndex).HoleSlotLowerAngleDeg = value + 100
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public Property HoleSlotUpperAngleDegTransformed(intDIndex As Short) As Double
            Get
                Return _pipes(intDIndex).HoleSlotUpperAngleDeg
            End Get
            Set(value As Double)
                If value > 0 Then _pipes(intDIndex).HoleSlotUpperAngleDeg = value
            End Set
        End Property

        Public Property HoleSlotUpperAngleDeg(ByVal intDIndex As Short) As Double
            Get
                ' Pipes that are not angled report 0, and a single row reuses the lower angle.
                ' Otherwise the same +100 offset scheme as the lower angle applies, with a default
                ' of 45.
                If Not isDirectionAngled(intDIndex) Then
                    HoleSlotUpperAngleDeg = 0
                ElseIf intNumOfRows(intDIndex) < 2 Then
                    HoleSlotUpperAngleDeg = HoleSlotLowerAngleDeg(intDIndex)
                ElseIf _pipes(intDIndex).HoleSlotUpperAngleDeg = 0 Then
                    HoleSlotUpperAngleDeg = 45
                Else
                    HoleSlotUpperAngleDeg = _pipes(intDIndex).HoleSlotUpperAngleDeg - 100
                End If
            End Get
            Set(value As Double)
                _pipes(intDIndex).HoleSlotUpperAngleDeg = value + 100
                RaiseEvent UpdateValues()
            End Set
        End Property

        Public Property DrainHoleDiaM(intDIndex As Short) As Double
            Get
                Return _pipes(intDIndex).DrainHoleDiaM
            End Get
            Set(value As Double)
                _pipes(intDIndex).DrainHoleDiaM = value

            End Set
        End Property

        Public Property VentHoleDiaM(intDIndex As Short) As Double
            Get
                Return _pipes(intDIndex).VentHoleDiaM
            End Get
            Set(value As Double)
                _pipes(intDIndex).VentHoleDiaM = value
            End Set
        End Property

        Public Property TroughHoleDia(intDIndex As Short, intSIndex As Short) As Double
            Get
                TroughHoleDia = TroughHoleDiaM(intDIndex, intSIndex) / _unitConverter.SmallDimConversionFactor
            End Get
            Set(value As Double)
                ' Writes the record directly, with the same effect as the TroughHoleDiaM setter,
                ' then notifies listeners.
                _pipes(intDIndex).TroughHoleDiaM(intSIndex) = value * _unitConverter.SmallDimConversionFactor

                RaiseEvent UpdateValues()
            End Set
        End Property

        Public Property TroughHoleDiaM(intDIndex As Short, intSIndex As Short) As Double
            Get
                ' If split 2 has no diameter of its own, it inherits split 1's. Failing that, the
                ' fixed default 0.01905 is used.
                If _pipes(intDIndex).TroughHoleDiaM(intSIndex) > 0 Then
                    TroughHoleDiaM = _pipes(intDIndex).TroughHoleDiaM(intSIndex)
                ElseIf intSIndex = 2 And _pipes(intDIndex).TroughHoleDiaM(1) > 0 Then
                    TroughHoleDiaM = _pipes(intDIndex).TroughHoleDiaM(1)
                Else
                    TroughHoleDiaM = 0.01905
                End If
            End Get
            Set(value As Double)
                _pipes(intDIndex).TroughHoleDiaM(intSIndex) = value

            End Set
        End Property


        Public Property HoodHoleDia(intDIndex As Short, intSIndex As Short) As Double
            Get
                HoodHoleDia = HoodHoleDiaM(intDIndex, intSIndex) / _unitConverter.SmallDimConversionFactor
            End Get
            Set(value As Double)
                _pipes(intDIndex).HoodHoleDiaM(intSIndex) = value * _unitConverter.SmallDimConversionFactor

                RaiseEvent UpdateValues()
            End Set
        End Property

        Public Property HoodHoleDiaM(intDIndex As Short, intSIndex As Short) As Double
            Get
                ' Uses the same fallback order as TroughHoleDiaM, with a fixed default of 0.019.
                If _pipes(intDIndex).HoodHoleDiaM(intSIndex) > 0 Then
                    HoodHoleDiaM = _pipes(intDIndex).HoodHoleDiaM(intSIndex)
                ElseIf intSIndex = 2 And _pipes(intDIndex).HoodHoleDiaM(1) > 0 Then
                    HoodHoleDiaM = _pipes(intDIndex).HoodHoleDiaM(1)
                Else
                    HoodHoleDiaM = 0.019
                End If
            End Get
            Set(value As Double)
                _pipes(intDIndex).HoodHoleDiaM(intSIndex) = value

            End Set
        End Property

        Public ReadOnly Property HoodHolesAreaM2(intDIndex As Short, intSIndex As Short) As Double
            Get
                ' The diameter here already includes the fallbacks from HoodHoleDiaM, so the area
                ' is nonzero whenever hood holes are counted.
                HoodHolesAreaM2 = intNumOfHoodHoles(intDIndex, intSIndex) * _geometryFunctions.CircleAreaCalc(HoodHoleDiaM(intDIndex, intSIndex))
            End Get
        End Property


        Public Property UpliftRequirement(ByVal intDIndex As Short) As Double
            Get
                UpliftRequirement = UpliftRequirementKgM2(intDIndex) / _unitConverter.WeightPerAreaConversionFactor
            End Get
            Set(value As Double)

                UpliftRequirementKgM2(intDIndex) = value * _unitConverter.WeightPerAreaConversionFactor
                RaiseEvent UpdateValues()

            End Set
        End Property

        Public Property UpliftRequirementKgM2(ByVal intDIndex As Short) As Double
            Get
                ' The setter stores the value without changing isUpliftRequirementF, so a stored
                ' value reads back only while that flag is True. Otherwise the getter reports 0.
                If _pipes(intDIndex).isUpliftRequirementF Then
                    UpliftRequirementKgM2 = _pipes(intDIndex).UpliftRequirementKgM2
                Else
                    UpliftRequirementKgM2 = 0
                End If
            End Get
            Set(value As Double)
                _pipes(intDIndex).UpliftRequirementKgM2 = value
            End Set
        End Property

        Public Property ExtraLengthForTrimM(ByVal intDIndex As Short) As Double
            Get
                Return _pipes(intDIndex).ExtraLengthForTrimM
            End Get
            Set(value As Double)
                _pipes(intDIndex).ExtraLengthForTrimM = value

            End Set
        End Property

        '*******HOLES OR SLOTS CALCULATION******
        Public ReadOnly Property NominalHoleAreaM2(intDIndex As Short, intSplitIndex As Short) As Double
            Get
                ' Unlike the wrapped area used when solving HoleDiaM, this uses the flat circle
                ' area. It is 0 for Sturrip and Valley types because their count reads 0.
                NominalHoleAreaM2 = intNumOfHolesOrSlots(intDIndex, intSplitIndex) * _geometryFunctions.CircleAreaCalc(HoleDiaM(intDIndex, intSplitIndex))
            End Get
        End Property

        Public ReadOnly Property NominalHoleArea(intDIndex As Short, intSplitIndex As Short) As Double
            Get
                ' Converts square metres to the user's small area unit.
                NominalHoleArea = NominalHoleAreaM2(intDIndex, intSplitIndex) / _unitConverter.AreaSmallConversionFactor
            End Get
        End Property

    End Class
End Namespace
