''' <summary>ISBN and ISSN check digits, and the ISBN-13 to ISBN-10 conversion.</summary>
Public Class IsbnTests
    <Fact>
    Public Sub VerifiesCheckDigitsAndConverts()
        Assert.True(ISBN_ISSN.Verify("978-0-306-40615-7"))
        Assert.False(ISBN_ISSN.Verify("978-0-306-40615-8"))
        Assert.True(ISBN_ISSN.Verify("0306406152"))
        Assert.True(ISBN_ISSN.Verify("0317-8471"))
        Assert.Equal("0306406152", ISBN_ISSN.ISBN13to10("9780306406157"))
    End Sub
End Class
