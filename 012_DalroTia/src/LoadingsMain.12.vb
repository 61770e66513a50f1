Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports AlleVan
Imports EvviVio
Imports KGTTrayObjects47
Imports KGUnitConversion47
Imports KGTrayCalcDesign47
Imports QuanoTro47
Imports AlleRio47
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Win32

Partial Public Class LoadingsMain

    'the following is a program for calculating tray and downcomer sizes
    'and bubbling loadings if activated
    'Version 1 1st quarter 1994

    'Collecting information in a relational database to be used several times
    '  in programs such as loadings, tray design, tray rating, packing,
    '  static mixer
    'these variables will be available to all modules and to the constructor

    'the following variable will be used to check if changes to the user input
    '  form happened

    Private Sub WriteDcmInput(ByRef Dcm As KGTrayObjects.Downcomer, ByVal intFileNum As Short, ByVal intIndex As Short)

        Dim strTemp As String

        ' Str puts a leading space before a positive number, so it is trimmed to give e.g.
        ' "DCWT(3)".
        strTemp = VB.Trim(Str(intIndex))

        ' Top width is always written; every other field is written only when its flag is set, so
        ' the reader must allow keys to be absent.
        WriteLine(intFileNum, "DCWT(" & strTemp & ")=" & Format(Dcm.TopWdtM, "0.0000000"))
        If Dcm.isBtmWdtF = True Then WriteLine(intFileNum, "DCWB(" & strTemp & ")=" & Format(Dcm.BtmWdtM, "0.0000000"))
        If Dcm.isKickBackF = True Then WriteLine(intFileNum, "DCKB(" & strTemp & ")=" & Format(Dcm.KickBackM, "0.0000000"))

        If Dcm.isTopWeirLgtF = True Then WriteLine(intFileNum, "WLOR(" & strTemp & ")=" & Format(Dcm.TopWeirLgtM, "0.0000000"))
        ' Percent values use two decimals, while lengths in metres use seven.
        If Dcm.ispctBlTopWeirF = True Then WriteLine(intFileNum, "WTBL(" & strTemp & ")=" & Format(Dcm.PctBlTopWeir, "0.00"))

        If Dcm.isRadiusF = True Then WriteLine(intFileNum, "DCRX(" & strTemp & ")=" & Format(Dcm.RadiusM, "0.0000000"))
        If Dcm.isReceiveWdtF = True Then WriteLine(intFileNum, "DCWS(" & strTemp & ")=" & Format(Dcm.ReceiveWdtM, "0.0000000"))

        If Dcm.isBtmEfChordLgtF = True Then WriteLine(intFileNum, "WLBE(" & strTemp & ")=" & Format(Dcm.BtmEfChordLgtM, "0.0000000"))
        If Dcm.ispctBlBtmChordF = True Then WriteLine(intFileNum, "WBBL(" & strTemp & ")=" & Format(Dcm.PctBlBtmChord, "0.00"))
        If Dcm.isWeirHtF = True Then WriteLine(intFileNum, "HWOT(" & strTemp & ")=" & Format(Dcm.WeirHtM, "0.0000000"))
        If Dcm.isClearanceF = True Then WriteLine(intFileNum, "DCLX(" & strTemp & ")=" & Format(Dcm.ClearanceM, "0.0000000"))

        If Dcm.isInlWeirHtF = True Then WriteLine(intFileNum, "INLW(" & strTemp & ")=" & Format(Dcm.InlWeirHtM, "0.0000000"))
        If Dcm.isSmpDepthF = True Then WriteLine(intFileNum, "DSUM(" & strTemp & ")=" & Format(Dcm.SmpDepthM, "0.0000000"))


    End Sub

    Private Sub RefreshZoneHeaders()

        Dim i As Short

        'this routine will fill the name, description and tray numbers for loadings, packing and tray design
        For i = 0 To 4
            txtZoneName(i).Text = mLoading.ZoneName(i)
            txtDescription(i).Text = mLoading.Description(i)
            txtTrayNumber(i).Text = mLoading.TrayBedNo(i)
            If isPackingActivated Then
                txtZoneNamePack(i).Text = txtZoneName(i).Text
                txtDescriptionPack(i).Text = txtDescription(i).Text
                txtTrayNumberPack(i).Text = txtTrayNumber(i).Text
            End If
            If isMeshActivated Then
                ' The mesh form has no tray number field, so only name and description are copied.
                txtZoneNameMesh(i).Text = txtZoneName(i).Text
                txtDescriptionMesh(i).Text = txtDescription(i).Text
            End If
            If isTrayResultsActivated Then
                txtZoneNameTray(i).Text = txtZoneName(i).Text
                txtDescriptionTray(i).Text = txtDescription(i).Text
                txtTrayNumberTray(i).Text = txtTrayNumber(i).Text
            End If
            If isTrayHPTResultsActivated Then
                txtZoneNameTrayHPT(i).Text = txtZoneName(i).Text
                txtDescriptionTrayHPT(i).Text = txtDescription(i).Text
                txtTrayNumberTrayHPT(i).Text = txtTrayNumber(i).Text
            End If
            ' Tray design shows only the tray numbers.
            If isTrayDesignActivated Then lblTrayNum(i).Text = txtTrayNumber(i).Text

        Next i


    End Sub

    Private Sub ModifyZoneName(ByVal Index As Short, ByVal strTxNew As String)

        'back to the class
        mLoading.ZoneName(Index) = strTxNew

        ' The value is stored in the class first, so every form is refreshed from the stored value
        ' rather than from the typed text.
        RefreshZoneHeaders()
    End Sub

    Private Sub ModifyDescription(ByVal Index As Short, ByVal strTxNew As String)

        'back to the class
        mLoading.Description(Index) = strTxNew

        RefreshZoneHeaders()
    End Sub

    Private Sub ModifyTrayBedNo(ByVal Index As Short, ByVal strTxNew As String)

        'back to the class
        mLoading.TrayBedNo(Index) = strTxNew

        RefreshZoneHeaders()
    End Sub

    Private Sub ResetMenuOptions()

        'this routine will review if menu options should be available based on the existence
        '    of at least 1 non empty zone for loadings and if any results exist for tray
        'it will also check if the mode is Customary or Metric and disable
        '    the opposite choice to prevent mixing selection of units
        'it will also call a routine to present the Tray Design List Box options

        'local declarations
        Dim Answer As Boolean
        Dim isTraysOn As Boolean
        Dim isPackOn As Boolean

        'assume we are not filling form fields
        Answer = isUsersInput
        ' Filling the combo and menus below raises control events; clearing the flag keeps those
        ' from being taken as user edits, and the caller's value is restored at the end.
        isUsersInput = False

        'see if anything is designed in the Tray Design zone
        isTraysOn = TrayStd.isGeometryOK And TrayStd.isUnitsOK And TrayStd.isTrayParamOK And TrayStd.isEscAreaOK

        'now we update the flags for items that are available
        If isTrayDesignActivated Then
            If mGlobalInfo.isLargeFonts Then
                With mfrmTrayDesignXL.cboTrayType
                    .Items.Clear()
                    .Items.Add("VALVE")
                    .Items.Add("SIEVE")
                    ' The index is set after the list is filled, and only when the list holds
                    ' that many entries.
                    If isTraysOn = True Then
                        .Items.Add("TRITON®")
                        .Items.Add("SUPERFRAC®")
                        .Items.Add("ULTRA-FRAC®")
                    Else
                        ' The extra tray types are offered only when all four tray checks pass;
                        ' otherwise any open results windows are hidden so they do not show
                        ' results for an invalid design.
                        RemoveTrayResults()
                    End If
                    If TrayStd.intDesTrayIndex < .Items.Count Then .SelectedIndex = TrayStd.intDesTrayIndex
                End With
                With mfrmTrayDesignXL
                    .cmdResults.Enabled = isTraysOn
                    .mnuWindowTrayResults.Enabled = isTraysOn
                    .mnuSave.Enabled = isTraysOn
                    .mnuSaveCaseAs.Enabled = isTraysOn
                End With
            Else
                With mfrmTrayDesign.cboTrayType
                    .Items.Clear()
                    .Items.Add("VALVE")
                    .Items.Add("SIEVE")
                    If isTraysOn = True Then
                        .Items.Add("TRITON®")
                        .Items.Add("SUPERFRAC®")
                        .Items.Add("ULTRA-FRAC®")
                    Else
                        RemoveTrayResults()
                    End If
                    If TrayStd.intDesTrayIndex < .Items.Count Then .SelectedIndex = TrayStd.intDesTrayIndex
                End With
                With mfrmTrayDesign
                    .cmdResults.Enabled = isTraysOn
                    .mnuWindowTrayResults.Enabled = isTraysOn
                    .mnuSave.Enabled = isTraysOn
                    .mnuSaveCaseAs.Enabled = isTraysOn
                End With

            End If
        End If
        ' Both the normal and large-font packing forms are updated, whichever one is showing.
        isPackOn = isOneValidPackResult()

        If isPackingActivated Then
            With mfrmPacking
                .cmdPrint.Enabled = isPackOn
                .mnuPrintPreview.Enabled = isPackOn
                .mnuPrint.Enabled = isPackOn
            End With
            With mfrmPackingXL
                .cmdPrint.Enabled = isPackOn
                .mnuPrintPreview.Enabled = isPackOn
                .mnuPrint.Enabled = isPackOn
            End With
        End If

        With mfrmLoadings
            ' General print and preview stay available while either tray or packing results exist.
            .mnuPrintPreview.Enabled = isTraysOn Or isPackOn
            .mnuPrint.Enabled = isTraysOn Or isPackOn
            .mnuPreviewTrayDesign.Enabled = isTraysOn
            .mnuPreviewTrayResults.Enabled = isTraysOn
            .mnuPrintTrayDesign.Enabled = isTraysOn
            .mnuPrintTrayResults.Enabled = isTraysOn
            .mnuPreviewPacking.Enabled = isPackOn
            .mnuPrintPacking.Enabled = isPackOn
        End With
        With mfrmLoadingsXL
            .mnuPrintPreview.Enabled = isTraysOn Or isPackOn
            .mnuPrint.Enabled = isTraysOn Or isPackOn
            .mnuPreviewTrayDesign.Enabled = isTraysOn
            .mnuPreviewTrayResults.Enabled = isTraysOn
            .mnuPrintTrayDesign.Enabled = isTraysOn
            .mnuPrintTrayResults.Enabled = isTraysOn
            .mnuPreviewPacking.Enabled = isPackOn
            .mnuPrintPacking.Enabled = isPackOn
        End With


        ' Restores the caller's flag, so a call from inside a user edit does not leave input
        ' tracking off.
        isUsersInput = Answer

    End Sub

    Private Sub RemoveTrayResults()
        'this routine will hide the TrayResults windows if the collection is no
        '   longer valid

        If isTrayResultsActivated Then
            mfrmTrayResults.Hide()
            mfrmTrayResultsXL.Hide()
        End If

        If isTrayHPTResultsActivated Then
            mfrmTrayHPTResults.Hide()
            mfrmTrayHPTResultsXL.Hide()
        End If

    End Sub

    Private Sub RefreshLoadsOnAllForms(ByVal intLIndex As Short)
        'this routine will update the loads that are active on
        '   the 6 modules and main form
        'intLIndex is the load that just got updated (-1 after a change in selected loads)

        Dim i As Short
        Dim isThere As Boolean

        If isTrayDesignActivated = True Then
            For i = 0 To 4
                ' Tray presence follows PACK validity, and both the standard and HP designs get
                ' the same flag.
                isThere = mLoading.isValidLoad(i, "PACK")
                lblLoad(i).Visible = isThere
                lblTrayNum(i).Visible = isThere
                ' The spacing boxes for the five loads sit at indices 5 to 9 of txtTray, offset by
                ' 5 from the load index.
                txtTray(CShort(i + 5)).Visible = isThere
                txtTray(CShort(i + 5)).Text = Format(TraySpacing(i), "0.00")
                TrayStd.LoadByNumber(i).isLoadPresent = isThere
                TrayHP.LoadByNumber(i).isLoadPresent = isThere
                RefreshTrayResultsFields(i, isThere)
            Next i
        End If

        UpdatePackingDesignAndResults()
        UpdateMeshDesignAndResults()

    End Sub

    Private Sub RefreshTrayResultsFields(ByVal intLoadIndex As Short, ByVal isThere As Boolean)
        'these fields may have a load left over from the first set in the past, we will refresh them here

        If isTrayResultsActivated Then pnlLoadTray(intLoadIndex).Visible = isThere

        If isTrayHPTResultsActivated Then
            pnlLoadTrayHPT(intLoadIndex).Visible = isThere      'Tray Details Panel
            txtCapacityTrayHPT(intLoadIndex).Visible = isThere  'Tray Design Panel
            txtPressureDropTrayHPT(intLoadIndex).Visible = isThere
            txtPressureDropAbsTrayHPT(intLoadIndex).Visible = isThere
        End If

    End Sub

    Private Function TraySpacing(ByVal intIndex As Short) As Double

        ' Converts the metric spacing to display units, e.g. 0.6096 m with a factor of 0.3048
        ' shows as 2.00.
        TraySpacing = TraySpacingM(intIndex) / mUConv.HeightConversionFactor

    End Function

    Private Function TraySpacingM(ByVal intIndex As Short) As Double

        'this function checks if the information from the form is final, if
        '   not, returns the information from the first column "shown" in metric
        '   units

        If mLoading.isTraySpacingF(intIndex) Then
            TraySpacingM = mLoading.TraySpacingM(intIndex)
        Else
            ' A zone without its own spacing falls back to zone 0's stored value, even when zone 0
            ' is not flagged itself.
            TraySpacingM = mLoading.TraySpacingM(0)
        End If


    End Function
    Private Sub PutAllLoadsToTray()
        'this routine will fill the tray designs that are used for tray load calculations
        'Two types of designs are kept by now:
        'TrayStd: will contain the standard (LIN, LOUT, MIN LOAD)
        'TrayHP: High performance design (either LIN or VOut change, or
        '               lower min load)

        'local declarations
        Dim i As Short

        With TrayStd
            .isCalculationNeed = False
            For i = 0 To 4
                'initialize all Zone loads
                .LoadByNumber(i).isLoadPresent = False

                If mLoading.isValidLoad(i, "PACK") Then FillTrayLoad(i, .LoadByNumber(i))

            Next
        End With

        'repeat the same process for the HP design
        With TrayHP
            .isCalculationNeed = False
            For i = 0 To 4
                'initialize all Zone loads
                .LoadByNumber(i).isLoadPresent = False

                If mLoading.isValidLoad(i, "PACK") Then FillTrayLoad(i, .LoadByNumber(i))

            Next
        End With

    End Sub

    Private Sub FillTrayLoad(ByVal intLoadIndex As Short, ByRef DesignLoad As KGTrayCalcDesign.TrDZone)

        With DesignLoad
            .VapRateKgHr = mLoading.VapMassRateKgHr(intLoadIndex, "PACK")
            .VapDensKgM3 = mLoading.VapDensKgM3(intLoadIndex, "PACK")
            ' Rates and densities come from the PACK set, while viscosities and surface tension
            ' come from the TRAY set.
            .VapVisc = mLoading.VapVisc(intLoadIndex, "TRAY")
            .LiqRateKgHr = mLoading.LiqMassRateKgHr(intLoadIndex, "PACK")
            .LiqDensKgM3 = mLoading.LiqDensKgM3(intLoadIndex, "PACK")
            .LiqVisc = mLoading.LiqVisc(intLoadIndex, "TRAY")
            .SurfTen = mLoading.SurfTension(intLoadIndex, "TRAY")
            ' The system factor is always taken from zone 0, whatever intLoadIndex is.
            .SystemFactor = mLoading.SystemFactor(0)
            .SpacingM = TraySpacingM(intLoadIndex)
            .PctMinVapRate = mLoading.pctMinLoadVap(intLoadIndex)
            .PctMaxVapRate = mLoading.pctMaxLoadVap(intLoadIndex)
            .PctMinLiqRate = mLoading.pctMinLoadLiq(intLoadIndex)
            .PctMaxLiqRate = mLoading.pctMaxLoadLiq(intLoadIndex)
            ' A load counts as present only when both vapour and liquid mass rates are above zero;
            ' a zero or negative rate leaves the flag as the caller set it.
            If .VapRateKgHr > 0 And .LiqRateKgHr > 0 Then
                .isLoadPresent = True
            End If
        End With

    End Sub

    Private Sub PrintReport(ByVal intModuleID As Short, ByVal isPreview As Boolean) Handles mfrmLoadings.PrintReport,
        mfrmLoadingsXL.PrintReport, mfrmTrayDesign.PrintReport, mfrmTrayDesignXL.PrintReport, mfrmTrayResults.PrintReport, mfrmTrayHPTResults.PrintReport,
         mfrmTrayResultsXL.PrintReport, mfrmTrayHPTResultsXL.PrintReport, mfrmPacking.PrintReport, mfrmPackingXL.PrintReport, mfrmMesh.PrintReport, mfrmMeshXL.PrintReport
        ActivateReportModules(intModuleID, isPreview, KGCrystalReport.rptDocumentClass.reportdoc)
    End Sub

    Private Sub ActivateReportModules(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal report As ReportDocument) Handles mfrmLoadings.ActivateReport,
        mfrmLoadingsXL.ActivateReport, mfrmTrayDesign.ActivateReport, mfrmTrayDesignXL.ActivateReport, mfrmTrayResults.ActivateReport, mfrmTrayHPTResults.ActivateReport,
         mfrmTrayResultsXL.ActivateReport, mfrmTrayHPTResultsXL.ActivateReport, mfrmPacking.ActivateReport, mfrmPackingXL.ActivateReport, mfrmMesh.ActivateReport, mfrmMeshXL.ActivateReport


        Dim tempState As ReportDocument = New ReportDocument()
        Dim dataPackState As ReportDocument = New ReportDocument()

        ' The case is saved before printing so the report is built from the current input.
        Call SaveTheCurrentCase()

        PrintKGTReport2(intModuleID, isPreview, tempState, dataPackState)

    End Sub

End Class
