' Sizes tray downcomers by repeated trial geometry, and holds the event handlers, cursor helpers
' and control lookups that LoadingsMain uses around the tray, packing and mesh screens.
' EstimateDowncomersOld first searches the side downcomer width, each trial rebuilding geometry on
' TrayStd and scoring it either by flood ratio through CalculateLimitsForAll or by downcomer share
' of tower area. When the result is stuck at the minimum width on a multi-pass tray, it then
' bisects the center or off-center width against the downcomer flood limit. TrayStd is the shared
' state throughout: its isGeomNeed and isCalculationNeed flags are set before each geometry or
' hydraulic step. The lookup functions map a slot index onto numbered controls of the normal or
' large-font form chosen by mGlobalInfo.isLargeFonts.
Option Strict Off
Option Explicit On

Imports EvviVio.frmTrayResults
Partial Public Class LoadingsMain


    ''' <summary>
    ''' Searches the side downcomer top width over up to 20 trials, then optionally narrows the
    ''' center or off-center width. AreaDone, OptDcmArea and NewWidth hold widths despite their
    ''' names, and minDcmArea holds a sum of floods. The flood indexes are passed by reference so
    ''' CalculateLimitsForAll can reuse the governing loads from one trial to the next.
    ''' </summary>
    Private Sub EstimateDowncomersOld(ByVal MaxLiqRateGPM As Double, ByVal mSpacingIn As Double, _
                                        ByVal isFirstStep As Boolean, ByRef intMaxJetFloodIndex As Short, _
                                        ByRef intMaxDcmFloodIndex As Short, ByRef isMinDCSize As Boolean)

        Dim iterStep As Double
        Dim PctSlope As Double
        Dim DcmArea As Double, TotArea As Double
        Dim AreaNeeded As Double, AreaDone As Double, AreaDeriv As Double
        ' Count, iterStep and Check are search state handed to TrayFunctions.Iterate; they are
        ' reset before each of the two searches.
        Dim Count As Short, Check As Double
        Dim OldWidth As Double, NewWidth As Double, tmWdth As Double
        Dim tmpDcmArea As Double, minDcmArea As Double
        Dim Iterations As Short
        Dim g As Double
        ' In VB.NET one As clause types every name in the list, so all three are Double.
        Dim tmpJetFlood, tmpDcmFlood, OptDcmArea As Double
        Dim rel As Double
        Dim isMinChordLimited As Boolean
        Dim isMinJetLP As Boolean
        Dim TrayMinSize As Double

        With TrayStd

            .isCalculationNeed = False
            .isGeomNeed = True

            ' Target jet-to-downcomer flood ratio. In flood mode the search drives the achieved
            ' ratio toward it, so both limits are approached in the same proportion.
            rel = MaxJetFlood / MaxDcmFlood

            .isCalculationNeed = False

            ' Besides flooring the first guess, tmWdth is passed to TrayFunctions.Iterate and is
            ' the width fallen back to on the final pass.
            tmWdth = .TwrDiaM / 12 ' min width should be tower/12

            If isFirstStep Then
                ' Only the first step seeds the width from the target area percentage; otherwise
                ' the width already on TrayStd is the start. Example: tower area 2.0 and
                ' mPctDCArea 10 give TotArea 0.2, and 2 passes give 0.1 per segment before
                ' conversion to a width.
                TotArea = .TwrAreaM2 * mPctDCArea / 100

                ' split area in passes
                AreaDone = .intPasses
                ' AreaDone briefly holds the pass count here; it is reset below to the starting
                ' width.
                tmpDcmArea = TrayFunctions.SgmWdtCalcFromArea(TotArea / AreaDone, .TwrDiaM, 0)
                .DcmSide.TopWdtM = tmpDcmArea

                If .DcmSide.TopWdtM < tmWdth Then
                    .DcmSide.TopWdtM = tmWdth
                End If
            End If
            '  Assign a minWdt based on size
            If mGlobalInfo.isMetricDefaultUnits = True Then
                ' Both the current width and tmWdth get a fixed floor that depends on the unit
                ' system. The floors are applied after the first-step seed, so they take
                ' precedence over it.
                If .DcmSide.TopWdtM < 0.1 Then
                    .DcmSide.TopWdtM = 0.1
                End If
                If tmWdth < 0.1 Then
                    tmWdth = 0.1
                End If
                TrayMinSize = 0.15
            Else
                If .DcmSide.TopWdtM < 4 * mUConv.MtoInCFac Then
                    .DcmSide.TopWdtM = 4 * mUConv.MtoInCFac
                End If
                If tmWdth < 4 * mUConv.MtoInCFac Then
                    tmWdth = 4 * mUConv.MtoInCFac
                End If
                TrayMinSize = 6 * mUConv.MtoInCFac
            End If

            Count = 1
            iterStep = 0.01
            Check = 0.01

            ' Starts from the current side width. If it exceeds the radius, a third of the
            ' diameter is used instead, and the start is kept at least 0.01 above tmWdth. Example:
            ' diameter 1.2 and width 0.7 give NewWidth 0.6, so the start becomes 0.4. NewWidth is
            ' also passed to TrayFunctions.Iterate.
            AreaDone = .DcmSide.TopWdtM
            NewWidth = .TwrDiaM / 2
            If AreaDone > NewWidth Then AreaDone = .TwrDiaM / 3
            If AreaDone < tmWdth + 0.01 Then
                AreaDone = tmWdth + 0.01
            End If

            ' Set only on the 20th trial, and it decides whether the second search runs.
            isMinChordLimited = False
            Iterations = 1

            Do

                ' Each trial starts with geometry needed and hydraulics off, so the estimators
                ' rebuild shapes without a hydraulic run.
                .isGeomNeed = True
                .isCalculationNeed = False

                '  Limit the downcomer width
                If Iterations < 20 Then
                    .DcmSide.TopWdtM = AreaDone
                Else
                    ' On the final trial the best width found is applied, or tmWdth when the best
                    ' lies within 2% of it. OldWidth holds the downcomer flood recorded at that
                    ' best width. A flood under 80% of MaxDcmFlood marks the size as held by the
                    ' minimum rather than by flooding.
                    If OptDcmArea < tmWdth * 1.02 Then
                        .DcmSide.TopWdtM = tmWdth
                        If OldWidth < MaxDcmFlood * 0.8 Then
                            isMinChordLimited = True
                        End If
                    Else
                        .DcmSide.TopWdtM = OptDcmArea
                    End If
                End If

                ' assume no btm width to have all paths with the same widths
                .DcmSide.BtmWdtM = 0
                ' Bottom widths are cleared before geometry is rebuilt, so every trial starts from
                ' the same state and the slope routines set bottom widths afresh.
                .DcmSide.BtmNetArea = 0
                .DcmCenter.BtmWdtM = 0
                .DcmOffCenterToC.BtmWdtM = 0

                ' Estimate geometry
                If misOptStraightDC = False Then
                    ' Sloped downcomers use the slope fraction, and the side slope is skipped when
                    ' isSuperFracTrays is set. Pass counts other than 2, 3 or 4 add no center or
                    ' off-center estimate.
                    PctSlope = mPctDCSlope / 100
                    'Estimate width in the bottom of the trays based on the Btm ClearanceIn
                    If (.isSuperFracTrays = False) Then
                        .EstimateBtmDcmWidthSlope(.DcmSide, PctSlope)
                    End If
                    ' estimate centre pass if present
                    Select Case .intPasses
                        Case Is = 2
                            .EstimateCenterDcmNew(True, True, PctSlope)
                        Case Is = 3
                            .EstimateOffCenterDcmNew(True, True, PctSlope)
                        Case Is = 4
                            .EstimateCenterAndOffCenterDcm(True, True, PctSlope)
                    End Select
                Else
                    ' estimate centre pass if present
                    Select Case .intPasses
                        Case Is = 2
                            ' Straight downcomers call the same estimators with False and a factor
                            ' of 1.
                            .EstimateCenterDcmNew(True, False, 1)
                        Case Is = 3
                            .EstimateOffCenterDcmNew(True, False, 1)
                        Case Is = 4
                            .EstimateCenterAndOffCenterDcm(True, False, 1)
                    End Select
                End If
                ' isGeomNeed is cleared for the clearance and weir steps and set again before any
                ' hydraulic run.
                .isGeomNeed = False

                ' check if minimum clearances OK for now
                .EstimateClearanceObdeFen(MaxLiqRateGPM, mSpacingIn, False)

                ' must estimate weirs if more than 2 passes
                If .intPasses > 2 Then
                    ' Weirs are estimated only for layouts with more than two passes.
                    .EstimateWeirs(False, False, False)
                End If

                ' if first step, perform initial calcs including hydraulics if possible
                If misOptFloods Then

                    ' In flood mode a trial is scored by the hydraulics of the loads.
                    ' CalculateLimitsForAll writes tmpJetFlood and tmpDcmFlood only when some load
                    ' computes; otherwise the values from the previous trial remain.
                    .isGeomNeed = True
                    .isCalculationNeed = True


                    isMinJetLP = CalculateLimitsForAll(tmpJetFlood, tmpDcmFlood, intMaxJetFloodIndex, intMaxDcmFloodIndex) Or tmpDcmFlood = 0

                    ' if minimum floods are exceeded even at Max DC width
                    'IFF Dcm flood is calculated as 0, it means
                    'dcm area is to low and fraction calculation crashed. move to a higher sidewidth!!!
                    If tmpJetFlood = 0 Or tmpDcmFlood = 0 Then
                        ' A zero flood on either side gives a large positive error of 1000 plus
                        ' the width, regardless of the ratio.
                        DcmArea = 1000 + AreaDone
                    Else
                        ' The error is rel minus the achieved ratio. For example, jet 72 and
                        ' downcomer 100 give g = 0.72, so the error is 0.8 - 0.72 = 0.08. When both
                        ' floods are nonzero, the error comes from this ratio.
                        g = tmpJetFlood / tmpDcmFlood
                        'calculate error
                        DcmArea = rel - g
                    End If

                Else

                    ' Without flood optimization, the error is the percentage of tower area
                    ' covered by downcomer tops minus the target mPctDCArea, with the center
                    ' downcomer counted at half. Example: 2 passes, side 0.06, center 0.04, tower
                    ' 1.0 and target 8 give TotArea 0.08 and an error of 0.
                    Select Case .intPasses
                        Case 1
                            TotArea = .DcmSide.TopNetAreaM2
                        Case 2
                            TotArea = .DcmSide.TopNetAreaM2 + .DcmCenter.TopNetAreaM2 / 2
                        Case 3
                            TotArea = .DcmSide.TopNetAreaM2 + .DcmOffCenterToC.TopNetAreaM2
                        Case 4
                            TotArea = .DcmSide.TopNetAreaM2 + .DcmCenter.TopNetAreaM2 / 2 + .DcmOffCenterToC.TopNetAreaM2
                    End Select

                    DcmArea = (TotArea / .TwrAreaM2) * 100 - mPctDCArea

                End If

                ' Trial 20 ends before the best-width record and before Iterate, so the best width
                ' just applied stays on the tray.
                If Iterations = 20 Then
                    Exit Do
                Else
                    If Iterations = 1 Then
                        ' Trial 1 seeds the smallest flood sum and the best width. Outside flood
                        ' mode both floods stay 0.
                        minDcmArea = tmpJetFlood + tmpDcmFlood
                        OptDcmArea = AreaDone
                    Else
                        ' minimize error for the min flood limited condition
                        If tmpJetFlood > MaxJetFlood Or tmpDcmFlood > MaxDcmFlood Then
                            If tmpJetFlood + tmpDcmFlood < minDcmArea Then
                                minDcmArea = tmpJetFlood + tmpDcmFlood
                                OptDcmArea = AreaDone
                                OldWidth = tmpDcmFlood
                            End If
                        Else
                            If AreaDone < OptDcmArea Then
                                OptDcmArea = AreaDone
                                OldWidth = tmpDcmFlood
                            End If
                        End If
                    End If
                End If

                ' AreaDone changes nowhere else in the loop, so each new trial width comes through
                ' this call. A positive result ends the search early and leaves the last trial
                ' width on the tray instead of OptDcmArea.
                If TrayFunctions.Iterate(AreaDone, DcmArea, iterStep, Check, tmWdth, NewWidth, Count, AreaNeeded, AreaDeriv) > 0 Then
                    Exit Do
                End If

                ' The loop leaves on trial 20 itself, so at most 20 trials run.
                Iterations += 1

            Loop While Iterations < 21

        End With

        ' Reports the final-trial result even when the second search is skipped.
        isMinDCSize = isMinChordLimited

        ' The second search runs only for multi-pass trays in flood mode whose side width ended at
        ' the minimum with spare flood capacity.
        If TrayStd.intPasses = 1 Or isMinChordLimited = False Or misOptFloods = False Then
            Exit Sub
        End If

        '************ "Revert" to Min Size
        ' Start downcomer optimization to estimate minimum hydraulic size of downcomer  

        With TrayStd
            ' Second search: bisects the center width, or the off-center width when there is no
            ' center downcomer, between a fixed minimum and its current width. Example: NewWidth
            ' 0.5 and tmWdth 0.15 start at 0.325. Too much flood raises the lower bound to 0.325
            ' and tries 0.4125; too little lowers the upper bound and tries 0.2375.
            Count = 1
            iterStep = 0.01
            Check = 0.01

            If .isCenterDcm Then
                NewWidth = .DcmCenter.TopWdtM
            Else
                NewWidth = .DcmOffCenterToC.TopWdtM
            End If

            If mGlobalInfo.isMetricDefaultUnits Then
                ' The lower bound here is a fixed minimum, not the diameter-based one of the first
                ' search.
                tmWdth = 0.15
            Else
                tmWdth = 6 * mUConv.MtoInCFac
            End If

            AreaDone = (NewWidth + tmWdth) * 0.5
            Iterations = 1

            Do

                .isGeomNeed = True
                .isCalculationNeed = False

                ' if last step use the minimum
                If Iterations = 20 Then
                    If AreaDone < tmWdth + 0.002 Then AreaDone = tmWdth '!!!obscure
                End If

                'do geometry calcs
                If .isCenterDcm Then
                    .DcmCenter.TopWdtM = AreaDone
                Else
                    .DcmOffCenterToC.TopWdtM = AreaDone
                End If
                ' Only the inner downcomers get new widths; the side downcomer keeps the width
                ' sized above. With four passes the off-center downcomer is re-estimated after the
                ' center one changes.
                .DcmCenter.BtmWdtM = 0
                .DcmOffCenterToC.BtmWdtM = 0
                If misOptStraightDC = False Then
                    PctSlope = mPctDCSlope / 100
                    If .isCenterDcm Then
                        .EstimateBtmDcmWidthSlope(.DcmCenter, PctSlope)
                    Else
                        .EstimateBtmDcmWidthSlope(.DcmOffCenterToC, PctSlope)
                    End If
                    If .intPasses = 4 Then
                        .EstimateOffCenterDcmNew(True, True, PctSlope)
                    End If
                Else
                    If .intPasses = 4 Then
                        .EstimateOffCenterDcmNew(True, False, 1)
                    End If
                End If
                .isGeomNeed = False

                'check minimum clearances
                .EstimateClearanceObdeFen(MaxLiqRateGPM, mSpacingIn, False)
                If .intPasses > 2 Then
                    .EstimateWeirs(False, False, False)
                End If
                ' Hydraulics are enabled only after the clearance and weir steps, matching the
                ' first search.
                .isGeomNeed = True
                .isCalculationNeed = True

                ' test the geometry with flood criterias
                isMinJetLP = CalculateLimitsForAll(tmpJetFlood, tmpDcmFlood, intMaxJetFloodIndex, intMaxDcmFloodIndex) Or tmpDcmFlood = 0
                'flood is one-sided
                If Iterations = 20 Then
                    ' Trial 20 is evaluated for floods but not bisected further, so its width
                    ' remains on the tray.
                    Exit Do
                End If

                ' The test is one-sided: a width is accepted once the downcomer flood lies within
                ' 0.1 below MaxDcmFlood. With a limit of 80, a flood of 79.95 is accepted, while
                ' 80.2 moves wider and 79.8 moves narrower.
                If tmpDcmFlood > MaxDcmFlood Then
                    tmWdth = AreaDone
                    AreaDone = (AreaDone + NewWidth) * 0.5
                Else
                    If tmpDcmFlood > MaxDcmFlood - 0.1 Then
                        Exit Do
                    Else
                        ' Near the minimum the width snaps to tmWdth instead of halving again.
                        ' Later trials then keep retrying the minimum until a flood check ends the
                        ' loop or trial 20 is reached.
                        If AreaDone < tmWdth + 0.0005 Then
                            AreaDone = tmWdth
                        Else
                            NewWidth = AreaDone
                            AreaDone = (AreaDone + tmWdth) * 0.5
                        End If

                    End If
                End If
                Iterations += 1

            Loop While Iterations < 21

        End With

    End Sub
    ''' <summary>
    ''' Runs hydraulics for each present load slot 0 to 4 at maximum-flood rates. It returns the
    ''' highest final jet flood and downcomer flood among loads whose geometry, escape area and
    ''' units checks pass, plus the slot of each maximum, and returns True once any load passes. A
    ''' positive intMaxJetFloodIndex on entry limits the run to the two slots passed in. A jet index
    ''' of 0 means every slot is run again.
    ''' </summary>
    Private Function CalculateLimitsForAll(ByRef MxJetFloodAll As Double, _
                                            ByRef MxDcmFloodAll As Double, _
                                            ByRef intMaxJetFloodIndex As Short, _
                                            ByRef intMaxDcmFloodIndex As Short) As Boolean

        Dim i As Short, tmpMxJetFloodI As Short
        Dim tmpMxDcmFloodI As Short
        Dim isFirstData As Boolean
        Dim tmpDcmFlood As Double
        Dim CalculateByLoad As Boolean

        CalculateLimitsForAll = False

        If intMaxJetFloodIndex > 0 Then
            CalculateByLoad = False
        Else
            CalculateByLoad = True
        End If

        With TrayStd

            .isCalculationNeed = True
            .isGeomNeed = True

            isFirstData = True
            For i = 0 To 4

                If .LoadByNumber(i).isLoadPresent Then ' the i-ZONE is present

                    ' In restricted mode, present loads at other slots are skipped without any
                    ' calculation.
                    If CalculateByLoad = False Then
                        If i <> intMaxJetFloodIndex And _
                          i <> intMaxDcmFloodIndex Then Continue For
                    End If
                    .isCalculationNeed = True
                    .isGeomNeed = True
                    ' The rates type is switched to CalcForMaxFlood only around HydrCalcForLoad
                    ' and restored right after, so later calculations see actual rates.
                    .intRatesType = CalcForMaxFlood

                    .HydrCalcForLoad(.LoadByNumber(i))

                    .intRatesType = CalcForActualRates

                    If .isGeometryOK = True And .isEscAreaOK = True And .isUnitsOK = True Then ' calculation for i-Load ran OK 

                        tmpDcmFlood = .LoadByNumber(i).pctDcmFld
                        ' get the maximum on both coordinates
                        If isFirstData = True Then
                            isFirstData = False
                            MxJetFloodAll = .LoadByNumber(i).pctJetFldFinal
                            MxDcmFloodAll = tmpDcmFlood
                            If MxDcmFloodAll <> 0 Then
                                tmpMxJetFloodI = i
                                tmpMxDcmFloodI = i
                            Else
                                Exit Function

                            End If
                        Else
                            If MxJetFloodAll < .LoadByNumber(i).pctJetFldFinal Then
                                MxJetFloodAll = .LoadByNumber(i).pctJetFldFinal
                                tmpMxJetFloodI = i
                            End If
                            If MxDcmFloodAll < tmpDcmFlood Then
                                MxDcmFloodAll = tmpDcmFlood
                                tmpMxDcmFloodI = i
                            End If
                        End If
                        CalculateLimitsForAll = True
                    End If

                End If ' the i-ZONE is present


            Next i

            ' Unless the early exit was taken, the index outputs are written here. If no load
            ' passed, they become 0 and the flood outputs keep their incoming values.
            intMaxJetFloodIndex = tmpMxJetFloodI
            intMaxDcmFloodIndex = tmpMxDcmFloodI

        End With

    End Function
    ''' <summary>
    ''' True only when TrayStd.intValveTypeNum is 9.
    ''' </summary>
    Private Function isVG10TypeValve() As Boolean
        isVG10TypeValve = False
        If TrayStd.intValveTypeNum = 9 Then
            isVG10TypeValve = True
        End If
    End Function
    ''' <summary>
    ''' Accepts the estimation results from the optimization form. Weir-height and clearance flags
    ''' are set on the side downcomer and on each center or off-center downcomer the layout has. A
    ''' single Recalculate then runs after all flags are set, and the form is hidden last.
    ''' </summary>
    Private Sub OKToEstimationResults() Handles mfrmOpt.OKToEstimationResults
        mfrmOpt.fraResEst.Visible = False
        With TrayStd
            .isCalculationNeed = True
            .isGeomNeed = True

            .DcmSide.isWeirHtF = True
            .DcmSide.isClearanceF = True
            If .isCenterDcm Then
                .DcmCenter.isWeirHtF = True
                .DcmCenter.isClearanceF = True
            End If
            If .intPasses > 2 Then
                .DcmOffCenterToC.isWeirHtF = True
                .DcmOffCenterToC.isClearanceF = True
            End If
            .Recalculate(1, False, False)
        End With
        mfrmOpt.Hide()
    End Sub
    ''' <summary>
    ''' Applies a valve type choice from the tray details form. For MV1-type valves the control
    ''' index is stored one lower, so intType 2 gives intMV1UnitCode 1; other valves store it
    ''' unchanged. isTrayDesignChange is raised only when the stored code actually differs.
    ''' </summary>
    Private Sub SetValveTypeOption(ByVal intType As Short) Handles mfrmTrayDetails.SetValveTypeOption
        'Modified: June 16, 2009
        'Modified: November 3, 2014 for MV1 valve types
        If isUsersInput = False Then Exit Sub

        ' The wait cursor is set only after the early exit, so the SetCursorToDefault at the end
        ' always pairs with it.
        SetCursorToWait()

        With TrayStd

            If isMV1TypeValve() = True Then

                If Not .intMV1UnitCode = intType - 1 Then
                    isTrayDesignChange = True
                    If isUsersInput = True Then ' if coming from the GUI change value
                        .isMV1UnitCodeF = True
                        .intMV1UnitCode = intType - 1
                    Else ' if coming from the "print all" enforce value (done once outside)
                        .intMV1UnitCodeSet = intType - 1
                    End If
                End If

            Else

                If Not .intAUnitCode = intType Then
                    isTrayDesignChange = True
                    If isUsersInput = True Then ' if coming from the GUI change value
                        .isAUnitCodeF = True
                        .intAUnitCode = intType
                    Else ' if coming from the "print all" enforce value (done once outside)
                        .intAUnitCodeSet = intType
                    End If
                End If

            End If

        End With

        SetCursorToDefault()

    End Sub

    ''' <summary>
    ''' Index 0 switches the low-DP style on and any other index switches it off, on TrayStd and
    ''' TrayHP together. The calculation-needed flags of both trays follow isUsersInput, while
    ''' isTrayDesignChange is raised only when TrayStd's style actually changes.
    ''' </summary>
    Private Sub SetNorproType(ByVal intIndex As Short) Handles mfrmTrayDetails.SetNorproType
        'intIndex contains the corresponding control array index
        'ensure that the data is not updated on HP RT
        'Modified: June 16, 2009
        With TrayStd
            If isUsersInput = True Then
                TrayStd.isCalculationNeed = True
                TrayHP.isCalculationNeed = True
            Else
                TrayStd.isCalculationNeed = False
                TrayHP.isCalculationNeed = False
            End If
            If intIndex = 0 Then
                'set isLow DP ON
                If .isLowDPStyle = False Then
                    .isLowDPStyle = True
                    'don't bother with HPT,  TrayHP does nothing here
                    TrayHP.isLowDPStyle = True
                    isTrayDesignChange = True
                End If
            Else
                'set isLow DP OFF
                If .isLowDPStyle = True Then
                    .isLowDPStyle = False
                    'don't bother with HPT, TrayHP does nothing here
                    TrayHP.isLowDPStyle = False
                    isTrayDesignChange = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sets the wait cursor on the loadings form and on each visible form whose defined flag is
    ''' set; forms whose flag is False are not touched. Results, position and details forms are
    ''' considered only when a tray is defined, and the position and details forms get the cursor
    ''' without a visibility check. SetCursorToDefault mirrors this list form for form, so a form
    ''' added to one must be added to the other.
    ''' </summary>
    Private Sub SetCursorToWait()
        'renamed: November 2, 2012
        'cursors for the screen switching
        mfrmLoadings.Cursor = Cursors.WaitCursor

        If isPackingDefined = True Then
            If mfrmPacking.Visible = True Then
                mfrmPacking.Cursor = Cursors.WaitCursor
            End If
            If mfrmPackingXL.Visible = True Then
                mfrmPackingXL.Cursor = Cursors.WaitCursor
            End If
        End If

        If isMeshDefined = True Then
            If mfrmMesh.Visible = True Then
                mfrmMesh.Cursor = Cursors.WaitCursor
            End If
            If mfrmMeshXL.Visible = True Then
                mfrmMeshXL.Cursor = Cursors.WaitCursor
            End If
        End If

        If isTrayDefined = True Then
            If mfrmTrayDesign.Visible = True Then
                mfrmTrayDesign.Cursor = Cursors.WaitCursor
            End If
            If mfrmTrayDesignXL.Visible = True Then
                mfrmTrayDesignXL.Cursor = Cursors.WaitCursor
            End If

            If isTrayResultsDefined = True Then
                If mfrmTrayResults.Visible = True Then
                    mfrmTrayResults.Cursor = Cursors.WaitCursor
                End If
                If mfrmTrayResultsXL.Visible = True Then
                    mfrmTrayResultsXL.Cursor = Cursors.WaitCursor
                End If
            End If

            If isTrayHPTResultsDefined = True Then
                If mfrmTrayHPTResults.Visible = True Then
                    mfrmTrayHPTResults.Cursor = Cursors.WaitCursor
                End If
                If mfrmTrayHPTResultsXL.Visible = True Then
                    mfrmTrayHPTResultsXL.Cursor = Cursors.WaitCursor
                End If
            End If

            If isOCPositionDefined = True Then
                mfrmOCPosition.Cursor = Cursors.WaitCursor
            End If

            If isTrayDetailsDefined = True Then
                mfrmTrayDetails.Cursor = Cursors.WaitCursor
            End If

        End If

    End Sub
    ''' <summary>
    ''' Restores the default cursor on the same forms, under the same conditions, that
    ''' SetCursorToWait changes.
    ''' </summary>
    Private Sub SetCursorToDefault()
        'renamed: November 2, 2012
        'cursors for the screen switching
        mfrmLoadings.Cursor = Cursors.Default

        If isPackingDefined = True Then
            If mfrmPacking.Visible = True Then
                mfrmPacking.Cursor = Cursors.Default
            End If
            If mfrmPackingXL.Visible = True Then
                mfrmPackingXL.Cursor = Cursors.Default
            End If
        End If

        If isMeshDefined = True Then
            If mfrmMesh.Visible = True Then
                mfrmMesh.Cursor = Cursors.Default
            End If
            If mfrmMeshXL.Visible = True Then
                mfrmMeshXL.Cursor = Cursors.Default
            End If
        End If

        If isTrayDefined = True Then

            If mfrmTrayDesign.Visible = True Then
                mfrmTrayDesign.Cursor = Cursors.Default
            End If
            If mfrmTrayDesignXL.Visible = True Then
                mfrmTrayDesignXL.Cursor = Cursors.Default
            End If

            If isTrayResultsDefined = True Then
                If mfrmTrayResults.Visible = True Then
                    mfrmTrayResults.Cursor = Cursors.Default
                End If
                If mfrmTrayResultsXL.Visible = True Then
                    mfrmTrayResultsXL.Cursor = Cursors.Default
                End If
            End If

            If isTrayHPTResultsDefined = True Then
                If mfrmTrayHPTResults.Visible = True Then
                    mfrmTrayHPTResults.Cursor = Cursors.Default
                End If
                If mfrmTrayHPTResultsXL.Visible = True Then
                    mfrmTrayHPTResultsXL.Cursor = Cursors.Default
                End If
            End If

            If isOCPositionDefined = True Then
                mfrmOCPosition.Cursor = Cursors.Default
            End If

            If isTrayDetailsDefined = True Then
                mfrmTrayDetails.Cursor = Cursors.Default
            End If

        End If

    End Sub
    ''' <summary>
    ''' Passes 0, mLoading and fixed flags to mPackMain.CalculatePackResults when the packing form
    ''' raises TestDLL.
    ''' </summary>
    Private Sub TestPackDLL() Handles mfrmPacking.TestDLL
        mPackMain.CalculatePackResults(0, mLoading, False, False, True)
    End Sub

    ''' <summary>
    ''' True only when packing is defined and either the normal or the large-font packing form is
    ''' visible. The other Activated properties test their own flags and forms the same way.
    ''' </summary>
    Private ReadOnly Property isPackingActivated() As Boolean
        'renamed:   December 21, 2010
        Get
            'active in the GUI
            isPackingActivated = False
            If isPackingDefined = True Then
                If mfrmPacking.Visible = True Or mfrmPackingXL.Visible = True Then
                    isPackingActivated = True
                End If
            End If
        End Get
    End Property
    Private ReadOnly Property isMeshActivated() As Boolean
        'renamed:   December 21, 2010
        Get
            'active in the GUI
            isMeshActivated = False
            If isMeshDefined = True Then
                If mfrmMesh.Visible = True Or mfrmMeshXL.Visible = True Then
                    isMeshActivated = True
                End If
            End If
        End Get
    End Property
    Private ReadOnly Property isTrayDesignActivated() As Boolean
        'renamed:   December 21, 2010
        Get
            'active in the GUI
            isTrayDesignActivated = False
            If isTrayDefined = True Then
                If mfrmTrayDesign.Visible = True Or mfrmTrayDesignXL.Visible = True Then
                    isTrayDesignActivated = True
                End If
            End If
        End Get
    End Property
    ''' <summary>
    ''' Pack efficiency, tray details, sketch, optimization and position screens have a single form,
    ''' so only its visibility is checked.
    ''' </summary>
    Private ReadOnly Property isPackEffActivated() As Boolean

        Get
            'active in the GUI
            isPackEffActivated = False
            If isPackEffDefined = True Then
                If mfrmEffPack.Visible = True Then
                    isPackEffActivated = True
                End If
            End If
        End Get
    End Property
    Private ReadOnly Property isTrayDetailsActivated() As Boolean

        Get
            'active in the GUI
            isTrayDetailsActivated = False
            If isTrayDetailsDefined = True Then
                If mfrmTrayDetails.Visible = True Then
                    isTrayDetailsActivated = True
                End If
            End If
        End Get
    End Property
    ''' <summary>
    ''' Both tray results properties are gated on isTrayDefined rather than on their own
    ''' results-defined flags.
    ''' </summary>
    Private ReadOnly Property isTrayHPTResultsActivated() As Boolean
        'renamed:   December 21, 2010
        Get
            'active in the GUI
            isTrayHPTResultsActivated = False
            If isTrayDefined = True Then
                If mfrmTrayHPTResults.Visible = True Or mfrmTrayHPTResultsXL.Visible = True Then
                    isTrayHPTResultsActivated = True
                End If
            End If
        End Get
    End Property
    Private ReadOnly Property isTrayResultsActivated() As Boolean
        'renamed:   December 21, 2010
        Get
            'active in the GUI
            isTrayResultsActivated = False
            If isTrayDefined = True Then
                If mfrmTrayResults.Visible = True Or mfrmTrayResultsXL.Visible = True Then
                    isTrayResultsActivated = True
                End If
            End If
        End Get

    End Property

    Private ReadOnly Property isTraySketchActivated() As Boolean

        Get
            'active in the GUI
            isTraySketchActivated = False
            If isTraySketchDefined = True Then
                If mfrmSketch.Visible = True Then
                    isTraySketchActivated = True
                End If
            End If
        End Get
    End Property

    Private ReadOnly Property isOptimizationActivated() As Boolean

        Get
            'active in the GUI
            isOptimizationActivated = False
            If isOptimizationDefined = True Then
                If mfrmOpt.Visible = True Then
                    isOptimizationActivated = True
                End If
            End If
        End Get
    End Property
    Private ReadOnly Property isOCPositionActivated() As Boolean
        'active in the GUI
        Get
            isOCPositionActivated = False
            If isOCPositionDefined = True Then
                If mfrmOCPosition.Visible = True Then
                    isOCPositionActivated = True
                End If
            End If
        End Get
    End Property
    ''' <summary>
    ''' Only clears the flag; the results forms are not hidden here.
    ''' </summary>
    Private Sub EraseTrayResults() Handles mfrmTrayResults.EraseResults, mfrmTrayResultsXL.EraseResults
        'renamed:     June 12, 2013
        isTrayResultsDefined = False
    End Sub
    ''' <summary>
    ''' Clears the HPT results flag and returns the user to the tray design screen.
    ''' </summary>
    Private Sub EraseTrayHPTResults() Handles mfrmTrayHPTResults.EraseResults, mfrmTrayHPTResultsXL.EraseResults
        'renamed:     December 21, 2010
        'December 29, 2010 added HPT
        isTrayHPTResultsDefined = False
        ActivateTrayDesign()
    End Sub
    ''' <summary>
    ''' Brings the tray design screen forward in the font size in use, hiding mfrmTrayHPTResults
    ''' first when HPT results are active. A tray type selection above index 1 is reset to
    ''' TrayStd.intDesTrayIndex before showing, while indexes 0 and 1 are left as chosen. Menus are
    ''' then reset and the default cursor restored.
    ''' </summary>
    Private Sub ActivateTrayDesign() Handles mfrmTrayResults.ActivateTrays, _
                                            mfrmTrayResultsXL.ActivateTrays, _
                                            mfrmTrayHPTResults.ActivateTrays, _
                                            mfrmTrayHPTResultsXL.ActivateTrays
        If isTrayHPTResultsActivated Then
            mfrmTrayHPTResults.Hide()
        End If
        'February 16, 2009

        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                If .cboTrayType.SelectedIndex > 1 Then
                    .cboTrayType.SelectedIndex = TrayStd.intDesTrayIndex
                End If
                .Show()
                .BringToFront()
            End With
        Else
            With mfrmTrayDesign
                If .cboTrayType.SelectedIndex > 1 Then
                    .cboTrayType.SelectedIndex = TrayStd.intDesTrayIndex
                End If
                .Show()
                .BringToFront()
            End With
        End If

        ResetMenuOptions()
        SetCursorToDefault()
    End Sub

    ''' <summary>
    ''' Returns the column ID label for slot intIndex from the loadings form that matches the font
    ''' setting. Indexes 0 to 3 map directly, and any other value, including negatives, gives slot
    ''' 4.
    ''' </summary>
    Private Function lblColumnID(ByVal intIndex As Short) As System.Windows.Forms.Label

        If mGlobalInfo.isLargeFonts Then
            With mfrmLoadingsXL
                Select Case intIndex
                    Case 0
                        lblColumnID = .ColumnID0
                    Case 1
                        lblColumnID = .ColumnID1
                    Case 2
                        lblColumnID = .ColumnID2
                    Case 3
                        lblColumnID = .ColumnID3
                    Case Else
                        lblColumnID = .ColumnID4
                End Select
            End With
        Else
            With mfrmLoadings
                Select Case intIndex
                    Case 0
                        lblColumnID = .ColumnID0
                    Case 1
                        lblColumnID = .ColumnID1
                    Case 2
                        lblColumnID = .ColumnID2
                    Case 3
                        lblColumnID = .ColumnID3
                    Case Else
                        lblColumnID = .ColumnID4
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Same mapping as lblColumnID, on the packing forms.
    ''' </summary>
    Private Function lblColumnIDPack(ByVal intIndex As Short) As System.Windows.Forms.Label

        If mGlobalInfo.isLargeFonts Then
            With mfrmPackingXL
                Select Case intIndex
                    Case 0
                        lblColumnIDPack = .lblColumnID0
                    Case 1
                        lblColumnIDPack = .lblColumnID1
                    Case 2
                        lblColumnIDPack = .lblColumnID2
                    Case 3
                        lblColumnIDPack = .lblColumnID3
                    Case Else
                        lblColumnIDPack = .lblColumnID4
                End Select
            End With
        Else
            With mfrmPacking
                Select Case intIndex
                    Case 0
                        lblColumnIDPack = .lblColumnID0
                    Case 1
                        lblColumnIDPack = .lblColumnID1
                    Case 2
                        lblColumnIDPack = .lblColumnID2
                    Case 3
                        lblColumnIDPack = .lblColumnID3
                    Case Else
                        lblColumnIDPack = .lblColumnID4
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Same mapping as lblColumnID, on the mesh forms.
    ''' </summary>
    Private Function lblColumnIDMesh(ByVal intIndex As Short) As System.Windows.Forms.Label

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 0
                        lblColumnIDMesh = .lblColumnID0
                    Case 1
                        lblColumnIDMesh = .lblColumnID1
                    Case 2
                        lblColumnIDMesh = .lblColumnID2
                    Case 3
                        lblColumnIDMesh = .lblColumnID3
                    Case Else
                        lblColumnIDMesh = .lblColumnID4
                End Select
            End With
        Else
            With mfrmMesh
                Select Case intIndex
                    Case 0
                        lblColumnIDMesh = .lblColumnID0
                    Case 1
                        lblColumnIDMesh = .lblColumnID1
                    Case 2
                        lblColumnIDMesh = .lblColumnID2
                    Case 3
                        lblColumnIDMesh = .lblColumnID3
                    Case Else
                        lblColumnIDMesh = .lblColumnID4
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Text-box lookups use the opposite default: 1 to 4 map directly, and anything else falls to
    ''' slot 0. Example: intIndex 7 gives txtZoneName0, while lblColumnID(7) gives ColumnID4.
    ''' </summary>
    Private Function txtZoneName(ByVal intIndex As Short) As System.Windows.Forms.TextBox


        If mGlobalInfo.isLargeFonts Then
            With mfrmLoadingsXL
                Select Case intIndex
                    Case 4
                        txtZoneName = .txtZoneName4
                    Case 3
                        txtZoneName = .txtZoneName3
                    Case 2
                        txtZoneName = .txtZoneName2
                    Case 1
                        txtZoneName = .txtZoneName1
                    Case Else
                        txtZoneName = .txtZoneName0
                End Select
            End With
        Else
            With mfrmLoadings
                Select Case intIndex
                    Case 4
                        txtZoneName = .txtZoneName4
                    Case 3
                        txtZoneName = .txtZoneName3
                    Case 2
                        txtZoneName = .txtZoneName2
                    Case 1
                        txtZoneName = .txtZoneName1
                    Case Else
                        txtZoneName = .txtZoneName0
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Same slot mapping as txtZoneName, for the description boxes on the loadings forms.
    ''' </summary>
    Private Function txtDescription(ByVal intIndex As Short) As System.Windows.Forms.TextBox

        If mGlobalInfo.isLargeFonts Then
            With mfrmLoadingsXL
                Select Case intIndex
                    Case 4
                        txtDescription = .txtDescription4
                    Case 3
                        txtDescription = .txtDescription3
                    Case 2
                        txtDescription = .txtDescription2
                    Case 1
                        txtDescription = .txtDescription1
                    Case Else
                        txtDescription = .txtDescription0
                End Select
            End With
        Else
            With mfrmLoadings
                Select Case intIndex
                    Case 4
                        txtDescription = .txtDescription4
                    Case 3
                        txtDescription = .txtDescription3
                    Case 2
                        txtDescription = .txtDescription2
                    Case 1
                        txtDescription = .txtDescription1
                    Case Else
                        txtDescription = .txtDescription0
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Same slot mapping as txtZoneName, for the tray number boxes.
    ''' </summary>
    Private Function txtTrayNumber(ByVal intIndex As Short) As System.Windows.Forms.TextBox

        If mGlobalInfo.isLargeFonts Then
            With mfrmLoadingsXL
                Select Case intIndex
                    Case 4
                        txtTrayNumber = .txtTrayNumber4
                    Case 3
                        txtTrayNumber = .txtTrayNumber3
                    Case 2
                        txtTrayNumber = .txtTrayNumber2
                    Case 1
                        txtTrayNumber = .txtTrayNumber1
                    Case Else
                        txtTrayNumber = .txtTrayNumber0
                End Select
            End With
        Else
            With mfrmLoadings
                Select Case intIndex
                    Case 4
                        txtTrayNumber = .txtTrayNumber4
                    Case 3
                        txtTrayNumber = .txtTrayNumber3
                    Case 2
                        txtTrayNumber = .txtTrayNumber2
                    Case 1
                        txtTrayNumber = .txtTrayNumber1
                    Case Else
                        txtTrayNumber = .txtTrayNumber0
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Same slot mapping as txtZoneName, on the packing forms.
    ''' </summary>
    Private Function txtZoneNamePack(ByVal intIndex As Short) As System.Windows.Forms.TextBox

        If mGlobalInfo.isLargeFonts Then
            With mfrmPackingXL
                Select Case intIndex
                    Case 4
                        txtZoneNamePack = .txtZoneName4
                    Case 3
                        txtZoneNamePack = .txtZoneName3
                    Case 2
                        txtZoneNamePack = .txtZoneName2
                    Case 1
                        txtZoneNamePack = .txtZoneName1
                    Case Else
                        txtZoneNamePack = .txtZoneName0
                End Select
            End With
        Else
            With mfrmPacking
                Select Case intIndex
                    Case 4
                        txtZoneNamePack = .txtZoneName4
                    Case 3
                        txtZoneNamePack = .txtZoneName3
                    Case 2
                        txtZoneNamePack = .txtZoneName2
                    Case 1
                        txtZoneNamePack = .txtZoneName1
                    Case Else
                        txtZoneNamePack = .txtZoneName0
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Same slot mapping as txtZoneName, on the mesh forms.
    ''' </summary>
    Private Function txtZoneNameMesh(ByVal intIndex As Short) As System.Windows.Forms.TextBox

        If mGlobalInfo.isLargeFonts Then
            With mfrmMeshXL
                Select Case intIndex
                    Case 4
                        txtZoneNameMesh = .txtZoneName4
                    Case 3
                        txtZoneNameMesh = .txtZoneName3
                    Case 2
                        txtZoneNameMesh = .txtZoneName2
                    Case 1
                        txtZoneNameMesh = .txtZoneName1
                    Case Else
                        txtZoneNameMesh = .txtZoneName0
                End Select
            End With
        Else
            With mfrmMesh
                Select Case intIndex
                    Case 4
                        txtZoneNameMesh = .txtZoneName4
                    Case 3
                        txtZoneNameMesh = .txtZoneName3
                    Case 2
                        txtZoneNameMesh = .txtZoneName2
                    Case 1
                        txtZoneNameMesh = .txtZoneName1
                    Case Else
                        txtZoneNameMesh = .txtZoneName0
                End Select
            End With
        End If
    End Function
    ''' <summary>
    ''' Same slot mapping as txtZoneName, on the tray results forms.
    ''' </summary>
    Private Function txtZoneNameTray(ByVal intIndex As Short) As System.Windows.Forms.TextBox

        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayResultsXL
                Select Case intIndex
                    Case 4
                        txtZoneNameTray = .txtZoneName4
                    Case 3
                        txtZoneNameTray = .txtZoneName3
                    Case 2
                        txtZoneNameTray = .txtZoneName2
                    Case 1
                        txtZoneNameTray = .txtZoneName1
                    Case Else
                        txtZoneNameTray = .txtZoneName0

                End Select
            End With
        Else
            With mfrmTrayResults
                Select Case intIndex
                    Case 4
                        txtZoneNameTray = .txtZoneName4
                    Case 3
                        txtZoneNameTray = .txtZoneName3
                    Case 2
                        txtZoneNameTray = .txtZoneName2
                    Case 1
                        txtZoneNameTray = .txtZoneName1
                    Case Else
                        txtZoneNameTray = .txtZoneName0

                End Select
            End With
        End If
    End Function
End Class
