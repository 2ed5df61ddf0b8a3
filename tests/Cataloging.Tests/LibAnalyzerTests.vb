Imports LibAnalyzer

''' <summary>
''' C14: LibAnalyzer checks records against the MARC dictionary Cataloging gives it (libConfig.DsCat)
''' and finds duplicates within a run; its Isbn converts and checks ISBNs.
''' </summary>
Public Class LibAnalyzerTests
    Private Const Leader As String = "00000nam a2200000 a 4500"
    Private Const F008 As String = "008250101s2024    th            000 0 tha d"

    Public Sub New()
        libConfig.UCProject = False
        libConfig.UCLevel = VerifyLevel.Minimal
        libConfig.LocalBibTag = "001"
        With libConfig.DsCat
            .Tag.Clear() : .Subfield.Clear() : .Indicator.Clear() : .Language.Clear() : .Country.Clear()
            For Each t In {"001", "008", "020", "100", "245", "260", "880"}
                .Tag.AddTagRow(t, t, t = "020", "")
            Next
            For Each sf In {"020a", "100a", "245a", "245b", "245c", "2456", "260a", "260b", "260c"}
                .Subfield.AddSubfieldRow(sf.Substring(0, 3), sf.Substring(3), False, "")
            Next
            .Indicator.AddIndicatorRow("245", 1, "1", "")
            .Indicator.AddIndicatorRow("245", 2, "0", "")
            .Language.AddLanguageRow("tha", "ไทย", "Thai")
            .Country.AddCountryRow("th#", "ไทย", "Thailand")
        End With
    End Sub

    Private Shared Function Book(ByVal bibid As String, ByVal isbn As String, ByVal publisher As String) As String
        Return MarcRecord.Build(Leader, "001" & bibid, F008, "020  $a" & isbn, "10010$aสมชาย ใจดี", "24510$aการทำรายการ", "260  $aกรุงเทพฯ :$b" & publisher & ",$c2567.")
    End Function

    <Fact>
    Public Sub AcceptsARecordAndFindsItsDuplicateByIsbn()
        Dim analyzer As New libAnalyze
        Dim recType As RecordType, errors As List(Of String) = Nothing, bibid As String = "", repeat As String = ""

        Dim first As String = Book("b00000001", "0306406152", "สำนักพิมพ์")
        Assert.True(analyzer.workingProcess(first, recType, errors, False, bibid, repeat), String.Join("; ", errors))
        Assert.Equal(RecordType.Master, recType)
        Assert.Equal("b00000001", bibid)

        ' The same ISBN written as ISBN-13 from the same publisher is the same book.
        Dim second As String = Book("b00000002", "9780306406157", "สำนักพิมพ์")
        Assert.False(analyzer.workingProcess(second, recType, errors, False, bibid, repeat))
        Assert.Equal(RecordType.Repeat, recType)
        Assert.Equal("b00000001", repeat)
    End Sub

    <Fact>
    Public Sub RejectsABrokenStructureAndAMissingBibId()
        Dim analyzer As New libAnalyze
        Dim recType As RecordType, errors As List(Of String) = Nothing
        Dim good As String = Book("b00000003", "9789740012344", "x")
        ' A directory entry without its field.
        Dim broken As String = good.Substring(0, 24) & "245000100000" & good.Substring(24)
        Assert.False(analyzer.workingProcess(broken, recType, errors, True))
        Assert.Equal(RecordType.Reject, recType)

        Dim noId As String = MarcRecord.Build(Leader, F008, "24510$aไม่มีเลขระเบียน")
        Assert.False(analyzer.workingProcess(noId, recType, errors, True))
        Assert.Equal(RecordType.Reject, recType)
    End Sub

    <Fact>
    Public Sub RejectsAWrongCodeInTheLeaderAnd008()
        Dim analyzer As New libAnalyze
        Dim recType As RecordType, errors As List(Of String) = Nothing
        ' Leader/08 and 008/22 (target audience) hold "x", a code neither position has.
        Dim rec As String = MarcRecord.Build("00000namxa2200000 a 4500", "001b00000005", "008250101s2024    th     x      000 0 tha d", "24510$aหนังสือ")
        Assert.False(analyzer.workingProcess(rec, recType, errors, True))
        Assert.Equal(RecordType.Reject, recType)
        Assert.Equal({"leader ตำแหน่งที่ 08 ข้อมูลไม่ถูกต้อง", "เขตข้อมูล 008 ตำแหน่งที่ 22 ข้อมูลไม่ถูกต้อง"}, errors)
    End Sub

    <Fact>
    Public Sub AcceptsATitleLinkedToItsArabicScriptFieldWrittenRightToLeft()
        Dim analyzer As New libAnalyze
        Dim recType As RecordType, errors As List(Of String) = Nothing
        Dim rec As String = MarcRecord.Build(Leader, "001b00000006", F008, "24510$6880-01$aKitab", "88010$6245-01/(3/r$aكتاب")
        Assert.True(analyzer.workingProcess(rec, recType, errors, True), String.Join("; ", errors))
    End Sub

    <Fact>
    Public Sub ConvertsAndChecksIsbns()
        Assert.Equal("9780306406157", Isbn.convert10to13("0306406152"))
        Assert.Equal("0306406152", Isbn.convert13to10("9780306406157"))
        Assert.Equal("9780306406157", Isbn.formatISBN("978-0-306-40615-7 (pbk.)"))
        Assert.True(Isbn.CheckDigit("0306406152"))
        Assert.False(Isbn.CheckDigit("0306406153"))
        Assert.True(Isbn.CheckDigit("080442957X"))
    End Sub

    <Fact>
    Public Sub RepairsTheLeaderAnd008()
        Dim analyzer As New libAnalyze
        Dim errors As List(Of String) = Nothing
        ' Leader/05 "z" is no record status; the 008 lacks its date and is short.
        Dim rec As String = MarcRecord.Build("00000zam a2200000 a 4500", "001b00000004", "008s2024", "24510$aหนังสือ")
        Dim repaired As String = analyzer.repairMarc(rec, errors)
        Assert.Empty(errors)
        Assert.Equal("n", repaired.Substring(5, 1))
        Dim f008 As String = repaired.Split(ChrW(30))(2)
        Assert.Equal(40, f008.Length)
    End Sub
End Class
