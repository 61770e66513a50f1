Imports Xunit
Imports AlleRio

Public Class ClsQinfoTests

    <Fact>
    Public Sub SetThenRead_ReturnsStoredRecord()
        Dim q As New clsQinfo
        q.SetTowerName(3, " T-101 ")
        q.SetCaseName(3, "Case A")
        q.SetTxFileName(3, "q1.kgt")
        q.SetDateCreated(3, 5, 6, 2024)
        q.SetDateModified(3, 7, 8, 2025)
        ' Tower names are stored trimmed, case names as given.
        Assert.Equal("T-101", q.TowerName(3))
        Assert.Equal("Case A", q.CaseName(3))
        Assert.Equal("q1.kgt", q.TxFileName(3))
        Assert.Equal(5S, q.DayCreated(3))
        Assert.Equal(6S, q.MonthCreated(3))
        Assert.Equal(2024S, q.YearCreated(3))
        Assert.Equal(7S, q.DayModified(3))
        Assert.Equal(2025S, q.YearModified(3))
        Assert.Null(q.TowerName(4))
    End Sub

End Class
