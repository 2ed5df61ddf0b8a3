' Shows a claim letter, built from the first entry of a body list, in an embedded browser so the
' user can preview and print it, then records the outcome when the form closes. The constructor
' writes that HTML to a fixed file and points the browser at it, and the print button only opens
' the browser's print preview. Closing the form by any means runs Closeform. Closeform sets the
' claim list's print flag from the user's answer, optionally opens the email draft form with the
' same arguments, and then calls InsertClaimHistory. InsertClaimHistory logs the claim and moves
' each listed check-in's expect date forward by the claim or reclaim interval.
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.EventArgs

Public Class FrmPrintdocClaim

    Const formID As Integer = 79
    Dim objWebClient As WebClient
    Dim wProxy As WebProxy
    Dim objImgFC As System.IO.MemoryStream
    Dim strSQL As String
    Dim Comm As OracleCommand
    Dim dr, dr1, dr2, dr3 As OracleDataReader
    Dim dtsub As New DataTable
    Dim LocationID As String
    Dim DA As OracleDataAdapter
    Dim DS As New DataSet
    Dim dtr As DataRow
    ''' <summary>
    ''' Fixed HTML path shared by WriteFile and the browser. FileMode.Create overwrites it each time
    ''' the form is built, so only the latest letter is kept.
    ''' </summary>
    Dim EmailFile As String = My.Application.Info.DirectoryPath & "\SerialControl\EmailExample.html"
    Dim FileOpen As FileStream
    Dim FileWrite As StreamWriter
    Dim PICPATH As String
    Dim Body As ArrayList
    Dim Subject As ArrayList
    Dim uBody As String
    Dim Vdid As String
    Dim ClaimListID As String
    Dim ClaimHisID As String
    Dim Holdingid As String
    Dim Chkinlist As String
    Dim ctlang As String
    Dim O As Object
    Dim Fc As New SRLFunction
    '===============================================================================================
    Public Sub New(ByVal Vdid As String, ByVal Body As ArrayList, ByVal claimid As String, ByVal Hold As String, ByVal Chkinlist As String)

        InitializeComponent()

        Me.Body = Body
        ClaimListID = claimid
        Holdingid = Hold
        Me.Chkinlist = Chkinlist

        Me.Vdid = Vdid

        ' The file must exist before navigation, because the browser loads the letter from disk
        ' rather than from Body directly.
        WriteFile()
        wbDisplayDoc.Url = New Uri(EmailFile)
        wbDisplayDoc.Navigate(EmailFile)
    End Sub
    Private Sub WriteFile()
        FileOpen = New FileStream(EmailFile, FileMode.Create, FileAccess.Write, FileShare.Read)
        FileWrite = New StreamWriter(FileOpen, System.Text.Encoding.UTF8)
        ' Only Body(0) is rendered, so Body needs at least one entry when the form is constructed.
        ' Each underscore becomes eight spaces in the written HTML.
        FileWrite.Write(Body(0).ToString.Replace("_", "        "))
        FileWrite.Close()
        FileOpen.Close()
    End Sub

    ''' <summary>
    ''' Each path through the prompts ends in exactly one InsertClaimHistory call. Declining email
    ''' inserts history and exits early, while accepting email falls through to the call at the end
    ''' after the draft dialog closes.
    ''' </summary>
    Private Sub Closeform()
        Dim DbE As New BelsaVik.Database.DbExecute
        If MessageBox.Show("คุณพิมพ์ใบทวงสำเร็จใช่หรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
            ' A Yes answer marks the claim list as printed with flag 1, and a No answer below
            ' stores flag 0. Apart from that flag, the two branches are identical.
            strSQL = "update lib_srlclaimlst set printflag='1' where claimlstid = :claimlstid "
            DbE.OpenConn()
            Comm = New OracleCommand(strSQL, DbE.Conn)
            Comm.BindByName = True
            Comm.Parameters.Add("claimlstid", ClaimListID)
            Comm.ExecuteNonQuery()
            DbE.CloseConn()


            If MessageBox.Show("คุณต้องการส่งอีเมล์ทวงหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                ' An empty body list only shows a warning, and history is still recorded below.
                If Body.Count > 0 Then
                    Dim Pd As New FrmDrafEmail(Vdid, Body, ClaimListID, Holdingid, Chkinlist)
                    Pd.ShowDialog()
                Else
                    MessageBox.Show("ไม่พบรูปแบบอีเมล์ทวง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                InsertClaimHistory()
                MessageBox.Show("บันทึกประวัติการทวงเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Else
            strSQL = "update Lib_srlclaimlst set printflag='0' where claimlstid = :claimlstid "
            DbE.OpenConn()
            Comm = New OracleCommand(strSQL, DbE.Conn)
            Comm.BindByName = True
            Comm.Parameters.Add("claimlstid", ClaimListID)
            Comm.ExecuteNonQuery()
            DbE.CloseConn()
            If MessageBox.Show("คุณต้องการส่งอีเมล์ทวงหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                If Body.Count > 0 Then
                    Dim Pd As New FrmDrafEmail(Vdid, Body, ClaimListID, Holdingid, Chkinlist)
                    Pd.ShowDialog()
                Else
                    MessageBox.Show("ไม่พบรูปแบบอีเมล์ทวง", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                InsertClaimHistory()
                MessageBox.Show("บันทึกประวัติการทวงเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

        End If
        InsertClaimHistory()
        MessageBox.Show("บันทึกประวัติการทวงเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub InsertClaimHistory()
        Dim date1 As String = Format(Fc.systemDate, "yyyyMMdd")

        Dim strExpect() As String
        Dim DbE As New BelsaVik.Database.DbExecute
        ' The server time string is split on its space into date and time parts, and each part is
        ' stored as a number, so a time of 093005 is saved as 93005.
        Dim Strcurdate() As String = BelsaVik.Dates.DateTime.GetServerDateTime("yyyyMMdd hh24miss", True).Split(" ")
        strSQL = "insert into lib_srlclaimhistory(claimlstid,dateact,timeact,officerid,locationid,vdid)"
        strSQL &= "values(:claimlstid"
        strSQL &= ",:dateact"
        strSQL &= ",:timeact"
        strSQL &= ",:officerid"
        strSQL &= ",:locationid"
        strSQL &= ",:vdid"
        strSQL &= ")"
        DbE.OpenConn()
        Comm = New OracleCommand(strSQL, DbE.Conn)
        Comm.BindByName = True
        Comm.Parameters.Add("claimlstid", ClaimListID)
        Comm.Parameters.Add("dateact", CLng(Strcurdate(0)))
        Comm.Parameters.Add("timeact", CLng(Strcurdate(1)))
        Comm.Parameters.Add("officerid", BelsaVik.Member.Users.UserID)
        Comm.Parameters.Add("locationid", BelsaVik.Library.LibConfig.LocationID)
        Comm.Parameters.Add("vdid", Vdid)
        Comm.ExecuteNonQuery()
        DbE.CloseConn()

        ' The result of Fc.subSymbol on the check-in list is split on commas, and each piece is
        ' treated as one check-in id. Every id gets its own query and update.
        Dim strexp As String = Fc.subSymbol(Chkinlist)
        strExpect = strexp.Split(",")
        Dim Edate As String
        For j As Integer = 0 To strExpect.Length - 1
            strSQL = "select  distinct b.checkinid ,a.claimintervel, a.reclaimintervel,"
            ' cnt is the highest claim count for the check-in and mid is the highest claim list
            ' id, both taken from lib_srlclaimlst.
            strSQL &= "(select max(claimcnt) from lib_srlclaimlst where checkinid = :checkinid group by checkinid)as cnt, "
            strSQL &= "(select max(claimlstid) from lib_srlclaimlst where checkinid = :checkinid group by checkinid)as mid, "
            strSQL &= "a.holdingid, b.checkinid,b.expectdate from lib_srlmarcholding a, lib_srlcheckin b, lib_srlclaimlst c "
            strSQL &= "where b.checkinid = :checkinid and a.holdingid = b.holdingid and b.checkinid =c.checkinid"
            DbE.OpenConn()
            Comm = New OracleCommand(strSQL, DbE.Conn)
            Comm.BindByName = True
            Comm.Parameters.Add("checkinid", strExpect(j))
            dr = Comm.ExecuteReader
            While dr.Read
                ' A count of exactly 1 uses the first-claim interval, and any other count,
                ' including an empty value, uses the reclaim interval. With an interval of 7, the
                ' new expect date is seven days after the system date.
                If dr("cnt").ToString = "1" Then
                    Edate = DateAdd(DateInterval.Day, CInt(dr("claimintervel").ToString), CDate(Fc.dFormat(date1)))
                Else
                    Edate = DateAdd(DateInterval.Day, CInt(dr("reclaimintervel").ToString), CDate(Fc.dFormat(date1)))

                End If
                ' Converted back to yyyyMMdd text to match the format bound into expectdate.
                Edate = Format(CDate(Edate), "yyyyMMdd")
                ' Each row read sets the check-in status to 31 and stores the new expect date for
                ' that check-in id.
                strSQL = "update lib_srlcheckin set"
                strSQL &= " checkstatus=31"
                strSQL &= ",expectdate=:expectdate"
                strSQL &= " where checkinid = :checkinid"
                DbE.OpenConn()
                Comm = New OracleCommand(strSQL, DbE.Conn)
                Comm.BindByName = True
                Comm.Parameters.Add("expectdate", Edate)
                Comm.Parameters.Add("checkinid", strExpect(j))
                Comm.ExecuteNonQuery()
            End While
            DbE.CloseConn()
        Next

    End Sub

    Private Sub BtnPtdoc_Click(sender As System.Object, e As System.EventArgs) Handles BtnPtdoc.Click


        ' Printing goes through the browser's own preview dialog, so the printed letter is
        ' whatever the browser loaded from EmailFile.
        wbDisplayDoc.ShowPrintPreviewDialog()

    End Sub

    Private Sub BtnClose_Click(sender As System.Object, e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, including BtnClose and the window's close box, so the print-flag
    ''' prompts and the history insert happen each time this form is dismissed.
    ''' </summary>
    Private Sub FrmPrintdocClaim_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Closeform()
    End Sub
End Class
