Imports Xunit
Imports AlleRio

Public Class ClsQinfoTests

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

    ' Sorting by creation date (-3) leaves each line of a quote its own creation date.
    <Fact>
    Public Sub SortByCreationDateKeepsTheDates()
        Dim q As New clsQinfo
        Dim n As Short
        q.SetQuoteNumber(0, "Q1") : q.SetDateCreated(0, 1, 1, 2020)
        q.SetQuoteNumber(1, "Q1") : q.SetDateCreated(1, 1, 1, 2021)
        q.SortQuotes(-3, n)
        Assert.Equal(2021, Math.Max(q.YearCreated(0), q.YearCreated(1)))
    End Sub

End Class
