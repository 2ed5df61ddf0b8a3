' Builds Oracle SQL text for the acquisition vendor table and a province lookup, and runs some of
' it directly: lookups, new ID and code generation, duplicate checks, and find-or-create by name.
' Most Query* methods only return a SELECT string for the caller to execute, while the Get*,
' Check*, Gen*, *ID and QueryVendorDocument methods run their own queries through DbExecute. Every
' method writes into the shared strSQL field, so a returned string reflects only the latest call
' on the instance. Name columns are picked by the culture setting: "en" prefers the English name
' and falls back to the Thai one, and any other culture does the reverse.
Imports System.Data
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database

Public Class Vendor
    ''' <summary>
    ''' Scratch buffer reused by every method; each call overwrites it before building its own
    ''' statement.
    ''' </summary>
    Dim strSQL As String = ""
    Dim objClass As New AcqClass
    ''' <summary>
    ''' Used only as the second segment of the dotted code shown in each error message box.
    ''' </summary>
    Dim formId As Integer = GlobalVar._AcqSQL
    ''' <summary>
    ''' Validates a column name that is spliced into SQL unquoted: only letters, digits, '_', '.',
    ''' '$' and '#' pass, and the name comes back unchanged. For example "vdnameth" passes, while
    ''' "vdname th" throws ArgumentException because of the space. Char.IsLetterOrDigit also accepts
    ''' non-Latin letters.
    ''' </summary>
    Private Shared Function SqlIdentifier(ByVal name As String) As String
        For Each c As Char In name
            If Not (Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c OrElse c = "$"c OrElse c = "#"c) Then
                Throw New ArgumentException("Invalid column name: " & name)
            End If
        Next
        Return name
    End Function
    ''' <summary>
    ''' Quotes a value as an SQL string literal by doubling embedded single quotes, so O'Neil
    ''' becomes 'O''Neil'. A Nothing value throws NullReferenceException.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As String) As String
        Return "'" & value.Replace("'", "''") & "'"
    End Function
    ''' <summary>
    ''' Each filter is added only when its argument is non-empty, so calling with no arguments lists
    ''' every vendor except vdid 0. vendorflag and searchtype are column names and must pass
    ''' SqlIdentifier; keyword goes through ReTextToInsert and is matched case-insensitively as a
    ''' substring.
    ''' </summary>
    Public Function QueryVendor(Optional ByVal vdid As String = "", Optional ByVal vendorflag As String = "", Optional ByVal searchtype As String = "", Optional ByVal keyword As String = "") As String
        ' The two branches differ only in which name column nvl tries first. Ordering is by that
        ' derived vdname.
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select v.*,nvl(v.vdnameeng,v.vdnameth) as vdname"
            strSQL &= " from lib_acqvendor v"
            strSQL &= " where v.vdid<>0"
            If vendorflag <> "" Then
                strSQL &= " and v." & SqlIdentifier(vendorflag) & " =1"
            End If

            If vdid <> "" Then
                strSQL &= " and v.vdid=" & SqlLiteral(vdid)
            End If

            If searchtype <> "" Then
                strSQL &= " and lower(" & SqlIdentifier(searchtype) & ") like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
            End If
            strSQL &= " order by vdname"
        Else
            strSQL = "select v.*,nvl(v.vdnameth,v.vdnameeng) as vdname"
            strSQL &= " from lib_acqvendor v"
            strSQL &= " where v.vdid<>0"
            If vendorflag <> "" Then
                strSQL &= " and v." & SqlIdentifier(vendorflag) & " =1"
            End If

            If vdid <> "" Then
                strSQL &= " and v.vdid=" & SqlLiteral(vdid)
            End If

            If searchtype <> "" Then
                strSQL &= " and lower(" & SqlIdentifier(searchtype) & ") like lower('%" & objClass.ReTextToInsert(keyword) & "%') "
            End If
            strSQL &= " order by vdname"
        End If
        Return strSQL
    End Function
    ''' <summary>
    ''' Unlike QueryVendor and QueryBookShop, this has no vdid&lt;&gt;0 filter, so row 0 is listed
    ''' whenever its publisherflag is 1. The same applies to QueryDoner and QueryEDBVendor.
    ''' </summary>
    Public Function QueryPublisher(Optional ByVal vdid As String = "") As String
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select v.*,nvl(v.vdnameeng,v.vdnameth) as vdname"
            strSQL &= " from lib_acqvendor v"
            strSQL &= " where  v.publisherflag=1"
            If vdid <> "" Then
                strSQL &= " and v.vdid=" & SqlLiteral(vdid)
            End If
            strSQL &= " order by vdname"
        Else
            strSQL = "select v.*,nvl(v.vdnameth,v.vdnameeng) as vdname"
            strSQL &= " from lib_acqvendor v"
            strSQL &= " where  v.publisherflag=1"
            If vdid <> "" Then
                strSQL &= " and v.vdid=" & SqlLiteral(vdid)
            End If
            strSQL &= " order by vdname"
        End If
        Return strSQL
    End Function
    Public Function QueryDoner(Optional ByVal vdid As String = "") As String
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select v.*,nvl(v.vdnameeng,v.vdnameth) as vdname"
            strSQL &= " from lib_acqvendor v"
            strSQL &= " where  v.donerflag=1"
            If vdid <> "" Then
                strSQL &= " and v.vdid=" & SqlLiteral(vdid)
            End If
            strSQL &= " order by vdname"
        Else
            strSQL = "select v.*,nvl(v.vdnameth,v.vdnameeng) as vdname"
            strSQL &= " from lib_acqvendor v"
            strSQL &= " where  v.donerflag=1"
            If vdid <> "" Then
                strSQL &= " and v.vdid=" & SqlLiteral(vdid)
            End If
            strSQL &= " order by vdname"
        End If
        Return strSQL
    End Function
    ''' <summary>
    ''' Same shape as QueryPublisher but filters on bookshopflag, and it also excludes vdid 0.
    ''' </summary>
    Public Function QueryBookShop(Optional ByVal vdid As String = "") As String
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select v.*,nvl(v.vdnameeng,v.vdnameth) as vdname"
            strSQL &= " from lib_acqvendor v"
            strSQL &= " where  v.bookshopflag=1 and v.vdid<>0"
            If vdid <> "" Then
                strSQL &= " and v.vdid=" & SqlLiteral(vdid)
            End If
            strSQL &= " order by vdname"
        Else
            strSQL = "select v.*,nvl(vdnameth,vdnameeng) as vdname"
            strSQL &= " from lib_acqvendor v"
            strSQL &= " where  v.bookshopflag=1 and v.vdid<>0"
            If vdid <> "" Then
                strSQL &= " and v.vdid=" & SqlLiteral(vdid)
            End If
            strSQL &= " order by vdname"
        End If
        Return strSQL
    End Function
    Public Function QueryEDBVendor(Optional ByVal vdid As String = "") As String
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select v.*,nvl(v.vdnameeng,v.vdnameth) as vdname"
            strSQL &= " from lib_acqvendor v"
            strSQL &= " where  v.edbflag=1"
            If vdid <> "" Then
                strSQL &= " and v.vdid=" & SqlLiteral(vdid)
            End If
            strSQL &= " order by vdname"
        Else
            strSQL = "select v.*,nvl(vdnameth,vdnameeng) as vdname"
            strSQL &= " from lib_acqvendor v"
            strSQL &= " where  v.edbflag=1"
            If vdid <> "" Then
                strSQL &= " and v.vdid=" & SqlLiteral(vdid)
            End If
            strSQL &= " order by vdname"
        End If
        Return strSQL
    End Function
    ''' <summary>
    ''' Province lookup for pick lists. The row with provid '00' is always left out, and names
    ''' follow the same culture rule as vendors.
    ''' </summary>
    Public Function QueryProvince() As String
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select provid,nvl(provengname,provthname) as provname"
            strSQL &= " from lib_province"
            strSQL &= " where provid <> '00'"
            strSQL &= " order by provname"
        Else
            strSQL = "select provid,nvl(provthname,provengname) as provname"
            strSQL &= " from lib_province"
            strSQL &= " where provid <> '00'"
            strSQL &= " order by provname"
        End If
        Return strSQL
    End Function
    ''' <summary>
    ''' The next ID is the table's max vdid plus one, unless that number no longer starts with the
    ''' two-digit year prefix. The prefix is characters 3–4 of the current budget year string. If
    ''' the prefix is 67, a max of 670015 gives 670016, while a max of 660230 gives 660231; its "66"
    ''' does not match, so the result restarts at 670001. An empty table, with max 0 from nvl, also
    ''' yields prefix &amp; "0001".
    ''' </summary>
    Public Function GenVendorID() As String
        Try
            Dim strVendorid As String = ""
            Dim strBudgetYear As String = ""
            Dim objPolicy As New Acquisition.Policy
            Dim dbExec As New BelsaVik.Database.DbExecute
            strSQL = "select nvl(max(vdid),0) from lib_acqvendor"
            strVendorid = dbExec.GetResult(strSQL)
            strBudgetYear = objPolicy.QueryCurBudgetYear
            ' An empty budget year yields "", so callers get no ID. A year shorter than four
            ' characters makes Substring throw, which is caught below.
            If strBudgetYear <> "" Then
                strBudgetYear = strBudgetYear.Substring(2, 2)
                If Not IsDBNull(strVendorid) AndAlso CInt(strVendorid) > 0 Then
                    strVendorid = CInt(strVendorid) + 1
                    If Mid(strVendorid, 1, 2) <> strBudgetYear Then strVendorid = strBudgetYear & "0001"
                Else
                    strVendorid = strBudgetYear & "0001"
                End If
                Return strVendorid
            Else
                Return ""
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 28, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Repeats GenVendorID's calculation from max(vdid) and adds the "VD" prefix, e.g. VD670016.
    ''' Called back to back with no insert in between, the two generators yield matching numbers.
    ''' </summary>
    Public Function GenVendorCode() As String
        Try
            Dim strVendorCode As String = ""
            Dim strBudgetYear As String = ""
            Dim objPolicy As New Acquisition.Policy
            Dim dbExec As New BelsaVik.Database.DbExecute
            strSQL = "select nvl(max(vdid),0) from lib_acqvendor"
            strVendorCode = dbExec.GetResult(strSQL)
            strBudgetYear = objPolicy.QueryCurBudgetYear
            If strBudgetYear <> "" Then
                strBudgetYear = strBudgetYear.Substring(2, 2)
                If Not IsDBNull(strVendorCode) AndAlso CInt(strVendorCode) > 0 Then
                    strVendorCode = CInt(strVendorCode) + 1
                    If Mid(strVendorCode, 1, 2) <> strBudgetYear Then strVendorCode = strBudgetYear & "0001"
                Else
                    strVendorCode = strBudgetYear & "0001"
                End If
                Return "VD" & strVendorCode
            Else
                Return ""
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 29, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Returns True when at least one vendor matches key case-insensitively in the column named by
    ''' type, which must be "vdnameth", "vdnameeng" or "vdcode". Any other type adds no WHERE
    ''' clause, so the count covers the whole table.
    ''' </summary>
    Public Function Check_VendorRepeat(ByVal type As String, ByVal key As String) As Boolean
        Try
            Dim flgResult As Boolean = False
            Dim objResult As New DataTable
            Dim dbExec As New BelsaVik.Database.DbExecute
            strSQL = "select count(distinct vdid)"
            strSQL &= " from lib_acqvendor "

            If type = "vdnameth" Then strSQL &= " where lower(vdnameth) = '" & key.ToLower.Replace("'", "''") & "'"
            If type = "vdnameeng" Then strSQL &= " where lower(vdnameeng) = '" & key.ToLower.Replace("'", "''") & "'"
            If type = "vdcode" Then strSQL &= " where lower(vdcode) = '" & key.ToLower.Replace("'", "''") & "'"

            objResult = dbExec.GetRows(strSQL)
            If objResult.Rows.Count > 0 Then
                ' count always returns one row. A zero count means no duplicate, and any other
                ' value means the key is taken.
                If objResult.Rows(0)(0).ToString = "0" Then
                    flgResult = False
                Else
                    flgResult = True
                End If
            Else
                flgResult = False
            End If
            Return flgResult
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 30, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Only builds the INSERT text and does not execute it; the caller runs it. The officer is the
    ''' current user's ID, createdate is the caller's regdate, and createtime is the time from
    ''' GetServerTime.
    ''' </summary>
    Public Function InsertVendorHistory(ByVal vdid As String, ByVal type As Integer, ByVal regdate As String) As String
        ' This local AcqClass hides the class-level objClass within the method.
        Dim objClass As New AcqClass
        Dim servicedate As String = objClass.GetServerTime
        strSQL = "insert into lib_acqvendorhistory(vdid,officerid,crtypeid,createdate,createtime)"
        strSQL &= " values("
        strSQL &= SqlLiteral(vdid) & ""
        strSQL &= "," & BelsaVik.Member.Users.UserID & ""
        ' type is an Integer, so it is written unquoted as a number.
        strSQL &= "," & type & ""
        strSQL &= "," & SqlLiteral(regdate)
        strSQL &= "," & SqlLiteral(servicedate)
        strSQL &= ")"
        Return strSQL
    End Function
    ''' <summary>
    ''' Returns the vendor's mail column as one value. Errors show a warning and return "".
    ''' </summary>
    Public Function GetVendorEmail(ByVal vdid As String) As String
        Dim strMail As String = ""
        Dim dbExec As New DbExecute
        Try
            strSQL = "select vdmail from lib_acqvendor"
            strSQL &= " where vdid=" & SqlLiteral(vdid)
            strMail = dbExec.GetResult(strSQL)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 31, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        End Try
        Return strMail
    End Function
    ''' <summary>
    ''' Returns a single display name using the same culture fallback as the list queries, or ""
    ''' after a warning on error.
    ''' </summary>
    Public Function GetVendorName(ByVal vdid As String) As String
        Dim strName As String = ""
        Dim dbExec As New DbExecute
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select nvl(vdnameeng,vdnameth) as vdname"
                strSQL &= " from lib_acqvendor"
                strSQL &= " where vdid=" & SqlLiteral(vdid)
            Else
                strSQL = "select nvl(vdnameth,vdnameeng) as vdname"
                strSQL &= " from lib_acqvendor"
                strSQL &= " where vdid=" & SqlLiteral(vdid)
            End If
            strName = dbExec.GetResult(strSQL)
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 32, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        End Try
        Return strName
    End Function
    ''' <summary>
    ''' Finds or creates a bookshop vendor by exact Thai or English name and returns its vdid. An
    ''' empty name returns "0". If the connection cannot be opened, the function returns Nothing.
    ''' </summary>
    Public Function QueryBookShopID(ByVal name As String) As String
        Dim strVdid As String = ""
        Dim dbExec As New BelsaVik.Database.DbExecute
        Dim strVendorID As String = ""
        With dbExec
            If .OpenConn Then
                Dim oraCmd As OracleCommand = dbExec.Conn.CreateCommand
                Dim oraTran As OracleTransaction = dbExec.Conn.BeginTransaction
                oraCmd.Transaction = oraTran

                Try
                    If name <> "" Then
                        strSQL = "select vdid"
                        strSQL &= " from lib_acqvendor"
                        strSQL &= " where BOOKSHOPFLAG=1"
                        strSQL &= " and vdid<>0"
                        strSQL &= " and (vdnameth = '" & name.Replace("'", "''") & "'"
                        strSQL &= " or vdnameeng='" & name.Replace("'", "''") & "')"
                        oraCmd.CommandText = strSQL
                        ' ExecuteScalar gives Nothing when no bookshop-flagged row matches, which
                        ' sends control to the create-or-flag branch. A match returns at once,
                        ' with only the Finally closing the connection, since nothing was written.
                        strVdid = oraCmd.ExecuteScalar

                        If strVdid Is Nothing OrElse strVdid = "" Then
                            Dim objRows As New DataTable
                            ' Second lookup ignores the flag, so an existing vendor with this name
                            ' is reused rather than duplicated.
                            strSQL = "select * from lib_acqvendor where vdnameth = '" & name.Replace("'", "''") & "'"
                            strSQL &= " or vdnameeng='" & name.Replace("'", "''") & "'"
                            Dim objAdp As New OracleDataAdapter(strSQL, dbExec.Conn)
                            objAdp.Fill(objRows)

                            If objRows Is Nothing OrElse objRows.Rows.Count = 0 Then
                                ' GenVendorID and GenVendorCode use their own DbExecute objects,
                                ' not oraCmd, so they read max(vdid) outside this transaction.
                                ' They also overwrite strSQL, which is why the INSERT text is
                                ' built only after both return.
                                strVendorID = GenVendorID()
                                Dim strVdCode As String = GenVendorCode()
                                strSQL = "insert into lib_acqvendor(vdid,vdnameth,vdcode,BOOKSHOPFLAG) values("
                                strSQL &= strVendorID & ""
                                strSQL &= ",'" & name.Replace("'", "''") & "'"
                                strSQL &= ",'" & strVdCode & "',1"
                                strSQL &= ")"
                                oraCmd.CommandText = strSQL
                                oraCmd.ExecuteNonQuery()
                            Else
                                ' Every row with this name gets bookshopflag set. When several
                                ' match, the vdid returned is the last row's.
                                For Each objData As DataRow In objRows.Rows
                                    strVendorID = objData("vdid").ToString
                                    strSQL = "update lib_acqvendor set"
                                    strSQL &= " BOOKSHOPFLAG=1" & " where vdid=" & objData("vdid").ToString & ""
                                    oraCmd.CommandText = strSQL
                                    oraCmd.ExecuteNonQuery()
                                Next
                            End If
                            oraTran.Commit()
                            dbExec.CloseConn()
                            Return strVendorID
                        Else
                            Return strVdid
                        End If
                    Else
                        strVdid = "0"
                        Return strVdid
                    End If
                Catch ex As Exception
                    ' Undoes the insert or updates. The warning follows, and the function returns
                    ' Nothing.
                    oraTran.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 33, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    dbExec.CloseConn()
                End Try

            End If
        End With
    End Function
    ''' <summary>
    ''' Same find-or-create flow as QueryBookShopID, but without a transaction or a flag-less second
    ''' lookup. If no publisher-flagged row has this name, a new vendor row is inserted even when a
    ''' non-publisher vendor already uses it.
    ''' </summary>
    Public Function QueryPublisherID(ByVal name As String) As String
        Dim strVdid As String = ""
        Dim dbExec As New BelsaVik.Database.DbExecute
        Try
            If name <> "" Then
                strSQL = "select vdid"
                strSQL &= " from lib_acqvendor"
                strSQL &= " where publisherflag=1"
                strSQL &= " and vdid<>0"
                strSQL &= " and (vdnameth = '" & name.Replace("'", "''") & "'"
                strSQL &= " or vdnameeng='" & name.Replace("'", "''") & "')"
                strVdid = dbExec.GetResult(strSQL)
                If strVdid Is Nothing OrElse strVdid = "" Then
                    Dim strVendorID As String = GenVendorID()
                    Dim strVdCode As String = GenVendorCode()
                    strSQL = "insert into lib_acqvendor(vdid,vdnameth,vdcode,publisherflag) values("
                    strSQL &= strVendorID & ""
                    strSQL &= ",'" & name.Replace("'", "''") & "'"
                    strSQL &= ",'" & strVdCode & "',1"
                    strSQL &= ")"
                    ' The new row's vdid is returned as generated, without reading it back.
                    dbExec.Execute(strSQL)
                    Return strVendorID
                Else
                    Return strVdid
                End If
            Else
                strVdid = "0"
                Return strVdid
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 33, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Runs the same list query as QueryVendor without search, then adds report columns. It returns
    ''' Nothing rather than an empty table when there are no rows.
    ''' </summary>
    Public Function QueryVendorDocument(ByVal vendorflag As String) As DataTable
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select v.*,nvl(v.vdnameeng,v.vdnameth) as vdname"
            strSQL &= " from lib_acqvendor v"
            strSQL &= " where v.vdid<>0"
            If vendorflag <> "" Then
                strSQL &= " and v." & SqlIdentifier(vendorflag) & " =1"
            End If
            strSQL &= " order by vdname"
        Else
            strSQL = "select v.*,nvl(v.vdnameth,v.vdnameeng) as vdname"
            strSQL &= " from lib_acqvendor v"
            strSQL &= " where v.vdid<>0"
            If vendorflag <> "" Then
                strSQL &= " and v." & SqlIdentifier(vendorflag) & " =1"
            End If
            strSQL &= " order by vdname"
        End If
        Dim dbExcec As New BelsaVik.Database.DbExecute
        Dim objResult As New DataTable
        objResult = dbExcec.GetRows(strSQL)
        If objResult Is Nothing OrElse objResult.Rows.Count = 0 Then
            Return Nothing
        End If
        ' The added columns are serverdate, docname and a 1-based row number "no", e.g. 1, 2, 3
        ' for three vendors. Every row repeats the same document title and date.
        objResult.Columns.Add("serverdate", GetType(String))
        objResult.Columns.Add("docname", GetType(String))
        objResult.Columns.Add("no", GetType(String))
        For i As Integer = 0 To objResult.Rows.Count - 1
            objResult.Rows(i)("no") = (i + 1).ToString
            ' English culture gets a short date from a yyyyMMdd server date fetched with False.
            ' Other cultures get a long date from ConvertLongDate, fed by a call that passes True.
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                objResult.Rows(i)("serverdate") = BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", False))
            Else
                objResult.Rows(i)("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
            End If
            ' The title is chosen by exact, case-sensitive match on the upper-case flag names. A
            ' lower-case flag still filters in SQL, because Oracle folds unquoted identifiers, but
            ' leaves docname as DBNull.
            Select Case vendorflag
                Case "VENDORFLAG"
                    objResult.Rows(i)("docname") = "รายชื่อตัวแทนจำหน่าย"
                Case "PUBLISHERFLAG"
                    objResult.Rows(i)("docname") = "รายชื่อสำนักพิมพ์"
                Case "DONERFLAG"
                    objResult.Rows(i)("docname") = "รายชื่อแหล่งอภินันทนาการ"
                Case "BOOKSHOPFLAG"
                    objResult.Rows(i)("docname") = "รายชื่อร้านหนังสือ"
                Case "EDBFLAG"
                    objResult.Rows(i)("docname") = "รายชื่อตัวแทนจำหน่ายฐานข้อมูลอิเล็กทรอนิกส์"
            End Select
        Next
        Return objResult
    End Function
End Class
