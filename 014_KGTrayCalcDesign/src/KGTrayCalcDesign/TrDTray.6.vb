' Holds part of the tray design class: the separator count, the two unit gauges, row pitch and its
' limits, net rise, unit thicknesses, a lookup table of competitor valve open area, and the
' element count. Most values follow one pattern: a stored override wins when its flag is set, and
' otherwise the value is worked out again on every read from tower diameter, valve type, gauge or
' panel data. Public setters store the override and then call PropagateDesignChange or
' RunHydraulicsCalc so that dependent results are recomputed. The "...Set" variants store the
' value without starting any recalculation. Lengths are kept in metres, and MtoInCFac and
' SmallDimConversionFactor convert them to inches and display units.
Imports System.Math
Imports BelmeRo.clsRateUF
Imports KGTrayObjects.Panel
Imports AlleRio.FlowDir
Imports AlleRio.LBDC
Imports AlleRio.DPhase
Imports AlleRio.VBC
Imports AlleRio.DBC
Imports AlleRio.ValveType
Imports AlleRio.APanel
Imports AlleRio.RowRecord
Imports AlleRio.TrayFunc
Imports AlleRio.clsGlobal
Imports KGUnitConversion.UConv
Imports KGTrayCalcFlood.clsFlood
Imports KGTrayCalcPDrop.clsPDrop
Imports KGTrayCalcDcm.clsDowncomer
Imports KGTrayCalcWeepage.clsWeepage

Namespace KGTrayCalcDesign
Partial Public Class TrDTray
#Region "Internal Variable Declarations"
#End Region
#Region "Inputs from form"
    ''' <summary>
    ''' Separator count: the stored value when an override is active, otherwise recalculated from
    ''' the tower diameter on each read.
    ''' </summary>
    Public Property NoOfSeparators() As Double
        Get
            If _separatorsOverridden Then
                NoOfSeparators = _separatorsSet
            Else
                ' Nothing is cached here, so a change to TwrDiaIn changes the value returned on
                ' the next read.
                NoOfSeparators = _rateCalculator.NoOfSeparatorsCalcNew(TwrDiaIn)
            End If

        End Get
        Set(ByVal Value As Double)
            ' The override is recorded before the hydraulics run so that the run uses the new
            ' count.
            NoOfSeparatorsSet = Value
            RunHydraulicsCalc(1)
        End Set
    End Property

    ''' <summary>
    ''' Gauge of the L units: a positive override wins, valve types 5 and 23 default to 18, and
    ''' every other type defaults to 16.
    ''' </summary>
    Public Property intLUnitGa() As Short
        Get
            If _lUnitGaOverride > 0 Then
                intLUnitGa = _lUnitGaOverride
            ElseIf intValveTypeNum = 5 Or intValveTypeNum = 23 Then
                intLUnitGa = 18
            Else
                intLUnitGa = 16
            End If
        End Get
        Set(ByVal Value As Short)
            ' Storing 0 or a negative value clears the override, so the default chosen by valve
            ' type applies again.
            _lUnitGaOverride = Value
            PropagateDesignChange(0, 1, False, False)
        End Set
    End Property
    ''' <summary>
    ''' Stores the gauge without recalculating. A positive value also raises isLUnitF, but a zero
    ''' value clears the override and leaves isLUnitF as it was.
    ''' </summary>
    Public WriteOnly Property intLUnitGaSet() As Short
        Set(ByVal Value As Short)
            If Value > 0 Then
                isLUnitF = True
            End If
            _lUnitGaOverride = Value
        End Set
    End Property
    Public Property isLUnitF() As Boolean
        Get
            isLUnitF = _lUnitFlag
        End Get
        Set(ByVal Value As Boolean)
            _lUnitFlag = Value
        End Set
    End Property

    ''' <summary>
    ''' Gauge of the H units: a positive override, otherwise 14 for every valve type.
    ''' </summary>
    Public Property intHUnitGa() As Short
        Get
            If _hUnitGaOverride > 0 Then
                intHUnitGa = _hUnitGaOverride
            Else
                intHUnitGa = 14
            End If
        End Get
        Set(ByVal Value As Short)
            _hUnitGaOverride = Value
            PropagateDesignChange(0, 1, False, False)
        End Set
    End Property
    ''' <summary>
    ''' Stores the gauge without recalculating. Only a positive value sets isHUnitF, and zero leaves
    ''' the flag unchanged.
    ''' </summary>
    Public WriteOnly Property intHUnitGaSet() As Short
        Set(ByVal Value As Short)
            If Value > 0 Then
                isHUnitF = True
            End If
            _hUnitGaOverride = Value
        End Set
    End Property
    Public Property isHUnitF() As Boolean
        Get
            isHUnitF = _hUnitFlag
        End Get
        Set(ByVal Value As Boolean)
            _hUnitFlag = Value
        End Set
    End Property


#End Region


#Region " Properties of Imperial values"
#Region "Tray Geometry"


    ''' <summary>
    ''' Row pitch in display units. The setter converts to metres and goes through RowPitchM, so it
    ''' stores an override only when the value is positive.
    ''' </summary>
    Public Property RowPitch() As Double
        Set(ByVal Value As Double)
            RowPitchM = Value * _unitConverter.SmallDimConversionFactor
            ' This setter passes 7 as the first argument, where the other setters in this file
            ' pass 0.
            PropagateDesignChange(7, 1, False, False)
        End Set
        Get
            RowPitch = RowPitchM / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Row pitch in inches: the override converted from metres, or else the smallest row pitch
    ''' across the active panels. For example, with three panels at 4.0, 3.5 and 3.75 the result is
    ''' 3.5.
    ''' </summary>
    Public ReadOnly Property RowPitchIn() As Double
        Get
            Dim dblPitch As Double
            If _rowPitchOverride.HasCoverage Then
                dblPitch = _rowPitchOverride.CoverageValue / _unitConverter.MtoInCFac
            Else
                ' The first panel is always read. A _panelCount of 0 or 1 compares nothing more,
                ' and a count above 6 compares no more than six panels.
                dblPitch = FirstPanel2.RowPitchIn
                If _panelCount > 1 Then
                    If dblPitch > SecondPanel2.RowPitchIn Then
                        dblPitch = SecondPanel2.RowPitchIn
                    End If
                End If
                If _panelCount > 2 Then
                    If dblPitch > ThirdPanel2.RowPitchIn Then
                        dblPitch = ThirdPanel2.RowPitchIn
                    End If
                End If
                If _panelCount > 3 Then
                    If dblPitch > FourthPanel2.RowPitchIn Then
                        dblPitch = FourthPanel2.RowPitchIn
                    End If
                End If
                ' Above four panels the fifth panel is compared, and above five the sixth.
                If _panelCount > 4 Then
                    If dblPitch > FifthPanel2.RowPitchIn Then
                        dblPitch = FifthPanel2.RowPitchIn
                    End If
                End If
                If _panelCount > 5 Then
                    If dblPitch > SixthPanel2.RowPitchIn Then
                        dblPitch = SixthPanel2.RowPitchIn
                    End If
                End If
            End If
            RowPitchIn = dblPitch
        End Get
    End Property

    ''' <summary>
    ''' Metre form of the row pitch. Reading it goes through RowPitchIn, so the panel minimum comes
    ''' back when there is no override.
    ''' </summary>
    Public Property RowPitchM() As Double
        Get
            RowPitchM = RowPitchIn * _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' A value of zero or less turns off the override but keeps the old CoverageValue
            ' stored.
            If Value > 0.0# Then
                _rowPitchOverride.CoverageValue = Value
                _rowPitchOverride.HasCoverage = True
                ' While the row pitch lock is active, a new pitch override clears both linked
                ' pitch flags.
                If _rowPitchLock.HasCoverage Then
                    _pitchLinkedFirst.HasCoverage = False
                    _pitchLinkedSecond.HasCoverage = False
                End If
            Else
                _rowPitchOverride.HasCoverage = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reports a row pitch override only when isFlexiproTray is set. For any other tray it is
    ''' always False, even if an override is stored.
    ''' </summary>
    Public ReadOnly Property isRowPitchF() As Boolean
        Get
            If isFlexiproTray Then
                isRowPitchF = _rowPitchOverride.HasCoverage
            Else
                isRowPitchF = False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Minimum pitch in inches, banded by cap size. The cap size comes from _pitchOverride (not the
    ''' row pitch override) when that is set, and otherwise from NominalCapSizeIn.
    ''' </summary>
    Public ReadOnly Property PitchMinIn() As Double
        Get
            Dim dblCapSize As Double
            If _pitchOverride.HasCoverage Then
                dblCapSize = _pitchOverride.CoverageValue / _unitConverter.MtoInCFac
            Else
                dblCapSize = NominalCapSizeIn
            End If
            ' The bands are below 2.5, below 3.6, below 4.5, and all larger sizes. For example, a
            ' 3.0 cap gives 3.75.
            If dblCapSize < 2.5 Then
                PitchMinIn = 2.5
            ElseIf dblCapSize < 3.6 Then
                PitchMinIn = 3.75
            ElseIf dblCapSize < 4.5 Then
                PitchMinIn = 5.0#
            Else
                PitchMinIn = 7.5
            End If
        End Get
    End Property

    ''' <summary>
    ''' Minimum row pitch, using the same cap size source and bands as PitchMinIn. For example, a
    ''' 3.0 cap gives 3.7, a little under its pitch minimum of 3.75.
    ''' </summary>
    Public ReadOnly Property RowPitchMinIn() As Double
        Get
            Dim dblCapSize As Double
            If _pitchOverride.HasCoverage Then
                dblCapSize = _pitchOverride.CoverageValue / _unitConverter.MtoInCFac
            Else
                dblCapSize = NominalCapSizeIn
            End If
            If dblCapSize < 2.5 Then
                RowPitchMinIn = 2.6
            ElseIf dblCapSize < 3.6 Then
                RowPitchMinIn = 3.7
            ElseIf dblCapSize < 4.5 Then
                RowPitchMinIn = 4.65
            Else
                RowPitchMinIn = 7.0#
            End If
        End Get
    End Property

    ''' <summary>
    ''' Maximum pitch, using the same bands. The two smallest bands both give 4.5, so any cap below
    ''' 3.6 has the same upper limit.
    ''' </summary>
    Public ReadOnly Property PitchMaxIn() As Double
        Get
            Dim dblCapSize As Double
            If _pitchOverride.HasCoverage Then
                dblCapSize = _pitchOverride.CoverageValue / _unitConverter.MtoInCFac
            Else
                dblCapSize = NominalCapSizeIn
            End If
            If dblCapSize < 2.5 Then
                PitchMaxIn = 4.5
            ElseIf dblCapSize < 3.6 Then
                PitchMaxIn = 4.5
            ElseIf dblCapSize < 4.5 Then
                PitchMaxIn = 6.0#
            Else
                PitchMaxIn = 9.0#
            End If
        End Get
    End Property

    ''' <summary>
    ''' Inch form of NetRiseM for the given panel.
    ''' </summary>
    Private ReadOnly Property NetRiseInches(ByVal Pnl As KGTrayObjects.Panel) As Double
        Get
            NetRiseInches = NetRiseM(Pnl) / _unitConverter.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' For valve type 0 the net rise is leg length minus tray thickness. Every other type uses the
    ''' metre-based NetRiseM converted to inches.
    ''' </summary>
    Public ReadOnly Property NetRiseStdIn(ByVal Pnl As KGTrayObjects.Panel) As Double
        Get
            If intValveTypeNum = 0 Then
                NetRiseStdIn = LegLgtIn - TrayThkIn
            Else
                NetRiseStdIn = NetRiseInches(Pnl)
            End If
        End Get
    End Property

    Public Property NetRise(ByVal Pnl As KGTrayObjects.Panel) As Double
        Get
            ' Multiplying by MtoInCFac gives metres, and dividing by SmallDimConversionFactor
            ' gives display units. The setter reverses this before storing.
            NetRise = NetRiseStdIn(Pnl) * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' Setting from display units converts to metres and then applies the same rule as the
            ' NetRiseM setter: only a positive value turns the override on.
            NetRiseM(Pnl) = Value * _unitConverter.SmallDimConversionFactor
            PropagateDesignChange(0, 1, False, False)
        End Set
    End Property

    Public Property NetRiseM(ByVal Pnl As KGTrayObjects.Panel) As Double
        Set(ByVal Value As Double)


            ' The value is stored even when it is zero or negative. Only the flag below depends on
            ' its sign.
            _netRiseOverride.CoverageValue = Value

            If Value > 0.0# Then
                'Force use of entered values
                _netRiseOverride.HasCoverage = True
            Else
                _netRiseOverride.HasCoverage = False
            End If


        End Set
        Get
            'Returns value in metres
            If _applySieveJetFactor Then
                ' In the sieve jet branch a flagged override wins over the fixed values for each
                ' valve type.
                If isNetRiseF Then
                    NetRiseM = _netRiseOverride.CoverageValue
                ElseIf intValveTypeNum = 7 Then
                    NetRiseM = 0.005
                ElseIf intValveTypeNum = 9 Then
                    ' Valve type 9 picks a rise from the index, going up in 0.001 steps from 0.006
                    ' at index 0 to 0.014 at index 8. An index outside 0 to 8 matches no case, so
                    ' the getter returns 0.
                    Select Case _netRiseIndex
                        Case 0
                            NetRiseM = 0.006
                        Case 1
                            NetRiseM = 0.007
                        Case 2
                            NetRiseM = 0.008
                        Case 3
                            NetRiseM = 0.009
                        Case 4
                            NetRiseM = 0.01
                        Case 5
                            NetRiseM = 0.011
                        Case 6
                            NetRiseM = 0.012
                        Case 7
                            NetRiseM = 0.013
                        Case 8
                            NetRiseM = 0.014
                    End Select
                Else
                    ' All other types in this branch derive the rise from the leg gap for the
                    ' current tray thickness.
                    NetRiseM = CalcLegGapIn(TrayThkIn) * _unitConverter.MtoInCFac
                End If
            ElseIf isCompetitorDesign Then
                If intValveTypeNum = 7 Then
                    NetRiseM = 0.006
                Else
                    If NetRiseCompIn < 0.38 Then
                        NetRiseM = 0.01
                    Else
                        NetRiseM = 0.014
                    End If
                End If
            Else
                Select Case intValveTypeNum
                    Case 7, 8, 9, 10, 36
                        ' These valve types return the stored CoverageValue directly without
                        ' checking the override flag, so a value cleared by a non-positive entry
                        ' is still returned.
                        NetRiseM = _netRiseOverride.CoverageValue
                    Case 1, 2, 13
                        Dim dblNetRiseIn As Double
                        If isHeavies Then
                            ' Blends the rises of the L and H units by the panel's heavies
                            ' percentage. For example, 25% with rises of 0.30 and 0.40 gives
                            ' 0.75·0.30 + 0.25·0.40 = 0.325 inches.
                            dblNetRiseIn = (1.0# - 0.01 * Pnl.pctHeavys) * LUnitNetRiseValue + Pnl.pctHeavys * 0.01 * HUnitNetRiseValue
                        Else
                            dblNetRiseIn = LUnitNetRiseValue
                        End If
                        ' The blend is worked out in inches and converted to metres only at the
                        ' end.
                        NetRiseM = dblNetRiseIn * _unitConverter.MtoInCFac
                    Case Else
                        NetRiseM = CalcLegGapIn(TrayThkIn) * _unitConverter.MtoInCFac

                End Select
            End If
        End Get
    End Property

    ''' <summary>
    ''' Index used to choose a type 9 net rise in the sieve jet branch of NetRiseM.
    ''' </summary>
    Public Property intNetRiseIndexNew() As Short
        Get
            intNetRiseIndexNew = _netRiseIndex
        End Get
        Set(ByVal Value As Short)
            ' The setter also acts when the index is unchanged but an override is active, so
            ' picking an index always removes a typed value and triggers recalculation.
            If _netRiseIndex <> Value Or isNetRiseF Then
                _netRiseIndex = Value
                _netRiseOverride.HasCoverage = False
                PropagateDesignChange(0, 1, False, False)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Competitor designs always count as overridden, whatever the stored flag says.
    ''' </summary>
    Public ReadOnly Property isNetRiseF() As Boolean
        Get
            If isCompetitorDesign Then
                isNetRiseF = True
            Else
                isNetRiseF = _netRiseOverride.HasCoverage
            End If
        End Get
    End Property

    Public ReadOnly Property LUnitThkIn() As Double
        Get
            ' The thickness of the L units follows their gauge, so changing intLUnitGa changes the
            ' thickness, the leg gap and the net rise below.
            LUnitThkIn = _trayFunc.UniThkIn(intLUnitGa)
        End Get
    End Property
    Public ReadOnly Property LUnitThk() As Double
        Get
            ' Display form: inches times MtoInCFac gives metres, and dividing by
            ' SmallDimConversionFactor gives display units.
            LUnitThk = LUnitThkIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
    End Property
    Public ReadOnly Property LUnitNetRise() As Double
        Get
            LUnitNetRise = LUnitNetRiseValue * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
    End Property
    Public ReadOnly Property HUnitNetRise() As Double
        Get
            HUnitNetRise = HUnitNetRiseValue * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
    End Property
    Private ReadOnly Property LUnitNetRiseValue() As Double
        Get
            ' Net rise in inches of the L units, taken from the leg gap at their own thickness
            ' rather than at the tray thickness.
            LUnitNetRiseValue = CalcLegGapIn(LUnitThkIn)
        End Get
    End Property

    Public ReadOnly Property HUnitThkIn() As Double
        Get
            ' The thickness of the H units follows intHUnitGa, which defaults to 14 when there is
            ' no override.
            HUnitThkIn = _trayFunc.UniThkIn(intHUnitGa)
        End Get
    End Property
    Public ReadOnly Property HUnitThk() As Double
        Get
            HUnitThk = HUnitThkIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
    End Property
    Private ReadOnly Property HUnitNetRiseValue() As Double
        Get
            ' Net rise of the H units, derived the same way from their own thickness. NetRiseM
            ' uses it when blending by the heavies percentage.
            HUnitNetRiseValue = CalcLegGapIn(HUnitThkIn)
        End Get
    End Property

    ''' <summary>
    ''' Open area of a competitor valve, picked by valve type 50 to 54 and then by hole diameter, or
    ''' for 53 and 54 by gauge and leg length. The tabled value is scaled by 1E-06 at the end.
    ''' </summary>
    Private ReadOnly Property CompValveOpenArea() As Double
        Get
            Dim dblArea As Double
            ' Select Case on a Double matches only exact values, so _compHoleDia and LegLgtComp
            ' must equal these literals exactly or the Case Else area is used.
            Select Case intCompValveTypeNum
                Case 50
                    Select Case _compHoleDia
                        Case 0.3125
                            dblArea = 455.69
                        Case 0.33125
                            dblArea = 494.07
                        Case 0.3543
                            dblArea = 542.95
                        Case Else
                            dblArea = 336.81
                    End Select
                Case 51
                    Select Case _compHoleDia
                        Case 0.3125
                            dblArea = 576.66
                        Case 0.33125
                            dblArea = 622.29
                        Case 0.3543
                            dblArea = 680.1
                        Case 0.375
                            dblArea = 733.62
                        Case 0.4375
                            dblArea = 904.45
                        Case 0.5
                            dblArea = 1089.16
                        Case Else
                            dblArea = 433.58
                    End Select
                Case 52
                    Select Case _compHoleDia
                        Case 0.3125
                            dblArea = 1637.14
                        Case 0.33125
                            dblArea = 1746.4
                        Case 0.3543
                            dblArea = 1882.43
                        Case 0.375
                            dblArea = 2006.2
                        Case 0.4375
                            dblArea = 2389.13
                        Case 0.5
                            dblArea = 2785.93
                        Case Else
                            dblArea = 1281.97
                    End Select
                Case 53
                    ' For types 53 and 54, gauges 14, 12 and any unlisted gauge are keyed on leg
                    ' lengths 0.375, 0.4375 and 0.5. Gauges 20, 25, 30 and 35 are keyed on 9.5,
                    ' 11.1 and 12.7.
                    Select Case intTrayThkGaComp
                        Case 14
                            Select Case LegLgtComp
                                Case 0.375
                                    dblArea = 959.78
                                Case 0.4375
                                    dblArea = 1144.18
                                Case 0.5
                                    dblArea = 1328.58
                                Case Else
                                    dblArea = 775.38
                            End Select
                        Case 12
                            Select Case LegLgtComp
                                Case 0.375
                                    dblArea = 871.57
                                Case 0.4375
                                    dblArea = 1055.97
                                Case 0.5
                                    dblArea = 1240.37
                                Case Else
                                    dblArea = 687.16
                            End Select
                        Case 20
                            Select Case LegLgtComp
                                Case 9.5
                                    dblArea = 948.48
                                Case 11.1
                                    dblArea = 1133.0#
                                Case 12.7
                                    dblArea = 1317.52
                                Case Else
                                    dblArea = 763.95
                            End Select
                        Case 25
                            Select Case LegLgtComp
                                Case 9.5
                                    dblArea = 890.36
                                Case 11.1
                                    dblArea = 1074.88
                                Case 12.7
                                    dblArea = 1259.41
                                Case Else
                                    dblArea = 705.84
                            End Select
                        Case 30
                            Select Case LegLgtComp
                                Case 9.5
                                    dblArea = 832.24
                                Case 11.1
                                    dblArea = 1016.77
                                Case 12.7
                                    dblArea = 1201.29
                                Case Else
                                    dblArea = 647.72
                            End Select
                        Case 35
                            Select Case LegLgtComp
                                Case 9.5
                                    dblArea = 774.12
                                Case 11.1
                                    dblArea = 958.65
                                Case 12.7
                                    dblArea = 1143.17
                                Case Else
                                    dblArea = 589.6
                            End Select
                        Case Else
                            Select Case LegLgtComp
                                Case 0.375
                                    dblArea = 783.34
                                Case 0.4375
                                    dblArea = 967.75
                                Case 0.5
                                    dblArea = 1152.15
                                Case Else
                                    dblArea = 598.94
                            End Select
                    End Select
                Case 54
                    Select Case intTrayThkGaComp
                        Case 14
                            Select Case LegLgtComp
                                Case 0.375
                                    dblArea = 2009.13
                                Case 0.4375
                                    dblArea = 2395.14
                                Case 0.5
                                    dblArea = 2781.16
                                Case Else
                                    dblArea = 1623.11
                            End Select
                        Case 12
                            Select Case LegLgtComp
                                Case 0.375
                                    dblArea = 1824.47
                                Case 0.4375
                                    dblArea = 2210.49
                                Case 0.5
                                    dblArea = 2596.5
                                Case Else
                                    dblArea = 1438.46
                            End Select
                        Case 20
                            Select Case LegLgtComp
                                Case 9.5
                                    dblArea = 1984.4
                                Case 11.1
                                    dblArea = 2370.93
                                Case 12.7
                                    dblArea = 2757.07
                                Case Else
                                    dblArea = 1598.66
                            End Select
                        Case 25
                            Select Case LegLgtComp
                                Case 9.5
                                    dblArea = 1863.18
                                Case 11.1
                                    dblArea = 2249.32
                                Case 12.7
                                    dblArea = 2635.45
                                Case Else
                                    dblArea = 1477.04
                            End Select
                        Case 30
                            Select Case LegLgtComp
                                Case 9.5
                                    dblArea = 1741.56
                                Case 11.1
                                    dblArea = 2127.7
                                Case 12.7
                                    dblArea = 2513.83
                                Case Else
                                    dblArea = 1355.43
                            End Select
                        Case 35
                            Select Case LegLgtComp
                                Case 9.5
                                    dblArea = 1619.95
                                Case 11.1
                                    dblArea = 2006.08
                                Case 12.7
                                    dblArea = 2392.22
                                Case Else
                                    dblArea = 1233.81
                            End Select
                        Case Else
                            Select Case LegLgtComp
                                Case 0.375
                                    dblArea = 1639.79
                                Case 0.4375
                                    dblArea = 2025.81
                                Case 0.5
                                    dblArea = 2411.83
                                Case Else
                                    dblArea = 1253.78
                            End Select
                    End Select
                Case Else
                    ' Unknown competitor types get a small nonzero area, which becomes 1E-09 after
                    ' scaling.
                    dblArea = 0.001
            End Select
            ' For example, type 50 with a 0.3125 hole gives 455.69 × 1E-06 = 0.00045569.
            CompValveOpenArea = dblArea * 0.000001
        End Get
    End Property


#End Region
#End Region


#Region "Preparation of Outputs"
    ''' <summary>
    ''' Element count from the calculated separator count only. An override made through
    ''' NoOfSeparatorsSet is not used here.
    ''' </summary>
    Public ReadOnly Property NoOfElements() As Short
        Get
            Dim dblSeparators As Double
            dblSeparators = _rateCalculator.NoOfSeparatorsCalcNew(TwrDiaIn)
            ' Raises any result below one to one, so the count is never zero or negative.
            If dblSeparators < 1.0# Then
                dblSeparators = 1.0#
            End If
            ' Counts of 30000 or more return 0 instead of reaching CShort, whose Short range would
            ' overflow. CShort rounds to the nearest whole number with halves going to even, so
            ' 7.6 gives 8 and 2.5 gives 2.
            If dblSeparators < 30000.0# Then
                NoOfElements = CShort(dblSeparators)
            Else
                NoOfElements = 0
            End If
        End Get
    End Property
    Public WriteOnly Property NoOfSeparatorsSet() As Double
        Set(ByVal Value As Double)
            ' If changed from the calculated value, record it as externally provided
            If Value > 0.0# And Value <> _rateCalculator.NoOfSeparatorsCalcNew(TwrDiaIn) Then
                ' The override is kept only when it is positive and differs from the calculated
                ' value. Otherwise the flag is cleared, so the count goes on following the tower
                ' diameter.
                Me._separatorsSet = Value
                Me._separatorsOverridden = True
            Else
                Me._separatorsOverridden = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' True while a separator count differing from the calculated one is in force.
    ''' </summary>
    Public ReadOnly Property isNoOfSeparatorsF() As Boolean
        Get
            isNoOfSeparatorsF = _separatorsOverridden
        End Get
    End Property


#End Region
End Class
End Namespace
