' Keeps a Solr search index and the Oracle OPAC tables in step with one bibliographic or article
' record at a time, and shows every failure to the user in a message box. CreateIndex, UpdateIndex
' and UpdateItemLocation share one path. They connect to Solr, load the record's MARC rows into
' marcDict with getMarcDict, and map them through the lib_ipolicy rules into a MarcInfo with
' getMarcInfo. They then add locations, tags and authority links, post the document with SetBook,
' and rewrite lib_idxtitle and lib_opacindex with updateOpacIndex. The private fields marcDict,
' dtPolicy, dtCTRL008 and cnfirstsort carry state between these steps, so getMarcDict must run
' before getMarcInfo, and getMarcInfo before updateOpacIndex. UpdateIndex and UpdateItemLocation
' hand a record with status "0" or "2", or with no locations left, to RemoveIndex, which clears it
' from both stores.
Imports BelsaVik.Database
Imports System
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports SolrNet
Imports SolrNet.Commands.Parameters
Imports Microsoft.Practices.ServiceLocation
Imports SolrNet.Impl
Imports System.Linq
Imports Oracle.ManagedDataAccess.Client

Public Class SolrIndex

    ''' <summary>
    ''' Used by every query in the class; insertIDXTitle also opens and closes its connection
    ''' directly around a stored-procedure call.
    ''' </summary>
    Private db As New DbExecute
    ''' <summary>
    ''' Scratch buffer for the statement being built; the query methods assign it just before they
    ''' run it.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Normalized sort key of the first call number getMarcInfo meets. It is reset to "" at the
    ''' start of each getMarcInfo and written to call_number_sort by updateOpacIndex, so it belongs
    ''' to whichever record getMarcInfo read last.
    ''' </summary>
    Private cnfirstsort As String = ""
    ''' <summary>
    ''' MARC fields of the current record keyed by tag ("leader", "008", "245", ...), each list in
    ''' linenumber order with Chr(30) stripped. Each getMarcDict replaces it wholesale, and
    ''' getMarcInfo and updateOpacIndex read it.
    ''' </summary>
    Private marcDict As Dictionary(Of String, List(Of String))
    ''' <summary>
    ''' Rows of lib_ipolicy (type, tagid, subfield) that tell getMarcInfo which tags and subfields
    ''' feed which index list; reloaded on every getMarcDict.
    ''' </summary>
    Private dtPolicy As DataTable
    ''' <summary>
    ''' Code-to-text table for single 008 character positions, filtered in getMarcInfo by CTRLTYPEID
    ''' and CTRLCODE.
    ''' </summary>
    Private dtCTRL008 As DataTable


    ''' <summary>
    ''' Reads the usesolr parameter on every access. None of the methods in this class check it, so
    ''' callers decide whether indexing runs at all.
    ''' </summary>
    Public ReadOnly Property UseSolr() As Boolean
        Get
            Return Parameters.getParamBool("usesolr")
        End Get
    End Property

    ''' <summary>
    ''' Indexes a record for the first time. Returns False when Solr can't be reached, no MARC rows
    ''' exist, the mapping throws, the status is "0" or "2", or the Solr post or OPAC update fails.
    ''' The OPAC row is inserted before the status check, so a record refused for its status still
    ''' leaves a lib_opacindex row holding only id and mediatype.
    ''' </summary>
    Public Function CreateIndex(ByVal bibid As String, ByVal isArticle As Boolean) As Boolean
        If Not ConnectSolr() Then
            Return False
        End If

        If getMarcDict(bibid, isArticle) = False Then
            Return False
        End If

        ' Needs marcDict, dtPolicy and dtCTRL008 loaded by the getMarcDict call just above.
        Dim mInfo As MarcInfo = getMarcInfo(bibid, isArticle)
        If mInfo Is Nothing Then
            Return False
        End If

        'เพิ่ม OPAC Index
        InsertOpacIndex(bibid, mInfo.mediatype)

        ' Articles take locations from lib_srljfilter and source from tag 773, and their status is
        ' fixed to "1". Other records take locations and collections from their active items and
        ' their status from lib_bibinfo.
        If mInfo.mediatype = "9" Then
            getArticleLocation(mInfo)

            ' getArticleSource returns a list in every case, empty when its query fails, so an
            ' article with no readable 773 ends with an empty source.
            Dim source As List(Of String) = getArticleSource(bibid)
            If Not source Is Nothing Then
                mInfo.source = source
            End If

            mInfo.bibstatus = "1"
        Else
            getBibLocationCollection(mInfo)
            mInfo.bibstatus = getBibStatus(bibid)
        End If
        ' Both lookups append to lists that start empty on a freshly built MarcInfo.
        getTagIndex(mInfo)

        getAuthLink(mInfo)

        ' Status "0" or "2" stops indexing here with False; unlike UpdateIndex, this method
        ' removes nothing.
        If mInfo.bibstatus = "0" OrElse mInfo.bibstatus = "2" Then
            Return False
        End If

        ' The OPAC update runs only after the Solr add and its commit succeeded, and it reads the
        ' marcDict and cnfirstsort left by getMarcDict and getMarcInfo above.
        If SetBook(mInfo) Then
            If updateOpacIndex(bibid, mInfo.type, mInfo.mediatype) Then
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Rebuilds the Solr document and the OPAC row from the current MARC data. Old lib_idxtitle
    ''' rows are deleted first because updateOpacIndex only inserts title rows. If a later step
    ''' fails, those rows stay deleted until the next successful run.
    ''' </summary>
    Public Function UpdateIndex(ByVal bibid As String, ByVal isArticle As Boolean) As Boolean
        If Not ConnectSolr() Then
            Return False
        End If

        If Not removeIDXTitle(bibid) Then
            Return False
        End If

        If getMarcDict(bibid, isArticle) = False Then
            Return False
        End If

        ' Any exception inside getMarcInfo, such as a record without a leader, has already been
        ' shown there and comes back as Nothing.
        Dim mInfo As MarcInfo = getMarcInfo(bibid, isArticle)
        If mInfo Is Nothing Then
            Return False
        End If

        If mInfo.mediatype = "9" Then
            getArticleLocation(mInfo)

            Dim source As List(Of String) = getArticleSource(bibid)
            If Not source Is Nothing Then
                mInfo.source = source
            End If

            mInfo.bibstatus = "1"
        Else
            getBibLocationCollection(mInfo)
            mInfo.bibstatus = getBibStatus(bibid)
        End If
        getTagIndex(mInfo)

        getAuthLink(mInfo)

        'ถ้ารายการถูกลบไปแล้ว ให้ลบ index เก่าออกให้หมด
        If mInfo.bibstatus = "0" OrElse mInfo.bibstatus = "2" Then
            ' RemoveIndex reconnects, deletes the Solr document, clears the title rows again and
            ' retires the OPAC row; its result becomes this method's result.
            Return RemoveIndex(bibid, isArticle)
        End If

        ' Same closing order as CreateIndex: Solr add and commit first, then title rows and the
        ' OPAC row from marcDict.
        If SetBook(mInfo) Then
            If updateOpacIndex(bibid, mInfo.type, mInfo.mediatype) Then
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Deletes the Solr document by id and commits, then clears the title rows and retires the OPAC
    ''' row. Article rows leave lib_opacindex outright, while other records keep theirs with
    ''' bibstatusid "0". Each step ends the chain on failure, so a Solr error leaves the database as
    ''' it was.
    ''' </summary>
    Public Function RemoveIndex(ByVal bibid As String, ByVal isArticle As Boolean) As Boolean
        If Not ConnectSolr() Then
            Return False
        End If

        Try
            ' Resolves the ISolrOperations(Of Book) that ConnectSolr registered in the SolrNet
            ' container.
            Dim solr As ISolrOperations(Of Book) = ServiceLocator.Current.GetInstance(Of ISolrOperations(Of Book))()
            solr.Delete(bibid)
            ' The delete is sent first and then made visible by the separate commit request.
            Commit()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

        If Not removeIDXTitle(bibid) Then
            Return False
        End If

        'แก้ opac index isbn 
        If isArticle Then
            If Not removeArticleOpac(bibid) Then
                Return False
            End If
        Else
            If Not removeBibOpac(bibid) Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Refreshes only holdings data (locations, collections and, for articles, the source) in the
    ''' stored Solr document, without reading MARC into it. The document fetched from Solr is the
    ''' base. When none exists, it first tries a full UpdateIndex; if that also fails, it asks the
    ''' user to re-save the record and opens the MARC editor on it.
    ''' </summary>
    Public Function UpdateItemLocation(ByVal bibid As String, ByVal isArticle As Boolean) As Boolean
        If Not ConnectSolr() Then
            Return False
        End If

        ' GetBook returns an empty Book whose id is Nothing both when nothing matches and when the
        ' query throws, so either case takes the branch below.
        Dim book As Book = GetBook(bibid)
        If book.id Is Nothing OrElse book.id = "" Then
            'หรืออาจจะไม่ให้ทำอันนี้ กำหนดให้บันทึก เพื่อให้ index ใหม่ก่อน แล้วค่อยแก้รายการทรัพยากร
            If UpdateIndex(bibid, isArticle) Then
                book = GetBook(bibid)
            Else
                MessageBox.Show("กรุณาทำการบันทึกที่หน้าแก้ไขระเบียนบรรณานุกรมนี้อีกครั้ง ก่อนทำการแก้ไขรายการทรัพยากร", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' The editor is loaded by reflection from Cataloging\Cataloging.exe under the
                ' application's folder.
                Dim asm As Reflection.Assembly = Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
                If Not asm Is Nothing Then
                    ' The type name is the assembly's simple name plus ".FrmMarcEditor". GetType
                    ' returns Nothing when that type is absent, and IsAssignableFrom(Nothing) is
                    ' False, so no form opens then.
                    Dim tForm As Type = asm.GetType(asm.GetName.Name & ".FrmMarcEditor")
                    Dim itfMarc As Boolean = GetType(ItfMarcEditor).IsAssignableFrom(tForm)
                    If itfMarc = True Then
                        'ถ้ามี interface นี้แสดงว่า class ที่ใช้เป็น window form
                        Dim formObj As ItfMarcEditor = CType(Activator.CreateInstance(tForm), ItfMarcEditor)
                        ' getForm builds the editor for this bibid in EditBib mode, and the form
                        ' is shown maximized inside the main MDI window.
                        Dim frmMarc As Form = formObj.getForm(bibid, OpenBibMode.EditBib)
                        frmMarc.MdiParent = PublicVar.MainForm
                        frmMarc.WindowState = FormWindowState.Maximized
                        frmMarc.Show()
                    End If
                End If
                ' Returns False even after opening the editor, because no index was written.
                Return False
            End If
        End If

        ' Starts from the stored Solr fields, so titles, subjects, tags and authority links stay
        ' as last indexed and only the lists refreshed below change.
        Dim mInfo As MarcInfo = getMarcInfoFromBook(book)
        ' The stored mediatype is "9" only for documents that getMarcInfo built from an article.
        If mInfo.mediatype = "9" Then
            getArticleLocation(mInfo)

            Dim source As List(Of String) = getArticleSource(bibid)
            If Not source Is Nothing Then
                mInfo.source = source
            End If
        Else
            ' On a query error the lists keep the values copied from Solr, because
            ' getBibLocationCollection clears them only when the query succeeds.
            getBibLocationCollection(mInfo)
        End If

        'ถ้ารายการถูกลบไปแล้ว ให้ลบ index เก่าออกให้หมด
        If mInfo.location.Count = 0 Then
            ' An empty location list means no active items (or no filter rows for an article) are
            ' left, so the record leaves Solr and the OPAC.
            Return RemoveIndex(bibid, isArticle)
        End If

        If SetBook(mInfo) Then
            ' updateOpacIndex builds title rows and OPAC columns from marcDict, so this record's
            ' MARC rows must be loaded even though the Solr document above was built without them.
            If Not getMarcDict(bibid, isArticle) Then
                Return False
            End If
            ' getMarcInfo sets cnfirstsort for this record, and old title rows are removed
            ' because updateOpacIndex only appends them.
            If getMarcInfo(bibid, isArticle) Is Nothing OrElse Not removeIDXTitle(bibid) Then
                Return False
            End If
            If updateOpacIndex(bibid, mInfo.type, mInfo.mediatype) Then
                Return True
            End If
        End If

        Return False
    End Function

    Public Function ExistBib(ByVal bibid As String) As Boolean
        If Not ConnectSolr() Then
            Return False
        End If

        Try
            Dim book As Book = GetBook(bibid)
            ' Comparing the ids makes the empty Book from a miss or a query error give False.
            Return bibid = book.id
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' A per-user registry value under ElveRix\Solr overrides the solrurl parameter. An empty
    ''' value falls back to the parameter.
    ''' </summary>
    Private Function solrUrl() As String
        Dim url As String = GetSetting("ElveRix", "Solr", "solrurl")
        If url = "" Then url = Parameters.getParam("solrurl")
        Return url
    End Function

    ''' <summary>
    ''' The per-user useproxy value under ElveRix\Solr, False when it was never saved.
    ''' </summary>
    Private Function solrUseProxy() As Boolean
        ' The stored text is converted with CType to Boolean, so "True" or "false" in any letter
        ' case both work.
        Return CType(GetSetting("ElveRix", "Solr", "useproxy", "false"), Boolean)
    End Function

    ''' <summary>
    ''' Registers a SolrNet connection for Book in the global container. A second Init for Book
    ''' throws with a message ending in "already registered in container", which counts as success.
    ''' The URL and proxy choice of the first successful call therefore stay in force for the
    ''' process, while Commit reads them again on each call.
    ''' </summary>
    Private Function ConnectSolr() As Boolean
        Dim url As String = solrUrl()

        Dim useproxy As Boolean = solrUseProxy()
        Try
            If useproxy Then
                ' With useproxy set, SolrNet builds its requests through mySolrWebRequestFactory.
                Dim solrConnection As SolrNet.Impl.SolrConnection = New SolrNet.Impl.SolrConnection(url) With {.HttpWebRequestFactory = New mySolrWebRequestFactory()}
                SolrNet.Startup.Init(Of Book)(solrConnection)
            Else
                Dim solrConnection As New SolrNet.Impl.SolrConnection(url)
                SolrNet.Startup.Init(Of Book)(solrConnection)
            End If
            Return True
        Catch ex As Exception
            ' Any other failure is shown with the exception text and reported as False, so callers
            ' stop before touching the database.
            If ex.Message.EndsWith("already registered in container") Then
                Return True
            Else
                MessageBox.Show("ไม่สามารถเชื่อมต่อ Solr Server ได้" & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End Try
    End Function

#Region "Private Functions"
    ''' <summary>
    ''' Values run 0 to 7 in declaration order, and getMarcInfo stores CInt of the value as
    ''' mediatype, so Book becomes "1" and Mixed "7". Articles use "9", outside this range.
    ''' </summary>
    Friend Enum MatterialType
        Unknow
        Book
        Serial
        Music
        Map
        Visual
        ComputerFile
        Mixed
    End Enum

    ''' <summary>
    ''' Flat carrier for one record's indexed values. SetBook copies it field by field into a Book,
    ''' and getMarcInfoFromBook rebuilds one from a Book. Scalars start as "" and lists start empty,
    ''' so the code here appends or compares with "" without null checks.
    ''' </summary>
    Friend Class MarcInfo
        Public id As String = ""
        Public type As String = ""
        Public title As String = ""
        Public author As String = ""
        Public publisher As String = ""
        Public callnumber As String = ""
        Public mediatype As String = ""
        Public placepb As String = ""
        Public pubyear As String = ""
        Public lang As String = ""
        ''' <summary>
        ''' 773 texts for articles; stays empty for other records.
        ''' </summary>
        Public source As New List(Of String)
        Public isbnissn As New List(Of String)
        Public isbnissntype As New List(Of String)
        Public bibstatus As String = ""

        Public titleindex As New List(Of String)
        Public title_a As String = ""
        Public authorindex As New List(Of String)
        Public subjectindex As New List(Of String)
        Public tagsindex As New List(Of String)
        Public subjectsubdiv As New List(Of String)
        ''' <summary>
        ''' Distinct location ids; UpdateItemLocation treats an empty list as a record with nothing
        ''' left to show.
        ''' </summary>
        Public location As New List(Of String)

        Public collection As New List(Of String)
        Public callnumberindex As New List(Of String)
        Public dateentered As String = ""

        Public Region As New List(Of String)
        Public Era As New List(Of String)
        Public CallNoLC As New List(Of String)
        Public CallNoDC As New List(Of String)
        Public CallNoNLM As New List(Of String)

        Public Illustrations As New List(Of String)
        Public TargetAudience As New List(Of String)
        Public FormofItem As New List(Of String)
        Public NatureOfContents As New List(Of String)
        Public GovernmentPublication As New List(Of String)
        Public ConferencePublication As New List(Of String)
        Public Festschrift As New List(Of String)
        Public LiteraryForm As New List(Of String)
        Public Biography As New List(Of String)

        ''' <summary>
        ''' Lower-cased copies of titleindex, authorindex and subjectindex entries. Each is added in
        ''' the same step as its original, so each pair lines up entry for entry.
        ''' </summary>
        Public titlealpha As New List(Of String)
        Public authoralpha As New List(Of String)
        Public subjectalpha As New List(Of String)
        Public authlink As New List(Of String)
    End Class

    ''' <summary>
    ''' Classifies by the leader's type-of-record character (zero-based position 6, Mid's seventh)
    ''' and, for text, by the bibliographic level (position 7). For example, leader "00000nam
    ''' a2200000 a 4500" gives "a" and "m", hence Book, and "a" with "s" gives Serial. "t" with "s"
    ''' fits neither text branch and stays Unknow, as does a leader shorter than eight characters.
    ''' </summary>
    Private Function getMattype(ByVal ldr As String) As MatterialType
        Dim m As MatterialType = MatterialType.Unknow

        Dim tldr As String = Mid(ldr, 7, 1)
        Dim sldr As String = Mid(ldr, 8, 1)

        If tldr = "c" Or tldr = "d" Or tldr = "i" Or tldr = "j" Then
            m = MatterialType.Music
        ElseIf tldr = "e" Or tldr = "f" Then
            m = MatterialType.Map
        ElseIf tldr = "g" Or tldr = "k" Or tldr = "o" Or tldr = "r" Then
            m = MatterialType.Visual
        ElseIf tldr = "m" Then
            m = MatterialType.ComputerFile
        ElseIf tldr = "p" Then
            m = MatterialType.Mixed
        ElseIf (tldr = "a" Or tldr = "t") And (sldr = "a" Or sldr = "c" Or sldr = "d" Or sldr = "m") Then
            m = MatterialType.Book
        ElseIf tldr = "a" And (sldr = "b" Or sldr = "i" Or sldr = "s") Then
            m = MatterialType.Serial
        End If

        Return m
    End Function

    ''' <summary>
    ''' Deletes every lib_idxtitle row of the record. DbExecute's error text, empty on success,
    ''' decides the result.
    ''' </summary>
    Private Function removeIDXTitle(ByVal bibid As String) As Boolean
        db.Execute("delete from lib_idxtitle where bibid=:BibID", New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError
        If err <> "" Then
            MessageBox.Show("ไม่สามารถปรับปรุงดัชนีสืบค้นได้ เนื่องจาก : " & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Keeps the bibliographic OPAC row but sets its bibstatusid to "0".
    ''' </summary>
    Private Function removeBibOpac(ByVal bibid As String) As Boolean
        db.Execute("update lib_opacindex set bibstatusid=:BibStatus where id=:BibID", New SQLParam(":BibStatus", "0", OracleDbType.Varchar2, 100), New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError
        If err <> "" Then
            MessageBox.Show("ไม่สามารถปรับปรุงดัชนีสืบค้น OPAC ได้ เนื่องจาก : " & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Article OPAC rows are deleted outright rather than marked.
    ''' </summary>
    Private Function removeArticleOpac(ByVal bibid As String) As Boolean
        db.Execute("delete from lib_opacindex where id=:BibID", New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError
        If err <> "" Then
            MessageBox.Show("ไม่สามารถปรับปรุงดัชนีสืบค้น OPAC ได้ เนื่องจาก : " & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Loads the leader and every tag row of the record into marcDict, from the article tables when
    ''' isArticle is set and the bibliographic tables otherwise, and reloads both lookup tables.
    ''' Returns False when no row comes back at all, and also when anything throws, after showing
    ''' the message.
    ''' </summary>
    Private Function getMarcDict(ByVal bibid As String, ByVal isArticle As Boolean) As Boolean
        Try

            If isArticle Then
                strSQL = "select * from ( "
                strSQL &= "select 'leader' tagid, '' indicator1, '' indicator2, leader subfield, 0 linenumber from lib_srljmarcindex where jmarcid=:LeaderID "
                strSQL &= "union all "
                strSQL &= "select tagid, indicator1, indicator2, to_char(subfield), linenumber from lib_srljtaglist where jmarcid=:BibID "
                ' decode maps only the leader to '000' and leaves other tags NULL, and Oracle
                ' sorts NULL last in ascending order. The leader therefore comes first, and the
                ' rest follow in linenumber order.
                strSQL &= ") order by decode(tagid, 'leader', '000'), linenumber"
            Else
                strSQL = "select * from ( "
                strSQL &= "select 'leader' tagid, '' indicator1, '' indicator2, leader subfield, 0 linenumber from lib_bibleader where bibid=:LeaderID "
                strSQL &= "union all "
                strSQL &= "select tagid, indicator1, indicator2, to_char(subfield), linenumber from lib_bibdirdf where bibid=:BibID "
                strSQL &= ") order by decode(tagid, 'leader', '000'), linenumber "
            End If

            ' Both binds carry the same id, one for the leader query and one for the tag query.
            Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":LeaderID", bibid, OracleDbType.Varchar2, 100), New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100))
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Return False
            End If
            ' A new dictionary per call, so an earlier record's tags never linger; a repeated tag
            ' collects all its fields in one list in row order.
            marcDict = New Dictionary(Of String, List(Of String))
            For Each dr As DataRow In dt.Rows
                If Not marcDict.ContainsKey(dr("tagid").ToString) Then
                    marcDict.Add(dr("tagid").ToString, New List(Of String))
                End If
                ' Chr(30) is stripped so the regexes and Solr text below never carry it.
                marcDict(dr("tagid").ToString).Add(dr("subfield").ToString.Replace(Chr(30), ""))
            Next

            ' Reloaded for every record, so changes to the policy or the 008 codes apply on the
            ' next indexing run.
            dtPolicy = db.GetRows("select type, tagid, subfield from lib_ipolicy")

            dtCTRL008 = db.GetRows("select CTRLTYPEID, CTRLCODE, CTRLDETAIL from LIB_CATCTRL008")

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a MarcInfo from marcDict, dtPolicy and dtCTRL008, and resets cnfirstsort as a side
    ''' effect. Any exception that escapes the inner handlers, such as a non-article record with no
    ''' leader key, is shown and gives Nothing, which every caller treats as failure.
    ''' </summary>
    Private Function getMarcInfo(ByVal bibid As String, ByVal isArticle As Boolean) As MarcInfo
        Try
            Dim mInfo As New MarcInfo
            Dim stmp As String = ""
            cnfirstsort = ""
            mInfo.id = bibid
            ' Articles are fixed to mediatype "9" and type "2". Other records get type "1" and a
            ' mediatype from the leader; a Serial, for instance, gives "2".
            If isArticle Then
                mInfo.mediatype = "9"
                mInfo.type = "2"
            Else
                mInfo.mediatype = CInt(getMattype(marcDict("leader")(0))).ToString
                mInfo.type = "1"
            End If

            Dim rs() As DataRow

            ' Mid positions are one-based. lang is 008/35-37, placepb is 008/15-17, dateentered is
            ' 008/00-05 and pubyear is 008/07-10. A pubyear such as "19uu" fails IsNumeric and
            ' becomes "n.d.".
            If marcDict.ContainsKey("008") Then
                mInfo.lang = Mid(marcDict("008")(0), 36, 3)
                mInfo.placepb = Mid(marcDict("008")(0), 16, 3)
                mInfo.dateentered = Mid(marcDict("008")(0), 1, 6)
                mInfo.pubyear = Mid(marcDict("008")(0), 8, 4)
                If Not IsNumeric(mInfo.pubyear) Then mInfo.pubyear = "n.d."

                ' Each 008 position below is looked up on its own, and a blank character is
                ' skipped. When no dtCTRL008 row matches, rs(0) throws and the empty Catch drops
                ' just that position, so one unknown code never stops the rest. The type id chosen
                ' for each position decides which list receives the CTRLDETAIL text.
                Try
                    If Mid(marcDict("008")(0), 19, 1).Replace(" ", "") <> "" Then
                        ' Mid positions 19 to 22 all use type '1' and each may add an entry, so
                        ' Illustrations can hold up to four.
                        rs = dtCTRL008.Select("CTRLTYPEID='1' AND CTRLCODE='" & Mid(marcDict("008")(0), 19, 1).Replace(" ", "") & "'")
                        mInfo.Illustrations.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Mid(marcDict("008")(0), 20, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='1' AND CTRLCODE='" & Mid(marcDict("008")(0), 20, 1).Replace(" ", "") & "'")
                        mInfo.Illustrations.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Mid(marcDict("008")(0), 21, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='1' AND CTRLCODE='" & Mid(marcDict("008")(0), 21, 1).Replace(" ", "") & "'")
                        mInfo.Illustrations.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Mid(marcDict("008")(0), 22, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='1' AND CTRLCODE='" & Mid(marcDict("008")(0), 22, 1).Replace(" ", "") & "'")
                        mInfo.Illustrations.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Mid(marcDict("008")(0), 23, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='2' AND CTRLCODE='" & Mid(marcDict("008")(0), 23, 1).Replace(" ", "") & "'")
                        mInfo.TargetAudience.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Mid(marcDict("008")(0), 24, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='3' AND CTRLCODE='" & Mid(marcDict("008")(0), 24, 1).Replace(" ", "") & "'")
                        mInfo.FormofItem.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                ' Mid positions 25 to 28 all use type '4', so NatureOfContents can likewise hold
                ' up to four entries.
                Try
                    If Mid(marcDict("008")(0), 25, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='4' AND CTRLCODE='" & Mid(marcDict("008")(0), 25, 1).Replace(" ", "") & "'")
                        mInfo.NatureOfContents.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Mid(marcDict("008")(0), 26, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='4' AND CTRLCODE='" & Mid(marcDict("008")(0), 26, 1).Replace(" ", "") & "'")
                        mInfo.NatureOfContents.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Mid(marcDict("008")(0), 27, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='4' AND CTRLCODE='" & Mid(marcDict("008")(0), 27, 1).Replace(" ", "") & "'")
                        mInfo.NatureOfContents.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Mid(marcDict("008")(0), 28, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='4' AND CTRLCODE='" & Mid(marcDict("008")(0), 28, 1).Replace(" ", "") & "'")
                        mInfo.NatureOfContents.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Mid(marcDict("008")(0), 29, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='5' AND CTRLCODE='" & Mid(marcDict("008")(0), 29, 1).Replace(" ", "") & "'")
                        mInfo.GovernmentPublication.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Mid(marcDict("008")(0), 30, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='6' AND CTRLCODE='" & Mid(marcDict("008")(0), 30, 1).Replace(" ", "") & "'")
                        mInfo.ConferencePublication.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Mid(marcDict("008")(0), 31, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='7' AND CTRLCODE='" & Mid(marcDict("008")(0), 31, 1).Replace(" ", "") & "'")
                        mInfo.Festschrift.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                ' Mid positions 32 and 33 are not read; 34 and 35 use types '10' and '11'.
                Try
                    If Mid(marcDict("008")(0), 34, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='10' AND CTRLCODE='" & Mid(marcDict("008")(0), 34, 1).Replace(" ", "") & "'")
                        mInfo.LiteraryForm.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

                Try
                    If Mid(marcDict("008")(0), 35, 1).Replace(" ", "") <> "" Then
                        rs = dtCTRL008.Select("CTRLTYPEID='11' AND CTRLCODE='" & Mid(marcDict("008")(0), 35, 1).Replace(" ", "") & "'")
                        mInfo.Biography.Add(rs(0)("CTRLDETAIL").ToString)
                    End If
                Catch ex As Exception

                End Try

            End If

            ' Each tag key is visited once. Only tags with rows in dtPolicy reach the index lists,
            ' and a tag with several policy rows feeds each of them in turn.
            For Each li As KeyValuePair(Of String, List(Of String)) In marcDict
                'ของ title
                If li.Key = "245" And mInfo.title_a = "" Then
                    For Each mat As Match In Regex.Matches(li.Value(0), "(?<=\x1F[a])[^\p{C}]+")
                        stmp = Regex.Replace(mat.ToString, "\s{2,}", " ").Replace("/", "").Trim
                        If stmp <> "" Then
                            mInfo.title_a = stmp
                        End If
                    Next
                End If

                ' The tag is spliced into the filter text, and a tag without a policy row is
                ' skipped entirely.
                rs = dtPolicy.Select("tagid='" & li.Key & "'")
                If rs.Length = 0 Then
                    Continue For
                End If
                For Each dr As DataRow In rs
                    ' "All" takes every subfield of the field. Any other value is a list of
                    ' subfield codes such as "a,b", with commas and spaces removed to form a regex
                    ' character class.
                    If dr("subfield").ToString = "All" Then
                        For Each val As String In li.Value
                            If dr("type").ToString = "SUBJECT" Then
                                'แก้ให้เอา $a $b $c $d $e $f $g $h $j รวมถึง subfield อื่น ๆ ยกเว้น $v $x $y $z ด้วย
                                stmp = Regex.Replace(val, "\x1F[^vxyz]", " ")
                                ' Delimiters of $v $x $y $z become " -- " joins, and the other
                                ' delimiters become spaces. So "\x1FaThailand\x1FxHistory\x1FyTo
                                ' 1782" becomes "Thailand -- History -- To 1782" once the spaces
                                ' are squeezed and trimmed.
                                stmp = Regex.Replace(stmp, "\x1F[vxyz]", " -- ")
                                stmp = Regex.Replace(stmp, "\s{2,}", " ").Trim
                                If stmp <> "" Then
                                    mInfo.subjectindex.Add(stmp)
                                    mInfo.subjectalpha.Add(stmp.ToLower.Trim)
                                End If
                                'แก้ให้เลือกเฉพาะ $v $x $y $z มาใส่ index แยก
                                For Each mat As Match In Regex.Matches(val, "(?<=\x1F[vxyz])[^\p{C}]+")
                                    ' Each subdivision text goes to subjectsubdiv only once across
                                    ' the whole record, so "History" from two headings is stored
                                    ' once; the heading lists themselves keep duplicates.
                                    stmp = Regex.Replace(mat.ToString, "\s{2,}", " ").Trim
                                    If stmp <> "" Then
                                        If Not mInfo.subjectsubdiv.Contains(stmp) Then
                                            mInfo.subjectsubdiv.Add(stmp)
                                        End If
                                    End If
                                Next
                            Else
                                ' For types other than SUBJECT, every delimiter and its code
                                ' become a space, so "\x1FaSmith, John,\x1Fd1950-" gives "Smith,
                                ' John, 1950-".
                                stmp = Regex.Replace(val, "\x1F.", " ")
                                stmp = Regex.Replace(stmp, "\s{2,}", " ").Trim
                                If stmp <> "" Then
                                    ' The first non-blank value of each type fills the matching
                                    ' single-valued field (author, callnumber, publisher, title);
                                    ' later values go only to the lists. JOURNAL rows match but
                                    ' add nothing.
                                    Select Case dr("type").ToString
                                        Case "AUTHOR"
                                            mInfo.authorindex.Add(stmp)
                                            mInfo.authoralpha.Add(stmp.ToLower.Trim)
                                            If mInfo.author = "" Then
                                                mInfo.author = stmp
                                            End If
                                        Case "CALLNO"
                                            mInfo.callnumberindex.Add(stmp)
                                            If mInfo.callnumber = "" Then
                                                'สร้าง First Sort
                                                mInfo.callnumber = stmp
                                                ' The first call number also sets cnfirstsort: from
                                                ' tag 082 through CallNo.normalizedDC, and from any
                                                ' other tag through CallNo.normalizedLC.
                                                If li.Key = "082" Then
                                                    cnfirstsort = CallNo.normalizedDC(stmp)
                                                Else
                                                    cnfirstsort = CallNo.normalizedLC(stmp)
                                                End If
                                            End If
                                        Case "ISBN"
                                            mInfo.isbnissn.Add(stmp)
                                            ' isbnissntype pairs entry for entry with isbnissn:
                                            ' "1" for tag 020, and "2" for any other tag the
                                            ' policy marks ISBN.
                                            mInfo.isbnissntype.Add(If(dr("tagid").ToString = "020", "1", "2"))
                                        Case "JOURNAL"
                                        Case "PUBLISHER"
                                            If mInfo.publisher = "" Then
                                                mInfo.publisher = stmp
                                            End If
                                        Case "TITLE"
                                            mInfo.titleindex.Add(stmp)
                                            mInfo.titlealpha.Add(stmp.ToLower.Trim)
                                            If mInfo.title = "" Then
                                                mInfo.title = stmp
                                            End If
                                    End Select
                                End If
                            End If
                        Next
                    Else
                        For Each val As String In li.Value
                            If dr("type").ToString = "SUBJECT" Then
                                stmp = ""
                                ' This pattern keeps the code letter in the match, so Substring(1)
                                ' is the text and the first character picks the joiner. With
                                ' subfields "a,x", "\x1FaRice\x1FxMarketing" gives "Rice --
                                ' Marketing".
                                For Each mat As Match In Regex.Matches(val, "(?<=\x1F)[" & dr("subfield").ToString.Replace(",", "").Replace(" ", "") & "][^\p{C}]+")
                                    If mat.ToString.Substring(1).Trim <> "" Then
                                        If Regex.IsMatch(mat.ToString.Substring(0, 1), "[vxyz]") Then
                                            stmp &= " -- " & mat.ToString.Substring(1)
                                        Else
                                            stmp &= " " & mat.ToString.Substring(1)
                                        End If
                                    End If
                                Next
                                stmp = Regex.Replace(stmp, "\s{2,}", " ").Trim
                                If stmp <> "" Then
                                    mInfo.subjectindex.Add(stmp)
                                    mInfo.subjectalpha.Add(stmp.ToLower.Trim)
                                End If
                                ' Subdivisions are gathered from every $v $x $y $z whatever the
                                ' policy lists, with the same record-wide removal of repeats.
                                For Each mat As Match In Regex.Matches(val, "(?<=\x1F[vxyz])[^\p{C}]+")
                                    stmp = Regex.Replace(mat.ToString, "\s{2,}", " ").Trim
                                    If stmp <> "" Then
                                        If Not mInfo.subjectsubdiv.Contains(stmp) Then
                                            mInfo.subjectsubdiv.Add(stmp)
                                        End If
                                    End If
                                Next
                            Else
                                stmp = ""
                                ' The lookbehind leaves the code out of the match, and the pieces
                                ' are joined with single spaces. With subfields "a,b", "\x1FaTitle
                                ' :\x1FbSubtitle" gives "Title : Subtitle".
                                For Each mat As Match In Regex.Matches(val, "(?<=\x1F[" & dr("subfield").ToString.Replace(",", "").Replace(" ", "") & "])[^\p{C}]+")
                                    If mat.ToString.Trim <> "" Then
                                        stmp &= " " & mat.ToString
                                    End If
                                Next
                                stmp = Regex.Replace(stmp, "\s{2,}", " ").Trim
                                If stmp <> "" Then
                                    Select Case dr("type").ToString
                                        Case "AUTHOR"
                                            mInfo.authorindex.Add(stmp)
                                            mInfo.authoralpha.Add(stmp.ToLower.Trim)
                                            If mInfo.author = "" Then
                                                mInfo.author = stmp
                                            End If
                                        ' On this path, CALLLOCAL, CALLNODC, CALLNOLC and
                                        ' CALLNONLM rows also count as call numbers. They feed
                                        ' callnumberindex and the first-call-number sort key just
                                        ' as CALLNO does.
                                        Case "CALLNO", "CALLLOCAL", "CALLNODC", "CALLNOLC", "CALLNONLM"
                                            mInfo.callnumberindex.Add(stmp)
                                            If mInfo.callnumber = "" Then
                                                'สร้าง First Sort
                                                mInfo.callnumber = stmp
                                                If li.Key = "082" Then
                                                    cnfirstsort = CallNo.normalizedDC(stmp)
                                                Else
                                                    cnfirstsort = CallNo.normalizedLC(stmp)
                                                End If
                                            End If
                                        Case "ISBN"
                                            mInfo.isbnissn.Add(stmp)
                                            mInfo.isbnissntype.Add(If(dr("tagid").ToString = "020", "1", "2"))
                                        Case "JOURNAL"
                                        Case "PUBLISHER"
                                            If mInfo.publisher = "" Then
                                                mInfo.publisher = stmp
                                            End If
                                        Case "TITLE"
                                            mInfo.titleindex.Add(stmp)
                                            mInfo.titlealpha.Add(stmp.ToLower.Trim)
                                            If mInfo.title = "" Then
                                                mInfo.title = stmp
                                            End If
                                    End Select
                                End If
                            End If
                        Next
                    End If
                Next
            Next

            Return mInfo
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Copies a stored Solr document back into a MarcInfo. Every Nothing from a field missing in
    ''' Solr becomes "" or an empty list, so later code can append to and count the lists without
    ''' null checks.
    ''' </summary>
    Private Function getMarcInfoFromBook(ByVal book As Book) As MarcInfo
        Dim m As New MarcInfo

        m.id = If(book.id, "")
        m.type = If(book.type, "")
        m.title = If(book.title, "")
        m.author = If(book.author, "")
        m.publisher = If(book.publisher, "")
        m.callnumber = If(book.callnumber, "")
        m.mediatype = If(book.mediatype, "")
        m.placepb = If(book.placepb, "")
        m.pubyear = If(book.pubyear, "")
        m.lang = If(book.lang, "")

        m.source = (If(book.source, New String() {})).ToList
        m.isbnissn = (If(book.isbnissn, New String() {})).ToList
        m.isbnissntype = (If(book.isbnissntype, New String() {})).ToList

        m.bibstatus = If(book.bibstatus, "")

        m.titleindex = (If(book.titleindex, New String() {})).ToList
        m.title_a = If(book.title_a, "")
        m.authorindex = (If(book.authorindex, New String() {})).ToList
        m.subjectindex = (If(book.subjectindex, New String() {})).ToList
        m.tagsindex = (If(book.tagsindex, New String() {})).ToList
        m.subjectsubdiv = (If(book.subjectsubdiv, New String() {})).ToList
        m.location = (If(book.location, New String() {})).ToList

        m.collection = (If(book.collection, New String() {})).ToList
        m.callnumberindex = (If(book.callnumberindex, New String() {})).ToList
        m.dateentered = If(book.dateentered, "")

        m.authlink = (If(book.authlink, New String() {})).ToList

        m.Region = (If(book.region, New String() {})).ToList
        m.Era = (If(book.era, New String() {})).ToList
        m.CallNoLC = (If(book.callnolc, New String() {})).ToList
        m.CallNoDC = (If(book.callnodc, New String() {})).ToList
        m.CallNoNLM = (If(book.callnonlm, New String() {})).ToList

        m.Illustrations = (If(book.illustrations, New String() {})).ToList
        m.TargetAudience = (If(book.targetaudience, New String() {})).ToList
        m.FormofItem = (If(book.formofitem, New String() {})).ToList
        m.NatureOfContents = (If(book.natureofcontents, New String() {})).ToList
        m.GovernmentPublication = (If(book.governmentpublication, New String() {})).ToList
        m.ConferencePublication = (If(book.conferencepublication, New String() {})).ToList
        m.Festschrift = (If(book.festschrift, New String() {})).ToList
        m.LiteraryForm = (If(book.literaryform, New String() {})).ToList
        m.Biography = (If(book.biography, New String() {})).ToList

        m.titlealpha = (If(book.titlealpha, New String() {})).ToList
        m.authoralpha = (If(book.authoralpha, New String() {})).ToList
        m.subjectalpha = (If(book.subjectalpha, New String() {})).ToList

        Return m
    End Function

    ''' <summary>
    ''' Adds one lib_idxtitle row through the stored procedure IDXTITLE_FNC.SAVE_TITLE, opening db's
    ''' connection for the call and closing it on success and on error. Returns False when the
    ''' connection won't open or the call throws, after showing the error.
    ''' </summary>
    Private Function insertIDXTitle(ByVal V_BIBID As String, ByVal V_TITLE As String, ByRef V_TAGID As String, ByRef V_TYPE As String) As Boolean
        If db.OpenConn Then
            Try
                Dim cmd As OracleCommand

                cmd = New OracleCommand("IDXTITLE_FNC.SAVE_TITLE", db.Conn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CreateParameter()
                cmd.Parameters.Add("V_BIBID", OracleDbType.Long).Value = V_BIBID
                cmd.Parameters.Add("V_TITLE", OracleDbType.Long).Value = V_TITLE
                cmd.Parameters.Add("V_TAGID", OracleDbType.Long).Value = V_TAGID
                cmd.Parameters.Add("V_TYPE", OracleDbType.Long).Value = V_TYPE

                cmd.ExecuteNonQuery()
                cmd.Dispose()
                db.CloseConn()
                Return True
            Catch ex As Exception
                db.CloseConn()
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Creates the lib_opacindex row with only id and mediatype for updateOpacIndex to fill later.
    ''' An error is shown but not returned, so CreateIndex carries on.
    ''' </summary>
    Private Sub InsertOpacIndex(ByVal bibID As String, ByVal mediaType As String)
        db.Execute("insert into lib_opacindex(id, mediatype) values(:BibID, :Media)", New SQLParam(":BibID", bibID, OracleDbType.Varchar2, 100), New SQLParam(":Media", mediaType, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError
        If err <> "" Then
            MessageBox.Show("ไม่สามารถบันทึก OPAC Index ได้ เนื่องจาก : " & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Writes two things from marcDict: title rows for tags 130, 210, 240, 245, 246 and 440, and
    ''' the summary columns of the record's lib_opacindex row. The title part never fails the
    ''' method; a row that fails is reported by insertIDXTitle, and the loop goes on. Only the error
    ''' from the row update decides the result.
    ''' </summary>
    Private Function updateOpacIndex(ByVal bibid As String, ByVal type As String, ByVal mediatype As String) As Boolean
        '1. index title 
        Try
            For Each li As KeyValuePair(Of String, List(Of String)) In marcDict
                If Regex.IsMatch(li.Key, "(130)|(210)|(240)|(245)|(246)|(440)") Then
                    For Each val As String In li.Value
                        ' The raw stored field, delimiters included, is passed as the title, with
                        ' the tag and the type "1" or "2" set in getMarcInfo.
                        insertIDXTitle(bibid, val, li.Key, type)
                    Next
                End If
            Next
        Catch ex As Exception

        End Try

        '2. แก้ opac index 
        Try
            Dim title As String = ""
            Dim author As String = ""
            Dim publisher As String = ""
            Dim pubyear As String = ""
            Dim lang As String = ""
            Dim callnoSort As String = ""
            Dim pubplace As String = ""
            Dim dateEnter As String = ""
            ' Only the first field of each tag is read. author is overwritten by each of 100, 110,
            ' 111 and 130 present, so the last one enumerated wins.
            For Each li As KeyValuePair(Of String, List(Of String)) In marcDict
                Select Case li.Key
                    Case "245"
                        ' Mid(..., 3) drops the first two characters of the stored value. Then $h
                        ' and its text are cut out, and every other delimiter becomes a space.
                        title = Regex.Replace(Mid(li.Value(0), 3), "\x1F[h][^\p{C}]+", " ")
                        title = Regex.Replace(title, "\x1F.", " ")
                        title = Regex.Replace(title, "\s{2,}", " ")
                    Case "100", "110", "111", "130"
                        author = Regex.Replace(Mid(li.Value(0), 3), "\x1F.", " ")
                        author = Regex.Replace(author, "\s{2,}", " ")
                    Case "260"
                        publisher = Regex.Replace(Mid(li.Value(0), 3), "\x1F.", " ")
                        publisher = Regex.Replace(publisher, "\s{2,}", " ")
                    Case "008"
                        lang = Mid(li.Value(0), 36, 3)
                        pubyear = Mid(li.Value(0), 8, 4)
                        pubplace = Mid(li.Value(0), 16, 3)
                        dateEnter = Mid(li.Value(0), 1, 6)

                        ' Same fallback as getMarcInfo: a blank or non-numeric pubyear such as
                        ' "19uu" is stored as "n.d.".
                        If pubyear = "    " Or pubyear = "" Then
                            callnoSort = "n.d."
                            pubyear = "n.d."
                        Else
                            If IsNumeric(pubyear) Then
                                callnoSort = pubyear
                            Else
                                pubyear = "n.d."
                                callnoSort = "n.d."
                            End If
                        End If

                End Select

            Next

            ' Articles keep status "1" and read their 773 sources; other records read their status
            ' from lib_bibinfo.
            Dim bibStatus As String = "1"
            Dim source As New List(Of String)
            If mediatype = "9" Then
                source = getArticleSource(bibid)
            Else
                bibStatus = getBibStatus(bibid)
            End If

            strSQL = "update lib_opacindex set title=:Title, type=:Type, author=:Author, publisher=:Publisher, pubyear=:PubYear "
            strSQL &= ", mediatype=:MediaType, lang=:Lang, "
            strSQL &= "call_number_sort=:CallnoSort, placepb=:PlacePb, dateentered=:DateEnter, "
            ' The source column is set only for an article that has a 773, and only from the first
            ' one. An article without one keeps whatever source the row already held.
            If mediatype = "9" AndAlso source.Count > 0 Then
                strSQL &= "source=:Source, "
            End If
            strSQL &= "bibstatusid=:BibStatus where id=:ID"

            Dim param As New List(Of SQLParam)
            param.Add(New SQLParam(":Title", title, OracleDbType.Varchar2, 100))
            param.Add(New SQLParam(":Type", type, OracleDbType.Varchar2, 100))
            param.Add(New SQLParam(":Author", author, OracleDbType.Varchar2, 100))
            param.Add(New SQLParam(":Publisher", publisher, OracleDbType.Varchar2, 100))
            param.Add(New SQLParam(":PubYear", pubyear, OracleDbType.Varchar2, 100))
            param.Add(New SQLParam(":MediaType", mediatype, OracleDbType.Varchar2, 100))
            ' Spaces are removed from the language and place codes, so "th " is stored as "th".
            param.Add(New SQLParam(":Lang", lang.Replace(" ", ""), OracleDbType.Varchar2, 100))
            ' call_number_sort comes from cnfirstsort, so getMarcInfo must have run for this same
            ' record before this call.
            param.Add(New SQLParam(":CallnoSort", cnfirstsort, OracleDbType.Varchar2, 100))
            param.Add(New SQLParam(":PlacePb", pubplace.Replace(" ", ""), OracleDbType.Varchar2, 100))
            param.Add(New SQLParam(":DateEnter", dateEnter, OracleDbType.Varchar2, 100))
            If mediatype = "9" AndAlso source.Count > 0 Then
                param.Add(New SQLParam(":Source", source(0), OracleDbType.Varchar2, 100))
            End If
            param.Add(New SQLParam(":BibStatus", bibStatus, OracleDbType.Varchar2, 100))
            param.Add(New SQLParam(":ID", bibid, OracleDbType.Varchar2, 100))
            db.Execute(strSQL, param.ToArray)
            Dim err As String = db.GetError
            If err <> "" Then
                MessageBox.Show("ไม่สามารถปรับปรุงข้อมูล OPAC Index ได้ เนื่องจาก : " & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถปรับปรุงข้อมูล OPAC Index ได้ เนื่องจาก : " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces location and collection with the distinct locationid and collectionid values of the
    ''' record's items with controlstatus 1. Locations come out sorted; collections follow the order
    ''' of the first item carrying each. With no such items both lists end empty. On a query error
    ''' both lists are left as they were.
    ''' </summary>
    Private Sub getBibLocationCollection(ByRef mInfo As MarcInfo)
        strSQL = "select locationid, collectionid from lib_item where bibid=:BibID and controlstatus=1 order by locationid "
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":BibID", mInfo.id, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError
        If err = "" Then
            mInfo.location.Clear()
            mInfo.collection.Clear()
            For Each dr As DataRow In dt.Rows
                If Not mInfo.location.Contains(dr("locationid").ToString) Then mInfo.location.Add(dr("locationid").ToString)
                If Not mInfo.collection.Contains(dr("collectionid").ToString) Then mInfo.collection.Add(dr("collectionid").ToString)
            Next
        Else
            MessageBox.Show(err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Replaces location with the distinct sorted locationid values from lib_srljfilter for the
    ''' article; collection is left untouched, and on a query error location stays as it was.
    ''' </summary>
    Private Sub getArticleLocation(ByRef mInfo As MarcInfo)
        strSQL = "select locationid from lib_srljfilter where jmarcid=:JID order by locationid "
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":JID", mInfo.id, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError
        If err = "" Then
            mInfo.location.Clear()
            For Each dr As DataRow In dt.Rows
                If Not mInfo.location.Contains(dr("locationid").ToString) Then mInfo.location.Add(dr("locationid").ToString)
            Next
        Else
            MessageBox.Show(err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Reads every 773 field of an article. In SQL the subfield-x delimiter becomes the text "
    ''' ISSN" and one pass turns double spaces into single ones before replace_alphab is applied.
    ''' Returns an empty list on a query error, never Nothing.
    ''' </summary>
    Private Function getArticleSource(ByVal jid As String) As List(Of String)
        Dim source As New List(Of String)
        strSQL = "select replace_alphab(regexp_replace(regexp_replace(subfield, Chr(31)||'x', ' ISSN'), '  ', ' '), 'a') as source "
        strSQL &= "from lib_srljtaglist where tagid='773' and jmarcid=:JID "
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":JID", jid, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError

        If err = "" Then
            For Each dr As DataRow In dt.Rows
                ' The stored field ends with the field terminator Chr(30), which XML can't carry.
                source.Add(dr("source").ToString.Replace(Chr(30), ""))
            Next
        Else
            MessageBox.Show(err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        Return source
    End Function

    ''' <summary>
    ''' Appends every tagsword stored for the record in lib_opactags to tagsindex, keeping repeats.
    ''' </summary>
    Private Sub getTagIndex(ByRef mInfo As MarcInfo)
        strSQL = "select tagsword from lib_opactags where bibid=:BibID"
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":BibID", mInfo.id, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError

        If err = "" Then
            For Each dr As DataRow In dt.Rows
                mInfo.tagsindex.Add(dr("tagsword").ToString)
            Next
        Else
            MessageBox.Show(err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Picks the table by the id's first letter: "b" reads lib_bibdirdf, and "j" reads
    ''' lib_srljtaglist. Every non-null authlink is appended, one entry per tag row.
    ''' </summary>
    Private Sub getAuthLink(ByRef mInfo As MarcInfo)
        If mInfo.id.StartsWith("b") Then
            strSQL = "select authlink from lib_bibdirdf where bibid=:id and authlink is not null"
        ElseIf mInfo.id.StartsWith("j") Then
            strSQL = "select authlink from lib_srljtaglist where jmarcid=:id and authlink is not null"
        End If
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":id", mInfo.id, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError
        If err = "" Then
            For Each dr As DataRow In dt.Rows
                mInfo.authlink.Add(dr("authlink").ToString)
            Next
        Else
            MessageBox.Show(err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Returns the record's bibstatusid from lib_bibinfo; a query error falls back to "1", so the
    ''' record is indexed as active.
    ''' </summary>
    Private Function getBibStatus(ByVal bibid As String) As String
        Dim bibstatus As String = "1"
        strSQL = "select bibstatusid from lib_bibinfo where bibid=:BibID"
        bibstatus = db.GetResult(strSQL, New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100))
        Dim err As String = db.GetError
        If err <> "" Then
            bibstatus = "1"
            MessageBox.Show(err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return bibstatus
    End Function
    ''' <summary>
    ''' Copies every MarcInfo field into a Book and adds it through the container that ConnectSolr
    ''' set up, then commits with a separate HTTP request. Returns True only when both the add and
    ''' the commit succeed. Connection errors and other errors each show their own message.
    ''' </summary>
    Private Function SetBook(ByVal mInfo As MarcInfo) As Boolean
        Dim solrBook As New Book

        solrBook.id = mInfo.id
        solrBook.type = mInfo.type
        solrBook.title = mInfo.title
        solrBook.author = mInfo.author
        solrBook.publisher = mInfo.publisher
        solrBook.callnumber = mInfo.callnumber
        solrBook.mediatype = mInfo.mediatype
        solrBook.placepb = mInfo.placepb
        solrBook.pubyear = mInfo.pubyear
        solrBook.lang = mInfo.lang

        solrBook.source = mInfo.source
        solrBook.isbnissn = mInfo.isbnissn
        solrBook.isbnissntype = mInfo.isbnissntype
        solrBook.bibstatus = mInfo.bibstatus

        solrBook.titleindex = mInfo.titleindex
        solrBook.title_a = mInfo.title_a
        solrBook.authorindex = mInfo.authorindex
        solrBook.subjectindex = mInfo.subjectindex
        solrBook.tagsindex = mInfo.tagsindex
        solrBook.subjectsubdiv = mInfo.subjectsubdiv
        solrBook.location = mInfo.location

        solrBook.collection = mInfo.collection
        solrBook.callnumberindex = mInfo.callnumberindex
        solrBook.dateentered = mInfo.dateentered

        solrBook.region = mInfo.Region
        solrBook.era = mInfo.Era
        solrBook.callnolc = mInfo.CallNoLC
        solrBook.callnodc = mInfo.CallNoDC
        solrBook.callnonlm = mInfo.CallNoNLM

        solrBook.illustrations = mInfo.Illustrations
        solrBook.targetaudience = mInfo.TargetAudience
        solrBook.formofitem = mInfo.FormofItem
        solrBook.natureofcontents = mInfo.NatureOfContents
        solrBook.governmentpublication = mInfo.GovernmentPublication
        solrBook.conferencepublication = mInfo.ConferencePublication
        solrBook.festschrift = mInfo.Festschrift
        solrBook.literaryform = mInfo.LiteraryForm
        solrBook.biography = mInfo.Biography

        solrBook.titlealpha = mInfo.titlealpha
        solrBook.authoralpha = mInfo.authoralpha
        solrBook.subjectalpha = mInfo.subjectalpha

        solrBook.authlink = mInfo.authlink

        Try
            Dim solr As ISolrOperations(Of Book) = ServiceLocator.Current.GetInstance(Of ISolrOperations(Of Book))()

            solr.Add(solrBook)

            If Commit() Then
                Return True
            Else
                MessageBox.Show("โปรดตรวจสอบการเชื่อมต่อ Solr Server อีกครั้ง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

        Catch ex As SolrNet.Exceptions.SolrConnectionException
            MessageBox.Show("โปรดตรวจสอบการเชื่อมต่อ Solr Server เนื่องจาก" & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    Private Function Commit() As Boolean
        ' The URL is chosen as in ConnectSolr, the registry value first and then the solrurl
        ' parameter, and the GET goes through the LocalSettings proxy when useproxy is set, as
        ' mySolrWebRequestFactory sends it.
        Dim reqURI As Uri = New Uri(solrUrl() & "/update?commit=true")

        Dim myHttpWebRequest As System.Net.WebRequest
        myHttpWebRequest = System.Net.WebRequest.Create(reqURI)
        If solrUseProxy() Then
            myHttpWebRequest.Proxy = mySolrWebRequestFactory.CreateProxy()
        End If

        ' Any failure, including a non-success HTTP status that makes GetResponse throw, returns
        ' False; the response body is never read.
        Try
            Dim myHttpWebResponse As System.Net.WebResponse = myHttpWebRequest.GetResponse()
            myHttpWebResponse.Close()
            myHttpWebRequest = Nothing
            Return True
        Catch ex As Exception
            myHttpWebRequest = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Queries Solr for id equal to bibid and returns the first hit. With no hit or on an error it
    ''' returns a new Book whose id is Nothing, which UpdateItemLocation and ExistBib test.
    ''' </summary>
    Private Function GetBook(ByVal bibid As String) As Book
        Dim solrBook As New Book
        Try
            Dim solr As ISolrOperations(Of Book) = ServiceLocator.Current.GetInstance(Of ISolrOperations(Of Book))()

            Dim header As New ResponseHeader
            Dim result As ISolrQueryResults(Of Book) = solr.Query(New SolrQueryByField("id", bibid))

            If result.Count > 0 Then
                solrBook = result(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Return solrBook
    End Function

#End Region

End Class
