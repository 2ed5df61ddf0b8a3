' Helper methods for the acquisition screens fall into three groups. Oracle lookups go through
' DbExecute with bind parameters and return names, positions, e-mail addresses, locations,
' provinces, budget years and alert texts. Text helpers clean SQL literals, spell amounts in Thai
' baht words, swap in Thai digits, format yyyyMMdd dates, check e-mail addresses and produce MD5
' hex strings. Builders return SQL text without running it. All methods write the same strSQL
' buffer, and getAlertMsg, the hashing fields and serverdate hold per-instance state. When
' LocalSettings SysCulture is "en", the lookups choose English columns, most of them falling back
' to Thai, and most lookups return an empty string instead of throwing.
Imports System.Text
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb
Imports BelsaVik.Database
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography

''' <summary>
''' Each instance keeps its own alert cache, hashing scratch fields and server date, so separate
''' instances share none of them.
''' </summary>
Public Class AcqClass
    Public Enum mailType
        user
        vendor
    End Enum
    Dim formId As Integer = 126
    ''' <summary>
    ''' Every query method overwrites this single buffer before running it, and LinkBibid and
    ''' Location return it as their result, so its content reflects only the most recent call on
    ''' this instance.
    ''' </summary>
    Dim strSQL As String = ""
    ''' <summary>
    ''' Cache of alert rows keyed by ALERTID. getAlertMsg creates it on its first call and adds one
    ''' row per id that missed the cache; it lives as long as the instance.
    ''' </summary>
    Dim dtAlert As DataTable
    ''' <summary>
    ''' Matches the whole string. It accepts a local part of letters, digits, underscore, hyphen and
    ''' dot, then one @. After that comes either a bracketed run of three dotted 1-3 digit groups or
    ''' one or more dot-terminated domain labels. It ends with 2 to 4 letters or 1 to 3 digits and
    ''' an optional closing bracket.
    ''' </summary>
    Dim RegEx As Regex = New Regex("^([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")
    Dim _mailType As mailType
    Public Declare Function LoadKeyboardLayout Lib "user32" Alias "LoadKeyboardLayoutA" (ByVal pwszKLID As String, ByVal flags As Integer) As Integer
    ''' <summary>
    ''' Encoding.ASCII turns every character outside 7-bit ASCII into '?', so the hash methods see
    ''' such text as question marks.
    ''' </summary>
    Dim enc As Encoding = System.Text.Encoding.ASCII
    Dim BytInPtr() As Byte
    Dim BytMD5Ptr() As Byte
    Dim md5 As MD5CryptoServiceProvider
    ''' <summary>
    ''' Evaluated once when the instance is constructed, as a yyyyMMdd string from the server clock;
    ''' LinkBibid reuses this same value for as long as the instance lives.
    ''' </summary>
    Dim serverdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
    Dim strHash As String

    ''' <summary>
    ''' Returns a new 16x16 bitmap filled with the transparent brush; the Graphics is disposed right
    ''' after the fill, and the caller owns the bitmap and should dispose it.
    ''' </summary>
    Public Function createTransparentImage() As Bitmap

        Dim map As New Bitmap(16, 16)
        Dim g_Renamed As Graphics = Graphics.FromImage(map)
        g_Renamed.FillRectangle(Brushes.Transparent, 0, 0, 16, 16)
        g_Renamed.Dispose()
        Return map

    End Function

    Public Function loadFtpPath() As DataTable
        Dim strFtpPath As String = ""

        strSQL = "select serveraddr, folderpath, picusername, picpassword "
        strSQL += " from lib_picparameter where parameterid='3'"
        Dim db As DbExecute = New DbExecute()

        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim err As String = db.GetError
            If Not err = "" Then
            End If
        Else
            If dt.Rows.Count = 0 Then
            Else
                ' The Full column is only added when there is at least one row, and only the first
                ' row gets a value.
                dt.Columns.Add("Full", GetType(String))
                With dt.Rows(0)
                    strFtpPath = "ftp://" & .Item("serveraddr").ToString & "/" & .Item("folderpath").ToString
                    .Item("Full") = strFtpPath
                End With
            End If
        End If
        Return dt

    End Function
    ''' <summary>
    ''' A value of 1 loads the layout the comments below mark as Thai and 0 loads layout 00000409;
    ''' any other value changes nothing, and the return code in lRet is not checked.
    ''' </summary>
    Public Sub ChangeKeyBoard(ByVal PressKey As Integer)
        Dim lRet As Integer
        If PressKey = 1 Then
            Dim KeyboardCode As String
            KeyboardCode = "0000041e"
            ' 00000437 Georgian
            ' 0000041e Thai
            lRet = LoadKeyboardLayout(KeyboardCode, 1)
        ElseIf PressKey = 0 Then
            Dim KeyboardCode As String
            KeyboardCode = "00000409"
            lRet = LoadKeyboardLayout(KeyboardCode, 1)
        End If


    End Sub

    ''' <summary>
    ''' Prepares free text for embedding in a single-quoted SQL literal. It shortens runs of spaces,
    ''' normalises quotes so each apostrophe ends up doubled exactly once, and strips control
    ''' characters. Empty input comes back unchanged, and any exception, including a Nothing
    ''' argument failing on Length, yields "".
    ''' </summary>
    Public Function ReTextToInsert(ByVal Texts As String) As String

        Try
            If Texts.Length > 0 Then
                ' Each Replace pass halves runs of spaces, so three spaces become two here and one
                ' in the next line.
                Texts = Replace(Texts, "  ", " ").Trim
                ' Collapsing '' back to ' first keeps already-escaped text from being doubled
                ' again: "it''s" and "it's" both end as "it''s".
                Texts = Replace(Replace(Texts, "''", "'"), "  ", " ").Trim
                Texts = Replace(Texts, "'", "''").Trim

                ' control characters 00 - 1F
                Dim ch As String = ""
                Dim ReTexts As String = ""
                ' Mid is 1-based, hence i + 1. Codes 0-8 and 11-31 are dropped, tab (9) and line
                ' feed (10) each become one space, so CR LF turns into a single space.
                For i As Integer = 0 To Texts.Length - 1
                    ch = Mid(Texts, i + 1, 1)
                    Dim code As Integer = Asc(ch)
                    If (code >= 0 AndAlso code <= 8) Then
                        Continue For
                    ElseIf (code = 9 OrElse code = 10) Then
                        ReTexts = ReTexts & " "
                    ElseIf (code >= 10 AndAlso code <= 31) Then
                        Continue For
                    Else
                        ReTexts = ReTexts & ch
                    End If
                Next
                Texts = ReTexts
            End If
        Catch ex As Exception
            Texts = ""
        End Try

        Return Texts
    End Function

    ''' <summary>
    ''' Finds the member's employee agency through lib_ptuser and lib_ptemployee and returns the
    ''' name of that agency's parent agency. The English query falls back to the Thai name with nvl.
    ''' Exceptions give "".
    ''' </summary>
    Public Function GetAgencyByMemberid(ByVal memberid As String) As String
        Dim agencies As String = ""
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select nvl(d.nameeng,d.namethai) as namethai from lib_ptagencies d where d.agenciesid in ("
                strSQL &= "select d.parentid from lib_ptagencies d,lib_ptuser u,lib_ptemployee e"
                strSQL &= " where u.userid = e.userid"
                strSQL &= " and d.agenciesid=e.agenciesid"
                strSQL &= " and u.memberid  = :memberid)"

            Else
                strSQL = "select d.namethai from lib_ptagencies d where d.agenciesid in ("
                strSQL &= "select d.parentid from lib_ptagencies d,lib_ptuser u,lib_ptemployee e"
                strSQL &= " where u.userid = e.userid"
                strSQL &= " and d.agenciesid=e.agenciesid"
                strSQL &= " and u.memberid  = :memberid)"
            End If

            Dim db As DbExecute = New DbExecute()
            Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":memberid", memberid, OracleDbType.Varchar2, 100)}

            agencies = db.GetResult(strSQL, param)
            Return agencies
        Catch ex As Exception
            Return ""

        End Try


    End Function
    ''' <summary>
    ''' Returns the prefix abbreviation, first name, two spaces and last name, with no space between
    ''' prefix and first name. It uses English or Thai columns depending on SysCulture.
    ''' </summary>
    Public Function GetUserNameByMemberid(ByVal memberid As String) As String
        Dim user_fullname As String = ""
        Dim dt As New DataTable
        Dim db As DbExecute = New DbExecute()
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select a.memberid,a.fnameeng,a.lnameeng"
                strSQL &= ",b.prefixabbnameeng"
                strSQL &= " from lib_ptmember a,lib_prefix b"
                strSQL &= " where a.memberid= :memberid"
                strSQL &= " and a.prefixid = b.prefixid"
                Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":memberid", memberid, OracleDbType.Varchar2, 100)}
                dt = db.GetRows(strSQL, param)
                ' Only the first row is read; if the query returns no rows or Nothing, the indexer
                ' throws and the Catch returns the still-empty name.
                user_fullname = dt.Rows(0).Item("prefixabbnameeng").ToString & dt.Rows(0).Item("fnameeng").ToString & "  " & dt.Rows(0).Item("lnameeng").ToString
            Else
                strSQL = "select a.memberid,a.fnamethai,a.lnamethai"
                strSQL &= ",b.prefixabbnamethai"
                strSQL &= " from lib_ptmember a,lib_prefix b"
                strSQL &= " where a.memberid= :memberid"
                strSQL &= " and a.prefixid = b.prefixid"
                Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":memberid", memberid, OracleDbType.Varchar2, 100)}
                dt = db.GetRows(strSQL, param)
                user_fullname = dt.Rows(0).Item("prefixabbnamethai").ToString & dt.Rows(0).Item("fnamethai").ToString & "  " & dt.Rows(0).Item("lnamethai").ToString
            End If

        Catch ex As Exception
            Return user_fullname
        End Try

        Return user_fullname
    End Function
    ''' <summary>
    ''' The join with lib_ptmember means an officer whose memberid has no member row yields no row,
    ''' which throws on Rows(0) and returns "".
    ''' </summary>
    Public Function GetMemberidByOfficerid(ByVal Officerid As String) As String
        Dim memberid As String = ""
        Dim db As DbExecute = New DbExecute()
        Try
            strSQL = "select u.officerid,u.memberid "
            strSQL &= " from lib_ptofficer u ,  lib_ptmember m "
            strSQL &= " where u.memberid = m.memberid "
            strSQL &= " and u.officerid= :officerid"
            Dim dt As New DataTable
            Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":officerid", Officerid, OracleDbType.Varchar2, 100)}
            dt = db.GetRows(strSQL, param)
            memberid = dt.Rows(0).Item("MEMBERID").ToString
        Catch ex As Exception
            Return memberid
        End Try
        Return memberid
    End Function
    ''' <summary>
    ''' Same name format as GetUserNameByMemberid, but starting from lib_ptofficer.officerid; errors
    ''' and empty results return "".
    ''' </summary>
    Public Function GetUserNameByOfficerid(ByVal Officerid As String) As String
        Dim user_fullname As String = ""
        Dim dt As New DataTable
        Dim db As DbExecute = New DbExecute()
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = " select u.officerid,u.username,m.fnameeng, m.lnameeng "
                strSQL &= ",b.prefixabbnameeng"
                strSQL &= " from lib_ptofficer u ,  lib_ptmember m,lib_prefix b"
                strSQL &= " where u.memberid = m.memberid "
                strSQL &= " and m.prefixid = b.prefixid"
                strSQL &= " and u.officerid= :officerid"
                Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":officerid", Officerid, OracleDbType.Varchar2, 100)}
                dt = db.GetRows(strSQL, param)
                user_fullname = dt.Rows(0).Item("prefixabbnameeng").ToString & dt.Rows(0).Item("fnameeng").ToString & "  " & dt.Rows(0).Item("lnameeng").ToString
            Else
                strSQL = " select u.officerid,u.username, m.fnamethai, m.lnamethai"
                strSQL &= ",b.prefixabbnamethai"
                strSQL &= " from lib_ptofficer u ,  lib_ptmember m,lib_prefix b"
                strSQL &= " where u.memberid = m.memberid "
                strSQL &= " and m.prefixid = b.prefixid"
                strSQL &= " and u.officerid= :officerid"
                Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":officerid", Officerid, OracleDbType.Varchar2, 100)}
                dt = db.GetRows(strSQL, param)
                user_fullname = dt.Rows(0).Item("prefixabbnamethai").ToString & dt.Rows(0).Item("fnamethai").ToString & "  " & dt.Rows(0).Item("lnamethai").ToString
            End If

        Catch ex As Exception
            Return user_fullname
        End Try
        Return user_fullname
    End Function
    ''' <summary>
    ''' Same name format, starting from lib_ptuser.userid; errors and empty results return "".
    ''' </summary>
    Public Function GetUserNameByUserID(ByVal userid As String) As String
        Dim user_fullname As String = ""
        Dim dt As New DataTable
        Dim db As DbExecute = New DbExecute()
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = " select u.barcode,u.userid, m.fnameeng, m.lnameeng "
                strSQL &= ",b.prefixabbnameeng"
                strSQL &= " from lib_ptuser u ,  lib_ptmember m,lib_prefix b"
                strSQL &= " where u.memberid = m.memberid "
                strSQL &= " and m.prefixid = b.prefixid"
                strSQL &= " and u.userid= :userid"
                Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100)}
                dt = db.GetRows(strSQL, param)
                user_fullname = dt.Rows(0).Item("prefixabbnameeng").ToString & dt.Rows(0).Item("fnameeng").ToString & "  " & dt.Rows(0).Item("lnameeng").ToString
            Else
                strSQL = " select u.barcode,u.userid, m.fnamethai, m.lnamethai "
                strSQL &= ",b.prefixabbnamethai"
                strSQL &= " from lib_ptuser u ,  lib_ptmember m,lib_prefix b"
                strSQL &= " where u.memberid = m.memberid "
                strSQL &= " and m.prefixid = b.prefixid"
                strSQL &= " and u.userid= :userid"
                Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100)}
                dt = db.GetRows(strSQL, param)
                user_fullname = dt.Rows(0).Item("prefixabbnamethai").ToString & dt.Rows(0).Item("fnamethai").ToString & "  " & dt.Rows(0).Item("lnamethai").ToString
            End If

        Catch ex As Exception
            Return user_fullname
        End Try
        Return user_fullname
    End Function
    ''' <summary>
    ''' Despite its name, the userid argument is matched against lib_ptmember.memberid, so callers
    ''' pass a member id. The position comes from the employee record linked through lib_ptuser.
    ''' </summary>
    Public Function GetUserPosition(ByVal userid As String) As String
        Dim posname As String = ""
        Dim db As DbExecute = New DbExecute()
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select p.positionnameeng as positionnamethai"

                strSQL &= " from lib_ptmember pt,"
                strSQL &= " lib_ptposition p,"
                strSQL &= " lib_ptemployee e,"
                strSQL &= " lib_ptuser u"
                strSQL &= " where p.positionid = e.positionid"

                strSQL &= " and pt.memberid   = :userid"
                strSQL &= " and pt.memberid = u.memberid"
                strSQL &= " and u.userid = e.userid"
            Else
                strSQL = "select p.positionnamethai"


                strSQL &= " from lib_ptmember pt,"
                strSQL &= " lib_ptposition p,"
                strSQL &= " lib_ptemployee e,"
                strSQL &= " lib_ptuser u"
                strSQL &= " where p.positionid = e.positionid"


                strSQL &= " and pt.memberid   = :userid"
                strSQL &= " and pt.memberid = u.memberid"
                strSQL &= " and u.userid = e.userid"
            End If

            Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100)}

            posname = db.GetResult(strSQL, param)
            ' A non-empty GetError means the query failed, and "" is returned instead of the
            ' partial result.
            If db.GetError = "" Then
                Return posname
            Else
                Return ""
            End If


        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Takes a member id, matched against pt.memberid. The join through lib_ptuser and
    ''' lib_ptemployee means only members with an employee record produce an address. Query errors
    ''' give "", and exceptions give Nothing.
    ''' </summary>
    Public Function GetUserEmail(ByVal userid As String) As String
        Dim email As String = ""
        Dim db As DbExecute = New DbExecute()
        Try
            strSQL = "select pt.email"

            strSQL &= " from lib_ptmember pt,"

            strSQL &= " lib_ptemployee e,"
            strSQL &= " lib_ptuser u"
            strSQL &= " where pt.memberid   = :userid"
            strSQL &= " and pt.memberid = u.memberid"
            strSQL &= " and u.userid = e.userid"
            Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100)}
            email = db.GetResult(strSQL, param)
            If db.GetError = "" Then
                Return email
            Else
                Return ""
            End If


        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Takes a member id and returns the Thai name of the agency on the linked employee record,
    ''' whatever SysCulture is. Query errors give "", and exceptions give Nothing.
    ''' </summary>
    Public Function GetUserDivision(ByVal userid As String) As String
        Dim division As String = ""
        Dim db As DbExecute = New DbExecute()
        Try
            strSQL = "SELECT p.namethai"

            strSQL &= " FROM lib_ptmember pt,"
            strSQL &= " lib_ptagencies p,"
            strSQL &= " lib_ptemployee e,"
            strSQL &= " lib_ptuser u"
            strSQL &= " WHERE p.agenciesid = e.agenciesid"
            strSQL &= " AND pt.memberid   = :userid"
            strSQL &= " and pt.memberid = u.memberid"
            strSQL &= " AND u.userid = e.userid"
            Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100)}
            division = db.GetResult(strSQL, param)
            If db.GetError = "" Then
                Return division
            Else
                Return ""
            End If

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Two queries run in turn: the highest weight in lib_acqprio, then the prioid holding that
    ''' weight. Any exception leaves the result as "".
    ''' </summary>
    Public Function GetPrioID() As String
        Dim prioid As String = ""
        Dim strId As String
        Dim db As DbExecute = New DbExecute()

        Try
            strSQL = "select max(weight) from lib_acqprio"
            strId = db.GetResult(strSQL)

            strSQL = "select prioid from lib_acqprio where weight= :weight"
            ' The weight from the first query is bound as a Varchar2 string, so the comparison
            ' relies on the database converting it.
            Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":weight", strId, OracleDbType.Varchar2, 100)}
            prioid = db.GetResult(strSQL, param)
        Catch ex As Exception

        End Try
        Return prioid
    End Function
    ''' <summary>
    ''' Expects yyyyMMdd text: characters 1-4 are the year, 5-6 the month and 7-8 the day. It
    ''' rebuilds them as day/month/year, parses and formats with the full month name. Short or
    ''' invalid input returns "".
    ''' </summary>
    Public Function ConvertLongDate(ByVal Data As String) As String
        Try
            Dim strday As String = Mid(Data, 7, 2)
            Dim strMonth As String = Mid(Data, 5, 2)
            Dim strYear As String = Mid(Data, 1, 4)
            ' CDate parses with the current culture, so the day/month/year order in this string
            ' must match that culture for the right date to come out.
            Dim sDate As Date = CDate(strday & "/" & strMonth & "/" & strYear)
            Dim StrDate As String = CStr(sDate)
            StrDate = Format(sDate, "d MMMM yyyy").ToString

            Return StrDate
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Same parsing as ConvertLongDate, but formats with the abbreviated month name ("MMM").
    ''' </summary>
    Public Function ConvertShortDate(ByVal Data As String) As String
        Try
            Dim strday As String = Mid(Data, 7, 2)
            Dim strMonth As String = Mid(Data, 5, 2)
            Dim strYear As String = Mid(Data, 1, 4)
            Dim sDate As Date = CDate(strday & "/" & strMonth & "/" & strYear)
            Dim StrDate As String = CStr(sDate)
            StrDate = Format(sDate, "d MMM yyyy").ToString

            Return StrDate
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the database server's current time as six digits, hhmmss on a 24-hour clock, rather
    ''' than the local machine's time.
    ''' </summary>
    Public Function GetServerTime() As String
        strSQL = "select to_char(sysdate,'hh24miss' ,'nls_calendar=''thai buddha''') as timenow"
        strSQL &= " from dual"
        Dim db As DbExecute = New DbExecute()
        Return db.GetResult(strSQL)

    End Function
    ''' <summary>
    ''' Returns the Thai text of an alert from lib_configalert, consulting the dtAlert cache first
    ''' so each id is queried once per instance. A failed query shows a MessageBox and returns "".
    ''' </summary>
    Public Function getAlertMsg(ByVal id As Integer) As String
        Dim getText As String
        Dim Db As DbExecute = New DbExecute()
        If dtAlert Is Nothing Then
            dtAlert = New DataTable
            dtAlert.Columns.Add("ALERTID")
            dtAlert.Columns("ALERTID").Unique = True
            dtAlert.PrimaryKey = New DataColumn() {dtAlert.Columns("ALERTID")}
            dtAlert.Columns.Add("ALERTTHAI")
            dtAlert.Columns.Add("ALERTENG")
        End If
        Dim rows() As DataRow
        ' The filter compares the column with the id as a quoted string, matching the untyped
        ' ALERTID column.
        rows = dtAlert.Select("alertID = '" & id & "'")

        If rows.Length = 0 Then ' not in datatable
            strSQL = " select alertid,alertthai,alerteng "
            strSQL &= " from lib_configalert"
            strSQL &= " where alertid  = :alertid"
            Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":alertid", id, OracleDbType.Varchar2, 100)}
            Dim dt As DataTable = Db.GetRows(strSQL, param)
            If dt Is Nothing Then
                If Not Db.GetError = "" Then
                    MessageBox.Show("Error Read Alert Message")
                Else
                    MessageBox.Show("Alert Message Not Found")
                End If
            Else
                With dt
                    ' Only the first returned row is imported; the primary key on ALERTID keeps
                    ' the cache at one row per id.
                    dtAlert.ImportRow(dt.Rows(0))
                End With
            End If
        End If

        ' Looks the id up again after the possible import, so a missed query leaves r as Nothing
        ' and the method returns "".
        Dim r As DataRow = dtAlert.Rows.Find(id)
        If r Is Nothing Then
            Return ""
        End If
        ' Only the Thai column is returned; ALERTENG is cached but not read here.
        getText = r("ALERTTHAI").ToString
        Return getText
    End Function

    ''' <summary>
    ''' Spells a positive amount in Thai words. Integer digits fill p(1) to p(ppos), satang digits
    ''' fill p(11) and p(12), and p(13) holds the closing word; the slots are then joined in order.
    ''' For 21: pstr is "21.00" and ppos is 2. Digit 2 in the tens place becomes b(3) plus the tens
    ''' word. Digit 1 in the units place becomes b(2) because the digit before it is not zero, then
    ''' gets the baht word. Both satang digits are zero, so p(13) gets b(4).
    ''' </summary>
    Public Function thaibaht(ByVal pamt As Double) As String
        On Error GoTo Err_Function
        'ตัวแปรในฟังก์ชั่น
        Dim a1(10) As String, a2(10) As String, b(5) As String, p(20) As String
        Dim pstr As String, n, pc, ppos, ipos As Integer

        ' Zero and negative amounts return "" before any formatting.
        If pamt <= 0 Then
            Return ""
        End If

        ' Rounds to two decimals with no thousands separators, so the decimal point is always the
        ' third character from the end.
        pstr = Trim(Format(pamt, "##########0.00")) 'ปัดเศษให้อยู่ในรูปทศนิยม 2 ตำแหน่ง

        ' ppos is the count of integer digits; for "1234.50" it is 4.
        ppos = Len(pstr) - 3 ' ตำแหน่งจุดทศนิยม

        For ipos = 1 To 20
            p(ipos) = ""
        Next

        a1(1) = "หนึ่ง"
        a1(2) = "สอง"
        a1(3) = "สาม"
        a1(4) = "สี่"
        a1(5) = "ห้า"
        a1(6) = "หก"
        a1(7) = "เจ็ด"
        a1(8) = "แปด"
        a1(9) = "เก้า"

        a2(1) = "บาท"       ' หลักหน่วย
        a2(2) = "สิบ"       ' หลักสิบ
        a2(3) = "ร้อย"      ' หลักร้อย
        a2(4) = "พัน"       ' หลักพัน
        a2(5) = "หมื่น"     ' หลักหมื่น
        a2(6) = "แสน"       ' หลักแสน
        a2(7) = "ล้าน"      ' หลักล้าน

        b(1) = "สตางค์"     ' decimal fraction
        b(2) = "เอ็ด"
        b(3) = "ยี่"
        b(4) = "ถ้วน"

        ' Start process
        For ipos = 1 To ppos
            n = Val(Mid(pstr, ipos, 1))
            If n = 0 Then
                p(ipos) = ""
                ' A zero in the millions place, the 7th from the right, still outputs the millions
                ' word so that larger amounts keep their scale.
                If (ppos - ipos + 1) = 7 Then p(ipos) = a2(7)
            Else
                ' Places above the millions restart the place names: the 8th place gives pc = 2
                ' (tens) and the 9th gives pc = 3 (hundreds), so 10000000 reads as ten, then
                ' millions.
                If (ppos - ipos + 1) > 7 Then
                    pc = ppos - ipos - 5
                Else
                    pc = ppos - ipos + 1
                End If
                p(ipos) = a1(n) & a2(pc)
                ' In the tens place, digit 1 uses only the tens word and digit 2 uses b(3) before
                ' it instead of the ordinary digit word.
                If n = 1 And pc = 2 Then p(ipos) = a2(2)
                If n = 2 And pc = 2 Then p(ipos) = b(3) & a2(pc)
                ' In the units place the digit word stands alone. A 1 becomes b(2) when the digit
                ' to its left is not zero, so 11 and 21 end in b(2) but 1 and 101 end in the
                ' ordinary word.
                If pc = 1 Then
                    p(ipos) = a1(n)
                    If n = 1 And ppos > 1 Then
                        If Mid(pstr, ipos - 1, 1) <> "0" Then p(ipos) = b(2)
                    End If
                End If
                ' In the millions place a 1 that follows a non-zero digit also becomes b(2),
                ' followed by the millions word.
                If pc = 7 Then
                    p(ipos) = a1(n) & a2(pc)
                    If n = 1 And ppos > 7 Then
                        If Mid(pstr, ipos - 1, 1) <> "0" Then p(ipos) = b(2) & a2(pc)
                    End If
                End If
            End If
        Next
        ' The baht word goes after the last integer digit only when the integer part is above
        ' zero, so 0.50 has no baht word.
        If Int(pamt) > 0 Then p(ppos) = p(ppos) & a2(1)

        ' pstr becomes the two satang digits after the decimal point, and the same tens/units
        ' rules apply to them.
        pstr = Mid(pstr, ppos + 2, 2)
        ppos = Len(pstr)
        For ipos = 1 To ppos
            n = Val(Mid(pstr, ipos, 1))
            If n = 0 Then
                p(ipos + 10) = ""
            Else
                pc = ppos - ipos + 1
                p(ipos + 10) = a1(n) & a2(pc)
                If n = 1 And pc = 2 Then p(ipos + 10) = a2(2)
                If n = 2 And pc = 2 Then p(ipos + 10) = b(3) & a2(pc)
                If pc = 1 Then
                    ' The units satang digit 1 becomes b(2) only when the tens satang digit is
                    ' non-zero: "21" gives b(3), the tens word, b(2); "01" gives the ordinary
                    ' word.
                    If n = 1 And Int(Val(Mid(pstr, ipos - 1, 1))) <> 0 Then
                        p(ipos + 10) = b(2)
                    Else
                        p(ipos + 10) = a1(n)
                    End If
                End If
            End If
        Next
        ' Zero satang adds b(4) after the baht part; otherwise b(1), the satang unit, follows the
        ' satang words.
        If pamt <> 0 Then
            If Val(pstr) = 0 Then
                p(13) = b(4)
            Else
                p(13) = b(1)
            End If
        End If

        pstr = ""
        For ipos = 1 To 20
            pstr = pstr & p(ipos)
        Next

        Return pstr
Exit_Function:
        Exit Function
' Any runtime error inside the function jumps here and returns "".
Err_Function:
        thaibaht = ""
        Resume Exit_Function
    End Function
    ''' <summary>
    ''' Replaces each ASCII digit with the matching Thai digit and leaves every other character
    ''' alone. Thai digits are not ASCII digits, so the order of the replacements does not matter.
    ''' </summary>
    Public Function ArabicToThai(ByVal str As String) As String
        Dim Outstr As String = ""

        Outstr = Replace(str, "0", "๐")
        Outstr = Replace(Outstr, "1", "๑")
        Outstr = Replace(Outstr, "2", "๒")
        Outstr = Replace(Outstr, "3", "๓")
        Outstr = Replace(Outstr, "4", "๔")
        Outstr = Replace(Outstr, "5", "๕")
        Outstr = Replace(Outstr, "6", "๖")
        Outstr = Replace(Outstr, "7", "๗")
        Outstr = Replace(Outstr, "8", "๘")
        Outstr = Replace(Outstr, "9", "๙")

        Return Outstr

    End Function
    ''' <summary>
    ''' The pattern in RegEx actually allows 2 to 4 letters in the final part. A Nothing argument
    ''' makes IsMatch throw ArgumentNullException, which is caught and reported as False.
    ''' </summary>
    Public Function Check_EmailFormat(ByVal Email As String) As Boolean
        'checks for presence of @ 
        'checks for extension of two or three letters or 3 numbers (to allow for ip address)
        'checks for extractness, i.e. only one @ (aviod commas for .)
        'also valid then for ip address email destinations

        Try
            Return RegEx.IsMatch(Email)
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' In English mode it falls back to the Thai name when the English one is null, and the reverse
    ''' in Thai mode. Nothing and exceptions both become "".
    ''' </summary>
    Public Function GetLocationName(ByVal locationid As String) As String
        Dim locationname As String = ""
        Dim db As DbExecute = New DbExecute()
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select nvl(locationnameeng,locationnamethai) from lib_location where locationid= :locationid"
            Else
                strSQL = "select nvl(locationnamethai,locationnameeng) from lib_location where locationid= :locationid"
            End If
            Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100)}
            locationname = db.GetResult(strSQL, param)
            ' A Nothing result from GetResult is turned into "".
            If Not locationname Is Nothing Then
                Return locationname
            Else
                Return ""
            End If


        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Same culture-based nvl fallback as GetLocationName, applied to lib_province.
    ''' </summary>
    Public Function GetProvinceName(ByVal provid As String) As String
        Dim provname As String = ""
        Dim db As DbExecute = New DbExecute()
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select nvl(provengname,provthname) from lib_province where provid= :provid"
            Else
                strSQL = "select nvl(provthname,provengname) from lib_province where provid= :provid"
            End If
            Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":provid", provid, OracleDbType.Varchar2, 100)}
            provname = db.GetResult(strSQL, param)
            If Not provname Is Nothing Then
                Return provname
            Else
                Return ""
            End If


        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Matches only the exact Thai province name; an English name or a spelling difference returns
    ''' "" (or whatever GetResult gives for no row).
    ''' </summary>
    Public Function GetProvinceID(ByVal prov As String) As String
        Dim provid As String = ""
        Dim db As DbExecute = New DbExecute()
        Try
            strSQL = "select provid from lib_province where provthname= :prov"
            Dim param As SQLParam() = {New BelsaVik.Database.SQLParam(":prov", prov, OracleDbType.Varchar2, 100)}
            provid = db.GetResult(strSQL, param)
            If Not provid Is Nothing Then
                Return provid
            Else
                Return ""
            End If


        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the year of the first lib_acqbudget row with status 1; no such row throws on Rows(0)
    ''' and returns "".
    ''' </summary>
    Public Function QueryCurBudgetYear() As String
        Dim db As DbExecute = New DbExecute()
        Try

            Dim strYear As String = ""
            Dim dt As New DataTable
            strSQL = "select * from lib_acqbudget where status=1"
            dt = db.GetRows(strSQL)
            strYear = dt.Rows(0).Item("year").ToString

            Return strYear

        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Reads the SendmailAuth parameter, matching its key case-insensitively, splits the value on
    ''' ";" and returns the third field, index 2. A value with fewer than three fields throws
    ''' IndexOutOfRangeException here, which is not caught.
    ''' </summary>
    Public Function QuerySender() As String
        Dim db As DbExecute = New DbExecute()
        strSQL = "select value from lib_parameter where lower(key)=lower('SendmailAuth')"

        Dim strValue As String = db.GetResult(strSQL)

        Dim str() As String

        str = Split(strValue, ";")


        Return str(2)
    End Function
    ''' <summary>
    ''' Hashes the ASCII bytes of strIn with MD5 and returns the 16-byte digest as 32 lowercase hex
    ''' characters. BitConverter gives "AB-CD-..." and the dashes are removed. It writes the shared
    ''' md5, BytInPtr, BytMD5Ptr and strHash fields, so the last hash stays in strHash.
    ''' </summary>
    Public Function Encrypted(ByVal strIn As String) As String


        md5 = New MD5CryptoServiceProvider


        BytInPtr = enc.GetBytes(strIn)


        BytMD5Ptr = md5.ComputeHash(BytInPtr)


        strHash = BitConverter.ToString(BytMD5Ptr)


        strHash = strHash.Replace("-", "").ToLower()


        md5.Clear()


        Return strHash

    End Function

    ''' <summary>
    ''' Performs exactly the same steps as Encrypted and returns the same 32-character lowercase hex
    ''' MD5 for the same input.
    ''' </summary>
    Public Function GetHast(ByVal strIn As String) As String
        md5 = New MD5CryptoServiceProvider
        BytInPtr = enc.GetBytes(strIn)
        BytMD5Ptr = md5.ComputeHash(BytInPtr)
        strHash = BitConverter.ToString(BytMD5Ptr)
        strHash = strHash.Replace("-", "").ToLower()
        md5.Clear()

        Return strHash

    End Function

    ''' <summary>
    ''' Builds, but does not run, an insert into lib_acqlinkbibid. Both ids have their quotes
    ''' doubled. The create date is the serverdate captured when the instance was constructed, and
    ''' bibflag is written as an unquoted number.
    ''' </summary>
    Public Function LinkBibid(ByVal mybibid As String, ByVal newbibid As String, ByVal bibflag As Integer) As String
        strSQL = "insert into lib_acqlinkbibid(mybibid,bibid,createdate,newbibflag)"
        strSQL &= " values("
        strSQL &= " '" & Replace(mybibid, "'", "''") & "'"
        strSQL &= ",'" & Replace(newbibid, "'", "''") & "'"
        strSQL &= " ,'" & serverdate & "'"
        strSQL &= "," & CStr(bibflag)
        strSQL &= ")"
        Return strSQL

    End Function

    ''' <summary>
    ''' Returns an empty table named "export". "book" gets ten string columns, "noacq" gets the same
    ''' ten plus "cause", and "serial" or any other value gets a table with no columns.
    ''' </summary>
    Public Function CreateDatatableForExport(ByVal type As String) As DataTable

        Dim dt_export As New DataTable("export")

        Select Case type
            Case "book"

                dt_export.Columns.Add("title/author", GetType(String))
                dt_export.Columns.Add("isbn", GetType(String))
                dt_export.Columns.Add("edition", GetType(String))
                dt_export.Columns.Add("year", GetType(String))
                dt_export.Columns.Add("publisher", GetType(String))
                dt_export.Columns.Add("language", GetType(String))
                dt_export.Columns.Add("quantity", GetType(String))
                dt_export.Columns.Add("price", GetType(String))
                dt_export.Columns.Add("repeatnote", GetType(String))
                dt_export.Columns.Add("suggest_user", GetType(String))

            Case "noacq"
                dt_export.Columns.Add("title/author", GetType(String))
                dt_export.Columns.Add("isbn", GetType(String))
                dt_export.Columns.Add("edition", GetType(String))
                dt_export.Columns.Add("year", GetType(String))
                dt_export.Columns.Add("publisher", GetType(String))
                dt_export.Columns.Add("language", GetType(String))
                dt_export.Columns.Add("quantity", GetType(String))
                dt_export.Columns.Add("price", GetType(String))
                dt_export.Columns.Add("repeatnote", GetType(String))
                dt_export.Columns.Add("suggest_user", GetType(String))
                dt_export.Columns.Add("cause", GetType(String))
            Case "serial"

        End Select
        Return dt_export
    End Function

    ''' <summary>
    ''' Returns, without running it, the query for active locations (locationstatus 1) with the name
    ''' in the current culture, falling back to the other language, sorted by that displayed name.
    ''' </summary>
    Public Function Location() As String

        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            strSQL = "select locationid,nvl(locationnameeng,locationnamethai) as locationname"
            strSQL &= " from lib_location"
            strSQL &= " where locationstatus=1"
            strSQL &= " order by locationname"

        Else
            strSQL = "select locationid,nvl(locationnamethai,locationnameeng) as locationname"
            strSQL &= " from lib_location"
            strSQL &= " where locationstatus=1"
            strSQL &= " order by locationname"
        End If

        Return strSQL


    End Function
End Class
