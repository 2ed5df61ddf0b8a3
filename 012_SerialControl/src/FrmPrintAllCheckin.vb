' Builds a printable HTML report listing every received issue of one serial holding and shows it
' in an embedded browser. The constructor loads the holding's 008 subfields first. CreateBody then
' queries the database for the title heading and the received check-ins, and WriteFile saves the
' assembled HTML to a file under the application folder. Finally the browser is pointed at that
' file. CreateBody must run before WriteFile, because CreateBody creates EmailBody and WriteFile
' reads it. The print button opens the browser's print preview of the page that is already loaded.
Option Explicit On

Imports System.IO
Imports System.Text
Imports Oracle.ManagedDataAccess.Client

Public Class FrmPrintAllCheckin
    Inherits BelsaVik._inheritForm

    Const formID As Integer = 44
    Dim strSQL As String = ""
    Dim Comm As OracleCommand
    Dim Dr As OracleDataReader
    Dim drow As DataRow
    Dim DS As New DataSet
    Dim DA As OracleDataAdapter
    ''' <summary>
    ''' Running count of the check-in rows rendered so far. CreateBody numbers each row as No + 1,
    ''' and the final value decides whether any HTML body is stored.
    ''' </summary>
    Dim No As Integer

    ''' <summary>
    ''' Fixed output path inside the application folder. The file is overwritten each time the form
    ''' is built, and the browser loads the page from here.
    ''' </summary>
    Dim CkinFile As String = My.Application.Info.DirectoryPath & "\SerialControl\CheckinExample.html"
    Dim FileOpen As FileStream
    Dim FileWrite As StreamWriter
    ''' <summary>
    ''' Holds at most one element, the complete HTML page. CreateBody adds it only when at least one
    ''' row was produced.
    ''' </summary>
    Dim EmailBody As ArrayList
    Dim Subject As ArrayList
    Private _holdID As String
    ''' <summary>
    ''' Scratch table holding the formatted issue and date for each check-in. Rows are created with
    ''' NewRow but never added to it; they only carry values into the HTML cells.
    ''' </summary>
    Dim dt As New DataTable("list")
    Dim dtsub As New DataTable 'ตารางเก็บค่าข้อมูลในฟิล์ด 008
    Dim Fc As New SRLFunction
    Dim Lang As String

    Public Sub New(ByVal Holdid As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _holdID = Holdid
        '*** เรียกคืนค่าตัวแปร dsVerify
        SRLGlobalVar.dsVerify = New DataSet
        ' SRLGlobalVar.dsVerify was just replaced with an empty DataSet, so the SubFields table
        ' read next comes from this search on the holding's 008 field.
        Fc.SearchSubfields("008", _holdID, SRLFunction.MarcType.Holding)
        dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")
        ' Order matters: CreateBody builds the HTML, WriteFile saves it, and only then is the
        ' browser given the file URI.
        CreateBody()
        WriteFile()
        wbsAllCkin.Url = New Uri(CkinFile) ' add the link to the browser
    End Sub

    Private Sub WriteFile()
        ' FileMode.Create truncates any existing file, so with no check-ins the file ends up empty
        ' instead of keeping an earlier holding's report. FileShare.Read lets other readers open
        ' it while it is being written.
        FileOpen = New System.IO.FileStream(CkinFile, FileMode.Create, FileAccess.Write, FileShare.Read)
        FileWrite = New System.IO.StreamWriter(FileOpen, System.Text.Encoding.UTF8)
        If EmailBody.Count > 0 Then FileWrite.Write(EmailBody(0)) ' Body
        FileWrite.Close()
        FileOpen.Close()
    End Sub

    ''' <summary>
    ''' Runs the heading query, then the check-in list query, then one tag-layout query per
    ''' check-in. The tag layout supplies labels for that check-in's enumeration and chronology
    ''' values. Heading, table header and rows are then concatenated into one HTML string.
    ''' </summary>
    Private Sub CreateBody()
        EmailBody = New ArrayList
        Dim strIssue1 As String = ""
        Dim strSubF1 As String = ""
        Dim tableHead As String = ""
        Dim strTagline1 As String = ""
        Dim myBodyDetail As String = ""
        Dim TitleInfo As String = ""
        Dim strInfo As String = ""
        Dim Infos As String = ""
        Dim runNo As Integer = 1
        '****** อ่านข้อมูลจากตาราง bibinfo และตาราง bibholding เพื่อดึงชื่อเรื่องและหมายเลข bibid ออกมาใส่ใน Email ******
        strSQL = "select a.bibid,a.title, b.holdingid, c.locationnamethai from lib_bibinfo a, lib_srlmarcholding b,lib_location c "
        strSQL &= "where a.bibid= b.bibid and holdingid=:holdid and b.locationid =c.locationid "

        Dim DbExec As New BelsaVik.Database.DbExecute
        DbExec.OpenConn()
        '****** ประกาศตัวแปร Dbexec เพื่อเปิดใช้คำสั่ง Excute ไปยัง Database ผ่าน class DBExecute ******
        Comm = New OracleCommand(strSQL, DbExec.Conn) '****** new distance ในการประกาศค่า ******
        Comm.Parameters.Add(New OracleParameter("holdid", _holdID))
        Dr = Comm.ExecuteReader() '****** ประกาศตัวแปร DR ให้เป็นค่าอ่านข้อมูลของ Oracle ******
        Dim bibid As String
        Dim holdingname As String
        Dim locationname As String
        Dim bibidtitle As String
        Dim issueholding As String
        ' Only the first row is read. The holding id is the join key, so one holding is expected
        ' to give a single title and location.
        Dr.Read()
        bibid = getMessage("หมายเลขบรรณานุกรม {0}", Dr("bibid").ToString())
        holdingname = getMessage("หมายเลข Holding  {0}", Dr("holdingid").ToString())
        bibidtitle = getMessage("ชื่อเรื่อง {0}", Dr("title").ToString())
        locationname = getMessage("สาขาห้องสมุด  {0}", Dr("locationnamethai").ToString())
        Dr.Close()
        DbExec.CloseConn()
        ' A culture of "en" gives English column headings; any other value falls through to the
        ' Thai headings.
        Select Case BelsaVik.LocalSettings.Default.SysCulture.ToLower
            Case "en"
                tableHead &= "<table align=center style='font-face:Tahoma, Verdana, Segoe, sans-serif;  font-size:12px' cellpadding=3 cellspacing=1 border=1>"
                tableHead &= "<tr valign=top bgcolor='#c0c0c0'>"
                tableHead &= "<td width=50 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>No</b></td>"
                tableHead &= "<td width=400 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>Issue</b></td>"
                tableHead &= "<td width=250 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>Received date</b></td></tr>"

            Case Else
                tableHead &= "<table align=center style='font-face:Tahoma, Verdana, Segoe, sans-serif;  font-size:12px' cellpadding=3 cellspacing=1 border=1>"
                tableHead &= "<tr valign=top bgcolor='#c0c0c0'>"
                tableHead &= "<td width=50 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>ลำดับ</b></td>"
                tableHead &= "<td width=400 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>ข้อมูลตัวเล่ม</b></td>"
                tableHead &= "<td width=250 align=center><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>วันที่ได้รับ</b></td></tr>"
        End Select

        ' These columns are added on every call, so CreateBody is meant to run once per form
        ' instance, as the constructor does.
        dt.Columns.Add(New DataColumn("Issue", GetType(String)))
        dt.Columns.Add(New DataColumn("Revdate", GetType(String)))

        ' Lists only check-ins that have a receive date, a check status of 29, 46 or 48, and an
        ' issue type other than 50. Rows are ordered by first enumeration level, then check-in id.
        ' DISTINCT drops rows that repeat across all selected columns.
        strSQL = "select distinct enumlev1, enumlev2, enumlev3, enumlev4, enumlev5, enumlev6, chrolev1, chrolev2, chrolev3, chrolev4, receivedate, checkinid,tagline from lib_srlcheckin "
        strSQL &= "where holdingid=:holdid and receivedate is not null "
        strSQL &= "and checkstatus in (29,46,48) and issuetype <> 50 " _
        & " order by enumlev1,checkinid"

        DbExec.OpenConn()
        '****** ประกาศตัวแปร Dbexec เพื่อเปิดใช้คำสั่ง Excute ไปยัง Database ผ่าน class DBExecute ******
        DA = New OracleDataAdapter(strSQL, DbExec.Conn)
        DA.SelectCommand.Parameters.Add(New OracleParameter("holdid", _holdID))
        DS = New DataSet


        DA.Fill(DS, "result")
        DbExec.CloseConn()


        If DS.Tables("result").Rows.Count > 0 Then
            For i As Integer = 0 To DS.Tables("result").Rows.Count - 1
                '****** ประกาศตัวแปร Ds ให้เป็นไฟล์สมมติ Table แล้วใส่คอลัมน์ ******
                drow = dt.NewRow
                strIssue1 = ""
                '****** ค้นหาค่า tagline ที่ตรงกับตัว Issuetag ใน table checkin แล้วใส่ค่า subfield *****
                strSQL = "select subfield from lib_srltaglist where linenumber=:linenumber"
                strSQL &= " and holdingid =:holdid"
                DbExec.OpenConn()
                '****** ประกาศตัวแปร Dbexec เพื่อเปิดใช้คำสั่ง Excute ไปยัง Database ผ่าน class DBExecute ******
                Comm = New OracleCommand(strSQL, DbExec.Conn) '****** new distance ในการประกาศค่า ******
                ' BindByName makes the two named parameters bind by name rather than by the order
                ' in which they are added.
                Comm.BindByName = True
                Comm.Parameters.Add(New OracleParameter("linenumber", DS.Tables("result").Rows(i).Item("tagline").ToString))
                Comm.Parameters.Add(New OracleParameter("holdid", _holdID))
                Dr = Comm.ExecuteReader() '****** ประกาศตัวแปร DR ให้เป็นค่าอ่านข้อมูลของ Oracle ******
                Dr.Read()
                ' The subfield value is the pattern for this check-in's tag line: a run of
                ' subfields, each introduced by character 31 followed by a code letter.
                strTagline1 = Dr("subfield").ToString()
                Dr.Close()
                DbExec.CloseConn()

                '***** กำหนดค่าของภาษา ****
                Dim mRow As DataRow
                mRow = dtsub.Rows(0)
                ' Characters 22 to 24 of the first 008 subfield row are taken as the language code
                ' passed to ChangeDisplay. The value is the same for every check-in but is
                ' recomputed on each iteration.
                Lang = mRow("subfield").ToString.Substring(22, 3)
                mRow = Nothing

                '****** ค้นหาค่าที่ตรงกับตัว subfield ภายใต้ Issuetag และใส่ค่า Enumchrlevel ที่ตรงกับตัวชนิดข้อมูล ******
                If strTagline1.IndexOf(ChrW(31) & "a") <> -1 Then
                    ' Codes a through f pair with enumlev1 through enumlev6. Each code present
                    ' appends its label from SplitSubF, a space, the value and ", ". For example,
                    ' labels vol and no with values 3 and 12 give "vol 3, no 12, ".
                    strIssue1 &= Fc.SplitSubF(strTagline1, "a", 2) & " " & DS.Tables("result").Rows(i).Item("enumlev1").ToString & ", "
                End If
                If strTagline1.IndexOf(ChrW(31) & "b") <> -1 Then
                    strIssue1 &= Fc.SplitSubF(strTagline1, "b", 2) & " " & DS.Tables("result").Rows(i).Item("enumlev2").ToString & ", "

                End If
                If strTagline1.IndexOf(ChrW(31) & "c") <> -1 Then
                    strIssue1 &= Fc.SplitSubF(strTagline1, "c", 2) & " " & DS.Tables("result").Rows(i).Item("enumlev3").ToString & ", "

                End If
                If strTagline1.IndexOf(ChrW(31) & "d") <> -1 Then
                    strIssue1 &= Fc.SplitSubF(strTagline1, "d", 2) & " " & DS.Tables("result").Rows(i).Item("enumlev4").ToString & ", "

                End If
                If strTagline1.IndexOf(ChrW(31) & "e") <> -1 Then
                    strIssue1 &= Fc.SplitSubF(strTagline1, "e", 2) & " " & DS.Tables("result").Rows(i).Item("enumlev5").ToString & ", "

                End If
                If strTagline1.IndexOf(ChrW(31) & "f") <> -1 Then
                    strIssue1 &= Fc.SplitSubF(strTagline1, "f", 2) & " " & DS.Tables("result").Rows(i).Item("enumlev6").ToString & ", "

                End If
                ' Chronology codes are appended in the order l, k, j, i, which map to chrolev4
                ' down to chrolev1. ChangeDisplay formats each value using its pattern and the
                ' language code, and each piece ends with a space.
                If strTagline1.IndexOf(ChrW(31) & "l") <> -1 Then
                    strIssue1 = strIssue1 & Fc.ChangeDisplay(DS.Tables("result").Rows(i).Item("chrolev4").ToString, Fc.SplitSubF(strTagline1, "l", 2), Lang) & " "
                End If
                If strTagline1.IndexOf(ChrW(31) & "k") <> -1 Then
                    strIssue1 = strIssue1 & Fc.ChangeDisplay(DS.Tables("result").Rows(i).Item("chrolev3").ToString, Fc.SplitSubF(strTagline1, "k", 2), Lang) & " "
                End If
                If strTagline1.IndexOf(ChrW(31) & "j") <> -1 Then
                    strIssue1 = strIssue1 & Fc.ChangeDisplay(DS.Tables("result").Rows(i).Item("chrolev2").ToString, Fc.SplitSubF(strTagline1, "j", 2), Lang) & " "
                End If
                If strTagline1.IndexOf(ChrW(31) & "i") <> -1 Then
                    strIssue1 = strIssue1 & Fc.ChangeDisplay(DS.Tables("result").Rows(i).Item("chrolev1").ToString, Fc.SplitSubF(strTagline1, "i", 2), Lang) & " "
                End If
                ' At this point the text may end with ", " or a space left by the appends above;
                ' it goes through subSymbol before being shown.
                strIssue1 = Fc.subSymbol(strIssue1)

                drow.Item("Issue") = strIssue1
                drow.Item("Revdate") = Odate1((DS.Tables("result").Rows(i).Item("RECEIVEDATE")).ToString())

                myBodyDetail &= "<tr valign=top bgcolor='#eeeeee'>"
                ' Row numbers start at 1 because No starts at 0 and is incremented after each row.
                myBodyDetail &= "<td align=right><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & No + 1 & "</td>"
                myBodyDetail &= "<td align=left><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & drow.Item("Issue").ToString() & "</td>"
                myBodyDetail &= "<td align=center><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & drow.Item("Revdate").ToString() & "</td>"
                No += 1
            Next
        End If
        strInfo = "ตัวเล่มที่ลงทะเบียนทั้งหมด {0} ฉบับ"
        ' The total is the check-in row count formatted with thousands separators, so 1234 becomes
        ' "1,234", inserted into the message template.
        Infos = String.Format(getMessage(strInfo, CType(DS.Tables("result").Rows.Count, Integer).ToString("#,##0")))
        TitleInfo &= "<p><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & bibidtitle & "<br></b>"
        TitleInfo &= "<b>" & bibid & "</b><br>"
        TitleInfo &= "<b>" & holdingname & "</b><br>"
        TitleInfo &= "<table align=center style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px' cellpadding=2 cellspacing=0 border=0>"
        TitleInfo &= "<td width=400 align=left><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & locationname & "</b></td>"
        TitleInfo &= "<td width=400 align=right><b><font style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:12px'>" & Infos & "</b></td>"

        ' With no rows, EmailBody stays empty and WriteFile writes nothing, so the page is blank
        ' rather than showing a heading without a table.
        If No > 0 Then EmailBody.Add(TitleInfo & tableHead & myBodyDetail)

    End Sub

    ''' <summary>
    ''' Turns a yyyyMMdd string into a long date, with the month name from the current culture. A
    ''' null input is the only case that yields "-".
    ''' </summary>
    Private Function Odate1(ByVal sdate1 As String) As String
        If sdate1 Is Nothing Then
            Return "-"
        Else
            ' Expects an 8-digit yyyyMMdd value, rebuilt as dd/MM/yyyy; it is read with that fixed
            ' day-month-year order using the current culture's calendar.
            sdate1 = sdate1.Substring(6, 2) & "/" & sdate1.Substring(4, 2) & "/" & CInt(sdate1.Substring(0, 4))
            ' ParseExact throws if the rebuilt text is not a valid day, month and year, so a
            ' malformed received date stops the report from being built.
            sdate1 = Format(DateTime.ParseExact(sdate1, "dd\/MM\/yyyy", Globalization.CultureInfo.CurrentCulture), "d MMMM yyyy")
            Return sdate1
        End If
    End Function

    Private Sub tspPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspPrint.Click
        ' Prints the page loaded from CkinFile, so it shows the content written when the form was
        ' built.
        wbsAllCkin.ShowPrintPreviewDialog()
    End Sub

End Class
