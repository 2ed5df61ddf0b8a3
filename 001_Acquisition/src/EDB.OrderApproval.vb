' Reads and writes EDB order and renewal data in Oracle for the acquisition screens of the partial
' EDB class. The query methods choose English or Thai name columns from SysCulture and run the SQL
' through Database.DbExecute. They then add display columns, filled row by row from objClass
' helpers or from completeness checks. GenEDBOrderDocID proposes the next order number, and
' CreateEDBApvOrder stores an order row and attaches the chosen EDB rows to it in one transaction.
' All methods build their SQL in the class-level strSQL field and pass numeric inputs through
' NumericList before splicing them in; the methods with a Try block show failures in a MessageBox
' coded from 06, formId and a per-method number, then return Nothing or False.
Imports BelsaVik
Imports ExcelDataReader
Imports Acquisition.Library
Imports SolrNet

Partial Public Class EDB

#Region "Oracle query"

    ''' <summary>
    ''' Loads one renewal document's data for printing: the renewal row, its EDB rows, vendor,
    ''' status, approver and the document template matched by abbreviation, doctype and the current
    ''' LocationID. It returns Nothing when the query reports an error, and also after the Catch
    ''' message, because the function then ends without a Return.
    ''' </summary>
    Public Function EDBAPVRenewalDoc(ByVal docid As String, ByVal docname As String, ByVal doctype As Integer) As DataTable
        Dim dt As New DataTable
        Dim db As New Database.DbExecute
        Try
            ' docid goes straight into the WHERE clause, so NumericList throws here for
            ' non-numeric text and control jumps to the Catch below.
            docid = NumericList(docid)
            ' The English branch selects English prefix and name columns and prefers the English
            ' vendor name, falling back to Thai through nvl. The other branch does the reverse;
            ' the joins and filters are the same in both.
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select h.esgid as oldedbid,d.* , e.*,p.memberid,b.prefixabbnameeng ||p.fnameeng || ' ' || p.lnameeng as approver,p.email"
                strSQL &= ",nvl(v.vdnameeng,v.vdnameth) as vendor,v.vdaddreng as vdaddress,vdpostcode,v.vdtel,v.vdfax,v.vdprovince,v.vdcontectperson,v.vdmail"
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid = pt.memberid and u.memberid=pt.memberid) as usersuggest"
                strSQL &= " ,s.pcsdetailthai as pstatus,t.*"
                strSQL &= " from lib_acqedbrenewal d ,lib_ptmember p,lib_acqedb e,lib_acqvendor v,lib_acqprocessstatus s,lib_prefix b,lib_acqedbcreatehistory h"
                strSQL &= " ,lib_acqdocumenttemplate t"
                strSQL &= " where e.edbrnid=" & docid
                strSQL &= " and e.edbrnid=d.edbrnid"
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and d.edbrnapprover = p.memberid"
                strSQL &= " and s.pcsid=e.edbstatus"
                strSQL &= " and p.prefixid = b.prefixid"
                strSQL &= " and e.edbid=h.edbid"
                ' Single quotes in docname are doubled so the value stays one SQL string literal,
                ' e.g. a'b becomes a''b.
                strSQL &= " and t.docabb='" & Replace(docname, "'", "''") & "'"
                strSQL &= " and t.doctype=" & doctype
                strSQL &= " and t.locationid=" & BelsaVik.Library.LibConfig.LocationID
                strSQL &= " order by e.edbtitle"

            Else
                strSQL = "select h.esgid as oldedbid,d.* ,e.*,p.memberid,b.prefixabbnamethai ||p.fnamethai || ' ' || p.lnamethai as approver,p.email"
                strSQL &= ",nvl(v.vdnameth,v.vdnameeng) as vendor,v.vdaddrth as vdaddress,vdpostcode,v.vdtel,v.vdfax,v.vdprovince,v.vdcontectperson,v.vdmail"
                strSQL &= " ,s.pcsdetailthai as pstatus,t.*"
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid = pt.memberid and u.memberid=pt.memberid) as usersuggest"
                strSQL &= " from lib_acqedbrenewal d ,lib_ptmember p,lib_acqedb e,lib_acqvendor v,lib_acqprocessstatus s,lib_prefix b,lib_acqedbcreatehistory h"
                strSQL &= " ,lib_acqdocumenttemplate t"
                strSQL &= " where e.edbrnid=" & docid
                strSQL &= " and e.edbrnid=d.edbrnid"
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and d.edbrnapprover = p.memberid"
                strSQL &= " and s.pcsid=e.edbstatus"
                strSQL &= " and p.prefixid = b.prefixid"
                strSQL &= " and e.edbid=h.edbid"
                strSQL &= " and t.docabb='" & Replace(docname, "'", "''") & "'"
                strSQL &= " and t.doctype=" & doctype
                strSQL &= " and t.locationid=" & BelsaVik.Library.LibConfig.LocationID
                strSQL &= " order by e.edbtitle"
            End If

            ' The returned table is only used when GetError is empty; any error text makes the
            ' method return Nothing.
            dt = db.GetRows(strSQL)
            If db.GetError = "" Then
                ' These columns are added before the row count check, so callers can bind to them
                ' even when nothing matched.
                dt.Columns.Add("officer", GetType(String))
                dt.Columns.Add("serverdate", GetType(String))
                dt.Columns.Add("approverposition", GetType(String))
                dt.Columns.Add("province", GetType(String))
                If dt.Rows.Count > 0 Then
                    With dt
                        Dim mytn As Double = 0
                        Dim myno As Integer = 0
                        For row As Integer = 0 To dt.Rows.Count - 1
                            ' Every row gets the same officer name and server date; only
                            ' approverposition and province depend on the row, through its
                            ' EDBRNAPPROVER and vdprovince values.
                            .Rows(row).Item("officer") = objClass.GetUserNameByOfficerid(Member.Users.UserID)
                            If LocalSettings.Default.SysCulture.ToString = "en" Then
                                ' English culture shows the server date via to_ShortDate;
                                ' otherwise the same yyyyMMdd value is passed to ConvertLongDate.
                                .Rows(row).Item("serverdate") = Dates.DateTime.to_ShortDate(Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
                            Else
                                .Rows(row).Item("serverdate") = objClass.ConvertLongDate(Dates.DateTime.GetServerDateTime("yyyyMMdd"))
                            End If
                            .Rows(row).Item("approverposition") = objClass.GetUserPosition(.Rows(row).Item("EDBRNAPPROVER").ToString)
                            .Rows(row).Item("province") = objClass.GetProvinceName(.Rows(row).Item("vdprovince").ToString)
                        Next
                    End With
                End If
                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 112, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

#End Region

#Region "EDB Order"
    ''' <summary>
    ''' Proposes the next order id as a two-digit budget-year prefix followed by a running number.
    ''' Example: budget year 2565 gives prefix 65, and a current max edborid of 650012 becomes
    ''' 650013. A max of 640087 becomes 640088, which does not start with 65, so numbering restarts
    ''' at 650001. Nothing is written here; the number is only used once CreateEDBApvOrder inserts
    ''' it.
    ''' </summary>
    Public Function GenEDBOrderDocID() As String
        Dim docid As String = ""
        Dim dbc As New Database.DbExecute
        Dim nBudgetYear As String = ""
        strSQL = "select nvl(max(edborid),0) from lib_acqedborder"
        docid = dbc.GetResult(strSQL)

        nBudgetYear = objPolicy.QueryCurBudgetYear
        If nBudgetYear <> "" Then
            ' Substring(2, 2) takes the third and fourth characters, so the budget year must be at
            ' least four characters long, e.g. 2565 gives 65.
            nBudgetYear = nBudgetYear.Substring(2, 2)
            ' On an empty table nvl returns 0, which takes the Else branch and starts at the
            ' prefix followed by 0001.
            If Not IsDBNull(docid) AndAlso CInt(docid) > 0 Then
                docid = CStr(CInt(docid) + 1)
                If Mid(docid, 1, 2) <> nBudgetYear Then
                    docid = nBudgetYear & "0001"
                End If
            Else
                docid = nBudgetYear & "0001"
            End If

            Return docid
        Else
            ' With no current budget year, the caller gets an empty string instead of an id.
            Return ""
        End If

    End Function
    ''' <summary>
    ''' Inserts the order header and links the listed EDB rows to it in one transaction. Returns
    ''' True after the commit. Returns False when any statement throws, and also when OpenConn
    ''' fails, because Exit Function leaves the Boolean at its default.
    ''' </summary>
    Public Function CreateEDBApvOrder(ByVal edbid As String, ByVal edborid As String, ByVal docnumber As String, ByVal docdate As String, ByVal sUserID As String, ByVal upid As String) As Boolean
        Dim tmpdate As String = Dates.DateTime.GetServerDateTime("yyyyMMdd")
        Dim tmptime As String = objClass.GetServerTime
        Dim dbc As New Database.DbExecute
        With dbc
            Dim cn As Oracle.ManagedDataAccess.Client.OracleConnection = Nothing
            If Not .OpenConn(cn) Then
                Exit Function
            End If

            Dim Command As Oracle.ManagedDataAccess.Client.OracleCommand = dbc.Conn.CreateCommand()
            Dim trn As Oracle.ManagedDataAccess.Client.OracleTransaction = dbc.Conn.BeginTransaction() 'Conn ไม่ใช่ Cn นะ
            ' Command.Transaction must be set before either ExecuteNonQuery, so the insert and the
            ' update commit or roll back together.
            Command.Transaction = trn
            Dim dread As Oracle.ManagedDataAccess.Client.OracleDataReader
            Try
                edborid = NumericList(edborid)
                sUserID = NumericList(sUserID)
                upid = NumericList(upid)
                edbid = NumericList(edbid)
                ' The row stores the server date and time of creation separately from the
                ' user-supplied docdate. edborapprover comes from sUserID, while officerid is the
                ' logged-in user.
                strSQL = "insert into lib_acqedborder(edborid,edbornumber,edbordate,edbortime,edborstatus,edbordocdate,edborapprover,officerid)"
                strSQL &= " values("
                strSQL &= edborid & ""
                strSQL &= ",'" & Replace(docnumber, "'", "''") & "'"
                strSQL &= ",'" & tmpdate & "'"
                strSQL &= ",'" & tmptime & "'"
                strSQL &= ",211"
                strSQL &= ",'" & Replace(docdate, "'", "''") & "'"
                strSQL &= "," & sUserID
                strSQL &= "," & Member.Users.UserID
                strSQL &= ") "
                Command.CommandText = strSQL
                Command.ExecuteNonQuery()

                ' edbid may be a comma list, e.g. "12,15", which updates both rows to point at
                ' edborid with status 211, matching the order, and the given upid.
                strSQL = "update lib_acqedb set edborid=" & edborid & ",edbstatus=211"
                strSQL &= " ,upid=" & upid
                strSQL &= " where edbid in(" & edbid & ")"

                Command.CommandText = strSQL
                Command.ExecuteNonQuery()

                ' The commit runs only after both statements succeed. On any exception, Rollback
                ' also undoes the insert, so no order remains without its linked EDB rows.
                trn.Commit()

                .CloseConn(cn)
                Return True

            Catch ex As Exception
                trn.Rollback()
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 113, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Finally
                .CloseConn(cn)
            End Try

        End With
    End Function

    ''' <summary>
    ''' Lists EDB rows joined to their order, approver and vendor for the approval screen. status is
    ''' a comma list for IN. edborid and docno filter only when non-empty, and upid and vendor only
    ''' when not 9999, their defaults. isapv always filters, on edborapproveflag 1 or 0.
    ''' </summary>
    Public Function QueryEDBApprove(ByVal status As String, Optional ByVal edbid As String = "", Optional ByVal edborid As String = "", Optional ByVal docno As String = "", _
                                    Optional ByVal upid As String = "9999", Optional ByVal isapv As Boolean = False, Optional ByVal vendor As String = "9999") As DataTable
        Dim dt As New DataTable
        Dim db As New Database.DbExecute
        Try
            ' NumericList returns an empty string unchanged, so the empty-means-no-filter checks
            ' below still see "".
            status = NumericList(status)
            edborid = NumericList(edborid)
            upid = NumericList(upid)
            vendor = NumericList(vendor)
            If LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select d.* , e.*,p.memberid,b.prefixabbnameeng || p.fnameeng || ' ' || p.lnameeng as approver"
                strSQL &= ",nvl(v.vdnameeng,v.vdnameth) as vendor"
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid = pt.memberid and u.memberid=pt.memberid) as usersuggest"

                ' Scalar subqueries look up the unit name plus budget year, and the upid, for the
                ' row's e.upid through the unit policy, unit and budget tables.
                strSQL &= " ,(select u.unitnameeng || ' ' || b.year"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where b.budgetid = uc.budgetid"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =e.upid"
                strSQL &= " ) as unitname"
                strSQL &= " ,(select uc.upid"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where b.budgetid = uc.budgetid"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =e.upid"
                strSQL &= " ) as upid"
                strSQL &= " from lib_acqedborder d ,lib_ptmember p,lib_acqedb e,lib_acqvendor v,lib_prefix b"
                strSQL &= " where e.edbstatus in(" & status & ")"
                If edborid <> "" Then
                    strSQL &= " and e.edborid=" & edborid
                End If
                If docno <> "" Then
                    strSQL &= " and d.edbornumber='" & Replace(docno, "'", "''") & "'"
                End If
                If upid <> "9999" Then
                    strSQL &= " and e.upid=" & upid
                End If

                If isapv = True Then
                    strSQL &= " and e.edborapproveflag=1"
                Else
                    strSQL &= " and e.edborapproveflag=0"
                End If
                If vendor <> "9999" Then
                    strSQL &= " and e.edbvdid=" & vendor
                End If
                strSQL &= " and e.edborid=d.edborid"
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and d.edborapprover = p.memberid"
                strSQL &= " and p.prefixid = b.prefixid"
                strSQL &= " order by d.edborid"
            Else
                strSQL = "select d.* ,e.*,p.memberid,b.prefixabbnamethai || p.fnamethai || ' ' || p.lnamethai as approver"
                strSQL &= ",nvl(v.vdnameth,v.vdnameeng) as vendor"
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid =pt.memberid and u.memberid=pt.memberid) as usersuggest"

                strSQL &= " ,(select u.unitnamethai  || ' ' || b.year"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where b.budgetid = uc.budgetid"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =e.upid"
                strSQL &= " ) as unitname"
                strSQL &= " ,(select uc.upid"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where b.budgetid = uc.budgetid"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =e.upid"
                strSQL &= " ) as upid"
                strSQL &= " from lib_acqedborder d ,lib_ptmember p,lib_acqedb e,lib_acqvendor v,lib_prefix b"
                strSQL &= " where e.edbstatus in(" & status & ")"
                If edborid <> "" Then
                    strSQL &= " and e.edborid=" & edborid
                End If
                If docno <> "" Then
                    strSQL &= " and d.edbornumber='" & Replace(docno, "'", "''") & "'"
                End If
                If upid <> "9999" Then
                    strSQL &= " and e.upid=" & upid
                End If
                If isapv = True Then
                    strSQL &= " and e.edborapproveflag=1"
                Else
                    strSQL &= " and e.edborapproveflag=0"
                End If
                If vendor <> "9999" Then
                    strSQL &= " and e.edbvdid=" & vendor
                End If
                strSQL &= " and e.edborid=d.edborid"
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and d.edborapprover = p.memberid"
                strSQL &= " and p.prefixid = b.prefixid"
                strSQL &= " order by d.edborid"
            End If
            ' As in EDBAPVRenewalDoc, a non-empty GetError returns Nothing, and an exception shows
            ' its coded message and also ends with Nothing.
            dt = db.GetRows(strSQL)

            If db.GetError = "" Then

                ' These are grid columns: print status text, a completeness icon, a Yes/No tooltip
                ' and the reason for an incomplete row.
                dt.Columns.Add("STATUS", GetType(String))
                dt.Columns.Add("Complete", GetType(Bitmap))
                dt.Columns.Add("ToolTip")
                dt.Columns.Add("CompleteComment")
                Dim comstr As String = ""
                With dt
                    For row As Integer = 0 To dt.Rows.Count - 1
                        ' A row shows the not-printed message only when both the print flag and
                        ' the send-mail flag are "0". Any other combination, including only one
                        ' flag set, shows printed.
                        If .Rows(row).Item("EDBORPRINTFLAG").ToString() = "0" AndAlso .Rows(row).Item("EDBORSENDMAILFLAG").ToString() = "0" Then
                            .Rows(row).Item("STATUS") = MessageLanguage.getMessage(Me.GetType(), "ยังไม่พิมพ์")
                        Else
                            .Rows(row).Item("STATUS") = MessageLanguage.getMessage(Me.GetType(), "พิมพ์แล้ว")
                        End If

                        ' Checks run in the order title, vendor, price, and only the first gap is
                        ' reported. For example, a row lacking both title and price reports only
                        ' the title.
                        If .Rows(row)("EDBTITLE").ToString.Trim.Length = 0 Then
                            .Rows(row).Item("Complete") = My.Resources.Incomplete16
                            .Rows(row).Item("ToolTip") = "No"
                            comstr = "-ไม่ระบุชื่อฐานข้อมูลอิเล็กทรอนิกส์"
                        ElseIf .Rows(row)("VENDOR").ToString.Trim.Length = 0 Then
                            .Rows(row).Item("Complete") = My.Resources.Incomplete16
                            .Rows(row).Item("ToolTip") = "No"
                            comstr = "-ไม่ระบุตัวแทนจำหน่าย"
                        ElseIf Val(.Rows(row).Item("EDBPRICE").ToString) = 0 Then
                            .Rows(row)("Complete") = My.Resources.Incomplete16
                            .Rows(row).Item("ToolTip") = "No"
                            comstr = "-ไม่ระบุราคา"
                        Else
                            .Rows(row).Item("Complete") = My.Resources.Complete16
                            .Rows(row).Item("ToolTip") = "Yes"
                            comstr = ""
                        End If
                        ' comstr is assigned on every branch above, so no reason carries over from
                        ' the previous row.
                        .Rows(row).Item("CompleteComment") = comstr
                    Next
                End With

                Return dt
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 114, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Returns the esgid recorded in the creation history of one EDB row, found through its
    ''' renewal. It returns Nothing after showing the message on failure, including a non-numeric
    ''' edbid.
    ''' </summary>
    Private Function GetRenewalOrigin(ByVal edbid As String) As String
        Dim db As New Database.DbExecute
        Try
            Dim id As String = ""
            edbid = NumericList(edbid)
            strSQL = "select h.esgid"
            strSQL &= " from lib_acqedbrenewal o,lib_acqedb e,lib_acqedbcreatehistory h"
            strSQL &= " where e.edbrnid = o.edbrnid"
            strSQL &= " and h.edbid=e.edbid"
            strSQL &= " and e.edbid=" & edbid
            id = db.GetResult(strSQL) 'หา พป จากเวบ โดยใช้ รหัส พป ใน ศูนย์กลาง
            Return id
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 115, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Validates without changing the input. Each comma-separated part must parse as a Long in
    ''' invariant culture with NumberStyles.Integer, which allows surrounding whitespace and a
    ''' leading sign. So "12, -15" is returned unchanged, while "12,,15", "12;15" or a part beyond
    ''' Long range throws ArgumentException. Null or empty input is returned as is.
    ''' </summary>
    Private Shared Function NumericList(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return value
        For Each part As String In value.Split(","c)
            Dim n As Long
            If Not Long.TryParse(part, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, n) Then
                Throw New ArgumentException("Value must be a number or a comma-separated list of numbers.")
            End If
        Next
        Return value
    End Function
#End Region

End Class
