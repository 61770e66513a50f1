Option Strict Off
Option Explicit On
Namespace QualaNex
Partial Public Class FeedPipe
#Region " Other Properties" 'Properties not stored in _pipes()
    '****************************** Property  ***************************
    '*  Name:FeedPipe.LengthOfTPipeSectionAtHeaderDiaForDPCalcIn
    '*  Purpose: return the straight length of the T Pipe near the
    '*           point where it meets the header for the beginning
    '*           of the  program
    '*           ( less use of references )
    '*  Output:  Straight Pipe Length in Inches
    '*  Date:    APR 07
    '********************************************************************
    Public ReadOnly Property LengthOfTPipeSectionAtHeaderDiaForDPCalcIn(ByVal intDIndex As Short) As Double   ' DP ONLY
        Get
            ' Returns 0 when the tee pipe and header dias are equal or the header-to-lateral
            ' location is not IR. For an MA transition the result is the straight piece plus the
            ' previous-transition length for the same header size. For any other method both parts
            ' are 0, so the total is 0.
            Dim dHdrDia As Double
            Dim dPipeLgt As Double
            Dim dPipeODRad As Double
            Dim dMinLgt1 As Double
            Dim dMinLgt As Double  ' NOTE: This is dimension to the end - not where it enters the header
            dHdrDia = HeaderClosestNominalDiaIn(intDIndex)

            If isHeaderAndTPipeDiaEqual(intDIndex) Or _
               strLocationOfHeaderToLateralDia(intDIndex) <> "IR" Then ' Lateral to the inside of the main Header
                LengthOfTPipeSectionAtHeaderDiaForDPCalcIn = 0
                GoTo lTheEnd
            End If

            dPipeODRad = PipeODIn(dHdrDia) / 2
            dMinLgt = dPipeODRad + 3 - dHdrDia

            dMinLgt = 2 + FlangeThkIn(dHdrDia) - StdTeeBranchDimensionIn(dHdrDia)
            dMinLgt1 = 0

            If strTransMethodOfHeaderToTPipe(intDIndex) = "MA" Then

                ' Without purchased fittings dPipeLgt stays at its default of 0, so the piece is
                ' just dMinLgt.
                If isPurchasedFittings(intDIndex) = True Then
                    dPipeLgt = dPipeODRad + (dHdrDia / 4) ' Gives an allowance of a Manual End Bend on the Pipe Bend
                End If
                dPipeLgt = dPipeLgt + dMinLgt

                ' The plate floor applies only when half the OD, a quarter of the nominal dia, 2
                ' in. and the flange thickness together exceed the nominal dia. It is the flange
                ' thickness + 1, never less than 3: a flange of 1.5 gives 2.5, which is raised to
                ' 3.
                If isPurchasedFittings(intDIndex) = True Then ' min peice cut from flat plate
                    If (PipeODIn(dHdrDia) / 2) + (dHdrDia / 4) + 2 + FlangeThkIn(dHdrDia) > dHdrDia Then
                        dMinLgt1 = FlangeThkIn(dHdrDia) + 1
                        If dMinLgt1 < 3 Then dMinLgt1 = 3
                    End If
                End If
                ' Both floors are applied, so the result is the largest of the computed length,
                ' the plate piece and dMinLgt.
                If dPipeLgt < dMinLgt1 Then dPipeLgt = dMinLgt1
                If dPipeLgt < dMinLgt Then dPipeLgt = dMinLgt

                LengthOfTPipeSectionAtHeaderDiaForDPCalcIn = dPipeLgt

            Else
                LengthOfTPipeSectionAtHeaderDiaForDPCalcIn = 0
            End If
            ' if there is an end section then add it
            LengthOfTPipeSectionAtHeaderDiaForDPCalcIn = LengthOfTPipeSectionAtHeaderDiaForDPCalcIn + LengthOfTransitionPrevForDPCalcIn(intDIndex, HeaderClosestNominalDiaIn(intDIndex), strTransMethodOfHeaderToTPipe(intDIndex))

' The GoTo jumps here and skips the transition length, so an equal diameter or another location
' returns exactly 0.
lTheEnd:
        End Get
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.LengthOfTPipeSectionAtLateralDiaForDPCalcIn
    '*  Purpose: return the straight length of the T Pipe near the
    '*           lateral pipe for DP calculation
    '*           ( less use of references )
    '*  Output:  Straight Pipe Length in Inches
    '*  Date:    APR 07
    '********************************************************************
    Public ReadOnly Property LengthOfTPipeSectionAtLateralDiaForDPCalcIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double   ' DP ONLY
        Get
            ' Same rules as the header-side length, applied to the lateral nominal dia of this
            ' split. Returns 0 when the tee pipe and lateral dias are equal or the tee-to-lateral
            ' location is not IR.
            Dim dLateralDia As Double
            Dim dPipeLgt As Double
            Dim dPipeODRad As Double
            Dim dMinLgt1 As Double
            Dim dMinLgt As Double  ' NOTE: This is dimension to the end - not where it enters the header
            dLateralDia = LateralClosestNominalDiaIn(intDIndex, intSplitIndex)

            If isTPipeAndLateralDiaEqual(intDIndex, intSplitIndex) Or _
                strLocationOfTPipeToLateralDia(intDIndex, intSplitIndex) <> "IR" Then ' Lateral to the inside of the main Vertical Tpipe
                LengthOfTPipeSectionAtLateralDiaForDPCalcIn = 0
                GoTo lTheEnd
            End If
            dPipeODRad = PipeODIn(dLateralDia) / 2
            dMinLgt = dPipeODRad + 3 - dLateralDia

            dMinLgt = 2 + FlangeThkIn(dLateralDia) - StdTeeBranchDimensionIn(dLateralDia)
            dMinLgt1 = 0

            ' TO counts here as well as MA. The next-transition length added at the end also
            ' counts only MA and TO, so any other method gives 0 overall.
            If strTransMethodOfTPipeToLateral(intDIndex, intSplitIndex) = "MA" _
                Or strTransMethodOfTPipeToLateral(intDIndex, intSplitIndex) = "TO" Then
                If isPurchasedFittings(intDIndex) = True Then
                    dPipeLgt = dPipeODRad + (dLateralDia / 4) ' Gives an allowance of a Manual End Bend on the Pipe Bend
                End If
                dPipeLgt = dPipeLgt + dMinLgt

                If isPurchasedFittings(intDIndex) = True Then ' min peice cut from flat plate
                    If (PipeODIn(dLateralDia) / 2) + (dLateralDia / 4) + 2 + FlangeThkIn(dLateralDia) > dLateralDia Then
                        dMinLgt1 = FlangeThkIn(dLateralDia) + 1
                        If dMinLgt1 < 3 Then dMinLgt1 = 3
                    End If
                End If
                If dPipeLgt < dMinLgt1 Then dPipeLgt = dMinLgt1
                If dPipeLgt < dMinLgt Then dPipeLgt = dMinLgt

                LengthOfTPipeSectionAtLateralDiaForDPCalcIn = dPipeLgt
            Else
                LengthOfTPipeSectionAtLateralDiaForDPCalcIn = 0
            End If
            '  if there is End Section add it
            LengthOfTPipeSectionAtLateralDiaForDPCalcIn = LengthOfTPipeSectionAtLateralDiaForDPCalcIn + LengthOfTransitionNextForDPCalcIn(intDIndex, LateralClosestNominalDiaIn(intDIndex, intSplitIndex), strTransMethodOfTPipeToLateral(intDIndex, intSplitIndex))

lTheEnd:
        End Get
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.LengthOfLateralSectionAtTPipeDiaForDPCalcIn
    '*  Date:    APR 07
    '********************************************************************
    Public ReadOnly Property LengthOfLateralSectionAtTPipeDiaForDPCalcIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double   ' DP ONLY
        Get
            ' Sized on the tee pipe nominal dia. Returns 0 when the tee pipe and lateral dias are
            ' equal or the header-to-lateral location is not OB.
            Dim dTPipeDia As Double
            Dim dPipeLgt As Double
            Dim dPipeODRad As Double
            Dim dMinLgt1 As Double
            Dim dMinLgt As Double  ' NOTE: This is dimension to the end - not where it enters the header
            dTPipeDia = TPipeClosestNominalDiaIn(intDIndex)

            If isTPipeAndLateralDiaEqual(intDIndex, intSplitIndex) Or _
                strLocationOfHeaderToLateralDia(intDIndex) <> "OB" Then ' if Lateral centerline is at outside of main Header
                LengthOfLateralSectionAtTPipeDiaForDPCalcIn = 0
                GoTo lTheEnd
            End If

            dPipeODRad = PipeODIn(dTPipeDia) / 2
            dMinLgt = dPipeODRad + 3 - dTPipeDia
            dMinLgt = 2 + FlangeThkIn(dTPipeDia) - StdTeeBranchDimensionIn(dTPipeDia)
            dMinLgt1 = 0

            ' Only MA counts on this side, and the previous-transition length added at the end is
            ' also 0 for other methods.
            If strTransMethodOfTPipeToLateral(intDIndex, intSplitIndex) = "MA" Then
                If isPurchasedFittings(intDIndex) = True Then
                    dPipeLgt = dPipeODRad + (dTPipeDia / 4) ' Gives an allowance of a Manual End Bend on the Pipe Bend
                End If
                dPipeLgt = dPipeLgt + dMinLgt

                If isPurchasedFittings(intDIndex) = True Then ' min peice cut from flat plate
                    If (PipeODIn(dTPipeDia) / 2) + (dTPipeDia / 4) + 2 + FlangeThkIn(dTPipeDia) > dTPipeDia Then
                        dMinLgt1 = FlangeThkIn(dTPipeDia) + 1
                        If dMinLgt1 < 3 Then dMinLgt1 = 3
                    End If
                End If
                If dPipeLgt < dMinLgt1 Then dPipeLgt = dMinLgt1
                If dPipeLgt < dMinLgt Then dPipeLgt = dMinLgt

                LengthOfLateralSectionAtTPipeDiaForDPCalcIn = dPipeLgt
            Else
                LengthOfLateralSectionAtTPipeDiaForDPCalcIn = 0
            End If
            '  if there is End Section add it
            LengthOfLateralSectionAtTPipeDiaForDPCalcIn = LengthOfLateralSectionAtTPipeDiaForDPCalcIn + LengthOfTransitionPrevForDPCalcIn(intDIndex, TPipeClosestNominalDiaIn(intDIndex), strTransMethodOfTPipeToLateral(intDIndex, intSplitIndex))


lTheEnd:
        End Get
    End Property

    ''' <summary>
    ''' Straight piece at a transition from the previous diameter. It is 0 unless the method is MA.
    ''' </summary>
    Public ReadOnly Property LengthOfTransitionPrevForDPCalcIn(ByVal intDIndex As Short, ByVal mPrevDiaIn As Double, ByVal strTransMethod As String) As Double ' DP ONLY
        Get
            Dim mPipeODRad As Double
            Dim mMinLgt1 As Double
            Dim mMinLgt As Double  ' NOTE: This is dimension to the end - not where it enters the header
            mPipeODRad = PipeODIn(mPrevDiaIn) / 2
            mMinLgt = mPipeODRad + 3 - mPrevDiaIn

            mMinLgt = 2 + FlangeThkIn(mPrevDiaIn) - StdTeeBranchDimensionIn(mPrevDiaIn)
            mMinLgt1 = 0

            If strTransMethod = "MA" Then

                If isPurchasedFittings(intDIndex) = True Then
                    ' From here mPipeODRad holds the running length. Unlike the section lengths
                    ' above, the OD radius is always included, with or without purchased fittings.
                    mPipeODRad = mPipeODRad + (mPrevDiaIn / 4) ' Gives an allowance of a Manual End Bend on the Pipe Bend
                End If
                mPipeODRad = mPipeODRad + mMinLgt

                If isPurchasedFittings(intDIndex) = True Then ' min peice cut from flat plate
                    If (PipeODIn(mPrevDiaIn) / 2) + (mPrevDiaIn / 4) + 2 + FlangeThkIn(mPrevDiaIn) > mPrevDiaIn Then
                        mMinLgt1 = FlangeThkIn(mPrevDiaIn) + 1
                        If mMinLgt1 < 3 Then mMinLgt1 = 3
                    End If
                End If
                If mPipeODRad < mMinLgt1 Then mPipeODRad = mMinLgt1
                If mPipeODRad < mMinLgt Then mPipeODRad = mMinLgt

                LengthOfTransitionPrevForDPCalcIn = mPipeODRad

            Else
                LengthOfTransitionPrevForDPCalcIn = 0
            End If


        End Get
    End Property

    ''' <summary>
    ''' Straight piece at a transition to the next diameter. It is 0 unless the method is MA or TO.
    ''' </summary>
    Public ReadOnly Property LengthOfTransitionNextForDPCalcIn(ByVal intDIndex As Short, ByVal mNextDiaIn As Double, ByVal strTransMethod As String) As Double ' DP ONLY
        Get
            Dim mPipeODRad As Double
            Dim mMinLgt As Double  ' NOTE: This is dimension to the end - not where it enters the header
            If strTransMethod = "MA" Or strTransMethod = "TO" Then
                mPipeODRad = PipeODIn(mNextDiaIn) / 2
                If isPurchasedFittings(intDIndex) = True Then
                    mPipeODRad = mPipeODRad + (mNextDiaIn / 4) ' Gives an allowance of a Manual End Bend on the Pipe Bend
                End If
                ' Example: with purchased fittings, an OD radius of 2.25 and a nominal dia of 4
                ' give 3.25. Adding 2, a flange thickness of 1 and less a branch dimension of 4
                ' gives 2.25, which the 3 in. plate floor below raises to 3.
                mPipeODRad = mPipeODRad + 2 + FlangeThkIn(mNextDiaIn) - StdTeeBranchDimensionIn(mNextDiaIn)

                ' The floor depends on the fittings. Purchased fittings always use the plate piece
                ' (flange thickness + 1, at least 3), with no size test. Otherwise the floor is
                ' half the OD + 3 less the tee branch dimension.
                If isPurchasedFittings(intDIndex) = True Then
                    mMinLgt = FlangeThkIn(mNextDiaIn) + 1  ' min peice cut from flat plate
                    If mMinLgt < 3 Then mMinLgt = 3
                Else
                    mMinLgt = PipeODIn(mNextDiaIn) / 2 + 3 - StdTeeBranchDimensionIn(mNextDiaIn)
                End If
                If mPipeODRad < mMinLgt Then mPipeODRad = mMinLgt

                LengthOfTransitionNextForDPCalcIn = mPipeODRad
            Else
                LengthOfTransitionNextForDPCalcIn = 0

            End If
        End Get
    End Property

    '****************************** Property  ***************************
    '*  Name:FeedPipe.EstimatedVerticalPipeLgtIn
    '*  Date: OCT 07 ' AUG 05
    '********************************************************************
    Public ReadOnly Property EstimatedVerticalPipeLgtIn(ByVal intDIndex As Short) As Double ' for end of Lateral entering Bolted Vertical Pipe
        Get
            ' Only VP pipes have a vertical run; other types return 0. The nozzle-to-bottom
            ' distance is converted from metres to inches before the minimum is subtracted. The
            ' result is not clamped, so it is negative when that distance is below the minimum.
            If strFeedPipeType(intDIndex, False) = "VP" Then
                EstimatedVerticalPipeLgtIn = FinalNozzleCLToPipeBtmM(intDIndex) _
                * _unitConverter.MtoInCFac - MinDistNozzleToPipeBtmIn(intDIndex)
            Else
                EstimatedVerticalPipeLgtIn = 0
            End If
        End Get
    End Property



    '****************************** Property  ***************************
    '*  Name:FeedPipe.MinDistNozzleToPipeBtmIn
    '*  Date:    APR 05
    '********************************************************************
    Public ReadOnly Property MinDistNozzleToPipeBtmIn(ByVal intDIndex As Short) As Double
        Get
            ' Purchased fittings use the elbow radius; otherwise the lateral nominal dia of split
            ' 0 is used.
            If isPurchasedFittings(intDIndex) Then
                MinDistNozzleToPipeBtmIn = ElbowRadiusIn(intDIndex)
            Else
                MinDistNozzleToPipeBtmIn = LateralClosestNominalDiaIn(intDIndex, 0)
            End If
            ' For an internal mount with differing nozzle and lateral dias and an SO or EB
            ' transition, half the dia difference is added. For example, nozzle 8 and lateral 6
            ' add 1 in.
            If isMountExternal(intDIndex) = False And isNozzleAndLateralDiaEqual(intDIndex) = False Then
                If strTransitionMethodToLateral(intDIndex, 0) = "SO" Or strTransitionMethodToLateral(intDIndex, 0) = "EB" Then 'the pipe ditches out of the vessel
                    MinDistNozzleToPipeBtmIn = MinDistNozzleToPipeBtmIn + (NozzleDiaIn(intDIndex) - LateralDiaIn(intDIndex, 0)) / 2
                End If
            End If
        End Get
    End Property

    '****************************** Property  ***************************
    '*  Name:FeedPipe.ElbowBtmElevationIn()
    '*  Purpose:   relative to the vessel Zero elevation
    '*  Date:    MArch 05
    '********************************************************************
    Public ReadOnly Property ElbowBtmElevationIn(ByVal intDIndex As Short) As Double ' for end of Lateral entering Bolted Vertical Pipe
        Get
            ' For a VP the minimum cancels out, giving FinalNozzleCLToPipeBtmM in inches. For
            ' other types this is just MinDistNozzleToPipeBtmIn.
            ElbowBtmElevationIn = EstimatedVerticalPipeLgtIn(intDIndex) + MinDistNozzleToPipeBtmIn(intDIndex)
        End Get
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.PipeBtmElevationIn()
    '*  Purpose:   relative to the top of the nozzle
    '*             On a VP the lateral Split is always index 0 so we default to zero
    '*  Date:    MArch 05
    '********************************************************************
    Public ReadOnly Property PipeBtmElevationIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double ' for end on a VP
        Get
            ' deD1 starts at 0, so a type other than VP, VL, HL or HT gives just the negated
            ' AngledHolesElevationIn. VP, VL and HL always use split 0; only HT uses
            ' intSplitIndex.
            Dim deD1 As Double
            Select Case strFeedPipeType(intDIndex, False)
                Case "VP", "VL" ' End of Hortizontal Lateral entering Bolted Vertical Pipe
                    If isMountExternal(intDIndex) = True Or isNozzleAndLateralDiaEqual(intDIndex) = True Then
                        deD1 = LateralDiaIn(intDIndex, 0) / 2
                    Else
                        If isLateralEccentricMethod(intDIndex, 0) = True Then
                            deD1 = NozzleDiaIn(intDIndex) / 2
                        Else
                            deD1 = LateralDiaIn(intDIndex, 0) / 2
                        End If
                    End If

                Case "HL"
                    If isNozzleToHeaderEccentricMethod(intDIndex) = True And _
                            isLateralEccentricMethod(intDIndex, 0) = True Then
                        deD1 = NozzleDiaIn(intDIndex) / 2
                    ElseIf isNozzleToHeaderEccentricMethod(intDIndex) = True Then
                        ' Example: nozzle 8, header 6 and lateral 4, with only the header
                        ' eccentric, give (8 - 6 + 4) / 2 = 3.
                        deD1 = (NozzleDiaIn(intDIndex) - HeaderDiaIn(intDIndex) + LateralDiaIn(intDIndex, 0)) / 2
                    ElseIf isLateralEccentricMethod(intDIndex, 0) = True Then
                        deD1 = (NozzleDiaIn(intDIndex) - HeaderDiaIn(intDIndex)) / 2
                    Else
                        deD1 = LateralDiaIn(intDIndex, 0) / 2
                    End If

                Case "HT"
                    If isNozzleToHeaderEccentricMethod(intDIndex) = True And _
                            isTpipeEccentricMethod(intDIndex) = True And _
                        isLateralEccentricMethod(intDIndex, intSplitIndex) = True Then
                        deD1 = NozzleDiaIn(intDIndex) / 2
                    ElseIf isNozzleToHeaderEccentricMethod(intDIndex) = True Then
                        If isTpipeEccentricMethod(intDIndex) = True Then
                            deD1 = (NozzleDiaIn(intDIndex) - TPipeDiaIn(intDIndex) + LateralDiaIn(intDIndex, intSplitIndex)) / 2
                        ElseIf isLateralEccentricMethod(intDIndex, intSplitIndex) = True Then
                            deD1 = (NozzleDiaIn(intDIndex) - HeaderDiaIn(intDIndex) + TPipeDiaIn(intDIndex)) / 2
                        Else
                            deD1 = (NozzleDiaIn(intDIndex) - HeaderDiaIn(intDIndex) + LateralDiaIn(intDIndex, intSplitIndex)) / 2
                        End If
                    ElseIf isTpipeEccentricMethod(intDIndex) = True Then
                        If isLateralEccentricMethod(intDIndex, intSplitIndex) = True Then
                            deD1 = (NozzleDiaIn(intDIndex) - HeaderDiaIn(intDIndex)) / 2
                        Else
                            ' Example: nozzle 10, header 8, tee pipe 6 and lateral 4, with only
                            ' the tee pipe eccentric, give (10 - 8 + 6 - 4) / 2 = 2.
                            deD1 = (NozzleDiaIn(intDIndex) - HeaderDiaIn(intDIndex) + TPipeDiaIn(intDIndex) - LateralDiaIn(intDIndex, intSplitIndex)) / 2
                        End If
                    ElseIf isLateralEccentricMethod(intDIndex, intSplitIndex) = True Then
                        deD1 = (NozzleDiaIn(intDIndex) - TPipeDiaIn(intDIndex)) / 2
                    Else
                        deD1 = LateralDiaIn(intDIndex, intSplitIndex) / 2
                    End If

            End Select

            ' AngledHolesElevationIn is subtracted last, after the diameter offset, for every
            ' type.
            PipeBtmElevationIn = deD1 - AngledHolesElevationIn(intDIndex)

        End Get
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.LengthOfHeaderSectionAtLateralDiaIn
    '*  Purpose: length of Header Section adjacent Lateral diameters
    '*           different that the Lateral
    '*  Date: FEB 06
    '********************************************************************
    Public ReadOnly Property LengthOfHeaderSectionAtLateralDiaIn(ByVal intDIndex As Short) As Double ' for straight section of Header Pipe next to Lateral between tees
        Get
            Dim deD1 As Double
            ' The DP length is taken before the check but is used only when the dias differ and
            ' the header-to-lateral location is CL. The lateral nominal dia is then added to it.
            deD1 = LengthOfHeaderSectionAtLateralDiaForDPCalcIn(intDIndex)

            If isHeaderAndLateralDiaEqual(intDIndex) Or strLocationOfHeaderToLateralDia(intDIndex) <> "CL" Then
                LengthOfHeaderSectionAtLateralDiaIn = 0
            Else
                LengthOfHeaderSectionAtLateralDiaIn = deD1 + LateralClosestNominalDiaIn(intDIndex, 0)
            End If
        End Get

    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.LengthOfTPipeSectionAtHeaderDiaIn
    '*  Purpose: length of Header Section adjacent Lateral diameters
    '*           different that the Lateral
    '********************************************************************
    Public ReadOnly Property LengthOfTPipeSectionAtHeaderDiaIn(ByVal intDIndex As Short) As Double ' for straight secion of Vertical TPpe next to Header
        Get
            Dim deD1 As Double

            ' Used only when the dias differ and the header-to-tee-pipe location is CL; the header
            ' nominal dia is added.
            deD1 = LengthOfTPipeSectionAtHeaderDiaForDPCalcIn(intDIndex)

            If isHeaderAndTPipeDiaEqual(intDIndex) Or strLocationOfHeaderToTPipeDia(intDIndex) <> "CL" Then
                LengthOfTPipeSectionAtHeaderDiaIn = 0
            Else
                LengthOfTPipeSectionAtHeaderDiaIn = deD1 + HeaderClosestNominalDiaIn(intDIndex)
            End If
        End Get

    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.LengthOfHeaderSectionAtTPipeDiaIn
    '*  Date: APR 07
    '********************************************************************
    Public ReadOnly Property LengthOfHeaderSectionAtTPipeDiaIn(ByVal intDIndex As Short) As Double ' for straight section of Header Pipe next to VTPipe between tees
        Get
            Dim deD1 As Double
            ' Used only when the dias differ and the header-to-tee-pipe location is SO; the tee
            ' pipe nominal dia is added.
            deD1 = LengthOfHeaderSectionAtTPipeDiaForDPCalcIn(intDIndex)

            If isHeaderAndTPipeDiaEqual(intDIndex) Or strLocationOfHeaderToTPipeDia(intDIndex) <> "SO" Then ' if Tpipe is to the outside of Header
                LengthOfHeaderSectionAtTPipeDiaIn = 0
            Else
                LengthOfHeaderSectionAtTPipeDiaIn = deD1 + TPipeClosestNominalDiaIn(intDIndex)
            End If
        End Get


    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.LengthOfLateralSectionAtHeaderDiaIn
    '*  Purpose: Tee section of Lateral between Lateral and Header Main pipe
    '*  Date: FEB 06
    '********************************************************************
    Public ReadOnly Property LengthOfLateralSectionAtHeaderDiaIn(ByVal intDIndex As Short) As Double ' for straight section of Lateral pipe next to Header between tees
        Get

            Dim deD1 As Double
            ' Used only when the dias differ and the header-to-lateral location is OB; the header
            ' nominal dia is added.
            deD1 = LengthOfLateralSectionAtHeaderDiaForDPCalcIn(intDIndex)

            If isHeaderAndLateralDiaEqual(intDIndex) Or strLocationOfHeaderToLateralDia(intDIndex) <> "OB" Then ' if Lateral Center line is to the inside of Header
                LengthOfLateralSectionAtHeaderDiaIn = 0
            Else
                LengthOfLateralSectionAtHeaderDiaIn = deD1 + HeaderClosestNominalDiaIn(intDIndex)
            End If
        End Get

    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.LengthOfLateralSectionAtTPipeDiaIn
    '*  Purpose: the straight pipe section of a Lateral on a Vertical
    '*           Tpipe connected to the TPipe
    '*  Date: FEB 06
    '********************************************************************
    Public ReadOnly Property LengthOfLateralSectionAtTPipeDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double ' for straight section of Lateral pipe next to Jog between tees
        Get
            Dim deD1 As Double
            ' Used only when the dias differ and the tee-to-lateral location is OB; the tee pipe
            ' nominal dia is added.
            deD1 = LengthOfLateralSectionAtTPipeDiaForDPCalcIn(intDIndex, intSplitIndex)

            If isTPipeAndLateralDiaEqual(intDIndex, intSplitIndex) Or strLocationOfTPipeToLateralDia(intDIndex, intSplitIndex) <> "OB" Then ' if Lateral Center line is to the inside of VTPipe
                LengthOfLateralSectionAtTPipeDiaIn = 0
            Else
                LengthOfLateralSectionAtTPipeDiaIn = deD1 + TPipeClosestNominalDiaIn(intDIndex)
            End If


        End Get
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.LengthOfTPipeSectionAtLateralDiaIn
    '*  Purpose: the straight pipe section of a VTPipe on a Verticle TPipe
    '*           connected to a Lateral
    '*  Date: FEB 06
    '********************************************************************
    Public ReadOnly Property LengthOfTPipeSectionAtLateralDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double ' for straight section of Lateral pipe next to Jog between tees
        Get
            Dim deD1 As Double
            ' Used only when the dias differ and the tee-to-lateral location is IR; the lateral
            ' nominal dia of this split is added.
            deD1 = LengthOfTPipeSectionAtLateralDiaForDPCalcIn(intDIndex, intSplitIndex)

            If isTPipeAndLateralDiaEqual(intDIndex, intSplitIndex) Or strLocationOfTPipeToLateralDia(intDIndex, intSplitIndex) <> "IR" Then  ' if VTPipe is to the inside of the Lateral
                LengthOfTPipeSectionAtLateralDiaIn = 0
            Else
                LengthOfTPipeSectionAtLateralDiaIn = deD1 + LateralClosestNominalDiaIn(intDIndex, intSplitIndex)
            End If
        End Get


    End Property
    '****************************** Function  ***************************
    '*  Name:FeedPipe.intNominalDiaIndex
    '*  Purpose: Find index of nominal dia
    '*  Input:    NominalDiaIn
    '*  Output:   index of nominal dia
    '*             -1 If no match
    '*  Date:    APR 09
    '********************************************************************
    Public Function intNominalDiaIndex(ByVal NominalDiaIn As Double) As Short
        ' Matches the exact Double value only. Sizes 0.125 to 36 in. map to 0 to 29 in ascending
        ' order, with no entries for sizes such as 7 or 9 in. Any other value, including a near
        ' miss like 0.7499, returns -1.
        Select Case NominalDiaIn
            Case 0.125
                intNominalDiaIndex = 0
            Case 0.25
                intNominalDiaIndex = 1
            Case 0.375
                intNominalDiaIndex = 2
            Case 0.5
                intNominalDiaIndex = 3
            Case 0.75
                intNominalDiaIndex = 4
            Case 1
                intNominalDiaIndex = 5
            Case 1.25
                intNominalDiaIndex = 6
            Case 1.5
                intNominalDiaIndex = 7
            Case 2
                intNominalDiaIndex = 8
            Case 2.5
                intNominalDiaIndex = 9
            Case 3
                intNominalDiaIndex = 10
            Case 3.5
                intNominalDiaIndex = 11
            Case 4
                intNominalDiaIndex = 12
            Case 5
                intNominalDiaIndex = 13
            Case 6
                intNominalDiaIndex = 14
            Case 8
                intNominalDiaIndex = 15
            Case 10
                intNominalDiaIndex = 16
            Case 12
                intNominalDiaIndex = 17
            Case 14
                intNominalDiaIndex = 18
            Case 16
                intNominalDiaIndex = 19
            Case 18
                intNominalDiaIndex = 20
            Case 20
                intNominalDiaIndex = 21
            Case 22
                intNominalDiaIndex = 22
            Case 24
                intNominalDiaIndex = 23
            Case 26
                intNominalDiaIndex = 24
            Case 28
                intNominalDiaIndex = 25
            Case 30
                intNominalDiaIndex = 26
            Case 32
                intNominalDiaIndex = 27
            Case 34
                intNominalDiaIndex = 28
            Case 36
                intNominalDiaIndex = 29

            Case Else
                intNominalDiaIndex = -1
        End Select

    End Function
#End Region
#Region "Design Condition Properties"


#Region " Tower INPUTS OUTPUTS"

    '****************************** Property  ***************************
    '*  Name:FeedPipe.ManwayDiaM
    '*  Date: MAR 05
    '********************************************************************
    Public Property ManwayDiaM(ByVal intDIndex As Short) As Double
        Get
            ManwayDiaM = _pipes(intDIndex).ManwayDiaM
        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).ManwayDiaM = Value 'set value in the object in our array not the value
        End Set
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.ManwayDia
    '********************************************************************
    Public Property ManwayDia(ByVal intDIndex As Short) As Double
        Get
            ' The value is stored in metres. The getter divides and the setter multiplies by the
            ' same factor, so a value round-trips: with a factor of 0.5, entering 4 stores 2 and
            ' reads back as 4.
            ManwayDia = ManwayDiaM(intDIndex) / _unitConverter.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            ManwayDiaM(intDIndex) = Value * _unitConverter.TwrDiaConversionFactor 'set value in the object in our array
        End Set
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.CorrAllowanceM
    '*  Date: MAR 05
    '********************************************************************
    Public Property CorrAllowanceM(ByVal intDIndex As Short) As Double

        Get

            ' A stored value of 0 or less falls back to the trough TA corrosion allowance field.
            ' The two properties read each other's fields, not properties, so there is no
            ' recursion. If both are 0 or less, the trough TA field is returned as stored.
            If _pipes(intDIndex).CorrAllowanceM > 0 Then
                CorrAllowanceM = _pipes(intDIndex).CorrAllowanceM
            Else
                CorrAllowanceM = _pipes(intDIndex).TroughTACorrAllowanceM
            End If

        End Get
        Set(ByVal Value As Double)
            ' Storing 0 or a negative value turns the fallback back on.
            _pipes(intDIndex).CorrAllowanceM = Value 'set input value
        End Set
    End Property

    '****************************** Property  ***************************
    '*  Name:FeedPipe.AttThicknessM
    '*  Date: MAR 05
    '********************************************************************
    Public Property AttThicknessM(ByVal intDIndex As Short) As Double
        Get
            ' A stored value of 0 or less falls back to the trough TA thickness field, read
            ' directly so there is no recursion.
            If _pipes(intDIndex).AttThicknessM > 0 Then
                AttThicknessM = _pipes(intDIndex).AttThicknessM
            Else
                AttThicknessM = _pipes(intDIndex).TroughTAMaterialThkM
            End If
        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).AttThicknessM = Value 'set value
        End Set
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.ElevationAboveM
    '*  Date: MAR 05
    '********************************************************************
    Public Property ElevationAboveM(ByVal intDIndex As Short) As Double
        Get
            ElevationAboveM = _pipes(intDIndex).ElevationAboveM
        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).ElevationAboveM = Value
        End Set
    End Property
#End Region
#Region " Trough INPUTS "
    '****************************** Property  ***************************
    '*  Name:FeedPipe.TroughHeightM
    '*  Date: MAR 05
    '********************************************************************
    Public Property TroughHeightM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' intSIndex selects the entry in the record's array, so both indices must be in range.
            TroughHeightM = _pipes(intDIndex).TroughHeightM(intSIndex)
        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).TroughHeightM(intSIndex) = Value
        End Set
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.TroughToHoodClearanceM
    '*  Date: MAR 05
    '********************************************************************

    Public Property TroughToHoodClearanceM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double ' This is what connects an E/F
        Get
            TroughToHoodClearanceM = _pipes(intDIndex).TroughToHoodClearanceM(intSIndex)
        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).TroughToHoodClearanceM(intSIndex) = Value
        End Set
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.TroughMaterialThkM
    '*  Date: MAR 05
    '********************************************************************
    Public Property TroughMaterialThkM(ByVal intDIndex As Short) As Double
        Get
            TroughMaterialThkM = _pipes(intDIndex).TroughMaterialThkM
        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).TroughMaterialThkM = Value
        End Set
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.TroughTAMaterialThkM
    '*  Date: MAR 05
    '********************************************************************
    Public Property TroughTAMaterialThkM(ByVal intDIndex As Short) As Double
        Get
            ' Mirrors AttThicknessM: a value of 0 or less returns the AttThicknessM field as
            ' stored.
            If _pipes(intDIndex).TroughTAMaterialThkM > 0 Then
                TroughTAMaterialThkM = _pipes(intDIndex).TroughTAMaterialThkM
            Else
                TroughTAMaterialThkM = _pipes(intDIndex).AttThicknessM
            End If

        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).TroughTAMaterialThkM = Value
        End Set
    End Property

    '****************************** Property  ***************************
    '*  Name:FeedPipe.TroughWallHeightM
    '*  Date: MAR 05
    '********************************************************************
    Public Property TroughWallHeightM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            TroughWallHeightM = _pipes(intDIndex).TroughWallHeightM(intSIndex)
        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).TroughWallHeightM(intSIndex) = Value
        End Set
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.ElevationAboveTroughM
    '*  Date: MAR 05
    '********************************************************************
    Public Property ElevationAboveTroughM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ElevationAboveTroughM = _pipes(intDIndex).ElevationAboveTroughM(intSIndex)
        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).ElevationAboveTroughM(intSIndex) = Value
        End Set
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.TroughWidthM
    '*  Date: MAR 05
    '********************************************************************
    Public Property TroughWidthM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            TroughWidthM = _pipes(intDIndex).TroughWidthM(intSIndex)
        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).TroughWidthM(intSIndex) = Value
        End Set
    End Property
    '****************************** Property  ***************************
    '*  Name:FeedPipe.TroughBtmWidthM
    '*  Date: MAR 05
    '********************************************************************
    Public Property TroughBtmWidthM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            TroughBtmWidthM = _pipes(intDIndex).TroughBtmWidthM(intSIndex)
        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).TroughBtmWidthM(intSIndex) = Value
        End Set
    End Property

    '****************************** Property  ***************************
    '*  Name:FeedPipe.TroughTACorrAllowanceM
    '*  Date: MAR 05
    '********************************************************************
    Public Property TroughTACorrAllowanceM(ByVal intDIndex As Short) As Double
        Get

            ' Mirrors CorrAllowanceM: a value of 0 or less returns the CorrAllowanceM field as
            ' stored.
            If _pipes(intDIndex).TroughTACorrAllowanceM > 0 Then
                TroughTACorrAllowanceM = _pipes(intDIndex).TroughTACorrAllowanceM
            Else
                TroughTACorrAllowanceM = _pipes(intDIndex).CorrAllowanceM
            End If

        End Get

        Set(ByVal Value As Double)
            _pipes(intDIndex).TroughTACorrAllowanceM = Value
        End Set
    End Property

    '****************************** Property  ***************************
    '*  Name:FeedPipe.TroughCorrAllowanceM
    '*  Date: MAR 05
    '********************************************************************
    Public Property TroughCorrAllowanceM(ByVal intDIndex As Short) As Double
        Get
            TroughCorrAllowanceM = _pipes(intDIndex).TroughCorrAllowanceM
        End Get
        Set(ByVal Value As Double)
            _pipes(intDIndex).TroughCorrAllowanceM = Value
        End Set
    End Property

#End Region
#End Region
End Class
End Namespace
