' Re-derives every panel's design after a single tray-level input changes; intChgIndex identifies
' which input changed. If the calculation is not valid it runs TrayGeomCalc instead. Otherwise it
' pushes tray values into each active panel and splits tray totals (UnitsFP, Units) across panels
' by panel count and by which panels hold their own values. Where panel inputs already fix a
' result, it clears that result's HasCoverage flag. It then sizes and applies design panel by
' panel, checks unit density and pitch limits, equalizes fixed-valve net rise, and ends with
' RunDesignUpdate.
Imports System.Math
Imports KGTrayObjects.ObdeFenConstants
Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "   Updates"

    ''' <summary>Design update called from User controls or from within TrDTray
    ''' </summary>
    Private Sub PropagateDesignChange(ByVal intChgIndex As Int16, _
            ByVal intUpdatingIndex As Int16, _
            Optional ByVal blnPnlAFr3or4Designs As Boolean = False, _
            Optional ByVal blnFixedValveUFR As Boolean = False)
        ' Sv1 to Sv6 snapshot the six panels' ispctOpenAreaF flags on the Flexipro path when the
        ' tray-level ispctOpenAreaF is False. They are written back under that same condition at
        ' the exits below, and stay False on every other path.
        Dim Sv1 As Boolean = False
        Dim Sv2 As Boolean = False
        Dim Sv3 As Boolean = False
        Dim Sv4 As Boolean = False
        Dim Sv5 As Boolean = False
        Dim Sv6 As Boolean = False

        ' The method does nothing unless geometry is needed and a design is in progress; both
        ' guards return before any state is touched.
        If Not isGeomNeed Then Exit Sub
        If Not isDsnInProgress Then Exit Sub
        ' isDsnUpdateComplete is set before any work, so each "If Not isDsnUpdateComplete" test
        ' below detects only a change made by the sizing and design calls in this pass.
        isDsnUpdateComplete = True 'In case an exit occurs before end of sub
        If Not isGeomNeed Then Exit Sub
        ' Cleared on every pass so a pitch-limit result from an earlier update does not carry into
        ' this one.
        _pitchLimitHit = False

        ' Zone loads are refreshed first so that whichever branch follows, full geometry or
        ' per-panel update, runs on current loads.
        UpdateZoneLoads()
        If Not _isCalcValid Then
            ' Without a valid calculation, the whole panel reconciliation is skipped and full tray
            ' geometry is recomputed for intUpdatingIndex; nothing after this call runs in that
            ' case.
            Call TrayGeomCalc(intUpdatingIndex, False, False)
        Else
            'Update panels
            ApplyToPanel(FirstPanel2)
            ' _panelCount selects the live panel objects: counts 1 to 4 enable the first four in
            ' turn, and any count above 4 enables the fifth and sixth together. The splits below
            ' handle counts 1, 2, 3, 4 and 6.
            If _panelCount > 1 Then ApplyToPanel(SecondPanel2)
            If _panelCount > 2 Then ApplyToPanel(ThirdPanel2)
            If _panelCount > 3 Then ApplyToPanel(FourthPanel2)
            If _panelCount > 4 Then
                ApplyToPanel(FifthPanel2)
                ApplyToPanel(SixthPanel2)
            End If
            ' Only the pitch-limit check near the end sets this flag, so it is cleared before each
            ' pass.
            blnPnlAPitchMinMaxUFR = False

            'Check input data
            If isFlexiproTray Then
                ' On a Flexipro tray, the tray-level UnitsFP is distributed over the panels when
                ' isUnitsFPF is set. Panel counts other than 1, 2, 3, 4 and 6 leave the split
                ' untouched.
                If isUnitsFPF Then
                    Select Case _panelCount
                        Case 1

                            ' With one panel, a units edit (intChgIndex 1) releases the panel's
                            ' own value. Any other change drops the tray's coverage instead.
                            ' Either way the panel then receives the tray's UnitsFP.
                            If FirstPanel2.isUnitsFPF Then
                                If intChgIndex = 1 Then
                                    FirstPanel2.isUnitsFPF = False
                                Else
                                    _densityStateA.HasCoverage = False
                                End If
                            End If
                            FirstPanel2.SetUnitsFP = UnitsFP

                        Case 2
                            'Panel A
                            If AllPanelsHaveFlexiFlags() And Not _applySieveJetFactor Then
                                _densityStateA.HasCoverage = False
                            ElseIf FirstPanel2.isUnitsFPF And Not _applySieveJetFactor Then
                                If SecondPanel2.isUnitsFPF Then
                                    _densityStateA.HasCoverage = False
                                Else
                                    ' Second takes whatever First leaves of the tray coverage.
                                    ' With coverage 40 and First 25, Second gets 15. If both are
                                    ' flagged, the tray coverage is released instead.
                                    SecondPanel2.SetUnitsFP = _densityStateA.CoverageValue - FirstPanel2.UnitsFP
                                End If
                            Else
                                ' Fix(x + 0.5) rounds half up for positive x. With UnitsFP 7,
                                ' Second gets Fix(4.0) = 4 and First 3; with 8, Second gets
                                ' Fix(4.5) = 4 and First 4. First takes the remainder, so the pair
                                ' sums to UnitsFP.
                                SecondPanel2.SetUnitsFP = Fix(UnitsFP * 0.5 + 0.5)
                                FirstPanel2.SetUnitsFP = UnitsFP - SecondPanel2.UnitsFP
                            End If

                        Case 3
                            'Panels A & B
                            If AllPanelsHaveFlexiFlags() And Not _applySieveJetFactor Then
                                _densityStateA.HasCoverage = False
                            ElseIf FirstPanel2.isUnitsFPF And Not _applySieveJetFactor Then
                                If SecondPanel2.isUnitsFPF Then
                                    If ThirdPanel2.isUnitsFPF Then
                                        _densityStateA.HasCoverage = False
                                    Else
                                        ThirdPanel2.SetUnitsFP = _densityStateA.CoverageValue - FirstPanel2.UnitsFP - SecondPanel2.UnitsFP
                                    End If
                                Else
                                    ' With First flagged and Second free, Third gets its
                                    ' active-area share of the coverage and Second the remainder.
                                    ' With coverage 100, ratio 0.3 and First 40, Third gets
                                    ' Fix(30.5) = 30 and Second 30.
                                    ThirdPanel2.SetUnitsFP = Fix(_densityStateA.CoverageValue * ThirdPanel2.rtActiveArea + 0.5)
                                    SecondPanel2.SetUnitsFP = _densityStateA.CoverageValue - FirstPanel2.UnitsFP - ThirdPanel2.UnitsFP
                                End If
                            Else
                                ' Second and Third get rounded active-area shares and First takes
                                ' the rest. With UnitsFP 50 and ratios 0.3 and 0.25, Second gets
                                ' Fix(15.5) = 15, Third Fix(13.0) = 13 and First 22, summing to
                                ' 50.
                                SecondPanel2.SetUnitsFP = Fix(UnitsFP * SecondPanel2.rtActiveArea + 0.5)
                                ThirdPanel2.SetUnitsFP = Fix(UnitsFP * ThirdPanel2.rtActiveArea + 0.5)
                                FirstPanel2.SetUnitsFP = UnitsFP - SecondPanel2.UnitsFP - ThirdPanel2.UnitsFP
                            End If

                        Case 4
                            'Panels A & D
                            If AllPanelsHaveFlexiFlags() And Not _applySieveJetFactor Then
                                _densityStateA.HasCoverage = False
                            Else
                                If FirstPanel2.isUnitsFPF And Not _applySieveJetFactor Then
                                    If SecondPanel2.isUnitsFPF Then
                                        _densityStateA.HasCoverage = False
                                    Else
                                        ' The coverage minus both copies of First is halved. With
                                        ' coverage 100 and First 30, Second gets (100 - 60) / 2 =
                                        ' 20, so 2 x 30 + 2 x 20 restores 100.
                                        SecondPanel2.SetUnitsFP = (_densityStateA.CoverageValue - 2 * FirstPanel2.UnitsFP) / 2
                                    End If
                                Else
                                    SecondPanel2.SetUnitsFP = Fix(UnitsFP * SecondPanel2.rtActiveArea + 0.5)
                                    ' With UnitsFP 100 and Second's ratio 0.2, Second gets
                                    ' Fix(20.5) = 20 and First (100 - 40) / 2 = 30.
                                    FirstPanel2.SetUnitsFP = (UnitsFP - 2 * SecondPanel2.UnitsFP) / 2
                                End If
                                'Panels C & D
                                If ThirdPanel2.isUnitsFPF And Not _applySieveJetFactor Then
                                    If FourthPanel2.isUnitsFPF Then
                                        _densityStateA.HasCoverage = False
                                    Else
                                        FourthPanel2.SetUnitsFP = (_densityStateA.CoverageValue - 2 * ThirdPanel2.UnitsFP) / 2
                                    End If
                                ElseIf blnFixedValveUFR Then
                                    ' For fixed valves, Third and Fourth split half the total in
                                    ' the same proportion as First to Second. With UnitsFP 100,
                                    ' First 30 and Second 20, the half is 50, Third gets 50 x 30 /
                                    ' 50 = 30 and Fourth 20.
                                    Dim dblTemp As Double = UnitsFP / 2
                                    ThirdPanel2.SetUnitsFP = dblTemp * FirstPanel2.UnitsFP / (FirstPanel2.UnitsFP + SecondPanel2.UnitsFP)
                                    FourthPanel2.SetUnitsFP = dblTemp - ThirdPanel2.UnitsFP
                                Else
                                    ' With no fixed-valve rule, Fourth gets its rounded
                                    ' active-area share and Third half of what remains after
                                    ' doubling Fourth.
                                    FourthPanel2.SetUnitsFP = Fix(UnitsFP * FourthPanel2.rtActiveArea + 0.5)
                                    ThirdPanel2.SetUnitsFP = (UnitsFP - 2 * FourthPanel2.UnitsFP) / 2
                                End If
                            End If

                        Case 6
                            ' The six-panel branch applies the same ideas to two triples but never
                            ' consults _applySieveJetFactor.
                            If AllPanelsHaveFlexiFlags() Then
                                _densityStateA.HasCoverage = False
                            Else
                                'Panels A, B & C
                                If FirstPanel2.isUnitsFPF Then
                                    If SecondPanel2.isUnitsFPF Then
                                        If ThirdPanel2.isUnitsFPF Then
                                            _densityStateA.HasCoverage = False
                                        Else
                                            ' With coverage 120, First 20 and Second 15, Third
                                            ' gets (120 - 40 - 30) / 2 = 25, and 2 x (20 + 15 +
                                            ' 25) = 120.
                                            ThirdPanel2.SetUnitsFP = (_densityStateA.CoverageValue - 2 * FirstPanel2.UnitsFP - 2 * SecondPanel2.UnitsFP) / 2
                                        End If
                                    End If
                                Else
                                    SecondPanel2.SetUnitsFP = Fix(UnitsFP * SecondPanel2.rtActiveArea + 0.5)
                                    ThirdPanel2.SetUnitsFP = Fix(UnitsFP * ThirdPanel2.rtActiveArea + 0.5)
                                    ' With UnitsFP 120 and ratios 0.15 and 0.2, Second gets
                                    ' Fix(18.5) = 18, Third Fix(24.5) = 24 and First (120 - 36 -
                                    ' 48) / 2 = 18.
                                    FirstPanel2.SetUnitsFP = (UnitsFP - 2 * SecondPanel2.UnitsFP - 2 * ThirdPanel2.UnitsFP) / 2
                                End If
                                'Panels D, E & F
                                If FourthPanel2.isUnitsFPF Then
                                    If FifthPanel2.isUnitsFPF Then
                                        If SixthPanel2.isUnitsFPF Then
                                            _densityStateA.HasCoverage = False
                                        Else
                                            SixthPanel2.SetUnitsFP = (_densityStateA.CoverageValue - 2 * FourthPanel2.UnitsFP - 2 * FifthPanel2.UnitsFP) / 2
                                        End If
                                    End If
                                ElseIf blnFixedValveUFR Then
                                    Dim dblTemp As Double = UnitsFP / 2
                                    ' The second triple mirrors the first triple's proportions
                                    ' within half the total. With UnitsFP 120 and First, Second,
                                    ' Third at 18, 18, 24, the half is 60, giving Fourth 18, Fifth
                                    ' 18 and Sixth 24.
                                    FourthPanel2.SetUnitsFP = dblTemp * FirstPanel2.UnitsFP / (FirstPanel2.UnitsFP + SecondPanel2.UnitsFP + ThirdPanel2.UnitsFP)
                                    FifthPanel2.SetUnitsFP = dblTemp * SecondPanel2.UnitsFP / (FirstPanel2.UnitsFP + SecondPanel2.UnitsFP + ThirdPanel2.UnitsFP)
                                    SixthPanel2.SetUnitsFP = dblTemp - FourthPanel2.UnitsFP - FifthPanel2.UnitsFP
                                Else
                                    ' Without the fixed-valve rule, Fourth and Fifth get rounded
                                    ' active-area shares and Sixth takes half of what remains
                                    ' after doubling them.
                                    FourthPanel2.SetUnitsFP = Fix(UnitsFP * FourthPanel2.rtActiveArea + 0.5)
                                    FifthPanel2.SetUnitsFP = Fix(UnitsFP * FifthPanel2.rtActiveArea + 0.5)
                                    SixthPanel2.SetUnitsFP = (UnitsFP - 2 * FourthPanel2.UnitsFP - 2 * FifthPanel2.UnitsFP) / 2
                                End If
                            End If

                    End Select
                End If

                ' A units-density edit (intChgIndex 2) releases all six panel overrides so the
                ' tray value governs. The tray's own flag is released only when every panel still
                ' keeps its own.
                If isUnitsDensFPF Then
                    '---Check data validity and write units and density
                    If intChgIndex = 2 Then 'units density changed
                        FirstPanel2.isUnitsDensFPF = False
                        SecondPanel2.isUnitsDensFPF = False
                        ThirdPanel2.isUnitsDensFPF = False
                        FourthPanel2.isUnitsDensFPF = False
                        FifthPanel2.isUnitsDensFPF = False
                        SixthPanel2.isUnitsDensFPF = False
                    End If

                    If AllPanelsHaveFlexiFlags() Then
                        _unitsDensityState.HasCoverage = False
                    End If
                End If

                '---Check pitch
                If isPitchFPF Then
                    'Check data validity and write allowable fraction open area
                    If intChgIndex = 5 Then 'Pitch changed
                        ' A pitch edit (intChgIndex 5) releases every panel's Flexipro pitch
                        ' override. The tray's pitch coverage is dropped if all panels are still
                        ' flagged.
                        FirstPanel2.isPitchFPF = False
                        SecondPanel2.isPitchFPF = False
                        ThirdPanel2.isPitchFPF = False
                        FourthPanel2.isPitchFPF = False
                        FifthPanel2.isPitchFPF = False
                        SixthPanel2.isPitchFPF = False
                    End If

                    If AllPanelsHaveFlexiFlags() Then
                        _pitchFpState.HasCoverage = False
                    End If
                End If

                '---Check open area
                If isOpenAreaF Then
                    ' Competitor designs skip the open-area reconciliation entirely.
                    If Not isCompetitorDesign Then
                        'Check data validity and write open area
                        If FirstPanel2.isOpenAreaF Or FirstPanel2.ispctOpenAreaF Then
                            ' With a single flagged panel, an open-area edit (intChgIndex 3)
                            ' clears the panel flag and any other change releases _pitchStateA.
                            ' With more panels, _pitchStateA is released only when all panels are
                            ' flagged.
                            If _panelCount = 1 Then
                                If intChgIndex = 3 Then
                                    FirstPanel2.isOpenAreaF = False
                                Else
                                    _pitchStateA.HasCoverage = False
                                End If
                            ElseIf AllPanelsHaveFlexiFlags() Then
                                _pitchStateA.HasCoverage = False
                            End If
                        End If
                    End If
                End If

                '----------
                'Checks to avoid recursive updates
                '----------
                If ispctOpenAreaF Then
                    ' A percent-open-area edit (intChgIndex 4) clears the override on all six
                    ' panels. _pitchStateB is released when all panels carry their own flags.
                    If intChgIndex = 4 Then
                        FirstPanel2.ispctOpenAreaF = False
                        SecondPanel2.ispctOpenAreaF = False
                        ThirdPanel2.ispctOpenAreaF = False
                        FourthPanel2.ispctOpenAreaF = False
                        FifthPanel2.ispctOpenAreaF = False
                        SixthPanel2.ispctOpenAreaF = False
                    End If
                    If AllPanelsHaveFlexiFlags() Then
                        _pitchStateB.HasCoverage = False
                    End If
                End If

                If ispctCoverageFPF Then
                    If intChgIndex = 6 Then
                        ' A coverage edit (intChgIndex 6) copies the tray coverage into the first
                        ' four panels only; the fifth and sixth are not written here.
                        FirstPanel2.SetpctCoverage = _coverageState.CoverageValue
                        SecondPanel2.SetpctCoverage = _coverageState.CoverageValue
                        ThirdPanel2.SetpctCoverage = _coverageState.CoverageValue
                        FourthPanel2.SetpctCoverage = _coverageState.CoverageValue
                    ElseIf FirstPanel2.ispctCoverageF Then
                        ' Otherwise the panels are walked in order while each has ispctCoverageF
                        ' set. The tray coverage is released when its value differs from that
                        ' panel's pctCoverage.
                        If _panelCount = 1 Then
                            If _coverageState.CoverageValue <> FirstPanel2.pctCoverage _
                             Then _coverageState.HasCoverage = False
                        ElseIf SecondPanel2.ispctCoverageF Then
                            If _panelCount > 1 Then
                                If _coverageState.CoverageValue <> SecondPanel2.pctCoverage _
                                 Then _coverageState.HasCoverage = False
                            ElseIf ThirdPanel2.ispctCoverageF Then
                                If _panelCount > 2 Then
                                    If _coverageState.CoverageValue <> ThirdPanel2.pctCoverage _
                                     Then _coverageState.HasCoverage = False
                                ElseIf FourthPanel2.ispctCoverageF Then
                                    If _panelCount > 3 Then
                                        If _coverageState.CoverageValue <> FourthPanel2.pctCoverage _
                                         Then _coverageState.HasCoverage = False
                                    ElseIf _coverageState.CoverageValue <> FifthPanel2.pctCoverage _
                                     Or _coverageState.CoverageValue <> FifthPanel2.pctCoverage Then
                                        _coverageState.HasCoverage = False
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                '---Update data
                SizePanel(intUpdatingIndex, FirstPanel2, False)
                ' Sizing runs panel by panel. If isDsnUpdateComplete is no longer True after a
                ' call, the method stops at once, raising DesignUpdate only when intUpdatingIndex
                ' is 1.
                If Not isDsnUpdateComplete Then
                    If intUpdatingIndex = 1 Then RaiseEvent DesignUpdate()
                    Exit Sub
                End If

                If _panelCount > 1 Then
                    SizePanel(intUpdatingIndex, SecondPanel2, False)
                    If Not isDsnUpdateComplete Then
                        If intUpdatingIndex = 1 Then RaiseEvent DesignUpdate()
                        Exit Sub
                    End If
                End If

                ' Exactly three panels size only Third here. Four sizes Third and Fourth, and more
                ' than four sizes Third through Sixth, each group followed by a single completion
                ' check.
                If _panelCount = 3 Then
                    SizePanel(intUpdatingIndex, ThirdPanel2, False)
                    If Not isDsnUpdateComplete Then
                        If intUpdatingIndex = 1 Then RaiseEvent DesignUpdate()
                        Exit Sub
                    End If
                End If

                If _panelCount = 4 Then
                    SizePanel(intUpdatingIndex, ThirdPanel2, False)
                    SizePanel(intUpdatingIndex, FourthPanel2, False)
                End If
                ' This check also runs for counts 1 to 3, where it sees the flag already tested
                ' above.
                If Not isDsnUpdateComplete Then
                    If intUpdatingIndex = 1 Then RaiseEvent DesignUpdate()
                    Exit Sub
                End If

                If _panelCount > 4 Then
                    SizePanel(intUpdatingIndex, ThirdPanel2, False)
                    SizePanel(intUpdatingIndex, FourthPanel2, False)
                    SizePanel(intUpdatingIndex, FifthPanel2, False)
                    SizePanel(intUpdatingIndex, SixthPanel2, False)
                End If
                If Not isDsnUpdateComplete Then
                    If intUpdatingIndex = 1 Then RaiseEvent DesignUpdate()
                    Exit Sub
                End If

                '---Update tray geometry
                If ispctOpenAreaF = False Then
                    'Preseverve value 
                    Sv1 = FirstPanel2.ispctOpenAreaF
                    ' Together with Sv1 just above, this captures all six flags before they are
                    ' forced, so the values can be written back at each exit.
                    Sv2 = SecondPanel2.ispctOpenAreaF
                    Sv3 = ThirdPanel2.ispctOpenAreaF
                    Sv4 = FourthPanel2.ispctOpenAreaF
                    Sv5 = FifthPanel2.ispctOpenAreaF
                    Sv6 = SixthPanel2.ispctOpenAreaF

                    'Force method "ispctOpenAreaF"
                    FirstPanel2.ispctOpenAreaF = True
                    ' Every panel is switched to percent-open-area mode with its units override
                    ' off. Geometry is then driven by open-area fraction rather than by unit
                    ' counts.
                    SecondPanel2.ispctOpenAreaF = True
                    ThirdPanel2.ispctOpenAreaF = True
                    FourthPanel2.ispctOpenAreaF = True
                    FifthPanel2.ispctOpenAreaF = True
                    SixthPanel2.ispctOpenAreaF = True

                    FirstPanel2.isUnitsF = False
                    SecondPanel2.isUnitsF = False
                    ThirdPanel2.isUnitsF = False
                    FourthPanel2.isUnitsF = False
                    FifthPanel2.isUnitsF = False
                    SixthPanel2.isUnitsF = False

                    ' These five tray-level coverage flags are released so none of them constrains
                    ' the forced open-area pass.
                    _pitchLinkedFirst.HasCoverage = False
                    _pitchLinkedSecond.HasCoverage = False
                    _rowPitchLock.HasCoverage = False
                    _pitchStateA.HasCoverage = False
                    _pitchStateB.HasCoverage = False

                End If
            End If

            ' This runs for every tray type, Flexipro included, and splits the tray Units using
            ' _pitchLinkedFirst the same way UnitsFP was split above.
            If isUnitsF Then
                Select Case _panelCount
                    Case 1
                        If FirstPanel2.isUnitsF Then
                            ' With one panel, a units edit clears the panel override and any other
                            ' change releases _pitchLinkedFirst. The panel then receives the tray
                            ' Units.
                            If intChgIndex = 1 Then
                                FirstPanel2.isUnitsF = False
                            Else
                                _pitchLinkedFirst.HasCoverage = False
                            End If
                        End If
                        FirstPanel2.SetUnits = Units
                    Case 2
                        'Panel A
                        If isKittelTray Or isDiscAndDonutTray Then
                            If intChgIndex = 1 Then
                                FirstPanel2.isUnitsF = False
                                SecondPanel2.isUnitsF = False
                            ElseIf FirstPanel2.isUnitsF And SecondPanel2.isUnitsF Then
                                _pitchLinkedFirst.HasCoverage = False
                            End If
                            FirstPanel2.ispctOpenAreaF = False
                            SecondPanel2.ispctOpenAreaF = False

                            FirstPanel2.isPitchF = False
                            SecondPanel2.isPitchF = False

                            FirstPanel2.isOpenAreaF = False
                            SecondPanel2.isOpenAreaF = False

                            FirstPanel2.isUnitsDensF = False
                            SecondPanel2.isUnitsDensF = False

                            SecondPanel2.SetUnits = _pitchLinkedFirst.CoverageValue
                            FirstPanel2.SetUnits = _pitchLinkedFirst.CoverageValue
                        ElseIf AllPassesHaveInputs() And Not _applySieveJetFactor Then
                            _pitchLinkedFirst.HasCoverage = False
                        ElseIf FirstPanel2.isUnitsF And Not _applySieveJetFactor Then
                            If SecondPanel2.isUnitsF Then
                                _pitchLinkedFirst.HasCoverage = False
                            Else
                                ' With _pitchLinkedFirst at 40 and First at 25, Second gets 15.
                                SecondPanel2.SetUnits = _pitchLinkedFirst.CoverageValue - FirstPanel2.Units
                            End If
                        Else
                            ' Half rounded up goes to Second and the remainder to First. Units 9
                            ' gives Second Fix(5.0) = 5 and First 4.
                            SecondPanel2.SetUnits = Fix(Units * 0.5 + 0.5)
                            FirstPanel2.SetUnits = Units - SecondPanel2.Units
                        End If

                    Case 3
                        'Panels A & B
                        If AllPassesHaveInputs() And Not _applySieveJetFactor Then
                            _pitchLinkedFirst.HasCoverage = False
                        ElseIf FirstPanel2.isUnitsF And Not _applySieveJetFactor Then
                            If SecondPanel2.isUnitsF Then
                                If ThirdPanel2.isUnitsF Then
                                    _pitchLinkedFirst.HasCoverage = False
                                Else
                                    ThirdPanel2.SetUnits = _pitchLinkedFirst.CoverageValue - FirstPanel2.Units - SecondPanel2.Units
                                End If
                            Else
                                ' With First flagged and Second free, Third takes its rounded
                                ' share of the coverage and Second the rest, as in the Flexipro
                                ' branch.
                                ThirdPanel2.SetUnits = Fix(_pitchLinkedFirst.CoverageValue * ThirdPanel2.rtActiveArea + 0.5)
                                SecondPanel2.SetUnits = _pitchLinkedFirst.CoverageValue - FirstPanel2.Units - ThirdPanel2.Units
                            End If
                        Else
                            SecondPanel2.SetUnits = Fix(Units * SecondPanel2.rtActiveArea + 0.5)
                            ThirdPanel2.SetUnits = Fix(Units * ThirdPanel2.rtActiveArea + 0.5)
                            FirstPanel2.SetUnits = Units - SecondPanel2.Units - ThirdPanel2.Units
                        End If

                    Case 4
                        'Panels A & D
                        If AllPassesHaveInputs() And Not _applySieveJetFactor Then
                            _pitchLinkedFirst.HasCoverage = False
                        Else
                            If FirstPanel2.isUnitsF And Not _applySieveJetFactor Then
                                If SecondPanel2.isUnitsF Then
                                    _pitchLinkedFirst.HasCoverage = False
                                Else
                                    ' Pairs are doubled as before. With coverage 100 and First 30,
                                    ' Second gets 20.
                                    SecondPanel2.SetUnits = (_pitchLinkedFirst.CoverageValue - 2 * FirstPanel2.Units) / 2
                                End If
                            Else
                                SecondPanel2.SetUnits = Fix(Units * SecondPanel2.rtActiveArea + 0.5)
                                FirstPanel2.SetUnits = (Units - 2 * SecondPanel2.Units) / 2
                            End If
                            'Panels C & D
                            If ThirdPanel2.isUnitsF And Not _applySieveJetFactor Then
                                If FourthPanel2.isUnitsF Then
                                    _pitchLinkedFirst.HasCoverage = False
                                Else
                                    FourthPanel2.SetUnits = (_pitchLinkedFirst.CoverageValue - 2 * ThirdPanel2.Units) / 2
                                End If
                            ElseIf blnFixedValveUFR Then
                                Dim dblTemp As Double = Units / 2
                                ' Third and Fourth mirror the First-to-Second proportion within
                                ' half of Units.
                                ThirdPanel2.SetUnits = dblTemp * FirstPanel2.Units / (FirstPanel2.Units + SecondPanel2.Units)
                                FourthPanel2.SetUnits = dblTemp - ThirdPanel2.Units
                            Else
                                FourthPanel2.SetUnits = Fix(Units * FourthPanel2.rtActiveArea + 0.5)
                                ThirdPanel2.SetUnits = (Units - 2 * FourthPanel2.Units) / 2
                            End If
                        End If

                    Case 6
                        If AllPassesHaveInputs() Then
                            _pitchLinkedFirst.HasCoverage = False
                        Else
                            'Panels A, B & C
                            If FirstPanel2.isUnitsF Then
                                If SecondPanel2.isUnitsF Then
                                    If ThirdPanel2.isUnitsF Then
                                        _pitchLinkedFirst.HasCoverage = False
                                    Else
                                        ' Third is derived only when both First and Second are
                                        ' flagged. Coverage 120 with 20 and 15 gives 25.
                                        ThirdPanel2.SetUnits = (_pitchLinkedFirst.CoverageValue - 2 * FirstPanel2.Units - 2 * SecondPanel2.Units) / 2
                                    End If
                                End If
                            Else
                                SecondPanel2.SetUnits = Fix(Units * SecondPanel2.rtActiveArea + 0.5)
                                ThirdPanel2.SetUnits = Fix(Units * ThirdPanel2.rtActiveArea + 0.5)
                                FirstPanel2.SetUnits = (Units - 2 * SecondPanel2.Units - 2 * ThirdPanel2.Units) / 2
                            End If
                            'Panels D, E & F
                            If FourthPanel2.isUnitsF Then
                                If FifthPanel2.isUnitsF Then
                                    If SixthPanel2.isUnitsF Then
                                        _pitchLinkedFirst.HasCoverage = False
                                    Else
                                        SixthPanel2.SetUnits = (_pitchLinkedFirst.CoverageValue - 2 * FourthPanel2.Units - 2 * FifthPanel2.Units) / 2
                                    End If
                                End If
                            ElseIf blnFixedValveUFR Then
                                Dim dblTemp As Double = Units / 2
                                ' The second triple reuses the first triple's proportions within
                                ' half of Units.
                                FourthPanel2.SetUnits = dblTemp * FirstPanel2.Units / (FirstPanel2.Units + SecondPanel2.Units + ThirdPanel2.Units)
                                FifthPanel2.SetUnits = dblTemp * SecondPanel2.Units / (FirstPanel2.Units + SecondPanel2.Units + ThirdPanel2.Units)
                                SixthPanel2.SetUnits = dblTemp - FourthPanel2.Units - FifthPanel2.Units
                            Else
                                FourthPanel2.SetUnits = Fix(Units * FourthPanel2.rtActiveArea + 0.5)
                                FifthPanel2.SetUnits = Fix(Units * FifthPanel2.rtActiveArea + 0.5)
                                SixthPanel2.SetUnits = (Units - 2 * FourthPanel2.Units - 2 * FifthPanel2.Units) / 2
                            End If
                        End If

                End Select
            End If

            '---Check data validity and write units
            If isUnitsDensF Then
                ' A units-density edit releases every panel's units-density override.
                ' _pitchLinkedSecond is dropped once all passes have inputs.
                If intChgIndex = 2 Then 'units density changed
                    FirstPanel2.isUnitsDensF = False
                    SecondPanel2.isUnitsDensF = False
                    ThirdPanel2.isUnitsDensF = False
                    FourthPanel2.isUnitsDensF = False
                    FifthPanel2.isUnitsDensF = False
                    SixthPanel2.isUnitsDensF = False
                End If
                If AllPassesHaveInputs() Then _pitchLinkedSecond.HasCoverage = False
            End If

            '---Check pitch
            If isPitchF Then
                'Check data validity and write allowable fraction open area
                If intChgIndex = 5 Then 'Pitch changed
                    ' A pitch edit releases every panel's pitch override. _rowPitchLock is dropped
                    ' once all passes have inputs.
                    FirstPanel2.isPitchF = False
                    SecondPanel2.isPitchF = False
                    ThirdPanel2.isPitchF = False
                    FourthPanel2.isPitchF = False
                    FifthPanel2.isPitchF = False
                    SixthPanel2.isPitchF = False
                End If

                If AllPassesHaveInputs() Then _rowPitchLock.HasCoverage = False

            End If

            ' Bubble-cap trays reconcile base pitch and row pitch here. All other trays reconcile
            ' open area and coverage in the Else branch.
            If isBubbleCapTray Then
                '---Check pitch
                If isPitchF Then
                    'Check data validity and write allowable fraction open area
                    If intChgIndex = 5 Then 'Pitch changed
                        FirstPanel2.isBasePitchF = False
                        ' A pitch edit copies PitchIn into the base pitch of the first four panels
                        ' after clearing their overrides.
                        FirstPanel2.BasePitchIn = PitchIn
                        SecondPanel2.isBasePitchF = False
                        SecondPanel2.BasePitchIn = PitchIn
                        ThirdPanel2.isBasePitchF = False
                        ThirdPanel2.BasePitchIn = PitchIn
                        FourthPanel2.isBasePitchF = False
                        FourthPanel2.BasePitchIn = PitchIn
                    End If
                End If
                '---Check Row Pitch
                'Check data validity and write Row Pitch
                If _rowPitchOverride.HasCoverage Then
                    ' A row-pitch edit (intChgIndex 7) copies RowPitchIn to the first four panels
                    ' and clears both their row-pitch and rows-per-path overrides.
                    If intChgIndex = 7 Then
                        FirstPanel2.isRowPitchF = False
                        SecondPanel2.isRowPitchF = False
                        ThirdPanel2.isRowPitchF = False
                        FourthPanel2.isRowPitchF = False
                        FirstPanel2.RowPitchIn = RowPitchIn
                        SecondPanel2.RowPitchIn = RowPitchIn
                        ThirdPanel2.RowPitchIn = RowPitchIn
                        FourthPanel2.RowPitchIn = RowPitchIn
                        FirstPanel2.isNoOfRowsPerPathF = False
                        SecondPanel2.isNoOfRowsPerPathF = False
                        ThirdPanel2.isNoOfRowsPerPathF = False
                        FourthPanel2.isNoOfRowsPerPathF = False
                    ElseIf FirstPanel2.isRowPitchF Or FirstPanel2.isNoOfRowsPerPathF Then
                        If _panelCount = 1 Then
                            _rowPitchOverride.HasCoverage = False
                        ElseIf SecondPanel2.isRowPitchF Or SecondPanel2.isNoOfRowsPerPathF Then
                            If _panelCount = 2 Then
                                _rowPitchOverride.HasCoverage = False
                            ElseIf ThirdPanel2.isRowPitchF Or ThirdPanel2.isNoOfRowsPerPathF Then
                                If _panelCount = 3 Then
                                    _rowPitchOverride.HasCoverage = False
                                Else
                                    If FourthPanel2.isRowPitchF Or FourthPanel2.isNoOfRowsPerPathF Then
                                        If _panelCount = 4 Then
                                            _rowPitchOverride.HasCoverage = False
                                        ElseIf (FifthPanel2.isRowPitchF Or FifthPanel2.isNoOfRowsPerPathF) _
                                         And (SixthPanel2.isRowPitchF Or SixthPanel2.isNoOfRowsPerPathF) Then
                                            _rowPitchOverride.HasCoverage = False
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                '---Check open area

                If isOpenAreaF Then
                    ' Non-bubble-cap trays repeat the Flexipro open-area and coverage checks, with
                    ' AllPassesHaveInputs as the all-panels test.
                    If Not isCompetitorDesign Then
                        'Check data validity and write open area
                        If FirstPanel2.isOpenAreaF Or FirstPanel2.ispctOpenAreaF Then
                            If _panelCount = 1 Then
                                If intChgIndex = 3 Then
                                    FirstPanel2.isOpenAreaF = False
                                Else
                                    _pitchStateA.HasCoverage = False
                                End If
                            ElseIf AllPassesHaveInputs() Then
                                _pitchStateA.HasCoverage = False
                            End If
                        End If
                    End If
                End If

                '----------
                'Checks to avoid recursive updates
                '----------
                If ispctOpenAreaF Then
                    If intChgIndex = 4 Then
                        FirstPanel2.ispctOpenAreaF = False
                        SecondPanel2.ispctOpenAreaF = False
                        ThirdPanel2.ispctOpenAreaF = False
                        FourthPanel2.ispctOpenAreaF = False
                        FifthPanel2.ispctOpenAreaF = False
                        SixthPanel2.ispctOpenAreaF = False
                    End If
                    If AllPassesHaveInputs() Then
                        _pitchStateB.HasCoverage = False
                    End If
                End If

                If ispctCoverageFPF Then
                    If intChgIndex = 6 Then
                        FirstPanel2.SetpctCoverage = _coverageState.CoverageValue
                        SecondPanel2.SetpctCoverage = _coverageState.CoverageValue
                        ThirdPanel2.SetpctCoverage = _coverageState.CoverageValue
                        FourthPanel2.SetpctCoverage = _coverageState.CoverageValue
                    ElseIf FirstPanel2.ispctCoverageF Then
                        If _panelCount = 1 Then
                            If _coverageState.CoverageValue <> FirstPanel2.pctCoverage _
                             Then _coverageState.HasCoverage = False
                        ElseIf SecondPanel2.ispctCoverageF Then
                            If _panelCount > 1 Then
                                If _coverageState.CoverageValue <> SecondPanel2.pctCoverage _
                                 Then _coverageState.HasCoverage = False
                            ElseIf ThirdPanel2.ispctCoverageF Then
                                If _panelCount > 2 Then
                                    If _coverageState.CoverageValue <> ThirdPanel2.pctCoverage _
                                     Then _coverageState.HasCoverage = False
                                ElseIf FourthPanel2.ispctCoverageF Then
                                    If _panelCount > 3 Then
                                        If _coverageState.CoverageValue <> FourthPanel2.pctCoverage _
                                         Then _coverageState.HasCoverage = False
                                    ElseIf _coverageState.CoverageValue <> FifthPanel2.pctCoverage _
                                     Or _coverageState.CoverageValue <> FifthPanel2.pctCoverage Then
                                        _coverageState.HasCoverage = False
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            '---Update tray geometry
            ApplyPanelDesign(intUpdatingIndex, FirstPanel2, False)
            ' Design is applied panel by panel with the same early-exit rule as sizing. Before
            ' raising DesignUpdate, the forced Flexipro flags are restored from Sv1 to Sv6.
            If Not isDsnUpdateComplete Then
                If intUpdatingIndex = 1 Then
                    ' The restore condition matches the one under which Sv1 to Sv6 were captured,
                    ' so unset snapshots are not written back.
                    If isFlexiproTray And Not ispctOpenAreaF Then
                        FirstPanel2.ispctOpenAreaF = Sv1
                        SecondPanel2.ispctOpenAreaF = Sv2
                        ThirdPanel2.ispctOpenAreaF = Sv3
                        FourthPanel2.ispctOpenAreaF = Sv4
                        FifthPanel2.ispctOpenAreaF = Sv5
                        SixthPanel2.ispctOpenAreaF = Sv6
                    End If
                    RaiseEvent DesignUpdate()
                End If
                Exit Sub
            End If

            If _panelCount > 1 Then
                ApplyPanelDesign(intUpdatingIndex, SecondPanel2, False)
                If Not isDsnUpdateComplete Then
                    If intUpdatingIndex = 1 Then
                        If isFlexiproTray And Not ispctOpenAreaF Then
                            FirstPanel2.ispctOpenAreaF = Sv1
                            SecondPanel2.ispctOpenAreaF = Sv2
                            ThirdPanel2.ispctOpenAreaF = Sv3
                            FourthPanel2.ispctOpenAreaF = Sv4
                            FifthPanel2.ispctOpenAreaF = Sv5
                            SixthPanel2.ispctOpenAreaF = Sv6
                        End If
                        RaiseEvent DesignUpdate()
                    End If
                    Exit Sub
                End If
            End If

            If _panelCount = 3 Then
                ApplyPanelDesign(intUpdatingIndex, ThirdPanel2, False)
                If Not isDsnUpdateComplete Then
                    If intUpdatingIndex = 1 Then
                        If isFlexiproTray And Not ispctOpenAreaF Then
                            FirstPanel2.ispctOpenAreaF = Sv1
                            SecondPanel2.ispctOpenAreaF = Sv2
                            ThirdPanel2.ispctOpenAreaF = Sv3
                            FourthPanel2.ispctOpenAreaF = Sv4
                            FifthPanel2.ispctOpenAreaF = Sv5
                            SixthPanel2.ispctOpenAreaF = Sv6
                        End If
                        RaiseEvent DesignUpdate()
                    End If
                    Exit Sub
                End If
            End If

            If _panelCount = 4 Then
                ApplyPanelDesign(intUpdatingIndex, ThirdPanel2, False)
                ApplyPanelDesign(intUpdatingIndex, FourthPanel2, False)
                ' After the fixed-valve unit split with four panels, the design mode is re-pinned.
                ' SFr type 3 or 4 trays in percent-open-area mode return to that mode, and all
                ' others are pinned to unit counts.
                If blnFixedValveUFR Then
                    If isSFrType3or4Trays Then
                        If ispctOpenAreaF Then
                            _pitchStateB.HasCoverage = False
                            FirstPanel2.ispctOpenAreaF = True
                            SecondPanel2.ispctOpenAreaF = True
                            ThirdPanel2.ispctOpenAreaF = True
                            FourthPanel2.ispctOpenAreaF = True
                        End If
                    Else
                        ' Outside SFr type 3 or 4 trays, both pitch states are released and each
                        ' panel's units override is set, so the proportional counts set above stay
                        ' fixed.
                        _pitchStateB.HasCoverage = False
                        _pitchStateA.HasCoverage = False
                        FirstPanel2.isUnitsF = True
                        SecondPanel2.isUnitsF = True
                        ThirdPanel2.isUnitsF = True
                        FourthPanel2.isUnitsF = True
                    End If
                End If
            End If
            ' This check runs for every panel count after the four-panel block, with the same
            ' restore-and-raise rule.
            If Not isDsnUpdateComplete Then
                If intUpdatingIndex = 1 Then
                    If isFlexiproTray And Not ispctOpenAreaF Then
                        FirstPanel2.ispctOpenAreaF = Sv1
                        SecondPanel2.ispctOpenAreaF = Sv2
                        ThirdPanel2.ispctOpenAreaF = Sv3
                        FourthPanel2.ispctOpenAreaF = Sv4
                        FifthPanel2.ispctOpenAreaF = Sv5
                        SixthPanel2.ispctOpenAreaF = Sv6
                    End If
                    RaiseEvent DesignUpdate()
                End If
                Exit Sub
            End If

            If _panelCount > 4 Then
                ApplyPanelDesign(intUpdatingIndex, ThirdPanel2, False)
                ApplyPanelDesign(intUpdatingIndex, FourthPanel2, False)
                ApplyPanelDesign(intUpdatingIndex, FifthPanel2, False)
                ApplyPanelDesign(intUpdatingIndex, SixthPanel2, False)
                ' Six-panel layouts get the same fixed-valve re-pinning as four panels, extended
                ' to the fifth and sixth panels.
                If blnFixedValveUFR Then
                    If isSFrType3or4Trays Then
                        If ispctOpenAreaF Then
                            _pitchStateB.HasCoverage = False
                            FirstPanel2.ispctOpenAreaF = True
                            SecondPanel2.ispctOpenAreaF = True
                            ThirdPanel2.ispctOpenAreaF = True
                            FourthPanel2.ispctOpenAreaF = True
                            FifthPanel2.ispctOpenAreaF = True
                            SixthPanel2.ispctOpenAreaF = True
                        End If
                    Else
                        _pitchStateB.HasCoverage = False
                        _pitchStateA.HasCoverage = False
                        FirstPanel2.isUnitsF = True
                        SecondPanel2.isUnitsF = True
                        ThirdPanel2.isUnitsF = True
                        FourthPanel2.isUnitsF = True
                        FifthPanel2.isUnitsF = True
                        SixthPanel2.isUnitsF = True
                    End If
                End If
            End If
            If Not isDsnUpdateComplete Then
                If intUpdatingIndex = 1 Then
                    If isFlexiproTray And Not ispctOpenAreaF Then
                        FirstPanel2.ispctOpenAreaF = Sv1
                        SecondPanel2.ispctOpenAreaF = Sv2
                        ThirdPanel2.ispctOpenAreaF = Sv3
                        FourthPanel2.ispctOpenAreaF = Sv4
                        FifthPanel2.ispctOpenAreaF = Sv5
                        SixthPanel2.ispctOpenAreaF = Sv6
                    End If
                    RaiseEvent DesignUpdate()
                End If
                Exit Sub
            End If

            '---Check units density
            _allUnitsDensOK = True
            ' _allUnitsDensOK starts True each pass, and CheckUnitsDensity runs on each active
            ' panel only for the fixed-valve group.
            If IsFixedValveGroup Then
                CheckUnitsDensity(FirstPanel2)
                If _panelCount > 1 Then CheckUnitsDensity(SecondPanel2)
                If _panelCount > 2 Then CheckUnitsDensity(ThirdPanel2)
                If _panelCount > 3 Then CheckUnitsDensity(FourthPanel2)
                If _panelCount > 4 Then
                    CheckUnitsDensity(FifthPanel2)
                    CheckUnitsDensity(SixthPanel2)
                End If
            End If
            ' For these valve type and cap size combinations, only the first panel's density is
            ' tested against the 4.001 limit.
            If intValveTypeNum = 35 Or (intValveTypeNum = 20 And intNominalCapSizeIndex = 2) Then
                If FirstPanel2.UnitsDenspSqFt > 4.001 Then
                    _allUnitsDensOK = False
                End If
            End If

            '---Check pitch limits
            If _applySieveJetFactor And isMaxFrac Then
                ' With the sieve-jet factor and isMaxFrac set, any of the first four active panels
                ' below a 2.75 pitch raises the flag. The design is then reapplied to those panels
                ' once.
                If FirstPanel2.PitchIn < 2.75 Then blnPnlAPitchMinMaxUFR = True
                If _panelCount > 1 And SecondPanel2.PitchIn < 2.75 Then blnPnlAPitchMinMaxUFR = True
                If _panelCount > 2 And ThirdPanel2.PitchIn < 2.75 Then blnPnlAPitchMinMaxUFR = True
                If _panelCount > 3 And FourthPanel2.PitchIn < 2.75 Then blnPnlAPitchMinMaxUFR = True
                If blnPnlAPitchMinMaxUFR Then
                    ApplyPanelDesign(intUpdatingIndex, FirstPanel2, False)
                    If _panelCount > 1 Then ApplyPanelDesign(intUpdatingIndex, SecondPanel2, False)
                    If _panelCount > 2 Then ApplyPanelDesign(intUpdatingIndex, ThirdPanel2, False)
                    If _panelCount > 3 Then ApplyPanelDesign(intUpdatingIndex, FourthPanel2, False)
                End If
            End If

            '---Equalize net rise for fixed valves
            If isFixedValves() And Not isNetRiseF Then
                ' For fixed valves without a user net rise, the override value first takes the
                ' first panel's net rise converted by MtoInCFac. With one panel nothing else
                ' happens.
                Dim dblMaxNetRise As Double = FirstPanel.NetRiseIn
                _netRiseOverride.CoverageValue = dblMaxNetRise * _unitConverter.MtoInCFac
                If _panelCount > 1 Then
                    If SecondPanel.NetRiseIn > dblMaxNetRise Then dblMaxNetRise = SecondPanel.NetRiseIn
                    If _panelCount > 2 Then
                        If ThirdPanel.NetRiseIn > dblMaxNetRise Then dblMaxNetRise = ThirdPanel.NetRiseIn
                        If _panelCount > 3 Then
                            If FourthPanel.NetRiseIn > dblMaxNetRise Then dblMaxNetRise = FourthPanel.NetRiseIn
                            If _panelCount > 4 Then
                                If FifthPanel.NetRiseIn > dblMaxNetRise Then dblMaxNetRise = FifthPanel.NetRiseIn
                                If SixthPanel.NetRiseIn > dblMaxNetRise Then dblMaxNetRise = SixthPanel.NetRiseIn
                            End If
                        End If
                    End If

                    ' The five coverage flags are saved because the design calls below may change
                    ' them, and they are restored once equalization ends.
                    Dim blnSvPitchLinkedFirst As Boolean = _pitchLinkedFirst.HasCoverage
                    Dim blnSvPitchLinkedSecond As Boolean = _pitchLinkedSecond.HasCoverage
                    Dim blnSvRowPitchLock As Boolean = _rowPitchLock.HasCoverage
                    Dim blnSvPitchStateA As Boolean = _pitchStateA.HasCoverage
                    Dim blnSvPitchStateB As Boolean = _pitchStateB.HasCoverage
                    ' The override holds the largest net rise of all active panels. With nets 1.0,
                    ' 1.2 and 0.9, the maximum is 1.2 and only the first and third panels are
                    ' redesigned.
                    _netRiseOverride.HasCoverage = True
                    _netRiseOverride.CoverageValue = dblMaxNetRise * _unitConverter.MtoInCFac

                    If FirstPanel.NetRiseIn < dblMaxNetRise Then ApplyPanelDesign(intUpdatingIndex, FirstPanel, False)
                    If SecondPanel.NetRiseIn < dblMaxNetRise Then ApplyPanelDesign(intUpdatingIndex, SecondPanel, False)
                    If _panelCount > 2 Then
                        If ThirdPanel.NetRiseIn < dblMaxNetRise Then ApplyPanelDesign(intUpdatingIndex, ThirdPanel, False)
                        If _panelCount > 3 Then
                            If FourthPanel.NetRiseIn < dblMaxNetRise Then ApplyPanelDesign(intUpdatingIndex, FourthPanel, False)
                            If _panelCount > 4 Then
                                If FifthPanel.NetRiseIn < dblMaxNetRise Then ApplyPanelDesign(intUpdatingIndex, FifthPanel, False)
                                If SixthPanel.NetRiseIn < dblMaxNetRise Then ApplyPanelDesign(intUpdatingIndex, SixthPanel, False)
                            End If
                        End If
                    End If

                    ' Turning the override off after the loop confines the forced net rise to this
                    ' equalization step.
                    _netRiseOverride.HasCoverage = False
                    _pitchLinkedFirst.HasCoverage = blnSvPitchLinkedFirst
                    _pitchLinkedSecond.HasCoverage = blnSvPitchLinkedSecond
                    _rowPitchLock.HasCoverage = blnSvRowPitchLock
                    _pitchStateA.HasCoverage = blnSvPitchStateA
                    _pitchStateB.HasCoverage = blnSvPitchStateB
                End If
            End If

            ' After all panels are reconciled, the final design update runs. The Flexipro
            ' open-area flags are then restored from the snapshot.
            RunDesignUpdate(intUpdatingIndex, False)
            If isFlexiproTray And Not ispctOpenAreaF Then
                FirstPanel2.ispctOpenAreaF = Sv1
                SecondPanel2.ispctOpenAreaF = Sv2
                ThirdPanel2.ispctOpenAreaF = Sv3
                FourthPanel2.ispctOpenAreaF = Sv4
                FifthPanel2.ispctOpenAreaF = Sv5
                SixthPanel2.ispctOpenAreaF = Sv6
            End If
        End If

    End Sub
#End Region


End Class
End Namespace
