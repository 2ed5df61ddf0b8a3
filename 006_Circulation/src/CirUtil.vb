' Shared helpers for the circulation screens. They check whether the current server time falls
' inside the branch's opening hours, record the last circulation action per user, look up location
' and officer names, filter key codes, spell baht amounts in Thai words, reshape a string between
' a stored form and a slash display form, and print a receipt. TimeServer and InTimeBorrow write
' their results into shared CirMod fields: server date, weekday, raw date and time strings, and
' opening times. TimeServer must therefore run before any code that reads those fields, and
' InTimeBorrow calls it itself. Each database call uses a new DbExecute, and failures are shown in
' message boxes rather than thrown.
Imports BelsaVik.Database
Imports BelsaVik.Library
Public Class CirUtil
    Private Const FormID As Integer = 28
    ''' <summary>
    ''' The numeric values are stored as ciractid by Lastaction, so they must not be renumbered;
    ''' note Lost is 4 and PayRFine is 5 despite the listing order.
    ''' </summary>
    Enum Ciraction
        NoData = 0
        CheckOut = 1
        CheckIn = 2
        Hold = 3
        PayRFine = 5
        Lost = 4
        BookDrop = 6
        InHouse = 7
        Request = 8
        DocumentDelivery = 9
    End Enum
    ''' <summary>
    ''' ตรวจสอบเวลาให้บริการยืม
    ''' </summary>
    ''' <returns>TRUE คือ อยู่ในช่วงเวลาให้บริการ FALSE คือ อยู่นอกช่วงเวลาให้บริการหรือเป็นวันหยุด</returns>
    Public Shared Function InTimeBorrow() As Boolean
        ' Every shared CirMod time field is reset first, so a failed lookup leaves zeros rather
        ' than values from an earlier call.
        InTimeBorrow = False
        CirMod.LockDay = "0"
        CirMod.TIMEOPEN = "00:00"
        CirMod.TIMECLOSE = "00:00"
        CirMod.ShowTIMEOPEN = "00:00"
        CirMod.ShowTIMECLOSE = "00:00"

        ' Fills CirMod.dayofweek and CirMod.Totime, which the query and the hour check below
        ' depend on.
        TimeServer()

        Dim sql As String = "select * from lib_locationpolicy"
        sql = sql & " where(locationid= :locationid )"
        sql = sql & " and(dayofweek= :dayofweek )"

        Dim paramlist As SQLParam() = { _
             New SQLParam(":locationid", LibConfig.LocationID, , 100), _
             New SQLParam(":dayofweek", CirMod.dayofweek.ToString(), , 100) _
       }

        Dim db As New DbExecute()
        ' Only the first returned row is used; the policy is looked up per location and weekday.
        Dim dt As DataTable = db.GetRows(sql, paramlist)
        If db.GetError <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "03", FormID, "1", "1") + vbNewLine + db.GetError)
            InTimeBorrow = False
        ElseIf dt.Rows.Count = 0 Then
            If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                MessageBox.Show("Please check Location policy")
            Else
                MessageBox.Show("โปรดตรวจสอบนโยบายวันเวลาเปิดทำการ")
            End If
            InTimeBorrow = False
        Else
            With dt.Rows(0)
                CirMod.LockDay = .Item("HOLFLAG").ToString()
                CirMod.TIMEOPEN = .Item("TimeOpen").ToString()
                CirMod.TIMECLOSE = .Item("TimeClose").ToString()

                CirMod.ShowTIMEOPEN = BelsaVik.Dates.DateTime.to_LongTime(CirMod.TIMEOPEN)
                CirMod.ShowTIMECLOSE = BelsaVik.Dates.DateTime.to_LongTime(CirMod.TIMECLOSE)

                ' The holiday flag is checked before the hours, so a holiday blocks circulation
                ' even inside opening time.
                If CirMod.LockDay = "1" Then
                    If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                        MessageBox.Show("Holiday", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("เป็นวันหยุด", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    InTimeBorrow = False
                ElseIf CirMod.TIMEOPEN > CirMod.Totime Or CirMod.Totime > CirMod.TIMECLOSE Then
                    If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
                        MessageBox.Show("Not in Circulation time" & vbNewLine & "Open: " & CirMod.ShowTIMEOPEN & " Close: " & CirMod.ShowTIMECLOSE, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Else
                        MessageBox.Show("ไม่ได้อยู่ในช่วงเวลาที่ให้บริการยืมคืน" & vbNewLine & "เวลาให้บริการยืมคืนช่วง " & CirMod.ShowTIMEOPEN & " ถึง " & CirMod.ShowTIMECLOSE, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    InTimeBorrow = False
                Else
                    InTimeBorrow = True
                End If
            End With
        End If
    End Function
    ''' <summary>
    ''' Reads the server time once and splits it at the space into a yyyyMMdd part and an HHmmss
    ''' part. Todate and Totime keep those raw strings; dateserver is returned.
    ''' </summary>
    Public Shared Function TimeServer() As Date
        ' The Oracle-style hh24miss pattern gives 24-hour time, so the second part parses with
        ' HHmmss below. If the returned text has no space, reading timestr(1) raises an exception.
        Dim timestr() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        ' Both CirMod date fields are parsed identically from the same text with the current
        ' culture.
        CirMod.dateserver = DateTime.ParseExact(timestr(0) & " " & timestr(1), "yyyyMMdd HHmmss", System.Globalization.CultureInfo.CurrentCulture)
        CirMod.dateserverCurCul = DateTime.ParseExact(timestr(0) & " " & timestr(1), "yyyyMMdd HHmmss", System.Globalization.CultureInfo.CurrentCulture)

        CirMod.dayofweek = CirMod.dateserver.DayOfWeek
        CirMod.Todate = timestr(0)
        CirMod.Totime = timestr(1)
        Return CirMod.dateserver
    End Function
    ''' <summary>
    ''' Upserts one row per user and action: the MERGE updates date, time and officer when (userid,
    ''' ciractid) already exists and inserts otherwise, so repeated calls keep only the latest
    ''' action. It reads the server time itself rather than using CirMod.Todate.
    ''' </summary>
    Public Shared Sub Lastaction(ByVal userid As String, ByVal action As Ciraction)
        Dim timestr() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")

        Dim sql As String = " merge into lib_cirlastaction using dual on "
        sql = sql & "  (userid = :patronid and ciractid = :ciractid) "
        sql = sql & "  when matched then  "
        sql = sql & "  Update Set lastactdate = :lastactdate, lastacttime = :lastacttime, officerid = :officerid  "
        sql = sql & "  when Not matched then "
        sql = sql & "  insert(userid, ciractid, lastactdate, lastacttime,officerid) "
        sql = sql & "  values(:patronid1, :ciractid1, :lastactdate1, :lastacttime1, :officerid1) "

        ' The insert branch uses its own "1"-suffixed parameter names, so each placeholder in the
        ' statement is bound exactly once; the action goes in as its number text, e.g. CheckIn
        ' becomes "2".
        Dim paramlist As SQLParam() = { _
           New SQLParam(":patronid", userid, , 100), _
           New SQLParam(":ciractid", CStr(CInt(action)), , 100), _
           New SQLParam(":lastactdate", timestr(0), , 100), _
           New SQLParam(":lastacttime", timestr(1), , 100), _
           New SQLParam(":officerid", CirMod.UserOfficer, , 100), _
           New SQLParam(":patronid1", userid, , 100), _
           New SQLParam(":ciractid1", CStr(CInt(action)), , 100), _
           New SQLParam(":lastactdate1", timestr(0), , 100), _
           New SQLParam(":lastacttime1", timestr(1), , 100), _
           New SQLParam(":officerid1", CirMod.UserOfficer, , 100) _
         }

        Dim db As New DbExecute()
        db.Execute(sql, paramlist)

        ' A failure is only shown to the user; the caller gets no signal.
        If db.GetError <> "" Then
            MessageBox.Show(db.GetError)
        End If

    End Sub
    ''' <summary>
    ''' Returns the name in the UI language, falling back to the other language's name when that
    ''' column is null.
    ''' </summary>
    Public Shared Function GetLocationName(ByVal locationid As String) As String
        GetLocationName = ""
        Dim sql As String = ""
        sql = "select "

        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            sql = sql & "nvl (locationnameeng, locationnamethai) as locationname"
        Else
            sql = sql & "nvl (locationnamethai,locationnameeng) as locationname"
        End If

        sql = sql & " from lib_location where locationid = :locationid"

        Dim paramlist As SQLParam() = { _
              New SQLParam(":locationid", locationid, , 100)}
        Dim db As New DbExecute()
        GetLocationName = db.GetResult(sql, paramlist)

    End Function

    Public Shared Function GetOfficerName(ByVal officerid As String) As String
        GetOfficerName = ""

        Dim sql As String = ""
        sql = " select "
        If BelsaVik.LocalSettings.Default.SysCulture.ToString = "en" Then
            ' In Oracle, null English first and last names concatenate to " ", which trim turns
            ' into null, so nvl then falls back to the Thai name; the Thai branch has no fallback.
            sql = sql & "nvl(trim(m.fnameeng || ' ' || m.lnameeng) ,m.fnamethai || ' ' || m.lnamethai)  as officername"
        Else
            sql = sql & "m.fnamethai || ' ' || m.lnamethai as officername"
        End If

        sql = sql & " from lib_ptofficer f join lib_ptmember m on f.memberid = m.memberid where f.officerid = :officerid "

        Dim paramlist As SQLParam() = { _
                   New SQLParam(":officerid", officerid, , 100)}
        Dim db As New DbExecute()
        GetOfficerName = db.GetResult(sql, paramlist)
    End Function

    Public Shared Function GetLocationTel(ByVal locationid As String) As String
        GetLocationTel = ""
        Dim sql As String = "select LocationTel from lib_location where locationid = :locationid"
        Dim paramlist As SQLParam() = { _
              New SQLParam(":locationid", locationid, , 100)}
        Dim db As New DbExecute()
        GetLocationTel = db.GetResult(sql, paramlist)
    End Function
    ''' <summary>
    ''' The result is inverted: False for digit codes 48 to 57, backspace, return and code 46, and
    ''' True for every other code. For example, Asc("5") = 53 gives False.
    ''' </summary>
    Public Shared Function CheckDigitOnly(ByVal index As Integer) As Boolean
        Select Case index
            Case Asc("0") To Asc("9"), vbKeyBack, vbKeyReturn
                Return False
            Case 46
                Return False
            Case Else
                Return True
        End Select
    End Function
    ''' <summary>
    ''' Spells a positive amount in Thai words with baht and satang; zero, negative or any runtime
    ''' error gives an empty string. Words are placed in slots of m: integer digits from m(1),
    ''' satang digits in m(11) and m(12), and the closing word in m(13); all 20 slots are then
    ''' joined in order. For example, 21.5 becomes "21.50" and yields ยี่สิบเอ็ดบาทห้าสิบสตางค์, and
    ''' 100 yields หนึ่งร้อยบาทถ้วน.
    ''' </summary>
    Public Shared Function thaibaht(ByVal pamt As Double) As String
        On Error GoTo ErrHandle
        Dim NumTemp As String
        Dim i As Integer
        Dim ii As Integer
        Dim r As Integer
        Dim e As Integer
        Dim s(10) As String
        Dim u(10) As String
        Dim b(5) As String
        Dim m(20) As String
        If pamt <= 0 Then
            Return ""
        End If
        NumTemp = Trim(Microsoft.VisualBasic.Format(pamt, "##########0.00"))
        ' i counts the integer digits: the length minus the point and two decimals, so "21.50"
        ' gives 2.
        i = Len(NumTemp) - 3
        For ii = 1 To 20
            m(ii) = ""
        Next
        ' s holds the digit words one to nine and u the place words from baht up to million. b
        ' holds the special words: satang, the units-position one, the tens-position two and the
        ' word for an exact amount.
        s(1) = "หนึ่ง"
        s(2) = "สอง"
        s(3) = "สาม"
        s(4) = "สี่"
        s(5) = "ห้า"
        s(6) = "หก"
        s(7) = "เจ็ด"
        s(8) = "แปด"
        s(9) = "เก้า"
        u(1) = "บาท"
        u(2) = "สิบ"
        u(3) = "ร้อย"
        u(4) = "พัน"
        u(5) = "หมื่น"
        u(6) = "แสน"
        u(7) = "ล้าน"
        b(1) = "สตางค์"
        b(2) = "เอ็ด"
        b(3) = "ยี่"
        b(4) = "ถ้วน"
        For ii = 1 To i
            r = Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Mid(NumTemp, ii, 1))
            If r = 0 Then
                m(ii) = ""
                ' A zero in the millions place still emits the million word, so the digits above
                ' it read as millions.
                If Microsoft.VisualBasic.Val(i - ii + 1) = 7 Then
                    m(ii) = u(7)
                End If
            Else
                ' Positions above the millions reuse the lower place words with e = position - 6:
                ' position 8 from the right gives e = 2 (tens), and position 9 gives e = 3.
                If Microsoft.VisualBasic.Val(i - ii + 1) > 7 Then
                    e = i - ii - 5
                Else
                    e = i - ii + 1
                End If
                m(ii) = s(r) + u(e)
                ' A one in the tens place is just the tens word, and a two takes the special
                ' twenty prefix instead of the digit word.
                If r = 1 And e = 2 Then
                    m(ii) = u(2)
                End If
                If r = 2 And e = 2 Then
                    m(ii) = b(3) + u(e)
                End If
                If e = 1 Then       'for Digit unit 
                    m(ii) = s(r)
                    ' A one in the units place becomes the special units word only after a
                    ' non-zero tens digit: 21 ends in เอ็ด, but 101 keeps หนึ่ง.
                    If r = 1 And i > 1 Then
                        If Microsoft.VisualBasic.Mid(NumTemp, ii - 1, 1) <> "0" Then
                            m(ii) = b(2)
                        Else
                            ' no change 
                        End If
                    Else
                        ' no change
                    End If
                End If
                ' The same rule applies at the millions place, so the one of 11 million takes the
                ' special word.
                If e = 7 Then      'for Digit unit ล้าน
                    m(ii) = s(r) + u(e)
                    If r = 1 And i > 7 Then
                        If Microsoft.VisualBasic.Mid(NumTemp, ii - 1, 1) <> "0" Then
                            m(ii) = b(2) + u(e)
                        Else
                            ' no change
                        End If
                    Else
                        ' no change
                    End If
                End If
            End If
        Next
        ' The baht word follows the last integer digit only when the integer part is non-zero, so
        ' 0.50 has no baht word.
        If Microsoft.VisualBasic.Int(pamt) > 0 Then
            m(i) = m(i) + u(1)
        End If
        ' Keeps the two decimal digits, which the format always supplies, so i becomes 2.
        NumTemp = Microsoft.VisualBasic.Mid(NumTemp, i + 2, 2) 'for Satang   
        i = Microsoft.VisualBasic.Len(NumTemp) 'for Digit
        For ii = 1 To i
            r = Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Mid(NumTemp, ii, 1))
            If r = 0 Then
                m(ii + 10) = ""
            Else
                e = i - ii + 1
                m(ii + 10) = s(r) + u(e)
                If r = 1 And e = 2 Then
                    m(ii + 10) = u(2)
                End If
                If r = 2 And e = 2 Then
                    m(ii + 10) = b(3) + u(e)
                End If
                If e = 1 Then   'for Digit 
                    ' ii - 1 is always 1 here, because e = 1 only for the second decimal digit.
                    If r = 1 And Microsoft.VisualBasic.Int(Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Mid(NumTemp, ii - 1, 1))) <> 0 Then
                        m(ii + 10) = b(2)
                    Else
                        m(ii + 10) = s(r)
                    End If
                End If
            End If
        Next
        If pamt = 0 Then
            ' no change 
        Else
            ' Zero satang closes with the exact-amount word; otherwise the satang word is used.
            If Microsoft.VisualBasic.Val(NumTemp) = 0 Then
                m(13) = b(4)
            Else
                m(13) = b(1)
            End If
        End If
        NumTemp = ""
        For ii = 1 To 20
            NumTemp += m(ii)
        Next
        Return NumTemp
ExitHandle:
        Exit Function
ErrHandle:
        thaibaht = ""
        Resume ExitHandle
    End Function

    ''' <summary>
    ''' Moves the last two characters to the front after a slash: "123456" becomes "56/1234". Input
    ''' shorter than two characters throws.
    ''' </summary>
    Public Shared Function INVDDB2Display(ByVal str As String) As String

        Dim str1 As String = str.Substring(str.Length - 2, 2)
        Dim str2 As String = str.Substring(0, str.Length - 2)

        Return str1 & "/" & str2
    End Function
    ''' <summary>
    ''' Reverses INVDDB2Display: "56/1234" becomes "123456". Input without a slash throws when sp(1)
    ''' is read.
    ''' </summary>
    Public Shared Function INVDDisplay2DB(ByVal str As String) As String
        Dim sp() As String = str.Split("/")

        Return sp(1) + sp(0)

    End Function

    ''' <summary>
    ''' Returns False after showing the message if building or printing the report throws.
    ''' </summary>
    Public Shared Function PrintReceipt(ByVal INVOICEID As String) As Boolean

        Try
            Dim rpt As New PrintInvoice("1", INVOICEID)
            rpt.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        End Try
        Return True
    End Function

End Class
