' Computes pressure drops, downcomer backup and final design values for every flow-path panel of
' one tray, with one result object per panel (A to F) and one panel object (FirstPanel to
' SixthPanel). The single routine runs a fixed pipeline: it splits downcomer flow between paired
' panels, then calls the basic, valve-combination, main pressure-drop, SF-model, backup and
' final-value routines in that order. Later stages read what earlier stages wrote into the shared
' result objects, so the order of these calls matters. The pass count in intPasses decides which
' panels take part and how they are paired.
Imports KGTrayObjects

Namespace KGTrayCalcDesign
Partial Public Class TrDTray


    ''' <summary>
    ''' The result objects are filled in place and read back between stages. Panels beyond intPasses
    ''' are left untouched, except for the Flexipro restore near the end. CorrectYAxis goes to the
    ''' main, SF-model and final-value routines. CDAdjFromOpeningDPYAxis goes only to the
    ''' valve-combination routine.
    ''' </summary>
    Friend Sub CalculateTrayPressureDrops(ByVal Tray As wTray,
                                ByRef ARes As wPnlRes, ByRef BRes As wPnlRes, ByRef CRes As wPnlRes, ByRef DRes As wPnlRes, ByRef ERes As wPnlRes, ByRef FRes As wPnlRes, _
                                Optional ByVal CorrectYAxis As Boolean = False, Optional ByVal CDAdjFromOpeningDPYAxis As Boolean = False)

        Dim i As Short
        Dim bPump As Boolean
        ' Only indices 1 to 6 are used, one per panel. They hold the Flexipro flood percentages
        ' across the second SF-model run.
        Dim Flow(7) As Double
        Dim Max As Double
        ' Panel A has no absolute flows because its downcomer shares are fixed constants below.
        Dim bvapl, bliql, cvapl, cliql, dvapl, dliql, evapl, eliql As Double
        Dim m As wTray
        m = Tray

        'multiply the flow fraction by the total rate to get lb/hr per panel
        bvapl = BRes.rtVapFlow * m.VapRateLbHr
        bliql = BRes.rtLiqFlow * m.LiqRateLbHr

        cvapl = CRes.rtVapFlow * m.VapRateLbHr
        cliql = CRes.rtLiqFlow * m.LiqRateLbHr

        dvapl = DRes.rtVapFlow * m.VapRateLbHr
        dliql = DRes.rtLiqFlow * m.LiqRateLbHr

        evapl = ERes.rtVapFlow * m.VapRateLbHr
        eliql = ERes.rtLiqFlow * m.LiqRateLbHr

        ' These are the default downcomer shares. A takes everything and B takes half. Kittel and
        ' disc-and-donut trays give B the full share. The pass-specific cases below then overwrite
        ' the shares of the panels that share a downcomer.
        ARes.rtDcmVapFlow = 1
        ARes.rtDcmLiqFlow = 1
        BRes.rtDcmVapFlow = 0.5
        BRes.rtDcmLiqFlow = 0.5

        If m.isKittelTray Or m.isDiscAndDonutTray Then
            BRes.rtDcmVapFlow = 1
            BRes.rtDcmLiqFlow = 1
        End If

        Select Case m.intPasses

            ' The share is in proportion to each panel's absolute flow, and the two shares sum to
            ' 1. For example, cvapl 3000 and bvapl 1000 give C 3000/4000 = 0.75 and B 0.25. If
            ' both flows are zero, the Double division 0/0 gives NaN for both.
            Case 3
                'flow path B to C 
                CRes.rtDcmVapFlow = cvapl / (bvapl + cvapl)
                BRes.rtDcmVapFlow = 1 - CRes.rtDcmVapFlow
                CRes.rtDcmLiqFlow = cliql / (bliql + cliql)
                BRes.rtDcmLiqFlow = 1 - CRes.rtDcmLiqFlow

            Case 4

                'flow path C to D 
                CRes.rtDcmVapFlow = cvapl / (dvapl + cvapl)
                DRes.rtDcmVapFlow = 1 - CRes.rtDcmVapFlow
                CRes.rtDcmLiqFlow = cliql / (dliql + cliql)
                DRes.rtDcmLiqFlow = 1 - CRes.rtDcmLiqFlow

            ' With six passes, F keeps a fixed half share. B/C and D/E are split by flow, the same
            ' way as in the three-pass case.
            Case 6
                FRes.rtDcmVapFlow = 0.5
                FRes.rtDcmLiqFlow = 0.5
                'flow path B to C 
                CRes.rtDcmVapFlow = cvapl / (bvapl + cvapl)
                BRes.rtDcmVapFlow = 1 - CRes.rtDcmVapFlow
                CRes.rtDcmLiqFlow = cliql / (bliql + cliql)
                BRes.rtDcmLiqFlow = 1 - CRes.rtDcmLiqFlow

                'flow path D to E 
                ERes.rtDcmVapFlow = evapl / (dvapl + evapl)
                DRes.rtDcmVapFlow = 1 - ERes.rtDcmVapFlow
                ERes.rtDcmLiqFlow = eliql / (dliql + eliql)
                DRes.rtDcmLiqFlow = 1 - ERes.rtDcmLiqFlow

        End Select

        ' For Nye trays, clearance and velocity are computed only for the first four panels. This
        ' happens before the basic calculation, which then sees the results.
        If m.isNyeTrays Then
            ComputeClearanceAndVelocity(m, FirstPanel, ARes)
            If m.intPasses > 1 Then
                ComputeClearanceAndVelocity(m, SecondPanel, BRes)
            End If
            If m.intPasses > 2 Then
                ComputeClearanceAndVelocity(m, ThirdPanel, CRes)
            End If
            If m.intPasses > 3 Then
                ComputeClearanceAndVelocity(m, FourthPanel, DRes)
            End If
        End If

        ' This is the first basic pass for every active panel. E and F are only reached when there
        ' are more than four passes.
        _pressureDropBackup.BasicCalcNew(m, FirstPanel, ARes)
        If m.intPasses > 1 Then _pressureDropBackup.BasicCalcNew(m, SecondPanel, BRes)
        If m.intPasses > 2 Then
            _pressureDropBackup.BasicCalcNew(m, ThirdPanel, CRes)
        End If
        If m.intPasses > 3 Then
            _pressureDropBackup.BasicCalcNew(m, FourthPanel, DRes)
        End If
        If m.intPasses > 4 Then
            _pressureDropBackup.BasicCalcNew(m, FifthPanel, ERes)
            _pressureDropBackup.BasicCalcNew(m, SixthPanel, FRes)
        End If

        ' This stage is skipped for baffle trays and for valve type 43. Those trays go straight to
        ' the main pressure-drop calculation.
        If Not m.isBaffleTray And m.intValveTypeNum <> 43 Then
            ' The loop runs twice: once with bPump True and once with it False. When the spacings
            ' above and below are equal, the second run is skipped, so only the pump case is
            ' evaluated.
            For i = 1 To 2
                If m.SpacingAboveIn = m.SpacingBelowIn And i = 2 Then Exit For 'if the two spacings are equal, only check case 1
                If i = 1 Then
                    bPump = True
                Else
                    bPump = False
                End If

                ' Each panel is paired with its partner panel, and every pair is evaluated in both
                ' directions. The pairs are A/B for two passes, A/C with B alone for three, A/C
                ' and B/D for four, and A/D, B/E, C/F for six. A single-pass tray pairs A with
                ' itself.
                Select Case m.intPasses

                    Case 1
                        _pressureDropTr123.PDropS123Combi(m, FirstPanel, FirstPanel, ARes, ARes, bPump, CDAdjFromOpeningDPYAxis) 'end case 1 pass 

                    Case 2
                        _pressureDropTr123.PDropS123Combi(m, FirstPanel, SecondPanel, ARes, BRes, bPump, CDAdjFromOpeningDPYAxis)
                        _pressureDropTr123.PDropS123Combi(m, SecondPanel, FirstPanel, BRes, ARes, bPump, CDAdjFromOpeningDPYAxis)

                    Case 3
                        _pressureDropTr123.PDropS123Combi(m, FirstPanel, ThirdPanel, ARes, CRes, bPump, CDAdjFromOpeningDPYAxis)
                        _pressureDropTr123.PDropS123Combi(m, SecondPanel, SecondPanel, BRes, BRes, bPump, CDAdjFromOpeningDPYAxis)
                        _pressureDropTr123.PDropS123Combi(m, ThirdPanel, FirstPanel, CRes, ARes, bPump, CDAdjFromOpeningDPYAxis)

                    Case 4
                        _pressureDropTr123.PDropS123Combi(m, FirstPanel, ThirdPanel, ARes, CRes, bPump, CDAdjFromOpeningDPYAxis)
                        _pressureDropTr123.PDropS123Combi(m, SecondPanel, FourthPanel, BRes, DRes, bPump, CDAdjFromOpeningDPYAxis)
                        _pressureDropTr123.PDropS123Combi(m, ThirdPanel, FirstPanel, CRes, ARes, bPump, CDAdjFromOpeningDPYAxis)
                        _pressureDropTr123.PDropS123Combi(m, FourthPanel, SecondPanel, DRes, BRes, bPump, CDAdjFromOpeningDPYAxis)

                    Case 6
                        _pressureDropTr123.PDropS123Combi(m, FirstPanel, FourthPanel, ARes, DRes, bPump, CDAdjFromOpeningDPYAxis)
                        _pressureDropTr123.PDropS123Combi(m, SecondPanel, FifthPanel, BRes, ERes, bPump, CDAdjFromOpeningDPYAxis)
                        _pressureDropTr123.PDropS123Combi(m, ThirdPanel, SixthPanel, CRes, FRes, bPump, CDAdjFromOpeningDPYAxis)
                        _pressureDropTr123.PDropS123Combi(m, FourthPanel, FirstPanel, DRes, ARes, bPump, CDAdjFromOpeningDPYAxis)
                        _pressureDropTr123.PDropS123Combi(m, FifthPanel, SecondPanel, ERes, BRes, bPump, CDAdjFromOpeningDPYAxis)
                        _pressureDropTr123.PDropS123Combi(m, SixthPanel, ThirdPanel, FRes, CRes, bPump, CDAdjFromOpeningDPYAxis)

                End Select
            Next i

            'recalculate the panels that carry SF type 4
            If m.isSFrType3or4Trays Then
                ' Only panels whose intSFType is 4 get the basic calculation run again. This lets
                ' the second basic pass pick up what the combination stage wrote. E and F are
                ' redone together when the fifth panel is type 4.
                If FirstPanel.intSFType = 4 Then
                    _pressureDropBackup.BasicCalcNew(m, FirstPanel, ARes)
                End If

                If m.intPasses > 1 Then
                    If SecondPanel.intSFType = 4 Then
                        _pressureDropBackup.BasicCalcNew(m, SecondPanel, BRes)
                    End If
                End If

                If m.intPasses > 2 Then
                    If ThirdPanel.intSFType = 4 Then
                        _pressureDropBackup.BasicCalcNew(m, ThirdPanel, CRes)
                    End If
                End If

                If m.intPasses > 3 Then
                    If FourthPanel.intSFType = 4 Then
                        _pressureDropBackup.BasicCalcNew(m, FourthPanel, DRes)
                    End If
                End If

                If m.intPasses > 4 Then
                    If FifthPanel.intSFType = 4 Then
                        _pressureDropBackup.BasicCalcNew(m, FifthPanel, ERes)
                        _pressureDropBackup.BasicCalcNew(m, SixthPanel, FRes)
                    End If
                End If
            End If
        End If 'ignore all this valve stuff in a baffle tray since there is no pressure drop

        ' The main pressure drop runs for every active panel after the basic and combination
        ' stages have filled the results.
        _pressureDropMain.PDropCalc(CorrectYAxis, m, FirstPanel, ARes)
        If m.intPasses > 1 Then _pressureDropMain.PDropCalc(CorrectYAxis, m, SecondPanel, BRes)
        If m.intPasses > 2 Then _pressureDropMain.PDropCalc(CorrectYAxis, m, ThirdPanel, CRes)

        If m.intPasses > 3 Then _pressureDropMain.PDropCalc(CorrectYAxis, m, FourthPanel, DRes)
        If m.intPasses > 4 Then
            _pressureDropMain.PDropCalc(CorrectYAxis, m, FifthPanel, ERes)
            _pressureDropMain.PDropCalc(CorrectYAxis, m, SixthPanel, FRes)
        End If

        ' For Flexipro trays, the SF model is first run as valve type 7 to obtain downcomer choke
        ' flood percentages. The flood values from this run are kept in Flow before the tray is
        ' switched to type 44.
        If isFlexiproTray Then 'needed to get flooding
            m.intValveTypeNum = 7
            ' 9 mm converts to 9 / 25.4 ≈ 0.354 inch of net rise.
            m.NetRiseIn = 9 / 25.4 'Assume flexivalve maximum opening of 9 mm
            _newSfModel.NewSFModelCalc(m, FirstPanel, ARes, CorrectYAxis)
            Flow(1) = ARes.PctDCChokeFloodSFNew

            If m.intPasses > 1 Then
                _newSfModel.NewSFModelCalc(m, SecondPanel, BRes, CorrectYAxis)
                Flow(2) = BRes.PctDCChokeFloodSFNew
            End If

            If m.intPasses > 2 Then
                _newSfModel.NewSFModelCalc(m, ThirdPanel, CRes, CorrectYAxis)
                Flow(3) = CRes.PctDCChokeFloodSFNew
            End If
            If m.intPasses > 3 Then
                _newSfModel.NewSFModelCalc(m, FourthPanel, DRes, CorrectYAxis)
                Flow(4) = DRes.PctDCChokeFloodSFNew
            End If

            If m.intPasses > 4 Then
                _newSfModel.NewSFModelCalc(m, FifthPanel, ERes, CorrectYAxis)
                _newSfModel.NewSFModelCalc(m, SixthPanel, FRes, CorrectYAxis)
                Flow(5) = ERes.PctDCChokeFloodSFNew
                Flow(6) = FRes.PctDCChokeFloodSFNew
            End If

            ' The tray is switched to valve type 44 before the general SF-model run below.
            ' NetRiseIn keeps the 9 mm value.
            m.intValveTypeNum = 44
        End If

        _newSfModel.NewSFModelCalc(m, FirstPanel, ARes, CorrectYAxis)
        ' When the sieve jet factor is enabled for a sieve tray, the standard dry and wet drops
        ' are replaced by the SF-model values. This applies only to panels A to D.
        If _applySieveJetFactor And isSieveTray Then
            ARes.PDropDryInStd = ARes.DryDPSFNewIn
            ARes.PDropWetInStd = ARes.WetDPSFNewIn
        End If

        If m.intPasses > 1 Then
            _newSfModel.NewSFModelCalc(m, SecondPanel, BRes, CorrectYAxis)
            If _applySieveJetFactor And isSieveTray Then
                BRes.PDropDryInStd = BRes.DryDPSFNewIn
                BRes.PDropWetInStd = BRes.WetDPSFNewIn
            End If
        End If

        If m.intPasses > 2 Then
            _newSfModel.NewSFModelCalc(m, ThirdPanel, CRes, CorrectYAxis)
            If _applySieveJetFactor And isSieveTray Then
                CRes.PDropDryInStd = CRes.DryDPSFNewIn
                CRes.PDropWetInStd = CRes.WetDPSFNewIn
            End If
        End If

        If m.intPasses > 3 Then
            _newSfModel.NewSFModelCalc(m, FourthPanel, DRes, CorrectYAxis)
            If _applySieveJetFactor And isSieveTray Then
                DRes.PDropDryInStd = DRes.DryDPSFNewIn
                DRes.PDropWetInStd = DRes.WetDPSFNewIn
            End If
        End If

        If m.intPasses > 4 Then
            _newSfModel.NewSFModelCalc(m, FifthPanel, ERes, CorrectYAxis)
            _newSfModel.NewSFModelCalc(m, SixthPanel, FRes, CorrectYAxis)
        End If

        ' The flood percentages from the type-7 run overwrite the ones just computed. With fewer
        ' than six passes, the unused Flow entries are still 0, so those panels' results receive
        ' 0.
        If isFlexiproTray Then
            ARes.PctDCChokeFloodSFNew = Flow(1)
            BRes.PctDCChokeFloodSFNew = Flow(2)
            CRes.PctDCChokeFloodSFNew = Flow(3)
            DRes.PctDCChokeFloodSFNew = Flow(4)
            ERes.PctDCChokeFloodSFNew = Flow(5)
            FRes.PctDCChokeFloodSFNew = Flow(6)
        End If

        'downcomer backup

        Select Case m.intPasses

            ' Backup is paired the same way as the valve-combination stage, and each pair is run
            ' in both directions. Pro-valve trays that are not SF type 3 or 4 also get the NorPro
            ' backup afterwards, which may use what BackupCalcNew left in the results.
            Case 1
                _pressureDropBackup.BackupCalcNew(m, FirstPanel, FirstPanel, ARes, ARes)
                If m.isProValve And Not m.isSFrType3or4Trays Then _pressureDropNormal.NorProBackupCalc(m, FirstPanel, FirstPanel, ARes, ARes)

            Case 2
                _pressureDropBackup.BackupCalcNew(m, FirstPanel, SecondPanel, ARes, BRes)
                _pressureDropBackup.BackupCalcNew(m, SecondPanel, FirstPanel, BRes, ARes)
                If m.isProValve And Not m.isSFrType3or4Trays Then
                    _pressureDropNormal.NorProBackupCalc(m, FirstPanel, SecondPanel, ARes, BRes)
                    _pressureDropNormal.NorProBackupCalc(m, SecondPanel, FirstPanel, BRes, ARes)
                End If
                ' For two-pass Kittel trays, the A and B values of BELLAVIA backup and standard
                ' head loss are exchanged after the backup calculation. Max is used only as the
                ' swap temporary.
                If m.isKittelTray Then
                    Max = ARes.BackupInBELLAVIA
                    ARes.BackupInBELLAVIA = BRes.BackupInBELLAVIA
                    BRes.BackupInBELLAVIA = Max

                    Max = ARes.HeadLossInStd
                    ARes.HeadLossInStd = BRes.HeadLossInStd
                    BRes.HeadLossInStd = Max
                End If

            Case 3
                _pressureDropBackup.BackupCalcNew(m, FirstPanel, ThirdPanel, ARes, CRes)
                _pressureDropBackup.BackupCalcNew(m, SecondPanel, SecondPanel, BRes, BRes)
                _pressureDropBackup.BackupCalcNew(m, ThirdPanel, FirstPanel, CRes, ARes)
                If m.isProValve And Not m.isSFrType3or4Trays Then
                    _pressureDropNormal.NorProBackupCalc(m, FirstPanel, ThirdPanel, ARes, CRes)
                    _pressureDropNormal.NorProBackupCalc(m, SecondPanel, SecondPanel, BRes, BRes)
                    _pressureDropNormal.NorProBackupCalc(m, ThirdPanel, FirstPanel, CRes, ARes)
                End If

            Case 4
                _pressureDropBackup.BackupCalcNew(m, FirstPanel, ThirdPanel, ARes, CRes)
                _pressureDropBackup.BackupCalcNew(m, SecondPanel, FourthPanel, BRes, DRes)
                _pressureDropBackup.BackupCalcNew(m, ThirdPanel, FirstPanel, CRes, ARes)
                _pressureDropBackup.BackupCalcNew(m, FourthPanel, SecondPanel, DRes, BRes)
                If m.isProValve And Not m.isSFrType3or4Trays Then
                    _pressureDropNormal.NorProBackupCalc(m, FirstPanel, ThirdPanel, ARes, CRes)
                    _pressureDropNormal.NorProBackupCalc(m, ThirdPanel, FirstPanel, CRes, ARes)
                    _pressureDropNormal.NorProBackupCalc(m, SecondPanel, FourthPanel, BRes, DRes)
                    _pressureDropNormal.NorProBackupCalc(m, FourthPanel, SecondPanel, DRes, BRes)
                End If

            Case 6
                _pressureDropBackup.BackupCalcNew(m, FirstPanel, FourthPanel, ARes, DRes)
                _pressureDropBackup.BackupCalcNew(m, SecondPanel, FifthPanel, BRes, ERes)
                _pressureDropBackup.BackupCalcNew(m, ThirdPanel, SixthPanel, CRes, FRes)
                _pressureDropBackup.BackupCalcNew(m, FourthPanel, FirstPanel, DRes, ARes)
                _pressureDropBackup.BackupCalcNew(m, FifthPanel, SecondPanel, ERes, BRes)
                _pressureDropBackup.BackupCalcNew(m, SixthPanel, ThirdPanel, FRes, CRes)
                If m.isProValve And Not m.isSFrType3or4Trays Then
                    _pressureDropNormal.NorProBackupCalc(m, FirstPanel, FourthPanel, ARes, DRes)
                    _pressureDropNormal.NorProBackupCalc(m, SecondPanel, FifthPanel, BRes, ERes)
                    _pressureDropNormal.NorProBackupCalc(m, ThirdPanel, SixthPanel, CRes, FRes)
                    _pressureDropNormal.NorProBackupCalc(m, FourthPanel, FirstPanel, DRes, ARes)
                    _pressureDropNormal.NorProBackupCalc(m, FifthPanel, SecondPanel, ERes, BRes)
                    _pressureDropNormal.NorProBackupCalc(m, SixthPanel, ThirdPanel, FRes, CRes)

                End If

        End Select

        'final downcomer values for each panel
        SelectFinalDesignValues(CorrectYAxis, m, FirstPanel, ARes)

        ' For two-pass Kittel trays, the final escape velocities of A and B are swapped only after
        ' both panels have their final values. Swapping earlier would be overwritten by the call
        ' for B.
        If m.intPasses > 1 Then
            SelectFinalDesignValues(CorrectYAxis, m, SecondPanel, BRes)
            If m.isKittelTray Then
                Max = ARes.DcmEscVelocFtSFinal
                ARes.DcmEscVelocFtSFinal = BRes.DcmEscVelocFtSFinal
                BRes.DcmEscVelocFtSFinal = Max
            End If
        End If
        If m.intPasses > 2 Then
            SelectFinalDesignValues(CorrectYAxis, m, ThirdPanel, CRes)
        End If
        If m.intPasses > 3 Then
            SelectFinalDesignValues(CorrectYAxis, m, FourthPanel, DRes)
        End If
        If m.intPasses > 4 Then
            SelectFinalDesignValues(CorrectYAxis, m, FifthPanel, ERes)
            SelectFinalDesignValues(CorrectYAxis, m, SixthPanel, FRes)
        End If

        ' This clears only the local reference. Tray was passed ByVal, so the caller's variable is
        ' unaffected.
        m = Nothing
    End Sub

End Class
End Namespace
