' Partial FeedPipe members that find where the upper and lower edges of a hole-slot stream strike
' the trough wall, and derive trough and flange clearances from those points. The YHigh and YLow
' properties drop a line from ElevationAboveTroughM at the slot's upper or lower angle, out to
' half the trough width (2) or half the bottom width (4). strLowImpactWall classifies the lower
' stream against those elevations; the Highest and Lowest stream properties turn the label from
' strImpactWall or strLowImpactWall into an elevation, which the StreamImpactingWall members
' subtract from a reference height. These members keep no state of their own and recompute from
' the class's other properties on every call. The sizing functions at the end pair the same
' elevations with a pipe or flange outer diameter chosen through isFlangeInfoRelevant.
Option Strict Off
Option Explicit On
Imports System.Math
Imports VelteRio
Namespace QualaNex
Partial Public Class FeedPipe

    ' Reference the UnitConversion Class for conversion factors

    Function strLowImpactWall(ByVal intDIndex As Short, ByVal intSIndex As Short) As String
        Dim Y2, Y4, YAngle, TroughDepth, ClearLimit As Double

        ' Format returns text that Option Strict Off converts back to Double, so every comparison
        ' below, including the Y2 = YAngle equality, works on values in the gc_strDimFormat form.
        Y2 = Format(YLow2M(intDIndex, intSIndex), gc_strDimFormat)
        Y4 = Format(YLow4M(intDIndex, intSIndex), gc_strDimFormat)
        YAngle = Format(TopOfAngledSectionElevationM(intDIndex, intSIndex), gc_strDimFormat)
        TroughDepth = Format(TroughSumpDepthM(intDIndex, intSIndex), gc_strDimFormat)

        If Y2 > YAngle Then
            strLowImpactWall = gc_strAtSlotAngledSection
        ElseIf Y2 = YAngle Then
            If strFlashDevice(intDIndex) = "Wall" Then
                strLowImpactWall = "Slot Angled Section at Elevation of Flash Device"
            Else
                strLowImpactWall = "Slot Angled Section at Elevation of Top of Angle Section"
            End If

        Else
            ' For non-Wall devices the limit is Y4 less the vertical clearance; a Wall device
            ' replaces it with Y4 less the sump depth.
            ClearLimit = Y4 - FalseDCVerticalClearanceM(intDIndex, intSIndex)
            If strFlashDevice(intDIndex) = "Wall" Then
                ClearLimit = Y4 - TroughDepth
            End If

            If ClearLimit > 0 Then
                If strFlashDevice(intDIndex) = "Wall" Then
                    strLowImpactWall = "Trough Btm Section at Elevation of Flash Device"
                Else
                    strLowImpactWall = gc_strTroughBtmSectionLooseStone
                End If
            ElseIf Y4 <= 0 Then
                If strFlashDevice(intDIndex) = gc_strNoDevice Then
                    strLowImpactWall = "No Flash Device"
                ElseIf strFlashDevice(intDIndex) = "Wall" Then
                    strLowImpactWall = "Not Applicable"
                Else
                    strLowImpactWall = gc_strAtHopperBtm
                End If
            ElseIf strFlashDevice(intDIndex) = "Wall" Then
                If Y4 >= TroughDepth Then
                    strLowImpactWall = "At Trough Btm Section"
                Else
                    strLowImpactWall = "At Trough Sump Section"
                End If
            Else
                strLowImpactWall = gc_strAtHopperSumpAndLooseStone
            End If
        End If
    End Function
    ''' <summary>
    ''' Example: trough width 0.4, upper angle 45 degrees, elevation 0.5 gives YDiff = 0.2 * 1 = 0.2
    ''' and YHigh2M = 0.3.
    ''' </summary>
    ReadOnly Property YHigh2M(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Dim YDiff As Double
            YDiff = TroughWidthM(intDIndex, intSIndex) / 2 * Tan(HoleSlotUpperAngleDeg(intDIndex) * _unitConverter.Pi / 180)
            YHigh2M = ElevationAboveTroughM(intDIndex, intSIndex) - YDiff
        End Get
    End Property
    ''' <summary>
    ''' Same construction as YHigh2M but measured at half the trough bottom width, so with the same
    ''' angle it is higher than or equal to YHigh2M whenever the bottom width is no wider.
    ''' </summary>
    ReadOnly Property YHigh4M(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Dim YDiff As Double

            YDiff = TroughBtmWidthM(intDIndex, intSIndex) / 2 * Tan(HoleSlotUpperAngleDeg(intDIndex) * _unitConverter.Pi / 180)
            YHigh4M = ElevationAboveTroughM(intDIndex, intSIndex) - YDiff
        End Get
    End Property
    ''' <summary>
    ''' Lower-angle counterpart of YHigh2M; strLowImpactWall compares it with the top of the angled
    ''' section.
    ''' </summary>
    ReadOnly Property YLow2M(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Dim YDiff As Double
            YDiff = (TroughWidthM(intDIndex, intSIndex) / 2) * Tan(HoleSlotLowerAngleDeg(intDIndex) * _unitConverter.Pi / 180)
            YLow2M = ElevationAboveTroughM(intDIndex, intSIndex) - YDiff
        End Get
    End Property
    ReadOnly Property YLow4M(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Dim YDiff As Double

            YDiff = (TroughBtmWidthM(intDIndex, intSIndex) / 2) * Tan(HoleSlotLowerAngleDeg(intDIndex) * _unitConverter.Pi / 180)
            YLow4M = ElevationAboveTroughM(intDIndex, intSIndex) - YDiff
        End Get
    End Property

    ''' <summary>
    ''' Height between a reference level and the upper stream's strike point; labels whose strike
    ''' point sits at the boundary or has no wall to hit give 0.
    ''' </summary>
    Function StreamImpactingWallHighestM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Dim ImpactWall As String

        ImpactWall = strImpactWall(intDIndex, intSIndex)

        If ImpactWall = gc_strAtSlotAngledSection Then
            StreamImpactingWallHighestM = YHigh2M(intDIndex, intSIndex) - TopOfAngledSectionElevationM(intDIndex, intSIndex)
        ElseIf ImpactWall = "Slot Angled Section at Elevation of Top of Angle Section" Or ImpactWall = "Slot Angled Section at Elevation of Flash Device" Or ImpactWall = "At Trough Sump Section" Then
            StreamImpactingWallHighestM = 0
        ElseIf ImpactWall = gc_strAtHopperBtm Or ImpactWall = "Not Applicable" Or ImpactWall = "No Flash Device" Then
            StreamImpactingWallHighestM = 0
        ElseIf ImpactWall = "At Trough Btm Section" Or ImpactWall = gc_strAtHopperSumpAndLooseStone Then
            ' The reference here is the sump depth plus vertical clearance, the same ClrDpth used
            ' in HighestStreamsImpactWallM.
            StreamImpactingWallHighestM = TroughSumpDepthM(intDIndex, intSIndex) + FalseDCVerticalClearanceM(intDIndex, intSIndex) - HighestStreamsImpactWallM(intDIndex, intSIndex)
        Else
            ' Any label not listed above falls through to measuring from the top of the angled
            ' section.
            StreamImpactingWallHighestM = TopOfAngledSectionElevationM(intDIndex, intSIndex) - HighestStreamsImpactWallM(intDIndex, intSIndex)
        End If
    End Function

    ReadOnly Property StreamImpactingWallLowestM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Dim ImpactWall As String

            ' Fewer than three rows gives 0 without classifying the lower stream at all.
            If intNumOfRows(intDIndex) < 3 Then
                StreamImpactingWallLowestM = 0
            Else
                ImpactWall = strLowImpactWall(intDIndex, intSIndex)

                If ImpactWall = gc_strAtSlotAngledSection Then
                    StreamImpactingWallLowestM = YLow2M(intDIndex, intSIndex) - TopOfAngledSectionElevationM(intDIndex, intSIndex)
                ElseIf ImpactWall = "Slot Angled Section at Elevation of Top of Angle Section" Or ImpactWall = "Slot Angled Section at Elevation of Flash Device" Or ImpactWall = "At Trough Sump Section" Then
                    StreamImpactingWallLowestM = 0
                ElseIf ImpactWall = gc_strAtHopperBtm Or ImpactWall = "Not Applicable" Or ImpactWall = "No Flash Device" Then
                    StreamImpactingWallLowestM = 0
                ElseIf ImpactWall = "At Trough Btm Section" Or ImpactWall = gc_strAtHopperSumpAndLooseStone Then

                    StreamImpactingWallLowestM = TroughSumpDepthM(intDIndex, intSIndex) + FalseDCVerticalClearanceM(intDIndex, intSIndex) - LowestStreamsImpactWallM(intDIndex, intSIndex)
                Else
                    StreamImpactingWallLowestM = TopOfAngledSectionElevationM(intDIndex, intSIndex) - LowestStreamsImpactWallM(intDIndex, intSIndex)
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Elevation at which the upper stream edge meets the wall, chosen by the strImpactWall label.
    ''' </summary>
    ReadOnly Property HighestStreamsImpactWallM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Dim Slope, Bend, YSolution, ClrDpth As Double
            Dim ImpactWall As String
            Slope = Tan(HoleSlotUpperAngleDeg(intDIndex) * _unitConverter.Pi / 180)
            Bend = BendAngleFromHorizRad(intDIndex, intSIndex)
            ClrDpth = TroughSumpDepthM(intDIndex, intSIndex) + FalseDCVerticalClearanceM(intDIndex, intSIndex)

            ImpactWall = strImpactWall(intDIndex, intSIndex)

            If ImpactWall = gc_strAtSlotAngledSection Or ImpactWall = "Slot Angled Section at Elevation of Top of Angle Section" Or ImpactWall = "Slot Angled Section at Elevation of Flash Device" Then
                HighestStreamsImpactWallM = YHigh2M(intDIndex, intSIndex)
            ElseIf ImpactWall = "At Trough Sump Section" Then
                HighestStreamsImpactWallM = TroughSumpDepthM(intDIndex, intSIndex)
            ElseIf ImpactWall = gc_strAtHopperBtm Or ImpactWall = "Not Applicable" Or ImpactWall = "No Flash Device" Then
                HighestStreamsImpactWallM = 0
            ElseIf ImpactWall = "At Trough Btm Section" Or ImpactWall = gc_strAtHopperSumpAndLooseStone Then
                HighestStreamsImpactWallM = YHigh4M(intDIndex, intSIndex)
            Else
                ' A zero bend angle is taken separately because the general formula divides by
                ' Tan(Bend).
                If Bend = 0 Then
                    HighestStreamsImpactWallM = TroughSumpDepthM(intDIndex, intSIndex) + FalseDCVerticalClearanceM(intDIndex, intSIndex)
                Else
                    ' Solves for y where the stream line x = (E - y) / Slope meets the wall line x
                    ' = Wb/2 + (y - ClrDpth) / Tan(Bend). Example: E = 1, Slope = 1, Wb = 0.4,
                    ' ClrDpth = 0.2, Bend 45 degrees gives (1 - 0.2 + 0.2) / 2 = 0.5, and both
                    ' lines give x = 0.5.
                    YSolution = (ElevationAboveTroughM(intDIndex, intSIndex) / Slope - 0.5 * TroughBtmWidthM(intDIndex, intSIndex) + ClrDpth / Tan(Bend)) / (1 / Slope + 1 / Tan(Bend))
                    HighestStreamsImpactWallM = YSolution
                End If
            End If
        End Get
    End Property
    ''' <summary>
    ''' Mirror of HighestStreamsImpactWallM using the lower slot angle, strLowImpactWall and the
    ''' YLow elevations; a change to one branch structure should be repeated in the other.
    ''' </summary>
    ReadOnly Property LowestStreamsImpactWallM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Dim Slope, Bend, YSolution, ClrDpth As Double
            Dim ImpactWall As String

            Slope = Tan(HoleSlotLowerAngleDeg(intDIndex) * _unitConverter.Pi / 180)
            Bend = BendAngleFromHorizRad(intDIndex, intSIndex)
            ClrDpth = TroughSumpDepthM(intDIndex, intSIndex) + FalseDCVerticalClearanceM(intDIndex, intSIndex)

            ImpactWall = strLowImpactWall(intDIndex, intSIndex)

            If ImpactWall = gc_strAtSlotAngledSection Or ImpactWall = "Slot Angled Section at Elevation of Top of Angle Section" Or ImpactWall = "Slot Angled Section at Elevation of Flash Device" Then
                LowestStreamsImpactWallM = YLow2M(intDIndex, intSIndex)
            ElseIf ImpactWall = "At Trough Sump Section" Then
                LowestStreamsImpactWallM = TroughSumpDepthM(intDIndex, intSIndex)
            ElseIf ImpactWall = gc_strAtHopperBtm Or ImpactWall = "Not Applicable" Or ImpactWall = "No Flash Device" Then
                LowestStreamsImpactWallM = 0
            ElseIf ImpactWall = "At Trough Btm Section" Or ImpactWall = gc_strAtHopperSumpAndLooseStone Then
                LowestStreamsImpactWallM = YLow4M(intDIndex, intSIndex)
            Else
                If Bend = 0 Then
                    LowestStreamsImpactWallM = TroughSumpDepthM(intDIndex, intSIndex) + FalseDCVerticalClearanceM(intDIndex, intSIndex)
                Else
                    YSolution = (ElevationAboveTroughM(intDIndex, intSIndex) / Slope - 0.5 * TroughBtmWidthM(intDIndex, intSIndex) + ClrDpth / Tan(Bend)) / (1 / Slope + 1 / Tan(Bend))
                    LowestStreamsImpactWallM = YSolution
                End If
            End If
        End Get
    End Property
    ''' <summary>
    ''' Takes the larger of the elevation plus half the lateral diameter and YHigh2M plus six, both
    ''' diameter terms scaled by MtoInCFac. Example with factor f: elevation 0.5, diameter 4,
    ''' YHigh2M 0.3 gives max(0.5 + 2f, 0.3 + 6f).
    ''' </summary>
    Function MinTroughHeightM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Dim MinHt As Double


        MinHt = ElevationAboveTroughM(intDIndex, intSIndex) + LateralClosestNominalDiaIn(intDIndex, intSIndex) * _unitConverter.MtoInCFac / 2
        If MinHt < (YHigh2M(intDIndex, intSIndex) + 6 * _unitConverter.MtoInCFac) Then
            MinHt = YHigh2M(intDIndex, intSIndex) + 6 * _unitConverter.MtoInCFac
        End If
        MinTroughHeightM = MinHt
    End Function
    ''' <summary>
    ''' Horizontal room left beside the pipe at trough height, worked in the unit of
    ''' MaxPipeODLimitIn and converted back at the end.
    ''' </summary>
    Public Function MaxTopFlangeWidthM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Dim Diam, AdjElev As Double

        If isFlangeInfoRelevant(intDIndex) <> 0 Then
            Diam = MaxFlangeODLimitIn(intDIndex, intSIndex)
        Else
            Diam = MaxPipeODLimitIn(intDIndex, intSIndex)
        End If

        ' Squared radius with 0.5 added to the radius; a diameter of 10 gives 5.5 ^ 2 = 30.25.
        Diam = (Diam / 2 + 0.5) ^ 2

        ' Squared vertical offset between pipe centre and trough height; a pipe centre below the
        ' trough height counts as zero offset.
        AdjElev = (ElevationAboveTroughM(intDIndex, intSIndex) - TroughHeightM(intDIndex, intSIndex)) / _unitConverter.MtoInCFac
        If AdjElev < 0 Then
            AdjElev = 0#
        Else
            AdjElev = AdjElev ^ 2
        End If

        ' Half the trough width minus the half-chord of the enlarged circle at that offset.
        ' Example: half width 8, radius term 30.25, offset 3.3 (10.89) gives 8 - Sqrt(19.36) = 8 -
        ' 4.4 = 3.6.
        MaxTopFlangeWidthM = TroughWidthM(intDIndex, intSIndex) / _unitConverter.MtoInCFac / 2 - Sqrt(Diam - AdjElev)
        ' Negative room is clamped before the unit conversion, so the result is never below zero.
        If MaxTopFlangeWidthM < 0 Then MaxTopFlangeWidthM = 0

        MaxTopFlangeWidthM = MaxTopFlangeWidthM * _unitConverter.MtoInCFac

    End Function

    ''' <summary>
    ''' Returns -1 by default and 0 when any exclusion holds; callers only test for a non-zero
    ''' value.
    ''' </summary>
    Function isFlangeInfoRelevant(ByVal intDIndex As Short) As Double

        isFlangeInfoRelevant = -1

        ' An external mount or a "Blank Flange" connection sets 0.
        If isMountExternal(intDIndex) Or strPipeConnection(intDIndex) = "Blank Flange" Then isFlangeInfoRelevant = 0

        ' Both feed-pipe-type checks also set 0, so the result is -1 only when none of the four
        ' conditions holds.
        If strFeedPipeType(intDIndex, False) = gc_strBalanceTank2 Or _pipes(intDIndex).FeedPipeType = gc_strBTSmallAreaFC Then isFlangeInfoRelevant = 0


    End Function

    ''' <summary>
    ''' Straight-line distance from the pipe centre to a point 0.025 inside the trough's side at
    ''' trough height, less the outer radius of the flange or pipe. Example: horizontal 0.3 and
    ''' vertical 0.4 give 0.5 before the radius is subtracted.
    ''' </summary>
    Function RadialODClearanceM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double

        Dim Pipe1Y As Double
        Pipe1Y = Sqrt((TroughWidthM(intDIndex, intSIndex) / 2 - 0.025) ^ 2 + (TroughHeightM(intDIndex, intSIndex) - ElevationAboveTroughM(intDIndex, intSIndex)) ^ 2)
        If isFlangeInfoRelevant(intDIndex) <> 0 Then
            Pipe1Y = Pipe1Y - MaxFlangeODLimitIn(intDIndex, intSIndex) * _unitConverter.MtoInCFac / 2
        Else
            Pipe1Y = Pipe1Y - MaxPipeODLimitIn(intDIndex, intSIndex) * _unitConverter.MtoInCFac / 2
        End If

        ' Overlap is reported as zero clearance rather than a negative value.
        If Pipe1Y < 0 Then Pipe1Y = 0
        RadialODClearanceM = Pipe1Y
    End Function

End Class
End Namespace
