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

End Class
