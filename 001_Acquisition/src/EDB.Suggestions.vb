' Manages suggestions for electronic databases. It edits a pending row in lib_acqedbsuggest, turns
' one or more suggestions into lib_acqedb records with one creation-history row each, lists
' lib_acqedb records with vendor, status and suggester names, and edits an existing lib_acqedb
' record. Each write method opens a DbExecute connection and runs its statements inside one Oracle
' transaction. On success it commits and returns True; on failure it rolls back, shows a numbered
' error box and returns False. SQL text is assembled in strSQL, which is not local to these
' methods, so each call overwrites whatever the previous one left there.
Imports BelsaVik
Imports SolrNet
Imports SolrNet.Commands.Parameters
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database
Imports OfficeOpenXml

Partial Public Class EDB

    ''' <summary>
    ''' Overwrites the editable fields of the suggestion row whose esgid equals ESGID with the
    ''' values in _book. Text fields go through bind parameters, while the vendor id, suggester id
    ''' and ESGID are placed directly into the SQL text, so they must be numeric strings. If
    ''' OpenConn fails, the function reaches its end without a Return and yields False.
    ''' </summary>
    Public Function UpdateEDBSuggestionFromweb(ByVal _book As AcqResourceType.EDB, ByVal ESGID As String) As Boolean
        Dim db As New DbExecute()
        With db
            If .OpenConn() = True Then
                Dim cmd As OracleCommand
                Dim trans As OracleTransaction
                Dim dr As OracleDataReader
                cmd = db.Conn.CreateCommand()
                trans = db.Conn.BeginTransaction
                cmd.Transaction = trans
                Try
                    strSQL = "update lib_acqedbsuggest set"
                    strSQL &= " esgtitle=:esgtitle"
                    strSQL &= " ,esgdescription=:esgdescription"
                    strSQL &= " ,esgvdid=" & _book.ESGVDID
                    strSQL &= " ,esglink=:esglink"
                    strSQL &= " ,esgreason=:esgreason"
                    strSQL &= " ,suggestuserid=" & _book.SUGGESTUSERID
                    ' If ESGID matches no row, the update changes nothing, yet the method still
                    ' commits and returns True.
                    strSQL &= " where esgid =" & ESGID
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add("esgtitle", OracleDbType.Varchar2).Value = _book.ESGTITLE
                    cmd.Parameters.Add("esgdescription", OracleDbType.Varchar2).Value = _book.ESGDESCRIPTION
                    cmd.Parameters.Add("esglink", OracleDbType.Varchar2).Value = _book.ESGLINK
                    cmd.Parameters.Add("esgreason", OracleDbType.Varchar2).Value = _book.ESGREASON
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    ' Commit comes before CloseConn. The Finally block closes the connection again
                    ' after the Return, so it is closed on both the success and the failure path.
                    trans.Commit()
                    db.CloseConn()
                    Return True
                Catch ex As Exception
                    trans.Rollback()
                    ' The error code reads 06.<formId>.102.1. The third number, 102 to 105, tells
                    ' which method in this file failed.
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 102, 1) & vbNewLine & ex.Message, MsgAlertMsg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Finally
                    db.CloseConn()
                End Try
            End If
        End With
    End Function

    ''' <summary>
    ''' Builds a query but does not run it; the caller executes it. The query maps a lib_ptuser
    ''' userid to its lib_ptmember memberid. Because the join also requires a lib_prefix row for the
    ''' member's prefixid, a member without one yields no result.
    ''' </summary>
    Private Function GetMemberidbyUserID(ByVal userid As String) As String
        strSQL = "select a.memberid"
        strSQL &= " from lib_ptmember a,lib_prefix b,lib_ptuser u"
        strSQL &= " where u.userid= " & userid
        strSQL &= " and a.prefixid = b.prefixid"
        strSQL &= " and u.memberid=a.memberid"
        Return strSQL
    End Function
    ''' <summary>
    ''' ESGID is a comma-separated id list placed inside IN(...); for example, "12,15" gives where
    ''' esgid in(12,15). Every listed suggestion gets esgstatus ESGSTATUS. For each one, a new
    ''' lib_acqedb row is created with that same status and the given origin, plus a history row
    ''' that links the suggestion to the new record.
    ''' </summary>
    Public Function InsertEDBSuggestForApvTrial(ByVal ESGID As String, ByVal ESGSTATUS As Integer, ByVal origin As String) As Boolean
        ' Date and time are fetched once, so every history row written by one call carries the
        ' same timestamp. The date uses yyyyMMdd, the text form that QueryEDBSuggestion's date
        ' range compares against.
        Dim edbcreatedate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim edbcreatetime As String = objClass.GetServerTime()

        Dim db As New DbExecute()

        Dim newid As String = ""

        Dim dt As New DataTable
        ' The suggestion rows are read before the transaction starts, so the copies below use the
        ' values as they were before the status update.
        strSQL = "select * from lib_acqedbsuggest where esgid in(" & ESGID & ")"
        dt = db.GetRows(strSQL)

        With db
            If .OpenConn() = True Then
                Dim cmd As OracleCommand
                Dim trans As OracleTransaction
                Dim dr As OracleDataReader
                cmd = db.Conn.CreateCommand()
                trans = db.Conn.BeginTransaction
                cmd.Transaction = trans
                Try
                    ' The status update runs first but shares the transaction with the inserts, so
                    ' a failure in any later insert rolls it back too.
                    strSQL = "update lib_acqedbsuggest set"
                    strSQL &= " esgstatus=" & ESGSTATUS
                    strSQL &= " where esgid in(" & ESGID & ")"
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    Dim tempMemberid As String
                    For Each dr1 As DataRow In dt.Rows
                        tempMemberid = ""
                        ' lib_acqedb stores the suggester as a memberid, while the suggestion
                        ' holds a userid, so each row needs this lookup. It runs on the same
                        ' command and transaction. The command carries no parameters at this
                        ' point, because they were cleared at the end of the previous pass.
                        cmd.CommandText = GetMemberidbyUserID(dr1("suggestuserid").ToString)
                        tempMemberid = cmd.ExecuteScalar
                        strSQL = "insert into lib_acqedb(edbid,edbtitle,edbdescription,edbvdid,edblink,edbstatus,edbsuggestuserid,edbrepeatflag,edbrepeatnote,edborigin)"
                        strSQL &= " values("
                        strSQL &= "lib_acqedb_seq.nextval"
                        strSQL &= ",:edbtitle"
                        strSQL &= ",:edbdescription"
                        strSQL &= ",:edbvdid"
                        strSQL &= ",:edblink"
                        strSQL &= "," & ESGSTATUS
                        strSQL &= ",:edbsuggestuserid"
                        ' esgrepeatflag is copied into the SQL text without quotes, so it is
                        ' expected to be numeric.
                        strSQL &= "," & dr1("esgrepeatflag").ToString
                        strSQL &= ",:edbrepeatnote"
                        strSQL &= ",:edborigin"
                        ' The RETURNING clause hands back the sequence-generated edbid through the
                        ' :tempid parameter. It is read into newid after execution, and the
                        ' history insert needs it.
                        strSQL &= ") returning edbid into :tempid"
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add("edbtitle", OracleDbType.Varchar2).Value = dr1("esgtitle").ToString
                        cmd.Parameters.Add("edbdescription", OracleDbType.Varchar2).Value = dr1("esgdescription").ToString
                        cmd.Parameters.Add("edbvdid", OracleDbType.Varchar2).Value = dr1("esgvdid").ToString
                        cmd.Parameters.Add("edblink", OracleDbType.Varchar2).Value = dr1("esglink").ToString
                        cmd.Parameters.Add("edbsuggestuserid", OracleDbType.Varchar2).Value = tempMemberid
                        cmd.Parameters.Add("edbrepeatnote", OracleDbType.Varchar2).Value = dr1("esgrepeatnote").ToString
                        cmd.Parameters.Add("edborigin", OracleDbType.Varchar2).Value = origin
                        cmd.Parameters.Add(":tempid", OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                        newid = cmd.Parameters(":tempid").Value.ToString
                        ' Clearing leaves the command without bind parameters for the history
                        ' insert, which is built entirely as text.
                        cmd.Parameters.Clear()

                        strSQL = "insert into lib_acqedbcreatehistory(esgid,edbid,edbcreatedate,edbcreatetime,officerid)"
                        strSQL &= " values("
                        strSQL &= dr1("esgid").ToString & ""
                        strSQL &= "," & newid
                        strSQL &= ",'" & edbcreatedate & "'"
                        strSQL &= ",'" & edbcreatetime & "'"
                        ' officerid records the user currently signed in, not the suggester.
                        strSQL &= "," & Member.Users.UserID
                        strSQL &= ")"
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    Next

                    trans.Commit()
                    db.CloseConn()
                    Return True
                Catch ex As Exception
                    trans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 103, 1) & vbNewLine & ex.Message, MsgAlertMsg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Finally
                    db.CloseConn()
                End Try
            End If
        End With
    End Function

    ''' <summary>
    ''' Lists lib_acqedb records in one status, ordered by title. Each record is joined to its
    ''' vendor, its process-status text, its creation-history row and the suggester's full name.
    ''' Optional filters are edbid for one record and patronid for one suggester, where the default
    ''' 9999 means no filter. A creation-date range applies only when both ends are given. The
    ''' keyword applies only when searchtype is 0 (title) or 1 (vendor name); the default 99 matches
    ''' neither case, so the keyword is ignored. Returns Nothing when the database reports an error
    ''' or an exception occurs.
    ''' </summary>
    Public Function QueryEDBSuggestion(ByVal status As Integer,
                               Optional ByVal edbid As String = "",
                               Optional ByVal searchtype As Integer = 99,
                               Optional ByVal keyword As String = "",
                               Optional ByVal patronid As String = "9999",
                               Optional ByVal dateFrom As String = "",
                               Optional ByVal dateTo As String = "") As DataTable
        Dim dt As New DataTable
        Dim db As New DbExecute
        Try
            ' The two branches differ only in language preference. With culture en, English vendor
            ' and member names come first, and NVL falls back to the Thai vendor name when the
            ' English one is null. Otherwise Thai comes first. The process-status text prefers
            ' English in both branches.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select e.*,nvl(v.vdnameeng,v.vdnameth) as vendor,nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetail"
                strSQL &= " ,(select pt.fnameeng || ' ' || pt.lnameeng from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid = pt.memberid and u.memberid=pt.memberid) as usersuggest"
                strSQL &= " ,h.edbcreatedate"
                strSQL &= " from lib_acqedb e,lib_acqvendor v,lib_acqprocessstatus p,lib_acqedbcreatehistory h"
                strSQL &= " where e.edbvdid = v.vdid"
                strSQL &= " and e.edbstatus=p.pcsid"
                ' This is an inner join to history, so a record with no history row is left out
                ' and one with several history rows appears once per row.
                strSQL &= " and h.edbid=e.edbid"
                strSQL &= " and e.edbstatus=" & status
                If edbid <> "" Then
                    strSQL &= " and e.edbid=" & edbid
                End If
                If patronid <> "9999" Then
                    strSQL &= " and e.edbsuggestuserid=" & patronid
                End If
                ' Dates are compared as strings, so dateFrom and dateTo must use the same yyyyMMdd
                ' form for BETWEEN to order them correctly.
                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " and h.edbcreatedate between '" & dateFrom & "' and '" & dateTo & "'"
                End If

                If keyword <> "" Then

                    Select Case searchtype
                        Case 0
                            ' Both sides are lowercased, giving a case-insensitive "contains"
                            ' match. The keyword passes through objClass.ReTextToInsert before it
                            ' goes into the literal.
                            strSQL &= " and lower(e.edbtitle) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1
                            strSQL &= " and lower(nvl(v.vdnameeng,v.vdnameth)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select

                End If
                strSQL &= " order by e.edbtitle"

            Else
                strSQL = "select e.*,nvl(v.vdnameth,v.vdnameeng) as vendor,nvl(p.pcsdetaileng,p.pcsdetailthai) as pcsdetail"
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid = pt.memberid and u.memberid=pt.memberid) as usersuggest"
                strSQL &= " ,h.edbcreatedate"
                strSQL &= " from lib_acqedb e,lib_acqvendor v,lib_acqprocessstatus p,lib_acqedbcreatehistory h"
                strSQL &= " where e.edbvdid = v.vdid"
                strSQL &= " and e.edbstatus=p.pcsid"
                strSQL &= " and h.edbid=e.edbid"
                strSQL &= " and e.edbstatus=" & status
                If edbid <> "" Then
                    strSQL &= " and e.edbid=" & edbid
                End If
                If patronid <> "9999" Then
                    strSQL &= " and e.edbsuggestuserid=" & patronid
                End If
                If dateFrom <> "" And dateTo <> "" Then
                    strSQL &= " and h.edbcreatedate between '" & dateFrom & "' and '" & dateTo & "'"
                End If

                If keyword <> "" Then

                    Select Case searchtype
                        Case 0
                            strSQL &= " and lower(e.edbtitle) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                        Case 1
                            strSQL &= " and lower(nvl(v.vdnameth,v.vdnameeng)) like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
                    End Select
                End If
                strSQL &= " order by e.edbtitle"
            End If

            dt = db.GetRows(strSQL)
            If db.GetError = "" Then
                ' Three display columns are added after the query: a status icon, a Yes/No tooltip
                ' and a comment about what is missing.
                dt.Columns.Add("Complete", GetType(Bitmap))
                dt.Columns.Add("ToolTip", GetType(String))
                dt.Columns.Add("CompleteComment", GetType(String))
                Dim comment As String = ""
                With dt

                    For icount As Integer = 0 To dt.Rows.Count - 1
                        ' Title is checked before vendor, so a row missing both reports only the
                        ' title. For example, a title that is blank after Trim gives Incomplete16,
                        ' tooltip No and the title comment. A row with both a title and a vendor
                        ' gets Complete16, Yes and an empty comment. VENDOR is empty only when
                        ' both vendor names are null or blank.
                        If .Rows(icount).Item("EDBTITLE").ToString.Trim.Length = 0 Then
                            .Rows(icount).Item("Complete") = My.Resources.Incomplete16
                            .Rows(icount).Item("ToolTip") = "No"
                            comment = "-ไม่ระบุชื่อฐานข้อมูลอิเล็กทรอนิกส์"
                        ElseIf .Rows(icount).Item("VENDOR").ToString.Trim.Length = 0 Then
                            .Rows(icount).Item("Complete") = My.Resources.Incomplete16
                            .Rows(icount).Item("ToolTip") = "No"
                            comment = "-ไม่ระบุตัวแทนจำหน่าย"
                        Else
                            .Rows(icount).Item("Complete") = My.Resources.Complete16
                            .Rows(icount).Item("ToolTip") = "Yes"
                            comment = ""
                        End If
                        .Rows(icount).Item("CompleteComment") = comment
                    Next
                End With
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' After the message box the function ends without a Return, so the caller receives
            ' Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 104, 1) & vbNewLine & ex.Message, MsgAlertMsg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function
    ''' <summary>
    ''' Follows the same pattern as UpdateEDBSuggestionFromweb but updates lib_acqedb by EDBID,
    ''' mapping the ESG-named fields of _book onto the edb columns. The suggester id is written
    ''' exactly as given, with none of the userid-to-memberid lookup that
    ''' InsertEDBSuggestForApvTrial performs.
    ''' </summary>
    Public Function UpdateEDBSuggestion(ByVal _book As AcqResourceType.EDB, ByVal EDBID As String) As Boolean
        Dim db As New DbExecute()
        With db
            If .OpenConn() = True Then
                Dim cmd As OracleCommand
                Dim trans As OracleTransaction
                Dim dr As OracleDataReader
                cmd = db.Conn.CreateCommand()
                trans = db.Conn.BeginTransaction
                cmd.Transaction = trans
                Try
                    strSQL = "update lib_acqedb set"
                    strSQL &= " edbtitle=:edbtitle"
                    strSQL &= " ,edbdescription=:edbdescription"
                    strSQL &= " ,edbvdid=" & _book.ESGVDID
                    strSQL &= " ,edblink=:edblink"
                    strSQL &= " ,edbreason=:edbreason"
                    strSQL &= " ,edbsuggestuserid=" & _book.SUGGESTUSERID
                    ' EDBID is placed directly into the text and must be numeric. If it matches no
                    ' row, the method still commits and returns True.
                    strSQL &= " where edbid =" & EDBID
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add("edbtitle", OracleDbType.Varchar2).Value = _book.ESGTITLE
                    cmd.Parameters.Add("edbdescription", OracleDbType.Varchar2).Value = _book.ESGDESCRIPTION
                    cmd.Parameters.Add("edblink", OracleDbType.Varchar2).Value = _book.ESGLINK
                    cmd.Parameters.Add("edbreason", OracleDbType.Varchar2).Value = _book.ESGREASON
                    cmd.CommandText = strSQL
                    cmd.ExecuteNonQuery()

                    trans.Commit()
                    db.CloseConn()
                    Return True
                Catch ex As Exception
                    trans.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 105, 1) & vbNewLine & ex.Message, MsgAlertMsg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Finally
                    db.CloseConn()
                End Try
            End If
        End With
    End Function

End Class
