' Computes downcomer and tray hydraulics for a panel twice, once with the SF correlation set and
' once with the TR123 set, and writes each set into the panel's result records. PDropS123Combi
' drives the work. For anchor-type panels it first searches the bypass percentage that makes the
' computed froth height match the set MSD height. It then evaluates weep, pressure drop and
' downcomer backup, and searches the vapour rates at which downcomer choke and aerated flood
' occur. CalcMSDHead and CalcPnlWeirSpacAN build a froth density profile and solve bottom froth
' density and backup, using CalcFrothHead and CalcDryHead for the heads; results return through
' ByRef arguments and the Panel and wPnlRes objects, some of which are also written as design
' settings.
Imports AlleRio
Imports VelteRio
Imports KGTrayObjects

Namespace KGTrayCalcPDrop
    Partial Public Class PDrTR123

        ''' <summary>
        ''' Supplies the gravity constant GSI and the Iterate search that every search loop here
        ''' drives with a residual; the loops treat a positive return from Iterate as the end of the
        ''' search.
        ''' </summary>
        Private _trayFunctions As New AlleRio.TrayFunc
        ''' <summary>
        ''' Source of Pi and the unit conversion factors; every In, Ft and M named result here is
        ''' produced by multiplying or dividing through these factors.
        ''' </summary>
        Private m_UConv As New VelteRio.UConv
        Private mPDWet As New WetDropCalc

        ''' <summary>
        ''' Runs the whole panel evaluation twice, first with SF correlations and then with TR123,
        ''' storing each pass in its own result fields of PnlRes and PnlResUp. PnlUp is the panel
        ''' feeding this panel's downcomer and supplies clearance, spacing and inlet chord data.
        ''' isBelowSpacing picks below or above spacing and also decides whether the slope angle and
        ''' the aerated flood percentages are written. isEstimation lifts the 10 inch cap on an MSD
        ''' height taken from the froth height.
        ''' </summary>
        Public Sub PDropS123Combi(ByVal Tray As wTray, ByVal Pnl As Panel, ByVal PnlUp As Panel, _
                                ByRef PnlRes As wPnlRes, ByRef PnlResUp As wPnlRes, ByVal isBelowSpacing As Boolean, _
                                Optional ByVal isEstimation As Boolean = False)
            ' With On Error Resume Next, a runtime error inside this routine moves on to the next
            ' statement, so a failing step leaves earlier values in place instead of stopping the
            ' calculation.
            On Error Resume Next
            Dim AreaDcm, LiqRateGPMEff, MSDVel, AreaUDM2, VapRateM3S, Chlgt, DcmAvgArea, DcmAvgHydDia As Double
            Dim ColChord, MSDBackup, DcmWetPerm, Flow, BtmFrothDens, HydDiaBtm, DcmOutHt, AvgFrothDens As Double
            Dim WdtInEf, LiqHtAllows, DcmTotHt, DcmEscVeloc, AreaDC, Wdt As Double
            Dim dStep, dTol, dYa, dYb, FrothHt, dCWx, BestErr, MSDHeadLossSquare As Double
            Dim iCntW, iCnt, iCnt8, iCnt4, iCntC, i3 As Short
            Dim isChoked, isOK, LimitReached, bOptOK1, isPDropOK, isSFMethod, ReturnFlags As Boolean
            Dim LiqRateM3S, LiqHdFdDCM, ClrnceIn, JetDensFac, SlopeAngle As Double
            Dim iMode As Short
            Dim MSDAverageAero, MSDHeadLoss, Ferff, pctWeepCalc, pctWeepTarget, PWetD2, ColCoeffX, Hal As Double
            Dim LiqRateTR123, LiqVapRatio, CffJetDens, CffJetDensM3, SpacgIn, SlopeHt, SpoutArea, HydDiaTop As Double
            Dim FrApp, FerffTR123, DcmSlg, WavgJetbl, VolSpouts, HExitM, dch1, pctMsdI, dMax, dMin, dch1Last As Double

            ' Members written with a leading dot belong to Tray; the local isSFMethod and the
            ' tray's .isSFMethod are separate values.
            With Tray
                ' Both bypass results are reset first, so a panel without an anchor MSD reports
                ' zero bypass for both methods.
                PnlRes.MSDpctBypassSF = 0#
                PnlRes.MSDpctBypassTR123 = 0#
                ' Working copy of the liquid viscosity, clamped per pass so the SF pass sees at
                ' most 3.5 and the TR123 pass at most 1.0; the second clamp works even though the
                ' first pass may already have lowered the value.
                LiqHdFdDCM = .LiqVisc

                ' Clearance at the downcomer inlet: with a plate in the downcomer, FWClearanceIn
                ' is used only for SF types above 4 and zero otherwise; without a plate, the upper
                ' panel's ordinary clearance is used.
                If PnlUp.isPlateinDC = True Then
                    If PnlUp.intSFType > 4 Then
                        ClrnceIn = PnlUp.FWClearanceIn
                    Else
                        ClrnceIn = 0
                    End If
                Else
                    ClrnceIn = PnlUp.ClearanceIn
                End If

                ' Pass 1 uses the SF correlations and pass 2 the TR123 correlations; everything
                ' below is recomputed in each pass, and only the result fields chosen by
                ' isSFMethod are written.
                For iCntC = 1 To 2
                    If iCntC = 1 Then
                        isSFMethod = True
                        If LiqHdFdDCM > 3.5 Then LiqHdFdDCM = 3.5
                    Else
                        isSFMethod = False
                        If LiqHdFdDCM > 1.0 Then LiqHdFdDCM = 1.0
                    End If

                    ' The liquid load is scaled by this panel's share rtLiqFlow, while the vapour
                    ' rate already belongs to this panel alone.
                    VapRateM3S = PnlRes.VapRatePnlOnlyM3S
                    LiqRateM3S = .LiqRateM3S * PnlRes.rtLiqFlow

                    ' Jet density coefficient from liquid density, density difference, clamped
                    ' viscosity and surface tension; only the leading constant differs between the
                    ' methods, 0.1449 for SF and 0.143 for TR123.
                    CffJetDens = .LiqDensKgM3 ^ 0.8 / .DensDiffM ^ 0.4
                    If isSFMethod = True Then
                        CffJetDensM3 = 0.1449 * CffJetDens * (0.001 * LiqHdFdDCM) ^ 0.2 _
                           / (_trayFunctions.GSI ^ 0.4 * (0.001 * .SurfTen) ^ 0.6)
                    Else
                        CffJetDensM3 = 0.143 * CffJetDens * (0.001 * LiqHdFdDCM) ^ 0.2 _
                               / (_trayFunctions.GSI ^ 0.4 * (0.001 * .SurfTen) ^ 0.6)
                    End If
                    ' JetDensFac is the total velocity at which CalcMSDHead's holdup term
                    ' CffJetDensM3 * V^1.8 reaches 1, because 0.5556 is 1/1.8; it is passed on as
                    ' the flood limit velocity. For example, CffJetDensM3 = 0.25 gives 4^0.5556,
                    ' about 2.16.
                    JetDensFac = (1 / CffJetDensM3) ^ 0.5556

                    AreaUDM2 = Pnl.GrossActiveAreaM2
                    ' Ferff here is vapour volume flow per gross active area; the flood searches
                    ' below rebuild it from a trial vapour rate in the same way.
                    Ferff = PnlRes.VapRatePnlOnlyM3S / Pnl.GrossActiveAreaM2
                    ' Downcomer widths and top area are scaled by rtDcmLiqFlow, so a panel
                    ' handling part of the downcomer liquid sees a proportional share of its
                    ' geometry.
                    Wdt = m_UConv.MtoFtCFac * Pnl.DcmOutTopWdtFt * (PnlRes.rtDcmLiqFlow)
                    WdtInEf = m_UConv.MtoFtCFac * Pnl.DcmOutBtmWdtFt * (PnlRes.rtDcmLiqFlow)
                    AreaDC = Pnl.DcmOutTopNetAreaM2 * (PnlRes.rtDcmLiqFlow)

                    HExitM = Pnl.WeirLgtOutletM
                    ' Kittel trays use this panel's own under-downcomer area, others the upper
                    ' panel's. In the SF pass the bottom area DcmWetPerm is capped at that
                    ' under-downcomer area; for non-Kittel trays this happens only when the upper
                    ' area is positive, so a zero area does not zero the bottom.
                    If (.isKittelTray = True) Then
                        AreaDcm = PnlRes.AreaUDM2
                        DcmWetPerm = Pnl.DcmOutBtmNetAreaSqFt

                        If isSFMethod = True Then
                            If PnlRes.AreaUDSqFt < DcmWetPerm Then DcmWetPerm = PnlRes.AreaUDSqFt
                        End If
                    Else
                        AreaDcm = PnlResUp.AreaUDM2
                        DcmWetPerm = Pnl.DcmOutBtmNetAreaSqFt * PnlRes.rtDcmLiqFlow
                        If isSFMethod = True Then
                            If (PnlResUp.AreaUDSqFt > 0#) And (PnlResUp.AreaUDSqFt < DcmWetPerm) Then
                                DcmWetPerm = PnlResUp.AreaUDSqFt
                            End If
                        End If
                    End If
                    ' Flow holds the converted bottom area, and it serves as the downcomer bottom
                    ' area in the hydraulic diameter and in the CalcMSDHead calls.
                    Flow = m_UConv.M2toFt2CFac * DcmWetPerm

                    ' Hydraulic diameters at the top and bottom of the outlet downcomer. Kittel
                    ' trays divide area by a circular perimeter: one circumference for type 1,
                    ' otherwise the column circumference plus an inner circle reduced by the
                    ' width.
                    If (.isKittelTray = True) Then
                        If (Pnl.intType = 1) Then
                            ColCoeffX = m_UConv.Pi * (Pnl.DcmOutTopWdtFt * m_UConv.MtoFtCFac)
                            PWetD2 = m_UConv.Pi * (Pnl.DcmOutBtmWdtFt * m_UConv.MtoFtCFac)
                        Else
                            ColCoeffX = m_UConv.Pi * .TwrDiaM + m_UConv.Pi * (.TwrDiaM - Pnl.DcmOutTopWdtFt * m_UConv.MtoFtCFac)
                            PWetD2 = m_UConv.Pi * .TwrDiaM + m_UConv.Pi * (.TwrDiaM - Pnl.DcmOutBtmWdtFt * m_UConv.MtoFtCFac)
                        End If
                        HydDiaTop = AreaDC / ColCoeffX
                        HydDiaBtm = Flow / PWetD2
                    ElseIf (Pnl.intType = 1) Then
                        ' A chord longer than the diameter would put Asin outside its domain, so
                        ' the arc term is taken as zero.
                        If Pnl.ChordLgtOutletM > .TwrDiaM Then
                            Chlgt = 0#
                        Else
                            Chlgt = Math.Asin(Pnl.ChordLgtOutletM / .TwrDiaM)
                        End If
                        ' Chord plus arc is the perimeter of the circular segment, since TwrDiaM *
                        ' Asin(chord / TwrDiaM) is the arc length. For example, a 1 m chord in a 2
                        ' m column gives 2 * Asin(0.5) = 1.047 m of arc, 2.047 m in all; the
                        ' hydraulic diameter is then 4 * area / perimeter.
                        DcmSlg = Pnl.ChordLgtOutletM + Chlgt * .TwrDiaM
                        ColChord = DcmSlg
                        HydDiaTop = 4 * AreaDC / DcmSlg
                        HydDiaBtm = 4 * Flow / (2 * (PnlUp.DcmInBtmEfChordLgtFt + WdtInEf))
                    Else
                        ' Other panels treat the downcomer as a rectangle: chord plus two widths
                        ' at the top, and bottom chord plus two effective widths at the bottom.
                        HydDiaTop = 4 * AreaDC / (Pnl.ChordLgtOutletM + 2 * Wdt)
                        HydDiaBtm = 4 * Flow / (Pnl.DcmOutBtmChordLgtM + 2 * WdtInEf)
                    End If

                    ' Assumed OK until the bypass search below fails to converge or has to zero
                    ' the bypass.
                    PnlRes.isMSDHtOKFinal = True
                    If (.isSFrType3or4Trays = True) And (Pnl.intSFType = 4) Then 'Anchor
                        ' The outer loop repeats the bypass search whenever a design limit (height
                        ' cap, 25 degree slope or bottom open percentage) changed a panel setting
                        ' on the last pass. It stops as soon as a pass ends with no limit hit,
                        ' with at most 200 passes.
                        For iCnt8 = 1 To 200
                            LimitReached = False
                            ' The MSD height comes from the panel when it is fixed, when a design
                            ' is set, on every repeat pass, or outside the design zone; zeros
                            ' default to 0.1 height and 20 percent bypass. Otherwise only the
                            ' bypass start is set, and the height is derived from the first froth
                            ' height below.
                            If (Pnl.isMSDHtF = True) Or (.isDesignSet = True) Or (iCnt8 > 1) _
                                    Or (.isDesignZone = False) Then
                                PnlRes.MSDHtInFinal = Pnl.MSDHtIn

                                PnlRes.MSDpctBypassW = Pnl.MSDpctBypass
                                If (PnlRes.MSDpctBypassW = 0#) Then PnlRes.MSDpctBypassW = 20.0#
                                If (PnlRes.MSDHtInFinal = 0#) Then PnlRes.MSDHtInFinal = 0.1
                            ElseIf (Pnl.isMSDpctBypassF = True) Then
                                PnlRes.MSDpctBypassW = Pnl.MSDpctBypass
                            Else
                                PnlRes.MSDpctBypassW = 20.0#
                            End If

                            ' Hydraulic diameter of the MSD from its mean cross area and its
                            ' perimeter, 4 * A / P.
                            MSDAverageAero = 0.5 * (Pnl.MSDTopAreaM2 + Pnl.MSDBtmAreaM2)
                            DcmSlg = 2 * Pnl.MSDLgtM + Pnl.MSDTopWdtM + Pnl.MSDBtmWdtM
                            MSDHeadLoss = 4 * MSDAverageAero / DcmSlg

                            ' Sets FrApp, Hal and DcmOutHt for the unbypassed liquid; these stay
                            ' fixed while the bypass percentage is searched.
                            CalcMSDAerated(Tray, Pnl, Ferff, LiqRateM3S, HExitM, AreaUDM2, WavgJetbl, VolSpouts, _
                                           Hal, DcmOutHt, FrApp, isOK, isSFMethod)

                            ' Bypass percentage search: dch1 runs between 0.001 and 99.9, starting
                            ' at the current bypass. BestErr and pctMsdI remember the best trial
                            ' so it can be restored if Iterate stalls.
                            iCnt = 1
                            dStep = 0.1
                            dTol = 0.000001
                            dMin = 0.001
                            dMax = 99.9
                            BestErr = 100000.0#
                            iCntW = 0
                            dch1 = PnlRes.MSDpctBypassW

                            For iCnt4 = 0 To 100
                                ' Trial liquid for the MSD head at percentage dch1; for example,
                                ' 0.05 m3/s at 20 percent gives 0.01 m3/s.
                                MSDVel = LiqRateM3S * dch1 * 0.01
                                ' Mode 2 skips the choke test and the simple backup, so the full
                                ' profile solution always runs. The MSD top area is passed as the
                                ' top area, and the MSD exit area as both bottom and exit area.
                                CalcMSDHead(Tray, 2, FrApp, MSDVel, MSDAverageAero, Ferff, Pnl.MSDTopAreaM2, _
                                            JetDensFac, Pnl.MSDExitAreaM2, Hal, DcmOutHt, MSDHeadLoss, Pnl.RadiusM, _
                                            Pnl.MSDExitAreaM2, CffJetDensM3, isChoked, BtmFrothDens, AvgFrothDens, _
                                            DcmEscVeloc, MSDBackup, FrothHt, MSDHeadLossSquare, ReturnFlags, isSFMethod, True)
                                ' On the first trial of an unfixed height, the computed froth
                                ' height becomes the MSD height, capped at 10 unless estimating.
                                ' Reaching the cap sets LimitReached, so the outer loop reruns
                                ' with the height now held through MSDHtInSet.
                                If (Pnl.isMSDHtF = False) And (.isDesignSet = False) Then
                                    If (iCnt4 = 0) Then
                                        PnlRes.MSDHtInFinal = FrothHt / m_UConv.MtoInCFac
                                        If (PnlRes.MSDHtInFinal > 10) And (isEstimation = False) Then
                                            PnlRes.MSDHtInFinal = 10
                                            LimitReached = True
                                        End If
                                        Pnl.MSDHtInSet = PnlRes.MSDHtInFinal
                                    End If
                                End If

                                ' Room left between the MSD bottom and the next tray: spacing
                                ' minus clearance minus MSD height.
                                If isBelowSpacing = True Then
                                    SpacgIn = Pnl.SpacingBelowIn - PnlUp.ClearanceIn - PnlRes.MSDHtInFinal
                                Else
                                    SpacgIn = Pnl.SpacingAboveIn - PnlUp.ClearanceIn - PnlRes.MSDHtInFinal
                                End If

                                ' Keeps the bottom slope at 25 degrees or steeper. Example:
                                ' kickback 1 ft and SpacgIn 4 give Atan(4/12) = 18.4 degrees, so
                                ' the height changes by 4 - 12 * tan 25 = 4 - 5.60 = -1.60; with
                                ' the lower height, SpacgIn becomes 5.60 and the angle 25 degrees.
                                If (Pnl.isMSDHtF = False) And (.isDesignZone = True) Then
                                    If (Pnl.DcmOutKickbackFt > 0#) Then
                                        SlopeAngle = Math.Atan(SpacgIn / Pnl.DcmOutKickbackFt / 12) * 180 / m_UConv.Pi
                                        If (SlopeAngle < 25#) Then
                                            PnlRes.MSDHtInFinal = PnlRes.MSDHtInFinal + SpacgIn _
                                            - Pnl.DcmOutKickbackFt * 12 * Math.Tan(25 * m_UConv.Pi / 180)
                                            Pnl.MSDHtInSet = PnlRes.MSDHtInFinal
                                            LimitReached = True
                                        End If
                                        If isBelowSpacing = True Then PnlRes.BtmSlopeAngleFinal = SlopeAngle
                                    End If
                                End If
                                ' A bottom froth density below 0.75 in the design zone lowers the
                                ' bottom open percentage by 0.25 per outer pass, while it is above
                                ' 0.5 and not fixed, and then reruns the search.
                                If (BtmFrothDens < 0.75) And (.isDesignZone = True) Then
                                    If (Pnl.isMSDpctBtmOpenF = False) And (Pnl.MSDpctBtmOpen > 0.5) Then
                                        Pnl.SetMSDpctBtmOpen = Pnl.MSDpctBtmOpen - 0.25

                                        Pnl.MSDPctBtmOpenAtDesignZone = Pnl.MSDpctBtmOpen
                                        LimitReached = True
                                    End If
                                End If

                                ' A changed setting invalidates this search, so the loop is left
                                ' and the outer loop restarts it.
                                If LimitReached = True Then Exit For
                                ' After ten trials, a bypass under 0.02 percent is treated as no
                                ' bypass and the height as not achievable.
                                If (iCnt4 > 10) And (dch1 < 0.02) Then
                                    dch1 = 0#

                                    PnlRes.isMSDHtOKFinal = False
                                    Exit For
                                End If
                                ' iCntW is set to 100 when the best trial is restored below, so
                                ' this exit fires on the following pass, after the restored value
                                ' has been evaluated and its backup and densities are current.
                                If iCntW > 20 Then Exit For
                                ' The residual is zero when the froth height equals the MSD height
                                ' converted with MtoInCFac, and positive when the froth is lower.
                                dCWx = 1 - (FrothHt / (PnlRes.MSDHtInFinal * m_UConv.MtoInCFac))

                                dch1Last = dch1
                                If _trayFunctions.Iterate(dch1, dCWx, dStep, dTol, dMin, dMax, iCnt, dYa, dYb) > 0 Then Exit For

                                ' iCnt4 = 0 always records, so a BestErr left from an earlier
                                ' search never blocks the first entry.
                                If (iCnt4 = 0) Or (dCWx * dCWx < BestErr) Then
                                    pctMsdI = dch1Last
                                    BestErr = dCWx * dCWx
                                    iCntW = 0
                                Else
                                    iCntW = iCntW + 1
                                End If
                                ' Near the trial limit, or after five trials without improvement,
                                ' the best bypass is restored; a squared relative error above 0.01
                                ' marks the height as not met.
                                If (iCnt4 > 97) Or (iCntW > 5) Then
                                    dch1 = pctMsdI

                                    If (BestErr > 0.01) Then PnlRes.isMSDHtOKFinal = False
                                    iCntW = 100
                                End If
                            Next
                            ' Only a pass without a limit hit ends the outer loop; otherwise the
                            ' changed panel settings are used in a new pass.
                            If LimitReached = False Then Exit For
                        Next
                    Else    'Anchor
                        ' Non-anchor panels have no MSD bypass.
                        dch1 = 0#
                    End If

                    ' Records this pass's MSD results under the SF or TR123 names. Backup, head
                    ' loss and densities are those of the last CalcMSDHead call in the search, or
                    ' for non-anchor panels the values from the previous pass (zero on the first).
                    If isSFMethod = True Then
                        PnlRes.MSDpctBypassSF = dch1
                        PnlRes.MSDHtInSF = PnlRes.MSDHtInFinal
                        PnlRes.MSDBackupMSF = MSDBackup
                        PnlRes.MSDHeadLossMSF = MSDHeadLossSquare
                        PnlRes.MSDFrothDensSF = AvgFrothDens
                        PnlRes.isMSDHtSFOK = PnlRes.isMSDHtOKFinal
                        PnlRes.MSDBtmDensSF = BtmFrothDens
                    Else
                        PnlRes.MSDpctBypassTR123 = dch1
                        PnlRes.MSDHtInTR123 = PnlRes.MSDHtInFinal
                        PnlRes.MSDBackupMTR123 = MSDBackup
                        PnlRes.MSDHeadLossMTR123 = MSDHeadLossSquare
                        PnlRes.MSDFrothDensTR123 = AvgFrothDens
                        PnlRes.isMSDHtTR123OK = PnlRes.isMSDHtOKFinal
                        PnlRes.MSDBtmDensTR123 = BtmFrothDens
                    End If
                    PnlRes.MSDpctBypassW = dch1
                    ' Anchor type panels without a fixed straight length take the MSD height as
                    ' their straight length.
                    If ((Pnl.isDcmOutStraightLgtF = False) And (Pnl.intSFType = 4)) Then
                        PnlRes.DcmOutStraightLgtIn = PnlRes.MSDHtInFinal
                    Else
                        PnlRes.DcmOutStraightLgtIn = Pnl.DcmOutStraightLgtIn
                    End If
                    ' Liquid left after the MSD bypass: 20 percent bypass leaves 80 percent of
                    ' LiqRateM3S, and this is the liquid used for weep and downcomer head below.
                    MSDVel = LiqRateM3S * (1 - (PnlRes.MSDpctBypassW * 0.01))

                    ' Sloped height below the straight part, taken from the upper panel's
                    ' corrected spacing.
                    If isBelowSpacing = True Then
                        SpacgIn = PnlUp.CorrectedSpacingBelowIn - ClrnceIn - PnlRes.DcmOutStraightLgtIn
                    Else
                        SpacgIn = PnlUp.CorrectedSpacingAboveIn - ClrnceIn - PnlRes.DcmOutStraightLgtIn
                    End If

                    ' Bottom slope angle in degrees, from the sloped height over the kickback in
                    ' inches; a panel without kickback gets a vertical wall of 90 degrees. The
                    ' angle is also copied back to the panel.
                    If (isBelowSpacing = True) Then
                        If (Pnl.DcmOutKickbackFt > 0#) Then
                            PnlRes.BtmSlopeAngleFinal = Math.Atan(SpacgIn / Pnl.DcmOutKickbackFt / 12) * 180 / m_UConv.Pi
                        Else
                            PnlRes.BtmSlopeAngleFinal = 90
                        End If
                        Pnl.BtmSlopeAngle = PnlRes.BtmSlopeAngleFinal
                    End If

                    ' Start-up spout area estimate. With no MSD height, a crest-type head (0.4
                    ' times the two-thirds power of the weir load, then 0.4 times head plus weir
                    ' height) sets the area, which is zero for low weirs; otherwise the area
                    ' follows the MSD bottom open area. The count rounds up only from a fraction
                    ' of 0.75: a ratio of 2.8 gives Fix(3.05) = 3, while 2.7 gives Fix(2.95) = 2.
                    If (.isSFrType3or4Trays = True) Or (.isSFrWithMFTraysOr3T = True) _
                            Or (.intSFType = 1) Then
                        If PnlRes.MSDHtInFinal < 0.0001 Then
                            dch1 = 0.4 * ((.LiqRateGPM * PnlRes.rtLiqFlow * 0.925 / Pnl.WeirLgtOutletIn) ^ (2 / 3))
                            dch1 = 0.4 * (dch1 + Pnl.WeirHtIn)
                            If (dch1 < 0.0001) Or (Pnl.WeirHtIn < 0.7480314960629921) Then
                                SpoutArea = 0
                            Else
                                LiqRateGPMEff = .LiqRateGPM * PnlRes.rtLiqFlow * (1 - PnlRes.MSDpctBypassW * 0.01)
                                SpoutArea = 0.075 * LiqRateGPMEff / (5.1 * Math.Sqrt(dch1))
                            End If
                        Else
                            SpoutArea = 0.003 * Pnl.MSDpctBtmOpen * Pnl.MSDLgtM * Pnl.MSDBtmWdtM
                            SpoutArea = 144 * SpoutArea / m_UConv.M2toFt2CFac
                        End If
                        PnlRes.intStartUpSpouts = CShort(Fix(0.25 + SpoutArea / 0.559551))
                    End If

                    ' SlopeHt plus the straight length gives the downcomer height used for
                    ' averaging and for the SF aerated flood limit.
                    SlopeHt = m_UConv.MtoInCFac * SpacgIn

                    DcmTotHt = PnlRes.DcmOutStraightLgtM + SlopeHt

                    ' SF averages area and hydraulic diameter over height: the straight part at
                    ' top values, the sloped part at the mean of top and bottom. Example: straight
                    ' 0.3, slope 0.2, AreaDC 1 and Flow 0.6 give 1 * 0.6 + 0.8 * 0.4 = 0.92.
                    If isSFMethod = True Then
                        DcmAvgArea = AreaDC * _
                                     PnlRes.DcmOutStraightLgtM / DcmTotHt _
                                     + 1 / 2 * (AreaDC + Flow) * _
                                     SlopeHt / DcmTotHt
                        DcmAvgHydDia = HydDiaTop * _
                                     PnlRes.DcmOutStraightLgtM / DcmTotHt _
                                     + 1 / 2 * (HydDiaTop + HydDiaBtm) * _
                                     SlopeHt / DcmTotHt
                    Else
                        ' TR123 uses the geometric mean of top and bottom areas and divides it by
                        ' the mean of the top and bottom perimeters. iMode 0 is later passed to
                        ' CalcPnlWeirSpacAN to request the full backup calculation.
                        iMode = 0
                        DcmAvgArea = (AreaDC * Pnl.DcmOutBtmNetAreaSqFt _
                            * PnlRes.rtDcmLiqFlow * m_UConv.M2toFt2CFac) ^ 0.5
                        If .isKittelTray = True Then
                            If (Pnl.intType = 1) Then
                                ColCoeffX = m_UConv.Pi * (Pnl.DcmOutTopWdtFt * m_UConv.MtoFtCFac)
                                PWetD2 = m_UConv.Pi * (Pnl.DcmOutBtmWdtFt * m_UConv.MtoFtCFac)
                            Else
                                ColCoeffX = m_UConv.Pi * .TwrDiaM + m_UConv.Pi * (.TwrDiaM - Pnl.DcmOutTopWdtFt * m_UConv.MtoFtCFac)
                                PWetD2 = m_UConv.Pi * .TwrDiaM + m_UConv.Pi * (.TwrDiaM - Pnl.DcmOutBtmWdtFt * m_UConv.MtoFtCFac)
                            End If
                        Else
                            ' Chord plus arc length at the outlet. The bottom uses the upper
                            ' panel's inlet effective chord for type 1 panels on type 3 or 4
                            ' trays, and otherwise its inlet weir length with arc.
                            ColCoeffX = Math.Asin(Pnl.ChordLgtOutletM / .TwrDiaM) * .TwrDiaM _
                                + Pnl.ChordLgtOutletM
                            If ((.isSFrType3or4Trays = True) And (Pnl.intType = 1)) Then
                                PWetD2 = Math.Asin(Pnl.ChordLgtOutletM / .TwrDiaM) * .TwrDiaM _
                                                 + PnlUp.DcmInBtmEfChordLgtFt
                            Else
                                PWetD2 = Math.Asin(PnlUp.WeirLgtInletM / .TwrDiaM) * .TwrDiaM _
                                                + PnlUp.WeirLgtInletM
                            End If
                        End If
                        ColChord = (ColCoeffX + PWetD2) / 2
                        DcmAvgHydDia = DcmAvgArea / ColChord
                    End If

                    ' Reruns with the bypassed liquid to get weep (VolSpouts), heads and FrApp for
                    ' this panel.
                    CalcMSDAerated(Tray, Pnl, Ferff, MSDVel, HExitM, AreaUDM2, WavgJetbl, VolSpouts, _
                                   Hal, DcmOutHt, FrApp, isPDropOK, isSFMethod)
                    ' Weep as a percent of the liquid used; 100 / WavgJetbl gives the load
                    ' percentage at the weep point.
                    PnlRes.pctWeepW = VolSpouts / MSDVel * 100.0#
                    PnlRes.pctLoadsAtWeepPointW = 100 / WavgJetbl

                    If isSFMethod = True Then
                        PnlRes.pctWeepSF = PnlRes.pctWeepW
                        PnlRes.pctLoadsAtWeepPointSF = PnlRes.pctLoadsAtWeepPointW
                        ' Hal is the total head and DcmOutHt its wet part, so the dry drop is
                        ' their difference; both are divided by MtoInCFac.
                        PnlRes.PDropWetInSF = DcmOutHt / m_UConv.MtoInCFac
                        PnlRes.PDropDryInSF = Hal / m_UConv.MtoInCFac - PnlRes.PDropWetInSF
                        PnlRes.isPDropSFOK = isPDropOK
                    Else
                        PnlRes.pctWeepTR123 = PnlRes.pctWeepW
                        PnlRes.pctLoadsAtWeepPointTR123 = PnlRes.pctLoadsAtWeepPointW
                        PnlRes.PDropWetInTR123 = DcmOutHt / m_UConv.MtoInCFac
                        PnlRes.PDropDryInTR123 = Hal / m_UConv.MtoInCFac - PnlRes.PDropWetInTR123
                        PnlRes.isPDropTR123OK = isPDropOK
                    End If

                    ' Mode 1 downcomer backup for the liquid less weep, with the averaged area and
                    ' hydraulic diameter. The results go to the upper panel's record, since its
                    ' downcomer feeds this panel.
                    CalcMSDHead(Tray, 1, FrApp, MSDVel - VolSpouts, DcmAvgArea, Ferff, AreaDC, JetDensFac, Flow, _
                                Hal, DcmOutHt, DcmAvgHydDia, Pnl.RadiusM, AreaDcm, CffJetDensM3, isChoked, _
                                BtmFrothDens, AvgFrothDens, DcmEscVeloc, MSDBackup, FrothHt, MSDHeadLossSquare, _
                                ReturnFlags, isSFMethod, False)

                    If isSFMethod = True Then
                        PnlResUp.TotalFrothHtInSF = FrothHt / m_UConv.MtoInCFac
                        PnlResUp.isSFResultOK = ReturnFlags
                        PnlResUp.AvgFrothDensSF = AvgFrothDens
                        PnlResUp.BtmFrothDensSF = BtmFrothDens
                        ' The SF backup adds the inlet clearance. TR123 also subtracts the cap
                        ' height, except for Kittel trays and valve type 11, which store the
                        ' backup on this panel's own result instead.
                        PnlResUp.BackupInSF = MSDBackup / m_UConv.MtoInCFac + ClrnceIn
                        PnlResUp.HeadLossInSF = MSDHeadLossSquare / m_UConv.MtoInCFac
                        PnlResUp.DcmEscVelocMSSF = DcmEscVeloc
                    Else
                        PnlResUp.TotalFrothHtInTR123 = FrothHt / m_UConv.MtoInCFac
                        PnlResUp.AvgFrothDensTR123 = AvgFrothDens
                        PnlResUp.BtmFrothDensTR123 = BtmFrothDens
                        PnlResUp.HeadLossInTR123 = MSDHeadLossSquare / m_UConv.MtoInCFac
                        PnlResUp.DcmEscVelocMSTR123 = DcmEscVeloc
                        If (Tray.isKittelTray = True) Or (Tray.intValveTypeNum = 11) Then
                            PnlRes.BackupInTR123 = MSDBackup / m_UConv.MtoInCFac
                            PnlRes.isTR123ResultOK = ReturnFlags
                        Else
                            PnlResUp.BackupInTR123 = MSDBackup / m_UConv.MtoInCFac + ClrnceIn - Tray.CapHtIn
                            PnlResUp.isTR123ResultOK = ReturnFlags
                        End If
                        PnlResUp.ClearLiqHtInTR123 = DcmOutHt / m_UConv.MtoInCFac
                    End If

                    ' SF types 5 and 7 report weep against the full panel liquid instead of the
                    ' bypassed liquid.
                    If (Pnl.intSFType = 5) Or (Pnl.intSFType = 7) Then PnlRes.pctWeepW = VolSpouts / LiqRateM3S * 100

                    ' The liquid-to-vapour ratio stays fixed while the flood searches scale the
                    ' vapour rate, so both loads rise together.
                    LiqVapRatio = MSDVel / VapRateM3S

                    If .isSFrType3or4Trays = True Then
                        PnlResUp.LiqDcmVelocityMS = (MSDVel - VolSpouts) / DcmAvgArea
                    End If

                    ' Saved from the TR123 pass for the weep point search, which scales both by a
                    ' single factor.
                    If isSFMethod = False Then
                        FerffTR123 = Ferff
                        LiqRateTR123 = LiqRateM3S
                    End If

                    'Downcomer choke flood
                    dch1 = VapRateM3S
                    ' Searches the vapour rate dch1 at which mode 0 returns a zero flood margin,
                    ' the larger of VelTot1 and VelTot2 minus JetDensFac, starting from the
                    ' current rate within 0.0001 to 1000.
                    iCnt = 1
                    dStep = 0.001
                    dTol = 0.0001
                    dMin = 0.0001
                    dMax = 1000
                    iCntW = 0
                    bOptOK1 = True
                    For iCnt4 = 0 To 50
                        MSDVel = LiqVapRatio * dch1
                        Ferff = dch1 / AreaUDM2
                        CalcMSDAerated(Tray, Pnl, Ferff, MSDVel, HExitM, AreaUDM2, WavgJetbl, VolSpouts, _
                                       Hal, DcmOutHt, FrApp, isOK, isSFMethod)

                        CalcMSDHead(Tray, 0, FrApp, MSDVel - VolSpouts, DcmAvgArea, Ferff, AreaDC, JetDensFac, Flow, _
                                    Hal, DcmOutHt, DcmAvgHydDia, Pnl.RadiusM, AreaDcm, CffJetDensM3, isChoked, _
                                    BtmFrothDens, AvgFrothDens, DcmEscVeloc, MSDBackup, FrothHt, MSDHeadLossSquare, _
                                    ReturnFlags, isSFMethod, False)
                        ' A negative profile increment (ReturnFlags False) aborts the search and
                        ' marks the flood result not OK.
                        If ReturnFlags = False Then
                            bOptOK1 = False
                            Exit For
                        End If
                        If iCntW > 20 Then
                            Exit For
                        End If

                        dCWx = MSDHeadLossSquare

                        dch1Last = dch1
                        If _trayFunctions.Iterate(dch1, dCWx, dStep, dTol, dMin, dMax, iCnt, dYa, dYb) > 0 Then Exit For

                        If (iCnt4 = 0) Or (dCWx * dCWx < BestErr) Then
                            pctMsdI = dch1Last
                            BestErr = dCWx * dCWx
                            iCntW = 0
                        Else
                            iCntW = iCntW + 1
                        End If
                        ' The best rate is restored after 47 trials or ten without improvement; a
                        ' squared margin above 0.05 marks the result unconverged.
                        If (iCnt4 > 47) Or (iCntW > 10) Then
                            dch1 = pctMsdI

                            If (BestErr > 0.05) Then bOptOK1 = False
                            iCntW = 100
                        End If
                    Next
                    ' Percent of choke flood divides the actual rate by the flood rate and by
                    ' SystemFactor: 2 m3/s actual, 2.5 m3/s at flood and a factor of 1 give 80
                    ' percent.
                    If isSFMethod = True Then
                        PnlResUp.isSFDcmFloodOK = bOptOK1
                        If (bOptOK1 = True) And (dch1 > 0) Then PnlResUp.pctDcmChokeFloodSF = 100 * VapRateM3S / dch1 / .SystemFactor
                    Else
                        PnlResUp.isTR123DcmFloodOK = bOptOK1
                        If (bOptOK1 = True) And (dch1 > 0) Then PnlResUp.pctDcmChokeFloodTR123 = 100 * VapRateM3S / dch1 / Tray.SystemFactor
                    End If

                    'Downcomer aerated flood
                    If isSFMethod = True Then
                        ' Allowed froth height: weir height plus downcomer height for SF, and weir
                        ' height plus the upper panel's corrected spacing otherwise.
                        LiqHtAllows = Pnl.WeirHtM + DcmTotHt
                    ElseIf isBelowSpacing = True Then
                        LiqHtAllows = Pnl.WeirHtM + PnlUp.CorrectedSpacingBelowIn * m_UConv.MtoInCFac
                    Else
                        LiqHtAllows = Pnl.WeirHtM + PnlUp.CorrectedSpacingAboveIn * m_UConv.MtoInCFac
                    End If

                    ' The aerated flood search starts from the choke flood rate in dch1. If the
                    ' froth from the last head call already exceeds the allowance, it searches
                    ' downward (0.9 times, range 0.001 to 10 times); otherwise it searches upward
                    ' (1.1 times, range 1 to 1000 times). The tolerance is 0.1 percent of the
                    ' allowance.
                    iCnt = 1
                    dStep = 0.01
                    dTol = 0.001 * LiqHtAllows
                    iCntW = 0
                    If LiqHtAllows < FrothHt Then
                        dMin = 0.001
                        dMax = dch1 * 10
                        dch1 = dch1 * 0.9
                    Else
                        dMin = dch1
                        dMax = 1000 * dch1
                        dch1 = dch1 * 1.1
                    End If
                    bOptOK1 = True
                    For iCnt4 = 0 To 80
                        MSDVel = LiqVapRatio * dch1
                        Ferff = dch1 / AreaUDM2
                        CalcMSDAerated(Tray, Pnl, Ferff, MSDVel, HExitM, AreaUDM2, WavgJetbl, VolSpouts, _
                                       Hal, DcmOutHt, FrApp, isOK, isSFMethod)

                        CalcMSDHead(Tray, 1, FrApp, MSDVel - VolSpouts, DcmAvgArea, Ferff, AreaDC, JetDensFac, Flow, _
                                    Hal, DcmOutHt, DcmAvgHydDia, Pnl.RadiusM, AreaDcm, CffJetDensM3, isChoked, _
                                    BtmFrothDens, AvgFrothDens, DcmEscVeloc, MSDBackup, FrothHt, MSDHeadLossSquare, _
                                    ReturnFlags, isSFMethod, False)
                        If iCntW > 99 Then
                            Exit For
                        End If
                        If ReturnFlags = False Then
                            bOptOK1 = False
                            Exit For
                        End If
                        ' The residual is zero when the froth height equals the allowed height.
                        dCWx = 1 - (FrothHt / LiqHtAllows)

                        dch1Last = dch1
                        If _trayFunctions.Iterate(dch1, dCWx, dStep, dTol, dMin, dMax, iCnt, dYa, dYb) > 0 Then Exit For

                        If (iCnt4 = 0) Or (dCWx * dCWx < BestErr) Then
                            pctMsdI = dch1Last
                            BestErr = dCWx * dCWx
                            iCntW = 0
                        Else
                            iCntW = iCntW + 1
                        End If
                        ' The best trial is restored after 77 trials or ten without improvement; a
                        ' squared error above 0.5 marks it not OK.
                        If (iCnt4 > 77) Or (iCntW > 10) Then
                            dch1 = pctMsdI

                            If (BestErr > 0.5) Then bOptOK1 = False
                            iCntW = 100
                        End If
                    Next
                    ' The percentage is recorded only for the below-spacing evaluation.
                    If isSFMethod = True Then
                        PnlResUp.isDcmAerFloodSFOK = bOptOK1
                        If (bOptOK1 = True) And (isBelowSpacing = True) Then PnlResUp.pctDcmAerFloodSF = 100 * VapRateM3S / dch1
                    Else
                        PnlResUp.isDcmAerFloodTR123OK = bOptOK1
                        If (bOptOK1 = True) And (isBelowSpacing = True) Then
                            PnlResUp.pctDcmAerFloodTR123 = 100 * VapRateM3S / dch1
                        End If

                        'New weep calculation is for TR123 only
                        If (Tray.isNewSieveModel = True) And (Tray.intValveTypeNum = 11) Then
                            ' Weep point search for TR123 with the new sieve model and valve type
                            ' 11. One factor dch1 scales both vapour and liquid loads, and three
                            ' targets (0.01, 25 and 99.99 percent weep) give the weep point, 25
                            ' percent leak and dump loads. dch1, dMin and dMax carry over between
                            ' targets, so each search starts where the previous one ended.
                            iCnt = 1
                            dStep = 0.01
                            dTol = 0.01
                            dch1 = 0.5
                            dMin = 0.0001
                            dMax = 10000
                            For i3 = 1 To 3
                                Select Case i3
                                    Case 1
                                        pctWeepTarget = 0.01
                                    Case 2
                                        pctWeepTarget = 25
                                    Case 3
                                        pctWeepTarget = 99.99
                                End Select
                                For iCnt4 = 0 To 150
                                    ' Scaled loads for this trial; a factor of 0.5 halves both and
                                    ' keeps their ratio.
                                    Ferff = FerffTR123 * dch1
                                    LiqRateM3S = dch1 * LiqRateTR123

                                    CalcPnlWeirSpacAN(Tray, Pnl, PnlUp, PnlRes, PnlResUp, isOK, FrApp, DcmOutHt, Hal, _
                                                      WavgJetbl, VolSpouts, MSDBackup, AvgFrothDens, FrothHt, BtmFrothDens, _
                                                      iMode, isChoked, AreaUDM2, LiqRateM3S, CffJetDensM3, ColChord, _
                                                      JetDensFac, Ferff, MSDHeadLossSquare, False, False)

                                    ' With no weep, the factor is capped as dMax and cut by 0.7; a
                                    ' failed solution raises dMin and the factor by 1.5. Resetting
                                    ' iCnt restarts Iterate after each jump, and more than 100
                                    ' trials ends the search.
                                    If (VolSpouts < 0.0000001) Then
                                        dMax = dch1
                                        If iCnt4 > 100 Then Exit For
                                        dch1 = 0.7 * dch1
                                        iCnt = 1
                                    ElseIf (isOK = False) Then
                                        dMin = dch1
                                        If (iCnt4 > 100) Then Exit For
                                        dch1 = 1.5 * dch1
                                        iCnt = 1
                                    Else
                                        ' The residual is zero when weep percent equals the
                                        ' target; for example, 20 percent against 25 gives 0.2.
                                        pctWeepCalc = VolSpouts / LiqRateM3S * 100
                                        dCWx = 1 - (pctWeepCalc / pctWeepTarget)
                                        If _trayFunctions.Iterate(dch1, dCWx, dStep, dTol, dMin, dMax, iCnt, dYa, dYb) > 0 Then Exit For
                                    End If
                                Next

                                ' Factors are stored as percentages of the design loads; reaching
                                ' dump at or above the design loads sets weep to 100 percent.
                                Select Case i3
                                    Case 1
                                        PnlRes.pctLoadsAtWeepPointW = 100 * dch1
                                    Case 2
                                        PnlRes.pctLeak25TR123 = 100 * dch1  'UnBlocked
                                    Case 3
                                        PnlRes.pctDumpTR123 = 100 * dch1   'Blocked
                                        If (dch1 >= 1) Then
                                            PnlRes.pctWeepW = 100
                                        End If
                                End Select
                            Next
                        End If
                    End If
                Next
                ' The final bypass follows the tray-level isSFMethod property of the With target,
                ' not the loop variable of the same name.
                If (.isSFMethod = True) Then
                    PnlRes.MSDpctBypassW = PnlRes.MSDpctBypassSF
                Else
                    PnlRes.MSDpctBypassW = PnlRes.MSDpctBypassTR123
                End If
            End With
        End Sub

        ''' <summary>
        ''' Solves downcomer backup and froth height for given top, bottom, average and exit areas.
        ''' inum 0 returns only the flood margin in HeadLoss, 1 runs the full backup with a choke
        ''' test, and 2 skips the choke test and the simple backup. ReturnFlags turns False when a
        ''' profile step has a negative increment. FrDensBase is the profile density at point 0, and
        ''' FloodLimit is compared with the total velocities.
        ''' </summary>
        Private Sub CalcMSDHead(ByVal tt As wTray, ByVal inum As Short, ByVal FrDensBase As Double, _
                                ByVal LiqRateM3S As Double, ByVal AreaAvg As Double, ByVal Ferff As Double, _
                                ByVal AreaTop As Double, ByVal FloodLimit As Double, ByVal AreaBtm As Double, _
                                ByVal TrayHead As Double, ByVal ClearLiqHt As Double, ByVal HydDia As Double, _
                                ByVal Radius As Double, ByVal AreaExit As Double, ByVal CffJetDensM3 As Double, _
                                ByRef isChoked As Boolean, ByRef BtmFrothDens As Double, ByRef AvgFrothDens As Double, _
                                ByRef EscVeloc As Double, ByRef Backup As Double, ByRef FrothHt As Double, _
                                ByRef HeadLoss As Double, ByRef ReturnFlags As Boolean, _
                                Optional ByVal isSFMethod As Boolean = False, Optional ByVal isMSD As Boolean = False)
            Dim dYa, dYb, HeadDry As Double
            Dim AreaMean, ShapeFac, StepHt, MixDens, PtHt, Frac, dStep, dTol, DensPrev, DensPt As Double
            Dim DensArr(101) As Double
            Dim DensErr, HtSum, HtExtra As Double
            Dim LiqHtArr(101) As Double
            ReturnFlags = True
            Dim ProfileHt, DensAtHt, Incr As Double
            Dim iter, iPt, iIdx, iCnt As Short
            Dim LiqVisc, Reynolds, HoldupRatio, HoldupTerm, LiqLoad, VelGas1, VelGas2, EscVel As Double
            Dim VelTot1, VelTot2, VelTot2Sq, DensGuess, dMax, dMin, RelHt, HeadExp, HeadFric As Double

            With tt
                isChoked = False
                LiqVisc = .LiqVisc
                ' Liquid superficial velocity over the average area, combined with gas terms from
                ' Ferff and VapDensFact. The SF and TR123 pairs differ in constants and exponents,
                ' and TR123 scales VelGas1 by a 0.4 power of the area ratio instead of linearly.
                LiqLoad = LiqRateM3S / AreaAvg
                AreaMean = 0.5 * (AreaTop + AreaBtm)
                If isSFMethod = True Then
                    If LiqVisc > 3.5 Then LiqVisc = 3.5
                    VelGas1 = 1.5 * Ferff ^ 0.55 * .VapDensFact ^ 0.265
                    VelGas2 = 0.65 * Ferff ^ 0.45 * .VapDensFact ^ 0.25
                    VelTot1 = (LiqLoad + VelGas1) * AreaMean / AreaTop
                Else
                    If LiqVisc > 1 Then LiqVisc = 1
                    VelGas1 = 1.51 * Ferff ^ 0.58 * .VapDensFact ^ 0.26
                    VelGas2 = 0.8 * Ferff ^ 0.54 * .VapDensFact ^ 0.22
                    If isMSD = True Then
                        VelTot1 = LiqLoad * AreaMean / AreaTop + VelGas1 * (AreaMean / AreaTop) ^ 0.4
                    Else
                        VelTot1 = LiqLoad * AreaAvg / AreaTop + VelGas1 * (AreaAvg / AreaTop) ^ 0.4
                    End If
                End If
                VelTot2 = LiqLoad + VelGas2
                VelTot2Sq = VelTot2 * VelTot2
                ' HoldupTerm reaches 1 at the JetDensFac velocity. HoldupRatio is floored at 1e-6
                ' so the later negative powers stay finite.
                HoldupTerm = CffJetDensM3 * VelTot2 ^ 1.8
                HoldupRatio = 1 / .VapDensFact * (1 - HoldupTerm)
                If HoldupRatio < 0.000001 Then HoldupRatio = 0.000001

                ' Modes 0 and 1 treat the downcomer as choked when either velocity reaches the
                ' limit or the holdup term passes 0.99; choked froth keeps the base density
                ' throughout.
                If (inum < 2) And ((VelTot1 >= FloodLimit) Or (VelTot2 >= FloodLimit) Or (HoldupTerm > 0.99)) Then
                    isChoked = True
                    BtmFrothDens = FrDensBase
                    AvgFrothDens = FrDensBase
                Else
                    BtmFrothDens = 1
                End If

                ' Escape velocity through the bottom (for SF, or for TR123 when the bottom is the
                ' smaller opening), otherwise through the exit area; zero areas give 100000.
                If (isSFMethod = True) Or (AreaBtm < AreaExit) Then
                    If AreaBtm > 0 Then
                        EscVeloc = LiqRateM3S / AreaBtm / BtmFrothDens
                    Else
                        EscVeloc = 100000
                    End If
                ElseIf AreaExit > 0 Then
                    EscVeloc = LiqRateM3S / AreaExit / BtmFrothDens
                Else
                    EscVeloc = 100000
                End If

                If inum < 2 Then
                    ' The simple backup is the tray head plus the escape velocity head v^2 / (2
                    ' GSI).
                    Backup = TrayHead + EscVeloc * EscVeloc / (2 * _trayFunctions.GSI)
                    ' Mode 0 and choked cases take the froth height as backup over base density,
                    ' so the average density equals the base density. Mode 0 then returns only the
                    ' flood margin, and a choked SF case stops here.
                    If (isChoked = True) Or (inum = 0) Then
                        FrothHt = Backup / FrDensBase
                        AvgFrothDens = Backup / FrothHt
                        If inum = 0 Then
                            HeadLoss = VelTot1
                            If HeadLoss < VelTot2 Then HeadLoss = VelTot2
                            HeadLoss = HeadLoss - FloodLimit
                            Exit Sub
                        End If
                        If isSFMethod = True Then Exit Sub
                    End If
                End If

                ' Profile height and shape factor come from a Reynolds number on the hydraulic
                ' diameter. TR123 also rebuilds the backup from expansion, exit loss and friction
                ' heads, scaled by LiqDensFact.
                If isSFMethod = True Then
                    Reynolds = VelTot2 * .LiqDensKgM3 * HydDia / (0.001 * LiqVisc)
                    ShapeFac = 1.153 - Math.Tanh((1 / .VapDensFact - 82.5) / 45)
                    ProfileHt = 0.15 * Reynolds ^ 0.23 * VelTot2Sq * (1 + 1 / HoldupRatio ^ 0.23)
                Else
                    EscVel = EscVeloc
                    MixDens = BtmFrothDens * .LiqDensKgM3 + (1 - BtmFrothDens) * .VapDensKgM3
                    HeadDry = TrayHead
                    HeadExp = (1.6 - Math.Exp(-0.007 / FrDensBase ^ 4)) * (AreaBtm / AreaTop) ^ 0.5 * ClearLiqHt
                    HeadLoss = Math.Exp(-24 * Radius) / 2 / _trayFunctions.GSI * (EscVel / 0.6) ^ 2 * MixDens / .LiqDensKgM3
                    HeadFric = 0.1 / _trayFunctions.GSI * LiqLoad ^ 2 * (HeadDry + HeadExp + HeadLoss) / HydDia
                    Backup = HeadExp + (HeadDry + HeadLoss + HeadFric) * .LiqDensFact
                    VelTot2Sq = VelTot2 * VelTot2
                    Reynolds = VelTot2 * .LiqDensKgM3 * HydDia / (0.001 * LiqVisc)
                    ShapeFac = 1.11 * Math.Exp(1.62 * LiqVisc) - Math.Tanh((1 / .VapDensFact - 72) / 23)
                    ProfileHt = 0.16 * Reynolds ^ 0.2 * VelTot2Sq * (1 + 1 / HoldupRatio ^ 0.24)
                End If

                'Froth density profile along the height
                StepHt = 0.01 * ProfileHt
                ' Integrates the density profile in 100 equal steps by the trapezoid rule:
                ' LiqHtArr(i) is the liquid-equivalent height up to point i, and DensArr(i) is the
                ' density there. At point 0 the cubic gives FrDensBase; at point 100, RelHt is 0
                ' and the density is 1.
                HtSum = 0
                HtExtra = 0
                DensPrev = FrDensBase
                DensAtHt = 0
                For iPt = 1 To 100
                    PtHt = iPt
                    RelHt = 1 - PtHt * StepHt / ProfileHt
                    DensPt = FrDensBase + (1 - FrDensBase) * (1 - (1 + ShapeFac) * RelHt * RelHt + ShapeFac * RelHt * RelHt * RelHt)
                    Incr = StepHt * (DensPrev + DensPt) / 2
                    ' A negative increment flags the result as not OK; the sum still continues.
                    If Incr < 0 Then ReturnFlags = False
                    HtSum += StepHt * (DensPrev + DensPt) / 2
                    LiqHtArr(iPt) = HtSum
                    DensPrev = DensPt
                    DensArr(iPt) = DensPt
                Next

                ' Fixed point on bottom froth density. Each guess sets escape velocity and backup,
                ' the backup is located on LiqHtArr, and the density found there becomes the next
                ' guess. The first pass substitutes directly; later passes use Iterate on guess
                ' minus found density within 0.0001 to 1. iIdx keeps the last located point, so
                ' each search starts near the previous one.
                iter = 1
                dStep = 0.01
                dTol = 0.001
                DensGuess = BtmFrothDens
                ' The start is capped at 0.9 even when BtmFrothDens was set to 1.
                If DensGuess > 0.9 Then DensGuess = 0.9
                dMin = 0.0001
                dMax = 1
                iIdx = 50
                For iCnt = 0 To 50
                    If AreaBtm > 0 Then
                        EscVeloc = LiqRateM3S / AreaBtm / DensGuess
                    Else
                        EscVeloc = 100000
                    End If
                    If AreaExit > 0 Then
                        EscVel = LiqRateM3S / (AreaExit * DensGuess)
                    Else
                        EscVel = 100000
                    End If
                    ' The larger of the bottom and exit escape velocities is kept for TR123.
                    If EscVel < EscVeloc Then EscVel = EscVeloc

                    ' SF modes 0 and 1 reuse the simple backup; mode 2 uses an orifice loss with
                    ' coefficient 0.65 and removes the clear liquid height from the tray head.
                    If isSFMethod = True Then
                        If inum < 2 Then
                            Backup = TrayHead + EscVeloc * EscVeloc / (2 * _trayFunctions.GSI)
                        Else
                            HeadLoss = (EscVeloc / 0.65) ^ 2 / (2 * _trayFunctions.GSI)
                            Backup = TrayHead - ClearLiqHt + HeadLoss
                        End If
                    Else
                        EscVeloc = EscVel
                        MixDens = DensGuess * .LiqDensKgM3 + (1 - DensGuess) * .VapDensKgM3
                        HeadExp = (1.6 - Math.Exp(-0.007 / FrDensBase ^ 4)) * (AreaBtm / AreaTop) ^ 0.5 * ClearLiqHt
                        HeadLoss = Math.Exp(-24 * Radius) / 2 / _trayFunctions.GSI * (EscVel / 0.6) ^ 2 * MixDens / .LiqDensKgM3
                        HeadFric = 0.1 / _trayFunctions.GSI * LiqLoad ^ 2 * (HeadDry + HeadExp + HeadLoss) / HydDia
                        Backup = HeadExp + (HeadDry + HeadLoss + HeadFric) * .LiqDensFact
                    End If

                    ' A backup above the stored height at iIdx searches upward for the first point
                    ' reaching it and steps back one. A match at point 100, or no match, leaves
                    ' iPt above 99, so the froth continues past the profile at density 1 by the
                    ' excess height.
                    If LiqHtArr(iIdx) < Backup Then
                        For iPt = iIdx To 100
                            If LiqHtArr(iPt) >= Backup Then
                                PtHt = iPt - 1
                                iIdx = iPt - 1
                                Exit For
                            End If
                        Next
                        If iPt > 99 Then
                            HtExtra = Backup - LiqHtArr(100)
                            FrothHt = ProfileHt + HtExtra
                            DensAtHt = 1
                            iIdx = 99
                        End If
                    Else
                        ' Otherwise the search runs downward for the highest point still below the
                        ' backup.
                        For iPt = iIdx To 1 Step -1
                            If LiqHtArr(iPt) < Backup Then
                                PtHt = iPt
                                iIdx = iPt
                                Exit For
                            End If
                        Next
                    End If

                    ' Linear interpolation between points iIdx and iIdx + 1. Example: stored
                    ' heights 0.10 and 0.12 at points 40 and 41 with backup 0.105 give Frac 0.25,
                    ' a froth height of 40.25 steps, and a density a quarter of the way from point
                    ' 40 to point 41.
                    If iIdx < 99 Then
                        Frac = (Backup - LiqHtArr(iIdx)) / (LiqHtArr(iIdx + 1) - LiqHtArr(iIdx))
                        PtHt += Frac
                        FrothHt = PtHt * StepHt
                        DensAtHt = DensArr(iIdx) + Frac * (DensArr(iIdx + 1) - DensArr(iIdx))
                    End If

                    If iCnt = 0 Then
                        DensGuess = DensAtHt
                    Else
                        DensErr = DensGuess - DensAtHt
                        If _trayFunctions.Iterate(DensGuess, DensErr, dStep, dTol, dMin, dMax, iter, dYa, dYb) > 0 Then Exit For
                    End If
                Next

                ' Average froth density is backup over froth height; a zero height gives zero
                ' instead of dividing.
                BtmFrothDens = DensAtHt
                If FrothHt > 0 Then
                    AvgFrothDens = Backup / FrothHt
                Else
                    AvgFrothDens = 0
                End If
            End With
        End Sub

        ''' <summary>
        ''' Weep and downcomer backup for a perforated panel. It solves the weep point hole
        ''' velocity, then the weep rate as a fixed point between assumed weep and jet flow through
        ''' the holes, then froth head, dry head and, unless iMode is -1 or isHeadOnly is set, the
        ''' downcomer backup by the same profile search as CalcMSDHead. isOK turns False on a failed
        ''' weep solution or a froth density above 0.85.
        ''' </summary>
        Private Sub CalcPnlWeirSpacAN(ByRef tt As wTray, ByRef Pnl As Panel, ByRef PnlUp As Panel, _
                                      ByRef PnlRes As wPnlRes, ByRef PnlResUp As wPnlRes, ByRef isOK As Boolean, _
                                      ByRef FrDens As Double, ByRef ClearLiqHt As Double, ByRef TrayHead As Double, _
                                      ByRef WeepRatio As Double, ByRef WeepRate As Double, ByRef Backup As Double, _
                                      ByRef AvgFrothDens As Double, ByRef FrothHt As Double, ByRef BtmFrothDens As Double, _
                                      ByVal iMode As Short, ByRef isChoked As Boolean, ByVal AreaUD As Double, _
                                      ByRef LiqRate As Double, ByVal CffJetDensM3 As Double, ByVal ColChord As Double, _
                                      ByVal FloodLimit As Double, ByVal Ferff As Double, ByRef HeadLoss As Double, _
                                      Optional ByVal isHeadOnly As Boolean = False, Optional ByVal isMSD As Boolean = False)
            Dim WeepPrev, dYa, dYb, EscVel, WeepMax As Double
            Dim AreaMean, AreaBtm, AreaTop, HydDia, WeepFrac, ShapeFac, DischCoeff, WeepCalc, JetVel As Double
            Dim VelGuess, VelPrev, StepHt, MixDens, VapLiqDens, Slope, HoleThk, PtHt, Frac, ResHead, WeepTol As Double
            Dim DensRatio, dStep, dTol, DensPrev, DensPt As Double
            Dim DensArr(101) As Double
            Dim SlopeW, dErr, dErrPrev, FlowPathWdt, DensErr, HtSum, HtExtra As Double
            Dim LiqHtArr(101) As Double
            isChoked = False
            isOK = True
            Dim ProfileHt, DensAtHt, FrothHtEst, HeadDiff As Double
            Dim iter, iPt, iIdx, iCnt2 As Short
            Dim iCnt, iCntHead As Short
            Dim LiqVisc, FracOpen, DcmLiq, LiqFlow, WeirLoad, Reynolds, HoldupTerm, FsHole, DcmLiqVel As Double
            Dim VelGas1, VelGas2, HoleVel, WeepVel, FlowRatio, VelTot1, VelTot2, VelTot2Sq, Perimeter As Double
            ' AreaUDUp must be positive for the backup loop near the end to run.
            Dim WeirLgt As Double = Pnl.WeirLgtOutletM
            Dim AreaUDUp As Double = PnlResUp.AreaUDM2
            ' FlowPathWdt is the gross area divided by the flow path length, converted; FracOpen
            ' turns percent open into a fraction.
            FlowPathWdt = Pnl.GrossActiveAreaSqFt / Pnl.FlowPathLgtFt * m_UConv.MtoFtCFac
            FracOpen = Pnl.pctOpenArea * 0.01
            Dim DensGuess, dMax, dMin, TolVel, RelHt, HeadDry, HeadExp, HeadFric As Double

            With tt
                LiqVisc = .LiqVisc
                If LiqVisc > 1 Then LiqVisc = 1
                ' MSD geometry uses 4A/P. Otherwise the top and bottom areas are scaled by
                ' rtDcmLiqFlow, the mean area is the top area when the bottom is at least as large
                ' and the geometric mean when it is smaller, and the result is divided by
                ' ColChord.
                If isMSD = True Then
                    AreaTop = Pnl.MSDTopAreaM2
                    AreaBtm = Pnl.MSDExitAreaM2
                    AreaMean = 0.5 * (AreaTop + Pnl.MSDBtmAreaM2)
                    Perimeter = 2 * Pnl.MSDLgtM + Pnl.MSDTopWdtM + Pnl.MSDBtmWdtM
                    HydDia = 4 * AreaMean / Perimeter
                Else
                    AreaTop = m_UConv.M2toFt2CFac * Pnl.DcmOutTopNetAreaSqFt * PnlRes.rtDcmLiqFlow
                    AreaBtm = m_UConv.M2toFt2CFac * Pnl.DcmOutBtmNetAreaSqFt * PnlRes.rtDcmLiqFlow
                    If AreaTop <= AreaBtm Then
                        AreaMean = AreaTop
                    Else
                        AreaMean = (AreaTop * AreaBtm) ^ 0.5
                    End If
                    HydDia = AreaMean / ColChord
                End If
                ' DensRatio is liquid minus vapour density over vapour density; HoleThk is hole
                ' diameter over tray thickness.
                DensRatio = (.LiqDensKgM3 - .VapDensKgM3) / .VapDensKgM3
                VapLiqDens = .VapDensKgM3 / .LiqDensKgM3
                HoleThk = .HoleDiaIn / .TrayThkIn
                ' MSD mode uses the panel's share of the tray liquid; otherwise it uses the
                ' LiqRate passed in.
                If isMSD = True Then
                    LiqFlow = .LiqRateM3S * PnlRes.rtLiqFlow
                Else
                    LiqFlow = LiqRate
                End If
                WeirLoad = LiqFlow / WeirLgt
                HoleVel = Ferff / FracOpen * .VapDensKgM3 ^ 0.5

                'Weep point hole velocity
                VelGuess = HoleVel
                ' Secant search for the hole velocity at the weep point, where the WeepVel
                ' computed from the clear liquid head at the guess equals the guess. The first
                ' step moves to WeepVel less 5 percent of the gap; later steps are secant, and a
                ' negative guess falls back to a small move from the previous one. It stops within
                ' 1 percent of WeepVel or after 51 trials.
                VelPrev = VelGuess
                dErr = 0
                For iCnt = 0 To 50
                    FsHole = VelGuess * FracOpen / .VapDensKgM3 ^ 0.5
                    CalcFrothHead(DensRatio, FracOpen, Pnl.WeirHtM, FsHole, WeirLoad, FrDens, ClearLiqHt)
                    WeepVel = 20.2 * DensRatio ^ 0.094 * FracOpen ^ 0.44 * HoleThk ^ (-0.22) * (tt.LiqDensKgM3 * ClearLiqHt) ^ 0.144
                    dErrPrev = dErr
                    dErr = WeepVel - VelGuess
                    TolVel = 0.01 * WeepVel
                    If Math.Abs(dErr) <= TolVel Then Exit For
                    If iCnt > 0 Then
                        Slope = (dErr - dErrPrev) / (VelGuess - VelPrev)
                        VelPrev = VelGuess
                        VelGuess -= dErr / Slope
                        If VelGuess < 0 Then VelGuess = VelPrev + 0.05 * dErr
                    Else
                        VelGuess = WeepVel - 0.05 * dErr
                    End If
                Next
            End With

            ' WeepRatio at or above 1 means no weep, so bottom density and weep rate are zero.
            ' Below 1, the bottom froth density is 1 minus its square root; for example, a ratio
            ' of 0.25 gives 0.5.
            WeepRatio = HoleVel / WeepVel
            If WeepRatio < 1 Then
                If WeepRatio <= 0 Then WeepRatio = 0.000001
                BtmFrothDens = 1 - WeepRatio ^ 0.5
                If BtmFrothDens < 0 Then
                    BtmFrothDens = 0
                    WeepRate = 0
                Else
                    ' Weep is capped at 99 percent of the liquid and converges within 0.5 percent
                    ' of it.
                    WeepMax = 0.99 * LiqFlow
                    WeepTol = 0.005 * LiqFlow
                    ' Each pass of this outer loop restarts from the same initial guess: below a
                    ' ratio of 0.5 the fraction is 0.5 - 0.8 * ratio (0.25 gives 0.3), otherwise
                    ' 10 percent. Only the tolerance changes, growing 1.25 times after each 30
                    ' unconverged trials.
                    Do
                        iCnt = 0
                        dErr = 0
                        If WeepRatio < 0.5 Then
                            WeepFrac = -0.8 * WeepRatio + 0.5
                            WeepRate = WeepFrac * LiqFlow
                        Else
                            WeepRate = 0.1 * LiqFlow
                        End If
' Re-entry point for each new weep guess; iCnt carries across re-entries.
NextWeepGuess:
                        iCntHead = 0
                        ' Clear liquid and tray heads with the weir carrying the liquid less weep.
                        ' The froth height estimate must not fall below the tray head, since their
                        ' difference sits under a square root. If it does, the guess moves from
                        ' WeepPrev (zero before the first step) by half or one and a half times
                        ' the last step, depending on bottom froth density.
                        Do
                            WeirLoad = (LiqFlow - WeepRate) / WeirLgt
                            CalcFrothHead(DensRatio, FracOpen, Pnl.WeirHtM, Ferff, WeirLoad, FrDens, ClearLiqHt)
                            ResHead = CalcDryHead(VapLiqDens, HoleThk, FracOpen, Ferff)
                            TrayHead = ClearLiqHt + ResHead
                            FrothHtEst = ClearLiqHt / FrDens
                            HeadDiff = FrothHtEst - TrayHead
                            If Not (HeadDiff < 0) Then Exit Do
                            iCntHead = iCntHead + 1
                            ' After six tries, a bottom density above 0.2 fails the solution;
                            ' otherwise weep is taken as zero and the final heads are computed.
                            If iCntHead >= 6 Then
                                If BtmFrothDens > 0.2 Then GoTo WeepFailed
                                WeepRate = 0
                                GoTo CalcFinal
                            End If
                            If BtmFrothDens < 0.4 Then
                                WeepRate = WeepPrev + 0.5 * (WeepRate - WeepPrev)
                            Else
                                WeepRate = WeepPrev + 1.5 * (WeepRate - WeepPrev)
                            End If
                            If WeepRate >= WeepMax Then WeepRate = WeepMax
                        Loop
                        ' Jet velocity from the head difference, with a discharge coefficient that
                        ' falls with liquid flow ratio and hole thickness. Flow through the
                        ' weeping open area gives the calculated weep, capped at WeepMax.
                        JetVel = Math.Sqrt(2 * _trayFunctions.GSI * HeadDiff)
                        FlowRatio = WeirLoad / ClearLiqHt / FlowPathWdt * WeirLgt
                        DischCoeff = 0.73 * FrDens ^ 2 * Math.Exp(-0.14 * HoleThk * FlowRatio)
                        WeepCalc = DischCoeff * JetVel
                        WeepCalc = WeepCalc * (BtmFrothDens * FracOpen * AreaUD)
                        If WeepCalc >= WeepMax Then WeepCalc = WeepMax
                        dErrPrev = dErr
                        dErr = WeepCalc - WeepRate
                        If Math.Abs(dErr) <= WeepTol Then Exit Do
                        iCnt = iCnt + 1
                        ' The first step substitutes the calculated weep directly; later steps are
                        ' secant on the weep guess against calculated minus assumed weep. Equal
                        ' successive guesses would divide by zero, so that case fails instead.
                        If iCnt = 1 Then
                            WeepPrev = WeepRate
                            WeepRate = WeepCalc
                            GoTo NextWeepGuess
                        End If
                        If WeepRate = WeepPrev Then GoTo WeepFailed
                        SlopeW = (dErr - dErrPrev) / (WeepRate - WeepPrev)
                        WeepPrev = WeepRate
                        WeepRate = WeepRate - dErr / SlopeW
                        If WeepRate > WeepMax Then WeepRate = WeepMax
                        If iCnt < 30 Then GoTo NextWeepGuess
                        ' After 30 trials, a capped weep or a bottom density of 0.6 or more fails;
                        ' otherwise the tolerance is loosened and the outer loop starts again.
                        If (WeepRate >= WeepMax) Or (WeepCalc >= WeepMax) Or (BtmFrothDens >= 0.6) Then GoTo WeepFailed
                        WeepTol = 1.25 * WeepTol
                    Loop
                    ' A converged weep below the cap is averaged with the last guess; a converged
                    ' value at the cap falls through to failure.
                    If WeepCalc < WeepMax Then GoTo WeepAverage
WeepFailed:
                    isOK = False
                    Exit Sub
WeepAverage:
                    WeepRate = 0.5 * (WeepRate + WeepCalc)
                End If
            Else
                BtmFrothDens = 0
                WeepRate = 0
            End If
' Final clear liquid and froth density with the settled weep; a froth density above 0.85 fails the
' panel.
CalcFinal:
            WeirLoad = (LiqFlow - WeepRate) / WeirLgt
            CalcFrothHead(DensRatio, FracOpen, Pnl.WeirHtM, Ferff, WeirLoad, FrDens, ClearLiqHt)
            If FrDens > 0.85 Then
                isOK = False
            Else
                ResHead = CalcDryHead(VapLiqDens, HoleThk, FracOpen, Ferff)
                TrayHead = ClearLiqHt + ResHead
                ' iMode -1 takes Backup as given and only derives froth height and average density
                ' from it.
                If iMode = -1 Then
                    FrothHt = Backup / FrDens
                    AvgFrothDens = Backup / FrothHt
                Else
                    ' The downcomer liquid excludes the weep, except in MSD mode.
                    If isMSD = True Then
                        DcmLiq = LiqRate
                    Else
                        DcmLiq = LiqRate - WeepRate
                    End If
                    WeirLoad = DcmLiq / WeirLgt
                    DcmLiqVel = DcmLiq / AreaMean
                    VelGas1 = 1.51 * Ferff ^ 0.58 / DensRatio ^ 0.26
                    If isMSD = True Then
                        AreaMean = 0.5 * (Pnl.MSDTopAreaM2 + Pnl.MSDExitAreaM2)
                    End If
                    VelTot1 = DcmLiqVel * AreaMean / AreaTop + VelGas1 * (AreaMean / AreaTop) ^ 0.4
                    VelGas2 = 0.8 * Ferff ^ 0.54 / DensRatio ^ 0.22
                    VelTot2 = DcmLiqVel + VelGas2
                    ' Same choke test as CalcMSDHead, but with gas terms built from DensRatio
                    ' instead of VapDensFact.
                    If (VelTot1 >= FloodLimit) Or (VelTot2 >= FloodLimit) Then
                        isChoked = True
                        BtmFrothDens = FrDens
                        AvgFrothDens = FrDens
                    Else
                        BtmFrothDens = 1
                    End If
                    ' isHeadOnly returns the flood margin in HeadLoss, the larger velocity minus
                    ' FloodLimit, and skips the profile.
                    If isHeadOnly = True Then
                        HeadLoss = VelTot1
                        If HeadLoss < VelTot2 Then HeadLoss = VelTot2
                        HeadLoss = HeadLoss - FloodLimit
                    Else
                        FrothHtEst = ClearLiqHt / FrDens
                        MixDens = BtmFrothDens * tt.LiqDensKgM3 + (1 - BtmFrothDens) * tt.VapDensKgM3
                        HeadDry = TrayHead
                        HeadExp = (1.6 - Math.Exp(-0.007 / FrDens ^ 4)) * (AreaBtm / AreaTop) ^ 0.5 * ClearLiqHt
                        HeadLoss = Math.Exp(-24 * (Pnl.RadiusIn * m_UConv.MtoInCFac)) / 2 / _trayFunctions.GSI * (EscVel / 0.6) ^ 2 * MixDens / tt.LiqDensKgM3
                        HeadFric = 0.1 / _trayFunctions.GSI * DcmLiqVel ^ 2 * (HeadDry + HeadExp + HeadLoss) / HydDia
                        Backup = HeadExp + (HeadDry + HeadLoss + HeadFric) * tt.LiqDensFact
                        VelTot2Sq = VelTot2 * VelTot2
                        Reynolds = VelTot2 * tt.LiqDensKgM3 * HydDia / (0.001 * LiqVisc)
                        ' HoldupTerm is capped at 0.999 before being scaled by DensRatio, so the
                        ' profile exponent never sees zero.
                        HoldupTerm = CffJetDensM3 * VelTot2 ^ 1.8
                        If HoldupTerm > 0.999 Then HoldupTerm = 0.999
                        HoldupTerm = DensRatio * (1 - HoldupTerm)
                        ShapeFac = 1.11 * Math.Exp(1.62 * LiqVisc) - Math.Tanh((DensRatio - 72) / 23)
                        ProfileHt = 0.16 * Reynolds ^ 0.2 * VelTot2Sq * (1 + 1 / HoldupTerm ^ 0.24)

                        'Froth density profile along the height
                        StepHt = 0.01 * ProfileHt
                        HtSum = 0
                        HtExtra = 0
                        DensPrev = FrDens
                        DensAtHt = 0
                        For iPt = 1 To 100
                            PtHt = iPt
                            RelHt = 1 - PtHt * StepHt / ProfileHt
                            DensPt = FrDens + (1 - FrDens) * (1 - (1 + ShapeFac) * RelHt * RelHt + ShapeFac * RelHt * RelHt * RelHt)
                            HtSum += StepHt * (DensPrev + DensPt) / 2
                            LiqHtArr(iPt) = HtSum
                            DensPrev = DensPt
                            DensArr(iPt) = DensPt
                        Next

                        iter = 1
                        dStep = 0.01
                        dTol = 0.001
                        DensGuess = BtmFrothDens
                        If DensGuess > 0.9 Then DensGuess = 0.9
                        dMin = 0.0001
                        dMax = 1
                        iIdx = 50
                        ' Bottom density fixed point as in CalcMSDHead, with the escape velocity
                        ' taken over the upper panel's under-downcomer area. A non-positive area
                        ' leaves the loop at once, so the bottom density ends at zero.
                        For iCnt2 = 0 To 50
                            If AreaUDUp > 0 Then
                                EscVel = DcmLiq / (AreaUDUp * DensGuess)
                            Else
                                Exit For
                            End If
                            MixDens = DensGuess * tt.LiqDensKgM3 + (1 - DensGuess) * tt.VapDensKgM3
                            HeadExp = (1.6 - Math.Exp(-0.007 / FrDens ^ 4)) * (AreaBtm / AreaTop) ^ 0.5 * ClearLiqHt
                            HeadLoss = Math.Exp(-24 * (Pnl.RadiusIn * m_UConv.MtoInCFac)) / 2 / _trayFunctions.GSI * (EscVel / 0.6) ^ 2 * MixDens / tt.LiqDensKgM3
                            HeadFric = 0.1 / _trayFunctions.GSI * DcmLiqVel ^ 2 * (HeadDry + HeadExp + HeadLoss) / HydDia
                            Backup = HeadExp + (HeadDry + HeadLoss + HeadFric) * tt.LiqDensFact

                            If LiqHtArr(iIdx) < Backup Then
                                For iPt = iIdx To 100
                                    If LiqHtArr(iPt) >= Backup Then
                                        PtHt = iPt - 1
                                        iIdx = iPt - 1
                                        Exit For
                                    End If
                                Next
                                If iPt > 99 Then
                                    HtExtra = Backup - LiqHtArr(100)
                                    FrothHt = ProfileHt + HtExtra
                                    DensAtHt = 1
                                    iIdx = 99
                                End If
                            Else
                                For iPt = iIdx To 1 Step -1
                                    If LiqHtArr(iPt) < Backup Then
                                        PtHt = iPt
                                        iIdx = iPt
                                        Exit For
                                    End If
                                Next
                            End If

                            If iIdx < 99 Then
                                Frac = (Backup - LiqHtArr(iIdx)) / (LiqHtArr(iIdx + 1) - LiqHtArr(iIdx))
                                PtHt += Frac
                                FrothHt = PtHt * StepHt
                                DensAtHt = DensArr(iIdx) + Frac * (DensArr(iIdx + 1) - DensArr(iIdx))
                            End If

                            If iCnt2 = 0 Then
                                DensGuess = DensAtHt
                            Else
                                DensErr = DensGuess - DensAtHt
                                If _trayFunctions.Iterate(DensGuess, DensErr, dStep, dTol, dMin, dMax, iter, dYa, dYb) > 0 Then Exit For
                            End If
                        Next

                        BtmFrothDens = DensAtHt
                        If FrothHt > 0 Then
                            AvgFrothDens = Backup / FrothHt
                        Else
                            AvgFrothDens = 0
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Solves the clear liquid height on the tray by iteration from 0.05. Each guess gives a
        ''' Froude number, a froth density DensFrac = 1 / (1 + 13.3 Fr^0.4 / FracOpen^0.25), a crest
        ''' over the weir, and a height from weir height plus crest formula. It stops when the
        ''' change is within 0.0005 or after 50 trials; FrDens returns the last DensFrac.
        ''' </summary>
        Private Sub CalcFrothHead(ByVal DensRatio As Double, ByVal FracOpen As Double, ByVal WeirHt As Double, _
                                  ByVal Ferff As Double, ByVal WeirLoad As Double, _
                                  ByRef FrDens As Double, ByRef ClearLiqHt As Double)
            Dim FroudeTerm, WeirCoeff, Slope, HtErr, ErrPrev, Froude, FrothHtEst, CrestHt As Double
            Dim iCnt As Short
            Dim iCntSec As Short = 0
            Dim CrestRatio, DensFrac As Double
            Dim HtGuess As Double = 0.05
            Dim HtPrev As Double = 0.05
            HtErr = 0
            For iCnt = 1 To 50
                Froude = Ferff * Ferff / (DensRatio * _trayFunctions.GSI * HtGuess)
                FroudeTerm = 13.3 * Froude ^ 0.4 / FracOpen ^ 0.25
                DensFrac = 1 / (1 + FroudeTerm)
                FrothHtEst = HtGuess / DensFrac
                CrestHt = FrothHtEst - WeirHt
                ' The weir coefficient is 1.06 for a weir of 0.005 or less. Otherwise it is 0.61 +
                ' 0.08 * crest ratio up to 8.135 and 1.06 * (1 + 1 / ratio)^1.5 above. The two
                ' meet closely at 8.135, about 1.261 on both sides; a ratio of 2 gives 0.77.
                If WeirHt <= 0.005 Then
                    WeirCoeff = 1.06
                Else
                    CrestRatio = CrestHt / WeirHt
                    If CrestRatio <= 8.135 Then
                        WeirCoeff = 0.61 + 0.08 * CrestRatio
                    Else
                        WeirCoeff = 1.06 * (1 + 1 / CrestRatio) ^ 1.5
                    End If
                End If
                ' A negative weir load leaves ClearLiqHt at its incoming value.
                If WeirLoad >= 0 Then
                    ClearLiqHt = DensFrac * WeirHt + 0.385 * (DensFrac ^ 0.5 / WeirCoeff) ^ 0.6667 * WeirLoad ^ 0.45
                End If
                ErrPrev = HtErr
                HtErr = ClearLiqHt - HtGuess
                ' The first correction substitutes the computed height; later ones use the secant
                ' through the last two guesses.
                If Math.Abs(HtErr) > 0.0005 Then
                    iCntSec = iCntSec + 1
                    If iCntSec > 1 Then
                        Slope = (HtErr - ErrPrev) / (HtGuess - HtPrev)
                        HtPrev = HtGuess
                        HtGuess -= HtErr / Slope
                    Else
                        HtGuess = ClearLiqHt
                    End If
                Else
                    Exit For
                End If
            Next
            FrDens = DensFrac
        End Sub

        ''' <summary>
        ''' Dry hole head: 0.44 * (1 - f^2) / f^0.2 * HoleThk^0.2, times the velocity head of the
        ''' hole velocity Ferff / f weighted by vapour over liquid density. For f = 0.1, the open
        ''' area factor is 0.99 / 0.631 = 1.569, and times 0.44 gives 0.690.
        ''' </summary>
        Private Function CalcDryHead(ByVal VapLiqDens As Double, ByVal HoleThk As Double, _
                                     ByVal FracOpen As Double, ByVal Ferff As Double) As Double
            Dim Coeff As Double = 0.44
            Dim Result, VelHead As Double
            Dim HoleVel As Double = Ferff / FracOpen
            VelHead = VapLiqDens * HoleVel * HoleVel / _trayFunctions.GSI
            Result = Coeff * (1 - FracOpen * FracOpen) / FracOpen ^ 0.2 * HoleThk ^ 0.2 * VelHead
            Return Result
        End Function

        ''' <summary>
        ''' Alternative dry head in which the open area is corrected by the froth density: f / (1 -
        ''' FrDens)^3 to the power 0.6971, and 1 + 10 * (f / (1 - FrDens))^2 to the power -2.492. At
        ''' FrDens = 1 both denominators are zero.
        ''' </summary>
        Private Function CalcDryHeadAlt(ByVal VapLiqDens As Double, ByVal HoleThk As Double, _
                                        ByVal FracOpen As Double, ByVal Ferff As Double, ByVal FrDens As Double) As Double
            Dim C1 As Double = 3.7474
            Dim C2 As Double = 0.6971
            Dim C3 As Double = -2.492
            Dim C4 As Double = 0.2347
            Dim Result, VelHead As Double
            Dim HoleVel As Double = Ferff / FracOpen
            VelHead = VapLiqDens * HoleVel * HoleVel / _trayFunctions.GSI
            Dim OpenFac As Double = FracOpen / (1 - FrDens) ^ 3
            Dim OpenFac2 As Double = 1 + 10 * (FracOpen / (1 - FrDens)) ^ 2
            Result = C1 * OpenFac ^ C2 * OpenFac2 ^ C3 * HoleThk ^ C4 * VelHead
            Return Result
        End Function

        ''' <summary>
        ''' Default indexed property. For valve types 5, 23, 7, 8, 36 and 9 it returns 576 times
        ''' InputValue over a per-type constant; any other type returns DefaultValue. Example: type
        ''' 23 with InputValue 1 gives 576 / 2.376 = 242.4.
        ''' </summary>
        Default Public ReadOnly Property ValveTypeFactor(ByVal ValveType As Short, ByVal InputValue As Double, _
                                                          ByVal DefaultValue As Double) As Double
            Get
                Dim Result As Double
                Select Case ValveType
                    Case 5
                        Result = 576 * InputValue / 2.227243
                    Case 23
                        Result = 576 * InputValue / 2.376
                    Case 7, 8, 36
                        Result = 576 * InputValue / 3.64
                    Case 9
                        Result = 576 * InputValue / 4.95
                    Case Else
                        Result = DefaultValue
                End Select
                Return Result
            End Get
        End Property

    End Class
End Namespace
