Imports BelmeRo
Imports Xunit

Public Class clsRateUFTests

    ' Separator count for a tower diameter: the band table below 240 in (a diameter on a limit
    ' falls into the band above), the area formula from 240 in: Int(0.3993 * Pi * 20^2 / 4) = 125.
    <Fact>
    Public Sub SeparatorCountFollowsDiameterBands()
        Dim r As New clsRateUF()
        Assert.Equal(2.0, r.NoOfSeparatorsCalcNew(36))
        Assert.Equal(4.0, r.NoOfSeparatorsCalcNew(48))
        Assert.Equal(125.0, r.NoOfSeparatorsCalcNew(240))
    End Sub

End Class
