' Shared helper for the Acquisition module. It reads people, agencies, positions, locations,
' provinces, the budget year and configuration values through the DbExecute helper. It also
' formats dates, spells amounts as Thai currency words, converts digits to Thai, hashes strings
' and locks acquisition bib records per officer in lib_acqhandle. Query methods build their
' statement in the shared strSQL field, so that field only holds the latest statement and must not
' be read across calls. Language-dependent lookups test LocalSettings SysCulture: "en" selects
' English columns, usually with a Thai fallback, and any other value selects Thai columns.
Imports Oracle.ManagedDataAccess.Client

Public Class AcqClass

    ''' <summary>
    ''' Used as the second field of the error codes shown in message boxes, formatted as
    ''' "06.formId.n.n" ("05" for a failed lock refresh in IsHandled).
    ''' </summary>
    Private formId As Integer = GlobalVar._AcqClass
    ''' <summary>
    ''' Scratch buffer for SQL text. Almost every method overwrites it, so it is only meaningful
    ''' right after the assignment that precedes its use.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Cache of alert texts for getAlertMsg. It starts as Nothing, is built on first use and lives
    ''' as long as this instance, so each alert id is queried at most once per instance when the
    ''' lookup succeeds.
    ''' </summary>
    Private dtAlert As DataTable
    ''' <summary>
    ''' Accepts a local part of letters, digits, underscore, hyphen and dot, then "@", then either a
    ''' bracketed three-octet numeric prefix or one or more dot-terminated labels. The address must
    ''' end in 2–4 letters or 1–3 digits, with an optional closing bracket. A final label of five or
    ''' more letters does not match.
    ''' </summary>
    Private RegEx As New System.Text.RegularExpressions.Regex _
            ("^([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")

    Private _mailType As mailType

    ''' <summary>
    ''' ASCII encoding turns every character outside the ASCII range into '?' before hashing. Two
    ''' inputs that differ only in such characters, for example Thai text of equal length, therefore
    ''' give the same hash.
    ''' </summary>
    Private enc As System.Text.Encoding = System.Text.Encoding.ASCII
    ''' <summary>
    ''' Hash buffers shared by Encrypted and GetHast. Each call overwrites them, so a caller must
    ''' use the returned string and not these fields.
    ''' </summary>
    Private BytInPtr() As Byte
    Private BytMD5Ptr() As Byte
    Private md5 As System.Security.Cryptography.MD5CryptoServiceProvider
    ''' <summary>
    ''' Captured once, when the instance is constructed, as a yyyyMMdd server date. LinkBibid writes
    ''' this value, so an instance kept alive across midnight still writes the earlier day.
    ''' </summary>
    Private serverdate As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd", True)
    Private strHash As String

    Public Enum mailType
        user = 0
        vendor = 1
    End Enum

    ''' <summary>
    ''' ANSI entry point of the Win32 call. It takes a layout identifier string and flags and
    ''' returns a layout handle, or zero on failure.
    ''' </summary>
    Public Declare Function LoadKeyboardLayout Lib "user32" Alias "LoadKeyboardLayoutA" _
    (ByVal pwszKLID As String, ByVal flags As Integer) As Integer

    ''' <summary>
    ''' Returns a new 16x16 bitmap filled with the transparent brush. The Graphics object is
    ''' disposed here, but the caller owns the bitmap and must dispose it.
    ''' </summary>
    Public Function createTransparentImage() As Bitmap
        Dim bmp As New Bitmap(16, 16)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.FillRectangle(Brushes.Transparent, 0, 0, 16, 16)
        g.Dispose()
        Return bmp
    End Function

    ''' <summary>
    ''' Returns the download value for the Acquisition group. Comparing both sides through lower()
    ''' makes the group name match regardless of case. Any exception is swallowed and the function
    ''' returns Nothing.
    ''' </summary>
    Public Function GetFilePath() As String
        Dim PicPath As String = ""
        Try
            Dim db As New BelsaVik.Database.DbExecute
            strSQL = "select download from lib_fileurl where lower(GROUPNAME)=lower('Acquisition')"
            PicPath = db.GetResult(strSQL)

            Return PicPath
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Reads the picture-server parameters for parameterid 3. When a row exists, it adds a computed
    ''' "Full" column to the table. The Try covers the whole body: an exception shows code
    ''' 06.formId.1.1 with its message and returns Nothing.
    ''' </summary>
    Public Function loadFtpPath() As DataTable
        Try
            Dim db As New BelsaVik.Database.DbExecute
            Dim full As String = ""

            strSQL = "select serveraddr, folderpath, picusername, picpassword "
            strSQL &= " from lib_picparameter where parameterid='3'"

            Dim dt As DataTable = db.GetRows(strSQL)

            ' GetRows gave Nothing. The error text is read but not acted on, so the method returns
            ' Nothing with no message.
            If dt Is Nothing Then
                Dim ex As String = db.GetError
                If ex <> "" Then
                End If
            Else
                ' An empty table is returned as is, without the "Full" column, so callers must
                ' check Rows.Count before reading "Full".
                If dt.Rows.Count = 0 Then
                    Return dt
                Else

                    dt.Columns.Add("Full", GetType(String))
                    With dt.Rows(0)
                        full = "ftp://" & .Item("serveraddr").ToString & "/" & .Item("folderpath").ToString
                        .Item("Full") = full
                    End With

                End If
            End If


            Return dt
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 1, 1) + vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' PressKey 1 and PressKey 0 each load and activate a fixed layout identifier through
    ''' LoadKeyboardLayout. Any other value leaves the layout unchanged. The returned handle is
    ''' stored but not checked.
    ''' </summary>
    Public Sub ChangeKeyBoard(ByVal PressKey As Integer)
        Dim SetLang As Integer
        Dim layout As String
        If PressKey = 1 Then
            layout = "0000041e"
            SetLang = LoadKeyboardLayout(layout, 1)
        ElseIf PressKey = 0 Then
            layout = "00000409"
            SetLang = LoadKeyboardLayout(layout, 1)
        End If

    End Sub

    ''' <summary>
    ''' Prepares free text for inclusion in a quoted SQL literal. It collapses repeated spaces,
    ''' normalises every single quote to a doubled one and drops control characters, turning tab and
    ''' line feed into spaces. An empty string comes back unchanged, and Nothing makes Texts.Length
    ''' throw, which the Catch turns into "".
    ''' </summary>
    Public Function ReTextToInsert(ByVal Texts As String) As String

        Try
            If Texts.Length > 0 Then
                ' Replace works in one non-overlapping pass, so four spaces become two here and
                ' one at the next line. Runs longer than four spaces may still keep doubles.
                Texts = Replace(Texts, "  ", " ").Trim()
                ' Quotes are undoubled first so that text which was already escaped is not escaped
                ' twice. For example, "it''s" becomes "it's" and then "it''s" again, and a raw
                ' "it's" ends the same way.
                Texts = Replace(Replace(Texts, "''", "'"), "  ", " ").Trim
                Texts = Replace(Texts, "'", "''").Trim

                Dim str As String = ""
                Dim strTemp As String = ""

                For i As Integer = 0 To Texts.Length - 1
                    str = Mid(Texts, i + 1, 1)

                    ' Codes 0–8 are dropped, and 9 (tab) and 10 (line feed) become a space.
                    ' Because 10 is already matched, the next case only catches 11–31, so carriage
                    ' return is dropped and CR LF yields one space.
                    Select Case Asc(str)
                        Case 0 To 8
                            Continue For
                        Case 9, 10
                            strTemp &= " "
                        Case 10 To 31
                            Continue For
                        Case Else
                            strTemp &= str
                    End Select
                Next

                Texts = strTemp

            End If

        Catch ex As Exception
            Texts = ""
        End Try

        Return Texts
    End Function

    ''' <summary>
    ''' Returns the name of the parent agency of the agency where the member is employed, through
    ''' lib_ptuser, lib_ptemployee and lib_ptagencies. The value comes from GetResult, and any
    ''' exception gives "".
    ''' </summary>
    Public Function GetAgencyByMemberid(ByVal memberid As String) As String
        Dim str As String = ""
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then

                ' The English branch falls back to the Thai name and aliases the result as
                ' namethai, so both branches yield a column of the same name.
                strSQL = "select nvl(d.nameeng,d.namethai) as namethai from lib_ptagencies d where d.agenciesid in ("
                strSQL &= " select d.parentid from lib_ptagencies d,lib_ptuser u,lib_ptemployee e"
                strSQL &= " where u.userid = e.userid"
                strSQL &= " and d.agenciesid=e.agenciesid"
                strSQL &= " and u.memberid  = :memberid )"

            Else
                strSQL = "select d.namethai from lib_ptagencies d where d.agenciesid in ("
                strSQL &= "select d.parentid from lib_ptagencies d,lib_ptuser u,lib_ptemployee e"
                strSQL &= " where u.userid = e.userid"
                strSQL &= " and d.agenciesid=e.agenciesid"
                strSQL &= " and u.memberid  = :memberid )"

            End If

            Dim db As New BelsaVik.Database.DbExecute

            ' The member id is bound as a Varchar2 parameter of size 100, not concatenated into
            ' the statement.
            str = db.GetResult(strSQL, New BelsaVik.Database.SQLParam(":memberid", memberid, OracleDbType.Varchar2, 100))
            Return str

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Returns the memberid linked to a user id. The join with lib_prefix means a member without a
    ''' matching prefix row is not found. No rows, or a Nothing table, makes dt.Rows(0) throw, and
    ''' the Catch then returns "".
    ''' </summary>
    Public Function GetMemberidbyUserID(ByVal userid As String) As String
        Dim memberid As String = ""
        Dim dt As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then

                strSQL = "select a.memberid,u.userid"
                strSQL &= " from lib_ptmember a,lib_prefix b,lib_ptuser u"
                strSQL &= " where u.userid= :userid"
                strSQL &= " and a.prefixid = b.prefixid"
                strSQL &= " and u.memberid=a.memberid"

                dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100))
                memberid = dt.Rows(0).Item("memberid").ToString

            Else

                strSQL = "select a.memberid,u.userid"
                strSQL &= " from lib_ptmember a,lib_prefix b,lib_ptuser u"
                strSQL &= " where u.userid= :memberid"
                strSQL &= " and a.prefixid = b.prefixid"
                strSQL &= " and u.memberid=a.memberid"

                dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100))
                memberid = dt.Rows(0).Item("memberid").ToString

            End If

        Catch ex As Exception
            Return memberid
        End Try

        Return memberid
    End Function

    ''' <summary>
    ''' Builds the display name of a member from the prefix abbreviation, first name and last name.
    ''' English names fall back to Thai, and Thai names fall back to English. A missing member, a
    ''' missing prefix row or a missing lib_ptuser row throws at Rows(0) and gives "".
    ''' </summary>
    Public Function GetUserNameByMemberid(ByVal memberid As String) As String
        Dim fullname As String = ""
        Dim dt As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then

                strSQL = "select a.memberid,nvl(a.fnameeng,a.fnamethai) as fnameeng ,nvl(a.lnameeng,a.lnamethai) as lnameeng"
                strSQL &= ",b.prefixabbnameeng"
                strSQL &= " from lib_ptmember a,lib_prefix b,lib_ptuser u"
                strSQL &= " where a.memberid= :memberid"
                strSQL &= " and a.prefixid = b.prefixid"
                strSQL &= " and u.memberid=a.memberid"

                dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":memberid", memberid, OracleDbType.Varchar2, 100))
                ' The prefix is joined to the first name with no space, and two spaces separate
                ' first and last name. For example, prefix "Mr." with names "A" and "B" gives
                ' "Mr.A  B".
                fullname = dt.Rows(0).Item("prefixabbnameeng").ToString & dt.Rows(0).Item("fnameeng").ToString & "  " & dt.Rows(0).Item("lnameeng").ToString
            Else
                strSQL = "select a.memberid,nvl(a.fnamethai,a.fnameeng) as fnamethai,nvl(a.lnamethai,a.lnameeng) as lnamethai"
                strSQL &= ",b.prefixabbnamethai"
                strSQL &= " from lib_ptmember a,lib_prefix b,lib_ptuser u"
                strSQL &= " where a.memberid= :memberid"
                strSQL &= " and a.prefixid = b.prefixid"
                strSQL &= " and u.memberid=a.memberid"

                dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":memberid", memberid, OracleDbType.Varchar2, 100))
                fullname = dt.Rows(0).Item("prefixabbnamethai").ToString & dt.Rows(0).Item("fnamethai").ToString & "  " & dt.Rows(0).Item("lnamethai").ToString
            End If

        Catch ex As Exception
            Return fullname
        End Try

        Return fullname
    End Function

    ''' <summary>
    ''' Maps an officer id to its memberid. The join requires both a lib_ptmember row and a
    ''' lib_ptuser row. No match throws at Rows(0) and returns "".
    ''' </summary>
    Public Function GetMemberidByOfficerid(ByVal Officerid As String) As String
        Dim memberid As String = ""
        Dim db As New BelsaVik.Database.DbExecute

        Try
            strSQL = "select o.officerid,m.memberid "
            strSQL &= " from lib_ptofficer o ,  lib_ptmember m ,lib_ptuser u"
            strSQL &= " where o.memberid = m.memberid and u.memberid=m.memberid"
            strSQL &= " and o.officerid= :officerid"

            Dim dt As New DataTable
            dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":officerid", Officerid, OracleDbType.Varchar2, 100))
            memberid = dt.Rows(0).Item("memberid").ToString
        Catch ex As Exception
            Return memberid
        End Try

        Return memberid
    End Function

    ''' <summary>
    ''' Same name format as GetUserNameByMemberid, but looked up by officer id through
    ''' lib_ptofficer. A missing officer or prefix gives "".
    ''' </summary>
    Public Function GetUserNameByOfficerid(ByVal Officerid As String) As String
        Dim fullname As String = ""
        Dim dt As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then

                strSQL = " select u.officerid,u.username,nvl(m.fnameeng,m.fnamethai) as fnameeng, nvl(m.lnameeng,m.lnamethai) as lnameeng "
                strSQL &= ",b.prefixabbnameeng"
                strSQL &= " from lib_ptofficer u ,  lib_ptmember m,lib_prefix b"
                strSQL &= " where u.memberid = m.memberid "
                strSQL &= " and m.prefixid = b.prefixid"
                strSQL &= " and u.officerid= :officerid"

                dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":officerid", Officerid, OracleDbType.Varchar2, 100))
                fullname = dt.Rows(0).Item("prefixabbnameeng").ToString & dt.Rows(0).Item("fnameeng").ToString & "  " & dt.Rows(0).Item("lnameeng").ToString
            Else
                ' This Thai branch reads the Thai name columns without an English fallback, unlike
                ' the English branch above it.
                strSQL = " select u.officerid,u.username, m.fnamethai, m.lnamethai"
                strSQL &= ",b.prefixabbnamethai"
                strSQL &= " from lib_ptofficer u ,  lib_ptmember m,lib_prefix b"
                strSQL &= " where u.memberid = m.memberid "
                strSQL &= " and m.prefixid = b.prefixid"
                strSQL &= " and u.officerid= :officerid"

                dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":officerid", Officerid, OracleDbType.Varchar2, 100))
                fullname = dt.Rows(0).Item("prefixabbnamethai").ToString & dt.Rows(0).Item("fnamethai").ToString & "  " & dt.Rows(0).Item("lnamethai").ToString
            End If

        Catch ex As Exception
            Return fullname
        End Try

        Return fullname
    End Function
    ''' <summary>
    ''' Same name format, looked up by user id through lib_ptuser. The Thai branch again has no
    ''' English fallback.
    ''' </summary>
    Public Function GetUserNameByUserID(ByVal userid As String) As String
        Dim fullname As String = ""
        Dim dt As New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then

                strSQL = " select u.barcode,u.userid,nvl(m.fnameeng,m.fnamethai) as fnameeng, nvl(m.lnameeng,m.lnamethai) as lnameeng"
                strSQL &= ",b.prefixabbnameeng"
                strSQL &= " from lib_ptuser u ,  lib_ptmember m,lib_prefix b"
                strSQL &= " where u.memberid = m.memberid "
                strSQL &= " and m.prefixid = b.prefixid"
                strSQL &= " and u.userid= :userid"

                dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100))
                fullname = dt.Rows(0).Item("prefixabbnameeng").ToString & dt.Rows(0).Item("fnameeng").ToString & "  " & dt.Rows(0).Item("lnameeng").ToString
            Else
                strSQL = " select u.barcode,u.userid, m.fnamethai, m.lnamethai "
                strSQL &= ",b.prefixabbnamethai"
                strSQL &= " from lib_ptuser u ,  lib_ptmember m,lib_prefix b"
                strSQL &= " where u.memberid = m.memberid "
                strSQL &= " and m.prefixid = b.prefixid"
                strSQL &= " and u.userid= :userid"

                dt = db.GetRows(strSQL, New BelsaVik.Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100))
                fullname = dt.Rows(0).Item("prefixabbnamethai").ToString & dt.Rows(0).Item("fnamethai").ToString & "  " & dt.Rows(0).Item("lnamethai").ToString
            End If

        Catch ex As Exception
            Return fullname
        End Try

        Return fullname
    End Function

    ''' <summary>
    ''' Returns the position name of the member's employee record. The English branch aliases
    ''' positionnameeng as positionnamethai so both branches return the same column.
    ''' </summary>
    Public Function GetUserPosition(ByVal memberid As String) As String

        Dim dbExec As New BelsaVik.Database.DbExecute
        Dim str As String = ""

        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then

                strSQL = "select p.positionnameeng as positionnamethai"
                strSQL &= " from lib_ptmember pt,"
                strSQL &= " lib_ptposition p,"
                strSQL &= " lib_ptemployee e,"
                strSQL &= " lib_ptuser u"
                strSQL &= " where p.positionid = e.positionid"
                strSQL &= " and pt.memberid   = :memberid"
                strSQL &= " and pt.memberid = u.memberid"
                strSQL &= " and u.userid = e.userid"

            Else

                strSQL = "select p.positionnamethai"
                strSQL &= " from lib_ptmember pt,"
                strSQL &= " lib_ptposition p,"
                strSQL &= " lib_ptemployee e,"
                strSQL &= " lib_ptuser u"
                strSQL &= " where p.positionid = e.positionid"
                strSQL &= " and pt.memberid   = :memberid"
                strSQL &= " and pt.memberid = u.memberid"
                strSQL &= " and u.userid = e.userid"

            End If

            str = dbExec.GetResult(strSQL, New BelsaVik.Database.SQLParam(":memberid", memberid, OracleDbType.Varchar2, 100))

            ' When DbExecute reports an error, the method returns "" rather than the partial
            ' result.
            If dbExec.GetError = "" Then
                Return str
            Else
                Return ""
            End If

        Catch ex As Exception
            ' On an exception it shows code 06.formId.2.1 with DbExecute's error text. The
            ' function then ends without a Return, so the caller receives Nothing.
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 2, 1) & dbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Function

    ''' <summary>
    ''' Returns the email of a member that also has user and employee rows. A DbExecute error gives
    ''' "". An exception shows code 06.formId.3.1 and yields Nothing.
    ''' </summary>
    Public Function GetUserEmailbyMemberid(ByVal memberid As String) As String
        Dim dbExec As New BelsaVik.Database.DbExecute
        Dim str As String = ""

        Try

            strSQL = "select pt.email"
            strSQL &= " from lib_ptmember pt,"
            strSQL &= " lib_ptemployee e,"
            strSQL &= " lib_ptuser u"
            strSQL &= " where  pt.memberid  = :memberid"
            strSQL &= " and pt.memberid = u.memberid"
            strSQL &= " and u.userid = e.userid"

            str = dbExec.GetResult(strSQL, New BelsaVik.Database.SQLParam(":memberid", memberid, OracleDbType.Varchar2, 100))

            If dbExec.GetError = "" Then
                Return str
            Else
                Return ""
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & dbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Function

    ''' <summary>
    ''' Same query as GetUserEmailbyMemberid, but filtered on u.userid. It shares the error code
    ''' 06.formId.3.1.
    ''' </summary>
    Public Function GetUserEmailbyUserid(ByVal Userid As String) As String
        Dim dbExec As New BelsaVik.Database.DbExecute
        Dim str As String = ""

        Try

            strSQL = "select pt.email"
            strSQL &= " from lib_ptmember pt,"
            strSQL &= " lib_ptemployee e,"
            strSQL &= " lib_ptuser u"
            strSQL &= " where  u.userid  = :userid"
            strSQL &= " and pt.memberid = u.memberid"
            strSQL &= " and u.userid = e.userid"

            str = dbExec.GetResult(strSQL, New BelsaVik.Database.SQLParam(":userid", Userid, OracleDbType.Varchar2, 100))

            If dbExec.GetError = "" Then
                Return str
            Else
                Return ""
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 3, 1) & dbExec.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Function

    ''' <summary>
    ''' Returns the Thai agency name of the employee record. The argument is compared with
    ''' lib_ptmember.memberid, so callers pass a memberid value. A DbExecute error gives "", and an
    ''' exception gives Nothing with no message.
    ''' </summary>
    Public Function GetUserDivision(ByVal userid As String) As String
        Dim db As New BelsaVik.Database.DbExecute
        Dim str As String = ""

        Try

            strSQL = "select p.namethai"
            strSQL &= " from lib_ptmember pt,"
            strSQL &= " lib_ptagencies p,"
            strSQL &= " lib_ptemployee e,"
            strSQL &= " lib_ptuser u"
            strSQL &= " where p.agenciesid = e.agenciesid"
            strSQL &= " and pt.memberid   = :userid"
            strSQL &= " and pt.memberid = u.memberid"
            strSQL &= " and u.userid = e.userid"

            str = db.GetResult(strSQL, New BelsaVik.Database.SQLParam(":userid", userid, OracleDbType.Varchar2, 100))

            If db.GetError = "" Then
                Return str
            Else
                Return ""
            End If

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Finds the highest weight in lib_acqprio and then returns the prioid carrying that weight.
    ''' </summary>
    Public Function GetPrioID() As String
        Dim db As New BelsaVik.Database.DbExecute
        Dim rs, lib_prio As String

        Try
            strSQL = "select max(weight) from lib_acqprio"
            lib_prio = db.GetResult(strSQL)

            ' The weight is concatenated unquoted into the statement, so it is compared as a
            ' number. If the first query throws, rs is never assigned and the method returns
            ' Nothing.
            strSQL = "select prioid from lib_acqprio where weight=" & lib_prio & ""
            rs = db.GetResult(strSQL)


        Catch ex As Exception
        End Try

        Return rs
    End Function

    ''' <summary>
    ''' Converts a yyyyMMdd string to a long-month date text. Characters 7–8 give the day, 5–6 the
    ''' month and 1–4 the year. Any parse failure returns "".
    ''' </summary>
    Public Function ConvertLongDate(ByVal Data As String) As String
        Dim rdate As DateTime
        Dim str As String
        Try
            Dim day As String = Mid(Data, 7, 2)
            Dim month As String = Mid(Data, 5, 2)
            Dim year As String = Mid(Data, 1, 4)

            ' CDate parses the rebuilt day/month/year string using the current culture's date
            ' order and calendar, so the result depends on the machine's regional settings.
            rdate = CDate(day & "/" & month & "/" & year)
            str = rdate
            str = Format(rdate, "d MMMM yyyy").ToString()
            Return str
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Identical to ConvertLongDate except that the output uses the abbreviated month name.
    ''' </summary>
    Public Function ConvertShortDate(ByVal Data As String) As String
        Dim rdate As DateTime
        Dim str As String
        Try
            Dim day As String = Mid(Data, 7, 2)
            Dim month As String = Mid(Data, 5, 2)
            Dim year As String = Mid(Data, 1, 4)

            rdate = CDate(day & "/" & month & "/" & year)
            str = rdate
            str = Format(rdate, "d MMM yyyy").ToString()
            Return str

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Returns the database clock, not the client clock, as six digits hh24miss. The Thai Buddhist
    ''' calendar setting affects only date parts, so the time digits are unchanged. No Try is
    ''' present, so errors reach the caller.
    ''' </summary>
    Public Function GetServerTime() As String
        strSQL = "select to_char(sysdate,'hh24miss' ,'nls_calendar=''thai buddha''') as timenow"
        strSQL &= " from dual"
        Dim db As New BelsaVik.Database.DbExecute
        Return db.GetResult(strSQL)

    End Function

    ''' <summary>
    ''' Returns an alert text by id and caches rows in dtAlert after the first successful lookup. No
    ''' Try is present, so database or lookup exceptions reach the caller.
    ''' </summary>
    Public Function getAlertMsg(ByVal id As Integer) As String

        Dim db As New BelsaVik.Database.DbExecute
        Dim drs As DataRow()
        Dim strAlert As String


        ' The cache table is created lazily with ALERTID as a unique primary key. This lets
        ' Rows.Find locate a row by id and stops ImportRow from adding duplicates.
        If dtAlert Is Nothing Then
            dtAlert = New DataTable
            dtAlert.Columns.Add("ALERTID")
            dtAlert.Columns("ALERTID").Unique = True
            dtAlert.PrimaryKey = New DataColumn() {dtAlert.Columns("ALERTID")}
            dtAlert.Columns.Add("ALERTTHAI")
            dtAlert.Columns.Add("ALERTENG")
        End If

        ' The filter quotes the id because ALERTID was added without a type and therefore holds
        ' strings.
        drs = dtAlert.Select("alertID = '" & id & "'")

        If drs.Length = 0 Then


            strSQL = " select alertid,alertthai,alerteng "
            strSQL &= " from lib_configalert"
            strSQL &= " where alertid  = " & id & " "

            Dim dt As DataTable = db.GetRows(strSQL)

            ' A Nothing result shows a message box. Execution then continues to the Find below.
            If dt Is Nothing Then
                Dim ex As String = db.GetError
                If ex <> "" Then
                    MessageBox.Show("Error Read Alert Message")
                Else
                    MessageBox.Show("Alert Message Not Found")
                End If
            Else

                ' ImportRow copies the first returned row into the cache, matching columns by
                ' name.
                dtAlert.ImportRow(dt.Rows(0))
            End If
        End If

        ' Find searches by the primary key. The integer id is compared with the stored string
        ' value of ALERTID.
        Dim drResult As DataRow = dtAlert.Rows.Find(id)

        ' Item index 1 is the ALERTTHAI column, so the Thai text is returned whatever the culture
        ' setting.
        strAlert = drResult.ItemArray(1).ToString

        Return strAlert

    End Function


    ''' <summary>
    ''' Spells a positive amount as Thai currency words: integer digits in tb(1..10), satang digits
    ''' in tb(11..12), and the suffix in tb(13). A zero or negative amount exits before any
    ''' assignment and returns Nothing. Example: 21.50 gives "21.50", so i = 2. Digit 2 in the tens
    ''' place uses special(3)+position(2), and digit 1 in the units place becomes special(2) because
    ''' the previous digit is not "0", then receives position(1). The satang "50" adds
    ''' number(5)+position(2) and special(1).
    ''' </summary>
    Public Function thaibaht(ByVal pamt As Double) As String

        On Error GoTo L1
        If pamt <= 0 Then Exit Function

        Dim n As String
        Dim i, j, k, m As Integer
        Dim number(10), position(10), special(5), tb(20) As String
        ' The amount is formatted with exactly two decimals, so the last three characters are
        ' always the dot and the satang digits.
        n = Trim(Format(pamt, "##########0.00")) ' จำนวนเงิน

        ' i is the number of integer digits. The loop treats the digit at index k as place i-k+1,
        ' where 1 is units and 7 is millions.
        i = Len(n) - 3
        For k = 1 To 20
            tb(k) = "" : Next k
        number(1) = "หนึ่ง"
        number(2) = "สอง"
        number(3) = "สาม"
        number(4) = "สี่"
        number(5) = "ห้า"
        number(6) = "หก"
        number(7) = "เจ็ด"
        number(8) = "แปด"
        number(9) = "เก้า"
        position(1) = "บาท"
        position(2) = "สิบ"
        position(3) = "ร้อย"
        position(4) = "พัน"
        position(5) = "หมื่น"
        position(6) = "แสน"
        position(7) = "ล้าน"
        special(1) = "สตางค์"
        special(2) = "เอ็ด"
        special(3) = "ยี่"
        special(4) = "ถ้วน"


        For k = 1 To i
            j = Val(Mid(n, k, 1))
            If (j = 0) Then
                tb(k) = ""
                ' A zero in the millions place still emits position(7), so an amount such as ten
                ' million keeps its "million" word even though the digit itself is zero.
                If ((i - k + 1) = 7) Then
                    tb(k) = position(7)
                End If
            Else
                ' Places above millions are mapped back onto 2–6 by m = i-k-5, so place 8 reads as
                ' tens, place 9 as hundreds, and so on, in front of the millions word.
                If ((i - k + 1) > 7) Then
                    m = (i - k - 5)
                Else
                    m = (i - k + 1)
                End If
                tb(k) = number(j) + position(m)
                ' In the tens place, 1 is spoken as position(2) alone and 2 as
                ' special(3)+position(2), rather than number(j)+position(2).
                If ((j = 1) And (m = 2)) Then tb(k) = position(2)
                If ((j = 2) And (m = 2)) Then tb(k) = special(3) + position(m)
                ' In the units place, 1 becomes special(2) whenever the digit before it is not
                ' "0". A lone 1 (i = 1) keeps number(1).
                If (m = 1) Then
                    tb(k) = number(j)
                    If (j = 1) And (i > 1) Then
                        If (Mid(n, k - 1, 1) <> "0") Then
                            tb(k) = special(2)
                        End If 'mid(n,k-1,1)<>"0"
                    End If 'j=1
                End If 'm=1
                ' The millions digit carries position(7), and a 1 there also becomes special(2)
                ' when more digits precede it and the previous digit is non-zero.
                If (m = 7) Then
                    tb(k) = number(j) + position(m)
                    If (j = 1) And (i > 7) Then
                        If (Mid(n, k - 1, 1) <> "0") Then
                            tb(k) = special(2) + position(m)
                        End If ' mid(n,k-1,1)<>"0"
                    End If
                End If
            End If
        Next
        ' The baht word is appended to the last integer slot only when the integer part is
        ' non-zero. For example, 0.50 has no baht word and yields only satang words.
        If (Int(pamt) > 0) Then tb(i) = tb(i) + position(1)

        ' n now holds just the two satang digits. The same tens and units rules are applied with m
        ' limited to 2 and 1.
        n = Mid(n, i + 2, 2)
        i = Len(n)
        For k = 1 To i
            j = Val(Mid(n, k, 1))
            If (j = 0) Then
                tb(k + 10) = ""
            Else
                m = (i - k + 1)
                tb(k + 10) = number(j) + position(m)
                If ((j = 1) And (m = 2)) Then tb(k + 10) = position(2)
                If ((j = 2) And (m = 2)) Then tb(k + 10) = special(3) + position(m)
                If (m = 1) Then
                    If ((j = 1) And (Int(Val(Mid(n, k - 1, 1))) <> 0)) Then
                        tb(k + 10) = special(2)
                    Else
                        tb(k + 10) = number(j)
                    End If
                End If
            End If
        Next
        ' A zero satang part adds special(4) to close the amount. Otherwise special(1), the satang
        ' word, is added.
        If Not (pamt = 0) Then
            If Val(n) = 0 Then tb(13) = special(4) Else tb(13) = special(1)
        End If 'pamt=0
        n = ""
        ' Slots left empty contribute nothing, so the result is the concatenation of the filled
        ' slots in place order.
        For k = 1 To 20
            n = n + tb(k)
        Next
        Return n
L0:
        Exit Function
' Any runtime error in the routine jumps here and makes the function return "".
L1:
        thaibaht = ""
        Resume L0
    End Function

    ''' <summary>
    ''' Replaces each ASCII digit 0–9 with the matching Thai digit, one pass per digit. Replace with
    ''' start 1 processes the whole string. A Nothing input comes back as Nothing.
    ''' </summary>
    Public Function ArabicToThai(ByVal str As String) As String

        Dim valueReturn As String = ""

        valueReturn = Replace(str, "0", "๐", 1)
        valueReturn = Replace(valueReturn, "1", "๑", 1)
        valueReturn = Replace(valueReturn, "2", "๒", 1)
        valueReturn = Replace(valueReturn, "3", "๓", 1)
        valueReturn = Replace(valueReturn, "4", "๔", 1)
        valueReturn = Replace(valueReturn, "5", "๕", 1)
        valueReturn = Replace(valueReturn, "6", "๖", 1)
        valueReturn = Replace(valueReturn, "7", "๗", 1)
        valueReturn = Replace(valueReturn, "8", "๘", 1)
        valueReturn = Replace(valueReturn, "9", "๙", 1)

        Return valueReturn
    End Function

    ''' <summary>
    ''' Returns whether the text matches the pattern in the RegEx field. A Nothing argument makes
    ''' IsMatch throw, and the method then returns False.
    ''' </summary>
    Public Function Check_EmailFormat(ByVal Email As String) As Boolean
        Try
            Return RegEx.IsMatch(Email)
        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns the location name in the culture's language, falling back to the other language. It
    ''' returns "" when GetResult gives Nothing or throws.
    ''' </summary>
    Public Function GetLocationName(ByVal locationid As String) As String
        Dim result As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select nvl(locationnameeng,locationnamethai) from lib_location where locationid= :locationid"
            Else
                strSQL = "select nvl(locationnamethai,locationnameeng) from lib_location where locationid= :locationid"
            End If

            result = db.GetResult(strSQL, New BelsaVik.Database.SQLParam(":locationid", locationid, OracleDbType.Varchar2, 100))
            If result IsNot Nothing Then
                Return result
            Else
                Return ""
            End If

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Same pattern for province names, keyed by provid.
    ''' </summary>
    Public Function GetProvinceName(ByVal provid As String) As String
        Dim result As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select nvl(provengname,provthname) from lib_province where provid= :provid"
            Else
                strSQL = "select nvl(provthname,provengname) from lib_province where provid= :provid"
            End If

            result = db.GetResult(strSQL, New BelsaVik.Database.SQLParam(":provid", provid, OracleDbType.Varchar2, 100))
            If result IsNot Nothing Then
                Return result
            Else
                Return ""
            End If

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Reverse lookup from a province name to provid. Only the Thai name is compared, and an exact
    ''' match is required.
    ''' </summary>
    Public Function GetProvinceID(ByVal prov As String) As String
        Dim result As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        Try
            strSQL = "select provid from lib_province where provthname= :provid"
            result = db.GetResult(strSQL, New BelsaVik.Database.SQLParam(":provid", prov, OracleDbType.Varchar2, 100))
            If result IsNot Nothing Then
                Return result
            Else
                Return ""
            End If

        Catch ex As Exception
            Return ""
        End Try

    End Function


    ''' <summary>
    ''' Returns the year column of the first lib_acqbudget row with status 1. No such row throws at
    ''' Rows(0) and returns "".
    ''' </summary>
    Public Function QueryCurBudgetYear() As String
        Dim year As String
        Try
            Dim rs As String = ""
            Dim dt As New DataTable
            Dim db As New BelsaVik.Database.DbExecute

            strSQL = "select * from lib_acqbudget where status=1"
            dt = db.GetRows(strSQL)

            rs = dt.Rows(0).Item("year").ToString

            year = rs
        Catch ex As Exception
            year = ""
        End Try
        Return year
    End Function

    ''' <summary>
    ''' Reads the AcqSendMail parameter and returns its fourth semicolon-separated field. The value
    ''' must hold at least four fields; otherwise the index throws, and with no Try here the
    ''' exception reaches the caller.
    ''' </summary>
    Public Function QuerySender() As String
        Dim sender As String
        Dim db As New BelsaVik.Database.DbExecute
        Dim str As String()

        strSQL = "select value from lib_parameter where key='AcqSendMail'"
        sender = db.GetResult(strSQL)

        str = Split(sender, ";")

        Return str(3)


    End Function
#Region "Encrypted"

    ''' <summary>
    ''' Hashes the ASCII bytes of the input with MD5 and returns 32 lowercase hex characters.
    ''' BitConverter puts hyphens between bytes, and those hyphens are removed here.
    ''' </summary>
    Public Function Encrypted(ByVal strIn As String) As String
        md5 = New System.Security.Cryptography.MD5CryptoServiceProvider
        BytInPtr = enc.GetBytes(strIn)
        BytMD5Ptr = md5.ComputeHash(BytInPtr)
        strHash = BitConverter.ToString(BytMD5Ptr)
        strHash = strHash.Replace("-", "").ToLower()
        md5.Clear()
        Return strHash
    End Function

#End Region

    ''' <summary>
    ''' Produces exactly the same output as Encrypted for the same input, through the same shared
    ''' fields.
    ''' </summary>
    Public Function GetHast(ByVal strIn As String) As String
        md5 = New System.Security.Cryptography.MD5CryptoServiceProvider

        BytInPtr = enc.GetBytes(strIn)

        BytMD5Ptr = md5.ComputeHash(BytInPtr)

        strHash = BitConverter.ToString(BytMD5Ptr)

        strHash = strHash.Replace("-", "").ToLower()

        md5.Clear()

        Return strHash
    End Function

    ''' <summary>
    ''' Only builds and returns an INSERT statement for lib_acqlinkbibid; nothing is executed here.
    ''' Single quotes in the ids are doubled, createdate is the serverdate captured at construction,
    ''' and bibflag is written as an unquoted number.
    ''' </summary>
    Public Function LinkBibid(ByVal mybibid As String, ByVal newbibid As String, ByVal bibflag As Integer) As String
        strSQL = "insert into lib_acqlinkbibid(mybibid,bibid,createdate,newbibflag)"
        strSQL &= " values("
        strSQL &= " '" & Replace(mybibid, "'", "''") & "'"
        strSQL &= ",'" & Replace(newbibid, "'", "''") & "'"
        strSQL &= " ,'" & serverdate & "'"
        strSQL &= "," & bibflag & ""
        strSQL &= ")"
        Return strSQL
    End Function

    ''' <summary>
    ''' Creates an empty table named "export" with the columns for one export type: "cmp", "book",
    ''' "noacq", "serial" or "edb". "book" adds price to the "cmp" set, and "noacq" adds cause after
    ''' that. Any other type returns a table with no columns.
    ''' </summary>
    Public Function CreateDatatableForExport(ByVal type As String) As DataTable
        Dim dt As New DataTable("export")
        Select Case type
            Case "cmp"
                dt.Columns.Add("title/author", GetType(String))
                dt.Columns.Add("isbn", GetType(String))
                dt.Columns.Add("edition", GetType(String))
                dt.Columns.Add("year", GetType(String))
                dt.Columns.Add("publisher", GetType(String))
                dt.Columns.Add("language", GetType(String))
                dt.Columns.Add("quantity", GetType(String))

                dt.Columns.Add("repeatnote", GetType(String))
                dt.Columns.Add("suggest_user", GetType(String))
            Case "book"
                dt.Columns.Add("title/author", GetType(String))
                dt.Columns.Add("isbn", GetType(String))
                dt.Columns.Add("edition", GetType(String))
                dt.Columns.Add("year", GetType(String))
                dt.Columns.Add("publisher", GetType(String))
                dt.Columns.Add("language", GetType(String))
                dt.Columns.Add("quantity", GetType(String))
                dt.Columns.Add("price", GetType(String))
                dt.Columns.Add("repeatnote", GetType(String))
                dt.Columns.Add("suggest_user", GetType(String))
            Case "noacq"
                dt.Columns.Add("title/author", GetType(String))
                dt.Columns.Add("isbn", GetType(String))
                dt.Columns.Add("edition", GetType(String))
                dt.Columns.Add("year", GetType(String))
                dt.Columns.Add("publisher", GetType(String))
                dt.Columns.Add("language", GetType(String))
                dt.Columns.Add("quantity", GetType(String))
                dt.Columns.Add("price", GetType(String))
                dt.Columns.Add("repeatnote", GetType(String))
                dt.Columns.Add("suggest_user", GetType(String))
                dt.Columns.Add("cause", GetType(String))
            Case "serial"
                dt.Columns.Add("title", GetType(String))
                dt.Columns.Add("issn", GetType(String))
                dt.Columns.Add("frequency", GetType(String))
                dt.Columns.Add("startyear", GetType(String))
                dt.Columns.Add("startissue", GetType(String))
                dt.Columns.Add("publisher", GetType(String))
                dt.Columns.Add("language", GetType(String))
                dt.Columns.Add("price", GetType(String))
                dt.Columns.Add("repeatnote", GetType(String))
                dt.Columns.Add("suggest_user", GetType(String))
            Case "edb"
                dt.Columns.Add("title", GetType(String))
                dt.Columns.Add("description", GetType(String))
                dt.Columns.Add("link", GetType(String))
                dt.Columns.Add("vendor", GetType(String))
                dt.Columns.Add("repeatnote", GetType(String))
                dt.Columns.Add("suggest_user", GetType(String))
        End Select
        Return dt
    End Function

    ''' <summary>
    ''' Returns the officer's locationid only if it exists in lib_location. Both culture branches
    ''' build the same statement. Any exception returns "".
    ''' </summary>
    Public Function GetOfficerLocation(ByVal officerid As String) As String

        Dim str As String = ""
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select l.locationid"
                strSQL &= " from lib_location l,lib_ptuser u,lib_ptofficer o"
                strSQL &= " where u.memberid=o.memberid"
                ' The location is the officer's own (his patron record's); without this join any
                ' location came back once there were two.
                strSQL &= " and l.locationid=u.locationid"
                strSQL &= " and o.officerid= :officerid"
            Else
                strSQL = "select l.locationid"
                strSQL &= " from lib_location l,lib_ptuser u,lib_ptofficer o"
                strSQL &= " where u.memberid=o.memberid"
                ' The location is the officer's own (his patron record's); without this join any
                ' location came back once there were two.
                strSQL &= " and l.locationid=u.locationid"
                strSQL &= " and o.officerid= :officerid"
            End If

            Dim db As New BelsaVik.Database.DbExecute

            str = db.GetResult(strSQL, New BelsaVik.Database.SQLParam(":officerid", officerid, OracleDbType.Varchar2, 100))

        Catch ex As Exception
            Return str
        End Try


        Return str
    End Function

    ''' <summary>
    ''' Returns the officer's locationid straight from lib_ptuser. Unlike GetOfficerLocation, it
    ''' returns the id even when lib_location has no such row.
    ''' </summary>
    Public Function GetLocationUserID(ByVal officerid As String) As String
        Dim str As String = ""
        Try
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                strSQL = "select u.locationid"
                strSQL &= " from lib_ptuser u,lib_ptofficer o"
                strSQL &= " where u.memberid=o.memberid"
                strSQL &= " and o.officerid= :officerid"
            Else
                strSQL = "select u.locationid"
                strSQL &= " from lib_ptuser u,lib_ptofficer o"
                strSQL &= " where u.memberid=o.memberid"
                strSQL &= " and o.officerid= :officerid"
            End If

            Dim db As New BelsaVik.Database.DbExecute

            str = db.GetResult(strSQL, New BelsaVik.Database.SQLParam(":officerid", officerid, OracleDbType.Varchar2, 100))

        Catch ex As Exception
            Return str
        End Try


        Return str
    End Function

    ''' <summary>
    ''' Turns a comma-separated list into bind placeholders named ":" plus prefix plus index, and
    ''' appends one parameter per item to params. Items wrapped in single quotes are unwrapped and
    ''' their doubled quotes undone. For example, "'A1', 'B''2'" gives ":acqitemid0,:acqitemid1"
    ''' bound to A1 and B'2. A value that contains a comma is split into two items.
    ''' </summary>
    Private Function BuildInList(ByVal values As String, ByVal prefix As String, ByVal params As System.Collections.Generic.List(Of BelsaVik.Database.SQLParam)) As String
        Dim names As New System.Collections.Generic.List(Of String)
        For Each item As String In values.Split(","c)
            Dim v As String = item.Trim()
            If v.Length >= 2 AndAlso v.StartsWith("'") AndAlso v.EndsWith("'") Then
                v = v.Substring(1, v.Length - 2).Replace("''", "'")
            End If
            Dim name As String = ":" & prefix & names.Count.ToString()
            names.Add(name)
            params.Add(New BelsaVik.Database.SQLParam(name, v, OracleDbType.Varchar2, 100))
        Next
        Return String.Join(",", names.ToArray())
    End Function

    ''' <summary>
    ''' Returns the acqbibid rows for the listed items at the given processid. It returns Nothing
    ''' when GetRows gives Nothing or no rows, so callers test for Nothing and not for an empty
    ''' table.
    ''' </summary>
    Public Function getBib(ByVal acqitemid As String, ByVal status As String) As DataTable
        Dim params As New System.Collections.Generic.List(Of BelsaVik.Database.SQLParam)
        strSQL = "select acqbibid from lib_acqitem where acqitemid in (" & BuildInList(acqitemid, "acqitemid", params) & ") and processid= :status"
        params.Add(New BelsaVik.Database.SQLParam(":status", status, OracleDbType.Varchar2, 100))
        Dim dt As DataTable = New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        dt = db.GetRows(strSQL, params.ToArray())
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return Nothing
        Else
            Return dt
        End If
    End Function

    ''' <summary>
    ''' Decides whether the bib records behind the given items are locked by another officer. It
    ''' returns False when no items match, when no lock rows exist, or when the current user owns
    ''' the first lock row. It returns True when another officer owns that row or when reading the
    ''' lock table fails.
    ''' </summary>
    Public Function IsHandled(ByVal acqitemid As String, ByVal status As String) As Boolean
        Dim itemParams As New System.Collections.Generic.List(Of BelsaVik.Database.SQLParam)
        strSQL = "select distinct acqbibid from lib_acqitem where acqitemid in (" & BuildInList(acqitemid, "acqitemid", itemParams) & ") and processid= :status"
        itemParams.Add(New BelsaVik.Database.SQLParam(":status", status, OracleDbType.Varchar2, 100))
        Dim dt As DataTable = New DataTable
        Dim db As New BelsaVik.Database.DbExecute
        dt = db.GetRows(strSQL, itemParams.ToArray())

        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return False
        Else
            Dim arrDt As New ArrayList
            Dim str As String = ""
            For Each dr As DataRow In dt.Rows
                arrDt.Add(dr("acqbibid").ToString)
            Next
            Dim bibid As String = ""
            For Each str In arrDt
                bibid &= (str.ToString & ",")
            Next
            ' Mid drops the trailing comma left by the loop above. The resulting list has no
            ' quotes, so BuildInList passes the ids through unchanged.
            bibid = Mid(bibid, 1, Len(bibid) - 1)

            'Check bibid
            Dim bibParams As New System.Collections.Generic.List(Of BelsaVik.Database.SQLParam)
            strSQL = "select h.acqbibid,h.officerid, h.ipaddress, h.usebibdate, h.usebibtime, o.username "
            strSQL &= " from lib_acqhandle h, lib_ptofficer o "
            strSQL &= " where acqbibid in(" & BuildInList(bibid, "acqbibid", bibParams) & ") and h.officerid = o.officerid "
            Dim dtHandle As DataTable = New DataTable
            dtHandle = db.GetRows(strSQL, bibParams.ToArray())
            Dim err As String = db.GetError
            ' A failed lock read is reported and treated as locked, so the caller does not
            ' proceed.
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, "1", "1") + vbCrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return True
            Else
                If dtHandle IsNot Nothing AndAlso dtHandle.Rows.Count > 0 Then
                    ' Both branches inside the loop return, so only the first lock row is
                    ' examined. With several bib records, that row alone decides the result.
                    For i As Integer = 0 To dtHandle.Rows.Count - 1
                        If dtHandle.Rows(i)("officerid").ToString = BelsaVik.Member.Users.UserID Then
                            ' The server date-time string is split on the space into a date part
                            ' (index 0) and a time part (index 1).
                            Dim tDate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd HH24MISS", True).Split(" ")
                            ' The current user already holds this lock, so the machine address,
                            ' date and time are refreshed. A failure only shows code
                            ' 05.formId.1.1, and the method still returns False.
                            strSQL = "update lib_acqhandle set ipaddress= :ipaddress, usebibdate= :usebibdate, usebibtime= :usebibtime "
                            strSQL &= " where acqbibid = :acqbibid"
                            db.Execute(strSQL, New BelsaVik.Database.SQLParam(":ipaddress", BelsaVik.getIP.IP(), OracleDbType.Varchar2, 100), _
                                       New BelsaVik.Database.SQLParam(":usebibdate", tDate(0), OracleDbType.Varchar2, 100), _
                                       New BelsaVik.Database.SQLParam(":usebibtime", tDate(1), OracleDbType.Varchar2, 100), _
                                       New BelsaVik.Database.SQLParam(":acqbibid", dtHandle.Rows(i)("acqbibid").ToString, OracleDbType.Varchar2, 100))
                            err = db.GetError
                            If err <> "" Then
                                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formId, "1", "1") + vbCrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                            Return False
                        Else
                            With dtHandle.Rows(i)
                                ' Tells the user which acquisition record is in use, by which
                                ' officer, on which machine address and since when, using the
                                ' stored date and time.
                                MessageBox.Show("ระเบียน Acquisition หมายเลข " & .Item("acqbibid").ToString & vbCrLf & _
                                                "กำลังเปิดใช้โดย " & .Item("username").ToString & vbCrLf & _
                                                "บนเครื่อง " & .Item("ipaddress").ToString & vbCrLf & _
                                                "เมื่อ " & BelsaVik.Dates.DateTime.to_ShortDate(.Item("usebibdate").ToString) & " " & BelsaVik.Dates.DateTime.to_LongTime(.Item("usebibtime").ToString), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End With
                            Return True
                        End If
                    Next
                Else
                    Return False
                End If

            End If
        End If
    End Function

    ''' <summary>
    ''' Inserts one lock row per bib id for the current user, stamped with the machine address and
    ''' the server date and time read once before the loop. It returns False after a message when an
    ''' error is reported.
    ''' </summary>
    Public Function saveAcqHandle(ByVal acqbibid As ArrayList) As Boolean
        Dim tDate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd HH24MISS", True).Split(" ")
        Dim str As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        For Each id As String In acqbibid
            strSQL = "insert into lib_acqhandle(acqbibid, officerid, ipaddress, usebibdate, usebibtime) "
            strSQL &= "values(:acqbibid, :officerid, :ipaddress, :usebibdate, :usebibtime)"
            db.Execute(strSQL, New BelsaVik.Database.SQLParam(":acqbibid", id.ToString, OracleDbType.Varchar2, 100), _
                       New BelsaVik.Database.SQLParam(":officerid", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100), _
                       New BelsaVik.Database.SQLParam(":ipaddress", BelsaVik.getIP.IP(), OracleDbType.Varchar2, 100), _
                       New BelsaVik.Database.SQLParam(":usebibdate", tDate(0), OracleDbType.Varchar2, 100), _
                       New BelsaVik.Database.SQLParam(":usebibtime", tDate(1), OracleDbType.Varchar2, 100))
            ' str is reassigned on every pass, so the check after the loop sees the error text of
            ' the last insert.
            str = db.GetError
        Next
        If str <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, "1", "1") & vbCrLf & str, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Deletes the current user's lock rows for each bib id. The officerid condition leaves locks
    ''' held by other officers untouched.
    ''' </summary>
    Public Function deleteAcqHandle(ByVal acqbibid As ArrayList) As Boolean
        Dim str As String = ""
        Dim db As New BelsaVik.Database.DbExecute
        For Each id As String In acqbibid
            strSQL = "delete from lib_acqhandle where acqbibid= :acqbibid and officerid= :officerid "
            db.Execute(strSQL, New BelsaVik.Database.SQLParam(":acqbibid", id.ToString, OracleDbType.Varchar2, 100), _
                       New BelsaVik.Database.SQLParam(":officerid", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100))
        Next
        If str <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, "1", "1") & vbCrLf & str, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

End Class
