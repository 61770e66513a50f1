Imports EvviVio
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class TrayFormsTests

    ' Controls declared Friend are reached by name.
    Private Shared Function Ctl(f As Object, name As String) As Object
        Return f.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(f)
    End Function

    ' Every tray form builds its layout and shows under Xvfb with its controls in place.
    <Theory>
    <InlineData(GetType(frmTrayDesign))>
    <InlineData(GetType(frmTrayDesignXL))>
    <InlineData(GetType(frmTrayResults))>
    <InlineData(GetType(frmTrayResultsXL))>
    <InlineData(GetType(frmTrayHPTResults))>
    <InlineData(GetType(frmTrayHPTResultsXL))>
    <InlineData(GetType(frmTrayDetails))>
    <InlineData(GetType(frmOpt))>
    <InlineData(GetType(frmSketch))>
    <InlineData(GetType(frmOCPosition))>
    Public Sub FormOpensWithItsControls(formType As Type)
        Using f As Form = CType(Activator.CreateInstance(formType), Form)
            f.Show()
            Application.DoEvents()
            Assert.True(f.Visible)
            Assert.NotEmpty(f.Controls)
        End Using
    End Sub

    ' The results layout: each zone column holds the rows the host fills, and the host moves the
    ' optional last rows onto the marker rows lblT320/336/352, which must line up with them.
    <Fact>
    Public Sub ResultsColumnsLineUpWithTheRowMarkers()
        For Each f As Object In New Object() {New frmTrayResults(), New frmTrayResultsXL()}
            Assert.Same(f.pnlLoad3, f.lblEq13Flood3.Parent)
            Assert.Same(f.pnlLoad3, f.txtZoneName3.Parent)
            Assert.Equal("3", f.txtZoneName3.Tag)
            Assert.Equal(f.lblT320.Top, f.lblTurndown0.Top)
            Assert.Equal(f.lblT336.Top, f.lblUnitReference0.Top)
            Assert.Equal(f.lblT352.Top, f.lblEq13Flood0.Top)
            Assert.Equal(f.lblLineName22.Top, f.lblEq13Flood0.Top)
            Assert.Same(Ctl(f, "mnuHelpMain"), Ctl(f, "mnuKGWebSite").Parent)
            f.Dispose()
        Next
    End Sub

    ' The web site menu item made by the designer is the one its handler listens to.
    <Fact>
    Public Sub WebSiteMenuRaisesItsHelpCode()
        Dim codes As New List(Of Short)
        Using f As New frmTrayDesign()
            AddHandler f.ActivateHelp, Sub(code As Short, m As Short) codes.Add(code)
            CType(Ctl(f, "mnuKGWebSite"), MenuItem).PerformClick()
        End Using
        Assert.Equal(New Short() {241}, codes.ToArray())
    End Sub

    ' The off-centre position form reports the rule picked, the distance typed (code 96) and its
    ' own closing (code 61), which the host needs to build it anew.
    <Fact>
    Public Sub OCPositionReportsRuleDistanceAndClosing()
        Dim rules As New List(Of Short)
        Dim values As New List(Of String)
        Dim f As New frmOCPosition()
        AddHandler f.SetOCRule, Sub(i As Short) rules.Add(i)
        AddHandler f.UpdateOCPositionValue, Sub(code As Short, v As Double) values.Add(code & ":" & v)
        f.Show()
        f.cboOCDPosition.SelectedIndex = 2
        f.txtOCDistance.Text = "1.25"
        f.txtOCDistance.Focus()
        f.cboOCDPosition.Focus()
        Application.DoEvents()
        f.Close()
        Assert.Equal(New Short() {2}, rules.ToArray())
        Assert.Equal(New String() {"96:1.25", "61:0"}, values.ToArray())
    End Sub

End Class
