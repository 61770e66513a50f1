' Exposes the zone capacity points and the per-design settings of clsChev as indexed properties
' over two arrays: `_capacityPoints`, indexed by zone, and `_designs`, indexed by design. Velocity
' and factor values are stored in one internal form. The display-unit getters divide them by a
' `_unitConverter` factor, and the ft/s pairs divide on read and multiply on write by `MtoFtCFac`.
' `intWashingOption`, `PctOpenAreaX` and `PctBaseOpenAreaX` raise `UpdateValues` after writing,
' while their `...Set` counterparts write without raising it. `Copy`, `CopyDesign`,
' `DeleteDesign0` and `DisableRatings` move or reset whole blocks of these fields, and
' `SetDeviceID` must write the washing option before the device ID.
Imports App.Resources

Namespace QualaNex
Partial Public Class clsChev

#Region "READ ONLY PROPERTIES"

    '******EFFICIENCIES******
    Public Property EfficiencyP(ByVal intIndex As Short) As Double
        Get
            ' Reads `Value14` of the zone's capacity point with no unit conversion;
            ' `EfficiencyMax` starts from this same field.
            EfficiencyP = _capacityPoints(intIndex).Value14
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value14 = Value
        End Set
    End Property

    Public Property EfficiencyC(ByVal intIndex As Short) As Double
        Get
            ' `Value15` holds this efficiency; `Copy` duplicates it and `DisableRatings` zeroes it
            ' along with `Value14`.
            EfficiencyC = _capacityPoints(intIndex).Value15
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value15 = Value
        End Set
    End Property
    '****************************************
    Public ReadOnly Property EfficiencyMax(ByVal intIndex As Short) As Double
        Get
            EfficiencyMax = _capacityPoints(intIndex).Value14
            ' `Value15` replaces `Value14` only when it is strictly larger and above zero, so ties
            ' keep `Value14`. For example, 0.92 and 0.95 give 0.95, 0.95 and 0.95 give the first
            ' 0.95, and -1 and 0 give -1.
            If _capacityPoints(intIndex).Value14 < _capacityPoints(intIndex).Value15 And _capacityPoints(intIndex).Value15 > 0 Then
                EfficiencyMax = _capacityPoints(intIndex).Value15
            End If
        End Get
    End Property

    '-------- OUTLET LIQUID LOAD --------
    Public Property OutletLiqLoadM3hM2(ByVal intIndex As Short) As Double
        Get
            ' `Value23` is returned as stored, with no `_unitConverter` factor applied, unlike the
            ' velocity and Cv properties.
            OutletLiqLoadM3hM2 = _capacityPoints(intIndex).Value23
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value23 = Value
        End Set
    End Property
    '******** DIAMETER **************
    Public Property DiamAt100Mic(ByVal intIndex As Short) As Double
        Get
            ' The diameter fields are not in percentile order: 100 maps to `Value19`, 99 to
            ' `Value16`, 99P to `Value17`, 99C to `Value18`, 90 to `Value20`, 50 to `Value21` and
            ' 10 to `Value22`. All are stored and read without conversion.
            DiamAt100Mic = _capacityPoints(intIndex).Value19
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value19 = Value
        End Set
    End Property

    Public Property DiamAt99Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt99Mic = _capacityPoints(intIndex).Value16
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value16 = Value
        End Set
    End Property
    Public Property DiamAt99P(ByVal intIndex As Short) As Double
        Get
            DiamAt99P = _capacityPoints(intIndex).Value17
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value17 = Value
        End Set
    End Property

    Public Property DiamAt99C(ByVal intIndex As Short) As Double
        Get
            DiamAt99C = _capacityPoints(intIndex).Value18
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value18 = Value
        End Set
    End Property

    Public Property DiamAt90Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt90Mic = _capacityPoints(intIndex).Value20
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value20 = Value
        End Set
    End Property

    Public Property DiamAt50Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt50Mic = _capacityPoints(intIndex).Value21
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value21 = Value
        End Set
    End Property

    Public Property DiamAt10Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt10Mic = _capacityPoints(intIndex).Value22
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value22 = Value
        End Set
    End Property

    ' This is velocity in the Chevron system, somewhat like an effective velocity, it is not the face velocity
    ' It is used rather than face velocity for system scale-up and other purposes.
    'Param:
    '  intIndex As Short             'Zone Index
    'Note:
    '  VelocityConversionFactor has no unit.  Developer will have to use this as a multiplication factor for changing unit
    Public ReadOnly Property Velocity(ByVal intIndex As Short) As Double
        Get
            ' Read-only view of `Value11` in the current velocity unit; the only way to write this
            ' field here is through `VelocityFtS`.
            Velocity = _capacityPoints(intIndex).Value11 / _unitConverter.VelocityConversionFactor
        End Get
    End Property
    Public Property VelocityFtS(ByVal intIndex As Short) As Double
        Get
            ' The getter divides and the setter multiplies by the same `MtoFtCFac`, so a written
            ' value reads back unchanged. With factor F, setting 10 stores 10·F and reading gives
            ' 10 again.
            VelocityFtS = _capacityPoints(intIndex).Value11 / _unitConverter.MtoFtCFac
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value11 = Value * _unitConverter.MtoFtCFac
        End Set
    End Property

    ' This is velocity in the Chevron system, somewhat like an effective velocity, it is not the face velocity
    ' It is used rather than face velocity for system scale-up and other purposes.
    'Param:
    '  intIndex As Short             'Zone Index
    'Note:
    '  VelocityConversionFactor has no unit.  Developer will have to use this as a multiplication factor for changing unit
    Public ReadOnly Property VelocityCr(ByVal intIndex As Short) As Double
        Get
            ' Same scheme as `Velocity`, but on `Value12`, which `VelocityCrFtS` writes.
            VelocityCr = _capacityPoints(intIndex).Value12 / _unitConverter.VelocityConversionFactor
        End Get
    End Property

    Public Property VelocityCrFtS(ByVal intIndex As Short) As Double
        Get
            ' Round-trips through `MtoFtCFac` exactly like `VelocityFtS`, so the stored `Value12`
            ' is the ft/s value times that factor.
            VelocityCrFtS = _capacityPoints(intIndex).Value12 / _unitConverter.MtoFtCFac
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value12 = Value * _unitConverter.MtoFtCFac
        End Set
    End Property
#End Region

#Region "READ WRITE PROPERTIES"
    '   Param:
    '       intIndex As Short             'Zone Index
    '   Note:
    '       CFactor is modified to be the HF factor.

    Public ReadOnly Property Cv(ByVal intIndex As Short) As Double
        Get
            ' `Cv` uses `CFactorConversionFactor` for display, while `CvFtS` reads and writes the
            ' same `Value05` through `MtoFtCFac`. The two getters therefore differ whenever those
            ' factors differ.
            Cv = _capacityPoints(intIndex).Value05 / _unitConverter.CFactorConversionFactor
        End Get
    End Property

    Public Property CvFtS(ByVal intIndex As Short) As Double
        Get
            ' Setting 2 stores 2·`MtoFtCFac` in `Value05`, and reading divides it back to 2.
            CvFtS = _capacityPoints(intIndex).Value05 / _unitConverter.MtoFtCFac
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value05 = Value * _unitConverter.MtoFtCFac
        End Set
    End Property

    '   Param:
    '       intIndex As Short             'Zone Index
    '   Note:
    '       CFactor is modified to be the HF factor.
    Public ReadOnly Property CvMax(ByVal intIndex As Short) As Double
        Get
            ' Display view of `Value06` using `CFactorConversionFactor`; its writable pair is
            ' `CvMaxFtS`.
            CvMax = _capacityPoints(intIndex).Value06 / _unitConverter.CFactorConversionFactor
        End Get
    End Property

    Public Property CvMaxFtS(ByVal intIndex As Short) As Double
        Get
            ' Uses the same `MtoFtCFac` round trip as `CvFtS`, applied to `Value06`.
            CvMaxFtS = _capacityPoints(intIndex).Value06 / _unitConverter.MtoFtCFac
        End Get
        Set(Value As Double)
            _capacityPoints(intIndex).Value06 = Value * _unitConverter.MtoFtCFac
        End Set
    End Property
#End Region

#Region "READ/WRITE between Interface and the object for Design properties"
    Public Property intWashingOption(ByVal intDIndex As Short) As Short
        Get
            ' The stored option is reported only when category `intCategoryIDx(intDIndex, 0)` is
            ' 5; any other category reads as 0. The setter stores unconditionally, so writing 2
            ' for a category-3 design still reads back as 0.
            If intCategoryIDx(intDIndex, 0) = 5 Then
                intWashingOption = _designs(intDIndex).WashingOption
            Else
                intWashingOption = 0
            End If

        End Get
        Set(Value As Short)
            _designs(intDIndex).WashingOption = Value
            ' Notifies listeners after the store; `intWashingOptionSet` writes the same field
            ' without this event.
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public WriteOnly Property intWashingOptionSet(ByVal intDIndex As Short) As Short
        Set(value As Short)
           ' Silent write with no `UpdateValues`; `SetDeviceID` uses it so the option is in place
           ' before the device ID is assigned.
           _designs(intDIndex).WashingOption = value
        End Set
    End Property
#End Region

#Region "READONLY Properties Retrieval Name, St"
    Public ReadOnly Property strStyle(ByVal intDevID As Short) As String
        Get
            ' Three ranges: zero or negative gives an empty string, 1 to 99 gives packed string
            ' 4796, and 100 or more gives packed string 4799. For example, ID 150 takes the last
            ' branch.
            If intDevID <= 0 Then
                strStyle = ""
            ElseIf intDevID < 100 Then
                strStyle = StringResources.ReadPackedString(4796)
            Else
                strStyle = StringResources.ReadPackedString(4799)
            End If
        End Get
    End Property
#End Region

#Region "OTHER MDI FUNCTION that need to be deleted or moved to clsEquilibrium"
    Public Function DPFromInWToCurrentUnits(ByVal DPInW As Double) As Double
        ' Multiplies by `mmHgtoInWCFac`, then divides by `AbsPDropConversionFactor`. With those
        ' factors a and b, an input of 2 returns 2·a/b.
        DPFromInWToCurrentUnits = DPInW * _unitConverter.mmHgtoInWCFac / _unitConverter.AbsPDropConversionFactor
    End Function
#End Region


#Region "GENERAL FUNCTION"
    Public Sub Copy(iFrom As Short, _
                    StartZone As Short, _
                    EndZone As Short)

        Dim iTo As Short

        ' The zone range is inclusive, and nothing happens when `StartZone` exceeds `EndZone`.
        ' Only `Value01`, `Value03` to `Value15` and `IsEnabled` are copied, so `Value02` and the
        ' diameter and outlet-load fields `Value16` to `Value23` keep each target's own values.
        For iTo = StartZone To EndZone
            _capacityPoints(iTo).Value05 = _capacityPoints(iFrom).Value05
            _capacityPoints(iTo).Value06 = _capacityPoints(iFrom).Value06
            _capacityPoints(iTo).Value08 = _capacityPoints(iFrom).Value08
            _capacityPoints(iTo).Value07 = _capacityPoints(iFrom).Value07
            _capacityPoints(iTo).Value09 = _capacityPoints(iFrom).Value09
            _capacityPoints(iTo).Value10 = _capacityPoints(iFrom).Value10
            _capacityPoints(iTo).Value13 = _capacityPoints(iFrom).Value13
            _capacityPoints(iTo).Value14 = _capacityPoints(iFrom).Value14
            _capacityPoints(iTo).Value15 = _capacityPoints(iFrom).Value15
            _capacityPoints(iTo).Value01 = _capacityPoints(iFrom).Value01
            _capacityPoints(iTo).IsEnabled = _capacityPoints(iFrom).IsEnabled
            _capacityPoints(iTo).Value03 = _capacityPoints(iFrom).Value03
            _capacityPoints(iTo).Value04 = _capacityPoints(iFrom).Value04
            _capacityPoints(iTo).Value11 = _capacityPoints(iFrom).Value11
            _capacityPoints(iTo).Value12 = _capacityPoints(iFrom).Value12

        Next

    End Sub

    Public Sub CopyDesign(ByVal intFrom As Short, ByVal intTo As Short)
        Dim i As Short

        ' Most fields are read through the public getters rather than raw `_designs` fields, so
        ' their rules apply to the copy. `WashingOption` becomes 0 unless the source category is
        ' 5. `PctOpenAreaX` receives the base or alt area whenever the source selects by
        ' application.
        With _designs(intTo)
            .DeviceID = intDeviceID(intFrom, 0)
            .BaseDeviceID = _designs(intFrom).BaseDeviceID
            .intMPBaseDeviceID = intMPBaseDeviceID(intFrom)
            .intMPAltDeviceID = intMPAltDeviceID(intFrom)
            .intMPPreseparatorDeviceID = intMPPreseparatorDeviceID(intFrom)
            .intMPCoalescerDeviceID = intMPCoalescerDeviceID(intFrom)
            .isSigmaModel = isSigmaModel(intFrom)
            .WashingOption = intWashingOption(intFrom)
            .DesignName = strDesignName(intFrom)
            .DemisterPlus = isDemisterPlusX(intFrom, 0)
            .DemisterPlusBase = _designs(intFrom).DemisterPlusBase
            .DemisterPlusAlt = _designs(intFrom).DemisterPlusAlt
            .PctOpenAreaX = PctOpenAreaX(intFrom, 0)
            .PctBaseOpenAreaX = PctBaseOpenAreaX(intFrom)
            .PctAltOpenArea = PctAltOpenAreaX(intFrom)
            .MeshThickness = _designs(intFrom).MeshThickness
            .meshThicknessBase = _designs(intFrom).meshThicknessBase
            .meshThicknessAlt = _designs(intFrom).meshThicknessAlt
            .MeshThicknessSet = _designs(intFrom).MeshThicknessSet
            .hasMeshThicknessBase = _designs(intFrom).hasMeshThicknessBase
            .hasMeshThicknessAlt = _designs(intFrom).hasMeshThicknessAlt
            .MaterialIDx = intMaterialIDx(intFrom)
            .ServiceIDx = intServiceIDx(intFrom)
            .ApplicationIDx = intApplicationIDx(intFrom)
            .ApplicationOptionID = intApplicationOptionID(intFrom)
            .FlowHorizontal = isFlowHorizontalX(intFrom)
            .SelectionByApplication = isSelectionByApplication(intFrom)
            .isVesselDiaDPVF = isVesselDiaDPVF(intFrom)
            .VesselDiaDPVM = VesselDiaDPVM(intFrom)
            .meshThicknessPreseparator = MeshThicknessPreseparatorM(intFrom)
            .meshThicknessCoalescer = MeshThicknessCoalescerM(intFrom)
            .minLiqHtAboveTL = MinLiqHtAboveTLM(intFrom)
            .vanePackThickness = VanePackThicknessM(intFrom)
            .preseparatorSet = isPreseparator(intFrom)
            ' `coalescerNotSet` and `meshNotOnVanePack` are stored negated, so a source where
            ' `isCoalescer` is True yields `coalescerNotSet` = False.
            .coalescerNotSet = Not isCoalescer(intFrom)
            .meshNotOnVanePack = Not isMeshMountedOnVanePack(intFrom)
            .twoStageSeparatorSet = is2StageSeparator(intFrom)

            ' Ten slots, 0 to 9, of gas velocity and note lines are copied, so both arrays on each
            ' design must hold at least ten entries.
            For i = 0 To 9
                .GVelocMSx(i) = GVelocMSx(intFrom, i)
                .NoteLines(i) = DesignNoteLine(intFrom, i)
            Next

        End With

    End Sub

    Public Sub DeleteDesign0()
        Dim i As Short
        ' Resets only design slot 0. It sets `isSigmaModel` to True and the name to packed string
        ' 4802. Fields it does not list, such as material, service, application and the mesh
        ' flags, keep their previous values.
        With _designs(0)
            .DeviceID = 0
            .BaseDeviceID = 0
            .intMPBaseDeviceID = 0
            .intMPAltDeviceID = 0
            .intMPPreseparatorDeviceID = 0
            .intMPCoalescerDeviceID = 0
            .isSigmaModel = True
            .WashingOption = 0
            .DesignName = StringResources.ReadPackedString(4802)
            .PctOpenAreaX = 0.0#
            .PctBaseOpenAreaX = 0.0#
            .PctAltOpenArea = 0.0#
            .MeshThickness = 0.0#
            .meshThicknessBase = 0.0#
            .meshThicknessAlt = 0.0#
            .MaxAllowablePctFloodCorrected = 0.0#
            .SelectionByApplication = False
            For i = 0 To 9
                .GVelocMSx(i) = 0.0#
                .NoteLines(i) = ""
            Next
        End With
    End Sub

    Public Sub DisableRatings(ByRef StartZone As Short, ByVal EndZone As Short)
        Dim iind As Short

        ' Zeroes the same field set that `Copy` duplicates and clears `IsEnabled`. The loop uses
        ' its own counter, so the `ByRef` `StartZone` is not changed for the caller.
        For iind = StartZone To EndZone
            With _capacityPoints(iind)
                .Value05 = 0.0#
                .Value06 = 0.0#
                .Value08 = 0.0#
                .Value07 = 0.0#
                .Value09 = 0.0#
                .Value10 = 0.0#
                .Value13 = 0.0#
                .Value14 = 0.0#
                .Value15 = 0.0#
                .Value01 = 0.0#
                .IsEnabled = False
                .Value03 = 0.0#
                .Value04 = 0.0#
                .Value11 = 0.0#
                .Value12 = 0.0#

            End With
        Next
    End Sub
    ''' <summary>
    ''' Stores the washing option as `intWashingOption` + 1 through the silent setter, so passing 0
    ''' stores 1 and no `UpdateValues` is raised for that write.
    ''' </summary>
    Public Sub SetDeviceID(intDIndex As Short, intStyleID As Short, intWashingOption As Short)
        'WashingOptionSet must come first to set the intWashingIndex. Otherwise 'DeviceIDSet' Function makes the intWashinIndex invalid.
        Me.intWashingOptionSet(intDIndex) = intWashingOption + 1
        Me.intDeviceID(intDIndex, 0) = intStyleID
    End Sub
#End Region

#Region "GVelocity"
    Public Property GVelocMSx(ByVal intDIndex As Short, ByVal intVIndex As Short) As Double
        Get
            ' Raw per-design, per-slot velocity with no unit factor and no event; `CopyDesign` and
            ' `DeleteDesign0` move or clear slots 0 to 9 of this array.
            GVelocMSx = _designs(intDIndex).GVelocMSx(intVIndex)
        End Get
        Set(Value As Double)
            _designs(intDIndex).GVelocMSx(intVIndex) = Value
        End Set

    End Property

    Public Property GVelocx(ByVal intDIndex As Short, ByVal intVIndex As Short) As Double
        Get
            ' Divides the stored value by `VelocityConversionFactor`, and the setter multiplies by
            ' it. Setting 5 stores 5·factor and reading returns 5.
            GVelocx = GVelocMSx(intDIndex, intVIndex) / _unitConverter.VelocityConversionFactor
        End Get
        Set(Value As Double)
            _designs(intDIndex).GVelocMSx(intVIndex) = Value * _unitConverter.VelocityConversionFactor
        End Set
    End Property

#End Region

#Region "PERCENT OPEN AREA "
    ' To return the open area percent
    'Param:
    '   intDIndex as Short      'Design Index
    '   intCode as Short        'Percent code
    '       = 2 for BaseOpenArea
    '       = 3 for AltOpenArea
    Public Property PctOpenAreaX(ByVal intDIndex As Short, _
                            Optional ByVal intCode As Short = 0) As Double
        Get
            ' Code 3 returns the alt area and code 2 the base area. Any other code resolves by
            ' mode: when selection by application is on, application option 3 picks alt and
            ' everything else picks base; otherwise the design's stored value is returned. With
            ' code 0, selection on and option 1, the base area is returned.
            Select Case intCode
                Case 3
                    PctOpenAreaX = PctAltOpenAreaX(intDIndex)
                Case 2
                    PctOpenAreaX = PctBaseOpenAreaX(intDIndex)
                Case Else
                    If isSelectionByApplication(intDIndex) Then
                        If intApplicationOptionID(intDIndex) = 3 Then
                            PctOpenAreaX = PctAltOpenAreaX(intDIndex)
                        Else
                            PctOpenAreaX = PctBaseOpenAreaX(intDIndex)
                        End If
                    Else
                        PctOpenAreaX = _designs(intDIndex).PctOpenAreaX
                    End If

            End Select

        End Get
        Set(Value As Double)
            ' The setter ignores `intCode` and always writes the stored field, which the getter
            ' returns only when selection by application is off.
            _designs(intDIndex).PctOpenAreaX = Value

            RaiseEvent UpdateValues()
        End Set

    End Property

    Public WriteOnly Property PctOpenAreaSet(ByVal intDIndex As Short) As Double
        Set(Value As Double)
            ' Same store as the `PctOpenAreaX` setter, but without raising `UpdateValues`.
            _designs(intDIndex).PctOpenAreaX = Value
        End Set

    End Property
    Public Property PctBaseOpenAreaX(ByVal intDIndex As Short) As Double
        Get
            ' Read directly by the getter and also returned by `PctOpenAreaX` for code 2 and for
            ' application-driven selections that are not option 3.
            PctBaseOpenAreaX = _designs(intDIndex).PctBaseOpenAreaX
        End Get
        Set(value As Double)
            _designs(intDIndex).PctBaseOpenAreaX = value
            ' Listeners are notified because `PctOpenAreaX` may resolve to this value.
            RaiseEvent UpdateValues()
        End Set
    End Property

    Public WriteOnly Property PctBaseAreaSet(ByVal intDIndex As Short) As Double


        Set(value As Double)
            ' Silent counterpart of the `PctBaseOpenAreaX` setter; no `UpdateValues` is raised.
            _designs(intDIndex).PctBaseOpenAreaX = value
        End Set
    End Property

#End Region

End Class
End Namespace
