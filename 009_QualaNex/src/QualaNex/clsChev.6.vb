' Holds part of the clsChev class: a routine that copies a fixed list of 379 numbers into a
' caller's array, unit-converting accessors over per-design records, lookup tables keyed by device
' ID, and the record type those accessors read. Most paired properties have a plain form that
' divides or multiplies by a factor from _unitConverter and an M-suffixed form that reads and
' writes the field stored in _designs directly. The plain setters write through the M form and
' then raise UpdateValues, while the M setters raise nothing. The device lookups map an ID and
' optional stage number to a spacing or pass count, returning 0 for IDs they do not assign.
' DesignRecord fields start at their type defaults, and its note arrays exist only after
' Initialize runs.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math

Namespace QualaNex
Partial Public Class clsChev

    ''' <summary>
    ''' Copies the constants below into dblTable, which the caller must already have sized, because
    ''' the routine never resizes it. Indices 1 through 379 are written, so the array needs an upper
    ''' bound of at least 379. Element 0 is left as it was.
    ''' </summary>
    Private Sub FillTables(ByRef dblTable() As Double)
        Dim intIndex As Short
        Dim vTable1 As Object = New Object
        Dim vTable2 As Object = New Object
        Dim vTable3 As Object = New Object
        Dim vTable4 As Object = New Object
        Dim vTable5 As Object = New Object
        Dim vTable6 As Object = New Object
        Dim vTable7 As Object = New Object
        Dim vTable8 As Object = New Object

        ' Each of the first seven blocks holds 50 values and the eighth holds 29, which is what
        ' the loop below relies on.
        vTable1 = New Object() {0.0, 0.0005, 0.0012, 0.0021, 0.0031, 0.0044, 0.0058, 0.0074, 0.0091, 0.011,
            0.0131, 0.0154, 0.0178, 0.0204, 0.0232, 0.0261, 0.0292, 0.0325, 0.0359, 0.0395,
            0.0432, 0.0471, 0.0512, 0.0554, 0.0598, 0.0643, 0.0691, 0.0739, 0.079, 0.0842,
            0.0895, 0.095, 0.1007, 0.1066, 0.1126, 0.1187, 0.125, 0.1315, 0.1382, 0.145,
            0.1519, 0.159, 0.1663, 0.1737, 0.1813, 0.1891, 0.197, 0.2051, 0.2133, 0.2217}
        vTable2 = New Object() {0.2302, 0.2389, 0.2478, 0.2568, 0.266, 0.2754, 0.2849, 0.2945, 0.3043, 0.3143,
            0.3244, 0.3347, 0.3452, 0.3558, 0.3666, 0.3775, 0.3886, 0.3998, 0.4112, 0.4228,
            0.4345, 0.4464, 0.4584, 0.4706, 0.4829, 0.4955, 0.5081, 0.5209, 0.5339, 0.5471,
            0.5604, 0.5738, 0.5874, 0.6012, 0.6151, 0.6292, 0.6435, 0.6579, 0.6724, 0.6872,
            0.702, 0.7171, 0.7323, 0.7476, 0.7631, 0.7788, 0.7946, 0.8106, 0.8267, 0.843}
        vTable3 = New Object() {0.8595, 0.8761, 0.8929, 0.9098, 0.9269, 0.9441, 0.9615, 0.9791, 0.9968, 1.0147,
            1.0327, 1.0509, 1.0693, 1.0878, 1.1064, 1.1253, 1.1442, 1.1634, 1.1827, 1.2021,
            1.2217, 1.2415, 1.2614, 1.2815, 1.3017, 1.3221, 1.3427, 1.3634, 1.3843, 1.4053,
            1.4265, 1.4478, 1.4693, 1.491, 1.5128, 1.5348, 1.5569, 1.5792, 1.6016, 1.6242,
            1.647, 1.6699, 1.693, 1.7162, 1.7396, 1.7632, 1.7869, 1.8107, 1.8347, 1.8589}
        vTable4 = New Object() {1.8833, 1.9078, 1.9324, 1.9572, 1.9822, 2.0073, 2.0326, 2.058, 2.0836, 2.1094,
            2.1353, 2.1613, 2.1876, 2.2139, 2.2405, 2.2672, 2.294, 2.321, 2.3482, 2.3755,
            2.403, 2.4307, 2.4585, 2.4864, 2.5145, 2.5428, 2.5712, 2.5998, 2.6286, 2.6575,
            2.6865, 2.7157, 2.7451, 2.7746, 2.8043, 2.8342, 2.8642, 2.8943, 2.9246, 2.9551,
            2.9857, 3.0165, 3.0475, 3.0786, 3.1098, 3.1413, 3.1728, 3.2046, 3.2365, 3.2685}
        vTable5 = New Object() {3.3007, 3.3331, 3.3656, 3.3983, 3.4311, 3.4641, 3.4972, 3.5305, 3.564, 3.5976,
            3.6314, 3.6653, 3.6994, 3.7337, 3.7681, 3.8027, 3.8374, 3.8723, 3.9073, 3.9425,
            3.9778, 4.0133, 4.049, 4.0848, 4.1208, 4.1569, 4.1932, 4.2297, 4.2663, 4.3031,
            4.34, 4.3771, 4.4143, 4.4517, 4.4893, 4.527, 4.5648, 4.6029, 4.641, 4.6794,
            4.7179, 4.7565, 4.7953, 4.8343, 4.8734, 4.9127, 4.9522, 4.9918, 5.0315, 5.0714}
        vTable6 = New Object() {5.1115, 5.1517, 5.1921, 5.2326, 5.2733, 5.3142, 5.3552, 5.3964, 5.4377, 5.4792,
            5.5208, 5.5626, 5.6046, 5.6467, 5.689, 5.7314, 5.774, 5.8167, 5.8596, 5.9027,
            5.9459, 5.9893, 6.0328, 6.0765, 6.1203, 6.1643, 6.2085, 6.2528, 6.2973, 6.3419,
            6.3867, 6.4316, 6.4767, 6.522, 6.5674, 6.613, 6.6587, 6.7046, 6.7506, 6.7968,
            6.8432, 6.8897, 6.9364, 6.9832, 7.0302, 7.0774, 7.1247, 7.1721, 7.2197, 7.2675}
        vTable7 = New Object() {7.3154, 7.3635, 7.4118, 7.4602, 7.5087, 7.5575, 7.6063, 7.6554, 7.7045, 7.7539,
            7.8034, 7.8531, 7.9029, 7.9528, 8.003, 8.0533, 8.1037, 8.1543, 8.2051, 8.256,
            8.3071, 8.3583, 8.4097, 8.4612, 8.5129, 8.5648, 8.6168, 8.669, 8.7213, 8.7738,
            8.8265, 8.8793, 8.9322, 8.9854, 9.0386, 9.0921, 9.1457, 9.1994, 9.2533, 9.3074,
            9.3616, 9.416, 9.4705, 9.5252, 9.58, 9.635, 9.6902, 9.7455, 9.801, 9.8566}
        vTable8 = New Object() {9.9124, 9.9684, 10.0245, 10.0807, 10.1372, 10.1937, 10.2505, 10.3074, 10.3644, 10.4216,
            10.479, 10.5365, 10.5942, 10.652, 10.71, 10.7682, 10.8265, 10.8849, 10.9435, 11.0023,
            11.0613, 11.1204, 11.1796, 11.239, 11.2986, 11.3583, 11.4182, 11.4782, 11.5384}

        ' Element k (zero-based) of block n lands at dblTable(k + 1 + 50 * (n - 1)); for example,
        ' the first value of vTable3, 0.8595, goes to dblTable(101), and the last value of vTable8
        ' goes to dblTable(379).
        For intIndex = 1 To 50
            ' With Option Strict Off, the Object variable can be indexed late-bound, and the boxed
            ' element is converted to Double on assignment.
            dblTable(intIndex) = vTable1(intIndex - 1)
            dblTable(intIndex + 50) = vTable2(intIndex - 1)
            dblTable(intIndex + 100) = vTable3(intIndex - 1)
            dblTable(intIndex + 150) = vTable4(intIndex - 1)
            dblTable(intIndex + 200) = vTable5(intIndex - 1)
            dblTable(intIndex + 250) = vTable6(intIndex - 1)
            dblTable(intIndex + 300) = vTable7(intIndex - 1)
            ' vTable8 has only 29 entries, so without this guard the pass with intIndex = 30 would
            ' read past its end and throw.
            If intIndex <= 29 Then
                dblTable(intIndex + 350) = vTable8(intIndex - 1)
            End If
        Next
    End Sub

#Region "Property Declarations and Functions"

#Region " Generic Property Functions "

    ''' <summary>
    ''' Works in display units: the getter divides the stored value by HeightConversionFactor and
    ''' the setter multiplies by it, so with a factor of 2 a stored 10 reads back as 5 and writing 5
    ''' stores 10.
    ''' </summary>
    Public Property UpperLiqLevel(ByVal intDIndex As Short) As Double
        Get
            UpperLiqLevel = UpperLiqLevelM(intDIndex) / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' The stored value is updated before UpdateValues is raised, so handlers that read the
            ' property see the new value.
            UpperLiqLevelM(intDIndex) = Value * _unitConverter.HeightConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the stored value without conversion and without raising UpdateValues.
    ''' </summary>
    Public Property UpperLiqLevelM(ByVal intDIndex As Short) As Double
        Get
            UpperLiqLevelM = _designs(intDIndex).UpperLiqLevel
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).UpperLiqLevel = Value
        End Set
    End Property

    Public Property TanTanLengthM(ByVal intDIndex As Short) As Double
        Get
            TanTanLengthM = _designs(intDIndex).TanTanLength
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).TanTanLength = Value
        End Set
    End Property

    ''' <summary>
    ''' Converts with LengthConversionFactor rather than the height factor used for the liquid
    ''' levels.
    ''' </summary>
    Public Property TanTanLength(ByVal intDIndex As Short) As Double
        Get
            TanTanLength = TanTanLengthM(intDIndex) / _unitConverter.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            TanTanLengthM(intDIndex) = Value * _unitConverter.LengthConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property

    ''' <summary>
    ''' A stored value of zero or less, including the default 0 of a fresh record, reads back as 5.
    ''' </summary>
    Public Property MinLiqResTimeMin(ByVal intDIndex As Short) As Double
        Get
            If _designs(intDIndex).LiqResSetMin > 0 Then
                MinLiqResTimeMin = _designs(intDIndex).LiqResSetMin
            Else
                MinLiqResTimeMin = 5
            End If
        End Get
        Set(ByVal Value As Double)
            ' A zero or negative value is stored as given, but the getter then reports the
            ' fallback of 5.
            _designs(intDIndex).LiqResSetMin = Value
            RaiseEvent UpdateValues()
        End Set
    End Property
    ''' <summary>
    ''' Stores the same field as the MinLiqResTimeMin setter but raises no UpdateValues.
    ''' </summary>
    Public WriteOnly Property MinLiqResTimeMinSet(ByVal intDIndex As Short) As Double
        Set(ByVal Value As Double)
            _designs(intDIndex).LiqResSetMin = Value
        End Set
    End Property

    ''' <summary>
    ''' Converts with TwrDiaConversionFactor. The setter goes through VesselDiaDPVM, so the
    ''' specified flag is updated before UpdateValues is raised.
    ''' </summary>
    Public Property VesselDiaDPV(ByVal intDIndex As Short) As Double
        Get
            VesselDiaDPV = VesselDiaDPVM(intDIndex) / _unitConverter.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            VesselDiaDPVM(intDIndex) = Value * _unitConverter.TwrDiaConversionFactor
            RaiseEvent UpdateValues()
        End Set
    End Property


    Public Property VesselDiaDPVM(ByVal intDIndex As Short) As Double
        Get
            VesselDiaDPVM = _designs(intDIndex).SpecVesselDia
        End Get
        Set(ByVal Value As Double)
            _designs(intDIndex).SpecVesselDia = Value
            ' A positive diameter marks the diameter as specified, and zero or a negative value
            ' clears the mark, so writing 0 switches back to the unspecified state.
            If Value > 0 Then
                isVesselDiaDPVF(intDIndex) = True
            Else
                isVesselDiaDPVF(intDIndex) = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' This can also be set on its own, in which case it need not agree with the stored diameter.
    ''' </summary>
    Public Property isVesselDiaDPVF(ByVal intDIndex As Short) As Boolean
        Get
            isVesselDiaDPVF = _designs(intDIndex).isSpecVesselDia
        End Get
        Set(ByVal Value As Boolean)
            _designs(intDIndex).isSpecVesselDia = Value
        End Set
    End Property


#End Region

#End Region

#Region "Specific Device Functions"

    ''' <summary>
    ''' Converts the inch spacing by multiplying by MtoInCFac and then by 1000. For example, device
    ''' 60 at stage 1 gives 1.625 times MtoInCFac times 1000. Any ID with no spacing assigned gives
    ''' 0 here as well.
    ''' </summary>
    Function BladeSpacingMm(ByVal intDeviceID As Short, Optional ByVal intStage As Short = 1) As Double
        BladeSpacingMm = BladeSpacingIn(intDeviceID, intStage) * _unitConverter.MtoInCFac * 1000
    End Function
    Function BladeSpacingIn(ByVal intDeviceID As Short, Optional ByVal intStage As Short = 1) As Double
        ' Inputs
        ' intDeviceID - Number identifier of the selected device
        ' intStage - number of the stage
        Dim dblSpacing As Double

        ' The first matching Case wins. Any ID whose branch assigns nothing, or that matches no
        ' Case, returns 0, the default of dblSpacing.
        Select Case intDeviceID
            Case 55, 76
                dblSpacing = 1
            Case 1, 2, 3, 4, 5, 6
                dblSpacing = 2
            Case 7, 8, 9, 10, 14, 15, 18
                dblSpacing = 12
            Case 11, 12, 13, 16, 17
                dblSpacing = 6
            Case 19
            Case 20
            Case 21, 27, 42, 44, 50, 78, 79
                dblSpacing = 0.75
            Case 25, 26, 41, 45, 77, 90, 92
                dblSpacing = 1
            Case 22, 23, 24, 40, 43, 46, 91
                dblSpacing = 1.5
            Case 51
                dblSpacing = 2.5
            Case 47
                dblSpacing = 2
            Case 48
            Case 49
            Case 56
                dblSpacing = 0.875
            Case 57
                dblSpacing = 0.125
            Case 58
                dblSpacing = 0.625
            Case 102, 105, 108, 117, 118, 119, 120, 122, 125
                dblSpacing = 1
            Case 100, 101
                dblSpacing = 2
            Case 103, 106, 109, 110, 115, 121, 123
                dblSpacing = 0.75
            Case 104, 107
                dblSpacing = 1.25
            Case 111, 116, 124, 126
                dblSpacing = 1.5
            Case 28
                dblSpacing = 12
            Case 29
                dblSpacing = 6
            Case 30
                dblSpacing = 4
            Case 31
                dblSpacing = 1.25
            Case 32
                dblSpacing = 1.75
            Case 33
                dblSpacing = 4
            Case 34

            Case 35

            Case 36

            Case 37

            Case 52

            Case 53

            Case 54

            Case 112

            Case 113

            Case 38

            Case 39

            Case 60
                ' Only stage 1 takes the first value. Every other stage number, including 0 or 3,
                ' takes the second.
                If intStage = 1 Then dblSpacing = 1.625 Else dblSpacing = 1.5
            Case 61
                If intStage = 1 Then dblSpacing = 2 Else dblSpacing = 1.5
            Case 62, 63
                If intStage = 1 Then dblSpacing = 2.5 Else dblSpacing = 1.5
            Case 64
                ' For device 64, later stages use a smaller spacing than stage 1 (0.125 against
                ' 0.625), whereas for device 70 they use a larger one (1.5 against 0.625).
                If intStage = 1 Then dblSpacing = 0.625 Else dblSpacing = 0.125
            Case 65, 86, 87
                dblSpacing = 1.5
            Case 66
                ' Three-way rule: stage 1 gives 2.5, stage 2 gives 2, and any other stage gives
                ' 1.5.
                If intStage = 1 Then dblSpacing = 2.5 Else If intStage = 2 Then dblSpacing = 2 Else dblSpacing = 1.5
            Case 67
                If intStage = 1 Then dblSpacing = 2.5 Else dblSpacing = 2
            Case 68, 85
                If intStage = 1 Then dblSpacing = 2.5 Else dblSpacing = 1.5
            Case 69, 80, 81, 82
                If intStage = 1 Then dblSpacing = 2 Else dblSpacing = 1.5
            Case 70
                If intStage = 1 Then dblSpacing = 0.625 Else dblSpacing = 1.5
            Case 71, 72, 83, 84
                dblSpacing = 1.5
            Case 200

            Case 201

        End Select

        BladeSpacingIn = dblSpacing

    End Function

    ''' <summary>
    ''' Returns a Double despite the prefix. IDs not listed leave dblNumOfPasses at 0, so callers
    ''' get 0 passes for them.
    ''' </summary>
    Function intNumOfPasses(ByVal intDeviceID As Short, Optional ByVal intStage As Short = 1) As Double

        Dim dblNumOfPasses As Double

        Select Case intDeviceID
            Case 1, 2, 3, 76
                dblNumOfPasses = 3
            Case 4, 5, 6, 55
                dblNumOfPasses = 4
            Case 21, 42, 79
                dblNumOfPasses = 2
            Case 27, 44, 50, 78
                dblNumOfPasses = 3
            Case 41, 45, 77, 90
                dblNumOfPasses = 2
            Case 25, 26, 92
                dblNumOfPasses = 3
            Case 22, 40, 46, 91
                dblNumOfPasses = 2
            Case 23, 24, 43
                dblNumOfPasses = 3
            Case 51
                dblNumOfPasses = 1
            Case 47, 48, 49
                dblNumOfPasses = 2
            Case 56, 57, 58
                dblNumOfPasses = 2
            Case 105, 117, 124
                dblNumOfPasses = 2
            Case 119, 120, 122, 125
                dblNumOfPasses = 3
            Case 102, 108, 118
                dblNumOfPasses = 4
            Case 101, 110, 115, 121
                dblNumOfPasses = 3
            Case 100, 103, 107, 109
                dblNumOfPasses = 4
            Case 104, 106, 123
                dblNumOfPasses = 2
            Case 111, 116, 126
                dblNumOfPasses = 3
            Case 60
                ' Stage 1 gives 2 passes, and any other stage number gives 3.
                If intStage = 1 Then dblNumOfPasses = 2 Else dblNumOfPasses = 3
            Case 61, 62, 63, 64, 65, 72
                dblNumOfPasses = 2
            Case 71, 86, 87
                If intStage = 1 Then dblNumOfPasses = 2 Else dblNumOfPasses = 3
            Case 83
                dblNumOfPasses = 3
            Case 84
                ' Device 84 is the reverse of the other stage-dependent IDs: 3 passes for stage 1
                ' and 2 for any later stage.
                If intStage = 1 Then dblNumOfPasses = 3 Else dblNumOfPasses = 2
            Case 66, 67, 68, 69, 80, 81, 85
                dblNumOfPasses = 2
            Case 70, 82
                If intStage = 1 Then dblNumOfPasses = 2 Else dblNumOfPasses = 3
        End Select

        intNumOfPasses = dblNumOfPasses

    End Function

#End Region

    ''' <summary>
    ''' Being a Structure, each record is a value type. Its numeric fields start at 0, its Booleans
    ''' at False, and its strings and arrays at Nothing, which the MinLiqResTimeMin fallback and the
    ''' isSpecVesselDia default depend on.
    ''' </summary>
    Private Structure DesignRecord
        Public DeviceIDx As Short
        Public InletIDx As Short
        Public OutletIDx As Short
        Public VesselIDx As Short
        Public HeadIDx As Short
        Public StageCount As Short
        Public isSelected As Boolean
        Public OrientationIDx As Short
        Public SpecVesselDia As Double
        Public isSpecVesselDia As Boolean
        Public DesignName As String
        Public OldDesignID As Short
        Public MaterialIDx As Short
        Public ServiceIDx As Short
        Public ApplicationIDx As Short
        Public ApplicationOptionID As Short
        Public DemisterPlus As Boolean
        Public DemisterPlusBase As Boolean
        Public DemisterPlusAlt As Boolean
        Public FlowHorizontal As Boolean
        Public SelectionByApplication As Boolean
        Public PctOpenArea As Double
        Public PctBaseOpenArea As Double
        Public PctAltOpenArea As Double
        Public MaxAllowableDPMmHg As Double
        Public MaxAllowablePctFloodCorrected As Double
        Public PctLiquidEntrained As Double
        Public MaxAllowableLiqLoadM3hM2 As Double
        Public MeshThickness As Double
        Public meshThicknessBase As Double
        Public meshThicknessAlt As Double
        Public MeshThicknessSet As Boolean
        Public hasMeshThicknessBase As Boolean
        Public hasMeshThicknessAlt As Boolean
        Public pctLiquidEntrainedInGas As Double
        Public meshThicknessPreseparator As Double
        Public meshThicknessCoalescer As Double
        Public minLiqHtAboveTL As Double
        Public LowerLiqLevel As Double
        Public hasVanePack As Boolean
        Public vanePackThickness As Double
        Public UpperLiqLevel As Double
        Public TanTanLength As Double
        Public LiqResSetMin As Double
        Public preseparatorSet As Boolean
        Public coalescerNotSet As Boolean
        Public meshNotOnVanePack As Boolean
        Public twoStageSeparatorSet As Boolean
        ''' <summary>
        ''' Both note arrays are Nothing until Initialize is called, so indexing them before that
        ''' throws.
        ''' </summary>
        Public NoteValues() As Double
        Public NoteLines() As String

        Public Sub Initialize()
            ' ReDim with an upper bound of 10 gives 11 slots (0 through 10) and discards any
            ' existing contents, so calling Initialize again clears the notes.
            ReDim NoteValues(10)
            ReDim NoteLines(10)
        End Sub
    End Structure

End Class
End Namespace
