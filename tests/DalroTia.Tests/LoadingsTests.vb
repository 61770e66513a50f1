Imports System.Reflection
Imports DalroTia
Imports Xunit

Public Class LoadingsTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ' Private fields (WithEvents ones are properties) and methods of the host, by name.
    Private Shared Function Member(o As Object, name As String) As Object
        Dim p As PropertyInfo = o.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(o)
        Return o.GetType().GetField(name, Flags).GetValue(o)
    End Function

    Private Shared Function Run(o As Object, name As String, ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(name, Flags).Invoke(o, args)
    End Function

    Private Shared Function NewCase() As LoadingsMain
        Dim lm As New LoadingsMain()
        lm.InitializeMain(IO.Path.GetTempPath())
        Return lm
    End Function

    ' A value typed into a loadings box the way the window passes it on: a key press (72), the
    ' text, then leaving the box (71).
    Private Shared Sub Enter(lm As LoadingsMain, fieldCode As Short, zone As Short, text As String)
        Run(lm, "LoadingFieldAction", CShort(72), fieldCode, zone, CShort(Asc(text(0))))
        CType(Run(lm, "txtMyBox", fieldCode, zone), TextBox).Text = text
        Run(lm, "LoadingFieldAction", CShort(71), fieldCode, zone, CShort(0))
    End Sub

    ' Loads of a zone typed in metric units, saved to a .kgt file and read back by a new window.
    <Fact>
    Public Sub CaseLoadsSavedAndReadBackEqual()
        Dim lm As LoadingsMain = NewCase()
        Run(lm, "UpdateCaseUnits", CShort(8), "PACK")
        Enter(lm, 1, 0, "Top")
        Enter(lm, 20, 0, "12000")
        Enter(lm, 21, 0, "2.5")
        Enter(lm, 30, 0, "30000")
        Enter(lm, 31, 0, "800")
        Enter(lm, 33, 0, "0.3")
        Enter(lm, 34, 0, "20")
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "DalroTiaTest.kgt")
        Run(lm, "WriteCaseFile", file)

        Dim lm2 As LoadingsMain = NewCase()
        Run(lm2, "InputCaseFile", file)
        Dim a As Object = Member(lm, "mLoading"), b As Object = Member(lm2, "mLoading")
        Assert.Equal("Top", b.ZoneName(0))
        Assert.Equal(12000.0, b.VapMassRateKgHr(0, "PACK"), 3)
        Assert.Equal(2.5, b.VapDensKgM3(0, "PACK"), 6)
        Assert.Equal(30000.0, b.LiqMassRateKgHr(0, "PACK"), 3)
        Assert.Equal(800.0, b.LiqDensKgM3(0, "PACK"), 5)
        Assert.Equal(CDbl(a.LiqVisc(0, "TRAY")), CDbl(b.LiqVisc(0, "TRAY")), 6)
        Assert.Equal(CDbl(a.SurfTension(0, "TRAY")), CDbl(b.SurfTension(0, "TRAY")), 5)
    End Sub

    ' Switching the case to English units converts the shown values: 800 kg/m3 is 49.94 lb/ft3
    ' and 12000 kg/h is 26455.5 lb/h.
    <Fact>
    Public Sub UnitSwitchConvertsShownValues()
        Dim lm As LoadingsMain = NewCase()
        Run(lm, "UpdateCaseUnits", CShort(8), "PACK")
        Enter(lm, 20, 0, "12000")
        Enter(lm, 31, 0, "800")
        Run(lm, "UpdateCaseUnits", CShort(7), "PACK")
        Assert.Equal(49.94, Val(CType(Run(lm, "txtMyBox", CShort(31), CShort(0)), TextBox).Text), 2)
        Assert.Equal(26455.5, Val(CType(Run(lm, "txtMyBox", CShort(20), CShort(0)), TextBox).Text), 0)
    End Sub

    ' A zero vapour rate is refused: the stored rate stays as it was.
    <Fact>
    Public Sub ZeroVaporRateIsRejected()
        Dim lm As LoadingsMain = NewCase()
        Run(lm, "UpdateCaseUnits", CShort(8), "PACK")
        Enter(lm, 20, 0, "12000")
        Enter(lm, 20, 0, "0")
        Assert.Equal(12000.0, Member(lm, "mLoading").VapMassRateKgHr(0, "PACK"), 3)
    End Sub

    ' Each Window menu item of the loadings window creates and shows its part's form.
    <Theory>
    <InlineData("mnuWindowTrayDesign", "mfrmTrayDesign")>
    <InlineData("mnuWindowPacking", "mfrmPacking")>
    <InlineData("mnuWindowMeshpad", "mfrmMesh")>
    Public Sub WindowMenuCreatesItsForm(menu As String, form As String)
        Dim lm As LoadingsMain = NewCase()
        Assert.Null(Member(lm, form))
        CType(Member(Member(lm, "mfrmLoadings"), menu), MenuItem).PerformClick()
        Assert.True(CType(Member(lm, form), Form).Visible)
    End Sub

End Class
