' Handles events raised by the loadings screen's child forms. It copies or deletes loads among
' five load slots, applies a chosen packing to zones, and opens efficiency, picture and warning
' popups. The copy and delete handler turns the user's 1-based load numbers into 0-based indexes
' before calling mLoading, then sets isLoadChange and redraws every zone. The efficiency and
' picture forms are each created once, the first time they are needed, and tracked by the
' isPackEffDefined and isPackPicturesDefined flags. The pack and mesh warning handlers fill an
' eight-label array in order, and each warning handler shows the warning frame on either the
' large-font or the standard results form, chosen by mGlobalInfo.isLargeFonts.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports KGTColumnTowerCalcDesign54
Imports KGCrystalReport
Imports AlleVan

Imports KGLLib
Imports KGPPack

Imports KGKOYLIB
Imports AlleVan.PackSupport

Partial Public Class LoadingsMain

	''' <summary>
	''' Receives the three text fields from the edit-loads form, with "Cancel" in the third field
	''' meaning the user backed out. Menu 22 copies one source load onto a destination range, and
	''' menu 23 passes a range to DeleteAndMoveZones. A blank end field makes the range a single
	''' load, and a reversed range is swapped. For example, source 2 with destinations 4 and 3
	''' becomes the range 3..4, which reaches Copy as source 1 and range 2..3.
	''' </summary>
	Private Sub ResponseToCopyLoads(ByVal strTx1 As String, ByVal strTx2 As String, ByVal strTx3 As String) _
		Handles mfrmEditLoads.ReturnFromCopy

		Dim intSourceNum As Short
		Dim intDestinNum As Short
		Dim intDestinNum2 As Short
		Dim intDummy As Short

		' A cancel ends the handler at once, so the edit form stays open and no refresh happens.
		If strTx3 = "Cancel" Then
			Exit Sub
		End If

		Select Case mintMenuID
			Case 22
				' Val returns 0 for non-numeric text, so an empty or invalid source fails the
				' 1-to-5 check below.
				intSourceNum = VB.Val(strTx1)
				intDestinNum = VB.Val(strTx2)
				If strTx3 = vbNullString Then intDestinNum2 = intDestinNum Else intDestinNum2 = VB.Val(strTx3)

				If (intSourceNum < 1) Or (intSourceNum > 5) Then
					MsgBox("Please specify Source Load Number between 1 and 5")
					Exit Sub
				ElseIf (intDestinNum < 1) Or (intDestinNum > 5) Or (intDestinNum2 > 5) Then
					MsgBox("Please specify Destination Load Number between 1 and 5")
					Exit Sub
				ElseIf intDestinNum2 < intDestinNum And intDestinNum2 > 0 Then
					intDummy = intDestinNum2
					intDestinNum2 = intDestinNum
					intDestinNum = intDummy
				End If

				' mLoading works with 0-based load indexes, while the user types 1 to 5.
				intSourceNum -= 1
				intDestinNum -= 1
				intDestinNum2 -= 1
				mLoading.Copy(intSourceNum, intDestinNum, intDestinNum2, False)

			Case 23
				intDestinNum = VB.Val(strTx1)
				If strTx2 = vbNullString Then intDestinNum2 = intDestinNum Else intDestinNum2 = VB.Val(strTx2)
				' Unlike the copy branch, this one swaps the range before validating it.
				If intDestinNum2 < intDestinNum And intDestinNum2 > 0 Then
					intDummy = intDestinNum2
					intDestinNum2 = intDestinNum
					intDestinNum = intDummy
				End If

				If (intDestinNum < 1) Or (intDestinNum > 5) Or (intDestinNum2 > 5) Then
					MsgBox("Please specify Load Numbers between 1 and 5")
					Exit Sub
				End If

				' The conversion to 0-based indexes happens only after validation has passed.
				intDestinNum -= 1
				intDestinNum2 -= 1
				mLoading.DeleteAndMoveZones(intDestinNum, intDestinNum2)

		End Select

		' Reached only when a branch completes. Each validation failure exits early, so the edit
		' form stays open for the user to correct the entry.
		isLoadChange = True

		Call SetCursorIndex(0)
		Call RefreshAllZones(True)
		txtZoneName(0).Focus()
		mfrmEditLoads.Close()

	End Sub


	''' <summary>
	''' Writes the chosen packing ID to the current load and to every other load that has no packing
	''' yet (ID 0), but only where isValidLoad accepts the load for "PACK". For example, with
	''' intLoadIndex 1 and IDs {5,0,0,7,0}, zones 1, 2 and 4 get the new ID, while zones 0 and 3
	''' keep 5 and 7. Each changed zone's labels are then redrawn.
	''' </summary>
	Private Sub SetPackingID(ByVal intID As Short) _
				    Handles mfrmGlobalMenus.SetPackingStyle
		Dim z As Short
		Dim isChosen As Boolean

		' misPackSelectionOn is True only while this loop updates zones, and is cleared after it.
		misPackSelectionOn = True
		For z = 0 To 4
			isChosen = False
			With mLoading
				If ((z = intLoadIndex) Or (.intPackingID(z) = 0)) And (.isValidLoad(z, "PACK")) Then
					.intPackingID(z) = intID
					isChosen = True
				End If
			End With
			If isChosen Then Call DisplayPackTypeAndSize(z, intID)
		Next z

		misPackSelectionOn = False
		txtDiameterPack(intLoadIndex).Focus()
		' Marks the pack design as changed.
		isPackDesignChange = True

	End Sub
	''' <summary>
	''' Fills a zone's category and size labels from mPackMain's tables for the given ID, and clears
	''' both labels for an ID of zero or less.
	''' </summary>
	Private Sub DisplayPackTypeAndSize(ByVal intZ As Short, ByVal intID As Short)

		If intID > 0 Then
			With lblSize(intZ)
				.Text = mPackMain.strPackingSize(intID)
				' ID 122 gets a gray label with the default cursor. Every other ID gets a white
				' label with the hand cursor.
				If intID = 122 Then
					.BackColor = Drawing.Color.LightGray
					.Cursor = Windows.Forms.Cursors.Default
				Else
					.BackColor = Drawing.Color.White
					.Cursor = Windows.Forms.Cursors.Hand
				End If
				' ID 148 switches the size label to a narrower font at the same size and style.
				' Every other ID gets the regular font.
				If intID = 148 Then
					.Font = New Font("Arial Narrow", .Font.Size, .Font.Style)
				Else
					.Font = New Font("Arial", .Font.Size, .Font.Style)
				End If
			End With
			lblCategory(intZ).Text = mPackMain.strPackingType(intID)
			lblSize(intZ).Text = mPackMain.strPackingSize(intID)
		Else
			lblCategory(intZ).Text = ""
			lblSize(intZ).Text = ""
		End If
	End Sub
	''' <summary>
	''' Opens the modal efficiency form for one zone. It hides every efficiency frame, then shows
	''' the single frame that matches the pack type of the zone's packing ID. The form is sized to
	''' that frame plus the TabV1 size.
	''' </summary>
	Private Sub DisplayEfficiency(ByVal intZoneIndex As Short) _
			Handles mfrmPacking.DisplayEfficiency,
				mfrmPackingXL.DisplayEfficiency

		Dim mIsMetallic As Boolean
		Dim mFormWidth, mFromHeight As Short

		' The efficiency form is created only once and reused on later calls.
		If Not isPackEffDefined Then
			mfrmEffPack = New frmEffPack
			isPackEffDefined = True
		End If

		With mfrmEffPack
			.Top = 0
			.fraFP.Visible = False
			.fraFPHC.Visible = False
			.fraISP.Visible = False
			.fraBX.Visible = False
			.fraSnow.Visible = False
			.fraCMR.Visible = False
			.fraCMRM.Visible = False
			.fraFR.Visible = False
			.fraFRM.Visible = False
			.fraGR.Visible = False
			.fraSIS.Visible = False
			.fraHP.Visible = False
			.fraIMTP.Visible = False
			.fraBetaP.Visible = False

			' Material type only matters for pack types 3 and 6, which have separate metal and
			' non-metal frames.
			If mPackMain.strMaterialType(mLoading.intPackingID(intZoneIndex)) = "METAL" Then
				mIsMetallic = True
			Else
				mIsMetallic = False
			End If

			' TabV1's size is added to the frame's size so the form has room around the visible
			' frame.
			mFormWidth = .TabV1.Width
			mFromHeight = .TabV1.Height

			' For a pack type not listed here, every frame stays hidden, and the form keeps the
			' title and size from its previous showing.
			Select Case mPackMain.intPackTypeFromID(mLoading.intPackingID(intZoneIndex))
				Case 1
					.Text = "FLEXIPAC® HC® Structured Packing Efficiency"
					.fraFPHC.Visible = True
					.fraFPHC.BringToFront()
					.Width = .fraFPHC.Width + mFormWidth
					.Height = .fraFPHC.Height + mFromHeight

				Case 2
					.Text = "FLEXIPAC® Structured Packing Efficiency"
					.fraFP.Visible = True
					.fraFP.BringToFront()
					.Width = .fraFP.Width + mFormWidth
					.Height = .fraFP.Height + mFromHeight

				Case 3
					.Text = "CASCADE MINI-RINGS® Random Packing Efficiency"
					If mIsMetallic Then
						.fraCMRM.Visible = True
						.fraCMRM.BringToFront()
						.Width = .fraCMRM.Width + mFormWidth
						.Height = .fraCMRM.Height + mFromHeight
					Else
						.fraCMR.Visible = True
						.fraCMR.BringToFront()
						.Width = .fraCMR.Width + mFormWidth
						.Height = .fraCMR.Height + mFromHeight
					End If

				Case 6
					.Text = "FLEXIRING® Random Packing Efficiency"
					If mIsMetallic Then
						.fraFRM.Visible = True
						.fraFRM.BringToFront()
						.Width = .fraFRM.Width + mFormWidth
						.Height = .fraFRM.Height + mFromHeight
					Else
						.fraFR.Visible = True
						.fraFR.BringToFront()
						.Width = .fraFR.Width + mFormWidth
						.Height = .fraFR.Height + mFromHeight
					End If

				Case 7
					.Text = "Super INTALOX® Saddles Efficiency"
					.fraSIS.Visible = True
					.fraSIS.BringToFront()
					.Width = .fraSIS.Width + mFormWidth
					.Height = .fraSIS.Height + mFromHeight

				Case 9
					.Text = "HY-PAK® Random Packing Efficiency"
					.fraHP.Visible = True
					.fraHP.BringToFront()
					.Width = .fraHP.Width + mFormWidth
					.Height = .fraHP.Height + mFromHeight

				Case 10
					.Text = "Wire Gauze Efficiency"
					.fraBX.Visible = True
					.fraBX.BringToFront()
					.Width = .fraBX.Width + mFormWidth
					.Height = .fraBX.Height + mFromHeight

				Case 11
					.Text = "SNOWFLAKE® Random Packing Efficiency"
					.fraSnow.Visible = True
					.fraSnow.BringToFront()
					.Width = .fraSnow.Width + mFormWidth
					.Height = .fraSnow.Height + mFromHeight

				Case 12
					.Text = "IMTP® Random Packing Efficiency"
					.fraIMTP.Visible = True
					.fraIMTP.BringToFront()
					.Width = .fraIMTP.Width + mFormWidth
					.Height = .fraIMTP.Height + mFromHeight

				Case 13
					.Text = "INTALOX® Structured Packing Efficiency"
					.fraISP.Visible = True
					.fraISP.BringToFront()
					.Width = .fraISP.Width + mFormWidth
					.Height = .fraISP.Height + mFromHeight

				Case 18
					.Text = "BETA RING® (Plastic) Random Packing Efficiency"
					.fraBetaP.Visible = True
					.fraBetaP.BringToFront()
					.Width = .fraBetaP.Width + mFormWidth
					.Height = .fraBetaP.Height + mFromHeight
			End Select

			.BringToFront()
			' ShowDialog blocks until the user closes the efficiency form.
			.ShowDialog()
		End With
	End Sub
	Private Sub ClosePicture() _
			Handles mfrmPictures.ClosePicture
		' Hides the form rather than closing it, so the single instance created in DisplayPicture
		' stays usable.
		mfrmPictures.Visible = False
	End Sub
	Private Sub CloseTrayPicture() _
		Handles mfrmSketch.ClosePicture
		mfrmSketch.Visible = False
	End Sub
	''' <summary>
	''' Moves the cursor to the clicked column, then shows one of the 22 packing picture frames
	''' (indexes 0 to 21) in a modal pictures form created once. The chosen index is stored in
	''' intPackPictIndex.
	''' </summary>
	Private Sub DisplayPicture(ByVal intColumnIndex As Short,
								ByVal intPictureIndex As Short) _
					Handles mfrmPacking.DisplayPicture,
					mfrmPackingXL.DisplayPicture

		Dim i As Short


		Call SetCursorIndex(intColumnIndex)

		If Not isPackPicturesDefined Then
			mfrmPictures = New frmPictures
			isPackPicturesDefined = True
		End If

		' Every frame is hidden first, so only the requested picture is visible.
		For i = 0 To 21
			fraPicPacking(i).Visible = False
		Next i

		fraPicPacking(intPictureIndex).Visible = True
		intPackPictIndex = intPictureIndex

		' For some pictures, the form is lined up with a pack panel when the click came from a
		' right-hand column. For example, picture 5 from column 4 aligns with pnlLoadPack(2), and
		' from column 2 or 3 with pnlLoadPack(1). Other cases leave the form where it was.
		Select Case intPictureIndex
			Case 0, 3, 4, 7, 8, 17
				If (intColumnIndex = 3) Or (intColumnIndex = 4) Then mfrmPictures.Left = pnlLoadPack(1).Left
			Case 5
				If (intColumnIndex = 2) Or (intColumnIndex = 3) Then mfrmPictures.Left = pnlLoadPack(1).Left
				If intColumnIndex = 4 Then mfrmPictures.Left = pnlLoadPack(2).Left
			Case 16, 20
				If intColumnIndex > 1 Then mfrmPictures.Left = pnlLoadPack(1).Left

			Case 1
				' nothing needed

			Case 2

			Case 6

			Case 18

			Case 19

		End Select

		With mfrmPictures
			' The form is sized to the picture frame plus a margin measured in lblH1 widths and
			' heights.
			.Width = fraPicPacking(intPictureIndex).Width _
							 + (.lblH1.Width * 16)
			.Height = fraPicPacking(intPictureIndex).Height _
							  + (.lblH1.Height * 36)

			.Text = mPackMain.strPackingType _
						(mLoading.intPackingID(intLoadIndex))

			' Picture 21 gets a fixed title. Every other picture is titled with the packing type
			' of the current load.
			If intPictureIndex = 21 Then
				.Text = "INTALOX® ULTRA"
			Else
				.Text = mPackMain.strPackingType _
						(mLoading.intPackingID(intLoadIndex))
			End If
			.ShowDialog()
		End With

	End Sub
	''' <summary>
	''' SetWarningMessages fills msgWarning for the given load, and this handler copies all eight
	''' entries into the result labels. It then shows the warning frame on whichever tray results
	''' form is in use.
	''' </summary>
	Private Sub DisplayTrayWarning(ByVal intIndex As Short) _
				Handles mfrmTrayResults.DisplayWarning,
						mfrmTrayResultsXL.DisplayWarning
		Dim i As Short

		Call SetWarningMessages(intIndex, TrayStd.LoadByNumber(intIndex))

		For i = 0 To 7
			lblWarningTrayResults(i).Text = msgWarning(i)
		Next i

		If mGlobalInfo.isLargeFonts Then
			With mfrmTrayResultsXL
				.fraWarn.BringToFront()
				.fraWarn.Visible = True
				' Str puts a leading space before a positive number, so index 1 produces "WARNINGS
				' for Load 2".
				.txtTitleBar.Text = "WARNINGS for Load" & Str(intIndex + 1)
			End With
		Else
			With mfrmTrayResults
				.fraWarn.BringToFront()
				.fraWarn.Visible = True
				.txtTitleBar.Text = "WARNINGS for Load" & Str(intIndex + 1)
			End With
		End If

	End Sub
	''' <summary>
	''' Builds the list of packing warnings for one load. intToDisplay starts at -1 and is increased
	''' before each write, so it always holds the index of the last label filled. The blocks that
	''' are not guarded add at most eight lines (flood 1, system 1, liquid load 2, error 2, physical
	''' properties 2), which fits labels 0 to 7. Later lines are only added while intToDisplay is
	''' below 7.
	''' </summary>
	Private Sub DisplayPackWarning(ByVal intIndex As Short) _
				Handles mfrmPacking.DisplayWarning,
					mfrmPackingXL.DisplayWarning


		Dim i As Short
		Dim strWarning As String
		Dim intToDisplay As Short
		Dim isFloodWarningOn As Boolean
		Dim isWarningOn As Boolean
		Dim mPctFlood As Double
		Dim mPctFloodSystem As Double

		strWarning = ""
		isFloodWarningOn = False
		isWarningOn = False

		For i = 0 To 7
			lblWarningPack(i).Visible = False
		Next i

		intToDisplay = -1

		' intFloodWarningFlag returns a code and sets strWarning. Codes 10, 1 and 3 show the text,
		' and code 2 also shows it and sets isFloodWarningOn. Any other code adds no line.
		i = intFloodWarningFlag(intIndex, strWarning)

		If (i = 10) Or (i = 1) Or (i = 3) Then
			intToDisplay = intToDisplay + 1
			lblWarningPack(intToDisplay).Visible = True
			lblWarningPack(intToDisplay).Text = strWarning
		End If

		If i = 2 Then
			intToDisplay = intToDisplay + 1
			lblWarningPack(intToDisplay).Visible = True
			lblWarningPack(intToDisplay).Text = strWarning
			isFloodWarningOn = True
		End If

		' The percent flood is taken from the constant-liquid model or the constant L/V model,
		' depending on isConstLiq.
		If mLoading.isConstLiq Then
			mPctFlood = mLoading.PctFloodBilinConstLiq(intIndex)
		Else
			mPctFlood = mLoading.PctFloodBilinConstLV(intIndex)
		End If

		mPctFloodSystem = mLoading.PctSystemLimitFlood(intIndex)

		' One line covers both causes. If intErrorID is 1 and percent flood is at or below the
		' system limit, the combined text is used. If only the flood condition holds, the capacity
		' text is used, and otherwise the pressure-drop text.
		If (mLoading.intErrorID(intIndex) = 1) _
			Or ((mPctFlood <= mPctFloodSystem)) Then
			intToDisplay = intToDisplay + 1
			lblWarningPack(intToDisplay).Visible = True

			If ((mPctFlood <= mPctFloodSystem)) _
				And (mLoading.intErrorID(intIndex) = 1) Then
				lblWarningPack(intToDisplay).Text = " Capacity and pressure drop may be controlled by a system limitation."
			Else
				If ((mPctFlood <= mPctFloodSystem)) Then
					lblWarningPack(intToDisplay).Text = " Capacity may be controlled by a system limitation."
				Else
					lblWarningPack(intToDisplay).Text = " Pressure drop may be controlled by a system limitation."
				End If
			End If
			isWarningOn = True
		End If


		' The liquid-load check adds two lines but does not set isWarningOn, so on its own it does
		' not add the closing contact line.
		If Not mLoading.isBXLoadOK(intIndex, mLoading.rtLiqRate(intIndex,
									isMinRate, isMaxRate)) Then
			intToDisplay = intToDisplay + 1
			lblWarningPack(intToDisplay).Visible = True
			lblWarningPack(intToDisplay).Text = " The liquid load is above" _
				& " the maximum recommendation for this type of packing."

			intToDisplay = intToDisplay + 1
			lblWarningPack(intToDisplay).Visible = True
			lblWarningPack(intToDisplay).Text = " The packing performance may" _
				& " be lower than expected !"
		End If

		If mLoading.intErrorID(intIndex) = 2 Then
			intToDisplay = intToDisplay + 1
			lblWarningPack(intToDisplay).Visible = True
			lblWarningPack(intToDisplay).Text = " The liquid rate is greater" _
				  & " than experimental data for this packing."

			intToDisplay = intToDisplay + 1
			lblWarningPack(intToDisplay).Visible = True
			lblWarningPack(intToDisplay).Text = " Pressure drop cannot be" _
				 & " reliably determined."
			isWarningOn = True
		End If


		If (isLiqViscWarning(intIndex)) Or (isSurfTensionWarning(intIndex)) Then
			intToDisplay = intToDisplay + 1
			lblWarningPack(intToDisplay).Visible = True
			lblWarningPack(intToDisplay).Text = " The capacity model is " _
												& "dependent upon Physical Properties."

			intToDisplay = intToDisplay + 1
			lblWarningPack(intToDisplay).Visible = True
			lblWarningPack(intToDisplay).Text = " The model was generated using liquid surface tension and " _
												& "viscosities within the following range"

			' The range lines are guarded because the earlier blocks may already have filled the
			' label array.
			If intToDisplay < 7 Then
				intToDisplay = intToDisplay + 1
				lblWarningPack(intToDisplay).Visible = True
				lblWarningPack(intToDisplay).Text = _
					" Surface Tension - 3 dyne/cm to 73 dyne/cm," _
					& "  Liquid viscosity - 0.07 cp to 5 cp"
			End If

			If intToDisplay < 7 Then
				intToDisplay = intToDisplay + 1
				lblWarningPack(intToDisplay).Visible = True
				lblWarningPack(intToDisplay).Text = _
					" For liquid physical properties outside of this range" _
					& " please contact your CalvoMex representative."
			End If
		End If

		' The contact line appears only after a flood code 2, a system-limitation warning or error
		' 2, and only if a label is still free.
		If isFloodWarningOn Or (isWarningOn) Then
			If intToDisplay < 7 Then
				intToDisplay = intToDisplay + 1
				lblWarningPack(intToDisplay).Visible = True
				lblWarningPack(intToDisplay).Text _
					= " Please contact CalvoMex for further details."
			End If
		End If

		' When no warning line was added, the first label instead points the user to the Loadings
		' form.
		If intToDisplay < 0 Then
			intToDisplay = intToDisplay + 1
			lblWarningPack(intToDisplay).Visible = True
			lblWarningPack(intToDisplay).Text _
				= " Please see warning details on the Loadings form."
			intToDisplay = intToDisplay + 1
		End If

		If mGlobalInfo.isLargeFonts Then
			With mfrmPackingXL
				.fraWarn.BringToFront()
				.fraWarn.Visible = True

				.txtTitleBar.Text = " WARNINGS for Load" & Str(intIndex + 1)
			End With
		Else
			With mfrmPacking
				.fraWarn.BringToFront()
				.fraWarn.Visible = True
				.txtTitleBar.Text = " WARNINGS for Load" & Str(intIndex + 1)
			End With
		End If

	End Sub
	''' <summary>
	''' Lists mist eliminator warnings for one zone, one line per failed check, and always ends with
	''' a contact line. With five checks plus that line, at most six of the eight labels are used.
	''' </summary>
	Private Sub DisplayMeshWarning(ByVal intZ As Short) _
				Handles mfrmMesh.DisplayWarning,
					mfrmMeshXL.DisplayWarning
		Dim i As Short

		For i = 0 To 7
			lblWarningMesh(i).Visible = False
		Next i

		i = -1

		' The first three checks take the 0-based zone index, while isLiqLoadOK and
		' isPressureDropOK below are passed intZ + 1.
		If Not isMeshCapacityOK(intZ) Then
			i = i + 1
			lblWarningMesh(i).Visible = True
			lblWarningMesh(i).Text = "Mist Eliminator is running at an inoperable condition."
		End If

		If Not isMeshKValueOK(intZ) Then
			i = i + 1
			lblWarningMesh(i).Visible = True
			lblWarningMesh(i).Text = "Pressure drop calculations are out of range."
		End If

		If Not isMeshVelocityOK(intZ) Then
			i = i + 1
			lblWarningMesh(i).Visible = True
			lblWarningMesh(i).Text = "The velocity exceeds design limit."
		End If

		If Not isLiqLoadOK(intZ + 1) Then
			i = i + 1
			lblWarningMesh(i).Visible = True
			lblWarningMesh(i).Text = "Liquid load exceeds design limit."
		End If

		If Not isPressureDropOK(intZ + 1) Then
			i = i + 1
			lblWarningMesh(i).Visible = True
			lblWarningMesh(i).Text = "Pressure drop exceeds design limit."
		End If

		' The contact line is added even when every check passed.
		i = i + 1
		lblWarningMesh(i).Visible = True
		lblWarningMesh(i).Text = " Contact MelriRel Technology Department for Assistance."

		If mGlobalInfo.isLargeFonts Then
			With mfrmMeshXL
				.fraWarn.BringToFront()
				.fraWarn.Visible = True
				.txtTitleBar.Text = "WARNINGS for Load" & Str(intZ + 1)
			End With
		Else
			With mfrmMesh
				.fraWarn.BringToFront()
				.fraWarn.Visible = True
				.txtTitleBar.Text = "WARNINGS for Load" & Str(intZ + 1)
			End With
		End If

	End Sub

End Class
