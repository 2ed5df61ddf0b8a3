''' <summary>
''' The sort keys the item, inventory and index screens store for call numbers (LC through
''' NewCallNoSort, DC through CallNo, volumes and copies) put them in shelf order.
''' </summary>
Public Class CallNoTests
    Private Shared Sub AssertShelfOrder(ByVal shelf() As String, ByVal key As Func(Of String, String))
        Assert.Equal(shelf, shelf.Reverse.OrderBy(key, StringComparer.Ordinal))
    End Sub

    <Fact>
    Public Sub SortKeysPutCallNumbersInShelfOrder()
        AssertShelfOrder({"HF5548.2 .M3", "QA76 .A2", "QA 76.73 .J38 2009", "QA76.73 .J38 2010", "QA76.9 .D3", "QA100 .A1", "Z699 .A1"},
                         Function(c) NewCallNoSort.CallNoLC.NormalLC(c, False).format)
        AssertShelfOrder({"005.133 J38", "641.5 ก123", "823 A", "823.9 B", "823.914 S", "823.92 A", "900"}, AddressOf CallNo.normalizedDC)
        AssertShelfOrder({"v.2", "v.10", "v.100"}, Function(u) NewCallNoSort.CallNoLC.NormalUnit(u, False))
        ' The index reads an 050 field ($a class, $b cutter) to the same key.
        Assert.Equal(NewCallNoSort.CallNoLC.NormalLC("QA76.73 .J38 2010", False).format, New callNumber().addLCCallNumber(ChrW(31) & "aQA76.73" & ChrW(31) & "b.J38 2010"))
    End Sub

    <Fact>
    Public Sub TheIndexKeepsTheYearOfADeweyCallNumberWithoutAWorkLetter()
        ' An 082 field with class, decimal, cutter and year: the year orders the editions.
        AssertShelfOrder({"823.914 S123 2005", "823.914 S123 2010"}, Function(c) New callNumber().addDCCallNumber(ChrW(31) & "a" & c))
    End Sub
End Class
