Imports System.Reflection
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports KGCrystalReport
Imports OBDEFEN54
Imports Xunit

Public Class ReportViewerTests

    Private Const Flags As BindingFlags = BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ' ObdeFenMain is a Friend module: its report handler and viewer are reached by name.
    Private Shared ReadOnly MainModule As Type = GetType(frmReportViewer).Assembly.GetType("OBDEFEN54.ObdeFenMain")

    Private Shared Function ShowReport(isPreview As Boolean) As frmReportViewer
        MainModule.GetMethod("ActivateReport", Flags).Invoke(Nothing, New Object() {CShort(26), isPreview})
        Dim p As PropertyInfo = MainModule.GetProperty("mfrmReportViewer", Flags)
        If p IsNot Nothing Then Return CType(p.GetValue(Nothing), frmReportViewer)
        Return CType(MainModule.GetField("mfrmReportViewer", Flags).GetValue(Nothing), frmReportViewer)
    End Function

    Private Shared Sub NewReport(isPrintToPrinter As Boolean)
        Dim report As New ReportDocument
        report.DataDefinition.FormulaFields("CFactor1").Text = "'0.2006'"
        rptDocumentClass.reportdoc = report
        rptDocumentClass.pageTitle = "TRAY DESIGN RESULTS"
        rptDocumentClass.isPrintToPrinter = isPrintToPrinter
        ReportDocument.PrintFile = IO.Path.GetTempFileName()
    End Sub

    ' Preview (LoadingsMain raising ActivateReport with isPreview): the viewer opens under the
    ' report's title, showing its fields, without the group tree button, and prints nothing.
    <Fact>
    Public Sub PreviewOpensTheViewerWithTheReport()
        NewReport(True)
        Dim frm As frmReportViewer = ShowReport(True)

        Dim viewer As CrystalReportViewer = CType(frm.Controls(0), CrystalReportViewer)
        Assert.True(frm.Visible)
        Assert.Equal("TRAY DESIGN RESULTS", frm.Text)
        Assert.Contains("CFactor1: 0.2006", viewer.ReportText)
        Assert.Equal(0, CType(viewer.Controls(4), ToolStrip).Items.Count)
        Assert.Equal("", IO.File.ReadAllText(ReportDocument.PrintFile))
        frm.Close()
    End Sub

    ' Print: the viewer opens and prints the report's fields (to the stand-in's file).
    <Fact>
    Public Sub PrintWritesTheReportFields()
        NewReport(False)
        Dim frm As frmReportViewer = ShowReport(False)

        Assert.Equal("CFactor1: 0.2006" & Environment.NewLine, IO.File.ReadAllText(ReportDocument.PrintFile))
        frm.Close()
    End Sub

End Class
