Option Strict Off
Option Explicit On


Partial Public Class LoadingsMain

    '*** Routines for PRINTING reports (continued) ***

    ''' <summary>
    ''' Builds the report of one module (1 packing, 15 mesh pad, 11 tray design final, 26 tray
    ''' results, 27 HPT results) from the case: the case header, the loads of the zones the module
    ''' designs, the module's results per zone and, through MakePrint2, the warnings, titles and
    ''' footer. The report becomes rptDocumentClass.reportdoc and the host is told with
    ''' ActivateReport; its viewer shows it, and prints it as well when isPreview is False.
    ''' tempState is the document being filled; dataPackState is not used.
    ''' </summary>
    Private Sub PrintKGTReport2(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal tempState As ReportDocument, ByVal dataPackState As ReportDocument)
        Dim report As ReportDocument = tempState
        Dim intWarning(15) As Short
        Dim intWarnings As Short
        Dim intF As Short
        Dim isCalculatedFlag As Boolean
        Dim isTrays As Boolean = (intModuleID = 11 Or intModuleID = 26 Or intModuleID = 27)
        Dim strEqType As String
        Dim strZ As String
        Dim i As Short

        Select Case intModuleID
            Case 1 : strEqType = "PACK"
            Case 15 : strEqType = "MPAD"
            Case Else : strEqType = "TRAY"
        End Select

        ' Results are brought up to date when the module's screens are not open.
        If isTrays Then
            If Not (isTrayDesignActivated Or isTrayResultsActivated Or isTrayHPTResultsActivated) Then CalcAllTrayResults()
        ElseIf intModuleID = 1 Then
            If Not isPackingActivated Then mPackMain.CalcAllPackings(mLoading, isMinRate, isMaxRate)
        Else
            mMeshMain.CalcAllMeshpads(mLoading, isMinRate, isMaxRate)
        End If

        '--- case header ---
        SetReportField(report, "Customer", strProjectName)
        SetReportField(report, "TowerName", strTwrName)
        SetReportField(report, "CaseName", strCaseName)
        SetReportField(report, "UserID", strUserID)
        SetReportField(report, "Revision", strRevision)
        SetReportField(report, "Date", FileSupport.strIntDateFormat(mLoading.intDayModified, mLoading.intMonthModified, mLoading.intYearModified))
        If isTrays Then
            With TrayReportDesign(intModuleID)
                SetReportField(report, "TowerDiameter", Format(.TwrDia, "0.000"))
                SetReportField(report, "Passes", Format(.intPasses, "0"))
                If intModuleID <> 27 Then
                    If isSieveTray() Then
                        SetReportField(report, "TrayType", "Sieve")
                    Else
                        SetReportField(report, "TrayType", mTrayMain.strValveTypeName(.isMaxFrac, .intValveTypeNum))
                    End If
                End If
            End With
        End If

        '--- zones ---
        For i = 0 To 4
            If isReportZone(intModuleID, i) Then
                strZ = Trim(Str(i + 1))
                With mLoading
                    SetReportField(report, "ZoneName" & strZ, .ZoneName(i))
                    SetReportField(report, "Description" & strZ, .Description(i))
                    SetReportField(report, "TrayBedNo" & strZ, .TrayBedNo(i))
                    SetReportField(report, "VapMassRate" & strZ, Format(.VapMassRate(i, "PACK") * .rtVapRate(i, isMinRate, isMaxRate), "0"))
                    SetReportField(report, "VapDensity" & strZ, strReportProperty(.VapDens(i, "PACK"), "0.0000", .isVapDensF(i), isCalculatedFlag))
                    SetReportField(report, "VapViscosity" & strZ, strReportProperty(.VapVisc(i, "TRAY"), "0.0000", .isVapViscF(i), isCalculatedFlag))
                    SetReportField(report, "LiqMassRate" & strZ, Format(.LiqMassRate(i, "PACK") * .rtLiqRate(i, isMinRate, isMaxRate), "0"))
                    SetReportField(report, "LiqDensity" & strZ, strReportProperty(.LiqDens(i, "PACK"), "0.000", .isLiqDensF(i), isCalculatedFlag))
                    SetReportField(report, "LiqViscosity" & strZ, strReportProperty(.LiqVisc(i, "TRAY"), "0.0000", .isLiqViscF(i), isCalculatedFlag))
                    SetReportField(report, "SurfTension" & strZ, strReportProperty(.SurfTension(i, "TRAY"), "0.000", .isSurfTensionF(i), isCalculatedFlag))
                    If isMinRate Or isMaxRate Then
                        SetReportField(report, "PctLoad" & strZ, Format(.rtVapRate(i, isMinRate, isMaxRate) * 100, "0") & "/" & Format(.rtLiqRate(i, isMinRate, isMaxRate) * 100, "0"))
                    End If
                End With
                ' Load warnings 1 to 3 are the loadings screen's own texts (msgWarning 0 to 3).
                If isVapDensWarning(i) Then AddReportWarning(intWarning, intWarnings, 1)
                If isLiqDensWarning(i) Then AddReportWarning(intWarning, intWarnings, 2)
                If isDensRatioWarning(i) Then AddReportWarning(intWarning, intWarnings, 3)
                Select Case intModuleID
                    Case 1 : FillPackReportFields(report, i, strZ, intWarning, intWarnings)
                    Case 15 : FillMeshReportFields(report, i, strZ, intWarning, intWarnings)
                    Case 27 : FillHPTReportFields(report, i, strZ, intWarning, intWarnings)
                    Case Else : FillTrayReportFields(report, i, strZ, intWarning, intWarnings)
                End Select
            End If
        Next i
        If intModuleID = 1 Then
            Dim isOK As Boolean
            Dim sngDP As Double = mPackMain.CalcTotalDPMmHg(mLoading, isMinRate, isMaxRate, isOK)
            If Not isOK Then
                SetReportField(report, "TotalPressureDrop", "N/A")
            ElseIf sngDP > 0 Then
                SetReportField(report, "TotalPressureDrop", Format(sngDP / mUConv.AbsPDropConversionFactor, "0.00"))
            End If
        End If
        If intModuleID = 27 Then SetReportField(report, "MinRates", strHPTMinRatesTxt())

        MakePrint2(isTrays, intModuleID = 1, intModuleID = 11, intModuleID = 27, intWarnings > 0, isCalculatedFlag, isMinRate Or isMaxRate,
                   isPreview, intWarning, intWarnings, intF, report)

        rptDocumentClass.reportdoc = report
        ' The viewer prints the report on opening unless isPrintToPrinter is set.
        rptDocumentClass.isPrintToPrinter = isPreview
        RaiseEvent ActivateReport(intModuleID, isPreview)
    End Sub

    ''' <summary>
    ''' The HPT report uses the high-performance design, every other tray report the standard one.
    ''' </summary>
    Private Function TrayReportDesign(ByVal intModuleID As Short) As TrDTray
        If intModuleID = 27 Then Return TrayHP
        Return TrayStd
    End Function

    ''' <summary>
    ''' A zone is on the report when it has a load for the module's equipment.
    ''' </summary>
    Private Function isReportZone(ByVal intModuleID As Short, ByVal i As Short) As Boolean
        Select Case intModuleID
            Case 1 : Return mLoading.isValidLoad(i, "PACK")
            Case 15 : Return mLoading.isValidLoad(i, "MPAD")
            Case Else : Return TrayReportDesign(intModuleID).LoadByNumber(i).isLoadPresent
        End Select
    End Function

    ''' <summary>
    ''' Formula fields hold Crystal string literals, as in MakePrint2.
    ''' </summary>
    Private Sub SetReportField(ByVal report As ReportDocument, ByVal strName As String, ByVal strText As String)
        report.DataDefinition.FormulaFields(strName).Text = "'" & Replace(strText & "", "'", "''") & "'"
    End Sub

    ''' <summary>
    ''' A physical property not entered (its F flag clear) is marked "*" and sets the footnote flag.
    ''' </summary>
    Private Function strReportProperty(ByVal Value As Double, ByVal strFormat As String, ByVal isFixed As Boolean, ByRef isCalculatedFlag As Boolean) As String
        If isFixed Then Return Format(Value, strFormat)
        isCalculatedFlag = True
        Return Format(Value, strFormat) & "*"
    End Function

    ''' <summary>
    ''' Gives warning code intCode the next number, the first time it comes up.
    ''' </summary>
    Private Sub AddReportWarning(ByVal intWarning() As Short, ByRef intWarnings As Short, ByVal intCode As Short)
        If intWarning(intCode) > 0 Then Exit Sub
        intWarnings += 1
        intWarning(intCode) = intWarnings
    End Sub

    ''' <summary>
    ''' One zone of the standard tray results, as DisplayTrayResults shows them, and its warning
    ''' codes as MakePrint2 numbers them.
    ''' </summary>
    Private Sub FillTrayReportFields(ByVal report As ReportDocument, ByVal i As Short, ByVal strZ As String, ByVal intWarning() As Short, ByRef intWarnings As Short)
        Dim strName20, strName21, strName22 As String
        Dim strValue20, strValue21, strValue22 As String
        Dim pLoad As TrDZone = TrayStd.LoadByNumber(i)

        strName20 = "" : strName21 = "" : strName22 = ""
        strValue20 = "" : strValue21 = "" : strValue22 = ""
        With pLoad
            ' The spacing the zone was rated with (FillTrayLoad gives it TraySpacingM).
            SetReportField(report, "TraySpacing" & strZ, Format(.SpacingM / mUConv.HeightConversionFactor, "0.00"))
            If .isJetFldOK Then
                SetReportField(report, "JetFlood" & strZ, Format(.pctJetFldFinal, "0.00"))
                If Not .isPctJetFldOK Then AddReportWarning(intWarning, intWarnings, 5)
            Else
                SetReportField(report, "JetFlood" & strZ, "Error")
                AddReportWarning(intWarning, intWarnings, 4)
            End If
            SetReportField(report, "DcmFlood" & strZ, Format(.pctDcmFld, "0.00"))
            If Not .isPctDcmFldOK Then AddReportWarning(intWarning, intWarnings, 6)
            SetReportField(report, "DcmBackup" & strZ, Format(.BackupFinal, "0.00"))
            SetReportField(report, "DcmExitVelocity" & strZ, Format(.DcmEscVelocFinalMax, "0.00"))
            SetReportField(report, "DryPressureDrop" & strZ, Format(.PDropDryFinalNoWeep, "0.00"))
            If Not .isPDropDryOK(isPreferredVersion) Then AddReportWarning(intWarning, intWarnings, 10)
            SetReportField(report, "PressureDrop" & strZ, Format(.PDropFinal, "0.00"))
            SetReportField(report, "PressureDropAbs" & strZ, Format(.PDropAbs, "0.00"))
            SetReportField(report, "CFactor" & strZ, Format(.CFactor, "0.0000"))
            SetReportField(report, "WeirLoad" & strZ, Format(.WeirLoad, "0.00"))
            If Not .isWeirLoadOK Then AddReportWarning(intWarning, intWarnings, 7)
            SetReportField(report, "HtOverWeir" & strZ, Format(.HtOverWeir, "0.00"))
            SetReportField(report, "PctDcmBackup" & strZ, Format(.PctBackup, "0.0"))
            If Not .isPctBackupOK(isPreferredVersion) Then AddReportWarning(intWarning, intWarnings, 8)
            SetReportField(report, "HeadLoss" & strZ, Format(.HeadLossFinal, "0.00"))
            If isPreferredVersion Then
                If .isHeadLossWarning(True) Then AddReportWarning(intWarning, intWarnings, 15)
            Else
                If .isDcmEscVelocWarning(False) Then AddReportWarning(intWarning, intWarnings, 15)
            End If
            SetReportField(report, "ResidenceTime" & strZ, Format(.ResidenceTimeMax, "0.0"))
            If isSieveTray() Then
                If mUConv.intCurrentFFactorUnitID = 0 Then
                    SetReportField(report, "VH2DvDl" & strZ, Format(.Vh2DVLM, "0.00"))
                Else
                    SetReportField(report, "VH2DvDl" & strZ, Format(.Vh2DVLFt, "0.00"))
                End If
            ElseIf isBlowRatingField() Then
                If .pctBlowRate < 0 Then
                    SetReportField(report, "BlowRating" & strZ, "N/A")
                Else
                    SetReportField(report, "BlowRating" & strZ, Format(.pctBlowRate, "0"))
                End If
            End If
            ' Blow rating is a warning only for valve types 0, 1 and 22 (SetWarningMessages).
            If TrayStd.intValveTypeNum = 0 Or TrayStd.intValveTypeNum = 1 Or TrayStd.intValveTypeNum = 22 Then
                If Not .ispctBlowRateOK Then AddReportWarning(intWarning, intWarnings, 9)
            End If
            SetReportField(report, "SystemLimit" & strZ, Format(.SystemLimit, "0"))
            SetReportField(report, "DcmVelocity" & strZ, Format(.DcmVelocity, "0.00"))
            If isUnitRefHere And Not .isUnitRefLightsOK Then AddReportWarning(intWarning, intWarnings, 13)
            If .SpacingM < 0.3 Then AddReportWarning(intWarning, intWarnings, 14)
        End With
        ' The last rows (turndown, unit reference, equation 13) close up when one is absent.
        mTrayMain.LastResultsTexts(isTurndownHere, isUnitRefHere, isHValveHere, strName20, strName21, strName22)
        mTrayMain.LastResultsValues(pLoad, isTurndownHere, isUnitRefHere, isHValveHere, strValue20, strValue21, strValue22)
        SetReportField(report, "LineName20", strName20)
        SetReportField(report, "LineName21", strName21)
        SetReportField(report, "LineName22", strName22)
        SetReportField(report, "Line20_" & strZ, strValue20)
        SetReportField(report, "Line21_" & strZ, strValue21)
        SetReportField(report, "Line22_" & strZ, strValue22)
    End Sub

    ''' <summary>
    ''' One zone of the high-performance tray results, as DisplayHPTResults shows them.
    ''' </summary>
    Private Sub FillHPTReportFields(ByVal report As ReportDocument, ByVal i As Short, ByVal strZ As String, ByVal intWarning() As Short, ByRef intWarnings As Short)
        Dim dblFTmp As Double
        Dim dblFMaxTmp As Double
        Dim pLoad As TrDZone = TrayHP.LoadByNumber(i)

        SetReportField(report, "TraySpacing" & strZ, Format(pLoad.SpacingM / mUConv.HeightConversionFactor, "0.00"))
        SetReportField(report, "Capacity" & strZ, strFloodRange(pLoad, dblFTmp, dblFMaxTmp))
        If dblFTmp / dblFMaxTmp > 85 Then AddReportWarning(intWarning, intWarnings, 5)
        SetReportField(report, "PressureDrop" & strZ, strHPTPDrop(pLoad))
        SetReportField(report, "PressureDropAbs" & strZ, strHPTPDropAbs(pLoad))
    End Sub

    ''' <summary>
    ''' One packed zone, as UpdatePackingDesignAndResults shows it, and its warning codes as
    ''' DisplayPackWarning finds them.
    ''' </summary>
    Private Sub FillPackReportFields(ByVal report As ReportDocument, ByVal i As Short, ByVal strZ As String, ByVal intWarning() As Short, ByRef intWarnings As Short)
        Dim strMsg As String = ""
        Dim mPctFlood As Double

        With mLoading
            SetReportField(report, "PackingType" & strZ, mPackMain.strPackingType(.intPackingID(i)))
            SetReportField(report, "Diameter" & strZ, Format(.TwrDia(i, "PACK"), "0.00"))
            If .PackingHtM(.intPackingID(i)) > 0 Then
                SetReportField(report, "Layers" & strZ, Format(.NoOfLayers(i), "0.0"))
            Else
                SetReportField(report, "Layers" & strZ, "N/A")
            End If
            SetReportField(report, "PackHeight" & strZ, Format(.PackingHeight(i), "0.00"))
            If .intPackingID(i) <= 0 Then Exit Sub
            If .isConstLiq Then
                mPctFlood = .PctFloodBilinConstLiq(i)
            Else
                mPctFlood = .PctFloodBilinConstLV(i)
            End If
            SetReportField(report, "Capacity" & strZ, Format(mPctFlood, "0.00"))
            SetReportField(report, "SystemLimit" & strZ, Format(.PctSystemLimitFlood(i), "0.00"))
            SetReportField(report, "CFactor" & strZ, Format(.CFactor(i, .rtVapRate(i, isMinRate, isMaxRate), 0.0, "PACK"), "0.000"))
            SetReportField(report, "FFactor" & strZ, Format(.FFactor(i, .rtVapRate(i, isMinRate, isMaxRate), 0.0, "PACK"), "0.00"))
            SetReportField(report, "LiquidLoad" & strZ, Format(.LiquidLoad(i, .rtLiqRate(i, isMinRate, isMaxRate), 0.0, "PACK"), "0.00"))
            If .isDPOK(i) And .DPBilin(i) >= 0 Then
                SetReportField(report, "PressureDrop" & strZ, Format(.DPBilin(i), "0.000"))
            Else
                SetReportField(report, "PressureDrop" & strZ, "N/A")
            End If

            Select Case intFloodWarningFlag(i, strMsg)
                Case 1 : AddReportWarning(intWarning, intWarnings, 4)
                Case 2 : AddReportWarning(intWarning, intWarnings, 5)
                Case 10 : AddReportWarning(intWarning, intWarnings, 12)
            End Select
            If .intErrorID(i) = 1 Then
                If mPctFlood <= .PctSystemLimitFlood(i) Then
                    AddReportWarning(intWarning, intWarnings, 7)
                Else
                    AddReportWarning(intWarning, intWarnings, 9)
                End If
            End If
            If Not .isBXLoadOK(i, .rtLiqRate(i, isMinRate, isMaxRate)) Then AddReportWarning(intWarning, intWarnings, 8)
            If .intErrorID(i) = 2 Then AddReportWarning(intWarning, intWarnings, 13)
        End With
        If isLiqViscWarning(i) Then AddReportWarning(intWarning, intWarnings, 10)
        If isSurfTensionWarning(i) Then AddReportWarning(intWarning, intWarnings, 11)
    End Sub

    ''' <summary>
    ''' One mesh pad zone, as UpdateMeshDesignAndResults shows it, and its warning codes as
    ''' DisplayMeshWarning finds them.
    ''' </summary>
    Private Sub FillMeshReportFields(ByVal report As ReportDocument, ByVal i As Short, ByVal strZ As String, ByVal intWarning() As Short, ByRef intWarnings As Short)
        Dim sngGas As Double = mLoading.rtVapRate(i, isMinRate, isMaxRate)
        Dim sngLiquid As Double = mLoading.rtLiqRate(i, isMinRate, isMaxRate)

        If mLoading.intAreaType(i) = 2 Then
            SetReportField(report, "Diameter" & strZ, "N/A")
        Else
            SetReportField(report, "Diameter" & strZ, Format(mLoading.TwrDia(i, "MPAD"), "0.00"))
        End If
        SetReportField(report, "Area" & strZ, Format(mLoading.TwrArea(i, 0.0, "MPAD"), "0.0000"))
        With mMeshMain.mMeshCalc
            SetReportField(report, "Thickness" & strZ, Format(.MeshThicknessX(i + 1), "0.00"))
            SetReportField(report, "PctEntrainment" & strZ, Format(mLoading.PctLiquidEntrainedInGas(i, sngGas, sngLiquid), "0.00"))
            SetReportField(report, "Entrainment" & strZ, Format(mLoading.EntrainedLiquidLoad(i, sngGas, sngLiquid), "0.000"))
            If .intDeviceIDx(i + 1) <= 0 Then Exit Sub
            SetReportField(report, "MeshStyle" & strZ, .strStyleName(.intDeviceIDx(i + 1)))
            SetReportField(report, "CFactor" & strZ, Format(.DesignCFactor(i), "0.0000"))
            SetReportField(report, "FFactor" & strZ, Format(mLoading.FFactor(i, sngGas, 0.0, "MPAD"), "0.00"))
            ' The limit is held in ft/s; the mesh screen's unit label tells when it is shown in m/s.
            If isMeshActivated AndAlso lblMeshUnits(4).Text = "m/s" Then
                SetReportField(report, "KMax" & strZ, Format(.LimitKValue(i + 1) * mUConv.MtoFtCFac, "0.0000"))
            Else
                SetReportField(report, "KMax" & strZ, Format(.LimitKValue(i + 1), "0.0000"))
            End If
            SetReportField(report, "PressureDrop" & strZ, Format(.PressureDrop(i), "0.0000"))
            SetReportField(report, "Velocity" & strZ, Format(.DesignVelocity(i), "0.000"))
            SetReportField(report, "Capacity" & strZ, Format(mLoading.PctFlood401ConstLV(i), "0.00"))
            SetReportField(report, "DropletSize" & strZ, Format(.DiamAt99Mic(i), "0"))
        End With
        If Not isMeshCapacityOK(i) Then AddReportWarning(intWarning, intWarnings, 6)
        If Not isMeshKValueOK(i) Then AddReportWarning(intWarning, intWarnings, 4)
        If Not isMeshVelocityOK(i) Then AddReportWarning(intWarning, intWarnings, 7)
        If Not isLiqLoadOK(i + 1) Then AddReportWarning(intWarning, intWarnings, 8)
        If Not isPressureDropOK(i + 1) Then AddReportWarning(intWarning, intWarnings, 9)
    End Sub

End Class
