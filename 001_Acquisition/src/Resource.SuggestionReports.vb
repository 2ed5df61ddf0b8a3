Imports BelsaVik
Imports System.Data
Imports SolrNet
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Partial Public Class Resource

#Region "Suggestion PRUF (Acquisition)"

    Public Function QueryAcqItemByACQITEMIDCount(ByVal status As String _
                                                 , ByVal acqitemid As String) As DataTable


        Dim tblACQItem As New DataTable("AcqItem")

        Dim objExecute As New Database.DbExecute
        Try
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "select bib.acqbibid,count(i.acqitemid) as qty,"
                strSQL &= "  bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author as itemtitle,"
                strSQL &= " nvl(v.vdnameeng,v.vdnameth) as vdname,"
                strSQL &= " nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetailthai,"

                strSQL &= " pt.fnameeng"
                strSQL &= " || ' '"
                strSQL &= " || pt.lnameeng as usersuggest "

                strSQL &= " ,i.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt,lib_ptuser u"
                strSQL &= " where bib.publisherid = v.vdid"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and bib.patronid = pt.memberid and u.memberid=pt.memberid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                If status <> "" Then
                    strSQL &= " and i.processid      = " + status
                End If
                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid in( " + acqitemid + ")"
                End If
                strSQL &= " group by bib.acqbibid,"
                strSQL &= "  bib.title"
                strSQL &= "  ||' / '"
                strSQL &= " || bib.author,"
                strSQL &= " nvl(v.vdnameeng,v.vdnameth),"
                strSQL &= "  nvl(p.pcsdetaileng,p.pcsdetailthai),"
                strSQL &= "  pt.fnameeng"
                strSQL &= " || ' '"
                strSQL &= " || pt.lnameeng  "

                strSQL &= " ,i.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount"
                strSQL &= " order by "
                strSQL &= "  bib.title"
                strSQL &= "  ||' / '"
                strSQL &= " || bib.author"
            Else
                strSQL = "select bib.acqbibid,count(i.acqitemid) as qty,"
                strSQL &= "  bib.title"
                strSQL &= " ||' / '"
                strSQL &= " || bib.author as itemtitle,"
                strSQL &= " nvl(v.vdnameth,v.vdnameeng) as vdname,"
                strSQL &= " p.pcsdetailthai,"
                strSQL &= " pt.fnamethai"
                strSQL &= " || ' '"
                strSQL &= " || pt.lnamethai as usersuggest "

                strSQL &= " ,i.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount"
                strSQL &= " from lib_acqitem i,"
                strSQL &= " lib_acqbib bib,"
                strSQL &= " lib_acqvendor v,"
                strSQL &= " lib_acqprocessstatus p,"
                strSQL &= " lib_ptmember pt,lib_ptuser u"
                strSQL &= " where bib.publisherid = v.vdid"
                strSQL &= " and i.processid       = p.pcsid"
                strSQL &= " and bib.patronid = pt.memberid and u.memberid=pt.memberid"
                strSQL &= " and i.acqbibid        = bib.acqbibid"
                If status <> "" Then
                    strSQL &= " and i.processid      = " + status
                End If
                If acqitemid <> "" Then
                    strSQL &= " and i.acqitemid in( " + acqitemid + ")"
                End If
                strSQL &= " group by bib.acqbibid,"
                strSQL &= "  bib.title"
                strSQL &= "  ||' / '"
                strSQL &= " || bib.author,"
                strSQL &= " nvl(v.vdnameth, v.vdnameeng),"
                strSQL &= " p.pcsdetailthai,"
                strSQL &= "  pt.fnamethai"
                strSQL &= " || ' '"
                strSQL &= " || pt.lnamethai  "

                strSQL &= " ,i.price,bib.year,bib.edition,bib.isbn,i.netprice,i.discount"
                strSQL &= " order by "
                strSQL &= "  bib.title"
                strSQL &= "  ||' / '"
                strSQL &= " || bib.author"
            End If

            tblACQItem = objExecute.GetRows(strSQL)
            If objExecute.GetError = "" Then
                Return tblACQItem
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 50, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return tblACQItem
    End Function

#End Region

#Region "Report Suggestion (Acquisition)"

    Public Function QuerySuggestionDate(ByVal status As Integer, ByVal acqitemid As String, ByVal acqbibid As String) As String

        Dim suggestiondate As String = ""
        Dim objExecute As New Database.DbExecute
        Try
            strSQL = "select max(h.createdate) as createdate from lib_acqcreatehistory h,lib_acqitem i,lib_acqbib b"
            strSQL &= " where h.acqitemid=i.acqitemid"
            strSQL &= " and i.acqbibid=b.acqbibid"
            strSQL &= " and i.acqbibid = " + acqbibid
            suggestiondate = objExecute.GetResult(strSQL)
            If objExecute.GetError = "" Then
                suggestiondate = objClass.ConvertLongDate(suggestiondate)
                Return suggestiondate
            Else
                Return ""
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 51, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function

#Region "Report Suggestion For UserEnquiry"

    Public Function Gen_REPORTDOCID() As String
        Dim docid As String = ""
        Dim budgetyear As String = ""
        Dim objExecute As New Database.DbExecute
        Try
            strSQL = "select nvl(max(docid),0) from lib_acqreportdoc"
            docid = objExecute.GetResult(strSQL)
            budgetyear = objPolicy.QueryCurBudgetYear()
            If budgetyear <> "" Then
                budgetyear = budgetyear.Substring(2, 2)
                If Not IsDBNull(docid) AndAlso CInt(docid) > 0 Then
                    docid = CInt(docid) + 1
                    If Mid(docid, 1, 2) <> budgetyear Then
                        docid = budgetyear & "0001"
                    End If
                Else
                    docid = budgetyear & "0001"
                End If
                Return docid
            Else
                Return ""
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 52, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    Public Function QueryReportForUser(ByVal docid As String, ByVal docname As String, ByVal type As Integer) As DataTable
        Dim tblReportBib As New DataTable
        Dim objExecute As New Database.DbExecute
        Try
            strSQL = "select count(di.acqitemid) as qty,"
            strSQL &= " b.acqbibid,"
            strSQL &= " b.title ||' / '|| b.author as itemtitle,"
            strSQL &= " i.netprice,i.price,i.discount,"
            strSQL &= " b.isbn,"
            strSQL &= " nvl(v.vdnameth,v.vdnameeng) as publisher,"
            strSQL &= "  p.pcsdetailthai,"
            strSQL &= " pt.fnamethai || ' ' || pt.lnamethai as usersuggest"
            strSQL &= "  ,d.docid,d.memberid,d.body,d.subject"
            strSQL &= " ,dt.docname,dt.footer,dt.patron,dt.position,dt.tel,dt.fax"
            strSQL &= " from lib_acqreportdoc d,"
            strSQL &= " lib_acqreportdocitem di,"
            strSQL &= " lib_acqitem i,"
            strSQL &= " lib_acqbib b ,"
            strSQL &= " lib_acqvendor v,"
            strSQL &= " lib_acqprocessstatus p,"
            strSQL &= " lib_ptmember pt,lib_ptuser u,"
            strSQL &= " lib_acqdocumenttemplate dt"
            strSQL &= " where d.docid = di.docid"
            strSQL &= " and di.acqitemid=i.acqitemid"
            strSQL &= " and i.acqbibid  =b.acqbibid"
            strSQL &= " and b.publisherid=v.vdid"
            strSQL &= " and di.processid=p.pcsid"
            strSQL &= " and b.patronid=pt.memberid and u.memberid=pt.memberid"
            strSQL &= " and d.docid=" & docid
            strSQL &= " and dt.doctype=" & type
            strSQL &= " and dt.docabb='" & Replace(docname, "'", "''") & "'"
            strSQL &= " and dt.locationid=" & Library.LibConfig.LocationID
            strSQL &= " group by  b.acqbibid,"
            strSQL &= " b.acqbibid,"
            strSQL &= " b.title ||' / '|| b.author ,"
            strSQL &= " i.netprice,i.price,i.discount,"
            strSQL &= " b.isbn,"
            strSQL &= " nvl(v.vdnameth,v.vdnameeng) ,"
            strSQL &= "  p.pcsdetailthai,"
            strSQL &= " pt.fnamethai || ' ' || pt.lnamethai "
            strSQL &= "  ,d.docid,d.memberid,d.body,d.subject"
            strSQL &= " ,dt.docname,dt.footer,dt.patron,dt.position,dt.tel,dt.fax"
            strSQL &= " order by b.title ||' / '|| b.author"
            tblReportBib = objExecute.GetRows(strSQL)
            If objExecute.GetError() = "" Then
                tblReportBib.Columns.Add("serverdate", GetType(String))
                tblReportBib.Columns.Add("member", GetType(String))
                tblReportBib.Columns.Add("memberemail", GetType(String))
                tblReportBib.Columns.Add("total", GetType(Double))
                If tblReportBib.Rows.Count > 0 Then
                    With tblReportBib
                        For rowIndex As Integer = 0 To tblReportBib.Rows.Count - 1
                            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                                .Rows(rowIndex).Item("serverdate") = Dates.DateTime.to_ShortDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
                            Else
                                .Rows(rowIndex).Item("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If
                            .Rows(rowIndex).Item("member") = objClass.GetUserNameByMemberid(.Rows(rowIndex).Item("memberid").ToString)
                            .Rows(rowIndex).Item("memberemail") = objClass.GetUserEmailbyMemberid(.Rows(rowIndex).Item("memberid").ToString)
                            If .Rows(rowIndex).Item("price").ToString = "" Then
                                .Rows(rowIndex).Item("price") = "0"
                            End If
                            If .Rows(rowIndex).Item("netprice").ToString = "" Then
                                .Rows(rowIndex).Item("netprice") = .Rows(rowIndex).Item("price")
                            End If
                            If .Rows(rowIndex).Item("discount").ToString = "" Then
                                .Rows(rowIndex).Item("discount") = "0"
                            End If
                            .Rows(rowIndex).Item("total") = CDbl(.Rows(rowIndex).Item("netprice").ToString) * CDbl(.Rows(rowIndex).Item("qty").ToString)
                        Next rowIndex
                    End With
                End If
                Return tblReportBib
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 53, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    Public Function QueryReportBibForUser(ByVal docid As String, ByVal docname As String, ByVal type As Integer) As DataTable
        Dim tblReportBib As New DataTable
        Dim objExecute As New Database.DbExecute
        Try
            strSQL = "select bib.bibid,"
            strSQL &= " count(i.itemid) as qty,i.itemid,i.callno,i.barcode,i.unit,i.copy,"
            strSQL &= " bib.title || ' / ' || bib.author as lists,"
            strSQL &= " bib.edition,bib.pubbeyear,isbn.isbnissn ,b.patronid,"
            strSQL &= " pt.fnamethai || ' ' || pt.lnamethai as usersuggest,ai.acqitemid"
            strSQL &= " ,d.docid,d.memberid,d.body,d.subject,dt.docname,"
            strSQL &= " dt.footer,dt.patron,dt.position,dt.tel,dt.fax"
            'add 
            strSQL &= ",st.ITEMSTATUSDESC as ITEMSTATUSNAME" 'เพิ่ม 2008-05-20
            strSQL &= " from lib_bibinfo bib,lib_acqbib b,lib_bibisbn isbn, lib_item i,"
            strSQL &= " lib_ptmember pt,lib_ptuser u,lib_acqitem ai,lib_acqreportdoc d,"
            strSQL &= " lib_acqreportdocitem di,lib_acqdocumenttemplate dt"
            'add
            strSQL &= ",lib_itemstatus st" 'เพิ่ม 2008-05-20
            strSQL &= "  where b.bibid = bib.bibid"
            strSQL &= " and b.bibid    =isbn.bibid"
            strSQL &= " and i.bibid    =bib.bibid"
            strSQL &= " and i.barcode is not null"
            strSQL &= " and b.patronid =pt.memberid and u.memberid=pt.memberid"
            strSQL &= " and ai.itemid=i.itemid"
            strSQL &= " and d.docid      =" & docid
            strSQL &= " and dt.docabb     = '" & Replace(docname, "'", "''") & "'"
            strSQL &= " and dt.doctype=" & type
            strSQL &= " And dt.locationid=" & Library.LibConfig.LocationID
            strSQL &= " And d.docid    = di.docid"
            strSQL &= " And di.acqitemid =ai.acqitemid"
            strSQL &= " and i.ITEMSTATUSID=st.ITEMSTATUSID"
            strSQL &= " group by bib.bibid,i.itemid,i.callno,i.barcode,i.unit,i.copy,"
            strSQL &= " bib.title || ' / ' || bib.author ,bib.edition,bib.pubbeyear,"
            strSQL &= " isbn.isbnissn,b.patronid,"
            strSQL &= " pt.fnamethai || ' ' || pt.lnamethai,ai.acqitemid"
            strSQL &= " ,d.docid,d.memberid,d.body,d.subject,dt.docname,"
            strSQL &= " dt.footer,dt.patron,dt.position,dt.tel,dt.fax,st.ITEMSTATUSDESC"
            strSQL &= " order by bib.title || ' / ' || bib.author,i.callno"
            tblReportBib = objExecute.GetRows(strSQL)
            If objExecute.GetError() = "" Then
                tblReportBib.Columns.Add("serverdate", GetType(String))
                tblReportBib.Columns.Add("member", GetType(String))
                tblReportBib.Columns.Add("memberemail", GetType(String))

                If tblReportBib.Rows.Count > 0 Then
                    With tblReportBib
                        For rowIndex As Integer = 0 To tblReportBib.Rows.Count - 1
                            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                                .Rows(rowIndex).Item("serverdate") = Dates.DateTime.to_ShortDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
                            Else
                                .Rows(rowIndex).Item("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If

                            .Rows(rowIndex).Item("member") = objClass.GetUserNameByMemberid(.Rows(rowIndex).Item("memberid").ToString)
                            .Rows(rowIndex).Item("memberemail") = objClass.GetUserEmailbyMemberid(.Rows(rowIndex).Item("memberid").ToString)
                        Next rowIndex
                    End With
                End If
                Return tblReportBib
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 54, 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function


#End Region

#End Region



End Class
