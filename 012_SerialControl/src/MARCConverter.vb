' Converts MARC records between the binary ISO 2709 layout and three other forms: a MARCXML-style
' collection object, a tag-keyed dictionary, and a Dublin Core element dictionary. In the binary
' layout a 24-character leader is followed by 12-character directory entries, fields end with
' Chr(30), subfields start with Chr(31) and each record ends with Chr(29). The parsers (MARC2XML,
' MARC2Dictionary) pair fields with directory entries by position and never read the stored
' offsets. The builders (XML2MARC, Dictionary2MARC) rebuild the directory and write the record
' length and base address into the leader. The Dublin Core paths load crosswalk rows from database
' tables: WALAIDC2MARC builds a tag dictionary and passes it to Dictionary2MARC, while
' MARC2WALAIDC parses with MARC2Dictionary and then pulls out element values.
Imports System.Text
Imports System.Text.RegularExpressions
Imports BelsaVik

Public Class MARCConverter
    Public Shared Function MARC2XML(ByVal mrc() As Byte, ByVal rType As recordTypeType) As collectionType
        ' The bytes are decoded as UTF-8 before parsing. Directory lengths are never used by the
        ' parser, so multi-byte characters do not change how fields are split.
        Return MARC2XML(System.Text.Encoding.UTF8.GetString(mrc), rType)
    End Function
    ''' <summary>
    ''' 傳入 UTF8 格式的 mrc 資料並轉成 collection 型態（以 MARC21Slim 版本為主）
    ''' </summary>
    Public Shared Function MARC2XML(ByVal mrc As String, ByVal rType As recordTypeType) As collectionType
        ' With On Error Resume Next, a failing statement is skipped and execution goes on. A
        ' truncated or malformed record can therefore still add a partial record instead of
        ' stopping the whole collection.
        On Error Resume Next

        Dim mcontrolfield As controlFieldType
        Dim mdatafield As dataFieldType
        Dim mtmpSubfield As subfieldatafieldType
        Dim datas() As String = New String() {}

        '宣告 MARC 與 XML 的格式
        Dim MarcRD As New MARCRecordType
        Dim MarcListRD As New collectionType

        '依據分行符號將資料切為段落清單
        Dim initConvert As List(Of String) = mrc.Split(Chr(29)).ToList

        For Each line As String In initConvert
            If line.Trim = "" Then Continue For
            MarcRD = New MARCRecordType
            '讀出 Leader 資料 (0-23)
            Dim leaderStr As String = line.Substring(0, 24)
            ' After the leader is removed, the directory starts at index 0 of the remaining text.
            line = line.Remove(0, 24)

            '讀出 directory(24-全部 29 之前的資料) +30(isbd 結尾)
            Dim strDIR As String = line.Substring(0, line.IndexOf(Chr(30)))
            ' Drops the directory together with its Chr(30) terminator, which leaves only the
            ' field data.
            line = line.Remove(0, line.IndexOf(Chr(30)) + 1).Replace(Chr(29), "")

            ' Each directory entry holds a 3-character tag, a 4-digit length and a 5-digit start
            ' offset. Only the tag is read; field i is paired with entry i by order.
            Dim eachTag As MatchCollection = Regex.Matches(strDIR, ".{12}") '每12個字為一單元
            ' Trimming the outer Chr(30) first stops the final terminator from producing an empty
            ' trailing field.
            Dim frame() As String = line.Trim(Chr(30)).Split(Chr(30)) '移除最後的終止符號後傳成 Array
            Dim FldTag As String = ""

            '設定MARC欄位資料
            MarcRD.type = rType
            MarcRD.leader.Value = leaderStr

            For i As Integer = 0 To eachTag.Count - 1
                FldTag = eachTag.Item(i).Value.Substring(0, 3)

                ' Tags are compared as strings, so "001" through "009", and anything that sorts
                ' before "010", become control fields kept whole.
                If FldTag <= "009" Then

                    mcontrolfield = New Global.SerialControl.controlFieldType
                    mcontrolfield.tag = FldTag
                    mcontrolfield.Value = frame(i)
                    MarcRD.controlfield.Add(mcontrolfield)

                Else
                    ' A data field needs two indicators plus at least a delimiter, a code and one
                    ' character. Anything shorter is dropped.
                    If frame(i).Length < 5 Then Continue For

                    mdatafield = New Global.SerialControl.dataFieldType
                    mdatafield.tag = FldTag
                    mdatafield.ind1 = frame(i).Substring(0, 1)
                    mdatafield.ind2 = frame(i).Substring(1, 1)

                    ' The remaining text begins with Chr(31), so the first piece of the split
                    ' below is empty and gets skipped by the blank check.
                    frame(i) = frame(i).Substring(2)

                    '以 US(31) 分欄
                    datas = frame(i).Split(Chr(31))

                    For Each cols As String In datas
                        If cols.Trim <> "" Then
                            mtmpSubfield = New subfieldatafieldType
                            ' The first character after each delimiter is the subfield code and
                            ' the rest is its value. For example, "aTitle" gives code "a" and
                            ' value "Title".
                            mtmpSubfield.code = cols.Substring(0, 1)
                            mtmpSubfield.Value = cols.Substring(1, cols.Length - 1)
                            mdatafield.subfield.Add(mtmpSubfield)
                        End If

                    Next

                    MarcRD.datafield.Add(mdatafield)
                End If

            Next

            ' A record is added even when a data field was skipped, so every non-blank input
            ' segment yields one record.
            MarcListRD.record.Add(MarcRD)

        Next

        Return MarcListRD

    End Function
    ''' <summary>
    ''' 傳入 xml 的 collection 型態資料並轉成 Binary MARC 資料
    ''' </summary>
    Public Shared Function XML2MARC(ByVal collection As collectionType) As List(Of String)
        Dim MARCDataList As New List(Of String)
        Dim MARCData As String
        Dim currentMARC As StringBuilder
        Dim address As StringBuilder
        Dim datas As StringBuilder
        Dim icurp As Integer
        Dim ipos As Integer

        ' Each record is built independently and becomes its own string in the result list.
        For Each MarcBins As MARCRecordType In collection.record
            '設定 Leader MARC 格式
            MARCData = (MarcBins.leader.Value + New String(" "c, 24)).Substring(0, 24)
            currentMARC = New StringBuilder
            address = New StringBuilder
            datas = New StringBuilder
            ' Offsets count from the start of the data section and restart at zero for each
            ' record.
            ipos = 0
            icurp = 0

            '設定 Directory 與 Data 的資料
            For Each mcontrolfield As controlFieldType In MarcBins.controlfield
                ' A control field with no value gets no data and no directory entry.
                If mcontrolfield.Value Is Nothing Then Continue For

                datas.Append(mcontrolfield.Value)
                datas.Append(Chr(30))

                ' The entry length is icurp - ipos, which includes the Chr(30) terminator. For
                ' example, tag "001" with value "abc" adds 4 characters, giving the entry
                ' "001000400000".
                icurp = datas.ToString.Length

                '設定目錄的 TAG 編號與長度
                address.Append(mcontrolfield.tag + Format(icurp - ipos, "0000") + Format(ipos, "00000"))

                '記錄本次資料的結尾數
                ipos = icurp

            Next

            For Each mdatafield As dataFieldType In MarcBins.datafield
                ' Data fields with no subfields are left out entirely, indicators included.
                If mdatafield.subfield.Count = 0 Then Continue For

                datas.Append(mdatafield.ind1)
                datas.Append(mdatafield.ind2)

                For Each msubfield As subfieldatafieldType In mdatafield.subfield
                    ' Subfields with no value are skipped. The rest are written as Chr(31), the
                    ' code, then the text with line feeds removed, ends trimmed and runs of
                    ' whitespace collapsed to one space.
                    If msubfield.Value Is Nothing Then Continue For

                    datas.Append(Chr(31))
                    datas.Append(msubfield.code)
                    datas.Append(Regex.Replace(msubfield.Value.Replace(vbLf, "").Trim, "\s{2,}", " "))

                Next

                datas.Append(Chr(30))
                icurp = datas.ToString.Length

                '設定目錄的 TAG 編號與長度
                address.Append(mdatafield.tag + Format(icurp - ipos, "0000") + Format(ipos, "00000"))

                '記錄本次資料的結尾數
                ipos = icurp

            Next
            ' The directory ends with its own Chr(30), which counts toward the base address.
            address.Append(Chr(30))
            ' The base address is the leader length plus the full directory. With one entry, 24 +
            ' 12 + 1 = 37.
            Dim curImp As Integer = 24 + address.Length
            ' The record length adds the data length and 1 for the Chr(29) terminator. Continuing
            ' the example with 4 data characters: 37 + 4 + 1 = 42. Lengths count string
            ' characters, not encoded bytes.
            Dim marc_end As Integer = curImp + icurp + 1
            ' Rebuilds the leader: record length at 0-4, the original positions 5-11, base address
            ' at 12-16, then the original tail from position 17.
            MARCData = Format(marc_end, "00000") + MARCData.Substring(5, 7) + Format(curImp, "00000") + MARCData.Substring(17)

            currentMARC.Append(MARCData)
            currentMARC.Append(address.ToString)
            currentMARC.Append(datas.ToString)
            currentMARC.Append(Chr(29))

            MARCDataList.Add(currentMARC.ToString)
        Next

        Return MARCDataList
    End Function
    ''' <summary>
    ''' 將 Marc Dictionary 資料轉換成 Binary Marc
    ''' </summary>
    Public Shared Function Dictionary2MARC(ByVal marcDict As Dictionary(Of String, List(Of String))) As String

        Dim MARCData As String = ""
        Dim currentMARC As Text.StringBuilder
        ' A "leader" key with at least one item is required; a missing key throws
        ' KeyNotFoundException. Only the first item is used, and any later items are ignored.
        Dim ldr As String = marcDict("leader").Item(0)
        Dim datas As Text.StringBuilder
        Dim address As Text.StringBuilder
        Dim ipos As Integer = 0

        currentMARC = New Text.StringBuilder
        datas = New Text.StringBuilder
        address = New Text.StringBuilder

        '設定 Directory 與 Data 的資料

        Dim len As Integer
        Dim keys(marcDict.Keys.Count - 1) As String
        Dim last As Integer

        marcDict.Keys.CopyTo(keys, 0)
        ' Sorting the keys writes fields and directory entries in tag order, whatever order the
        ' dictionary was filled in.
        Array.Sort(keys)

        For Each keyitem As String In keys
            If keyitem = "leader" Then Continue For

            Dim lstItem As List(Of String) = marcDict(keyitem)
            For Each item As String In lstItem
                ' Blank items are left out. This means the empty placeholders added by
                ' WALAIDC2MARC reserve a key but produce no field.
                If item.Trim.Length = 0 Then Continue For
                ' For tags above "009", the first two characters are kept as indicators. The rest
                ' has null characters removed and is trimmed. Control field items are copied
                ' unchanged.
                If keyitem > "009" Then
                    datas.Append(item.Substring(0, 2))
                    MARCData = item.Substring(2).Replace(vbNullChar, "").Trim
                Else
                    MARCData = item
                End If
                datas.Append(MARCData)
                datas.Append(Chr(30))

                ' The data length so far serves both as the end of this field and as the start of
                ' the next.
                last = datas.ToString.Length

                '設定目錄的 TAG 編號與長度
                address.Append(keyitem + Format(last - ipos, "0000") + Format(ipos, "00000"))

                '記錄本次資料的結尾數
                ipos = last
            Next

        Next

        address.Append(Chr(30))

        len = 24 + address.Length
        ' If every item was blank, last stays 0, and the record holds just the leader, the
        ' directory terminator and Chr(29).
        Dim marc_end As Integer = len + last + 1
        ' The leader is patched the same way as in XML2MARC: record length at 0-4, base address at
        ' 12-16, the other positions kept.
        ldr = Format(marc_end, "00000") + ldr.Substring(5, 7) + Format(len, "00000") + ldr.Substring(17)
        currentMARC.Append(ldr)
        currentMARC.Append(address.ToString)
        currentMARC.Append(datas.ToString)
        currentMARC.Append(Chr(29))

        Return currentMARC.ToString
    End Function
    ''' <summary>
    ''' 將 MARC（二進位格式）資料傳入 Dictionary
    ''' </summary>
    Public Shared Function MARC2Dictionary(ByVal marc As String) As Dictionary(Of String, List(Of String))
        Dim FldStr As MatchCollection = Nothing
        Dim datas() As String = New String() {}
        Dim FldTag As String = ""
        ' Keys are tags, plus "leader". A repeated tag adds items to its list in directory order,
        ' and data field items keep their indicators and Chr(31) delimiters so Dictionary2MARC can
        ' write them back.
        Dim onekey As New Dictionary(Of String, List(Of String))

        Try
            '讀出 Leader 資料 (0-23)
            Dim leaderStr As String = marc.Substring(0, 24)
            marc = marc.Remove(0, 24)

            '讀出 directory(24-全部 29 之前的資料) +30(isbd 結尾)
            Dim strDIR As String = marc.Substring(0, marc.IndexOf(Chr(30)))
            marc = marc.Remove(0, marc.IndexOf(Chr(30)) + 1).Replace(Chr(29), "")

            FldStr = Regex.Matches(strDIR, ".{12}") '每12個字為一單元
            datas = marc.Trim(Chr(30)).Split(Chr(30)) '移除最後的終止符號後傳成 Array

            ' The loop runs over whichever is longer, the directory or the field list, so a count
            ' mismatch loses nothing.
            Dim maxLoop As Integer = FldStr.Count
            If maxLoop < datas.Length Then maxLoop = datas.Length
            onekey.Add("leader", New List(Of String))
            onekey("leader").Add(leaderStr)

            For i As Integer = 0 To maxLoop - 1
                If i < FldStr.Count Then
                    FldTag = FldStr(i).Value.Substring(0, 3)
                Else
                    ' Data segments with no matching directory entry are stored under "999".
                    FldTag = "999"
                End If
                If Not onekey.ContainsKey(FldTag) Then onekey.Add(FldTag, New List(Of String))
                If i < datas.Length Then
                    onekey(FldTag).Add(datas(i))
                Else
                    ' Directory entries with no data get a three-space placeholder, which
                    ' Dictionary2MARC treats as blank.
                    onekey(FldTag).Add("   ")
                End If

            Next
        Catch ex As Exception

        End Try
        ' Any exception stops parsing, and what was collected so far is returned. An input shorter
        ' than 24 characters gives an empty dictionary.
        Return onekey

    End Function
    ''' <summary>
    ''' 將 DC 元素字典資料傳入轉成二進位的 MARC Binary 資料
    ''' </summary>
    ''' <param name="eledict">DC  元素Key,值Dictionary</param>
    ''' <returns>二進位MARC資料</returns>
    Public Shared Function WALAIDC2MARC(ByVal eledict As Dictionary(Of String, List(Of String))) As String
        '撈出Cross資料
        Dim db As New Database.DbExecute
        Dim getSql As String = "select a.tagid, subfield, mainconvert, dcelname, repeatable "
        getSql += "from lib_dccrosswalk a left join lib_bibtag c on a.tagid=c.tagid, lib_dcelement b "
        ' Only primary mappings or priority-2 mappings are loaded. Ordering by element name with
        ' mainconvert descending puts the primary tag first for each element.
        getSql += "where a.dcelid=b.dcelid and (mainconvert='1' or priority='2') order by dcelname, mainconvert desc, priority, a.tagid"
        Dim dtCrs As DataTable = db.GetRows(getSql)
        If dtCrs Is Nothing Then
            Dim errs As String = db.GetError
            If errs <> "" Then MessageBox.Show(errs, "", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Return ""
        End If
        Dim q = From r In dtCrs Select TagID = r("tagid").ToString, Subfield = r("subfield").ToString.Replace(" ", "").Split(","c),
                MainConv = r("mainconvert").ToString, EleName = r("dcelname").ToString, Repeat = r("repeatable").ToString
        '判斷type是濕達marc的何種類型
        Dim [type] As MatType = MatType.None
        ' Only the first value of the "type" element is used to pick the material type.
        If eledict.ContainsKey("type") Then
            Select Case eledict.Item("type").Item(0).ToLower
                Case "text"
                    [type] = SrlGlobalFuction.getMatType("a", " ")  '設定為語文印刷資料
                Case "image"
                    [type] = SrlGlobalFuction.getMatType("e", " ")  '設定為地圖資料
                Case "sound"
                    [type] = SrlGlobalFuction.getMatType("i", " ")  '設定為錄音資料
                Case "collection"
                    [type] = SrlGlobalFuction.getMatType("p", "c")  '設定為論文類資料
                Case Else
                    [type] = SrlGlobalFuction.getMatType("m", " ")  '沒有值或填入無法判定的字串時, 設定為多媒體資料
            End Select
        End If
        ' If there is no "type" element, the print type is used.
        If [type] = MatType.None Then [type] = MatType.Print
        '依type撈出初始樣版   Leader與008要先做處理-----------------------------------------
        'Leader
        '   將 LDR 008 先撈出來
        getSql = "select tagid, subfield from lib_initemplate where type='1' and subtype='1" + CInt([type]).ToString("00") + "' "
        dtCrs = db.GetRows(getSql)
        If dtCrs Is Nothing Then
            Dim errs As String = db.GetError
            If errs <> "" Then MessageBox.Show(errs, "", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Return ""
        End If
        ' The template must contain both an LDR row and an 008 row; First throws
        ' InvalidOperationException if either is missing.
        Dim tReader As String = dtCrs.AsEnumerable.First(Function(r) r("tagid").ToString = "LDR")("subfield").ToString
        Dim t008 As String = dtCrs.AsEnumerable.First(Function(r) r("tagid").ToString = "008")("subfield").ToString

        'For _008
        t008 = Dates.DateTime.GetServerDateTime("yyMMdd", False) + Mid(t008, 7)   '目前時間
        'VALUE設定
        Dim oldTag As String = ""
        Dim mlMarc As New Dictionary(Of String, List(Of String))
        For Each d In eledict
            ' Element names from the table are lowercased but the dictionary key is compared as
            ' given, so only lowercase keys find a mapping.
            Dim c = From r In q Where r.EleName.ToLower = d.Key
            If c.Count = 0 Then Continue For
            For Each value As String In d.Value
                ' Each value starts with the element's first mapping, which is its primary tag
                ' because of the query order.
                Dim k = c(0)
                '處理因為次要tag被加入到主要tag造成後續會有key值
                If oldTag = d.Key Then
                    If mlMarc.ContainsKey(k.TagID) AndAlso k.Repeat <> "1" Then
                        If c.Count() > 1 Then
                            k = c(1)
                            If mlMarc.ContainsKey(k.TagID) AndAlso k.Repeat <> "1" Then Continue For
                        End If
                    End If
                Else
                    oldTag = d.Key
                End If

                ' A new LDR or 008 list starts with the template copy, so position edits have a
                ' fixed-length string to patch.
                If mlMarc.ContainsKey(k.TagID) = False Then
                    mlMarc.Add(k.TagID, New List(Of String))
                    Select Case k.TagID
                        Case "LDR"
                            mlMarc(k.TagID).Add(tReader)
                        Case "008"
                            mlMarc(k.TagID).Add(t008)
                    End Select
                End If

                Select Case k.TagID
                    Case "LDR"
                        ' The "type" element adds another template leader as an extra item.
                        ' Dictionary2MARC reads only the first item, so the patched leader is the
                        ' one written.
                        If d.Key.ToLower = "type" Then
                            mlMarc(k.TagID).Add(tReader)
                        Else
                            Dim pos() As String = k.Subfield(0).Split("-"c)
                            Dim OLDMARC As String = mlMarc(k.TagID)(0)
                            ' Subfield(0) holds a position range such as "6-7", or a single
                            ' position. The value replaces positions start through end. For
                            ' example, "6-7" with "am" keeps characters 0-5, inserts "am", then
                            ' resumes at position 8.
                            mlMarc(k.TagID)(0) = OLDMARC.Substring(0, CInt(pos(0))) + value + OLDMARC.Substring(CInt(pos(pos.Length - 1)) + 1)
                        End If
                    Case "008"
                        Dim pos() As String = k.Subfield(0).Split("-"c)
                        ' The value is cut or padded with spaces to the range width, so "35-37"
                        ' keeps 3 characters.
                        Dim width As Integer = CInt(pos(pos.Length - 1)) - CInt(pos(0)) + 1
                        value = value.PadRight(width).Substring(0, width)
                        Dim OLDMARC As String = mlMarc(k.TagID)(0)
                        ' The same splice as for the leader. With "35-37" and "chi", characters
                        ' 0-34 are kept, "chi" goes in, and the rest resumes at position 38.
                        mlMarc(k.TagID)(0) = OLDMARC.Substring(0, CInt(pos(0))) + value + OLDMARC.Substring(CInt(pos(pos.Length - 1)) + 1)
                    Case Else
                        ' Each value becomes its own field occurrence. Data tags get two blank
                        ' indicators before the Chr(31), code and value; control tags get only the
                        ' delimiter, code and value.
                        If k.TagID > "009" Then
                            mlMarc(k.TagID).Add("  " + Chr(31) + k.Subfield(0) + value)
                        Else
                            mlMarc(k.TagID).Add(Chr(31) + k.Subfield(0) + value)
                        End If
                End Select
            Next
        Next

        '---------END VALUE設定
        'Leader是被設定在LDR:::都不存在"MARC"的TagID中, 用Leader儲存,所以將它取代
        If mlMarc.ContainsKey("LDR") Then
            Dim onel As List(Of String) = mlMarc("LDR")
            mlMarc.Remove("LDR")
            mlMarc.Add("leader", onel)
        End If
        ' These keys are always present afterwards. The empty items added for the local tag, 003
        ' and 005 are blank, so they produce no field in the output.
        If mlMarc.ContainsKey("leader") = False Then mlMarc.Add("leader", (New String() {tReader}).ToList)
        If mlMarc.ContainsKey(Library.LibConfig.LocalTagID) = False Then mlMarc.Add(Library.LibConfig.LocalTagID, (New String() {""}).ToList)
        If mlMarc.ContainsKey("003") = False Then mlMarc.Add("003", (New String() {""}).ToList)
        If mlMarc.ContainsKey("005") = False Then mlMarc.Add("005", (New String() {""}).ToList)
        Return Dictionary2MARC(mlMarc)

    End Function
    ''' <summary>
    ''' 將二進位MARC資料轉換出各個DC元素,回傳字典資料
    ''' </summary>
    ''' <param name="marc">二進位MARC資料</param>
    ''' <returns>DC  元素Key,值Dictionary</returns>
    Public Shared Function MARC2WALAIDC(ByVal marc As String) As Dictionary(Of String, List(Of String))
        Dim dccolde As New Dictionary(Of String, List(Of String))
        ' The MARC is parsed into a tag dictionary first, and all lookups below read from it.
        Dim marcdict As Dictionary(Of String, List(Of String)) = MARC2Dictionary(marc)
        '資料庫連接
        Dim db As New Database.DbExecute
        '將對應資料議出為小寫的 ID對應
        Dim getSql As String = "select tagid, subfield, dcelname from lib_dccrosswalk a, lib_dcelement b where a.dcelid=b.dcelid order by dcelname, priority"
        Dim dtCrs As DataTable = db.GetRows(getSql)
        If dtCrs Is Nothing Then
            Dim errs As String = db.GetError
            If errs <> "" Then MessageBox.Show(errs, "", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Return dccolde
        End If
        ' Every crosswalk row is used here, not only primary ones, and element names are
        ' lowercased to become the output keys.
        Dim q = From r In dtCrs Select TagID = r.Field(Of String)("tagid"), Subfield = r.Field(Of String)("subfield").Replace(" ", "").Split(","c), EleName = r.Field(Of String)("dcelname").ToLower
        For Each e In q
            Select Case e.TagID
                Case "LDR"
                    '跨命名空間為type寫死
                    If e.EleName = "type" Then
                        Dim typelst As New List(Of String)
                        Dim ctlType As String = marcdict.First(Function(kv) kv.Key = "leader").Value(0)
                        ' Mid is 1-based, so Mid(ctlType, 8, 1) reads leader position 7 and
                        ' Mid(ctlType, 7, 1) position 6. The tests run in order, so "collection"
                        ' wins over the others.
                        If Regex.IsMatch(Mid(ctlType, 8, 1), "[c]", RegexOptions.IgnoreCase) Then
                            typelst.Add("collection")
                        ElseIf Regex.IsMatch(Mid(ctlType, 7, 1), "[acdt]", RegexOptions.IgnoreCase) Then
                            typelst.Add("text")
                        ElseIf Regex.IsMatch(Mid(ctlType, 7, 1), "[efgk]", RegexOptions.IgnoreCase) Then
                            typelst.Add("image")
                        ElseIf Regex.IsMatch(Mid(ctlType, 7, 1), "[ij]", RegexOptions.IgnoreCase) Then
                            typelst.Add("sound")
                        Else
                            typelst.Add("no type provided")
                        End If
                        If typelst.Count > 0 Then
                            If Not dccolde.ContainsKey(e.EleName) Then dccolde.Add(e.EleName, New List(Of String))
                            dccolde(e.EleName).Add(String.Join("", typelst.ToArray).Trim)
                        End If
                    Else
                        Dim root008 As New List(Of String)
                        Dim ctlType As String = marcdict.First(Function(kv) kv.Key = "leader").Value(0)
                        For Each sub_str As String In e.Subfield
                            Dim tmprng() As String = sub_str.Split("-"c)
                            ' Mid is 1-based, so a range "a-b" reads leader positions a through b.
                            ' For example, "6-7" gives Mid(leader, 7, 2). Several ranges are
                            ' joined with a space.
                            root008.Add(Mid(ctlType, CInt(tmprng.First) + 1, CInt(tmprng.Last) - CInt(tmprng.First) + 1))
                        Next
                        If root008.Count > 0 Then
                            If Not dccolde.ContainsKey(e.EleName) Then dccolde.Add(e.EleName, New List(Of String))
                            dccolde(e.EleName).Add(String.Join(" ", root008.ToArray))
                        End If
                    End If
                Case "008"
                    ' Only the first 008 occurrence is read, and records without an 008 contribute
                    ' nothing for this row.
                    If Not marcdict.ContainsKey("008") Then Continue For
                    Dim root008 As New List(Of String)
                    Dim ctlType As String = marcdict.First(Function(kv) kv.Key = "008").Value(0)
                    For Each sub_str As String In e.Subfield
                        Dim tmprng() As String = sub_str.Split("-"c)
                        root008.Add(Mid(ctlType, CInt(tmprng.First) + 1, CInt(tmprng.Last) - CInt(tmprng.First) + 1))
                    Next
                    If root008.Count > 0 Then
                        If Not dccolde.ContainsKey(e.EleName) Then dccolde.Add(e.EleName, New List(Of String))
                        dccolde(e.EleName).Add(String.Join(" ", root008.ToArray).Trim)
                    End If
                Case Else
                    Dim value As String = ""
                    If marcdict.ContainsKey(e.TagID) Then
                        For Each datas As String In marcdict.First(Function(kv) kv.Key = e.TagID).Value
                            Dim rootList As New List(Of String)
                            For Each sub_str As String In e.Subfield
                                ' The lookbehind needs Chr(31) followed by any character in
                                ' sub_str, since sub_str sits inside a character class. The match
                                ' then takes characters up to the next control character, so it
                                ' stops at the next delimiter or terminator. Only the first match
                                ' in each field is kept.
                                value = Regex.Match(datas, "(?<=\x1F[" + sub_str + "])[^\p{C}]+").ToString.Trim
                                If value <> "" Then
                                    ' Subdivision subfields v, x, y and z of 6XX tags get a "--"
                                    ' prefix. For example, "Cats" and "History" join as "Cats
                                    ' --History".
                                    If e.TagID.StartsWith("6") AndAlso Regex.IsMatch(sub_str, "[vxyz]") Then
                                        rootList.Add("--" + value)
                                    Else
                                        rootList.Add(value)
                                    End If
                                End If
                            Next
                            If rootList.Count > 0 Then
                                If Not dccolde.ContainsKey(e.EleName) Then dccolde.Add(e.EleName, New List(Of String))
                                ' Each field occurrence adds its own entry, so a repeated tag
                                ' yields several values for the element.
                                dccolde(e.EleName).Add(String.Join(" ", rootList.ToArray).Trim)
                            End If
                        Next
                    End If

            End Select
        Next

        Return dccolde

    End Function
End Class
