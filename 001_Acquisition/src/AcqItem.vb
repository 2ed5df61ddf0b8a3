' Turns one acquisition item into catalogue rows, and removes them again, using an OracleCommand
' the caller supplies. addItem reads the acquisition row and either reuses a matching catalogued
' record or builds a new one: a leader, MARC-style directory fields, an ISBN row, bibinfo and a
' history entry. It then adds a physical item unless the material type is "2", and refreshes Solr.
' delItem deletes the item and, once no items remain under the record, deletes the record's rows,
' logs history and unlinks the acquisition record. Add_Index and Remove_Index update both search
' indexes and discard any error.
Imports Oracle.ManagedDataAccess.Client

Public Class AcqMgnItem
    ''' <summary>
    ''' Each method reassigns this SQL buffer before use, so nothing in it carries meaning from one
    ''' call to the next.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Read once from LibConfig when the instance is created.
    ''' </summary>
    Dim subfield As String = BelsaVik.Library.LibConfig.SubfieldCode

    ''' <summary>
    ''' Returns False only when acqitemid has no acquisition row, otherwise True; database
    ''' exceptions pass straight to the caller. bibid is both input and output: a non-empty value
    ''' skips the lookup and creation and only adds the item, while an empty one is filled with the
    ''' matched or newly generated id. itemid comes back empty when no item row is written.
    ''' _005Date, _008Date and _langcode feed fields 005 and 008, and _thDate and _thTime feed the
    ''' history row and the item entry date.
    ''' </summary>
    Public Function addItem(ByVal acqitemid As String, ByRef bibid As String, ByRef itemid As String, ByRef errors As String, ByRef Comm As OracleCommand, ByRef isNewBib As Boolean, ByVal _005Date As String, ByVal _008Date As String, ByVal _thDate As String, ByVal _thTime As String, ByVal _langcode As String, ByVal _note As String) As Boolean
        addItem = True
        ' True when the caller passed an empty bibid; set back to False when the lookup below
        ' finds an existing record.
        isNewBib = (bibid = "")
        errors = ""
        itemid = ""

        'Get Item
        strSQL = "select c.title, c.author, c.isbn, c.year, c.edition, a.price, c.mattypeid,a.locationid "
        ' Bibliographic fields come from lib_acqbib, and price, unit and location come from
        ' lib_acqitem. The left join keeps records with no vendor. decode returns the vendor's
        ' Thai name only when publisherflag is '1', so vdnameth is NULL otherwise and ToString
        ' later turns the DBNull into an empty string.
        strSQL &= ", a.unit, c.newbibflag, decode(b.publisherflag, '1', b.vdnameth, '') vdnameth "
        strSQL &= "from lib_acqitem a, lib_acqbib c left join lib_acqvendor b on c.publisherid=b.vdid "
        strSQL &= "where a.acqbibid=c.acqbibid and a.acqitemid=:PACQITEMID"

        Dim dt As New DataTable
        ' The adapter gets its own select command on the caller's connection, so its parameter
        ' never mixes with Comm.Parameters.
        Dim da As New OracleDataAdapter(strSQL, Comm.Connection)
        da.SelectCommand.Parameters.Add(New OracleParameter("PACQITEMID", OracleDbType.Varchar2, acqitemid, ParameterDirection.Input))
        da.Fill(dt)

        ' errors was cleared above, so this always sets the message; when several rows match, only
        ' the first is used.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            If errors = "" Then errors = "ไม่มีข้อมูล"
            Return False
        End If
        Dim row As DataRow = dt.Rows(0)
        Dim res As OracleDataReader

        ' Looks for an already catalogued record with the same title, author, ISBN, year and
        ' edition, limited to records whose bibinfo status is not '0'.
        If bibid = "" Then
            'Find BibID
            strSQL = "select a.bibid from lib_acqbib a, lib_bibinfo b where nvl(a.bibid, ' ')<>nvl('', ' ') and nvl(a.title, ' ')=nvl(:PTITLE, ' ') "
            ' NVL maps NULL to a single space on both sides, so a column missing on the
            ' acquisition record matches one missing on the candidate. The query has no ORDER BY,
            ' so when several match, whichever row the reader returns first wins.
            strSQL &= "and nvl(a.author, ' ')=nvl(:PAUTHOR, ' ') and nvl(a.isbn, ' ')=nvl(:PISBN, ' ') "
            strSQL &= "and nvl(a.year, ' ')=nvl(:PYEAR, ' ') and nvl(a.edition, ' ')=nvl(:PEDITION, ' ') "
            strSQL &= " and a.bibid = b.bibid and b.bibstatusid <> '0'"
            ' Unless the caller's command has BindByName set, ODP.NET binds by position, so these
            ' Add calls must stay in the order the placeholders appear. Clear first drops
            ' leftovers from earlier statements on the shared command.
            Comm.Parameters.Clear()
            Comm.Parameters.Add(New OracleParameter("PTITLE", OracleDbType.Varchar2, row("title").ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PAUTHOR", OracleDbType.Varchar2, row("author").ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PISBN", OracleDbType.Varchar2, row("isbn").ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PYEAR", OracleDbType.Varchar2, row("year").ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PEDITION", OracleDbType.Varchar2, row("edition").ToString, ParameterDirection.Input))
            Comm.CommandText = strSQL
            res = Comm.ExecuteReader
            If res.HasRows Then
                res.Read()
                bibid = res("bibid").ToString
                isNewBib = (bibid = "")
            End If
            res.Close()
            Comm.Parameters.Clear()
        End If

        ' Still empty means nothing matched or the caller passed none, so a full new record is
        ' built.
        If bibid = "" Then
            'Create new Bib
            strSQL = "select nvl(max(bibid), 'b00000000') as bibid from lib_bibleader"
            ' New ids are the current maximum plus one. 'b00000123' loses its 'b', parses as 123
            ' and becomes 'b00000124'; an empty table yields 'b00000000' and so 'b00000001'. The
            ' conversion needs every stored id to be 'b' followed by digits within Integer range.
            Comm.CommandText = strSQL
            res = Comm.ExecuteReader
            res.Read()
            bibid = "b" & Format(CType(res("bibid").ToString.Replace("b", ""), Integer) + 1, "00000000")
            res.Close()

            'Create Leader
            Dim leader As String = "#####nam##22#####ua#4500"

            ' Only the two characters after the leading 'n' change with the material type. Any
            ' mattypeid not listed, such as "6", keeps the default set above.
            Select Case row("mattypeid").ToString
                Case "1" 'หนังสือ
                    leader = "#####nam##22#####ua#4500"
                Case "2" 'วารสาร
                    leader = "#####nas##22#####ua#4500"
                Case "3" 'แผนที่
                    leader = "#####nca##22#####ua#4500"
                Case "4" 'เอกสาร
                    leader = "#####nea##22#####ua#4500"
                Case "5" 'ภาพนิ่ง
                    leader = "#####nga##22#####ua#4500"
                Case "7" 'วิดีทัศน์
                    leader = "#####nma##22#####ua#4500"
                Case "8" 'เสียง
                    leader = "#####npa##22#####ua#4500"
            End Select
            ' Both values are concatenated into the text: bibid is built from digits above and
            ' leader is one of the fixed strings.
            strSQL = "insert into lib_bibleader(bibid, leader) values('" & bibid & "', '" & leader & "')"
            Comm.CommandText = strSQL
            Comm.ExecuteNonQuery()

            'Create DirDF
            Dim sln As Integer = 1
            'TAGID 001
            strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
            ' sln numbers the directory rows in insert order. 001, 003, 005 and 008 always take 1
            ' to 4, and each optional field that is written takes the next number, so with no ISBN
            ' but an author, field 100 gets 5. Control fields are inserted with '' indicators, the
            ' data fields below with ' '.
            strSQL &= "values('" & bibid & "', '" & sln & "', '001', '', '', :DATA)"
            Comm.Parameters.Clear()
            ' Field 001 stores the record's own new id.
            Comm.Parameters.Add(New OracleParameter("DATA", OracleDbType.Varchar2, bibid, ParameterDirection.Input))
            Comm.CommandText = strSQL
            Comm.ExecuteNonQuery()
            sln += 1

            'TAGID 003
            Comm.Parameters.Clear()
            strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
            strSQL &= "values('" & bibid & "', '" & sln & "', '003', '', '', :DATA)"
            ' Field 003 takes the organisation code from LibConfig.
            Comm.Parameters.Add(New OracleParameter("DATA", OracleDbType.Varchar2, BelsaVik.Library.LibConfig.OrgCode, ParameterDirection.Input))
            Comm.CommandText = strSQL
            Comm.ExecuteNonQuery()
            sln += 1

            'TAGID 005
            Comm.Parameters.Clear()
            strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
            strSQL &= "values('" & bibid & "', '" & sln & "', '005', '', '', :DATA)"
            Comm.Parameters.Add(New OracleParameter("DATA", OracleDbType.Varchar2, _005Date, ParameterDirection.Input))
            Comm.CommandText = strSQL
            Comm.ExecuteNonQuery()
            sln += 1

            'TAGID 008
            Comm.Parameters.Clear()
            strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
            strSQL &= "values('" & bibid & "', '" & sln & "', '008', '', '', :DATA)"
            ' The value is _008Date, a fixed middle part, _langcode and "##", concatenated in that
            ' order.
            Comm.Parameters.Add(New OracleParameter("DATA", OracleDbType.Varchar2, _008Date & "b        th     ##    #000 0#" & _langcode & "##", ParameterDirection.Input))
            Comm.CommandText = strSQL
            Comm.ExecuteNonQuery()
            sln += 1

            ' ChrW(31) below is the MARC subfield delimiter, so each value is stored as delimiter,
            ' code letter, then text.
            Comm.Parameters.Clear()
            'TAGID 020
            If row("isbn").ToString <> "" Then
                ' When mattypeid is "2" the number goes under tag 022, otherwise under 020, in
                ' both the directory and lib_bibisbn.
                strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
                strSQL &= "values('" & bibid & "', '" & sln & "', '" & IIf(row("mattypeid").ToString = "2", "022", "020").ToString & "', ' ', ' ', :DATA)"
                Comm.Parameters.Add(New OracleParameter("DATA", OracleDbType.Varchar2, ChrW(31) & "a" & row("isbn").ToString, ParameterDirection.Input))
                Comm.CommandText = strSQL
                Comm.ExecuteNonQuery()
                sln += 1
                Comm.Parameters.Clear()

                ' lib_bibisbn keeps the bare number without delimiter or code letter; delItem
                ' later clears it by bibid.
                strSQL = "insert into lib_bibisbn(bibid, tagid, isbnissn) "
                strSQL &= "values('" & bibid & "', '" & IIf(row("mattypeid").ToString = "2", "022", "020").ToString & "', :PISBN)"
                Comm.Parameters.Add(New OracleParameter("PISBN", OracleDbType.Varchar2, row("isbn").ToString, ParameterDirection.Input))
                Comm.CommandText = strSQL
                Comm.ExecuteNonQuery()
                Comm.Parameters.Clear()
            End If
            'TAGID 100
            If row("author").ToString <> "" Then
                ' Fields 100, 245 and 250 are written only when their source column is non-empty,
                ' so an absent one uses no line number.
                strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
                strSQL &= "values('" & bibid & "', '" & sln & "', '100', ' ', ' ', :DATA)"
                Comm.Parameters.Add(New OracleParameter("DATA", OracleDbType.Varchar2, ChrW(31) & "a" & row("author").ToString, ParameterDirection.Input))
                Comm.CommandText = strSQL
                Comm.ExecuteNonQuery()
                sln += 1
                Comm.Parameters.Clear()
            End If
            'TAGID 245
            If row("title").ToString <> "" Then
                strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
                strSQL &= "values('" & bibid & "', '" & sln & "', '245', ' ', ' ', :DATA)"
                Comm.Parameters.Add(New OracleParameter("DATA", OracleDbType.Varchar2, ChrW(31) & "a" & row("title").ToString, ParameterDirection.Input))
                Comm.CommandText = strSQL
                Comm.ExecuteNonQuery()
                sln += 1
                Comm.Parameters.Clear()
            End If

            'TAGID 250
            If row("edition").ToString <> "" Then
                strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
                strSQL &= "values('" & bibid & "', '" & sln & "', '250', ' ', ' ', :DATA)"
                Comm.Parameters.Add(New OracleParameter("DATA", OracleDbType.Varchar2, ChrW(31) & "a" & row("edition").ToString, ParameterDirection.Input))
                Comm.CommandText = strSQL
                Comm.ExecuteNonQuery()
                sln += 1
                Comm.Parameters.Clear()
            End If
            'TAGID 260
            Dim _260 As String = ""
            ' Field 260 joins $a publisher and $c year, each followed by a space. Publisher "X"
            ' and year "2560" give delimiter+"aX "+delimiter+"c2560 ", and Trim drops the final
            ' space before storing. When neither part is present the field is skipped.
            If row("vdnameth").ToString <> "" Then _260 &= ChrW(31) & "a" & row("vdnameth").ToString & " "
            If row("year").ToString <> "" Then _260 &= ChrW(31) & "c" & row("year").ToString & " "
            If _260.Trim <> "" Then
                strSQL = "insert into lib_bibdirdf(bibid, linenumber, tagid, indicator1, indicator2, subfield) "
                strSQL &= "values('" & bibid & "', '" & sln & "', '260', ' ', ' ', :DATA)"
                Comm.Parameters.Add(New OracleParameter("DATA", OracleDbType.Varchar2, _260.Trim, ParameterDirection.Input))
                Comm.CommandText = strSQL
                Comm.ExecuteNonQuery()
                sln += 1
                Comm.Parameters.Clear()
            End If
            '--ไม่กำหนดค่าใน field 974 ตอนเพิ่มรายการ
            strSQL = "insert into lib_bibinfo(bibid, title, author, publisher, pubbeyear, mattypeid, bibstatusid, edition) "
            ' bibinfo gets bibstatusid '3', which is not '0', so a later call with the same five
            ' fields will match this record in the lookup above instead of creating another.
            strSQL &= "values('" & bibid & "', :PTITLE, :PAUTHOR "
            strSQL &= ", :PPUBLISHER, :PYEAR, :PMATTYPEID "
            strSQL &= ", '3', :PEDITION)"
            Comm.Parameters.Add(New OracleParameter("PTITLE", OracleDbType.Varchar2, row("title").ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PAUTHOR", OracleDbType.Varchar2, row("author").ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PPUBLISHER", OracleDbType.Varchar2, row("vdnameth").ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PYEAR", OracleDbType.Varchar2, row("year").ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PMATTYPEID", OracleDbType.Varchar2, row("mattypeid").ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PEDITION", OracleDbType.Varchar2, row("edition").ToString, ParameterDirection.Input))
            Comm.CommandText = strSQL
            Comm.ExecuteNonQuery()
            Comm.Parameters.Clear()

            'Create History
            strSQL = "insert into lib_bibhistory(pkey, bibid, dateact, timeact, officerid, catactid, locationid) "
            ' The history key is the table's current maximum plus one, computed inside the insert
            ' and starting at 1 on an empty table. catactid '1' is written here; delItem writes
            ' '3'.
            strSQL &= "select nvl(max(pkey),0)+1, :PBIBID, :PDATEACT, :PTIMEACT "
            strSQL &= ", :POFFICERID, '1', :PLOCATIONID from lib_bibhistory"
            Comm.Parameters.Clear()
            Comm.Parameters.Add(New OracleParameter("PBIBID", OracleDbType.Varchar2, bibid, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PDATEACT", OracleDbType.Varchar2, _thDate, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PTIMEACT", OracleDbType.Varchar2, _thTime, ParameterDirection.Input))
            ' Officer and location come from static BelsaVik settings, unlike the item row below,
            ' which takes its location from the acquisition item.
            Comm.Parameters.Add(New OracleParameter("POFFICERID", OracleDbType.Varchar2, BelsaVik.Member.Users.UserID.ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PLOCATIONID", OracleDbType.Varchar2, BelsaVik.Library.LibConfig.LocationID.ToString, ParameterDirection.Input))
            Comm.CommandText = strSQL
            Comm.ExecuteNonQuery()
            Comm.Parameters.Clear()
        End If

        ' Items are created for every material type except "2"; for "2" itemid stays empty and
        ' only the record exists.
        If row("mattypeid").ToString <> "2" Then
            'Create Item
            Dim callno As String = ""
            ' The call number is copied from the item with the highest itemid under this record,
            ' so a further copy of an existing title inherits it. A new record has no items yet,
            ' so its first item gets an empty call number.
            strSQL = "select callno from lib_item where itemid=(select max(itemid) from lib_item where bibid=:PBIBID)"
            Comm.Parameters.Clear()
            Comm.Parameters.Add(New OracleParameter("PBIBID", OracleDbType.Varchar2, bibid, ParameterDirection.Input))
            Comm.CommandText = strSQL
            res = Comm.ExecuteReader
            If res.HasRows Then
                res.Read()
                callno = res("callno").ToString
            End If
            res.Close()
            Comm.Parameters.Clear()

            ' Same max-plus-one scheme as bibid: 'i00000041' becomes 'i00000042', and an empty
            ' table gives 'i00000001'.
            strSQL = "select nvl(max(itemid), 'i00000000') as itemid from lib_item"
            Comm.CommandText = strSQL
            res = Comm.ExecuteReader
            res.Read()
            itemid = "i" & Format(CType(res("itemid").ToString.Replace("i", ""), Integer) + 1, "00000000")
            res.Close()

            ' itemstatusid is fixed at 200, and itemclassid and collectionid are written as ''.
            ' Price and unit are bound as strings taken from the acquisition item.
            strSQL = "insert into lib_item(itemid, callno, unit, price, entrydate, bibid, itemstatusid,locationid,itemclassid,collectionid, STAFFNOTE) "
            strSQL &= "values('" & itemid & "', :PCALLNO, :PUNIT "
            strSQL &= ", :PPRICE, :PENTRYDATE, :PBIBID, 200, :PLOCATIONID,'','', :PNOTE)"
            Comm.Parameters.Add(New OracleParameter("PCALLNO", OracleDbType.Varchar2, callno, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PUNIT", OracleDbType.Varchar2, row("unit").ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PPRICE", OracleDbType.Varchar2, row("price").ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PENTRYDATE", OracleDbType.Varchar2, _thDate, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PBIBID", OracleDbType.Varchar2, bibid, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PLOCATIONID", OracleDbType.Varchar2, row("locationid").ToString, ParameterDirection.Input))
            Comm.Parameters.Add(New OracleParameter("PNOTE", OracleDbType.Varchar2, _note, ParameterDirection.Input))
            Comm.CommandText = strSQL
            Comm.ExecuteNonQuery()
            Comm.Parameters.Clear()
        End If
        ' Runs for every outcome, existing or new record, serial or not. Only Solr is updated
        ' here, not BelsaVik.Index as in Add_Index, and exceptions from it are not caught.
        Dim solr As BelsaVik.SolrIndex = New BelsaVik.SolrIndex()
        If (solr.UseSolr) Then solr.CreateIndex(bibid, False)

        row = Nothing
    End Function

    ''' <summary>
    ''' Returns False with errors set when acqitemid has no row, otherwise True; exceptions
    ''' propagate. bibid returns the acquisition record's bibid. count returns the number of items
    ''' left under it, so the caller can test for 0 to learn that the record itself was deleted.
    ''' sDate and sTime go into the history row.
    ''' </summary>
    Public Function delItem(ByVal acqitemid As String, ByRef errors As String, ByRef comm As OracleCommand, ByVal sDate As String, ByVal sTime As String, ByRef count As Integer, ByRef bibid As String) As Boolean
        delItem = True
        errors = ""

        strSQL = "select a.itemid, b.bibid from lib_acqitem a, lib_acqbib b where a.acqbibid=b.acqbibid and a.acqitemid=:PACQITEMID"
        Dim dt As New DataTable
        Dim da As New OracleDataAdapter(strSQL, comm.Connection)
        da.SelectCommand.Parameters.Add(New OracleParameter("PACQITEMID", OracleDbType.Varchar2, acqitemid, ParameterDirection.Input))
        da.Fill(dt)

        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            If errors = "" Then errors = "ไม่มีข้อมูล"
            Return False
        End If
        Dim row As DataRow = dt.Rows(0)
        bibid = row("bibid").ToString
        ' count holds -1 until the count query replaces it, so a caller reading it after an
        ' exception from the item delete sees -1.
        count = -1

        '#### Delete Item ####
        strSQL = "delete from lib_item where itemid=:PITEMID"
        ' Only the item linked to this acquisition row is removed; other copies under the same
        ' record stay.
        comm.Parameters.Clear()
        comm.Parameters.Add(New OracleParameter("PITEMID", OracleDbType.Varchar2, row("itemid").ToString, ParameterDirection.Input))
        comm.CommandText = strSQL
        comm.ExecuteNonQuery()
        comm.Parameters.Clear()

        '#### Delete Bib ####
        strSQL = "select count(a.itemid) from lib_item a where a.bibid=:PBIBID"
        ' ExecuteScalar returns an Oracle number that VB converts to Integer on assignment.
        comm.Parameters.Add(New OracleParameter("PBIBID", OracleDbType.Varchar2, bibid, ParameterDirection.Input))
        comm.CommandText = strSQL
        count = comm.ExecuteScalar
        comm.Parameters.Clear()
        ' With no copies left, the record's rows are removed from the directory, bibinfo, leader
        ' and ISBN tables, the same four tables addItem fills. This happens whether addItem built
        ' the record or found it already catalogued. Existing lib_bibhistory rows are kept and one
        ' more is added.
        If count = 0 Then
            strSQL = "delete from lib_bibdirdf where bibid=:PBIBID"
            comm.Parameters.Add(New OracleParameter("PBIBID", OracleDbType.Varchar2, bibid, ParameterDirection.Input))
            comm.CommandText = strSQL
            comm.ExecuteNonQuery()
            comm.Parameters.Clear()

            strSQL = "delete from lib_bibinfo where bibid=:PBIBID"
            comm.Parameters.Add(New OracleParameter("PBIBID", OracleDbType.Varchar2, bibid, ParameterDirection.Input))
            comm.CommandText = strSQL
            comm.ExecuteNonQuery()
            comm.Parameters.Clear()

            strSQL = "delete from lib_bibleader where bibid=:PBIBID"
            comm.Parameters.Add(New OracleParameter("PBIBID", OracleDbType.Varchar2, bibid, ParameterDirection.Input))
            comm.CommandText = strSQL
            comm.ExecuteNonQuery()
            comm.Parameters.Clear()

            strSQL = "delete from lib_bibisbn where bibid=:PBIBID"
            comm.Parameters.Add(New OracleParameter("PBIBID", OracleDbType.Varchar2, bibid, ParameterDirection.Input))
            comm.CommandText = strSQL
            comm.ExecuteNonQuery()
            comm.Parameters.Clear()

            'Create History
            strSQL = "insert into lib_bibhistory(pkey, bibid, dateact, timeact, officerid, catactid, locationid) "
            strSQL &= "select nvl(max(pkey),0)+1, :PBIBID, :PDATEACT, :PTIMEACT "
            strSQL &= ", :POFFICERID, '3', :PLOCATIONID from lib_bibhistory"
            comm.Parameters.Add(New OracleParameter("PBIBID", OracleDbType.Varchar2, bibid, ParameterDirection.Input))
            comm.Parameters.Add(New OracleParameter("PDATEACT", OracleDbType.Varchar2, sDate, ParameterDirection.Input))
            comm.Parameters.Add(New OracleParameter("PTIMEACT", OracleDbType.Varchar2, sTime, ParameterDirection.Input))
            comm.Parameters.Add(New OracleParameter("POFFICERID", OracleDbType.Varchar2, BelsaVik.Member.Users.UserID.ToString, ParameterDirection.Input))
            comm.Parameters.Add(New OracleParameter("PLOCATIONID", OracleDbType.Varchar2, BelsaVik.Library.LibConfig.LocationID.ToString, ParameterDirection.Input))
            comm.CommandText = strSQL
            comm.ExecuteNonQuery()
            comm.Parameters.Clear()

            ' Every acquisition record pointing at this bibid is unlinked, so a later addItem on
            ' any of them runs the lookup or creation again.
            strSQL = "update lib_acqbib set bibid='' where bibid=:PBIBID"
            comm.Parameters.Add(New OracleParameter("PBIBID", OracleDbType.Varchar2, bibid, ParameterDirection.Input))
            comm.CommandText = strSQL
            comm.ExecuteNonQuery()
            comm.Parameters.Clear()
        End If
        row = Nothing
    End Function

    ''' <summary>
    ''' Adds the bibid to BelsaVik.Index and then to Solr when UseSolr is on. Any exception is
    ''' discarded, so a failure in addIdx also skips the Solr step and the caller is never told.
    ''' </summary>
    Public Sub Add_Index(ByVal bibid As String)
        Try
            Dim idx As New BelsaVik.Index(0)
            idx.addIdx(bibid)
            Dim solr As BelsaVik.SolrIndex = New BelsaVik.SolrIndex()
            If (solr.UseSolr) Then solr.CreateIndex(bibid, False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors Add_Index for removal, with the same silent exception handling; delItem does not
    ''' touch either index itself.
    ''' </summary>
    Public Sub Remove_Index(ByVal bibid As String)
        Try
            Dim idx As New BelsaVik.Index(0)
            idx.removeIdx(bibid)
            Dim solr As BelsaVik.SolrIndex = New BelsaVik.SolrIndex()
            If (solr.UseSolr) Then solr.RemoveIndex(bibid, False)
        Catch ex As Exception

        End Try
    End Sub

End Class

''' <summary>
''' Plain value-type records, copied on assignment, that group fields by resource type and validate
''' nothing. Prices and dates are held as strings, and ids as Integer or String as each field
''' declares.
''' </summary>
Public Class AcqResourceType
    Public Structure Book
        Public ACQBIBID As Integer
        Public TITLE As String
        Public AUTHOR As String
        Public ISBN As String
        Public YEAR As String
        Public EDITION As String
        Public MATTYPEID As Integer
        Public PUBLISHERID As String
        Public BIBID As String
        Public NEWBIBFLAG As Integer
        Public LANGCODE As String
        Public PATRONID As String
        Public PRIOID As Integer
        Public REASON As String
        Public REPEATFLAG As Integer
        Public REPEATNOTE As String
        Public QUANTITY As Integer
        Public RACQBIBID As String
        Public SGID As Integer
        Public ACQITEMID As String
        Public ORIGIN As String
        Public ORIGINID As Integer
        Public APPROVEFLAG As Integer
        Public EXAMINEFLAG As Integer
        Public PRICE As String
        Public NETPRICE As String
        Public DISCOUNT As String
        Public ITEMSTATUS As Integer
        Public CAUSEID As Integer
        Public ACQTYPEID As Integer
        Public ITEMID As String
        Public LOCATIONID As Integer
        Public UPID As String
        Public PROCESSID As Integer
        Public UNIT As String
        Public APVCOMMENT As String
        Public VDID As String
        Public TRANSFERFLAG As Integer
        Public RECOVERFLAG As Integer
        Public CRTYPEID As Integer
        Public OFFICERID As String
        Public CREATEDATE As String
        Public CREATETIME As String
        Public ISBOOKFAIR As Integer
        Public BOOKSHOP As String
        Public NOTE As String
    End Structure

    ''' <summary>
    ''' Budget fields are followed by unit fields, UNITID through UNITLEVEL, in one flat structure.
    ''' </summary>
    Public Structure Budget
        Public BUDGETID As Integer
        Public STARTDATE As String
        Public ENDDATE As String
        Public AMOUNT As String
        Public BALANCE As String
        Public LASTUPDATE As String
        Public YEAR As String
        Public STATUS As Integer
        Public RESPONSIBILITYUNIT As Integer
        Public LENDFLAG As Integer
        Public TRANSFERFLAG As Integer
        Public LASTUSEDATE As String
        Public LASTTRANSACDATE As String
        Public COPYFLAG As Integer
        Public USENEWFLAG As Integer
        Public UNITID As Integer
        Public UNITNAMETHAI As String
        Public UNITNAMEENG As String
        Public UNITCODE As String
        Public PARENTUNIT As Integer
        Public UNITLEVEL As Integer
    End Structure

    Public Structure EDB
        Public ESGID As String
        Public ESGTITLE As String
        Public ESGDESCRIPTION As String
        Public ESGVDID As Integer
        Public ESGLINK As String
        Public ESGDATE As String
        Public ESGTIME As String
        Public ESGSTATUS As Integer
        Public CAUSEID As Integer
        Public SUGGESTUSERID As Integer
        Public ESGREASON As String
        Public ESGREPEATFLAG As Integer
        Public ESGREPEATNOTE As String
        Public ESGORIGIN As String
        Public EDBPRICE As String
        Public EDBTRIALSTARTDATE As String
        Public EDBTRIALEXPIREDATE As String
        Public EDBTRID As String
        Public EDBTRNOAPVREASON As String
        Public EDBTYPEID As String
        Public EDBRNID As String
        Public EDBLOGO As String
        Public EDBAPPROVERID As String
        Public EDBFILE As String
    End Structure

    ''' <summary>
    ''' Has the same fields as Book plus MEDIATYPE and SYSTEMREQUIRE, but no ISBOOKFAIR, BOOKSHOP or
    ''' NOTE.
    ''' </summary>
    Public Structure Media
        Public ACQBIBID As Integer
        Public TITLE As String
        Public AUTHOR As String
        Public ISBN As String
        Public YEAR As String
        Public EDITION As String
        Public MATTYPEID As Integer
        Public PUBLISHERID As String
        Public BIBID As String
        Public NEWBIBFLAG As Integer
        Public LANGCODE As String
        Public PATRONID As String
        Public PRIOID As Integer
        Public REASON As String
        Public REPEATFLAG As Integer
        Public REPEATNOTE As String
        Public QUANTITY As Integer
        Public RACQBIBID As String
        Public MEDIATYPE As Integer
        Public SYSTEMREQUIRE As String
        Public SGID As Integer
        Public ACQITEMID As String
        Public ORIGIN As String
        Public ORIGINID As Integer
        Public APPROVEFLAG As Integer
        Public EXAMINEFLAG As Integer
        Public PRICE As String
        Public NETPRICE As String
        Public DISCOUNT As String
        Public ITEMSTATUS As Integer
        Public CAUSEID As Integer
        Public ACQTYPEID As Integer
        Public ITEMID As String
        Public LOCATIONID As Integer
        Public UPID As String
        Public PROCESSID As Integer
        Public UNIT As String
        Public APVCOMMENT As String
        Public VDID As String
        Public TRANSFERFLAG As Integer
        Public RECOVERFLAG As Integer
        Public CRTYPEID As Integer
        Public OFFICERID As String
        Public CREATEDATE As String
        Public CREATETIME As String
    End Structure

    ''' <summary>
    ''' Replaces ISBN, YEAR and EDITION with ISSN, STARTYEAR, NUMYEAR, STARTISSUE and FREQ, and has
    ''' no ACQITEMID, ITEMID or APPROVEFLAG.
    ''' </summary>
    Public Structure Serial
        Public ACQBIBID As Integer
        Public TITLE As String
        Public AUTHOR As String
        Public ISSN As String
        Public STARTYEAR As String
        Public NUMYEAR As Integer
        Public STARTISSUE As String
        Public FREQ As String
        Public MATTYPEID As Integer
        Public PUBLISHERID As String
        Public LOCATIONID As Integer
        Public VDID As String
        Public UPID As String
        Public PROCESSID As Integer
        Public BIBID As String
        Public NEWBIBFLAG As Integer
        Public LANGCODE As String
        Public PATRONID As String
        Public PRIOID As Integer
        Public REASON As String
        Public REPEATFLAG As Integer
        Public REPEATNOTE As String
        Public QUANTITY As Integer
        Public RACQBIBID As String
        Public PRICE As String
        Public NETPRICE As String
        Public DISCOUNT As String
        Public ORIGIN As String
        Public CRTYPEID As Integer
        Public OFFICERID As String
        Public CREATEDATE As String
        Public CREATETIME As String
    End Structure

    ''' <summary>
    ''' PUBLISHERFLAG is an Integer here, while addItem's query compares the lib_acqvendor column
    ''' with the string '1'.
    ''' </summary>
    Public Structure Vendor
        Public VDID As String
        Public VDNAMETH As String
        Public VDNAMEENG As String
        Public VDADDRTH As String
        Public VDADDRENG As String
        Public VDPROVINCE As String
        Public VDCOUNTRY As String
        Public VDPOSTCODE As String
        Public VDTEL As String
        Public VDFAX As String
        Public VDUSERNAME As String
        Public VDPASSWORD As String
        Public VDLICENSE As String
        Public VDMAIL As String
        Public VDWEBSITE As String
        Public VDCONTACTLANG As String
        Public VDBLACKLISTFLAG As String
        Public VENDORFLAG As Integer
        Public PUBLISHERFLAG As Integer
        Public DONERFLAG As Integer
        Public BOOKSHOPFLAG As Integer
        Public VDCODE As String
        Public VDCONTECTPERSON As String
        Public VDREGDATE As String
        Public VDCURRENCY As String
        Public EDBFLAG As Integer
    End Structure

End Class
