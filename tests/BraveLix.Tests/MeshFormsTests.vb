Imports BraveLix
Imports QuanoTro
Imports Xunit

' The forms and every UConv (which makes a units form) must not be built on two threads at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MeshFormsTests

    ' frmMesh's layout follows frmMeshXL's: five zone panels with their boxes, the header, the
    ' menu, and (frmMesh only) the mesh style menu on the category labels.
    <Fact>
    Public Sub MeshFormOpensWithItsControls()
        Using f As New frmMesh
            f.Show()
            Assert.Equal("pnlLoad4", f.Controls.Find("txtDiameter4", True)(0).Parent.Name)
            Assert.Single(f.Controls.Find("fraHeader", False))
            Assert.NotNull(f.Menu)
            Assert.Same(f.mnuStylesMain, f.lblCategory2.ContextMenuStrip)
            Assert.Equal("709", CStr(f.mnu709.Tag))
            f.Close()
        End Using
    End Sub

    ' The loading's equipment-type names are hidden strings, so no column passes the "PACK" check
    ' here: such a column is skipped whole, with no default properties written and no mesh pad
    ' result.
    <Fact>
    Public Sub ColumnNotValidForPackingIsSkipped()
        Dim sup As New MeshSupport
        Dim mLoadings As New clsLoadings
        ' The loadings window makes the designs of columns 0 to 4 in slots 1 to 5.
        For k As Short = 0 To 4
            sup.mMeshCalc.InitMeshDesign("Zone" & Str(k))
        Next
        sup.mMeshCalc.DefDeviceIDNewX(1, 5, 6)
        sup.CalcAllMeshpads(mLoadings, False, False)
        Assert.False(sup.isLiqViscDefault(0))
        Assert.Equal(0.0, mLoadings.VapVisc(0, ""))
        Assert.Equal(0.0, sup.mMeshCalc.DPInH2O(0))
    End Sub

End Class
