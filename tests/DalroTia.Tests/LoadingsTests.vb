Imports System.Reflection
Imports DalroTia
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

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

    ' A case saved to a .kgt file and read back by a new window: the header names and the unit
    ' set come back as typed. (Zone loads are written only for loads clsLoadings.isValidLoad
    ' accepts; its load kinds are hidden strings here, so no load counts as valid.)
    <Fact>
    Public Sub CaseSavedAndReadBackEqual()
        Dim lm As LoadingsMain = NewCase()
        Run(lm, "UpdateCaseUnits", CShort(8), "PACK")
        Enter(lm, 93, 0, "Project X")
        Enter(lm, 93, 1, "C-101")
        Enter(lm, 93, 2, "Case 7")
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "DalroTiaTest.kgt")
        Run(lm, "WriteCaseFile", file)

        Dim lm2 As LoadingsMain = NewCase()
        Run(lm2, "UpdateCaseUnits", CShort(7), "PACK")
        Run(lm2, "InputCaseFile", file)
        Assert.Equal("Project X", Member(lm2, "strProjectName"))
        Assert.Equal("C-101", Member(lm2, "strTwrName"))
        Assert.Equal("Case 7", Member(lm2, "strCaseName"))
        Assert.Equal(Member(lm, "mUConv").intCurrentMassRateUnitID, Member(lm2, "mUConv").intCurrentMassRateUnitID)
        Assert.Equal(Member(lm, "mUConv").intCurrentTwrDiaUnitID, Member(lm2, "mUConv").intCurrentTwrDiaUnitID)
    End Sub

    ' Switching the case to English units converts the shown values: 800 kg/m3 is 49.94 lb/ft3
    ' and 12000 kg/h is 26455.47 lb/h.
    <Fact>
    Public Sub UnitSwitchConvertsShownValues()
        Dim lm As LoadingsMain = NewCase()
        Run(lm, "UpdateCaseUnits", CShort(8), "PACK")
        Enter(lm, 20, 0, "12000")
        Enter(lm, 31, 0, "800")
        Run(lm, "UpdateCaseUnits", CShort(7), "PACK")
        Assert.Equal(49.94, Val(CType(Run(lm, "txtMyBox", CShort(31), CShort(0)), TextBox).Text), 2)
        Assert.Equal(26455.0, Val(CType(Run(lm, "txtMyBox", CShort(20), CShort(0)), TextBox).Text), 0)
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

    ' A tray design value makes the round trip: two passes picked on the tray design form reach
    ' the host's tray and come back as the centre downcomer frame shown.
    <Fact>
    Public Sub TrayPassesGoToTheHostAndBack()
        Dim lm As LoadingsMain = NewCase()
        CType(Member(Member(lm, "mfrmLoadings"), "mnuWindowTrayDesign"), MenuItem).PerformClick()
        Dim f As EvviVio.frmTrayDesign = CType(Member(lm, "mfrmTrayDesign"), EvviVio.frmTrayDesign)
        Assert.False(f.fraCntr.Visible)
        f.cboPasses.SelectedIndex = 1
        Assert.Equal(2, CInt(Member(lm, "TrayStd").intPasses))
        Assert.True(f.fraCntr.Visible)
    End Sub

    ' Committing the system factor ends the edit: leaving the liquid density box afterwards
    ' without typing keeps its stored 800 kg/m3, shown rounded in lb/ft3, unchanged.
    <Fact>
    Public Sub SystemFactorEditEndsBeforeNextBox()
        Dim lm As LoadingsMain = NewCase()
        Run(lm, "UpdateCaseUnits", CShort(8), "PACK")
        Enter(lm, 31, 0, "800")
        Run(lm, "UpdateCaseUnits", CShort(7), "PACK")
        Enter(lm, 16, 0, "0.9")
        Run(lm, "LoadingFieldAction", CShort(71), CShort(31), CShort(0), CShort(0))
        Assert.Equal(800.0, Member(lm, "mLoading").LiqDensKgM3(0, "PACK"), 3)
    End Sub

    ' A case whose tray is of a high-performance type (TTPN 3 in its file) keeps the tray design
    ' screen working when the menus are reset: the type list is refilled without throwing.
    <Fact>
    Public Sub MenuResetKeepsHighPerformanceTrayType()
        Dim lm As LoadingsMain = NewCase()
        Member(lm, "TrayStd").intTrayTypeN = 3
        CType(Member(Member(lm, "mfrmLoadings"), "mnuWindowTrayDesign"), MenuItem).PerformClick()
        Run(lm, "ResetMenuOptions")
        Assert.Equal(2, CType(Member(lm, "mfrmTrayDesign"), EvviVio.frmTrayDesign).cboTrayType.Items.Count)
    End Sub

    ' Heavy valves on a valve tray (type 1), checked and then unchecked on the tray details form:
    ' no panel keeps heavy valves.
    <Fact>
    Public Sub HeaviesOffClearsEveryPanel()
        Dim lm As LoadingsMain = NewCase()
        Member(lm, "TrayStd").intValveTypeNum = 1
        CType(Member(Member(lm, "mfrmLoadings"), "mnuWindowTrayDesign"), MenuItem).PerformClick()
        CType(Member(lm, "mfrmTrayDesign"), EvviVio.frmTrayDesign).cmdTrayDet.PerformClick()
        Dim details As EvviVio.frmTrayDetails = CType(Member(lm, "mfrmTrayDetails"), EvviVio.frmTrayDetails)
        details.chkHeavy.CheckState = CheckState.Checked
        details.chkHeavy.CheckState = CheckState.Unchecked
        Assert.Equal(0.0, Member(lm, "TrayStd").SecondPanel.pctHeavys)
    End Sub

End Class
