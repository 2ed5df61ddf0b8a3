' Links article index records to one serial check-in and shows which issue that check-in is. The
' constructor takes the check-in id. getData builds the issue label from the check-in's
' enumeration and chronology values and a holding tag line. CountIdx shows how many index records
' still have no check-in. A search lists only those unlinked records; CreateLink writes the
' check-in id into the ticked ones, so they drop out of the next search and count. On closing, the
' user may be asked whether indexing is complete, and the answer is stored as a status on the
' check-in.
Imports Oracle.ManagedDataAccess.Client
Imports BelsaVik

Public Class FrmLinkImportIdx
    ''' <summary>
    ''' Used as the second part of the "05.formID.step.1" codes shown with database errors; the Thai
    ''' comment means building the index.
    ''' </summary>
    Private Const formID As Integer = 74 'ทำดรรชนี
    Dim dtsub As New DataTable
    Dim strSQL As String
    Dim Comm As OracleCommand
    Dim da As OracleDataAdapter
    Dim DR As OracleDataReader
    ''' <summary>
    ''' Shared helper that parses subfields, formats chronology and post-processes the assembled
    ''' strings.
    ''' </summary>
    Dim FC As New SRLFunction
    ''' <summary>
    ''' Set once in the constructor; every query in the form filters or updates on this check-in id.
    ''' </summary>
    Dim Checkinid As String
    Dim Jtitle As String
    Dim Hid, Line As String
    Dim En1, En2, En3, En4, En5, En6 As String
    Dim Chr1, Chr2, Chr3, Chr4, Issuetype As String
    Dim Lang As String
    Dim rowCount1 As Integer
    Dim currentSType As Integer

    Public Sub New(ByVal Checkinid As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        cmbIndex.SelectedIndex = 0
        ' Index 0 searches the source column and index 1 the title column.
        currentSType = cmbIndex.SelectedIndex
        Me.Checkinid = Checkinid
        getData()
        CountIdx()

    End Sub

    ''' <summary>
    ''' Refresh re-reads the issue label and the unlinked count before the base class repaints.
    ''' </summary>
    Public Overrides Sub Refresh()
        getData()
        CountIdx()
        MyBase.Refresh()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click

    End Sub

    ''' <summary>
    ''' Reads the enumeration levels 1-6, chronology levels 1-4, holding id and tag line of the
    ''' check-in, then builds the issue label shown in LbLIssue.
    ''' </summary>
    Private Sub getData()
        strSQL = "select a.*, "
        strSQL += "b.holdingid, a.tagline, a.issuetype "
        strSQL += "from lib_srlcheckin a, lib_srlmarcholding b, lib_srlstatus d "
        strSQL += "where a.checkinid = '" & Replace(Checkinid, "'", "''") & "' "
        strSQL += "and a.holdingid=b.holdingid"

        Dim db As New Database.DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        If dt Is Nothing Then
            Dim strErr As String = db.GetError
            If strErr <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 1, "1") & vbCrLf & strErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        ' Expects the check-in to exist; the first row alone is used.
        Dim rowData As DataRow = dt.Rows(0)
        Line = rowData("tagline").ToString
        Hid = rowData("holdingid").ToString
        En1 = rowData("enumlev1").ToString
        En2 = rowData("enumlev2").ToString
        En3 = rowData("enumlev3").ToString
        En4 = rowData("enumlev4").ToString
        En5 = rowData("enumlev5").ToString
        En6 = rowData("enumlev6").ToString
        Chr1 = rowData("chrolev1").ToString
        Chr2 = rowData("chrolev2").ToString
        Chr3 = rowData("chrolev3").ToString
        Chr4 = rowData("chrolev4").ToString
        Issuetype = rowData("issuetype").ToString
        rowData = Nothing

        Dim tmp As String = ""
        Dim enupre As String = ""
        Dim datum As String = ""
        ' The tag line of this holding holds the subfield string that gives each enumeration level
        ' its caption.
        strSQL = "select subfield from LIB_SRLTAGLIST where linenumber=" & Line
        strSQL += " and holdingid ='" & Hid & "'"
        db.OpenConn()
        Comm = New OracleCommand(strSQL, db.Conn)

        DR = Comm.ExecuteReader
        ' Only the first matching tag-line row is read.
        DR.Read()
        datum = DR("subfield").ToString

        'หาภาษาจาก field 008
        SRLGlobalVar.dsVerify = New DataSet
        ' SearchSubfields fills SRLGlobalVar.dsVerify, so that data set is replaced just before
        ' the call and read from its SubFields table right after.
        FC.SearchSubfields("008", Hid, SRLFunction.MarcType.Holding)
        dtsub = SRLGlobalVar.dsVerify.Tables("SubFields")
        Dim drr As DataRow = dtsub.Rows(0)
        ' Three characters from zero-based offset 22 of field 008 give the language code passed to
        ' ChangeDisplay.
        Lang = drr("subfield").ToString.Substring(22, 3)
        drr = Nothing

        ' Chr(31) is the subfield delimiter, so each test checks whether the tag line defines that
        ' subfield. Subfields a-f pair a caption with enumeration levels 1-6, for example caption
        ' "vol." and En1 "12" give "vol. 12, ".
        If datum.IndexOf(Chr(31) & "a") <> -1 Then
            tmp += FC.SplitSubF(datum, "a", 2) & " " & En1 & ", "
        End If
        If datum.IndexOf(Chr(31) & "b") <> -1 Then
            tmp += FC.SplitSubF(datum, "b", 2) & " " & En2 & ", "
        End If
        If datum.IndexOf(Chr(31) & "c") <> -1 Then
            tmp += FC.SplitSubF(datum, "c", 2) & " " & En3 & ", "
        End If
        If datum.IndexOf(Chr(31) & "d") <> -1 Then
            tmp += FC.SplitSubF(datum, "d", 2) & " " & En4 & ", "
        End If
        If datum.IndexOf(Chr(31) & "e") <> -1 Then
            tmp += FC.SplitSubF(datum, "e", 2) & " " & En5 & ", "
        End If
        If datum.IndexOf(Chr(31) & "f") <> -1 Then
            tmp += FC.SplitSubF(datum, "f", 2) & " " & En6 & ", "
        End If
        ' Chronology is appended in the order l, k, j, i, so level 4 comes first and level 1 last,
        ' each formatted by ChangeDisplay with the holding's language.
        If datum.IndexOf(Chr(31) & "l") <> -1 Then
            tmp += FC.ChangeDisplay(Chr4, FC.SplitSubF(datum, "l", 2), Lang) & " "
        End If
        If datum.IndexOf(Chr(31) & "k") <> -1 Then
            tmp += FC.ChangeDisplay(Chr3, FC.SplitSubF(datum, "k", 2), Lang) & " "
        End If
        If datum.IndexOf(Chr(31) & "j") <> -1 Then
            tmp += FC.ChangeDisplay(Chr2, FC.SplitSubF(datum, "j", 2), Lang) & " "
        End If
        If datum.IndexOf(Chr(31) & "i") <> -1 Then
            tmp += FC.ChangeDisplay(Chr1, FC.SplitSubF(datum, "i", 2), Lang) & " "

        End If
        DR.Close()

        ' The raw concatenation ends with a separator, and the label shows the subSymbol result
        ' rather than tmp itself.
        enupre = FC.subSymbol(tmp)

        LbLIssue.Text = enupre

        db.CloseConn()
    End Sub

    Private Sub CountIdx()
        ' Index records whose checkinid is NULL are those not yet linked to any check-in.
        strSQL = "select count(jmarcid)  from lib_srljmarcindex where checkinid IS NULL"
        Dim db As New Database.DbExecute
        Dim cntRow As Integer = db.ExecuteScalar(strSQL)
        Dim strErr As String = db.GetError
        If strErr <> "" Then MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 2, "1") & vbCrLf & strErr, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ' The count is formatted with no decimals and followed by the localized word for items.
        LblCntidx.Text = FormatNumber(cntRow, 0).ToString + getMessage(" รายการ")
    End Sub

    ''' <summary>
    ''' Clears the grid first, so a blank keyword or an empty result leaves it empty.
    ''' </summary>
    Private Sub loadSearch()
        DtgSearch.Rows.Clear()
        If Not tbxKey.Text = "" Then
            If cmbIndex.SelectedIndex = 0 Then
                ' A LIKE match with wildcards on both sides finds the keyword anywhere in the
                ' source or title, and only unlinked records are returned.
                strSQL = "select a.source,a.title,a.author,b.checkinid,a.jmarcid from lib_srljfilter a, lib_srljmarcindex b "
                strSQL += "where a.source like '%" & tbxKey.Text.Replace("'", "''") & "%' "
                strSQL += "and a.jmarcid=b.jmarcid and b.checkinid IS NULL order by a.source,a.title"
            ElseIf cmbIndex.SelectedIndex = 1 Then
                strSQL = "select a.source,a.title,a.author,b.checkinid,a.jmarcid from lib_srljfilter a, lib_srljmarcindex b "
                strSQL += "where a.title like'%" & tbxKey.Text.Replace("'", "''") & "%' "
                strSQL += "and a.jmarcid=b.jmarcid and b.checkinid IS NULL order by a.source,a.title"
            End If
        Else
            MessageBox.Show(getMessage("กรุณาระบุคำค้น"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not strSQL = "" Then
            Dim db As New Database.DbExecute
            Dim dt As DataTable = db.GetRows(strSQL)
            If dt Is Nothing Then
                Dim strErr As String = db.GetError
                If strErr <> "" Then
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "05", formID, 3, "1") & vbCrLf & strErr, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If
            If dt.Rows.Count <> 0 Then
                For Each row As DataRow In dt.Rows
                    ' Each row starts unticked with a blank number cell; RowPrePaint fills the
                    ' number, and the hidden-key columns carry checkinid and jmarcid for
                    ' CreateLink.
                    DtgSearch.Rows.Add(False, "", row("source").ToString, row("title").ToString, row("author").ToString, row("checkinid").ToString, row("jmarcid").ToString)
                Next
            Else
                MessageBox.Show(getMessage("ไม่พบข้อมูล"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        ' Re-counted after every search, so the unlinked total stays current after a link.
        CountIdx()

        ' Each searched keyword is added to the text box's autocomplete list.
        tbxKey.AutoCompleteCustomSource.Add(tbxKey.Text)

        rowCount1 = DtgSearch.Rows.Count
        LblFindText.Visible = True
        LblCntRowfind.Visible = True
        LblCntRowfind.Text = FormatNumber(rowCount1, 0).ToString + getMessage(" รายการ")

    End Sub

    ''' <summary>
    ''' Sets the check-in id on each ticked index record, one UPDATE per jmarcid.
    ''' </summary>
    Private Sub CreateLink()
        Dim curRow As DataGridViewRow = DtgSearch.CurrentRow
        Dim list As String = ""
        For Each row As DataGridViewRow In DtgSearch.Rows
            ' The ticked ids are joined with commas, e.g. 101 and 205 give "101,205,", and the
            ' result goes through subSymbol before it is split.
            If CBool(row.Cells("ColChk").Value) Then
                list += CStr(row.Cells("ColJmarcid").Value) + ","
            End If
        Next
        list = FC.subSymbol(list)
        Dim split As String() = FC.subSymbol(list).Split(","c)

        Dim db As New Database.DbExecute

        ' The emptiness check uses the subSymbol result; when it is empty nothing is written.
        If list.Length = 0 Then
            MessageBox.Show(getMessage("กรุณาเลือกรายการที่ต้องการเชื่อมโยง"))
            Return
        End If

        If list.Length <> 0 Then

            ' Every update reuses one open connection, which is closed only after the grid is
            ' reloaded.
            For i As Integer = 0 To split.Length - 1

                strSQL = "update lib_srljmarcindex set checkinid = '" & Replace(Checkinid, "'", "''") & "' "
                strSQL += "where jmarcid = '" & Replace(split(i), "'", "''") & "'"
                db.OpenConn()
                Comm = New OracleCommand(strSQL, db.Conn)
                Comm.ExecuteNonQuery()
            Next
            MessageBox.Show(getMessage("ทำการเชื่อมโยงรายการที่เลือกเรียบร้อยแล้ว"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The select-all box is cleared because the reloaded grid has only unticked rows.
            If Chklink.Checked Then
                Chklink.Checked = False
            End If
            ' Re-running the search drops the newly linked records, since the query keeps only
            ' records with a NULL checkinid.
            loadSearch()
            db.CloseConn()
        Else
            curRow = Nothing
            loadSearch()
        End If
    End Sub

    ''' <summary>
    ''' Sets the tick in every grid row to the state of the select-all box.
    ''' </summary>
    Private Sub Chklink_Click(sender As Object, e As EventArgs) Handles Chklink.Click

        For Each row As DataGridViewRow In DtgSearch.Rows
            If Chklink.Checked Then
                row.Cells("ColChk").Value = True
            Else
                row.Cells("ColChk").Value = False
            End If
        Next

    End Sub

    Private Sub btnLink_Click(sender As Object, e As EventArgs) Handles btnLink.Click
        CreateLink()
    End Sub

    Private Sub tbxKey_KeyDown(sender As Object, e As KeyEventArgs) Handles tbxKey.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Enter also records the current search type before running the search; the search
            ' button runs it without doing so.
            currentSType = cmbIndex.SelectedIndex
            loadSearch()
        End If
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        loadSearch()

    End Sub

    Private Sub DtgSearch_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DtgSearch.RowPrePaint
        ' Writes the one-based row number only when the cell differs, so repainting does not set
        ' the value again.
        If Not Equals(Me.DtgSearch.Rows(e.RowIndex).Cells("ColNo").Value, e.RowIndex + 1) Then Me.DtgSearch.Rows(e.RowIndex).Cells("ColNo").Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Reads the check-in's idxfinishstatus; when it is not 45, the user is asked whether indexing
    ''' of this issue is complete.
    ''' </summary>
    Private Sub FrmLinkImportIdx_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim statuf As Integer
        Dim db As New Database.DbExecute
        strSQL = "select idxfinishstatus from lib_srlcheckin where checkinid='" & Replace(Checkinid, "'", "''") & "'"
        db.OpenConn()
        Comm = New OracleCommand(strSQL, db.Conn)
        DR = Comm.ExecuteReader
        DR.Read()
        statuf = CInt(DR("idxfinishstatus").ToString)
        DR.Close()
        db.CloseConn()
        If statuf <> 45 Then
            Select Case MessageBox.Show("คุณจัดทำดรรชนีบทความในฉบับนี้เสร็จสมบูรณ์แล้วหรือไม่", "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                ' Yes stores status 45 and closes the form. If the update throws, Exit Select
                ' skips the Close, though the connection is still closed in Finally.
                Case Windows.Forms.DialogResult.Yes
                    Cursor = Cursors.WaitCursor
                    If db.OpenConn() Then
                        Try
                            strSQL = "update lib_srlcheckin set idxfinishstatus=45 where checkinid= '" & Replace(Checkinid, "'", "''") & "'"
                            Comm = New OracleCommand(strSQL, db.Conn)
                            Comm.ExecuteNonQuery()
                        Catch ex As Exception
                            Exit Select
                        Finally
                            db.CloseConn()
                        End Try
                        Me.Close()
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If

                ' No stores status 44 and sets DialogResult to OK while the close already under
                ' way goes on.
                Case Windows.Forms.DialogResult.No
                    Cursor = Cursors.WaitCursor
                    If db.OpenConn() Then
                        Try
                            strSQL = "update lib_srlcheckin set idxfinishstatus=44 where checkinid='" & Replace(Checkinid, "'", "''") & "'"
                            Comm = New OracleCommand(strSQL, db.Conn)
                            Comm.ExecuteNonQuery()
                        Catch ex As Exception
                            Exit Select
                        Finally
                            db.CloseConn()
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        End Try
                    End If

                ' Cancel stops the form from closing and reruns the last search if a keyword is
                ' still entered.
                Case Else
                    e.Cancel = True
                    If tbxKey.Text <> "" Then loadSearch()

            End Select
        End If

    End Sub

End Class
