' Lists the active payment types from lib_cirpaymenttype in a grid, opens FrmPaymentDetail to add
' or edit one, and deletes them by setting cpstatus to 0. Deletes come from the toolbar button
' (all checked rows) or from a row's delete cell. Both paths go through deletePayment, which holds
' back protected and in-use types, reports them, and updates the rest. The grid's DataTable is
' shared state: deletePayment reads it back from DataSource, and each successful add, edit or
' delete rebuilds it through loadPayment.
Imports BelsaVik
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports BelsaVik.FunctionLib
Imports BelsaVik.Database

Public Class FrmPaymentType
    Const formID As Integer = 178
    ''' <summary>
    ''' Painted into the delete cell of rows whose cpdelflag is "0", so no delete icon shows for
    ''' those rows.
    ''' </summary>
    Dim imgblank As Image = BlankImageColumn.getTransparentImage(16, 16)
    Public Sub New()
        InitializeComponent()
        ' Column-to-field mappings are set before loadPayment binds the table, so each column
        ' shows its query column.
        ColChk.HeaderCell = New DatagridViewCheckBoxHeader()
        ColName.DataPropertyName = "cpname"
        ColDesc.DataPropertyName = "cpdesc"
        ColRemove.DataPropertyName = "cpdelflag"
        ColCPID.DataPropertyName = "cpid"
        loadPayment()
    End Sub
    Private Sub loadPayment()
        ' cpstatus=1 hides deleted rows. Ordering by cpdelflag lists the "0" (protected) rows
        ' first, then names case-insensitively.
        Dim strSQL As String = "select cpid, cpname, cpdesc, cpdelflag from lib_cirpaymenttype where cpstatus=1 order by cpdelflag, lower(cpname)"
        Dim db As New DbExecute
        Dim dt As DataTable = db.GetRows(strSQL)
        dgvPayment.DataSource = dt
    End Sub
    ''' <summary>
    ''' Takes (cpid, name) pairs and removes blocked entries from the caller's list. Returns True
    ''' only if at least one row was updated, which the callers use to decide on a reload.
    ''' </summary>
    Private Function deletePayment(ByVal cpids As List(Of KeyValuePair(Of String, String))) As Boolean
        Dim ret As Boolean = False
        Dim db As New DbExecute
        Dim strSQL As String = ""
        Dim cnt As Integer = 0
        Dim dt As DataTable = dgvPayment.DataSource
        Dim candel As New List(Of String)
        Dim cannotdel As New List(Of String)
        For Each dl In cpids
            ' A cpid whose loaded row has cpdelflag "0" is a system default. Any other cpid,
            ' including one missing from the table, goes on to the usage check.
            If dt.AsEnumerable.Any(Function(r) r("cpdelflag").ToString = "0" AndAlso r("cpid").ToString = dl.Key) Then
                candel.Add(dl.Value)
            Else
                ' A non-default type is blocked only when at least one transaction in
                ' lib_cirtransac references its cpid.
                strSQL = "select count(fintransacid) from lib_cirtransac where cpid=:cpid "
                cnt = db.ExecuteScalar(strSQL, New SQLParam(":cpid", dl.Key, OracleDbType.Varchar2, 100))
                If cnt > 0 Then
                    cannotdel.Add(dl.Value)
                End If
            End If
        Next
        If candel.Count > 0 OrElse cannotdel.Count > 0 Then
            Dim str As String = "รูปแบบการจ่ายค่าปรับไม่สามารถลบได้ "
            If candel.Count > 0 Then
                str += vbCrLf & "ค่าตั้งต้นของระบบ :"
                str += vbCrLf & "    - " & String.Join(vbCrLf & "    - ", candel.ToArray)
            End If
            If cannotdel.Count > 0 Then
                str += vbCrLf & "มีการใช้งานอยู่ :"
                str += vbCrLf & "    - " & String.Join(vbCrLf & "    - ", cannotdel.ToArray)
            End If
            ' Example: 5 selected, 1 default and 2 in use gives "2 of 5" deletable.
            str += vbCrLf & "สามารถลบได้ " & cpids.Count - candel.Count - cannotdel.Count & " จาก " & cpids.Count & " รายการ"
            MessageBox.Show(str, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Entries are removed by name (Value), so every selected entry sharing a blocked name
            ' is dropped too.
            For Each n In candel
                cpids.RemoveAll(Function(o) o.Value = n)
            Next
            For Each n In cannotdel
                cpids.RemoveAll(Function(o) o.Value = n)
            Next
        End If
        If cpids.Count > 0 Then
            For Each dl In cpids
                ' Only flips cpstatus, so the row stays in the table but falls out of
                ' loadPayment's filter.
                strSQL = "update lib_cirpaymenttype set cpstatus=0 where cpid=:cpid "
                db.Execute(strSQL, New SQLParam(":cpid", dl.Key, OracleDbType.Varchar2, 100))
            Next
            MessageBox.Show("ลบรายการเรียบร้อยแล้ว", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ret = True
        End If
        Return ret
    End Function

    Private Sub dgvPayment_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles dgvPayment.RowPostPaint
        ' Runs on each row repaint and overwrites the delete cell's value for protected rows.
        If CStr(dgvPayment.Rows(e.RowIndex).Cells(ColRemove.Name).Value) = "0" Then
            dgvPayment.Rows(e.RowIndex).Cells(ColDel.Name).Value = imgblank
        End If
    End Sub

    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsbAdd.Click
        Dim frm As New FrmPaymentDetail("")
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            loadPayment()
        End If
    End Sub

    Private Sub tsbDel_Click(sender As Object, e As EventArgs) Handles tsbDel.Click
        ' The query is lazy: Count and ToList each walk the grid rows again.
        Dim selectids As IEnumerable(Of KeyValuePair(Of String, String)) = From r As DataGridViewRow In dgvPayment.Rows.Cast(Of DataGridViewRow)() _
                                                                           Where CBool(r.Cells(ColChk.Name).Value) _
                                                                           Select New KeyValuePair(Of String, String)(r.Cells(ColCPID.Name).Value, r.Cells(ColName.Name).Value)
        If selectids Is Nothing OrElse selectids.Count = 0 Then
            MessageBox.Show("โปรดเลือกรายการที่ต้องการลบ", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The count asked about is the checked rows before any are filtered out, so fewer may
        ' actually be deleted.
        If MessageBox.Show(String.Format("คุณต้องการลบ {0} รายการ ใช่หรือไม่", selectids.Count), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        If deletePayment(selectids.ToList) Then
            'update complete reload data
            loadPayment()
        End If
    End Sub

    Private Sub dgvPayment_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPayment.CellDoubleClick
        ' A double-click on any cell is treated as a click on the edit column, which opens the
        ' editor.
        dgvPayment_CellClick(sender, New DataGridViewCellEventArgs(ColEdit.Index, e.RowIndex))
    End Sub
    Private Sub dgvPayment_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPayment.CellClick
        ' Clicks on the column header (row index -1) are ignored.
        If e.RowIndex = -1 Then Exit Sub
        Dim r As DataGridViewRow = dgvPayment.Rows(e.RowIndex)
        Select Case dgvPayment.Columns(e.ColumnIndex).Name
            Case ColEdit.Name
                Dim f As New FrmPaymentDetail(r.Cells(ColCPID.Name).Value)
                If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    loadPayment()
                End If
            Case ColDel.Name
                ' Only rows flagged "1" react to the delete cell, matching the blank image.
                ' deletePayment still checks transaction usage.
                If CStr(r.Cells(ColRemove.Name).Value) = "1" Then
                    Dim cpid As New KeyValuePair(Of String, String)(r.Cells(ColCPID.Name).Value, r.Cells(ColName.Name).Value)
                    If MessageBox.Show(String.Format("คุณต้องการลบ {0} ใช่หรือไม่", CStr(r.Cells(ColName.Name).Value)), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                    If deletePayment(New KeyValuePair(Of String, String)() {cpid}.ToList) Then
                        loadPayment()
                    End If
                End If
        End Select
    End Sub

End Class
