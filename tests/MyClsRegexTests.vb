' The domain rules that the URL blocker's edits rest on.
Public Class MyClsRegexTests

    ''' <summary>
    ''' The expected host drops any scheme, user:password@ part, port, path, query and outer spaces;
    ''' with no host left the result is the empty string.
    ''' </summary>
    <Fact>
    Public Sub GetMatchedDomainTakesTheHost()
        Assert.Equal("www.example.com", MyClsRegex.GetMatchedDomain("https://www.example.com:8080/a?b"))
        Assert.Equal("example.com", MyClsRegex.GetMatchedDomain(" example.com/path "))
        Assert.Equal("example.com", MyClsRegex.GetMatchedDomain("ftp://user:pw@example.com"))
        Assert.Equal("", MyClsRegex.GetMatchedDomain("https:///a"))
        Assert.Equal("", MyClsRegex.GetMatchedDomain("   "))
    End Sub

    ''' <summary>
    ''' Expected: two or more labels, none empty or starting or ending with a hyphen, ending in a
    ''' top level of at least two letters; mixed case passes.
    ''' </summary>
    <Fact>
    Public Sub IsDomainWantsLabelsAndALetterTopLevel()
        Assert.True(MyClsRegex.IsDomain("a-b.Example.co"))
        Assert.False(MyClsRegex.IsDomain("localhost"))
        Assert.False(MyClsRegex.IsDomain("-a.com"))
        Assert.False(MyClsRegex.IsDomain("a-.com"))
        Assert.False(MyClsRegex.IsDomain("a..com"))
        Assert.False(MyClsRegex.IsDomain("example.c"))
        Assert.False(MyClsRegex.IsDomain("10.0.0.1"))
        Assert.False(MyClsRegex.IsDomain("a b.com"))
    End Sub

End Class
