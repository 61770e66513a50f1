Option Strict Off
Option Explicit On
Namespace KGTrayCalcDesign
Partial Public Class TrDTray


    Public Function PnlResIn(ByVal Dcm As KGTrayObjects.Downcomer) As KGTrayObjects.wPnlRes
        'provides the Results by Input of Panel Code.  The Result class has that of Res in
        'the dimension coding system.
        With Dcm
            ' Type 1 always gives PanelA and type 6 always gives PanelD. Types 2, 3 and 4
            ' also depend on _panelCount, and any other type, e.g. 5, gives PanelE. For
            ' example, type 2 with 6 panels gives PanelF, and type 4 with 6 panels gives
            ' PanelB.
            Select Case .intType
                Case 1
                    PnlResIn = ResultZone.PanelA
                Case 2
                    Select Case _panelCount
                        Case 2, 4
                            PnlResIn = ResultZone.PanelB
                        Case Else
                            PnlResIn = ResultZone.PanelF
                    End Select
                Case 4
                    If _panelCount = 6 Then
                        PnlResIn = ResultZone.PanelB
                    Else
                        PnlResIn = ResultZone.PanelC
                    End If
                Case 3
                    Select Case _panelCount
                        Case 3
                            PnlResIn = ResultZone.PanelB
                        Case 4
                            PnlResIn = ResultZone.PanelD
                        Case Else
                            PnlResIn = ResultZone.PanelC
                    End Select
                Case 6
                    PnlResIn = ResultZone.PanelD
                Case Else
                    PnlResIn = ResultZone.PanelE
            End Select

        End With

    End Function
    Public Function isCenterDcm() As Boolean


        ' True for 2 panels and for 4 or more. False for 1 and 3 panels and for zero.
        If _panelCount = 2 Or _panelCount > 3 Then isCenterDcm = True Else isCenterDcm = False


    End Function
    Public Sub CalcUFDesignParameters(ByVal SpacingM As Double, ByVal MaxLiqRateM3Hr As Double, ByVal MinLiqRateM3Hr As Double)
        'Provides the parameters for UF designs


        With _rateCalculator
            ' Only the slot height depends on the maximum rate and separator count. The separator
            ' height, deflector height and slot rows depend on spacing alone.
            _separatorSlotHeight = .SeparatorSlotHtMCalc(MaxLiqRateM3Hr, NoOfSeparators)
            _separatorHeight = .SeparatorHtMCalc(SpacingM)
            _deflectorHeight = .DeflectorHtMCalc(SpacingM)
            _slotRows = .intRowsOfSlots(SpacingM)

            ' The minimum liquid rate is shared among the separators, so the clearance is sized
            ' from the per-separator rate. For example, 30 m3/h over 3 separators passes 10 m3/h.
            _dcClearance = .DCClMaxM(MinLiqRateM3Hr / NoOfSeparators, 0.15)
        End With
    End Sub
    '
    '
    Public Property intNominalCapSizeIndex() As Short
        Get

            'Returns the index of the capsize using the rules developed for this program.
            'The index values are 0 for 2 inch, 1 for 3 inch, 2 for 4 inch, and 3 for 6 inch
            With Me
                ' Examples: 2 in gives 0, 3 in gives 1, 4 in gives 2 and 6 in gives 3. The same
                ' 2.5, 3.6 and 4.5 in breakpoints select the defaults in the cap, riser, shroud
                ' ring and slot properties below. A change of cap size therefore shifts every
                ' dimension that is not user-set.
                If .NominalCapSizeIn < 2.5 Then
                    intNominalCapSizeIndex = 0
                Else
                    If .NominalCapSizeIn < 3.6 Then
                        intNominalCapSizeIndex = 1
                    Else
                        If .NominalCapSizeIn < 4.5 Then
                            intNominalCapSizeIndex = 2
                        Else
                            intNominalCapSizeIndex = 3
                        End If
                    End If
                End If
            End With
        End Get
        Set(ByVal Value As Short)
            intNominalCapSizeIndexSet = Value
            ' Writing the index goes through intNominalCapSizeIndexSet and then rebuilds the
            ' geometry. intNominalCapSizeIndexSet alone does not recalculate.
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public WriteOnly Property intNominalCapSizeIndexSet() As Short
        Set(ByVal Value As Short)
            'this sets the nominal cap size in m by index
            Select Case Value

                Case 0
                    If _isLimitedWidth Then
                        CapSize.CoverageValue = 0.05
                    Else
                        CapSize.CoverageValue = 2 * _unitConverter.MtoInCFac
                    End If
                Case 1
                    If _isLimitedWidth Then
                        CapSize.CoverageValue = 0.09
                    Else
                        CapSize.CoverageValue = 3 * _unitConverter.MtoInCFac
                    End If
                Case 2
                    If _isLimitedWidth Then
                        CapSize.CoverageValue = 0.1
                    Else
                        CapSize.CoverageValue = 4 * _unitConverter.MtoInCFac
                    End If
                Case 3
                    If _isLimitedWidth Then
                        CapSize.CoverageValue = 0.15
                    Else
                        CapSize.CoverageValue = 6 * _unitConverter.MtoInCFac
                    End If
            End Select
            ' The user flag is kept only when the index-picked size differs from the
            ' tower-diameter default by more than 0.01 m. Picking the size the default already
            ' gives leaves the cap on defaults, so it keeps following later changes to TwrDiaFt.
            If Math.Abs(CapSize.CoverageValue - DefaultCapSizeM()) > 0.01 Then CapSize.HasCoverage = True Else CapSize.HasCoverage = False
        End Set
    End Property
    Private Function DefaultCapSizeM() As Double
        'provides the default value for cap size, used when not set by the user

        Dim SetValue As Double


        With Me
            ' Below 2.01 ft gives a 2 in cap, below 3.01 ft gives 3 in, below 4.01 ft gives 4 in,
            ' and anything larger gives 6 in. For example, TwrDiaFt 2.5 gives 3 in and exactly
            ' 4.01 gives 6 in. Limited width uses the metric sizes instead.
            If .TwrDiaFt < 2.01 Then
                If _isLimitedWidth Then
                    SetValue = 0.05
                Else
                    SetValue = 2 * _unitConverter.MtoInCFac
                End If
            Else
                If .TwrDiaFt < 3.01 Then
                    If _isLimitedWidth Then
                        SetValue = 0.09
                    Else
                        SetValue = 3 * _unitConverter.MtoInCFac
                    End If
                Else
                    If .TwrDiaFt < 4.01 Then
                        If _isLimitedWidth Then
                            SetValue = 0.1
                        Else
                            SetValue = 4 * _unitConverter.MtoInCFac
                        End If
                    Else
                        If _isLimitedWidth Then
                            SetValue = 0.15
                        Else
                            SetValue = 6 * _unitConverter.MtoInCFac
                        End If
                    End If
                End If
            End If
        End With
        DefaultCapSizeM = SetValue
    End Function
    '
    '
    Public Property NominalCapSizeM() As Double
        Get
            'Returns the nominal cap size in m rounded to the nearest value allowed by the program


            If CapSize.HasCoverage Then
                ' A user-set size wins. Otherwise the size follows the tower diameter on every
                ' read.
                NominalCapSizeM = CapSize.CoverageValue
            Else
                NominalCapSizeM = DefaultCapSizeM()
            End If
        End Get
        Set(ByVal Value As Double)
            'Sets the nominal cap size in m rounded to the nearest value allowed by the program
            CapSize.CoverageValue = Value
            ' Zero or negative drops back to DefaultCapSizeM, and the stored value is then
            ' ignored. This setter does not run TrayGeomCalc.
            If Value > 0 Then CapSize.HasCoverage = True Else CapSize.HasCoverage = False
        End Set
    End Property
    Public ReadOnly Property NominalCapSizeIn() As Double
        Get
            'Returns the nominal cap size in in rounded to the nearest value allowed by the program
            NominalCapSizeIn = NominalCapSizeM / _unitConverter.MtoInCFac

        End Get
    End Property
    Public ReadOnly Property isNominalCapSizeF() As Boolean
        Get
            isNominalCapSizeF = CapSize.HasCoverage
        End Get
    End Property
    '
    '
    Public ReadOnly Property CapIDDefaultIn() As Double
        Get
            'Provides the default value for the cap ID if it is not input by the user
            With Me
                If .NominalCapSizeIn < 2.5 Then
                    ' The smallest size ignores _isLimitedWidth and always gives 1.875 in. For the
                    ' larger limited-width sizes the values are held in metres and converted to
                    ' inches.
                    CapIDDefaultIn = 1.875
                Else
                    If .NominalCapSizeIn < 3.6 Then
                        If _isLimitedWidth Then CapIDDefaultIn = 0.0859 / _unitConverter.MtoInCFac Else CapIDDefaultIn = 2.875

                    Else
                        If .NominalCapSizeIn < 4.5 Then
                            If _isLimitedWidth Then CapIDDefaultIn = 0.0986 / _unitConverter.MtoInCFac Else CapIDDefaultIn = 3.875
                        Else
                            If _isLimitedWidth Then CapIDDefaultIn = 0.151 / _unitConverter.MtoInCFac Else CapIDDefaultIn = 5.875
                        End If
                    End If
                End If
            End With
        End Get
    End Property
    Public ReadOnly Property CapIDIn() As Double
        Get
            CapIDIn = CapIDM / _unitConverter.MtoInCFac
        End Get
    End Property
    '
    Public Property CapIDM() As Double
        Get
            'Provides the value for the cap ID in m
            With Me
                If .isCapIDF Then
                    CapIDM = _pitchOverride.CoverageValue
                Else
                    ' With a user-set OD, ID = OD - 2 * CapThkM. A user-set ID is kept in
                    ' _pitchOverride, not in a cap ID field.
                    If .isCapODF Then CapIDM = _capOD.CoverageValue - 2 * CapThkM Else CapIDM = CapIDDefaultIn * _unitConverter.MtoInCFac
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            'Sets the value for the cap ID in m
            _pitchOverride.CoverageValue = Value
            If Value > 0 Then Me.isCapIDF = True Else Me.isCapIDF = False
        End Set
    End Property

    Public Property CapID() As Double
        'convert to F
        Get
            ' The unsuffixed properties work in display units, which are metres divided by
            ' SmallDimConversionFactor. Their setters convert back to metres and then rebuild the
            ' geometry.
            CapID = Me.CapIDM / _unitConverter.SmallDimConversionFactor
        End Get

        Set(ByVal Value As Double)
            CapIDM = Value * _unitConverter.SmallDimConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property


    '
    '
    Public Property isCapIDF() As Boolean
        Get
            'Provides whether the cap ID is set by the user (True) or determined by the defaults (False)
            isCapIDF = _pitchOverride.HasCoverage
        End Get
        Set(ByVal Value As Boolean)
            'Provides whether the cap ID is set by the user (True) or determined by the defaults (False)
            _pitchOverride.HasCoverage = Value
            ' Only one of cap ID and cap OD can be the user's source, so setting one flag clears
            ' the other. The other dimension is derived through the cap wall, e.g. OD = ID + 2 *
            ' CapThkM.
            If Value Then _capOD.HasCoverage = False

        End Set
    End Property
    '
    '
    Public Property CapODM() As Double
        Get
            'Provides the value for the cap OD in m


            With Me
                If .isCapODF Then
                    CapODM = _capOD.CoverageValue
                Else
                    CapODM = CapIDM + 2 * CapThkM
                End If
            End With
        End Get
        Set(ByVal Value As Double)

            'Sets the value for the cap OD in m
            _capOD.CoverageValue = Value
            If Value > 0 Then Me.isCapODF = True Else Me.isCapODF = False
        End Set
    End Property
    Public Property CapOD() As Double
        'convert to F
        Get
            CapOD = Me.CapODM / _unitConverter.SmallDimConversionFactor
        End Get

        Set(ByVal Value As Double)
            CapODM = Value * _unitConverter.SmallDimConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public ReadOnly Property CapODIn() As Double
        Get
            CapODIn = CapODM / _unitConverter.MtoInCFac
        End Get
    End Property
    '
    Public Property isCapODF() As Boolean
        Get
            'Provides whether the cap OD is set by the user (True) or determined by the defaults (False)
            isCapODF = _capOD.HasCoverage

        End Get
        Set(ByVal Value As Boolean)
            'Provides whether the cap OD is set by the user (True) or determined by the defaults (False)
            _capOD.HasCoverage = Value
            If Value Then _pitchOverride.HasCoverage = False
        End Set
    End Property
    '


    Public ReadOnly Property CapHtIn() As Double
        Get
            'Provides the value for the cap ht in in.

            With Me
                If _capHt.HasCoverage Then
                    CapHtIn = _capHt.CoverageValue / _unitConverter.MtoInCFac
                Else
                    If .NominalCapSizeIn < 2.5 Then
                        ' The smallest size gives 2.25 in whether or not _isLimitedWidth is set.
                        CapHtIn = 2.25
                    Else
                        If .NominalCapSizeIn < 3.6 Then
                            If _isLimitedWidth Then CapHtIn = 0.065 / _unitConverter.MtoInCFac Else CapHtIn = 2.75
                        Else
                            If .NominalCapSizeIn < 4.5 Then
                                If _isLimitedWidth Then CapHtIn = 0.0602 / _unitConverter.MtoInCFac Else CapHtIn = 3.125
                            Else
                                If _isLimitedWidth Then CapHtIn = 0.08 / _unitConverter.MtoInCFac Else CapHtIn = 4
                            End If
                        End If
                    End If
                End If
            End With
        End Get
    End Property
    '
    Public Property CapHtM() As Double
        Get
            CapHtM = CapHtIn * _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            _capHt.CoverageValue = Value
            ' Zero or negative returns to defaults. This setter does not recalculate the geometry;
            ' the CapHt setter does.
            If Value > 0 Then _capHt.HasCoverage = True Else _capHt.HasCoverage = False
        End Set
    End Property
    '
    Public Property CapHt() As Double
        Get
            'Provides the value for the cap ht in F.
            With _capHt
                'only converted on return
                If .HasCoverage Then
                    CapHt = .CoverageValue / _unitConverter.SmallDimConversionFactor
                Else
                    ' The default is held in inches, so it is turned into metres before being
                    ' divided into display units. A user-set value is already in metres.
                    CapHt = Me.CapHtIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            CapHtM = Value * _unitConverter.SmallDimConversionFactor
            TrayGeomCalc(1, False, False)

        End Set
    End Property
    '
    Public ReadOnly Property isCapHtF() As Boolean
        Get
            'Provides whether the cap ht is set by the user (True) or determined by the defaults (False)
            isCapHtF = _capHt.HasCoverage
        End Get
    End Property
    '
    Public ReadOnly Property ShroudRingHtIn() As Double
        Get
            'Provides the value for the cap skirt ring ht in in
            With Me
                If _shroudRingHt.HasCoverage Then
                    ShroudRingHtIn = _shroudRingHt.CoverageValue / _unitConverter.MtoInCFac

                Else
                    If .NominalCapSizeIn < 2.5 Then
                        ShroudRingHtIn = 0.125
                    Else
                        If .NominalCapSizeIn < 4.5 Then
                            ShroudRingHtIn = 0.25
                        Else
                            ' Caps of 4.5 in and over default to no shroud ring.
                            ShroudRingHtIn = 0
                        End If
                    End If
                End If
            End With
        End Get
    End Property
    '
    Public Property ShroudRingHtM() As Double
        Get
            ShroudRingHtM = ShroudRingHtIn * _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            If Value = 0 Then
                _shroudRingHt.HasCoverage = False
            Else
                _shroudRingHt.HasCoverage = True
                ' Zero clears the flag, so caps under 4.5 in get the 0.125 or 0.25 in default
                ' back. Only a negative value stores an explicit zero ring height as user input.
                If Value < 0 Then _shroudRingHt.CoverageValue = 0 Else _shroudRingHt.CoverageValue = Value
            End If
        End Set
    End Property
    '
    Public Property ShroudRingHt() As Double
        Get
            'Provides the value for the cap skirt ring ht in F
            With _shroudRingHt
                If .HasCoverage Then
                    ShroudRingHt = .CoverageValue / _unitConverter.SmallDimConversionFactor
                Else
                    ' The default is converted from inches to metres before display units; a
                    ' user-set value is already in metres.
                    ShroudRingHt = Me.ShroudRingHtIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
                End If
            End With
        End Get
        Set(ByVal Value As Double)

            With _shroudRingHt
                .CoverageValue = Value * _unitConverter.SmallDimConversionFactor
                If Value > 0 Then
                    .HasCoverage = True
                ElseIf Value < 0 Then
                    .HasCoverage = False
                Else
                    ' Zero is the one input that prompts. Yes returns to the size-based default
                    ' and No keeps a user-set ring height of zero. A negative value always returns
                    ' to the default.
                    If MsgBox(TrayCalcResources.StringTable.ReadString(3452), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then .HasCoverage = False Else .HasCoverage = True
                End If
            End With

            TrayGeomCalc(1, False, False)

        End Set
    End Property


    '
    Public ReadOnly Property isShroudRingHtF() As Boolean
        Get
            'Provides whether the skirt ring ht is set by the user (True) or determined by the defaults (False)
            isShroudRingHtF = _shroudRingHt.HasCoverage
        End Get
    End Property
    '
    Public ReadOnly Property RiserODDefaultIn() As Double
        Get
            'Provides the value for the riser OD if it is not input by the user
            With Me
                If .NominalCapSizeIn < 2.5 Then
                    ' The smallest size gives 1.375 in whether or not _isLimitedWidth is set.
                    RiserODDefaultIn = 1.375
                Else
                    If .NominalCapSizeIn < 3.6 Then
                        If _isLimitedWidth Then
                            RiserODDefaultIn = 0.0603 / _unitConverter.MtoInCFac
                        Else
                            RiserODDefaultIn = 2.125
                        End If
                    Else
                        If .NominalCapSizeIn < 4.5 Then
                            If _isLimitedWidth Then RiserODDefaultIn = 0.07 / _unitConverter.MtoInCFac Else RiserODDefaultIn = 2.75
                        Else
                            If _isLimitedWidth Then RiserODDefaultIn = 0.1016 / _unitConverter.MtoInCFac Else RiserODDefaultIn = 4.125
                        End If
                    End If
                End If
            End With
        End Get
    End Property
    '
    Public Property RiserODM() As Double
        Get
            'Provides the value for the riser OD in m
            With Me
                If .isRiserODF Then
                    RiserODM = _riserOD.CoverageValue
                ElseIf .isRiserIDF Then
                    RiserODM = RiserIDM + 2 * RiserThkM
                Else
                    RiserODM = RiserODDefaultIn * _unitConverter.MtoInCFac
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            'Sets the value for the riser OD in m
            _riserOD.CoverageValue = Value
            If Value > 0 Then
                _riserOD.HasCoverage = True
                ' Clearing the ID flag makes the OD the single source, so RiserIDM is then derived
                ' from it. Setting isRiserODF directly does not clear the ID flag; the RiserODM
                ' getter still checks the OD flag first.
                _riserID.HasCoverage = False
            Else
                _riserOD.HasCoverage = False
            End If
        End Set
    End Property
    '
    Public Property RiserOD() As Double
        Get
            'Provides the value for the riser OD in F
            RiserOD = RiserODM / _unitConverter.SmallDimConversionFactor
        End Get

        Set(ByVal Value As Double)
            RiserODM = Value * _unitConverter.SmallDimConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public ReadOnly Property RiserODIn() As Double
        'convert to in
        Get
            RiserODIn = RiserODM / _unitConverter.MtoInCFac

        End Get

    End Property
    '
    Public Property isRiserODF() As Boolean
        Get
            'Provides whether the riser OD is set by the user (True) or determined by the defaults (False)
            isRiserODF = _riserOD.HasCoverage
        End Get
        Set(ByVal Value As Boolean)
            'Provides whether the riser OD is set by the user (True) or determined by the defaults (False)
            _riserOD.HasCoverage = Value
        End Set
    End Property
    '
    Public Property RiserIDM() As Double
        Get
            With Me
                If .isRiserIDF Then
                    RiserIDM = _riserID.CoverageValue
                Else
                    ' ID = OD - 2 * RiserThkM, where the OD may itself be the size-based default.
                    RiserIDM = RiserODM - 2 * RiserThkM
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            _riserID.CoverageValue = Value
            If Value > 0 Then
                _riserID.HasCoverage = True
                ' Clearing the OD flag makes the ID the source, so the RiserODM getter derives OD
                ' = ID + 2 * RiserThkM.
                _riserOD.HasCoverage = False
            Else
                _riserID.HasCoverage = False
            End If
        End Set
    End Property
    Public Property RiserID() As Double
        'convert to F
        Get
            RiserID = Me.RiserIDM / _unitConverter.SmallDimConversionFactor
        End Get

        Set(ByVal Value As Double)
            RiserIDM = Value * _unitConverter.SmallDimConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public ReadOnly Property RiserIDIn() As Double
        'convert to in
        Get
            RiserIDIn = RiserIDM / _unitConverter.MtoInCFac

        End Get

    End Property

    Public Property isRiserIDF() As Boolean
        Get
            'Provides whether the Riser ID is set by the user (True) or determined by the defaults (False)
            isRiserIDF = _riserID.HasCoverage
        End Get
        Set(ByVal Value As Boolean)
            'Provides whether the riser ID is set by the user (True) or determined by the defaults (False)
            _riserID.HasCoverage = Value
        End Set
    End Property
    '
    Public Property NoOfSlots() As Double
        Get
            'Provides the number of slots if it is set by the user.  For Injet 2", it returns 13; for 3", 20; for 4", 26; for 6", 40.
            'The false value is returned when caps other than these Injet values are used. The value is only set by the user since the
            'Default is to use the existing layout
            With Me

                ' Slot counts apply only to valve type 19. Every other type returns 0, even when
                ' the user has set a count.
                If .intValveTypeNum = 19 Then
                    If .isNoOfSlotsF Then
                        NoOfSlots = NoOfSlotsF.CoverageValue
                    Else
                        If .NominalCapSizeIn < 2.5 Then
                            NoOfSlots = 13
                        Else
                            If .NominalCapSizeIn < 3.6 Then
                                NoOfSlots = 20
                            Else
                                If .NominalCapSizeIn < 4.5 Then
                                    NoOfSlots = 26
                                Else
                                    NoOfSlots = 40
                                End If
                            End If
                        End If
                    End If
                Else
                    NoOfSlots = 0
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            NoOfSlotsF.CoverageValue = Value
            ' In this single-line form the second If belongs to the Else. Any value of zero or
            ' below, negatives included, asks the user whether to return to the default slot
            ' count, and a No keeps the value as user-set. The raw value is stored either way.
            If Value > 0 Then NoOfSlotsF.HasCoverage = True Else If MsgBox(TrayCalcResources.StringTable.ReadString(3452), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then NoOfSlotsF.HasCoverage = False Else NoOfSlotsF.HasCoverage = True
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    '
    Public WriteOnly Property NoOfSlotsSet() As Double


        Set(ByVal Value As Double)
            If Value = 0 Then
                NoOfSlotsF.HasCoverage = False
            Else
                NoOfSlotsF.HasCoverage = True
                ' Zero returns to defaults and a negative stores a user-set zero, as in
                ' ShroudRingHtM. Unlike NoOfSlots this neither prompts nor runs TrayGeomCalc, so
                ' the caller has to recalculate the geometry.
                If Value < 0 Then NoOfSlotsF.CoverageValue = 0 Else NoOfSlotsF.CoverageValue = Value
            End If
        End Set
    End Property

    '
    Public ReadOnly Property isNoOfSlotsF() As Boolean
        Get
            'Provides whether the number of slots is set by the user (True) or determined by the defaults (False)
            isNoOfSlotsF = NoOfSlotsF.HasCoverage
        End Get

    End Property
    '
    Public ReadOnly Property SlotHtIn() As Double
        Get
            'Provides the value for the slot ht in in
            With Me
                If _slotHt.HasCoverage Then
                    SlotHtIn = _slotHt.CoverageValue / _unitConverter.MtoInCFac

                Else
                    If .NominalCapSizeIn < 2.5 Then
                        SlotHtIn = 0.75
                    Else
                        If .NominalCapSizeIn < 3.6 Then
                            SlotHtIn = 1
                        Else
                            If .NominalCapSizeIn < 4.5 Then
                                SlotHtIn = 1.25
                            Else
                                SlotHtIn = 1.5
                            End If
                        End If
                    End If
                End If
            End With
        End Get
    End Property
    '
    Public Property SlotHtM() As Double
        Get
            SlotHtM = SlotHtIn * _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            _slotHt.CoverageValue = Value
            ' Zero or negative returns to the size-based default. Geometry is rebuilt only through
            ' SlotHt.
            If Value > 0 Then _slotHt.HasCoverage = True Else _slotHt.HasCoverage = False
        End Set
    End Property
    '
    Public Property SlotHt() As Double
        Get
            'Provides the value for the slot ht in F
            With _slotHt
                'only converted on return
                If .HasCoverage Then
                    SlotHt = .CoverageValue / _unitConverter.SmallDimConversionFactor
                Else
                    SlotHt = Me.SlotHtIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            SlotHtM = Value * _unitConverter.SmallDimConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    '
    Public ReadOnly Property isSlotHtF() As Boolean
        Get
            'Provides whether the slot ht is set by the user (True) or determined by the defaults (False)
            isSlotHtF = _slotHt.HasCoverage
        End Get
    End Property
    '
    Public ReadOnly Property SlotWdtTopIn() As Double
        Get
            'Provides the value for the slot top width in in
            With Me
                If _slotWdtTop.HasCoverage Then
                    SlotWdtTopIn = _slotWdtTop.CoverageValue / _unitConverter.MtoInCFac
                Else
                    If .NominalCapSizeIn < 2.5 Then
                        SlotWdtTopIn = 0.25
                    Else
                        If .NominalCapSizeIn < 4.5 Then
                            ' The middle sizes default to a slot narrower at the top (0.1875 in)
                            ' than at the bottom (0.3125 in). The 2 in and 6 in sizes default to
                            ' 0.25 in at both ends.
                            SlotWdtTopIn = 0.1875
                        Else
                            SlotWdtTopIn = 0.25
                        End If
                    End If
                End If
            End With
        End Get

    End Property
    '
    Public Property SlotWdtTopM() As Double
        Get
            SlotWdtTopM = SlotWdtTopIn * _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' Zero returns to defaults and a negative stores a user-set zero. No prompt and no
            ' geometry recalculation here, unlike SlotWdtTop.
            If Value = 0 Then
                _slotWdtTop.HasCoverage = False
            Else
                _slotWdtTop.HasCoverage = True
                If Value < 0 Then _slotWdtTop.CoverageValue = 0 Else _slotWdtTop.CoverageValue = Value
            End If
        End Set
    End Property
    '
    Public Property SlotWdtTop() As Double
        Get
            'Provides the value for the slot top Width in F
            With _slotWdtTop
                If .HasCoverage Then
                    SlotWdtTop = .CoverageValue / _unitConverter.SmallDimConversionFactor
                Else
                    SlotWdtTop = Me.SlotWdtTopIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
                End If
            End With
        End Get
        Set(ByVal Value As Double)
            _slotWdtTop.CoverageValue = Value * _unitConverter.SmallDimConversionFactor
            If Value > 0 Then
                _slotWdtTop.HasCoverage = True
            Else
                ' Zero or negative asks whether to return to defaults. With No, the scaled input
                ' stays as the user value.
                If MsgBox(TrayCalcResources.StringTable.ReadString(3452), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then _slotWdtTop.HasCoverage = False Else _slotWdtTop.HasCoverage = True
            End If
            TrayGeomCalc(1, False, False)

        End Set
    End Property
    '
    Public ReadOnly Property isSlotWdtTopF() As Boolean
        Get
            'Provides whether the slot top width is set by the user (True) or determined by the defaults (False)
            isSlotWdtTopF = _slotWdtTop.HasCoverage
        End Get
    End Property
    '
    Public ReadOnly Property SlotWdtBtmIn() As Double
        Get
            'Provides the value for the slot bottom width in in
            With Me
                If _slotWdtBtm.HasCoverage Then
                    SlotWdtBtmIn = _slotWdtBtm.CoverageValue / _unitConverter.MtoInCFac
                Else
                    If .NominalCapSizeIn < 2.5 Then
                        SlotWdtBtmIn = 0.25
                    Else
                        If .NominalCapSizeIn < 4.5 Then
                            SlotWdtBtmIn = 0.3125
                        Else
                            SlotWdtBtmIn = 0.25
                        End If
                    End If
                End If
            End With
        End Get

    End Property

End Class
End Namespace
