Option Strict Off
Option Explicit On


Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Internal Declarations (fields the other files use) "

    'user-set values: CoverageValue holds the value, HasCoverage tells whether it is set
    Private CapSize, CstmEnvelopeWdt, CstmRingWdt, CstmTwrDia, NoOfSlotsF As CoverageState
    Private QHoleDia, QManhole, QPLQOn, QPctHoleArea As CoverageState
    Private _capHt, _capOD, _pctCoverageState, _pctHoleAreaState, _riserID, _riserOD As CoverageState
    Private _shroudRingHt, _slotHt, _slotWdtBtm, _slotWdtTop, _spacingBelowState, _supportLedgeWidth As CoverageState
    Private capThkState, notchWeirAngleState, notchWeirHeightState, riserHtState, riserThkState As CoverageState
    Private skirtClearanceState, slotAreaState, slotWdtBtmState As CoverageState

    'design options reset by CleanDesign
    Private _designOption1, _designOption2, _designOption3, _designOption4, _designOption5 As Boolean
    Private _designOption6, _designOption7, _designOption8, _designOption9, _designOption10 As Boolean
    Private _designOption11, _designOption12, _designOption13, _designOption14, _designOption15 As Boolean
    Private _designOption16, _designOption17, _designOption18, _designOption19, _designOption20 As Boolean
    Private _designOption21, _designOption22, _designOption23, _designOption24, _designOption25 As Boolean
    Private _designSetting1, _designSetting2, _designSetting3, _designSetting4 As Short
    Private _designSetting5, _designSetting6, _designSetting7 As Short

    Private _isAntiSpinDefault, _isAutoSelection, _isCompetitorDesign, _isDesignSet, _isDetailDesign As Boolean
    Private _isDimpleDefault, _isHeavies, _isManualSetting, _isMiniValvePlacement As Boolean
    Private _isNewRDResult, _isNewSieveModel, _isPunchUp, _isSelectedDesignZone As Boolean
    Private _isSelectedZoneAndRate, _isSideFlowOption, _isSuperFrac, _isTypeNineTray As Boolean
    Private _isValveDetail1F, _isValveDetail2F, _isValveDetail3F, _isValveMatDensSet, _isVapTunnel As Boolean
    Private _isWallOffsetSet As Boolean
    Private bisGuideVanes, bisGuideVanesF, bisHeaviesSet, blnCPRetainerPlateHO, blnDesignError As Boolean
    Private blnNewUnitCount, blnPnlAPitchMinMaxUFR, blnSFSellavikMethod, blnSquarePitch, blnTopWidthFlat As Boolean
    Private isAUnitCodeFF, isClampingBarStraightF, isMV1UnitCodeFF, isMaxFracF, isTUnitCodeFF, isThruBoltedF As Boolean
    Private isDsnUpdateComplete, isTrayDefined, SetAsType5MaxFracF As Boolean
    'Nothing in the project clears these three, and each gates the design update: they start True.
    Private isDsnInProgress As Boolean = True
    Private isTraySelectOK As Boolean = True
    Private _isLayoutValid As Boolean = True
    'valve and material flags copied to the tray object; nothing sets them but their own defaults
    Private isDimpledValve, isSpinValve, isAntiSpinValve, isTitanMat, isRoundR, isNotRoundA As Boolean
    Private Lambda As Double

    Private _matDensIndex, _ratesType, _selectedDesignRate, _selectedDesignZone, _trayTypeN As Short
    Private _unitCodeOverride, _zoneId, _defaultValveTypeNum, _trayThkGaComp, _compUnits As Short
    Private intAUnitCodeF, intBubblePromoter, intCompValveTypeNumF, intMV1UnitCodeF, intOCRuleValue As Short
    Private intRiv7WeirType, intTUnitCodeF, intTrayThkGaF, intValveTypeNumF As Short

    Private _activeAreaSetMax, _fixedPctOpenArea, _legLgtComp, _spacingAboveM, _unitsDensityPM2 As Double
    Private _valveMatDensKgM3, _wallOffsetM, _wallThicknessM, VG9NetRiseM, VG19NetRiseM As Double
    Private _lastCalcDateModified As Double

    Private _designName, _offCenterNotOKReason, bstrDrawingUnits, strMDDSUnitsj As String

    ''' <summary>
    ''' True while the tray results must be worked out again; the loadings window reads and sets it.
    ''' </summary>
    Public isCalculationNeed As Boolean

    'panel type codes (KGTrayObjects.enumPanels)
    Private Const Pnl3 As Short = 3
    Private Const Pnl4 As Short = 4
    Private Const Pnl5 As Short = 5
    Private Const Pnl6 As Short = 6

    'valve type codes: VG-0 is type 7. The NR grid and FSG codes stand nowhere, so no valve type matches them.
    Private Const vtVG As Short = 7
    Private Const vtNRGrid As Short = -2
    Private Const vtFSG As Short = -3
    'F-factor unit ID 0 of UConv: ft/s (lb/ft3)^0.5
    Private Const ufFt3_s_sq_rtFt As Short = 0

#End Region

#Region " Helpers "

    Private ReadOnly Property MtoInCFac() As Double
        Get
            Return _unitConverter.MtoInCFac
        End Get
    End Property
    Private ReadOnly Property SmallDimConversionFactor() As Double
        Get
            Return _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    'sieve trays: the percent open area RunHydraulicsCalc sets from the vapour load (5 to 20)
    Private ReadOnly Property DefaultSievePctOpenArea() As Double
        Get
            Return _activeAreaSetMax
        End Get
    End Property
    Private ReadOnly Property AreaConversionFactor() As Double
        Get
            Return _unitConverter.AreaConversionFactor
        End Get
    End Property
    Private ReadOnly Property HeightConversionFactor() As Double
        Get
            Return _unitConverter.HeightConversionFactor
        End Get
    End Property
    Private ReadOnly Property TrayPDropConversionFactor() As Double
        Get
            Return _unitConverter.TrayPDropConversionFactor
        End Get
    End Property

    'the tray type the valve type follows in the sieve-jet mode (tray type 1 sieve gives valve 11,
    'tray type 3 gives valve 7, as SetTrayType does outside that mode)
    Private ReadOnly Property intValveTypeNumFromKGT() As Short
        Get
            Return _trayTypeN
        End Get
    End Property

    'The tray's SF/TR123 choice for SF trays.
    Private ReadOnly Property isSFMethod() As Boolean
        Get
            Return isSFSellavikMethod
        End Get
    End Property

    'open area of one hole, ft2
    Private ReadOnly Property SingleHoleAreaFt2() As Double
        Get
            Return _trayFunc.CircleAreaCalc(HoleDiaIn / 12.0#)
        End Get
    End Property
    Private ReadOnly Property ValveHoleAreaM2() As Double
        Get
            Return SingleHoleAreaFt2
        End Get
    End Property
    'open area of one push valve, ft2
    Private ReadOnly Property ValveOpenAreaM2() As Double
        Get
            Return OpenAreaMFt2(intValveTypeNum, False)
        End Get
    End Property

    ''' <summary>
    ''' Open area of one push valve (ft2) for a valve type; under the drain plate when isUnderPlate.
    ''' The push-valve dimensions stand nowhere in the project, so this gives 0 (not computable here).
    ''' </summary>
    Private Function OpenAreaMFt2(ByVal intVType As Short, ByVal isUnderPlate As Boolean) As Double
        Return 0
    End Function
    Private Function effOpenArea(ByVal intVType As Short, ByVal isUnderPlate As Boolean) As Double
        Return OpenAreaMFt2(intVType, isUnderPlate)
    End Function

    'open area of one unit (valve orifice or hole), ft2
    Private Function PanelUnitOpAreaFt2(ByVal Pnl As Panel, ByVal isPushValve As Boolean) As Double
        If isPushValve Then Return OpenAreaMFt2(intValveTypeNum, False)
        Return SingleHoleAreaFt2
    End Function
    Private Function NumUnitsTray4SqFt(ByVal Pnl As Panel, ByVal isPushValve As Boolean) As Double
        Return PanelUnitOpAreaFt2(Pnl, isPushValve)
    End Function
    Private Function KTDUnitOpAreaFt2(ByVal Pnl As Panel) As Double
        Return PanelUnitOpAreaFt2(Pnl, False)
    End Function
    'hydraulic diameter of one unit's opening, mm: for a round hole, the hole diameter
    Private Function PanelHydrDiaMm(ByVal Pnl As Panel) As Double
        Return HoleDiaM * 1000.0#
    End Function

    'units on the first (D) and second (U) halves of the tray, as UnitsDFP and ActiveArea2UnitsFP count them
    Private ReadOnly Property ActiveArea1UnitsFP(Optional ByVal excludeUnderPlate As Boolean = False) As Double
        Get
            Return UnitsDFP(excludeUnderPlate)
        End Get
    End Property
    Private ReadOnly Property UnitsUFP(Optional ByVal excludeUnderPlate As Boolean = False) As Double
        Get
            Return ActiveArea2UnitsFP(excludeUnderPlate)
        End Get
    End Property

    'riser inner (flow) area of a bubble cap, ft2; with isOuter the riser's outer area
    Private Function DcmAreaM(ByVal Pnl As Panel, ByVal isOuter As Boolean) As Double
        If isOuter Then Return _trayFunc.CircleAreaCalc(RiserODIn / 12.0#)
        Return _trayFunc.CircleAreaCalc(RiserIDIn / 12.0#)
    End Function
    'net (riser) area of a bubble cap as a fraction of ft2 per cap
    Private Function NetAreaFrac(ByVal Pnl As Panel, ByVal isOuter As Boolean) As Double
        Return DcmAreaM(Pnl, isOuter)
    End Function

    Private Function IsStandAndJetTrays() As Boolean
        Return _applySieveJetFactor And isSieveTray
    End Function
    Private Function isSieveWithCapMode() As Boolean
        Return isSieveTray And isBubbleCapTray
    End Function

    ''' <summary>
    ''' Sets the spacing above and below each downcomer from the tray's spacings.
    ''' </summary>
    Private Sub SetDowncomerSpacing()
        For Each dcm As Downcomer In New Downcomer() {FirstDowncomer, CenterDowncomer, ThirdDowncomer, FourthDowncomer, ThirdDowncomer2, DcmSix}
            dcm.SpacingAboveIn = SpacingAboveIn
            dcm.SpacingBelowIn = SpacingBelowIn
        Next
    End Sub

    ''' <summary>
    ''' Takes the computed tray clearance from the side downcomer, after the spacings are set, so
    ''' that DCClearanceM gives it unless the user set one.
    ''' </summary>
    Private Sub DCClearancesCalc()
        If Not isDCClearanceF Then _dcClearance = FirstDowncomer.ClearanceM
    End Sub

    ''' <summary>
    ''' Baffle trays: the ratio this names stands nowhere in the project and nothing reads it, so
    ''' nothing is worked out here.
    ''' </summary>
    Private Sub FSDecomRatioCalc(ByRef Zone As TrDZone)
    End Sub

#End Region

End Class

    Friend Enum EnumPnls As Short
        onepnl = 1
        twopnl = 2
        threepnl = 3
        fourpnl = 4
        fivepnl = 5
        sixpnl = 6
    End Enum

    'tray/valve type codes (intValveTypeNum)
    Friend Enum eTrayComType As Short
        ttFlexitray = 6
        ttKittelLiftingBallCap = 26
        ttKittelDisk4 = 34
        ttMCR = 40
        ttHCR = 41
    End Enum

    'valve type codes; the KebaLip code stands nowhere, so no valve type matches it
    Friend Enum ValveType As Short
        KebaLipValve = -4
    End Enum

    Friend Module TrayFormats
        Friend Const sSFMT2 As String = "0.00"
    End Module

End Namespace
