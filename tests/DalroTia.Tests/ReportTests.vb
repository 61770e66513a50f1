Imports System.Reflection
Imports DalroTia
Imports KGCrystalReport
Imports KGTrayCalcDesign
Imports Xunit

Public Class ReportTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Member(o As Object, name As String) As Object
        Dim p As PropertyInfo = o.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(o)
        Return o.GetType().GetField(name, Flags).GetValue(o)
    End Function

    Private Shared Function Run(o As Object, name As String, ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(name, Flags).Invoke(o, args)
    End Function

    ' Print Preview of the tray results (module 26) from the open results screen. The case's tray
    ' is the one worked by hand in KGTrayCalcDesign.Tests: 1.8 m one-pass tray, 0.3 m side
    ' downcomers, 24 in spacing, 20000 kg/h vapour at 3 kg/m3 and 30000 kg/h liquid at 700 kg/m3
    ' in zone 1: C-factor 0.2006 ft/s, weir load 42.87 gpm/ft, no warning. The report holds
    ' those results, is titled as results, stays unprinted, and LoadingsMain hands it on. The
    ' C-factor shows in its default unit, m/s (0.0611): its English unit, set through
    ' UConvert.vb, is not read back (README).
    <Fact>
    Public Sub TrayResultsReportHoldsTheCaseResults()
        Dim lm As New LoadingsMain()
        lm.InitializeMain(IO.Path.GetTempPath())
        lm.mGlobalInfo.strActiveFileName = IO.Path.Combine(IO.Path.GetTempPath(), "ReportTest.kgt")
        Run(lm, "UpdateCaseUnits", CShort(7), "PACK") ' English units, as worked by hand
        Run(lm, "ActivateTrays", True)
        Dim t As TrDTray = CType(Member(lm, "TrayStd"), TrDTray)
        With t.LoadByNumber(0)
            .VapRateKgHr = 20000 : .VapDensKgM3 = 3.0 : .VapVisc = 0.01
            .LiqRateKgHr = 30000 : .LiqDensKgM3 = 700.0 : .LiqVisc = 0.3 : .SurfTen = 20.0
            .SystemFactor = 1.0 : .SpacingM = 0.6096
            .PctMinVapRate = 50 : .PctMaxVapRate = 110 : .PctMinLiqRate = 50 : .PctMaxLiqRate = 110
            .isLoadPresent = True
        End With
        t.TwrDiaM = 1.8
        t.intPassesDef = 1
        t.SpacingBelowM = 0.6096
        t.DcmSide.TopWdtM = 0.3
        t.DcmSide.BtmWdtM = 0.3
        t.isGeomNeed = True
        t.isCalculationNeed = True
        t.Recalculate(1)

        Dim intModule As Short = 0
        Dim isPreview As Boolean = False
        AddHandler lm.ActivateReport, Sub(id As Short, preview As Boolean)
                                          intModule = id
                                          isPreview = preview
                                      End Sub
        Try
            Run(lm, "ActivateReportModules", CShort(26), True, Nothing)
        Finally
            Run(lm, "UpdateCaseUnits", CShort(10), "PACK") ' back to the default units
        End Try

        Assert.Equal(26S, intModule)
        Assert.True(isPreview)
        Dim fields = rptDocumentClass.reportdoc.DataDefinition.FormulaFields
        Assert.Equal("'0.0611'", fields("CFactor1").Text)
        Assert.Equal("'42.87'", fields("WeirLoad1").Text)
        Assert.Equal("", fields("Warning1").Text)
        Assert.Equal("TRAY DESIGN RESULTS", rptDocumentClass.pageTitle)
        Assert.True(rptDocumentClass.isPrintToPrinter)
    End Sub

End Class
