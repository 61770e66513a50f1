Imports System.Math
Imports KGTrayObjects47
Imports AlleRio47
Imports KGTrayCalcFlood47
Imports KGTrayCalcPDrop47
Imports BelmeRo47
Imports KGUnitConversion47
Imports KGTrayCalcDcm47
Imports KGTrayCalcWeepage47

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "AREAS"
#Region "OPEN AREA"
    Public Property OpenAreaM2() As Double
        Get
            If isCompetitorDesign Then Return CompValveOpenArea * intCompUnits
            ' A stored open area wins only for tray types whose open area is not derived from
            ' their own geometry. It is already in internal units, so it is returned without
            ' conversion.
            If isOpenAreaF And Not isBubbleCapTray And Not isBaffleTray And Not isDualflowTray Then Return _pitchStateA.CoverageValue
            ' Flow code 1 selects the primary panels, and any other code selects the secondary
            ' panels. Both sums are in ft2 and are converted so this getter matches the units of
            ' the stored value.
            If GetBaffleFlowCode() = 1 Then
                Return PrimaryOpenAreaSqFt * _unitConverter.M2toFt2CFac
            Else
                Return SecondaryOpenAreaSqFt * _unitConverter.M2toFt2CFac
            End If
        End Get
        Set(ByVal Value As Double)
            ' Zero or a negative value means unspecified. It clears the tray flag and the flag on
            ' all six panels.
            If Value > 0 Then
                ' Open area, percent open area, units, unit density and pitch compete to define
                ' the same layout. Setting one clears the flags of the others so that only the
                ' latest input drives the geometry.
                _pitchStateA.CoverageValue = Value : _pitchStateA.HasCoverage = True
                _pitchStateB.HasCoverage = False
                ' Fixed valves without a net rise keep their units, density and pitch flags. For
                ' them only the open area flags change.
                If isFixedValves() = False Or (isFixedValves() = True And isNetRiseF = True) Then
                    _pitchLinkedFirst.HasCoverage = False : _pitchLinkedSecond.HasCoverage = False : _rowPitchLock.HasCoverage = False
                    _densityStateA.HasCoverage = False : _unitsDensityState.HasCoverage = False : _pitchFpState.HasCoverage = False
                End If
            Else
                _pitchStateA.HasCoverage = False : FirstPanel2.isOpenAreaF = False : SecondPanel2.isOpenAreaF = False
                ThirdPanel2.isOpenAreaF = False : FourthPanel2.isOpenAreaF = False : FifthPanel2.isOpenAreaF = False
                SixthPanel2.isOpenAreaF = False
            End If
        End Set
    End Property
    Public Property OpenArea() As Double
        Get
            Return OpenAreaM2 / _unitConverter.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            OpenAreaM2 = Value * _unitConverter.AreaConversionFactor : PropagateDesignChange(3, 1, False, False)
        End Set
    End Property
    Private ReadOnly Property PrimaryOpenAreaSqFt() As Double
        Get
            'returns area in ft2
            If isKittelTray = True Or isDiscAndDonutTray = True Then     'if kittel tray return area of pass 1 since passes are not displayed for kittle trays
                Return FirstPanel2.OpenAreaSqFt
            End If
            ' Panels mirror about the tower centre, so even pass counts double only the panels on
            ' one side. For example, with 4 passes, panel 1 at 1.5 ft2 and panel 2 at 2.0 ft2 give
            ' (1.5 + 2.0) * 2 = 7.0 ft2. A count of 5, or any other unlisted count, returns
            ' Nothing, which is 0 for a Double.
            Select Case _panelCount
                Case 1
                    Return FirstPanel2.OpenAreaSqFt
                Case 2
                    Return FirstPanel2.OpenAreaSqFt * 2.0
                Case 3
                    Return FirstPanel2.OpenAreaSqFt + SecondPanel2.OpenAreaSqFt + ThirdPanel2.OpenAreaSqFt
                Case 4
                    Return (FirstPanel2.OpenAreaSqFt + SecondPanel2.OpenAreaSqFt) * 2.0
                Case 6
                    Return (FirstPanel2.OpenAreaSqFt + SecondPanel2.OpenAreaSqFt + ThirdPanel2.OpenAreaSqFt) * 2.0
                Case Else : Return Nothing
            End Select
        End Get
    End Property
    Private ReadOnly Property SecondaryOpenAreaSqFt() As Double
        Get
            'returns area in ft2
            If isKittelTray = True Or isDiscAndDonutTray = True Then     'if kittel tray return area of pass 2 since passes are not displayed for kittle trays
                Return SecondPanel2.OpenAreaSqFt
            End If
            ' This mirrors PrimaryOpenAreaSqFt but takes the other half of the panels (3-4 or
            ' 4-6). With 1 or 3 passes there is no second half, so both properties return the same
            ' sum.
            Select Case _panelCount
                Case 1
                    Return FirstPanel2.OpenAreaSqFt
                Case 2
                    Return SecondPanel2.OpenAreaSqFt * 2.0
                Case 3
                    Return FirstPanel2.OpenAreaSqFt + SecondPanel2.OpenAreaSqFt + ThirdPanel2.OpenAreaSqFt
                Case 4
                    Return (ThirdPanel2.OpenAreaSqFt + FourthPanel2.OpenAreaSqFt) * 2.0
                Case 6
                    Return (FourthPanel2.OpenAreaSqFt + FifthPanel2.OpenAreaSqFt + SixthPanel2.OpenAreaSqFt) * 2.0
                Case Else : Return Nothing
            End Select
        End Get
    End Property
    Public ReadOnly Property isOpenAreaF() As Boolean
        Get
            ' Competitor designs always count as having a specified open area. Their percent,
            ' units, density and pitch flags always read False.
            If isCompetitorDesign Then Return True
            Return _pitchStateA.HasCoverage
        End Get
    End Property
#End Region
#Region "PERCENT OPEN AREA"
    Public WriteOnly Property SetpctOpenArea() As Double
        Set(ByVal Value As Double)
            'set percent open area
            If Value > 0 Then
                _pitchStateB.CoverageValue = Value : _pitchStateB.HasCoverage = True
                ' Percent open area and open area exclude each other, so the open area flag is
                ' cleared along with the per-panel percent flags.
                FirstPanel2.ispctOpenAreaF = False : SecondPanel2.ispctOpenAreaF = False : ThirdPanel2.ispctOpenAreaF = False
                FourthPanel2.ispctOpenAreaF = False : FifthPanel2.ispctOpenAreaF = False : SixthPanel2.ispctOpenAreaF = False
                _pitchStateA.HasCoverage = False

                If isFixedValves() = False Or (isFixedValves() = True And isNetRiseF = True) Then
                    _pitchLinkedFirst.HasCoverage = False : _pitchLinkedSecond.HasCoverage = False
                    _densityStateA.HasCoverage = False : _unitsDensityState.HasCoverage = False
                    ' Bubble cap and dualflow trays keep their pitch flags, because pitch stays an
                    ' input for them.
                    If isBubbleCapTray = False And isDualflowTray = False Then _rowPitchLock.HasCoverage = False : _pitchFpState.HasCoverage = False
                End If
            Else
                _pitchStateB.HasCoverage = False
            End If
        End Set
    End Property
    Public Property pctOpenArea() As Double
        Get
            ' The order of these checks sets priority. A specified percent wins, except on bubble
            ' cap trays. Dualflow uses the whole tower area. A specified open area uses the active
            ' area. Otherwise the value is computed per pass.
            If ispctOpenAreaF = True And Not isBubbleCapTray Then
                ' With the sieve jet factor applied, the fixed percent is reported instead of the
                ' last stored percent.
                If _applySieveJetFactor Then
                    Return _fixedPctOpenArea
                Else
                    Return _pitchStateB.CoverageValue
                End If
            ElseIf isDualflowTray Then      'for dualflow Trays
                'return bubble area/total tray area
                If TwrAreaFt2 > 0 Then
                    ' For example, 2 ft2 open over 20 ft2 of tower gives 10 percent.
                    Return 100 * OpenAreaSqFt / TwrAreaFt2
                Else : Return 0
                End If
            ElseIf isOpenAreaF = True And Not isCompetitorDesign And Not isBaffleTray And ActiveArea > 0 Then
                Return 100 * OpenAreaSqFt / ActiveAreaSqFt
            Else
                If GetBaffleFlowCode() = 1 Then Return pctOpenArea1() Else Return pctOpenArea2()
            End If
        End Get
        Set(ByVal Value As Double)
            SetpctOpenArea = Value
            ' Geometry is recalculated at once here. PctOpening and SetpctOpenArea only store the
            ' value.
            TrayGeomCalc(1, False, False) 'fixed bug #15117
        End Set
    End Property
    Public WriteOnly Property PctOpening() As Double
        Set(ByVal Value As Double)
            SetpctOpenArea = Value
        End Set
    End Property
    Public Property FixedPctOpenAreaQ() As Double
        Get
            If ispctOpenAreaF Then
                Return _fixedPctOpenArea
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Double)
            ' A value of zero or less resets the percent through the setter and leaves
            ' _fixedPctOpenArea unchanged. So the getter returns 0 while no percent is specified.
            If (value > 0) Then
                _fixedPctOpenArea = value
                pctOpenArea = _fixedPctOpenArea
            Else
                pctOpenArea = 0
            End If
        End Set
    End Property

    ''' <summary>
    ''' Baffle trays with 3 passes divide by the tower area. Other baffle trays divide by the free
    ''' area. All other trays divide by the pass 1 active area. If the chosen area is not positive,
    ''' no Return runs and the result is 0.
    ''' </summary>
    Public ReadOnly Property pctOpenArea1() As Double
        Get
            If isBaffleTray Then
                If intPasses = 3 Then
                    If TwrAreaFt2 > 0 Then
                        Return 100 * PrimaryOpenAreaSqFt / TwrAreaFt2
                    End If
                ElseIf FreeAreaSqFtTotal > 0 Then
                    Return 100 * PrimaryOpenAreaSqFt / FreeAreaSqFtTotal
                End If
            ElseIf ActiveArea1SqFt(False) > 0 Then
                Return 100 * PrimaryOpenAreaSqFt / ActiveArea1SqFt(False)
            End If

        End Get
    End Property
    Public ReadOnly Property pctOpenArea2() As Double
        Get
            If isBaffleTray Then
                If intPasses = 3 Then
                    If TwrAreaFt2 > 0 Then
                        Return 100 * SecondaryOpenAreaSqFt / TwrAreaFt2
                    End If
                ElseIf FreeAreaSqFtTotal > 0 Then
                    Return 100 * SecondaryOpenAreaSqFt / FreeAreaSqFtTotal
                End If
            ElseIf ActiveArea2SqFt(False) > 0 Then
                Return 100 * SecondaryOpenAreaSqFt / ActiveArea2SqFt(False)
            End If
        End Get
    End Property
    Public Property ispctOpenAreaF() As Boolean
        Get
            If isCompetitorDesign Then Return False
            Return _pitchStateB.HasCoverage
        End Get
        Set(ByVal value As Boolean)
            'f bug 16057
            _pitchStateB.HasCoverage = value
        End Set
    End Property
#End Region
    Public ReadOnly Property UFCyliderArea() As Double
        Get
            Return 1.22 * _unitConverter.MtoFtCFac / _unitConverter.AreaConversionFactor
        End Get
    End Property
#Region "UNITS"
    Public Property Units() As Double
        Get
            If _pitchLinkedFirst.HasCoverage Then Return _pitchLinkedFirst.CoverageValue
            ' For a baffle tray with hole area percent and hole diameter given, units are counted
            ' as holes. For example, 10 ft2 / 0.05 ft2 per hole = 200.
            If isBaffleTray And isPctHoleAreaF And isHoleDiaF Then Return HoleAreaFt2 / SingleHoleAreaFt2 'if baffle tray and pctholearea and hole dia were used then calculate units
            If GetBaffleFlowCode() = 1 Then Return PassUnitsPrimary(False) Else Return PassUnitsSecondary(False)
        End Get

        Set(ByVal Value As Double)
            UnitsSet() = Value
            PropagateDesignChange(1, 1, False, False)
        End Set
    End Property
    ''' <summary>
    ''' Flexipro trays show UnitsFP instead of Units.
    ''' </summary>
    Public ReadOnly Property DisplayedUnits() As Double 'special units calculation when computing Scugs for Flexipro trays
        Get
            If isFlexiproTray Then Return UnitsFP() Else Return Units()
        End Get
    End Property

    Public WriteOnly Property UnitsSet() As Double
        Set(ByVal Value As Double)
            'set number of valves or valve openings for trays that use valves 
            If Value > 0 Then
                _pitchLinkedFirst.CoverageValue = Value : _pitchLinkedFirst.HasCoverage = True
                ' Units override open area and percent open area, except on fixed valves without a
                ' net rise.
                If isFixedValves() = False Or (isFixedValves() = True And isNetRiseF() = True) Then _pitchStateA.HasCoverage = False : _pitchStateB.HasCoverage = False
                _pitchLinkedSecond.HasCoverage = False
                If isBubbleCapTray = False And isDualflowTray = False Then _rowPitchLock.HasCoverage = False
                ' Units plus hole diameter fix the hole area, so a percent hole area given earlier
                ' is dropped.
                If isBaffleTray() And isHoleDiaF() Then _pctHoleAreaState.HasCoverage = False
            Else
                _pitchLinkedFirst.HasCoverage = False
                FirstPanel2.isUnitsF = False : SecondPanel2.isUnitsF = False : ThirdPanel2.isUnitsF = False
                FourthPanel2.isUnitsF = False : FifthPanel2.isUnitsF = False : SixthPanel2.isUnitsF = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' With excludePushValves, push valves under the plate are removed only for trays where
    ''' isSFTraysWithMFOr3T holds. On Kittel and disc-and-donut trays with 2 passes they are not
    ''' removed. Unlisted pass counts return 0.
    ''' </summary>
    Private ReadOnly Property PassUnitsPrimary(Optional ByVal excludePushValves As Boolean = False) As Double
        Get
            'pass units based on number of passes per design
            'done like this for performance since this is called a lot on pdrop calcs 
            Select Case _panelCount
                Case 1
                    PassUnitsPrimary = FirstPanel2.Units
                    'next block added to fix bug #13760 - push vavles where added too soon
                    ' if excludePushValves then device was funchoking because push valves are added in later for double flow trays
                    If excludePushValves And isSFTraysWithMFOr3T Then PassUnitsPrimary = PassUnitsPrimary - FirstPanel2.PushValvesUnderPlate
                    ' end of fix bug #13760
                Case 2
                    If isKittelTray = True Or isDiscAndDonutTray Then   'if kittle tray return Units otherwise multiply by 2
                        PassUnitsPrimary = FirstPanel2.Units
                    Else
                        PassUnitsPrimary = 2 * FirstPanel2.Units
                        If excludePushValves And isSFTraysWithMFOr3T Then PassUnitsPrimary = PassUnitsPrimary - (2 * FirstPanel2.PushValvesUnderPlate())
                    End If
                Case 3
                    PassUnitsPrimary = FirstPanel2.Units + SecondPanel2.Units + ThirdPanel2.Units
                    If excludePushValves And isSFTraysWithMFOr3T Then PassUnitsPrimary = PassUnitsPrimary - FirstPanel2.PushValvesUnderPlate() - SecondPanel2.PushValvesUnderPlate() - ThirdPanel2.PushValvesUnderPlate()
                Case 4
                    PassUnitsPrimary = 2 * (FirstPanel2.Units + SecondPanel2.Units)
                    If excludePushValves And isSFTraysWithMFOr3T Then PassUnitsPrimary = PassUnitsPrimary - (2 * FirstPanel2.PushValvesUnderPlate()) - (2 * SecondPanel2.PushValvesUnderPlate())
                Case 6
                    PassUnitsPrimary = 2 * (FirstPanel2.Units + SecondPanel2.Units + ThirdPanel2.Units)
                    If excludePushValves And isSFTraysWithMFOr3T Then PassUnitsPrimary = PassUnitsPrimary - (2 * FirstPanel2.PushValvesUnderPlate()) - (2 * SecondPanel2.PushValvesUnderPlate()) - (2 * ThirdPanel2.PushValvesUnderPlate())
            End Select
        End Get
    End Property
    Private ReadOnly Property PassUnitsSecondary(Optional ByVal excludePushValves As Boolean = False) As Double
        Get
            'pass units based on number of passes per design
            'done like this for performance since this is called a lot on pdrop calcs 
            Select Case _panelCount
                Case 1
                    PassUnitsSecondary = FirstPanel2.Units
                Case 2
                    If isKittelTray = True Or isDiscAndDonutTray Then   'if kittle tray return Units otherwise multiply by 2
                        PassUnitsSecondary = SecondPanel2.Units
                    Else
                        PassUnitsSecondary = 2 * SecondPanel2.Units
                        If excludePushValves And isSFTraysWithMFOr3T Then PassUnitsSecondary = PassUnitsSecondary - (2 * SecondPanel2.PushValvesUnderPlate())
                    End If
                Case 3
                    PassUnitsSecondary = FirstPanel2.Units + SecondPanel2.Units + ThirdPanel2.Units
                    If excludePushValves And isSFTraysWithMFOr3T Then PassUnitsSecondary = PassUnitsSecondary - FirstPanel2.PushValvesUnderPlate() - SecondPanel2.PushValvesUnderPlate() - ThirdPanel2.PushValvesUnderPlate()
                Case 4
                    PassUnitsSecondary = 2 * (ThirdPanel2.Units + FourthPanel2.Units)
                    If excludePushValves And isSFTraysWithMFOr3T Then PassUnitsSecondary = PassUnitsSecondary - (2 * ThirdPanel2.PushValvesUnderPlate()) - (2 * FourthPanel2.PushValvesUnderPlate())
                Case 6
                    PassUnitsSecondary = 2 * (FourthPanel2.Units + FifthPanel2.Units + SixthPanel2.Units)
                    If excludePushValves And isSFTraysWithMFOr3T Then PassUnitsSecondary = PassUnitsSecondary - (2 * FourthPanel2.PushValvesUnderPlate()) - (2 * FifthPanel2.PushValvesUnderPlate()) - (2 * SixthPanel2.PushValvesUnderPlate())

            End Select
        End Get
    End Property
    Public ReadOnly Property isUnitsF() As Boolean
        Get
            If isCompetitorDesign Then Return False
            Return _pitchLinkedFirst.HasCoverage
        End Get
    End Property
#End Region
#Region "UNIT DENS"
    Public ReadOnly Property UnitsDenspSqFt() As Double
        Get
            ' The stored density is per m2, and M2toFt2CFac turns it into per ft2. UnitsDens and
            ' UnitsDensPM2 divide by the same factor to undo this.
            If isUnitsDensF Then Return _pitchLinkedSecond.CoverageValue * _unitConverter.M2toFt2CFac
            If GetBaffleFlowCode() = 1 Then Return UnitsDensPrimary Else Return UnitsDensSecondary
        End Get
    End Property
    Public Property UnitsDens() As Double
        Get
            Return UnitsDenspSqFt() / _unitConverter.M2toFt2CFac / _unitConverter.UnitDensityConversionFactor
        End Get
        Set(ByVal Value As Double)
            UnitsDensPM2 = Value * _unitConverter.UnitDensityConversionFactor : PropagateDesignChange(2, 1, False, False)
        End Set
    End Property
    Public Property UnitsDensPM2() As Double
        Get
            Return UnitsDenspSqFt() / _unitConverter.M2toFt2CFac
        End Get

        Set(ByVal Value As Double)
            'set UnitsDens
            If Value > 0 Then
                ' Density clears units and pitch. Bubble cap and dualflow trays keep their pitch
                ' flag.
                _pitchLinkedSecond.CoverageValue = Value : _pitchLinkedSecond.HasCoverage = True
                If isFixedValves() = False Or (isFixedValves() = True And isNetRiseF() = True) Then _pitchStateA.HasCoverage = False : _pitchStateB.HasCoverage = False
                _pitchLinkedFirst.HasCoverage = False
                If isBubbleCapTray = False And isDualflowTray = False Then _rowPitchLock.HasCoverage = False
            Else
                _pitchLinkedSecond.HasCoverage = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' The guard tests ActiveArea1SqFt(False), but the divisor is ActiveArea1SqFt(True). The result
    ''' is 0 when the guard fails.
    ''' </summary>
    Private ReadOnly Property UnitsDensPrimary() As Double
        Get
            'returns unitdens in pass 1 in Units/ft2 for pressure drop calcs bug #7751 - have to exclude valves and pan top from area of trouble since they don't contribute to flow area must include holearea
            If ActiveArea1SqFt(False) > 0 Then UnitsDensPrimary = PassUnitsPrimary(False) / ActiveArea1SqFt(True) ' end of bug #7751 (replaced Activearea1 with AreaTroubleFt2)
        End Get
    End Property
    Private ReadOnly Property UnitsDensSecondary() As Double
        Get
            'returns unitdens in pass 2 in Units/ft2
            If ActiveArea2SqFt(False) > 0 Then UnitsDensSecondary = PassUnitsSecondary(False) / ActiveArea2SqFt(True)
        End Get
    End Property
    Public ReadOnly Property isUnitsDensF() As Boolean
        Get
            If isCompetitorDesign Then Return False
            Return _pitchLinkedSecond.HasCoverage
        End Get
    End Property
#End Region
    ''' <summary>Tray Pitch in inches. For accurate calculations do not round.</summary>
    ''' <value>Pitch in Inches.</value>
    ''' <returns>Pitch in Inches.</returns>
    Public Property PitchIn() As Double
        Get
            Dim sngPitchTemp As Double
            ' The stored pitch is in metres, and dividing by MtoInCFac gives inches.
            If isPitchF Then Return _rowPitchLock.CoverageValue / _unitConverter.MtoInCFac
            'set pitch to pass 1 value
            sngPitchTemp = FirstPanel2.PitchIn
            'if number of passes >1 then set pitch to smallest pitch in all passes
            If _panelCount > 1 Then
                ' The tray reports the smallest pitch of any pass. For example, passes at 3.0 in
                ' and 2.75 in give 2.75 in.
                If sngPitchTemp > SecondPanel2.PitchIn Then sngPitchTemp = SecondPanel2.PitchIn
            End If
            'if number of passes >2 then set pitch to smallest pitch in all passes
            If _panelCount > 2 Then
                If sngPitchTemp > ThirdPanel2.PitchIn Then sngPitchTemp = ThirdPanel2.PitchIn
            End If
            'if number of passes >3 then set pitch to smallest pitch in all passes
            If _panelCount > 3 Then
                If sngPitchTemp > FourthPanel2.PitchIn Then sngPitchTemp = FourthPanel2.PitchIn
            End If
            'if number of passes >4 then set pitch to smallest pitch in all passes
            If _panelCount > 4 Then
                ' Both panel 5 and panel 6 are checked once there are more than 4 passes.
                If sngPitchTemp > FifthPanel2.PitchIn Then sngPitchTemp = FifthPanel2.PitchIn
                If sngPitchTemp > SixthPanel2.PitchIn Then sngPitchTemp = SixthPanel2.PitchIn 'added #8161
            End If

            Return sngPitchTemp
        End Get
        Set(ByVal Value As Double)
            'set Tray Pitch IN
            If Value > 0 Then
                ' The value is stored in metres, so this setter and PitchM share one stored value.
                _rowPitchLock.CoverageValue = Value * _unitConverter.MtoInCFac : _rowPitchLock.HasCoverage = True
                'dualflow doesn't need open area and Units since pitch is calculated based on bcs
                If Not isDualflowTray Then
                    ' Dualflow trays keep the open area and units flags, because their pitch is
                    ' derived.
                    If isFixedValves() = False Or (isFixedValves() = True And isNetRiseF = True) Then _pitchStateA.HasCoverage = False : _pitchStateB.HasCoverage = False
                    _pitchLinkedFirst.HasCoverage = False
                    _pitchLinkedSecond.HasCoverage = False
                End If
            Else : _rowPitchLock.HasCoverage = False
            End If
        End Set
    End Property
    Public Property Pitch() As Double
        Get
            Return PitchIn() * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            'set pitch in user defined display units
            PitchM = Value * _unitConverter.SmallDimConversionFactor : PropagateDesignChange(5, 1, False, False)
        End Set
    End Property
    Public Property PitchM() As Double
        Get
            Return PitchIn() * _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            'set Tray Pitch in units displayed in select preferences 
            If Value > 0 Then
                _rowPitchLock.CoverageValue = Value : _rowPitchLock.HasCoverage = True
                'dualflow doesn't need open area and Units or bubblecap since pitch is calculated based on bcs and openarea for bubble caps
                If Not isDualflowTray Then
                    If isFixedValves() = False Or (isFixedValves() = True And isNetRiseF = True) Then _pitchStateA.HasCoverage = False : _pitchStateB.HasCoverage = False
                    ' Unlike the PitchIn setter, this one keeps the units flag on bubble cap
                    ' trays.
                    If isBubbleCapTray = False Then _pitchLinkedFirst.HasCoverage = False
                    _pitchLinkedSecond.HasCoverage = False
                End If
            Else : _rowPitchLock.HasCoverage = False
            End If
        End Set
    End Property
    Public ReadOnly Property PitchStepM() As Double
        Get
            Return PitchStepIn() * _unitConverter.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property PitchStepIn() As Double 'returns PitchStepIn for setting perimeter SCUGs
        Get
            'for mini valves return pitch step in display units for setting Scugs at perimiter
            'multiply pitch by 1.732050/2, Scugs are set assuming a one inch pitch
            'fixed #8582 removed call to rowpitch and added isFlexiperpFrac
            If intValveTypeNum = ValveType.KebaLipValve Or isMiniValve() Then Return 1.732051 * PitchIn() / 2 ' fixed bug #11278 just returned if support ring and keballipvalve. fixed bug #14354
            If isFlexiproTray Then Return RowPitchFPIn Else Return RowPitchIn 'fixed bug #11312 replaced 'ReturnEquil Scug = BasePitch / RowPitchSF' ' added fixedpitch check for thermalcat short trays bug #12216 - took out thermalCatShorttray because scugs are based on basepitch.
        End Get
    End Property

#End Region
#Region "Pitch"
    Public ReadOnly Property BasePitchIn() As Double
        Get
            Dim sngBasePitchTemp As Double
            ' A specified pitch also becomes the base pitch. Otherwise the smallest base pitch
            ' across the passes is used.
            If isPitchF Then Return PitchIn()
            'set pitch to pass 1 value
            sngBasePitchTemp = FirstPanel2.BasePitchIn
            'if number of passes >1 then set pitch to smallest pitch in all passes
            If _panelCount > 1 Then
                If sngBasePitchTemp > SecondPanel2.BasePitchIn Then sngBasePitchTemp = SecondPanel2.BasePitchIn
            End If
            'if number of passes >2 then set pitch to smallest pitch in all passes
            If _panelCount > 2 Then
                If sngBasePitchTemp > ThirdPanel2.BasePitchIn Then sngBasePitchTemp = ThirdPanel2.BasePitchIn
            End If
            'if number of passes >3 then set pitch to smallest pitch in all passes
            If _panelCount > 3 Then
                If sngBasePitchTemp > FourthPanel2.BasePitchIn Then sngBasePitchTemp = FourthPanel2.BasePitchIn 'fixed bug #5392
            End If
            'if number of passes >4 then set pitch to smallest pitch in all passes
            If _panelCount > 4 Then
                If sngBasePitchTemp > FifthPanel2.BasePitchIn Then sngBasePitchTemp = FifthPanel2.BasePitchIn 'added #8161
                If sngBasePitchTemp > SixthPanel2.BasePitchIn Then sngBasePitchTemp = SixthPanel2.BasePitchIn 'added #8161
            End If

            Return sngBasePitchTemp
        End Get
    End Property
    Public ReadOnly Property BasePitchM() As Double
        Get
            Return BasePitchIn() * _unitConverter.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property BasePitch() As Double
        Get
            Return BasePitchM() / _unitConverter.SmallDimConversionFactor
        End Get
    End Property
    Public ReadOnly Property isPitchF() As Boolean
        Get
            If isCompetitorDesign Then Return False
            Return _rowPitchLock.HasCoverage 'this fixes bug #5392 and pitch for flexipro trays is always calculated
        End Get
    End Property
#End Region

End Class

End Namespace
