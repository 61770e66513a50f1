' Keeps one loading record per zone in m_LoadInfo, along with per-gas lists and free-text comment
' and case-note lines, and answers questions about those records. DeleteZones blanks a range of
' zones, and DeleteAndMoveZones then shifts later zones down and lowers intTotalZones. isValidLoad
' is the central test, with its own rule for each equipment-type string. The sort,
' first-design-zone, load-count and page-count routines pass zones through it, usually together
' with a positive intSortOrder. Zone loops run 0 To intTotalZones inclusive, so it acts as the
' last occupied index, although a few checks scan the fixed slots 0 to 4. Zones that share a
' design name form a group that ChangeDesignName can rename together.
Option Strict Off
Option Explicit On
Imports AlleRio47
Imports VelteRio47

Partial Public Class clsLoadings
#Region " ========== Define variables ==========  "

    ''' <summary>
    ''' One record per zone, indexed directly by zone number. None of the accessors here check
    ''' bounds, so an index past the array's upper bound raises IndexOutOfRangeException.
    ''' </summary>
    Private m_LoadInfo() As LoadingInfo

    ''' <summary>
    ''' Resets every zone from intStartZone through intEndZone inclusive, and does nothing when
    ''' start exceeds end. It leaves intTotalZones alone, which DeleteAndMoveZones adjusts itself,
    ''' and it does not reset the per-gas fraction arrays inside each record.
    ''' </summary>
    Public Sub DeleteZones(ByVal intStartZone As Short, _
                           ByVal intEndZone As Short)

        Dim I As Short

        For I = intStartZone To intEndZone
            With m_LoadInfo(I)
                .dblLiqLoad = 0
                .isLiqLoadUser = False
                .dblMaxDeratingAllowed = 0
                .isMaxDeratingAllowedUser = False
                .dblDeratingFactor = 0
                .isDeratingFactorUser = False
                .dblGasQLiqF = 0
                .dblGasQFLimitingCriteria = 0
                .isVolLiqLoadUser = False
                .dblGasQLiqG = 0
                .dblGasQGLimitingCriteria = 0
                .boolHoldIterations = False
                .dblVapDensityKgM3 = 0
                .isVapDensityUser = False
                .dblFlowrateGPM = 0
                .isFlowrateGpmUser = False
                .dblSurfTensionNm = 0
                .isSurfTensionUser = False
                .dblVolLiqFlowrateM3Sec = 0
                .isVolLiqFlowrateM3SecUser = False
                .dblLiqSurfTensionDynePerCm = 0
                .isLiqSurfTensionDynePerCmUser = False
                .dblVapMassFlowrateKgHr = 0
                .isVapMassFlowrateKgHrUser = False
                .dblLiqMassFlowrateKgHr = 0
                .isLiqMassFlowrateKgHrUser = False
                ' Not every field goes back to zero: temperature becomes 15, system factor 1 and
                ' tray type code -1. A test for zero will not see these three as empty on a
                ' cleared zone.
                .dblTemperatureC = 15
                .isTemperatureUser = False
                .dblVolLiqFlowrateM3Hr = 0
                .isVolLiqFlowrateM3HrUser = False
                .dblVapMassFlowrateKgSec = 0
                .intGasQLimitingCriteria = 0
                .dblGasQLiqOverallLimitingCriteria = 0
                .dblVapMolecularWeightKgKgMole = 0
                .isVapMolecularWeightKgKgMoleUser = False
                .dblPctMinLoadVap = 0
                .dblVapCpCv = 0
                .dblLiqViscosityCP = 0
                .dblLiqDensityKgM3 = 0
                .isLiqPropScreen3 = False
                .isLiqDensityUser = False
                .boolGasScreen3 = False
                .isPctMinLoadVapUser = False
                .dblLiqDensityHarmonicAvgKgM3 = 0
                .dblSystemFactor = 1
                .isSystemFactorUser = False
                .dblVapMassFlowrateKgHrSpec = 0
                .isLiqDensityHarmonicAvgUser = False
                .isVolLiqFlowrateGPMSpec = False
                .isLiqViscosityCpUser = False
                .boolTrayTypeUser = False
                .isHoleAreaUser = False
                .dblLiqMassFlowrateKgHrSpec = 0
                .dblVolLiqFlowrateGPMSpec = 0
                .boolCalcButtonPressed = False
                .dblTrayLayoutT = 0
                .isGasPropsUser2 = False
                .dblTrayLayoutD = 0
                .dblTrayLayoutS = 0
                .dblGasDynPressureNewton_M2 = 0
                .dblGasStaPressureNewton_M2 = 0
                .dblGasVelocityMSec = 0
                .dblLiqVelocityMSec = 0
                .dblResidenceTimeSec = 0
                .dblPressureDropNewton_M2 = 0
                .dblEquipmentAreaM2 = 0
                .dblEquipmentVolumeM3 = 0
                .dblEquipmentLengthM = 0
                .dblEquipmentDiaM = 0
                .dblInletMomentum = 0
                .dblOutletMomentum = 0
                .dblSeparationEfficiency = 0
                .isVolLiqFlowrateM3HrSpec = False
                .dblVolLiqFlowrateM3HrSpec = 0
                .boolValveDisable = False
                .boolHoleAreaDisable = False
                .boolOverideDiaFlood = False
                .intTrayTypeCode = -1
                .intPackingTypeCode = 0
                .isPackingTypeUser = False
                .isPackingSizeUser = False
                .isHTScreen = False
                .dblBoilPointF = 0
                .dblFeedTempF = 0
                .isFeedTempUser = False
                .dblGasInRateKgHr = 0
                .dblGasOutRateKgHr = 0
                .dblLiqInRateKgHr = 0
                .dblLiqOutRateKgHr = 0
                .dblGasInTempC = 0
                .dblGasOutTempC = 0
                .dblLiqInTempC = 0
                .dblLiqOutTempC = 0
                .isHTDataUser = False
                .isLiqMassFlowrateKgHrUser = False
                .intTrayOrientation = 0
                .strLiqDensityCalcMessage = ""
                .strSurfTensionCalcMessage = ""
                ' A cleared zone gets a sort order one above its index, so slot 0 gets 1 and slot
                ' 3 gets 4. Because this is positive, a cleared zone still passes intSortOrder > 0
                ' filters and is kept out of counts only by isValidLoad.
                .intSortOrder = I + 1
                .strHTMessage = ""
                ' Design name and comment get the same resource string. ChangeDesignName compares
                ' against this string and skips group renames from it, so cleared zones are never
                ' pulled into a design group.
                .strDesignName = CStr(clsLoadingsResources.GetLoadingString(892))
                .strComment = CStr(clsLoadingsResources.GetLoadingString(892))
            End With
        Next I

    End Sub
    ''' <summary>
    ''' Clears the range, then moves every later zone down to fill the gap. Example with
    ''' intTotalZones = 4, start 1 and end 2: zones 1 and 2 are cleared, zone 3 is copied to 1 and
    ''' zone 4 to 2, slots 3 and 4 are blanked, and intTotalZones becomes 2.
    ''' </summary>
    Public Sub DeleteAndMoveZones(ByVal intStartZone As Short, _
                                  ByVal intEndZone As Short)

        Dim I As Short
        Dim intStop As Short

        DeleteZones(intStartZone, intEndZone)

        If intEndZone < Me.intTotalZones Then
            ' intStop starts one below the first freed slot and is bumped before each copy, so the
            ' first moved zone lands exactly at intStartZone.
            intStop = intStartZone - 1
            For I = intEndZone + 1 To Me.intTotalZones
                intStop = intStop + 1
                Me.Copy(I, intStop, intStop, True)
                ' Sort order is set separately after the Copy call, so each moved zone carries the
                ' value it had at index I.
                Me.SortOrderSet(intStop) = Me.SortOrder(I)
            Next I
            ' After all trailing zones are moved, the old tail slots from intStop + 1 to the
            ' previous total are blanked. The total then shrinks to the last filled slot.
            DeleteZones(intStop + 1, Me.intTotalZones)
            Me.intTotalZones = intStop
        Else
            ' When the deleted range reaches the end, nothing needs moving and the total drops to
            ' the slot before the range: deleting 3 through 4 with a total of 4 leaves 2. With
            ' intStartZone = 0 the total is left unchanged.
            If intStartZone > 0 Then Me.intTotalZones = intStartZone - 1
        End If

    End Sub
    ' Gas number for Liq Phase and Gas Phase Composition Screens
    Private m_intGasID() As Short
    ''' <summary>
    ''' Together with m_intGasID, these arrays share one gas index, so the same index gives the
    ''' identifier, name and molecular weight of one gas.
    ''' </summary>
    Private m_strGasName() As String
    Private GasMolecularWeight() As Double

    ' Comment lines
    Private strCommentLine() As String

    ' Case note lines
    Private strCaseNoteLine() As String
#End Region
#Region " ========== Get set Gas data ==========  "
    ''' <summary>
    ''' Plain indexed accessors over the gas arrays, with no validation; an out-of-range index
    ''' throws.
    ''' </summary>
    Public Property intGasID(ByVal intIndex As Short) As Short
        Get
            intGasID = m_intGasID(intIndex)
        End Get
        Set(ByVal Value As Short)
            m_intGasID(intIndex) = Value
        End Set
    End Property

    Public Property strGasName(ByVal intIndex As Short) As String
        Get
            strGasName = m_strGasName(intIndex)
        End Get
        Set(ByVal Value As String)
            m_strGasName(intIndex) = Value
        End Set
    End Property

    Public Property GasMW(ByVal intIndex As Short) As Double
        Get
            GasMW = GasMolecularWeight(intIndex)
        End Get
        Set(ByVal Value As Double)
            GasMolecularWeight(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' Fractions are stored inside each zone's record: the first index picks the zone and the
    ''' second picks the gas position used by the gas arrays. intFractionType below is indexed the
    ''' same way.
    ''' </summary>
    Public Property GasFraction(ByVal intLIndex As Short, _
                                ByVal intGIndex As Short) As Double
        Get
            GasFraction = m_LoadInfo(intLIndex).dblGasFraction(intGIndex)
        End Get
        Set(ByVal Value As Double)
            m_LoadInfo(intLIndex).dblGasFraction(intGIndex) = Value
        End Set
    End Property

    Public Property intFractionType(ByVal intLIndex As Short, _
                                    ByVal intGIndex As Short) As Short
        Get
            intFractionType = m_LoadInfo(intLIndex).intFractionType(intGIndex)
        End Get
        Set(ByVal Value As Short)
            m_LoadInfo(intLIndex).intFractionType(intGIndex) = Value
        End Set
    End Property
#End Region
#Region " ========== Check for valid load conditions ========== "
    ''' <summary>
    ''' Decides whether zone intIndex has enough data for the equipment type in strEqType, matched
    ''' against resource strings. Each Case applies its own rule, and a type that matches no Case
    ''' returns False. The counting, sorting and lookup routines all depend on this test, so
    ''' changing a rule also changes their totals.
    ''' </summary>
    Public Function isValidLoad(ByVal intIndex As Short, _
                                ByVal strEqType As String) As Boolean

        isValidLoad = False

        With Me.m_LoadInfo(intIndex)

            Select Case strEqType

                Case (clsLoadingsResources.GetLoadingString(265))

                    ' VB And/Or do not short-circuit, so every operand is evaluated. This zone
                    ' needs isValidZone, at least one user liquid-flow flag and a boiling point
                    ' above zero.
                    If Me.isValidZone(intIndex) And
                       (.isFlowrateGpmUser _
                     Or .isVolLiqFlowrateM3SecUser _
                     Or .isVolLiqFlowrateM3HrSpec) And _
                        Me.m_LoadInfo(intIndex).dblBoilPointF > 0 Then

                        isValidLoad = True

                    End If

                Case (clsLoadingsResources.GetLoadingString(638))

                    ' Same rule as the case above, without the boiling-point requirement.
                    If Me.isValidZone(intIndex) And
                       (.isFlowrateGpmUser _
                     Or .isVolLiqFlowrateM3SecUser _
                     Or .isVolLiqFlowrateM3HrSpec) Then

                        isValidLoad = True

                    End If


                Case (clsLoadingsResources.GetLoadingString(10))

                    ' A valid zone plus any one of these three flags is enough.
                    If Me.isValidZone(intIndex) And _
                       (.isSurfTensionUser _
                     Or .isVapCpCvUser _
                     Or .isVapMolecularWeightAndGammaGcD) Then

                        isValidLoad = True

                    End If

                Case (clsLoadingsResources.GetLoadingString(28))

                    ' Needs both the user surface-tension flag and a positive value from
                    ' SurfTension for this type.
                    If Me.isValidZone(intIndex) And _
                       (.isSurfTensionUser) And _
                        Me.SurfTension(intIndex, clsLoadingsResources.GetLoadingString(28)) > 0 Then

                        isValidLoad = True

                    End If

                Case (clsLoadingsResources.GetLoadingString(19))

                    ' All four quantities must be positive. Because And does not short-circuit,
                    ' all four getters run even when the first returns zero, so they are called on
                    ' incomplete zones too.
                    If Me.VapMassRateKgHr(intIndex, strEqType) > 0 And _
                       Me.VapDensKgM3(intIndex, strEqType) > 0 And _
                       Me.LiqDensKgM3(intIndex, strEqType) > 0 And _
                       Me.MistLoadMgM3(intIndex, 1) > 0 Then

                        isValidLoad = True

                    End If

                Case (clsLoadingsResources.GetLoadingString(256))

                    ' The zone at entry 0 of intHTIndexTop or intHTIndexBottom is judged on in/out
                    ' rates: gas needs the inlet flag or a positive outlet rate, and liquid needs
                    ' a positive inlet or outlet rate. Any other zone instead needs a user
                    ' liquid-load flag plus a user flow flag.
                    If intIndex = Me.intHTIndexTop(0) Or intIndex = Me.intHTIndexBottom(0) Then
                        If (
                        (Me.isGasInRateF(intIndex) Or Me.GasOutRateKgHr(False, False) > 0) And
                        (Me.LiqInRateKgHr(False, False) > 0 Or Me.LiqOutRateKgHr(False, False) > 0)
                        ) Then

                            isValidLoad = True

                        End If
                    Else
                        If (.isLiqLoadUser Or .isVolLiqLoadUser) And
                            (.isFlowrateGpmUser _
                         Or .isVolLiqFlowrateM3SecUser _
                         Or .isVolLiqFlowrateM3HrSpec) Then

                            isValidLoad = True

                        End If
                    End If

                Case (clsLoadingsResources.GetLoadingString(901))

                    ' Either phase alone qualifies: a positive vapour or a positive liquid mass
                    ' rate.
                    If Me.VapMassRateKgHr(intIndex, strEqType) > 0 Or _
                       Me.LiqMassRateKgHr(intIndex, strEqType) > 0 Then

                        isValidLoad = True

                    End If

                Case (clsLoadingsResources.GetLoadingString(908))

                    ' This rule depends on geometry, not flows: tower diameter and inlet nozzle
                    ' diameter must both be positive.
                    If Me.TwrDiaM(intIndex, strEqType) > 0 And _
                       Me.InletNozzleDiaM(intIndex) > 0 Then

                        isValidLoad = True

                    End If

                Case (clsLoadingsResources.GetLoadingString(1))

                    ' Both phases are required: vapour rate and density plus liquid density and
                    ' rate, all positive.
                    If Me.VapMassRateKgHr(intIndex, strEqType) > 0 And
                        Me.VapDensKgM3(intIndex, strEqType) > 0 And
                        Me.LiqDensKgM3(intIndex, strEqType) > 0 And
                        Me.LiqMassRateKgHr(intIndex, strEqType) > 0 Then

                        isValidLoad = True

                    End If

                Case (clsLoadingsResources.GetLoadingString(37))

                    ' Either complete phase qualifies, liquid density with liquid rate or vapour
                    ' rate with vapour density. A zone with only liquid density and vapour rate
                    ' fails.
                    If ((Me.LiqDensKgM3(intIndex, strEqType) > 0 And
                       Me.LiqMassRateKgHr(intIndex, strEqType) > 0) Or
                       (Me.VapMassRateKgHr(intIndex, strEqType) > 0 And
                      Me.VapDensKgM3(intIndex, strEqType) > 0)) Then

                        isValidLoad = True

                    End If

            End Select ' strEqType

        End With ' m_LoadInfo(intIndex)

    End Function
    ''' <summary>
    ''' Checks only the fixed slots 0 through 4, whatever intTotalZones is, and returns at the first
    ''' valid one.
    ''' </summary>
    Public Function isOneValidLoad(ByVal strEqType As String) As Boolean

        Dim intIndex As Short

        isOneValidLoad = False

        For intIndex = 0 To 4
            If isValidLoad(intIndex, strEqType) Then isOneValidLoad = True : Exit Function
        Next intIndex

    End Function
    ''' <summary>
    ''' Also limited to slots 0 to 4. A slot counts only when equipment volume and static pressure
    ''' are both positive, and DeleteZones resets both to 0.
    ''' </summary>
    Public Function isOneValidResult() As Boolean

        Dim intIndex As Short

        isOneValidResult = False
        For intIndex = 0 To 4
            With Me.m_LoadInfo(intIndex)
                If .dblEquipmentVolumeM3 > 0 And .dblGasStaPressureNewton_M2 > 0 Then
                    isOneValidResult = True
                    Exit Function
                End If
            End With
        Next intIndex

    End Function
#End Region
#Region " ========== Set/Get comment lines and case note lines ========== "
    ''' <summary>
    ''' Values are trimmed when stored, so a line of only spaces becomes an empty string and
    ''' isComment treats it as absent.
    ''' </summary>
    Public Sub SetCommentLine(ByVal intIndex As Short, _
                              ByVal strTxt As String)

        strCommentLine(intIndex) = Trim(strTxt)

    End Sub
    Public Function CommentLine(ByVal intIndex As Short) As String

        CommentLine = strCommentLine(intIndex)

    End Function
    Public Function isComment() As Boolean

        Dim intIndex As Short

        For intIndex = 0 To 7
            If strCommentLine(intIndex) <> "" Then
                Return True
            End If
        Next intIndex

        Return False

    End Function
    Public Sub SetCaseNoteLine(ByVal intIndex As Short, _
                              ByVal strTxt As String)
        If intIndex < 0 Then
            strCaseNoteLine(0) = Trim(strTxt)
        Else
            strCaseNoteLine(intIndex) = Trim(strTxt)
        End If
    End Sub
    Public Function CaseNoteLine(ByVal intIndex As Short) As String

        CaseNoteLine = strCaseNoteLine(intIndex)

    End Function
    ''' <summary>
    ''' Same eight-line scan as isComment, applied to the case-note lines.
    ''' </summary>
    Public Function isCaseNote() As Boolean

        Dim intIndex As Short

        For intIndex = 0 To 7
            If strCaseNoteLine(intIndex) <> "" Then
                Return True
            End If
        Next intIndex

        Return False

    End Function
#End Region
#Region " ========== Define Sort Index ========== "
    ''' <summary>
    ''' Returns the first zone in 0 To intTotalZones whose sort order equals intSortValue and, when
    ''' strDesignName is given, whose design name also matches. An empty name matches any design,
    ''' and -1 means no match. Validity is not checked, so a cleared zone with a matching default
    ''' sort order can be returned.
    ''' </summary>
    Public Function intSortIndex(ByVal intSortValue As Short, Optional ByVal strDesignName As String = "") As Short

        Dim intIndex As Short

        intSortIndex = -1

        For intIndex = 0 To intTotalZones
            With Me.m_LoadInfo(intIndex)
                If .intSortOrder = intSortValue And _
                    (strDesignName = "" Or .strDesignName = strDesignName) Then
                    intSortIndex = intIndex
                    Exit Function
                End If
            End With
        Next

    End Function
    ''' <summary>
    ''' Returns False if two zones that both pass isValidLoad share a positive sort order; zones
    ''' with order 0 or below are never compared. Each valid zone is compared only with later ones.
    ''' Valid zones 0 and 3 both at order 2 give False, but a repeat on an invalid zone is ignored.
    ''' </summary>
    Public Function isSortIndexOK(ByVal strEqType As String) As Boolean

        Dim intSortValue As Short
        Dim intIndex As Short
        Dim intNext As Short

        isSortIndexOK = True

        For intIndex = 0 To Me.intTotalZones
            With Me.m_LoadInfo(intIndex)
                If Me.isValidLoad(intIndex, strEqType) Then

                    intSortValue = .intSortOrder
                    If intSortValue > 0 Then
                        ' Check to see if this sorder is used again and truly valid
                        For intNext = intIndex + 1 To Me.intTotalZones
                            If Me.isValidLoad(intNext, strEqType) Then
                                If intSortValue = Me.m_LoadInfo(intNext).intSortOrder Then
                                    isSortIndexOK = False
                                    Exit Function
                                End If ' repeated value
                            End If ' valid load
                        Next intNext
                    End If ' sort value
                End If ' valid load
            End With
        Next intIndex

    End Function
#End Region
#Region " ========== Get First Design Load zone ========== "
    ''' <summary>
    ''' Returns the first zone in index order that is valid for strEqType, has a positive sort order
    ''' and has exactly this design name, or -1 if none does.
    ''' </summary>
    Public Function intFirstDesignZone(ByVal strActualDesignName As String, ByVal strEqType As String) As Short

        Dim intIndex As Short

        intFirstDesignZone = -1

        For intIndex = 0 To Me.intTotalZones
            If isValidLoad(intIndex, strEqType) And Me.SortOrder(intIndex) > 0 Then
                With Me.m_LoadInfo(intIndex)
                    If Me.m_LoadInfo(intIndex).strDesignName = strActualDesignName Then
                        intFirstDesignZone = intIndex
                        Exit Function
                    End If
                End With ' m_LoadInfo(intIndex)
            End If ' valid load
        Next intIndex

    End Function
#End Region
#Region " ========== Change design name for load ========== "
    ''' <summary>
    ''' With isGlobalChange or isRenameOnly, every zone sharing zone intLIndex's old name is
    ''' renamed, intLIndex included; otherwise only intLIndex is renamed. A non-negative
    ''' intTrayTypeNew also sets the tray type and clears the valve, hole-area and diameter-override
    ''' flags. Rename-only mode never changes the tray type.
    ''' </summary>
    Public Sub ChangeDesignName(ByVal intLIndex As Short, _
                                ByVal strNewDesignName As String, _
                                ByVal intTrayTypeNew As Short, _
                                ByVal isGlobalChange As Boolean, _
                                Optional ByVal isRenameOnly As Boolean = False)

        Dim intIIndex As Short
        Dim strDesignNameOld As String

        strDesignNameOld = Me.m_LoadInfo(intLIndex).strDesignName

        If isGlobalChange Or isRenameOnly Then
            ' The group rename is skipped when the old name is the string DeleteZones gives
            ' cleared zones, since renaming one blank zone would otherwise rename them all. In
            ' that case nothing changes, not even zone intLIndex.
            If strDesignNameOld <> clsLoadingsResources.GetLoadingString(892) Then
                ' update all data pages with new design name
                For intIIndex = 0 To Me.intTotalZones

                    With Me.m_LoadInfo(intIIndex)
                        If .strDesignName = strDesignNameOld Then
                            .strDesignName = strNewDesignName
                            ' change tray type if requested
                            If Not (isRenameOnly) And intTrayTypeNew >= 0 Then
                                .intTrayTypeCode = intTrayTypeNew
                                .boolValveDisable = False
                                .boolHoleAreaDisable = False
                                .boolOverideDiaFlood = False
                            End If
                        End If ' this design
                    End With
                Next intIIndex
            End If
        Else
            With Me.m_LoadInfo(intLIndex)
                .strDesignName = strNewDesignName
                ' A negative tray type keeps the zone's existing tray type and rating flags.
                If intTrayTypeNew >= 0 Then
                    .intTrayTypeCode = intTrayTypeNew
                    .boolValveDisable = False
                    .boolHoleAreaDisable = False
                    .boolOverideDiaFlood = False
                End If
            End With
        End If

    End Sub
    ''' <summary>
    ''' Clears the same three rating flags that a tray type change clears.
    ''' </summary>
    Public Sub DisableRatings(ByVal intLIndex As Short)

        With Me.m_LoadInfo(intLIndex)
            .boolValveDisable = False
            .boolHoleAreaDisable = False
            .boolOverideDiaFlood = False
        End With ' m_LoadInfo(intLIndex)

    End Sub
#End Region
#Region " ========== Set user computer global factors ========== "
    ''' <summary>
    ''' Positive values are stored and marked as user-entered. Zero or negative only clears the user
    ''' flag and keeps the previous factor: setting 0 after 1.2 leaves 1.2 stored but unflagged.
    ''' </summary>
    Public WriteOnly Property SystemFactorSet(ByVal intLIndex As Short) As Double

        Set(ByVal vNewValue As Double)
            With Me.m_LoadInfo(intLIndex)
                If vNewValue > 0 Then
                    .dblSystemFactor = vNewValue
                    .isSystemFactorUser = True
                Else
                    .isSystemFactorUser = False
                End If
            End With ' m_LoadInfo(intLIndex)
        End Set

    End Property
#End Region
#Region " ========== Total pages for reports ========== "
    ''' <summary>
    ''' Counts report pages for one design's zones that are valid for this type and have a positive
    ''' sort order. Each load takes 1 space, 2 with gas or liquid extra data, and 3 with both; a
    ''' page holds 6 and a load never splits. Loads of 3, 3 and 2 total 3, then 6; adding 2 would
    ''' exceed 6, so a page closes and 2 carries over, giving 2 pages.
    ''' </summary>
    Public Function intTotalCustTrayPages(ByVal strActualDesignName As String) As Short

        Dim intIndex As Short
        Dim boolGas As Boolean
        Dim boolLiq As Boolean
        Dim intSpaceCount As Short
        Dim intSpaceTotal As Short = 0

        intTotalCustTrayPages = 0

        For intIndex = 0 To intTotalZones
            With Me.m_LoadInfo(intIndex)
                If Me.isValidLoad(intIndex, clsLoadingsResources.GetLoadingString(265)) And
                   .strDesignName = strActualDesignName And
                   (.intSortOrder > 0) Then

                    boolGas = False
                    boolLiq = False

                    If .isPctMinLoadVapUser Or .boolGasScreen3 Then
                        boolGas = True
                    End If
                    If .isLiqDensityUser Or .isLiqPropScreen3 Then
                        boolLiq = True
                    End If

                    intSpaceCount = 1
                    If boolGas And boolLiq Then
                        intSpaceCount = intSpaceCount * 3
                    ElseIf boolGas Or boolLiq Then
                        intSpaceCount = intSpaceCount * 2
                    End If

                    If intSpaceTotal > 0 And
                            (intSpaceCount + intSpaceTotal) > 6 Then
                        intTotalCustTrayPages = intTotalCustTrayPages + 1
                        intSpaceTotal = intSpaceCount
                    Else
                        intSpaceTotal = intSpaceTotal + intSpaceCount
                    End If

                End If
            End With
        Next intIndex

        ' The last partly filled page is counted here; with no qualifying loads the result stays
        ' 0.
        If intSpaceTotal > 0 Then intTotalCustTrayPages = intTotalCustTrayPages + 1

    End Function
    ''' <summary>
    ''' Counts zones that pass isValidLoad for resource string 638 and have a positive sort order,
    ''' across all design names.
    ''' </summary>
    Public Function intTotalValidPackLoads() As Short

        Dim intIndex As Short
        Dim intTotalLoads As Short = 0

        For intIndex = 0 To intTotalZones
            If isValidLoad(intIndex, clsLoadingsResources.GetLoadingString(638)) And
                    Me.m_LoadInfo(intIndex).intSortOrder > 0 Then
                intTotalLoads = intTotalLoads + 1
            End If

        Next intIndex

        intTotalValidPackLoads = intTotalLoads

    End Function
    ''' <summary>
    ''' Same kind of count for the type string used by intTotalCustTrayPages, restricted to one
    ''' design name.
    ''' </summary>
    Public Function intTotalValidTrayLoads(ByVal strActualDesignName As String) As Short

        Dim intIndex As Short
        Dim intTotalLoads As Short = 0

        For intIndex = 0 To intTotalZones
            With Me.m_LoadInfo(intIndex)
                If isValidLoad(intIndex, clsLoadingsResources.GetLoadingString(265)) And _
                        .intSortOrder > 0 And _
                        .strDesignName = strActualDesignName Then
                    intTotalLoads = intTotalLoads + 1
                End If
            End With
        Next intIndex

        intTotalValidTrayLoads = intTotalLoads

    End Function
    ''' <summary>
    ''' Counts pages at six slots each. Each qualifying zone with a non-zero packing type code takes
    ''' one slot, plus one more if isMinRate and one more if isMaxRate. The page closes exactly at
    ''' 6, so a zone's slots may split across pages. Two zones with both min and max rates fill 6
    ''' slots, close one page and reset, giving 1 page.
    ''' </summary>
    Public Function intTotalPackPages() As Short

        Dim intIndex As Short
        Dim intSpaceTotal As Short = 0

        intTotalPackPages = 0

        For intIndex = 0 To intTotalZones
            With Me.m_LoadInfo(intIndex)
                If isValidLoad(intIndex, clsLoadingsResources.GetLoadingString(638)) And
                        .intSortOrder > 0 And
                        .intPackingTypeCode <> 0 Then

                    intSpaceTotal = intSpaceTotal + 1
                    If intSpaceTotal = 6 Then
                        intTotalPackPages = intTotalPackPages + 1
                        intSpaceTotal = 0
                    End If
                    If Me.isMinRate(intIndex) Then
                        intSpaceTotal = intSpaceTotal + 1
                        If intSpaceTotal = 6 Then
                            intTotalPackPages = intTotalPackPages + 1
                            intSpaceTotal = 0
                        End If
                    End If
                    If Me.isMaxRate(intIndex) Then
                        intSpaceTotal = intSpaceTotal + 1
                        If intSpaceTotal = 6 Then
                            intTotalPackPages = intTotalPackPages + 1
                            intSpaceTotal = 0
                        End If
                    End If
                End If
            End With
        Next intIndex

        ' Adds a page for leftover slots; totals that are exact multiples of 6 leave 0 and add
        ' nothing.
        If intSpaceTotal > 0 Then intTotalPackPages = intTotalPackPages + 1

    End Function
#End Region
#Region " ========== Set and get Loading SwitchingLimit ========== "
    ''' <summary>
    ''' Values below 2 count as no entry, so the percentage is zeroed and the user flag cleared: 1.5
    ''' becomes 0 while 2 is stored as given. intTotalCustTrayPages reads isPctMinLoadVapUser, so
    ''' this setting can change its page count.
    ''' </summary>
    Public WriteOnly Property PctMinLoadVapSet(ByVal intLIndex As Short) As Double

        Set(ByVal vNewValue As Double)
            With Me.m_LoadInfo(intLIndex)
                If vNewValue < 2 Then
                    .dblPctMinLoadVap = 0
                    .isPctMinLoadVapUser = False
                Else
                    .dblPctMinLoadVap = vNewValue
                    .isPctMinLoadVapUser = True
                End If
            End With
        End Set

    End Property
#End Region
End Class
