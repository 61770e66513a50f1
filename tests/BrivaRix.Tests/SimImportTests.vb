Imports System.IO
Imports BrivaRix
Imports Xunit

Public Class SimImportTests

    Private Shared Function WriteSimFile(ByVal ParamArray lines() As String) As String
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "brivarix_" & Guid.NewGuid().ToString("N") & ".out")
        File.WriteAllLines(strFile, lines)
        Return strFile
    End Function

    ' One tower of 4 trays: vapour product on tray 1, liquid feed on tray 2, liquid product on
    ' tray 4. SetTrayInfo cuts it at the feed: sections 1-1, 2-2 and 3-4 (bottom).
    <Fact>
    Public Sub ImportReadsTowerSectionsAndStreams()
        Dim strFile As String = WriteSimFile(
            "PRO/II OUTPUT FOR TEST",
            "Rigorous Data",
            "",
            "T1;4",
            "Feed Data By Phase;1;212;2.0",
            "Feed Data By Phase;2;230;2.1",
            "LIQUID RATES;1;100;1000;700;0.3;18",
            "VAPOR RATES;1;;40;900;3.0;0.01",
            "LIQUID RATES;2;100;1600;710;0.3;18",
            "VAPOR RATES;2;;40;1200;3.1;0.01",
            "PROPERTIES kJ/kg;0.1;0.02;0.45;0.011;17.5",
            "VAPOR RATES;3;;40;1150;3.2;0.01",
            "LIQUID ASSAY;FEED1;LIQUID;2;500;750;0.4;20;2.1",
            "VAPOR ASSAY;OVHD;VAPOR;1;300",
            "VAPOR ASSAY;BTMS;LIQUID;4;200")
        Dim sc As New SimCase()
        Dim ok As Boolean = New SimImport().ImportSimFile(strFile, True, sc)
        File.Delete(strFile)

        Assert.True(ok)
        Assert.Equal(1S, sc.intNumberOfTowers)
        Dim t As MainTwr = sc.TowerP(1)
        Assert.Equal("T1", t.TwrName)
        Assert.Equal(4S, t.NumberOfTrays)
        Assert.Equal(3S, t.NumberOfSections)
        Assert.Equal({1S, 1S, 2S, 2S, 3S, 4S}, {t.SectD(1).intFirstTray, t.SectD(1).intLastTray, t.SectD(2).intFirstTray, t.SectD(2).intLastTray, t.SectD(3).intFirstTray, t.SectD(3).intLastTray})
        Assert.Equal(4S, t.SectD(3).intType)
        Assert.Equal("OVHD", t.SectD(1).VapProductName)
        Assert.Equal("FEED1", t.SectD(2).LiqFeedName)
        Assert.Equal("BTMS", t.SectD(3).LiqProductName)

        Assert.Equal(100.0, t.TrayD(1).Temperature, 9)           ' 212 F
        Assert.Equal(0.45, t.TrayD(2).LiqVisc, 9)                ' the kJ/kg line, last tray named
        Assert.Equal(1500.0, t.TrayD(2).TopLiqLoad, 9)           ' 1000 from tray 1 + 500 feed
        Assert.Equal(200.0, t.TrayD(1).TopVapLoad, 9)            ' 1200 from tray 2 - (1000 - 0)

        Dim k As Short = sc.intFindStream("FEED1")
        Assert.True(k > 0)
        Assert.Equal(750.0, sc.StreamP(k).LiqDens, 9)
        Assert.Equal(2.1, sc.StreamP(k).Pressure, 9)
    End Sub

    ' A file that ends inside the tower header is rejected and keeps no tower.
    <Fact>
    Public Sub TruncatedFileIsRejected()
        Dim strFile As String = WriteSimFile("Rigorous Data")
        Dim sc As New SimCase()
        Dim ok As Boolean = New SimImport().ImportSimFile(strFile, False, sc)
        File.Delete(strFile)
        Assert.False(ok)
        Assert.Equal(0S, sc.intNumberOfTowers)
    End Sub

End Class
