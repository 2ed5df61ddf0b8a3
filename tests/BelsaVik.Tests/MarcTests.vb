''' <summary>
''' A worksheet becomes a record (Worksheet2Marc) that MarcStreamWriter writes as ISO 2709 in
''' UTF-8: the leader and directory find every field's bytes, Thai text included, and MarcUtil
''' reads the catalogue values back from the record.
''' </summary>
Public Class MarcTests
    <Fact>
    Public Sub WritesAWorksheetAsIso2709AndReadsItsValues()
        Library.LibConfig.SubfieldCode = "$"
        Dim grid As New DataGridView With {.AllowUserToAddRows = False}
        For i As Integer = 0 To 3
            grid.Columns.Add("c" & i, "")
        Next
        Dim rows = {({"008", "", "", "991231s1999    th            000 0 tha d"}),
                    ({"020", "", "", "$a9789740212345"}),
                    ({"082", "0", "4", "$a823.914$bS"}),
                    ({"245", "1", "0", "$aภาษาไทยเบื้องต้น /$cสมชาย ใจดี"})}
        Dim sheet As New Worksheet2Marc("00000nam a2200000 a 4500")
        For Each r In rows
            sheet.Add(grid.Rows(grid.Rows.Add(r)))
        Next
        Dim record = sheet.getRecord
        Dim stream As New IO.MemoryStream
        Call New MarcStreamWriter(stream, "UTF-8").write(record)

        Dim bytes() As Byte = stream.ToArray
        Dim utf8 As Text.Encoding = Text.Encoding.UTF8
        Dim leader As String = utf8.GetString(bytes, 0, 24)
        Assert.Equal(bytes.Length, CInt(leader.Substring(0, 5)))
        Assert.Equal("nam a", leader.Substring(5, 5))
        Assert.Equal(29, bytes.Last)
        Dim base As Integer = CInt(leader.Substring(12, 5))
        Dim directory As String = utf8.GetString(bytes, 24, base - 24)
        Assert.Equal(ChrW(30), directory.Last)
        Dim fields As New List(Of String)
        For k As Integer = 0 To directory.Length \ 12 - 1
            Dim entry As String = directory.Substring(k * 12, 12)
            fields.Add(entry.Substring(0, 3) & utf8.GetString(bytes, base + CInt(entry.Substring(7, 5)), CInt(entry.Substring(3, 4))))
        Next
        Assert.Equal(rows.Select(Function(r) r(0) & If(r(0) < "010", r(3), r(1).PadRight(1) & r(2).PadRight(1) & r(3).Replace("$", ChrW(31))) & ChrW(30)), fields)

        Dim util As New MarcUtil(record)
        util.Extract()
        Assert.Equal("ภาษาไทยเบื้องต้น /สมชาย ใจดี", util.GetTitle)
        Assert.Equal({"9789740212345"}, util.GetISBN)
        Assert.Equal("823.914S", util.GetCallNumber)
        Assert.Equal("2542", util.GetPubBEYear)
        Assert.Equal(MatType.Book, util.GetMaterialType)
    End Sub
End Class
