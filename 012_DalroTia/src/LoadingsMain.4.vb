' Sets up the loadings part of the program and keeps its recent-file menus in step. InitializeMain
' creates the forms and helper objects and clears the "defined" flags. It then names five zone
' designs and registers any the mesh calculator lacks, and either reads the active case file or
' stamps today's date. The four recent-file slots live in GetSetting/SaveSetting entries under
' "KGHPCV"/"Param". UpdateLastFileNames turns them into menu captions, and UpdateSavedFiles copies
' those captions to the other forms. AddFileToMenu pushes a new name onto the list, and
' InputCaseFile resolves a name against the design path before reading it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class LoadingsMain
	'This module contains the main program part of the ZONE loading program

	Public Sub InitializeMain(ByVal strPath As String)
		' Every later step in this method reads these fields, so they must be created before
		' anything else runs.
		mfrmLoadingsXL = New frmLoadsXLKGT50
		mfrmLoadings = New frmLoadsKGT50
		mfrmEditLoads = New frmCVEditLoads
		FileSupport = New AlleRio.UtType
		TrayFunctions = New AlleRio.TrayFunc
		mUConv = New VelteRio.UConv
		mfrmGlobalMenus = New AlleRio.frmGlobalMenus
		mPackMain = New AlleVan.PackSupport
		mMeshMain = New BraveLix.MeshSupport
		mTrayMain = New EvviVio.TraySupport
		mstrTextFilesPath = strPath
		' All flags start false, so nothing from an earlier case is treated as already defined.
		isPackingDefined = False
		isMeshDefined = False
		isTrayDefined = False
		isPackEffDefined = False
		isPackPicturesDefined = False
		isTraySketchDefined = False
		isTrayDetailsDefined = False
		isOCPositionDefined = False
		isOptimizationDefined = False
		GetClean()
		UpdateCaseUnits(10, "PACK")
		Dim iDesignNumber As Short
		Dim strZoneName As String
		' Five designs, indexes 0 to 4; VB.Str gives a leading space for non-negative numbers, so
		' index 0 becomes "Zone 0".
		For iDesignNumber = 0 To 4
			strZoneName = "Zone" & VB.Str(iDesignNumber)
			mLoading.strDesignName(iDesignNumber) = strZoneName
			' A design is initialised only when the index lookup returns 0, so designs the mesh
			' calculator already holds are left untouched.
			If mMeshMain.mMeshCalc.GetDesignIndex(strZoneName) = 0 Then
				mMeshMain.mMeshCalc.InitMeshDesign(strZoneName)
			End If
		Next iDesignNumber
		' With no active file, the created and modified dates are both set to today, so a new case
		' starts with matching dates.
		If strActiveFileName <> "" Then
			InputCaseFile(strActiveFileName)
		Else
			mYearCreated = VB.Year(Now)
			mMonthCreated = VB.Month(Now)
			mDayCreated = VB.DateAndTime.Day(Now)
			mLoading.intYearModified = mYearCreated
			mLoading.intMonthModified = mMonthCreated
			mLoading.intDayModified = mDayCreated
		End If
		UpdateLastFileNames()
		ResetMenuOptions()
		' Both forms are placed at the top-left, but only the one matching the large-fonts setting
		' is shown and focused; the other stays hidden.
		With mfrmLoadingsXL
			.Top = 0
			.Left = 0
			If mGlobalInfo.isLargeFonts Then
				.Show()
				.BringToFront()
				.txtZoneName0.Focus()
			End If
		End With
		With mfrmLoadings
			.Top = 0
			.Left = 0
			If Not mGlobalInfo.isLargeFonts Then
				.Show()
				.BringToFront()
				.txtZoneName0.Focus()
			End If
			' Warning texts are always read from the standard form's labels, whichever form is
			' shown.
			msgWarning(0) = .lblWarning0.Text
			msgWarning(1) = .lblWarning1.Text
			msgWarning(2) = .lblWarning2.Text
			msgWarning(3) = .lblWarning3.Text
		End With
		RefreshQuoteHeaders()
		' The change flags are cleared last, so they end false whatever the earlier setup steps
		' set.
		isLoadChange = False
		isHeaderChange = False
	End Sub

	''' <summary>
	''' Fills the four recent-file captions from the stored settings and then copies them to the
	''' other forms.
	''' </summary>
	Private Sub UpdateLastFileNames()
		Dim dir As String = ""
		Dim Dname As String = ""
		Dim strFileName As String
		Dim strName As String
		With mfrmLoadings
			.mnuSavedFile1.Visible = True
			.mnuSavedFile2.Visible = True
			.mnuSavedFile3.Visible = True
			._mnuFile_16.Visible = True
			' VB's And does not short-circuit, so isFile is also called when the stored name is
			' empty. A missing or empty entry falls back to a fixed example name, which is saved
			' back into the slot.
			strFileName = GetSetting("KGHPCV", "Param", "File1", "")
			If Len(strFileName) > 0 And FileSupport.isFile(strFileName) Then
				strName = mPackMain.GetName(strFileName, dir, Dname)
				.mnuSavedFile1.Text = "&1 " & strName
			Else
				strFileName = "EVROVEL-TOWER Software Example-Tray Rating.kgt"
				.mnuSavedFile1.Text = "&1 " & strFileName
				SaveSetting("KGHPCV", "Param", "File1", strFileName)
			End If
			strFileName = GetSetting("KGHPCV", "Param", "File2", "")
			If Len(strFileName) > 0 And FileSupport.isFile(strFileName) Then
				strName = mPackMain.GetName(strFileName, dir, Dname)
				.mnuSavedFile2.Text = "&2 " & strName
			Else
				strFileName = "EVROVEL-TOWER Software Example-Packing Rating.kgt"
				.mnuSavedFile2.Text = "&2 " & strFileName
				SaveSetting("KGHPCV", "Param", "File2", strFileName)
			End If
			strFileName = GetSetting("KGHPCV", "Param", "File3", "")
			If Len(strFileName) > 0 And FileSupport.isFile(strFileName) Then
				strName = mPackMain.GetName(strFileName, dir, Dname)
				.mnuSavedFile3.Text = "&3 " & strName
			Else
				strFileName = "EVROVEL-TOWER Software Example-DEMISTER Rating.kgt"
				.mnuSavedFile3.Text = "&3 " & strFileName
				SaveSetting("KGHPCV", "Param", "File3", strFileName)
			End If
			' Slot 4 has no fallback name; when its file is missing the item is hidden instead.
			strFileName = GetSetting("KGHPCV", "Param", "File4", "")
			If Len(strFileName) > 0 And FileSupport.isFile(strFileName) Then
				strName = mPackMain.GetName(strFileName, dir, Dname)
				.mnuSavedFile4.Text = "&4 " & strName
				.mnuSavedFile4.Visible = True
			Else
				.mnuSavedFile4.Visible = False
			End If
		End With
		UpdateSavedFiles()
	End Sub

	''' <summary>
	''' Only forms whose activated flag is set are updated. Slots 1 and 2 copy text only, while
	''' slots 3 and 4 also copy visibility.
	''' </summary>
	Private Sub UpdateSavedFiles()
		With mfrmLoadings
			If isPackingActivated Then
				mfrmPacking.mnuSavedFile1.Text = .mnuSavedFile1.Text
				mfrmPacking.mnuSavedFile2.Text = .mnuSavedFile2.Text
				mfrmPacking.mnuSavedFile3.Text = .mnuSavedFile3.Text
				mfrmPacking.mnuSavedFile4.Text = .mnuSavedFile4.Text
				mfrmPacking.mnuSavedFile3.Visible = .mnuSavedFile3.Visible
				mfrmPacking.mnuSavedFile4.Visible = .mnuSavedFile4.Visible
				mfrmPackingXL.mnuSavedFile1.Text = .mnuSavedFile1.Text
				mfrmPackingXL.mnuSavedFile2.Text = .mnuSavedFile2.Text
				mfrmPackingXL.mnuSavedFile3.Text = .mnuSavedFile3.Text
				mfrmPackingXL.mnuSavedFile4.Text = .mnuSavedFile4.Text
				mfrmPackingXL.mnuSavedFile3.Visible = .mnuSavedFile3.Visible
				mfrmPackingXL.mnuSavedFile4.Visible = .mnuSavedFile4.Visible
			End If
			If isMeshActivated Then
				mfrmMesh.mnuSavedFile1.Text = .mnuSavedFile1.Text
				mfrmMesh.mnuSavedFile2.Text = .mnuSavedFile2.Text
				mfrmMesh.mnuSavedFile3.Text = .mnuSavedFile3.Text
				mfrmMesh.mnuSavedFile4.Text = .mnuSavedFile4.Text
				mfrmMesh.mnuSavedFile3.Visible = .mnuSavedFile3.Visible
				mfrmMesh.mnuSavedFile4.Visible = .mnuSavedFile4.Visible
				mfrmMeshXL.mnuSavedFile1.Text = .mnuSavedFile1.Text
				mfrmMeshXL.mnuSavedFile2.Text = .mnuSavedFile2.Text
				mfrmMeshXL.mnuSavedFile3.Text = .mnuSavedFile3.Text
				mfrmMeshXL.mnuSavedFile4.Text = .mnuSavedFile4.Text
				mfrmMeshXL.mnuSavedFile3.Visible = .mnuSavedFile3.Visible
				mfrmMeshXL.mnuSavedFile4.Visible = .mnuSavedFile4.Visible
			End If
			If isTrayDesignActivated Then
				mfrmTrayDesign.mnuSavedFile1.Text = .mnuSavedFile1.Text
				mfrmTrayDesign.mnuSavedFile2.Text = .mnuSavedFile2.Text
				mfrmTrayDesign.mnuSavedFile3.Text = .mnuSavedFile3.Text
				mfrmTrayDesign.mnuSavedFile4.Text = .mnuSavedFile4.Text
				mfrmTrayDesign.mnuSavedFile3.Visible = .mnuSavedFile3.Visible
				mfrmTrayDesign.mnuSavedFile4.Visible = .mnuSavedFile4.Visible
				mfrmTrayDesignXL.mnuSavedFile1.Text = .mnuSavedFile1.Text
				mfrmTrayDesignXL.mnuSavedFile2.Text = .mnuSavedFile2.Text
				mfrmTrayDesignXL.mnuSavedFile3.Text = .mnuSavedFile3.Text
				mfrmTrayDesignXL.mnuSavedFile4.Text = .mnuSavedFile4.Text
				mfrmTrayDesignXL.mnuSavedFile3.Visible = .mnuSavedFile3.Visible
				mfrmTrayDesignXL.mnuSavedFile4.Visible = .mnuSavedFile4.Visible
			End If
			If isTrayResultsActivated Then
				mfrmTrayResults.mnuSavedFile1.Text = .mnuSavedFile1.Text
				mfrmTrayResults.mnuSavedFile2.Text = .mnuSavedFile2.Text
				mfrmTrayResults.mnuSavedFile3.Text = .mnuSavedFile3.Text
				mfrmTrayResults.mnuSavedFile4.Text = .mnuSavedFile4.Text
				mfrmTrayResults.mnuSavedFile3.Visible = .mnuSavedFile3.Visible
				mfrmTrayResults.mnuSavedFile4.Visible = .mnuSavedFile4.Visible
				mfrmTrayResultsXL.mnuSavedFile1.Text = .mnuSavedFile1.Text
				mfrmTrayResultsXL.mnuSavedFile2.Text = .mnuSavedFile2.Text
				mfrmTrayResultsXL.mnuSavedFile3.Text = .mnuSavedFile3.Text
				mfrmTrayResultsXL.mnuSavedFile4.Text = .mnuSavedFile4.Text
				mfrmTrayResultsXL.mnuSavedFile3.Visible = .mnuSavedFile3.Visible
				mfrmTrayResultsXL.mnuSavedFile4.Visible = .mnuSavedFile4.Visible
			End If
			' The XL loadings form is updated on every call, and its first two items are forced
			' visible.
			mfrmLoadingsXL.mnuSavedFile1.Visible = True
			mfrmLoadingsXL.mnuSavedFile2.Visible = True
			mfrmLoadingsXL.mnuSavedFile1.Text = .mnuSavedFile1.Text
			mfrmLoadingsXL.mnuSavedFile2.Text = .mnuSavedFile2.Text
			mfrmLoadingsXL.mnuSavedFile3.Text = .mnuSavedFile3.Text
			mfrmLoadingsXL.mnuSavedFile4.Text = .mnuSavedFile4.Text
			mfrmLoadingsXL.mnuSavedFile3.Visible = .mnuSavedFile3.Visible
			mfrmLoadingsXL.mnuSavedFile4.Visible = .mnuSavedFile4.Visible
		End With
	End Sub

	''' <summary>
	''' An exact string match with any of the four slots leaves the list unchanged, so reopening a
	''' listed file does not reorder it.
	''' </summary>
	Private Sub AddFileToMenu(ByVal strFileName As String)
		Dim strFile1 As String = GetSetting("KGHPCV", "Param", "File1", "")
		If strFile1 = strFileName Then Exit Sub
		Dim strFile2 As String = GetSetting("KGHPCV", "Param", "File2", "")
		If strFile2 = strFileName Then Exit Sub
		Dim strFile3 As String = GetSetting("KGHPCV", "Param", "File3", "")
		If strFile3 = strFileName Then Exit Sub
		Dim strFile4 As String = GetSetting("KGHPCV", "Param", "File4", "")
		If strFile4 = strFileName Then Exit Sub
		' The list shifts down one place: with slots A, B, C, D, adding E gives E, A, B, C, and D
		' is dropped.
		SaveSetting("KGHPCV", "Param", "File1", strFileName)
		SaveSetting("KGHPCV", "Param", "File2", strFile1)
		SaveSetting("KGHPCV", "Param", "File3", strFile2)
		SaveSetting("KGHPCV", "Param", "File4", strFile3)
		UpdateLastFileNames()
	End Sub

	''' <summary>
	''' The name is tried as given first and then under the design path, e.g. "x.kgt" becomes
	''' strKGDesignPath &amp; "\x.kgt". If both fail, a message is shown and nothing is loaded.
	''' </summary>
	Private Sub InputCaseFile(ByVal strFileName As String)
		If Not FileSupport.isFile(strFileName) Then
			strFileName = mGlobalInfo.strKGDesignPath & "\" & strFileName
			If Not FileSupport.isFile(strFileName) Then
				MsgBox("File not found.", MsgBoxStyle.OkOnly)
				Exit Sub
			End If
		End If
		isLoadChange = False
		fraWarn().Visible = False
		TrayStd.isMetricDefaultUnit = mGlobalInfo.isMetricDefaultUnits
		TrayHP.isMetricDefaultUnit = mGlobalInfo.isMetricDefaultUnits
		' Calculation is switched off on both tray objects while the file is read, then switched
		' back on afterwards together with the geometry flags.
		TrayStd.isCalculationNeed = False
		TrayHP.isCalculationNeed = False
		InputTextFile(strFileName)
		' The change flags are cleared after the read, so loading a file does not count as an
		' edit.
		isLoadChange = False
		isHeaderChange = False
		RefreshQuoteHeaders()
		ResetUnits()
		TrayStd.isGeomNeed = True
		TrayHP.isGeomNeed = True
		TrayStd.isCalculationNeed = True
		TrayHP.isCalculationNeed = True
		SetDesignRate()
		' Selection returns to index 0 after each load.
		SetCursorIndex(0)
		SetCursorToDefault()
	End Sub
End Class
