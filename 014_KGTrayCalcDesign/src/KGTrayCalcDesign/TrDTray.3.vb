' Exposes the tray's geometry inputs and derived figures as properties, converting between metres,
' feet, inches and the active display unit system. Each input (tower diameter, ring width,
' envelope width, relieved-weir base width) is stored in metres in a holder whose HasCoverage flag
' marks a user-set value. The metre setters update that holder and call the matching Set routine,
' and the display-unit setters then rerun TrayGeomCalc so the dependent geometry follows. Derived
' figures such as flow path, active area, downcomer area share and free area come from the panel
' and downcomer objects and are combined by panel count. Kittel and disc-and-donut trays follow
' their own rules.
Option Strict Off
Option Explicit On

Imports KGTrayObjects


Namespace KGTrayCalcDesign
Partial Public Class TrDTray


#Region " *** EVENTS of TrDTray *** "

#End Region

#Region " *** LOAD ZONE objects *** "
    ''' <summary>
    ''' Zone objects declared WithEvents, so methods of the class can attach to their events through
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents SecondZone As TrDZone
    Private WithEvents ThirdZone As TrDZone
    Private WithEvents FourthZone As TrDZone
    Private WithEvents FifthZone As TrDZone
    Private WithEvents Zone5 As TrDZone
    Private WithEvents Zone6 As TrDZone
    Private WithEvents DesignLoad As TrDZone
    Private WithEvents ResultZone As TrDZone
#End Region


#Region " ***PROPERTIES related variables*** "


    ''' <summary>
    ''' Dual-flow and UltraFrac trays always report a single pass whatever panel count is stored.
    ''' The setter only stores the count and does not rerun the geometry.
    ''' </summary>
    Public Property intPasses() As Short
        Get
            If isDualflowTray = True Or isUltraFracTrays = True Then
                intPasses = 1
            Else
                intPasses = _panelCount
            End If

        End Get
        Set(ByVal Value As Short)
            _panelCount = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the panel count and then rebuilds the tray geometry. Use this instead of the
    ''' intPasses setter when dependent sizes must follow at once.
    ''' </summary>
    Public WriteOnly Property intPassesDef() As Short
        Set(ByVal Value As Short)
            _panelCount = Value
            TrayGeomCalc(1, False, False)
        End Set
    End Property
#End Region ' ***PROPERTIES related variables***

#Region " ***WEIR and BAFFLE property Functions*** "

    ''' <summary>
    ''' Multiplying by MtoFtCFac turns the first panel's projected weir length from feet into
    ''' metres, so the factor is metres per foot.
    ''' </summary>
    Public ReadOnly Property WeirPrjLgtM() As Double
        Get
            WeirPrjLgtM = FirstPanel2.WeirPrjLgtFt * _unitConverter.MtoFtCFac
        End Get
    End Property

    ''' <summary>
    ''' A zero or negative projected length falls back to the first downcomer's top weir length,
    ''' which is returned without unit conversion.
    ''' </summary>
    Public ReadOnly Property WeirPrjLgt() As Double
        Get

            If WeirPrjLgtM > 0 Then
                WeirPrjLgt = WeirPrjLgtM / _unitConverter.LengthConversionFactor
            Else
                WeirPrjLgt = FirstDowncomer.TopWeirLgt
            End If


        End Get
    End Property

#End Region

#Region " ***TOWER related variables*** "

#Region " ***TOWER diameter DEFINITION property functions*** "

#Region " ***TOWER DIAMETER management functions *** "


    ''' <summary>
    ''' The getter reads the stored metre diameter and divides by the display factor. The setter
    ''' goes through TwrDiaM, which updates the coverage flag and calls SetTowerDiameter, and then
    ''' rebuilds the geometry.
    ''' </summary>
    Public Property TwrDia() As Double
        Get
            TwrDia = CstmTwrDia.CoverageValue / _unitConverter.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            TwrDiaM = Value * _unitConverter.TwrDiaConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    ''' <summary>
    ''' MtoInCFac is metres per inch, so dividing turns metres into inches. Example: 3.048 m /
    ''' 0.0254 = 120 in.
    ''' </summary>
    Public ReadOnly Property TwrDiaIn() As Double
        Get
            TwrDiaIn = TwrDiaM / _unitConverter.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' The setter stores the converted value and calls SetTowerDiameter but leaves HasCoverage
    ''' unchanged. TwrDiaFtSet is the variant that also marks the diameter as user-set.
    ''' </summary>
    Public Property TwrDiaFt() As Double
        Get
            TwrDiaFt = TwrDiaM / _unitConverter.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            CstmTwrDia.CoverageValue = Value * _unitConverter.MtoFtCFac
            SetTowerDiameter(CstmTwrDia.CoverageValue)
        End Set
    End Property

    ''' <summary>
    ''' Same as the TwrDiaFt setter, except that HasCoverage is set to True before SetTowerDiameter
    ''' runs, so isTwrDiaF reports a fixed diameter whatever value was given.
    ''' </summary>
    Public WriteOnly Property TwrDiaFtSet() As Double
        Set(ByVal Value As Double)


            CstmTwrDia.CoverageValue = Value * _unitConverter.MtoFtCFac

            CstmTwrDia.HasCoverage = True

            SetTowerDiameter(CstmTwrDia.CoverageValue)

        End Set
    End Property

    ''' <summary>
    ''' Base storage for tower diameter. A positive value marks it user-set; zero or negative clears
    ''' the flag but is still stored and passed to SetTowerDiameter.
    ''' </summary>
    Public Property TwrDiaM As Double
        Get
            TwrDiaM = CstmTwrDia.CoverageValue
        End Get
        Set(ByVal Value As Double)
            CstmTwrDia.CoverageValue = Value
            If Value > 0 Then
                CstmTwrDia.HasCoverage = True
            Else
                CstmTwrDia.HasCoverage = False
            End If

            SetTowerDiameter(CstmTwrDia.CoverageValue)
        End Set
    End Property

#End Region ' ***TOWER DIAMETER management functions *** 

    ''' <summary>
    ''' A length in metres, the diameter left inside the envelope on
    ''' both sides. Example: 3.0 m tower with 0.05 m envelope gives 2.9.
    ''' </summary>
    Private ReadOnly Property EnvelopeDiaM() As Double
        Get
            ' For tray types where EnvelopeWdtM returns 0, this equals the full tower diameter.
            EnvelopeDiaM = TwrDiaM - 2 * EnvelopeWdtM ' precalculate diameter inside envelope
        End Get
    End Property

    ''' <summary>
    ''' True once a tower diameter has been marked as user-set through TwrDiaM or TwrDiaFtSet.
    ''' </summary>
    Public ReadOnly Property isTwrDiaF() As Boolean
        Get
            isTwrDiaF = CstmTwrDia.HasCoverage
        End Get
    End Property

#End Region ' ***TOWER DIAMETER DEFINITION property related functions*** 

    ''' <summary>
    ''' Area in display units. It is derived each time from the metre area, so it tracks the current
    ''' diameter and wall distance.
    ''' </summary>
    Public ReadOnly Property TwrArea() As Double
        Get
            TwrArea = TwrAreaM2 / _unitConverter.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property TwrAreaM2() As Double
        Get
            ' Tower area in m², computed from the metre diameter and the actual wall distance.
            ' Every other area unit here derives from this value.
            TwrAreaM2 = _trayFunc.TowerAreaCalc(TwrDiaM, WallDistanceActM)
        End Get
    End Property

    Public ReadOnly Property TwrAreaFt2() As Double
        Get
            ' M2toFt2CFac is m² per ft². Dividing gives ft², which is the denominator of both
            ' downcomer area percentages below.
            TwrAreaFt2 = TwrAreaM2 / _unitConverter.M2toFt2CFac
        End Get
    End Property


#End Region ' ***TOWER related variables***

#Region " ***TOWER STRUCTURAL related variables*** "

#Region " ***DONUT property definition functions*** "


    ''' <summary>
    ''' When no ring width is user-set, the getter picks a default from the tower diameter and
    ''' writes it back into CstmRingWdt.CoverageValue in metres, so reading this property changes
    ''' stored state. Kittel and disc-and-donut trays get 0.
    ''' </summary>
    Public ReadOnly Property RingWdtIn() As Double
        Get
            If Not CstmRingWdt.HasCoverage Then
                If (isKittelTray = True Or isDiscAndDonutTray = True) Then
                    RingWdtIn = 0
                    CstmRingWdt.CoverageValue = 0
                Else
                    Dim lRignWdth As Double
                    ' Limited-width mode uses a millimetre table; the other mode uses an inch
                    ' table. Both steps use strict greater-than, so a 1.5 m tower takes the first
                    ' entry. Example: a 3.0 m tower gives 60 mm (0.06 m) limited, or 2.5 in
                    ' otherwise.
                    If (_isLimitedWidth = True) Then
                        lRignWdth = 40
                        If TwrDiaM > 1.5 Then lRignWdth = 50
                        If TwrDiaM > 2.5 Then lRignWdth = 60
                        If TwrDiaM > 3.5 Then lRignWdth = 70
                        If TwrDiaM > 4.5 Then lRignWdth = 90
                        If TwrDiaM > 6 Then lRignWdth = 100
                        If TwrDiaM > 7.5 Then lRignWdth = 120
                        If TwrDiaM > 9 Then lRignWdth = 150
                        RingWdtIn = lRignWdth * 0.001 / _unitConverter.MtoInCFac
                    Else
                        lRignWdth = 1.5
                        If TwrDiaM > 1.5 Then lRignWdth = 2
                        If TwrDiaM > 2.5 Then lRignWdth = 2.5
                        If TwrDiaM > 3.5 Then lRignWdth = 3
                        If TwrDiaM > 4.5 Then lRignWdth = 3.5
                        If TwrDiaM > 6 Then lRignWdth = 4
                        If TwrDiaM > 7.5 Then lRignWdth = 5
                        If TwrDiaM > 9 Then lRignWdth = 6
                        RingWdtIn = lRignWdth
                    End If
                    ' Both branches store metres: millimetres times 0.001, or inches times
                    ' metres-per-inch.
                    CstmRingWdt.CoverageValue = If(_isLimitedWidth = True, lRignWdth * 0.001, lRignWdth * _unitConverter.MtoInCFac)
                End If
            Else
                ' A user-set width is held in metres and converted to inches here.
                RingWdtIn = CstmRingWdt.CoverageValue / _unitConverter.MtoInCFac
            End If
        End Get
    End Property

    ''' <summary>
    ''' The getter always goes through RingWdtIn, so it can trigger the default-width write-back. A
    ''' zero or negative value clears the user flag but keeps the old CoverageValue, and that old
    ''' value is what SetRingWidth receives.
    ''' </summary>
    Public Property RingWdtM() As Double
        Get
            RingWdtM = RingWdtIn * _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                CstmRingWdt.CoverageValue = Value
                CstmRingWdt.HasCoverage = True
            Else
                CstmRingWdt.HasCoverage = False
            End If
            SetRingWidth(CstmRingWdt.CoverageValue)
        End Set
    End Property

    ''' <summary>
    ''' Display-unit ring width uses the small-dimension factor rather than the length factor. The
    ''' setter also rebuilds the tray geometry after SetRingWidth.
    ''' </summary>
    Public Property RingWdt() As Double
        Get
            RingWdt = RingWdtM / _unitConverter.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            RingWdtM = Value * _unitConverter.SmallDimConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    ''' <summary>
    ''' True only after a positive ring width was assigned through RingWdtM or RingWdt.
    ''' </summary>
    Public ReadOnly Property isRingWdtF() As Boolean

        Get
            isRingWdtF = CstmRingWdt.HasCoverage
        End Get
    End Property

#End Region ' *** DONUT property definition functions 

#Region " ***ENVELOPE sector property definitions*** "

    Public ReadOnly Property EnvelopeWdtIn() As Double
        Get
            EnvelopeWdtIn = EnvelopeWdtM / _unitConverter.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' Tray type numbers 5, 10 and 11 always read as zero envelope width whatever is stored. Other
    ''' types return the stored metre value even when HasCoverage is False.
    ''' </summary>
    Public Property EnvelopeWdtM() As Double
        Get
            If intTrayTypeN = 5 Or intTrayTypeN = 10 Or intTrayTypeN = 11 Then
                EnvelopeWdtM = 0
            Else
                EnvelopeWdtM = CstmEnvelopeWdt.CoverageValue
            End If
        End Get
        Set(ByVal Value As Double)
            ' The value is stored even when not positive; only the flag depends on the sign.
            ' SetEnvelopeWidth then receives it.
            CstmEnvelopeWdt.CoverageValue = Value
            If Value > 0 Then
                CstmEnvelopeWdt.HasCoverage = True
            Else
                CstmEnvelopeWdt.HasCoverage = False
            End If
            SetEnvelopeWidth(CstmEnvelopeWdt.CoverageValue)
        End Set
    End Property

    ''' <summary>
    ''' Display-unit envelope width. The setter routes through EnvelopeWdtM and then rebuilds the
    ''' geometry.
    ''' </summary>
    Public Property EnvelopeWdt() As Double
        Get
            EnvelopeWdt = EnvelopeWdtM / _unitConverter.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            EnvelopeWdtM = Value * _unitConverter.LengthConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    Public ReadOnly Property isEnvelopeWdtF() As Boolean

        Get
            isEnvelopeWdtF = CstmEnvelopeWdt.HasCoverage
        End Get
    End Property

#End Region ' *** ENVELOPE sector property definitions 

#End Region ' ***TOWER STRUCTURAL related variables***

#Region " ***WEIR and BAFFLE related variables*** "


#Region " ***TOP WEIR property functions*** "

#Region " ***TOP WEIR BASE WIDTH related property functions*** "
    ''' <summary>
    ''' Relieved-weir base width converted from metres to feet. RlvWeirClrFt subtracts it from the
    ''' flow path.
    ''' </summary>
    Public ReadOnly Property RlvWeirSBFt() As Double
        Get
            RlvWeirSBFt = RlvWeirSBM / _unitConverter.MtoFtCFac
        End Get
    End Property

    Public Property RlvWeirSBM() As Double
        Get
            ' Kittel, baffle and dual-flow trays always report zero base width, even when a value
            ' is stored.
            If isKittelTray = True Or isBaffleTray = True _
            Or isDualflowTray = True Then
                'no relieved weir allowed
                RlvWeirSBM = 0
            Else
                RlvWeirSBM = _weirLimits.CoverageValue
            End If
        End Get
        Set(ByVal Value As Double)
            ' A positive base width marks the limit as set and zeroes the first downcomer's top
            ' weir length. A non-positive value only clears the flag. No geometry rebuild happens
            ' here; RlvWeirSB does that.
            _weirLimits.CoverageValue = Value
            If Value > 0 Then
                _weirLimits.HasCoverage = True
                FirstDowncomer.SetTopWeirLgt = 0
            Else
                _weirLimits.HasCoverage = False
            End If
        End Set
    End Property


    Public Property RlvWeirSB() As Double
        Get
            RlvWeirSB = RlvWeirSBM / _unitConverter.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            RlvWeirSBM = Value * _unitConverter.LengthConversionFactor
            TrayGeomCalc(1, False, False)
        End Set
    End Property

    ''' <summary>
    ''' True once a positive relieved-weir base width was assigned.
    ''' </summary>
    Public ReadOnly Property isRlvWeirSBF() As Boolean

        Get
            isRlvWeirSBF = _weirLimits.HasCoverage
        End Get
    End Property

#End Region ' *** TOP WEIR BASE WIDTH related property functions 

    ''' <summary>
    ''' Shortest flow path among the panels in use, in feet. Panels beyond the count are not read,
    ''' but any count above 4 checks both the fifth and sixth panels. Example: 3 panels at 2.0, 1.8
    ''' and 1.9 ft give 1.8 ft.
    ''' </summary>
    Public ReadOnly Property FlowPathLgtFtFull() As Double
        Get
            Dim lFlowPathLgtFt As Double
            lFlowPathLgtFt = FirstPanel2.FlowPathLgtFt
            If _panelCount > 1 Then
                If lFlowPathLgtFt > SecondPanel2.FlowPathLgtFt Then lFlowPathLgtFt = SecondPanel2.FlowPathLgtFt
            End If
            If _panelCount > 2 Then
                If lFlowPathLgtFt > ThirdPanel2.FlowPathLgtFt Then lFlowPathLgtFt = ThirdPanel2.FlowPathLgtFt
            End If
            If _panelCount > 3 Then
                If lFlowPathLgtFt > FourthPanel2.FlowPathLgtFt Then lFlowPathLgtFt = FourthPanel2.FlowPathLgtFt
            End If
            If _panelCount > 4 Then
                If lFlowPathLgtFt > FifthPanel2.FlowPathLgtFt Then lFlowPathLgtFt = FifthPanel2.FlowPathLgtFt
                If lFlowPathLgtFt > SixthPanel2.FlowPathLgtFt Then lFlowPathLgtFt = SixthPanel2.FlowPathLgtFt
            End If
            FlowPathLgtFtFull = lFlowPathLgtFt
        End Get
    End Property

    ''' <summary>
    ''' Default indexed property: flow path of one panel less the part covered by a plate in its
    ''' inlet downcomer. A type-1 downcomer removes its full bottom width; any other type removes
    ''' half. Example: 5 ft path, 1 ft bottom width, type 2 gives 4.5 ft.
    ''' </summary>
    Default Public ReadOnly Property FlowPathLgtFtNet(ByVal Pnl As Panel) As Double
        Get
            Dim lFlowPathLgtFt As Double
            If DcmIn(Pnl, False).isPlateinDC Then
                Dim ltype As Double
                If DcmIn(Pnl, False).intType = 1 Then
                    ltype = 1
                Else
                    ltype = 2
                End If
                lFlowPathLgtFt = Pnl.FlowPathLgtFt - DcmIn(Pnl, False).BtmWdtFt / ltype
            Else
                lFlowPathLgtFt = Pnl.FlowPathLgtFt
            End If

            FlowPathLgtFtNet = lFlowPathLgtFt
        End Get
    End Property

    ''' <summary>
    ''' Minimum flow path converted from feet to metres.
    ''' </summary>
    Public ReadOnly Property FlowPathLgtMFull() As Double
        Get
            FlowPathLgtMFull = FlowPathLgtFtFull * _unitConverter.MtoFtCFac
        End Get
    End Property

    ''' <summary>
    ''' Minimum flow path in the display unit: feet to metres, then divided by the length factor.
    ''' </summary>
    Public ReadOnly Property FlowPathLgtFull() As Double
        Get
            FlowPathLgtFull = FlowPathLgtFtFull * _unitConverter.MtoFtCFac / _unitConverter.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property RlvWeirClr() As Double
        Get
            'subtract base width from full flow path and apply unit system
            RlvWeirClr = RlvWeirClrFt * _unitConverter.MtoFtCFac / _unitConverter.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property RlvWeirClrM() As Double
        Get
            'subtract base width from full flow path
            RlvWeirClrM = RlvWeirClrFt * _unitConverter.MtoFtCFac
        End Get
    End Property

    ''' <summary>
    ''' Uses the first panel's own full flow path, not the minimum across panels that
    ''' FlowPathLgtFtFull returns.
    ''' </summary>
    Public ReadOnly Property RlvWeirClrFt() As Double
        Get
            'subtract base width from full flow path
            RlvWeirClrFt = FirstPanel2.FlowPathLgtFullFt - RlvWeirSBFt
        End Get
    End Property


#End Region ' ***TOP WEIR property functions***

#Region " ***RADIUS property management*** "

    ''' <summary>
    ''' Bottom radius in display units via the small-dimension factor. btmRadiusM is the stored base
    ''' value.
    ''' </summary>
    Public ReadOnly Property BtmRadius() As Double
        Get
            BtmRadius = btmRadiusM / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Stores the radius in metres. No geometry rebuild is triggered.
    ''' </summary>
    Public Property BtmRadiusIn() As Double
        Get
            BtmRadiusIn = btmRadiusM / _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            btmRadiusM = Value * _unitConverter.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' Half the tower diameter minus the first downcomer's bottom width and the bottom radius, in
    ''' inches, then converted to display length. Example: 120 in tower, 10 in width, 30 in radius
    ''' gives 20 in.
    ''' </summary>
    Public ReadOnly Property BtmRadiusOffset() As Double
        Get
            BtmRadiusOffset = (TwrDiaIn / 2 - FirstDowncomer.BtmWdtIn - BtmRadiusIn) * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
        End Get
    End Property

#End Region ' ***RADIUS property management

#Region " ***ACTIVE AREA property management*** "

    ''' <summary>
    ''' Uses the smaller side's active area from ActiveAreaSqFt, converted ft² to m² and then to the
    ''' display area unit.
    ''' </summary>
    Public ReadOnly Property ActiveArea() As Double
        ' returns Ft2 or M2 value for total active area
        Get
            ActiveArea = ActiveAreaSqFt * _unitConverter.M2toFt2CFac / _unitConverter.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Side-1 active area in display units, including any bubble-promoter area.
    ''' </summary>
    Public ReadOnly Property ActiveArea1() As Double
        Get
            ActiveArea1 = ActiveArea1SqFt(False) * _unitConverter.M2toFt2CFac / _unitConverter.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Side-2 active area in display units, including any bubble-promoter area.
    ''' </summary>
    Public ReadOnly Property ActiveArea2() As Double
        Get
            ActiveArea2 = ActiveArea2SqFt(False) * _unitConverter.M2toFt2CFac / _unitConverter.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Share of tower area, in percent, taken by the tops of the downcomers serving side 1. The mix
    ''' of downcomers depends on panel count. Example: 2 panels, 3 ft² top area, 100 ft² tower gives
    ''' 6%. A panel count outside 1, 2, 3, 4 and 6 leaves the result at 0.
    ''' </summary>
    Public ReadOnly Property PctDcmArea1() As Double

        Get
            If isKittelTray = True Or isDiscAndDonutTray = True Then
                PctDcmArea1 = 100 * FirstDowncomer.TopNetAreaSqFt / TwrAreaFt2
            Else
                Select Case _panelCount
                    Case 1
                        PctDcmArea1 = 100 * FirstDowncomer.TopNetAreaSqFt / TwrAreaFt2
                    Case 2
                        PctDcmArea1 = 200 * FirstDowncomer.TopNetAreaSqFt / TwrAreaFt2
                    Case 3
                        PctDcmArea1 = 100 * (FirstDowncomer.TopNetAreaSqFt + ThirdDowncomer.TopNetAreaSqFt) / TwrAreaFt2
                    Case 4
                        PctDcmArea1 = 100 * (2 * FirstDowncomer.TopNetAreaSqFt + CenterDowncomer.TopNetAreaSqFt) / TwrAreaFt2
                    Case 6
                        PctDcmArea1 = 100 * (2 * FirstDowncomer.TopNetAreaSqFt + 2 * ThirdDowncomer.TopNetAreaSqFt) / TwrAreaFt2
                End Select
            End If
        End Get
    End Property

    ''' <summary>
    ''' Side-2 counterpart. For 1 and 3 panels both sides share the same figure. For 2 panels only
    ''' the center downcomer counts. A panel count not listed returns 0.
    ''' </summary>
    Public ReadOnly Property PctDcmArea2() As Double

        Get
            Select Case _panelCount
                Case 1
                    PctDcmArea2 = PctDcmArea1
                Case 2
                    PctDcmArea2 = 100 * CenterDowncomer.TopNetAreaSqFt / TwrAreaFt2
                Case 3
                    PctDcmArea2 = PctDcmArea1
                Case 4
                    PctDcmArea2 = 200 * ThirdDowncomer.TopNetAreaSqFt / TwrAreaFt2
                Case 6
                    PctDcmArea2 = 100 * (CenterDowncomer.TopNetAreaSqFt + 2 * ThirdDowncomer2.TopNetAreaSqFt) / TwrAreaFt2
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The smaller of the two sides' gross active areas. Ties take side 1.
    ''' </summary>
    Public ReadOnly Property ActiveAreaSqFt() As Double
        Get
            Dim lActiveAreaSqFt1 As Double
            Dim lActiveAreaSqFt2 As Double
            lActiveAreaSqFt1 = ActiveArea1SqFt(False)
            lActiveAreaSqFt2 = ActiveArea2SqFt(False)

            If lActiveAreaSqFt1 <= lActiveAreaSqFt2 Then
                ActiveAreaSqFt = lActiveAreaSqFt1
            Else
                ActiveAreaSqFt = lActiveAreaSqFt2
            End If
        End Get
    End Property

    ''' <summary>
    ''' Side-1 active area in ft². For counts other than 2, 3, 4 and 6 it is the first panel alone.
    ''' 2 panels double the first panel; 3 add panels 1 to 3; 4 and 6 double the sum of the first
    ''' two or three panels. With isWithoutBP each panel's bubble-promoter area is removed. Kittel
    ''' and disc-and-donut trays ignore that flag.
    ''' </summary>
    Public ReadOnly Property ActiveArea1SqFt(Optional isWithoutBP As Boolean = False) As Double
        Get
            Dim lActiveAreaSqFt1 As Double
            If (isKittelTray = True Or isDiscAndDonutTray = True) Then
                ActiveArea1SqFt = FirstPanel2.GrossActiveAreaSqFt
            Else
                lActiveAreaSqFt1 = FirstPanel2.GrossActiveAreaSqFt
                If isWithoutBP Then lActiveAreaSqFt1 -= FirstPanel2.ActiveAreaBPromSqFt
                ActiveArea1SqFt = lActiveAreaSqFt1

                Select Case _panelCount
                    Case 2
                        ActiveArea1SqFt = lActiveAreaSqFt1 * 2
                    Case 3
                        If isWithoutBP Then
                            ActiveArea1SqFt = lActiveAreaSqFt1 + SecondPanel2.GrossActiveAreaSqFt - SecondPanel2.ActiveAreaBPromSqFt + ThirdPanel2.GrossActiveAreaSqFt - ThirdPanel2.ActiveAreaBPromSqFt
                        Else
                            ActiveArea1SqFt = lActiveAreaSqFt1 + SecondPanel2.GrossActiveAreaSqFt + ThirdPanel2.GrossActiveAreaSqFt
                        End If
                    Case 4
                        If isWithoutBP Then
                            ActiveArea1SqFt = (lActiveAreaSqFt1 + SecondPanel2.GrossActiveAreaSqFt - SecondPanel2.ActiveAreaBPromSqFt) * 2
                        Else
                            ActiveArea1SqFt = (lActiveAreaSqFt1 + SecondPanel2.GrossActiveAreaSqFt) * 2
                        End If
                    Case 6
                        If isWithoutBP Then
                            ActiveArea1SqFt = (lActiveAreaSqFt1 + SecondPanel2.GrossActiveAreaSqFt - SecondPanel2.ActiveAreaBPromSqFt + ThirdPanel2.GrossActiveAreaSqFt - ThirdPanel2.ActiveAreaBPromSqFt) * 2
                        Else
                            ActiveArea1SqFt = (lActiveAreaSqFt1 + SecondPanel2.GrossActiveAreaSqFt + ThirdPanel2.GrossActiveAreaSqFt) * 2
                        End If
                End Select
            End If
        End Get
    End Property

    ''' <summary>
    ''' Side-2 active area in ft², built from the remaining panels. 2 panels double the second; 3
    ''' panels match side 1; 4 double panels 3 and 4; 6 double panels 4 to 6. Kittel and
    ''' disc-and-donut trays use the second panel alone.
    ''' </summary>
    Public ReadOnly Property ActiveArea2SqFt(Optional isWithoutBP As Boolean = False) As Double
        Get
            Dim lActiveAreaSqFt2 As Double
            If (isKittelTray = True Or isDiscAndDonutTray = True) Then
                ActiveArea2SqFt = SecondPanel2.GrossActiveAreaSqFt
            Else
                lActiveAreaSqFt2 = FirstPanel2.GrossActiveAreaSqFt
                If isWithoutBP Then lActiveAreaSqFt2 -= FirstPanel2.ActiveAreaBPromSqFt
                ActiveArea2SqFt = lActiveAreaSqFt2
                Select Case _panelCount
                    Case 2
                        If isWithoutBP Then
                            ActiveArea2SqFt = (SecondPanel2.GrossActiveAreaSqFt - SecondPanel2.ActiveAreaBPromSqFt) * 2
                        Else
                            ActiveArea2SqFt = SecondPanel2.GrossActiveAreaSqFt * 2
                        End If
                    Case 3
                        If isWithoutBP Then
                            ActiveArea2SqFt = lActiveAreaSqFt2 + SecondPanel2.GrossActiveAreaSqFt - SecondPanel2.ActiveAreaBPromSqFt + ThirdPanel2.GrossActiveAreaSqFt - ThirdPanel2.ActiveAreaBPromSqFt
                        Else
                            ActiveArea2SqFt = lActiveAreaSqFt2 + SecondPanel2.GrossActiveAreaSqFt + ThirdPanel2.GrossActiveAreaSqFt
                        End If
                    Case 4
                        If isWithoutBP Then
                            ActiveArea2SqFt = (ThirdPanel2.GrossActiveAreaSqFt - ThirdPanel2.ActiveAreaBPromSqFt + FourthPanel2.GrossActiveAreaSqFt - FourthPanel2.ActiveAreaBPromSqFt) * 2
                        Else
                            ActiveArea2SqFt = (ThirdPanel2.GrossActiveAreaSqFt + FourthPanel2.GrossActiveAreaSqFt) * 2
                        End If
                    Case 6
                        If isWithoutBP Then
                            ActiveArea2SqFt = (FourthPanel2.GrossActiveAreaSqFt - FourthPanel2.ActiveAreaBPromSqFt + FifthPanel2.GrossActiveAreaSqFt - FifthPanel2.ActiveAreaBPromSqFt + SixthPanel2.GrossActiveAreaSqFt - SixthPanel2.ActiveAreaBPromSqFt) * 2
                        Else
                            ActiveArea2SqFt = (FourthPanel2.GrossActiveAreaSqFt + FifthPanel2.GrossActiveAreaSqFt + SixthPanel2.GrossActiveAreaSqFt) * 2
                        End If

                End Select
            End If
        End Get
    End Property
#End Region ' ***ACTIVE AREA property management

#Region " ***FREE AREA property management*** "

    ''' <summary>
    ''' Total free area in ft² summed over the panels by the same mirroring rules as the active
    ''' area. Kittel and disc-and-donut trays with 2 panels count the first panel only. Panel counts
    ''' not listed return 0.
    ''' </summary>
    Private ReadOnly Property FreeAreaSqFtTotal() As Double
        Get

            Select Case _panelCount
                Case 1
                    FreeAreaSqFtTotal = FirstPanel2.FreeAreaSqFt
                Case 2
                    If isKittelTray = True Or isDiscAndDonutTray = True Then
                        FreeAreaSqFtTotal = FirstPanel2.FreeAreaSqFt
                    Else
                        FreeAreaSqFtTotal = FirstPanel2.FreeAreaSqFt * 2
                    End If
                Case 3
                    FreeAreaSqFtTotal = FirstPanel2.FreeAreaSqFt + SecondPanel2.FreeAreaSqFt + ThirdPanel2.FreeAreaSqFt
                Case 4
                    FreeAreaSqFtTotal = (FirstPanel2.FreeAreaSqFt + SecondPanel2.FreeAreaSqFt) * 2
                Case 6
                    FreeAreaSqFtTotal = (FirstPanel2.FreeAreaSqFt + SecondPanel2.FreeAreaSqFt + ThirdPanel2.FreeAreaSqFt) * 2
            End Select
        End Get
    End Property
#End Region ' ***FREE AREA property functions***

#End Region ' ***WEIR and BAFFLE related variables***

End Class
End Namespace
