Imports CrystalDecisions.CrystalReports.Engine

Namespace OBDEFEN54
Partial Public Class frmReportViewer

	Public intModuleID As Short
	Public isPreview As Boolean

	''' <summary>
	''' Holds a fresh document only until the viewer loads, when the viewer's Load handler disposes
	''' it and switches to the shared document.
	''' </summary>
	Private rptDoc As ReportDocument = New ReportDocument

	Private Sub frmReportViewer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


	End Sub

	Private Sub CrystalReportViewer1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CrystalReportViewer1.Load

		' Replaces the document created at field initialisation with the shared one held by
		' rptDocumentClass.
		If rptDoc IsNot KGCrystalReport.rptDocumentClass.reportdoc Then rptDoc.Dispose()
		rptDoc = KGCrystalReport.rptDocumentClass.reportdoc
		' The viewer shows whatever rptDocumentClass.reportdoc holds at the moment this handler
		' runs, not when the form was created.
		CrystalReportViewer1.ReportSource = rptDoc
		CrystalReportViewer1.RefreshReport()


		' Printing happens only when the shared isPrintToPrinter flag is False, and only after the
		' viewer has been given the report.
		If KGCrystalReport.rptDocumentClass.isPrintToPrinter = False Then
			Dim prnsetting As Printing.PrinterSettings = New Printing.PrinterSettings
			Dim psSettings As Printing.PageSettings = New Printing.PageSettings

			' Arguments: one copy, uncollated, pages 1 through 1.
			rptDoc.PrintToPrinter(1, False, 1, 1)


		End If
	End Sub

End Class
End Namespace
