Imports AlleRio.clsGlobal

Partial Public Class LoadingsMain

    ' module public variables


    ' module specific variables

    ' events to send messages from main to other modules

    'Callback Functions Formerly in modRemote module
    Private Function DcmByTypeStd(ByVal intType As Short) As KGTrayObjects.Downcomer
        'This function returns Downcomer object by type.
        Select Case intType
            ' Type 3 is the centre downcomer, 2 off-centre to centre and 4 off-centre to side. Any
            ' other value, including out-of-range ones, gives the side downcomer.
            Case 3
                DcmByTypeStd = TrayStd.DcmCenter
            Case 2
                DcmByTypeStd = TrayStd.DcmOffCenterToC
            Case 4
                DcmByTypeStd = TrayStd.DcmOffCenterToS
            Case Else
                DcmByTypeStd = TrayStd.DcmSide
        End Select
    End Function
    Private Function DcmByTypeHP(ByVal intType As Short) As KGTrayObjects.Downcomer
        'This function returns Downcomer object by type.
        Select Case intType
            ' Same mapping as DcmByTypeStd, but taken from the high-performance tray.
            Case 3
                DcmByTypeHP = TrayHP.DcmCenter
            Case 2
                DcmByTypeHP = TrayHP.DcmOffCenterToC
            Case 4
                DcmByTypeHP = TrayHP.DcmOffCenterToS
            Case Else
                DcmByTypeHP = TrayHP.DcmSide
        End Select
    End Function

    'Event Handler Functions  (Call Event Functions)
    Private Sub mGasDens_ActivateHelp(ByVal intCode As Short) Handles mGasDensity.ActivateHelp
        ' Help from the gas density screen always goes out with module ID 7.
        RaiseEvent ActivateHelp(intCode, 7)
    End Sub

    Private Sub ActivateHelpModules(ByVal intCode As Short, ByVal intModuleID As Short) Handles mfrmLoadings.ActivateHelp, mfrmTrayDesign.ActivateHelp,
    mfrmPacking.ActivateHelp, mfrmMesh.ActivateHelp, mfrmTrayResults.ActivateHelp, mfrmLoadingsXL.ActivateHelp, mfrmTrayDesignXL.ActivateHelp, mfrmPackingXL.ActivateHelp, mfrmMeshXL.ActivateHelp, mfrmTrayResultsXL.ActivateHelp,
    mfrmTrayHPTResults.ActivateHelp, mfrmTrayHPTResultsXL.ActivateHelp
        RaiseEvent ActivateHelp(intCode, intModuleID)
    End Sub

    Private Sub UpdateCaseUnits(ByVal intCode As Short, ByVal strEqType As String) Handles mfrmLoadings.UpdateUnits, mfrmTrayDesign.UpdateUnits, mfrmPacking.UpdateUnits,
    mfrmMesh.UpdateUnits, mfrmTrayResults.UpdateUnits, mfrmLoadingsXL.UpdateUnits, mfrmTrayDesignXL.UpdateUnits, mfrmPackingXL.UpdateUnits, mfrmMeshXL.UpdateUnits, mfrmTrayResultsXL.UpdateUnits, mfrmTrayHPTResults.UpdateUnits, mfrmTrayHPTResultsXL.UpdateUnits
        '**************************************************************************************************
        'This subroutine activates the units dialog box.
        '**************************************************************************************************
        Select Case intCode
            ' Codes 7, 8 and 10 apply a unit set and refresh at once. Code 9 opens the custom
            ' units form; the refresh then depends on a ChangeUnits event, which ResetUnits
            ' handles.
            Case 7
                ' Every unit action marks the loads as changed, even if the same unit set is
                ' chosen again.
                isLoadChange = True
                mUConv.UpdateUnitsForCase(7, strEqType)
                ResetUnits()
            Case 8
                isLoadChange = True
                mUConv.UpdateUnitsForCase(8, strEqType)
                ResetUnits()
            Case 9
                isLoadChange = True
                mUConv.ActivateCustomUnitsForm(strEqType)
            Case 10
                isLoadChange = True
                mUConv.UpdateUnitsForCase(10, strEqType)
                ResetUnits()
        End Select
    End Sub

    Private Sub EditLoads(ByVal intCode As Short) Handles mfrmLoadings.EditLoads, mfrmLoadingsXL.EditLoads
        '**************************************************************************************************
        'This private subroutine processes the EditLoads callback.
        '**************************************************************************************************
        mintMenuID = intCode

        Select Case intCode
            Case 22 'copy load        
                mfrmEditLoads.OpenForCopy()
            Case 23 'delete load
                mfrmEditLoads.OpenForDelete()
        End Select

    End Sub

    Private Sub DisplayComment() Handles mfrmTrayDesign.DisplayComment, mfrmTrayResults.DisplayComment, mfrmTrayResultsXL.DisplayComment, mfrmPacking.DisplayComment, mfrmPackingXL.DisplayComment, mfrmMesh.DisplayComment, mfrmMeshXL.DisplayComment, mfrmTrayDesignXL.DisplayComment, mfrmLoadings.DisplayComment, mfrmLoadingsXL.DisplayComment
        '**************************************************************************************************
        'This private subroutine activates the comment form.
        '**************************************************************************************************
        Dim i As Short

        mfrmComment = New AlleRio.frmComments()
        For i = 0 To 7
            ' Trailing spaces are dropped so the boxes do not show padding from the stored lines.
            mfrmComment.txtComment(i).Text = RTrim(mLoading.CommentLine(i))
        Next
        mfrmComment.Text = "Comments for output sheets"
        mfrmComment.ShowDialog()

    End Sub

    ''' <summary>
    ''' intLIndex is a zone from 0 to 4. Rates are multiplied by rtVapRate or rtLiqRate for the
    ''' current min/max mode, while densities, viscosities and surface tension are shown unscaled.
    ''' </summary>
    Private Sub UpdateLoadValues(ByVal intLIndex As Short)
        '*****************************************************************************************************
        'This subroutine sets the current load values for the specified load array.
        '*****************************************************************************************************
        With mLoading
            '  tray number - no conversion even if tag changed
            txtZoneName(intLIndex).Text = .ZoneName(intLIndex)
            'description - not converted even if tag changed
            txtDescription(intLIndex).Text = .Description(intLIndex)
            ' update tray number
            txtTrayNumber(intLIndex).Text = .TrayBedNo(intLIndex)

            'update vapor mass rate 
            FormatField(txtVaporMassRate(intLIndex), .VapMassRate(intLIndex, "PACK") * .rtVapRate(intLIndex, isMinRate, isMaxRate), .isVapMassRateF(intLIndex), 0, mUConv.intCurrentMassRateUnitID = .intVapMassRateUnitcode(intLIndex))
            ' This must stay after FormatField, which always enables the box. In min or max mode
            ' the box shows the entered rate scaled by the rate ratio, so it is locked and shown
            ' black instead of red.
            If isMinRate = True Or isMaxRate = True Then
                txtVaporMassRate(intLIndex).Enabled = False
                txtVaporMassRate(intLIndex).ForeColor = Color.Black
            End If
            ' update vapor density 
            FormatField(txtVaporDensity(intLIndex), .VapDens(intLIndex, "PACK"), .isVapDensF(intLIndex), 4, mUConv.intCurrentVapDensityUnitID = .intVapDensUnitcode(intLIndex), (isDensRatioWarning(intLIndex) Or isVapDensWarning(intLIndex)))

            'update vapor volume rate 
            If .isStandardVapVolRate Then
                ' The same box shows a standard or an actual volume rate, depending on
                ' isStandardVapVolRate.
                FormatField(txtVaporVolumeRate(intLIndex), .VapStdRate(intLIndex, "PACK") * .rtVapRate(intLIndex, isMinRate, isMaxRate), .isVapStdRateF(intLIndex), 2, mUConv.intCurrentVapStdRateUnitID = .intVapStdRateUnitcode(intLIndex))
            Else
                FormatField(txtVaporVolumeRate(intLIndex), .VapVolRate(intLIndex, "PACK") * .rtVapRate(intLIndex, isMinRate, isMaxRate), .isVapVolRateF(intLIndex), 2, mUConv.intCurrentVapVolRateUnitID = .intVapVolRateUnitcode(intLIndex))
            End If
            If isMinRate = True Or isMaxRate = True Then
                txtVaporVolumeRate(intLIndex).Enabled = False
                txtVaporVolumeRate(intLIndex).ForeColor = Color.Black
            End If
            ' update vapor viscosity
            FormatField(txtVaporViscosity(intLIndex), .VapVisc(intLIndex, "TRAY"), .isVapViscF(intLIndex), 4, True, isVapViscWarning(intLIndex))
            'update vapor % min load 
            FormatField(txtVapMin(intLIndex), .pctMinLoadVap(intLIndex), .isPctMinLoadVapF(intLIndex), 2, True, False)
            ' update vapor %max load'
            FormatField(txtVapMax(intLIndex), .pctMaxLoadVap(intLIndex), .isPctMaxLoadVapF(intLIndex), 2, True, False)

            ' update liquid mass rate 
            FormatField(txtLiquidMassRate(intLIndex), .LiqMassRate(intLIndex, "PACK") * .rtLiqRate(intLIndex, isMinRate, isMaxRate), .isLiqMassRateF(intLIndex), 0, mUConv.intCurrentMassRateUnitID = .intLiqMassRateUnitcode(intLIndex))
            If isMinRate = True Or isMaxRate = True Then
                txtLiquidMassRate(intLIndex).Enabled = False
                txtLiquidMassRate(intLIndex).ForeColor = Color.Black
            End If
            ' update liquid density 
            FormatField(txtLiquidDensity(intLIndex), .LiqDens(intLIndex, "PACK"), .isLiqDensF(intLIndex), 3, mUConv.intCurrentLiqDensityUnitID = .intLiqDensUnitcode(intLIndex), isLiqDensWarning(intLIndex) Or isDensRatioWarning(intLIndex))
            FormatField(txtLiquidVolumeRate(intLIndex), .LiqVolRate(intLIndex, "PACK") * .rtLiqRate(intLIndex, isMinRate, isMaxRate), .isLiqVolRateF(intLIndex), 3, mUConv.intCurrentLiqVolRateUnitID = .intLiqVolRateUnitcode(intLIndex))
            If isMinRate = True Or isMaxRate = True Then
                txtLiquidVolumeRate(intLIndex).Enabled = False
                txtLiquidVolumeRate(intLIndex).ForeColor = Color.Black
            End If
            'update liquid visc
            FormatField(txtLiquidViscosity(intLIndex), .LiqVisc(intLIndex, "TRAY"), .isLiqViscF(intLIndex), 4, True, False)
            'Sigma
            FormatField(txtSurfaceTension(intLIndex), .SurfTension(intLIndex, "TRAY"), .isSurfTensionF(intLIndex), 3, True, False)

            ' update liquid %min load 
            FormatField(txtLiqMin(intLIndex), .pctMinLoadLiq(intLIndex), .isPctMinLoadLiqF(intLIndex), 2, True, False)
            ' update liquid %max load'
            FormatField(txtLiqMax(intLIndex), .pctMaxLoadLiq(intLIndex), .isPctMaxLoadLiqF(intLIndex), 2, True, False)
            'System factor
            txtSystemFactor.Text = Format(.SystemFactor(0), "0.00")
            ' A system factor below 1 is shown in red.
            If .SystemFactor(0) < 1 Then
                txtSystemFactor.ForeColor = Drawing.Color.Red
            Else
                txtSystemFactor.ForeColor = Drawing.Color.Black
            End If
        End With

        ' Start from the "no warning" layout. A valid load with a warning then swaps the info text
        ' for the warning button, and every other case leaves the info text visible.
        btnWarning(intLIndex).Visible = False
        txtLoadInfo(intLIndex).Visible = True

        If mLoading.isValidLoad(intLIndex, "PACK") = True Then
            If isLoadWarning(intLIndex) Then
                btnWarning(intLIndex).Visible = True
                txtLoadInfo(intLIndex).Visible = False
            Else
                txtLoadInfo(intLIndex).Text = "Load OK"
            End If
            ' One valid zone is enough to open the design screens. An invalid zone closes them
            ' only when no zone is valid.
            SetDesignAccess(True)
        Else
            txtLoadInfo(intLIndex).Text = "Load not active"
            'don't disable design access if any other load is valid
            If mLoading.isOneValidLoad("PACK") = False Then SetDesignAccess(False)
        End If

        ' All open screens are refreshed for this zone on every update, whether or not the load is
        ' valid.
        RefreshLoadsOnAllForms(intLIndex)

    End Sub

    ''' <summary>
    ''' Only the form matching isLargeFonts is changed; the other copy keeps whatever state it had.
    ''' </summary>
    Private Sub SetDesignAccess(ByVal isAccess As Boolean)
        '**************************************************************************************
        'This sub locks/unlocks access to design modules and printing 
        'based on availability of active load(s).
        '***************************************************************************************
        'NOTE: Only one load will have button warning active when warnings exist.
        'See UpdateLoadValues function in this module and also in frmLoads module.

        If mGlobalInfo.isLargeFonts Then
            With mfrmLoadingsXL
                .cmdTrays.Enabled = isAccess
                .cmdPacking.Enabled = isAccess
                .cmdDemister.Enabled = isAccess
                .mnuWindowPacking.Enabled = isAccess
                .mnuWindowTrayDesign.Enabled = isAccess
                .mnuWindowMeshpad.Enabled = isAccess
                .mnuPrintPreview.Enabled = isAccess
                .mnuPrint.Enabled = isAccess
            End With
        Else
            With mfrmLoadings
                .cmdTrays.Enabled = isAccess
                .cmdPacking.Enabled = isAccess
                .cmdDemister.Enabled = isAccess
                .mnuWindowPacking.Enabled = isAccess
                .mnuWindowMeshpad.Enabled = isAccess
                .mnuWindowTrayDesign.Enabled = isAccess
                .mnuPrintPreview.Enabled = isAccess
                .mnuPrint.Enabled = isAccess
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shows a value with its base number of decimals, or up to two more when the value is fixed
    ''' and in its input unit, so a typed value is not shown rounded. With intDecimals 2: 1.2 gives
    ''' 1.20, and 1.234 gives 1.234 because "0.00" loses digits and "0.000" matches the "0.0000"
    ''' rounding.
    ''' </summary>
    Private Sub FormatField(ByRef txtField As System.Windows.Forms.TextBox, ByVal InputValue As Double, ByVal isFixed As Boolean, ByVal intDecimals As Short, ByVal isInputUnit As Boolean, Optional ByVal isWarning As Boolean = False)
        '*****************************************************************************************************************************************
        'This subroutine assigns variables to the text box and formats textboxes based on the variable 
        'value and whether the unit code is defined or not.
        '*****************************************************************************************************************************************
        Dim str As String
        Dim dblFormat As Double
        Dim dRounded As Double

        str = ""
        Select Case intDecimals
            Case 0
                'check rounding
                dblFormat = Val(Format(InputValue, "0"))
                dRounded = Val(Format(InputValue, "0.00"))
                'now set display format accordingly
                If Not isInputUnit Or Not isFixed Or (dblFormat = dRounded) Then
                    str = "0"
                Else
                    'check for x.x value
                    dblFormat = Val(Format(InputValue, "0.0"))
                    If dblFormat = dRounded Then
                        str = "0.0"
                    Else 'x.xx value
                        str = "0.00"
                    End If
                End If
            Case 2
                'check rounding
                dblFormat = Val(Format(InputValue, "0.00"))
                dRounded = Val(Format(InputValue, "0.0000"))
                'now set display format accordingly
                If Not isInputUnit Or Not isFixed Or (dblFormat = dRounded) Then
                    str = "0.00"
                Else
                    'check for x.xxx value
                    dblFormat = Val(Format(InputValue, "0.000"))
                    If dblFormat = dRounded Then
                        str = "0.000"
                    Else 'x.xxxx value
                        str = "0.0000"
                    End If
                End If
            Case 3
                'check rounding
                dblFormat = Val(Format(InputValue, "0.000"))
                dRounded = Val(Format(InputValue, "0.00000"))
                'now set display format accordingly
                If Not isInputUnit Or Not isFixed Or (dblFormat = dRounded) Then
                    str = "0.000"
                Else
                    'check for x.xxxx value
                    dblFormat = Val(Format(InputValue, "0.0000"))
                    If dblFormat = dRounded Then
                        str = "0.0000"
                    Else 'x.xxxxx value
                        str = "0.00000"
                    End If
                End If
            Case 4
                'check rounding
                dblFormat = Val(Format(InputValue, "0.0000"))
                dRounded = Val(Format(InputValue, "0.000000"))
                'now set display format accordingly
                If Not isInputUnit Or Not isFixed Or (dblFormat = dRounded) Then
                    str = "0.0000"
                Else
                    'check for x.xxxxx value
                    dblFormat = Val(Format(InputValue, "0.00000"))
                    If dblFormat = dRounded Then
                        str = "0.00000"
                    Else   'x.xxxxxx value
                        str = "0.000000"
                    End If
                End If
        End Select
        txtField.Text = Format(InputValue, str)

        ' Every call re-enables the box, so callers that lock a field must set Enabled after
        ' calling this.
        txtField.Enabled = True

        ' A warning colour takes precedence over the red used for fixed values. The tooltip is set
        ' on both loadings forms, whichever one owns the box.
        If isWarning Then
            txtField.ForeColor = Drawing.Color.DarkOrchid
            FileSupport.SetTextBoxFont(txtField, True)
            mfrmLoadings.ToolTip1.SetToolTip(txtField, "Value is not within design limits.")
            mfrmLoadingsXL.ToolTip1.SetToolTip(txtField, "Value is not within design limits.")
        Else
            FileSupport.SetTextBoxFont(txtField, False)
            mfrmLoadings.ToolTip1.SetToolTip(txtField, "")
            mfrmLoadingsXL.ToolTip1.SetToolTip(txtField, "")
            If isFixed Then
                txtField.ForeColor = Drawing.Color.Red
            Else
                txtField.ForeColor = Drawing.Color.Black
            End If
        End If

    End Sub

    ''' <summary>
    ''' isCalcNeeded forces a full tray recalculation, but only when a tray screen is open. Packings
    ''' are recalculated first either way.
    ''' </summary>
    Private Sub RefreshAllZones(ByVal isCalcNeeded As Boolean) 'formerly CalcAll in modRemote
        'This subroutine calculates everything needed for all forms.
        Dim i As Short

        SetCursorToWait()
        For i = 0 To 4
            UpdateLoadValues(i)
        Next i
        ' Zone refresh changes label fonts, so the current zone highlight is set again afterwards.
        SetCursorIndex(intLoadIndex)
        If isPackingActivated Then mPackMain.CalcAllPackings(mLoading, isMinRate, isMaxRate)
        If isCalcNeeded And (isTrayDesignActivated Or isTrayResultsActivated Or isTrayHPTResultsActivated) Then
            'must recalculate all
            CalcAllTrayResults()
            ' This leaves early, so the tray design update and SetMinMaxButtons are skipped on
            ' this path. CalcAllTrayResults resets the cursor itself.
            Exit Sub
        End If
        'Else update display
        If isTrayDesignActivated Then UpdateTrayDesignAndResults()
        If isTrayResultsActivated Then UpdateTrayResults()
        If isTrayHPTResultsActivated Then UpdateTrayHPTResults()
        SetMinMaxButtons()
        SetCursorToDefault()
    End Sub

    Private Sub CalcAllTrayResults() 'formerly RecalculateAll in modRemote
        'This function calculates everything needed for the tray results form
        'since the form is NOT loaded first.
        SetCursorToWait()
        ' Loads go to both tray objects before the rate type is set and the trays recalculate.
        PutAllLoadsToTray()

        ' Rate type 1 is min and 2 is max, otherwise 0. Min is tested first, so it wins if both
        ' flags are set.
        If isMinRate Then
            TrayStd.intRatesType = 1
            TrayHP.intRatesType = 1
        ElseIf isMaxRate Then
            TrayStd.intRatesType = 2
            TrayHP.intRatesType = 2
        Else
            TrayStd.intRatesType = 0
            TrayHP.intRatesType = 0
        End If
        ' Both flags are raised so Recalculate redoes geometry as well as the calculation. The
        ' standard tray runs before the high-performance tray.
        TrayStd.isGeomNeed = True
        TrayStd.isCalculationNeed = True

        TrayStd.Recalculate(1)
        TrayHP.isGeomNeed = True
        TrayHP.isCalculationNeed = True

        TrayHP.Recalculate(1)
        If isTrayResultsActivated Then UpdateTrayResults()
        If isTrayHPTResultsActivated Then UpdateTrayHPTResults()
        SetCursorToDefault()
    End Sub

    Private Sub RefreshComment() Handles mfrmComment.RefreshComment
        '**************************************************************************************************
        'This private subroutine refreshes designated input file header lines from the comment form.
        '**************************************************************************************************
        Dim i As Short
        For i = 0 To 7
            mLoading.SetCommentLine(i, mfrmComment.txtComment(i).Text)
        Next i
        ' Editing comments counts as a load change.
        isLoadChange = True
    End Sub

    Private Sub ActivateLoadings() Handles mfrmTrayDesign.ActivateLoadings, mfrmTrayDesignXL.ActivateLoadings, mfrmPacking.ActivateLoadings, mfrmPackingXL.ActivateLoadings, mfrmMesh.ActivateLoadings, mfrmMeshXL.ActivateLoadings, mfrmTrayResults.ActivateLoadings, mfrmTrayResultsXL.ActivateLoadings, mfrmTrayHPTResults.ActivateLoadings, mfrmTrayHPTResultsXL.ActivateLoadings
        '**************************************************************************************************
        'This private subroutine activates the loadings screen.
        '**************************************************************************************************

        If mGlobalInfo.isLargeFonts Then
            mfrmLoadingsXL.Visible = True
            mfrmLoadingsXL.BringToFront()
        Else
            mfrmLoadings.Visible = True
            mfrmLoadings.BringToFront()
        End If

    End Sub

    Private Sub ActivateHPTTrays(ByVal intType As Short) Handles mfrmTrayResults.SelectHPTResult, mfrmTrayResultsXL.SelectHPTResult

        '**************************************************************************************************
        'This private subroutine activates High Performance trays from the trays form.
        '**************************************************************************************************

        'clean up
        mfrmTrayDesign.Hide()
        mfrmTrayDesignXL.Hide()
        RemoveTrayResults()
        ' New forms are created only when not created before. An already active results form is
        ' neither shown again nor brought to front.
        If isTrayHPTResultsActivated = False Then 'instantiate forms only once
            If isTrayHPTResultsDefined = False Then
                mfrmTrayHPTResults = New EvviVio.frmTrayHPTResults
                mfrmTrayHPTResultsXL = New EvviVio.frmTrayHPTResultsXL
                isTrayHPTResultsDefined = True
            End If
            If mGlobalInfo.isLargeFonts Then
                mfrmTrayHPTResultsXL.Show()
                mfrmTrayHPTResultsXL.BringToFront()
            Else
                mfrmTrayHPTResults.Show()
                mfrmTrayHPTResults.BringToFront()
            End If
        End If
        ' For any valve type other than 24, the HP tray leaves the low-pressure-drop style.
        ' isCalculationNeed ends True, so it is recalculated with that style.
        If TrayStd.intValveTypeNum <> 24 Then
            TrayHP.isCalculationNeed = False
            TrayHP.isLowDPStyle = False 'leave collective for valve types so that loading tray will be reset
            TrayHP.isCalculationNeed = True
        End If
        'need to repordering arrays of input objects
        ResetUnits()
        'need update zone headers
        RefreshZoneHeaders()
        'update tray type
        DisplayHPTResult(intType)
        ' False refreshes displays without forcing a full tray recalculation.
        RefreshAllZones(False)
        UpdateTrayHPTResults()
    End Sub

    Private Sub ActivateTrays(ByVal isResult As Boolean) Handles mfrmLoadings.ActivateTrays, mfrmTrayDesign.ActivateTrays, mfrmPacking.ActivateTrays, mfrmLoadingsXL.ActivateTrays, mfrmTrayDesignXL.ActivateTrays, mfrmPackingXL.ActivateTrays, mfrmMesh.ActivateTrays, mfrmMeshXL.ActivateTrays
        '**************************************************************************************************
        'This subroutine instantiates tray design forms and activates tray design form with data
        'from current load set and current type.
        '**************************************************************************************************
        If isTrayDefined = False Then 'instantiate forms only once
            mfrmTrayDesign = New EvviVio.frmTrayDesign
            mfrmTrayDesignXL = New EvviVio.frmTrayDesignXL
            mfrmTrayResults = New EvviVio.frmTrayResults
            mfrmTrayHPTResults = New EvviVio.frmTrayHPTResults
            mfrmTrayResultsXL = New EvviVio.frmTrayResultsXL
            mfrmTrayHPTResultsXL = New EvviVio.frmTrayHPTResultsXL
            isTrayDefined = True
            isTrayResultsDefined = True
            isTrayHPTResultsDefined = True
        End If

        If isResult Then

            ' Runs only if isTrayResultsDefined has been cleared since the forms were first
            ' created.
            If isTrayResultsDefined = False Then 'part of form instantiated only once
                mfrmTrayResults = New EvviVio.frmTrayResults()
                mfrmTrayResultsXL = New EvviVio.frmTrayResultsXL()
                isTrayResultsDefined = True
            End If
            If mGlobalInfo.isLargeFonts Then
                With mfrmTrayResultsXL
                    If isTrayResultsActivated = False Then .Show()
                    .BringToFront()
                End With
            Else
                With mfrmTrayResults
                    If isTrayResultsActivated = False Then .Show()
                    .BringToFront()
                End With
            End If

            Dim i As Short
            For i = 0 To 4
                ' Focus goes to the first visible zone name on the tray screen, if there is one.
                If txtZoneNameTray(i).Visible = True Then
                    txtZoneNameTray(i).Focus()
                    Exit For
                End If
            Next

            UpdateTrayResults()
        Else
            ' show tray design form or form and activate .. also refreshes form
            If mGlobalInfo.isLargeFonts Then
                With mfrmTrayDesignXL
                    If isTrayDesignActivated = False Then .Show()
                    .BringToFront()
                    .cboTrayType.SelectedIndex = TrayStd.intDesTrayIndex 'default is Sieve
                    ' The net rise index is applied only when it is not fixed and lies inside the
                    ' list, since an index past the item count throws.
                    If TrayStd.isNetRiseF = False And TrayStd.intNetRiseIndexNew < .cboNetRise.Items.Count Then .cboNetRise.SelectedIndex = TrayStd.intNetRiseIndexNew
                    ' intPasses counts from 1 and the list from 0, so single pass is index 0.
                    .cboPasses.SelectedIndex = TrayStd.intPasses - 1 'default is single pass
                End With
            Else
                With mfrmTrayDesign
                    If isTrayDesignActivated = False Then .Show()
                    .BringToFront()
                    .cboTrayType.SelectedIndex = TrayStd.intDesTrayIndex 'default is Sieve
                    If TrayStd.isNetRiseF = False And TrayStd.intNetRiseIndexNew < .cboNetRise.Items.Count Then .cboNetRise.SelectedIndex = TrayStd.intNetRiseIndexNew
                    .cboPasses.SelectedIndex = TrayStd.intPasses - 1 'default is single pass
                End With
            End If

            If txtTray(0).Visible = True And txtTray(0).Enabled = True Then txtTray(0).Focus()

            'don't want tray size change now
            isUsersInput = False
            TrayStd.isCalculationNeed = False
            TrayStd.isGeomNeed = False
            UpdatePasses(TrayStd.intPasses)
            isTrayDesignChange = False
            isUsersInput = True

            UpdateTrayDesignAndResults()
        End If
        'update any loading change
        RefreshQuoteHeaders()
        RefreshZoneHeaders()
        UpdateSavedFiles()
        'need to reorder arrays of input objects when switching tray types
        ResetUnits()
        SetCursorToDefault()
    End Sub

    Private Sub ActivatePackings() Handles mfrmLoadings.ActivatePackings, mfrmTrayDesign.ActivatePackings, mfrmLoadingsXL.ActivatePackings, mfrmTrayDesignXL.ActivatePackings, mfrmMesh.ActivatePackings, mfrmMeshXL.ActivatePackings, mfrmTrayResults.ActivatePackings, mfrmTrayResultsXL.ActivatePackings, mfrmTrayHPTResults.ActivatePackings, mfrmTrayHPTResultsXL.ActivatePackings
        '**************************************************************************************************
        'This subroutine instantiates packing design form and activates form with data
        'from current load set and current type.
        '**************************************************************************************************

        If isPackingDefined = False Then 'instantiate forms only once
            mfrmPacking = New AlleVan.frmPack
            mfrmPackingXL = New AlleVan.frmPackXL
            isPackingDefined = True
            ' While misPackSelectionOn is True, SetCursorIndex does nothing, so it starts False
            ' with the first packing forms.
            misPackSelectionOn = False
        End If

        If mGlobalInfo.isLargeFonts Then
            'show the packing form
            mfrmPackingXL.Show()
            mfrmPackingXL.BringToFront()
        Else
            'show the packing form
            mfrmPacking.Show()
            mfrmPacking.BringToFront()
        End If
        'update any loading change
        RefreshQuoteHeaders()
        RefreshZoneHeaders()
        UpdateSavedFiles()
        ResetUnits()

        ' Packings are recalculated on every activation for the current min/max mode, not only
        ' when the form is first created.
        mPackMain.CalcAllPackings(mLoading, isMinRate, isMaxRate)

        UpdatePackingDesignAndResults()
        SetMinMaxButtons()

    End Sub

    Private Sub ActivateMeshpad() Handles mfrmLoadings.ActivateMeshpad, mfrmTrayDesign.ActivateMeshpad, mfrmTrayResults.ActivateMeshpad, mfrmPacking.ActivateMeshpad, mfrmLoadingsXL.ActivateMeshpad, mfrmTrayDesignXL.ActivateMeshpad, mfrmTrayResultsXL.ActivateMeshpad, mfrmPackingXL.ActivateMeshpad
        '**************************************************************************************************
        'This subroutine activates the meshpad design form.
        '**************************************************************************************************
        Dim i As Short

        If isMeshDefined = False Then 'instantiate forms only once
            mfrmMesh = New BraveLix.frmMesh
            mfrmMeshXL = New BraveLix.frmMeshXL
            isMeshDefined = True
        End If

        If mGlobalInfo.isLargeFonts = True Then
            mfrmMeshXL.Show()
            mfrmMeshXL.BringToFront()
        Else
            mfrmMesh.Show()
            mfrmMesh.BringToFront()
        End If
        'update any loading change
        RefreshQuoteHeaders()
        RefreshZoneHeaders()
        UpdateSavedFiles()
        ChangeUnitsCaptions()

        For i = 0 To 4
            ' Str puts a space before non-negative numbers, so zone 0 becomes "Zone 0". All five
            ' design names and mesh default flags are reset each time this screen opens.
            mLoading.strDesignName(i) = "Zone" & Str(i)
            mMeshMain.isLiqViscDefault(i) = False
            mMeshMain.isSurfTenDefault(i) = False
        Next i

        UpdateMeshDesignAndResults()

        SetMinMaxButtons()

    End Sub

    Private Sub ApplyGasDensityResults(ByVal isApply As Boolean, ByVal GasDensityKgM3 As Double) Handles mGasDensity.CloseGasDensity
        '*******************************************************************************************************
        'This private function collects calculated vapor gas and liquid density for species array from the
        'GasDensity Dialog screen.
        '*******************************************************************************************************
        If (isQuestionOver = False And isApply = False) And (GasDensityKgM3 > 0 And GasDensityKgM3 <> mLoading.VapDensKgM3(intLoadIndex, "PACK")) Then
            If MsgBox("Save gas density value?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                isLoadChange = True
                mLoading.VapDensKgM3(intLoadIndex, "PACK") = GasDensityKgM3
                UpdateAndCalculateLoad(intLoadIndex)
            Else
                isQuestionOver = True
            End If
        End If
        If isApply Then
            isLoadChange = True
            ' On apply, the dialog's parameters are written into the current load before it is
            ' recalculated.
            mGasDensity.LoadGasDensityParameters(intLoadIndex, mLoading)
            UpdateAndCalculateLoad(intLoadIndex)
        End If
        'we need to use new focus or vapor density on form gets cut off
        txtVaporDensity(intScreenIndex).Focus()
    End Sub

    Private Sub SwitchUnits()
        isLoadChange = True
        'switch units
        If mUConv.intCurrentFFactorUnitID = 0 Then
            mUConv.UpdateUnitsForCase(7, True)
        Else
            mUConv.UpdateUnitsForCase(8, True)
        End If
        ResetUnits()
    End Sub

    Private Sub SetCursorIndex(ByVal id As Short) Handles mfrmLoadings.SetCursor, mfrmLoadingsXL.SetCursor, mfrmPacking.SetCursor, mfrmPackingXL.SetCursor, mfrmMesh.SetCursor, mfrmMeshXL.SetCursor, mfrmTrayResults.SetCursor, mfrmTrayResultsXL.SetCursor, mfrmTrayHPTResults.SetCursor, mfrmTrayHPTResultsXL.SetCursor
        '**************************************************************************************************************************************************
        'This subroutine highlights the current load name change the color when we
        'move to a different array. It also is used by other subroutines to call the correct
        'load array.
        '**************************************************************************************************************************************************
        If misPackSelectionOn Then Exit Sub
        ' Every zone label is cleared before the current one is highlighted.
        Dim i As Short
        For i = 0 To 4
            FileSupport.SetLabelFont(lblColumnID(i), False, False)
        Next i
        ' Min/max buttons are refreshed only when the zone actually changes.
        If mintScreenIndex <> id Then
            mintScreenIndex = id
            SetMinMaxButtons()
        End If
        'now set the new label color in the Loadings form
        If intScreenIndex >= 0 And intScreenIndex < 5 Then FileSupport.SetLabelFont(lblColumnID(intScreenIndex), True, False)
        'set same font on Packing form
        If isPackingActivated Then
            For i = 0 To 4
                ' Keeps the packing screen zone labels in step with the highlight on the loadings
                ' screen.
                lblColumnIDPack(i).Font = lblColumnID(i).Font
            Next
        End If
    End Sub

    ''' <summary>
    ''' Captions change before values are refreshed. FormatField compares the current unit IDs with
    ''' each load's unit codes to decide the decimals.
    ''' </summary>
    Private Sub ResetUnits() Handles mUConv.ChangeUnits, mGasDensity.ChangeUnits
        '*******************************************************************
        'This function refeshes all units AND resets property values if needed.
        '*******************************************************************
        ChangeUnitsCaptions()
        RefreshAllZones(False)
    End Sub

End Class
