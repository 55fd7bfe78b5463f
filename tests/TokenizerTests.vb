Imports Xunit

Public Class TokenizerTests

    <Fact>
    Public Sub SetDelimiterSplitsSourceIntoTokens()
        Dim t As New StringTokenizer()
        t.SetSource("a;b;c")
        t.SetDelimiter(";")
        Assert.Equal("a", t.NextToken())
        Assert.Equal("b", t.NextToken())
        Assert.Equal("c", t.NextToken())
        ' Reading past the last token gives an empty string, not Nothing or an exception.
        Assert.Equal(String.Empty, t.NextToken())
    End Sub

    <Fact>
    Public Sub SetSourcePutsDefaultDelimiterBack()
        Dim t As New StringTokenizer()
        t.SetSource("a;b")
        t.SetDelimiter(";")
        ' Setting the source again puts back the default delimiter. The result is compared with a
        ' fresh tokenizer rather than a literal, so the test does not depend on what that default
        ' is.
        t.SetSource("a;b")
        Dim fresh As New StringTokenizer()
        fresh.SetSource("a;b")
        Assert.Equal(fresh.NextToken(), t.NextToken())
    End Sub

End Class
