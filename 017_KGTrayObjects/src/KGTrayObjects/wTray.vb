' Holds the inputs for one tray design (geometry, valve and tray type codes, flow rates, densities
' and fluid properties) and works out derived quantities each time they are read. Derived values
' include volumetric and per-separator rates, density factors, type checks from numeric codes, and
' spacing-based capacity correlations. Nothing derived is cached, so inputs may be set in any
' order and a later read always reflects the current fields. Imperial and metric inputs are kept
' in separate fields that are never converted into each other here. Setting one unit's value
' leaves its counterpart unchanged, and each derived property reads only one unit family.
Option Strict Off
Option Explicit On
Imports KGUnitConversion47.Units
Imports AlleRio47

Namespace KGTrayObjects
''' <summary>
''' No constructor is declared, so every field starts at 0 or False until a caller sets it. Several
''' getters below handle that zero state explicitly rather than dividing by zero.
''' </summary>
Public Class wTray

    '======================================================================================================================================
    '   PRIVATE FIELDS
    '======================================================================================================================================

    Private m_intPasses As Int16
    ''' <summary>
    ''' Backing fields carry no validation; every public setter stores its value exactly as given,
    ''' including negative or zero numbers.
    ''' </summary>
    Private m_isConstLiq As Boolean
    Private m_isVapTunnelinOC As Boolean
    Private m_isVapTunnelinOS As Boolean
    Private m_isNyeTrays As Boolean
    Private m_isBubbleCapTrays As Boolean
    Private m_isNewSieveModel As Boolean
    Private m_isDetailDsg As Boolean
    Private m_isDesignSet As Boolean
    Private m_isDesignZone As Boolean
    Private m_isNyeRatioF As Boolean
    ''' <summary>
    ''' Read by FHSafeDesignFtS to choose and weight the 30, 70 and 100 correlations; its default of
    ''' 0 selects the Fh30 curve.
    ''' </summary>
    Private m_SystemFactor As Double
    Private m_isSpinValve As Boolean
    Private m_isDimpledValve As Boolean
    Private m_isLowDPStyle As Boolean
    Private m_isPlates As Boolean
    Private m_isBubblePromoters As Boolean
    ''' <summary>
    ''' Diameter in feet and in metres are independent fields, so a caller that uses both must keep
    ''' them consistent itself.
    ''' </summary>
    Private m_TwrDia_ft As Double
    Private m_TwrDia_m As Double
    Private m_SpaceAbove_in As Double
    Private m_SpaceBelow_in As Double
    Private m_TrayThk_in As Double
    Private m_HoleDia_in As Double
    Private m_RiserID_in As Double
    Private m_ValveDia_in As Double
    Private m_NetRise_in As Double
    Private m_NetRiseStd_in As Double
    Private m_RingWdt_in As Double
    Private m_ManholeDia_in As Double
    Private m_EnvelopeWdt_in As Double
    Private m_LUnitThk_in As Double
    Private m_LUnitNetRise_in As Double
    Private m_HUnitThk_in As Double
    Private m_HUnitNetRise_in As Double
    Private m_ValveMatDensLbFt3 As Double
    ''' <summary>
    ''' Numeric type code tested by isKittelTray, isDiscAndDonutTray, isBaffleTray, isProValve,
    ''' isNewSFForProValves and isSFMethod.
    ''' </summary>
    Private m_ValveTypeNum As Int16
    ''' <summary>
    ''' Numeric code tested by isSFrType3or4Trays and isSFrWithMFTraysOr3T.
    ''' </summary>
    Private m_SFType As Int16
    Private m_LiqRateLbHr As Double
    Private m_VapRateLbHr As Double
    ''' <summary>
    ''' The kg/hr rates are not derived from the lb/hr rates; metric volumetric rates read only
    ''' these fields.
    ''' </summary>
    Private m_LiqRateKgHr As Double
    Private m_VapRateKgHr As Double
    Private m_LiqDensLbFt3 As Double
    Private m_VapDensLbFt3 As Double
    ''' <summary>
    ''' Metric densities feed VapRateM3S, LiqRateM3S and DensDiffM only; imperial density factors
    ''' use the lb/ft3 fields.
    ''' </summary>
    Private m_LiqDensKgM3 As Double
    Private m_VapDensKgM3 As Double
    Private m_SurfTen As Double
    ''' <summary>
    ''' Zero here means unset, which the LiqVisc getter replaces with a default.
    ''' </summary>
    Private m_LiqVisc As Double
    Private m_VapVisc As Double
    Private m_isTitanMat As Boolean
    Private m_isSBWeir As Boolean
    Private m_DCClearance_m As Double
    ''' <summary>
    ''' Stored as a Double; the getter substitutes 1 for zero or negative values so per-separator
    ''' rates always have a nonzero divisor.
    ''' </summary>
    Private m_NoOfSeparators As Double
    Private m_ActivatorAngle As Double
    Private m_PctBtmDCArea As Double
    Private m_SkirtClearance_in As Double
    Private m_RiserInnerArea_in2 As Double
    Private m_RiserOuterArea_in2 As Double
    Private m_CapInnerArea_in2 As Double
    Private m_CapOuterArea_in2 As Double
    Private m_RiserOD_in As Double
    Private m_CapID_in As Double
    Private m_NoOfSlots As Double
    Private m_SlotWdtTop_in As Double
    Private m_SlotWdtBtm_in As Double
    Private m_SlotHt_in As Double
    Private m_CapHt_in As Double
    Private m_CapThk_in As Double
    Private m_RiserHt_in As Double
    Private m_ShroudRingHt_in As Double
    Private m_Lambda As Double
    Private m_VG9NetRiseIn As Double
    Private m_VG19NetRiseIn As Double
    Private m_NotchWeirHeightIn As Double
    Private m_NotchWeirAngleDeg As Double
    Private m_isNewRDResult As Boolean
    Private m_isRoundR As Boolean
    Private m_isRoundA As Boolean
    ''' <summary>
    ''' The stored choice is kept even while the valve type code overrides it in the getter.
    ''' </summary>
    Private m_isSFMethod As Boolean
    Private m_isSquarePitch As Boolean
    Private m_isDistributionError As Boolean
    Private m_isNewBalMethod As Boolean
    Private m_isObdeFen As Boolean


    '======================================================================================================================================
    '   PUBLIC PROPERTIES   ---   APP OBJECTS
    '======================================================================================================================================

#Region "Public Properties - APP objects - k"

    '--------------------------------------------------------------------------------------------------------------------------------------
    '   PUBLIC PROPERTIES   -   APP OBJECTS
    '--------------------------------------------------------------------------------------------------------------------------------------

    '(USER INPUTS)

    '   intPasses
    Public Property intPasses() As Int16
        Get
            ' Pass count is stored without range checks; nothing in this class reads it.
            intPasses = m_intPasses
        End Get
        Set(ByVal Value As Int16)
            m_intPasses = Value
        End Set
    End Property

    '   *** TRAY GEOMETRY

    Public Property SpacingAboveIn() As Double
        Get
            SpacingAboveIn = m_SpaceAbove_in
        End Get
        Set(ByVal Value As Double)
            m_SpaceAbove_in = Value
        End Set
    End Property
    Public Property SpacingBelowIn() As Double
        Get
            SpacingBelowIn = m_SpaceBelow_in
        End Get
        Set(ByVal Value As Double)
            m_SpaceBelow_in = Value
        End Set
    End Property
    Public Property TrayThkIn() As Double
        Get
            TrayThkIn = m_TrayThk_in
        End Get
        Set(ByVal Value As Double)
            m_TrayThk_in = Value
        End Set
    End Property
    Public Property HoleDiaIn() As Double
        Get
            HoleDiaIn = m_HoleDia_in
        End Get
        Set(ByVal Value As Double)
            m_HoleDia_in = Value
        End Set
    End Property
    Public Property RiserIDIn() As Double
        Get
            RiserIDIn = m_RiserID_in
        End Get
        Set(ByVal Value As Double)
            m_RiserID_in = Value
        End Set
    End Property
    Public Property ValveDiaIn() As Double
        Get
            ValveDiaIn = m_ValveDia_in
        End Get
        Set(ByVal Value As Double)
            m_ValveDia_in = Value
        End Set
    End Property
    ''' <summary>
    ''' NetRiseIn and NetRiseStdIn are separate inputs; neither is derived from the other here.
    ''' </summary>
    Public Property NetRiseIn() As Double
        Get
            NetRiseIn = m_NetRise_in
        End Get
        Set(ByVal Value As Double)
            m_NetRise_in = Value
        End Set
    End Property
    Public Property NetRiseStdIn() As Double
        Get
            NetRiseStdIn = m_NetRiseStd_in
        End Get
        Set(ByVal Value As Double)
            m_NetRiseStd_in = Value
        End Set
    End Property
    ''' <summary>
    ''' The L and H unit thickness and rise values are four independent inputs with no link between
    ''' them in this class.
    ''' </summary>
    Public Property LUnitThkIn() As Double
        Get
            LUnitThkIn = m_LUnitThk_in
        End Get
        Set(ByVal Value As Double)
            m_LUnitThk_in = Value
        End Set
    End Property
    Public Property LUnitNetRiseIn() As Double
        Get
            LUnitNetRiseIn = m_LUnitNetRise_in
        End Get
        Set(ByVal Value As Double)
            m_LUnitNetRise_in = Value
        End Set
    End Property
    Public Property HUnitThkIn() As Double
        Get
            HUnitThkIn = m_HUnitThk_in
        End Get
        Set(ByVal Value As Double)
            m_HUnitThk_in = Value
        End Set
    End Property
    Public Property HUnitNetRiseIn() As Double
        Get
            HUnitNetRiseIn = m_HUnitNetRise_in
        End Get
        Set(ByVal Value As Double)
            m_HUnitNetRise_in = Value
        End Set
    End Property

    '   *** VALVE TYPE

    Public Property intValveTypeNum() As Int16
        Get
            intValveTypeNum = m_ValveTypeNum
        End Get
        Set(ByVal Value As Int16)
            m_ValveTypeNum = Value
        End Set
    End Property
    ''' <summary>
    ''' True for every code from 26 through 34 inclusive; VB's non-short-circuit And still evaluates
    ''' both comparisons, which is harmless here.
    ''' </summary>
    Public ReadOnly Property isKittelTray() As Boolean
        Get
            If intValveTypeNum >= 26 And intValveTypeNum <= 34 Then
                isKittelTray = True
            Else
                isKittelTray = False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Only code 40 qualifies; code 40 is also a baffle tray, so both properties are true together
    ''' for it.
    ''' </summary>
    Public ReadOnly Property isDiscAndDonutTray() As Boolean
        Get
            If intValveTypeNum = 40 Then
                isDiscAndDonutTray = True
            Else
                isDiscAndDonutTray = False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Codes 40 and 41 both count as baffle trays, so this is a superset of isDiscAndDonutTray.
    ''' </summary>
    Public ReadOnly Property isBaffleTray() As Boolean
        Get
            If intValveTypeNum = 40 Or intValveTypeNum = 41 Then
                isBaffleTray = True
            Else
                isBaffleTray = False
            End If
        End Get
    End Property
    Public Property RingWdtIn() As Double
        Get
            RingWdtIn = m_RingWdt_in
        End Get
        Set(ByVal Value As Double)
            m_RingWdt_in = Value
        End Set
    End Property
    Public Property ManholeDiaIn() As Double
        Get
            ManholeDiaIn = m_ManholeDia_in
        End Get
        Set(ByVal Value As Double)
            m_ManholeDia_in = Value
        End Set
    End Property
    Public Property isConstLiq() As Boolean
        Get
            isConstLiq = m_isConstLiq
        End Get
        Set(ByVal Value As Boolean)
            m_isConstLiq = Value
        End Set
    End Property
    Public Property EnvelopeWdtIn() As Double
        Get
            EnvelopeWdtIn = m_EnvelopeWdt_in
        End Get
        Set(ByVal Value As Double)
            m_EnvelopeWdt_in = Value
        End Set
    End Property
    Public Property isVapTunnelinOC() As Boolean
        Get
            isVapTunnelinOC = m_isVapTunnelinOC
        End Get
        Set(ByVal Value As Boolean)
            m_isVapTunnelinOC = Value
        End Set
    End Property
    Public Property isVapTunnelinOS() As Boolean
        Get
            isVapTunnelinOS = m_isVapTunnelinOS
        End Get
        Set(ByVal Value As Boolean)
            m_isVapTunnelinOS = Value
        End Set
    End Property
    Public Property isNyeTrays() As Boolean
        Get
            isNyeTrays = m_isNyeTrays
        End Get
        Set(ByVal Value As Boolean)
            m_isNyeTrays = Value
        End Set
    End Property
    Public Property isBubbleCapTrays() As Boolean
        Get
            isBubbleCapTrays = m_isBubbleCapTrays
        End Get
        Set(ByVal Value As Boolean)
            m_isBubbleCapTrays = Value
        End Set
    End Property
    Public Property intSFType() As Int16
        Get
            intSFType = m_SFType
        End Get
        Set(ByVal Value As Int16)
            m_SFType = Value
        End Set
    End Property
    ''' <summary>
    ''' True only for SF type codes 3 and 4; any other code, including the default 0, gives False.
    ''' </summary>
    Public ReadOnly Property isSFrType3or4Trays() As Boolean
        Get
            If intSFType = 3 Or intSFType = 4 Then
                isSFrType3or4Trays = True
            Else
                isSFrType3or4Trays = False
            End If
        End Get
    End Property
    ''' <summary>
    ''' True only for SF type codes 5 and 6; this and isSFrType3or4Trays can never both be true.
    ''' </summary>
    Public ReadOnly Property isSFrWithMFTraysOr3T() As Boolean
        Get
            If intSFType = 5 Or intSFType = 6 Then
                isSFrWithMFTraysOr3T = True
            Else
                isSFrWithMFTraysOr3T = False
            End If
        End Get
    End Property
    Public Property isNewSieveModel() As Boolean
        Get
            isNewSieveModel = m_isNewSieveModel
        End Get
        Set(ByVal Value As Boolean)
            m_isNewSieveModel = Value
        End Set
    End Property
    Public Property isDetailDsg() As Boolean
        Get
            isDetailDsg = m_isDetailDsg
        End Get
        Set(ByVal Value As Boolean)
            m_isDetailDsg = Value
        End Set
    End Property
    Public Property isNyeRatioF() As Boolean
        Get
            isNyeRatioF = m_isNyeRatioF
        End Get
        Set(ByVal Value As Boolean)
            m_isNyeRatioF = Value
        End Set
    End Property
    Public Property isSpinValve() As Boolean
        Get
            isSpinValve = m_isSpinValve
        End Get
        Set(ByVal Value As Boolean)
            m_isSpinValve = Value
        End Set
    End Property
    Public Property isLowDPStyle() As Boolean
        Get
            isLowDPStyle = m_isLowDPStyle
        End Get
        Set(ByVal Value As Boolean)
            m_isLowDPStyle = Value
        End Set
    End Property
    Public Property isDimpledValve() As Boolean
        Get
            isDimpledValve = m_isDimpledValve
        End Get
        Set(ByVal Value As Boolean)
            m_isDimpledValve = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored as given; this class does not use the valve material density in any calculation.
    ''' </summary>
    Public Property ValveMatDensLbFt3() As Double
        Get
            ValveMatDensLbFt3 = m_ValveMatDensLbFt3
        End Get
        Set(ByVal Value As Double)
            m_ValveMatDensLbFt3 = Value
        End Set
    End Property

    '   *** GENERAL FLOW RATES AND TOWER GEOMETRY

    '   TwrDia_ft
    Public Property TwrDiaFt() As Double
        Get
            TwrDiaFt = m_TwrDia_ft
        End Get
        Set(ByVal Value As Double)
            m_TwrDia_ft = Value
        End Set
    End Property

    '    TwrDia_m
    Public Property TwrDiaM() As Double
        Get
            TwrDiaM = m_TwrDia_m
        End Get
        Set(ByVal Value As Double)
            m_TwrDia_m = Value
        End Set
    End Property

    '    isPlates
    Public Property isPlates() As Boolean
        Get
            isPlates = m_isPlates
        End Get
        Set(ByVal Value As Boolean)
            m_isPlates = Value
        End Set
    End Property

    '    isBubblePromoters
    Public Property isBubblePromoters() As Boolean
        Get
            isBubblePromoters = m_isBubblePromoters
        End Get
        Set(ByVal Value As Boolean)
            m_isBubblePromoters = Value
        End Set
    End Property
    ''' <summary>
    ''' Mass rates in lb/hr drive the imperial volumetric rates VapRateCFS, LiqRateCFS and
    ''' LiqRateGPM.
    ''' </summary>
    Public Property LiqRateLbHr() As Double
        Get
            LiqRateLbHr = m_LiqRateLbHr
        End Get
        Set(ByVal Value As Double)
            m_LiqRateLbHr = Value
        End Set
    End Property
    Public Property VapRateLbHr() As Double
        Get
            VapRateLbHr = m_VapRateLbHr
        End Get
        Set(ByVal Value As Double)
            m_VapRateLbHr = Value
        End Set
    End Property
    Public Property LiqRateKgHr() As Double
        Get
            LiqRateKgHr = m_LiqRateKgHr
        End Get
        Set(ByVal Value As Double)
            m_LiqRateKgHr = Value
        End Set
    End Property
    Public Property VapRateKgHr() As Double
        Get
            VapRateKgHr = m_VapRateKgHr
        End Get
        Set(ByVal Value As Double)
            m_VapRateKgHr = Value
        End Set
    End Property
    Public Property LiqDensLbFt3() As Double
        Get
            LiqDensLbFt3 = m_LiqDensLbFt3
        End Get
        Set(ByVal Value As Double)
            m_LiqDensLbFt3 = Value
        End Set
    End Property
    Public Property VapDensLbFt3() As Double
        Get
            VapDensLbFt3 = m_VapDensLbFt3
        End Get
        Set(ByVal Value As Double)
            m_VapDensLbFt3 = Value
        End Set
    End Property
    Public Property LiqDensKgM3() As Double
        Get
            LiqDensKgM3 = m_LiqDensKgM3
        End Get
        Set(ByVal Value As Double)
            m_LiqDensKgM3 = Value
        End Set
    End Property
    Public Property VapDensKgM3() As Double
        Get
            VapDensKgM3 = m_VapDensKgM3
        End Get
        Set(ByVal Value As Double)
            m_VapDensKgM3 = Value
        End Set
    End Property
    Public Property SurfTen() As Double
        Get
            SurfTen = m_SurfTen
        End Get
        Set(ByVal Value As Double)
            m_SurfTen = Value
        End Set
    End Property
    ''' <summary>
    ''' Converts lb/hr to ft3/s by dividing by density times 3600 s/hr; for example, 36000 lb/hr at
    ''' 0.5 lb/ft3 gives 36000 / 1800 = 20 ft3/s. A density of zero or less returns 0 instead of
    ''' dividing by zero.
    ''' </summary>
    Public ReadOnly Property VapRateCFS() As Double
        Get
            If VapDensLbFt3 > 0.0# Then
                VapRateCFS = (VapRateLbHr / (m_VapDensLbFt3 * 3600.0#))
            Else
                VapRateCFS = 0.0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Metric counterpart using kg/hr and kg/m3, giving m3/s; a non-positive metric vapour density
    ''' yields 0.
    ''' </summary>
    Public ReadOnly Property VapRateM3S() As Double
        Get
            If m_VapDensKgM3 > 0.0# Then
                VapRateM3S = (m_VapRateKgHr / (m_VapDensKgM3 * 3600.0#))
            Else
                VapRateM3S = 0.0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same lb/hr to ft3/s conversion for liquid; for example, 180000 lb/hr at 50 lb/ft3 gives
    ''' 180000 / 180000 = 1 ft3/s. The guard and the divisor read the same field, one directly and
    ''' one through the property.
    ''' </summary>
    Public ReadOnly Property LiqRateCFS() As Double
        Get
            If m_LiqDensLbFt3 > 0.0# Then
                LiqRateCFS = (m_LiqRateLbHr / (LiqDensLbFt3 * 3600.0#))
            Else
                LiqRateCFS = 0.0
            End If
        End Get
    End Property
    ''' <summary>
    ''' 448.8312 is US gallons per cubic foot times 60 s/min, so 1 ft3/s becomes about 448.8 gpm. It
    ''' inherits a result of 0 when liquid density is not positive.
    ''' </summary>
    Public ReadOnly Property LiqRateGPM() As Double
        Get
            LiqRateGPM = (448.8312 * LiqRateCFS)
        End Get
    End Property
    Public ReadOnly Property LiqRateM3S() As Double
        Get
            ' Returns 0 when metric liquid density is zero or negative; otherwise kg/hr divided by
            ' kg/m3 times 3600.
            If m_LiqDensKgM3 > 0.0# Then
                LiqRateM3S = (m_LiqRateKgHr / (m_LiqDensKgM3 * 3600.0#))
            Else
                LiqRateM3S = 0.0
            End If
        End Get
    End Property
    Public Property LiqVisc() As Double
        Get
            ' An unset value of exactly 0 reads back as 0.01 so later use never sees zero
            ' viscosity; negative values pass through unchanged.
            If m_LiqVisc = 0.0# Then
                LiqVisc = 0.01
            Else
                LiqVisc = m_LiqVisc
            End If
        End Get
        Set(ByVal Value As Double)
            m_LiqVisc = Value
        End Set
    End Property
    Public Property VapVisc() As Double
        Get
            ' Unlike LiqVisc, vapour viscosity has no default, so an unset value reads as 0.
            VapVisc = m_VapVisc
        End Get
        Set(ByVal Value As Double)
            m_VapVisc = Value
        End Set
    End Property

    '    ReadOnly Density Factors
    Public ReadOnly Property LiqDensFact() As Double
        Get
            ' Liquid density over the liquid-vapour difference; for example, 50 and 2 lb/ft3 give
            ' 50 / 48 ≈ 1.042. It returns 0 when the difference is zero or negative, for example
            ' when vapour is entered denser than liquid.
            If DensDiffLbFt3 > 0.0# Then
                LiqDensFact = (LiqDensLbFt3 / DensDiffLbFt3)
            Else
                LiqDensFact = 0.0
            End If
        End Get
    End Property
    Public ReadOnly Property VapDensFact() As Double
        Get
            ' Vapour density over the same difference; for example, 2 / 48 ≈ 0.0417. By
            ' construction, LiqDensFact minus VapDensFact is 1 whenever the difference is
            ' positive.
            If DensDiffLbFt3 > 0.0# Then
                VapDensFact = (m_VapDensLbFt3 / DensDiffLbFt3)
            Else
                VapDensFact = 0.0
            End If
        End Get
    End Property
    Public ReadOnly Property DensDiffLbFt3() As Double
        Get
            ' No guard is applied, so this can be zero or negative; callers that divide by it
            ' check its sign first, as the two factors above do.
            DensDiffLbFt3 = (m_LiqDensLbFt3 - m_VapDensLbFt3)
        End Get
    End Property
    Public ReadOnly Property DensDiffM() As Double
        Get
            ' Metric density difference from the kg/m3 fields, with no sign guard.
            DensDiffM = (m_LiqDensKgM3 - m_VapDensKgM3)
        End Get
    End Property
    Public Property SystemFactor() As Double
        Get
            SystemFactor = m_SystemFactor
        End Get
        Set(ByVal Value As Double)
            m_SystemFactor = Value
        End Set
    End Property

    '    isTitanMat
    Public Property isTitanMat() As Boolean
        Get
            isTitanMat = m_isTitanMat
        End Get
        Set(ByVal Value As Boolean)
            m_isTitanMat = Value
        End Set
    End Property

    '   isDesignSet
    Public Property isDesignSet() As Boolean
        Get
            isDesignSet = m_isDesignSet
        End Get
        Set(ByVal Value As Boolean)
            m_isDesignSet = Value
        End Set
    End Property

    '   isDesignZone
    Public Property isDesignZone() As Boolean
        Get
            isDesignZone = m_isDesignZone
        End Get
        Set(ByVal Value As Boolean)
            m_isDesignZone = Value
        End Set
    End Property

    ''' <summary>
    ''' Default indexed property, so an instance can be read as obj(spacing, density). The
    ''' VapDensLbFt3 parameter shadows the class property of that name, so the argument is used, not
    ''' the stored vapour density. Up to 24 in the factor is (S/24)^0.615, which equals 1 at 24; for
    ''' example, 18 in gives 0.75^0.615 ≈ 0.838. Above 24 the factor rises in straight segments that
    ''' meet the end of the previous segment.
    ''' </summary>
    Default Public ReadOnly Property SpacingFactor(ByVal SpacingIn As Double, ByVal VapDensLbFt3 As Double) As Double
        Get
            If SpacingIn <= 24.0# Then
                SpacingFactor = ((SpacingIn / 24.0#) ^ 0.615)
            ElseIf VapDensLbFt3 < 1.5 Then
                If SpacingIn <= 30.0# Then
                    SpacingFactor = ((SpacingIn - 24.0#) * 0.0236 + 1.0#)
                ElseIf SpacingIn <= 36.0# Then
                    SpacingFactor = ((SpacingIn - 30.0#) * 0.013 + 1.142)
                Else
                    SpacingFactor = 1.22
                End If
            ElseIf SpacingIn <= 30.0# Then
                SpacingFactor = ((SpacingIn - 24.0#) * 0.02 + 1.0#)
            ElseIf SpacingIn <= 36.0# Then
                SpacingFactor = ((SpacingIn - 30.0#) * 0.005 + 1.12)
            Else
                SpacingFactor = 1.1500000000000001
            End If
        End Get
    End Property
    ''' <summary>
    ''' Clamps spacing to the range 12 to 30 in before the Fh correlations use it; for example, 36
    ''' gives 30 and 10 gives 12. This means spacings beyond those limits yield the end-point
    ''' values.
    ''' </summary>
    Public ReadOnly Property TsLimIn(ByVal SpacingIn As Double) As Double
        Get
            TsLimIn = SpacingIn
            If TsLimIn > 30.0# Then
                TsLimIn = 30.0#
            End If
            If TsLimIn < 12.0# Then
                TsLimIn = 12.0#
            End If
        End Get
    End Property
    Public ReadOnly Property Fh30(ByVal SpacingIn As Double) As Double
        Get
            ' Quadratic in clamped spacing; at 24 in it is 0.2725 + 1.4283 − 0.4234 ≈ 1.277.
            Fh30 = (0.2724981 + (0.05951272 * Me.TsLimIn(SpacingIn)) - (0.0007351203 * (Me.TsLimIn(SpacingIn) ^ 2.0#)))
        End Get
    End Property
    Public ReadOnly Property Fh70(ByVal SpacingIn As Double) As Double
        Get
            ' Quartic in clamped spacing; at 24 in the terms 0.3592 − 3.3365 + 15.4300 − 15.2429 +
            ' 4.7017 sum to about 1.912.
            Fh70 = (((0.3591938 - (0.1390197 * Me.TsLimIn(SpacingIn))) + (0.02678822 * (Me.TsLimIn(SpacingIn) ^ 2.0#))) - (0.001102641 * (Me.TsLimIn(SpacingIn) ^ 3.0#))) + ((1.417138 * (10.0# ^ -5.0#)) * (Me.TsLimIn(SpacingIn) ^ 4.0#))
        End Get
    End Property
    Public ReadOnly Property Fh100(ByVal SpacingIn As Double) As Double
        Get
            ' Cubic in clamped spacing; at 24 in, −2.2699 + 11.1195 − 8.9833 + 2.5648 ≈ 2.431.
            Fh100 = ((-2.269949 + (0.463314 * Me.TsLimIn(SpacingIn))) - (0.01559595 * (Me.TsLimIn(SpacingIn) ^ 2.0#))) + (0.0001855288 * (Me.TsLimIn(SpacingIn) ^ 3.0#))
        End Get
    End Property

    ''' <summary>
    ''' Picks a curve by SystemFactor: Fh30 at or below 0.3, Fh100 above 1.0, and straight-line
    ''' interpolation between the 0.3, 0.7 and 1.0 anchors otherwise.
    ''' </summary>
    Public ReadOnly Property FHSafeDesignFtS(ByVal SpacingIn As Double) As Double
        Get
            If SystemFactor <= 0.3 Then
                FHSafeDesignFtS = Me.Fh30(SpacingIn)
            ElseIf SystemFactor <= 0.7 Then
                ' The divisor is 0.7 − 0.3 as written in floating point, so the weight runs from 0
                ' at 0.3 to 1 at 0.7. For example, at 24 in with SystemFactor 0.5: 1.277 + 0.5 ×
                ' (1.912 − 1.277) ≈ 1.594.
                FHSafeDesignFtS = _
                 (((SystemFactor - 0.3) / 0.39999999999999997) * (Me.Fh70(SpacingIn) - Me.Fh30(SpacingIn))) + Me.Fh30(SpacingIn)
            ElseIf SystemFactor <= 1.0# Then
                ' The divisor is 1.0 − 0.7 in floating point; the weight moves the result from
                ' Fh70 at 0.7 to Fh100 at 1.0.
                FHSafeDesignFtS = _
                 (((SystemFactor - 0.7) / 0.30000000000000004) * (Me.Fh100(SpacingIn) - Me.Fh70(SpacingIn))) + Me.Fh70(SpacingIn)
            Else
                FHSafeDesignFtS = Me.Fh100(SpacingIn)
            End If
            ' The two multipliers are applied in turn for a combined factor of 0.963; the 24 in,
            ' 0.5 example then becomes about 1.594 × 0.963 ≈ 1.535.
            FHSafeDesignFtS *= 0.9
            FHSafeDesignFtS *= 1.07
        End Get
    End Property

    '------------------------
    ' ActivatorAngle
    '------------------------
    Public Property ActivatorAngle() As Double
        Get
            ActivatorAngle = m_ActivatorAngle
        End Get
        Set(ByVal Value As Double)
            m_ActivatorAngle = Value
        End Set
    End Property

    Public Property DCClearanceM() As Double
        Get
            DCClearanceM = m_DCClearance_m
        End Get
        Set(ByVal Value As Double)
            m_DCClearance_m = Value
        End Set
    End Property

    '    NoOfSeparators
    Public Property NoOfSeparators() As Double
        Get
            ' Reading never returns less than 1 for unset or non-positive values. Fractional
            ' positive values are returned as stored, so they enlarge the per-separator rates.
            If m_NoOfSeparators > 0.0# Then
                NoOfSeparators = m_NoOfSeparators
            Else
                NoOfSeparators = 1
            End If
        End Get
        Set(ByVal Value As Double)
            m_NoOfSeparators = Value
        End Set
    End Property
    '    isSBWeir
    Public Property isSBWeir() As Boolean
        Get
            isSBWeir = m_isSBWeir
        End Get
        Set(ByVal Value As Boolean)
            m_isSBWeir = Value
        End Set
    End Property
    '   isDistributionError
    Public Property isDistributionError() As Boolean
        Get
            isDistributionError = m_isDistributionError
        End Get
        Set(ByVal Value As Boolean)
            m_isDistributionError = Value
        End Set
    End Property
    '   isNewBalMethod
    Public Property isNewBalMethod() As Boolean
        Get
            isNewBalMethod = m_isNewBalMethod
        End Get
        Set(ByVal Value As Boolean)
            m_isNewBalMethod = Value
        End Set
    End Property

    '    ReadOnly Separator Rates
    Public ReadOnly Property VapRateSepM3S() As Double
        Get
            ' Splits the total metric vapour rate evenly; for example, 20 m3/s over 2 separators
            ' gives 10 m3/s each.
            VapRateSepM3S = (VapRateM3S / NoOfSeparators)
        End Get
    End Property

    Public ReadOnly Property LiqRateSepM3S() As Double
        Get
            ' Even split of the metric liquid rate across separators; it is 0 whenever LiqRateM3S
            ' is 0.
            LiqRateSepM3S = (LiqRateM3S / NoOfSeparators)
        End Get
    End Property

    Public ReadOnly Property LiqRateSepGPM() As Double
        Get
            ' Even split of the gallons-per-minute liquid rate, which itself derives from the
            ' lb/hr inputs.
            LiqRateSepGPM = (LiqRateGPM / NoOfSeparators)
        End Get
    End Property


    '--------------------------------------------------------------------------------------------------------------------------------------
    '   PUBLIC PROPERTIES   -   APP OBJECTS
    '--------------------------------------------------------------------------------------------------------------------------------------

    Public Property PctBtmDCArea() As Double
        Get
            PctBtmDCArea = m_PctBtmDCArea
        End Get
        Set(ByVal Value As Double)
            m_PctBtmDCArea = Value
        End Set
    End Property

    '    ReadOnly ValveVars
    '   isProValve
    Public ReadOnly Property isProValve() As Boolean
        Get
            ' True only for valve codes 24 and 44, the same set that isNewSFForProValves tests.
            isProValve = (intValveTypeNum = 24 Or intValveTypeNum = 44)
        End Get
    End Property


    Public Property SkirtClearanceIn() As Double
        Get
            SkirtClearanceIn = m_SkirtClearance_in
        End Get
        Set(ByVal Value As Double)
            m_SkirtClearance_in = Value
        End Set
    End Property
    ''' <summary>
    ''' The riser and cap areas are stored inputs; this class does not compute them from the riser
    ''' or cap diameters.
    ''' </summary>
    Public Property RiserInnerAreaIn2() As Double
        Get
            RiserInnerAreaIn2 = m_RiserInnerArea_in2
        End Get
        Set(ByVal Value As Double)
            m_RiserInnerArea_in2 = Value
        End Set
    End Property
    Public Property RiserOuterAreaIn2() As Double
        Get
            RiserOuterAreaIn2 = m_RiserOuterArea_in2
        End Get
        Set(ByVal Value As Double)
            m_RiserOuterArea_in2 = Value
        End Set
    End Property
    Public Property CapInnerAreaIn2() As Double
        Get
            CapInnerAreaIn2 = m_CapInnerArea_in2
        End Get
        Set(ByVal Value As Double)
            m_CapInnerArea_in2 = Value
        End Set
    End Property
    Public Property CapOuterAreaIn2() As Double
        Get
            CapOuterAreaIn2 = m_CapOuterArea_in2
        End Get
        Set(ByVal Value As Double)
            m_CapOuterArea_in2 = Value
        End Set
    End Property
    '    CapID_in
    Public Property CapIDIn() As Double
        Get
            CapIDIn = m_CapID_in
        End Get
        Set(ByVal Value As Double)
            m_CapID_in = Value
        End Set
    End Property
    '    RiserOD_in
    Public Property RiserODIn() As Double
        Get
            RiserODIn = m_RiserOD_in
        End Get
        Set(ByVal Value As Double)
            m_RiserOD_in = Value
        End Set
    End Property
    '    NoOfSlots
    Public Property NoOfSlots() As Double
        Get
            NoOfSlots = m_NoOfSlots
        End Get
        Set(ByVal Value As Double)
            m_NoOfSlots = Value
        End Set
    End Property
    '    SlotWdtTop_in
    Public Property SlotWdtTopIn() As Double
        Get
            SlotWdtTopIn = m_SlotWdtTop_in
        End Get
        Set(ByVal Value As Double)
            m_SlotWdtTop_in = Value
        End Set
    End Property
    '    SlotWdtBtm_in
    Public Property SlotWdtBtmIn() As Double
        Get
            SlotWdtBtmIn = m_SlotWdtBtm_in
        End Get
        Set(ByVal Value As Double)
            m_SlotWdtBtm_in = Value
        End Set
    End Property
    '    SlotHt_in
    Public Property SlotHtIn() As Double
        Get
            SlotHtIn = m_SlotHt_in
        End Get
        Set(ByVal Value As Double)
            m_SlotHt_in = Value
        End Set
    End Property
    '    CapHt_in
    Public Property CapHtIn() As Double
        Get
            CapHtIn = m_CapHt_in
        End Get
        Set(ByVal Value As Double)
            m_CapHt_in = Value
        End Set
    End Property
    '    RiserHt_in
    Public Property RiserHtIn() As Double
        Get
            RiserHtIn = m_RiserHt_in
        End Get
        Set(ByVal Value As Double)
            m_RiserHt_in = Value
        End Set
    End Property
    '    ShroudRingHt_in
    Public Property ShroudRingHtIn() As Double
        Get
            ShroudRingHtIn = m_ShroudRingHt_in
        End Get
        Set(ByVal Value As Double)
            m_ShroudRingHt_in = Value
        End Set
    End Property
    '    CapThk_in
    Public Property CapThkIn() As Double
        Get
            CapThkIn = m_CapThk_in
        End Get
        Set(ByVal Value As Double)
            m_CapThk_in = Value
        End Set
    End Property
    '    ReadOnly VarOD
    Public ReadOnly Property CapODIn() As Double
        Get
            ' Outer diameter is the inner diameter plus two wall thicknesses; for example, 3 in ID
            ' with 0.125 in wall gives 3.25 in.
            CapODIn = (CapIDIn + (2.0# * CapThkIn))
        End Get
    End Property
    '    isRoundR
    Public Property isRoundR() As Boolean
        Get
            isRoundR = m_isRoundR
        End Get
        Set(ByVal Value As Boolean)
            m_isRoundR = Value
        End Set
    End Property
    '    isRoundA
    Public Property isRoundA() As Boolean
        Get
            isRoundA = m_isRoundA
        End Get
        Set(ByVal Value As Boolean)
            m_isRoundA = Value
        End Set
    End Property
    '   isSFMethod
    Public Property isSFMethod() As Boolean
        Get
            ' Valve code 11 forces False regardless of the stored choice. Because the setter still
            ' records the value, switching to another code brings back whatever was last set.
            If intValveTypeNum = 11 Then
                isSFMethod = False
            Else
                isSFMethod = m_isSFMethod
            End If
        End Get
        Set(ByVal Value As Boolean)
            m_isSFMethod = Value
        End Set
    End Property
    '   isSquarePitch
    Public Property isSquarePitch() As Boolean
        Get
            isSquarePitch = m_isSquarePitch
        End Get
        Set(ByVal Value As Boolean)
            m_isSquarePitch = Value
        End Set
    End Property
    '   Lambda
    Public Property Lambda() As Double
        Get
            Lambda = m_Lambda
        End Get
        Set(ByVal Value As Double)
            m_Lambda = Value
        End Set
    End Property
    '   isNewRDResult
    Public Property isNewRDResult() As Boolean
        Get
            isNewRDResult = m_isNewRDResult
        End Get
        Set(ByVal Value As Boolean)
            m_isNewRDResult = Value
        End Set
    End Property
    '    VG9NetRiseIn
    Public Property VG9NetRiseIn() As Double
        Get
            VG9NetRiseIn = m_VG9NetRiseIn
        End Get
        Set(ByVal Value As Double)
            m_VG9NetRiseIn = Value
        End Set
    End Property
    '    VG19NetRiseIn
    Public Property VG19NetRiseIn() As Double
        Get
            VG19NetRiseIn = m_VG19NetRiseIn
        End Get
        Set(ByVal Value As Double)
            m_VG19NetRiseIn = Value
        End Set
    End Property
    '   isNewSFForProValves
    Public ReadOnly Property isNewSFForProValves() As Boolean
        Get
            ' Starts False and becomes True only for codes 24 and 44, so it always agrees with
            ' isProValve.
            isNewSFForProValves = False
            If intValveTypeNum = 24 Or intValveTypeNum = 44 Then _
               isNewSFForProValves = True
        End Get
    End Property
    ''' <summary>
    ''' Notch weir height and angle are stored as given; no weir calculation in this class reads
    ''' them.
    ''' </summary>
    Public Property NotchWeirHeightIn() As Double
        Get
            NotchWeirHeightIn = m_NotchWeirHeightIn
        End Get
        Set(ByVal Value As Double)
            m_NotchWeirHeightIn = Value
        End Set
    End Property
    Public Property NotchWeirAngleDeg() As Double
        Get
            NotchWeirAngleDeg = m_NotchWeirAngleDeg
        End Get
        Set(ByVal Value As Double)
            m_NotchWeirAngleDeg = Value
        End Set
    End Property
    '    isObdeFen
    Public Property isObdeFen() As Boolean
        Get
            isObdeFen = m_isObdeFen
        End Get
        Set(ByVal Value As Boolean)
            m_isObdeFen = Value
        End Set
    End Property

#End Region

End Class

End Namespace
