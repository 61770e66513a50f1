' Sets up a tray design object. The constructor fills a table of accumulated factors, then creates
' the tray, helper, unit converter and calculator objects. It creates six downcomers and six
' panels, tagging each with its type, and then the zone objects. Last it sets the starting flags
' and calls CleanDesign. The private fields hold the design's state: coverage states, options,
' flags, manual overrides, a few numeric values and text. With Option Strict Off, this file allows
' late binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Rate calculator object, created once in the constructor and kept for the life of the design.
    ''' </summary>
    Private _rateCalculator As BelmeRo.clsRateUF

    ''define local objects
    Private _tray As KGTrayObjects.wTray
    Private _trayFunc As AlleRio.TrayFunc
    Private _unitConverter As VelteRio.UConv


    '*******************************************************************
    'Purpose: Constructor
    '*******************************************************************
    Public Sub New()
        ' Short is wide enough for the loop, which only counts from 2 to 10.
        Dim vI As Short

        ' mFacAccum is allocated by its field initializer, which runs before this body, so
        ' indexing here is valid.
        mFacAccum(0) = 0.006944444444444444
        mFacAccum(1) = 0.013888888888888888
        ' Each entry is the sum of the two before it. For example, entry 2 is 0.006944 + 0.013889
        ' = 0.020833, entry 3 is 0.034722, entry 9 is about 0.618056 and entry 10 is about 1.0.
        ' Entries 11 and 12 are not set here and keep the default 0.
        For vI = 2 To 10
            mFacAccum(vI) = mFacAccum(vI - 1) + mFacAccum(vI - 2)
        Next vI

        _trayFunc = New AlleRio.TrayFunc


        _rateCalculator = New BelmeRo.clsRateUF

        _tray = New KGTrayObjects.wTray
        ' Each downcomer is tagged with its eTRDownCmr kind right after creation, giving six
        ' objects with six distinct kinds: side, center, off-side-to-center, off-side-to-side,
        ' off-center-to-center and off-center-to-side.
        FirstDowncomer = New KGTrayObjects.Downcomer
        FirstDowncomer.intType = KGTrayObjects.eTRDownCmr.Side

        CenterDowncomer = New KGTrayObjects.Downcomer
        CenterDowncomer.intType = KGTrayObjects.eTRDownCmr.Center

        ThirdDowncomer = New KGTrayObjects.Downcomer
        ThirdDowncomer.intType = KGTrayObjects.eTRDownCmr.OffSideToCenter

        FourthDowncomer = New KGTrayObjects.Downcomer
        FourthDowncomer.intType = KGTrayObjects.eTRDownCmr.OffSideToSide

        ThirdDowncomer2 = New KGTrayObjects.Downcomer
        ThirdDowncomer2.intType = KGTrayObjects.eTRDownCmr.OffCenterToCenter

        DcmSix = New KGTrayObjects.Downcomer
        DcmSix.intType = KGTrayObjects.eTRDownCmr.OffCenterToSide

        'define the panels
        FirstPanel2 = New KGTrayObjects.Panel
        ' The panels get the types PnA to PnF in order, one per panel object.
        FirstPanel2.intType = KGTrayObjects.enumPanels.PnA

        SecondPanel2 = New KGTrayObjects.Panel
        SecondPanel2.intType = KGTrayObjects.enumPanels.PnB

        ThirdPanel2 = New KGTrayObjects.Panel
        ThirdPanel2.intType = KGTrayObjects.enumPanels.PnC

        FourthPanel2 = New KGTrayObjects.Panel
        FourthPanel2.intType = KGTrayObjects.enumPanels.PnD

        FifthPanel2 = New KGTrayObjects.Panel
        FifthPanel2.intType = KGTrayObjects.enumPanels.PnE

        SixthPanel2 = New KGTrayObjects.Panel
        SixthPanel2.intType = KGTrayObjects.enumPanels.PnF

        _unitConverter = New VelteRio.UConv()

        ' The flood and pressure-drop calculators are each created once here and reused for every
        ' later calculation.
        _floodCalculator = New KGTrayCalcFlood.fldMain
        _newSfModel = New KGTrayCalcPDrop.NewSFModel
        _floodKittel = New KGTrayCalcFlood.clsFldKittel
        _pressureDropMain = New KGTrayCalcPDrop.PDrMain
        _pressureDropBackup = New KGTrayCalcPDrop.PressureDropBackup
        _pressureDropTr123 = New KGTrayCalcPDrop.PDrTR123
        _pressureDropNormal = New KGTrayCalcPDrop.PDrNorPro

        ' Eight zone objects are created, so none of these zone members starts as Nothing.
        ActiveZone = New TrDZone
        SecondZone = New TrDZone
        ThirdZone = New TrDZone
        FourthZone = New TrDZone
        FifthZone = New TrDZone
        Zone5 = New TrDZone
        Zone6 = New TrDZone
        DesignLoad = New TrDZone
        ' ResultZone is assigned only after ActiveZone exists, so it starts as that zone and not
        ' as Nothing.
        ResultZone = ActiveZone


        ' A new design starts with no valid calculation result.
        _isCalcValid = False

        ' The units-density flag starts True, so it stays True unless later code clears it.
        _allUnitsDensOK = True
        _flag4 = True

        ' The sieve jet factor is off by default.
        _applySieveJetFactor = False

        ' CleanDesign runs last, after every object and flag above has been set, so the
        ' constructor does not overwrite any value it assigns.
        CleanDesign()


    End Sub

''' <summary>
''' Declared WithEvents, so any Handles clauses in the class stay attached to whichever downcomer
''' object is assigned here.
''' </summary>
Private WithEvents FirstDowncomer As KGTrayObjects.Downcomer
Private WithEvents CenterDowncomer As KGTrayObjects.Downcomer

''' <summary>
''' Friend and WithEvents, so it is visible within the assembly, and handlers follow whichever
''' downcomer is assigned to it.
''' </summary>
Friend WithEvents _downcomerSelected As KGTrayObjects.Downcomer
Private _downcomerResults As KGTrayObjects.wDcmRes

Private _floodCalculator As KGTrayCalcFlood.fldMain
Private _newSfModel As KGTrayCalcPDrop.NewSFModel
Private _floodKittel As KGTrayCalcFlood.clsFldKittel

''' <summary>
''' The constructor does not create the weepage calculators, so they stay Nothing until assigned.
''' </summary>
Private _weepageCalculator As KGTrayCalcWeepage.WpDMain
Private _kittelWeepageCalculator As KGTrayCalcWeepage.clsWpDKittel

Private _pressureDropMain As KGTrayCalcPDrop.PDrMain
Private _pressureDropNormal As KGTrayCalcPDrop.PDrNorPro
Private _pressureDropBackup As KGTrayCalcPDrop.PressureDropBackup
Private _pressureDropTr123 As KGTrayCalcPDrop.PDrTR123

#Region "Event"

    ''' <summary>
    ''' Events the class can raise to notify listeners of design changes, loading selection and zone
    ''' selection.
    ''' </summary>
    Public Event DesignUpdate As DesignUpdateEventHandler
    Public Event SelectLoading As SelectLoadingEventHandler
    Public Event SetSelectedZone As SetSelectedZoneEventHandler

#End Region

    ''' <summary>
    ''' Panel count is a Short, so it holds small whole counts only.
    ''' </summary>
    Private _panelCount As Short
    Private _state1 As CoverageState
    Private _state2 As CoverageState
    Private _state3 As CoverageState
    Private _weirLimits As CoverageState
    Private _state4 As CoverageState
    Private btmRadiusM As Double
    Private _state5 As CoverageState
    Private _state6 As CoverageState
    Private _flag1 As Boolean
    Private _flag2 As Boolean
    Private _flag3 As Boolean
    Private _option1 As Short
    Private _isBubbleSetLocked As Boolean
    ''' <summary>
    ''' The manual downcomer clearance sits next to its flag; the flag tells whether the manual
    ''' value has been set.
    ''' </summary>
    Private _dcClearanceManual As Double
    Private _isDcClearanceSet As Boolean
    ''' <summary>
    ''' The activator angle uses the same pattern: a value plus a flag that tells whether it has
    ''' been set.
    ''' </summary>
    Private _activatorAngleValue As Double
    Private _isActivatorAngleSet As Boolean
    Private _separatorSlotHeight As Double
    Private _separatorHeight As Double
    Private _deflectorHeight As Double
    Private _slotRows As Short
    Private _dcClearance As Double
    Private _isIterating As Boolean
    Private _flag4 As Boolean
    Private _option2 As Short
    Private _option3 As Short
    Private _option4 As Short
    Private _option5 As Short
    Private _flag5 As Boolean
    Private _option6 As Short
    Private _netRiseIndex As Short
    Private _flag6 As Boolean
    Private _option7 As Short
    Private _flag7 As Boolean
    Private _option8 As Short
    Private _flag8 As Boolean
    Private _option9 As Short
    Private _pushValveType As Short
    Private _option10 As Short
    Private _isTrayThkSet As Boolean
    Private _trayThkSettings As CoverageState
    Private _state7 As CoverageState
    Private _state8 As CoverageState
    Private _state9 As CoverageState
    Private _pitchStateA As CoverageState
    Private _pitchStateB As CoverageState
    Private _pitchLinkedFirst As CoverageState
    Private _pitchLinkedSecond As CoverageState
    Private _densityStateA As CoverageState
    Private _unitsDensityState As CoverageState
    Private _pitchFpState As CoverageState
    Private _rowPitchState As CoverageState
    Private _coverageState As CoverageState
    Private _rowPitchLock As CoverageState
    Private _rowPitchOverride As CoverageState
    Private _netRiseOverride As CoverageState
    Private _state10 As CoverageState
    Private _state11 As CoverageState
    Private _state12 As CoverageState
    Private _state13 As CoverageState
    Private _value1 As Double
    Private _separatorsSet As Double
    Private _separatorsOverridden As Boolean
    Private _lUnitGaOverride As Short
    Private _lUnitFlag As Boolean
    Private _hUnitGaOverride As Short
    Private _hUnitFlag As Boolean
    Private _zoneValueAlt As CoverageState
    Private _flag9 As Boolean
    Private _flag10 As Boolean
    Private _flag11 As Boolean
    Private _flag12 As Boolean
    Private _flag13 As Boolean
    Private _flag14 As Boolean
    Private _flag15 As Boolean
    Private _option11 As Short
    Private _state14 As CoverageState
    Private _pitchOverride As CoverageState
    Private _state15 As CoverageState
    Private _state16 As CoverageState
    Private _state17 As CoverageState
    Private _state18 As CoverageState
    Private _state19 As CoverageState
    Private _state20 As CoverageState
    Private _state21 As CoverageState
    Private _state22 As CoverageState
    Private _state23 As CoverageState
    Private _state24 As CoverageState
    Private _state25 As CoverageState
    Private _state26 As CoverageState
    Private _state27 As CoverageState
    Private _state28 As CoverageState
    Private _flag16 As Boolean
    Private _flag17 As Boolean
    Private _flag18 As Boolean
    Private _flag19 As Boolean
    Private _option12 As Short
    Private _text1 As String
    Private _option13 As Short
    Private _flag20 As Boolean
    Private _option14 As Short
    Private _option15 As Short
    Private _value2 As Double
    Private _compHoleDia As Double
    Private _option16 As Short
    Private _flag21 As Boolean
    Private _flag22 As Boolean
    ''' <summary>
    ''' Convergence flag, stored next to the iteration flag above.
    ''' </summary>
    Private _hasConverged As Boolean
    Private _state29 As CoverageState
    Private _value3 As Double
    Private _isNyeInsertEnabled As Boolean
    Private _flag23 As Boolean
    Private _flag24 As Boolean
    Private _flag25 As Boolean
    Private _flag26 As Boolean
    Private _lowDpStyleFlag As Boolean
    Private _isUf2TypeFlag As Boolean
    Private _flag27 As Boolean
    Private _flag28 As Boolean
    Private _option17 As Short
    Private _flag29 As Boolean
    Private _option18 As Short
    Private _value4 As Double
    Private _value5 As Double
    Private _flag30 As Boolean
    Private _option19 As Short
    Private _flag31 As Boolean
    Private _isNoValveTray As Boolean
    Private _isFlexiproBubbleSet As Boolean
    Private _ufPressureDrop As Double
    Private _ufFrothHeightLimit As Double
    Private _value6 As Double
    ''' <summary>
    ''' Declared with upper bound 10, so each of the comment and note arrays holds 11 entries,
    ''' indexed 0 to 10.
    ''' </summary>
    Private _designComments(10) As String
    Private _designNotes(10) As String
    Private _isLimitedWidth As Boolean
    Private _flag32 As Boolean
    Private _flag33 As Boolean
    Private _applySieveJetFactor As Boolean
    Private _flag34 As Boolean
    Private _flag35 As Boolean
    Private _isCalcValid As Boolean
    Private _flag36 As Boolean
    Private _allUnitsDensOK As Boolean
    Private _isDesignOK As Boolean
    Private _isDesignValid As Boolean
    Private _text2 As String
    Private _errorMessage As String
    Private _useNewBalMethod As Boolean
    Private _isLedgeSupported As Boolean
    Private _value7 As Double
    Private _flag37 As Boolean
    Private _value8 As Double
    Private _state30 As CoverageState
    Private _pitchLimitHit As Boolean
    Private _text3 As String
    Private _text4 As String
    ''' <summary>
    ''' Upper bound 12 gives 13 entries. The constructor fills indices 0 to 10 from its recurrence.
    ''' </summary>
    Private mFacAccum(12) As Double

End Class
End Namespace
