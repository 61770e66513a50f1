Partial Public Class LoadingsMain

    ' Rate sets for TrayStd.intRatesType: 0 design (actual) rates, 1 minimum, 2 maximum.
    Private Const CalcForActualRates As Short = 0
    Private Const CalcForMaxFlood As Short = 2

    ''' <summary>
    ''' Builds the report of a module (1 packing, 15 mesh pad, 11 tray design, 26 tray results,
    ''' 27 HPT results) into KGCrystalReport.rptDocumentClass.reportdoc and hands it to the host, which shows it,
    ''' or prints it when isPreview is False.
    ''' </summary>
    Private Sub PrintKGTReport2(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal tempState As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal dataPackState As CrystalDecisions.CrystalReports.Engine.ReportDocument)
        Dim intWarning(15) As Short
        Dim intF As Short
        Dim report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim isTrays As Boolean = (intModuleID = 11 Or intModuleID = 26 Or intModuleID = 27)

        MakePrint2(isTrays, intModuleID = 1, intModuleID = 11, intModuleID = 27, False, False, False, isPreview, intWarning, 0, intF, report)
        KGCrystalReport.rptDocumentClass.reportdoc = report
        ' The viewer prints on opening unless isPrintToPrinter is set.
        KGCrystalReport.rptDocumentClass.isPrintToPrinter = isPreview
        RaiseEvent ActivateReport(intModuleID, isPreview)
    End Sub

End Class
