' Helpers for a serials module that read and write holdings, their MARC-style tag lines, check-in
' rows and binding groups in Oracle through DbExecute, and convert stored enumeration and
' chronology values to display form and back. Most database methods put SQL text in the shared
' strSQL field, open a DbExecute connection, run one statement, close it, and show errors as
' "01.<formID>.<subId>.1" in a MessageBox. The reader, adapter, command and DataSet fields are
' shared too, so a method that calls another helper must finish with them first or set them again
' afterwards. Stored subfield text puts ChrW(31) before each code and ends with ChrW(30); display
' text uses SubfieldCode instead. Several lookups also add a copy of their result table to
' SRLGlobalVar.dsVerify, and UpTag and BindPrepare chain several of these helpers to rebuild issue
' lines and binding groups.
Imports System.Text.RegularExpressions
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik.Database

''' <summary>
''' Every field is per instance, not Shared, so two SRLFunction objects never overwrite each other's
''' strSQL, ServDS, Comm or DR. Within one object, though, any method may replace them.
''' </summary>
Public Class SRLFunction
#Region " Private Constants "
    Private Const formID As Integer = 15
#End Region

#Region " Public Enumerate "
    Public Enum CnType
        EnumOrBoth = 1
        Chronology
    End Enum

    ''' <summary>
    ''' BindPrepare takes this value: Checkin prepares ready groups from the lowest group up, and
    ''' any other value runs the undo path from the highest group down.
    ''' </summary>
    Public Enum ActType
        Checkin = 1
        UndoCheckin
    End Enum

    Public Enum DataFormat
        Alphabetic = 1
        Alphanumeric
        Cardinal
        Ordinal
        Roman
    End Enum

    Public Enum DisplayMode
        Grid = 1
        Table
    End Enum

    Public Enum CheckinAction
        Checkin = 1
        UndoCheckin
        InsNormal
        InsSupplement
        InsIndex
        InsReplace
        IndCopy
        DelList
        EditList
        CancelList
        MergeList
        CancelClaim
        InsItem
    End Enum

    Public Enum LinkMethod
        MainMenu = 1
        StripMenu
    End Enum

    Public Enum ChroType
        Dates = 1
        Month
        Season
        Days
    End Enum

    ''' <summary>
    ''' Holds the same names as DataFormat in a different order, so Datatype.Cardinal is 1 while
    ''' DataFormat.Cardinal is 3. A value cast from one of these enums to the other changes meaning.
    ''' </summary>
    Public Enum Datatype
        Cardinal = 1
        Ordinal
        Roman
        Alphabetic
        Alphanumeric
    End Enum

    ''' <summary>
    ''' SearchTitle takes this enum and handles only Bib and Holding. SearchSubfields,
    ''' SearchIndicator and CheckSubField take SRLVerifyTag.MarcType, a separate type.
    ''' </summary>
    Public Enum MarcType
        Holding = 1
        Indexing
        Bib
    End Enum

    ''' <summary>
    ''' Unlike most enums here, these members carry explicit, non-sequential values. The numbers 26,
    ''' 53, 54 and 55 also appear as issuetype values written directly into the check-in queries
    ''' below.
    ''' </summary>
    Public Enum AddType
        Normal = 26
        Supplement = 53
        Index = 54
        Replacement = 55
        Copy = 58
    End Enum

    Public Enum OpenFrom
        PageCheckin = 1
        PageIndex
    End Enum

    Public Enum PrivResult
        Full = 1
        Read = 2
        Deny = 3
    End Enum

    ''' <summary>
    ''' Members count up from 1 in declaration order. Inserting a member anywhere but the end
    ''' renumbers every member after it, and any stored number tied to these values would then mean
    ''' something else.
    ''' </summary>
    Public Enum SrlPrivilege
        SrlPrivFlag = 1                 ' อนุสมาชิกการใช้งาน Serial
        SrlAllMarcHoldFlag              ' หนังสือใหม่
        SrlAllCheckinFlag               ' รับทำเล่ม
        SrlAllJindexFlag                ' จดดรรชนีวารสาร
        SrlAllCkCardFlag                ' สร้าง/แก้ไขข้อมูลหอสมุด
        SrlActBFlag                     ' จัดเตรียม
        SrlActClaimFlag                 ' เร่งรับวารสาร
        SrlAddBoxFlag                   ' ใส่กล่อง/ย้าย-เบิกคืนปกพับ
        SrlAddCheckinFlag               ' ลงทะเบียนรับ
        SrlCancelCheckinFlag            ' ถอนรับ
        SrlChangePtFlag                 ' แก้ไขเค้าโครงตัวเล่ม
        SrlCheckinFlag                  ' ส่งเข้าห้อง/ส่งเข้ากอง/นัดมา-ไม่นัดมาซ่อม
        SrlCreateCkCardFlag             ' สร้างบัตรลงทะเบียน
        SrlDelCheckinFlag               ' ลบรายการลงทะเบียน
        SrlDelJIndexFlag                ' ลบบันทึกรายการดรรชนีวารสาร
        SrlDelMarcHFlag                 ' ลบรายการหนังสือใหม่
        SrlEditCaptionFlag              ' แก้ไขคำอธิบาย
        SrlEditCkCardFlag               ' แก้ไขรายละเอียดบัตรลงทะเบียน
        SrlEditCheckinFlag              ' แก้ไขการรับ
        SrlEditJIndexFlag               ' แก้ไขบันทึกรายการดรรชนีวารสาร
        SrlEditMarcHFlag                ' แก้ไขรายละเอียดหนังสือใหม่
        SrlJIndexFlag                   ' จดดรรชนีวารสาร
        SrlJobPrivFlag                  ' สิทธิ์ในการใช้
        SrlMarcHFlag                    ' หนังสือใหม่
        SrlMergeCheckinFlag             ' ผนวกรายการลงทะเบียน
        SrlReportFlag                   ' รายงาน
        AddItemPrivFlag                 ' add item
        DeleteItemPrivFlag              ' Delete item
        EditItemPrivFlag                ' Edit item
    End Enum
#End Region

#Region " Private Structure "
    ''' <summary>
    ''' One element of the array DayDates returns: a four-digit Gregorian year, a two-digit month, a
    ''' two-digit running count of matched weekdays, and the slash-joined two-digit day numbers
    ''' found in one pass over that month.
    ''' </summary>
    Private Structure DayStruct

        Dim Years As String
        Dim Months As String
        Dim Weeks As String
        Dim Dates As String

    End Structure
#End Region

#Region " Private Variable "
    Dim i As Integer

    'date
    Dim dayofyear As Integer = 0
    '--- string
    Dim SubfieldCode As String = BelsaVik.Library.LibConfig.SubfieldCode
    ''' <summary>
    ''' Each method assigns this field before it queries. Helpers such as genBindID, genCheckID,
    ''' SearchBarcode and InsData also assign it, so a caller has to build its own SQL after any
    ''' such call, as BindPrepare does.
    ''' </summary>
    Dim strSQL As String
    '--- dateset
    Dim ServDS As DataSet
    '--- datatable
    Dim DT As DataTable
    '--- dataadapter
    Dim DA As OracleDataAdapter
    '--- datarow
    Dim Drow As DataRow
    '--- Command
    Dim Comm As OracleCommand
    '--- datareader
    Dim DR As OracleDataReader
#End Region

#Region " Public Function and Sub "

    ''' <summary>
    ''' Sums DateTime.DaysInMonth over the twelve months, which gives 365, or 366 when February has
    ''' 29 days. A year outside 1 to 9999 makes DaysInMonth throw.
    ''' </summary>
    Public Function DaysInYear(ByVal years As Integer) As Integer

        Dim c As Integer = 0

        For i As Integer = 1 To 12
            c += DateTime.DaysInMonth(years, i)
        Next

        Return c

    End Function

    ''' <summary>
    ''' Counts the dates in the year that fall on the given weekday, Monday by default, by testing
    ''' every day of every month. The result is therefore 52 or 53.
    ''' </summary>
    Public Function WeeksInYear(ByVal years As Integer, Optional ByVal days As DayOfWeek = DayOfWeek.Monday) As Integer

        Dim c As Integer = 0
        Dim mds As Integer

        For i As Integer = 1 To 12
            mds = DateTime.DaysInMonth(years, i)
            For j As Integer = 1 To mds
                ' The date string is day/month/year with the year raised by 543, and CType parses
                ' it with the current culture. It gives the intended day only when that culture
                ' reads dates day first with Thai Buddhist era years, the calendar that
                ' systemDate's query also uses.
                If CType(CStr(j) & "/" & CStr(i) & "/" & CStr(years + 543), Date).DayOfWeek = days Then
                    c += 1
                End If
            Next
        Next

        Return c

    End Function

    ''' <summary>
    ''' Counts the days of one month that fall on the given weekday, in order from day 1, and stops
    ''' after the day equal to exp. If exp is not in that month, every day is counted and the result
    ''' is the month's total for that weekday.
    ''' </summary>
    Public Function WeeksInMonth(ByVal years As Integer, ByVal months As Integer, ByVal exp As Date, Optional ByVal days As DayOfWeek = DayOfWeek.Monday) As Integer

        Dim c As Integer = 0
        Dim mds As Integer

        mds = DateTime.DaysInMonth(years, months)

        For i As Integer = 1 To mds
            ' Here the year goes into the string as passed, with no 543 shift, and the current
            ' culture decides how the string is parsed.
            If CType(CStr(i) & "/" & CStr(months) & "/" & CStr(years), Date).DayOfWeek = days Then
                c += 1
            End If
            ' This test runs after the weekday test, so a matching weekday on exp itself is
            ' counted. With exp on a month's second Monday and days = Monday, the result is 2.
            If CType(CStr(i) & "/" & CStr(months) & "/" & CStr(years), Date) = exp Then
                Exit For
            End If
        Next

        Return c

    End Function

    ''' <summary>
    ''' Returns the database server's current date. The query formats sysdate as dd/MM/yyyy in the
    ''' Thai Buddhist calendar and CType parses that text on the client, so the client culture must
    ''' read the same calendar. If the connection fails, the default Date value is returned.
    ''' </summary>
    Public Function systemDate() As Date

        Dim sqlstr As String = "select TO_CHAR(sysdate,'dd/MM/yyyy' ,'NLS_CALENDAR=''Thai Buddha''') as datenow from DUAL"

        Dim dbac As New BelsaVik.Database.DbExecute
        Dim dadb As Date
        If dbac.OpenConn Then
            Dim OCmm As New OracleCommand(sqlstr, dbac.Conn)
            Dim OReader As OracleDataReader = OCmm.ExecuteReader
            ' Oracle's DUAL table has exactly one row, so this single Read always lands on the
            ' date.
            OReader.Read()
            dadb = CType(OReader(0), Date)
            dbac.CloseConn()
        End If
        Return dadb
    End Function


    ''' <summary>
    ''' Reorders an eight-digit yyyyMMdd string into dd/MM/yyyy, so the digits 12345678 become
    ''' "78/56/1234". Empty or non-numeric input gives an empty string. A numeric string shorter
    ''' than eight characters makes Substring throw.
    ''' </summary>
    Public Function dFormat(ByVal sdate As String) As String
        Dim d As String = ""

        If sdate <> "" AndAlso IsNumeric(sdate) Then
            d = sdate.Substring(6, 2) & "/" & sdate.Substring(4, 2) & "/" & sdate.Substring(0, 4)
        End If
        Return d
    End Function

    ''' <summary>
    ''' Returns the trimmed value of the first subfield whose text starts with Value, taken nAfterS
    ''' characters after its delimiter and up to the next delimiter or the end. For text of a
    ''' delimiter, "81.2", a delimiter and "a3", the call SplitSubF(text, "8", 2) skips the
    ''' delimiter and the code and returns "1.2". When Value is absent, the result is "".
    ''' </summary>
    Public Function SplitSubF(ByVal subfield As String, ByVal Value As String, ByVal nAfterS As Integer) As String
        Dim rtnstr As String = ""
        ' Display codes are turned into ChrW(31) first, so stored and displayed text both work.
        Dim tmpstr As String = subfield.Replace(SubfieldCode, ChrW(31))

        If tmpstr.IndexOf(ChrW(31) & Value) <> -1 Then

            ' When another delimiter follows, the value stops just before it; otherwise the value
            ' runs to the end of the string.
            If tmpstr.IndexOf(ChrW(31), tmpstr.IndexOf(ChrW(31) & Value) + 1) <> -1 Then

                rtnstr = Trim(tmpstr.Substring(tmpstr.IndexOf(ChrW(31) & Value) + nAfterS, _
                    tmpstr.IndexOf(ChrW(31), tmpstr.IndexOf(ChrW(31) & Value) + nAfterS) - _
                    tmpstr.IndexOf(ChrW(31) & Value) - nAfterS))
            Else

                rtnstr = Trim(tmpstr.Substring(tmpstr.IndexOf(ChrW(31) & Value) + nAfterS))

            End If
        End If
        ' ChrW(30) can only be inside the last subfield's value, and it is removed here.
        Return Trim(rtnstr.Replace(ChrW(30), ""))

    End Function

    ''' <summary>
    ''' Finds the pattern line a holding currently uses and returns a three-slot array: slot 0 is
    ''' the line number, slot 1 the subfield text in display form, and slot 2 is never set. If a
    ''' connection cannot be opened, the slots stay Nothing. The three branches below choose the
    ''' line in turn.
    ''' </summary>
    Public Function CurrentPt(ByVal hid As String) As String()

        Dim pt(2) As String
        Dim cid As Integer
        Dim tmp As String = ""
        strSQL = "select checkinid from lib_srlcheckin where holdingid ='" & hid & "'"
        Dim dtb As New BelsaVik.Database.DbExecute
        ' A result of 0 is taken to mean the holding has no check-in row yet.
        cid = dtb.ExecuteScalar(strSQL)
        ' The empty Then branch sends a holding that has check-ins past this block to the check-in
        ' based lookup further down.
        If cid <> 0 Then

        Else

            'กรณีที่ยังไม่มีการผูกจะใช้ Pattern ล่าสุด
            strSQL = "select linenumber,subfield from lib_srltaglist where tagid ='853'and holdingid='" & hid & "'"
            If Not dtb.OpenConn Then
                Return pt
            End If
            DA = New OracleDataAdapter(strSQL, dtb.Conn)
            ServDS = New DataSet
            DA.Fill(ServDS, "CurrentPt")
            dtb.CloseConn()
            ' Without any 853 line, both slots stay Nothing rather than becoming empty strings.
            If ServDS.Tables("CurrentPt").Rows.Count <> 0 Then
                With ServDS.Tables("CurrentPt")
                    Dim DR As DataRow = .Rows(0)
                    pt(0) = DR.Item("linenumber").ToString
                    pt(1) = DR.Item("subfield").ToString.Replace(ChrW(31), SubfieldCode).Replace(ChrW(30), "")
                    DR = Nothing
                    ' The named table is dropped so that the shared ServDS does not keep it.
                    ServDS.Tables.Remove("CurrentPt")
                End With

            End If

            Return pt

        End If

        '------------------ กรณีผูกรายการ Check แล้ว--------
        '--- Current Pattern ---
        '--- search เอา pattern ที่ ยังไม่ถูก check

        strSQL = "select linenumber, subfield from LIB_SRLTAGLIST "
        ' The inner select must return at most one tagline, that is, at most one issuetype 51
        ' check-in per holding. With more rows, Oracle rejects the statement.
        strSQL &= "where linenumber=(select tagline from LIB_SRLCHECKIN where issuetype=51 and holdingid='" & hid & "') "
        strSQL &= "and holdingid='" & hid & "'"
        If Not dtb.OpenConn Then
            Return pt
        End If
        DA = New OracleDataAdapter(strSQL, dtb.Conn)
        ServDS = New DataSet
        DA.Fill(ServDS, "CurrentPt")
        dtb.CloseConn()
        If ServDS.Tables("CurrentPt").Rows.Count <> 0 Then
            With ServDS.Tables("CurrentPt")
                Dim DR As DataRow = .Rows(0)
                pt(0) = DR.Item("linenumber").ToString
                pt(1) = DR.Item("subfield").ToString.Replace(ChrW(31), SubfieldCode).Replace(ChrW(30), "")
                DR = Nothing
                ServDS.Tables.Remove("CurrentPt")
            End With
        Else
            'กรณีที่จะแก้ Chro ที่จัดการรายการนี้ไปแล้ว จะดึง pattern จากการจัดการตัวสุดท้าย
            ServDS.Tables.Remove("CurrentPt")
            strSQL = "select linenumber, subfield from LIB_SRLTAGLIST "
            strSQL &= "where linenumber=(select tagline from LIB_SRLCHECKIN where checkinid="
            ' Takes the tagline of the check-in with the largest checkinid among the holding's
            ' issuetype 26 or 52 rows.
            strSQL &= "(select max(checkinid) from LIB_SRLCHECKIN where holdingid='" & hid & "' and issuetype in (26,52))) "
            strSQL &= "and holdingid='" & hid & "'"
            If Not dtb.OpenConn Then
                Return pt
            End If
            Comm = New OracleCommand(strSQL, dtb.Conn)
            ' This sets the class field DR. The DataRow named DR inside the With blocks above is a
            ' separate local variable.
            DR = Comm.ExecuteReader
            DR.Read()
            ' HasRows reports whether the query found anything, whatever Read returned. An empty
            ' result therefore gives "" in both slots rather than Nothing.
            If DR.HasRows Then
                pt(0) = DR("linenumber").ToString
                pt(1) = DR("subfield").ToString.Replace(ChrW(31), SubfieldCode).Replace(ChrW(30), "")
            Else
                pt(0) = ""
                pt(1) = ""
            End If
            dtb.CloseConn()
        End If

        Return pt
    End Function

    ''' <summary>
    ''' ค้นหาเขตข้อมูล 008-999
    ''' </summary>
    ''' <param name="tagid"></param>
    ''' <param name="id">bibid or holdingid or jmarcid</param>
    ''' <param name="marcType">ประเภทเขตข้อมูล</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchSubfields(ByVal tagid As String, ByVal id As String, ByVal marcType As SRLVerifyTag.MarcType) As DataTable

        Dim dtb As DbExecute
        Dim dt As DataTable
        Dim err As String

        ' marcType chooses the table and id column: holding tag lines by holdingid, indexing tag
        ' lines by jmarcid, or bibliographic directory lines by bibid.
        If marcType = SRLVerifyTag.MarcType.Holding Then

            strSQL = "select subfield, linenumber from LIB_SRLTAGLIST "
            strSQL &= "where tagid='" & tagid & "' and holdingid='" & id & "' "

        ElseIf marcType = SRLVerifyTag.MarcType.Indexing Then

            strSQL = "select subfield, linenumber from LIB_SRLJTAGLIST "
            strSQL &= "where tagid='" & tagid & "' and jmarcid='" & id & "' "

        ElseIf marcType = SRLVerifyTag.MarcType.Bib Then

            strSQL = "select subfield, linenumber from LIB_BIBDIRDF "
            strSQL &= "where tagid='" & tagid & "' and bibid='" & id & "' "

        End If

        dtb = New DbExecute
        ' A Nothing result counts as a failure only when GetError has text. Otherwise Nothing goes
        ' back to the caller as "no fields yet".
        dt = dtb.GetRows(strSQL)
        'ถ้าได้ dt = nothing ต้องถือว่ายังไม่มีเขตข้อมูลใด
        If dt Is Nothing Then
            err = dtb.GetError
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 5, "1") & ControlChars.CrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        Else
            dt.TableName = "SubFields"
            ' A copy named SubFields goes into SRLGlobalVar.dsVerify. DataTableCollection.Add
            ' throws if a table with that name is already there, so the caller must remove the
            ' earlier copy before calling again.
            SRLGlobalVar.dsVerify.Tables.Add(dt.Copy)
        End If
        Return dt

    End Function

    ''' <summary>
    ''' ค้นหาตัวบ่งชี้
    ''' </summary>
    ''' <param name="tag"></param>
    ''' <param name="marcType">ประเภทเขตข้อมูล</param>
    ''' <returns></returns>
    ''' <remarks>ใช้ LIB_SRLINDICATOR, LIB_SRLJINDICATOR</remarks>
    Public Function SearchIndicator(ByVal tag As String, ByVal marcType As SRLVerifyTag.MarcType) As DataTable

        Dim dtb As DbExecute
        Dim dt As DataTable
        Dim err As String

        ' Only Holding and Indexing have a query here, and both list indicators sorted by
        ' indicatorcode.
        If marcType = SRLVerifyTag.MarcType.Holding Then

            strSQL = "select indicatorno, indicatorcode "
            strSQL &= "from LIB_SRLINDICATOR "
            strSQL &= "where tagid='" & tag & "' "
            strSQL &= "order by indicatorcode"

        ElseIf marcType = SRLVerifyTag.MarcType.Indexing Then

            strSQL = "select indicatorno, indicatorcode "
            strSQL &= "from LIB_SRLJINDICATOR "
            strSQL &= "where tagid='" & tag & "' "
            strSQL &= "order by indicatorcode"

        End If

        dtb = New DbExecute
        dt = dtb.GetRows(strSQL)
        If dt Is Nothing Then
            err = dtb.GetError
            If err <> "" Then

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 6, "1") & ControlChars.CrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        Else
            dt.TableName = "Indicator"
            ' The same rule applies as for SubFields: an Indicator table already in dsVerify has
            ' to be removed before this runs again.
            SRLGlobalVar.dsVerify.Tables.Add(dt.Copy)
        End If

        Return dt

    End Function

    ''' <summary>
    ''' ค้นหาความถี่ใน LIB_SRLFREQ
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadFreq() As DataTable
        Dim dtb As DbExecute
        Dim dt As DataTable
        Dim err As String

        ' Reads every column of the frequency table, sorted by freqtype then numday, and stores a
        ' copy named Frequency in dsVerify under the same duplicate-name rule.
        strSQL = "select * " _
                 & "from LIB_SRLFREQ " _
                 & "order by freqtype, numday"

        dtb = New DbExecute
        dt = dtb.GetRows(strSQL)
        If dt Is Nothing Then
            err = dtb.GetError
            If err <> "" Then

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 7, "1") & ControlChars.CrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        Else
            dt.TableName = "Frequency"
            SRLGlobalVar.dsVerify.Tables.Add(dt.Copy)
        End If

        Return dt

    End Function

    ''' <summary>
    ''' Returns True when at least one template row has tmptagid equal to tagid. On a database error
    ''' the message is shown and the function falls through with the default False.
    ''' </summary>
    Public Function isHasTmp(ByVal tagid As Integer) As Boolean
        strSQL = "select count(*) from LIB_SRLTEMPLATE where tmptagid=" & tagid

        Dim dtb As New DbExecute
        Dim cnt As Integer = dtb.ExecuteScalar(strSQL)
        Dim err As String = dtb.GetError
        If err <> "" Then

            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 8, "1") & ControlChars.CrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf cnt Then
            isHasTmp = True
        Else
            isHasTmp = False
        End If

    End Function

    ''' <summary>
    ''' Converts display text to stored form. For data tags it drops trailing spaces and turns every
    ''' SubfieldCode into ChrW(31). For all tags it doubles single quotes for a SQL literal and
    ''' appends ChrW(30). For tag 863, SubfieldCode + "a12 " becomes ChrW(31) + "a12" + ChrW(30).
    ''' </summary>
    Public Function Disp2Marc(ByVal tag As String, ByVal str As String) As String

        Dim retVal As String = str

        ' The pattern is the escaped SubfieldCode followed by a character class repeated zero
        ' times. It matches the code alone, so the subfield letter after it stays in the text.
        Dim r As New System.Text.RegularExpressions.Regex("\" & SubfieldCode & "[0-9a-z]{0}", RegexOptions.None)
        If BelsaVik.MARC4VB.MARC.impl.Verifier.isControlField(tag) = False Then
            retVal = RTrim(str)
            retVal = r.Replace(retVal, ChrW(31))
        End If
        ' Quotes are doubled for every tag, so the result is meant to go inside a quoted SQL
        ' literal, which is how InsData uses it.
        retVal = Replace(retVal, "'", "''")
        ' For data tags the bare code was already replaced above, so only control-field text can
        ' still hold the braced form when this step runs.
        retVal = Replace(retVal, "{" & SubfieldCode & "}", SubfieldCode)
        Disp2Marc = retVal.ToString & ChrW(30)
    End Function

    ''' <summary>
    ''' Checks whether a template for tagid already stores exactly this subfield text. The query
    ''' lowercases tmpdata, keeps the part from its first ChrW(31) onward, and compares it with the
    ''' tag text converted to stored form: lowercased, quotes doubled and ChrW(30) added. Anything
    ''' before the first delimiter, such as indicators, plays no part.
    ''' </summary>
    Public Function isTmpTagRep(ByVal tag As String, ByVal tagid As String) As Boolean

        strSQL = "select count(tmpid) from LIB_SRLTEMPLATE "
        strSQL &= "where substr(lower(tmpdata), instr(lower(tmpdata),'" & ChrW(31) & "',1))='" & LCase(tag.Replace(SubfieldCode, ChrW(31))).Replace("'", "''") & ChrW(30) & "' "
        strSQL &= "and tmptagid=" & tagid
        Dim dtb As New DbExecute
        Dim cnt As Integer = dtb.ExecuteScalar(strSQL)
        Dim err As String = dtb.GetError()
        If err <> "" Then

            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, 9, "1") & ControlChars.CrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf cnt Then
            isTmpTagRep = True
        Else
            isTmpTagRep = False
        End If

    End Function

    ''' <summary>
    ''' Appends one history row for record id, holding the server date and time, the current user,
    ''' the action code and the location.
    ''' </summary>
    Public Sub saveHistory(ByVal id As String, ByVal action As Integer)
        Dim subId As Integer = 10
        ' GetServerDateTime is given the Oracle pattern "yyyyMMdd hh24miss". Splitting its result
        ' on the space gives the date in dt(0) and the time in dt(1).
        Dim dt As String() = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim err As String = ""

        Dim dtb As New DbExecute
        If dtb.OpenConn Then

            strSQL = "insert into lib_bibhistory(pkey, bibid, dateact, timeact, officerid, catactid, locationid) "
            ' The key is max(pkey)+1, worked out inside the insert itself. nvl makes the first key
            ' 1 when the table is empty.
            strSQL &= "select nvl(max(pkey),0)+1, '" & id & "', '" & dt(0) & "', '" & dt(1) & "' "
            strSQL &= ", '" & BelsaVik.Member.Users.UserID & "', '" & action & "', '" & BelsaVik.Library.LibConfig.LocationID & "' from lib_bibhistory"
            Comm = New OracleCommand(strSQL, dtb.Conn)
            Comm.ExecuteNonQuery()
            err = dtb.GetError
            ' Only errors that DbExecute records are shown here. An exception thrown by
            ' ExecuteNonQuery propagates to the caller.
            If err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, subId, "1") & ControlChars.CrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            dtb.CloseConn()

        End If

    End Sub


    ''' <summary>
    ''' Loads every tag line of one holding, sorted by tag then line number. It stores a copy named
    ''' MarcHold in dsVerify, and that name must not already be present.
    ''' </summary>
    Public Function LoadHold(ByVal holdID As String) As DataTable

        Dim subId As Integer = 11
        Dim err As String
        Dim dt As DataTable
        Dim dtb As DbExecute

        strSQL = "select holdingid, tagid, indicator1, indicator2, subfield, linenumber "
        strSQL &= "from LIB_SRLTAGLIST "
        strSQL &= "where holdingid='" & holdID & "' "
        strSQL &= "order by tagid, linenumber"

        dtb = New DbExecute
        dt = dtb.GetRows(strSQL)

        If dt Is Nothing Then
            err = dtb.GetError
            If err <> "" Then

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, subId, "1") & ControlChars.CrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
        Else
            dt.TableName = "MarcHold"
            SRLGlobalVar.dsVerify.Tables.Add(dt.Copy)
        End If

        Return dt

    End Function

    ''' <summary>
    ''' Rebuilds a holding's leader from its tag lines. The first five characters become the record
    ''' length, characters 12 to 16 become the base address, and every other position is copied from
    ''' the stored leader. The function returns Nothing when the query gives no table.
    ''' </summary>
    Public Function genLeader(ByVal HoldID As String) As String

        Dim subId As Integer = 13
        Dim tmp As String = ""
        Dim tagDat As String
        Dim totLen As Integer = 0
        Dim lens As String

        strSQL = "select tagid, indicator1, indicator2, subfield, leader "
        strSQL &= "from LIB_SRLTAGLIST a, LIB_SRLMARCHOLDING b "
        strSQL &= "where a.holdingid=b.holdingid and b.holdingid='" & HoldID & "'"

        Dim dtb As New DbExecute
        Dim err As String
        Dim dt As DataTable = dtb.GetRows(strSQL)

        If dt Is Nothing Then
            err = dtb.GetError
            If err <> "" Then

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, subId, "1") & ControlChars.CrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Exit Function leaves the result as Nothing, and UpdateLeader checks for that before
            ' it writes anything.
            Exit Function
        Else
            dt.TableName = "MarcHold"
        End If

        ' The base address is 24 leader characters, plus 12 per directory entry (one per line),
        ' plus 1 terminator. With 3 lines this gives 36 + 25 = 61, written as "00061".
        lens = Format((dt.Rows.Count * 12) + 1 + 24, "00000")

        For Each DR As DataRow In dt.Rows
            ' Tags above 009 count two more characters for their indicators. Control tags count
            ' only their stored text.
            If CType(DR("tagid"), Integer) > 9 Then
                tagDat = "  " & DR("subfield").ToString
            Else
                tagDat = DR("subfield").ToString
            End If
            totLen = totLen + Len(tagDat)
        Next
        ' One more character is added to the base address to reach the full length. Text written
        ' through Disp2Marc already ends with its own ChrW(30).
        totLen += CInt(lens) + 1

        tmp = Format(totLen, "00000")

        '--- เพิ่มเข้าไป 30/07/2552--- ถ้าเป็น PRESERVE ให้คงค่าเดิม
        Dim oldLeader As String = dt.Rows(0).Item("leader").ToString
        ' Worked example: two data lines of 10 characters and one control line of 5 give 12 + 12 +
        ' 5 + 61 + 1 = 91. The leader is then "00091", then stored characters 5 to 11, then
        ' "00061", then the rest from position 17. dt.Rows(0) needs at least one joined row.
        genLeader = tmp & oldLeader.Substring(5, 7) & lens & oldLeader.Substring(17)
        dt.Clear()

    End Function


    ''' <summary>
    ''' ตรวจสอบเขตข้อมูลย่อย
    ''' </summary>
    ''' <param name="tag"></param>
    ''' <param name="data"></param>
    ''' <param name="type"></param>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Public Function CheckSubField(ByVal tag As String, ByVal data As String, ByVal type As SRLVerifyTag.MarcType) As String
        Dim subId As Integer = 14
        Dim subs() As String, dr() As DataRow
        Dim oldcode As String = ""
        Dim errstr As String = ""

        ' Loads the allowed subfield codes for the tag and their repeatable flags from the holding
        ' or the indexing definition table.
        Select Case type
            Case SRLVerifyTag.MarcType.Holding
                strSQL = "select subfield, repeatable from LIB_SRLSUBFIELD where tagid='" & tag & "'"
            Case SRLVerifyTag.MarcType.Indexing
                strSQL = "select subfield, repeatable from LIB_SRLJSUBFIELD where tagid='" & tag & "'"

        End Select

        Dim dtb As New DbExecute
        Dim dt As DataTable = dtb.GetRows(strSQL)

        If dt Is Nothing Then
            Dim err As String = dtb.GetError
            If err <> "" Then

                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, subId, "1") & ControlChars.CrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If
            ' When GetRows returns Nothing without an error, an empty two-column table is used
            ' instead. Every subfield in data then fails the unknown-subfield check.
            dt = New DataTable
            dt.Columns.Add("subfield")
            dt.Columns.Add("repeatable")
        End If

        If data <> "" Then

            ' Data tags other than 853 and 863 that do not begin with a delimiter get an implicit
            ' subfield a, so "Vol.1" for tag 245 is checked as SubfieldCode + "aVol.1". The tag >
            ' "009" test is a string comparison and relies on three-digit tags.
            If tag <> "853" And tag <> "863" And tag > "009" And data.Substring(0, 1) <> SubfieldCode Then
                data = SubfieldCode & "a" & data
            End If

            ' All spaces are removed before the split. A subfield holding only its code and spaces
            ' is then one character long and fails the length check below.
            data = data.Replace(SubfieldCode, ChrW(31)).Replace(" ", "")

            ' Element 0 is the text before the first delimiter, so the loop starts at 1 and never
            ' checks it.
            subs = data.Split(ChrW(31))

            For i As Integer = 1 To subs.Length - 1

                ' An empty element comes from two delimiters in a row or from a delimiter at the
                ' end.
                If subs(i).Length = 0 Then
                    errstr = BelsaVik.MessageLanguage.getMessage( _
                        Me.GetType(), "เขตข้อมูล {0} เขตข้อมูลย่อยไม่ถูกต้อง", _
                        New Object() {tag})
                    dt.Clear()
                    Return errstr

                End If

                dr = dt.Select("subfield='" & subs(i).Substring(0, 1) & "'")

                If dr.Length = 0 Then

                    errstr = BelsaVik.MessageLanguage.getMessage( _
                        Me.GetType(), "เขตข้อมูล {0} ไม่มีเขตข้อมูลย่อย {1}", _
                        New Object() {tag, subs(i).Substring(0, 1)})
                    dt.Clear()
                    Return errstr

                End If

                ' A code with nothing after it, such as a lone "a", is rejected.
                If subs(i).Length < 2 Then

                    errstr = BelsaVik.MessageLanguage.getMessage( _
                        Me.GetType(), "เขตข้อมูล {0} เขตข้อมูลย่อย {1} ไม่ถูกต้อง", _
                        New Object() {tag, subs(i).Substring(0, 1)})
                    dt.Clear()
                    Return errstr

                End If

                ' The first and last positions of delimiter plus code differ only when the code
                ' occurs two or more times. That is an error only when the code's repeatable flag
                ' is "0".
                If data.IndexOf(ChrW(31) & subs(i).Substring(0, 1)) <> data.LastIndexOf(ChrW(31) & subs(i).Substring(0, 1)) And dr(0).Item("repeatable").ToString = "0" Then

                    errstr = BelsaVik.MessageLanguage.getMessage( _
                        Me.GetType(), "เขตข้อมูล {0} เขตข้อมูลย่อย {1} ไม่สามารถซ้ำได้", _
                        New Object() {tag, subs(i).Substring(0, 1)})
                    dt.Clear()
                    Return errstr
                End If

            Next
            dt.Clear()
        End If

        ' An empty string means the data passed every check. Empty data is not checked and also
        ' returns "".
        Return errstr

    End Function

#End Region

#Region " assistance func for public sub"


    ''' <summary>
    ''' Returns an item's barcode through DbExecute.GetResult. On error it shows a message and still
    ''' returns whatever GetResult produced.
    ''' </summary>
    Public Function SearchBarcode(ByVal itm As String) As String

        Dim subId As Integer = formID
        Dim tBar As String = ""

        strSQL = "select barcode from LIB_ITEM where itemid='" & itm & "'"
        Dim dtb As New DbExecute
        Dim Err As String

        tBar = dtb.GetResult(strSQL)
        Err = dtb.GetError
        If Err <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, subId, "1") & ControlChars.CrLf & Err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Return tBar

    End Function

    ''' <summary>
    ''' ค้นหาตัวบ่งชี้และเขตข้อมูลย่อย
    ''' </summary>
    ''' <param name="hid">holding id</param>
    ''' <param name="line">line number</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SearchSubfield(ByVal hid As String, ByVal line As String) As String()

        Dim subId As Integer = 16
        Dim txt() As String = {"", "", ""}

        strSQL = "select indicator1, indicator2, subfield "
        strSQL &= "from LIB_SRLTAGLIST "
        strSQL &= "where holdingid='" & hid & "' and linenumber=" & line

        Dim dtb As New DbExecute
        Dim Err As String = ""
        Dim dt As DataTable = dtb.GetRows(strSQL)
        Dim DR As DataRow
        If dt Is Nothing Then
            Err = dtb.GetError
            If Err <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, subId, "1") & ControlChars.CrLf & Err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End If
        Else
            ' A table that is returned must hold at least one row, because Rows(0) is read without
            ' a count check.
            DR = dt.Rows(0)
            txt(0) = DR.Item("indicator1").ToString
            txt(1) = DR.Item("indicator2").ToString
            txt(2) = DR.Item("subfield").ToString.Replace(ChrW(31), SubfieldCode).Replace(ChrW(30), "")
            DR = Nothing
            dt.Rows.Clear()
        End If

        Return txt

    End Function

#End Region

#Region " Supplement "

    ''' <summary>
    ''' Rebuilds the issue lines (863, 864 or 865) for one pattern line (853, 854 or 855) of a
    ''' holding. It reads the pattern line and the leader, deletes the old issue lines that carry
    ''' the same link number, loads the matching check-ins in orderno order, and writes new lines
    ''' through InsData. Each new line's subfield 8 is the link number, a dot, and a sequence
    ''' counted from 1.
    ''' </summary>
    Public Sub UpTag(ByVal hold As String, ByVal ln As Integer)

        Dim could As Boolean = True
        Dim subId As Integer = 17
        Dim pat As Integer = -1     'Pattern Start Row : เก็บตำแหน่งเริ่มต้นของการแสดงผลเมื่อเปลี่ยน Chronology
        Dim pats As Integer = -1     'Pattern Stop Row  : เก็บตำแหน่งสุดท้ายของการแสดงผลเมื่อเปลี่ยน Chronology
        ' This is the sequence part of subfield 8, and it goes up only when a line is actually
        ' inserted.
        Dim num As Integer      'Running number
        Dim rData As String, rTag As String, ic2 As String
        Dim ptn As String = ""
        Dim y As String, a As String, b As String, c As String, d As String
        Dim e As String, f As String, g As String, i As String, j As String
        Dim n As String, m As String, z As String, rc As String
        Dim tmp As String = ""
        Dim rNote As String = ""
        Dim ic1 As String = ""
        ' Value used for subfield p until a row has an item. After that, it keeps the last barcode
        ' looked up.
        Dim lds As String = "//"
        Dim pn2 As String = ""
        Dim leader As String
        Dim lastPtn As String = ""
        Dim dtSub As New DataTable
        Dim psub As String
        Dim ptag As String
        Dim pTmp As String = ""
        Dim err As String = ""

        Dim dtb As New DbExecute

        If dtb.OpenConn Then
            ' This local hides the class field. InsData and SearchBarcode, called inside the
            ' loops, still overwrite the field, which this method does not read.
            Dim strSQL As String = ""

            Dim cm As OracleCommand = dtb.Conn.CreateCommand()
            Try
                strSQL = "select tagid, subfield, indicator1 from LIB_SRLTAGLIST where holdingid='" & hold & "' and linenumber=" & ln
                ' A connection is opened before each query because the step before it ended with
                ' CloseConn.
                dtb.OpenConn()
                cm = New OracleCommand(strSQL, dtb.Conn)
                Dim dr1 As OracleDataReader = cm.ExecuteReader
                dr1.Read()
                If dr1.HasRows Then
                    ptag = dr1("tagid").ToString
                    psub = dr1("subfield").ToString.Replace(ChrW(31), SubfieldCode)
                    ' pn2 is the link number from the pattern line's subfield 8, taken after the
                    ' code letter. A subfield holding "81" gives "1".
                    pn2 = Trim(SplitSubF(psub, "8", 2))
                    ic1 = dr1("indicator1").ToString
                Else
                    ' Without a pattern line row, the method still goes on as tag 853 with link
                    ' number 1.
                    ptag = "853"
                    psub = ""
                    pn2 = "1"
                    ic1 = ""
                End If
                dtb.CloseConn()

                '---- add ในการตรวจสอบว่ามี บรรทัด Leader หรือไม่ 29/01/2551 -----
                strSQL = "select leader from LIB_SRLMARCHOLDING where holdingid='" & hold & "'"
                dtb.OpenConn()
                cm = New OracleCommand(strSQL, dtb.Conn)
                dr1 = cm.ExecuteReader
                dr1.Read()
                ' could is never changed from True, so this is a plain HasRows test.
                If dr1.HasRows = could Then
                    leader = dr1("leader").ToString
                Else
                    ' With no holding row, a 40-space leader is used, so position 17 reads as a
                    ' space.
                    leader = "                                        "
                End If
                dtb.CloseConn()

                ' Leader position 17 becomes indicator 1 of every generated line: 3, 4 and 5 are
                ' kept, and anything else becomes a space. The same value decides which of the
                ' loop groups below builds the lines.
                Select Case leader.Substring(17, 1)
                    Case "3"
                        rTag = "3"
                    Case "4"
                        rTag = "4"
                    Case "5"
                        rTag = "5"
                    Case Else
                        rTag = " "     '--- แก้เพิ่ม เพื่อรองรับ PRESERVE ---
                End Select


                ' Indicator 2 of the generated lines comes from the pattern line's indicator 1: 0
                ' gives 1, 1 or 2 give 0, and anything else gives a space. An indicator 2 of 0
                ' selects the loops that merge runs of check-ins into ranges.
                Select Case ic1
                    Case "0"
                        ic2 = "1"
                    Case "1", "2"
                        ic2 = "0"
                    Case Else
                        ic2 = " "
                End Select

                ' For any pattern tag other than these three, pTmp stays empty.
                Select Case ptag
                    Case "853"
                        pTmp = "863"
                    Case "854"
                        pTmp = "864"
                    Case "855"
                        pTmp = "865"
                End Select

                strSQL = "delete LIB_SRLTAGLIST "
                ' Removes the old issue lines whose link number, read as the text from character 3
                ' up to the first dot, equals pn2. A stored subfield 8 of "1.4" has link number 1.
                ' pn2 goes into the statement unquoted, so it has to be a number.
                strSQL &= "where holdingid='" & hold & "' and tagid='" & pTmp & "' and trim(substr(subfield,3,instr(subfield,'.',1)-3))=" & pn2
                dtb.OpenConn()
                cm = New OracleCommand(strSQL, dtb.Conn)
                cm.ExecuteNonQuery()
                dtb.CloseConn()

                ' Each pattern tag selects its own issue types. All three queries keep only
                ' checkstatus 29, 46 or 47, join in the status description and the pattern line,
                ' and sort by orderno then checkinid so that issues in sequence sit next to each
                ' other.
                Select Case ptag
                    Case "855"

                        strSQL = "select * "
                        strSQL &= "from LIB_SRLCHECKIN a, LIB_SRLSTATUS b, LIB_SRLTAGLIST c "
                        strSQL &= "where a.holdingid='" & hold & "' and issuetype in (54) and checkstatus in (29,46,47) "
                        strSQL &= "and tagline=" & ln & " and checkstatus=srlstsid and a.holdingid=c.holdingid and tagline=linenumber "
                        strSQL &= "order by orderno, checkinid"

                    Case "854"

                        strSQL = "select * "
                        strSQL &= "from LIB_SRLCHECKIN a, LIB_SRLSTATUS b, LIB_SRLTAGLIST c  "
                        strSQL &= "where a.holdingid='" & hold & "' and issuetype in (53) and checkstatus in (29,46,47) "
                        strSQL &= "and tagline=" & ln & " and checkstatus=srlstsid and a.holdingid=c.holdingid and tagline=linenumber "
                        strSQL &= "order by orderno, checkinid"

                    Case "853"

                        strSQL = "select * "
                        strSQL &= "from LIB_SRLCHECKIN a, LIB_SRLSTATUS b, LIB_SRLTAGLIST c "
                        strSQL &= "where a.holdingid='" & hold & "' and issuetype in (26,50,52,55) and checkstatus in (29,46,47) "
                        strSQL &= "and tagline=" & ln & " and checkstatus=srlstsid and a.holdingid=c.holdingid and tagline=linenumber "
                        strSQL &= "order by orderno, checkinid"

                End Select

                dtb.OpenConn()
                DA = New OracleDataAdapter(strSQL, dtb.Conn)
                ServDS = New DataSet
                DA.Fill(ServDS, "Check")
                dtb.CloseConn()

                dtSub = ServDS.Tables("Check")

                ' For the range-merging loops (indicator 2 of 0, leader value not 3), a blank row
                ' is appended, with "" in string columns and 0 elsewhere. A run is written only
                ' when a later row differs from it, so this row makes the last real run close.
                If rTag <> "3" And ic2 = "0" Then

                    Dim p As DataRow
                    p = dtSub.NewRow
                    For DtC As Integer = 0 To dtSub.Columns.Count - 1
                        p(DtC) = IIf(dtSub.Columns(DtC).DataType Is GetType(System.String), "", 0)
                    Next

                    dtSub.Rows.Add(p)

                End If

                ' Each piece starts as a space, a subfield letter and "0". DelData drops subfields
                ' whose value is "0", so levels missing from a row's pattern disappear. A piece is
                ' overwritten only when that row's pattern has the subfield, so a value from one
                ' row carries on into later rows.
                y = " " & SubfieldCode & "a0"
                a = " " & SubfieldCode & "b0"
                b = " " & SubfieldCode & "c0"
                c = " " & SubfieldCode & "d0"
                d = " " & SubfieldCode & "e0"
                e = " " & SubfieldCode & "f0"
                f = " " & SubfieldCode & "i0"
                g = " " & SubfieldCode & "j0"
                i = " " & SubfieldCode & "k0"
                j = " " & SubfieldCode & "l0"

                num = 1

                ' For leader value 3, both inner loops build the same line from subfields a, i and
                ' z. Each row becomes one line unless its text after subfield 8 equals that of the
                ' previous inserted line.
                If rTag = "3" Then
                    If ic2 = "1" Or ic2 = " " Then
                        For Row As Integer = 0 To dtSub.Rows.Count - 1
                            With dtSub.Rows(Row)
                                rc = .Item("checkstatus").ToString

                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "a") > -1 Then
                                    y = " " & SubfieldCode & "a" & .Item("enumlev1").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "i") > -1 Then
                                    f = " " & SubfieldCode & "i" & .Item("chrolev1").ToString
                                End If
                                n = " " & SubfieldCode & "z" & .Item("note").ToString
                                z = " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString
                            End With

                            ' The status description becomes a second subfield z unless
                            ' checkstatus is 29 or 47.
                            If rc <> "29" And rc <> "47" Then
                                n = n & z
                            End If

                            rData = SubfieldCode & "8" & pn2 & "." & num & y & f & n
                            'ถ้าละเมิด Control ให้ไม่ Insert
                            If lastPtn <> rData.Substring(rData.IndexOf(SubfieldCode, 2)) Then
                                InsData(hold, pTmp, rTag, ic2, DelData(rData))
                                num = num + 1
                                lastPtn = rData.Substring(rData.IndexOf(SubfieldCode, 2))
                            End If
                        Next
                    Else
                        For Row As Integer = 0 To dtSub.Rows.Count - 1
                            With dtSub.Rows(Row)
                                rc = .Item("checkstatus").ToString

                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "a") > -1 Then
                                    y = " " & SubfieldCode & "a" & .Item("enumlev1").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "i") > -1 Then
                                    f = " " & SubfieldCode & "i" & .Item("chrolev1").ToString
                                End If
                                n = " " & SubfieldCode & "z" & .Item("note").ToString
                                z = " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString
                            End With

                            If rc <> "29" And rc <> "47" Then
                                n = n & z
                            End If

                            rData = SubfieldCode & "8" & pn2 & "." & num & y & f & n

                            If lastPtn <> rData.Substring(rData.IndexOf(SubfieldCode, 2)) Then
                                InsData(hold, pTmp, rTag, ic2, DelData(rData))
                                num = num + 1
                                lastPtn = rData.Substring(rData.IndexOf(SubfieldCode, 2))
                            End If
                        Next
                    End If

                ElseIf rTag = "5" Then

                    ' Leader value 5 adds subfield p holding the item's barcode, or "//", and uses
                    ' all six enumeration and four chronology levels. With indicator 2 of 1 or
                    ' space, every row becomes its own line with no repeat check.
                    If ic2 = "1" Or ic2 = " " Then
                        For Row As Integer = 0 To dtSub.Rows.Count - 1

                            With dtSub.Rows(Row)
                                rc = .Item("checkstatus").ToString
                                If .Item("itemid").ToString <> "" Then
                                    ' SearchBarcode shows its own message on failure and may
                                    ' return an empty barcode, which would then appear as an empty
                                    ' subfield p.
                                    lds = SearchBarcode(.Item("itemid").ToString)
                                End If

                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "a") > -1 Then
                                    y = " " & SubfieldCode & "a" & .Item("enumlev1").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "b") > -1 Then
                                    a = " " & SubfieldCode & "b" & .Item("enumlev2").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "c") > -1 Then
                                    b = " " & SubfieldCode & "c" & .Item("enumlev3").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "d") > -1 Then
                                    c = " " & SubfieldCode & "d" & .Item("enumlev4").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "e") > -1 Then
                                    d = " " & SubfieldCode & "e" & .Item("enumlev5").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "f") > -1 Then
                                    e = " " & SubfieldCode & "f" & .Item("enumlev6").ToString
                                End If

                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "i") > -1 Then
                                    f = " " & SubfieldCode & "i" & .Item("chrolev1").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "j") > -1 Then
                                    g = " " & SubfieldCode & "j" & .Item("chrolev2").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "k") > -1 Then
                                    i = " " & SubfieldCode & "k" & .Item("chrolev3").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "l") > -1 Then
                                    j = " " & SubfieldCode & "l" & .Item("chrolev4").ToString
                                End If

                                m = " " & SubfieldCode & "p" & lds
                                n = " " & SubfieldCode & "z" & .Item("note").ToString
                                z = " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString
                            End With

                            If rc <> "29" And rc <> "47" Then
                                n = n & z
                            End If

                            rData = SubfieldCode & "8" & pn2 & "." & num & y & a & b & c & d & e & f & g & i & j & m & n

                            InsData(hold, pTmp, rTag, ic2, DelData(rData))
                            num = num + 1

                        Next
                    Else
                        ' With indicator 2 of 0, rows in sequence are merged. pat marks the first
                        ' row of the current run and pats its last row. A run ends when the
                        ' subfield a text plus notes changes, or when orderno is not one more than
                        ' the previous row's orderno.
                        For Row As Integer = 0 To dtSub.Rows.Count - 1

                            Dim cc As Integer, c2 As Integer
                            With dtSub.Rows(Row)
                                rc = .Item("checkstatus").ToString
                                If .Item("itemid").ToString <> "" Then
                                    lds = SearchBarcode(.Item("itemid").ToString)
                                End If

                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "a") > -1 Then
                                    y = " " & SubfieldCode & "a" & .Item("enumlev1").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "b") > -1 Then
                                    a = " " & SubfieldCode & "b" & .Item("enumlev2").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "c") > -1 Then
                                    b = " " & SubfieldCode & "c" & .Item("enumlev3").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "d") > -1 Then
                                    c = " " & SubfieldCode & "d" & .Item("enumlev4").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "e") > -1 Then
                                    d = " " & SubfieldCode & "e" & .Item("enumlev5").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "f") > -1 Then
                                    e = " " & SubfieldCode & "f" & .Item("enumlev6").ToString
                                End If

                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "i") > -1 Then
                                    f = " " & SubfieldCode & "i" & .Item("chrolev1").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "j") > -1 Then
                                    g = " " & SubfieldCode & "j" & .Item("chrolev2").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "k") > -1 Then
                                    i = " " & SubfieldCode & "k" & .Item("chrolev3").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "l") > -1 Then
                                    j = " " & SubfieldCode & "l" & .Item("chrolev4").ToString
                                End If

                                m = " " & SubfieldCode & "p" & lds
                                n = " " & SubfieldCode & "z" & .Item("note").ToString
                                z = " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString
                            End With

                            ' This branch also keeps the description out of the notes for status
                            ' 48.
                            If rc <> "29" And rc <> "47" And rc <> "48" Then
                                n = n & z
                            End If

                            rData = SubfieldCode & "8" & pn2 & "." & num & y & a & b & c & d & e & f & g & i & j & m & n

                            ' cc is the previous row's orderno (0 for the first row) and c2 this
                            ' row's orderno. A step from 4 to 6 breaks the run even when the text
                            ' is the same.
                            If Row <> 0 Then
                                cc = CType(dtSub.Rows(Row - 1)("orderno"), Integer)
                            Else
                                cc = 0
                            End If

                            c2 = CType(dtSub.Rows(Row)("orderno"), Integer)

                            ' The first change sets pat to this row. A later change closes the run
                            ' that ended on the previous row by setting pats.
                            If lastPtn <> y & n Then
                                If pat = -1 Then
                                    pat = Row
                                Else
                                    pats = Row - 1
                                End If
                                lastPtn = y & n
                            Else
                                If cc <> 0 And (Not cc + 1 = c2) Then
                                    If pat = -1 Then
                                        pat = Row
                                    Else
                                        pats = Row - 1
                                    End If
                                End If
                            End If

                            ' Trace with ordernos 1, 2, 3 sharing the same volume and note, then
                            ' the blank row. Row 0 sets pat to 0. Rows 1 and 2 match and follow in
                            ' sequence. The blank row differs, so pats becomes 2, rows 0 to 2 are
                            ' written as one range, and pat moves to the blank row.
                            If pat <> -1 And pats <> -1 Then

                                ' A run that would end on the very last row is shortened by one,
                                ' so the final row (the blank row when one was added) never joins
                                ' a range.
                                If pats = dtSub.Rows.Count - 1 Then
                                    pats = pats - 1
                                End If


                                ' A run of two or more rows becomes one line: Combind builds the
                                ' ranges, subfield p is "//", and the notes come from the first
                                ' row.
                                If pats <> pat Then
                                    With dtSub.Rows(pat)
                                        '--- ลบในเดียวกัน ---
                                        rNote = " " & SubfieldCode & "p//"
                                        rNote += " " & SubfieldCode & "z" & .Item("note").ToString
                                        If .Item("checkstatus").ToString <> "29" And .Item("checkstatus").ToString <> "47" Then
                                            rNote += " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString
                                        End If
                                    End With

                                    rData = SubfieldCode & "8" & pn2 & "." & num
                                    ' Combind reads columns by position. It therefore depends on
                                    ' the column order that the select * over the three joined
                                    ' tables produces.
                                    rData = Combind(rData, dtSub, pat, pats) & rNote

                                    InsData(hold, pTmp, rTag, ic2, DelData(rData))
                                    num = num + 1
                                Else
                                    ' A run of a single row is written from that row's own values
                                    ' and barcode.
                                    rData = SubfieldCode & "8" & pn2 & "." & num
                                    With dtSub.Rows(pat)
                                        rc = .Item("checkstatus").ToString
                                        If .Item("itemid").ToString <> "" Then
                                            lds = SearchBarcode(.Item("itemid").ToString)
                                        End If

                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "a") > -1 Then
                                            rData = rData & " " & SubfieldCode & "a" & .Item("enumlev1").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "b") > -1 Then
                                            rData = rData & " " & SubfieldCode & "b" & .Item("enumlev2").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "c") > -1 Then
                                            rData = rData & " " & SubfieldCode & "c" & .Item("enumlev3").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "d") > -1 Then
                                            rData = rData & " " & SubfieldCode & "d" & .Item("enumlev4").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "e") > -1 Then
                                            rData = rData & " " & SubfieldCode & "e" & .Item("enumlev5").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "f") > -1 Then
                                            rData = rData & " " & SubfieldCode & "f" & .Item("enumlev6").ToString
                                        End If

                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "i") > -1 Then
                                            rData = rData & " " & SubfieldCode & "i" & .Item("chrolev1").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "j") > -1 Then
                                            rData = rData & " " & SubfieldCode & "j" & .Item("chrolev2").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "k") > -1 Then
                                            rData = rData & " " & SubfieldCode & "k" & .Item("chrolev3").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "l") > -1 Then
                                            rData = rData & " " & SubfieldCode & "l" & .Item("chrolev4").ToString
                                        End If

                                        rData = rData & " " & SubfieldCode & "p" & lds
                                        rData = rData & " " & SubfieldCode & "z" & .Item("note").ToString
                                        If rc <> "29" And rc <> "47" Then
                                            rData = rData & " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString
                                        End If

                                    End With

                                    InsData(hold, pTmp, rTag, ic2, DelData(rData))
                                    num = num + 1
                                End If


                                ' The row that ended the run becomes the first row of the next
                                ' one.
                                pat = Row
                                pats = -1

                            End If
                        Next

                    End If

                Else
                    ' Leader values 4 and space use all six enumeration and four chronology
                    ' levels, with no subfield p.
                    If ic2 = "1" Or ic2 = " " Then
                        For Row As Integer = 0 To dtSub.Rows.Count - 1
                            With dtSub.Rows(Row)
                                rc = .Item("checkstatus").ToString
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "a") > -1 Then
                                    y = " " & SubfieldCode & "a" & .Item("enumlev1").ToString
                                End If

                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "b") > -1 Then
                                    a = " " & SubfieldCode & "b" & .Item("enumlev2").ToString
                                End If

                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "c") > -1 Then
                                    b = " " & SubfieldCode & "c" & .Item("enumlev3").ToString
                                End If

                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "d") > -1 Then
                                    c = " " & SubfieldCode & "d" & .Item("enumlev4").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "e") > -1 Then
                                    d = " " & SubfieldCode & "e" & .Item("enumlev5").ToString
                                End If

                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "f") > -1 Then
                                    e = " " & SubfieldCode & "f" & .Item("enumlev6").ToString
                                End If
                                'chrolev#
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "i") > -1 Then
                                    f = " " & SubfieldCode & "i" & .Item("chrolev1").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "j") > -1 Then
                                    g = " " & SubfieldCode & "j" & .Item("chrolev2").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "k") > -1 Then
                                    i = " " & SubfieldCode & "k" & .Item("chrolev3").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "l") > -1 Then
                                    j = " " & SubfieldCode & "l" & .Item("chrolev4").ToString
                                End If

                                n = " " & SubfieldCode & "z" & .Item("note").ToString
                                z = " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString
                            End With

                            If rc <> "29" And rc <> "47" Then
                                n = n & z
                            End If

                            rData = SubfieldCode & "8" & pn2 & "." & num & y & a & b & c & d & e & f & g & i & j & n

                            InsData(hold, pTmp, rTag, ic2, DelData(rData))
                            num = num + 1

                        Next
                    Else
                        'ตัวบ่งชี้ = 0
                        For Row As Integer = 0 To dtSub.Rows.Count - 1

                            ' This uses the same run logic as the leader 5 branch, without the
                            ' barcode lookup or subfield p.
                            Dim cc As Integer, c2 As Integer

                            With dtSub.Rows(Row)
                                rc = .Item("checkstatus").ToString
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "a") > -1 Then
                                    y = " " & SubfieldCode & "a" & .Item("enumlev1").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "b") > -1 Then
                                    a = " " & SubfieldCode & "b" & .Item("enumlev2").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "c") > -1 Then
                                    b = " " & SubfieldCode & "c" & .Item("enumlev3").ToString
                                End If

                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "d") > -1 Then
                                    c = " " & SubfieldCode & "d" & .Item("enumlev4").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "e") > -1 Then
                                    d = " " & SubfieldCode & "e" & .Item("enumlev5").ToString
                                End If

                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "f") > -1 Then
                                    e = " " & SubfieldCode & "f" & .Item("enumlev6").ToString
                                End If

                                'chrolev#
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "i") > -1 Then
                                    f = " " & SubfieldCode & "i" & .Item("chrolev1").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "j") > -1 Then
                                    g = " " & SubfieldCode & "j" & .Item("chrolev2").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "k") > -1 Then
                                    i = " " & SubfieldCode & "k" & .Item("chrolev3").ToString
                                End If
                                If .Item("subfield").ToString.IndexOf(ChrW(31) & "l") > -1 Then
                                    j = " " & SubfieldCode & "l" & .Item("chrolev4").ToString
                                End If

                                n = " " & SubfieldCode & "z" & .Item("note").ToString
                                z = " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString
                            End With

                            If rc <> "29" And rc <> "47" And rc <> "48" Then
                                n = n & z
                            End If

                            rData = SubfieldCode & "8" & pn2 & "." & num & y & a & b & c & d & e & f & g & i & j & n

                            If Row <> 0 Then
                                cc = CType(dtSub.Rows(Row - 1)("orderno"), Integer)
                            Else
                                cc = 0
                            End If

                            c2 = CType(dtSub.Rows(Row)("orderno"), Integer)

                            If lastPtn <> y & n Then
                                If pat = -1 Then
                                    pat = Row
                                Else
                                    pats = Row - 1
                                End If
                                lastPtn = y & n
                            Else
                                If cc <> 0 And (Not cc + 1 = c2) Then
                                    If pat = -1 Then
                                        pat = Row
                                    Else
                                        pats = Row - 1
                                    End If
                                End If
                            End If

                            If pat <> -1 And pats <> -1 Then

                                If pats = dtSub.Rows.Count - 1 Then
                                    pats = pats - 1
                                End If


                                If pats <> pat Then             'กรณีที่ pattern Start <> Stop
                                    'ลบหมายเหตุ
                                    With dtSub.Rows(pat)

                                        '--- ลบในเดียวกัน ---
                                        rNote = " " & SubfieldCode & "z" & .Item("note").ToString
                                        If .Item("checkstatus").ToString <> "29" And .Item("checkstatus").ToString <> "47" Then
                                            rNote += " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString
                                        End If
                                    End With

                                    rData = SubfieldCode & "8" & pn2 & "." & num
                                    rData = Combind(rData, dtSub, pat, pats) & rNote
                                    InsData(hold, pTmp, rTag, ic2, DelData(rData))

                                    num = num + 1
                                Else                               'กรณีที่ pattern start = stop
                                    rData = SubfieldCode & "8" & pn2 & "." & num
                                    With dtSub.Rows(pat)

                                        rc = .Item("checkstatus").ToString
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "a") > -1 Then
                                            rData = rData & " " & SubfieldCode & "a" & .Item("enumlev1").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "b") > -1 Then
                                            rData = rData & " " & SubfieldCode & "b" & .Item("enumlev2").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "c") > -1 Then
                                            rData = rData & " " & SubfieldCode & "c" & .Item("enumlev3").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "d") > -1 Then
                                            rData = rData & " " & SubfieldCode & "d" & .Item("enumlev4").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "e") > -1 Then
                                            rData = rData & " " & SubfieldCode & "e" & .Item("enumlev5").ToString
                                        End If

                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "f") > -1 Then
                                            rData = rData & " " & SubfieldCode & "f" & .Item("enumlev6").ToString
                                        End If
                                        'chrolev#
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "i") > -1 Then
                                            rData = rData & " " & SubfieldCode & "i" & .Item("chrolev1").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "j") > -1 Then
                                            rData = rData & " " & SubfieldCode & "j" & .Item("chrolev2").ToString
                                        End If
                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "k") > -1 Then
                                            rData = rData & " " & SubfieldCode & "k" & .Item("chrolev3").ToString
                                        End If

                                        If .Item("subfield").ToString.IndexOf(ChrW(31) & "l") > -1 Then
                                            rData = rData & " " & SubfieldCode & "l" & .Item("chrolev4").ToString
                                        End If

                                        rData = rData & " " & SubfieldCode & "z" & .Item("note").ToString
                                        If rc <> "29" And rc <> "47" Then
                                            rData = rData & " " & SubfieldCode & "z" & .Item("srlstsdesc").ToString
                                        End If
                                    End With
                                    InsData(hold, pTmp, rTag, ic2, DelData(rData))
                                    num = num + 1
                                End If

                                pat = Row
                                pats = -1

                            End If
                        Next

                    End If
                End If

                ' Clearing the rows leaves an empty Check table in the shared ServDS. The next
                ' UpTag call replaces ServDS before it fills again.
                ServDS.Tables("Check").Rows.Clear()

            Catch ex As Exception
                ' An exception stops generation partway through. The old issue lines were already
                ' deleted, and any lines inserted before the failure stay.
                err = ex.Message
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, subId, "1") & ControlChars.CrLf & err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                dtb.CloseConn()
            End Try


        End If
        dtb.CloseConn()

    End Sub

    ''' <summary>
    ''' Keeps only the subfields whose trimmed value after the code letter is neither "0" nor empty,
    ''' and joins each kept piece as SubfieldCode + piece + space. Pieces for "81.2", "a5" and "b0"
    ''' keep the first two. Text before the first code is dropped.
    ''' </summary>
    Private Function DelData(ByVal dat As String) As String

        Dim d As String = ""
        ' CChar keeps only the first character of SubfieldCode, so the split assumes a
        ' one-character code.
        Dim s() As String = dat.Split(CChar(SubfieldCode))
        For i As Integer = 1 To s.Length - 1
            ' An empty piece, which comes from two codes in a row, makes Substring(1) throw.
            If Trim(s(i).Substring(1)) <> "0" And Trim(s(i).Substring(1)) <> "" Then
                d = d & SubfieldCode & s(i) & " "
            End If
        Next
        Return d
    End Function

    ''' <summary>
    ''' Inserts one tag line for a holding, with Data converted by Disp2Marc. The line number is
    ''' max(linenumber)+1 for that holding, worked out inside the insert. For a holding with no
    ''' lines yet, that expression is NULL.
    ''' </summary>
    Private Sub InsData(ByVal Hold As String, ByVal tagid As String, ByVal Ind1 As String, ByVal Ind2 As String, ByVal Data As String)

        Dim subId As Integer = 18
        Dim Err As String = ""

        Dim dtb As New DbExecute

        If dtb.OpenConn Then
            Try

                strSQL = "insert into LIB_SRLTAGLIST(holdingid, TAGID, INDICATOR1, INDICATOR2, SUBFIELD, LINENUMBER) "
                strSQL &= "values('" & Hold & "', '" & tagid & "', '" & Ind1 & "', '" & Ind2 & "', '"
                strSQL &= Disp2Marc(tagid, Data) & "', (select max(linenumber)+1 from LIB_SRLTAGLIST where holdingid='" & Hold & "'))"

                Comm = New OracleCommand(strSQL, dtb.Conn)
                Comm.ExecuteNonQuery()
                dtb.CloseConn()
            Catch ex As Exception
                Err = ex.Message
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "01", formID, subId, "1") & ControlChars.CrLf & Err, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                dtb.CloseConn()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Builds the range text for rows minv to maxv. Subfield a comes from the first row, then
    ''' levels b to f from columns 9 to 13 and levels i to l from columns 17 to 20. Within each
    ''' group, equal levels are written once. The first level that differs is written as first-last,
    ''' every lower level is taken from the last row only, and the group stops there. For example,
    ''' b=1, c=3 against b=1, c=7 gives b1 c3-7.
    ''' </summary>
    Private Function Combind(ByVal dat As String, ByVal dt As DataTable, ByVal minv As Integer, ByVal maxv As Integer) As String

        ' Maps column positions to subfield letters. Only positions 8 to 13 and 17 to 20 are
        ' filled, and the loops assume those columns hold the enumeration and chronology levels.
        Dim sfs(20) As String
        For q As Integer = 0 To 20
            sfs(q) = ""
        Next

        sfs(8) = "a"
        sfs(9) = "b"
        sfs(10) = "c"
        sfs(11) = "d"
        sfs(12) = "e"
        sfs(13) = "f"
        sfs(17) = "i"
        sfs(18) = "j"
        sfs(19) = "k"
        sfs(20) = "l"


        ' Subfield a always comes from the first row's enumlev1 and is never written as a range.
        Dim txt As String = dat & " " & SubfieldCode & "a" & dt.Rows(minv)("enumlev1").ToString
        For t As Integer = 9 To 13
            If dt.Rows(minv)(t).ToString <> dt.Rows(maxv)(t).ToString Then
                txt &= " " & SubfieldCode & sfs(t) & dt.Rows(minv)(t).ToString & "-" & dt.Rows(maxv)(t).ToString

                For f As Integer = t + 1 To 13
                    txt &= " " & SubfieldCode & sfs(f) & dt.Rows(maxv)(f).ToString
                Next

                Exit For
            Else
                txt &= " " & SubfieldCode & sfs(t) & dt.Rows(minv)(t).ToString
            End If
        Next

        For t As Integer = 17 To 20
            If dt.Rows(minv)(t).ToString <> dt.Rows(maxv)(t).ToString Then
                txt &= " " & SubfieldCode & sfs(t) & dt.Rows(minv)(t).ToString & "-" & dt.Rows(maxv)(t).ToString

                For f As Integer = t + 1 To 20
                    txt &= " " & SubfieldCode & sfs(f) & dt.Rows(maxv)(f).ToString
                Next

                Exit For
            Else
                txt &= " " & SubfieldCode & sfs(t) & dt.Rows(minv)(t).ToString
            End If
        Next

        Return txt
    End Function

#End Region

#Region " Pattern and Reverse Pattern "
#Region " ส่วน Checkin "
    ''' <summary>
    ''' เปลี่ยน ค่าที่เก็บในฐานข้อมูล เป็น ค่าที่แสดงด้วย Object
    ''' </summary>
    ''' <param name="Input"></param>
    ''' <param name="Label"></param>
    ''' <param name="Lang"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ChangeDisplay(ByVal Input As String, ByVal Label As String, ByVal Lang As String) As String

        '------------------- variable declare and type --------------------
        Dim enMonth() As String = { _
            "Jan.", "Feb.", "Mar.", "Apr.", "May", "Jun.", _
            "Jul.", "Aug.", "Sep.", "Oct.", "Nov.", "Dec."}

        Dim thMonth() As String = { _
            "ม.ค.", "ก.พ.", "มี.ค.", "เม.ย.", "พ.ค.", "มิ.ย.", _
            "ก.ค.", "ส.ค.", "ก.ย.", "ต.ค.", "พ.ย.", "ธ.ค."}

        Dim Sea() As String = {"Spring", "Summer", "Autumn", "Winter"}
        Dim tmp As String = ""

        '----------------------- replace input unwanted char -------------------------
        Dim str As String = Input.Replace(ChrW(30), "").Replace(ChrW(31), "").Replace(" ", "").Replace("/", " / ").Replace("-", " - ").Replace(",", " , ")
        Dim lst() As String = str.Split(" "c)
        '------------- Loop for change value in chronology and paste the old value ------------------------------

        For i As Integer = 0 To lst.Length - 1

            If Not IsNumeric(lst(i)) Then
                tmp &= lst(i)
            Else

                ' CInt used as a condition is True for any non-zero number, so a 0 token is shown
                ' as "-".
                If CInt(lst(i)) Then                                'display date, month, year and check non zero

                    Select Case Label
                        ' With label (month), values 1 to 12 index the month-name arrays, using
                        ' Thai abbreviations when Lang is "tha". "1/2" gives "Jan./Feb.", and a
                        ' value above 12 throws.
                        Case "(month)"
                            Select Case Lang
                                Case "tha"

                                    tmp &= thMonth(CInt(lst(i)) - 1)
                                Case Else

                                    tmp &= enMonth(CInt(lst(i)) - 1)
                            End Select
                        Case "(season)"
                            ' Season codes 21 to 24 index the names after subtracting 21, so 23
                            ' gives Autumn. Any other number throws an index error.
                            tmp &= Sea(CInt(lst(i)) - 21)
                        Case Else                                   'set default to add old value
                            tmp &= lst(i)
                    End Select
                Else                                                'display zero value as -
                    tmp &= "-"
                End If
            End If
        Next

        Return tmp
    End Function

    ''' <summary>
    ''' กำหนดค่าให้กับ combobox
    ''' </summary>
    ''' <param name="CurLabel">ประเภท chronology เช่น day out of season</param>
    ''' <param name="HighLabel"></param>
    ''' <param name="HighValue">ค่าจาก Combobox ก่อนหน้า (maximum chronology = pyear)</param>
    ''' <param name="Obj">Combobox</param>
    ''' <param name="Ptn">pattern</param>
    ''' <param name="Ch1">chronology 1</param>
    ''' <param name="Ch2">chronology 2</param>
    ''' <param name="Lang">ภาษา</param>
    ''' <remarks></remarks>
    Public Sub SetChroValue(ByVal CurLabel As String, ByVal HighLabel As String, ByVal HighValue As String, ByRef Obj As ComboBox, _
        ByVal Ptn As String, ByVal Ch1 As String, ByVal Ch2 As String, ByVal Lang As String)

        ' Stored delimiters are turned into SubfieldCode so that the pattern can be split on that
        ' code.
        Dim pattern As String = Ptn.Replace(ChrW(31), SubfieldCode)     '--- Make Pattern ---
        Dim ypList As New ArrayList
        Dim tmp() As String = pattern.Replace(" ", "").Split(CChar(SubfieldCode))
        Dim tmpList As New ArrayList
        Dim lastedDisp As String


        ' Collects each subfield whose text starts with "yp". A piece shorter than two characters
        ' makes Substring throw.
        For i As Integer = 1 To tmp.Length - 1
            If tmp(i).Substring(0, 2) = "yp" Then
                ypList.Add(tmp(i))
            End If
        Next

        Obj.Items.Clear()

        ' Without any yp entry, the full default list for the label is offered: season codes 21 to
        ' 24, four quarters, twelve months, five weeks, or every day of the month that Ch1 and Ch2
        ' name.
        If ypList.Count = 0 Or pattern.IndexOf(SubfieldCode & "yp") = -1 Then

            Select Case CurLabel

                Case "(season)"
                    ' ฤดูกาล
                    tmpList.AddRange(New Object() {"21", "22", "23", "24"})

                Case "(quarter)"
                    ' ไตรมาส
                    tmpList.AddRange(New Object() {"01", "02", "03", "04"})

                Case "(month)"
                    ' เดือน
                    tmpList.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})

                Case "(week)"
                    ' สัปดาห์ ใน 1 เดือน
                    tmpList.AddRange(New Object() {"01", "02", "03", "04", "05"})

                Case "(day)"
                    ' day @ วัน
                    Dim nYear As Integer = CInt(Ch1.Split("-"c, "/"c)(0))
                    If Lang = "tha" Then nYear = nYear - 543
                    Dim nMonth As Integer = CInt(Ch2.Split("-"c, "/"c)(0))
                    Dim nTDays As Integer = DateTime.DaysInMonth(nYear, nMonth)
                    For d As Integer = 1 To nTDays
                        tmpList.Add(Format(d, "00"))
                    Next

            End Select

        Else

            For i As Integer = 0 To ypList.Count - 1

                ' The entries were collected because they start with "yp", so this test is always
                ' true.
                If ypList(i).ToString.Substring(1, 1) = "p" Then
                    Select Case CurLabel

                        Case "(season)"
                            ' ฤดูกาล
                            Select Case ypList(i).ToString.Substring(2, 1)
                                Case "s"
                                    tmpList.AddRange(ypList(i).ToString.Substring(3).Replace(" ", "").Split(","c))
                                Case Else
                                    tmpList.AddRange(New Object() {"21", "22", "23", "24"})
                            End Select

                        Case "(quarter)"
                            ' ไตรมาส
                            tmpList.AddRange(ypList(i).ToString.Substring(3).Replace(" ", "").Split(","c))

                        ' Kind m lists months directly. Kinds d and w whose first item is a
                        ' four-digit number offer the first two digits of each slash-separated
                        ' part, so "0115/0215" gives "01/02". Anything else falls back to all
                        ' twelve months.
                        Case "(month)"
                            ' เดือน
                            Select Case ypList(i).ToString.Substring(2, 1)
                                Case "m"
                                    tmpList.AddRange(ypList(i).ToString.Substring(3).Replace(" ", "").Split(","c))

                                Case "d", "w"
                                    Dim sb As String = ypList(i).ToString.Substring(3).Replace(" ", "").Split(","c, "/"c)(0)

                                    If sb.Length = 4 And IsNumeric(sb) Then
                                        For Each s1 As String In ypList(i).ToString.Substring(3).Replace(" ", "").Split(","c)
                                            Dim l As String = ""
                                            For Each s2 As String In s1.Replace(" ", "").Split("/"c)
                                                l += "/" & s2.Substring(0, 2)
                                            Next

                                            If l <> "" Then
                                                tmpList.Add(l.Substring(1))
                                            End If

                                        Next
                                    Else

                                        ' The jump lands inside Case Else so that both paths share
                                        ' the twelve-month list.
                                        GoTo ShowAll

                                    End If
                                Case Else
ShowAll:
                                    tmpList.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
                            End Select

                        ' Each comma item is matched against the months chosen in HighValue. A
                        ' numeric four-character part MMWW adds its last two digits when MM is
                        ' among HighValue's slash-separated values, so HighValue "02" and part
                        ' "0203" give "03". A six-character part adds characters 2 and 3 under the
                        ' same test. A non-numeric four-character part adds its first two
                        ' characters without any test.
                        Case "(week)"
                            ' สัปดาห์ ใน 1 เดือน
                            For Each s1 As String In ypList(i).ToString.Substring(3).Replace(" ", "").Split(","c)
                                Dim l As String = ""
                                For Each s2 As String In s1.Replace(" ", "").Split("/"c)

                                    Select Case s2.Length

                                        Case 4 ' เดือน ชิ้นเดียว
                                            If IsNumeric(s2) Then
                                                For Each s3 As String In HighValue.Replace(" ", "").Split("/"c)
                                                    If s2.Substring(0, 2) = s3 Then
                                                        l += "/" & s2.Substring(2)
                                                    End If
                                                Next
                                            Else
                                                l += "/" & s2.Substring(0, 2)
                                            End If

                                        Case 6
                                            For Each s3 As String In HighValue.Replace(" ", "").Split("/"c)
                                                If s2.Substring(0, 2) = s3 Then
                                                    l += "/" & s2.Substring(2, 2)
                                                End If
                                            Next

                                    End Select

                                Next
                                If l <> "" Then
                                    tmpList.Add(l.Substring(1))
                                End If

                            Next


                        ' Each item is expanded by DayDates over Ch1's years and Ch2's months. A
                        ' numeric two-character first part is added as written, and a non-numeric
                        ' one adds every generated date group. A numeric four-character part is
                        ' matched against HighValue, and a non-numeric one keeps groups whose week
                        ' count equals its first two characters. A six-character part keeps groups
                        ' whose month plus week count equals its first four characters.
                        Case "(day)"
                            ' day @ วัน


                            For Each s1 As String In ypList(i).ToString.Substring(3).Replace(" ", "").Split(","c)
                                Dim DayArr() As DayStruct = DayDates(s1, Ch2, Ch1, Lang)
                                Select Case s1.Replace(" ", "").Split("/"c)(0).Length

                                    Case 2 ' day
                                        If IsNumeric(s1.Replace(" ", "").Split("/"c)(0)) Then
                                            tmpList.Add(s1)
                                        Else
                                            For Each DayStr As DayStruct In DayArr
                                                tmpList.Add(DayStr.Dates)
                                            Next
                                        End If

                                    Case 4 ' Month
                                        If IsNumeric(s1.Replace(" ", "").Split("/"c)(0)) Then
                                            Dim l As String = ""
                                            For Each s2 As String In HighValue.Replace(" ", "").Split("/"c)
                                                If s1.Substring(0, 2) = s2 Then
                                                    l += "/" & s1.Substring(2)
                                                End If
                                            Next
                                            If l <> "" Then
                                                tmpList.Add(l.Substring(1))
                                            End If
                                        Else
                                            For Each DayStr As DayStruct In DayArr

                                                If DayStr.Weeks = s1.Substring(0, 2) Then
                                                    tmpList.Add(DayStr.Dates)
                                                End If

                                            Next

                                        End If

                                    Case 6 ' week
                                        For Each DayStr As DayStruct In DayArr
                                            If DayStr.Months & DayStr.Weeks = s1.Substring(0, 4) Then
                                                tmpList.Add(DayStr.Dates)
                                            End If
                                        Next

                                End Select
                            Next
                    End Select

                End If

            Next

        End If

        '------------------- Fix duplicate row ----------------------------------------------

        tmpList.Sort()

        ' Sorting puts equal strings next to each other, so comparing with the last added entry
        ' drops repeats. Nothing entries, such as the empty first element from DayDates, are
        ' skipped.
        lastedDisp = ""
        ' กรองข้อมูลซ้ำ
        For i As Integer = 0 To tmpList.Count - 1

            If Not tmpList(i) Is Nothing AndAlso tmpList(i).ToString <> lastedDisp Then
                Obj.Items.Add(tmpList(i).ToString)
                lastedDisp = tmpList(i).ToString
            End If

        Next

        '------------------- Show combine between chronology and enumerate -------------------
        If pattern.IndexOf(SubfieldCode & "yc") > -1 Then
            ' yc entries then replace matching items with their combined values.
            ShowComBind(Obj, CurLabel, pattern)
        End If

    End Sub

    ''' <summary>
    ''' Returns an array whose element 0 is always an empty DayStruct, followed by one element per
    ''' pass that found a date. Each pass over a month walks the slash-separated Day parts in order.
    ''' A numeric part just uses up one day. A weekday part finds the next day, from the current
    ''' position, whose weekday matches it.
    ''' </summary>
    Private Function DayDates(ByVal Day As String, ByVal Month As String, ByVal Year As String, ByVal Lang As String) As DayStruct()

        Dim LastD As String = ""
        Dim Tmp As String

        Dim StartDay As Integer = 1
        Dim StopDay As Integer
        Dim DayArr() As DayStruct
        ' The default element 0 stays in the result. Callers loop over it too, and its Dates is
        ' Nothing.
        ReDim DayArr(0)

        For Each y As String In Year.Replace(" ", "").Split("/"c)
            Dim tmpY As String = y
            If Lang = "tha" Then
                tmpY = (CInt(tmpY) - 543).ToString
            End If
            For Each M As String In Month.Replace(" ", "").Split("/"c)

                Dim tmpW As Integer = 0
                StartDay = 1
reGen:
                Tmp = ""
                For Each d As String In Day.Replace(" ", "").Split("/"c)

                    For StopDay = StartDay To DateTime.DaysInMonth(CInt(tmpY), CInt(M))

                        If IsNumeric(d) Then
                            Exit For ' by day
                        Else ' by week
                            ' Only the last two characters of a non-numeric part are used,
                            ' compared without case against the first two letters of the English
                            ' DayOfWeek name, such as "mo" for Monday. The parse string adds 543
                            ' to the year again, so it relies on the same culture as WeeksInYear.
                            d = d.Substring(d.Length - 2)
                            If LCase(CType(StopDay & "/" & M & "/" & CStr(CDbl(tmpY) + 543), Date).DayOfWeek.ToString.Substring(0, 2)) = LCase(d) Then
                                If LastD = "" Then LastD = LCase(d)
                                ' LastD is set once per call to the first weekday code matched, so
                                ' tmpW counts passes in which that weekday was found. Weeks thus
                                ' numbers occurrences of that weekday within the month.
                                If LastD = LCase(d) Then tmpW += 1
                                Tmp &= "/" & Format(StopDay, "00")
                                Exit For
                            End If
                        End If
                    Next
                    ' After a match the next part searches from the following day. After no match,
                    ' StartDay goes past the month's end, which stops further passes.
                    StartDay = StopDay + 1

                Next

                If Tmp <> "" Then

                    ReDim Preserve DayArr(DayArr.Length)
                    DayArr(DayArr.Length - 1) = New DayStruct

                    DayArr(DayArr.Length - 1).Years = Format(CInt(tmpY), "0000")
                    DayArr(DayArr.Length - 1).Months = Format(CInt(M), "00")
                    DayArr(DayArr.Length - 1).Weeks = Format(tmpW, "00")
                    DayArr(DayArr.Length - 1).Dates = Tmp.Substring(1) ' cut /
                End If

                ' While StartDay is still inside the month, another pass runs. For "mo" in a
                ' 31-day month that starts on a Monday, the passes give 01, 08, 15, 22 and 29 with
                ' Weeks 01 to 05. A final pass from day 30 finds nothing and ends the loop.
                If StartDay < DateTime.DaysInMonth(CInt(tmpY), CInt(M)) Then GoTo reGen

            Next
        Next

        Return DayArr

    End Function

    ''' <summary>
    ''' For each yc entry whose kind matches the label, every combo item contained in one of its
    ''' comma-separated values is replaced by that value. Items "01" and "02" with a value "01/02"
    ''' both become "01/02". The list is then sorted and adjacent duplicates are removed.
    ''' </summary>
    Private Sub ShowComBind(ByRef Obj As ComboBox, ByVal CurLabel As String, ByVal Ptn As String)

        Dim pattern As String = Ptn         '--- Make Pattern ---
        Dim ycList As New ArrayList
        Dim tmp() As String = pattern.Replace(" ", "").Split(CChar(SubfieldCode))
        Dim LastedDisp As String

        For i As Integer = 1 To tmp.Length - 1
            If tmp(i).Substring(0, 2) = "yc" Then
                ycList.Add(tmp(i))
            End If
        Next

        Dim ycType As String
        For i As Integer = 0 To ycList.Count - 1
            ycType = ycList(i).ToString.Substring(2, 1)

            ' s = Seasonal, m = Month, d = day
            If ycType = "s" And CurLabel = "(season)" Or ycType = "m" And CurLabel = "(month)" Or ycType = "d" And CurLabel = "(day)" Then
                For Each s As String In ycList(i).ToString.Substring(3).Replace(" ", "").Split(","c)
                    ' The loop walks backwards, so the values appended at the end are not tested
                    ' again in the same pass.
                    For j As Integer = Obj.Items.Count - 1 To 0 Step -1
                        If s.IndexOf(Obj.Items(j).ToString) > -1 Then
                            Obj.Items.RemoveAt(j)
                            Obj.Items.Add(s)
                        End If
                    Next
                Next
            End If

        Next

        Obj.Sorted = True

        '------------------- Fix duplicate row ----------------------------------------------
        LastedDisp = ""
        ' With Sorted on, equal items sit next to each other, and walking from the end removes all
        ' but one copy of each.
        For j As Integer = Obj.Items.Count - 1 To 0 Step -1
            Dim tmpc As String = Obj.Items(j).ToString
            If tmpc = LastedDisp Then
                Obj.Items.RemoveAt(j)
            Else
                LastedDisp = Obj.Items(j).ToString
            End If
        Next

    End Sub

    ''' <summary>
    ''' Cuts trailing punctuation. Walking back from the end, each character in the class (slash,
    ''' backslash, colon, comma, equals, open parenthesis, apostrophe, semicolon, pipe or space) is
    ''' cut off until another character is found, and the rest is trimmed. "Vol. 1 ;" gives "Vol.
    ''' 1", and an empty string stays empty.
    ''' </summary>
    Public Function subSymbol(ByVal ostr As String) As String

        Dim rtnstr As String = ostr
        Dim tmp() As Char = ostr.ToCharArray
        Dim i As Integer
        Dim r As New System.Text.RegularExpressions.Regex("[\/|\\|\:|\,|\=|\(|\'|\;|' ']")

        For i = ostr.Length - 1 To 0 Step -1
            If r.IsMatch(CStr(tmp(i))) Then
                rtnstr = ostr.Substring(0, i)
            Else
                Exit For
            End If
        Next

        Return Trim(rtnstr)

    End Function

#End Region
#End Region

#Region " Renew "
    Public Sub UpdateLeader(ByVal HoldID As String)
        '------------ Update Leader after Insert and Delete MARC while Accept Holding -----
        Dim leader As String = genLeader(HoldID)
        ' genLeader returns Nothing when its query gives no table, and then no update is written.
        If leader Is Nothing Then Exit Sub
        strSQL = "update LIB_SRLMARCHOLDING " & _
                 "set leader = '" & leader & "' where holdingid='" & HoldID & "'"
        Dim dtb As New DbExecute
        If dtb.OpenConn Then
            Comm = New OracleCommand(strSQL, dtb.Conn)
            Comm.ExecuteNonQuery()
            dtb.CloseConn()
        Else
            Exit Sub
        End If
        dtb.CloseConn()

    End Sub

    ''' <summary>
    ''' Restores one check-in's previous status and expected date from prevstatusdate, which holds
    ''' "status,date". When that field has fewer than two parts, the row gets status 28 and today's
    ''' server date as yyyyMMdd. For issuetype 50 the note is also cleared.
    ''' </summary>
    Public Sub UndoCheck(ByVal Chk As String)
        Dim cs() As String
        ' systemDate uses its own DbExecute, so it runs before this method opens its connection.
        Dim sdate As String = Format(systemDate(), "yyyyMMdd")

        strSQL = "select prevstatusdate, issuetype from LIB_SRLCHECKIN where checkinid=" & Chk
        Dim dtb As New DbExecute

        If Not dtb.OpenConn Then

            Exit Sub

        End If

        Comm = New OracleCommand(strSQL, dtb.Conn)
        DR = Comm.ExecuteReader
        DR.Read()
        If DR.HasRows = True Then
            cs = DR("prevstatusdate").ToString.Split(","c)
        Else
            ' Splitting an empty string gives one element, so a missing check-in row takes the
            ' status 28 branch.
            cs = "".Split(","c)
        End If

        If cs.Length < 2 Then
            strSQL = "update LIB_SRLCHECKIN set checkstatus=28, expectdate='" & sdate & "' where checkinid=" & Chk
        Else
            strSQL = "update LIB_SRLCHECKIN set checkstatus=" & cs(0) & ", expectdate='" & cs(1) & "' "
            ' This branch runs only after a row was read, so DR is still positioned on it here.
            If DR("issuetype").ToString = "50" Then
                strSQL &= ", note='' "
            End If
            strSQL &= "where checkinid=" & Chk
        End If

        Comm = New OracleCommand(strSQL, dtb.Conn)
        Comm.ExecuteNonQuery()
        dtb.CloseConn()

    End Sub

    ''' <summary>
    ''' ผูกรายการคงเหลือ หรือ Prepare รายการที่ รายการก่อนหน้าคืนมาครบ
    ''' หรือจำนวนฉบับคงเหลือมากกว่าหรือเท่ากับ เบอร์นี้
    ''' </summary>
    ''' <param name="hid"></param>
    ''' <param name="act"></param>
    ''' <remarks></remarks>
    Public Sub BindPrepare(ByVal hid As String, Optional ByVal act As ActType = ActType.Checkin)

        Dim Could As Boolean = True
        Dim Prep As String = "YES"

        '==== Check Prepare Method ค่าเริ่มต้น คือ YES
        strSQL = "select upper(value) value from LIB_PARAMETER where lower(key)=lower('AutoPrepareB')"
        Dim dtb As New DbExecute
        If Not dtb.OpenConn(dtb.Conn) Then
            Exit Sub
        End If

        Comm = New OracleCommand(strSQL, dtb.Conn)
        DR = Comm.ExecuteReader
        Do While DR.Read

            Prep = DR("value").ToString

        Loop

        DR.Close()
        dtb.CloseConn()

        If Prep = "NO" Then
            Exit Sub
        End If

        '=======================================

        Dim mincheck As Integer
        Dim maxcheck As Integer
        Dim NotCheck As Integer
        Dim IsCheck As Integer
        Dim BindDelay As Integer
        Dim IndexFlag As String
        Dim cm As Integer
        Dim Rst As Integer
        Dim Chk As Integer
        Dim LatePreCheckid As Integer
        Dim LatePredGate As String
        Dim readEnd As Integer

        NotCheck = 0 : IsCheck = 0 : IndexFlag = "" : cm = 0
        strSQL = "select binddelay, indexingflag from LIB_SRLMARCHOLDING where holdingid='" & hid & "'"
        If Not dtb.OpenConn(dtb.Conn) Then
            Exit Sub
        End If

        Comm = New OracleCommand(strSQL, dtb.Conn)
        DR = Comm.ExecuteReader
        DR.Read()
        ' Could is always True, so this is a HasRows test. Without a holding row, BindDelay
        ' becomes 0 and IndexFlag "0".
        If DR.HasRows = Could Then
            BindDelay = CType(DR("binddelay"), Integer)
            IndexFlag = DR("indexingflag").ToString
        Else
            BindDelay = 0
            IndexFlag = "0"
        End If
        dtb.CloseConn()

        strSQL = "select checkinid, groupbind, checkstatus, issuetype, idxfinishstatus "
        strSQL &= "from LIB_SRLCHECKIN where holdingid='" & hid & "' "
        ' Rows are sorted by numeric groupbind. The loops below then query this in-memory table
        ' with Compute and Select instead of more SQL.
        strSQL &= "order by to_number(groupbind), checkinid"
        If Not dtb.OpenConn(dtb.Conn) Then
            Exit Sub
        End If
        DA = New OracleDataAdapter(strSQL, dtb.Conn)
        ServDS = New DataSet
        DA.Fill(ServDS, "Chk")
        dtb.CloseConn()

        '--------- Get min and max GroupBind Number ---------
        mincheck = CInt(ServDS.Tables("Chk").Compute("min(groupbind)", ""))
        maxcheck = CInt(ServDS.Tables("Chk").Compute("max(groupbind)", ""))

        '--------- Auto Binding ---------
        Dim DoBind As Boolean = True
        ' The value is compared with "No" case-sensitively. Any other value, or no row, keeps
        ' DoBind True. DoBind chooses status 48 (True) or 46 (False) for prepared rows.
        strSQL = "select value from LIB_PARAMETER where key='AutoBinding'"
        If Not dtb.OpenConn(dtb.Conn) Then
            Exit Sub
        End If
        Comm = New OracleCommand(strSQL, dtb.Conn)
        DR = Comm.ExecuteReader
        Do While DR.Read
            Select Case DR("value").ToString
                Case "No"
                    DoBind = False
                Case Else
                    DoBind = True
            End Select

        Loop
        DR.Close()
        dtb.CloseConn()

        '-----------------------------
        If act = ActType.Checkin Then

            ' Checkin mode visits every group number from lowest to highest, including numbers
            ' with no rows.
            For i As Integer = mincheck To maxcheck

                ' A group is prepared only when none of its rows has a status outside 29, 46, 47
                ' and 48, and at least BindDelay status 29 rows exist in higher groups. With
                ' BindDelay 2, group 3 waits until two such rows exist above it.
                NotCheck = CInt(ServDS.Tables("Chk").Compute("count(checkinid)", "(checkstatus not in(29,46,47,48)) and groupbind=" & CStr(i)))
                IsCheck = CInt(ServDS.Tables("Chk").Compute("count(checkinid)", "checkstatus=29 and groupbind>" & CStr(i)))
                cm = CInt(ServDS.Tables("Chk").Compute("count(checkinid)", "idxfinishstatus<>45 and idxfinishstatus<>56 and groupbind=" & CStr(i)))

                If NotCheck = 0 And IsCheck >= BindDelay Then
                    'ตรวจสอบว่าเป็นการเพิ่มซ่อม 29/01/2551
                    Dim ddr As DataRow
                    Dim skipGroup As Boolean = False
                    ' For each status 29 row of issuetype 26 or 27 in the group, only the first
                    ' item row returned is checked. An item status other than 1 or 6 skips the
                    ' whole group.
                    For Each ddr In ServDS.Tables("Chk").Select("checkstatus=29 and issuetype in (26,27) and groupbind=" & CStr(i))
                        strSQL = "select itemstatusid as status from LIB_SRLCHECKINITEM a, LIB_ITEM b "
                        strSQL &= "where a.itemid=b.itemid and checkinid=" & ddr("checkinid").ToString
                        If Not dtb.OpenConn(dtb.Conn) Then
                            Exit Sub
                        End If
                        Comm = New OracleCommand(strSQL, dtb.Conn)
                        DR = Comm.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            If DR("status").ToString <> "1" And DR("status").ToString <> "6" Then
                                skipGroup = True
                            End If
                        End If
                        DR.Close()
                        If skipGroup Then Exit For
                    Next

                    If skipGroup Then Continue For
                    ' When IndexFlag is not "0", any row counted in cm (idxfinishstatus other than
                    ' 45 and 56) also skips the group.
                    If IndexFlag <> "0" And cm > 0 Then Continue For

                    Rst = 0

                    '-------- Prepare ---------------------

                    Chk = genBindID()

                    ' genBindID, called just before this, replaced strSQL and Comm, so the insert
                    ' is built after that call. The new binding id is the table's maximum plus
                    ' one.
                    strSQL = "insert into LIB_SRLBINDING(BINDID,HOLDINGID) " & _
                            "values('" & Chk & "', '" & hid & "')"
                    If Not dtb.OpenConn(dtb.Conn) Then
                        Exit Sub
                    End If
                    Comm = New OracleCommand(strSQL, dtb.Conn)
                    Comm.ExecuteNonQuery()
                    dtb.CloseConn()

                    ' Only status 29 rows of issuetype 26 in group i move to the prepared status
                    ' and get the new binding id. Rst receives how many rows changed.
                    strSQL = "update LIB_SRLCHECKIN set checkstatus=" & IIf(DoBind, 48, 46).ToString & ", bindid='" & Chk & "' "
                    strSQL &= "where holdingid='" & hid & "' and groupbind=" & CStr(i) & " and checkstatus=29 and issuetype in (26)"

                    If Not dtb.OpenConn(dtb.Conn) Then
                        Exit Sub
                    End If
                    Comm = New OracleCommand(strSQL, dtb.Conn)
                    Rst = Comm.ExecuteNonQuery()
                    dtb.CloseConn()

                    '4 dec 2009 เพิ่มในส่วน ของการ Prepareb ถ้าอัตโนมัติ ให้ตรวจสอบรายังไม่คืน ว่า ฉบับล่าสุดยังไม่คืน เพิ่อทำการ ลงทะเบียน ซ่อม อัตโนมติ
                    If Rst > 0 And DoBind = True Then

                        'ค้นหา เลขที่ ล่าสุด ที่ยังไม่คืน ของ เลข groupbind ปัจจุบัน แล้ว insert เลขใหม่ ด้วย issuetype = 50
                        LatePreCheckid = genCheckID()
                        ' Reads the row with the group's highest orderno. The outer match uses
                        ' orderno alone, so ordernos are expected to be unique within a holding,
                        ' and Read assumes a row exists.
                        strSQL = "select a.expectdate, a.receivedate, orderno, tagline, indexingflag from LIB_SRLCHECKIN a, LIB_SRLMARCHOLDING b "
                        strSQL &= "where a.holdingid='" & hid & "' and a.holdingid=b.holdingid and orderno="
                        strSQL &= "(select max(orderno) from LIB_SRLCHECKIN where holdingid='" & hid & "' and groupbind=" & CStr(i) & " )"

                        If Not dtb.OpenConn(dtb.Conn) Then
                            Exit Sub
                        End If
                        Comm = New OracleCommand(strSQL, dtb.Conn)
                        DR = Comm.ExecuteReader
                        DR.Read()
                        LatePredGate = DR("expectdate").ToString
                        Dim LateReceiveDate As String = DR("receivedate").ToString
                        Dim LatetagArray As String = DR("tagline").ToString
                        Dim LateOrderno As Integer = CType(DR("orderno"), Integer)
                        ' The summary row's idxfinishstatus is always 56.
                        Dim IdxStatus As Integer = 56
                        dtb.CloseConn()

                        'ให้ใช้ pattern ตัวสุดท้าย ของ ตัวก่อน จะได้ไม่ งง ใน ส่วนการรับ
                        '9 feb 2009 เปลี่ยน ให้ mintag ดึง pattern ล่าสุด ของตัวนี้ แทน
                        'mintag-------------Start
                        strSQL = "select enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, "
                        strSQL &= "chrolev1, chrolev2, chrolev3, chrolev4, orderno from LIB_SRLCHECKIN "
                        strSQL &= "where holdingid='" & hid & "' and "
                        strSQL &= "("
                        ' Fetches the lowest and highest orderno rows among the group's rows just
                        ' prepared, sorted so that index 0 is the lowest. With a single row, both
                        ' indexes below point to it.
                        strSQL &= "orderno=(select max(orderno) from LIB_SRLCHECKIN where checkstatus=48 and groupbind=" & CStr(i) & " and holdingid='" & hid & "' and issuetype in (26)) "
                        strSQL &= "or "
                        strSQL &= "orderno=(select min(orderno) from LIB_SRLCHECKIN where checkstatus=48 and groupbind=" & CStr(i) & " and holdingid='" & hid & "' and issuetype in (26)) "
                        strSQL &= ") "
                        strSQL &= "order by orderno"

                        If Not dtb.OpenConn(dtb.Conn) Then
                            Exit Sub

                        End If

                        DA = New OracleDataAdapter(strSQL, dtb.Conn)

                        DA.Fill(ServDS, "MinMaxChk")
                        dtb.CloseConn()


                        Dim maxarray(5) As String
                        Dim minarray(3) As String
                        Dim fldname(5) As String
                        Dim fldname2l(3) As String
                        Dim dtr As DataTable
                        Dim minfld As Integer
                        Dim maxval As Integer
                        Dim minval As Integer

                        fldname(0) = "enumlev1"
                        fldname(1) = "enumlev2"
                        fldname(2) = "enumlev3"
                        fldname(3) = "enumlev4"
                        fldname(4) = "enumlev5"
                        fldname(5) = "enumlev6"
                        fldname2l(0) = "chrolev1"
                        fldname2l(1) = "chrolev2"
                        fldname2l(2) = "chrolev3"
                        fldname2l(3) = "chrolev4"
                        dtr = ServDS.Tables("MinMaxChk")
                        maxval = 0
                        minval = dtr.Rows.Count - 1

                        ' For each enumeration level, a non-zero value on the lowest row becomes
                        ' "low-high" when the highest row differs, or stays the single value
                        ' otherwise. A "0" on the lowest row stays "0". enumlev2 values 3 and 6
                        ' give "3-6".
                        For minfld = 0 To 5
                            If dtr.Rows(maxval).Item(fldname(minfld)).ToString <> "0" Then
                                If dtr.Rows(maxval).Item(fldname(minfld)).ToString <> dtr.Rows(minval).Item(fldname(minfld)).ToString Then
                                    maxarray(minfld) = dtr.Rows(maxval).Item(fldname(minfld)).ToString & "-" & dtr.Rows(minval).Item(fldname(minfld)).ToString
                                Else
                                    maxarray(minfld) = dtr.Rows(maxval).Item(fldname(minfld)).ToString

                                End If
                            Else
                                maxarray(minfld) = "0"
                            End If
                        Next

                        ' Chronology levels follow the same rule, so chrolev1 values 5 and 8 give
                        ' "5-8".
                        For minfld = 0 To 3
                            If dtr.Rows(maxval).Item(fldname2l(minfld)).ToString <> "0" Then
                                If dtr.Rows(maxval).Item(fldname2l(minfld)).ToString <> dtr.Rows(minval).Item(fldname2l(minfld)).ToString Then
                                    minarray(minfld) = dtr.Rows(maxval).Item(fldname2l(minfld)).ToString & "-" & dtr.Rows(minval).Item(fldname2l(minfld)).ToString
                                Else
                                    minarray(minfld) = dtr.Rows(maxval).Item(fldname2l(minfld)).ToString
                                End If
                            Else
                                minarray(minfld) = "0"
                            End If


                        Next
                        dtr = Nothing
                        ' The temporary table is removed so that the next prepared group can fill
                        ' MinMaxChk into ServDS again.
                        ServDS.Tables.Remove("MinMaxChk")
                        'mintag---end


                        '------------------------------------------------------------------------------
                        strSQL = "insert into LIB_SRLCHECKIN(CHECKINID, ITEMID, EXPECTDATE, ISSUETYPE, CHECKSTATUS, HOLDINGID, "
                        strSQL &= "IDXFINISHSTATUS, TAGLINE, ENUMLEV1, ENUMLEV2, ENUMLEV3, "
                        strSQL &= "ENUMLEV4, ENUMLEV5, ENUMLEV6, ENUMALT1, ENUMALT2, PREVSTATUSDATE, "
                        strSQL &= "CHROLEV1, CHROLEV2, CHROLEV3, CHROLEV4, CHROALT, NOTE, "
                        strSQL &= "BINDID, GROUPBIND, ORDERNO, RECEIVEDATE) "
                        ' The summary row gets a new checkinid, issuetype 50 and status 46. It
                        ' copies the expected date, received date, tagline and orderno from the
                        ' group's last row and stores the ranges just built with the new binding
                        ' id.
                        strSQL &= "values(" & LatePreCheckid & ", '', '" & LatePredGate & "', 50, 46, '" & hid & "', "
                        strSQL &= "'" & IdxStatus & "', " & LatetagArray & ", '" & maxarray(0) & "', '" & maxarray(1) & "', '" & maxarray(2) & "', "
                        strSQL &= "'" & maxarray(3) & "', '" & maxarray(4) & "', '" & maxarray(5) & "', '0', '0', '', '"
                        strSQL &= minarray(0) & "', '" & minarray(1) & "', '" & minarray(2) & "', '" & minarray(3) & "', '0', '', "
                        strSQL &= "'" & Chk & "', " & CStr(i) & ", " & CStr(LateOrderno) & ", '" & LateReceiveDate & "')"

                        If Not dtb.OpenConn(dtb.Conn) Then
                            Exit Sub
                        End If
                        Comm = New OracleCommand(strSQL, dtb.Conn)
                        Comm.ExecuteNonQuery()
                        dtb.CloseConn()

                        'ผูกเล่มเรียบร้อยแล้ว แทรกรายการให้รับ

                    End If



                End If

            Next

        Else

            ' Undo mode visits groups from highest to lowest. It acts only on groups that still
            ' have issuetype 26 rows whose status is outside 29, 46, 47 and 48.
            For i As Integer = maxcheck To mincheck Step -1

                NotCheck = CInt(ServDS.Tables("Chk").Compute("count(checkinid)", "(checkstatus not in(29,46,47,48)) and issuetype=26 and groupbind=" & CStr(i)))

                If NotCheck > 0 Then

                    ' With BindDelay 0, this group's own binding is undone. Otherwise the previous
                    ' group's binding is undone, and only while this group has fewer status 29
                    ' rows than BindDelay.
                    If BindDelay = 0 Then
                        Dim countbind As Integer

                        strSQL = "select count(distinct nvl(bindid,'0')) from LIB_SRLCHECKIN "
                        strSQL &= "where holdingid='" & hid & "' and groupbind=" & CStr(i) & " and issuetype=26"

                        If Not dtb.OpenConn(dtb.Conn) Then

                            Exit Sub

                        End If

                        Comm = New OracleCommand(strSQL, dtb.Conn)
                        countbind = CType(Comm.ExecuteScalar, Integer)
                        ' More than one distinct bindid, with null counted as '0', means the group
                        ' is spread over bindings, and it is left unchanged.
                        If countbind > 1 Then
                            dtb.CloseConn()
                        Else

                            dtb.CloseConn()
                            Dim laterpre As String = ""
                            Dim laterpreid As String = ""

                            strSQL = "select checkinid, bindid from LIB_SRLCHECKIN "
                            strSQL &= "where holdingid='" & hid & "' and groupbind=" & CStr(i) & " and checkstatus=46 and issuetype=50"

                            If Not dtb.OpenConn(dtb.Conn) Then

                                Exit Sub

                            End If

                            Comm = New OracleCommand(strSQL, dtb.Conn)
                            DR = Comm.ExecuteReader

                            ' HasRows is tested before Read, and only the first issuetype 50 row
                            ' with status 46 is used.
                            If DR.HasRows Then
                                DR.Read()
                                laterpre = DR("checkinid").ToString
                                laterpreid = DR("bindid").ToString
                            End If
                            dtb.CloseConn()


                            If laterpre <> "" Then


                                ' Undo puts the bound status 48 rows back to 29 and clears their
                                ' bindid, then deletes the summary row and the binding record.
                                ' laterpreid goes into the update unquoted, so it has to be
                                ' numeric.
                                strSQL = "update LIB_SRLCHECKIN set checkstatus=29, bindid='' "
                                strSQL &= "where holdingid='" & hid & "' and bindid=" & laterpreid & " and checkstatus=48 "

                                If Not dtb.OpenConn(dtb.Conn) Then

                                    Exit Sub

                                End If

                                Comm = New OracleCommand(strSQL, dtb.Conn)
                                Comm.ExecuteNonQuery()
                                dtb.CloseConn()

                                strSQL = "delete LIB_SRLCHECKIN where checkinid='" & laterpre & "'"

                                If Not dtb.OpenConn(dtb.Conn) Then

                                    Exit Sub

                                End If

                                Comm = New OracleCommand(strSQL, dtb.Conn)
                                Comm.ExecuteNonQuery()
                                dtb.CloseConn()

                                strSQL = "delete LIB_SRLBINDING where bindid='" & laterpreid & "'"

                                If Not dtb.OpenConn(dtb.Conn) Then

                                    Exit Sub

                                End If

                                Comm = New OracleCommand(strSQL, dtb.Conn)
                                Comm.ExecuteNonQuery()
                                dtb.CloseConn()
                            End If

                        End If

                    Else

                        Dim lastgroup As Object

                        ' Finds the largest groupbind below i in the loaded rows. The result is
                        ' DBNull when i is the lowest group.
                        lastgroup = ServDS.Tables("Chk").Compute("max(groupbind)", "groupbind<" & CType(i, String))

                        If lastgroup Is DBNull.Value Then
                            'ไม่ทำอะไร เดี๋ยวจะลบ prepare แรก

                        Else
                            ' readEnd counts group i's status 29 rows, and undo continues only
                            ' while that count is below BindDelay.
                            readEnd = CInt(ServDS.Tables("Chk").Compute("count(checkinid)", "(checkstatus in(29)) and groupbind=" & CStr(i)))
                            If readEnd < BindDelay Then
                                strSQL = "select count(distinct nvl(bindid,'0')) from LIB_SRLCHECKIN "
                                strSQL &= "where holdingid='" & hid & "' and groupbind=" & lastgroup.ToString & " and issuetype=26"

                                If Not dtb.OpenConn(dtb.Conn) Then

                                    Exit Sub

                                End If



                                Comm = New OracleCommand(strSQL, dtb.Conn)


                                If CInt(Comm.ExecuteScalar) > 1 Then
                                    dtb.CloseConn()
                                Else
                                    dtb.CloseConn()
                                    'หา prepare ของ ตัวก่อน


                                    If DoBind = Could Then
                                        'ถ้าอัตโนมัติจะลบ prepare no.2 ลบง่ายๆ

                                        Dim laterpre As String = ""
                                        Dim laterpreid As String = ""

                                        ' With automatic binding, the previous group's issuetype
                                        ' 50 summary row identifies the binding to undo, the same
                                        ' as in the BindDelay 0 case.
                                        strSQL = "select checkinid, bindid from LIB_SRLCHECKIN "
                                        strSQL &= "where holdingid='" & hid & "' and groupbind=" & lastgroup.ToString & " and checkstatus=46 and issuetype=50"
                                        If Not dtb.OpenConn(dtb.Conn) Then

                                            Exit Sub

                                        End If

                                        Comm = New OracleCommand(strSQL, dtb.Conn)
                                        DR = Comm.ExecuteReader

                                        If DR.HasRows Then
                                            DR.Read()
                                            laterpre = DR("checkinid").ToString
                                            laterpreid = DR("bindid").ToString
                                        End If
                                        dtb.CloseConn()


                                        If laterpre <> "" Then


                                            strSQL = "update LIB_SRLCHECKIN set checkstatus=29, bindid='' "
                                            strSQL &= "where holdingid='" & hid & "' and bindid=" & laterpreid & " and checkstatus=48 "

                                            If Not dtb.OpenConn(dtb.Conn) Then

                                                Exit Sub

                                            End If

                                            Comm = New OracleCommand(strSQL, dtb.Conn)
                                            Comm.ExecuteNonQuery()
                                            dtb.CloseConn()

                                            strSQL = "delete LIB_SRLCHECKIN where checkinid='" & laterpre & "'"

                                            If Not dtb.OpenConn(dtb.Conn) Then

                                                Exit Sub

                                            End If

                                            Comm = New OracleCommand(strSQL, dtb.Conn)
                                            Comm.ExecuteNonQuery()
                                            dtb.CloseConn()

                                            strSQL = "delete LIB_SRLBINDING where bindid='" & laterpreid & "'"

                                            If Not dtb.OpenConn(dtb.Conn) Then

                                                Exit Sub
                                            End If
                                            Comm = New OracleCommand(strSQL, dtb.Conn)
                                            Comm.ExecuteNonQuery()
                                            dtb.CloseConn()

                                        End If

                                    Else
                                        Dim laterpreid As String = ""

                                        ' Without automatic binding there is no summary row. The
                                        ' bindid of the first row returned for the previous group
                                        ' is used, and status 46 rows are reset.
                                        strSQL = "select bindid from LIB_SRLCHECKIN "
                                        strSQL &= "where holdingid='" & hid & "' and groupbind=" & lastgroup.ToString
                                        If Not dtb.OpenConn(dtb.Conn) Then

                                            Exit Sub

                                        End If

                                        Comm = New OracleCommand(strSQL, dtb.Conn)
                                        DR = Comm.ExecuteReader

                                        If DR.HasRows Then
                                            DR.Read()
                                            laterpreid = DR("bindid").ToString
                                        End If
                                        dtb.CloseConn()


                                        If laterpreid <> "" Then


                                            strSQL = "update LIB_SRLCHECKIN set checkstatus=29, bindid='' "
                                            strSQL &= "where holdingid='" & hid & "' and bindid=" & laterpreid & " and checkstatus=46 "

                                            If Not dtb.OpenConn(dtb.Conn) Then

                                                Exit Sub

                                            End If

                                            Comm = New OracleCommand(strSQL, dtb.Conn)
                                            Comm.ExecuteNonQuery()
                                            dtb.CloseConn()

                                            strSQL = "delete LIB_SRLBINDING where bindid='" & laterpreid & "'"

                                            If Not dtb.OpenConn(dtb.Conn) Then

                                                Exit Sub
                                            End If
                                            Comm = New OracleCommand(strSQL, dtb.Conn)
                                            Comm.ExecuteNonQuery()
                                            dtb.CloseConn()

                                        End If
                                    End If


                                End If

                            End If

                        End If


                    End If
                End If

            Next

        End If

        ' Only Chk is removed here. An early Exit Sub leaves Chk in ServDS until the next method
        ' replaces ServDS.
        ServDS.Tables.Remove("Chk")

    End Sub

    ''' <summary>
    ''' Copies the enumeration and chronology values of the holding's highest-orderno issuetype 26
    ''' check-in into the holding row. For pattern kind g or h (subfield w of that check-in's line),
    ''' it also moves the expected date forward one or two years and raises chrolev1.
    ''' </summary>
    Public Sub Renew(ByVal hid As String)

        Dim chktype As String = ""
        Dim expdate As String = ""
        Dim a1, a2, a3, a4, a5, a6, b1, b2, b3, b4, b5, b6, c As String


        '--- หา ch11,12 เดิม
        a1 = "0"
        a2 = "0"
        a3 = "0"
        a4 = "0"
        a5 = "0"
        a6 = "0"
        b1 = "0"
        b2 = "0"
        b3 = "0"
        b4 = "0"
        b5 = "0"
        b6 = "0"
        c = "0"

        strSQL = "select a.*, subfield from LIB_SRLCHECKIN a, LIB_SRLTAGLIST b "
        strSQL &= "where issuetype=26 and a.holdingid='" & hid & "' and a.holdingid=b.holdingid and tagline=linenumber and orderno="
        strSQL &= "(select max(to_number(orderno)) from LIB_SRLCHECKIN where issuetype=26 and holdingid='" & hid & "')"

        Dim dtb As New DbExecute
        If Not dtb.OpenConn Then
            Exit Sub
        End If

        Comm = New OracleCommand(strSQL, dtb.Conn)
        DR = Comm.ExecuteReader
        ' The holding needs at least one issuetype 26 check-in, because Read's result is not
        ' checked before the fields are read.
        DR.Read()
        a1 = DR("enumlev1").ToString
        a2 = DR("enumlev2").ToString
        a3 = DR("enumlev3").ToString
        a4 = DR("enumlev4").ToString
        a5 = DR("enumlev5").ToString
        a6 = DR("enumlev6").ToString
        b1 = DR("enumalt1").ToString
        b2 = DR("enumalt2").ToString
        b3 = DR("chrolev1").ToString
        b4 = DR("chrolev2").ToString
        b5 = DR("chrolev3").ToString
        b6 = DR("chrolev4").ToString
        c = DR("chroalt").ToString
        expdate = DR("expectdate").ToString
        chktype = SplitSubF(DR("subfield").ToString, "w", 2)

        dtb.CloseConn()

        'recalculate expected date
        Select Case chktype

            Case "g"
                ' Only the part of chrolev1 before the first / or - is used. A value "5-6" with
                ' kind g becomes 6, and with kind h it becomes 7.
                Dim t As Integer = CInt(b3.Split("/"c, "-"c)(0)) + 2 - 1 'เลขที่ + vol
                b3 = t.ToString

                ' dFormat gives dd/MM/yyyy text, which CType parses with the current culture
                ' before DateAdd adds the years.
                expdate = Format(DateAdd(DateInterval.Year, 1, CType(dFormat(expdate), DateTime)), "yyyyMMdd")

            Case "h"

                Dim t As Integer = CInt(b3.Split("/"c, "-"c)(0)) + 3 - 1 'เลขที่ + vol
                b3 = t.ToString
                expdate = Format(DateAdd(DateInterval.Year, 2, CType(dFormat(expdate), DateTime)), "yyyyMMdd")

        End Select

        strSQL = "update LIB_SRLMARCHOLDING set "
        strSQL &= "enumlev1='" & a1 & "', "
        strSQL &= "enumlev2='" & a2 & "', "
        strSQL &= "enumlev3='" & a3 & "', "
        strSQL &= "enumlev4='" & a4 & "', "
        strSQL &= "enumlev5='" & a5 & "', "
        strSQL &= "enumlev6='" & a6 & "', "
        strSQL &= "enumalt1='" & b1 & "', "
        strSQL &= "enumalt2='" & b2 & "', "
        strSQL &= "chrolev1='" & b3 & "', "
        strSQL &= "chrolev2='" & b4 & "', "
        strSQL &= "chrolev3='" & b5 & "', "
        strSQL &= "chrolev4='" & b6 & "', "
        strSQL &= "chroalt='" & c & "', "
        strSQL &= "expectdate='" & expdate & "', "
        ' oldchrolev2 gets chroalt and the four chronology levels joined by commas, level 4 first.
        strSQL &= "oldchrolev2='" & c & "," & b6 & "," & b5 & "," & b4 & "," & b3 & "', "
        strSQL &= "startpur='" & expdate & "' "
        strSQL &= "where holdingid='" & hid & "'"

        If Not dtb.OpenConn Then
            Exit Sub

        End If

        Comm = New OracleCommand(strSQL, dtb.Conn)
        Comm.ExecuteNonQuery()

        dtb.CloseConn()

    End Sub

#End Region

    ''' <summary>
    ''' Turns season codes into names when subfield x of the given line starts with a value from 21
    ''' to 24, so code "21/22" gives "Spring/Summer". Otherwise the code is returned unchanged.
    ''' Either way, subSymbol removes trailing punctuation. The result is "" when no connection
    ''' opens.
    ''' </summary>
    Public Function Season(ByVal code As String, ByVal hid As String, ByVal line As String) As String
        Dim rtnstr As String = ""
        Dim xs() As String
        Dim first As String
        ' Tokenises the same way as ChangeDisplay, so separators come out as their own tokens and
        ' are copied as written.
        Dim str As String = code.Replace(" ", "").Replace("-", " - ").Replace("/", " / ").Replace(",", " , ")
        Dim lst() As String = str.Split(" "c)
        strSQL = "select subfield from LIB_SRLTAGLIST where holdingid='" & hid & "' and linenumber=" & line
        Dim subf As String
        Dim dtb As New DbExecute
        If Not dtb.OpenConn(dtb.Conn) Then
            Return ""
        Else
            Comm = New OracleCommand(strSQL, dtb.Conn)
            DR = Comm.ExecuteReader
            DR.Read()
            If DR.HasRows = True Then
                subf = DR("subfield").ToString
            Else
                subf = ""
            End If
            DR.Close()

            If subf.IndexOf(ChrW(31) & "x") <> -1 Then
                xs = SplitSubF(subf, "x", 2).Split("-"c, "/"c, ","c)
                first = xs(0)
                If first <> "" Then
                    ' Only the first part of subfield x decides, and CDbl throws if that part is
                    ' not numeric.
                    If CDbl(first) >= 21 And CDbl(first) <= 24 Then
                        For k As Integer = 0 To lst.Length - 1
                            Select Case lst(k).ToString
                                Case "21"
                                    rtnstr &= "Spring"
                                Case "22"
                                    rtnstr &= "Summer"
                                Case "23"
                                    rtnstr &= "Autumn"
                                Case "24"
                                    rtnstr &= "Winter"
                                Case Else
                                    rtnstr &= lst(k)
                            End Select
                        Next
                    End If
                End If
            End If

            If rtnstr = "" Then rtnstr = code
            dtb.CloseConn()
            Return subSymbol(rtnstr)
        End If
    End Function

#Region " Order No "
    ''' <summary>
    ''' Makes room in a holding's orderno sequence by raising by one every other check-in at Order+1
    ''' and above (isInsDown True) or at Order and above (False). With Order 5 and isInsDown True,
    ''' ordernos 6 and 7 become 7 and 8, which frees 6. Row Chk is never moved.
    ''' </summary>
    Public Sub SP_UpdOrderNo(ByVal hid As String, ByVal Chk As Integer, ByVal Order As Integer, Optional ByVal isInsDown As Boolean = True)

        If isInsDown = True Then
            strSQL = "update LIB_SRLCHECKIN set orderno=to_number(orderno)+1 "
            strSQL &= "where holdingid='" & hid & "' and to_number(orderno)>=" & Order + 1 & " and checkinid<>" & Chk
        Else
            strSQL = "update LIB_SRLCHECKIN set orderno=to_number(orderno)+1 "
            strSQL &= "where holdingid='" & hid & "' and to_number(orderno)>=" & Order & " and checkinid<>" & Chk
        End If


        Dim dtb As New DbExecute
        If Not dtb.OpenConn Then

            Exit Sub
        End If

        Comm = New OracleCommand(strSQL, dtb.Conn)
        Comm.ExecuteNonQuery()
        dtb.CloseConn()

    End Sub

    ''' <summary>
    ''' Closes the gap after a removal: every check-in of the holding with orderno above Order moves
    ''' down by one. Chk plays no part in the query.
    ''' </summary>
    Public Sub SP_NewOrderNo(ByVal hid As String, ByVal Chk As Integer, ByVal Order As Integer)

        strSQL = "update LIB_SRLCHECKIN set orderno=to_number(orderno)-1 "
        strSQL &= "where holdingid='" & hid & "' and to_number(orderno)>" & Order

        Dim dtb As New DbExecute
        If Not dtb.OpenConn Then
            Exit Sub
        End If

        Comm = New OracleCommand(strSQL, dtb.Conn)
        Comm.ExecuteNonQuery()
        dtb.CloseConn()

    End Sub

#End Region

    ''' <summary>
    ''' Returns True when any check-in of the holding refers to this tag line. If the first
    ''' connection fails, it returns the default False.
    ''' </summary>
    Public Function isPtUse(ByVal hid As String, ByVal line As String) As Boolean

        strSQL = "select count(checkinid) from LIB_SRLCHECKIN "
        strSQL &= "where holdingid='" & hid & "' and tagline=" & line

        Dim dtb As New DbExecute

        If Not dtb.OpenConn Then
            Exit Function
        End If

        Comm = New OracleCommand(strSQL, dtb.Conn)
        Dim Cnt As Integer = CType(Comm.ExecuteScalar, Integer)
        If Cnt Then
            If dtb.OpenConn Then dtb.CloseConn()
            isPtUse = True
        Else
            If dtb.OpenConn Then dtb.CloseConn()
            isPtUse = False
        End If

    End Function

    ''' <summary>
    ''' Returns a new DataSet, also kept in the shared ServDS, whose loadpettern table lists the
    ''' title and every 853 line of the holding. Only bib records with bibstatusid 1, 2 or 3 are
    ''' included, and the DataSet is empty when the connection fails.
    ''' </summary>
    Public Function LoadPattern(ByVal hid As String) As DataSet

        ServDS = New DataSet

        strSQL = "select title, c.linenumber, c.tagid, c.subfield as patt, c.indicator1, c.indicator2 "
        strSQL &= "from LIB_SRLMARCHOLDING a, LIB_BIBFILTER b, LIB_SRLTAGLIST c "
        strSQL &= "where a.bibid=b.bibid and b.bibstatusid in (1, 2, 3) "
        strSQL &= "and a.holdingid=c.holdingid and a.holdingid='" & hid & "' and c.tagid='853'"
        Dim DB As New DbExecute

        If Not DB.OpenConn Then
            Return ServDS
        End If
        DA = New OracleDataAdapter(strSQL, DB.Conn)


        DA.Fill(ServDS, "loadpettern")

        DB.CloseConn()
        Return ServDS

    End Function

    ''' <summary>
    ''' Trims each item and keeps the first copy of each trimmed value in the original order, so {"
    ''' a", "b", "a "} gives {"a", "b"}. Matching is case-sensitive. Empty input gives an empty
    ''' array, and a Nothing element throws on Trim.
    ''' </summary>
    Public Function RemoveDuplicates(ByVal items As String()) As String()
        Dim noDupes As New ArrayList
        Dim strArr As String()
        For i As Integer = 0 To items.Length - 1
            If Not noDupes.Contains(items(i).Trim) Then noDupes.Add(items(i).Trim)
        Next
        strArr = New String(noDupes.Count - 1) {}
        noDupes.CopyTo(strArr)

        Return strArr
    End Function

    ''' <summary>
    ''' ค้นหา title จาก bibid ใน bibfilter
    ''' </summary>
    ''' <param name="id">Bib ID</param>
    ''' <param name="marcType">ประเภท Marc เหมือนกับถ้า เป็น holdingid bibid จะถูกซ่อน ID ไว้</param>
    ''' <returns></returns>
    ''' <remarks>ใช้โดย LIB_BIBFILTER</remarks>
    Public Function SearchTitle(ByVal id As String, ByVal marcType As SRLFunction.MarcType) As String
        Dim title As String = ""

        ' Bib finds the title directly, and Holding goes through the holding's bibid. Both keep
        ' only bibstatusid 1, 2 or 3 and return "" when nothing matches.
        If marcType = SRLFunction.MarcType.Bib Then

            strSQL = "select title from LIB_BIBFILTER "
            strSQL &= "where bibid='" & id & "' and bibstatusid in (1, 2, 3) "

        ElseIf marcType = SRLFunction.MarcType.Holding Then

            strSQL = "select title from LIB_BIBFILTER a, LIB_SRLMARCHOLDING b "
            strSQL &= "where a.bibid=b.bibid and holdingid='" & id & "' and a.bibstatusid in (1, 2, 3) "

        End If

        Dim dtb As New DbExecute
        If Not dtb.OpenConn Then
            Return title
        End If

        Comm = New OracleCommand(strSQL, dtb.Conn)
        DR = Comm.ExecuteReader
        DR.Read()
        If DR.HasRows = True Then
            title = DR("title").ToString
        Else
            title = ""
        End If
        dtb.CloseConn()
        Return title
    End Function

#Region " Geter "

    ''' <summary>
    ''' Maps a one-letter acquisition code to its wording. Any other value, including "", reads as
    ''' Purchase.
    ''' </summary>
    Public Function FullWordAcq(ByVal oAcq As String) As String
        Select Case oAcq
            Case "c"
                Return "Cooperative or consortial purchase"
            Case "d"
                Return "Deposit"
            Case "e"
                Return "Exchange"
            Case "f"
                Return "Free"
            Case "g"
                Return "Gift"
            Case "m"
                Return "Membership"
            Case "n"
                Return "Non-library purchase"
            Case "u"
                Return "Unknown"
            Case "z"
                Return "Other method of acquisition"
            Case Else
                Return "Purchase"
        End Select
    End Function

    ''' <summary>
    ''' Numeric text is returned as an Integer. Otherwise letters are added left to right, and when
    ''' a letter is worth more than the one before it, twice the earlier value is taken off to undo
    ''' its addition. "XIV" gives 10, then 11, then 11 - 2 + 5 = 14. An unknown letter reuses the
    ''' previous letter's value, or 0 at the start.
    ''' </summary>
    Public Function RomanToDigit(ByVal roman As String) As Integer
        Dim symb As Integer
        If IsNumeric(roman) Then Return CType(roman, Integer)

        roman = UCase(roman)
        RomanToDigit = 0
        Dim prev As Integer = 1000
        For i As Integer = 0 To roman.Length - 1
            Select Case roman(i)
                Case "I"c
                    symb = 1
                Case "V"c
                    symb = 5
                Case "X"c
                    symb = 10
                Case "L"c
                    symb = 50
                Case "C"c
                    symb = 100
                Case "D"c
                    symb = 500
                Case "M"c
                    symb = 1000
            End Select
            If prev < symb Then RomanToDigit = RomanToDigit - (2 * prev)
            prev = symb
            RomanToDigit = RomanToDigit + prev
        Next

    End Function

    ''' <summary>
    ''' Builds the Roman form from the thousands, hundreds, tens and ones digits, so 2468 gives MM,
    ''' CD, LX, VIII, which is "MMCDLXVIII". 0 gives "".
    ''' </summary>
    Public Function DigitToRoman(ByVal digit As Integer) As String
        Dim no As New Regex("[M|D|C|L|X|V|I]")
        If no.IsMatch(CType(digit, String)) Then Return CType(digit, String)
        Dim r As String = ""
        Dim i, j As Integer
        Dim ones() As String = {"I", "II", "III", "IV", "V", "VI", "VII", "VIII", "IX"}
        Dim tens() As String = {"X", "XX", "XXX", "XL", "L", "LX", "LXX", "LXXX", "XC"}
        Dim hons() As String = {"C", "CC", "CCC", "CD", "D", "DC", "DCC", "DCCC", "CM"}

        i = digit Mod 10
        ' Each subtraction leaves an exact multiple of ten, so dividing and storing back into an
        ' Integer gives the exact quotient.
        digit = (digit - i) / 10
        j = digit Mod 10
        digit = (digit - j) / 10
        Dim h As Integer = digit Mod 10
        digit = (digit - h) / 10
        For k As Integer = 1 To digit
            r = r & "M"
        Next
        If h Then r = r & hons(h - 1)
        If j Then r = r & tens(j - 1)
        If i Then r = r & ones(i - 1)

        Return r
    End Function

#Region " Running ID function "
    ''' <summary>
    ''' The next checkinid is the numeric maximum plus one, or 1 for an empty table. When no
    ''' connection opens, the function returns the default 0.
    ''' </summary>
    Public Function genCheckID() As Integer

        Dim tmp As Integer
        '-------------------------------------------------
        strSQL = "select nvl(max(to_number(checkinid)),0) from LIB_SRLCHECKIN"
        Dim dtb As New DbExecute
        If Not dtb.OpenConn(dtb.Conn) Then
            Exit Function
        Else
            Comm = New OracleCommand(strSQL, dtb.Conn)
            tmp = CType(Comm.ExecuteScalar, Integer) + 1
            dtb.CloseConn()
            Return tmp
        End If
        '-----------------------------------------------

    End Function

    ''' <summary>
    ''' Same rule as genCheckID, for template ids.
    ''' </summary>
    Public Function genTemplateID() As Integer

        Dim tmp As Integer
        '-------------------------------------------------
        strSQL = "select nvl(max(to_number(tmpid)),0) from LIB_SRLTEMPLATE"
        Dim dtb As New DbExecute
        If Not dtb.OpenConn(dtb.Conn) Then
            Exit Function
        Else
            Comm = New OracleCommand(strSQL, dtb.Conn)
            tmp = CType(Comm.ExecuteScalar, Integer) + 1
            dtb.CloseConn()
            Return tmp
        End If
        '-----------------------------------------------

    End Function

    ''' <summary>
    ''' Takes every holdingid without its first character, finds the largest, adds one and formats
    ''' the result as "h" plus eight digits, so a maximum of 00000041 gives "h00000042". substr
    ''' yields text, so max compares strings, which matches numeric order only while every id keeps
    ''' eight-digit padding. When no connection opens, the result is "0" without the prefix.
    ''' </summary>
    Public Function genHoldID() As String

        Dim mtmp As Integer = 0
        '-------------------------------------------------
        strSQL = "select nvl(max(substr(holdingid,2)),0) from LIB_SRLMARCHOLDING"
        Dim dtb As New DbExecute
        If Not dtb.OpenConn(dtb.Conn) Then
            Return mtmp.ToString
        Else
            Comm = New OracleCommand(strSQL, dtb.Conn)
            mtmp = CType(Comm.ExecuteScalar, Integer) + 1
            dtb.CloseConn()
            Return "h" & Format(mtmp, "00000000")
        End If
        '-----------------------------------------------

    End Function

    ''' <summary>
    ''' Same scheme as genHoldID, for journal index ids with prefix "j".
    ''' </summary>
    Public Function genJmarcID() As String

        Dim mtmp As Integer = 0
        '-------------------------------------------------
        strSQL = "select nvl(max(substr(JmarcID,2)),0) from LIB_SRLJMARCINDEX"
        Dim dtb As New DbExecute
        If Not dtb.OpenConn(dtb.Conn) Then
            Return mtmp.ToString
        Else
            Comm = New OracleCommand(strSQL, dtb.Conn)
            mtmp = CType(Comm.ExecuteScalar, Integer) + 1

            dtb.CloseConn()
            Return "j" & Format(mtmp, "00000000")
        End If
        '-----------------------------------------------

    End Function

    ''' <summary>
    ''' The next binding id is the numeric maximum plus one. BindPrepare uses it for each group it
    ''' prepares.
    ''' </summary>
    Public Function genBindID() As Integer

        Dim tmp As Integer
        '-------------------------------------------------
        strSQL = "select nvl(max(to_number(BINDID)),0) from LIB_SRLBINDING"
        Dim dtb As New DbExecute
        If Not dtb.OpenConn(dtb.Conn) Then
            Exit Function
        Else
            Comm = New OracleCommand(strSQL, dtb.Conn)
            tmp = CType(Comm.ExecuteScalar, Integer) + 1
            dtb.CloseConn()
            Return tmp
        End If
        '-----------------------------------------------

    End Function

    ''' <summary>
    ''' The next vendor binding id is the numeric maximum plus one, or 0 when no connection opens.
    ''' </summary>
    Public Function genVdBid(ByVal state As System.Data.ConnectionState) As Integer

        Dim tmp As Integer
        '-------------------------------------------------
        strSQL = "select nvl(max(to_number(BVDID)),0) from LIB_SRLBINDINGVENDOR"
        Dim dtb As New DbExecute
        If Not dtb.OpenConn(dtb.Conn) Then
            Exit Function
        Else
            Comm = New OracleCommand(strSQL, dtb.Conn)
            tmp = CType(Comm.ExecuteScalar, Integer) + 1
            dtb.CloseConn()
            Return tmp
        End If
        '-----------------------------------------------

    End Function

    ''' <summary>
    ''' The next groupbind for one holding is its maximum plus one, or 1 when the holding has no
    ''' check-ins.
    ''' </summary>
    Public Function genGroup(ByVal Hid As String) As Integer

        Dim tmp As Integer
        '-------------------------------------------------
        strSQL = "select nvl(max(groupbind),0) as gmax "
        strSQL &= "from LIB_SRLCHECKIN where holdingid='" & Hid & "'"
        Dim dtb As New DbExecute
        If Not dtb.OpenConn(dtb.Conn) Then
            Exit Function
        Else

            Comm = New OracleCommand(strSQL, dtb.Conn)
            tmp = CType(Comm.ExecuteScalar, Integer) + 1
            dtb.CloseConn()
            Return tmp
        End If
        '-----------------------------------------------

    End Function

    ''' <summary>
    ''' The next free line number for a holding is its maximum plus one. InsData works out the same
    ''' value inside its own insert.
    ''' </summary>
    Public Function genNewLine(ByVal hid As String) As Integer

        Dim ln As Integer
        '-------------------------------------------------

        strSQL = "select nvl(max(linenumber),0) from LIB_SRLTAGLIST where holdingid='" & hid & "'"
        Dim dtb As New DbExecute
        If Not dtb.OpenConn(dtb.Conn) Then

            Exit Function
        Else
            Comm = New OracleCommand(strSQL, dtb.Conn)
            ln = CType(Comm.ExecuteScalar, Integer) + 1
            dtb.CloseConn()
            Return ln
        End If
        '-----------------------------------------------

    End Function

#End Region

#End Region

End Class
