' Converts bibliographic records between four forms: raw MARC strings, a serializable collection
' object model, a tag-keyed dictionary of field texts, and Dublin Core element dictionaries. A raw
' MARC string has a 24-character leader and a directory of 12-character entries. The fields
' follow, each closed by a field terminator, with subfield delimiters inside and a record
' terminator at the end. MARC2XML and XML2MARC move between raw strings and the object model,
' while MARC2Dictionary and Dictionary2MARC do the same for the dictionary form, where data fields
' keep their indicators and delimiters. The Dublin Core routines build on the dictionary pair:
' WALAIDC2MARC fills a dictionary from crosswalk and template rows read through DbExecute and
' passes it to Dictionary2MARC, and MARC2WALAIDC parses with MARC2Dictionary first. Both builders
' rewrite leader positions 0-4 and 12-16 from the data they emit.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization
Imports BelsaVik.Database
Imports BelsaVik.Library

Public Class MARCConverter

    ''' <summary>
    ''' The bytes are decoded as UTF-8, so the string overload works on characters, not bytes.
    ''' </summary>
    Public Shared Function MARC2XML(mrc() As Byte, rType As recordTypeType) As collectionType
        Return MARC2XML(Encoding.UTF8.GetString(mrc), rType)
    End Function

#Region "MARCXML"
    ''' <summary>
    ''' Each non-blank chunk between record terminators becomes one record tagged with rType;
    ''' directory entries are paired with fields by order, not by the start offsets stored in the
    ''' directory.
    ''' </summary>
    Public Shared Function MARC2XML(mrc As String, rType As recordTypeType) As collectionType
        ' On any run-time error, such as a chunk shorter than 24 characters or more directory
        ' entries than fields, only the failing statement is skipped, so the result can contain
        ' partly filled records instead of raising.
        On Error Resume Next
        Dim marcrecord As MARCRecordType
        Dim cf As controlFieldType
        Dim df As dataFieldType
        Dim sf As subfieldatafieldType
        Dim listOfAfterInt1Vals As String()

        'Set object collection
        MARC2XML = New collectionType
        'Split record at end rec mark
        listOfAfterInt1Vals = {}
        ' The split leaves an empty or whitespace chunk after the last terminator; the blank check
        ' below drops it.
        Dim MARCRecs As List(Of String) = mrc.Split(ChrW(&H1D)).ToList
        For Each rec As String In MARCRecs
            'If blank then ignore
            If Not rec.Trim = "" Then
                'Start with blank record
                marcrecord = New MARCRecordType
                'If not null find MARCRecord
                Dim leader As String = rec.Substring(0, 24)
                'Remove leader 
                rec = rec.Remove(0, 24)
                'The dictionary area
                Dim tagDict As String = rec.Substring(0, rec.IndexOf(ChrW(&H1E)))
                'Remove dictionary
                rec = rec.Remove(0, rec.IndexOf(ChrW(&H1E)) + 1).Replace(ChrW(&H1D), "")
                ' Each 12-character match is one directory entry (tag, 4-digit length, 5-digit
                ' start); only its first three characters are used.
                Dim tagMatches As MatchCollection = Regex.Matches(tagDict, ".{12}")
                ' Trimming terminators before splitting prevents an empty trailing element, so
                ' element i lines up with directory entry i.
                Dim listOfCodeData() As String = rec.Trim(ChrW(&H1E)).Split(ChrW(&H1E))
                Dim curTag As String = ""
                marcrecord.type = rType
                marcrecord.leader.Value = leader
                For i = 0 To tagMatches.Count - 1
                    curTag = tagMatches(i).Value.Substring(0, 3)
                    'If 009 then place in control field.  Otherwise, datafield
                    If curTag <= "009" Then
                        cf = New controlFieldType
                        cf.tag = curTag
                        cf.Value = listOfCodeData(i)
                        marcrecord.controlfield.Add(cf)
                    Else
                        'AddDataField to MARCRecord
                        If listOfCodeData(i).Length >= 5 Then
                            df = New dataFieldType
                            df.tag = curTag

                            'The first two characters are the indicators
                            df.ind1 = listOfCodeData(i).Substring(0, 1)
                            df.ind2 = listOfCodeData(i).Substring(1, 1)

                            ' With the indicators removed the text starts at the first delimiter,
                            ' so the first split piece is normally empty.
                            listOfCodeData(i) = listOfCodeData(i).Substring(2)
                            'Work with subfields
                            listOfAfterInt1Vals = listOfCodeData(i).Split(ChrW(&H1F))
                            For Each itm1 As String In listOfAfterInt1Vals
                                ' Blank pieces make no subfield; otherwise the first character is
                                ' the code and the rest the value, e.g. "aTitle" gives code "a",
                                ' value "Title".
                                If Not itm1.Trim = "" Then
                                    sf = New subfieldatafieldType
                                    sf.code = itm1.Substring(0, 1)
                                    'The value excludes the subfield code
                                    sf.Value = itm1.Substring(1, itm1.Length - 1)
                                    df.subfield.Add(sf)
                                End If
                            Next
                            marcrecord.datafield.Add(df)
                        End If
                    End If
                Next
                MARC2XML.record.Add(marcrecord)
            End If
        Next
    End Function
#End Region

#Region "XML2MARC"
    'XML2MARC returns a string list because more than one MARC record can be imported at a time.
    Public Shared Function XML2MARC(collection As collectionType) As List(Of String)
        Dim MARCStrList As New List(Of String)
        Dim leader As String
        Dim cDir, DirLength As StringBuilder
        Dim cData As StringBuilder
        Dim startPos, currPos As Integer

        For Each m As MARCRecordType In collection.record
            ' Padding then cutting guarantees exactly 24 characters, so the later Substring(5, 7)
            ' and Substring(17) stay in range.
            leader = (m.leader.Value + New String(" "c, 24)).Substring(0, 24)
            cDir = New StringBuilder
            cData = New StringBuilder
            DirLength = New StringBuilder
            ' Both offsets carry from the control-field loop into the data-field loop, so
            ' directory starts count from the beginning of the data area.
            startPos = 0
            currPos = 0
            'Inject control fields starting with the directory strings
            For Each cf As controlFieldType In m.controlfield
                ' A control field without a value emits nothing. Example: "ocm123" plus terminator
                ' makes currPos 7, giving directory entry "001000700000" for tag 001.
                If cf.Value Is Nothing Then Continue For
                'Add the control data
                cData.Append(cf.Value)
                cData.Append(ChrW(&H1E))
                'Record the current position
                currPos = cData.ToString().Length
                'Add the directory line
                DirLength.Append(cf.tag &
                                 Format(currPos - startPos, "0000") &
                                 Format(startPos, "00000"))
                'Save the new starting point
                startPos = currPos
            Next
            'Inject Data fields
            For Each df As dataFieldType In m.datafield
                ' A data field with no subfields is omitted; one whose subfields all lack values
                ' still writes indicators and a terminator.
                If df.subfield.Count = 0 Then Continue For
                cData.Append(df.ind1)
                cData.Append(df.ind2)
                'Create a string from all of the subfield values
                For Each sf As subfieldatafieldType In df.subfield
                    If sf.Value Is Nothing Then Continue For
                    cData.Append(ChrW(&H1F))
                    cData.Append(sf.code)
                    ' Line feeds are removed, the value trimmed, and whitespace runs collapse to
                    ' one space, e.g. "Hello   world" becomes "Hello world".
                    cData.Append(Regex.Replace(sf.Value.Replace(vbLf, "").Trim(), "\s{2,}", " "))
                Next
                'Add the end of field marker
                cData.Append(ChrW(&H1E))
                'Record the current position
                currPos = cData.ToString().Length
                'Add the directory line
                DirLength.Append(df.tag &
                                     Format(currPos - startPos, "0000") &
                                     Format(startPos, "00000"))
                'Save the new starting point
                startPos = currPos
            Next
            'Append the end of field marker to the directory and get its length.
            DirLength.Append(ChrW(&H1E))
            'Get the new base address
            Dim BaseAddress As Integer = 24 + DirLength.Length
            'Get the New Record Length
            Dim RecordLength As Integer = BaseAddress + currPos + 1
            ' Example: two directory entries give 2×12+1 = 25 directory characters, so base
            ' address 49; with 30 data characters the length is 49+30+1 = 80, the 1 being the
            ' record terminator. Lengths count string characters.
            leader = Format(RecordLength, "00000") &
                     leader.Substring(5, 7) &
                     Format(BaseAddress, "00000") & leader.Substring(17)
            'Now just build the final string
            cDir.Append(leader)
            cDir.Append(DirLength.ToString)
            cDir.Append(cData.ToString)
            cDir.Append(ChrW(&H1D))
            'And add it to the list of records
            MARCStrList.Add(cDir.ToString)
        Next
        Return MARCStrList
    End Function
#End Region

#Region "Dictionary2MARC"
    ''' <summary>
    ''' Builds one MARC string from a dictionary whose "leader" entry holds the leader at index 0
    ''' and whose other keys are tags; each list item becomes its own field and directory entry.
    ''' </summary>
    Public Shared Function Dictionary2MARC(marcDict As Dictionary(Of String, List(Of String))) As String
        Dim strData As String = ""
        ' The "leader" key must exist and its first entry must have at least 17 characters,
        ' because positions 5-11 and 17 onward are copied into the rebuilt leader.
        Dim leader As String = marcDict("leader")(0)
        Dim cDir As New StringBuilder
        Dim cData As New StringBuilder
        Dim DirLength As New StringBuilder
        Dim startPos As Integer = 0
        Dim currPos, BaseAddress, RecordLength As Integer
        'Always sort the keys in increasing Numberical order
        Dim keyList(marcDict.Keys.Count - 1) As String
        marcDict.Keys.CopyTo(keyList, 0)
        ' Sorting puts three-digit tags in numeric order ("001", "245", "650"), so the directory
        ' is ordered by tag whatever the dictionary's insertion order.
        Array.Sort(keyList)
        'Iterate through the dictionary
        For Each k In keyList
            If k = "leader" Then Continue For
            For Each v In marcDict(k)
                'Ignore empty string or fixed length fields w/o data
                If v.Trim().Length = 0 Then Continue For
                'Data fields start with two indicators, control fields are taken as they are
                If k > "009" Then
                    ' Above "009" the first two characters are copied verbatim as indicators, so
                    ' such values need at least two characters; the remainder loses null
                    ' characters and is trimmed. Control values are written unchanged.
                    cData.Append(v.Substring(0, 2))
                    strData = v.Substring(2).Replace(vbNullChar, "").Trim()
                Else
                    strData = v
                End If
                cData.Append(strData)
                cData.Append(ChrW(&H1E))
                'record the current position
                currPos = cData.ToString.Length
                'Add the directory entry
                DirLength.Append(k &
                                 Format(currPos - startPos, "0000") &
                                 Format(startPos, "00000"))
                'Save the new starting point
                startPos = currPos
            Next
        Next
        'Compute the directory length and then the base address and record length
        DirLength.Append(ChrW(&H1E))
        ' Same arithmetic as XML2MARC; currPos is the total data length, and stays 0 if every
        ' value was blank, giving base address 25 and length 26.
        BaseAddress = 24 + DirLength.Length
        RecordLength = BaseAddress + currPos + 1
        leader = Format(RecordLength, "00000") &
                 leader.Substring(5, 7) &
                 Format(BaseAddress, "00000") &
                 leader.Substring(17)
        'Now just build the final string
        cDir.Append(leader)
        cDir.Append(DirLength.ToString)
        cDir.Append(cData.ToString)
        cDir.Append(ChrW(&H1D))
        'And finally return the Marc String
        Return cDir.ToString()
    End Function
#End Region

#Region "MARC2Dictionary"
    ''' <summary>
    ''' Splits one MARC record into a dictionary with the leader under "leader" and each tag mapped
    ''' to its field texts in directory order, repeated tags collecting several entries.
    ''' </summary>
    Public Shared Function MARC2Dictionary(marc As String) As Dictionary(Of String, List(Of String))
        Dim tags As MatchCollection = Nothing
        Dim values() As String = {}
        Dim tag As String = ""
        Dim dicts As Dictionary(Of String, List(Of String)) = New Dictionary(Of String, List(Of String))
        ' Any exception ends parsing and returns what was built so far, which can be empty or lack
        ' the "leader" key.
        Try
            Dim ldr As String = marc.Substring(0, 24)
            marc = marc.Remove(0, 24)
            Dim dict As String = marc.Substring(0, marc.IndexOf(ChrW(&H1E)))
            marc = marc.Remove(0, marc.IndexOf(ChrW(&H1E)) + 1).Replace(ChrW(&H1D), "")
            tags = Regex.Matches(dict, ".{12}")
            'We need to trim off the last item after the split ('end of field' mark)
            values = marc.Trim(ChrW(&H1E)).Split(ChrW(&H1E))
            Dim count As Integer = tags.Count
            ' Looping to the larger count keeps everything: extra fields go under "999" and extra
            ' directory entries get three spaces, e.g. 3 entries and 4 fields file the fourth
            ' field as "999".
            If count < values.Length Then count = values.Length
            'This would be the leader
            dicts.Add("leader", New List(Of String))
            dicts("leader").Add(ldr)
            For n = 0 To count - 1
                If n < tags.Count Then tag = tags(n).Value.Substring(0, 3) Else tag = "999"
                If Not dicts.ContainsKey(tag) Then dicts.Add(tag, New List(Of String))
                If n < values.Length Then dicts(tag).Add(values(n)) Else dicts(tag).Add("   ")
            Next

        Catch ex As Exception
        End Try

        Return dicts
    End Function
#End Region

#Region "Norvilor Dublin Core to Marc"
    ''' <summary>
    ''' Builds a MARC string from Dublin Core elements keyed by name. Crosswalk rows map each
    ''' element to a tag and subfield code, or to a character range for LDR and 008. A template for
    ''' the material type supplies the starting leader and 008.
    ''' </summary>
    Public Shared Function WALAIDC2MARC(eledict As Dictionary(Of String, List(Of String))) As String
        Dim db As New DbExecute
        Dim SQL As String = "select a.tagid, subfield, mainconvert, dcelname, repeatable "
        SQL &= "from lib_dccrosswalk a left join lib_bibtag c on a.tagid=c.tagid, lib_dcelement b "
        SQL &= "where a.dcelid=b.dcelid and (mainconvert='1' or priority='2') order by dcelname, mainconvert desc, priority, a.tagid"
        ' A query failure shows a message box and returns an empty string; the ORDER BY decides
        ' which rows become DCs(0) and DCs(1) below.
        Dim dt As DataTable = db.GetRows(SQL)
        If dt Is Nothing AndAlso db.GetError <> "" Then
            MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return ""
        End If
        ' The query is lazy, so each use re-reads the table; the subfield column "a, b" becomes
        ' {"a","b"}.
        Dim rs = From r In dt.AsEnumerable()
                 Select TagID = r("tagid").ToString(),
                        Subfield = r("subfield").ToString().Replace(" ", "").Split(","c),
                        MainConv = r("mainconvert").ToString(),
                        EleName = r("dcelname").ToString(),
                        Repeat = r("repeatable").ToString()
        'create leader from a combination of a record looks as fixed fields in marc21
        Dim recordtype As BelsaVik.MatType = 0
        ' Only the first "type" value is read; unrecognised text falls back to "m".
        If eledict.ContainsKey("type") Then
            Select Case eledict("type")(0).ToLower()
                Case "text"
                    recordtype = getMatType("a", " ")
                Case "image"
                    recordtype = getMatType("e", " ")
                Case "sound"
                    recordtype = getMatType("i", " ")
                Case "collection"
                    recordtype = getMatType("p", "c")
                Case Else
                    recordtype = getMatType("m", " ")
            End Select
        End If
        ' With no "type" element or a zero result, type 1 is used.
        If recordtype = 0 Then
            recordtype = 1
        End If
        Dim leader As String
        ' The subtype is "1" plus the two-digit type, e.g. type 1 gives "101"; First throws unless
        ' the template has both LDR and 008 rows.
        SQL = "select tagid, subfield from lib_initemplate where type='1' and subtype='1" + CInt(recordtype).ToString("00") + "' "
        dt = db.GetRows(SQL)
        If dt Is Nothing AndAlso db.GetError <> "" Then
            MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return ""
        End If
        leader = dt.AsEnumerable().First(Function(r) r("tagid").ToString() = "LDR")("subfield").ToString
        Dim field008 As String = dt.AsEnumerable().First(Function(r) r("tagid").ToString() = "008")("subfield").ToString
        ' Mid is 1-based, so Mid(field008, 7) keeps positions 6 onward and the yyMMdd date
        ' replaces positions 0-5.
        field008 = BelsaVik.Dates.DateTime.GetServerDateTime("yyMMdd", False) & Mid(field008, 7)
        Dim firstTagID As String = ""
        Dim LastMarcID As New Dictionary(Of String, List(Of String))
        For Each kv In eledict
            ' Only the crosswalk name is lower-cased, so keys must already be lower case to find
            ' mappings; unmapped elements are skipped.
            Dim DCs = From d In rs Where d.EleName.ToLower() = kv.Key
            If DCs.Count() = 0 Then Continue For
            For Each item In kv.Value
                'Logic start
                Dim fs = DCs(0)
                ' firstTagID holds the previous value's element. For later values of the same
                ' element, a non-repeatable tag already used switches to the second mapping, and
                ' the value is dropped if that is also taken or absent.
                If firstTagID = kv.Key Then
                    If LastMarcID.ContainsKey(fs.TagID) AndAlso fs.Repeat <> "1" Then
                        If DCs.Count() > 1 Then
                            fs = DCs(1)
                            If LastMarcID.ContainsKey(fs.TagID) AndAlso fs.Repeat <> "1" Then
                                Continue For
                            End If
                        Else
                            Continue For
                        End If
                    End If
                Else
                    firstTagID = kv.Key
                End If
                ' LDR and 008 lists start from the template leader and dated 008, so the range
                ' edits below splice into them.
                If Not LastMarcID.ContainsKey(fs.TagID) Then
                    LastMarcID.Add(fs.TagID, New List(Of String))
                    Select Case fs.TagID
                        Case "LDR"
                            LastMarcID(fs.TagID).Add(leader)
                        Case "008"
                            LastMarcID(fs.TagID).Add(field008)
                    End Select
                End If
                Select Case fs.TagID
                    Case "LDR"
                        ' A "type" element only appends another leader copy; the type already
                        ' chose the template, and Dictionary2MARC reads only index 0.
                        If kv.Key.ToLower = "type" Then
                            LastMarcID(fs.TagID).Add(leader)
                            Continue For
                        End If
                        ' "start-end" or a single position selects 0-based leader positions; "6-6"
                        ' with item "a" keeps 0-5, inserts "a", resumes at 7. The item is not
                        ' padded, so other lengths shift later positions.
                        Dim map As String() = fs.Subfield(0).Split("-"c)
                        Dim ls As String = LastMarcID(fs.TagID)(0)
                        LastMarcID(fs.TagID)(0) = ls.Substring(0, CInt(map(0))) & item & ls.Substring(CInt(map(map.Length - 1)) + 1)
                    Case "008"
                        Dim map As String() = fs.Subfield(0).Split("-"c)
                        ' The value is cut to the range length, e.g. "35-37" keeps 3 characters. A
                        ' shorter value is padded with spaces.
                        item = item.PadRight(CInt(map(map.Length - 1)) - CInt(map(0)) + 1).Substring(0, CInt(map(map.Length - 1)) - CInt(map(0)) + 1)
                        Dim ls As String = LastMarcID(fs.TagID)(0)
                        ' Repeated 008 mappings edit this one string rather than adding fields.
                        LastMarcID(fs.TagID)(0) = ls.Substring(0, CInt(map(0))) & item & ls.Substring(CInt(map(map.Length - 1)) + 1)
                    Case Else
                        ' Only the first subfield code is used; tags above "009" get two blank
                        ' indicators before the delimiter, code and item.
                        If fs.TagID <= "009" Then
                            LastMarcID(fs.TagID).Add(ChrW(&H1F) & fs.Subfield(0) & item)
                        Else
                            LastMarcID(fs.TagID).Add("  " & ChrW(&H1F) & fs.Subfield(0) & item)
                        End If
                End Select
            Next
        Next
        ' The leader is moved from "LDR" to "leader", the key Dictionary2MARC reads.
        If LastMarcID.ContainsKey("LDR") Then
            Dim val As List(Of String) = LastMarcID("LDR")
            LastMarcID.Remove("LDR")
            LastMarcID.Add("leader", val)
        End If
        If Not LastMarcID.ContainsKey("leader") Then LastMarcID.Add("leader", New String() {leader}.ToList)
        ' These empty placeholders are skipped by Dictionary2MARC's blank check, so they add no
        ' field; tags already filled keep their values.
        If Not LastMarcID.ContainsKey(LibConfig.LocalTagID) Then LastMarcID.Add(LibConfig.LocalTagID, New String() {""}.ToList)
        If Not LastMarcID.ContainsKey("003") Then LastMarcID.Add("003", New String() {""}.ToList)
        If Not LastMarcID.ContainsKey("005") Then LastMarcID.Add("005", New String() {""}.ToList)
        Return Dictionary2MARC(LastMarcID)
    End Function
#End Region

#Region "MARC2DublinCore"
    ''' <summary>
    ''' Maps one MARC record to Dublin Core elements; each crosswalk row pulls text from the leader,
    ''' the 008 or a tagged field, so an element can collect values from several tags.
    ''' </summary>
    Public Shared Function MARC2WALAIDC(marc As String) As Dictionary(Of String, List(Of String))
        Dim result As New Dictionary(Of String, List(Of String))
        ' The leader lookups below use First, so parsing must have stored a leader.
        Dim dict As Dictionary(Of String, List(Of String)) = MARC2Dictionary(marc)
        Dim db As New DbExecute
        Dim SQL As String = "select tagid, subfield, dcelname from lib_dccrosswalk a, lib_dcelement b where a.dcelid=b.dcelid order by dcelname, priority"
        Dim dt As DataTable = db.GetRows(SQL)
        If dt Is Nothing AndAlso db.GetError <> "" Then
            MessageBox.Show(db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return result
        End If
        ' Field(Of String) yields Nothing for database nulls, so subfield and dcelname need values
        ' for Replace and ToLower.
        Dim rs = From r In dt.AsEnumerable()
                 Select TagID = r.Field(Of String)("tagid"),
                        Subfield = r.Field(Of String)("subfield").Replace(" ", "").Split(","c),
                        EleName = r.Field(Of String)("dcelname").ToLower()
        For Each t In rs
            Select Case t.TagID
                Case "LDR"
                    If t.EleName = "type" Then
                        Dim lst As New List(Of String)
                        Dim ldr As String = dict.First(Function(kv) kv.Key = "leader").Value.Item(0)
                        ' Mid is 1-based: Mid(ldr, 8) starts at leader position 7 and Mid(ldr, 7)
                        ' at position 6. IsMatch checks only that single character.
                        If Regex.IsMatch(Mid(ldr, 8, 1), "[c]", RegexOptions.IgnoreCase) Then
                            lst.Add("collection")
                        ElseIf Regex.IsMatch(Mid(ldr, 7, 1), "[acdt]", RegexOptions.IgnoreCase) Then
                            lst.Add("text")
                        ElseIf Regex.IsMatch(Mid(ldr, 7, 1), "[efgk]", RegexOptions.IgnoreCase) Then
                            lst.Add("image")
                        ElseIf Regex.IsMatch(Mid(ldr, 7, 1), "[ij]", RegexOptions.IgnoreCase) Then
                            lst.Add("sound")
                        Else
                            lst.Add("no type provided")
                        End If
                        ' Exactly one label is always added, so each LDR "type" row yields one
                        ' value.
                        If lst.Count > 0 Then
                            If Not result.ContainsKey(t.EleName) Then result.Add(t.EleName, New List(Of String))
                            result(t.EleName).Add(String.Join("", lst.ToArray).Trim)
                        End If
                    Else
                        Dim lst As New List(Of String)
                        Dim ldr As String = dict.First(Function(kv) kv.Key = "leader").Value.Item(0)
                        ' Each range is read separately and joined with spaces untrimmed; "6"
                        ' reads one character since First equals Last.
                        For Each sub1 In t.Subfield
                            Dim subs = sub1.Split("-"c)
                            ' The +1 turns the 0-based leader range into Mid's 1-based start.
                            lst.Add(Mid(ldr, CInt(subs.First) + 1, CInt(subs.Last()) - CInt(subs.First) + 1))
                        Next
                        If lst.Count > 0 Then
                            If Not result.ContainsKey(t.EleName) Then result.Add(t.EleName, New List(Of String))
                            result(t.EleName).Add(String.Join(" ", lst.ToArray))
                        End If
                    End If
                Case "008"
                    Dim lst As New List(Of String)
                    ' Records without an 008 skip these rows; only the first 008 is read, and the
                    ' joined text is trimmed.
                    If Not dict.ContainsKey("008") Then Continue For
                    Dim zero08 As String = dict.First(Function(kv) kv.Key = "008").Value.Item(0)
                    For Each sub1 In t.Subfield
                        Dim subs = sub1.Split("-"c)
                        lst.Add(Mid(zero08, CInt(subs.First) + 1, CInt(subs.Last()) - CInt(subs.First) + 1))
                    Next
                    If lst.Count > 0 Then
                        If Not result.ContainsKey(t.EleName) Then result.Add(t.EleName, New List(Of String))
                        result(t.EleName).Add(String.Join(" ", lst.ToArray).Trim)
                    End If
                Case Else
                    Dim retStr As String = ""
                    If Not dict.ContainsKey(t.TagID) Then Continue For
                    ' Each occurrence of the tag yields its own element value.
                    For Each df In dict.First(Function(kv) kv.Key = t.TagID).Value
                        Dim lst As New List(Of String)
                        For Each sub1 In t.Subfield
                            ' The code sits in a character class, so the match is the text after
                            ' the first delimiter plus that code, up to the next control
                            ' character; in "10"+delimiter+"aTitle"+delimiter+"cAuthor", code "a"
                            ' gives "Title".
                            retStr = Regex.Match(df, "(?<=\x1F[" + sub1 + "])[^\p{C}]+").ToString.Trim
                            If retStr <> "" Then
                                ' In 6XX fields codes v, x, y and z get "--", so "Cats" with x
                                ' "Behavior" becomes "Cats --Behavior".
                                If t.TagID.StartsWith("6") AndAlso Regex.IsMatch(sub1, "[vxyz]") Then
                                    lst.Add("--" & retStr)
                                Else
                                    lst.Add(retStr)
                                End If
                            End If
                        Next
                        If lst.Count > 0 Then
                            If Not result.ContainsKey(t.EleName) Then result.Add(t.EleName, New List(Of String))
                            result(t.EleName).Add(String.Join(" ", lst.ToArray).Trim)
                        End If
                    Next
            End Select
        Next
        Return result
    End Function
#End Region

End Class
