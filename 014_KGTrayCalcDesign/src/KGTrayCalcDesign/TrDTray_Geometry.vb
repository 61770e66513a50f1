' Validates and rebuilds the tray geometry of a TrDTray before its hydraulic design is
' recalculated. Valve type number 21 skips the geometry and sends the loads straight to the design
' or hydraulics routines. Every other type resets the panels and downcomers in use, then checks
' the tower diameter, downcomer widths, weir lengths and the user-fixed flow ratio flags, and
' derives the gap length and bubble promoter type. The order is fixed: loads are refreshed first,
' CalcDowncomers must succeed before CalculatePanelAreas, and PropagateDesignChange runs last. A
' failed check stores a message from TrayCalcResources, clears _isCalcValid and stops, raising
' DesignUpdate only when intCalcCode is 1.
Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Entry point for geometry recalculation. intCalcCode 1 makes validation failures raise
    ''' DesignUpdate, and intCalcCode 2 selects the direct design call on the valve type 21 path.
    ''' isEstimation and isPicketing are passed through to the design routines, except on the
    ''' dualflow path, which passes False for both.
    ''' </summary>
    Public Sub TrayGeomCalc(ByVal intCalcCode As Short, Optional ByVal isEstimation As Boolean = False, Optional ByVal isPicketing As Boolean = False)
        'The principle is that the tray diameters are set to the panels;
        'so since, the didcj sidewidth is also set here. If there is something 
        'wrong with dimensions, no need to continue calculations; i.e. 
        'adjust topwdts/kickbacks according to the TD and then set TD.
        Call UpdateZoneLoads()
        ' Valve type number 21 takes no panel or downcomer geometry steps; it only checks the two
        ' need flags and hands the loads to the design or hydraulics code.
        If intValveTypeNum = 21 Then
            ' Both flags must be set to continue; if either is False nothing is computed and
            ' _isCalcValid keeps its previous value.
            If Not isGeomNeed Or Not isCalculationNeed Then Exit Sub
            _isCalcValid = True
            If _applySieveJetFactor Then
                Dim i As Short
                ' Loads are addressed by index 0 to 4, and each present one gets its own design
                ' run with both trailing factors at 1. Up to five runs can happen before the
                ' single event below.
                For i = 0 To 4
                    If LoadByNumber(i).isLoadPresent Then
                        CalculateTrayDesign(LoadByNumber(i), intCalcCode, isEstimation, 1, 1)
                    End If
                Next

                ' On this path the event is raised whatever intCalcCode is.
                RaiseEvent DesignUpdate()
            Else
                ' With calc code 2 only the design load is computed; any other code delegates to
                ' RunHydraulicsCalc with the same code.
                If intCalcCode = 2 Then
                    CalculateTrayDesign(DesignLoad, intCalcCode, isEstimation, 1, 1)
                Else
                    Call RunHydraulicsCalc(intCalcCode)
                End If
            End If
        Else

            ' For valve type number 43, unit information on every panel is deleted before the
            ' resets below.
            If intValveTypeNum = 43 Then
                Call DeleteUnitsInfoOnAllPanels()
            End If

            ' Resets follow panel count thresholds. One panel resets only the first panel and
            ' downcomer; more than one adds the second panel and centre downcomer; more than two
            ' adds the third panel and the third and fourth downcomers. More than three adds the
            ' fourth panel, and more than four adds the fifth and sixth panels plus
            ' ThirdDowncomer2 and DcmSix. These resets happen even when the geometry step is then
            ' skipped.
            Call ResetDowncomer(FirstDowncomer)
            Call ResetPanel(FirstPanel2)
            If _panelCount > 1 Then
                Call ResetPanel(SecondPanel2)
                Call ResetDowncomer(CenterDowncomer)
            End If
            If _panelCount > 2 Then
                Call ResetPanel(ThirdPanel2)
                Call ResetDowncomer(ThirdDowncomer)
                Call ResetDowncomer(FourthDowncomer)
            End If
            If _panelCount > 3 Then
                Call ResetPanel(FourthPanel2)
            End If
            If _panelCount > 4 Then
                Call ResetPanel(FifthPanel2)
                Call ResetPanel(SixthPanel2)
                Call ResetDowncomer(ThirdDowncomer2)
                Call ResetDowncomer(DcmSix)
            End If


            ' _isCalcValid is set True only when the geometry work will actually run.
            If Not isGeomNeed Then Exit Sub
            _isCalcValid = True

            ' Ring, envelope and manhole values are pushed from their metre properties through the
            ' setters before any width comparison uses EnvelopeWdtM.
            Call SetRingWidth(RingWdtM)
            Call SetEnvelopeWidth(EnvelopeWdtM)
            Call SetManholeDiameter(ManholeDiaM)

            ' A zero tower diameter stops everything, since every area, arc and kickback below is
            ' derived from it.
            If TwrDiaM = 0 Then
                _errorMessage = TrayCalcResources.StringTable.ReadString(223)
                _isCalcValid = False
                If intCalcCode = 1 Then
                    RaiseEvent DesignUpdate()
                End If
                Exit Sub
            End If

            ' A dualflow tray is handled as one panel spanning the whole tower. Both areas equal
            ' the tower area, the active area ratio is 1 and the flow path length equals the tower
            ' diameter. _panelCount is forced to 1, and the downcomer checks below are never
            ' reached.
            If isDualflowTray Then

                FirstPanel2.SetGrossActiveAreaM2 = TwrAreaM2
                FirstPanel2.SetFreeAreaM2 = TwrAreaM2
                FirstPanel2.rtActiveArea = 1
                FirstPanel2.FlowPathLgtM = TwrDiaM
                _panelCount = 1
                ' Propagation starts at index 0 with estimation and picketing both False, whatever
                ' the caller passed.
                Call PropagateDesignChange(0, intCalcCode, False, False)

            Else

                ' For baffle trays, the top width and kickback of the relevant downcomer add up to
                ' the tower diameter, and whichever one carries its fixed flag drives the other.
                ' Panel counts other than 1 and 2 are left as entered.
                If isBaffleTray Then
                    Select Case _panelCount
                        Case 1
                            ' Single panel example: a 60 in tower diameter with a fixed top width
                            ' of 20 in gives a 40 in kickback. If both flags are set, the second
                            ' assignment recomputes the same top width, so the pair stays
                            ' consistent.
                            If FirstDowncomer.isTopWdtF Then
                                FirstDowncomer.KickBackIn = TwrDiaIn - FirstDowncomer.TopWdtIn
                            End If
                            If FirstDowncomer.isKickBackF Then
                                FirstDowncomer.TopWdtIn = TwrDiaIn - FirstDowncomer.KickBackIn
                            End If
                        Case 2
                            ' Two panels: a fixed centre top width sets the side downcomer
                            ' kickback to half the remaining diameter. A 60 in diameter with a 20
                            ' in centre top width gives a 20 in side kickback.
                            If CenterDowncomer.isTopWdtF Then
                                FirstDowncomer.KickBackIn = (TwrDiaIn - CenterDowncomer.TopWdtIn) / 2
                            End If
                            If CenterDowncomer.isKickBackF Then
                                FirstDowncomer.TopWdtIn = (TwrDiaIn - CenterDowncomer.KickBackIn) / 2
                            End If

                            ' A fixed side top width counts twice against the diameter: 60 in with
                            ' 15 in gives a centre kickback of 30 in. These lines run after the
                            ' centre-driven updates above, so they read any side values just
                            ' written there.
                            If FirstDowncomer.isTopWdtF Then
                                CenterDowncomer.KickBackIn = TwrDiaIn - FirstDowncomer.TopWdtIn * 2
                            End If
                            If FirstDowncomer.isKickBackF Then
                                CenterDowncomer.TopWdtIn = TwrDiaIn - FirstDowncomer.KickBackIn * 2
                            End If
                    End Select


                End If

                'Check validity of widths
                If FirstDowncomer.TopWdt = 0 Then
                    ' Each check below follows one pattern: load a message from the string table,
                    ' mark the calculation invalid, raise DesignUpdate only when intCalcCode is 1,
                    ' and leave. This first check catches a zero top width on the first downcomer.
                    _errorMessage = TrayCalcResources.StringTable.ReadString(1210)
                    _isCalcValid = False
                    If intCalcCode = 1 Then
                        RaiseEvent DesignUpdate()
                    End If
                    Exit Sub
                End If

                ' The top width must strictly exceed the envelope width. The gap length further
                ' down subtracts the envelope width from this top width, so this keeps that
                ' difference positive whenever the top width is used.
                If FirstDowncomer.TopWdtM <= EnvelopeWdtM Then
                    _errorMessage = TrayCalcResources.StringTable.ReadString(1267)
                    _isCalcValid = False
                    If intCalcCode = 1 Then
                        RaiseEvent DesignUpdate()
                    End If
                    Exit Sub
                End If

                ' Bottom width must be positive only for non-baffle trays; baffle trays pass this
                ' check with any bottom width.
                If FirstDowncomer.BtmWdtM <= 0.0# And (Not isBaffleTray) Then
                    _errorMessage = TrayCalcResources.StringTable.ReadString(1324)
                    _isCalcValid = False
                    If intCalcCode = 1 Then
                        RaiseEvent DesignUpdate()
                    End If
                    Exit Sub
                End If

                If FirstDowncomer.TopWeirLgt = 0 Then
                    _errorMessage = TrayCalcResources.StringTable.ReadString(1379)
                    _isCalcValid = False
                    If intCalcCode = 1 Then
                        RaiseEvent DesignUpdate()
                    End If
                    Exit Sub
                End If

                ' The centre downcomer is checked only when isCenterDcm reports one, using the
                ' same three tests as the first downcomer.
                If isCenterDcm() Then
                    If CenterDowncomer.TopWdt = 0 Then
                        _errorMessage = TrayCalcResources.StringTable.ReadString(1436)
                        _isCalcValid = False
                        If intCalcCode = 1 Then
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub
                    End If
                    If CenterDowncomer.BtmWdtM <= 0.0# And (Not isBaffleTray) Then
                        _errorMessage = TrayCalcResources.StringTable.ReadString(1497)
                        _isCalcValid = False
                        If intCalcCode = 1 Then
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub
                    End If
                    If CenterDowncomer.TopWeirLgt = 0 Then
                        _errorMessage = TrayCalcResources.StringTable.ReadString(1556)
                        _isCalcValid = False
                        If intCalcCode = 1 Then
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub
                    End If
                End If

                ' With more than two panels, the third downcomer's widths are checked. The
                ' user-fixed liquid and vapour flow ratio flags are then reconciled by panel
                ' count, and counts other than 3, 4 and 6 match no Case.
                If _panelCount > 2 Then
                    If ThirdDowncomer.TopWdt = 0 Then
                        _errorMessage = TrayCalcResources.StringTable.ReadString(1617)
                        _isCalcValid = False
                        If intCalcCode = 1 Then
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub
                    End If
                    If ThirdDowncomer.BtmWdtM <= 0.0# And (Not isBaffleTray) Then
                        _errorMessage = TrayCalcResources.StringTable.ReadString(1686)
                        _isCalcValid = False
                        If intCalcCode = 1 Then
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub
                    End If

                    'Changing Design depends on User
                    Select Case _panelCount

                        Case 3
                            ' Nothing is adjusted unless at least one of these flags is set. When
                            ' all three panels have a fixed liquid ratio, the third panel's liquid
                            ' ratio is set to 0.
                            If (FirstPanel.isrtLiqFlowF Or SecondPanel.isrtLiqFlowF Or ThirdPanel.isrtLiqFlowF Or FirstPanel.isrtVapFlowF Or SecondPanel.isrtVapFlowF Or ThirdPanel.isrtVapFlowF) Then
                                Dim i As Short = 0
                                If FirstPanel.isrtLiqFlowF Then
                                    i = i + 1
                                End If
                                If SecondPanel.isrtLiqFlowF Then
                                    i = i + 1
                                End If
                                If ThirdPanel.isrtLiqFlowF Then
                                    i = i + 1
                                End If
                                If i > 2 Then
                                    ThirdPanel.rtLiqFlow = 0
                                End If

                                ' With a vapour tunnel, at least one liquid ratio and at least two
                                ' vapour ratios must be fixed, and three fixed vapour ratios zero
                                ' the third panel's. Example: only the first panel's vapour flag
                                ' set gives a count of 1 and the error.
                                If isVapTunnel Then
                                    If FirstPanel.isrtLiqFlowF = False And SecondPanel.isrtLiqFlowF = False And ThirdPanel.isrtLiqFlowF = False Then
                                        _errorMessage = TrayCalcResources.StringTable.ReadString(1753)
                                        _isCalcValid = False
                                        If intCalcCode = 1 Then
                                            RaiseEvent DesignUpdate()
                                        End If
                                        Exit Sub
                                    End If
                                    i = 0
                                    If FirstPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If SecondPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If ThirdPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If i < 2 Then
                                        _errorMessage = TrayCalcResources.StringTable.ReadString(1822)
                                        _isCalcValid = False
                                        If intCalcCode = 1 Then
                                            RaiseEvent DesignUpdate()
                                        End If
                                        Exit Sub
                                    End If

                                    If i > 2 Then
                                        ThirdPanel.rtVapFlow = 0
                                    End If
                                Else
                                    'dualflow
                                    Dim j As Short = 0
                                    ' Without a vapour tunnel no error is possible here; only
                                    ' three fixed vapour ratios are acted on, by zeroing the third
                                    ' panel's.
                                    If FirstPanel.isrtVapFlowF Then
                                        j = j + 1
                                    End If
                                    If SecondPanel.isrtVapFlowF Then
                                        j = j + 1
                                    End If
                                    If ThirdPanel.isrtVapFlowF Then
                                        j = j + 1
                                    End If
                                    If j > 2 Then
                                        ThirdPanel.rtVapFlow = 0
                                    End If
                                End If

                            End If

                        Case 4

                            ' With four panels, only the first two panels' liquid flags are
                            ' counted, and the third panel's liquid flag does not enter this
                            ' block's condition. When both the first and second are fixed, the
                            ' second panel's liquid ratio is zeroed.
                            If (FirstPanel.isrtLiqFlowF Or SecondPanel.isrtLiqFlowF Or FirstPanel.isrtVapFlowF Or SecondPanel.isrtVapFlowF Or ThirdPanel.isrtVapFlowF Or FourthPanel.isrtVapFlowF) Then
                                Dim i As Short = 0
                                If FirstPanel.isrtLiqFlowF Then
                                    i = i + 1
                                End If
                                If SecondPanel.isrtLiqFlowF Then
                                    i = i + 1
                                End If
                                If i = 2 Then
                                    SecondPanel.rtLiqFlow = 0
                                End If

                                If isVapTunnel Then
                                    ' With a vapour tunnel, at least one of the first two panels
                                    ' must have a fixed liquid ratio.
                                    If FirstPanel.isrtLiqFlowF = False And SecondPanel.isrtLiqFlowF = False Then
                                        _errorMessage = TrayCalcResources.StringTable.ReadString(1753)
                                        _isCalcValid = False
                                        If intCalcCode = 1 Then
                                            RaiseEvent DesignUpdate()
                                        End If
                                        Exit Sub
                                    End If
                                    ' Vapour flags are counted in two pairs, first with second and
                                    ' third with fourth. Each pair needs at least one flag, and a
                                    ' pair with both set has its later panel's ratio zeroed.
                                    i = 0
                                    If FirstPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If SecondPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If i = 0 Then
                                        _errorMessage = TrayCalcResources.StringTable.ReadString(1822)
                                        _isCalcValid = False
                                        If intCalcCode = 1 Then
                                            RaiseEvent DesignUpdate()
                                        End If
                                        Exit Sub
                                    ElseIf i = 2 Then
                                        SecondPanel.rtVapFlow = 0
                                    End If

                                    i = 0
                                    If ThirdPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If FourthPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If i = 0 Then
                                        _errorMessage = TrayCalcResources.StringTable.ReadString(1822)
                                        _isCalcValid = False
                                        If intCalcCode = 1 Then
                                            RaiseEvent DesignUpdate()
                                        End If
                                        Exit Sub
                                    ElseIf i = 2 Then
                                        FourthPanel.rtVapFlow = 0
                                    End If
                                Else
                                    ' Without a vapour tunnel, the first two panels must carry at
                                    ' least one fixed ratio of either kind. If both their vapour
                                    ' ratios are fixed, the second panel's is zeroed; the third
                                    ' and fourth panels are not checked.
                                    If FirstPanel.isrtLiqFlowF = False And SecondPanel.isrtLiqFlowF = False Then
                                        If FirstPanel.isrtVapFlowF = False And SecondPanel.isrtVapFlowF = False Then
                                            _errorMessage = TrayCalcResources.StringTable.ReadString(1889)
                                            _isCalcValid = False
                                            If intCalcCode = 1 Then
                                                RaiseEvent DesignUpdate()
                                            End If
                                            Exit Sub
                                        End If
                                    End If

                                    i = 0
                                    If FirstPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If SecondPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If i = 2 Then
                                        SecondPanel.rtVapFlow = 0
                                    End If

                                End If

                            End If

                        Case 6
                            If (FirstPanel.isrtLiqFlowF Or SecondPanel.isrtLiqFlowF Or ThirdPanel.isrtLiqFlowF Or FirstPanel.isrtVapFlowF Or SecondPanel.isrtVapFlowF Or ThirdPanel.isrtVapFlowF Or FourthPanel.isrtVapFlowF Or FifthPanel.isrtVapFlowF Or SixthPanel.isrtVapFlowF) Then

                                If isVapTunnel Then
                                    ' With six panels and a vapour tunnel, the liquid flags on the
                                    ' first three panels must count at least 2, and all three set
                                    ' zeroes the third panel's liquid ratio.
                                    Dim i As Short = 0
                                    If FirstPanel.isrtLiqFlowF Then
                                        i = i + 1
                                    End If
                                    If SecondPanel.isrtLiqFlowF Then
                                        i = i + 1
                                    End If
                                    If ThirdPanel.isrtLiqFlowF Then
                                        i = i + 1
                                    End If
                                    If i < 2 Then
                                        _errorMessage = TrayCalcResources.StringTable.ReadString(1753)
                                        _isCalcValid = False
                                        If intCalcCode = 1 Then
                                            RaiseEvent DesignUpdate()
                                        End If
                                        Exit Sub
                                    ElseIf i = 3 Then
                                        ThirdPanel.rtLiqFlow = 0
                                    End If

                                    ' Vapour flags on the first three panels must count at least
                                    ' 2, with no zeroing at 3. The fourth to sixth panels also
                                    ' need at least 2, and all three fixed zeroes the sixth
                                    ' panel's vapour ratio.
                                    i = 0
                                    If FirstPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If SecondPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If ThirdPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If i < 2 Then
                                        _errorMessage = TrayCalcResources.StringTable.ReadString(1822)
                                        _isCalcValid = False
                                        If intCalcCode = 1 Then
                                            RaiseEvent DesignUpdate()
                                        End If
                                        Exit Sub
                                    End If

                                    i = 0
                                    If FourthPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If FifthPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If SixthPanel.isrtVapFlowF Then
                                        i = i + 1
                                    End If
                                    If i < 2 Then
                                        _errorMessage = TrayCalcResources.StringTable.ReadString(1822)
                                        _isCalcValid = False
                                        If intCalcCode = 1 Then
                                            RaiseEvent DesignUpdate()
                                        End If
                                        Exit Sub
                                    ElseIf i = 3 Then
                                        SixthPanel.rtVapFlow = 0
                                    End If
                                Else
                                    'Dualflow


                                    Dim i As Short = 0
                                    ' Without a vapour tunnel, three fixed liquid ratios zero the
                                    ' third panel's.
                                    If FirstPanel.isrtLiqFlowF Then
                                        i = i + 1
                                    End If
                                    If SecondPanel.isrtLiqFlowF Then
                                        i = i + 1
                                    End If
                                    If ThirdPanel.isrtLiqFlowF Then
                                        i = i + 1
                                    End If
                                    If i = 3 Then
                                        ThirdPanel.rtLiqFlow = 0
                                    End If

                                    ' If no liquid ratio is fixed, the same counter is reused for
                                    ' the vapour flags on the first three panels, which need at
                                    ' least 2; all three zero the third panel's vapour ratio. With
                                    ' exactly one fixed liquid ratio, the else branch reports the
                                    ' error, while two or three pass.
                                    If i = 0 Then
                                        If FirstPanel.isrtVapFlowF Then
                                            i = i + 1
                                        End If
                                        If SecondPanel.isrtVapFlowF Then
                                            i = i + 1
                                        End If
                                        If ThirdPanel.isrtVapFlowF Then
                                            i = i + 1
                                        End If
                                        If i < 2 Then
                                            _errorMessage = TrayCalcResources.StringTable.ReadString(1952)
                                            _isCalcValid = False
                                            If intCalcCode = 1 Then
                                                RaiseEvent DesignUpdate()
                                            End If
                                            Exit Sub
                                        End If
                                        If i = 3 Then
                                            ThirdPanel.rtVapFlow = 0
                                        End If
                                    Else
                                        If i < 2 Then
                                            _errorMessage = TrayCalcResources.StringTable.ReadString(1952)
                                            _isCalcValid = False
                                            If intCalcCode = 1 Then
                                                RaiseEvent DesignUpdate()
                                            End If
                                            Exit Sub
                                        End If


                                    End If

                                End If
                            End If

                    End Select

                End If

                ' More than four panels adds the ThirdDowncomer2 width checks; DcmSix is reset
                ' earlier but is not checked here.
                If _panelCount > 4 Then

                    If ThirdDowncomer2.TopWdt = 0 Then
                        _errorMessage = TrayCalcResources.StringTable.ReadString(2027)
                        _isCalcValid = False
                        If intCalcCode = 1 Then
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub
                    End If
                    If ThirdDowncomer2.BtmWdtM <= 0.0# And (Not isBaffleTray) Then
                        _errorMessage = TrayCalcResources.StringTable.ReadString(2092)
                        _isCalcValid = False
                        If intCalcCode = 1 Then
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub
                    End If
                End If

                ' Convergence state is saved and cleared while downcomers and panel areas are
                ' recomputed, then restored just before propagation. An early exit between these
                ' points leaves _hasConverged False.
                Dim wasConverged As Boolean = _hasConverged
                _hasConverged = False

                ' Gap length is an arc on the envelope diameter at a chord offset of downcomer
                ' width minus envelope width. Trays flagged isSFTraysWithMF use the bottom width,
                ' and all others use the top width.
                If FirstDowncomer.isSFTraysWithMF Then
                    FirstDowncomer.SetGapLgtM = _trayFunc.ArcLgtCalc(EnvelopeDiaM, FirstDowncomer.BtmWdtM - EnvelopeWdtM, WallDistanceActM)
                Else
                    FirstDowncomer.SetGapLgtM = _trayFunc.ArcLgtCalc(EnvelopeDiaM, FirstDowncomer.TopWdtM - EnvelopeWdtM, WallDistanceActM)
                End If
                ' set Bubble PromotersType
                If (isSFrType3or4Trays Or DcmSide.isSFTrays3T Or DcmSide.isSFTraysWithMF) AndAlso (_isBubbleSetLocked = False) Then
                    ' With isDesignSet, a flexipro tray whose flexipro set flag is on gets 2, a
                    ' no-valve tray gets 0, and anything else gets 1.
                    If isDesignSet = True Then
                        If (_isFlexiproBubbleSet = True And isFlexiproTray = True) Then
                            intBubblePromotersTypeSet = 2

                        ElseIf (_isNoValveTray = True) Then
                            intBubblePromotersTypeSet = 0

                        Else
                            intBubblePromotersTypeSet = 1

                        End If
                    End If
                    ' This runs after the block above, so the two side downcomer kinds always end
                    ' at 0 whatever isDesignSet chose. For example, a flexipro tray with
                    ' DcmSide.isSFTrays3T still ends at 0.
                    If DcmSide.isSFTrays3T = True Or DcmSide.isSFTraysWithMF Then
                        intBubblePromotersTypeSet = 0
                    End If
                End If


                ' CalcDowncomers reports failure through _isCalcValid rather than a return value,
                ' which is why the flag is tested right after it.
                Call CalcDowncomers()

                If _isCalcValid = False Then
                    If intCalcCode = 1 Then
                        RaiseEvent DesignUpdate()
                    End If
                    Exit Sub
                Else

                    'Recalculate(Panels)
                    Call CalculatePanelAreas()
                    ' CalculatePanelAreas runs only on downcomers that passed and signals failure
                    ' the same way; DesignUpdate is again raised only for calc code 1.
                    If _isCalcValid = False Then
                        If intCalcCode = 1 Then
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub

                    End If

                    'Calculate the Whole Thing
                    _hasConverged = wasConverged
                    ' Propagation starts at index 0 and receives the caller's estimation and
                    ' picketing flags.
                    Call PropagateDesignChange(0, intCalcCode, isEstimation, isPicketing)

                End If
            End If
        End If
    End Sub


End Class
End Namespace
