' ApplyDowncomerValues copies the results held by the inlet and outlet downcomer objects, reached
' through DcmIn and DcmOut, onto a tray panel, converting between meters, feet and inches along
' the way. The inlet escape area is chosen by tray mode and by which inputs are flagged, while
' outlet kickback is computed from edge-to-wall distances for some outlet types. For one valve
' type the unit count is scaled down. When Nye inserts are enabled, the insert area is sized from
' the receiving downcomer and its effective area is capped.
Option Strict Off
Option Explicit On

Imports KGTrayObjects
Imports VelteRio
Imports KGTrayCalcFlood
Imports KGTrayCalcPDrop
Imports KGTrayCalcWeepage
Imports KGTrayCalcDcm

Namespace KGTrayCalcDesign

    Partial Public Class TrDTray

        ''' <summary>
        ''' The panel is changed in place, and every assignment below writes onto pPanel's own
        ''' properties.
        ''' </summary>
        Private Sub ApplyDowncomerValues(ByRef pPanel As Panel)

            Dim tmpUnits As Double

            With pPanel
                'Tray Revealing
                .WeirLgtOutletFt = DcmOut(pPanel, True).TopWeirLgtFt
                ' The receive chord is held in meters, so dividing by MtoFtCFac gives the inlet
                ' weir length in feet.
                .WeirLgtInletFt = DcmIn(pPanel, False).ReceiveChordLgtM / _unitConverter.MtoFtCFac
                ' The panel flag is set when either of the two inlet bottom-chord flags is set.
                If (DcmIn(pPanel, True).isBtmEfChordLgtF Or DcmIn(pPanel, True).ispctBlBtmChordF) Then
                    .isBtmEfChordLgtF = True
                Else
                    .isBtmEfChordLgtF = False
                End If
                .ClearanceIn = DcmIn(pPanel, True).ClearanceIn
                .FWClearanceM = DcmIn(pPanel, True).FWClearanceM
                .isClearanceF = DcmIn(pPanel, True).isClearanceF
                .DCHeightAboveIn = DcmIn(pPanel, True).DcmNetLgtAboveIn
                .DCHeightBelowIn = DcmIn(pPanel, True).DcmNetLgtBelowIn
                .DcmEscVelocFtS = DcmIn(pPanel, True).DcmEscVelocFpS
                .isDcmEscVelocF = DcmIn(pPanel, True).isDcmEscVelocF
                If _applySieveJetFactor Then
                    .isPunchDownSet = isPunchDown
                End If
                If isSFTraysWithMFOr3T Then
                    ' A flagged escape area is used as given and overrides the derivation below.
                    If (DcmIn(pPanel, True).isEscAreaF) Then
                        .DcmInEscapeAreaSqFt = DcmIn(pPanel, True).EscAreaSqFt
                    Else
                        Dim ieFlg As Boolean
                        If isSFTraysWithMFOr3T Then
                            ieFlg = False
                            ' Type 1 inlets decide from the side downcomer's gap flags together
                            ' with its FW clearance flag. Other inlets decide from the centre-line
                            ' hole count, either flagged or zero, together with the inlet's FW
                            ' clearance flag.
                            If (DcmIn(pPanel, True).intType = 1) Then
                                If ((DcmSide.isGapAreaF Or DcmSide.isGapWdtF Or DcmSide.isGapWdtCorrected) And DcmSide.isFWClearanceF) Then
                                    ieFlg = True
                                End If
                            Else
                                If ((DcmIn(pPanel, True).isNoOfCLHolesF Or DcmIn(pPanel, True).NoOfCLHoles = 0) And DcmIn(pPanel, True).isFWClearanceF) Then
                                    ieFlg = True
                                End If
                            End If
                        End If
                        If ieFlg Then
                            .DcmInEscapeAreaSqFt = DcmIn(pPanel, True).EscAreaSqFt
                        ElseIf (isDesignSet Or isSFTraysWithMFOr3T) Then
                            ' When those flag combinations do not hold, the inlet orifice area
                            ' stands in as the escape area.
                            .DcmInEscapeAreaSqFt = DcmIn(pPanel, True).OrificeAreaFt2
                        Else
                            .DcmInEscapeAreaSqFt = 0
                            .DcmEscVelocFtS = 2
                        End If
                    End If
                Else
                    ' Outside the SF/MF/3T mode, the inlet escape area is always taken directly.
                    .DcmInEscapeAreaSqFt = DcmIn(pPanel, True).EscAreaSqFt
                End If
                .DcmInBtmEfChordLgtFt = DcmIn(pPanel, True).BtmEfChordLgtFt
                .NyeInsertFaceLgtFt = .WeirLgtInletFt

                .DcmOutTopWdtFt = DcmOut(pPanel, False).TopWdtFt
                .DcmOutBtmWdtFt = DcmOut(pPanel, False).BtmWdtFt
                ' For types 4 and 6, kickback is the bottom minus the top edge-to-wall distance,
                ' e.g. 0.5 − 0.3 = 0.2 ft. For types 3 and 5, it compares the far edges, e.g. (0.3
                ' + 1.0) − (0.5 + 0.6) = 0.2 ft. Any other type uses the stored KickBackFt.
                Select Case DcmOut(pPanel, True).intType
                    Case 4
                        .DcmOutKickbackFt = DcmOut(pPanel, False).BtmEtoWDistFt - DcmOut(pPanel, False).TopEtoWDistFt
                        tmpUnits = .DcmOutKickbackFt
                    Case 6
                        .DcmOutKickbackFt = DcmOut(pPanel, False).BtmEtoWDistFt - DcmOut(pPanel, False).TopEtoWDistFt
                    Case 3
                        .DcmOutKickbackFt = DcmOut(pPanel, False).TopEtoWDistFt + DcmOut(pPanel, False).TopWdtFt - (DcmOut(pPanel, False).BtmEtoWDistFt + DcmOut(pPanel, False).BtmWdtFt)
                        tmpUnits = .DcmOutKickbackFt
                    Case 5
                        .DcmOutKickbackFt = DcmOut(pPanel, False).TopEtoWDistFt + DcmOut(pPanel, False).TopWdtFt - (DcmOut(pPanel, False).BtmEtoWDistFt + DcmOut(pPanel, False).BtmWdtFt)
                    Case Else
                        .DcmOutKickbackFt = DcmOut(pPanel, False).KickBackFt
                End Select

                .InlWeirHtIn = DcmIn(pPanel, False).InlWeirHtIn

                .WeirHtM = DcmOut(pPanel, True).WeirHtIn * _unitConverter.MtoInCFac

                tmpUnits = .Units
                If intValveTypeNum = 13 Then
                    ' Fix truncates toward zero, so 100 units give 53.97 and become 53. A scaled
                    ' result beyond the Int16 range makes the conversion throw.
                    Dim tmpInt As Int16 = Fix(tmpUnits * 0.5397)
                    tmpUnits = tmpInt
                End If
                .UnitsRev = tmpUnits
                .DcmOutTopNetAreaSqFt = DcmOut(pPanel, False).TopNetAreaSqFt
                .DcmOutBtmNetAreaSqFt = DcmOut(pPanel, False).BtmNetAreaSqFt
                .DcmInTopNetAreaSqFt = DcmIn(pPanel, False).TopNetAreaSqFt
                .DcmOutBtmChordLgtM = DcmOut(pPanel, True).BtmChordLgtM
                .DcmOutStraightLgtIn = DcmOut(pPanel, False).StraightLgtIn
                .isDcmOutStraightLgtF = DcmOut(pPanel, False).isStraightLgtF
                .RadiusIn = DcmIn(pPanel, False).RadiusIn
                .NumberOfNotches = DcmOut(pPanel, False).intNumberOfNotches

                If _isNyeInsertEnabled Then
                    Dim pctGrossAct As Double = 0.2
                    If (intValveTypeNum = 11) Then
                        .NyeBtmHoleDiaIn = HoleDiaIn
                    End If
                    ' Type 1 takes the whole first-downcomer receive area, and type 2 takes half
                    ' of the centre downcomer's. Type 3 splits the third downcomer's area by this
                    ' panel's share of gross active area, e.g. 30 / (30 + 50) = 0.375. Any other
                    ' type leaves the insert area unchanged.
                    Select Case DcmIn(pPanel, False).intType
                        Case 1
                            Dim DcmInAreaM2 As Double = FirstDowncomer.ReceiveAreaM2
                            .NyeInsertAreaM2 = DcmInAreaM2
                        Case 2
                            Dim DcmInAreaM2 As Double = CenterDowncomer.ReceiveAreaM2
                            .NyeInsertAreaM2 = DcmInAreaM2 / 2.0
                        Case 3
                            Dim dblRatio As Double = .GrossActiveAreaSqFt / (FirstPanel2.GrossActiveAreaSqFt + SecondPanel2.GrossActiveAreaSqFt)
                            Dim DcmInAreaM2 As Double = ThirdDowncomer.ReceiveAreaM2 * dblRatio
                            .NyeInsertAreaM2 = DcmInAreaM2
                    End Select
                    .EffNyeInsertAreaSqFt = .NyeInsertAreaSqFt
                    ' The effective insert area is capped at 20% of gross active area, e.g. a 10
                    ' sq ft insert on 40 sq ft becomes 8 sq ft.
                    If .EffNyeInsertAreaSqFt > pctGrossAct * .GrossActiveAreaSqFt Then .EffNyeInsertAreaSqFt = pctGrossAct * .GrossActiveAreaSqFt
                    .NyeInsertHtIn = DcmIn(pPanel, False).NyeInsertHtIn
                    .isNyeInsertHtF = DcmIn(pPanel, False).isNyeInsertHtF
                Else
                    ' With inserts disabled, only the insert height is zeroed, and the other
                    ' insert fields keep their earlier values.
                    .NyeInsertHtIn = 0
                End If
            End With
        End Sub

    End Class

End Namespace
