' Builds Oracle SQL queries over the acquisition module's e-database tables: receipt lists for
' orders and renewals, approved databases in use, the claim period, user estimates and comments,
' rank counts, and pick-and-choose requests, plus an insert for those requests. Every method
' builds its statement in the shared strSQL field, and each call overwrites it, so two calls must
' not run at the same time. Reads go through a new DbExecute.GetRows call. When a Try block
' catches an exception, it shows a warning coded "06", formId, a per-method number and 1, joined
' by dots. The function then ends without a Return and gives Nothing. The insert opens its own
' connection and transaction.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik
Imports BelsaVik.Dates

Partial Public Class EDB

#Region "-- EDB Renewal --"
    ''' <summary>
    ''' Type "po" reads databases linked to lib_acqedborder rows with status 214 and purchase flag
    ''' 1. Type "renew" reads databases linked to lib_acqedbrenewal rows with status 224. Both keep
    ''' only examine flag 0 and add the vendor name, Thai first and English when Thai is null. A key
    ''' of "0" keeps every match. Any other key narrows the result to that edborid or edbrnid.
    ''' </summary>
    Public Function QueryEDBReceipt(ByVal type As String, ByVal key As String) As DataTable
        Dim dtData As New DataTable
        Dim dbData As New BelsaVik.Database.DbExecute
        Try
            Select Case type
                Case "po"
                    strSQL = "select o.* ,e.*,nvl(v.vdnameth,v.vdnameeng) as vdname"
                    strSQL &= " from lib_acqedborder o,lib_acqedb e,lib_acqvendor v"
                    strSQL &= " where e.edborid = o.edborid"
                    strSQL &= " and o.edborstatus=214"
                    strSQL &= " and e.edbpurchaseflag=1"  'นำระบบเข้าแล้ว
                    strSQL &= " and e.edbexamineflag=0 " 'ยังไม่อนุมัติ ซื้อต่ออายุฐานข้อมูล 
                    strSQL &= " and v.vdid=e.edbvdid"
                    If key <> "0" Then
                        strSQL &= " and e.edborid=" & NumericList(key)
                    End If
                Case "renew"
                    strSQL = "select o.* ,e.*,nvl(v.vdnameth,v.vdnameeng) as vdname"
                    strSQL &= " from lib_acqedbrenewal o,lib_acqedb e,lib_acqvendor v"
                    strSQL &= " where e.edbrnid = o.edbrnid"
                    strSQL &= " and o.edbrnstatus=224"
                    strSQL &= " and e.edbexamineflag=0 " 'ยังไม่อนุมัติ ซื้อต่ออายุฐานข้อมูล 
                    strSQL &= " and v.vdid=e.edbvdid"
                    If key <> "0" Then
                        strSQL &= " and e.edbrnid=" & NumericList(key)
                    End If
            End Select
            dtData = dbData.GetRows(strSQL)
            ' ORIGIN is not selected by the query. Each row gets it from GetRenewalOrigin using
            ' that row's EDBID, which means one call per row.
            dtData.Columns.Add("ORIGIN", GetType(String))
            If dtData Is Nothing OrElse dtData.Rows.Count = 0 Then
                Return Nothing
            Else
                For Each row As DataRow In dtData.Rows
                    row("ORIGIN") = GetRenewalOrigin(row("EDBID").ToString())
                Next
                Return dtData
            End If
        Catch ex As Exception
            ' The message starts with 06.<formId>.116.1, followed by the exception text on a new
            ' line. The caller then receives Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 116, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Lists databases that are brought in and approved and that also have a lib_acqedbexamine row
    ''' with status 1, limited to the statuses in status. A vdid of "9999" skips the vendor filter,
    ''' and an empty key skips the title filter. An empty result returns Nothing.
    ''' </summary>
    Public Function QueryEDBUse(ByVal status As String, ByVal vdid As String, ByVal key As String) As DataTable
        Dim dtData As New DataTable
        Dim dbData As New BelsaVik.Database.DbExecute
        Try
            strSQL = "select e.*,nvl(v.vdnameth,v.vdnameeng) as vendor"
            strSQL &= " from lib_acqedb e,lib_acqvendor v,lib_acqedbexamine x"
            strSQL &= " where e.edbstatus in(" & NumericList(status) & ")"
            strSQL &= " and e.edbpurchaseflag=1"  'นำระบบเข้าแล้ว
            strSQL &= " and e.edbexamineflag=1 " 'อนุมัติ ซื้อต่ออายุฐานข้อมูล 
            strSQL &= " and v.vdid=e.edbvdid"
            strSQL &= " and e.edbid=x.edbid"
            strSQL &= " and x.status=1"
            If vdid <> "9999" Then
                strSQL &= " and e.edbvdid=" & NumericList(vdid)
            End If
            If key <> "" Then
                ' The title test is a case-insensitive substring match. Single quotes are doubled
                ' so the text stays inside the literal; for example, key O'Brien becomes
                ' lower('%O''Brien%').
                strSQL &= " and lower(e.edbtitle) like lower('%" & key.Replace("'", "''") & "%')"
            End If
            dtData = dbData.GetRows(strSQL)
            If dtData Is Nothing OrElse dtData.Rows.Count = 0 Then
                Return Nothing
            Else
                Return dtData
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 117, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Returns, as text, the claimperiod of the first lib_acqclaimpolicy row whose claimtype is
    ''' 'edatabase', or "0" when there is no such row. This method has no Try block, so it shows no
    ''' warning of its own.
    ''' </summary>
    Public Function GetWarningEDB() As String
        Dim dbData As New BelsaVik.Database.DbExecute
        Dim dt As New DataTable
        Dim val As String = ""
        strSQL = "select * from lib_acqclaimpolicy where claimtype='edatabase'"
        dt = dbData.GetRows(strSQL)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            val = "0" '-- default
        Else
            val = dt.Rows(0)("claimperiod").ToString
        End If
        Return val
    End Function

    ''' <summary>
    ''' Type "trial" reads lib_acqedbtrestimate and type "use" reads lib_acqedbestimate, for one
    ''' edbid. Rows come newest first, by date and then time. The rater's Thai first and last names
    ''' are joined with a space, and that column has no alias.
    ''' </summary>
    Public Function QueryEstimate(ByVal type As String, ByVal edbid As String) As DataTable
        Dim dtData As New DataTable
        Dim dbData As New BelsaVik.Database.DbExecute
        Try
            Select Case type
                Case "trial"
                    strSQL = "select e.*,d.edbid,pt.fnamethai || ' ' || pt.lnamethai "
                    strSQL &= " from lib_acqedbtrestimate e,lib_acqedb d,lib_ptmember pt"
                    strSQL &= " where e.edbid = d.edbid"
                    strSQL &= " and e.userid=pt.memberid"
                    strSQL &= " and e.edbid=" & NumericList(edbid)
                    strSQL &= "  order by e.esttrdate desc,e.esttrtime desc"
                Case "use"
                    strSQL = "select e.*,d.edbid,pt.fnamethai || ' ' || pt.lnamethai "
                    strSQL &= " from lib_acqedbestimate e,lib_acqedb d,lib_ptmember pt"
                    strSQL &= " where e.edbid = d.edbid"
                    strSQL &= " and e.userid=pt.memberid"
                    strSQL &= " and e.edbid=" & NumericList(edbid)
                    strSQL &= "  order by e.estdate desc,e.esttime desc"
            End Select
            dtData = dbData.GetRows(strSQL)
            ' The where clause acts as an inner join on lib_ptmember, so an estimate whose userid
            ' has no member row is left out.
            If dtData Is Nothing OrElse dtData.Rows.Count = 0 Then
                Return Nothing
            Else
                Return dtData
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 118, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Works like QueryEstimate but reads the comment tables: "trial" uses lib_acqedbtrialcomment
    ''' and "use" uses lib_acqedbcomment, newest first by comment date and then time.
    ''' </summary>
    Public Function QueryComment(ByVal type As String, ByVal edbid As String) As DataTable
        Dim dtData As New DataTable
        Dim dbData As New BelsaVik.Database.DbExecute
        Try
            Select Case type
                    Case "trial"
                        strSQL = "select e.*,d.edbid,pt.fnamethai || ' ' || pt.lnamethai "
                        strSQL &= " from lib_acqedbtrialcomment e,lib_acqedb d,lib_ptmember pt"
                        strSQL &= " where e.edbid = d.edbid"
                        strSQL &= " and e.userid=pt.memberid"
                        strSQL &= " and e.edbid=" & NumericList(edbid)
                        strSQL &= " order by e.cmttrdate desc,e.cmttrtime desc"
                    Case "use"
                        strSQL = "select e.*,d.edbid,pt.fnamethai || ' ' || pt.lnamethai "
                        strSQL &= " from lib_acqedbcomment e,lib_acqedb d,lib_ptmember pt"
                        strSQL &= " where e.edbid = d.edbid"
                        strSQL &= " and e.userid=pt.memberid"
                        strSQL &= " and e.edbid=" & NumericList(edbid)
                        strSQL &= " order by e.cmtdate desc,e.cmttime desc"
                End Select
                dtData = dbData.GetRows(strSQL)
                If dtData Is Nothing OrElse dtData.Rows.Count = 0 Then
                    Return Nothing
                Else
                    Return dtData
                End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 119, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Counts ratings per rank for one edbid and returns one row per distinct rank, with its count
    ''' in num. For example, ratings of 5, 5 and 3 give rows (5, 2) and (3, 1). The member join is
    ''' kept so the counts cover the same rows that QueryEstimate lists.
    ''' </summary>
    Public Function QueryCountEstimate(ByVal type As String, ByVal edbid As String) As DataTable
        Dim dtData As New DataTable
        Dim dbData As New BelsaVik.Database.DbExecute
        Try
            Select Case type
                Case "trial"
                    strSQL = "select e.esttrrank,count(e.esttrrank) as num"
                    strSQL &= " from lib_acqedbtrestimate e,lib_acqedb d,lib_ptmember pt"
                    strSQL &= " where e.edbid = d.edbid"
                    strSQL &= " and e.userid=pt.memberid"
                    strSQL &= " and e.edbid=" & NumericList(edbid)
                    strSQL &= " group by e.esttrrank"
                Case "use"
                    strSQL = "select e.estrank,count(e.estrank) as num"
                    strSQL &= " from lib_acqedbestimate e,lib_acqedb d,lib_ptmember pt"
                    strSQL &= " where e.edbid = d.edbid"
                    strSQL &= " and e.userid=pt.memberid"
                    strSQL &= " and e.edbid=" & NumericList(edbid)
                    strSQL &= " group by e.estrank"
            End Select
            dtData = dbData.GetRows(strSQL)
            If dtData Is Nothing OrElse dtData.Rows.Count = 0 Then
                Return Nothing
            Else
                Return dtData
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 120, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Fetches the active (pchstatus 1) pick-and-choose requests for one database and the given
    ''' pchid values. Each one is joined to its vendor, its requesting member and every document
    ''' template that matches docname, type and this location. A request therefore appears once for
    ''' each matching template.
    ''' </summary>
    Public Function EDBPickandChooseDoc(ByVal edbid As String, ByVal docname As String, ByVal pchid As String, ByVal type As Integer) As DataTable
        Dim dtData As New DataTable
        Dim dbData As New BelsaVik.Database.DbExecute
        Try
            ' Culture "en" selects the English vendor name and address, with the Thai name as
            ' fallback; any other culture puts Thai first. The requester's name is Thai in both
            ' branches.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select d.*,p.* ,p.pchtitle || ' / ' || p.pchauthor as etitle,e.*,pt.fnamethai || ' ' || pt.lnamethai as username"
                strSQL &= ",nvl(v.vdnameeng,v.vdnameth) as vendor,v.vdaddreng as vdaddress,vdpostcode,v.vdtel,v.vdfax,v.vdprovince,v.vdcontectperson"
                strSQL &= " from lib_acqedbpickchoose p,lib_acqedb e,lib_acqvendor v,lib_ptmember pt,lib_ptuser u"
                strSQL &= " ,lib_acqdocumenttemplate d"
                strSQL &= " where p.edbid = e.edbid"
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and pt.memberid=p.userid and u.memberid=pt.memberid"
                strSQL &= " and p.edbid=" & NumericList(edbid)
                strSQL &= " and p.pchid in (" & NumericList(pchid) & ")"
                strSQL &= " and p.pchstatus=1"
                ' A docname of Nothing becomes an empty string, and quotes are doubled. The type
                ' is an Integer, so it is appended as it is.
                strSQL &= " and d.docabb='" & If(docname, "").Replace("'", "''") & "'"
                strSQL &= " and d.doctype=" & type
                strSQL &= " and d.locationid=" & Library.LibConfig.LocationID
            Else
                strSQL = "select d.*,p.* ,p.pchtitle || ' / ' || p.pchauthor as etitle,e.*,pt.fnamethai || ' ' || pt.lnamethai as username"
                strSQL &= ",nvl(v.vdnameth,v.vdnameeng) as vendor,v.vdaddrth as vdaddress,vdpostcode,v.vdtel,v.vdfax,v.vdprovince,v.vdcontectperson"
                strSQL &= " from lib_acqedbpickchoose p,lib_acqedb e,lib_acqvendor v,lib_ptmember pt,lib_ptuser u"
                strSQL &= " ,lib_acqdocumenttemplate d"
                strSQL &= " where p.edbid = e.edbid"
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and pt.memberid=p.userid and u.memberid=pt.memberid"
                strSQL &= " and p.edbid=" & NumericList(edbid)
                strSQL &= " and p.pchid in (" & NumericList(pchid) & ")"
                strSQL &= " and p.pchstatus=1"
                strSQL &= " and d.docabb='" & If(docname, "").Replace("'", "''") & "'"
                strSQL &= " and d.doctype=" & type
                strSQL &= " and d.locationid=" & Library.LibConfig.LocationID
            End If
            dtData = dbData.GetRows(strSQL)
            ' Success here depends on GetError being empty, not on the row count. An empty result
            ' therefore still returns a table with the two extra columns, while the other queries
            ' return Nothing.
            If dbData.GetError = "" Then
                dtData.Columns.Add("serverdate", GetType(String))
                dtData.Columns.Add("province", GetType(String))
                If dtData.Rows.Count > 0 Then
                    With dtData
                        Dim n As Double = 0
                        ' The server date is fetched as yyyyMMdd once per row. Under "en" it is
                        ' formatted with to_ShortDate, otherwise with ConvertLongDate, and the
                        ' flag passed to GetServerDateTime differs between the two branches.
                        For j As Integer = 0 To dtData.Rows.Count - 1
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                .Rows(j).Item("serverdate") = BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
                            Else
                                .Rows(j).Item("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If
                            ' province holds the name that GetProvinceName returns for the row's
                            ' vdprovince value.
                            .Rows(j).Item("province") = objClass.GetProvinceName(.Rows(j).Item("vdprovince").ToString)
                        Next
                    End With
                End If
                Return dtData
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 121, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Lists the active requests for one database: title and author as 'title / author', the
    ''' database title, and the vendor and requester names in the current culture. Each part of the
    ''' requester's name falls back to the other language on its own; for example, an English first
    ''' name appears with a Thai last name when only lnameeng is null.
    ''' </summary>
    Public Function QueryPickandChoose(ByVal edbid As String) As DataTable
        Dim dtData As New DataTable
        Dim dbData As New BelsaVik.Database.DbExecute
        Try
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select p.* ,p.pchtitle || ' / ' || p.pchauthor as etitle,e.edbtitle,nvl(v.vdnameeng,v.vdnameth) as vdname,nvl(pt.fnameeng,pt.fnamethai) || ' ' || nvl(pt.lnameeng,pt.lnamethai) as username"
                strSQL &= " from lib_acqedbpickchoose p,lib_acqedb e,lib_acqvendor v,lib_ptmember pt,lib_ptuser u"
                strSQL &= " where p.edbid = e.edbid"
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and pt.memberid=p.userid and u.memberid=pt.memberid"
                strSQL &= " and p.edbid=" & NumericList(edbid)
                strSQL &= " and p.pchstatus=1"
            Else
                strSQL = "select p.* ,p.pchtitle || ' / ' || p.pchauthor as etitle,e.edbtitle,nvl(v.vdnameth,v.vdnameeng) as vdname,nvl(pt.fnamethai,pt.fnameeng) || ' ' || nvl(pt.lnamethai,pt.lnameeng) as username"
                strSQL &= " from lib_acqedbpickchoose p,lib_acqedb e,lib_acqvendor v,lib_ptmember pt,lib_ptuser u"
                strSQL &= " where p.edbid = e.edbid"
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and pt.memberid=p.userid and u.memberid=pt.memberid"
                strSQL &= " and p.edbid=" & NumericList(edbid)
                strSQL &= " and p.pchstatus=1"
            End If
            dtData = dbData.GetRows(strSQL)
            If dtData Is Nothing OrElse dtData.Rows.Count = 0 Then
                Return Nothing
            Else
                Return dtData
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 122, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Adds one pick-and-choose request in its own transaction and returns True once it is
    ''' committed. pchid comes from lib_acqedbpickchoose_seq. The server date and time are written
    ''' as literals, while the caller's values are sent as bound parameters.
    ''' </summary>
    Public Function InsertPickandChoose(ByVal edbid As String, ByVal title As String, ByVal author As String _
                                        , ByVal isbn As String, ByVal userid As String, ByVal repeatflag As String _
                                        , ByVal price As String) As Boolean
        Dim dt As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim t As String = objClass.GetServerTime
        Dim dbConfig As New BelsaVik.Database.DbExecute
        With dbConfig
            ' If the connection cannot be opened, nothing is written and the function ends without
            ' a Return, so it gives the Boolean default, False.
            If .OpenConn = True Then
                Dim cmd As OracleCommand = dbConfig.Conn.CreateCommand
                Dim objTran As OracleTransaction = dbConfig.Conn.BeginTransaction
                cmd.Transaction = objTran
                Try
                    strSQL = "insert into lib_acqedbpickchoose(pchid,edbid,pchtitle,pchauthor,pchisbn,userid,pchdate,pchtime,repeatflag,pchprice)"
                    strSQL &= " values("
                    strSQL &= " lib_acqedbpickchoose_seq.nextval"
                    strSQL &= ",:edbid"
                    strSQL &= ",:pchtitle"
                    strSQL &= ",:pchauthor"
                    strSQL &= ",:pchisbn"
                    strSQL &= ",:userid"
                    strSQL &= ",'" & dt & "'"
                    strSQL &= ",'" & t & "'"
                    strSQL &= ",:repeatflag"
                    strSQL &= ",:pchprice"
                    strSQL &= ")"
                    cmd.CommandText = strSQL
                    ' BindByName matches each parameter to its :name in the text, so the order of
                    ' the Add calls does not need to follow the column list.
                    cmd.BindByName = True
                    cmd.Parameters.Add(New OracleParameter("edbid", edbid))
                    ' Nothing for title, author or isbn is stored as an empty string. edbid,
                    ' userid, repeatflag and price are passed through as strings exactly as given.
                    cmd.Parameters.Add(New OracleParameter("pchtitle", If(title, "")))
                    cmd.Parameters.Add(New OracleParameter("pchauthor", If(author, "")))
                    cmd.Parameters.Add(New OracleParameter("pchisbn", If(isbn, "")))
                    cmd.Parameters.Add(New OracleParameter("userid", userid))
                    cmd.Parameters.Add(New OracleParameter("repeatflag", repeatflag))
                    cmd.Parameters.Add(New OracleParameter("pchprice", price))
                    cmd.ExecuteNonQuery()
                    objTran.Commit()
                    dbConfig.CloseConn()
                    Return True
                Catch ex As Exception
                    ' Any failure rolls back the insert, shows the 123 warning and returns False.
                    ' Finally closes the connection on both the success and the failure path.
                    objTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 123, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    dbConfig.CloseConn()
                End Try
            End If
        End With
    End Function


End Class
