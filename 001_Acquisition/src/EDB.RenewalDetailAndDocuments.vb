' Builds data tables for the renewal approval screen and for the printable examination, estimate
' and comment documents of electronic databases, and records a new trial order. Each query method
' assembles Oracle SQL text in strSQL and runs it through a new DbExecute. It then adds
' display-only columns to the returned rows, such as status text, icons, star bitmaps and
' formatted dates. Text values go into the SQL through ToSqlLiteral or the same quote-doubling.
' Errors are shown in a message box with a numeric code, after which the function returns Nothing
' or False. InsertEDBForOrder writes its three rows inside one transaction.
Imports BelsaVik

Partial Public Class EDB

#Region "Approver and Suggestor doing EDB Renewal"
    ''' <summary>
    ''' Returns renewal rows joined with their EDB, approver, vendor, process status and name
    ''' prefix. "9999" for approver or vendor, and "" for docno, edbrnid or name, mean no filter on
    ''' that value. isapv always applies one of two filters: approved (flag 1) when True, unapproved
    ''' (flag 0) when False. isExam True keeps only rows whose edbexamineflag is 0. Rows come newest
    ''' renewal id first.
    ''' </summary>
    Public Function QueryEDBRenewalApproveDetail(status As String, Optional edbid As String = "", Optional edbrnid As String = "", Optional docno As String = "", Optional approver As String = "9999", Optional vendor As String = "9999", Optional name As String = "", Optional isapv As Boolean = False, Optional isExam As Boolean = True) As DataTable
        Dim dt As New DataTable
        Dim db As New Database.DbExecute
        Try
            ' The two branches build the same filters and differ in display names. The English
            ' branch builds the approver from the English prefix and names and prefers the English
            ' vendor name, falling back to Thai through nvl; the other branch does the reverse.
            ' Here the suggesting user's name is found through lib_ptuser, while the Thai branch
            ' matches edbsuggestuserid directly to a memberid.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select d.* , e.*,p.memberid,b.prefixabbnameeng ||p.fnameeng || ' ' || p.lnameeng as approver"
                strSQL &= ",nvl(v.vdnameeng,v.vdnameth) as vendor"
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid = u.userid and u.memberid=pt.memberid) as usersuggest"
                strSQL &= " ,s.pcsdetailthai as pstatus"
                ' Tables are listed without join syntax, so the where clause supplies every join
                ' condition; the optional filters are appended between those conditions.
                strSQL &= " from lib_acqedbrenewal d ,lib_ptmember p,lib_acqedb e,lib_acqvendor v,lib_acqprocessstatus s,lib_prefix b"
                strSQL &= " where e.edbrnid=d.edbrnid"
                If edbrnid <> "" Then
                    strSQL &= " and e.edbrnid=" & ToSqlLiteral(edbrnid)
                End If
                If docno <> "" Then
                    strSQL &= " and d.edbrnnumber='" & Replace(docno, "'", "''") & "'"
                End If
                If approver <> "9999" Then
                    strSQL &= " and d.edbrnapprover=" & ToSqlLiteral(approver)
                End If
                If isapv = True Then
                    strSQL &= " and e.edbrnapprovelflag=1"
                Else
                    strSQL &= " and e.edbrnapprovelflag=0"
                End If
                If vendor <> "9999" Then
                    strSQL &= " and e.edbvdid=" & ToSqlLiteral(vendor)
                End If
                If name <> "" Then
                    ' Case-insensitive substring match on the title, e.g. name "sci" matches the
                    ' title "Science Direct".
                    strSQL &= " and lower(e.edbtitle) like lower('%" & Replace(name, "'", "''") & "%')"
                End If
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and d.edbrnapprover = p.memberid"
                strSQL &= " and s.pcsid=e.edbstatus"
                strSQL &= " and p.prefixid = b.prefixid"
                If isExam Then
                    strSQL &= " and e.edbexamineflag=0"
                End If
                strSQL &= " order by d.edbrnid desc"
            Else
                strSQL = "select d.* ,e.*,p.memberid,b.prefixabbnamethai ||p.fnamethai || ' ' || p.lnamethai as approver"
                strSQL &= ",nvl(v.vdnameth,v.vdnameeng) as vendor"
                strSQL &= " ,s.pcsdetailthai as pstatus"
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt where e.edbsuggestuserid = pt.memberid) as usersuggest"
                strSQL &= " from lib_acqedbrenewal d ,lib_ptmember p,lib_acqedb e,lib_acqvendor v,lib_acqprocessstatus s,lib_prefix b"
                strSQL &= " where e.edbrnid=d.edbrnid"
                If edbrnid <> "" Then
                    strSQL &= " and e.edbrnid=" & ToSqlLiteral(edbrnid)
                End If
                If docno <> "" Then
                    strSQL &= " and d.edbrnnumber='" & Replace(docno, "'", "''") & "'"
                End If
                If approver <> "9999" Then
                    strSQL &= " and d.edbrnapprover=" & ToSqlLiteral(approver)
                End If
                If isapv = True Then
                    strSQL &= " and e.edbrnapprovelflag=1"
                Else
                    strSQL &= " and e.edbrnapprovelflag=0"
                End If
                If vendor <> "9999" Then
                    strSQL &= " and e.edbvdid=" & ToSqlLiteral(vendor)
                End If
                If name <> "" Then
                    strSQL &= " and lower(e.edbtitle) like lower('%" & Replace(name, "'", "''") & "%')"
                End If
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and d.edbrnapprover = p.memberid"
                strSQL &= " and s.pcsid=e.edbstatus"
                strSQL &= " and p.prefixid = b.prefixid"
                If isExam Then
                    strSQL &= " and e.edbexamineflag=0"
                End If
                strSQL &= " order by d.edbrnid desc"
            End If

            dt = db.GetRows(strSQL)
            ' A non-empty GetError means the query failed, and the caller then gets Nothing
            ' instead of a table.
            If db.GetError = "" Then
                dt.Columns.Add("STATUS", GetType(String))
                dt.Columns.Add("Complete", GetType(Bitmap))
                dt.Columns.Add("ToolTip", GetType(String))
                dt.Columns.Add("CompleteComment", GetType(String))
                Dim str As String = ""
                With dt
                    For i = 0 To dt.Rows.Count - 1
                        ' The first of the two fixed status texts is used only when both the
                        ' vendor flag and the send-mail flag are "0"; any other combination gets
                        ' the second text.
                        If .Rows(i)("EDBRNVENDORFLAG").ToString = "0" AndAlso .Rows(i)("EDBRNSENDMAILFLAG").ToString = "0" Then
                            .Rows(i)("STATUS") = "ยังไม่ติดต่อตัวแทนจำหน่าย"
                        Else
                            .Rows(i)("STATUS") = "ติดต่อตัวแทนจำหน่ายแล้ว"
                        End If
                        ' The completeness checks run in order (title, then vendor, then price)
                        ' and stop at the first gap, so CompleteComment names only one missing
                        ' item. E.g. a row with a title, a vendor and EDBPRICE "0" gets the
                        ' incomplete icon, ToolTip "No" and the price comment.
                        If .Rows(i)("EDBTITLE").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            str = "-ไม่ระบุชื่อฐานข้อมูลอิเล็กทรอนิกส์"
                        ElseIf .Rows(i)("VENDOR").ToString.Trim.Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            str = "-ไม่ระบุตัวแทนจำหน่าย"
                        ' OrElse skips CDbl when the price is blank. Non-numeric price text makes
                        ' CDbl throw, which ends the loop in the Catch.
                        ElseIf .Rows(i)("EDBPRICE").ToString.Trim.Length = 0 OrElse CDbl(.Rows(i)("EDBPRICE").ToString) = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            str = "-ไม่ระบุราคา"
                        Else
                            .Rows(i)("Complete") = My.Resources.Complete16
                            .Rows(i)("ToolTip") = "Yes"
                            str = ""
                        End If
                        .Rows(i)("CompleteComment") = str
                    Next
                End With
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' The four-part code identifies this method as 126 within the form. After the message,
            ' the function returns Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 126, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
#End Region

#Region "EDBEstExamDoc"
    ''' <summary>
    ''' Returns the examined EDB rows (edbexamineflag 1) for one examination number. Each row is
    ''' joined with the document template matched by abbreviation, document type and the configured
    ''' location, and rows are ordered by title.
    ''' </summary>
    Public Function EDBExaimDoc(docid As String, docname As String, type As Integer) As DataTable
        Dim dt As New DataTable
        Dim db As New Database.DbExecute
        Try
            strSQL = "select b.*,e.*,d.*"
            strSQL &= " from lib_acqedb b,lib_acqedbexamine e,lib_acqdocumenttemplate d"
            strSQL &= " where e.edbid = b.edbid"
            strSQL &= " and b.edbexamineflag=1"
            strSQL &= " and d.docabb        ='" & Replace(docname, "'", "''") & "'"
            strSQL &= " and d.doctype=" & type
            strSQL &= " and d.locationid=" & BelsaVik.Library.LibConfig.LocationID
            strSQL &= " and e.edbexcno='" & Replace(docid, "'", "''") & "'"
            strSQL &= " order by b.edbtitle"
            dt = db.GetRows(strSQL)
            If db.GetError = "" Then
                dt.Columns.Add("serverdate", GetType(String))
                dt.Columns.Add("estatus", GetType(String))
                If dt.Rows.Count > 0 Then
                    With dt
                        For i = 0 To dt.Rows.Count - 1
                            ' The server date is fetched and formatted once per row, so every row
                            ' carries the same print date. EDBEXCDATE is overwritten in place with
                            ' its long-date form.
                            .Rows(i)("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            .Rows(i)("EDBEXCDATE") = objClass.ConvertLongDate(.Rows(i)("EDBEXCDATE").ToString)
                        Next
                    End With
                End If
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 127, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
#End Region

#Region "EDBEstimateDoc"
    ''' <summary>
    ''' type "trial" reads trial estimates and "edb" reads regular estimates. Both alias their rank
    ''' and date columns to rank and dd, so the loop below handles either case. Returns Nothing when
    ''' no row matches.
    ''' </summary>
    Public Function EDBEstimateDoc(type As String, edbid As String, docname As String) As DataTable
        Dim dt As New DataTable
        Dim db As New Database.DbExecute
        Try
            Select Case type
                Case "trial"
                    strSQL = "select d.*,e.edbid,e.edbtitle,e.edbdescription,s.esttrrank as rank ,s.esttrdate as dd"
                    strSQL &= " from lib_acqedbtrestimate s,lib_acqedb e,lib_acqdocumenttemplate d"
                    strSQL &= " where e.edbid = s.edbid"
                    strSQL &= " and d.docabb ='" & Replace(docname, "'", "''") & "'"
                    strSQL &= " and e.edbid=" & ToSqlLiteral(edbid)
                Case "edb"
                    strSQL = "select d.*,e.edbid,e.edbtitle,e.edbdescription,s.estrank as rank,s.estdate as dd"
                    strSQL &= " from lib_acqedbestimate s,lib_acqedb e,lib_acqdocumenttemplate d"
                    strSQL &= " where e.edbid = s.edbid"
                    strSQL &= " and d.docabb ='" & Replace(docname, "'", "''") & "'"
                    strSQL &= " and e.edbid=" & ToSqlLiteral(edbid)
            End Select
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
            dt.Columns.Add("serverdate", GetType(String))
            dt.Columns.Add("brank", GetType(Bitmap))
            With dt
                For Each dr As DataRow In dt.Rows
                    dr("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                    dr("DD") = objClass.ConvertLongDate(dr("DD").ToString)
                    ' rank is converted with CInt, so a null or non-numeric rank throws and is
                    ' reported by the Catch.
                    dr("brank") = DrawImages(CInt(dr("rank").ToString))
                Next
            End With
            Return dt
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 128, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Draws score copies of the star icon from left to right on a 90-pixel-wide strip, 16 pixels
    ''' apart. E.g. score 3 places stars at x 0, 16 and 32, and a score of 0 or less leaves the
    ''' bitmap blank.
    ''' </summary>
    Private Function DrawImages(score As Integer) As Bitmap
        Dim bmp As New Bitmap(90, My.Resources.bullet_star.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        For i As Integer = 0 To score - 1
            g.DrawImage(My.Resources.bullet_star, New Point(16 * i, 0))
        Next
        ' Disposing the Graphics releases the drawing context, while the bitmap itself is returned
        ' to the caller.
        g.Dispose() : g = Nothing
        Return bmp
    End Function
#End Region

#Region "EDBCommentDoc"
    ''' <summary>
    ''' Follows the same pattern as EDBEstimateDoc but reads comment text instead of a rank. The
    ''' template is also filtered by doctype and the configured location.
    ''' </summary>
    Public Function EDBCommentDoc(type As String, edbid As String, docname As String, doctype As Integer) As DataTable
        Dim dt As New DataTable
        Dim db As New Database.DbExecute
        Try
            Select Case type
                Case "trial"
                    strSQL = " select d.*,e.edbid,e.edbtitle,e.edbdescription,c.cmttrdetail as detail,c.cmttrdate as dd"
                    strSQL &= " from lib_acqedbtrialcomment c,lib_acqedb e,lib_acqdocumenttemplate d"
                    strSQL &= " where e.edbid = c.edbid"
                    strSQL &= " and d.docabb ='" & Replace(docname, "'", "''") & "'"
                    strSQL &= " and d.doctype=" & doctype
                    strSQL &= " and d.locationid=" & Library.LibConfig.LocationID
                    strSQL &= " and e.edbid=" & ToSqlLiteral(edbid)
                Case "edb"
                    strSQL = " select d.*,e.edbid,e.edbtitle,e.edbdescription,c.cmtdetail as detail,c.cmtdate as dd"
                    strSQL &= " from lib_acqedbcomment c,lib_acqedb e,lib_acqdocumenttemplate d"
                    strSQL &= " where e.edbid = c.edbid"
                    strSQL &= " and d.docabb ='" & Replace(docname, "'", "''") & "'"
                    strSQL &= " and d.doctype=" & doctype
                    strSQL &= " and d.locationid=" & Library.LibConfig.LocationID
                    strSQL &= " and e.edbid=" & ToSqlLiteral(edbid)
            End Select
            dt = db.GetRows(strSQL)
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
            dt.Columns.Add("serverdate", GetType(String))
            With dt
                For Each dr As DataRow In dt.Rows
                    dr("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                    dr("DD") = objClass.ConvertLongDate(dr("DD").ToString)
                Next
            End With
            Return dt
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 129, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Creates a trial order and a new EDB record in one transaction. It writes the order row keyed
    ''' by the generated doc id, then the EDB row pointing to that order, then a creation-history
    ''' row for the new EDB. Returns True after commit. On any failure it rolls back and returns
    ''' False, and if the connection cannot be opened it returns False without writing anything.
    ''' </summary>
    Public Function InsertEDBForOrder(_book As AcqResourceType.EDB) As Boolean
        ' Date and time are read once, so all three rows record the same moment.
        Dim servDate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim servTime As String = objClass.GetServerTime
        ' docId serves as the order's numeric key, as its document number text, and as the EDBTRID
        ' link in the EDB row.
        Dim docId As String = GenTrailDocID()
        Dim edbid As String = ""
        Dim db As New Database.DbExecute
        With db
            Dim sqlConn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
            If .OpenConn(sqlConn) Then
                Dim sqlCmd As Oracle.ManagedDataAccess.Client.OracleCommand = db.Conn.CreateCommand()
                Dim sqlTran As Oracle.ManagedDataAccess.Client.OracleTransaction = db.Conn.BeginTransaction()
                sqlCmd.Transaction = sqlTran
                Try
                    strSQL = "insert into lib_acqedbtrialorder(edbtrid,edbtrorderdate,edbtrordertime,edbtrstatus,edbtrapprover,officerid,EDBTRVENDORAPVFLAG,EDBTRNUMBER)"
                    strSQL &= " values("
                    strSQL &= docId & ""
                    strSQL &= ",'" & servDate & "'"
                    strSQL &= ",'" & servTime & "'"
                    ' Fixed values written here are status 204 and a vendor approval flag of 1.
                    strSQL &= ",204"
                    strSQL &= "," & _book.EDBAPPROVERID
                    strSQL &= "," & Member.Users.UserID
                    strSQL &= ",1"
                    strSQL &= ",'" & docId & "') "
                    sqlCmd.CommandText = strSQL
                    sqlCmd.ExecuteNonQuery()

                    strSQL = "insert into lib_acqedb(edbid,edbtitle,edbdescription,edbvdid,edblink,edbstatus,edbsuggestuserid,edbrepeatflag,edbrepeatnote,edborigin,edbreason,EDBTRID,edbtrialapproveflag)"
                    strSQL &= " values("
                    strSQL &= "lib_acqedb_seq.nextval"
                    strSQL &= ",'" & Replace(_book.ESGTITLE, "'", "''") & "'"
                    strSQL &= ",'" & Replace(_book.ESGDESCRIPTION, "'", "''") & "'"
                    strSQL &= ",'" & Replace(CStr(_book.ESGVDID), "'", "''") & "'"
                    strSQL &= ",'" & Replace(_book.ESGLINK, "'", "''") & "'"
                    strSQL &= "," & _book.ESGSTATUS
                    strSQL &= ",'" & Replace(CStr(_book.SUGGESTUSERID), "'", "''") & "'"
                    strSQL &= "," & _book.ESGREPEATFLAG
                    strSQL &= ",'" & Replace(_book.ESGREPEATNOTE, "'", "''") & "'"
                    strSQL &= ",'" & Replace(_book.ESGORIGIN, "'", "''") & "'"
                    strSQL &= ",'" & Replace(_book.ESGREASON, "'", "''") & "'"
                    strSQL &= "," & docId
                    ' The returning clause passes the id generated by the sequence back through
                    ' :tempid. The history insert below needs that id.
                    strSQL &= ",1) returning edbid into :tempid"

                    ' Parameters are cleared before and after this statement so the bind variable
                    ' exists only for it; the history insert binds nothing.
                    sqlCmd.Parameters.Clear()
                    sqlCmd.Parameters.Add(":tempid", Oracle.ManagedDataAccess.Client.OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                    sqlCmd.CommandText = strSQL
                    sqlCmd.ExecuteNonQuery()
                    edbid = sqlCmd.Parameters(":tempid").Value.ToString
                    sqlCmd.Parameters.Clear()

                    strSQL = "insert into lib_acqedbcreatehistory(edbid,edbcreatedate,edbcreatetime,officerid)"
                    strSQL &= " values("
                    strSQL &= edbid & ""
                    strSQL &= ",'" & servDate & "'"
                    strSQL &= ",'" & servTime & "'"
                    strSQL &= "," & Member.Users.UserID
                    strSQL &= ")"
                    sqlCmd.CommandText = strSQL
                    sqlCmd.ExecuteNonQuery()

                    sqlTran.Commit()
                    .CloseConn(Nothing)
                    Return True
                Catch ex As Exception
                    ' Rollback undoes whichever inserts already ran, so a failure leaves neither
                    ' the order nor the EDB row behind.
                    sqlTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 130, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Finally
                    ' Finally closes the connection on every path that opened it, including after
                    ' the Return in the Catch.
                    .CloseConn(Nothing)
                End Try
            End If
        End With
    End Function

    ''' <summary>
    ''' Wraps text as an SQL string literal and doubles embedded quotes, e.g. O'Neil becomes
    ''' 'O''Neil'.
    ''' </summary>
    Private Function ToSqlLiteral(value As String) As String
        Return "'" & Replace(value, "'", "''") & "'"
    End Function
End Class
