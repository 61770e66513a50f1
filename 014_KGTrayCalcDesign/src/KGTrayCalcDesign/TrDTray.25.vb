' Sizes the weirs and downcomer bottoms of a multi-pass tray in proportion to how much of each
' panel's area (or unit count) feeds them, and sets the center downcomer's top width so its area
' matches the outer downcomers. EstimateWeirs clears the preset weir and chord values on all six
' downcomer objects and runs a geometry pass. It then rescales top weir lengths by panel ratios
' for 3, 4 or 6 panels, runs a second geometry pass, and shortens effective bottom chords by
' clearance or escape-area ratios. Last, it enforces a 25/65 floor and can end with a hydraulic
' Recalculate. EstimateCenterDcmNew loops with _trayFunc.Iterate on the center downcomer width.
' Both methods keep _isIterating True around geometry work and change _hasConverged before the
' geometry calls.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace KGTrayCalcDesign
Partial Public Class TrDTray
	
#Region "Global declarations of calculations related objects"

    

#End Region

#Region "Global constants or private variables declarations"

#End Region

#Region "Global Private declarations"

#End Region


#Region "Tray Weir estimation design program"

    ''' <summary>
    ''' isHydrCalcNeed decides whether the final Recalculate runs, and isUnitsSet is passed
    ''' unchanged to both TrayGeomCalc calls and to Recalculate.
    ''' </summary>
    Public Sub EstimateWeirs(Optional ByVal isHydrCalcNeed As Boolean = True, Optional ByVal isMessage As Boolean = False, Optional ByVal isUnitsSet As Boolean = False)
        ' Trays with fewer than three panels are left as they are. A count of three or more that
        ' matches no Case below, such as 5, skips the weir proportioning but still gets both
        ' geometry passes and the bottom-chord steps.
        If _panelCount < 3 Then Exit Sub
        FirstDowncomer.PctBlTopWeirSet = 0 'Initializing to zero so that better estimates is made.
        CenterDowncomer.PctBlTopWeirSet = 0
        ThirdDowncomer.PctBlTopWeirSet = 0
        FourthDowncomer.PctBlTopWeirSet = 0
        ThirdDowncomer2.PctBlTopWeirSet = 0
        DcmSix.PctBlTopWeirSet = 0

        FirstDowncomer.PctBlBtmChordSet = 0
        CenterDowncomer.PctBlBtmChordSet = 0
        ThirdDowncomer.PctBlBtmChordSet = 0
        FourthDowncomer.PctBlBtmChordSet = 0
        ThirdDowncomer2.PctBlBtmChordSet = 0
        DcmSix.PctBlBtmChordSet = 0

        ' Every downcomer is cleared, including those a 3 or 4 panel tray does not use, so no
        ' value set by an earlier call survives into the geometry pass.
        FirstDowncomer.SetTopWeirLgt = 0
        CenterDowncomer.SetTopWeirLgt = 0
        ThirdDowncomer.SetTopWeirLgt = 0
        FourthDowncomer.SetTopWeirLgt = 0
        ThirdDowncomer2.SetTopWeirLgt = 0
        DcmSix.SetTopWeirLgt = 0

        FirstDowncomer.TopWeirLgtM = 0
        CenterDowncomer.TopWeirLgtM = 0
        ThirdDowncomer.TopWeirLgtM = 0
        FourthDowncomer.TopWeirLgtM = 0
        ThirdDowncomer2.TopWeirLgtM = 0
        DcmSix.TopWeirLgtM = 0

        FirstDowncomer.BtmEfChordLgtM = 0
        CenterDowncomer.BtmEfChordLgtM = 0
        ThirdDowncomer.BtmEfChordLgtM = 0
        FourthDowncomer.BtmEfChordLgtM = 0
        ThirdDowncomer2.BtmEfChordLgtM = 0
        DcmSix.BtmEfChordLgtM = 0

        'do not create weirs now
        _hasConverged = False
        _isIterating = True  'i am calculating in metric units
        ' First geometry pass, with mode 0. The proportioning below reads each downcomer's
        ' TopWeirLgt as it stands after this call.
        TrayGeomCalc(0, True, isUnitsSet)
        Dim dblUnit As Double
        Dim logit As Boolean
        Dim isFeet As Boolean
        Dim dmeMin As Double 'minimum vertical triangular subchord for deck mounted weir
        Dim uClear As Double
        Dim dblDcmAreaFrac As Double
        Dim dblPnl13Frac As Double
        Dim leastDcmArea As Double 'portion of top for smallest top downcomer
        Dim minTop As Double 'least possible top downcomer width for specific pitch
        Dim pnl1Area, pnl2Area, pnl3Area, pnl4Area, pnl5Area, pnl6Area As Double
        ' These trays compare panels by open area in square feet and all others by unit count.
        ' Only ratios of these values are used below, so the unit of measure cancels out.
        If isSFrType3or4Trays Or isSFTraysWithMFOr3T Then
            pnl1Area = FirstPanel2.OpenAreaSqFt
            pnl2Area = SecondPanel2.OpenAreaSqFt
            pnl3Area = ThirdPanel2.OpenAreaSqFt
            pnl4Area = FourthPanel2.OpenAreaSqFt
            pnl5Area = FifthPanel2.OpenAreaSqFt
            pnl6Area = SixthPanel2.OpenAreaSqFt
        Else
            pnl1Area = FirstPanel2.Units
            pnl2Area = SecondPanel2.Units
            pnl3Area = ThirdPanel2.Units
            pnl4Area = FourthPanel2.Units
            pnl5Area = FifthPanel2.Units
            pnl6Area = SixthPanel2.Units

        End If

        Select Case _panelCount
            Case 3
                ' If any panel measure is zero, all three are replaced by gross active area
                ' together. This keeps the ratios on one basis and keeps the divisions below away
                ' from zero.
                If pnl1Area = 0 Or pnl2Area = 0 Or pnl3Area = 0 Then
                    pnl1Area = FirstPanel2.GrossActiveArea
                    pnl2Area = SecondPanel2.GrossActiveArea
                    pnl3Area = ThirdPanel2.GrossActiveArea
                End If
                With ThirdDowncomer
                    ' The largest panel-measure-per-weir-length ratio becomes the common ratio,
                    ' and each weir is set to its panel measure over it. Example: panels 100, 200,
                    ' 100 with weirs 50, 50, 50 give ratios 2, 4, 2, so the common ratio is 4 and
                    ' the weirs become 25, 50, 25.
                    dblDcmAreaFrac = pnl1Area / FirstDowncomer.TopWeirLgt
                    If dblDcmAreaFrac < pnl2Area / .TopWeirLgt Then
                        dblDcmAreaFrac = pnl2Area / .TopWeirLgt
                    End If
                    If dblDcmAreaFrac < pnl3Area / FourthDowncomer.TopWeirLgt Then
                        dblDcmAreaFrac = pnl3Area / FourthDowncomer.TopWeirLgt
                    End If

                    FirstDowncomer.TopWeirLgt = pnl1Area / dblDcmAreaFrac
                    .TopWeirLgt = pnl2Area / dblDcmAreaFrac
                    FourthDowncomer.TopWeirLgt = pnl3Area / dblDcmAreaFrac

                End With

            Case 4
                If pnl1Area = 0 Or pnl2Area = 0 Or pnl3Area = 0 Or pnl4Area = 0 Then
                    pnl1Area = FirstPanel2.GrossActiveArea
                    pnl2Area = SecondPanel2.GrossActiveArea
                    pnl3Area = ThirdPanel2.GrossActiveArea
                    pnl4Area = FourthPanel2.GrossActiveArea
                End If
                logit = AllPassesHaveInputs()

                If isUnitsF Then
                    isFeet = True
                Else
                    isFeet = False
                End If
                ' The center weir is scaled from the first weir by the pnl1/pnl2 ratio. Example:
                ' panels 80 and 100 give 0.8, so a first weir of 40 yields a center weir of 50. If
                ' that exceeds the center top chord, the weir is reset to zero and the first weir
                ' is recomputed from it.
                dblDcmAreaFrac = pnl1Area / pnl2Area
                With CenterDowncomer
                    .TopWeirLgt = FirstDowncomer.TopWeirLgt / dblDcmAreaFrac
                    If .TopWeirLgt > .TopChordLgt Then
                        .TopWeirLgt = 0
                        FirstDowncomer.TopWeirLgt = .TopWeirLgt * dblDcmAreaFrac
                    End If
                End With
                With ThirdDowncomer
                    ' The Fourth/Third pair reuses the same pnl1/pnl2 ratio as the First/Center
                    ' pair.
                    .TopWeirLgt = FourthDowncomer.TopWeirLgt / dblDcmAreaFrac
                    If .TopWeirLgt > .TopChordLgt Then
                        .TopWeirLgt = 0
                        FourthDowncomer.TopWeirLgt = .TopWeirLgt * dblDcmAreaFrac
                    End If
                End With

            Case 6
                If pnl1Area = 0 Or pnl2Area = 0 Or pnl3Area = 0 Or pnl4Area = 0 Or pnl5Area = 0 Or pnl6Area = 0 Then
                    pnl1Area = FirstPanel2.GrossActiveArea
                    pnl2Area = SecondPanel2.GrossActiveArea
                    pnl3Area = ThirdPanel2.GrossActiveArea
                    pnl4Area = FourthPanel2.GrossActiveArea
                    pnl5Area = FifthPanel2.GrossActiveArea
                    pnl6Area = SixthPanel2.GrossActiveArea
                End If
                logit = AllPassesHaveInputs()

                If isUnitsF Then
                    isFeet = True
                Else
                    isFeet = False
                End If
                With FourthDowncomer
                    ' For six panels, FourthDowncomer follows FirstDowncomer through pnl1/pnl2 and
                    ' ThirdDowncomer follows it through pnl1/pnl3. ThirdDowncomer2 follows DcmSix
                    ' through the pnl1/pnl2 ratio still held in dblDcmAreaFrac.
                    dblDcmAreaFrac = pnl1Area / pnl2Area
                    .TopWeirLgt = FirstDowncomer.TopWeirLgt / dblDcmAreaFrac
                    If .TopWeirLgt > .TopChordLgt Then
                        .TopWeirLgt = 0
                        FirstDowncomer.TopWeirLgt = .TopWeirLgt * dblDcmAreaFrac
                    End If
                End With
                With ThirdDowncomer
                    dblPnl13Frac = pnl1Area / pnl3Area
                    .TopWeirLgt = FirstDowncomer.TopWeirLgt / dblPnl13Frac
                    If .TopWeirLgt > .TopChordLgt Then
                        .TopWeirLgt = 0
                        FirstDowncomer.TopWeirLgt = .TopWeirLgt * dblPnl13Frac
                    End If
                End With
                With ThirdDowncomer2
                    dblDcmAreaFrac = dblDcmAreaFrac
                    .TopWeirLgt = DcmSix.TopWeirLgt / dblDcmAreaFrac
                    If .TopWeirLgt > .TopChordLgt Then
                        .TopWeirLgt = 0
                        DcmSix.TopWeirLgt = .TopWeirLgt * dblDcmAreaFrac
                    End If
                End With
                With CenterDowncomer
                    ' The center weir follows ThirdDowncomer2 through pnl2/pnl3.
                    dblUnit = pnl2Area / pnl3Area
                    .TopWeirLgt = ThirdDowncomer2.TopWeirLgt / dblUnit
                    If .TopWeirLgt > .TopChordLgt Then
                        ' On overshoot, ThirdDowncomer2 and DcmSix are divided by the overshoot
                        ' factor, so the center length they imply equals the top chord exactly.
                        ' Example: ratio 0.8 and ThirdDowncomer2 at 48 give a center of 60.
                        ' Against a chord of 50, uClear is 1.2, ThirdDowncomer2 becomes 40, and
                        ' 40/0.8 = 50.
                        uClear = .TopWeirLgt / .TopChordLgt
                        .TopWeirLgt = 0
                        ThirdDowncomer2.TopWeirLgt = ThirdDowncomer2.TopWeirLgt / uClear
                        DcmSix.TopWeirLgt = DcmSix.TopWeirLgt / uClear
                    End If
                End With
        End Select

        'create weirs now

        _isIterating = True
        _hasConverged = False
        ' Second geometry pass, with mode 1, builds on the weir lengths set above.
        TrayGeomCalc(1, True, isUnitsSet)
        '6) Determing the corresponding downcomer bottom width at panel bottoms

        If _panelCount = 6 Then
            With ThirdDowncomer2

                ' The clearance ratio picks which side is shortened. Above 1, ThirdDowncomer2's
                ' bottom is divided by the ratio, otherwise DcmSix's is multiplied by it. Example:
                ' ratio 1.25 on a 40 in chord gives 32. The 0.001 margin skips changes too small
                ' to matter.
                If FirstDowncomer.isSFTraysWithMF Then
                    dblUnit = DcmSix.FWClearanceM / .FWClearanceM
                    If dblUnit > 1 Then
                        If .isNoBoxx Then
                            ' With no box, the base is the bottom chord in inches; otherwise it is
                            ' the box length converted with MtoInCFac. The result is converted
                            ' back with the same factors before being stored.
                            dmeMin = .BtmChordLgtIn
                        Else
                            dmeMin = .BoxLgtM / _unitConverter.MtoInCFac
                        End If
                        minTop = dmeMin / dblUnit
                        If minTop < dmeMin - 0.001 Then .BtmEfChordLgt = minTop * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
                    Else
                        If .isNoBoxx Then
                            dmeMin = DcmSix.BtmChordLgtIn
                        Else
                            dmeMin = DcmSix.BoxLgtM / _unitConverter.MtoInCFac
                        End If
                        minTop = dmeMin * dblUnit
                        If minTop < dmeMin - 0.001 Then DcmSix.BtmEfChordLgt = minTop * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
                    End If
                ' Only runs when ThirdDowncomer2 has a positive escape area, which is the divisor.
                ' dblDcmAreaFrac still holds pnl1/pnl2 from the six-panel case.
                ElseIf .EscAreaSqFt > 0 Then
                    dblUnit = DcmSix.EscAreaSqFt / .EscAreaSqFt
                    ' The side whose escape area is too large relative to the panel ratio is cut
                    ' back. Its required area in square feet times 144 gives square inches, and
                    ' dividing by the clearance height gives a length. Example: area 0.8 ft² is
                    ' 115.2 in², so a 2 in clearance gives 57.6 in.
                    If dblUnit > dblDcmAreaFrac Then
                        leastDcmArea = .EscAreaSqFt * dblDcmAreaFrac
                        If .isNoBoxx Then
                            minTop = 144 * leastDcmArea / DcmSix.RefClearanceIn
                        Else
                            minTop = 144 * leastDcmArea / ComputeResidual(FirstPanel2.intBubblePromotersType = 0, DcmSix.InlWeirHtIn, DcmSix.ClearanceIn)

                        End If
                        DcmSix.BtmEfChordLgt = minTop * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
                    Else
                        leastDcmArea = DcmSix.EscAreaSqFt / dblDcmAreaFrac
                        If .isNoBoxx Then
                            minTop = 144 * leastDcmArea / .RefClearanceIn
                        Else
                            ' In the box case of this branch, twice the bottom width is also
                            ' subtracted from the length.
                            minTop = 144 * leastDcmArea / ComputeResidual(SecondPanel2.intBubblePromotersType = 0, .InlWeirHtIn, .ClearanceIn) - 2 * .BtmWdtIn
                        End If
                        .BtmEfChordLgt = minTop * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
                    End If
                End If
            End With
            With ThirdDowncomer
                ' Same clearance-ratio split as above, applied to the
                ' ThirdDowncomer/FourthDowncomer pair.
                If FirstDowncomer.isSFTraysWithMF Then
                    dblUnit = FourthDowncomer.FWClearanceM / .FWClearanceM
                    If dblUnit > 1 Then
                        If .isNoBoxx Then
                            dmeMin = .BtmChordLgtIn
                        Else
                            dmeMin = .BoxLgtM / _unitConverter.MtoInCFac
                        End If
                        minTop = dmeMin / dblUnit
                        If minTop < dmeMin - 0.001 Then .BtmEfChordLgt = minTop * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
                    Else
                        If .isNoBoxx Then
                            dmeMin = FourthDowncomer.BtmChordLgtIn
                        Else
                            dmeMin = FourthDowncomer.BoxLgtM / _unitConverter.MtoInCFac
                        End If
                        minTop = dmeMin * dblUnit
                        If minTop < dmeMin - 0.001 Then FourthDowncomer.BtmEfChordLgt = minTop * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
                    End If
                Else
                    ' The escape-area comparison for this pair uses pnl2/pnl3 rather than the
                    ' pnl1/pnl2 ratio used for the ThirdDowncomer2/DcmSix pair.
                    dblDcmAreaFrac = pnl2Area / pnl3Area
                    If .EscAreaSqFt > 0 Then
                        dblUnit = FourthDowncomer.EscAreaSqFt / .EscAreaSqFt
                        If dblUnit > dblDcmAreaFrac Then
                            leastDcmArea = .EscAreaSqFt * dblDcmAreaFrac
                            If .isNoBoxx Then
                                minTop = 144 * leastDcmArea / FourthDowncomer.RefClearanceIn
                            Else
                                minTop = 144 * leastDcmArea / ComputeResidual(FifthPanel2.intBubblePromotersType = 0, FourthDowncomer.InlWeirHtIn, FourthDowncomer.ClearanceIn)

                            End If
                            FourthDowncomer.BtmEfChordLgt = minTop * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
                        Else
                            leastDcmArea = FourthDowncomer.EscAreaSqFt / dblDcmAreaFrac
                            If .isNoBoxx Then
                                minTop = 144 * leastDcmArea / .RefClearanceIn
                            Else
                                minTop = 144 * leastDcmArea / ComputeResidual(SixthPanel2.intBubblePromotersType = 0, .InlWeirHtIn, .ClearanceIn) - 2 * .BtmWdtIn
                            End If
                            .BtmEfChordLgt = minTop * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
                        End If
                    End If
                End If
            End With

        ElseIf FirstDowncomer.isSFTraysWithMF Then
            ' For trays other than six-panel ones, the clearance split always starts from the
            ' bottom chord in inches, with no box-length case.
            dblUnit = FourthDowncomer.FWClearanceM / ThirdDowncomer.FWClearanceM
            If dblUnit > 1 Then
                minTop = ThirdDowncomer.BtmChordLgtIn / dblUnit
                If minTop < ThirdDowncomer.BtmChordLgtIn - 0.001 Then ThirdDowncomer.BtmEfChordLgt = minTop * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
            Else
                minTop = FourthDowncomer.BtmChordLgtIn * dblUnit
                If minTop < FourthDowncomer.BtmChordLgtIn - 0.001 Then FourthDowncomer.BtmEfChordLgt = minTop * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
            End If
        Else
            If FourthDowncomer.EscAreaSqFt > 0 Then
                'Taking the smaller along the length cbcause layout will be longer along length
                'Special check
                dblUnit = pnl1Area / FourthDowncomer.EscAreaSqFt
                ' dblUnit ends as the larger panel-to-escape-area ratio of the two downcomers.
                ' Dividing each panel measure by it leaves that downcomer at its full escape area
                ' and the other one smaller.
                If dblUnit < pnl2Area / ThirdDowncomer.EscAreaSqFt Then
                    dblUnit = pnl2Area / ThirdDowncomer.EscAreaSqFt
                End If
                'special check
            Else
                ' With no positive escape area on FourthDowncomer, the ratio is 1, so each
                ' required area equals the raw panel measure.
                dblUnit = 1
            End If

            leastDcmArea = pnl1Area / dblUnit
            minTop = 144 * leastDcmArea / FourthDowncomer.RefClearanceIn
            ' FourthDowncomer is shortened whenever the result is below its chord. ThirdDowncomer
            ' needs a 0.001 in margin before it is shortened.
            If minTop < FourthDowncomer.BtmChordLgtIn Then FourthDowncomer.BtmEfChordLgt = minTop * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
            leastDcmArea = pnl2Area / dblUnit
            minTop = 144 * leastDcmArea / ThirdDowncomer.RefClearanceIn
            If minTop < ThirdDowncomer.BtmChordLgtIn - 0.001 Then ThirdDowncomer.BtmEfChordLgt = minTop * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor

        End If

        'checking whether effective weir lengths of the descending downcomer is smaller than 25/65 of the bottom chord
        With FourthDowncomer
            ' This floor is applied after every branch above, including branches that wrote no new
            ' value. Example: a 65 in bottom chord cannot have an effective chord below 25 in.
            If .BtmEfChordLgt < .BtmChordLgt * 25 / 65 Then
                .BtmEfChordLgt = 0
                .BtmEfChordLgt = .BtmChordLgt * 25 / 65
            End If
        End With
        With ThirdDowncomer
            If .BtmEfChordLgt < .BtmChordLgt * 25 / 65 Then
                .BtmEfChordLgt = 0
                .BtmEfChordLgt = .BtmChordLgt * 25 / 65
            End If
        End With
        ' DcmSix and ThirdDowncomer2 get the same floor only on six-panel trays. FirstDowncomer
        ' and CenterDowncomer are not floored here.
        If _panelCount = 6 Then
            With DcmSix
                If .BtmEfChordLgt < .BtmChordLgt * 25 / 65 Then
                    .BtmEfChordLgt = 0
                    .BtmEfChordLgt = .BtmChordLgt * 25 / 65
                End If
            End With
            With ThirdDowncomer2
                If .BtmEfChordLgt < .BtmChordLgt * 25 / 65 Then
                    .BtmEfChordLgt = 0
                    .BtmEfChordLgt = .BtmChordLgt * 25 / 65
                End If
            End With
        End If

        If isHydrCalcNeed Then
            ' _hasConverged is set True before Recalculate runs with mode 1.
            _hasConverged = True
            Recalculate(1, False, isUnitsSet)
        End If

    End Sub

    ''' <summary>
    ''' Searches for the center downcomer top width that makes its top area equal twice the first
    ''' downcomer's area. For Kittel and disc-and-donut trays the target is equal area instead.
    ''' isNetCalc chooses net areas or a gross/net blend, and isSlope with SlopeRatio chooses how
    ''' the bottom width is refreshed.
    ''' </summary>
    Public Sub EstimateCenterDcmNew(ByVal isNetCalc As Boolean, ByVal isSlope As Boolean, Optional SlopeRatio As Double = 1)
        Dim area As Double
        Dim TopArea36 As Double
        Dim Areadifference As Double
        Dim tol As Double
        Dim xl As Double
        Dim slopeold, slopenew As Double
        Dim fun As Short = 1
        Dim curloop As Short
        Dim toler As Double
        Dim dcmWidth As Double
        Dim dcmTopWdt As Double
        Dim temp As Double
        xl = 0.01
        tol = 0.0001
        dcmWidth = FirstDowncomer.TopWdtM
        ' The search starts from the first downcomer's width. dcmTopWdt, passed to Iterate
        ' alongside it, is three times that width, or thirty times it when the start is tripled
        ' for Kittel and disc-and-donut trays.
        dcmTopWdt = 3 * dcmWidth
        If isKittelTray Or isDiscAndDonutTray Then
            dcmWidth = 3 * dcmWidth
            dcmTopWdt = dcmWidth * 10
        End If
        'do not create weirs now
        _hasConverged = False
        ' Runs at most 51 passes. Each pass applies the current width, then refreshes the geometry
        ' before the areas are read.
        For curloop = 0 To 50
            _isIterating = True 'i am calculating in metric units
            CenterDowncomer.TopWdtM = dcmWidth
            If isSlope Then
                ' A SlopeRatio below 1 uses the slope estimator. Otherwise the bottom width comes
                ' from panels 1 and 2 on two-panel trays, or from panels 2 and 4 on other trays.
                If SlopeRatio < 1 Then
                    EstimateBtmDcmWidthSlope(CenterDowncomer, SlopeRatio)
                Else
                    If _panelCount = 2 Then
                        EstimateBottomDcmWidth(CenterDowncomer, FirstPanel2, SecondPanel2)
                    Else
                        EstimateBottomDcmWidth(CenterDowncomer, SecondPanel2, FourthPanel2)
                    End If
                End If
            Else
                TrayGeomCalc(2, False, False)
            End If

            If isNetCalc Then
                TopArea36 = FirstDowncomer.TopNetAreaM2
                area = CenterDowncomer.TopNetAreaM2
            Else
                ' Gross area is capped at 1.3333 times net, then averaged with net. Example: net
                ' 1.0 and gross 1.5 cap to 1.3333, which gives 1.16665.
                temp = FirstDowncomer.TopGrossAreaM2
                If temp > 1.3333 * FirstDowncomer.TopNetAreaM2 Then temp = 1.3333 * FirstDowncomer.TopNetAreaM2
                TopArea36 = 0.5 * (temp + FirstDowncomer.TopNetAreaM2)

                temp = CenterDowncomer.TopGrossAreaM2
                If temp > 1.3333 * CenterDowncomer.TopNetAreaM2 Then temp = 1.3333 * CenterDowncomer.TopNetAreaM2
                area = 0.5 * (temp + CenterDowncomer.TopNetAreaM2)
            End If
            If isKittelTray Or isDiscAndDonutTray Then
                Areadifference = area - TopArea36
            Else
                Areadifference = area - TopArea36 * 2
            End If
            toler = 0.01
            ' The width, the area mismatch and the iteration state are handed to Iterate. A
            ' positive return ends the search with the width the last pass produced.
            If _trayFunc.Iterate(dcmWidth, Areadifference, xl, tol, toler, dcmTopWdt, fun, slopeold, slopenew) > 0 Then
                Exit For
            End If
            ' If Iterate has not succeeded by pass 41, the center downcomer takes the first
            ' downcomer's width and kickback and the method returns. This path skips the
            ' minimum-width clamp below.
            If curloop > 40 Then
                'just keep the old value size of the downcomer and rewind back to wider side and exit the loop now comes length of the cylindrical part
                'keep the old value of the width of downcomer
                _isIterating = False
                CenterDowncomer.TopWdtM = FirstDowncomer.TopWdtM
                _isIterating = True
                CenterDowncomer.KickBackM = FirstDowncomer.KickBackM
                Exit Sub
            End If
        Next

        'now create the weirs and the downcomers
        _isIterating = False
        ' The final width is applied with _isIterating False. It is then raised to at least 0.15
        ' in metric units when the width is limited, or to six inches converted by MtoInCFac
        ' otherwise.
        CenterDowncomer.TopWdtM = dcmWidth
        If _isLimitedWidth Then
            If CenterDowncomer.TopWdtM < 0.15 Then CenterDowncomer.TopWdtM = 0.15
        Else
            If CenterDowncomer.TopWdtM < 6 * _unitConverter.MtoInCFac Then CenterDowncomer.TopWdtM = 6 * _unitConverter.MtoInCFac
        End If
        ' Both exit paths leave _isIterating True, as it was during the search.
        _isIterating = True
    End Sub

    
#End Region
End Class
End Namespace
