Imports Xunit
Imports AlleRio

Public Class UtTypeTests

    <Fact>
    Public Sub GetLineInfo_ReadsQuotedIndexedLine()
        ' A line as WriteLine stores it: in quotes, with an index.
        Dim code As String = Nothing, text As String = Nothing
        Dim index, value As Short
        Dim number As Double
        UtType.GetLineInfo("""GIDX(2) = 7""", code, index, value, number, text)
        Assert.Equal("GIDX", code)
        Assert.Equal(2S, index)
        Assert.Equal(7S, value)
        Assert.Equal(7.0, number)
        Assert.Equal("7", text)
        ' No "=": only the code.
        UtType.GetLineInfo("$OUT", code, index, value, number, text)
        Assert.Equal("$OUT", code)
        Assert.Equal("", text)
    End Sub

End Class
