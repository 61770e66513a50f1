' Splits the liquid and vapor load of a 3-, 4- or 6-pass tray among the panel results PnlD, PnlE,
' PnlF, PnlH, PnlG and PnlI. It does this either directly from ratios fixed on FirstPanel through
' SixthPanel, or by iterating until panel backups and pressure drops balance. The iterative path
' writes trial ratios into the panels and calls CalculateTrayPressureDrops each time, which must
' fill BackupInFinal, TotalFrothHtInFinal and PDropInFinal before residuals are read. Steps come
' from a finite-difference sensitivity matrix inverted by InvertMatrixInPlace, scaled by a line
' search that draws offsets from mFacAccum. A final CalculateTrayPressureDrops call runs on the
' resulting ratios.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Namespace KGTrayCalcDesign
Partial Public Class TrDTray

	''' <summary>
	''' Ratios are fractions of the whole tray; the search works in percent. On return
	''' blnDEPTolerance tells whether the balance was met or not attempted, and strError carries a
	''' resource message when it was not. blnNoPnlFlowCal skips the iteration and is passed on to
	''' the final pressure-drop call.
	''' </summary>
	Friend Sub CalculateTrayFlows(ByVal cDesignTray As KGTrayObjects.wTray, ByRef PnlD As KGTrayObjects.wPnlRes, ByRef PnlE As KGTrayObjects.wPnlRes, ByRef PnlF As KGTrayObjects.wPnlRes, ByRef PnlH As KGTrayObjects.wPnlRes, ByRef PnlG As KGTrayObjects.wPnlRes, ByRef PnlI As KGTrayObjects.wPnlRes, ByRef blnDEPTolerance As Boolean, ByRef strError As String, Optional ByVal blnNoPnlFlowCal As Boolean = False)
		Dim i, M As Short
		Dim blnDownComer, blnDEPMaxFound, blnDEPMinFound As Boolean
		Dim dblDP_LVF, dblDP_VLF, dblDP_VVF, dblDP_LLF, dblVTDEP, dblVTBackup, dblVTBackup2, dblShortchk As Double
		Dim dblDEPDelta, dblDEPMax, dblDEPMinFound As Double
		' Row-major M-by-M matrix: entry i + k*M holds the change in residual k per one-percent
		' step in variable i. After inversion it maps residuals to variable changes; 38 slots
		' cover the 6-by-6 case.
		Dim dblBackupMatrix(37) As Double
		' _B is the accepted base point in percent, _C the trial point and _Change the Newton
		' step; LLF/LVF are PnlD liquid/vapor, and VLF/VVF are PnlE liquid/vapor.
		Dim dblBackupError, StepSize, dblLLF_B, dblLVF_B, dblVLF_B, dblVVF_B, dblLLF_Change, dblLVF_Change, dblVLF_Change, dblVVF_Change, dblLLF_C, dblLVF_C, dblVLF_C, dblVVF_C As Double
		' Vapor percent for PnlF (VTVVF), PnlH (VTLVF) and PnlG (VTVLF), varied only when the
		' vapor tunnel extends into the outer channels.
		Dim dblVTVVF_B, dblVTLVF_B, dblVTVLF_B As Double
		Dim dblVTVVF_Change, dblVTLVF_Change, dblVTVLF_Change As Double
		Dim dblVTVVF_C, dblVTLVF_C, dblVTVLF_C As Double
		Dim dblMoveVar, LimSS As Double
		Dim intFComp, STCount, intIteration As Short
		Dim blnForward, blnBackFlag, blnChange As Boolean
		Dim intVTComp As Short
		' Only slots 1 and 2 are used, holding the errors of the two points compared in the fine
		' line search.
		Dim dblDEPBuffer(3) As Double

		' Defaults assume success; only the iterative branch clears the tolerance flag.
		blnDEPTolerance = True
		strError = ""
		Dim cTray As KGTrayObjects.wTray = cDesignTray
		cTray.isDistributionError = False

		' When blnForward is set, ratios are taken as given and the balance iteration is skipped.
		blnForward = False
		Select Case cTray.intPasses
			' One- and two-pass trays leave the panel ratios as passed in and are never iterated.
			Case 1, 2
				blnForward = True
			Case 3
				' 3-pass: D, E and F share the whole tray (sum 1), with D and F mirrored as outer
				' panels when only one liquid ratio is fixed.
				If FirstPanel.isrtLiqFlowF Or SecondPanel.isrtLiqFlowF Or ThirdPanel.isrtLiqFlowF Or FirstPanel.isrtVapFlowF Or SecondPanel.isrtVapFlowF Or ThirdPanel.isrtVapFlowF Then
					blnForward = True
					blnDownComer = True
					If FirstPanel.isrtLiqFlowF Then
						PnlD.rtLiqFlow = FirstPanel.rtLiqFlow
						If SecondPanel.isrtLiqFlowF Then
							PnlE.rtLiqFlow = SecondPanel.rtLiqFlow
						Else
							' E.g. FirstPanel liquid 0.3 gives D = 0.3, E = 1 - 0.6 = 0.4, and
							' then F = 1 - 0.3 - 0.4 = 0.3.
							PnlE.rtLiqFlow = 1 - PnlD.rtLiqFlow * 2
						End If
					ElseIf SecondPanel.isrtLiqFlowF Then
						PnlE.rtLiqFlow = SecondPanel.rtLiqFlow
						PnlD.rtLiqFlow = (1 - PnlE.rtLiqFlow) / 2
					ElseIf ThirdPanel.isrtLiqFlowF Then
						PnlD.rtLiqFlow = ThirdPanel.rtLiqFlow
						PnlE.rtLiqFlow = 1 - PnlD.rtLiqFlow * 2
					Else
						' No liquid ratio is fixed; without the tunnel extension, liquid is later
						' copied from vapor.
						blnDownComer = False
					End If
					PnlF.rtLiqFlow = 1 - PnlD.rtLiqFlow - PnlE.rtLiqFlow

					' With the tunnel extended, vapor panels are independent, so two vapor ratios
					' must be fixed; otherwise blnForward is cleared and the iteration solves the
					' split.
					If cTray.isVapTunnelinOC Then
						'3pass vt extend to OC
						If FirstPanel.isrtVapFlowF Then
							PnlD.rtVapFlow = FirstPanel.rtVapFlow
							If SecondPanel.isrtVapFlowF Then
								PnlE.rtVapFlow = SecondPanel.rtVapFlow
								PnlF.rtVapFlow = 1 - FirstPanel.rtVapFlow - SecondPanel.rtVapFlow
							ElseIf ThirdPanel.isrtVapFlowF Then
								PnlF.rtVapFlow = ThirdPanel.rtVapFlow
								PnlE.rtVapFlow = 1 - FirstPanel.rtVapFlow - ThirdPanel.rtVapFlow
							Else
								blnForward = False
							End If
						ElseIf SecondPanel.isrtVapFlowF And ThirdPanel.isrtVapFlowF Then
							PnlF.rtVapFlow = ThirdPanel.rtVapFlow
							PnlE.rtVapFlow = SecondPanel.rtVapFlow
							PnlD.rtVapFlow = 1 - SecondPanel.rtVapFlow - ThirdPanel.rtVapFlow
						Else
							blnForward = False
						End If

					Else

						' Without the tunnel extension, vapor is symmetric: F equals D and E takes
						' 1 - 2D.
						If FirstPanel.isrtVapFlowF Then
							PnlD.rtVapFlow = FirstPanel.rtVapFlow
							PnlE.rtVapFlow = 1 - PnlD.rtVapFlow * 2
							PnlF.rtVapFlow = PnlD.rtVapFlow
						ElseIf SecondPanel.isrtVapFlowF Then
							PnlE.rtVapFlow = SecondPanel.rtVapFlow
							PnlD.rtVapFlow = (1 - PnlE.rtVapFlow) / 2
							PnlF.rtVapFlow = PnlD.rtVapFlow
						ElseIf ThirdPanel.isrtVapFlowF Then
							PnlF.rtVapFlow = ThirdPanel.rtVapFlow
							PnlD.rtVapFlow = ThirdPanel.rtVapFlow
							PnlE.rtVapFlow = 1 - PnlD.rtVapFlow * 2
						Else
							' No vapor ratio fixed: vapor follows the liquid split.
							PnlD.rtVapFlow = PnlD.rtLiqFlow
							PnlE.rtVapFlow = 1 - PnlD.rtVapFlow * 2
							PnlF.rtVapFlow = PnlD.rtVapFlow
						End If
						'Calculate the Liquid Flow Rate

						If Not blnDownComer Then
							PnlD.rtLiqFlow = PnlD.rtVapFlow
							PnlE.rtLiqFlow = 1 - PnlD.rtLiqFlow * 2
							PnlF.rtLiqFlow = PnlD.rtLiqFlow
						End If

					End If

				End If
			' 4-pass: each half sums to 0.5 (D with E, F with H), and F/H mirror D/E. E.g.
			' FirstPanel liquid 0.2 gives D = 0.2, E = 0.3, F = 0.2, H = 0.3.
			Case 4
				blnDownComer = False
				If FirstPanel.isrtLiqFlowF Or SecondPanel.isrtLiqFlowF Or FirstPanel.isrtVapFlowF Or SecondPanel.isrtVapFlowF Then
					blnForward = True

					If FirstPanel.isrtLiqFlowF Or SecondPanel.isrtLiqFlowF Then
						blnDownComer = True

						If FirstPanel.isrtLiqFlowF Then
							PnlD.rtLiqFlow = FirstPanel.rtLiqFlow
						Else
							PnlD.rtLiqFlow = 0.5 - SecondPanel.rtLiqFlow
						End If
						If SecondPanel.isrtLiqFlowF Then
							PnlE.rtLiqFlow = SecondPanel.rtLiqFlow
						Else
							PnlE.rtLiqFlow = 0.5 - PnlD.rtLiqFlow
						End If
					End If

					' Runs even when no liquid ratio is fixed; D and E then still hold the values
					' passed in, and the non-tunnel branch below replaces them.
					PnlF.rtLiqFlow = PnlD.rtLiqFlow
					PnlH.rtLiqFlow = PnlE.rtLiqFlow

					If FirstPanel.isrtVapFlowF Or SecondPanel.isrtVapFlowF Then
						If FirstPanel.isrtVapFlowF Then
							PnlD.rtVapFlow = FirstPanel.rtVapFlow
							PnlE.rtVapFlow = 0.5 - FirstPanel.rtVapFlow
						End If
						' When both vapor ratios are fixed, this block runs last, so D is derived
						' from SecondPanel.
						If SecondPanel.isrtVapFlowF Then
							PnlE.rtVapFlow = SecondPanel.rtVapFlow
							PnlD.rtVapFlow = 0.5 - SecondPanel.rtVapFlow
						End If
					Else
						PnlD.rtVapFlow = PnlD.rtLiqFlow
						PnlE.rtVapFlow = 0.5 - PnlD.rtVapFlow
					End If

					' With the tunnel extended, each panel takes its own fixed vapor ratio, or 0.5
					' minus the stored ratio of its partner panel in the same half.
					If cTray.isVapTunnelinOC Then

						If SecondPanel.isrtVapFlowF Then
							PnlE.rtVapFlow = SecondPanel.rtVapFlow
						Else
							PnlE.rtVapFlow = 0.5 - FirstPanel.rtVapFlow
						End If

						If ThirdPanel.isrtVapFlowF Then
							PnlF.rtVapFlow = ThirdPanel.rtVapFlow
						Else
							PnlF.rtVapFlow = 0.5 - FourthPanel.rtVapFlow
						End If

						If FourthPanel.isrtVapFlowF Then
							PnlH.rtVapFlow = FourthPanel.rtVapFlow
						Else
							PnlH.rtVapFlow = 0.5 - ThirdPanel.rtVapFlow
						End If

					Else
						PnlF.rtVapFlow = PnlD.rtVapFlow
						PnlH.rtVapFlow = PnlE.rtVapFlow
						If Not blnDownComer Then
							PnlD.rtLiqFlow = PnlD.rtVapFlow
							PnlE.rtLiqFlow = 0.5 - PnlD.rtLiqFlow
							PnlF.rtLiqFlow = PnlD.rtLiqFlow
							PnlH.rtLiqFlow = PnlE.rtLiqFlow
						End If
					End If

				End If
			Case 6
				If FirstPanel.isrtLiqFlowF Or SecondPanel.isrtLiqFlowF Or FirstPanel.isrtVapFlowF Or SecondPanel.isrtVapFlowF Then
					blnForward = True
					blnDownComer = False

					If FirstPanel.isrtLiqFlowF Or SecondPanel.isrtLiqFlowF Or ThirdPanel.isrtLiqFlowF Then
						blnDownComer = True
						blnForward = True
						If FirstPanel.isrtLiqFlowF And SecondPanel.isrtLiqFlowF Then
							PnlD.rtLiqFlow = FirstPanel.rtLiqFlow
							PnlE.rtLiqFlow = SecondPanel.rtLiqFlow
							PnlF.rtLiqFlow = 0.5 - FirstPanel.rtLiqFlow - SecondPanel.rtLiqFlow
						ElseIf FirstPanel.isrtLiqFlowF And ThirdPanel.isrtLiqFlowF Then
							PnlD.rtLiqFlow = FirstPanel.rtLiqFlow
							PnlF.rtLiqFlow = ThirdPanel.rtLiqFlow
							PnlE.rtLiqFlow = 0.5 - FirstPanel.rtLiqFlow - ThirdPanel.rtLiqFlow
						ElseIf SecondPanel.isrtLiqFlowF And ThirdPanel.isrtLiqFlowF Then
							PnlE.rtLiqFlow = SecondPanel.rtLiqFlow
							PnlF.rtLiqFlow = ThirdPanel.rtLiqFlow
							PnlD.rtLiqFlow = 0.5 - SecondPanel.rtLiqFlow - ThirdPanel.rtLiqFlow
						End If
					End If

					' Vapor likewise needs a fixed pair; otherwise it copies the liquid split.
					If FirstPanel.isrtVapFlowF And SecondPanel.isrtVapFlowF Then
						PnlD.rtVapFlow = FirstPanel.rtVapFlow
						PnlE.rtVapFlow = SecondPanel.rtVapFlow
						PnlF.rtVapFlow = 0.5 - FirstPanel.rtVapFlow - SecondPanel.rtVapFlow
					ElseIf FirstPanel.isrtVapFlowF And ThirdPanel.isrtVapFlowF Then
						PnlD.rtVapFlow = FirstPanel.rtVapFlow
						PnlF.rtVapFlow = ThirdPanel.rtVapFlow
						PnlE.rtVapFlow = 0.5 - FirstPanel.rtVapFlow - ThirdPanel.rtVapFlow
					ElseIf SecondPanel.isrtVapFlowF And ThirdPanel.isrtVapFlowF Then
						PnlE.rtVapFlow = SecondPanel.rtVapFlow
						PnlF.rtVapFlow = ThirdPanel.rtVapFlow
						PnlD.rtVapFlow = 0.5 - SecondPanel.rtVapFlow - ThirdPanel.rtVapFlow
					Else
						PnlD.rtVapFlow = PnlD.rtLiqFlow
						PnlE.rtVapFlow = PnlE.rtLiqFlow
						PnlF.rtVapFlow = PnlF.rtLiqFlow
					End If

					If cTray.isVapTunnelinOC Then
						If FourthPanel.isrtVapFlowF Then
							PnlH.rtVapFlow = FourthPanel.rtVapFlow
						Else
							PnlH.rtVapFlow = 0.5 - FifthPanel.rtVapFlow - SixthPanel.rtVapFlow
						End If
						If FifthPanel.isrtVapFlowF Then
							PnlG.rtVapFlow = FifthPanel.rtVapFlow
						Else
							PnlG.rtVapFlow = 0.5 - FourthPanel.rtVapFlow - SixthPanel.rtVapFlow
						End If
						If SixthPanel.isrtVapFlowF Then
							PnlI.rtVapFlow = SixthPanel.rtVapFlow
						Else
							PnlI.rtVapFlow = 0.5 - FourthPanel.rtVapFlow - FifthPanel.rtVapFlow
						End If
					Else
						PnlH.rtVapFlow = PnlD.rtVapFlow
						PnlG.rtVapFlow = PnlE.rtVapFlow
						PnlI.rtVapFlow = PnlF.rtVapFlow
						' No liquid ratio fixed: liquid copies vapor.
						If Not blnDownComer Then
							PnlD.rtLiqFlow = PnlD.rtVapFlow
							PnlE.rtLiqFlow = PnlE.rtVapFlow
							PnlF.rtLiqFlow = PnlF.rtVapFlow
						End If
					End If

					' The second half mirrors the first half's liquid in every 6-pass outcome.
					PnlH.rtLiqFlow = PnlD.rtLiqFlow
					PnlG.rtLiqFlow = PnlE.rtLiqFlow
					PnlI.rtLiqFlow = PnlF.rtLiqFlow

				End If
		End Select

		' The sieve jet factor setting forces the direct path for any pass count.
		If _applySieveJetFactor Then blnForward = True

		' Iteration runs only when ratios were not fully fixed, the caller allows it, the tray is
		' not a baffle tray and intValveTypeNum is not 43.
		If Not blnNoPnlFlowCal And Not blnForward And Not cTray.isBaffleTray And cTray.intValveTypeNum <> 43 Then
			blnDEPTolerance = False
			dblLLF_B = PnlD.rtLiqFlow * 100
			dblLVF_B = PnlD.rtVapFlow * 100
			dblVLF_B = PnlE.rtLiqFlow * 100
			dblVVF_B = PnlE.rtVapFlow * 100
			dblVTVVF_B = PnlF.rtVapFlow * 100
			dblVTLVF_B = PnlH.rtVapFlow * 100
			dblVTVLF_B = PnlG.rtVapFlow * 100
			' Seeds are raised to at least 1 percent. D and E values, and F vapor except on
			' 3-pass, are capped at 40; H and G vapor get no upper cap.
			If dblLLF_B < 1 Then dblLLF_B = 1
			If dblLVF_B < 1 Then dblLVF_B = 1
			If dblVLF_B < 1 Then dblVLF_B = 1
			If dblVVF_B < 1 Then dblVVF_B = 1
			If dblVTVVF_B < 1 Then dblVTVVF_B = 1
			If dblVTLVF_B < 1 Then dblVTLVF_B = 1
			If dblVTVLF_B < 1 Then dblVTVLF_B = 1
			If dblLLF_B > 40 Then dblLLF_B = 40
			If dblLVF_B > 40 Then dblLVF_B = 40
			If dblVLF_B > 40 Then dblVLF_B = 40
			If dblVVF_B > 40 Then dblVVF_B = 40
			' On 3-pass, D, E and F share the whole tray rather than a half, so F vapor may start
			' up to 90 percent.
			If cTray.intPasses = 3 Then
				If dblVTVVF_B > 90 Then dblVTVVF_B = 90
			Else
				If dblVTVVF_B > 40 Then dblVTVVF_B = 40
			End If
			' Any active percent below 0.01 or above LimSS (49.99, or 30 once a 6-pass iteration
			' runs) adds a 10000 penalty to the error.
			dblVTDEP = 0.01
			LimSS = 49.99
			dblLLF_C = dblLLF_B
			dblLVF_C = dblLVF_B
			dblVLF_C = dblVLF_B
			dblVVF_C = dblVVF_B
			dblVTVVF_C = dblVTVVF_B
			dblVTLVF_C = dblVTLVF_B
			dblVTVLF_C = dblVTVLF_B
			blnBackFlag = False
			blnChange = False
			' At most 100 evaluations. Each one either builds a new Newton step (blnBackFlag
			' False) or tests one line-search point along the current step.
			For intIteration = 0 To 99
				Select Case cTray.intPasses
					Case 3
						' Trial point = base - Change * multiplier * StepSize. When blnChange is
						' set, the trial is first accepted as the new base, so the following
						' evaluation starts a fresh Newton step there.
						If blnBackFlag Or blnChange Then
							dblLLF_C = dblLLF_B - dblLLF_Change * dblDEPMinFound * StepSize
							dblLVF_C = dblLVF_B - dblLVF_Change * dblDEPMinFound * StepSize
							If cTray.isVapTunnelinOC Then
								dblVTVVF_C = dblVTVVF_B - dblVTVVF_Change * dblDEPMinFound * StepSize
							End If
							If blnChange Then
								blnChange = False
								dblLLF_B = dblLLF_C
								dblLVF_B = dblLVF_C
								dblVTVVF_B = dblVTVVF_C
							End If
						End If
						' 3-pass: F mirrors D liquid, and E takes the remainder of 1 for both
						' phases.
						PnlD.rtLiqFlow = dblLLF_C / 100
						PnlD.rtVapFlow = dblLVF_C / 100
						PnlF.rtLiqFlow = PnlD.rtLiqFlow
						If cTray.isVapTunnelinOC Then
							PnlF.rtVapFlow = dblVTVVF_C / 100
						Else
							PnlF.rtVapFlow = PnlD.rtVapFlow
						End If
						PnlE.rtLiqFlow = 1 - PnlD.rtLiqFlow - PnlF.rtLiqFlow
						PnlE.rtVapFlow = 1 - PnlD.rtVapFlow - PnlF.rtVapFlow
					Case 4
						If blnBackFlag Or blnChange Then
							dblLLF_C = dblLLF_B - dblLLF_Change * dblDEPMinFound * StepSize
							dblLVF_C = dblLVF_B - dblLVF_Change * dblDEPMinFound * StepSize
							If cTray.isVapTunnelinOC Then
								dblVTVVF_C = dblVTVVF_B - dblVTVVF_Change * dblDEPMinFound * StepSize
							End If
							If blnChange Then
								blnChange = False
								dblLLF_B = dblLLF_C
								dblLVF_B = dblLVF_C
								dblVTVVF_B = dblVTVVF_C
							End If
						End If
						PnlD.rtLiqFlow = dblLLF_C / 100
						PnlD.rtVapFlow = dblLVF_C / 100
						PnlF.rtLiqFlow = PnlD.rtLiqFlow
						If cTray.isVapTunnelinOC Then
							PnlF.rtVapFlow = dblVTVVF_C / 100
						Else
							PnlF.rtVapFlow = PnlD.rtVapFlow
						End If
						' 4-pass: E and H complete their halves to 0.5.
						PnlE.rtLiqFlow = 0.5 - PnlD.rtLiqFlow
						PnlE.rtVapFlow = 0.5 - PnlD.rtVapFlow
						PnlH.rtLiqFlow = 0.5 - PnlF.rtLiqFlow
						PnlH.rtVapFlow = 0.5 - PnlF.rtVapFlow
					Case 6
						If blnBackFlag Or blnChange Then
							dblLLF_C = dblLLF_B - dblLLF_Change * dblDEPMinFound * StepSize
							dblLVF_C = dblLVF_B - dblLVF_Change * dblDEPMinFound * StepSize
							dblVLF_C = dblVLF_B - dblVLF_Change * dblDEPMinFound * StepSize
							dblVVF_C = dblVVF_B - dblVVF_Change * dblDEPMinFound * StepSize
							If cTray.isVapTunnelinOC Then
								dblVTLVF_C = dblVTLVF_B - dblVTLVF_Change * dblDEPMinFound * StepSize
								dblVTVLF_C = dblVTVLF_B - dblVTVLF_Change * dblDEPMinFound * StepSize
							End If
							If blnChange Then
								blnChange = False
								dblLLF_B = dblLLF_C
								dblLVF_B = dblLVF_C
								dblVLF_B = dblVLF_C
								dblVVF_B = dblVVF_C
								dblVTLVF_B = dblVTLVF_C
								dblVTVLF_B = dblVTVLF_C
							End If
						End If
						PnlD.rtLiqFlow = dblLLF_C / 100
						PnlD.rtVapFlow = dblLVF_C / 100
						PnlE.rtLiqFlow = dblVLF_C / 100
						PnlE.rtVapFlow = dblVVF_C / 100
						' 6-pass: F completes D and E to 0.5; the second half mirrors liquid, and
						' mirrors vapor too when there is no tunnel.
						PnlF.rtLiqFlow = 0.5 - PnlD.rtLiqFlow - PnlE.rtLiqFlow
						PnlF.rtVapFlow = 0.5 - PnlD.rtVapFlow - PnlE.rtVapFlow
						PnlH.rtLiqFlow = PnlD.rtLiqFlow
						PnlG.rtLiqFlow = PnlE.rtLiqFlow
						PnlI.rtLiqFlow = PnlF.rtLiqFlow
						If cTray.isVapTunnelinOC Then
							PnlH.rtVapFlow = dblVTLVF_C / 100
							PnlG.rtVapFlow = dblVTVLF_C / 100
						Else
							PnlH.rtVapFlow = PnlD.rtVapFlow
							PnlG.rtVapFlow = PnlE.rtVapFlow
						End If
						PnlI.rtVapFlow = 0.5 - PnlH.rtVapFlow - PnlG.rtVapFlow
						' Tighter bound for 6-pass, where three panels share each half.
						LimSS = 30
				End Select

				' Intermediate evaluation with both flags False; the call after the loop passes
				' True.
				CalculateTrayPressureDrops(cDesignTray, PnlD, PnlE, PnlF, PnlH, PnlG, PnlI, False, False)

				' VB And binds tighter than Or, so the second group reads isSFrType3or4Trays Or
				' (isSFrWithMFTraysOr3T And Not isProValve). When the test holds, froth height
				' replaces backup as the balanced quantity.
				If (cTray.isNewSieveModel And cTray.intValveTypeNum = 11) Or ((cTray.isSFrType3or4Trays Or cTray.isSFrWithMFTraysOr3T And Not cTray.isProValve) And cTray.isNewBalMethod) Then
					dblVTBackup = PnlD.TotalFrothHtInFinal - PnlE.TotalFrothHtInFinal
				Else
					dblVTBackup = PnlD.BackupInFinal - PnlE.BackupInFinal
				End If

				' Each residual is a difference that is zero when the panels balance; dblShortchk
				' is their sum of squares.
				Select Case cTray.intPasses
					Case 3
						If cTray.isVapTunnelinOC Then
							dblDP_LVF = PnlD.PDropInFinal - PnlE.PDropInFinal
							dblDP_VLF = PnlD.PDropInFinal - PnlF.PDropInFinal
							dblShortchk = dblVTBackup * dblVTBackup + dblDP_LVF * dblDP_LVF + dblDP_VLF * dblDP_VLF
							If dblVTVVF_C < dblVTDEP Or dblVTVVF_C > LimSS Then dblShortchk = dblShortchk + 10000
						Else
							' Non-tunnel 3-pass: outer panels D and F together against twice the
							' centre panel E.
							dblDP_LVF = PnlD.PDropInFinal + PnlF.PDropInFinal - 2 * PnlE.PDropInFinal
							dblShortchk = dblVTBackup * dblVTBackup + dblDP_LVF * dblDP_LVF
						End If

					Case 4
						If cTray.isVapTunnelinOC Then
							dblDP_LVF = PnlD.PDropInFinal - PnlE.PDropInFinal
							dblDP_VLF = PnlF.PDropInFinal - PnlH.PDropInFinal
							dblShortchk = dblVTBackup * dblVTBackup + dblDP_LVF * dblDP_LVF + dblDP_VLF * dblDP_VLF
							If dblVTVVF_C < dblVTDEP Or dblVTVVF_C > LimSS Then dblShortchk = dblShortchk + 10000
						Else
							' Non-tunnel 4-pass: D+F against E+H.
							dblDP_LVF = PnlD.PDropInFinal + PnlF.PDropInFinal - (PnlE.PDropInFinal + PnlH.PDropInFinal)
							dblShortchk = dblVTBackup * dblVTBackup + dblDP_LVF * dblDP_LVF
						End If

					Case 6

						If (cTray.isNewSieveModel And cTray.intValveTypeNum = 11) Or ((cTray.isSFrType3or4Trays Or cTray.isSFrWithMFTraysOr3T And Not cTray.isProValve) And cTray.isNewBalMethod) Then
							dblVTBackup2 = PnlG.TotalFrothHtInFinal - PnlI.TotalFrothHtInFinal
						Else
							dblVTBackup2 = PnlG.BackupInFinal - PnlI.BackupInFinal
						End If

						If cTray.isVapTunnelinOC Then

							dblDP_LVF = PnlD.PDropInFinal - PnlE.PDropInFinal
							dblDP_LLF = PnlD.PDropInFinal - PnlF.PDropInFinal
							dblDP_VVF = PnlH.PDropInFinal - PnlG.PDropInFinal
							dblDP_VLF = PnlH.PDropInFinal - PnlI.PDropInFinal
							dblShortchk = dblVTBackup * dblVTBackup + dblVTBackup2 * dblVTBackup2 + dblDP_LVF * dblDP_LVF + dblDP_LLF * dblDP_LLF + dblDP_VVF * dblDP_VVF + dblDP_VLF * dblDP_VLF
							' follow section alerts same as in 3 pass vt
							If dblVTLVF_C < dblVTDEP Or dblVTLVF_C > LimSS Then dblShortchk = dblShortchk + 10000
							If dblVTVLF_C < dblVTDEP Or dblVTVLF_C > LimSS Then dblShortchk = dblShortchk + 10000
						Else
							dblDP_LVF = PnlD.PDropInFinal + PnlH.PDropInFinal - (PnlE.PDropInFinal + PnlG.PDropInFinal)
							dblDP_LLF = PnlF.PDropInFinal + PnlI.PDropInFinal - (PnlE.PDropInFinal + PnlG.PDropInFinal)
							dblShortchk = dblVTBackup * dblVTBackup + dblVTBackup2 * dblVTBackup2 + dblDP_LVF * dblDP_LVF + dblDP_LLF * dblDP_LLF
						End If
						If dblVLF_C < dblVTDEP Or dblVLF_C > LimSS Then dblShortchk = dblShortchk + 10000
						If dblVVF_C < dblVTDEP Or dblVVF_C > LimSS Then dblShortchk = dblShortchk + 10000
				End Select
				' Penalties steer line-search points away from ratios outside [0.01, LimSS]
				' percent.
				If dblLLF_C < dblVTDEP Or dblLLF_C > LimSS Then dblShortchk = dblShortchk + 10000
				If dblLVF_C < dblVTDEP Or dblLVF_C > LimSS Then dblShortchk = dblShortchk + 10000
				' Converged once the squared residual sum is below 0.001.
				If dblShortchk < 0.001 Then
					blnDEPTolerance = True
					cTray.isDistributionError = False

					Exit For
				End If
				' Line-search step: intVTComp is the phase, with 3 for coarse bracketing, then 2
				' and 1 for the fine search.
				If blnBackFlag Then
					dblBackupError = dblShortchk
					Select Case intVTComp
						' Fine search: compares two points whose offsets come from mFacAccum,
						' keeping the better side and lowering intFComp until it reaches 0.
						Case 1
							dblDEPBuffer(3 - STCount) = dblBackupError
							' With STCount 2 the error went to slot 1 and intFComp is unchanged;
							' with STCount 1 it went to slot 2 and intFComp drops by one.
							intFComp = intFComp + STCount - 2
							If intFComp > 0 Then
								' Slot 1 better: it becomes slot 2 and the next probe uses a
								' smaller offset. Otherwise dblMoveVar advances and the probe
								' moves past it.
								If dblDEPBuffer(2) > dblDEPBuffer(1) Then
									dblDEPBuffer(2) = dblDEPBuffer(1)
									STCount = 2
									intFComp = intFComp - 1
								Else
									dblMoveVar = dblMoveVar + mFacAccum(intFComp)
									dblDEPBuffer(1) = dblDEPBuffer(2)
									STCount = 1
								End If
								dblDEPMinFound = dblMoveVar + mFacAccum(intFComp)
							Else
								' Search done: take the better of the last two points, adding
								' 1/144 when slot 2 wins, and commit that multiplier on the next
								' pass via blnChange.
								If dblDEPBuffer(2) < dblDEPBuffer(1) Then
									dblMoveVar = dblMoveVar + 1 / 144
									dblBackupError = dblDEPBuffer(2)
								Else
									dblBackupError = dblDEPBuffer(1)
								End If
								dblDEPMinFound = dblMoveVar
								blnBackFlag = False
								blnChange = True
							End If
						' Phase 2 stores the first fine point and starts phase 1 at intFComp 8.
						Case 2
							intVTComp = 1
							dblDEPBuffer(2) = dblBackupError
							intFComp = intFComp - 1
							STCount = 2
							dblDEPMinFound = dblMoveVar + mFacAccum(intFComp)
						' Phase 3 starts at multiplier 1 and halves StepSize on a worse error or
						' doubles it on a better one. It hands over to the fine search once both
						' outcomes have occurred.
						Case 3
							If dblBackupError >= dblDEPMax Then
								If blnDEPMaxFound Then
									dblMoveVar = 0
									intVTComp = 2
									intFComp = 9
									dblDEPMinFound = mFacAccum(intFComp)
								Else
									StepSize = StepSize * 0.5
									' An error over 100 times the reference shrinks the step by a
									' further factor of 100; below 1e-6 the whole iteration stops.
									If dblBackupError > dblDEPMax * 100 Then StepSize = StepSize * 0.01
									If StepSize < 0.000001 Then Exit For
									blnDEPMinFound = True
								End If
							Else
								StepSize = StepSize * 2
								If blnDEPMinFound Then
									dblMoveVar = 0
									intVTComp = 2
									intFComp = 9
									dblDEPMinFound = mFacAccum(intFComp)
								Else
									' An improvement becomes the new reference error.
									dblDEPMax = dblBackupError
									blnDEPMaxFound = True
								End If
							End If
					End Select
				Else
					' New base point: record its error and build the sensitivity matrix by forward
					' differences of one percentage point.
					dblDEPMax = dblShortchk
					dblDEPDelta = 1
					Select Case cTray.intPasses
						Case 3, 4
							If cTray.isVapTunnelinOC Then
								M = 3
							Else
								M = 2
							End If
							' Each pass raises one variable by dblDEPDelta and restores the
							' previous one from its _C copy, so only one variable differs from the
							' base at a time.
							For i = 0 To M - 1
								Select Case i
									Case 0
										dblLLF_B = dblLLF_B + dblDEPDelta
									Case 1
										dblLLF_B = dblLLF_C
										dblLVF_B = dblLVF_B + dblDEPDelta
									Case 2
										dblLVF_B = dblLVF_C
										dblVTVVF_B = dblVTVVF_B + dblDEPDelta
								End Select
								' Ratios are rebuilt from the percentages by the same rules as the
								' main loop.
								PnlD.rtLiqFlow = dblLLF_B / 100
								PnlD.rtVapFlow = dblLVF_B / 100
								PnlF.rtLiqFlow = PnlD.rtLiqFlow
								If cTray.isVapTunnelinOC Then
									PnlF.rtVapFlow = dblVTVVF_B / 100
								Else
									PnlF.rtVapFlow = PnlD.rtVapFlow
								End If
								If cTray.intPasses = 3 Then
									PnlE.rtLiqFlow = 1 - PnlD.rtLiqFlow - PnlF.rtLiqFlow
									PnlE.rtVapFlow = 1 - PnlD.rtVapFlow - PnlF.rtVapFlow
								Else
									PnlE.rtLiqFlow = 0.5 - PnlD.rtLiqFlow
									PnlE.rtVapFlow = 0.5 - PnlD.rtVapFlow
									PnlH.rtLiqFlow = 0.5 - PnlF.rtLiqFlow
									PnlH.rtVapFlow = 0.5 - PnlF.rtVapFlow
								End If
								CalculateTrayPressureDrops(cDesignTray, PnlD, PnlE, PnlF, PnlH, PnlG, PnlI, False, False)
								If (cTray.isNewSieveModel And cTray.intValveTypeNum = 11) Or ((cTray.isSFrType3or4Trays Or cTray.isSFrWithMFTraysOr3T And Not cTray.isProValve) And cTray.isNewBalMethod) Then
									' Row 0, column i: change in the D-minus-E backup per percent
									' of variable i.
									dblBackupMatrix(i) = (PnlD.TotalFrothHtInFinal - PnlE.TotalFrothHtInFinal - dblVTBackup) / dblDEPDelta
								Else
									dblBackupMatrix(i) = (PnlD.BackupInFinal - PnlE.BackupInFinal - dblVTBackup) / dblDEPDelta
								End If
								' Pressure-drop residual slopes fill the following rows at stride
								' M.
								If cTray.isVapTunnelinOC Then
									dblBackupMatrix(i + 3) = (PnlD.PDropInFinal - PnlE.PDropInFinal - dblDP_LVF) / dblDEPDelta
									dblBackupMatrix(i + 6) = (If(cTray.intPasses = 3, PnlD.PDropInFinal - PnlF.PDropInFinal, PnlF.PDropInFinal - PnlH.PDropInFinal) - dblDP_VLF) / dblDEPDelta
								ElseIf cTray.intPasses = 3 Then
									dblBackupMatrix(i + 2) = (PnlD.PDropInFinal + PnlF.PDropInFinal - 2 * PnlE.PDropInFinal - dblDP_LVF) / dblDEPDelta
								Else
									dblBackupMatrix(i + 2) = (PnlD.PDropInFinal + PnlF.PDropInFinal - (PnlE.PDropInFinal + PnlH.PDropInFinal) - dblDP_LVF) / dblDEPDelta
								End If
							Next i
							' Restores the last perturbed variable; the other variable already
							' equals its _C value.
							dblLVF_B = dblLVF_C
							dblVTVVF_B = dblVTVVF_C

							' The products below read the result as the inverse, so each Change is
							' one inverse row times the residual vector (the Newton step, applied
							' with a minus sign).
							InvertMatrixInPlace(dblBackupMatrix, M, 0.0001)
							If cTray.isVapTunnelinOC Then
								dblLLF_Change = dblBackupMatrix(0) * dblVTBackup + dblBackupMatrix(1) * dblDP_LVF + dblBackupMatrix(2) * dblDP_VLF
								dblLVF_Change = dblBackupMatrix(3) * dblVTBackup + dblBackupMatrix(4) * dblDP_LVF + dblBackupMatrix(5) * dblDP_VLF
								dblVTVVF_Change = dblBackupMatrix(6) * dblVTBackup + dblBackupMatrix(7) * dblDP_LVF + dblBackupMatrix(8) * dblDP_VLF
							Else
								dblLLF_Change = dblBackupMatrix(0) * dblVTBackup + dblBackupMatrix(1) * dblDP_LVF
								dblLVF_Change = dblBackupMatrix(2) * dblVTBackup + dblBackupMatrix(3) * dblDP_LVF
							End If
						Case 6

							If cTray.isVapTunnelinOC Then
								M = 6
							Else
								M = 4
							End If
							' 6-pass perturbs D and E liquid and vapor, plus H and G vapor when
							' the tunnel is extended. Rows are the two backup differences, then
							' two or four pressure-drop residuals.
							For i = 0 To M - 1
								Select Case i
									Case 0
										dblLLF_B = dblLLF_B + dblDEPDelta
									Case 1
										dblLLF_B = dblLLF_C
										dblLVF_B = dblLVF_B + dblDEPDelta
									Case 2
										dblLVF_B = dblLVF_C
										dblVLF_B = dblVLF_B + dblDEPDelta
									Case 3
										dblVLF_B = dblVLF_C
										dblVVF_B = dblVVF_B + dblDEPDelta
									Case 4
										dblVVF_B = dblVVF_C
										dblVTLVF_B = dblVTLVF_B + dblDEPDelta
									Case 5
										dblVTLVF_B = dblVTLVF_C
										dblVTVLF_B = dblVTVLF_B + dblDEPDelta
								End Select
								PnlD.rtLiqFlow = dblLLF_B / 100
								PnlD.rtVapFlow = dblLVF_B / 100
								PnlE.rtLiqFlow = dblVLF_B / 100
								PnlE.rtVapFlow = dblVVF_B / 100
								PnlF.rtLiqFlow = 0.5 - PnlD.rtLiqFlow - PnlE.rtLiqFlow
								PnlF.rtVapFlow = 0.5 - PnlD.rtVapFlow - PnlE.rtVapFlow
								If cTray.isVapTunnelinOC Then
									PnlH.rtVapFlow = dblVTLVF_B / 100
									PnlG.rtVapFlow = dblVTVLF_B / 100
								Else
									PnlH.rtVapFlow = PnlD.rtVapFlow
									PnlG.rtVapFlow = PnlE.rtVapFlow
								End If
								PnlH.rtLiqFlow = PnlD.rtLiqFlow
								PnlG.rtLiqFlow = PnlE.rtLiqFlow
								PnlI.rtLiqFlow = PnlF.rtLiqFlow
								PnlI.rtVapFlow = 0.5 - PnlH.rtVapFlow - PnlG.rtVapFlow
								CalculateTrayPressureDrops(cDesignTray, PnlD, PnlE, PnlF, PnlH, PnlG, PnlI, False, False)
								If (cTray.isNewSieveModel And cTray.intValveTypeNum = 11) Or ((cTray.isSFrType3or4Trays Or cTray.isSFrWithMFTraysOr3T And Not cTray.isProValve) And cTray.isNewBalMethod) Then
									dblBackupMatrix(i) = (PnlD.TotalFrothHtInFinal - PnlE.TotalFrothHtInFinal - dblVTBackup) / dblDEPDelta
								Else
									dblBackupMatrix(i) = (PnlD.BackupInFinal - PnlE.BackupInFinal - dblVTBackup) / dblDEPDelta
								End If
								If (cTray.isNewSieveModel And cTray.intValveTypeNum = 11) Or ((cTray.isSFrType3or4Trays Or cTray.isSFrWithMFTraysOr3T And Not cTray.isProValve) And cTray.isNewBalMethod) Then
									' Row 1: slope of the G-minus-I backup difference.
									dblBackupMatrix(i + M) = (PnlG.TotalFrothHtInFinal - PnlI.TotalFrothHtInFinal - dblVTBackup2) / dblDEPDelta
								Else
									dblBackupMatrix(i + M) = (PnlG.BackupInFinal - PnlI.BackupInFinal - dblVTBackup2) / dblDEPDelta
								End If

								If cTray.isVapTunnelinOC Then
									dblBackupMatrix(i + 12) = (PnlD.PDropInFinal - PnlE.PDropInFinal - dblDP_LVF) / dblDEPDelta
									dblBackupMatrix(i + 18) = (PnlD.PDropInFinal - PnlF.PDropInFinal - dblDP_LLF) / dblDEPDelta
									dblBackupMatrix(i + 24) = (PnlH.PDropInFinal - PnlG.PDropInFinal - dblDP_VVF) / dblDEPDelta
									dblBackupMatrix(i + 30) = (PnlH.PDropInFinal - PnlI.PDropInFinal - dblDP_VLF) / dblDEPDelta

								Else
									dblBackupMatrix(i + 8) = (PnlD.PDropInFinal + PnlH.PDropInFinal - (PnlE.PDropInFinal + PnlG.PDropInFinal) - dblDP_LVF) / dblDEPDelta
									dblBackupMatrix(i + 12) = (PnlF.PDropInFinal + PnlI.PDropInFinal - (PnlE.PDropInFinal + PnlG.PDropInFinal) - dblDP_LLF) / dblDEPDelta
								End If
							Next i

							dblVVF_B = dblVVF_C
							dblVTVLF_B = dblVTVLF_C

							' Same inversion for the 4- or 6-variable system.
							InvertMatrixInPlace(dblBackupMatrix, M, 0.0001)
							If cTray.isVapTunnelinOC Then
								dblLLF_Change = dblBackupMatrix(0) * dblVTBackup + dblBackupMatrix(1) * dblVTBackup2 + dblBackupMatrix(2) * dblDP_LVF + dblBackupMatrix(3) * dblDP_LLF + dblBackupMatrix(4) * dblDP_VVF + dblBackupMatrix(5) * dblDP_VLF
								dblLVF_Change = dblBackupMatrix(6) * dblVTBackup + dblBackupMatrix(7) * dblVTBackup2 + dblBackupMatrix(8) * dblDP_LVF + dblBackupMatrix(9) * dblDP_LLF + dblBackupMatrix(10) * dblDP_VVF + dblBackupMatrix(11) * dblDP_VLF
								dblVLF_Change = dblBackupMatrix(12) * dblVTBackup + dblBackupMatrix(13) * dblVTBackup2 + dblBackupMatrix(14) * dblDP_LVF + dblBackupMatrix(15) * dblDP_LLF + dblBackupMatrix(16) * dblDP_VVF + dblBackupMatrix(17) * dblDP_VLF
								dblVVF_Change = dblBackupMatrix(18) * dblVTBackup + dblBackupMatrix(19) * dblVTBackup2 + dblBackupMatrix(20) * dblDP_LVF + dblBackupMatrix(21) * dblDP_LLF + dblBackupMatrix(22) * dblDP_VVF + dblBackupMatrix(23) * dblDP_VLF
								dblVTLVF_Change = dblBackupMatrix(24) * dblVTBackup + dblBackupMatrix(25) * dblVTBackup2 + dblBackupMatrix(26) * dblDP_LVF + dblBackupMatrix(27) * dblDP_LLF + dblBackupMatrix(28) * dblDP_VVF + dblBackupMatrix(29) * dblDP_VLF
								dblVTVLF_Change = dblBackupMatrix(30) * dblVTBackup + dblBackupMatrix(31) * dblVTBackup2 + dblBackupMatrix(32) * dblDP_LVF + dblBackupMatrix(33) * dblDP_LLF + dblBackupMatrix(34) * dblDP_VVF + dblBackupMatrix(35) * dblDP_VLF
							Else
								dblLLF_Change = dblBackupMatrix(0) * dblVTBackup + dblBackupMatrix(1) * dblVTBackup2 + dblBackupMatrix(2) * dblDP_LVF + dblBackupMatrix(3) * dblDP_LLF
								dblLVF_Change = dblBackupMatrix(4) * dblVTBackup + dblBackupMatrix(5) * dblVTBackup2 + dblBackupMatrix(6) * dblDP_LVF + dblBackupMatrix(7) * dblDP_LLF
								dblVLF_Change = dblBackupMatrix(8) * dblVTBackup + dblBackupMatrix(9) * dblVTBackup2 + dblBackupMatrix(10) * dblDP_LVF + dblBackupMatrix(11) * dblDP_LLF
								dblVVF_Change = dblBackupMatrix(12) * dblVTBackup + dblBackupMatrix(13) * dblVTBackup2 + dblBackupMatrix(14) * dblDP_LVF + dblBackupMatrix(15) * dblDP_LLF
							End If
					End Select
					' Reset the line search: phase 3, multiplier 1, StepSize about 1/144, and this
					' base point's error as the reference.
					blnDEPMaxFound = False
					blnDEPMinFound = False
					intFComp = -1
					StepSize = 0.006944444
					dblDEPMax = dblShortchk
					intVTComp = 3
					STCount = 0
					dblMoveVar = 0
					dblDEPMinFound = 1
					blnBackFlag = True
				End If

			Next

			' Not converged within 100 evaluations, or the step collapsed: grade the result by the
			' last reference error.
			If Not blnDEPTolerance Then
				' Below 0.01 is accepted silently; below 0.1 gives warning 3732 without a
				' distribution error. Larger errors give 3785, and isDistributionError is set only
				' above 1.
				If dblDEPMax < 0.01 Then
					blnDEPTolerance = True
				ElseIf dblDEPMax < 0.1 Then
					cTray.isDistributionError = False
					strError = TrayCalcResources.StringTable.ReadString(3732)
					blnDEPTolerance = False
				Else
					strError = TrayCalcResources.StringTable.ReadString(3785)
					blnDEPTolerance = False
					If dblDEPMax > 1 Then cTray.isDistributionError = True
				End If
			End If
		End If
		' Final evaluation on the chosen ratios, passing True and the caller's blnNoPnlFlowCal; it
		' runs on every path.
		CalculateTrayPressureDrops(cDesignTray, PnlD, PnlE, PnlF, PnlH, PnlG, PnlI, True, blnNoPnlFlowCal)
		cTray = Nothing

	End Sub
End Class
End Namespace
