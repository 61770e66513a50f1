' Presents the tray design's geometry, material, rate-selection and tray-type settings. Most
' properties convert between display units and stored metric values through _unitConverter, or
' derive flags from the downcomer and panel objects. _panelCount decides which downcomers and
' panels take part in the aggregate checks and the weir length. Setting intRatesType repoints
' ResultZone and raises SetSelectedZone. Setting intTrayTypeN runs SetTrayType, which resets the
' type flags and presets a valve type, and then runs TrayGeomCalc, so geometry is always
' recomputed after the flags change.
Option Strict Off
Option Explicit On
Imports KGTrayObjects


Namespace KGTrayCalcDesign
Partial Public Class TrDTray

  '++++++++++++++++++++++++++++++++++++++++++++++++++++
  '++++++++++++++++++++++++++++++++++++++++++++++++++++
#Region " Tray GEOM Public Properties Proc Funcs "
  '++++++++++++++++++++++++++++++++++++++++++++++++++++
  '++++++++++++++++++++++++++++++++++++++++++++++++++++

  Public Property SpacingBelow() As Double
    Get
      ' Spacing is stored in metres, and display units are metres divided by
      ' HeightConversionFactor; with a factor of 0.3048, a stored 0.6 reads back as about 1.97.
      SpacingBelow = SpacingBelowM / _unitConverter.HeightConversionFactor
    End Get
    Set(ByVal Value As Double)
      ' The setter goes through SpacingBelowM so that the coverage flag is kept in step, and then
      ' raises DesignUpdate; SpacingAbove has no setter in display units and raises no event.
      SpacingBelowM = Value * _unitConverter.HeightConversionFactor
      RaiseEvent DesignUpdate()
    End Set
  End Property

  Public ReadOnly Property SpacingBelowIn() As Double
    Get
      ' Inches come from metres divided by MtoInCFac, whatever display unit is active.
      SpacingBelowIn = SpacingBelowM / _unitConverter.MtoInCFac
    End Get
  End Property

  Public Property SpacingBelowM() As Double
    Get
      ' The metre value lives in _spacingBelowState, which holds the value and its HasCoverage
      ' flag side by side.
      SpacingBelowM = _spacingBelowState.CoverageValue
    End Get
    Set(ByVal Value As Double)
      _spacingBelowState.CoverageValue = Value
      ' Only a positive spacing counts as coverage; zero or a negative value is still stored but
      ' clears HasCoverage.
      If Value > 0 Then
        _spacingBelowState.HasCoverage = True
      Else
        _spacingBelowState.HasCoverage = False
      End If
    End Set
  End Property

  Public ReadOnly Property SpacingAbove() As Double
    Get
      ' Reads through SpacingAboveM, so it shows the below spacing whenever no separate above
      ' spacing has been set.
      SpacingAbove = SpacingAboveM / _unitConverter.HeightConversionFactor
    End Get
  End Property

  Public ReadOnly Property SpacingAboveIn() As Double
    Get
      SpacingAboveIn = SpacingAboveM / _unitConverter.MtoInCFac
    End Get
  End Property

  Public Property SpacingAboveM() As Double
    Get
      ' A non-positive stored value means unset, and the getter falls back to SpacingBelowM; for
      ' example, _spacingAboveM = 0 with 0.6 m below returns 0.6, and writing 0 restores this
      ' fallback.
      If _spacingAboveM > 0 Then
        SpacingAboveM = _spacingAboveM
      Else
        SpacingAboveM = SpacingBelowM
      End If

    End Get
    Set(ByVal Value As Double)
      ' Stored without checks, and unlike SpacingBelow no DesignUpdate is raised.
      _spacingAboveM = Value

    End Set
  End Property

  '+++++++++++++++++++++++++++++++++++++++++++++++++++

  Public ReadOnly Property isNyeTrays() As Boolean
    Get
      ' _isNyeInsertEnabled is set by SetTrayType for tray types 7 and 8, and only when
      ' _applySieveJetFactor is off.
      isNyeTrays = _isNyeInsertEnabled
    End Get
  End Property

  Public Property isSuperFracTrays() As Boolean
    Get
      isSuperFracTrays = _isSuperFrac
    End Get
    Set(ByVal Value As Boolean)
      _isSuperFrac = Value
      ' Only the first downcomer is told here; SetTrayType's sieve branch pushes the flag to the
      ' center, third and fourth downcomers as well.
      FirstDowncomer.isSFrTrays = Value
    End Set
  End Property

  Public Property isNewSieveModel() As Boolean
    Get
      isNewSieveModel = _isNewSieveModel
    End Get

    Set(ByVal Value As Boolean)
      _isNewSieveModel = Value

    End Set
  End Property

  Public ReadOnly Property isSFrType1Trays() As Boolean
    Get
      ' The subtype is read from the first downcomer alone.
      If FirstDowncomer.intSFType = 1 Then
        isSFrType1Trays = True
      Else
        isSFrType1Trays = False
      End If
    End Get
  End Property

  Public ReadOnly Property isSFrType3or4Trays() As Boolean
    Get

      ' VB's Or does not short-circuit, so both downcomer properties are evaluated every time.
      If FirstDowncomer.isSFType3 Or FirstDowncomer.isSFType4 Then
        isSFrType3or4Trays = True
      Else
        isSFrType3or4Trays = False
      End If

    End Get
  End Property

  ''' <summary>
  ''' Starts False and sets True if any checked downcomer is type 4.
  ''' </summary>
  Public ReadOnly Property isSFrType4Trays() As Boolean
    Get
      isSFrType4Trays = False

      If FirstDowncomer.isSFType4 Then
        isSFrType4Trays = True
      Else
        'normally if the first one is sliding then none of the others can be selected, but just in case
        'make sure you are not sneaking anything by, so check all downcomers
        If isCenterDcm() Then
          ' The other downcomers are consulted by layout: the center one when isCenterDcm holds,
          ' ThirdDowncomer above two panels, and ThirdDowncomer2 above four.
          If CenterDowncomer.isSFType4 Then isSFrType4Trays = True
        End If
        If _panelCount > 2 Then
          If ThirdDowncomer.isSFType4 Then isSFrType4Trays = True
        End If
        If _panelCount > 4 Then
          If ThirdDowncomer2.isSFType4 Then isSFrType4Trays = True
        End If


      End If

    End Get
  End Property

  'MFOr3T = Manual Flow Or 3 Tracks
  Public ReadOnly Property isSFTraysWithMFOr3T() As Boolean
    Get
      isSFTraysWithMFOr3T = False ' the most common to make next line compact
      If FirstDowncomer.isSFTrays3T Or FirstDowncomer.isSFTraysWithMF Then
        isSFTraysWithMFOr3T = True
      End If
    End Get
  End Property

  Public ReadOnly Property isUltraFracTrays() As Boolean
    Get
      ' Ultra-frac is identified solely by tray type 4.
      If _trayTypeN = 4 Then
        isUltraFracTrays = True
      Else
        isUltraFracTrays = False
      End If
    End Get
  End Property

  ' For any other tray type must be False
  Public Property isDetailDesign() As Boolean
    Get
      ' The stored flag is honoured only for tray types 3, 7 and 8 and reads False for any other
      ' type; it is kept, so switching back to one of these types restores it.
      If intTrayTypeN = 3 Or intTrayTypeN = 8 Or intTrayTypeN = 7 Then
        isDetailDesign = _isDetailDesign
      Else
        isDetailDesign = False
      End If

    End Get
    Set(ByVal Value As Boolean)
      _isDetailDesign = Value

    End Set
  End Property

  ' For each tray type requiring some form of additional input 
  ' to perform the design, design set is the stored flag
  Public Property isDesignSet() As Boolean
    Get
      ' And binds tighter than Or, so the last three terms form one condition: a sieve tray that
      ' is not in cap mode and has no user inputs. Because Or does not short-circuit, every helper
      ' is called. When none of the groups applies, the getter reports True whatever was stored.
      If _isNyeInsertEnabled Or isSFrType3or4Trays() Or _
      isSFTraysWithMFOr3T() Or _
      isUltraFracTrays() Or _
      isSieveTray() And Not isSieveWithCapMode() And Not HasUserInputs() Then
        isDesignSet = _isDesignSet
      Else
        isDesignSet = True
      End If


    End Get
    Set(ByVal Value As Boolean)
      _isDesignSet = Value

    End Set
  End Property

  Public Property isManualSetting() As Boolean
    Get
      ' The manual flag is only meaningful for SF type 4 or Nye trays; for every other tray it
      ' reads False even if it was stored as True.
      If isSFrType4Trays() Or isNyeTrays() Then

        isManualSetting = _isManualSetting
      Else
        isManualSetting = False
      End If
    End Get
    Set(ByVal Value As Boolean)
      _isManualSetting = Value
      ' Turning manual on forces automatic selection off, but turning manual off leaves
      ' _isAutoSelection as it was, so both can end up False.
      If _isManualSetting = True Then
        'turn off auto
        _isAutoSelection = False
      End If
    End Set
  End Property

  Public ReadOnly Property isMSDHtF() As Boolean
    Get
      ' Starts True and ANDs in each panel that the panel count covers; with _panelCount = 3, only
      ' the first three panels are checked.
      isMSDHtF = True
      If Not FirstPanel2.isMSDHtF Then isMSDHtF = False
      If _panelCount > 1 And Not SecondPanel2.isMSDHtF Then isMSDHtF = False
      If _panelCount > 2 And Not ThirdPanel2.isMSDHtF Then isMSDHtF = False
      If _panelCount > 3 And Not FourthPanel2.isMSDHtF Then isMSDHtF = False

      ' The fifth and sixth panels are checked together once there are more than four panels.
      If _panelCount > 4 Then
        If Not FifthPanel2.isMSDHtF Then isMSDHtF = False
        If Not SixthPanel2.isMSDHtF Then isMSDHtF = False
      End If
    End Get
  End Property



  Public Property isSelectedZoneAndRate() As Boolean
    Get
      isSelectedZoneAndRate = _isSelectedZoneAndRate
    End Get
    Set(ByVal Value As Boolean)
      _isSelectedZoneAndRate = Value

    End Set
  End Property

  Public Property isAutomaticSelection() As Boolean
    Get
      isAutomaticSelection = _isAutoSelection
    End Get
    Set(ByVal Value As Boolean)
      _isAutoSelection = Value

    End Set
  End Property

#End Region
  '+++++++++++++++++++++++++++++++++++++++++++++++++++

#Region " Public Design Load, Short and Long Term Memory Set Vars "

  Public Property intSelectedDesignZone() As Short
    Get
      intSelectedDesignZone = _selectedDesignZone
    End Get
    Set(ByVal Value As Short)
      ' Stored with no range check; nothing in this class validates the zone number.
      _selectedDesignZone = Value
    End Set
  End Property

  Public Property isSelectedDesignZoneF() As Boolean
    Get
      'This one comes from the general options 
      isSelectedDesignZoneF = _isSelectedDesignZone

    End Get
    Set(ByVal Value As Boolean)
      ' Stored as given, with no recalculation triggered.
      _isSelectedDesignZone = Value

    End Set
  End Property

  Public Property intSelectedDesignRate() As Short
    Get
      intSelectedDesignRate = _selectedDesignRate
    End Get
    Set(ByVal Value As Short)
      ' Stored with no range check, like the selected zone.
      _selectedDesignRate = Value
    End Set
  End Property

#End Region

  '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
  '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
#Region " SCoordinated Properties And Flags "

  Public WriteOnly Property isLowSFInletLoad() As Boolean
    Set(ByVal Value As Boolean)
      ' All six panels receive the value regardless of _panelCount, and the same value is also
      ' kept in _isNoValveTray.
      _isNoValveTray = Value
      FirstPanel2.isLowSFInletLoad = Value
      SecondPanel2.isLowSFInletLoad = Value
      ThirdPanel2.isLowSFInletLoad = Value
      FourthPanel2.isLowSFInletLoad = Value
      FifthPanel2.isLowSFInletLoad = Value
      SixthPanel2.isLowSFInletLoad = Value

    End Set
  End Property

#End Region

  '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
  '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
#Region " Public Material Density and Properties "

  Public Property ValveMatDens() As Double
    Get
      ' Display density is kg/m³ divided by MaterialDensityConversionFactor, and the setter
      ' multiplies back. The setter stores through ValveMatDensKgM3, which marks the value as an
      ' override when it is positive, and then reruns RunHydraulicsCalc(1).
      ValveMatDens = ValveMatDensKgM3 / _unitConverter.MaterialDensityConversionFactor
    End Get
    Set(ByVal Value As Double)
      ValveMatDensKgM3 = Value * _unitConverter.MaterialDensityConversionFactor
      RunHydraulicsCalc(1)
    End Set
  End Property

  'It can always be over-ridden.
  Public Property ValveMatDensKgM3() As Double
    Get
      ' An explicit positive override takes precedence; otherwise the density comes from the table
      ' keyed by _matDensIndex.
      If _isValveMatDensSet Then
        ValveMatDensKgM3 = _valveMatDensKgM3
      Else
        Select Case _matDensIndex
          ' Several indices share one density; for example, index 5 gives the same 7950 as index
          ' 0.
          Case 0, 1, 4, 5, 6, 7, 8, 9
            ValveMatDensKgM3 = 7950 ' Stainless  0.287*2.54^3 
          Case 2
            ValveMatDensKgM3 = 7850
          Case 3
            ValveMatDensKgM3 = 7750
          Case 10
            ValveMatDensKgM3 = 7900
          Case 11
            ValveMatDensKgM3 = 8100
          Case 12
            ValveMatDensKgM3 = 2740 ' 0.101*2.54^3
          Case 13
            ValveMatDensKgM3 = 2712
          Case 14
            ValveMatDensKgM3 = 8940 '= 0.323 * 2.54 ^3
          Case 15
            ValveMatDensKgM3 = 9240 '= 0.334  * 2.54^3
          Case 16
            ValveMatDensKgM3 = 8600 '= 0.3115 *2.54^3
          Case 17
            ValveMatDensKgM3 = 8900
          Case 18
            ValveMatDensKgM3 = 8300
          Case 19
            ValveMatDensKgM3 = 8400
          Case 20
            ValveMatDensKgM3 = 8500
          Case 21
            ValveMatDensKgM3 = 8000
          Case 22
            ValveMatDensKgM3 = 8130
          Case 23
            ValveMatDensKgM3 = 8885
          Case 24
            ValveMatDensKgM3 = 8829
          ' Indices 25 and 26 share a value, and 27 and 28 return identical values from separate
          ' cases.
          Case 25, 26
            ValveMatDensKgM3 = 4512
          Case 27
            ValveMatDensKgM3 = 6477
          Case 28
            ValveMatDensKgM3 = 6477
          ' Any index outside 0 to 28 leaves the return value at its default of 0.
          Case Else
            'return density of zero
        End Select
      End If
    End Get
    Set(ByVal Value As Double)
      _valveMatDensKgM3 = Value
      ' Writing zero or a negative value clears the override, so the getter falls back to the
      ' index table.
      If Value > 0 Then
        _isValveMatDensSet = True
      Else
        _isValveMatDensSet = False
      End If
    End Set
  End Property

  Public ReadOnly Property ValveMatDensLbFt3() As Double
    Get
      ' Derived from the effective kg/m³ value, so it follows either the override or the table.
      ValveMatDensLbFt3 = ValveMatDensKgM3 / _unitConverter.KgM3toLbFt3CFac
    End Get
  End Property

  Public ReadOnly Property isValveMatDensF() As Boolean
    Get
      isValveMatDensF = _isValveMatDensSet
    End Get
  End Property


  Public Property intMatDensIndex() As Short
    Get
      intMatDensIndex = _matDensIndex
    End Get
    Set(ByVal Value As Short)
      _matDensIndex = Value
      ' Under Option Strict Off, the 0 converts to False, so choosing a new index discards any
      ' explicit density before the hydraulics are rerun.
      _isValveMatDensSet = 0
      RunHydraulicsCalc(1)
    End Set
  End Property

  Public WriteOnly Property intMatDensIndexSet() As Short
    Set(ByVal Value As Short)
      'only set this if valid input
      If Value > 0 Then
        _matDensIndex = Value
        _isValveMatDensSet = 0

      End If
    End Set
  End Property


#End Region

#Region " Rate Type Setting "

  Public ReadOnly Property isMinRate() As Boolean
    Get
      ' Rate type 1 is the minimum case and 2 the maximum; 0 is the design rate, for which both
      ' properties read False.
      If intRatesType = 1 Then
        isMinRate = True
      Else
        isMinRate = False
      End If
    End Get
  End Property

  '++++++++++++++++++++++++++++++++++++++++++++
  Public ReadOnly Property isMaxRate() As Boolean
    Get
      If intRatesType = 2 Then
        isMaxRate = True
      Else
        isMaxRate = False
      End If
    End Get
  End Property

  Public Property intRatesType() As Short
    Get
      intRatesType = _ratesType
    End Get
    Set(ByVal Value As Short)
      _ratesType = Value
      'whenever this is set to a new value we are changing load cases
      Select Case _ratesType
        Case 0 'Design Rate = 0
          ResultZone = ActiveZone
        Case 1 ' Minimum Rate = 1
          ResultZone = Zone5
        Case 2 ' Maximum Rate = 2
          ResultZone = Zone6
      End Select
      RaiseEvent SetSelectedZone() ' must tell the caller that I have reset the zone access and rates
    End Set

  End Property

#End Region

#Region " Geometry Checker Start Trigger "
  '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

  Public ReadOnly Property isGeometryOK() As Boolean
    Get
      ' Reports _isCalcValid, which is produced by the geometry calculation elsewhere in the
      ' class.
      isGeometryOK = _isCalcValid

    End Get
  End Property
#End Region


#Region " Master Set of Input State Check Functions "

  Public ReadOnly Property isUnitsOK() As Boolean
    Get
      ' isUnitsOK and isUnitsDensOK read the same field, so they always agree.
      isUnitsOK = _allUnitsDensOK

    End Get
  End Property

  '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

  Public ReadOnly Property isUnitsDensOK() As Boolean
    Get
      isUnitsDensOK = _allUnitsDensOK

    End Get
  End Property

  Public ReadOnly Property isTrayParamOK() As Boolean
    Get
      ' Reflects _isDesignValid from the design calculation and is not recomputed here.
      isTrayParamOK = _isDesignValid

    End Get
  End Property
#End Region


  Public ReadOnly Property isEscAreaOK() As Boolean
    Get
      ' Baffle and dual-flow trays always pass the escape-area check; every other tray uses
      ' _isDesignOK.
      If isBaffleTray Or isDualflowTray Then
        isEscAreaOK = True
      Else
        isEscAreaOK = _isDesignOK
      End If
    End Get
  End Property

  Public ReadOnly Property strWhyOffcenterNotOK() As String
    Get
      ' Returns the stored reason text for the off-center check, which may be empty.
      strWhyOffcenterNotOK = _offCenterNotOKReason
    End Get
  End Property


  Public Property strDesignMsg() As String
    Get
      strDesignMsg = _errorMessage
    End Get
    Set(ByVal Value As String)
      ' Stores the message as given; the same field backs whatever reason text the calculations
      ' set.
      _errorMessage = Value
    End Set
  End Property

  '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
  '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
#Region " TrayGeomCalc Public Convenience Functions "

  '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
  Public ReadOnly Property HoleOffsetMM() As Double
    Get
      ' The default offset is 40 mm, and it drops to 15 mm when mini-valve placement is active.
      HoleOffsetMM = 40
      If _isMiniValvePlacement Then HoleOffsetMM = 15

    End Get
  End Property


  '++++++++++++++++++++++++++++
  Public ReadOnly Property WeirLgt() As Double
    Get
      Dim dblTemp As Double
      ' Starts from the side downcomer's top weir and scales by layout. With two panels, a Kittel
      ' tray adds the center weir, disc-and-donut keeps the smaller of the two, and any other tray
      ' doubles it.
      dblTemp = FirstDowncomer.TopWeirLgt
      If _panelCount = 2 Then
        If isKittelTray() Then
          dblTemp = dblTemp + CenterDowncomer.TopWeirLgt
        Else
          If isDiscAndDonutTray() Then
            If dblTemp > CenterDowncomer.TopWeirLgt Then
              dblTemp = CenterDowncomer.TopWeirLgt
            End If
          Else
            dblTemp = dblTemp * 2
          End If
        End If
      End If
      ' Three panels add the fourth and third downcomer weirs to the side weir.
      If _panelCount = 3 Then dblTemp = dblTemp + FourthDowncomer.TopWeirLgt + ThirdDowncomer.TopWeirLgt

      ' Four panels count both side and both center weirs; for example, side 1.2 and center 1.0
      ' give 2×1.2 + 2×1.0 = 4.4.
      If _panelCount = 4 Then dblTemp = (dblTemp * 2) + (CenterDowncomer.TopWeirLgt * 2)

      If _panelCount > 4 Then
        ' Above four panels, the side, fourth and third downcomer weirs each count twice; with one
        ' panel or none, only the side weir is returned.
        dblTemp = dblTemp * 2 + FourthDowncomer.TopWeirLgt * 2 + ThirdDowncomer.TopWeirLgt * 2
      End If

      WeirLgt = dblTemp
    End Get
  End Property

  '++++++++++++++++++++++++++++++++++++++++++++++++
  Public ReadOnly Property LegLgtIn() As Double
    Get

      ' The leg length in inches depends on the valve type and, for some types, on a unit code as
      ' well; valve types not listed, and unit codes outside 0 to 3 for types 0 and 3, leave the
      ' result at 0.
      Select Case intValveTypeNum
        Case 15, 17
          LegLgtIn = 0.3125
        Case 16, 18
          LegLgtIn = 0.39
        Case 0, 3
          Select Case intAUnitCode
            Case 0
              LegLgtIn = 0.375
            Case 1
              LegLgtIn = 0.4375
            Case 2
              LegLgtIn = 0.5
            Case 3
              LegLgtIn = 0.5625
          End Select
        Case 22
          LegLgtIn = 0.5625
        Case 5
          If intMV1UnitCode = 0 Then
            LegLgtIn = 0.3375
          Else
            LegLgtIn = 0.3925
          End If
        Case 13
          LegLgtIn = 0.375
        Case 1, 2
          ' For types 1 and 2, unit codes 0 and 2 share the shorter leg, and any other code takes
          ' 0.40625.
          If intTUnitCode = 0 Or intTUnitCode = 2 Then
            LegLgtIn = 0.375
          Else
            LegLgtIn = 0.40625
          End If
        Case 14
          LegLgtIn = 0.567
        Case 12
          LegLgtIn = 0.506
      End Select

    End Get
  End Property

  Public ReadOnly Property LegLgt() As Double
    Get
      '-----------------------
      'convert RAW inch number with the unit conversion factors
      LegLgt = LegLgtIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor

    End Get
  End Property

  Private ReadOnly Property IsFixedValveGroup() As Boolean
    Get
      ' The group covers the vent types (1, 2 and 13), types 0, 3, 12 and 14, and any design where
      ' HasBiFraction is set.
      If IsVentValveType Or intValveTypeNum = 0 _
      Or HasBiFraction Or intValveTypeNum = 12 _
      Or intValveTypeNum = 3 Or intValveTypeNum = 14 Then
        IsFixedValveGroup = True
      Else
        IsFixedValveGroup = False
      End If
    End Get
  End Property

  Private ReadOnly Property IsVentValveType() As Boolean
    Get
      If intValveTypeNum = 1 Or intValveTypeNum = 2 Or intValveTypeNum = 13 Then
        IsVentValveType = True
      Else
        IsVentValveType = False
      End If
    End Get
  End Property

#End Region


  Public ReadOnly Property isGGHPUnit() As Boolean
    Get

      ' True for valve types 3, 10, 15, 17 and 22, or whenever isMiniValve holds.
      If intValveTypeNum = 10 _
      Or intValveTypeNum = 3 _
      Or intValveTypeNum = 22 _
      Or intValveTypeNum = 15 _
      Or intValveTypeNum = 17 _
      Or isMiniValve() Then
        isGGHPUnit = True
      Else
        isGGHPUnit = False
      End If
    End Get
  End Property

  '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
  '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
#Region " Public Convenience Properties "
  '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

  Public ReadOnly Property DcmSide() As Downcomer
    Get
      ' These Dcm properties expose the downcomer fields under layout-based names; DcmOffSideToS
      ' maps to DcmSix.
      DcmSide = FirstDowncomer
    End Get
  End Property

  Public ReadOnly Property DcmCenter() As Downcomer
    Get
      DcmCenter = CenterDowncomer
    End Get
  End Property

  Public ReadOnly Property DcmOffCenterToC() As Downcomer
    Get
      DcmOffCenterToC = ThirdDowncomer
    End Get
  End Property

  Public ReadOnly Property DcmOffCenterToS() As Downcomer
    Get
      DcmOffCenterToS = FourthDowncomer
    End Get
  End Property

  Public ReadOnly Property DcmOffSideToC() As Downcomer
    Get
      DcmOffSideToC = ThirdDowncomer2
    End Get
  End Property

  Public ReadOnly Property DcmOffSideToS() As Downcomer
    Get
      DcmOffSideToS = DcmSix
    End Get
  End Property

  '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
  ' Deck Panel Objects

  Public ReadOnly Property FirstPanel() As Panel
    Get
      ' The panel properties expose the six panel fields read-only, whether or not _panelCount
      ' uses them.
      FirstPanel = FirstPanel2
    End Get
  End Property

  Public ReadOnly Property SecondPanel() As Panel
    Get
      SecondPanel = SecondPanel2
    End Get
  End Property

  Public ReadOnly Property ThirdPanel() As Panel
    Get
      ThirdPanel = ThirdPanel2
    End Get
  End Property

  Public ReadOnly Property FourthPanel() As Panel
    Get
      FourthPanel = FourthPanel2
    End Get
  End Property

  Public ReadOnly Property FifthPanel() As Panel
    Get
      FifthPanel = FifthPanel2
    End Get
  End Property

  Public ReadOnly Property SixthPanel() As Panel
    Get
      SixthPanel = SixthPanel2
    End Get
  End Property

  '++++++++++++++++++++++++++

  Public ReadOnly Property Load1() As TrDZone
    Get
      ' Load1 to Load5 expose the five load zones; Load1 is the active zone.
      Load1 = ActiveZone
    End Get
  End Property

  Public ReadOnly Property Load2() As TrDZone
    Get
      Load2 = SecondZone
    End Get
  End Property
  '+++++
  Public ReadOnly Property Load3() As TrDZone
    Get
      Load3 = ThirdZone
    End Get
  End Property

  '+++++++++++++++++++++++++++
  Public ReadOnly Property Load4() As TrDZone
    Get
      Load4 = FourthZone
    End Get
  End Property

  '+++++++++++++++++++++++++++
  Public ReadOnly Property Load5() As TrDZone
    Get
      Load5 = FifthZone
    End Get
  End Property


  '++++++++++++++++++++++++++


  Public ReadOnly Property Load1Min() As TrDZone
    Get
      ' Zone5 and Zone6 are the same objects that intRatesType makes current for rate types 1 and
      ' 2.
      Load1Min = Zone5
    End Get
  End Property

  '+++++++++++++++++++++++++++
  Public ReadOnly Property Load1Max() As TrDZone
    Get
      Load1Max = Zone6
    End Get
  End Property


  '+++++++++++++++++++++++++++
  Public ReadOnly Property LoadOpt() As TrDZone
    Get
      ' Returns DesignLoad, which is separate from the numbered and min/max zones.
      LoadOpt = DesignLoad
    End Get
  End Property


  '++++++++++++++++++++++++++
  Public ReadOnly Property LoadSelected() As TrDZone
    Get
      ' Follows whatever intRatesType last assigned to ResultZone.
      LoadSelected = ResultZone

    End Get
  End Property

  Public ReadOnly Property LoadByNumber(ByVal intIndex As Short) As TrDZone
    Get
      ' Indices 0 to 3 map to the first four zones, and any other value, including a negative one,
      ' falls through to FifthZone.
      Select Case intIndex

        Case 0
          LoadByNumber = ActiveZone
        Case 1
          LoadByNumber = SecondZone
        Case 2
          LoadByNumber = ThirdZone
        Case 3
          LoadByNumber = FourthZone
        Case Else
          LoadByNumber = FifthZone
      End Select

    End Get
  End Property

#End Region

#Region " Public Preset Setters from Tray Type "

  '+++++++++++++++++++++++++++++++++++++++++++++++++++
  ' Selecting the Tray type only establishes some flags and
  ' pre assigns certain values which restrain selections.
  Public Property intTrayTypeN() As Short
    Get
      intTrayTypeN = _trayTypeN
    End Get
    Set(ByVal Value As Short)
      ' The flags and presets are applied before TrayGeomCalc(1, False, False) runs; writing
      ' SetTrayType directly skips the geometry recalculation.
      SetTrayType = Value
      TrayGeomCalc(1, False, False)
    End Set
  End Property

  Public WriteOnly Property SetTrayType() As Short
    Set(ByVal Value As Short)
      _trayTypeN = Value

      ' Flags from the previous tray type are cleared first; going through isSuperFracTrays also
      ' resets the first downcomer's flag.
      _isNyeInsertEnabled = False
      isSuperFracTrays = False
      _isTypeNineTray = False

      ' With _applySieveJetFactor on, only the SF type and the type-nine flag are set, and tray
      ' type 4 changes the default valve number rather than intValveTypeNum. With it off, the Nye,
      ' SF and type-nine flags are set and a valve type is preset.
      If _applySieveJetFactor Then
        If _trayTypeN = 3 Then
          _isSuperFrac = True
          FirstDowncomer.intSFType = 3
        Else
          _isSuperFrac = False
          FirstDowncomer.intSFType = 0
        End If

        ' The first, center, third and fourth downcomers all receive the same SF flag.
        FirstDowncomer.isSFrTrays = _isSuperFrac
        CenterDowncomer.isSFrTrays = _isSuperFrac
        ThirdDowncomer.isSFrTrays = _isSuperFrac
        FourthDowncomer.isSFrTrays = _isSuperFrac

        If _trayTypeN = 9 Then
          _isTypeNineTray = True
        Else
          _isTypeNineTray = False
        End If

        If _trayTypeN = 4 Then
          _defaultValveTypeNum = 21
        End If
      Else
        Select Case _trayTypeN
          Case 7, 8
            _isNyeInsertEnabled = True
          Case 3
            isSuperFracTrays = True
            ' Valve type 7 is assigned only when no valve type has been chosen, so an existing
            ' choice survives.
            If intValveTypeNum = 0 Then
              intValveTypeNum = 7
            End If
          Case 9
            _isTypeNineTray = True
        End Select

        ' Tray types 1, 8, 20, 4, 2 and 11 always force their valve type. Tray type 8 thus gets
        ' both the Nye flag from the first Select and valve type 11 here.
        Select Case _trayTypeN
          Case 1, 8
            intValveTypeNum = 11
          Case 20
            intValveTypeNum = 6
          Case 4
            intValveTypeNum = 21
          Case 2
            intValveTypeNum = 35
          Case 11
            intValveTypeNum = 43
          Case Else
            ' For other tray types, the current valve type is kept unless the test lookup returns
            ' -1, meaning it is not listed for this tray type; then the first entry in the list
            ' replaces it.
            If intValveTypeIndex(True) < 0 Then
              intValveTypeNum = GetValveTypeNumFromIndex(0)
            End If
        End Select
      End If

    End Set
  End Property

#End Region

  '::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
#Region " Tray Type Helpers "
  '::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
  Public ReadOnly Property intValveTypeIndex(Optional ByVal isTest As Boolean = False) As Short
    Get
      ' With isTest set, unmatched valve and tray pairs return -1 so callers can detect them;
      ' otherwise they return 0, the first list position.
      If isTest Then intValveTypeIndex = -1 Else intValveTypeIndex = 0

      ' Each case gives the valve's position in the list for that tray type; for example, valve 9
      ' sits at position 2 for tray types 0 and 7, but at position 1 for tray type 3.
      Select Case intValveTypeNum '---------------------------------------------------
        Case 0
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 0
            Case 9
              intValveTypeIndex = 1
          End Select '---------------------------------------------------
        Case 1
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 1
            Case 9
              intValveTypeIndex = 0
          End Select '---------------------------------------------------
        Case 13
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 6
          End Select '---------------------------------------------------
        Case 9
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 2
            Case 7
              intValveTypeIndex = 2
            Case 3
              intValveTypeIndex = 1
          End Select '---------------------------------------------------

        Case 2
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 7
            Case 7
              intValveTypeIndex = 4
          End Select '---------------------------------------------------
        Case 7
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 3
            Case 7
              intValveTypeIndex = 3
            Case 3
              intValveTypeIndex = 0

          End Select '---------------------------------------------------

        Case 8
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 8
            Case 7
              intValveTypeIndex = 5
            Case 3
              intValveTypeIndex = 4

          End Select '---------------------------------------------------
        Case 36
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 9
            Case 7
              intValveTypeIndex = 6
            Case 3
              intValveTypeIndex = 5

          End Select '---------------------------------------------------
        Case 5
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 10
            Case 7
              intValveTypeIndex = 7
            Case 3
              intValveTypeIndex = 6

          End Select '---------------------------------------------------

        Case 23
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 11
            Case 7
              intValveTypeIndex = 8
            Case 3
              intValveTypeIndex = 7

          End Select '---------------------------------------------------

        Case 44
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 4
            Case 3
              intValveTypeIndex = 2
          End Select '---------------------------------------------------
        Case 24
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 5
            Case 3
              intValveTypeIndex = 3
          End Select

        Case 15
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 12
            Case 7
              intValveTypeIndex = 9
          End Select

        Case 17
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 13
            Case 7
              intValveTypeIndex = 10
          End Select

        Case 10
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 14
            Case 7
              intValveTypeIndex = 11
          End Select

        Case 12
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 15
          End Select

        Case 22
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 16
            Case 7
              intValveTypeIndex = 12
          End Select

        Case 6
          Select Case intTrayTypeN
            Case 0
              intValveTypeIndex = 17
          End Select

        Case 3
          Select Case intTrayTypeN
            Case 7
              intValveTypeIndex = 0
          End Select

        Case 16
          Select Case intTrayTypeN
            Case 7
              intValveTypeIndex = 1
          End Select

        Case 18
          Select Case intTrayTypeN
            Case 7
              intValveTypeIndex = 4
          End Select

        ' Tray type 2 lists valve types 35, 20 and 19 in that order.
        Case 35
          Select Case intTrayTypeN
            Case 2
              intValveTypeIndex = 0
          End Select

        Case 20
          Select Case intTrayTypeN
            Case 2
              intValveTypeIndex = 1
          End Select

        Case 19
          Select Case intTrayTypeN
            Case 2
              intValveTypeIndex = 2
          End Select

        ' Tray type 5 lists valve types 30, 28, 32, 31, 27 and 26.
        Case 30
          Select Case intTrayTypeN
            Case 5
              intValveTypeIndex = 0
          End Select

        Case 28
          Select Case intTrayTypeN
            Case 5
              intValveTypeIndex = 1
          End Select

        Case 32
          Select Case intTrayTypeN
            Case 5
              intValveTypeIndex = 2
          End Select

        Case 31
          Select Case intTrayTypeN
            Case 5
              intValveTypeIndex = 3
          End Select

        Case 27
          Select Case intTrayTypeN
            Case 5
              intValveTypeIndex = 4
          End Select

        Case 26
          Select Case intTrayTypeN
            Case 5
              intValveTypeIndex = 5
          End Select

        ' Tray type 10 lists only valve types 40 and 41; valve types 6, 11, 21 and 43, forced by
        ' SetTrayType for other tray types, appear in no case here or, for 6, only under tray type
        ' 0.
        Case 40
          Select Case intTrayTypeN
            Case 10
              intValveTypeIndex = 0
          End Select

        Case 41
          Select Case intTrayTypeN
            Case 10
              intValveTypeIndex = 1
          End Select


      End Select
    End Get
  End Property

#End Region


    '++++++++++++++++++++++++++++++++++++++++++++++++++
End Class
End Namespace
