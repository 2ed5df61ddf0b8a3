' Handles the background jobs and grid events of the list-building form. These jobs save an edited
' review file to Oracle, run a generated query into dtReview, and export dtoutput to an Excel
' workbook through OfficeOpenXml or to a delimited text file. The Loading handlers take a
' BelsaVik.LoadingEventArgs, read their inputs from e.Arguments, drive e.Window's progress bar and
' report success through e.Result, which each first sets to False. The save and query handlers
' share dtReview, while both exports share dtoutput, the review-file name box and the server date.
' The grid handlers open a row's record in another module's executable, number the rows, and build
' statement rows whose cells unlock when entered.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Member
Imports BelsaVik.Dates
Imports System.Data
Imports System.IO
Imports Oracle.ManagedDataAccess.Client
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Text

Partial Public NotInheritable Class FrmCreateList
    Inherits _inheritForm

#Region "Review file functions"
    ''' <summary>
    ''' Saves the review file identified by _rvfid in one transaction: name and record-limit checks,
    ''' a header update, full replacement of its record rows, then a history entry. e.Arguments(0)
    ''' must be the list of column header texts, and e.Result stays False unless every step commits.
    ''' </summary>
    Private Sub rvfUpdate(ByVal sender As Object, ByVal e As BelsaVik.LoadingEventArgs)
        e.Result = False
        e.Window.ProgressStyle = System.Windows.Forms.ProgressBarStyle.Blocks

        Dim colHeader As List(Of String) = e.Arguments(0)
        Dim maxRecord As String
        maxRecord = Parameters.getParam("MaxReviewRecord")

        Dim db As New DbExecute
        With db
            Dim oConn As OracleConnection = Nothing
            ' When the open fails, the message includes db.GetError and the handler leaves with
            ' e.Result False before any transaction exists.
            If (db.OpenConn(oConn) = False) Then
                MessageBox.Show(GetMessage("ไม่สามารถเปิดฐานข้อมูลได้", Modules.Access) & vbNewLine & db.GetError, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim cmd As OracleCommand = db.Conn.CreateCommand
            Dim trans As OracleTransaction = db.Conn.BeginTransaction
            cmd.Transaction = trans

            Try
                ' Duplicate names are found regardless of case: the stored name is lowered in SQL
                ' and the typed name is trimmed and lowered here, so "Books" clashes with an
                ' active "books". The file's own row is excluded, so saving under its current name
                ' passes.
                strSQL = "select count(rvfid) from lib_crlreviewfile where lower(rvfname)=:Name and rvfstatus=:Status and rvfid<>:RvfID "
                cmd.CommandText = strSQL
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":Name", txtRvfName.Text.Trim.ToLower)
                cmd.Parameters.Add(":Status", "1")
                cmd.Parameters.Add(":RvfID", _rvfid)
                ' Every early exit from here on closes the connection without calling Commit, so
                ' none of this transaction's writes are kept.
                If cmd.ExecuteScalar > 0 Then
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(getMessage("11.2.11.3") & vbNewLine & "ชื่อ Review file ไม่สามารถซ้ำได้", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    db.CloseConn(oConn)
                    e.Result = False
                    Exit Sub
                End If

                ' Totals the records of all other active review files; nvl makes the sum 0 when
                ' there are none.
                strSQL = "select nvl(sum(rvfsumrecord),0) from lib_crlreviewfile where rvfstatus=:Status and rvfid<>:RvfID"
                cmd.CommandText = strSQL
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":Status", "1")
                cmd.Parameters.Add(":RvfID", _rvfid)
                ' The limit counts this file's new row total plus the others. Example: the others
                ' hold 900, dtReview has 150 rows and MaxReviewRecord is 1000, so 1050 > 1000 and
                ' the user is asked; answering Yes saves anyway.
                If cmd.ExecuteScalar + dtReview.Rows.Count > maxRecord Then
                    If MessageBox.Show("จำนวนระเบียนเกินกว่าค่าที่ตั้งไว้ ท่านต้องการบันทึกหรือไม่", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Me.Cursor = Cursors.Default
                        db.CloseConn(oConn)
                        e.Result = False
                        Exit Sub
                    End If
                End If

                strSQL = "update lib_crlreviewfile set rvfname=:Name, rvfheader=:Header, rvfsumrecord=:SumRec, rvfprivacy=:Privacy, rvfdescription=:Description "
                strSQL &= "where rvfid=:RvfID "
                cmd.CommandText = strSQL
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":Name", txtRvfName.Text.Trim)
                ' The column headers are stored as one string joined by the character with code
                ' 18, the same separator used inside each record row below.
                cmd.Parameters.Add(":Header", String.Join(ChrW(18), colHeader.ToArray))
                cmd.Parameters.Add(":SumRec", dtReview.Rows.Count.ToString)
                ' A checked privacy box stores 0 and an unchecked one stores 1.
                cmd.Parameters.Add(":Privacy", If(chkRvfPrivacy.Checked = True, 0, 1))
                cmd.Parameters.Add(":Description", txtRvfDesc.Text.Trim)
                cmd.Parameters.Add(":RvfID", _rvfid)
                cmd.ExecuteNonQuery()

                ' All existing record rows of the file are deleted and rewritten from dtReview, so
                ' rows no longer in dtReview also disappear from the file.
                strSQL = "delete from lib_crlreviewfilerec where rvfid=:RvfID "
                cmd.CommandText = strSQL
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":RvfID", _rvfid)
                cmd.ExecuteNonQuery()

                For i = 0 To dtReview.Rows.Count - 1
                    Dim rowdata As String = ""
                    For Each col As DataColumn In dtReview.Columns
                        ' Each cell's text is followed by the separator, and TrimEnd then strips
                        ' the trailing one. Empty cells at the end of a row vanish as well,
                        ' because TrimEnd removes every separator at the end, not just the last.
                        rowdata &= dtReview.Rows(i)(col).ToString & ChrW(18)
                    Next
                    rowdata = rowdata.TrimEnd(ChrW(18))

                    Dim bytes As Byte()
                    bytes = System.Text.Encoding.UTF8.GetBytes(rowdata)
                    ' Rows whose UTF-8 form is longer than 4000 bytes are cut to at most their first
                    ' 3997 bytes, ending on a whole character, and marked with "...". Thai characters take three bytes each in UTF-8,
                    ' so a row of 1,400 Thai characters (4,200 bytes) is cut.
                    If bytes.Length > 4000 Then
                        rowdata = GlobalFunction.Utf8Head(bytes, 3997) & "..."
                    End If

                    strSQL = "insert into lib_crlreviewfilerec(rvfrecdata, rvfid) "
                    strSQL &= "values(:RecData, :RvfID) "
                    cmd.CommandText = strSQL
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add(":RecData", rowdata)
                    cmd.Parameters.Add(":RvfID", _rvfid)
                    cmd.ExecuteNonQuery()

                    ' Progress is the share of rows written so far: with 4 rows it reads 25, 50,
                    ' 75 and then 100.
                    e.Window.Progress = ((i + 1) / (dtReview.Rows.Count) * 100)
                Next

                ' Records the save in the file's history under action id "6" with the current
                ' user.
                strSQL = "insert into lib_crlrvfhistory(rvfid, officerid, crlactionid) "
                strSQL &= "values(:RvfID, :OfficerID, :ActID)"
                cmd.CommandText = strSQL
                cmd.Parameters.Clear()
                cmd.Parameters.Add(":RvfID", _rvfid)
                cmd.Parameters.Add(":OfficerID", Users.UserID)
                cmd.Parameters.Add(":ActID", "6")
                cmd.ExecuteNonQuery()

                trans.Commit()
                db.CloseConn(oConn)
            Catch ex As Exception
                ' Any failure in the queries rolls back every change of this save, including the
                ' header update and the deletion of the old rows.
                MessageBox.Show(getMessage("11.2.11.2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                trans.Rollback()
                db.CloseConn(oConn)
                e.Result = False
                Exit Sub
            End Try
        End With
        e.Result = True
    End Sub

    ''' <summary>
    ''' Builds SQL from the three arguments with crlFunc.genQuery and loads its rows into dtReview.
    ''' A blank query leaves dtReview Nothing rather than an empty table, and e.Result is True in
    ''' both cases; exceptions from the loading calls are not caught here.
    ''' </summary>
    Private Sub getDataFromSQL(ByVal sender As Object, ByVal e As BelsaVik.LoadingEventArgs)
        e.Result = False
        e.Window.ProgressStyle = System.Windows.Forms.ProgressBarStyle.Marquee

        Dim genSQL As String
        genSQL = crlFunc.genQuery(e.Arguments(0), e.Arguments(1), e.Arguments(2))

        If genSQL.Trim = "" Then
            dtReview = Nothing
        Else
            dtReview = GlobalFunction.getDataFromSQL(genSQL)
        End If
        e.Result = True
    End Sub

    Private Sub ExportEXCEL(ByVal sender As Object, ByVal e As BelsaVik.LoadingEventArgs)
        e.Result = False
        e.Window.ProgressStyle = System.Windows.Forms.ProgressBarStyle.Marquee

        ' e.Arguments(0) is the target path, and the result is whatever ExportEXCELFile returns.
        e.Result = ExportEXCELFile(e.Arguments(0).ToString)
    End Sub

    ''' <summary>
    ''' Set by ExportCSVFile: True when it starts and False once either of its catch blocks runs.
    ''' </summary>
    Private _csvExportOk As Boolean

    Private Sub ExportCSV(ByVal sender As Object, ByVal e As BelsaVik.LoadingEventArgs)
        e.Result = False
        e.Window.ProgressStyle = System.Windows.Forms.ProgressBarStyle.Marquee

        ' ExportCSVFile shows its own errors and returns nothing, so this handler takes the result
        ' from the flag it leaves behind.
        ExportCSVFile(e.Arguments(0).ToString)

        e.Result = _csvExportOk
    End Sub
#End Region

#Region "Common"
    ''' <summary>
    ''' Writes dtoutput to a one-sheet workbook named "Export". Rows 1 to 3 hold the review file
    ''' name, the server's print date and the row count, row 5 holds the column names, and data
    ''' starts at row 6. Shows the error and returns False when anything throws.
    ''' </summary>
    Public Function ExportEXCELFile(ByVal expFilename As String) As Boolean
        Try
            Using pack As New ExcelPackage
                Dim ws As ExcelWorksheet = pack.Workbook.Worksheets.Add("Export")

                ws.Cells(1, 1).Value = "Review File:" & Me.txtRvfName.Text & ""
                ' The server date is requested as "yyyymmdd", turned into a short date by
                ' to_ShortDate, parsed by CDate and printed as day, abbreviated month and
                ' four-digit year.
                ws.Cells(2, 1).Value = "วันที่พิมพ์:" & CDate(DateTime.to_ShortDate(DateTime.GetServerDateTime("yyyymmdd", True))).ToString("dd MMM yyyy") & ""
                ws.Cells(3, 1).Value = "รวมทั้งหมด : " & dtoutput.Rows.Count & " รายการ "

                ' The title font covers rows 1 to 4 across as many columns as dtoutput has.
                Using range1 = ws.Cells(1, 1, 4, dtoutput.Columns.Count)
                    range1.Style.Font.Name = "Angsana New"
                    range1.Style.Font.Size = 20
                End Using

                Dim header = ws.Cells(5, 1)
                Dim sublist As List(Of Object()) = New List(Of Object())()
                ' LoadFromArrays takes one array per row, so the column names go in as a
                ' single-row list that fills row 5.
                sublist.Add(dtoutput.Columns.Cast(Of DataColumn).Select(Function(o) o.ColumnName).ToArray)
                header.LoadFromArrays(sublist)
                Using range2 = ws.Cells(5, 1, 5, dtoutput.Columns.Count)
                    range2.Style.Font.Name = "Angsana New"
                    range2.Style.Font.Size = 18
                    range2.Style.Fill.PatternType = ExcelFillStyle.Solid
                    range2.Style.Fill.BackgroundColor.SetColor(Color.Silver)

                End Using

                ' False keeps LoadFromDataTable from writing its own header row, because row 5
                ' already holds the names.
                ws.Cells(6, 1).LoadFromDataTable(dtoutput, False)
                ' ws.Dimension.End.Row is the last used row, so the body range ends at the final
                ' data row; with 10 data rows it ends at row 15.
                Using range = ws.Cells(6, 1, ws.Dimension.End.Row, dtoutput.Columns.Count)
                    range.Style.Font.Name = "Angsana New"
                    range.Style.Font.Size = 16
                End Using

                ' Thin borders frame every cell from the header row down to the last row.
                Using range = ws.Cells(5, 1, ws.Dimension.End.Row, dtoutput.Columns.Count)
                    range.Style.Border.Top.Style = ExcelBorderStyle.Thin
                    range.Style.Border.Bottom.Style = ExcelBorderStyle.Thin
                    range.Style.Border.Left.Style = ExcelBorderStyle.Thin
                    range.Style.Border.Right.Style = ExcelBorderStyle.Thin
                End Using

                ' An existing file at the path is deleted first so that SaveAs writes a fresh
                ' workbook.
                If File.Exists(expFilename) = True Then
                    File.Delete(expFilename)
                End If
                pack.SaveAs(New FileInfo(expFilename))
            End Using
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 12, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes dtoutput as delimited text in UTF-16 (Encoding.Unicode), overwriting any existing
    ''' file. Errors are shown in message boxes instead of being thrown, and the outcome is left in
    ''' _csvExportOk.
    ''' </summary>
    Public Sub ExportCSVFile(ByVal expFilename As String)
        _csvExportOk = True
        Try
            Using sw As New StreamWriter(expFilename, False, System.Text.Encoding.Unicode)
                System.Text.Encoding.GetEncoding("Windows-1252")
                '-----ใส่บรรทัดแรก
                sw.WriteLine("Review File :" & Me.txtRvfName.Text & "" & vbNewLine & "วันที่พิมพ์:" & CDate(DateTime.to_ShortDate(DateTime.GetServerDateTime("yyyymmdd", True))).ToString("dd MMM yyyy") & vbNewLine & _
                           " รวมทั้งหมด : " & dtoutput.Rows.Count & " รายการ ")

                ' The single WriteLine above emits three title lines, because its text embeds
                ' vbNewLine. The column-name line follows, with every name followed by
                ' rvfExpDelimitChar.
                For i As Integer = 0 To dtoutput.Columns.Count - 1
                    sw.Write(dtoutput.Columns(i).ColumnName.ToString & rvfExpDelimitChar)
                Next
                sw.WriteLine()
                Dim cnt As Integer = 0
                For Each row As DataRow In dtoutput.Rows
                    cnt = cnt + 1
                    If Not row Is dtoutput.NewRow Then
                        Dim strval As String = String.Empty
                        For i As Integer = 0 To dtoutput.Columns.Count - 1
                            strval = strval & row.Item(i).ToString() & rvfExpDelimitChar
                        Next

                        ' Remove drops the last character, which is the delimiter written after
                        ' the final column, so data lines end at the last value.
                        sw.WriteLine(strval.Remove(strval.Length - 1, 1))
                    End If
                Next
                Try
                    sw.Flush()
                Catch ex As Exception
                    _csvExportOk = False
                    MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 13, "2") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally

                End Try

            End Using
        Catch ex As Exception
            _csvExportOk = False
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 13, "1") & vbNewLine & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Returns, as strings, the ids of the active (status "1") review files that belong to crlid.
    ''' The list is empty when there are none or the query fails, and a failure is shown only when
    ''' db.GetError has text.
    ''' </summary>
    Private Function getAllRVFID(ByVal crlid As String) As List(Of String)
        Dim ret As New List(Of String)
        strSQL = "select RvfID from lib_crlreviewfile where crlid=:CrlID and rvfstatus =:Rvfstatus "
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL, New SQLParam(":CrlID", crlid, OracleDbType.Varchar2, 100), New SQLParam(":Rvfstatus", "1", OracleDbType.Varchar2, 100))
        If dt Is Nothing Then
            Dim msg As String = db.GetError
            If msg <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 14, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            For Each row As DataRow In dt.Rows
                ret.Add(row("RvfID").ToString)
            Next
        End If
        Return ret
    End Function

    Private Sub setRecordType()
        ' Active record types, sorted by name regardless of case, become entries of the cmsType
        ' menu, and each entry's Tag keeps its typeid.
        strSQL = "select typeid, typename from lib_crltype where typestatus=1 order by lower(typename) "
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        Dim msg As String = db.GetError
        ' Whenever GetError reports anything, the message is shown and no menu entry is added.
        If msg <> "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "11", 2, 15, "1") & vbNewLine & msg, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            For Each row As DataRow In dt.Rows
                With cmsType.Items
                    Dim item As New ToolStripMenuItem(row("typename").ToString)
                    item.Tag = row("typeid").ToString
                    .Add(item)
                End With
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opens the double-clicked row's record in the module that owns the list type. Column 0 holds
    ''' the row number, so column 1 is taken as the record key. A grid with only one column, or with
    ''' no current row, does nothing.
    ''' </summary>
    Private Sub dgvRecord_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRecord.CellDoubleClick
        If dgvRecord.ColumnCount = 1 OrElse dgvRecord.CurrentRow Is Nothing Then Return

        Select Case _listtypeid
            Case CreateListType.Bibliographic
                ' Each viewer is loaded from an executable under the application folder. Its form
                ' type is looked up by the assembly name plus the form's class name and checked
                ' against the expected interface before an instance is created.
                Dim ASM As Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
                Dim TYP As System.Type = ASM.GetType(ASM.GetName().Name & ".FrmMarcEditor")
                Dim IMPLEMENT As Boolean = GetType(ItfMarcEditor).IsAssignableFrom(TYP)
                If IMPLEMENT = True Then
                    Dim frm As ItfMarcEditor = Activator.CreateInstance(TYP)
                    ' Bibliographic rows open the MARC editor in edit mode and item rows open in
                    ' view mode, both as modal dialogs.
                    Dim _form As Form = frm.getForm(CStr(dgvRecord.CurrentRow.Cells(1).Value), OpenBibMode.edt_record)
                    _form.StartPosition = FormStartPosition.CenterParent
                    _form.ShowDialog()
                Else
                    MessageBox.Show(GetMessage("ไม่สามารถแสดงรายการได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Case CreateListType.Item
                Dim ASM As Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Cataloging\Cataloging.exe")
                Dim TYP As System.Type = ASM.GetType(ASM.GetName().Name & ".FrmItem")
                Dim IMPLEMENT As Boolean = GetType(ItfItem).IsAssignableFrom(TYP)
                If IMPLEMENT = True Then
                    Dim frm As ItfItem = Activator.CreateInstance(TYP)
                    Dim _form As Form = frm.getForm(dgvRecord.CurrentRow.Cells(1).Value, OpenMode.View)
                    _form.StartPosition = FormStartPosition.CenterParent
                    _form.ShowDialog()
                Else
                    MessageBox.Show(GetMessage("ไม่สามารถแสดงรายการได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ' Order lists have no viewer, so a double-click does nothing.
            Case CreateListType.Order

            Case CreateListType.Patron
                Dim ASM As Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Patron\Patron.exe")
                Dim TYP As System.Type = ASM.GetType(ASM.GetName().Name & ".FrmPTMember")
                Dim IMPLEMENT As Boolean = GetType(ItfPatronMember).IsAssignableFrom(TYP)
                If IMPLEMENT = True Then
                    Dim frm As ItfPatronMember = Activator.CreateInstance(TYP)

                    ' The patron form gets the key as its third argument, after the open mode and
                    ' an empty string.
                    Dim _form As Form = frm.getForm(OpenMode.View, "", dgvRecord.CurrentRow.Cells(1).Value)
                    _form.StartPosition = FormStartPosition.CenterParent
                    _form.ShowDialog()
                Else
                    MessageBox.Show(GetMessage("ไม่สามารถแสดงรายการได้"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            ' Circulation lists likewise have no viewer.
            Case CreateListType.Circulation

            Case CreateListType.Authority
                Dim ASM As Reflection.Assembly = System.Reflection.Assembly.LoadFrom(My.Application.Info.DirectoryPath & "\Authority\Authority.exe")

                Dim TYP As System.Type = ASM.GetType(ASM.GetName().Name & ".FrmWorksheet")

                ' The authority worksheet opens the row's record (the list's key, authid) for
                ' editing. It is shown modeless and without an interface check.
                Dim Instance As Form = DirectCast(Activator.CreateInstance(TYP, "edit", dgvRecord.CurrentRow.Cells(1).Value.ToString, False), Form)
                Instance.Show()

        End Select
    End Sub

    Private Sub dgvRecord_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgvRecord.RowPrePaint
        ' Keeps column 0 showing the 1-based row number with thousands separators; row index 1233,
        ' for example, shows "1,234". The value is written only when it differs, so rows that are
        ' already numbered are left untouched during painting.
        If Not Equals(dgvRecord.Rows(e.RowIndex).Cells(0).Value, (e.RowIndex + 1).ToString("#,##0")) Then dgvRecord.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1).ToString("#,##0")
    End Sub

#Region "create statement"
    ''' <summary>
    ''' The select-all button checks or clears every entry in lsvGen. Bibliographic lists also
    ''' follow the same state in lsvLdr, lsv008 and lsv007.
    ''' </summary>
    Private Sub tsbSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSelectAll.CheckedChanged
        For Each item As ListViewItem In lsvGen.Items
            item.Checked = tsbSelectAll.Checked
        Next
        If _listtypeid = CreateListType.Bibliographic Then
            For Each item As ListViewItem In lsvLdr.Items
                item.Checked = tsbSelectAll.Checked
            Next

            For Each item As ListViewItem In lsv008.Items
                item.Checked = tsbSelectAll.Checked
            Next

            For Each item As ListViewItem In lsv007.Items
                item.Checked = tsbSelectAll.Checked
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends one condition row for the current list type with defaults: the list type's name and
    ''' id, the condition "=", and the group of the row above.
    ''' </summary>
    Private Sub tsbStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStatement.Click
        dgvStatement.Rows.Add(1)
        With dgvStatement.Rows(dgvStatement.RowCount - 1)
            ' Only rows after the first get a connector, the first entry of cmsBool, because the
            ' first condition has nothing to join to.
            If .Index > 0 Then .Cells(ColBoolean.Name).Value = cmsBool.Items(0)
            .Cells(ColType.Name).Value = tslType.Text
            .Cells(ColType.Name).Tag = _listtypeid
            .Cells(ColCond.Name).Value = "="
            ' The Tag holds the id of the first condition whose symbol is "="; if dtAllCond has
            ' none, ElementAtOrDefault gives the type's default value.
            .Cells(ColCond.Name).Tag = (From condItem As Cond In dtAllCond Where condItem.condSymbol = "=" Select condItem.condID).ElementAtOrDefault(0)
            ' A new row inherits the group of the row above, so conditions stay in one group until
            ' the user changes it, and the first row starts in group "1".
            If dgvStatement.RowCount = 1 Then
                .Cells(ColGroup.Name).Value = "1"
            Else
                .Cells(ColGroup.Name).Value = dgvStatement.Rows(dgvStatement.RowCount - 2).Cells(ColGroup.Name).Value.ToString
            End If
            .Cells(ColValue2.Name).Style.BackColor = Color.LightGray
        End With
        ' No cell is left current after the row is added, so the first click into the new row
        ' raises CellEnter.
        dgvStatement.CurrentCell = Nothing
    End Sub
#End Region

    ''' <summary>
    ''' A click in the delete column removes that row. A click on any other cell is passed to
    ''' CellEnter, because clicking the cell that is already current raises no CellEnter of its own.
    ''' </summary>
    Private Sub dgvStatement_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvStatement.CellClick
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Return

        If dgvStatement.Columns(e.ColumnIndex).Name = ColDel.Name Then
            dgvStatement.Rows.RemoveAt(e.RowIndex)
        Else
            dgvStatement_CellEnter(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Entering any cell outside the delete column clears its ReadOnly flag so it can be edited;
    ''' header positions (index -1) are ignored.
    ''' </summary>
    Private Sub dgvStatement_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvStatement.CellEnter
        If e.ColumnIndex = -1 OrElse e.RowIndex = -1 Then Return
        If dgvStatement.Columns(e.ColumnIndex).Name <> ColDel.Name Then
            dgvStatement.Rows(e.RowIndex).Cells(e.ColumnIndex).ReadOnly = False


        End If
    End Sub

End Class
