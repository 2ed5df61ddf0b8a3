Imports BelsaVik
Imports BelsaVik.Database
''' <summary>
''' Predicts the expected issues of one subscription cycle from a holding's 853 pattern and its
''' starting issue (FrmPreview shows them before they are saved as check-in rows).
''' The pattern is in display form ($a..$f enumeration captions, each followed by its $u units per
''' next higher level and $v numbering r(estart) or c(ontinuous); $i..$l chronology captions; $w
''' frequency: a lib_srlfreq code or a number of issues a year). The cycle holds NumofYear years of
''' issues, one frequency interval apart from the start date (HoldData.ExpDate, yyyyMMdd as the
''' program writes dates). For a renewal the start is the last issue of the old cycle, so the new
''' cycle begins with the issue after it; otherwise the start is the cycle's first issue.
''' </summary>
Public Class SRLGenerateCheck
    Private Const formID As Integer = 139

    ''' <summary>One enumeration level of the pattern: its caption, units per higher level and numbering.</summary>
    Private Class EnumLevel
        Public Code As Char
        Public Units As Integer
        Public Restart As Boolean = True
        Public Value As String
    End Class

    Private ReadOnly table As New DataTable("Check")

    Public Sub New(ByVal HoldData As HoldStruct, ByVal Mode As SerialMode, ByVal Pattern As String, ByVal FreqType As Integer)
        For Each c In {"ColEn1", "ColEn2", "ColEn3", "ColEn4", "ColEn5", "ColEn6", "ColCh1", "ColCh2", "ColCh3", "ColCh4", "ColExp"}
            table.Columns.Add(c, GetType(String))
        Next
        Dim code As String = Library.LibConfig.SubfieldCode
        Dim subs As New List(Of KeyValuePair(Of Char, String))
        For Each part In Pattern.Replace(code, ChrW(31)).Split(ChrW(31))
            If part.Length > 0 Then subs.Add(New KeyValuePair(Of Char, String)(part(0), part.Substring(1).Trim))
        Next
        Dim start() As String = {HoldData.En1, HoldData.En2, HoldData.En3, HoldData.En4, HoldData.En5, HoldData.En6}
        Dim levels As New List(Of EnumLevel)
        For Each s In subs
            If s.Key >= "a"c AndAlso s.Key <= "f"c Then
                levels.Add(New EnumLevel With {.Code = s.Key, .Value = If(start(AscW(s.Key) - AscW("a"c)), "1")})
            ElseIf levels.Count > 0 AndAlso s.Key = "u"c AndAlso IsNumeric(s.Value) Then
                levels.Last.Units = CInt(s.Value)
            ElseIf levels.Count > 0 AndAlso s.Key = "v"c Then
                levels.Last.Restart = Not s.Value.StartsWith("c")
            End If
        Next
        Dim chroCaption As New Dictionary(Of Char, String)
        For Each s In subs.Where(Function(p) p.Key >= "i"c AndAlso p.Key <= "l"c)
            If Not chroCaption.ContainsKey(s.Key) Then chroCaption.Add(s.Key, s.Value)
        Next
        Dim w As String = subs.Where(Function(p) p.Key = "w"c).Select(Function(p) p.Value).FirstOrDefault
        Dim unit As Integer, interval As Integer, perYear As Integer
        Interval_(If(w, ""), FreqType, unit, interval, perYear)

        Dim first As Date = CDate(New SRLFunction().dFormat(HoldData.ExpDate))
        Dim years As Integer = If(IsNumeric(HoldData.NumofYear) AndAlso CInt(HoldData.NumofYear) > 0, CInt(HoldData.NumofYear), 1)
        Dim count As Integer = Math.Max(1, perYear * years)
        Dim chroStart() As String = {HoldData.Ch1, HoldData.Ch2, HoldData.Ch3, HoldData.Ch4}
        Dim skip As Integer = If(Mode = SerialMode.Renew, 1, 0)
        ' Issues within the deepest level's unit: the restart numbering counts from the start value.
        Dim n As Integer = 0
        For k As Integer = 0 To count - 1 + skip
            Dim expect As Date = AddInterval(first, unit, interval * k)
            If k >= skip Then
                Dim row As DataRow = table.NewRow
                For Each lv In levels
                    row("ColEn" & (AscW(lv.Code) - AscW("a"c) + 1)) = lv.Value
                Next
                For Each ch In chroCaption
                    Dim idx As Integer = AscW(ch.Key) - AscW("i"c)
                    row("ColCh" & (idx + 1)) = Chronology(ch.Value, chroStart(idx), first, expect)
                Next
                row("ColExp") = Format(expect, "yyyyMMdd")
                table.Rows.Add(row)
            End If
            NextIssue(levels)
        Next
    End Sub

    ''' <summary>The predicted issues: ColEn1-6, ColCh1-4 and ColExp (yyyyMMdd).</summary>
    Public ReadOnly Property GetCheckin As DataTable
        Get
            Return table
        End Get
    End Property

    ''' <summary>
    ''' The interval between issues and the issues a year for a $w value: a number of issues a year,
    ''' or a lib_srlfreq code whose freqtype is the unit (1 day, 2 week, 3 month, 4 year) and numday
    ''' the count of units. FreqType is the caller's unit when the code is not in lib_srlfreq.
    ''' </summary>
    Private Shared Sub Interval_(ByVal w As String, ByVal freqType As Integer, ByRef unit As Integer, ByRef interval As Integer, ByRef perYear As Integer)
        If IsNumeric(w) AndAlso CInt(w) > 0 Then
            Dim times As Integer = CInt(w)
            perYear = times
            If 12 Mod times = 0 Then
                unit = 3 : interval = 12 \ times
            Else
                unit = 1 : interval = Math.Max(1, 365 \ times)
            End If
            Exit Sub
        End If
        unit = If(freqType >= 1 AndAlso freqType <= 4, freqType, 3) : interval = 1
        If w <> "" Then
            Dim dt As DataTable = New DbExecute().GetRows("select freqtype, numday from lib_srlfreq where freqid=:freqid", New SQLParam(":freqid", w))
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso IsNumeric(dt.Rows(0)("freqtype")) Then
                unit = CInt(dt.Rows(0)("freqtype"))
                If IsNumeric(dt.Rows(0)("numday")) AndAlso CInt(dt.Rows(0)("numday")) > 0 Then interval = CInt(dt.Rows(0)("numday"))
            End If
        End If
        Select Case unit
            Case 1 : perYear = Math.Max(1, 365 \ interval)
            Case 2 : perYear = Math.Max(1, 52 \ interval)
            Case 3 : perYear = Math.Max(1, 12 \ interval)
            Case Else : perYear = 1
        End Select
    End Sub

    Private Shared Function AddInterval(ByVal d As Date, ByVal unit As Integer, ByVal count As Integer) As Date
        Select Case unit
            Case 1 : Return d.AddDays(count)
            Case 2 : Return d.AddDays(7 * count)
            Case 3 : Return d.AddMonths(count)
            Case Else : Return d.AddYears(count)
        End Select
    End Function

    ''' <summary>
    ''' A chronology value of an issue: a year caption keeps the start value's era and moves with
    ''' the years passed; month, season and day captions come from the expected date; any other
    ''' caption keeps the start value.
    ''' </summary>
    Private Shared Function Chronology(ByVal caption As String, ByVal startValue As String, ByVal first As Date, ByVal expect As Date) As String
        Select Case caption.ToLower
            Case "(year)"
                If IsNumeric(startValue) Then Return (CInt(startValue) + expect.Year - first.Year).ToString
                Return expect.ToString("yyyy")
            Case "(month)"
                Return expect.Month.ToString("00")
            Case "(season)"
                Return (21 + (expect.Month - 1) \ 3).ToString
            Case "(day)"
                Return expect.Day.ToString("00")
            Case Else
                Return If(startValue, "")
        End Select
    End Function

    ''' <summary>
    ''' Moves the enumeration on one issue: the deepest level counts up; when its unit is full a
    ''' restarting level goes back to 1 and the level above counts up, and so on upward. A
    ''' continuous level keeps counting. Roman values stay roman.
    ''' </summary>
    Private Shared Sub NextIssue(ByVal levels As List(Of EnumLevel))
        Dim fc As New SRLFunction
        For i As Integer = levels.Count - 1 To 0 Step -1
            Dim lv As EnumLevel = levels(i)
            Dim roman As Boolean = System.Text.RegularExpressions.Regex.IsMatch(lv.Value, "^[IVXLCDMivxlcdm]+$")
            Dim value As Integer = If(IsNumeric(lv.Value), CInt(lv.Value), If(roman, fc.RomanToDigit(lv.Value), 0))
            Dim carry As Boolean = i > 0 AndAlso lv.Units > 0 AndAlso
                If(lv.Restart, value >= lv.Units, value Mod lv.Units = 0)
            If carry AndAlso lv.Restart Then value = 1 Else value += 1
            lv.Value = If(roman, fc.DigitToRoman(value), value.ToString)
            If Not carry Then Exit For
        Next
    End Sub
End Class
