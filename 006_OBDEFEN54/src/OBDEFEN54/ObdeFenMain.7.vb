' Looks up per-row labels on mfrmQuotes or mfrmQuotesXL by row number, and opens a Crystal Reports
' viewer when mLoadings raises its ActivateReport event. The five lookup functions share one
' shape. The shared isLargeFonts flag picks which of the two forms to read from. A Select then
' maps rows 1 to 26 to the label with that number, and every other index falls through to the
' row-0 label. ActivateReport builds a new viewer form and removes the first button from its
' toolbar. It then passes the viewer the module ID and preview flag, titles the window from the
' shared rptDocumentClass, and shows it without blocking the caller.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Namespace OBDEFEN54
Partial Module ObdeFenMain

	'=======================================
    '===========================================

    Private Function lblUserID(ByVal intIndex As Short) As System.Windows.Forms.Label
		' Returns the user ID label for one row. isLargeFonts is read on every call, not cached,
		' so if the flag changes between two calls the results can come from different forms. The
		' result is a reference to the control on the form itself, so setting its Text changes the
		' visible form at once.
		If (isLargeFonts) Then
			' The cases do not overlap, so their descending order has no effect on the result.
			' Adding a row 27 needs a new Case here and in the matching branch below, or that row
			' silently resolves to row 0.
			Select Case intIndex
				Case 26 : lblUserID = mfrmQuotesXL.lblUserID26
				Case 25 : lblUserID = mfrmQuotesXL.lblUserID25
				Case 24 : lblUserID = mfrmQuotesXL.lblUserID24
				Case 23 : lblUserID = mfrmQuotesXL.lblUserID23
				Case 22 : lblUserID = mfrmQuotesXL.lblUserID22
				Case 21 : lblUserID = mfrmQuotesXL.lblUserID21
				Case 20 : lblUserID = mfrmQuotesXL.lblUserID20
				Case 19 : lblUserID = mfrmQuotesXL.lblUserID19
				Case 18 : lblUserID = mfrmQuotesXL.lblUserID18
				Case 17 : lblUserID = mfrmQuotesXL.lblUserID17
				Case 16 : lblUserID = mfrmQuotesXL.lblUserID16
				Case 15 : lblUserID = mfrmQuotesXL.lblUserID15
				Case 14 : lblUserID = mfrmQuotesXL.lblUserID14
				Case 13 : lblUserID = mfrmQuotesXL.lblUserID13
				Case 12 : lblUserID = mfrmQuotesXL.lblUserID12
				Case 11 : lblUserID = mfrmQuotesXL.lblUserID11
				Case 10 : lblUserID = mfrmQuotesXL.lblUserID10
				Case 9 : lblUserID = mfrmQuotesXL.lblUserID9
				Case 8 : lblUserID = mfrmQuotesXL.lblUserID8
				Case 7 : lblUserID = mfrmQuotesXL.lblUserID7
				Case 6 : lblUserID = mfrmQuotesXL.lblUserID6
				Case 5 : lblUserID = mfrmQuotesXL.lblUserID5
				Case 4 : lblUserID = mfrmQuotesXL.lblUserID4
				Case 3 : lblUserID = mfrmQuotesXL.lblUserID3
				Case 2 : lblUserID = mfrmQuotesXL.lblUserID2
				' Rows are numbered from 0, so a caller looping 0 to 26 reaches each of the 27
				' labels exactly once.
				Case 1 : lblUserID = mfrmQuotesXL.lblUserID1
				' Every value outside 1 to 26 lands here, including 0, negatives and anything
				' above 26. For example, intIndex = 27 or -1 both return lblUserID0. A bad index
				' therefore overwrites row 0 rather than raising an error.
				Case Else : lblUserID = mfrmQuotesXL.lblUserID0
				End Select
		Else
			' The normal-size branch mirrors the large-font one label for label. The two forms
			' must keep the same set of numbered controls for both branches to compile.
			Select Case intIndex
				Case 26 : lblUserID = mfrmQuotes.lblUserID26
				Case 25 : lblUserID = mfrmQuotes.lblUserID25
				Case 24 : lblUserID = mfrmQuotes.lblUserID24
				Case 23 : lblUserID = mfrmQuotes.lblUserID23
				Case 22 : lblUserID = mfrmQuotes.lblUserID22
				Case 21 : lblUserID = mfrmQuotes.lblUserID21
				Case 20 : lblUserID = mfrmQuotes.lblUserID20
				Case 19 : lblUserID = mfrmQuotes.lblUserID19
				Case 18 : lblUserID = mfrmQuotes.lblUserID18
				Case 17 : lblUserID = mfrmQuotes.lblUserID17
				Case 16 : lblUserID = mfrmQuotes.lblUserID16
				Case 15 : lblUserID = mfrmQuotes.lblUserID15
				Case 14 : lblUserID = mfrmQuotes.lblUserID14
				Case 13 : lblUserID = mfrmQuotes.lblUserID13
				Case 12 : lblUserID = mfrmQuotes.lblUserID12
				Case 11 : lblUserID = mfrmQuotes.lblUserID11
				Case 10 : lblUserID = mfrmQuotes.lblUserID10
				Case 9 : lblUserID = mfrmQuotes.lblUserID9
				Case 8 : lblUserID = mfrmQuotes.lblUserID8
				Case 7 : lblUserID = mfrmQuotes.lblUserID7
				Case 6 : lblUserID = mfrmQuotes.lblUserID6
				Case 5 : lblUserID = mfrmQuotes.lblUserID5
				Case 4 : lblUserID = mfrmQuotes.lblUserID4
				Case 3 : lblUserID = mfrmQuotes.lblUserID3
				Case 2 : lblUserID = mfrmQuotes.lblUserID2
				Case 1 : lblUserID = mfrmQuotes.lblUserID1
				' Falls back to row 0 for out-of-range indexes, exactly as the large-font branch
				' does.
				Case Else : lblUserID = mfrmQuotes.lblUserID0
			End Select
		End If
	End Function
	''' <summary>
	''' Returns the created label for one row. It uses the same flag test, the same 0 to 26
	''' numbering and the same row-0 fallback as the user ID lookup.
	''' </summary>
	Private Function lblCreated(ByVal intIndex As Short) As System.Windows.Forms.Label
		If (isLargeFonts) Then
			' Large-font form. An index of 30 here returns lblCreated0, not an error.
			Select Case intIndex
				Case 26 : lblCreated = mfrmQuotesXL.lblCreated26
				Case 25 : lblCreated = mfrmQuotesXL.lblCreated25
				Case 24 : lblCreated = mfrmQuotesXL.lblCreated24
				Case 23 : lblCreated = mfrmQuotesXL.lblCreated23
				Case 22 : lblCreated = mfrmQuotesXL.lblCreated22
				Case 21 : lblCreated = mfrmQuotesXL.lblCreated21
				Case 20 : lblCreated = mfrmQuotesXL.lblCreated20
				Case 19 : lblCreated = mfrmQuotesXL.lblCreated19
				Case 18 : lblCreated = mfrmQuotesXL.lblCreated18
				Case 17 : lblCreated = mfrmQuotesXL.lblCreated17
				Case 16 : lblCreated = mfrmQuotesXL.lblCreated16
				Case 15 : lblCreated = mfrmQuotesXL.lblCreated15
				Case 14 : lblCreated = mfrmQuotesXL.lblCreated14
				Case 13 : lblCreated = mfrmQuotesXL.lblCreated13
				Case 12 : lblCreated = mfrmQuotesXL.lblCreated12
				Case 11 : lblCreated = mfrmQuotesXL.lblCreated11
				Case 10 : lblCreated = mfrmQuotesXL.lblCreated10
				Case 9 : lblCreated = mfrmQuotesXL.lblCreated9
				Case 8 : lblCreated = mfrmQuotesXL.lblCreated8
				Case 7 : lblCreated = mfrmQuotesXL.lblCreated7
				Case 6 : lblCreated = mfrmQuotesXL.lblCreated6
				Case 5 : lblCreated = mfrmQuotesXL.lblCreated5
				Case 4 : lblCreated = mfrmQuotesXL.lblCreated4
				Case 3 : lblCreated = mfrmQuotesXL.lblCreated3
				Case 2 : lblCreated = mfrmQuotesXL.lblCreated2
				Case 1 : lblCreated = mfrmQuotesXL.lblCreated1
				' The Case Else makes row 0 the target for every unmatched Short value.
				Case Else : lblCreated = mfrmQuotesXL.lblCreated0
			End Select
		Else
			Select Case intIndex
				Case 26 : lblCreated = mfrmQuotes.lblCreated26
				Case 25 : lblCreated = mfrmQuotes.lblCreated25
				Case 24 : lblCreated = mfrmQuotes.lblCreated24
				Case 23 : lblCreated = mfrmQuotes.lblCreated23
				Case 22 : lblCreated = mfrmQuotes.lblCreated22
				Case 21 : lblCreated = mfrmQuotes.lblCreated21
				Case 20 : lblCreated = mfrmQuotes.lblCreated20
				Case 19 : lblCreated = mfrmQuotes.lblCreated19
				Case 18 : lblCreated = mfrmQuotes.lblCreated18
				Case 17 : lblCreated = mfrmQuotes.lblCreated17
				Case 16 : lblCreated = mfrmQuotes.lblCreated16
				Case 15 : lblCreated = mfrmQuotes.lblCreated15
				Case 14 : lblCreated = mfrmQuotes.lblCreated14
				Case 13 : lblCreated = mfrmQuotes.lblCreated13
				Case 12 : lblCreated = mfrmQuotes.lblCreated12
				Case 11 : lblCreated = mfrmQuotes.lblCreated11
				Case 10 : lblCreated = mfrmQuotes.lblCreated10
				Case 9 : lblCreated = mfrmQuotes.lblCreated9
				Case 8 : lblCreated = mfrmQuotes.lblCreated8
				Case 7 : lblCreated = mfrmQuotes.lblCreated7
				Case 6 : lblCreated = mfrmQuotes.lblCreated6
				Case 5 : lblCreated = mfrmQuotes.lblCreated5
				Case 4 : lblCreated = mfrmQuotes.lblCreated4
				Case 3 : lblCreated = mfrmQuotes.lblCreated3
				Case 2 : lblCreated = mfrmQuotes.lblCreated2
				Case 1 : lblCreated = mfrmQuotes.lblCreated1
				Case Else : lblCreated = mfrmQuotes.lblCreated0
			End Select
		End If
	End Function
	''' <summary>
	''' Returns the modified label for one row. It uses the same two-form choice and row-0 fallback,
	''' so callers updating a row together touch matching labels on the same form.
	''' </summary>
	Private Function lblModified(ByVal intIndex As Short) As System.Windows.Forms.Label
		If (isLargeFonts) Then
			Select Case intIndex
				Case 26 : lblModified = mfrmQuotesXL.lblModified26
				Case 25 : lblModified = mfrmQuotesXL.lblModified25
				Case 24 : lblModified = mfrmQuotesXL.lblModified24
				Case 23 : lblModified = mfrmQuotesXL.lblModified23
				Case 22 : lblModified = mfrmQuotesXL.lblModified22
				Case 21 : lblModified = mfrmQuotesXL.lblModified21
				Case 20 : lblModified = mfrmQuotesXL.lblModified20
				Case 19 : lblModified = mfrmQuotesXL.lblModified19
				Case 18 : lblModified = mfrmQuotesXL.lblModified18
				Case 17 : lblModified = mfrmQuotesXL.lblModified17
				Case 16 : lblModified = mfrmQuotesXL.lblModified16
				Case 15 : lblModified = mfrmQuotesXL.lblModified15
				Case 14 : lblModified = mfrmQuotesXL.lblModified14
				Case 13 : lblModified = mfrmQuotesXL.lblModified13
				Case 12 : lblModified = mfrmQuotesXL.lblModified12
				Case 11 : lblModified = mfrmQuotesXL.lblModified11
				Case 10 : lblModified = mfrmQuotesXL.lblModified10
				Case 9 : lblModified = mfrmQuotesXL.lblModified9
				Case 8 : lblModified = mfrmQuotesXL.lblModified8
				Case 7 : lblModified = mfrmQuotesXL.lblModified7
				Case 6 : lblModified = mfrmQuotesXL.lblModified6
				Case 5 : lblModified = mfrmQuotesXL.lblModified5
				Case 4 : lblModified = mfrmQuotesXL.lblModified4
				Case 3 : lblModified = mfrmQuotesXL.lblModified3
				Case 2 : lblModified = mfrmQuotesXL.lblModified2
				Case 1 : lblModified = mfrmQuotesXL.lblModified1
				' An out-of-range index resolves to lblModified0 on the large-font form.
				Case Else : lblModified = mfrmQuotesXL.lblModified0
			End Select
		Else
			Select Case intIndex
				Case 26 : lblModified = mfrmQuotes.lblModified26
				Case 25 : lblModified = mfrmQuotes.lblModified25
				Case 24 : lblModified = mfrmQuotes.lblModified24
				Case 23 : lblModified = mfrmQuotes.lblModified23
				Case 22 : lblModified = mfrmQuotes.lblModified22
				Case 21 : lblModified = mfrmQuotes.lblModified21
				Case 20 : lblModified = mfrmQuotes.lblModified20
				Case 19 : lblModified = mfrmQuotes.lblModified19
				Case 18 : lblModified = mfrmQuotes.lblModified18
				Case 17 : lblModified = mfrmQuotes.lblModified17
				Case 16 : lblModified = mfrmQuotes.lblModified16
				Case 15 : lblModified = mfrmQuotes.lblModified15
				Case 14 : lblModified = mfrmQuotes.lblModified14
				Case 13 : lblModified = mfrmQuotes.lblModified13
				Case 12 : lblModified = mfrmQuotes.lblModified12
				Case 11 : lblModified = mfrmQuotes.lblModified11
				Case 10 : lblModified = mfrmQuotes.lblModified10
				Case 9 : lblModified = mfrmQuotes.lblModified9
				Case 8 : lblModified = mfrmQuotes.lblModified8
				Case 7 : lblModified = mfrmQuotes.lblModified7
				Case 6 : lblModified = mfrmQuotes.lblModified6
				Case 5 : lblModified = mfrmQuotes.lblModified5
				Case 4 : lblModified = mfrmQuotes.lblModified4
				Case 3 : lblModified = mfrmQuotes.lblModified3
				Case 2 : lblModified = mfrmQuotes.lblModified2
				Case 1 : lblModified = mfrmQuotes.lblModified1
				Case Else : lblModified = mfrmQuotes.lblModified0
			End Select
		End If
	End Function
	''' <summary>
	''' Returns the customer label for one row. It uses the same index rules as the lookups above,
	''' so passing one row number to each of them addresses one visual row.
	''' </summary>
	Private Function lblCustomer(ByVal intIndex As Short) As System.Windows.Forms.Label
		If (isLargeFonts) Then
			Select Case intIndex
				Case 26 : lblCustomer = mfrmQuotesXL.lblCustomer26
				Case 25 : lblCustomer = mfrmQuotesXL.lblCustomer25
				Case 24 : lblCustomer = mfrmQuotesXL.lblCustomer24
				Case 23 : lblCustomer = mfrmQuotesXL.lblCustomer23
				Case 22 : lblCustomer = mfrmQuotesXL.lblCustomer22
				Case 21 : lblCustomer = mfrmQuotesXL.lblCustomer21
				Case 20 : lblCustomer = mfrmQuotesXL.lblCustomer20
				Case 19 : lblCustomer = mfrmQuotesXL.lblCustomer19
				Case 18 : lblCustomer = mfrmQuotesXL.lblCustomer18
				Case 17 : lblCustomer = mfrmQuotesXL.lblCustomer17
				Case 16 : lblCustomer = mfrmQuotesXL.lblCustomer16
				Case 15 : lblCustomer = mfrmQuotesXL.lblCustomer15
				Case 14 : lblCustomer = mfrmQuotesXL.lblCustomer14
				Case 13 : lblCustomer = mfrmQuotesXL.lblCustomer13
				Case 12 : lblCustomer = mfrmQuotesXL.lblCustomer12
				Case 11 : lblCustomer = mfrmQuotesXL.lblCustomer11
				Case 10 : lblCustomer = mfrmQuotesXL.lblCustomer10
				Case 9 : lblCustomer = mfrmQuotesXL.lblCustomer9
				Case 8 : lblCustomer = mfrmQuotesXL.lblCustomer8
				Case 7 : lblCustomer = mfrmQuotesXL.lblCustomer7
				Case 6 : lblCustomer = mfrmQuotesXL.lblCustomer6
				Case 5 : lblCustomer = mfrmQuotesXL.lblCustomer5
				Case 4 : lblCustomer = mfrmQuotesXL.lblCustomer4
				Case 3 : lblCustomer = mfrmQuotesXL.lblCustomer3
				Case 2 : lblCustomer = mfrmQuotesXL.lblCustomer2
				Case 1 : lblCustomer = mfrmQuotesXL.lblCustomer1
				' Unmatched indexes, such as 27, fall to lblCustomer0.
				Case Else : lblCustomer = mfrmQuotesXL.lblCustomer0
			End Select
		Else
			Select Case intIndex
				Case 26 : lblCustomer = mfrmQuotes.lblCustomer26
				Case 25 : lblCustomer = mfrmQuotes.lblCustomer25
				Case 24 : lblCustomer = mfrmQuotes.lblCustomer24
				Case 23 : lblCustomer = mfrmQuotes.lblCustomer23
				Case 22 : lblCustomer = mfrmQuotes.lblCustomer22
				Case 21 : lblCustomer = mfrmQuotes.lblCustomer21
				Case 20 : lblCustomer = mfrmQuotes.lblCustomer20
				Case 19 : lblCustomer = mfrmQuotes.lblCustomer19
				Case 18 : lblCustomer = mfrmQuotes.lblCustomer18
				Case 17 : lblCustomer = mfrmQuotes.lblCustomer17
				Case 16 : lblCustomer = mfrmQuotes.lblCustomer16
				Case 15 : lblCustomer = mfrmQuotes.lblCustomer15
				Case 14 : lblCustomer = mfrmQuotes.lblCustomer14
				Case 13 : lblCustomer = mfrmQuotes.lblCustomer13
				Case 12 : lblCustomer = mfrmQuotes.lblCustomer12
				Case 11 : lblCustomer = mfrmQuotes.lblCustomer11
				Case 10 : lblCustomer = mfrmQuotes.lblCustomer10
				Case 9 : lblCustomer = mfrmQuotes.lblCustomer9
				Case 8 : lblCustomer = mfrmQuotes.lblCustomer8
				Case 7 : lblCustomer = mfrmQuotes.lblCustomer7
				Case 6 : lblCustomer = mfrmQuotes.lblCustomer6
				Case 5 : lblCustomer = mfrmQuotes.lblCustomer5
				Case 4 : lblCustomer = mfrmQuotes.lblCustomer4
				Case 3 : lblCustomer = mfrmQuotes.lblCustomer3
				Case 2 : lblCustomer = mfrmQuotes.lblCustomer2
				Case 1 : lblCustomer = mfrmQuotes.lblCustomer1
				Case Else : lblCustomer = mfrmQuotes.lblCustomer0
			End Select
		End If
	End Function
	''' <summary>
	''' Returns the revision label for one row. It is the last of the five parallel lookups and
	''' follows the same rows 1 to 26 mapping with a row-0 fallback.
	''' </summary>
	Private Function lblRevision(ByVal intIndex As Short) As System.Windows.Forms.Label
		If (isLargeFonts) Then
			Select Case intIndex
				Case 26 : lblRevision = mfrmQuotesXL.lblRevision26
				Case 25 : lblRevision = mfrmQuotesXL.lblRevision25
				Case 24 : lblRevision = mfrmQuotesXL.lblRevision24
				Case 23 : lblRevision = mfrmQuotesXL.lblRevision23
				Case 22 : lblRevision = mfrmQuotesXL.lblRevision22
				Case 21 : lblRevision = mfrmQuotesXL.lblRevision21
				Case 20 : lblRevision = mfrmQuotesXL.lblRevision20
				Case 19 : lblRevision = mfrmQuotesXL.lblRevision19
				Case 18 : lblRevision = mfrmQuotesXL.lblRevision18
				Case 17 : lblRevision = mfrmQuotesXL.lblRevision17
				Case 16 : lblRevision = mfrmQuotesXL.lblRevision16
				Case 15 : lblRevision = mfrmQuotesXL.lblRevision15
				Case 14 : lblRevision = mfrmQuotesXL.lblRevision14
				Case 13 : lblRevision = mfrmQuotesXL.lblRevision13
				Case 12 : lblRevision = mfrmQuotesXL.lblRevision12
				Case 11 : lblRevision = mfrmQuotesXL.lblRevision11
				Case 10 : lblRevision = mfrmQuotesXL.lblRevision10
				Case 9 : lblRevision = mfrmQuotesXL.lblRevision9
				Case 8 : lblRevision = mfrmQuotesXL.lblRevision8
				Case 7 : lblRevision = mfrmQuotesXL.lblRevision7
				Case 6 : lblRevision = mfrmQuotesXL.lblRevision6
				Case 5 : lblRevision = mfrmQuotesXL.lblRevision5
				Case 4 : lblRevision = mfrmQuotesXL.lblRevision4
				Case 3 : lblRevision = mfrmQuotesXL.lblRevision3
				Case 2 : lblRevision = mfrmQuotesXL.lblRevision2
				Case 1 : lblRevision = mfrmQuotesXL.lblRevision1
				' Large-font fallback to row 0 for any index outside 1 to 26.
				Case Else : lblRevision = mfrmQuotesXL.lblRevision0
			End Select
		Else
			Select Case intIndex
				Case 26 : lblRevision = mfrmQuotes.lblRevision26
				Case 25 : lblRevision = mfrmQuotes.lblRevision25
				Case 24 : lblRevision = mfrmQuotes.lblRevision24
				Case 23 : lblRevision = mfrmQuotes.lblRevision23
				Case 22 : lblRevision = mfrmQuotes.lblRevision22
				Case 21 : lblRevision = mfrmQuotes.lblRevision21
				Case 20 : lblRevision = mfrmQuotes.lblRevision20
				Case 19 : lblRevision = mfrmQuotes.lblRevision19
				Case 18 : lblRevision = mfrmQuotes.lblRevision18
				Case 17 : lblRevision = mfrmQuotes.lblRevision17
				Case 16 : lblRevision = mfrmQuotes.lblRevision16
				Case 15 : lblRevision = mfrmQuotes.lblRevision15
				Case 14 : lblRevision = mfrmQuotes.lblRevision14
				Case 13 : lblRevision = mfrmQuotes.lblRevision13
				Case 12 : lblRevision = mfrmQuotes.lblRevision12
				Case 11 : lblRevision = mfrmQuotes.lblRevision11
				Case 10 : lblRevision = mfrmQuotes.lblRevision10
				Case 9 : lblRevision = mfrmQuotes.lblRevision9
				Case 8 : lblRevision = mfrmQuotes.lblRevision8
				Case 7 : lblRevision = mfrmQuotes.lblRevision7
				Case 6 : lblRevision = mfrmQuotes.lblRevision6
				Case 5 : lblRevision = mfrmQuotes.lblRevision5
				Case 4 : lblRevision = mfrmQuotes.lblRevision4
				Case 3 : lblRevision = mfrmQuotes.lblRevision3
				Case 2 : lblRevision = mfrmQuotes.lblRevision2
				Case 1 : lblRevision = mfrmQuotes.lblRevision1
				' Normal-size fallback to row 0, matching the large-font branch.
				Case Else : lblRevision = mfrmQuotes.lblRevision0
			End Select
		End If
	End Function
	''' <summary>
	''' Runs whenever mLoadings raises ActivateReport, with the event's module ID and preview flag.
	''' The Handles clause means it is not normally called directly.
	''' </summary>
	Public Sub ActivateReport(ByVal intModuleID As Short, ByVal isPreview As Boolean) Handles mLoadings.ActivateReport
		' A new viewer is built on every event. The field then points only at the newest one, so
		' code that later reads mfrmReportViewer sees this instance.
		mfrmReportViewer = New frmReportViewer()

		'==================        ADDED TO REMOVE THE GROUP TREE BUTTON  ================

		' Currently, we remove the Group Tree from the CR toolbar
		Dim toolStrip As ToolStrip = DirectCast(mfrmReportViewer.Controls(0).Controls(4), ToolStrip) 'set the toolStrip variable to the bars toolstrip
		' The toolbar is found by position, not by name. If the viewer's control layout changes,
		' the DirectCast calls throw InvalidCastException, or the index lookups fail. The same
		' happens if the first toolbar item is not a ToolStripButton.
		Dim itemButton As ToolStripButton = DirectCast(toolStrip.Items(0), ToolStripButton)
		' Removing the item takes it off the toolbar before the form is shown, so the user never
		' sees it.
		toolStrip.Items.Remove(itemButton)

		' This is used to retrieved the right ComboPremises when Previewing/printing the Quote from the Database and Simulation Questions Screens. This application variable is used in mdlPrinting.ComboPremises() to do that.
		mfrmReportViewer.intModuleID = intModuleID

		' Added to set the Preview/Printing variable in frmReportViewer
		mfrmReportViewer.isPreview = isPreview

		Dim cReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument

		' Reads the report document from the shared rptDocumentClass at the moment the event
		' fires. It must already be set up by then.
		cReportDocument = KGCrystalReport.rptDocumentClass.reportdoc

		' The window title also comes from the shared class, so pageTitle must be set before
		' ActivateReport is raised. After that, Show opens the viewer without blocking, and this
		' method returns straight away.
		mfrmReportViewer.Text = KGCrystalReport.rptDocumentClass.pageTitle

		' display form
		mfrmReportViewer.Show()

	End Sub

End Module
End Namespace
