' Lists the pending cataloging work in a grid, one row per kind of task, and opens the matching
' MDI child form for a chosen row. loadDash rebuilds the grid from two database counts and a count
' of .mrc files in the Offline folder. It sums them into taskCount. Refresh, loadTask and the
' toolbar button all go through loadDash. Through the ItfDash members a host reads the total and
' the rows, and can trigger a row as if it were double-clicked. That path ends in callFunction,
' which uses the row's ColID value.
Imports BelsaVik
Imports BelsaVik.Database
Imports BelsaVik.Dates

Public NotInheritable Class FrmDash
    Inherits _inheritForm
    Implements ItfDash

    Private Const formID As Integer = 2
    ''' <summary>
    ''' Reset to zero at the start of each load and not restored on a query failure, so after an
    ''' error it holds only the counts added before the failure.
    ''' </summary>
    Private taskCount As Integer = 0

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Overrides Sub Refresh()
        ' The second argument is True unless the culture setting, lowercased, is "en".
        tslDash.Text = MyBase.getMessage("แจ้งเตือนการทำงาน ระบบงานจัดทำรายการ ประจำวันที่ {0}", New Object() {DateTime.GetServerDateTime("dd Month yyyy", LocalSettings.Default.SysCulture.ToLower <> "en")})
        loadDash()
    End Sub

    Public Sub loadTask() Implements ItfDash.loadTask
        loadDash()
    End Sub

    Public Function getTaskCount() As Integer Implements ItfDash.getTaskCount
        Return taskCount
    End Function

    ''' <summary>
    ''' Cell 2 holds either the formatted count or the no-work message, so Amount carries display
    ''' text rather than a number. RowID is the grid index that CallForm expects back.
    ''' </summary>
    Public Function getTaskList() As List(Of ItfDash.TaskTopic) Implements ItfDash.getTaskList
        Dim list As New List(Of ItfDash.TaskTopic)

        For Each row As DataGridViewRow In dgvDash.Rows
            list.Add(New ItfDash.TaskTopic With {.Name = row.Cells(1).Value, .Amount = row.Cells(2).Value, .RowID = row.Index})
        Next

        Return list
    End Function

    ''' <summary>
    ''' The current cell is set first because the double-click handler reads CurrentRow, not
    ''' e.RowIndex. Without it, the previously selected row's form would open.
    ''' </summary>
    Public Sub CallForm(ByVal rowindex As Integer) Implements ItfDash.CallForm
        dgvDash.CurrentCell = dgvDash.Rows(rowindex).Cells(0)
        dgvDash_CellDoubleClick(dgvDash, New DataGridViewCellEventArgs(0, rowindex))
    End Sub

    Private Sub loadDash()
        Dim sql As String
        Dim err As String
        Dim cnt As Integer = 0

        Dim dbExec As New DbExecute


        taskCount = 0

        dgvDash.Rows.Clear()

        ' On a parallel site this row is left out, so the grid starts at ColID "2" and has two
        ' rows.
        If Not Parameters.getParamBool("isParallelSite") Then
            sql = "select count(distinct a.bibid) "
            sql &= "from lib_bibinfo a, lib_acqbib b, lib_acqitem c "
            sql &= "where a.bibid=b.bibid and b.acqbibid=c.acqbibid and a.bibstatusid='3' and c.itemstatus in ('13', '15') "
            cnt = dbExec.ExecuteScalar(sql, New SQLParam() {})
            err = dbExec.GetError
            ' An error stops the load, and the grid keeps only the rows added so far. The fourth
            ' part of the code, "1" or "2", tells which query failed.
            If Not err = "" Then
                MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "1") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' A count of 1234 shows as "1,234", and zero shows a message instead. The last value
            ' becomes ColID, which callFunction switches on.
            If cnt = 0 Then
                dgvDash.Rows.Add(New Object() {"", MyBase.getMessage("ระเบียนบรรณานุกรมเบื้องต้น"), MyBase.getMessage("ไม่มีงานค้างในระบบ"), "1"})
            Else
                dgvDash.Rows.Add(New Object() {"", MyBase.getMessage("ระเบียนบรรณานุกรมเบื้องต้น"), cnt.ToString("#,##0"), "1"})
            End If

            taskCount += cnt
        End If

        sql = "select count(distinct b.bibid) "
        sql &= "from lib_item a, lib_bibinfo b "
        sql &= "where a.bibid=b.bibid and bibstatusid in (1,3) and (a.barcode is null or a.callno is null) and b.mattypeid<>2 and controlstatus='1' and a.itemstatusid='15' "
        cnt = dbExec.ExecuteScalar(sql, New SQLParam() {})
        err = dbExec.GetError
        If Not err = "" Then
            MessageBox.Show(String.Format("{0}.{1}.{2}.{3}", "02", formID, 1, "2") & vbNewLine & err, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If cnt = 0 Then
            dgvDash.Rows.Add(New Object() {"", MyBase.getMessage("รายการทรัพยากรจากงานจัดหา"), MyBase.getMessage("ไม่มีงานค้างในระบบ"), "2"})
        Else
            dgvDash.Rows.Add(New Object() {"", MyBase.getMessage("รายการทรัพยากรจากงานจัดหา"), cnt.ToString("#,##0"), "2"})
        End If

        taskCount += cnt

        ' Without this reset, a missing folder would leave the previous query's count in cnt.
        cnt = 0
        ' GetFiles with a pattern searches only the folder itself, not its subfolders.
        Dim offline As New IO.DirectoryInfo(My.Application.Info.DirectoryPath & "/Cataloging/Offline")
        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "/Cataloging/Offline") Then
            cnt = offline.GetFiles("*.mrc").Length
        End If

        If cnt = 0 Then
            dgvDash.Rows.Add(New Object() {"", MyBase.getMessage("รายการระเบียน Offline catalog"), MyBase.getMessage("ไม่มีงานค้างในระบบ"), "3"})
        Else
            dgvDash.Rows.Add(New Object() {"", MyBase.getMessage("รายการระเบียน Offline catalog"), cnt.ToString("#,##0"), "3"})
        End If

        taskCount += cnt
    End Sub

    ''' <summary>
    ''' Ids 1 to 3 each map to one form type, and any other id does nothing. An already open child
    ''' of that type is selected instead, so each type has at most one instance.
    ''' </summary>
    Private Sub callFunction(ByVal id As Integer)
        Dim frm As Form

        Select Case id
            Case 1
                frm = PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c) TypeOf c Is FrmPreCatalog)
                If frm Is Nothing Then
                    Dim f As New FrmPreCatalog
                    f.MdiParent = PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    frm.Select()
                End If
            Case 2
                frm = PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c) TypeOf c Is FrmPreItem)
                If frm Is Nothing Then
                    Dim f As New FrmPreItem
                    f.MdiParent = PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    frm.Select()
                End If
            Case 3
                frm = PublicVar.MainForm.MdiChildren.FirstOrDefault(Function(c) TypeOf c Is FrmImpOffline)
                If frm Is Nothing Then
                    Dim f As New FrmImpOffline(False)
                    f.MdiParent = PublicVar.MainForm
                    f.WindowState = FormWindowState.Maximized
                    f.Show()
                Else
                    frm.Select()
                End If
        End Select
    End Sub

    Private Sub dgvDash_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDash.CellClick
        If dgvDash.CurrentRow Is Nothing Then Exit Sub
        ' Only clicks in the ColProcess column act. A row-header click has ColumnIndex -1 and is
        ' skipped before the column lookup.
        If e.ColumnIndex >= 0 AndAlso dgvDash.Columns(e.ColumnIndex) Is dgvDash.Columns("ColProcess") Then
            callFunction(dgvDash.CurrentRow.Cells("ColID").Value)
        End If
    End Sub

    Private Sub dgvDash_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDash.CellDoubleClick
        ' A double-click on the column header has RowIndex -1 and is ignored.
        If e.RowIndex < 0 OrElse dgvDash.CurrentRow Is Nothing Then Exit Sub

        callFunction(dgvDash.CurrentRow.Cells("ColID").Value)
    End Sub

    Private Sub dgvDash_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvDash.RowPrePaint
        ' Numbers follow the row position on every paint, so they stay 1-based and in order
        ' whichever rows loadDash added; a cell is set only when it differs (Mono repaints a grid
        ' without end when a cell is set during its paint).
        If Not Equals(dgvDash.Rows(e.RowIndex).Cells("ColNo").Value, e.RowIndex + 1) Then dgvDash.Rows(e.RowIndex).Cells("ColNo").Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Reloads the grid but leaves the date heading as it was. Refresh updates both.
    ''' </summary>
    Private Sub tsbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRefresh.Click
        loadDash()
    End Sub
End Class
