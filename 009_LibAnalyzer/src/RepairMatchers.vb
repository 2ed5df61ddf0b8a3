''' <summary>
''' The state that repairMarc's row tests share while it walks one record. Each is made with
''' New(previous), which carries the previous state's values over, and the row tests are handed
''' to FirstOrDefault/Any/RemoveAll by AddressOf.
''' </summary>
Friend Class IndicatorMatcher
    ''' <summary>The field being repaired.</summary>
    Public Marc As dsCatalog.MARCRow
    ''' <summary>Characters that do not count as subfield content.</summary>
    Public Pattern As String

    Public Sub New(previous As IndicatorMatcher)
        If previous IsNot Nothing Then
            Marc = previous.Marc
            Pattern = previous.Pattern
        End If
    End Sub

    Public Function MatchesFirstIndicator(o As dsCatalog.IndicatorRow) As Boolean
        Return o.TagID = Marc.TagID AndAlso o.Indicator1 = Marc.Indicator1
    End Function

    Public Function MatchesSecondIndicator(o As dsCatalog.IndicatorRow) As Boolean
        Return o.TagID = Marc.TagID AndAlso o.Indicator2 = Marc.Indicator2
    End Function

    Public Function MatchesFirstIndicatorAlt(o As dsCatalog.IndicatorRow) As Boolean
        Return MatchesFirstIndicator(o)
    End Function

    Public Function MatchesSecondIndicatorAlt(o As dsCatalog.IndicatorRow) As Boolean
        Return MatchesSecondIndicator(o)
    End Function

    Public Function MatchesFirstIndicatorRepeat(o As dsCatalog.IndicatorRow) As Boolean
        Return MatchesFirstIndicator(o)
    End Function

    Public Function MatchesSecondIndicatorRepeat(o As dsCatalog.IndicatorRow) As Boolean
        Return MatchesSecondIndicator(o)
    End Function

    ''' <summary>
    ''' A split subfield ("a" & text) with no content after its code beyond Pattern's characters,
    ''' the empty piece before the leading delimiter included.
    ''' </summary>
    Public Function IsShortString(value As String) As Boolean
        Return System.Text.RegularExpressions.Regex.Replace(Mid(value, 2), Pattern, "").Trim().Length = 0
    End Function
End Class

''' <summary>The 008 country and language codes looked up in DsCat, case ignored.</summary>
Friend Class CountryLanguageCodes
    Public CountryCode As String
    Public LangCode As String

    Public Sub New(previous As CountryLanguageCodes)
        If previous IsNot Nothing Then
            CountryCode = previous.CountryCode
            LangCode = previous.LangCode
        End If
    End Sub

    Public Function MatchesCountryCode(o As dsCatalog.CountryRow) As Boolean
        Return String.Equals(o.Code, CountryCode, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function MatchesLangCode(o As dsCatalog.LanguageRow) As Boolean
        Return String.Equals(o.Code, LangCode, StringComparison.OrdinalIgnoreCase)
    End Function
End Class

''' <summary>The publication field (260 or 264) that 008 Date1 is rebuilt from.</summary>
Friend Class TagCaptionMatcher
    Public TagId As String

    Public Sub New(previous As TagCaptionMatcher)
        If previous IsNot Nothing Then TagId = previous.TagId
    End Sub

    Public Function MatchesTagWithCaption(o As dsCatalog.MARCRow) As Boolean
        Return o.TagID = TagId
    End Function
End Class

''' <summary>A data field being repaired (Filter.Marc) and its subfields, split at the delimiter.</summary>
Friend Class SubfieldContext
    Public Filter As IndicatorMatcher
    Public Values As List(Of String)

    Public Sub New(previous As SubfieldContext)
        If previous IsNot Nothing Then
            Filter = previous.Filter
            Values = previous.Values
        End If
    End Sub
End Class

''' <summary>The subfield at Index of Parent.Values, checked against the Subfield table.</summary>
Friend Class SubfieldCursor
    Public Parent As SubfieldContext
    Public Index As Integer

    Public Sub New(previous As SubfieldCursor)
        If previous IsNot Nothing Then
            Parent = previous.Parent
            Index = previous.Index
        End If
    End Sub

    Public Function MatchesSubfieldValue(o As dsCatalog.SubfieldRow) As Boolean
        Return o.TagID = Parent.Filter.Marc.TagID AndAlso o.Subfield = Mid(Parent.Values(Index), 1, 1)
    End Function
End Class
