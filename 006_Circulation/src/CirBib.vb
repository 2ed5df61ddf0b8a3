' Loads one bibliographic record and its items from Oracle tables through DbExecute, and lists
' patron holds for a record. Constructing with a bibid runs BibInfo first; only when it returns a
' table does it run BibItem and then CountBibItem, which fill the public fields and lists. The
' instance query methods share the strSQL field and the private bibid_. On a database error they
' show a message box with a code built from "03", Formid and a per-method number, then return a
' fallback. getBibhold is shared and takes its own bibid.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Database

Public Class CirBib
    Private Const Formid As Integer = 26
    Private bibid_ As String
    Public ReadOnly Property bibid As String
        Get
            Return bibid_
        End Get
    End Property
    Public title As String
    Public bibstatusid As String
    Public Author As String

    Public CountItem As String
    Public ItemclassName As String
    ''' <summary>
    ''' itemidLst and barcodeLst gain one entry each per BibItem row, so the same index means the
    ''' same item; nothing clears them, so a second BibItem call appends the rows again.
    ''' </summary>
    Public itemidLst As New List(Of String)
    Public barcodeLst As New List(Of String)
    Public Itemclassid As String

    Public IsBib As Boolean = True
    Private strSQL As String

    ''' <summary>
    ''' Leaves bibid_ unset and loads nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(bibid As String)
        bibid_ = bibid
        Dim dt = BibInfo()
        ' BibInfo also returns a table when no row matched (IsBib False), so items are still
        ' loaded and counted then; only a Nothing table skips both calls.
        If dt IsNot Nothing Then BibItem() : CountBibItem()
    End Sub

    ''' <summary>
    ''' นับจำนวนหนังสือตาม bibid
    ''' </summary>
    ''' <returns></returns>
    Public Function CountBibItem() As Integer
        strSQL = " select count(itemid) as countitem from lib_item where bibid = :bibid "

        Dim sqlPrm As SQLParam() = {New SQLParam(":bibid", bibid_, OracleDbType.Varchar2, 100)}
        Dim db As New DbExecute

        ' GetResult gives the count as a string, which is kept in CountItem; on error the method
        ' returns 0 and CountItem keeps its old value.
        Dim result As String = db.GetResult(strSQL, sqlPrm)
        If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 1, "1") & vbNewLine & db.GetError) : Return 0
        CountItem = result
        Return CInt(result)
    End Function

    ''' <summary>
    ''' ดึงข้อมูลบรรณนิทัศน์
    ''' </summary>    
    ''' <returns></returns>
    Public Function BibInfo() As DataTable
        strSQL = " select title, bibstatusid, author from lib_bibinfo where  bibid = :bibid "
        Dim sqlPrm As SQLParam() = {New SQLParam(":bibid", bibid_, OracleDbType.Varchar2, 100)}

        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, sqlPrm)
        If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 2, "1") & vbNewLine & db.GetError) : Return dt
        ' With no matching row, title, bibstatusid and Author keep whatever values they held
        ' before.
        If dt.Rows.Count = 0 Then IsBib = False : Return dt
        With dt.Rows(0)
            title = .Item("title").ToString
            bibstatusid = .Item("bibstatusid").ToString
            Author = .Item("author").ToString
        End With
        IsBib = True
        Return dt
    End Function

    ''' <summary>
    ''' ดึงข้อมูลหนังสือตาม bibid
    ''' </summary>    
    ''' <returns></returns>
    Public Function BibItem() As DataTable
        strSQL = "  select c.itemclassname, c.itemclassid, i.itemid, i.barcode "
        strSQL &= " from lib_bibinfo b left join  lib_item i  on b.bibid       = i.bibid"
        strSQL &= " left join lib_itemclass c on i.itemclassid   = c.itemclassid"
        strSQL &= " where b.bibid         = :bibid "
        ' This filter applies to the joined item columns, so a record with no items yields no rows
        ' at all, and BibItem leaves the fields and lists unchanged.
        strSQL &= " and i.controlstatus = 1"
        Dim sqlPrm As SQLParam() = {New SQLParam(":bibid", bibid_, OracleDbType.Varchar2, 100)}

        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, sqlPrm)
        ' Returns Nothing on error, whereas BibInfo returns its table.
        If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 3, "1") & vbNewLine & db.GetError) : Return Nothing
        If dt.Rows.Count > 0 Then
            ' Class name and id come from the first row only, even when items differ in class.
            ItemclassName = dt.Rows(0).Item("ItemclassName").ToString
            Itemclassid = dt.Rows(0).Item("Itemclassid").ToString
            For Each r As DataRow In dt.Rows
                itemidLst.Add(r.Item("itemid").ToString)
                barcodeLst.Add(r.Item("barcode").ToString)
            Next
        End If

        Return dt
    End Function

    'ดึงจอง
    Public Shared Function getBibhold(bibid As String, Optional orderbyqueue As Boolean = False) As DataTable
        Dim sql As String = ""
        sql = " select u.barcode,h.userid,h.holdid,h.itemid, h.holddate,h.holdtime,h.holdstatus,h.queueno ,u.locationid, l.locationnamethai  userlocationname, h.bibid,  "
        ' "en" builds the name from English columns, falling back to the Thai prefix; otherwise
        ' Thai columns are used, with no space between prefix and first name.
        If LocalSettings.Default.SysCulture.ToString = "en" Then
            sql &= " nvl(mf.prefixabbnameeng,mf.prefixabbnamethai) || ' ' || m.fnameeng || ' ' || m.lnameeng as patronname"
            sql &= " ,s.statusnameeng as statusname   "
        Else
            sql &= " nvl(mf.prefixabbnamethai,mf.prefixabbnameeng) ||  m.fnamethai || ' ' || m.lnamethai as patronname"
            sql &= " ,s.statusnamethai as statusname "
        End If
        sql &= "   from lib_ciritemhold h "
        sql &= "    left join lib_ptuser u on h.userid = u.userid"
        sql &= "    left join lib_ptmember  m on u.memberid = m.memberid "
        sql &= "    left join lib_prefix mf on m.prefixid = mf.prefixid "
        sql &= "    left join lib_ciritemholdstatus  s on s.holdstatus = h.holdstatus "
        sql &= "    left join lib_location l on u.locationid = l.locationid "
        sql &= "    where(h.bibid = :bibid )"
        ' Only hold statuses 0, 1 and 5 with hold type 1 are listed.
        sql &= "    and h.holdstatus in ('0','1','5') "
        sql &= "     and h.holdtype = 1 "
        ' The date ordering sorts by userid first, so date only orders holds within one patron.
        If orderbyqueue Then sql &= "   order by  h.queueno asc" Else sql &= "   order by h.userid, h.holddate desc, h.holdtime"

        Dim params As SQLParam() = {New SQLParam(":bibid", bibid, OracleDbType.Varchar2, 100)}
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(sql, params)

        ' The error box appears only when no table came back; a returned table is passed on
        ' without checking GetError.
        If dt Is Nothing Then
            If db.GetError <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", Formid, 5, 0) & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error) : Return Nothing
        End If
        Return dt
    End Function

End Class
