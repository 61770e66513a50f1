' Tray-level design properties of TrDTray: flags and codes that classify the tray from its valve
' type number, plus unit codes, tray thickness, hole and manhole diameters, weir height and open
' area. Most inputs follow one pattern: a coverage object or flag records whether a value was
' supplied, and the getter returns that value or else a default chosen by valve type, tray
' thickness or width mode. Public setters that take GUI units convert by a unit factor, store the
' value, then call TrayGeomCalc or PropagateDesignChange to recompute, while the matching
' write-only ...Set properties only store. Setting intValveTypeNum copies the type flags down to
' the downcomer and panel objects before SetDefaultTrayDetails runs.
Option Strict Off
Option Explicit On

Imports System.Math
Imports KGTrayObjects

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Fraction of the tray liquid flow assigned to the side downcomer, chosen by _panelCount;
    ''' counts not listed (for example 5) fall through every case and return 0.
    ''' </summary>
    Public ReadOnly Property rtFlowToSdc() As Double
        Get
            Select Case _panelCount
                Case 1
                    rtFlowToSdc = 1.0
                Case 2
                    If isKittelTray Or isDiscAndDonutTray Then
                        rtFlowToSdc = 1.0
                    Else
                        rtFlowToSdc = 0.5
                    End If
                Case 3
                    ' With any of these widths or the tower diameter at zero, the chord-length
                    ' ratio is not used and a flat third is returned.
                    If FirstDowncomer.TopWdt = 0.0# Or ThirdDowncomer.TopWdt = 0.0# Or TwrDiaM = 0.0# Then
                        rtFlowToSdc = 0.3333
                    Else
                        ' Averages the first downcomer's share of the total chord length with one
                        ' third. Example: chords First=1, Third=2, Fourth=2 give 1/(2+2+2)=0.1667,
                        ' then (0.1667+0.3333)/2=0.25.
                        rtFlowToSdc = (FirstDowncomer.TopChordLgtM / (2.0 * FirstDowncomer.TopChordLgtM + FourthDowncomer.TopChordLgtM + ThirdDowncomer.TopChordLgtM) + 0.3333) / 2.0
                    End If
                Case 4
                    rtFlowToSdc = 0.25
                Case 6
                    rtFlowToSdc = (1.0 / 6.0)
            End Select
        End Get
    End Property

    ''' <summary>
    ''' A stored override wins; otherwise the default depends on the limited-width mode, with 1.25
    ''' scaled by MtoInCFac in the normal case.
    ''' </summary>
    Public Property WeirHtUFM() As Double               'Get and Set
        Get
            If QPLQOn.HasCoverage Then
                WeirHtUFM = QPLQOn.CoverageValue
            ElseIf _isLimitedWidth Then
                WeirHtUFM = (0.032)
            Else
                WeirHtUFM = (1.25 * _unitConverter.MtoInCFac)
            End If
        End Get
        Set(ByVal Value As Double)
            QPLQOn.CoverageValue = Value
            ' A zero or negative value clears the override, so the getter falls back to its
            ' default.
            If Value > 0.0 Then
                QPLQOn.HasCoverage = True
            Else
                QPLQOn.HasCoverage = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' GUI-unit view of WeirHtUFM; the setter converts by HeightConversionFactor and then reruns
    ''' the tray geometry.
    ''' </summary>
    Public Property WeirHtUF() As Double                'Get and Set
        Get
            WeirHtUF = WeirHtUFM / _unitConverter.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            WeirHtUFM = Value * _unitConverter.HeightConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    Public ReadOnly Property isWeirHtUFF() As Boolean           'Get Only
        Get
            isWeirHtUFF = QPLQOn.HasCoverage
        End Get
    End Property

    ''' <summary>
    ''' Sieve, Flexipro and bubble-cap checks read the intValveTypeNum getter, so they see the
    ''' remapped code when sieve-jet or competitor mapping is active.
    ''' </summary>
    Public ReadOnly Property isSieveTray() As Boolean                   'Get Only
        Get
            isSieveTray = False
            If intValveTypeNum = 11 Then
                isSieveTray = True
            End If
        End Get
    End Property

    Public ReadOnly Property isFlexiproTray() As Boolean                'Get Only
        Get
            isFlexiproTray = False
            If intValveTypeNum = 44 Then
                isFlexiproTray = True
            End If
        End Get
    End Property

    Public ReadOnly Property isMaxFrac() As Boolean                 'Get Only
        Get
            isMaxFrac = isMaxFracF
        End Get
    End Property

    Public ReadOnly Property isBubbleCapTray() As Boolean           'Get Only
        Get
            If intValveTypeNum = 19 Or intValveTypeNum = 35 Or intValveTypeNum = 20 Then
                isBubbleCapTray = True
            Else
                isBubbleCapTray = False
            End If
        End Get
    End Property

    '************************************************************ Thru-Bolted valve ***************************************************
    Public Property isThruBolted() As Boolean                   'Get and Set for Through-Bolted valve
        Get
            isThruBolted = isThruBoltedF
        End Get
        Set(ByVal Value As Boolean)
            isThruBoltedF = Value
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    Public WriteOnly Property isThruBoltedSet() As Boolean
        Set(ByVal Value As Boolean)
            isThruBoltedF = Value
        End Set
    End Property
    '***************************************************** End Thru-Bolted valve **************************************************

    '******************************************* PPF SF4 t1 *************************************************
    Public Property isClampingBarStraight() As Boolean          'Get and Set for PPF SF4 t1
        Get
            isClampingBarStraight = False
            If isSFrType3or4Trays = True Then
                isClampingBarStraight = isClampingBarStraightF
            End If
        End Get
        Set(ByVal Value As Boolean)
            isClampingBarStraightF = Value
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    ''' <summary>
    ''' Stores the flag without rerunning the geometry.
    ''' </summary>
    Public WriteOnly Property isClampingBarStraightSet() As Boolean
        Set(ByVal Value As Boolean)
            isClampingBarStraightF = Value
        End Set
    End Property
    '*********************************** End PPF SF4 t1 *****************************************************************

    Public Property intBubblePromotersType() As Short      'Get and Set. Bubble promoters apply only to PPF SF, PPF MF and MVG SF trays in v4.6
        Get
            If isSFrType3or4Trays Or FirstDowncomer.isSFTrays3T Or FirstDowncomer.isSFTraysWithMF Or isSFrType1Trays Then
                If isBubblePromotersSetOnPanels Then                ' If Bubble promoters set on panels overwrite this field
                    intBubblePromotersType = FirstPanel.intBubblePromotersType
                Else
                    intBubblePromotersType = intBubblePromoter      ' If not properly set on panels use this value.
                End If
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Short)
            ' Writing the current value changes nothing. A new value locks the tray-level type
            ' through isBubblePromotersTypeF, copies it to all six panels and reruns the geometry.
            If Not intBubblePromoter = Value Then
                isBubblePromotersTypeF = True
                intBubblePromoter = Value                           ' Field to store value in case not set on panels.
                FirstPanel.intBubblePromotersType = Value           'Set the proper one to the other even though one should be dummy after 4.6 if set on panels
                SecondPanel.intBubblePromotersType = Value
                ThirdPanel.intBubblePromotersType = Value
                FourthPanel.intBubblePromotersType = Value
                FifthPanel.intBubblePromotersType = Value
                SixthPanel.intBubblePromotersType = Value
                TrayGeomCalc(1, False, False)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Ignored once the type has been locked by the full setter or once any panel carries its own
    ''' promoter value, so a later plain store cannot overwrite either.
    ''' </summary>
    Public WriteOnly Property intBubblePromotersTypeSet() As Short      ' Set Only. Bubble promoters apply only to PPF SF, PPF MF and MVG SF trays in v4.6
        Set(ByVal Value As Short)
            If isBubblePromotersTypeF = False And isBubblePromotersSetOnPanels = False Then
                intBubblePromoter = Value
                FirstPanel.intBubblePromotersType = Value 'Set the proper one to the other even though one is always dummy after 4.6 for bubble promoters set properly on panels
                SecondPanel.intBubblePromotersType = Value
                ThirdPanel.intBubblePromotersType = Value
                FourthPanel.intBubblePromotersType = Value
                FifthPanel.intBubblePromotersType = Value
                SixthPanel.intBubblePromotersType = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' True when any panel in use has its promoter flag set and a positive value. Panels are
    ''' checked only up to intPasses; for example intPasses=3 checks the first three, and above 4
    ''' both the fifth and sixth are checked.
    ''' </summary>
    Public ReadOnly Property isBubblePromotersSetOnPanels() As Boolean      'Bubble promoters set on panels in v4.6 trays level fields should be ignored.
        Get
            If FirstPanel.isBubblePromF And FirstPanel.BubbleProm > 0.0# Then
                Return True
            Else
                If intPasses > 1 Then
                    If SecondPanel.isBubblePromF And SecondPanel.BubbleProm > 0.0# Then Return True
                End If
                If intPasses > 2 Then
                    If ThirdPanel.isBubblePromF And ThirdPanel.BubbleProm > 0.0# Then Return True
                End If
                If intPasses > 3 Then
                    If FourthPanel.isBubblePromF And FourthPanel.BubbleProm > 0.0# Then Return True
                End If
                If intPasses > 4 Then
                    If FifthPanel.isBubblePromF And FifthPanel.BubbleProm > 0.0# Then Return True
                    If SixthPanel.isBubblePromF And SixthPanel.BubbleProm > 0.0# Then Return True
                End If
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Lock flag backed by _isBubbleSetLocked; raised by the intBubblePromotersType setter and read
    ''' by intBubblePromotersTypeSet.
    ''' </summary>
    Public Property isBubblePromotersTypeF() As Boolean            ' Get and Set
        Get
            isBubblePromotersTypeF = _isBubbleSetLocked
        End Get
        Set(ByVal Value As Boolean)
            _isBubbleSetLocked = Value
        End Set
    End Property


    ''' <summary>
    ''' Backed by _isIterating.
    ''' </summary>
    Public Property isGeomNeed() As Boolean                'Get and Set
        Get
            isGeomNeed = _isIterating
        End Get
        Set(ByVal Value As Boolean)
            _isIterating = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter can return a different code from the one stored. With _applySieveJetFactor,
    ''' intValveTypeNumFromKGT codes 9, 1 and 3 map to 1, 11 and 7, and any other falls back to the
    ''' stored field. In competitor designs, the code comes from intCompValveTypeNum instead.
    ''' </summary>
    Public Property intValveTypeNum() As Short              'Get and Set Number code for valve type
        Get
            If _applySieveJetFactor Then
                Select Case intValveTypeNumFromKGT
                    Case 9
                        intValveTypeNum = 1
                    Case 1
                        intValveTypeNum = 11
                    Case 3
                        intValveTypeNum = 7
                    Case Else
                        intValveTypeNum = intValveTypeNumF
                End Select
            ElseIf isCompetitorDesign Then
                Select Case intCompValveTypeNum
                    Case 50             'Normal MD (Non-DJ) design so point to the proper valve type
                        intValveTypeNum = 7
                    Case 51, 52         '3-lug VG9 or MVG EW design as if Std. Velocity flow valve
                        intValveTypeNum = 9
                    Case Else           'Superfrac, Nye, SFG or ADJ MD (DJ1 ) design on TDVG MD (before rebuild as ADJ MDs)
                        intValveTypeNum = 0
                End Select
            Else
                intValveTypeNum = intValveTypeNumF
            End If
        End Get
        Set(ByVal Value As Short)
            intValveTypeNumF = Value
            ' Code 6 forces the net-rise override value to 0.305 scaled by MtoInCFac. For other
            ' codes the value is reset to 0 unless isNetRiseF marks a user-set net rise.
            If intValveTypeNumF = 6 Then 'Nye trays
                _netRiseOverride.CoverageValue = 0.305 * _unitConverter.MtoInCFac       'Assign the not standard max value
            ElseIf Not isNetRiseF Then
                _netRiseOverride.CoverageValue = 0.0                    'and reset to default
            End If
            ' The downcomer and panel flags are refreshed before SetDefaultTrayDetails, so the
            ' defaults are computed with the flags of the new type.
            UpdateDowncomerFlags(FirstDowncomer)
            UpdateDowncomerFlags(CenterDowncomer)
            UpdateDowncomerFlags(ThirdDowncomer)
            UpdateDowncomerFlags(FourthDowncomer)
            UpdateDowncomerFlags(ThirdDowncomer2)
            UpdateDowncomerFlags(DcmSix)
            UpdatePanelFlags(FirstPanel2)
            UpdatePanelFlags(SecondPanel2)
            UpdatePanelFlags(ThirdPanel2)
            UpdatePanelFlags(FourthPanel2)
            UpdatePanelFlags(FifthPanel2)
            UpdatePanelFlags(SixthPanel2)
            SetDefaultTrayDetails(True)
        End Set
    End Property

    Public Property intCompValveTypeNum() As Short   'Get and Set Number for competitor design valve type
        Get
            intCompValveTypeNum = intCompValveTypeNumF
        End Get
        Set(ByVal Value As Short)
            intCompValveTypeNumF = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps internal valve codes to export codes; any code not listed, such as 3, returns 0 and
    ''' cannot be told apart from code 0.
    ''' </summary>
    Public ReadOnly Property intValveTypeExport() As Short     'Get Only. A value just for export
        Get
            Select Case intValveTypeNum
                Case 0
                    intValveTypeExport = 0                                  'Type 1 (Superfrac)
                Case 1
                    intValveTypeExport = 1                                  'Type 2 (MVG T II)
                Case 13
                    intValveTypeExport = 2                                  'Type 3 (Alternate MVG T 1) 
                Case 9
                    intValveTypeExport = 3                                  'Variable Flow
                Case 2
                    intValveTypeExport = 4                                  'Type 5 (MD)
                Case 5
                    intValveTypeExport = 5                                  'Type 6 (MF)
                Case 7
                    intValveTypeExport = 6                                  'Type 7 (Std Vel)
                Case 8
                    intValveTypeExport = 7                                  'Type 12 (Sigma)
                Case 23
                    intValveTypeExport = 8                                  'Type S14 (Sieve)
                Case 24
                    intValveTypeExport = 9                                  'Type DV4 (ProValve)
                Case 15
                    intValveTypeExport = 10                                 'Type DV7 (Hexagonal)
                Case 11
                    intValveTypeExport = 11                                 'Sieve cum MVG T1F
                Case 6
                    intValveTypeExport = 15                                 'Type 10 (Nye Rotating)
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Copies the tray-level type flags onto one downcomer; code 24 and the Flexipro code 44 both
    ''' set isProValveTrays.
    ''' </summary>
    Private Sub UpdateDowncomerFlags(ByRef DowncomerNum As Downcomer)
        With DowncomerNum
            .isSFrTrays = isSuperFracTrays
            .isNyeTrays = _isNyeInsertEnabled
            .isBubbleCapTray = isBubbleCapTray
            .isKittelTray = isKittelTray
            .isDiscAndDonutTray1 = isDiscAndDonutTray
            .isBaffleTray = isBaffleTray
            If intValveTypeNum = 24 Or isFlexiproTray Then
                .isProValveTrays = True
            Else
                .isProValveTrays = False
            End If
        End With
    End Sub

    Private Sub UpdatePanelFlags(ByRef PnlNum As Panel)
        With PnlNum
            .isSieveTray = isSieveTray
            .isBiFrac = HasBiFraction
            .isBubbleCapTray = isBubbleCapTray
            ' BasePitchMinIn is written only for bubble-cap trays; for other types the panel keeps
            ' whatever value it had.
            If isBubbleCapTray Then .BasePitchMinIn = PitchMinIn 'Needed for Pitch checks
        End With
    End Sub

    ''' <summary>
    ''' Computed only when _applySieveJetFactor is set; otherwise the getter returns the default 0.
    ''' The setter writes through intAUnitCodeSet, so it changes the A unit code, not a separate
    ''' field.
    ''' </summary>
    Public Property intUnitCode() As Short
        Get
            If _applySieveJetFactor Then
                If IsVentValveType Then
                    If isMaxFrac Then
                        If SetAsType5MaxFracF Then
                            intUnitCode = 2
                        Else
                            intUnitCode = 1
                        End If
                    Else
                        intUnitCode = 2
                    End If
                ElseIf intValveTypeNum = 0 Or intValveTypeNum = 3 Then
                    If isAUnitCodeF Then
                        intUnitCode = _unitCodeOverride
                    ElseIf TrayThkIn < 0.1378 Then
                        intUnitCode = 1
                    Else
                        intUnitCode = 3
                    End If
                Else
                    intUnitCode = 0
                End If
            End If
        End Get
        Set(ByVal Value As Short)
            intAUnitCodeSet = Value
            PropagateDesignChange(0, 1, False, False)
        End Set
    End Property

    ''' <summary>
    ''' Competitor designs always report 1; otherwise a stored override is returned, or else the
    ''' thickness-based default.
    ''' </summary>
    Public Property intAUnitCode() As Short         'Get and Set
        Get
            If isCompetitorDesign = True Then       'In Competitor valve type KGT, set the Unit Code to Type 5 for others
                Return 1                            'It used to be kV for SFs but not anymore now kFspec=0.0
            ElseIf isAUnitCodeF = True Then
                Return intAUnitCodeF
            Else
                Return intDefaultAUnitCode
            End If
        End Get
        Set(ByVal Value As Short)
            intAUnitCodeSet = Value
            ' Writes intValveTypeNumF directly rather than through intValveTypeNum, so the
            ' downcomer and panel flags and SetDefaultTrayDetails are not rerun here. Code 0
            ' selects valve code 3; any other code selects 0 unless isNyeTrays is set.
            If intAUnitCodeF = 0 Then
                intValveTypeNumF = 3
            ElseIf Not isNyeTrays Then
                intValveTypeNumF = 0
            End If
            PropagateDesignChange(0, 1, False, False)
        End Set
    End Property

    Public WriteOnly Property intAUnitCodeSet() As Short
        Set(ByVal Value As Short)
            intAUnitCodeF = Value
            ' The override flag is raised only when the value differs from the default at this
            ' moment, so writing the default clears it and the code then follows later thickness
            ' changes.
            If intAUnitCodeF <> intDefaultAUnitCode Then
                isAUnitCodeF = True
            Else
                isAUnitCodeF = False
            End If
        End Set
    End Property

    Public ReadOnly Property intDefaultAUnitCode() As Short
        Get
            If TrayThkIn < 0.1378 Then
                intDefaultAUnitCode = 1
            Else
                intDefaultAUnitCode = 3
            End If
        End Get
    End Property

    Public Property isAUnitCodeF() As Boolean
        Get
            isAUnitCodeF = isAUnitCodeFF
        End Get
        Set(ByVal Value As Boolean)
            isAUnitCodeFF = Value
        End Set
    End Property

    Public Property intTUnitCode() As Short         'Get and Set
        Get
            If isTUnitCodeF = True Then
                Return intTUnitCodeF
            Else
                Return intDefaultTUnitCode
            End If
        End Get
        Set(ByVal Value As Short)
            intTUnitCodeSet = Value
            PropagateDesignChange(0, 1, False, False)
        End Set
    End Property

    Public WriteOnly Property intTUnitCodeSet() As Short
        Set(ByVal Value As Short)
            intTUnitCodeF = Value
            ' The override flag is only ever raised here, never cleared; once set, a later write
            ' of the default value keeps it True.
            If intTUnitCodeF <> intDefaultTUnitCode Then isTUnitCodeF = True
        End Set
    End Property

    ''' <summary>
    ''' Constant default of 2.
    ''' </summary>
    Public ReadOnly Property intDefaultTUnitCode() As Short
        Get
            intDefaultTUnitCode = 2
        End Get
    End Property

    Public Property isTUnitCodeF() As Boolean
        Get
            isTUnitCodeF = isTUnitCodeFF
        End Get
        Set(ByVal Value As Boolean)
            isTUnitCodeFF = Value
        End Set
    End Property

    Public Property intMV1UnitCode() As Short
        Get
            If isMV1UnitCodeF = True Then
                Return intMV1UnitCodeF
            Else
                Return intDefaultMV1UnitCode
            End If
        End Get
        Set(ByVal Value As Short)
            intMV1UnitCodeSet = Value
            PropagateDesignChange(0, 1, False, False)
        End Set
    End Property

    Public WriteOnly Property intMV1UnitCodeSet() As Short
        Set(ByVal Value As Short)
            intMV1UnitCodeF = Value
            ' As with the T code, this only raises the override flag and never clears it.
            If intMV1UnitCodeF <> intDefaultMV1UnitCode Then isMV1UnitCodeF = True
        End Set
    End Property

    ''' <summary>
    ''' Default switches on tray thickness: below 0.0985 inch gives 0, otherwise 1.
    ''' </summary>
    Public ReadOnly Property intDefaultMV1UnitCode() As Short
        Get
            If TrayThkIn < 0.0985 Then
                Return 0
            Else
                Return 1
            End If
        End Get
    End Property

    Public Property isMV1UnitCodeF() As Boolean
        Get
            Return isMV1UnitCodeFF
        End Get
        Set(ByVal Value As Boolean)
            isMV1UnitCodeFF = Value
        End Set
    End Property


    ''' <summary>
    ''' Precedence: an explicit thickness (outside competitor BD designs), then the competitor gauge
    ''' mapping, then the gauge table when a gauge is set, then the fixed 0.002 of limited-width
    ''' mode, and finally the gauge table with the default gauge.
    ''' </summary>
    Public Property TrayThkM() As Double                    'Get and Set
        Get
            If _trayThkSettings.HasCoverage = True And isCompBDDesign = False Then
                TrayThkM = _trayThkSettings.CoverageValue
            ElseIf isCompBDDesign = True Then
                ' Listed competitor gauges map straight to thicknesses; any other falls back to
                ' the gauge table lookup.
                Select Case TrayThkGaComp
                    Case 2
                        TrayThkM = 0.002
                    Case 2.5
                        TrayThkM = 0.0025
                    Case 3
                        TrayThkM = 0.003
                    Case 3.5
                        TrayThkM = 0.0035
                    Case Else
                        TrayThkM = (_trayFunc.UniThkIn(intTrayThkGa) * _unitConverter.MtoInCFac)
                End Select
            ElseIf isTrayThkGAF = True Then
                TrayThkM = (_trayFunc.UniThkIn(intTrayThkGa) * _unitConverter.MtoInCFac)           'Non-integer table (1/260)
            ElseIf _isLimitedWidth = True Then
                TrayThkM = 0.002
            Else
                TrayThkM = (_trayFunc.UniThkIn(intTrayThkGa) * _unitConverter.MtoInCFac)           'Non-integer table (1/260)
            End If
        End Get
        Set(ByVal Value As Double)
            _trayThkSettings.CoverageValue = Value
            ' An explicit thickness clears the gauge flag, and the gauge setter clears this
            ' coverage, so whichever was written last is the one used. A zero value clears the
            ' thickness override but leaves the gauge flag as it was.
            If Value > 0.0 Then
                _trayThkSettings.HasCoverage = True
                _isTrayThkSet = False
            Else
                _trayThkSettings.HasCoverage = False
            End If
        End Set
    End Property

    Public ReadOnly Property TrayThkIn() As Double           'Get Only
        Get
            TrayThkIn = TrayThkM / _unitConverter.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' GUI-unit view of TrayThkM, converted by SmallDimConversionFactor; the setter then reruns the
    ''' geometry.
    ''' </summary>
    Public Property TrayThk() As Double                'Get and Set for GUI
        Get
            TrayThk = TrayThkM / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            TrayThkM = Value * _unitConverter.SmallDimConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    Public ReadOnly Property isTrayThkF() As Boolean
        Get
            isTrayThkF = _trayThkSettings.HasCoverage
        End Get
    End Property

    ''' <summary>
    ''' Default gauge is 10 with _applySieveJetFactor, otherwise 14; competitor BD designs return
    ''' their own gauge field.
    ''' </summary>
    Public Property intTrayThkGa() As Short     ' Tray thickness in Gauge number.
        Get
            If isTrayThkGAF = True Then
                If isCompBDDesign = False Then
                    Return intTrayThkGaF    'Local variable from KGT
                Else
                    Return intTrayThkGaComp
                End If
            ElseIf _applySieveJetFactor Then
                Return 10
            Else
                Return 14
            End If
        End Get
        Set(ByVal Value As Short)
            intTrayThkGaF = Value
            If Value > 0 Then
                _isTrayThkSet = True
                _trayThkSettings.HasCoverage = False
            Else
                _isTrayThkSet = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Always True in competitor BD designs, so the gauge path in TrayThkM is used there.
    ''' </summary>
    Public ReadOnly Property isTrayThkGAF() As Boolean
        Get
            If isCompBDDesign = True Then
                isTrayThkGAF = True
            Else
                isTrayThkGAF = _isTrayThkSet
            End If
        End Get
    End Property

    ''' <summary>
    ''' Per valve code default hole diameter in inches; metric defaults such as 0.013 are divided by
    ''' MtoInCFac. Unlisted codes get 1.75.
    ''' </summary>
    Public ReadOnly Property DefaultHoleDiaIn() As Double               'Get Only
        Get
            Select Case intValveTypeNum
                Case 11     '0.013 m
                    DefaultHoleDiaIn = 0.013 / _unitConverter.MtoInCFac
                Case 5
                    DefaultHoleDiaIn = (0.9375)
                Case 23
                    ' Evaluates to about 0.946, since 2.8124/Pi is about 0.895.
                    DefaultHoleDiaIn = Sqrt(2.8124 / _unitConverter.Pi)
                Case 7, 8, 36
                    DefaultHoleDiaIn = 1.125
                Case 9
                    DefaultHoleDiaIn = (1.4016)
                Case 3, 10, 15, 16, 17, 18, 22
                    DefaultHoleDiaIn = (1.53125)
                Case 2
                    DefaultHoleDiaIn = (1.421875)
                Case 0, 1, 6, 12, 14
                    DefaultHoleDiaIn = (1.53125)
                Case 13
                    DefaultHoleDiaIn = (1.125)
                Case 25
                    DefaultHoleDiaIn = 0.039 / _unitConverter.MtoInCFac
                Case 24
                    DefaultHoleDiaIn = (1.53125)
                Case 44
                    DefaultHoleDiaIn = (1.53125)
                Case 19, 20, 35
                    ' Bubble caps use the riser's outside diameter less two wall thicknesses, that
                    ' is its inside diameter.
                    DefaultHoleDiaIn = RiserODIn - (2.0 * RiserThkIn)
                Case 31, 32
                    DefaultHoleDiaIn = 0.25
                Case 40, 41
                    DefaultHoleDiaIn = 0.0
                Case 43
                    If _isLimitedWidth = True Then
                        DefaultHoleDiaIn = 0.015 / _unitConverter.MtoInCFac
                    Else
                        DefaultHoleDiaIn = 1.0
                    End If
                Case Else
                    DefaultHoleDiaIn = 1.75
            End Select

        End Get
    End Property

    Public ReadOnly Property HoleDiaIn() As Double               'Get Only
        Get
            HoleDiaIn = HoleDiaM / _unitConverter.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' An explicit diameter wins where isHoleDiaF allows it. For baffle trays with a percent hole
    ''' area and a unit count, the diameter is derived from the area per unit. Otherwise the default
    ''' is scaled by MtoInCFac.
    ''' </summary>
    Public Property HoleDiaM() As Double   'Get and Set
        Get
            If isHoleDiaF = True Then
                HoleDiaM = QHoleDia.CoverageValue
            ElseIf isBaffleTray = True And isPctHoleAreaF = True And isUnitsF = True Then
                Dim HoleAreaPe As Double
                ' Circle diameter from the area per unit. Example: HoleAreaM2=0.0314 over 100
                ' units gives 0.000314, and Sqrt(4*0.000314/Pi)=0.02.
                HoleAreaPe = HoleAreaM2 / Units
                HoleDiaM = Sqrt(4 * HoleAreaPe / _unitConverter.Pi)
            Else
                HoleDiaM = (DefaultHoleDiaIn * _unitConverter.MtoInCFac)
            End If
        End Get
        Set(value As Double)
            QHoleDia.CoverageValue = value
            If value > 0.0 Then
                QHoleDia.HasCoverage = True
                ' On baffle trays with a unit count, the percent-hole-area coverage is dropped, so
                ' the derived-diameter branch of the getter cannot apply with it.
                If isBaffleTray = True And isUnitsF = True Then QPctHoleArea.HasCoverage = False
            Else
                QHoleDia.HasCoverage = False
            End If
        End Set
    End Property

    Public Property HoleDia() As Double   'Get and Set
        Get
            HoleDia = HoleDiaM / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            HoleDiaM = Value * _unitConverter.SmallDimConversionFactor
            PropagateDesignChange(0, 1, False, False)
        End Set
    End Property

    ''' <summary>
    ''' The stored diameter is honoured only for baffle, dual-flow and code 11 trays; for other
    ''' types the setter still stores it, but the getter uses the default.
    ''' </summary>
    Public ReadOnly Property isHoleDiaF() As Boolean           'Get Only
        Get
            If isBaffleTray Or isDualflowTray Or intValveTypeNum = 11 Then    'For Baffle, Double Flow or Sieve trays
                isHoleDiaF = QHoleDia.HasCoverage
            Else
                isHoleDiaF = False
            End If
        End Get
    End Property

    Private ReadOnly Property DefaultSpacingIn() As Double
        Get
            Return 1.875

        End Get
    End Property

    Public ReadOnly Property ManholeDiaIn() As Double           'Get Only
        Get
            ManholeDiaIn = ManholeDiaM / _unitConverter.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' Default 17.5 scaled by MtoInCFac when no override is set.
    ''' </summary>
    Public Property ManholeDiaM() As Double                                     'Get and Set
        Get
            If isManholeDiaF = True Then
                ManholeDiaM = QManhole.CoverageValue
            Else
                ManholeDiaM = 17.5 * _unitConverter.MtoInCFac
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0.0 Then
                QManhole.CoverageValue = Value
                ' The override is capped at the tower diameter before it is passed to
                ' SetManholeDiameter.
                If QManhole.CoverageValue > TwrDiaM Then QManhole.CoverageValue = TwrDiaM
                QManhole.HasCoverage = True
            Else
                ' A zero or negative input clears the override, and SetManholeDiameter then
                ' receives 0.
                QManhole.CoverageValue = 0.0
                QManhole.HasCoverage = False
            End If
            SetManholeDiameter(QManhole.CoverageValue)
        End Set
    End Property

    ''' <summary>
    ''' GUI-unit view converted by TwrDiaConversionFactor; the setter reruns the geometry.
    ''' </summary>
    Public Property ManholeDia() As Double              'Get and Set
        Get
            ManholeDia = ManholeDiaM / _unitConverter.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            ManholeDiaM = Value * _unitConverter.TwrDiaConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    Public ReadOnly Property isManholeDiaF() As Boolean           'Get Only
        Get
            isManholeDiaF = QManhole.HasCoverage
        End Get
    End Property

    Public Property OpenAreaSqFt() As Double               'Get and Set
        Get
            OpenAreaSqFt = OpenAreaM2 / _unitConverter.M2toFt2CFac
        End Get
        Set(ByVal Value As Double)
            ' Fixes open area as the active input and drops the competing _pitchStateB coverage.
            _pitchStateA.CoverageValue = Value * _unitConverter.M2toFt2CFac
            _pitchStateA.HasCoverage = True
            _pitchStateB.HasCoverage = False
            ' The pitch and density overrides are cleared unless the valves are fixed and no
            ' net-rise flag is set; only in that case do they stay alongside the open area.
            If Not isFixedValves() Or (isFixedValves() And isNetRiseF) Then
                _pitchLinkedFirst.HasCoverage = False
                _pitchLinkedSecond.HasCoverage = False
                _rowPitchLock.HasCoverage = False
                _densityStateA.HasCoverage = False
                _unitsDensityState.HasCoverage = False
                _pitchFpState.HasCoverage = False
            End If
        End Set
    End Property

End Class
End Namespace
