Imports AlleVan
Imports QuanoTro
Imports Xunit

Public Class PackSupportTests

    ' Names, type, size and material come from the packing ID: 91 is a metal FLEXIPAC HC 1Y, 33
    ' a plastic FLEXIPAC, 122 the INTALOX SNOWFLAKE; an unknown ID has type -1 and no names.
    <Fact>
    Public Sub PackingNamesTypesAndSizesFollowTheID()
        Dim p As New PackSupport()
        Dim n1 As String = "", n2 As String = "", n3 As String = "", pre As String = ""
        p.GetPackingNames(91, n1, n2, n3, pre)
        Assert.Equal({"FLEXIPAC® HC®", "structured", "packing", ""}, {n1, n2, n3, pre})
        p.GetPackingNames(122, n1, n2, n3, pre)
        Assert.Equal({"INTALOX®", "random", "SNOWFLAKE®"}, {n1, n2, pre})
        Assert.Equal("1Y", p(91))
        Assert.Equal("FLEXIPAC® HC® (Metal)", p.strPackingType(91))
        Assert.Equal("FLEXIPAC® (Plastic)", p.strPackingType(33))
        Assert.Equal(-1S, p.intPackTypeFromID(999))
        Assert.Equal("", p.strPackingType(999))
        Assert.Equal("", p(999))
    End Sub

    ' Old files stored type and size indices: type 0 is always wire gauze BX (37), type 1 size 3
    ' is FLEXIPAC 350Y (25), an index outside the table gives 0.
    <Fact>
    Public Sub OldFileTypeAndSizeMapToPackingID()
        Dim p As New PackSupport()
        Assert.Equal(37S, p.intPackIDFromOldFile(0, 7))
        Assert.Equal(25S, p.intPackIDFromOldFile(1, 3))
        Assert.Equal(542S, p.intPackIDFromOldFile(4, 13))
        Assert.Equal(0S, p.intPackIDFromOldFile(9, 3))
        Assert.Equal(0S, p.intPackIDFromOldFile(10, 0))
    End Sub

    ' A packing bed without a tower diameter gets error 2 before any model runs (no model flag,
    ' no flood, no pressure drop). With a diameter the packing models need constants that are not
    ' in this source, so they answer with the same error 2 ("pressure drop cannot be reliably
    ' determined") and 0 % flood.
    <Fact>
    Public Sub NoDiameterOrNoModelDataGiveError2()
        Dim l As New clsLoadings()
        Dim p As New PackSupport()
        l.intPackingIDSet(0) = 24
        l.SetTwrDiaM(0) = 0
        p.CalculatePackResults(0, l, False, False, False)
        Assert.Equal(2S, l.intErrorID(0))
        Assert.False(l.isBilinearModel(0))

        l.SetTwrDiaM(0) = 2.0
        p.CalculatePackResults(0, l, False, False, False)
        Assert.Equal(2S, l.intErrorID(0))
        Assert.True(l.isBilinearModel(0))
        Assert.Equal(0.0, l.PctFloodBilinConstLV(0))
        Assert.Equal(0.0, l.DPBilinInWFt(0))
    End Sub

    ' DiamCalc searches the diameter (first guess 1 m) through Iterate until the percent flood
    ' meets the target. A target equal to the stored system limit is met at once, so 1 m stays;
    ' a flood that cannot be computed (0 %) is stepped past 50 times and the diameter is cleared.
    <Fact>
    Public Sub DiamCalcStopsAtTheTargetOrClearsTheDiameter()
        Dim l As New clsLoadings()
        Dim p As New PackSupport()
        l.intPackingIDSet(0) = 24
        l.PctSystemLimitFloodSet(0) = 80
        p.DiamCalc(0, l, 6, 80, False, False)
        Assert.Equal(1.0, l.TwrDiaM(0, "PACK"))
        Assert.False(l.isTwrDiaF(0))

        p.DiamCalc(0, l, 4, 80, False, False)
        Assert.Equal(0.0, l.TwrDiaM(0, "PACK"))
    End Sub

End Class
