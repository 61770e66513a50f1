' Gives a mesh-pad design its device-dependent factors and sizes the pad for one loading case.
' Per-design data lives in _designSettings and is indexed by design index, while areas,
' percentages and sizing flags are stored per loading index. CalcNew is the main path. It reads
' the rate multipliers from a clsLoadings object, may pick a device through
' intDeviceIDforApplication (which uses SteamQualityParameter), computes capacity, and then
' enlarges the tower area held by the loading when the K-value, liquid-load or pressure-drop limit
' requires it. The name, note and index members manage the list of designs that CalcNew works on.
Imports App.Resources

Namespace QualaNex
Partial Public Class MeshPad

#Region "DeviceCorrectionFactor_for_pressure_drop_calculations"
    ''' <summary>
    ''' Maps a device id to a fixed multiplier through explicit id groups, and any id not listed
    ''' gets 0.7. For example, id 36 gives 1.3, id 34 gives 0.3, id 8 gives 0.5 and id 1 gives 0.7.
    ''' The result depends only on the id and reads no per-design state.
    ''' </summary>
    Public Function CorrectionFactor(ByVal intDevID As Int16) As Double
        '/* Provides correction factor for adjusting device void fraction and surface area values for use in pressure drop calcs based on Perry's Handbook & Bravo/Eckert rule of thumb input info.
        Const CCFFTLV = 1.3
        Const CCFFTELV = 1.0
        Const CCFSTDV = 0.7
        Const CCFSTDE = 0.5
        Const CCFHEAVYE = 0.3
        Const CCFFibMat = 0.5
        Const CCFBBGridPk = 0.6
        If intDevID = 12 Or intDevID = 13 Or intDevID = 36 Then '/* rings set   */
            CorrectionFactor = CCFFTLV
        ElseIf intDevID = 33 Or intDevID = 37 Or intDevID = 32 Then '/* disc and doughnut-horz   */
            CorrectionFactor = CCFFTELV
        ElseIf intDevID = 4 Or intDevID = 14 Or intDevID = 15 Then '/* random and structured polc. */
            CorrectionFactor = CCFSTDE
        ElseIf intDevID = 25 Or intDevID = 34 Then '/* wire screen HV monofilament   */
            CorrectionFactor = CCFHEAVYE
        ElseIf intDevID = 8 Then '/* fibrous materials   */
            CorrectionFactor = CCFFibMat
        ElseIf intDevID = 24 Then '/* Bed breaker grid packing   */
            CorrectionFactor = CCFBBGridPk
        Else
            CorrectionFactor = CCFSTDV '/* most materials   */
        End If
    End Function
#End Region

#Region "Limit_K_Value_for_Device_Matching_for_Selecting_Correction_factor_for_pressure_drop"
    ''' <summary>
    ''' Returns the K-value limit for design intDIndex in three tiers. For application id 0, some
    ''' selections return a fixed value at once. Next, a demister style check returns 0.6 or 0.85.
    ''' Otherwise the value comes from the device id, with 0.35 for unlisted ids. CalcNew divides by
    ''' this value, so a larger limit gives a smaller required area.
    ''' </summary>
    Public Function LimitKValue(ByVal intDIndex As Int16) As Double
        Const StdDecK = 0.35
        Const StdWashK = 0.28
        Const VLRingK = 0.31
        Const LightGridK = 0.3
        Const MFoamK = 0.42
        Const GrptK = 0.25
        Const HvFlatK = 0.22
        If Me.intApplicationIDx(intDIndex) = 0 Then
            Select Case Me.intSelectionIDx(intDIndex)
                Case 1 '/* Horizontal Wash */
                    LimitKValue = 0.28
                    Exit Function
                Case 2 '/* Stage Design */
                    ' With no undissolved solids, the 0.35 set here does not end the function;
                    ' execution continues to the style and device checks below, which assign the
                    ' final value. Below 5 percent gives 0.315 and 5 or more gives 0.28, and both
                    ' return at once.
                    If Me.PctUndissolvedSolids(intDIndex) = 0 Then
                        LimitKValue = 0.35
                    Else
                        If Me.PctUndissolvedSolids(intDIndex) < 5 Then
                            LimitKValue = 0.315
                        Else
                            LimitKValue = 0.28
                        End If
                        Exit Function
                    End If
                Case 3 '/* Deposition Reduction */
                    ' An option outside 1 to 5 assigns nothing here, so the function returns 0,
                    ' the default for Double.
                    Select Case Me.intOptionIDx(intDIndex)
                        Case 1 '/* Downcomer  */
                            LimitKValue = 0.35
                        Case 2, 3 '/* horizontal calm and Horizontal w/radial upflow */
                            LimitKValue = 0.28
                        Case 4, 5 '/* horizontal baffle and IVPVS */
                            LimitKValue = 0.31
                    End Select
                    Exit Function
            End Select
        End If
        ' Reached for application ids other than 0, for selections other than 1 to 3, and for
        ' stage design with zero undissolved solids; the V style gets the lower limit of 0.6.
        If Me.isDemisterPlusStyle(intDIndex, 2) Then
            If Me.isDemisterVStyle(intDIndex) = True Then
                LimitKValue = 0.6
            Else
                LimitKValue = 0.85
            End If
            Exit Function
        End If

        ' Device-based fallback: each listed group maps to one of the local constants, and every
        ' other id gets the standard 0.35.
        Select Case Me.intDeviceIDx(intDIndex)
            Case 1, 25, 26, 27 '/*        case mesh */
                LimitKValue = MFoamK
            Case 12, 36, 38 '/*        case MP-ring */
                LimitKValue = VLRingK
            Case 4 '/*        case random -- textured polc */
                LimitKValue = LightGridK
            Case 3, 5, 6, 7, 8, 11, 13 '/*       case grid */
                LimitKValue = StdWashK
            Case 9, 10, 32, 33 '/*       case Grape type, disc-doughnut horizontal */
                LimitKValue = GrptK
            Case 22 '/*        Heavy weave hor. flat */
                ' Device 22 depends on the design's mesh thickness: under 9 in gives 0.28, and 9
                ' in or more gives 0.35.
                If Me.MeshThicknessIn(intDIndex) < 9 Then
                    LimitKValue = StdWashK
                Else
                    LimitKValue = StdDecK
                End If
            Case 14, 15, 30 '/*        large structured, small structured, fiber grid panels */
                LimitKValue = HvFlatK
            Case Else
                LimitKValue = StdDecK
        End Select
    End Function

#End Region

#Region "Device_Properties"
    ''' <summary>
    ''' Stored in the design's Tolerance field. CalcNew passes it to the plate pressure-drop calls
    ''' and adds a plate drop in the iteration only when it is above zero.
    ''' </summary>
    Public Property PctOpenArea(ByVal intDIndex As Short) As Double
        Get
            PctOpenArea = Me._designSettings(intDIndex).Tolerance
        End Get
        Set(ByVal Value As Double)
            Me._designSettings(intDIndex).Tolerance = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by the HasDowncomer field of the design's settings.
    ''' </summary>
    Public Property isCvModel(ByVal intDIndex As Short) As Boolean
        Get
            isCvModel = Me._designSettings(intDIndex).HasDowncomer
        End Get
        Set(ByVal Value As Boolean)
            _designSettings(intDIndex).HasDowncomer = Value
        End Set
    End Property
#End Region

#Region "Properties_used_to_create_or_access_mDesign"
    ''' <summary>
    ''' Highest design index in use, held in _currentIndex. GetDesignIndex scans up to and including
    ''' it, RenameDesign loops from 1 to it, and the strDesignName setter raises it.
    ''' </summary>
    Public Property intTotalDesigns() As Int16
        Get
            intTotalDesigns = _currentIndex
        End Get
        Set(ByVal Value As Int16)
            _currentIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' Linear search over indexes 0 to intTotalDesigns, where the first equal name wins. A missing
    ''' name returns 0, the same as a match at index 0, so callers cannot tell the two apart.
    ''' Example: names A, B, B give 1 for B and 0 for C.
    ''' </summary>
    Public Function GetDesignIndex(ByVal strSelectedDesignName As String) As Int16
        '/* Note:  Returns as zero (0) if not found. */
        Dim intReturnIndex As Int16
        intReturnIndex = -1
        Dim intIdx As Int16
        intIdx = 0
        Do While intIdx <= intTotalDesigns
            If strSelectedDesignName = strDesignName(intIdx) Then
                intReturnIndex = intIdx
                Exit Do
            End If
            intIdx = intIdx + 1
        Loop
        If intReturnIndex = -1 Then intReturnIndex = 0
        GetDesignIndex = intReturnIndex
    End Function

    Public Property strDesignName(ByVal intDIndex As Int16) As String
        Get
            strDesignName = _designSettings(intDIndex).Label
        End Get
        Set(ByVal value As String)
            _designSettings(intDIndex).Label = value
            ' Writing a name beyond the current count raises intTotalDesigns to that index, so
            ' setting index 5 when the count is 3 makes 5 the new bound. Writing below the count
            ' never lowers it.
            If intDIndex > intTotalDesigns Then intTotalDesigns = intDIndex
        End Set
    End Property

    Public Property intOldDesignID(ByVal intDIndex As Int16) As Int16
        Get
            intOldDesignID = Me._designSettings(intDIndex).ZoneIndex
        End Get
        Set(ByVal Value As Int16)
            _designSettings(intDIndex).ZoneIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' Zone 1 selects the inlet zone and 2 the outlet zone; any other number, including 0 or a
    ''' negative, selects the main mesh zone.
    ''' </summary>
    Public Function MeshZoneByIndex(ByVal intDIndex As Int16, ByVal intZoneIndex As Int16) As clsMeshZone
        Select Case intZoneIndex
            Case 1 : MeshZoneByIndex = _designSettings(intDIndex).InletZone
            Case 2 : MeshZoneByIndex = _designSettings(intDIndex).OutletZone
            Case Else : MeshZoneByIndex = _designSettings(intDIndex).MeshZone
        End Select
    End Function

#End Region

#Region "supporting_design_creation"
    ''' <summary>
    ''' Index 0 holds the active design name, and every other design whose name equals it is renamed
    ''' too. Index 0 is renamed last because each comparison in the loop reads its old name;
    ''' renaming it first would leave the loop matching only designs already carrying the new name.
    ''' </summary>
    Public Sub RenameDesign(ByVal strNewDesignName As String)
        Dim i As Short
        For i = 1 To Me.intTotalDesigns
            If Me.strDesignName(i) = Me.strDesignName(0) Then Me.strDesignName(i) = strNewDesignName
        Next i
        Me.strDesignName(0) = strNewDesignName
    End Sub
#End Region

#Region "supporting_pad_calculations_common_validation_approaches"

#Region "Screen_Containment_Steam_Quality_Corrected_to_Concentration_Value"
    ''' <summary>
    ''' For option 2, returns the dissolved solids in ppm unchanged. Otherwise it picks a stepped
    ''' base value by gauge-pressure bracket and scales it by the share not taken by dissolved
    ''' solids.
    ''' </summary>
    Public Function SteamQualityParameter(ByVal intDIndex As Int16, ByVal PressurePsia As Double) As Double
        '/* Purpose:  provides temperature based capacity for screen containment. */
        If Me.intOptionIDx(intDIndex) = 2 Then  '/* determines whether matching will be based on TDS or Cs */
            '/* concentration is being used as matching value */
            SteamQualityParameter = Me.DissolvedSolidsPpm(intDIndex)  '/* uses concentration in ppm to match for screen containment */
        Else  '/* temperature is being used as matching value */
            Dim PresNormVal As Double
            ' Subtracting 14.7 turns absolute pressure into gauge pressure for the brackets.
            ' Example: 314.7 psia gives 300, which is not below 300, so the next bracket yields
            ' 3000.
            PresNormVal = PressurePsia - 14.7
            Select Case PresNormVal
                Case Is < 300
                    SteamQualityParameter = 3500
                Case Is < 450
                    SteamQualityParameter = 3000
                Case Is < 600
                    SteamQualityParameter = 2500
                Case Is < 750
                    SteamQualityParameter = 1000
                Case Is < 900
                    SteamQualityParameter = 750
                Case Is < 1000
                    SteamQualityParameter = 625
                Case Is < 1800
                    SteamQualityParameter = 100
                Case Is < 2350
                    SteamQualityParameter = 50
                Case Is <= 2500
                    SteamQualityParameter = 25
                Case Else '/* above 2500 psig leads to zero quality */
                    SteamQualityParameter = 0
                    ' Above 2500, the function returns 0 at once and skips the scaling, which
                    ' would leave 0 anyway.
                    Exit Function
            End Select
            ' Example: a base of 3000 with 10 percent dissolved solids gives 3000 * 0.9 = 2700.
            SteamQualityParameter = SteamQualityParameter * (1 - Me.PctDissolvedSolids(intDIndex) / 100)
        End If
    End Function
#End Region

#Region "DeviceIndexes"
    ''' <summary>
    ''' Chooses a device id from the design's selection and option. Thickness is returned through
    ''' ThicknessIn, which starts at 6 in and changes only in the branches that set it.
    ''' </summary>
    Public Function intDeviceIDforApplication(ByVal intDIndex As Int16, ByVal PressurePsia As Double, ByRef ThicknessIn As Double) As Int16
        '/* Purpose:   provides desired device based on application or stage design selection (for new pad calcs design checking subroutine). */

        ThicknessIn = 6
        ' Clears the design's fixed-thickness flag each time a device is chosen this way.
        Me.isMeshThicknessFx(intDIndex) = False
        Dim lngSelectionIDx As Int16
        Dim optionIndex As Int16
        lngSelectionIDx = Me.intSelectionIDx(intDIndex)
        ' Shifts the option id to a zero-based index, so option 1 becomes index 0 in every branch
        ' below.
        optionIndex = Me.intOptionIDx(intDIndex) - 1
        Select Case lngSelectionIDx
            Case 7 '/* demist */
                If optionIndex = 0 Then
                    intDeviceIDforApplication = 1
                Else
                    intDeviceIDforApplication = 4
                End If
            Case 6 '/* coalesce */
                If optionIndex = 0 Then
                    intDeviceIDforApplication = 1
                Else
                    intDeviceIDforApplication = 2
                End If
            Case 5 '/* Coalesce-impact */
                Select Case optionIndex
                    Case 2
                        intDeviceIDforApplication = 1
                    Case 3
                        intDeviceIDforApplication = 26
                    Case Else
                        intDeviceIDforApplication = 25
                End Select
            Case 4 '/* deposition reduction */
                Select Case optionIndex
                    Case 2
                        intDeviceIDforApplication = 33
                        ThicknessIn = 22
                    Case 1
                        intDeviceIDforApplication = 26
                    Case Else
                        intDeviceIDforApplication = 1
                End Select
            Case 10 '/* column upgrade */
                Select Case optionIndex
                    Case 2
                        intDeviceIDforApplication = 37
                        ThicknessIn = 12
                    Case 1
                        intDeviceIDforApplication = 2
                    Case Else
                        intDeviceIDforApplication = 26
                End Select
            Case 3 '/* coalescence-degassing */
                Select Case optionIndex
                    Case 4
                        intDeviceIDforApplication = 36
                    Case 3
                        intDeviceIDforApplication = 12
                    Case 2
                        intDeviceIDforApplication = 13
                    Case 1
                        intDeviceIDforApplication = 8
                    Case Else
                        intDeviceIDforApplication = 24
                End Select
            Case 1 '/* horizontal wash */
                ' Horizontal wash always returns device 22, and only the thickness varies with
                ' SteamQualityParameter. Example: above 2500 psig that function returns 0, which
                ' is below 0.07 and gives 12 in. Values from 0.5 up to 1 keep the default 6 in,
                ' and values of 1 or more give 4 in.
                Select Case Me.SteamQualityParameter(intDIndex, PressurePsia)
                    Case Is < 0.07
                        intDeviceIDforApplication = 22
                        ThicknessIn = 12
                    Case Is < 0.1
                        intDeviceIDforApplication = 22
                        ThicknessIn = 10
                    Case Is < 0.5
                        intDeviceIDforApplication = 22
                        ThicknessIn = 8
                    Case Is < 1
                        intDeviceIDforApplication = 22
                    Case Else
                        intDeviceIDforApplication = 22
                        ThicknessIn = 4
                End Select
            Case 2 '/* stage design */
                ' Stage design uses 10 times the sum of dissolved and undissolved solids
                ' percentages divided by dissolved solids ppm. Example: 2 and 1 percent with 2 ppm
                ' give 10 * 3 / 2 = 15, which is not below 15, so the result is device 20 at the
                ' default 6 in.
                Select Case 10 * (Me.PctDissolvedSolids(intDIndex) + Me.PctUndissolvedSolids(intDIndex)) / Me.DissolvedSolidsPpm(intDIndex)
                    Case Is < 9
                        intDeviceIDforApplication = 25
                    Case Is < 15
                        intDeviceIDforApplication = 19
                    Case Is < 22.5
                        intDeviceIDforApplication = 20
                    Case Is < 45
                        intDeviceIDforApplication = 21
                    Case Is < 150
                        intDeviceIDforApplication = 21
                        ThicknessIn = 8
                    Case Is < 225
                        intDeviceIDforApplication = 38
                        ThicknessIn = 8
                    Case Else
                        intDeviceIDforApplication = 38
                        ThicknessIn = 10
                End Select
            Case Else
                ' Other selections map the zero-based option index directly. Unlisted indexes,
                ' such as 4 to 11, fall to device 1.
                Select Case optionIndex
                    Case 0
                        intDeviceIDforApplication = 1
                    Case 1
                        intDeviceIDforApplication = 25
                    Case 2
                        intDeviceIDforApplication = 26
                    Case 3
                        intDeviceIDforApplication = 2
                    Case 12
                        intDeviceIDforApplication = 15
                    Case 13
                        intDeviceIDforApplication = 4
                    Case 14
                        intDeviceIDforApplication = 7
                    Case 15
                        intDeviceIDforApplication = 3
                    Case 16
                        intDeviceIDforApplication = 5
                    Case 17
                        intDeviceIDforApplication = 6
                    Case 18
                        intDeviceIDforApplication = 9
                    Case 19
                        intDeviceIDforApplication = 21
                    Case 20
                        intDeviceIDforApplication = 32
                        ThicknessIn = 18
                    Case Else
                        intDeviceIDforApplication = 1
                End Select
        End Select
    End Function
#End Region


#End Region

#Region "DesignNoteIOProperties"

    ''' <summary>
    ''' Each design keeps its note lines in the Labels array, addressed by intNIndex. Values are
    ''' trimmed of leading and trailing spaces on write, so a line of only spaces is stored empty.
    ''' </summary>
    Public Property DesignNoteLine(ByVal intDIndex As Int16, ByVal intNIndex As Int16) As String
        '/* purpose:  external read/write access to design notes pad info - references device identifier and note line index identifier */
        '/*  intNIndex is a number 0 to 9 indicating line of text from 0 top to 9. */
        Get
            DesignNoteLine = _designSettings(intDIndex).Labels(intNIndex)
        End Get
        Set(ByVal value As String)
            _designSettings(intDIndex).Labels(intNIndex) = Trim(value)
        End Set
    End Property

    Public Function isDesignNote(ByVal intDIndex As Int16) As Boolean
        '/* use to validate existence of a note for a specific pad */
        Dim NoteIdx As Int16
        For NoteIdx = 0 To 9
            If Me.DesignNoteLine(intDIndex, NoteIdx) <> "" Then
                isDesignNote = True
                Exit Function
            End If
        Next NoteIdx
        isDesignNote = False
    End Function

#End Region

#Region "Calculations_Procedures"

    ''' <summary>
    ''' Sizes one design for one loading case and writes results both to this object and to
    ''' mLoading, whose tower area it may change. The area starts from hydraulic capacity. Unless
    ''' the loading fixes the area, it is then enlarged in turn for the flood or K-value limit, the
    ''' liquid-load limit and the pressure-drop limit. Each step works on the area left by the
    ''' previous one, and the flags record which limit sized the pad last.
    ''' </summary>
    Public Sub CalcNew(ByRef mLoading As QuanoTro.clsLoadings, ByVal intDIndex As Int16, ByVal intLIndex As Int16, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean)
        '/* combines and recasts prior demist and coalesce calc approaches */

        Dim UsedAreaFt2 As Double
        Dim a As Double
        Dim CVL As Double
        Dim EntrainedLiqLoadFt3FtS As Double
        Dim FFactorEng As Double
        Dim KFactor As Double
        Dim uc As Double
        Dim VG As Double
        Dim vref As Double
        Dim USEAREA As Boolean '/* a passed parameter for area studies */
        Dim ValidArea As Boolean
        Dim fx As Double
        Dim x1 As Double
        Dim x2 As Double
        Dim ID As Short
        Dim intRipplingCategory As Short
        Dim intSolidsCategory As Short
        Dim intVaneCategory As Short
        Dim intMeshCategory As Short
        Dim MeshLevelCorrectionFactor As Double
        Dim n1 As Short
        Dim a0b As Double
        Dim amin As Double
        Dim DFC As Double
        Dim DP1 As Double
        Dim e0 As Double
        Dim f1 As Double
        Dim d0 As Double
        Dim amin0 As Double
        Dim f0 As Double
        Dim lSize As Short
        Dim fMin As Double
        Dim fxSqMin As Double
        Dim VG0 As Double
        Dim DP0 As Double
        Dim PressureDrop0 As Double
        Dim LiquidLoadClArea As Double
        Dim PadHydraulicDiaFt As Double
        Dim rtVapRate As Double
        Dim rtLiqRate As Double

        ' Rate multipliers for the minimum, maximum or normal case; they scale the vapor and
        ' liquid flows used throughout.
        rtVapRate = mLoading.rtVapRate(intLIndex, isMinRate, isMaxRate)
        rtLiqRate = mLoading.rtLiqRate(intLIndex, isMinRate, isMaxRate)
        '/* set screen entry factors based on device selection */
        Call StdStyleNumbers(intDIndex, intRipplingCategory, intSolidsCategory, intVaneCategory, intMeshCategory)

        MeshLevelCorrectionFactor = 1

        ' Rippling categories 3, 5, 6, 7, 8 and 13 lower the mesh level factor to 0.8, and all
        ' others keep 1. The factor is passed to CalculateTrayHydraulics.
        Select Case intRipplingCategory
            Case 3, 5, 6, 7, 8, 13
                MeshLevelCorrectionFactor = 0.8
            Case Else
                MeshLevelCorrectionFactor = 1
        End Select


        ' Clears this loading's over-limit flag before the results are recomputed.
        mLoading.isDemisterOverLimitx(intLIndex) = False

        Call ResetResults(intLIndex)

        Dim AreaLimitDev As Double
        ' When the application id is 0, the device is chosen from the application. The thickness
        ' returned through the ByRef argument lands in AreaLimitDev, which is passed on to define
        ' the device's properties before any capacity math.
        If intApplicationIDx(intDIndex) = 0 Then  '/* determine device if application driven */
            ID = intDeviceIDforApplication(intDIndex, mLoading.PressurePsia(intLIndex), AreaLimitDev)
            '/*  define device properties for selected items if application based */
            Call DefDeviceIDNewX(intDIndex, ID, AreaLimitDev, False)
        End If

        Dim liquid_amount As Double
        liquid_amount = mLoading.PctLiquidEntrainedInGas(intLIndex, rtVapRate, rtLiqRate) * 0.01 '/* liquid as weight fraction, no unit conversion needed */

        ' Nothing below runs unless the load is valid and the first mesh zone has a positive
        ' hydraulic diameter; otherwise the sub ends without writing design results.
        If mLoading.isValidLoad(intLIndex, StringResources.ReadPackedString(7749)) Then
            If MeshZone1x(intDIndex).HydrDiaFt > 0 Then
                ' VG is the square root of the vapor density factor, and multiplying a velocity by
                ' it gives the capacity factor uc used below.
                VG = Math.Sqrt(mLoading.VapDensFactor(intLIndex, StringResources.ReadPackedString(7749)))

                ' Sizing proceeds for any positive device id, or for application id 2 even without
                ' one.
                If intDeviceIDx(intDIndex) > 0 Or intApplicationIDx(intDIndex) = 2 Then
                    Dim mixed_media As Boolean
                    mixed_media = False
                    ' Media count as mixed when any zone in use (up to three) has a fiber weight
                    ' fraction above zero. In that case the pad's hydraulic diameter is built from
                    ' totals across zones instead of being taken from zone 1.
                    If MeshZone1x(intDIndex).WtFractionFiber > 0 Then
                        mixed_media = True
                    End If
                    If intNoOfZonesx(intDIndex) > 1 Then
                        If MeshZone2x(intDIndex).WtFractionFiber > 0 Then
                            mixed_media = True
                        End If
                    End If
                    If intNoOfZonesx(intDIndex) > 2 Then
                        If MeshZone3x(intDIndex).WtFractionFiber > 0 Then
                            mixed_media = True
                        End If
                    End If
                    If mixed_media Then
                        ' Hydraulic diameter is 4 times the void fraction over the surface area:
                        ' 0.98 and 85 give 4 * 0.98 / 85, about 0.046 ft.
                        PadHydraulicDiaFt = 4 * TotalVoidFractionX(intDIndex) / TotalSAFt2X(intDIndex)
                    Else
                        PadHydraulicDiaFt = MeshZone1x(intDIndex).HydrDiaFt
                    End If

                    USEAREA = mLoading.isAreaSet(intLIndex)
                    UsedAreaFt2 = mLoading.TwrAreaFt2(intLIndex, 0, StringResources.ReadPackedString(7749))
                    ' Total entrained liquid flow, found by multiplying the per-area load by the
                    ' current area; dividing it later by a new area gives the load at that area.
                    LiquidLoadClArea = mLoading.EntrainedLiquidLoadGpmFt2(intLIndex, rtVapRate, rtLiqRate) * UsedAreaFt2
                    ' vref, a, CVL, uc and FFactorEng are passed last and then read with no other
                    ' assignment before use, so the following steps depend on this call setting
                    ' them.
                    Call CalculateTrayHydraulics(mLoading, intDIndex, intLIndex, MaxAllowableLiqLoadGpmFt2x(intDIndex), MaxPctFloodX(intDIndex), mLoading.PctLiquidEntrainedInGas(intLIndex, rtVapRate, rtLiqRate), PadHydraulicDiaFt, mLoading.VapVolRateFt3S(intLIndex, StringResources.ReadPackedString(7749)) * rtVapRate, mLoading.LiqVolRateGPM(intLIndex, StringResources.ReadPackedString(7749)) * rtLiqRate, isMinRate, isMaxRate, UsedAreaFt2, USEAREA, mixed_media, MeshLevelCorrectionFactor, vref, a, CVL, uc, FFactorEng)

                    ' With a fixed area, percent capacity compares the capacity area a with that
                    ' area: 8 and 10 ft2 give 80 percent.
                    If USEAREA Then PctVapLoadCapacity(intLIndex, intDIndex) = 100 * a / UsedAreaFt2

                    '/*  NOTE: this calc as area based on pct vapor load limit is MeshPctFlood  */
                    Dim VapLoadLimitMeshA As Double
                    ' Area needed to run the pad at its maximum percent flood: an a of 8 ft2 at 80
                    ' percent gives 10 ft2.
                    VapLoadLimitMeshA = 100 * a / MaxPctFloodX(intDIndex)

                    ' Recomputes uc from vref and the density factor VG, replacing the value from
                    ' the hydraulics call.
                    uc = vref * VG

                    Dim DevVapCapLoadApp As Double
                    If Not USEAREA Then
                        ' Area from the K-value limit is a times uc over LimitKValue. It is 0 when
                        ' no device id is set, so the flood-based area then wins whenever it is
                        ' positive.
                        If intDeviceIDx(intDIndex) > 0 Then DevVapCapLoadApp = (a * uc) / LimitKValue(intDIndex) Else DevVapCapLoadApp = 0

                        '/* check if vapor loading case exceeds vapor capacity limit for screen */
                        If VapLoadLimitMeshA > DevVapCapLoadApp Then
                            ' The flood-based area is larger, so it becomes the tower area and the
                            ' pad runs at exactly its maximum percent flood.
                            mLoading.TwrAreaFt2(intLIndex, 0, StringResources.ReadPackedString(7749)) = VapLoadLimitMeshA 'set area so pressure drop area can start iteration calcs of area based off mesh zones.
                            PctVapLoadCapacity(intLIndex, intDIndex) = MaxPctFloodX(intDIndex)
                            isPadSizedOnCapacityLimit(intLIndex) = True
                        Else
                            ' The K-value area is larger or equal. Example: a flood area of 10 and
                            ' a K area of 12 set 12 ft2 and give 100 * 8 / 12, about 66.7 percent.
                            mLoading.TwrAreaFt2(intLIndex, 0, StringResources.ReadPackedString(7749)) = DevVapCapLoadApp
                            isPadSizedOnKValueLimit(intLIndex) = True
                            PctVapLoadCapacity(intLIndex, intDIndex) = 100 * a / DevVapCapLoadApp
                        End If
                    End If
                    CriticalFFactorEng(intLIndex) = FFactorEng
                    Dim MinAreaLiqCapRatio As Double
                    MinAreaLiqCapRatio = 1
                    ' The liquid check applies only when the area is computed and the loading does
                    ' not flag entrained liquid load. It compares total liquid over the current
                    ' tower area with the allowed load. Example: 300 gpm over 10 ft2 is 30
                    ' gpm/ft2; against 20 allowed, the ratio is 20 / 30, about 0.667.
                    If Not USEAREA And Not mLoading.isEntrainedLiquidLoadF(intLIndex) And (LiquidLoadClArea / mLoading.TwrAreaFt2(intLIndex, 0, StringResources.ReadPackedString(7749))) > MaxAllowableLiqLoadGpmFt2x(intDIndex) Then
                        MinAreaLiqCapRatio = MaxAllowableLiqLoadGpmFt2x(intDIndex) / (LiquidLoadClArea / mLoading.TwrAreaFt2(intLIndex, 0, StringResources.ReadPackedString(7749)))
                        isPadSizedOnLiqLoadLimit(intLIndex) = True
                        ' Only the liquid-load flag stays set, so a later pressure-drop limit can
                        ' still replace it.
                        isPadSizedOnKValueLimit(intLIndex) = False
                        isPadSizedOnCapacityLimit(intLIndex) = False
                        '/* Change to pad increase for liquid handling  */
                        CVL = MaxAllowableLiqLoadGpmFt2x(intDIndex)
                        ' Dividing by a ratio below 1 enlarges the area until the load meets the
                        ' limit: 10 / 0.667 gives 15 ft2, and 300 / 15 brings CVL back to 20.
                        a = mLoading.TwrAreaFt2(intLIndex, 0, StringResources.ReadPackedString(7749)) / MinAreaLiqCapRatio
                        PctVapLoadCapacity(intLIndex, intDIndex) = PctVapLoadCapacity(intLIndex, intDIndex) * MinAreaLiqCapRatio 'increase percent area loading by the liq. increase factor
                        mLoading.TwrAreaFt2(intLIndex, 0, StringResources.ReadPackedString(7749)) = a
                        vref = mLoading.VapVolRateFt3S(intLIndex, StringResources.ReadPackedString(7749)) / a
                        CVL = (LiquidLoadClArea / a)
                        uc = vref * VG
                    End If
                    EntrainedLiqLoadFt3FtS = mLoading.EntrainedLiquidLoadGpmFt2(intLIndex, rtVapRate, rtLiqRate)
                    ' KFactor holds the loading's F-factor here. The pad's drop comes from
                    ' PDropCalc over the three zone slots, with the zone count passed last.
                    KFactor = mLoading.FFactorEng(intLIndex, rtVapRate, 0, StringResources.ReadPackedString(7749))
                    Dim DPsub As Double
                    DPsub = EntrainedLiqLoadFt3FtS
                    DP1 = PDropCalc(mLoading.LiqDensLbFt3(intLIndex, StringResources.ReadPackedString(7749)), mLoading.VapDensLbFt3(intLIndex, StringResources.ReadPackedString(7749)), mLoading.SurfTension(intLIndex, StringResources.ReadPackedString(7749)), KFactor, DPsub, MeshZone1x(intDIndex).HydrDiaFt, MeshZone2x(intDIndex).HydrDiaFt, MeshZone3x(intDIndex).HydrDiaFt, MeshZone1x(intDIndex).TotalVoidFraction, MeshZone2x(intDIndex).TotalVoidFraction, MeshZone3x(intDIndex).TotalVoidFraction, MeshZone1x(intDIndex).MeshThicknessIn, MeshZone2x(intDIndex).MeshThicknessIn, MeshZone3x(intDIndex).MeshThicknessIn, intNoOfZonesx(intDIndex), intDeviceIDx(intDIndex))

                    DPInH2O(intLIndex) = DP1

                    If intLIndex = 0 Then DFC = 1
                    DFC = 1
                    '/* check for pressure drop concerns and adjust pad area */
                    a0b = DPmmHg(intLIndex) + DPFromInWToMmHg(mLoading.PlateDPInW(PctOpenArea(intDIndex), intLIndex, rtVapRate, mLoading.TwrAreaM2(intLIndex, 0, StringResources.ReadPackedString(7749)))) '/* converts inw P drop to mmhg for use in pad optimization */
                    ' Pressure drop is the last limit checked. If it is exceeded, it replaces
                    ' every earlier sizing flag and the area is found by iteration.
                    If Not USEAREA And Not mLoading.isEntrainedLiquidLoadF(intLIndex) And a0b > MaxAllowableDPMmHgX(intDIndex) Then
                        isPadSizedOnDPLimit(intLIndex) = True
                        isPadSizedOnLiqLoadLimit(intLIndex) = False
                        isPadSizedOnCapacityLimit(intLIndex) = False
                        isPadSizedOnKValueLimit(intLIndex) = False
                        '/* dP constrained approach needed, use general iteration method */
                        lSize = 1
                        e0 = 0.00001
                        f0 = 0.8
                        d0 = 0.02
                        f1 = 0.001
                        fMin = 1
                        ValidArea = False
                        For n1 = 1 To 150
                            ' The trial area VG0 is a over f0, so a factor below 1 enlarges the
                            ' area; the first pass tries a / 0.8, which is 1.25 times the current
                            ' area.
                            VG0 = a / f0
                            EntrainedLiqLoadFt3FtS = mLoading.EntrainedLiquidLoadGpmFt2(intLIndex, rtVapRate, rtLiqRate)
                            DPsub = EntrainedLiqLoadFt3FtS
                            ' F-factor at the trial area: vapor flow over area, times the square
                            ' root of vapor density.
                            KFactor = mLoading.VapVolRateFt3S(intLIndex, StringResources.ReadPackedString(7749)) * rtVapRate / VG0 * Math.Sqrt(mLoading.VapDensLbFt3(intLIndex, StringResources.ReadPackedString(7749)))
                            DP1 = PDropCalc(mLoading.LiqDensLbFt3(intLIndex, StringResources.ReadPackedString(7749)), mLoading.VapDensLbFt3(intLIndex, StringResources.ReadPackedString(7749)), mLoading.SurfTension(intLIndex, StringResources.ReadPackedString(7749)), KFactor, DPsub, MeshZone1x(intDIndex).HydrDiaFt, MeshZone2x(intDIndex).HydrDiaFt, MeshZone3x(intDIndex).HydrDiaFt, MeshZone1x(intDIndex).TotalVoidFraction, MeshZone2x(intDIndex).TotalVoidFraction, MeshZone3x(intDIndex).TotalVoidFraction, MeshZone1x(intDIndex).MeshThicknessIn, MeshZone2x(intDIndex).MeshThicknessIn, MeshZone3x(intDIndex).MeshThicknessIn, intNoOfZonesx(intDIndex), intDeviceIDx(intDIndex))
                            DP0 = DP1
                            PressureDrop0 = DP0
                            If PctOpenArea(intDIndex) > 0 Then PressureDrop0 = DP0 + mLoading.PlateDPInW(PctOpenArea(intDIndex), intLIndex, rtVapRate, VG0 * _unitConversion.M2toFt2CFac)
                            ' fx is the residual against the allowed drop, with the plate drop
                            ' included; the search aims to bring it to zero.
                            fx = PressureDrop0 * _unitConversion.mmHgtoInWCFac - MaxAllowableDPMmHgX(intDIndex) '/* plate dp is included in the total for the iteration check */
                            ' Keeps the trial with the smallest squared residual, and its drop, as
                            ' the fallback if the loop ends without acceptance.
                            If n1 = 1 Then
                                amin0 = PressureDrop0
                                fxSqMin = fx * fx
                                amin = VG0
                            ElseIf fx * fx < fxSqMin Then
                                amin0 = PressureDrop0
                                fxSqMin = fx * fx
                                amin = VG0
                            End If
                            ' The first positive residual means the trial area is still too small.
                            ' f0 is halved, which doubles the next trial area, and fMin keeps the
                            ' factor that fell short.
                            If fx > 0 And Not ValidArea Then
                                fMin = f0
                                f0 = 0.5 * f0
                                lSize = 1
                                ValidArea = True
                            ElseIf lSize = 1 Then
                                ValidArea = False
                            End If
                            ' A positive return from Iterate accepts the current trial and stores
                            ' its drop. Once more than 140 passes have run without that, the best
                            ' trial is restored, so the loop ends by pass 141.
                            If _trayFunction.Iterate(f0, fx, d0, e0, f1, fMin, lSize, x1, x2) > 0 Then
                                DPInH2O(intLIndex) = DP0
                                Exit For
                            ElseIf n1 > 140 Then
                                VG0 = amin
                                DPInH2O(intLIndex) = amin0
                                Exit For
                            End If
                        Next n1
                        ' The chosen area becomes the tower area, and DFC = a / VG0 is the shrink
                        ' ratio: an a of 10 and a VG0 of 12.5 give 0.8, by which
                        ' PctVapLoadCapacity is scaled.
                        mLoading.TwrAreaFt2(intLIndex, 0, StringResources.ReadPackedString(7749)) = VG0
                        DFC = a / VG0
                        a = VG0
                        ' Velocity, liquid load and capacity factor are recomputed for the new
                        ' area.
                        vref = mLoading.VapVolRateFt3S(intLIndex, StringResources.ReadPackedString(7749)) / a
                        CVL = (LiquidLoadClArea / a)
                        uc = vref * VG
                        PctVapLoadCapacity(intLIndex, intDIndex) = PctVapLoadCapacity(intLIndex, intDIndex) * DFC 'increase percent area loading by the dp increase factor
                    End If
                    'set these only after area specified regardless of whether it is set or calculated.
                    DesignVelocityFtS(intLIndex) = vref
                    DesignAreaFt2(intLIndex) = a
                    ' Design liquid load is the entrained load scaled back to the full liquid: 2
                    ' gpm/ft2 at 10 percent entrained gives 20. When the result is 0 or NaN, such
                    ' as 0 over 0, the loading's own liquid load is used instead.
                    DesignLiqLoadGpmFt2(intLIndex) = mLoading.EntrainedLiquidLoadGpmFt2(intLIndex, rtVapRate, rtLiqRate) * 100 / mLoading.PctLiquidEntrainedInGas(intLIndex, rtVapRate, rtLiqRate)
                    If DesignLiqLoadGpmFt2(intLIndex) = 0 Or Double.IsNaN(DesignLiqLoadGpmFt2(intLIndex)) Then DesignLiqLoadGpmFt2(intLIndex) = mLoading.LiquidLoadGPMFt2(intLIndex, rtLiqRate, 0, StringResources.ReadPackedString(7749))
                    DesignCFactorFtS(intLIndex) = uc
                    DesignFFactorEng(intLIndex) = mLoading.FFactorEng(intLIndex, rtVapRate, 0, StringResources.ReadPackedString(7749))
                    ' Recomputes the total drop at the final area for the percent of allowed drop:
                    ' 3 mmHg against 4 allowed gives 75 percent.
                    a0b = DPmmHg(intLIndex) + DPFromInWToMmHg(mLoading.PlateDPInW(PctOpenArea(intDIndex), intLIndex, rtVapRate, mLoading.TwrAreaM2(intLIndex, 0, StringResources.ReadPackedString(7749))))
                    PctDPCapacity(intLIndex) = 100 * a0b / MaxAllowableDPMmHgX(intDIndex)
                    PctLiqLoadCapacity(intLIndex) = 100 * mLoading.EntrainedLiquidLoadGpmFt2(intLIndex, rtVapRate, rtLiqRate) / MaxAllowableLiqLoadGpmFt2x(intDIndex)
                    ' These reads from mLoading replace the velocity, area, C-factor and F-factor
                    ' written above, so the stored results match the tower area the loading now
                    ' holds.
                    DesignVelocityFtS(intLIndex) = mLoading.VapVolRateFt3S(intLIndex, StringResources.ReadPackedString(7749)) * rtVapRate / mLoading.TwrAreaFt2(intLIndex, 0, StringResources.ReadPackedString(7749))
                    DesignAreaFt2(intLIndex) = mLoading.TwrAreaFt2(intLIndex, 0, StringResources.ReadPackedString(7749))
                    DesignCFactorFtS(intLIndex) = mLoading.CFactorFtS(intLIndex, rtVapRate, 0, StringResources.ReadPackedString(7749))
                    DesignFFactorEng(intLIndex) = mLoading.FFactorEng(intLIndex, rtVapRate, 0, StringResources.ReadPackedString(7749))
                End If
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
