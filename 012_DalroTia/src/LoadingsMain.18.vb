' Copies downcomer geometry from the tray model into the design form's text boxes, and turns form
' events into updates of the tray model. Each handled user choice is written into both TrayStd and
' TrayHP, and most handlers also set isTrayDesignChange or isCalculationNeed so the change is
' picked up later. The sketch, tray-details, off-center-position and optimisation dialogs are
' created on first use behind their isXDefined flags. isUsersInput is lowered while the code fills
' controls itself, so change handlers can tell these writes from user edits.
Imports EvviVio.modGeneral
Imports KGTrayCalcDesign.TrayDesignFcns47
Imports KGTrayObjects.KGTrayObjectsFcns47
Imports KGKOYSupport.KOYSupportFunctions47


Partial Public Class LoadingsMain
    'KGT Menu Functions:
    'Input From Dcm
    'Opt Estimation

    'TrDT Calculations


    Private Sub OutputToDcm(ByVal Dcm As KGTrayObjects.Downcomer)
        'Copy
        With Dcm
            Dim DcmForm As System.Windows.Forms.TextBox, scr As String
            Dim i, j, k As Short, NeedOC, SF As Boolean
            ' Sets the range of rows to fill. By default rows 0 to 25 are written; intType 3
            ' extends this to 46 so the second block of rows 33 to 45 is also filled; intType 4
            ' starts at row 7, which skips the width, kickback, relief-weir and sump rows 0 to 6.
            k = 0 : j = 25
            If .intType = 3 Then j = 46
            If .intType = 4 Then k = 7
            For i = k To j
                ' "Null" is a sentinel: a row that no Case matches, or whose condition fails,
                ' keeps it and is skipped at the text-box stage. SF marks a user-fixed value,
                ' shown in red; NeedOC marks a value over the design limit.
                scr = "Null" : NeedOC = False : SF = False
                Select Case i
                    Case 0 : scr = Format(.TopWdt, "0.00") : SF = .isTopWdtF
                    Case 1 : scr = Format(.KickBack, "0.00") : SF = .isKickBackF
                    Case 2 : scr = Format(.BtmWdt, "0.00") : SF = .isBtmWdtF
                    Case 3 : scr = Format(TrayStd.RlvWeirSB, "0.00") : SF = TrayStd.isRlvWeirSBF
                    ' The relief weir clearance is shown only when a relief weir setback exists;
                    ' otherwise the row shows 0.00.
                    Case 4 : If TrayStd.RlvWeirSB > 0 Then scr = Format(TrayStd.RlvWeirClr, "0.00") Else scr = Format(0, "0.00")
                    Case 5 : scr = Format(.SmpDepth, "0.00") : SF = .isSmpDepthF
                    ' The receive width is shown here only when there is a sump; row 22 shows it
                    ' for the no-sump case.
                    Case 6 : If .SmpDepth > 0 Then scr = Format(.ReceiveWdt, "0.00") : SF = .isReceiveWdtF Else scr = Format(0, "0.00")
                    Case 7, 33 'weir ht
                        ' For intType 3, row 7 (and rows 8, 9, 13 and 15 to 21 likewise) stays
                        ' "Null", and the same quantity is written to its paired row 26 higher, so
                        ' row 7 goes to row 33.
                        If .intType <> 3 Or i = 33 Then
                            scr = Format(.WeirHt, "0.00")
                            ' A zero weir height is only displayed as a default, built from the
                            ' constant 2 and the two unit factors; the model value stays zero.
                            If .WeirHt = 0 Then scr = Format(2 * mUConv.MtoInCFac / mUConv.HeightConversionFactor, "0.00")
                            SF = .isWeirHtF
                        End If
                    Case 8, 34 'clearance
                        If .intType <> 3 Or i = 34 Then
                            scr = Format(.Clearance, "0.00")
                            If .Clearance = 0 Then
                                ' When no clearance is set, a side downcomer shows a default built
                                ' from 1.5 and the unit factors, while other types show the side
                                ' downcomer's clearance.
                                If .intType = 1 Then scr = Format(1.5 * mUConv.MtoInCFac / mUConv.HeightConversionFactor, "0.00") _
                Else scr = Format(TrayStd.DcmSide.Clearance, "0.00")
                            End If
                            SF = .isClearanceF
                        End If
                    Case 9, 35 'radius
                        If .intType <> 3 Or i = 35 Then
                            scr = Format(.Radius, "0.00")
                            SF = .isRadiusF
                            ' A radius together with a sump depth, both given as positive inch
                            ' values, marks the field as exceeding the design limit.
                            If .RadiusIn > 0 And .SmpDepthIn > 0 Then NeedOC = True
                        End If
                    ' Areas are scaled by AreaFactor for the pass count and downcomer type before
                    ' display. Rows 10 to 12 are left empty for intType 4.
                    Case 10 : If .intType <> 4 Then scr = Format(.TopNetArea * mTrayMain.AreaFactor(TrayStd.intPasses, .intType), "0.000") : SF = .isTopNetAreaF
                    Case 11 : If .intType <> 4 Then scr = Format(.TopGrossArea * mTrayMain.AreaFactor(TrayStd.intPasses, .intType), "0.000") : SF = .isTopGrossAreaF
                    Case 12 : If .intType <> 4 Then scr = Format(.BtmNetArea * mTrayMain.AreaFactor(TrayStd.intPasses, .intType), "0.000") : SF = .isBtmAreaF
                    Case 13, 36 'esc -61
                        If .intType <> 3 Or i = 36 Then
                            scr = Format(.EscArea, "0.000") : SF = .isEscAreaF
                        End If
                    Case 14 'receive area
                        If .intType <> 4 Then
                            ' The caption of row 14 follows the sump state, so the same field
                            ' reads as sump area or receive area.
                            If .SmpDepth > 0 Then lblDcm(14).Text = " Inlet Sump Area" Else lblDcm(14).Text = " Receive Area"
                            scr = Format(.ReceiveArea * mTrayMain.AreaFactor(TrayStd.intPasses, .intType), "0.000")
                        End If
                    Case 15, 37 'top chord -62
                        If .intType <> 3 Or i = 37 Then
                            scr = Format(.TopChordLgt, "0.00")
                        End If
                    Case 16, 38 '-63
                        If .intType <> 3 Or i = 38 Then scr = Format(.TopWeirLgt, "0.00") : SF = .isTopWeirLgtF
                    Case 17, 39 '-96
                        If .intType <> 3 Or i = 39 Then scr = Format(.PctBlTopWeir, "0.00") : SF = .ispctBlTopWeirF
                    Case 18, 40 '-64
                        If .intType <> 3 Or i = 40 Then scr = Format(.BtmChordLgt, "0.00")
                    Case 19, 41 '- 65
                        If .intType <> 3 Or i = 41 Then scr = Format(.BtmEfChordLgt, "0.00") : SF = .isBtmEfChordLgtF
                    Case 20, 42 '-97
                        If .intType <> 3 Or i = 42 Then scr = Format(.PctBlBtmChord, "0.00") : SF = .ispctBlBtmChordF
                    Case 21, 43 '-? copy from TrD
                        If .intType <> 3 Or i = 43 Then scr = Format(.InlWeirHt, "0.00") : SF = .isInlWeirHtF
                    ' The receive width turns red only when it is fixed and there is no sump. Not
                    ' applies to the whole comparison SmpDepth > 0.
                    Case 22 : If .intType <> 4 Then scr = Format(.ReceiveWdt, "0.00") : SF = .isReceiveWdtF And Not .SmpDepth > 0
                    Case 23, 44 'net
                        ' Picks the panel by type: side uses FirstPanel; center uses SecondPanel
                        ' at 2 passes and FourthPanel otherwise; other types use ThirdPanel,
                        ' except row 23 of intType 3, which uses SecondPanel.
                        Select Case .intType
                            Case 1 : scr = Format(TrayStd.FirstPanel.GrossActiveArea, "0.00")
                            Case 2 : If TrayStd.intPasses = 2 Then scr = Format(TrayStd.SecondPanel.GrossActiveArea, "0.00") Else scr = Format(TrayStd.FourthPanel.GrossActiveArea, "0.00")
                            Case Else : If .intType <> 3 Or i = 44 Then scr = Format(TrayStd.ThirdPanel.GrossActiveArea, "0.00") Else scr = Format(TrayStd.SecondPanel.GrossActiveArea, "0.00")
                        End Select
                    Case 24, 45 'flow path
                        ' The same panel choice as for row 23/44, applied to flow path length.
                        Select Case .intType
                            Case 1 : scr = Format(TrayStd.FirstPanel.FlowPathLgt, "0.00")
                            Case 2 : If TrayStd.intPasses = 2 Then scr = Format(TrayStd.SecondPanel.FlowPathLgt, "0.00") Else scr = Format(TrayStd.FourthPanel.FlowPathLgt, "0.00")
                            Case Else : If .intType <> 3 Or i = 45 Then scr = Format(TrayStd.ThirdPanel.FlowPathLgt, "0.00") Else scr = Format(TrayStd.SecondPanel.FlowPathLgt, "0.00")
                        End Select
                End Select
                If scr <> "Null" Then
                    ' The row index i addresses the text box of the same index in the array for
                    ' the downcomer type.
                    Select Case .intType
                        Case 1 'Side
                            DcmForm = txtDcmSide(i)
                        Case 2 'Center
                            DcmForm = txtDcmCenter(i)
                        Case Else 'OffCenter
                            DcmForm = txtDcmOffCenter(i)
                    End Select
                    DcmForm.Text = scr
                    ' Passes a visibility or state condition to ArrangeField for dependent rows:
                    ' row 6 with a sump present, rows 22, 9 and 35 with no sump, and row 5 when
                    ' the radius is zero.
                    If i = 6 Then mTrayMain.ArrangeField(.SmpDepth > 0, DcmForm)
                    If i = 22 Or i = 9 Or i = 35 Then mTrayMain.ArrangeField(.SmpDepth = 0, DcmForm)
                    If i = 5 Then mTrayMain.ArrangeField(.Radius = 0, DcmForm)
                    ' The over-limit colouring, bold font and tooltip take priority over the red
                    ' fixed-value colour; otherwise the tooltip is cleared so an earlier warning
                    ' does not remain.
                    If NeedOC Then
                        DcmForm.ForeColor = Color.DarkOrchid
                        FileSupport.SetTextBoxFont(DcmForm, True)
                        If mGlobalInfo.isLargeFonts Then mfrmTrayDesignXL.ToolTip1.SetToolTip(DcmForm, "Value exceeds design limit.") _
          Else mfrmTrayDesign.ToolTip1.SetToolTip(DcmForm, "Value exceeds design limit.")
                    Else
                        If SF Then DcmForm.ForeColor = Color.Red Else DcmForm.ForeColor = Color.Black
                        FileSupport.SetTextBoxFont(DcmForm, False)
                        If mGlobalInfo.isLargeFonts Then mfrmTrayDesignXL.ToolTip1.SetToolTip(DcmForm, "") _
          Else mfrmTrayDesign.ToolTip1.SetToolTip(DcmForm, "")
                    End If
                End If
            Next i
        End With
    End Sub

    Private Sub ActivateNetRiseField() Handles mfrmTrayDesign.ActivateNetRiseField,
    mfrmTrayDesignXL.ActivateNetRiseField
        ' Replaces the net-rise button with the combo box, on whichever design form matches the
        ' current font size.
        lblTrayUnits(4).Visible = True : lblTrayUnits(7).Visible = False
        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                .cmdNetRise.Visible = False
                isUsersInput = False
                ' isUsersInput is False while SelectedIndex is set, so the combo's change handling
                ' treats this as a programmatic write. The model value is divided by 1000 before
                ' matching.
                .cboNetRise.SelectedIndex = intNetRiseIndex(TrayStd.NetRiseM(TrayStd.FirstPanel) / 1000)
                isUsersInput = True
                .cboNetRise.Visible = True : .cboNetRise.BringToFront() : .cboNetRise.Focus()
            End With
        Else
            With mfrmTrayDesign
                .cmdNetRise.Visible = False
                isUsersInput = False
                .cboNetRise.SelectedIndex = intNetRiseIndex(TrayStd.NetRiseM(TrayStd.FirstPanel) / 1000)
                isUsersInput = True
                .cboNetRise.Visible = True : .cboNetRise.BringToFront() : .cboNetRise.Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Maps a net rise to a combo index by testing windows of ±0.1 around the whole values 6 to 14,
    ''' which give indices 0 to 8. Any value outside the windows falls back to 2, the same index as
    ''' 8. For example, 7.05 gives 1 and 9.5 gives 2.
    ''' </summary>
    Private Function intNetRiseIndex(ByVal NetRiseMM As Double) As Short
        intNetRiseIndex = 2
        If NetRiseMM > 5.9 And NetRiseMM < 6.1 Then intNetRiseIndex = 0
        If NetRiseMM > 6.9 And NetRiseMM < 7.1 Then intNetRiseIndex = 1
        If NetRiseMM > 7.9 And NetRiseMM < 8.1 Then intNetRiseIndex = 2
        If NetRiseMM > 8.9 And NetRiseMM < 9.1 Then intNetRiseIndex = 3
        If NetRiseMM > 9.9 And NetRiseMM < 10.1 Then intNetRiseIndex = 4
        If NetRiseMM > 10.9 And NetRiseMM < 11.1 Then intNetRiseIndex = 5
        ' Indices 6 and 7 are allowed only when the tray is thinner than 0.25 in, and index 8 only
        ' below 0.1875 in. For example, 12.0 with a thickness of 0.25 returns 2.
        If NetRiseMM > 11.9 And NetRiseMM < 12.1 Then If TrayStd.TrayThkIn < 0.25 Then intNetRiseIndex = 6
        If NetRiseMM > 12.9 And NetRiseMM < 13.1 Then If TrayStd.TrayThkIn < 0.25 Then intNetRiseIndex = 7
        If NetRiseMM > 13.9 And NetRiseMM < 14.1 Then If TrayStd.TrayThkIn < 0.1875 Then intNetRiseIndex = 8
    End Function

    Private Sub DisplayTrayPicture(ByVal intPictureIndex As Short) Handles mfrmTrayDesign.DisplayPicture,
        mfrmTrayDesignXL.DisplayPicture, mfrmTrayResults.DisplayPicture,
        mfrmTrayHPTResults.DisplayPicture, mfrmTrayResultsXL.DisplayPicture, mfrmTrayHPTResultsXL.DisplayPicture
        Dim j As Short
        ' The sketch form is created once and reused for every later picture.
        If Not isTraySketchDefined Then
            mfrmSketch = New EvviVio.frmSketch : isTraySketchDefined = True
        End If
        ' All 20 picture frames are hidden first, so only the chosen frame stays visible.
        For j = 0 To 19 : fraPicTray(j).Visible = False : Next j
        j = intPictureIndex
        ' Index 4 is remapped by pass count; for example, 2 passes selects frame 5. Frames 4 to 7
        ' fall to the generic caption.
        If j = 4 Then j = TrayStd.intPasses + 3
        fraPicTray(j).Visible = True
        With mfrmSketch
            Select Case j
                Case 0 : .Text = "SUPERFRAC® Tray"
                Case 1 : .Text = "ULTRA-FRAC® Tray"
                Case 2 : .Text = "TRITON® Tray"
                Case 3 : .Text = "Application Regimes"
                Case 8 : .Text = "Conventional Tray"
                Case 9 : .Text = "MAX-FRAC® Tray"
                Case 10 : .Text = "Sieve Tray"
                Case 11 : .Text = "Valve Type-A (V-1)"
                Case 12 : .Text = "Valve Type-T"
                Case 13 : .Text = "Valve Type-T0"
                Case 14 : .Text = "VG-0 MINIVALVE®"
                Case 15 : .Text = "VG-10 MINIVALVE®"
                Case 16 : .Text = "PROVALVE®"
                Case 17 : .Text = "Valve A-1"
                Case 18 : .Text = "MV-1 MINIVALVE®"
                Case Else : .Text = "Tray Sketch"
            End Select
            ' The dialog is sized from the frame plus fixed multiples of the label size, then
            ' shown modally.
            .Width = fraPicTray(j).Width + .lblH1.Width * 16
            .Height = fraPicTray(j).Height + .lblH1.Height * 36
            .ShowDialog()
        End With
    End Sub

    Private Sub ChangeMaterial(ByVal intIndex As Short) Handles mfrmTrayDetails.ChangeMaterial
        With mfrmTrayDetails
            ' Both models are updated, and the design is marked changed, only when the selection
            ' actually differs.
            If TrayStd.intMatDensIndex <> .cboMaterial.SelectedIndex Then TrayStd.intMatDensIndex = .cboMaterial.SelectedIndex : TrayHP.intMatDensIndex = .cboMaterial.SelectedIndex : isTrayDesignChange = True
        End With
    End Sub

    Private Sub SetOCRule(ByVal intIndex As Short) Handles mfrmOCPosition.SetOCRule
        SetCursorToWait()
        Dim k As Short
        With mfrmOCPosition
            ' The combo order maps to rule codes 0→2, 1→1 and 2→3; ActivateOCPosition uses the
            ' inverse mapping. Any other index leaves k at 0.
            Select Case .cboOCDPosition.SelectedIndex
                Case 0 : k = 2
                Case 1 : k = 1
                Case 2 : k = 3
            End Select
            ' On a real rule change, both models are flagged for recalculation before the distance
            ' field is rearranged.
            If TrayStd.intOCRule <> k Then
                TrayStd.isCalculationNeed = True : TrayStd.intOCRule = k
                TrayHP.isCalculationNeed = True : TrayHP.intOCRule = k
                mTrayMain.ArrangeField(TrayStd.isOCDistanceF, .txtOCDistance)
                isTrayDesignChange = True
            End If
        End With
        SetCursorToDefault()
    End Sub

    Private Sub UpdateOCPositionValue(ByVal intCode As Short, ByVal NewValue As Double) Handles mfrmOCPosition.UpdateOCPositionValue
        SetCursorToWait()
        Select Case intCode
            ' Code 61 clears the defined flag, so the next ActivateOCPosition creates a new form.
            Case 61
                isOCPositionDefined = False
            Case 96
                With TrayStd
                    ' Code 96 stores the top off-center distance in both models only when it
                    ' changed.
                    If .DcmOffCenterToC.TopOffcCtoCDist <> NewValue Then
                        isTrayDesignChange = True
                        .DcmOffCenterToC.TopOffcCtoCDist = NewValue
                        TrayHP.DcmOffCenterToC.TopOffcCtoCDist = NewValue
                    End If
                End With
        End Select
        SetCursorToDefault()
    End Sub
    Private Sub OCKeyPress(ByVal KeyCode As Short) Handles mfrmOCPosition.KeyPressAction
        FileSupport.vbKeyPrs(isChange, KeyCode, mfrmOCPosition.txtOCDistance)
    End Sub
    Private Sub UpdateFieldsOnOCPosition()
        Dim utp As Boolean
        ' The caller's isUsersInput is saved and restored afterwards, while isGeomNeed is set back
        ' to True whatever it was before.
        utp = isUsersInput : isUsersInput = False
        TrayStd.isGeomNeed = False
        ' The distance box is editable only when the distance is fixed. It turns red only when it
        ' is fixed and the stored metric distance is positive.
        With mfrmOCPosition : .txtOCDistance.ReadOnly = Not TrayStd.isOCDistanceF
            If .txtOCDistance.ReadOnly Then .txtOCDistance.BackColor = Color.Silver Else .txtOCDistance.BackColor = Color.White
            If TrayStd.isOCDistanceF And TrayStd.DcmOffCenterToC.TopOffcCtoCDistM > 0 Then .txtOCDistance.ForeColor = Color.Red Else .txtOCDistance.ForeColor = Color.Black
            .txtOCDistance.Text = Format(TrayStd.DcmOffCenterToC.TopOffcCtoCDist, "0.00")
        End With
        TrayStd.isGeomNeed = True : isUsersInput = utp
    End Sub

    Private Sub ActivateTrayDetails() Handles mfrmTrayDesign.ActivateTrayDetails,
    mfrmTrayDesignXL.ActivateTrayDetails
        If Not isTrayDetailsDefined Then
            isTrayDetailsDefined = True : mfrmTrayDetails = New EvviVio.frmTrayDetails
        End If
        ' isUsersInput stays False through Show, ResetUnits and the parameter fill, so the events
        ' raised while filling are not taken as edits.
        isUsersInput = False : mfrmTrayDetails.Show() : ResetUnits()
        UpdateTrayDetailParameters() : isUsersInput = True : mfrmTrayDetails.BringToFront()
    End Sub

    Private Sub ActivateOCPosition() Handles mfrmTrayDesign.ActivateOCPosition,
    mfrmTrayDesignXL.ActivateOCPosition
        If Not isOCPositionDefined Then
            isOCPositionDefined = True
            mfrmOCPosition = New EvviVio.frmOCPosition
        End If
        With mfrmOCPosition
            ' Unit captions are set after Show, then the combo is set from the stored rule, and
            ' finally the distance field is refreshed.
            .Show() : ChangeUnitsCaptions() : .BringToFront()
            Select Case TrayStd.intOCRule
                Case 2 : .cboOCDPosition.SelectedIndex = 0
                Case 1 : .cboOCDPosition.SelectedIndex = 1
                Case 3 : .cboOCDPosition.SelectedIndex = 2
            End Select : UpdateFieldsOnOCPosition()
        End With
    End Sub

    Private Sub ShowEstimationFrame()
        ' With fixed valves, a zero net rise stops the dialog before it opens.
        If TrayStd.isFixedValves And TrayStd.NetRise(TrayStd.FirstPanel) = 0 Then
            MsgBox("Please specify Net rise.") : Exit Sub
        End If
        If Not isOptimizationDefined Then mfrmOpt = New EvviVio.frmOpt : isOptimizationDefined = True
        Dim i As Short
        With mfrmOpt
            ' Notes 1 to 5 are hidden and then renumbered from k. Each later note checks k < 5, so
            ' k never goes past 5, the last lblNote index.
            For i = 1 To 5 : lblNote(i).Visible = False : Next i
            .fraDesign.Visible = True : .fraBottom.Visible = True
            .cmdEstOK.Visible = True : .optFloodLimits.Checked = misOptFloods
            .Label1.Visible = False : .Label2.Visible = False : .txtLimits2.Visible = False
            ' The slope limit box and its labels appear only for sloped downcomers, preloaded with
            ' the stored slope percentage.
            If Not misOptStraightDC Then
                .optSloped1.Checked = True : .Label1.Visible = True : .Label2.Visible = True : .txtLimits2.Visible = True
                .txtLimits2.Text = Format(mPctDCSlope, "0.00")
            End If
            .optStraight.Text = " Straight" : If misOptStraightDC Then .optStraight.Checked = True
            ' With flood limits, the first box holds the maximum jet flood; otherwise it holds the
            ' downcomer area percentage.
            If misOptFloods Then
                .txtLimits0.Text = Format(MaxJetFlood, "0") : .lblMaxFlood2.Visible = True
                .txtLimits1.Visible = True : .lblMaxFlood1.Visible = True : .lblPctDCArea.Visible = False
            Else
                .lblMaxFlood2.Visible = False : .txtLimits1.Visible = False
                .lblMaxFlood1.Visible = False : .lblPctDCArea.Visible = True
                .txtLimits0.Text = Format(mPctDCArea, "0.00")
            End If
            Dim k As Short : k = 0
            Dim isFixedNetActiveArea As Boolean : isFixedNetActiveArea = False

            If TrayStd.intPasses > 2 Then
                k = 1 : .lblNote1.Visible = True
                ' At more than 2 passes, note 1 explains the off-center rule: rule 1 means equal
                ' active area; rule 2, or tower diameter estimation, means equal flow path; any
                ' other rule means a user-fixed position.
                If TrayStd.intOCRule = 1 Then _
            .lblNote1.Text = Str(k) & ". " & "O-C downcomer position is based on equal active area." _
            Else If TrayStd.intOCRule = 2 Or misTwrDiaEstimation Then _
            .lblNote1.Text = Str(k) & ". " & "O-C downcomer position is based on equal flow path length." _
            Else .lblNote1.Text = Str(k) & ". " & "O-C downcomer position is fixed by user."
                .lblNote1.Visible = True
            End If
            If k < 5 Then
                If TrayStd.isUnitsF Then
                    k = k + 1
                    ' With diameter estimation, a units override is reported as deleted; otherwise
                    ' it is reported as driving the units count.
                    If misTwrDiaEstimation Then
                        lblNote(k).Text = Str(k) & ". " & "Global Units count override value will be deleted."
                        lblNote(k).Visible = True
                    Else
                        lblNote(k).Text = Str(k) & ". " & "Units count will be based on the override value." : lblNote(k).Visible = True
                        isFixedNetActiveArea = True
                    End If
                End If
            End If
            If k < 5 Then If TrayStd.isUnitsDensF Then k = k + 1 : lblNote(k).Text = Str(k) & ". " & "Units count will be based on the fixed units density." : lblNote(k).Visible = True : isFixedNetActiveArea = True
            If k < 5 Then If TrayStd.ispctOpenAreaF Then k = k + 1 : lblNote(k).Text = Str(k) & ". " & "Units count will be based on the fixed % open area." : lblNote(k).Visible = True : isFixedNetActiveArea = True
            'check TopWeirLgt
            If k < 5 Then If TrayStd.DcmSide.isTopWeirLgtF Or TrayStd.DcmSide.isBtmEfChordLgtF _
        Or (TrayStd.isCenterDcm And (TrayStd.DcmCenter.isTopWeirLgtF _
                    Or TrayStd.DcmCenter.isBtmEfChordLgtF)) _
        Or (TrayStd.intPasses > 2 _
            And (TrayStd.DcmOffCenterToC.isTopWeirLgtF _
                 Or TrayStd.DcmOffCenterToC.isBtmEfChordLgtF _
                 Or TrayStd.DcmOffCenterToS.isTopWeirLgtF _
                 Or TrayStd.DcmOffCenterToS.isBtmEfChordLgtF)) Then _
                    k = k + 1 : lblNote(k).Text = Str(k) & ". " & _
                    "All overrides for top/bottom DC weir lengths will be deleted." : _
                    lblNote(k).Visible = True
            ' The notes header appears only when at least one note was added.
            If k > 0 Then .lblNotesHeader.Visible = True Else .lblNotesHeader.Visible = False
            .fraResEst.Visible = False : .fraEst.Visible = True
            ' The first limit box gets focus only if it can take it, and then the dialog is shown
            ' modally.
            If .txtLimits0.Visible And .txtLimits0.Enabled Then .txtLimits0.Focus()
            .ShowDialog()
        End With
    End Sub

    Private Sub InputFromDcm(ByVal intDCType As Short, ByVal intIndex As Short) Handles mfrmTrayDesign.InputFromDcm, mfrmTrayDesignXL.InputFromDcm
        ' Nothing is processed unless isChange was set. It is cleared after processing, so a
        ' repeated event does nothing until the next change.
        If Not isChange Then Exit Sub
        SetCursorToWait() : Dim j As Short = intIndex
        ' Routes the text box of the given row, together with the matching TrayStd and TrayHP
        ' downcomers, by type: 1 is side, 2 is center and 3 is off-center toward center. Other
        ' types are ignored.
        Select Case intDCType
            Case 1 : ProcessInputFromDcm(j, txtDcmSide(intIndex), TrayStd.DcmSide, TrayHP.DcmSide)
            Case 2 : ProcessInputFromDcm(j, txtDcmCenter(intIndex), TrayStd.DcmCenter, TrayHP.DcmCenter)
            Case 3 : ProcessInputFromDcm(j, txtDcmOffCenter(intIndex), TrayStd.DcmOffCenterToC, TrayHP.DcmOffCenterToC)
        End Select : isChange = False : SetCursorToDefault()
    End Sub


End Class
