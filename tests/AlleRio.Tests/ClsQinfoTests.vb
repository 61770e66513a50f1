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

    ' After a sort the readers follow the list positions: by file name "a.kgt" comes first.
    <Fact>
    Public Sub ReadersFollowTheSortedList()
        Dim q As New clsQinfo
        Dim n As Short
        For Each i As Short In {0S, 1S}
            q.SetQuoteNumber(i, If(i = 0, "b.kgt", "a.kgt"))
            q.SetTxFileName(i, If(i = 0, "b.kgt", "a.kgt"))
        Next
        q.SortQuotes(10, n)
        Assert.Equal("a.kgt", q.TxFileName(0))
        Assert.Equal("b.kgt", q.TxFileName(1))
    End Sub

End Class
