' Picks the final design results for a tray panel, works out inlet downcomer clearance and escape
' velocity, and inverts a small square matrix in place. SelectFinalDesignValues does no
' calculation beyond one C-factor; it copies one of several already-computed result sets into the
' "Final" fields of PnlResName. The choice depends on the class fields intDPModelCode,
' intDPRefModelCode, isRandDPressureDropModel and _applySieveJetFactor, and on flags of the tray.
' It also writes the chosen MSD height and bottom slope angle back onto the panel.
' ComputeClearanceAndVelocity derives either the clearance or the velocity from the other.
' InvertMatrixInPlace works alone on a flat array.
Option Strict Off
Option Explicit On

Imports KGTrayObjects
Namespace KGTrayCalcDesign
Partial Public Class TrDTray
	
	
    Private Sub SelectFinalDesignValues(ByVal isNyeMSFandBTmethodBoolean As Boolean, _
      ByVal TrayName As wTray, ByRef PnlName As Panel, ByRef PnlResName As wPnlRes)
		
		With PnlResName
			
			' The C-factor is vapour load over area, using the free area for baffle trays and the
			' gross active area otherwise; for example, 20 cfs over 10 sq ft gives 2.
			If TrayName.isBaffleTray Then
				.CFactorFtS = .VapLoadPnlOnlyCFS / PnlName.FreeAreaSqFt
			Else
				.CFactorFtS = .VapLoadPnlOnlyCFS / PnlName.GrossActiveAreaSqFt
			End If
			
			' Codes 0 to 4 are handled, and any other code leaves the Final pressure-drop fields
			' as they were. Only code 3 has a separate no-weep dry value. Codes 1 and 2 take their
			' OK flag from their model, while codes 0, 3 and 4 force it to True.
			Select Case Me.intDPModelCode
				Case 2
					.PDropWetInFinal = .PDropWetInTR123
					.PDropDryInFinal = .PDropDryInTR123
					.PDropDryInFinalNoWeep = .PDropDryInFinal
					.isPDropFinalOK = .isPDropTR123OK
				Case 1
					.PDropWetInFinal = .PDropWetInSF
					.PDropDryInFinal = .PDropDryInSF
					.PDropDryInFinalNoWeep = .PDropDryInFinal
					.isPDropFinalOK = .isPDropSFOK
				Case 3
					.PDropWetInFinal = .WetDPSFNewIn
					.PDropDryInFinal = .DryDPSFNewIn
					.PDropDryInFinalNoWeep = .DryDPSFNewNoWeepIn
					.isPDropFinalOK = True
				Case 4
					.PDropWetInFinal = .PDropWetInPV
					.PDropDryInFinal = .PDropDryInPV
					.PDropDryInFinalNoWeep = .PDropDryInFinal
					.isPDropFinalOK = True
				Case 0
					.PDropWetInFinal = .PDropWetInStd
					.PDropDryInFinal = .PDropDryInStd
					.PDropDryInFinalNoWeep = .PDropDryInFinal
					.isPDropFinalOK = True
			End Select
			
			' For the reference model, code 3 takes the no-weep dry drop as its dry value.
			Select Case Me.intDPRefModelCode
				Case 2
					.PDropWetInFinalRef = .PDropWetInTR123
					.PDropDryInFinalRef = .PDropDryInTR123
				Case 1
					.PDropWetInFinalRef = .PDropWetInSF
					.PDropDryInFinalRef = .PDropDryInSF
				Case 3
					.PDropWetInFinalRef = .WetDPSFNewIn
					.PDropDryInFinalRef = .DryDPSFNewNoWeepIn
				Case 4
					.PDropWetInFinalRef = .PDropWetInPV
					.PDropDryInFinalRef = .PDropDryInPV
				Case 0
					.PDropWetInFinalRef = .PDropWetInStd
					.PDropDryInFinalRef = .PDropDryInStd
			End Select
			
			' The dry drop used for limits is the no-weep new value when the random pressure-drop
			' model is on, and otherwise whatever dry drop code 21 selected.
			If isRandDPressureDropModel Then
				.PDropDryForLimitIn = .DryDPSFNewNoWeepIn
			Else
				.PDropDryForLimitIn = .PDropDryInFinal
			End If

			' The SF and TR123 branches fill the same set of MSD and froth fields from their own
			' method. Each pushes its MSD height back to the panel.
			If TrayName.isSFMethod Then
				.MSDpctBypassFinal = .MSDpctBypassSF
				.MSDHtInFinal = .MSDHtInSF
				PnlName.MSDHtInSet = .MSDHtInSF
				.MSDBackupMFinal = .MSDBackupMSF
				.MSDHeadLossMFinal = .MSDHeadLossMSF
				.MSDFrothDensFinal = .MSDFrothDensSF
				.isMSDHtOKFinal = .isMSDHtSFOK
                .MSDBtmDensFinal = .MSDBtmDensSF
                .AvgFrothDensFinal = .AvgFrothDensSF
				.BtmFrothDensFinal = .BtmFrothDensSF
				.TotalFrothHtInFinal = .TotalFrothHtInSF
				.isFinalResultSFTROK = .isSFResultOK
				
				' Only SF types 3, 4 and 6 take backup and head loss here. Type 6 sets the ft/s
				' escape velocity from the Std value, and the other two set the m/s velocity.
				If TrayName.isSFrType3or4Trays Or TrayName.intSFType = 6 Then
					.BackupInFinal = .BackupInSF
					.isFinalBackupOK = .isSFResultOK
					.HeadLossInFinal = .HeadLossInStd
					
					If TrayName.intSFType = 6 Then
						.DcmEscVelocFtSFinal = .DcmEscVelocFtSStd
					Else
						.DcmEscVelocMSFinal = .DcmEscVelocMSSF
					End If
				End If
			Else
				.MSDpctBypassFinal = .MSDpctBypassTR123
				.MSDHtInFinal = .MSDHtInTR123
				PnlName.MSDHtInSet = .MSDHtInTR123
				.MSDBackupMFinal = .MSDBackupMTR123
				.MSDHeadLossMFinal = .MSDHeadLossMTR123
				.MSDFrothDensFinal = .MSDFrothDensTR123
				.isMSDHtOKFinal = .isMSDHtTR123OK
                .MSDBtmDensFinal = .MSDBtmDensTR123
                .AvgFrothDensFinal = .AvgFrothDensTR123
				.BtmFrothDensFinal = .BtmFrothDensTR123
				.TotalFrothHtInFinal = .TotalFrothHtInTR123
				.isFinalResultSFTROK = .isTR123ResultOK
				
				If TrayName.isSFrType3or4Trays Or TrayName.intSFType = 6 Then
					.BackupInFinal = .BackupInTR123
					.isFinalBackupOK = .isTR123ResultOK
					.HeadLossInFinal = .HeadLossInTR123
					
					If TrayName.intSFType = 6 Then
						.DcmEscVelocFtSFinal = .DcmEscVelocFtSStd
					Else
						.DcmEscVelocMSFinal = .DcmEscVelocMSTR123
					End If
				End If
            End If


			
			PnlName.BtmSlopeAngle = .BtmSlopeAngleFinal
			
			' This block runs after the branch above and can overwrite it. A new sieve model with
			' valve type 11 and no jet factor always takes its head loss, backup, OK flags and m/s
			' velocity from TR123.
			If TrayName.isNewSieveModel And TrayName.intValveTypeNum = 11 And Not _applySieveJetFactor Then
				.HeadLossInFinal = .HeadLossInTR123
				.BackupInFinal = .BackupInTR123
				.isFinalResultSFTROK = .isTR123ResultOK
				.isFinalBackupOK = .isTR123ResultOK
				.DcmEscVelocMSFinal = .DcmEscVelocMSTR123
			ElseIf Not TrayName.isSFrType3or4Trays And Not TrayName.intSFType = 6 Then 
				.HeadLossInFinal = .HeadLossInStd
				.DcmEscVelocFtSFinal = .DcmEscVelocFtSStd
				
				If TrayName.isProValve Then
                    If TrayName.intSFType <> 6 Then
                        .TotalFrothHtInFinal = .TotalFrothHtInNorPro
                        .isFinalResultSFTROK = True
                        .BackupInFinal = .BackupInBELLAVIA
                        .isFinalBackupOK = True
                    End If
                ElseIf TrayName.isNyeTrays Then
					.BackupInFinal = .BackupInGlitsch
					.isFinalBackupOK = True
				ElseIf TrayName.isNewBalMethod Or isNyeMSFandBTmethodBoolean Then 
                    .BackupInFinal = .BackupInBELLAVIA
                    .isFinalBackupOK = True
                Else
					.BackupInFinal = .BackupInGlitsch
                    .BackupInFinal = .BackupInBELLAVIA
                    .isFinalBackupOK = True
				End If
			End If
		End With
		
	End Sub
	
	Private Sub ComputeClearanceAndVelocity(ByVal TrayName As wTray, ByRef PnlName As Panel, ByRef PnlResName As wPnlRes)
		
		'Obtain Recommended Inlet Downcomer Clearance and
		'   Area of Inlet Downcomer Under Downcomer (for uprights)
		
        Dim LgtWeirInDcm As Double
		
		With PnlName
			
			' The weir length used is the bottom effective chord when flagged, and otherwise the
			' inlet weir length. It is copied into the chord so the panel always holds the length
			' used.
			If .isBtmEfChordLgtF Then
				LgtWeirInDcm = .DcmInBtmEfChordLgtFt
			Else
				LgtWeirInDcm = .WeirLgtInletFt
			End If

			If Not .isBtmEfChordLgtF Then .DcmInBtmEfChordLgtFt = LgtWeirInDcm
			
		End With
		
		With PnlResName
			
			' With a fixed escape velocity in an unfinished detailed design, area is rate ×
			' rtLiqFlow / velocity and clearance is 12 × area / length. For example, 0.5 cfs × 1 /
			' 0.5 ft/s gives 1 sq ft, and over 4 ft that is 3 in.
			If TrayName.isDetailDsg And Not TrayName.isDesignSet And PnlName.isDcmEscVelocF Then
				.DcmEscVelocFtSFinal = PnlName.DcmEscVelocFtS
				.AreaUDSqFt = TrayName.LiqRateCFS * .rtLiqFlow / .DcmEscVelocFtSFinal
				.ClearanceIn = 12 * .AreaUDSqFt / LgtWeirInDcm
			Else
				' Otherwise the panel clearance fixes the area: 4 ft × 3 in / 12 gives 1 sq ft. SF
				' type 2 gets velocity 0, and a zero area gets 100 in place of a division.
				.ClearanceIn = PnlName.ClearanceIn
				.AreaUDSqFt = LgtWeirInDcm * PnlName.ClearanceIn / 12
                If PnlName.intSFType = 2 Then
                    .DcmEscVelocFtSFinal = 0
                Else
                    If .AreaUDSqFt > 0 Then
                        .DcmEscVelocFtSFinal = TrayName.LiqRateCFS * .rtLiqFlow / .AreaUDSqFt
                    Else
                        .DcmEscVelocFtSFinal = 100
                    End If

                End If
            End If
			
		End With
		
		
	End Sub
	
	''' <summary>
	''' Gauss-Jordan inversion with full pivoting of an nOrder × nOrder matrix stored row by row in
	''' the flat array avArray, so entry (r, c) is at nOrder × r + c. For a 1 × 1 matrix [4], the
	''' result is [0.25].
	''' </summary>
	Private Sub InvertMatrixInPlace(ByRef avArray As Object, ByVal nOrder As Short, ByVal frebndt As Double)
		
        Dim dg2, dpivot, dpdlf, dpdmn As Double
		Dim ngv1, ngv, nsu1, nsu, nivot1, nivot As Short
		' nrc and ncc record the pivot column and pivot row found at each step, and their six
		' slots bound nOrder to 6.
		Dim nrc(5), ncc(5) As Short

        ' This value is squared again where it is used, giving a pivot floor of frebndt⁴; for
        ' example, 0.1 gives 0.0001.
        dpdmn = frebndt * frebndt
		dpdlf = 1
		nivot = -(nOrder)
		For ngv1 = 0 To nOrder - 1
			
			nivot = nivot + nOrder
			nrc(ngv1) = ngv1
			ncc(ngv1) = ngv1
			nsu = nivot + ngv1 ' Pivot Row  Index
			dpivot = avArray(nsu)
			
			' Searches the whole remaining lower-right block for the entry of largest magnitude.
			For nivot1 = ngv1 To nOrder - 1
				For ngv = ngv1 To nOrder - 1
					dg2 = avArray(nOrder * nivot1 + ngv)
					If Math.Abs(dpivot) < Math.Abs(dg2) Then
						dpivot = dg2
						nrc(ngv1) = ngv
						ncc(ngv1) = nivot1
					End If
				Next 
			Next 
			
			nivot1 = nrc(ngv1)
			' Swaps the pivot column into column ngv1, negating the entries moved; the final loop
			' undoes this swap and its sign.
			If nivot1 > ngv1 Then
				nsu1 = ngv1 - nOrder
				For ngv = 0 To nOrder - 1
					nsu1 = nsu1 + nOrder
					dg2 = -avArray(nsu1)
					nsu = nsu1 - ngv1 + nivot1
					avArray(nsu1) = avArray(nsu)
					avArray(nsu) = dg2
				Next 
			End If
			
			ngv = ncc(ngv1)
			' Swaps the pivot row into row ngv1 in the same negating way.
			If ngv > ngv1 Then
				nsu1 = nOrder * ngv1
				For nivot1 = 0 To nOrder - 1
					nsu = nsu1 + nivot1
					dg2 = -avArray(nsu)
					nsu = nOrder * ngv
					avArray(nsu1 + nivot1) = avArray(nsu + nivot1)
					avArray(nsu + nivot1) = dg2
				Next 
			End If
			
            If Math.Abs(dpdlf) < 10 ^ 40 Then dpdlf = dpdlf * dpivot
            ' A pivot smaller in magnitude than the floor is replaced by the floor, so the
            ' divisions below never divide by zero.
            If Math.Abs(dpivot) < dpdmn * dpdmn Then dpivot = dpdmn * dpdmn
			
			For ngv = 0 To nOrder - 1
				' Scales the pivot row, except its diagonal, by −1 / pivot.
				If ngv <> ngv1 Then avArray(nivot + ngv) = avArray(nivot + ngv) / -dpivot
			Next 
			
			For ngv = 0 To nOrder - 1
				nsu = nivot + ngv
				dg2 = avArray(nsu)
				For nivot1 = 0 To nOrder - 1
					nsu1 = nOrder * nivot1 + ngv
					' Eliminates using every entry outside the pivot row and column: a(i, j) +=
					' a(pivot, j) × a(i, pivot).
					If nivot1 <> ngv1 And ngv <> ngv1 Then avArray(nsu1) = dg2 * avArray(nOrder * nivot1 + ngv1) + avArray(nsu1)
				Next 
			Next 
			
			nivot1 = ngv1 - nOrder
			For ngv = 0 To nOrder - 1
				nivot1 = nivot1 + nOrder
				' Divides the pivot column by the pivot, and the diagonal then becomes 1 / pivot.
				If ngv <> ngv1 Then avArray(nivot1) = avArray(nivot1) / dpivot
			Next 
			avArray(ngv1 * nOrder + ngv1) = 1 / dpivot
			
		Next 
		
		' Undoes the interchanges in reverse order, with column swaps now acting on rows and row
		' swaps on columns. The last step never swaps, so the loop starts at nOrder − 2.
		For ngv1 = nOrder - 2 To 0 Step -1
			ngv = nrc(ngv1)
			If ngv > ngv1 Then
				nivot = nOrder * ngv1
				nivot1 = nOrder * ngv
				For nsu = 0 To nOrder - 1
					nsu1 = nivot + nsu
					dg2 = avArray(nsu1)
					ngv = nivot1 + nsu
					avArray(nsu1) = -avArray(ngv)
					avArray(ngv) = dg2
				Next 
			End If
			nsu = ncc(ngv1)
			If nsu > ngv1 Then
				nivot = ngv1 - nOrder
				For nivot1 = 0 To nOrder - 1
					nivot = nivot + nOrder
					dg2 = avArray(nivot)
					ngv = nivot - ngv1 + nsu
					avArray(nivot) = -avArray(ngv)
					avArray(ngv) = dg2
				Next 
			End If
		Next 
		
    End Sub
End Class
End Namespace
