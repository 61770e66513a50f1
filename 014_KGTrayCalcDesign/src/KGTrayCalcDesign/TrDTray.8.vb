' Maps legacy valve-type list indices to valve type numbers, exposes tray, downcomer and separator
' state as unit-converted properties, and checks the design against fixed limits. Most settable
' values come in pairs: the main property stores the field and then starts a recalculation
' (RunHydraulicsCalc, TrayGeomCalc or PropagateDesignChange), while the matching ...Set property
' stores the same field with no recalculation. Values are held in internal units, divided by a
' _unitConverter factor when read and multiplied by it when written. Checks over downcomers and
' panels widen with _panelCount, taking in more downcomers or panels as the count passes 1, 2, 3
' and 4.
Namespace KGTrayCalcDesign
#Region "TrDTray"
    Partial Public Class TrDTray

#Region "Variables"
#End Region

        ''' <summary>
        ''' Translates an old list index into a valve type number, using a different table for each
        ''' tray type in intTrayTypeN. For example, tray type 0 with index 2 gives 9, while tray
        ''' type 7 with index 2 also gives 9 but index 0 gives 3. Any tray type or index with no
        ''' table entry falls through and returns 0. That is also a real result for tray type 0
        ''' index 0 and tray type 9 index 1, so 0 alone does not show that a match was found.
        ''' </summary>
        Public Function GetValveTypeNumFromIndex(ByVal intOldValveTypeIndex As Short) As Short
            ' Stays 0 when no Case below matches, and that value is what gets returned.
            Dim intNewValveTypeNum As Short = 0
            Select Case intTrayTypeN
                Case 0
                    Select Case intOldValveTypeIndex
                        Case 0
                            intNewValveTypeNum = 0
                        Case 1
                            intNewValveTypeNum = 1
                        Case 2
                            intNewValveTypeNum = 9
                        Case 3
                            intNewValveTypeNum = 7
                        Case 4
                            intNewValveTypeNum = 44
                        Case 5
                            intNewValveTypeNum = 24
                        Case 6
                            intNewValveTypeNum = 13
                        Case 7
                            intNewValveTypeNum = 2
                        Case 8
                            intNewValveTypeNum = 8
                        Case 9
                            intNewValveTypeNum = 36
                        Case 10
                            intNewValveTypeNum = 5
                        Case 11
                            intNewValveTypeNum = 23
                        Case 12
                            intNewValveTypeNum = 15
                        Case 13
                            intNewValveTypeNum = 17
                        Case 14
                            intNewValveTypeNum = 10
                        Case 15
                            intNewValveTypeNum = 12
                        Case 16
                            intNewValveTypeNum = 22
                        Case 17
                            ' Besides picking type 6, this entry also overwrites the coverage
                            ' value on _netRiseOverride. No other entry for tray type 0 touches
                            ' it.
                            intNewValveTypeNum = 6
                            _netRiseOverride.CoverageValue = 0.305 * _unitConverter.MtoInCFac
                    End Select
                ' Tray type 20 ignores the index entirely: it always yields type 6 and sets the
                ' same coverage override as tray type 0 index 17.
                Case 20
                    intNewValveTypeNum = 6
                    _netRiseOverride.CoverageValue = 0.305 * _unitConverter.MtoInCFac
                Case 9
                    ' For tray type 9 the two indices are swapped: index 0 gives 1 and index 1
                    ' gives 0.
                    Select Case intOldValveTypeIndex
                        Case 1
                            intNewValveTypeNum = 0
                        Case 0
                            intNewValveTypeNum = 1
                    End Select
                Case 7
                    Select Case intOldValveTypeIndex
                        Case 0
                            intNewValveTypeNum = 3
                        Case 1
                            intNewValveTypeNum = 16
                        Case 2
                            intNewValveTypeNum = 9
                        Case 3
                            intNewValveTypeNum = 7
                        Case 4
                            intNewValveTypeNum = 18
                        Case 5
                            intNewValveTypeNum = 8
                        Case 6
                            intNewValveTypeNum = 36
                        Case 7
                            intNewValveTypeNum = 5
                        Case 8
                            intNewValveTypeNum = 23
                        Case 9
                            intNewValveTypeNum = 15
                        Case 10
                            intNewValveTypeNum = 17
                        Case 11
                            intNewValveTypeNum = 10
                        Case 12
                            intNewValveTypeNum = 22
                    End Select
                Case 3
                    Select Case intOldValveTypeIndex
                        Case 0
                            intNewValveTypeNum = 7
                        Case 1
                            intNewValveTypeNum = 9
                        Case 2
                            intNewValveTypeNum = 44
                        Case 3
                            intNewValveTypeNum = 24
                        Case 4
                            intNewValveTypeNum = 8
                        Case 5
                            intNewValveTypeNum = 36
                        Case 6
                            intNewValveTypeNum = 5
                        Case 7
                            intNewValveTypeNum = 23
                    End Select
                Case 2
                    Select Case intOldValveTypeIndex
                        Case 0
                            intNewValveTypeNum = 35
                        Case 1
                            intNewValveTypeNum = 20
                        Case 2
                            intNewValveTypeNum = 19
                    End Select
                Case 5
                    Select Case intOldValveTypeIndex
                        Case 0
                            intNewValveTypeNum = 30
                        Case 1
                            intNewValveTypeNum = 28
                        Case 2
                            intNewValveTypeNum = 32
                        Case 3
                            intNewValveTypeNum = 31
                        Case 4
                            intNewValveTypeNum = 27
                        Case 5
                            intNewValveTypeNum = 26
                    End Select
                Case 10
                    Select Case intOldValveTypeIndex
                        Case 0
                            intNewValveTypeNum = 40
                        Case 1
                            intNewValveTypeNum = 41
                    End Select
            End Select
            Return intNewValveTypeNum
        End Function

        ''' <summary>
        ''' Reading returns the stored push valve type. Writing stores it and then calls
        ''' PropagateDesignChange(0, 1, False, False) so the change reaches the dependent design
        ''' values.
        ''' </summary>
        Public Property intPushValveType() As Short
            Get
                Return _pushValveType
            End Get
            Set(ByVal Value As Short)
                _pushValveType = Value
                PropagateDesignChange(0, 1, False, False)
            End Set
        End Property

        ''' <summary>
        ''' Stores the push valve type without calling PropagateDesignChange, unlike the setter of
        ''' intPushValveType.
        ''' </summary>
        Public WriteOnly Property intPushValveTypeSet() As Short
            Set(ByVal Value As Short)
                _pushValveType = Value
            End Set
        End Property

        ''' <summary>
        ''' True when any downcomer in use has a positive radius. The side downcomer is checked
        ''' first, and when it is positive the others are skipped. The centre downcomer counts only
        ''' when isCenterDcm() is true. The off-centre one counts once there are more than 2 panels,
        ''' and the off-side one once there are more than 4.
        ''' </summary>
        Public ReadOnly Property isDncrRadius() As Boolean
            Get
                Dim result As Boolean = False
                If DcmSide.Radius > 0 Then
                    result = True
                Else
                    If isCenterDcm() Then
                        If DcmCenter.Radius > 0 Then
                            result = True
                        End If
                    End If
                    If _panelCount > 2 Then
                        If DcmOffCenterToC.Radius > 0 Then
                            result = True
                        End If
                    End If
                    If _panelCount > 4 Then
                        If DcmOffSideToC.Radius > 0 Then
                            result = True
                        End If
                    End If
                End If
                Return result
            End Get
        End Property

        ''' <summary>
        ''' Determines whether inlet weir is positive for either of downcomer types.
        ''' </summary>
        Public ReadOnly Property isInletWeir() As Boolean
            Get
                ' Follows the same order as isDncrRadius. For the off-centre and off-side pairs,
                ' both the ToC and the ToS downcomer are tested, and VB's Or evaluates both
                ' operands.
                Dim result As Boolean = False
                If DcmSide.InlWeirHt > 0 Then
                    result = True
                Else
                    If isCenterDcm() Then
                        If DcmCenter.InlWeirHt > 0 Then
                            result = True
                        End If
                    End If
                    If _panelCount > 2 Then
                        If DcmOffCenterToC.InlWeirHt > 0 Or DcmOffCenterToS.InlWeirHt > 0 Then
                            result = True
                        End If
                    End If
                    If _panelCount > 4 Then
                        If DcmOffSideToC.InlWeirHt > 0 Or DcmOffSideToS.InlWeirHt > 0 Then
                            result = True
                        End If
                    End If
                End If
                Return result
            End Get
        End Property

        ''' <summary>
        ''' Determines whether inlet sump is positive for either of downcomer types.
        ''' </summary>
        Public ReadOnly Property isInletSump() As Boolean
            Get
                ' Tests sump depth with the same gating as isDncrRadius: side first, then centre,
                ' off-centre and off-side according to isCenterDcm() and the panel count.
                Dim result As Boolean = False
                If DcmSide.SmpDepth > 0 Then
                    result = True
                Else
                    If isCenterDcm() Then
                        If DcmCenter.SmpDepth > 0 Then
                            result = True
                        End If
                    End If
                    If _panelCount > 2 Then
                        If DcmOffCenterToC.SmpDepth > 0 Then
                            result = True
                        End If
                    End If
                    If _panelCount > 4 Then
                        If DcmOffSideToC.SmpDepth > 0 Then
                            result = True
                        End If
                    End If
                End If
                Return result
            End Get
        End Property

        ''' <summary>
        ''' False as soon as any panel in use has a ClearanceIn below the fixed minimum. The first
        ''' panel is always tested. The second is added when there is more than 1 panel, the third
        ''' above 2, the fourth above 3, and the fifth and sixth together above 4.
        ''' </summary>
        Public ReadOnly Property isClearanceOK() As Boolean
            Get
                Dim isOk As Boolean = True
                Dim minClearanceIn = 0.984252

                ' The comparison is strict, so a clearance exactly equal to the minimum passes.
                If FirstPanel2.ClearanceIn < minClearanceIn Then
                    isOk = False
                End If
                If _panelCount > 1 Then
                    If SecondPanel2.ClearanceIn < minClearanceIn Then
                        isOk = False
                    End If
                    If _panelCount > 2 Then
                        If ThirdPanel2.ClearanceIn < minClearanceIn Then
                            isOk = False
                        End If
                        If _panelCount > 3 Then
                            If FourthPanel2.ClearanceIn < minClearanceIn Then
                                isOk = False
                            End If
                        End If
                        If _panelCount > 4 Then
                            If FifthPanel2.ClearanceIn < minClearanceIn Then
                                isOk = False
                            End If
                            If SixthPanel2.ClearanceIn < minClearanceIn Then
                                isOk = False
                            End If
                        End If
                    End If
                End If

                Return isOk
            End Get
        End Property

        ''' <summary>
        ''' Calculates the separator diameter.
        ''' </summary>
        Public ReadOnly Property SeparatorDiam() As Double
            Get
                ' Uses a fixed diameter of 0.38 in internal units, divided by the small-dimension
                ' factor to give the display unit.
                Return 0.38 / _unitConverter.SmallDimConversionFactor
            End Get
        End Property

        ''' <summary>
        ''' Calculates the separator area.
        ''' </summary>
        Public ReadOnly Property SeparatorArea() As Double
            Get
                ' pi·d²/4 with the same fixed 0.38 diameter: pi × 0.1444 / 4 ≈ 0.1134 before
                ' dividing by the area factor.
                Return _unitConverter.Pi * 0.38 * 0.38 * 0.25 / _unitConverter.AreaConversionFactor
            End Get
        End Property

        ''' <summary>
        ''' The sieve jet factor forces 25. Otherwise an angle the user has set is clamped to the
        ''' range 15–35, and with no user angle the default is 30. For example, a stored 40 reads
        ''' back as 35, and a stored 10 reads back as 15.
        ''' </summary>
        Public Property ActivatorAngle() As Double
            Get
                If _applySieveJetFactor Then
                    Return 25
                Else
                    If isActivatorAngleF Then
                        If _activatorAngleValue < 15 Then
                            Return 15
                        Else
                            If _activatorAngleValue > 35 Then
                                Return 35
                            Else
                                Return _activatorAngleValue
                            End If
                        End If
                    Else
                        Return 30
                    End If
                End If
            End Get
            Set(ByVal Value As Double)
                ' The set goes through ActivatorAngleSet so the user-set flag is updated first,
                ' and only then does the hydraulics calculation run.
                ActivatorAngleSet = Value
                RunHydraulicsCalc(1)
            End Set
        End Property


        Public WriteOnly Property ActivatorAngleSet() As Double
            Set(ByVal Value As Double)
                _activatorAngleValue = Value
                ' A value of zero or less, or exactly 30, clears the flag, so the getter falls
                ' back to its default of 30. Setting 30 therefore reads the same as never setting
                ' it at all.
                If _activatorAngleValue > 0 And _activatorAngleValue <> 30 Then
                    _isActivatorAngleSet = True
                Else
                    _isActivatorAngleSet = False
                End If
            End Set
        End Property

        Public ReadOnly Property isActivatorAngleF() As Boolean
            Get
                Return _isActivatorAngleSet
            End Get
        End Property

        ''' <summary>
        ''' Set and Get methods for DC Clearance
        ''' </summary>
        Public Property DCClearance() As Double
            Get
                ' Reads DCClearanceM, so the manual-versus-computed choice and the lower bound
                ' both apply, then converts the result to the display height unit.
                Return DCClearanceM / _unitConverter.HeightConversionFactor
            End Get
            Set(ByVal Value As Double)
                ' The display value is converted back with the same factor before it is stored as
                ' the manual clearance, and then the hydraulics are recalculated.
                DCClearanceM = Value * _unitConverter.HeightConversionFactor
                RunHydraulicsCalc(1)
            End Set
        End Property

        ''' <summary>
        ''' Returns the manual clearance while one is set. Otherwise it returns the computed
        ''' _dcClearance, raised to at least 0.5 × MtoInCFac.
        ''' </summary>
        Public Property DCClearanceM() As Double
            Get
                If isDCClearanceF Then
                    Return _dcClearanceManual
                Else
                    Dim clearance As Double = _dcClearance
                    If clearance < 0.5 * _unitConverter.MtoInCFac Then
                        clearance = 0.5 * _unitConverter.MtoInCFac
                    End If
                    Return clearance
                End If
            End Get
            Set(ByVal Value As Double)
                _dcClearanceManual = Value
                ' Assigning zero or a negative value clears the manual flag, which hands control
                ' back to the computed clearance. The stored manual value is kept but then
                ' ignored.
                If Value > 0 Then
                    _isDcClearanceSet = True
                Else
                    _isDcClearanceSet = False
                End If
            End Set
        End Property

        Public ReadOnly Property isDCClearanceF() As Boolean
            Get
                Return _isDcClearanceSet
            End Get
        End Property

        ''' <summary>
        ''' Max No of Separators for the given tower diameter
        ''' </summary>
        Public ReadOnly Property MaxNoOfSeparators() As Double
            Get
                ' Delegates to the rate calculator, passing the tower diameter in inches.
                Return _rateCalculator.NoOfSeparatorsCalcNew(TwrDiaIn)
            End Get
        End Property

        Public ReadOnly Property UFDcmArea() As Double
            Get
                ' The area for one separator from DcmAreaM2(0.15), multiplied by NoOfSeparators
                ' and then converted to the display area unit.
                Return _rateCalculator.DcmAreaM2(0.15) * NoOfSeparators / _unitConverter.AreaConversionFactor
            End Get
        End Property

        Public ReadOnly Property UFPDropAbs() As Double
            Get
                ' Converts the stored pressure drop, which UFPDropmmHg writes directly, into the
                ' absolute pressure-drop display unit.
                Return _ufPressureDrop / _unitConverter.AbsPDropConversionFactor
            End Get
        End Property

        ''' <summary>
        ''' Pressure drop in absolute mmHg.
        ''' </summary>
        Public WriteOnly Property UFPDropmmHg() As Double
            Set(ByVal Value As Double)
                _ufPressureDrop = Value
            End Set
        End Property

        ''' <summary>
        ''' Converts between the stored mmHg value and the tray pressure-drop unit, using a factor
        ''' that depends on liquid density. The getter and setter apply inverse factors, so writing
        ''' a value and reading it back with the same density returns that value.
        ''' </summary>
        Public Property UFPDrop(ByVal LiqDensKgM3 As Double) As Double
            Get
                Return _ufPressureDrop * _unitConverter.PDropmmHgCfac(LiqDensKgM3) / _unitConverter.TrayPDropConversionFactor
            End Get
            Set(ByVal Value As Double)
                _ufPressureDrop = Value * _unitConverter.TrayPDropConversionFactor / _unitConverter.PDropmmHgCfac(LiqDensKgM3)
            End Set
        End Property

        Public Property UFFrothHtLimit() As Double
            Get
                Return _ufFrothHeightLimit
            End Get
            Set(ByVal Value As Double)
                ' Stores the froth height limit as given, with no unit conversion and no
                ' recalculation.
                _ufFrothHeightLimit = Value
            End Set
        End Property

        ''' <summary>
        ''' Copies the metric-default flag to all six downcomer objects and also uses it as
        ''' _isLimitedWidth.
        ''' </summary>
        Public Sub SetMetricDefaultUnits(ByVal isMetric As Boolean)
            _isLimitedWidth = isMetric
            FirstDowncomer.isMetricDefaultUnits = isMetric
            CenterDowncomer.isMetricDefaultUnits = isMetric
            ThirdDowncomer.isMetricDefaultUnits = isMetric
            FourthDowncomer.isMetricDefaultUnits = isMetric
            ThirdDowncomer2.isMetricDefaultUnits = isMetric
            DcmSix.isMetricDefaultUnits = isMetric
        End Sub

        Public WriteOnly Property isMetricDefaultUnit() As Boolean
            Set(ByVal Value As Boolean)
                ' A write-only route to SetMetricDefaultUnits.
                SetMetricDefaultUnits(Value)
            End Set
        End Property

        Public ReadOnly Property isReceiveWdtF() As Boolean
            Get
                ' Starts from the first downcomer's flag, then ORs in the centre downcomer when
                ' isCenterDcm() is true and the third downcomer when intPasses is greater than 2.
                Dim result As Boolean = FirstDowncomer.isReceiveWdtF
                If isCenterDcm() Then
                    If CenterDowncomer.isReceiveWdtF Then
                        result = True
                    End If
                End If
                If intPasses > 2 Then
                    If ThirdDowncomer.isReceiveWdtF Then
                        result = True
                    End If
                End If

                Return result
            End Get
        End Property

        ''' <summary>
        ''' New Ballast method
        ''' </summary>
        Public Property isNewBalMethod() As Boolean
            Get
                Return _useNewBalMethod
            End Get
            Set(ByVal Value As Boolean)
                ' Changing the ballast method reruns the hydraulics. isNewBalMethodset stores the
                ' flag without that rerun.
                _useNewBalMethod = Value
                RunHydraulicsCalc(1)
            End Set
        End Property

        Public WriteOnly Property isNewBalMethodset() As Boolean
            Set(ByVal Value As Boolean)
                _useNewBalMethod = Value
            End Set
        End Property

        ''' <summary>
        ''' DcmClearance Maximum For Ballast Method
        ''' </summary>
        Public ReadOnly Property DCClMax() As Double
            Get
                ' Returns the computed _dcClearance directly. Unlike DCClearanceM, it ignores any
                ' manual value and applies no lower bound.
                Return (_dcClearance) / _unitConverter.HeightConversionFactor
            End Get
        End Property

        ''' <summary>
        ''' Separator Slot Height in Meters.
        ''' </summary>
        Public ReadOnly Property SeparatorSlotHtM() As Double
            Get
                Return _separatorSlotHeight
            End Get
        End Property

        ''' <summary>
        ''' Separator Slot Height in set unit.
        ''' </summary>
        Public ReadOnly Property SeparatorSlotHt() As Double
            Get
                ' This and the other height properties divide the internally stored value by
                ' HeightConversionFactor. The ...M variants return the stored value unchanged.
                Return _separatorSlotHeight / _unitConverter.HeightConversionFactor
            End Get
        End Property

        ''' <summary>
        ''' Separator Height in Meters.
        ''' </summary>
        Public ReadOnly Property SeparatorHtM() As Double
            Get
                Return _separatorHeight
            End Get
        End Property

        ''' <summary>
        ''' Separator Height in set unit.
        ''' </summary>
        Public ReadOnly Property SeparatorHt() As Double
            Get
                Return _separatorHeight / _unitConverter.HeightConversionFactor
            End Get
        End Property

        ''' <summary>
        ''' Separator height from the bottom louver
        ''' </summary>
        Public ReadOnly Property HtToBtmLouver() As Double
            Get
                Return HtToBtmLouverM / _unitConverter.HeightConversionFactor 'In set unit
            End Get
        End Property

        ''' <summary>
        ''' Separator height from the bottom louver in Meter
        ''' </summary>
        Public ReadOnly Property HtToBtmLouverM() As Double
            Get
                ' Subtracts fixed offsets, 0.085 for each slot row beyond the first, and the weir
                ' height from the separator height. For example, height 0.5, 3 rows and weir 0.05
                ' give 0.5 − 0.053 − 0.17 − 0.03 − 0.05 = 0.197. isNetRiseOK checks this value.
                Dim htM As Double = _separatorHeight - 0.053 - (_slotRows - 1) * 0.085 - 0.03 - WeirHtUFM
                Return htM
            End Get
        End Property

        ''' <summary>
        ''' Deflector Ht in set Unit.
        ''' </summary>
        Public ReadOnly Property DeflectorHt() As Double
            Get
                Return _deflectorHeight / _unitConverter.HeightConversionFactor
            End Get
        End Property

        Public ReadOnly Property intRowsOfSlots() As Short
            Get
                Return _slotRows
            End Get
        End Property

        Public Property isLowDPStyle() As Boolean
            Get
                ' The low-DP flag only takes effect for valve type 24. For any other type the
                ' getter reports False, but the stored value is kept.
                If intValveTypeNum = 24 Then
                    Return _lowDpStyleFlag
                End If
                Return False
            End Get
            Set(ByVal Value As Boolean)
                _lowDpStyleFlag = Value
                ' Unlike most setters here, this one reruns the tray geometry calculation instead
                ' of the hydraulics.
                TrayGeomCalc(1, False, False)
            End Set
        End Property

        Public WriteOnly Property isLowDPStyleSet() As Boolean
            Set(ByVal Value As Boolean)
                _lowDpStyleFlag = Value
            End Set
        End Property

        Public Property isUF2Type() As Boolean
            Get
                Return _isUf2TypeFlag
            End Get
            Set(ByVal Value As Boolean)
                ' Setting the UF2 type reruns the hydraulics. isUF2TypeSet stores the flag without
                ' that rerun.
                _isUf2TypeFlag = Value
                RunHydraulicsCalc(1)
            End Set
        End Property

        Public WriteOnly Property isUF2TypeSet() As Boolean
            Set(ByVal Value As Boolean)
                _isUf2TypeFlag = Value
            End Set
        End Property

        ''' <summary>
        ''' Pushes the same tower diameter to all six downcomers and all six panels, whatever the
        ''' panel count.
        ''' </summary>
        Private Sub SetTowerDiameter(ByVal towerDiaM As Double)
            FirstDowncomer.TwrDiaM = towerDiaM
            CenterDowncomer.TwrDiaM = towerDiaM
            ThirdDowncomer.TwrDiaM = towerDiaM
            FourthDowncomer.TwrDiaM = towerDiaM
            ThirdDowncomer2.TwrDiaM = towerDiaM
            DcmSix.TwrDiaM = towerDiaM
            FirstPanel2.TwrDia = towerDiaM
            SecondPanel2.TwrDia = towerDiaM
            ThirdPanel2.TwrDia = towerDiaM
            FourthPanel2.TwrDia = towerDiaM
            FifthPanel2.TwrDia = towerDiaM
            SixthPanel2.TwrDia = towerDiaM
        End Sub

        ''' <summary>
        ''' Copies the ring width to all six downcomer objects.
        ''' </summary>
        Private Sub SetRingWidth(ByVal ringWidthM As Double)
            FirstDowncomer.RingWdtM = ringWidthM
            CenterDowncomer.RingWdtM = ringWidthM
            ThirdDowncomer.RingWdtM = ringWidthM
            FourthDowncomer.RingWdtM = ringWidthM
            ThirdDowncomer2.RingWdtM = ringWidthM
            DcmSix.RingWdtM = ringWidthM
        End Sub

        ''' <summary>
        ''' Copies the envelope width to all six downcomer objects.
        ''' </summary>
        Private Sub SetEnvelopeWidth(ByVal envelopeWidthM As Double)
            FirstDowncomer.EnvelopeWdtM = envelopeWidthM
            CenterDowncomer.EnvelopeWdtM = envelopeWidthM
            ThirdDowncomer.EnvelopeWdtM = envelopeWidthM
            FourthDowncomer.EnvelopeWdtM = envelopeWidthM
            ThirdDowncomer2.EnvelopeWdtM = envelopeWidthM
            DcmSix.EnvelopeWdtM = envelopeWidthM
        End Sub

        ''' <summary>
        ''' Copies the manhole diameter to all six downcomer objects.
        ''' </summary>
        Private Sub SetManholeDiameter(ByVal manholeDiameter As Double)
            FirstDowncomer.ManholeDia = manholeDiameter
            CenterDowncomer.ManholeDia = manholeDiameter
            ThirdDowncomer.ManholeDia = manholeDiameter
            FourthDowncomer.ManholeDia = manholeDiameter
            ThirdDowncomer2.ManholeDia = manholeDiameter
            DcmSix.ManholeDia = manholeDiameter
        End Sub

        ''' <summary>
        ''' Returns 2 only for a baffle tray with exactly 2 or 4 panels whose first half has more
        ''' gross active area than its second half. Otherwise it returns 1. With 4 panels the first
        ''' two panel areas are summed against the last two.
        ''' </summary>
        Private Function GetBaffleFlowCode() As Short
            Dim RowRef As Short = 1
            If _panelCount = 2 Then
                If isBaffleTray Then
                    If FirstPanel2.GrossActiveAreaM2 > SecondPanel2.GrossActiveAreaM2 Then
                        RowRef = 2
                    End If
                End If
            End If
            If _panelCount = 4 Then
                If isBaffleTray Then
                    If FirstPanel2.GrossActiveAreaM2 + SecondPanel2.GrossActiveAreaM2 > ThirdPanel2.GrossActiveAreaM2 + FourthPanel2.GrossActiveAreaM2 Then
                        RowRef = 2
                    End If
                End If
            End If
            Return RowRef
        End Function

        ''' <summary>
        ''' Checks the height to the bottom louver against limits that depend on the valve type. For
        ''' super-frac trays only the upper limit applies. With 0.197, type 7 (0.17–0.2501) and
        ''' types 8 and 36 (0.15–0.2201) pass, while type 9 fails its 0.375 lower limit unless
        ''' isSuperFracTrays is true. Valve types without a Case always return True.
        ''' </summary>
        Public Function isNetRiseOK() As Boolean
            Dim _NetRiseOK As Boolean = True

            Select Case intValveTypeNum
                Case 7
                    If HtToBtmLouverM > 0.2501 Then
                        _NetRiseOK = False
                    End If
                    If Not isSuperFracTrays Then
                        If HtToBtmLouverM < 0.17 Then _NetRiseOK = False
                    End If
                Case 8, 36
                    If HtToBtmLouverM > 0.2201 Then _NetRiseOK = False
                    If Not isSuperFracTrays Then
                        If HtToBtmLouverM < 0.15 Then _NetRiseOK = False
                    End If
                Case 9
                    If HtToBtmLouverM > 0.62501 Then
                        _NetRiseOK = False
                    End If
                    If Not isSuperFracTrays Then
                        If HtToBtmLouverM < 0.375 Then _NetRiseOK = False
                    End If
            End Select

            Return _NetRiseOK
        End Function

        ''' <summary>
        ''' Sets _isDesignValid and a status message. Each failing check leaves its own message, and
        ''' the closing summary message is written only when every check has passed, so a failure
        ''' message is not overwritten.
        ''' </summary>
        Private Sub ValidateDesign()
            _isDesignValid = True
            ' Tray thickness is checked for every valve type except 2, and values outside
            ' 0.02–0.25 inches fail.
            If intValveTypeNum <> 2 Then
                If TrayThkIn < 0.02 Or TrayThkIn > 0.25 Then
                    strDesignMsg = TrayCalcResources.StringTable.ReadString(164)
                    _isDesignValid = False
                End If
            End If

            If intValveTypeNum = 21 Then
                ' strDesignMsg reads _errorMessage, so this failure also sets the status message.
                If TwrDiaM = 0 Then
                    _errorMessage = TrayCalcResources.StringTable.ReadString(223)
                    _isDesignValid = False
                End If
            End If

            If _isDesignValid Then
                ' Valve type 21, baffle trays, dual-flow trays and any tray whose first downcomer
                ' has a positive weir height get one summary message. Every other tray gets the
                ' alternative message.
                If intValveTypeNum = 21 Or isBaffleTray Or isDualflowTray Or FirstDowncomer.WeirHtIn > 0 Then
                    strDesignMsg = TrayCalcResources.StringTable.ReadString(282)
                Else
                    strDesignMsg = TrayCalcResources.StringTable.ReadString(305)
                End If
            End If
        End Sub

    End Class
#End Region
End Namespace
