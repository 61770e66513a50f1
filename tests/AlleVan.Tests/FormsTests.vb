Imports AlleVan
Imports Xunit

Public Class FormsTests

    ' Both packing windows build all five load columns (column 2 included), attach their menu
    ' and pass a field's column from its Tag: leaving the diameter box of load 2 raises
    ' LoadFieldAction(71, 13, 1, 0).
    <Fact>
    Public Sub PackingWindowsOpenWithTheirControls()
        Dim f As New frmPack()
        Dim got As String = ""
        AddHandler f.LoadFieldAction, Sub(a As Short, c As Short, i As Short, k As Short) got = a & "," & c & "," & i & "," & k
        Assert.Same(f, f.pnlLoad1.Parent)
        Assert.Same(f.pnlLoad1, f.txtDiameter1.Parent)
        Assert.Equal(5, f.MainMenu1.MenuItems.Count)
        Assert.Same(f.MainMenu1, f.Menu)
        f.Show()
        f.txtDiameter1.Focus()
        f.txtLayers1.Focus()
        f.Close()
        Assert.Equal("71,13,1,0", got)

        Dim x As New frmPackXL()
        Dim code As Short = 0
        AddHandler x.OptChange, Sub(c As Short, v As Short) code = c
        Assert.Same(x, x.pnlLoad1.Parent)
        Assert.Same(x.pnlLoad1, x.txtZoneName1.Parent)
        Assert.Same(x.MainMenu1, x.Menu)
        x.Show()
        x.btnDes.PerformClick()
        x.Close()
        Assert.Equal(104S, code)
    End Sub

End Class
