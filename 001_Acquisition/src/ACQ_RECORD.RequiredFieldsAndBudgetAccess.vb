' Reads and writes acquisition budget, unit and officer-access data in Oracle, and converts date
' and time strings between stored digit forms and display text. Each query method creates its own
' DbExecute and builds SQL. Values are bound as named OracleParameters through GetRowsWithParams,
' or the method calls db.GetRows when nothing is bound. Exceptions are swallowed and db.GetError
' is copied into _GETError in Finally, so callers get an empty or partial DataTable and must check
' _GETError to detect failure. NecessaryField checks form values against a slash-delimited list of
' required fields. ConDate/ReDate and ConTime/ReTime are paired conversions, and
' BudgetUnitRolePremiss replaces an officer's unit assignments inside one transaction.
Imports BelsaVik.Database
Imports OfficeOpenXml
Imports Oracle.ManagedDataAccess.Client

Partial Public Class ACQ_RECORD

    ''' <summary>
    ''' Runs one parameterised SELECT on the given DbExecute, opening the connection and always
    ''' closing it afterwards. If OpenConn fails, the empty DataTable created here is returned with
    ''' no columns. Exceptions from Fill are not caught here, so they reach the caller's Try.
    ''' </summary>
    Private Function GetRowsWithParams(ByVal db As DbExecute, ByVal SQL As String, ByVal ParamArray params As OracleParameter()) As DataTable
        Dim dt As New DataTable
        If db.OpenConn Then
            Try
                Using cmd As OracleCommand = db.Conn.CreateCommand
                    ' ODP.NET binds parameters by position by default. Binding by name lets
                    ' callers list parameters in any order and reuse a placeholder name.
                    cmd.BindByName = True
                    cmd.CommandText = SQL
                    ' An empty ParamArray adds nothing, so the SQL passed in must then contain no
                    ' placeholders.
                    cmd.Parameters.AddRange(params)
                    Using da As New OracleDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                End Using
            Finally
                ' Closing in Finally releases the connection even when Fill throws, before the
                ' exception leaves this method.
                db.CloseConn()
            End Try
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Returns the names of required fields that were left empty, each prefixed with "Col" (for
    ''' example "ColTitle"). A field counts as required when its name appears between slashes in
    ''' NeccessaryField, such as "/Title/Quantity/". Names are added in the fixed order of the
    ''' checks below, not in the order of the requirement string.
    ''' </summary>
    Function NecessaryField(ByVal Author As String, ByVal Budget As String, ByVal Copy As String, ByVal CoverPrice As String, ByVal Edition As String,
                            ByVal Expiredate As String, ByVal IEvi As String, ByVal INum As String, ByVal ISN As String, ByVal Langcode As String,
                            ByVal Location As String, ByVal NetPrice As String, ByVal Note As String, ByVal OEvi As String, ByVal ONum As String,
                            ByVal Prio As String, ByVal Publisher As String, ByVal Quantity As String, ByVal Reason As String, ByVal Title As String,
                            ByVal Unit As String, ByVal UnitID As String, ByVal Vendor As String, ByVal Year As String, ByVal NeccessaryField As String) _
                            As ArrayList


        ' Prefix joined to every returned field name.
        Dim data As String = "Col"
        Dim List As New ArrayList
        Try

            ' The surrounding slashes stop partial matches. "/Unit/" does not match a requirement
            ' string holding only "/UnitID/", because "I" follows "Unit" there, not "/".
            If InStr(NeccessaryField, "/Title/") > 0 Then
                If Title.Length = 0 Then
                    List.Add(String.Format("{0}Title", data))
                End If
            End If

            If InStr(NeccessaryField, "/Author/") > 0 Then
                If Author.Length = 0 Then
                    List.Add(String.Format("{0}Author", data))
                End If
            End If

            If InStr(NeccessaryField, "/ISN/") > 0 Then
                If ISN.Length = 0 Then
                    List.Add(String.Format("{0}ISN", data))
                End If
            End If

            ' Quantity is also reported when it is exactly "0". Values such as "00" or " 0" pass
            ' this check.
            If InStr(NeccessaryField, "/Quantity/") > 0 Then
                If Quantity.Length = 0 Then
                    List.Add(String.Format("{0}Quantity", data))
                Else
                    ' Plain string comparison, not a numeric test.
                    If Quantity = "0" Then
                        List.Add(String.Format("{0}Quantity", data))
                    End If
                End If
            End If

            If InStr(NeccessaryField, "/CoverPrice/") > 0 Then
                If CoverPrice.Length = 0 Then
                    List.Add(String.Format("{0}CoverPrice", data))

                End If
            End If

            If InStr(NeccessaryField, "/NetPrice/") > 0 Then
                If NetPrice.Length = 0 Then
                    List.Add(String.Format("{0}NetPrice", data))
                End If
            End If

            If InStr(NeccessaryField, "/Unit/") > 0 Then
                If Unit.Length = 0 Then
                    List.Add(String.Format("{0}Unit", data))
                End If
            End If

            If InStr(NeccessaryField, "/Copy/") > 0 Then
                If Copy.Length = 0 Then
                    List.Add(String.Format("{0}Copy", data))
                End If
            End If

            ' The returned name differs from the parameter name: a missing Langcode is reported as
            ' "ColLanguage".
            If InStr(NeccessaryField, "/Langcode/") > 0 Then
                If Langcode.Length = 0 Then
                    List.Add(String.Format("{0}Language", data))
                End If
            End If


            ' A missing Expiredate is reported as "ColExpireDate", with a capital D.
            If InStr(NeccessaryField, "/Expiredate/") > 0 Then
                If Expiredate.Length = 0 Then
                    List.Add(String.Format("{0}ExpireDate", data))
                End If
            End If

            ' A missing UnitID is reported as "ColUnitNAME", not "ColUnitID".
            If InStr(NeccessaryField, "/UnitID/") > 0 Then
                If UnitID.Length = 0 Then
                    List.Add(String.Format("{0}UnitNAME", data))
                End If
            End If

            If InStr(NeccessaryField, "/Budget/") > 0 Then
                If Budget.Length = 0 Then
                    List.Add(String.Format("{0}Budget", data))
                End If
            End If

            If InStr(NeccessaryField, "/Vendor/") > 0 Then
                If Vendor.Length = 0 Then
                    List.Add(String.Format("{0}Vendor", data))
                End If
            End If

            If InStr(NeccessaryField, "/Reason/") > 0 Then
                If Reason.Length = 0 Then
                    List.Add(String.Format("{0}Reason", data))
                End If
            End If

            If InStr(NeccessaryField, "/Note/") > 0 Then
                If Note.Length = 0 Then
                    List.Add(String.Format("{0}Note", data))
                End If
            End If

            If InStr(NeccessaryField, "/Location/") > 0 Then
                If Location.Length = 0 Then
                    List.Add(String.Format("{0}Location", data))
                End If
            End If

            If InStr(NeccessaryField, "/Prio/") > 0 Then
                If Prio.Length = 0 Then
                    List.Add(String.Format("{0}Prio", data))
                End If
            End If

            If InStr(NeccessaryField, "/Publisher/") > 0 Then
                If Publisher.Length = 0 Then
                    List.Add(String.Format("{0}Publisher", data))
                End If
            End If

            If InStr(NeccessaryField, "/Year/") > 0 Then
                If Year.Length = 0 Then
                    List.Add(String.Format("{0}Year", data))
                End If
            End If

            If InStr(NeccessaryField, "/Edition/") > 0 Then
                If Edition.Length = 0 Then
                    List.Add(String.Format("{0}Edition", data))
                End If
            End If

            If InStr(NeccessaryField, "/ONum/") > 0 Then
                If ONum.Length = 0 Then
                    List.Add(String.Format("{0}ONum", data))
                End If
            End If

            If InStr(NeccessaryField, "/OEvi/") > 0 Then
                If OEvi.Length = 0 Then
                    List.Add(String.Format("{0}OEvi", data))
                End If
            End If

            If InStr(NeccessaryField, "/INum/") > 0 Then
                If INum.Length = 0 Then
                    List.Add(String.Format("{0}INum", data))
                End If
            End If

            If InStr(NeccessaryField, "/IEvi/") > 0 Then
                If IEvi.Length = 0 Then
                    List.Add(String.Format("{0}IEvi", data))
                End If
            End If

        Catch ex As Exception

        End Try
        ' If a checked field argument is Nothing, its .Length throws and the empty Catch ends the
        ' checks there, so only the names found up to that point are returned. If NeccessaryField
        ' is Nothing, InStr returns 0 and the list is empty.
        Return List
    End Function

    ''' <summary>
    ''' Returns acquisition transactions joined with their action, record title, unit, referenced
    ''' unit and budget, newest transaction id first. The filter is by unit, or by the budget of the
    ''' transaction's unit, within a date range.
    ''' </summary>
    Function GetTransaction(ByVal unitid As String, ByVal budgetid As String, ByVal DateStart As String, ByVal DateEnd As String) As DataTable
        Dim SQL As String = ""
        Dim SQLParam As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            'query data
            SQL = "SELECT
                                *
                            FROM
                                (
                                    SELECT
                                        ROWNUM,
                                        rc.acqtransacid      acqtransacid,
                                        rc.transacdate       transacdate,
                                        rc.transactime       transactime,
                                        rc.unitid            unitid,
                                        rc.actid             actid,
                                        rc.refunit           refunit,
                                        ruf.unitname         refunitname,
                                        rc.forecastcost      forecastcost,
                                        rc.availableamount   availableamount,
                                        rc.actualcost        actualcost,
                                        rc.actualbalance     actualbalance,
                                        rc.reftransacid      reftransacid,
                                        rac.action           action,
                                        rd.acqrecid          acqrecid,
                                        rd.title             title,
                                        ru.unitcode          unitcode,
                                        ru.unitname          unitname,
                                        rb.budgetid          budgetid,
                                        rb.budgetcode        budgetcode,
                                        rb.budgetname        budgetname
                                    FROM
                                        lib_acqrectransac   rc
                                        INNER JOIN lib_acqrecaction    rac ON rc.actid = rac.actid
                                        LEFT JOIN lib_acqrecord       rd ON rc.acqitemid = rd.acqrecid
                                        LEFT JOIN lib_acqrecunit      ru ON rc.unitid = ru.unitid
                                        LEFT JOIN lib_acqrecunit      ruf ON rc.refunit = ruf.unitid
                                        LEFT JOIN lib_acqrecbudget    rb ON ru.budgetid = rb.budgetid
                                    ORDER BY
                                        acqtransacid DESC
                                )
                            WHERE "
            ' This starts empty so that the unfiltered branch binds nothing, matching its SQL,
            ' which has no placeholders.
            Dim params() As OracleParameter = New OracleParameter() {}
            ' unitid takes precedence. When both unitid and budgetid are given, budgetid and its
            ' filter are ignored.
            If unitid IsNot Nothing Then
                ' The filter sits outside the subquery so it can use the subquery's column
                ' aliases, such as unitid and budgetid. BETWEEN includes both DateStart and
                ' DateEnd.
                SQL &= "unitid = :unitid
                            AND transacdate BETWEEN :datestart AND :dateend"
                params = New OracleParameter() {New OracleParameter("unitid", unitid), New OracleParameter("datestart", DateStart), New OracleParameter("dateend", DateEnd)}

            ElseIf budgetid IsNot Nothing Then
                SQL &= "budgetid = :budgetid
                            AND transacdate BETWEEN :datestart AND :dateend"
                ' budgetid is compared with rb.budgetid, which is reached through the
                ' transaction's unit (ru.budgetid), not stored on the transaction itself.
                params = New OracleParameter() {New OracleParameter("budgetid", budgetid), New OracleParameter("datestart", DateStart), New OracleParameter("dateend", DateEnd)}
            Else
                ' With neither id given, no date range applies and the result is limited by ROWNUM
                ' <= 100 instead.
                SQL &= "ROWNUM <= 100"
            End If


            ' Any exception from the query lands in the empty Catch, so dt stays an empty table.
            dt = GetRowsWithParams(db, SQL, params)
        Catch ex As Exception

        Finally
            ' Runs on both success and failure, so _GETError always reflects this call's
            ' DbExecute.
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Turns a digit date into "day month year" text. By default the input is yyyymmdd; with
    ''' FormatIN "ddmmyyyy" it is ddmmyyyy. For example, "20240315" with Label "month" and Lang
    ''' "eng" gives "15 Mar. 2024", and with Lang "tha" the month becomes "มี.ค.".
    ''' </summary>
    Public Function ConDate(ByVal Input As String, ByVal Label As String, ByVal Lang As String, Optional FormatIN As String = "") As String 'DDMMYYYY --> Condate
        If Input = "" Then
            ConDate = ""
            Exit Function
        End If
        ' Short input is padded to 8 characters. In ddmmyyyy mode zeros go on the left ("1012024"
        ' becomes "01012024"). Otherwise they go on the right ("2024" becomes "20240000", so the
        ' month and day read as "00").
        If FormatIN = "ddmmyyyy" Then
            While Input.Length < 8
                Input = "0" & Input
            End While
        Else
            While Input.Length < 8
                Input = Input & "0"
            End While
        End If

        Dim month1() As String = New String() {"Jan.", "Feb.", "Mar.", "Apr.", "May", "Jun.", "Jul.", "Aug.", "Sep.", "Oct.", "Nov.", "Dec."}
        Dim month2() As String = New String() {"ม.ค.", "ก.พ.", "มี.ค.", "เม.ย.", "พ.ค.", "มิ.ย.", "ก.ค.", "ส.ค.", "ก.ย.", "ต.ค.", "พ.ย.", "ธ.ค."}
        Dim season() As String = New String() {"Spring", "Summer", "Autumn", "Winter"}
        Dim result As String = ""
        ' Removes ChrW(30), ChrW(31) and spaces, and surrounds "/", "-" and "," with spaces. The
        ' fixed positions used below assume the result still holds only the 8 digits.
        Dim date1 As String = Input.Replace(ChrW(30), "").Replace(ChrW(31), "").Replace(" ", "").Replace("/", " / ").Replace("-", " - ").Replace(",", " , ")
        Dim month As String = ""
        ' The month is characters 3–4 in ddmmyyyy and characters 5–6 in yyyymmdd. CInt below
        ' throws if these are not numeric.
        If FormatIN = "ddmmyyyy" Then
            month = Mid(date1, 3, 2)
        Else
            month = Mid(date1, 5, 2)
        End If

        ' A zero month prints "-". For example, "2024" padded to "20240000" comes out as "00 -
        ' 2024".
        If CInt(month) <> 0 Then
            Select Case Label
                Case "month", "Month"
                    Select Case Lang
                        Case "tha"
                            ' CInt(month) - 1 turns month 1–12 into the 0-based index into the 12
                            ' names.
                            result &= month2(CInt(month) - 1)
                        Case Else
                            result &= month1(CInt(month) - 1)
                    End Select
                Case "season", "Season"
                    ' Season labels subtract 21 from the month value. For example, a month value
                    ' of 22 gives index 1, "Summer".
                    result &= season(CInt(month) - 21)
                Case Else
                    ' Any other label keeps the two month digits, so "20240315" becomes "15 03
                    ' 2024".
                    result &= month
            End Select
        Else
            result &= "-"
        End If
        ' The day and year are cut from the cleaned string at the fixed positions of the chosen
        ' format and placed around the month text.
        If FormatIN = "ddmmyyyy" Then
            result = String.Format("{0} {1} {2}", Mid(date1, 1, 2), result, Mid(date1, 5, 4))
        Else
            result = String.Format("{0} {1} {2}", Mid(date1, 7, 2), result, Mid(date1, 1, 4))
        End If

        Return result
    End Function

    ''' <summary>
    ''' Reverses ConDate for month-name output. It expects "day monthname year" separated by single
    ''' spaces and returns yyyymmdd by default, or ddmmyyyy when FormatOUT is "ddmmyyyy". For
    ''' example, "15 Mar. 2024" gives "20240315", or "15032024".
    ''' </summary>
    Public Function ReDate(ByVal Input As String, ByVal Label As String, ByVal Lang As String, Optional FormatOUT As String = "") As String
        Dim Dateint As Integer
        If Input = "" Then
            ReDate = ""
            Exit Function
        End If
        Dim month1() As String = New String() {"Jan.", "Feb.", "Mar.", "Apr.", "May", "Jun.", "Jul.", "Aug.", "Sep.", "Oct.", "Nov.", "Dec."}
        Dim month2() As String = New String() {"ม.ค.", "ก.พ.", "มี.ค.", "เม.ย.", "พ.ค.", "มิ.ย.", "ก.ค.", "ส.ค.", "ก.ย.", "ต.ค.", "พ.ย.", "ธ.ค."}
        Dim season() As String = New String() {"Spring", "Summer", "Autumn", "Winter"}

        Dim result As String = ""

        Dim date1 As String = Input.Replace(ChrW(30), "").Replace(ChrW(31), "").Replace(" ", "").Replace("/", " / ").Replace("-", " - ").Replace(",", " , ")
        ' Splits the raw Input, not date1. The input needs at least three space-separated parts,
        ' or indexing Check(2) throws.
        Dim Check() As String = Input.Split(" "c)
        Select Case Lang
            Case "tha"
                ' LastIndexOf returns -1 when the name is not found, so Dateint is 1–12 for a
                ' known month and 0 otherwise. The name must match exactly, including its trailing
                ' dot.
                Dateint = Array.LastIndexOf(month2, Check(1)) + 1
            Case Else
                Dateint = Array.LastIndexOf(month1, Check(1)) + 1
        End Select

        If Dateint <> 0 Then
            Select Case Label
                Case "month"
                    ' Both label branches append the month number.
                    result &= Dateint
                Case Else
                    result &= Dateint
            End Select
        Else
            ' An unknown month name becomes "-". It is then padded to "0-" below.
            result &= "-"
        End If
        ' Single-character results get a leading zero, so month 3 becomes "03", keeping the output
        ' 8 characters for a two-digit day.
        If result.Length = 1 Then
            result = String.Format("0" & "{0}", result)
        End If
        ' Check(0) is the day and Check(2) is the year. They are reordered around the month for
        ' the requested layout.
        If FormatOUT = "ddmmyyyy" Then
            result = String.Format("{0}{1}{2}", Check(0), result, Check(2))
        Else
            result = String.Format("{0}{1}{2}", Check(2), result, Check(0))
        End If

        Return result
    End Function

    ''' <summary>
    ''' Formats a digit time as "hh:mm" or "hh:mm:ss". Short input is zero-padded on the right to 8
    ''' characters first, so "0930" gives "09:30" or "09:30:00". A format other than the four listed
    ''' returns "".
    ''' </summary>
    Public Function ConTime(ByVal times As String, ByVal Formate As String) As String
        If times = "" Then
            ConTime = ""
            Exit Function
        End If
        ' Right padding treats missing digits as trailing minutes or seconds. For example, "930"
        ' becomes "93000000" and formats as "93:00".
        While times.Length < 8
            times &= "0"
        End While
        Dim str As String = ""

        Select Case Formate
            Case "hhmm", "HHMM"
                If times = "" Then
                    str = "00:00"
                Else
                    ' Takes the first four digits as hours and minutes, and ignores anything after
                    ' them.
                    str = times.Substring(0, 2) & ":" & times.Substring(2, 2)
                End If
            Case "hhmmss", "HHMMSS"
                If times = "" Then
                    str = "00:00:00"
                Else
                    str = times.Substring(0, 2) & ":" & times.Substring(2, 2) & ":" & times.Substring(4, 2)
                End If
            Case Else

        End Select
        Return str
    End Function

    ''' <summary>
    ''' Reverses ConTime by removing ":", spaces, "/" and "-". For example, "09:30" gives "0930" for
    ''' hhmm and "093000" for hhmmss. An unlisted format returns "".
    ''' </summary>
    Public Function ReTime(ByVal times As String, ByVal Formate As String) As String
        If times = "" Then
            ReTime = ""
            Exit Function
        End If
        Dim str As String = ""
        Select Case Formate
            Case "hhmm", "HHMM"
                ' The hhmm branch does not shorten its result, so "09:30:15" gives "093015".
                Dim reformate As String = times.Replace(":", "").Replace(" ", "").Replace("/", "").Replace("-", "")
                str = reformate
            Case "hhmmss", "HHMMSS"
                Dim reformate As String = times.Replace(":", "").Replace(" ", "").Replace("/", "").Replace("-", "")
                ' Only a 4-digit result gets "00" seconds appended. Other lengths are returned as
                ' they are.
                If reformate.Length = 4 Then
                    reformate = String.Format("{0}00", reformate)
                End If
                str = reformate
            Case Else

        End Select
        Return str
    End Function

    ''' <summary>
    ''' Lists the active budgets (status 1) that own at least one active unit (unitstatus 1)
    ''' assigned to the officer in lib_acqrecunitrole.
    ''' </summary>
    Public Function GetBudgetGroupByOfficerAccess(ByVal officerid As String) As DataTable
        Dim SQL As String = ""
        Dim SQLParam As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            ' The joins to lib_acqrectransac add no selected columns. The GROUP BY collapses the
            ' rows so each budget appears once, even when several of the officer's units share it.
            SQL = "SELECT
                            ru.budgetid,
                            rb.budgetname,
                            rb.budgetcode
                        FROM
                            lib_acqrecunit      ru
                            INNER JOIN lib_acqrecbudget    rb ON ru.budgetid = rb.budgetid
                            LEFT JOIN  (select UNITID,max(ACQTRANSACID) ACQTRANSACID from lib_acqrectransac group by UNITID) rtm ON rtm.unitid = ru.unitid
                            LEFT JOIN lib_acqrectransac   rt ON (rtm.ACQTRANSACID) = rt.ACQTRANSACID
                        where 
                            ru.unitid in (select UNITID from lib_acqrecunitrole where officerid = :officerid)
                            and rb.status = 1 and ru.unitstatus = 1
                            GROUP BY ru.budgetid ,rb.budgetname,rb.budgetcode"

            ' Only the officer id is bound. All other conditions are fixed in the SQL.
            dt = GetRowsWithParams(db, SQL, New OracleParameter("officerid", officerid))

        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists the officer's active units within one active budget, headed by an extra row for
    ''' choosing all units.
    ''' </summary>
    Public Function GetBudgetUnitByOfficerAccess(ByVal officerid As String, ByVal budgetid As String) As DataTable
        Dim SQL As String = ""
        Dim SQLParam As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            ' DISTINCT keeps one row per unit, since the transaction join can repeat a unit once
            ' per transaction.
            SQL = "SELECT DISTINCT
                            ru.unitid,
                            ru.unitcode,
                            ru.unitname
                        FROM
                            lib_acqrecunit      ru
                            INNER JOIN lib_acqrecbudget    rb ON ru.budgetid = rb.budgetid
                            LEFT JOIN lib_acqrectransac   rt ON ru.unitid = rt.unitid
                            LEFT JOIN ( select max(ACQTRANSACID) as ACQTRANSACID from lib_acqrectransac where unitid = unitid)ts ON  ts.ACQTRANSACID = ts.ACQTRANSACID
                        where 
                            ru.unitid in (select UNITID from lib_acqrecunitrole where officerid = :officerid)
                            and rb.status = 1 and ru.unitstatus = 1
                            and ru.budgetid = :budgetid"

            dt = GetRowsWithParams(db, SQL, New OracleParameter("officerid", officerid), New OracleParameter("budgetid", budgetid))
            ' The extra row's unitid is "-1" and its unitname is "<-All->". InsertAt(…, 0) puts it
            ' first, ahead of the real units. It relies on the columns created by the fill. If the
            ' query produced none, the column lookup throws and the empty Catch returns the table
            ' without this row.
            Dim row As DataRow = dt.NewRow
            row("unitid") = "-1"
            row("unitcode") = DBNull.Value
            row("unitname") = "<-All->"
            dt.Rows.InsertAt(row, 0)
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists every officer who has at least one unit role, with a display name, one row per officer
    ''' and name.
    ''' </summary>
    Public Function GetUnitRole() As DataTable
        Dim SQL As String = ""
        Dim SQLParam As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            ' The name is the prefix abbreviation, the first name, a space and the last name. NVL
            ' prefers each Thai value and falls back to the English one when the Thai value is
            ' null.
            SQL = "SELECT
                             rul.OFFICERID,
                            ( nvl(prefixabbnamethai, prefixabbnameeng)
                              || nvl(pm.fnamethai, pm.fnameeng)
                              || ' '
                              || nvl(pm.lnamethai, pm.lnameeng) ) AS username
                        FROM
                            lib_acqrecunitrole   rul
                            INNER JOIN lib_ptofficer   ofc ON rul.OFFICERID = ofc.officerid
                            LEFT JOIN lib_ptmember    pm ON ofc.memberid = pm.memberid
                            LEFT JOIN lib_prefix      pf ON pm.prefixid = pf.prefixid
                        GROUP BY
                             rul.OFFICERID,
                            ( nvl(prefixabbnamethai, prefixabbnameeng)
                              || nvl(pm.fnamethai, pm.fnameeng)
                              || ' '
                              || nvl(pm.lnamethai, pm.lnameeng) )"

            ' No parameters are bound, so the plain GetRows path is used.
            dt = db.GetRows(SQL)

        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns only the UNITID column of the officer's unit assignments, one row per assignment.
    ''' </summary>
    Public Function GetUnitBudgetByOfficer(ByVal officerid As String) As DataTable
        Dim SQL As String = ""
        Dim SQLParam As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            SQL = "select UNITID from lib_acqrecunitrole where officerid = :officerid"
            dt = GetRowsWithParams(db, SQL, New OracleParameter("officerid", officerid))
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists all units with their budget names, including inactive ones, whose unitstatus is
    ''' returned for the caller. Rows are ordered by budget name, then unit name.
    ''' </summary>
    Public Function GetUnitBudgetAll() As DataTable
        Dim SQL As String = ""
        Dim SQLParam As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Try
            SQL = "SELECT
                            ru.unitid,
                            rb.budgetname,
                            ru.unitname,
                            ru.unitstatus
                        FROM
                            lib_acqrecunit      ru
                            INNER JOIN lib_acqrecbudget    rb ON ru.budgetid = rb.budgetid
                        ORDER BY rb.budgetname ,ru.unitname ASC"
            dt = db.GetRows(SQL)

        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns the display name of a member found by officer id (TypeFlag 1) or user id (TypeFlag
    ''' 2). It returns "" when nothing is found, because reading Rows(0) of an empty table throws
    ''' into the empty Catch.
    ''' </summary>
    Public Function FindmeberByOfficerOrUser(ByVal TypeFlag As Integer, ByVal id As String) As String
        Dim SQL As String = ""
        Dim SQLParam As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        Dim username As String = ""
        Try
            SQL = "SELECT
                             ofc.OFFICERID,
                             pu.userid,
                            ( nvl(prefixabbnamethai, prefixabbnameeng)
                              || nvl(pm.fnamethai, pm.fnameeng)
                              || ' '
                              || nvl(pm.lnamethai, pm.lnameeng) ) AS username
                        FROM
                            lib_ptmember    pm 
                            LEFT JOIN lib_ptofficer   ofc  ON  pm.memberid = ofc.memberid
                            LEFT JOIN lib_ptuser   pu  ON  pm.memberid = pu.memberid
                            LEFT JOIN lib_prefix      pf ON pm.prefixid = pf.prefixid "
            Dim params() As OracleParameter = New OracleParameter() {}
            ' Any other TypeFlag adds no WHERE clause and binds nothing. The name then comes from
            ' whichever grouped row happens to be first.
            Select Case TypeFlag
                Case 1
                    SQL &= " WHERE 
                            ofc.OFFICERID = :id"
                    params = New OracleParameter() {New OracleParameter("id", id)}
                Case 2
                    SQL &= " WHERE 
                            pu.userid = :id"
                    params = New OracleParameter() {New OracleParameter("id", id)}
            End Select

            ' Grouping removes duplicates produced by the officer and user joins, so one member
            ' matched by id yields one row.
            SQL &= " GROUP BY
                             ofc.OFFICERID,
                             pu.userid,
                            ( nvl(prefixabbnamethai, prefixabbnameeng)
                              || nvl(pm.fnamethai, pm.fnameeng)
                              || ' '
                              || nvl(pm.lnamethai, pm.lnameeng) )"
            dt = GetRowsWithParams(db, SQL, params)
            ' Only the first row is read, even if the id matches several grouped rows.
            username = dt.Rows(0)("username").ToString
        Catch ex As Exception

        Finally
            _GETError = db.GetError
        End Try
        Return username
    End Function

    ''' <summary>
    ''' Replaces the officer's unit assignments with exactly the unit ids in list, as one
    ''' transaction. It returns Nothing on both success and failure, and reports errors only through
    ''' a MessageBox.
    ''' </summary>
    Public Function BudgetUnitRolePremiss(ByVal officerid As String, ByVal list As ArrayList) As String
        Dim SQL As String = ""
        Dim SQLParam As String = ""
        Dim db As New DbExecute
        Dim dt As New DataTable
        With db
            If .OpenConn Then
                Dim cmdo As OracleCommand = db.Conn.CreateCommand
                ' The delete and all inserts share this transaction, so the officer never keeps a
                ' partial set of assignments after a failure.
                Dim transac As OracleTransaction = db.Conn.BeginTransaction
                cmdo.Transaction = transac
                Try
                    ' Every existing assignment is removed first. An empty list therefore commits
                    ' an officer with no units.
                    SQL = "delete from lib_acqrecunitrole where officerid = :officerid"
                    cmdo.CommandText = SQL
                    cmdo.Parameters.Clear()
                    cmdo.Parameters.Add(New OracleParameter("officerid", officerid))
                    cmdo.ExecuteNonQuery()
                    Dim count As Integer
                    ' Each element of list is read as a String unit id.
                    For Each unitid As String In list
                        Try
                            SQL = "INSERT INTO lib_acqrecunitrole (OFFICERID, UNITID) VALUES (:officerid, :unitid)"
                            cmdo.CommandText = SQL
                            cmdo.Parameters.Clear()
                            cmdo.Parameters.Add(New OracleParameter("officerid", officerid))
                            cmdo.Parameters.Add(New OracleParameter("unitid", unitid))

                            cmdo.ExecuteNonQuery()
                        Catch exin As Exception
                            ' A failed insert rolls back the delete as well, shows the message and
                            ' returns. Returning from inside the outer Try still runs its Finally,
                            ' which closes the connection.
                            transac.Rollback()
                            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 102, 1) & vbNewLine & exin.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return Nothing
                        End Try
                        count += 1
                    Next
                    ' Commits only after every insert has succeeded.
                    transac.Commit()
                Catch ex As Exception
                    ' This catches failures of the delete, or errors outside the per-insert
                    ' handler, undoing everything done so far in the transaction.
                    transac.Rollback()
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "06", formId, 102, 1) & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    ' The connection is closed on every path out of the Try, including the early
                    ' Return.
                    db.CloseConn()
                End Try

            End If
        End With

        ' Callers get Nothing whatever the outcome, so the return value cannot signal success.
        Return Nothing
    End Function
End Class
