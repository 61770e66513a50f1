' Computes feed-pipe geometry and flow-split values for a pipe chosen by intDIndex, with a split
' index picking side 1 or side 2 of a T pipe and slot 0 or the one-argument overloads holding the
' pipe-level value. The RO routines reset per-side settings and copy pipe-level values into each
' side, and the symmetry, split-ratio and impact-wall checks then read both sides. Lengths are
' stored in metres but most sizing is done in inches, going from metres to inches by dividing by
' _unitConverter.MtoInCFac and back by multiplying. The linked-OD, flange-limit and clearance
' properties chain into one another, so a change to one OD rule changes the segment length, the OD
' limit and the trough clearance together.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports AlleRio47.KGUnitConversion
Imports AlleRio47.SupportFunctionsModule
Imports QuanoTro47.BaseDefinitionsModule
Imports KGKOYSupport47.FilterSizingModule


Namespace QualaNex
Partial Public Class FeedPipe

#Region "  Dimensions Database       "

    ''' <summary>
    ''' Maps a nominal diameter in inches to a tee branch dimension in inches. Matches are exact
    ''' Double equality, so any size not listed, such as 0.6, falls to the cubic in Case Else. Every
    ''' result is then capped at 1.5 times the nominal size.
    ''' </summary>
    Public Function StdTeeBranchDimensionIn(ByVal NominalDiaIn As Double) As Double

        Dim dbl As Double
        Select Case NominalDiaIn
            ' Sizes of 0.5 or smaller start at 1.0 and are then cut by the cap below, e.g. 0.25
            ' gives 1.0 and then 0.375.
            Case Is <= 0.5
                dbl = 1.0
            Case 0.75
                dbl = 1.125
            Case 1.0
                dbl = 1.5
            Case 1.25
                dbl = 1.875
            Case 1.5
                dbl = 2.25
            Case 2.0
                dbl = 2.5
            Case 2.5
                dbl = 3.0
            Case 3.0
                dbl = 3.375
            Case 3.5
                dbl = 3.75
            Case 4.0
                dbl = 4.125
            Case 5.0
                dbl = 4.875
            Case 6.0
                dbl = 5.625
            Case 8.0
                dbl = 7.0
            Case 10.0
                dbl = 8.5
            Case 12.0
                dbl = 10.0
            Case 14.0
                dbl = 11.0
            Case 16.0
                dbl = 12.0
            Case 18.0
                dbl = 13.5
            Case 20.0
                dbl = 15.0
            Case 22.0
                dbl = 16.5
            Case 24.0
                dbl = 17.0
            Case 26.0
                dbl = 19.5
            Case 28.0
                dbl = 20.5
            Case 30.0
                dbl = 22.0
            Case 32.0
                dbl = 23.5
            Case 34.0
                dbl = 25.0
            Case 36.0
                dbl = 28.0
            Case Else
                ' Off-table sizes use a cubic fit with a floor of 0.71 times the size. For 42 the
                ' cubic gives about 27.32 - 32.30 + 39.00 + 0.67 = 34.68, which is above the 29.82
                ' floor. For 0.6 it gives about 1.218, which the cap below cuts to 0.9.
                dbl = 36.869 / 100000.0 * (NominalDiaIn) ^ 3 - 18.31088 / 1000.0 * (NominalDiaIn) ^ 2 _
                + 0.92846525 * (NominalDiaIn) + 0.66785092
                If dbl < (0.71 * NominalDiaIn) Then
                    dbl = 0.71 * NominalDiaIn
                End If
        End Select

        ' The cap holds for table rows too. For 0.75 the table value 1.125 equals 1.5 * 0.75, so
        ' it is unchanged.
        If dbl > (1.5 * NominalDiaIn) Then
            dbl = 1.5 * NominalDiaIn
        End If

        StdTeeBranchDimensionIn = dbl

    End Function

    ''' <summary>
    ''' Elevation of the holes as half a diameter. Half the restriction ID is used only when the
    ''' side has a T-pipe-to-lateral reducer and the eccentric method. In every other case it is
    ''' half the lateral diameter.
    ''' </summary>
    Public Function HolesElevationBeforeROIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double

        If isTPipeToLateralReducer(intDIndex, intSplitIndex) And _
                isLateralEccentricMethod(intDIndex, intSplitIndex) Then
            HolesElevationBeforeROIn = PipeIDAtRestrictionIn(intDIndex, intSplitIndex) * 0.5
        Else
            HolesElevationBeforeROIn = LateralDiaIn(intDIndex, intSplitIndex) * 0.5
        End If

    End Function

#End Region

#Region "  RO Related                "

    ''' <summary>
    ''' Planned fraction of total flow going to one lateral. A header splits evenly at 0.5. A T pipe
    ''' gives each lateral half of its section's percentage, e.g. 60% to section A gives 0.5 * 60 *
    ''' 0.01 = 0.3 for split 1. A split index other than 1 or 2 gives 0.25. Any other pipe type
    ''' sends all flow to its lateral (1.0).
    ''' </summary>
    Public Function TargetSplitRatioToL(ByVal intDIndex As Double, ByVal intSplitIndex As Short) As Double

        If strFeedPipeType(intDIndex) = cHeader Then
            TargetSplitRatioToL = 0.5

        ElseIf strFeedPipeType(intDIndex) = cTPipe Then
            Select Case intSplitIndex
                Case 1
                    TargetSplitRatioToL = 0.5 * TargetPctFlowToSectionA(intDIndex) * 0.01
                Case 2
                    TargetSplitRatioToL = 0.5 * TargetPctFlowToSectionB(intDIndex) * 0.01
                Case Else
                    TargetSplitRatioToL = 0.25
            End Select

        Else
            TargetSplitRatioToL = 1.0

        End If

    End Function

    ''' <summary>
    ''' For RO designs, side 2 is derived as 100 minus section A's actual percentage rather than
    ''' read on its own, so the two sides always sum to 0.5. For example, A = 60 gives 0.3 and 0.2.
    ''' Non-RO pipes report the target ratio unchanged.
    ''' </summary>
    Public Function ActualSplitRatioToL(ByVal intDIndex As Double, ByVal intSplitIndex As Short) As Double

        If isRODesign(intDIndex) Then
            Select Case intSplitIndex
                Case 1
                    ActualSplitRatioToL = 0.5 * ActualPctFlowToSectionA(intDIndex) * 0.01
                Case 2
                    ActualSplitRatioToL = 0.5 * (100.0 - ActualPctFlowToSectionA(intDIndex)) * 0.01
                Case Else
                    ActualSplitRatioToL = 0.25
            End Select
        Else
            ActualSplitRatioToL = TargetSplitRatioToL(intDIndex, intSplitIndex)
        End If

    End Function

    ''' <summary>
    ''' The getter reports True only for T pipes, but the setter stores the flag for any pipe type.
    ''' Setting True on a header therefore still reads back False.
    ''' </summary>
    Public Property isRODesign(ByVal intDIndex As Short) As Boolean
        Get
            If strFeedPipeType(intDIndex) = cTPipe Then
                isRODesign = _pipes(intDIndex).roDesign
            Else
                isRODesign = False
            End If

        End Get

        Set(ByVal Value As Boolean)
            _pipes(intDIndex).roDesign = Value
        End Set
    End Property

    ''' <summary>
    ''' Resets side-specific settings on both sides of a T pipe so a new RO design starts from
    ''' defaults. Size and schedule overrides are cleared, the transition becomes concentric, the
    ''' location, hole and downtube diameters are blanked, and downtube presence is copied from slot
    ''' 0.
    ''' </summary>
    Public Sub SetNewRODesign(ByVal intDIndex As Short)

        Dim intSIndex As Short

        For intSIndex = 1 To 2

            isLateralDiaF(intDIndex, intSIndex) = False
            isLateralNominalDiaF(intDIndex, intSIndex) = False
            isLateralScheduleF(intDIndex, intSIndex) = False
            isPipeWallthkF(intDIndex, intSIndex) = False

            strTransitionMethodToLateral(intDIndex, intSIndex) = cConcentric
            strLateralLocationSet(intDIndex, intSIndex) = ""
            HoleDiaM(intDIndex, intSIndex) = 0.0
            isDowntubesSet(intDIndex, intSIndex) = False
            DowntubesDiaM(intDIndex, intSIndex) = 0.0
            isDowntubesNominalDiaF(intDIndex, intSIndex) = False
            ' Both sides inherit slot 0's downtube presence instead of being forced off.
            isDowntubesThere(intDIndex, intSIndex) = isDowntubesThere(intDIndex, 0)

        Next intSIndex

    End Sub

    ''' <summary>
    ''' Copies each pipe-level value into a side only when the pipe-level flag is set and that side
    ''' has no override of its own. A side that was set explicitly keeps its value.
    ''' </summary>
    Public Sub SetRODesign(ByVal intDIndex As Short)

        Dim intSIndex As Short

        For intSIndex = 1 To 2

            If isLateralDiaF(intDIndex) Then
                If Not isLateralDiaF(intDIndex, intSIndex) Then
                    LateralDiaM(intDIndex, intSIndex) = LateralDiaM(intDIndex)
                End If
            End If

            If isLateralNominalDiaF(intDIndex) Then
                If Not isLateralNominalDiaF(intDIndex, intSIndex) Then
                    LateralNominalDiaInSet(intDIndex, intSIndex) = LateralNominalDiaIn(intDIndex)
                End If
            End If

            If isLateralScheduleF(intDIndex) Then
                If Not isLateralScheduleF(intDIndex, intSIndex) Then
                    strLateralSchedule(intDIndex, intSIndex) = strLateralSchedule(intDIndex, 0)
                End If
            End If

            If isPipeWallthkF(intDIndex) Then
                If Not isPipeWallthkF(intDIndex, intSIndex) Then
                    PipeWallThkM(intDIndex, intSIndex) = PipeWallThkM(intDIndex, 0)
                End If
            End If

            If isDowntubesDiaF(intDIndex) Then
                If Not isDowntubesDiaF(intDIndex, intSIndex) Then
                    DowntubesDiaM(intDIndex, intSIndex) = DowntubesDiaM(intDIndex)
                End If
            End If

            If isDowntubesNominalDiaF(intDIndex) Then
                If Not isDowntubesNominalDiaF(intDIndex, intSIndex) Then
                    DowntubesNominalDiaInSet(intDIndex, intSIndex) = DowntubesNominalDiaIn(intDIndex)
                End If
            End If

            ' This block and the next do not use intSIndex, so they run on both passes of the
            ' loop. The pipe-level value is pushed to both sides only when the two sides agree
            ' with each other but differ from slot 0.
            If strLateralLocation(intDIndex, 0) <> strLateralLocation(intDIndex, 1) And _
                    strLateralLocation(intDIndex, 1) = strLateralLocation(intDIndex, 2) Then
                strLateralLocationSet(intDIndex, 1) = strLateralLocation(intDIndex)
                strLateralLocationSet(intDIndex, 2) = strLateralLocation(intDIndex)
            End If

            ' Once the first pass has written slot 0's method into sides 1 and 2, the inequality
            ' is false on the second pass, so the copy happens at most once.
            If strTransitionMethodToLateral(intDIndex, 0) <> strTransitionMethodToLateral(intDIndex, 1) And _
                    strTransitionMethodToLateral(intDIndex, 1) = strTransitionMethodToLateral(intDIndex, 2) Then
                strTransitionMethodToLateral(intDIndex, 1) = strTransitionMethodToLateral(intDIndex, 0)
                strTransitionMethodToLateral(intDIndex, 2) = strTransitionMethodToLateral(intDIndex, 0)
            End If

        Next intSIndex

    End Sub

#End Region

#Region "  Asymmetric Design         "

    ''' <summary>
    ''' Returns the nozzle centreline height above the pipe bottom in metres. The stored value is
    ''' converted to inches and compared with the minimum. The minimum, converted back to metres,
    ''' replaces it when the user flag is off or when the stored value is too small.
    ''' </summary>
    Public Function FinalNozzleCLToPipeBtmM(ByVal intDIndex As Short) As Double

        FinalNozzleCLToPipeBtmM = NozzleCLToPipeBtmM(intDIndex)
        If Not isNozzleCLToPipeBtmF(intDIndex) Or _
                FinalNozzleCLToPipeBtmM / _unitConverter.MtoInCFac < _
                MinDistNozzleToPipeBtmIn(intDIndex) Then

            FinalNozzleCLToPipeBtmM = MinDistNozzleToPipeBtmIn(intDIndex) * _unitConverter.MtoInCFac
        End If

    End Function

    ''' <summary>
    ''' Same height expressed in the display height unit by dividing metres by
    ''' HeightConversionFactor.
    ''' </summary>
    Public Function FinalNozzleCLToPipeBtm(ByVal intDIndex As Short) As Double

        FinalNozzleCLToPipeBtm = FinalNozzleCLToPipeBtmM(intDIndex) / _unitConverter.HeightConversionFactor

    End Function

    ''' <summary>
    ''' True as soon as any paired side-1/side-2 value differs, checked in a fixed order; only T
    ''' pipes can be asymmetric. Downtube diameter, splash baffle, saddling and threading are
    ''' compared only when both sides have downtubes. Downtubes on only one side count as asymmetric
    ''' by themselves.
    ''' </summary>
    Public ReadOnly Property isDesignAsymmetric(ByVal intDIndex As Short) As Boolean
        Get

            isDesignAsymmetric = False

            If strFeedPipeType(intDIndex, True) = cTPipe Then
                ' Asymmetry is measured from an even 50/50 flow split.
                If TargetPctFlowToSectionA(intDIndex) <> 50.0# Then
                    isDesignAsymmetric = True

                ElseIf NozzleOffsetM(intDIndex) > 0.0# Then
                    isDesignAsymmetric = True

                ElseIf LateralDiaM(intDIndex, 1) <> LateralDiaM(intDIndex, 2) Then
                    isDesignAsymmetric = True

                ElseIf HPipeLateralOffsetFromNozzleCLM(intDIndex, 1) <> _
                            HPipeLateralOffsetFromNozzleCLM(intDIndex, 2) Then

                    isDesignAsymmetric = True

                ElseIf LateralLengthM(intDIndex, 1) <> LateralLengthM(intDIndex, 2) Then
                    isDesignAsymmetric = True

                ElseIf PipeWallThkM(intDIndex, 1) <> PipeWallThkM(intDIndex, 2) Then
                    isDesignAsymmetric = True

                ElseIf OrificeThkM(intDIndex, 1) <> OrificeThkM(intDIndex, 2) Then
                    isDesignAsymmetric = True

                ElseIf intNumOfHolesOrSlots(intDIndex, 1) <> intNumOfHolesOrSlots(intDIndex, 2) Then
                    isDesignAsymmetric = True

                ElseIf HoleDiaM(intDIndex, 1) <> HoleDiaM(intDIndex, 2) Then
                    isDesignAsymmetric = True

                ElseIf Format(OrificeDiaM(intDIndex, 1), cFormat5Dec) <> Format(OrificeDiaM(intDIndex, 2), cFormat5Dec) Then
                    isDesignAsymmetric = True

                ElseIf isDowntubesThere(intDIndex, 1) Then
                    If Not isDowntubesThere(intDIndex, 2) Then
                        isDesignAsymmetric = True

                    ElseIf DowntubesDiaM(intDIndex, 1) <> DowntubesDiaM(intDIndex, 2) Then
                        isDesignAsymmetric = True

                    Else
                        ' The Exit Property calls return True at once and skip the saddling and
                        ' threading checks.
                        If isSplashBaffle(intDIndex, 1) Then
                            If Not isSplashBaffle(intDIndex, 2) Then
                                isDesignAsymmetric = True
                                Exit Property

                            ElseIf PipeToBaffleClearanceM(intDIndex, 1) <> PipeToBaffleClearanceM(intDIndex, 2) Then
                                isDesignAsymmetric = True
                                Exit Property
                            End If

                        ElseIf isSplashBaffle(intDIndex, 2) Then
                            isDesignAsymmetric = True
                            Exit Property
                        End If

                        If strSaddling(intDIndex, 1) <> strSaddling(intDIndex, 2) Then
                            isDesignAsymmetric = True

                        ElseIf isThreaded(intDIndex, 1) <> isThreaded(intDIndex, 2) Then
                            isDesignAsymmetric = True
                        End If
                    End If

                ElseIf isDowntubesThere(intDIndex, 2) Then
                    isDesignAsymmetric = True
                End If

            End If
        End Get

    End Property

    ''' <summary>
    ''' Height of the angled holes above the pipe bottom: radius * (1 - sin angle). For a 6 in
    ''' lateral at 30 degrees this is 3 * (1 - 0.5) = 1.5 in. Pipes whose holes are not angled
    ''' report 0.
    ''' </summary>
    Public ReadOnly Property AngledHolesElevationIn(ByVal intDIndex As Short) As Double
        Get

            If isDirectionAngled(intDIndex) Then
                AngledHolesElevationIn = LateralDiaIn(intDIndex) / 2.0 * (1.0 - Math.Sin(HoleSlotLowerAngleDeg(intDIndex) * _unitConverter.Pi / 180.0))
            Else
                AngledHolesElevationIn = 0.0
            End If

        End Get

    End Property

    ''' <summary>
    ''' OD in inches of the pipe on the first side of a size change. A plain nozzle uses the nozzle
    ''' size. A header or T pipe uses its own size when the change is placed after it, and the
    ''' lateral size otherwise or when the two diameters match. Other pipe types leave it at 0.
    ''' </summary>
    Public ReadOnly Property LinkedPipeOD1In(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Dim sngPipeOD1In As Double = 0.0

            Select Case strFeedPipeType(intDIndex)
                Case cPipeOrNozzle
                    sngPipeOD1In = PipeODIn(NozzleClosestNominalDiaIn(intDIndex))

                Case cHeader
                    If isHeaderAndLateralDiaEqual(intDIndex) Then
                        sngPipeOD1In = PipeODIn(LateralClosestNominalDiaIn(intDIndex, intSIndex))
                    Else
                        Select Case strLocationOfHeaderToLateralDia(intDIndex)
                            Case cLocationAfter
                                sngPipeOD1In = PipeODIn(HeaderClosestNominalDiaIn(intDIndex))
                            Case Else
                                sngPipeOD1In = PipeODIn(LateralClosestNominalDiaIn(intDIndex, intSIndex))
                        End Select
                    End If

                Case cTPipe
                    If isTPipeAndLateralDiaEqual(intDIndex, intSIndex) Then
                        sngPipeOD1In = PipeODIn(LateralClosestNominalDiaIn(intDIndex, intSIndex))
                    Else
                        Select Case strLocationOfTPipeToLateralDia(intDIndex, intSIndex)
                            Case cLocationAfter
                                sngPipeOD1In = PipeODIn(TPipeClosestNominalDiaIn(intDIndex))
                            Case Else
                                sngPipeOD1In = PipeODIn(LateralClosestNominalDiaIn(intDIndex, intSIndex))
                        End Select
                    End If

            End Select

            LinkedPipeOD1In = sngPipeOD1In

        End Get

    End Property

    ''' <summary>
    ''' OD of the lateral. PipeSegmentLgt1M and MaxPipeODLimitIn compare it with LinkedPipeOD1In.
    ''' </summary>
    Public ReadOnly Property LinkedPipeOD2In(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            LinkedPipeOD2In = PipeODIn(LateralClosestNominalDiaIn(intDIndex, intSIndex))
        End Get

    End Property

    ''' <summary>
    ''' Length of the first pipe segment before the lateral, in metres. It is 0 when the two linked
    ''' ODs match, meaning there is no size change. Otherwise it is built in inches per pipe type
    ''' and converted once at the end.
    ''' </summary>
    Public ReadOnly Property PipeSegmentLgt1M(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Dim sngLgt As Double
            Dim sngBranchLgt As Double
            Dim sngFlangeLgt As Double

            If LinkedPipeOD1In(intDIndex, intSIndex) = LinkedPipeOD2In(intDIndex, intSIndex) Then
                PipeSegmentLgt1M = 0
            Else
                Select Case strFeedPipeType(intDIndex)
                    Case cPipeOrNozzle
                        sngLgt = NozzleProjIn(intDIndex)
                        If isNozzleToLateralReducer(intDIndex) Then
                            ' A nozzle reducer adds a fixed 3 in plus the reducer's own length to
                            ' the nozzle projection.
                            sngLgt += 3.0
                            sngLgt += NozzleToLateralReducerLgtIn(intDIndex)
                        End If

                    Case cHeader
                        ' Header and T-pipe segments start from the standard tee branch dimension
                        ' of the header or T-pipe size.
                        sngLgt = StdTeeBranchDimensionIn(HeaderClosestNominalDiaIn(intDIndex))

                        If Not isHeaderAndLateralDiaEqual(intDIndex) Then
                            ' Extra branch pipe is needed only when there is no reducer and the
                            ' size change sits after the header. The branch length is then half
                            ' the OD + 2 + flange thickness - tee dimension, plus a quarter of the
                            ' nominal size for purchased fittings. With a half OD of 4 in, a 1 in
                            ' flange and a 7 in tee (8 in size), not purchased, this gives 0, and
                            ' the floor below also gives 4 + 3 - 7 = 0.
                            If Not isHeaderToLateralReducer(intDIndex) And _
                                    strLocationOfHeaderToLateralDia(intDIndex) = cLocationAfter Then

                                sngBranchLgt = 0.5 * PipeODIn(HeaderClosestNominalDiaIn(intDIndex))

                                If isPurchasedFittings(intDIndex) Then
                                    sngBranchLgt += HeaderClosestNominalDiaIn(intDIndex) * 0.25
                                End If

                                sngBranchLgt = sngBranchLgt + 2.0 + FlangeThkIn(HeaderClosestNominalDiaIn(intDIndex)) - StdTeeBranchDimensionIn(HeaderClosestNominalDiaIn(intDIndex))
                                sngFlangeLgt = 0.0
                                ' For purchased fittings a positive branch must reach at least
                                ' flange thickness + 1 and never less than 3 in.
                                If isPurchasedFittings(intDIndex) AndAlso sngBranchLgt > 0.0 Then
                                    sngFlangeLgt = FlangeThkIn(HeaderClosestNominalDiaIn(intDIndex)) + 1.0
                                    If sngFlangeLgt < 3 Then sngFlangeLgt = 3.0
                                End If
                                If sngBranchLgt < sngFlangeLgt Then sngBranchLgt = sngFlangeLgt
                                ' A second floor, half the OD + 3 - tee dimension, applies whether
                                ' or not fittings are purchased.
                                sngFlangeLgt = 0.5 * PipeODIn(HeaderClosestNominalDiaIn(intDIndex)) + 3.0 - StdTeeBranchDimensionIn(HeaderClosestNominalDiaIn(intDIndex))
                                If sngBranchLgt < sngFlangeLgt Then sngBranchLgt = sngFlangeLgt
                            End If

                            sngBranchLgt += HeaderToLateralReducerLgtIn(intDIndex)

                            ' The tee dimension plus the branch is doubled, which counts both
                            ' branches of the header.
                            sngLgt = 2.0 * (sngLgt + sngBranchLgt)

                        End If

                    Case cTPipe
                        ' Same rules as the header case, but using the T-pipe size and the
                        ' per-side reducer and location.
                        sngLgt = StdTeeBranchDimensionIn(TPipeClosestNominalDiaIn(intDIndex))

                        If Not isTPipeAndLateralDiaEqual(intDIndex, intSIndex) Then
                            If Not isTPipeToLateralReducer(intDIndex, intSIndex) And _
                                    strLocationOfTPipeToLateralDia(intDIndex, intSIndex) = cLocationAfter Then

                                sngBranchLgt = 0.5 * PipeODIn(TPipeClosestNominalDiaIn(intDIndex))

                                If isPurchasedFittings(intDIndex) Then
                                    sngBranchLgt += TPipeClosestNominalDiaIn(intDIndex) * 0.25
                                End If

                                sngBranchLgt = sngBranchLgt + 2.0 + FlangeThkIn(TPipeClosestNominalDiaIn(intDIndex)) - StdTeeBranchDimensionIn(TPipeClosestNominalDiaIn(intDIndex))
                                sngFlangeLgt = 0.0
                                If isPurchasedFittings(intDIndex) AndAlso sngBranchLgt > 0.0 Then
                                    sngFlangeLgt = FlangeThkIn(TPipeClosestNominalDiaIn(intDIndex)) + 1.0
                                    If sngFlangeLgt < 3 Then sngFlangeLgt = 3.0
                                End If
                                If sngBranchLgt < sngFlangeLgt Then sngBranchLgt = sngFlangeLgt
                                sngFlangeLgt = 0.5 * PipeODIn(TPipeClosestNominalDiaIn(intDIndex)) + 3.0 - StdTeeBranchDimensionIn(TPipeClosestNominalDiaIn(intDIndex))
                                If sngBranchLgt < sngFlangeLgt Then sngBranchLgt = sngFlangeLgt
                            End If

                            sngBranchLgt += TPipeToLateralReducerLgtIn(intDIndex, intSIndex)

                            sngLgt = 2.0 * (sngLgt + sngBranchLgt)

                        End If
                End Select
                ' Multiplying by MtoInCFac turns the inch total into metres.
                PipeSegmentLgt1M = sngLgt * _unitConverter.MtoInCFac

            End If

        End Get

    End Property

    ''' <summary>
    ''' Clearance converted from inches to metres and then into the display length unit.
    ''' </summary>
    Public ReadOnly Property PipeToTroughWallClearance(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            PipeToTroughWallClearance = PipeToTroughWallClearanceIn(intDIndex, intSIndex) _
                    * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
        End Get

    End Property

    ''' <summary>
    ''' Widest object beside the pipe in inches. Where flange information matters this is the flange
    ''' OD limit. Otherwise it is the larger of the two linked pipe ODs.
    ''' </summary>
    Public ReadOnly Property MaxPipeODLimitIn(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            If isFlangeInfoRelevant(intDIndex) Then
                MaxPipeODLimitIn = MaxFlangeODLimitIn(intDIndex, intSIndex)
            Else
                MaxPipeODLimitIn = LinkedPipeOD1In(intDIndex, intSIndex)
                If MaxPipeODLimitIn < LinkedPipeOD2In(intDIndex, intSIndex) Then
                    MaxPipeODLimitIn = LinkedPipeOD2In(intDIndex, intSIndex)
                End If
            End If
        End Get

    End Property

    ''' <summary>
    ''' Starts from the lateral's flange OD. For mounts that are not external, the nozzle flange is
    ''' also considered and wins if it is larger.
    ''' </summary>
    Public ReadOnly Property MaxFlangeODLimitIn(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get

            MaxFlangeODLimitIn = FlangeODIn(intDIndex, _
                    LateralClosestNominalDiaIn(intDIndex, intSIndex))

            If Not isMountExternal(intDIndex) And _
                    FlangeODIn(intDIndex, NozzleClosestNominalDiaIn(intDIndex)) > MaxFlangeODLimitIn Then

                MaxFlangeODLimitIn = FlangeODIn(intDIndex, NozzleClosestNominalDiaIn(intDIndex))
            End If

        End Get

    End Property

    ''' <summary>
    ''' Gap on each side between the pipe (or flange) and the trough wall: half of trough width
    ''' minus the largest OD. For example, a 24 in trough and a 10 in OD give 7 in. The gap is
    ''' clamped to 0 when the pipe is wider than the trough.
    ''' </summary>
    Public ReadOnly Property PipeToTroughWallClearanceIn(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            PipeToTroughWallClearanceIn = 0.5 * (TroughWidthM(intDIndex, intSIndex) / _unitConverter.MtoInCFac _
                    - MaxPipeODLimitIn(intDIndex, intSIndex))
            If PipeToTroughWallClearanceIn < 0.0 Then
                PipeToTroughWallClearanceIn = 0.0
            End If
        End Get

    End Property

    ''' <summary>
    ''' Elevation where the vertical trough wall ends and the angled section begins: trough height
    ''' minus wall height.
    ''' </summary>
    Public ReadOnly Property TopOfAngledSectionElevationM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            TopOfAngledSectionElevationM = TroughHeightM(intDIndex, intSIndex) _
                    - TroughWallHeightM(intDIndex, intSIndex)

        End Get

    End Property

    ''' <summary>
    ''' Slope of the angled trough side. The rise runs from the top of the angled section down past
    ''' the false-bottom clearance and sump depth. The run is half the difference between top and
    ''' bottom widths. Equal widths make the divisor zero; Double division then gives infinity, so
    ''' Atan returns pi/2 for a positive rise.
    ''' </summary>
    Public ReadOnly Property BendAngleFromHorizRad(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            BendAngleFromHorizRad = Math.Atan((TroughHeightM(intDIndex, intSIndex) _
                    - TroughWallHeightM(intDIndex, intSIndex) _
                    - FalseDCVerticalClearanceM(intDIndex, intSIndex) _
                    - TroughSumpDepthM(intDIndex, intSIndex)) _
                    / (0.5 * (TroughWidthM(intDIndex, intSIndex) - TroughBtmWidthM(intDIndex, intSIndex))))
        End Get
    End Property

    ''' <summary>
    ''' Classifies where the spray's high point lands against the trough and returns one of the
    ''' c-prefixed result codes. The high point is checked against the top of the angled section
    ''' first, and the target height against the false-bottom baffle or sump after that.
    ''' </summary>
    Public Function strImpactWall(ByVal intDIndex As Short, ByVal intSIndex As Short) As String

        Dim sngTarget As Double
        Dim sngHighY2 As Double
        Dim sngTopTransitionElev As Double
        Dim sngSumpDepth As Double

        ' Each value is rounded to five decimals through Format and converted back to Double by
        ' implicit conversion. This lets the equality test below match heights that differ only by
        ' rounding.
        sngHighY2 = Format(YHigh2M(intDIndex, intSIndex), cFormat5Dec)
        sngTarget = Format(YHigh4M(intDIndex, intSIndex), cFormat5Dec)
        sngTopTransitionElev = Format(TopOfAngledSectionElevationM(intDIndex, intSIndex), cFormat5Dec)
        sngSumpDepth = Format(TroughSumpDepthM(intDIndex, intSIndex), cFormat5Dec)

        ' A high point above the transition means it stays in the nozzle region. Exactly at the
        ' transition, the result depends on whether the flash device is a demister.
        If sngHighY2 > sngTopTransitionElev Then
            strImpactWall = cHighPointInNozzle
            Exit Function
        ElseIf sngHighY2 = sngTopTransitionElev Then
            If strFlashDevice(intDIndex) = cDemister Then
                strImpactWall = cHighPointOnTransition
            Else
                strImpactWall = cHighPointSlightlyBelowTransition
            End If
            Exit Function
        End If

        Dim sngZ As Double
        ' Z is the target height above the false-bottom clearance, or above the sump depth when a
        ' demister is fitted.
        sngZ = sngTarget - FalseDCVerticalClearanceM(intDIndex, intSIndex)

        If strFlashDevice(intDIndex) = cDemister Then
            sngZ = sngTarget - sngSumpDepth
        End If

        If sngZ > 0.0 Then
            If strFlashDevice(intDIndex) = cDemister Then
                strImpactWall = cHigherZThanSump
            Else
                strImpactWall = cHigherZThanFDCBaffle
            End If

        ElseIf sngTarget <= 0 Then
            If strFlashDevice(intDIndex) = cSplashBaffle Then
                strImpactWall = cSplashZBelowBtm
            ElseIf strFlashDevice(intDIndex) = cDemister Then
                strImpactWall = cDemisterZBelowSump
            Else
                strImpactWall = cZBelowBtm
            End If

        Else
            ' Reaching here with a demister means Z <= 0, so the target is at or below the sump
            ' depth. A target strictly below it is OK, and SumpNotOK is returned only when the two
            ' are equal after rounding.
            If strFlashDevice(intDIndex) = cDemister Then
                If sngTarget < sngSumpDepth Then
                    strImpactWall = cSumpOK
                Else
                    strImpactWall = cSumpNotOK
                End If
            Else
                strImpactWall = cFDCBaffleNotOK
            End If
        End If

    End Function

#End Region

End Class
End Namespace
