Namespace Global.KGCrystalReport
    ''' <summary>
    ''' The report shared by every form's Print and Print Preview: the forms hand reportdoc on with
    ''' ActivateReport, the report's fields are filled into it, and frmReportViewer shows it under
    ''' pageTitle, or prints it when isPrintToPrinter is False.
    ''' </summary>
    Public Class rptDocumentClass
        Public Shared reportdoc As CrystalDecisions.CrystalReports.Engine.ReportDocument = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Public Shared pageTitle As String = ""
        Public Shared isPrintToPrinter As Boolean
    End Class
End Namespace
