' Handles renewals of electronic database acquisition records in Oracle. InsertEDBRenewal copies
' chosen records into new rows tied to one renewal document, inside a single transaction.
' GenRenewDocID proposes the next renewal number from the highest stored one and the current
' budget year. QueryEDBRenewalApprove reads renewals back with joined names and adds display
' columns. All three build SQL by concatenation into the shared strSQL field, so the numeric
' arguments are first checked by IsIdList.
Imports Acquisition.AcqClass


Partial Public Class EDB

    ''' <summary>
    ''' Returns True only after the commit. It returns False when an ID argument fails IsIdList,
    ''' when the connection does not open (bState keeps its default), or when any statement throws,
    ''' in which case everything is rolled back.
    ''' </summary>
    Public Function InsertEDBRenewal(ByVal EDBID As String, ByVal EDBSTATUS As Integer, ByVal origin As String,
                                     ByVal edbrnid As String, ByVal docnumber As String, ByVal docdate As String, ByVal sUserID As String, ByVal sUPID As String) As Boolean

        Dim bState As Boolean
        ' Date and time are taken once, so the renewal record and every history row of this call
        ' share the same stamp.
        Dim svrDate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
        Dim svrTime As String = objClass.GetServerTime

        Dim db As New BelsaVik.Database.DbExecute
        Dim tempid As String = ""
        Dim dtTemp As New DataTable

        ' EDBID, edbrnid, sUserID and sUPID are pasted into the SQL unquoted, so each must be a
        ' comma-separated integer list, such as "12,15".
        If Not IsIdList(EDBID) OrElse Not IsIdList(edbrnid) OrElse Not IsIdList(sUserID) OrElse Not IsIdList(sUPID) Then
            Return False
        End If

        ' Source rows are read before the transaction opens. If nothing matches, the loop below
        ' does nothing, but the status update and the renewal insert still run and commit.
        strSQL = "select * from lib_acqedb where edbid in(" & EDBID & ")"
        dtTemp = db.GetRows(strSQL)

        If db.OpenConn() Then
            Dim oCMD As Oracle.ManagedDataAccess.Client.OracleCommand
            oCMD = db.Conn.CreateCommand
            Dim oTran As Oracle.ManagedDataAccess.Client.OracleTransaction

            oTran = db.Conn.BeginTransaction
            oCMD.Transaction = oTran

            Try

                'update EDB  status
                strSQL = "update lib_acqedb set edbstatus=" & EDBSTATUS & ""
                strSQL &= " where edbid in(" & EDBID & ")"
                ' The originals take EDBSTATUS as well, so old and new rows end with the same
                ' status.
                oCMD.CommandText = strSQL
                oCMD.ExecuteNonQuery()


                'เพิ่มหนังสือตอบรับ
                strSQL = "insert into lib_acqedbrenewal(edbrnid,edbrnnumber,edbrndate,edbrntime,edbrnstatus,edbrndocdate,edbrnapprover,officerid)"
                ' Exactly one renewal record is written per call. The proposer is sUserID and the
                ' officer is the logged-in user; docnumber and docdate have their quotes doubled.
                strSQL &= " values("
                strSQL &= edbrnid & ""
                strSQL &= ",'" & Replace(docnumber, "'", "''") & "'"
                strSQL &= ",'" & svrDate & "'"      'วันที่อนุมัติ
                strSQL &= ",'" & svrTime & "'"      'เวลาที่อนุมัติ
                strSQL &= "," & EDBSTATUS           'สถานะล่าสุดหนังสือตอบรับ
                strSQL &= ",'" & Replace(docdate, "'", "''") & "'"      'วันที่หนังสือตอบรับ
                strSQL &= "," & sUserID             'ผู้เสนอ
                strSQL &= "," & BelsaVik.Member.Users.UserID           'ผู้บันทึก
                strSQL &= ")"
                oCMD.CommandText = strSQL
                oCMD.ExecuteNonQuery()

                Dim row As DataRow
                ' Each source row yields one new copy carrying this call's status, origin, edbrnid
                ' and sUPID; the other values are copied from the old row.
                For Each row In dtTemp.Rows

                    'เพิ่ม EDB
                    strSQL = "insert into lib_acqedb(edbid,edbtitle,edbdescription,edbvdid,edblink,edbstatus,edbsuggestuserid,edbrepeatflag,edbrepeatnote,edborigin,edbreason,edbprice,edbrnid,upid)"
                    strSQL &= " values("
                    ' The new key comes from the sequence, not from the source row.
                    strSQL &= "lib_acqedb_seq.nextval"
                    strSQL &= ",'" & Replace(row("edbtitle").ToString, "'", "''") & "'"
                    strSQL &= ",'" & Replace(row("edbdescription").ToString, "'", "''") & "'"
                    strSQL &= ",'" & Replace(row("edbvdid").ToString, "'", "''") & "'"
                    strSQL &= ",'" & Replace(row("edblink").ToString, "'", "''") & "'"
                    strSQL &= "," & EDBSTATUS                           'สถานะ
                    strSQL &= ",'" & Replace(row("edbsuggestuserid").ToString, "'", "''") & "'"    'ผู้เสนอ
                    strSQL &= "," & row("edbrepeatflag").ToString       'ซ้ำ(0=ไม่ซ้ำ AND 1=ซ้ำ)
                    strSQL &= ",'" & Replace(row("edbrepeatnote").ToString, "'", "''") & "'"      'หมายเหตุ
                    strSQL &= ",'" & Replace(origin, "'", "''") & "'"                       'ที่มา
                    strSQL &= ",'" & Replace(row("edbreason").ToString, "'", "''") & "'"    'เหตุผลจัดซื้อ
                    strSQL &= "," & row("edbprice").ToString            'ราคา
                    strSQL &= "," & edbrnid                             'รอบ
                    strSQL &= "," & sUPID
                    ' The new key is sent back through the :tempid bind variable. Parameters are
                    ' cleared first because the same command object runs every statement.
                    strSQL &= ") returning edbid into :tempid"
                    oCMD.Parameters.Clear()
                    oCMD.Parameters.Add(":tempid", Oracle.ManagedDataAccess.Client.OracleDbType.Int32).Direction = ParameterDirection.ReturnValue
                    oCMD.CommandText = strSQL
                    oCMD.ExecuteNonQuery()

                    ' tempid now holds the copy's key and is used by the two statements below.
                    tempid = oCMD.Parameters(":tempid").Value.ToString()
                    ' Cleared again so the history insert and the update do not carry a bind
                    ' variable they do not reference.
                    oCMD.Parameters.Clear()

                    'Create History
                    strSQL = "insert into lib_acqedbcreatehistory(esgid,edbid,edbcreatedate,edbcreatetime,officerid)"
                    strSQL &= " values("
                    ' esgid stores the old key and edbid the new one. QueryEDBRenewalApprove joins
                    ' on this row and returns esgid as oldedbid.
                    strSQL &= row("edbid").ToString & ""
                    strSQL &= "," & tempid                    'edbid
                    strSQL &= ",'" & svrDate & "'"      'วันที่อนุมัติ
                    strSQL &= ",'" & svrTime & "'"      'เวลาที่อนุมัติ
                    strSQL &= "," & BelsaVik.Member.Users.UserID           'ผู้ทำ
                    strSQL &= ")"
                    oCMD.CommandText = strSQL
                    oCMD.ExecuteNonQuery()

                    'update to EDBPickChoose Table
                    strSQL = "update lib_acqedbpickchoose set edbid=" & tempid & ""
                    strSQL &= " where edbid=" & row("edbid").ToString
                    ' Pick-choose rows that pointed to the old record are moved to the new copy.
                    oCMD.CommandText = strSQL
                    oCMD.ExecuteNonQuery()

                Next

                ' The commit comes after the loop, so either every copy, history row and repoint
                ' is kept or none is.
                oTran.Commit()
                db.CloseConn()
                bState = True

            Catch ex As Exception

                ' The rollback undoes the status update and renewal insert too. The message code
                ' is "06.<formId>.124.1" followed by the error text.
                oTran.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, "124", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                bState = False

            Finally
                db.CloseConn()
            End Try
        End If
        Return bState
    End Function

    ''' <summary>
    ''' Returns the next renewal number as a two-digit budget year followed by a four-digit counter,
    ''' or "" when no current budget year is found.
    ''' </summary>
    Public Function GenRenewDocID() As String

        Dim maxid As String = ""
        Dim yearid As String = ""
        Dim db As New BelsaVik.Database.DbExecute

        'หา id สูงสุด
        strSQL = "select nvl(max(edbrnid),0) from lib_acqedbrenewal"
        ' nvl makes an empty table give 0, so the first renewal falls to the "0001" branch.
        maxid = db.GetResult(strSQL)

        yearid = objPolicy.QueryCurBudgetYear()

        If yearid <> "" Then

            ' Keeps the third and fourth characters of the year, for example "2567" becomes "67".
            yearid = yearid.Substring(2, 2)

            If Not IsDBNull(maxid) AndAlso CInt(maxid) > 0 Then
                ' The last number plus one, for example 670012 becomes 670013.
                maxid = CInt(maxid) + 1

                ' If the incremented number no longer starts with the current year, numbering
                ' restarts. For example, 670013 with yearid "68" becomes "680001".
                If Mid(maxid, 1, 2) <> yearid Then
                    maxid = yearid & "0001"
                End If
            Else
                maxid = yearid & "0001"
            End If

            Return maxid
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' An empty string, or "9999" for approver and vendor, means no filter on that field. status
    ''' may be a list such as "3,4", matched with in().
    ''' </summary>
    Public Function QueryEDBRenewalApprove(ByVal status As String, Optional ByVal edbid As String = "", Optional ByVal edbrnid As String = "", Optional ByVal docno As String = "",
                                  Optional ByVal approver As String = "9999", Optional ByVal vendor As String = "9999", Optional ByVal name As String = "", Optional ByVal isapv As Boolean = False,
                                  Optional ByVal isExam As Boolean = True) As DataTable

        Dim dtTemp As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try

            ' Any ID filter that is not an integer list makes the method return Nothing before a
            ' query is built.
            If (edbid <> "" AndAlso Not IsIdList(edbid)) OrElse (status <> "" AndAlso Not IsIdList(status)) OrElse
               (edbrnid <> "" AndAlso Not IsIdList(edbrnid)) OrElse (approver <> "9999" AndAlso Not IsIdList(approver)) OrElse
               (vendor <> "9999" AndAlso Not IsIdList(vendor)) Then
                Return Nothing
            End If

            ' The two branches differ only in name language. With "en", the approver name uses the
            ' English prefix and names and the vendor name prefers English; otherwise Thai is used
            ' first. pstatus is Thai in both.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then

                strSQL = "select h.esgid as oldedbid,d.* , e.*,p.memberid,b.prefixabbnameeng ||p.fnameeng || ' ' || p.lnameeng as approver"
                strSQL &= ",nvl(v.vdnameeng,v.vdnameth) as vendor"
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid = u.userid and u.memberid=pt.memberid) as usersuggest"
                strSQL &= " ,s.pcsdetailthai as pstatus"
                ' These are inner joins, so a record is dropped when it lacks a vendor, approver,
                ' prefix, process status or creation-history row.
                strSQL &= " from lib_acqedbrenewal d ,lib_ptmember p,lib_acqedb e,lib_acqvendor v,lib_acqprocessstatus s,lib_prefix b,lib_acqedbcreatehistory h"
                strSQL &= " where e.edbrnid=d.edbrnid"

                If edbid <> "" Then strSQL = strSQL & " and e.edbid=" & edbid
                If status <> "" Then strSQL = strSQL & " and e.edbstatus in(" & status & ")"
                If edbrnid <> "" Then strSQL = strSQL & " and e.edbrnid=" & edbrnid
                If docno <> "" Then strSQL = strSQL & " and d.edbrnnumber='" & Replace(docno, "'", "''") & "'"
                If approver <> "9999" Then strSQL = strSQL & " and d.edbrnapprover=" & approver

                If isapv = True Then
                    strSQL = strSQL & " and e.edbrnapprovelflag=1"
                End If

                If vendor <> "9999" Then strSQL = strSQL & " and e.edbvdid=" & vendor
                If name <> "" Then strSQL = strSQL & " and lower(e.edbtitle) like lower('%" & Replace(name, "'", "''") & "%')"

                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and d.edbrnapprover = p.memberid"
                strSQL &= " and s.pcsid=e.edbstatus"
                strSQL &= " and p.prefixid = b.prefixid"
                strSQL &= " and e.edbid=h.edbid"

                ' isExam defaults to True, so by default only rows with edbexamineflag 0 are
                ' returned.
                If isExam = True Then
                    strSQL = strSQL & " and e.edbexamineflag=0"
                End If
                ' Highest renewal number first.
                strSQL &= " order by d.edbrnid desc"
            Else
                strSQL = "select h.esgid as oldedbid,d.* ,e.*,p.memberid,b.prefixabbnamethai ||p.fnamethai || ' ' || p.lnamethai as approver"
                strSQL &= ",nvl(v.vdnameth,v.vdnameeng) as vendor"
                strSQL &= " ,s.pcsdetailthai as pstatus"
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid = u.userid and u.memberid=pt.memberid) as usersuggest"
                strSQL &= " from lib_acqedbrenewal d ,lib_ptmember p,lib_acqedb e,lib_acqvendor v,lib_acqprocessstatus s,lib_prefix b,lib_acqedbcreatehistory h"
                strSQL &= " where e.edbrnid=d.edbrnid"

                If edbid <> "" Then strSQL = strSQL & " and e.edbid=" & edbid
                If status <> "" Then strSQL = strSQL & " and e.edbstatus in(" & status & ")"
                If edbrnid <> "" Then strSQL = strSQL & " and e.edbrnid=" & edbrnid
                If docno <> "" Then strSQL = strSQL & " and d.edbrnnumber='" & Replace(docno, "'", "''") & "'"
                If approver <> "9999" Then strSQL = strSQL & " and d.edbrnapprover=" & approver
                If isapv = True Then
                    strSQL = strSQL & " and e.edbrnapprovelflag=1"
                End If
                If vendor <> "9999" Then strSQL = strSQL & " and e.edbvdid=" & vendor
                If name <> "" Then strSQL = strSQL & " and lower(e.edbtitle) like lower('%" & Replace(name, "'", "''") & "%')"

                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and d.edbrnapprover = p.memberid"
                strSQL &= " and s.pcsid=e.edbstatus"
                strSQL &= " and p.prefixid = b.prefixid"
                strSQL &= " and e.edbid=h.edbid"
                If isExam = True Then
                    strSQL = strSQL & " and e.edbexamineflag=0"
                End If
                strSQL &= " order by d.edbrnid desc"
            End If

            dtTemp = db.GetRows(strSQL)

            ' A query error gives Nothing instead of a partial table.
            If db.GetError = "" Then
                dtTemp.Columns.Add("STATUS", GetType(String))
                dtTemp.Columns.Add("Complete", GetType(System.Drawing.Bitmap))
                dtTemp.Columns.Add("ToolTip", GetType(String))
                dtTemp.Columns.Add("CompleteComment", GetType(String))
                Dim sComment As String = ""
                With dtTemp
                    For i As Integer = 0 To dtTemp.Rows.Count - 1
                        ' A print flag of "0" shows as not yet printed; any other value shows as
                        ' printed.
                        If dtTemp.Rows(i).Item("edbrnprintflag").ToString = "0" Then
                            dtTemp.Rows(i).Item("STATUS") = "ยังไม่พิมพ์"
                        Else
                            dtTemp.Rows(i).Item("STATUS") = "พิมพ์แล้ว"
                        End If

                        'ถ้ายังไม่ได้ติดต่อตัวแทนให้แสดงใน ตาราง Process status
                        If dtTemp.Rows(i).Item("EDBRNVENDORFLAG").ToString = "0" AndAlso dtTemp.Rows(i).Item("EDBRNSENDMAILFLAG").ToString = "0" Then
                            ' When both the vendor flag and the send-mail flag are "0", the
                            ' process-status text is replaced with a vendor-not-yet-contacted
                            ' message.
                            dtTemp.Rows(i).Item("PSTATUS") = "ยังไม่ติดต่อตัวแทนจำหน่าย"
                        End If

                        ' Checks run in order title, vendor, then price, and only the first gap is
                        ' reported. A row with a blank title and a zero price gets only the title
                        ' comment.
                        If dtTemp.Rows(i).Item("EDBTITLE").ToString.Trim.Length = 0 Then
                            dtTemp.Rows(i).Item("Complete") = My.Resources.Incomplete16
                            dtTemp.Rows(i).Item("ToolTip") = "No"
                            sComment = "-ไม่ระบุชื่อฐานข้อมูลอิเล็กทรอนิกส์"
                        ElseIf dtTemp.Rows(i).Item("VENDOR").ToString.Trim.Length = 0 Then
                            dtTemp.Rows(i).Item("Complete") = My.Resources.Incomplete16
                            dtTemp.Rows(i).Item("ToolTip") = "No"
                            sComment = "-ไม่ระบุตัวแทนจำหน่าย"
                        ElseIf dtTemp.Rows(i).Item("EDBPRICE").ToString.Trim.Length = 0 OrElse CDbl(dtTemp.Rows(i).Item("EDBPRICE").ToString) = 0 Then
                            dtTemp.Rows(i).Item("Complete") = My.Resources.Incomplete16
                            dtTemp.Rows(i).Item("ToolTip") = "No"
                            sComment = "-ไม่ระบุราคา"
                        Else
                            dtTemp.Rows(i).Item("Complete") = My.Resources.Complete16
                            dtTemp.Rows(i).Item("ToolTip") = "Yes"
                            sComment = ""
                        End If

                        ' Every branch sets sComment, so one row's text never carries into the
                        ' next.
                        dtTemp.Rows(i).Item("CompleteComment") = sComment
                    Next i

                End With
                Return dtTemp
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' After the message, the function ends without a Return, so the caller receives
            ' Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, "125", "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Function

    ''' <summary>
    ''' True only for a non-blank, comma-separated list of whole numbers. For example, "1, 2"
    ''' passes, while "1,,2", "1.5" and "" fail.
    ''' </summary>
    Private Shared Function IsIdList(ByVal value As String) As Boolean
        If value Is Nothing OrElse value.Trim.Length = 0 Then Return False
        Dim n As Long
        For Each part As String In value.Split(","c)
            ' NumberStyles.Integer allows surrounding spaces and a leading sign, so "-3" passes.
            ' The invariant culture keeps the result the same on any system locale.
            If Not Long.TryParse(part.Trim, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, n) Then Return False
        Next
        Return True
    End Function

End Class
