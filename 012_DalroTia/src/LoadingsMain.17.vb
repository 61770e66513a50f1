' Fills the tray design, standard results and high-capacity results forms of the loadings window
' from the TrayStd and TrayHP calculation objects. It does this when their DesignUpdate events
' fire or when a high-capacity tray type is picked. Every writer checks mGlobalInfo.isLargeFonts
' to choose between the normal and the XL copy of a form, though the design message text is
' written to both. UpdateTrayDesignAndResults fills the design grid and numbered warning list,
' pushes downcomer data and per-load visibility, and ends by calling UpdateTrayResults, which runs
' DisplayTrayResults once for each present load. Updates are skipped while misOptimization is set
' or while the target forms are not activated.
Option Strict Off
Option Explicit On

Imports System.Math
Imports DoubleDataType = System.Double
Imports KGTrayCalcDesign
Imports AlleRio
Imports QuanoTro
Imports VB = Microsoft.VisualBasic
Imports EvviVio

Partial Public Class LoadingsMain
#Region " Variable(s) Declaration "
#End Region

#Region " High Capacity Tray Calculations"
	''' <summary>
	''' Handles a tray type choice from either high-capacity results form: it sets TrayHP to that
	''' type, copies fixed downcomer geometry for type 6, writes the explanatory text for the type,
	''' and shows the matching form.
	''' </summary>
	Private Sub DisplayHPTResult(ByVal intHPType As Short) _
	Handles mfrmTrayHPTResultsXL.SelectHPTResult, mfrmTrayHPTResults.SelectHPTResult

		SetCursorToWait()
		' Both flags are raised before the type changes, so the next calculation rebuilds geometry
		' and reruns hydraulics for the new type.
		TrayHP.isGeomNeed = True
		TrayHP.isCalculationNeed = True
		If intHPType = 6 Then
			With TrayHP
				'No need to run Jet Flood and hydraulics
				.isCalculationNeed = False

				' For type 6 a weir height fixed on the standard tray is carried over, and a side
				' weir height that is not fixed is zeroed rather than left at its previous value.
				If TrayStd.DcmSide.isWeirHtF Then
					.DcmSide.WeirHtM = TrayStd.DcmSide.WeirHtM
				Else
					.DcmSide.WeirHtM = 0
				End If
				If TrayStd.DcmSide.isKickBackF Then .DcmSide.KickBackM = TrayStd.DcmSide.KickBackM
				If TrayStd.DcmSide.isBtmWdtF Then .DcmSide.BtmWdtM = TrayStd.DcmSide.BtmWdtM Else .DcmSide.BtmWdtM = 0
				' Centre downcomer values are copied only when the tray has a centre downcomer and
				' its weir height is fixed; otherwise its kickback and bottom width are left
				' untouched too.
				If .isCenterDcm And TrayStd.DcmCenter.isWeirHtF Then
					.DcmCenter.WeirHtM = TrayStd.DcmCenter.WeirHtM
					If TrayStd.DcmCenter.isKickBackF Then .DcmCenter.KickBackM = TrayStd.DcmCenter.KickBackM
					If TrayStd.DcmCenter.isBtmWdtF Then .DcmCenter.BtmWdtM = TrayStd.DcmCenter.BtmWdtM Else .DcmCenter.BtmWdtM = 0
				End If
				' Off-centre downcomers exist only above two passes; the to-shell downcomer takes
				' only its weir height, while the to-centre one also takes kickback and bottom
				' width.
				If .intPasses > 2 Then
					If TrayStd.DcmOffCenterToC.isWeirHtF Then .DcmOffCenterToC.WeirHtM = TrayStd.DcmOffCenterToC.WeirHtM
					If TrayStd.DcmOffCenterToS.isWeirHtF Then .DcmOffCenterToS.WeirHtM = TrayStd.DcmOffCenterToS.WeirHtM
					If TrayStd.DcmOffCenterToC.isKickBackF Then .DcmOffCenterToC.KickBackM = TrayStd.DcmOffCenterToC.KickBackM
					If TrayStd.DcmOffCenterToC.isBtmWdtF Then .DcmOffCenterToC.BtmWdtM = TrayStd.DcmOffCenterToC.BtmWdtM Else .DcmOffCenterToC.BtmWdtM = 0
				End If
				' Calculation is switched off only while the values are copied, so type 6 ends
				' with the same flag state as the other types.
				.isCalculationNeed = True
			End With
		End If
		TrayHP.intTrayTypeN = intHPType
		' Labels 4 and 5 get defaults here; type 4 overwrites both, while types 6 and 3 keep them.
		lblHPT(4).Text = "Please consult a CalvoMex engineer for a more accurate evaluation."
		lblHPT(5).Text = ""

		Dim blnWarning As Boolean = False

		' Only types 6, 3 and 4 set the frame title and labels 0 to 3; any other type leaves the
		' text from the previous selection.
		Select Case intHPType
			Case 6
				If optTriton.Checked = False Then optTriton.Checked = True
				fraHiCapResults.Text = "Expected range of Jet Flood to be achieved using TRITON® trays"
				lblHPT(0).Text = "Users may expect typical TRITON® tray applications to achieve 10% to 25% more capacity than"
				lblHPT(1).Text = "valve trays with the same diameter and tray spacing, especially in high liquid to vapor systems."
				lblHPT(2).Text = "Results shown above may be somewhat conservative compared to the results that may be achieved"
				lblHPT(3).Text = "from tray optimization, as the rating is based on the Jet Flood model."
			Case 3
				If optSuperfrac.Checked = False Then optSuperfrac.Checked = True
				fraHiCapResults.Text = "Expected range of Jet Flood to be achieved using SUPERFRAC® trays"
				' When the geometry check fails for type 3, only a message box is shown and labels
				' 0 to 3 keep whatever text they had before.
				If TrayHP.isGeometryOK = False Then
					blnWarning = True
					MsgBox("Side DC Top Width not sufficient for SUPERFRAC® design.", MsgBoxStyle.OkOnly, Nothing)
				Else
					lblHPT(0).Text = "Users may expect typical SUPERFRAC® tray applications to achieve 15% to 25% more capacity than"
					lblHPT(1).Text = "valve trays with the same diameter and tray spacing. Results shown above are based on the Jet Flood"
					lblHPT(2).Text = "model only and may be somewhat conservative compared to the results that are achieved from"
					lblHPT(3).Text = "an optimized design utilizing the various capacity && efficiency enhancement tray features."
				End If
			Case 4
				If optUltrafrac.Checked = False Then optUltrafrac.Checked = True
				fraHiCapResults.Text = "Expected range of Jet Flood to be achieved using ULTRA-FRAC® trays"
				lblHPT(0).Text = "For designs at certain diameters and especially small diameters, and for design at certain sets of"
				lblHPT(1).Text = "physical properties, the EVROVEL-TOWER® software designs ULTRA-FRAC® trays very conservatively. Users may"
				lblHPT(2).Text = "expect typical ULTRA-FRAC® tray applications to achieve 30% to 60% more capacity than conventional"
				lblHPT(3).Text = "valve trays with the same diameter and tray spacing. The results shown above may be somewhat"
				lblHPT(4).Text = "conservative compared to the results that may be achievable by thorough review of the mechanical"
				lblHPT(5).Text = "features of the trays. Please consult a CalvoMex engineer for a more accurate evaluation."
		End Select
		RefreshZoneHeaders()

		' Raised again after RefreshZoneHeaders, so geometry stays flagged for rebuild even if
		' that call cleared it.
		TrayHP.isGeomNeed = True
		If mGlobalInfo.isLargeFonts Then
			mfrmTrayHPTResultsXL.Visible = True
		Else
			mfrmTrayHPTResults.Visible = True
		End If

		SetCursorToDefault()
	End Sub

#End Region

#Region " Update Results Form (TrayParameters, Results) and Input Forms (Design, HiPerformance, Dcm) "
	''' <summary>
	''' Handles TrayStd.DesignUpdate: it walks rows 0 to 20 of the design grid, showing each value
	''' in red when it was user-fixed and in DarkOrchid bold when it breaks a limit, and collects
	''' numbered warnings into eight labels. It then shows the design message, outputs every
	''' downcomer, toggles per-load controls and finally refreshes the results form.
	''' </summary>
	Private Sub UpdateTrayDesignAndResults() Handles TrayStd.DesignUpdate
		Dim i, j, k As Short
		Dim intDec As String = ""
		Dim pValue As Double
		Dim blnIsRed As Boolean
		Dim blnWarning As Boolean
		Dim strWarning As String = ""
		Dim strMsg As String = ""

		If misOptimization Then Exit Sub

		' Nothing is drawn unless at least one of the design, results or high-capacity results
		' forms is open.
		If Not isTrayDesignActivated And Not isTrayResultsActivated And Not isTrayHPTResultsActivated Then Exit Sub

		'Reset labels 0 to 7 for warnings
		For i = 0 To 7
			lblWarningTrayDesign(i).Text = ""
		Next
		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayDesignXL
				.txtMessage.Text = ""
				.cmdWarning.Visible = False
				.txtMessage.Visible = True
				.fraWarn.Visible = False
				' j numbers the warnings shown in the list and restarts from zero on every update.
				j = 0
				.cmdResults.Enabled = False
			End With
		Else
			With mfrmTrayDesign
				.txtMessage.Text = ""
				.cmdWarning.Visible = False
				.txtMessage.Visible = True
				.fraWarn.Visible = False
				j = 0
				.cmdResults.Enabled = False
			End With
		End If

		' i is a grid row: rows 0 to 11 map to txtTray boxes, rows 13 to 17 only raise warnings,
		' and rows 12 and 18 to 20 have no case and do nothing.
		For i = 0 To 20

			blnIsRed = False
			blnWarning = False
			' "None" marks a row with no value to show; the display step below skips it.
			intDec = "None"

			With TrayStd
				Select Case i

					Case 0	'Tower Diameter
						pValue = .TwrDia
						intDec = "0.00"
						blnIsRed = .isTwrDiaF
						' The chord check is made only after a diameter exists, so an empty design
						' raises no chord warning.
						If .TwrDiaM > 0 Then
							If Not .isTopSideChordOK Then
								blnWarning = True
								strWarning = "Top side downcomer chord length is less than 55% of diameter. Use a larger side downcomer."
							End If
						End If

					Case 1	'Number of Units
						intDec = "0"
						pValue = .Units
						blnIsRed = .isUnitsF


					Case 2	'Valve Density
						pValue = .UnitsDens
						intDec = "0.00"
						blnIsRed = .isUnitsDensF
						If Not .isValveDensityObdeFenOK Then
							blnWarning = True
							strWarning = "Specified valve quantity may not be achievable - confirm with CalvoMex."
						End If

					Case 3	'Active Area
						pValue = .ActiveArea
						intDec = "0.000"

					Case 4	'Open Area
						blnIsRed = .ispctOpenAreaF
						' A fixed open area shows the fixed value rather than the computed
						' percentage.
						If blnIsRed Then
							pValue = .FixedPctOpenAreaQ
						Else
							pValue = .pctOpenArea
						End If
						intDec = "0.00"
						If Not .isPctOpenAreaOK Then
							blnWarning = True
							strWarning = "Percent open area greater than 20% is not recommended."
						End If

					Case 5, 6, 7, 8, 9 'Tray Spacing, Side DC Tray Spacing
						' Rows 5 to 9 map to spacing index 0 to 4, one per load; for example i = 7
						' reads TraySpacing(2) and its fixed flag.
						pValue = TraySpacing(i - 5)
						blnIsRed = mLoading.isTraySpacingF(i - 5)
						intDec = "0.00"

					Case 10	'Net Rise or Diameter, depending of valve type
						' VG-0 valves show NetRise with unit label 7, and VG10 valves show
						' NetRiseM scaled to millimetres with unit label 4 (0.0125 m shows as
						' 12.5). Any other valve leaves intDec as "None", so the box is not
						' rewritten and both unit labels are hidden.
						If isVG0TypeValve() Then
							intDec = "0.00"
							pValue = .NetRise(.FirstPanel)
							blnIsRed = .isNetRiseF
							lblTrayUnits(4).Visible = False
							lblTrayUnits(7).Visible = True
							If Not .isVG0NetRiseOK Then
								blnWarning = True
								strWarning = "Net rise for VG-0 valves exceeds design limit."
							End If
						Else
							If isVG10TypeValve() Then
								intDec = "0.0"
								pValue = .NetRiseM(.FirstPanel) * 1000.0				'Code and object are designed based off of m
								blnIsRed = .isNetRiseF
								lblTrayUnits(4).Visible = True
								lblTrayUnits(7).Visible = False
							Else
								lblTrayUnits(4).Visible = False
								lblTrayUnits(7).Visible = False
							End If
						End If
					Case 11		 'Effective Hole Diameter
						pValue = .HoleDia
						intDec = "0.000"
						blnIsRed = .isHoleDiaF

					Case 13
						If .TwrDiaM > 0 Then
							If Not .isBtmSideChordOK Then
								blnWarning = True
								strWarning = "Bottom side downcomer edge length is less than 55% of diameter. Tray efficiency may be affected."
							End If
						End If
					Case 14
						' The thresholds are in metres and checked smallest first: a 0.5 m tower
						' fails 0.3 but passes under 0.9, so it gets the 75% flood warning.
						If .TwrDiaM < 0.3 Then
							blnWarning = True
							strWarning = "For tower diameter less than 300mm (12""); design for less than 65% flood."
						ElseIf .TwrDiaM < 0.9 Then
							blnWarning = True
							strWarning = "For tower diameter less than 900mm (35.5""); design for less than 75% flood."
						End If

					Case 15
						If isSpacingSmall(0.3) Then
							blnWarning = True
							strWarning = "For tray spacing less than 300mm (12""); design for less than 65% flood."
						End If
					Case 16

					Case 17
						If Not .isFlowPathOK Then
							blnWarning = True
							strWarning = "Flow path length is less than design limit of 406 mm (16""). There is inadequate space for tray manway access."

						End If

				End Select
			End With

			' Only rows with a txtTray box and a format are written; each write first resets
			' colour, font and tooltip before any warning styling.
			If i < 12 And intDec <> "None" Then
				'Display input values(red) and results(black)
				txtTray(i).Text = Format(pValue, intDec)
				If blnIsRed Then
					txtTray(i).ForeColor = Color.Red
				Else
					txtTray(i).ForeColor = Color.Black
				End If
				FileSupport.SetTextBoxFont(txtTray(i), False)
				If mGlobalInfo.isLargeFonts Then
					mfrmTrayDesignXL.ToolTip1.SetToolTip(txtTray(i), "")
				Else
					mfrmTrayDesign.ToolTip1.SetToolTip(txtTray(i), "")
				End If

				If blnWarning Then
					' Rows 0 and 1 still add their warning to the list, but their box keeps its
					' red or black colour instead of the limit styling.
					If i > 1 Then

						txtTray(i).ForeColor = Color.DarkOrchid
						FileSupport.SetTextBoxFont(txtTray(i), True)
						If mGlobalInfo.isLargeFonts Then
							mfrmTrayDesignXL.ToolTip1.SetToolTip(txtTray(i), "Value exceeds design limit.")
						Else
							mfrmTrayDesign.ToolTip1.SetToolTip(txtTray(i), "Value exceeds design limit.")
						End If
					End If
				Else
				End If
			End If

			If blnWarning Then
				' Warnings are listed only when geometry, tray parameters, escape area and units
				' all pass, so a failed design shows no numbered list.
				If TrayStd.isGeometryOK And TrayStd.isTrayParamOK And TrayStd.isEscAreaOK And TrayStd.isUnitsOK Then
					j = j + 1
					' The warning goes into the first empty label. Str pads positive numbers with
					' a leading space, so the text reads like " 1. ...". When all eight labels are
					' full the text is dropped but j still advances.
					For k = 0 To 7
						If lblWarningTrayDesign(k).Text = "" Then
							lblWarningTrayDesign(k).Text = Str(j) & ". " & strWarning

							' The bottom-chord warning adds a hint line in the next label; k is
							' advanced so the hint sits directly below, and it is skipped if the
							' warning used the last label.
							If i = 13 And k < 7 Then
								k += 1
								lblWarningTrayDesign(k).Text = "     Try sloping the downcomers, or use a larger diameter."
							End If
							Exit For
						End If
					Next
				End If
			End If

		Next

		UpdateTrayDetailParameters()

		If Not misOptimization Then
			ResetMenuOptions()
		End If

		With TrayStd
			' strMsg is still empty here, so both forms' message tooltips are cleared while the
			' design message is written to both forms.
			mfrmTrayDesign.txtMessage.Text = .strDesignMsg
			mfrmTrayDesign.ToolTip1.SetToolTip(mfrmTrayDesign.txtMessage, strMsg)
			mfrmTrayDesignXL.txtMessage.Text = .strDesignMsg
			mfrmTrayDesignXL.ToolTip1.SetToolTip(mfrmTrayDesignXL.txtMessage, strMsg)

			OutputToDcm(.DcmSide)
			If .isCenterDcm Then OutputToDcm(.DcmCenter)
			If .intPasses > 2 Then
				OutputToDcm(.DcmOffCenterToS)
				OutputToDcm(.DcmOffCenterToC)
			End If

		End With

		' Set when any present load has good hydraulics; it decides between showing the warning
		' button and the "Hydraulics not calculated" message.
		Dim blnUnitsOKDummy As Boolean = False
		For i = 0 To 4
			'Wne a load is present, display
			If TrayStd.LoadByNumber(i).isLoadPresent Then
				lblTrayNum(i).Visible = True
				' The spacing box for load i is row i + 5 of the grid and is hidden together with
				' that load's labels.
				txtTray(i + 5).Visible = True
				lblLoad(i).Visible = True
				If TrayStd.LoadByNumber(i).isHydraulicsOK Then blnUnitsOKDummy = True
			Else
				lblTrayNum(i).Visible = False
				txtTray(i + 5).Visible = False
				lblLoad(i).Visible = False
			End If

		Next

		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayDesignXL
				.mnuToolsMain.Visible = True
				.mnuEstimateDiameter.Visible = True
				.mnuEstimateDowncomers.Visible = True
				' Downcomer estimation is offered only when the tower diameter is fixed.
				.mnuEstimateDowncomers.Enabled = TrayStd.isTwrDiaF
				If Not blnUnitsOKDummy Then strMsg = "Hydraulics not calculated."
				' When all four design checks pass, the warning button replaces the message box if
				' good hydraulics exist and label 0 holds a warning; without good hydraulics the
				' message becomes "Hydraulics not calculated". When a check fails, the design
				' message stays.
				If TrayStd.isGeometryOK And TrayStd.isEscAreaOK And TrayStd.isUnitsOK And TrayStd.isTrayParamOK Then
					If blnUnitsOKDummy Then
						If lblWarningTrayDesign(0).Text <> "" Then			'(Errors or Warnings
							.cmdWarning.Visible = True
							.txtMessage.Visible = False
						End If
					Else
						.txtMessage.Text = strMsg
						.ToolTip1.SetToolTip(.txtMessage, strMsg)
					End If
				End If
			End With
		Else
			With mfrmTrayDesign
				.mnuToolsMain.Visible = True
				.mnuEstimateDiameter.Visible = True
				.mnuEstimateDowncomers.Visible = True
				.mnuEstimateDowncomers.Enabled = TrayStd.isTwrDiaF
				If Not blnUnitsOKDummy Then strMsg = "Hydraulics not calculated."
				If TrayStd.isGeometryOK And TrayStd.isEscAreaOK And TrayStd.isUnitsOK And TrayStd.isTrayParamOK Then
					If blnUnitsOKDummy Then
						If lblWarningTrayDesign(0).Text <> "" Then		'(Errors or Warnings
							.cmdWarning.Visible = True
							.txtMessage.Visible = False
						End If
					Else
						.txtMessage.Text = strMsg
						.ToolTip1.SetToolTip(.txtMessage, strMsg)
					End If
				End If
			End With
		End If

		If isOCPositionActivated Then
			UpdateFieldsOnOCPosition()
		End If
		' Results are refreshed last so they follow the design values written above.
		UpdateTrayResults()
	End Sub


	''' <summary>
	''' Rebuilds the standard results form: it hides the warning buttons, relabels row 16 for the
	''' tray style, then fills or blanks each of the five load columns.
	''' </summary>
	Private Sub UpdateTrayResults()
		Dim i As Short

		If isTrayResultsActivated = False Then Exit Sub
		'Reset warning buttons
		For i = 0 To 4
			btnWarningTray(i).Visible = False
		Next i
		lblLineName(16).Visible = True
		lblUnitsTrayResults(13).Visible = True
		' Row 16 shows VH2 Dv/Dl in unit set 63 for sieve trays, blow rating in percent when that
		' field applies, and is hidden otherwise.
		If isSieveTray() Then
			lblLineName(16).Text = "VH2 Dv/Dl"
			lblUnitsTrayResults(13).Text = mUConv.strCurUnitName(63, False)
		Else
			If (isBlowRatingField) Then
				lblLineName(16).Text = "Blow Rating"
				lblUnitsTrayResults(13).Text = "%"
			Else
				lblLineName(16).Visible = False
				lblUnitsTrayResults(13).Visible = False
			End If
		End If
		For i = 0 To 4
			'If load is present then display results
			If TrayStd.LoadByNumber(i).isLoadPresent Then
				' RefreshTrayResultsFields shows or hides the column before DisplayTrayResults
				' writes its values, and the blow rating label visibility is set afterwards for
				' the same row-16 cases.
				RefreshTrayResultsFields(i, True)
				DisplayTrayResults(i, TrayStd.LoadByNumber(i))
				If (isBlowRatingField() Or isSieveTray()) Then
					lblBlowRating(i).Visible = True
				Else
					lblBlowRating(i).Visible = False
				End If
			Else
				RefreshTrayResultsFields(i, False)
			End If
		Next i
	End Sub

	''' <summary>
	''' Handles TrayHP.DesignUpdate: it hides the warning buttons, fills or blanks each load column
	''' of the high-capacity form, then sets the UF warning frame.
	''' </summary>
	Private Sub UpdateTrayHPTResults() Handles TrayHP.DesignUpdate
		Dim i As Short
		Dim isHydraulicsOK As Boolean

		If misOptimization Then Exit Sub
		If Not isTrayHPTResultsActivated Then Exit Sub

		For i = 0 To 4
			btnWarningTrayHPT(i).Visible = False
		Next
		Dim intLoadCounter As Short = 0
		isHydraulicsOK = False

		'Display results
		For i = 0 To 4
			If TrayHP.LoadByNumber(i).isLoadPresent Then
				RefreshTrayResultsFields(i, True)
				DisplayHPTResults(i, TrayHP.LoadByNumber(i))
				If TrayHP.LoadByNumber(i).isHydraulicsOK Then isHydraulicsOK = True
			Else
				RefreshTrayResultsFields(i, False)
			End If
		Next i

		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayHPTResultsXL
				' The UF warning frame shows only for UF trays in towers under 1.5 m, so a 1.2 m
				' UF tower shows it and a 1.8 m one does not.
				If TrayHP.isUFTrays And TrayHP.TwrDiaM < 1.5 Then
					.fraWarnUF.Visible = True
				Else
					.fraWarnUF.Visible = False
				End If
			End With
		Else
			With mfrmTrayHPTResults
				If TrayHP.isUFTrays And TrayHP.TwrDiaM < 1.5 Then
					.fraWarnUF.Visible = True
				Else
					.fraWarnUF.Visible = False
				End If

			End With
		End If
	End Sub

	''' <summary>
	''' Writes one load column of the standard results form: rows 3 to 23 each pick a value, text
	''' format, limit flag and target label, and the shared step below applies colour, font, tooltip
	''' and the load's warning button.
	''' </summary>
	Private Sub DisplayTrayResults(ByVal intLoadIndex As Short, ByVal pLoad As TrDZone)
		Dim i As Short
		Dim intDec As String
		Dim blnIsRed As Boolean
		Dim blnWarning As Boolean
		Dim objLabel As Object

		ResetTrayResFields()

		With pLoad
			For i = 3 To 23
				' Here intDec holds the finished display text, not a format string.
				intDec = "None"
				blnIsRed = False
				blnWarning = False

				Select Case i

					Case 3	'Percent of Jet FLooding
						' When the jet flood method fails, no value is formatted and the row is
						' flagged as a warning, so the label later reads "Error".
						If pLoad.isJetFldOK Then
							intDec = Format(.pctJetFldFinal, "0.00")
							If Not pLoad.isPctJetFldOK Then blnIsRed = True
						Else
							blnWarning = True
						End If
						objLabel = lblCapacityTray(intLoadIndex)

					Case 4	'Percent Downcomer Flooding
						intDec = Format(.pctDcmFld, "0.00")
						If Not .isPctDcmFldOK Then blnIsRed = True
						objLabel = lblDcmFlood(intLoadIndex)

					Case 5	'Downcomer Backup
						intDec = Format(.BackupFinal, "0.00")
						objLabel = lblDcmBackup(intLoadIndex)

					Case 6	'Downcomer velocity
						intDec = Format(.DcmEscVelocFinalMax, "0.00")
						If .isDcmEscVelocWarning(isPreferredVersion) Then blnIsRed = True
						objLabel = lblDcmExitVelocity(intLoadIndex)

					Case 7	'Dry DP
						intDec = Format(.PDropDryFinalNoWeep, "0.00")
						If Not .isPDropDryOK(isPreferredVersion) Then blnIsRed = True
						objLabel = lblDryDP(intLoadIndex)

					Case 8	'Pressure Drop
						intDec = Format(.PDropFinal, "0.00")
						objLabel = lblPressureDropTray(intLoadIndex)

					Case 9	'Absolute Pressure Drop
						intDec = Format(.PDropAbs, "0.00")
						objLabel = lblPressureDropAbs(intLoadIndex)

					Case 10	'CFactor
						intDec = Format(.CFactor, "0.0000")
						objLabel = lblCFactorTray(intLoadIndex)
					Case 11	'Weir Load
						intDec = Format(.WeirLoad, "0.00")
						If Not .isWeirLoadOK Then blnIsRed = True
						objLabel = lblWeirLoad(intLoadIndex)

					Case 12	'Height Over Weir
						intDec = Format(.HtOverWeir, "0.00")
						objLabel = lblCrest(intLoadIndex)

					Case 13	'Percent Downcomer Backup
						intDec = Format(.PctBackup, "0.0")
						If Not .isPctBackupOK(isPreferredVersion) Then blnIsRed = True
						objLabel = lblPctDcmBackup(intLoadIndex)

					Case 14	'Tray Head Loss
						intDec = Format(.HeadLossFinal, "0.00")
						If .isHeadLossWarning(isPreferredVersion) Then blnIsRed = True
						objLabel = lblHeadLoss(intLoadIndex)

					Case 15	'Residence Time
						intDec = Format(.ResidenceTimeMax, "0.0")
						objLabel = lblResidenceTime(intLoadIndex)

					Case 16	 'Blow Rating
						If (isSieveTray()) Then
							If (mUConv.intCurrentFFactorUnitID = 0) Then
								intDec = Format(.Vh2DVLM, "0.00")
							Else
								intDec = Format(.Vh2DVLFt, "0.00")
							End If
						Else
							' A negative blow rate shows as "N/A" but still goes through the limit
							' check.
							If .pctBlowRate < 0 Then
								intDec = "N/A"
							Else
								intDec = Format(.pctBlowRate, "0")
							End If
							If Not .ispctBlowRateOK Then blnIsRed = True
						End If
						objLabel = lblBlowRating(intLoadIndex)

					Case 17	 'System Limit
						intDec = Format(.SystemLimit, "0")
						objLabel = lblSystemLimit(intLoadIndex)

					Case 20	'% Turndown
						intDec = Format(.pctTurnDown, "0")
						objLabel = lblTurndown(intLoadIndex)

					Case 21	'Unit Reference Lights/Heavys
						If .isUnitRefLightsOK Then
							intDec = Format(.UnitRefLights, "0")
							' Heavies are appended only when the first panel has heavy units,
							' giving text such as "120 / 40".
							If TrayStd.FirstPanel.pctHeavys > 0 Then intDec = intDec & " / " & Format(.UnitRefHeavys, "0")
						Else
							intDec = "N/A"
							blnIsRed = True
						End If
						objLabel = lblUnitReference(intLoadIndex)

					Case 22
						intDec = Format(.pctFldEq13, "0")
						objLabel = lblEq13Flood(intLoadIndex)

					' Rows 18, 19 and 23 all fall here and write the same downcomer velocity to
					' the same label.
					Case Else
						intDec = Format(.DcmVelocity, "0.00")
						objLabel = lblMaxDcmLoading(intLoadIndex)
				End Select
				' Any limit or failure in any row shows this load's warning button, which
				' UpdateTrayResults hid beforehand.
				If blnIsRed Or blnWarning Then
					btnWarningTray(intLoadIndex).Visible = True
				End If

				If blnWarning Then
					intDec = "Error"
				End If

				If intDec <> "None" Then

					' Limit breaches and failures share the DarkOrchid bold style; only the
					' tooltip tells them apart.
					If blnIsRed Or blnWarning Then
						objLabel.ForeColor = Color.DarkOrchid
						FileSupport.SetLabelFont(objLabel, True, False)
						If mGlobalInfo.isLargeFonts Then
							If blnIsRed Then
								mfrmTrayResultsXL.ToolTip1.SetToolTip(objLabel, "Value exceeds design limit.")
							Else
								mfrmTrayResultsXL.ToolTip1.SetToolTip(objLabel, "Method failed to calculate.")
							End If
						Else
							If blnIsRed Then
								mfrmTrayResults.ToolTip1.SetToolTip(objLabel, "Value exceeds design limit.")
							Else
								mfrmTrayResults.ToolTip1.SetToolTip(objLabel, "Method failed to calculate.")
							End If

						End If
					Else
						objLabel.ForeColor = Color.Black
						If mGlobalInfo.isLargeFonts Then
							mfrmTrayResultsXL.ToolTip1.SetToolTip(objLabel, "")
						Else
							mfrmTrayResults.ToolTip1.SetToolTip(objLabel, "")
						End If

						FileSupport.SetLabelFont(objLabel, False, False)
					End If
					objLabel.Text = intDec

				End If

			Next i
		End With
	End Sub


#End Region

End Class
