' Dialog that takes one MARC record string, lets the user edit its title, main author, added
' authors, other titles, subjects, notes and language, and returns the rebuilt record through
' getMarc. The constructor splits the record into a tag-keyed dictionary with extractMarc.
' loadNonMarc then moves the editable fields out of that dictionary into text boxes and four
' grids, keeping each field's indicators and any unparsed subfields as a template with numbered
' placeholders. On confirm, saveNonMarc fills those templates from the controls and adds the
' fields back to the dictionary. A background worker meanwhile loads autocomplete lists for the
' title, author and subtitle boxes.
Imports BelsaVik

''' <summary>
''' DialogResult becomes OK only after saveNonMarc succeeds, so a caller should read getMarc only on
''' OK; otherwise the dictionary still lacks the fields loadNonMarc took out.
''' </summary>
Public NotInheritable Class FrmIndexNonMarc
    ''' <summary>
    ''' หน้าจอสำหรับแก้ไขฐานข้อมูล nonMarc พิเศษ
    ''' </summary>
    '''
    Inherits _inheritForm
    Private Const formID As Integer = 61
    ''' <summary>
    ''' Maps a tag ("leader", "008", "245", ...) to its field contents in record order. For data
    ''' fields, each entry begins with the two indicator characters followed by the subfields, each
    ''' led by Chr(31).
    ''' </summary>
    Private _marcDict As New Dictionary(Of String, List(Of String))
    ''' <summary>
    ''' Added-author tag to localized label. Grids store the label, not the tag, and saveNonMarc
    ''' finds the tag again by matching the label against the values, so labels must stay distinct.
    ''' </summary>
    Private _authorType As New Dictionary(Of String, String)
    ''' <summary>
    ''' Subject tag to label, used the same way as _authorType for dgvSubject's type column.
    ''' </summary>
    Private _subjectType As New Dictionary(Of String, String)
    ''' <summary>
    ''' Note tag to label, used the same way as _authorType for dgvNote's type column.
    ''' </summary>
    Private _noteType As New Dictionary(Of String, String)
    Private _isnType As New Dictionary(Of String, String)
    ''' <summary>
    ''' Shared by loadLanguage and addAutoCompleteSource. The second runs on the worker thread,
    ''' which starts only after loadLanguage has finished in the constructor.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Rows of lower-cased language code plus name. Filled before loadNonMarc, which looks codes up
    ''' in it, and later used to extend cmbLanguage.
    ''' </summary>
    Private dtLanguage As DataTable

    ''' <summary>
    ''' Order matters here. The type dictionaries must be filled before loadNonMarc turns tags into
    ''' labels. The grid handlers must be attached before rows are loaded so that tab captions count
    ''' them. dtLanguage must exist before the 008 language is matched.
    ''' </summary>
    Public Sub New(ByVal marc As String)
        InitializeComponent()
        ' Each label goes through getMessage. Later code compares grid cells against these exact
        ' returned strings.
        _authorType.Add("700", getMessage("ผู้แต่งร่วม - ชื่อบุคคล"))
        _authorType.Add("710", getMessage("ผู้แต่งร่วม - ชื่อนิติบุคคล"))
        _authorType.Add("711", getMessage("ผู้แต่งร่วม - ชื่อการประชุม"))
        _authorType.Add("730", getMessage("ผู้แต่งร่วม - ชื่อเรื่องแบบฉบับ"))

        _subjectType.Add("600", getMessage("ชื่อบุคคล"))
        _subjectType.Add("610", getMessage("ชื่อนิติบุคคล"))
        _subjectType.Add("630", getMessage("ชื่อเรื่องแบบฉบับ"))
        _subjectType.Add("650", getMessage("หัวเรื่องทั่วไป"))
        _subjectType.Add("651", getMessage("ชื่อภูมิศาสตร์"))

        _noteType.Add("500", getMessage("หมายเหตุทั่วไป"))
        _noteType.Add("504", getMessage("หมายเหตุบรรณานุกรม"))
        _noteType.Add("505", getMessage("หมายเหตุสารบัญที่มีรูปแบบ"))
        _noteType.Add("520", getMessage("หมายเหตุสรุปเนื้อหาย่อ"))
        _noteType.Add("536", getMessage("หมายเหตุเกี่ยวกับเงินทุน"))
        _noteType.Add("546", getMessage("หมายเหตุเกี่ยวกับภาษา"))
        _noteType.Add("586", getMessage("หมายเหตุเกี่ยวกับรางวัลที่ได้รับ"))

        'เพิ่ม event
        For Each dgv In {dgvNote, dgvSubject, dgvSubTitle, dgvAuthor}
            ' One handler set serves all four grids. Each handler branches on the sender's name,
            ' so a new grid needs its own Case in every handler.
            AddHandler dgv.CellClick, AddressOf dgv_CellClick
            AddHandler dgv.CellDoubleClick, AddressOf dgv_CellDoubleClick
            AddHandler dgv.RowsAdded, AddressOf dgv_RowsAdded
            AddHandler dgv.RowsRemoved, AddressOf dgv_RowsRemoved
        Next
        For Each tsb In {tsbNtAdd, tsbSjAdd, tsbStAdd, tsbAtAdd}
            AddHandler tsb.Click, AddressOf tsbAdd_Click
        Next
        For Each tsb In {tsbNtDel, tsbSjDel, tsbStDel, tsbAtDel}
            AddHandler tsb.Click, AddressOf tsbDel_Click
        Next
        For Each chk In {chkNtAll, chkSjAll, chkStAll, chkAtAll}
            AddHandler chk.CheckedChanged, AddressOf chkAll_CheckedChanged
        Next

        ' Must come before loadNonMarc, which reads and removes entries from this dictionary.
        _marcDict = extractMarc(marc)
        loadLanguage()
        loadNonMarc()
        ' Started last, after all synchronous loading. The query results come back to the form
        ' through ProgressChanged.
        bgwAutoComplete.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Serializes the current dictionary through dict2Marc. Fields taken out by loadNonMarc are
    ''' present again only after saveNonMarc has run.
    ''' </summary>
    Public ReadOnly Property getMarc() As String
        Get
            Return SrlGlobalFuction.dict2Marc(_marcDict)
        End Get
    End Property

    Private Sub loadLanguage()
        ' Codes are lower-cased so that the filter in loadNonMarc and the duplicate check in
        ' cmbLanguage_SelectedIndexChanged compare against one form.
        strSQL = "select lower(langcode) langcode, langname from lib_language order by lower(langcode) "
        Dim db As New Database.DbExecute
        dtLanguage = db.GetRows(strSQL)
    End Sub

    ''' <summary>
    ''' Each editable field is cut into shown values plus a template. The first occurrence of each
    ''' handled subfield becomes a {n} placeholder, and the indicators and other subfields stay as
    ''' text. Each handled tag is then removed from _marcDict, so saveNonMarc can add it back
    ''' without duplicates.
    ''' </summary>
    Private Sub loadNonMarc()
        If _marcDict.ContainsKey("008") Then 'field 008
            ' 008 positions 35-37 hold the language code. Blanks become "#", so an empty code
            ' reads "###" and leaves the combo unselected; a code such as "tha" goes on to the
            ' lookup.
            Dim lng As String = _marcDict("008")(0).Substring(35, 3).Replace(" ", "#")
            If lng <> "###" Then
                ' Combo items read "code - name", so a prefix search on the code finds the entry.
                ' -1 means the code is not among the preset items.
                Dim lngIndex = cmbLanguage.FindString(lng)
                If lngIndex = -1 Then 'คันหาภาษาใน combobox ภาษาที่เพิ่มเติม
                    ' Single quotes are doubled because the code is embedded in a DataTable filter
                    ' expression.
                    Dim lngRows = dtLanguage.Select("langcode='" & lng.Replace("'", "''") & "' ")
                    If lngRows.Length > 0 Then
                        ' The found language is inserted at the top and selected, so that the
                        ' first three characters of Text are the code again at save time.
                        cmbLanguage.Items.Insert(0, lngRows(0)("langcode").ToString & " - " & lngRows(0)("langname").ToString)
                        cmbLanguage.SelectedIndex = 0
                    End If
                Else
                    cmbLanguage.SelectedIndex = lngIndex
                End If
            End If
        End If
        Dim matLeader, bibLeader As String
        If _marcDict.ContainsKey("leader") Then
            matLeader = _marcDict("leader")(0).Substring(6, 1)
            bibLeader = _marcDict("leader")(0).Substring(7, 1)
        Else
            'add data จะไม่เกิด
        End If
        Dim data, ind As String
        Dim subData As String
        data = ""
        ind = ""
        ' Example: 245 = "10" + Chr(31)"aTitle :" + Chr(31)"bSub /" + Chr(31)"cName". It yields
        ' title "Title :", subtitle "Sub /", template "{0} {1} {2}" and indicators "10". A field
        ' with only $a and $n gives "{0} {1} {2} " followed by the $n text, keeping $n in place.
        If _marcDict.ContainsKey("245") Then
            data = _marcDict("245")(0)
            ind = data.Substring(0, 2)
            data = data.Substring(2)
            'Parse Title
            Dim title As String = System.Text.RegularExpressions.Regex.Match(data, "\x1F[a][^\p{C}]+").ToString 'cut
            If title <> "" Then
                ' The placeholder replaces the whole subfield, delimiter included. The trailing
                ' space keeps it apart from the following text before Trim.
                data = data.Replace(title, "{0} ").Trim
                title = title.Substring(2) 'ตัด subfield ทิ้ง
            Else
                ' With no $a, {0} is still put at the front so that String.Format in saveNonMarc
                ' always has a slot for the title.
                data = "{0}" & data
            End If
            'Parse subTitle
            Dim subTitle As String = System.Text.RegularExpressions.Regex.Match(data, "\x1F[b][^\p{C}]+").ToString 'cut
            If subTitle <> "" Then
                data = data.Replace(subTitle, "{1} ").Trim
                subTitle = subTitle.Substring(2) 'ตัด subfield ทิ้ง
            Else
                ' With no $b, {1} goes right after {0}, and the same is done for {2} below. All
                ' three placeholders then always exist, in order.
                data = data.Replace("{0}", "{0} {1}")
            End If
            'Parse author
            Dim author As String = System.Text.RegularExpressions.Regex.Match(data, "\x1F[c][^\p{C}]+").ToString 'cut
            If author <> "" Then
                data = data.Replace(author, "{2} ").Trim
                author = author.Substring(2) 'ตัด subfield ทิ้ง
            Else
                data = data.Replace("{1}", "{1} {2}")
            End If
            'พบข้อมูลแล้ว
            txtTitle.Text = title.Trim(New Char() {" "c, ":"c})
            ' The first two characters are the indicators and the rest is the template;
            ' saveNonMarc splits them back at position 2.
            txtTitle.Tag = ind & data ' ส่ง indicator ที่ 1,2 พร้อมส่วนที่ไม่ใช็ข้อมูล
            txtSubTitle.Text = subTitle.Trim(New Char() {" "c, "/"c})
            ' The $c text parsed above is not put on screen. On save, $c is rebuilt from txtAuthor
            ' instead.
            _marcDict.Remove("245")
        Else ' ไม่พบช่อง 245 ให้ใส่ค่าเปล่าๆไว้
            ' With no 245, there are two blank indicators and three empty slots, so a title typed
            ' by the user still makes a 245.
            txtTitle.Tag = "  {0} {1} {2}"
        End If
        Dim foundAuthor As Boolean = False
        ' Only the first of these tags present, and only its first occurrence, goes to txtAuthor.
        ' Any other 1xx entries stay in _marcDict as they are and are written back unchanged.
        For Each Atag In {"100", "110", "111", "130"} 'เลือกช่องที่ตรงกับ tagid 100, 110, 111, 130 อย่างละ 1 key เท่านั้น
            If _marcDict.ContainsKey(Atag) Then
                data = _marcDict(Atag)(0)
                ind = data.Substring(0, 2)
                data = data.Substring(2)
                Dim author As String = System.Text.RegularExpressions.Regex.Match(data, "\x1F[a][^\p{C}]+").ToString 'cut
                If author <> "" Then
                    data = data.Replace(author, "{0}").Trim
                    author = author.Substring(2) 'ตัด subfield ทิ้ง
                Else
                    data = "{0}" & data
                End If
                txtAuthor.Text = author.Trim
                txtAuthor.Tag = ind & data
                _marcDict.Remove(Atag)
                ' Combo positions 0-3 stand for 100, 110, 111 and 130. saveNonMarc maps them back
                ' with the same order.
                Select Case Atag
                    Case "100" : cmbAuthorType.SelectedIndex = 0
                    Case "110" : cmbAuthorType.SelectedIndex = 1
                    Case "111" : cmbAuthorType.SelectedIndex = 2
                    Case "130" : cmbAuthorType.SelectedIndex = 3
                End Select
                foundAuthor = True
                Exit For
            End If
        Next
        ' With no 1xx, defaults to the first type with blank indicators and an $a slot, so a typed
        ' author becomes a new 100 field.
        If Not foundAuthor Then
            cmbAuthorType.SelectedIndex = 0
            txtAuthor.Text = ""
            txtAuthor.Tag = "  {0}"
        End If
        ' Called directly because assigning a SelectedIndex equal to the current one raises no
        ' event. chkSwap visibility would then not match the loaded type.
        cmbAuthorType_SelectedIndexChanged(cmbAuthorType, New EventArgs)
        ' Every occurrence of each 7xx tag becomes one dgvAuthor row, keeping only $a on screen
        ' and the rest in the hidden template cell.
        For Each Atag In {"700", "710", "711", "730"}
            If _marcDict.ContainsKey(Atag) Then 'นำเข้าเขตข้อมูล key ละหลาย subfield
                For Each s In _marcDict(Atag)
                    data = s
                    ind = data.Substring(0, 2)
                    data = data.Substring(2)
                    Dim author As String = System.Text.RegularExpressions.Regex.Match(data, "\x1F[a][^\p{C}]+").ToString 'cut
                    If author <> "" Then
                        data = data.Replace(author, "{0}").Trim
                        author = author.Substring(2) 'ตัด subfield ทิ้ง
                    Else
                        data = "{0}" & data
                    End If
                    Dim type = _authorType(Atag)
                    ' Cell order: select checkbox, name, type label, edit icon, delete icon,
                    ' indicators plus template. saveNonMarc reads the last cell as ColAtAll.
                    dgvAuthor.Rows.Add(False, author.Trim, type, My.Resources.Resources.Edit16x16, My.Resources.Resources.Delete16x16, ind & data)
                Next
                _marcDict.Remove(Atag)
            End If
        Next
        ' Each 246 occurrence becomes one dgvSubTitle row, parsed like a 7xx field with $a as the
        ' only shown value.
        If _marcDict.ContainsKey("246") Then 'add data to dgvSubTitle
            For Each s In _marcDict("246")
                data = s
                ind = data.Substring(0, 2)
                data = data.Substring(2)
                Dim subTitle As String = System.Text.RegularExpressions.Regex.Match(data, "\x1F[a][^\p{C}]+").ToString 'cut
                If subTitle <> "" Then
                    data = data.Replace(subTitle, "{0}").Trim
                    subTitle = subTitle.Substring(2) 'ตัด subfield ทิ้ง
                Else
                    data = "{0}" & data
                End If
                dgvSubTitle.Rows.Add(False, subTitle.Trim, My.Resources.Resources.Edit16x16, My.Resources.Resources.Delete16x16, ind & data)
            Next
            _marcDict.Remove("246")
        End If
        ' Subjects keep $a, $x, $y and $z. For example, Chr(31)"aThai" + Chr(31)"xHistory" gives
        ' topic "Thai", sub "History" and template "{0} {1} {2}{3}".
        For Each Atag In {"600", "610", "630", "650", "651"}
            If _marcDict.ContainsKey(Atag) Then
                For Each s In _marcDict(Atag)
                    data = s
                    ind = data.Substring(0, 2)
                    data = data.Substring(2)
                    'Parse topic
                    Dim topic As String = System.Text.RegularExpressions.Regex.Match(data, "\x1F[a][^\p{C}]+").ToString 'cut
                    If topic <> "" Then
                        data = data.Replace(topic, "{0} ").Trim
                        topic = topic.Substring(2) 'ตัด subfield ทิ้ง
                    Else
                        data = "{0}" & data
                    End If
                    'Parse sub
                    Dim sub_ As String = System.Text.RegularExpressions.Regex.Match(data, "\x1F[x][^\p{C}]+").ToString 'cut
                    If sub_ <> "" Then
                        data = data.Replace(sub_, "{1} ").Trim
                        sub_ = sub_.Substring(2) 'ตัด subfield ทิ้ง
                    Else
                        data = data.Replace("{0}", "{0} {1}")
                    End If
                    'Parse time
                    Dim time As String = System.Text.RegularExpressions.Regex.Match(data, "\x1F[y][^\p{C}]+").ToString 'cut
                    If time <> "" Then
                        data = data.Replace(time, "{2} ").Trim
                        time = time.Substring(2) 'ตัด subfield ทิ้ง
                    Else
                        data = data.Replace("{1}", "{1} {2}")
                    End If
                    'Parse geo
                    Dim geo As String = System.Text.RegularExpressions.Regex.Match(data, "\x1F[z][^\p{C}]+").ToString 'cut
                    If geo <> "" Then
                        data = data.Replace(geo, "{3} ").Trim
                        geo = geo.Substring(2) 'ตัด subfield ทิ้ง
                    Else
                        ' With no $z, {3} is appended after everything else, including leftover
                        ' subfields, unlike the other slots, which follow their predecessor.
                        data = data.Trim & "{3}"
                    End If
                    Dim type = _subjectType(Atag)
                    dgvSubject.Rows.Add(False, topic.Trim, sub_.Trim, time.Trim, geo.Trim, type, My.Resources.Resources.Edit16x16, My.Resources.Resources.Delete16x16, ind & data)
                Next
                _marcDict.Remove(Atag)
            End If
        Next
        ' Each note occurrence becomes a dgvNote row with $a shown and its tag's label as type.
        For Each Ntag In {"500", "504", "505", "520", "536", "546", "586"} 'add data to dgvNote
            If _marcDict.ContainsKey(Ntag) Then
                For Each s In _marcDict(Ntag)
                    data = s
                    ind = data.Substring(0, 2)
                    data = data.Substring(2)
                    Dim note As String = System.Text.RegularExpressions.Regex.Match(data, "\x1F[a][^\p{C}]+").ToString 'cut
                    If note <> "" Then
                        data = data.Replace(note, "{0}").Trim
                        note = note.Substring(2) 'ตัด subfield ทิ้ง
                    Else
                        data = "{0}" & data
                    End If
                    Dim type = _noteType(Ntag)
                    dgvNote.Rows.Add(False, note.Trim, type, My.Resources.Resources.Edit16x16, My.Resources.Resources.Delete16x16, ind & data)
                Next
                _marcDict.Remove(Ntag)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns False after a warning, leaving _marcDict untouched, when the title or language is
    ''' empty. Otherwise it rebuilds each field from its template and appends it to _marcDict, then
    ''' rewrites 008. Because it appends, it is run once per loaded record.
    ''' </summary>
    Private Function saveNonMarc() As Boolean
        Dim data, ind, subData As String
        If txtTitle.Text.Trim = "" Then
            MessageBox.Show(getMessage("กรุณากรอกชื่อเรื่องหลัก", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
            Return False
        ElseIf cmbLanguage.Text = "" Then
            MessageBox.Show(getMessage("กรุณาระบุภาษา", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
            Return False
        Else
            data = ""
            ind = ""
            subData = ""
            'เก็บช่อง 245-- ชื่อเรื่อง
            If txtTitle.Text.Trim <> "" Then
                Dim title As String = ""
                Dim subTitle As String = ""
                Dim author As String = ""
                data = txtTitle.Text.Trim
                ' Each value becomes Chr(31) + code + text + space. Empty boxes give "", so their
                ' placeholder formats to nothing.
                If data.Length > 0 Then title = Chr(31) & "a" & data & " " 'เพิ่มรหัส subfield
                data = txtSubTitle.Text.Trim
                If data.Length > 0 Then subTitle = Chr(31) & "b" & data & " "
                data = txtAuthor.Text.Trim
                If data.Length > 0 Then
                    ' For a personal main author with chkSwap ticked, the first word moves to the
                    ' end. For example, "first second third" becomes "second third first", and
                    ' doubled spaces collapse to one.
                    If (cmbAuthorType.SelectedIndex = 0 AndAlso chkSwap.Checked) And data.IndexOf(" "c) > -1 Then
                        Dim lst As New List(Of String)(data.Split(" "c))
                        lst.Add(lst.Item(0))
                        lst.RemoveAt(0)
                        data = System.Text.RegularExpressions.Regex.Replace(String.Join(" ", lst.ToArray), "\s{2,}", " ") 'ชื่อผู้แต่ง เปลี่ยนคำนำหน้า
                    End If
                    author = Chr(31) & "c" & data & " "
                End If
                ind = txtTitle.Tag.ToString 'เพิ่ม indicator
                subData = ind.Substring(0, 2)
                ind = ind.Substring(2)
                ' With template "{0} {1} {2}", this gives Chr(31)"aTitle  " + Chr(31)"bSub  " +
                ' Chr(31)"cName ". The loop below then adds " :" before $b and " /" before $c,
                ' unless the previous piece already ends with them.
                data = String.Format(ind, title, subTitle, author)
                ' After splitting on Chr(31), each element starts with its subfield code, so
                ' element i-1 is the text just before subfield i.
                Dim arrData() As String = data.Split(Chr(31))
                For i As Integer = 1 To arrData.Length - 1
                    If arrData(i).StartsWith("b") Then 'นำเครื่องหมาย :
                        If Not arrData(i - 1).Trim.EndsWith(":") Then arrData(i - 1) &= " :"
                    ElseIf arrData(i).StartsWith("c") Then 'นำเครื่องหมาย /
                        If Not arrData(i - 1).Trim.EndsWith("/") Then arrData(i - 1) &= " /"
                    End If
                Next
                data = String.Join(Chr(31).ToString, arrData)
                ' Collapses the extra spaces left by empty placeholders and the added punctuation,
                ' such as "Title   :" becoming "Title :".
                data = System.Text.RegularExpressions.Regex.Replace(data, "\s{2,}", " ")
                If data.Trim <> "" Then
                    ' The list is created here because loadNonMarc removed the key, or the record
                    ' never had one.
                    If Not _marcDict.ContainsKey("245") Then _marcDict.Add("245", New List(Of String))
                    _marcDict("245").Add(subData & data)
                End If
            End If
            ' The same author text also becomes $a of the 1xx field, after the same swap rule used
            ' for 245 $c.
            If txtAuthor.Text.Trim <> "" Then 'เพิ่มชื่อผู้แต่งด้วย
                Dim author As String = ""
                data = txtAuthor.Text.Trim
                If (cmbAuthorType.SelectedIndex = 0 AndAlso chkSwap.Checked) And data.IndexOf(" "c) > -1 Then 'ชื่อผู้แต่ง เปลี่ยนคำนำหน้า
                    Dim lst As New List(Of String)(data.Split(" "c))
                    lst.Add(lst.Item(0))
                    lst.RemoveAt(0)
                    data = System.Text.RegularExpressions.Regex.Replace(String.Join(" ", lst.ToArray), "\s{2,}", " ")
                End If
                If data.Length > 0 Then author = Chr(31) & "a" & data & " "
                ind = txtAuthor.Tag.ToString 'เพิ่ม indicator
                subData = ind.Substring(0, 2)
                ind = ind.Substring(2)
                data = System.Text.RegularExpressions.Regex.Replace(String.Format(ind, author), "\s{2,}", " ")
                If data.Trim <> "" Then
                    Dim Atag As String = "100"
                    ' Maps the combo position back to the tag. It stays "100" if nothing is
                    ' selected.
                    Select Case cmbAuthorType.SelectedIndex
                        Case 0 : Atag = "100"
                        Case 1 : Atag = "110"
                        Case 2 : Atag = "111"
                        Case 3 : Atag = "130"
                    End Select
                    If Not _marcDict.ContainsKey(Atag) Then _marcDict.Add(Atag, New List(Of String))
                    _marcDict(Atag).Add(subData & data)
                End If
            End If
            ' Each dgvAuthor row becomes one 7xx field. Rows whose template and name both come out
            ' blank are skipped.
            For Each dgvRow As DataGridViewRow In dgvAuthor.Rows
                Dim author = ""
                data = CStr(dgvRow.Cells("ColAtName").Value).Trim
                If data.Length > 0 Then author = Chr(31) & "a" & data & " "
                Dim Atag As String = CStr(dgvRow.Cells("ColAtType").Value)
                ' Reverse lookup from shown label to tag. If no label matches, the cell text
                ' itself is used as the tag.
                For Each k As KeyValuePair(Of String, String) In _authorType
                    If k.Value.Equals(Atag) Then
                        Atag = k.Key
                        Exit For
                    End If
                Next
                ind = CStr(dgvRow.Cells("ColAtAll").Value) 'เพิ่ม indicator
                subData = ind.Substring(0, 2)
                ind = ind.Substring(2)
                data = System.Text.RegularExpressions.Regex.Replace(String.Format(ind, author), "\s{2,}", " ")
                If data.Trim <> "" Then
                    If Not _marcDict.ContainsKey(Atag) Then _marcDict.Add(Atag, New List(Of String))
                    _marcDict(Atag).Add(subData & data)
                End If
            Next
            ' Each dgvSubTitle row becomes one 246 field, filled from its own template.
            For Each dgvRow As DataGridViewRow In dgvSubTitle.Rows
                Dim sub_ As String = ""
                data = CStr(dgvRow.Cells("ColStName").Value).Trim
                If data.Length > 0 Then sub_ = Chr(31) & "a" & data & " " 'เพิ่มรหัส subfield
                ind = CStr(dgvRow.Cells("ColStAll").Value) 'เพิ่ม indicator
                subData = ind.Substring(0, 2)
                ind = ind.Substring(2)
                data = System.Text.RegularExpressions.Regex.Replace(String.Format(ind, sub_), "\s{2,}", " ")
                If data.Trim <> "" Then
                    If Not _marcDict.ContainsKey("246") Then _marcDict.Add("246", New List(Of String))
                    _marcDict("246").Add(subData & data)
                End If
            Next
            ' Each dgvSubject row becomes one 6xx field with $a, $x, $y and $z. Rows added through
            ' tsbAdd_Click carry the template "  {0} {1} {2} {3}".
            For Each dgvRow As DataGridViewRow In dgvSubject.Rows
                Dim topic As String = ""
                Dim sub_ As String = ""
                Dim time As String = ""
                Dim geo As String = ""
                Dim Stag As String = ""
                data = CStr(dgvRow.Cells("ColSjName").Value).Trim
                If data.Length > 0 Then topic = Chr(31) & "a" & data & " "
                data = CStr(dgvRow.Cells("ColSjSub").Value).Trim
                If data.Length > 0 Then sub_ = Chr(31) & "x" & data & " "
                data = CStr(dgvRow.Cells("ColSjTime").Value).Trim
                If data.Length > 0 Then time = Chr(31) & "y" & data & " "
                data = CStr(dgvRow.Cells("ColSjGeo").Value).Trim
                If data.Length > 0 Then geo = Chr(31) & "z" & data & " "
                Stag = CStr(dgvRow.Cells("ColSjType").Value)
                For Each k As KeyValuePair(Of String, String) In _subjectType
                    If k.Value.Equals(Stag) Then
                        Stag = k.Key
                        Exit For
                    End If
                Next
                ind = CStr(dgvRow.Cells("ColSjAll").Value) 'เพิ่ม indicator
                subData = ind.Substring(0, 2)
                ind = ind.Substring(2)
                ' Empty parts format to "", and the regex folds the leftover runs of spaces.
                data = System.Text.RegularExpressions.Regex.Replace(String.Format(ind, topic, sub_, time, geo), "\s{2,}", " ")
                If data.Trim <> "" Then
                    If Not _marcDict.ContainsKey(Stag) Then _marcDict.Add(Stag, New List(Of String))
                    _marcDict(Stag).Add(subData & data)
                End If
            Next
            ' Each dgvNote row becomes one 5xx field, the tag being found from the type label.
            For Each dgvRow As DataGridViewRow In dgvNote.Rows
                Dim note As String = ""
                Dim type As String = ""
                data = CStr(dgvRow.Cells("ColNtName").Value).Trim
                If data.Length > 0 Then note = Chr(31) & "a" & data & " " 'เพิ่มรหัส subfield
                type = CStr(dgvRow.Cells("ColNtType").Value)
                For Each k As KeyValuePair(Of String, String) In _noteType
                    If k.Value.Equals(type) Then
                        type = k.Key
                        Exit For
                    End If
                Next
                ind = CStr(dgvRow.Cells("ColNtAll").Value) 'เพิ่ม indicator
                subData = ind.Substring(0, 2)
                ind = ind.Substring(2)
                data = System.Text.RegularExpressions.Regex.Replace(String.Format(ind, note), "\s{2,}", " ")
                If data.Trim <> "" Then
                    If Not _marcDict.ContainsKey(type) Then _marcDict.Add(type, New List(Of String))
                    _marcDict(type).Add(subData & data)
                End If
            Next

            ' 008 is rebuilt from fixed slices. Positions 0-6 are kept, 7-10 are the year (current
            ' year if blank), 11-34 are kept, 35-37 are the language, and 38 onward are kept.
            If _marcDict.ContainsKey("008") Then 'field 008
                Dim f008 As String = _marcDict("008")(0)
                Dim year As String = f008.Substring(7, 4) 'years 008/07-10
                If year.Trim = "" Then year = Now.Year.ToString("0000")
                Dim f008mid As String = f008.Substring(11, 24)
                ' With Text "tha - Thai" this yields "tha". Text shorter than three characters is
                ' padded with "#".
                Dim f008tail As String = (cmbLanguage.Text & "###").Substring(0, 3) 'language 008/35-37
                f008 = f008.Substring(0, 7) & year & f008mid & f008tail & f008.Substring(38)
                _marcDict("008")(0) = f008
            End If
            If _marcDict.ContainsKey("leader") Then
                Dim matLeader As String = _marcDict("leader")(0).Substring(6, 1)
                Dim bibLeader As String = _marcDict("leader")(0).Substring(7, 1)
                Dim leader = _marcDict("leader")(0)
                _marcDict("leader")(0) = leader.Substring(0, 6) & matLeader & bibLeader & leader.Substring(8)
            Else
                'add data จะไม่เกิด
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Enables a grid's delete button only when it has rows, and puts the row count in its tab
    ''' caption. Called after every add or remove.
    ''' </summary>
    Private Sub updatePart(ByVal dgv As DataGridView)
        Select Case dgv.Name
            Case dgvAuthor.Name
                tsbAtDel.Enabled = (dgvAuthor.Rows.Count > 0)
                tabAuthor.Text = String.Format(getMessage("ชื่อผู้แต่ง ({0})", dgvAuthor.Rows.Count))
            Case dgvSubTitle.Name
                tsbStDel.Enabled = (dgvSubTitle.Rows.Count > 0)
                tabSubtitle.Text = String.Format(getMessage("ชื่อเรื่องอื่น ({0})", dgvSubTitle.Rows.Count))
            Case dgvSubject.Name
                tsbSjDel.Enabled = (dgvSubject.Rows.Count > 0)
                tabSubject.Text = String.Format(getMessage("หัวเรื่อง ({0})", dgvSubject.Rows.Count))
            Case dgvNote.Name
                tsbNtDel.Enabled = (dgvNote.Rows.Count > 0)
                tabNote.Text = String.Format(getMessage("หมายเหตุ ({0})", dgvNote.Rows.Count))
        End Select
    End Sub

#Region "function"
    ''' <summary>
    ''' Parses an ISO 2709 record: a 24-character leader, a directory, then fields ended by Chr(30).
    ''' Any exception is swallowed and the entries collected so far are returned; for input shorter
    ''' than 24 characters that is an empty dictionary.
    ''' </summary>
    Private Function extractMarc(ByVal marc As String) As Dictionary(Of String, List(Of String))
        Dim mc As System.Text.RegularExpressions.MatchCollection = Nothing
        Dim data() As String = {}
        Dim fieldtag As String = ""
        Dim f As New Dictionary(Of String, List(Of String))
        Try
            ' The leader is stored under the key "leader" so it is serialized along with the
            ' fields.
            Dim tmpLeader As String = marc.Substring(0, 24)
            marc = marc.Remove(0, 24)
            ' The directory runs up to the first field terminator. The record terminator Chr(29)
            ' is removed from the rest.
            Dim direc As String = marc.Substring(0, marc.IndexOf(Chr(30)))
            marc = marc.Remove(0, marc.IndexOf(Chr(30)) + 1).Replace(Chr(29), "")
            ' Each directory entry is 12 characters: a 3-character tag, then length and start
            ' position, which are not used here.
            mc = System.Text.RegularExpressions.Regex.Matches(direc, ".{12}")
            data = marc.Trim(Chr(30)).Split(Chr(30))
            f.Add("leader", New List(Of String))
            f("leader").Add(tmpLeader)

            ' The i-th directory entry is paired with the i-th field by position only, so the
            ' fields must appear in directory order.
            For i As Integer = 0 To mc.Count - 1
                fieldtag = mc.Item(i).Value.Substring(0, 3)
                If Not f.ContainsKey(fieldtag) Then f.Add(fieldtag, New List(Of String))
                f(fieldtag).Add(data(i))
            Next
        Catch ex As Exception

        End Try
        Return f
    End Function

    ''' <summary>
    ''' Queries distinct values of one subfield for the given tags and returns them for a TextBox
    ''' autocomplete source. The txt argument is not read. For SubTitle, Note and Subject the tag
    ''' list stays a single empty string.
    ''' </summary>
    Private Function addAutoCompleteSource(ByVal txt As TextBox, ByVal attr As NonMarcAttr, ByVal subfield As String) As AutoCompleteStringCollection
        Dim astc As New AutoCompleteStringCollection
        Dim tag() As String = {""}
        Select Case attr
            Case NonMarcAttr.Title : tag = {"245"}
            Case NonMarcAttr.Author : tag = {"100", "110", "111", "130"}
            Case NonMarcAttr.SubTitle
            Case NonMarcAttr.Note
            Case NonMarcAttr.Subject
        End Select

        Dim p As New List(Of Database.SQLParam)

        ' REGEXP_SUBSTR takes Chr(31), the code and the printable characters after it. REPLACE
        ' then drops the delimiter and code, leaving the trimmed value.
        strSQL = "select distinct trim(replace(REGEXP_SUBSTR(to_char(subfield), Chr(31)||'" & subfield & "[[:print:]]+'), Chr(31)||'" & subfield & "', '')) data "
        strSQL &= "from lib_srljtaglist where tagid in ("
        ' Each tag is bound as :Tag0, :Tag1, ... so that the IN list has one parameter per tag.
        For i As Integer = 0 To tag.Length - 1
            strSQL &= ":Tag" & i
            If i < tag.Length - 1 Then strSQL &= ", "
            p.Add(New Database.SQLParam(":Tag" & i, tag(i), Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100))
        Next
        strSQL &= ")"

        Dim db As New Database.DbExecute
        Dim dt As New DataTable
        dt = db.GetRows(strSQL, p.ToArray)
        For Each r As DataRow In dt.Rows
            astc.Add(r("data").ToString)
        Next
        Return astc
    End Function
#End Region

#Region " event "
    ''' <summary>
    ''' The dialog closes with OK only if saving succeeded. After a failed validation it stays open
    ''' for correction.
    ''' </summary>
    Private Sub btnSuccess_Click(sender As Object, e As EventArgs) Handles btnSuccess.Click
        If saveNonMarc() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Header clicks give -1 indexes and are ignored. The edit column opens the same editor as a
    ''' double click, and the delete column removes one row after confirmation.
    ''' </summary>
    Private Sub dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Select Case DirectCast(sender, DataGridView).Name
            Case dgvAuthor.Name 'DataGridView A
                Select Case dgvAuthor.Columns(e.ColumnIndex).Name
                    Case dgvAuthor.Columns("ColAtEdit").Name '"Action "
                        dgv_CellDoubleClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                    Case dgvAuthor.Columns("ColAtDel").Name '"Action "
                        Dim msg = String.Format(getMessage("ท่านต้องการลบชื่อผู้แต่ง ""{0}"" ใช่หรือไม่", dgvAuthor.CurrentRow.Cells("ColAtName").Value.ToString))
                        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' Removal raises RowsRemoved, which refreshes the delete button and
                            ' tab caption through updatePart.
                            dgvAuthor.Rows.RemoveAt(e.RowIndex)
                        End If
                End Select
            Case dgvSubTitle.Name 'DataGridView St
                Select Case dgvSubTitle.Columns(e.ColumnIndex).Name
                    Case dgvSubTitle.Columns("ColStEdit").Name '"Action "
                        dgv_CellDoubleClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                    Case dgvSubTitle.Columns("ColStDel").Name '"Action "
                        Dim msg = String.Format(getMessage("ท่านต้องการลบชื่อเรื่องอื่นๆ ""{0}"" ใช่หรือไม่", dgvSubTitle.CurrentRow.Cells("ColStName").Value.ToString))
                        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            dgvSubTitle.Rows.RemoveAt(e.RowIndex)
                        End If
                End Select
            Case dgvSubject.Name 'DataGridView Sj
                Select Case dgvSubject.Columns(e.ColumnIndex).Name
                    Case dgvSubject.Columns("ColSjEdit").Name '"Action "
                        dgv_CellDoubleClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                    Case dgvSubject.Columns("ColSjDel").Name '"Action "
                        Dim msg = String.Format(getMessage("ท่านต้องการลบหัวเรื่อง ""{0}"" ใช่หรือไม่", dgvSubject.CurrentRow.Cells("ColSjName").Value.ToString))
                        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            dgvSubject.Rows.RemoveAt(e.RowIndex)
                        End If
                End Select
            Case dgvNote.Name 'DataGridView Nt
                Select Case dgvNote.Columns(e.ColumnIndex).Name
                    Case dgvNote.Columns("ColNtEdit").Name '"Action "
                        dgv_CellDoubleClick(sender, New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                    Case dgvNote.Columns("ColNtDel").Name '"Action "
                        Dim msg = String.Format(getMessage("ท่านต้องการลบหมายเหตุ ""{0}"" ใช่หรือไม่", dgvNote.CurrentRow.Cells("ColNtName").Value.ToString))
                        If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            dgvNote.Rows.RemoveAt(e.RowIndex)
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Opens an input dialog preloaded with the row's values and writes the results back on OK. The
    ''' hidden template cell is left alone, so indicators and other subfields survive.
    ''' </summary>
    Private Sub dgv_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex = -1 OrElse e.ColumnIndex = -1 Then Exit Sub
        Select Case DirectCast(sender, DataGridView).Name
            Case dgvAuthor.Name 'DataGridView A
                Dim frmInputText As New FrmIndexInputTextBox("ชื่อผู้แต่ง", "กรุณาระบุชื่อผู้แต่ง")
                frmInputText.addInput(dgvAuthor.Columns("ColAtName").HeaderText, CStr(dgvAuthor.Rows(e.RowIndex).Cells("ColAtName").Value), NonMarcAttr.Author, "a")
                ' The type combo is offered the label strings. getResult returns a label, which
                ' the checks below turn back into a tag.
                Dim cmbItem(_authorType.Values.Count - 1) As String
                _authorType.Values.CopyTo(cmbItem, 0)
                frmInputText.addInput(dgvAuthor.Columns("ColAtType").HeaderText, CStr(dgvAuthor.Rows(e.RowIndex).Cells("ColAtType").Value), cmbItem)
                If frmInputText.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim old As String = CStr(dgvAuthor.Rows(e.RowIndex).Cells("ColAtType").Value) '_authorType.Key
                    For Each k As KeyValuePair(Of String, String) In _authorType
                        If k.Value.Equals(old) Then
                            old = k.Key
                            Exit For
                        End If
                    Next
                    Dim new1 As String = frmInputText.getResult(1) '_authorType.Key
                    For Each k As KeyValuePair(Of String, String) In _authorType
                        If k.Value.Equals(new1) Then
                            new1 = k.Key
                            Exit For
                        End If
                    Next
                    ' Only when the type changes from a non-1xx tag to one starting with "1" are
                    ' the other rows scanned. The edit is refused if any row already maps to a 1xx
                    ' tag.
                    If Not old.StartsWith("1") AndAlso new1.StartsWith("1") Then
                        For Each r As DataGridViewRow In dgvAuthor.Rows
                            Dim tmp As String = CStr(r.Cells("ColAtType").Value) '_authorType.Key
                            For Each k As KeyValuePair(Of String, String) In _authorType
                                If k.Value.Equals(tmp) Then
                                    tmp = k.Key
                                    Exit For
                                End If
                            Next
                            If tmp.StartsWith("1") Then
                                MessageBox.Show(getMessage("ไม่อนุญาตให้เขตข้อมูล 1xx มีมากกว่าหนึ่งได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                                Exit Sub
                            End If
                        Next
                    End If
                    ' Results come back in the order the inputs were added: name first, then type
                    ' label.
                    dgvAuthor.Rows(e.RowIndex).Cells("ColAtName").Value = frmInputText.getResult(0)
                    dgvAuthor.Rows(e.RowIndex).Cells("ColAtType").Value = frmInputText.getResult(1)
                End If
            Case dgvSubTitle.Name 'DataGridView St
                Dim frmInputText As New FrmIndexInputTextBox("ชื่อเรื่องอื่นๆ", "กรุณาระบุชื่อเรื่องอื่นๆ")
                frmInputText.addInput(dgvSubTitle.Columns("ColStName").HeaderText, CStr(dgvSubTitle.Rows(e.RowIndex).Cells("ColStName").Value), NonMarcAttr.SubTitle, "a")
                If frmInputText.ShowDialog = Windows.Forms.DialogResult.OK Then
                    dgvSubTitle.Rows(e.RowIndex).Cells("ColStName").Value = frmInputText.getResult(0)
                End If
            Case dgvSubject.Name 'DataGridView Sj
                Dim frmInputText As New FrmIndexInputTextBox("หัวเรื่อง", "กรุณาระบุหัวเรื่อง")
                frmInputText.addInput(dgvSubject.Columns("ColSjName").HeaderText, CStr(dgvSubject.Rows(e.RowIndex).Cells("ColSjName").Value), NonMarcAttr.Subject, "a")
                frmInputText.addInput(dgvSubject.Columns("ColSjSub").HeaderText, CStr(dgvSubject.Rows(e.RowIndex).Cells("ColSjSub").Value), NonMarcAttr.Subject, "x")
                frmInputText.addInput(dgvSubject.Columns("ColSjTime").HeaderText, CStr(dgvSubject.Rows(e.RowIndex).Cells("ColSjTime").Value), NonMarcAttr.Subject, "y")
                frmInputText.addInput(dgvSubject.Columns("ColSjGeo").HeaderText, CStr(dgvSubject.Rows(e.RowIndex).Cells("ColSjGeo").Value), NonMarcAttr.Subject, "z")
                Dim cmbItem(_subjectType.Values.Count - 1) As String
                _subjectType.Values.CopyTo(cmbItem, 0)
                frmInputText.addInput(dgvSubject.Columns("ColSjType").HeaderText, CStr(dgvSubject.Rows(e.RowIndex).Cells("ColSjType").Value), cmbItem)
                If frmInputText.ShowDialog = Windows.Forms.DialogResult.OK Then
                    dgvSubject.Rows(e.RowIndex).Cells("ColSjName").Value = frmInputText.getResult(0)
                    dgvSubject.Rows(e.RowIndex).Cells("ColSjSub").Value = frmInputText.getResult(1)
                    dgvSubject.Rows(e.RowIndex).Cells("ColSjTime").Value = frmInputText.getResult(2)
                    dgvSubject.Rows(e.RowIndex).Cells("ColSjGeo").Value = frmInputText.getResult(3)
                    dgvSubject.Rows(e.RowIndex).Cells("ColSjType").Value = frmInputText.getResult(4)
                End If
            Case dgvNote.Name 'DataGridView Nt
                Dim frmInputText As New FrmIndexInputTextBox("หมายเหตุ", "กรุณาระบุหมายเหตุ")
                frmInputText.addInput(dgvNote.Columns("ColNtName").HeaderText, CStr(dgvNote.Rows(e.RowIndex).Cells("ColNtName").Value), NonMarcAttr.Note, "a")
                Dim cmbItem(_noteType.Values.Count - 1) As String
                _noteType.Values.CopyTo(cmbItem, 0)
                frmInputText.addInput(dgvNote.Columns("ColNtType").HeaderText, CStr(dgvNote.Rows(e.RowIndex).Cells("ColNtType").Value), cmbItem)
                If frmInputText.ShowDialog = Windows.Forms.DialogResult.OK Then
                    dgvNote.Rows(e.RowIndex).Cells("ColNtName").Value = frmInputText.getResult(0)
                    dgvNote.Rows(e.RowIndex).Cells("ColNtType").Value = frmInputText.getResult(1)
                End If
        End Select
    End Sub

    Private Sub dgv_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs)
        updatePart(DirectCast(sender, DataGridView))
    End Sub

    Private Sub dgv_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs)
        updatePart(DirectCast(sender, DataGridView))
    End Sub

    ''' <summary>
    ''' Collects values in an input dialog and adds a row with blank indicators. Nothing is added if
    ''' the dialog is cancelled or every returned value is empty.
    ''' </summary>
    Private Sub tsbAdd_Click(sender As Object, e As EventArgs)
        Select Case DirectCast(sender, ToolStripButton).Name
            Case tsbAtAdd.Name 'DataGridView A
                Dim frmInputText As New FrmIndexInputTextBox("ชื่อผู้แต่ง", "กรุณาระบุชื่อผู้แต่ง")
                frmInputText.addInput(dgvAuthor.Columns("ColAtName").HeaderText, "", NonMarcAttr.Author, "a")
                Dim cmbItem(_authorType.Values.Count - 1) As String
                _authorType.Values.CopyTo(cmbItem, 0)
                frmInputText.addInput(dgvAuthor.Columns("ColAtType").HeaderText, "", cmbItem)
                ' The joined results are non-empty if at least one input holds text.
                If frmInputText.ShowDialog = Windows.Forms.DialogResult.OK AndAlso String.Join("", frmInputText.getResult).Length > 0 Then
                    Dim new1 = frmInputText.getResult(1) '_authorType.Key
                    For Each k As KeyValuePair(Of String, String) In _authorType
                        If k.Value.Equals(new1) Then
                            new1 = k.Key
                            Exit For
                        End If
                    Next
                    If new1.StartsWith("1") Then
                        For Each r As DataGridViewRow In dgvAuthor.Rows
                            Dim tmp As String = CStr(r.Cells("ColAtType").Value) '_authorType.Key
                            For Each k As KeyValuePair(Of String, String) In _authorType
                                If k.Value.Equals(tmp) Then
                                    tmp = k.Key
                                    Exit For
                                End If
                            Next
                            If tmp.StartsWith("1") Then
                                MessageBox.Show(getMessage("ไม่อนุญาตให้เขตข้อมูล 1xx มีมากกว่าหนึ่งได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                                Exit Sub
                            End If
                        Next
                    End If
                    ' New rows get "  {0}": two blank indicators and just the $a slot.
                    dgvAuthor.Rows.Add(False, frmInputText.getResult(0), frmInputText.getResult(1), My.Resources.Resources.Edit16x16, My.Resources.Resources.Delete16x16, "  {0}")
                End If
            Case tsbStAdd.Name 'DataGridView St
                Dim frmInputText As New FrmIndexInputTextBox("ชื่อเรื่องอื่นๆ", "กรุณาระบุชื่อเรื่องอื่นๆ")
                frmInputText.addInput(dgvSubTitle.Columns("ColStName").HeaderText, "", NonMarcAttr.SubTitle, "a")
                If frmInputText.ShowDialog = Windows.Forms.DialogResult.OK AndAlso String.Join("", frmInputText.getResult).Length > 0 Then
                    dgvSubTitle.Rows.Add(False, frmInputText.getResult(0), My.Resources.Resources.Edit16x16, My.Resources.Resources.Delete16x16, "  {0}")
                End If
            Case tsbSjAdd.Name 'DataGridView Sj
                Dim frmInputText As New FrmIndexInputTextBox("หัวเรื่อง", "กรุณาระบุหัวเรื่อง")
                frmInputText.addInput(dgvSubject.Columns("ColSjName").HeaderText, "", NonMarcAttr.Subject, "a")
                frmInputText.addInput(dgvSubject.Columns("ColSjSub").HeaderText, "", NonMarcAttr.Subject, "x")
                frmInputText.addInput(dgvSubject.Columns("ColSjTime").HeaderText, "", NonMarcAttr.Subject, "y")
                frmInputText.addInput(dgvSubject.Columns("ColSjGeo").HeaderText, "", NonMarcAttr.Subject, "z")
                Dim cmbItem(_subjectType.Values.Count - 1) As String
                _subjectType.Values.CopyTo(cmbItem, 0)
                frmInputText.addInput(dgvSubject.Columns("ColSjType").HeaderText, "", cmbItem)
                If frmInputText.ShowDialog = Windows.Forms.DialogResult.OK AndAlso String.Join("", frmInputText.getResult).Length > 0 Then
                    dgvSubject.Rows.Add(False, frmInputText.getResult(0), frmInputText.getResult(1), frmInputText.getResult(2), frmInputText.getResult(3), frmInputText.getResult(4), My.Resources.Resources.Edit16x16, My.Resources.Resources.Delete16x16, "  {0} {1} {2} {3}")
                End If
            Case tsbNtAdd.Name 'DataGridView Nt
                Dim frmInputText As New FrmIndexInputTextBox("หมายเหตุ", "กรุณาระบุหมายเหตุ")
                frmInputText.addInput(dgvNote.Columns("ColNtName").HeaderText, "", NonMarcAttr.Note, "a")
                Dim cmbItem(_noteType.Values.Count - 1) As String
                _noteType.Values.CopyTo(cmbItem, 0)
                frmInputText.addInput(dgvNote.Columns("ColNtType").HeaderText, "", cmbItem)
                If frmInputText.ShowDialog = Windows.Forms.DialogResult.OK AndAlso String.Join("", frmInputText.getResult).Length > 0 Then
                    dgvNote.Rows.Add(False, frmInputText.getResult(0), frmInputText.getResult(1), My.Resources.Resources.Edit16x16, My.Resources.Resources.Delete16x16, "  {0}")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Deletes every ticked row of the grid whose delete button was clicked, after a confirmation
    ''' showing the count. It warns and stops if none is ticked.
    ''' </summary>
    Private Sub tsbDel_Click(sender As Object, e As EventArgs)
        Dim delIndex As New List(Of Integer)
        Select Case DirectCast(sender, ToolStripButton).Name
            Case tsbStDel.Name 'DataGridView St
                ' EndEdit commits a checkbox still being edited, so its ticked state is read
                ' correctly.
                dgvSubTitle.EndEdit()
                For Each r As DataGridViewRow In dgvSubTitle.Rows
                    If CBool(r.Cells("ColStChk").Value) Then delIndex.Add(r.Index)
                Next


                If delIndex.Count = 0 Then MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)) : Exit Sub
                Dim msg = String.Format(getMessage("ท่านต้องการลบชื่อเรื่องรองจำนวน {0} รายการ ใช่หรือไม่", delIndex.Count))
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' Removing from the highest index down keeps the lower indexes valid. With
                    ' rows 1 and 3 ticked, row 3 goes first, then row 1.
                    For i As Integer = delIndex.Count - 1 To 0 Step -1
                        dgvSubTitle.Rows.RemoveAt(delIndex.Item(i))
                    Next
                End If
            Case tsbSjDel.Name 'DataGridView Sj
                dgvSubject.EndEdit()
                For Each r As DataGridViewRow In dgvSubject.Rows
                    If CBool(r.Cells("ColSjChk").Value) Then delIndex.Add(r.Index)
                Next
                If delIndex.Count = 0 Then MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)) : Exit Sub
                Dim msg = String.Format(getMessage("ท่านต้องการลบหัวเรื่องจำนวน {0} รายการ ใช่หรือไม่", delIndex.Count))
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For i As Integer = delIndex.Count - 1 To 0 Step -1
                        dgvSubject.Rows.RemoveAt(delIndex.Item(i))
                    Next
                End If
            Case tsbNtDel.Name 'DataGridView Nt
                dgvNote.EndEdit()
                For Each r As DataGridViewRow In dgvNote.Rows
                    If CBool(r.Cells("ColNtChk").Value) Then delIndex.Add(r.Index)
                Next
                If delIndex.Count = 0 Then MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)) : Exit Sub
                Dim msg = String.Format(getMessage("ท่านต้องการลบหมายเหตุจำนวน {0} รายการ ใช่หรือไม่", delIndex.Count))
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For i As Integer = delIndex.Count - 1 To 0 Step -1
                        dgvNote.Rows.RemoveAt(delIndex.Item(i))
                    Next
                End If
            Case tsbAtDel.Name 'DataGridView A
                dgvAuthor.EndEdit()
                For Each r As DataGridViewRow In dgvAuthor.Rows
                    If CBool(r.Cells("ColAtChk").Value) Then delIndex.Add(r.Index)
                Next
                If delIndex.Count = 0 Then MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)) : Exit Sub
                Dim msg = String.Format(getMessage("ท่านต้องการลบชื่อผู้แต่งจำนวน {0} รายการ ใช่หรือไม่", delIndex.Count))
                If MessageBox.Show(msg, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For i As Integer = delIndex.Count - 1 To 0 Step -1
                        dgvAuthor.Rows.RemoveAt(delIndex.Item(i))
                    Next
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Sets every row's checkbox in the matching grid to the header checkbox state.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs)
        Select Case DirectCast(sender, CheckBox).Name
            Case chkStAll.Name 'DataGridView St
                For Each r As DataGridViewRow In dgvSubTitle.Rows
                    r.Cells("ColStChk").Value = chkStAll.Checked
                Next
            Case chkSjAll.Name 'DataGridView Sj
                For Each r As DataGridViewRow In dgvSubject.Rows
                    r.Cells("ColSjChk").Value = chkSjAll.Checked
                Next
            Case chkNtAll.Name 'DataGridView Nt
                For Each r As DataGridViewRow In dgvNote.Rows
                    r.Cells("ColNtChk").Value = chkNtAll.Checked
                Next
            Case chkAtAll.Name 'DataGridView A
                For Each r As DataGridViewRow In dgvAuthor.Rows
                    r.Cells("ColAtChk").Value = chkAtAll.Checked
                Next
        End Select
    End Sub

    ''' <summary>
    ''' The name swap applies only to the first type, as saveNonMarc checks index 0, so chkSwap is
    ''' shown only then.
    ''' </summary>
    Private Sub cmbAuthorType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAuthorType.SelectedIndexChanged
        chkSwap.Visible = (cmbAuthorType.SelectedIndex = 0)
    End Sub

    Private Sub cmbLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLanguage.SelectedIndexChanged
        ' An item shaped like "-...-" acts as a separator. Selecting it moves to the next item,
        ' which raises this handler again for that item.
        If cmbLanguage.Text Like "-*-" Then cmbLanguage.SelectedIndex += 1
        ' This item is replaced by every language in dtLanguage whose code is not already listed,
        ' and the list is dropped down so the user can pick one.
        If cmbLanguage.Text = "ภาษาอื่น" Then
            cmbLanguage.Items.Remove("ภาษาอื่น")
            Dim existsLng As New List(Of String) 'เพิ่มรหัสภาษาเท่าที่มี
            For Each lng As String In cmbLanguage.Items
                existsLng.Add(lng.Split(" "c)(0))
            Next
            For Each r As DataRow In dtLanguage.Rows
                If Not existsLng.Contains(r("langcode").ToString) Then cmbLanguage.Items.Add(r("langcode").ToString & " - " & r("langname").ToString)
            Next
            cmbLanguage.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Runs the three queries off the UI thread. The progress number tells ProgressChanged which
    ''' box each list is for.
    ''' </summary>
    Private Sub bgwAutoComplete_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwAutoComplete.DoWork
        Dim astc As AutoCompleteStringCollection
        astc = addAutoCompleteSource(txtTitle, NonMarcAttr.Title, "a")
        bgwAutoComplete.ReportProgress(1, astc)
        astc = addAutoCompleteSource(txtAuthor, NonMarcAttr.Author, "a")
        bgwAutoComplete.ReportProgress(2, astc)
        ' The subtitle box draws on $b of 245, so it passes Title with code "b".
        astc = addAutoCompleteSource(txtSubTitle, NonMarcAttr.Title, "b")
        bgwAutoComplete.ReportProgress(3, astc)
    End Sub

    ''' <summary>
    ''' Runs on the thread that created the worker, so the text boxes can be assigned here.
    ''' </summary>
    Private Sub bgwAutoComplete_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwAutoComplete.ProgressChanged
        ' The form may already be closed when a result arrives, so a disposed form is left
        ' untouched.
        If Me.IsDisposed OrElse e.UserState Is Nothing Then Exit Sub
        Dim astc As AutoCompleteStringCollection = DirectCast(e.UserState, AutoCompleteStringCollection)
        Select Case e.ProgressPercentage
            Case 1
                SyncLock txtTitle.AutoCompleteCustomSource.SyncRoot
                    txtTitle.AutoCompleteCustomSource = astc
                End SyncLock
                ptbTitle.Visible = False
            Case 2
                SyncLock txtAuthor.AutoCompleteCustomSource.SyncRoot
                    txtAuthor.AutoCompleteCustomSource = astc
                End SyncLock
                ptbAuthor.Visible = False
            Case 3
                SyncLock txtSubTitle.AutoCompleteCustomSource.SyncRoot
                    txtSubTitle.AutoCompleteCustomSource = astc
                End SyncLock
                ptbSubTitle.Visible = False
        End Select
    End Sub

    Private Sub dgvAuthor_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAuthor.CellContentClick

    End Sub
#End Region

End Class
