Imports BelsaVik.Database
Imports Acquisition.SolrConnecter
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

Partial Public Class Resource

#Region "Sug"


    Public Function QuerySuggestionALL() As DataTable
        Dim dt As New DataTable("Suggestion")
        Dim db As New DbExecute
        Try
            ' One query for both languages (the English branch was empty); nvl gives the other
            ' language's name where one is missing.
            If True Then
                strSQL = "SELECT
                            st.*,
                            st.sgtitle
                            || ' / '
                            || st.sgauthor AS sglist,
                            (
                                CASE
                                    WHEN vd.publisherflag = 1 THEN
                                        nvl(vd.vdnameeng, vd.vdnameth)
                                    ELSE
                                        ''
                                END
                            )AS publisher,
                            nvl(ps.pcsdetailthai,ps.pcsdetaileng) as pcsdetailthai,
                            pm.fnamethai
                            || ' '
                            || pm.lnamethai AS usersuggest,
                            nvl(pr.prioname, pr.prionameeng) AS prioname,
                            pr.weight,
                            nvl(u.unitnamethai,u.unitnameeng) as unitname,
                            u.unitcode,
                            up.amount,
                            up.balance,
                            up.balancetemp,
                            b.year,
                            nvl(orc.causethai,orc.causeeng) as causethai
    
    
                        FROM
                            lib_acqsuggestion st
                            LEFT JOIN lib_acqvendor vd ON st.sgpublisher = vd.vdid
                            LEFT JOIN lib_acqprocessstatus ps ON st.sgstatus = ps.pcsid
                            LEFT JOIN lib_ptuser pu ON st.suggestuserid = pu.userid
                            LEFT JOIN lib_ptmember pm ON pu.memberid = pm.memberid
                            LEFT JOIN lib_acqprio pr ON st.prioid = pr.prioid
                            LEFT JOIN lib_acqunitpolicy up ON st.upid = up.upid
                            LEFT JOIN lib_acqbudget b ON up.budgetid = b.budgetid
                            LEFT JOIN lib_acqunit u ON up.unitid = u.unitid
                            LEFT JOIN lib_acqnotordercause orc ON st.causeid = orc.causeid
                        WHERE 
                            st.sgstatus =1
                            AND st.confirmflag =1"
            End If
            dt = db.GetRows(strSQL, {})

            dt.Columns.Add("Complete", GetType(Bitmap))
            dt.Columns.Add("ToolTip", GetType(String))
            dt.Columns.Add("CompleteComment", GetType(String))

            Dim CompleteComment As String = ""
            With dt
                For i = 0 To dt.Rows.Count - 1
                    If .Rows(i)("SGTITLE").ToString.Trim.Length = 0 Then
                        .Rows(i)("Complete") = My.Resources.Incomplete16
                        .Rows(i)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุชื่อเรื่อง"

                    ElseIf .Rows(i)("SGAUTHOR").ToString.Trim.Length = 0 Then
                        .Rows(i)("Complete") = My.Resources.Incomplete16
                        .Rows(i)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุชื่อผู้แต่ง"

                    ElseIf .Rows(i)("SGISBN").ToString.Length = 0 Then
                        .Rows(i)("Complete") = My.Resources.Incomplete16
                        .Rows(i)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุ ISBN"

                    ElseIf .Rows(i)("SGISBN").ToString.Length <> 0 And (.Rows(i)("SGISBN").ToString.Length) <> 10 And (.Rows(i)("SGISBN").ToString.Length) <> 13 Then
                        .Rows(i)("Complete") = My.Resources.Incomplete16
                        .Rows(i)("ToolTip") = "No"
                        CompleteComment = "-ISBN ผิดพลาด"

                    ElseIf .Rows(i)("SGEDITION").ToString.Trim.Length = 0 Then
                        .Rows(i)("Complete") = My.Resources.Incomplete16
                        .Rows(i)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุครั้งที่พิมพ์"

                    ElseIf .Rows(i)("SGYEAR").ToString.Trim.Length = 0 Then
                        .Rows(i)("Complete") = My.Resources.Incomplete16
                        .Rows(i)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุปีที่พิมพ์"

                    ElseIf .Rows(i)("PUBLISHER").ToString.Trim.Length = 0 Then
                        .Rows(i)("Complete") = My.Resources.Incomplete16
                        .Rows(i)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุสำนักพิมพ์"

                    ElseIf .Rows(i)("SGQUANTITY").ToString.Trim.Length = 0 Then
                        .Rows(i)("Complete") = My.Resources.Incomplete16
                        .Rows(i)("ToolTip") = "No"
                        CompleteComment = "-ไม่ระบุจำนวน"

                    Else
                        .Rows(i)("Complete") = My.Resources.Complete16
                        .Rows(i)("ToolTip") = "Yes"
                        CompleteComment = ""
                    End If
                    .Rows(i)("CompleteComment") = CompleteComment
                Next
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, "44", 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Return dt
    End Function

#End Region

#Region "Item"
    Private Shared Function SplitAcqItemIdList(ByVal acqitemid As String) As System.Collections.Generic.List(Of String)
        Dim ids As New System.Collections.Generic.List(Of String)
        For Each part As String In acqitemid.Split(","c)
            Dim v As String = part.Trim
            If v.Length >= 2 AndAlso v.StartsWith("'") AndAlso v.EndsWith("'") Then
                v = v.Substring(1, v.Length - 2).Replace("''", "'")
            End If
            ids.Add(v)
        Next
        Return ids
    End Function

    Public Function QueryAcqItemByACQITEMIDwithComm(ByVal status As Integer, ByVal acqitemid As String, ByRef Comm As OracleCommand) As DataTable
        Dim dt As New DataTable("AcqItem")
        Dim ds As New DataSet
        Dim itemIds As New System.Collections.Generic.List(Of String)

        Dim db As New DbExecute
        Try

            strSQL = "select bib.*,"
            strSQL &= "  i.*,"
            strSQL &= "   bib.title"
            strSQL &= "  ||' / '"
            strSQL &= "  || bib.author as itemtitle,"
            strSQL &= "(select prioname from lib_acqprio where prioid = bib.prioid) as prioname,"
            strSQL &= "(select weight from lib_acqprio where prioid = bib.prioid) as weight,"


            strSQL &= "   nvl(v.vdnameth,v.vdnameeng) as vdname,"
            strSQL &= "             p.pcsdetailthai,"
            strSQL &= "             pt.fnamethai"
            strSQL &= "   || ' '"
            strSQL &= "   || pt.lnamethai as usersuggest "
            strSQL &= "  from lib_acqitem i,"
            strSQL &= "   lib_acqbib bib,"
            strSQL &= "  lib_acqvendor v,"
            strSQL &= "  lib_acqprocessstatus p,"
            strSQL &= "  lib_ptmember pt"
            strSQL &= "            where bib.publisherid = v.vdid"
            strSQL &= "  and i.processid       = p.pcsid"
            strSQL &= "  and bib.patronid      = pt.memberid"
            strSQL &= "  and i.acqbibid        = bib.acqbibid"
            If status <> 9999 Then
                strSQL &= " and i.processid      = " & status
            End If

            If acqitemid <> "" Then
                itemIds = SplitAcqItemIdList(acqitemid)
                Dim names As New System.Collections.Generic.List(Of String)
                For k As Integer = 0 To itemIds.Count - 1
                    names.Add(":id" & k)
                Next
                strSQL &= " and i.acqitemid in( " & String.Join(",", names.ToArray()) & ")"
            End If
            strSQL &= " order by weight,bib.title desc"

            With db
                If .OpenConn Then
                    Dim da As New OracleDataAdapter(strSQL, db.Conn)
                    For k As Integer = 0 To itemIds.Count - 1
                        da.SelectCommand.Parameters.Add("id" & k, itemIds(k))
                    Next
                    da.Fill(dt)


                    If dt.Rows.Count > 0 Then
                        dt.Columns.Add("Complete", GetType(Bitmap))
                        dt.Columns.Add("ToolTip", GetType(String))
                        dt.Columns.Add("CompleteComment", GetType(String))

                        Dim CompleteComment As String = ""
                        With dt
                            For i = 0 To dt.Rows.Count - 1
                                If .Rows(i)("TITLE").ToString.Trim.Length = 0 Then
                                    .Rows(i)("Complete") = My.Resources.Incomplete16
                                    .Rows(i)("ToolTip") = "No"
                                    CompleteComment = "-ไม่ระบุชื่อเรื่อง"


                                ElseIf .Rows(i)("AUTHOR").ToString.Trim.Length = 0 Then
                                    .Rows(i)("Complete") = My.Resources.Incomplete16
                                    .Rows(i)("ToolTip") = "No"
                                    CompleteComment = "-ไม่ระบุชื่อผู้แต่ง"

                                ElseIf .Rows(i)("ISBN").ToString.Length = 0 Then
                                    .Rows(i)("Complete") = My.Resources.Incomplete16
                                    .Rows(i)("ToolTip") = "No"
                                    CompleteComment = "-ไม่ระบุ ISBN"

                                ElseIf .Rows(i)("ISBN").ToString.Length <> 0 And (.Rows(i)("ISBN").ToString.Length) <> 10 And (.Rows(i)("ISBN").ToString.Length) <> 13 Then
                                    .Rows(i)("Complete") = My.Resources.Incomplete16
                                    .Rows(i)("ToolTip") = "No"
                                    CompleteComment = "-ISBN ผิดพลาด"

                                ElseIf .Rows(i)("EDITION").ToString.Trim.Length = 0 Then
                                    .Rows(i)("Complete") = My.Resources.Incomplete16
                                    .Rows(i)("ToolTip") = "No"
                                    CompleteComment = "-ไม่ระบุครั้งที่พิมพ์"


                                ElseIf .Rows(i)("YEAR").ToString.Trim.Length = 0 Then
                                    .Rows(i)("Complete") = My.Resources.Incomplete16
                                    .Rows(i)("ToolTip") = "No"
                                    CompleteComment = "-ไม่ระบุปีที่พิมพ์"

                                ElseIf .Rows(i)("VDNAME").ToString.Trim.Length = 0 Then
                                    .Rows(i)("Complete") = My.Resources.Incomplete16
                                    .Rows(i)("ToolTip") = "No"
                                    CompleteComment = "-ไม่ระบุสำนักพิมพ์"

                                ElseIf .Rows(i)("price").ToString = "0" Then
                                    .Rows(i)("Complete") = My.Resources.Incomplete16
                                    .Rows(i)("ToolTip") = "No"
                                    CompleteComment = "-ไม่มีข้อมูลราคา"
                                Else
                                    .Rows(i)("Complete") = My.Resources.Complete16
                                    .Rows(i)("ToolTip") = "Yes"
                                    CompleteComment = ""
                                End If
                                .Rows(i)("CompleteComment") = CompleteComment
                            Next
                        End With
                    End If

                    Return dt
                Else
                    Return Nothing
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, "45", 1) + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            db.CloseConn()
        End Try
        Return Nothing
    End Function

    Public Function QueryAcqItemByACQITEMIDSQL(ByVal status As Integer, ByVal acqitemid As String) As String
        strSQL = "select bib.*,"
        strSQL &= "  i.*,"
        strSQL &= "   bib.title"
        strSQL &= "  ||' / '"
        strSQL &= "  || bib.author as itemtitle,"
        strSQL &= "(select prioname from lib_acqprio where prioid = bib.prioid) as prioname,"
        strSQL &= "(select weight from lib_acqprio where prioid = bib.prioid) as weight,"


        strSQL &= "   nvl(v.vdnameth,v.vdnameeng) as vdname,"
        strSQL &= "             p.pcsdetailthai,"
        strSQL &= "             pt.fnamethai"
        strSQL &= "   || ' '"
        strSQL &= "   || pt.lnamethai as usersuggest "
        strSQL &= "  from lib_acqitem i,"
        strSQL &= "   lib_acqbib bib,"
        strSQL &= "  lib_acqvendor v,"
        strSQL &= "  lib_acqprocessstatus p,"
        strSQL &= "  lib_ptmember pt"
        strSQL &= "            where bib.publisherid = v.vdid"
        strSQL &= "  and i.processid       = p.pcsid"
        strSQL &= "  and bib.patronid      = pt.memberid"
        strSQL &= "  and i.acqbibid        = bib.acqbibid"
        strSQL &= " and i.processid      = " & status

        If acqitemid <> "" Then
            strSQL &= " and i.acqitemid in( " & acqitemid & ")"
        End If
        strSQL &= " order by weight,bib.title desc"
        Return strSQL

    End Function

#End Region

End Class
