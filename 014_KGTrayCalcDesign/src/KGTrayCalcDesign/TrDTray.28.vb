' Works out the clear-liquid height and shower split for dual-flow and disc-and-donut trays, and
' provides the derived tray properties that the design calculations read.
' CalcClearLiq_DualFlowTray totals the weir and open-area data of the panels in use, takes the
' average weir height from AvgWeirHtM, and takes the hole area from the HoleAreaM2/HoleAreaFt2
' chain. That chain is driven by _pctHoleAreaState: a positive percentage switches hole area to a
' percent of active area, and zero switches it back to units times unit density. SetDcmSelected
' must run before DcmSelected or DcmResSelected is read, because those only return what it stored.
' intPasses and _panelCount decide which panels and downcomers each check or aggregate looks at,
' and CleanDesign resets everything before recomputing geometry.
Option Strict Off
Option Explicit On
Imports System.Math
Imports BelmeRo
Imports AlleRio
Imports VelteRio
Imports KGTrayObjects
Imports KGTrayCalcDcm
Imports KGTrayCalcPDrop
Imports KGTrayCalcWeepage
Imports KGTrayCalcFlood


Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "MARK:-  DUAL FLOW TRAY"
    'For dual flow tray, the cleared liquid first sets at the orifice holes
    'to form small and local pools above the holes of the tray deck and then spills
    'over the dams that are towards the top of the tray deck.
    Private Sub CalcClearLiq_DualFlowTray(ByRef SetZone As TrDZone)
        Dim WeirLgt As Double
        Dim WeirHt As Double
        Dim Lgt As Double
        Dim OrificeArea As Double
        'should consider the number of notches and no of rings
        WeirLgt = FirstPanel.WeirLgtOutletIn
        WeirHt = FirstPanel.WeirHtIn
        OrificeArea = FirstPanel.OpenAreaSqFt
        Lgt = FirstPanel.NumberOfNotches
        If intPasses > 1 Then
            WeirLgt = WeirLgt + SecondPanel.WeirLgtOutletIn
            OrificeArea = OrificeArea + SecondPanel.OpenAreaSqFt
            Lgt = Lgt + SecondPanel.NumberOfNotches
            If isDiscAndDonutTray Then
                WeirLgt = WeirLgt / 2
                OrificeArea = OrificeArea / 2
                Lgt = Lgt / 2
            End If
        End If
        If intPasses > 2 Then
            WeirLgt = WeirLgt + ThirdPanel.WeirLgtOutletIn
            OrificeArea = OrificeArea + ThirdPanel.OpenAreaSqFt
            Lgt = Lgt + ThirdPanel.NumberOfNotches
        End If
        If intPasses > 3 Then
            WeirLgt = WeirLgt + FourthPanel.WeirLgtOutletIn
            OrificeArea = OrificeArea + FourthPanel.OpenAreaSqFt
            Lgt = Lgt + FourthPanel.NumberOfNotches
        End If
        ' Convert AvgWeirHt to in.
        WeirHt = AvgWeirHtM / _unitConverter.MtoInCFac

        Dim LqGAClear_CrestHt As Double
        Dim LqGAClear_Flow As Double
        Dim LiqG As Double
        Dim LiqQtySetVal As Double
        Dim LiqQtySetKnwnErr As Double
        Dim LiqQtySetKnwnLwr As Double
        Dim LiqQtySetKnwnUpr As Double
        Dim LiqQtySetCkYLimitNum As Double
        Dim LiQtySetFormuError As Double
        Dim LiqQtySetUseCkYFlag As Short
        Dim LiqQtySetInsideCkYFlag As Short
        Dim LiquidQtySet As Double
        Dim Liq_Cl As Double = 0
        Dim noOfNotcheWr As Double
        Dim slotCStep As Short
        If HoleAreaFt2 > 0 Then
            ' The head needed to push the whole liquid rate through the holes is (0.00156·Q/A)²,
            ' in inches. For example, 500 gpm through 2 ft² gives 0.39² = 0.152 in. If this head
            ' stays at or below the weir height, all liquid showers through the holes.
            LqGAClear_CrestHt = (0.00156 * SetZone.LiqRateGPM / HoleAreaFt2) ^ 2
            If LqGAClear_CrestHt <= WeirHt Then
                Liq_Cl = SetZone.LiqRateGPM
                SetZone.ClearLiqHtM = LqGAClear_CrestHt * _unitConverter.MtoInCFac
            Else
                ' Once the head would top the weir, the liquid is split between hole flow and flow
                ' over the notched weirs. The search starts by assuming 80% goes through the
                ' holes, with a tolerance of 0.4 and the lower and upper bounds that Iterate is
                ' given.
                LiqQtySetUseCkYFlag = 1
                LiqQtySetKnwnErr = 0.4
                LiqQtySetKnwnLwr = 0.00001
                LiqQtySetVal = SetZone.LiqRateGPM * 0.8  'initial guess
                LiqQtySetKnwnUpr = 0.0001
                LiqG = SetZone.LiqRateGPM
                slotCStep = 1
                Do
                    'check Y
                    LqGAClear_CrestHt = (0.00156 * LiqQtySetVal / HoleAreaFt2) ^ 2
                    LqGAClear_Flow = SetZone.LiqRateGPM - LiqQtySetVal
                    noOfNotcheWr = _trayFunc.HtOverNotchedWeirIn(LqGAClear_Flow, Lgt, NotchWeirAngle, NotchWeirHeightM / _unitConverter.MtoInCFac)
                    noOfNotcheWr = noOfNotcheWr + 0.48 * ((SetZone.LiqRateGPM - LiqQtySetVal - LqGAClear_Flow) / WeirLgt) ^ (2 / 3)
                    ' The residual is the hole head for the current guess, minus the weir height,
                    ' minus the crest height of the remaining flow over the notches. A zero
                    ' residual means the pool above the holes is just deep enough to drive both
                    ' flows.
                    LiquidQtySet = LqGAClear_CrestHt - WeirHt - noOfNotcheWr
                    ' Iterate receives the current guess and its residual, and a positive return
                    ' ends the search. If it never returns positive, the loop stops after 50
                    ' passes and the last guess is used as the hole flow.
                    LiqQtySetInsideCkYFlag = _trayFunc.Iterate(LiqQtySetVal, LiquidQtySet, LiqQtySetKnwnErr, LiqQtySetKnwnLwr, LiqQtySetKnwnUpr, LiqG, LiqQtySetUseCkYFlag, LiQtySetFormuError, LiqQtySetCkYLimitNum)
                    If LiqQtySetInsideCkYFlag > 0 Then
                        Exit Do
                    End If
                    slotCStep += 1
                Loop While slotCStep <= 50
                Liq_Cl = LiqQtySetVal
                SetZone.ClearLiqHtM = LqGAClear_CrestHt * _unitConverter.MtoInCFac
            End If
        Else
            ' With no hole area, all liquid crosses the weir, and the crest is 0.48·(Q/L)^(2/3)
            ' in. For example, 300 gpm over 100 in gives 0.48·3^(2/3) ≈ 1.0 in on top of the weir
            ' height. Liq_Cl stays 0 here, so the shower results below come out as zero.
            LqGAClear_CrestHt = WeirHt + 0.48 * (SetZone.LiqRateGPM / WeirLgt) ^ (2 / 3)
            SetZone.ClearLiqHtM = LqGAClear_CrestHt * _unitConverter.MtoInCFac
        End If
        'calculate weeape from holes
        SetZone.GlobalDPForBaffleTraysIn = 0.3 + (1 - 0.667 * Liq_Cl / SetZone.LiqRateGPM) * SetZone.LiqRateGPM / TwrDiaIn * (SetZone.VapRateCFS / OrificeArea) ^ 2 * SetZone.VapDensLbFt3 / (SetZone.LiqDensLbFt3 - SetZone.VapDensLbFt3)
        ' The vapour space left above the froth is the FirstPanel2 spacing minus its weir height
        ' minus the clear-liquid height in inches, and this gap is weighted by vapour density.
        SetZone.VSHForBaffleTraysIn = SetZone.VapDensLbFt3 * (FirstPanel2.SpacingAboveIn - FirstPanel2.WeirHtIn - (CDbl(SetZone.ClearLiqHtM) / _unitConverter.MtoInCFac))
        'set shower results
        SetZone.ShowerLiqRateGpm = Liq_Cl
        ' The shower percentage is the hole flow over the total liquid rate; for example, 400 of
        ' 500 gpm gives 80.
        SetZone.PctShowerLiqRate = 100 * Liq_Cl / SetZone.LiqRateGPM
    End Sub

#End Region

#Region "base properties"
    ''' <summary>
    ''' True only for valve type code 40; CalcClearLiq_DualFlowTray uses this to halve the first two
    ''' panels' totals.
    ''' </summary>
    Public ReadOnly Property isDiscAndDonutTray() As Boolean
        Get
            Dim strTemp As Boolean

            If intValveTypeNum = 40 Then strTemp = True Else strTemp = False
            Return strTemp

        End Get
    End Property
    ''' <summary>
    ''' True only for valve type code 43.
    ''' </summary>
    Public ReadOnly Property isDualflowTray() As Boolean
        Get
            Dim strTemp As Boolean

            If intValveTypeNum = 43 Then strTemp = True Else strTemp = False
            Return strTemp

        End Get
    End Property
    ' === Downcomer
    Public ReadOnly Property AvgWeirHt() As Double
        Get
            ' The average weir height in display height units, obtained by dividing the metre
            ' value by HeightConversionFactor.
            AvgWeirHt = AvgWeirHtM / _unitConverter.HeightConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Sums the weir heights of the first intPasses panels, up to the fourth, and divides by
    ''' intPasses. For example, two passes at 0.05 m and 0.07 m give 0.06 m.
    ''' </summary>
    Public ReadOnly Property AvgWeirHtM() As Double
        Get
            Dim TotWeirHtM As Double
            TotWeirHtM = FirstPanel.WeirHtM
            If intPasses > 1 Then
                TotWeirHtM = TotWeirHtM + SecondPanel.WeirHtM
            End If
            If intPasses > 2 Then
                TotWeirHtM = TotWeirHtM + ThirdPanel.WeirHtM
            End If
            If intPasses > 3 Then
                TotWeirHtM = TotWeirHtM + FourthPanel.WeirHtM
            End If
            AvgWeirHtM = TotWeirHtM / intPasses
        End Get
    End Property
    Public ReadOnly Property HoleArea() As Double
        Get
            HoleArea = HoleAreaM2 / _unitConverter.AreaConversionFactor
        End Get
    End Property

    ' === For calculating hole area 
    Public Property PctHoleArea() As Double
        Get
            ' An explicitly entered percentage wins; otherwise the percentage is derived as
            ' 100·hole/active, so 1.5 ft² of holes on 15 ft² of active area gives 10. With no
            ' active area the result is 0.
            If isPctHoleAreaF Then Return _pctHoleAreaState.CoverageValue
            If ActiveAreaSqFt > 0 Then Return 100 * HoleAreaFt2 / ActiveAreaSqFt
            Return 0
        End Get
        Set(ByVal Value As Double)
            ' The value is stored through SetPctHoleArea so that the mode flag is updated, and
            ' then the change is propagated to dependent results.
            SetPctHoleArea = Value
            PropagateDesignChange(3, 1, False, False)
        End Set
    End Property
    Public ReadOnly Property HoleAreaM2() As Double
        Get
            ' In percentage mode this calls PctHoleArea, which then returns the stored value
            ' directly. The units branch never calls PctHoleArea, so the HoleAreaFt2 → HoleAreaM2
            ' → PctHoleArea chain cannot loop.
            If _pctHoleAreaState.HasCoverage Then
                HoleAreaM2 = ActiveAreaSqFt * _unitConverter.M2toFt2CFac * PctHoleArea / 100
            Else
                HoleAreaM2 = Units * _unitsDensityPM2 * _unitConverter.M2toFt2CFac
            End If
        End Get
    End Property
    Public WriteOnly Property SetPctHoleArea() As Double
        Set(ByVal Value As Double)

            ' A positive value turns on percentage mode; zero or a negative value turns it off, so
            ' hole area falls back to units times unit density. When a hole diameter is set on a
            ' baffle tray, a positive value also clears _pitchLinkedFirst's coverage flag.
            _pctHoleAreaState.CoverageValue = Value
            If Value > 0 Then
                _pctHoleAreaState.HasCoverage = True
                If isHoleDiaF And isBaffleTray Then
                    _pitchLinkedFirst.HasCoverage = False
                End If
            Else
                _pctHoleAreaState.HasCoverage = False
            End If

        End Set
    End Property
    Public ReadOnly Property HoleAreaFt2() As Double
        Get
            ' This divides by the same factor HoleAreaM2 multiplied by, so in percentage mode the
            ' result is simply ActiveAreaSqFt·pct/100; for example, 15 ft² at 10% gives 1.5 ft².
            HoleAreaFt2 = HoleAreaM2 / _unitConverter.M2toFt2CFac
        End Get
    End Property
    Public ReadOnly Property isPctHoleAreaF() As Boolean
        Get
            isPctHoleAreaF = _pctHoleAreaState.HasCoverage
        End Get
    End Property
    ''' <summary>
    ''' Returns whichever downcomer SetDcmSelected last stored.
    ''' </summary>
    Public ReadOnly Property DcmSelected() As Downcomer
        Get
            DcmSelected = ReserveDowncomer
        End Get
    End Property
    ''' <summary>
    ''' Returns the result block that SetDcmSelected paired with the selected downcomer.
    ''' </summary>
    Public ReadOnly Property DcmResSelected() As wDcmRes
        Get
            DcmResSelected = _downcomerResults
        End Get
    End Property
    ''' <summary>
    ''' Codes 1 and 2 select the side and centre downcomers, 3 or 4 select the off-centre one, and 5
    ''' or 6 select the off-side one. Each case keeps the downcomer and its result block in step.
    ''' Any other code leaves the previous selection unchanged.
    ''' </summary>
    Public Sub SetDcmSelected(ByVal intType As Short)
        Select Case intType
            Case 1
                ReserveDowncomer = FirstDowncomer
                _downcomerResults = ResultZone.DcmSide
            Case 2
                ReserveDowncomer = CenterDowncomer
                _downcomerResults = ResultZone.DcmCenter
            Case 3, 4
                ReserveDowncomer = ThirdDowncomer
                _downcomerResults = ResultZone.DcmOffCenter
            Case 5, 6
                ReserveDowncomer = ThirdDowncomer2
                _downcomerResults = ResultZone.DcmOffSide
        End Select
    End Sub
    Public Function ConvertedBackup(ByVal BackupIn As Double) As Double

        ' Turns a backup in inches into metres via MtoInCFac, then into display height units.
        ConvertedBackup = BackupIn * _unitConverter.MtoInCFac / _unitConverter.HeightConversionFactor

    End Function
    Private Function HasOpenAreaInput() As Boolean
        Dim blnAllFalse As Boolean
        HasOpenAreaInput = False
        ' A tray-level percent-open-area entry is enough on its own. Otherwise the tray-level open
        ' area or either flag on the first panel starts the result as True, and each further panel
        ' up to intPasses must carry one of its two flags. For example, with three passes, set
        ' first and second panels and nothing on the third give False.
        If ispctOpenAreaF Then
            HasOpenAreaInput = True
            Exit Function
        End If


        If isOpenAreaF Then blnAllFalse = True
        If FirstPanel.ispctOpenAreaF Or FirstPanel.isOpenAreaF Then blnAllFalse = True
        If (intPasses = 1) Or Not blnAllFalse Then
            HasOpenAreaInput = blnAllFalse
            Exit Function
        End If
        If Not SecondPanel.ispctOpenAreaF And Not SecondPanel.isOpenAreaF Then blnAllFalse = False
        If (intPasses = 2) Or Not blnAllFalse Then
            HasOpenAreaInput = blnAllFalse
            Exit Function
        End If
        If Not ThirdPanel.ispctOpenAreaF And Not ThirdPanel.isOpenAreaF Then blnAllFalse = False
        If (intPasses = 3) Or Not blnAllFalse Then
            HasOpenAreaInput = blnAllFalse
            Exit Function
        End If
        If Not FourthPanel.ispctOpenAreaF And Not FourthPanel.isOpenAreaF Then blnAllFalse = False
        If (intPasses = 4) Or Not blnAllFalse Then
            HasOpenAreaInput = blnAllFalse
            Exit Function
        End If
        ' Beyond four passes, the fifth and sixth panels are both checked.
        If Not FifthPanel.ispctOpenAreaF And Not FifthPanel.isOpenAreaF Then blnAllFalse = False
        If Not SixthPanel.ispctOpenAreaF And Not SixthPanel.isOpenAreaF Then blnAllFalse = False
        HasOpenAreaInput = blnAllFalse

    End Function
    Private Function HasEscapeAreaInput() As Boolean
        Dim blnAllFalse As Boolean
        HasEscapeAreaInput = False
        ' The side downcomer must have an escape area. The centre one is checked only when
        ' isCenterDcm holds, the off-centre one only above two passes, and the off-side one only
        ' above four passes. So two passes with no centre downcomer depend on the side flag alone.
        If DcmSide.isEscAreaF Then blnAllFalse = True
        If (intPasses = 1) Or Not blnAllFalse Then
            HasEscapeAreaInput = blnAllFalse
            Exit Function
        End If

        If isCenterDcm() And Not DcmCenter.isEscAreaF Then blnAllFalse = False
        If (intPasses = 2) Or Not blnAllFalse Then
            HasEscapeAreaInput = blnAllFalse
            Exit Function
        End If
        If intPasses > 2 And Not DcmOffCenterToC.isEscAreaF Then blnAllFalse = False
        If (intPasses = 3) Or (intPasses = 4) Or Not blnAllFalse Then
            HasEscapeAreaInput = blnAllFalse
            Exit Function
        End If
        If Not DcmOffSideToC.isEscAreaF Then blnAllFalse = False
        HasEscapeAreaInput = blnAllFalse

    End Function
    ''' <summary>
    ''' True if any consulted downcomer has a seal pan. The centre downcomer counts only when
    ''' isCenterDcm holds, ThirdDowncomer only when _panelCount is above 2, and ThirdDowncomer2 only
    ''' when it is above 4; the next three properties use the same scan.
    ''' </summary>
    Public ReadOnly Property isSealPan() As Boolean
        Get
            Dim blnSealPan As Boolean = False
            If FirstDowncomer.isSealPan Then blnSealPan = True
            If isCenterDcm() Then
                If CenterDowncomer.isSealPan Then blnSealPan = True
            End If
            If _panelCount > 2 Then
                If ThirdDowncomer.isSealPan Then blnSealPan = True
            End If
            If _panelCount > 4 Then
                If ThirdDowncomer2.isSealPan Then blnSealPan = True
            End If
            Return blnSealPan
        End Get
    End Property
    Public ReadOnly Property isSealPanDam() As Boolean
        Get
            Dim blnSealPanDam As Boolean = False
            If FirstDowncomer.isSealPanDam Then blnSealPanDam = True
            If isCenterDcm() Then
                If CenterDowncomer.isSealPanDam Then blnSealPanDam = True
            End If
            If _panelCount > 2 Then
                If ThirdDowncomer.isSealPanDam Then blnSealPanDam = True
            End If
            If _panelCount > 4 Then
                If ThirdDowncomer2.isSealPanDam Then blnSealPanDam = True
            End If
            Return blnSealPanDam
        End Get
    End Property
    Public ReadOnly Property isOCPans() As Boolean
        Get
            Dim blnOCPans As Boolean = False
            ' Reports whether any consulted downcomer has seal-pan location code 3.
            If FirstDowncomer.intSPLocationID = 3 Then blnOCPans = True
            If isCenterDcm() Then
                If CenterDowncomer.intSPLocationID = 3 Then blnOCPans = True
            End If
            If _panelCount > 2 Then
                If ThirdDowncomer.intSPLocationID = 3 Then blnOCPans = True
            End If
            If _panelCount > 4 Then
                If ThirdDowncomer2.intSPLocationID = 3 Then blnOCPans = True
            End If
            Return blnOCPans
        End Get
    End Property
    Public ReadOnly Property isPanOpening() As Boolean
        Get
            Dim blnPanOpening As Boolean = False
            ' Same scan as isOCPans, but for location code 4.
            If FirstDowncomer.intSPLocationID = 4 Then blnPanOpening = True
            If isCenterDcm() Then
                If CenterDowncomer.intSPLocationID = 4 Then blnPanOpening = True
            End If
            If _panelCount > 2 Then
                If ThirdDowncomer.intSPLocationID = 4 Then blnPanOpening = True
            End If
            If _panelCount > 4 Then
                If ThirdDowncomer2.intSPLocationID = 4 Then blnPanOpening = True
            End If
            Return blnPanOpening
        End Get
    End Property
    Public ReadOnly Property isDivergingPan() As Boolean
        Get
            Dim blnDivPan As Boolean = False
            If FirstDowncomer.isDivergingPan Then blnDivPan = True
            If isCenterDcm() Then
                If CenterDowncomer.isDivergingPan Then blnDivPan = True
            End If
            If _panelCount > 2 Then
                If ThirdDowncomer.isDivergingPan Then blnDivPan = True
            End If
            If _panelCount > 4 Then
                If ThirdDowncomer2.isDivergingPan Then blnDivPan = True
            End If
            Return blnDivPan
        End Get

    End Property

    Public Property strDesignName() As String
        Get
            strDesignName = _designName
        End Get
        Set(ByVal Value As String)
            _designName = Value
        End Set
    End Property
    Public Property intZoneID() As Short
        Get
            intZoneID = _zoneId
        End Get
        Set(ByVal Value As Short)
            _zoneId = Value
        End Set
    End Property
    Public ReadOnly Property isDesignWithNewSFResult() As Boolean
        Get
            Dim strModelCheck As Boolean
            strModelCheck = False
            ' True only for tray types 0 or 3 combined with one of the listed valve codes or a
            ' Flexipro tray.
            If intTrayTypeN = 0 Or intTrayTypeN = 3 Then
                If intValveTypeNum = 7 Or intValveTypeNum = 8 Or intValveTypeNum = 36 Or intValveTypeNum = 5 Or intValveTypeNum = 9 Or intValveTypeNum = 11 Or isFlexiproTray Or intValveTypeNum = 24 Then
                    strModelCheck = True
                End If
            End If
            Return strModelCheck
        End Get
    End Property
    Public Property isNewRDResult() As Boolean
        Get
            ' Within those designs, valve 44 always gives True and other valves give the stored
            ' flag. Outside them, only a sieve tray with the jet factor gives True, so there the
            ' stored value is ignored.
            If isDesignWithNewSFResult Then
                If intValveTypeNum = 44 Then
                    isNewRDResult = True
                Else
                    isNewRDResult = _isNewRDResult
                End If
            ElseIf _applySieveJetFactor And isSieveTray Then 'Sieve tray rating has a new DP model, use recommended DP
                isNewRDResult = True
            Else
                isNewRDResult = False
            End If
        End Get
        Set(ByVal Value As Boolean)
            ' Only stores the flag; it has an effect only for new-SF-result designs other than
            ' valve 44.
            _isNewRDResult = Value
        End Set
    End Property
    Private ReadOnly Property ShellWallThk() As Double
        Get
            'For SFh trays calculated by Equation set 1 from test data
            If FirstDowncomer.isSFTraysWithMF Then
                'Methric unit
                ShellWallThk = RingWdtM - 0.014
            ElseIf FirstDowncomer.isSFTrays3T Then 'for SFt/SFh/SFa
                ' For MF-style SF trays this is the ring width less 0.014 m; for the 3T group it
                ' is half the ring width plus 0.006 m. Any other downcomer leaves the default of
                ' 0.
                ShellWallThk = RingWdtM / 2 + 0.006
            End If
        End Get
    End Property
    Public ReadOnly Property SFSideRecWdt() As Double
        Get


            SFSideRecWdt = ShellWallThk / _unitConverter.LengthConversionFactor

        End Get
    End Property
    Public ReadOnly Property intDPModelCode() As Short
        Get
            Dim intValveTypeNumTemp As Short = intValveTypeNum
            Select Case intValveTypeNumTemp
                ' Codes 24, 44 and 25 give 4 for Nye trays and 3 otherwise.
                Case 24, 44, 25
                    If isNyeTrays Then
                        intDPModelCode = 4
                    Else
                        intDPModelCode = 3
                    End If
                Case 9
                    ' With the non-recommended equation set, the Sellavik method selects code 1 and
                    ' otherwise code 2.
                    If isSFrType3or4Trays And Not isNewRDResult Then 'Dual direction with a set of equations (not the recommended equations)
                        If isSFSellavikMethod Then
                            intDPModelCode = 1
                        Else
                            intDPModelCode = 2
                        End If
                    Else
                        If isNyeTrays Then intDPModelCode = 0 Else intDPModelCode = 3
                    End If
                Case Else
                    ' Order matters: the new R&D result or valves 7, 8 and 36 take code 3 before
                    ' the SuperFrac test. Because And binds tighter than Or, the next test reads
                    ' "SuperFrac, or sieve with the new sieve model". Sellavik gives 1 only for
                    ' SuperFrac; the new sieve model gets 2.
                    If isNewRDResult Or intValveTypeNum = 7 Or intValveTypeNum = 8 Or intValveTypeNum = 36 Then
                        intDPModelCode = 3

                    ElseIf isSuperFracTrays Or isSieveTray And isNewSieveModel Then
                        If isSuperFracTrays And isSFSellavikMethod Then
                            intDPModelCode = 1
                        Else
                            intDPModelCode = 2
                        End If


                    Else
                        intDPModelCode = 0
                    End If

            End Select
        End Get
    End Property
    Public ReadOnly Property isRandDPressureDropModel() As Boolean
        Get
            ' True when either the main or the reference model code is 3.
            If intDPModelCode = 3 Or intDPRefModelCode = 3 Then
                isRandDPressureDropModel = True
            Else
                isRandDPressureDropModel = False
            End If
        End Get
    End Property
    Public ReadOnly Property intDPRefModelCode() As Short
        Get
            Dim intValveTypeNumTemp As Short = intValveTypeNum
            Select Case intValveTypeNumTemp
                ' Valves 24, 44 and 25 always take reference code 5.
                Case 24, 44, 25
                    intDPRefModelCode = 5
                Case 9
                    ' For valve 9, a main code other than 3 makes the reference code 3, so
                    ' isRandDPressureDropModel is True for every valve-9 design.
                    If intDPModelCode <> 3 Then
                        intDPRefModelCode = 3
                    ElseIf isSFrType3or4Trays And Not isNewRDResult Then
                        If isSFSellavikMethod Then
                            intDPRefModelCode = 1
                        Else
                            intDPRefModelCode = 2
                        End If
                    Else
                        intDPRefModelCode = 0
                    End If
                Case Else
                    If isNewRDResult Or intValveTypeNum = 7 Or intValveTypeNum = 8 Or intValveTypeNum = 36 Then
                        If isSFrType3or4Trays Then
                            If isSFSellavikMethod Then
                                intDPRefModelCode = 1
                            Else
                                intDPRefModelCode = 2
                            End If
                        Else
                            intDPRefModelCode = 0
                        End If
                    ElseIf intDPModelCode = 1 Or intDPModelCode = 2 Then
                        intDPRefModelCode = 0
                    End If
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Copies the tray's spacing above and below onto every downcomer in use. The third and fourth
    ''' downcomers are set together above two panels, and ThirdDowncomer2 and DcmSix together above
    ''' four panels.
    ''' </summary>
    Private Sub SetDowncomerSpacings()
        FirstDowncomer.SpacingAboveIn = SpacingAboveIn
        FirstDowncomer.SpacingBelowIn = SpacingBelowIn
        If isCenterDcm() Then
            CenterDowncomer.SpacingAboveIn = SpacingAboveIn
            CenterDowncomer.SpacingBelowIn = SpacingBelowIn
        End If
        If _panelCount > 2 Then
            ThirdDowncomer.SpacingAboveIn = SpacingAboveIn
            FourthDowncomer.SpacingAboveIn = SpacingAboveIn
            ThirdDowncomer.SpacingBelowIn = SpacingBelowIn
            FourthDowncomer.SpacingBelowIn = SpacingBelowIn
        End If

        If _panelCount > 4 Then
            ThirdDowncomer2.SpacingAboveIn = SpacingAboveIn
            DcmSix.SpacingAboveIn = SpacingAboveIn
            ThirdDowncomer2.SpacingBelowIn = SpacingBelowIn
            DcmSix.SpacingBelowIn = SpacingBelowIn
        End If
    End Sub
    Public ReadOnly Property isPlateInDcm() As Boolean
        Get
            isPlateInDcm = False
            ' True for MaxFrac, for SF trays with MF or 3T, or for a side downcomer of SF type 2.
            If isMaxFrac Or isSFTraysWithMFOr3T Or DcmSide.isSFType2 Then isPlateInDcm = True
        End Get
    End Property

    Public Property isVapTunnel() As Boolean
        Get
            ' With the sieve jet factor applied the property always reads False, whatever was
            ' stored.
            If _applySieveJetFactor Then
                Return False
            Else
                Return _isVapTunnel
            End If
        End Get
        Set(ByVal Value As Boolean)
            _isVapTunnel = Value
            ' Setting through this property recalculates tray geometry, whereas isVapTunnelSet
            ' below only stores the flag.
            TrayGeomCalc(1, False, False)
        End Set
    End Property
    Public WriteOnly Property isVapTunnelSet() As Boolean

        Set(ByVal Value As Boolean)
            _isVapTunnel = Value
        End Set
    End Property
    Public ReadOnly Property isTwrDiaUFWarning() As Boolean
        Get
            ' Delegates the underflow warning check to the rate calculator, using the current
            ' tower diameter in inches.
            isTwrDiaUFWarning = _rateCalculator.isTwrDiaUFWarning(TwrDiaIn)
        End Get
    End Property
    Public Sub CleanDesign()
        _errorMessage = TrayCalcResources.StringTable.ReadString(223)
        'Initialize the last calculated DateModified variable
        _lastCalcDateModified = 0
        ' _panelCount is never reset to zero; a zero count is raised to 1.
        If _panelCount = 0 Then _panelCount = 1
        TwrDiaM = 0
        intValveTypeNum = 0
        SetTrayType = 0
        SetDefaultTrayDetails(True)

        _designOption1 = False
        _designOption2 = False
        _designOption3 = False
        _designSetting1 = 1
        _designOption4 = True
        _designOption5 = True
        _designOption6 = False
        _designOption7 = False
        _designOption8 = False
        _designOption9 = True
        _designOption10 = True

        _designOption11 = True
        _designOption12 = False
        _isUf2TypeFlag = True
        _designSetting2 = -1
        _designSetting3 = -1
        _designOption13 = False
        _designOption14 = False


        _designOption15 = False
        _designOption16 = False

        _designOption17 = False
        _designOption18 = False
        _designOption19 = False
        _designOption20 = False

        _designOption21 = False
        _isNoValveTray = False

        _isFlexiproBubbleSet = False
        _designOption22 = True

        _ufFrothHeightLimit = 75

        _isActivatorAngleSet = False

        ' A coverage value of -1 is stored here, while the hole-area percentage is cleared
        ' separately through SetPctHoleArea below.
        _pctCoverageState.CoverageValue = -1

        _designSetting4 = 2

        _lUnitGaOverride = 0
        _hUnitGaOverride = 0
        intTrayThkGa = 0

        RingWdtM = 0
        EnvelopeWdtM = 0
        RlvWeirSBM = 0
        TrayThkM = 0
        HoleDiaM = 0
        ManholeDiaM = 0
        OpenAreaM2 = 0
        SetpctOpenArea = 0
        UnitsSet = 0
        UnitsDensPM2 = 0
        PitchM = 0
        RowPitchM = 0
        NetRiseM(FirstPanel2) = 0
        VG9NetRiseM = 0
        VG19NetRiseM = 0
        pctCoverageFPSet = 0
        _designSetting5 = 0

        _isVapTunnel = False

        _designOption23 = False

        ' Clears all eight comment and note slots, indices 0 through 7.
        For i As Short = 0 To 7
            DesignComment(i) = ""
            DesignNote(i) = ""
        Next i

        _pushValveType = 0

        ValveMatDensKgM3 = 0
        _separatorsSet = 0
        CapIDM = 0
        RiserIDM = 0
        CapODM = 0
        RiserODM = 0
        CapHtM = 0
        RiserHtM = 0
        CapThkM = 0
        RiserThkM = 0
        SkirtClearanceM = 0
        ShroudRingHtM = 0
        DCClearanceM = 0
        SlotHtM = 0
        NoOfSlotsSet = 0
        SlotWdtTopM = 0
        SlotWdtBtmM = 0
        SlotAreaM2 = 0
        _designSetting6 = 0
        ActivatorAngleSet = 0
        _designOption24 = True
        _isNewRDResult = False
        _designOption10 = True
        _lowDpStyleFlag = False
        _useNewBalMethod = False
        _designSetting7 = 0
        _isBubbleSetLocked = False
        ' Zero turns off percentage mode, so with UnitsSet and UnitsDensPM2 also zeroed the hole
        ' area comes out as 0.
        SetPctHoleArea = 0

        ' Each downcomer and panel drops its own design inputs before the geometry is rebuilt.
        FirstDowncomer.DeleteDesignParameters()
        CenterDowncomer.DeleteDesignParameters()
        ThirdDowncomer.DeleteDesignParameters()
        FourthDowncomer.DeleteDesignParameters()
        ThirdDowncomer2.DeleteDesignParameters()

        DcmSix.DeleteDesignParameters()

        FirstPanel2.DeleteDesignParameters()
        SecondPanel2.DeleteDesignParameters()
        ThirdPanel2.DeleteDesignParameters()
        FourthPanel2.DeleteDesignParameters()
        FifthPanel2.DeleteDesignParameters()
        SixthPanel2.DeleteDesignParameters()
        _designOption25 = False
        ' The geometry recalculation runs last, after every field above has been reset, so that it
        ' sees only the blank design.
        TrayGeomCalc(0, False, False)

    End Sub
#End Region

End Class
End Namespace
