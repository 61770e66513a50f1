' WriteCaseFile saves the current case to a plain-text file, one KEY = value record per line. It
' writes these parts in order: a header with project identity and dates, the selected unit IDs,
' comment lines, the gas component list, tray geometry from TrayStd, downcomer blocks through
' WriteDcmInput, and one block per valid packing zone from mLoading, with mesh data taken from
' mMeshMain. The data comes from shared state (mGlobalInfo, mUConv, TrayStd, mLoading, mMeshMain),
' so it must be filled in before the call. The file ends with the $OUT and $ENDF markers, then is
' closed and passed to AddFileToMenu.
Option Strict Off
Option Explicit On
Imports KGTrayCalcDesign.FormatUnits
Imports KGTrayCalcDesign.trayunits
Imports QualaNex.CalcSteps
Imports KGCrystalReport.CrystalReport
Imports System.IO
Imports QuanoTro.clsLoadings
Imports QualaNex.CalcGASG
Imports AlleRio.Common
Imports AlleVan.KGTPackMain
Imports BraveLix.KGTMeshMain
Imports EvviVio.KGTTrayMain
Imports KGTrayObjects.TrayObjects47
Imports KGTrayObjects.LoadCalcKOY47
Imports QuanoTro.clsLoadings.HUnitCode
Imports QuanoTro.clsLoadings.LoadingFromCase
Imports QuanoTro.clsLoadings.LUnitCode
Imports KGTrayCalcDesign.TrayCalcDesign
Imports KGTrayCalcDesign

Partial Public Class LoadingsMain

    ''' <summary>
    ''' Writes a new file at strFileName, replacing any existing content. Many records are written
    ''' only when their matching is...F flag is set, so the file holds just the inputs that were
    ''' flagged rather than every value.
    ''' </summary>
    Private Sub WriteCaseFile(ByVal strFileName As String)
        Dim strTempFileName As Stream
        Dim c, z, i As Short
        ' File.Create makes or truncates the file, and the stream is closed at once. The legacy
        ' FileOpen below then opens the same path without clashing with a handle that is still
        ' held.
        strTempFileName = File.Create(strFileName)
        strTempFileName.Close()
        ' Each record goes through the VB WriteLine, which puts double quotes around string
        ' expressions, so every record is written as a quoted line.
        i = FreeFile()
        FileOpen(i, strFileName, OpenMode.Output)
        WriteLine(i, "VERSION = OBDEFEN®(" & mGlobalInfo.strVersionNumber & ")")
        WriteLine(i, "DSGN = D1")
        WriteLine(i, "NMPX = " & strProjectName)
        WriteLine(i, "NMTX = " & strTwrName)
        WriteLine(i, "NMCX = " & strCaseName)
        WriteLine(i, "NMBX = " & strUserID)
        WriteLine(i, "NMRX = " & strRevision)
        ' The creation date comes from the stored mDayCreated, mMonthCreated and mYearCreated
        ' fields, while the NDD* records use Now. Saving keeps the original creation date and
        ' refreshes the last-saved date. Format "0" writes whole numbers with no separators.
        WriteLine(i, "NCDD = " & Format(mDayCreated, "0"))
        WriteLine(i, "NCDM = " & Format(mMonthCreated, "0"))
        WriteLine(i, "NCDY = " & Format(mYearCreated, "0"))
        WriteLine(i, "NDDD = " & Format(DateAndTime.Day(Now), "0"))
        WriteLine(i, "NDDM = " & Format(DateAndTime.Month(Now), "0"))
        WriteLine(i, "NDDY = " & Format(DateAndTime.Year(Now), "0"))
        'WRITE UNITS ID
        WriteLine(i, "MRUI = " & Format(mUConv.intCurrentMassRateUnitID, "0"))
        ' SPUI and THUI both write the height unit ID, and CFUI and CVUI both write the C-factor
        ' unit ID.
        WriteLine(i, "DSUI = " & Format(mUConv.intCurrentVapDensityUnitID, "0"))
        WriteLine(i, "VVUI = " & Format(mUConv.intCurrentVapVolRateUnitID, "0"))
        WriteLine(i, "LVUI = " & Format(mUConv.intCurrentLiqVolRateUnitID, "0"))
        WriteLine(i, "SPUI = " & Format(mUConv.intCurrentHeightUnitID, "0"))
        WriteLine(i, "SRUI = " & Format(mUConv.intCurrentVapStdRateUnitID, "0"))
        WriteLine(i, "TMUI = " & Format(mUConv.intCurrentTemperatureUnitID, "0"))
        WriteLine(i, "PRUI = " & Format(mUConv.intCurrentPressureUnitID, "0"))
        WriteLine(i, "ARUI = " & Format(mUConv.intCurrentAreaUnitID, "0"))
        WriteLine(i, "TLUI = " & Format(mUConv.intCurrentLengthUnitID, "0"))
        WriteLine(i, "THUI = " & Format(mUConv.intCurrentHeightUnitID, "0"))
        WriteLine(i, "VDUI = " & Format(mUConv.intCurrentSmallDimUnitID, "0"))
        WriteLine(i, "TDUI = " & Format(mUConv.intCurrentTwrDiaUnitID, "0"))
        WriteLine(i, "PDUI = " & Format(mUConv.intCurrentPDropTrayUnitID, "0"))
        WriteLine(i, "WLUI = " & Format(mUConv.intCurrentWeirLoadUnitID, "0"))
        WriteLine(i, "CFUI = " & Format(mUConv.intCurrentCFactorUnitID, "0"))
        WriteLine(i, "EVUI = " & Format(mUConv.intCurrentVelocityUnitID, "0"))
        WriteLine(i, "FSUI = " & Format(mUConv.intCurrentFFactorUnitID, "0"))
        WriteLine(i, "CVUI = " & Format(mUConv.intCurrentCFactorUnitID, "0"))
        WriteLine(i, "QLUI = " & Format(mUConv.intCurrentLiqLoadUnitID, "0"))
        WriteLine(i, "PPUI = " & Format(mUConv.intCurrentPDropPackUnitID, "0"))
        ' Writes up to eight comment lines and skips empty ones. These records have no space after
        ' "=".
        For c = 0 To 7
            'comments
            If Len(mLoading.CommentLine(c)) > 0 Then WriteLine(i, "CMMX(" & Format(c, "0") & ") =" & mLoading.CommentLine(c))
        Next
        ' Scans at most 20 gas slots and stops at the first negative ID, so the list is read as a
        ' contiguous run. For IDs {3, 55, -1} it writes GIDX(0)=3, then GIDX(1)=55 with GUNX(1)
        ' and GUMW(1), because 55 is above 50, and then stops.
        For z = 0 To 19
            If mLoading.intGasID(z) < 0 Then Exit For
            WriteLine(i, "GIDX(" & Format(z, "0") & ") = " & Format(mLoading.intGasID(z), "0"))
            'if x-id is given then provide name
            If mLoading.intGasID(z) > 50 Then
                WriteLine(i, "GUNX(" & Format(z, "0") & ") = " & mLoading.strGasName(z))
                WriteLine(i, "GUMW(" & Format(z, "0") & ") = " & Format(mLoading.GasMW(z), "0.0000"))
            End If
        Next
        ' Lengths come from the metre-valued (…M) properties and are written with seven decimals.
        With TrayStd
            WriteLine(i, "TDXX = " & Format(.TwrDiaM, "0.0000000"))
            WriteLine(i, "PASS = " & Format(.intPasses, "0"))
            WriteLine(i, "OCRL = " & Format(.intOCRule, "0"))
            WriteLine(i, "VLVT = " & Format(.intValveTypeExport, "0"))
            WriteLine(i, "VLVN = " & Format(.intValveTypeNum, "0"))
            If .isAUnitCodeF Then WriteLine(i, "UCOD = " & Format(.intAUnitCode, "0"))
            If .isMV1UnitCodeF Then WriteLine(i, "MCOD = " & Format(.intMV1UnitCode, "0"))
            If .isLUnitF Then WriteLine(i, "LUGA = " & Format(.intLUnitGa, "0"))
            If mLoading.isConstLiq = True Then WriteLine(i, "CLIQ = 1")
            If .isTrayThkGAF Then WriteLine(i, "TTHG = " & Format(.intTrayThkGa, "0"))
            If .isRingWdtF Then WriteLine(i, "TSRW = " & Format(.RingWdtM, "0.0000000"))
            ' The record is gated on EnvelopeWdt but writes the metre value EnvelopeWdtM.
            If .EnvelopeWdt > 0 Then WriteLine(i, "XENV = " & Format(.EnvelopeWdtM, "0.0000000"))
            If .isRlvWeirSBF Then WriteLine(i, "RWSB = " & Format(.RlvWeirSBM, "0.0000000"))
            If .isOCDistanceF Then WriteLine(i, "OCWD = " & Format(.DcmOffCenterToC.TopOffcCtoCDistM, "0.0000000"))
            WriteLine(i, "MDNI = " & Format(.intMatDensIndex, "0"))
            ' Converts the density by dividing by 1000. For example, 7900 kg/m3 is written as
            ' 7.9000.
            If .isValveMatDensF Then WriteLine(i, "MDNV = " & Format(.ValveMatDensKgM3 / 1000, "0.0000"))
            ' HUGA is nested here, so it is written only when the first panel has a positive
            ' heavies percentage.
            If .FirstPanel.pctHeavys > 0 Then
                WriteLine(i, "PHVY = " & Format(.FirstPanel.pctHeavys, "0.00"))
                If .isHUnitF Then WriteLine(i, "HUGA = " & Format(.intHUnitGa, "0"))
            End If
            If .isTrayThkF Then WriteLine(i, "THKN = " & Format(.TrayThkM, "0.0000000"))
            If .isHoleDiaF Then WriteLine(i, "DVCX = " & Format(.HoleDiaM, "0.0000000"))
            ' PSUP is written only when punch-down is off. The default punch-down case writes
            ' nothing.
            If .isPunchDown = False Then WriteLine(i, "PSUP = 1")
            If .isManholeDiaF Then WriteLine(i, "MHSZ = " & Format(.ManholeDiaM, "0.0000000"))
            If .ispctOpenAreaF Then WriteLine(i, "POPA = " & Format(.FixedPctOpenAreaQ, "0.00"))
            If .isUnitsF Then WriteLine(i, "UNIT = " & Format(.Units, "0"))
            If .isUnitsDensF Then WriteLine(i, "UNID = " & Format(.UnitsDensPM2, "0.0000"))
            ' NETR is written every time. NRRF repeats the same value when net rise is flagged.
            ' Otherwise NRIN is written only when the index differs from 4, so index 4 with no
            ' flag writes neither record.
            WriteLine(i, "NETR = " & Format(.NetRiseM(.FirstPanel), "0.0000000"))
            If .isNetRiseF Then WriteLine(i, "NRRF = " & Format(.NetRiseM(.FirstPanel), "0.0000000")) Else If .intNetRiseIndexNew <> 4 Then WriteLine(i, "NRIN = " & Format(.intNetRiseIndexNew, "0"))
            If .isLowDPStyle = True Then WriteLine(i, "IDLW = 1")
            ' Downcomer blocks depend on the pass count. One pass writes only the side block, two
            ' passes add the center block, three passes add the two off-center blocks, and four
            ' passes write all four.
            WriteDcmInput(.DcmSide, i, DcmID.Side)
            If .intPasses > 2 Then
                WriteDcmInput(.DcmOffCenterToC, i, DcmID.OffCTOC)
                WriteDcmInput(.DcmOffCenterToS, i, DcmID.OffCToS)
            End If
            If .intPasses = 2 Or .intPasses = 4 Then WriteDcmInput(.DcmCenter, i, DcmID.Center)
        End With
        With mLoading
            ' Only zones 0–5 that pass isValidLoad for "PACK" produce a block. Each block opens
            ' with ZONE and closes with $ENDZONE. Trim removes the leading space that Str adds to
            ' non-negative numbers, so zone 2 is written as "ZONE =2".
            For c = 0 To 5
                If .isValidLoad(c, "PACK") Then
                    WriteLine(i, "ZONE =" & Trim(Str(c)))
                    WriteLine(i, "ZOID =" & .ZoneName(c))
                    WriteLine(i, "ZDSC =" & .Description(c))
                    WriteLine(i, "ZTBN =" & .TrayBedNo(c))
                    ' Each flow or density record is a pair: the value in SI units (kg/hr, kg/m3,
                    ' m3/hr, Nm3/hr) and the unit code that belongs to that quantity.
                    If .isVapMassRateF(c) Then
                        WriteLine(i, "WVXX = " & Format(.VapMassRateKgHr(c, "PACK"), "0.000"))
                        WriteLine(i, "WVID = " & Format(.intVapMassRateUnitcode(c), "0"))
                    End If
                    If .isVapDensF(c) Then
                        WriteLine(i, "DVXX = " & Format(.VapDensKgM3(c, "PACK"), "0.000000"))
                        WriteLine(i, "DVID = " & Format(.intVapDensUnitcode(c), "0"))
                    End If
                    If .isVapVolRateF(c) Then
                        WriteLine(i, "VVXX = " & Format(.VapVolRateM3Hr(c, "PACK"), "0.0000000"))
                        WriteLine(i, "VVID = " & Format(.intVapVolRateUnitcode(c), "0"))
                    End If
                    If .isVapStdRateF(c) Then
                        WriteLine(i, "VSXX = " & Format(.VapStdRateNM3Hr(c, "PACK"), "0.0000000"))
                        WriteLine(i, "VSID = " & Format(.intVapStdRateUnitcode(c), "0"))
                    End If
                    ' GDCF is left out when the compressibility factor is exactly 1.
                    If .CompressibilityFactor(c) <> 1 Then WriteLine(i, "GDCF = " & Format(.CompressibilityFactor(c), "0.0000000"))
                    If .isVapDryMassRateF(c) Then WriteLine(i, "DVRX = " & Format(.VapDryMassRateKgHr(c, "PACK"), "0.0000000"))
                    If .isVapDryVolRateF(c) Then WriteLine(i, "DVVX = " & Format(.VapDryVolRateM3Hr(c, "PACK"), "0.0000000"))
                    If .isVapDryStdRateF(c) Then WriteLine(i, "DVSX = " & Format(.VapDryStdRateNM3Hr(c, "PACK"), "0.0000000"))
                    If .isWaterMassRateF(c) Then WriteLine(i, "WTMR = " & Format(.WaterMassRateKgHr(c, "PACK"), "0.0000000"))
                    If .isLiqMassRateF(c) Then
                        WriteLine(i, "WLXX = " & Format(.LiqMassRateKgHr(c, "PACK"), "0.000"))
                        WriteLine(i, "WLID = " & Format(.intLiqMassRateUnitcode(c), "0"))
                    End If
                    If .isLiqDensF(c) Then
                        WriteLine(i, "DLXX = " & Format(.LiqDensKgM3(c, "PACK"), "0.00000"))
                        WriteLine(i, "DLID = " & Format(.intLiqDensUnitcode(c), "0"))
                    End If
                    If .isLiqVolRateF(c) Then
                        WriteLine(i, "VLXX = " & Format(.LiqVolRateM3Hr(c, "PACK"), "0.0000000"))
                        WriteLine(i, "VLID = " & Format(.intLiqVolRateUnitcode(c), "0"))
                    End If
                    ' Viscosity and surface tension are read with the "TRAY" argument, while the
                    ' other zone quantities use "PACK".
                    If .isVapViscF(c) Then WriteLine(i, "XMUV = " & Format(.VapVisc(c, "TRAY"), "0.000000"))

                    ' A value is written on either branch, under a different key. XMUL is used
                    ' when the viscosity is flagged and either mesh is off or the mesh value is
                    ' not the default; LVIX is used otherwise. VB And and Or do not short-circuit,
                    ' so mMeshMain.isLiqViscDefault is evaluated even when mesh is not activated,
                    ' and mMeshMain must exist.
                    If .isLiqViscF(c) And (Not isMeshActivated Or Not mMeshMain.isLiqViscDefault(c)) Then
                        WriteLine(i, "XMUL = " & Format(.LiqVisc(c, "TRAY"), "0.000000"))
                    Else
                        WriteLine(i, "LVIX = " & Format(.LiqVisc(c, "TRAY"), "0.000000"))
                    End If

                    ' Surface tension follows the same pattern, choosing between TAUX and STNX.
                    If .isSurfTensionF(c) And (Not isMeshActivated Or Not mMeshMain.isSurfTenDefault(c)) Then
                        WriteLine(i, "TAUX = " & Format(.SurfTension(c, "TRAY"), "0.00000"))
                    Else
                        WriteLine(i, "STNX = " & Format(.SurfTension(c, "TRAY"), "0.00000"))
                    End If
                    If .isTraySpacingF(c) Then WriteLine(i, "TSXX = " & Format(.TraySpacingM(c), "0.0000000"))
                    ' SFXX writes SystemFactor(0) for every zone, whatever the value of c.
                    WriteLine(i, "SFXX = " & Format(.SystemFactor(0), "0.00"))
                    If .isPctMinLoadVapF(c) Then WriteLine(i, "VSFX = " & Format(.pctMinLoadVap(c), "0.00"))
                    If .isPctMaxLoadVapF(c) Then WriteLine(i, "LSFX = " & Format(.pctMaxLoadVap(c), "0.00"))
                    If .isPctMinLoadLiqF(c) Then WriteLine(i, "LMIN = " & Format(.pctMinLoadLiq(c), "0.00"))
                    If .isPctMaxLoadLiqF(c) Then WriteLine(i, "LMAX = " & Format(.pctMaxLoadLiq(c), "0.00"))
                    ' Mesh arrays are offset by one, so zone c reads mesh slot c+1. Zone 0 uses
                    ' slot 1.
                    If mMeshMain.mMeshCalc.intDeviceIDx(c + 1) > 0 Then WriteLine(i, "MDEV = " & Format(mMeshMain.mMeshCalc.intDeviceIDx(c + 1), "0"))
                    If mMeshMain.mMeshCalc.isMeshThicknessFx(c + 1) = True Then WriteLine(i, "MTHT = " & Format(mMeshMain.mMeshCalc.MeshThicknessMx(c + 1), "0.000000"))
                    ' Entrained liquid is read at the fixed indices (c, 1, 1).
                    If .PctLiquidEntrainedInGas(c, 1, 1) > 0 Then WriteLine(i, "PCEL = " & Format(.PctLiquidEntrainedInGas(c, 1, 1), "0.00"))
                    If .isEntrainedLiquidLoadF(c) Then WriteLine(i, "ELLD = " & Format(.EntrainedLiquidLoad(c, 1, 1), "0.000000"))
                    If .isVapTemperatureF(c) Then WriteLine(i, "TEMX = " & Format(.VapTemperatureC(c), "0.0000"))
                    If .isPressureF(c) Then WriteLine(i, "PRSX = " & Format(.PressurePsia(c), "0.00000"))
                    If .Humidity(c, "PACK") > 0 Then WriteLine(i, "HUMX = " & Format(.Humidity(c, "PACK"), "0.000000"))
                    If .intGasDensMethod > 0 Then WriteLine(i, "GDMX = " & Format(.intGasDensMethod, "0"))
                    ' This loop checks all 20 slots and skips any slot whose fraction type is not
                    ' positive. Unlike the GIDX loop, it does not stop at the first gap.
                    For z = 0 To 19
                        If .intFractionType(c, z) > 0 Then
                            WriteLine(i, "GFTX(" & Format(z, "0") & ") = " & Format(.intFractionType(c, z), "0"))
                            WriteLine(i, "GFFX(" & Format(z, "0") & ") = " & Format(.GasFraction(c, z), "0.0000"))
                        End If
                    Next
                    ' Tower diameter (TDPX) and packing index (INDX) are written for every valid
                    ' zone, whatever the flags say.
                    WriteLine(i, "TDPX = " & Format(.TwrDiaM(c, "PACK"), "0.0000000"))
                    If .isPackingHeightF(c) Then WriteLine(i, "PKHT = " & Format(.PackingHeightM(c), "0.000000"))
                    If .isNoOfLayersF(c) Then WriteLine(i, "NLAY = " & Format(.NoOfLayers(c), "0.00"))
                    WriteLine(i, "INDX = " & Format(.intPackingID(c), "0"))
                    WriteLine(i, "$ENDZONE")
                End If
            Next
        End With
        ' $OUT and $ENDF close the record stream. FileClose runs before AddFileToMenu, so the file
        ' is complete when it is registered.
        WriteLine(i, "$OUT")
        WriteLine(i, "$ENDF")
        FileClose(i)
        AddFileToMenu(strFileName)
    End Sub

End Class
