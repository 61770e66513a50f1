Imports System.Reflection
Imports Xunit

' Windows Forms on Mono must not be driven from parallel test threads.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The program's start as it runs behind the licence gate: the gate's own rules, then
' InitializeOBDEFEN and the case list it opens.
Public Class StartTests

    Private Const Flags As BindingFlags = BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
    Private Shared ReadOnly App As Assembly = Assembly.Load("OBDEFEN54")
    Private Shared ReadOnly Main As Type = App.GetType("OBDEFEN54.ObdeFenMain")

    Private Shared Function Run(o As Object, t As Type, name As String, ParamArray args() As Object) As Object
        Return t.GetMethod(name, Flags).Invoke(o, args)
    End Function

    Private Shared Function Member(o As Object, t As Type, name As String) As Object
        Dim p As PropertyInfo = t.GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(o)
        Return t.GetField(name, Flags).GetValue(o)
    End Function

    ' Answers the next modal window (message box or file dialog) once it is up.
    Private Shared Sub Answer(action As Action(Of Form))
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If Not before.Contains(f) AndAlso f.Modal Then
                                       t.Stop()
                                       action(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    Private Shared Sub ClickButton(f As Form, text As String)
        For Each c As Control In AllControls(f)
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then CType(c, Button).PerformClick() : Exit Sub
        Next
    End Sub

    Private Shared Iterator Function AllControls(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each g As Control In AllControls(child)
                Yield g
            Next
        Next
    End Function

    ' Two cases saved by the loadings window's own case writer.
    Private Shared Function CaseFolder() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "obdefen-cases")
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        IO.Directory.CreateDirectory(folder)
        For Each name As String In {"Alpha", "Beta"}
            Dim lm As New DalroTia.LoadingsMain()
            lm.InitializeMain(folder)
            Dim t As Type = lm.GetType()
            For Each f In {New With {.Code = 93S, .Zone = 0S, .Text = "Project " & name}, New With {.Code = 93S, .Zone = 1S, .Text = "T-" & name}}
                Run(lm, t, "LoadingFieldAction", 72S, f.Code, f.Zone, CShort(Asc(f.Text(0))))
                CType(Run(lm, t, "txtMyBox", f.Code, f.Zone), TextBox).Text = f.Text
                Run(lm, t, "LoadingFieldAction", 71S, f.Code, f.Zone, 0S)
            Next
            Run(lm, t, "WriteCaseFile", IO.Path.Combine(folder, name & ".kgt"))
        Next
        Return folder
    End Function

    Private Shared Function StartBehindTheGate() As String
        Dim folder As String = CaseFolder()
        SaveSetting("KGHPCV", "Param", "UserName", "Tester")
        SaveSetting("KGHPCV", "Param", "Fonts", "1")
        SaveSetting("KGHPCV", "Param", "DefDir", IO.Path.GetDirectoryName(App.Location))
        SaveSetting("KGHPCV", "Param", "CurDir", folder)
        ' The runner's own command line reads as a case to open: the loadings window reports it
        ' missing, and Window > Main (ModuleReturn 6) brings up the case list.
        Answer(Sub(f) ClickButton(f, "OK"))
        Run(Nothing, Main, "InitializeOBDEFEN", 0S)
        Run(Nothing, Main, "ModuleReturn", 0S, 6S, "")
        Return folder
    End Function

    Private Shared Function ListedFiles() As List(Of String)
        Dim names As New List(Of String)
        Dim quotes As Object = Member(Nothing, Main, "mQuotes")
        For i As Short = 0 To CShort(Member(Nothing, Main, "intMaxCases")) - 1S
            names.Add(quotes.TxFileName(i))
        Next
        names.Sort()
        Return names
    End Function

    <Fact>
    Public Sub GateRulesAsTheyStand()
        Dim gate As Object = Activator.CreateInstance(App.GetType("OBDEFEN54.frmDisclaimer"), True)
        Dim t As Type = gate.GetType()
        ' A date key read as the gate reads it gives an expiry long past (12 July 2004), so the
        ' licence stays expired.
        Dim args() As Object = {"3X00000000H000", 0S, 0S, 0S}
        Run(gate, t, "GetExpDate", args)
        Assert.Equal({7S, 12S, 2004S}, {args(1), args(2), args(3)})
        Assert.True(CBool(Run(gate, t, "isDateOlder", 2004S, 7S, 12S, CShort(Now.Year), 1S, 1S)))
        ' Equal dates count as older; a later year does not.
        Assert.True(CBool(Run(gate, t, "isDateOlder", 2024S, 5S, 3S, 2024S, 5S, 3S)))
        Assert.False(CBool(Run(gate, t, "isDateOlder", 2025S, 1S, 1S, 2024S, 12S, 31S)))
        ' A key that matches no level gives level 0.
        Assert.Equal(0S, Run(gate, t, "intPwLevel", 1S, "12345678", "AB0000000000000000"))
        gate.Dispose()
    End Sub

    <Fact>
    Public Sub CaseListShowsTheCasesOfTheFolder()
        StartBehindTheGate()
        Assert.Equal({"Alpha.kgt", "Beta.kgt"}, ListedFiles())
        Dim list As Form = CType(Member(Nothing, Main, "mfrmQuotes"), Form)
        Assert.True(list.Visible)
    End Sub

    <Fact>
    Public Sub CaseDeletedAndFileImported()
        Dim folder As String = StartBehindTheGate()
        Dim source As String = IO.Path.Combine(IO.Path.GetTempPath(), "Gamma.kgt")
        IO.File.Copy(IO.Path.Combine(folder, "Beta.kgt"), source, True)
        ' Delete the first row's case after saying Yes.
        Run(Nothing, Main, "SelectLine", 10S, 0S)
        Answer(Sub(f) ClickButton(f, "Yes"))
        Run(Nothing, Main, "DeleteItem")
        Assert.Equal(1, ListedFiles().Count)
        ' Import a case file picked in the open dialog.
        Answer(Sub(f)
                   For Each c As Control In AllControls(f)
                       If TypeOf c Is ComboBox AndAlso c.Visible Then c.Text = source
                   Next
                   ClickButton(f, "Open")
               End Sub)
        Run(Nothing, Main, "ImportFile")
        Assert.Contains("Gamma.kgt", ListedFiles())
        Assert.Equal(2, ListedFiles().Count)
        ' The same case picked in the case folder itself is refused (OK only, no overwrite
        ' question) and stays there.
        Dim isQuestion As Boolean = True
        Answer(Sub(f)
                   Answer(Sub(m)
                              isQuestion = AllControls(m).Any(Function(c) c.Text.Replace("&", "") = "Yes")
                              ClickButton(m, "OK") : ClickButton(m, "Yes")
                          End Sub)
                   PickFile(f, IO.Path.Combine(folder, "Gamma.kgt"), "Open")
               End Sub)
        Run(Nothing, Main, "ImportFile")
        Assert.False(isQuestion)
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "Gamma.kgt")))
    End Sub

    Private Shared Sub PickFile(f As Form, name As String, button As String)
        For Each c As Control In AllControls(f)
            If TypeOf c Is ComboBox AndAlso c.Visible Then c.Text = name
        Next
        ClickButton(f, button)
    End Sub

    ' Preferences close through their own Close button; the case list can be used again.
    <Fact>
    Public Sub PreferencesSavedAndListUsableAgain()
        StartBehindTheGate()
        Answer(Sub(f)
                   CType(Member(f, f.GetType(), "txtCompany"), TextBox).Text = "Acme"
                   ClickButton(f, "Close")
               End Sub)
        Run(Nothing, Main, "GetPreferences")
        Assert.Equal("Acme", GetSetting("KGHPCV", "Param", "CompanyName"))
        Assert.True(CType(Member(Nothing, Main, "mfrmQuotes"), Form).Enabled)
    End Sub

    ' File > Import Simulation Output: the tower sketch offers trays or packing inside its window;
    ' packing is picked and the tower saved as a case of the list.
    <Fact>
    Public Sub SimulationImportSavedAsPackedCase()
        Dim folder As String = StartBehindTheGate()
        Dim sim As String = IO.Path.Combine(IO.Path.GetTempPath(), "obdefen-sim.out")
        IO.File.WriteAllLines(sim, {"Rigorous Data", "", "T1;4",
            "Feed Data By Phase;1;212;2.0", "Feed Data By Phase;2;230;2.1",
            "LIQUID RATES;1;100;1000;700;0.3;18", "VAPOR RATES;1;;40;900;3.0;0.01",
            "LIQUID RATES;2;100;1600;710;0.3;18", "VAPOR RATES;2;;40;1200;3.1;0.01",
            "VAPOR RATES;3;;40;1150;3.2;0.01", "LIQUID ASSAY;FEED1;LIQUID;2;500;750;0.4;20;2.1",
            "VAPOR ASSAY;OVHD;VAPOR;1;300", "VAPOR ASSAY;BTMS;LIQUID;4;200"})
        Dim saved As String = IO.Path.Combine(folder, "SimT1.kgt")
        Dim isOffered As Boolean
        Answer(Sub(f)
                   Answer(Sub(twr)
                              ClickButton(twr, "Main tower: T1")
                              Dim pack As RadioButton = CType(Member(twr, twr.GetType(), "optPack"), RadioButton)
                              isOffered = pack.Visible AndAlso twr.ClientRectangle.Contains(twr.RectangleToClient(pack.RectangleToScreen(pack.ClientRectangle)))
                              pack.Checked = True
                              Answer(Sub(d) PickFile(d, saved, "Save"))
                              ClickButton(twr, "Save")
                          End Sub)
                   PickFile(f, sim, "Open")
               End Sub)
        Run(Nothing, Main, "ImportSimFile", True)
        Assert.True(isOffered)
        Assert.Contains("NTQX = PK", IO.File.ReadAllText(saved))
        Assert.Contains("SimT1.kgt", ListedFiles())
        Assert.True(CType(Member(Nothing, Main, "mfrmQuotes"), Form).Enabled)
    End Sub

    ' A reload that selects a case lying below the shown rows selects no row, so Delete cannot
    ' take the case of another row.
    <Fact>
    Public Sub ReloadSelectsNoOtherRow()
        Dim folder As String = StartBehindTheGate()
        For i As Integer = 1 To 30
            IO.File.WriteAllText(IO.Path.Combine(folder, "Z" & i.ToString("00") & ".kgt"), "NMPX = Z" & i & vbCrLf)
        Next
        Run(Nothing, Main, "LoadAndRefreshQuotes", True, "")
        For Each name As String In ListedFiles()
            Run(Nothing, Main, "RefreshQuotes", IO.Path.Combine(folder, name))
            Dim row As Short = CShort(Member(Nothing, Main, "mintRowIndex"))
            If row >= 0 Then Assert.Equal(name, CType(Run(Nothing, Main, "lblFile", row), Label).Text)
        Next
    End Sub

    ' Each case file gets only its own created date: a file missing a tag does not take it from
    ' the file read before it. An old modified date written mm/dd/yy (NCDX) keeps its year, 1996.
    <Fact>
    Public Sub CaseFileDatesAreEachFilesOwn()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "obdefen-dates")
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllLines(IO.Path.Combine(folder, "A.kgt"), {"NMPX = A", "NCDY = 2001", "NCDM = 5", "NCDX = 03/15/96"})
        IO.File.WriteAllLines(IO.Path.Combine(folder, "B.kgt"), {"NMPX = B", "NCDY = 2003", "NCDD = 7"})
        Dim args() As Object = {folder, New AlleRio.clsQinfo, 0S}
        Run(Nothing, Main, "LoadAllQuotes", args)
        Dim quotes As AlleRio.clsQinfo = CType(args(1), AlleRio.clsQinfo)
        For i As Short = 0 To 1S
            If quotes.TxFileName(i) = "A.kgt" Then Assert.NotEqual(7S, quotes.DayCreated(i)) Else Assert.NotEqual(5S, quotes.MonthCreated(i))
            If quotes.TxFileName(i) = "A.kgt" Then Assert.Equal(1996S, quotes.YearModified(i))
        Next
        IO.Directory.Delete(folder, True)
    End Sub

End Class
