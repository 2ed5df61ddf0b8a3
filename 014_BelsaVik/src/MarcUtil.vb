' Reads one bibliographic MARC record and pulls display and index values out of it: material type
' from the leader; language, publication year and entry date from field 008; and ISBNs, ISSNs,
' call number, authors, titles, publisher, subject, local ID and holding symbol from the data
' fields. The constructor only stores the record and creates the lists. Extract does all the
' parsing into private fields, and the Get functions just return those fields, so they give empty
' strings or lists until Extract has run. Extract appends rather than resets, so it is meant to
' run once per instance.
Imports System.IO
Imports System.Text.RegularExpressions
Imports BelsaVik.MARC4VB.MARC
Public Class MarcUtil
    Private reg As Regex
    Private _008 As String = ""
    Private MarcRec As Record
    Private factory As MarcFactory
    Private Ldr As Leader
    Private CField As ControlField
    Private input As MemoryStream
    Private reader As MARC4VB.MarcReader
    Private _author As String = ""
    Private _createdate As String = ""
    Private _callnumber As String = ""
    Private _callnumbersort As String = ""
    Private _publisher As String = ""
    Private _placepub As String = ""
    Private _pubbeyear As String = ""
    Private _subject As String = ""
    Private _lang As String = ""
    Private _isbn As List(Of String)
    Private _issn As List(Of String)
    Private _title As String = ""
    Private _titleIndx As List(Of String)
    Private _authorIndx As List(Of String)
    Private _localbibid As String = ""
    Private _symbol As String = ""
    Private _mattype As MatType
    Public Sub New(ByVal MarcRecord As Record)
        MarcRec = MarcRecord
        _isbn = New List(Of String)
        _issn = New List(Of String)
        _titleIndx = New List(Of String)
        _authorIndx = New List(Of String)
    End Sub

    ''' <summary>
    ''' Walks the control fields first, then the data fields in record order. For repeated tags, the
    ''' first occurrence decides the call number, main author and subject. Any exception ends the
    ''' walk silently and keeps whatever was filled before it.
    ''' </summary>
    Public Sub Extract()
        Dim c As New callNumber
        Dim _isbnstr As String = ""
        Dim _issnstr As String = ""
        Dim _holdsymbol As String = ""
        Dim _authoridx As String = ""
        Try
            Ldr = MarcRec.getLeader
            _mattype = GetMattype(Ldr.marshal())
            For Each cf As ControlField In MarcRec.getControlFields()
                If cf.getTag = "008" Then
                    _008 = cf.getData
                    ' Mid is 1-based. Start 36 takes 008 positions 35-37 (language), start 8 takes
                    ' positions 07-10 (first date) and start 1 takes positions 00-05 (date
                    ' entered).
                    _lang = Mid(_008, 36, 3)
                    _pubbeyear = Mid(_008, 8, 4)
                    _pubbeyear = GetBEYear(_pubbeyear)
                    _createdate = Mid(_008, 1, 6)
                End If
            Next
            For Each df As DataField In MarcRec.getDataFields()
                Select Case df.getTag
                    ' Each 020 field becomes one list entry made of all its subfields joined with
                    ' no separator. The buffer is then cleared for the next field.
                    Case "020"
                        For Each sf As Subfield In df.getSubfields
                            _isbnstr += sf.getData
                        Next
                        _isbn.Add(_isbnstr)
                        _isbnstr = ""
                    Case "022"
                        For Each sf As Subfield In df.getSubfields
                            _issnstr += sf.getData
                        Next
                        _issn.Add(_issnstr)
                        _issnstr = ""
                    ' Only the first classification field found sets the call number. A 050 builds
                    ' the sort key through addLCCallNumber, while 060 and 082 go through
                    ' addDCCallNumber.
                    Case "050", "060", "082"
                        If _callnumber = "" Then
                            For Each sf As Subfield In df.getSubfields
                                _callnumber += sf.getData
                            Next
                            If df.getTag = "050" Then
                                _callnumbersort = c.addLCCallNumber(_callnumber)
                            Else
                                _callnumbersort = c.addDCCallNumber(_callnumber)
                            End If
                        End If
                    Case "100", "110", "111", "130", "700", "710", "711"
                        ' The flag is fixed before the loop, so only the first author-type field
                        ' fills _author. Every such field, added entries included, still gets its
                        ' own author index entry.
                        Dim _fillauthor As Boolean = (_author = "")
                        For Each sf As Subfield In df.getSubfields
                            If _fillauthor Then _author += sf.getData
                            _authoridx += sf.getData
                        Next
                        _authorIndx.Add(_authoridx)
                        _authoridx = ""
                    ' Every title-type field adds an index entry, but only 245 text goes into
                    ' _title. A second 245 would be appended to the first.
                    Case "210", "222", "240", "245", "246", "440"
                        Dim _str As Subfield
                        For Each _str In df.getSubfields
                            _holdsymbol += _str.getData
                            If df.getTag = "245" Then _title += _str.getData
                        Next
                        _titleIndx.Add(_holdsymbol)
                        _holdsymbol = ""
                    ' _placepub keeps the last $a seen, while _publisher joins every subfield of
                    ' every 260, place and date included.
                    Case "260"
                        Dim i As Subfield
                        For Each i In df.getSubfields
                            If CStr(i.getCode) = "a" Then
                                _placepub = i.getData
                            End If
                            _publisher += i.getData
                        Next
                    ' Only the first subject field found is kept.
                    Case "650", "651", "653", "600", "630", "610", "611"
                        If _subject = "" Then
                            Dim sj As Subfield
                            For Each sj In df.getSubfields
                                _subject += sj.getData
                            Next
                        End If
                    Case "907"
                        _localbibid = df.getSubfield("a"c).getData
                    ' All subfields of all 951 fields are joined into one symbol string.
                    Case "951"
                        Dim i As Subfield
                        For Each i In df.getSubfields
                            _symbol += i.getData
                        Next
                End Select
            Next
        Catch ex As Exception
        End Try
    End Sub

    '--- GetMattype ----
    Private Function GetMattype(ByVal leaderData As String) As MatType
        ' Maps leader position 06 (type of record) and position 07 (bibliographic level). For
        ' example, a leader whose 7th and 8th characters are "a" and "m" gives Book, and "a" and
        ' "s" gives Serial. Any combination not listed stays Unknown.
        Dim mt As MatType = MatType.Unknown
        Dim L06 As String = Mid(leaderData, 7, 1)
        Dim L07 As String = Mid(leaderData, 8, 1)
        If L06 = "c" Or L06 = "j" Then
            mt = MatType.Music
        ElseIf L06 = "e" Or L06 = "f" Then
            mt = MatType.Map
        ElseIf L06 = "g" Or L06 = "i" Or L06 = "k" Or L06 = "o" Or L06 = "r" Then
            mt = MatType.Visual
        ElseIf L06 = "m" Then
            mt = MatType.ComputerFile
        ElseIf L06 = "p" Then
            mt = MatType.Mixed
        ElseIf L06 = "t" Then
            mt = MatType.Book
        ElseIf L06 = "a" And (L07 = "a" Or L07 = "c" Or L07 = "d" Or L07 = "m") Then
            mt = MatType.Book
        ElseIf L06 = "a" And (L07 = "b" Or L07 = "i" Or L07 = "s") Then
            mt = MatType.Serial
        End If
        Return mt
    End Function

    Private Function GetBEYear(ByVal _yyyy As String) As String
        Dim _bey As String = ""
        ' Converts a four-digit Gregorian year to the Buddhist Era by adding 543, so "2010"
        ' becomes "2553". A year already starting with "25" is kept, and other lengths pass
        ' through unchanged. A four-character value that is not a number, such as "19uu", makes
        ' Parse throw, so an empty string is returned.
        Try
            If _yyyy.Length = 4 Then
                If _yyyy.Substring(0, 2) <> "25" Then
                    _bey = (Integer.Parse(_yyyy) + 543).ToString
                Else
                    _bey = _yyyy
                End If
            Else
                _bey = _yyyy
            End If
        Catch ex As Exception
        End Try
        Return _bey
    End Function

    Public Function GetTitle() As String
        Return _title
    End Function

    Public Function GetCreateDate() As String
        Return _createdate
    End Function

    Public Function GetCallNumber() As String
        Return _callnumber
    End Function

    Public Function GetCallNumberSort() As String
        Return _callnumbersort
    End Function

    Public Function GetPublisher() As String
        Return _publisher
    End Function

    Public Function GetPlacePb() As String
        Return _placepub
    End Function

    Public Function GetPubBEYear() As String
        Return _pubbeyear
    End Function

    Public Function GetLang() As String
        Return _lang
    End Function

    Public Function GetAuthor() As String
        Return _author
    End Function

    Public Function GetSubject() As String
        Return _subject
    End Function

    ''' <summary>
    ''' Returns the field's own list, so changes made by the caller show up in later calls.
    ''' </summary>
    Public Function GetISBN() As List(Of String)
        Return _isbn
    End Function

    Public Function GetISSN() As List(Of String)
        Return _issn
    End Function

    Public Function GetLocalBibID() As String
        Return _localbibid
    End Function

    Public Function GetSymbol() As String
        Return _symbol
    End Function

    Public Function GetMaterialType() As MatType
        Return _mattype
    End Function

    Public Function GetTitleIndex() As List(Of String)
        Return _titleIndx
    End Function

    Public Function GetAuthorIndex() As List(Of String)
        Return _authorIndx
    End Function
End Class
