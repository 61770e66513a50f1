' Maps a small integer index to one of several separately named controls, such as lblDryDP0 to
' lblDryDP4, so calling code can treat them like an indexed array. The controls come from the tray
' results, HPT results, tray design, packing, mesh and tray details form objects. Every accessor
' except txtDetails reads mGlobalInfo.isLargeFonts on each call and takes the control from the XL
' form object when it is True, otherwise from the regular one. Each Select ends in Case Else, so
' any index not listed, including negatives, resolves to a fixed default control instead of
' raising an error. The accessors keep no state of their own beyond those form fields and the
' flag, so they can be called in any order.
Option Strict Off
Option Explicit On

Partial Public Class LoadingsMain

	''' <summary>
	''' Returns one of lblMaxDcmLoading0 to lblMaxDcmLoading4. For example, intIndex 3 yields
	''' lblMaxDcmLoading3 on whichever form the flag selects, while 5, 7 or -1 all fall through to
	''' lblMaxDcmLoading0. The result is assigned to the function name, and every path through the
	''' Select assigns it, so the caller always receives whatever that form member holds.
	''' </summary>
	Private Function lblMaxDcmLoading(ByVal intIndex As Short) As System.Windows.Forms.Label
		' The flag is read on every call, not cached. A control reference obtained before the flag
		' changes still points at the form that was chosen at that time.
		If mGlobalInfo.isLargeFonts Then
			' With evaluates mfrmTrayResultsXL once for the whole block. If that field is Nothing,
			' the first member access inside throws NullReferenceException rather than returning
			' Nothing.
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblMaxDcmLoading = .lblMaxDcmLoading4
					Case 3
						lblMaxDcmLoading = .lblMaxDcmLoading3
					Case 2
						lblMaxDcmLoading = .lblMaxDcmLoading2
					Case 1
						lblMaxDcmLoading = .lblMaxDcmLoading1
					' Case Else serves both as the index 0 case and as the catch-all. An
					' out-of-range index therefore quietly writes to or reads from the 0 control
					' instead of failing.
					Case Else
						lblMaxDcmLoading = .lblMaxDcmLoading0
				End Select
			End With
		Else
			' The regular branch repeats the XL branch case for case. A new index added to one
			' branch must also be added to the other, or the two font modes will resolve that
			' index to different controls.
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblMaxDcmLoading = .lblMaxDcmLoading4
					Case 3
						lblMaxDcmLoading = .lblMaxDcmLoading3
					Case 2
						lblMaxDcmLoading = .lblMaxDcmLoading2
					Case 1
						lblMaxDcmLoading = .lblMaxDcmLoading1
					Case Else
						lblMaxDcmLoading = .lblMaxDcmLoading0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Uses the same five-way mapping for lblDryDP0 to lblDryDP4. For example, intIndex 2 gives
	''' lblDryDP2, and any value outside 1 to 4 gives lblDryDP0.
	''' </summary>
	Private Function lblDryDP(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblDryDP = .lblDryDP4
					Case 3
						lblDryDP = .lblDryDP3
					Case 2
						lblDryDP = .lblDryDP2
					Case 1
						lblDryDP = .lblDryDP1
					Case Else
						lblDryDP = .lblDryDP0
				End Select
			End With
		Else
			' The non-XL path draws from mfrmTrayResults, the same form object used by the other
			' tray results label accessors.
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblDryDP = .lblDryDP4
					Case 3
						lblDryDP = .lblDryDP3
					Case 2
						lblDryDP = .lblDryDP2
					Case 1
						lblDryDP = .lblDryDP1
					Case Else
						lblDryDP = .lblDryDP0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Maps intIndex 1 to 4 to lblEq13Flood1 to lblEq13Flood4, and anything else, 0 included, to
	''' lblEq13Flood0.
	''' </summary>
	Private Function lblEq13Flood(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblEq13Flood = .lblEq13Flood4
					Case 3
						lblEq13Flood = .lblEq13Flood3
					Case 2
						lblEq13Flood = .lblEq13Flood2
					Case 1
						lblEq13Flood = .lblEq13Flood1
					Case Else
						lblEq13Flood = .lblEq13Flood0
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblEq13Flood = .lblEq13Flood4
					Case 3
						lblEq13Flood = .lblEq13Flood3
					Case 2
						lblEq13Flood = .lblEq13Flood2
					Case 1
						lblEq13Flood = .lblEq13Flood1
					Case Else
						lblEq13Flood = .lblEq13Flood0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Returns lblDcmExitVelocity0 to lblDcmExitVelocity4 by the same rule. For example, intIndex 4
	''' selects lblDcmExitVelocity4 and intIndex 9 selects lblDcmExitVelocity0.
	''' </summary>
	Private Function lblDcmExitVelocity(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblDcmExitVelocity = .lblDcmExitVelocity4
					Case 3
						lblDcmExitVelocity = .lblDcmExitVelocity3
					Case 2
						lblDcmExitVelocity = .lblDcmExitVelocity2
					Case 1
						lblDcmExitVelocity = .lblDcmExitVelocity1
					Case Else
						lblDcmExitVelocity = .lblDcmExitVelocity0
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblDcmExitVelocity = .lblDcmExitVelocity4
					Case 3
						lblDcmExitVelocity = .lblDcmExitVelocity3
					Case 2
						lblDcmExitVelocity = .lblDcmExitVelocity2
					Case 1
						lblDcmExitVelocity = .lblDcmExitVelocity1
					Case Else
						lblDcmExitVelocity = .lblDcmExitVelocity0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Maps the index to lblHeadLoss0 through lblHeadLoss4, with the 0 label as the default for
	''' every value not between 1 and 4.
	''' </summary>
	Private Function lblHeadLoss(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblHeadLoss = .lblHeadLoss4
					Case 3
						lblHeadLoss = .lblHeadLoss3
					Case 2
						lblHeadLoss = .lblHeadLoss2
					Case 1
						lblHeadLoss = .lblHeadLoss1
					Case Else
						lblHeadLoss = .lblHeadLoss0
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblHeadLoss = .lblHeadLoss4
					Case 3
						lblHeadLoss = .lblHeadLoss3
					Case 2
						lblHeadLoss = .lblHeadLoss2
					Case 1
						lblHeadLoss = .lblHeadLoss1
					Case Else
						lblHeadLoss = .lblHeadLoss0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' The accessor name carries a Tray suffix that the controls lack. It returns lblCapacity0 to
	''' lblCapacity4 from the tray results forms, which keeps these separate from the HPT TextBoxes
	''' that txtCapacityTrayHPT returns.
	''' </summary>
	Private Function lblCapacityTray(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblCapacityTray = .lblCapacity4
					Case 3
						lblCapacityTray = .lblCapacity3
					Case 2
						lblCapacityTray = .lblCapacity2
					Case 1
						lblCapacityTray = .lblCapacity1
					Case Else
						lblCapacityTray = .lblCapacity0
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblCapacityTray = .lblCapacity4
					Case 3
						lblCapacityTray = .lblCapacity3
					Case 2
						lblCapacityTray = .lblCapacity2
					Case 1
						lblCapacityTray = .lblCapacity1
					Case Else
						lblCapacityTray = .lblCapacity0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Five-way lookup of lblPctDcmBackup0 to lblPctDcmBackup4. Values outside 1 to 4 resolve to
	''' lblPctDcmBackup0.
	''' </summary>
	Private Function lblPctDcmBackup(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblPctDcmBackup = .lblPctDcmBackup4
					Case 3
						lblPctDcmBackup = .lblPctDcmBackup3
					Case 2
						lblPctDcmBackup = .lblPctDcmBackup2
					Case 1
						lblPctDcmBackup = .lblPctDcmBackup1
					Case Else
						lblPctDcmBackup = .lblPctDcmBackup0
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblPctDcmBackup = .lblPctDcmBackup4
					Case 3
						lblPctDcmBackup = .lblPctDcmBackup3
					Case 2
						lblPctDcmBackup = .lblPctDcmBackup2
					Case 1
						lblPctDcmBackup = .lblPctDcmBackup1
					Case Else
						lblPctDcmBackup = .lblPctDcmBackup0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Returns lblResidenceTime0 to lblResidenceTime4 on the form that the current flag chooses,
	''' with index 0 and all unlisted values sharing the 0 label.
	''' </summary>
	Private Function lblResidenceTime(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblResidenceTime = .lblResidenceTime4
					Case 3
						lblResidenceTime = .lblResidenceTime3
					Case 2
						lblResidenceTime = .lblResidenceTime2
					Case 1
						lblResidenceTime = .lblResidenceTime1
					Case Else
						lblResidenceTime = .lblResidenceTime0
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblResidenceTime = .lblResidenceTime4
					Case 3
						lblResidenceTime = .lblResidenceTime3
					Case 2
						lblResidenceTime = .lblResidenceTime2
					Case 1
						lblResidenceTime = .lblResidenceTime1
					Case Else
						lblResidenceTime = .lblResidenceTime0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Maps the index to lblSystemLimit0 to lblSystemLimit4. For example, intIndex 1 gives
	''' lblSystemLimit1 and -2 gives lblSystemLimit0.
	''' </summary>
	Private Function lblSystemLimit(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblSystemLimit = .lblSystemLimit4
					Case 3
						lblSystemLimit = .lblSystemLimit3
					Case 2
						lblSystemLimit = .lblSystemLimit2
					Case 1
						lblSystemLimit = .lblSystemLimit1
					Case Else
						lblSystemLimit = .lblSystemLimit0
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblSystemLimit = .lblSystemLimit4
					Case 3
						lblSystemLimit = .lblSystemLimit3
					Case 2
						lblSystemLimit = .lblSystemLimit2
					Case 1
						lblSystemLimit = .lblSystemLimit1
					Case Else
						lblSystemLimit = .lblSystemLimit0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' As with lblCapacityTray, the accessor name adds Tray but the controls are lblPressureDrop0
	''' to lblPressureDrop4. This lookup is distinct from lblPressureDropAbs, which returns the Abs
	''' labels.
	''' </summary>
	Private Function lblPressureDropTray(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblPressureDropTray = .lblPressureDrop4
					Case 3
						lblPressureDropTray = .lblPressureDrop3
					Case 2
						lblPressureDropTray = .lblPressureDrop2
					Case 1
						lblPressureDropTray = .lblPressureDrop1
					Case Else
						lblPressureDropTray = .lblPressureDrop0
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblPressureDropTray = .lblPressureDrop4
					Case 3
						lblPressureDropTray = .lblPressureDrop3
					Case 2
						lblPressureDropTray = .lblPressureDrop2
					Case 1
						lblPressureDropTray = .lblPressureDrop1
					Case Else
						lblPressureDropTray = .lblPressureDrop0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Returns lblPressureDropAbs0 to lblPressureDropAbs4, using the 0 label as the default for any
	''' index outside 1 to 4.
	''' </summary>
	Private Function lblPressureDropAbs(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblPressureDropAbs = .lblPressureDropAbs4
					Case 3
						lblPressureDropAbs = .lblPressureDropAbs3
					Case 2
						lblPressureDropAbs = .lblPressureDropAbs2
					Case 1
						lblPressureDropAbs = .lblPressureDropAbs1
					Case Else
						lblPressureDropAbs = .lblPressureDropAbs0
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblPressureDropAbs = .lblPressureDropAbs4
					Case 3
						lblPressureDropAbs = .lblPressureDropAbs3
					Case 2
						lblPressureDropAbs = .lblPressureDropAbs2
					Case 1
						lblPressureDropAbs = .lblPressureDropAbs1
					Case Else
						lblPressureDropAbs = .lblPressureDropAbs0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Five-way lookup of lblTurndown0 to lblTurndown4 on the flag-selected tray results form.
	''' </summary>
	Private Function lblTurndown(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblTurndown = .lblTurndown4
					Case 3
						lblTurndown = .lblTurndown3
					Case 2
						lblTurndown = .lblTurndown2
					Case 1
						lblTurndown = .lblTurndown1
					Case Else
						lblTurndown = .lblTurndown0
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblTurndown = .lblTurndown4
					Case 3
						lblTurndown = .lblTurndown3
					Case 2
						lblTurndown = .lblTurndown2
					Case 1
						lblTurndown = .lblTurndown1
					Case Else
						lblTurndown = .lblTurndown0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Maps the index to lblUnitReference0 through lblUnitReference4. Every value except 1 to 4
	''' lands on lblUnitReference0.
	''' </summary>
	Private Function lblUnitReference(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblUnitReference = .lblUnitReference4
					Case 3
						lblUnitReference = .lblUnitReference3
					Case 2
						lblUnitReference = .lblUnitReference2
					Case 1
						lblUnitReference = .lblUnitReference1
					Case Else
						lblUnitReference = .lblUnitReference0
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblUnitReference = .lblUnitReference4
					Case 3
						lblUnitReference = .lblUnitReference3
					Case 2
						lblUnitReference = .lblUnitReference2
					Case 1
						lblUnitReference = .lblUnitReference1
					Case Else
						lblUnitReference = .lblUnitReference0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Returns lblWeirLoad0 to lblWeirLoad4, following the same 4, 3, 2, 1, else-0 order as the
	''' other tray results accessors.
	''' </summary>
	Private Function lblWeirLoad(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 4
						lblWeirLoad = .lblWeirLoad4
					Case 3
						lblWeirLoad = .lblWeirLoad3
					Case 2
						lblWeirLoad = .lblWeirLoad2
					Case 1
						lblWeirLoad = .lblWeirLoad1
					Case Else
						lblWeirLoad = .lblWeirLoad0
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 4
						lblWeirLoad = .lblWeirLoad4
					Case 3
						lblWeirLoad = .lblWeirLoad3
					Case 2
						lblWeirLoad = .lblWeirLoad2
					Case 1
						lblWeirLoad = .lblWeirLoad1
					Case Else
						lblWeirLoad = .lblWeirLoad0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Returns a TextBox rather than a Label, and reads from the HPT results forms
	''' mfrmTrayHPTResultsXL or mfrmTrayHPTResults. For example, intIndex 4 gives txtCapacity4, and
	''' values outside 1 to 4 give txtCapacity0.
	''' </summary>
	Private Function txtCapacityTrayHPT(ByVal intIndex As Short) As System.Windows.Forms.TextBox
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayHPTResultsXL
				Select Case intIndex
					Case 4
						txtCapacityTrayHPT = .txtCapacity4
					Case 3
						txtCapacityTrayHPT = .txtCapacity3
					Case 2
						txtCapacityTrayHPT = .txtCapacity2
					Case 1
						txtCapacityTrayHPT = .txtCapacity1
					Case Else
						txtCapacityTrayHPT = .txtCapacity0
				End Select
			End With
		Else
			With mfrmTrayHPTResults
				Select Case intIndex
					Case 4
						txtCapacityTrayHPT = .txtCapacity4
					Case 3
						txtCapacityTrayHPT = .txtCapacity3
					Case 2
						txtCapacityTrayHPT = .txtCapacity2
					Case 1
						txtCapacityTrayHPT = .txtCapacity1
					Case Else
						txtCapacityTrayHPT = .txtCapacity0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Selects txtPressureDropAbs0 to txtPressureDropAbs4 from the flag-chosen HPT results form.
	''' These are TextBoxes, so callers can read or set their Text as with any TextBox.
	''' </summary>
	Private Function txtPressureDropAbsTrayHPT(ByVal intIndex As Short) As System.Windows.Forms.TextBox
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayHPTResultsXL
				Select Case intIndex
					Case 4
						txtPressureDropAbsTrayHPT = .txtPressureDropAbs4
					Case 3
						txtPressureDropAbsTrayHPT = .txtPressureDropAbs3
					Case 2
						txtPressureDropAbsTrayHPT = .txtPressureDropAbs2
					Case 1
						txtPressureDropAbsTrayHPT = .txtPressureDropAbs1
					Case Else
						txtPressureDropAbsTrayHPT = .txtPressureDropAbs0
				End Select
			End With
		Else
			With mfrmTrayHPTResults
				Select Case intIndex
					Case 4
						txtPressureDropAbsTrayHPT = .txtPressureDropAbs4
					Case 3
						txtPressureDropAbsTrayHPT = .txtPressureDropAbs3
					Case 2
						txtPressureDropAbsTrayHPT = .txtPressureDropAbs2
					Case 1
						txtPressureDropAbsTrayHPT = .txtPressureDropAbs1
					Case Else
						txtPressureDropAbsTrayHPT = .txtPressureDropAbs0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Maps the index to txtPressureDrop0 through txtPressureDrop4 on the HPT results forms, with
	''' txtPressureDrop0 as the default.
	''' </summary>
	Private Function txtPressureDropTrayHPT(ByVal intIndex As Short) As System.Windows.Forms.TextBox
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayHPTResultsXL
				Select Case intIndex
					Case 4
						txtPressureDropTrayHPT = .txtPressureDrop4
					Case 3
						txtPressureDropTrayHPT = .txtPressureDrop3
					Case 2
						txtPressureDropTrayHPT = .txtPressureDrop2
					Case 1
						txtPressureDropTrayHPT = .txtPressureDrop1
					Case Else
						txtPressureDropTrayHPT = .txtPressureDrop0
				End Select
			End With
		Else
			With mfrmTrayHPTResults
				Select Case intIndex
					Case 4
						txtPressureDropTrayHPT = .txtPressureDrop4
					Case 3
						txtPressureDropTrayHPT = .txtPressureDrop3
					Case 2
						txtPressureDropTrayHPT = .txtPressureDrop2
					Case 1
						txtPressureDropTrayHPT = .txtPressureDrop1
					Case Else
						txtPressureDropTrayHPT = .txtPressureDrop0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' The valid indices here are 16 and 18 to 22, not 0 to 4. 16 maps to lblLineName16 and 18 to
	''' 21 map to the matching control, while 17, 22 and every other value, 0 included, fall to
	''' lblLineName22.
	''' </summary>
	Private Function lblLineName(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 16
						lblLineName = .lblLineName16
					Case 18
						lblLineName = .lblLineName18
					Case 19
						lblLineName = .lblLineName19
					Case 20
						lblLineName = .lblLineName20
					Case 21
						lblLineName = .lblLineName21
					' Case Else is the only route to lblLineName22, so passing 17 returns the same
					' control as passing 22.
					Case Else
						lblLineName = .lblLineName22
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 16
						lblLineName = .lblLineName16
					Case 18
						lblLineName = .lblLineName18
					Case 19
						lblLineName = .lblLineName19
					Case 20
						lblLineName = .lblLineName20
					Case 21
						lblLineName = .lblLineName21
					Case Else
						lblLineName = .lblLineName22
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Lists 0 to 14 and 16 to 19 individually and uses lblUnits20 as the default. There is no Case
	''' 15, so intIndex 15 returns lblUnits20, as do 20 and any value above or below the listed
	''' ones.
	''' </summary>
	Private Function lblUnitsTrayResults(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 0
						lblUnitsTrayResults = .lblUnits0
					Case 1
						lblUnitsTrayResults = .lblUnits1
					Case 2
						lblUnitsTrayResults = .lblUnits2
					Case 3
						lblUnitsTrayResults = .lblUnits3
					Case 4
						lblUnitsTrayResults = .lblUnits4
					Case 5
						lblUnitsTrayResults = .lblUnits5
					Case 6
						lblUnitsTrayResults = .lblUnits6
					Case 7
						lblUnitsTrayResults = .lblUnits7
					Case 8
						lblUnitsTrayResults = .lblUnits8
					Case 9
						lblUnitsTrayResults = .lblUnits9
					Case 10
						lblUnitsTrayResults = .lblUnits10
					Case 11
						lblUnitsTrayResults = .lblUnits11
					Case 12
						lblUnitsTrayResults = .lblUnits12
					Case 13
						lblUnitsTrayResults = .lblUnits13
					Case 14
						lblUnitsTrayResults = .lblUnits14
					Case 16
						lblUnitsTrayResults = .lblUnits16
					Case 17
						lblUnitsTrayResults = .lblUnits17
					Case 18
						lblUnitsTrayResults = .lblUnits18
					Case 19
						lblUnitsTrayResults = .lblUnits19
					' This default covers both the intended index 20 and every unlisted value. Any
					' new lblUnits control therefore needs its own Case here and in the non-XL
					' branch.
					Case Else
						lblUnitsTrayResults = .lblUnits20
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 0
						lblUnitsTrayResults = .lblUnits0
					Case 1
						lblUnitsTrayResults = .lblUnits1
					Case 2
						lblUnitsTrayResults = .lblUnits2
					Case 3
						lblUnitsTrayResults = .lblUnits3
					Case 4
						lblUnitsTrayResults = .lblUnits4
					Case 5
						lblUnitsTrayResults = .lblUnits5
					Case 6
						lblUnitsTrayResults = .lblUnits6
					Case 7
						lblUnitsTrayResults = .lblUnits7
					Case 8
						lblUnitsTrayResults = .lblUnits8
					Case 9
						lblUnitsTrayResults = .lblUnits9
					Case 10
						lblUnitsTrayResults = .lblUnits10
					Case 11
						lblUnitsTrayResults = .lblUnits11
					Case 12
						lblUnitsTrayResults = .lblUnits12
					Case 13
						lblUnitsTrayResults = .lblUnits13
					Case 14
						lblUnitsTrayResults = .lblUnits14
					Case 16
						lblUnitsTrayResults = .lblUnits16
					Case 17
						lblUnitsTrayResults = .lblUnits17
					Case 18
						lblUnitsTrayResults = .lblUnits18
					Case 19
						lblUnitsTrayResults = .lblUnits19
					Case Else
						lblUnitsTrayResults = .lblUnits20
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Covers eight warning labels, lblWarning0 to lblWarning7. Index 7 and every value outside 0
	''' to 6 resolve to lblWarning7, so here the default is the highest label rather than the 0 one.
	''' </summary>
	Private Function lblWarningTrayResults(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				Select Case intIndex
					Case 0
						lblWarningTrayResults = .lblWarning0
					Case 1
						lblWarningTrayResults = .lblWarning1
					Case 2
						lblWarningTrayResults = .lblWarning2
					Case 3
						lblWarningTrayResults = .lblWarning3
					Case 4
						lblWarningTrayResults = .lblWarning4
					Case 5
						lblWarningTrayResults = .lblWarning5
					Case 6
						lblWarningTrayResults = .lblWarning6
					Case Else
						lblWarningTrayResults = .lblWarning7
				End Select
			End With
		Else
			With mfrmTrayResults
				Select Case intIndex
					Case 0
						lblWarningTrayResults = .lblWarning0
					Case 1
						lblWarningTrayResults = .lblWarning1
					Case 2
						lblWarningTrayResults = .lblWarning2
					Case 3
						lblWarningTrayResults = .lblWarning3
					Case 4
						lblWarningTrayResults = .lblWarning4
					Case 5
						lblWarningTrayResults = .lblWarning5
					Case 6
						lblWarningTrayResults = .lblWarning6
					Case Else
						lblWarningTrayResults = .lblWarning7
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Uses the same eight-label mapping as the tray results warnings but draws from
	''' mfrmTrayDesignXL or mfrmTrayDesign. Because both pairs of forms expose members named
	''' lblWarning0 to lblWarning7, only the With target decides which form's label comes back.
	''' </summary>
	Private Function lblWarningTrayDesign(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayDesignXL
				Select Case intIndex
					Case 0
						lblWarningTrayDesign = .lblWarning0
					Case 1
						lblWarningTrayDesign = .lblWarning1
					Case 2
						lblWarningTrayDesign = .lblWarning2
					Case 3
						lblWarningTrayDesign = .lblWarning3
					Case 4
						lblWarningTrayDesign = .lblWarning4
					Case 5
						lblWarningTrayDesign = .lblWarning5
					Case 6
						lblWarningTrayDesign = .lblWarning6
					Case Else
						lblWarningTrayDesign = .lblWarning7
				End Select
			End With
		Else
			With mfrmTrayDesign
				Select Case intIndex
					Case 0
						lblWarningTrayDesign = .lblWarning0
					Case 1
						lblWarningTrayDesign = .lblWarning1
					Case 2
						lblWarningTrayDesign = .lblWarning2
					Case 3
						lblWarningTrayDesign = .lblWarning3
					Case 4
						lblWarningTrayDesign = .lblWarning4
					Case 5
						lblWarningTrayDesign = .lblWarning5
					Case 6
						lblWarningTrayDesign = .lblWarning6
					Case Else
						lblWarningTrayDesign = .lblWarning7
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Returns lblWarning0 to lblWarning7 from mfrmPackingXL or mfrmPacking. Index 6 gives
	''' lblWarning6, and 8 or -1 give lblWarning7.
	''' </summary>
	Private Function lblWarningPack(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmPackingXL
				Select Case intIndex
					Case 0
						lblWarningPack = .lblWarning0
					Case 1
						lblWarningPack = .lblWarning1
					Case 2
						lblWarningPack = .lblWarning2
					Case 3
						lblWarningPack = .lblWarning3
					Case 4
						lblWarningPack = .lblWarning4
					Case 5
						lblWarningPack = .lblWarning5
					Case 6
						lblWarningPack = .lblWarning6
					Case Else
						lblWarningPack = .lblWarning7
				End Select
			End With
		Else
			With mfrmPacking
				Select Case intIndex
					Case 0
						lblWarningPack = .lblWarning0
					Case 1
						lblWarningPack = .lblWarning1
					Case 2
						lblWarningPack = .lblWarning2
					Case 3
						lblWarningPack = .lblWarning3
					Case 4
						lblWarningPack = .lblWarning4
					Case 5
						lblWarningPack = .lblWarning5
					Case 6
						lblWarningPack = .lblWarning6
					Case Else
						lblWarningPack = .lblWarning7
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Works the same way for the mesh forms mfrmMeshXL and mfrmMesh, again with lblWarning7 as the
	''' catch-all.
	''' </summary>
	Private Function lblWarningMesh(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmMeshXL
				Select Case intIndex
					Case 0
						lblWarningMesh = .lblWarning0
					Case 1
						lblWarningMesh = .lblWarning1
					Case 2
						lblWarningMesh = .lblWarning2
					Case 3
						lblWarningMesh = .lblWarning3
					Case 4
						lblWarningMesh = .lblWarning4
					Case 5
						lblWarningMesh = .lblWarning5
					Case 6
						lblWarningMesh = .lblWarning6
					Case Else
						lblWarningMesh = .lblWarning7
				End Select
			End With
		Else
			With mfrmMesh
				Select Case intIndex
					Case 0
						lblWarningMesh = .lblWarning0
					Case 1
						lblWarningMesh = .lblWarning1
					Case 2
						lblWarningMesh = .lblWarning2
					Case 3
						lblWarningMesh = .lblWarning3
					Case 4
						lblWarningMesh = .lblWarning4
					Case 5
						lblWarningMesh = .lblWarning5
					Case 6
						lblWarningMesh = .lblWarning6
					Case Else
						lblWarningMesh = .lblWarning7
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Takes no index and returns the optTriton radio button from the HPT results form the flag
	''' selects. Return exits at once, unlike the indexed accessors, which assign to the function
	''' name.
	''' </summary>
	Private Function optTriton() As System.Windows.Forms.RadioButton
		If mGlobalInfo.isLargeFonts Then
			Return mfrmTrayHPTResultsXL.optTriton
		Else
			Return mfrmTrayHPTResults.optTriton
		End If
	End Function

	''' <summary>
	''' Returns optSuperfrac from the same flag-selected HPT results form.
	''' </summary>
	Private Function optSuperfrac() As System.Windows.Forms.RadioButton
		If mGlobalInfo.isLargeFonts Then
			Return mfrmTrayHPTResultsXL.optSuperfrac
		Else
			Return mfrmTrayHPTResults.optSuperfrac
		End If
	End Function

	''' <summary>
	''' Returns optUltrafrac by the same rule as optTriton and optSuperfrac.
	''' </summary>
	Private Function optUltrafrac() As System.Windows.Forms.RadioButton
		If mGlobalInfo.isLargeFonts Then
			Return mfrmTrayHPTResultsXL.optUltrafrac
		Else
			Return mfrmTrayHPTResults.optUltrafrac
		End If
	End Function

	''' <summary>
	''' Covers six labels, lblHPT0 to lblHPT5, one more than the other HPT accessors. For example,
	''' intIndex 5 gives lblHPT5, and any value outside 1 to 5 gives lblHPT0.
	''' </summary>
	Private Function lblHPT(ByVal intIndex As Short) As System.Windows.Forms.Label
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayHPTResultsXL
				Select Case intIndex
					Case 5
						lblHPT = .lblHPT5
					Case 4
						lblHPT = .lblHPT4
					Case 3
						lblHPT = .lblHPT3
					Case 2
						lblHPT = .lblHPT2
					Case 1
						lblHPT = .lblHPT1
					Case Else
						lblHPT = .lblHPT0
				End Select
			End With
		Else
			With mfrmTrayHPTResults
				Select Case intIndex
					Case 5
						lblHPT = .lblHPT5
					Case 4
						lblHPT = .lblHPT4
					Case 3
						lblHPT = .lblHPT3
					Case 2
						lblHPT = .lblHPT2
					Case 1
						lblHPT = .lblHPT1
					Case Else
						lblHPT = .lblHPT0
				End Select
			End With
		End If
	End Function

	''' <summary>
	''' Returns the fraHiCapResults GroupBox itself rather than an indexed control inside it, chosen
	''' by the same font flag.
	''' </summary>
	Private Function fraHiCapResults() As System.Windows.Forms.GroupBox
		If mGlobalInfo.isLargeFonts Then
			Return mfrmTrayHPTResultsXL.fraHiCapResults
		Else
			Return mfrmTrayHPTResults.fraHiCapResults
		End If
	End Function

	''' <summary>
	''' Unlike every other indexed accessor here, it never reads mGlobalInfo.isLargeFonts and always
	''' uses mfrmTrayDetails. intIndex 1 to 4 pick txtDetails1 to txtDetails4, and any other value
	''' picks txtDetails0.
	''' </summary>
	Private Function txtDetails(ByVal intIndex As Short) As System.Windows.Forms.TextBox
		With mfrmTrayDetails
			Select Case intIndex
				Case 4
					txtDetails = .txtDetails4
				Case 3
					txtDetails = .txtDetails3
				Case 2
					txtDetails = .txtDetails2
				Case 1
					txtDetails = .txtDetails1
				Case Else
					txtDetails = .txtDetails0
			End Select
		End With
	End Function
End Class
