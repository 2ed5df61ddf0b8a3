Imports System.Text
Imports Oracle.ManagedDataAccess.Client
Imports System.Text.RegularExpressions
Imports BelsaVik
Imports BelsaVik.MARC4VB.MARC
Imports BelsaVik.MARC4VB.MARC.impl
Imports BelsaVik.Database
Imports BelsaVik.Library
Imports System.Globalization

Public Class SRLFunction
    Const formID As Integer = 15

    Dim i As Integer
    Dim dayofyear As Integer = 0
    ''' <summary>
    ''' Display delimiter for subfields, copied once from LibConfig in the constructor, so a later
    ''' change to LibConfig.SubfieldCode does not reach an existing instance. Every conversion to
    ''' and from Chr(31) goes through this value.
    ''' </summary>
    Dim SubfieldCode As String


    ''' <summary>
    ''' Scratch statement text shared by most methods. Each call overwrites it, so a method that
    ''' calls another one, such as BindPrepare calling genBindID, must build its next statement
    ''' again afterwards, as the code does.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' ServDS, DA, Comm and DR are shared scratch objects as well. BindPrepare keeps its "Chk"
    ''' table in ServDS for its whole group loop, so nothing it calls may replace ServDS.
    ''' </summary>
    Private ServDS As DataSet
    Private DT As DataTable
    Private DA As OracleDataAdapter
    Private Drow As DataRow
    Private Comm As OracleCommand
    Private DR As OracleDataReader


    ''' <summary>
    ''' Captures SubfieldCode at construction; every method that splits or rebuilds subfield text
    ''' relies on it.
    ''' </summary>
    Sub New()
        SubfieldCode = BelsaVik.Library.LibConfig.SubfieldCode
    End Sub

    ''' <summary>
    ''' Adds up the day counts of the twelve months, so 2024 gives 366 and 2023 gives 365. The year
    ''' must lie in 1–9999, or Date.DaysInMonth throws.
    ''' </summary>
    Function DaysInYear(ByVal years As Integer) As Integer
        Dim Days As Integer = 0

        'loop ได้จำนวนวันของปี
        For count As Integer = 1 To 12
            Days += Date.DaysInMonth(years, count)
        Next count
        Return Days
    End Function

    ''' <summary>
    ''' Counts the dates in the year that fall on the given weekday by testing every day of every
    ''' month. Example: 2024 starts on a Monday and has 366 days, which is 52 weeks plus a Monday
    ''' and a Tuesday, so the default call returns 53.
    ''' </summary>
    Function WeeksInYear(ByVal years As Integer, Optional ByVal days As DayOfWeek = DayOfWeek.Monday) As Integer
        Dim weekCount As Integer = 0
        Dim DaysInMonth As Integer
        'loop ได้จำนวนวันของปี
        For months As Integer = 1 To 12
            DaysInMonth = Date.DaysInMonth(years, months)

            For i As Integer = 1 To DaysInMonth
                ' Because + binds tighter than &, the year is raised by 543 before the string is
                ' built. The parse therefore expects the current culture to read day first and a
                ' Buddhist-era year, while Date.DaysInMonth above receives the untouched years
                ' value.
                If CDate(i & "/" & months & "/" & years + 543).DayOfWeek = days Then weekCount += 1
            Next
        Next months
        Return weekCount
    End Function

    ''' <summary>
    ''' Counts the given weekday from the 1st of the month up to and including exp, and leaves the
    ''' loop as soon as it reaches exp. Example: in a month whose 1st is a Monday, with exp on the
    ''' 10th, Mondays fall on the 1st and the 8th, so the result is 2. When exp lies outside the
    ''' month, the whole month is counted.
    ''' </summary>
    Function WeeksInMonth(ByVal years As Integer, ByVal months As Integer, ByVal exp As Date, Optional ByVal days As DayOfWeek = DayOfWeek.Monday) As Integer
        Dim weekCount As Integer = 0
        Dim DateInMonth As Integer = Date.DaysInMonth(years, months)

        'ลูป วน จาก 1..จำนวนวัน คำเดือนหนึ่งๆ
        'ถ้าวันที่ลูป = วันจันทร์ แล้ว ค่าสัปดาห์ + 1
        For date_exp As Integer = 1 To DateInMonth
            ' Here the year goes into the parsed string unchanged, unlike WeeksInYear, so the same
            ' number must both suit Date.DaysInMonth and parse under the current culture.
            If CDate(date_exp & "/" & months & "/" & years).DayOfWeek = days Then weekCount += 1
            If CDate(date_exp & "/" & months & "/" & years) = exp Then Exit For
        Next

        Return weekCount
    End Function




#Region "Date"
    ''' <summary>
    ''' Asks the database for today's date as dd/MM/yyyy in the Thai Buddha calendar and parses it
    ''' with CDate, so the result depends on the client culture reading that year. When the
    ''' connection cannot be opened nothing is assigned, and the caller receives the default
    ''' DateTime value.
    ''' </summary>
    Function systemDate() As DateTime
        Dim strSQL As String
        strSQL = "select TO_CHAR(sysdate,'dd/MM/yyyy' ,'NLS_CALENDAR=''Thai Buddha''') as datenow from DUAL"
        Dim data As New DbExecute

        If data.OpenConn() Then
            Dim command As New OracleCommand(strSQL, data.Conn)
            Dim r As OracleDataReader = command.ExecuteReader
            r.Read()
            systemDate = CDate(r(0))
            data.CloseConn()
        End If


    End Function

    ''' <summary>
    ''' Reorders an eight-digit yyyyMMdd string into dd/MM/yyyy; for example "25670315" becomes
    ''' "15/03/2567". Empty or non-numeric input returns "". A numeric string shorter than eight
    ''' characters makes Substring throw.
    ''' </summary>
    Function dFormat(ByVal sdate As String) As String
        Dim re As String = ""
        If sdate <> "" AndAlso IsNumeric(sdate) Then
            re = sdate.Substring(6, 2) & "/" & sdate.Substring(4, 2) & "/" & sdate.Substring(0, 4)
        End If
        Return re
    End Function

    ''' <summary>
    ''' Returns the trimmed value of the first subfield whose code is Value, with Chr(30) removed,
    ''' or "" when the code is absent. The display code is first turned into Chr(31). The value
    ''' starts nAfterS characters after the delimiter, where 2 skips the delimiter and the code
    ''' letter, and it ends at the next Chr(31) or at the end of the text. Example with "$" as the
    ''' code: "$a12$b3" gives "12" for "a" and "3" for "b". Text already in stored form works the
    ''' same way, since an existing Chr(31) is left alone.
    ''' </summary>
    Public Function SplitSubF(ByVal subfield As String, ByVal Value As String, ByVal nAfterS As Integer) As String
        Dim str As String = ""
        Dim tmp As String = subfield.Replace(SubfieldCode, Chr(31))
        If Not tmp.IndexOf(Chr(31) & Value) = -1 Then
            If Not tmp.IndexOf(Chr(31), tmp.IndexOf(Chr(31) & Value) + 1) = -1 Then
                ' The value length is the next delimiter's index minus the match index minus
                ' nAfterS. In the "$a12$b3" example that is 4 - 0 - 2 = 2 characters, which gives
                ' "12".
                str = Trim(tmp.Substring(tmp.IndexOf(Chr(31) & Value) + nAfterS, tmp.IndexOf(Chr(31), tmp.IndexOf(Chr(31) & Value) + nAfterS) - tmp.IndexOf(Chr(31) & Value) - nAfterS))
            Else
                str = Trim(tmp.Substring(tmp.IndexOf(Chr(31) & Value) + nAfterS))
            End If
        End If
        Return Trim(str.Replace(Chr(30), ""))
    End Function

    ''' <summary>The length of a subfield's delimiter and code that SplitSubF skips, per kind of row.</summary>
    Public Enum RowsType
        Holding = 2
    End Enum
    ''' <summary>
    ''' Chooses the branch of BindPrepare: Checkin groups completed issue groups into bindings, and
    ''' any other value runs the branch that dissolves them.
    ''' </summary>
    Public Enum ActType
        Checkin = 1
        UndoCheckin = 2
    End Enum

    Public Enum DisplayMode          'ในหน้านี้จะมี 2 เมด คือ เมดติดตามสำเนา และ MarcH                    
        Grid = 1
        Table = 2
    End Enum

    Public Enum LinkMethod
        MainMenu = 1            'จาก MainMenu
        StripMenu = 2           'จาก Strip menu
    End Enum

    Public Enum OpenFrom
        PageCheckin = 1         'จากหน้าตรวจรับ หรือ Disktop
        PageIndex = 2           'มาจากหน้า Index 
    End Enum

    Public Enum PrivResult
        Full = 1
        Read = 2
        Deny = 3
    End Enum

    Public Enum SrlPrivilege
        SrlPrivFlag = 1
        SrlAllMarcHoldFlag = 2
        SrlAllCheckinFlag = 3
        SrlAllJindexFlag = 4
        SrlAllCkCardFlag = 5
        SrlActBFlag = 6
        SrlActClaimFlag = 7
        SrlAddBoxFlag = 8
        SrlAddCheckinFlag = 9
        SrlCancelCheckinFlag = 10
        SrlChangePtFlag = 11
        SrlCheckinFlag = 12
        SrlCreateCkCardFlag = 13
        SrlDelCheckinFlag = 14
        SrlDelJIndexFlag = 15
        SrlDelMarcHFlag = 16
        SrlEditCaptionFlag = 17
        SrlEditCkCardFlag = 18
        SrlEditCheckinFlag = 19
        SrlEditJIndexFlag = 20
        SrlEditMarcHFlag = 21
        SrlJIndexFlag = 22
        SrlJobPrivFlag = 23
        SrlMarcHFlag = 24
        SrlMergeCheckinFlag = 25
        SrlReportFlag = 26
        AddItemPrivFlag = 27
        DeleteItemPrivFlag = 28
        EditItemPrivFlag = 29
    End Enum

    Enum CheckinAction
        Checkin = 1             'ตรวจรับ
        UndoCheckin = 2         'เอาการตรวจรับกลับคืน
        InsNormal = 3           'เติมหางใบสมัครหนังสือพิมพ์
        InsSupplement = 4       'เติมหางวารสาร
        InsIndex = 5            'เติมหางดรรชนี
        InsReplace = 6          'เติมหางลงใบสมัครฉบับแทน
        IndCopy = 7             'เติมหางใบสมัครด้วยวิธีเติมหางฉบับสำเนา
        DelList = 8             'ลบฉบับใบอนุมาน
        EditList = 9            'แก้ไขใบอนุมาน
        CancelList = 10         'ยกเลิกใบอนุมาน
        MergeList = 11          'การรวมการตรวจรับ
        CancelClaim = 12
        InsItem = 13            'เพิ่มรายการทรัพยากร
    End Enum

    ''' <summary>
    ''' These values equal issuetype codes that UpTag's queries filter on: 26 and 55 are among the
    ''' types read for 853 patterns, 53 is read for 854 and 54 for 855.
    ''' </summary>
    Enum AddType
        Normal = 26             'ปกติ
        Supplement = 53         'เติมหางวารสาร
        Index = 54              'เติมหางดรรชนี
        Replacement = 55        'เติมหางลงใบสมัครฉบับแทน
        Copy = 58               'เติมหางใบสมัครเป็นฉบับสำเนา
    End Enum

    ''' <summary>
    ''' Has the same member names as DataFormat but different numbers, so a value must not be cast
    ''' from one enum to the other.
    ''' </summary>
    Public Enum Datatype
        Cardinal = 1            '1.xxx
        Ordinal = 2             '1st
        Roman = 3               'I.xxx
        Alphabetic = 4          'A
        Alphanumeric = 5        '1A
    End Enum

    Public Enum CnType
        EnumOrBoth = 1
        Chronology = 2
    End Enum

    Public Enum DataFormat
        Alphabetic = 1
        Alphanumeric = 2
        Cardinal = 3
        Ordinal = 4
        Roman = 5
    End Enum

    Enum ChroType
        Dates = 1
        Month = 2
        Season = 3
        Days = 4
    End Enum

    ''' <summary>
    ''' Picks the table set in SearchSubfields, SearchIndicator, CheckSubField and SearchTitle.
    ''' Holding reads the LIB_SRL tag tables, Indexing reads the LIB_SRLJ tables, and Bib reads
    ''' lib_bibdirdf or lib_bibinfo.
    ''' </summary>
    Public Enum MarcType
        Holding = 1
        Indexing = 2
        Bib = 3
    End Enum
#End Region

#Region "Function Load"
    ''' <summary>
    ''' Finds the pattern line that applies to a holding. The line number goes in slot 0 and the
    ''' subfields in display form go in slot 1; slot 2 is never filled. With no check-in row, the
    ''' first 853 line is used. Otherwise the line named by the issuetype-51 check-in is used, and
    ''' failing that the line of the newest issuetype 26 or 52 check-in. Both slots stay Nothing
    ''' when the first two lookups find nothing, but become "" when the last one finds nothing.
    ''' </summary>
    Public Function CurrentPt(ByVal hid As String) As String()
        Dim Pt(2) As String
        Dim chkid As Integer
        Dim tbl As DataTable
        Dim data As New DbExecute
        strSQL = "select checkinid from lib_srlcheckin where holdingid =:HoldID"
        ' Only a value of 0 is taken to mean the holding has no check-in yet. Any other id sends
        ' the lookup through the check-in based queries below.
        chkid = data.ExecuteScalar(strSQL, New SQLParam(":HoldID", hid, OracleDbType.Varchar2, 100))
        If chkid = 0 Then
            ' The query has no ORDER BY, so when a holding has several 853 lines the database
            ' decides which row comes first and is returned.
            strSQL = "select linenumber,subfield from lib_srltaglist where tagid ='853'and holdingid=:HoldID" ' เลือกตำแหน่ง MarcH ถ้าไม่มีใน MarcH ให้เลือกดูจาก Edit
            If data.OpenConn Then
                DA = New OracleDataAdapter(NewCommand(strSQL, data.Conn, "HoldID", hid))
                ServDS = New DataSet
                DA.Fill(ServDS, "CurrentPt")
                data.CloseConn()
                Dim row As DataRow
                If ServDS.Tables("CurrentPt").Rows.Count <> 0 Then
                    row = ServDS.Tables("CurrentPt").Rows.Item(0)
                    Pt(0) = row("linenumber").ToString
                    ' Converts stored form to display form: each Chr(31) becomes SubfieldCode and
                    ' the Chr(30) field terminator is dropped.
                    Pt(1) = row("subfield").ToString.Replace(Chr(31), SubfieldCode).Replace(Chr(30), "")
                    row = Nothing
                    ServDS.Tables.Remove("CurrentPt")
                End If
            End If
        Else
            strSQL = "select linenumber, subfield from LIB_SRLTAGLIST "
            ' The subquery must yield at most one row, that is, at most one issuetype-51 check-in
            ' per holding; Oracle raises an error when a single-row subquery returns more.
            strSQL &= "where linenumber=(select tagline from LIB_SRLCHECKIN where issuetype=51 and holdingid=:HoldID) "
            strSQL &= "and holdingid=:HoldID"
            If data.OpenConn() Then
                DA = New OracleDataAdapter(NewCommand(strSQL, data.Conn, "HoldID", hid))
                ServDS = New DataSet
                DA.Fill(ServDS, "CurrentPt")

                data.CloseConn()

                Dim row As DataRow
                If ServDS.Tables("CurrentPt").Rows.Count <> 0 Then
                    row = ServDS.Tables("CurrentPt").Rows.Item(0)
                    Pt(0) = row("linenumber").ToString
                    Pt(1) = row("subfield").ToString.Replace(Chr(31), SubfieldCode).Replace(Chr(30), "")
                    row = Nothing
                    ServDS.Tables.Remove("CurrentPt")

                Else
                    ServDS.Tables.Remove("CurrentPt")

                    strSQL = "select linenumber, subfield from LIB_SRLTAGLIST "
                    strSQL &= "where linenumber=(select tagline from LIB_SRLCHECKIN where checkinid="
                    ' Fallback: the pattern line of the check-in with the highest checkinid among
                    ' issuetypes 26 and 52, so the most recently created one wins.
                    strSQL &= "(select max(checkinid) from LIB_SRLCHECKIN where holdingid=:HoldID and issuetype in (26,52))) "
                    strSQL &= "and holdingid=:HoldID"

                    If data.OpenConn() Then
                        Comm = NewCommand(strSQL, data.Conn, "HoldID", hid)
                        DR = Comm.ExecuteReader
                        DR.Read()
                        ' DR.Read has already moved to the first row; HasRows then tells whether
                        ' the fallback found a line. An empty result fills both slots with "".
                        If DR.HasRows Then
                            Pt(0) = DR("linenumber").ToString
                            Pt(1) = DR("subfield").ToString.Replace(Chr(31), SubfieldCode).Replace(Chr(30), "")
                        Else
                            Pt(0) = ""
                            Pt(1) = ""
                        End If
                        data.CloseConn()
                    End If
                End If
            End If

        End If
        Return Pt
    End Function

    ' return DataTable instead of assigning datagrid view
    Public Function SearchSubfields(ByVal tagid As String, ByVal id As String, ByVal marcType As MarcType) As DataTable
        ' Returns the subfield text and line number of every line with the given tag, read from
        ' the table set chosen by marcType, and adds a copy named "SubFields" to
        ' SRLGlobalVar.dsVerify. DataSet.Tables.Add rejects a second table with the same name, so
        ' dsVerify must not already hold "SubFields" when this runs.
        If marcType = MarcType.Holding Then
            strSQL = "select subfield, linenumber from lib_srltaglist "
            strSQL &= "where tagid=:TagID and holdingid=:ID "
        ElseIf marcType = MarcType.Indexing Then
            strSQL = "select subfield, linenumber from lib_srljtaglist "
            strSQL &= "where tagid=:TagID and jmarcid=:ID "
        ElseIf marcType = MarcType.Bib Then
            strSQL = "select subfield, linenumber from lib_bibdirdf "
            strSQL &= "where tagid=:TagID and bibid=:ID "
        End If

        Dim data As New DbExecute()

        Dim tbl As DataTable = data.GetRows(strSQL, New SQLParam(":TagID", tagid, OracleDbType.Varchar2, 100), _
                                            New SQLParam(":ID", id, OracleDbType.Varchar2, 100))
        If tbl Is Nothing Then
            Dim err As String = data.GetError
            If Not err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 5, "1") & vbCrLf & err, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
        Else
            tbl.TableName = "SubFields"
            SRLGlobalVar.dsVerify.Tables.Add(tbl.Copy)
        End If

        Return tbl
    End Function

    ' return DataTable instead of assigning datagrid view
    Public Function SearchIndicator(ByVal tag As String, ByVal marcType As MarcType) As DataTable
        ' Returns the indicator numbers and codes for a tag from the holding or index indicator
        ' table, sorted by indicatorcode. A copy is cached as "Indicator" in dsVerify, under the
        ' same unique-name rule as SearchSubfields.
        If marcType = MarcType.Holding Then
            strSQL = "select indicatorno, indicatorcode "
            strSQL &= "from LIB_SRLINDICATOR "
            strSQL &= "where tagid=:Tag "
            strSQL &= "order by indicatorcode"
        ElseIf marcType = MarcType.Indexing Then
            strSQL = "select indicatorno, indicatorcode "
            strSQL &= "from LIB_SRLJINDICATOR "
            strSQL &= "where tagid=:Tag "
            strSQL &= "order by indicatorcode"
        End If

        Dim data As New DbExecute()

        Dim tbl As DataTable = data.GetRows(strSQL, New SQLParam(":Tag", tag, OracleDbType.Varchar2, 100))
        If tbl Is Nothing Then
            Dim err As String = data.GetError
            If Not err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 6, "1") & vbCrLf & err, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
        Else
            tbl.TableName = "Indicator"
            SRLGlobalVar.dsVerify.Tables.Add(tbl.Copy)
        End If

        Return tbl
    End Function

    Public Function LoadFreq() As DataTable
        ' Loads every frequency row sorted by freqtype and then numday, and caches a copy as
        ' "Frequency"; a failed query returns Nothing.
        strSQL = "select * from LIB_SRLFREQ order by freqtype, numday"

        Dim data As New DbExecute()

        Dim tbl As DataTable = data.GetRows(strSQL)
        If tbl Is Nothing Then
            Dim err As String = data.GetError
            If Not err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 7, "1") & vbCrLf & err, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
        Else
            tbl.TableName = "Frequency"
            SRLGlobalVar.dsVerify.Tables.Add(tbl.Copy)
        End If

        Return tbl
    End Function
#End Region

#Region " Template "
    ''' <summary>
    ''' Returns True when at least one template exists for the tag id. When DbExecute reports an
    ''' error, the message is shown and the function ends without a Return, so it yields False.
    ''' </summary>
    Public Function isHasTmp(ByVal tagid As Integer) As Boolean
        strSQL = "select count(*) from LIB_SRLTEMPLATE where tmptagid=" & tagid
        Dim data As New DbExecute
        Dim i As Integer = data.ExecuteScalar(strSQL)
        Dim err As String = data.GetError
        If Not err = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 8, "1") & vbCrLf & err, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If i <> 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Converts display text to stored form for use in SQL text. For a tag that
    ''' Verifier.isControlField does not report as a control field, trailing spaces are cut and each
    ''' SubfieldCode becomes Chr(31). Single quotes are doubled, because InsData and
    ''' UpdateHold_DeleteHold splice the result into statement text, and Chr(30) is appended.
    ''' Example with "$" on a data tag: "$av.$i(year) " becomes
    ''' Chr(31)+"av."+Chr(31)+"i(year)"+Chr(30).
    ''' </summary>
    Public Function Disp2Marc(ByVal tag As String, ByVal str As String) As String
        Dim rStr As String = str
        ' The backslash escapes the code, so a regex metacharacter such as "$" matches literally.
        ' The {0} quantifier lets the bracket class match zero characters, so only the code itself
        ' is replaced.
        Dim re As Regex = New Regex("\" & SubfieldCode & "[0-9a-z]{0}", RegexOptions.None)

        If Not Verifier.isControlField(tag) Then
            rStr = RTrim(str)
            rStr = re.Replace(rStr, Chr(31))
        End If

        rStr = Replace(rStr, "'", "''")
        ' For non-control tags the code inside such braces has already become Chr(31), so this
        ' step changes only control-field text, where "{$}" turns into "$".
        rStr = Replace(rStr, "{" + SubfieldCode + "}", SubfieldCode)


        Return rStr.ToString & Chr(30)
    End Function

    ''' <summary>
    ''' Tells whether a template with the same subfield content already exists for the tag id. Both
    ''' sides are lower-cased. The stored tmpdata is compared from its first Chr(31) onward, and the
    ''' candidate is put into stored form with a trailing Chr(30), so indicators or other text
    ''' before the first delimiter and letter case do not matter. Returns False when the query
    ''' reports an error.
    ''' </summary>
    Function isTmpTagRep(ByVal tag As String, ByVal tagid As String) As Boolean
        strSQL = "select count(tmpid) from LIB_SRLTEMPLATE "
        strSQL &= "where substr(lower(tmpdata), instr(lower(tmpdata),'" & Chr(31) & "',1))=:TmpData "
        strSQL &= "and tmptagid=:TagID"
        Dim data As New DbExecute
        Dim count As Integer = data.ExecuteScalar(strSQL, _
            New SQLParam(":TmpData", LCase(tag.Replace(SubfieldCode, Chr(31))) & Chr(30), OracleDbType.Varchar2, 4000), _
            New SQLParam(":TagID", tagid, OracleDbType.Varchar2, 100))
        Dim err As String = data.GetError
        If Not err = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 9, "1") & vbCrLf & err, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            If count <> 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Sub SavePattern(ByVal tagid As String, ByVal i1 As String, ByVal i2 As String, ByVal pattern As String)
        Dim str As String = ""
        str = pattern.Replace(Chr(30), "")
        ' Drops the Chr(30) terminator and keeps everything from the first SubfieldCode found at
        ' index 1 or later, so a character at index 0 is skipped. The pattern must contain the
        ' code after its first character; otherwise IndexOf returns -1 and Substring throws.
        str = Trim(str.Substring(str.IndexOf(SubfieldCode, 1)))
        ' The save dialog opens only when no template with the same content exists, which keeps
        ' duplicate templates out of LIB_SRLTEMPLATE.
        If Not isTmpTagRep(str, tagid) Then
            Dim frmSavePat As New DlgSavePattern(tagid, str, i1, i2)
            frmSavePat.ShowDialog()
        End If
    End Sub
#End Region

#Region " ประวัติการใช้งาน "
    'create at 13 09 06
    Public Sub saveHistory(ByVal id As String, ByVal action As Integer)
        ' Appends one history row for a bibliographic id, holding the server date and time, the
        ' current officer, the action code and the location. The server string is split on its
        ' space into date and time. Failures show code 05.15.10.1.
        Dim idx As Integer = 10
        Dim tmp() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" "c)
        Dim err As String = ""
        Dim data As New DbExecute
        If data.OpenConn() Then
            strSQL = "insert into lib_bibhistory(pkey, bibid, dateact, timeact, officerid, catactid, locationid) "
            ' The key is computed inside the insert as max(pkey)+1, so an empty table starts at 1.
            ' An aggregate select from lib_bibhistory yields exactly one row even when the table
            ' is empty, so each call inserts exactly one row.
            strSQL &= "select nvl(max(pkey),0)+1, :BibID, :DateAct, :TimeAct "
            strSQL &= ", :OfficerID, :CatActID, :LocationID from lib_bibhistory"
            Comm = NewCommand(strSQL, data.Conn, "BibID", id, "DateAct", tmp(0), "TimeAct", tmp(1), _
                              "OfficerID", CStr(BelsaVik.Member.Users.UserID), "CatActID", CStr(action), _
                              "LocationID", CStr(LibConfig.LocationID))
            Comm.ExecuteNonQuery()
            err = data.GetError
            If Not err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "1") & vbCrLf & err, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            data.CloseConn()
        End If
    End Sub
#End Region

#Region "Dataset"
    ''' <summary>
    ''' Returns every tag line of a holding ordered by tag and line number, and caches a copy as
    ''' "MarcHold" in dsVerify under the same unique-name rule as SearchSubfields. genLeader also
    ''' names its table "MarcHold" but does not add it there.
    ''' </summary>
    Function LoadHold(ByVal holdID As String) As DataTable
        Dim idx As Integer = 11
        strSQL = "select holdingid, tagid, indicator1, indicator2, subfield, linenumber "
        strSQL &= "from LIB_SRLTAGLIST "
        strSQL &= "where holdingid=:HoldID "
        strSQL &= "order by tagid, linenumber"

        Dim data As New DbExecute()
        Dim tbl As DataTable = data.GetRows(strSQL, New SQLParam(":HoldID", holdID, OracleDbType.Varchar2, 100))
        If tbl Is Nothing Then
            Dim err As String = data.GetError
            If Not err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "1") & vbCrLf & err, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
        Else
            tbl.TableName = "MarcHold"
            SRLGlobalVar.dsVerify.Tables.Add(tbl.Copy)
        End If
        Return tbl

    End Function

    ''' <summary>
    ''' Rebuilds the 24-character leader from the holding's tag lines. Characters 0–4 hold the
    ''' computed record length and 12–16 the computed base address, while characters 5–11 and 17
    ''' onward are copied from the stored leader. Returns Nothing after a reported query error; a
    ''' holding without tag lines makes Rows(0) throw.
    ''' </summary>
    Function genLeader(ByVal HoldID As String) As String
        Dim idx As Integer = 13
        Dim str As String = ""
        Dim SubLen As String
        Dim dirLen As String
        Dim tbl As DataTable
        Dim SubCode As String
        Dim num As Integer = 0

        'get taglist
        strSQL = "select tagid, indicator1, indicator2, subfield, leader "
        strSQL &= "from LIB_SRLTAGLIST a, LIB_SRLMARCHOLDING b "
        strSQL &= "where a.holdingid=b.holdingid and b.holdingid=:HoldID"
        'flid 4 length of enty map(000)/length of startup character/length of length of implementation util 
        Dim data As New DbExecute()
        tbl = data.GetRows(strSQL, New SQLParam(":HoldID", HoldID, OracleDbType.Varchar2, 100))
        If tbl Is Nothing Then
            Dim err As String = data.GetError
            If Not err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "1") & vbCrLf & err, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
        Else
            tbl.TableName = "MarcHold"
        End If

        ' Base address = 12 directory characters per line + 1 terminator + 24 leader characters.
        ' Example: 3 lines give 3*12+1+24 = 61, written as "00061".
        dirLen = Format(tbl.Rows.Count * 12 + 1 + 24, "00000")
        For Each row As DataRow In tbl.Rows
            ' Tags above 9 get two extra characters for their indicators before their length is
            ' counted, which matches the layout dict2Marc writes.
            If CInt(row("tagid")) > 9 Then
                SubCode = "  " & row("subfield").ToString
            Else
                SubCode = row("subfield").ToString
            End If
            num += Len(SubCode)
        Next
        ' Record length = data lengths + base address + 1 for the record terminator. Continuing
        ' the example, data-tag subfields of 20, 30 and 10 characters count as 22+32+12 = 66, so
        ' the length is 66+61+1 = 128, written as "00128".
        num = num + CInt(dirLen) + 1
        SubLen = Format(num, "00000")
        Dim leader As String = tbl.Rows(0).Item("leader").ToString 'ตัดเอาเฉพาะส่วน position 000-023 (ส่วนที่เป็น Leader และ Flid 4) มาใช้ เพราะชุดข้อมูลนี้ไม่ใช่ ชุดเต็ม MARC21 (294)
        str = SubLen & leader.Substring(5, 7) & dirLen & leader.Substring(17)
        tbl.Clear()
        Return str
    End Function

    ''' <summary>
    ''' Checks one field's subfield text against the subfield rules of its tag. Returns "" when the
    ''' text passes, a Thai message naming the first problem when it fails, or Nothing when the
    ''' rules query reports an error. For each subfield the checks run in this order: empty piece,
    ''' unknown code, code without a value, then a repeat of a non-repeatable code.
    ''' </summary>
    Function CheckSubField(ByVal tag As String, ByVal data As String, ByVal type As MarcType) As String
        Dim idx As Integer = 14
        Dim field() As String
        Dim rows() As DataRow
        Dim str As String = ""
        Select Case type
            Case MarcType.Holding
                strSQL = "select subfield, repeatable from LIB_SRLSUBFIELD where tagid=:TagID"
            Case MarcType.Indexing
                strSQL = "select subfield, repeatable from LIB_SRLJSUBFIELD where tagid=:TagID"
        End Select

        Dim data1 As New DbExecute

        Dim tbl As DataTable = data1.GetRows(strSQL, New SQLParam(":TagID", tag, OracleDbType.Varchar2, 100))       ' เลือกเงื่อนไข
        If tbl Is Nothing Then
            Dim err As String = data1.GetError
            If Not err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "1") & vbCrLf & err, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing

            End If
        End If


        If data <> "" Then
            ' Tags other than 853 and 863 that sort above "009" as strings, and whose text does
            ' not open with the code, are treated as starting with subfield a. So "abc" on tag 245
            ' is checked as "$aabc".
            If tag <> "853" And tag <> "863" And tag > "009" And data.Substring(0, 1) <> SubfieldCode Then data = SubfieldCode & "a" & data
            data = data.Replace(SubfieldCode, Chr(31))
            ' All spaces are removed before checking, including those inside values; only this
            ' working copy is changed.
            data = data.Replace(" ", "")

            ' Piece 0 is whatever precedes the first delimiter and is not checked; each later
            ' piece begins with its code letter.
            field = data.Split(Chr(31))

            Dim i As Integer
            For i = 1 To field.Length - 1
                If field(i).Length = 0 Then
                    str = "เขตข้อมูล " & tag & " เขตข้อมูลย่อยไม่ถูกต้อง"
                    tbl.Clear()
                    Return str
                End If
                rows = tbl.Select("subfield='" & field(i).Substring(0, 1) & "'")    ' กรอง subfield
                If rows.Length = 0 Then
                    str = "เขตข้อมูล " & tag & " ไม่มีเขตข้อมูลย่อย " & field(i).Substring(0, 1)
                    tbl.Clear()
                    Return str
                End If
                If field(i).Length < 2 Then
                    str = "เขตข้อมูล " & tag & " เขตข้อมูลย่อย " & field(i).Substring(0, 1) & " ไม่ถูกต้อง"
                    tbl.Clear()
                    Return str
                End If
                ' The first and last positions of delimiter plus code differ only when that code
                ' occurs twice or more. Example: "$a1$b2$a3" gives positions 0 and 6 for "a", so a
                ' rule with repeatable "0" rejects it.
                Dim istart As Integer = data.IndexOf(Chr(31) & field(i).Substring(0, 1))
                Dim iend As Integer = data.LastIndexOf(Chr(31) & field(i).Substring(0, 1))
                'is repeatable or not
                If istart <> iend And rows(0).Item("repeatable").ToString = "0" Then
                    str = "เขตข้อมูล " & tag & " เขตข้อมูลย่อย " & field(i).Substring(0, 1) & " ไม่สามารถซ้ำได้"
                    tbl.Clear()
                    Return str
                End If
            Next
            tbl.Clear()
        End If

        Return str
    End Function

    Public Function SearchBarcode(ByVal itm As String) As String
        Dim idx As Integer = formID
        'Search need Item Barcode but not have.

        Dim Bc As String = ""
        strSQL = "select barcode from LIB_ITEM where itemid=:ItemID"
        Dim data As New DbExecute
        Bc = data.GetResult(strSQL, New SQLParam(":ItemID", itm, OracleDbType.Varchar2, 100))
        Dim err As String = data.GetError
        If Not err = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "1") & vbCrLf & err, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End If
        Return Bc
    End Function

    'SearchSubfield function was used to search for subfield and indicator with the given
    'holding id and line number.
    'Create at 090407
    Public Function SearchSubfield(ByVal hid As String, ByVal line As String) As String()
        ' Returns indicator 1, indicator 2 and the display-form subfield text of one tag line,
        ' each "" by default. A query that finds no row makes Rows(0) throw, so the line must
        ' exist.
        Dim idx As Integer = 16
        Dim s(2) As String : s(0) = "" : s(1) = "" : s(2) = ""
        Dim row As DataRow
        Dim tbl As DataTable
        Dim err As String = ""

        strSQL = "select indicator1, indicator2, subfield "
        strSQL &= "from LIB_SRLTAGLIST "
        strSQL &= "where holdingid=:HoldID and linenumber=:Line"

        Dim data As New DbExecute
        tbl = data.GetRows(strSQL, New SQLParam(":HoldID", hid, OracleDbType.Varchar2, 100), _
                           New SQLParam(":Line", line, OracleDbType.Varchar2, 100))
        If tbl Is Nothing Then
            err = data.GetError
            If Not err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "1") & vbCrLf & err, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
        Else
            row = tbl.Rows(0)
            s(0) = row("indicator1").ToString : s(1) = row("indicator2").ToString : s(2) = row("subfield").ToString.Replace(Chr(31), SubfieldCode).Replace(Chr(30), "")
            row = Nothing
            tbl.Rows.Clear()
        End If
        Return s
    End Function
#End Region

    ''' <summary>
    ''' Regenerates the summary lines (863, 864 or 865) for one pattern line (853, 854 or 855) of a
    ''' holding from that line's check-ins. It reads the pattern's tag, $8 link number and indicator
    ''' 1, then reads the leader. It deletes the summary lines that carry the same link number,
    ''' loads the check-ins in orderno order and inserts one new line per check-in or per run of
    ''' check-ins. Each new line starts with $8 link.sequence, counting from 1. DelData cleans each
    ''' line and InsData stores it, with the leader character as indicator 1 and the flipped pattern
    ''' indicator as indicator 2.
    ''' </summary>
    Public Sub UpTag(ByVal hold As String, ByVal ln As Integer)
        Dim idx As Integer = 17
        Dim ActLine As Integer = -1
        Dim End_ActLine As Integer = -1
        Dim coun As Integer                'ตัวนับ
        Dim marc, str1, newInd1 As String
        Dim strAnal As String = ""
        Dim sfA, sfB, sfC, sfD, sfE, sfF, sfI, sfJ, sfK, sfL, strMerge, sfP, strNote, statu As String
        Dim strChro As String = ""
        Dim strNoteAll As String = ""
        Dim strYear As String = ""
        Dim ind1Status As String = ""
        Dim site As String = "//"
        Dim oldRepSub As String = ""
        Dim strLeader As String
        Dim chk As String = ""
        Dim dt_srl_checkin As New DataTable
        Dim RepSub As String
        Dim Type_853 As String                         'ตัวแปรเก็บค่าประเภทของ Tag ( 853,854 , 855 ) 
        Dim strAddTag As String = ""
        Dim errstr As String = ""

        Dim data As New DbExecute
        If data.OpenConn() Then
            ' This local strSQL shadows the class field, so InsData and SearchBarcode, which
            ' overwrite the field, cannot disturb the statements built here. The shared Comm field
            ' is avoided the same way by using cmd.
            Dim strSQL As String = ""
            Dim cmd As OracleCommand = data.Conn.CreateCommand
            Try
                ' select tag type 853,854,855
                strSQL = "select tagid, subfield, indicator1 from LIB_SRLTAGLIST where holdingid=:HoldID and linenumber=:Line"
                data.OpenConn()
                cmd = NewCommand(strSQL, data.Conn, "HoldID", hold, "Line", ln)
                Dim reader As OracleDataReader = cmd.ExecuteReader
                reader.Read()
                If reader.HasRows Then
                    Type_853 = reader("tagid").ToString
                    RepSub = reader("subfield").ToString.Replace(Chr(31), SubfieldCode)       ' เป็นตัวเก็บค่า repeatable subfield (8)
                    ' The link number is the value of the pattern line's $8 subfield, such as "1".
                    oldRepSub = Trim(SplitSubF(RepSub, "8", 2))
                    ind1Status = reader("indicator1").ToString
                Else
                    Type_853 = "853"
                    RepSub = ""
                    ' Without a pattern line the method still goes on, as an 853 with link "1" and
                    ' a blank indicator.
                    oldRepSub = "1"
                    ind1Status = ""
                End If
                data.CloseConn()


                ' select leader      
                strSQL = "select leader from LIB_SRLMARCHOLDING where holdingid=:HoldID"
                data.OpenConn()
                cmd = NewCommand(strSQL, data.Conn, "HoldID", hold)
                reader = cmd.ExecuteReader
                reader.Read()
                If reader.HasRows Then
                    strLeader = reader("leader").ToString
                Else : strLeader = "                                        "
                End If
                data.CloseConn()
                ' Type Leader
                Select Case strLeader.Substring(17, 1)
                    ' Leader position 17 picks the layout. "3" writes only $a and $i. "5" writes
                    ' all levels plus $p. "4" or any other character writes all levels without $p.
                    Case "3"
                        str1 = "3"
                    Case "4"
                        str1 = "4"
                    Case "5"
                        str1 = "5"
                    Case Else
                        str1 = " "
                End Select

                ' Status 
                Select Case ind1Status
                    ' Indicator 1 of the pattern is flipped: "0" becomes "1", "1" or "2" becomes
                    ' "0", and anything else becomes " ". Only the resulting "0" selects the loops
                    ' below that compress runs into ranges.
                    Case "0"
                        newInd1 = "1"
                    Case "1", "2"
                        newInd1 = "0"
                    Case Else
                        newInd1 = " "
                End Select

                ' Tag to insert for each pattern tag
                Select Case Type_853
                    Case "853"
                        strAddTag = "863"
                    Case "854"
                        strAddTag = "864"
                    Case "855"
                        strAddTag = "865"
                End Select

                ' Delete tag Type 863,864,865 (Delete For insert new Tag)
                strSQL = "delete LIB_SRLTAGLIST "
                ' Taking the stored text from position 3 up to the first "." reads the link
                ' number, because stored text starts with Chr(31) and "8". A line whose $8 is
                ' "1.2" yields 1 and is deleted together with every other 1.x line. A line with no
                ' "." yields null and stays.
                strSQL &= "where holdingid=:HoldID and tagid=:TagID and trim(substr(subfield,3,instr(subfield,'.',1)-3))=to_number(:RepSub)"
                data.OpenConn()
                cmd = NewCommand(strSQL, data.Conn, "HoldID", hold, "TagID", strAddTag, "RepSub", oldRepSub)
                cmd.ExecuteNonQuery()
                data.CloseConn()
                ' ข้อมูลที่ เลือก แบ่งใน เรื่องของ Tag
                Select Case Type_853
                    ' Each pattern tag reads its own issue types, and only check-in statuses 29,
                    ' 46 and 47. The rows are joined to the status table for srlstsdesc and to the
                    ' tag line for its subfield text. Ordering by orderno and then checkinid fixes
                    ' the order in which runs are found.
                    Case "855"
                        strSQL = "select * "
                        strSQL &= "from LIB_SRLCHECKIN a, LIB_SRLSTATUS b, LIB_SRLTAGLIST c "
                        strSQL &= "where a.holdingid=:HoldID and issuetype in (54) and checkstatus in (29,46,47) "
                        strSQL &= "and tagline=:Line and checkstatus=srlstsid and a.holdingid=c.holdingid and tagline=linenumber "
                        strSQL &= "order by orderno, checkinid"
                    Case "854"
                        strSQL = "select * "
                        strSQL &= "from LIB_SRLCHECKIN a, LIB_SRLSTATUS b, LIB_SRLTAGLIST c  "
                        strSQL &= "where a.holdingid=:HoldID and issuetype in (53) and checkstatus in (29,46,47) "
                        strSQL &= "and tagline=:Line and checkstatus=srlstsid and a.holdingid=c.holdingid and tagline=linenumber "
                        strSQL &= "order by orderno, checkinid"
                    Case "853"
                        strSQL = "select * "
                        strSQL &= "from LIB_SRLCHECKIN a, LIB_SRLSTATUS b, LIB_SRLTAGLIST c "
                        strSQL &= "where a.holdingid=:HoldID and issuetype in (26,50,52,55) and checkstatus in (29,46,47) "
                        strSQL &= "and tagline=:Line and checkstatus=srlstsid and a.holdingid=c.holdingid and tagline=linenumber "
                        strSQL &= "order by orderno, checkinid"
                End Select

                data.OpenConn()
                DA = New OracleDataAdapter(NewCommand(strSQL, data.Conn, "HoldID", hold, "Line", ln))
                ServDS = New DataSet
                DA.Fill(ServDS, "Check")
                data.CloseConn()
                dt_srl_checkin = ServDS.Tables("Check")

                ' Add New row Zero
                If str1 <> "3" And newInd1 = "0" Then
                    ' Appends a blank sentinel row (strings "", other columns 0) for the two loops
                    ' that compress runs. Its note and status text are empty, so unless the last
                    ' real row has the same $a and empty texts, the sentinel closes the final run
                    ' and that run gets written.
                    Dim r As DataRow = dt_srl_checkin.NewRow
                    Dim k As Integer
                    For k = 0 To dt_srl_checkin.Columns.Count - 1
                        r(k) = IIf(dt_srl_checkin.Columns(k).DataType Is GetType(String), "", 0)
                    Next
                    dt_srl_checkin.Rows.Add(r)
                End If
                ' Every subfield starts at value 0, and DelData drops it unless a row fills it.
                ' The values persist across rows, so a row whose pattern lacks a subfield inherits
                ' the previous row's value.
                sfA = " " & SubfieldCode & "a0"
                sfB = " " & SubfieldCode & "b0"
                sfC = " " & SubfieldCode & "c0"
                sfD = " " & SubfieldCode & "d0"
                sfE = " " & SubfieldCode & "e0"
                sfF = " " & SubfieldCode & "f0"
                sfI = " " & SubfieldCode & "i0"
                sfJ = " " & SubfieldCode & "j0"
                sfK = " " & SubfieldCode & "k0"
                sfL = " " & SubfieldCode & "l0"
                ' Sequence number after the dot in $8; it advances only when a line is actually
                ' inserted.
                coun = 1

                If str1 = "3" Then
                    If newInd1 = "1" Or newInd1 = " " Then
                        ' Both indicator branches of layout "3" are identical. Each row yields $a
                        ' from enumlev1, $i from chrolev1 and $z with the note, plus $z with the
                        ' status description unless the status is 29 or 47.
                        For n As Integer = 0 To dt_srl_checkin.Rows.Count - 1
                            Dim row As DataRow = dt_srl_checkin.Rows(n)
                            statu = row("checkstatus").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "a") > -1 Then sfA = " " & SubfieldCode & "a" & row("enumlev1").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "i") > -1 Then sfI = " " & SubfieldCode & "i" & row("chrolev1").ToString
                            ' note
                            strMerge = " " & SubfieldCode & "z" & row("note").ToString
                            strNote = " " & SubfieldCode & "z" & row("srlstsdesc").ToString
                            row = Nothing
                            If statu <> "29" And statu <> "47" Then strMerge &= strNote
                            marc = SubfieldCode & "8" & oldRepSub & "." & coun & sfA & sfI & strMerge
                            ' Compares the text from the second SubfieldCode on, which is
                            ' everything after the $8 part, with the last inserted line.
                            ' Consecutive rows with the same $a, $i and notes therefore collapse
                            ' into one line.
                            If chk <> marc.Substring(marc.IndexOf(SubfieldCode, 2)) Then
                                InsData(hold, strAddTag, str1, newInd1, DelData(marc))
                                coun += 1
                                chk = marc.Substring(marc.IndexOf(SubfieldCode, 2))
                            End If
                        Next
                    Else
                        For n As Integer = 0 To dt_srl_checkin.Rows.Count - 1
                            Dim row As DataRow = dt_srl_checkin.Rows(n)
                            statu = row("checkstatus").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "a") > -1 Then sfA = " " & SubfieldCode & "a" & row("enumlev1").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "i") > -1 Then sfI = " " & SubfieldCode & "i" & row("chrolev1").ToString
                            ' note
                            strMerge = " " & SubfieldCode & "z" & row("note").ToString
                            strNote = " " & SubfieldCode & "z" & row("srlstsdesc").ToString
                            row = Nothing
                            If statu <> "29" And statu <> "47" Then strMerge &= strNote
                            marc = SubfieldCode & "8" & oldRepSub & "." & coun & sfA & sfI & strMerge
                            If chk <> marc.Substring(marc.IndexOf(SubfieldCode, 2)) Then
                                InsData(hold, strAddTag, str1, newInd1, DelData(marc))
                                coun += 1
                                chk = marc.Substring(marc.IndexOf(SubfieldCode, 2))
                            End If
                        Next
                    End If

                ElseIf str1 = "5" Then
                    If newInd1 = "1" Or newInd1 = " " Then
                        ' Writes one line per row with no merging: all enumeration and chronology
                        ' levels plus $p. site is the item's barcode when the row has an item id;
                        ' otherwise it keeps the last barcode found, starting from "//".
                        For n As Integer = 0 To dt_srl_checkin.Rows.Count - 1
                            Dim row As DataRow = dt_srl_checkin.Rows(n)
                            statu = row("checkstatus").ToString
                            If row("itemid").ToString <> "" Then site = SearchBarcode(row("itemid").ToString)
                            If row("subfield").ToString.IndexOf(Chr(31) & "a") > -1 Then sfA = " " & SubfieldCode & "a" & row("enumlev1").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "b") > -1 Then sfB = " " & SubfieldCode & "b" & row("enumlev2").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "c") > -1 Then sfC = " " & SubfieldCode & "c" & row("enumlev3").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "d") > -1 Then sfD = " " & SubfieldCode & "d" & row("enumlev4").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "e") > -1 Then sfE = " " & SubfieldCode & "e" & row("enumlev5").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "f") > -1 Then sfF = " " & SubfieldCode & "f" & row("enumlev6").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "i") > -1 Then sfI = " " & SubfieldCode & "i" & row("chrolev1").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "j") > -1 Then sfJ = " " & SubfieldCode & "j" & row("chrolev2").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "k") > -1 Then sfK = " " & SubfieldCode & "k" & row("chrolev3").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "l") > -1 Then sfL = " " & SubfieldCode & "l" & row("chrolev4").ToString
                            sfP = " " & SubfieldCode & "p" & site
                            ' note
                            strMerge = " " & SubfieldCode & "z" & row("note").ToString
                            strNote = " " & SubfieldCode & "z" & row("srlstsdesc").ToString
                            row = Nothing
                            If statu <> "29" And statu <> "47" Then strMerge &= strNote
                            marc = SubfieldCode & "8" & oldRepSub & "." & coun & sfA & sfB & sfC & sfD & sfE & sfF & sfI & sfJ & sfK & sfL & sfP & strMerge
                            InsData(hold, strAddTag, str1, newInd1, DelData(marc))
                            coun += 1
                        Next
                    Else
                        ' Groups consecutive rows into runs and writes one line per run. A run
                        ' ends when $a plus the note text changes, or when orderno skips a number.
                        ' A run of several rows becomes one line with ranges from Combind, $p//
                        ' and the first row's notes; a one-row run is written in full. Example:
                        ' ordernos 1, 2, 3 and 5 with equal $a and notes, followed by the
                        ' sentinel, give one line for rows 0–2 and one line for row 3.
                        For n As Integer = 0 To dt_srl_checkin.Rows.Count - 1
                            Dim prevOrder, curOrder As Integer
                            Dim row As DataRow = dt_srl_checkin.Rows(n)
                            statu = row("checkstatus").ToString
                            If row("itemid").ToString <> "" Then site = SearchBarcode(row("itemid").ToString)
                            If row("subfield").ToString.IndexOf(Chr(31) & "a") > -1 Then sfA = " " & SubfieldCode & "a" & row("enumlev1").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "b") > -1 Then sfB = " " & SubfieldCode & "b" & row("enumlev2").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "c") > -1 Then sfC = " " & SubfieldCode & "c" & row("enumlev3").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "d") > -1 Then sfD = " " & SubfieldCode & "d" & row("enumlev4").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "e") > -1 Then sfE = " " & SubfieldCode & "e" & row("enumlev5").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "f") > -1 Then sfF = " " & SubfieldCode & "f" & row("enumlev6").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "i") > -1 Then sfI = " " & SubfieldCode & "i" & row("chrolev1").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "j") > -1 Then sfJ = " " & SubfieldCode & "j" & row("chrolev2").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "k") > -1 Then sfK = " " & SubfieldCode & "k" & row("chrolev3").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "l") > -1 Then sfL = " " & SubfieldCode & "l" & row("chrolev4").ToString
                            sfP = " " & SubfieldCode & "p" & site
                            ' note
                            strMerge = " " & SubfieldCode & "z" & row("note").ToString
                            strNote = " " & SubfieldCode & "z" & row("srlstsdesc").ToString
                            row = Nothing
                            ' This layout also leaves out the status description for status 48.
                            If statu <> "29" And statu <> "47" And statu <> "48" Then strMerge &= strNote
                            marc = SubfieldCode & "8" & oldRepSub & "." & coun & sfA & sfB & sfC & sfD & sfE & sfF & sfI & sfJ & sfK & sfL & sfP & strMerge
                            ' prevOrder stays 0 for the first row, which turns off the gap test
                            ' there.
                            If n <> 0 Then
                                prevOrder = CInt(dt_srl_checkin.Rows(n - 1)("orderno"))
                            Else
                                prevOrder = 0
                            End If
                            curOrder = CInt(dt_srl_checkin.Rows(n)("orderno"))
                            ' The change test takes priority; the gap test runs only when $a and
                            ' the notes are unchanged.
                            If chk <> sfA & strMerge Then
                                If ActLine = -1 Then
                                    ActLine = n
                                Else
                                    End_ActLine = n - 1
                                End If
                                chk = sfA & strMerge
                            ElseIf prevOrder <> 0 And Not prevOrder + 1 = curOrder Then
                                If ActLine = -1 Then
                                    ActLine = n
                                Else
                                    End_ActLine = n - 1
                                End If
                            End If
                            ' When both markers are set, the run ActLine..End_ActLine is complete
                            ' and is written now; afterwards the current row starts the next run.
                            If Not ActLine = -1 And Not End_ActLine = -1 Then
                                If End_ActLine = dt_srl_checkin.Rows.Count - 1 Then End_ActLine -= 1
                                ' Equal markers mean a one-row run, which is written from that row
                                ' alone instead of through Combind.
                                If Not End_ActLine = ActLine Then
                                    Dim rowStart As DataRow = dt_srl_checkin.Rows(ActLine)
                                    strNoteAll = " " & SubfieldCode & "p//"
                                    strNoteAll = strNoteAll & " " & SubfieldCode & "z" & rowStart("note").ToString
                                    If rowStart("checkstatus").ToString <> "29" And rowStart("checkstatus").ToString <> "47" Then strNoteAll = strNoteAll & " " & SubfieldCode & "z" & rowStart("srlstsdesc").ToString
                                    rowStart = Nothing
                                    marc = SubfieldCode & "8" & oldRepSub & "." & coun
                                    marc = Combind(marc, dt_srl_checkin, ActLine, End_ActLine) & strNoteAll
                                    InsData(hold, strAddTag, str1, newInd1, DelData(marc))
                                    coun += 1
                                Else
                                    marc = SubfieldCode & "8" & oldRepSub & "." & coun
                                    Dim rowOne As DataRow = dt_srl_checkin.Rows(ActLine)
                                    statu = rowOne("checkstatus").ToString
                                    If rowOne("itemid").ToString <> "" Then site = SearchBarcode(rowOne("itemid").ToString)
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "a") > -1 Then marc = marc & " " & SubfieldCode & "a" & rowOne("enumlev1").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "b") > -1 Then marc = marc & " " & SubfieldCode & "b" & rowOne("enumlev2").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "c") > -1 Then marc = marc & " " & SubfieldCode & "c" & rowOne("enumlev3").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "d") > -1 Then marc = marc & " " & SubfieldCode & "d" & rowOne("enumlev4").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "e") > -1 Then marc = marc & " " & SubfieldCode & "e" & rowOne("enumlev5").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "f") > -1 Then marc = marc & " " & SubfieldCode & "f" & rowOne("enumlev6").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "i") > -1 Then marc = marc & " " & SubfieldCode & "i" & rowOne("chrolev1").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "j") > -1 Then marc = marc & " " & SubfieldCode & "j" & rowOne("chrolev2").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "k") > -1 Then marc = marc & " " & SubfieldCode & "k" & rowOne("chrolev3").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "l") > -1 Then marc = marc & " " & SubfieldCode & "l" & rowOne("chrolev4").ToString
                                    marc = marc & " " & SubfieldCode & "p" & site
                                    marc = marc & " " & SubfieldCode & "z" & rowOne("note").ToString
                                    If statu <> "29" And statu <> "47" Then marc = marc & " " & SubfieldCode & "z" & rowOne("srlstsdesc").ToString
                                    rowOne = Nothing
                                    InsData(hold, strAddTag, str1, newInd1, DelData(marc))
                                    coun += 1
                                End If
                                ' The row that ended the previous run becomes the start of the
                                ' next one.
                                ActLine = n
                                End_ActLine = -1
                            End If
                        Next
                    End If

                Else
                    ' Layout "4" and any other leader character: every row is written in full,
                    ' with all enumeration and chronology levels but no $p and no barcode lookup.
                    If newInd1 = "1" Or newInd1 = " " Then
                        For n As Integer = 0 To dt_srl_checkin.Rows.Count - 1
                            Dim row As DataRow = dt_srl_checkin.Rows(n)
                            statu = row("checkstatus").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "a") > -1 Then sfA = " " & SubfieldCode & "a" & row("enumlev1").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "b") > -1 Then sfB = " " & SubfieldCode & "b" & row("enumlev2").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "c") > -1 Then sfC = " " & SubfieldCode & "c" & row("enumlev3").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "d") > -1 Then sfD = " " & SubfieldCode & "d" & row("enumlev4").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "e") > -1 Then sfE = " " & SubfieldCode & "e" & row("enumlev5").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "f") > -1 Then sfF = " " & SubfieldCode & "f" & row("enumlev6").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "i") > -1 Then sfI = " " & SubfieldCode & "i" & row("chrolev1").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "j") > -1 Then sfJ = " " & SubfieldCode & "j" & row("chrolev2").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "k") > -1 Then sfK = " " & SubfieldCode & "k" & row("chrolev3").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "l") > -1 Then sfL = " " & SubfieldCode & "l" & row("chrolev4").ToString
                            ' note
                            strMerge = " " & SubfieldCode & "z" & row("note").ToString
                            strNote = " " & SubfieldCode & "z" & row("srlstsdesc").ToString
                            row = Nothing
                            If statu <> "29" And statu <> "47" Then strMerge &= strNote
                            marc = SubfieldCode & "8" & oldRepSub & "." & coun & sfA & sfB & sfC & sfD & sfE & sfF & sfI & sfJ & sfK & sfL & strMerge
                            InsData(hold, strAddTag, str1, newInd1, DelData(marc))
                            coun += 1
                        Next
                    Else
                        ' Same run merging as the layout-5 loop, but without $p and without the
                        ' extra status-48 rule for notes.
                        For n As Integer = 0 To dt_srl_checkin.Rows.Count - 1
                            Dim prevOrder, curOrder As Integer
                            Dim row As DataRow = dt_srl_checkin.Rows(n)
                            statu = row("checkstatus").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "a") > -1 Then sfA = " " & SubfieldCode & "a" & row("enumlev1").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "b") > -1 Then sfB = " " & SubfieldCode & "b" & row("enumlev2").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "c") > -1 Then sfC = " " & SubfieldCode & "c" & row("enumlev3").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "d") > -1 Then sfD = " " & SubfieldCode & "d" & row("enumlev4").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "e") > -1 Then sfE = " " & SubfieldCode & "e" & row("enumlev5").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "f") > -1 Then sfF = " " & SubfieldCode & "f" & row("enumlev6").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "i") > -1 Then sfI = " " & SubfieldCode & "i" & row("chrolev1").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "j") > -1 Then sfJ = " " & SubfieldCode & "j" & row("chrolev2").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "k") > -1 Then sfK = " " & SubfieldCode & "k" & row("chrolev3").ToString
                            If row("subfield").ToString.IndexOf(Chr(31) & "l") > -1 Then sfL = " " & SubfieldCode & "l" & row("chrolev4").ToString
                            ' note
                            strMerge = " " & SubfieldCode & "z" & row("note").ToString
                            strNote = " " & SubfieldCode & "z" & row("srlstsdesc").ToString
                            row = Nothing
                            If statu <> "29" And statu <> "47" Then strMerge &= strNote
                            marc = SubfieldCode & "8" & oldRepSub & "." & coun & sfA & sfB & sfC & sfD & sfE & sfF & sfI & sfJ & sfK & sfL & strMerge
                            If n <> 0 Then
                                prevOrder = CInt(dt_srl_checkin.Rows(n - 1)("orderno"))
                            Else
                                prevOrder = 0
                            End If
                            curOrder = CInt(dt_srl_checkin.Rows(n)("orderno"))
                            If chk <> sfA & strMerge Then
                                If ActLine = -1 Then
                                    ActLine = n
                                Else
                                    End_ActLine = n - 1
                                End If
                                chk = sfA & strMerge
                            ElseIf prevOrder <> 0 And Not prevOrder + 1 = curOrder Then
                                If ActLine = -1 Then
                                    ActLine = n
                                Else
                                    End_ActLine = n - 1
                                End If
                            End If
                            If Not ActLine = -1 And Not End_ActLine = -1 Then
                                If End_ActLine = dt_srl_checkin.Rows.Count - 1 Then End_ActLine -= 1
                                If Not End_ActLine = ActLine Then
                                    Dim rowStart As DataRow = dt_srl_checkin.Rows(ActLine)
                                    strNoteAll = " " & SubfieldCode & "z" & rowStart("note").ToString
                                    If rowStart("checkstatus").ToString <> "29" And rowStart("checkstatus").ToString <> "47" Then strNoteAll = strNoteAll & " " & SubfieldCode & "z" & rowStart("srlstsdesc").ToString
                                    rowStart = Nothing
                                    marc = SubfieldCode & "8" & oldRepSub & "." & coun
                                    marc = Combind(marc, dt_srl_checkin, ActLine, End_ActLine) & strNoteAll
                                    InsData(hold, strAddTag, str1, newInd1, DelData(marc))
                                    coun += 1
                                Else
                                    marc = SubfieldCode & "8" & oldRepSub & "." & coun
                                    Dim rowOne As DataRow = dt_srl_checkin.Rows(ActLine)
                                    statu = rowOne("checkstatus").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "a") > -1 Then marc = marc & " " & SubfieldCode & "a" & rowOne("enumlev1").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "b") > -1 Then marc = marc & " " & SubfieldCode & "b" & rowOne("enumlev2").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "c") > -1 Then marc = marc & " " & SubfieldCode & "c" & rowOne("enumlev3").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "d") > -1 Then marc = marc & " " & SubfieldCode & "d" & rowOne("enumlev4").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "e") > -1 Then marc = marc & " " & SubfieldCode & "e" & rowOne("enumlev5").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "f") > -1 Then marc = marc & " " & SubfieldCode & "f" & rowOne("enumlev6").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "i") > -1 Then marc = marc & " " & SubfieldCode & "i" & rowOne("chrolev1").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "j") > -1 Then marc = marc & " " & SubfieldCode & "j" & rowOne("chrolev2").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "k") > -1 Then marc = marc & " " & SubfieldCode & "k" & rowOne("chrolev3").ToString
                                    If rowOne("subfield").ToString.IndexOf(Chr(31) & "l") > -1 Then marc = marc & " " & SubfieldCode & "l" & rowOne("chrolev4").ToString
                                    marc = marc & " " & SubfieldCode & "z" & rowOne("note").ToString
                                    If statu <> "29" And statu <> "47" Then marc = marc & " " & SubfieldCode & "z" & rowOne("srlstsdesc").ToString
                                    rowOne = Nothing
                                    InsData(hold, strAddTag, str1, newInd1, DelData(marc))
                                    coun += 1
                                End If
                                ActLine = n
                                End_ActLine = -1
                            End If
                        Next
                    End If
                End If

                ServDS.Tables("Check").Rows.Clear()
            Catch ex As Exception
                errstr = ex.Message
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "1") & vbCrLf & errstr, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                data.CloseConn()
            End Try
        End If
        data.CloseConn()
    End Sub

    ' return a new marc that is free from empty subfields.
    '   Subfields whose value is "0", "0-0" or empty are removed.
    '
    '   Input:      a marc string
    '   Ouput:      a marc string without empty subfields.
    Private Function DelData(ByVal dat As String) As String
        ' Splits on the first character of SubfieldCode and drops piece 0. Every kept piece gets
        ' its code back and a trailing space. Example with "$": "$81.1 $a0 $i2020 $z" keeps "$81.1
        ' $i2020  ", and Disp2Marc later cuts the trailing spaces. An empty piece, from two codes
        ' side by side, makes Substring(1) throw.
        Dim str As String = ""
        Dim s As String() = dat.Split(CChar(SubfieldCode))
        For i As Integer = 1 To s.Length - 1
            If Trim(s(i).Substring(1)) <> "0" And Trim(s(i).Substring(1)) <> "" And _
               Trim(s(i).Substring(1)) <> "0-0" Then
                str &= SubfieldCode & s(i) & " "
            End If
        Next
        Return str
    End Function

    ' InsertData (Insert ข้อมูลลงตาราง LibCataLog(tag/type/tagList ))
    Private Sub InsData(ByVal Hold As String, ByVal tagid As String, ByVal Ind1 As String, ByVal Ind2 As String, ByVal Data As String)
        ' Inserts one tag line whose line number is the holding's current maximum plus one,
        ' computed inside the statement. The subfield text goes through Disp2Marc and is spliced
        ' in as a quoted literal, relying on its quote doubling; the holding, tag and indicators
        ' are bound. Errors show code 05.15.18.1.
        Dim idx As Integer = 18
        Dim errstr As String = ""


        Dim dataManipulator As New DbExecute
        If dataManipulator.OpenConn() Then
            Try
                strSQL = "insert into LIB_SRLTAGLIST(holdingid, TAGID, INDICATOR1, INDICATOR2, SUBFIELD, LINENUMBER) "
                strSQL &= "values(:HoldID, :TagID, :Ind1, :Ind2, '"
                strSQL &= Disp2Marc(tagid, Data) & "', (select max(linenumber)+1 from LIB_SRLTAGLIST where holdingid=:HoldID))"
                Comm = NewCommand(strSQL, dataManipulator.Conn, "HoldID", Hold, "TagID", tagid, "Ind1", Ind1, "Ind2", Ind2)
                Comm.ExecuteNonQuery()
                dataManipulator.CloseConn()

            Catch ex As Exception
                errstr = ex.Message
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "1") & vbCrLf & errstr, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dataManipulator.CloseConn()
            End Try
        End If
    End Sub


    ' Creates a command on the given connection and binds each name/value pair that the statement uses.
    Private Shared Function NewCommand(ByVal sql As String, ByVal conn As OracleConnection, ByVal ParamArray args() As Object) As OracleCommand
        ' args are read as name, value pairs, and a trailing unpaired argument is ignored. A name
        ' is bound only when ":name" appears in the statement, so callers may pass values the
        ' chosen statement does not use, as UndoCheck does with Status. Nothing becomes DBNull,
        ' and BindByName lets one binding serve a name that appears twice, such as :HoldID in
        ' InsData.
        Dim cmd As New OracleCommand(sql, conn)
        cmd.BindByName = True
        For n As Integer = 0 To args.Length - 2 Step 2
            Dim name As String = CStr(args(n))
            If sql.Contains(":" & name) Then cmd.Parameters.Add(name, If(args(n + 1), DBNull.Value))
        Next
        Return cmd
    End Function

    ' Combind() function is to combine similar value of some subfield together. In particular,
    ' it will combind subfield value in range.
    '   For example, 
    '       $a1 $b2 $b3 $b4 $b5 will present as $a1 $b2-5, and 
    '       $a1 $b2 $b3 $b4 $d5 will present as $a1 $b2-4 $d5
    ' But ther is no short form of $a1 $b2 $b3 $b4 $d8.
    '
    ' Note that the data table used in this function must be sorted before calling this function.
    '
    Private Function Combind(ByVal dat As String, ByVal tbl As DataTable, ByVal minv As Integer, ByVal maxv As Integer) As String
        ' tbl is sort, sub2 - sub5
        Dim Digit() As String = {"", "", "", "", "", "", "", "", "a", "b", "c", "d", "e", "f", "", "", "", "i", "j", "k", "l"}
        ' Builds one line for rows minv..maxv from the first and last row only. $a comes from the
        ' first row's enumlev1. Columns 9–13 are labelled b–f and columns 17–20 are labelled i–l
        ' through the Digit table, so the row's column positions decide which value lands in which
        ' subfield. In the enumeration part, the first column whose values differ becomes
        ' "first-last" and later columns take the last row's values. In the chronology part, every
        ' later column also gets its own range when it differs.
        Dim Rdat As String = dat & " " & SubfieldCode & "a" & tbl.Rows(minv).Item("enumlev1").ToString
        For k As Integer = 9 To 13
            ' Example: a first row with b=1 and c=3 and a last row with b=1 and c=6, with d to f 0
            ' in both, give " $b1 $c3-6 $d0 $e0 $f0"; DelData later drops the zeros.
            If Not tbl.Rows(minv).Item(k).ToString = tbl.Rows(maxv).Item(k).ToString Then
                Rdat &= " " & SubfieldCode & Digit(k) & tbl.Rows(minv).Item(k).ToString & "-" & tbl.Rows(maxv).Item(k).ToString
                For m As Integer = k + 1 To 13
                    Rdat &= " " & SubfieldCode & Digit(m) & tbl.Rows(maxv).Item(m).ToString
                Next
                Exit For
            Else
                Rdat &= " " & SubfieldCode & Digit(k) & tbl.Rows(minv).Item(k).ToString
            End If
        Next
        For j As Integer = 17 To 20
            If Not tbl.Rows(minv).Item(j).ToString = tbl.Rows(maxv).Item(j).ToString Then
                Rdat &= " " & SubfieldCode & Digit(j) & tbl.Rows(minv).Item(j).ToString & "-" & tbl.Rows(maxv).Item(j).ToString
                For m As Integer = j + 1 To 20
                    If Not tbl.Rows(minv).Item(m).ToString = tbl.Rows(maxv).Item(m).ToString Then
                        Rdat &= " " & SubfieldCode & Digit(m) & tbl.Rows(minv).Item(m).ToString & "-" & tbl.Rows(maxv).Item(m).ToString
                    Else
                        Rdat &= " " & SubfieldCode & Digit(m) & tbl.Rows(maxv).Item(m).ToString
                    End If
                Next
                Exit For
            Else
                Rdat &= " " & SubfieldCode & Digit(j) & tbl.Rows(minv).Item(j).ToString
            End If
        Next
        Return Rdat
    End Function

    ''' <summary>
    ''' Formats stored chronology for display. Delimiters and spaces are removed, "/", "-" and ","
    ''' become spaced separators, and the text is split into tokens. Numeric non-zero tokens become
    ''' month abbreviations under "(month)" (Thai when Lang is "tha") and season names under
    ''' "(season)", and stay as they are under other labels. Zero tokens become "-", and separators
    ''' are copied. Example: "03-05" as "(month)" in English gives "Mar.-May".
    ''' </summary>
    Function ChangeDisplay(ByVal Input As String, ByVal Label As String, ByVal Lang As String) As String
        Dim mon_eng() As String = {"Jan.", "Feb.", "Mar.", "Apr.", "May", "Jun.", "Jul.", "Aug.", "Sep.", "Oct.", "Nov.", "Dec."}
        Dim mon_tha() As String = {"ม.ค.", "ก.พ.", "มี.ค.", "เม.ย.", "พ.ค.", "มิ.ย.", "ก.ค.", "ส.ค.", "ก.ย.", "ต.ค.", "พ.ย.", "ธ.ค."}
        Dim sea() As String = {"Spring", "Summer", "Autumn", "Winter"}
        Dim str As String = ""
        Dim data As String = Input.Replace(Chr(30), "").Replace(Chr(31), "").Replace(" ", "").Replace("/", " / ").Replace("-", " - ").Replace(",", " , ")
        Dim d() As String = data.Split(" "c)
        Dim r As Regex = New Regex("0[1-9]|1[012]")
        Dim r2 As Regex = New Regex("0[2]|(2[1-4])")
        For i As Integer = 0 To d.Length - 1
            If IsNumeric(d(i)) Then
                If Not CInt(d(i)) = 0 Then
                    Select Case Label
                        Case "(month)"
                            ' And binds tighter than Or, so this reads as (length not 2 and has
                            ' "-") or has "/" or has ",". A lone value takes the next branch only
                            ' when it is exactly two characters long.
                            If data.Length <> 2 And data.Contains("-") Or data.Contains("/") Or data.Contains(",") Then
                                If Not r.IsMatch(d(i)) Then
                                    str &= d(i)
                                ElseIf r.IsMatch((d(i))) Then
                                    Select Case Lang
                                        Case "tha"
                                            str &= mon_tha(CInt(d(i)) - 1)
                                        Case Else
                                            str &= mon_eng(CInt(d(i)) - 1)
                                    End Select
                                End If
                            ElseIf data.Length = 2 Then
                                If Not r.IsMatch(d(i)) Then
                                    str &= d(i)
                                ElseIf r.IsMatch((d(i))) Then
                                    Select Case Lang
                                        Case "tha"
                                            str &= mon_tha(CInt(d(i)) - 1)
                                        Case Else
                                            str &= mon_eng(CInt(d(i)) - 1)
                                    End Select
                                End If
                            End If
                        Case "(season)"
                            If data.Length <> 2 And data.Contains("-") Or data.Contains("/") Or data.Contains(",") Then
                                If Not r2.IsMatch(d(i)) Then
                                    str &= d(i)
                                ElseIf r2.IsMatch(d(i)) Then
                                    ' Season numbers start at 21, so 21 maps to index 0 of sea.
                                    str &= sea(CInt(d(i)) - 21)
                                End If

                            ElseIf data.Length = 2 Then
                                If Not r2.IsMatch(d(i)) Then
                                    str &= d(i)
                                ElseIf r2.IsMatch(d(i)) Then
                                    str &= sea(CInt(d(i)) - 21)
                                End If
                            End If
                        Case Else
                            str &= d(i)
                    End Select
                Else
                    str &= "-"
                End If
            Else
                str &= d(i)
            End If
        Next

        Return str

    End Function

    Function loadFtpPath(ByRef picPath As String, ByRef picUser As String, ByRef picPass As String) As Boolean
        strSQL = "select serveraddr, folderpath, picusername, picpassword "
        strSQL &= "from lib_picparameter where parameterid='5'"

        Dim data As New DbExecute()

        Dim tbl As DataTable = data.GetRows(strSQL)

        If tbl Is Nothing Then
            Dim err As String = data.GetError
            If Not err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, formID, 6, "1") & vbCrLf & err, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

        Else
            If tbl.Rows.Count = 0 Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, formID, 6, "2") & vbCrLf & _
                                MessageLanguage.getMessage(GetType(SRLFunction), "ไม่พบข้อมูลสำหรับเก็บรูป"), _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        Dim row As DataRow = tbl.Rows(0)
        picPath = "ftp://" & row("serveraddr").ToString
        If Not row("folderpath").ToString = "" Then
            picPath = picPath & "/" & row("folderpath").ToString
        End If
        picUser = row("picusername").ToString
        picPass = row("picpassword").ToString
        row = Nothing

        Return True
    End Function
    ' จัด จำนวน ความถี่ ให้อยู่ในชนิดข้อมูลเดียวกัน จำนวน วัน 

    ' Set Chronology Value in Command Box
    Public Sub SetChroValue(ByVal CurLabel As String, ByVal HighLabel As String, ByVal HighValue As String, ByRef Obj As ComboBox, ByVal Ptn As String, ByVal Ch1 As String, ByVal Ch2 As String, ByVal Lang As String)
        ' Fills the combo box with the values allowed for one chronology level. Without a $yp
        ' piece in the pattern, it offers the standard list for the label: seasons 21–24, quarters
        ' and weeks from 01, months 01–12, or every day of the month given by Ch1's year and Ch2's
        ' month. With $yp pieces, the letter after "yp" and the label decide which published
        ' values are taken, some filtered by HighValue, the value of the level above. The values
        ' are sorted, duplicates and Nothing are dropped, and any $yc pieces are then applied by
        ' ShowComBind.
        Dim code As String = Ptn.Replace(Chr(31), SubfieldCode)
        Dim sub_yp As New ArrayList
        Dim pat() As String = code.Replace(" ", "").Split(CChar(SubfieldCode))
        Dim Allrec As New ArrayList
        Dim yp As String
        Dim i As Integer
        For i = 1 To pat.Length - 1
            ' Keeps every piece that begins with "yp". Each piece after a delimiter must have at
            ' least two characters, or Substring throws.
            If pat(i).Substring(0, 2) = "yp" Then sub_yp.Add(pat(i))
        Next

        Obj.Items.Clear()
        If sub_yp.Count = 0 Or code.IndexOf(SubfieldCode & "yp") = -1 Then
            Select Case CurLabel
                Case "(season)"
                    Allrec.AddRange(New Object() {"21", "22", "23", "24"})
                Case "(quarter)"
                    Allrec.AddRange(New Object() {"01", "02", "03", "04"})
                Case "(month)"
                    Allrec.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
                Case "(week)"
                    Allrec.AddRange(New Object() {"01", "02", "03", "04", "05"})
                Case "(day)"
                    ' Only the part before the first "-" or "/" is used, so "2567/2568" with Lang
                    ' "tha" gives year 2024; the month is read from Ch2 the same way.
                    Dim y As Integer = CInt(Ch1.Split("-"c, "/"c)(0))
                    If Lang = "tha" Then y -= 543
                    Dim m As Integer = CInt(Ch2.Split("-"c, "/"c)(0))
                    Dim numdays As Integer = Date.DaysInMonth(y, m)
                    For d As Integer = 1 To numdays
                        Allrec.Add(Format(d, "00"))
                    Next
            End Select
        Else
            For i = 0 To sub_yp.Count - 1
                If sub_yp(i).ToString.Substring(1, 1) = "p" Then
                    Select Case CurLabel
                        Case "(season)"
                            ' A third character "s" means the piece lists seasons, as in
                            ' "yps21,23", which gives "21" and "23". Any other letter falls back
                            ' to all four seasons.
                            Select Case sub_yp(i).ToString.Substring(2, 1)
                                Case "s"
                                    Allrec.AddRange(sub_yp(i).ToString.Substring(3).Replace(" ", "").Split(","c))
                                Case Else
                                    Allrec.AddRange(New Object() {"21", "22", "23", "24"})
                            End Select
                        Case "(quarter)"
                            Allrec.AddRange(sub_yp(i).ToString.Substring(3).Replace(" ", "").Split(","c))
                        Case "(month)"
                            Select Case sub_yp(i).ToString.Substring(2, 1)
                                Case "m"
                                    Allrec.AddRange(sub_yp(i).ToString.Substring(3).Replace(" ", "").Split(","c))
                                Case "d", "w"
                                    ' For "d" or "w" pieces whose first entry has four digits,
                                    ' each entry is read as month plus day, and only the first two
                                    ' digits of each "/" part are kept. So "ypd0115,0715" gives
                                    ' "01" and "07", and "0115/0220" gives "01/02".
                                    Dim dh As String = sub_yp(i).ToString.Substring(3).Replace(" ", "").Split(","c, "/"c)(0)
                                    If dh.Length = 4 And IsNumeric(dh) Then
                                        Dim m() As String = sub_yp(i).ToString.Substring(3).Replace(" ", "").Split(","c)
                                        Dim j As Integer
                                        For j = 0 To m.Length - 1
                                            Dim str As String = m(j)
                                            Dim ss As String = ""
                                            Dim d() As String = str.Replace(" ", "").Split("/"c)
                                            Dim k As Integer
                                            For k = 0 To d.Length - 1
                                                ss &= "/" & d(k).Substring(0, 2)
                                            Next
                                            If Not ss = "" Then Allrec.Add(ss.Substring(1))
                                        Next
                                    Else
                                        Allrec.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
                                    End If
                                Case Else
                                    Allrec.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
                            End Select
                        Case "(week)"
                            ' Week entries: a four-digit part whose first two digits equal one of
                            ' HighValue's "/" parts contributes its remaining digits. A
                            ' four-character non-numeric part contributes its first two
                            ' characters. A six-character part whose first two digits match
                            ' contributes characters 2–3. Example: HighValue "03" with
                            ' "ypw0302,0402" gives only "02".
                            Dim m() As String = sub_yp(i).ToString.Substring(3).Replace(" ", "").Split(","c)
                            Dim j As Integer
                            For j = 0 To m.Length - 1
                                Dim str As String = m(j)
                                Dim ss As String = ""
                                Dim d() As String = str.Replace(" ", "").Split("/"c)
                                Dim k As Integer
                                For k = 0 To d.Length - 1
                                    Select Case d(k).Length
                                        Case 4
                                            If IsNumeric(d(k)) Then
                                                Dim d_yp() As String = HighValue.Replace(" ", "").Split("/"c)
                                                Dim f As Integer
                                                For f = 0 To d_yp.Length - 1
                                                    Dim str_yp As String = d_yp(f)
                                                    If d(k).Substring(0, 2) = str_yp Then ss &= "/" & d(k).Substring(2)
                                                Next
                                            Else
                                                ss &= "/" & d(k).Substring(0, 2)
                                            End If
                                        Case 6
                                            Dim d_yp() As String = HighValue.Replace(" ", "").Split("/"c)
                                            Dim f As Integer
                                            For f = 0 To d_yp.Length - 1
                                                Dim str_yp As String = d_yp(f)
                                                If d(k).Substring(0, 2) = str_yp Then ss &= "/" & d(k).Substring(2, 2)
                                            Next
                                    End Select

                                Next
                                If Not ss = "" Then Allrec.Add(ss.Substring(1))
                            Next
                        Case "(day)"
                            ' Day entries are resolved through DayDates. A two-digit number is
                            ' taken as it is, and a two-letter weekday code expands to every
                            ' matching date. Four digits are month plus day, filtered by
                            ' HighValue. A four-character code filters the expanded dates by week
                            ' count, and six characters filter them by month and week together.
                            Dim d() As String = sub_yp(i).ToString.Substring(3).Replace(" ", "").Split(","c)
                            Dim j As Integer
                            For j = 0 To d.Length - 1
                                Dim str As String = d(j)
                                Dim out() As DayStruct = DayDates(str, Ch2, Ch1, Lang)
                                Dim m As String = str.Replace(" ", "").Split("/"c)(0)
                                Select Case m.Length
                                    Case 2
                                        If IsNumeric(m) Then
                                            Allrec.Add(str)
                                        Else
                                            Dim k() As DayStruct = out
                                            For Each kk As DayStruct In k
                                                Allrec.Add(kk.Dates)
                                            Next
                                        End If
                                    Case 4
                                        If IsNumeric(m) Then
                                            Dim ss As String = ""
                                            Dim d_yp() As String = HighValue.Replace(" ", "").Split("/"c)
                                            Dim f As Integer
                                            For f = 0 To d_yp.Length - 1
                                                Dim str_yp As String = d_yp(f)
                                                If str.Substring(0, 2) = str_yp Then ss &= "/" & str.Substring(2)
                                            Next
                                            If Not ss = "" Then Allrec.Add(ss.Substring(1))
                                        Else 'ไม่เป็นเลข
                                            Dim k() As DayStruct = out
                                            For Each kk As DayStruct In k
                                                If kk.Weeks = str.Substring(0, 2) Then Allrec.Add(kk.Dates)
                                            Next
                                        End If
                                    Case 6
                                        Dim k() As DayStruct = out
                                        For Each kk As DayStruct In k
                                            If kk.Months & kk.Weeks = str.Substring(0, 4) Then Allrec.Add(kk.Dates)
                                        Next
                                End Select
                            Next
                    End Select
                End If
            Next
        End If


        Allrec.Sort()

        yp = ""
        For i = 0 To Allrec.Count - 1
            ' DayDates returns an empty first element whose Dates is Nothing, and this test keeps
            ' it out of the combo box.
            If Not Allrec(i) Is Nothing Then
                ' This duplicate check works only because the list was sorted first, which puts
                ' equal values next to each other.
                If Not Allrec(i).ToString = yp Then
                    Obj.Items.Add(Allrec(i).ToString)
                    yp = Allrec(i).ToString
                End If
            End If
        Next
        If code.IndexOf(SubfieldCode & "yc") > -1 Then
            ShowComBind(Obj, CurLabel, code)
        End If

    End Sub

    ''' <summary>
    ''' One group of matching dates from DayDates: a four-digit Gregorian year, a two-digit month, a
    ''' two-digit running count of the first weekday code, and the day numbers joined by "/".
    ''' </summary>
    Private Structure DayStruct
        Public Years As String
        Public Months As String
        Public Weeks As String
        Public Dates As String
    End Structure

    ''' <summary>
    ''' Expands weekday codes into dates for every year in Year and every month in Month, both
    ''' "/"-separated; Thai years lose 543 first. For each month it repeatedly searches forward from
    ''' dstm for the next date matching each code, so "mo/we" yields pairs of a Monday and the
    ''' following Wednesday, and it stops once dstm reaches the month's last day. The returned array
    ''' always starts with an empty element, followed by one entry per group. Example: Day "mo",
    ''' Month "03", Year "2024" give Dates "04", "11", "18" and "25", with Weeks "01" to "04".
    ''' </summary>
    Private Function DayDates(ByVal Day As String, ByVal Month As String, ByVal Year As String, ByVal Lang As String) As DayStruct()
        Dim CountWeeks As String = ""
        Dim dstm As Integer = 1
        Dim nd As Integer
        Dim DateArray(0) As DayStruct
        For Each Y As String In Year.Replace(" ", "").Split("/"c)
            If Lang = "tha" Then Y = (CInt(Y) - 543).ToString
            For Each m As String In Month.Replace(" ", "").Split("/"c)
                Dim WeekCount As Integer = 0
                dstm = 1
                Do While True
                    Dim dates As String = ""
                    For Each d As String In Day.Replace(" ", "").Split("/"c)
                        For nd = dstm To Date.DaysInMonth(CInt(Y), CInt(m))
                            ' A numeric code leaves the scan at its first step, so nd stays at
                            ' dstm and the search moves on by only one day.
                            If IsNumeric(d) Then Exit For

                            d = d.Substring(d.Length - 2)
                            ' The last two characters of the code are compared with the first two
                            ' letters of the English weekday name, lower-cased, so "mo" matches
                            ' Monday. The date string again carries the year plus 543 for the
                            ' culture's parser.
                            If LCase(CDate(nd & "/" & m & "/" & CDbl(Y) + 543).DayOfWeek.ToString.Substring(0, 2)) = LCase(d) Then
                                If CountWeeks = "" Then CountWeeks = LCase(d)
                                If CountWeeks = LCase(d) Then WeekCount += 1
                                dates &= "/" & Format(nd, "00")
                                Exit For
                            End If
                        Next
                        ' When no date matched, the For loop leaves nd one past the month's last
                        ' day. That pushes dstm beyond the month and ends the Do loop below.
                        dstm = nd + 1
                    Next
                    If Not dates = "" Then
                        Array.Resize(DateArray, DateArray.Length + 1)
                        DateArray(DateArray.Length - 1) = New DayStruct
                        DateArray(DateArray.Length - 1).Years = Format(CInt(Y), "0000")
                        DateArray(DateArray.Length - 1).Months = Format(CInt(m), "00")
                        DateArray(DateArray.Length - 1).Weeks = Format(WeekCount, "00")
                        DateArray(DateArray.Length - 1).Dates = dates.Substring(1)

                    End If
                    If dstm >= Date.DaysInMonth(CInt(Y), CInt(m)) Then Exit Do
                Loop
            Next
        Next
        Return DateArray
    End Function

    ' show combine box.
    Private Sub ShowComBind(ByRef Obj As ComboBox, ByVal CurLabel As String, ByVal Ptn As String)
        ' Applies the $yc pieces whose letter matches the label: s for seasons, m for months, d
        ' for days. Each comma entry replaces every combo item it contains. Afterwards the list is
        ' sorted and adjacent duplicates are removed. Example: items "01", "02", "03" with
        ' "ycm01/02" end as "01/02" and "03".
        Dim ck As String = Ptn
        Dim sub_yc As New ArrayList
        Dim pat() As String = ck.Replace(" ", "").Split(CChar(SubfieldCode))
        Dim lc As String
        Dim i As Integer
        Dim YC As String

        For i = 1 To pat.Length - 1
            If pat(i).Substring(0, 2) = "yc" Then sub_yc.Add(pat(i))
        Next
        ' get element of chro.
        For i = 0 To sub_yc.Count - 1
            YC = sub_yc(i).ToString.Substring(2, 1)
            If YC = "s" And CurLabel = "(season)" Or YC = "m" And CurLabel = "(month)" Or YC = "d" And CurLabel = "(day)" Then
                Dim th As String() = sub_yc(i).ToString.Substring(3).Replace(" ", "").Split(","c)
                For Each s As String In th
                    For j As Integer = Obj.Items.Count - 1 To 0 Step -1
                        ' The entry is added once per contained item, so duplicates arise here;
                        ' the backward scan after sorting removes them.
                        If s.IndexOf(Obj.Items(j).ToString) > -1 Then
                            Obj.Items.RemoveAt(j)
                            Obj.Items.Add(s)
                        End If
                    Next
                Next
            End If
        Next
        ' remove while chro.
        Obj.Sorted = True
        lc = ""
        For k As Integer = Obj.Items.Count - 1 To 0 Step -1
            Dim d As String = Obj.Items(k).ToString
            If d = lc Then
                Obj.Items.RemoveAt(k)
            Else
                lc = Obj.Items(k).ToString
            End If
        Next
    End Sub
    ''' <summary>
    ''' Cuts trailing punctuation. Walking back from the end, each character from the set / \ : , =
    ''' ( ' ; | or space is removed until another character appears; then the rest is trimmed.
    ''' Example: "Spring, Summer / " becomes "Spring, Summer".
    ''' </summary>
    Function subSymbol(ByVal ostr As String) As String
        Dim strOut As String = ostr
        Dim charr() As Char = ostr.ToCharArray()
        Dim match As Regex = New Regex("[\/|\\|\:|\,|\=|\(|\'|\;|' ']")
        For i As Integer = ostr.Length - 1 To 0 Step -1
            If match.IsMatch(charr(i)) Then
                strOut = ostr.Substring(0, i)
            Else
                Exit For
            End If
        Next
        Return Trim(strOut)
    End Function

    ''' <summary>
    ''' Stores a freshly computed leader for the holding. Nothing happens when genLeader returned
    ''' Nothing after a reported error, or when no connection opens.
    ''' </summary>
    Public Sub UpdateLeader(ByVal HoldID As String)   'for update leader in handler ติดงานกับ ประมวลผล2
        Dim leader As String = genLeader(HoldID)
        If leader Is Nothing Then Exit Sub
        strSQL = "update lib_srlmarcholding set leader = :Leader where holdingid=:HoldID"
        Dim data As New DbExecute()

        If data.OpenConn() Then
            Comm = NewCommand(strSQL, data.Conn, "Leader", leader, "HoldID", HoldID)
            Comm.ExecuteNonQuery()
            data.CloseConn()
        Else
            Exit Sub
        End If
        data.CloseConn()

    End Sub

    ''' <summary>
    ''' Returns one check-in to its state before receipt, using prevstatusdate stored as
    ''' "status,expectdate". With fewer than two parts, it sets status 28 and today's date as
    ''' expectdate. A saved status of 48 sets status 28 and keeps expectdate. Otherwise the saved
    ''' status and date are restored; for example "30,20240101" gives status 30 and expectdate
    ''' "20240101". Issuetype 50 also clears the note.
    ''' </summary>
    Sub UndoCheck(ByVal Chk As String)
        Dim tmp As String = systemDate()
        strSQL = "select prevstatusdate, issuetype,expectdate from lib_srlcheckin where checkinid=to_number(:ChkID)"

        Dim data As New DbExecute()
        Dim sp() As String
        If data.OpenConn() Then
            Comm = NewCommand(strSQL, data.Conn, "ChkID", Chk)
            DR = Comm.ExecuteReader()
            DR.Read()
            If DR.HasRows Then
                sp = DR("prevstatusdate").ToString.Split(","c)
            Else
                ' A missing check-in is handled like a row without saved state.
                sp = "".Split(","c)
            End If
            Dim status As String = ""
            Dim expect As String = ""
            If sp.Length < 2 Then
                expect = (Format(CDate(tmp), "yyyyMMdd"))
                strSQL = "update lib_srlcheckin set checkstatus=28, expectdate=:ExpectDate, receivedate=null where checkinid=to_number(:ChkID)"
            Else
                ' The saved status is compared as a number, so it must be numeric or the
                ' comparison throws.
                If sp(0) = 48 Then
                    strSQL = "update lib_srlcheckin set checkstatus= 28"
                Else
                    status = sp(0)
                    expect = sp(1)
                    strSQL = "update lib_srlcheckin set checkstatus=to_number(:Status), expectdate=:ExpectDate "
                End If

                If DR("issuetype").ToString = "50" Then
                    strSQL &= ", note='' "
                End If

                ' The issue is no longer received, so it keeps no receive date.
                strSQL &= ", receivedate=null where checkinid=to_number(:ChkID)"
            End If
            ' Status and ExpectDate are always passed; NewCommand binds only the ones the chosen
            ' statement names.
            Comm = NewCommand(strSQL, data.Conn, "ChkID", Chk, "Status", status, "ExpectDate", expect)
            Comm.ExecuteNonQuery()
            data.CloseConn()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the binding groups of a holding in step with its check-ins. Unless the location's
    ''' AUTOPREPARE is "No", it loads every check-in of the holding with its groupbind. On check-in
    ''' it walks the groups upward; for each complete group it creates a LIB_SRLBINDING row, marks
    ''' the group's issues and inserts one binding check-in row holding the group's enumeration and
    ''' chronology ranges. On undo it walks the groups downward and dissolves the binding of a group
    ''' that is no longer complete, or that of the group below when the binding delay is no longer
    ''' met.
    ''' </summary>
    Public Sub BindPrepare(ByVal hid As String, Optional ByVal act As ActType = ActType.Checkin)
        Dim data As New DbExecute
        Dim autoprepare As String = "Yes"
        Dim minchk, maxchk As Integer
        Dim chk_acq, chk As Integer

        strSQL = "select AUTOPREPARE from LIB_SRLBINDINGPARAMETER where LOCATIONID = :LocationID"
        If Not (data.OpenConn(data.Conn)) Then Return

        Comm = NewCommand(strSQL, data.Conn, "LocationID", CStr(LibConfig.LocationID))

        DR = Comm.ExecuteReader
        While DR.Read
            ' When several rows exist, the last one read wins; with none, the default "Yes"
            ' stands.
            autoprepare = DR("AUTOPREPARE").ToString
        End While
        DR.Close()
        data.CloseConn()
        If autoprepare = "No" Then Exit Sub
        chk_acq = 0                                    'set value ให้ chk_acq equal 0
        chk = 0
        Dim checkok As String = ""
        Dim orderno As Integer = 0
        Dim linenumber As Integer = 0
        ' Case สำหรับ การเลือกเมดการตรวจรับหรือการยกเลิกการตรวจรับเผื่อจะเเก้ปัญหาการกดตรวจรับแล้วติดงาน 2 ตัว
        ' select checkstatus from hold
        Dim bindDelay As Integer
        Dim indexingFlag As String = "0"
        Dim co_bt As New StringBuilder
        strSQL = "select binddelay, indexingflag from LIB_SRLMARCHOLDING where holdingid=:HoldID"
        If Not (data.OpenConn(data.Conn)) Then Return
        Comm = NewCommand(strSQL, data.Conn, "HoldID", hid)
        DR = Comm.ExecuteReader
        DR.Read()
        If DR.HasRows Then
            bindDelay = CInt(DR("binddelay"))               ' ค่าจริง = 1 (หน่วงเวลา 0 ฉบับ)
            indexingFlag = DR("indexingflag").ToString
        Else
            bindDelay = 0
            indexingFlag = "0"
        End If
        data.CloseConn()
        'select checkinid, groupbind,  whereissue has groupbind          
        strSQL = "select checkinid, groupbind, checkstatus, issuetype, idxfinishstatus "
        strSQL &= "from LIB_SRLCHECKIN where holdingid=:HoldID "
        strSQL &= "order by to_number(groupbind), checkinid"
        If Not (data.OpenConn(data.Conn)) Then Return
        DA = New OracleDataAdapter(NewCommand(strSQL, data.Conn, "HoldID", hid))
        ServDS = New DataSet
        DA.Fill(ServDS, "Chk")
        ' Sets the group range for both loops. The holding needs at least one check-in; otherwise
        ' Compute returns DBNull and CInt throws.
        minchk = CInt(ServDS.Tables("Chk").Compute("min(groupbind)", ""))     'หาค่าน้อยสุดของ ฉบับที่ในระเบียนที่ต้องการเลือก
        maxchk = CInt(ServDS.Tables("Chk").Compute("max(groupbind)", ""))     ' หาค่ามากสุดของ ฉบับที่ในระเบียนที่ต้องการเลือก

        Dim bstatus As Boolean = True
        ' Case สำหรับการเลือกเมด การตรวจรับ
        If act = ActType.Checkin Then
            'create loop เลือก group
            For i As Integer = minchk To maxchk
                ' A group qualifies only when none of its rows has a status outside 29, 46, 47 and
                ' 48, and at least bindDelay rows with status 29 exist in later groups. Example:
                ' bindDelay 1 means a later group must hold at least one status-29 issue before
                ' this group is bound.
                chk_acq = ServDS.Tables("Chk").Compute("count(checkinid)", "(checkstatus not in(29,46,47,48)) and groupbind=" & i)           'Count กลุ่ม ที่ status not in 29 , delete = 47,46 , ก่อนหน้า 48 
                chk = ServDS.Tables("Chk").Compute("count(checkinid)", "checkstatus=29 and groupbind>" & i)
                ' implement Complete status if all subscriptions have check complete then bind status will be updated by 48.
                linenumber = ServDS.Tables("Chk").Compute("count(checkinid)", "idxfinishstatus<>45 and idxfinishstatus<>56 and groupbind=" & i)          ' เงื่อนไขนับรายการทวารสารที่ไม่ mark ว่าลงรายการทวารสารแล้ว

                'if chk_acq equal 0 not have action
                If chk_acq = 0 And chk >= bindDelay Then
                    ' check subscript complete and insert subitem in case 25
                    Dim dr_a As DataRow
                    checkok = ""
                    ' Each status-29 row of issuetype 26 or 27 in the group is checked through its
                    ' first linked item. An item status other than 1 or 6 leaves the group unbound
                    ' for now.
                    For Each dr_a In ServDS.Tables("Chk").Select("checkstatus=29 and issuetype in (26,27) and groupbind=" & i)
                        strSQL = "select itemstatusid as status from LIB_SRLCHECKINITEM a, LIB_ITEM b "
                        strSQL &= "where a.itemid=b.itemid and checkinid=to_number(:ChkID)"
                        If Not (data.OpenConn(data.Conn)) Then Return
                        Comm = NewCommand(strSQL, data.Conn, "ChkID", dr_a("checkinid").ToString)
                        DR = Comm.ExecuteReader
                        DR.Read()
                        If DR.HasRows Then
                            If DR("status").ToString <> "1" And DR("status").ToString <> "6" Then
                                checkok = "1"
                                DR.Close()
                                Exit For
                            End If
                        End If
                        DR.Close()
                    Next
                    If checkok = "1" Then Continue For
                    ' With indexing turned on, a group that still holds rows whose idxfinishstatus
                    ' is neither 45 nor 56 ends the whole upward walk, so later groups wait as
                    ' well.
                    If indexingFlag <> "0" Then
                        If linenumber > 0 Then       ' ถ้ายังมี จำนวนรายชื่อดรรชนีไม่เท่ากับ 45 หรือ 56 จะ ไม่เติมหาง
                            Exit For
                        End If
                    End If
                    Dim pub As Integer = 0
                    Dim bid As String = genBindID()
                    strSQL = "insert into LIB_SRLBINDING(BINDID,HOLDINGID) values(:BindID, :HoldID)"
                    If Not (data.OpenConn(data.Conn)) Then Return
                    Comm = NewCommand(strSQL, data.Conn, "BindID", bid, "HoldID", hid)
                    Comm.ExecuteNonQuery()
                    data.CloseConn()
                    ' With bstatus True the bound issues take status 48; only issuetype 26 rows in
                    ' status 29 are changed.
                    strSQL = "update LIB_SRLCHECKIN set checkstatus=" & IIf(bstatus, "48", "46").ToString & ", bindid=:BindID "
                    strSQL &= "where holdingid=:HoldID and groupbind=:GroupBind and checkstatus=29 and issuetype in (26)"
                    If Not (data.OpenConn(data.Conn)) Then Return
                    Comm = NewCommand(strSQL, data.Conn, "BindID", bid, "HoldID", hid, "GroupBind", i)
                    pub = Comm.ExecuteNonQuery()
                    data.CloseConn()

                    ' The binding check-in row is inserted only when at least one issue was
                    ' marked.
                    If pub > 0 And bstatus = True Then
                        ' loop ทีละกลุ่ม
                        Dim checkid As Integer = genCheckID()          'สร้างเลขตอบรับ
                        ' indexing flag อยู่ใน mark
                        strSQL = "select a.expectdate, a.receivedate, orderno, tagline, indexingflag from LIB_SRLCHECKIN a, LIB_SRLMARCHOLDING b "
                        ' The group's highest-orderno row supplies expectdate, tagline and orderno
                        ' for the new row.
                        strSQL &= "where a.holdingid=:HoldID and a.holdingid=b.holdingid and orderno="
                        strSQL &= "(select max(orderno) from LIB_SRLCHECKIN where holdingid=:HoldID and groupbind=:GroupBind )"
                        If Not (data.OpenConn(data.Conn)) Then Return
                        Comm = NewCommand(strSQL, data.Conn, "HoldID", hid, "GroupBind", i)
                        DR = Comm.ExecuteReader
                        DR.Read()
                        Dim exdate As String = DR("expectdate").ToString            ' expectdate from max id of bind
                        Dim redate As String = DR("receivedate").ToString            ' receivedate from max id of bind
                        Dim type_line As String = DR("tagline").ToString                ' type line from max id of bind
                        Dim order As Integer = DR("orderno")
                        Dim checktype As Integer = 56                    ' add on the bind is prepare to index
                        data.CloseConn()
                        strSQL = "select enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, "
                        strSQL &= "chrolev1, chrolev2, chrolev3, chrolev4, orderno from LIB_SRLCHECKIN "
                        strSQL &= "where holdingid=:HoldID and "
                        strSQL &= "("
                        ' Selects the lowest-orderno and highest-orderno rows marked 48 in the
                        ' group; the ranges are taken from their values.
                        strSQL &= "orderno=(select max(orderno) from LIB_SRLCHECKIN where checkstatus=48 and groupbind=:GroupBind and holdingid=:HoldID and issuetype in (26)) "
                        strSQL &= "or "
                        strSQL &= "orderno=(select min(orderno) from LIB_SRLCHECKIN where checkstatus=48 and groupbind=:GroupBind and holdingid=:HoldID and issuetype in (26)) "
                        strSQL &= ") "
                        strSQL &= "order by orderno"
                        If Not (data.OpenConn(data.Conn)) Then Return
                        DA = New OracleDataAdapter(NewCommand(strSQL, data.Conn, "HoldID", hid, "GroupBind", i))
                        DA.Fill(ServDS, "MinMaxChk")
                        data.CloseConn()

                        Dim Lev As String() = {"0", "0", "0", "0", "0", "0"}
                        Dim Chro As String() = {"0", "0", "0", "0"}
                        Dim SubL() As String = {"enumlev1", "enumlev2", "enumlev3", "enumlev4", "enumlev5", "enumlev6"}
                        Dim SubC() As String = {"chrolev1", "chrolev2", "chrolev3", "chrolev4"}
                        Dim tbl As DataTable = ServDS.Tables("MinMaxChk")
                        ' min = first row, max = last row
                        Dim minRow As Integer = 0
                        ' The result is sorted by orderno, so the first row is the minimum and the
                        ' last row the maximum; with a single row both are the same row.
                        Dim maxRow As Integer = tbl.Rows.Count - 1
                        ' A level that is 0 on the first row stays "0". Otherwise it becomes
                        ' "first-last" when the two rows differ, such as "1-6" for enumlev2 values
                        ' 1 and 6, or the shared value when they agree.
                        For minv As Integer = 0 To 5
                            If Not tbl.Rows(minRow).Item(SubL(minv)).ToString = "0" Then
                                If Not tbl.Rows(minRow).Item(SubL(minv)).ToString = tbl.Rows(maxRow).Item(SubL(minv)).ToString Then
                                    Lev(minv) = tbl.Rows(minRow).Item(SubL(minv)).ToString & "-" & tbl.Rows(maxRow).Item(SubL(minv)).ToString
                                Else
                                    Lev(minv) = tbl.Rows(minRow).Item(SubL(minv)).ToString
                                End If
                            Else
                                Lev(minv) = "0"
                            End If
                        Next
                        For minc As Integer = 0 To 3
                            If Not tbl.Rows(minRow).Item(SubC(minc)).ToString = "0" Then      ' chrolev1 = 0
                                If Not tbl.Rows(minRow).Item(SubC(minc)).ToString = tbl.Rows(maxRow).Item(SubC(minc)).ToString Then
                                    Chro(minc) = tbl.Rows(minRow).Item(SubC(minc)).ToString & "-" & tbl.Rows(maxRow).Item(SubC(minc)).ToString
                                Else
                                    Chro(minc) = tbl.Rows(minRow).Item(SubC(minc)).ToString
                                End If
                            Else
                                Chro(minc) = "0"
                            End If
                        Next
                        tbl = Nothing
                        ServDS.Tables.Remove("MinMaxChk")
                        ' The volume is not back from the bindery yet, so it has no receive date; the
                        ' binding list and the dashboard count the volumes without one.
                        strSQL = "insert into LIB_SRLCHECKIN(CHECKINID, ITEMID, EXPECTDATE, ISSUETYPE, CHECKSTATUS, HOLDINGID, "
                        ' The new row gets issuetype 50, status 46, idxfinishstatus 56, the
                        ' group's groupbind and orderno, and the ranges computed above.
                        strSQL &= "IDXFINISHSTATUS, TAGLINE, ENUMLEV1, ENUMLEV2, ENUMLEV3, "
                        strSQL &= "ENUMLEV4, ENUMLEV5, ENUMLEV6, ENUMALT1, ENUMALT2, PREVSTATUSDATE, "
                        strSQL &= "CHROLEV1, CHROLEV2, CHROLEV3, CHROLEV4, CHROALT, NOTE, "
                        strSQL &= "BINDID, GROUPBIND, ORDERNO, RECEIVEDATE) "
                        strSQL &= "values(:CheckinID, '', :ExpectDate, 50, 46, :HoldID, "
                        strSQL &= ":IdxStatus, to_number(:TagLine), :Lev1, :Lev2, :Lev3, "
                        strSQL &= ":Lev4, :Lev5, :Lev6, '0', '0', '', "
                        strSQL &= ":Chro1, :Chro2, :Chro3, :Chro4, '0', '', "
                        strSQL &= ":BindID, :GroupBind, :OrderNo, :ReceiveDate)"
                        If Not (data.OpenConn(data.Conn)) Then Return
                        Comm = NewCommand(strSQL, data.Conn, "CheckinID", checkid, "ExpectDate", exdate, "HoldID", hid, _
                                          "IdxStatus", checktype.ToString, "TagLine", type_line, _
                                          "Lev1", Lev(0), "Lev2", Lev(1), "Lev3", Lev(2), _
                                          "Lev4", Lev(3), "Lev5", Lev(4), "Lev6", Lev(5), _
                                          "Chro1", Chro(0), "Chro2", Chro(1), "Chro3", Chro(2), "Chro4", Chro(3), _
                                          "BindID", bid, "GroupBind", i, "OrderNo", order, "ReceiveDate", "")
                        Comm.ExecuteNonQuery()
                        data.CloseConn()
                    End If
                End If
            Next
        Else  ' ที่เหลือ เมด ยกเลิกการตรวจรับ
            ' case 28  check all item problem not update chk in 28

            Dim droup_i As Integer
            ' Undo walks the groups from the highest down and acts only on groups that have an
            ' issuetype-26 row whose status is outside 29, 46, 47 and 48.
            For droup_i = maxchk To minchk Step -1
                chk_acq = ServDS.Tables("Chk").Compute("count(checkinid)", "(checkstatus not in(29,46,47,48)) and issuetype=26 and groupbind=" & droup_i)
                If chk_acq > 0 Then
                    ' Without a delay, the group's own binding is dissolved, but only when its
                    ' issuetype-26 rows carry a single binding id; a missing id counts as "0". A
                    ' mix of ids leaves everything in place.
                    If bindDelay = 0 Then
                        Dim t As Integer
                        strSQL = "select count(distinct nvl(bindid,'0')) from LIB_SRLCHECKIN "
                        strSQL &= "where holdingid=:HoldID and groupbind=:GroupBind and issuetype=26"
                        If Not (data.OpenConn(data.Conn)) Then Return
                        Comm = NewCommand(strSQL, data.Conn, "HoldID", hid, "GroupBind", droup_i)
                        t = Comm.ExecuteScalar
                        If t > 1 Then
                            data.CloseConn()
                        Else
                            data.CloseConn()
                            ' get bindid
                            Dim cid, bid As String
                            cid = ""
                            bid = ""
                            strSQL = "select checkinid, bindid from LIB_SRLCHECKIN "
                            strSQL &= "where holdingid=:HoldID and groupbind=:GroupBind and checkstatus=46 and issuetype=50"
                            If Not (data.OpenConn(data.Conn)) Then Return
                            Comm = NewCommand(strSQL, data.Conn, "HoldID", hid, "GroupBind", droup_i)
                            DR = Comm.ExecuteReader
                            If DR.HasRows Then
                                DR.Read()
                                cid = DR("checkinid").ToString
                                bid = DR("bindid").ToString
                            End If
                            data.CloseConn()
                            ' if no have bindid except undo check all
                            If cid <> "" Then
                                ' Dissolving sets the bound issues back to status 29 with no
                                ' binding id, then deletes the binding check-in row and then the
                                ' LIB_SRLBINDING row.
                                strSQL = "update LIB_SRLCHECKIN set checkstatus=29, bindid='' "
                                strSQL &= "where holdingid=:HoldID and bindid=to_number(:BindID) and checkstatus=48 "
                                If Not (data.OpenConn(data.Conn)) Then Return
                                Comm = NewCommand(strSQL, data.Conn, "HoldID", hid, "BindID", bid)
                                Comm.ExecuteNonQuery()
                                data.CloseConn()
                                strSQL = "delete LIB_SRLCHECKIN where checkinid=:ChkID"
                                If Not (data.OpenConn(data.Conn)) Then Return
                                Comm = NewCommand(strSQL, data.Conn, "ChkID", cid)
                                Comm.ExecuteNonQuery()
                                data.CloseConn()
                                strSQL = "delete LIB_SRLBINDING where bindid=:BindID"
                                If Not (data.OpenConn(data.Conn)) Then Return
                                Comm = NewCommand(strSQL, data.Conn, "BindID", bid)
                                Comm.ExecuteNonQuery()
                                data.CloseConn()
                            End If
                        End If
                    Else
                        ' With a delay, the binding that may need undoing belongs to the next
                        ' lower group; nothing happens when there is none.
                        Dim grp As Object = ServDS.Tables("Chk").Compute("max(groupbind)", "groupbind<" & droup_i)
                        If Not grp Is DBNull.Value Then
                            Dim bind_i As Integer
                            bind_i = ServDS.Tables("Chk").Compute("count(checkinid)", "(checkstatus in(29)) and groupbind=" & droup_i)
                            ' The lower group's binding is dissolved only when this group now has
                            ' fewer status-29 issues than bindDelay, the same count the check-in
                            ' branch required.
                            If bind_i < bindDelay Then
                                Dim t As Integer
                                strSQL = "select count(distinct nvl(bindid,'0')) from LIB_SRLCHECKIN "
                                strSQL &= "where holdingid=:HoldID and groupbind=to_number(:GroupBind) and issuetype=26"
                                If Not (data.OpenConn(data.Conn)) Then Return
                                Comm = NewCommand(strSQL, data.Conn, "HoldID", hid, "GroupBind", grp.ToString)
                                t = Comm.ExecuteScalar
                                If t > 1 Then
                                    data.CloseConn()
                                Else
                                    data.CloseConn()
                                    If bstatus = True Then
                                        Dim cid, bid As String
                                        cid = ""
                                        bid = ""
                                        strSQL = "select checkinid, bindid from LIB_SRLCHECKIN "
                                        strSQL &= "where holdingid=:HoldID and groupbind=to_number(:GroupBind) and checkstatus=46 and issuetype=50"
                                        If Not (data.OpenConn(data.Conn)) Then Return
                                        Comm = NewCommand(strSQL, data.Conn, "HoldID", hid, "GroupBind", grp.ToString)
                                        DR = Comm.ExecuteReader
                                        If DR.HasRows Then
                                            DR.Read()
                                            cid = DR("checkinid").ToString
                                            bid = DR("bindid").ToString
                                        End If
                                        data.CloseConn()
                                        ' if no have bindid except undo check all
                                        If cid <> "" Then
                                            strSQL = "update LIB_SRLCHECKIN set checkstatus=29, bindid='' "
                                            strSQL &= "where holdingid=:HoldID and bindid=to_number(:BindID) and checkstatus=48 "
                                            If Not (data.OpenConn(data.Conn)) Then Return
                                            Comm = NewCommand(strSQL, data.Conn, "HoldID", hid, "BindID", bid)
                                            Comm.ExecuteNonQuery()
                                            data.CloseConn()
                                            strSQL = "delete LIB_SRLCHECKIN where checkinid=:ChkID"
                                            If Not (data.OpenConn(data.Conn)) Then Return
                                            Comm = NewCommand(strSQL, data.Conn, "ChkID", cid)
                                            Comm.ExecuteNonQuery()
                                            data.CloseConn()
                                            strSQL = "delete LIB_SRLBINDING where bindid=:BindID"
                                            If Not (data.OpenConn(data.Conn)) Then Return
                                            Comm = NewCommand(strSQL, data.Conn, "BindID", bid)
                                            Comm.ExecuteNonQuery()
                                            data.CloseConn()
                                        End If
                                    Else
                                        Dim bid As String = ""
                                        strSQL = "select bindid from LIB_SRLCHECKIN "
                                        strSQL &= "where holdingid=:HoldID and groupbind=to_number(:GroupBind)"
                                        If Not (data.OpenConn(data.Conn)) Then Return
                                        Comm = NewCommand(strSQL, data.Conn, "HoldID", hid, "GroupBind", grp.ToString)
                                        DR = Comm.ExecuteReader
                                        If DR.HasRows Then
                                            DR.Read()
                                            bid = DR("bindid").ToString
                                        End If
                                        data.CloseConn()
                                        If bid <> "" Then
                                            strSQL = "update LIB_SRLCHECKIN set checkstatus=29, bindid='' "
                                            strSQL &= "where holdingid=:HoldID and bindid=to_number(:BindID) and checkstatus=46 "
                                            If Not (data.OpenConn(data.Conn)) Then Return
                                            Comm = NewCommand(strSQL, data.Conn, "HoldID", hid, "BindID", bid)
                                            Comm.ExecuteNonQuery()
                                            data.CloseConn()
                                            strSQL = "delete LIB_SRLBINDING where bindid=:BindID"
                                            If Not (data.OpenConn(data.Conn)) Then Return
                                            Comm = NewCommand(strSQL, data.Conn, "BindID", bid)
                                            Comm.ExecuteNonQuery()
                                            data.CloseConn()
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If

        ' The group table is removed at the end. An early return after a failed connection leaves
        ' it in ServDS until the next call replaces the DataSet.
        ServDS.Tables.Remove("Chk")
    End Sub

    ''' <summary>
    ''' Copies the enumeration and chronology of the holding's last issuetype-26 check-in (highest
    ''' orderno) into the holding record as its new starting values, together with expectdate,
    ''' startpur and oldchrolev2. When the pattern's $w is "g", the first chronology level and the
    ''' expected date move on by one year; when it is "h", by two. The holding must have such a
    ''' check-in, since the reader is used without checking for a row.
    ''' </summary>
    Sub Renew(ByVal hid As String)
        Dim subyp As String = ""
        Dim marc As String = ""
        'อ่านจากฉบับช่วงสุดท้าย
        Dim en1 As String = "0"
        Dim en2 As String = "0"
        Dim en3 As String = "0"
        Dim en4 As String = "0"
        Dim en5 As String = "0"
        Dim en6 As String = "0"
        Dim alt1 As String = "0"
        Dim alt2 As String = "0"
        Dim chro1 As String = "0"
        Dim chro2 As String = "0"
        Dim chro3 As String = "0"
        Dim chro4 As String = "0"
        Dim chroalt As String = "0"
        Dim yp As String = ""

        strSQL = "select a.*, subfield from LIB_SRLCHECKIN a, LIB_SRLTAGLIST b "
        strSQL &= "where issuetype=26 and a.holdingid=:HoldID and a.holdingid=b.holdingid and tagline=linenumber and orderno="
        strSQL &= "(select max(to_number(orderno)) from LIB_SRLCHECKIN where issuetype=26 and holdingid=:HoldID)"
        Dim data As New DbExecute
        data.OpenConn()
        Comm = NewCommand(strSQL, data.Conn, "HoldID", hid)
        DR = Comm.ExecuteReader
        DR.Read()
        en1 = DR("enumlev1").ToString
        en2 = DR("enumlev2").ToString
        en3 = DR("enumlev3").ToString
        en4 = DR("enumlev4").ToString
        en5 = DR("enumlev5").ToString
        en6 = DR("enumlev6").ToString
        alt1 = DR("enumalt1").ToString
        alt2 = DR("enumalt2").ToString
        chro1 = DR("chrolev1").ToString
        chro2 = DR("chrolev2").ToString
        chro3 = DR("chrolev3").ToString
        chro4 = DR("chrolev4").ToString
        chroalt = DR("chroalt").ToString
        yp = DR("expectdate").ToString
        ' The $w value comes from the pattern line the check-in points to.
        subyp = SplitSubF(DR("subfield").ToString, "w", 2)
        data.CloseConn()
        Dim i As Integer
        Select Case subyp
            Case "g"
                ' Only the part before the first "/" or "-" is advanced: "2566/2567" becomes
                ' "2567" with "g" and "2568" with "h".
                i = CInt(chro1.Split("/"c, "-"c)(0)) + 2 - 1
                chro1 = i.ToString
                ' The yyyyMMdd date is reordered by dFormat, parsed, moved on by one year and
                ' written back as yyyyMMdd.
                yp = Format(DateAdd(DateInterval.Year, 1, CDate(dFormat(yp))), "yyyyMMdd")
            Case "h"
                i = CInt(chro1.Split("/"c, "-"c)(0)) + 3 - 1
                chro1 = i.ToString
                yp = Format(DateAdd(DateInterval.Year, 2, CDate(dFormat(yp))), "yyyyMMdd")
        End Select
        strSQL = "update LIB_SRLMARCHOLDING set "
        strSQL &= "enumlev1=:En1, "
        strSQL &= "enumlev2=:En2, "
        strSQL &= "enumlev3=:En3, "
        strSQL &= "enumlev4=:En4, "
        strSQL &= "enumlev5=:En5, "
        strSQL &= "enumlev6=:En6, "
        strSQL &= "enumalt1=:Alt1, "
        strSQL &= "enumalt2=:Alt2, "
        strSQL &= "chrolev1=:Chro1, "
        strSQL &= "chrolev2=:Chro2, "
        strSQL &= "chrolev3=:Chro3, "
        strSQL &= "chrolev4=:Chro4, "
        strSQL &= "chroalt=:ChroAlt, "
        strSQL &= "expectdate=:ExpectDate, "
        strSQL &= "oldchrolev2=:OldChro, "
        strSQL &= "startpur=:ExpectDate "
        strSQL &= "where holdingid=:HoldID"
        data.OpenConn()
        ' oldchrolev2 stores the chronology levels after the advance, highest first: chroalt,
        ' chro4, chro3, chro2 and chro1 joined by commas.
        Comm = NewCommand(strSQL, data.Conn, "En1", en1, "En2", en2, "En3", en3, "En4", en4, "En5", en5, "En6", en6, _
                          "Alt1", alt1, "Alt2", alt2, "Chro1", chro1, "Chro2", chro2, "Chro3", chro3, "Chro4", chro4, _
                          "ChroAlt", chroalt, "ExpectDate", yp, _
                          "OldChro", chroalt & "," & chro4 & "," & chro3 & "," & chro2 & "," & chro1, "HoldID", hid)
        Comm.ExecuteNonQuery()
        data.CloseConn()
    End Sub

    ''' <summary>
    ''' Turns season numbers in code into names when the pattern line's $x starts with a value from
    ''' 21 to 24: 21 becomes Spring, 22 Summer, 23 Autumn and 24 Winter, and other tokens are
    ''' copied. Otherwise code is returned as given. Either way subSymbol removes trailing
    ''' punctuation. Example: "21/22" with $x "21" gives "Spring/Summer".
    ''' </summary>
    Function Season(ByVal code As String, ByVal hid As String, ByVal line As String) As String
        Dim res As String = ""
        Dim code2 As String = code.Replace(" ", "").Replace("-", " - ").Replace("/", " / ").Replace(",", " , ")
        Dim ck_dis() As String = code2.Split(" "c)
        strSQL = "select subfield from LIB_SRLTAGLIST where holdingid=:HoldID and linenumber=to_number(:Line)"
        Dim data As New DbExecute
        If Not (data.OpenConn(data.Conn)) Then Return ""
        Comm = NewCommand(strSQL, data.Conn, "HoldID", hid, "Line", line)
        DR = Comm.ExecuteReader
        DR.Read()
        Dim sub_x As String
        If DR.HasRows Then
            sub_x = DR("subfield").ToString
        Else
            sub_x = ""
        End If
        DR.Close()
        If Not sub_x.IndexOf(Chr(31) & "x") = -1 Then
            ' Only the first value of $x, before any "-", "/" or ",", decides; it must be numeric
            ' for CDbl.
            Dim tmp() As String = SplitSubF(sub_x, "x", 2).Split("-"c, "/"c, ","c)
            Dim x As String = tmp(0)
            If Not x = "" Then
                If CDbl(x) >= 21 And CDbl(x) <= 24 Then
                    For i As Integer = 0 To ck_dis.Length - 1
                        Select Case ck_dis(i).ToString
                            Case "21"
                                res &= "Spring"
                            Case "22"
                                res &= "Summer"
                            Case "23"
                                res &= "Autumn"
                            Case "24"
                                res &= "Winter"
                            Case Else
                                res &= ck_dis(i)
                        End Select
                    Next
                End If
            End If
        End If
        If res = "" Then res = code
        data.CloseConn()
        Return subSymbol(res)
    End Function

    ''' <summary>
    ''' Opens a slot in the holding's orderno sequence by adding one to every later row except
    ''' check-in Chk. With isInsDown True the shift starts at Order+1; otherwise it starts at Order.
    ''' Example: Order 5 with isInsDown True moves 6 and 7 to 7 and 8, which frees 6.
    ''' </summary>
    Public Sub SP_UpdOrderNo(ByVal hid As String, ByVal Chk As Integer, ByVal Order As Integer, Optional ByVal isInsDown As Boolean = True)
        If isInsDown = True Then
            strSQL = "update LIB_SRLCHECKIN set orderno=to_number(orderno)+1 "
            strSQL &= "where holdingid=:HoldID and to_number(orderno)>=" & Order + 1 & " and checkinid<>" & Chk
        Else
            strSQL = "update LIB_SRLCHECKIN set orderno=to_number(orderno)+1 "
            strSQL &= "where holdingid=:HoldID and to_number(orderno)>=" & Order & " and checkinid<>" & Chk
        End If

        Dim data As New DbExecute
        If Not (data.OpenConn()) Then Return
        Comm = NewCommand(strSQL, data.Conn, "HoldID", hid)
        Comm.ExecuteNonQuery()
        data.CloseConn()
    End Sub

    ''' <summary>
    ''' Writes a sort key for each row into column ColFree and returns the same table. The ColSort
    ''' text is lower-cased, and every run of digits is replaced by its two-digit length followed by
    ''' the digits, so a plain string sort orders numbers by size. Example: "v.9" gives "v.019 " and
    ''' "v.10" gives "v.0210 ", which puts 9 first.
    ''' </summary>
    Public Function Sorting(ByVal table As DataTable, ByVal ColSort As Integer, ByVal ColFree As Integer) As DataTable
        Dim str As String = ""
        Dim d_tmp As String = ""
        For Each r As DataRow In table.Rows
            d_tmp = ""
            str = ""
            ' The appended space makes sure a final run of digits is flushed.
            For Each c As Char In LCase(r(ColSort).ToString & " ").ToCharArray
                If IsNumeric(c) Then
                    d_tmp &= c
                    ' Leading zeros are copied as plain characters and not counted, so "v.05"
                    ' yields "v.0015 ".
                    If CInt(d_tmp) = 0 Then
                        d_tmp = d_tmp.Substring(0, d_tmp.Length - 1)
                        str &= c
                    End If
                Else
                    If Not d_tmp = "" Then
                        str &= Format(d_tmp.Length, "00") & d_tmp : d_tmp = ""
                    End If
                    str &= c
                End If
            Next
            r(ColFree) = str
        Next
        Return table
    End Function

    ''' <summary>
    ''' Closes the gap left at Order by moving every later row of the holding down by one; for
    ''' example, after row 5 is removed, 6 and 7 become 5 and 6.
    ''' </summary>
    Public Sub SP_NewOrderNo(ByVal hid As String, ByVal Chk As Integer, ByVal Order As Integer)
        strSQL = "update LIB_SRLCHECKIN set orderno=to_number(orderno)-1 "
        strSQL &= "where holdingid=:HoldID and to_number(orderno)>" & Order
        Dim data As New DbExecute
        If Not (data.OpenConn()) Then Return
        Comm = NewCommand(strSQL, data.Conn, "HoldID", hid)
        Comm.ExecuteNonQuery()
        data.CloseConn()
    End Sub

    ''' <summary>
    ''' Returns True when any check-in of the holding points to this tag line, which tells callers
    ''' the pattern line is in use. A failed connection returns Nothing, which is False for a
    ''' Boolean.
    ''' </summary>
    Public Function isPtUse(ByVal hid As String, ByVal line As String) As Boolean
        strSQL = "select count(checkinid) from LIB_SRLCHECKIN "
        strSQL &= "where holdingid=:HoldID and tagline=to_number(:Line)"
        Dim data As New DbExecute
        If Not data.OpenConn Then Return Nothing
        Comm = NewCommand(strSQL, data.Conn, "HoldID", hid, "Line", line)
        Dim i As Integer = CInt(Comm.ExecuteScalar)
        If i = 0 Then
            If data.OpenConn Then data.CloseConn()
            Return False
        Else
            If data.OpenConn Then data.CloseConn()
            Return True
        End If
    End Function
    ' กลับมาดูว่าจะโหลดมาทำไม
    Public Function LoadPattern(ByVal hid As String) As DataSet
        ' Returns a new DataSet with a table named "loadpettern" that holds the title and every
        ' 853 line of the holding, only when its bibliographic record has status 1, 2 or 3. The
        ' DataSet also replaces the shared ServDS field, and it comes back empty when no
        ' connection opens.
        ServDS = New DataSet
        strSQL = "select title, c.linenumber, c.tagid, c.subfield as patt, c.indicator1, c.indicator2 "
        strSQL &= "from LIB_SRLMARCHOLDING a, LIB_BIBINFO b, LIB_SRLTAGLIST c "
        strSQL &= "where a.bibid=b.bibid and b.bibstatusid in (1, 2, 3) "
        strSQL &= "and a.holdingid=c.holdingid and a.holdingid=:HoldID and c.tagid='853'"
        Dim data As New DbExecute
        If Not (data.OpenConn()) Then Return ServDS
        DA = New OracleDataAdapter(NewCommand(strSQL, data.Conn, "HoldID", hid))
        DA.Fill(ServDS, "loadpettern")
        data.CloseConn()
        Return ServDS
    End Function

    ''' <summary>
    ''' Trims each item and keeps the first occurrence of each trimmed value in input order,
    ''' comparing case-sensitively: {" a", "a ", "b"} gives {"a", "b"}. Empty input gives an empty
    ''' array; a Nothing item throws.
    ''' </summary>
    Public Function RemoveDuplicates(ByVal items() As String) As String()
        Dim noDupsArray As New ArrayList()
        Dim i As Integer
        For i = 0 To items.Length - 1
            If Not noDupsArray.Contains(items(i).Trim()) Then
                noDupsArray.Add(items(i).Trim())
            End If
        Next
        Dim uniqueItems(noDupsArray.Count - 1) As String
        noDupsArray.CopyTo(uniqueItems)
        Return uniqueItems
    End Function

    ''' <summary>
    ''' Marks a holding as deleted without removing any data. It appends a 583 line at the maximum
    ''' line number plus one (1 on an empty holding), whose $a is a fixed Thai note and whose $c is
    ''' today's date as yyyyMMdd. It then sets the sixth leader character, index 5, to "d".
    ''' </summary>
    Public Sub UpdateHold_DeleteHold(ByVal HoldID As String)
        Dim subCount As Integer = 0


        strSQL = "select nvl(max(linenumber),0) from lib_srltaglist where holdingid=:HoldID"
        Dim data As New DbExecute()
        Dim SubCode As String

        If Not (data.OpenConn()) Then Exit Sub
        Comm = NewCommand(strSQL, data.Conn, "HoldID", HoldID)
        subCount = CInt(Comm.ExecuteScalar) + 1
        data.CloseConn()

        SubCode = SubfieldCode + "aระเบียนที่ถูกลบ " + SubfieldCode + "c" + Format(systemDate(), "yyyyMMdd")

        'เพิ่ม tag 583
        strSQL = "insert into lib_srltaglist(holdingid, tagid, indicator1, indicator2, subfield, linenumber) "
        ' The subfield text is spliced into the statement after Disp2Marc, which doubles quotes
        ' and adds Chr(30).
        strSQL &= "values(:HoldID, '583', ' ', ' ', '" + Disp2Marc("583", SubCode) & "', " & subCount & ")"
        If Not (data.OpenConn()) Then Exit Sub
        Comm = NewCommand(strSQL, data.Conn, "HoldID", HoldID)
        Comm.ExecuteNonQuery()
        data.CloseConn()

        'ให้ holding เป็น unactive
        strSQL = "update lib_srlmarcholding set leader=substr(leader,1,5)||'d'||substr(leader,7) where holdingid=:HoldID"
        If Not (data.OpenConn()) Then Exit Sub
        Comm = NewCommand(strSQL, data.Conn, "HoldID", HoldID)
        Comm.ExecuteNonQuery()
        data.CloseConn()


    End Sub

    'check bibliography handle by officer id
    Public Function checkBibHandle(ByVal bibid As String) As Boolean
        ' Claims a bibliographic record for the current officer through lib_bibhandle and returns
        ' whether editing may go on. With no lock, saveBibHandle inserts the claim. The officer's
        ' own lock gets a fresh time and IP address. Another officer's lock is taken over only
        ' once it is at least TimeHandle minutes old (5 when the parameter is 0); until then the
        ' holder's name is shown and False is returned. Example with a limit of 5: a lock from
        ' 10:00 blocks a second officer at 10:03 and is taken over at 10:07.
        Dim idx As Integer = 2
        '1. select เวลา current
        Dim tmp() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd HH24MISS", True).Split(" "c)
        Dim err, officer, timeuse, name As String

        err = "" : officer = "" : timeuse = "" : name = ""
        strSQL = "select a.officerid, a.usebibdate||a.usebibtime usetime, c.fnamethai||' '||c.fnameeng name "
        strSQL &= "from lib_bibhandle a, lib_ptofficer b, lib_ptmember c "
        strSQL &= "where a.officerid=b.officerid and b.memberid=c.memberid and a.bibid=:BibID"
        Dim data As New DbExecute()
        Dim tbl As DataTable = data.GetRows(strSQL, New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100)) '2. ค้นหาว่ามีระเบียนนี้ใน database หรือไม่
        If tbl Is Nothing Then
            err = data.GetError
            If Not err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "1") & vbCrLf & err, _
                                "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Else
            If tbl.Rows.Count > 0 Then
                officer = tbl.Rows(0).Item("officerid").ToString
                timeuse = tbl.Rows(0).Item("usetime").ToString
                name = tbl.Rows(0).Item("name").ToString
            End If
        End If

        If officer = "" Then   '3. ถ้าไม่มี save
            Return saveBibHandle(bibid)
        Else  '4. ถ้ามี check ว่าเป็น officer เดียวกันหรือไม่
            If officer = BelsaVik.Member.Users.UserID Then  '5. ถ้าเป็น update ให้เป็น current time
                strSQL = "update lib_bibhandle set usebibdate=:UseDate, usebibtime=:UseTime, ipaddress=:IPAddress "
                strSQL &= "where bibid=:BibID and officerid=:Officer "
                data.Execute(strSQL, New SQLParam(":UseDate", tmp(0), OracleDbType.Varchar2, 100), _
                             New SQLParam(":UseTime", tmp(1), OracleDbType.Varchar2, 100), _
                             New SQLParam(":IPAddress", getIP.IP(), OracleDbType.Varchar2, 100), _
                             New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100), _
                             New SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100))
                err = data.GetError
                If Not err = "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "2") & vbCrLf & err, _
                                    "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Return err = ""
            Else  '6. ถ้าไม่เหมือน check time diff
                Dim delaytm As Integer = CInt(Parameters.getParam("TimeHandle"))          'แก้เป็าค่าจากตาราง pram
                If delaytm = 0 Then delaytm = 5
                ' The lock time is stored as separate date and time columns, concatenated in the
                ' query and read here as yyyyMMddHHmmss; the current server time is joined the
                ' same way.
                Dim usetime As Date = Date.ParseExact(timeuse, "yyyyMMddHHmmss", CultureInfo.CurrentCulture)
                Dim currenttime As Date = Date.ParseExact(String.Join("", tmp), "yyyyMMddHHmmss", CultureInfo.CurrentCulture)
                Dim diff As Long = DateDiff(DateInterval.Minute, usetime, currenttime)
                If diff < delaytm Then          '7. ถ้าน้อยกว่า = 5 ไม่เอามาแก้ไข
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "3") & vbCrLf & _
                                     String.Format("ระเบียนดังกล่าวกำลังใช้งานอยู่โดย {0}", name), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Else                  'เปลี่ยน officer id เป็นคนสั่งแก้ไข
                    strSQL = "update lib_bibhandle set usebibdate=:UseDate, usebibtime=:UseTime, ipaddress=:IPAddress, officerid=:NewOfficer "
                    strSQL &= "where bibid=:BibID and officerid=:Officer "
                    data.Execute(strSQL, New SQLParam(":UseDate", tmp(0), OracleDbType.Varchar2, 100), _
                                 New SQLParam(":UseTime", tmp(1), OracleDbType.Varchar2, 100), _
                                 New SQLParam(":IPAddress", getIP.IP(), OracleDbType.Varchar2, 100), _
                                 New SQLParam(":NewOfficer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100), _
                                 New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100), _
                                 New SQLParam(":Officer", officer, OracleDbType.Varchar2, 100))
                    err = data.GetError
                    If Not err = "" Then
                        MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "4") & vbCrLf & err, _
                                        "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                    Return err = ""
                End If
            End If
        End If
    End Function

    'save bibliography id and officer id to database
    Private Function saveBibHandle(ByVal bibid As String) As Boolean
        ' Inserts the lock row for the current officer with the server date, time and IP address;
        ' returns True when DbExecute reports no error text.
        Dim idx As Integer = 4
        Dim tmp() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd HH24MISS", True).Split(" "c)
        Dim err As String = ""
        strSQL = "insert into lib_bibhandle(bibid, officerid, ipaddress, usebibdate, usebibtime) "
        strSQL &= "values(:BibID, :Officer, :IPAddress, :UseDate, :UseTime)"
        Dim data As New DbExecute
        data.Execute(strSQL, New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100), _
                     New SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100), _
                     New SQLParam(":IPAddress", getIP.IP(), OracleDbType.Varchar2, 100), _
                     New SQLParam(":UseDate", tmp(0), OracleDbType.Varchar2, 100), _
                     New SQLParam(":UseTime", tmp(1), OracleDbType.Varchar2, 100))
        err = data.GetError
        If Not err = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, idx, "1") & vbCrLf & err, _
                            "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Return err = ""
    End Function

    'delete record after close screen
    Public Sub deleteBibHandle(ByVal bibid As String)
        ' Releases only the current officer's lock, so a lock that another officer has taken over
        ' stays in place.
        Dim idx As Integer = 5
        Dim data As New DbExecute

        strSQL = "delete from lib_bibhandle where bibid=:BibID and officerid=:Officer "
        data.Execute(strSQL, New SQLParam(":BibID", bibid, OracleDbType.Varchar2, 100), _
                     New SQLParam(":Officer", BelsaVik.Member.Users.UserID, OracleDbType.Varchar2, 100))
    End Sub

    ' Use for searching title of bibliography
    Public Function SearchTitle(ByVal id As String, ByVal marcType As MarcType) As String
        ' Returns the title of a bibliographic record, looked up by bib id or through a holding
        ' id, only for bibstatusid 1, 2 or 3. Returns "" when no row matches or no connection
        ' opens.
        Dim title As String = ""
        If marcType = MarcType.Bib Then
            strSQL = "select title from lib_bibinfo "
            strSQL &= "where bibid=:ID and bibstatusid in (1, 2, 3) "
        ElseIf marcType = MarcType.Holding Then
            strSQL = "select title from lib_bibinfo a, lib_srlmarcholding b "
            strSQL &= "where a.bibid=b.bibid and holdingid=:ID and a.bibstatusid in (1, 2, 3) "
        End If

        Dim data As New DbExecute()

        If Not (data.OpenConn) Then Return title
        Comm = NewCommand(strSQL, data.Conn, "ID", id)
        DR = Comm.ExecuteReader
        DR.Read()
        If DR.HasRows Then
            title = DR("title").ToString
        Else
            title = ""
        End If
        data.CloseConn()
        Return title
    End Function

    'Function get number ข้อความ ที่เจาะ แยกเฉพาะตัวเลข
    Public Function spritNumber(ByVal _subfield As String) As String
        ' Returns the leading positive integer once commas are removed: "1,234abc" gives "1234",
        ' while text starting with 0 or a letter gives "". A failed Regex match has Value "",
        ' never Nothing.
        Dim matchStr As String = ""
        If _subfield <> "" Then
            Try
                matchStr = "" 'Var for strore match string.
                _subfield = _subfield.Replace(",", "")
                Dim r As RegexOptions = RegexOptions.None
                Dim nRe As Regex = New Regex("^([1-9][0-9]*)", r)
                Dim m As Match = nRe.Match(_subfield)
                If Not m Is Nothing Then
                    matchStr = m.Value
                End If
            Catch ex As Exception
                matchStr = ""
                Return matchStr
            End Try
        End If


        Return matchStr
    End Function
    'Function get topic ข้อความที่เจาะ แยกเฉพาะตัวอักษร 
    Public Function spritNonNumber(ByVal _subfield As String) As String
        ' Returns what follows that leading number, trimmed: "12 Spring" gives "Spring". Text
        ' without a leading number comes back whole except for removed commas and trimming.
        Dim matchStr As String = ""
        If _subfield <> "" Then

            _subfield = _subfield.Replace(",", "")
            Dim r As RegexOptions = RegexOptions.None
            Dim nRe As Regex = New Regex("^([1-9][0-9]*)", r)
            Dim m As Match = nRe.Match(_subfield)
            If Not m Is Nothing Then
                matchStr = m.Value
                _subfield = _subfield.Substring(matchStr.Length)
            End If

        End If
        matchStr = Trim(_subfield)


        Return matchStr
    End Function

    'Function FullWord from oneWord
    Public Function FullWordAcq(ByVal oAcq As String) As String
        ' Maps a one-letter acquisition code to its English label; any code not listed, including
        ' "", yields "Purchase".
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
    ''' Serialises a tag-to-fields dictionary into a full record. The "leader" key is required, and
    ''' its first entry supplies characters 5–11 and 17 onward. Keys are sorted, blank fields are
    ''' skipped and each field is followed by Chr(30). Each directory entry is the three-character
    ''' tag, the field length as four digits and the field's start as five digits. The base address
    ''' and record length are written into the leader, and Chr(29) ends the record.
    ''' </summary>
    Public Function dict2Marc(ByVal marcDict As Generic.Dictionary(Of String, Generic.List(Of String))) As String
        Dim strSubCode As String = ""
        Dim marcStr As String
        Dim leader As String = marcDict("leader").Item(0)
        Dim marc As New StringBuilder
        Dim rawData As New StringBuilder
        Dim indexStr As New StringBuilder
        Dim startLen As Integer = 0
        Dim len As Integer
        Dim keys(marcDict.Keys.Count - 1) As String
        marcDict.Keys.CopyTo(keys, 0)
        Array.Sort(keys)
        For Each k As String In keys
            If k = "leader" Then
                GoTo NEXT_KEYS
            End If
            Dim tagList As List(Of String) = marcDict.Item(k)
            For Each field As String In tagList
                If field.Trim.Length = 0 Then
                    GoTo NEXT_TAG  ' for continue to the nex field in tagList.
                End If
                ' Data tags keep their two indicator characters, followed by the subfield text
                ' with NUL characters removed and trimmed; control tags are copied whole.
                If k > "009" Then
                    rawData.Append(field.Substring(0, 2))
                    strSubCode = field.Substring(2).Replace(Chr(0), "").Trim
                Else
                    strSubCode = field
                End If
                rawData.Append(strSubCode)
                rawData.Append(Chr(30))
                len = rawData.ToString.Length
                ' Example: "008" = "abc" becomes "abc" plus Chr(30), with directory entry
                ' "008000400000"; then "245" = "10"+Chr(31)+"aX" adds six characters, with entry
                ' "245000600004".
                indexStr.Append(k & Format(len - startLen, "0000") & Format(startLen, "00000"))
                startLen = len
NEXT_TAG:   'End For
            Next
NEXT_KEYS: 'end for
        Next
        indexStr.Append(Chr(30))
        Dim baseAddress As Integer = 24 + indexStr.Length
        ' Continuing the example: the directory is 2*12+1 = 25 characters, the base address is
        ' 24+25 = 49, and the length is 49+10+1 = 60, written as "00060". With no fields besides
        ' the leader, len stays 0.
        Dim recLen As Integer = baseAddress + len + 1
        marcStr = Format(recLen, "00000") & leader.Substring(5, 7) & _
            Format(baseAddress, "00000") & leader.Substring(17)

        marc.Append(marcStr)
        marc.Append(indexStr.ToString)
        marc.Append(rawData.ToString)
        marc.Append(Chr(29))

        Return marc.ToString

    End Function


    'Convert roman number to digit
    Public Function RomanToDigit(ByVal roman As String) As Integer


        ' Numeric text is returned as its integer value. Otherwise letters are read left to right:
        ' each value is added, and when it exceeds the previous value, twice the previous value is
        ' taken off, which turns the earlier addition into a subtraction. Example: "XIV" gives 10,
        ' then 11, then 11 - 2 + 5 = 14. A letter outside IVXLCDM reuses the previous letter's
        ' value (0 at the start), and "" gives 0.
        Dim dotdot, dot, dig As Integer

        If IsNumeric(roman) Then
            Return CInt(roman)
        Else
            roman = UCase(roman)
            dotdot = 0
            dot = 1000
            For i As Integer = 0 To roman.Length - 1
                Select Case roman(i)
                    Case "I"
                        dig = 1
                    Case "V"
                        dig = 5
                    Case "X"
                        dig = 10
                    Case "L"
                        dig = 50
                    Case "C"
                        dig = 100
                    Case "D"
                        dig = 500
                    Case "M"
                        dig = 1000
                End Select
                If dot < dig Then
                    dotdot -= 2 * dot
                End If
                dot = dig
                dotdot += dot
            Next
            Return dotdot
        End If


    End Function

    'Convert digit to roman number
    Public Function DigitToRoman(ByVal digit As Integer) As String

        ' Splits the number into units, tens and hundreds, writes one M for each remaining
        ' thousand, then adds the hundreds, tens and units from the tables. Example: 1994 gives
        ' units 4, tens 9, hundreds 9 and one thousand, so "M" + "CM" + "XC" + "IV" = "MCMXCIV"; 0
        ' gives "".
        Dim nRe As Regex = New Regex("[M|D|C|L|X|V|I]")


        If nRe.IsMatch(digit) Then
            Return digit
        Else

            Dim romanNum As String = ""
            Dim i1, i10, i100, i1000 As Integer
            Dim rom1() As String = {"I", "II", "III", "IV", "V", "VI", "VII", "VIII", "IX"}
            Dim rom10() As String = {"X", "XX", "XXX", "XL", "L", "LX", "LXX", "LXXX", "XC"}
            Dim rom100() As String = {"C", "CC", "CCC", "CD", "D", "DC", "DCC", "DCCC", "CM"}

            i1 = digit Mod 10
            digit = (digit - i1) / 10
            i10 = digit Mod 10
            digit = (digit - i10) / 10
            i100 = digit Mod 10
            digit = (digit - i100) / 10

            For j As Integer = 0 To digit - 1
                romanNum &= "M"
            Next
            ' Find 100 char.
            If i100 <> 0 Then
                romanNum &= rom100(i100 - 1)
            End If
            If i10 <> 0 Then
                romanNum &= rom10(i10 - 1)
            End If
            If i1 <> 0 Then
                romanNum &= rom1(i1 - 1)
            End If
            Return romanNum

        End If

    End Function

    ''' <summary>
    ''' Returns the next check-in id as the numeric maximum plus one, or 1 on an empty table;
    ''' returns 0 when no connection opens.
    ''' </summary>
    Public Function genCheckID() As Integer
        strSQL = "select nvl(max(to_number(checkinid)),0) from LIB_SRLCHECKIN"
        Dim data As New DbExecute
        If Not data.OpenConn(data.Conn) Then Return Nothing
        Comm = New OracleCommand(strSQL, data.Conn)
        Dim i As Integer = CInt(Comm.ExecuteScalar) + 1
        data.CloseConn()
        Return i
    End Function

    ''' <summary>
    ''' Returns the next template id as the numeric maximum plus one, or 1 on an empty table;
    ''' returns 0 when no connection opens.
    ''' </summary>
    Public Function genTemplateID() As Integer
        strSQL = "select nvl(max(to_number(tmpid)),0) from LIB_SRLTEMPLATE"
        Dim data As New DbExecute
        If Not data.OpenConn(data.Conn) Then Return Nothing
        Comm = New OracleCommand(strSQL, data.Conn)
        Dim i As Integer = CInt(Comm.ExecuteScalar) + 1
        data.CloseConn()
        Return i
    End Function

    ' Add new holding id
    Public Function genHoldID() As String
        ' Returns the next holding id: the largest id after its first character plus one, written
        ' as "h" and eight digits, so "h00000041" leads to "h00000042". Returns "0" when no
        ' connection opens. The maximum is taken over text, so it orders correctly only while
        ' every id keeps the same zero-padded width.
        Dim i As Integer = 0
        strSQL = "select nvl(max(substr(holdingid,2)),0) from LIB_SRLMARCHOLDING"
        Dim data As New DbExecute
        If Not data.OpenConn(data.Conn) Then Return i.ToString
        Comm = New OracleCommand(strSQL, data.Conn)
        i = CInt(Comm.ExecuteScalar) + 1
        data.CloseConn()
        Return "h" & Format(i, "00000000")
    End Function

    ' Add new jndexing id
    Public Function genJmarcID() As String
        ' Works the same way as genHoldID, over LIB_SRLJMARCINDEX, with the prefix "j".
        Dim i As Integer = 0
        strSQL = "select nvl(max(substr(JmarcID,2)),0) from LIB_SRLJMARCINDEX"
        Dim data As New DbExecute
        If Not data.OpenConn(data.Conn) Then Return i.ToString
        Comm = New OracleCommand(strSQL, data.Conn)
        i = CInt(Comm.ExecuteScalar) + 1
        data.CloseConn()
        Return "j" & Format(i, "00000000")
    End Function

    ' Add new bind id
    Public Function genBindID() As Integer
        ' Returns the next binding id as the numeric maximum plus one, or 1 on an empty table;
        ' returns 0 when no connection opens.
        strSQL = "select nvl(max(to_number(BINDID)),0) from LIB_SRLBINDING"
        Dim data As New DbExecute
        If Not data.OpenConn(data.Conn) Then Return Nothing
        Comm = New OracleCommand(strSQL, data.Conn)
        Dim i As Integer = CInt(Comm.ExecuteScalar) + 1
        data.CloseConn()
        Return i
    End Function

    ''' <summary>
    ''' Returns the next LIB_SRLBINDINGVENDOR id as the numeric maximum plus one; returns 0 when no
    ''' connection opens.
    ''' </summary>
    Public Function genVdBid(ByVal state As ConnectionState) As Integer
        strSQL = "select nvl(max(to_number(BVDID)),0) from LIB_SRLBINDINGVENDOR"
        Dim data As New DbExecute
        If Not data.OpenConn(data.Conn) Then Return Nothing
        Comm = New OracleCommand(strSQL, data.Conn)
        Dim i As Integer = CInt(Comm.ExecuteScalar) + 1
        data.CloseConn()
        Return i
    End Function

    ' Add group Bind
    Public Function genGroup(ByVal Hid As String) As Integer
        ' Returns the next groupbind number within one holding, 1 for a holding without check-ins;
        ' returns 0 when no connection opens.
        strSQL = "select nvl(max(groupbind),0) as gmax "
        strSQL &= "from LIB_SRLCHECKIN where holdingid=:HoldID"
        Dim data As New DbExecute
        If Not data.OpenConn(data.Conn) Then Return Nothing
        Comm = NewCommand(strSQL, data.Conn, "HoldID", Hid)
        Dim i As Integer = CInt(Comm.ExecuteScalar) + 1
        data.CloseConn()
        Return i
    End Function

    ''' <summary>
    ''' Returns the next line number within one holding's tag list, 1 when it has none; returns 0
    ''' when no connection opens.
    ''' </summary>
    Public Function genNewLine(ByVal hid As String) As Integer
        strSQL = "select nvl(max(linenumber),0) from LIB_SRLTAGLIST where holdingid=:HoldID"
        Dim data As New DbExecute
        If Not data.OpenConn(data.Conn) Then Return Nothing
        Comm = NewCommand(strSQL, data.Conn, "HoldID", hid)
        Dim i As Integer = CInt(Comm.ExecuteScalar) + 1
        data.CloseConn()
        Return i
    End Function
End Class
