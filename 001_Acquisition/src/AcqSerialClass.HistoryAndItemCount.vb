Imports System.Data.OleDb
Imports BelsaVik
Imports System.Data.SqlClient
Imports BelsaVik.Database
Imports Oracle.ManagedDataAccess.Client
Imports System.ServiceModel

Imports Acquisition.WcfPtService
Imports Acquisition.WcfCatService
Imports Acquisition.WcfCommonService

Imports System.Drawing
Partial Public Class AcqSerialClass

#Region "History"

    Public Function QueryExtendHistoryDetail(ByVal regid As String, ByVal rnid As String) As DataTable

        Dim dt As New DataTable
        Dim DbExecute As New BelsaVik.Database.DbExecute
        Try
            strSQL = "select b.*,s.*,r.*,r.note as renewnote"
            strSQL &= " from lib_acqsrlsubscription s,lib_acqsrlregister g,"
            strSQL &= " lib_acqsrlrenew r,lib_acqbib b,lib_acqitem i"
            strSQL &= " where s.regid     =r.regid"
            strSQL &= " and s.isfirstregis=2"
            strSQL &= " and s.regid = " & regid
            strSQL &= " and g.regid = r.regid"
            strSQL &= " and g.acqbibid = b.acqbibid"
            strSQL &= " and b.acqbibid=i.acqbibid and i.acqitemid=g.acqitemid"

            dt = DbExecute.GetRows(strSQL)
            If DbExecute.GetError = "" Then
                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, 1, 1) & DbExecute.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return Nothing
    End Function

    Public Function QueryAcqItemCount(ByVal status As String _
                                        , ByVal acqbibid As String _
                                        , Optional ByVal locationid As String = "9999" _
                                        , Optional ByVal memberid As String = "9999" _
                                        , Optional ByVal upid As String = "9999" _
                                        , Optional ByVal type As Integer = 999 _
                                        , Optional ByVal keyword As String = "" _
                                        , Optional ByVal cycle As String = "9999") As DataTable

        Dim dt As New DataTable
        Dim DbExecute As New BelsaVik.Database.DbExecute
        Try
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select bib.acqbibid,"
                strSQL &= " count(i.acqitemid) as quantity,i.acqitemid,"
                strSQL &= " i.locationid,i.vdid,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author ,"
                strSQL &= "  bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= "  bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid ,bib.bibid,"
                strSQL &= "  i.price,i.netprice,i.discount,"
                strSQL &= " i.upid ,"
                strSQL &= " (select nvl(u.unitnameeng,u.unitnamethai) || ' ' || b.year as unitnamethai"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where(b.budgetid = uc.budgetid)"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =i.upid and b.status=1"
                strSQL &= " ) as unitname,"
                strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as unitcode  ,"
                strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as amount  ,"
                strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balance  ,"
                strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balancetemp  ,"
                strSQL &= " ( select b.year from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as budgetyear  ,"
                strSQL &= "  nvl(v.vdnameeng,v.vdnameth) as publisher,"
                strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"
                strSQL &= " nvl(pt.fnameeng,pt.fnamethai) || ' ' || nvl(pt.lnameeng,pt.lnamethai) as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname) as  prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
                strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee,r.vdid,bib.repeatnote"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt,lib_ptuser u"
                strSQL &= ",lib_acqprio pr"
                strSQL &= ",lib_srlfreq f,lib_acqsrlregister r"
                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and bib.patronid      = pt.memberid and pt.memberid=u.memberid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and i.acqitemid=r.acqitemid"
                If status <> "99999" Then
                    strSQL &= " and i.processid  in (" & status & ")"
                End If
                strSQL &= " and pr.prioid = bib.prioid"
                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid=" & acqbibid
                End If
                If locationid <> "9999" Then
                    strSQL &= " and i.locationid=" & locationid
                End If
                If memberid <> "9999" Then
                    strSQL &= " and i.patronid=" & memberid
                End If
                If upid <> "9999" Then
                    strSQL &= " and i.upid=" & upid
                End If
                If keyword <> "" Then
                    Select Case type
                        Case 0
                            strSQL &= " and lower(bib.title) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1
                            strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 2
                            strSQL &= " and lower(nvl(v.vdnameth,v.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select
                End If
                If cycle <> "9999" Then
                    strSQL &= " and i.acqitemid in (select h.acqitemid from lib_acqcreatehistory h where h.createdate between (select startdate from lib_acqsuggestioncycle where cycid =" & cycle & ") and (select enddate from lib_acqsuggestioncycle where cycid = " & cycle & "))"
                End If
                strSQL &= " and bib.mattypeid=" & CStr(MattypeID)
                strSQL &= " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
                strSQL &= " group by bib.acqbibid,i.acqitemid,"
                strSQL &= " i.locationid,i.vdid,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= " bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid,bib.bibid,"
                strSQL &= " i.price,i.netprice,i.discount,"
                strSQL &= " i.upid,"
                strSQL &= " nvl(v.vdnameeng, v.vdnameth),"
                strSQL &= " nvl(p.pcsdetaileng,p.pcsdetailthai),"
                strSQL &= " nvl(pt.fnameeng,pt.fnamethai) || ' ' || nvl(pt.lnameeng,pt.lnamethai)"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",nvl(pr.prionameeng,pr.prioname),bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
                strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee,r.vdid,bib.repeatnote"
                strSQL &= "   order by pr.weight ,  bib.title "
            Else
                strSQL = "select bib.acqbibid,"
                strSQL &= " count(i.acqitemid) as quantity,i.acqitemid,"
                strSQL &= " i.locationid,i.vdid,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author ,"
                strSQL &= "  bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= "  bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid ,bib.bibid,"
                strSQL &= "  i.price,i.netprice,i.discount,"
                strSQL &= " i.upid ,"
                strSQL &= " (select u.unitnamethai || ' ' || b.year"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where(b.budgetid = uc.budgetid)"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =i.upid and b.status=1"
                strSQL &= " ) as unitname,"
                strSQL &= " ( select u.unitcode from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as unitcode  ,"
                strSQL &= " ( select uc.amount from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as amount  ,"
                strSQL &= " ( select uc.balance from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balance  ,"
                strSQL &= " ( select uc.balancetemp from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as balancetemp  ,"
                strSQL &= " ( select b.year from lib_acqunit u,lib_acqbudget b,lib_acqunitpolicy uc where i.upid=uc.upid and uc.budgetid=b.budgetid and uc.unitid=u.unitid and b.status=1) as budgetyear  ,"
                strSQL &= "  nvl(v.vdnameth,v.vdnameeng) as publisher,"
                strSQL &= "  p.pcsdetailthai,"
                strSQL &= " pt.fnamethai"
                strSQL &= " || ' '"
                strSQL &= " || pt.lnamethai as usersuggest"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
                strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee,r.vdid,bib.repeatnote"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt,lib_ptuser u"
                strSQL &= ",lib_acqprio pr"
                strSQL &= ",lib_srlfreq f,lib_acqsrlregister r"
                strSQL &= "  where(bib.publisherid = v.vdid)"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and bib.patronid      = pt.memberid and u.memberid =pt.memberid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                strSQL &= " and i.acqitemid=r.acqitemid"
                If status <> "99999" Then
                    strSQL &= " and i.processid  in (" & status & ")"
                End If
                strSQL &= " and pr.prioid = bib.prioid"
                If acqbibid <> "" Then
                    strSQL &= " and bib.acqbibid=" & acqbibid
                End If
                If locationid <> "9999" Then
                    strSQL &= " and i.locationid=" & locationid
                End If
                If memberid <> "9999" Then
                    strSQL &= " and i.patronid=" & memberid
                End If
                If upid <> "9999" Then
                    strSQL &= " and i.upid=" & upid
                End If
                If keyword <> "" Then
                    Select Case type
                        Case 0
                            strSQL &= " and lower(bib.title) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1
                            strSQL &= " and lower(bib.isbn) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 2
                            strSQL &= " and lower(nvl(v.vdnameth,v.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select
                End If
                If cycle <> "9999" Then
                    strSQL &= " and i.acqitemid in (select h.acqitemid from lib_acqcreatehistory h where h.createdate between (select startdate from lib_acqsuggestioncycle where cycid =" & cycle & ") and (select enddate from lib_acqsuggestioncycle where cycid = " & cycle & "))"
                End If
                strSQL &= " and bib.mattypeid=" & CStr(MattypeID)
                strSQL &= " and f.freqid=r.freqid and r.acqbibid=bib.acqbibid"
                strSQL &= " group by bib.acqbibid,i.acqitemid,"
                strSQL &= " i.locationid,i.vdid,"
                strSQL &= " bib.title,"
                strSQL &= " bib.author,"
                strSQL &= " bib.isbn,"
                strSQL &= " bib.edition,"
                strSQL &= " bib.year,"
                strSQL &= " bib.mattypeid,"
                strSQL &= " bib.publisherid,bib.bibid,"
                strSQL &= " i.price,i.netprice,i.discount,"
                strSQL &= " i.upid,"
                strSQL &= " nvl(v.vdnameth, v.vdnameeng),"
                strSQL &= " p.pcsdetailthai,"
                strSQL &= " pt.fnamethai"
                strSQL &= " || ' '"
                strSQL &= " || pt.lnamethai"
                strSQL &= ",bib.repeatflag,bib.repeatnote,i.unit"
                strSQL &= ",pr.prioname,bib.langcode,bib.reason,bib.prioid,bib.patronid  ,pr.weight "
                strSQL &= ",r.regid,f.freqdesc,f.freqid,r.startyear,r.numyear,r.startissue,r.fee,r.vdid,bib.repeatnote"
                strSQL &= "   order by pr.weight ,  bib.title "
            End If

            dt = DbExecute.GetRows(strSQL)

            If DbExecute.GetError = "" Then

                dt.Columns.Add("Complete", GetType(Bitmap))
                dt.Columns.Add("ToolTip", GetType(String))
                dt.Columns.Add("CompleteComment", GetType(String))
                Dim CC As String = ""
                With dt

                    For i As Integer = 0 To .Rows.Count - 1
                        If .Rows(i)("TITLE").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            CC = "-ไม่ระบุชื่อวารสาร"
                        ElseIf .Rows(i)("ISBN").ToString.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            CC = "-ไม่ระบุ ISBN"
                        ElseIf .Rows(i)("FREQDESC").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            CC = "-ไม่ระบุกำหนดออก"
                        ElseIf .Rows(i)("PUBLISHER").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            CC = "-ไม่ระบุสำนักพิมพ์"
                        Else
                            .Rows(i)("Complete") = My.Resources.Complete16
                            .Rows(i)("ToolTip") = "Yes"
                            CC = ""
                        End If
                        .Rows(i)("CompleteComment") = CC


                    Next
                End With

                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formID, "QueryAcqItemCount", 1) & DbExecute.GetError & " " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return Nothing
    End Function

#End Region

End Class
