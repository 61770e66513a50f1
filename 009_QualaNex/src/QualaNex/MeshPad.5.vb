' Maps device and style identifiers onto indexed design scenarios and keeps each design's settings
' and zones consistent with them. DefDeviceIDNewX converts an incoming ID with intConvertedID,
' chooses a thickness with DefaultMeshThickness, pushes it into the three zones through
' ApplyMeshThickness and raises CalculateResults; SetDeviceIDx does the same for a single zone.
' StdStyleNumbers and intStdStyleID derive standard style numbers from which zone style defaults
' hold, and DefaultCorrectionFactor turns those into a correction factor. Slot 0 of
' _designSettings is the design that SaveDesign labels and hands to CopyDesign, and the result
' properties read and write fields of _designResults by slot.
Option Strict Off
Option Explicit On

Imports AlleRio
Imports VelteRio
Imports App.Resources

Namespace QualaNex
Partial Public Class MeshPad

    ''' <summary>
    ''' Assigns a device to design intDIndex. The given ID is first converted to a function-based
    ''' ID, and the stored device ID, thickness, sloped flag and zone defaults all follow from that
    ''' converted value. Set isCalcNeeded to False when several changes are batched, so
    ''' CalculateResults is not raised for each one.
    ''' </summary>
    Sub DefDeviceIDNewX(ByVal intDIndex As Short, ByVal intID As Short, Optional ByVal pMeshThkIn As Double = 6, Optional ByVal isCalcNeeded As Boolean = True)
        Dim intTempID As Short
        Dim dblMeshThkIn As Double

        'Change converted ID's to Function-Based ID's

        intTempID = intConvertedID(intID)

        ' A thickness of 0 means "use the default for this device", unless the design's thickness
        ' is fixed. In that case it stays 0. Example: raw ID 822 converts to 33, so the default
        ' becomes 22.
        dblMeshThkIn = pMeshThkIn
        If dblMeshThkIn = 0 And Not isMeshThicknessFx(intDIndex) Then
            dblMeshThkIn = DefaultMeshThickness(intTempID)
        End If

        ' The thickness is scaled by MtoInCFac before it is stored. ApplyMeshThickness reads
        ' IsSloped as it stands now, so the sloped flag set a few lines below only affects later
        ' calls.
        ApplyMeshThickness(intDIndex, dblMeshThkIn * _unitConversion.MtoInCFac)

        intDeviceIDx(intDIndex) = intTempID

        ' Devices 21 and 22 are always sloped, and so is any thickness other than the device
        ' default. Example: ID 32 passed with the default 6 compares against 18, so the design is
        ' marked sloped. A fixed design given 0 also differs from its default and becomes sloped.
        If intTempID = 21 Or intTempID = 22 Or (dblMeshThkIn <> DefaultMeshThickness(intTempID)) Then
            _designSettings(intDIndex).IsSloped = True
        End If

        ' All three zones are reset to their defaults after the device changes, so earlier zone
        ' edits are lost.
        With _designSettings(intDIndex)
            .InletZone.SetDefaults(True)
            .OutletZone.SetDefaults(True)
            .MeshZone.SetDefaults(True)

        End With


        If isCalcNeeded Then RaiseEvent CalculateResults()

    End Sub

    ''' <summary>
    ''' Gives the standard thickness for a converted device ID: 18 for 32, 22 for 33 and 37, and 6
    ''' for every other ID, including 0.
    ''' </summary>
    Private Function DefaultMeshThickness(ByVal intID As Short) As Double
        'Returns the standard mesh thickness for a given device ID


        Select Case intID
            Case 32
                DefaultMeshThickness = 18
            Case 33, 37
                DefaultMeshThickness = 22
            Case Else
                DefaultMeshThickness = 6
        End Select

    End Function

    ''' <summary>
    ''' Values below 80 are already function-based and pass through unchanged. Larger values are
    ''' looked up in the table below, and any value not listed gives 0. Several inputs share one
    ''' result: 322 and 339 give 13, 321 and 867 give 9, and 713 and 731 give 36. Example: 3211
    ''' gives 10.
    ''' </summary>
    Function intConvertedID(ByVal intStyleID As Short) As Short
        'Changes Data Element Numbers to function-based ID numbers


        If intStyleID < 80 Then
            intConvertedID = intStyleID
        Else
            Select Case intStyleID

                Case 172
                    intConvertedID = 1
                Case 194
                    intConvertedID = 2
                Case 211
                    intConvertedID = 3
                Case 215
                    intConvertedID = 4
                Case 221
                    intConvertedID = 5
                Case 231
                    intConvertedID = 6
                Case 241
                    intConvertedID = 7
                Case 255
                    intConvertedID = 8
                Case 321
                    intConvertedID = 9
                Case 3211
                    intConvertedID = 10
                Case 322
                    intConvertedID = 13
                Case 3221
                    intConvertedID = 30
                Case 326
                    intConvertedID = 11
                Case 338
                    intConvertedID = 12
                Case 339
                    intConvertedID = 13
                Case 346
                    intConvertedID = 38
                Case 361
                    intConvertedID = 14
                Case 371
                    intConvertedID = 15
                Case 412
                    intConvertedID = 35
                Case 421
                    intConvertedID = 16
                Case 431
                    intConvertedID = 17
                Case 451
                    intConvertedID = 18
                Case 481
                    intConvertedID = 19
                Case 482
                    intConvertedID = 20
                Case 483
                    intConvertedID = 21
                Case 516
                    intConvertedID = 22
                Case 531
                    intConvertedID = 23
                Case 655
                    intConvertedID = 24
                Case 708
                    intConvertedID = 25
                Case 709
                    intConvertedID = 26
                Case 710
                    intConvertedID = 27
                Case 713
                    intConvertedID = 36
                Case 731
                    intConvertedID = 36
                Case 751
                    intConvertedID = 28
                Case 761
                    intConvertedID = 29
                Case 781
                    intConvertedID = 31
                Case 82
                    intConvertedID = 32
                Case 822
                    intConvertedID = 33
                Case 867
                    intConvertedID = 9
                Case 931
                    intConvertedID = 34
                Case Else
                    intConvertedID = 0
            End Select
        End If
    End Function


    ''' <summary>
    ''' Sets the device ID of one zone of design intDIndex. A positive ID also resets that zone's
    ''' defaults and replaces a zero thickness with 6. An ID of 0 or below is stored without either
    ''' step. Results are recalculated in every case.
    ''' </summary>
    Sub SetDeviceIDx(ByVal intDIndex As Short, ByVal intID As Short, ByVal intZone As Short)
        ZoneByIndexX(intDIndex, intZone).intDeviceIDSet = intID

        If intID > 0 Then
            ZoneByIndexX(intDIndex, intZone).SetDefaults(False)

            If Me.MeshThicknessIn(intDIndex) = 0 Then Me.MeshThicknessIn(intDIndex) = 6
        End If


        RaiseEvent CalculateResults()
    End Sub


    ''' <summary>
    ''' For a sloped design, the three zones take the design's existing TraySpacing and pMeshThk is
    ''' ignored. Otherwise pMeshThk becomes both the TraySpacing and each zone's total thickness.
    ''' </summary>
    Private Sub ApplyMeshThickness(ByVal intDIndex As Short, ByVal pMeshThk As Double)

        With _designSettings(intDIndex)
            If .IsSloped = True Then
                .InletZone.MeshThicknessTotM = .TraySpacing
                .OutletZone.MeshThicknessTotM = .TraySpacing
                .MeshZone.MeshThicknessTotM = .TraySpacing

            Else
                .TraySpacing = pMeshThk
                .InletZone.MeshThicknessTotM = pMeshThk
                .OutletZone.MeshThicknessTotM = pMeshThk
                .MeshZone.MeshThicknessTotM = pMeshThk

            End If
        End With


    End Sub

    ''' <summary>
    ''' Each result property reads and writes the field of _designResults named in its accessor at
    ''' the given slot, whatever the property name suggests.
    ''' </summary>
    Public Property Efficiency(ByVal intLIndex As Short) As Double
        Get
            Efficiency = _designResults(intLIndex).Efficiency
        End Get
        Set(ByVal Value As Double)
            _designResults(intLIndex).Efficiency = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by the Margin field of the result.
    ''' </summary>
    Public Property OutletLiqLoadM3hM2(ByVal intIndex As Short) As Double
        Get
            OutletLiqLoadM3hM2 = _designResults(intIndex).Margin
        End Get
        Set(ByVal Value As Double)
            _designResults(intIndex).Margin = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by the Load field of the result.
    ''' </summary>
    Public Property DiamAt100Mic(ByVal intLIndex As Short) As Double
        Get
            DiamAt100Mic = _designResults(intLIndex).Load
        End Get
        Set(ByVal Value As Double)
            _designResults(intLIndex).Load = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by the Capacity field of the result.
    ''' </summary>
    Public Property DiamAt99Mic(ByVal intLIndex As Short) As Double
        Get
            DiamAt99Mic = _designResults(intLIndex).Capacity
        End Get
        Set(ByVal Value As Double)
            _designResults(intLIndex).Capacity = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by the Ratio field of the result.
    ''' </summary>
    Public Property DiamAt90Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt90Mic = _designResults(intIndex).Ratio
        End Get
        Set(ByVal Value As Double)
            _designResults(intIndex).Ratio = Value
        End Set
    End Property


    ''' <summary>
    ''' Backed by the Factor field of the result.
    ''' </summary>
    Public Property DiamAt50Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt50Mic = _designResults(intIndex).Factor
        End Get
        Set(ByVal Value As Double)
            _designResults(intIndex).Factor = Value
        End Set
    End Property

    ''' <summary>
    ''' Backed by the Limit field of the result.
    ''' </summary>
    Public Property DiamAt10Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt10Mic = _designResults(intIndex).Limit
        End Get
        Set(ByVal Value As Double)
            _designResults(intIndex).Limit = Value
        End Set
    End Property


    ''' <summary>
    ''' Stores the design in slot 0 into the scenario list. When slot 0 still carries the resource
    ''' label compared here, it is saved as a new scenario. Otherwise it goes to the scenario whose
    ''' label matches strOldDesignName.
    ''' </summary>
    Sub SaveDesign(ByVal strOldDesignName As String, ByVal strNewDesignName As String)
        Dim msgResult As MsgBoxResult, intDIndex As Short

        If _designSettings(0).Label = StringResources.ReadPackedString(4802) Then
            ' Once 200 or more designs exist, only a message is shown and nothing is stored.
            If intTotalDesigns > 199 Then
                ' maximum of 200 scenarios have been reached.
                msgResult = MsgBox(StringResources.ReadPackedString(4809))
            Else
                ' The design is initialised under the new name and slot 0 is relabelled before
                ' CopyDesign receives slot 0 together with intTotalDesigns as the target.
                InitMeshDesign(strNewDesignName)
                _designSettings(0).Label = strNewDesignName
                CopyDesign(0, intTotalDesigns)
            End If
        Else
            ' Only slots 1 through intTotalDesigns are searched, and the first label match wins.
            ' When no label matches, nothing is saved.
            For intDIndex = 1 To intTotalDesigns
                If _designSettings(intDIndex).Label = strOldDesignName Then
                    CopyDesign(0, intDIndex)
                    Exit For
                End If
            Next
        End If

    End Sub

#Region "Define device by Style ID"

    ''' <summary>
    ''' Copies seven fields from LoadSpec1 into LoadSpec2. Fields not listed here keep their
    ''' previous values in LoadSpec2.
    ''' </summary>
    Private Sub CopyLoadSpec(ByRef LoadSpec1 As DesignParams, ByRef LoadSpec2 As DesignParams)

        LoadSpec2.Diameter = LoadSpec1.Diameter
        LoadSpec2.IsEnabled = LoadSpec1.IsEnabled
        LoadSpec2.IsMetric = LoadSpec1.IsMetric
        LoadSpec2.UseCorrection = LoadSpec1.UseCorrection
        LoadSpec2.Height = LoadSpec1.Height
        LoadSpec2.Width = LoadSpec1.Width
        LoadSpec2.Length = LoadSpec1.Length

    End Sub

    ''' <summary>
    ''' Copies Design1 into Design2 field by field, copies ten label entries, and copies each zone
    ''' through CopyZone. Both Labels arrays must hold at least indexes 0 to 9.
    ''' </summary>
    Private Sub CopyDesignRecord(ByRef Design1 As DesignRecord, ByRef Design2 As DesignRecord)
        Dim intCount As Short

        Design2.HoleDiameter = Design1.HoleDiameter
        Design2.ValveCount = Design1.ValveCount
        Design2.PassCount = Design1.PassCount
        Design2.DowncomerCount = Design1.DowncomerCount
        Design2.TrayCount = Design1.TrayCount
        Design2.HoleCount = Design1.HoleCount
        Design2.ZoneCount = Design1.ZoneCount
        Design2.RowCount = Design1.RowCount
        Design2.IsSloped = Design1.IsSloped
        Design2.TraySpacing = Design1.TraySpacing
        Design2.ActiveArea = Design1.ActiveArea
        Design2.WeirHeight = Design1.WeirHeight
        Design2.DowncomerArea = Design1.DowncomerArea
        Design2.PressureDrop = Design1.PressureDrop
        Design2.Velocity = Design1.Velocity
        Design2.LiquidHeight = Design1.LiquidHeight
        Design2.VaporLoad = Design1.VaporLoad
        Design2.LiquidLoad = Design1.LiquidLoad
        Design2.HasDowncomer = Design1.HasDowncomer
        Design2.Label = Design1.Label
        Design2.Tolerance = Design1.Tolerance

        For intCount = 0 To 9
            Design2.Labels(intCount) = Design1.Labels(intCount)
        Next

        CopyZone(Design1.InletZone, Design2.InletZone)
        CopyZone(Design1.OutletZone, Design2.OutletZone)
        CopyZone(Design1.MeshZone, Design2.MeshZone)

    End Sub

    ''' <summary>
    ''' Fills intStdStyleNumbers outputs for design intDIndex. intStyle1 always receives a per-zone
    ''' style, intStyle2 only for two or more zones, and intStyle3 only for three or more; unreached
    ''' outputs keep the caller's values. A zone style or global style with no match is -1.
    ''' </summary>
    Sub StdStyleNumbers(ByVal intDIndex As Short, ByRef intGlobalStyle As Short, ByRef intStyle1 As Short, ByRef intStyle2 As Short, ByRef intStyle3 As Short)
        'Takes current settings and gives Standard style numbers for picking standard number
        Dim intZone1Style, intZone2Style, intZone3Style As Short

        intGlobalStyle = -1

        'FIRST ZONE
        intZone1Style = -1

        ' Each matching test overwrites the previous one, so when several style defaults hold, the
        ' one tested last wins. For example, 34 beats 3.
        With MeshZone1x(intDIndex)
            If .isStyleDefault(3) Then intZone1Style = 3
            If .isStyleDefault(5) Then intZone1Style = 5
            If .isStyleDefault(6) Then intZone1Style = 6
            If .isStyleDefault(7) Then intZone1Style = 7
            If .isStyleDefault(10) Then intZone1Style = 10
            If .isStyleDefault(30) Then intZone1Style = 30
            If .isStyleDefault(11) Then intZone1Style = 11
            If .isStyleDefault(14) Then intZone1Style = 14
            If .isStyleDefault(15) Then intZone1Style = 15
            If .isStyleDefault(35) Then intZone1Style = 35
            If .isStyleDefault(16) Then intZone1Style = 16
            If .isStyleDefault(17) Then intZone1Style = 17
            If .isStyleDefault(23) Then intZone1Style = 23
            If .isStyleDefault(9) Then intZone1Style = 9
            If .isStyleDefault(34) Then intZone1Style = 34
        End With

        ' A single-zone design uses its zone style as the global style. Some styles are first
        ' replaced by a device-specific number when the design or the zone carries that device ID:
        ' 5 becomes 8, and 16 becomes 24 or 28.
        If intNoOfZonesx(intDIndex) = 1 Then
            'FIND GLOBAL STYLE NUMBER
            Select Case intZone1Style
                Case 5
                    If intDeviceIDx(intDIndex) = 8 Or MeshZone1x(intDIndex).intDeviceID = 8 Then
                        intZone1Style = 8
                    End If
                Case 34
                    If intDeviceIDx(intDIndex) = 25 Or MeshZone1x(intDIndex).intDeviceID = 25 Then
                        intZone1Style = 25
                    End If

                    ' This test comes after the check for 25, so device 31 takes precedence when
                    ' both hold.
                    If intDeviceIDx(intDIndex) = 31 Or MeshZone1x(intDIndex).intDeviceID = 31 Then
                        intZone1Style = 31
                    End If

                Case 16
                    If intDeviceIDx(intDIndex) = 24 Or MeshZone1x(intDIndex).intDeviceID = 24 Then
                        intZone1Style = 24
                    ElseIf intDeviceIDx(intDIndex) = 28 Or MeshZone1x(intDIndex).intDeviceID = 28 Then
                        intZone1Style = 28
                    End If

            End Select

            intStyle1 = intZone1Style
            intGlobalStyle = intZone1Style
        Else
            'SECOND ZONE
            intStyle1 = intZone1Style
            intZone2Style = -1

            With MeshZone2x(intDIndex)
                If .isStyleDefault(10) Then intZone2Style = 10
                If .isStyleDefault(30) Then intZone2Style = 30
                If .isStyleDefault(11) Then intZone2Style = 11
                If .isStyleDefault(14) Then intZone2Style = 14
                If .isStyleDefault(15) Then intZone2Style = 15
                If .isStyleDefault(16) Then intZone2Style = 16
                If .isStyleDefault(17) Then intZone2Style = 17
                If .isStyleDefault(54) Then intZone2Style = 54
            End With

            intStyle2 = intZone2Style

            ' With two zones, the global style comes from known pairs of zone styles together with
            ' zone 1's volume fraction. The fraction must equal the listed value exactly. Example:
            ' styles 34 and 16 at 33 give 1, and at 50 give 18.
            If intNoOfZonesx(intDIndex) = 2 Then
                With _trayFunction

                    If intZone1Style = 34 And intZone2Style = 16 And MeshZone1x(intDIndex).PctVolFraction = 33 Then intGlobalStyle = 1
                    If intZone1Style = 16 And intZone2Style = 15 And MeshZone1x(intDIndex).PctVolFraction = 33 Then intGlobalStyle = 4
                    If intZone1Style = 16 And intZone2Style = 10 And MeshZone1x(intDIndex).PctVolFraction = 50 Then intGlobalStyle = 12
                    If intZone1Style = 5 And intZone2Style = 30 And MeshZone1x(intDIndex).PctVolFraction = 50 Then intGlobalStyle = 13
                    If intZone1Style = 34 And intZone2Style = 16 And MeshZone1x(intDIndex).PctVolFraction = 50 Then intGlobalStyle = 18
                    If intZone1Style = 34 And intZone2Style = 17 And MeshZone1x(intDIndex).PctVolFraction = 50 Then intGlobalStyle = 19
                    If intZone1Style = 16 And intZone2Style = 11 Then
                        If MeshZone1x(intDIndex).PctVolFraction = 20 Then intGlobalStyle = 22
                    End If
                    If intZone1Style = 34 And intZone2Style = 16 And MeshZone1x(intDIndex).PctVolFraction = 83.3 Then intGlobalStyle = 27
                    If intZone1Style = 23 And intZone2Style = 54 And MeshZone1x(intDIndex).PctVolFraction = 50 Then intGlobalStyle = 36
                    If intZone1Style = 34 And intZone2Style = 11 And MeshZone1x(intDIndex).PctVolFraction = 20 Then intGlobalStyle = 38
                End With
            Else
                'THIRD ZONE
                intZone3Style = -1

                ' This block is reached for any count other than 1 or 2. A third-zone style is
                ' computed in each such case, but a global style is set only when there are
                ' exactly three zones.
                With MeshZone3x(intDIndex)
                    If .isStyleDefault(57) Then intZone3Style = 57
                    If .isStyleDefault(11) Then intZone3Style = 11
                    If .isStyleDefault(14) Then intZone3Style = 14
                    If .isStyleDefault(16) Then intZone3Style = 16
                    If .isStyleDefault(58) Then intZone3Style = 58
                End With

                intStyle3 = intZone3Style

                ' Three-zone combinations also require zone 2's volume fraction. Example: styles
                ' 34, 16 and 14 with fractions 25 and 25 give 37.
                If intNoOfZonesx(intDIndex) = 3 Then
                    If intZone1Style = 16 And intZone2Style = 11 And intStyle3 = 57 And MeshZone1x(intDIndex).PctVolFraction = 33 And MeshZone2x(intDIndex).PctVolFraction = 50 Then intGlobalStyle = 2
                    If intZone1Style = 34 And intZone2Style = 17 And intStyle3 = 16 And MeshZone1x(intDIndex).PctVolFraction = 33.3 And MeshZone2x(intDIndex).PctVolFraction = 33.3 Then intGlobalStyle = 20
                    If intZone1Style = 34 And intZone2Style = 17 And intStyle3 = 11 And MeshZone1x(intDIndex).PctVolFraction = 33.3 And MeshZone2x(intDIndex).PctVolFraction = 33.3 Then intGlobalStyle = 21
                    If intZone1Style = 34 And intZone2Style = 16 And intStyle3 = 58 And MeshZone1x(intDIndex).PctVolFraction = 33.3 And MeshZone2x(intDIndex).PctVolFraction = 50 Then intGlobalStyle = 26

                    If intZone1Style = 16 And intZone2Style = 14 And intStyle3 = 16 Then
                        If MeshZone1x(intDIndex).PctVolFraction = 22 And MeshZone2x(intDIndex).PctVolFraction = 67 Then intGlobalStyle = 32

                        If MeshZone1x(intDIndex).PctVolFraction = 18 And MeshZone2x(intDIndex).PctVolFraction = 73 Then intGlobalStyle = 33

                    End If
                    If intZone1Style = 34 And intZone2Style = 16 And intStyle3 = 14 And MeshZone1x(intDIndex).PctVolFraction = 25 And MeshZone2x(intDIndex).PctVolFraction = 25 Then intGlobalStyle = 37
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the standard style for a single zone, or -1 when no style default holds. The same
    ''' last-match-wins order applies, so 54, tested last, overrides everything before it. Some
    ''' matches are refined by the zone's device ID, for example 5 becomes 8 and 16 becomes 24 or
    ''' 28. A later matching style discards such a refinement.
    ''' </summary>
    Function intStdStyleID(ByRef MeshZone As clsMeshZone) As Short

        'Takes a mesh zone and gives the standard Style number
        Dim intZone2 As Short

        intZone2 = -1

        With MeshZone

            If .isStyleDefault(3) Then intZone2 = 3
            If .isStyleDefault(5) Then
                intZone2 = 5
                If .intDeviceID = 8 Then intZone2 = 8
            End If
            If .isStyleDefault(6) Then intZone2 = 6
            If .isStyleDefault(7) Then intZone2 = 7

            If .isStyleDefault(25) Then
                intZone2 = 25
                If .intDeviceID = 34 Then intZone2 = 34

                If .intDeviceID = 31 Then intZone2 = 31
            End If

            If .isStyleDefault(30) Then intZone2 = 30
            If .isStyleDefault(14) Then intZone2 = 14
            If .isStyleDefault(15) Then intZone2 = 15
            If .isStyleDefault(11) Then intZone2 = 11
            If .isStyleDefault(23) Then
                intZone2 = 23
            End If

            If .isStyleDefault(17) Then
                intZone2 = 17

                If .intDeviceID = 29 Then intZone2 = 29

            End If

            If .isStyleDefault(9) Then
                intZone2 = 9
            End If
            If .isStyleDefault(16) Then
                intZone2 = 16
                If .intDeviceID = 24 Then intZone2 = 24
                If .intDeviceID = 28 Then intZone2 = 28
            End If

            If .isStyleDefault(10) Then intZone2 = 10
            If .isStyleDefault(35) Then intZone2 = 35
            If .isStyleDefault(3) Then intZone2 = 3
            If .isStyleDefault(57) Then intZone2 = 57
            If .isStyleDefault(58) Then intZone2 = 58
            If .isStyleDefault(54) Then intZone2 = 54

        End With

        intStdStyleID = intZone2
    End Function


    ''' <summary>
    ''' True only when design intDIndex has a positive chevron device ID and is either a V style, or
    ''' an H style with intAreaType 2. VB's And/Or evaluate both style checks every time.
    ''' </summary>
    Function isDemisterPlusStyle(ByVal intDIndex As Short, ByVal intAreaType As Short) As Boolean

        If intChevronDeviceIDx(intDIndex) > 0 And (isDemisterVStyle(intDIndex) Or (isDemisterHStyle(intDIndex) And intAreaType = 2)) Then
            isDemisterPlusStyle = True
        Else
            isDemisterPlusStyle = False
        End If

    End Function


    ''' <summary>
    ''' V style means device ID 1, 25 or 26.
    ''' </summary>
    Function isDemisterVStyle(ByVal intDIndex As Short) As Boolean
        If intDeviceIDx(intDIndex) = 1 Or intDeviceIDx(intDIndex) = 25 Or intDeviceIDx(intDIndex) = 26 Then
            isDemisterVStyle = True
        Else
            isDemisterVStyle = False
        End If
    End Function

    Function isDemisterHStyle(ByVal intDIndex As Short) As Boolean

        isDemisterHStyle = False

        ' The limit 6.001 lets a thickness of 6 count despite rounding. Within that limit, device
        ' IDs 11, 35, 16 and 17 are H style.
        If MeshThicknessIn(intDIndex) < 6.001 Then
            If intDeviceIDx(intDIndex) = 11 Or intDeviceIDx(intDIndex) = 35 Or intDeviceIDx(intDIndex) = 16 Or intDeviceIDx(intDIndex) = 17 Then
                isDemisterHStyle = True
            End If
        End If


    End Function

    ''' <summary>
    ''' Chooses the style whose CorrectionFactor applies to design intDIndex. Application 2 uses the
    ''' product's numeric style, or blends zone factors when that style is 0. Every other
    ''' application uses the design's device ID directly.
    ''' </summary>
    Function DefaultCorrectionFactor(ByVal intDIndex As Short) As Double
        Dim intStyleID As Short, intStdID1 As Short, intStdID2 As Short, intStdID3 As Short

        'Defines determination of correction factor for Scenario mode
        If intApplicationIDx(intDIndex) = 2 Then
            ' Val yields 0 for non-numeric text, which sends the design down the zone path. A
            ' number outside Short's range raises an overflow on this assignment.
            intStyleID = Val(strProductNamex(intDIndex, True))
            If intStyleID = 0 Then
                ' intStyleID is passed as the global-style output, so for a single zone with a
                ' match it carries that style on to the CorrectionFactor call at the end.
                StdStyleNumbers(intDIndex, intStyleID, intStdID1, intStdID2, intStdID3)
                ' A single-zone design uses its global style. The factor is 1 when a needed
                ' zone style is 0 or unmatched (-1).
                If intNoOfZonesx(intDIndex) = 1 Then
                    If intStyleID <= 0 Then
                        DefaultCorrectionFactor = 1
                        Exit Function
                    End If
                ElseIf intStdID1 <= 0 Or intStdID2 <= 0 Then
                    DefaultCorrectionFactor = 1
                    Exit Function
                ElseIf intNoOfZonesx(intDIndex) = 2 Then
                    ' The factor is a volume-weighted average, with percentages divided by 100.
                    ' Example: factors 0.9 and 1.1 at 50 and 50 give (45 + 55) / 100 = 1.0.
                    DefaultCorrectionFactor = ((CorrectionFactor(intStdID1) * MeshZone1x(intDIndex).PctVolFraction) + (CorrectionFactor(intStdID2) * MeshZone2x(intDIndex).PctVolFraction)) / 100
                    Exit Function
                ElseIf intNoOfZonesx(intDIndex) = 3 Then
                    If intStdID3 <= 0 Then
                        DefaultCorrectionFactor = 1
                    Else
                        DefaultCorrectionFactor = ((CorrectionFactor(intStdID1) * MeshZone1x(intDIndex).PctVolFraction) + (CorrectionFactor(intStdID2) * MeshZone2x(intDIndex).PctVolFraction) + (CorrectionFactor(intStdID3) * MeshZone3x(intDIndex).PctVolFraction)) / 100
                    End If
                    Exit Function
                End If
            Else
                ' A non-zero product style is a raw number and is converted to a function-based ID
                ' before the lookup.
                intStyleID = intConvertedID(intStyleID)
            End If
        Else
            intStyleID = intDeviceIDx(intDIndex)
        End If

        ' Also reached by the multi-zone path when there are more than three zones. In that case
        ' intStyleID holds the -1 that StdStyleNumbers leaves as the global style.
        DefaultCorrectionFactor = CorrectionFactor(intStyleID)

    End Function

#End Region

End Class
End Namespace
