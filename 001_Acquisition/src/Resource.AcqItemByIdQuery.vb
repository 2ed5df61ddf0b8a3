Imports System.Data.OleDb
Imports BelsaVik.Database
Imports BelsaVik.Utility

Partial Public Class Resource

#Region "Variable"
#End Region


    Public Function QueryAcqItembyAcqitemid(ByVal status As String, ByVal acqbibid As String, ByVal acqitemid As String) As DataTable


        Dim dtBib As New DataTable

        Dim exe As New BelsaVik.Database.DbExecute
        Try

            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select * from (select bib.acqbibid,"
                strSQL &= " count(i.acqitemid) as quantity,"
                strSQL &= " i.locationid,i.processid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= "  || bib.author as itemtitle,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author ,"
                strSQL &= "  bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= "  bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid ,"
                strSQL &= " bib.systemrequire,bib.mediatype,"
                strSQL &= "  i.price,i.netprice,i.discount,"
                strSQL &= " i.upid ,"
                strSQL &= " (select u.unitnameeng"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where(b.budgetid = uc.budgetid)"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =i.upid"
                strSQL &= " ) as unitname,"
                strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid) as unitcode  ,"
                strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as amount  ,"
                strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balance  ,"
                strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balancetemp  ,"
                strSQL &= " ( select b.year from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as budgetyear  ,"
                strSQL &= "  nvl(v.vdnameeng,v.vdnameth) as publisher,"
                strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                strSQL &= "  (select p.prefixabbnameeng || '' || pt.fnameeng || ' ' || pt.lnameeng from   lib_ptmember pt,lib_prefix p,lib_ptuser u where i.patronid = pt.memberid and u.memberid=pt.memberid and pt.prefixid=p.prefixid) as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname) as prioname,bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight "
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p"
                strSQL &= ",lib_acqprio pr"
                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and pr.prioid = bib.prioid"

                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid in (" & acqbibid & ")"
                End If

                If status <> "9999" Then
                    strSQL &= " and i.processid   in (" & status & ")"
                End If
                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid in (" & acqitemid & ")"
                End If


                strSQL &= " and bib.mattypeid<>2"

                strSQL &= " group by bib.acqbibid,"
                strSQL &= " i.locationid,i.processid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author ,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= " bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid,"
                strSQL &= " bib.systemrequire,bib.mediatype,"
                strSQL &= " i.price,i.netprice,i.discount,"
                strSQL &= " i.upid,"
                strSQL &= " nvl(v.vdnameeng,v.vdnameth),"
                strSQL &= " nvl(p.pcsdetaileng,p.pcsdetailthai)"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname),bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight "
                strSQL &= "   order by pr.weight ,  bib.title )a"
                strSQL &= " left join  "
                strSQL &= " (select i.acqbibid,max(h.createdate) as createdate,substr(max(h.createdate || h.createtime), 9) as createtime from lib_acqcreatehistory h,lib_acqitem i"
                strSQL &= " where i.acqitemid=h.acqitemid"
                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid in (" & acqitemid & ")"
                End If
                strSQL &= " and h.CRTYPEID in (1,2) group by i.acqbibid"
                strSQL &= " order by i.acqbibid)b  On a.acqbibid=b.acqbibid order by createdate,createtime"
            Else
                strSQL = "select * from (Select bib.acqbibid,"
                strSQL &= " count(i.acqitemid) As quantity,"
                strSQL &= " i.locationid,i.processid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= "  || bib.author as itemtitle,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author ,"
                strSQL &= "  bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= "  bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid ,"
                strSQL &= " bib.systemrequire,bib.mediatype,"
                strSQL &= "  i.price,i.netprice,i.discount,"
                strSQL &= " i.upid ,"
                strSQL &= " (select u.unitnamethai"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where(b.budgetid = uc.budgetid)"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =i.upid"
                strSQL &= " ) as unitname,"
                strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as unitcode  ,"
                strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as amount  ,"
                strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as balance  ,"
                strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid) as balancetemp  ,"
                strSQL &= " ( select b.year from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid ) as budgetyear  ,"
                strSQL &= "  nvl(v.vdnameth,v.vdnameeng) as publisher,"
                strSQL &= "  p.pcsdetailthai,"
                strSQL &= "  (select p.prefixabbnamethai || '' || pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_prefix p,lib_ptuser u where i.patronid = pt.memberid  and u.memberid=pt.memberid and pt.prefixid=p.prefixid) as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight "
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p"
                strSQL &= ",lib_acqprio pr"
                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and pr.prioid = bib.prioid"


                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid in (" & acqbibid & ")"
                End If

                If status <> "9999" Then
                    strSQL &= " and i.processid    in (" & status & ")"
                End If
                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid in (" & acqitemid & ")"
                End If

                strSQL &= " and bib.mattypeid<>2"

                strSQL &= " group by bib.acqbibid,"
                strSQL &= " i.locationid,i.processid,"
                strSQL &= " bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author ,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= " bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid,"
                strSQL &= " bib.systemrequire,bib.mediatype,"
                strSQL &= " i.price,i.netprice,i.discount,"
                strSQL &= " i.upid,"
                strSQL &= " nvl(v.vdnameth, v.vdnameeng),"
                strSQL &= " p.pcsdetailthai"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,i.patronid  ,pr.weight "
                strSQL &= "   order by pr.weight ,  bib.title )a"
                strSQL &= " left join  "
                strSQL &= " (select i.acqbibid,max(h.createdate) as createdate,substr(max(h.createdate || h.createtime), 9) as createtime from lib_acqcreatehistory h,lib_acqitem i"
                strSQL &= " where i.acqitemid=h.acqitemid"
                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid in (" & acqitemid & ")"
                End If
                strSQL &= " and h.CRTYPEID in (1,2) group by i.acqbibid"
                strSQL &= " order by i.acqbibid)b  On a.acqbibid=b.acqbibid order by createdate,createtime"
            End If

            dtBib = exe.GetRows(strSQL)

            If exe.GetError = "" Then
                dtBib.Columns.Add("Complete", GetType(System.Drawing.Bitmap))
                dtBib.Columns.Add("ToolTip", GetType(System.String))
                dtBib.Columns.Add("CompleteComment", GetType(System.String))
                ' createdate and createtime come with the query (b): Oracle names those CREATEDATE
                ' and CREATETIME, so adding them again in lower case gave two more empty columns
                ' there, and here (names as written) "already belongs to this DataTable".

                Dim msg As String = ""

                With dtBib
                    For i As Integer = 0 To dtBib.Rows.Count - 1
                        If .Rows(i)("TITLE").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            msg = "-ไม่ระบุชื่อเรื่อง"
                        ElseIf .Rows(i)("AUTHOR").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            msg = "-ไม่ระบุชื่อผู้แต่ง"
                        ElseIf .Rows(i)("ISBN").ToString.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            msg = "-ไม่ระบุ ISBN"
                        ElseIf .Rows(i)("ISBN").ToString.Length <> 0 And .Rows(i)("ISBN").ToString.Length <> 10 And .Rows(i)("ISBN").ToString.Length <> 13 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            msg = "-ISBN ผิดพลาด"
                        ElseIf .Rows(i)("EDITION").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            msg = "-ไม่ระบุครั้งที่พิมพ์"
                        ElseIf .Rows(i)("YEAR").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            msg = "-ไม่ระบุปีที่พิมพ์"
                        ElseIf .Rows(i)("PUBLISHER").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            msg = "-ไม่ระบุสำนักพิมพ์"
                        Else
                            .Rows(i)("Complete") = My.Resources.Complete16
                            .Rows(i)("ToolTip") = "Yes"
                            msg = ""
                        End If

                        .Rows(i)("CompleteComment") = msg

                    Next

                End With
                Return dtBib


            Else

                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", New Object() {"06", formId, 48, 1}) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return Nothing


    End Function
    Private Function getCreateDateTime(ByVal acqitemid As String, ByVal type As String) As String
        Dim result As String = ""

        Select Case type
            Case "date"
                strSQL = "select max(d) from (select distinct max(h.createdate) as d from lib_acqcreatehistory h ,lib_acqitem i where h.acqitemid=i.acqitemid and h.CRTYPEID in(1,2)"
                strSQL &= " and i.acqitemid in (" & acqitemid & ")"
                strSQL &= " group by h.acqitemid)"
            Case "time"
                strSQL = "select max(d) from (select distinct max(h.createtime) as d from lib_acqcreatehistory h ,lib_acqitem i where h.acqitemid=i.acqitemid and h.CRTYPEID in(1,2)"
                strSQL &= " and i.acqitemid in (" & acqitemid & ")"
                strSQL &= " group by h.acqitemid)"

        End Select
        Dim exe As New BelsaVik.Database.DbExecute
        result = exe.GetResult(strSQL)

        Return result
    End Function

End Class
