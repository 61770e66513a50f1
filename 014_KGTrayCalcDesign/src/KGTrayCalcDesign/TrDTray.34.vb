' Exposes the tray's panel layout inputs (units density, panel pitch, pitch step, base pitch and
' row pitch) in display units, metres and inches, each with a fixed flag, and counts holes on a
' panel for a trial pitch. Display-unit setters convert the value to metres, store it through the
' metric setter and then call PropagateDesignChange. Metric setters store a coverage value, mark
' it fixed and clear the fixed flags of other inputs. When an input is not fixed, its getter
' derives it from the panels, taking the smallest value over the active panels or dividing unit
' count by active area. ComputeRowPositions lays out rows along a panel's flow path, counts holes
' in each row and writes the row count or row pitch back onto the panel, and SolvePitchForTarget
' searches for the pitch whose count meets a target.
Option Strict Off
Option Explicit On

Imports KGTrayObjects
Imports VelteRio

Namespace KGTrayCalcDesign

    Partial Public Class TrDTray

#Region "Rate or Area Based UnitsDensFP Property"
        ''' <summary>
        ''' Totals the units on active area 2 according to the panel count. Two, four and six panels
        ''' count each listed panel twice, so only half the tray is summed and then doubled. A count
        ''' not listed here (0 or 5) returns 0. Push valves under the plate are subtracted only when
        ''' excludeUnderPlate is True and isSFTraysWithMFOr3T holds. For example, two panels with 40
        ''' units and 3 under the plate give 80, or 74 when excluded.
        ''' </summary>
        Private ReadOnly Property ActiveArea2UnitsFP(Optional ByVal excludeUnderPlate As Boolean = False) As Double
            Get
                Dim units As Double
                Select Case _panelCount
                    Case 1
                        units = FirstPanel2.UnitsFP
                    Case 2
                        units = 2.0# * SecondPanel2.UnitsFP
                        If excludeUnderPlate And isSFTraysWithMFOr3T Then
                            units = units - 2.0# * SecondPanel2.PushValvesUnderPlate
                        End If
                    Case 3
                        units = FirstPanel2.UnitsFP + SecondPanel2.UnitsFP + ThirdPanel2.UnitsFP
                        If excludeUnderPlate And isSFTraysWithMFOr3T Then
                            units = units - FirstPanel2.PushValvesUnderPlate - SecondPanel2.PushValvesUnderPlate - ThirdPanel2.PushValvesUnderPlate
                        End If
                    Case 4
                        units = 2.0# * (ThirdPanel2.UnitsFP + FourthPanel2.UnitsFP)
                        If excludeUnderPlate And isSFTraysWithMFOr3T Then
                            units = units - 2.0# * ThirdPanel2.PushValvesUnderPlate - 2.0# * FourthPanel2.PushValvesUnderPlate
                        End If
                    Case 6
                        units = 2.0# * (FourthPanel2.UnitsFP + FifthPanel2.UnitsFP + SixthPanel2.UnitsFP)
                        If excludeUnderPlate And isSFTraysWithMFOr3T Then
                            units = units - 2.0# * FourthPanel2.PushValvesUnderPlate - 2.0# * FifthPanel2.PushValvesUnderPlate - 2.0# * SixthPanel2.PushValvesUnderPlate
                        End If
                End Select
                Return units
            End Get
        End Property
        ''' <summary>
        ''' Display-unit face of units density. The getter turns the per-square-foot value back into
        ''' per-square-metre with M2toFt2CFac and then into display units. The setter works in the
        ''' other direction and then propagates the change with code 2.
        ''' </summary>
        Public Property UnitsDensFP() As Double
            Get
                Return UnitsDensFPpSqFt / _unitConverter.M2toFt2CFac / _unitConverter.UnitDensityConversionFactor
            End Get
            Set(ByVal value As Double)
                With Me
                    .UnitsDensFPPM2 = value * _unitConverter.UnitDensityConversionFactor
                End With
                PropagateDesignChange(2, 1, False, False)
            End Set
        End Property
        ''' <summary>
        ''' When density is fixed, it scales the stored per-square-metre value by M2toFt2CFac, which
        ''' UnitsDensFPPM2 divides back out, so that pair round-trips. Otherwise it divides counted
        ''' units by active area, taking area 1 when GetBaffleFlowCode() is 1 and area 2 for any
        ''' other code.
        ''' </summary>
        Public ReadOnly Property UnitsDensFPpSqFt() As Double
            Get
                If isUnitsDensF Then
                    Return _unitsDensityState.CoverageValue * _unitConverter.M2toFt2CFac
                Else
                    If GetBaffleFlowCode() = 1 Then
                        Return UnitsDensFPArea1
                    Else
                        Return UnitsDensFPArea2
                    End If
                End If
            End Get
        End Property
        ''' <summary>
        ''' A positive value fixes the density. A zero or negative value only clears the fixed flag
        ''' and leaves the old CoverageValue in place, so the getter falls back to the computed
        ''' density.
        ''' </summary>
        Public Property UnitsDensFPPM2() As Double
            Get
                Return UnitsDensFPpSqFt() / _unitConverter.M2toFt2CFac
            End Get
            Set(ByVal value As Double)
                With Me
                    If value > 0.0# Then
                        ._unitsDensityState.CoverageValue = value
                        ._unitsDensityState.HasCoverage = True
                        ' Pitch A/B flags are kept only for fixed valves without a fixed net rise.
                        ' For example, with fixed valves and isNetRiseF False the condition is
                        ' False Or (True And False), which is False, so both pitch flags stay set.
                        If Not .isFixedValves() Or (.isFixedValves() And .isNetRiseF) Then
                            ._pitchStateA.HasCoverage = False
                            ._pitchStateB.HasCoverage = False
                        End If
                        ._densityStateA.HasCoverage = False
                        ' Bubble cap and dualflow trays keep a fixed panel pitch alongside a fixed
                        ' density. Every other tray type loses it here.
                        If Not (.isBubbleCapTray Or .isDualflowTray) Then
                            ._pitchFpState.HasCoverage = False
                        End If
                    Else
                        ._unitsDensityState.HasCoverage = False
                    End If
                End With
            End Set
        End Property
        ''' <summary>
        ''' Returns 0 when ActiveArea1SqFt(False) is not positive. Otherwise it divides the units by
        ''' the area taken with True. For example, 120 units over 40 sq ft give 3 units per sq ft.
        ''' </summary>
        Private ReadOnly Property UnitsDensFPArea1() As Double
            Get
                If ActiveArea1SqFt(False) > 0.0# Then
                    Return ActiveArea1UnitsFP(False) / ActiveArea1SqFt(True)
                Else
                    Return 0
                End If
            End Get
        End Property
        ''' <summary>
        ''' Same rule as UnitsDensFPArea1, applied to area 2 and its unit count.
        ''' </summary>
        Private ReadOnly Property UnitsDensFPArea2() As Double
            Get
                If ActiveArea2SqFt(False) > 0.0# Then
                    Return ActiveArea2UnitsFP(False) / ActiveArea2SqFt(True)
                Else
                    Return 0
                End If
            End Get
        End Property
        ''' <summary>
        ''' Only Flexipro trays report the fixed flag. Every other tray returns False even when
        ''' _unitsDensityState.HasCoverage is set.
        ''' </summary>
        Public ReadOnly Property isUnitsDensFPF() As Boolean
            Get
                If isFlexiproTray Then
                    Return _unitsDensityState.HasCoverage
                Else
                    Return False
                End If
            End Get
        End Property 'Boolean
#End Region


#Region "Panel Pitch"

        ''' <summary>
        ''' Display-unit pitch. Inches are converted to metres with MtoInCFac and then to display
        ''' units with SmallDimConversionFactor. The setter reverses this, stores the value through
        ''' PitchFPM and propagates the change with code 5.
        ''' </summary>
        Public Property PitchFP() As Double
            Get
                Return PitchFPIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
            End Get
            Set(ByVal value As Double)
                With Me
                    .PitchFPM = value * _unitConverter.SmallDimConversionFactor
                End With
                PropagateDesignChange(5, 1, False, False)
            End Set
        End Property
        Public Property PitchFPIn() As Double
            Get
                ' A fixed pitch is stored in metres and is divided by MtoInCFac to give inches.
                If isPitchFPF Then
                    Return _pitchFpState.CoverageValue / _unitConverter.MtoInCFac
                Else
                    ' Without a fixed value, the result is the smallest pitch over the active
                    ' panels, using the property name as the running result. For example, panels
                    ' at 3.0 in and 2.75 in give 2.75. Any count above four also checks the fifth
                    ' and sixth panels.
                    PitchFPIn = FirstPanel2.PitchFPIn
                    If _panelCount > 1 Then
                        If PitchFPIn > SecondPanel2.PitchFPIn Then PitchFPIn = SecondPanel2.PitchFPIn
                    End If
                    If _panelCount > 2 Then
                        If PitchFPIn > ThirdPanel2.PitchFPIn Then PitchFPIn = ThirdPanel2.PitchFPIn
                    End If
                    If _panelCount > 3 Then
                        If PitchFPIn > FourthPanel2.PitchFPIn Then PitchFPIn = FourthPanel2.PitchFPIn
                    End If
                    If _panelCount > 4 Then
                        If PitchFPIn > FifthPanel2.PitchFPIn Then PitchFPIn = FifthPanel2.PitchFPIn
                        If PitchFPIn > SixthPanel2.PitchFPIn Then PitchFPIn = SixthPanel2.PitchFPIn
                    End If
                End If

            End Get
            Set(ByVal Value As Double)
                With Me
                    If Value > 0.0# Then
                        ._pitchFpState.CoverageValue = Value * _unitConverter.MtoInCFac
                        ._pitchFpState.HasCoverage = True
                        If Not .isDualflowTray Then
                            If Not .isFixedValves() Or (.isFixedValves() And .isNetRiseF) Then
                                ._pitchStateA.HasCoverage = False
                                ._pitchStateB.HasCoverage = False
                            End If
                            ._pitchLinkedFirst.HasCoverage = False
                            ._pitchLinkedSecond.HasCoverage = False
                        End If
                    Else
                        ._pitchFpState.HasCoverage = False
                    End If
                End With
            End Set
        End Property
        ''' <summary>
        ''' Metric pitch. The setter stores the value as given and clears the same flags as the inch
        ''' setter, except that bubble cap trays keep _pitchLinkedFirst fixed.
        ''' </summary>
        Public Property PitchFPM() As Double
            Get
                Return PitchFPIn * _unitConverter.MtoInCFac
            End Get
            Set(ByVal Value As Double)
                With Me
                    If Value > 0.0# Then
                        ._pitchFpState.CoverageValue = Value
                        ._pitchFpState.HasCoverage = True
                        If Not .isDualflowTray Then
                            If Not .isFixedValves() Or (.isFixedValves() And .isNetRiseF) Then
                                ._pitchStateA.HasCoverage = False
                                ._pitchStateB.HasCoverage = False
                            End If
                            If Not .isBubbleCapTray Then
                                ._pitchLinkedFirst.HasCoverage = False
                            End If
                            ._pitchLinkedSecond.HasCoverage = False
                        End If
                    Else
                        ._pitchFpState.HasCoverage = False
                    End If
                End With
            End Set
        End Property
#End Region

#Region "Panel Pitch Step"
        Public ReadOnly Property PitchStepFPM() As Double
            Get
                Return PitchStepFPIn * _unitConverter.MtoInCFac
            End Get             'Double
        End Property
        ''' <summary>
        ''' For valve type 11 and mini valves, the step is the pitch times √3/2, for example 3 in
        ''' giving about 2.598 in. All other valves use the row pitch.
        ''' </summary>
        Public ReadOnly Property PitchStepFPIn() As Double
            Get
                If intValveTypeNum = 11 Or isMiniValve() Then
                    Return 1.732051 * PitchFPIn / 2.0#
                Else
                    Return RowPitchFPIn
                End If
            End Get
        End Property
#End Region

#Region "Panel Base Pitch"
        ''' <summary>
        ''' A fixed panel pitch is used directly as the base pitch. Otherwise the result is the
        ''' smallest base pitch over the active panels, found in the same way as PitchFPIn.
        ''' </summary>
        Public ReadOnly Property BasePitchFPIn() As Double
            Get
                If isPitchFPF Then
                    BasePitchFPIn = PitchFPIn
                Else
                    BasePitchFPIn = FirstPanel2.BasePitchFPIn
                    If _panelCount > 1 Then
                        If BasePitchFPIn > SecondPanel2.BasePitchFPIn Then BasePitchFPIn = SecondPanel2.BasePitchFPIn
                    End If
                    If _panelCount > 2 Then
                        If BasePitchFPIn > ThirdPanel2.BasePitchFPIn Then BasePitchFPIn = ThirdPanel2.BasePitchFPIn
                    End If
                    If _panelCount > 3 Then
                        If BasePitchFPIn > FourthPanel2.BasePitchFPIn Then BasePitchFPIn = FourthPanel2.BasePitchFPIn
                    End If
                    If _panelCount > 4 Then
                        If BasePitchFPIn > FifthPanel2.BasePitchFPIn Then BasePitchFPIn = FifthPanel2.BasePitchFPIn
                        If BasePitchFPIn > SixthPanel2.BasePitchFPIn Then BasePitchFPIn = SixthPanel2.BasePitchFPIn
                    End If
                End If
                Return BasePitchFPIn
            End Get
        End Property
        Public ReadOnly Property BasePitchFPM() As Double
            Get
                Return BasePitchFPIn * _unitConverter.MtoInCFac
            End Get             'Double
        End Property
        ''' <summary>
        ''' Converts inches to metres and then to display units. It has no setter, so base pitch can
        ''' only be read here.
        ''' </summary>
        Public ReadOnly Property BasePitchFP() As Double
            Get
                Return (BasePitchFPM / _unitConverter.SmallDimConversionFactor)
            End Get
        End Property
        ''' <summary>
        ''' Both branches return _pitchFpState.HasCoverage, so the result does not depend on the
        ''' tray type.
        ''' </summary>
        Public ReadOnly Property isPitchFPF() As Boolean
            Get

                If isFlexiproTray Then
                    Return _pitchFpState.HasCoverage
                Else
                    Return _pitchFpState.HasCoverage
                End If
            End Get
        End Property 'Boolean
#End Region

#Region "Panel Row Pitch"
        ''' <summary>
        ''' Display-unit row pitch. The setter converts the value to metres, stores it through
        ''' RowPitchFPM and propagates the change with code 7.
        ''' </summary>
        Public Property RowPitchFP() As Double
            Get
                Return (RowPitchFPM / _unitConverter.SmallDimConversionFactor)
            End Get
            Set(ByVal value As Double)
                With Me
                    .RowPitchFPM = value * _unitConverter.SmallDimConversionFactor
                End With
                PropagateDesignChange(7, 1, False, False)
            End Set
        End Property

        ''' <summary>
        ''' There is no inch setter, so a row pitch is fixed only through RowPitchFPM. Without a
        ''' fixed value, the result is the smallest row pitch over the active panels.
        ''' </summary>
        Public ReadOnly Property RowPitchFPIn() As Double
            Get
                If _rowPitchState.HasCoverage Then
                    Return _rowPitchState.CoverageValue / _unitConverter.MtoInCFac
                Else
                    RowPitchFPIn = FirstPanel2.RowPitchFPIn
                    If _panelCount > 1 Then
                        If RowPitchFPIn > SecondPanel2.RowPitchFPIn Then RowPitchFPIn = SecondPanel2.RowPitchFPIn
                    End If
                    If _panelCount > 2 Then
                        If RowPitchFPIn > ThirdPanel2.RowPitchFPIn Then RowPitchFPIn = ThirdPanel2.RowPitchFPIn
                    End If
                    If _panelCount > 3 Then
                        If RowPitchFPIn > FourthPanel2.RowPitchFPIn Then RowPitchFPIn = FourthPanel2.RowPitchFPIn
                    End If
                    If _panelCount > 4 Then
                        If RowPitchFPIn > FifthPanel2.RowPitchFPIn Then RowPitchFPIn = FifthPanel2.RowPitchFPIn
                        If RowPitchFPIn > SixthPanel2.RowPitchFPIn Then RowPitchFPIn = SixthPanel2.RowPitchFPIn
                    End If
                    Return RowPitchFPIn
                End If
            End Get

        End Property
        Public Property RowPitchFPM() As Double
            Get
                Return RowPitchFPIn * _unitConverter.MtoInCFac
            End Get
            Set(ByVal value As Double)
                With Me
                    ' A non-positive value only clears the fixed flag. A positive value fixes the
                    ' row pitch.
                    If value > 0.0# Then
                        ._rowPitchState.CoverageValue = value
                        ._rowPitchState.HasCoverage = True
                        ' When the panel pitch is also fixed, both density flags are cleared, so
                        ' density is computed again from the layout.
                        If ._pitchFpState.HasCoverage Then
                            ._densityStateA.HasCoverage = False
                            ._unitsDensityState.HasCoverage = False
                        End If
                    Else
                        ._rowPitchState.HasCoverage = False
                    End If
                End With
            End Set
        End Property
        Public ReadOnly Property isRowPitchFPF() As Boolean
            Get

                Return _rowPitchState.HasCoverage
            End Get
        End Property 'Boolean

#End Region

#Region "Hole Area"
        ''' <summary>
        ''' Passes the constant 0.029, converted with MtoFtCFac, to CircleAreaCalc.
        ''' ComputeRowPositions builds HoleDiaIn from the same constant, so the two must change
        ''' together.
        ''' </summary>
        Private ReadOnly Property HoleArea2() As Double
            Get
                Return _trayFunc.CircleAreaCalc(0.029 / _unitConverter.MtoFtCFac)
            End Get
        End Property
#End Region

#Region "Number Of Active Holes Per Row and Total"
        '* * * The following function calculates the number of active holes in one row
        Private Function ComputeRowPositions(ByVal colIndex As Short, ByVal PanelRowPitch As Double, ByVal BasePitch As Double, ByRef PanelPhf As Panel) As Double
            ' Counts the holes on one panel for a given row pitch and base pitch, with all lengths
            ' in inches. When colIndex is 0 it returns a continuous estimate; any other colIndex
            ' steps hole positions one by one. Through mPan it also writes the row count, or the
            ' row pitch when the row count is fixed, onto the panel passed in.
            Dim SgmLngth As Double
            Dim FlowLgth As Double
            Dim SegLgth As Double
            Dim b As Double
            Dim h As Double
            Dim PlateThk As Double

            Dim i As Short
            Dim iHole As Short
            Dim NoOfRows As Double
            Dim NoOfHoles As Double
            Dim RowHoles As Double
            Dim HolePos As Double
            Dim HalfCutLeft As Boolean

            Dim HoleDiaIn As Double = 0.029 / _unitConverter.MtoInCFac
            Dim HoleLgth As Double

            Dim HoleCentrToEdge As Double
            Dim LedgeToEdge As Double
            Dim mPan As Panel

            mPan = PanelPhf
            'Find out total length of each pan (Segment Length)
            FlowLgth = mPan.FlowPathLgtFt * 12.0#

            ' On these SF tray types with a positive BubbleProm, the bubble promoter length is
            ' taken off the usable flow length.
            If (isSFrType3or4Trays Or FirstDowncomer.isSFTrays3T Or isSFrType1Trays) And mPan.BubbleProm > 0.0# Then
                FlowLgth = FlowLgth - mPan.BPromLgtIn * mPan.BubbleProm / mPan.BubbleProm
            End If

            h = 8.5
            ' The plate thickness allowance and the end allowance h depend on valve type. For type
            ' 11 and dualflow trays, the allowance shrinks as row pitch grows. For mini valves, it
            ' is floored at the hole diameter. Bi-fraction trays use the base pitch, and all other
            ' trays use a fixed value chosen by tray thickness.
            If intValveTypeNum = 11 Or isMiniValve() Or isDualflowTray Then

                If intValveTypeNum = 11 Or isDualflowTray Then
                    PlateThk = 2.125 + HoleDiaIn * 0.25 - PanelRowPitch
                Else
                    PlateThk = 2.9375 - PanelRowPitch
                    If PlateThk < HoleDiaIn Then
                        PlateThk = HoleDiaIn
                    End If
                    If intValveTypeNum = 9 Then
                        h = 8.5
                    Else
                        h = 7.0# - HoleDiaIn
                    End If
                End If
            ElseIf HasBiFraction Then
                PlateThk = 2.9375 - BasePitch
                h = 7.0# - HoleDiaIn
            Else
                If TrayThkIn < 0.14 Then
                    PlateThk = 1.75
                Else
                    PlateThk = 2.1
                End If
            End If

            ' Edge clearances combine GetDiameterFactor with the ring width (wall side) or the
            ' support ledge width (ledge side), each less half a hole.
            HoleCentrToEdge = GetDiameterFactor()
            LedgeToEdge = HoleCentrToEdge
            HoleCentrToEdge = HoleCentrToEdge + RingWdtIn - HoleDiaIn * 0.5
            LedgeToEdge = LedgeToEdge + SupportLedgeWidthIn - HoleDiaIn * 0.5

            ' The extra 0.05 lets a quotient just under a whole number count as a full row. For
            ' example, b = 30 with a row pitch of 2.5 gives floor(12 + 1.05) = 13 rows, and b =
            ' 29.9 also gives 13.
            b = FlowLgth - h - HoleDiaIn
            'Round off to the nearest integer value
            NoOfRows = Math.Floor(b / PanelRowPitch + 1.05)

            ' A fixed row count wins, and the row pitch is derived from it and written back onto
            ' the panel. For example, b = 30 with 10 fixed rows sets the row pitch to 3. Otherwise
            ' the computed count is stored on the panel.
            If mPan.isNoOfRowsPerPathFPF Then
                NoOfRows = mPan.NoOfRowsPerPathFP
                mPan.RowPitchFPIn = b / NoOfRows
            Else
                mPan.SetNoOfRowsPerPathFP = NoOfRows
            End If
            HoleLgth = b / NoOfRows
            SegLgth = mPan.EtoWDistM / _unitConverter.MtoInCFac 'Reset SegLgth
            ' The first row is placed at the panel's edge-to-wall distance plus half the length
            ' left over after the row spacings, which centres the rows along the flow length.
            SegLgth = SegLgth + (FlowLgth - (NoOfRows - 1) * HoleLgth) / 2.0#
            ' The continuous estimate starts at half the row count. The stepped count starts at
            ' zero.
            If colIndex = 0 Then
                ComputeRowPositions = NoOfRows / 2.0#
            Else
                ComputeRowPositions = 0.0#
            End If
            ' With a supporting ledge and a positive wall distance, each row spans the whole chord
            ' less both clearances, and holes are counted from one end.
            If _isLedgeSupported And WallDistanceM > 0.0# Then

                For i = 1 To NoOfRows
                    'Calculates the Segment Length of each row
                    SgmLngth = _trayFunc.SgmLgtCalc(TwrDiaIn, SegLgth, WallDistanceActM / _unitConverter.MtoInCFac) - HoleCentrToEdge - LedgeToEdge
                    NoOfHoles = SgmLngth / ManholeDiaIn - 0.5
                    If colIndex > 0 Then
                        ' For stepped counting, the number of pieces is truncated and then raised
                        ' to the next even number. For example, 5 becomes 6 because 5 > 2·2 + 0.1,
                        ' while 4 stays 4.
                        NoOfHoles = Fix(SgmLngth / ManholeDiaIn + 0.001)
                        If NoOfHoles > 2.0# * Fix(NoOfHoles / 2.0#) + 0.1 Then NoOfHoles = NoOfHoles + 1
                    End If
                    If NoOfHoles < 1.0# Then NoOfHoles = 1.0#

                    If FlowLgth < ManholeDiaIn Then
                        NoOfHoles = 2
                    End If

                    ' And finally remove the space requirement for the plates used
                    SgmLngth = SgmLngth - PlateThk * NoOfHoles / 2.0#

                    If colIndex > 0 Then
                        RowHoles = 1.0#
                        HolePos = HoleDiaIn / 2.0#
                        HalfCutLeft = False
                        ' The first hole sits half a diameter in. Positions then advance by
                        ' BasePitch until they pass the usable length plus a 0.2 in allowance,
                        ' capped at 1000 steps. For example, a length of 10 with a pitch of 3
                        ' counts 4 holes when the half-diameter offset is under 1.2.
                        For iHole = 1 To 1000
                            HolePos = HolePos + BasePitch
                            If HolePos > SgmLngth + 0.2 Then
                                Exit For
                            End If
                            RowHoles = RowHoles + 1.0#
                        Next iHole
                    Else
                        RowHoles = SgmLngth / BasePitch
                    End If

                    ComputeRowPositions = ComputeRowPositions + RowHoles
                    ' Increment SegLgth for next row
                    SegLgth = SegLgth + HoleLgth
                Next i

            Else
                ' Without ledge support, each row is measured from the centreline as a half chord,
                ' and counts are mirrored, so every step adds two holes and at least 2 pieces are
                ' used.
                HalfCutLeft = True

                For i = 1 To NoOfRows
                    SgmLngth = _trayFunc.SgmLgtCalc(TwrDiaIn, SegLgth, WallDistanceActM / _unitConverter.MtoInCFac) / 2.0# - HoleCentrToEdge

                    'the below is the number of possible no of holes in one row
                    NoOfHoles = SgmLngth * 2 / ManholeDiaIn - 0.5
                    If colIndex > 0 Then
                        NoOfHoles = Fix(SgmLngth * 2 / ManholeDiaIn + 0.001)
                        If NoOfHoles > 2.0# * Fix(NoOfHoles / 2.0#) + 0.1 Then NoOfHoles = NoOfHoles + 1
                    End If


                    If NoOfHoles < 2.0# Then NoOfHoles = 2.0#

                    If FlowLgth < ManholeDiaIn Then
                        NoOfHoles = 2
                    End If


                    ' And finally remove the space requirement for the plates used
                    SgmLngth = SgmLngth - PlateThk * NoOfHoles / 2.0#


                    If colIndex > 0 Then
                        ' On a square pitch, every row has a centre hole. On a staggered pitch,
                        ' HalfCutLeft alternates rows between one centre hole and a pair offset by
                        ' half a pitch; that pair counts only if it fits within the half length.
                        If isSquarePitch Then
                            RowHoles = 1.0# 'this holds the no of possible active holes in that panel
                            HolePos = HoleDiaIn / 2.0#
                        Else
                            If HalfCutLeft Then
                                'Because Middle Hole cut in the Manhole
                                RowHoles = 1.0#
                                HolePos = HoleDiaIn / 2.0#
                                HalfCutLeft = False
                            Else
                                RowHoles = 0.0#
                                'Because circular portion is cut
                                HolePos = (BasePitch + HoleDiaIn) / 2.0#

                                If HolePos <= SgmLngth Then
                                    RowHoles = 2.0#
                                End If
                                HalfCutLeft = True
                            End If
                        End If

                        For iHole = 1 To 1000
                            HolePos = HolePos + BasePitch
                            If HolePos > SgmLngth + 0.2 Then
                                Exit For
                            End If
                            RowHoles = RowHoles + 2.0#
                        Next iHole

                    Else
                        ' The continuous estimate doubles the half-row quotient, so a half chord
                        ' of 9 with a pitch of 3 adds 6.
                        RowHoles = 2 * SgmLngth / BasePitch
                    End If

                    ComputeRowPositions = ComputeRowPositions + RowHoles
                    ' Increment SegLgth for next row
                    SegLgth = SegLgth + HoleLgth
                Next i
            End If
            ' Releases only the local reference. The panel object passed in keeps any row values
            ' written above.
            mPan = Nothing
        End Function

        ''' <summary>
        ''' Searches for the pitch whose computed hole count meets the target FirstDummyTwrArea. It
        ''' uses _trayFunc.Iterate on the residual between the target and the count, then refines
        ''' the result in steps of 0.01.
        ''' </summary>
        Private Function SolvePitchForTarget(ByVal FirstDummyTwrArea As Double, ByRef PanelPhf As Panel) As Double
            Dim Summ As Short, AreaOld As Double

            Summ = 1
            AreaOld = 0.2
            Dim epsilon As Double = 0.00001

            Dim FirstGuess As Double = 3.0#
            Dim DeltaGuess As Double
            Dim func As Double
            Dim dummy As Short
            Dim FuncValue As Double

            Dim BestGuess As Double
            Dim BestValue As Double
            Dim Delta As Double = 0.1
            Dim MaxIter As Double = 50
            For dummy = 1 To 50
                ' The guess is passed as a different argument depending on which SuperFrac
                ' detail-design value is fixed on the panel. In the general case, the guess is
                ' written onto the panel as its pitch before counting, so the panel keeps the last
                ' trial pitch.
                If isSuperFracTrays And isDetailDesign And (PanelPhf.isRowPitchFPF Or PanelPhf.isNoOfRowsPerPathFPF) Then
                    Dim SFRowpitch As Double
                    SFRowpitch = PanelPhf.RowPitchFPIn
                    FuncValue = FirstDummyTwrArea - ComputeRowPositions(0, SFRowpitch, FirstGuess, PanelPhf)
                ElseIf isSuperFracTrays And isDetailDesign And PanelPhf.isBasePitchFPF Then
                    Dim SFpitch As Double
                    SFpitch = PanelPhf.BasePitchFPIn
                    FuncValue = FirstDummyTwrArea - CountHolesPerRow(0, FirstGuess, SFpitch, PanelPhf)
                Else
                    PanelPhf.SetGlobalPitchFP = FirstGuess * _unitConverter.MtoInCFac
                    FuncValue = FirstDummyTwrArea - ComputeHoleCount(0, PanelPhf.PitchFPIn, PanelPhf)
                End If

                ' Keeps the guess with the smallest squared residual. If Iterate has not converged
                ' by the 49th evaluation, the search falls back to that best guess.
                If dummy = 1 Then
                    BestGuess = FirstGuess
                    BestValue = FuncValue * FuncValue
                Else
                    If BestValue > FuncValue * FuncValue Then
                        BestGuess = FirstGuess
                        BestValue = FuncValue * FuncValue
                    End If
                End If
                If _trayFunc.Iterate(FirstGuess, FuncValue, AreaOld, epsilon, Delta, MaxIter, Summ, DeltaGuess, func) > 0 Then Exit For

                If dummy = 49 Then
                    FirstGuess = BestGuess
                    Exit For
                End If
            Next dummy

            ' Now there may be mismatch due to conversions so we round off to 2 decimal places.
            FirstGuess = Fix(FirstGuess * 100.0#) * 0.01 - 0.02

            For dummy = 1 To 500
                If isSuperFracTrays And isDetailDesign And (PanelPhf.isRowPitchFPF Or PanelPhf.isNoOfRowsPerPathFPF) Then
                    FuncValue = CountHolesPerRow(0, PanelPhf.RowPitchFPIn, FirstGuess, PanelPhf)
                ElseIf isSuperFracTrays And isDetailDesign And PanelPhf.isBasePitchFPF Then
                    FuncValue = CountHolesPerRow(0, FirstGuess, PanelPhf.BasePitchFPIn, PanelPhf)
                Else
                    PanelPhf.SetGlobalPitch = FirstGuess * _unitConverter.MtoInCFac
                    FuncValue = ComputeHoleCount(0, PanelPhf.PitchFPIn, PanelPhf)
                End If

                ' Stepping stops at the first pitch whose count falls below the target.
                If FuncValue < FirstDummyTwrArea Then Exit For

                FirstGuess = FirstGuess + 0.01
            Next dummy

            ' Returns the step before the one that fell short, which is the largest tried pitch
            ' whose count still meets the target. If the very first trial already falls short, the
            ' starting value is returned.
            If dummy > 1 Then
                SolvePitchForTarget = FirstGuess - 0.01
            Else
                SolvePitchForTarget = FirstGuess
            End If
        End Function

        ''' <summary>
        ''' Returns True only when the first panel has one of the units, density, pitch or open-area
        ''' fixed flags and every further active panel up to _panelCount has one too. Any panel
        ''' without such a flag makes the result False. For competitor designs it always returns
        ''' False.
        ''' </summary>
        Private Function AllPanelsHaveFlexiFlags() As Boolean
            'Sub to find out if any panel has design by Units FP
            Dim FpDesign As Boolean
            FpDesign = False

            If Not isCompetitorDesign Then
                If FirstPanel2.isUnitsFPF Or FirstPanel2.isUnitsDensFPF _
                Or FirstPanel2.isPitchFPF Or FirstPanel2.ispctOpenAreaF Then
                    FpDesign = True
                End If

                ' The early returns stop at the active panel count. Counts above four also check
                ' the fifth and sixth panels.
                If _panelCount = 1 Then Return FpDesign

                If SecondPanel2.isUnitsFPF Or SecondPanel2.isUnitsDensFPF _
                Or SecondPanel2.isPitchFPF Or SecondPanel2.ispctOpenAreaF Then
                Else
                    FpDesign = False
                End If

                If _panelCount = 2 Then Return FpDesign

                If ThirdPanel2.isUnitsFPF Or ThirdPanel2.isUnitsDensFPF _
                Or ThirdPanel2.isPitchFPF Or ThirdPanel2.ispctOpenAreaF Then
                Else
                    FpDesign = False
                End If

                If _panelCount = 3 Then Return FpDesign

                If FourthPanel2.isUnitsFPF Or FourthPanel2.isUnitsDensFPF _
                Or FourthPanel2.isPitchFPF Or FourthPanel2.ispctOpenAreaF Then
                Else
                    FpDesign = False
                End If

                If _panelCount = 4 Then Return FpDesign

                If FifthPanel2.isUnitsFPF Or FifthPanel2.isUnitsDensFPF _
                Or FifthPanel2.isPitchFPF Or FifthPanel2.ispctOpenAreaF Then
                Else
                    FpDesign = False
                End If

                If SixthPanel2.isUnitsFPF Or SixthPanel2.isUnitsDensFPF _
                 Or SixthPanel2.isPitchFPF Or SixthPanel2.ispctOpenAreaF Then
                Else
                    FpDesign = False
                End If
            End If

            Return FpDesign

        End Function

        ''' <summary>
        ''' Stores the flag directly, with no PropagateDesignChange call, unlike the display-unit
        ''' setters above.
        ''' </summary>
        Public WriteOnly Property isMiniPromotersNeeded() As Boolean
            Set(ByVal Value As Boolean)
                'false if mini promoters is not needed and true in other case
                _isFlexiproBubbleSet = Value
            End Set
        End Property
#End Region

    End Class

End Namespace
