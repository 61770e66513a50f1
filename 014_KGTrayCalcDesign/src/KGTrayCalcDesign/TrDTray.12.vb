' Works out the width, gross active area, free area, plate area and maximum fraction ratio of each
' tray panel from the tower size and the downcomer geometry already stored on the class. It then
' sets each panel's share of the active area and, for baffle trays, the opening area of each
' downcomer. The first panel is always calculated, and panels two to six follow in order by
' _panelCount. The tray-type flags and the pass count choose which downcomers bound each panel.
' Later panels read values set by earlier ones. _isCalcValid and _errorMessage record any failure,
' and after the first panel a failure ends the run at once.
#Region "Imports"
Imports BelmeRo47.TrayCalcUF
Imports BelmeRo47
Imports AlleRio47.KGLib3
Imports KGUnitConversion47.KGMath.UnitConversion
Imports KGTrayObjects
Imports KGUnitConversion47
Imports KGUnitConversion47.KGMath
Imports KGTrayCalcFlood47
Imports KGTrayCalcPDrop47
Imports KGTrayCalcWeepage47
Imports KGTrayCalcDcm47
Imports KGTrayCalcDesign
Imports AlleRio47
Imports TrayCalcResources

#End Region
Namespace KGTrayCalcDesign
    Partial Public Class TrDTray


#Region "Design"

        ''' <summary>
        ''' Calculates the Active Areas for TrayDesign 
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        Private Sub CalculatePanelAreas()

            ' The same locals are reused for every panel. AffNet becomes the panel's gross active
            ' area, Affa its free area and ComSTAN31PlatemBFOA its plate area. AGross holds the
            ' first downcomer's top gross area, which the first panel's pass-count formulas
            ' subtract.
            Dim Affa, AGross, AffNet, ComSTAN31PlatemBFOA As Double
            Dim WidTemp As Double
            ' This is the divisor for each panel's MaxFracRatioNew. It is assigned together with
            ' AffNet in the branches chosen by pass count.
            Dim MaxGrossAreaM2 As Double
            ' Holds the total from ActiveArea1SqFt or ActiveArea2SqFt, which turns each panel's
            ' gross area into its rtActiveArea share.
            Dim ActiveAreaSqFt As Double

            ' The flag is reset at the start so that a failure from an earlier call does not skip
            ' the later panels at the _isCalcValid test further down. Each width or area check
            ' below can clear it again.
            _isCalcValid = True

            ' The first panel is calculated whatever the pass count. Its edge-to-wall distance and
            ' shifted area are copied straight from the first downcomer, while the later panels
            ' set these per case.
            With FirstPanel2

                .EtoWDistM = FirstDowncomer.TopWdtM
                'For Kittel Tray NOT in design mode.
                .ShiftedAreaSqFt = FirstDowncomer.ShiftedAreaSqFt
                AGross = FirstDowncomer.TopGrossAreaM2

                ' In the baffle branch, the free area starts at the whole tower area, and
                ' disc-and-donut trays keep it. Two passes halve it, so 3.0 m2 gives 1.5. Three or
                ' four passes use the SgmAreaCalc result at the third downcomer's top
                ' centre-to-wall distance, and any other count keeps the full tower area.
                If isBaffleTray Then

                    Affa = TwrAreaM2
                    If Not isDiscAndDonutTray Then
                        Select Case _panelCount
                            Case 2
                                Affa = TwrAreaM2 / 2.0#
                            Case 3, 4
                                Affa = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM, WallDistanceActM)
                        End Select
                    End If
                    ' For baffle trays the gross area and width are simply the first downcomer's
                    ' top net area and top width, with no subtraction.
                    AffNet = FirstDowncomer.TopNetAreaM2
                    WidTemp = FirstDowncomer.TopWdtM

                ElseIf isKittelTray Then

                    'Blank part
                    'Area1 and 2 of downcomer

                    AffNet = TwrAreaM2 - FirstDowncomer.TopNetAreaM2 - CenterDowncomer.BtmNetAreaM2 - _trayFunc.CircleAreaCalc(CenterDowncomer.SupportPipeDiaM)
                    ' Kittel width is half the diameter less the first downcomer's top width and
                    ' half the centre downcomer's bottom width. For example, 3.0 m, 0.4 and 0.6
                    ' give 1.5 - 0.4 - 0.3 = 0.8 m.
                    WidTemp = TwrDiaM / 2.0# - FirstDowncomer.TopWdtM - CenterDowncomer.BtmWdtM / 2.0#
                    ' The free area removes only the first downcomer's top net area. The gross
                    ' area above also removes the centre downcomer's bottom net area and the
                    ' support-pipe circle.
                    Affa = TwrAreaM2 - FirstDowncomer.TopNetAreaM2


                Else

                    ' For other tray types, the pass count picks which downcomer bounds the far
                    ' side of the first panel. A count with no case here leaves WidTemp and AffNet
                    ' at their starting 0, so both checks below fail.
                    Select Case _panelCount
                        Case 1

                            ' With a single pass the panel spans the tower between the two
                            ' downcomers. For example, diameter 2.0, top width 0.3 and receiving
                            ' width 0.25 give 1.45 m.
                            WidTemp = TwrDiaM - FirstDowncomer.TopWdtM - FirstDowncomer.ReceiveWdtM
                            'estimate the AffNet                          
                            AffNet = TwrAreaM2 - AGross - FirstDowncomer.ReceiveAreaM2
                            'estimate the maximum possible Affa based on TopPlate maximum
                            Affa = TwrAreaM2 - FirstDowncomer.TopNetAreaM2
                            'Added the condition of PlateinDC for Blanking Strip of Panel 3.
                            FirstPanel2.isPlateinDC = FirstDowncomer.isPlateinDC
                            ' A single pass takes its plate area from ComputeBottomDowncomerArea.
                            ' The multi-pass cases call ComputeDowncomerHalfArea on the downcomer
                            ' that bounds the panel's far side.
                            ComSTAN31PlatemBFOA = ComputeBottomDowncomerArea()
                            'estimate the MaxGrossArea
                            MaxGrossAreaM2 = TwrAreaM2 - FirstDowncomer.TopGrossAreaM2 - FirstDowncomer.BtmGrossAreaM2

                        Case 2
                            ' The centre receiving width is taken off the diameter before halving.
                            ' For example, (2.0 - 0.2) / 2 - 0.3 = 0.6 m.
                            WidTemp = (TwrDiaM - CenterDowncomer.ReceiveWdtM) / 2.0# - FirstDowncomer.TopWdtM
                            'estimate the AffNet                          
                            AffNet = (TwrAreaM2 - CenterDowncomer.ReceiveAreaM2) / 2.0# - AGross
                            'estimate the maximum possible Affa based on TopPlate maximum
                            Affa = TwrAreaM2 / 2.0# - FirstDowncomer.TopNetAreaM2
                            'Added the condition of PlateinDC for Blanking Strip.
                            FirstPanel2.isPlateinDC = CenterDowncomer.isPlateinDC
                            ComSTAN31PlatemBFOA = ComputeDowncomerHalfArea(CenterDowncomer)
                            'estimate the MaxGrossArea
                            MaxGrossAreaM2 = TwrAreaM2 / 2.0# - FirstDowncomer.TopGrossAreaM2 - CenterDowncomer.BtmGrossAreaM2 / 2.0#

                        Case 3, 4
                            ' The width runs from the first downcomer's top edge to the third
                            ' downcomer's receiving edge, measured as distances from the wall.
                            WidTemp = ThirdDowncomer.RecEtoWDistM - FirstDowncomer.TopWdtM
                            'estimate the AffNet                          
                            If isClampingBarStraight Then
                                ' With straight clamping bars the segment is taken at the third
                                ' downcomer's top edge, not its receiving edge, and the fourth
                                ' downcomer's bottom extra area is added back.
                                AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopEtoWDistM, WallDistanceActM) - AGross + FourthDowncomer.BtmExtraAreaForStraightBarsM2
                            Else
                                AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.RecEtoWDistM, WallDistanceActM) - AGross
                            End If
                            'estimate the maximum possible Affa based on TopPlate maximum
                            Affa = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM, WallDistanceActM) - FirstDowncomer.TopNetAreaM2
                            'Added the condition of PlateinDC for Blanking Strip.
                            FirstPanel2.isPlateinDC = ThirdDowncomer.isPlateinDC
                            ComSTAN31PlatemBFOA = ComputeDowncomerHalfArea(ThirdDowncomer)
                            'estimate the MaxGrossArea
                            MaxGrossAreaM2 = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmEtoWDistM, WallDistanceActM) - FirstDowncomer.TopGrossAreaM2

                        Case 6
                            ' The six-pass layout repeats the three- and four-pass formulas
                            ' against ThirdDowncomer2, with DcmSix supplying the straight-bar
                            ' extra area.
                            WidTemp = ThirdDowncomer2.RecEtoWDistM - FirstDowncomer.TopWdtM
                            'estimate the AffNet                          
                            If isClampingBarStraight Then
                                AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.TopEtoWDistM, WallDistanceActM) - AGross + DcmSix.BtmExtraAreaForStraightBarsM2
                            Else
                                AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.RecEtoWDistM, WallDistanceActM) - AGross
                            End If
                            'estimate the maximum possible Affa based on TopPlate maximum
                            Affa = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.BtmCtoWDistM, WallDistanceActM) - FirstDowncomer.TopNetAreaM2
                            'Added the condition of PlateinDC for Blanking Strip.
                            FirstPanel2.isPlateinDC = ThirdDowncomer2.isPlateinDC
                            ComSTAN31PlatemBFOA = ComputeDowncomerHalfArea(ThirdDowncomer2)
                            'estimate the MaxGrossArea
                            MaxGrossAreaM2 = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.BtmEtoWDistM, WallDistanceActM) - FirstDowncomer.TopGrossAreaM2
                    End Select
                End If

                ' A width of zero or less marks the run invalid and stores 0. The area check for
                ' this panel still runs, but no later panel is calculated because of the
                ' _isCalcValid test below.
                If WidTemp > 0.0# Then
                    .WidthM = WidTemp
                Else
                    _isCalcValid = False
                    _errorMessage = StringTable.ReadString(2519)
                    .WidthM = 0.0#
                End If
                'Prevent UnitConversion error when AffGross and AffNet are mutated from UF.
                If AffNet > 0.0# And Affa > 0.0# Then
                    If .intSFType = 4 Then  'Fully bolted Sieve Tray.
                        ' The MSDTopAreaM2 of the panel is taken off the gross active area. For
                        ' example, 1.20 - 0.05 = 1.15 m2.
                        .SetGrossActiveAreaM2 = AffNet - .MSDTopAreaM2
                    Else
                        .SetGrossActiveAreaM2 = AffNet
                    End If

                    ' The plate area is capped at a quarter of what remains of AffNet after the
                    ' plate. For example, AffNet 4.0 with plate 1.0 gives 1.0 > 0.25 × 3.0, so the
                    ' plate becomes 0.75. The cap uses AffNet before any MSDTopAreaM2 deduction.
                    If _applySieveJetFactor AndAlso blnCPRetainerPlateHO AndAlso (ComSTAN31PlatemBFOA > 0.25 * (AffNet - ComSTAN31PlatemBFOA)) Then ComSTAN31PlatemBFOA = 0.25 * (AffNet - ComSTAN31PlatemBFOA)
                    .PlateAreaM2 = ComSTAN31PlatemBFOA
                    .SetFreeAreaM2 = Affa
                    ' For example, a gross area of 1.2 m2 against a maximum of 1.5 m2 gives a
                    ' ratio of 0.8.
                    .MaxFracRatioNew = AffNet / MaxGrossAreaM2

                Else
                    ' If both the width and area checks fail, this message overwrites the width
                    ' message, so only the area failure is reported.
                    _errorMessage = StringTable.ReadString(2564)
                    _isCalcValid = False
                End If
            End With


            ' All remaining panels depend on the first panel being valid. After each later panel,
            ' a failure returns at once and leaves the ratio and opening-area steps unrun.
            If _isCalcValid Then
                If _panelCount > 1 And _isCalcValid Then
                    With SecondPanel2
                        If isBaffleTray Then

                            ' For disc-and-donut trays the second panel is the centre downcomer's
                            ' top net area and top width. The free area is the whole tower, as it
                            ' is for the first panel.
                            If isDiscAndDonutTray Then
                                AffNet = CenterDowncomer.TopNetAreaM2
                                WidTemp = CenterDowncomer.TopWdtM
                                Affa = TwrAreaM2   'One for the core and the other for Doror
                            Else
                                ' Other baffle trays split either the centre downcomer (two or
                                ' four passes) or the third downcomer (three passes) in half. A
                                ' count with no case here keeps the values left from the first
                                ' panel.
                                Select Case _panelCount
                                    Case 2, 4
                                        AffNet = CenterDowncomer.TopNetAreaM2 / 2.0#
                                        WidTemp = CenterDowncomer.TopWdtM / 2.0#
                                        Affa = TwrAreaM2 / 2.0#
                                        ' This reads FirstPanel2.FreeAreaM2, so the first panel
                                        ' must already be set. For example, a tower of 4.0 m2 with
                                        ' a first free area of 0.8 gives 2.0 - 0.8 = 1.2.
                                        If _panelCount = 4 Then Affa = Affa - FirstPanel2.FreeAreaM2
                                    Case 3
                                        AffNet = ThirdDowncomer.TopNetAreaM2 / 2.0#
                                        WidTemp = ThirdDowncomer.TopWdtM / 2.0#
                                        ' The three-pass free area is the tower less two
                                        ' SgmAreaCalc results: one at the third downcomer's top
                                        ' centre-to-wall distance and one at the first downcomer's
                                        ' top width.
                                        Affa = TwrAreaM2 - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, FirstDowncomer.TopWdtM, WallDistanceActM)
                                End Select
                            End If

                        ElseIf isKittelTray Then

                            ' The Kittel second panel mirrors the first with top and bottom
                            ' swapped. It removes the centre downcomer's top net area, the first
                            ' downcomer's bottom net area and the support-pipe circle.
                            AffNet = TwrAreaM2 - CenterDowncomer.TopNetAreaM2 - FirstDowncomer.BtmNetAreaM2 - _trayFunc.CircleAreaCalc(CenterDowncomer.SupportPipeDiaM)
                            WidTemp = TwrDiaM / 2.0# - FirstDowncomer.BtmWdtM - CenterDowncomer.TopWdtM / 2.0#
                            Affa = TwrAreaM2 - FirstDowncomer.BtmNetAreaM2 - _trayFunc.CircleAreaCalc(CenterDowncomer.SupportPipeDiaM)

                        Else
                            Select Case _panelCount
                                Case 2
                                    ' From the second panel on, each case sets its own
                                    ' edge-to-wall distance and shifted area, where the first
                                    ' panel copied them from the first downcomer.
                                    SecondPanel2.EtoWDistM = FirstDowncomer.ReceiveWdtM
                                    ' The panel runs from the first downcomer's receiving edge to
                                    ' the centre downcomer's top edge. For example, 0.9 - 0.25 =
                                    ' 0.65 m.
                                    WidTemp = CenterDowncomer.TopEtoWDistM - FirstDowncomer.ReceiveWdtM
                                    'Added the /2.0#
                                    AffNet = (TwrAreaM2 - CenterDowncomer.TopGrossAreaM2) / 2.0# - FirstDowncomer.ReceiveAreaM2
                                    Affa = (TwrAreaM2 - CenterDowncomer.TopNetAreaM2) / 2.0#
                                    SecondPanel2.ShiftedAreaSqFt = CenterDowncomer.ShiftedAreaSqFt / 2.0#
                                    'Added the condition of PlateinDC for Blanking Strip.
                                    SecondPanel2.isPlateinDC = FirstDowncomer.isPlateinDC
                                    ComSTAN31PlatemBFOA = ComputeBottomDowncomerArea()

                                    MaxGrossAreaM2 = TwrAreaM2 / 2.0# - CenterDowncomer.TopGrossAreaM2 / 2.0# - FirstDowncomer.BtmGrossAreaM2

                                Case 3
                                    ' The three-pass middle panel starts at the third downcomer's
                                    ' top centre-to-wall distance plus half its top width.
                                    SecondPanel2.EtoWDistM = ThirdDowncomer.TopCtoWDistM + ThirdDowncomer.TopWdtM / 2.0#
                                    ' The width is the diameter less both centre-to-wall distances
                                    ' and half of both the top and receiving widths. For example,
                                    ' 3.0 - 1.0 - 1.0 - 0.15 - 0.1 = 0.75 m.
                                    WidTemp = TwrDiaM - ThirdDowncomer.BtmCtoWDistM - ThirdDowncomer.TopCtoWDistM - ThirdDowncomer.TopWdtM / 2.0# - ThirdDowncomer.ReceiveWdtM / 2.0#
                                    'Added the /2.0#
                                    If isClampingBarStraight Then
                                        ' Straight bars subtract the same segment twice, at the
                                        ' bottom centre distance plus half the top width, then add
                                        ' the extra area. Otherwise two different segments are
                                        ' subtracted, one on each side.
                                        AffNet = TwrAreaM2 - 2.0# * _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmCtoWDistM + ThirdDowncomer.TopWdtM / 2.0#, WallDistanceActM) + ThirdDowncomer.BtmExtraAreaForStraightBarsM2
                                    Else
                                        AffNet = TwrAreaM2 - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmCtoWDistM + ThirdDowncomer.ReceiveWdtM / 2.0#, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM + ThirdDowncomer.TopWdtM / 2.0#, WallDistanceActM)
                                    End If
                                    Affa = TwrAreaM2 - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM + ThirdDowncomer.TopWdtM / 2.0#, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM, WallDistanceActM)
                                    SecondPanel2.ShiftedAreaSqFt = ThirdDowncomer.ShiftedAreaSqFt / 2.0#
                                    'Added the condition of PlateinDC for Blanking Strip.
                                    SecondPanel2.isPlateinDC = ThirdDowncomer.isPlateinDC
                                    ComSTAN31PlatemBFOA = ComputeDowncomerHalfArea(ThirdDowncomer)
                                    ' The maximum gross area removes both segments and then half
                                    ' of the third downcomer's bottom and top gross areas.
                                    MaxGrossAreaM2 = TwrAreaM2 - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmCtoWDistM, WallDistanceActM) - ThirdDowncomer.BtmGrossAreaM2 / 2.0# - ThirdDowncomer.TopGrossAreaM2 / 2.0#

                                Case 4
                                    ' EtoWDistM is set first because the width on the next line is
                                    ' measured from it. Swapping the two lines would use a stale
                                    ' distance.
                                    SecondPanel2.EtoWDistM = ThirdDowncomer.BtmCtoWDistM + ThirdDowncomer.ReceiveWdtM / 2.0#
                                    WidTemp = CenterDowncomer.TopEtoWDistM - SecondPanel2.EtoWDistM
                                    'Added the /2.0#
                                    If isClampingBarStraight Then
                                        AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, CenterDowncomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmCtoWDistM + ThirdDowncomer.TopWdtM / 2.0#, WallDistanceActM) + ThirdDowncomer.BtmExtraAreaForStraightBarsM2

                                    Else
                                        AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, CenterDowncomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmCtoWDistM + ThirdDowncomer.ReceiveWdtM / 2.0#, WallDistanceActM)
                                    End If
                                    Affa = _trayFunc.SgmAreaCalc(TwrDiaM, CenterDowncomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM, WallDistanceActM)
                                    SecondPanel2.ShiftedAreaSqFt = CenterDowncomer.ShiftedAreaSqFt / 2.0#
                                    'Added the condition of PlateinDC for Blanking Strip.
                                    SecondPanel2.isPlateinDC = ThirdDowncomer.isPlateinDC
                                    ComSTAN31PlatemBFOA = ComputeDowncomerHalfArea(ThirdDowncomer)
                                    MaxGrossAreaM2 = TwrAreaM2 / 2.0# - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmCtoWDistM, WallDistanceActM) - CenterDowncomer.TopGrossAreaM2 / 2.0# - ThirdDowncomer.BtmGrossAreaM2 / 2.0#

                                Case 6
                                    ' The six-pass second panel lies between ThirdDowncomer2's
                                    ' receiving side and ThirdDowncomer's top edge, and takes its
                                    ' shifted area from FourthDowncomer.
                                    SecondPanel2.EtoWDistM = ThirdDowncomer2.BtmCtoWDistM + ThirdDowncomer2.ReceiveWdtM / 2.0#
                                    WidTemp = ThirdDowncomer.TopEtoWDistM - SecondPanel2.EtoWDistM
                                    'Added the /2.0#
                                    If isClampingBarStraight Then
                                        AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.BtmCtoWDistM + ThirdDowncomer2.TopWdtM / 2.0#, WallDistanceActM) + ThirdDowncomer2.BtmExtraAreaForStraightBarsM2
                                    Else
                                        AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.BtmCtoWDistM + ThirdDowncomer2.ReceiveWdtM / 2.0#, WallDistanceActM)
                                    End If
                                    Affa = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.BtmCtoWDistM, WallDistanceActM)
                                    SecondPanel2.ShiftedAreaSqFt = FourthDowncomer.ShiftedAreaSqFt / 2.0#
                                    'Added the condition of PlateinDC for Blanking Strip.
                                    SecondPanel2.isPlateinDC = ThirdDowncomer2.isPlateinDC
                                    ComSTAN31PlatemBFOA = ComputeDowncomerHalfArea(ThirdDowncomer2)
                                    MaxGrossAreaM2 = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.BtmCtoWDistM, WallDistanceActM) - ThirdDowncomer2.BtmGrossAreaM2 / 2.0#
                            End Select
                        End If

                        ' This is the same width check as for the first panel, but it reads its
                        ' own string-table entry.
                        If WidTemp > 0.0# Then
                            .WidthM = WidTemp
                        Else
                            _errorMessage = StringTable.ReadString(2621)
                            _isCalcValid = False
                            .WidthM = 0.0#
                        End If
                        'Prevent UnitConversion error when AffGross and AffNet are mutated from UF.
                        If AffNet > 0.0# And Affa > 0.0# Then
                            If .intSFType = 4 Then  'Fully bolted Sieve Tray.
                                .SetGrossActiveAreaM2 = AffNet - .MSDTopAreaM2
                            Else
                                .SetGrossActiveAreaM2 = AffNet
                            End If

                            If _applySieveJetFactor AndAlso blnCPRetainerPlateHO AndAlso (ComSTAN31PlatemBFOA > 0.25 * (AffNet - ComSTAN31PlatemBFOA)) Then ComSTAN31PlatemBFOA = 0.25 * (AffNet - ComSTAN31PlatemBFOA)
                            .PlateAreaM2 = ComSTAN31PlatemBFOA
                            .SetFreeAreaM2 = Affa
                            .MaxFracRatioNew = AffNet / MaxGrossAreaM2
                        Else
                            ' Here the gross and free areas are also zeroed on failure.
                            _errorMessage = StringTable.ReadString(2666)
                            _isCalcValid = False
                            .SetGrossActiveAreaM2 = 0.0#
                            .SetFreeAreaM2 = 0.0#
                        End If
                    End With

                    ' Returning here skips panels three to six, the rtActiveArea shares and the
                    ' opening areas.
                    If Not _isCalcValid Then
                        Return
                    End If
                End If

                If _panelCount > 2 And _isCalcValid Then
                    With ThirdPanel2
                        If isBaffleTray Then
                            ' A baffle tray's third panel is half of the third downcomer's top net
                            ' area and width. The free area is the same segment used for the first
                            ' panel's three- and four-pass free area.
                            AffNet = ThirdDowncomer.TopNetAreaM2 / 2.0#
                            WidTemp = ThirdDowncomer.TopWdtM / 2.0#
                            Affa = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM, WallDistanceActM)
                        Else
                            ' Counts 3 and 4 take this branch, and any count from 5 up takes the
                            ' other.
                            If _panelCount < 5 Then
                                ThirdPanel2.EtoWDistM = FirstDowncomer.ReceiveWdtM
                                WidTemp = ThirdDowncomer.TopEtoWDistM - FirstDowncomer.ReceiveWdtM
                                'Added the /2.0#
                                Affa = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopEtoWDistM, WallDistanceActM)
                                ' The free area is the whole segment up to the third downcomer's
                                ' top edge, and the gross area removes the first downcomer's
                                ' receiving area. For example, 1.10 - 0.15 = 0.95 m2.
                                AffNet = Affa - FirstDowncomer.ReceiveAreaM2
                                ThirdPanel2.ShiftedAreaSqFt = ThirdDowncomer.ShiftedAreaSqFt / 2.0#
                                'Added the condition of PlateinDC for Blanking Strip.
                                ThirdPanel2.isPlateinDC = FirstDowncomer.isPlateinDC
                                ComSTAN31PlatemBFOA = ComputeBottomDowncomerArea()
                                MaxGrossAreaM2 = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopEtoWDistM, WallDistanceActM) - FirstDowncomer.BtmGrossAreaM2

                            Else
                                ThirdPanel2.EtoWDistM = ThirdDowncomer.TopCtoWDistM + ThirdDowncomer.TopWdtM / 2.0#
                                ' In six-pass trays the third panel runs from the third
                                ' downcomer's top side to the centre downcomer's receiving edge.
                                ' The distance is set on the panel first and then reused in the
                                ' width.
                                WidTemp = CenterDowncomer.RecEtoWDistM - ThirdPanel2.EtoWDistM
                                'Added the /2.0#
                                If isClampingBarStraight Then
                                    AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, CenterDowncomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM + ThirdDowncomer.TopWdtM / 2.0#, WallDistanceActM) + CenterDowncomer.BtmExtraAreaForStraightBarsM2
                                Else
                                    AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, CenterDowncomer.RecEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM + ThirdDowncomer.TopWdtM / 2.0#, WallDistanceActM)
                                End If

                                Affa = _trayFunc.SgmAreaCalc(TwrDiaM, CenterDowncomer.RecEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM, WallDistanceActM)
                                ThirdPanel2.ShiftedAreaSqFt = ThirdDowncomer.ShiftedAreaSqFt / 2.0#
                                'Added the condition of PlateinDC for Blanking Strip.
                                ThirdPanel2.isPlateinDC = CenterDowncomer.isPlateinDC
                                ComSTAN31PlatemBFOA = ComputeDowncomerHalfArea(CenterDowncomer)
                                ' The maximum gross area uses the same formula as the four-pass
                                ' fourth panel: half the tower less one segment and half of two
                                ' downcomer gross areas.
                                MaxGrossAreaM2 = TwrAreaM2 / 2.0# - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM, WallDistanceActM) - CenterDowncomer.BtmGrossAreaM2 / 2.0# - ThirdDowncomer.TopGrossAreaM2 / 2.0#

                            End If
                        End If

                        If WidTemp > 0.0# Then
                            .WidthM = WidTemp
                        Else
                            _errorMessage = StringTable.ReadString(2723)
                            _isCalcValid = False
                            .WidthM = 0.0#
                        End If
                        'Prevent UnitConversion error when AffGross and AffNet are mutated from UF.
                        If AffNet > 0.0# And Affa > 0.0# Then
                            If .intSFType = 4 Then  'Fully bolted Sieve Tray.
                                .SetGrossActiveAreaM2 = AffNet - .MSDTopAreaM2
                            Else
                                .SetGrossActiveAreaM2 = AffNet
                            End If

                            If _applySieveJetFactor AndAlso blnCPRetainerPlateHO AndAlso (ComSTAN31PlatemBFOA > 0.25 * (AffNet - ComSTAN31PlatemBFOA)) Then ComSTAN31PlatemBFOA = 0.25 * (AffNet - ComSTAN31PlatemBFOA)
                            .PlateAreaM2 = ComSTAN31PlatemBFOA
                            .SetFreeAreaM2 = Affa
                            .MaxFracRatioNew = AffNet / MaxGrossAreaM2
                        Else
                            _errorMessage = StringTable.ReadString(2768)
                            _isCalcValid = False
                        End If

                    End With

                    If Not _isCalcValid Then
                        Return
                    End If
                End If

                If _panelCount > 3 And _isCalcValid Then
                    With FourthPanel2
                        If isBaffleTray Then
                            AffNet = ThirdDowncomer.TopNetAreaM2 / 2.0#
                            WidTemp = ThirdDowncomer.TopWdtM / 2.0#
                            ' This reads ThirdPanel2.FreeAreaM2, so the third panel must be
                            ' calculated before this one.
                            Affa = TwrAreaM2 / 2.0# - ThirdPanel2.FreeAreaM2
                        ElseIf _panelCount < 5 Then
                            .EtoWDistM = ThirdDowncomer.TopCtoWDistM + ThirdDowncomer.TopWdtM / 2.0#
                            ' The width uses the EtoWDistM just set. For example, (2.0 - 0.2) / 2
                            ' - 0.75 = 0.15 m.
                            WidTemp = (TwrDiaM - CenterDowncomer.ReceiveWdtM) / 2.0# - .EtoWDistM
                            Affa = TwrAreaM2 / 2.0# - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM + ThirdDowncomer.TopWdtM / 2.0#, WallDistanceActM)
                            ' The gross area is the free area less half of the centre downcomer's
                            ' receiving area.
                            AffNet = Affa - CenterDowncomer.ReceiveAreaM2 / 2.0#
                            FourthPanel2.ShiftedAreaSqFt = ThirdDowncomer.ShiftedAreaSqFt / 2.0#
                            'Added the condition of PlateinDC for Blanking Strip.
                            FourthPanel2.isPlateinDC = CenterDowncomer.isPlateinDC
                            ComSTAN31PlatemBFOA = ComputeDowncomerHalfArea(CenterDowncomer)
                            MaxGrossAreaM2 = TwrAreaM2 / 2.0# - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM, WallDistanceActM) - CenterDowncomer.BtmGrossAreaM2 / 2.0# - ThirdDowncomer.TopGrossAreaM2 / 2.0#
                        Else
                            ' In six-pass trays the fourth panel repeats the three- and four-pass
                            ' third-panel layout against ThirdDowncomer2, taking its shifted area
                            ' from DcmSix.
                            .EtoWDistM = FirstDowncomer.ReceiveWdtM
                            WidTemp = ThirdDowncomer2.TopEtoWDistM - FirstDowncomer.ReceiveWdtM
                            Affa = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.TopEtoWDistM, WallDistanceActM)
                            AffNet = Affa - FirstDowncomer.ReceiveAreaM2
                            FourthPanel2.ShiftedAreaSqFt = DcmSix.ShiftedAreaSqFt / 2.0#
                            'Added the condition of PlateinDC for Blanking Strip.
                            FourthPanel2.isPlateinDC = FirstDowncomer.isPlateinDC
                            ComSTAN31PlatemBFOA = ComputeBottomDowncomerArea()
                            MaxGrossAreaM2 = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.TopEtoWDistM, WallDistanceActM) - FirstDowncomer.BtmGrossAreaM2
                        End If

                        If WidTemp > 0.0# Then
                            .WidthM = WidTemp
                        Else
                            _errorMessage = StringTable.ReadString(2825)
                            _isCalcValid = False
                            .WidthM = 0.0#
                        End If
                        'Prevent UnitConversion error when AffGross and AffNet are mutated from UF.
                        If AffNet > 0.0# And Affa > 0.0# Then
                            If .intSFType = 4 Then  'Fully bolted Sieve Tray.
                                .SetGrossActiveAreaM2 = AffNet - .MSDTopAreaM2
                            Else
                                .SetGrossActiveAreaM2 = AffNet
                            End If
                            If _applySieveJetFactor AndAlso blnCPRetainerPlateHO AndAlso (ComSTAN31PlatemBFOA > 0.25 * (AffNet - ComSTAN31PlatemBFOA)) Then ComSTAN31PlatemBFOA = 0.25 * (AffNet - ComSTAN31PlatemBFOA)
                            .PlateAreaM2 = ComSTAN31PlatemBFOA
                            .SetFreeAreaM2 = Affa
                            .MaxFracRatioNew = AffNet / MaxGrossAreaM2
                        Else
                            _errorMessage = StringTable.ReadString(2870)
                            _isCalcValid = False
                        End If
                    End With

                    If Not _isCalcValid Then
                        Return
                    End If
                End If

                ' Panels five and six are calculated only for counts above 4 and have no tray-type
                ' branches. The baffle and Kittel flags are not read here.
                If _panelCount > 4 And _isCalcValid Then
                    With FifthPanel2

                        .EtoWDistM = ThirdDowncomer2.TopCtoWDistM + ThirdDowncomer2.TopWdtM / 2.0#
                        ' The fifth panel lies between ThirdDowncomer2's top side and
                        ' ThirdDowncomer's receiving edge.
                        WidTemp = ThirdDowncomer.RecEtoWDistM - .EtoWDistM
                        'Added the /2.0#
                        If isClampingBarStraight Then
                            AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.TopCtoWDistM + ThirdDowncomer2.TopWdtM / 2.0#, WallDistanceActM) + FourthDowncomer.BtmExtraAreaForStraightBarsM2
                        Else
                            AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmCtoWDistM - ThirdDowncomer.ReceiveWdtM / 2.0#, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.TopCtoWDistM + ThirdDowncomer2.TopWdtM / 2.0#, WallDistanceActM)
                        End If
                        Affa = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.TopCtoWDistM, WallDistanceActM)
                        .ShiftedAreaSqFt = ThirdDowncomer2.ShiftedAreaSqFt / 2.0#
                        'Added the condition of PlateinDC for Blanking Strip.
                        FifthPanel2.isPlateinDC = ThirdDowncomer.isPlateinDC
                        ComSTAN31PlatemBFOA = ComputeDowncomerHalfArea(ThirdDowncomer)
                        MaxGrossAreaM2 = _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer2.TopCtoWDistM, WallDistanceActM) - ThirdDowncomer2.TopGrossAreaM2 / 2.0#

                        If WidTemp > 0.0# Then
                            .WidthM = WidTemp
                        Else
                            _errorMessage = StringTable.ReadString(2927)
                            _isCalcValid = False
                            .WidthM = 0.0#
                        End If
                        'Prevent UnitConversion error when AffGross and AffNet are mutated from UF.
                        If AffNet > 0.0# And Affa > 0.0# Then
                            If .intSFType = 4 Then  'Fully bolted Sieve Tray.
                                .SetGrossActiveAreaM2 = AffNet - .MSDTopAreaM2
                            Else
                                .SetGrossActiveAreaM2 = AffNet
                            End If
                            ' The plate area is stored as ComputeDowncomerHalfArea returned it. No
                            ' sieve-jet cap is applied to panels five and six.
                            .PlateAreaM2 = ComSTAN31PlatemBFOA
                            .SetFreeAreaM2 = Affa
                            .MaxFracRatioNew = AffNet / MaxGrossAreaM2
                        Else
                            _errorMessage = StringTable.ReadString(2972)
                            _isCalcValid = False
                        End If
                    End With


                    ' A failure in the fifth panel returns before the sixth panel is calculated.
                    If Not _isCalcValid Then
                        Return
                    End If

                    ' The sixth panel's width, gross area and free area follow the four-pass
                    ' second-panel formulas. Its maximum gross area instead uses the third
                    ' downcomer's top centre-to-wall segment and top gross area.
                    With SixthPanel2

                        .EtoWDistM = ThirdDowncomer.BtmCtoWDistM + ThirdDowncomer.ReceiveWdtM / 2.0#
                        WidTemp = CenterDowncomer.TopEtoWDistM - .EtoWDistM
                        'Added the /2.0#
                        If isClampingBarStraight Then
                            AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, CenterDowncomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmCtoWDistM + ThirdDowncomer.TopWdtM / 2.0#, WallDistanceActM) + ThirdDowncomer.BtmExtraAreaForStraightBarsM2
                        Else
                            AffNet = _trayFunc.SgmAreaCalc(TwrDiaM, CenterDowncomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmCtoWDistM + ThirdDowncomer.ReceiveWdtM / 2.0#, WallDistanceActM)
                        End If
                        Affa = _trayFunc.SgmAreaCalc(TwrDiaM, CenterDowncomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.BtmCtoWDistM, WallDistanceActM)
                        'Added /2.0#
                        .ShiftedAreaSqFt = CenterDowncomer.ShiftedAreaSqFt / 2.0#
                        'Added the condition of PlateinDC for Blanking Strip.
                        SixthPanel2.isPlateinDC = ThirdDowncomer.isPlateinDC
                        ComSTAN31PlatemBFOA = ComputeDowncomerHalfArea(ThirdDowncomer)
                        MaxGrossAreaM2 = TwrAreaM2 / 2.0# - _trayFunc.SgmAreaCalc(TwrDiaM, ThirdDowncomer.TopCtoWDistM, WallDistanceActM) - CenterDowncomer.BtmGrossAreaM2 / 2.0# - ThirdDowncomer.TopGrossAreaM2 / 2.0#

                        If WidTemp > 0.0# Then
                            .WidthM = WidTemp
                        Else
                            _errorMessage = StringTable.ReadString(3029)
                            _isCalcValid = False
                            .WidthM = 0.0#
                        End If

                        'Prevent UnitConversion error when AffGross and AffNet are mutated from UF.
                        If AffNet > 0.0# And Affa > 0.0# Then
                            If .intSFType = 4 Then  'Fully bolted Sieve Tray.
                                .SetGrossActiveAreaM2 = AffNet - .MSDTopAreaM2
                            Else
                                .SetGrossActiveAreaM2 = AffNet
                            End If
                            .PlateAreaM2 = ComSTAN31PlatemBFOA
                            .SetFreeAreaM2 = Affa
                            .MaxFracRatioNew = AffNet / MaxGrossAreaM2
                        Else
                            _errorMessage = StringTable.ReadString(3074)
                            _isCalcValid = False
                        End If
                    End With

                    If Not _isCalcValid Then
                        Return
                    End If

                End If

                ' Each panel's share is its gross active area divided by the total for its group.
                ' Any other pass count leaves rtActiveArea untouched.
                Select Case _panelCount                 'Calculate the Active Areas for 1, 2, 3, 4 and 6 pass's sub-sector IDs
                    Case 1
                        FirstPanel2.rtActiveArea = 1.0#

                    Case 2
                        ' Kittel and disc-and-donut trays give both panels a full share of 1.0,
                        ' and other two-pass trays split it 0.5 and 0.5.
                        If isKittelTray Or isDiscAndDonutTray Then
                            FirstPanel2.rtActiveArea = 1.0#
                            SecondPanel2.rtActiveArea = 1.0#
                        Else
                            FirstPanel2.rtActiveArea = 0.5
                            SecondPanel2.rtActiveArea = 0.5
                        End If
                    Case 3
                        ' For example, a panel gross area of 12 ft2 against a total of 40 ft2
                        ' gives 0.3. A total of zero or less leaves the ratios unchanged.
                        ActiveAreaSqFt = ActiveArea1SqFt(False)
                        If ActiveAreaSqFt > 0.0# Then
                            FirstPanel2.rtActiveArea = FirstPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                            SecondPanel2.rtActiveArea = SecondPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                            ThirdPanel2.rtActiveArea = ThirdPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                        End If
                    Case 4
                        ActiveAreaSqFt = ActiveArea1SqFt(False)
                        If ActiveAreaSqFt > 0.0# Then
                            FirstPanel2.rtActiveArea = FirstPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                            SecondPanel2.rtActiveArea = SecondPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                        End If

                        ' In four- and six-pass trays the panels fall into two groups. The first
                        ' group is divided by ActiveArea1SqFt and the second by ActiveArea2SqFt.
                        ActiveAreaSqFt = ActiveArea2SqFt(False)
                        If ActiveAreaSqFt > 0.0# Then
                            ThirdPanel2.rtActiveArea = ThirdPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                            FourthPanel2.rtActiveArea = FourthPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                        End If
                    Case 6
                        ActiveAreaSqFt = ActiveArea1SqFt(False)
                        If ActiveAreaSqFt > 0.0# Then
                            FirstPanel2.rtActiveArea = FirstPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                            SecondPanel2.rtActiveArea = SecondPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                            ThirdPanel2.rtActiveArea = ThirdPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                        End If
                        ActiveAreaSqFt = ActiveArea2SqFt(False)
                        If ActiveAreaSqFt > 0.0# Then
                            FourthPanel2.rtActiveArea = FourthPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                            FifthPanel2.rtActiveArea = FifthPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                            SixthPanel2.rtActiveArea = SixthPanel2.GrossActiveAreaSqFt / ActiveAreaSqFt
                        End If
                End Select

                'Determines the calculated Opening Area for each Type of Trays
                If isBaffleTray Then
                    ' Opening areas are chosen by intPasses, not _panelCount, and are in square
                    ' feet, so the tower figures come from their Ft variants.
                    Select Case intPasses
                        Case 1
                            ' A single pass leaves the tower area less the first downcomer's top
                            ' net area.
                            FirstDowncomer.OpeningAreaCalcFt2 = TwrAreaFt2 - FirstDowncomer.TopNetAreaSqFt
                        Case 2
                            If isDiscAndDonutTray Then
                                ' Each disc-and-donut downcomer's opening is the tower less the
                                ' other downcomer's top net area. For example, 30 - 10 = 20 ft2.
                                FirstDowncomer.OpeningAreaCalcFt2 = TwrAreaFt2 - CenterDowncomer.TopNetAreaSqFt
                                CenterDowncomer.OpeningAreaCalcFt2 = TwrAreaFt2 - FirstDowncomer.TopNetAreaSqFt
                            Else
                                ' With a 30 ft2 tower, a centre net area of 6 gives the first
                                ' downcomer 12. A first net area of 5 gives the centre 30 - 10 =
                                ' 20.
                                FirstDowncomer.OpeningAreaCalcFt2 = (TwrAreaFt2 - CenterDowncomer.TopNetAreaSqFt) / 2.0#
                                CenterDowncomer.OpeningAreaCalcFt2 = TwrAreaFt2 - 2.0# * FirstDowncomer.TopNetAreaSqFt
                            End If
                        Case 3
                            ' The wall distance is stored in metres, so it is divided by MtoFtCFac
                            ' to match the other arguments, which are in feet.
                            FirstDowncomer.OpeningAreaCalcFt2 = _trayFunc.SgmAreaCalc(TwrDiaFt, ThirdDowncomer.TopEtoWDistFt,
                                                                      WallDistanceActM / _unitConverter.MtoFtCFac)
                            ' This needs the first downcomer's opening from the line above, so the
                            ' two assignments must stay in this order.
                            ThirdDowncomer.OpeningAreaCalcFt2 = TwrAreaFt2 - FirstDowncomer.TopNetAreaSqFt _
                                                        - ThirdDowncomer.TopNetAreaSqFt - FirstDowncomer.OpeningAreaCalcFt2

                        Case 4
                            FirstDowncomer.OpeningAreaCalcFt2 = _trayFunc.SgmAreaCalc(TwrDiaFt, ThirdDowncomer.TopEtoWDistFt,
                                                                      WallDistanceActM / _unitConverter.MtoFtCFac)
                            ' The centre opening uses the first downcomer's opening just computed.
                            ' The third downcomer then gets half of what the tower leaves after
                            ' twice the first net area and the centre net area.
                            CenterDowncomer.OpeningAreaCalcFt2 = TwrAreaFt2 - 2 * ThirdDowncomer.TopNetAreaSqFt - 2 * FirstDowncomer.OpeningAreaCalcFt2
                            ThirdDowncomer.OpeningAreaCalcFt2 = (TwrAreaFt2 - 2 * FirstDowncomer.TopNetAreaSqFt - CenterDowncomer.TopNetAreaSqFt) / 2.0#

                    End Select
                End If
            End If

        End Sub

#End Region

    End Class
End Namespace
