' Reads a line-based text file of coded records into the program's tray, downcomer, unit, packing,
' mesh and per-zone loading data. The first non-blank line among the first ten is a header that
' picks the length scaling. Records before the first ZONE record set tower-wide tray settings,
' mostly written to both TrayStd and TrayHP. Records after it fill zone-indexed arrays in
' mLoading. Reading stops at a $OUT record or at end of file. A few flags and locals gathered
' during the loop are applied after the file is closed, to fix the net rise, the default valve
' type and the off-centre rule.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class LoadingsMain

    ''' <summary>
    ''' Fills the shared tray and loading objects in place and returns nothing; fields whose records
    ''' are absent from the file keep whatever values they had before the call.
    ''' </summary>
    Private Sub InputTextFile(strFileName As String)

        Dim i As Short
        Dim intEndIndex As Short
        Dim lCode As Short
        Dim iPackType As Short
        Dim sngData As Double
        Dim strCheckVersion As String
        Dim strLine As String
        Dim strCode As String
        Dim strData As String

        ' Starting empty lets the header length test below fail cleanly when the file yields no
        ' lines at all.
        strLine = ""
        strCode = ""
        strData = ""

        ' Apart from opening the file, any statement that raises an error is skipped and reading
        ' carries on. A bad date, an out-of-range index or an unreadable line leaves its target
        ' unchanged instead of stopping the load, and the file is still closed at the end.
        On Error Resume Next

        ' Set to -1 below and changed only by ZONE records; its sign decides which of the two
        ' Select blocks handles a line.
        Dim zone As Short
        Dim kgtFormat, isStandTower As Boolean
        Dim sngTwrDia As Double

        ' Default net rise used after the loop when a NETR record does not replace it.
        Dim sngCalcPNetRise As Double
        ' Default valve type applied after the loop when no VLVN record was read. MXFR can change
        ' it to 1, and VLVT can change it through a lookup.
        Dim intDefValveNum As Short

        ' isLast is set by a VLVN record and isFirst by an OCWD record; both are read only after
        ' the loop.
        Dim isLast As Boolean
        Dim isFirst As Boolean
        Dim isZeroRate As Boolean

        sngCalcPNetRise = 0.01
        intDefValveNum = 9
        Dim intFLoading As Short

        ' FreeFile returns a file number not in use, so this load does not clash with other open
        ' files.
        intFLoading = FreeFile()

        ' Error trapping is turned off only around the open, so a missing or locked file raises to
        ' the caller instead of being skipped.
        On Error GoTo 0
        FileOpen(intFLoading, strFileName, OpenMode.Input)
        On Error Resume Next

        ' Up to ten leading blank lines are skipped to find the header; if all ten are blank or
        ' the file ends first, strLine stays empty and the header tests below are not run.
        For i = 1 To 10
            If EOF(intFLoading) Then Exit For
            strLine = LineInput(intFLoading)
            If Len(strLine) > 0 Then Exit For
        Next i
        isStandTower = False
        ' Only a header longer than 18 characters is inspected; a leading double quote is removed
        ' first so the fixed-width checks line up.
        If VB.Len(strLine) > 18 Then
            If VB.Left(strLine, 1) = Chr(34) Then strLine = VB.Right(strLine, Len(strLine) - 1)

            ' A trimmed header ending in "(1.0)" marks the file for the net rise adjustment made
            ' after the loop.
            strCheckVersion = VB.Right(Trim(strLine), 5)
            If strCheckVersion = "(1.0)" Then isStandTower = True

            strCode = VB.Left(strLine, 18)
            If strCode = "VERSION = OBDEFEN" Then kgtFormat = True
        End If

        ' Until a ZONE record arrives, every line is treated as a tower-wide setting.
        zone = -1

        ' Reads at most 10000 further lines; the loop also ends at end of file or at a $OUT
        ' record.
        For i = 1 To 10000
            If EOF(intFLoading) Then Exit For
            strLine = LineInput(intFLoading)
            ' The code below takes each line's four-letter code, array index (lCode), integer
            ' value (intEndIndex), number (sngData) and text (strData) from these variables.
            Call FileSupport.GetLineInfo(strLine, strCode, lCode, intEndIndex, sngData, strData)
            sngTwrDia = sngData

            ' Only files whose header starts with "VERSION = OBDEFEN" keep lengths as read. All
            ' others are scaled by 0.001, so 1500 becomes 1.5. Every length field below reads
            ' sngTwrDia, not just the tower diameter.
            If kgtFormat = False Then sngTwrDia = sngData * 0.001

            ' Val returns 0 for text that does not start with a number, so a ZONE record with
            ' unreadable text selects zone 0. Once zone is 0 or more, all later lines go to the
            ' zone branch.
            If strCode = "ZONE" Then
                zone = VB.Val(strData)
                isZeroRate = False
            End If

            ' Tested after ZONE, so any code after $OUT is never read, including later zones.
            If strCode = "$OUT" Then Exit For

            If zone < 0 Then
                With TrayStd

                    ' Every header-level line clears the recalculation flag on both tray records.
                    .isCalculationNeed = False
                    TrayHP.isCalculationNeed = False

                    ' Codes not listed are ignored, so unknown or zone-only records in this
                    ' section have no effect.
                    Select Case strCode
                        Case "NMPX"
                            strProjectName = strData
                        Case "NMTX"
                            strTwrName = strData
                        Case "NMCX"
                            strCaseName = strData
                        Case "NMBX"
                            strUserID = strData
                        Case "NMRX"
                            strRevision = strData


                        Case "NMDX"

                            ' The NMDX date and the NDDD, NDDM and NDDY integers write the same
                            ' three fields, so whichever appears later in the file wins.
                            mLoading.intDayModified = DateAndTime.Day(CDate(strData))
                            mLoading.intMonthModified = Month(CDate(strData))
                            mLoading.intYearModified = Year(CDate(strData))
                        Case "NCDD"
                            mDayCreated = intEndIndex
                        Case "NCDM"
                            mMonthCreated = intEndIndex
                        Case "NCDY"
                            mYearCreated = intEndIndex

                        Case "NDDD"
                            mLoading.intDayModified = intEndIndex
                        Case "NDDM"
                            mLoading.intMonthModified = intEndIndex
                        Case "NDDY"
                            mLoading.intYearModified = intEndIndex

                        ' Unit choices are stored as integer IDs. THUI, BKUI and PHUI all set the
                        ' height unit, and CFUI and CVUI both set the C-factor unit, so the last
                        ' one read wins.
                        Case "ARUI"
                            mUConv.intCurrentAreaUnitID = intEndIndex
                        Case "TLUI"
                            mUConv.intCurrentLengthUnitID = intEndIndex
                        Case "THUI"
                            mUConv.intCurrentHeightUnitID = intEndIndex
                        Case "BKUI"
                            mUConv.intCurrentHeightUnitID = intEndIndex
                        Case "PHUI"
                            mUConv.intCurrentHeightUnitID = intEndIndex
                        Case "VDUI"
                            mUConv.intCurrentSmallDimUnitID = intEndIndex
                        Case "TDUI"
                            mUConv.intCurrentTwrDiaUnitID = intEndIndex
                        Case "PDUI"
                            mUConv.intCurrentPDropTrayUnitID = intEndIndex
                        Case "WLUI"
                            mUConv.intCurrentWeirLoadUnitID = intEndIndex
                        Case "CFUI"
                            mUConv.intCurrentCFactorUnitID = intEndIndex
                        Case "CVUI"
                            mUConv.intCurrentCFactorUnitID = intEndIndex
                        Case "EVUI"
                            mUConv.intCurrentVelocityUnitID = intEndIndex
                        Case "FSUI"
                            mUConv.intCurrentFFactorUnitID = intEndIndex
                        Case "QLUI"
                            mUConv.intCurrentLiqLoadUnitID = intEndIndex
                        Case "PPUI"
                            mUConv.intCurrentPDropPackUnitID = intEndIndex
                        Case "MRUI"
                            mUConv.intCurrentMassRateUnitID = intEndIndex
                        ' DSUI sets both density units; a DSLI record read afterwards then
                        ' replaces only the liquid one.
                        Case "DSUI"
                            mUConv.intCurrentVapDensityUnitID = intEndIndex
                            mUConv.intCurrentLiqDensityUnitID = intEndIndex
                        Case "DSLI"
                            mUConv.intCurrentLiqDensityUnitID = intEndIndex
                        Case "VVUI"
                            mUConv.intCurrentVapVolRateUnitID = intEndIndex
                        Case "LVUI"
                            mUConv.intCurrentLiqVolRateUnitID = intEndIndex
                        Case "SRUI"
                            mUConv.intCurrentVapStdRateUnitID = intEndIndex
                        Case "TMUI"
                            mUConv.intCurrentTemperatureUnitID = intEndIndex
                        Case "PRUI"
                            mUConv.intCurrentPressureUnitID = intEndIndex

                        ' Only comment records with an index below 8 are kept; others are dropped
                        ' silently.
                        Case "CMMX"
                            If lCode < 8 Then
                                Call mLoading.SetCommentLine(lCode, strData)
                            End If

                        Case "GIDX"
                            mLoading.intGasID(lCode) = intEndIndex

                        Case "GUNX"
                            mLoading.strGasName(lCode) = strData

                        Case "GUMW"
                            mLoading.GasMW(lCode) = sngData


                        ' Most tray geometry is written to both TrayStd and TrayHP so the two stay
                        ' in step. Lengths use the scaled value, so in a scaled file 2400 is
                        ' stored as 2.4.
                        Case "TDXX"
                            .TwrDiaM = sngTwrDia
                            TrayHP.TwrDiaM = sngTwrDia

                        Case "PASS"
                            .intPasses = intEndIndex
                            TrayHP.intPasses = intEndIndex

                        Case "OCRL"

                            .intOCRule = intEndIndex
                            TrayHP.intOCRule = intEndIndex

                        ' Example: a value of 1 gives tray type 0 with valve type 5, 0 gives tray
                        ' type 0 and leaves the valve type alone, and any other value gives tray
                        ' type 1.
                        Case "TTYP"
                            If intEndIndex = 1 Then
                                .intTrayTypeN = 0
                                .intValveTypeNum = 5
                            Else
                                If intEndIndex = 0 Then
                                    .intTrayTypeN = 0
                                Else
                                    .intTrayTypeN = 1
                                End If
                            End If
                        ' Values 3, 4 and 5 are remapped to 4, 7 and 8; any other value is stored
                        ' unchanged, so 2 stays 2.
                        Case "VTYP"
                            Select Case intEndIndex
                                Case 3
                                    .intValveTypeNum = 4
                                Case 4
                                    .intValveTypeNum = 7
                                Case 5
                                    .intValveTypeNum = 8
                                Case Else
                                    .intValveTypeNum = intEndIndex
                            End Select

                        ' A positive value shows a discontinued-product message, forces tray type
                        ' 0 and changes the default valve to 1. That default is used only if no
                        ' VLVN record follows.
                        Case "MXFR"
                            If intEndIndex > 0 Then
                                MsgBox("MAX-FRAC® trays are no longer offered – please contact CalvoMex for assistance with rating of existing designs.")
                                .intTrayTypeN = 0
                                intDefValveNum = 1
                            End If


                        Case "TTPN"
                            .intTrayTypeN = intEndIndex
                        Case "VLVT"
                            ' The value is not used directly; it indexes a lookup table, and the
                            ' result becomes the default valve type applied after the loop.
                            intDefValveNum = .intValveTypeIndexObdeFen(intEndIndex)
                        ' Values 25, 6 and 23 are remapped: 25 to tray type 0 with valve 1, 6 to
                        ' valve 7 and 23 to valve 5, the last two with a message. Any other value
                        ' is stored as is, and 11 also sets tray type 1. Setting isLast keeps this
                        ' valve type from being replaced after the loop.
                        Case "VLVN"
                            If intEndIndex = 25 Then
                                .intTrayTypeN = 0
                                .intValveTypeNum = 1
                            Else
                                If intEndIndex = 6 Then
                                    MsgBox("Bi-FRAC® trays are no longer offered – please contact CalvoMex for assistance with rating of existing designs.")
                                    .intValveTypeNum = 7
                                Else
                                    If intEndIndex = 23 Then
                                        MsgBox("CRV MINIVALVE® trays are no longer offered – please contact CalvoMex for assistance with rating of existing designs.")
                                        .intValveTypeNum = 5
                                    Else
                                        .intValveTypeNum = intEndIndex
                                        If intEndIndex = 11 Then
                                            .intTrayTypeN = 1
                                        End If
                                    End If
                                End If
                            End If
                            isLast = True
                        Case "UCOD"
                            .intAUnitCodeSet = intEndIndex
                        Case "MCOD"
                            .intMV1UnitCodeSet = intEndIndex
                        Case "LUGA"
                            .intLUnitGaSet = intEndIndex

                        ' The record's presence alone sets constant liquid; its value is ignored.
                        Case "CLIQ"
                            mLoading.isConstLiq = True

                        Case "TTHG"
                            .intTrayThkGa = intEndIndex
                            TrayHP.intTrayThkGa = intEndIndex
                        Case "TSRW"
                            .RingWdtM = sngTwrDia
                            TrayHP.RingWdtM = sngTwrDia
                        Case "XENV"
                            .EnvelopeWdtM = sngTwrDia
                            TrayHP.EnvelopeWdtM = sngTwrDia
                        Case "RWSB"
                            .RlvWeirSBM = sngTwrDia
                            TrayHP.RlvWeirSBM = sngTwrDia

                        ' Reading this record sets isFirst, so after the loop the off-centre rule
                        ' becomes 3 even if an OCRL record gave another value, in either order.
                        Case "OCWD"
                            .DcmOffCenterToC.TopOffcCtoCDistM = sngTwrDia
                            TrayHP.DcmOffCenterToC.TopOffcCtoCDistM = sngTwrDia
                            isFirst = True

                        Case "MDNI"
                            .intMatDensIndex = intEndIndex
                            TrayHP.intMatDensIndex = intEndIndex

                        Case "MDNV"
                            ' The density is read unscaled and multiplied by 1000, so 7.8 is
                            ' stored as 7800 whatever the header format.
                            .ValveMatDensKgM3 = sngData * 1000.0
                            TrayHP.ValveMatDensKgM3 = sngData * 1000.0

                        ' The presence of this record marks heavies as set and puts 50 percent on
                        ' all four panels.
                        Case "PHVY"
                            .isHeaviesSet = True
                            .FirstPanel.pctHeavysSet = 50.0
                            .SecondPanel.pctHeavysSet = 50.0
                            .ThirdPanel.pctHeavysSet = 50.0
                            .FourthPanel.pctHeavysSet = 50.0
                        Case "HUGA"
                            .intHUnitGaSet = intEndIndex
                        Case "THKN"
                            .TrayThkM = sngTwrDia
                            TrayHP.TrayThkM = sngTwrDia
                        Case "MHSZ"
                            .ManholeDiaM = sngTwrDia
                            TrayHP.ManholeDiaM = sngTwrDia
                        ' Hole diameter and the punch setting below are written to TrayStd only.
                        Case "DVCX"
                            .HoleDiaM = sngTwrDia
                        ' The presence of this record alone turns punch-down off.
                        Case "PSUP"

                            .isPunchDown = False
                        Case "POPA"
                            .FixedPctOpenAreaQ = sngData
                            TrayHP.FixedPctOpenAreaQ = sngData
                        Case "UNIT"
                            .Units = sngData
                            TrayHP.Units = sngData
                        Case "UNID"
                            .UnitsDensPM2 = sngData
                            TrayHP.UnitsDensPM2 = sngData

                        ' NRIN stores the index as read and in TrayStd only; NERI doubles it and
                        ' writes both trays, so 3 becomes 6.
                        Case "NRIN"
                            .intNetRiseIndexNew = intEndIndex
                        Case "NERI"
                            .intNetRiseIndexNew = intEndIndex * 2
                            TrayHP.intNetRiseIndexNew = intEndIndex * 2
                        ' Held in a local and used only after the loop, and only when the net rise
                        ' check there passes.
                        Case "NETR"
                            sngCalcPNetRise = sngData

                        ' Net rise is taken from the raw number and is never scaled.
                        Case "NRRF"
                            .NetRiseM(.FirstPanel) = sngData
                            TrayHP.NetRiseM(.FirstPanel) = sngData

                        ' Indexes 0 to 4 give 7, 9, 11, 13 and 15, which is 2 × index + 7. Any
                        ' other index leaves the standard value unchanged, and that value is still
                        ' copied to TrayHP.
                        Case "NETI"
                            Select Case intEndIndex
                                Case 0
                                    .NetRiseM(.FirstPanel) = 7
                                Case 1
                                    .NetRiseM(.FirstPanel) = 9
                                Case 2
                                    .NetRiseM(.FirstPanel) = 11
                                Case 3
                                    .NetRiseM(.FirstPanel) = 13
                                Case 4
                                    .NetRiseM(.FirstPanel) = 15
                            End Select
                            TrayHP.NetRiseM(.FirstPanel) = .NetRiseM(.FirstPanel)

                        Case "IDLW"
                            .isLowDPStyle = True
                            TrayHP.isLowDPStyle = False

                        ' Downcomer records are indexed by lCode and written to the same slot in
                        ' both the standard and HP arrays.
                        Case "DCWT"
                            DcmByTypeStd(lCode).TopWdtM = sngTwrDia
                            DcmByTypeHP(lCode).TopWdtM = sngTwrDia

                        Case "DCWB"
                            DcmByTypeStd(lCode).BtmWdtM = sngTwrDia
                            DcmByTypeHP(lCode).BtmWdtM = sngTwrDia

                        Case "DCKB"
                            DcmByTypeStd(lCode).KickBackM = sngTwrDia
                            DcmByTypeHP(lCode).KickBackM = sngTwrDia

                        ' Each pair of codes listed together here and below are alternative names
                        ' for the same field.
                        Case "DCWH", "DCWS"
                            DcmByTypeStd(lCode).ReceiveWdtM = sngTwrDia
                            DcmByTypeHP(lCode).ReceiveWdtM = sngTwrDia
                        Case "WLOR", "WLOT"
                            DcmByTypeStd(lCode).TopWeirLgtM = sngTwrDia
                            DcmByTypeHP(lCode).TopWeirLgtM = sngTwrDia

                        ' Blocked-area percentages use the raw number, not the scaled length.
                        Case "WTBL"
                            DcmByTypeStd(lCode).PctBlTopWeir = sngData
                            DcmByTypeHP(lCode).PctBlTopWeir = sngData
                        Case "WBBL"
                            DcmByTypeStd(lCode).PctBlBtmChord = sngData
                            DcmByTypeHP(lCode).PctBlBtmChord = sngData

                        Case "WLBE"
                            DcmByTypeStd(lCode).BtmEfChordLgtM = sngTwrDia
                            DcmByTypeHP(lCode).BtmEfChordLgtM = sngTwrDia

                        Case "HWOT", "HWOX"
                            DcmByTypeStd(lCode).WeirHtM = sngTwrDia
                            DcmByTypeHP(lCode).WeirHtM = sngTwrDia

                        Case "DCLT", "DCLX"
                            DcmByTypeStd(lCode).ClearanceM = sngTwrDia
                            DcmByTypeHP(lCode).ClearanceM = sngTwrDia

                        Case "INLW"
                            DcmByTypeStd(lCode).InlWeirHtM = sngTwrDia
                            DcmByTypeHP(lCode).InlWeirHtM = sngTwrDia

                        Case "DSUM"
                            DcmByTypeStd(lCode).SmpDepthM = sngTwrDia
                            DcmByTypeHP(lCode).SmpDepthM = sngTwrDia
                        Case "DCRX"
                            DcmByTypeStd(lCode).RadiusM = sngTwrDia
                            DcmByTypeHP(lCode).RadiusM = sngTwrDia
                    End Select
                End With
            Else

                ' Each field from here on is stored under the current zone; rate, density, flow
                ' and diameter fields use the "PACK" key.
                With mLoading
                    Select Case strCode

                        Case "ZOID"
                            .ZoneName(zone) = strData

                        Case "ZDSC"
                            .Description(zone) = strData

                        Case "ZTBN"
                            .TrayBedNo(zone) = strData

                        ' A zero vapour or liquid mass rate sets isZeroRate, which a new ZONE
                        ' record clears.
                        Case "WVXX"
                            .VapMassRateKgHr(zone, "PACK") = sngData
                            If sngData = 0 Then
                                isZeroRate = True
                            End If

                        Case "WVID"
                            .intVapMassRateUnitcode(zone) = intEndIndex
                        Case "DVXX"
                            .VapDensKgM3(zone, "PACK") = sngData
                        Case "DVID"
                            .intVapDensUnitcode(zone) = intEndIndex
                        Case "VVXX"
                            .VapVolRateM3Hr(zone, "PACK") = sngData

                        ' VVID clears the standard-volume flag while VSXX and DVSX set it; the
                        ' last of these read decides it for the whole loading, not per zone.
                        Case "VVID"
                            .intVapVolRateUnitcode(zone) = intEndIndex
                            .isStandardVapVolRate = False
                        Case "VSXX"
                            .VapStdRateNM3Hr(zone, "PACK") = sngData
                            .isStandardVapVolRate = True

                        Case "VSID"
                            .intVapStdRateUnitcode(zone) = intEndIndex

                        Case "WLXX"
                            .LiqMassRateKgHr(zone, "PACK") = sngData
                            If sngData = 0 Then
                                isZeroRate = True
                            End If

                        Case "WLID"
                            .intLiqMassRateUnitcode(zone) = intEndIndex
                        Case "DLXX"
                            .LiqDensKgM3(zone, "PACK") = sngData

                        Case "DLID"
                            .intLiqDensUnitcode(zone) = intEndIndex
                        Case "VLXX"
                            .LiqVolRateM3Hr(zone, "PACK") = sngData

                        Case "VLID"
                            .intLiqVolRateUnitcode(zone) = intEndIndex

                        Case "XMUV"
                            .VapViscCP(zone) = sngData

                        Case "XMUL"
                            .LiqViscCP(zone) = sngData

                        Case "TAUX"
                            .SurfTensionDynCm2(zone) = sngData

                        Case "SFXX"
                            .SystemFactorSet(zone) = sngData

                        ' Tray spacing is a length, so it takes the scaled value.
                        Case "TSXX"
                            .TraySpacingM(zone) = sngTwrDia

                        Case "VSFX"
                            .PctMinLoadVapSet(zone) = sngData

                        Case "LSFX"
                            .PctMaxLoadVapSet(zone) = sngData

                        Case "LMIN"
                            .PctMinLoadLiqSet(zone) = sngData

                        Case "LMAX"
                            .PctMaxLoadLiqSet(zone) = sngData

                        ' Mesh arrays are indexed from 1, so zone 0 is stored at index 1.
                        Case "MDEV"
                            mMeshMain.mMeshCalc.intDeviceIDx(zone + 1) = intEndIndex

                        Case "MTHT"
                            mMeshMain.mMeshCalc.MeshThicknessMx(zone + 1) = sngData

                        ' Entrainment values always go to the first slot of the second and third
                        ' dimensions.
                        Case "PCEL"
                            .PctLiquidEntrainedInGas(zone, 1, 1) = sngData

                        Case "ELLD"
                            .EntrainedLiquidLoad(zone, 1, 1) = sngData

                        Case "TEMX"
                            .VapTemperatureC(zone) = sngData

                        Case "PRSX"
                            .PressurePsia(zone) = sngData

                        Case "HUMX"
                            .HumiditySet(zone) = sngData

                        Case "GDCF"
                            .CompressibilityFactor(zone) = sngData

                        Case "DVRX"
                            .VapDryMassRateKgHr(zone, "PACK") = sngData

                        Case "DVVX"
                            .VapDryVolRateM3Hr(zone, "PACK") = sngData

                        Case "DVSX"
                            .VapDryStdRateNM3Hr(zone, "PACK") = sngData
                            .isStandardVapVolRate = True

                        Case "WTMR"
                            .WaterMassRateKgHr(zone, "PACK") = sngData

                        Case "GDMX"
                            ' The gas density method is a single value, so the last zone to give
                            ' one sets it for all.
                            .intGasDensMethod = intEndIndex

                        ' Gas fraction type and value are indexed by zone and by the record's
                        ' lCode.
                        Case "GFTX"
                            .intFractionType(zone, lCode) = intEndIndex

                        Case "GFFX"
                            .GasFraction(zone, lCode) = sngData

                        Case "TDPX"
                            .TwrDiaM(zone, "PACK") = sngTwrDia

                        ' PKHT and PHTX both set the packing height, so the later one wins.
                        Case "PKHT"
                            .PackingHeightM(zone) = sngTwrDia

                        Case "PHTX"
                            .PackingHeightM(zone) = sngTwrDia

                        ' The layer count is read through the scaled value, the same as a length.
                        Case "NLAY"
                            .NoOfLayers(zone) = sngTwrDia

                        ' The packing type is held in a local that persists across zones. A later
                        ' PSZX record uses it to convert a size index into a packing ID, so PTPX
                        ' must come first. Without an earlier PTPX, the type is 0.
                        Case "PTPX"
                            iPackType = intEndIndex

                        Case "PSZX"
                            .intPackingIDSet(zone) = mPackMain.intPackIDFromOldFile(iPackType, intEndIndex)

                        ' INDX gives the packing ID directly and replaces any ID from PSZX for the
                        ' zone if it comes later.
                        Case "INDX"
                            .intPackingIDSet(zone) = intEndIndex
                    End Select
                End With
            End If
        Next i

        ' The file is closed before the post-load adjustments, which use only values already read.
        FileClose(intFLoading)


        With TrayStd

            ' Runs before the default valve type is applied below, so only a valve type of 9 taken
            ' from the file's own records qualifies. If the header ended in "(1.0)" or the
            ' first-panel net rise is still 0, and net rise is not flagged, it becomes the NETR
            ' value, or 0.01 when there was none.
            If (isStandTower Or (.NetRiseM(.FirstPanel) = 0)) And .intValveTypeNum = 9 Then
                If .isNetRiseF = False Then
                    .NetRiseM(.FirstPanel) = sngCalcPNetRise
                    TrayHP.NetRiseM(.FirstPanel) = sngCalcPNetRise
                End If
            End If

            ' Without a VLVN record, any valve type set by TTYP or VTYP is replaced by the
            ' default: 9, 1 after MXFR, or the VLVT lookup result.
            If isLast = False Then .intValveTypeNum = intDefValveNum
            If isFirst Then .intOCRule = 3
        End With

    End Sub

End Class
