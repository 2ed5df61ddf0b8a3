' Runs one search term against several Z39.50 servers at once and collects the MARC records they
' return. The constructor loads the server list from the database into a grid, and the grid cells
' then hold each server's settings. The search button builds a connection and a prefix query for
' each ticked row and starts one BackgroundWorker per row, keyed by the row index. Workers add
' records to a shared list under a lock and send numeric progress codes, which the progress
' handler turns into status, count and cancel-cell changes on that row. When every worker has
' completed, the close button is enabled and the caller reads the records through getResult.
Imports System.ComponentModel
Imports System.Text
Imports System.Text.RegularExpressions

Imports Zoom.Net
Imports System.Text.Encoding

Imports BelsaVik.Database

Public NotInheritable Class FrmZSearch
    Inherits BelsaVik._inheritForm

    Private Const formID As Integer = 19
    ''' <summary>
    ''' Bound to both the :Field and :AttrName parameters of the server query, so it picks the
    ''' per-server attribute and the fallback default.
    ''' </summary>
    Private _type As String = ""
    ''' <summary>
    ''' The search term, encoded per server when the queries are built.
    ''' </summary>
    Private _key As String = ""
    Private strSQL As String
    ''' <summary>
    ''' Keyed by grid row index, so a row, its worker and its progress reports all share one number.
    ''' It is rebuilt on each search click.
    ''' </summary>
    Private bgwList As Dictionary(Of Integer, BackgroundWorker)
    ''' <summary>
    ''' Counts finished workers. Compared against bgwList.Count to decide when closing is allowed.
    ''' </summary>
    Private completed As Integer = 0
    ''' <summary>
    ''' Shared by all workers. Each append is made inside SyncLock on this list.
    ''' </summary>
    Private dtResult As List(Of zResult)

    Public Sub New(type As String, key As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _type = type
        _key = key

        ' This header cell is replaced by a plain one once a search starts, so the ticks cannot
        ' change mid-search.
        ColChk.HeaderCell = New BelsaVik.DatagridViewCheckBoxHeader

        dtResult = New List(Of zResult)
        ' Needs _type to be set first, because it is bound into the server query.
        getServer()
    End Sub

    ''' <summary>
    ''' Returns the live list that the workers fill, so it is complete only after every worker has
    ''' finished.
    ''' </summary>
    Public ReadOnly Property getResult() As List(Of zResult)
        Get
            Return dtResult
        End Get
    End Property

    Private Sub getServer()
        Dim db As New DbExecute
        Dim dtServer As DataTable
        Dim e As String

        Dim qChar As String
        Dim dChar As String
        Dim sChar As String

        strSQL = "select a.serverid, a.servername, a.ipaddress, a.port, a.dbname, a.timeout "
        ' nvl takes the server's own use attribute for this field, or, when the left join finds
        ' none, the default use of the named MARC attribute.
        strSQL &= ", a.querycharset, a.displaycharset, a.characterscheme, nvl(b.use, c.defaultuse) usekey "
        strSQL &= "from lib_zserver a left join lib_zattribute b on (a.serverid=b.serverid and b.field=:Field) "
        strSQL &= "join lib_zmarcattrib c on attribname=:AttrName "
        strSQL &= "order by a.servername"

        dtServer = db.GetRows(strSQL, {New SQLParam(":Field", _type, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100),
                                       New SQLParam(":AttrName", _type, Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2, 100)})
        If dtServer Is Nothing Then
            e = db.GetError
            If e <> "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") + vbNewLine + e,
                                "",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        '-----------------------------------------------------------------------------------------------------
        For Each datarow As DataRow In dtServer.Rows
            ' Keeps only the text between the last "(" and the next ")", so "Western (iso-8859-1)"
            ' becomes "iso-8859-1". A value without parentheses passes through unchanged.
            qChar = Regex.Replace(Regex.Replace(datarow("querycharset").ToString, ".*\(", ""), "\).*", "")
            dChar = Regex.Replace(Regex.Replace(datarow("displaycharset").ToString, ".*\(", ""), "\).*", "")
            sChar = Regex.Replace(Regex.Replace(datarow("characterscheme").ToString, ".*\(", ""), "\).*", "")

            ' The grid row is the only place this server's settings are kept. btnSearch_Click
            ' reads every connection value back from these cells.
            dgvSearch.Rows.Add(1)
            With dgvSearch.Rows(dgvSearch.RowCount - 1)
                .Cells(ColServer.Name).Value = datarow("servername").ToString
                .Cells(ColCount.Name).Value = "0"
                .Cells(ColServerID.Name).Value = datarow("serverid").ToString
                .Cells(ColAddress.Name).Value = datarow("ipaddress").ToString
                .Cells(ColPort.Name).Value = datarow("port").ToString
                .Cells(ColDbName.Name).Value = datarow("dbname").ToString
                .Cells(ColTimeOut.Name).Value = datarow("timeout").ToString
                .Cells(ColQueryChar.Name).Value = qChar
                .Cells(ColDisplayChar.Name).Value = dChar
                .Cells(ColSchemeChar.Name).Value = sChar
                .Cells(ColUseKey.Name).Value = datarow("usekey").ToString
            End With
        Next
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        If bgwList IsNot Nothing Then
            If bgwList.Count > 0 Then
                If MessageBox.Show(getMessage("คุณต้องการยกเลิกการสืบค้นทั้งหมดใช่หรือไม่"),
                                   "",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If

                For Each bgw As KeyValuePair(Of Integer, BackgroundWorker) In bgwList
                    If bgw.Value IsNot Nothing Then
                        ' This only signals the workers. The dialog closes below without waiting
                        ' for them to stop.
                        bgw.Value.CancelAsync()
                    End If
                Next
            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dgvSearch_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearch.CellClick
        If e.RowIndex = -1 Then Exit Sub

        With dgvSearch.Rows(e.RowIndex)
            If e.ColumnIndex = ColCancel.Index Then
                ' The cancel cell becomes editable only after progress code 0, meaning the search
                ' has returned, so earlier clicks are ignored.
                If .Cells(ColCancel.Name).ReadOnly = False Then
                    If MessageBox.Show(getMessage("คุณต้องการยกเลิกการสืบค้นจาก ""{0}"" ใช่หรือไม่", {.Cells(ColServer.Name).Value.ToString}),
                                       "",
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        .Cells(ColCancel.Name).Value = ""
                        .Cells(ColCancel.Name).ReadOnly = True
                        ' e.RowIndex works as the key because bgwList is keyed by the same row
                        ' index.
                        bgwList(e.RowIndex).CancelAsync()
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        bgwList = New Dictionary(Of Integer, BackgroundWorker)

        For Each dgvRow As DataGridViewRow In dgvSearch.Rows
            ' Unticked rows get no worker, and their status and count cells stay as they are.
            If CBool(dgvRow.Cells(ColChk.Name).Value) Then
                Dim conn As IConnection = IConnectionFactory.Create(CStr(dgvRow.Cells(ColAddress.Name).Value),
                                                                    CInt(dgvRow.Cells(ColPort.Name).Value))
                conn.DatabaseName = CStr(dgvRow.Cells(ColDbName.Name).Value)
                conn.Syntax = Zoom.Net.RecordSyntax.USMARC
                conn.Software = String.Format("{0} v{1}",
                                              My.Application.Info.Title,
                                              My.Application.Info.Version.ToString())
                conn.TimeOut = CStr(dgvRow.Cells(ColTimeOut.Name).Value)

                '----------------------------------------------------------------
                Dim encoder As Encoding = Encoding.GetEncoding(CStr(dgvRow.Cells(ColQueryChar.Name).Value))
                Dim query As StringBuilder = New StringBuilder

                ' Builds a prefix query such as `@attr 1=4 "term" `, where the number is the row's
                ' use attribute.
                query.Append("@attr 1=" + CStr(dgvRow.Cells(ColUseKey.Name).Value) + " ")
                ' The term is encoded in the server's query character set, then read back through
                ' the system default code page, so the query string carries those bytes one
                ' character each rather than the original text.
                ' Backslashes and double quotes in the term are escaped with a backslash.
                query.Append("""" + Encoding.Default.GetString(encoder.GetBytes(_key)).Replace("\", "\\").Replace("""", "\""") + """ ")

                Dim prefix_query As IPrefixQuery = IPrefixQueryFactory.Create(query.ToString)

                Dim bgw As BackgroundWorker = New BackgroundWorker()
                bgw.WorkerSupportsCancellation = True
                bgw.WorkerReportsProgress = True
                AddHandler bgw.DoWork, AddressOf bgw_DoWork
                AddHandler bgw.ProgressChanged, AddressOf bgw_ProgressChanged
                AddHandler bgw.RunWorkerCompleted, AddressOf bgw_RunWorkerCompleted

                bgwList.Add(dgvRow.Index, bgw)
                ' The row index, connection and query travel as one object array, which bgw_DoWork
                ' unpacks by position.
                bgwList(dgvRow.Index).RunWorkerAsync(New Object() {dgvRow.Index, conn, prefix_query})
            End If
        Next

        ' If no row is ticked, the controls stay enabled so the user can tick rows and try again.
        If bgwList.Count = 0 Then
            MessageBox.Show(getMessage("โปรดเลือกแหล่งที่ต้องการสืบค้น"),
                            "",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        btnSearch.Enabled = False
        ColChk.ReadOnly = True
        ' A plain header in place of the select-all box (Mono refuses Nothing, which .NET turns into one).
        ColChk.HeaderCell = New DataGridViewColumnHeaderCell
        ColChk.HeaderText = " "
    End Sub

    Private Sub bgw_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim args As Object() = CType(e.Argument, Object())
        Dim rowIndex As Integer = CInt(args(0))
        Dim conn As IConnection = CType(args(1), IConnection)
        Dim q As IPrefixQuery = CType(args(2), IPrefixQuery)

        Dim bgw As BackgroundWorker = CType(sender, BackgroundWorker)
        ' Set before any other work, so RunWorkerCompleted can find the row on every path, because
        ' exceptions are caught below.
        e.Result = rowIndex

        bgw.ReportProgress(1, rowIndex)

        Dim resultSet As IResultSet

        Try
            bgw.ReportProgress(2, rowIndex)
            resultSet = conn.Search(q)

            Dim totalResults As UInt32 = resultSet.Size
            ' Code 0 is sent only after the search returns, which enables the row's cancel cell.
            bgw.ReportProgress(0, rowIndex)

            ' Guards the loop bound, because totalResults - 1 on a UInt32 zero would overflow.
            If totalResults > 0 Then
                For i As UInt32 = 0 To totalResults - 1
                    ' Cancellation is checked once per record. The branch reports code 3 and
                    ' leaves before code 5, so the row shows cancelled rather than finished.
                    If bgw.CancellationPending Then
                        bgw.ReportProgress(3, rowIndex)
                        conn.Dispose()

                        For j As UInt32 = i To totalResults - 1
                            Dim xmlAsByte() As Byte = resultSet(j).Content
                        Next

                        Exit Sub
                    End If

                    ' Several workers append at once, so adding to the list is serialised here.
                    SyncLock dtResult
                        ' Each record carries its server name and that server's display charset,
                        ' so the caller can decode the raw bytes.
                        dtResult.Add(New zResult With {.Server = dgvSearch.Rows(rowIndex).Cells(ColServer.Name).Value,
                                                       .Data = resultSet(i).Content,
                                                       .CharSet = dgvSearch.Rows(rowIndex).Cells(ColDisplayChar.Name).Value})
                    End SyncLock

                    ' Code 9 carries "row|done/total". For row 2 at the 1,234th of 5,000 records
                    ' that is "2|1,234/5,000".
                    bgw.ReportProgress(9, CStr(rowIndex) + "|" + (i + 1).ToString("#,##0") + "/" + totalResults.ToString("#,##0"))
                Next
            End If

            bgw.ReportProgress(5, rowIndex)
            conn.Dispose()

        Catch ex As Exception
            ' Matches the exact runtime type, so a subclass of any listed exception falls to Case
            ' Else and shows its raw message.
            Select Case ex.GetType()

                Case GetType(Zoom.Net.ConnectionTimeoutException)
                    bgw.ReportProgress(4, CStr(rowIndex) + "|Time Out")

                Case GetType(Zoom.Net.Bib1Exception)
                    bgw.ReportProgress(4, CStr(rowIndex) + "|Database access denied")

                Case GetType(Zoom.Net.ConnectionUnavailableException)
                    bgw.ReportProgress(4, CStr(rowIndex) + "|Can not connect")

                Case GetType(Zoom.Net.ZoomImplementationException)
                    bgw.ReportProgress(4, CStr(rowIndex) + "|Connection lost")

                Case Else
                    bgw.ReportProgress(4, CStr(rowIndex) + "|" + ex.Message)

            End Select

            conn.Dispose()
        End Try
    End Sub

    Private Sub bgw_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        Dim str() As String
        Dim rowIndex As Integer

        ' Codes that pass a bare row index still split cleanly: CStr gives just the number, and
        ' str(0) is the whole string.
        str = CStr(e.UserState).Split("|"c)
        rowIndex = CInt(str(0))

        ' Codes 1 and 2 come before the search, 0 after it returns, 9 per record, and then 5
        ' (done), 3 (cancelled) or 4 (error with text).
        Select Case e.ProgressPercentage

            Case 0  '--- พร้อมขั้นตอนการใส่ปุ่มยกเลิกทำงาน ---
                dgvSearch.Rows(rowIndex).Cells("ColCancel").Value = getMessage("ยกเลิก")
                dgvSearch.Rows(rowIndex).Cells("ColCancel").ReadOnly = False

            Case 1  '--- เชื่อมต่อเซิร์ฟเวอร์ ---
                dgvSearch.Rows(rowIndex).Cells("ColStatus").Value = getMessage("กำลังเชื่อมต่อ...")

            Case 2  '--- ค้นหาข้อมูล ---
                dgvSearch.Rows(rowIndex).Cells("ColStatus").Value = getMessage("กำลังสืบค้น...")

            Case 3  '--- ยกเลิกการทำงาน ---
                dgvSearch.Rows(rowIndex).Cells("ColStatus").Value = getMessage("ยกเลิก")

            Case 4  '--- Error ---
                dgvSearch.Rows(rowIndex).Cells("ColStatus").Value = str(1)

            Case 5  '--- ทำงานเสร็จ ---
                dgvSearch.Rows(rowIndex).Cells("ColStatus").Value = getMessage("เสร็จสิ้น")

            Case 9
                dgvSearch.Rows(rowIndex).Cells("ColCount").Value = str(1)

        End Select
    End Sub

    Private Sub bgw_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Clears the cancel cell whatever the outcome, so a finished row cannot be cancelled
        ' again.
        With dgvSearch.Rows(CInt(e.Result)).Cells("ColCancel")
            .Value = ""
            .ReadOnly = True
        End With

        '--- เมื่อ Thread ทำงานเสร็จจนครบแล้ว อนุญาตให้ปุ่ม "ปิด" ทำงานได้ ---
        completed += 1
        ' btnClose is enabled only when the number of finished workers equals the number started
        ' in this search.
        If completed = bgwList.Count Then
            btnClose.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' One retrieved record: the raw record bytes, plus the charset name needed to decode them.
    ''' </summary>
    Public Class zResult
        Public Server As String
        Public CharSet As String
        Public Data() As Byte
    End Class
End Class
