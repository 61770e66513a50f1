' Computes liquid and vapor hydraulics for one tray panel. BasicCalcNew scales the tray's liquid
' and vapor rates to the panel and stores head loss under the downcomer, weep and weir heights.
' BackupCalcNew then combines those results with the results of the panel directly above and
' stores four downcomer backup estimates. BackupCalcNew exits early unless BasicCalcNew has
' already stored positive rates for the panel, and it reads the upper panel's pressure drops,
' which this class does not set. Private helpers supply the backup coefficients, a spacing factor,
' an orifice-type loss and a seal loss, while DCBackupBU4900In balances vapor between light and
' heavy units with an iterative solver.
Imports AlleRio
Imports KGTrayObjects
Imports VelteRio

Namespace KGTrayCalcPDrop
    ''' <summary>
    ''' Keeps no calculation state of its own; every method reads from and writes into the wTray,
    ''' Panel and wPnlRes arguments it is given.
    ''' </summary>
    Public Class PressureDropBackup
        ''' <summary>
        ''' TrayFunc helper that supplies tower area, notched-weir crest height, the Gc constant and
        ''' the Iterate solver used by the loops below.
        ''' </summary>
        Private aTFn As New TrayFunc
        ''' <summary>
        ''' Source of MtoFtCFac, which divides Pnl.WallDistanceM before it reaches TowerAreaCalc.
        ''' </summary>
        Private aUC As New UConv
        Private aNorPro As PDrNorPro
        '************************************************************************************************************************************
        Public Sub BackupCalcNew(ByVal Tray As wTray, ByVal Pnl As Panel, ByVal PnlUp As Panel, ByRef PnlRes As wPnlRes, ByVal PnlUpRes As wPnlRes)
            '************************************************************************************************************************************
            'This subroutine calculates:
            '   - Backup going into Pnl in inches (PnlRes.BackupInBELLAVIA, PnlRes.BackupInTR101, PnlRes.BackupInGlitsch)
            '   - Backup BU4900 in inches (PnlRes.BackupBU4900In)

            'Function arguments:
            'PnlUp and PnlUpRes refer to the panel and its results directly above Pnl

            Dim tIsNyeVOption As Boolean
            If Pnl.intSFType = 2 Then
                tIsNyeVOption = True
            Else
                tIsNyeVOption = False
            End If
            Dim PDRAbvPnl As Double
            Dim WeirLgtPerAreaFt As Double
            Dim AcBkup As Double
            Dim ClearLiquidHtInletWeirLClCrt As Double
            Dim BkupSurfCorr As Double
            Dim InletHtIn As Double
            Dim par3 As Double
            Dim CalcedPDRAbvPan2Ft As Double
            Dim BackupIn As Double
            Dim WeirClearLiqHtIn As Double
            Dim DpBkup As Double
            Dim vCalcWeirExitLoadWithoutBypassGPMFt As Double
            Dim DryDPIn As Double
            Dim CombinedDpBkup As Double
            Dim WetDPIn As Double
            Dim WeirHtRatio As Double
            Dim CalcedPDRAbvPan2BkupCoeff As Double
            Dim CombinedPR As Double
            Dim CalcedPDRGlitBkupCoeff As Double
            Dim AeBkup As Double
            Dim Weff As Double
            Dim CrstBkup As Double
            Dim hlcrkBkup As Double
            Dim ivden1 As Double

            ' BasicCalcNew stores these two rates, so it must run first for this panel. A zero or
            ' negative rate marks the standard backup as not valid and leaves every backup field
            ' as it was.
            If PnlRes.LiqRateGPM <= 0 Or PnlRes.VapRateCFS <= 0 Then
                '   If no results calculated for given AFR and LFR
                PnlRes.isFinalBackupStdOK = False : Exit Sub
            Else
                '   If results exist
                PnlRes.isFinalBackupStdOK = True
            End If
            '   This is the flow path area of the tower
            Weff = aTFn.TowerAreaCalc(Tray.TwrDiaFt, Pnl.WallDistanceM / aUC.MtoFtCFac)
            ' The top and bottom net downcomer areas are scaled by the panel's share of downcomer
            ' vapor flow. Their geometric mean later sets the liquid velocity in CalcBkupCoeff,
            ' and their ratio drives PDRAbvPnl2Calc.
            AeBkup = Pnl.DcmOutTopNetAreaSqFt * PnlRes.rtDcmVapFlow
            AcBkup = Pnl.DcmOutBtmNetAreaSqFt * PnlRes.rtDcmVapFlow

            '   Dry and wet pressure drop of the panel above
            If Tray.intValveTypeNum = 24 Or Tray.intValveTypeNum = 44 Or Tray.intValveTypeNum = 7 Or _
                    Tray.intValveTypeNum = 9 Or Tray.intValveTypeNum = 8 Or Tray.intValveTypeNum = 36 Then
                ' Valve types 24, 44, 7, 9, 8 and 36 take the upper panel's SF-new dry and wet
                ' drops; every other type uses the standard pair.
                DryDPIn = PnlUpRes.DryDPSFNewIn
                WetDPIn = PnlUpRes.WetDPSFNewIn
            Else
                DryDPIn = PnlUpRes.PDropDryInStd
                WetDPIn = PnlUpRes.PDropWetInStd
            End If
            ' The wet drop enters directly, while the dry drop and this panel's head loss are
            ' scaled by LiqDensFact. Example: wet 2, dry 1, head loss 0.5 and factor 1.1 give 2 +
            ' 1.5 × 1.1 = 3.65 in.
            BackupIn = WetDPIn + (DryDPIn + PnlRes.HeadLossInStd) * Tray.LiqDensFact
            ' Only non-plate trays with an inlet weir length add an inlet height. It is this
            ' panel's wet drop, or the inlet-weir crest plus weir height when that is larger and
            ' an inlet weir exists.
            If Not Tray.isPlates And Pnl.WeirLgtInletFt > 0 Then
                InletHtIn = PnlRes.PDropWetInStd
                If Pnl.InlWeirHtIn > 0 Then
                    ' The crest is 0.48 × (gpm per inch of weir)^(2/3). Example: 120 gpm over 10
                    ' ft is 1 gpm per inch, so the crest is 0.48 in.
                    ClearLiquidHtInletWeirLClCrt = 0.48 * (PnlRes.LiqRateWithoutMSDGPM / Pnl.WeirLgtInletFt / 12) ^ 0.6666666666666666
                    ClearLiquidHtInletWeirLClCrt += Pnl.InlWeirHtIn
                    If InletHtIn < ClearLiquidHtInletWeirLClCrt Then
                        InletHtIn = ClearLiquidHtInletWeirLClCrt
                    End If
                End If
                BackupIn += InletHtIn
            End If
            If Tray.isPlates Then
                ' Plate trays add only the part of the outlet liquid level (weir height plus
                ' crest) that stands above the plate height; a negative value adds nothing.
                InletHtIn = Pnl.WeirHtIn + PnlRes.HtOverWeirIn - Pnl.PlateHtIn
                If InletHtIn > 0 Then
                    BackupIn += InletHtIn
                End If
            End If
            PnlRes.BackupInBELLAVIA = BackupIn

            '**************************************************************************************************************
            'Calculate backup going into Pnl
            '**************************************************************************************************************
            CalcBkupCoeff(True, AeBkup, AcBkup, Pnl.ClearanceIn, _
                PnlRes.LiqRateWithoutMSDGPM, _
                Tray.LiqDensLbFt3, Tray.VapDensLbFt3, _
                Tray.SurfTen, Tray.LiqVisc, CombinedPR, BkupSurfCorr, CrstBkup, hlcrkBkup)

            ' This is the outlet weir length per square foot of active area, times 12. A zero
            ' outlet length makes it zero and sends par3 to the large fixed value below.
            WeirLgtPerAreaFt = Pnl.WeirLgtOutletFt / Pnl.GrossActiveAreaSqFt * 12
            ' The ratio rises from 1 at zero weir height toward 3 for tall weirs; a 2 in. weir
            ' gives (6 + 2) / (2 + 2) = 2.
            WeirHtRatio = (3 * Pnl.WeirHtIn + 2) / (Pnl.WeirHtIn + 2)
            CalcedPDRAbvPan2Ft = PnlRes.LiqRateWithoutMSDGPM / 60 / 7.481 / Pnl.GrossActiveAreaSqFt
            ' Tray vapor rate times rtVapFlow is the same product that BasicCalcNew stores as
            ' PnlRes.VapRateCFS.
            ivden1 = Tray.VapRateCFS * PnlRes.rtVapFlow / Pnl.GrossActiveAreaSqFt

            ' Flow parameter: the liquid rate per active area over the vapor velocity, scaled by
            ' the square root of the liquid-to-vapor density ratio.
            CalcedPDRAbvPan2BkupCoeff = CalcedPDRAbvPan2Ft / ivden1 * _
                Math.Sqrt(Tray.LiqDensLbFt3 / Tray.VapDensLbFt3)

            ' Valve type 11 weights the flow term by the panel pitch; every other type uses 1.
            If Tray.intValveTypeNum = 11 Then
                CalcedPDRGlitBkupCoeff = Pnl.PitchIn
            Else
                CalcedPDRGlitBkupCoeff = 1
            End If

            ' par3 grows with the square root of the weir-height ratio and the fourth root of the
            ' coefficient over weir length per area times the flow parameter. With no outlet weir
            ' it becomes 1,000,000, which is the first term of the TR101 backup.
            If WeirLgtPerAreaFt > 0 Then
                par3 = 2.0785 * Math.Sqrt(WeirHtRatio) * (((CalcedPDRGlitBkupCoeff / WeirLgtPerAreaFt) * CalcedPDRAbvPan2BkupCoeff) ^ 0.25)
            Else
                par3 = 1000000
            End If

            ' This factor comes from the downcomer area ratio, the tower area and the tray
            ' spacing, and it multiplies the orifice-type loss computed next.
            PDRAbvPnl = PDRAbvPnl2Calc(AeBkup, AcBkup, Weff, Pnl.SpacingAboveIn)

            ' par3 is passed as the liquid height term; CDip2beClip raises a rate group times par3
            ' to the beta power and divides the result by par3 / 12.
            CombinedDpBkup = CDip2beClip(ivden1, CalcedPDRAbvPan2Ft, _
                 Tray.LiqDensLbFt3, Tray.VapDensLbFt3, Tray.SurfTen, Tray.LiqVisc, _
                 CrstBkup, par3, Pnl.SpacingAboveIn, Pnl.WeirHtIn)

            ' The seal loss starts from the HdkgCalcValveLoss head loss without the V option and
            ' is corrected by the surface term from the deck-at-bottom call made above.
            DpBkup = CalcInlSealLossKV2g(PnlRes.LiqRateWithoutMSDGPM, PnlRes.AreaUDSqFt, _
                 Tray.LiqDensLbFt3, Tray.VapDensLbFt3, CrstBkup, BkupSurfCorr, Pnl.RadiusIn, Tray.isNyeTrays)

            BackupIn = par3 _
                + (PnlUpRes.PDropInStd + PDRAbvPnl * CombinedDpBkup + DpBkup) * Tray.LiqDensFact
            ' CombinedPR is 1 minus the surface correction, so a correction of 0.3 divides the sum
            ' by 0.7 and raises it by about 43 percent.
            PnlRes.BackupInTR101 = BackupIn / CombinedPR
            '**************************************************************************************************************
            'Calculate backup through outlet weir and more
            '**************************************************************************************************************

            CalcBkupCoeff(False, AeBkup, AcBkup, Pnl.ClearanceIn, _
                PnlRes.LiqRateWithoutMSDGPM, Tray.LiqDensLbFt3, Tray.VapDensLbFt3, _
                Tray.SurfTen, Tray.LiqVisc, CombinedPR, BkupSurfCorr, CrstBkup, hlcrkBkup)

            ' The outlet crest comes from the weir load stored by BasicCalcNew; a load of 8 gives
            ' 0.4 × 8^(2/3) = 0.4 × 4 = 1.6 in.
            vCalcWeirExitLoadWithoutBypassGPMFt = 0.4 * PnlRes.LoadInWeirWithoutBypass ^ 0.6666666666666666
            If Tray.isBaffleTray = False Then
                ' intSFType 1 and 2 reset the stored clear liquid height to zero before the
                ' ink-bottle step can raise it. Other types keep the value from BasicCalcNew and
                ' only compute the local weir term used in the Nye adjustment.
                If Pnl.intSFType = 1 Or Pnl.intSFType = 2 Then
                    '   For Nye Vane and thru-the-plate inlets, no inlet weir height
                    PnlRes.ClearLiqHtInStd = 0
                    WeirClearLiqHtIn = 0
                Else
                    WeirClearLiqHtIn = vCalcWeirExitLoadWithoutBypassGPMFt + Pnl.WeirHtIn
                End If

                ' A zero inlet weir length is overwritten with 0.01 on the Panel object itself, so
                ' later calls see 0.01 rather than zero.
                If Pnl.WeirLgtInletFt = 0 Then Pnl.WeirLgtInletFt = 1 / 100

                ' This crest uses the bottom effective chord length of the incoming downcomer, not
                ' the inlet weir length. The stored clear height can only rise to this level here,
                ' never fall.
                If Pnl.InlWeirHtIn > 0 Or Tray.isNyeTrays Then
                    'Apply ink bottle effect with inlet-weir and Nyes
                    ClearLiquidHtInletWeirLClCrt = 0.48 * _
                            ((PnlRes.LiqRateWithoutMSDGPM _
                            / Pnl.DcmInBtmEfChordLgtFt) / 12) ^ 0.6666666666666666
                    ' Nye trays add the insert height taken from the results; other trays add the
                    ' inlet weir height.
                    If Tray.isNyeTrays Then
                        ClearLiquidHtInletWeirLClCrt += PnlRes.NyeInsertHtIn
                    Else
                        ClearLiquidHtInletWeirLClCrt += Pnl.InlWeirHtIn
                    End If
                    If PnlRes.ClearLiqHtInStd < ClearLiquidHtInletWeirLClCrt Then
                        PnlRes.ClearLiqHtInStd = ClearLiquidHtInletWeirLClCrt
                    End If
                End If
            End If

            ' Valve type 19 starts from the inlet clear liquid height, and all other types from
            ' ClearLiqHtInStd, which may have been raised above. Both add the upper panel's total
            ' drop and this panel's head loss, scaled by LiqDensFact.
            If (Tray.intValveTypeNum = 19) Then
                BackupIn = PnlRes.InletClearLiqHtIn + _
                        (PnlUpRes.PDropInStd + PnlRes.HeadLossInStd) * Tray.LiqDensFact
            Else
                BackupIn = PnlRes.ClearLiqHtInStd + _
                        (PnlUpRes.PDropInStd + PnlRes.HeadLossInStd) * Tray.LiqDensFact
            End If
            PnlRes.BackupInGlitsch = BackupIn

            '*********************************************************************************************************************
            'Calculate backup BU4900In in inches
            '*********************************************************************************************************************
            PnlRes.BackupBU4900In = DCBackupBU4900In(Tray, Pnl, PnlUp, PnlRes, PnlUpRes)

            ' For Nye trays, the BackupInGlitsch value stored above is replaced. The outlet weir
            ' clear height is swapped for the back pressure of the weir insert.
            If Tray.isNyeTrays Then
                ' WeirClearLiqHtIn is still zero for baffle trays and for intSFType 1 or 2, so in
                ' those cases the insert back pressure is simply added.
                PnlRes.BackupInGlitsch = BackupIn - WeirClearLiqHtIn + PnlRes.NyeWeirInsBackPresIn
                ' Stores the head loss under the downcomer minus the insert gap over the crest.
                PnlRes.NyeSealDiffIn = PnlRes.HeadLossInStd - PnlRes.NyeInsGapOverCrestIn
            End If

        End Sub

        ''' <summary>
        ''' Scales the tray rates to this panel with the rt ratios, then stores the flows, C-factor,
        ''' weir load and head loss before setting weep and weir heights. Baffle trays with open
        ''' area under the plate return after the weep step. Valve type 43 skips the standard weir
        ''' step entirely.
        ''' </summary>
        Public Sub BasicCalcNew(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes)
            Dim tAHatIn As Double
            Dim AhatinSqIn As Double
            Dim tWeirHt As Double
            Dim tDipIn As Double
            Dim tDipFt As Double
            Dim fp2Velocity As Double
            Dim ExpoLimit As Short
            Dim ExpoRange As Short
            Dim isVOption As Boolean
            Dim WeirClearLiqHtInAt100WeepIn As Double
            Dim LiqRateGPM As Double
            Dim ExpoB2 As Double
            Dim guWeff As Double
            Dim VapRateCFS As Double
            Dim Weir_Load As Double
            Dim vfval As Double
            Dim ivcexpo As Double
            Dim VCalcWeirExitLoadWithoutBypassGPMFt As Double
            Dim VCalcWeirExitSepHtWithoutBypassIn As Double

            '*******************************************************************************************
            'Calculate v and L
            '*******************************************************************************************
            'Set vapor and liquid flow for this panel
            LiqRateGPM = PnlRes.rtLiqFlow * Tray.LiqRateGPM
            PnlRes.LiqRateGPM = LiqRateGPM
            VapRateCFS = PnlRes.rtVapFlow * Tray.VapRateCFS
            PnlRes.VapRateCFS = VapRateCFS
            ' The vapor load is the rate times the square root of VapDensFact.
            PnlRes.VapLoadCFS = PnlRes.VapRateCFS * Math.Sqrt(Tray.VapDensFact)
            ' Baffle trays divide VapLoadPnlOnlyCFS by the free area; other trays divide it by the
            ' gross active area.
            If Tray.isBaffleTray = True Then
                PnlRes.CFactorFtS = PnlRes.VapLoadPnlOnlyCFS / Pnl.FreeAreaSqFt
            Else
                PnlRes.CFactorFtS = PnlRes.VapLoadPnlOnlyCFS / Pnl.GrossActiveAreaSqFt
            End If

            ' The weir load is liquid gpm per inch of outlet weir. With no outlet weir a fixed
            ' 100000 is stored, which BackupCalcNew turns into a crest of 0.4 × 100000^(2/3) ≈ 862
            ' in.
            If Pnl.WeirLgtOutletIn > 0 Then
                PnlRes.LoadInWeirWithoutBypass = PnlRes.LiqRateWithoutMSDGPM / Pnl.WeirLgtOutletIn
            Else
                PnlRes.LoadInWeirWithoutBypass = 100000
            End If
            guWeff = aTFn.TowerAreaCalc(Tray.TwrDiaFt, Pnl.WallDistanceM / aUC.MtoFtCFac)
            If Pnl.intSFType = 2 Then
                isVOption = True
            Else
                isVOption = False
            End If
            ' The head loss uses AreaUDSqFt as it stands on entry, before the escape-velocity
            ' block below may rewrite it.
            PnlRes.HeadLossInStd = HdkgCalcValveLoss(PnlRes.LiqRateWithoutMSDGPM, _
                    PnlRes.AreaUDSqFt, _
                    Pnl.RadiusIn, _
                    Tray.isNyeTrays, _
                    isVOption)
            '   This velocity should be the same at
            'all liquid and vapor rates for each panel.
            If Tray.isSFrWithMFTraysOr3T Then
                ' An explicit escape area fixes the velocity. Without one, a positive preset
                ' velocity instead fixes the area under the downcomer, which is also copied to
                ' Pnl.OrificeAreaFt2. With neither, AreaUDSqFt is left unchanged.
                If Pnl.DcmInEscapeAreaSqFt = 0 Then
                    If Pnl.DcmEscVelocFtS > 0 Then
                        PnlRes.AreaUDSqFt = Tray.LiqRateCFS * PnlRes.rtLiqFlow / Pnl.DcmEscVelocFtS
                        Pnl.OrificeAreaFt2 = PnlRes.AreaUDSqFt
                    End If
                Else
                    Pnl.DcmEscVelocFtS = Tray.LiqRateCFS * PnlRes.rtLiqFlow / Pnl.DcmInEscapeAreaSqFt
                End If
                PnlRes.DcmEscVelocFtSStd = Pnl.DcmEscVelocFtS
            Else
                If PnlRes.AreaUDSqFt > 0 Then
                    ' This is skipped when the area is zero, so no division by zero occurs and the
                    ' stored velocity keeps its previous value.
                    PnlRes.DcmEscVelocFtSStd = PnlRes.LiqRateWithoutMSDGPM / 448.8312 / PnlRes.AreaUDSqFt
                End If
            End If

            If Tray.isBaffleTray Then

                '***********************************************************************
                'Calculate backflow over weir and weep under the baffle plate.
                If Pnl.OpenAreaUnderPlateFt2 > 0 Then
                    'Calculate ClearLiqHt to point that just weeps though
                    WeirClearLiqHtInAt100WeepIn = ((0.00156 * LiqRateGPM / Pnl.OpenAreaUnderPlateFt2) ^ 2)

                    ' This is the height needed to pass the whole liquid rate through the open
                    ' area under the plate. Example: 100 gpm through 0.5 sq ft gives (0.00156 ×
                    ' 200)^2 ≈ 0.097 in. If that height does not reach the weir, all the liquid
                    ' weeps and nothing crosses the weir.
                    If WeirClearLiqHtInAt100WeepIn <= Pnl.WeirHtIn Then
                        'If no flow over weir, then no post weep calcs needed
                        PnlRes.pctWeepFinal = 100
                        PnlRes.ClearLiqHtInStd = WeirClearLiqHtInAt100WeepIn
                        PnlRes.HtOverWeirIn = 0
                        PnlRes.HtOverWeirInWithoutBypass = 0
                        PnlRes.LoadInWeirWithoutBypass = 0
                    Else
                        'Find actual clear liquid height when weep rate is certain percentage of liquid
                        '   rate.
                        ExpoLimit = 1
                        tWeirHt = 0.4
                        tDipIn = 0.00001
                        ' The iteration starts with 80 percent of the liquid weeping, and the rest
                        ' crosses the weir.
                        Weir_Load = LiqRateGPM * 0.8
                        ivcexpo = 0.0001
                        vfval = LiqRateGPM
                        ExpoRange = 1
                        Do
                            WeirClearLiqHtInAt100WeepIn = _
                                ((0.00156 * Weir_Load / Pnl.OpenAreaUnderPlateFt2) ^ 2)
                            ' Of the liquid crossing the weir, 80 percent goes through the notches
                            ' and the rest over the plain crest. The crest height, 0.48 × (gpm per
                            ' inch)^(2/3), is added to the notch height.
                            ExpoB2 = (LiqRateGPM - Weir_Load) * 0.8
                            fp2Velocity = aTFn.HtOverNotchedWeirIn(ExpoB2, Pnl.NumberOfNotches, _
                                    Tray.NotchWeirAngleDeg, Tray.NotchWeirHeightIn)

                            fp2Velocity = fp2Velocity + _
                                0.48 * ((LiqRateGPM - Weir_Load - ExpoB2) _
                                / Pnl.WeirLgtOutletIn) ^ 0.6666666666666666
                            ' The residual is the weep head minus the weir height and the height
                            ' over the weir. It is zero when the level driving the weep matches
                            ' the level over the weir.
                            tDipFt = WeirClearLiqHtInAt100WeepIn - Pnl.WeirHtIn - fp2Velocity
                            ' Iterate receives the weep load and this residual. The loop ends when
                            ' Iterate returns a positive value or after 50 passes, and the last
                            ' values are stored either way.
                            If aTFn.Iterate(Weir_Load, tDipFt, tWeirHt, tDipIn, ivcexpo, vfval, ExpoLimit, tAHatIn, AhatinSqIn) > 0 Then
                                Exit Do
                            End If
                            ExpoRange = ExpoRange + 1
                        Loop While ExpoRange <= 50
                        ' Example: 100 gpm with 30 gpm weeping stores 30 percent and a weir load
                        ' of 70 gpm divided by the outlet weir length.
                        PnlRes.pctWeepFinal = 100 * Weir_Load / LiqRateGPM
                        PnlRes.ClearLiqHtInStd = WeirClearLiqHtInAt100WeepIn
                        PnlRes.HtOverWeirIn = fp2Velocity
                        PnlRes.HtOverWeirInWithoutBypass = PnlRes.HtOverWeirIn
                        PnlRes.LoadInWeirWithoutBypass = (LiqRateGPM - Weir_Load) / Pnl.WeirLgtOutletIn
                    End If

                    ' Returning here keeps the standard notched-weir step below from overwriting
                    ' the weep results.
                    Exit Sub
                Else
                    'If there is no open area under the plate, then there is no weep
                    PnlRes.pctWeepFinal = 0
                End If
            End If
            ' Valve type 43 leaves the weir heights and the clear liquid height untouched.
            If Tray.intValveTypeNum = 43 Then
            Else
                '   Weir loads without bypass in g.p.m.
                VCalcWeirExitLoadWithoutBypassGPMFt = LiqRateGPM * 0.8

                'Solve for height of liquid that flows over the weir
                VCalcWeirExitSepHtWithoutBypassIn = aTFn.HtOverNotchedWeirIn( _
                             VCalcWeirExitLoadWithoutBypassGPMFt, Pnl.NumberOfNotches, _
                                Tray.NotchWeirAngleDeg, Tray.NotchWeirHeightIn)
                ' This uses the same 80/20 split as the baffle loop: 100 gpm sends 80 through the
                ' notches and 20 over the crest, and the two heights are summed.
                PnlRes.HtOverWeirIn = VCalcWeirExitSepHtWithoutBypassIn + _
                    0.48 * ((LiqRateGPM - VCalcWeirExitLoadWithoutBypassGPMFt) _
                        / Pnl.WeirLgtOutletIn) ^ 0.6666666666666666
                ' BackupCalcNew may later raise this clear height with its ink-bottle check.
                PnlRes.ClearLiqHtInStd = Pnl.WeirHtIn + PnlRes.HtOverWeirIn
                PnlRes.HtOverWeirInWithoutBypass = PnlRes.HtOverWeirIn
            End If

        End Sub

        ''' <summary>
        ''' Returns a coefficient times a velocity term squared. Example: 144 gpm under 1 sq ft
        ''' gives a term of 1, so the loss is 0.06 for a radius under 0.98425 in. and 0.02
        ''' otherwise. A Nye tray uses 0.65 and divides by 448.8312 instead of 144. The V option
        ''' returns a flat 1.
        ''' </summary>
        Private Function HdkgCalcValveLoss(ByVal LiqRateWithoutMSDGPM As Double, ByVal AreaUDSqFt As Double, _
                ByVal RadiusIn As Double, ByVal isNyeTray As Boolean, Optional ByVal isVOption As Boolean = False) As Double
            'This function calculates the head loss of the liquid under the downcomer

            'Arguments
            '   LiqRateWithoutMSDGPM   Liquid rate in gpm
            '   AreaUDSqFt             Area under the downcomer in ft2

            If isVOption Then
                HdkgCalcValveLoss = 1
            Else
                Dim ivcalc, hdctc As Double
                If RadiusIn < 0.98425 Then
                    hdctc = 0.06
                Else
                    hdctc = 0.02
                End If
                ' A zero area is replaced locally by 0.0001 so the division works; the loss then
                ' comes out very large.
                If AreaUDSqFt = 0 Then
                    AreaUDSqFt = 0.0001
                End If

                ivcalc = LiqRateWithoutMSDGPM / (AreaUDSqFt * 144)

                If isNyeTray Then
                    hdctc = 0.65
                    ivcalc = LiqRateWithoutMSDGPM / (AreaUDSqFt * 448.8312)
                End If
                HdkgCalcValveLoss = hdctc * ivcalc * ivcalc
            End If
        End Function

        ''' <summary>
        ''' Fills four ByRef outputs: Crst from the liquid rate over the geometric mean of the two
        ''' areas, hlcrk from densities and surface tension, blSurfCorr from one of two
        ''' correlations, and BkupCoeff as 1 minus blSurfCorr. With ca non-negative, blSurfCorr is
        ''' at most 0.421 or 0.79, so BkupCoeff stays positive for its use as a divisor.
        ''' </summary>
        Private Sub CalcBkupCoeff(ByVal isDeckAtBottom As Boolean, ByVal AeBkup As Double, _
                ByVal AcBkup As Double, ByVal ClearanceIn As Double, _
                ByVal LiqRateWithoutMSDGPM As Double, ByVal LiqDensLbFt3 As Double, _
                ByVal VapDensLbFt3 As Double, ByVal SurfTen As Double, ByVal LiqVisc As Double, _
                ByRef BkupCoeff As Double, ByRef blSurfCorr As Double, ByRef Crst As Double, ByRef hlcrk As Double)
            'Inputs:    isDeckAtBottom is a boolean value that selects the correlation
            '           for the opening at the bottom of the panel
            Dim SoSi As Double
            Dim DensDiff As Double = LiqDensLbFt3 - VapDensLbFt3
            ' Example: Ae 4 and Ac 1 give a geometric mean of 2. The floor of 0.00001 keeps zero
            ' areas from causing a division by zero.
            SoSi = Math.Sqrt(AeBkup * AcBkup)
            If SoSi < 0.00001 Then
                SoSi = 0.00001
            End If
            Crst = LiqRateWithoutMSDGPM / SoSi * 0.1336805 / 60
            Dim Phi As Double
            '   Calculate hlcrk
            Dim re As Double = 1.4 * Math.Sqrt(DensDiff / LiqDensLbFt3)
            re = re / (1 + re)
            hlcrk = re * (SurfTen * DensDiff / LiqDensLbFt3 / LiqDensLbFt3) ^ 0.25

            Dim VelOfLiqThruHoleFtSec As Double
            ' The ratio Crst / hlcrk is capped at 1, and it is set to 1 when hlcrk is not
            ' positive.
            If hlcrk > 0 Then
                VelOfLiqThruHoleFtSec = Crst / hlcrk
            Else
                VelOfLiqThruHoleFtSec = 1
            End If
            If VelOfLiqThruHoleFtSec > 1 Then VelOfLiqThruHoleFtSec = 1

            ' ca combines surface tension, liquid density, viscosity and density difference, and
            ' both correlations below fall linearly in it.
            Dim ca As Double = 17.165 * (SurfTen ^ 0.75) * Math.Sqrt(LiqDensLbFt3) / LiqVisc / (DensDiff ^ 0.25)

            If isDeckAtBottom Then
                Dim Clip As Double = ca * (DensDiff / VapDensLbFt3) ^ 0.15
                'dklip goes from 0 to 1 as the clearance goes from 0 to 1.5 in.
                Dim dklip As Double
                ' Example: a clearance of 0.75 in. gives dklip 0.5, which halves Phi.
                If ClearanceIn < 1.5 Then
                    dklip = ClearanceIn / 1.5
                Else
                    dklip = 1
                End If

                ' The two lines meet at Clip 1700, where both give 0.301, so Phi is continuous. It
                ' reaches zero near Clip 3004 and is clipped there.
                If Clip <= 1700 Then
                    Phi = 0.421 - 0.0000707 * Clip
                Else
                    Phi = 0.693 - 0.0002307 * Clip
                End If
                Phi = dklip * Phi
                If Phi < 0.0 Then Phi = 0.0

                blSurfCorr = Phi * VelOfLiqThruHoleFtSec
            Else
                ' Without the deck there is no clearance or velocity weighting, and Phi reaches
                ' zero at ca ≈ 11174.
                Phi = 0.79 - 0.0000707 * ca
                If Phi < 0.0 Then Phi = 0.0
                blSurfCorr = Phi
            End If
            BkupCoeff = 1.0# - blSurfCorr

        End Sub

        ''' <summary>
        ''' Returns a spacing factor times kdca. kdca falls exponentially with the top downcomer
        ''' area over the tower area and is capped at 0.21. The spacing factor is 4 / (spacing in
        ''' ft)², which equals 1 at 24 in. and is held at 1 above that.
        ''' </summary>
        Private Function PDRAbvPnl2Calc(ByVal AeBkup As Double, ByVal AcBkup As Double, ByVal TwrAreaSqFt As Double, _
                ByVal SpacingAboveIn As Double) As Double
            Dim kdca As Double
            Dim Y As Double
            If AcBkup > 0 Then
                ' The area-ratio term is continuous at 2, since 0.43 / 2^1.33 ≈ 0.171. A ratio of
                ' 1 gives 0.43, which is capped to 0.21 unless the exponential term is small. A
                ' non-positive bottom area uses 0.171.
                If (AeBkup / AcBkup) < 2 Then
                    '   If top area over bottom area is less than 2
                    Y = 0.43 / (AeBkup / AcBkup) ^ 1.33
                Else
                    '   If top area over bottom area is 2 or more
                    Y = 0.171
                End If
            Else
                Y = 0.171
            End If
            '   Restrict kdca to at most 0.21
            kdca = Y * Math.Exp(-13 * (AeBkup / TwrAreaSqFt) ^ 1.5)
            If kdca > 0.21 Then kdca = 0.21
            '   For spacings of 24 in. or less, increase backup
            If SpacingAboveIn <= 24 Then
                ' Example: 18 in. gives 4 / 1.5² ≈ 1.78, and 12 in. gives 4.
                Y = 4 / (SpacingAboveIn / 12) ^ 2
            Else
                Y = 1.0
            End If
            PDRAbvPnl2Calc = Y * kdca

        End Function

        ''' <summary>
        ''' Returns a loss built from a rate group raised to beta, divided by par3 / 12, squared,
        ''' and scaled by Crst, viscosity, spacing plus weir height, and 1 / XImaginary.
        ''' </summary>
        Private Function CDip2beClip(ByVal VapVelFtS As Double, ByVal LiqVelFtS As Double, _
                        ByVal LiqDensLbFt3 As Double, ByVal VapDensLbFt3 As Double, ByVal SurfTen As Double, ByVal LiqVisc As Double, _
                        ByVal Crst As Double, ByVal par3 As Double, ByVal SpacingAboveIn As Double, ByVal WeirHtIn As Double) As Double
            Dim Asquig100 As Double
            Dim beta As Double
            Dim Benjy As Double
            Dim DensDiff As Double = LiqDensLbFt3 - VapDensLbFt3
            Dim OrificeLossFt As Double
            Dim A As Double
            Dim ek2 As Double = SpacingAboveIn + WeirHtIn
            ' beta is 0.6 when the density difference over the vapor density is below 4.3² ≈ 18.5,
            ' and 0.45 otherwise.
            If Math.Sqrt(DensDiff / VapDensLbFt3) < 4.3 Then
                beta = 0.6
            Else
                beta = 0.45
            End If
            A = VapVelFtS * Math.Sqrt(VapDensLbFt3)
            ' XImaginary approaches 1 as the vapor term A grows and shrinks as A falls.
            Dim XImaginary As Double = 1.0# - (1.1 * Math.Exp(-0.0937 * Math.Sqrt(LiqDensLbFt3) / A))

            Asquig100 = 66 * (1216.2 * (VapVelFtS ^ 1.2) * (VapDensLbFt3 ^ 0.6) * LiqVelFtS ^ 0.8 * _
                    (LiqDensLbFt3 ^ 0.4) * par3 / SurfTen / aTFn.Gc) ^ beta
            ' Asquig100 scales with par3^beta and beta is below 1, so Benjy falls as par3 grows.
            ' The 1,000,000 value of par3 therefore makes this loss small.
            Benjy = Asquig100 / (par3 / 12)
            OrificeLossFt = 0.00010434 * Crst * (Benjy ^ 2) * LiqVisc * ek2 / LiqDensLbFt3 / XImaginary
            CDip2beClip = OrificeLossFt

        End Function

        ''' <summary>
        ''' Starts from HdkgCalcValveLoss without the V option and corrects it for a fraction
        ''' VREOClip taken from a cubic in Crst / (1 − blSurfCorr). With blSurfCorr 0 the fraction
        ''' is 0 and the result equals that head loss. A larger fraction lowers the mixed density
        ''' ratio but raises the 1 / (1 − fraction)² term.
        ''' </summary>
        Private Function CalcInlSealLossKV2g(ByVal LiqRateWithoutMSDGPM As Double, ByVal AreaUDSqFt As Double, _
                ByVal LiqDensLbFt3 As Double, ByVal VapDensLbFt3 As Double, ByVal Crst As Double, _
                ByVal blSurfCorr As Double, ByVal RadiusIn As Double, ByVal isNyeTray As Boolean) As Double

            Dim Crot As Double = HdkgCalcValveLoss(LiqRateWithoutMSDGPM, AreaUDSqFt, RadiusIn, isNyeTray, False)
            Dim VREOClip, JuPara_0p25 As Double
            Dim ivXlam As Double = Crst / (1.0# - blSurfCorr)
            VREOClip = blSurfCorr * (0.081211 * (ivXlam ^ 3) - 0.87808 * (ivXlam ^ 2) + 1.8099 * ivXlam - 0.173805)
            ' Negative cubic values are clipped to zero, so the result never falls below the
            ' mixed-density form with fraction 0.
            If VREOClip < 0 Then VREOClip = 0
            JuPara_0p25 = VREOClip * VapDensLbFt3 + (1.0# - VREOClip) * LiqDensLbFt3
            CalcInlSealLossKV2g = Crot * (JuPara_0p25 / LiqDensLbFt3) / (1.0# - VREOClip) ^ 2

        End Function

        Private Function DCBackupWeirIn(ByVal Tray As wTray, ByVal Pnl As Panel, ByVal PnlUp As Panel, _
                ByRef PnlRes As wPnlRes, ByVal PnlUpRes As wPnlRes) As Double
            Dim ClearLiqHtIn, InlWeirClearLiqHtIn, HeadLossUDIn As Double
            Dim CalcWeirLoad As Double = 0.4 * PnlRes.LoadInWeirWithoutBypass ^ 0.6666666666666666
            Dim BackupIn As Double
            Dim WeirFactor As Double = 0.4
            Dim HeadCoeff As Double
            Dim XClearLiqHtThruULRingsIn As Double = CalcWeirLoad + WeirFactor * Pnl.WeirHtIn
            ClearLiqHtIn = CalcWeirLoad + Pnl.WeirHtIn
            If Pnl.InlWeirHtIn > 0 Then
                InlWeirClearLiqHtIn = 0.48 * ((PnlRes.LiqRateWithoutMSDGPM / Pnl.WeirLgtInletFt / 12) ^ 0.6666666666666666)
                InlWeirClearLiqHtIn = InlWeirClearLiqHtIn + Pnl.InlWeirHtIn
                If ClearLiqHtIn < InlWeirClearLiqHtIn Then
                    ClearLiqHtIn = InlWeirClearLiqHtIn
                End If
            End If
            HeadCoeff = 0.18 / (2 ^ (Pnl.RadiusIn + 1) + 1)
            HeadLossUDIn = HeadCoeff * (PnlRes.LiqRateWithoutMSDGPM / (PnlRes.AreaUDSqFt * 144)) ^ 2
            Return BackupIn
        End Function

        ''' <summary>
        ''' Returns the head through one kind of unit for a given vapor head, chosen by valve type;
        ''' types not listed return 0. Types 10, 9, 7 and 8 ignore the unit rise argument and use
        ''' the tray-wide NetRiseIn.
        ''' </summary>
        Private Function DCULRingsPnlNonZero(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes, _
                ByVal UnitThkIn As Double, ByVal UnitNetRiseIn As Double, ByVal VapHeadIn As Double) As Double
            'Head of vapor through the units of the panel in inches
            Dim HeadIn, AtanHeadIn As Double
            Dim MatFactor As Double = 1
            If Tray.isTitanMat Then
                ' For Titan material, a factor of 0.566 scales the unit weight head.
                MatFactor = 0.566
            End If
            Dim pctOpen, MinCoeff, DryCoeff, WtHeadIn As Double
            Select Case Tray.intValveTypeNum
                Case 0, 1, 3, 13, 16
                    MinCoeff = 0.2
                    WtHeadIn = 675 * UnitThkIn * MatFactor / Tray.LiqDensLbFt3
                    DryCoeff = 0.05272 / Tray.TrayThkIn + 0.030069 / UnitNetRiseIn ^ 2 + 0.14165
                    ' Example: Dry 0.5, Min 0.2 and weight head 1. A vapor head of 2 gives 77
                    ' percent open and a head of 1 + 0.4 = 1.4 in. A vapor head of 4 gives 110
                    ' percent and 0.5 × 4 = 2.0 in. Both forms meet at exactly 100 percent.
                    pctOpen = 100 * Math.Sqrt((DryCoeff - MinCoeff) * VapHeadIn / WtHeadIn)
                    ' If DryCoeff is below MinCoeff, Math.Sqrt of a negative returns NaN, the
                    ' comparison is false, and the weight-head form is used.
                    If pctOpen > 100 Then
                        HeadIn = DryCoeff * VapHeadIn
                    Else
                        HeadIn = WtHeadIn + MinCoeff * VapHeadIn
                    End If
                Case 2, 18
                    MinCoeff = 0.1
                    WtHeadIn = 675 * UnitThkIn * MatFactor / Tray.LiqDensLbFt3
                    DryCoeff = 0.21088 + 0.030069 / UnitNetRiseIn ^ 2 + 0.14165
                    pctOpen = 100 * Math.Sqrt((DryCoeff - MinCoeff) * VapHeadIn / WtHeadIn)
                    If pctOpen > 100 Then
                        HeadIn = DryCoeff * VapHeadIn
                    Else
                        HeadIn = WtHeadIn + MinCoeff * VapHeadIn
                    End If
                Case 15, 17
                    If Tray.intValveTypeNum = 15 Then
                        MinCoeff = 0.2
                        DryCoeff = 0.05272 / Tray.TrayThkIn + 0.030069 / UnitNetRiseIn ^ 2 + 0.14165
                    Else
                        MinCoeff = 0.1
                        DryCoeff = 0.21088 + 0.030069 / UnitNetRiseIn ^ 2 + 0.14165
                    End If
                    ' Types 15 and 17 reuse the coefficients of the two groups above but take a
                    ' smaller weight constant.
                    WtHeadIn = 611.25 * UnitThkIn * MatFactor / Tray.LiqDensLbFt3
                    pctOpen = 100 * Math.Sqrt((DryCoeff - MinCoeff) * VapHeadIn / WtHeadIn)
                    If pctOpen > 100 Then
                        HeadIn = DryCoeff * VapHeadIn
                    Else
                        HeadIn = WtHeadIn + MinCoeff * VapHeadIn
                    End If
                Case 10
                    DryCoeff = 0.012002 / Tray.TrayThkIn + 0.039873 / Tray.NetRiseIn ^ 2
                    HeadIn = DryCoeff * VapHeadIn
                Case 7, 8
                    DryCoeff = 0.00643878 * Tray.NetRiseIn ^ (-2.91228) + 0.0000118827 * Tray.TrayThkIn ^ (-3.86587) + 0.382977 * Pnl.PitchIn ^ (-0.691613)
                    AtanHeadIn = (57.3928 - 612.741 * Tray.TrayThkIn + 2407.85 * Tray.TrayThkIn * Tray.TrayThkIn + 0.0157008 * Tray.NetRiseIn ^ (-3.91529)) * _
                        Math.Atan(VapHeadIn * (0.0663373 - 0.00325307 * Pnl.PitchIn - 0.1161 * Tray.NetRiseIn))
                    ' When the arctangent form falls below 0.0001, including any negative value,
                    ' the linear dry form is used instead.
                    If AtanHeadIn < 0.0001 Then
                        HeadIn = DryCoeff * VapHeadIn
                    Else
                        HeadIn = AtanHeadIn
                    End If
                Case 9
                    HeadIn = (80.9754 - 168.165 * Tray.NetRiseIn - 56.3675 * Tray.TrayThkIn + 43.6072 * Tray.NetRiseIn * Tray.TrayThkIn + 124.739 * Tray.NetRiseIn * Tray.NetRiseIn) * _
                        Math.Atan(VapHeadIn * (1 - Tray.NetRiseIn ^ 0.022544))
                Case 5
                    MinCoeff = 0.2
                    WtHeadIn = 799.65 * UnitThkIn * MatFactor / Tray.LiqDensLbFt3
                    Dim UnitsDens As Double = Pnl.UnitsDenspSqFt
                    ' Unit density is clamped to the range 30 to 55. Example: 40 gives DensFrac
                    ' 0.276 and DensTerm (40 × 0.276 / 0.724)² ≈ 233.
                    If UnitsDens > 55 Then
                        UnitsDens = 55
                    End If
                    If UnitsDens < 30 Then
                        UnitsDens = 30
                    End If
                    Dim DensFrac As Double = 0.006903 * UnitsDens
                    Dim DensTerm As Double = UnitsDens * DensFrac / (1 - DensFrac)
                    DensTerm *= DensTerm
                    ' A zero weight head or rise returns 0 rather than dividing by zero.
                    If WtHeadIn = 0 Or UnitNetRiseIn = 0 Then
                        HeadIn = 0
                    Else
                        DryCoeff = 0.011532 / Tray.TrayThkIn + 0.02131 / UnitNetRiseIn ^ 2 + 0.0004409 * DensTerm + 0.15421 - 0.22383 * DensFrac
                        ' Leaving the select here keeps HeadIn at its initial 0.
                        If DryCoeff < MinCoeff Then
                            Exit Select
                        End If
                        pctOpen = 100 * Math.Sqrt((DryCoeff - MinCoeff) * VapHeadIn / WtHeadIn)
                        If pctOpen > 100 Then
                            HeadIn = DryCoeff * VapHeadIn
                        Else
                            HeadIn = WtHeadIn + MinCoeff * VapHeadIn
                        End If
                    End If
                Case Else
                    HeadIn = 0
            End Select
            Return HeadIn
        End Function

        ''' <summary>
        ''' Adds three terms for the panel above: its unit head from DCBackupPnlNonZero, its crest
        ''' 0.4 × load^(2/3) plus 40 percent of its weir height, and this panel's loss under the
        ''' downcomer. The sum is scaled by LiqDensFact, and this panel's clear liquid height from
        ''' DCBackupNonPnl is added.
        ''' </summary>
        Public Function DCBackupBU4900In(ByVal Tray As wTray, ByVal Pnl As Panel, ByVal PnlUp As Panel, _
                ByRef PnlRes As wPnlRes, ByVal PnlUpRes As wPnlRes) As Double
            'Calculate the backup going up into Pnl from the panel above.

            Dim CalcWeirLoad As Double
            Dim XClearLiqHtThruULRingsIn As Double
            Dim HtOverWeirInletWithoutBypassIn As Double

            CalcWeirLoad = 0.4 * PnlUpRes.LoadInWeirWithoutBypass ^ 0.6666666666666666
            XClearLiqHtThruULRingsIn = CalcWeirLoad + 0.4 * PnlUp.WeirHtIn

            ' The loss coefficient 0.18 / (2^(R+1) + 1) is 0.06 at radius 0 and 0.036 at radius 1.
            ' It multiplies the square of gpm over 144 times the area.
            HtOverWeirInletWithoutBypassIn = 0.18 / ((2 ^ (Pnl.RadiusIn + 1) + 1)) * (PnlRes.LiqRateWithoutMSDGPM / (PnlRes.AreaUDSqFt * 144)) ^ 2

            DCBackupBU4900In = DCBackupPnlNonZero(Tray, PnlUp, PnlUpRes) _
                + XClearLiqHtThruULRingsIn + HtOverWeirInletWithoutBypassIn

            'Add clear liquid height to get PnlRes.BackupBU4900 in inches
            DCBackupBU4900In = DCBackupNonPnl(Pnl, PnlRes) + _
                (DCBackupBU4900In) * Tray.LiqDensFact

        End Function

        ''' <summary>
        ''' Splits vapor between light and heavy units so that their heads match, and returns the
        ''' light-unit head. PDRNonZeroIn is the light share. Each group's velocity ratio is its
        ''' share over its area fraction, and the vapor head scales with the square of that ratio.
        ''' </summary>
        Private Function DCBackupPnlNonZero(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes) As Double
            Dim PDRNonZeroIn As Double
            Dim BackupThruFm1CRunningIn0p6lb As Double
            Dim KThruFmtc1CalcA As Double
            Dim niteration As Short
            Dim iexposnt As Short
            Dim VFrV05Ft As Double
            Dim CrstInThruULRingSqIn As Double
            Dim fexpofact As Double
            Dim iret As Double
            Dim ipow As Double
            Dim irow As Double
            Dim dxfa As Double
            Dim LightHeadIn As Double
            Dim HeavyHeadIn As Double

            '   Find the light fraction with the secant solver
            iexposnt = 1
            PDRNonZeroIn = 1.0#
            ' With no heavy units the share stays 1 and the loop exits after one light-unit pass;
            ' otherwise the share starts at 0.75.
            If Pnl.pctHeavys > 0 Then
                PDRNonZeroIn = 0.75
            End If
            KThruFmtc1CalcA = 0.01
            BackupThruFm1CRunningIn0p6lb = 0.00001
            dxfa = 0.01 : irow = 1.0# : niteration = 1
            Do
                ' Example: with 20 percent heavies and a share of 0.75, the ratios are 0.75 / 0.8
                ' ≈ 0.94 for the light units and 0.25 / 0.2 = 1.25 for the heavy units.
                CrstInThruULRingSqIn = PDRNonZeroIn / (1 - 0.01 * Pnl.pctHeavys)
                VFrV05Ft = PnlRes.VH2DVL * CrstInThruULRingSqIn * CrstInThruULRingSqIn
                LightHeadIn = DCULRingsPnlNonZero( _
                Tray, Pnl, PnlRes, Tray.LUnitThkIn, Tray.LUnitNetRiseIn, VFrV05Ft)

                If Pnl.pctHeavys = 0 Then
                    Exit Do
                Else
                    CrstInThruULRingSqIn = (1 - PDRNonZeroIn) / (0.01 * Pnl.pctHeavys)
                    VFrV05Ft = PnlRes.VH2DVL * CrstInThruULRingSqIn * CrstInThruULRingSqIn
                    HeavyHeadIn = DCULRingsPnlNonZero( _
                    Tray, Pnl, PnlRes, Tray.HUnitThkIn, Tray.HUnitNetRiseIn, VFrV05Ft)
                End If

                ' The residual 1 − light/heavy is zero when both heads agree; a zero heavy head
                ' gives a large residual of 1000.
                If HeavyHeadIn = 0 Then
                    iret = 1000
                Else
                    iret = 1 - LightHeadIn / HeavyHeadIn
                End If

                'Secant solver
                If aTFn.Iterate(PDRNonZeroIn, iret, KThruFmtc1CalcA, _
                    BackupThruFm1CRunningIn0p6lb, dxfa, irow, iexposnt, _
                    ipow, fexpofact) > 0 Then Exit Do
                ' After 20 passes, a share above 0.99 is snapped to 1 and the loop stops,
                ' returning the light head from that pass. The loop never runs beyond 50 passes.
                If niteration > 20 Then
                    If PDRNonZeroIn > 0.99 Then
                        PDRNonZeroIn = 1.0#
                        Exit Do
                    End If
                End If
                niteration = niteration + 1
                If niteration > 50 Then
                    Exit Do
                End If

            Loop
            DCBackupPnlNonZero = LightHeadIn

        End Function

        ''' <summary>
        ''' Returns the larger of outlet crest plus outlet weir height and inlet crest plus inlet
        ''' weir height; the inlet side is checked only when an inlet weir exists. Example: a weir
        ''' load of 8 and a 2 in. weir give 1.6 + 2 = 3.6 in.
        ''' </summary>
        Private Function DCBackupNonPnl(ByVal Pnl As Panel, _
                ByVal PnlRes As wPnlRes) As Double
            'Calculate clear liquid height in inches over the outlet or inlet weir

            Dim CalcWeirLoad As Double
            Dim HtOverWeirInWithoutBypassIn As Double
            CalcWeirLoad = 0.4 * PnlRes.LoadInWeirWithoutBypass ^ 0.6666666666666666
            DCBackupNonPnl = CalcWeirLoad + Pnl.WeirHtIn
            If Pnl.InlWeirHtIn > 0 Then
                HtOverWeirInWithoutBypassIn = 0.48 * ((PnlRes.LiqRateWithoutMSDGPM / Pnl.WeirLgtInletFt / 12) ^ 0.6666666666666666)
                HtOverWeirInWithoutBypassIn = HtOverWeirInWithoutBypassIn + Pnl.InlWeirHtIn
                If DCBackupNonPnl < HtOverWeirInWithoutBypassIn Then
                    DCBackupNonPnl = HtOverWeirInWithoutBypassIn
                End If
            End If
        End Function

    End Class
End Namespace
