Imports Xunit
Imports AlleRio

' Windows Forms on Mono must not be driven from parallel test threads.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FrmGlobalMenusTests

    <Fact>
    Public Sub TypeAndSizeMenus_RaiseTheSamePacking()
        Using frm As New frmGlobalMenus
            Dim picked As New List(Of Short)
            AddHandler frm.SetPackingStyle, Sub(id As Short) picked.Add(id)

            ' IMTP 40 from the type menu, then from the size menu 012 fills with SetPackSizes.
            frm.cmnuIMTP2.PerformClick()
            frm.SetPackSizes(12, "", False, False, True)
            Assert.Equal("40", frm.cmnuPSize2.Text)
            Assert.False(frm.cmnuPSize6.Visible)
            frm.cmnuPSize2.PerformClick()
            ' INTALOX ULTRA: its first size is the packing the N item raises.
            frm.SetPackSizes(22, "", False, False, True)
            frm.cmnuPSize0.PerformClick()
            frm.cmnuIntaloxUltraN.PerformClick()

            Assert.Equal(New Short() {803, 803, 864, 864}, picked.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub PackingPicks_TakeThePackSupportIDs()
        Using frm As New frmGlobalMenus
            Dim picked As New List(Of Short)
            AddHandler frm.SetPackingStyle, Sub(id As Short) picked.Add(id)

            ' Wire gauze BX HC and BETA RING plastic 1: PackSupport's BXHC (62) and plastic 1 (905).
            frm.cmnuWireGauzeBXHC.PerformClick()
            frm.cmnuBetaRings4.PerformClick()
            ' FLEXIPAC HC metal sizes leave out the hidden 252Y (Tag 18).
            frm.SetPackSizes(1, "METAL", False, False, True)
            Assert.False(frm.cmnuPSize18.Available)
            ' FLEXIPAC plastic sizes (Tags 20 to 23) fill free items: the first is 1Y (42).
            frm.SetPackSizes(2, "PLASTIC", False, False, True)
            frm.cmnuPSize0.PerformClick()

            Assert.Equal(New Short() {62, 905, 42}, picked.ToArray())
        End Using
    End Sub

End Class
