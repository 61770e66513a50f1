' Keeps the loading screens and the tray, packing, mesh and result screens in step as part of the
' LoadingsMain class. Most handlers are wired with Handles to the same event on a standard form
' and on its XL large-font twin, and they copy caption, visibility and font changes onto both
' forms so either one can be shown. Unit captions come from mUConv.strCurUnitName by unit-type
' index. Rate mode lives in the shared isMinRate/isMaxRate flags, and the current load comes from
' the screen cursor through intLoadIndex. Closing and file-menu paths run SavePrompt first, close
' the open sections, hide the forms and hand control back through ModuleReturn or RefreshQuotes.
Option Strict Off
Option Explicit On

Imports AlleRio.clsUnitConversion
Imports DalroTia.LoadingEventHandlers
Imports AlleRio.KGGlobalData

Partial Public Class LoadingsMain

    '----------------------------------------------------------------
    'Called by Units changed method
    '
    'Changes the current units for the interface captions
    '----------------------------------------------------------------
    Private Sub ChangeUnitsCaptions()
        ' Loop counter for the downcomer unit label indices set in the tray section below.
        Dim i As Short

        With mfrmLoadings
            ' Each unit name is looked up once by unit-type index and then copied to other labels,
            ' so labels that share a unit always show identical text; lblUnits7 reuses the index-3
            ' name of lblUnits3.
            .lblUnits3.Text = mUConv.strCurUnitName(3, False)
            .lblUnits7.Text = .lblUnits3.Text
            .lblUnits4.Text = mUConv.strCurUnitName(4, False)
            .lblUnits8.Text = mUConv.strCurUnitName(2, False)
            ' The vapour flow row uses unit index 6 with the caption Standard Flow, or index 5
            ' with Actual Vol.Flow. Only the button for the mode not in use is shown, on both
            ' loadings forms, so the user can switch back.
            If mLoading.isStandardVapVolRate Then
                .lblUnits5.Text = mUConv.strCurUnitName(6, False)
                .lblLineName5.Text = "Standard Flow"
                .btnStd.Visible = False
                .btnAct.Visible = True
                mfrmLoadingsXL.btnStd.Visible = False
                mfrmLoadingsXL.btnAct.Visible = True
            Else
                .lblUnits5.Text = mUConv.strCurUnitName(5, False)
                .lblLineName5.Text = "Actual Vol.Flow"
                .btnStd.Visible = True
                .btnAct.Visible = False
                mfrmLoadingsXL.btnStd.Visible = True
                mfrmLoadingsXL.btnAct.Visible = False
            End If
            .lblUnits9.Text = mUConv.strCurUnitName(8, False)
            ' The XL form gets copies of the finished standard-form captions rather than fresh
            ' lookups. This block must run after the branch above has set lblUnits5 and
            ' lblLineName5.
            mfrmLoadingsXL.lblUnits3.Text = .lblUnits3.Text
            mfrmLoadingsXL.lblUnits7.Text = .lblUnits3.Text
            mfrmLoadingsXL.lblUnits4.Text = .lblUnits4.Text
            mfrmLoadingsXL.lblUnits8.Text = .lblUnits8.Text
            mfrmLoadingsXL.lblUnits5.Text = .lblUnits5.Text
            mfrmLoadingsXL.lblUnits9.Text = .lblUnits9.Text
            mfrmLoadingsXL.lblLineName5.Text = .lblLineName5.Text
        End With

        'KGGasDensity
        If isGasDensityDefined Then
            mGasDensity.ResetUnits()
        End If

        'Packings
        If isPackingActivated Then
            lblPackUnits(0).Text = mUConv.strCurUnitName(13, False)
            lblPackUnits(3).Text = mUConv.strCurUnitName(20, False)
            lblPackUnits(4).Text = mUConv.strCurUnitName(19, False)
            lblPackUnits(5).Text = mUConv.strCurUnitName(9, False)
            lblPackUnits(6).Text = mUConv.strCurUnitName(23, False)
            lblPackUnits(8).Text = mUConv.strCurUnitName(22, False)
            lblPackUnits(7).Text = mUConv.strCurUnitName(15, False)
        End If

        'Meshes
        If isMeshActivated Then
            lblMeshUnits(0).Text = mUConv.strCurUnitName(13, False)
            lblMeshUnits(1).Text = mUConv.strCurUnitName(14, False)
            lblMeshUnits(3).Text = mUConv.strCurUnitName(20, False)
            lblMeshUnits(4).Text = mUConv.strCurUnitName(19, False)
            ' Mesh label 8 shows the same unit as label 4, which is unit index 19.
            lblMeshUnits(8).Text = lblMeshUnits(4).Text
            lblMeshUnits(5).Text = mUConv.strCurUnitName(9, False)
            lblMeshUnits(6).Text = mUConv.strCurUnitName(22, False)
            lblMeshUnits(7).Text = mUConv.strCurUnitName(17, False)
            lblMeshUnits(9).Text = mUConv.strCurUnitName(18, False)
        End If

        'Trays
        If isTrayDesignActivated Then
            lblTrayUnits(0).Text = mUConv.strCurUnitName(13, False)
            lblTrayUnits(2).Text = mUConv.strCurUnitName(14, False)
            ' Downcomer labels 10 to 14 and label 23 share the index-14 unit of tray label 2.
            For i = 10 To 14
                lblDcmUnits(i).Text = lblTrayUnits(2).Text
            Next
            lblDcmUnits(23).Text = lblTrayUnits(2).Text
            ' Tray label 1 takes unit index 62, which is used nowhere else in this method.
            lblTrayUnits(1).Text = mUConv.strCurUnitName(62, False)

            ' Label 6 takes the index-16 unit and is then copied to labels 0 to 4, 24, 15, 16, 18,
            ' 19 and 22.
            lblDcmUnits(6).Text = mUConv.strCurUnitName(16, False)
            For i = 0 To 4
                lblDcmUnits(i).Text = lblDcmUnits(6).Text
            Next
            lblDcmUnits(24).Text = lblDcmUnits(6).Text
            For i = 15 To 19
                ' Label 17 is skipped and keeps whatever caption it already had, so for i = 15 to
                ' 19 only labels 15, 16, 18 and 19 are updated.
                If i <> 17 Then
                    lblDcmUnits(i).Text = lblDcmUnits(6).Text
                End If
            Next
            lblDcmUnits(22).Text = lblDcmUnits(6).Text

            'Tray Details
            lblTrayUnits(5).Text = mUConv.strCurUnitName(15, False)
            ' Downcomer labels 5, 7, 8, 9 and 21 share the index-15 unit of tray label 5; tray
            ' labels 7 and 8 share index 17.
            lblDcmUnits(5).Text = lblTrayUnits(5).Text
            For i = 7 To 9
                lblDcmUnits(i).Text = lblTrayUnits(5).Text
            Next
            lblDcmUnits(21).Text = lblTrayUnits(5).Text
            lblTrayUnits(7).Text = mUConv.strCurUnitName(17, False)
            lblTrayUnits(8).Text = lblTrayUnits(7).Text
        End If

        'Tray Results
        If isTrayResultsActivated Or isTrayHPTResultsActivated Then
            ' The standard and HPT tray results screens share the lblUnitsTrayResults array, so it
            ' is refreshed when either screen is active. Labels 2, 9 and 11 share index 51, and
            ' labels 4 and 5 share index 21.
            lblUnitsTrayResults(3).Text = mUConv.strCurUnitName(18, False)
            lblUnitsTrayResults(2).Text = mUConv.strCurUnitName(51, False)
            lblUnitsTrayResults(9).Text = lblUnitsTrayResults(2).Text
            lblUnitsTrayResults(11).Text = lblUnitsTrayResults(2).Text
            lblUnitsTrayResults(4).Text = mUConv.strCurUnitName(21, False)
            lblUnitsTrayResults(5).Text = lblUnitsTrayResults(4).Text
            lblUnitsTrayResults(6).Text = mUConv.strCurUnitName(22, False)
            lblUnitsTrayResults(8).Text = mUConv.strCurUnitName(24, False)
            lblUnitsTrayResults(7).Text = mUConv.strCurUnitName(19, False)
            lblUnitsTrayResults(20).Text = mUConv.strCurUnitName(9, False)

            'Tray HPTResults
            If isTrayHPTResultsActivated Then
                ' The HPT forms have two extra unit labels, set on both the standard and the XL
                ' form.
                With mfrmTrayHPTResults
                    .lblHDPUnit1.Text = mUConv.strCurUnitName(21, False)
                    .lblHDPUnit2.Text = mUConv.strCurUnitName(22, False)
                End With
                With mfrmTrayHPTResultsXL
                    .lblHDPUnit1.Text = mUConv.strCurUnitName(21, False)
                    .lblHDPUnit2.Text = mUConv.strCurUnitName(22, False)
                End With
            End If
        End If 'TrayResults

        'TrayDetails
        If isTrayDetailsActivated Then
            With mfrmTrayDetails
                ' Tray detail labels 7 and 9 share index 16, labels 2 and 8 share index 17, and
                ' label 6 takes index 61.
                ._lblTDetUnit_7.Text = mUConv.strCurUnitName(16, False)
                ._lblTDetUnit_9.Text = ._lblTDetUnit_7.Text
                ._lblTDetUnit_2.Text = mUConv.strCurUnitName(17, False)
                ._lblTDetUnit_8.Text = ._lblTDetUnit_2.Text
                ._lblTDetUnit_6.Text = mUConv.strCurUnitName(61, False)
            End With
        End If

        'Tray OCView
        If isOCPositionActivated Then
            ' The OC position view shows a single line unit, index 16, the same unit as most of
            ' the downcomer labels.
            mfrmOCPosition.lblOCLineUnits.Text = mUConv.strCurUnitName(16, False)
        End If
    End Sub 'ChangeUnitsCaptions

    'This version is entered by the usual Exit_Click
    '----------------------------------------------------------------
    Private Sub CloseApplication(ByVal isExit As Boolean) _
               Handles mfrmTrayDesign.CloseApplication, _
                       mfrmTrayDesignXL.CloseApplication, _
                       mfrmPacking.CloseApplication, _
                       mfrmPackingXL.CloseApplication, _
                       mfrmMesh.CloseApplication, _
                       mfrmMeshXL.CloseApplication, _
                       mfrmTrayResults.CloseApplication, mfrmTrayResultsXL.CloseApplication, _
                       mfrmTrayHPTResults.CloseApplication, mfrmTrayHPTResultsXL.CloseApplication

        ' SavePrompt fills this flag. The close goes on only when the flag comes back True;
        ' otherwise nothing else happens.
        Dim isHeaderChange As Boolean
        SavePrompt(True, isHeaderChange)
        If Not isHeaderChange Then Exit Sub

        ' All three sections are closed before either branch runs: packings, mesh and trays.
        ClosePackings()
        CloseMesh()
        CloseTrays()
        ' With isExit, both loading forms are hidden and NewFileName is reported with an empty
        ' name. Otherwise the forms stay open and every zone is redrawn through
        ' RefreshAllZones(False).
        If isExit Then
            mfrmLoadings.Hide()
            mfrmLoadingsXL.Hide()
            RaiseEvent ModuleReturn(enumModName.Load, enumRetValue.NewFileName, "")
        Else
            RefreshAllZones(False)
        End If
    End Sub

    ''' <summary>
    ''' Handles the cancel event from both packing forms. Only isPackingDefined is cleared here, so
    ''' later code treats the packing as not defined.
    ''' </summary>
    Private Sub ErasePacking() _
                Handles mfrmPacking.ErasePacking, _
                        mfrmPackingXL.ErasePacking
        '----------------------------------------------------------------
        ' Called by mfrmPackCol.cmdCancel_Click()
        '
        ' Close the packing column without updating the quote file
        '----------------------------------------------------------------
        isPackingDefined = False
    End Sub 'ErasePacking

    ''' <summary>
    ''' Same pattern as ErasePacking, for both mesh forms; only isMeshDefined is cleared.
    ''' </summary>
    Private Sub EraseMesh() _
               Handles mfrmMesh.EraseMesh, mfrmMeshXL.EraseMesh
        '----------------------------------------------------------------
        ' Called by mfrmMesh.cmdCancel_Click()
        '
        ' Close the mesh pad without updating the quote file
        '----------------------------------------------------------------

        isMeshDefined = False
    End Sub 'EraseMesh

    ''' <summary>
    ''' Same pattern for both tray design forms; only isTrayDefined is cleared.
    ''' </summary>
    Private Sub EraseTrays() _
               Handles mfrmTrayDesign.EraseTrays, _
                       mfrmTrayDesignXL.EraseTrays
        '----------------------------------------------------------------
        ' Called by mfrmTrayDesign.cmdCancel_Click()
        '
        ' Close the trays without updating the quote file
        '----------------------------------------------------------------

        isTrayDefined = False
    End Sub 'EraseTrays


    ''' <summary>
    ''' Handles closing of the loadings forms themselves. As in CloseApplication, it goes on only
    ''' when SavePrompt sets the flag True. It then closes packings and trays, hides both forms and
    ''' always raises ModuleReturn.
    ''' </summary>
    Private Sub CloseLoadings(ByVal isExit As Boolean) _
                Handles mfrmLoadings.CloseApplication, _
                        mfrmLoadingsXL.CloseApplication
        Dim blnCancel As Boolean

        SavePrompt(True, blnCancel)
        If Not blnCancel Then Exit Sub
        ClosePackings()
        CloseTrays()
        mfrmLoadings.Hide()
        mfrmLoadingsXL.Hide()
        ' On exit the caller gets NewFileName with an empty name. Otherwise it gets ResetCase when
        ' isHeaderChange is set, or FileCancel when it is not, both with the active file name.
        If isExit Then 'Return to the DOS Prompt
            RaiseEvent ModuleReturn(enumModName.Load, enumRetValue.NewFileName, "")
        Else 'Return to QUOTE
            If isHeaderChange Then
                RaiseEvent ModuleReturn(enumModName.Load, enumRetValue.ResetCase, strActiveFileName)
            Else
                RaiseEvent ModuleReturn(enumModName.Load, enumRetValue.FileCancel, strActiveFileName)
            End If
        End If
    End Sub

    Private Sub GetClean()
        '----------------------------------------------------------------
        'Resets the loadings and trays and refreshes the interface
        '----------------------------------------------------------------
        Dim i As Short

        ' New loadings and tray objects replace the old ones before anything is refreshed, because
        ' RefreshQuoteHeaders and UpdateLoadValues read from mLoading.
        mLoading = New QuanoTro.clsLoadings
        TrayStd = New KGTrayCalcDesign.TrDTray
        TrayHP = New KGTrayCalcDesign.TrDTray
        ' Both trays are flagged isObdeFenCall. TrayStd also gets its starting valve type and
        ' net-rise index; the NetRise pull-down later writes that same index.
        TrayStd.isObdeFenCall = True
        TrayHP.isObdeFenCall = True
        TrayStd.intValveTypeNum = 7
        TrayStd.intNetRiseIndexNew = 4
        ' Packings are closed only when their screen is open. Trays are closed when the design
        ' screen or either results screen is active.
        If isPackingActivated Then ClosePackings()
        If isTrayDesignActivated Or isTrayResultsActivated Or isTrayHPTResultsActivated Then CloseTrays()
        RefreshQuoteHeaders()
        ' All five load columns, 0 to 4, are redrawn from the new objects, and then the min/max
        ' buttons are reset from the new loads.
        For i = 0 To 4
            UpdateLoadValues(i)
        Next
        SetMinMaxButtons()
    End Sub

    Private Sub RefreshQuoteHeaders()
        '----------------------------------------------------------------
        'Copies the quote header to all active screens
        '----------------------------------------------------------------
        txtHeader(0).Text = strProjectName
        txtHeader(1).Text = strTwrName
        txtHeader(2).Text = strCaseName
        ' The date is built from the day, month and year stored in mLoading, so mLoading must be
        ' set before this runs.
        lblDate.Text = FileSupport.strIntDateFormat(mLoading.intDayModified, mLoading.intMonthModified, mLoading.intYearModified)
        txtHeader(3).Text = strUserID
        txtHeader(4).Text = strRevision

        Dim i As Short
        ' The five header fields and the date are copied into the header of each activated
        ' section. The date assignment sits inside the loop and writes the same value on each
        ' pass.
        If isTrayDesignActivated Then
            For i = 0 To 4
                txtHeaderTray(i).Text = txtHeader(i).Text
                lblDateTray.Text = lblDate.Text
            Next
        End If
        If isPackingActivated Then
            For i = 0 To 4
                txtHeaderPack(i).Text = txtHeader(i).Text
                lblDatePack.Text = lblDate.Text
            Next
        End If
        If isMeshActivated Then
            For i = 0 To 4
                txtHeaderMesh(i).Text = txtHeader(i).Text
                lblDateMesh.Text = lblDate.Text
            Next
        End If
    End Sub

    Private Sub UpdateAndCalculateLoad(ByVal intLIndex As Short) _
                Handles mLoading.UpdateAndCalculate

        ' Handles the UpdateAndCalculate event that mLoading raises for one load. The cursor moves
        ' to that load first, so later code that reads intLoadIndex sees it.
        SetCursorToWait()

        SetCursorIndex(intLIndex)

        ' A load that is valid for packing redraws every zone; any other load refreshes only its
        ' own column.
        If mLoading.isValidLoad(intLIndex, "PACK") Then
            RefreshAllZones(True) 'to center the packing
        Else
            UpdateLoadValues(intLIndex) 'calculation variables are reset if needed
        End If
        ' The wait cursor is restored after either branch.
        SetCursorToDefault()
    End Sub

    Private Property intLoadIndex() As Short
        '----------------------------------------------------------------
        'GET: returns the current LoadByNumber index
        'SET: set the current load index after transforming it to screen index
        '----------------------------------------------------------------
        Get
            ' intLeftIndex always returns 0, so the load index equals the screen index; for
            ' example, screen column 3 is load 3.
            intLoadIndex = intLeftIndex + intScreenIndex
        End Get

        Set(ByVal value As Short)
            ' Assigning intScreenIndex calls SetCursorIndex, and reading it back returns what
            ' SetCursorIndex stored. Anything outside columns 0 to 4 sends the cursor back to
            ' column 0. For example, a value of 6 gives 6 − 0 = 6; if 6 is stored, the range check
            ' fails and the cursor goes to 0.
            intScreenIndex = value - intLeftIndex
            If intScreenIndex < 0 Or intScreenIndex > 4 Then
                SetCursorIndex(0)
            End If


        End Set
    End Property

    Public Property intScreenIndex() As Short
        '----------------------------------------------------------------
        'The Index on screen of the current active load
        'The left most load is 0
        '----------------------------------------------------------------
        Get
            ' The getter returns the backing field mintScreenIndex. The setter never writes that
            ' field directly but goes through SetCursorIndex.
            intScreenIndex = mintScreenIndex
        End Get
        Set(ByVal value As Short)
            SetCursorIndex(value)
        End Set
    End Property
    Public Property intLeftIndex() As Short
        '----------------------------------------------------------------
        'The index of the left most displayed load
        'NOT USED in the ObdeFen version - always 0
        '----------------------------------------------------------------
        Get
            ' The getter always returns 0 and the setter ignores its value, so every load index
            ' maps straight to the same screen column.
            intLeftIndex = 0
        End Get
        Set(ByVal value As Short)

        End Set
    End Property

    Private Sub OptChange(ByVal intCode As Short, ByVal intNewValue As Short) _
                Handles mfrmLoadings.OptChange, _
                        mfrmLoadingsXL.OptChange, _
                        mfrmTrayDesign.OptChange, _
                        mfrmTrayDesignXL.OptChange, _
                        mfrmTrayResults.OptChange, _
                        mfrmTrayHPTResults.OptChange, _
                        mfrmTrayResultsXL.OptChange, _
                        mfrmTrayHPTResultsXL.OptChange, _
                        mfrmPacking.OptChange, _
                        mfrmPackingXL.OptChange, _
                        mfrmMesh.OptChange, _
                        mfrmMeshXL.OptChange
        '----------------------------------------------------------------
        'Code handling the change of the most common PULL DOWN options
        '----------------------------------------------------------------

        Select Case intCode
            ' Each rate option sets the shared isMinRate/isMaxRate flags and redraws every zone.
            Case enumAction2.cchange_DesRate
                SetDesignRate()

            Case enumAction2.cchange_MinRate
                SetMinRate()

            Case enumAction2.cchange_MaxRate
                SetMaxRate()

            Case enumAction2.cchange_TrDesType
                ' Tray design type: changes made by code rather than by the user are ignored.
                If Not isUsersInput Then Exit Sub
                ' Pull-down positions above 1 are shifted up by one, so the codes used below are
                ' 0, 1, 3, 4 and 5; for example, position 2 becomes 3. Choosing the type already
                ' held in TrayStd.intDesTrayIndex does nothing.
                If intNewValue > 1 Then
                    intNewValue = intNewValue + 1
                End If
                If TrayStd.intDesTrayIndex = intNewValue Then Exit Sub
                SetCursorToWait()

                Select Case intNewValue
                    Case Is > 1
                        ' For codes above 1, a tray whose geometry is not OK gets a full design
                        ' and results update. Otherwise codes 3, 4 and 5 activate the HPT trays
                        ' with arguments 6, 3 and 4. For example, position 3 becomes code 4 and
                        ' calls ActivateHPTTrays(3).
                        If Not TrayStd.isGeometryOK Then
                            UpdateTrayDesignAndResults()
                        Else
                            Select Case intNewValue
                                Case 3
                                    ActivateHPTTrays(6)
                                Case 4
                                    ActivateHPTTrays(3)
                                Case 5
                                    ActivateHPTTrays(4)
                            End Select
                        End If
                    Case Else
                        ' Codes 0 and 1 set intTrayTypeN directly. A negative code leaves
                        ' intTrayTypeN unchanged, but still clears the geometry and calculation
                        ' flags and resets the tray type.
                        With TrayStd
                            If isUsersInput Then
                                .isGeomNeed = False
                                .isCalculationNeed = False
                            End If
                            Select Case intNewValue
                                Case 0
                                    .intTrayTypeN = 0
                                Case 1
                                    .intTrayTypeN = 1
                            End Select
                            If isUsersInput Then
                                ResetTrayType(.intTrayTypeN)
                                isTrayDesignChange = True
                            End If

                        End With
                End Select
                SetCursorToDefault()

            Case enumAction2.cchange_TrOpening
                If Not isUsersInput Then Exit Sub
                ' Tray opening: the handler exits when the chosen position matches the one
                ' returned by intValveTypeIndexObdeFen(-1). A negative position is clamped to 0
                ' before it is applied.
                If TrayStd.intValveTypeIndexObdeFen(-1) = intNewValue Then Exit Sub
                SetCursorToWait()
                If intNewValue < 0 Then intNewValue = 0
                With TrayStd
                    If isUsersInput Then
                        .SetValveTypeFromIndexObdeFen(intNewValue)
                        ' After the valve type is set, both unit flags are cleared and the tray
                        ' details are reset before the design is marked as changed.
                        .isLUnitF = False
                        .isHUnitF = False
                        ResetTrayDetails()
                        isTrayDesignChange = True
                    End If
                End With
                SetCursorToDefault()

            Case enumAction2.cchange_NetRise

                If Not isUsersInput Then Exit Sub

                SetCursorToWait()
                ' Net rise: the new index goes straight into TrayStd. On both tray design forms
                ' the chosen text is copied into txtTray10, the pull-down is hidden and cmdNetRise
                ' is shown again.
                TrayStd.intNetRiseIndexNew = intNewValue
                isTrayDesignChange = True
                With mfrmTrayDesign
                    .txtTray10.Text = .cboNetRise.Text
                    .cboNetRise.Visible = False
                    .cmdNetRise.Visible = True
                End With
                With mfrmTrayDesignXL
                    .txtTray10.Text = .cboNetRise.Text
                    .cboNetRise.Visible = False
                    .cmdNetRise.Visible = True
                End With
                SetCursorToDefault()

            Case enumAction2.cchange_NoPasses

                If Not isUsersInput Then Exit Sub
                SetCursorToWait()
                ' The downcomer layout is redone only when the pass count actually changes.
                If Not TrayStd.intPasses = intNewValue Then
                    UpdatePasses(intNewValue)
                    isTrayDesignChange = True
                End If
                SetCursorToDefault()

            Case enumAction2.cchange_DevPack
                SetCursorToWait()
                ' intDeviceIDx is read and written at intLoadIndex + 1, so load 0 uses element 1.
                ' Only a real change triggers the mesh update and marks the load as changed.
                If Not mMeshMain.mMeshCalc.intDeviceIDx(intLoadIndex + 1) = intNewValue Then
                    mMeshMain.mMeshCalc.intDeviceIDx(intLoadIndex + 1) = intNewValue
                    UpdateMeshDesignAndResults()
                    isLoadChange = True
                End If
                SetCursorToDefault()
        End Select

    End Sub

    Private Sub UpdatePasses(ByVal intPass As Short)
        '------------------------------------------------------------------
        'Shows the downcomer frames for the given number of passes
        '------------------------------------------------------------------
        Dim i As Short
        ' The large-font setting decides which tray design form is laid out. The shared
        ' lblDcmUnits array is moved in both branches.
        Dim frm As EvviVio.frmTrayDesign
        Dim frmXL As EvviVio.frmTrayDesignXL

        If mGlobalInfo.isLargeFonts Then
            'Define the coordinates of the frames
            frmXL = mfrmTrayDesignXL

            ' One pass hides both frames. Two passes shows only the centre frame, moved to the
            ' off-centre position, with panel label B. Three passes shows only the off-centre
            ' frame. Four passes shows both, moves the centre frame to the 3-pass column and uses
            ' panel label D. Each case aligns downcomer unit labels 0 to 25 with the matching
            ' column; any other count leaves the layout unchanged.
            Select Case intPass
                Case 1
                    frmXL.fraCntr.Visible = False
                    frmXL.fraOffCntr.Visible = False
                    For i = 0 To 25
                        lblDcmUnits(i).Left = frmXL.fraOffCntr.Left
                    Next
                Case 2
                    frmXL.fraCntr.Visible = True
                    frmXL.fraCntr.Left = frmXL.fraOffCntr.Left
                    frmXL.fraOffCntr.Visible = False
                    For i = 0 To 25
                        lblDcmUnits(i).Left = frmXL.lbl2pass.Left
                    Next
                    frmXL.lblCPanel.Text = "B"
                Case 3
                    frmXL.fraOffCntr.Visible = True
                    frmXL.fraCntr.Visible = False
                    For i = 0 To 25
                        lblDcmUnits(i).Left = frmXL.lbl3Pass.Left
                    Next
                Case 4
                    frmXL.fraOffCntr.Visible = True
                    frmXL.fraCntr.Visible = True
                    frmXL.fraCntr.Left = frmXL.lbl3Pass.Left
                    For i = 0 To 25
                        lblDcmUnits(i).Left = frmXL.lbl4Pass.Left
                    Next
                    frmXL.lblCPanel.Text = "D"
            End Select
        Else
            'Define the coordinates of the frames
            frm = mfrmTrayDesign

            ' The same layout rules as the XL branch, applied to the standard form.
            Select Case intPass
                Case 1
                    frm.fraCntr.Visible = False
                    frm.fraOffCntr.Visible = False
                    For i = 0 To 25
                        lblDcmUnits(i).Left = frm.fraOffCntr.Left
                    Next
                Case 2
                    frm.fraCntr.Visible = True
                    frm.fraCntr.Left = frm.fraOffCntr.Left
                    frm.fraOffCntr.Visible = False
                    For i = 0 To 25
                        lblDcmUnits(i).Left = frm.lbl2pass.Left
                    Next
                    frm.lblCPanel.Text = "B"
                Case 3
                    frm.fraOffCntr.Visible = True
                    frm.fraCntr.Visible = False
                    For i = 0 To 25
                        lblDcmUnits(i).Left = frm.lbl3Pass.Left
                    Next
                Case 4
                    frm.fraOffCntr.Visible = True
                    frm.fraCntr.Visible = True
                    frm.fraCntr.Left = frm.lbl3Pass.Left
                    For i = 0 To 25
                        lblDcmUnits(i).Left = frm.lbl4Pass.Left
                    Next
                    frm.lblCPanel.Text = "D"
            End Select
        End If

        ' Both tray objects get the new pass count so they stay in step. TrayStd's calculation
        ' flag is cleared and its current tray type is reset.
        With TrayStd

            .isCalculationNeed = False
            .intPasses = intPass
            ResetTrayType(.intTrayTypeN)
        End With
        TrayHP.intPasses = intPass
    End Sub

    Private Sub SetDesignRate()
        '----------------------------------------------------------------
        'Reset the min/max rate flags for all loads
        '----------------------------------------------------------------

        isMaxRate = False
        isMinRate = False

        ' RefreshAllZones(True) redraws every zone under the new rate mode.
        RefreshAllZones(True)
    End Sub

    Private Sub SetMinRate()
        '----------------------------------------------------------------
        'Set the min/max rate flags for all loads
        '----------------------------------------------------------------

        isMaxRate = False
        ' Min and max are exclusive: each setter clears the other flag before redrawing.
        isMinRate = True

        RefreshAllZones(True)
    End Sub

    Private Sub SetMaxRate()
        '----------------------------------------------------------------
        'Set the min/max rate flags for all loads
        '----------------------------------------------------------------

        isMaxRate = True
        isMinRate = False

        RefreshAllZones(True)
    End Sub

    Private Sub SetMinMaxButtons()
        '----------------------------------------------------------------
        'Called by UpdLoad and CmdLdSet_Click 
        '
        'Sets the font and status of the min/max buttons
        '----------------------------------------------------------------
        Dim i As Short
        Dim blnVisible As Boolean
        Dim blnMin As Boolean
        Dim blnMax As Boolean
        Dim blnFront As Boolean

        With mfrmLoadings

            ' blnMin and blnMax record whether any of the five loads has a per-load min or max
            ' rate, and each loop stops at the first match. blnFront, and through it blnVisible,
            ' is True when either kind is found.
            blnVisible = False
            blnMin = False
            blnMax = False
            blnFront = False

            For i = 0 To 4
                If mLoading.isMinRate(i) Then
                    blnMin = True
                    blnFront = True
                    Exit For
                End If
            Next i

            For i = 0 To 4
                If mLoading.isMaxRate(i) Then
                    blnMax = True
                    blnFront = True
                    Exit For
                End If
            Next i

            If blnFront Then blnVisible = True
            .lblMinMax.Visible = blnVisible


            ' Button fonts follow the shared rate mode, not the per-load flags, and Design is
            ' flagged when neither min nor max is selected. For example, isMinRate True and
            ' isMaxRate False flag btnMin only.
            FileSupport.SetButtonFont(.btnDes, Not (isMinRate Or isMaxRate))
            FileSupport.SetButtonFont(.btnMin, isMinRate)
            FileSupport.SetButtonFont(.btnMax, isMaxRate)

            ' Each activated screen and its XL twin take visibility and enabled state from the
            ' flags above, and all three fonts from mfrmLoadings. The fonts on mfrmLoadings must
            ' therefore be set first.
            If isTrayResultsActivated Then
                mfrmTrayResults.fraMinMax.Visible = blnVisible
                mfrmTrayResults.btnMin.Enabled = blnMin
                mfrmTrayResults.btnMax.Enabled = blnMax
                mfrmTrayResults.btnMin.Font = mfrmLoadings.btnMin.Font
                mfrmTrayResults.btnMax.Font = mfrmLoadings.btnMax.Font
                mfrmTrayResults.btnDes.Font = mfrmLoadings.btnDes.Font
                mfrmTrayResults.lblMinMax.Visible = blnVisible
                mfrmTrayResultsXL.fraMinMax.Visible = blnVisible
                mfrmTrayResultsXL.btnMin.Enabled = blnMin
                mfrmTrayResultsXL.btnMax.Enabled = blnMax
                mfrmTrayResultsXL.btnMin.Font = mfrmLoadings.btnMin.Font
                mfrmTrayResultsXL.btnMax.Font = mfrmLoadings.btnMax.Font
                mfrmTrayResultsXL.btnDes.Font = mfrmLoadings.btnDes.Font
                mfrmTrayResultsXL.lblMinMax.Visible = blnVisible
            End If

            If isTrayHPTResultsActivated Then
                mfrmTrayHPTResults.fraMinMax.Visible = blnVisible
                mfrmTrayHPTResults.btnMin.Enabled = blnMin
                mfrmTrayHPTResults.btnMax.Enabled = blnMax
                mfrmTrayHPTResults.btnMin.Font = mfrmLoadings.btnMin.Font
                mfrmTrayHPTResults.btnMax.Font = mfrmLoadings.btnMax.Font
                mfrmTrayHPTResults.btnDes.Font = mfrmLoadings.btnDes.Font
                mfrmTrayHPTResults.lblMinMax.Visible = blnVisible

                mfrmTrayHPTResultsXL.fraMinMax.Visible = blnVisible
                mfrmTrayHPTResultsXL.btnMin.Enabled = blnMin
                mfrmTrayHPTResultsXL.btnMax.Enabled = blnMax
                mfrmTrayHPTResultsXL.btnMin.Font = mfrmLoadings.btnMin.Font
                mfrmTrayHPTResultsXL.btnMax.Font = mfrmLoadings.btnMax.Font
                mfrmTrayHPTResultsXL.btnDes.Font = mfrmLoadings.btnDes.Font
                mfrmTrayHPTResultsXL.lblMinMax.Visible = blnVisible
            End If

            If isPackingActivated Then
                mfrmPacking.fraMinMax.Visible = blnVisible
                mfrmPacking.btnMin.Enabled = blnMin
                mfrmPacking.btnMax.Enabled = blnMax
                mfrmPacking.btnMin.Font = mfrmLoadings.btnMin.Font
                mfrmPacking.btnMax.Font = mfrmLoadings.btnMax.Font
                mfrmPacking.btnDes.Font = mfrmLoadings.btnDes.Font
                mfrmPacking.lblMinMax.Visible = blnVisible
                mfrmPackingXL.fraMinMax.Visible = blnVisible
                mfrmPackingXL.btnMin.Enabled = blnMin
                mfrmPackingXL.btnMax.Enabled = blnMax
                mfrmPackingXL.btnMin.Font = mfrmLoadings.btnMin.Font
                mfrmPackingXL.btnMax.Font = mfrmLoadings.btnMax.Font
                mfrmPackingXL.btnDes.Font = mfrmLoadings.btnDes.Font
                mfrmPackingXL.lblMinMax.Visible = blnVisible
            End If

            If isMeshActivated Then
                mfrmMesh.fraMinMax.Visible = blnVisible
                mfrmMesh.btnMin.Enabled = blnMin
                mfrmMesh.btnMax.Enabled = blnMax
                mfrmMesh.btnMin.Font = mfrmLoadings.btnMin.Font
                mfrmMesh.btnMax.Font = mfrmLoadings.btnMax.Font
                mfrmMesh.btnDes.Font = mfrmLoadings.btnDes.Font
                mfrmMesh.lblMinMax.Visible = blnVisible
                mfrmMeshXL.fraMinMax.Visible = blnVisible
                mfrmMeshXL.btnMin.Enabled = blnMin
                mfrmMeshXL.btnMax.Enabled = blnMax
                mfrmMeshXL.btnMin.Font = mfrmLoadings.btnMin.Font
                mfrmMeshXL.btnMax.Font = mfrmLoadings.btnMax.Font
                mfrmMeshXL.btnDes.Font = mfrmLoadings.btnDes.Font
                mfrmMeshXL.lblMinMax.Visible = blnVisible
            End If

            'LoadingsXL
            mfrmLoadingsXL.fraMinMax.Visible = blnVisible
            ' The XL loadings form is updated every time, unlike the optional screens above.
            mfrmLoadingsXL.btnMin.Enabled = blnMin
            mfrmLoadingsXL.btnMax.Enabled = blnMax
            mfrmLoadingsXL.btnMin.Font = mfrmLoadings.btnMin.Font
            mfrmLoadingsXL.btnMax.Font = mfrmLoadings.btnMax.Font
            mfrmLoadingsXL.btnDes.Font = mfrmLoadings.btnDes.Font
            mfrmLoadingsXL.lblMinMax.Visible = blnVisible

        End With
    End Sub

    ''' <summary>
    ''' These properties read through to mGlobalInfo. strActiveFileName also writes back, so setting
    ''' it here changes the shared active file name.
    ''' </summary>
    Private ReadOnly Property strVersionNumber() As String
        Get
            strVersionNumber = mGlobalInfo.strVersionNumber
        End Get
    End Property
    Private Property strActiveFileName() As String
        Get
            strActiveFileName = mGlobalInfo.strActiveFileName
        End Get
        Set(ByVal value As String)
            mGlobalInfo.strActiveFileName = value
        End Set
    End Property
    Private ReadOnly Property isKatamaxAccess() As Boolean
        Get
            isKatamaxAccess = mGlobalInfo.isKatamaxAccess
        End Get
    End Property
    Private ReadOnly Property isA4Paper() As Boolean
        Get
            isA4Paper = mGlobalInfo.isA4Paper
        End Get
    End Property
    Private Sub CalculateGasDensity(ByVal intZoneIndex As Short) _
               Handles mfrmLoadings.CalculateGasDensity, _
                       mfrmLoadingsXL.CalculateGasDensity


        Dim mQuote As New AlleRio.Quote
        ' The cursor moves to the clicked zone first, so intLoadIndex below points at that load.
        SetCursorIndex(intZoneIndex)

        isQuestionOver = False

        'GasDensity is not linked with a load
        If Not isGasDensityDefined Then
            ' The gas density module is created and activated only on the first call, using a
            ' Quote filled from the current header fields, the paper size and the design path.
            ' Later calls reuse the same module.
            mGasDensity = New GasDensity54.GasDensityMain
            isGasDensityDefined = True

            mQuote.strQuoteNumber = strProjectName
            mQuote.TwrName = strTwrName
            mQuote.CaseName = strCaseName
            mQuote.strCaseUserInitials = strUserID

            mGasDensity.ActivateGasDensity(mQuote, isA4Paper, mGlobalInfo.strKGDesignPath, True)
        End If

        ' Each call computes for the current load against the shared mLoading.
        mGasDensity.CalculateGasDensity(intLoadIndex, mLoading)


    End Sub


    Private Sub MenuClick(ByVal intCode As Short, ByVal strTxt As String) _
                Handles mfrmLoadings.MenuClick, _
                        mfrmLoadingsXL.MenuClick, _
                        mfrmTrayDesign.MenuClick, _
                        mfrmTrayDesignXL.MenuClick, _
                        mfrmTrayResults.MenuClick, _
                        mfrmTrayHPTResults.MenuClick, _
                        mfrmTrayResultsXL.MenuClick, _
                        mfrmTrayHPTResultsXL.MenuClick, _
                        mfrmPacking.MenuClick, _
                        mfrmPackingXL.MenuClick, _
                        mfrmMesh.MenuClick, _
                        mfrmMeshXL.MenuClick
        Dim blnCancel As Boolean
        Dim i As Short

        ' The menu code is stored in mintMenuID before any branch runs.
        mintMenuID = intCode
        SetCursorToWait()

        Select Case intCode

            Case enumAction.ofileopen
                If strTxt = "" Then 'the special case for a file sent from ADVENT
                    SavePrompt(True, blnCancel)
                    ' In a single-line If, both statements after Then are conditional, so the
                    ' cursor is reset and the method is left only when the flag is False.
                    If Not blnCancel Then SetCursorToDefault() : Exit Sub
                    ClosePackings()
                    CloseTrays()
                    mfrmLoadings.Hide()
                    mfrmLoadingsXL.Hide()
                    ' The empty-text case returns to the caller with OpenFile_KGTube for the Load
                    ' module and no file name.
                    RaiseEvent ModuleReturn(enumModName.Load, enumRetValue.OpenFile_KGTube, "")
                Else 'the usual case
                    SavePrompt(True, blnCancel)
                    If Not blnCancel Then SetCursorToDefault() : Exit Sub
                    ClosePackings()
                    CloseTrays()

                    mfrmLoadings.Hide()
                    mfrmLoadingsXL.Hide()

                    ' The file name is read from the application's registry settings under section
                    ' Param, with key File followed by the menu text; for example, text 3 gives
                    ' key File3. A missing key gives an empty name, which is still sent to the
                    ' Quote module with OpenFile.
                    strActiveFileName = GetSetting("KGHPCV", "Param", "File" & strTxt, "")
                    RaiseEvent ModuleReturn(enumModName.Quote, enumRetValue.OpenFile, strActiveFileName)
                End If

            Case enumAction.osave
                SaveTheCurrentCase()

                'Next "Select File.." option has been selected
            Case enumAction.ofilenew 'NEW
                ' The three New options clear the active file name before saving. Each then closes
                ' only its own section (packings, mesh or trays) and raises RefreshQuotes with the
                ' now empty name.
                strActiveFileName = ""
                SaveTheCurrentCase()
                ClosePackings()
                RaiseEvent RefreshQuotes(strActiveFileName)

            Case enumAction.onewmesh 'Close the mesh section
                strActiveFileName = ""
                SaveTheCurrentCase()
                CloseMesh()
                RaiseEvent RefreshQuotes(strActiveFileName)


            Case enumAction.onewtray 'NEW TRAY
                strActiveFileName = ""
                SaveTheCurrentCase()
                CloseTrays()
                RaiseEvent RefreshQuotes(strActiveFileName)

            Case enumAction.oprint
                RaiseEvent SelectPrinter()

                'Warning one - liq dens warning - 
                'Warning two - dens ratio warning

            Case enumAction2.clkWarningForLoad
                Dim intOldWarn_Number As Short
                Dim intLIndex As Short

                ' strTxt carries the load index as text. Val turns it into the number used for the
                ' warning flags, the frame position and the title.
                intLIndex = Val(strTxt)
                intOldWarn_Number = 0

                ' Warning labels are stacked without gaps. Each visible label is placed
                ' intOldWarn_Number label heights below label 0. For example, with no vapour density
                ' warning and a liquid density warning, label 1 sits at the top of label 0, and
                ' the two density ratio labels sit 1 and 2 heights below.
                If isVapDensWarning(intLIndex) Then
                    lblWarningLoad(0).Visible = True
                    intOldWarn_Number = 1
                Else
                    lblWarningLoad(0).Visible = False
                End If

                If isLiqDensWarning(intLIndex) Then
                    lblWarningLoad(1).Visible = True
                    lblWarningLoad(1).Top = lblWarningLoad(0).Top + intOldWarn_Number _
                                                                * lblWarningLoad(0).Height
                    intOldWarn_Number = intOldWarn_Number + 1
                Else
                    lblWarningLoad(1).Visible = False
                End If

                If isDensRatioWarning(intLIndex) Then
                    lblWarningLoad(2).Visible = True
                    lblWarningLoad(3).Visible = True
                    lblWarningLoad(2).Top = lblWarningLoad(0).Top + intOldWarn_Number _
                                                                * lblWarningLoad(0).Height
                    intOldWarn_Number = intOldWarn_Number + 1
                    lblWarningLoad(3).Top = lblWarningLoad(0).Top + intOldWarn_Number _
                                                                * lblWarningLoad(0).Height
                    intOldWarn_Number = intOldWarn_Number + 1

                Else
                    lblWarningLoad(2).Visible = False
                    lblWarningLoad(3).Visible = False
                End If

                ' Load 0 places the warning frame over the first warning button; every other load
                ' uses the second one.
                If intLIndex = 0 Then
                    fraWarn.Left = btnWarning(0).Left
                Else
                    fraWarn.Left = btnWarning(1).Left
                End If
                fraWarn.Visible = True
                fraWarn.BringToFront()

                ' Str puts a leading space before non-negative numbers, so load index 0 gives the
                ' title WARNINGS for Load 1.
                mfrmLoadings.txtTitleBar.Text = "WARNINGS for Load" & Str(intLIndex + 1)
                mfrmLoadingsXL.txtTitleBar.Text = "WARNINGS for Load" & Str(intLIndex + 1)

            Case enumAction.otrdiaestimate
                'Make sure that the Tray Spacing Factor is nonzero for each load
                'Otherwise tray diameter estimation will fail
                Dim sngTwrDia As Double
                With TrayStd
                    ' Estimation is refused while any present load has zero tray spacing, and the
                    ' cursor is reset before leaving.
                    For i = 0 To 4
                        If .LoadByNumber(i).isLoadPresent Then
                            If .LoadByNumber(i).SpacingIn = 0 Then
                                MsgBox("Please specify Tray Spacing first.")
                                SetCursorToDefault()
                                Exit Sub
                            End If
                        End If
                    Next
                    ' The diameter is set to 0 so ShowEstimationFrame runs as an estimate, and the
                    ' old value is put back if the diameter is still 0 afterwards. For example,
                    ' 2.5 is saved, set to 0, and restored to 2.5 if no estimate is produced.
                    sngTwrDia = .TwrDia
                    .TwrDia = 0
                    misTwrDiaEstimation = True

                    ShowEstimationFrame()
                    If .TwrDia = 0 Then .TwrDia = sngTwrDia

                End With
                SetCursorToDefault()

            Case enumAction.otrdiacheck
                SetCursorToWait()
                'Make sure that the Tray Spacing Factor is nonzero for each load
                'Otherwise tray diameter estimation will fail
                With TrayStd
                    For i = 0 To 4
                        If .LoadByNumber(i).isLoadPresent Then
                            If .LoadByNumber(i).SpacingIn = 0 Then
                                MsgBox("Please specify Tray Spacing first.")
                                SetCursorToDefault()
                                Exit Sub
                            End If
                        End If
                    Next
                End With
                ' The check path applies the same spacing test but keeps the current diameter and
                ' clears misTwrDiaEstimation.
                misTwrDiaEstimation = False
                ShowEstimationFrame()

        End Select

        ' Every path that does not leave early reaches this reset of the wait cursor.
        SetCursorToDefault()

    End Sub

End Class
