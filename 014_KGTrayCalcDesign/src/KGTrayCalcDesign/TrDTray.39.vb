' Holds the tray geometry inputs (bottom slot width, skirt clearance, riser height and thickness,
' cap thickness, slot area, notch weir height and angle) and a set of tray-wide checks and
' aggregates. Most inputs come as a trio: a display-unit property, a metre (or square metre)
' property and an inch property, backed by a state object whose HasCoverage flag marks a user
' override and whose CoverageValue holds it in metres. Getters return the override when the flag
' is set, and otherwise a default picked from NominalCapSizeIn, _isLimitedWidth or TrayThkM.
' Display-unit setters convert through the conversion factors, store through the metre property,
' then call TrayGeomCalc(1, False, False) to recompute, while the write-only "Set" properties only
' store. The remaining members validate cap geometry, test panel inputs, iterate a downcomer
' bottom width, and take minima or maxima across panels.
Option Strict Off
Option Explicit On

Imports System.Math
Imports BelmeRo.TrayUnitFlowCalc

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Getter always derives from SlotWdtBtmIn and does not read slotWdtBtmState. Setter rules:
    ''' zero clears the override, a negative value keeps the override flag set but stores 0, and a
    ''' positive value is stored as given.
    ''' </summary>
    Public Property SlotWdtBtmM() As Double
        '*** dependent variable
        Get
            SlotWdtBtmM = SlotWdtBtmIn * MtoInCFac
        End Get
        Set(ByVal Value As Double)
            If Value = 0.0 Then
                slotWdtBtmState.HasCoverage = False
            Else
                slotWdtBtmState.HasCoverage = True
                If Value < 0.0 Then
                    slotWdtBtmState.CoverageValue = 0.0
                Else
                    slotWdtBtmState.CoverageValue = Value
                End If
            End If
        End Set
    End Property

    Public Property SlotWdtBtm() As Double 'ft
        '*** dependent variable
        Get
            ' The override is held in metres, so dividing by SmallDimConversionFactor (metres per
            ' display unit) gives the display value; without an override the inch value is first
            ' taken to metres with MtoInCFac.
            If slotWdtBtmState.HasCoverage Then
                SlotWdtBtm = slotWdtBtmState.CoverageValue / SmallDimConversionFactor
            Else
                SlotWdtBtm = SlotWdtBtmIn * MtoInCFac / SmallDimConversionFactor
            End If

        End Get
        Set(ByVal Value As Double)

            ' The value is stored before the flag is decided, so a declined prompt leaves the zero
            ' or negative value in place as the override.
            slotWdtBtmState.CoverageValue = Value * SmallDimConversionFactor

            If Value > 0.0 Then
                slotWdtBtmState.HasCoverage = True
            Else
                ' A zero or negative entry asks the user a yes/no question: Yes drops the override
                ' so the computed width applies again, No keeps the override flag set.
                If (MsgBox(TrayCalcResources.StringTable.ReadString(3452), MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                    slotWdtBtmState.HasCoverage = False
                Else
                    slotWdtBtmState.HasCoverage = True
                End If
            End If

            ' Recalculates the tray after every assignment, including one the user declined at the
            ' prompt.
            Call TrayGeomCalc(1, False, False)

        End Set
    End Property
    Public ReadOnly Property isSlotWdtBtmF As Boolean
        Get
            isSlotWdtBtmF = slotWdtBtmState.HasCoverage
        End Get
    End Property

    ''' <summary>
    ''' Defaults are in inches, except the limited-width ones, which are written in metres and
    ''' divided by MtoInCFac. The cap-size test comes first, so caps under 2.5 in get 0.25 in
    ''' whether or not the width is limited. Example: a 4.0 in cap that is not limited gets 0.5 in,
    ''' and the same cap with limited width gets 0.0158 m converted to inches.
    ''' </summary>
    Public ReadOnly Property SkirtClearanceIn() As Double
        '----------------------------------------
        'Description:   Skirt clearance is the distance from bottom of dcm to first bubble or slot
        '----------------------------------------

        Get
            If skirtClearanceState.HasCoverage Then
                SkirtClearanceIn = skirtClearanceState.CoverageValue / MtoInCFac
            Else
                If NominalCapSizeIn < 2.5 Then
                    SkirtClearanceIn = 0.25
                ElseIf _isLimitedWidth Then
                    If NominalCapSizeIn < 3.6 Then
                        SkirtClearanceIn = 0.005 / MtoInCFac
                    ElseIf NominalCapSizeIn < 4.5 Then
                        SkirtClearanceIn = 0.0158 / MtoInCFac
                    Else
                        SkirtClearanceIn = 0.025 / MtoInCFac
                    End If
                Else
                    SkirtClearanceIn = 0.5
                End If
            End If
        End Get

    End Property

    Public Property SkirtClearanceM() As Double
        Get
            SkirtClearanceM = SkirtClearanceIn * MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' The value is stored even when it is zero or negative. The flag is then cleared, so
            ' getters fall back to the defaults in SkirtClearanceIn.
            skirtClearanceState.CoverageValue = Value
            If Value > 0.0 Then
                skirtClearanceState.HasCoverage = True
            Else
                skirtClearanceState.HasCoverage = False
            End If
        End Set
    End Property

    Public Property SkirtClearance() As Double

        Get
            If skirtClearanceState.HasCoverage Then
                SkirtClearance = skirtClearanceState.CoverageValue / SmallDimConversionFactor
            Else
                SkirtClearance = SkirtClearanceIn * MtoInCFac / SmallDimConversionFactor
            End If
        End Get
        Set(ByVal Value As Double)
            ' Routing through SkirtClearanceM applies its positive-only override rule before the
            ' tray is recalculated.
            SkirtClearanceM = Value * SmallDimConversionFactor

            TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public ReadOnly Property isSkirtClearanceF As Boolean
        Get
            isSkirtClearanceF = skirtClearanceState.HasCoverage
        End Get
    End Property

    ''' <summary>
    ''' Default riser height comes in bands of nominal cap size: below 2.5 in gives 2.0 in, below
    ''' 3.6 in gives 2.5 in, below 4.5 in gives 2.75 in, and otherwise 3.25 in. Inside each band
    ''' from 2.5 in upward, limited width swaps in a metre value converted to inches. Example: a 4.0
    ''' in cap gives 2.75 in, or 0.051 m expressed in inches when _isLimitedWidth is set.
    ''' </summary>
    Public ReadOnly Property RiserHtIn() As Double
        Get
            If riserHtState.HasCoverage Then
                RiserHtIn = riserHtState.CoverageValue / MtoInCFac
            Else
                If NominalCapSizeIn < 2.5 Then
                    RiserHtIn = 2.0
                ElseIf NominalCapSizeIn < 3.6 'approx 3.5"
                    If _isLimitedWidth Then
                        RiserHtIn = 0.045 / MtoInCFac
                    Else
                        RiserHtIn = 2.5
                    End If

                ElseIf NominalCapSizeIn < 4.5 Then
                    If _isLimitedWidth Then
                        RiserHtIn = 0.051 / MtoInCFac
                    Else
                        RiserHtIn = 2.75
                    End If
                Else
                    If _isLimitedWidth Then
                        RiserHtIn = 0.075 / MtoInCFac
                    Else
                        RiserHtIn = 3.25
                    End If
                End If
            End If

        End Get
    End Property

    Public Property RiserHt() As Double
        Get
            If riserHtState.HasCoverage Then
                RiserHt = riserHtState.CoverageValue / SmallDimConversionFactor
            Else
                RiserHt = RiserHtIn * MtoInCFac / SmallDimConversionFactor
            End If
        End Get
        Set(ByVal Value As Double)
            ' The metre setter decides whether the override flag is set; the recalculation then
            ' picks up the new height.
            RiserHtM = Value * SmallDimConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public Property RiserHtM() As Double

        Get
            RiserHtM = RiserHtIn * MtoInCFac
        End Get
        Set(ByVal Value As Double)

            ' A zero or negative height is kept in CoverageValue but clears the flag, so RiserHtIn
            ' returns its size-based default.
            riserHtState.CoverageValue = Value
            If Value > 0.0 Then
                riserHtState.HasCoverage = True
            Else
                riserHtState.HasCoverage = False
            End If

        End Set
    End Property
    Public ReadOnly Property isRiserHtF() As Boolean
        Get
            isRiserHtF = riserHtState.HasCoverage
        End Get

    End Property

    Public Property RiserThk() As Double
        Get
            ' RiserThk and RiserThkIn both derive from RiserThkM, so override, limited-width and
            ' tray-thickness defaults apply the same way in every unit.
            RiserThk = RiserThkM / SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            RiserThkM = Value * SmallDimConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public ReadOnly Property RiserThkIn() As Double
        Get

            RiserThkIn = RiserThkM / MtoInCFac

        End Get

    End Property
    Public Property RiserThkM() As Double

        Get
            ' Order of precedence is override, then the fixed limited-width thickness in metres,
            ' then the tray plate thickness TrayThkM.
            If riserThkState.HasCoverage Then
                RiserThkM = riserThkState.CoverageValue
            ElseIf _isLimitedWidth Then
                RiserThkM = 0.0015 'm = 15gauge; actual should be 14gauge (pipe)
            Else
                RiserThkM = TrayThkM
            End If

        End Get
        Set(ByVal Value As Double)

            ' As with the other inputs, a nonpositive value is stored but marks the thickness as
            ' not user-set.
            riserThkState.CoverageValue = Value
            If Value > 0.0 Then
                riserThkState.HasCoverage = True
            Else
                riserThkState.HasCoverage = False
            End If

        End Set
    End Property
    Public ReadOnly Property isRiserThkF() As Boolean
        Get
            isRiserThkF = riserThkState.HasCoverage
        End Get
    End Property

    '--------------------------------------------------------------------
    Public ReadOnly Property CapThkIn() As Double

        Get
            CapThkIn = CapThkM / MtoInCFac
        End Get

    End Property

    Public Property CapThkM() As Double 'm
        Get
            ' Same precedence as RiserThkM: override, then the limited-width value, then TrayThkM.
            If capThkState.HasCoverage Then
                CapThkM = capThkState.CoverageValue
            ElseIf _isLimitedWidth Then
                CapThkM = 0.0015 'm = 15gauge; actual should be 14gauge (pipe)
            Else
                CapThkM = TrayThkM
            End If
        End Get
        Set(ByVal Value As Double)
            capThkState.CoverageValue = Value

            If Value > 0.0 Then
                capThkState.HasCoverage = True
            Else
                capThkState.HasCoverage = False
            End If
        End Set
    End Property
    Public Property CapThk() As Double
        Get
            CapThk = CapThkM / SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Converts from display units to metres; CapThkM then decides whether this counts as
            ' an override before the tray is recalculated.
            CapThkM = Value * SmallDimConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public ReadOnly Property isCapThkF() As Boolean
        Get
            isCapThkF = capThkState.HasCoverage
        End Get
    End Property


    ''' <summary>
    ''' With no slots the area is 0, even if an override is set. Otherwise each slot is treated as a
    ''' trapezoid with mean width (top + bottom)/2. Example: 10 slots with top 0.01 m, bottom 0.006
    ''' m and height 0.03 m give 10 × 0.016 × 0.03 / 2 = 0.0024 m².
    ''' </summary>
    Public Property SlotAreaM2() As Double
        '----------------------------------------
        'Description:   Total area of slots
        '   Used Newly found slot width (SlotWdthM) for averaging slot wdth top and bottom
        '---------------------------------------
        'update/modified public property set/get through API
        Get

            If NoOfSlots > 0 Then

                If slotAreaState.HasCoverage Then
                    'test for set of slot area by user
                    SlotAreaM2 = slotAreaState.CoverageValue
                Else
                    'calculated, may be same as dc value for bck compatibility?
                    SlotAreaM2 = NoOfSlots * (SlotWdtTopM + SlotWdtBtmM) * SlotHtM / 2
                End If
            Else : SlotAreaM2 = 0.0
            End If

        End Get
        Set(ByVal Value As Double)

            ' The entered area is stored before the test, so a zero or negative entry leaves that
            ' value behind while the getter switches to the computed trapezoid area.
            slotAreaState.CoverageValue = Value

            ' test for entered value exists 
            If Value > 0.0 Then
                slotAreaState.HasCoverage = True
            Else
                slotAreaState.HasCoverage = False
            End If

        End Set
    End Property


    Public Property SlotArea() As Double
        Get
            ' AreaConversionFactor is square metres per display area unit, and the setter
            ' multiplies by the same factor.
            SlotArea = SlotAreaM2 / AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            SlotAreaM2 = Value * AreaConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public ReadOnly Property isSlotAreaF() As Boolean
        Get
            isSlotAreaF = slotAreaState.HasCoverage
        End Get
    End Property

    '------------------------------------------------------------------------------------------------
#Region " Accessor "
    Public ReadOnly Property isKittelTray() As Boolean
        Get
            ' Relies on the enum ordering: every value from ttKittelLiftingBallCap through
            ' ttKittelDisk4 inclusive counts.
            If intValveTypeNum >= eTrayComType.ttKittelLiftingBallCap And intValveTypeNum <= eTrayComType.ttKittelDisk4 Then
                isKittelTray = True
            Else
                isKittelTray = False
            End If

        End Get
    End Property
    Public Property isTopWidthFlat() As Boolean
        ' Set and get flag for flat bubble cap riser tops.
        Get
            isTopWidthFlat = blnTopWidthFlat
        End Get
        Set(ByVal Value As Boolean)
            blnTopWidthFlat = Value
        End Set
    End Property
    Public Property isSFSellavikMethod() As Boolean
        Get
            isSFSellavikMethod = blnSFSellavikMethod
        End Get
        Set(ByVal Value As Boolean)
            blnSFSellavikMethod = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Stores the flag without calling TrayGeomCalc, for loading a value without a recalculation;
    ''' the isNewUnitCount setter recalculates.
    ''' </summary>
    Public WriteOnly Property isNewUnitCountSet() As Boolean
        Set(ByVal Value As Boolean)
            blnNewUnitCount = Value

        End Set
    End Property
    Public Property isNewUnitCount() As Boolean
        '*************************************************************************
        'Description:   API for setting pitch of valve unit layout.
        '               Default for new style valve unit design is true
        '*************************************************************************
        Get
            ' Dual flow trays, and sieve-jet-factor trays whose valve type is not 24, report False
            ' whatever flag is stored, so setting the flag has no visible effect for them.
            If isDualflowTray Then
                Return False
            ElseIf _applySieveJetFactor And intValveTypeNum <> 24 Then
                ' not used for dual flow tray
                ' Return false if standard tray density is used for certain valve units.
                Return False
            Else
                Return blnNewUnitCount
            End If
        End Get
        Set(ByVal Value As Boolean)
            blnNewUnitCount = Value
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public Property isSquarePitch() As Boolean
        '------------------------------------------------------------
        'Description:   API for setting pitch of valve unit layout.
        '------------------------------------------------------------
        Get
            isSquarePitch = blnSquarePitch
        End Get
        Set(ByVal Value As Boolean)
            ' Changing the pitch layout changes the pitch area used in ValidateGeometry and the
            ' layout, hence the recalculation.
            blnSquarePitch = Value
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    ''' <summary>
    ''' Stores the pitch flag without recalculating the tray.
    ''' </summary>
    Public WriteOnly Property isSquarePitchSet() As Boolean
        Set(ByVal Value As Boolean)
            blnSquarePitch = Value
        End Set
    End Property

    Private ReadOnly Property HasBiFraction() As Boolean
        '----------------------------------------
        'Description:   If true => valve type is atmospheric dcm
        '----------------------------------------

        Get
            ' True only when the valve type is ttFlexitray.
            HasBiFraction = False
            If intValveTypeNum = eTrayComType.ttFlexitray Then
                HasBiFraction = True
            End If
        End Get
    End Property
    ''' <summary>
    ''' Works in inches and square inches. RiserPlateA is the cap bore area minus the riser outside
    ''' area, so it is positive only when CapIDIn exceeds RiserODIn. The bubbling area is the pitch
    ''' cell minus the cap footprint. The cap outlet area is a cylinder wall: π × (riser OD − riser
    ''' thickness) × (skirt clearance + cap height − cap thickness − riser height). Each failing
    ''' test sets False and overwrites message, so when several fail the caller sees the last one;
    ''' when all pass, message is untouched.
    ''' </summary>
    Private Function ValidateGeometry(ByRef message As String) As Boolean
        '------------------------------------------------
        ' Calculate the bubbling area and verify that it
        ' is positive.  Return false and provide explanation
        ' if negative.
        '------------------------------------------------

        ValidateGeometry = True
        Dim NetA, GrossA, dsnA, RiserOpenA, RiserPlateA, ArBubblArea As Double
        'using design spreadsheet for free bubble area
        NetA = NetAreaFrac(FirstPanel2, False) * 144.0
        'Find open area of riser
        GrossA = Pi * RiserODIn ^ 2 / 4
        'find central opening in cap
        RiserOpenA = Pi * CapIDIn ^ 2 / 4
        'Find design area
        dsnA = Pi * CapODIn ^ 2 / 4
        RiserPlateA = RiserOpenA - GrossA
        ' figure pitch area
        If isSquarePitch Then
            ' Square pitch uses the full base × row cell. Triangular pitch scales it by 0.866,
            ' about √3/2. Example: 5 in × 5 in triangular gives 21.65 in², and a 4 in cap takes
            ' 12.57 in² of it, leaving a bubbling area of 9.08 in².
            ArBubblArea = FirstPanel.BasePitchIn * FirstPanel.RowPitchIn
        Else
            ArBubblArea = 0.866 * FirstPanel.BasePitchIn * FirstPanel.RowPitchIn
        End If

        ' find bubbling area
        Dim BubblArea = ArBubblArea - dsnA
        ' find cap oulet area
        Dim capoutarea = 3.14159265 * (RiserODIn - RiserThkIn) * (SkirtClearanceIn + CapHtIn - CapThkIn - RiserHtIn)

        ' Test for negative area.
        If RiserPlateA <= 0.0 Then
            ValidateGeometry = False
            message = TrayCalcResources.StringTable.ReadString(3507)
        End If
        If BubblArea <= 0.0 Then
            ValidateGeometry = False
            message = TrayCalcResources.StringTable.ReadString(3556)
        End If
        If capoutarea <= 0.0 Then
            ValidateGeometry = False
            message = TrayCalcResources.StringTable.ReadString(3617)
        End If


    End Function

    ''' <summary>
    ''' True when every active panel has its own inputs, or when any of the tray-level
    ''' units-density, pitch or unit-count flags is set.
    ''' </summary>
    Private Function HasUserInputs() As Boolean
        '----------------------------------------
        'Description:   Determines if design units need to be converted
        '----------------------------------------

        HasUserInputs = AllPassesHaveInputs()

        If isUnitsDensF = True Or isPitchF = True Or isUnitsF = True Then
            HasUserInputs = True
        End If

    End Function
    ''' <summary>
    ''' The result is set True only by the first panel; each later panel can only clear it. Example:
    ''' with three panels where the second has no inputs, the result is False even if the third has
    ''' some. Competitor designs always return False. With more than four panels, the fifth and the
    ''' sixth are both tested whatever the exact count.
    ''' </summary>
    Private Function AllPassesHaveInputs() As Boolean
        '----------------------------------------
        'Description:   Determines if each dcm has changed.
        '----------------------------------------

        AllPassesHaveInputs = False

        If isCompetitorDesign = True Then
            Exit Function
        End If

        ' A panel counts as having inputs when any of its units, units density, pitch or percent
        ' open area flags is set.
        If FirstPanel2.isUnitsF Or FirstPanel2.isUnitsDensF Or FirstPanel2.isPitchF Or FirstPanel2.ispctOpenAreaF Then
            AllPassesHaveInputs = True
        End If

        If _panelCount = 1 Then
            Exit Function
        End If

        If SecondPanel2.isUnitsF Or SecondPanel2.isUnitsDensF Or SecondPanel2.isPitchF Or SecondPanel2.ispctOpenAreaF Then
        Else
            AllPassesHaveInputs = False
        End If

        If _panelCount = 2 Then
            Exit Function
        End If

        If ThirdPanel2.isUnitsF Or ThirdPanel2.isUnitsDensF Or ThirdPanel2.isPitchF Or ThirdPanel2.ispctOpenAreaF Then
        Else
            AllPassesHaveInputs = False
        End If

        If _panelCount = 3 Then
            Exit Function
        End If

        If FourthPanel2.isUnitsF Or FourthPanel2.isUnitsDensF Or FourthPanel2.isPitchF Or FourthPanel2.ispctOpenAreaF Then
        Else
            AllPassesHaveInputs = False
        End If

        If _panelCount = 4 Then
            Exit Function
        End If

        If FifthPanel2.isUnitsF Or FifthPanel2.isUnitsDensF Or FifthPanel2.isPitchF Or FifthPanel2.ispctOpenAreaF Then
        Else
            AllPassesHaveInputs = False
        End If

        ' Leaving here keeps the current result, so it is True only if the first panel set it and
        ' the second to fifth did not clear it.
        If SixthPanel2.isUnitsF Or SixthPanel2.isUnitsDensF Or SixthPanel2.isPitchF Or SixthPanel2.ispctOpenAreaF Then
            Exit Function
        End If

        AllPassesHaveInputs = False

    End Function

    ''' <summary>
    ''' Searches for a bottom width whose bottom net area equals SlopeRatio times the top net area.
    ''' Each pass writes the trial width into Dcm, reads back BtmNetAreaM2, and gives the area error
    ''' to _trayFunc.Iterate with tolerance 0.01, minimum 0.0001 and step 0.01. A positive return
    ''' stops the search, and the loop is capped at 51 trials. The downcomer is changed in place and
    ''' keeps the last trial width. Example: top width 0.5 m and ratio 0.8 give a first trial of 0.4
    ''' m.
    ''' </summary>
    Public Sub EstimateBtmDcmWidthSlope(ByRef Dcm As KGTrayObjects.Downcomer, ByVal SlopeRatio As Double)
        '----------------------------------------
        'Description:   Estimates the dcm btm width so that btm area = Slope ratio (ie 80%) of top area.
        '----------------------------------------
        Dim ErrorEstCO As Double = 0.01
        Dim ErrorEst As Double
        Dim StepType As Short = 1
        Dim BkupStep As Double
        Dim LastEstimate As Double

        Dim StepCO As Double = 0.01
        Dim minCO As Double = 0.0001

        With Dcm
            Dim TrialEstimateCO As Double = .TopWdtM * SlopeRatio
            Dim LastEstimateCO As Double = .TopWdtM
            Dim dblBtmTopArea As Double = .TopNetAreaM2
            Dim I As Short
            For I = 0 To 50
                .BtmWdtM = TrialEstimateCO
                ErrorEst = dblBtmTopArea * SlopeRatio - .BtmNetAreaM2

                If _trayFunc.Iterate(TrialEstimateCO, ErrorEst, ErrorEstCO, minCO, StepCO, LastEstimateCO, StepType, BkupStep, LastEstimate) > 0 Then
                    Exit For
                End If

            Next I
        End With
    End Sub

    ''' <summary>
    ''' The first downcomer uses the fraction as given; any other averages it with 1.25. Example:
    ''' netFraction 0.75 becomes (0.75 + 1.25)/2 = 1.0, and with wtdSpace 1.2 the residual is 0.2.
    ''' </summary>
    Private Function ComputeResidual(ByVal isFirstDcm As Boolean, ByVal netFraction As Double, ByVal wtdSpace As Double) As Double
        ' Determine if the fractional estimate is for the first dcm.  Estimate the second dcm fraction if necessary.

        Dim NetFrDcm2, CorrectWtdSpace As Double
        If isFirstDcm = True Then
            NetFrDcm2 = netFraction
        Else
            NetFrDcm2 = (netFraction + 1.25) / 2
        End If
        'Correction term for the widths of the bubbling elements:
        CorrectWtdSpace = wtdSpace - NetFrDcm2
        Return CorrectWtdSpace

    End Function

    Public Property intOCRule() As Short
        Get
            ' Any stored rule of zero or less reads back as 2, so the getter never returns a
            ' nonpositive rule.
            If intOCRuleValue > 0 Then
                intOCRule = intOCRuleValue
            Else
                intOCRule = 2
            End If
        End Get
        Set(ByVal Value As Short)
            intOCRuleValue = Value
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public ReadOnly Property isOCDistanceF() As Boolean
        Get
            ' True only for rule 3. Because of the fallback in intOCRule, an unset rule gives
            ' False.
            If intOCRule = 3 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    Public WriteOnly Property SetOCRule() As Short
        Set(ByVal Value As Short)
            ' Stores the rule without recalculating the tray, unlike the intOCRule setter.
            intOCRuleValue = Value
        End Set
    End Property

    Public ReadOnly Property SlotSealKG() As Double
        Get
            ' TrayPDropConversionFactor is metres-based pressure drop per display unit.
            SlotSealKG = SlotSealKGM / TrayPDropConversionFactor
        End Get

    End Property
    ''' <summary>
    ''' Takes the smallest slot seal of the panels, but only panels one to four enter the minimum,
    ''' depending on _panelCount. Example: panel values 0.03, 0.02 and 0.025 with three panels give
    ''' 0.02.
    ''' </summary>
    Public ReadOnly Property SlotSealKGM() As Double
        Get
            Dim SlotSlKg As Double = FirstPanel2.SlotSealKGM

            If _panelCount > 1 Then
                If SlotSlKg > SecondPanel2.SlotSealKGM Then
                    SlotSlKg = SecondPanel2.SlotSealKGM
                End If
            End If

            If _panelCount > 2 Then
                If SlotSlKg > ThirdPanel2.SlotSealKGM Then
                    SlotSlKg = ThirdPanel2.SlotSealKGM
                End If
            End If

            If _panelCount > 3 Then
                If SlotSlKg > FourthPanel2.SlotSealKGM Then
                    SlotSlKg = FourthPanel2.SlotSealKGM
                End If
            End If

            SlotSealKGM = SlotSlKg
        End Get
    End Property
    Public Property intPlateHoleType() As Short
        '----------------------------------------
        'Description:   Weir hole sizes for not riv7
        '   1 = 0.5" holes, 0.25" centers for section weirs
        '   2 = 0.25 hole, scattered
        '   3 = 0.25 holes on 0.33" centers
        'Saved as:  intRiv7WeirType
        'Radio button no 3 = Triton standard (nfs)
        '----------------------------------------

        Get
            ' With a Triton-type first downcomer the getter always reports 2, whatever
            ' intRiv7WeirType holds; the setter still stores the value given.
            If FirstDowncomer.isSFTypeTriton Then
                Return 2
            Else
                Return intRiv7WeirType
            End If
        End Get
        Set(ByVal Value As Short)
            intRiv7WeirType = Value
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    Public WriteOnly Property intPlateHoleTypeSet() As Short
        '----------------------------------------
        'Description:   Weir hole sizes for not riv7
        '   1 = 0.5" holes, 0.25" centers for section weirs
        '   2 = 0.25 hole, scattered
        '   3 = 0.25 holes on 0.33" centers
        'Saved as:  intRiv7WeirType
        '----------------------------------------
        Set(ByVal Value As Short)
            ' Stores the weir hole type without recalculating the tray.
            intRiv7WeirType = Value
        End Set
    End Property
    '------------------------------------------------------------------------------------------------
    ' Notch weir tray values
    '------------------------------------------------------------------------------------------------
    Public Property NotchWeirHeight As Double
        Get
            ' HeightConversionFactor is metres per display height unit, and the setter multiplies
            ' by it before storing and recalculating.
            Return NotchWeirHeightM / HeightConversionFactor
        End Get
        Set(value As Double)
            NotchWeirHeightM = value * HeightConversionFactor
            Me.TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public Property NotchWeirHeightM As Double
        Get

            ' Without an override the default is 0.025 m for limited-width trays and 0.0254 m
            ' otherwise.
            If notchWeirHeightState.HasCoverage Then    ' User specified the value

                Return notchWeirHeightState.CoverageValue

            ElseIf _isLimitedWidth Then

                Return 0.025 ' 1 inch default

            Else

                Return 0.0254

            End If

        End Get
        Set(value As Double)

            ' Unlike the other inputs, a nonpositive entry also zeroes CoverageValue, so no stale
            ' value remains.
            If value > 0.0 Then
                notchWeirHeightState.CoverageValue = value
                notchWeirHeightState.HasCoverage = True
            Else ' Zero or negative value; use the known value
                notchWeirHeightState.CoverageValue = 0.0
                notchWeirHeightState.HasCoverage = False
            End If

        End Set
    End Property
    Public ReadOnly Property isNotchWeirHeightF As Boolean
        Get
            Return notchWeirHeightState.HasCoverage
        End Get
    End Property
    Public Property isNotchWeirs() As Boolean
        '---------------------------------------------------
        ' Description: Set by user to define notch weir tray.
        '              Value is used to turn on radio button
        '              and be true.  Default value is false.
        '              Note that only "normal" trays can have
        '              notch weirs.
        '---------------------------------------------------
        Get
            ' Do not set a value unless we have a tray that is allowed to have notch weirs
            If intTrayTypeN = 0 Or intTrayTypeN = 1 Or isBubbleCapTray Or isBaffleTray Then

                ' Any one notched downcomer in the pass layout makes the tray count as notched.
                If FirstDowncomer.isNotchedWeir = True Then Return True


                ' Which downcomers exist follows the pass count: a center downcomer when
                ' isCenterDcm holds, the third for more than two passes, and the second
                ' third-position downcomer only for six passes.
                If isCenterDcm() Then
                    If CenterDowncomer.isNotchedWeir Then Return True
                End If

                If intPasses > 2 Then
                    If ThirdDowncomer.isNotchedWeir Then Return True
                End If

                If intPasses = 6 Then
                    If ThirdDowncomer2.isNotchedWeir Then Return True
                End If
            End If
            Return False
        End Get
        Set(ByVal Value As Boolean)

            ' Writes the same downcomer set that the getter reads, so a value set here reads back
            ' unchanged for the allowed tray types.
            FirstDowncomer.isNotchedWeir = Value
            If isCenterDcm() Then CenterDowncomer.isNotchedWeir = Value
            If intPasses > 2 Then ThirdDowncomer.isNotchedWeir = Value
            If intPasses = 6 Then ThirdDowncomer2.isNotchedWeir = Value

        End Set
    End Property
    ''' <summary>
    ''' Notch top width is 2 × height × tan(half angle), taken from metres to inches through
    ''' MtoInCFac. Notches and 0.25 in gaps are fitted along the weir after one leading 0.25 in gap.
    ''' </summary>
    Public Function intCalcNotches(ByVal TopWeirLgtIn As Double) As Short
        '----------------------------------------
        'Description:   Also see tray geom, btm weir wetted spuare and ct.
        '----------------------------------------

        Dim NotchWidthM = 2 * (NotchWeirHeightM * Tan(NotchWeirAngle * 0.5 * Pi / 180)) / MtoInCFac
        Dim NoOfNotches = (TopWeirLgtIn - 0.25) / (NotchWidthM + 0.25)
        ' CShort rounds to the nearest whole number, so a value rounded up is lowered by one,
        ' which gives the floor. Example: a 30 in weir with 1.75 in notches gives 29.75 / 2.0 =
        ' 14.875, which CShort rounds to 15 and the code lowers to 14.
        intCalcNotches = CShort(NoOfNotches)
        If intCalcNotches > NoOfNotches Then
            intCalcNotches = intCalcNotches - 1
        End If
        ' At least one notch is always returned, even when the weir is shorter than one notch.
        If intCalcNotches < 1 Then
            intCalcNotches = 1
        End If
    End Function
    Public Property NotchWeirAngle() As Double
        ' API for setting notch weirs.
        Get
            NotchWeirAngle = NotchWeirAngleSet
        End Get
        Set(ByVal Value As Double)
            ' Goes through NotchWeirAngleSet, so the 10 to 90 degree limits apply before the tray
            ' is recalculated.
            NotchWeirAngleSet = Value
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    Public Property NotchWeirAngleSet() As Double
        '---------------------------------------------------
        'Description:   Angle of notch weir vshape.
        '---------------------------------------------------
        Get
            ' With no override the angle defaults to 60 degrees.
            If notchWeirAngleState.HasCoverage Then
                NotchWeirAngleSet = notchWeirAngleState.CoverageValue
            Else : NotchWeirAngleSet = 60.0 'degrees
            End If
        End Get

        Set(ByVal Value As Double)

            ' Positive angles are clamped to 10 to 90 degrees, so 5 is stored as 10 and 120 as 90.
            ' Zero or negative clears the override and returns to 60.
            If Value > 0.0 Then
                If Value < 10.0 Then
                    notchWeirAngleState.CoverageValue = 10.0
                ElseIf Value > 90.0 Then
                    notchWeirAngleState.CoverageValue = 90.0
                Else
                    notchWeirAngleState.CoverageValue = Value
                End If
                notchWeirAngleState.HasCoverage = True
            Else
                notchWeirAngleState.CoverageValue = 0.0
                notchWeirAngleState.HasCoverage = False
            End If
        End Set
    End Property

    Public ReadOnly Property isNotchWeirAngleF() As Boolean
        Get
            isNotchWeirAngleF = notchWeirAngleState.HasCoverage
        End Get
    End Property

    ''' <summary>
    ''' Largest MaxFracRatioNew of the panels counted by intPasses, not _panelCount. For more than
    ''' four passes, both the fifth and sixth panels are included.
    ''' </summary>
    Public ReadOnly Property MaxFracRatio() As Double
        Get

            MaxFracRatio = FirstPanel2.MaxFracRatioNew
            ' Check subsequent dcm.  If less, then reset.
            If intPasses > 1 And MaxFracRatio < SecondPanel2.MaxFracRatioNew Then MaxFracRatio = SecondPanel2.MaxFracRatioNew
            If intPasses > 2 And MaxFracRatio < ThirdPanel2.MaxFracRatioNew Then MaxFracRatio = ThirdPanel2.MaxFracRatioNew
            If intPasses > 3 And MaxFracRatio < FourthPanel2.MaxFracRatioNew Then MaxFracRatio = FourthPanel2.MaxFracRatioNew
            If intPasses > 4 Then
                If MaxFracRatio < FifthPanel2.MaxFracRatioNew Then MaxFracRatio = FifthPanel2.MaxFracRatioNew
                If MaxFracRatio < SixthPanel2.MaxFracRatioNew Then MaxFracRatio = SixthPanel2.MaxFracRatioNew
            End If

        End Get
    End Property

    ''' <summary>
    ''' Each later test overrides the earlier ones, so the highest diameter threshold exceeded wins.
    ''' The 0.001 offsets keep exact diameters in the lower band. Example: 100 in gives 1.26, and
    ''' exactly 48 in stays at 1.063.
    ''' </summary>
    Private Function GetDiameterFactor() As Double
        '----------------------------------------
        'Description:   Determines the maximum slot width
        '----------------------------------------

        GetDiameterFactor = 1.063 'default is "fe" tray
        If TwrDiaIn > 48.001 Then GetDiameterFactor = 1.14
        If TwrDiaIn > 72.001 Then GetDiameterFactor = 1.18 'orig 1.25
        If TwrDiaIn > 96.001 Then GetDiameterFactor = 1.26
        If TwrDiaIn > 120.001 Then GetDiameterFactor = 1.26
        If TwrDiaIn > 144.001 Then GetDiameterFactor = 1.3
        If TwrDiaIn > 186.001 Then GetDiameterFactor = 1.378
        If TwrDiaIn > 216.001 Then GetDiameterFactor = 1.5
        If TwrDiaIn > 240.001 Then GetDiameterFactor = 1.9
        If TwrDiaIn > 312.001 Then GetDiameterFactor = 2.5

    End Function
    Public ReadOnly Property isBaffleTray() As Boolean
        '------------------------------------------------------------------------------------------------
        'Description:  Determines if a baffle tray is present
        '------------------------------------------------------------------------------------------------

        Get

            ' True only for the MCR and HCR valve types. isNotchWeirs uses this to allow notch
            ' weirs on these trays.
            If intValveTypeNum = eTrayComType.ttMCR Or intValveTypeNum = eTrayComType.ttHCR Then
                isBaffleTray = True
            Else
                isBaffleTray = False
            End If
        End Get
    End Property
End Class
End Namespace
