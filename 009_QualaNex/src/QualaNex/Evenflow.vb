' Sizes a vane assembly at a vessel inlet nozzle and prices it, covering vane and ladder geometry,
' the split of cover plates, weights, bolting, pickling, crating and engineering cost. Inputs are
' kept in private fields in metres, kilograms or euros. User-unit properties scale them through
' factors from YEV_SL, public setters raise UpdateAndCalculate, and the ...Set twins write without
' the event. CalcEvenflow turns the current inputs into many cached fields, which most read-only
' geometry properties return, so those values stay stale until it runs again. Weight, bolting,
' cost and crate properties compute on every read from both inputs and caches.
Imports System.Math
Imports AlleRio
Imports System.Convert

Namespace QualaNex
''' <summary>
''' Holds every input in a private field. Many getters swap a stored zero for a default, so a
''' freshly built instance already gives usable geometry. The second block of fields holds outputs,
''' most of which only CalcEvenflow writes.
''' </summary>
Public Class Evenflow

    ''' <summary>
    ''' Supplies the unit conversion factors (diameter, length, small dimension, area, volume,
    ''' weight, currency), Pi and the density unit flag. The user-unit properties multiply by a
    ''' factor on set and divide by it on get, so the stored values stay in metres, kilograms and
    ''' euros.
    ''' </summary>
    Dim YEV_SL As VelteRio.UConv = New VelteRio.UConv()

    ''' <summary>
    ''' Used for circle arithmetic. CalcEvenflow passes the nozzle diameter to CircleAreaCalc, and
    ''' TheoreticalDiamOfInletNozzleMm passes the vane-covered area to CircleDiaCalc.
    ''' </summary>
    Dim TRF As TrayFunc = New TrayFunc

    ''' <summary>
    ''' Boolean inputs. The public property that wraps each one raises UpdateAndCalculate on set,
    ''' and its ...Set twin assigns silently. blnIsBottomCoverBeams is only the user's choice,
    ''' because the isBottomCoverBeams getter can still force True.
    ''' </summary>
    Dim blnIsVesselHorizontal As Boolean
    Dim blnIsCaptureCapApplied As Boolean
    Dim blnIsBottomCoverBeams As Boolean
    Dim blnIsNotPicklingAndPassivatingRequired As Boolean
    ''' <summary>
    ''' Stored in metres. The properties below add user-unit and millimetre views over these fields,
    ''' and the millimetre views feed CalcEvenflow.
    ''' </summary>
    Dim DblEvenflowVesselDiameter As Double
    Dim DblEvenflowInletNozzleDiameter As Double
    Dim DblEvenflowInletNozzleProtrusion As Double
    Dim DblEvenflowManwayDiameter As Double
    Dim DblEvenflowOffsetFromWall As Double
    ''' <summary>
    ''' DblLDRatio only counts while blnIsLDRatioF is True. LDRatioSet sets the flag for any
    ''' positive value. Zero or a negative value clears it, and the span then goes back to the
    ''' automatic length.
    ''' </summary>
    Dim DblLDRatio As Double
    Dim blnIsLDRatioF As Boolean
    ''' <summary>
    ''' Vane and beam shape inputs. For most of them zero means "use the default", because their
    ''' metre getters substitute a fixed value when the field is zero or not positive.
    ''' </summary>
    Dim DblVanePitchChordRatio As Double
    Dim DblVaneRadius As Double
    Dim DblVaneLengthEntrance As Double
    Dim DblVaneChordAngle As Double
    Dim DblVaneNozzlecenterlineAngle As Double
    Dim DblVaneThickness As Double
    Dim DblBeamThickness As Double
    Dim DblBeamHeight As Double
    ''' <summary>
    ''' Cover plate thicknesses in metres. Their user-unit setters scale by SmallDimConversionFactor
    ''' and write the field directly.
    ''' </summary>
    Dim DblCPThicknessType1 As Double
    Dim DblCPThicknessType2 As Double
    Dim DblCPThicknessType3 As Double
    Dim DblCPThicknessType4 As Double
    ''' <summary>
    ''' Cover plate layout inputs in metres. A value that is not positive falls back to the defaults
    ''' in the PlateLtoMLengthM, PlateLWidthM, PlateMtoKLengthM, PlateMWidthM and FlangeHeight...M
    ''' getters.
    ''' </summary>
    Dim DblPlateLtoMLength As Double
    Dim DblPlateLWidth As Double
    Dim DblPlateMtoKLength As Double
    Dim DblPlateMWidth As Double
    Dim DblFlangeHeightFront As Double
    Dim DblFlangeHeightFrontEnd As Double
    Dim DblFlangeHeightMPlate As Double
    Dim DblFlangeHeightKPlate As Double
    Dim DblFlangeHeightLPlate As Double
    Dim DblExtensionAfterLastVane As Double
    Dim DblNozzleToInletClearance As Double
    ''' <summary>
    ''' Hour inputs and euro hourly rates. Per-item hours are later multiplied by counts such as
    ''' vanes, ladder plates or beams.
    ''' </summary>
    Dim DblEngineeringHours As Double
    Dim DblDefaultNumOfProgrammingHours As Double
    Dim DblEngineeringHourCostEuro As Double
    Dim DblShopHourCostEuro As Double
    Dim DblCoverPlateHours As Double
    Dim DblVanesHours As Double
    Dim DblCaptureCapHours As Double
    Dim DblBeamsHours As Double
    Dim DblLadderPlatesHours As Double
    ''' <summary>
    ''' Bottom cover beam count. The public setter raises anything below 3 to 3, while
    ''' intNumOfBeamsSet stores the raw value.
    ''' </summary>
    Dim intEvenflowNumOfBeams As Short
    Dim PoundToEuroD As Double
    Dim USDToEuroD As Double
    Dim strZoneName As String
    Dim strDescription As String
    Dim renneraUnits As String
    ''' <summary>
    ''' Material tables that share one index, so slot i of each array describes the same material.
    ''' Each array holds slots 0 to 6, and intEvenflowMaterialIndex picks the slot used for density
    ''' and bolt prices.
    ''' </summary>
    Dim strEvenflowMaterials(6) As String
    Dim intEvenflowMaterialIndex As Short
    Dim DblPicklingCostEuro As Double
    Dim DblTransportCostEuro As Double
    Dim DblMaterialCostEuroKg(6) As Double
    Dim DblBoltSetM16Euro(6) As Double
    Dim DblBoltSetM12Euro(6) As Double
    Dim DblMaterialDensity(6) As Double
    ''' <summary>
    ''' Up to eleven free-text lines, slots 0 to 10, of which isComment inspects only slots 0 to 7.
    ''' </summary>
    Dim strCommentLine(10) As String
    ''' <summary>
    ''' Hour tables indexed by length band. AssemblyHoursCalc and PackingHoursCalc read slots 0 to
    ''' 4.
    ''' </summary>
    Dim DblEVAssemblyHours(6) As Double
    Dim DblEVPackingHours(6) As Double
    Dim Box_Limits_MmArray(8) As Double
    ''' <summary>
    ''' Per-class crate inside and outside dimensions and weights, read at the class index chosen by
    ''' the band search in BoxInsideLengthM and its sibling properties.
    ''' </summary>
    Dim Box_Inside_Length_Limits_MmArray(8) As Double
    Dim Box_Inside_Width_Limits_MmArray(8) As Double
    Dim Box_Inside_Height_Limits_MmArray(8) As Double
    Dim Box_Outside_Length_Limits_MmArray(8) As Double
    Dim Box_Outside_Width_Limits_MmArray(8) As Double
    Dim Box_Outside_Height_Limits_MmArray(8) As Double
    Dim Box_Weight_Limits_KgArray(8) As Double
    Dim DblPackagingCostLimitEuro(8) As Double
    ''' <summary>
    ''' Upper length bounds that every crate lookup compares against MinCrateLengthM in metres. Slot
    ''' 0 is never compared, so bound k closes the band whose data sits at slot k-1.
    ''' </summary>
    Dim Limits_MmArray(8) As Double

    ''' <summary>
    ''' Outputs of CalcEvenflow, in millimetres unless the name says otherwise. The read-only
    ''' properties below return them unchanged or scaled, so they describe the inputs as of the last
    ''' CalcEvenflow call.
    ''' </summary>
    Dim ActualVanePitchMmCalc As Double
    Dim InletToVesselMm As Double
    Dim CenterDistanceFirstVaneMmCalc As Double
    Dim LadderThicknessMm As Double
    Dim LengthOfVaneLaddersMmCalc As Double
    Dim AutoCalcYEVLengthMm As Double
    Dim ExWidthOfFirstRegionCalc As Double
    Dim TotalVanePitchLengthMmCalc As Double
    Dim CalcEquidistantSpacingZDirectionMmCalc As Double
    Dim DepthOfVaneMm As Double
    Dim XPositionOfFirstVaneMm As Double
    Dim XPositionOfLastVaneMm As Double
    Dim BackOfLastVaneMm As Double
    Dim DistToVesselWallWithLDRatioAppliedMm As Double
    Dim DistToVesselWallMm As Double
    Dim VaneNozzleCenterlineAngleRad As Double
    Dim LadderWidthMm As Double
    Dim MaxVaneHeightMm As Double
    Dim HeightOfVanesMm As Double
    Dim VaneHeightMm As Double
    Dim TotalHtCoveredByLaddersMm As Double
    Dim TotalHeightOfInletNozzleCoveredByCaptureCapMm As Double
    Dim ChordLengthOfCutOutPieceMm As Double
    Dim AreaCoveredByCaptureCapMm2 As Double
    Dim AreaOfInletNozzleMm2 As Double
    Dim AreaCoveredByVanesMm2 As Double
    Dim ActualVanePitchZPositionMm As Double
    Dim TotalHeightOfCaptureCapMm As Double
    Dim intNumOfVaneLaddersStackedCalc As Short
    Dim CERatioMm As Double
    Dim HERatioMm As Double
    Dim C0RatioMm As Double
    Dim EstimatedVanePitchCalc As Double
    Dim EstimatedNumOfVanesCalc As Double
    Dim intNumOfVanesPerLadderCalc As Short
    Dim VaneOverlapMmCalc As Double
    Dim WidthOfYEVInletEndMm As Double
    Dim WidthOfYEVFarEndMm As Double
    Dim YEVCalcLengthMmCalc As Double
    Dim MaxBeamsWidthMmCalc As Double
    Dim BeamWidthMm As Double
    Dim SegmentLengthMm As Double
    Dim FrontCPWidthMm As Double
    Dim EntranceWidthMm As Double
    Dim TotalStraightLengthMm As Double
    Dim intNumOfVanesCalc As Short
    Dim FrontCPMaxWidthMm As Double
    Dim FrontCPRestWidthMm As Double
    Dim LengthEndPlateWith1BladeMm As Double
    Dim LengthEndPlateWith2BladesMm As Double
    Dim intEndPlatesToFitManwayCalc As Short
    Dim EndPlateWithMm As Double
    Dim PlateLMaxWidthMm As Double
    Dim intNumOfBladesLTypeCalc As Short
    Dim intMaxNumOfBladesLTypeCalc As Short
    Dim PlateLActualWidthMm As Double
    Dim PlateLPointL1Mm As Double
    Dim PlateLValidationLengthMm As Double
    Dim intNumOfLPlatesCalc As Short
    Dim LengthCoveredByLPlatesMm As Double
    Dim FinalLengthCoveredByLPlatesMm As Double
    Dim intFinalNumOfLBladesCalc As Short
    Dim intNumOfBladesMorKTypeCalc As Short
    Dim PlateMMaxWidthMm As Double
    Dim intNumOfBladesMTypeCalc As Short
    Dim intMaxNumOfBladesMTypeCalc As Short
    Dim PlateMActualWidthMm As Double
    Dim PlateMPointL1Mm As Double
    Dim PlateMValidationLengthMm As Double
    Dim intNumOfMPlatesCalc As Short
    Dim LengthCoveredByMPlatesMm As Double
    Dim FinalLengthCoveredByMPlatesMm As Double
    Dim intFinalNumOfMBladesCalc As Short
    Dim PlateKMaxWidthMm As Double
    Dim intMaxNumOfBladesKTypeCalc As Short
    Dim PlateKActualWidthMm As Double
    Dim intRemainingNumOfBladesCalc As Short
    Dim intBladesRequiredToCoverKPlatesCalc As Short
    Dim intNumOfBladesToFitManwayCalc As Short
    Dim intNumOfBladesCoverByEndPlateCalc As Short

    ''' <summary>
    ''' Blanks the first two material names and the unit label. The numeric fields start at zero,
    ''' which many getters replace with their defaults.
    ''' </summary>
    Public Sub New()
        strEvenflowMaterials(0) = ""
        strEvenflowMaterials(1) = ""
        renneraUnits = ""
    End Sub

#Region "Events"

    ''' <summary>
    ''' Raised by the user-unit, flag and table setters after the new value is stored. CalcEvenflow
    ''' is not called from inside the class, so the cached results only change when CalcEvenflow
    ''' itself is run.
    ''' </summary>
    Public Event UpdateAndCalculate()

#End Region

#Region "Comments"

    ''' <summary>
    ''' Trimming turns an all-blank entry into an empty string, which isComment treats as no
    ''' comment. An index outside 0 to 10 throws IndexOutOfRangeException.
    ''' </summary>
    Sub SetCommentLine(intIndex As Short, strTxt As String)
        strCommentLine(intIndex) = Trim(strTxt)
    End Sub

    ''' <summary>
    ''' Returns Nothing for a slot that was never set, because the string array starts unfilled.
    ''' </summary>
    Function CommentLine(intIndex As Short) As String

        CommentLine = strCommentLine(intIndex)

    End Function

    ''' <summary>
    ''' True as soon as any of slots 0 to 7 holds text, and slots 8 to 10 never count. In Visual
    ''' Basic, Nothing compares equal to an empty string, so unset slots also count as empty.
    ''' </summary>
    Function isComment() As Boolean

        For k As Short = 0 To 7

            If strCommentLine(k) <> "" Then

                isComment = True
                Exit Function

            End If

        Next

        isComment = False

    End Function

    ''' <summary>
    ''' Pads with 80 spaces and cuts to 80 characters, so each output line has a fixed width. "abc"
    ''' becomes "abc" plus 77 spaces, a 100-character line loses its last 20 characters, and an
    ''' unset slot yields 80 spaces.
    ''' </summary>
    Function GetOutputComment(intIndex As Short) As String
        Dim tmpStr As String = strCommentLine(intIndex) + Space(80)
        GetOutputComment = Left(tmpStr, 80)
    End Function

#End Region

#Region "Evenflow Dimensions Input and Output"

    ''' <summary>
    ''' Orientation switch that changes several defaults and formulas. Horizontal gives LDRatio 3, a
    ''' 0.1 m default vane radius, an automatic span of three nozzle diameters and a zero wall
    ''' distance.
    ''' </summary>
    Public Property isVesselHorizontal As Boolean
        Get
            isVesselHorizontal = blnIsVesselHorizontal
        End Get
        Set(value As Boolean)
            blnIsVesselHorizontal = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    ''' <summary>
    ''' Assigns without raising UpdateAndCalculate, like every other ...Set twin in this class.
    ''' </summary>
    WriteOnly Property isVesselHorizontalSet() As Boolean
        Set(value As Boolean)
            blnIsVesselHorizontal = value
        End Set
    End Property

    ''' <summary>
    ''' A capture cap changes the vertical ladder count to intNumOfLadders and makes
    ''' FinalVaneHeightMm use HeightOfVanesMm. It also adds one pickling item and one programming
    ''' hour, and makes FabCaptureCapHours non-zero.
    ''' </summary>
    Public Property isCaptureCapApplied As Boolean
        Get
            isCaptureCapApplied = blnIsCaptureCapApplied
        End Get
        Set(value As Boolean)
            blnIsCaptureCapApplied = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property isCaptureCapAppliedSet() As Boolean
        Set(value As Boolean)
            blnIsCaptureCapApplied = value
        End Set
    End Property

    ''' <summary>
    ''' The getter can override the stored choice, so reads do not always return what was last
    ''' written.
    ''' </summary>
    Public Property isBottomCoverBeams As Boolean
        Get
            ' Forces True when the vessel is vertical with a diameter of at least 4 m, or when one
            ' ladder with its vanes weighs over 150 kg. And binds tighter than Or, and neither
            ' operator short-circuits, so both weights are always computed. Example: vertical, 3.5
            ' m vessel and a 160 kg ladder gives True even if the user chose False.
            If isVesselHorizontal = False And VesselDiaM >= 4 Or WeightOfLadderPlusVanesKg > 150 Then
                isBottomCoverBeams = True
            Else
                isBottomCoverBeams = blnIsBottomCoverBeams
            End If
        End Get
        Set(value As Boolean)
            blnIsBottomCoverBeams = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property isBottomCoverBeamsSet() As Boolean
        Set(value As Boolean)
            blnIsBottomCoverBeams = value
        End Set
    End Property

    ''' <summary>
    ''' Named in the negative: True switches pickling and passivating off, which makes
    ''' TotalPPCostEuro zero.
    ''' </summary>
    Public Property isNotPicklingAndPassivatingRequired As Boolean
        Get
            isNotPicklingAndPassivatingRequired = blnIsNotPicklingAndPassivatingRequired
        End Get
        Set(value As Boolean)
            blnIsNotPicklingAndPassivatingRequired = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property isNotPicklingAndPassivatingRequiredSet() As Boolean
        Set(value As Boolean)
            blnIsNotPicklingAndPassivatingRequired = value
        End Set
    End Property

    ''' <summary>
    ''' Name of the selected material, read through the default indexed property. An index outside 0
    ''' to 6 throws.
    ''' </summary>
    Public ReadOnly Property strCurrentMaterial As String
        Get
            strCurrentMaterial = strMaterial(intMaterialIndex)
        End Get
    End Property

    ''' <summary>
    ''' Default property, so instance(i) reads or writes material name i directly. The setter raises
    ''' no event.
    ''' </summary>
    Default Public Property strMaterial(intIndex As Short) As String
        Get
            strMaterial = strEvenflowMaterials(intIndex)
        End Get
        Set(value As String)
            strEvenflowMaterials(intIndex) = value
        End Set

    End Property

    ''' <summary>
    ''' Selects the row that the name lookup and the density and bolt-price lookups read, so
    ''' changing it changes every weight and the bolting cost.
    ''' </summary>
    Public Property intMaterialIndex As Short
        Get
            intMaterialIndex = intEvenflowMaterialIndex
        End Get
        Set(value As Short)
            intEvenflowMaterialIndex = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property intMaterialIndexSet() As Short

        Set(value As Short)
            intEvenflowMaterialIndex = value
        End Set

    End Property

    ''' <summary>
    ''' A value below 3 is lifted to 3 and a message box is shown. BeamWidthMm later divides the
    ''' inlet-end width by this count.
    ''' </summary>
    Public Property intNumOfBeams As Short
        Get
            intNumOfBeams = intEvenflowNumOfBeams
        End Get
        Set(value As Short)
            If value < 3 Then
                intEvenflowNumOfBeams = 3
                MsgBox("3 Beam bottom cover selected.")
            Else
                intEvenflowNumOfBeams = value
            End If
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property intNumOfBeamsSet() As Short

        Set(value As Short)
            intEvenflowNumOfBeams = value
        End Set

    End Property

    ''' <summary>
    ''' Stored in metres as value times TwrDiaConversionFactor. The VesselDiaM setter underneath
    ''' raises no event, unlike this one.
    ''' </summary>
    Public Property VesselDia As Double
        Get
            VesselDia = VesselDiaM / YEV_SL.TwrDiaConversionFactor
        End Get
        Set(value As Double)
            VesselDiaM = value * YEV_SL.TwrDiaConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    ''' <summary>
    ''' Millimetre view read by the geometry formulas. A 2.0 m diameter gives 2000 mm.
    ''' </summary>
    Public ReadOnly Property VesselDiaMm As Double
        Get
            VesselDiaMm = VesselDiaM * 1000
        End Get
    End Property

    Public Property VesselDiaM As Double
        Get
            VesselDiaM = DblEvenflowVesselDiameter
        End Get
        Set(value As Double)
            DblEvenflowVesselDiameter = value
        End Set
    End Property

    Public Property InletNozzleDia As Double
        Get
            InletNozzleDia = InletNozzleDiaM / YEV_SL.TwrDiaConversionFactor
        End Get
        Set(value As Double)
            InletNozzleDiaM = value * YEV_SL.TwrDiaConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    ''' <summary>
    ''' Private millimetre view that feeds CalcEvenflow and the height formulas. A 0.4 m nozzle
    ''' gives 400 mm.
    ''' </summary>
    Private ReadOnly Property InletNozzleDiaMm As Double
        Get
            InletNozzleDiaMm = InletNozzleDiaM * 1000
        End Get
    End Property

    Public Property InletNozzleDiaM As Double
        Get
            InletNozzleDiaM = DblEvenflowInletNozzleDiameter
        End Get
        Set(value As Double)
            DblEvenflowInletNozzleDiameter = value
        End Set
    End Property

    Public Property InletNozzleProtrusion As Double
        Get
            InletNozzleProtrusion = InletNozzleProtrusionM / YEV_SL.TwrDiaConversionFactor
        End Get
        Set(value As Double)
            InletNozzleProtrusionM = value * YEV_SL.TwrDiaConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Private ReadOnly Property InletNozzleProtrusionMm As Double
        Get
            InletNozzleProtrusionMm = InletNozzleProtrusionM * 1000
        End Get
    End Property

    Public Property InletNozzleProtrusionM As Double
        Get
            InletNozzleProtrusionM = DblEvenflowInletNozzleProtrusion
        End Get
        Set(value As Double)
            DblEvenflowInletNozzleProtrusion = value
        End Set
    End Property

    Public Property ManwayDia As Double
        Get
            ManwayDia = ManwayDiaM / YEV_SL.TwrDiaConversionFactor
        End Get
        Set(value As Double)
            ManwayDiaM = value * YEV_SL.TwrDiaConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Private ReadOnly Property ManwayDiaMm As Double
        Get
            ManwayDiaMm = ManwayDiaM * 1000
        End Get
    End Property

    Public Property ManwayDiaM As Double
        Get
            ManwayDiaM = DblEvenflowManwayDiameter
        End Get
        Set(value As Double)
            DblEvenflowManwayDiameter = value
        End Set
    End Property

    ''' <summary>
    ''' Wall offset of the front cover. FrontCoverRadiusMm and FrontCPWidthMm subtract its
    ''' millimetre form.
    ''' </summary>
    Public Property OffsetFromWall As Double
        Get
            OffsetFromWall = OffsetFromWallM / YEV_SL.TwrDiaConversionFactor
        End Get
        Set(value As Double)
            OffsetFromWallM = value * YEV_SL.TwrDiaConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property OffsetFromWallM As Double
        Get
            OffsetFromWallM = DblEvenflowOffsetFromWall
        End Get
        Set(value As Double)
            DblEvenflowOffsetFromWall = value
        End Set
    End Property

    Private ReadOnly Property OffsetFromWallMm As Double
        Get
            OffsetFromWallMm = OffsetFromWallM * 1000
        End Get
    End Property

    Public ReadOnly Property FrontCoverRadius As Double
        Get
            FrontCoverRadius = FrontCoverRadiusMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Vessel radius less the wall offset, so a 2000 mm vessel with a 50 mm offset gives 950 mm.
    ''' CalcEvenflow uses it to find where the inlet-end width meets this arc.
    ''' </summary>
    Public ReadOnly Property FrontCoverRadiusMm As Double
        Get
            FrontCoverRadiusMm = VesselDiaMm / 2 - OffsetFromWallMm
        End Get
    End Property

    ''' <summary>
    ''' Resolution order: a user ratio set through LDRatioSet wins, horizontal vessels then use a
    ''' fixed 3, and otherwise the ratio is the automatic span over the nozzle diameter. The last
    ''' branch reads AutoCalcYEVLengthMm, so it reflects the last CalcEvenflow run.
    ''' </summary>
    Public Property LDRatio As Double
        Get
            If isLDRatioF Then
                LDRatio = DblLDRatio
            ElseIf isVesselHorizontal Then
                LDRatio = 3
            Else
                LDRatio = LDRatioWithAutoCalc
            End If
        End Get

        Set(value As Double)
            LDRatioSet = value
            RaiseEvent UpdateAndCalculate()
        End Set

    End Property

    ''' <summary>
    ''' Stores the ratio and derives the fixed flag from its sign. A value of 2.5 pins the span to
    ''' 2.5 nozzle diameters, while 0 clears the flag and restores automatic sizing.
    ''' </summary>
    WriteOnly Property LDRatioSet() As Double
        Set(value As Double)
            DblLDRatio = value
            If value > 0 Then
                isLDRatioF = True
            Else
                isLDRatioF = False
            End If
        End Set
    End Property

    Public Property isLDRatioF As Boolean
        Get
            isLDRatioF = blnIsLDRatioF
        End Get
        Set(value As Boolean)
            blnIsLDRatioF = value
        End Set
    End Property

    Public Property PitchChordRatio As Double
        Get
            ' A stored exact zero reads as 0.9.
            If DblVanePitchChordRatio = 0 Then
                PitchChordRatio = 0.9
            Else
                PitchChordRatio = DblVanePitchChordRatio
            End If
        End Get
        Set(value As Double)
            ' The public setter raises anything below 0.7 to 0.7 and shows a message, whereas
            ' PitchChordRatioSet stores its value as given.
            If value < 0.7 Then
                DblVanePitchChordRatio = 0.7
                MsgBox("The Vane Pitch:Chord ratio is too low and is reset to 0.7")
            Else
                DblVanePitchChordRatio = value
            End If
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property PitchChordRatioSet() As Double
        Set(value As Double)
            DblVanePitchChordRatio = value
        End Set
    End Property

    Public Property VaneRadius As Double
        Get
            VaneRadius = VaneRadiusM / YEV_SL.TwrDiaConversionFactor
        End Get
        Set(value As Double)
            VaneRadiusM = value * YEV_SL.TwrDiaConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property VaneRadiusMm As Double
        Get
            VaneRadiusMm = VaneRadiusM * 1000
        End Get
        Set(value As Double)
            VaneRadiusM = value * 0.001
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    ''' <summary>
    ''' With no radius stored, the default depends on orientation: 0.1 m horizontal, 0.05 m
    ''' vertical. Only an exact zero triggers the default.
    ''' </summary>
    Public Property VaneRadiusM As Double
        Get
            If DblVaneRadius = 0 Then
                If isVesselHorizontal Then
                    VaneRadiusM = 0.1
                Else
                    VaneRadiusM = 0.05
                End If
            Else
                VaneRadiusM = DblVaneRadius
            End If

        End Get
        Set(value As Double)
            DblVaneRadius = value
        End Set
    End Property

    Public Property VaneLengthEntrance As Double
        Get
            VaneLengthEntrance = VaneLengthEntranceM / YEV_SL.TwrDiaConversionFactor
        End Get
        Set(value As Double)
            VaneLengthEntranceM = value * YEV_SL.TwrDiaConversionFactor
            ' The floor is checked on the converted metre value, so 30 mm applies in any user
            ' unit. The getter applies the same 30 mm to a stored zero or negative value.
            If VaneLengthEntranceM < 0.03 Then
                VaneLengthEntranceM = 0.03
                MsgBox("Vane Length < 30 mm, resetting to 30 mm")
            End If
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public ReadOnly Property VaneLengthEntranceMm As Double
        Get
            VaneLengthEntranceMm = VaneLengthEntranceM * 1000
        End Get
    End Property

    Public Property VaneLengthEntranceM As Double
        Get
            If DblVaneLengthEntrance > 0 Then
                VaneLengthEntranceM = DblVaneLengthEntrance
            Else
                VaneLengthEntranceM = 0.03
            End If
        End Get
        Set(value As Double)
            DblVaneLengthEntrance = value
        End Set
    End Property

    ''' <summary>
    ''' The exit leg is tied to the radius at 40 percent, so a 50 mm radius gives a 20 mm exit.
    ''' </summary>
    Private ReadOnly Property VaneLengthExitM As Double
        Get
            VaneLengthExitM = VaneRadiusM * 0.4
        End Get
    End Property

    Public ReadOnly Property VaneLengthExitMm As Double
        Get
            VaneLengthExitMm = VaneLengthExitM * 1000
        End Get
    End Property

    Public ReadOnly Property VaneLengthExit As Double
        Get
            VaneLengthExit = VaneLengthExitM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Arc angle of the curved vane section. A value that is not positive reads as 95 degrees.
    ''' CalcEvenflow derives the vane chord from this angle.
    ''' </summary>
    Public Property VaneChordAngleDeg As Double
        Get
            If DblVaneChordAngle > 0 Then
                VaneChordAngleDeg = DblVaneChordAngle
            Else
                VaneChordAngleDeg = 95
            End If
        End Get
        Set(value As Double)
            DblVaneChordAngle = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    ''' <summary>
    ''' Converted with YEV_SL.Pi, so 95 degrees gives about 1.658 rad.
    ''' </summary>
    Public ReadOnly Property VaneChordAngleRad As Double
        Get
            VaneChordAngleRad = VaneChordAngleDeg * YEV_SL.Pi / 180
        End Get
    End Property

    WriteOnly Property VaneChordAngleDegSet() As Double
        Set(value As Double)
            DblVaneChordAngle = value
        End Set
    End Property

    Public Property VaneNozzleCenterlineAngleDeg As Double
        Get
            VaneNozzleCenterlineAngleDeg = DblVaneNozzlecenterlineAngle
        End Get
        Set(value As Double)
            DblVaneNozzlecenterlineAngle = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property VaneNozzleCenterlineAngleDegSet() As Double
        Set(value As Double)
            DblVaneNozzlecenterlineAngle = value
        End Set
    End Property

    Public Property VaneThickness As Double
        Get
            VaneThickness = VaneThicknessM / YEV_SL.SmallDimConversionFactor
        End Get
        Set(value As Double)
            VaneThicknessM = value * YEV_SL.SmallDimConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 3 mm when nothing positive is stored. The thickness enters DepthOfVaneMm, the
    ''' pitch, the vane weight and the far-end width.
    ''' </summary>
    Public Property VaneThicknessM As Double
        Get
            If DblVaneThickness > 0 Then
                VaneThicknessM = DblVaneThickness
            Else
                VaneThicknessM = 0.003
            End If
        End Get
        Set(value As Double)
            DblVaneThickness = value
        End Set
    End Property

    Public Property VaneThicknessMm As Double
        Get
            VaneThicknessMm = VaneThicknessM * 1000
        End Get
        Set(value As Double)
            VaneThicknessM = value * 0.001
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property BeamThickness As Double
        Get
            BeamThickness = BeamThicknessM / YEV_SL.SmallDimConversionFactor
        End Get
        Set(value As Double)
            BeamThicknessM = value * YEV_SL.SmallDimConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property BeamThicknessM As Double
        Get
            ' Defaults to 2 mm. It multiplies the beam areas in WeightOfBeamsKg and
            ' CenterBeamsWeightKg.
            If DblBeamThickness > 0 Then
                BeamThicknessM = DblBeamThickness
            Else
                BeamThicknessM = 0.002
            End If
        End Get
        Set(value As Double)
            DblBeamThickness = value
        End Set
    End Property

    Public Property BeamThicknessMm As Double
        Get
            BeamThicknessMm = BeamThicknessM * 1000
        End Get
        Set(value As Double)
            BeamThicknessM = value * 0.001
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property BeamHeight As Double
        Get
            BeamHeight = BeamHeightM / YEV_SL.LengthConversionFactor
        End Get
        Set(value As Double)
            BeamHeightM = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    ''' <summary>
    ''' No default applies. A zero beam height drops the side webs from AreaOfBeamsMm2Calc and makes
    ''' MaxBeamsWidthMmCalc equal to the clear manway width.
    ''' </summary>
    Public Property BeamHeightM As Double
        Get
            BeamHeightM = DblBeamHeight
        End Get
        Set(value As Double)
            DblBeamHeight = value
        End Set
    End Property

    Private ReadOnly Property BeamHeightMm As Double
        Get
            BeamHeightMm = BeamHeightM * 1000
        End Get
    End Property

    Public Property CPThicknessType1 As Double
        Get
            CPThicknessType1 = CPThicknessType1M / YEV_SL.SmallDimConversionFactor
        End Get
        Set(value As Double)
            DblCPThicknessType1 = value * YEV_SL.SmallDimConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property CPThicknessType1M As Double
        Get
            CPThicknessType1M = DblCPThicknessType1
        End Get
        Set(value As Double)
            DblCPThicknessType1 = value
        End Set
    End Property

    Public Property CPThicknessType2 As Double
        Get
            CPThicknessType2 = CPThicknessType2M / YEV_SL.SmallDimConversionFactor
        End Get
        Set(value As Double)
            DblCPThicknessType2 = value * YEV_SL.SmallDimConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property CPThicknessType2M As Double
        Get
            CPThicknessType2M = DblCPThicknessType2
        End Get
        Set(value As Double)
            DblCPThicknessType2 = value
        End Set
    End Property

    Public Property CPThicknessType3 As Double
        Get
            CPThicknessType3 = CPThicknessType3M / YEV_SL.SmallDimConversionFactor
        End Get
        Set(value As Double)
            DblCPThicknessType3 = value * YEV_SL.SmallDimConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property CPThicknessType3M As Double
        Get
            CPThicknessType3M = DblCPThicknessType3
        End Get
        Set(value As Double)
            DblCPThicknessType3 = value
        End Set
    End Property

    Public Property CPThicknessType4 As Double
        Get
            CPThicknessType4 = CPThicknessType4M / YEV_SL.SmallDimConversionFactor
        End Get
        Set(value As Double)
            DblCPThicknessType4 = value * YEV_SL.SmallDimConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property CPThicknessType4M As Double
        Get
            CPThicknessType4M = DblCPThicknessType4
        End Get
        Set(value As Double)
            DblCPThicknessType4 = value
        End Set
    End Property

    Public ReadOnly Property VaneLadderThickness As Double
        Get
            VaneLadderThickness = VaneLadderThicknessM / YEV_SL.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Returns the ladder thickness CalcEvenflow picked, 3 or 5 mm, in metres.
    ''' </summary>
    Public ReadOnly Property VaneLadderThicknessM As Double
        Get
            VaneLadderThicknessM = LadderThicknessMm / 1000
        End Get
    End Property

    Public ReadOnly Property ManwayClearance As Double
        Get
            ManwayClearance = ManwayClearanceMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Fixed 20 mm taken off the manway diameter wherever a part must pass through the manway.
    ''' </summary>
    Private ReadOnly Property ManwayClearanceMm As Double
        Get
            ManwayClearanceMm = 20
        End Get
    End Property

    Public ReadOnly Property DepthOfVane As Double
        Get
            DepthOfVane = DepthOfVaneMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property ExtensionAfterLastVane As Double
        Get
            ExtensionAfterLastVane = ExtensionAfterLastVaneMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The getter always returns 10 mm. CalcEvenflow uses it in the automatic span, the wall
    ''' distance and YEVCalcLengthMmCalc.
    ''' </summary>
    Private Property ExtensionAfterLastVaneMm As Double
        Get
            ExtensionAfterLastVaneMm = 10
        End Get
        Set(value As Double)
            DblExtensionAfterLastVane = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property ExtensionAfterLastVaneMmSet() As Double
        Set(value As Double)
            DblExtensionAfterLastVane = value
        End Set
    End Property

    Public Property NozzleToInletClearance As Double
        Get
            NozzleToInletClearance = NozzleToInletClearanceM / YEV_SL.LengthConversionFactor
        End Get
        Set(value As Double)
            NozzleToInletClearanceM = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Private ReadOnly Property NozzleToInletClearanceMm As Double
        Get
            NozzleToInletClearanceMm = NozzleToInletClearanceM * 1000
        End Get
    End Property

    ''' <summary>
    ''' Gap between the nozzle and the first vane region. A value that is not positive reads as 25
    ''' mm.
    ''' </summary>
    Public Property NozzleToInletClearanceM As Double
        Get
            If DblNozzleToInletClearance > 0 Then
                NozzleToInletClearanceM = DblNozzleToInletClearance
            Else
                NozzleToInletClearanceM = 0.025
            End If
        End Get
        Set(value As Double)
            DblNozzleToInletClearance = value

        End Set
    End Property

#End Region

#Region "Evenflow Limitations"

    ''' <summary>
    ''' Depth of the wall at the nozzle edge, or the protrusion if that is longer, as set by
    ''' CalcEvenflow.
    ''' </summary>
    Public ReadOnly Property InletToVessel As Double
        Get
            InletToVessel = InletToVesselMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property MinRequiredDistToVesselWall As Double
        Get
            MinRequiredDistToVesselWall = MinRequiredDistToVesselWallMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Minimum wall clearance scales with the vessel, so a 2000 mm vessel needs 80 mm. The vertical
    ''' automatic span subtracts it.
    ''' </summary>
    Private ReadOnly Property MinRequiredDistToVesselWallMm As Double
        Get
            MinRequiredDistToVesselWallMm = VesselDiaMm / 25
        End Get
    End Property

#End Region

#Region "Evenflow Calculations"

    ''' <summary>
    ''' Without a user ratio this returns 100, so MaxYEVLengthFromLDRatioMm becomes 100 nozzle
    ''' diameters. ActualDistanceYEVBladesMm does not use that value in this case.
    ''' </summary>
    Public ReadOnly Property LDRatioWithManualCalc As Double
        Get
            If isLDRatioF Then
                LDRatioWithManualCalc = LDRatio
            Else
                LDRatioWithManualCalc = 100
            End If
        End Get
    End Property

    Public ReadOnly Property DistToVesselWallWithLDRatioApplied As Double
        Get
            DistToVesselWallWithLDRatioApplied = DistToVesselWallWithLDRatioAppliedMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property MaxYEVLengthFromLDRatio As Double
        Get
            MaxYEVLengthFromLDRatio = MaxYEVLengthFromLDRatioMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Private ReadOnly Property MaxYEVLengthFromLDRatioMm As Double
        Get
            MaxYEVLengthFromLDRatioMm = LDRatioWithManualCalc * InletNozzleDiaMm
        End Get
    End Property

    Public ReadOnly Property AutoCalcYEVLength As Double
        Get
            AutoCalcYEVLength = AutoCalcYEVLengthMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' An automatic span of 1864.8 mm over a 400 mm nozzle gives about 4.66. A zero nozzle diameter
    ''' returns 0 instead of dividing.
    ''' </summary>
    Public ReadOnly Property LDRatioWithAutoCalc As Double
        Get
            If InletNozzleDiaMm > 0 Then
                LDRatioWithAutoCalc = AutoCalcYEVLengthMm / InletNozzleDiaMm
            Else
                LDRatioWithAutoCalc = 0
            End If

        End Get
    End Property

    Public ReadOnly Property ActualDistanceYEVBlades As Double
        Get
            ActualDistanceYEVBlades = ActualDistanceYEVBladesMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The blade span that CalcEvenflow builds on: the fixed ratio times the nozzle diameter when a
    ''' ratio was set, otherwise the automatic length. CalcEvenflow assigns AutoCalcYEVLengthMm
    ''' before it first reads this.
    ''' </summary>
    Public ReadOnly Property ActualDistanceYEVBladesMm As Double
        Get
            If isLDRatioF Then
                ActualDistanceYEVBladesMm = MaxYEVLengthFromLDRatioMm
            Else
                ActualDistanceYEVBladesMm = AutoCalcYEVLengthMm
            End If
        End Get
    End Property

    ''' <summary>
    ''' Axial position of the first vane from CalcEvenflow in metres, 45.2 mm in the worked vertical
    ''' example.
    ''' </summary>
    Public ReadOnly Property XPositionOfFirstVaneM As Double
        Get
            XPositionOfFirstVaneM = XPositionOfFirstVaneMm / 1000
        End Get
    End Property

    Public ReadOnly Property XPositionOfLastVaneM As Double
        Get
            XPositionOfLastVaneM = XPositionOfLastVaneMm / 1000
        End Get
    End Property

    Public ReadOnly Property XPositionOfFirstVane As Double
        Get
            XPositionOfFirstVane = XPositionOfFirstVaneM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property XPositionOfLastVane As Double
        Get
            XPositionOfLastVane = XPositionOfLastVaneM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The last vane's position plus one vane depth, for example 1827 + 83 = 1910 mm.
    ''' </summary>
    Public ReadOnly Property BackOfLastVane As Double
        Get
            BackOfLastVane = BackOfLastVaneMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property ClearanceFirstVaneToNozzleWall As Double
        Get
            ClearanceFirstVaneToNozzleWall = ClearanceFirstVaneToNozzleWallMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Private ReadOnly Property ClearanceFirstVaneToNozzleWallMm As Double
        Get
            ClearanceFirstVaneToNozzleWallMm = 3
        End Get
    End Property

    Public ReadOnly Property LadderWidthM As Double
        Get
            LadderWidthM = LadderWidthMm / 1000
        End Get
    End Property

    Public ReadOnly Property LadderWidth As Double
        Get
            LadderWidth = LadderWidthM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property MaxVaneHeight As Double
        Get
            MaxVaneHeight = MaxVaneHeightMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Clear manway diameter after the fixed 20 mm. It is converted with the diameter factor rather
    ''' than the length factor.
    ''' </summary>
    Public ReadOnly Property ManwayIDInternal As Double
        Get
            ManwayIDInternal = (ManwayDiaMm - ManwayClearanceMm) / 1000 / YEV_SL.TwrDiaConversionFactor
        End Get
    End Property

    Public ReadOnly Property VaneHeightM As Double
        Get
            VaneHeightM = VaneHeightMm / 1000

        End Get
    End Property

    Public ReadOnly Property VaneHeight As Double
        Get
            VaneHeight = VaneHeightM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property CenterDistanceFirstVane As Double
        Get
            CenterDistanceFirstVane = CenterDistanceFirstVaneMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property CenterDistanceFirstVaneMm As Double
        Get
            CenterDistanceFirstVaneMm = CenterDistanceFirstVaneMmCalc
        End Get
    End Property

    Public ReadOnly Property DistFirstVaneFromSymmetryPlane As Double
        Get
            DistFirstVaneFromSymmetryPlane = DistFirstVaneFromSymmetryPlaneMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The first vane sits 3 mm outside the nozzle bore, so a 400 mm nozzle puts it 203 mm from the
    ''' symmetry plane.
    ''' </summary>
    Public ReadOnly Property DistFirstVaneFromSymmetryPlaneMm As Double
        Get
            DistFirstVaneFromSymmetryPlaneMm = InletNozzleDiaMm / 2 + ClearanceFirstVaneToNozzleWallMm
        End Get
    End Property

    Public ReadOnly Property ZPosOfTheFirstVaneM As Double
        Get
            ZPosOfTheFirstVaneM = _
                Fix(DistFirstVaneFromSymmetryPlaneMm + 0.99) / 1000
        End Get
    End Property

    ''' <summary>
    ''' Adding 0.99 before truncating rounds up to whole millimetres: 203.0 stays 203, 203.2 becomes
    ''' 204. Fractions of 0.01 or less are dropped, so 203.005 stays 203.
    ''' </summary>
    Public ReadOnly Property intZPosOfTheFirstVaneMm As Short
        Get
            intZPosOfTheFirstVaneMm = _
                Fix(DistFirstVaneFromSymmetryPlaneMm + 0.99)
        End Get
    End Property

    Public ReadOnly Property ZPosOfTheFirstVane As Double
        Get
            ZPosOfTheFirstVane = intZPosOfTheFirstVaneMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Lateral step between successive vanes: the first-vane offset over the number of gaps, 203 /
    ''' 28 ≈ 7.25 mm. It also feeds the ladder thickness choice.
    ''' </summary>
    Public ReadOnly Property CalcEquidistantSpacingZDirection As Double
        Get
            CalcEquidistantSpacingZDirection = CalcEquidistantSpacingZDirectionMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property CalcEquidistantSpacingZDirectionMm As Double
        Get
            CalcEquidistantSpacingZDirectionMm = CalcEquidistantSpacingZDirectionMmCalc
        End Get
    End Property

    Public ReadOnly Property EstimatedVanePitch As Double
        Get
            EstimatedVanePitch = EstimatedVanePitchCalc / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property ActualVanePitch As Double
        Get
            ActualVanePitch = ActualVanePitchMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property


    ''' <summary>
    ''' Computed by the same formula as the equidistant Z spacing, so both report the same value.
    ''' </summary>
    Public ReadOnly Property ActualVanePitchZPosition As Double
        Get
            ActualVanePitchZPosition = ActualVanePitchZPositionMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Reports the angle CalcEvenflow derived from the first-vane offset and the total pitch
    ''' length.
    ''' </summary>
    Public ReadOnly Property LadderNozzleCenterlineAngleDeg As Double
        Get
            LadderNozzleCenterlineAngleDeg = VaneNozzleCenterlineAngleRad * 180 / YEV_SL.Pi
        End Get
    End Property

    Public ReadOnly Property LengthOfVaneLaddersM As Double
        Get
            LengthOfVaneLaddersM = LengthOfVaneLaddersMmCalc / 1000
        End Get
    End Property

    Public ReadOnly Property LengthOfVaneLadders As Double
        Get
            LengthOfVaneLadders = LengthOfVaneLaddersM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Same formula CalcEvenflow uses for its stacked count, evaluated live. The active height is
    ''' the nozzle diameter plus 20 mm, so a 1000 mm nozzle with a 573 mm maximum vane height gives
    ''' Fix(1020 / 573) + 1 = 2. A zero vane height falls back to 1.
    ''' </summary>
    Public ReadOnly Property intNumOfVaneLaddersPerSide As Short
        Get
            If MaxVaneHeightMm > 0 Then
                intNumOfVaneLaddersPerSide = Fix((InletNozzleDiaMm + 20) / MaxVaneHeightMm) + 1
            Else
                intNumOfVaneLaddersPerSide = 1
            End If
        End Get
    End Property

    ''' <summary>
    ''' One fewer than per side. With a capture cap this becomes the vertical ladder count, and for
    ''' a 400 mm nozzle with 573 mm vanes it is 0, which makes the vane and ladder plate counts
    ''' zero.
    ''' </summary>
    Public ReadOnly Property intNumOfLadders As Short
        Get
            intNumOfLadders = intNumOfVaneLaddersPerSide - 1
        End Get
    End Property

    Public ReadOnly Property TotalHtOfEvenflowActiveArea As Double
        Get
            TotalHtOfEvenflowActiveArea = TotalHtOfEvenflowActiveAreaMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Active height is the nozzle diameter plus 20 mm, so a 400 mm nozzle gives 420 mm.
    ''' </summary>
    Private ReadOnly Property TotalHtOfEvenflowActiveAreaMm As Double
        Get
            TotalHtOfEvenflowActiveAreaMm = InletNozzleDiaMm + 20
        End Get
    End Property

    Public ReadOnly Property TotalHtCoveredByLadders As Double
        Get
            TotalHtCoveredByLadders = TotalHtCoveredByLaddersMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property HeightOfVanes As Double
        Get
            HeightOfVanes = HeightOfVanesMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property FinalVaneHeight As Double
        Get
            FinalVaneHeight = FinalVaneHeightMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' With a capture cap the vanes use the full ladder height less two ladder thicknesses. Without
    ''' one they use the share of the active height given to each stacked level.
    ''' </summary>
    Private ReadOnly Property FinalVaneHeightMm As Double
        Get
            If isCaptureCapApplied Then
                FinalVaneHeightMm = HeightOfVanesMm
            Else
                FinalVaneHeightMm = VaneHeightMm
            End If
        End Get
    End Property

    Public ReadOnly Property TotalHeightOfCaptureCap As Double
        Get
            TotalHeightOfCaptureCap = TotalHeightOfCaptureCapMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property TotalHeightOfInletNozzleCoveredByCaptureCap As Double
        Get
            TotalHeightOfInletNozzleCoveredByCaptureCap = TotalHeightOfInletNozzleCoveredByCaptureCapMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property ChordLengthOfCutOutPiece As Double
        Get
            ChordLengthOfCutOutPiece = ChordLengthOfCutOutPieceMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property AreaOfInletNozzle As Double
        Get
            AreaOfInletNozzle = AreaOfInletNozzleMm2 / 1000000 / YEV_SL.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property AreaCoveredByCaptureCap As Double
        Get
            AreaCoveredByCaptureCap = AreaCoveredByCaptureCapMm2 / 1000000 / YEV_SL.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property AreaCoveredByVanes As Double
        Get
            AreaCoveredByVanes = AreaCoveredByVanesMm2 / 1000000 / YEV_SL.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Share of the nozzle area behind the capture cap, or zero when the nozzle area is zero.
    ''' </summary>
    Public ReadOnly Property AreaCoveredByCaptureCapPct As Double
        Get
            If AreaOfInletNozzleMm2 > 0 Then
                AreaCoveredByCaptureCapPct = 100 * AreaCoveredByCaptureCapMm2 / AreaOfInletNozzleMm2
            Else
                AreaCoveredByCaptureCapPct = 0
            End If
        End Get
    End Property

    Public ReadOnly Property TheoreticalDiamOfInletNozzle As Double
        Get
            TheoreticalDiamOfInletNozzle = TheoreticalDiamOfInletNozzleMm / 1000 / YEV_SL.TwrDiaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Diameter of a circle with the vane-covered area in millimetres, as returned by
    ''' TRF.CircleDiaCalc.
    ''' </summary>
    Private ReadOnly Property TheoreticalDiamOfInletNozzleMm As Double
        Get
            TheoreticalDiamOfInletNozzleMm = TRF.CircleDiaCalc(AreaCoveredByVanesMm2)
        End Get
    End Property

    ''' <summary>
    ''' Example: 203 + 50 + 20 + (50 + 20) = 343 mm over 0.7854 × 2000 = 1570.8 mm gives about 21.8
    ''' percent. A zero vessel diameter returns 0.
    ''' </summary>
    Public ReadOnly Property BlockageAreaVaneCoverPct As Double
        Get
            If VesselDiaMm > 0 Then
                BlockageAreaVaneCoverPct = 100 * _
                                       (DistFirstVaneFromSymmetryPlaneMm + VaneRadiusMm + VaneLengthExitMm + (VaneRadiusMm + VaneLengthExitMm)) / _
                                       (YEV_SL.Pi / 4 * VesselDiaMm)
            Else
                BlockageAreaVaneCoverPct = 0
            End If
        End Get
    End Property

    Public ReadOnly Property VaneOverlap As Double
        Get
            VaneOverlap = VaneOverlapMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The wall clearance CalcEvenflow stored, which it sets to zero for horizontal vessels.
    ''' </summary>
    Public ReadOnly Property DistToVesselWall As Double
        Get
            DistToVesselWall = DistToVesselWallMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' A capture cap takes the top level, so the count comes from intNumOfLadders, which is the
    ''' per-side count minus one. Without a cap it is CalcEvenflow's stacked count.
    ''' </summary>
    Public ReadOnly Property intNumOfVaneLaddersStackedVertically As Short
        Get
            If isCaptureCapApplied Then
                intNumOfVaneLaddersStackedVertically = intNumOfLadders
            Else
                intNumOfVaneLaddersStackedVertically = intNumOfVaneLaddersStacked
            End If
        End Get
    End Property

    Public ReadOnly Property WidthOfYEVInletEndM As Double
        Get
            WidthOfYEVInletEndM = WidthOfYEVInletEndMm / 1000
        End Get
    End Property

    Public ReadOnly Property WidthOfYEVFarEndM As Double
        Get
            WidthOfYEVFarEndM = WidthOfYEVFarEndMm / 1000
        End Get
    End Property

    Public ReadOnly Property WidthOfYEVInletEnd As Double
        Get
            WidthOfYEVInletEnd = WidthOfYEVInletEndM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property WidthOfYEVFarEnd As Double
        Get
            WidthOfYEVFarEnd = WidthOfYEVFarEndM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property YEVCalcLength As Double
        Get
            YEVCalcLength = YEVCalcLengthMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property MaxBeamsWidth As Double
        Get
            MaxBeamsWidth = MaxBeamsWidthMmCalc / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Inlet-end width split evenly across the beams, so 581 mm over 3 beams gives about 194 mm.
    ''' </summary>
    Public ReadOnly Property BeamWidth As Double
        Get
            BeamWidth = BeamWidthMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property CenterBeamsWeight As Double
        Get
            CenterBeamsWeight = CenterBeamsWeightKg / YEV_SL.WeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Beam width plus two heights, times thickness, times the span from first to last vane plus
    ''' radius and 30 mm, converted from cubic millimetres to cubic metres. The result is multiplied
    ''' by a fixed 8000 rather than the selected density. Int truncates only the summed width.
    ''' </summary>
    Private ReadOnly Property CenterBeamsWeightKg As Double
        Get
            CenterBeamsWeightKg = Int(BeamWidthMm + BeamHeightMm + BeamHeightMm) * BeamThicknessMm * _
                                  (XPositionOfLastVaneMm - XPositionOfFirstVaneMm + VaneRadiusMm + 30) / 1000000000 * 8000
        End Get
    End Property

    ''' <summary>
    ''' Density in the caller's unit. Unit ID 0 passes kg/m3 through, any other ID divides by
    ''' KgM3toLbFt3CFac, and the setter applies the inverse.
    ''' </summary>
    Public Property MaterialDensity(intIndex As Short) As Double
        Get
            If YEV_SL.intCurrentFFactorUnitID = 0 Then
                MaterialDensity = MaterialDensityKgM3(intIndex)
            Else
                MaterialDensity = MaterialDensityKgM3(intIndex) / YEV_SL.KgM3toLbFt3CFac
            End If
        End Get
        Set(value As Double)
            If YEV_SL.intCurrentFFactorUnitID = 0 Then
                MaterialDensityKgM3(intIndex) = value
            Else
                MaterialDensityKgM3(intIndex) = value * YEV_SL.KgM3toLbFt3CFac
            End If
        End Set
    End Property

    ''' <summary>
    ''' Raw kg/m3 store that the vane, ladder plate, beam and front support weights read.
    ''' </summary>
    Public Property MaterialDensityKgM3(intIndex As Short) As Double
        Get
            MaterialDensityKgM3 = DblMaterialDensity(intIndex)
        End Get
        Set(value As Double)
            DblMaterialDensity(intIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' Two ladders per stacked level, each carrying intNumOfVanesPerLadder vanes, so one level with
    ''' 29 vanes gives 58.
    ''' </summary>
    Public ReadOnly Property intTotalNumOfVanes As Short
        Get
            intTotalNumOfVanes = intNumOfVaneLaddersStackedVertically * 2 * intNumOfVanesPerLadder
        End Get
    End Property

    ''' <summary>
    ''' Fixed 15 mm nose added to each vane's developed length.
    ''' </summary>
    Public ReadOnly Property LengthOfVaneNose As Double
        Get
            LengthOfVaneNose = (LengthOfVaneNoseMm / 1000) / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Private ReadOnly Property LengthOfVaneNoseMm As Double
        Get
            LengthOfVaneNoseMm = 15
        End Get
    End Property

    Public ReadOnly Property TotalAreaOfVanes As Double
        Get
            TotalAreaOfVanes = TotalAreaOfVanesMM2 / YEV_SL.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The result is in square metres. It takes the developed vane length (entrance, 15 mm nose,
    ''' exit plus 15 mm, and the arc 2πR × angle / 360), times the vane height, divides by 1e6 and
    ''' multiplies by the vane count. Example: a 50 mm radius at 95 degrees gives an 82.9 mm arc and
    ''' a 162.9 mm length. At 420 mm height that is 0.0684 m2 per vane, or 3.97 m2 for 58 vanes.
    ''' </summary>
    Private ReadOnly Property TotalAreaOfVanesMM2 As Double
        Get
            TotalAreaOfVanesMM2 = ((VaneLengthEntranceMm + LengthOfVaneNoseMm +
                                   (VaneLengthExitMm + 15) + 6.283184 * VaneRadiusMm * VaneChordAngleDeg / 360) *
                                   FinalVaneHeightMm) / 1000000 * intTotalNumOfVanes
        End Get
    End Property

    Public ReadOnly Property TotalWeightOfVanes As Double
        Get
            TotalWeightOfVanes = TotalWeightOfVanesKg / YEV_SL.WeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Square metres times a thickness in millimetres, over 1000, gives cubic metres, and times
    ''' kg/m3 gives kilograms. Example: 3.97 × 3 / 1000 × 8000 ≈ 95 kg.
    ''' </summary>
    Private ReadOnly Property TotalWeightOfVanesKg As Double
        Get
            TotalWeightOfVanesKg = TotalAreaOfVanesMM2 * VaneThicknessMm * MaterialDensityKgM3(intMaterialIndex) / 1000
        End Get
    End Property

    ''' <summary>
    ''' Four plates per stacked level: two ladders with two side plates each.
    ''' </summary>
    Public ReadOnly Property intNumOfLadderPlates As Double
        Get
            intNumOfLadderPlates = 4 * intNumOfVaneLaddersStackedVertically
        End Get
    End Property

    Public ReadOnly Property TotalAreaOfLadderPlates As Double
        Get
            TotalAreaOfLadderPlates = TotalAreaOfLadderPlatesMm2 / YEV_SL.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' In square metres: ladder width times ladder length for each plate, times the plate count,
    ''' over 1e6.
    ''' </summary>
    Private ReadOnly Property TotalAreaOfLadderPlatesMm2 As Double
        Get
            TotalAreaOfLadderPlatesMm2 = LadderWidthMm * LengthOfVaneLaddersMmCalc * intNumOfLadderPlates / 1000000
        End Get
    End Property

    Public ReadOnly Property TotalWeightOfLadderPlates As Double
        Get
            TotalWeightOfLadderPlates = TotalWeightOfLadderPlatesKg / YEV_SL.WeightConversionFactor
        End Get
    End Property

    Private ReadOnly Property TotalWeightOfLadderPlatesKg As Double
        Get
            TotalWeightOfLadderPlatesKg = TotalAreaOfLadderPlatesMm2 * LadderThicknessMm * MaterialDensityKgM3(intMaterialIndex) / 1000
        End Get
    End Property

    ''' <summary>
    ''' The front support beam is fixed at 150 × 150 mm with a 5 mm wall. Only its weight depends on
    ''' the design.
    ''' </summary>
    Public ReadOnly Property FrontSupportBeamHeight As Double
        Get
            FrontSupportBeamHeight = FrontSupportBeamHeightMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Private ReadOnly Property FrontSupportBeamHeightMm As Double
        Get
            FrontSupportBeamHeightMm = 150
        End Get
    End Property

    Public ReadOnly Property FrontSupportBeamWidth As Double
        Get
            FrontSupportBeamWidth = FrontSupportBeamWidthMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Private ReadOnly Property FrontSupportBeamWidthMm As Double
        Get
            FrontSupportBeamWidthMm = 150
        End Get
    End Property

    Public ReadOnly Property FrontSupportBeamThickness As Double
        Get
            FrontSupportBeamThickness = FrontSupportBeamThicknessMm / 1000 / YEV_SL.SmallDimConversionFactor
        End Get
    End Property

    Private ReadOnly Property FrontSupportBeamThicknessMm As Double
        Get
            FrontSupportBeamThicknessMm = 5
        End Get
    End Property

    Public ReadOnly Property WeightOfFrontSupportBeam As Double
        Get
            WeightOfFrontSupportBeam = WeightOfFrontSupportBeamKgCalc / YEV_SL.WeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Weighed only when there are no bottom cover beams: 1.25 × (150 + 150) × inlet width × 5 ×
    ''' density / 1e9. A 581 mm inlet width at 8000 kg/m3 gives about 8.7 kg.
    ''' </summary>
    Private ReadOnly Property WeightOfFrontSupportBeamKgCalc As Double
        Get
            If isBottomCoverBeams Then
                WeightOfFrontSupportBeamKgCalc = 0
            Else
                WeightOfFrontSupportBeamKgCalc = 1.25 * _
                                                 (FrontSupportBeamHeightMm + FrontSupportBeamWidthMm) * _
                                                 WidthOfYEVInletEndMm * _
                                                 FrontSupportBeamThicknessMm * _
                                                 MaterialDensityKgM3(intMaterialIndex) / 1000000000
            End If

        End Get
    End Property

    Public ReadOnly Property AreaOfBeams As Double
        Get
            AreaOfBeams = AreaOfBeamsMm2Calc / YEV_SL.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' In square metres when bottom cover beams apply: (2n − 2) webs of assembly length by beam
    ''' height, plus a trapezoid whose parallel sides are the inlet and far-end widths. Without
    ''' bottom cover beams the area, and so WeightOfBeamsKg, is zero.
    ''' </summary>
    Private ReadOnly Property AreaOfBeamsMm2Calc As Double
        Get
            If isBottomCoverBeams Then
                AreaOfBeamsMm2Calc = (((intNumOfBeams * 2 - 2) * YEVCalcLengthMm * BeamHeightMm + _
                    (WidthOfYEVInletEndMm + WidthOfYEVFarEndMm) / 2 * YEVCalcLengthMm) / 1000000)
            Else
                AreaOfBeamsMm2Calc = 0
            End If

        End Get
    End Property

    Public ReadOnly Property WeightOfBeams As Double
        Get
            WeightOfBeams = WeightOfBeamsKg / YEV_SL.WeightConversionFactor
        End Get
    End Property

    Private ReadOnly Property WeightOfBeamsKg As Double
        Get
            WeightOfBeamsKg = AreaOfBeamsMm2Calc * BeamThicknessMm * MaterialDensityKgM3(intMaterialIndex) / 1000
        End Get
    End Property

#End Region

#Region "Evenflow Pricing"

    Public ReadOnly Property ScrapRatePct As Double
        Get
            ScrapRatePct = 15
        End Get
    End Property

    ''' <summary>
    ''' Per-item pickling price in the caller's currency, stored in euros through
    ''' CurrencyConversionFactor.
    ''' </summary>
    Public Property PicklingCost As Double
        Get
            PicklingCost = PicklingCostEuro / YEV_SL.CurrencyConversionFactor
        End Get
        Set(value As Double)
            PicklingCostEuro = value * YEV_SL.CurrencyConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property PicklingCostEuro As Double
        Get
            PicklingCostEuro = DblPicklingCostEuro
        End Get
        Set(value As Double)
            DblPicklingCostEuro = value
        End Set
    End Property

    Public Property TransportCost As Double
        Get
            TransportCost = TransportCostEuro / YEV_SL.CurrencyConversionFactor
        End Get
        Set(value As Double)
            TransportCostEuro = value * YEV_SL.CurrencyConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property TransportCostEuro As Double
        Get
            TransportCostEuro = DblTransportCostEuro
        End Get
        Set(value As Double)
            DblTransportCostEuro = value
        End Set
    End Property

    Public Property MaterialCostPerMass(intIndex As Short) As Double
        Get
            MaterialCostPerMass = MaterialCostEuroKg(intIndex) / YEV_SL.CurrencyPerMassConversionFactor
        End Get
        Set(value As Double)
            MaterialCostEuroKg(intIndex) = value * YEV_SL.CurrencyPerMassConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property MaterialCostEuroKg(intIndex As Short) As Double
        Get
            MaterialCostEuroKg = DblMaterialCostEuroKg(intIndex)
        End Get
        Set(value As Double)
            DblMaterialCostEuroKg(intIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' Bolt prices are kept per material slot, and the bolting cost reads the slot at
    ''' intMaterialIndex.
    ''' </summary>
    Public Property BoltSetM16Cost(intIndex As Short) As Double
        Get
            BoltSetM16Cost = BoltSetM16CostEuro(intIndex) / YEV_SL.CurrencyConversionFactor
        End Get
        Set(value As Double)
            BoltSetM16CostEuro(intIndex) = value * YEV_SL.CurrencyConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property BoltSetM16CostEuro(intIndex As Short) As Double
        Get
            BoltSetM16CostEuro = DblBoltSetM16Euro(intIndex)
        End Get
        Set(value As Double)
            DblBoltSetM16Euro(intIndex) = value
        End Set
    End Property

    Public Property BoltSetM12Cost(intIndex As Short) As Double
        Get
            BoltSetM12Cost = BoltSetM12CostEuro(intIndex) / YEV_SL.CurrencyConversionFactor
        End Get
        Set(value As Double)
            BoltSetM12CostEuro(intIndex) = value * YEV_SL.CurrencyConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property BoltSetM12CostEuro(intIndex As Short) As Double
        Get
            BoltSetM12CostEuro = DblBoltSetM12Euro(intIndex)
        End Get
        Set(value As Double)
            DblBoltSetM12Euro(intIndex) = value
        End Set
    End Property

#End Region

#Region "Evenflow Bolting"

    ''' <summary>
    ''' Starts from six assemblies, adds two for bottom cover beams and four when more than one
    ''' level is stacked. One level without beams needs 6, while two levels with beams need 12.
    ''' </summary>
    Public ReadOnly Property intNumOfM16Assemblies As Short
        Get
            Dim NoOfM16NutBlDwA As Short = 6
            If isBottomCoverBeams Then
                NoOfM16NutBlDwA += 2
            End If
            If intNumOfVaneLaddersStackedVertically > 1 Then
                NoOfM16NutBlDwA += 4
            End If
            intNumOfM16Assemblies = NoOfM16NutBlDwA
        End Get
    End Property

    ''' <summary>
    ''' The base is one set, or two when the ladder is wider than 250 mm. It is multiplied by
    ''' Int(1.15 × vanes per ladder × (levels + 1) × 2) and doubled for pitches above 250 mm. A 95
    ''' mm ladder with 29 vanes, one level and a 63.6 mm pitch gives 1 × Int(133.4) = 133.
    ''' </summary>
    Public ReadOnly Property intNumOfM12Assemblies As Short
        Get
            Dim NoOfM12NutBlDwA As Short
            If LadderWidthMm > 250 Then
                NoOfM12NutBlDwA = 2
            Else
                NoOfM12NutBlDwA = 1
            End If

            NoOfM12NutBlDwA = NoOfM12NutBlDwA * Int(1.15 * intNumOfVanesPerLadder * (intNumOfVaneLaddersStackedVertically + 1) * 2)
            If ActualVanePitchMm > 250 Then
                NoOfM12NutBlDwA *= 2
            End If

            intNumOfM12Assemblies = NoOfM12NutBlDwA
        End Get
    End Property

    Public ReadOnly Property WeightOfBolting As Double
        Get
            WeightOfBolting = WeightOfBoltingKg / YEV_SL.WeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Fixed masses per set, 0.227 kg per M16 and 0.102 kg per M12, so 6 and 133 sets weigh about
    ''' 14.9 kg.
    ''' </summary>
    Private ReadOnly Property WeightOfBoltingKg As Double
        Get
            WeightOfBoltingKg = intNumOfM16Assemblies * 0.227 +
                                intNumOfM12Assemblies * 0.102
        End Get
    End Property

    Public ReadOnly Property TotalCostOfBolting As Double
        Get
            TotalCostOfBolting = TotalCostOfBoltingEuro / YEV_SL.CurrencyConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Prices come from the selected material's slot, so changing intMaterialIndex changes this
    ''' cost.
    ''' </summary>
    Private ReadOnly Property TotalCostOfBoltingEuro As Double
        Get
            TotalCostOfBoltingEuro =
                    intNumOfM16Assemblies * BoltSetM16CostEuro(intMaterialIndex) +
                    intNumOfM12Assemblies * BoltSetM12CostEuro(intMaterialIndex)
        End Get
    End Property

#End Region

#Region "Evenflow Pickling and Passivating Cost"

    ''' <summary>
    ''' One item for a capture cap, two per stacked level (six per level once ladders exceed 4000
    ''' mm), plus one per bottom cover beam. Example: a cap, one level of 1890 mm ladders and three
    ''' beams gives 1 + 2 + 3 = 6.
    ''' </summary>
    Public ReadOnly Property intNumOfPPItems As Short
        Get
            Dim NumOfPlatesExMat As Short = 0
            If isCaptureCapApplied Then
                NumOfPlatesExMat = 1
            End If
            If LengthOfVaneLaddersMmCalc > 4000 Then
                NumOfPlatesExMat += 3 * intNumOfVaneLaddersStackedVertically * 2
            Else
                NumOfPlatesExMat += intNumOfVaneLaddersStackedVertically * 2
            End If
            If isBottomCoverBeams Then
                NumOfPlatesExMat += intNumOfBeams
            End If
            intNumOfPPItems = NumOfPlatesExMat
        End Get
    End Property

    Public ReadOnly Property TotalPPCost As Double
        Get
            TotalPPCost = TotalPPCostEuro / YEV_SL.CurrencyConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Item count times the per-item pickling cost plus one transport charge, or zero when the "not
    ''' required" flag is set. Example: 6 items at 40 euros plus 150 transport gives 390.
    ''' </summary>
    Public ReadOnly Property TotalPPCostEuro As Double
        Get
            If isNotPicklingAndPassivatingRequired Then
                TotalPPCostEuro = 0
            Else
                TotalPPCostEuro = intNumOfPPItems * PicklingCostEuro +
                                  TransportCostEuro
            End If

        End Get
    End Property

#End Region

#Region "Evenflow Packaging Cost Calculation"

    Public ReadOnly Property CratesVolume As Double
        Get
            CratesVolume = CratesVolumeM3 / YEV_SL.VolumeConversionFactor
        End Get
    End Property

    Public ReadOnly Property CratesVolumeM3 As Double
        Get
            ' Two ladder boxes per level (final vane height × ladder length × ladder width), plus
            ' half the ladder length times the mean of the inlet and far-end widths, all divided
            ' by 1e9.
            CratesVolumeM3 = (FinalVaneHeightMm * _
                             LengthOfVaneLaddersMmCalc * _
                             LadderWidthMm * _
                             intNumOfVaneLaddersStackedVertically * 2 + _
                             0.5 * LengthOfVaneLaddersMmCalc * (WidthOfYEVInletEndMm + WidthOfYEVFarEndMm) / 2) / 1000000000 ' m3
        End Get
    End Property

    Public ReadOnly Property MinCrateLength As Double
        Get
            MinCrateLength = MinCrateLengthMm / 1000 / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Private ReadOnly Property MinCrateLengthM As Double
        Get
            MinCrateLengthM = MinCrateLengthMm / 1000
        End Get
    End Property

    ''' <summary>
    ''' Ladder length plus 100 mm. Its metre value picks the crate band in every Box lookup and in
    ''' PackagingCostEuro.
    ''' </summary>
    Private ReadOnly Property MinCrateLengthMm As Double
        Get
            MinCrateLengthMm = LengthOfVaneLaddersMmCalc + 100
        End Get
    End Property

    Public ReadOnly Property strCrateSize As String
        Get
            ' Values above 700 in the caller's length unit print as whole numbers, smaller ones
            ' with two decimals. So 2400 shows as "2400" and 2.4 as "2.40".
            If BoxOutsideLength > 700 Then
                strCrateSize = Format(BoxOutsideLength, "0") +
                             " x " + Format(BoxOutsideWidth, "0") +
                             " x " + Format(BoxOutsideHeight, "0")
            Else
                strCrateSize = Format(BoxOutsideLength, "0.00") +
                             " x " + Format(BoxOutsideWidth, "0.00") +
                             " x " + Format(BoxOutsideHeight, "0.00")
            End If
        End Get
    End Property

    Public ReadOnly Property CrateInsideVolume As Double
        Get
            CrateInsideVolume = CrateInsideVolumeM3 / YEV_SL.VolumeConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Inside volume of the chosen crate in cubic metres, from the band-selected dimensions.
    ''' </summary>
    Private ReadOnly Property CrateInsideVolumeM3 As Double
        Get
            CrateInsideVolumeM3 = BoxInsideLengthM * _
                                  BoxInsideWidthM * _
                                  BoxInsideHeightM
        End Get
    End Property

    Public ReadOnly Property CrateInsideVolumeLimit(intIndex As Short) As Double
        Get
            CrateInsideVolumeLimit = CrateInsideVolumeLimitM3(intIndex) / YEV_SL.VolumeConversionFactor
        End Get

    End Property

    ''' <summary>
    ''' Inside volume of crate class i in cubic metres. PackagingCostPerVolume divides by it, so a
    ''' class with any zero dimension gives an infinite or NaN cost per volume.
    ''' </summary>
    Private ReadOnly Property CrateInsideVolumeLimitM3(intIndex As Short) As Double
        Get
            CrateInsideVolumeLimitM3 = BoxInsideLengthLimitM(intIndex) * BoxInsideWidthLimitM(intIndex) * BoxInsideHeightLimitM(intIndex)
        End Get
    End Property

    Public ReadOnly Property CrateOutsideVolume As Double
        Get
            CrateOutsideVolume = CrateOutsideVolumeM3 / YEV_SL.VolumeConversionFactor
        End Get
    End Property

    Private ReadOnly Property CrateOutsideVolumeM3 As Double
        Get
            CrateOutsideVolumeM3 = BoxOutsideLengthM * _
                                   BoxOutsideWidthM * _
                                   BoxOutsideHeightM
        End Get
    End Property

    Public ReadOnly Property CrateOutsideVolumeLimit(intIndex As Short) As Double
        Get
            CrateOutsideVolumeLimit = CrateOutsideVolumeLimitM3(intIndex) / YEV_SL.VolumeConversionFactor
        End Get
    End Property

    Private ReadOnly Property CrateOutsideVolumeLimitM3(intIndex As Short) As Double
        Get
            CrateOutsideVolumeLimitM3 = BoxOutsideLengthLimitM(intIndex) * _
                                       BoxOutsideWidthLimitM(intIndex) * _
                                       BoxOutsideHeightLimitM(intIndex)
        End Get
    End Property

    Public ReadOnly Property CrateWeight As Double
        Get
            CrateWeight = CrateWeightKg / YEV_SL.WeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Returns the weight limit of the band-selected crate class, not a mass summed from parts.
    ''' </summary>
    Public ReadOnly Property CrateWeightKg As Double
        Get
            CrateWeightKg = BoxWeightKg
        End Get
    End Property

#End Region

#Region "Evenflow Engineering Cost Calculation"

    ''' <summary>
    ''' Hours entered by the user. EngineeringCostEuro adds the programming hours to them.
    ''' </summary>
    Public Property NumOfExpectedHours As Double
        Get
            NumOfExpectedHours = DblEngineeringHours
        End Get
        Set(value As Double)
            DblEngineeringHours = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property NumOfExpectedHoursSet() As Double
        Set(value As Double)
            DblEngineeringHours = value
        End Set
    End Property

    ''' <summary>
    ''' Adds one hour to the default when a capture cap is fitted.
    ''' </summary>
    Public ReadOnly Property NumOfProgrammingHours As Double
        Get
            If isCaptureCapApplied Then
                NumOfProgrammingHours = DblDefaultNumOfProgrammingHours + 1
            Else
                NumOfProgrammingHours = DblDefaultNumOfProgrammingHours
            End If
        End Get
    End Property

    Public Property DefaultNumOfProgrammingHours As Double
        Get
            DefaultNumOfProgrammingHours = DblDefaultNumOfProgrammingHours
        End Get
        Set(value As Double)
            DblDefaultNumOfProgrammingHours = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property DefaultNumOfProgrammingHoursSet() As Double
        Set(value As Double)
            DblDefaultNumOfProgrammingHours = value
        End Set
    End Property

    Public Property EngineeringHourCost As Double
        Get
            EngineeringHourCost = EngineeringHourCostEuro / YEV_SL.CurrencyConversionFactor
        End Get
        Set(value As Double)
            EngineeringHourCostEuro = value * YEV_SL.CurrencyConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property EngineeringHourCostEuro As Double
        Get
            EngineeringHourCostEuro = DblEngineeringHourCostEuro
        End Get
        Set(value As Double)
            DblEngineeringHourCostEuro = value
        End Set
    End Property

    Public Property ShopHourCost As Double
        Get
            ShopHourCost = ShopHourCostEuro / YEV_SL.CurrencyConversionFactor
        End Get
        Set(value As Double)
            ShopHourCostEuro = value * YEV_SL.CurrencyConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property ShopHourCostEuro As Double
        Get
            ShopHourCostEuro = DblShopHourCostEuro
        End Get
        Set(value As Double)
            DblShopHourCostEuro = value
        End Set
    End Property

    Public ReadOnly Property EngineeringCost As Double
        Get
            EngineeringCost = EngineeringCostEuro / YEV_SL.CurrencyConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Expected plus programming hours at the engineering rate, so 20 + 5 hours at 80 euros gives
    ''' 2000.
    ''' </summary>
    Public ReadOnly Property EngineeringCostEuro As Double
        Get
            EngineeringCostEuro = EngineeringHourCostEuro * (NumOfExpectedHours + NumOfProgrammingHours)
        End Get
    End Property

    Public Property CoverPlateCostHours As Double
        Get
            CoverPlateCostHours = DblCoverPlateHours
        End Get
        Set(value As Double)
            DblCoverPlateHours = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property CoverPlateCostHoursSet() As Double
        Set(value As Double)
            DblCoverPlateHours = value
        End Set
    End Property

    Public Property VanesCostHours As Double
        Get
            VanesCostHours = DblVanesHours
        End Get
        Set(value As Double)
            DblVanesHours = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property VanesCostHoursSet() As Double
        Set(value As Double)
            DblVanesHours = value
        End Set
    End Property

    ''' <summary>
    ''' Per-vane hours times the total vane count. Zero ladders under a capture cap make this zero.
    ''' </summary>
    Public ReadOnly Property FabVanesHours As Double
        Get
            FabVanesHours = VanesCostHours * intTotalNumOfVanes
        End Get
    End Property

    Public Property LadderPlatesCostHours As Double
        Get
            LadderPlatesCostHours = DblLadderPlatesHours
        End Get
        Set(value As Double)
            DblLadderPlatesHours = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property LadderPlatesCostHoursSet() As Double
        Set(value As Double)
            DblLadderPlatesHours = value
        End Set
    End Property

    ''' <summary>
    ''' Per-plate hours times four plates for each stacked level.
    ''' </summary>
    Public ReadOnly Property FabLadderPlatesHours As Double
        Get
            FabLadderPlatesHours = LadderPlatesCostHours * intNumOfLadderPlates
        End Get
    End Property

    Public Property BeamsCostHours As Double
        Get
            BeamsCostHours = DblBeamsHours
        End Get
        Set(value As Double)
            DblBeamsHours = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property BeamsCostHoursSet() As Double
        Set(value As Double)
            DblBeamsHours = value
        End Set
    End Property

    ''' <summary>
    ''' With bottom cover beams, the per-beam hours are multiplied by the beam count. Otherwise the
    ''' entered value is used once.
    ''' </summary>
    Public ReadOnly Property FabBeamsHours As Double
        Get
            If isBottomCoverBeams Then
                FabBeamsHours = BeamsCostHours * intNumOfBeams
            Else
                FabBeamsHours = BeamsCostHours
            End If
        End Get
    End Property

    Public Property CaptureCapCostHours As Double
        Get
            CaptureCapCostHours = DblCaptureCapHours
        End Get
        Set(value As Double)
            DblCaptureCapHours = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property CaptureCapCostHoursSet() As Double
        Set(value As Double)
            DblCaptureCapHours = value
        End Set
    End Property

    Public ReadOnly Property FabCaptureCapHours As Double
        Get
            If isCaptureCapApplied Then
                FabCaptureCapHours = CaptureCapCostHours
            Else
                FabCaptureCapHours = 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Total ladder length in metres, one ladder length per stacked level, selects the assembly
    ''' band.
    ''' </summary>
    Public ReadOnly Property FabAssemblyHours As Double
        Get
            FabAssemblyHours = AssemblyHoursCalc(LengthOfVaneLaddersMmCalc / 1000 * intNumOfVaneLaddersStackedVertically)
        End Get
    End Property

    ''' <summary>
    ''' Bands by total length: up to 4 m reads slot 0, up to 6 m slot 1, up to 8 m slot 2, up to 10
    ''' m slot 3, and anything longer slot 4. So 4.0 m still reads slot 0 and 4.01 m reads slot 1.
    ''' </summary>
    Public ReadOnly Property AssemblyHoursCalc(TotalLgtM As Double) As Double
        Get
            If TotalLgtM <= 4 Then
                AssemblyHoursCalc = DblEVAssemblyHours(0)
            ElseIf TotalLgtM <= 6 Then
                AssemblyHoursCalc = DblEVAssemblyHours(1)
            ElseIf TotalLgtM <= 8 Then
                AssemblyHoursCalc = DblEVAssemblyHours(2)
            ElseIf TotalLgtM <= 10 Then
                AssemblyHoursCalc = DblEVAssemblyHours(3)
            Else
                AssemblyHoursCalc = DblEVAssemblyHours(4)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Editable assembly hour table. This setter raises UpdateAndCalculate, the Set twin does not.
    ''' </summary>
    Public Property AssemblyHoursLimits(intIndex As Short) As Double
        Get
            AssemblyHoursLimits = DblEVAssemblyHours(intIndex)
        End Get
        Set(value As Double)
            DblEVAssemblyHours(intIndex) = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property AssemblyHoursLimitsSet(intIndex As Short) As Double

        Set(value As Double)
            DblEVAssemblyHours(intIndex) = value
        End Set

    End Property

    ''' <summary>
    ''' Writes a packing hour slot without raising UpdateAndCalculate, unlike PackingHoursLimits.
    ''' </summary>
    Public WriteOnly Property PackingHours(intIndex As Short) As Double
        Set(value As Double)
            DblEVPackingHours(intIndex) = value
        End Set
    End Property

    Public ReadOnly Property FabPackingHours As Double
        Get
            FabPackingHours = PackingHoursCalc(LengthOfVaneLaddersMmCalc / 1000 * intNumOfVaneLaddersStackedVertically)

        End Get
    End Property

    ''' <summary>
    ''' Same length bands as AssemblyHoursCalc, reading the packing table.
    ''' </summary>
    Public ReadOnly Property PackingHoursCalc(TotalLgtM As Double) As Double
        Get
            If TotalLgtM <= 4 Then
                PackingHoursCalc = DblEVPackingHours(0)
            ElseIf TotalLgtM <= 6 Then
                PackingHoursCalc = DblEVPackingHours(1)
            ElseIf TotalLgtM <= 8 Then
                PackingHoursCalc = DblEVPackingHours(2)
            ElseIf TotalLgtM <= 10 Then
                PackingHoursCalc = DblEVPackingHours(3)
            Else
                PackingHoursCalc = DblEVPackingHours(4)
            End If
        End Get
    End Property

    Public Property PackingHoursLimits(intIndex As Short) As Double
        Get
            PackingHoursLimits = DblEVPackingHours(intIndex)
        End Get
        Set(value As Double)
            DblEVPackingHours(intIndex) = value
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    WriteOnly Property PackingHoursLimitsSet(intIndex As Short) As Double

        Set(value As Double)
            DblEVPackingHours(intIndex) = value
        End Set

    End Property

#End Region

#Region "Evenflow Packaging Cost Input"

    ''' <summary>
    ''' Reads divide the stored array by LengthConversionFactor, and writes go through LimitsM. The
    ''' array therefore holds metres, which matches the comparison with MinCrateLengthM.
    ''' </summary>
    Public Property Limits(intIndex As Short) As Double
        Get
            Limits = Limits_MmArray(intIndex) / YEV_SL.LengthConversionFactor
        End Get

        Set(value As Double)
            LimitsM(intIndex) = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set

    End Property

    Public Property LimitsM(intIndex As Short) As Double
        Get
            LimitsM = Limits_MmArray(intIndex)
        End Get
        Set(value As Double)
            Limits_MmArray(intIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' Crate class prices held in euros per class index. PackagingCostEuro reads the raw array
    ''' directly.
    ''' </summary>
    Public Property PackagingCostLimit(intIndex As Short) As Double
        Get
            PackagingCostLimit = PackagingCostLimitEuro(intIndex) / YEV_SL.CurrencyConversionFactor
        End Get
        Set(value As Double)
            PackagingCostLimitEuro(intIndex) = value * YEV_SL.CurrencyConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property PackagingCostLimitEuro(intIndex As Short) As Double
        Get
            PackagingCostLimitEuro = _
            DblPackagingCostLimitEuro(intIndex)
        End Get
        Set(value As Double)
            DblPackagingCostLimitEuro(intIndex) = value
        End Set
    End Property

#End Region

#Region "Evenflow Packaging Cost Calculations"

    Public ReadOnly Property PackagingCost As Double
        Get
            PackagingCost = PackagingCostEuro / YEV_SL.CurrencyConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Finds the first band k from 1 to 7 whose limit exceeds the minimum crate length and returns
    ''' the cost at k − 1, or slot 7 if no limit is larger. Example: limits of 1.0 and 2.0 m at k =
    ''' 1 and 2 with a 1.99 m crate stop at k = 2 and return slot 1.
    ''' </summary>
    Private ReadOnly Property PackagingCostEuro As Double
        Get
            For k As Short = 1 To 7

                If MinCrateLengthM < LimitsM(k) Then

                    PackagingCostEuro =
                        DblPackagingCostLimitEuro(k - 1)

                    Exit Property

                End If

            Next

            PackagingCostEuro = DblPackagingCostLimitEuro(7)

        End Get
    End Property

    ''' <summary>
    ''' Euro price per inside cubic metre of crate class i, then scaled by
    ''' CurrencyPerVolumeConversionFactor.
    ''' </summary>
    Public ReadOnly Property PackagingCostPerVolume(intIndex As Short) As Double
        Get
            PackagingCostPerVolume = PackagingCostLimitEuro(intIndex) / CrateInsideVolumeLimitM3(intIndex) / YEV_SL.CurrencyPerVolumeConversionFactor
        End Get
    End Property

#End Region

#Region "Evenflow Crate Size"

    ''' <summary>
    ''' Per-class inside length. The setter converts to metres with LengthConversionFactor before
    ''' storing.
    ''' </summary>
    Public Property BoxInsideLengthLimit(intIndex As Short) As Double
        Get
            BoxInsideLengthLimit = BoxInsideLengthLimitM(intIndex) / YEV_SL.LengthConversionFactor
        End Get
        Set(value As Double)
            BoxInsideLengthLimitM(intIndex) = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property BoxInsideLengthLimitM(intIndex As Short) As Double
        Get
            BoxInsideLengthLimitM = Box_Inside_Length_Limits_MmArray(intIndex)
        End Get
        Set(value As Double)
            Box_Inside_Length_Limits_MmArray(intIndex) = value
        End Set
    End Property

    Public ReadOnly Property BoxInsideLength As Double
        Get
            BoxInsideLength = BoxInsideLengthM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Same band search as PackagingCostEuro, so the crate dimensions, weight and cost always come
    ''' from one class index.
    ''' </summary>
    Private ReadOnly Property BoxInsideLengthM As Double
        Get
            For k As Short = 1 To 7

                If MinCrateLengthM < LimitsM(k) Then

                    BoxInsideLengthM =
                        Box_Inside_Length_Limits_MmArray(k - 1)

                    Exit Property

                End If

            Next

            BoxInsideLengthM = Box_Inside_Length_Limits_MmArray(7)

        End Get
    End Property

    Public Property BoxInsideWidthLimit(intIndex As Short) As Double
        Get
            BoxInsideWidthLimit =
                BoxInsideWidthLimitM(intIndex) / YEV_SL.LengthConversionFactor
        End Get
        Set(value As Double)
            BoxInsideWidthLimitM(intIndex) = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property BoxInsideWidthLimitM(intIndex As Short) As Double
        Get
            BoxInsideWidthLimitM = Box_Inside_Width_Limits_MmArray(intIndex)
        End Get
        Set(value As Double)
            Box_Inside_Width_Limits_MmArray(intIndex) = value
        End Set
    End Property

    Public ReadOnly Property BoxInsideWidth As Double
        Get
            BoxInsideWidth = BoxInsideWidthM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Band search identical to BoxInsideLengthM, reading the width table.
    ''' </summary>
    Private ReadOnly Property BoxInsideWidthM As Double
        Get
            For k As Short = 1 To 7

                If MinCrateLengthM < LimitsM(k) Then

                    BoxInsideWidthM =
                        Box_Inside_Width_Limits_MmArray(k - 1)

                    Exit Property

                End If

            Next

            BoxInsideWidthM = Box_Inside_Width_Limits_MmArray(7)

        End Get
    End Property

    Public Property BoxInsideHeightLimit(intIndex As Short) As Double
        Get
            BoxInsideHeightLimit =
                BoxInsideHeightLimitM(intIndex) / YEV_SL.LengthConversionFactor
        End Get
        Set(value As Double)
            BoxInsideHeightLimitM(intIndex) = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property BoxInsideHeightLimitM(intIndex As Short) As Double
        Get
            BoxInsideHeightLimitM = Box_Inside_Height_Limits_MmArray(intIndex)
        End Get
        Set(value As Double)
            Box_Inside_Height_Limits_MmArray(intIndex) = value
        End Set
    End Property

    Public ReadOnly Property BoxInsideHeight As Double
        Get
            BoxInsideHeight = BoxInsideHeightM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Private ReadOnly Property BoxInsideHeightM As Double
        Get
            For k As Short = 1 To 7

                If MinCrateLengthM < LimitsM(k) Then

                    BoxInsideHeightM =
                        Box_Inside_Height_Limits_MmArray(k - 1)

                    Exit Property

                End If

            Next

            BoxInsideHeightM = Box_Inside_Height_Limits_MmArray(7)

        End Get
    End Property

    Public Property BoxOutsideLengthLimit(intIndex As Short) As Double
        Get
            BoxOutsideLengthLimit =
                BoxOutsideLengthLimitM(intIndex) / YEV_SL.LengthConversionFactor
        End Get
        Set(value As Double)
            BoxOutsideLengthLimitM(intIndex) = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property BoxOutsideLengthLimitM(intIndex As Short) As Double
        Get
            BoxOutsideLengthLimitM = Box_Outside_Length_Limits_MmArray(intIndex)
        End Get
        Set(value As Double)
            Box_Outside_Length_Limits_MmArray(intIndex) = value
        End Set
    End Property

    Public ReadOnly Property BoxOutsideLength As Double
        Get
            BoxOutsideLength = BoxOutsideLengthM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Band search identical to BoxInsideLengthM, reading the outside length table. strCrateSize
    ''' prints this value.
    ''' </summary>
    Private ReadOnly Property BoxOutsideLengthM As Double
        Get
            For k As Short = 1 To 7

                If MinCrateLengthM < LimitsM(k) Then

                    BoxOutsideLengthM =
                        Box_Outside_Length_Limits_MmArray(k - 1)

                    Exit Property

                End If

            Next

            BoxOutsideLengthM = Box_Outside_Length_Limits_MmArray(7)

        End Get
    End Property

    Public Property BoxOutsideWidthLimit(intIndex As Short) As Double
        Get
            BoxOutsideWidthLimit =
                BoxOutsideWidthLimitM(intIndex) / YEV_SL.LengthConversionFactor
        End Get
        Set(value As Double)
            BoxOutsideWidthLimitM(intIndex) = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property BoxOutsideWidthLimitM(intIndex As Short) As Double
        Get
            BoxOutsideWidthLimitM = Box_Outside_Width_Limits_MmArray(intIndex)
        End Get
        Set(value As Double)
            Box_Outside_Width_Limits_MmArray(intIndex) = value
        End Set
    End Property

    Public ReadOnly Property BoxOutsideWidth As Double
        Get
            BoxOutsideWidth = BoxOutsideWidthM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Private ReadOnly Property BoxOutsideWidthM As Double
        Get
            For k As Short = 1 To 7

                If MinCrateLengthM < LimitsM(k) Then

                    BoxOutsideWidthM =
                        Box_Outside_Width_Limits_MmArray(k - 1)

                    Exit Property

                End If

            Next

            BoxOutsideWidthM = Box_Outside_Width_Limits_MmArray(7)

        End Get
    End Property

    Public Property BoxOutsideHeightLimit(intIndex As Short) As Double
        Get
            BoxOutsideHeightLimit =
                BoxOutsideHeightLimitM(intIndex) / YEV_SL.LengthConversionFactor
        End Get
        Set(value As Double)
            BoxOutsideHeightLimitM(intIndex) = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property BoxOutsideHeightLimitM(intIndex As Short) As Double
        Get
            BoxOutsideHeightLimitM = Box_Outside_Height_Limits_MmArray(intIndex)
        End Get
        Set(value As Double)
            Box_Outside_Height_Limits_MmArray(intIndex) = value
        End Set
    End Property

    Public ReadOnly Property BoxOutsideHeight As Double
        Get
            BoxOutsideHeight = BoxOutsideHeightM / YEV_SL.LengthConversionFactor
        End Get
    End Property

    Private ReadOnly Property BoxOutsideHeightM As Double
        Get
            For k As Short = 1 To 7

                If MinCrateLengthM < LimitsM(k) Then
                    BoxOutsideHeightM = Box_Outside_Height_Limits_MmArray(k - 1)
                    Exit Property
                End If

            Next

            BoxOutsideHeightM = Box_Outside_Height_Limits_MmArray(7)

        End Get
    End Property

    Public Property BoxWeightLimit(intIndex As Short) As Double
        Get
            BoxWeightLimit = BoxWeightLimitKg(intIndex) / YEV_SL.WeightConversionFactor
        End Get
        Set(value As Double)
            BoxWeightLimitKg(intIndex) = value * YEV_SL.WeightConversionFactor
            RaiseEvent UpdateAndCalculate()
        End Set
    End Property

    Public Property BoxWeightLimitKg(intIndex As Short) As Double
        Get
            BoxWeightLimitKg = Box_Weight_Limits_KgArray(intIndex)
        End Get
        Set(value As Double)
            Box_Weight_Limits_KgArray(intIndex) = value
        End Set
    End Property

    Public ReadOnly Property BoxWeight As Double
        Get
            BoxWeight = BoxWeightKg / YEV_SL.WeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Weight of the band-selected crate class. CrateWeightKg returns it unchanged.
    ''' </summary>
    Private ReadOnly Property BoxWeightKg As Double
        Get
            For k As Short = 1 To 7

                If MinCrateLengthM < LimitsM(k) Then

                    BoxWeightKg =
                        Box_Weight_Limits_KgArray(k - 1)

                    Exit Property

                End If

            Next

            BoxWeightKg = Box_Weight_Limits_KgArray(7)

        End Get
    End Property

#End Region

#Region "Evenflow Intermediate Calculations"

    Public ReadOnly Property WeightOfLadderPlusVanes As Double
        Get
            WeightOfLadderPlusVanes = WeightOfLadderPlusVanesKg / YEV_SL.WeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Weight of one ladder: two side plates (total plate weight over the plate count, doubled)
    ''' plus one ladder's share of the vanes. Each term is skipped when its divisor is zero, as
    ''' happens under a capture cap with a single level. isBottomCoverBeams compares this value
    ''' against 150 kg.
    ''' </summary>
    Public ReadOnly Property WeightOfLadderPlusVanesKg As Double
        Get
            WeightOfLadderPlusVanesKg = 0
            If intNumOfLadderPlates > 0 Then
                WeightOfLadderPlusVanesKg += 2 * TotalWeightOfLadderPlatesKg / intNumOfLadderPlates
            End If
            If intTotalNumOfVanes > 0 Then
                WeightOfLadderPlusVanesKg += (TotalWeightOfVanesKg / intTotalNumOfVanes) * intNumOfVanesPerLadder
            End If

        End Get
    End Property

    Public ReadOnly Property CrateDiagonalLength(intIndex As Short) As Double
        Get
            CrateDiagonalLength = CrateDiagonalLengthM(intIndex) / YEV_SL.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Floor diagonal of crate class i, taken from its inside length and width.
    ''' </summary>
    Private ReadOnly Property CrateDiagonalLengthM(intIndex As Short) As Double
        Get
            CrateDiagonalLengthM = Sqrt(BoxInsideLengthLimitM(intIndex) ^ 2 + BoxInsideWidthLimitM(intIndex) ^ 2)
        End Get
    End Property

    Public Property PoundToEuro As Double
        Get
            PoundToEuro = PoundToEuroD

        End Get
        Set(value As Double)
            PoundToEuroD = value
        End Set
    End Property

    Public Property USDToEuro As Double
        Get
            USDToEuro = USDToEuroD
        End Get
        Set(value As Double)
            USDToEuroD = value
        End Set
    End Property

    Public Property ZoneName As String
        Get
            ZoneName = strZoneName
        End Get
        Set(value As String)
            strZoneName = value
        End Set
    End Property

    Public Property Description As String
        Get
            Description = strDescription
        End Get
        Set(value As String)
            strDescription = value
        End Set
    End Property

    Public Property strRENNERAUnits As String
        Get

            strRENNERAUnits = renneraUnits

        End Get
        Set(value As String)
            renneraUnits = value
        End Set
    End Property

    Public Property PlateLtoMLength As Double

        Get

            PlateLtoMLength = PlateLtoMLengthM / YEV_SL.LengthConversionFactor

        End Get
        Set(value As Double)

            DblPlateLtoMLength = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()

        End Set

    End Property

    Public Property PlateLtoMLengthM As Double

        Get

            ' Defaults to a 1.5 m threshold between L and M plates when nothing positive is
            ' stored.
            If DblPlateLtoMLength > 0 Then
                PlateLtoMLengthM = DblPlateLtoMLength
            Else
                PlateLtoMLengthM = 1.500
            End If

        End Get
        Set(value As Double)

            DblPlateLtoMLength = value

        End Set

    End Property

    Public ReadOnly Property PlatePlusLadderLtoMLength As Double

        Get

            PlatePlusLadderLtoMLength = PlatePlusLadderLtoMLengthM / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property PlatePlusLadderMtoKLength As Double

        Get

            PlatePlusLadderMtoKLength = PlatePlusLadderMtoKLengthM / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public Property PlateLWidth As Double

        Get

            PlateLWidth = PlateLWidthM / YEV_SL.LengthConversionFactor

        End Get
        Set(value As Double)

            DblPlateLWidth = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()

        End Set

    End Property

    Public Property PlateLWidthM As Double

        Get

            ' Defaults to a 0.3 m nominal L plate width. CalcEvenflow divides it by the pitch to
            ' get the blades per L plate.
            If DblPlateLWidth > 0 Then
                PlateLWidthM = DblPlateLWidth
            Else
                PlateLWidthM = 0.300
            End If

        End Get
        Set(value As Double)

            DblPlateLWidth = value

        End Set

    End Property

    Public Property PlateMtoKLength As Double

        Get

            PlateMtoKLength = PlateMtoKLengthM / YEV_SL.LengthConversionFactor

        End Get
        Set(value As Double)

            DblPlateMtoKLength = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()

        End Set

    End Property

    Public Property PlateMtoKLengthM As Double

        Get

            ' Defaults to a 0.75 m threshold between M and K plates.
            If DblPlateMtoKLength > 0 Then
                PlateMtoKLengthM = DblPlateMtoKLength
            Else
                PlateMtoKLengthM = 0.750
            End If

        End Get
        Set(value As Double)

            DblPlateMtoKLength = value

        End Set

    End Property

    Public Property PlateMWidth As Double

        Get

            PlateMWidth = PlateMWidthM / YEV_SL.LengthConversionFactor

        End Get
        Set(value As Double)

            DblPlateMWidth = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()

        End Set

    End Property

    Public Property PlateMWidthM As Double

        Get

            ' Defaults to a 0.6 m nominal width, which sets the blade count for both M and K
            ' plates.
            If DblPlateMWidth > 0 Then
                PlateMWidthM = DblPlateMWidth
            Else
                PlateMWidthM = 0.6
            End If

        End Get
        Set(value As Double)

            DblPlateMWidth = value

        End Set

    End Property

    Public Property FlangeHeightFront As Double

        Get

            FlangeHeightFront = FlangeHeightFrontM / YEV_SL.LengthConversionFactor

        End Get
        Set(value As Double)

            DblFlangeHeightFront = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()

        End Set

    End Property

    Public Property FlangeHeightFrontM As Double

        Get

            ' Flange heights limit which plates pass the manway: a plate with flange height h fits
            ' diagonally only up to sqrt(manway² − h²) wide. Defaults are 100 mm front, 50 mm
            ' front end, 100 mm for M and L, and 50 mm for K.
            If DblFlangeHeightFront > 0 Then
                FlangeHeightFrontM = DblFlangeHeightFront
            Else
                FlangeHeightFrontM = 0.100
            End If

        End Get
        Set(value As Double)

            DblFlangeHeightFront = value

        End Set

    End Property

    Public ReadOnly Property FlangeHeightFrontMm As Double

        Get

            FlangeHeightFrontMm = FlangeHeightFrontM * 1000

        End Get

    End Property

    Public Property FlangeHeightFrontEnd As Double

        Get

            FlangeHeightFrontEnd = FlangeHeightFrontEndM / YEV_SL.LengthConversionFactor

        End Get
        Set(value As Double)

            DblFlangeHeightFrontEnd = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()

        End Set

    End Property

    Public Property FlangeHeightFrontEndM As Double

        Get

            If DblFlangeHeightFrontEnd > 0 Then
                FlangeHeightFrontEndM = DblFlangeHeightFrontEnd
            Else
                FlangeHeightFrontEndM = 0.050
            End If

        End Get
        Set(value As Double)

            DblFlangeHeightFrontEnd = value

        End Set

    End Property

    Public ReadOnly Property FlangeHeightFrontEndMm As Double

        Get

            FlangeHeightFrontEndMm = FlangeHeightFrontEndM * 1000

        End Get

    End Property

    Public Property FlangeHeightMPlate As Double

        Get

            FlangeHeightMPlate = FlangeHeightMPlateM / YEV_SL.LengthConversionFactor

        End Get
        Set(value As Double)

            DblFlangeHeightMPlate = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()

        End Set

    End Property

    Public Property FlangeHeightMPlateM As Double

        Get

            If DblFlangeHeightMPlate > 0 Then
                FlangeHeightMPlateM = DblFlangeHeightMPlate
            Else
                FlangeHeightMPlateM = 0.1
            End If

        End Get
        Set(value As Double)

            DblFlangeHeightMPlate = value

        End Set

    End Property

    Public ReadOnly Property FlangeHeightMPlateMm As Double

        Get

            FlangeHeightMPlateMm = FlangeHeightMPlateM * 1000

        End Get

    End Property

    Public Property FlangeHeightLPlate As Double

        Get

            FlangeHeightLPlate = FlangeHeightLPlateM / YEV_SL.LengthConversionFactor

        End Get
        Set(value As Double)

            DblFlangeHeightLPlate = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()

        End Set

    End Property

    Public Property FlangeHeightLPlateM As Double

        Get

            If DblFlangeHeightLPlate > 0 Then
                FlangeHeightLPlateM = DblFlangeHeightLPlate
            Else
                FlangeHeightLPlateM = 0.1
            End If

        End Get
        Set(value As Double)

            DblFlangeHeightLPlate = value

        End Set

    End Property

    Public ReadOnly Property FlangeHeightLPlateMm As Double

        Get

            FlangeHeightLPlateMm = FlangeHeightLPlateM * 1000

        End Get

    End Property

    Public Property FlangeHeightKPlate As Double

        Get

            FlangeHeightKPlate = FlangeHeightKPlateM / YEV_SL.LengthConversionFactor

        End Get
        Set(value As Double)

            DblFlangeHeightKPlate = value * YEV_SL.LengthConversionFactor
            RaiseEvent UpdateAndCalculate()

        End Set

    End Property

    Public Property FlangeHeightKPlateM As Double

        Get

            If DblFlangeHeightKPlate > 0 Then
                FlangeHeightKPlateM = DblFlangeHeightKPlate
            Else
                FlangeHeightKPlateM = 0.05
            End If

        End Get
        Set(value As Double)

            DblFlangeHeightKPlate = value

        End Set

    End Property

    Public ReadOnly Property FlangeHeightKPlateMm As Double

        Get
            FlangeHeightKPlateMm = FlangeHeightKPlateM * 1000

        End Get

    End Property

    Public ReadOnly Property SegmentLength As Double


        Get

            SegmentLength = SegmentLengthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property FrontCPWidth As Double

        Get

            FrontCPWidth = FrontCPWidthM / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property FrontCPWidthM As Double

        Get

            FrontCPWidthM = FrontCPWidthMm / 1000

        End Get

    End Property

    Public ReadOnly Property EntranceWidth As Double

        Get

            EntranceWidth = EntranceWidthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property TotalStraightLength As Double

        Get

            TotalStraightLength = TotalStraightLengthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property FrontCPMaxWidth As Double

        Get

            FrontCPMaxWidth = FrontCPMaxWidthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property FrontCPRestWidth As Double

        Get

            FrontCPRestWidth = FrontCPRestWidthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property LengthEndPlateWith1Blade As Double

        Get

            LengthEndPlateWith1Blade = LengthEndPlateWith1BladeMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property LengthEndPlateWith2Blades As Double

        Get

            LengthEndPlateWith2Blades = LengthEndPlateWith2BladesMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property EndPlateWith As Double

        Get

            EndPlateWith = EndPlateWithMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property PlateLMaxWidth As Double

        Get

            PlateLMaxWidth = PlateLMaxWidthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property PlateLActualWidth As Double

        Get

            PlateLActualWidth = PlateLActualWidthM / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property PlateLActualWidthM As Double

        Get

            PlateLActualWidthM = PlateLActualWidthMm / 1000

        End Get

    End Property

    Public ReadOnly Property PlateLPointL1 As Double

        Get

            PlateLPointL1 = PlateLPointL1Mm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property PlateLValidationLength As Double

        Get

            PlateLValidationLength = PlateLValidationLengthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property LengthCoveredByLPlates As Double

        Get

            LengthCoveredByLPlates = LengthCoveredByLPlatesMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property FinalLengthCoveredByLPlates As Double

        Get

            FinalLengthCoveredByLPlates = FinalLengthCoveredByLPlatesMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property PlateMMaxWidth As Double

        Get

            PlateMMaxWidth = PlateMMaxWidthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property PlateMActualWidth As Double

        Get

            PlateMActualWidth = PlateMActualWidthM / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property PlateMActualWidthM As Double

        Get

            PlateMActualWidthM = PlateMActualWidthMm / 1000

        End Get

    End Property

    Public ReadOnly Property PlateMPointL1 As Double

        Get

            PlateMPointL1 = PlateMPointL1Mm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property PlateMValidationLength As Double

        Get

            PlateMValidationLength = PlateMValidationLengthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property LengthCoveredByMPlates As Double

        Get

            LengthCoveredByMPlates = LengthCoveredByMPlatesMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property FinalLengthCoveredByMPlates As Double

        Get

            FinalLengthCoveredByMPlates = FinalLengthCoveredByMPlatesMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property PlateKMaxWidth As Double

        Get

            PlateKMaxWidth = PlateKMaxWidthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property PlateKActualWidth As Double

        Get
            PlateKActualWidth = PlateKActualWidthM / YEV_SL.LengthConversionFactor
        End Get

    End Property

    Public ReadOnly Property PlateKActualWidthM As Double

        Get

            PlateKActualWidthM = PlateKActualWidthMm / 1000

        End Get

    End Property

    Public ReadOnly Property MinWidthEndPlate As Double

        Get

            MinWidthEndPlate = MinWidthEndPlateMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property LengthEndPlateWith1K As Double

        Get

            LengthEndPlateWith1K = LengthEndPlateWith1KMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property LengthEndPlateWith2K As Double

        Get

            LengthEndPlateWith2K = LengthEndPlateWith2KMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property LengthEndPlateWith3K As Double

        Get

            LengthEndPlateWith3K = LengthEndPlateWith3KMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property LengthRemainingToBeCoveredAfterLandMPlates As Double

        Get

            LengthRemainingToBeCoveredAfterLandMPlates = LengthRemainingToBeCoveredAfterLandMPlatesMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property KEndPlatesWidth As Double

        Get

            KEndPlatesWidth = KEndPlatesWidthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property MEndPlatesWidth As Double

        Get

            MEndPlatesWidth = MEndPlatesWidthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property LEndPlatesWidth As Double

        Get

            LEndPlatesWidth = LEndPlatesWidthMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property EndPlatesWidthAfterLMorKPlates As Double

        Get

            EndPlatesWidthAfterLMorKPlates = EndPlatesWidthAfterLMorKPlatesMm / 1000 / YEV_SL.LengthConversionFactor

        End Get

    End Property

    Public ReadOnly Property ActualVanePitchMm As Double

        Get

            ActualVanePitchMm = ActualVanePitchMmCalc

        End Get

    End Property

    Public ReadOnly Property intNumOfVaneLaddersStacked As Short

        Get

            intNumOfVaneLaddersStacked = intNumOfVaneLaddersStackedCalc

        End Get

    End Property

    Public ReadOnly Property intNumOfVanesPerLadder As Short

        Get

            intNumOfVanesPerLadder = intNumOfVanesPerLadderCalc

        End Get

    End Property

    Public ReadOnly Property EstimatedNumOfVanes As Double

        Get

            EstimatedNumOfVanes = EstimatedNumOfVanesCalc

        End Get

    End Property

    Public ReadOnly Property VaneOverlapMm As Double

        Get

            VaneOverlapMm = VaneOverlapMmCalc

        End Get

    End Property

    Public ReadOnly Property YEVCalcLengthMm As Double

        Get

            YEVCalcLengthMm = YEVCalcLengthMmCalc

        End Get

    End Property

    ''' <summary>
    ''' Width threshold for L plates: plate length plus two ladder widths, 1.5 m + 2 × 95 mm = 1.69
    ''' m with defaults.
    ''' </summary>
    Public ReadOnly Property PlatePlusLadderLtoMLengthM As Double

        Get

            PlatePlusLadderLtoMLengthM = PlateLtoMLengthM + 2 * LadderWidthMm / 1000

        End Get

    End Property

    ''' <summary>
    ''' Width threshold for M plates: 0.75 m + 2 × 95 mm = 0.94 m with defaults.
    ''' </summary>
    Public ReadOnly Property PlatePlusLadderMtoKLengthM As Double

        Get

            PlatePlusLadderMtoKLengthM = PlateMtoKLengthM + 2 * LadderWidthMm / 1000

        End Get

    End Property

    Public ReadOnly Property intNumOfVanes As Short

        Get

            intNumOfVanes = intNumOfVanesCalc

        End Get

    End Property

    Public ReadOnly Property intEndPlatesToFitManway As Short

        Get

            intEndPlatesToFitManway = intEndPlatesToFitManwayCalc

        End Get

    End Property

    Public ReadOnly Property intNumOfBladesLType As Short

        Get

            intNumOfBladesLType = intNumOfBladesLTypeCalc

        End Get

    End Property

    Public ReadOnly Property intMaxNumOfBladesLType As Short

        Get

            intMaxNumOfBladesLType = intMaxNumOfBladesLTypeCalc

        End Get

    End Property

    Public ReadOnly Property intNumOfLPlates As Short

        Get

            intNumOfLPlates = intNumOfLPlatesCalc

        End Get

    End Property

    ''' <summary>
    ''' Drops one L plate when the L plates already overrun the straight length left before the end
    ''' plate. intFinalNumOfLBladesCalc then counts the rest of that length in pitches.
    ''' </summary>
    Public ReadOnly Property intFinalNumOfLPlates As Double

        Get

            If LengthCoveredByLPlatesMm > TotalStraightLengthMm - EndPlateWithMm Then
                intFinalNumOfLPlates = intNumOfLPlatesCalc - 1
            Else
                intFinalNumOfLPlates = intNumOfLPlatesCalc
            End If

        End Get

    End Property

    Public ReadOnly Property intFinalNumOfLBlades As Double

        Get

            intFinalNumOfLBlades = intFinalNumOfLBladesCalc

        End Get

    End Property

    Public ReadOnly Property intMaxNumOfBladesMType As Short

        Get

            intMaxNumOfBladesMType = intMaxNumOfBladesMTypeCalc

        End Get

    End Property

    Public ReadOnly Property intNumOfMPlates As Short

        Get

            intNumOfMPlates = intNumOfMPlatesCalc

        End Get

    End Property

    Public ReadOnly Property intNumOfBladesMorKType As Short

        Get

            intNumOfBladesMorKType = intNumOfBladesMorKTypeCalc

        End Get

    End Property

    ''' <summary>
    ''' Same correction for M plates, counting the final L plates already placed.
    ''' </summary>
    Public ReadOnly Property intFinalNumOfMPlates As Double

        Get

            If LengthCoveredByMPlatesMm + FinalLengthCoveredByLPlatesMm > TotalStraightLengthMm - EndPlateWithMm Then
                intFinalNumOfMPlates = intNumOfMPlatesCalc - 1
            Else
                intFinalNumOfMPlates = intNumOfMPlatesCalc
            End If

        End Get

    End Property

    Private ReadOnly Property intFinalNumOfMBlades As Double

        Get

            intFinalNumOfMBlades = intFinalNumOfMBladesCalc

        End Get

    End Property

    Public ReadOnly Property intMaxNumOfBladesKType As Short

        Get

            intMaxNumOfBladesKType = intMaxNumOfBladesKTypeCalc

        End Get

    End Property

    Public ReadOnly Property intRemainingNumOfBlades As Double

        Get

            intRemainingNumOfBlades = intRemainingNumOfBladesCalc

        End Get

    End Property

    Public ReadOnly Property intBladesRequiredToCoverKPlates As Double

        Get

            intBladesRequiredToCoverKPlates = intBladesRequiredToCoverKPlatesCalc

        End Get

    End Property

    Public ReadOnly Property intNumOfBladesToFitManway As Double

        Get

            intNumOfBladesToFitManway = intNumOfBladesToFitManwayCalc

        End Get

    End Property

    Public ReadOnly Property intNumOfBladesCoverByEndPlate As Double

        Get

            intNumOfBladesCoverByEndPlate = intNumOfBladesCoverByEndPlateCalc

        End Get

    End Property

    ''' <summary>
    ''' Recomputes the cached geometry in a fixed order: chord and pitch, span and vane count,
    ''' positions and ladder thickness, ladder width and heights, capture cap area, assembly widths
    ''' and length, then the L, M and K plate split. Later steps read properties that return fields
    ''' assigned earlier in this call, so the statements cannot be reordered freely. From the cover
    ''' plate section on, a pitch above zero is assumed.
    ''' </summary>
    Sub CalcEvenflow()

        ' Chord of the vane arc from its angle and radius. CE and HE are the chord's components,
        ' 54.36 and 49.81 mm for 95 degrees and 50 mm, so C0 is 73.73 mm, equal to 2R sin(angle /
        ' 2).
        CERatioMm = (1 - Cos(VaneChordAngleRad)) * VaneRadiusMm
        HERatioMm = Sin(VaneChordAngleRad) * VaneRadiusMm
        C0RatioMm = Sqrt(CERatioMm ^ 2 + HERatioMm ^ 2)

        ' The target pitch scales the chord, so 0.9 × 73.73 gives about 66.4 mm.
        EstimatedVanePitchCalc = PitchChordRatio * C0RatioMm

        If VesselDiaMm > InletNozzleDiaMm Then

            ' Depth of the curved wall at the nozzle edge: (2000 − sqrt(2000² − 400²)) / 2 ≈ 20.2
            ' mm. A longer nozzle protrusion replaces it, and a nozzle at least as wide as the
            ' vessel gives 0.
            InletToVesselMm = (VesselDiaMm - Math.Sqrt(VesselDiaMm ^ 2 - InletNozzleDiaMm ^ 2)) / 2

            If InletNozzleProtrusionMm > InletToVesselMm Then
                InletToVesselMm = InletNozzleProtrusionMm
            End If

        Else
            InletToVesselMm = 0
        End If

        If isVesselHorizontal Then
            AutoCalcYEVLengthMm = InletNozzleDiaMm * 3
        Else
            ' Vessel diameter less the wall clearance, wall depth, nozzle clearance and the 10 mm
            ' extension: 2000 − 80 − 20.2 − 25 − 10 = 1864.8 mm.
            AutoCalcYEVLengthMm = VesselDiaMm - MinRequiredDistToVesselWallMm _
                                  - InletToVesselMm - NozzleToInletClearanceMm - ExtensionAfterLastVaneMm
        End If

        If EstimatedVanePitchCalc > 0 Then
            EstimatedNumOfVanesCalc = ActualDistanceYEVBladesMm / EstimatedVanePitchCalc
            ' Adding 0.499 before rounding with Format pushes most fractions up, so 28.1 becomes
            ' 29 while 28.0 stays 28. Val turns the text back into a number for the Short.
            intNumOfVanesPerLadderCalc = Val(Format(EstimatedNumOfVanesCalc + 0.499, "0"))
        Else
            EstimatedNumOfVanesCalc = 0
            intNumOfVanesPerLadderCalc = 0
        End If

        If intNumOfVanesPerLadderCalc > 1 Then
            ' The span less one vane depth, spread over the gaps: (1864.8 − 50 − 30 − 3) / 28 ≈
            ' 63.64 mm. A single vane gets pitch 0.
            ActualVanePitchMmCalc = _
                (ActualDistanceYEVBladesMm - VaneRadiusMm - VaneLengthEntranceMm - VaneThicknessMm) _
                /
                (intNumOfVanesPerLadderCalc - 1)
        Else
            ActualVanePitchMmCalc = 0
        End If

        If isVesselHorizontal Then
            CenterDistanceFirstVaneMmCalc = ActualDistanceYEVBladesMm / 2
        Else
            ' Distance from the vessel centre to the first vane region, 1000 − 20.2 − 25 = 954.8
            ' mm.
            CenterDistanceFirstVaneMmCalc = VesselDiaMm / 2 - InletToVesselMm - NozzleToInletClearanceMm
        End If

        ' Depth of one vane along the flow: 3 + 50 + 30 = 83 mm.
        DepthOfVaneMm = VaneThicknessMm + VaneRadiusMm + VaneLengthEntranceMm

        TotalVanePitchLengthMmCalc = (intNumOfVanesPerLadderCalc - 1) * ActualVanePitchMm

        ExWidthOfFirstRegionCalc = -CenterDistanceFirstVaneMmCalc + TotalVanePitchLengthMmCalc

        ' The centre distance cancels against the first term of ExWidthOfFirstRegionCalc. The
        ' length is therefore clearance + total pitch length + entrance + radius + 3 mm, 25 +
        ' 1781.8 + 30 + 50 + 3 ≈ 1889.8 mm.
        LengthOfVaneLaddersMmCalc = NozzleToInletClearanceMm + CenterDistanceFirstVaneMmCalc + _
                                    ExWidthOfFirstRegionCalc + VaneLengthEntranceMm + VaneRadiusMm + 3

        If intNumOfVanesPerLadderCalc > 1 Then
            CalcEquidistantSpacingZDirectionMmCalc = DistFirstVaneFromSymmetryPlaneMm / (CDbl(intNumOfVanesPerLadderCalc) - 1)
        Else
            CalcEquidistantSpacingZDirectionMmCalc = 0
        End If

        ' Uses 5 mm ladders when they are longer than 2400 mm or when the diagonal vane spacing is
        ' at most 100 mm, so sqrt(63.64² + 7.25²) ≈ 64 mm picks 5 mm. The properties read here
        ' return fields assigned just above, so this step must follow them.
        If LengthOfVaneLaddersMmCalc > 2400 Or Math.Sqrt(ActualVanePitchMm ^ 2 + CalcEquidistantSpacingZDirectionMm ^ 2) <= 100 Then
            LadderThicknessMm = 5
        Else
            LadderThicknessMm = 3
        End If

        ' Nozzle clearance plus wall depth, 25 + 20.2 = 45.2 mm.
        XPositionOfFirstVaneMm = NozzleToInletClearanceMm + InletToVesselMm

        XPositionOfLastVaneMm = XPositionOfFirstVaneMm + (intNumOfVanesPerLadderCalc - 1) * ActualVanePitchMm

        BackOfLastVaneMm = XPositionOfLastVaneMm + DepthOfVaneMm

        ' With the automatic vertical span and more than one vane, the back of the last vane lands
        ' at D − D/25 − 10, so this equals D/25, which is 80 mm for a 2000 mm vessel. A user ratio
        ' can make it smaller or negative.
        DistToVesselWallWithLDRatioAppliedMm = VesselDiaMm - BackOfLastVaneMm - ExtensionAfterLastVaneMm

        If isVesselHorizontal Then
            DistToVesselWallMm = 0
        Else
            DistToVesselWallMm = DistToVesselWallWithLDRatioAppliedMm
        End If

        If ExWidthOfFirstRegionCalc > 0 Then
            ' Angle of the ladder line, atan(203 / 1781.8) ≈ 6.5 degrees. The guard tests
            ' ExWidthOfFirstRegionCalc, which is positive only when the total pitch length exceeds
            ' the centre distance.
            VaneNozzleCenterlineAngleRad = Math.Atan((InletNozzleDiaMm / 2 + ClearanceFirstVaneToNozzleWallMm) / TotalVanePitchLengthMmCalc)
        Else
            VaneNozzleCenterlineAngleRad = 0
        End If

        ' Adds a fixed 5 degrees for the exit leg's projection in the ladder width.
        Dim VaneNozzleCenterlineAngleRadCalc As Double = 5 * YEV_SL.Pi / 180 + VaneNozzleCenterlineAngleRad

        ' An 8 mm margin plus the projections of the entrance leg, the radius plus 3 mm at both
        ' angles, and the exit leg, rounded up by the 0.499 step. Example: 8 + 3.40 + 52.66 +
        ' 10.57 + 19.60 ≈ 94.2 gives 95 mm.
        LadderWidthMm = Val(Format(8 + VaneLengthEntranceMm * Sin(VaneNozzleCenterlineAngleRad) + (VaneRadiusMm + 3) * Cos(VaneNozzleCenterlineAngleRad) + (VaneRadiusMm + 3) * Sin(VaneNozzleCenterlineAngleRadCalc) + VaneLengthExitMm * Cos(VaneNozzleCenterlineAngleRadCalc) + 0.499, "0"))
        ' Tallest ladder that passes the manway diagonally: sqrt((600 − 20)² − 95²) ≈ 572.2, which
        ' becomes 573 mm.
        MaxVaneHeightMm = Val(Format(Math.Sqrt((ManwayDiaMm - ManwayClearanceMm) ^ 2 - LadderWidthMm ^ 2) + 0.499, "0"))
        HeightOfVanesMm = MaxVaneHeightMm - 2 * LadderThicknessMm

        If MaxVaneHeightMm > 0 Then
            ' Number of levels needed to cover the nozzle plus 20 mm: 1020 / 573 truncates to 1,
            ' plus 1 gives 2. A 400 mm nozzle needs 1.
            intNumOfVaneLaddersStackedCalc = Fix((InletNozzleDiaMm + 20) / MaxVaneHeightMm) + 1
        Else
            intNumOfVaneLaddersStackedCalc = 1
        End If

        ' Shares the active height between levels after removing the inner ladder thicknesses:
        ' (1020 − 2 × 5) / 2 = 505 mm per level.
        VaneHeightMm = (InletNozzleDiaMm + 20 - (intNumOfVaneLaddersStackedCalc * 2 - 2) * LadderThicknessMm) / intNumOfVaneLaddersStackedCalc

        ' Height covered by full ladders when a capture cap takes the top level: one 573 mm level
        ' for a 1000 mm nozzle.
        TotalHtCoveredByLaddersMm = (intNumOfVaneLaddersPerSide - 1) * MaxVaneHeightMm

        If InletNozzleDiaMm + 10 > TotalHtCoveredByLaddersMm Then
            ' Remaining nozzle height plus 10 mm is left for the cap: 1010 − 573 = 437 mm.
            TotalHeightOfInletNozzleCoveredByCaptureCapMm = InletNozzleDiaMm + 10 - TotalHtCoveredByLaddersMm
        Else
            TotalHeightOfInletNozzleCoveredByCaptureCapMm = 0
        End If

        ' 8h(d/2 − h/2) equals 4h(d − h), so its root is the chord 2 sqrt(h(d − h)) of the nozzle
        ' circle cut at height h. A cut of 437 mm on a 1000 mm nozzle gives about 992 mm. When h
        ' exceeds d the product is negative, and the chord and cap area fall to 0.
        Dim ChordLengthOfCutOutPieceMmCalc As Double = 8 * TotalHeightOfInletNozzleCoveredByCaptureCapMm * (InletNozzleDiaMm / 2 - TotalHeightOfInletNozzleCoveredByCaptureCapMm / 2)

        If ChordLengthOfCutOutPieceMmCalc > 0 Then
            ChordLengthOfCutOutPieceMm = Math.Sqrt(ChordLengthOfCutOutPieceMmCalc)
        Else
            ChordLengthOfCutOutPieceMm = 0
        End If

        If ChordLengthOfCutOutPieceMm > 0 Then
            ' Segment area as (2/3)ch + h³/(2c): with c = 992 and h = 437 this is about 331,000
            ' mm2.
            AreaCoveredByCaptureCapMm2 = TotalHeightOfInletNozzleCoveredByCaptureCapMm / (6 * ChordLengthOfCutOutPieceMm) * _
                                    (3 * TotalHeightOfInletNozzleCoveredByCaptureCapMm ^ 2 + 4 * ChordLengthOfCutOutPieceMm ^ 2)
        Else
            AreaCoveredByCaptureCapMm2 = 0
        End If

        TotalHeightOfCaptureCapMm = TotalHtOfEvenflowActiveAreaMm - TotalHtCoveredByLaddersMm
        AreaOfInletNozzleMm2 = TRF.CircleAreaCalc(InletNozzleDiaMm)
        ' What remains of the nozzle area after the cap. TheoreticalDiamOfInletNozzle turns it
        ' back into a diameter.
        AreaCoveredByVanesMm2 = AreaOfInletNozzleMm2 - AreaCoveredByCaptureCapMm2

        If intNumOfVanesPerLadderCalc > 1 Then
            ActualVanePitchZPositionMm = DistFirstVaneFromSymmetryPlaneMm / (CDbl(intNumOfVanesPerLadderCalc) - 1)
        Else
            ActualVanePitchZPositionMm = 0
        End If

        ' Positive when a vane is deeper than the pitch: 83 − 63.64 ≈ 19.4 mm.
        VaneOverlapMmCalc = DepthOfVaneMm - ActualVanePitchMmCalc

        Dim KExPlateAngleRadCalc As Double = Cos(VaneNozzleCenterlineAngleRad)

        If KExPlateAngleRadCalc > 0 Then
            ' Twice the first-vane offset plus two ladder widths less the 8 mm margin, stretched
            ' by 1/cos of the ladder angle: 406 + 2 × 87 / 0.9936 ≈ 581 mm.
            WidthOfYEVInletEndMm = 2 * intZPosOfTheFirstVaneMm + 2 * ((LadderWidthMm - 8) / KExPlateAngleRadCalc)
        Else
            WidthOfYEVInletEndMm = 0
        End If

        ' Two ladder widths narrowed by 16 mm and by the taper over one vane depth plus thickness
        ' plus 10 mm on each side: 190 − (16 + 2 × 0.114 × 96) ≈ 152 mm.
        WidthOfYEVFarEndMm = 2 * LadderWidthMm - (16 + 2 * Tan(VaneNozzleCenterlineAngleRad) * (DepthOfVaneMm + VaneThicknessMm + 10))

        ' Vertical units without protrusion measure to the back of the last vane plus the
        ' extension, less 15 mm (1910 + 10 − 15 = 1905 mm). Otherwise the length is the vane span
        ' plus clearance, depth and extension.
        If Not isVesselHorizontal And InletNozzleProtrusionMm = 0 Then
            YEVCalcLengthMmCalc = BackOfLastVaneMm + ExtensionAfterLastVaneMm - 15
        Else
            YEVCalcLengthMmCalc = XPositionOfLastVaneMm - XPositionOfFirstVaneMm + NozzleToInletClearanceMm + _
                                  DepthOfVaneMm + ExtensionAfterLastVaneMm
        End If

        ' Widest beam set that passes the manway at beam height. A zero beam height gives the full
        ' clear manway.
        MaxBeamsWidthMmCalc = Fix(((ManwayDiaMm - ManwayClearanceMm) ^ 2 - BeamHeightMm ^ 2) ^ 0.5)

        If intNumOfBeams > 0 Then
            BeamWidthMm = WidthOfYEVInletEndMm / intNumOfBeams
        Else
            BeamWidthMm = 0
        End If

        Dim AngleForLengthMeasurParams As Double
        ' The inlet-end width meets the front cover arc at acos(W / 2R). A width above the arc's
        ' diameter would leave acos undefined, so a 0.001 rad angle is used instead, which puts
        ' the segment almost at the full radius.
        If (WidthOfYEVInletEndMm / (2 * FrontCoverRadiusMm) > 1) Then
            AngleForLengthMeasurParams = 0.001
        Else
            AngleForLengthMeasurParams = Math.Acos(WidthOfYEVInletEndMm / (2 * FrontCoverRadiusMm))
        End If

        ' Equals R − sqrt(R² − (W/2)²), so a 1000 mm radius and a 581 mm width give about 43 mm.
        SegmentLengthMm = FrontCoverRadiusMm * (1 - Math.Sin(AngleForLengthMeasurParams))
        ' From the wall offset to behind the first vane's curve: 45.2 + 30 + 50 − 0 = 125.2 mm.
        FrontCPWidthMm = XPositionOfFirstVaneMm + VaneLengthEntranceMm + VaneRadiusMm - OffsetFromWallMm
        ' Linear taper from the inlet width at the segment depth to the far-end width at full
        ' length, taken at the end of the front plate: 581 − 429 × 82 / 1862 ≈ 562 mm.
        EntranceWidthMm = WidthOfYEVInletEndMm - (WidthOfYEVInletEndMm - WidthOfYEVFarEndMm) * (FrontCPWidthMm - SegmentLengthMm) / (YEVCalcLengthMmCalc - SegmentLengthMm)
        TotalStraightLengthMm = YEVCalcLengthMmCalc - FrontCPWidthMm
        ' Whole pitches that fit in the straight length: floor(1779.8 / 63.64) = 27. The leftover,
        ' about 61.5 mm, becomes FrontCPRestWidthMm.
        intNumOfVanesCalc = CShort(Math.Floor(TotalStraightLengthMm / ActualVanePitchMmCalc))
        ' Widest front-end plate that passes the manway diagonally: sqrt(600² − 50²) ≈ 598 mm.
        FrontCPMaxWidthMm = Math.Sqrt(ManwayDiaMm * ManwayDiaMm - FlangeHeightFrontEndMm * FlangeHeightFrontEndMm)
        FrontCPRestWidthMm = TotalStraightLengthMm - intNumOfVanesCalc * ActualVanePitchMmCalc
        ' Outline widths at the start of an end plate carrying one or two pitches, interpolated
        ' from the entrance width towards the far-end width.
        LengthEndPlateWith1BladeMm = EntranceWidthMm + (TotalStraightLengthMm - FrontCPRestWidthMm - ActualVanePitchMmCalc) * (WidthOfYEVFarEndMm - EntranceWidthMm) / TotalStraightLengthMm
        LengthEndPlateWith2BladesMm = EntranceWidthMm + (TotalStraightLengthMm - FrontCPRestWidthMm - ActualVanePitchMmCalc * 2) * (WidthOfYEVFarEndMm - EntranceWidthMm) / TotalStraightLengthMm

        ' End plate blades: 0 if one pitch already makes the plate both too long and too wide for
        ' the manway, 1 if two pitches do, otherwise 2. Against 598 mm, 61.5 + 2 × 63.64 = 188.8
        ' mm fits, so the result is 2.
        If FrontCPRestWidthMm + ActualVanePitchMmCalc > FrontCPMaxWidthMm And LengthEndPlateWith1BladeMm > FrontCPMaxWidthMm Then
            intEndPlatesToFitManwayCalc = 0
        ElseIf FrontCPRestWidthMm + ActualVanePitchMmCalc * 2 > FrontCPMaxWidthMm And LengthEndPlateWith2BladesMm > FrontCPMaxWidthMm Then
            intEndPlatesToFitManwayCalc = 1
        Else
            intEndPlatesToFitManwayCalc = 2
        End If

        ' Blade pitches on the end plate plus the leftover: 2 × 63.64 + 61.5 ≈ 188.8 mm.
        EndPlateWithMm = intEndPlatesToFitManwayCalc * ActualVanePitchMmCalc + FrontCPRestWidthMm

        PlateLMaxWidthMm = Math.Sqrt(ManwayDiaMm * ManwayDiaMm - FlangeHeightLPlateMm * FlangeHeightLPlateMm)
        ' Blades per L plate from the nominal width, capped by what passes the manway: floor(300 /
        ' 63.64) = 4 against floor(591.6 / 63.64) = 9 keeps 4.
        intNumOfBladesLTypeCalc = CShort(Math.Floor(1000 * PlateLWidthM / ActualVanePitchMmCalc))
        intMaxNumOfBladesLTypeCalc = intNumOfBladesLTypeCalc

        If intNumOfBladesLTypeCalc > Math.Floor(PlateLMaxWidthMm / ActualVanePitchMmCalc) Then
            intMaxNumOfBladesLTypeCalc = CShort(Math.Floor(PlateLMaxWidthMm / ActualVanePitchMmCalc))
        End If

        PlateLActualWidthMm = intMaxNumOfBladesLTypeCalc * ActualVanePitchMmCalc
        ' Axial point where the taper reaches the L threshold. An entrance of 2000 mm, far end of
        ' 500 mm, straight length of 3000 mm and threshold of 1690 mm give 3000 × 310 / 1500 = 620
        ' mm. A negative value means the outline never gets that wide, so there are no L plates.
        PlateLPointL1Mm = TotalStraightLengthMm * (EntranceWidthMm - PlatePlusLadderLtoMLengthM * 1000) / (EntranceWidthMm - WidthOfYEVFarEndMm)

        ' Keeps the L zone between 0 and the straight length left before the end plate.
        If (PlateLPointL1Mm < 0) Then
            PlateLValidationLengthMm = 0
        ElseIf (PlateLPointL1Mm > TotalStraightLengthMm - EndPlateWithMm) Then
            PlateLValidationLengthMm = TotalStraightLengthMm - EndPlateWithMm
        Else
            PlateLValidationLengthMm = PlateLPointL1Mm
        End If

        ' Rounds up, so 620 / 254.6 = 2.44 gives 3 plates covering 763.8 mm. intFinalNumOfLPlates
        ' may then drop one of them.
        intNumOfLPlatesCalc = CShort(Math.Ceiling(PlateLValidationLengthMm / PlateLActualWidthMm))
        LengthCoveredByLPlatesMm = intNumOfLPlatesCalc * PlateLActualWidthMm
        ' intFinalNumOfLPlates reads LengthCoveredByLPlatesMm and EndPlateWithMm assigned above,
        ' so this line must follow them.
        FinalLengthCoveredByLPlatesMm = intFinalNumOfLPlates * PlateLActualWidthMm

        If (LengthCoveredByLPlatesMm > TotalStraightLengthMm - EndPlateWithMm) Then
            intFinalNumOfLBladesCalc = CShort((TotalStraightLengthMm - EndPlateWithMm - FinalLengthCoveredByLPlatesMm) / ActualVanePitchMmCalc)
        Else
            intFinalNumOfLBladesCalc = 0
        End If

        ' M and K plates share one nominal blade count from the M width, floor(600 / 63.64) = 9.
        ' Each type then gets its own manway cap.
        intNumOfBladesMorKTypeCalc = CShort(Math.Floor(1000 * PlateMWidthM / ActualVanePitchMmCalc))
        PlateMMaxWidthMm = Math.Sqrt(ManwayDiaMm * ManwayDiaMm - FlangeHeightMPlateMm * FlangeHeightMPlateMm)
        intMaxNumOfBladesMTypeCalc = intNumOfBladesMorKTypeCalc

        If (intNumOfBladesMorKTypeCalc > Math.Floor(PlateMMaxWidthMm / ActualVanePitchMmCalc)) Then
            intMaxNumOfBladesMTypeCalc = CShort(Math.Floor(PlateMMaxWidthMm / ActualVanePitchMmCalc))
        End If

        PlateMActualWidthMm = intMaxNumOfBladesMTypeCalc * ActualVanePitchMmCalc
        ' Same taper search for the M threshold, limited to the length still free after the end
        ' plate and the final L plates.
        PlateMPointL1Mm = TotalStraightLengthMm * (EntranceWidthMm - PlatePlusLadderMtoKLengthM * 1000) / (EntranceWidthMm - WidthOfYEVFarEndMm)

        If (PlateMPointL1Mm < 0) Then
            PlateMValidationLengthMm = 0
        ElseIf (PlateMPointL1Mm > TotalStraightLengthMm - EndPlateWithMm - FinalLengthCoveredByLPlatesMm) Then
            PlateMValidationLengthMm = TotalStraightLengthMm - EndPlateWithMm - FinalLengthCoveredByLPlatesMm
        Else
            PlateMValidationLengthMm = PlateMPointL1Mm
        End If

        intNumOfMPlatesCalc = CShort(Math.Ceiling(PlateMValidationLengthMm / PlateMActualWidthMm))
        LengthCoveredByMPlatesMm = intNumOfMPlatesCalc * PlateMActualWidthMm
        FinalLengthCoveredByMPlatesMm = intFinalNumOfMPlates * PlateMActualWidthMm

        If LengthCoveredByMPlatesMm + FinalLengthCoveredByLPlatesMm > TotalStraightLengthMm - EndPlateWithMm Then
            intFinalNumOfMBladesCalc = CShort((TotalStraightLengthMm - EndPlateWithMm - FinalLengthCoveredByMPlatesMm - FinalLengthCoveredByLPlatesMm) / ActualVanePitchMmCalc)
        Else
            intFinalNumOfMBladesCalc = 0
        End If

        PlateKMaxWidthMm = Math.Sqrt(ManwayDiaMm * ManwayDiaMm - FlangeHeightKPlateMm * FlangeHeightKPlateMm)
        intMaxNumOfBladesKTypeCalc = intNumOfBladesMorKTypeCalc

        If (intNumOfBladesMorKTypeCalc > Math.Floor(PlateKMaxWidthMm / ActualVanePitchMmCalc)) Then
            intMaxNumOfBladesKTypeCalc = CShort(Math.Floor(PlateKMaxWidthMm / ActualVanePitchMmCalc))
        End If

        PlateKActualWidthMm = intMaxNumOfBladesKTypeCalc * ActualVanePitchMmCalc

        ' Blades left after the planned L and M plates and the end plate: 27 − 0 − 0 − 2 = 25 in
        ' the running example.
        intRemainingNumOfBladesCalc = intNumOfVanesCalc - intNumOfLPlatesCalc * intNumOfBladesLTypeCalc - intNumOfMPlatesCalc * intNumOfBladesMorKTypeCalc - intEndPlatesToFitManwayCalc
        ' Remainder after filling whole K plates: 25 − floor(25 / 9) × 9 = 7.
        intBladesRequiredToCoverKPlatesCalc = CShort(intRemainingNumOfBladesCalc - Math.Floor(intRemainingNumOfBladesCalc / intMaxNumOfBladesKTypeCalc) * intMaxNumOfBladesKTypeCalc)
        ' Pitches the manway can take on the end plate beyond its leftover: floor((598 − 61.5) /
        ' 63.64) = 8.
        intNumOfBladesToFitManwayCalc = CShort(Math.Floor((FrontCPMaxWidthMm - FrontCPRestWidthMm) / ActualVanePitchMmCalc))

        ' The end plate takes the remainder plus its own blades when that total is below the
        ' manway count, otherwise the manway count. Here 7 + 2 = 9 is not below 8, so the result
        ' is 8.
        If (intBladesRequiredToCoverKPlatesCalc + intEndPlatesToFitManwayCalc < intNumOfBladesToFitManwayCalc) Then

            intNumOfBladesCoverByEndPlateCalc = CShort(intBladesRequiredToCoverKPlatesCalc + intEndPlatesToFitManwayCalc)

        Else

            intNumOfBladesCoverByEndPlateCalc = intNumOfBladesToFitManwayCalc

        End If

    End Sub

    Public ReadOnly Property intRemainingBladesToBeCovered As Double

        Get

            ' Blades placed neither on whole K plates nor on the end plate: 7 + 2 − 8 = 1.
            intRemainingBladesToBeCovered = intBladesRequiredToCoverKPlatesCalc + intEndPlatesToFitManwayCalc - intNumOfBladesCoverByEndPlateCalc

        End Get

    End Property

    Private ReadOnly Property MinWidthEndPlateMm As Double

        Get

            ' End plate length with its assigned blades: 61.5 + 8 × 63.64 ≈ 570.6 mm.
            MinWidthEndPlateMm = FrontCPRestWidthMm + intNumOfBladesCoverByEndPlateCalc * ActualVanePitchMmCalc

        End Get

    End Property

    Private ReadOnly Property LengthEndPlateWith1KMm As Double

        Get

            ' Outline width measured back from the far end at the end plate plus one K plate. The
            ' two- and three-plate variants below differ only in the multiplier.
            LengthEndPlateWith1KMm = WidthOfYEVFarEndMm + (MinWidthEndPlateMm + PlateKActualWidthMm) * (EntranceWidthMm - WidthOfYEVFarEndMm) / TotalStraightLengthMm

        End Get

    End Property

    Private ReadOnly Property LengthEndPlateWith2KMm As Double

        Get

            LengthEndPlateWith2KMm = WidthOfYEVFarEndMm + (MinWidthEndPlateMm + 2 * PlateKActualWidthMm) * (EntranceWidthMm - WidthOfYEVFarEndMm) / TotalStraightLengthMm

        End Get

    End Property

    Private ReadOnly Property LengthEndPlateWith3KMm As Double

        Get

            LengthEndPlateWith3KMm = WidthOfYEVFarEndMm + (MinWidthEndPlateMm + 3 * PlateKActualWidthMm) * (EntranceWidthMm - WidthOfYEVFarEndMm) / TotalStraightLengthMm

        End Get

    End Property

    Public ReadOnly Property intEndPlatesWithKPlatesToFitManway As Short

        Get
            ' Number of K plates that can stay attached to the end plate and still pass the
            ' manway. The first count whose length and width both exceed the limit stops the
            ' search, so the result is 0 to 3.
            If (MinWidthEndPlateMm + PlateKActualWidthMm > FrontCPMaxWidthMm And LengthEndPlateWith1KMm > FrontCPMaxWidthMm) Then
                intEndPlatesWithKPlatesToFitManway = 0
            ElseIf (MinWidthEndPlateMm + PlateKActualWidthMm * 2 > FrontCPMaxWidthMm And
                    LengthEndPlateWith2KMm > FrontCPMaxWidthMm) Then
                intEndPlatesWithKPlatesToFitManway = 1
            ElseIf (MinWidthEndPlateMm + PlateKActualWidthMm * 3 > FrontCPMaxWidthMm And
                    LengthEndPlateWith3KMm > FrontCPMaxWidthMm) Then
                intEndPlatesWithKPlatesToFitManway = 2
            Else
                intEndPlatesWithKPlatesToFitManway = 3
            End If
        End Get

    End Property

    Public ReadOnly Property intMax3KPlates As Double

        Get

            intMax3KPlates = intEndPlatesWithKPlatesToFitManway

            ' Cuts three attached K plates to two when the end plate already carries more blades
            ' than a K plate holds.
            If (intEndPlatesWithKPlatesToFitManway = 3 And intNumOfBladesCoverByEndPlateCalc > intMaxNumOfBladesKTypeCalc) Then
                intMax3KPlates = intEndPlatesWithKPlatesToFitManway - 1
            End If

        End Get

    End Property

    ''' <summary>
    ''' Straight length not taken by the final L and M plates, into which the K plates and the end
    ''' plate must fit.
    ''' </summary>
    Private ReadOnly Property LengthRemainingToBeCoveredAfterLandMPlatesMm As Double

        Get

            LengthRemainingToBeCoveredAfterLandMPlatesMm = TotalStraightLengthMm - FinalLengthCoveredByLPlatesMm - FinalLengthCoveredByMPlatesMm

        End Get

    End Property

    Public ReadOnly Property intMaxNumOfKPlateStill As Double

        Get

            ' When the end plate and its K plates would exceed the remaining length, the count
            ' becomes the fractional number of K widths that fit. Otherwise intMax3KPlates stands.
            If intMax3KPlates * PlateKActualWidthMm + MinWidthEndPlateMm > LengthRemainingToBeCoveredAfterLandMPlatesMm Then
                intMaxNumOfKPlateStill = ((LengthRemainingToBeCoveredAfterLandMPlatesMm - MinWidthEndPlateMm) / PlateKActualWidthMm)
            Else
                intMaxNumOfKPlateStill = intMax3KPlates
            End If

        End Get

    End Property

    ''' <summary>
    ''' End plate plus its attached K plates. A fractional count gives a fractional number of K
    ''' widths.
    ''' </summary>
    Private ReadOnly Property KEndPlatesWidthMm As Double

        Get

            KEndPlatesWidthMm = MinWidthEndPlateMm + intMaxNumOfKPlateStill * PlateKActualWidthMm

        End Get

    End Property

    ''' <summary>
    ''' End plate plus the pitches left over after the final M plates.
    ''' </summary>
    Private ReadOnly Property MEndPlatesWidthMm As Double

        Get

            MEndPlatesWidthMm = EndPlateWithMm + ((intFinalNumOfMBlades * ActualVanePitchMm))

        End Get

    End Property

    Private ReadOnly Property LEndPlatesWidthMm As Double

        Get

            LEndPlatesWidthMm = EndPlateWithMm + intFinalNumOfLBlades * ActualVanePitchMmCalc

        End Get

    End Property

    Private ReadOnly Property EndPlatesWidthAfterLMorKPlatesMm As Double

        Get

            ' Picks the end plate width by the plate type that was cut back, checking L first,
            ' then M, and otherwise using the K-based width.
            If (intFinalNumOfLPlates < intNumOfLPlatesCalc) Then
                EndPlatesWidthAfterLMorKPlatesMm = _
                    LEndPlatesWidthMm
            ElseIf (intFinalNumOfMPlates < intNumOfMPlatesCalc) Then
                EndPlatesWidthAfterLMorKPlatesMm = _
                    MEndPlatesWidthMm
            Else
                EndPlatesWidthAfterLMorKPlatesMm = _
                    KEndPlatesWidthMm

            End If

        End Get

    End Property

    Public ReadOnly Property intNumOfVanesToBeCoveredByKPlates As Double

        Get

            ' Blades left for separate K plates after the L, M and end plates, the K remainder and
            ' the K plates attached to the end plate.
            intNumOfVanesToBeCoveredByKPlates = intNumOfVanesCalc - intMaxNumOfBladesLTypeCalc * intFinalNumOfLPlates - intMaxNumOfBladesMTypeCalc * intFinalNumOfMPlates - intEndPlatesToFitManwayCalc - intBladesRequiredToCoverKPlatesCalc - intMaxNumOfKPlateStill * intMaxNumOfBladesKTypeCalc

        End Get

    End Property

    Public ReadOnly Property intFinalNumOfKPlates As Double

        Get

            ' Plain division, so 10 blades at 9 per plate reports 1.11 plates. CPWidthTotalM
            ' multiplies this count by the K plate width.
            intFinalNumOfKPlates = intNumOfVanesToBeCoveredByKPlates / intMaxNumOfBladesKTypeCalc

        End Get

    End Property

    Public ReadOnly Property isFrontCPOK As Boolean

        Get

            isFrontCPOK = True

            ' The front plate passes when its diagonal with the front flange fits the manway:
            ' sqrt(125.2² + 100²) ≈ 160 mm against 600 mm passes.
            If (Math.Sqrt(FrontCPWidthMm * FrontCPWidthMm + FlangeHeightFrontMm * FlangeHeightFrontMm) > ManwayDiaMm) Then

                isFrontCPOK = False

            End If

        End Get

    End Property

    Public ReadOnly Property CPWidthTotalM As Double

        Get

            Dim TotalWidth As Double

            ' Sums the front plate, the L, M and K plates and the chosen end plate width in
            ' millimetres, then converts to metres.
            TotalWidth = FrontCPWidthMm
            TotalWidth += PlateLActualWidthMm * intFinalNumOfLPlates
            TotalWidth += PlateMActualWidthMm * intFinalNumOfMPlates
            TotalWidth += PlateKActualWidthMm * intFinalNumOfKPlates
            TotalWidth += EndPlatesWidthAfterLMorKPlatesMm

            CPWidthTotalM = TotalWidth / 1000

        End Get

    End Property

    Public ReadOnly Property isCPEndLengthOK As Boolean

        Get

            isCPEndLengthOK = True

            ' The layout is consistent when the plates add up to YEVCalcLengthMmCalc within 0.1
            ' mm. That length equals the front plate plus TotalStraightLengthMm, so the L, M, K
            ' and end plates must fill the straight length exactly.
            If (Math.Abs(CPWidthTotalM * 1000 - YEVCalcLengthMmCalc) > 0.1) Then

                isCPEndLengthOK = False

            End If

        End Get

    End Property

#End Region

End Class
End Namespace
