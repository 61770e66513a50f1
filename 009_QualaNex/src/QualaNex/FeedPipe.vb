' Keeps a fixed table of feed-pipe design records and exposes each record through properties
' indexed by design slot. SaveDesign uses slot 0's name to choose its path. If slot 0 still
' carries the name from resource string 4802, it calls InitFeedPipeDesign and CopyDesign with the
' total count. Otherwise it passes slot 0 and the slot that matches the old name to CopyDesign.
' DeleteDesign resets a slot to defaults. A header or T-pipe nominal diameter that is not set
' reads through to the pipe upstream of it. Each nominal-diameter setter has a plain form that
' only stores and a public form that also raises UpdateValues.
Option Strict Off
Option Explicit On
Imports System.Math
Imports App.Resources

Namespace QualaNex
Partial Public Class FeedPipe
    ''' <summary>
    ''' Upper bound of _pipes, so the table has 201 slots (0 to 200). SaveDesign refuses a new
    ''' design once intTotalDesigns exceeds cintMaxFPd - 1, that is, from 200 on.
    ''' </summary>
    Const cintMaxFPd As Short = 200

    Dim _unitConverter As New VelteRio.UConv
    Dim _geometryFunctions As New AlleRio.TrayFunc

    ''' <summary>
    ''' Declared with upper bound 40, so it holds 41 values at indexes 0 to 40.
    ''' </summary>
    Dim _designValues(40) As Double
    Dim _pipes(cintMaxFPd) As PipeRecord
    ''' <summary>
    ''' Serves as the inclusive upper index in the design loops. The starting value of -1 makes
    ''' those loops run zero times, so GetDesignIndex returns -1.
    ''' </summary>
    Dim _totalDesignCount As Short = -1

    ''' <summary>
    ''' In this file, only the public setters of the three nominal diameters raise this event, and
    ''' each raises it after the value and its flags are stored.
    ''' </summary>
    Public Event UpdateValues As UpdateValuesEventHandler

    ''' <summary>
    ''' The constructor passes resource string 4802 to InitFeedPipeDesign. SaveDesign compares slot
    ''' 0's name with this same string, and DeleteDesign writes it back into a cleared slot.
    ''' </summary>
    Public Sub New()
        InitFeedPipeDesign(StringResources.ReadPackedString(4802))
    End Sub

    Default Property strDesignName(ByVal intDIndex As Short) As String
        Get
            ' A negative index, such as the -1 that GetDesignIndex returns when nothing matches,
            ' reads as an empty name instead of indexing the array. The setter has no such check.
            If intDIndex < 0 Then
                strDesignName = ""
            Else
                strDesignName = _pipes(intDIndex).strDesignName
            End If
        End Get
        Set(ByVal value As String)
            _pipes(intDIndex).strDesignName = value
        End Set
    End Property

    Property intTotalDesigns() As Short
        Get
            intTotalDesigns = _totalDesignCount
        End Get
        Set(ByVal value As Short)
            _totalDesignCount = value
        End Set
    End Property

    ''' <summary>
    ''' Does a linear search from slot 0 through _totalDesignCount inclusive and stops at the first
    ''' slot whose name matches exactly. For example, with count 2 and the name in slot 1, it
    ''' returns 1. With no match, it returns -1.
    ''' </summary>
    Function GetDesignIndex(ByVal strSelectedDesignName As String) As Short

        Dim intIndex As Short = -1

        For intDIndex As Short = 0 To _totalDesignCount
            If strSelectedDesignName = _pipes(intDIndex).strDesignName Then
                intIndex = intDIndex : Exit For
            End If
        Next

        GetDesignIndex = intIndex

    End Function

    ''' <summary>
    ''' The path depends on whether slot 0 still has the name from resource 4802, and the Else
    ''' branch treats that case as a new design.
    ''' </summary>
    Sub SaveDesign(ByVal strOldDesignName As String, ByVal strNewDesignName As String)

        If _pipes(0).strDesignName = StringResources.ReadPackedString(4802) Then

            ' The limit check comes before InitFeedPipeDesign, so a full table changes nothing and
            ' only shows the resource 4809 message.
            If intTotalDesigns > cintMaxFPd - 1 Then

                Dim mrMsgResult As MsgBoxResult = MsgBox(StringResources.ReadPackedString(4809), MsgBoxStyle.OkOnly)

            Else

                ' InitFeedPipeDesign runs before slot 0 is renamed and before CopyDesign is called
                ' with the current intTotalDesigns as the second slot.
                InitFeedPipeDesign(strNewDesignName)

                _pipes(0).strDesignName = strNewDesignName

                CopyDesign(0, intTotalDesigns)

            End If

        Else '' this is not a new design

            ' The search starts at slot 1, so slot 0 never counts as a match. The first slot named
            ' strOldDesignName goes to CopyDesign with slot 0. If no slot matches, nothing is
            ' copied.
            For intIndex As Short = 1 To intTotalDesigns
                If _pipes(intIndex).strDesignName = strOldDesignName Then
                    CopyDesign(0, intIndex)
                    Exit For
                End If
            Next intIndex

        End If

    End Sub

    ''' <summary>
    ''' Each design holds note lines indexed 0 to 9, as DeleteDesign and isDesignNote show. The
    ''' setter trims the text before storing it.
    ''' </summary>
    Property DesignNoteLine(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            DesignNoteLine = _pipes(intDIndex).strDesignNote(intIndex)
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strDesignNote(intIndex) = Trim(Value)
        End Set
    End Property

    ''' <summary>
    ''' Returns True as soon as any of the ten note lines is non-empty. VB string comparison treats
    ''' a Nothing line the same as "", so unset lines count as blank.
    ''' </summary>
    Function isDesignNote(ByVal intDIndex As Short) As Boolean

        For intIndex As Short = 0 To 9
            If DesignNoteLine(intDIndex, intIndex) <> "" Then
                isDesignNote = True
                Exit Function
            End If
        Next

        isDesignNote = False

    End Function

    ''' <summary>
    ''' The setter trims surrounding spaces, as it does for the design note lines.
    ''' </summary>
    Property MDDSNoteLine(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            MDDSNoteLine = _pipes(intDIndex).strMDDSNote(intIndex)
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strMDDSNote(intIndex) = Trim(Value)
        End Set
    End Property

    ''' <summary>
    ''' Inserts strNote as the newest line at index 0 and pushes older lines down one place, so the
    ''' list reads newest first.
    ''' </summary>
    Sub AddMDDSNoteLine(ByVal intDIndex As Short, ByVal strNote As String)
        Dim intIndex As Short

        ' Skips the insert when the note already sits at the top, so calling this twice in a row
        ' with the same text adds it only once.
        If MDDSNoteLine(intDIndex, 0) = strNote Then Exit Sub

        ' Finds the first empty slot, which bounds the shift. For example, with "A", "B", "" the
        ' loop stops at index 2, moves B to 2 and A to 1, and writes the new note to 0. When every
        ' slot up to cintMaxNotes - 1 is filled, no note is added.
        For intIndex = 0 To cintMaxNotes - 1
            If MDDSNoteLine(intDIndex, intIndex) = "" Then
                If intIndex = 0 Then
                    MDDSNoteLine(intDIndex, intIndex) = strNote
                Else
                    ' The shift walks downward from the bottom so that each line moves into the
                    ' empty slot below it before being overwritten.
                    For intIndex2 As Short = intIndex - 1 To 0 Step -1
                        MDDSNoteLine(intDIndex, intIndex2 + 1) = MDDSNoteLine(intDIndex, intIndex2)
                    Next
                    MDDSNoteLine(intDIndex, 0) = strNote
                End If
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' The four revision properties index the same revision row, 0 to 99, and all of them trim on
    ''' write.
    ''' </summary>
    Property MDDSRevisionNumber(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            MDDSRevisionNumber = _pipes(intDIndex).strRevisionNumber(intIndex)
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strRevisionNumber(intIndex) = Trim(Value)
        End Set
    End Property

    Property MDDSRevisionDate(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            MDDSRevisionDate = _pipes(intDIndex).strRevisionDate(intIndex)
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strRevisionDate(intIndex) = Trim(Value)
        End Set
    End Property

    Property MDDSRevisionBy(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            MDDSRevisionBy = _pipes(intDIndex).strRevisionBy(intIndex)
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strRevisionBy(intIndex) = Trim(Value)
        End Set
    End Property

    Property MDDSRevisionDescription(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            MDDSRevisionDescription = _pipes(intDIndex).strRevisionDescription(intIndex)
        End Get
        Set(ByVal Value As String)
            _pipes(intDIndex).strRevisionDescription(intIndex) = Trim(Value)
        End Set
    End Property

    ''' <summary>
    ''' Resets one slot to defaults without changing _totalDesignCount. The name becomes resource
    ''' 4802, the same name that SaveDesign treats as a new design.
    ''' </summary>
    Sub DeleteDesign(ByVal intDIndex As Short)
        Dim sIndex As Short

        With _pipes(intDIndex)

            .strDesignName = StringResources.ReadPackedString(4802)
            .dblNozzleNominalDia = 0
            .isNozzleNominalDiaF = False
            .isNozzleDiaF = False
            .isNozzleInsideDiaF = False
            .strNozzleSchedule = ""
            .isNozzleScheduleF = False

            .dblHeaderNominalDia = 0
            .isHeaderNominalDiaF = False
            .isHeaderDiaF = False
            .strHeaderSchedule = ""
            .isHeaderScheduleF = False

            .dblTPipeNominalDia = 0
            .isTPipeNominalDiaF = False
            .isTPipeDiaF = False
            .strTPipeSchedule = ""
            .isTPipeScheduleF = False

            .isTPipeF = False
            .isLateralsF = False
            .isReducerF = False
            .isFlangedF = False
            .FeedPipeType = ""
            .dblHeaderLength = 0
            .dblTPipeLength = 0

            .holeDiameterSet = False
            .totalHoleAreaSet = False
            .holeElevationAboveTrayM = 0
            .holeDiameterMm = 0
            .holeSpacingMm = 0
            ' Unlike most fields, row count and pipe quantity reset to 1 instead of 0.
            .numOfRows = 1
            .numOfDrainHoles = 0
            .numOfVentHoles = 0
            .pipeQuantity = 1
            .maxPressureDropMmHg = 0
            .maxPressureDropSet = False

            .isGasketF = False
            .isBoltingF = False
            .isSupportClipsF = False
            .isDrainHolesF = False
            .isVentHolesF = False
            .isTroughF = False
            .isHoodF = False
            .isSplitFlowF = False
            .isEndCapF = False
            .isReinforcedF = False

            ' This is the only flag that resets to True.
            .isFabricationF = True
            .isFullPenF = False
            .isPWHTRF = False
            .isRestrainedF = False
            .isHeaderPadTackWF = False
            .isTPipePadTackWF = False
            .isLegWeldF = False
            .strHeaderPadCode = ""
            .strTPipePadCode = ""
            .isIncidentalLugF = False
            .isRemoveMTF = False

            .strProjectName = ""
            .strCustomerName = ""
            .strPlantLocation = ""
            .strServiceDescription = ""
            ' Material defaults to resource string 15293 rather than an empty string.
            .Material = StringResources.ReadPackedString(15293)
            .strNozzleMaterial = ""
            .strHeaderMaterial = ""
            .strTPipeMaterial = ""
            .strLateralMaterial = ""
            .strFlangeMaterial = ""
            .DefaultTAItemID = ""
            .DefaultReferenceDrawing = ""
            .DefaultTAMaterial = ""
            .strNozzleLocation = ""
            .strNozzleOrientation = ""
            .strHeaderLocation = ""
            .strHeaderOrientation = ""
            .strSupportType = ""
            .strSupportLocation = ""
            .strInstallationNote = ""
            .TPipeLocation = ""
            .PartNumber = ""
            .WorkOrder = ""
            .SalesLineNumber = ""
            .FlangeDescription = ""
            .FlangeFinish = ""
            .DrainHoleLocation = ""
            .VentHoleLocation = ""
            .ReferenceDrawing = ""
            .TAItemID = ""
            .TAMaterial = ""
            .TowerNumber = ""
            .GasketMaterial = ""

            .dblFlowRate = 0
            .dblLiquidDensity = 0
            .dblVaporDensity = 0
            .dblViscosity = 0
            .dblFeedPressure = 0
            .dblFeedTemperature = 0
            .dblTowerDiameter = 0
            .dblTraySpacing = 0
            ' This field resets to -1000, not 0.
            .dblNozzleThickThin = -1000
            .pctFlowToSectionA = 0
            .actualPctFlowToSectionA = 0
            .isFlowSplitSet = False
            .dblNozzleVelocity = 0
            .dblHeaderVelocity = 0
            .dblTPipeVelocity = 0
            .dblLateralVelocity = 0
            .isVelocityWarningF = False
            .isPressureDropWarningF = False

            ' Indexes 0 to 2 cover the three per-section arrays, and every section is reset the
            ' same way.
            For sIndex = 0 To 2

                .isSectionUsed(sIndex) = False
                .sectionLength(sIndex) = 0
                .sectionFlowRate(sIndex) = 0
                .sectionVelocity(sIndex) = 0
                .sectionPressureDrop(sIndex) = 0
                .sectionHoleDia(sIndex) = 0
                .sectionHoleSpacing(sIndex) = 0
                .sectionHoleVelocity(sIndex) = 0
                .sectionHoleArea(sIndex) = 0
                .sectionHolePressureDrop(sIndex) = 0
                .sectionFlowPerHole(sIndex) = 0
                .sectionInletPressure(sIndex) = 0
                .sectionOutletPressure(sIndex) = 0
                .sectionKineticHead(sIndex) = 0

                .troughHoles(sIndex) = 0
                .hoodHoles(sIndex) = 0
                .splitDescriptions(sIndex) = ""
                .sectionHoleDiaSet(sIndex) = False
                .sectionHoleSpacingSet(sIndex) = False
                .pipeInsideDia(sIndex) = 0
                .pipeWallThkSet(sIndex) = False
                .pipeWallThkValues(sIndex) = 0
                .pipeLengthSet(sIndex) = False
                .pipeLength(sIndex) = 0
                .pipeOutsideDia(sIndex) = 0
                .numOfHolesSet(sIndex) = False
                .numOfHoles(sIndex) = 0
                .endCapThkSet(sIndex) = False
                .endCapThk(sIndex) = 0

                .frictionFactor(sIndex) = 0
                .reynoldsNumber(sIndex) = 0
                .frictionLoss(sIndex) = 0
                .momentumRecovery(sIndex) = 0
                .staticHead(sIndex) = 0
                .headerPressure(sIndex) = 0
                .minHolePressureDrop(sIndex) = 0
                .maxHolePressureDrop(sIndex) = 0
                .flowMaldistribution(sIndex) = 0

                .isSlotted(sIndex) = False
                .slotSizeSet(sIndex) = False
                .slotWidth(sIndex) = 0
                .slotLength(sIndex) = 0
                .slotArea(sIndex) = 0
                .holeAngleSet(sIndex) = False
                .holeAngle(sIndex) = 0
                .isSectionFlanged(sIndex) = False
                .flangeRatingSet(sIndex) = False
                .flangeRating(sIndex) = ""
                .supportSpacingSet(sIndex) = False
                .supportSpacing(sIndex) = 0
                .isSupported(sIndex) = False
                .isClamped(sIndex) = False
                ' Each section's pipe material defaults to resource string 5334, while
                ' pipeMaterialSet stays False.
                .pipeMaterial(sIndex) = StringResources.ReadPackedString(5334)
                .pipeMaterialSet(sIndex) = False

                .TransitionMethodToLateral(sIndex) = ""
                .LateralLocation(sIndex) = ""
                .LateralLocationAfter(sIndex) = False
                .isLateralReduced(sIndex) = False
                .isLateralCapped(sIndex) = False
                .lateralSchedule(sIndex) = ""
                .lateralDescription(sIndex) = ""
                .lateralLengthSet(sIndex) = False
                .lateralDiaSet(sIndex) = False
                .lateralLength(sIndex) = 0
                .lateralDia(sIndex) = 0

            Next sIndex

            ' Clears the ten design note lines and the ten MDDS note lines together.
            For dIndex As Short = 0 To 9
                .strDesignNote(dIndex) = ""
                .strMDDSNote(dIndex) = ""
            Next

            ' Clears all 100 revision rows, and each row holds four parallel fields.
            For dIndex As Short = 0 To 99

                .strRevisionNumber(dIndex) = ""
                .strRevisionDate(dIndex) = ""
                .strRevisionBy(dIndex) = ""
                .strRevisionDescription(dIndex) = ""

            Next

        End With

    End Sub

    ''' <summary>
    ''' Stores the value and keeps the flags consistent. A positive value marks the nominal size as
    ''' chosen and clears isNozzleDiaF. Zero or a negative value clears only the nominal flag. This
    ''' form raises no event.
    ''' </summary>
    WriteOnly Property NozzleNominalDiaInSet(ByVal intDIndex As Short) As Double
        Set(ByVal value As Double)

            With _pipes(intDIndex)

                .dblNozzleNominalDia = value
                If value > 0 Then
                    .isNozzleNominalDiaF = True
                    .isNozzleDiaF = False
                Else
                    .isNozzleNominalDiaF = False
                End If

            End With
        End Set
    End Property
    Property NozzleNominalDiaIn(ByVal intDIndex As Short) As Double
        Get
            NozzleNominalDiaIn = _pipes(intDIndex).dblNozzleNominalDia
        End Get
        Set(ByVal value As Double)
            ' The public setter reuses the flag logic above and then raises UpdateValues, so
            ' listeners see the flags already updated.
            NozzleNominalDiaInSet(intDIndex) = value
            RaiseEvent UpdateValues()
        End Set
    End Property
    Property isNozzleNominalDiaF(ByVal intDIndex As Short) As Boolean
        Get
            isNozzleNominalDiaF = _pipes(intDIndex).isNozzleNominalDiaF
        End Get
        Set(ByVal Value As Boolean)
            _pipes(intDIndex).isNozzleNominalDiaF = Value
        End Set
    End Property

    ''' <summary>
    ''' Applies the same flag rule as the nozzle version, but to the header nominal diameter and
    ''' isHeaderDiaF.
    ''' </summary>
    WriteOnly Property HeaderNominalDiaInSet(ByVal intDIndex As Short) As Double
        Set(ByVal value As Double)

            With _pipes(intDIndex)

                .dblHeaderNominalDia = value
                If value > 0 Then
                    .isHeaderNominalDiaF = True
                    .isHeaderDiaF = False
                Else
                    .isHeaderNominalDiaF = False
                End If

            End With
        End Set
    End Property

    ''' <summary>
    ''' Reads through a fallback chain. The stored header value is returned if its flag is set.
    ''' Otherwise the result is 0 if isNozzleDiaF is set, or else the nozzle's nominal diameter. For
    ''' example, with both header flags off and a nozzle nominal of 6, this returns 6.
    ''' </summary>
    Property HeaderNominalDiaIn(ByVal intDIndex As Short) As Double
        Get
            If isHeaderNominalDiaF(intDIndex) Then
                HeaderNominalDiaIn = _pipes(intDIndex).dblHeaderNominalDia
            Else
                If isNozzleDiaF(intDIndex) Then
                    HeaderNominalDiaIn = 0
                Else
                    HeaderNominalDiaIn = NozzleNominalDiaIn(intDIndex)
                End If
            End If

        End Get
        Set(ByVal value As Double)
            HeaderNominalDiaInSet(intDIndex) = value
            RaiseEvent UpdateValues()
        End Set
    End Property
    Property isHeaderNominalDiaF(ByVal intDIndex As Short) As Boolean
        Get
            isHeaderNominalDiaF = _pipes(intDIndex).isHeaderNominalDiaF
        End Get
        Set(ByVal Value As Boolean)
            _pipes(intDIndex).isHeaderNominalDiaF = Value
        End Set
    End Property

    ''' <summary>
    ''' Applies the same flag rule to the T-pipe nominal diameter and isTPipeDiaF.
    ''' </summary>
    WriteOnly Property TPipeNominalDiaInSet(ByVal intDIndex As Short) As Double
        Set(ByVal value As Double)

            With _pipes(intDIndex)

                .dblTPipeNominalDia = value
                If value > 0 Then
                    .isTPipeNominalDiaF = True
                    .isTPipeDiaF = False
                Else
                    .isTPipeNominalDiaF = False
                End If

            End With
        End Set
    End Property

    ''' <summary>
    ''' Falls back to HeaderNominalDiaIn, which can itself fall back to the nozzle. For example,
    ''' with no T-pipe or header values set, no diameter flags on, and a nozzle nominal of 8, this
    ''' returns 8. If isHeaderDiaF is set, it returns 0.
    ''' </summary>
    Property TPipeNominalDiaIn(ByVal intDIndex As Short) As Double
        Get
            If isTPipeNominalDiaF(intDIndex) Then
                TPipeNominalDiaIn = _pipes(intDIndex).dblTPipeNominalDia
            Else
                If isHeaderDiaF(intDIndex) Then
                    TPipeNominalDiaIn = 0
                Else
                    TPipeNominalDiaIn = HeaderNominalDiaIn(intDIndex)
                End If
            End If

        End Get
        Set(ByVal value As Double)
            TPipeNominalDiaInSet(intDIndex) = value
            RaiseEvent UpdateValues()
        End Set
    End Property
    Property isTPipeNominalDiaF(ByVal intDIndex As Short) As Boolean
        Get
            isTPipeNominalDiaF = _pipes(intDIndex).isTPipeNominalDiaF
        End Get
        Set(ByVal Value As Boolean)
            _pipes(intDIndex).isTPipeNominalDiaF = Value
        End Set
    End Property

End Class
End Namespace
