' Drives the tray-design screens of the loadings window. It switches the tray type, refreshes the
' tray-details form from the TrayStd design, reacts to that form's gauge, thickness and heavies
' events, formats pressure-drop and flood strings, and builds warning text. A tray-type change
' flows from ResetTrayType to ResetTrayDetails, then to UpdateTrayDetailParameters and its
' Set...Field helpers, and ends with PutAllLoadsToTray and CalcAllTrayResults. The shared
' isUsersInput flag is saved, forced False during these programmatic refreshes and then restored,
' so the event handlers store values without treating them as user edits or recalculating.
' TrayStd.isGeomNeed and isCalculationNeed are likewise held False until the refresh is done, and
' small predicates classify the current valve by TrayStd.intValveTypeNum.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Public Class LoadingsMain

    ''' <summary>
    ''' Reconfigures the tray design form for intTrayType, then rebuilds the detail form and reruns
    ''' the calculation through ResetTrayDetails. It relabels the quantity and density captions,
    ''' leaves at most one tray-type button visible, and shows either the valve combo, the hole and
    ''' punch controls, or hides the downcomer rows. Type 0 gets the valve-type combo, type 1 gets
    ''' the hole fields, and any other non-negative value takes the T-tray branch.
    ''' </summary>
    Private Sub ResetTrayType(ByVal intTrayType As Short)
        Dim blnSaveStatus As Boolean
        Dim intSaveValveType As Short

        ' A negative type returns before the wait cursor is set, so nothing needs restoring.
        If intTrayType < 0 Then Exit Sub

        SetCursorToWait()

        ' Control changes below can raise form events; with isUsersInput False, handlers such as
        ' SetLightValve only store values instead of flagging a design change and recalculating.
        ' The saved value is put back only at the end, after ResetTrayDetails has run.
        blnSaveStatus = isUsersInput
        isUsersInput = False

        'Resets to default all input boxes:
        ShowDCField(5, True)
        ShowDCField(6, True)
        ShowDCField(8, True)
        ShowDCField(9, True)
        ShowDCField(13, True)
        ShowDCField(14, True)
        ShowDCField(19, True)
        ShowDCField(20, True)
        ShowDCField(21, True)
        ShowDCField(22, True)

        ' The ten downcomer rows (indices 5, 6, 8, 9, 13, 14, 19, 20, 21 and 22) were just made
        ' visible, so types 0 and 1 keep them and only the last branch hides them again. The
        ' large-font and standard forms carry the same controls, so each branch repeats the same
        ' steps on its own form.
        If mGlobalInfo.isLargeFonts Then
            With mfrmTrayDesignXL
                .lblTray9.Visible = True
                .lblTray3.Text = "Valve Quantity"
                .lblTray4.Text = "Valve Density"
                .lblInletWeirs.Visible = True

                'Only one tray type button stays visible:
                .btnTrayType0.Visible = False
                .btnTrayType1.Visible = False
                .btnTrayType2.Visible = False
                ' Type 0 shows btnTrayType0 and type 1 shows btnTrayType2; any other type leaves
                ' all three buttons hidden.
                Select Case intTrayType
                    Case 0 : .btnTrayType0.Visible = True
                    Case 1 : .btnTrayType2.Visible = True
                End Select

                .lblHoleDia.Visible = False
                .txtTray11.Visible = False

                .lblTray9.Visible = True
                .lblTrayUnits8.Visible = False
                .lblPunch.Visible = False
                .chkPunch.Visible = False
                Select Case intTrayType
                    Case 0
                        .cboValveType.Visible = True
                        ' The combo is positioned on the current valve index; changing
                        ' SelectedIndex can raise its change event, which then runs with
                        ' isUsersInput False.
                        .cboValveType.SelectedIndex = TrayStd.intValveTypeIndexObdeFen(-1)
                        ' SetValveTypeFromIndexObdeFen may change intAUnitCode, so the code is
                        ' saved here and written back through intAUnitCodeSet; the leg-length
                        ' choice therefore survives re-applying the valve type.
                        intSaveValveType = TrayStd.intAUnitCode
                        TrayStd.SetValveTypeFromIndexObdeFen(CShort(.cboValveType.SelectedIndex))
                        TrayStd.intAUnitCodeSet = intSaveValveType
                        .txtValveType.Visible = False

                    Case 1
                        .lblHoleDia.Visible = True
                        .lblTrayUnits8.Visible = True
                        .txtTray11.Visible = True
                        .lblPunch.Visible = True
                        .chkPunch.Visible = True
                        .txtValveType.Visible = False
                        .cboValveType.Visible = False
                        .lblTray3.Text = "Hole Quantity"
                        .lblTray4.Text = "Hole Density"
                        .lblTray9.Visible = False
                        ' The punch check box is only synchronised from TrayStd.isPunchDown here;
                        ' nothing is written back to the design.
                        If TrayStd.isPunchDown Then
                            .chkPunch.CheckState = CheckState.Checked
                        Else
                            .chkPunch.CheckState = CheckState.Unchecked
                        End If

                    ' The valve type becomes fixed text, and every downcomer row and the
                    ' inlet-weir label are hidden, undoing the defaults set at the top.
                    Case Else 'Only for Type T tray
                        .cboValveType.Visible = False
                        .txtValveType.Visible = True
                        .txtValveType.Text = "Type-T"
                        ShowDCField(5, False)
                        ShowDCField(6, False)
                        ShowDCField(8, False)
                        ShowDCField(9, False)
                        ShowDCField(13, False)
                        ShowDCField(14, False)
                        ShowDCField(19, False)
                        ShowDCField(20, False)
                        ShowDCField(21, False)
                        ShowDCField(22, False)
                        .lblInletWeirs.Visible = False
                End Select
            End With
        Else
            ' Same steps as the large-font branch, except that the hole-diameter box is the
            ' txtTray(11) element on this form and both valve controls are hidden before the
            ' Select, so each type turns on only what it needs.
            With mfrmTrayDesign
                .lblTray9.Visible = True
                .lblTray3.Text = "Valve Quantity"
                .lblTray4.Text = "Valve Density"
                .lblInletWeirs.Visible = True

                'Only one tray type button stays visible:
                .btnTrayType0.Visible = False
                .btnTrayType1.Visible = False
                .btnTrayType2.Visible = False
                Select Case intTrayType
                    Case 0 : .btnTrayType0.Visible = True
                    Case 1 : .btnTrayType2.Visible = True
                End Select

                .lblHoleDia.Visible = False
                Me.txtTray(11).Visible = False

                .lblTray9.Visible = True
                .lblTrayUnits8.Visible = False
                .lblPunch.Visible = False
                .chkPunch.Visible = False
                .txtValveType.Visible = False
                .cboValveType.Visible = False
                Select Case intTrayType
                    Case 0
                        .txtValveType.Visible = True
                        .cboValveType.Visible = True
                        .cboValveType.SelectedIndex = TrayStd.intValveTypeIndexObdeFen(-1)
                        intSaveValveType = TrayStd.intAUnitCode
                        TrayStd.SetValveTypeFromIndexObdeFen(CShort(.cboValveType.SelectedIndex))
                        TrayStd.intAUnitCodeSet = intSaveValveType
                        .txtValveType.Visible = False

                    Case 1
                        .lblHoleDia.Visible = True
                        .lblTrayUnits8.Visible = True
                        Me.txtTray(11).Visible = True
                        .lblPunch.Visible = True
                        .chkPunch.Visible = True
                        .lblTray3.Text = "Hole Quantity"
                        .lblTray4.Text = "Hole Density"
                        .lblTray9.Visible = False
                        If TrayStd.isPunchDown Then
                            .chkPunch.CheckState = CheckState.Checked
                        Else
                            .chkPunch.CheckState = CheckState.Unchecked
                        End If

                    Case Else 'Only for Type T tray
                        .cboValveType.Visible = False
                        ShowDCField(5, False)
                        ShowDCField(6, False)
                        ShowDCField(8, False)
                        ShowDCField(9, False)
                        ShowDCField(13, False)
                        ShowDCField(14, False)
                        ShowDCField(19, False)
                        ShowDCField(20, False)
                        ShowDCField(21, False)
                        ShowDCField(22, False)
                        .lblInletWeirs.Visible = False
                End Select
            End With
        End If

        ' Runs while isUsersInput is still False, so the detail-form refresh it performs is also
        ' treated as programmatic.
        ResetTrayDetails()

        isUsersInput = blnSaveStatus
        SetCursorToDefault()

    End Sub

    ''' <summary>
    ''' Shows or hides one downcomer row. The label, units and the side, off-centre and centre boxes
    ''' all share intIndex in their control arrays, so intIndex must be valid in each of them.
    ''' </summary>
    Private Sub ShowDCField(ByVal intIndex As Short, ByVal isThere As Boolean)

        'With this, Field not applicable to this type of ValveType are visible:
        Me.lblDcm(intIndex).Visible = isThere
        Me.lblDcmUnits(intIndex).Visible = isThere
        Me.txtDcmSide(intIndex).Visible = isThere
        Me.txtDcmOffCenter(intIndex).Visible = isThere
        Me.txtDcmCenter(intIndex).Visible = isThere
        ' OffcIndex2 maps a row to a second off-centre box; a value of zero or less means the row
        ' has none.
        If mTrayMain.OffcIndex2(intIndex) > 0 Then
            Me.txtDcmOffCenter(mTrayMain.OffcIndex2(intIndex)).Visible = isThere
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the detail-form fields and the valve button for the current design, pushes the
    ''' loads into the tray and recalculates. Both need-flags stay False while the fields are
    ''' rebuilt, so intermediate changes do not register as pending geometry or calculation work.
    ''' They are set True just before CalcAllTrayResults.
    ''' </summary>
    Private Sub ResetTrayDetails()

        TrayStd.isGeomNeed = False
        TrayStd.isCalculationNeed = False
        Dim intCtr As Short
        Dim blnSaveStatus As Boolean = isUsersInput
        isUsersInput = False

        'Sets up visible valve designs:
        UpdateTrayDetailParameters()
        SetNetRiseField()

        'Sets visible valve:
        For intCtr = 0 To 8
            btnValveType(intCtr).Visible = False
        Next intCtr
        ' All nine buttons, btnValveType(0) to btnValveType(8), are hidden, and at most one is
        ' shown again. Sieve trays and a negative valve index show none. With intTrayTypeN 0 the
        ' button at the valve index is shown, so that index must stay within 0 to 8; any other
        ' tray type number always shows button 1.
        If Not isSieveTray() And TrayStd.intValveTypeIndexObdeFen(-1) >= 0 Then
            If TrayStd.intTrayTypeN = 0 Then
                btnValveType(TrayStd.intValveTypeIndexObdeFen(-1)).Visible = True
            Else
                btnValveType(1).Visible = True
            End If
        End If

        'Puts Changes to valves and Performs calculations:
        PutAllLoadsToTray()
        ' Both flags are raised only after the loads are in place, so CalcAllTrayResults works on
        ' the final loads with geometry and results marked as needed.
        TrayStd.isGeomNeed = True
        TrayStd.isCalculationNeed = True
        CalcAllTrayResults()

        isUsersInput = blnSaveStatus

    End Sub

    ''' <summary>
    ''' Clamps the VG-0 net rise, then, if the detail form has been activated, fills it from
    ''' TrayStd. That covers the heavies check box, the tray-thickness and material combos, the
    ''' valve gauges, leg length, the low-DP frame and the five txtDetails boxes. isGeomNeed is
    ''' forced False throughout and restored to its entry value on both exits.
    ''' </summary>
    Private Sub UpdateTrayDetailParameters()
        Dim strValue As String
        Dim blnFlag As Boolean
        Dim isSaveGeomNeed As Boolean = TrayStd.isGeomNeed

        TrayStd.isGeomNeed = False
        If isVG0TypeValve() Then
            If TrayStd.isNetRiseF Then
                ' Net rise is kept between 0.0035 and 0.00762 for the VG-0 valve, and only when
                ' isNetRiseF is set; each reset warns the user.
                If TrayStd.NetRiseM(TrayStd.FirstPanel) < 0.0035 Then
                    TrayStd.NetRiseM(TrayStd.FirstPanel) = 0.0035
                    Microsoft.VisualBasic.MsgBox(" Net Rise reset to minimum design value for VG-0 valves.")
                End If
                ' The upper test uses 0.00762001, so a value already at the written maximum of
                ' 0.00762 does not trigger the message again.
                If TrayStd.NetRiseM(TrayStd.FirstPanel) > 0.00762001 Then
                    TrayStd.NetRiseM(TrayStd.FirstPanel) = 0.00762
                    Microsoft.VisualBasic.MsgBox(" Net Rise reset to maximum design value for VG-0 valves.")
                End If
            End If
        End If

        ' When the form has not been activated, only the clamp above takes effect, and the flag is
        ' restored before leaving.
        If Not isTrayDetailsActivated Then
            'Sleave for the event. Information will be updated when form is activated
            TrayStd.isGeomNeed = isSaveGeomNeed
            Exit Sub
        End If

        With mfrmTrayDetails

            'Sets/updates Heavies check-box:
            If TrayStd.FirstPanel.pctHeavys > 0 Then
                .chkHeavy.CheckState = CheckState.Checked
            Else
                .chkHeavy.CheckState = CheckState.Unchecked
            End If

            'Sets contents of Tray Metal Thickness combo-box options:
            .cboTrayThk.Items.Clear()
            ' The blank first entry is the one selected when TrayStd.isTrayThkF is set; the gauge
            ' entries follow it.
            .cboTrayThk.Items.Add("")
            ' Only sieve trays get the 7-gauge entry, which shifts every later gauge down one
            ' position; intStartCtr below accounts for that shift.
            If isSieveTray() Then .cboTrayThk.Items.Add(" 7")
            .cboTrayThk.Items.Add("10")
            .cboTrayThk.Items.Add("12")
            .cboTrayThk.Items.Add("14")
            .cboTrayThk.Items.Add("16")

            'Updates Light and Hvy Valve and Material options and Visibility:
            SetLegLengthField()
            SetLightValveField()
            SetHvyValveField()
            SetMaterialField()

            'Sets visibility of Low DP/ Standard Performance Frame:
            SetNorProFrame()

            'Sets tray Metal Thickness
            Dim intStartCtr As Short = 0
            ' Worked example: gauge 14 selects index 3 on a valve tray ("", 10, 12, 14, 16) and
            ' index 4 on a sieve tray ("", 7, 10, 12, 14, 16). Gauge 7 always maps to index 1,
            ' which is the 7 entry only on a sieve tray.
            If isSieveTray() Then intStartCtr = 1
            If TrayStd.isTrayThkF Then
                .cboTrayThk.SelectedIndex = 0
            Else
                If TrayStd.isTrayThkGAF Then
                    Select Case TrayStd.intTrayThkGa
                        Case 7
                            .cboTrayThk.SelectedIndex = 1
                        Case 10
                            .cboTrayThk.SelectedIndex = 1 + intStartCtr
                        Case 12
                            .cboTrayThk.SelectedIndex = 2 + intStartCtr
                        Case 14
                            .cboTrayThk.SelectedIndex = 3 + intStartCtr
                        Case 16
                            .cboTrayThk.SelectedIndex = 4 + intStartCtr
                        ' Gauges 11, 13 and 15, and any gauge not listed, leave no item selected,
                        ' since the list was just cleared.
                        Case 11
                        Case 13
                        Case 15
                    End Select
                Else 'Sets 14 ga, the tray's default gauge
                    .cboTrayThk.SelectedIndex = 3 + intStartCtr
                End If
            End If

            'Sets Default Material Density:
            .cboMaterial.SelectedIndex = TrayStd.intMatDensIndex

        End With

        'Sets Valve Options:
        For intCtr As Short = 0 To 4
            ' Fills txtDetails(0) to txtDetails(4) with thickness, valve material density, manhole
            ' diameter, ring width and envelope width, each in its own number format. A value
            ' whose matching F flag is set is shown in red. Every case from 0 to 4 replaces the
            ' "None" marker, so all five boxes are written on each pass.
            blnFlag = False
            strValue = "None"
            With TrayStd
                Select Case intCtr
                    Case 0
                        strValue = VB.Format(.TrayThk, "0.0000")
                        blnFlag = .isTrayThkF
                    Case 1
                        strValue = VB.Format(.ValveMatDens, "0.000")
                        blnFlag = .isValveMatDensF
                    Case 2
                        strValue = VB.Format(.ManholeDia, "0.00")
                        blnFlag = .isManholeDiaF
                    Case 3
                        strValue = VB.Format(.RingWdt, "0.00")
                        blnFlag = .isRingWdtF
                    Case 4
                        strValue = VB.Format(.EnvelopeWdt, "0.00")
                        blnFlag = .isEnvelopeWdtF
                End Select
            End With
            With mfrmTrayDetails
                If strValue <> "None" Then
                    txtDetails(intCtr).Text = strValue
                    If blnFlag Then
                        txtDetails(intCtr).ForeColor = System.Drawing.Color.Red
                    Else
                        txtDetails(intCtr).ForeColor = System.Drawing.Color.Black
                    End If
                End If
            End With
        Next intCtr

        ' Restores the caller's geometry flag, so this method leaves isGeomNeed as it found it.
        TrayStd.isGeomNeed = isSaveGeomNeed

    End Sub

    ''' <summary>
    ''' Shows or hides the net-rise controls on whichever design form is in use and rebuilds its
    ''' net-rise list. Thinner trays get more choices: 6 to 10 always, 11 and 12 below a TrayThkIn
    ''' of 0.25, and 13 and 14 below 0.1875. For example, 0.2 gives 6 to 12, and 0.125 gives 6 to
    ''' 14.
    ''' </summary>
    Private Sub SetNetRiseField()

        If mGlobalInfo.isLargeFonts Then
            'Toggle mNetRiseVisible to Visibility of NetRise Objects:
            With mfrmTrayDesignXL
                .lblTrayUnits7.Visible = isNetRiseHere
                .txtTray10.Visible = isNetRiseHere
                ' The net-rise command button depends only on valve type number 9, not on
                ' isNetRiseHere.
                .cmdNetRise.Visible = TrayStd.intValveTypeNum = 9
                .lblTray5.Visible = isNetRiseHere
            End With

            'Users required choice of Net Rise
            Dim cboTemp As ComboBox
            cboTemp = mfrmTrayDesignXL.cboNetRise
            cboTemp.Items.Clear()
            cboTemp.Items.Add("6")
            cboTemp.Items.Add("7")
            cboTemp.Items.Add("8")
            cboTemp.Items.Add("9")
            cboTemp.Items.Add("10")
            If TrayStd.TrayThkIn < 0.25 Then
                cboTemp.Items.Add("11")
                cboTemp.Items.Add("12")
            End If
            If TrayStd.TrayThkIn < 0.1875 Then
                cboTemp.Items.Add("13")
                cboTemp.Items.Add("14")
            End If
        Else
            'Toggle mNetRiseVisible to Visibility of NetRise Objects:

            With mfrmTrayDesign
                .lblTrayUnits7.Visible = isNetRiseHere
                .txtTray10.Visible = isNetRiseHere
                .cmdNetRise.Visible = TrayStd.intValveTypeNum = 9
                .lblTray5.Visible = isNetRiseHere
            End With

            'Users required choice of Net Rise
            Dim cboTemp As ComboBox
            cboTemp = mfrmTrayDesign.cboNetRise
            cboTemp.Items.Clear()
            cboTemp.Items.Add("6")
            cboTemp.Items.Add("7")
            cboTemp.Items.Add("8")
            cboTemp.Items.Add("9")
            cboTemp.Items.Add("10")
            If TrayStd.TrayThkIn < 0.25 Then
                cboTemp.Items.Add("11")
                cboTemp.Items.Add("12")
            End If
            If TrayStd.TrayThkIn < 0.1875 Then
                cboTemp.Items.Add("13")
                cboTemp.Items.Add("14")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the heavy-valve controls on the details form. chkHeavy and its label follow
    ''' isHValveFieldHere, while the gauge combo follows isHValveHere. When the field is absent, the
    ''' method stops after the visibility changes and leaves the check state and list untouched.
    ''' </summary>
    Private Sub SetHvyValveField()

        With mfrmTrayDetails
            .chkHeavy.Visible = isHValveFieldHere
            ._lblTDet_3.Visible = isHValveFieldHere

            .cboHValve.Visible = isHValveHere
            ._lblTDet_4.Visible = isHValveHere
            ._lblTDetUnit_5.Visible = isHValveHere
            If Not isHValveFieldHere Then Exit Sub
            If isHValveHere Then
                .chkHeavy.CheckState = CheckState.Checked
                .chkHeavy.Text = "Yes"
                .cboHValve.Items.Clear()
                ' The heavy list holds only gauge numbers below the light gauge: 12 unless the
                ' valve is MV-1, 14 when the light gauge is above 14, and 16 when it is above 16.
                If Not isMV1TypeValve() Then .cboHValve.Items.Add("12")
                If TrayStd.intLUnitGa > 14 Then .cboHValve.Items.Add("14")
                If TrayStd.intLUnitGa > 16 Then .cboHValve.Items.Add("16")
                ' An explicitly set heavy gauge is shown only when its number is below the light
                ' gauge; otherwise the selection is derived from the light gauge.
                If TrayStd.isHUnitF And TrayStd.intHUnitGa < TrayStd.intLUnitGa Then
                    Select Case TrayStd.intHUnitGa
                        Case 12
                            .cboHValve.SelectedIndex = 0
                        Case 14
                            If isMV1TypeValve() Then
                                .cboHValve.SelectedIndex = 0
                            Else
                                .cboHValve.SelectedIndex = 1
                            End If
                        Case 16
                            If isMV1TypeValve() Then
                                .cboHValve.SelectedIndex = 1
                            Else
                                .cboHValve.SelectedIndex = 2
                            End If
                    End Select
                Else
                    ' The default heavy gauge is two gauge numbers below the light one. For a
                    ' non-MV-1 valve with light 18, the list is 12, 14, 16 and index 2 picks 16;
                    ' with light 16, the list is 12, 14 and index 1 picks 14. For MV-1 with light
                    ' 18, the list is 14, 16 and index 1 picks 16.
                    Select Case TrayStd.intLUnitGa
                        Case 14
                            .cboHValve.SelectedIndex = 0
                        Case 16
                            If isMV1TypeValve() Then
                                .cboHValve.SelectedIndex = 0
                            Else
                                .cboHValve.SelectedIndex = 1
                            End If
                        Case 18
                            If isMV1TypeValve() Then
                                .cboHValve.SelectedIndex = 1
                            Else
                                .cboHValve.SelectedIndex = 2
                            End If
                    End Select
                End If
            Else
                .chkHeavy.CheckState = CheckState.Unchecked
                .chkHeavy.Text = "No"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows the light-valve gauge combo and its labels, and rebuilds its list when isLValveHere is
    ''' set. Non-MV-1 valves get 12, 14, 16 (std) and 18; MV-1 valves get 14, 16 and 18 (std).
    ''' intLUnitGa picks the matching index: 16 is index 2 normally and index 1 for MV-1, and a
    ''' gauge not in the list leaves no selection.
    ''' </summary>
    Private Sub SetLightValveField()

        With mfrmTrayDetails
            .cboLValve.Visible = isLValveHere
            ._lblTDet_2.Visible = isLValveHere
            ._lblTDet_3.Visible = isLValveHere
            ._lblTDetUnit_3.Visible = isLValveHere
            ' chkHeavy and _lblTDet_3 are also set by SetHvyValveField, which
            ' UpdateTrayDetailParameters runs after this method.
            .chkHeavy.Visible = isLValveHere
            If isLValveHere Then
                .cboLValve.Items.Clear()
                If Not isMV1TypeValve() Then .cboLValve.Items.Add("12")
                .cboLValve.Items.Add("14")
                If isMV1TypeValve() Then
                    .cboLValve.Items.Add("16")
                    .cboLValve.Items.Add("18 (std)")
                Else
                    .cboLValve.Items.Add("16 (std)")
                    .cboLValve.Items.Add("18")
                End If
                Select Case TrayStd.intLUnitGa
                    Case 12
                        .cboLValve.SelectedIndex = 0
                    Case 14
                        If isMV1TypeValve() Then
                            .cboLValve.SelectedIndex = 0
                        Else
                            .cboLValve.SelectedIndex = 1
                        End If
                    Case 16
                        If isMV1TypeValve() Then
                            .cboLValve.SelectedIndex = 1
                        Else
                            .cboLValve.SelectedIndex = 2
                        End If
                    Case 18
                        If isMV1TypeValve() Then
                            .cboLValve.SelectedIndex = 2
                        Else
                            .cboLValve.SelectedIndex = 3
                        End If
                End Select
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows or hides the material density label, combo, text box and unit label together according
    ''' to isMaterialHere.
    ''' </summary>
    Private Sub SetMaterialField()

        With mfrmTrayDetails
            ._lblTDet_5.Visible = isMaterialHere
            ._lblTDet_6.Visible = isMaterialHere
            .cboMaterial.Visible = isMaterialHere
            .txtDetails1.Visible = isMaterialHere
            ._lblTDetUnit_6.Visible = isMaterialHere
        End With

    End Sub

    ''' <summary>
    ''' Chooses the leg-length options by valve family. A-type valves (numbers 0 and 3) use all
    ''' three options, picked from intAUnitCode 1, 2 or 3, and any other code leaves the current
    ''' option. MV-1 valves reuse the first two options as Short and Long, where intMV1UnitCode 0
    ''' means Short and any other value Long. All other valves hide the field.
    ''' </summary>
    Private Sub SetLegLengthField()

        'Sets values for leg length combo box for type A valve:
        With mfrmTrayDetails

            If isATypeValve() Then

                'Sets visibility of Leg Length Field:
                .lblLegLength.Visible = True
                .optAC.Visible = True
                .optAD.Visible = True
                .optAE.Visible = True
                .optAC.Text = "7/16-AC"
                .optAD.Text = "8/16-AD"
                .optAE.Text = "9/16-AE"

                'Sets Default Leg Length setting:
                Select Case TrayStd.intAUnitCode
                    Case 1
                        If Not .optAC.Checked Then .optAC.Checked = True
                    Case 2
                        If Not .optAD.Checked Then .optAD.Checked = True
                    Case 3
                        If Not .optAE.Checked Then .optAE.Checked = True
                End Select

            Else
                If isMV1TypeValve() Then
                    'Sets visibility of Leg Length Field:
                    .lblLegLength.Visible = True
                    .optAC.Visible = True
                    .optAD.Visible = True
                    .optAE.Visible = False
                    .optAC.Text = "Short"
                    .optAD.Text = "Long"

                    Select Case TrayStd.intMV1UnitCode
                        Case 0
                            If Not .optAC.Checked Then .optAC.Checked = True
                        Case Else
                            If Not .optAD.Checked Then .optAD.Checked = True
                    End Select
                Else
                    'Sets visibility of Leg Length Field:
                    .lblLegLength.Visible = False
                    .optAC.Visible = False
                    .optAD.Visible = False
                    .optAE.Visible = False
                End If


            End If
        End With
    End Sub

    ''' <summary>
    ''' The low-DP/standard frame appears only for valve numbers 24 and 25, and its option follows
    ''' TrayStd.isLowDPStyle. When the frame is hidden, its options are left as they were.
    ''' </summary>
    Private Sub SetNorProFrame()

        With mfrmTrayDetails
            'Sets visibility:
            If isProValves() Then
                .fraNorpro.Visible = True
                If TrayStd.isLowDPStyle Then
                    .OptLowDP.Checked = True
                Else
                    .OptStandard.Checked = True
                End If
            Else
                .fraNorpro.Visible = False
            End If
        End With

    End Sub

    ''' <summary>
    ''' Handles the details form's light-gauge event. VB.Val reads the leading number, so "16 (std)"
    ''' gives 16, and an unchanged gauge returns at once.
    ''' </summary>
    Private Sub SetLightValve(ByVal strValve As String) Handles mfrmTrayDetails.SetLightValves

        If TrayStd.intLUnitGa = VB.Val(strValve) Then Exit Sub
        SetCursorToWait()
        ' A user change marks the design changed, stores the gauge and rebuilds the light list so
        ' that its entries and selection match. A programmatic change only stores the gauge
        ' through intLUnitGaSet, without rebuilding the list or recalculating.
        If isUsersInput Then
            isTrayDesignChange = True
            TrayStd.intLUnitGa = CShort(VB.Val(strValve))
            SetLightValveField()
        Else
            TrayStd.intLUnitGaSet = CShort(VB.Val(strValve))
        End If
        SetCursorToDefault()

    End Sub

    ''' <summary>
    ''' Handles the heavy-gauge event. The gauge is stored in every case, but only a user change
    ''' also marks it as explicitly set through isHUnitF. Only a user change flags the design
    ''' change, refreshes the heavy controls, recalculates TrayStd and updates the results.
    ''' </summary>
    Private Sub SetHeavyValve(ByVal strValve As String) Handles mfrmTrayDetails.SetHeavyValves
        If TrayStd.intHUnitGa = VB.Val(strValve) Then Exit Sub
        SetCursorToWait()
        TrayStd.intHUnitGa = CShort(VB.Val(strValve))
        If isUsersInput Then
            TrayStd.isHUnitF = True
            isTrayDesignChange = True
            SetHvyValveField()
            TrayStd.Recalculate(1, False, False)
            UpdateTrayResults()
        End If
        SetCursorToDefault()
    End Sub

    ''' <summary>
    ''' Handles the thickness combo, ignoring the blank first entry, so choosing it never changes
    ''' the gauge. A gauge is applied when it differs from the stored one, or when isTrayThkGAF is
    ''' not yet set, and it is copied to both TrayStd and TrayHP. Only a user change rebuilds the
    ''' details through ResetTrayDetails, which also recalculates.
    ''' </summary>
    Private Sub SetTrayThickness(ByVal strThk As String) Handles mfrmTrayDetails.SetTrayThickness
        With mfrmTrayDetails.cboTrayThk
            If .SelectedIndex > 0 Then
                'Not the first one
                If TrayStd.intTrayThkGa <> VB.Val(strThk) Or Not TrayStd.isTrayThkGAF Then
                    SetCursorToWait()
                    TrayStd.intTrayThkGa = CShort(VB.Val(strThk))
                    TrayHP.intTrayThkGa = CShort(VB.Val(strThk))
                    If isUsersInput Then
                        ResetTrayDetails()
                        isTrayDesignChange = True
                    End If
                    SetCursorToDefault()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Handles the heavies check box. When panel A already holds the target percentage, no panel
    ''' value is written, so a repeated event with the same state changes nothing. The check box
    ''' caption is updated in every case, and a recalculation follows only for user input.
    ''' </summary>
    Private Sub SetHeavies(ByVal isHeavies As Boolean) Handles mfrmTrayDetails.SetHeavies

        'catches events when control were set internally.
        SetCursorToWait()
        With mfrmTrayDetails
            If isHeavies Then
                .chkHeavy.Text = "Yes"
                ' Turning heavies on sets 50% on all four panels, and turning them off sets 0%.
                ' The on/off test reads panel A only.
                If TrayStd.FirstPanel.pctHeavys <> 50 Then
                    TrayStd.isHeaviesSet = True
                    TrayStd.FirstPanel.pctHeavysSet = 50
                    TrayStd.SecondPanel.pctHeavysSet = 50
                    TrayStd.ThirdPanel.pctHeavysSet = 50
                    TrayStd.FourthPanel.pctHeavysSet = 50
                    SetHvyValveField()
                    If isUsersInput Then
                        isTrayDesignChange = True
                        TrayStd.Recalculate(1, False, False)
                        UpdateTrayResults()
                    End If
                End If
            Else
                .chkHeavy.Text = "No"
                If TrayStd.FirstPanel.pctHeavys <> 0 Then
                    TrayStd.isHeaviesSet = False
                    TrayStd.FirstPanel.pctHeavys = 0
                    TrayStd.SecondPanel.pctHeavysSet = 0
                    TrayStd.ThirdPanel.pctHeavysSet = 0
                    TrayStd.FourthPanel.pctHeavysSet = 0
                    SetHvyValveField()
                    If isUsersInput Then
                        isTrayDesignChange = True
                        TrayStd.Recalculate(1, False, False)
                        UpdateTrayResults()
                    End If
                End If
            End If
        End With
        SetCursorToDefault()

    End Sub


    ''' <summary>
    ''' Formats a zone's pressure drop to two decimals, taking the UF value when TrayHP.isUFTrays is
    ''' set and the final value otherwise; for example, 3.456 becomes "3.46".
    ''' </summary>
    Private Function strHPTPDrop(ByVal pLoad As KGTrayCalcDesign.TrDZone) As String
        With pLoad
            If TrayHP.isUFTrays Then
                strHPTPDrop = VB.Format(.PDropUF, "0.00")
            Else
                strHPTPDrop = VB.Format(.PDropFinal, "0.00")
            End If
        End With
    End Function

    ''' <summary>
    ''' The absolute counterpart of strHPTPDrop, with the same UF choice and two-decimal format.
    ''' </summary>
    Private Function strHPTPDropAbs(ByVal pLoad As KGTrayCalcDesign.TrDZone) As String
        With pLoad
            If TrayHP.isUFTrays Then
                strHPTPDropAbs = VB.Format(.PDropUFAbs, "0.00")
            Else
                strHPTPDropAbs = VB.Format(.PDropAbs, "0.00")
            End If
        End With
    End Function

    ''' <summary>
    ''' Returns a flood-percentage range as the text "low - high". Through its ByRef arguments it
    ''' also passes out 85% of the zone's TNF flood and a limit factor. UF trays divide by 1.7 and
    ''' 1.3 with limit 1.5, valve type 25 divides by 1.01 and 0.97 with limit 0.99, and all others
    ''' divide by 1.05 and 1 with limit 1.025.
    ''' </summary>
    Private Function strFloodRange(ByVal pLoad As KGTrayCalcDesign.TrDZone, ByRef FldTNF85 As Double, ByRef FldLimit As Double) As String
        Dim strTemp As String
        With pLoad
            FldTNF85 = .PctTNFFlood * 0.85
            If TrayHP.isUFTrays Then
                ' Worked example with PctTNFFlood 100, so FldTNF85 is 85. UF gives 85/1.7 = 50 and
                ' 85/1.3 = 65.4, shown as "50 - 65"; type 25 gives "84 - 88"; the default gives
                ' 80.95 and 85, shown as "81 - 85". The "0" format rounds to whole numbers.
                strTemp = VB.Format(FldTNF85 / 1.7, "0") & " - " & VB.Format(FldTNF85 / 1.3, "0")
                FldLimit = 1.5
            Else
                ' This test reads TrayHP.intValveTypeNum, whereas the valve predicates below read
                ' TrayStd.
                If TrayHP.intValveTypeNum = 25 Then
                    strTemp = VB.Format(FldTNF85 / 1.01, "0") & " - " & VB.Format(FldTNF85 / 0.97, "0")
                    FldLimit = 0.99
                Else
                    strTemp = VB.Format(FldTNF85 / 1.05, "0") & " - " & VB.Format(FldTNF85, "0")
                    FldLimit = 1.025
                End If
            End If
            strFloodRange = strTemp
        End With
    End Function

    ''' <summary>
    ''' Fills msgWarning(0) to msgWarning(7) with numbered warnings for one load zone. Checks 3 to
    ''' 23 are walked in order, but only 3, 4, 6, 7, 11, 13 and 16 can raise a message; the rest
    ''' match no case or an empty one. Check 3 reports an error instead of a warning when the jet
    ''' flood calculation itself failed.
    ''' </summary>
    Private Sub SetWarningMessages(ByVal intLoadIndex As Short, ByVal pLoad As KGTrayCalcDesign.TrDZone)
        Dim intWarningCtr, intCtr, intCheck As Short
        Dim strMsg As String = ""
        Dim blnHasWarning, blnHasError As Boolean
        With pLoad
            For intCtr = 0 To 7
                msgWarning(intCtr) = ""
            Next intCtr
            intWarningCtr = 0
            For intCheck = 3 To 23
                blnHasWarning = False
                blnHasError = False
                Select Case intCheck
                    Case 3
                        If .isJetFldOK Then
                            If Not .isPctJetFldOK Then
                                blnHasWarning = True
                                strMsg = "Jet Flood exceeds design limit."
                            End If
                        Else
                            blnHasError = True
                            strMsg = "Error in Jet Flood calculation."
                        End If
                    Case 4
                        If Not .isPctDcmFldOK Then
                            blnHasWarning = True
                            strMsg = "Downcomer Flood exceeds design limit."
                        End If
                    Case 6
                        ' With isPreferredVersion set, check 6 tests head loss; otherwise it tests
                        ' downcomer exit velocity. The same flag is passed to the dry pressure
                        ' drop and backup checks.
                        If isPreferredVersion Then
                            If .isHeadLossWarning(True) Then
                                blnHasWarning = True
                                strMsg = "Excessive head loss. Try increased downcomer clearance."
                            End If
                        Else
                            If .isDcmEscVelocWarning(False) Then
                                blnHasWarning = True
                                strMsg = "Excessive downcomer exit velocity. Try increased downcomer clearance."
                            End If
                        End If
                    Case 7
                        If Not .isPDropDryOK(isPreferredVersion) Then
                            blnHasWarning = True
                            strMsg = "Excessive dry tray pressure drop. Try increased valve quantity,"
                        End If
                    Case 11
                        If Not .isWeirLoadOK Then
                            blnHasWarning = True
                            strMsg = "Weir load is under design limit. Please contact Rendabex-Sellavik."
                        End If
                    Case 13
                        If Not .isPctBackupOK(isPreferredVersion) Then
                            blnHasWarning = True
                            strMsg = "Excessive downcomer backup. Try  increased downcomer clearance, lower weir height,"
                        End If
                    Case 16
                        ' Blow rating is checked only for valve type numbers 0, 1 and 22.
                        If TrayStd.intValveTypeNum = 0 Or TrayStd.intValveTypeNum = 1 Or TrayStd.intValveTypeNum = 22 Then
                            If Not .ispctBlowRateOK Then
                                blnHasWarning = True
                                strMsg = "Blow rating exceeds design limit. Above 100% requires special designs"
                            End If
                        End If
                    Case 5
                    Case 8
                    Case 9
                    Case 10
                    Case 12
                End Select

                ' Each hit is numbered from the running counter, and VB.Str adds a leading space,
                ' giving " 1. Jet Flood exceeds design limit.". Checks 7, 13 and 16 add an
                ' unnumbered continuation line that also takes a counter step. So after one
                ' dry-pressure-drop warning and its continuation, the next warning is numbered "
                ' 3.". Once the counter passes 8, later messages are dropped.
                If blnHasWarning Or blnHasError Then
                    intWarningCtr = intWarningCtr + 1
                    If intWarningCtr < 9 Then
                        msgWarning(intWarningCtr - 1) = VB.Str(intWarningCtr) & ". " & strMsg

                        ' additional message
                        If intCheck = 13 And intWarningCtr < 9 Then
                            intWarningCtr = intWarningCtr + 1
                            msgWarning(intWarningCtr - 1) = "    increased % open area or increased quantity of valves."
                        End If
                        If intCheck = 7 And intWarningCtr < 9 Then
                            intWarningCtr = intWarningCtr + 1
                            msgWarning(intWarningCtr - 1) = "    more open area or increased tray spacing."
                        End If
                        If intCheck = 16 And intWarningCtr < 9 Then
                            intWarningCtr = intWarningCtr + 1
                            msgWarning(intWarningCtr - 1) = "    due to extremely low liquid rates. Please contact Rendabex-Sellavik."
                        End If
                    End If
                End If
            Next intCheck
        End With

    End Sub

    ''' <summary>
    ''' Grades how close packing is to flood for one load using mLoading.PctFloodBilin, and returns
    ''' 0, 1, 2 or 10 with a matching message in strMessage. Above 100% gives 10 and the flood-point
    ''' message, above 87.001% gives 2, and packing ID 37 between 70.001% and 80.001% gives 1. A
    ''' tower diameter of zero or less returns 0. With flag 0, strMessage is not written, so the
    ''' caller's text stays.
    ''' </summary>
    Private Function intFloodWarningFlag(ByVal intLoadIndex As Short, ByRef strMessage As String) As Short
        Dim intWarningFlag As Short = 0

        With mLoading
            If .TwrDiaM(intLoadIndex, "PACK") > 0 Then 'Only perform if the tower diameter > 0
                If .PctFloodBilin(intLoadIndex) > 100 Then
                    intWarningFlag = 10
                    strMessage = " Packing is operating above flood point. Pressure drop cannot be reliably determined."
                Else
                    ' Examples: 95% takes this branch and returns 2, while 88% reaches the 87.001
                    ' test below and also returns 2. Exactly 87% returns 0, and 75% returns 1 only
                    ' for packing 37.
                    If .PctFloodBilin(intLoadIndex) > 90.001 Then
                        intWarningFlag = 2
                    Else
                        If .intPackingID(intLoadIndex) = 37 Then
                            If .PctFloodBilin(intLoadIndex) > 70.001 And .PctFloodBilin(intLoadIndex) <= 80.001 Then
                                intWarningFlag = 1
                                strMessage = " Confirm if the pressure drop is in line with your design criteria."
                            End If
                        End If
                        If .PctFloodBilin(intLoadIndex) > 87.001 Then
                            intWarningFlag = 2
                        End If
                    End If
                End If
            End If
        End With

        ' The capacity message is set here, after the branches, so it covers both ways of reaching
        ' flag 2.
        If intWarningFlag = 2 Then
            strMessage = " The percentage of capacity is above the recommended maximum."
        End If

        intFloodWarningFlag = intWarningFlag

    End Function

    ''' <summary>
    ''' A-type covers valve numbers 0 and 3; SetLegLengthField uses it to offer the three leg
    ''' lengths.
    ''' </summary>
    Private Function isATypeValve() As Boolean
        isATypeValve = False
        If TrayStd.intValveTypeNum = 0 Or TrayStd.intValveTypeNum = 3 Then isATypeValve = True 'A-1 type
    End Function

    Private Function isA1TypeValve() As Boolean
        isA1TypeValve = False
        If TrayStd.intValveTypeNum = 15 Then isA1TypeValve = True 'A1-1 type
    End Function

    Private Function isTTypeValve() As Boolean
        isTTypeValve = False
        If TrayStd.intValveTypeNum = 1 Or TrayStd.intValveTypeNum = 16 Then isTTypeValve = True 'T type
    End Function

    Private Function isT0TypeValve() As Boolean
        isT0TypeValve = False
        If TrayStd.intValveTypeNum = 2 Or TrayStd.intValveTypeNum = 18 Then isT0TypeValve = True 'TO -- anyway
    End Function

    ''' <summary>
    ''' MV-1 is valve number 5; it changes the light and heavy gauge lists and the leg-length
    ''' labels.
    ''' </summary>
    Private Function isMV1TypeValve() As Boolean
        isMV1TypeValve = False
        If TrayStd.intValveTypeNum = 5 Then isMV1TypeValve = True 'MV-1 type
    End Function

    Private Function isVG0TypeValve() As Boolean
        isVG0TypeValve = False
        With TrayStd
            If .intValveTypeNum = 7 Then
                isVG0TypeValve = True 'VG-0 type
            End If
        End With
    End Function

    ''' <summary>
    ''' Broader than isVG0TypeValve: it covers numbers 7, 8, 9 and 36, of which only 7 gets the
    ''' net-rise clamp.
    ''' </summary>
    Private Function isVGValveType() As Boolean
        With TrayStd
            If .intValveTypeNum = 7 Or .intValveTypeNum = 8 Or .intValveTypeNum = 36 Or .intValveTypeNum = 9 Then
                isVGValveType = True
            Else
                isVGValveType = False
            End If
        End With
    End Function

    Private Function isBiFracTrays() As Boolean
        If TrayStd.intValveTypeNum = 6 Then
            isBiFracTrays = True
        Else
            isBiFracTrays = False
        End If
    End Function

    ''' <summary>
    ''' Valve numbers 24 and 25 are the ones that show the low-DP/standard frame.
    ''' </summary>
    Private Function isProValves() As Boolean
        isProValves = False
        If TrayStd.intValveTypeNum = 25 Then isProValves = True
        If TrayStd.intValveTypeNum = 24 Then isProValves = True
    End Function


End Class
