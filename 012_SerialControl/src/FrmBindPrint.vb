' Builds an HTML page listing serial items sent for binding, writes it to a fixed file under the
' application folder and shows it in an embedded browser for print preview. The constructor takes
' a holding id and a comma-separated list of check-in ids and calls CreateBody at once. CreateBody
' reads the logo's server location, queries the binding rows for those check-ins and formats
' volume text from each holding's caption subfields. The rows are gathered in the shared dt table
' and rendered into one HTML string, which is written to BindFile before the browser is pointed at
' it.
Imports Oracle.ManagedDataAccess
Imports Oracle.ManagedDataAccess.Client
Imports System.IO
Imports System.Net

Public Class FrmBindPrint
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 41

    Private strSQL As String = ""
    Private Comm As OracleCommand
    Private Dr As OracleDataReader
    Private drow, drow1 As DataRow
    Private DS As New DataSet
    Private DA As OracleDataAdapter
    ''' <summary>
    ''' A fixed output path that CreateBody overwrites and the constructor loads into the browser,
    ''' so every instance of the form writes to the same file.
    ''' </summary>
    Private BindFile As String = My.Application.Info.DirectoryPath & "\SerialControl\EmailExample.html"
    Private FileOpen As FileStream
    Private FileWrite As StreamWriter
    Private EmailBody, Subject As ArrayList
    Private _holdID, _chkID As String
    ''' <summary>
    ''' Holds one row per bound item. CreateBody replaces it with a fresh table when the logo
    ''' parameter row exists and otherwise keeps this instance; either way it adds the display
    ''' columns.
    ''' </summary>
    Private dt As New DataTable("list")
    Private dtsub As New DataTable
    Private Fc As New SRLFunction
    Private Lang, PICPATH As String
    ''' <summary>
    ''' Logo address built in CreateBody and placed in every rendered row. It stays unset when no
    ''' parameter row exists, which leaves the image source empty.
    ''' </summary>
    Private url As String

    ''' <summary>
    ''' Chk must be a comma-separated list of check-in ids; each id becomes one bind parameter in
    ''' CreateBody. Holdid is only stored.
    ''' </summary>
    Public Sub New(ByVal Holdid As String, ByVal Chk As String)
        InitializeComponent()
        _holdID = Holdid
        _chkID = Chk
        CreateBody()
        ' CreateBody must run first so the browser loads the newly written file. When no items are
        ' found, the file is written empty.
        wbsBindChk.Url = New Uri(BindFile)
    End Sub
    ''' <summary>
    ''' Fills dt with one row per matching check-in (title, formatted volume text, bindery date,
    ''' note), then renders all rows as HTML into BindFile. When nothing matches, it writes an empty
    ''' file and warns the user.
    ''' </summary>
    Private Sub CreateBody()
        EmailBody = New ArrayList
        Dim tn, tn1, tn2, tn3, tn4, tn5, tn6 As String
        tn = ""
        tn1 = ""
        tn2 = ""
        tn3 = ""
        tn4 = ""
        tn5 = ""
        tn6 = ""
        Dim i As Integer
        i = 1
        Dim title, sql1, sql2 As String
        title = ""

        '--- PICPATH converter --- 
        strSQL = "select * from lib_picparameter where parameterid=4"
        ' One DbExecute object is reused for every query, with its connection opened and closed
        ' around each one.
        Dim db As New BelsaVik.Database.DbExecute
        db.OpenConn() : DS = New DataSet
        DA = New OracleDataAdapter(strSQL, db.Conn)
        DA.Fill(DS, "HeadData")
        db.CloseConn()

        PICPATH = "Logo.jpg"
        If DS.Tables("HeadData").Rows.Count > 0 Then
            dt = New DataTable
            dt.Columns.Add(New DataColumn("LOGO", GetType(Byte())))
            dt.Columns.Add(New DataColumn("REPORTHEADER", GetType(String)))
            drow1 = dt.NewRow()
            Try
                ' The delete targets Logo.jpg in the current working directory. Any exception here
                ' or while building url is swallowed, leaving url unset.
                If System.IO.File.Exists("Logo.jpg") = True Then
                    System.IO.File.Delete("Logo.jpg")
                End If
                url = "http://" & DS.Tables("HeadData").Rows(0)("SERVERADDR").ToString & "/" & DS.Tables("HeadData").Rows(0)("FOLDERPATH").ToString & "/" & PICPATH
            Catch ex As Exception

            End Try
        End If

        dt.Columns.Add(New DataColumn("stitle", GetType(String)))
        dt.Columns.Add(New DataColumn("sbid", GetType(String)))
        dt.Columns.Add(New DataColumn("svol", GetType(String)))
        dt.Columns.Add(New DataColumn("sdate", GetType(String)))
        dt.Columns.Add(New DataColumn("snote", GetType(String)))

        ' For example, "12,15" gives the placeholders ":chk0,:chk1", bound to "12" and "15" below.
        Dim chkIDs() As String = _chkID.Split(","c)
        Dim chkParams As New List(Of String)
        For p As Integer = 0 To chkIDs.Length - 1
            chkParams.Add(":chk" & p)
        Next
        strSQL = "select a.bibid,a.title, g.locationnamethai,b.enumlev1,b.enumlev2,b.enumlev3,b.enumlev4,b.enumlev5,b.enumlev6,b.chrolev4,b.chrolev3,b.chrolev2,b.chrolev1,c.binderydate,c.note, "
        strSQL &= "b.checkinid,b.holdingid,b.tagline,b.bindid "
        ' Inner joins keep only check-ins that have a binding record with a matching vendor and a
        ' holding with a location. Sorting by bindid keeps items of the same binding together.
        strSQL &= "from  lib_bibinfo a,lib_srlcheckin b,lib_srlbinding c,Lib_srlmarcholding d, lib_srlbindingvendor f,lib_location g "
        strSQL &= "where b.checkinid in (" & String.Join(",", chkParams) & ") "
        strSQL &= "and a.bibid = d.bibid "
        strSQL &= "and d.holdingid = b.holdingid "
        strSQL &= "and b.bindid= c.bindid "
        strSQL &= "and c.bvdid = f.bvdid and d.locationid=g.locationid "
        strSQL &= "order by b.bindid"

        db.OpenConn() : DA = New OracleDataAdapter(strSQL, db.Conn) : DS = New DataSet
        ' Parameters are added in the same order as their placeholders, so each id lands in its
        ' own slot whether Oracle binds by name or by position.
        For p As Integer = 0 To chkIDs.Length - 1
            DA.SelectCommand.Parameters.Add(New OracleParameter("chk" & p, chkIDs(p)))
        Next
        DA.Fill(DS, "result") : db.CloseConn()

        If DS.Tables("result").Rows.Count > 0 Then
            For j As Integer = 0 To DS.Tables("result").Rows.Count - 1
                drow = dt.NewRow()
                drow("stitle") = DS.Tables("result").Rows(j)("title").ToString
                Dim subfield As String
                tn = ""
                ' The check-in's tagline picks one caption line of the holding. Only the first
                ' matching row is read; if none is found, subfield stays empty and no caption
                ' pieces are added.
                strSQL = "select subfield from lib_srltaglist where linenumber=:linenumber "
                strSQL &= "and holdingid =:holdingid"
                db.OpenConn() : Comm = New OracleCommand(strSQL, db.Conn)
                Comm.Parameters.Add(New OracleParameter("linenumber", DS.Tables("result").Rows(j)("tagline").ToString))
                Comm.Parameters.Add(New OracleParameter("holdingid", DS.Tables("result").Rows(j)("holdingid").ToString))
                Dr = Comm.ExecuteReader
                subfield = ""
                If Dr.Read() Then subfield = Dr.Item("subfield").ToString
                Dr.Close()
                db.CloseConn()

                ' dsVerify is reset so that the SubFields table read next belongs to this holding.
                ' The code needs at least one row whose subfield has 25 or more characters,
                ' otherwise it throws; Lang takes the three characters starting at index 22.
                SRLGlobalVar.dsVerify = New DataSet
                Fc.SearchSubfields("008", DS.Tables("result").Rows(j)("holdingid").ToString, SRLFunction.MarcType.Holding)
                dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")
                With dtsub.Rows(0)
                    Lang = .Item("subfield").ToString.Substring(22, 3)
                End With

                ' ChrW(&H1F) is the MARC subfield delimiter. Codes a through f pair with enumlev1
                ' through enumlev6, and each piece ends with ", ". For example, if SplitSubF
                ' returns "v." for code a and enumlev1 is 12, the piece is "v. 12, ".
                If subfield.IndexOf(ChrW(&H1F) & "a") <> -1 Then
                    tn = tn & Fc.SplitSubF(subfield, "a", 2) & " " & DS.Tables("result").Rows(j)("enumlev1").ToString & ", "
                End If
                If subfield.IndexOf(ChrW(&H1F) & "b") <> -1 Then
                    tn = tn & Fc.SplitSubF(subfield, "b", 2) & " " & DS.Tables("result").Rows(j)("enumlev2").ToString & ", "
                End If
                If subfield.IndexOf(ChrW(&H1F) & "c") <> -1 Then
                    tn = tn & Fc.SplitSubF(subfield, "c", 2) & " " & DS.Tables("result").Rows(j)("enumlev3").ToString & ", "
                End If
                If subfield.IndexOf(ChrW(&H1F) & "d") <> -1 Then
                    tn = tn & Fc.SplitSubF(subfield, "d", 2) & " " & DS.Tables("result").Rows(j)("enumlev4").ToString & ", "
                End If
                If subfield.IndexOf(ChrW(&H1F) & "e") <> -1 Then
                    tn = tn & Fc.SplitSubF(subfield, "e", 2) & " " & DS.Tables("result").Rows(j)("enumlev5").ToString & ", "
                End If
                If subfield.IndexOf(ChrW(&H1F) & "f") <> -1 Then
                    tn = tn & Fc.SplitSubF(subfield, "f", 2) & " " & DS.Tables("result").Rows(j)("enumlev6").ToString & ", "
                End If
                ' Chronology codes are handled in the order l, k, j, i, paired with chrolev4 down
                ' to chrolev1. Each value goes through ChangeDisplay with Lang and is followed by
                ' a space.
                If subfield.IndexOf(ChrW(&H1F) & "l") <> -1 Then
                    tn = tn & Fc.ChangeDisplay(DS.Tables("result").Rows(j)("chrolev4").ToString, Fc.SplitSubF(subfield, "l", 2), Lang) & " "
                End If
                If subfield.IndexOf(ChrW(&H1F) & "k") <> -1 Then
                    tn = tn & Fc.ChangeDisplay(DS.Tables("result").Rows(j)("chrolev3").ToString, Fc.SplitSubF(subfield, "k", 2), Lang) & " "
                End If
                If subfield.IndexOf(ChrW(&H1F) & "j") <> -1 Then
                    tn = tn & Fc.ChangeDisplay(DS.Tables("result").Rows(j)("chrolev2").ToString, Fc.SplitSubF(subfield, "j", 2), Lang) & " "
                End If
                If subfield.IndexOf(ChrW(&H1F) & "i") <> -1 Then
                    tn = tn & Fc.ChangeDisplay(DS.Tables("result").Rows(j)("chrolev1").ToString, Fc.SplitSubF(subfield, "i", 2), Lang) & " "
                End If

                tn = Fc.subSymbol(tn)
                drow("svol") = tn


                ' CDate parses dFormat's result using the current culture and throws if it cannot.
                ' The pattern prints the day without a leading zero, an abbreviated month name and
                ' a four-digit year.
                drow("sdate") = Format(CDate(Fc.dFormat(DS.Tables("result").Rows(j)("BINDERYDATE").ToString)), "d MMM yyyy")

                title = DS.Tables("result").Rows(j)("note").ToString
                ' An empty note is shown as "-" so the line is never blank.
                If title = "" Then
                    drow("snote") = "-"
                Else
                    drow("snote") = title
                End If
                dt.Rows.Add(drow)
            Next

            ' tn1 is reset to the same opening markup on each pass while tn2 keeps growing. The
            ' result is one table opening followed by one row per item, each with the logo and
            ' four HTML-encoded lines.
            For Each r As DataRow In dt.Rows
                tn1 = "<table align=center style='font-face:Tahoma, Verdana, Segoe, sans-serif; font-size:14px' cellpadding=1 cellspacing=1 border=1>"
                tn1 += "<tr valign=top bgcolor='#ffffff'>"

                tn2 += "<td width=800 height=310 align=left>"

                tn2 += "<br><center><img src=""" & WebUtility.HtmlEncode(url) & """ height=110 width=95></center>"
                tn2 += "<br>"
                tn2 += "<p>"
                tn2 += "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<b><align=left font style='Tahoma, Verdana, Segoe, sans-serif; font-size:14px'>ชื่อเรื่อง : " & WebUtility.HtmlEncode(r("stitle").ToString) & "<br></b>"
                tn2 += "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<b>รายละเอียดการเย็บเล่ม : " & WebUtility.HtmlEncode(r("svol").ToString) & "</b><br>"
                tn2 += "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<b>หมายเหตุตัวเล่ม : " & WebUtility.HtmlEncode(r("snote").ToString) & "</b><br>"
                tn2 += "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;<b>วันที่ส่งเย็บเล่ม : " & WebUtility.HtmlEncode(r("sdate").ToString) & "</b><br></p>"
                tn2 += "</td></tr>"
            Next
            If dt.Rows.Count > 0 Then
                ' EmailBody ends up holding the whole page as a single entry, which is written out
                ' below.
                EmailBody.Add(tn1 & tn2)
            End If

            'write file  
            FileOpen = New FileStream(BindFile, FileMode.Create, FileAccess.Write, FileShare.Read)
            FileWrite = New StreamWriter(FileOpen, System.Text.Encoding.UTF8)
            FileWrite.Write(EmailBody(0))
            FileWrite.Close() : FileOpen.Close()
        Else
            ' Writing an empty file makes the browser show a blank page instead of a page left
            ' from an earlier run.
            File.WriteAllText(BindFile, "", System.Text.Encoding.UTF8)
            MessageBox.Show(getMessage("ไม่พบรายการวารสารเย็บเล่ม", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
        End If
    End Sub

    Private Sub tspPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspPrint.Click
        ' Previews whatever the browser last loaded from BindFile.
        wbsBindChk.ShowPrintPreviewDialog()
    End Sub

    Private Sub FrmBindPrint_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Whoever opened this form with ShowDialog gets OK, however the form was closed.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
