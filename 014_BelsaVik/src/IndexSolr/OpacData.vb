' Builds and maintains a bibliographic record's row in the OPAC index table from its MARC data in
' Oracle. The constructor loads call-number index policies into IndexList, and insertOpac later
' uses that list to pick the call-number field. insertOpac reads the record's status, MARC fields
' and leader inside one transaction, saves title fields through a stored procedure, derives title,
' author, publisher, 008 values and call number, then upserts them. removeOpac clears title rows
' and marks the index row with status 0. updateOpac runs removeOpac and then insertOpac, each in
' its own transaction.
Imports Oracle.ManagedDataAccess.Client
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace IndexSolr
Friend Class OpacData
    ''' <summary>
    ''' Writes failures to the daily _solr log file.
    ''' </summary>
    Private log As New mylog(mylog.logType.IndexSolr)

    ''' <summary>
    ''' strSQL and db are overwritten by each method and by the constructor, so calls on one
    ''' instance must not overlap.
    ''' </summary>
    Private strSQL As String
    Private db As DbExecute

    ''' <summary>
    ''' Load time of IndexList, written as a th-TH formatted string at the end of the constructor.
    ''' </summary>
    Dim lastUpdateRule As String = ""

    ''' <summary>
    ''' Call-number index policies; insertOpac takes its candidate call-number tags from this list.
    ''' </summary>
    Private IndexList As List(Of IndexPolicy)

    Public Sub New()
        ' Reload guard: the age of the last load is compared against 60 minutes only when both a
        ' list and a stamp already exist.
        If IndexList IsNot Nothing AndAlso Not lastUpdateRule = "" Then
            If Not DateDiff(DateInterval.Minute, Now, DateTime.ParseExact(lastUpdateRule, "yyyyMMdd hhmmss", New CultureInfo("th-TH"))) > 60 Then
                Exit Sub
            End If
        End If

        'load index policies every hour
        db = New DbExecute
        strSQL = "select type, tagid, indicator1, indicator2, subfield, display " & _
        "from lib_ipolicy " & _
        "where type='CALLNO' "
        ' When the result is Nothing and there is error text, the error is logged and the
        ' constructor stops, leaving IndexList unset.
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim errMsg As String = db.GetError
            If errMsg <> "" Then
                log.Log("New - " & errMsg)
                Exit Sub
            End If
        End If

        IndexList = New List(Of IndexPolicy)

        For Each dr As DataRow In dt.Rows
            ' Rows with an empty type are skipped. The type text must name an IndexType member, or
            ' Enum.Parse throws and ends the constructor.
            If Not dr("type").ToString = "" Then

                Dim ni As New IndexPolicy
                ni.tagid = dr("tagid").ToString
                ni.ind1 = dr("indicator1").ToString
                ni.ind2 = dr("indicator2").ToString
                ni.subfield = dr("subfield").ToString
                ni.display = dr("display").ToString
                ni.type = [Enum].Parse(GetType(IndexType), dr("type").ToString)
                IndexList.Add(ni)

            End If
        Next

        lastUpdateRule = Now.ToString("yyyyMMdd hhmmss", New CultureInfo("th-TH"))
    End Sub

    ''' <summary>
    ''' Returns True after committing, and also when the record is skipped for status 0 or 2.
    ''' Returns False after logging when the connection fails or any step throws.
    ''' </summary>
    Public Function insertOpac(ByVal bibid As String) As Boolean
        db = New DbExecute
        If db.OpenConn Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            ' All reads and writes share this transaction, so the title rows and the index row
            ' commit or roll back together.
            Dim tx As OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = tx

            Try
                Dim mydr As OracleDataReader

                ' Default used when lib_bibinfo has no row for the bibid.
                Dim bibstatusid As String = "1"
                strSQL = "select bibstatusid from lib_bibinfo where bibid=:bibid"
                cmd.CommandType = CommandType.Text
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":bibid", bibid)

                mydr = cmd.ExecuteReader
                If mydr.HasRows Then
                    mydr.Read()
                    bibstatusid = mydr("bibstatusid").ToString
                    mydr.Close()
                End If

                ' Status 0 or 2 ends the method before any write, leaving whatever removeOpac set
                ' in lib_opacindex.
                If bibstatusid = "0" OrElse bibstatusid = "2" Then
                    db.CloseConn()
                    Return True
                End If

                Dim recTbl As New dsCatalog.MARCDataTable
                Dim recRow As dsCatalog.MARCRow

                ' Every MARC field of the record is copied into an in-memory table in the order
                ' the reader returns them. Later lookups take the first matching row in that
                ' order.
                strSQL = "select tagid, indicator1, indicator2, subfield from lib_bibdirdf where bibid=:bibid "
                cmd.CommandType = CommandType.Text
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":bibid", bibid)

                mydr = cmd.ExecuteReader
                Do While mydr.Read
                    recRow = recTbl.NewMARCRow
                    recRow.TagID = mydr("tagid").ToString
                    recRow.Indicator1 = mydr("indicator1").ToString
                    recRow.Indicator2 = mydr("indicator2").ToString
                    recRow.Subfield = mydr("subfield").ToString
                    recTbl.AddMARCRow(recRow)
                Loop
                mydr.Close()

                Dim titleList As List(Of String) = (New String() {"130", "210", "240", "245", "246", "440"}).ToList()

                ' Each field with a title tag is saved separately through the stored procedure,
                ' passing the raw subfield string including its delimiters.
                For Each titleRow As dsCatalog.MARCRow In (From o As dsCatalog.MARCRow In recTbl Where titleList.Contains(o.TagID))
                    strSQL = "IDXTITLE_FNC.SAVE_TITLE"
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.CommandText = strSQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add("V_BIBID", bibid)
                    cmd.Parameters.Add("V_TITLE", titleRow.Subfield)
                    cmd.Parameters.Add("V_TAGID", titleRow.TagID)
                    cmd.Parameters.Add("V_TYPE", "1")
                    cmd.ExecuteNonQuery()
                Next

                'get mediatype
                Dim mtype As MaterialType = MaterialType.Unknown
                strSQL = "select leader from lib_bibleader where bibid=:bibid"
                cmd.CommandType = CommandType.Text
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":bibid", bibid)

                mydr = cmd.ExecuteReader
                If mydr.HasRows Then
                    mydr.Read()
                    ' Mid is 1-based, so characters 7 and 8 are leader positions 06 and 07.
                    mtype = Material.getMatType(Mid(mydr("leader").ToString, 7, 1), Mid(mydr("leader").ToString, 8, 1))
                    mydr.Close()
                End If

                '=================================================
                'Title
                '=================================================
                Dim title As String = ""
                Dim rec As dsCatalog.MARCRow = (From o As dsCatalog.MARCRow In recTbl Where o.TagID = "245").FirstOrDefault()

                If rec IsNot Nothing Then
                    ' \x1F starts a subfield, the next character is its code, and [^\p{C}]+ runs
                    ' to the next control character. Subfield h is dropped with its text, other
                    ' delimiters and codes become spaces, and runs of spaces collapse. Example:
                    ' "\x1FaHello\x1Fh[map]\x1FcBy X" becomes " Hello By X", keeping the leading
                    ' space.
                    title = System.Text.RegularExpressions.Regex.Replace(rec.Subfield, "\x1F[h][^\p{C}]+", " ")
                    title = System.Text.RegularExpressions.Regex.Replace(title, "\x1F.", " ")
                    title = System.Text.RegularExpressions.Regex.Replace(title, "\s{2,}", " ")
                End If

                '=================================================
                'Author
                '=================================================
                Dim author As String = ""
                ' Author comes from the first 100, 110, 111 or 130 field found, with delimiters
                ' and codes flattened to single spaces.
                rec = (From o As dsCatalog.MARCRow In recTbl Where o.TagID = "100" OrElse _
                                      o.TagID = "110" OrElse _
                                      o.TagID = "111" OrElse _
                                      o.TagID = "130").FirstOrDefault

                If rec IsNot Nothing Then
                    author = System.Text.RegularExpressions.Regex.Replace(rec.Subfield, "\x1F.", " ")
                    author = System.Text.RegularExpressions.Regex.Replace(author, "\s{2,}", " ")
                End If

                '=================================================
                'Publisher
                '=================================================
                Dim publisher As String = ""
                rec = (From o As dsCatalog.MARCRow In recTbl Where o.TagID = "260").FirstOrDefault

                If rec IsNot Nothing Then
                    ' Takes only the text of subfield a, up to the next delimiter, trimmed of
                    ' spaces and periods; if subfield a is absent, the result is an empty string.
                    publisher = System.Text.RegularExpressions.Regex.Match(rec.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString.Trim(" "c, "."c)
                End If

                Dim lang As String = "",
                    placepb As String = "",
                    dateentered As String = "",
                    pubyear As String = ""

                ' Fixed 008 positions, read with 1-based Mid: date entered at 00-05, date 1 at
                ' 07-10, place at 15-17 and language at 35-37. A short field gives shorter or
                ' empty strings.
                rec = (From o As dsCatalog.MARCRow In recTbl Where o.TagID = "008").FirstOrDefault

                If rec IsNot Nothing Then
                    lang = Mid(rec.Subfield, 36, 3)
                    pubyear = Mid(rec.Subfield, 8, 4)
                    placepb = Mid(rec.Subfield, 16, 3)
                    dateentered = Mid(rec.Subfield, 1, 6)
                End If

                Dim callno As String = ""
                Dim callnosort As String = ""
                ' The query is deferred and reads IndexList only when the next statement
                ' enumerates it.
                Dim targetfields As IEnumerable(Of String) = (From o As IndexPolicy In IndexList Select o.tagid)

                rec = (From o As dsCatalog.MARCRow In recTbl Where targetfields.Contains(o.TagID)).FirstOrDefault

                If rec IsNot Nothing Then
                    ' A policy always exists here because rec's tag came from the same list; if
                    ' tags are duplicated, the first policy wins.
                    Dim ip As IndexPolicy = (From o As IndexPolicy In IndexList Where o.tagid = rec.TagID).FirstOrDefault

                    ' "All" flattens the whole field the same way as author.
                    If ip.subfield = "All" Then
                        callno = Regex.Replace(rec.Subfield, "\x1F.", " ")
                        callno = Regex.Replace(callno, "\s{2,}", " ").Trim
                    Else
                        ' A policy subfield list such as "a, b" becomes the character class [ab].
                        ' Each match starts at the code letter after a delimiter, so
                        ' "\x1FaQA76.73\x1FbB3" yields "aQA76.73 bB3".
                        Dim mc As MatchCollection = Regex.Matches(rec.Subfield, "(?<=\x1F)[" & ip.subfield.Replace(",", "").Replace(" ", "") & "][^\p{C}]+")
                        callno = String.Join(" ", mc.Cast(Of Match).Select(Function(o) o.ToString))
                        callno = Regex.Replace(callno, "\s{2,}", " ").Trim
                    End If

                    ' Tag 082 gets the DC sort form; any other tag gets the LC form.
                    If rec.TagID = "082" Then
                        callnosort = CallNoFormat.normalizedDC(callno)
                    Else
                        callnosort = CallNoFormat.normalizedLC(callno)
                    End If
                End If

                ' MERGE against dual upserts one row keyed by id, so the update branch and the
                ' insert branch each need their own copy of every value.
                strSQL = "merge into lib_opacindex using dual on (id=:cbibid) "
                strSQL &= "when matched then update set title=:utitle, type=:utype, author=:uauthor, publisher=:upublisher "
                strSQL &= ", pubyear=:upubyear, mediatype=:umediatype, lang=:ulang, callnumber=:ucallno,  call_number_sort=:ucallnosort "
                strSQL &= ", placepb=:uplacepb, dateentered=:udateentered, bibstatusid=:ubibstatusid "
                strSQL &= "when not matched then insert(id, title, type, author, publisher, pubyear, mediatype "
                strSQL &= ", lang, callnumber, call_number_sort, placepb, dateentered, bibstatusid) "
                strSQL &= "values(:ibibid, :ititle, :itype, :iauthor, :ipublisher, :ipubyear, :imediatype "
                strSQL &= ", :ilang, :icallno, :icallnosort, :iplacepb, :idateentered, :ibibstatusid)"

                '=================================================
                'IndexOpac
                '=================================================
                cmd.CommandType = CommandType.Text
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()

                ' Parameters are added in the order their placeholders appear in the statement.
                ' The command binds by position unless BindByName is set, so this order must match
                ' the SQL.
                cmd.Parameters.Add(":cbibid", bibid)

                cmd.Parameters.Add(":utitle", title)
                cmd.Parameters.Add(":utype", "1")
                cmd.Parameters.Add(":uauthor", author)
                cmd.Parameters.Add(":upublisher", publisher)
                cmd.Parameters.Add(":upubyear", pubyear)
                ' CStr of an enum gives its numeric value, not its name.
                cmd.Parameters.Add(":umediatype", CStr(mtype))
                cmd.Parameters.Add(":ulang", lang)
                cmd.Parameters.Add(":ucallno", callno)
                cmd.Parameters.Add(":ucallnosort", callnosort)
                cmd.Parameters.Add(":uplacepb", placepb)
                cmd.Parameters.Add(":udateentered", dateentered)
                cmd.Parameters.Add(":ubibstatusid", bibstatusid)

                cmd.Parameters.Add(":ibibid", bibid)

                cmd.Parameters.Add(":ititle", title)
                cmd.Parameters.Add(":itype", "1")
                cmd.Parameters.Add(":iauthor", author)
                cmd.Parameters.Add(":ipublisher", publisher)
                cmd.Parameters.Add(":ipubyear", pubyear)
                cmd.Parameters.Add(":imediatype", CStr(mtype))
                cmd.Parameters.Add(":ilang", lang)
                cmd.Parameters.Add(":icallno", callno)
                cmd.Parameters.Add(":icallnosort", callnosort)
                cmd.Parameters.Add(":iplacepb", placepb)
                cmd.Parameters.Add(":idateentered", dateentered)
                cmd.Parameters.Add(":ibibstatusid", bibstatusid)

                cmd.ExecuteNonQuery()

                tx.Commit()

                db.CloseConn()
            Catch ex As Exception
                ' Undoes any saved title rows as well as the merge.
                tx.Rollback()
                db.CloseConn()
                log.Log(String.Format("insertOpac({0}) - {1}", bibid, ex.Message))
                Return False
            End Try

        Else
            log.Log(String.Format("insertOpac({0}) - {1}", bibid, db.GetError))
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Remove and insert run in separate transactions, so a failed insert leaves the record with
    ''' its title rows deleted and status 0.
    ''' </summary>
    Public Function updateOpac(ByVal bibid As String) As Boolean
        'query by bibid and delete old data
        '----------------------------------
        If Not removeOpac(bibid) Then Return False

        'query by bibid and insert new data
        '----------------------------------
        If Not insertOpac(bibid) Then Return False

        Return True
    End Function

    Public Function removeOpac(ByVal bibid As String) As Boolean

        db = New DbExecute
        If db.OpenConn Then
            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim tx As OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = tx

            Try
                strSQL = "delete from lib_idxtitle where bibid=:bibid"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":bibid", bibid)
                cmd.ExecuteNonQuery()

                ' The index row is kept and marked with status 0 rather than deleted; insertOpac's
                ' merge later overwrites it.
                strSQL = "update lib_opacindex set bibstatusid=0 where id=:bibid"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":bibid", bibid)
                cmd.ExecuteNonQuery()

                tx.Commit()

                db.CloseConn()
            Catch ex As Exception
                tx.Rollback()
                db.CloseConn()
                log.Log(String.Format("removeOpac({0}) - {1}", bibid, ex.Message))
                Return False
            End Try

        Else
            log.Log(String.Format("removeOpac({0}) - {1}", bibid, db.GetError))
            Return False
        End If

        Return True
    End Function
End Class
End Namespace
