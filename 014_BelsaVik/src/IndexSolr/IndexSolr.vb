' Builds Solr documents for bibliographic records held in an Oracle catalogue and adds, replaces
' or deletes them in a Solr index through SolrNet. The constructor loads the index policy rows and
' the 008 control-code table; getMarcInfo needs both to turn a record's MARC directory rows into
' Book fields. insertSolr gathers the record's status, directory, leader, items, OPAC tags,
' authority links and shelves, calls getMarcInfo, then connects, adds and commits. updateSolr is
' removeSolr followed by insertSolr. Every query goes through the shared db helper and strSQL
' field, and failures in the insert, update and remove methods are logged and returned as False.
Imports SolrNet
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.Practices.ServiceLocation
Imports Oracle.ManagedDataAccess.Client


Namespace IndexSolr
    Friend Class IndexSolr
        Dim log As New mylog(mylog.logType.IndexSolr)
        ''' <summary>
        ''' strSQL is reused by every query in the class, so each step sets it just before the call
        ''' that runs it; its value carries no meaning between calls.
        ''' </summary>
        Dim strSQL As String
        Dim db As New DbExecute
#Region "variables"
        ''' <summary>
        ''' Stamp of the last successful policy load, written with the same pattern and Thai culture
        ''' that the constructor parses it with; an empty value means nothing has been loaded yet.
        ''' </summary>
        Dim lastUpdateRule As String = ""
        ''' <summary>
        ''' Policy rows in table order; getMarcInfo filters them by IndexType and reads tagid and
        ''' subfield to decide which MARC fields feed which Book field.
        ''' </summary>
        Dim IndexList As List(Of IndexPolicy)
        ''' <summary>
        ''' Maps a 008 character to display text, looked up by TypeID, which groups the codes of one
        ''' 008 position, and a one-character Code.
        ''' </summary>
        Dim dtCode008 As dsCatalog.Code008DataTable
#End Region

        Public Sub New()
            ' IndexList starts as Nothing and lastUpdateRule as an empty string, so on a newly
            ' constructed instance this condition holds and both tables are loaded.
            If IndexList Is Nothing OrElse lastUpdateRule = "" OrElse DateDiff(DateInterval.Minute, Now, DateTime.ParseExact(lastUpdateRule, "yyyyMMdd hhmmss", New CultureInfo("th-TH"))) > 60 Then
                'index policy
                strSQL = "select type, tagid, indicator1, indicator2, subfield, display from lib_ipolicy "
                Dim dt As DataTable = db.GetRows(strSQL)
                ' When the query fails with an error message, the constructor logs it and returns
                ' at once, leaving IndexList, dtCode008 and the stamp unset.
                If dt Is Nothing Then
                    Dim err As String = db.GetError
                    If err <> "" Then log.Log("New - " & err) : Return
                End If
                IndexList = New List(Of IndexPolicy)
                For Each dr As DataRow In dt.Rows
                    ' Rows with an empty type are skipped. Any other type text goes to Enum.Parse,
                    ' which is case-sensitive and throws for a name not in IndexType; the
                    ' constructor has no Try, so that exception reaches the caller of New.
                    If dr("type").ToString = "" Then Continue For
                    Dim policy As New IndexPolicy
                    policy.tagid = dr("tagid").ToString
                    policy.ind1 = dr("indicator1").ToString
                    policy.ind2 = dr("indicator2").ToString
                    policy.subfield = dr("subfield").ToString
                    policy.display = dr("display").ToString
                    policy.type = CType([Enum].Parse(GetType(IndexType), dr("type").ToString), IndexType)
                    IndexList.Add(policy)
                Next

                'control codes of 008
                strSQL = "select ctrltypeid, ctrlcode, ctrldetail from lib_catctrl008"
                dt = db.GetRows(strSQL)
                If dt Is Nothing Then
                    Dim err As String = db.GetError
                    If err <> "" Then log.Log("New - " & err) : Return
                End If
                ' The rows are copied into a typed Code008DataTable so getMarcInfo can match
                ' TypeID and Code and read Detail through LINQ.
                dtCode008 = New dsCatalog.Code008DataTable
                For Each dr As DataRow In dt.Rows
                    dtCode008.AddCode008Row(dr("ctrltypeid").ToString, dr("ctrlcode").ToString, dr("ctrldetail").ToString)
                Next

                ' The stamp is written only after both tables have loaded, so an early Return
                ' above leaves it empty.
                lastUpdateRule = Now.ToString("yyyyMMdd hhmmss", New CultureInfo("th-TH"))
            End If
        End Sub

#Region "insert/remove/update"
        ''' <summary>
        ''' Returns True both when the document was sent and committed and when the record is
        ''' deliberately left out of the index: status 0 or 2, or every counted item suppressed.
        ''' False means a logged database, mapping or Solr error.
        ''' </summary>
        Public Function insertSolr(ByVal bibid As String) As Boolean
            Try
                'ตรวจสอบก่อนว่าเป็นสถานะที่ Index หรือไม่
                Dim bibstatus As String = "1"
                strSQL = "select bibstatusid from lib_bibinfo where bibid=:bibid"
                bibstatus = db.GetResult(strSQL, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
                ' Skipped statuses count as success. For example, bibstatus "2" returns True
                ' before any other query runs, so updateSolr leaves such a record deleted from the
                ' index.
                If bibstatus = "0" OrElse bibstatus = "2" Then Return True

                'holdingAndTags
                Dim dt As DataTable
                ' dtbib holds one row per directory entry, and its Subfield carries the whole
                ' field content with its subfield delimiters; getMarcInfo later splits that
                ' content with regular expressions.
                Dim dtbib As New dsCatalog.MARCDataTable

                'หา directory เพื่อ Get dtbib
                strSQL = "select tagid, indicator1, indicator2, subfield from lib_bibdirdf where bibid=:bibid "
                dt = db.GetRows(strSQL, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
                If dt Is Nothing Then
                    Dim err As String = db.GetError
                    If err <> "" Then log.Log(String.Format("insertSolr({0}) - {1}", bibid, err)) : Return False
                End If
                For Each dr As DataRow In dt.Rows
                    Dim dr_marc As dsCatalog.MARCRow = dtbib.NewMARCRow
                    dr_marc.TagID = dr("tagid").ToString
                    dr_marc.Indicator1 = dr("indicator1").ToString
                    dr_marc.Indicator2 = dr("indicator2").ToString
                    dr_marc.Subfield = dr("subfield").ToString
                    dtbib.AddMARCRow(dr_marc)
                Next

                'หา leader เพื่อหา materialtype
                Dim mattype As MaterialType = MaterialType.Unknown
                strSQL = "select leader from lib_bibleader where bibid=:bibid"
                Dim leader As String = db.GetResult(strSQL, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
                ' Mid is 1-based, so character positions 7 and 8 are leader positions 06 and 07
                ' (type of record and bibliographic level in MARC 21). If the leader is shorter,
                ' Mid returns empty strings.
                mattype = Material.getMatType(Mid(leader, 7, 1), Mid(leader, 8, 1))

                'บางส่วนต้อง Get จาก dtbib
                Dim solr As Book = getMarcInfo(bibid, mattype, dtbib)
                ' getMarcInfo logs its own exception before returning Nothing, so no second log
                ' entry is written here.
                If solr Is Nothing Then Return False
                solr.bibstatus = bibstatus

                'location - หลายที่อยู่ได้
                solr.location = New List(Of String)
                solr.collection = New List(Of String)
                solr.itemclass = New List(Of String)
                ' Only items whose status has controlstatus 1 are counted. The rows come back
                ' ordered by locationid, and the location list keeps that order.
                strSQL = "select locationid, collectionid, itemclassid, suppressflag from lib_item a, lib_itemstatus b "
                strSQL &= "where a.itemstatusid=b.itemstatusid and bibid=:bibid and controlstatus=1 order by locationid "
                dt = db.GetRows(strSQL, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
                If dt Is Nothing Then
                    Dim err As String = db.GetError
                    If err <> "" Then log.Log(String.Format("insertSolr({0}) - {1}", bibid, err)) : Return False
                End If
                '.. ตรวจสอบก่อนว่ามีห้องสมุดแสดงหรือไม่
                '.. ถ้าไม่มีก็ให้แก้สถานะทรัพยากรสารสนเทศให้เป็น กำลังปรับปรุง
                Dim totitem As Integer = dt.Rows.Count
                ' totpage counts the items whose suppressflag is "1".
                Dim totpage As Integer = dt.AsEnumerable.Count(Function(o) o("suppressflag").ToString = "1")
                ' For example, 3 items that all have suppressflag 1 give 3 = 3, so the record is
                ' set to status 2 and nothing is sent to Solr. A record with no counted items (0)
                ' skips this branch and is still indexed. The result of the update is not checked,
                ' and True is returned either way.
                If totitem > 0 AndAlso totitem = totpage Then
                    strSQL = "update lib_bibinfo set bibstatusid=2 where bibid=:bibid "
                    db.Execute(strSQL, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
                    Return True
                End If
                For Each dr As DataRow In dt.Rows
                    ' Each list keeps a value only once, so two items in the same location,
                    ' collection or item class add it a single time.
                    If Not solr.location.Contains(dr("locationid").ToString) Then solr.location.Add(dr("locationid").ToString)
                    If Not solr.collection.Contains(dr("collectionid").ToString) Then solr.collection.Add(dr("collectionid").ToString)
                    If Not solr.itemclass.Contains(dr("itemclassid").ToString) Then solr.itemclass.Add(dr("itemclassid").ToString)
                Next

                'tagsindex
                solr.tagsindex = New List(Of String)
                strSQL = "select tagsword from lib_opactags where bibid=:bibid"
                dt = db.GetRows(strSQL, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
                If dt Is Nothing Then
                    Dim err As String = db.GetError
                    If err <> "" Then log.Log(String.Format("insertSolr({0}) - {1}", bibid, err)) : Return False
                End If
                For Each dr As DataRow In dt.Rows
                    ' Repeated tag words in the OPAC tag table are added only once.
                    If Not solr.tagsindex.Contains(dr("tagsword").ToString) Then solr.tagsindex.Add(dr("tagsword").ToString)
                Next

                'authlink
                solr.authlink = New List(Of String)
                ' Authority links come from the same directory table that filled dtbib, limited to
                ' rows that carry a link.
                strSQL = "select authlink from lib_bibdirdf where bibid=:bibid and authlink is not null"
                dt = db.GetRows(strSQL, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
                If dt Is Nothing Then
                    Dim err As String = db.GetError
                    If err <> "" Then log.Log(String.Format("insertSolr({0}) - {1}", bibid, err)) : Return False
                End If
                For Each dr As DataRow In dt.Rows
                    If Not solr.authlink.Contains(dr("authlink").ToString) Then solr.authlink.Add(dr("authlink").ToString)
                Next

                'shelfid
                solr.shelf = New List(Of String)
                ' Shelves are found through the record's items; DISTINCT already removes repeats,
                ' and the Contains check keeps the list free of them in any case.
                strSQL = "select distinct shelfid from lib_invitemonshelf a, lib_item b where a.itemid=b.itemid and bibid=:bibid "
                dt = db.GetRows(strSQL, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
                If dt Is Nothing Then
                    Dim err As String = db.GetError
                    If err <> "" Then log.Log(String.Format("insertSolr({0}) - {1}", bibid, err)) : Return False
                End If
                For Each dr As DataRow In dt.Rows
                    If Not solr.shelf.Contains(dr("shelfid").ToString) Then solr.shelf.Add(dr("shelfid").ToString)
                Next

                'Simile Degree for Propable Search Results
                Dim rdsst As String = "0"
                ' If the rdsst query throws, the exception is swallowed and the document keeps
                ' "0", so this value never stops indexing.
                Try
                    strSQL = "select rdsst from lib_bibinfo where bibid=:bibid"
                    rdsst = db.GetResult(strSQL, New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100))
                Catch ex As Exception
                End Try
                solr.rdsst = rdsst

                'Add Solr
                If connectSolr() = False Then Return False
                Dim solro = ServiceLocator.Current.GetInstance(Of ISolrOperations(Of Book))()
                ' Add is followed by a separate commit. If commitSolr throws, the outer Catch
                ' returns False even though Add has already sent the document.
                solro.Add(solr)
                commitSolr()
            Catch ex As Exception
                log.Log(String.Format("insertSolr({0}) - {1}", bibid, ex.Message))
                Return False
            End Try
            Return True
        End Function
        ''' <summary>
        ''' Replaces a record's document by deleting it and then inserting it again. If the delete
        ''' fails, no insert is tried, and if insertSolr skips the record by status, the old
        ''' document stays removed.
        ''' </summary>
        Public Function updateSolr(ByVal bibid As String) As Boolean
            If removeSolr(bibid) = False Then Return False
            If insertSolr(bibid) = False Then Return False
            Return True
        End Function
        ''' <summary>
        ''' Deletes every document whose id field matches bibid (getMarcInfo sets id to bibid) and
        ''' commits. Connection failures are logged by connectSolr; delete and commit failures are
        ''' logged here.
        ''' </summary>
        Public Function removeSolr(ByVal bibid As String) As Boolean
            If connectSolr() = False Then Return False
            Try
                Dim solro = ServiceLocator.Current.GetInstance(Of ISolrOperations(Of Book))()
                solro.Delete(New SolrQuery("id:" & bibid))
                commitSolr()
            Catch ex As Exception
                log.Log(String.Format("removeSolr({0}) - {1}", bibid, ex.Message))
                Return False
            End Try
            Return True
        End Function
        ''' <summary>
        ''' Registers a SolrNet connection for Book in SolrNet's static container. A later Init for
        ''' the same type throws an "already registered" exception, which counts as success, so the
        ''' URL and proxy choice of the first successful registration stay in use for the rest of
        ''' the process.
        ''' </summary>
        Private Function connectSolr() As Boolean
            Dim solrurl As String = Parameters.getParam("SolrUrl")
            If LocalSettings.Default.ProxyUsed = True Then
                Try
                    ' With the proxy flag set, every HTTP request SolrNet makes for this
                    ' connection is built by mySolrWebRequestFactory.
                    Startup.Init(Of Book)(New Impl.SolrConnection(solrurl) With {.HttpWebRequestFactory = New mySolrWebRequestFactory})
                    Return True
                Catch ex As Exception
                    ' A repeated registration is expected on every call after the first, so it
                    ' returns True without logging.
                    If ex.Message.EndsWith("already registered in container") = True Then Return True
                    log.Log(String.Format("connectSolr() - {0}", ex.Message))
                    Return False
                End Try
            Else
                Try
                    Startup.Init(Of Book)(New Impl.SolrConnection(solrurl))
                    Return True
                Catch ex As Exception
                    If ex.Message.EndsWith("already registered in container") = True Then Return True
                    log.Log(String.Format("connectSolr() - {0}", ex.Message))
                    Return False
                End Try
            End If
        End Function
        ''' <summary>
        ''' Commits with a plain GET to SolrUrl/update?commit=true, reading SolrUrl on every call.
        ''' When ProxyUsed is set, the LocalSettings proxy values are applied to it as in
        ''' mySolrWebRequestFactory.
        ''' </summary>
        Private Sub commitSolr()
            Dim solrurl As String = Parameters.getParam("SolrUrl")
            ' A Solr commit makes the preceding Add or Delete visible to searches; here it is a
            ' separate HTTP request made after each one.
            Dim cmdurl As New Uri(solrurl & "/update?commit=true")
            Dim req = System.Net.WebRequest.Create(cmdurl)
            If LocalSettings.Default.ProxyUsed = True Then
                req.Proxy = Global.BelsaVik.mySolrWebRequestFactory.CreateProxy()
            End If
            Dim resp = req.GetResponse()
            ' GetResponse throws on an error status, and that exception goes to the Catch of
            ' insertSolr or removeSolr. Closing the response frees the connection.
            resp.Close()
            req = Nothing
        End Sub
#End Region

#Region "update all solr function"

#Region "getMarcInfo"
        ''' <summary>
        ''' Supplies SolrNet's HTTP requests with a proxy built from LocalSettings. A new WebProxy
        ''' is created for each request, so the settings are read again on every call.
        ''' </summary>
        Friend Class mySolrWebRequestFactory
            Implements HttpWebAdapters.IHttpWebRequestFactory
            Public Function Create(ByVal url As Uri) As HttpWebAdapters.IHttpWebRequest Implements HttpWebAdapters.IHttpWebRequestFactory.Create
                Dim ProxyAddress As String = LocalSettings.Default.ProxyAddress
                Dim ProxyPort As Integer = LocalSettings.Default.ProxyPort
                Dim ProxyUsername As String = LocalSettings.Default.ProxyUsername
                Dim ProxyPassword As String = LocalSettings.Default.ProxyPassword

                Dim objProxy As New System.Net.WebProxy(ProxyAddress, ProxyPort)
                ' Explicit credentials are set only when both the username and the password are
                ' non-empty; otherwise the proxy uses the process's default credentials.
                If ProxyUsername <> "" And ProxyPassword <> "" Then
                    Dim objCredential As New System.Net.NetworkCredential(ProxyUsername, ProxyPassword)
                    objProxy.Credentials = objCredential
                Else
                    objProxy.UseDefaultCredentials = True
                End If

                Dim objWebRequest As Net.HttpWebRequest
                objWebRequest = Net.WebRequest.Create(url)
                objWebRequest.Proxy = objProxy

                ' The configured HttpWebRequest is wrapped in SolrNet's adapter type, which is
                ' what the factory interface has to return.
                Return New HttpWebAdapters.Adapters.HttpWebRequestAdapter(objWebRequest)
            End Function
        End Class
        ''' <summary>
        ''' Maps the directory rows into a Book in three steps. Fixed 008 positions are decoded
        ''' through dtCode008, 245 $a becomes title_a, and then each IndexList policy for the listed
        ''' IndexTypes fills the index, lowercase alpha and main fields. Lists stay Nothing when no
        ''' data matches. Any exception is logged and Nothing is returned.
        ''' </summary>
        Private Function getMarcInfo(ByVal bibid As String, ByVal mattype As MaterialType, ByVal dtbib As dsCatalog.MARCDataTable) As Book
            Try
                Dim books As New Book With {.id = bibid, .mediatype = mattype}
                books.type = "1"
                ' Only the first 008 row is read; if there is none, all fixed-field values stay
                ' unset.
                Dim df As dsCatalog.MARCRow = dtbib.FirstOrDefault(Function(o) o.TagID = "008")
                If df IsNot Nothing Then
                    ' Mid is 1-based, so these lines read 008 positions 35-37, 15-17, 00-05 and
                    ' 07-10.
                    books.lang = Mid(df.Subfield, 36, 3)
                    books.placepb = Mid(df.Subfield, 16, 3)
                    books.dateentered = Mid(df.Subfield, 1, 6)
                    books.pubyear = Mid(df.Subfield, 8, 4)
                    ' A year that is not numeric, such as "19uu" or blanks, is stored as "n.d.".
                    If IsNumeric(books.pubyear) = False Then books.pubyear = "n.d."

                    '.. illustrations 18-21
                    Dim dr_code As dsCatalog.Code008Row = dtCode008.FirstOrDefault(Function(o) o.TypeID = "1" AndAlso o.Code = Mid(df.Subfield, 19, 1))
                    If dr_code IsNot Nothing Then
                        If books.illustrations Is Nothing Then books.illustrations = New List(Of String)
                        books.illustrations.Add(dr_code.Detail)
                    End If
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "1" AndAlso o.Code = Mid(df.Subfield, 20, 1))
                    If dr_code IsNot Nothing Then
                        If books.illustrations Is Nothing Then books.illustrations = New List(Of String)
                        books.illustrations.Add(dr_code.Detail)
                    End If
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "1" AndAlso o.Code = Mid(df.Subfield, 21, 1))
                    If dr_code IsNot Nothing Then
                        If books.illustrations Is Nothing Then books.illustrations = New List(Of String)
                        books.illustrations.Add(dr_code.Detail)
                    End If
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "1" AndAlso o.Code = Mid(df.Subfield, 22, 1))
                    If dr_code IsNot Nothing Then
                        If books.illustrations Is Nothing Then books.illustrations = New List(Of String)
                        books.illustrations.Add(dr_code.Detail)
                    End If

                    '.. target audience 22
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "2" AndAlso o.Code = Mid(df.Subfield, 23, 1))
                    If dr_code IsNot Nothing Then
                        If books.targetaudience Is Nothing Then books.targetaudience = New List(Of String)
                        books.targetaudience.Add(dr_code.Detail)
                    End If

                    '.. form of item 23
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "3" AndAlso o.Code = Mid(df.Subfield, 24, 1))
                    If dr_code IsNot Nothing Then
                        If books.formofitem Is Nothing Then books.formofitem = New List(Of String)
                        books.formofitem.Add(dr_code.Detail)
                    End If

                    '.. nature of contents 24-27
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "4" AndAlso o.Code = Mid(df.Subfield, 25, 1))
                    If dr_code IsNot Nothing Then
                        If books.natureofcontents Is Nothing Then books.natureofcontents = New List(Of String)
                        books.natureofcontents.Add(dr_code.Detail)
                    End If
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "4" AndAlso o.Code = Mid(df.Subfield, 26, 1))
                    If dr_code IsNot Nothing Then
                        If books.natureofcontents Is Nothing Then books.natureofcontents = New List(Of String)
                        books.natureofcontents.Add(dr_code.Detail)
                    End If
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "4" AndAlso o.Code = Mid(df.Subfield, 27, 1))
                    If dr_code IsNot Nothing Then
                        If books.natureofcontents Is Nothing Then books.natureofcontents = New List(Of String)
                        books.natureofcontents.Add(dr_code.Detail)
                    End If
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "4" AndAlso o.Code = Mid(df.Subfield, 28, 1))
                    If dr_code IsNot Nothing Then
                        If books.natureofcontents Is Nothing Then books.natureofcontents = New List(Of String)
                        books.natureofcontents.Add(dr_code.Detail)
                    End If

                    '.. government publication 28
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "5" AndAlso o.Code = Mid(df.Subfield, 29, 1))
                    If dr_code IsNot Nothing Then
                        If books.governmentpublication Is Nothing Then books.governmentpublication = New List(Of String)
                        books.governmentpublication.Add(dr_code.Detail)
                    End If

                    '.. conference publication 29
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "6" AndAlso o.Code = Mid(df.Subfield, 30, 1))
                    If dr_code IsNot Nothing Then
                        If books.conferencepublication Is Nothing Then books.conferencepublication = New List(Of String)
                        books.conferencepublication.Add(dr_code.Detail)
                    End If

                    '.. festschrift 30
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "7" AndAlso o.Code = Mid(df.Subfield, 31, 1))
                    If dr_code IsNot Nothing Then
                        If books.festschrift Is Nothing Then books.festschrift = New List(Of String)
                        books.festschrift.Add(dr_code.Detail)
                    End If

                    '.. literaryform 34
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "10" AndAlso o.Code = Mid(df.Subfield, 34, 1))
                    If dr_code IsNot Nothing Then
                        If books.literaryform Is Nothing Then books.literaryform = New List(Of String)
                        books.literaryform.Add(dr_code.Detail)
                    End If

                    '.. biography 35
                    dr_code = dtCode008.FirstOrDefault(Function(o) o.TypeID = "11" AndAlso o.Code = Mid(df.Subfield, 35, 1))
                    If dr_code IsNot Nothing Then
                        If books.biography Is Nothing Then books.biography = New List(Of String)
                        books.biography.Add(dr_code.Detail)
                    End If
                End If

                'title only 245|a
                df = dtbib.FirstOrDefault(Function(o) o.TagID = "245")
                If df IsNot Nothing Then
                    ' The lookbehind keeps the text after the delimiter \x1F and code a, up to the
                    ' next control character, which is the next delimiter or the end of the field.
                    ' For example, "\x1FaThe cat /\x1FcX" gives "The cat /", which is stored as
                    ' "The cat".
                    Dim reg As String = Regex.Match(df.Subfield, "(?<=\x1F[a])[^\p{C}]+").ToString
                    If reg <> "" Then
                        reg = Regex.Replace(reg, "\s{2,}", " ").Replace("/", "").Trim
                        books.title_a = reg
                    End If
                End If

                'searchindex
                Dim aryindex As IndexType() = {IndexType.SUBJECT, IndexType.AUTHOR, IndexType.CALLNO,
                                               IndexType.ISBN, IndexType.PUBLISHER, IndexType.TITLE,
                                               IndexType.SERIES, _
                                               IndexType.CALLNODC, IndexType.CALLNOLC, IndexType.CALLNONLM, IndexType.CALLLOCAL}

                For Each ind As IndexType In aryindex
                    ' Policies for one IndexType are applied in table order, and more than one
                    ' policy can name the same tag.
                    Dim policy = IndexList.Where(Function(o) o.type = ind)
                    If policy Is Nothing OrElse policy.Count = 0 Then Continue For
                    For Each pc In policy
                        ' Every directory row with the policy's tag is used, so a repeated tag
                        ' such as 650 adds one entry per occurrence.
                        Dim df_ind = dtbib.Where(Function(o) o.TagID = pc.tagid)
                        If df_ind Is Nothing OrElse df_ind.Count = 0 Then Continue For
                        For Each dr In df_ind
                            df = dr
                            Dim reg As String
                            ' "All" keeps the whole field. Otherwise the subfield codes, with
                            ' commas and spaces removed, form a negated character class that
                            ' deletes every other subfield together with its text. For example,
                            ' "a, b" gives [^ab], so "\x1FaSmith\x1Fd1950-" becomes "\x1FaSmith".
                            If pc.subfield = "All" Then
                                reg = df.Subfield
                            Else
                                reg = Regex.Replace(df.Subfield, "\x1F[^" & pc.subfield.Replace(",", "").Replace(" ", "") & "][^\p{C}]+", "")
                            End If
                            '-------------------- Subject Headings --------------------
                            If ind = IndexType.SUBJECT Then
                                'main : \x1F[^vxyz]
                                reg = Regex.Replace(reg, "\x1F[^vxyz]", " ")
                                'subdivision - main entry : \x1F[vxyz]
                                reg = Regex.Replace(reg, "\x1F[vxyz]", " -- ")
                                'Trim and remove consecutive spaces
                                reg = Regex.Replace(reg, "\s{2,}", " ").Trim
                                If reg <> "" Then
                                    If books.subjectindex Is Nothing Then books.subjectindex = New List(Of String)
                                    If books.subjectalpha Is Nothing Then books.subjectalpha = New List(Of String)
                                    ' subjectindex and subjectalpha are appended together, so each
                                    ' lowercase copy stays at the same position as its original,
                                    ' and the duplicate check applies to the original text only.
                                    If books.subjectindex.Contains(reg) = False Then
                                        books.subjectindex.Add(reg)
                                        books.subjectalpha.Add(reg.ToLower)
                                    End If
                                End If

                                'subjectsubdiv
                                Dim mc As MatchCollection = Regex.Matches(df.Subfield, "(?<=\x1F[vxyz])[^\p{C}]+")
                                reg = String.Join(" ", mc.Cast(Of Match).Select(Function(o) o.ToString))
                                reg = Regex.Replace(reg, "\s{2,}", " ").Trim
                                If reg <> "" Then
                                    If books.subjectsubdiv Is Nothing Then books.subjectsubdiv = New List(Of String)
                                    If books.subjectsubdiv.Contains(reg) = False Then books.subjectsubdiv.Add(reg)
                                End If
                            Else
                                '-------------------- Index Field --------------------
                                'remove all subfields
                                reg = Regex.Replace(reg, "\x1F.", " ")
                                'Trim and remove consecutive spaces
                                reg = Regex.Replace(reg, "\s{2,}", " ").Trim
                                'only none empty string
                                If reg <> "" Then
                                    Select Case ind
                                        Case IndexType.AUTHOR
                                            If books.authorindex Is Nothing Then books.authorindex = New List(Of String)
                                            If books.authoralpha Is Nothing Then books.authoralpha = New List(Of String)
                                            If books.authorindex.Contains(reg) = False Then
                                                books.authorindex.Add(reg)
                                                books.authoralpha.Add(reg.ToLower)

                                                'main author - first 1XX
                                                If books.author = "" OrElse df.TagID = "100" OrElse df.TagID = "110" OrElse df.TagID = "111" OrElse df.TagID = "130" Then
                                                    books.author = reg
                                                End If
                                            End If
                                        Case IndexType.CALLNO
                                            If books.callnumberindex Is Nothing Then books.callnumberindex = New List(Of String)
                                            If books.callnumberindex.Contains(reg) = False Then
                                                books.callnumberindex.Add(reg)

                                                'main callnumber - first 090 else first 852
                                                If books.callnumber = "" Then books.callnumber = reg
                                            End If
                                        Case IndexType.ISBN
                                            If books.isbnissn Is Nothing Then books.isbnissn = New List(Of String)
                                            If books.isbnissntype Is Nothing Then books.isbnissntype = New List(Of String)
                                            If books.isbnissn.Contains(reg) = False Then
                                                books.isbnissn.Add(reg)
                                                ' isbnissntype gets "1" for tag 020 and "2" for any
                                                ' other tag. It is appended together with isbnissn,
                                                ' so the two lists keep matching positions.
                                                books.isbnissntype.Add(If(df.TagID = "020", "1", "2"))
                                            End If
                                        Case IndexType.PUBLISHER
                                            'main publisher - first 260
                                            If books.publisher = "" OrElse df.TagID = "260" Then books.publisher = reg
                                        Case IndexType.TITLE
                                            If books.titleindex Is Nothing Then books.titleindex = New List(Of String)
                                            If books.titlealpha Is Nothing Then books.titlealpha = New List(Of String)
                                            If books.titleindex.Contains(reg) = False Then
                                                books.titleindex.Add(reg)
                                                books.titlealpha.Add(reg.ToLower)

                                                'main title - first 245
                                                If books.title = "" OrElse df.TagID = "245" Then books.title = reg
                                            End If
                                        Case IndexType.SERIES
                                            If books.series Is Nothing Then books.series = New List(Of String)
                                            If books.series.Contains(reg) = False Then
                                                books.series.Add(reg)
                                            End If
                                        Case IndexType.CALLNODC
                                            If books.callnodc Is Nothing Then books.callnodc = New List(Of String)
                                            If books.callnodc.Contains(reg) = False Then books.callnodc.Add(reg)
                                        Case IndexType.CALLNOLC
                                            If books.callnolc Is Nothing Then books.callnolc = New List(Of String)
                                            If books.callnolc.Contains(reg) = False Then books.callnolc.Add(reg)
                                        Case IndexType.CALLNONLM
                                            If books.callnonlm Is Nothing Then books.callnonlm = New List(Of String)
                                            If books.callnonlm.Contains(reg) = False Then books.callnonlm.Add(reg)
                                        Case IndexType.CALLLOCAL
                                            If books.callnolocal Is Nothing Then books.callnolocal = New List(Of String)
                                            If books.callnolocal.Contains(reg) = False Then books.callnolocal.Add(reg)
                                    End Select
                                End If
                            End If
                        Next
                    Next
                Next

                ' Fields for which no policy or data matched are left as Nothing in the returned
                ' document.
                Return books
            Catch ex As Exception
                log.Log(String.Format("getMarcInfo({0}) - {1}", bibid, ex.Message))
                Return Nothing
            End Try
        End Function
#End Region

#End Region
    End Class
End Namespace
