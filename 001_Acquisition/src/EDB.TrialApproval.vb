' Builds SQL for electronic-database trial orders and purchase orders, runs it through
' Database.DbExecute, and adds display or print columns to the returned DataTable. Caller-supplied
' text values pass through QuoteLiteral, QuoteLiteralList or the same inline quote doubling before
' being concatenated into the query. Two of the public methods pick English or Thai name columns
' from LocalSettings.Default.SysCulture. Each method writes the whole statement into strSQL,
' checks db.GetError, and returns the table or Nothing. On an exception each shows a message box
' coded "06", formId, a per-method number and 1, then leaves the Try without a Return, so the
' caller gets Nothing.
Imports BelsaVik
Imports System.Data.SqlClient
Imports BelsaVik.Library
Imports BelsaVik.Dates
Imports BelsaVik.Security
Imports BelsaVik.Localize
Partial Public Class EDB

    ''' <summary>
    ''' Wraps a value in single quotes and doubles any embedded quote, so O'Neil becomes 'O''Neil'
    ''' and cannot close the SQL literal early.
    ''' </summary>
    Private Shared Function QuoteLiteral(value As String) As String
        Return "'" & value.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Turns a comma-separated list into SQL literals for an IN clause. Each piece is trimmed, any
    ''' surrounding pair of quotes is removed and its doubled quotes collapsed, and the piece is
    ''' then quoted again, so quoted and bare input give the same result. For example "'A', B
    ''' ,'C''D'" gives 'A','B','C''D'. A comma inside a value always splits it, and an empty input
    ''' yields the single literal ''.
    ''' </summary>
    Private Shared Function QuoteLiteralList(values As String) As String
        Dim parts As String() = values.Split(","c)
        For k As Integer = 0 To parts.Length - 1
            Dim v As String = parts(k).Trim()
            ' The length test stops a lone quote character from counting as both the opening and
            ' the closing quote.
            If v.Length >= 2 AndAlso v.StartsWith("'") AndAlso v.EndsWith("'") Then v = v.Substring(1, v.Length - 2).Replace("''", "'")
            parts(k) = QuoteLiteral(v)
        Next
        Return String.Join(",", parts)
    End Function
#Region "Approve Trial Order"
    ''' <summary>
    ''' Returns trial orders whose status is in the given list, joined to approver, vendor, process
    ''' status and name prefix, newest trial order first. Empty strings skip the edbid, edbtrid,
    ''' docno and name filters, while approver and vendor use "9999" to mean no filter. isapv keeps
    ''' only approved trials, and add=False drops records whose origin is ADD.
    ''' </summary>
    Public Function QueryEDBApproveTrial(status As String, Optional edbid As String = "", Optional edbtrid As String = "", Optional docno As String = "", Optional approver As String = "9999", Optional isapv As Boolean = False, Optional vendor As String = "9999", Optional name As String = "", Optional add As Boolean = True) As DataTable
        Dim dt As New DataTable
        Dim db As New Database.DbExecute

        Try
            ' The branches differ only in which name columns feed approver and vendor; the
            ' filters, joins and ordering are the same in both, so an edit to one belongs in the
            ' other.
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "select d.* , e.*,p.memberid,b.prefixabbnameeng || p.fnameeng || ' ' || p.lnameeng as approver"
                ' nvl falls back to the Thai vendor name when the English one is null; the Thai
                ' branch does the reverse.
                strSQL &= ",nvl(v.vdnameeng,v.vdnameth) as vendor"
                ' The correlated subquery gives the suggesting user's name; the join to lib_ptuser
                ' means a member without a user row yields null here.
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid = pt.memberid and u.memberid=pt.memberid) as usersuggest"
                strSQL &= " ,s.pcsdetailthai as pstatus"
                strSQL &= " from lib_acqedbtrialorder d ,lib_ptmember p,lib_acqedb e,lib_acqvendor v,lib_acqprocessstatus s,lib_prefix b"
                strSQL &= " where e.edbstatus in(" & QuoteLiteralList(status) & ")"
                If edbtrid <> "" Then strSQL &= " and e.edbtrid=" & QuoteLiteral(edbtrid)
                If docno <> "" Then strSQL &= " and d.edbtrnumber='" & docno.Replace("'", "''") & "'"
                If approver <> "9999" Then strSQL &= " and d.edbtrapprover=" & QuoteLiteral(approver)
                If isapv Then strSQL &= " and e.edbtrialapproveflag=1"
                If vendor <> "9999" Then strSQL &= " and e.edbvdid=" & QuoteLiteral(vendor)
                ' Case-insensitive substring match on the title; a % or _ typed by the user acts
                ' as a wildcard because only quotes are escaped.
                If name <> "" Then strSQL &= " and lower(e.edbtitle) like lower('%" & name.Replace("'", "''") & "%')"
                If edbid <> "" Then strSQL &= " and e.edbid=" & QuoteLiteral(edbid)
                If add = False Then
                    strSQL &= " and e.EDBORIGIN<>'ADD'"
                End If
                ' Join conditions for the comma-style FROM list follow the optional filters;
                ' removing any one of them turns that table into a cross join.
                strSQL &= " and e.edbtrid=d.edbtrid"
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and d.edbtrapprover = p.memberid"
                strSQL &= " and s.pcsid=e.edbstatus"
                strSQL &= " and p.prefixid = b.prefixid"
                ' Only trial orders that already have a document number are listed.
                strSQL &= " and d.EDBTRNUMBER IS NOT NULL"
                strSQL &= " order by d.edbtrid desc"
            Else
                strSQL = "select d.* ,e.*,p.memberid,b.prefixabbnamethai || p.fnamethai || ' ' || p.lnamethai as approver"
                strSQL &= ",nvl(v.vdnameth,v.vdnameeng) as vendor"
                strSQL &= " ,s.pcsdetailthai as pstatus"
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid = pt.memberid and u.memberid=pt.memberid) as usersuggest"
                strSQL &= " from lib_acqedbtrialorder d ,lib_ptmember p,lib_acqedb e,lib_acqvendor v,lib_acqprocessstatus s,lib_prefix b"
                strSQL &= " where e.edbstatus in(" & QuoteLiteralList(status) & ")"
                If edbtrid <> "" Then strSQL &= " and e.edbtrid=" & QuoteLiteral(edbtrid)
                If docno <> "" Then strSQL &= " and d.edbtrnumber='" & docno.Replace("'", "''") & "'"
                If approver <> "9999" Then strSQL &= " and d.edbtrapprover=" & QuoteLiteral(approver)
                If isapv Then strSQL &= " and e.edbtrialapproveflag=1"
                If vendor <> "9999" Then strSQL &= " and e.edbvdid=" & QuoteLiteral(vendor)
                If name <> "" Then strSQL &= " and lower(e.edbtitle) like lower('%" & name.Replace("'", "''") & "%')"
                If edbid <> "" Then strSQL &= " and e.edbid=" & QuoteLiteral(edbid)
                If add = False Then
                    strSQL &= " and e.EDBORIGIN<>'ADD'"
                End If
                strSQL &= " and e.edbtrid=d.edbtrid"
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and d.edbtrapprover = p.memberid"
                strSQL &= " and s.pcsid=e.edbstatus"
                strSQL &= " and p.prefixid = b.prefixid"
                strSQL &= " and d.EDBTRNUMBER IS NOT NULL"
                strSQL &= " order by d.edbtrid desc"
            End If


            ' GetRows reports failure through GetError rather than an exception, so the
            ' empty-string check decides between the decorated table and Nothing.
            dt = db.GetRows(strSQL)
            If db.GetError = "" Then
                Dim warning As String
                ' These four columns exist only in memory for the grid and are not part of the
                ' query.
                dt.Columns.Add("STATUS", GetType(System.String))
                dt.Columns.Add("Complete", GetType(Bitmap))
                dt.Columns.Add("ToolTip", GetType(String))
                dt.Columns.Add("CompleteComment", GetType(String))
                warning = ""
                With dt
                    For i As Integer = 0 To dt.Rows.Count - 1
                        ' A row counts as printed when either the print flag or the send-mail flag
                        ' is anything other than "0"; only when both are "0" does it get the
                        ' not-printed text.
                        If .Rows(i).Item("EDBTRPRINTFLAG").ToString() = "0" AndAlso .Rows(i)("EDBTRSENDMAILFLAG").ToString() = "0" Then
                            .Rows(i)("STATUS") = "ยังไม่พิมพ์"
                        Else
                            .Rows(i)("STATUS") = "พิมพ์แล้ว"
                        End If
                        ' Checks run in the order title, vendor, price, and the first missing
                        ' field sets the incomplete icon, the "No" tooltip and its warning. A row
                        ' with a title but a blank VENDOR never reaches the price check. warning
                        ' is reset in the complete case, so one row's message never carries over
                        ' to the next.
                        If .Rows(i).Item("EDBTITLE").ToString().Trim().Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            warning = "-ไม่ระบุชื่อฐานข้อมูลอิเล็กทรอนิกส์"
                        ElseIf .Rows(i).Item("VENDOR").ToString().Trim().Length = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            warning = "-ไม่ระบุตัวแทนจำหน่าย"
                        ' A price that is empty or zero counts as missing.
                        ElseIf .Rows(i).Item("EDBPRICE").ToString() = "" OrElse .Rows(i).Item("EDBPRICE").ToString() = 0 Then
                            .Rows(i)("Complete") = My.Resources.Incomplete16
                            .Rows(i)("ToolTip") = "No"
                            warning = "-ไม่ระบุราคา"
                        Else
                            .Rows(i)("Complete") = My.Resources.Complete16
                            .Rows(i)("ToolTip") = "Yes"
                            warning = ""
                        End If
                        .Rows(i)("CompleteComment") = warning
                    Next
                End With
                Return dt
            Else
                Return Nothing
            End If


        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 109, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    'select document template for approve trial order
    Public Function EDBTrialDoc(docid As String, docname As String, doctype As Integer) As DataTable
        ' Returns the trial order row for one edbtrid, combined with the document template chosen
        ' by abbreviation, type and the configured location, for printing. The template table is
        ' joined only by these filters, so each matching template repeats the order row once.
        Dim dt As New DataTable
        Dim db As New Database.DbExecute
        Try

            strSQL = "select d.* ,e.*,p.memberid,b.prefixabbnamethai || p.fnamethai || ' ' || p.lnamethai as approver ,"
            strSQL &= " nvl(v.vdnameth,v.vdnameeng) as vendor ,v.vdmail,"
            strSQL &= " (select pt.fnamethai || ' ' || pt.lnamethai"
            strSQL &= " from lib_ptmember pt,lib_ptuser u"
            strSQL &= " where e.edbsuggestuserid =pt.memberid and u.memberid=pt.memberid "
            strSQL &= " ) as usersuggest , s.pcsdetailthai as pstatus,t.*"
            strSQL &= " from lib_acqedbtrialorder d ,"
            strSQL &= " lib_ptmember p,"
            strSQL &= " lib_acqedb e,"
            strSQL &= " lib_acqvendor v,"
            strSQL &= " lib_acqprocessstatus s,"
            strSQL &= " lib_acqdocumenttemplate t,lib_prefix b"
            ' No culture branch here: approver, vendor and suggester names always come from the
            ' Thai columns.
            strSQL &= " where e.edbtrid = " & QuoteLiteral(docid)
            strSQL &= " and p.prefixid = b.prefixid"
            strSQL &= " and e.edbtrid       =d.edbtrid"
            strSQL &= " and e.edbvdid       =v.vdid"
            strSQL &= " and d.edbtrapprover = p.memberid"
            strSQL &= " and s.pcsid         =e.edbstatus"
            strSQL &= " and t.docabb='" & docname.Replace("'", "''") & "'"
            ' doctype and LocationID are concatenated unquoted, as numbers.
            strSQL &= " and t.doctype=" & doctype
            strSQL &= " and t.locationid=" & Library.LibConfig.LocationID
            strSQL &= " order by e.edbtitle desc"
            dt = db.GetRows(strSQL)
            If db.GetError = "" Then
                ' These three columns are filled per row after the query; with zero rows they are
                ' added but left empty.
                dt.Columns.Add("officer", GetType(System.String))
                dt.Columns.Add("serverdate", GetType(System.String))
                dt.Columns.Add("approverposition", GetType(System.String))
                If dt.Rows.Count > 0 Then
                    With dt
                        Dim total As Double = 0
                        Dim i As Integer = 0
                        For j As Integer = 0 To dt.Rows.Count - 1
                            ' Every row gets the same officer: the name for the currently
                            ' logged-in user.
                            .Rows(j)("officer") = objClass.GetUserNameByOfficerid(Member.Users.UserID)
                            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                                ' In English culture the server date goes through to_ShortDate;
                                ' otherwise ConvertLongDate formats the server date fetched with
                                ' the extra True argument.
                                .Rows(j)("serverdate") = BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd"))
                            Else
                                .Rows(j)("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If
                            ' The approver's position is looked up separately for each row from
                            ' EDBTRAPPROVER.
                            .Rows(j)("approverposition") = objClass.GetUserPosition(.Rows(j)("EDBTRAPPROVER").ToString())
                        Next
                    End With
                End If
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 110, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    Public Function EDBAPVOrderDoc(docid As String, docname As String, doctype As Integer) As DataTable
        ' Returns the purchase order for one edborid with the approver's email, the vendor's
        ' contact details, the budget unit name and the document template, for printing. It
        ' selects the template the same way as EDBTrialDoc but reads lib_acqedborder and the order
        ' approver instead of the trial tables.
        Dim dt As New DataTable
        Dim db As New Database.DbExecute
        Try
            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                strSQL = "select d.* , e.*,p.memberid,b.prefixabbnameeng || p.fnameeng || ' ' || p.lnameeng as approver,p.email"
                ' The vendor address and the unit name follow the culture; phone, fax, contact and
                ' mail are shared by both branches.
                strSQL &= ",nvl(v.vdnameeng,v.vdnameth) as vendor,v.vdaddreng as vdaddress,vdpostcode,v.vdtel,v.vdfax,v.vdprovince,v.vdcontectperson,v.vdmail"
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid = pt.memberid and u.memberid=pt.memberid) as usersuggest"
                ' The unit name comes from the unit policy whose upid matches the record's upid,
                ' reached through the unit and budget tables.
                strSQL &= " ,(select u.unitnameeng"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                ' Inside this subquery the alias b means lib_acqbudget; the outer b (lib_prefix)
                ' is hidden only within it.
                strSQL &= " lib_acqbudget b"
                strSQL &= " where b.budgetid = uc.budgetid"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =e.upid"
                strSQL &= " ) as unitname,t.*"
                strSQL &= " from lib_acqedborder d ,lib_ptmember p,lib_acqedb e,lib_acqvendor v,lib_prefix b"
                strSQL &= " ,lib_acqdocumenttemplate t"
                strSQL &= " where e.edborid=" & QuoteLiteral(docid)
                strSQL &= " and e.edborid=d.edborid"
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and d.edborapprover = p.memberid"
                strSQL &= " and p.prefixid = b.prefixid"
                strSQL &= " and t.docabb='" & docname.Replace("'", "''") & "'"
                strSQL &= " and t.doctype=" & doctype
                strSQL &= " and t.locationid=" & Library.LibConfig.LocationID
                strSQL &= " order by e.edbtitle"
            Else
                strSQL = "select d.* ,e.*,p.memberid,b.prefixabbnamethai || p.fnamethai || ' ' || p.lnamethai as approver,p.email"
                strSQL &= ",nvl(v.vdnameth,v.vdnameeng) as vendor,v.vdaddrth as vdaddress,vdpostcode,v.vdtel,v.vdfax,v.vdprovince,v.vdcontectperson,v.vdmail"
                strSQL &= " ,(select pt.fnamethai || ' ' || pt.lnamethai from   lib_ptmember pt,lib_ptuser u where e.edbsuggestuserid = pt.memberid and u.memberid=pt.memberid) as usersuggest"
                strSQL &= " ,(select u.unitnamethai"
                strSQL &= "  from lib_acqunitpolicy uc,"
                strSQL &= " lib_acqunit u,"
                strSQL &= " lib_acqbudget b"
                strSQL &= " where b.budgetid = uc.budgetid"
                strSQL &= " and u.unitid     =uc.unitid"
                strSQL &= " and uc.upid      =e.upid"
                strSQL &= " ) as unitname,t.*"
                strSQL &= " from lib_acqedborder d ,lib_ptmember p,lib_acqedb e,lib_acqvendor v,lib_prefix b"
                strSQL &= " ,lib_acqdocumenttemplate t"
                strSQL &= " where e.edborid=" & QuoteLiteral(docid)
                strSQL &= " and e.edborid=d.edborid"
                strSQL &= " and e.edbvdid=v.vdid"
                strSQL &= " and d.edborapprover = p.memberid"
                strSQL &= " and p.prefixid = b.prefixid"
                strSQL &= " and t.docabb='" & docname.Replace("'", "''") & "'"
                strSQL &= " and t.doctype=" & doctype
                strSQL &= " and t.locationid=" & Library.LibConfig.LocationID
                strSQL &= " order by e.edbtitle"

            End If

            dt = db.GetRows(strSQL)
            If db.GetError = "" Then
                dt.Columns.Add("officer", GetType(System.String))
                dt.Columns.Add("serverdate", GetType(System.String))
                dt.Columns.Add("approverposition", GetType(System.String))
                ' province is the one extra column compared with EDBTrialDoc and holds the name
                ' looked up from the vendor's vdprovince code.
                dt.Columns.Add("province", GetType(System.String))
                If dt.Rows.Count > 0 Then
                    With dt
                        Dim total As Double = 0
                        Dim i As Integer = 0
                        For j As Integer = 0 To dt.Rows.Count - 1
                            .Rows(j)("officer") = objClass.GetUserNameByOfficerid(Member.Users.UserID)
                            If LocalSettings.Default.SysCulture.ToString() = "en" Then
                                .Rows(j)("serverdate") = BelsaVik.Dates.DateTime.to_ShortDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd"))
                            Else
                                .Rows(j)("serverdate") = objClass.ConvertLongDate(BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True))
                            End If
                            ' The position comes from EDBORAPPROVER, the order's approver, not the
                            ' trial approver.
                            .Rows(j)("approverposition") = objClass.GetUserPosition(.Rows(j)("EDBORAPPROVER").ToString())
                            .Rows(j)("province") = objClass.GetProvinceName(.Rows(j)("vdprovince").ToString())

                        Next
                    End With
                End If
                Return dt
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' Error number 111 tells this method's failures apart from 109 and 110 in the other
            ' two.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 111, 1) & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
#End Region

End Class
