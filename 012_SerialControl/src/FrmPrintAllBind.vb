' Builds one HTML page that lists every bound issue of a single serial holding, writes it to a
' file beside the application, and shows it in a browser control for printing. The constructor
' loads the holding's 008 subfields into a shared dataset. CreateBody then reads the logo
' location, the title and each binding record, and turns each record's enumeration and chronology
' levels into a volume line. All records are joined into one string, written over BindFile, and
' the browser control navigates to that file; the print button opens its preview.
Imports System.IO
Imports System.Net
Imports System.Text
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types

Public Class FrmPrintAllBind
#Region "Define"
    Const formID As Integer = 45
    Dim strSQL As String = ""
    Dim Comm As OracleCommand
    Dim Dr As OracleDataReader
    Dim drow As DataRow
    Dim drow1 As DataRow
    Dim DS As New DataSet
    Dim DA As OracleDataAdapter
    ''' <summary>
    ''' The page is written here and the browser control loads it from here, so the file is the only
    ''' hand-off between CreateBody and the display.
    ''' </summary>
    Dim BindFile As String = My.Application.Info.DirectoryPath & "/SerialControl/BindExample.html"

    'สำหรับการอ่านและเขียนไฟล์
    Dim FileOpen As FileStream
    Dim FileWrite As StreamWriter

    'String เนื้อหา Body ของ Email
    Dim EmailBody As ArrayList
    Dim Subject As ArrayList
    Dim _holdID As String
    ''' <summary>
    ''' It is replaced by a new table when a logo parameter row exists, so the columns it ends up
    ''' with depend on that lookup.
    ''' </summary>
    Dim dt As New DataTable("list")
    Dim dtsub As New DataTable
    Dim Fc As New SRLFunction
    Dim Lang As String
    Dim PICPATH As String
    Dim url As String
#End Region
    ''' <summary>
    ''' The order of steps matters: the subfields must be loaded and the page written before the
    ''' browser is pointed at the file.
    ''' </summary>
    Public Sub New(ByVal holdid As String)
        InitializeComponent()
        _holdID = holdid
        ' A fresh shared dataset is set before SearchSubfields runs, so dtsub refers to the
        ' SubFields table of this holding only.
        SRLGlobalVar.dsVerify = New DataSet
        Fc.SearchSubfields("008", _holdID, SRLFunction.MarcType.Holding)
        dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")
        CreateBody()
        wbsAllBind.Url = New Uri(BindFile)
    End Sub
    Private Sub CreateBody()
        EmailBody = New ArrayList
        Dim header As String = ""
        Dim footer As String = ""
        Dim bibid As String
        Dim title As String
        Dim sbib As String = ""
        strSQL = "SELECT * FROM LIB_PICPARAMETER WHERE PARAMETERID=4"
        Dim Con As New BelsaVik.Database.DbExecute
        Con.OpenConn()

        DS = New DataSet()
        DA = New OracleDataAdapter(strSQL, Con.Conn)
        DA.Fill(DS, "HeadData")

        Con.CloseConn()

        PICPATH = "Logo.jpg"
        If DS.Tables("HeadData").Rows.Count > 0 Then
            dt = New DataTable
            dt.Columns.Add(New DataColumn("LOGO", GetType(Byte())))
            dt.Columns.Add(New DataColumn("REPORTHEADER", GetType(String)))
            drow1 = dt.NewRow

            Try
                If File.Exists("Logo.jpg") Then
                    File.Delete("Logo.jpg")
                End If

                ' Any exception here is swallowed, which leaves url at its earlier value.
                url = "http://" & DS.Tables("HeadData").Rows(0).Item("SERVERADDR").ToString() & "/" & DS.Tables("HeadData").Rows(0).Item("FOLDERPATH").ToString() & "/" & PICPATH
            Catch ex As Exception

            End Try
        End If


        strSQL = "select a.bibid,a.title, b.holdingid, c.locationnamethai from lib_bibinfo a, lib_srlmarcholding b,lib_location c "
        strSQL &= "where a.bibid= b.bibid and holdingid=:holdid and b.locationid =c.locationid "

        Con.OpenConn()
        Comm = New OracleCommand(strSQL, Con.Conn)
        Comm.Parameters.Add("holdid", _holdID)
        Dr = Comm.ExecuteReader
        ' Only the first matching row is used, and the holding must exist for the bibid and title
        ' reads to succeed.
        Dr.Read()
        bibid = Dr("bibid").ToString
        title = Me.getMessage("ชื่อเรื่อง : " & Dr("title").ToString)
        Dr.Close()
        Con.CloseConn()
        dt.Columns.Add(New DataColumn("stitle", GetType(String)))
        dt.Columns.Add(New DataColumn("sbid", GetType(String)))
        dt.Columns.Add(New DataColumn("svol", GetType(String)))
        dt.Columns.Add(New DataColumn("sdate", GetType(String)))
        dt.Columns.Add(New DataColumn("snote", GetType(String)))

        Dim svol As String
        Dim snot As String

        strSQL = "select b.ENUMLEV1,b.ENUMLEV2,b.ENUMLEV3,b.ENUMLEV4,b.ENUMLEV5,b.ENUMLEV6,b.chrolev4,b.chrolev3,b.chrolev2,b.chrolev1,c.BINDERYDATE,c.note, "
        strSQL &= "b.checkinid,b.holdingid,b.tagline,b.bindid "

        strSQL &= "from  LIB_BIBINFO a,lib_srlcheckin b,lib_srlbinding c,Lib_srlmarcholding d "
        strSQL &= "where a.BibID = :bibid and d.holdingid = :holdid "
        strSQL &= "and a.bibid = d.bibid "
        strSQL &= "and d.holdingid = b.holdingid "
        strSQL &= "and b.bindid= c.bindid "
        ' Only check-ins with status 47 that are linked to a binding are listed, and they are
        ' ordered by bindid so the page follows bind order.
        strSQL &= "and b.CHECKSTATUS = 47 "
        strSQL &= "order by b.bindid"

        Con.OpenConn()
        DA = New OracleDataAdapter(strSQL, Con.Conn)
        DA.SelectCommand.Parameters.Add("bibid", bibid)
        DA.SelectCommand.Parameters.Add("holdid", _holdID)
        DS = New DataSet
        DA.Fill(DS, "result")
        Con.CloseConn()

        If DS.Tables("result").Rows.Count > 0 Then
            For i As Integer = 0 To DS.Tables("result").Rows.Count - 1
                drow = dt.NewRow
                svol = ""
                ' For each record, the caption string of that check-in's tag line is read, and the
                ' subfield codes it contains decide which levels are shown.
                strSQL = "select subfield from lib_srltaglist where linenumber=:linenumber"
                strSQL &= " and holdingid =:holdid"

                Con.OpenConn()
                Comm = New OracleCommand(strSQL, Con.Conn)
                Comm.Parameters.Add("linenumber", DS.Tables("result").Rows(i).Item("tagline"))
                Comm.Parameters.Add("holdid", _holdID)
                Dr = Comm.ExecuteReader()
                Dr.Read()
                sbib = Dr("subfield").ToString
                Dr.Close()
                With dtsub.Rows(0)
                    ' Characters 22 to 24 of the first 008 subfield row give the language passed
                    ' to ChangeDisplay. The value is the same on every pass, and the string must
                    ' be at least 25 characters long.
                    Lang = .Item("subfield").ToString.Substring(22, 3)
                End With

                ' Chr(31) marks a subfield code. For each code a to f that is present, the text
                ' from SplitSubF is added with the matching ENUMLEV value and a comma. For
                ' example, a caption "v." with enumlev1 "12" adds "v. 12, ".
                If sbib.IndexOf(Chr(31) & "a") <> -1 Then svol &= Fc.SplitSubF(sbib, "a", 2) & " " & DS.Tables("result").Rows(i).Item("enumlev1").ToString & ", "
                If sbib.IndexOf(Chr(31) & "b") <> -1 Then svol &= Fc.SplitSubF(sbib, "b", 2) & " " & DS.Tables("result").Rows(i).Item("enumlev2").ToString & ", "
                If sbib.IndexOf(Chr(31) & "c") <> -1 Then svol &= Fc.SplitSubF(sbib, "c", 2) & " " & DS.Tables("result").Rows(i).Item("enumlev3").ToString & ", "
                If sbib.IndexOf(Chr(31) & "d") <> -1 Then svol &= Fc.SplitSubF(sbib, "d", 2) & " " & DS.Tables("result").Rows(i).Item("enumlev4").ToString & ", "
                If sbib.IndexOf(Chr(31) & "e") <> -1 Then svol &= Fc.SplitSubF(sbib, "e", 2) & " " & DS.Tables("result").Rows(i).Item("enumlev5").ToString & ", "
                If sbib.IndexOf(Chr(31) & "f") <> -1 Then svol &= Fc.SplitSubF(sbib, "f", 2) & " " & DS.Tables("result").Rows(i).Item("enumlev6").ToString & ", "

                ' Chronology codes are added in the order l, k, j, i, which maps to chrolev4 down
                ' to chrolev1. Each value is formatted by ChangeDisplay in the holding's language
                ' and followed by a space.
                If sbib.IndexOf(Chr(31) & "l") <> -1 Then svol &= Fc.ChangeDisplay(DS.Tables("result").Rows(i).Item("chrolev4").ToString, Fc.SplitSubF(sbib, "l", 2), Lang) & " "
                If sbib.IndexOf(Chr(31) & "k") <> -1 Then svol &= Fc.ChangeDisplay(DS.Tables("result").Rows(i).Item("chrolev3").ToString, Fc.SplitSubF(sbib, "k", 2), Lang) & " "
                If sbib.IndexOf(Chr(31) & "j") <> -1 Then svol &= Fc.ChangeDisplay(DS.Tables("result").Rows(i).Item("chrolev2").ToString, Fc.SplitSubF(sbib, "j", 2), Lang) & " "
                If sbib.IndexOf(Chr(31) & "i") <> -1 Then svol &= Fc.ChangeDisplay(DS.Tables("result").Rows(i).Item("chrolev1").ToString, Fc.SplitSubF(sbib, "i", 2), Lang) & " "

                svol = Fc.subSymbol(svol)
                drow("svol") = svol
                drow("sdate") = Odate1(DS.Tables("result").Rows(i).Item("BINDERYDATE").ToString)

                snot = DS.Tables("result").Rows(i).Item("note").ToString
                ' An empty note is shown as "-", the same placeholder Odate1 uses for a missing
                ' date.
                If snot = "" Then
                    drow("snote") = "-"
                Else
                    drow("snote") = snot
                End If
                dt.Rows.Add(drow)
            Next
            ' The header is reassigned to the same text on each pass, while footer grows by one
            ' table row per record, so the page ends up with a single table opening followed by
            ' one row per bound record.
            For Each drow As DataRow In dt.Rows
                header = "<table align=center style='font-face:cordia new; font-size:17px' cellpadding=1 cellspacing=1 border=1>"
                header &= "<tr valign=top bgcolor='#ffffff'>"
                footer &= "<td width=800 height=310 align=left>"
                ' Every inserted value is HTML-encoded, so a note or title containing < or & shows
                ' as text instead of breaking the markup.
                footer &= "<br><center><img src=""" & WebUtility.HtmlEncode(url) & """ height=110 width=95></center>"
                footer &= "<br>"

                footer &= "<p>&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<b><align=left font style='font-face:cordia new; font-size:17px'>" & WebUtility.HtmlEncode(title) & "<br></b>"
                footer &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<b>รายละเอียดการเย็บเล่ม : " & WebUtility.HtmlEncode(drow("svol").ToString) & "</b><br>"
                footer &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<b>หมายเหตุตัวเล่ม : " & WebUtility.HtmlEncode(drow("snote").ToString) & "</b><br>"
                footer &= "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<b>วันที่ส่งเย็บเล่ม : " & WebUtility.HtmlEncode(drow("sdate").ToString) & "</b><br></p></td></tr>"
            Next

            ' Within this branch dt always has at least one row, so EmailBody(0) holds the whole
            ' page when the file is written.
            If dt.Rows.Count > 0 Then
                EmailBody.Add(header & footer)
            End If
        Else
            ' When no bound records are found, the method returns before writing, so the file is
            ' left as it was when the browser loads it.
            MessageBox.Show(Me.getMessage("ไม่พบรายการวารสารเย็บเล่ม", "", MessageBoxButtons.OK, MessageBoxIcon.Warning))
            Return
        End If

        ' FileMode.Create truncates any earlier page. UTF-8 keeps the Thai labels readable, and
        ' FileShare.Read lets the browser open the file while it is held.
        FileOpen = New FileStream(BindFile, FileMode.Create, FileAccess.Write, FileShare.Read)
        FileWrite = New StreamWriter(FileOpen, System.Text.Encoding.UTF8)
        FileWrite.Write(EmailBody(0))
        FileWrite.Close()
        FileOpen.Close()
    End Sub

    Private Function Odate1(ByVal sdate1 As String) As String
        ' A null or empty date becomes "-".
        If String.IsNullOrEmpty(sdate1) Then
            sdate1 = "-"
        Else
            ' Expects at least eight characters laid out as yyyyMMdd, rebuilt as dd/MM/yyyy and
            ' parsed in that fixed layout with the current culture's calendar, in which it was
            ' stored. For example, "20170315" becomes
            ' "15/03/2017" and then "15 March 2017".
            sdate1 = sdate1.Substring(6, 2) & "/" & sdate1.Substring(4, 2) & "/" & CInt(sdate1.Substring(0, 4))
            sdate1 = Format(DateTime.ParseExact(sdate1, "dd\/MM\/yyyy", System.Globalization.CultureInfo.CurrentCulture), "d MMMM yyyy")
        End If

        Return sdate1
    End Function

    Private Sub tspPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspPrint.Click
        ' The preview prints whatever page the browser control last loaded from BindFile.
        wbsAllBind.ShowPrintPreviewDialog()
    End Sub
End Class
