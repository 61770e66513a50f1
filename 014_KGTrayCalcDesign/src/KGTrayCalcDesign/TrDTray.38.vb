' Sizes and rates tray hydraulics for the TrDTray class. It derives per-panel loads from results
' already computed, runs design calculations over the five load zones, and searches for downcomer
' clearance and bottom width with _trayFunc.Iterate. It also maps each panel to its inlet and
' outlet downcomers and resets or defaults zone and valve details. The flags isCalculationNeed and
' _hasConverged are lowered around each nested TrayGeomCalc call and raised again afterwards.
' intRatesType is saved and restored around loading selection and clearance iteration, so those
' steps change no rates setting. Geometry is always recalculated before CalculateTrayDesign runs
' on a zone.
Imports System.Math
Imports KGTrayObjects

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Needs myPanelRes to already hold liquid rate, crest height and escape velocity, since every
    ''' value here is derived from them. Weir loading is gallons per minute per inch of chord: 120
    ''' GPM over a 5 ft chord gives 120 / 5 / 12 = 2.
    ''' </summary>
    Private Sub CalculatePanelLoads(ByRef myPanelRes As wPnlRes, ByVal myPanel As Panel)

        'sets all the additional loading and weir parameters
        'in myPanelRes

        With myPanelRes

            ' The chord comes from the offside inlet downcomer picked by DcmIn with isOffside
            ' True.
            .LoadInBtmChord = .LiqRateWithoutMSDGPM / DcmIn(myPanel, True).BtmEfChordLgtFt / 12
            ' The insert loading is written only when the insert is enabled; otherwise
            ' LoadInNyeInsert keeps whatever it held before.
            If _isNyeInsertEnabled Then
                .LoadInNyeInsert = .LiqRateWithoutMSDGPM / myPanel.NyeInsertFaceLgtFt / 12
            End If

            ' Vapour density times the clear height left above the liquid: with 0.2 lb/ft3, 24 in
            ' spacing, 2 in weir and 1 in crest, the head is 0.2 * 21 = 4.2.
            .VapStaticHeadIn = _tray.VapDensLbFt3 * (myPanel.SpacingAboveIn - myPanel.WeirHtIn - .HtOverWeirInWithoutBypass)

            .FullSpacingIn = myPanel.SpacingAboveIn
            ' Dividing by 0.3048 turns m/s into ft/s. Blow-back is flagged only when both hold:
            ' 0.12 m/s gives 0.394 ft/s, below 0.4999, and a 3 in clearance exceeds 2 in weir plus
            ' 0.8 in crest, so the result is False.
            If .DcmEscVelocMSFinal / 0.3048 < 0.4999 And myPanel.ClearanceIn > (myPanel.WeirHtIn + .HtOverWeirInWithoutBypass) Then
                .isBlowBackOK = False
            Else
                .isBlowBackOK = True
            End If

        End With

    End Sub

    ''' <summary>
    ''' Event handler for the active zone; it always passes code 1, so a DesignUpdate event follows
    ''' any completed run.
    ''' </summary>
    Private Sub RecalculateHydraulicsDefault() Handles ActiveZone.UpdHydraulics
        RunHydraulicsCalc(1)
    End Sub
    ''' <summary>
    ''' Takes one of two paths chosen by _applySieveJetFactor. The first path may iterate clearance,
    ''' may set the sieve active area, then designs all five load zones. The second path may select
    ''' a loading and run geometry. Finally ResultZone is designed unless geometry already did it,
    ''' and code 1 raises DesignUpdate.
    ''' </summary>
    Private Sub RunHydraulicsCalc(ByVal intCalcCode As Short)

        ' Other methods clear this flag around their TrayGeomCalc calls, so any call arriving
        ' while it is False returns at once.
        If Not isCalculationNeed Then Exit Sub

        ' Set only when TrayGeomCalc has already run for the result zone, so the final
        ' CalculateTrayDesign on ResultZone is skipped.
        Dim isUltraFracAlreadyCalculated As Boolean

        If _applySieveJetFactor Then

            ' Clearance is fixed first, so the area setting and zone designs below use the
            ' iterated clearance.
            If isMaxFrac Or isSFrType3Trays Then IterateClearance()

            'Calculate Downcomer Active Area Setting
            If isSieveTray Then
                ' The setting is derived only when ispctOpenAreaF, isUnitsF and isUnitsDensF are
                ' all False.
                If Not ispctOpenAreaF And Not isUnitsF And Not isUnitsDensF Then
                    'Used to set active area fraction for sieve tray
                    _activeAreaSetMax = 0.0
                    Dim dActAreaSet As Double
                    Dim idx As Short
                    Dim c_v As Double
                    For idx = 0 To 4
                        With LoadByNumber(idx)
                            If .LiqDensKgM3 > 0.0 And .VapDensKgM3 > 0.0 Then
                                ' Example: 10 CFS at 100 percent, liquid 700 and vapour 7 kg/m3
                                ' gives 10 / Sqrt(700) = 0.378; over 5 ft2 of active area the
                                ' setting is 7.56.
                                c_v = .VapRateCFS * .PctMaxVapRate * 0.01 / Sqrt(7.0 * .LiqDensKgM3 / .VapDensKgM3)
                                dActAreaSet = 100 * c_v / ActiveAreaSqFt
                                ' Each zone's setting is clamped to the range 5 to 20 before it
                                ' competes for the maximum.
                                If dActAreaSet > 20.0 Then dActAreaSet = 20.0
                                If dActAreaSet < 5.0 Then dActAreaSet = 5.0
                                If dActAreaSet > _activeAreaSetMax Then _activeAreaSetMax = dActAreaSet
                            End If
                        End With
                    Next idx
                    ' Geometry is rebuilt with the calculation flags lowered, then both are raised
                    ' again, whatever TrayGeomCalc reports.
                    _hasConverged = False
                    isCalculationNeed = False
                    TrayGeomCalc(1, False, False)
                    isCalculationNeed = True
                    _hasConverged = True
                End If
            End If

            ' Geometry reported invalid, so no zone design and no DesignUpdate event follow.
            If Not _isCalcValid Then Exit Sub

            'do the constant downcomer area loops for all loadings
            Dim indx As Short
            ' All five load zones, indices 0 to 4, are designed with code 1 and unscaled vapour
            ' and liquid rates.
            For indx = 0 To 4
                CalculateTrayDesign(LoadByNumber(indx), 1, False, 1.0, 1.0)
            Next indx

        Else

            isUltraFracAlreadyCalculated = False

            ' Non-UltraFrac trays stop unless geometry, units and escape area are all OK;
            ' UltraFrac trays go on regardless.
            If Not isUltraFracTrays And (Not isGeometryOK Or Not isUnitsOK Or Not isEscAreaOK) Then Exit Sub

            ' Loading selection runs only while no design is set and at least one of the listed
            ' tray conditions holds.
            If _
                (_isNyeInsertEnabled Or isSFrType3or4Trays Or _
                 isSFTraysWithMFOr3T Or isUltraFracTrays Or _
                 (isSieveTray And Not IsStandAndJetTrays() And Not HasUserInputs())) _
                 And Not isDesignSet Then
                ' Handlers of SelectLoading may change intRatesType; it is restored afterwards so
                ' only the loading choice persists.
                Dim savedRatesType As Short = intRatesType
                RaiseEvent SelectLoading()
                intRatesType = savedRatesType

                If isSFTraysWithMFOr3T Or isFlexiproTray Or _
                    (isSFrType3or4Trays And isDesignSet) Then
                    ' Runs geometry as an estimation with the caller's code and marks the result
                    ' zone as already calculated.
                    TrayGeomCalc(intCalcCode, True, False)
                    isUltraFracAlreadyCalculated = True
                End If

            End If
        End If

        ' The caller's code is passed on; code 2 designs ResultZone without raising DesignUpdate.
        If Not isUltraFracAlreadyCalculated Then CalculateTrayDesign(ResultZone, intCalcCode, False, 1.0, 1.0)

        If intCalcCode = 1 Then RaiseEvent DesignUpdate()

    End Sub

    ''' <summary>
    ''' Searches for the value written to ClearanceIn, starting at 1.5 and bounded by StartPoint and
    ''' IntervalMax. Each pass writes the guess to every downcomer in use, rebuilds geometry,
    ''' designs the zones, and feeds a residual to _trayFunc.Iterate. At most 50 passes are made.
    ''' </summary>
    Private Sub IterateClearance()

        ' CHdI, CHdS and ierror are handed to Iterate on every pass and kept between passes.
        Dim CHdI, CHdS, HR As Double
        Dim ScaleX As Double = 0.05
        Dim PrecP As Double = 0.0001
        Dim ierror As Short = 1
        Dim IterateCount As Short
        Dim HeadLossMFinalMax, DcmEscVelocMaxMPS As Double

        Dim termFlg As Boolean
        Dim StartPoint As Double = 0.01
        ' SuperFrac trays search from 0.75 instead of 0.01.
        If isSuperFracTrays Then StartPoint = 0.75
        Dim IntervalMax As Double = 20.0
        Dim IterateX, XGuess As Double
        Dim center_SpillQ_controls, zone_Count As Short
        XGuess = 1.5
        ' -1 marks that no controlling zone has been found yet.
        center_SpillQ_controls = -1
        ' True only on the first pass, when every present zone is designed; later passes redesign
        ' just the controlling zone.
        termFlg = True

        Dim tempRatesType As Short = intRatesType
        ' intRatesType is forced to 2 for the search and restored on both exits.
        intRatesType = 2

        For IterateCount = 1 To 50
            'do center d/c setting
            'Side downcomer initial setting
            FirstDowncomer.isClearanceF = False
            FirstDowncomer.ClearanceIn = XGuess
            If isCenterDcm() Then
                CenterDowncomer.isClearanceF = False
                CenterDowncomer.ClearanceIn = XGuess
            End If
            ' Trays with more than two panels also carry the off-centre pair, which get the same
            ' guess.
            If _panelCount > 2 Then
                ThirdDowncomer.isClearanceF = False
                FourthDowncomer.isClearanceF = False
                ThirdDowncomer.ClearanceIn = XGuess
                FourthDowncomer.ClearanceIn = XGuess
            End If
            'start with first load zone
            HeadLossMFinalMax = 0.0
            DcmEscVelocMaxMPS = 0.0
            _hasConverged = False
            isCalculationNeed = False
            TrayGeomCalc(1, False, False)
            isCalculationNeed = True
            _hasConverged = True
            ' Set to 2 again after the geometry call, so every zone design in this pass sees rates
            ' type 2.
            intRatesType = 2

            'loop thru each load zone
            For zone_Count = 0 To 4
                With LoadByNumber(zone_Count)
                    ' After the first pass only the controlling zone is redesigned. If no zone
                    ' raised the maximum on that pass, the index stays -1, no zone is redesigned
                    ' later and the maxima stay zero.
                    If center_SpillQ_controls = zone_Count Or (termFlg = True And .isLoadPresent) Then
                        CalculateTrayDesign(LoadByNumber(zone_Count), 1, False, 1.0, 1.0)
                        ' MaxFrac trays are governed by the largest final head loss; other trays
                        ' by the largest final escape velocity.
                        If isMaxFrac Then
                            If HeadLossMFinalMax < .HeadLossMFinal Then
                                HeadLossMFinalMax = .HeadLossMFinal
                                center_SpillQ_controls = zone_Count
                            End If
                        Else
                            If DcmEscVelocMaxMPS < .DcmEscVelocMSFinalMax Then
                                DcmEscVelocMaxMPS = .DcmEscVelocMSFinalMax
                                center_SpillQ_controls = zone_Count
                            End If
                        End If
                    End If
                End With
                ' An invalid design ends the search at once, with the rates type restored.
                If Not _isCalcValid Then
                    intRatesType = tempRatesType
                    Exit Sub
                End If
            Next zone_Count
            'set any future scanning of all zones to false
            termFlg = False
            ' The maxima are divided by the unit factors before the residual is formed.
            HeadLossMFinalMax /= _unitConverter.MtoInCFac
            DcmEscVelocMaxMPS /= _unitConverter.MtoFtCFac
            ' The residual is the gap to a fixed target. A head loss of 1.2 gives 1.5 - 1.2 = 0.3.
            ' If both flags hold, the escape velocity residual assigned next replaces it.
            If isMaxFrac Then
                HR = 1.5 - HeadLossMFinalMax
            End If
            If isSFrType3Trays Then
                HR = 2.0 - DcmEscVelocMaxMPS
            End If

            ' A positive return ends the search.
            IterateX = _trayFunc.Iterate(XGuess, HR, ScaleX, PrecP, StartPoint, IntervalMax, ierror, CHdI, CHdS)

            If IterateX > 0 Then
                Exit For
            End If
            ' After 30 passes the search also stops once the guess lies within 0.1 of either
            ' bound.
            If IterateCount > 30 Then
                If XGuess < (StartPoint + 0.1) Or XGuess > (IntervalMax - 0.1) Then Exit For
            End If
        Next IterateCount

        intRatesType = tempRatesType

    End Sub

    ''' <summary>
    ''' Designs the design load zone with code 2, scaling vapour and liquid rates by the given
    ''' factors. isDesignSet is cleared and isSelectedZoneAndRate set first, so the design
    ''' calculation sees a selected zone and rate.
    ''' </summary>
    Public Sub HydrCalcMax(ByVal VaporScale As Double, ByVal LiquidScale As Double, Optional ByVal isEstimation As Boolean = False)

        'Calls hydraulic calculations for the design load zone

        If Not isCalculationNeed Then Exit Sub

        isDesignSet = False
        isSelectedZoneAndRate = True
        CalculateTrayDesign(DesignLoad, 2, isEstimation, VaporScale, LiquidScale)

    End Sub

    ''' <summary>
    ''' Pairs downcomers by intType: 3 gives FourthDowncomer, 4 gives ThirdDowncomer, 5 gives DcmSix
    ''' and 6 gives ThirdDowncomer2. Any other type returns the downcomer passed in.
    ''' </summary>
    Public Function DcmOtherSide(ByVal Dcm As Downcomer) As Downcomer
        Select Case Dcm.intType
            Case 3
                Return FourthDowncomer
            Case 4
                Return ThirdDowncomer
            Case 5
                Return DcmSix
            Case 6
                Return ThirdDowncomer2
            Case Else
                Return Dcm
        End Select
    End Function
    ''' <summary>
    ''' Picks a downcomer from the panel's intType and _panelCount; isOffside selects the partner
    ''' where a pair exists. For example, panel type 1 on a four-panel tray gives FourthDowncomer
    ''' offside and ThirdDowncomer otherwise.
    ''' </summary>
    Public Function DcmIn(ByVal Pnl As Panel, Optional ByVal isOffside As Boolean = False) As Downcomer
        Select Case Pnl.intType
            Case 1
                Select Case _panelCount
                    Case 1
                        Return FirstDowncomer
                    Case 2
                        Return CenterDowncomer
                    Case 3, 4
                        If isOffside Then
                            Return FourthDowncomer
                        Else
                            Return ThirdDowncomer
                        End If
                    ' Panel counts outside 1 to 4, such as 5 or 6, use the ThirdDowncomer2 and
                    ' DcmSix pair.
                    Case Else
                        If isOffside Then
                            Return DcmSix
                        Else
                            Return ThirdDowncomer2
                        End If
                End Select
            Case 2
                If _panelCount = 2 Then
                    Return FirstDowncomer
                ElseIf _panelCount = 6 Then
                    Return ThirdDowncomer2
                Else
                    Return ThirdDowncomer
                End If
            Case 3
                If _panelCount = 6 Then
                    Return CenterDowncomer
                Else
                    Return FirstDowncomer
                End If
            Case 4
                If _panelCount = 6 Then
                    Return FirstDowncomer
                Else
                    Return CenterDowncomer
                End If
            Case 5
                If isOffside Then
                    Return FourthDowncomer
                Else
                    Return ThirdDowncomer
                End If
            Case Else
                Return ThirdDowncomer
        End Select
    End Function
    ''' <summary>
    ''' Same kind of mapping as DcmIn, with its own table. For example, panel type 2 on a six-panel
    ''' tray gives ThirdDowncomer, or FourthDowncomer when isOffside is True. Unlisted panel types
    ''' fall to CenterDowncomer.
    ''' </summary>
    Public Function DcmOut(ByVal Pnl As Panel, Optional ByVal isOffside As Boolean = False) As Downcomer
        Select Case Pnl.intType
            Case 1
                Return FirstDowncomer
            Case 2
                If _panelCount = 3 Then
                    Return ThirdDowncomer
                ElseIf _panelCount = 6 Then
                    If isOffside Then
                        Return FourthDowncomer
                    Else
                        Return ThirdDowncomer
                    End If
                Else
                    Return CenterDowncomer
                End If
            Case 3
                If _panelCount = 6 Then
                    Return ThirdDowncomer
                ElseIf isOffside Then
                    Return FourthDowncomer
                Else
                    Return ThirdDowncomer
                End If
            Case 4
                If _panelCount = 6 Then
                    If isOffside Then
                        Return DcmSix
                    Else
                        Return ThirdDowncomer2
                    End If
                Else
                    Return ThirdDowncomer
                End If
            Case 5
                Return ThirdDowncomer2
            Case Else
                Return CenterDowncomer
        End Select
    End Function
    ''' <summary>
    ''' True for VG valve types and for valve type number 10.
    ''' </summary>
    Public Function isFixedValves() As Boolean
        If isVGValveType() Or intValveTypeNum = 10 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Baffles are re-estimated from the open area first, but only when it is flagged and positive,
    ''' so geometry uses the updated baffles.
    ''' </summary>
    Public Sub Recalculate(ByVal intCalcCode As Short, Optional ByVal isEstimation As Boolean = False, Optional ByVal isPicketing As Boolean = False)

        'Recalculates the tray performance after changes to the geometry (either in the tray editor or in the individual interfaces.

        If isBaffleTray And ispctOpenAreaF And pctOpenArea > 0 Then EstimateBaffles(pctOpenArea)

        TrayGeomCalc(intCalcCode, isEstimation, isPicketing)

    End Sub

    ''' <summary>
    ''' Results of the design load are cleared before geometry runs with code 2 as an estimation, so
    ''' no stale values remain.
    ''' </summary>
    Public Sub RecalculateForOffsets()

        'Recalculates the tray for changes in offsets for setting override

        ResetZoneResults(DesignLoad)

        TrayGeomCalc(2, True, False)
    End Sub


    Public Sub RecalculateHydraulics(ByVal intCalcCode As Short)
        'Recalculates the tray performance after changes to the loading conditions
        RunHydraulicsCalc(intCalcCode)
    End Sub

    ''' <summary>
    ''' Clears all six panels and the four zone downcomers, then marks the zone's hydraulics not OK
    ''' with resource string 3411 as the reason. With rates type 0, the downcomers are asked to
    ''' reset only their pickets.
    ''' </summary>
    Private Sub ResetZoneResults(ByRef myZone As TrDZone)

        'resets the panel and downcomer results of the zone

        Dim isOnlyPickets As Boolean

        With myZone

            .PanelA.ResetResults()
            .PanelB.ResetResults()
            .PanelC.ResetResults()
            .PanelD.ResetResults()
            .PanelE.ResetResults()
            .PanelF.ResetResults()
            If intRatesType = 0 Then
                isOnlyPickets = True
            Else
                isOnlyPickets = False
            End If

            .DcmSide.ResetResults(isOnlyPickets)
            .DcmCenter.ResetResults(isOnlyPickets)
            .DcmOffCenter.ResetResults(isOnlyPickets)
            .DcmOffSide.ResetResults(isOnlyPickets)

            .isHydraulicsOK = False
            .strWhyHydraulicsNotOK = TrayCalcResources.StringTable.ReadString(3411)

        End With

    End Sub

    ''' <summary>
    ''' The three detail flags are cleared only on a valve type change. The unit and default flags
    ''' are recomputed on every call. For valve types 0, 3, 22, 1, 2, 16 and 13, the dimple default
    ''' follows an undimpled valve; for 15 and 17 it follows a dimpled one.
    ''' </summary>
    Public Sub SetDefaultTrayDetails(ByVal isValveTypeChange As Boolean)

        'sets the default valve and cap details for the current valve type

        If isValveTypeChange Then
            _isValveDetail1F = False
            _isValveDetail2F = False
            _isValveDetail3F = False
        End If

        _lUnitFlag = False
        _hUnitFlag = False
        _isDimpleDefault = False
        _isAntiSpinDefault = False

        Select Case intValveTypeNum
            Case 0, 3, 22
                If isAntiSpinValve Then
                    _isAntiSpinDefault = True
                End If
                If Not isDimpledValve Then
                    _isDimpleDefault = True
                End If
            Case 1, 2, 16
                If isAntiSpinValve Then
                    _isAntiSpinDefault = True
                End If
                If Not isDimpledValve Then
                    _isDimpleDefault = True
                End If
            Case 13
                If isAntiSpinValve Then
                    _isAntiSpinDefault = True
                End If
                If Not isDimpledValve Then
                    _isDimpleDefault = True
                End If
            Case 15, 17
                If isDimpledValve Then
                    _isDimpleDefault = True
                End If
            Case 5
                ' Types 5 and 23 compare the override with 18; every other valve type compares it
                ' with 16 below.
                If _lUnitGaOverride <> 18 Then
                    _lUnitFlag = True
                End If
            Case 23
                If _lUnitGaOverride <> 18 Then
                    _lUnitFlag = True
                End If
        End Select

        If Not (intValveTypeNum = 5) And Not (intValveTypeNum = 23) AndAlso _lUnitGaOverride <> 16 Then
            _lUnitFlag = True
        End If

        ' Set for any valve type whenever the override differs from 14.
        If _hUnitGaOverride <> 14 Then
            _hUnitFlag = True
        End If

        ' Bubble cap trays have zero open area; valve type 35 also zeroes cap and riser sizes and
        ' sets nominal cap size index 2.
        If isBubbleCapTray Then
            SetpctOpenArea = 0.0
            OpenAreaM2 = 0.0
            If intValveTypeNum = 35 Then
                CapHtM = 0.0
                CapIDM = 0.0
                isCapIDF = False
                RiserHtM = 0.0
                RiserODM = 0.0
                isRiserIDF = False
                ShroudRingHtM = 0.0
                intNominalCapSizeIndexSet = 2
            End If
        End If

        ' Kittel trays have zero open area; types 26 and 27 also zero UnitsSet.
        If isKittelTray Then
            OpenAreaM2 = 0.0
            If intValveTypeNum = 26 Or intValveTypeNum = 27 Then
                UnitsSet = 0.0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Searches the bottom width between 0.001 and the top width, starting at 70 percent of it,
    ''' until the area at that width matches escArea. Cases 2, 3 and 5 also write widths into the
    ''' downcomers, re-size them and overwrite escArea for the caller. Case 1 keeps the caller's
    ''' escArea. Types 4 and 6 have no case and return 0.
    ''' </summary>
    Private Function CalcDowncomerWidth(ByRef myDcm As Downcomer, ByRef escArea As Double, Optional ByVal isEstimation As Boolean = False) As Double

        'iterates the bottom width of the downcomer to match its escape area

        Dim ScaleX, PrecP, CHdI, CHdS, targetRatio As Double
        Dim ierror As Short = 1
        ScaleX = 0.05
        PrecP = 0.00001
        Dim IterateCount As Short
        Dim result, width, area As Double
        Dim maxWidth As Double = myDcm.TopWdtM
        Dim minWidth As Double = 0.001
        width = maxWidth * 0.7
        Dim halfRest As Double

        For IterateCount = 1 To 50
            Select Case myDcm.intType
                Case 1
                    area = _trayFunc.SgmAreaCalc(TwrDiaM, width, WallDistanceActM)
                Case 2
                    halfRest = 0.5 * (TwrDiaM - width)
                    If isClampingBarStraight Then
                        ' For a straight clamping bar, the strip lost by narrowing is removed:
                        ' width difference times the chord less two hole offsets, converted from
                        ' mm.
                        area = myDcm.TopNetAreaM2 - (myDcm.TopWdtM - width) * (myDcm.TopChordLgtM - 2.0 * HoleOffsetMM / 1000.0)
                    Else
                        area = TwrAreaM2 - 2.0 * _trayFunc.SgmAreaCalc(TwrDiaM, halfRest, WallDistanceActM)
                    End If
                    ' SFTrays3T starts its search at 0.15 on the first pass.
                    If CenterDowncomer.isSFTrays3T And IterateCount = 1 Then
                        width = 0.15
                    End If
                    CenterDowncomer.BtmWdtFtSet = width / _unitConverter.MtoFtCFac
                    SizeDowncomerArea(CenterDowncomer, 0)
                    ' The centre downcomer discharges to both sides, so the target is twice its
                    ' escape area.
                    escArea = myDcm.EscAreaM2 * 2.0
                    If Not isClampingBarStraight Then
                        area = TwrAreaM2 - 2.0 * _trayFunc.SgmAreaCalc(TwrDiaM, halfRest, WallDistanceActM)
                    End If
                Case 3
                    myDcm.SFrReceiveWdtM = width
                    If ThirdDowncomer.isSFTrays3T Then
                        If IterateCount = 1 Then
                            width = 0.15
                        End If
                        halfRest = ThirdDowncomer.TopCtoWDistM + width / 2.0
                        ' A strip of given width is the difference of two wall segments, measured
                        ' at halfRest and at halfRest - width.
                        area = _trayFunc.SgmAreaCalc(TwrDiaM, halfRest, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, halfRest - width, WallDistanceActM)
                    Else
                        If _panelCount < 5 Then
                            CalculatePanelAreas()
                            escArea = ThirdPanel2.GrossActiveAreaM2
                            area = FirstPanel2.GrossActiveAreaM2
                        Else
                            CalculatePanelAreas()
                            escArea = FifthPanel2.GrossActiveAreaM2
                            area = SecondPanel2.GrossActiveAreaM2
                        End If
                        ThirdDowncomer.BtmWdtFtSet = width / _unitConverter.MtoFtCFac
                        FourthDowncomer.BtmWdtFtSet = width / _unitConverter.MtoFtCFac
                        SizeDowncomerArea(ThirdDowncomer, 0)
                        SizeDowncomerArea(FourthDowncomer, 0)
                        escArea = DcmOffCenterToS.EscAreaM2 + DcmOffCenterToC.EscAreaM2
                        halfRest = ThirdDowncomer.TopCtoWDistM + width / 2.0
                        area = _trayFunc.SgmAreaCalc(TwrDiaM, halfRest, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, halfRest - width, WallDistanceActM)
                    End If
                Case 5
                    myDcm.SFrReceiveWdtM = width
                    If FourthDowncomer.isSFTrays3T Then
                        If IterateCount = 1 Then
                            width = 0.15
                        End If
                        halfRest = ThirdDowncomer2.TopCtoWDistM + width / 2.0
                        area = _trayFunc.SgmAreaCalc(TwrDiaM, halfRest, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, halfRest - width, WallDistanceActM)
                    Else
                        CalculatePanelAreas()
                        escArea = FourthPanel2.GrossActiveAreaM2
                        area = FirstPanel2.GrossActiveAreaM2
                        ThirdDowncomer2.BtmWdtM = width
                        DcmSix.BtmWdtM = width
                        SizeDowncomerArea(ThirdDowncomer2, 0)
                        SizeDowncomerArea(DcmSix, 0)
                        escArea = DcmOffSideToS.EscAreaM2 + DcmOffSideToC.EscAreaM2
                        halfRest = ThirdDowncomer2.TopCtoWDistM + width / 2.0
                        area = _trayFunc.SgmAreaCalc(TwrDiaM, halfRest, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, halfRest - width, WallDistanceActM)
                    End If
            End Select
            ' A zero or negative escape area is raised to 0.001 so the ratio below stays finite.
            If escArea <= 0.0 Then
                escArea = 0.001
            End If
            ' The residual is zero when area equals escArea; an area of 0.3 against 0.4 gives
            ' 0.25.
            targetRatio = 1.0 - area / escArea
            If _trayFunc.Iterate(width, targetRatio, ScaleX, PrecP, minWidth, maxWidth, ierror, CHdI, CHdS) > 0 Then
                Exit For
            End If
        Next IterateCount

        Select Case myDcm.intType
            Case 1
                result = width
            Case 2
                ' The width is rounded to 0.01, bumped 0.01 if the net bottom area still falls
                ' short, then rounded up: 0.4237 becomes 0.42, a shortfall makes it 0.43, and the
                ' result is 0.43.
                width = Fix(width * 100.0 + 0.5) * 0.01
                CenterDowncomer.BtmWdtFtSet = width / _unitConverter.MtoFtCFac
                SizeDowncomerArea(CenterDowncomer, 0)
                If CenterDowncomer.BtmNetAreaM2 < myDcm.EscAreaM2 * 2.0 Then
                    width += 0.01
                End If
                result = Fix(width * 100.0 + 0.9) * 0.01
            Case 3
                width = Fix(width * 100.0 + 0.5) * 0.01
                ThirdDowncomer.BtmWdtFtSet = width / _unitConverter.MtoFtCFac
                FourthDowncomer.BtmWdtFtSet = width / _unitConverter.MtoFtCFac
                SizeDowncomerArea(ThirdDowncomer, 0)
                SizeDowncomerArea(FourthDowncomer, 0)
                If ThirdDowncomer.BtmNetAreaM2 < DcmOffCenterToS.EscAreaM2 + DcmOffCenterToC.EscAreaM2 Then
                    width += 0.01
                End If
                result = Fix(width * 100.0 + 0.9) * 0.01
            Case 5
                width = Fix(width * 100.0 + 0.5) * 0.01
                ThirdDowncomer2.BtmWdtM = width
                DcmSix.BtmWdtM = width
                SizeDowncomerArea(ThirdDowncomer2, 0)
                SizeDowncomerArea(DcmSix, 0)
                If ThirdDowncomer2.BtmNetAreaM2 < DcmOffSideToS.EscAreaM2 + DcmOffSideToC.EscAreaM2 Then
                    width += 0.01
                End If
                result = Fix(width * 100.0 + 0.9) * 0.01
        End Select

        Return result

    End Function

    ''' <summary>
    ''' The off-centre downcomer widths are cleared unless a design is set, then sized by tray type,
    ''' and FourthDowncomer is made to mirror ThirdDowncomer.
    ''' </summary>
    Private Sub SetDowncomerWidths()

        'sets the bottom and receiving widths of the off center downcomers

        Dim escArea, width As Double

        With ThirdDowncomer
            If Not isDesignSet Then
                .BtmWdtFtSet = 0.0
                .SFrReceiveWdtM = 0.0
            End If

            If isSFrType3or4Trays Then
                ' Widths are computed only when neither the bottom width nor the kickback is
                ' flagged. The receive width is capped at the top width.
                If Not .isBtmWdtF And Not .isKickBackF Then
                    width = CalcDowncomerWidth(DcmOffCenterToC, escArea, False)
                    If width > .TopWdtM Then
                        .SFrReceiveWdtM = .TopWdtM
                    Else
                        .SFrReceiveWdtM = width
                    End If
                    .BtmWdtFtSet = .SFrReceiveWdtM / _unitConverter.MtoFtCFac
                End If
            End If

            If .isSFTrays3T Then
                If Not .isBtmWdtF And Not .isKickBackF And Not isDesignSet Then
                    If .MinBtmAreaSFFt2 > 0.0 Then
                        ' The minimum bottom area is converted with M2toFt2CFac before the width
                        ' search.
                        escArea = .MinBtmAreaSFFt2 * _unitConverter.M2toFt2CFac
                        width = CalcDowncomerWidth(ThirdDowncomer, escArea, False)
                        .BtmWdtFtSet = width / _unitConverter.MtoFtCFac
                    ElseIf _isLimitedWidth Then
                        ' Without a minimum area, the bottom width falls back to 0.15 m when width
                        ' is limited, or 0.5 given directly in feet.
                        .BtmWdtFtSet = 0.15 / _unitConverter.MtoFtCFac
                    Else
                        .BtmWdtFtSet = 0.5
                    End If
                End If
                ' Tray type 3T always gets a receive width of 0.026 plus two tray thicknesses,
                ' overriding any value set above.
                .SFrReceiveWdtM = 0.026 + 2.0 * TrayThkM
            End If

            ' The partner copies the resulting BtmWdtFt, not the set value, so both sides stay
            ' equal.
            FourthDowncomer.BtmWdtFtSet = .BtmWdtFt
            FourthDowncomer.SFrReceiveWdtM = .SFrReceiveWdtM
        End With

    End Sub

End Class
End Namespace
